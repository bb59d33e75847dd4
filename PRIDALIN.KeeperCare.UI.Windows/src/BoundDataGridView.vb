Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' The DataGridView of the grids that add and edit bound rows (products, machines, cards, reports, e-mail
''' addresses) and of the groups' user lists. On .NET it is a plain DataGridView. Mono's DataGridView
''' (6.8) raises neither DefaultValuesNeeded nor RowValidating/RowValidated, its IsCurrentRowDirty is always False, it
''' raises CellValidated before it stores the edited value, and when the new row is entered it
''' cancels the item it has just added (the row is lost, an ArgumentOutOfRangeException follows, or
''' a second item is added). Under Mono this class adds the new row's item itself and, when a row
''' is left, validates and ends its edit as .NET does. It also keeps a row's edits in its item until
''' the row is left, parses a cell's text and shows a lookup cell's item as .NET does (TextBoxCell,
''' ComboBoxCell).
''' </summary>
Public Class BoundDataGridView
    Inherits DataGridView

    Private Shared ReadOnly onMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    ' Mono's IsCurrentRowDirty returns this field, which Mono itself never sets.
    Private Shared ReadOnly cellDirtyField As FieldInfo = GetType(DataGridView).GetField("isCurrentCellDirty", BindingFlags.NonPublic Or BindingFlags.Instance)

    ' Mono's own fill of the Fill columns, which it runs on layout only.
    Private Shared ReadOnly fillColumnsMethod As MethodInfo = GetType(DataGridView).GetMethod("AutoFillColumnsInternal", BindingFlags.NonPublic Or BindingFlags.Instance)
    ' Set while this class adds, ends or cancels an item: the moves that causes pass straight through.
    Private busy As Boolean
    Private settingDefaults As Boolean
    ' The row whose cell the user changed last; cleared when its edit is ended.
    Private editedRow As DataGridViewRow
    ' CellValidated, held back until the edited value is stored.
    Private cellValidated As DataGridViewCellEventArgs

    Private ReadOnly Property Items As CurrencyManager
        Get
            If DataSource Is Nothing OrElse BindingContext Is Nothing Then Return Nothing
            Return TryCast(BindingContext(DataSource, DataMember), CurrencyManager)
        End Get
    End Property

    ''' <summary>Mono calls this when the current cell enters the new row.</summary>
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        If Not onMono OrElse Items Is Nothing Then
            MyBase.OnUserAddedRow(e)
        ElseIf Not busy Then
            AddItem()
        End If
    End Sub

    ''' <summary>Adds an item; Mono shows it just before the new row. Its row becomes current and gets its default values.</summary>
    Private Sub AddItem()
        Dim column As Integer = CurrentCell.ColumnIndex
        busy = True
        Try
            Items.AddNew()
            Dim row As Integer = Items.Count - 1
            If CurrentCell Is Nothing OrElse CurrentCell.RowIndex <> row Then MyBase.SetCurrentCellAddressCore(column, row, True, False, False)
            settingDefaults = True
            OnDefaultValuesNeeded(New DataGridViewRowEventArgs(Rows(row)))
        Finally
            settingDefaults = False
            busy = False
        End Try
        editedRow = Nothing
    End Sub

    ''' <summary>
    ''' As on .NET, an existing row's edits stay in its item until the row is left. Mono stores each
    ''' cell in the list at once: where that moves the row in a sorted list, Mono's grid, still
    ''' editing, stores the value once more in the row that took its place.
    ''' </summary>
    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        MyBase.OnCellBeginEdit(e)
        If Not onMono OrElse e.Cancel OrElse Items Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= Items.Count Then Return
        Dim item As DataRowView = TryCast(Items.List(e.RowIndex), DataRowView)
        If item IsNot Nothing AndAlso Not item.IsNew Then item.BeginEdit()
    End Sub

    Protected Overrides Function CreateColumnsInstance() As DataGridViewColumnCollection
        If onMono Then Return New ColumnCollection(Me)
        Return MyBase.CreateColumnsInstance()
    End Function

    ''' <summary>Under Mono, the text and combo cells of each column added parse their text as .NET does.</summary>
    Private Class ColumnCollection
        Inherits DataGridViewColumnCollection

        Public Sub New(ByVal grid As DataGridView)
            MyBase.New(grid)
        End Sub

        Public Overrides Function Add(ByVal column As DataGridViewColumn) As Integer
            Dim template As DataGridViewCell = column.CellTemplate
            Dim cell As DataGridViewCell = Nothing
            If template IsNot Nothing AndAlso template.GetType() Is GetType(DataGridViewTextBoxCell) Then cell = New TextBoxCell()
            If template IsNot Nothing AndAlso template.GetType() Is GetType(DataGridViewComboBoxCell) Then cell = New ComboBoxCell()
            If cell IsNot Nothing Then
                ' The new cell takes every setting of the column's cell (data source, members, length, style).
                Dim type As Type = template.GetType()
                Do While type IsNot Nothing
                    For Each field As FieldInfo In type.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                        field.SetValue(cell, field.GetValue(template))
                    Next
                    type = type.BaseType
                Loop
                column.CellTemplate = cell
            End If
            Return MyBase.Add(column)
        End Function
    End Class

    ''' <summary>Mono stores a cleared cell's '' where .NET stores the column's null (DataSourceNullValue).</summary>
    Private Class TextBoxCell
        Inherits DataGridViewTextBoxCell

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            If Equals(formattedValue, cellStyle.NullValue) Then Return cellStyle.DataSourceNullValue
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function
    End Class

    ''' <summary>
    ''' Mono's lookup combo shows the cell's value, starts at its first item, not at the cell's value,
    ''' and its text is parsed as the value; .NET shows the DisplayMember of the cell's item and takes
    ''' the chosen item's ValueMember.
    ''' </summary>
    Private Class ComboBoxCell
        Inherits DataGridViewComboBoxCell

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            If DataSource IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) Then
                For Each item As Object In CType(ListBindingHelper.GetList(DataSource), IEnumerable)
                    Dim properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(item)
                    If properties(ValueMember) IsNot Nothing AndAlso properties(DisplayMember) IsNot Nothing AndAlso Equals(properties(ValueMember).GetValue(item), value) Then
                        value = properties(DisplayMember).GetValue(item)
                        Exit For
                    End If
                Next
            End If
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            If DataSource Is Nothing Then Return
            Dim combo As ComboBox = CType(DataGridView.EditingControl, ComboBox)
            Dim value As Object = GetValue(rowIndex)
            If value Is Nothing OrElse IsDBNull(value) Then
                ' The grid's one editing combo, where it had a pick, moves to its first item when
                ' first cleared; a second clear empties it.
                combo.SelectedIndex = -1
                combo.SelectedIndex = -1
            Else
                combo.SelectedValue = value
            End If
        End Sub

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            Dim combo As ComboBox = TryCast(DataGridView.EditingControl, ComboBox)
            If DataSource IsNot Nothing AndAlso IsInEditMode AndAlso combo IsNot Nothing AndAlso combo.SelectedIndex >= 0 Then Return combo.SelectedValue
            If Equals(formattedValue, cellStyle.NullValue) Then Return cellStyle.DataSourceNullValue
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function
    End Class

    ''' <summary>Mono deletes the selected rows on the Delete key without UserDeletingRow and UserDeletedRow, and lets a
    ''' delete that the data refuses escape; this raises them, and DataError in the RowDeletion context, as .NET does.</summary>
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If Not onMono OrElse e.KeyData <> Keys.Delete OrElse Not AllowUserToDeleteRows Then Return MyBase.ProcessDataGridViewKey(e)
        Dim deleted As New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
            Dim deleting As New DataGridViewRowCancelEventArgs(row)
            OnUserDeletingRow(deleting)
            If deleting.Cancel Then row.Selected = False Else deleted.Add(row)
        Next
        busy = True
        Try
            MyBase.ProcessDataGridViewKey(e)
        Catch ex As Exception
            OnDataError(False, New DataGridViewDataErrorEventArgs(ex, -1, CurrentCellAddress.Y, DataGridViewDataErrorContexts.RowDeletion))
            Return True
        Finally
            busy = False
        End Try
        deleted.ForEach(Sub(row) OnUserDeletedRow(New DataGridViewRowEventArgs(row)))
        Return True
    End Function

    ''' <summary>As .NET does when a column is hidden, the Fill columns take the width it leaves.</summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If onMono AndAlso fillColumnsMethod IsNot Nothing Then fillColumnsMethod.Invoke(Me, Nothing)
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        If Not settingDefaults AndAlso e.RowIndex >= 0 Then editedRow = Rows.SharedRow(e.RowIndex)
        MyBase.OnCellValueChanged(e)
        RaiseCellValidated()
    End Sub

    Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
        If onMono AndAlso IsCurrentCellInEditMode Then
            cellValidated = e
        Else
            MyBase.OnCellValidated(e)
        End If
    End Sub

    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        RaiseCellValidated()
        MyBase.OnCellEndEdit(e)
    End Sub

    Private Sub RaiseCellValidated()
        If cellValidated Is Nothing Then Return
        Dim e As DataGridViewCellEventArgs = cellValidated
        cellValidated = Nothing
        MyBase.OnCellValidated(e)
    End Sub

    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        ' Mono follows the list's position before it shows the item just added to the list, and
        ' would take the new row for it.
        If onMono AndAlso rowIndex >= 0 AndAlso rowIndex = NewRowIndex AndAlso Items IsNot Nothing AndAlso Items.Count > rowIndex Then Return False
        If onMono AndAlso Not busy AndAlso rowIndex >= 0 AndAlso CurrentCell IsNot Nothing AndAlso rowIndex <> CurrentCell.RowIndex Then
            Dim toNewRow As Boolean = (rowIndex = NewRowIndex)
            Dim target As DataGridViewRow = Rows.SharedRow(rowIndex)
            If Not LeaveRow() Then Return False
            ' Leaving may have removed rows: a new item left untouched, or one the save rejected.
            If toNewRow Then
                rowIndex = NewRowIndex
                If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = rowIndex Then
                    AddItem()
                    Return True
                End If
            ElseIf target.DataGridView Is Me Then
                rowIndex = target.Index
            Else
                Return False
            End If
        End If
        Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
    End Function

    ''' <summary>As on .NET, the current row is validated when the grid loses the focus; a new item left untouched stays.</summary>
    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        MyBase.OnValidating(e)
        If onMono AndAlso Not busy AndAlso Not e.Cancel AndAlso CurrentCell IsNot Nothing AndAlso Not IsUntouchedNewItem(CurrentCell.RowIndex) AndAlso Not LeaveRow() Then e.Cancel = True
    End Sub

    Private Function IsUntouchedNewItem(ByVal row As Integer) As Boolean
        If Items Is Nothing OrElse row < 0 OrElse row >= Items.Count OrElse editedRow Is Rows.SharedRow(row) Then Return False
        Return TypeOf Items.List(row) Is DataRowView AndAlso CType(Items.List(row), DataRowView).IsNew
    End Function

    ''' <summary>
    ''' As .NET does when the current row is left: a new item left untouched is dropped; otherwise
    ''' RowValidating (IsCurrentRowDirty tells whether the user changed the row), the item's edit is
    ''' ended (a failure goes to DataError and the row stays current), RowValidated.
    ''' </summary>
    Private Function LeaveRow() As Boolean
        Try
            ' Where the cell's value is refused, Mono's EndEdit also ends the item's edit, which
            ' throws for a new item whose required values are still missing.
            If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return False
        Catch ex As DataException
            Return False
        End Try
        Dim column As Integer = CurrentCell.ColumnIndex, row As Integer = CurrentCell.RowIndex
        ' Nothing to end on the new row, or while the grid still shows an item the list has just lost.
        If Items Is Nothing OrElse row < 0 OrElse row >= Items.Count OrElse Rows.Count - If(NewRowIndex >= 0, 1, 0) <> Items.Count Then Return True
        Dim item As Object = Items.List(row)
        Dim untouchedNew As Boolean = IsUntouchedNewItem(row)
        Dim dirty As Boolean = editedRow Is Rows.SharedRow(row)
        busy = True
        Try
            If untouchedNew Then
                CType(item, IEditableObject).CancelEdit()
                Return True
            End If
            Dim validating As New DataGridViewCellCancelEventArgs(column, row)
            If cellDirtyField IsNot Nothing Then cellDirtyField.SetValue(Me, dirty)
            Try
                OnRowValidating(validating)
            Finally
                If cellDirtyField IsNot Nothing Then cellDirtyField.SetValue(Me, False)
            End Try
            If validating.Cancel Then Return False
            Try
                If TypeOf item Is IEditableObject Then CType(item, IEditableObject).EndEdit()
            Catch ex As Exception
                OnDataError(False, New DataGridViewDataErrorEventArgs(ex, column, row, DataGridViewDataErrorContexts.Commit))
                Return False
            End Try
            editedRow = Nothing
            OnRowValidated(New DataGridViewCellEventArgs(column, row))
            ' Mono's DataView announces an ended new item as added once more, and Mono's grid then
            ' shows a row too many.
            For extra As Integer = Rows.Count - If(NewRowIndex >= 0, 1, 0) - Items.Count To 1 Step -1
                Rows.RemoveAt(Items.Count)
            Next
            Return True
        Finally
            busy = False
        End Try
    End Function

End Class
