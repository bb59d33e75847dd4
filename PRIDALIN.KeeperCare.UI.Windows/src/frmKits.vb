' Lets a user pick an active machine and one of its kits, lists the bins assigned to that kit in
' position order beside the machine's bins numbered below 800, and adds, removes or reorders kit
' bins by writing straight to the KitBins table. Every read goes through GetBindingSource, which
' fills a fresh DataTable per query and wraps it in a new BindingSource, so after each change the
' form swaps in a new source rather than editing rows in place. Load must run first: it fills
' machinesBS, selects the first machine, loads or seeds its kits, and builds kitbinsBS before
' PopulateAllDGV draws both grids. Changing the machine reloads the kits and both grids, while
' changing the kit reloads only the kit-bin grid. The send button pushes a configuration for every
' machine in the filtered list.
Imports PRIDALIN.KeeperCare.Domain
Imports System.Configuration
Imports System.Data.SqlClient
Public Class frmKits

    ''' <summary>
    ''' Logger keyed to this form's type; most handlers log their own method name at debug level
    ''' when they fire.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()

    ''' <summary>
    ''' Each of these wraps the DataTable from one query and is replaced on every reload, so any
    ''' grid column or combo box bound to one must be rebound after the reload.
    ''' </summary>
    Private machinesBS, kitsBS, binsBS, kitbinsBS, availableBinsBS As BindingSource

    ''' <summary>
    ''' Set True only at the end of a Load that completes every step; each early return in Load
    ''' leaves it False.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Rebuilds the available-bins grid columns after its DataSource has been set; clearing first
    ''' keeps repeated calls from stacking duplicate columns. The Bin column is a combo column with
    ''' DisplayStyle Nothing, so it draws like plain text, and its item list is the same
    ''' availableBinsBS, so every cell value appears in that list.
    ''' </summary>
    Private Sub AddAvailableBinsDGVColumns()
        AvailableBinsDGV.AutoGenerateColumns = False
        AvailableBinsDGV.Columns.Clear()

        Dim BinNoDGVC As New DataGridViewComboBoxColumn
        With BinNoDGVC
            .Name = "BinNoDGVC"
            .HeaderText = "Bin"
            .DataSource = availableBinsBS
            .DataPropertyName = "Bin"
            .DisplayMember = "Bin"
            .ValueMember = "Bin"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        AvailableBinsDGV.Columns.Add(BinNoDGVC)

        Dim LastModifiedDGVC As New DataGridViewTextBoxColumn
        With LastModifiedDGVC
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .ReadOnly = True
            ' "s" is the invariant sortable date-time pattern, year-month-day then T and
            ' hour:minute:second.
            .DefaultCellStyle.Format = "s"
        End With
        AvailableBinsDGV.Columns.Add(LastModifiedDGVC)
        ' Kept as a bound column but hidden from the user.
        AvailableBinsDGV.Columns("LastModifiedDGVC").Visible = False
    End Sub
    ''' <summary>
    ''' Having a handler stops the grid from showing its default error dialog, for instance when a
    ''' combo cell's value is missing from its item list; the error is only logged.
    ''' </summary>
    Private Sub KitBinsDGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles KitBinsDGV.DataError
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod.Name)
    End Sub

    ''' <summary>
    ''' Rebuilds the kit-bin grid columns against the current kitbinsBS. The hidden KitBinsNoDGVC
    ''' and PositionDGVC columns are read by name in the remove and move handlers, so their names
    ''' must stay in step with those handlers.
    ''' </summary>
    Private Sub AddKitBinsDGVColumns()
        KitBinsDGV.AutoGenerateColumns = False
        KitBinsDGV.Columns.Clear()

        Dim KitBinsNoDGVC As New DataGridViewTextBoxColumn
        With KitBinsNoDGVC
            .Name = "KitBinsNoDGVC"
            .HeaderText = "KitBinNo"
            .DataPropertyName = "KitBinNo"
            .ReadOnly = True
        End With
        KitBinsDGV.Columns.Add(KitBinsNoDGVC)
        KitBinsDGV.Columns("KitBinsNoDGVC").Visible = False

        Dim MachinesDGVC As New DataGridViewComboBoxColumn
        With MachinesDGVC
            .Name = "MachineIDDGVC"
            .HeaderText = "Machine"
            ' The combo columns take their item lists from kitbinsBS itself, so each row's own
            ' value is always one of the items.
            .DataSource = kitbinsBS
            .DataPropertyName = "Id"
            .DisplayMember = "Id"
            .ValueMember = "Id"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        KitBinsDGV.Columns.Add(MachinesDGVC)

        Dim KitNoDGVC As New DataGridViewComboBoxColumn
        With KitNoDGVC
            .Name = "KitNoDGVC"
            .HeaderText = "Kits"
            .DataSource = kitbinsBS
            .DataPropertyName = "Kit"
            .DisplayMember = "Kit"
            .ValueMember = "Kit"
            .Width = 50
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        KitBinsDGV.Columns.Add(KitNoDGVC)

        Dim BinNoDGVC As New DataGridViewComboBoxColumn
        With BinNoDGVC
            .Name = "BinNoDGVC"
            .HeaderText = "Bin"
            .DataSource = kitbinsBS
            .DataPropertyName = "BinNo"
            .DisplayMember = "BinNo"
            .ValueMember = "BinNo"
            .Width = 50
            .ReadOnly = True
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        End With
        KitBinsDGV.Columns.Add(BinNoDGVC)

        Dim PositionDGVC As New DataGridViewTextBoxColumn
        With PositionDGVC
            .Name = "PositionDGVC"
            .HeaderText = "Position"
            .DataPropertyName = "Position"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DefaultCellStyle.Format = "s"
        End With
        KitBinsDGV.Columns.Add(PositionDGVC)
        KitBinsDGV.Columns("PositionDGVC").Visible = False

        Dim LastModifiedDGVC As New DataGridViewTextBoxColumn
        With LastModifiedDGVC
            .Name = "LastModifiedDGVC"
            .HeaderText = "Last Modified"
            .DataPropertyName = "LastModified"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
            .DefaultCellStyle.Format = "s"
        End With
        KitBinsDGV.Columns.Add(LastModifiedDGVC)
        KitBinsDGV.Columns("LastModifiedDGVC").Visible = False
    End Sub
    ''' <summary>
    ''' Requeries the bins of the selected kit only when kitbinsBS already exists and both combo
    ''' boxes have a selection; before Load builds kitbinsBS this does nothing. KitsCB.SelectedValue
    ''' is a MachineKitNo, so the join returns one row per KitBins entry of that kit, carrying the
    ''' machine Id and kit name with it.
    ''' </summary>
    Private Sub KitBinsDGV_Bind()
        If Not kitbinsBS Is Nothing Then
            If Not MachinesCB.SelectedValue Is Nothing Then
                If Not KitsCB.SelectedValue Is Nothing Then
                    Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
                    Dim sql As String = "select Machines.MachineNo, Id, Kit, Position, MachineKits.MachineKitNo As MachineKitNo, KitBinNo, BinNo, KitBins.LastModified from Machines, MachineKits, KitBins where Machines.MachineNo = MachineKits.MachineNo and MachineKits.MachineKitNo = KitBins.MachineKitNo and Machines.MachineNo=@MachineNo and MachineKits.MachineKitNo=@MachineKitNo;"
                    Dim cnn = New SqlConnection(ConnectionString)
                    Dim cmd = New SqlCommand(sql, cnn)
                    cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
                    cmd.Parameters.AddWithValue("@MachineKitNo", KitsCB.SelectedValue)
                    Dim bs = GetBindingSource(cmd)
                    ' On a failed query the previous source and grid are left as they were.
                    If bs Is Nothing Then Return
                    kitbinsBS = bs
                    ' Sorting by Position makes grid row order equal position order, which the
                    ' move handlers rely on when they treat adjacent rows as neighbours.
                    kitbinsBS.Sort = "Position ASC"
                    KitBinsDGV.DataSource = kitbinsBS
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists the MachineBins rows of the selected machine whose bin is below 800, sorted by bin.
    ''' The DataSource is set before the columns are rebuilt so the combo column binds to the new
    ''' availableBinsBS.
    ''' </summary>
    Private Sub PopulateAvailableBinsDGV()
        Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim sql As String = "select * from MachineBins where bin < 800 and MachineNo = @MachineNo;"
        Dim cnn = New SqlConnection(ConnectionString)
        Dim cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
        availableBinsBS = GetBindingSource(cmd)
        ' If the query fails, availableBinsBS is left as Nothing and the grid keeps its old source
        ' and columns.
        If availableBinsBS Is Nothing Then Return
        availableBinsBS.Sort = "Bin ASC"
        AvailableBinsDGV.DataSource = availableBinsBS
        AddAvailableBinsDGVColumns()
    End Sub
    ''' <summary>
    ''' Loads the kits of the selected machine into KitsCB. A machine with no kits at all is first
    ''' seeded with 25 kits and then queried again. The ValueMember is MachineKitNo, so
    ''' KitsCB.SelectedValue is the key that the kit-bin queries and inserts use.
    ''' </summary>
    Private Sub PopulateKitsCB()
        Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim sql As String = "select * from MachineKits where MachineNo = @MachineNo;"
        Dim cnn = New SqlConnection(ConnectionString)
        Dim cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
        kitsBS = GetBindingSource(cmd)
        If kitsBS Is Nothing Then Return
        kitsBS.Sort = "Kit ASC"
        Dim kitno As String
        ' Seeding happens only when the machine has zero kits; a machine with any kit is left as
        ' it is.
        If Not (kitsBS.Count > 0) Then
            ' Kit names are zero-padded to three characters: i = 7 gives "007", i = 12 gives
            ' "012", and i = 25 gives "025".
            For i As Integer = 1 To 25
                If i < 10 Then
                    kitno = "00" & i
                Else
                    kitno = "0" & i
                End If
                ' Each insert opens and closes the shared connection itself. A failure shows a
                ' message and moves on to the next number, so only some of the 25 kits may end up
                ' inserted.
                Try
                    cnn.Open()
                    ' The same command object is reused, so its parameters are cleared before
                    ' re-adding them; otherwise the parameter names would be duplicated.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "Insert into MachineKits (MachineNo, Kit, LastModified) values (@MachineNo, @kit, @LastModified)"
                    cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
                    cmd.Parameters.AddWithValue("@kit", kitno)
                    cmd.Parameters.AddWithValue("@LastModified", DateTime.Now)
                    cmd.ExecuteNonQuery()
                    cnn.Close()
                Catch ex As Exception
                    Dim msgstr As String = "Unable to Insert Kit to the database."
                    MessageBox.Show(msgstr, "ERROR", MessageBoxButtons.OK)
                    log.DebugFormat(msgstr & ": {0}", ex)
                    cnn.Close()
                End Try

            Next
            ' Re-runs the original select on the reused command so the newly inserted kits, with
            ' their database-assigned MachineKitNo values, are loaded.
            cmd.Parameters.Clear()
            cmd.CommandText = "select * from MachineKits where MachineNo = @MachineNo;"
            cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
            kitsBS = GetBindingSource(cmd)
            If kitsBS Is Nothing Then Return
            kitsBS.Sort = "Kit ASC"
        End If
        With KitsCB
            .DataSource = kitsBS
            .DisplayMember = "Kit"
            .ValueMember = "MachineKitNo"
        End With
    End Sub
    ''' <summary>
    ''' Binding runs before the columns are rebuilt because the combo columns take kitbinsBS as
    ''' their item list and must see the new source.
    ''' </summary>
    Private Sub PopulateKitBinsDGV()
        KitBinsDGV_Bind()
        AddKitBinsDGVColumns()
    End Sub
    ''' <summary>
    ''' Draws both grids only after Load has built kitbinsBS and only when at least one active
    ''' machine is listed. machinesBS is never Nothing here because Load substitutes an empty source
    ''' when its query fails.
    ''' </summary>
    Private Sub PopulateAllDGV()
        If Not kitbinsBS Is Nothing Then
            If machinesBS.Count > 0 Then
                PopulateKitBinsDGV()
                PopulateAvailableBinsDGV()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the startup chain in order: machines, then kits, then kit bins, then both grids. Any
    ''' empty or failed step returns early and leaves the later steps undone.
    ''' </summary>
    Private Sub frmKits_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod.Name)
        formLoaded = False
        Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        Dim sql As String = "Select * from Machines;"
        Dim cnn = New SqlConnection(ConnectionString)
        Dim cmd = New SqlCommand(sql, cnn)
        machinesBS = GetBindingSource(cmd)
        If machinesBS Is Nothing Then
            ' An empty source lets later Count checks, such as the one in the send handler, see
            ' zero instead of Nothing.
            machinesBS = New BindingSource
            Return
        End If
        ' The filter and sort act on the view, so inactive machines are neither shown nor sent a
        ' configuration.
        machinesBS.Filter = "Active = 1"
        machinesBS.Sort = "Id"
        With MachinesCB
            .DataSource = machinesBS
            .DisplayMember = "Id"
            .ValueMember = "MachineNo"
        End With
        If Not (machinesBS.Count > 0) Then
            Return
        Else
            ' Setting the index in code gives MachinesCB a SelectedValue for PopulateKitsCB to
            ' read. SelectionChangeCommitted fires only for user changes, so Load calls the
            ' population steps itself.
            MachinesCB.SelectedIndex = 0
        End If
        PopulateKitsCB()
        If kitsBS Is Nothing Then Return
        KitsCB.SelectedIndex = 0
        ' Reuses Load's command for the same join that KitBinsDGV_Bind runs, so that kitbinsBS
        ' exists before PopulateAllDGV, whose guard requires it; the bind step then runs the query
        ' again.
        cmd.Parameters.Clear()
        cmd.CommandText = "select Machines.MachineNo, Id, Kit, Position, MachineKits.MachineKitNo As MachineKitNo, KitBinNo, BinNo, KitBins.LastModified from Machines, MachineKits, KitBins where Machines.MachineNo = MachineKits.MachineNo and MachineKits.MachineKitNo = KitBins.MachineKitNo and Machines.MachineNo=@MachineNo and MachineKits.MachineKitNo=@MachineKitNo;"
        cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
        cmd.Parameters.AddWithValue("@MachineKitNo", KitsCB.SelectedValue)
        kitbinsBS = GetBindingSource(cmd)
        If kitbinsBS Is Nothing Then Return
        kitbinsBS.Sort = "Position ASC"
        PopulateAllDGV()
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Runs the command through a data adapter, which opens and closes the connection itself, and
    ''' wraps the filled table in a new BindingSource. The invariant locale makes later Sort and
    ''' Filter comparisons independent of the user's culture. On any error it shows the message and
    ''' returns Nothing, and every caller checks for that and stops.
    ''' </summary>
    Private Function GetBindingSource(cmd As SqlCommand) As BindingSource
        Dim ds As New BindingSource
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable
        cmd.CommandTimeout = 60
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        Try
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message, , "Error receiving data")
            Return Nothing
        End Try
        ds.DataSource = dt
        Return ds
    End Function

    ''' <summary>
    ''' Kits are reloaded first so that KitsCB.SelectedValue belongs to the new machine before the
    ''' grids query with it.
    ''' </summary>
    Private Sub MachinesCB_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles MachinesCB.SelectionChangeCommitted
        PopulateKitsCB()
        PopulateAllDGV()
    End Sub
    Private Sub KitsCB_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles KitsCB.SelectionChangeCommitted
        PopulateKitBinsDGV()
    End Sub
    Private Sub AddBtn_Click(sender As System.Object, e As System.EventArgs) Handles AddBtn.Click
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Counts current kit bins plus the selected available bins: 8 existing and 3 selected
        ' gives 11, which is rejected, while 8 and 2 gives 10, which is allowed.
        Dim totalBins = kitbinsBS.Count + AvailableBinsDGV.SelectedRows.Count
        If (totalBins > 10) Then
            MessageBox.Show("Unable to add due to the 10 bins/kit limit.", "ERROR", MessageBoxButtons.OK)
            Return
        End If

        If AvailableBinsDGV.SelectedRows.Count > 0 Then
            Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
            ' The left join returns one row even for a kit with no bins, with a NULL maximum.
            ' Position then stays 0, so the first new bin gets position 1.
            Dim sql As String = "select max(Position) As MaxPosition from MachineKits left join KitBins on MachineKits.MachineKitNo = KitBins.MachineKitNo where MachineNo=@MachineNo and MachineKits.MachineKitNo=@MachineKitNo;"
            Dim cnn = New SqlConnection(ConnectionString)
            Dim cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@MachineNo", MachinesCB.SelectedValue)
            cmd.Parameters.AddWithValue("@MachineKitNo", KitsCB.SelectedValue)
            Dim Position As Integer = 0
            Dim reader As SqlDataReader
            Try
                cnn.Open()
                reader = cmd.ExecuteReader()
                While reader.Read()
                    If Not (reader("MaxPosition") Is DBNull.Value) Then
                        Position = reader("MaxPosition")
                    End If
                End While
                cnn.Close()
            Catch ex As Exception
                Dim msgstr As String = "Database error: Fail to connect to database - MaxPosition"
                MessageBox.Show(msgstr, "ERROR", MessageBoxButtons.OK)
                log.DebugFormat(msgstr & ": {0}", ex)
                cnn.Close()
                Return
            End Try


            ' Each selected bin is appended at the next position in SelectedRows order. With a
            ' current maximum of 4 and two selected rows, they get 5 and 6. A failed insert still
            ' uses up its number, so the positions can have a gap, which the Position sort and the
            ' swaps tolerate.
            For Each row As DataGridViewRow In AvailableBinsDGV.SelectedRows
                Position = Position + 1
                ' The read command is reused for the inserts, so its parameters are cleared on
                ' each pass.
                cmd.Parameters.Clear()
                cmd.CommandText = "Insert into KitBins (MachineKitNo, BinNo, Position, LastModified) values (@MachineKitNo, @BinNo, @Position, @LastModified)"
                cmd.Parameters.AddWithValue("@MachineKitNo", KitsCB.SelectedValue)
                cmd.Parameters.AddWithValue("@BinNo", row.Cells("BinNoDGVC").Value)
                cmd.Parameters.AddWithValue("@Position", Position)
                cmd.Parameters.AddWithValue("@LastModified", DateTime.Now)
                Try
                    cnn.Open()
                    cmd.ExecuteNonQuery()
                    cnn.Close()
                Catch ex As Exception
                    Dim msgstr As String = "Unable to add selected bin to Kit to the database."
                    MessageBox.Show(msgstr, "ERROR", MessageBoxButtons.OK)
                    log.DebugFormat(msgstr & ": {0}", ex)
                    cnn.Close()
                End Try
            Next
            PopulateKitBinsDGV()
            ' Rebinding leaves the first row selected; that row is deselected and the last row,
            ' the newest appended bin, is selected instead.
            KitBinsDGV.Rows(0).Selected = False
            KitBinsDGV.Rows(KitBinsDGV.RowCount - 1).Selected = True
        Else
            MessageBox.Show("Please select one or more bins.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Deletes each selected kit bin by its KitBinNo on a separate connection; a failed delete is
    ''' reported and the loop goes on. The remaining rows keep their Position values, and order is
    ''' still correct because the grid sorts on Position.
    ''' </summary>
    Private Sub RemoveBtn_Click(sender As System.Object, e As System.EventArgs) Handles RemoveBtn.Click
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim removeRowIndex As Integer = 0
        If KitBinsDGV.SelectedRows.Count > 0 Then
            For Each row As DataGridViewRow In KitBinsDGV.SelectedRows
                ' After the loop this holds the index of the last row enumerated, which is used to
                ' choose the selection after the reload.
                removeRowIndex = row.Index
                Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
                Dim sql As String = String.Format("Delete from KitBins where KitBinNo = @KitBinNo")
                Dim cnn = New SqlConnection(ConnectionString)
                Dim cmd = New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@KitBinNo", row.Cells("KitBinsNoDGVC").Value)
                Try
                    cnn.Open()
                    cmd.ExecuteNonQuery()
                    cnn.Close()
                Catch ex As Exception
                    Dim msgstr As String = "Unable to remove selected bin from Kit."
                    MessageBox.Show(msgstr, "ERROR", MessageBoxButtons.OK)
                    log.DebugFormat(msgstr & ": {0}", ex)
                    cnn.Close()
                End Try

            Next
            PopulateKitBinsDGV()
            If KitBinsDGV.RowCount > 0 Then
                KitBinsDGV.Rows(0).Selected = False
                ' The same index is reselected, which now holds the row that slid up into it,
                ' unless it is at or past the new last row. With 5 rows left, a removed index of 2
                ' selects row 2, while a removed index of 4 falls to the last row, 4.
                If removeRowIndex < (KitBinsDGV.RowCount - 1) Then
                    KitBinsDGV.Rows(removeRowIndex).Selected = True
                Else
                    KitBinsDGV.Rows(KitBinsDGV.RowCount - 1).Selected = True
                End If
            End If
        Else
            MessageBox.Show("Please select one or more bins.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Swaps the Position values of the single selected row and the row above it, then reloads and
    ''' follows the bin upward. If the row above has KitBinNo 31 at position 2 and the selected row
    ''' has 35 at position 5, then 31 gets 5 and 35 gets 2, and after re-sorting the moved bin sits
    ''' at selectedIndex - 1.
    ''' </summary>
    Private Sub MoveUp_Click(sender As System.Object, e As System.EventArgs) Handles MoveUp.Click
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Exactly one row must be selected; with the first row selected nothing happens, because
        ' there is no row above.
        If KitBinsDGV.SelectedRows.Count = 1 Then
            For Each row As DataGridViewRow In KitBinsDGV.SelectedRows
                If row.Index > 0 Then
                    Dim selectedIndex As Integer = row.Index

                    Dim recA As Integer = KitBinsDGV.Rows(row.Index - 1).Cells("KitBinsNoDGVC").Value
                    Dim positionA As Integer = KitBinsDGV.Rows(row.Index - 1).Cells("PositionDGVC").Value

                    Dim recB As Integer = row.Cells("KitBinsNoDGVC").Value
                    Dim positionB As Integer = row.Cells("PositionDGVC").Value

                    Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
                    ' Both updates go in one command, so the swap takes a single round trip and
                    ' ExecuteNonQuery call.
                    Dim sql As String = String.Format("UPDATE KitBins set Position = @PositionA where KitBinNo = @KitBinNoA;UPDATE KitBins set Position = @PositionB where KitBinNo = @KitBinNoB;")
                    Dim cnn = New SqlConnection(ConnectionString)
                    Dim cmd = New SqlCommand(sql, cnn)

                    cmd.Parameters.AddWithValue("@KitBinNoA", recA)
                    cmd.Parameters.AddWithValue("@PositionA", positionB)

                    cmd.Parameters.AddWithValue("@KitBinNoB", recB)
                    cmd.Parameters.AddWithValue("@PositionB", positionA)

                    Try
                        cnn.Open()
                        cmd.ExecuteNonQuery()
                        cnn.Close()
                        PopulateKitBinsDGV()
                        KitBinsDGV.Rows(0).Selected = False
                        KitBinsDGV.Rows(selectedIndex - 1).Selected = True
                    Catch ex As Exception
                        Dim msgstr As String = "Unable to move selected bin up."
                        MessageBox.Show(msgstr, "ERROR", MessageBoxButtons.OK)
                        log.DebugFormat(msgstr & ": {0}", ex)
                        cnn.Close()
                    End Try
                End If
            Next
        Else
            MessageBox.Show("Please select only one bin to move.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of MoveUp: swaps positions with the row below and follows the bin down to
    ''' selectedIndex + 1. With the last row selected it does nothing.
    ''' </summary>
    Private Sub MoveDown_Click(sender As System.Object, e As System.EventArgs) Handles MoveDown.Click
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod.Name)
        If KitBinsDGV.SelectedRows.Count = 1 Then
            For Each row As DataGridViewRow In KitBinsDGV.SelectedRows
                If row.Index < (KitBinsDGV.RowCount - 1) Then
                    Dim selectedIndex As Integer = row.Index

                    Dim recA As Integer = row.Cells("KitBinsNoDGVC").Value
                    Dim positionA As Integer = row.Cells("PositionDGVC").Value

                    Dim recB As Integer = KitBinsDGV.Rows(row.Index + 1).Cells("KitBinsNoDGVC").Value
                    Dim positionB As Integer = KitBinsDGV.Rows(row.Index + 1).Cells("PositionDGVC").Value

                    Dim ConnectionString = ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
                    Dim sql As String = String.Format("UPDATE KitBins set Position = @PositionA where KitBinNo = @KitBinNoA;UPDATE KitBins set Position = @PositionB where KitBinNo = @KitBinNoB;")
                    Dim cnn = New SqlConnection(ConnectionString)
                    Dim cmd = New SqlCommand(sql, cnn)

                    cmd.Parameters.AddWithValue("@KitBinNoA", recA)
                    cmd.Parameters.AddWithValue("@PositionA", positionB)

                    cmd.Parameters.AddWithValue("@KitBinNoB", recB)
                    cmd.Parameters.AddWithValue("@PositionB", positionA)

                    Try
                        cnn.Open()
                        cmd.ExecuteNonQuery()
                        cnn.Close()
                        PopulateKitBinsDGV()
                        KitBinsDGV.Rows(0).Selected = False
                        KitBinsDGV.Rows(selectedIndex + 1).Selected = True
                    Catch ex As Exception
                        Dim msgstr As String = "Unable to move selected bin down."
                        MessageBox.Show(msgstr, "ERROR", MessageBoxButtons.OK)
                        log.DebugFormat(msgstr & ": {0}", ex)
                        cnn.Close()
                    End Try
                End If
            Next
        Else
            MessageBox.Show("Please select only one bin to move.", "ERROR", MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Sends a configuration for each MachineNo in machinesBS, which means each active machine. Any
    ''' result other than "Good" replaces finalresult, so after the loop only the last failure is
    ''' shown. With no machines listed, nothing is shown.
    ''' </summary>
    Private Sub SendConfigBtn_Click(sender As System.Object, e As System.EventArgs) Handles SendConfigBtn.Click
        log.Debug(System.Reflection.MethodBase.GetCurrentMethod.Name)
        Dim result As String = "Good"
        Dim finalresult As String = "Good"
        ' Shows the wait cursor during the synchronous sends. The cursor is reset before the
        ' message boxes appear, and again at the end for the path with no machines.
        Cursor.Current = Cursors.WaitCursor
        If machinesBS.Count > 0 Then
            Dim s3client As New EAM.Network.S3_Client
            For Each BindingManagerRow As DataRowView In machinesBS
                log.DebugFormat("sending configuration to machineNo = {0}", BindingManagerRow.Row("MachineNo"))
                result = s3client.Send_Configuration(BindingManagerRow.Row("MachineNo"))
                If Not result = "Good" Then
                    finalresult = result
                End If
            Next
            Cursor.Current = Cursors.Default
            If Not finalresult = "Good" Then
                MessageBox.Show("Send Configuration failed with the error below:" & vbCrLf & finalresult, "Send Configuration", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Complete.", "Send Configuration", MessageBoxButtons.OK)
            End If
        End If

        Cursor.Current = Cursors.Default
    End Sub

End Class
