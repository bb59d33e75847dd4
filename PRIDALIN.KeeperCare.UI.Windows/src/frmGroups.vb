' Maintains user groups: a combo box lists the groups, one grid shows the members of the selected
' group, and a second grid shows the users who are not in it. Every refresh runs a parameterized
' SQL query through GetBindingSource, which fills a DataTable, wraps it in a BindingSource and
' stores it in a field that the grids and combo box bind to. The combo box must be populated and
' have a selection before the grids are rebuilt, because both grid queries read
' GroupsCB.SelectedValue. The add, remove and rename buttons write to the GroupUsers and Groups
' tables, opening and closing a connection around each statement, and then requery the grids. On
' load, an empty Groups table is seeded with 100 numbered groups.
Imports System.Globalization
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports PRIDALIN.KeeperCare.Domain

Public Class frmGroups

    ''' <summary>
    ''' The logger is keyed to the declaring type, so log entries carry this form's class name.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()
    ''' <summary>
    ''' These binding sources are replaced on every requery, and each one is Nothing if its last
    ''' GetBindingSource call failed.
    ''' </summary>
    Dim groupsBS As BindingSource
    Dim usersBS As BindingSource
    Dim groupusersBS As BindingSource
    Dim availableUsersBS As BindingSource
    ''' <summary>
    ''' Cleared at the start of frmGroups_Load and set once the initial population has finished.
    ''' </summary>
    Private formLoaded As Boolean = False

    ''' <summary>
    ''' Rebuilds the available-users columns. It must run after availableUsersBS has been
    ''' reassigned, because the combo column captures whichever binding source the field holds at
    ''' that moment.
    ''' </summary>
    Private Sub AddAvailableUsersDGVColumns()

        'should appear like this
        'UserNoDGVC() LastModifiedDGVC() 

        AvailableUsersDGV.AutoGenerateColumns = False
        ' Clearing first keeps repeated calls, one per requery, from stacking duplicate columns.
        AvailableUsersDGV.Columns.Clear()

        Dim UserNoDGVC As DataGridViewComboBoxColumn = _
         New DataGridViewComboBoxColumn()
        With UserNoDGVC
            .Name = "UserNoDGVC"
            .HeaderText = "User"
            ' The column looks up Name by UserNo in the same source the grid is bound to. With
            ' DisplayStyle Nothing and ReadOnly set, the cell shows the name as plain text while
            ' its Value stays the UserNo that AddBtn_Click inserts.
            .DataSource = availableUsersBS
            .DataPropertyName = "UserNo"
            .DisplayMember = "Name"
            .ValueMember = "UserNo"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing

        End With
        AvailableUsersDGV.Columns.Add(UserNoDGVC)


        Dim LastModifiedDGVC As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With LastModifiedDGVC
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .ReadOnly = True
            ' The "s" pattern renders values as yyyy-MM-ddTHH:mm:ss.
            .DefaultCellStyle.Format = "s" 'Universal sortable date/time
        End With
        AvailableUsersDGV.Columns.Add(LastModifiedDGVC)

        ' The column is hidden but still bound, so each row keeps its LastModified value.
        AvailableUsersDGV.Columns("LastModifiedDGVC").Visible = False

    End Sub

    ''' <summary>
    ''' Handling the event keeps the grid from showing its default error dialog, for example when a
    ''' combo cell's value is missing from its lookup source. The error is only logged at debug
    ''' level.
    ''' </summary>
    Private Sub GroupUsersDGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GroupUsersDGV.DataError
        'This makes it so the errors don't get thrown

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    Private Sub AvailableUsersDGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles AvailableUsersDGV.DataError
        'This makes it so the errors don't get thrown

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Sub

    ''' <summary>
    ''' Rebuilds the member-grid columns. It runs after GroupUsersDGV_Bind so the combo columns look
    ''' up values in the freshly queried groupusersBS.
    ''' </summary>
    Private Sub AddGroupUsersDGVColumns()

        'should appear like this
        'GroupUsersNoDGVC() GroupNoDGVC UserNoDGVC LastModifiedDGVC

        GroupUsersDGV.AutoGenerateColumns = False
        GroupUsersDGV.Columns.Clear()

        Dim textColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With textColumn
            .Name = "GroupUsersNoDGVC"
            .HeaderText = "GroupUserNo"
            .DataPropertyName = "GroupUserNo"
            .ReadOnly = True
        End With
        GroupUsersDGV.Columns.Add(textColumn)

        ' This column is hidden, but RemoveBtn_Click reads it by the name "GroupUsersNoDGVC" to
        ' find the row to delete, so the name and the column must stay.
        GroupUsersDGV.Columns("GroupUsersNoDGVC").Visible = False

        Dim GroupNoDGVC As DataGridViewComboBoxColumn = _
         New DataGridViewComboBoxColumn()
        With GroupNoDGVC
            .Name = "GroupNoDGVC"
            .HeaderText = "Groups"
            .DataSource = groupusersBS
            .DataPropertyName = "GroupNo"
            .DisplayMember = "GroupName"
            .ValueMember = "GroupNo"
            .Width = 100
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        GroupUsersDGV.Columns.Add(GroupNoDGVC)

        Dim UserNoDGVC As DataGridViewComboBoxColumn = _
         New DataGridViewComboBoxColumn()
        With UserNoDGVC
            .Name = "UserNoDGVC"
            .HeaderText = "User"
            .DataSource = groupusersBS
            .DataPropertyName = "UserNo"
            .DisplayMember = "Name"
            .ValueMember = "UserNo"
            .Width = 180
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        GroupUsersDGV.Columns.Add(UserNoDGVC)

        Dim LastModifiedDGVC As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        With LastModifiedDGVC
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DefaultCellStyle.Format = "s" 'Universal sortable date/time
        End With
        GroupUsersDGV.Columns.Add(LastModifiedDGVC)

        GroupUsersDGV.Columns("LastModifiedDGVC").Visible = False


    End Sub


    ''' <summary>
    ''' Loads the memberships of the selected group, joined with Users and Groups so that names are
    ''' available for display. When there is no selection nothing runs, and the grid keeps its
    ''' previous source.
    ''' </summary>
    Private Sub GroupUsersDGV_Bind()

        If Not GroupsCB.SelectedValue Is Nothing Then
            Dim connString = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
            ' The join is written in the WHERE clause, so a membership row appears only when its
            ' user and its group both exist.
            Dim commString = "select GroupUserNo, GroupUsers.GroupNo, GroupName, GroupUsers.UserNo, Name, GroupUsers.LastModified  from GroupUsers, Users, Groups where GroupUsers.GroupNo = Groups.GroupNo and GroupUsers.UserNo = Users.UserNo and GroupUsers.GroupNo = @GroupNo;" 'see DataFunctions.vb line 134 for more on this []
            Dim sqlConn = New SqlConnection(connString)
            Dim sqlComm = New SqlCommand(commString, sqlConn)
            sqlComm.Parameters.AddWithValue("@GroupNo", GroupsCB.SelectedValue)

            groupusersBS = GetBindingSource(sqlComm)
            ' Sorting by UserNo means the last row holds the highest UserNo, and that is the row
            ' AddBtn_Click highlights.
            If groupusersBS IsNot Nothing Then groupusersBS.Sort = "UserNo ASC"
            ' Any columns this binding auto-generates are discarded when AddGroupUsersDGVColumns
            ' clears and rebuilds them right afterwards.
            GroupUsersDGV.DataSource = groupusersBS
        End If

    End Sub

    ''' <summary>
    ''' Lists users that have no GroupUsers row for the selected group, so the two grids split the
    ''' users table between them.
    ''' </summary>
    Private Sub PopulateAvailableUsersDGV()
        Dim connString = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim commString = "select * from users where UserNo not in (select UserNo from GroupUsers where GroupNo = @GroupNo);" 'see DataFunctions.vb line 134 for more on this []
        Dim sqlConn = New SqlConnection(connString)
        Dim sqlComm = New SqlCommand(commString, sqlConn)
        sqlComm.Parameters.AddWithValue("@GroupNo", GroupsCB.SelectedValue)

        availableUsersBS = GetBindingSource(sqlComm)
        If availableUsersBS IsNot Nothing Then availableUsersBS.Sort = "Name ASC"
        AvailableUsersDGV.DataSource = availableUsersBS

        ' The columns are built after binding so the combo column uses the new availableUsersBS.
        AddAvailableUsersDGVColumns()

    End Sub

    ''' <summary>
    ''' Binds the combo box to all groups. The ordering puts names that start with a letter first,
    ''' so for example "Admin" sorts ahead of "007", because only the former has a lowercased first
    ''' character between 'a' and 'z'.
    ''' </summary>
    Private Sub PopulateGroupsCB()

        Dim connString = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim commString = String.Format("select * from Groups order by case when lower(left(GroupName, 1)) between 'a' and 'z' then 0 else 1 end, GroupName;") 'see DataFunctions.vb line 134 for more on this []
        Dim sqlConn = New SqlConnection(connString)
        Dim sqlComm = New SqlCommand(commString, sqlConn)
        groupsBS = GetBindingSource(sqlComm)
        ' On a failed query GetBindingSource has already shown the error, and the combo box keeps
        ' its previous source.
        If groupsBS Is Nothing Then Return

        ' Seeds the empty table with three-digit names: 7 becomes "007", 42 becomes "042" and 100
        ' stays "100". Each insert opens and closes the connection, and a failure only skips that
        ' one number, showing a dialog each time.
        If groupsBS.Count <= 0 Then
            Dim currentGroupName As String
            For currentGroupNumber As Integer = 1 To 100
                If currentGroupNumber < 10 Then
                    currentGroupName = "00" & currentGroupNumber
                ElseIf currentGroupNumber < 100 Then
                    currentGroupName = "0" & currentGroupNumber
                Else
                    currentGroupName = currentGroupNumber & ""
                End If

                Try
                    'Create a new database entry
                    sqlConn.Open()
                    ' The one command is reused, so parameters are cleared first, or AddWithValue
                    ' would add a second set with the same names.
                    sqlComm.Parameters.Clear()
                    sqlComm.CommandText = ("Insert into Groups (GroupName, LastModified) values (@GroupName, @LastModified)")
                    sqlComm.Parameters.AddWithValue("@GroupName", currentGroupName)
                    sqlComm.Parameters.AddWithValue("@LastModified", Date.Now)
                    sqlComm.ExecuteNonQuery()
                    sqlConn.Close()

                Catch ex As Exception
                    'handle the error
                    Dim message As String = ("Unable to Insert Group to the database.")
                    MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
                    log.DebugFormat(message & ": {0}", ex)
                    sqlConn.Close()
                End Try
            Next

            ' The command text still holds the INSERT, so it is reset to the ordered select before
            ' requerying.
            sqlComm.Parameters.Clear()
            sqlComm.CommandText = String.Format("select * from Groups order by case when lower(left(GroupName, 1)) between 'a' and 'z' then 0 else 1 end, GroupName;") 'see DataFunctions.vb line 134 for more on this []
            groupsBS = GetBindingSource(sqlComm)

        End If


        With GroupsCB
            .DataSource = groupsBS
            .DisplayMember = "GroupName"
            .ValueMember = "GroupNo"
        End With

    End Sub

    ''' <summary>
    ''' The order matters: binding first gives the rebuilt combo columns the new groupusersBS.
    ''' </summary>
    Private Sub PopulateGroupUsersDGV()

        GroupUsersDGV_Bind()
        AddGroupUsersDGVColumns()

    End Sub

    Private Sub PopulateAllDGV()

        PopulateGroupUsersDGV()
        PopulateAvailableUsersDGV()

    End Sub

    ''' <summary>
    ''' Renames the selected group to the text in GroupTB. It then rebinds the combo box and
    ''' reselects the group by its new name, and afterwards rebuilds only the member grid.
    ''' </summary>
    Private Sub Rename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rename.Click

        PopulateAllDGV()

        Dim connString = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        ' This select text is never executed; it is replaced by the UPDATE below.
        Dim commString As String = String.Format("select * from Groups;") 'see DataFunctions.vb line 134 for more on this []
        Dim sqlConn = New SqlConnection(connString)
        Dim sqlComm = New SqlCommand(commString, sqlConn)

        ' SelectedItem is a DataRowView because the combo box is bound to a BindingSource over a
        ' DataTable.
        Dim groupNumber = CType(GroupsCB.SelectedItem, DataRowView)("GroupNo")


        Try
            'update the database entry
            sqlConn.Open()
            sqlComm.Parameters.Clear()
            sqlComm.CommandText = "update Groups set GroupName = @GroupName, LastModified = @LastModified where GroupNo = @GroupNo;"
            sqlComm.Parameters.AddWithValue("@GroupName", GroupTB.Text)
            sqlComm.Parameters.AddWithValue("@GroupNo", groupNumber)
            sqlComm.Parameters.AddWithValue("@LastModified", Date.Now)
            sqlComm.ExecuteNonQuery()
            sqlConn.Close()

        Catch ex As Exception
            'handle the error
            Dim message As String = ("Unable to Rename Group.")
            MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
            log.DebugFormat(message & ": {0}", ex)
            sqlConn.Close()
        End Try

        PopulateGroupsCB()
        ' FindStringExact matches the display text case-insensitively and returns the first match
        ' in sorted order. If no group has the name, it returns -1, and setting that clears the
        ' selection.
        GroupsCB.SelectedIndex = GroupsCB.FindStringExact(GroupTB.Text)

        PopulateGroupUsersDGV()
    End Sub

    ''' <summary>
    ''' The order is fixed: populate the combo box, select the first group, fill both grids from
    ''' that selection, then copy the group name into GroupTB.
    ''' </summary>
    Private Sub frmGroups_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        formLoaded = False

        PopulateGroupsCB()
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the grids are
        ' filled explicitly on the next line.
        GroupsCB.SelectedIndex = 0
        PopulateAllDGV()

        If Not GroupsCB.SelectedValue Is Nothing Then
            GroupTB.Text = CType(GroupsCB.SelectedItem, DataRowView)("GroupName")
        End If


        formLoaded = True

    End Sub

    ''' <summary>
    ''' Runs the command into a new DataTable and returns a BindingSource over it, or Nothing after
    ''' showing a message box if the fill fails. Callers check for Nothing before setting Sort.
    ''' </summary>
    Private Function GetBindingSource(ByVal cmd As SqlCommand) As BindingSource
        Dim bindingSource As New BindingSource
        Dim adapter As New SqlDataAdapter(cmd)
        Dim dTable As New DataTable
        ' The timeout is in seconds.
        cmd.CommandTimeout = 60
        ' The invariant locale makes the table's sorting and comparisons, used through
        ' BindingSource.Sort, the same under any UI culture.
        dTable.Locale = CultureInfo.InvariantCulture
        Try
            'fill that bad boy up
            adapter.Fill(dTable)
        Catch ex As Exception
            MsgBox(ex.Message, , "Error receiving data")
            Return Nothing
        End Try
        bindingSource.DataSource = dTable
        Return bindingSource
    End Function

    ''' <summary>
    ''' Inserts one GroupUsers row per selected available user, then requeries both grids. Each
    ''' insert runs and fails on its own, so one error does not stop the rest.
    ''' </summary>
    Private Sub AddBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddBtn.Click

        'Add the selected users to the selected group

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        If AvailableUsersDGV.SelectedRows.Count > 0 Then
            Dim connString = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
            Dim sqlConn = New SqlConnection(connString)
            Dim commString = "select * from users;" 'see DataFunctions.vb line 134 for more on this []
            Dim sqlComm = New SqlCommand(commString, sqlConn)

            For Each selectedRow As DataGridViewRow In AvailableUsersDGV.SelectedRows

                sqlComm.Parameters.Clear()
                sqlComm.CommandText = ("Insert into GroupUsers (GroupNo, UserNo, LastModified) values (@GroupNo, @UserNo, @LastModified)")
                sqlComm.Parameters.AddWithValue("@GroupNo", GroupsCB.SelectedValue)
                ' Value is the underlying UserNo, not the name the combo column displays.
                sqlComm.Parameters.AddWithValue("@UserNo", selectedRow.Cells("UserNoDGVC").Value)
                sqlComm.Parameters.AddWithValue("@LastModified", Date.Now)

                Try
                    'insert a new database entry
                    sqlConn.Open()
                    sqlComm.ExecuteNonQuery()
                    sqlConn.Close()

                Catch ex As Exception
                    'handle the error if this fails
                    Dim message As String = ("Unable to add selected bin to Kit to the database.")
                    MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
                    log.DebugFormat(message & ": {0}", ex)
                    sqlConn.Close()
                End Try

            Next

            ' After the requery the added users have moved from the available grid to the member
            ' grid.
            PopulateAllDGV()

            'selects the last item
            GroupUsersDGV.Rows(0).Selected = False
            ' Because the member grid is sorted by UserNo, the last row is the highest UserNo,
            ' which is not necessarily a user just added.
            GroupUsersDGV.Rows(GroupUsersDGV.RowCount - 1).Selected = True

        Else
            MessageBox.Show("Please select one or more users.", "ERROR", MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected memberships by their GroupUserNo, creating a new connection and command
    ''' for each row, then tries to select the row that now sits where the removed one was.
    ''' </summary>
    Private Sub RemoveBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveBtn.Click

        'Remove the selected users from the selected group

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        Dim selectedRowIndex = 0

        If GroupUsersDGV.SelectedRows.Count > 0 Then
            For Each selectedRow As DataGridViewRow In GroupUsersDGV.SelectedRows
                ' After the loop, this holds the index of the last row enumerated from
                ' SelectedRows.
                selectedRowIndex = selectedRow.Index

                Dim connString = System.Configuration.ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
                Dim sqlConn = New SqlConnection(connString)
                Dim commString = String.Format("Delete from GroupUsers where GroupUserNo = @GroupUserNo") 'see DataFunctions.vb line 134 for more on this []
                Dim sqlComm = New SqlCommand(commString, sqlConn)

                sqlComm.Parameters.AddWithValue("@GroupUserNo", selectedRow.Cells("GroupUsersNoDGVC").Value)

                Try
                    'delete the database entry
                    sqlConn.Open()
                    sqlComm.ExecuteNonQuery()
                    sqlConn.Close()

                Catch ex As Exception
                    'handle the error if this fails
                    Dim message As String = ("Unable to remove selected bin from Kit.")
                    MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
                    log.DebugFormat(message & ": {0}", ex)
                    sqlConn.Close()
                End Try
            Next


            PopulateAllDGV()

            'selects the next item down.
            If GroupUsersDGV.RowCount > 0 Then 'if it's more than 0 then it selects something
                GroupUsersDGV.Rows(0).Selected = False

                ' Example: removing index 2 of 5 rows leaves 4 rows, and 2 < 3, so the new row 2,
                ' formerly row 3, is selected. Removing index 4 leaves 4 rows, and 4 < 3 fails, so
                ' the last row, index 3, is selected.
                If selectedRowIndex < GroupUsersDGV.RowCount - 1 Then
                    GroupUsersDGV.Rows(selectedRowIndex).Selected = True
                Else 'if you removed the selected row which was the last and it was the only
                    GroupUsersDGV.Rows(GroupUsersDGV.RowCount - 1).Selected = True
                End If
            End If

        Else
            MessageBox.Show("Please select one or more users.", "ERROR", MessageBoxButtons.OK)
        End If



    End Sub

    ''' <summary>
    ''' This event fires only for user changes, not for SelectedIndex assignments in code, which is
    ''' why the load and rename paths refresh the grids themselves.
    ''' </summary>
    Private Sub GroupsCB_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupsCB.SelectionChangeCommitted
        PopulateAllDGV()

        If Not GroupsCB.SelectedValue Is Nothing Then
            GroupTB.Text = CType(GroupsCB.SelectedItem, DataRowView)("GroupName")
        End If
    End Sub
End Class
