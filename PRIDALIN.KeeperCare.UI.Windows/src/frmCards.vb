''' <summary>
''' Windows form for assigning cards to machines and for keeping the card list itself. All three
''' grids and the combo box read one shared dataset held by a singleton, through BindingSources. The
''' machine combo lists active machines. MachineCardsDGV shows the assignments filtered to the
''' chosen machine, and AvailableCardsDGV shows the cards not assigned to it; new and edited cards
''' are entered in that grid. Card edits are saved row by row through RowValidating, then
''' RowValidated, and Update_Cards. Assignments change through the Add and Remove buttons and are
''' saved with Update_MachineCards. formLoaded stays False during Load so the grid handlers skip
''' saving while the grids are first bound.
''' </summary>
Public Class frmCards

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Shared dataset instance; every BindingSource below reads from it, and the Update_* calls
    ''' write it back.
    ''' </summary>
    Private pridalinDSSingleton As Domain.PRIDALINDataSetSingleton = Domain.PRIDALINDataSetSingleton.GetInstance
    Private machinesBS As BindingSource
    Private cardsBS, availableCardsBS As BindingSource
    Private machineCardsBS As BindingSource
    ''' <summary>
    ''' Guard read by the validation and removal handlers so that binding and column rebuilding
    ''' during Load do not trigger prompts or saves.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Carries the dirty state of the current row from RowValidating to RowValidated, where the
    ''' save happens.
    ''' </summary>
    Private isRowDirty As Boolean = False

#Region "DGV Column creation"
    ''' <summary>
    ''' Rebuilds the available-cards columns from scratch on each call. CardNo, Active and
    ''' LastModified stay hidden but must exist, because AddBtn_Click and DefaultValuesNeeded read
    ''' or set them by column name.
    ''' </summary>
    Private Sub AddAvailableCardsDGVColumns()
        Me.AvailableCardsDGV.AutoGenerateColumns = False
        Me.AvailableCardsDGV.Columns.Clear()

        Dim dgvcCardNo As New DataGridViewTextBoxColumn
        With dgvcCardNo
            .Name = "CardNoDGVC"
            .HeaderText = "CardNo"
            .DataPropertyName = "CardNo"
            .ReadOnly = True
        End With
        Me.AvailableCardsDGV.Columns.Add(dgvcCardNo)
        Me.AvailableCardsDGV.Columns("CardNoDGVC").Visible = False

        Dim dgvcIsActive As New DataGridViewCheckBoxColumn(False)
        With dgvcIsActive
            .Name = "IsActiveDGVC"
            .HeaderText = "Active?"
            .DataPropertyName = "Active"
            .Width = 60
            .ReadOnly = False
        End With
        Me.AvailableCardsDGV.Columns.Add(dgvcIsActive)
        Me.AvailableCardsDGV.Columns("IsActiveDGVC").Visible = False

        ' Added third, so it sits at column index 2; AvailableCardsDGV_CellValidated identifies
        ' the Id column by that index, so adding or reordering columns above it changes which cell
        ' is checked.
        Dim dgtbcId As New DataGridViewTextBoxColumn
        With dgtbcId
            .Name = "IdDGVC"
            .HeaderText = "Card Id*"
            .DataPropertyName = "Id"
            .Width = 100
            .ReadOnly = False
        End With
        Me.AvailableCardsDGV.Columns.Add(dgtbcId)

        Dim dgvcPin As New DataGridViewTextBoxColumn
        With dgvcPin
            .Name = "PinDGVC"
            .HeaderText = "PIN"
            .DataPropertyName = "PIN"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = False
        End With
        Me.AvailableCardsDGV.Columns.Add(dgvcPin)

        Dim dgvcLastModified As New DataGridViewTextBoxColumn
        With dgvcLastModified
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .ReadOnly = True
            ' "s" is the sortable date-time pattern, shown as yyyy-MM-ddTHH:mm:ss.
            .DefaultCellStyle.Format = "s"
        End With
        Me.AvailableCardsDGV.Columns.Add(dgvcLastModified)
        Me.AvailableCardsDGV.Columns("LastModifiedDGVC").Visible = False
    End Sub

    ''' <summary>
    ''' Both combo columns turn stored numbers into readable Ids: MachineNo is looked up in
    ''' machinesBS and CardNo in cardsBS. Those sources must be created before this runs, which Load
    ''' does before PopulateAllDGV.
    ''' </summary>
    Private Sub AddMachineCardsDGVColumns()
        Me.MachineCardsDGV.AutoGenerateColumns = False
        Me.MachineCardsDGV.Columns.Clear()

        Dim dgvcMachineCardNo As New DataGridViewTextBoxColumn
        With dgvcMachineCardNo
            .Name = "MachineCardNoDGVC"
            .HeaderText = "MachineCardNo"
            .DataPropertyName = "MachineCardNo"
            .ReadOnly = True
        End With
        Me.MachineCardsDGV.Columns.Add(dgvcMachineCardNo)
        Me.MachineCardsDGV.Columns("MachineCardNoDGVC").Visible = False

        Dim dgdvcMachineNo As New DataGridViewComboBoxColumn
        With dgdvcMachineNo
            .Name = "MachineNoDGVC"
            .HeaderText = "Machine"
            .DataSource = machinesBS
            .DataPropertyName = "MachineNo"
            .DisplayMember = "Id"
            .ValueMember = "MachineNo"
            .Width = 100
            .ReadOnly = True
            ' With display style Nothing, the combo cells show only the looked-up Id, like plain
            ' read-only text.
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        Me.MachineCardsDGV.Columns.Add(dgdvcMachineNo)

        Dim dgvcCardNo As New DataGridViewComboBoxColumn
        With dgvcCardNo
            .Name = "CardNoDGVC"
            .HeaderText = "Card Id"
            .DataSource = cardsBS
            .DataPropertyName = "CardNo"
            .DisplayMember = "Id"
            .ValueMember = "CardNo"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        Me.MachineCardsDGV.Columns.Add(dgvcCardNo)

        Dim dgvcLastModified As New DataGridViewTextBoxColumn
        With dgvcLastModified
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DefaultCellStyle.Format = "s"
        End With
        Me.MachineCardsDGV.Columns.Add(dgvcLastModified)
        Me.MachineCardsDGV.Columns("LastModifiedDGVC").Visible = False
    End Sub

    ''' <summary>
    ''' Filters the assignments to the selected machine. For example, a SelectedValue of 3 gives the
    ''' filter "MachineNo = 3". Nothing is done while either the source or the selection is missing.
    ''' </summary>
    Private Sub MachineCardsDGV_Bind()
        If Not machineCardsBS Is Nothing AndAlso Not Me.MachinesCB.SelectedValue Is Nothing Then
            machineCardsBS.Filter = String.Format("MachineNo = {0}", Me.MachinesCB.SelectedValue)
            machineCardsBS.Sort = "CardNo ASC"
            Me.MachineCardsDGV.DataSource = machineCardsBS
        End If
    End Sub

    ''' <summary>
    ''' Creates a new BindingSource on the Cards table each time and hides cards already assigned to
    ''' the selected machine. It relies on machineCardsBS already carrying the machine filter, so
    ''' the machine grid must be bound first.
    ''' </summary>
    Private Sub PopulateAvailableCardsDGV()
        availableCardsBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Cards.TableName)

        ' With no assignments, no filter or sort is set and every card is listed, because an empty
        ' "IN ()" list would not be a valid filter.
        If machineCardsBS.Count > 0 Then
            Dim filterCardsStr As New Text.StringBuilder
            filterCardsStr.Append("(")
            Dim i As Integer = 1
            For Each drv As DataRowView In machineCardsBS
                Dim row As Domain.PRIDALINDataSet.MachineCardsRow = CType(drv.Row, Domain.PRIDALINDataSet.MachineCardsRow)
                filterCardsStr.Append(row.CardNo)
                ' Adds a comma between numbers but not after the last one. Assigned cards 4, 7 and
                ' 9 give "(4,7,9)", and the filter becomes "CardNo NOT IN (4,7,9)".
                If i < machineCardsBS.Count Then filterCardsStr.Append(",")
                i += 1
            Next
            filterCardsStr.Append(")")
            availableCardsBS.Filter = String.Format("CardNo NOT IN {0}", filterCardsStr.ToString)
            availableCardsBS.Sort = "Id ASC"

        End If
        Me.AvailableCardsDGV.DataSource = availableCardsBS
        AddAvailableCardsDGVColumns()
    End Sub

    Private Sub PopulateMachineCardsDGV()
        MachineCardsDGV_Bind()
        AddMachineCardsDGVColumns()
    End Sub

    ''' <summary>
    ''' The order matters: the available-cards filter is built from the machine-card rows that the
    ''' first call has just filtered.
    ''' </summary>
    Private Sub PopulateAllDGV()
        PopulateMachineCardsDGV()
        PopulateAvailableCardsDGV()
    End Sub
#End Region

    ''' <summary>
    ''' Loads all tables into the shared dataset, then binds the machine combo. It selects the first
    ''' active machine, ordered by Id, when one exists, and creates the card sources before filling
    ''' the grids.
    ''' </summary>
    Private Sub frmCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        Me.formLoaded = False
        Me.pridalinDSSingleton.Fill_All()

        Me.machinesBS = New BindingSource(Me.pridalinDSSingleton.PRIDALINDataSet, Me.pridalinDSSingleton.PRIDALINDataSet.Machines.TableName)
        Me.machinesBS.Filter = "Active = 1"
        Me.machinesBS.Sort = "Id"
        With Me.MachinesCB
            .DataSource = Me.machinesBS
            .DisplayMember = "Id"
            .ValueMember = "MachineNo"
        End With
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the grids are
        ' filled explicitly below.
        If Me.machinesBS.Count > 0 Then Me.MachinesCB.SelectedIndex = 0

        Me.cardsBS = New BindingSource(Me.pridalinDSSingleton.PRIDALINDataSet, Me.pridalinDSSingleton.PRIDALINDataSet.Cards.TableName)
        Me.machineCardsBS = New BindingSource(Me.pridalinDSSingleton.PRIDALINDataSet, Me.pridalinDSSingleton.PRIDALINDataSet.MachineCards.TableName)

        Me.PopulateAllDGV()

        Me.formLoaded = True
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice, so changing the machine rebuilds
    ''' both grids for the new machine.
    ''' </summary>
    Private Sub MachinesCB_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles MachinesCB.SelectionChangeCommitted
        Me.PopulateAllDGV()
    End Sub

#Region "AvailableCardsDGV"
    Private Sub AvailableCardsDGV_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles AvailableCardsDGV.DataError
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)

        ' A deletion error is cancelled and the user is pointed to deactivating the card instead.
        ' Other data errors only show a message.
        If e.Context = DataGridViewDataErrorContexts.RowDeletion Then
            Dim msg As String = "Sorry, cannot delete this card.  Try deactivating by unchecking the 'Active' checkbox."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
            e.Cancel = True
        Else
            Dim msg As String = "Sorry, unable to complete this action.  Make sure that all required fields are filled."
            MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' New card rows start as active and stamped with the current time, because both of those
    ''' columns are hidden and cannot be typed in.
    ''' </summary>
    Private Sub AvailableCardsDGV_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles AvailableCardsDGV.DefaultValuesNeeded
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)

        e.Row.Cells("IsActiveDGVC").Value = True
        e.Row.Cells("LastModifiedDGVC").Value = DateTime.Now
    End Sub

    Private Sub AvailableCardsDGV_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AvailableCardsDGV.CellValidated
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)

        ' Index 2 is the Id column. When it holds a value, that value is converted to a String and
        ' written back; when it is DBNull, the user is asked for an identifier.
        If Me.formLoaded And e.ColumnIndex = 2 Then
            If AvailableCardsDGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot DBNull.Value Then
                Dim newCard As String = CStr(AvailableCardsDGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                AvailableCardsDGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = newCard
            Else
                Dim msg As String = "Enter a valid card identifier."
                MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dirty state is captured here, before the row is committed, so that RowValidated knows
    ''' whether a save is needed.
    ''' </summary>
    Private Sub AvailableCardsDGV_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles AvailableCardsDGV.RowValidating
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        If formLoaded Then
            isRowDirty = AvailableCardsDGV.IsCurrentRowDirty
            If isRowDirty Then
                log.DebugFormat("{0}: current row is dirty.", Reflection.MethodBase.GetCurrentMethod.Name)
            End If
        End If
    End Sub

    Private Sub AvailableCardsDGV_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AvailableCardsDGV.RowValidated
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' isRowDirty is only set after load, so this save also never runs during Load.
        If isRowDirty Then
            Try
                log.DebugFormat("{0}: updating cards.", Reflection.MethodBase.GetCurrentMethod.Name)
                pridalinDSSingleton.Update_Cards()
            Catch ex As Exception
                Dim msg As String = "Sorry, unable to add this card.  It is possible that the card entered was a duplicate."
                MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
                ' On a failed save, RejectChanges reverts every pending change in the Cards table,
                ' not only the current row.
                pridalinDSSingleton.PRIDALINDataSet.Cards.RejectChanges()
            End Try
        End If
    End Sub

    Private Sub AvailableCardsDGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles AvailableCardsDGV.UserDeletingRow
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' The blank new-row placeholder is deleted without asking; any other row needs a Yes
        ' before it is removed.
        If Not e.Row.IsNewRow Then
            Dim msg As String = String.Format("Are you sure you want to delete card '{0}'?", e.Row.Cells("IdDGVC").Value)
            If MessageBox.Show(msg, "Confirm", MessageBoxButtons.YesNo) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub AvailableCardsDGV_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles AvailableCardsDGV.RowsRemoved
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' Saves card deletions once the form is loaded. A failure here is not caught in this
        ' handler.
        If formLoaded Then pridalinDSSingleton.Update_Cards()
    End Sub
#End Region

#Region "MachineCardsDGV"
    Private Sub MachineCardsDGV_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles MachineCardsDGV.UserDeletingRow
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    Private Sub MachineCardsDGV_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles MachineCardsDGV.RowsRemoved
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' After an assignment is removed, it is saved and the available list is rebuilt so the
        ' freed card appears there again.
        If formLoaded Then
            pridalinDSSingleton.Update_MachineCards()
            PopulateAvailableCardsDGV()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Assigns each selected available card to the chosen machine. Inactive cards and cards already
    ''' on the machine are refused with a message. Each accepted card is added and saved on its own,
    ''' so a later refusal does not undo earlier ones.
    ''' </summary>
    Private Sub AddBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddBtn.Click
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        If Me.MachinesCB.SelectedValue Is Nothing Then
            MessageBox.Show("Please select a machine.", "ERROR", MessageBoxButtons.OK)
        ElseIf AvailableCardsDGV.SelectedRows.Count > 0 Then
            Dim machineNo As Integer = CInt(Me.MachinesCB.SelectedValue.ToString)
            For Each gRow As DataGridViewRow In AvailableCardsDGV.SelectedRows
                Dim cardNo As Integer = CInt(gRow.Cells("CardNoDGVC").Value)
                ' The cell holds the bound Active value; only a true value lets the card be
                ' assigned.
                If gRow.Cells("IsActiveDGVC").Value = True Then
                    ' A new row is prepared before the duplicate check. If the card turns out to
                    ' be a duplicate, the row is simply never added to the table.
                    Dim machineCardsRow As Domain.PRIDALINDataSet.MachineCardsRow = pridalinDSSingleton.PRIDALINDataSet.MachineCards.NewMachineCardsRow()
                    machineCardsRow.MachineNo = CInt(machineNo)
                    machineCardsRow.CardNo = cardNo
                    machineCardsRow.LastModified = DateTime.Now

                    'Check if the card is already assigned
                    Dim isCardAdded As Boolean = False
                    ' The machine grid is already filtered to this machine, so this scans only its
                    ' assignments. The combo cells hold the stored numbers, which is why they can
                    ' be compared with cardNo and machineNo.
                    For Each cRow As DataGridViewRow In MachineCardsDGV.Rows
                        If cRow.Cells("CardNoDGVC").Value = cardNo And cRow.Cells("MachineNoDGVC").Value = machineNo Then
                            isCardAdded = True
                            Exit For
                        End If
                    Next

                    If Not isCardAdded Then
                        pridalinDSSingleton.PRIDALINDataSet.MachineCards.AddMachineCardsRow(machineCardsRow)
                        pridalinDSSingleton.Update_MachineCards()
                    Else
                        Dim msg As String = String.Format("Card [{0}] is already assigned to machine [{1}].", _
                            gRow.Cells("IdDGVC").Value, _
                            Me.MachinesCB.Text)
                        MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
                    End If
                Else
                    Dim msg As String = String.Format("Card [{0}] is not active.  Only Active cards are added to groups.", gRow.Cells("IdDGVC").Value)
                    MessageBox.Show(msg, "ERROR", MessageBoxButtons.OK)
                End If

            Next
            ' The available list is rebuilt so newly assigned cards drop out of it. The machine
            ' grid needs no rebuild, because added rows that match machineCardsBS's filter show
            ' through the binding.
            PopulateAvailableCardsDGV()
        Else
            MessageBox.Show("Please select one or more cards.", "ERROR", MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Marks each selected assignment row as deleted in the dataset and then rebuilds both grids.
    ''' Saving is left to Update_Cards and Update_MachineCards, which are called from
    ''' MachineCardsDGV_RowsRemoved and from the closing prompt.
    ''' </summary>
    Private Sub RemoveBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveBtn.Click
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        If MachineCardsDGV.SelectedRows.Count > 0 Then
            For Each gRow As DataGridViewRow In MachineCardsDGV.SelectedRows
                ' The match uses the selected machine and the cell's stored CardNo. For example,
                ' machine 3 and card 12 give "MachineNo = 3 AND CardNo = 12".
                Dim expression As String = String.Format("MachineNo = {0} AND CardNo = {1}", Me.MachinesCB.SelectedValue, gRow.Cells("CardNoDGVC").Value)
                Dim machineCardRow As Domain.PRIDALINDataSet.MachineCardsRow = CType(Me.pridalinDSSingleton.PRIDALINDataSet.MachineCards.Select(expression)(0), Domain.PRIDALINDataSet.MachineCardsRow)
                If Not machineCardRow Is Nothing Then
                    machineCardRow.Delete()
                End If
            Next
            PopulateAllDGV()
        Else
            MessageBox.Show("Please select one or more cards.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub frmCards_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log.DebugFormat("{0} event handler fired.", Reflection.MethodBase.GetCurrentMethod.Name)
        ' Moving focus off the grids lets a grid edit in progress be validated and committed
        ' before HasChanges is checked.
        Me.PictureBox1.Focus()
        ' Unsaved changes in any table trigger the prompt. Answering No does not stop the form
        ' from closing, so those changes stay unsaved.
        If Me.pridalinDSSingleton.PRIDALINDataSet.HasChanges Then
            If MessageBox.Show("Changes have not been saved.  Would you like to save your changes?", _
                               "Save Changes?", _
                               MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Cards are saved before machine cards.
                pridalinDSSingleton.Update_Cards()
                pridalinDSSingleton.Update_MachineCards()
            End If
        End If
    End Sub
End Class
