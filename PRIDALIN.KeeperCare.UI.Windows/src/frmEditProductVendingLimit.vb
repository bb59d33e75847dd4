' Edits one saved vending-limit rule, a row of ProductVendingLimits picked by its number.
' SetProductVendingLimitNo must be called before the form loads, because Load reads that number
' for the title and for the row it fetches. Load binds the product, machine, group, user and
' period-type lists through GetBindingSource, and only then calls GetProductVendingLimitSetting,
' which selects the saved values in those lists. EditBT_Click checks the inputs and rejects a rule
' that matches a different rule. Otherwise it updates the row, calls the list form's refresh with
' the rule number and closes.
Imports log4net
Imports System.Data
Imports System.Data.SqlClient
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business
Imports System.Configuration

Public Class frmEditProductVendingLimit
    ''' <summary>
    ''' Logger named after the declaring class; Load writes a debug entry and
    ''' GetProductVendingLimitSetting writes its errors here.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private usersBS As BindingSource
    Private jobsBS As BindingSource
    Private productsBS As BindingSource
    Private machinesBS As BindingSource
    Private groupsBS As BindingSource
    ''' <summary>
    ''' Set when a list fill fails; Keyboard_Action then skips the next key-up and clears the flag,
    ''' so exactly one Enter after the error box is not acted on.
    ''' </summary>
    Private FixInfiniteEnter As Boolean = False
    Private formLoaded As Boolean = False
    Private username As String
    Private job As String
    Private product As String
    Private machine As String
    Private deactivateCheckbox = False

    ''' <summary>
    ''' Disposing on close means a closed instance can't be shown again; each edit needs a new form.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub ReturnProductCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBT.Click
        'blank out current record and close form
        ProductsCB.Enabled = True
        ProductsCB.SelectedItem = Nothing
        MachinesCB.SelectedItem = Nothing
        MachinesCB.Enabled = True
        ' Checking the group button also runs GroupUserRB1_CheckedChanged, which clears and
        ' disables UserCB before the lines below do the same.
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

        ' Nothing assigned to an Integer stores 0.
        Global_ProductVendingLimitNo = Nothing
        ActiveCB.Focus()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rule key; 0 until SetProductVendingLimitNo runs. Load's title, the row query, the duplicate
    ''' comparison and the UPDATE's WHERE all read it.
    ''' </summary>
    Dim Global_ProductVendingLimitNo As Integer

    ''' <summary>
    ''' Call before Show; after Load it only affects a later save.
    ''' </summary>
    Public Sub SetProductVendingLimitNo(ByVal PVLNo As Integer)
        Global_ProductVendingLimitNo = PVLNo
    End Sub

    ''' <summary>
    ''' The lists must already be bound, since setting SelectedValue only selects an item that
    ''' exists in the bound list. If no row matches, the loop body never runs and the controls keep
    ''' their load state. Each row read overwrites the controls, so if several were returned, the
    ''' last one would win.
    ''' </summary>
    Public Sub GetProductVendingLimitSetting()

        ' All three lists are enabled first so that the IsGroup branch below can disable just one
        ' of them.
        ProductsCB.Enabled = True
        MachinesCB.Enabled = True
        GroupCB.Enabled = True

        Dim myConnectionString As Object
        Dim SqlCnn As Object
        Dim SqlCmd As Object
        Dim sSql As Object
        Dim myData As SqlDataReader
        ' The named entry must exist in the config file; if ConnectionStrings returns Nothing,
        ' reading .ConnectionString throws.
        myConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        sSql = "SELECT ProductNo,MachineNo,IsGroup,GroupNo,UserNo,PeriodType,LimitPeriod,LimitAmount,Active FROM ProductVendingLimits WHERE ProductVendingLimitNo = @ProductVendingLimitNo"
        SqlCnn = New SqlConnection(myConnectionString)
        SqlCmd = New SqlCommand(sSql, SqlCnn)


        Try
            SqlCnn.Open()
            SqlCmd = New SqlCommand(sSql, SqlCnn)
            SqlCmd.Parameters.AddWithValue("@ProductVendingLimitNo", Global_ProductVendingLimitNo)
            myData = SqlCmd.ExecuteReader
            While myData.Read()


                ' A MachineNo of 0 selects the "All Machines" row that Load adds at the top of the
                ' machine list.
                ProductsCB.SelectedValue = myData.Item("ProductNo")
                MachinesCB.SelectedValue = myData.Item("MachineNo")

                Dim IsGroup As Boolean
                ' An implicit conversion from the bit column; a DBNull here throws and is handled
                ' by the Catch.
                IsGroup = myData.Item("IsGroup")

                ' Only the combo for the saved mode is enabled and filled. Checking a radio button
                ' also runs its handler, which clears the other combo.
                If IsGroup Then
                    GroupUserRB1.Checked = True
                    UserCB.Enabled = False
                    GroupCB.Enabled = True
                    GroupCB.SelectedValue = myData.Item("GroupNo")
                Else
                    GroupUserRB2.Checked = True
                    UserCB.Enabled = True
                    GroupCB.Enabled = False
                    ' A UserNo of 0 selects the "Everyone" row.
                    UserCB.SelectedValue = myData.Item("UserNo")

                End If


                LimitAmountTB.Text = myData.Item("LimitAmount").ToString
                LimitPeriodTB.Text = myData.Item("LimitPeriod").ToString
                ' Trim lets a padded stored code such as "D " match the one-letter keys D, W and M
                ' that Load binds.
                PeriodTypeCB.SelectedValue = myData.Item("PeriodType").ToString.Trim

                ActiveCB.Checked = myData.Item("Active")

            End While
            Call SqlCnn.close()
            Me.Refresh()

        Catch ex As Exception
            ' The error is logged and shown, then rethrown so the caller (Load) also receives it.
            log.ErrorFormat(ex.ToString)
            MsgBox(ex.ToString)
            Throw ex
        Finally
            ' The Finally block also closes the connection when the read fails.
            SqlCnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The order matters: the title, then each lookup list, then the period types, and last the
    ''' saved row, which needs every list already bound.
    ''' </summary>
    Private Sub frmEditProductVendingLimit_Load( _
          ByVal sender As System.Object, _
          ByVal e As System.EventArgs) _
          Handles MyBase.Load
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        Me.Refresh()

        ' For example, SetProductVendingLimitNo(12) gives "Edit Product Vending Limit Rule #12".
        TitleLabel.Text = "Edit Product Vending Limit Rule #" + Global_ProductVendingLimitNo.ToString()

        Dim myConnectionString As Object
        Dim machinesSqlCmd As Object
        Dim userSqlCmd As Object
        Dim groupSqlCmd As Object

        myConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString

        Dim sqlquery = "select PartNum, Productno from Products where Active = 'True';"

        Dim sqlcnn = New SqlConnection(myConnectionString)
        Dim sqlcmd = New SqlCommand(sqlquery, sqlcnn)

        productsBS = GetBindingSource(sqlcmd)
        ' GetBindingSource returns Nothing when the fill fails. Sort is only set on a real source,
        ' and the combo is then bound to Nothing and stays empty.
        If productsBS IsNot Nothing Then productsBS.Sort = "PartNum"

        With ProductsCB
            .DataSource = productsBS
            .DisplayMember = "PartNum"
            .ValueMember = "ProductNo"
            ' Nothing is preselected; GetProductVendingLimitSetting picks the saved value later.
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With


        ' The UNION puts a made-up row (MachineNo 0, "All Machines") first. The inner TOP 1000
        ' lets ORDER BY Id sit inside the derived table. No Sort is set on this source, so the 0
        ' row stays at the top.
        sqlquery = "select 0 as MachineNo, 'All Machines' as Id UNION ALL select last.MachineNo, last.Id from (select top 1000 MachineNo, Id from Machines where Active = 'True' order by Id asc) last;"

        Dim machinesSqlCnn = New SqlConnection(myConnectionString)
        machinesSqlCmd = New SqlCommand(sqlquery, machinesSqlCnn)

        machinesBS = GetBindingSource(machinesSqlCmd)
        With MachinesCB
            .DataSource = machinesBS
            .DisplayMember = "Id"
            .ValueMember = "MachineNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        ' All groups, active or not; the binding source below sorts them by GroupName.
        sqlquery = "select GroupNo, GroupName from Groups;"

        Dim groupSqlCnn = New SqlConnection(myConnectionString)
        groupSqlCmd = New SqlCommand(sqlquery, groupSqlCnn)

        groupsBS = GetBindingSource(groupSqlCmd)
        If groupsBS IsNot Nothing Then groupsBS.Sort = "GroupName"
        With GroupCB
            .DataSource = groupsBS
            .DisplayMember = "GroupName"
            .ValueMember = "GroupNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        ' Same pattern as the machines: a UserNo 0 "Everyone" row, then up to 100000 active users
        ' in name order.
        sqlquery = "select 0 as UserNo, 'Everyone' as Name UNION ALL select last.UserNo, last.Name from (select TOP 100000 UserNo, Name from Users where Active = 1 order by name asc) last;"

        Dim userSqlCnn = New SqlConnection(myConnectionString)
        userSqlCmd = New SqlCommand(sqlquery, userSqlCnn)

        usersBS = GetBindingSource(userSqlCmd)
        With UserCB
            .DataSource = usersBS
            .DisplayMember = "Name"
            .ValueMember = "UserNo"
            .SelectedItem = Nothing
            .AutoCompleteMode = AutoCompleteMode.SuggestAppend
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With


        ' The key is the code stored in PeriodType and the value is the text shown; a
        ' BindingSource over the dictionary exposes each KeyValuePair's Key and Value properties.
        Dim dict As New Dictionary(Of String, String)
        dict.Add("D", "Day(s)")
        dict.Add("W", "Week(s)")
        dict.Add("M", "Month(s)")

        Me.PeriodTypeCB.DataSource = New BindingSource(dict, Nothing)
        Me.PeriodTypeCB.DisplayMember = "Value"
        Me.PeriodTypeCB.ValueMember = "Key"

        ' Called only after every list above is bound.
        GetProductVendingLimitSetting()


        'We don't handle the first enter
        ActiveCB.Focus()

        ActiveCB.Focus()
    End Sub

    ''' <summary>
    ''' The adapter opens and closes the command's connection itself during Fill. The result is a
    ''' BindingSource over the new DataTable, or Nothing after an error box that also sets
    ''' FixInfiniteEnter.
    ''' </summary>
    Private Function GetBindingSource( _
        ByVal cmd As SqlCommand) As BindingSource

        Dim bs As BindingSource = New BindingSource()
        Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmd)
        Dim mytable As DataTable = New DataTable
        ' Gives each lookup query 60 seconds before Fill throws.
        cmd.CommandTimeout = 60
        ' Invariant culture makes sorting and comparison in the table independent of the machine's
        ' regional settings.
        mytable.Locale = Globalization.CultureInfo.InvariantCulture


        Try
            adapter.Fill(mytable)
        Catch ex As Exception
            FixInfiniteEnter = True
            MsgBox(ex.Message, , "Error receiving data")
            Return Nothing
        End Try

        'Fill the BindingSource.
        bs.DataSource = mytable

        Return bs

    End Function

    ''' <summary>
    ''' Enter moves focus forward according to the sender's TabIndex, so the designer tab indexes 1
    ''' to 8 must keep this order. The sender is typed Object, so TabIndex is resolved late-bound.
    ''' </summary>
    Private Sub Keyboard_Action(ByVal cbo As Object, ByVal e As KeyEventArgs) Handles ProductsCB.KeyUp, MachinesCB.KeyUp, GroupUserRB1.KeyUp, GroupUserRB2.KeyUp, GroupCB.KeyUp, UserCB.KeyUp, LimitAmountTB.KeyUp, LimitPeriodTB.KeyUp, PeriodTypeCB.KeyUp
        If e.KeyCode = Keys.Enter And FixInfiniteEnter = False Then
            Select Case cbo.TabIndex
                Case 1
                    MachinesCB.Focus()
                Case 2
                    GroupUserRB1.Focus()
                Case 3
                    ' From the group button, Enter goes to whichever of GroupCB and UserCB is
                    ' enabled for the current mode.
                    If GroupCB.Enabled Then
                        GroupCB.Focus()
                    Else
                        UserCB.Focus()
                    End If
                ' Tab indexes 4 and 5 both lead to the amount box, with its text selected for
                ' overtyping.
                Case 4
                    LimitAmountTB.Focus()
                    LimitAmountTB.SelectAll()

                Case 5
                    LimitAmountTB.Focus()
                    LimitAmountTB.SelectAll()
                Case 6
                    LimitPeriodTB.Focus()
                    LimitPeriodTB.SelectAll()
                Case 7
                    PeriodTypeCB.Focus()
                Case 8
                    EditBT.Focus()
            End Select
        Else
            ' Any other key, or an Enter while the flag is set, clears the flag.
            FixInfiniteEnter = False
        End If
    End Sub

    Private Sub EditBT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditBT.Click

        ' The checks run in order and stop at the first failure, which focuses the control at
        ' fault. SelectedValue is converted to String here: a ProductNo of 5 becomes "5" and
        ' passes, while no selection gives Nothing and fails.
        If String.IsNullOrEmpty(ProductsCB.SelectedValue) Then
            MsgBox("Please select a Part Number.")
            ProductsCB.Focus()

        ElseIf String.IsNullOrEmpty(MachinesCB.SelectedValue) Then
            MsgBox("Please select a Machine Name.")
            MachinesCB.Focus()

        ElseIf GroupUserRB1.Checked And String.IsNullOrEmpty(GroupCB.SelectedValue) Then
            MsgBox("Please select a Group.")
            GroupCB.Focus()

        ElseIf GroupUserRB2.Checked And String.IsNullOrEmpty(UserCB.SelectedValue) Then
            MsgBox("Please select a User.")
            UserCB.Focus()

        ElseIf LimitAmountTB.Text.Length = 0 Then
            MsgBox("Please fill in amount of item to be limited.")
            LimitAmountTB.Focus()
            LimitAmountTB.SelectAll()

        ElseIf Not IsNumeric(LimitAmountTB.Text) Then
            MsgBox("Please fill in a valid number.")
            LimitAmountTB.Focus()
            LimitAmountTB.SelectAll()

        ElseIf LimitPeriodTB.Text.Length = 0 Then
            MsgBox("Please fill in amount of period to be limited.")
            LimitPeriodTB.Focus()
            LimitPeriodTB.SelectAll()

        ElseIf String.IsNullOrEmpty(PeriodTypeCB.SelectedValue) Then
            MsgBox("Please select a period type.")
            PeriodTypeCB.Focus()

        Else
            ' Specify the connection string.
            Dim connectionString As String = _
                ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ToString

            Dim sqlQuery As String


            Dim sqlConnection As New SqlConnection(ConnectionString)
            Dim sqlCommand As SqlCommand
            Dim existingUserNo As Object
            ' A value of 0 means no matching rule was found.
            Dim existingVendingLimitNo As Integer = 0

            Try
                sqlConnection.Open()

                'Check for duplicate ------------------------

                sqlQuery = "Select ProductVendingLimitNo FROM ProductVendingLimits " & _
                " WHERE ProductNo=@ProductNo " & _
                " AND MachineNo=@MachineNo " & _
                " AND IsGroup=@IsGroup " & _
                " AND GroupNo=@GroupNo " & _
                " AND UserNo=@UserNo " & _
                " AND PeriodType=@PeriodType " & _
                " AND LimitPeriod=@LimitPeriod " & _
                " AND LimitAmount=@LimitAmount "


                sqlCommand = New SqlCommand(sqlQuery, sqlConnection)
                sqlCommand.Parameters.AddWithValue("@ProductNo", ProductsCB.SelectedValue)
                sqlCommand.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
                sqlCommand.Parameters.AddWithValue("@IsGroup", GroupUserRB1.Checked)
                ' The unused combo was cleared by its radio handler, so it is sent as 0. For
                ' example, group mode with group 3 gives GroupNo 3 and UserNo 0.
                If String.IsNullOrEmpty(GroupCB.SelectedValue) Then
                    sqlCommand.Parameters.AddWithValue("@GroupNo", 0)
                Else
                    sqlCommand.Parameters.AddWithValue("@GroupNo", GroupCB.SelectedValue)
                End If
                If String.IsNullOrEmpty(UserCB.SelectedValue) Then
                    sqlCommand.Parameters.AddWithValue("@UserNo", 0)
                Else
                    sqlCommand.Parameters.AddWithValue("@UserNo", UserCB.SelectedValue)
                End If
                sqlCommand.Parameters.AddWithValue("@PeriodType", PeriodTypeCB.SelectedValue)
                sqlCommand.Parameters.AddWithValue("@LimitPeriod", LimitPeriodTB.Text)
                sqlCommand.Parameters.AddWithValue("@LimitAmount", LimitAmountTB.Text)

                ' With no matching row, ExecuteScalar returns Nothing. IsDBNull(Nothing) is False,
                ' and Convert.ToInt32(Nothing) gives 0, so existingVendingLimitNo stays 0.
                existingUserNo = sqlCommand.ExecuteScalar

                If Not IsDBNull(existingUserNo) Then
                    existingVendingLimitNo = Convert.ToInt32(existingUserNo)
                End If

                ' A match on this same rule is allowed, so saving unchanged values or only
                ' toggling Active succeeds. When editing rule 12, a match on 12 updates; a match
                ' on 7 shows this box and leaves the form open.
                If existingVendingLimitNo <> 0 And existingVendingLimitNo <> Global_ProductVendingLimitNo Then
                    MsgBox("This rule is the same as rule #" + existingVendingLimitNo.ToString + ".  Rule is not updated. " + vbNewLine + _
                    "Click Cancel if you do not wish to update the rule.")

                Else

                    sqlQuery = "UPDATE ProductVendingLimits " & _
                    "SET " & _
                    "ProductNo=@ProductNo, " & _
                    "MachineNo=@MachineNo, " & _
                    "IsGroup=@IsGroup, " & _
                    "GroupNo=@GroupNo, " & _
                    "UserNo=@UserNo, " & _
                    "PeriodType=@PeriodType, " & _
                    "LimitPeriod=@LimitPeriod, " & _
                    "LimitAmount=@LimitAmount, " & _
                    "LastModified=@LastModified, " & _
                    "Active=@Active " & _
                    "WHERE ProductVendingLimitNo = @ProductVendingLimitNo"

                    sqlCommand = New SqlCommand(sqlQuery, sqlConnection)
                    sqlCommand.Parameters.AddWithValue("@ProductNo", ProductsCB.SelectedValue)
                    sqlCommand.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
                    sqlCommand.Parameters.AddWithValue("@IsGroup", GroupUserRB1.Checked)
                    If String.IsNullOrEmpty(GroupCB.SelectedValue) Then
                        sqlCommand.Parameters.AddWithValue("@GroupNo", 0)
                    Else
                        sqlCommand.Parameters.AddWithValue("@GroupNo", GroupCB.SelectedValue)
                    End If
                    If String.IsNullOrEmpty(UserCB.SelectedValue) Then
                        sqlCommand.Parameters.AddWithValue("@UserNo", 0)
                    Else
                        sqlCommand.Parameters.AddWithValue("@UserNo", UserCB.SelectedValue)
                    End If
                    sqlCommand.Parameters.AddWithValue("@PeriodType", PeriodTypeCB.SelectedValue)
                    sqlCommand.Parameters.AddWithValue("@LimitPeriod", LimitPeriodTB.Text)
                    sqlCommand.Parameters.AddWithValue("@LimitAmount", LimitAmountTB.Text)
                    ' LastModified is taken from the local clock of the client machine.
                    sqlCommand.Parameters.AddWithValue("@LastModified", DateTime.Now)
                    sqlCommand.Parameters.AddWithValue("@Active", ActiveCB.Checked)
                    sqlCommand.Parameters.AddWithValue("@ProductVendingLimitNo", Global_ProductVendingLimitNo)

                    sqlCommand.ExecuteNonQuery()

                    MsgBox("Rule #" + Global_ProductVendingLimitNo.ToString + " has been updated.")

                    ' The list form's default instance is refreshed with the rule number before
                    ' this form closes.
                    frmProductVendingLimits.RefreshDGVData(Global_ProductVendingLimitNo)

                    Me.Close()

                End If


            Catch ex As Exception
                ' Handle any error that may have occured. 
                Dim strMessage As String
                ' The same heading is shown whatever failed, followed by the full exception text;
                ' the form stays open.
                strMessage = "Connection to database failed." + vbNewLine + ex.ToString
                MessageBox.Show(strMessage, "ERROR", MessageBoxButtons.OK)
            Finally
                ' The Finally block closes the connection after the duplicate check, the update or
                ' a failure.
                sqlConnection.Close()
            End Try



        End If

    End Sub


    ''' <summary>
    ''' Clearing the user choice keeps the saved row holding only one of GroupNo and UserNo. Under
    ''' Mono a bound list that had a pick moves to its first item when first cleared; a second clear
    ''' empties it.
    ''' </summary>
    Private Sub GroupUserRB1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GroupUserRB1.CheckedChanged
        If GroupUserRB1.Checked Then
            UserCB.SelectedItem = Nothing
            UserCB.SelectedItem = Nothing
            UserCB.Enabled = False
            GroupCB.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the group handler: the double clear and the disable leave GroupNo to be written
    ''' as 0.
    ''' </summary>
    Private Sub GroupUserRB2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GroupUserRB2.CheckedChanged
        If GroupUserRB2.Checked Then

            GroupCB.SelectedItem = Nothing
            GroupCB.SelectedItem = Nothing
            GroupCB.Enabled = False
            UserCB.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A click selects the whole value so that typing replaces it. VB's relaxed delegates allow the
    ''' EventArgs parameter type here.
    ''' </summary>
    Private Sub LimitAmountTB_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimitAmountTB.MouseDown
        LimitAmountTB.SelectAll()
    End Sub


    Private Sub LimitPeriodTB_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimitPeriodTB.MouseDown
        LimitPeriodTB.SelectAll()
    End Sub

End Class
