' Lets a user add one product vending limit rule, scoped to a product, a machine or all machines,
' and either a group or a user, plus an amount, a period length and a period type. On load,
' queries fill the pick lists through GetBindingSource, and the controls are set to a blank state
' that the Reset button restores. The Add button validates the inputs, checks for an identical
' rule, inserts the new row and tells the product vending limits list to reload. GetBindingSource
' and Keyboard_Action share FixInfiniteEnter, so a load error also changes how the next Enter is
' handled.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Configuration
Imports log4net
Imports PRIDALIN.KeeperCare.Domain

Public Class frmAddProductVendingLimit
    ''' <summary>
    ''' The logger is named after the declaring class and is used here only to write a debug line
    ''' when the form loads.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    '**************************************************************
    '* Purpose: Binding Sources  for ComboBoxes
    '* 
    '* Memo: usersBS  : user BindingSource
    '* Memo: jobsBS   : job BindingSource
    '* Memo: productsBS   : product BindingSource
    '* Memo: machinesBS   : machine BindingSource
    '* Memo: groupsBS   : group BindingSource
    '**************************************************************
    Private usersBS As BindingSource
    Private jobsBS As BindingSource
    Private productsBS As BindingSource
    Private machinesBS As BindingSource
    Private groupsBS As BindingSource
    '**************************************************************
    '* Purpose: misc vars
    '* 
    '* 
    '**************************************************************
    Dim FixInfiniteEnter As Boolean = False
    ''' <summary>
    ''' The pick values are read straight from the combo boxes when Add is clicked, not from these
    ''' fields.
    ''' </summary>
    Dim formLoaded As Boolean = False
    Dim username As String
    Dim job As String
    Dim product As String
    Dim machine As String
    '**************************************************************
    '* Purpose: Variables used to track checkbox state to determine whether or not to
    '*          set IsDeactivating
    '* 
    '* Memo: deactivateCheckbox : The state of the checkbox
    '**************************************************************
    Dim deactivateCheckbox = False


    ''' <summary>
    ''' Puts every input back to the state set at the end of frmAddProductVendingLimit_Load, so
    ''' another rule can be entered without reopening the form.
    ''' </summary>
    Private Sub ReturnProductCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetBT.Click

        ProductsCB.Enabled = True
        ' Under Mono a bound list that had a pick moves to its first item when first cleared; a
        ' second clear empties it.
        ProductsCB.SelectedItem = Nothing
        ProductsCB.SelectedItem = Nothing
        MachinesCB.SelectedItem = Nothing
        MachinesCB.SelectedItem = Nothing
        MachinesCB.Enabled = True
        ' Checking the group radio raises GroupUserRB1_CheckedChanged when it was not already
        ' checked, which also clears and disables the user combo.
        GroupUserRB1.Checked = True
        GroupCB.Enabled = True
        GroupCB.SelectedItem = Nothing
        GroupCB.SelectedItem = Nothing
        UserCB.Enabled = False
        UserCB.SelectedItem = Nothing
        LimitAmountTB.Enabled = True
        LimitAmountTB.Text = String.Empty
        LimitPeriodTB.Enabled = True
        LimitPeriodTB.Text = String.Empty
        PeriodTypeCB.Enabled = True
        PeriodTypeCB.SelectedItem = Nothing
        PeriodTypeCB.SelectedItem = Nothing
        ProductsCB.Focus()


    End Sub

    ''' <summary>
    ''' Runs four separate queries, each on its own connection, and binds each result to a combo
    ''' box. A failed query yields Nothing from GetBindingSource and leaves that list empty.
    ''' </summary>
    Private Sub frmAddProductVendingLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Forces a repaint before the synchronous queries below block the UI thread.
        Me.Refresh()
        ' populate the Product pick list to go with Part No
        Dim PRIDALINConnectionString As Object = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim txt As Object = "select PartNum, Productno from Products where Active = 'True';"
        Dim sqlconn As Object = New SqlConnection(CType(PRIDALINConnectionString, String))
        Dim sqlcmd As Object = New SqlCommand(CType(txt, String), CType(sqlconn, SqlConnection))

        productsBS = GetBindingSource(CType(sqlcmd, SqlCommand))
        ' Sorting is skipped when the fill failed, because GetBindingSource then returns Nothing.
        If productsBS IsNot Nothing Then productsBS.Sort = "PartNum"
        With Me.ProductsCB
            .DataSource = productsBS
            .DisplayMember = "PartNum"
            .ValueMember = "ProductNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        '** process machine names, use limiter to prevent overflow of long list
        Dim txtMachine As Object = "select 0 as MachineNo, 'All Machines' as Id UNION ALL select last.MachineNo, last.Id from (select top 1000 MachineNo, Id from Machines where Active = 'True' order by Id asc) last;"
        Dim sqlconnMachine As Object = New SqlConnection(CType(PRIDALINConnectionString, String))
        Dim sqlcmdMachine As Object = New SqlCommand(CType(txtMachine, String), CType(sqlconnMachine, SqlConnection))

        machinesBS = GetBindingSource(CType(sqlcmdMachine, SqlCommand))
        With MachinesCB
            .DataSource = machinesBS
            .DisplayMember = "Id"
            .ValueMember = "MachineNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        ' ***Populate all the Groups to ComboBox.
        Dim txtGroups As Object = "select GroupNo, GroupName from Groups;"
        Dim sqlconnGroups As Object = New SqlConnection(CType(PRIDALINConnectionString, String))
        Dim sqlcmdGroups As Object = New SqlCommand(CType(txtGroups, String), CType(sqlconnGroups, SqlConnection))

        groupsBS = GetBindingSource(CType(sqlcmdGroups, SqlCommand))
        If groupsBS IsNot Nothing Then groupsBS.Sort = "GroupName"
        With Me.GroupCB
            .DataSource = groupsBS
            .DisplayMember = "GroupName"
            .ValueMember = "GroupNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        '** populate names in user combobox
        Dim UserName_txt As Object = "select 0 as UserNo, 'Everyone' as Name UNION ALL select last.UserNo, last.Name from (select TOP 100000 UserNo, Name from Users where Active = 1 order by name asc) last;"
        Dim sqlconn2 As Object = New SqlConnection(CType(PRIDALINConnectionString, String))
        Dim sqlcmdDriver As Object = New SqlCommand(CType(UserName_txt, String), CType(sqlconn2, SqlConnection))
        usersBS = GetBindingSource(CType(sqlcmdDriver, SqlCommand))
        With Me.UserCB
            .DataSource = usersBS
            .DisplayMember = "Name"
            .ValueMember = "UserNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        ' Binding a BindingSource to a dictionary yields KeyValuePair items, so the list shows the
        ' Value (such as Week(s)) and SelectedValue returns the Key (such as W), which Add saves
        ' as PeriodType.
        Dim periodtypes As New Dictionary(Of String, String)
        periodtypes.Add("D", "Day(s)")
        periodtypes.Add("W", "Week(s)")
        periodtypes.Add("M", "Month(s)")
        Me.PeriodTypeCB.DataSource = New BindingSource(periodtypes, Nothing)
        Me.PeriodTypeCB.DisplayMember = "Value"
        Me.PeriodTypeCB.ValueMember = "Key"


        ' Sets the blank starting state; the selection is cleared only once here, unlike the
        ' double clear in ReturnProductCancel_Click.
        ProductsCB.Enabled = True
        ProductsCB.SelectedItem = Nothing
        MachinesCB.Enabled = True
        GroupUserRB1.Checked = True
        GroupCB.Enabled = True
        GroupCB.SelectedItem = Nothing
        UserCB.Enabled = False
        UserCB.SelectedItem = Nothing
        LimitAmountTB.Enabled = True
        LimitAmountTB.Text = String.Empty
        LimitPeriodTB.Enabled = True
        LimitPeriodTB.Text = String.Empty
        PeriodTypeCB.Enabled = True
        PeriodTypeCB.SelectedItem = Nothing
        AddBT.Enabled = True
        ProductsCB.Focus()


    End Sub

    ''' <summary>
    ''' Fills a new DataTable through a SqlDataAdapter, which opens and closes the command's
    ''' connection itself, and wraps the table in a BindingSource. On any failure it shows the
    ''' message, sets FixInfiniteEnter and returns Nothing, so callers must allow for a Nothing
    ''' result.
    ''' </summary>
    Private Function GetBindingSource(ByVal cmd As SqlCommand) As BindingSource

        Dim bs As New BindingSource
        Dim da As New SqlDataAdapter(cmd)
        Dim tbl As New DataTable

        cmd.CommandTimeout = 60 'time out set at 60 seconds
        ' An invariant locale keeps the table's sorting and comparisons independent of the
        ' machine's regional settings.
        tbl.Locale = CultureInfo.InvariantCulture

        Try
            da.Fill(tbl)

        Catch ex As Exception
            ' Arms Keyboard_Action to ignore the next handled Enter key, so that key does not move
            ' focus.
            FixInfiniteEnter = True
            MsgBox(ex.Message, , "Error receiving data")

            Return Nothing

        End Try

        bs.DataSource = tbl

        Return bs


    End Function

    ' Resolve infinite looping bug on enter
    Private Sub Keyboard_Action(ByVal cbo As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ProductsCB.KeyUp, MachinesCB.KeyUp, GroupUserRB1.KeyUp, GroupUserRB2.KeyUp, _
    GroupCB.KeyUp, UserCB.KeyUp, LimitAmountTB.KeyUp, LimitPeriodTB.KeyUp, PeriodTypeCB.KeyUp
        ' When Enter is pressed and no load error is pending, focus moves to the next input based
        ' on the sender's TabIndex; indexes outside 1 to 8 do nothing. Any other key, or an Enter
        ' while the flag is set, only clears the flag. For example, after a failed fill, the first
        ' Enter KeyUp resets the flag and the second one advances focus.
        If (e.KeyCode = Keys.Enter) And (FixInfiniteEnter = False) Then
            ' cbo is typed Object, so TabIndex is read through late binding on whichever control
            ' raised KeyUp.
            Select Case cbo.TabIndex
                Case Is = 1
                    Me.MachinesCB.Focus()
                Case Is = 2
                    Me.GroupUserRB1.Focus()
                Case Is = 3
                    ' The radio choice decides the next stop: the group combo if it is enabled,
                    ' otherwise the user combo.
                    If Me.GroupCB.Enabled Then
                        Me.GroupCB.Focus()
                    Else
                        Me.UserCB.Focus()
                    End If
                Case Is = 4
                    Me.LimitAmountTB.Focus()
                    Me.LimitAmountTB.SelectAll()
                Case Is = 5
                    Me.LimitAmountTB.Focus()
                    Me.LimitAmountTB.SelectAll()
                Case Is = 6
                    Me.LimitPeriodTB.Focus()
                    Me.LimitPeriodTB.SelectAll()
                Case Is = 7
                    Me.PeriodTypeCB.Focus()
                Case Is = 8
                    Me.AddBT.Focus()

            End Select
        Else
            FixInfiniteEnter = False
        End If

    End Sub


    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, focuses the offending
    ''' control and exits. Only the limit amount is tested with IsNumeric. A matching rule is then
    ''' looked up, and a new row is inserted only when none is found.
    ''' </summary>
    Private Sub AddBT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddBT.Click
        If String.IsNullOrEmpty(CStr(ProductsCB.SelectedValue)) Then
            MsgBox("Please select a Part Number.")
            ProductsCB.Focus()
            Exit Sub
        ElseIf String.IsNullOrEmpty(CStr(MachinesCB.SelectedValue)) Then
            MsgBox("Please select a Machine Name.")
            MachinesCB.Focus()
            Exit Sub
        ElseIf GroupUserRB1.Checked And String.IsNullOrEmpty(CStr(GroupCB.SelectedValue)) Then
            MsgBox("Please select a Group.")
            GroupCB.Focus()
            Exit Sub
        ElseIf GroupUserRB2.Checked And String.IsNullOrEmpty(CStr(UserCB.SelectedValue)) Then
            MsgBox("Please select a User.")
            UserCB.Focus()
            Exit Sub
        ElseIf LimitAmountTB.Text.Length = 0 Then
            MsgBox("Please fill in amount of item to be limited.")
            LimitAmountTB.Focus()
            LimitAmountTB.SelectAll()
            Exit Sub
        ElseIf Not IsNumeric(LimitAmountTB.Text) Then
            MsgBox("Please fill in a valid number.")
            LimitAmountTB.Focus()
            LimitAmountTB.SelectAll()
            Exit Sub
        ElseIf LimitPeriodTB.Text.Length = 0 Then
            MsgBox("Please fill in amount of period to be limited.")
            LimitPeriodTB.Focus()
            LimitPeriodTB.SelectAll()
            Exit Sub
        ElseIf String.IsNullOrEmpty(CStr(PeriodTypeCB.SelectedValue)) Then
            MsgBox("Please select a period type.")
            PeriodTypeCB.Focus()
            Exit Sub
        End If

        ' Both commands below share this one connection, and the Finally block closes it on every
        ' path out of the Try, including the Exit Sub taken for a duplicate.
        Dim str As String = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString
        Dim dbcom As String
        Dim connect As New SqlConnection(str)
        Dim sqlcmd As SqlCommand
        Dim myVal As Object
        Dim CheckRowExisted As Integer = 0

        Try
            connect.Open()

            ' A rule counts as a duplicate only when all eight columns match, so the same product
            ' and machine with a different amount or period is still added.
            dbcom = "Select ProductVendingLimitNo FROM ProductVendingLimits " & _
                        " WHERE ProductNo=@ProductNo " & _
                        " AND MachineNo=@MachineNo " & _
                        " AND IsGroup=@IsGroup " & _
                        " AND GroupNo=@GroupNo " & _
                        " AND UserNo=@UserNo " & _
                        " AND PeriodType=@PeriodType " & _
                        " AND LimitPeriod=@LimitPeriod " & _
                        " AND LimitAmount=@LimitAmount "
            sqlcmd = New SqlCommand(dbcom, connect)
            sqlcmd.Parameters.AddWithValue("@ProductNo", ProductsCB.SelectedValue)
            sqlcmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
            ' IsGroup is True when the group radio is checked and False when the user radio is
            ' checked.
            sqlcmd.Parameters.AddWithValue("@IsGroup", GroupUserRB1.Checked)
            ' An empty combo is sent as 0. As a result, a cleared user combo and the Everyone row
            ' (UserNo 0) save the same value.
            If String.IsNullOrEmpty(CStr(GroupCB.SelectedValue)) Then
                sqlcmd.Parameters.AddWithValue("@GroupNo", 0)
            Else
                sqlcmd.Parameters.AddWithValue("@GroupNo", GroupCB.SelectedValue)
            End If
            If String.IsNullOrEmpty(CStr(UserCB.SelectedValue)) Then
                sqlcmd.Parameters.AddWithValue("@UserNo", 0)
            Else
                sqlcmd.Parameters.AddWithValue("@UserNo", UserCB.SelectedValue)
            End If
            sqlcmd.Parameters.AddWithValue("@PeriodType", PeriodTypeCB.SelectedValue)
            sqlcmd.Parameters.AddWithValue("@LimitPeriod", LimitPeriodTB.Text)
            sqlcmd.Parameters.AddWithValue("@LimitAmount", LimitAmountTB.Text)
            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' matches. IsDBNull(Nothing) is False and Convert.ToInt32(Nothing) gives 0, so a
            ' missing match leaves CheckRowExisted at 0.
            myVal = sqlcmd.ExecuteScalar

            If Not IsDBNull(myVal) Then
                CheckRowExisted = Convert.ToInt32(myVal)
            End If
            ' For example, an existing identical rule numbered 42 produces the message "This rule
            ' is the same as rule #42." and nothing is inserted.
            If CheckRowExisted <> 0 Then
                MsgBox("This rule is the same as rule #" + CheckRowExisted.ToString + ".  Rule is not added.")
                Exit Sub
            End If

            ' Uses the same parameter values as the duplicate check, plus LastModified, which is
            ' set to the local clock time.
            dbcom = "Insert into ProductVendingLimits " & _
                    "(ProductNo, MachineNo, IsGroup, GroupNo, UserNo, PeriodType,LimitPeriod,LimitAmount,LastModified)" & _
                    "Values (@ProductNo, @MachineNo, @IsGroup, @GroupNo, @UserNo, @PeriodType,@LimitPeriod,@LimitAmount,@LastModified)"

            sqlcmd = New SqlCommand(dbcom, connect)
            sqlcmd.Parameters.AddWithValue("@ProductNo", ProductsCB.SelectedValue)
            sqlcmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
            sqlcmd.Parameters.AddWithValue("@IsGroup", GroupUserRB1.Checked)
            If String.IsNullOrEmpty(CStr(GroupCB.SelectedValue)) Then
                sqlcmd.Parameters.AddWithValue("@GroupNo", 0)
            Else
                sqlcmd.Parameters.AddWithValue("@GroupNo", GroupCB.SelectedValue)
            End If
            If String.IsNullOrEmpty(CStr(UserCB.SelectedValue)) Then
                sqlcmd.Parameters.AddWithValue("@UserNo", 0)
            Else
                sqlcmd.Parameters.AddWithValue("@UserNo", UserCB.SelectedValue)
            End If
            sqlcmd.Parameters.AddWithValue("@PeriodType", PeriodTypeCB.SelectedValue)
            sqlcmd.Parameters.AddWithValue("@LimitPeriod", LimitPeriodTB.Text)
            sqlcmd.Parameters.AddWithValue("@LimitAmount", LimitAmountTB.Text)
            sqlcmd.Parameters.AddWithValue("@LastModified", DateTime.Now)

            sqlcmd.ExecuteNonQuery()

            MsgBox("The limit rule has been added.")
            ' Calls RefreshDGVData on frmProductVendingLimits so its list shows the new rule. The
            ' inputs stay filled, so the user can adjust them and add a similar rule.
            frmProductVendingLimits.RefreshDGVData(0)

        Catch myerror As Exception
            Dim str_error As String = "Connection to database failed." & Chr(13) & Chr(10) & myerror.ToString
            MessageBox.Show(str_error, "ERROR", MessageBoxButtons.OK)
        Finally
            connect.Close()
        End Try

    End Sub


    ''' <summary>
    ''' The two radio handlers are mirror images. Clearing the other combo keeps its SelectedValue
    ''' empty so Add saves it as 0; it is cleared twice for Mono, as in ReturnProductCancel_Click.
    ''' </summary>
    Private Sub GroupUserRB1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupUserRB1.CheckedChanged
        ' CheckedChanged fires on both radio buttons when the choice flips, so this test limits
        ' the work to the button that became checked.
        If GroupUserRB1.Checked Then
            UserCB.SelectedItem = Nothing
            UserCB.SelectedItem = Nothing
            UserCB.Enabled = False
            GroupCB.Enabled = True
        End If
    End Sub


    Private Sub GroupUserRB2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupUserRB2.CheckedChanged
        If GroupUserRB2.Checked Then
            GroupCB.SelectedItem = Nothing
            GroupCB.SelectedItem = Nothing
            GroupCB.Enabled = False
            UserCB.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on click lets the next typed value replace the old one.
    ''' </summary>
    Private Sub LimitAmountTB_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimitAmountTB.MouseDown
        Me.LimitAmountTB.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting the whole text on click works the same way for the period length box.
    ''' </summary>
    Private Sub LimitPeriodTB_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimitPeriodTB.MouseDown
        Me.LimitPeriodTB.SelectAll()
    End Sub
End Class
