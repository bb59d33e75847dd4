''' <summary>
''' Email Manager: the addresses each report is e-mailed to. The right grid lists the addresses
''' linked to the report chosen in the combo (ReportEmails), the left grid the other addresses
''' (EmailAddresses), which are added, edited and deleted there. Both bind to the shared dataset
''' singleton.
''' </summary>
Public Class frmEmailAddresses

    ''' <summary>
    ''' Messages name the handler that fired, read from the running method, so the same line can be
    ''' copied into each handler unchanged.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' The reports combo and both grids bind to tables of this dataset, and Load refills it with
    ''' Fill_All before binding them.
    ''' </summary>
    Private pridalinDSSingleton As Domain.PRIDALINDataSetSingleton = Domain.PRIDALINDataSetSingleton.GetInstance
    Private reportsBS As BindingSource
    ''' <summary>
    ''' Both sources view the same EmailAddresses table and differ only in their Filter, so an
    ''' address edited in the left grid is the same row that the right grid shows.
    ''' </summary>
    Private availableEmailsBS, recipientsBS As BindingSource
    ''' <summary>
    ''' Stays False while Load binds, so SelectedIndexChanged, RowValidating and RowsRemoved do
    ''' nothing before both binding sources exist.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Carries RowValidating's dirty flag to RowValidated, which decides from it whether to save
    ''' the row.
    ''' </summary>
    Private isRowDirty As Boolean = False
    ''' <summary>
    ''' Used both by DataError in the RowDeletion context and by a failed save after RowsRemoved, so
    ''' both ways of refusing a delete show the same text.
    ''' </summary>
    Private Const cannotDeleteMsg As String = "Sorry, cannot delete this email address.  It may still receive another report."

#Region "DGV Column creation"
    ''' <summary>
    ''' Both grids list EmailAddresses rows: the address, with its number and time stamp hidden.
    ''' </summary>
    Private Sub AddDGVColumns(ByVal grid As DataGridView)
        grid.AutoGenerateColumns = False
        ' The grids get their DataSource before this runs and may already hold generated columns,
        ' so Clear leaves only the three columns added here.
        grid.Columns.Clear()

        ' Hidden, but AddBtn and RemoveBtn read each row's key from it by the name
        ' EmailAddressNoDGVC.
        Dim dgvcEmailAddressNo As New DataGridViewTextBoxColumn
        With dgvcEmailAddressNo
            .Name = "EmailAddressNoDGVC"
            .DataPropertyName = "EmailAddressNo"
            .Visible = False
        End With
        grid.Columns.Add(dgvcEmailAddressNo)

        Dim dgvcAddress As New DataGridViewTextBoxColumn
        With dgvcAddress
            .Name = "AddressDGVC"
            .HeaderText = "Email Address*"
            .DataPropertyName = "Address"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        grid.Columns.Add(dgvcAddress)

        ' Hidden; DefaultValuesNeeded stamps a new row's time through the name LastModifiedDGVC.
        Dim dgvcLastModified As New DataGridViewTextBoxColumn
        With dgvcLastModified
            .Name = "LastModifiedDGVC"
            .DataPropertyName = "LastModified"
            .Visible = False
        End With
        grid.Columns.Add(dgvcLastModified)
    End Sub

    ''' <summary>
    ''' Splits the addresses by the ReportEmails rows of the chosen report: those it goes to on the
    ''' right, the others on the left.
    ''' </summary>
    Private Sub PopulateAllDGV()
        ' With no report chosen, both filters keep their last value.
        If Me.ReportsCB.SelectedValue Is Nothing Then Return
        Dim linked As New List(Of String)
        ' For example, if report 3 is linked to addresses 5 and 9, linkedList is "5,9", the left
        ' filter is "EmailAddressNo NOT IN (5,9)" and the right one is "EmailAddressNo IN (5,9)".
        For Each row As DataRow In pridalinDSSingleton.PRIDALINDataSet.ReportEmails.Select(String.Format("ReportNo = {0}", Me.ReportsCB.SelectedValue))
            linked.Add(row("EmailAddressNo").ToString)
        Next
        Dim linkedList As String = String.Join(",", linked)
        ' With no links the left grid gets no filter and lists every address.
        availableEmailsBS.Filter = If(linked.Count = 0, "", String.Format("EmailAddressNo NOT IN ({0})", linkedList))
        ' With no recipient the filter matches nothing, as the key is never null.
        recipientsBS.Filter = If(linked.Count = 0, "EmailAddressNo IS NULL", String.Format("EmailAddressNo IN ({0})", linkedList))
    End Sub
#End Region

    Private Sub frmEmailAddresses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' Setting the combo's DataSource below raises SelectedIndexChanged while the email binding
        ' sources are still Nothing, and this flag keeps PopulateAllDGV from running then.
        Me.formLoaded = False
        Me.pridalinDSSingleton.Fill_All()

        Dim ds As Domain.PRIDALINDataSet = Me.pridalinDSSingleton.PRIDALINDataSet
        Me.reportsBS = New BindingSource(ds, ds.Reports.TableName)
        Me.reportsBS.Sort = "Name"
        With Me.ReportsCB
            .DataSource = Me.reportsBS
            .DisplayMember = "Name"
            .ValueMember = "ReportNo"
        End With
        ' Two sources over one table, so each can hold its own filter while sharing rows and
        ' edits.
        Me.availableEmailsBS = New BindingSource(ds, ds.EmailAddresses.TableName)
        Me.availableEmailsBS.Sort = "Address"
        Me.recipientsBS = New BindingSource(ds, ds.EmailAddresses.TableName)
        Me.recipientsBS.Sort = "Address"
        Me.AvailableEmailsDGV.DataSource = Me.availableEmailsBS
        Me.RecipientsDGV.DataSource = Me.recipientsBS
        Me.AddDGVColumns(Me.AvailableEmailsDGV)
        Me.AddDGVColumns(Me.RecipientsDGV)
        ' The combo was filled before the grids were bound, so the first split is made here rather
        ' than in SelectedIndexChanged.
        Me.PopulateAllDGV()

        Me.formLoaded = True
    End Sub

    Private Sub ReportsCB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportsCB.SelectedIndexChanged
        If formLoaded Then Me.PopulateAllDGV()
    End Sub

#Region "AvailableEmailsDGV"
    Private Sub AvailableEmailsDGV_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles AvailableEmailsDGV.DataError
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' The data set refuses to delete an address that a report is still linked to.
        If e.Context = DataGridViewDataErrorContexts.RowDeletion Then
            MessageBox.Show(cannotDeleteMsg, "ERROR", MessageBoxButtons.OK)
        Else
            ' Other contexts include Commit, which is raised when ending a row's edit fails, for
            ' example when the address is left empty.
            MessageBox.Show("Sorry, unable to complete this action.  Make sure that all required fields are filled.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub AvailableEmailsDGV_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles AvailableEmailsDGV.DefaultValuesNeeded
        ' Runs only for a row the user starts in the new-row line, so every added address carries
        ' a time stamp before it is saved.
        e.Row.Cells("LastModifiedDGVC").Value = DateTime.Now
    End Sub

    Private Sub AvailableEmailsDGV_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles AvailableEmailsDGV.RowValidating
        ' The flag must be read here: under Mono, BoundDataGridView sets the dirty state only
        ' while RowValidating runs and clears it right after.
        If formLoaded Then isRowDirty = AvailableEmailsDGV.IsCurrentRowDirty
    End Sub

    Private Sub AvailableEmailsDGV_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AvailableEmailsDGV.RowValidated
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' Rows the user did not change are not written; a refused save, such as a duplicate
        ' address, is rolled back by SaveEmailAddresses.
        If isRowDirty Then SaveEmailAddresses("Sorry, unable to add this email address.  It is possible that the address entered was a duplicate.")
    End Sub

    Private Sub AvailableEmailsDGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles AvailableEmailsDGV.UserDeletingRow
        ' The new-row line holds no address yet, so its deletion is not confirmed.
        If Not e.Row.IsNewRow Then
            Dim msg As String = String.Format("Are you sure you want to delete email address '{0}'?", e.Row.Cells("AddressDGVC").Value)
            If MessageBox.Show(msg, "Confirm", MessageBoxButtons.YesNo) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub AvailableEmailsDGV_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles AvailableEmailsDGV.RowsRemoved
        ' Rows are also removed from the grid when a filter changes; only a pending deletion in
        ' the table triggers a save.
        If formLoaded AndAlso Me.pridalinDSSingleton.PRIDALINDataSet.EmailAddresses.GetChanges(DataRowState.Deleted) IsNot Nothing Then
            SaveEmailAddresses(cannotDeleteMsg)
        End If
    End Sub

    ''' <summary>
    ''' Writes the EmailAddresses table. On failure it shows the message and rolls back every
    ''' pending change in that table.
    ''' </summary>
    Private Sub SaveEmailAddresses(ByVal failureMsg As String)
        Try
            pridalinDSSingleton.Update_EmailAddresses()
        Catch ex As Exception
            MessageBox.Show(failureMsg, "ERROR", MessageBoxButtons.OK)
            ' RejectChanges undoes every unsaved change in the table, so a refused delete brings
            ' the row back into the grid, and other unsaved edits are lost with it.
            pridalinDSSingleton.PRIDALINDataSet.EmailAddresses.RejectChanges()
        End Try
    End Sub
#End Region

    Private Sub AddBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddBtn.Click
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' A new row whose edit has not been ended has not been saved yet, so it is left out and
        ' cannot be linked.
        Dim selected = (From gRow As DataGridViewRow In AvailableEmailsDGV.SelectedRows Where Not gRow.IsNewRow AndAlso Not CType(gRow.DataBoundItem, DataRowView).IsNew).ToList()
        If selected.Count > 0 Then
            For Each gRow As DataGridViewRow In selected
                Dim reportEmailsRow As Domain.PRIDALINDataSet.ReportEmailsRow = pridalinDSSingleton.PRIDALINDataSet.ReportEmails.NewReportEmailsRow()
                reportEmailsRow.ReportNo = CInt(Me.ReportsCB.SelectedValue)
                ' One ReportEmails row is added per selected address, and a single Update
                ' afterwards writes them all.
                reportEmailsRow.EmailAddressNo = CInt(gRow.Cells("EmailAddressNoDGVC").Value)
                reportEmailsRow.LastModified = DateTime.Now
                pridalinDSSingleton.PRIDALINDataSet.ReportEmails.AddReportEmailsRow(reportEmailsRow)
            Next
            pridalinDSSingleton.Update_ReportEmails()
            ' Refiltering moves the newly linked addresses from the left grid to the right one.
            PopulateAllDGV()
        Else
            MessageBox.Show("Please select one or more email addresses.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub RemoveBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveBtn.Click
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        If RecipientsDGV.SelectedRows.Count > 0 Then
            For Each gRow As DataGridViewRow In RecipientsDGV.SelectedRows
                Dim expression As String = String.Format("ReportNo = {0} AND EmailAddressNo = {1}", Me.ReportsCB.SelectedValue, gRow.Cells("EmailAddressNoDGVC").Value)
                ' Each selected recipient's link to the chosen report is found by both keys and
                ' deleted; only the ReportEmails rows are removed, and the address itself stays.
                For Each reportEmailsRow As DataRow In pridalinDSSingleton.PRIDALINDataSet.ReportEmails.Select(expression)
                    reportEmailsRow.Delete()
                Next
            Next
            pridalinDSSingleton.Update_ReportEmails()
            PopulateAllDGV()
        Else
            MessageBox.Show("Please select one or more recipients.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub frmEmailAddresses_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' Moving the focus off the grids makes the current grid validate and end its row first, so
        ' HasChanges below includes that row's pending edit.
        Me.PictureBox1.Focus()
        ' HasChanges covers the whole shared dataset, not only the two tables this form saves.
        If Me.pridalinDSSingleton.PRIDALINDataSet.HasChanges Then
            If MessageBox.Show("Changes have not been saved.  Would you like to save your changes?", _
                               "Save Changes?", _
                               MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Addresses are written before links, so the addresses are stored first.
                pridalinDSSingleton.Update_EmailAddresses()
                pridalinDSSingleton.Update_ReportEmails()
            End If
        End If
    End Sub
End Class
