' Shows the product vending limit rules in a grid, filled by one SQL query that joins each limit
' to its product, machine, group and user and turns the period fields into readable text. The load
' handler wraps the query result in a BindingSource through GetBindingSource and then builds the
' grid columns by hand, so only those columns show and each is bound by DataPropertyName. Clicking
' a row's Edit button opens the edit dialog for that rule. Clicking Delete asks for confirmation,
' runs DeleteRule and then RefreshDGVData, which reruns the query and rebinds the grid.
' RefreshDGVData is public and takes an optional rule number to reselect after reloading.
Imports PRIDALIN.KeeperCare.Domain
Imports System.Configuration
Imports System.Data.SqlClient
Imports log4net
Imports System.Reflection
Imports PRIDALIN.KeeperCare.Business
Public Class frmProductVendingLimits

#Region "Members"

    'for logging
    Private ReadOnly log As log4net.ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    'dataset
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    'binding sources
    Private productvendinglimitBS As BindingSource
    Private productsBS As BindingSource
    Private machinesBs As BindingSource
    Private groupsBS As BindingSource


    'flags used in this form
    Private formLoaded As Boolean = False

    'members to avoid multiple dialog popup
    Private isRowDirty As Boolean = False

#End Region

    ''' <summary>
    ''' Builds the grid's columns in a fixed order: rule number, part, machine, group or user,
    ''' limit, active, Edit, Delete. The click handler finds the Edit and Delete buttons by index 6
    ''' and 7, so inserting or reordering columns here changes which button does what.
    ''' </summary>
    Private Sub AddDataGridViewColumns()

        ' With auto-generation off, query columns that have no matching column here, such as
        ' LastModified, stay hidden.
        ProductVendingLimitsDGV.AutoGenerateColumns = False

        ' The load handler binds the data source before calling this method, so this clear removes
        ' any columns created during binding and the grid keeps only the columns defined here.
        ProductVendingLimitsDGV.Columns.Clear()

        Dim ruleNoColumn As New DataGridViewTextBoxColumn()
        With ruleNoColumn
            .Name = "ProductVendingLimitNoDGVC"
            .HeaderText = "Rule #"
            .DataPropertyName = "ProductVendingLimitNo"

            .Width = 50
            .ReadOnly = True
        End With
        ProductVendingLimitsDGV.Columns.Add(ruleNoColumn)
        ProductVendingLimitsDGV.Columns("ProductVendingLimitNoDGVC").Visible = True

        Dim partNumColumn As New DataGridViewTextBoxColumn()
        With partNumColumn
            .Name = "partnumDGVC"
            .HeaderText = "Part Number"
            .DataPropertyName = "PartNum"

            .Width = 150
            .ReadOnly = True
        End With
        ProductVendingLimitsDGV.Columns.Add(partNumColumn)
        ProductVendingLimitsDGV.Columns("partnumDGVC").Visible = True

        Dim machineIdColumn As New DataGridViewTextBoxColumn()
        With machineIdColumn
            .Name = "MachineIdDGVC"
            .HeaderText = "Machine ID"
            .DataPropertyName = "MachineId"

            .Width = 120
            .ReadOnly = True
        End With
        ProductVendingLimitsDGV.Columns.Add(machineIdColumn)
        ProductVendingLimitsDGV.Columns("MachineIdDGVC").Visible = True

        Dim groupUserColumn As New DataGridViewTextBoxColumn()
        With groupUserColumn
            .Name = "GroupUserDGVC"
            .HeaderText = "Group/User"
            .DataPropertyName = "Group_User"

            .Width = 150
            .ReadOnly = True
        End With
        ProductVendingLimitsDGV.Columns.Add(groupUserColumn)
        ProductVendingLimitsDGV.Columns("GroupUserDGVC").Visible = True

        Dim limitRuleColumn As New DataGridViewTextBoxColumn()
        With limitRuleColumn
            .Name = "LimitRuleDGVC"
            .HeaderText = "Limit Rule"
            .DataPropertyName = "LimitRule"

            .Width = 120
            .ReadOnly = True
        End With
        ProductVendingLimitsDGV.Columns.Add(limitRuleColumn)
        ProductVendingLimitsDGV.Columns("LimitRuleDGVC").Visible = True

        ' This read-only checkbox shows the rule's Active flag; the grid itself never changes it.
        Dim isActiveColumn As New DataGridViewCheckBoxColumn()
        With isActiveColumn
            .Name = "IsActiveDGVC"
            .HeaderText = "Enable Rule"
            .DataPropertyName = "Active"

            .Width = 60
            .ReadOnly = True
        End With
        ProductVendingLimitsDGV.Columns.Add(isActiveColumn)

        Dim editColumn As New DataGridViewButtonColumn()
        With editColumn
            .Name = "editPVLDGVC"
            .HeaderText = ""
            .Width = 75
            ' The button columns have no DataPropertyName, so every row shows the column's Text as
            ' its caption.
            .UseColumnTextForButtonValue = True
            .Text = "Edit"
        End With
        ProductVendingLimitsDGV.Columns.Add(editColumn)

        Dim deleteColumn As New DataGridViewButtonColumn()
        With deleteColumn
            .Name = "deletePVLDGVC"
            .HeaderText = ""
            .Width = 75
            .UseColumnTextForButtonValue = True
            .Text = "Delete"
        End With
        ProductVendingLimitsDGV.Columns.Add(deleteColumn)

    End Sub

    ''' <summary>
    ''' Reuses the columns built at load and finds the rule number cell by its column name, so the
    ''' form must have loaded first. With the default PVLNo of 0 nothing is selected after
    ''' reloading; otherwise every row whose rule number equals PVLNo is selected.
    ''' </summary>
    Public Sub RefreshDGVData(Optional ByVal PVLNo As Integer = 0)
        Dim stgConnection = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim prdTspProdnoSql = "select PartNum, Productno from Products where Active = 'True';"
        ' The LEFT JOINs keep rules whose machine, group or user is null. A missing machine shows
        ' as "All Machines". IsGroup = 1 shows the group name; otherwise the user's name is shown,
        ' or "Everyone" when there is no user. For example, PeriodType 'W', LimitAmount 3 and
        ' LimitPeriod 2 give "3 item(s)/2 week(s)". Any other PeriodType gives a null LimitRule.
        Dim prdTsprvLimitsSql = "SELECT ProductVendingLimitNo, PartNum, Case WHEN Machines.Id IS NULL THEN '" + "All Machines" + "' ELSE Machines.Id END AS MachineId, Case WHEN IsGroup = 1 THEN GroupName ELSE (Case WHEN Name IS NULL THEN '" + "Everyone" + "' ELSE Name END) END AS Group_User, Case WHEN PeriodType = 'D' THEN CAST(LimitAmount AS varchar(10)) + ' item(s)/' + CAST(LimitPeriod AS varchar(10)) + ' day(s)' WHEN PeriodType = 'W' THEN CAST(LimitAmount AS varchar(10)) + ' item(s)/' + CAST(LimitPeriod AS varchar(10)) +  ' week(s)' WHEN PeriodType = 'M' THEN CAST(LimitAmount AS varchar(10)) + ' item(s)/' +  CAST(LimitPeriod AS varchar(10)) + ' month(s)' END As LimitRule, ProductVendingLimits.Active, ProductVendingLimits.LastModified FROM ProductVendingLimits LEFT JOIN Products ON Products.ProductNo = ProductVendingLimits.ProductNo LEFT JOIN Machines ON Machines.MachineNo = ProductVendingLimits.MachineNo LEFT JOIN Groups ON Groups.GroupNo = ProductVendingLimits.GroupNo LEFT JOIN Users ON Users.UserNo = ProductVendingLimits.UserNo "

        ' The connection is left closed because SqlDataAdapter.Fill opens a closed connection and
        ' closes it again.
        Dim con = New SqlConnection(stgConnection)
        Dim cmd = New SqlCommand(prdTsprvLimitsSql, con)
        productvendinglimitBS = GetBindingSource(cmd)
        If productvendinglimitBS IsNot Nothing Then
            ' The query has no ORDER BY, so this sort puts the rows in rule number order. The
            ' check guards against GetBindingSource returning Nothing after a failed query.
            productvendinglimitBS.Sort = "ProductVendingLimitNo"
        End If

        ProductVendingLimitsDGV.DataSource = productvendinglimitBS
        ProductVendingLimitsDGV.Refresh()
        ' Clears the grid's default selection so that only the rule asked for in PVLNo ends up
        ' selected.
        ProductVendingLimitsDGV.ClearSelection()

        If PVLNo <> 0 Then
            For Each row As DataGridViewRow In ProductVendingLimitsDGV.Rows
                If row.Cells("ProductVendingLimitNoDGVC").Value = PVLNo Then
                    row.Selected = True
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' formLoaded is false while the grid is being set up and becomes true only after the columns
    ''' exist.
    ''' </summary>
    Private Sub frmProductVendingLimits_Load(sender As Object, e As EventArgs) Handles Me.Load

        log.DebugFormat("{0} event handler fired.", MethodInfo.GetCurrentMethod.Name)
        formLoaded = False

        Dim stgConnection = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim prdTspProdnoSql = "select PartNum, Productno from Products where Active = 'True';"
        Dim prdTsprvLimitsSql = "SELECT ProductVendingLimitNo, PartNum, Case WHEN Machines.Id IS NULL THEN '" + "All Machines" + "' ELSE Machines.Id END AS MachineId, Case WHEN IsGroup = 1 THEN GroupName ELSE (Case WHEN Name IS NULL THEN '" + "Everyone" + "' ELSE Name END) END AS Group_User, Case WHEN PeriodType = 'D' THEN CAST(LimitAmount AS varchar(10)) + ' item(s)/' + CAST(LimitPeriod AS varchar(10)) + ' day(s)' WHEN PeriodType = 'W' THEN CAST(LimitAmount AS varchar(10)) + ' item(s)/' + CAST(LimitPeriod AS varchar(10)) +  ' week(s)' WHEN PeriodType = 'M' THEN CAST(LimitAmount AS varchar(10)) + ' item(s)/' +  CAST(LimitPeriod AS varchar(10)) + ' month(s)' END As LimitRule, ProductVendingLimits.Active, ProductVendingLimits.LastModified FROM ProductVendingLimits LEFT JOIN Products ON Products.ProductNo = ProductVendingLimits.ProductNo LEFT JOIN Machines ON Machines.MachineNo = ProductVendingLimits.MachineNo LEFT JOIN Groups ON Groups.GroupNo = ProductVendingLimits.GroupNo LEFT JOIN Users ON Users.UserNo = ProductVendingLimits.UserNo "

        Dim con = New SqlConnection(stgConnection)
        Dim cmd = New SqlCommand(prdTsprvLimitsSql, con)
        productvendinglimitBS = GetBindingSource(cmd)
        If productvendinglimitBS IsNot Nothing Then
            productvendinglimitBS.Sort = "ProductVendingLimitNo"
        End If

        ProductVendingLimitsDGV.DataSource = productvendinglimitBS
        ' Without the new-row placeholder, every row holds a real rule number for the click
        ' handler to read.
        ProductVendingLimitsDGV.AllowUserToAddRows = False

        ProductVendingLimitsDGV.ScrollBars = ScrollBars.Vertical

        AddDataGridViewColumns()
        ProductVendingLimitsDGV.ClearSelection()

        formLoaded = True
    End Sub

    ''' <summary>
    ''' A failure while deleting a row shows a message and cancels the deletion. Any other binding
    ''' or edit error only shows a general message.
    ''' </summary>
    Private Sub ProductsDGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles ProductVendingLimitsDGV.DataError

        log.DebugFormat("{0} event handler fired.", MethodInfo.GetCurrentMethod.Name)
        If (e.Context = DataGridViewDataErrorContexts.RowDeletion) Then
            Dim msg As String = "Sorry, cannot delete this product.  Try deactivating by unchecking the 'Active' checkbox."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
            e.Cancel = True
        Else
            Dim msg As String = "Sorry, unable to complete this action.  Make sure that all required fields are filled."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
        End If
    End Sub


    ''' <summary>
    ''' Opens the default instance of the add form as a modal dialog. This handler does not reload
    ''' the grid after the dialog closes.
    ''' </summary>
    Private Sub AddNewProductLimit_Click(sender As Object, e As EventArgs) Handles AddNewProductLimit.Click
        frmAddProductVendingLimit.ShowDialog()

    End Sub
    ''' <summary>
    ''' Deletes one rule by its number using a parameterized command. Any error is logged, shown and
    ''' rethrown, so the click handler can skip its refresh. The Finally block closes the connection
    ''' whether or not the delete succeeded.
    ''' </summary>
    Private Sub DeleteRule(ByVal ruleNo As Integer)
        Dim stgConn = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim SQL = "DELETE FROM ProductVendingLimits WHERE ProductVendingLimitNo = @ProductVendingLimitNo"
        Dim conn = New SqlConnection(stgConn)
        Dim cmd = New SqlCommand(SQL, conn)
        Try
            conn.Open()
            cmd = New SqlCommand(SQL, conn)
            cmd.Parameters.AddWithValue("@ProductVendingLimitNo", ruleNo)
            cmd.ExecuteNonQuery()
            conn.close()
        Catch ex As Exception
            log.ErrorFormat(ex.ToString)
            MsgBox(ex.ToString)
            Throw ex
        Finally
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A click on a header has RowIndex -1 and is ignored. The rule number is read as a string so
    ''' it can be joined into the dialog texts.
    ''' </summary>
    Private Sub ProductVendingLimitsDGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ProductVendingLimitsDGV.CellClick
        log.DebugFormat("row[{0}]:column[{1}]", e.RowIndex, e.ColumnIndex)
        If e.RowIndex >= 0 Then
            Dim ruleNo As String = CType(ProductVendingLimitsDGV.Rows(e.RowIndex).Cells("ProductVendingLimitNoDGVC").Value, String)
            log.DebugFormat("report name = [{0}]", ruleNo)
            ' Index 6 is the Edit button column and index 7 is the Delete column, matching the
            ' order in AddDataGridViewColumns.
            If e.ColumnIndex = 6 Then
                frmEditProductVendingLimit.SetProductVendingLimitNo(ruleNo)
                frmEditProductVendingLimit.ShowDialog()
            ElseIf e.ColumnIndex = 7 Then
                Dim reply = MsgBox("Do you want to delete rule #" + ruleNo + "?", MsgBoxStyle.YesNo, "Delete Rule?")
                If reply = MsgBoxResult.Yes Then
                    Try
                        ' DeleteRule takes an Integer, so the rule number string is converted on
                        ' this call.
                        DeleteRule(ruleNo)
                    Catch ex As Exception
                        ' DeleteRule has already shown the error, so returning here skips the
                        ' refresh and the success message.
                        Return
                    End Try
                    ' Called with no rule number, so after the delete the reloaded grid has no
                    ' selection.
                    RefreshDGVData()
                    MsgBox("Rule #" + ruleNo + " has been delete.", MsgBoxStyle.OkOnly, "Rule deleted")
                    Return
                End If
            End If
        End If
    End Sub


    'utility method to run a sqlcommand and return results in a bindingsource
    Private Function GetBindingSource(ByVal cmd As SqlCommand) As BindingSource
        ' Each call fills a new DataTable, so every load or refresh binds to fresh data that no
        ' other part of the form shares.
        Dim bs As BindingSource = New BindingSource()
        Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmd)
        Dim table As DataTable = New DataTable()
        ' Allows the fill up to 60 seconds before the command times out.
        cmd.CommandTimeout = 60

        ' The invariant culture keeps sorting and filtering of the table the same whatever the
        ' machine's regional settings are.
        table.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            adapter.Fill(table)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error receiving data")
            ' On failure the user sees the error and the caller gets Nothing. Binding the grid to
            ' Nothing leaves it with no rows.
            Return Nothing
        End Try
        bs.DataSource = table
        Return bs
    End Function


End Class
