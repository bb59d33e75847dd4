' Lets the user view and edit the machine list in a grid bound to the shared dataset singleton.
' Load fills the dataset, builds binding sources for machines and for the location values, then
' builds the grid columns by hand. RowValidating records whether the row being left was edited,
' and RowValidated uses that flag to check machine-type changes, save Machines and create default
' bins and settings. Deleting a row asks for confirmation and clears its bins, settings and cards
' when no transactions reference it, and RowsRemoved then saves Machines. The formLoaded flag
' keeps RowValidating and RowsRemoved from acting while Load is still wiring up the grid.
Imports PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business

Public Class frmMachines
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)   'for dev log
    ''' <summary>
    ''' Every fill, select and update in this form goes through this shared instance, so tables
    ''' filled here are the same ones other code sees through GetInstance.
    ''' </summary>
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()
    ''' <summary>
    ''' Both binding sources are created in Load, and attributeValuesBS must exist before
    ''' AddDataGridViewColumns runs because the location combobox column uses it as its item list.
    ''' </summary>
    Private machinesBS As BindingSource
    Private attributeValuesBS As BindingSource
    ''' <summary>
    ''' False while Load runs, so RowValidating and RowsRemoved ignore grid events raised during
    ''' binding and column setup.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Written in RowValidating and read in RowValidated, carrying whether the row being left had
    ''' uncommitted edits between the two events.
    ''' </summary>
    Private isRowDirty As Boolean = False

#Region "Private Methods"

    ''' <summary>
    ''' Add the data grid view columns.
    ''' </summary>
    Private Sub AddDataGridViewColumns()
        ' With auto-generation off, only the columns defined below appear. Clearing first means a
        ' second call does not duplicate them.
        MachinesDGV.AutoGenerateColumns = False
        MachinesDGV.Columns.Clear()

        'MachineNo
        Dim textboxColumn As New DataGridViewTextBoxColumn
        With textboxColumn
            .Name = "MachineNoDGVC"
            .HeaderText = "MachineNo"
            .DataPropertyName = "MachineNo"
            .ReadOnly = True
        End With
        MachinesDGV.Columns.Add(textboxColumn)
        ' MachineNo stays in the grid but hidden, because the delete handler reads the machine key
        ' from this cell.
        MachinesDGV.Columns("MachineNoDGVC").Visible = False

        'machine active checkboxColumn
        Dim IsActiveCheckboxColumn As New DataGridViewCheckBoxColumn(False)
        With IsActiveCheckboxColumn
            .Name = "IsActiveDGVC"
            .HeaderText = "Active?"
            .DataPropertyName = "Active"
            .Width = 60
            .ReadOnly = False
        End With
        MachinesDGV.Columns.Add(IsActiveCheckboxColumn)

        'Machine Id
        Dim idTextboxColumn As New DataGridViewTextBoxColumn
        With idTextboxColumn
            .Name = "IdDGVC"
            .HeaderText = "Name*"
            .DataPropertyName = "Id"
            .Width = 100
            .ReadOnly = False
        End With
        MachinesDGV.Columns.Add(idTextboxColumn)

        'location no
        Dim locationNoComboboxColumn As New DataGridViewComboBoxColumn
        ' The cell stores AttributeValueNo in the row's LocationNo field but shows the matching
        ' Value text. Its choices are limited to the values that pass the filter set on
        ' attributeValuesBS.
        With locationNoComboboxColumn
            .Name = "LocationNoDGVC"
            .HeaderText = "Location"
            .DataSource = attributeValuesBS
            .DataPropertyName = "LocationNo"
            .DisplayMember = "Value"
            .ValueMember = "AttributeValueNo"
            .Width = 120
            .ReadOnly = False
        End With
        MachinesDGV.Columns.Add(locationNoComboboxColumn)

        'IP
        Dim ipTextboxColumn As New DataGridViewTextBoxColumn
        With ipTextboxColumn
            .Name = "IpDGVC"
            .HeaderText = "IP*"
            .DataPropertyName = "IP"
            .Width = 100
            .ReadOnly = False
        End With
        MachinesDGV.Columns.Add(ipTextboxColumn)

        'Port
        Dim portTextboxColumn As New DataGridViewTextBoxColumn
        With portTextboxColumn
            .Name = "PortDGVC"
            .HeaderText = "Port*"
            .DataPropertyName = "Port"
            .Width = 50
            .ReadOnly = False
            .DefaultCellStyle.Format = "d"
        End With
        MachinesDGV.Columns.Add(portTextboxColumn)

        'Machine Type
        Dim machineTypeComboboxColumn As New DataGridViewComboBoxColumn
        With machineTypeComboboxColumn
            .Name = "MachineTypeDGVC"
            .HeaderText = "MachineType"
            ' These two strings must match exactly the values compared in RowValidated and the
            ' default set in DefaultValuesNeeded.
            .Items.Add("Keeper")
            .Items.Add("KribKeeper")
            .DataPropertyName = "MachineType"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = False
        End With
        MachinesDGV.Columns.Add(machineTypeComboboxColumn)

        'Previous Machine Type
        Dim previousmachineTypeTextboxColumn As New DataGridViewTextBoxColumn
        ' This column is hidden, but it must exist so DefaultValuesNeeded can write "new" into a
        ' cell of the new row.
        With previousmachineTypeTextboxColumn
            .Name = "previousmachineTypeDGVC"
            .HeaderText = "previousmachineType"
            .DataPropertyName = "previousmachineType"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DefaultCellStyle.Format = "s"
        End With
        MachinesDGV.Columns.Add(previousmachineTypeTextboxColumn)
        MachinesDGV.Columns("previousmachineTypeDGVC").Visible = False

        'Last modified
        Dim lastModifiedTextboxColumn As New DataGridViewTextBoxColumn
        With lastModifiedTextboxColumn
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DefaultCellStyle.Format = "s"
        End With
        MachinesDGV.Columns.Add(lastModifiedTextboxColumn)
        MachinesDGV.Columns("LastModifiedDGVC").Visible = False
    End Sub

    ''' <summary>
    ''' Add machine bins when a new machine is added transparently (behind the scene).
    ''' </summary>
    ''' <remarks>This is triggered by adding a new machine in machine manager.</remarks>
    Private Sub AddDefaultMachineBins()
        ' Calls MachineBus.AddMachineBins for every row in Machines each time it runs, not only
        ' for the machine just added.
        Dim MB As New MachineBus
        For Each mRow As PRIDALINDataSet.MachinesRow In pridalinDSSingleton.PRIDALINDataSet.Machines.Rows
            MB.AddMachineBins(mRow.MachineNo)
        Next
    End Sub

    ''' <summary>
    ''' Add machine settings when a new machine is added transparently (behind the scene).
    ''' <remarks>This is triggered by adding a new machine in machine manager.</remarks>
    ''' </summary>
    Private Sub AddDefaultMachineSettings()
        ' Like AddDefaultMachineBins, this passes every machine row to
        ' MachineBus.AddMachineSettings, not only the new one.
        Dim MB As New MachineBus
        For Each mRow As PRIDALINDataSet.MachinesRow In pridalinDSSingleton.PRIDALINDataSet.Machines.Rows
            MB.AddMachineSettings(mRow.MachineNo)
        Next
    End Sub

    ''' <summary>
    ''' Checks to see if there are dependent child records for the machineNo.
    ''' </summary>
    ''' <returns>boolean for whether there are child records</returns>
    Private Function AnyMachineChildRecords(machineNo) As Boolean
        ' For machineNo 5 the filter is "MachineNo = 5". Transactions is refilled first so the
        ' check sees current stored data rather than whatever was loaded earlier. The function
        ' returns True as soon as at least one transaction matches.
        Dim filter As Object = String.Format("MachineNo = {0}", machineNo)
        pridalinDSSingleton.Fill_Transactions()
        Dim result As DataRow() = pridalinDSSingleton.PRIDALINDataSet.Transactions.Select(filter)
        Return (result.Length > 0)
    End Function

    ''' <summary>
    ''' Delete the bin configuration for the given machine.
    ''' </summary>
    Private Sub DeleteMachineBins(ByVal machineNo As Integer)
        Dim result As PRIDALINDataSet.MachineBinsRow()
        Dim stringfilter As String

        ' Matching rows are only marked deleted in the dataset. The Update_MachineBins call after
        ' the loop sends those deletions to storage at once, before the machine row itself is
        ' saved.
        stringfilter = String.Format("MachineNo = {0}", machineNo)
        result = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(stringfilter)

        For Each mbRow In result
            mbRow.Delete()
        Next
        pridalinDSSingleton.Update_MachineBins()
    End Sub

    ''' <summary>
    ''' Delete the settings configuration for the given machine.
    ''' </summary>
    Private Sub DeleteMachineSettings(ByVal machineNo As Integer)
        Dim result As PRIDALINDataSet.MachineSettingsRow()
        Dim stringfilter As String

        stringfilter = String.Format("MachineNo = {0}", machineNo)
        result = pridalinDSSingleton.PRIDALINDataSet.MachineSettings.Select(stringfilter)

        For Each mbRow In result
            mbRow.Delete()
        Next
        pridalinDSSingleton.Update_MachineSettings()
    End Sub

    ''' <summary>
    ''' Delete the card configuration for the given machine.
    ''' </summary>
    Private Sub DeleteMachineCards(ByVal machineNo As Integer)
        Dim result As PRIDALINDataSet.MachineCardsRow()
        Dim stringfilter As String

        ' Same pattern as bins and settings: mark the machine's card rows deleted, then save
        ' MachineCards immediately.
        stringfilter = String.Format("MachineNo = {0}", machineNo)
        result = pridalinDSSingleton.PRIDALINDataSet.MachineCards.Select(stringfilter)

        For Each mbRow In result
            mbRow.Delete()
        Next
        pridalinDSSingleton.Update_MachineCards()
    End Sub

#End Region

#Region "form event handlers"

    ''' <summary>
    ''' Fill the app dataset (from Singleton class) and to setup the card manager view.
    ''' </summary>
    Private Sub frmMachines_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Reset before binding, so grid events fired by setting DataSource and adding columns skip
        ' their save logic until the last step sets it back to True.
        formLoaded = False

        'hook-up binding sources...
        pridalinDSSingleton.Fill_All()

        'setup binding source for machinesBS
        machinesBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Machines.TableName)
        machinesBS.Sort = "Id"

        'setup binding source for attributevaluesBS
        attributeValuesBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.AttributeValues.TableName)
        ' Follows the FK_Attributes_AttributeValues relation to the parent attribute row and keeps
        ' only values whose attribute is named 'Customer Location'.
        attributeValuesBS.Filter = "Parent(FK_Attributes_AttributeValues).Name = 'Customer Location'"
        attributeValuesBS.Sort = "Value"

        MachinesDGV.DataSource = machinesBS

        'hook-up the data grid view columns
        AddDataGridViewColumns()
        ' Leaves no row selected after binding, so nothing appears chosen when the form opens.
        MachinesDGV.ClearSelection()
        formLoaded = True
    End Sub

#End Region

#Region "machinesDGV events handlers"

    Private Sub MachinesDGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles MachinesDGV.DataError
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' For a failed deletion, cancelling keeps the row in the grid and points the user to
        ' deactivation instead. All other errors get a generic message about required fields.
        If e.Context = DataGridViewDataErrorContexts.RowDeletion Then
            Dim message As String = "Sorry, cannot delete this machine possibly due to dependencies.  Try deactivating by unchecking the 'Active' checkbox."
            MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
            e.Cancel = True
        Else
            Dim message As String = "Sorry, unable to complete this action.  Make sure that all required fields are filled."
            MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub MachinesDGV_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles MachinesDGV.DefaultValuesNeeded
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Defaults for a new row: active, port 10001 and type Keeper. PreviousMachineType "new"
        ' marks the row as never saved, so RowValidated replaces it with the chosen type rather
        ' than treating it as a type change.
        e.Row.Cells("IsActiveDGVC").Value = True
        e.Row.Cells("PortDGVC").Value = 10001
        e.Row.Cells("MachineTypeDGVC").Value = "Keeper"
        e.Row.Cells("PreviousMachineTypeDGVC").Value = "new"
        e.Row.Cells("LastModifiedDGVC").Value = System.DateTime.Now()
    End Sub

    ''' <summary>
    ''' Row validating for the machine manager.
    ''' </summary>
    Private Sub MachinesDGV_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles MachinesDGV.RowValidating

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Dirtiness is read here, before the grid commits the row; RowValidated then acts on the
        ' stored flag. While formLoaded is False the flag keeps its last value.
        If formLoaded Then
            isRowDirty = MachinesDGV.IsCurrentRowDirty
            If isRowDirty Then log.DebugFormat("{0}: current row is dirty.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        End If
    End Sub

    ''' <summary>
    ''' Row validated for the machine manager.
    ''' </summary>
    Private Sub MachinesDGV_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MachinesDGV.RowValidated

        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        If isRowDirty = True Then
            ' Every machine row is checked, not only the edited one. Each rejection calls
            ' RejectChanges on the whole Machines table, which rolls back all pending machine
            ' edits and ends the handler without saving.
            For Each mRow As PRIDALINDataSet.MachinesRow In pridalinDSSingleton.PRIDALINDataSet.Machines.Rows()
                ' A non-zero count means the machine still has bins in the 200 to 799 range.
                ' Setting its type to Keeper is refused until those are removed. Because And does
                ' not short-circuit, the count is computed for every row.
                If mRow.MachineType = "Keeper" And GetKribCompanionCount(mRow.MachineNo) > 0 Then
                    Dim message As String = "Sorry, please remove the Krib Companion before changing the machine to Keeper."
                    MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
                    pridalinDSSingleton.PRIDALINDataSet.Machines.RejectChanges()
                    Exit Sub    'cancel processing rows removed
                End If

                ' PreviousMachineType holds the type as last saved, so this fires only on a real
                ' KribKeeper to Keeper switch. Any answer other than Yes, including Cancel, rolls
                ' back.
                If mRow.MachineType = "Keeper" And mRow.PreviousMachineType = "KribKeeper" Then
                    Dim message As String = "Changing from KribKeeper to Keeper will delete bin 80 - 89." & vbCrLf & "Are you sure you want to do this?"
                    Dim result As Object = MessageBox.Show(message, "Warning", MessageBoxButtons.YesNoCancel)
                    If Not result = System.Windows.Forms.DialogResult.Yes Then
                        pridalinDSSingleton.PRIDALINDataSet.Machines.RejectChanges()
                        Exit Sub    'cancel processing rows removed
                    End If
                End If

                ' The same confirmation applies to the opposite switch from Keeper to KribKeeper.
                If mRow.MachineType = "KribKeeper" And mRow.PreviousMachineType = "Keeper" Then
                    Dim message As String = "Changing from Keeper to KribKeeper will delete bin 42, 43, 52 & 53." & vbCrLf & "Are you sure you want to do this?"
                    Dim result As Object = MessageBox.Show(message, "Warning", MessageBoxButtons.YesNoCancel)
                    If Not result = System.Windows.Forms.DialogResult.Yes Then
                        pridalinDSSingleton.PRIDALINDataSet.Machines.RejectChanges()
                        Exit Sub    'cancel processing rows removed
                    End If
                End If

                ' Once a row passes the checks, "new" is replaced by its current type so later
                ' changes can be compared against it.
                If mRow.PreviousMachineType = "new" Then mRow.PreviousMachineType = mRow.MachineType    'there are some existing rows that contains the text "new".
            Next
            ' Records whether the Machines update succeeded. This separates a failed save, such as
            ' a duplicate, from a failure while adding bins or settings afterward, and picks the
            ' message shown.
            Dim machinesSaved As Boolean = False
            Try
                log.DebugFormat("{0}: updating machines and adding default machinebins and machinesettings configuration.", System.Reflection.MethodBase.GetCurrentMethod().Name)
                pridalinDSSingleton.Update_Machines()
                machinesSaved = True
                ' These run only after Update_Machines succeeds, so bins and settings are created
                ' for machines already saved.
                AddDefaultMachineBins()
                AddDefaultMachineSettings()
            Catch ex As Exception
                log.Error("Updating machines or adding default machinebins and machinesettings failed.", ex)
                Dim message As String = "Sorry, unable to add this machine.  It is possible that the machine entered was a duplicate."
                If machinesSaved Then message = "The machine was saved, but its default bins or settings could not be added."
                MessageBox.Show(message, "ERROR", MessageBoxButtons.OK)
                pridalinDSSingleton.PRIDALINDataSet.Machines.RejectChanges()
            End Try
        End If
    End Sub

    Private Sub MachinesDGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles MachinesDGV.UserDeletingRow
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' The grid's blank new-entry row has no stored machine, so there is nothing to confirm or
        ' clean up.
        If e.Row.IsNewRow = True Then Exit Sub

        Dim message As String = String.Format("Are you sure you want to delete machine '{0}'?", e.Row.Cells("IdDGVC").Value)
        If MessageBox.Show(message, "Confirm", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
            e.Cancel = True
            Exit Sub    'reject this delete operation
        End If
        ' Bins, settings and cards are removed only when no transaction references the machine.
        ' Otherwise they are left in place and the grid row removal still goes ahead.
        If Not AnyMachineChildRecords(e.Row.Cells("MachineNoDGVC").Value) Then
            DeleteMachineBins(e.Row.Cells("MachineNoDGVC").Value)
            DeleteMachineSettings(e.Row.Cells("MachineNoDGVC").Value)
            DeleteMachineCards(e.Row.Cells("MachineNoDGVC").Value)
        End If
    End Sub

    Private Sub MachinesDGV_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles MachinesDGV.RowsRemoved
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Saves the deletion of the machine row itself. The guard skips removals raised while Load
        ' is still binding the grid.
        If formLoaded Then pridalinDSSingleton.Update_Machines()
    End Sub

#End Region

#Region "form event handlers"

    Private Sub frmMachines_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Moving focus off the grid ends any cell edit, so the last typed value reaches the
        ' dataset before HasChanges is checked.
        PictureBox1.Focus()    'exit cell edit mode of the last row of parent table
        ' HasChanges covers the whole dataset, but answering Yes saves only Machines. The form
        ' closes whichever answer is given.
        If pridalinDSSingleton.PRIDALINDataSet.HasChanges Then
            Dim message As String = "Changes have not been saved.  Would you like to save your changes?"
            If MessageBox.Show(message, "Save Changes?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then pridalinDSSingleton.Update_Machines()
        End If
    End Sub

#End Region

#Region "Business Logic Methods"

    ''' <summary>
    ''' get the number of companion machine for given krib keeper machine
    ''' </summary>
    ''' <param name="currentMachineNo">return the number of Keeper companions of the given Krib Keeper</param>
    Private Function GetKribCompanionCount(ByVal currentMachineNo As Integer) As Integer
        ' Counts this machine's bins numbered 200 to 799 already loaded in MachineBins and divides
        ' by 96, the bins per companion. For example, 192 rows gives 2 and 0 rows gives 0. CInt
        ' rounds to the nearest even integer, so 48 rows (0.5) gives 0 and 144 rows (1.5) gives 2.
        Dim binLowerBound As Integer = 200
        Dim binUpperBound As Integer = 799
        Dim bin As String
        Dim numberOfbins As Integer = 96
        Dim results As PRIDALINDataSet.MachineBinsRow()

        bin = String.Format("MachineNo = {0} And Bin >= {1} And Bin <= {2}",
                              currentMachineNo, binLowerBound, binUpperBound)
        results = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(bin)

        GetKribCompanionCount = CInt((results.Length) / numberOfbins)
    End Function

#End Region

End Class
