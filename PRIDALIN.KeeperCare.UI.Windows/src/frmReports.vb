' Lists report definitions from a shared data set in a grid, lets the user open a viewer dialog or
' email a report for a chosen date range, and saves edits to report rows. Load fills the shared
' data set and builds the binding sources before the grid columns, because the Frequency column
' binds to the attribute-value source. RowValidating records whether the row being left was
' edited, and RowValidated then pushes Reports changes and rolls them back if the save fails.
' Clicks on the report-name column open a viewer, and clicks on the email column call a business
' object with the picker dates. Closing the form offers to save any pending changes.
Option Strict On

Imports System.Reflection
Imports log4net
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business


Public Class frmReports
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Shared instance of the application-wide data set; its tables are filled in frmReports_Load,
    ''' and any pending changes in it are seen by every form that uses it.
    ''' </summary>
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()
    ''' <summary>
    ''' Supplies the Frequency combo column; Load filters it down to the 'Report Frequency'
    ''' attribute values.
    ''' </summary>
    Private attributeValuesBS As BindingSource
    Private reportsBS As BindingSource
    ''' <summary>
    ''' Stays False while Load binds the grid, so RowValidating ignores validation events raised
    ''' during setup.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Carries the dirty flag from RowValidating to RowValidated, which fires right after it for
    ''' the same row.
    ''' </summary>
    Private isRowDirty As Boolean = False


#Region " Public Methods "

    ''' <summary>
    ''' Drops the time of day from the From picker, so a value of 14:37 on a day becomes
    ''' 00:00:00.000 of that day and the whole first day is included.
    ''' </summary>
    Public Function GetStartDate() As DateTime

        Dim startDate As New DateTime(FromDateDtp.Value.Year, FromDateDtp.Value.Month, FromDateDtp.Value.Day, 0, 0, 0, 0)

        Return startDate

    End Function

    ''' <summary>
    ''' Moves the To picker to the last millisecond of its day, 23:59:59.999, so the range covers
    ''' all of the end day; nothing here checks that it falls after the start date.
    ''' </summary>
    Public Function GetEndDate() As DateTime

        Dim endDate As New DateTime(ToDateDtp.Value.Year, ToDateDtp.Value.Month, ToDateDtp.Value.Day, 23, 59, 59, 999)

        Return endDate

    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' The order of the added columns is relied on by ReportsDGV_CellClick, which finds the Name
    ''' button at index 1 and Email Report at index 2; reordering or inserting columns breaks report
    ''' launching and emailing.
    ''' </summary>
    Private Sub AddDataGridViewColumns()
        Me.ReportsDGV.AutoGenerateColumns = False
        ' DataSource is set before this call, so Clear removes any columns the grid generated from
        ' the Reports table.
        Me.ReportsDGV.Columns.Clear()

        Dim reportNoColumn As New DataGridViewTextBoxColumn()
        With reportNoColumn
            .Name = "ReportNoDGVC"
            .HeaderText = "ReportNo"
            .DataPropertyName = "ReportNo"
            .ReadOnly = True
        End With
        Me.ReportsDGV.Columns.Add(reportNoColumn)

        ' Hidden rather than omitted, because CellClick reads the report number from this cell.
        Me.ReportsDGV.Columns("ReportNoDGVC").Visible = False

        ' A button column, so a click on a report's name opens its viewer.
        Dim nameColumn As New DataGridViewButtonColumn()
        With nameColumn
            .Name = "NameDGVC"
            .HeaderText = "Report Name"
            .DataPropertyName = "Name"
            .Width = 180
        End With
        Me.ReportsDGV.Columns.Add(nameColumn)

        ' Unbound, so every row's button shows the fixed text set below instead of data.
        Dim emailReportColumn As New DataGridViewButtonColumn()
        With emailReportColumn
            .Name = "EmailReportDGVC"
            .HeaderText = ""
            .Width = 75
            .UseColumnTextForButtonValue = True
            .Text = "Email Report"
        End With
        Me.ReportsDGV.Columns.Add(emailReportColumn)

        Dim autoEnableColumn As New DataGridViewCheckBoxColumn(False)
        With autoEnableColumn
            .Name = "AutoEnableDGVC"
            .HeaderText = "Auto Enable"
            .DataPropertyName = "AutoEnable"
            .Width = 100
            .ReadOnly = False
        End With
        Me.ReportsDGV.Columns.Add(autoEnableColumn)

        Dim frequencyNoColumn As New DataGridViewComboBoxColumn()
        With frequencyNoColumn
            .Name = "FreqNoDGVC"
            .HeaderText = "Frequency"
            ' attributeValuesBS must already exist when this runs, so Load creates it first. Each
            ' cell stores AttributeValueNo in the row's FrequencyNo and shows the matching Value.
            .DataSource = Me.attributeValuesBS
            .DataPropertyName = "FrequencyNo"
            .DisplayMember = "Value"
            .ValueMember = "AttributeValueNo"
            .Width = 100
            .ReadOnly = False
        End With
        Me.ReportsDGV.Columns.Add(frequencyNoColumn)

        Dim nextRunDTColumn As New DataGridViewTextBoxColumn()
        With nextRunDTColumn
            .Name = "NextRunDTDGVC"
            .HeaderText = "Next Run"
            .DataPropertyName = "NextRunDT"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = False
        End With
        Me.ReportsDGV.Columns.Add(nextRunDTColumn)

        Dim lastModifiedColumn As New DataGridViewTextBoxColumn()
        With lastModifiedColumn
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            ' The "s" pattern shows the timestamp in sortable ISO-like form.
            .DefaultCellStyle.Format = "s"
        End With
        Me.ReportsDGV.Columns.Add(lastModifiedColumn)

        ' Hidden, yet still present, because DefaultValuesNeeded writes the time into it for new
        ' rows.
        Me.ReportsDGV.Columns("LastModifiedDGVC").Visible = False

    End Sub

    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod.Name)

        ' Blocks RowValidating until binding and column setup are done.
        formLoaded = False

        'Fill the datatable for this entire application instance.
        pridalinDSSingleton.Fill_All()

        Me.FromDateDtp.Value = DateTime.Now
        Me.ToDateDtp.Value = DateTime.Now

        Me.attributeValuesBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.AttributeValues.TableName)
        ' The Parent() relation expression keeps only the values whose parent Attributes row is
        ' named 'Report Frequency'.
        Me.attributeValuesBS.Filter = "Parent(FK_Attributes_AttributeValues).Name = 'Report Frequency'"
        Me.reportsBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Reports.TableName)
        Me.ReportsDGV.DataSource = Me.reportsBS

        Me.AddDataGridViewColumns()

        formLoaded = True

    End Sub

    ''' <summary>
    ''' A failed row deletion is cancelled with a hint. Every other data error shows a generic
    ''' message about missing required fields.
    ''' </summary>
    Private Sub ReportsDGV_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles ReportsDGV.DataError
        log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod.Name)
        If e.Context = DataGridViewDataErrorContexts.RowDeletion Then
            Dim msg As String = "Sorry, cannot delete this report.  Try deactivating by unchecking the 'Active' checkbox."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
            e.Cancel = True
        Else
            Dim msg As String = "Sorry, unable to complete this action.  Make sure that all required fields are filled."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
        End If

    End Sub

    Private Sub ReportsDGV_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles ReportsDGV.DefaultValuesNeeded
        log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod.Name)
        ' Stamps a new row's LastModified with the current time when the user starts the new row.
        e.Row.Cells("LastModifiedDGVC").Value = DateTime.Now

    End Sub

    Private Sub ReportsDGV_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ReportsDGV.RowValidating
        log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod.Name)

        If formLoaded Then
            ' IsCurrentRowDirty is read here because once the row is validated the grid no longer
            ' reports the row as dirty.
            isRowDirty = Me.ReportsDGV.IsCurrentRowDirty
            If isRowDirty Then
                log.DebugFormat("{0}: current row is dirty.", MethodBase.GetCurrentMethod.Name)
            End If
        End If

    End Sub

    Private Sub ReportsDGV_RowValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ReportsDGV.RowValidated
        log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod.Name)

        ' Saves only when the row that was just left had edits, so simply moving between rows
        ' sends no update.
        If isRowDirty Then
            Try
                log.DebugFormat("{0}: updating reports.", MethodBase.GetCurrentMethod.Name)
                pridalinDSSingleton.Update_Reports()
            Catch ex As Exception
                Dim msg As String = "Sorry, unable to add this report.  It is possible that the report entered was a duplicate."
                MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
                ' Rejects every pending change in the Reports table, not just the current row, so
                ' the grid goes back to the last saved state.
                pridalinDSSingleton.PRIDALINDataSet.Reports.RejectChanges()
            End Try
        End If

    End Sub

    Private Sub ReportsDGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ReportsDGV.CellClick

        log.DebugFormat("row[{0}]:column[{1}]", e.RowIndex, e.ColumnIndex)

        ' A RowIndex of -1 means a header click, which does nothing.
        If e.RowIndex >= 0 Then

            Dim reportName As String = CStr(Me.ReportsDGV.Rows(e.RowIndex).Cells("NameDGVC").Value)
            ' The hidden ReportNo column tells the email methods which report definition, and so
            ' which recipients, to use.
            Dim reportNo As Integer = CInt(Me.ReportsDGV.Rows(e.RowIndex).Cells("ReportNoDGVC").Value)

            log.DebugFormat("report name = [{0}]", reportName)
            Dim reportFilter As String = String.Format("Name = {0}", reportName)

            ' Index 1 is the Name button column, given the order built in AddDataGridViewColumns.
            If e.ColumnIndex = 1 Then
                'view report 
                Me.Cursor = Cursors.WaitCursor
                ' Report names must match these strings exactly. A name with no match only toggles
                ' the wait cursor.
                Select Case reportName
                    Case "Usage By Machine"
                        frmUsgByMachineViewer.ShowDialog()
                    Case "Usage By Machine - Extended"
                        frmUsgByMachineExtViewer.ShowDialog()
                    Case "Usage By Product"
                        frmUsgByProductViewer.ShowDialog()
                    Case "Usage By Employee"
                        frmUsgByEmployeeViewer.ShowDialog()
                    Case "Usage By Department"
                        frmUsgByDeptViewer.ShowDialog()
                    Case "Usage By Job"
                        frmUsgByJobViewer.ShowDialog()
                    Case "Usage By Vendor"
                        frmUsgByVendorViewer.ShowDialog()
                    Case "Bin Inventory"
                        frmBinInventoryViewer.ShowDialog()
                    Case "Low Bin Inventory"
                        frmLowBinInventoryViewer.ShowDialog()
                    Case "Low Machine Inventory"
                        frmLowMachineInventoryViewer.ShowDialog()
                    Case "Low Product Inventory"
                        frmLowProductInventoryViewer.ShowDialog()
                    Case "Reorder By Product"
                        frmReorderByProductViewer.ShowDialog()
                End Select
                Me.Cursor = Cursors.Default


            ElseIf e.ColumnIndex = 2 Then
                Me.Cursor = Cursors.WaitCursor

                ' The usage reports take the picker date range from GetStartDate and GetEndDate.
                ' The inventory and reorder reports take only the report number.
                Dim reportBus As New TransactionBus
                Dim machineBinBus As New MachineBinBus
                Dim productBus As New ProductBus
                ' Stays -1 when the name matches no case, and the result Select below has no
                ' branch for -1, so no message appears.
                Dim resp As Integer = -1
                Select Case reportName
                    Case "Usage By Machine"
                        resp = reportBus.SendUsageByMachineEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Usage By Machine - Extended"
                        resp = reportBus.SendUsageByMachineExtEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Usage By Product"
                        resp = reportBus.SendUsageByProductEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Usage By Employee"
                        resp = reportBus.SendUsageByEmployeeEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Usage By Department"
                        resp = reportBus.SendUsageByDepartmentEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Usage By Job"
                        resp = reportBus.SendUsageByJobEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Usage By Vendor"
                        resp = reportBus.SendUsageByVendorEmail(reportNo, Me.GetStartDate(), Me.GetEndDate())
                    Case "Bin Inventory"
                        resp = machineBinBus.SendBinInventoryEmail(reportNo)
                    Case "Low Bin Inventory"
                        resp = machineBinBus.SendLowBinInventoryEmail(reportNo)
                    Case "Low Machine Inventory"
                        resp = machineBinBus.SendLowMachineInventoryEmail(reportNo)
                    Case "Low Product Inventory"
                        resp = productBus.SendLowProductInventoryEmail(reportNo)
                    Case "Reorder By Product"
                        resp = machineBinBus.SendReorderByProductEmail(reportNo)
                End Select
                Me.Cursor = Cursors.Default
                ' Codes 0 and 1 mean the email was sent, by the primary or the secondary server.
                ' Code 2 means no email server could be reached, and code 3 means the report has
                ' no recipient. Any other value shows nothing.
                Select Case resp
                    Case 0
                        MessageBox.Show("Email sent.", "Email", MessageBoxButtons.OK)
                    Case 1
                        MessageBox.Show("Email sent through secondary EmailWebService server.", "Email", MessageBoxButtons.OK)
                    Case 2
                        MessageBox.Show("Email was not sent due to the system is not able to " & vbCr &
                                        "contact PRIDALIN Email Webservice servers." & vbCr &
                                        "Please check your network connection.", "Email", MessageBoxButtons.OK)
                    Case 3
                        MessageBox.Show("Email was not sent due to no email recipient." & vbCr &
                                        "Please add email recipient for the report.", "Email", MessageBoxButtons.OK)
                End Select
            End If
        End If

    End Sub

    Private Sub EmailManagerBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailManagerBtn.Click

        Me.Cursor = Cursors.WaitCursor
        ' ShowDialog blocks until the address manager closes, so the wait cursor stays on this
        ' form until then.
        frmEmailAddresses.ShowDialog()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub frmReports_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log.DebugFormat("{0} event handler fired.", MethodBase.GetCurrentMethod.Name)
        ' Moving focus off the grid gets the current row validated before the check below, so a
        ' finished edit may already be saved by RowValidated.
        Me.PictureBox1.Focus()

        ''''Check the shared data set for unsaved changes
        If pridalinDSSingleton.PRIDALINDataSet.HasChanges Then
            Dim msg As String = "Changes have not been saved.  Would you like to save your changes?"
            If MessageBox.Show(msg, "Save Changes?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Only the Reports table is saved, even though HasChanges looks at the whole
                ' shared data set. Answering No leaves the changes pending in memory.
                pridalinDSSingleton.Update_Reports()
            End If
        End If
    End Sub

#End Region

End Class
