' Draws a machine's bins as clickable cells, lets the user edit one bin's product, quantities and
' vending limits, adds or removes module and companion bin blocks, and sends the configuration to
' the machine. All bin data comes from the shared PRIDALINDataSetSingleton: ShowAllBins picks a
' layout by machine type, then draws the main grid, the selected companion and each module, every
' cell through ShowBin, which names its panel Bin{n}Pnl. That name is how BinPnl_Click and
' ShowBinCurrentQty recover the bin number. Selection state lives in lastBin and binModified, and
' SelectBin runs the save prompt before the edit fields are overwritten so the prompt still sees
' the old bin. Module and companion counts are derived from how many MachineBins rows fall in
' their bin ranges, so rows are added and removed in whole blocks.
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business
Imports log4net
Imports System.Reflection
Imports System.Configuration
Imports System.Data.SqlClient
Imports EAM.Network
Imports System.Globalization

Public Class frmMachineBins

#Region "Declarations"

    ''' <summary>
    ''' Main grid sizes per machine type: Keeper is 7 rows by 10 columns, Keeper-3D 8 by 10, and
    ''' KribKeeper 10 rows by 8 columns.
    ''' </summary>
    Const keeperBinRows As Integer = 7
    Const keeperBinCols As Integer = 10
    Const keeper3DBinRows As Integer = 8
    Const keeper3DBinCols As Integer = 10
    Const kribBinRows As Integer = 10
    Const kribBinCols As Integer = 8

    ''' <summary>
    ''' First bin number of each main grid. Keeper numbers run row by row from 10 to 79 (70 cells),
    ''' Keeper-3D from 100 to 179, and KribKeeper column by column from 10.
    ''' </summary>
    Const keeperBinNoStart = 10
    Const keeper3DBinNoStart = 100
    Const kribBinNoStart = 10

    ''' <summary>
    ''' Each module is drawn as 2 columns of 11 cells (one locker on top, then 10 drawers), but it
    ''' owns a block of 50 bin numbers starting at 800. Module 2, for example, owns 850 to 899, with
    ''' lockers from 850 + 40 = 890.
    ''' </summary>
    Const moduleDrawerRows As Integer = 11
    Const moduleDrawerCols As Integer = 2
    Const moduleDrawerNoStart As Integer = 800
    Const moduleDrawerTotal As Integer = 50
    Const moduleLockerNoOffset As Integer = 40
    ''' <summary>
    ''' Companion k owns bins (k + 1) * 100 to (k + 1) * 100 + 97, less two blank positions, which
    ''' makes 96 rows. Companion 6 ends at 797, so the count range stops there.
    ''' </summary>
    Const kribCompanionNoStart As Integer = 200
    Const kribCompanionNoEnd As Integer = 797
    Const kribcompanionTotal As Integer = 96

    ''' <summary>
    ''' Cell sizes in pixels. ShowAllBins copies the pair for the current type into binPnlWidth and
    ''' binPnlHeight.
    ''' </summary>
    Const keeperbinPnlWidth As Integer = 40
    Const keeperbinPnlHeight As Integer = 40
    Const keeper3DbinPnlWidth As Integer = 36
    Const keeper3DbinPnlHeight As Integer = 36
    Const kribbinPnlWidth As Integer = 36
    Const kribbinPnlHeight As Integer = 36

    ''' <summary>
    ''' Cell spacing and the offset of the first cell inside its group box. binPnlStartY is also
    ''' reused as the Y of the quantity label inside each cell.
    ''' </summary>
    Const binPnlPaddingX As Integer = 5
    Const binPnlPaddingY As Integer = 5
    Const binPnlStartX As Integer = 6
    Const binPnlStartY As Integer = 18

    ''' <summary>
    ''' Base form sizes per type, before companion and module widths are added.
    ''' </summary>
    Const keeperWidth As Integer = 505
    Const keeperHeight As Integer = 785
    Const keeper3DWidth As Integer = 553
    Const keeper3DHeight As Integer = 743
    Const kribWidth As Integer = 505
    Const kribHeight As Integer = 825

    Const keeperGBWidth As Integer = 457
    Const keeperGBHeight As Integer = 335
    Const keeper3DGBWidth As Integer = 522
    Const keeper3DGBHeight As Integer = 346
    Const kribGBWidth As Integer = 457
    Const kribGBHeight As Integer = 428

    ''' <summary>
    ''' Where BinInfoPnl is placed below the main grid for each type.
    ''' </summary>
    Const keeperBinInfopPnlX As Integer = 16
    Const keeperBinInfopPnlY As Integer = 394

    Const keeper3DBinInfopPnlX As Integer = 16
    Const keeper3DBinInfopPnlY As Integer = 405
    Const kribBinInfopPnlX As Integer = 16
    Const kribBinInfopPnlY As Integer = 485

    ''' <summary>
    ''' Module group box sizes and starting points. The 3D and Krib starts are shifted further right
    ''' when a companion is shown.
    ''' </summary>
    Const module2DGBWidth As Integer = 98
    Const module2DGBHeight As Integer = 515
    Const module3DGBWidth As Integer = 90
    Const module3DGBHeight As Integer = 470
    Const moduleGBPaddingX As Integer = 5
    Const module2DGBStartX As Integer = 478
    Const module2DGBStartY As Integer = 53
    Const moduleKribGBStartX As Integer = 478
    Const moduleKribGBStartY As Integer = 53
    Const module3DGBStartX As Integer = 540
    Const module3DGBStartY As Integer = 53

    ''' <summary>
    ''' Companion box position, plus its label and combo positions, with one set for Keeper-3D and
    ''' one for KribKeeper.
    ''' </summary>
    Const KribCompanionGBWidth As Integer = 457
    Const KribCompanionGBHeight As Integer = 428
    Const KribCompanionKribGBStartX As Integer = 478
    Const KribCompanionKribGBStartY As Integer = 53
    Const KribCompanionKeeperGBStartX As Integer = 538
    Const KribCompanionKeeperGBStartY As Integer = 53
    Const KribCompanionLabelKeeperStartX As Integer = 548
    Const KribCompanionLabelKeeperStartY As Integer = 29
    Const KribCompanionCBKeeperStartX As Integer = 648
    Const KribCompanionCBKeeperStartY As Integer = 26
    Const KribCompanionLabelKribStartX As Integer = 488
    Const KribCompanionLabelKribStartY As Integer = 29
    Const KribCompanionCBKribStartX As Integer = 588
    Const KribCompanionCBKribStartY As Integer = 26


    Private ReadOnly log As ILog = LogManager.GetLogger(MethodInfo.GetCurrentMethod.DeclaringType)

    ''' <summary>
    ''' Shared dataset holder. Every count, quantity and colour on this form is read from its
    ''' MachineBins table, and row additions and deletions are handed back through its
    ''' Update_MachineBins.
    ''' </summary>
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()
    Private machinesBS As BindingSource
    Private machineBinsBS As BindingSource
    Private productsBS As BindingSource
    Private groupsBS As BindingSource

    ''' <summary>
    ''' GroupBoxes of the modules currently drawn, indexed from 0. ShowModule adds to this list and
    ''' then indexes the item it just added, so the list must be cleared before a full redraw.
    ''' </summary>
    Private moduleGBArrayList As ArrayList
    Private maxModules As Integer
    ''' <summary>
    ''' Six companions fill the range from 200 to 797.
    ''' </summary>
    Private maxKribCompanion As Integer = 6
    ''' <summary>
    ''' 1-based number of the companion currently shown. It is reset to 1 whenever the machine or
    ''' the companion count changes.
    ''' </summary>
    Private selectedKrib As Integer = 1

    ''' <summary>
    ''' Set by the edit-field handlers. SaveChangesToLastBin prompts only when it is True.
    ''' </summary>
    Private binModified As Boolean = False
    ''' <summary>
    ''' Panel of the selected bin, painted red. It is Nothing when no bin is selected.
    ''' </summary>
    Private lastBin As Control
    ''' <summary>
    ''' ProductNo of the product whose PartNum is 'Empty'. Saving a bin with this product forces its
    ''' quantity to 0.
    ''' </summary>
    Private emptyProductNo As Integer
    Private currentMachineNo As Integer     'selected machine no. from MachineCB
    Private currentMachineType As String
    ''' <summary>
    ''' Layout values that ShowAllBins overwrites per machine type before anything is drawn.
    ''' ShowBin, ShowModule and ShowKribCompanion all read them.
    ''' </summary>
    Private binPnlWidth As Integer = keeperbinPnlWidth
    Private binPnlHeight As Integer = keeperbinPnlHeight
    Private moduleGBStartX As Integer = 478
    Private moduleGBStartY As Integer = 53
    Private KribCompanionGBStartX As Integer = 478
    Private KribCompanionGBStartY As Integer = 53
    ''' <summary>
    ''' Number of companions of the current machine, refreshed before the companion combo is
    ''' rebuilt.
    ''' </summary>
    Private numKribCompanion As Integer = 0
    Private moduleGBWidth As Integer = module2DGBWidth
    Private moduleGBHeight As Integer = module2DGBHeight
    ''' <summary>
    ''' One GroupBox is reused for whichever companion is shown, and its cells are disposed and
    ''' recreated on each redraw.
    ''' </summary>
    Private KribCompanionGB As New GroupBox

#End Region

#Region "Common Functions"

    ''' <summary>
    ''' Must run before the first ShowAllBins, because ShowAllModules uses maxModules and
    ''' moduleGBArrayList.
    ''' </summary>
    Private Sub Init()

        log.Debug(MethodInfo.GetCurrentMethod.Name)

        lastBin = Nothing

        ' The 'Max Chain Modules' attribute sets the module limit. The same value bounds
        ' AddModuleBtn_Click and the GroupBox removal loop.
        maxModules = Convert.ToInt32(pridalinDSSingleton.GetAttributeValue("Max Chain Modules"))
        moduleGBArrayList = New ArrayList(maxModules)

    End Sub

    ''' <summary>
    ''' Redraws the whole machine. It chooses the form size and layout values by machine type, draws
    ''' the main grid, then the selected companion, then the modules. The order matters because
    ''' ShowKribCompanion and ShowAllModules widen the form starting from the base width set here.
    ''' </summary>
    Private Sub ShowAllBins()

        Dim keeperLeft As Integer = 0
        Dim keeper3DLeft As Integer = 0

        'If krib companion exists move the left pos of krib keeper right
        If Me.GetKribCompanionCount = 0 Then
            keeperLeft = 0
        Else
            keeperLeft = 1
        End If

        log.DebugFormat("ShowAllBins for selected machine = {0}", currentMachineNo)

        'Get Machine Type
        Dim dbRetrieveValue As New dbRetrieveValue
        currentMachineType = dbRetrieveValue.GetMachineType(currentMachineNo)

        'Show Bins
        Select Case currentMachineType
            Case "Keeper"
                KeeperGB.Text = "Keeper"
                ' A plain Keeper gets no companions, so both companion buttons are disabled.
                AddCompanionBtn.Enabled = False
                DeleteCompanionBtn.Enabled = False
                Me.Width = keeperWidth
                Me.Height = keeperHeight
                KeeperGB.Height = keeperGBHeight
                KeeperGB.Width = keeperGBWidth
                binPnlWidth = keeperbinPnlWidth
                binPnlHeight = keeperbinPnlHeight
                moduleGBStartX = module2DGBStartX
                moduleGBStartY = module2DGBStartY
                moduleGBWidth = module2DGBWidth
                moduleGBHeight = module2DGBHeight
                BinInfoPnl.Location = New System.Drawing.Point(keeperBinInfopPnlX, keeperBinInfopPnlY)
                Panel1.Show()

                ShowKeeperBins(keeperBinRows, keeperBinCols, keeperBinNoStart)
            Case "Keeper-3D"
                KeeperGB.Text = "Keeper-3D"
                AddCompanionBtn.Enabled = True
                DeleteCompanionBtn.Enabled = True
                Me.Width = keeper3DWidth
                Me.Height = keeper3DHeight
                KeeperGB.Height = keeper3DGBHeight
                KeeperGB.Width = keeper3DGBWidth
                binPnlWidth = keeper3DbinPnlWidth
                binPnlHeight = keeper3DbinPnlHeight

                ' With a companion, keeper3DLeft is 457, so the modules start at 540 + 457 = 997
                ' instead of 540, and the companion box sits at X 538. Without a companion, both
                ' offsets are 0.
                keeper3DLeft = keeperLeft * keeperGBWidth
                KribCompanionGBStartX = KribCompanionKeeperGBStartX * keeperLeft
                KribCompanionGBStartY = KribCompanionKeeperGBStartY * keeperLeft
                KribCompanionLabel.Location = New System.Drawing.Point(KribCompanionLabelKeeperStartX, KribCompanionLabelKeeperStartY)
                KribCompanionCB.Location = New System.Drawing.Point(KribCompanionCBKeeperStartX, KribCompanionCBKeeperStartY)
                moduleGBStartX = module3DGBStartX + keeper3DLeft
                moduleGBStartY = module3DGBStartY
                moduleGBWidth = module3DGBWidth
                moduleGBHeight = module3DGBHeight
                BinInfoPnl.Location = New System.Drawing.Point(keeper3DBinInfopPnlX, keeper3DBinInfopPnlY)
                Panel1.Show()

                ShowKeeper3DBins(keeper3DBinRows, keeper3DBinCols, keeper3DBinNoStart)
            Case "KribKeeper"
                KeeperGB.Text = "KribKeeper"
                AddCompanionBtn.Enabled = True
                DeleteCompanionBtn.Enabled = True
                Me.Width = kribWidth
                Me.Height = kribHeight
                KeeperGB.Height = kribGBHeight
                KeeperGB.Width = keeperGBWidth
                binPnlWidth = kribbinPnlWidth
                binPnlHeight = kribbinPnlHeight
                ' KribKeeper gets the same shift. With a companion, the companion box sits at X
                ' 478 and the modules start at 478 + 457 = 935.
                keeper3DLeft = keeperLeft * keeperGBWidth
                KribCompanionGBStartX = moduleKribGBStartX * keeperLeft
                KribCompanionGBStartY = moduleKribGBStartY * keeperLeft
                KribCompanionLabel.Location = New System.Drawing.Point(KribCompanionLabelKribStartX, KribCompanionLabelKribStartY)
                KribCompanionCB.Location = New System.Drawing.Point(KribCompanionCBKribStartX, KribCompanionCBKribStartY)
                moduleGBStartX = moduleKribGBStartX + keeper3DLeft
                moduleGBStartY = moduleKribGBStartY
                moduleGBWidth = module3DGBWidth
                moduleGBHeight = module3DGBHeight
                BinInfoPnl.Location = New System.Drawing.Point(kribBinInfopPnlX, kribBinInfopPnlY)
                Panel1.Hide()

                ShowKribBins(kribBinRows, kribBinCols, kribBinNoStart)
            ' Any other type name is labelled "Bad Keeper" and laid out like a plain Keeper, but
            ' the companion buttons stay enabled.
            Case Else
                KeeperGB.Text = "Bad Keeper"
                AddCompanionBtn.Enabled = True
                DeleteCompanionBtn.Enabled = True
                Me.Width = keeperWidth
                Me.Height = keeperHeight
                KeeperGB.Height = keeperGBHeight
                KeeperGB.Width = keeperGBWidth
                binPnlWidth = keeperbinPnlWidth
                binPnlHeight = keeperbinPnlHeight
                moduleGBStartX = module2DGBStartX
                moduleGBStartY = module2DGBStartY
                moduleGBWidth = module2DGBWidth
                moduleGBHeight = module2DGBHeight
                BinInfoPnl.Location = New System.Drawing.Point(keeperBinInfopPnlX, keeperBinInfopPnlY)
                Panel1.Show()

                ShowKeeperBins(keeperBinRows, keeperBinCols, keeperBinNoStart)
        End Select

        ShowKribCompanion()
        ShowAllModules()
        Me.CenterToScreen()

    End Sub

    ''' <summary>
    ''' Draws rows x cols cells row by row. For a Keeper, the cell at row 2, column 3 is bin 10 + 10
    ''' + 2 = 22, placed at X = 6 + 2 * 45 = 96 and Y = 18 + 1 * 45 = 63.
    ''' </summary>
    Private Sub ShowKeeperBins(ByVal rows As Integer, ByVal cols As Integer, ByVal binNoStart As Integer)

        log.DebugFormat("ShowKeeperBins for selected machine = {0}", currentMachineNo)

        'Show Bins
        While KeeperGB.Controls.Count > 0
            KeeperGB.Controls(0).Dispose()
        End While
        Dim binNo As Integer = binNoStart
        For rowIndex As Integer = 1 To rows
            For colIndex As Integer = 1 To cols
                Dim locationX As Integer = binPnlStartX + (colIndex - 1) * (binPnlWidth + binPnlPaddingX)
                Dim locationY As Integer = binPnlStartY + (rowIndex - 1) * (binPnlHeight + binPnlPaddingY)
                ShowBin(KeeperGB, binNo, locationX, locationY)
                binNo += 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Draws the 8 by 10 Keeper-3D grid (bins 100 to 179) row by row, then extra columns to the
    ''' right of it starting at bin 180.
    ''' </summary>
    Private Sub ShowKeeper3DBins(ByVal rows As Integer, ByVal cols As Integer, ByVal binNoStart As Integer)

        Dim paddingY As Integer = 20
        log.DebugFormat("ShowKeeperBins for selected machine = {0}", currentMachineNo)

        'Show Bins
        Dim endBinNo As Integer = module2DGBWidth + binNoStart
        While KeeperGB.Controls.Count > 0
            KeeperGB.Controls(0).Dispose()
        End While
        Dim binNo As Integer = binNoStart

        'show keeper 3D bins
        For rowIndex As Integer = 1 To rows
            For colIndex As Integer = 1 To cols
                Dim locationX As Integer = binPnlStartX + (colIndex - 1) * (binPnlWidth + binPnlPaddingX)
                Dim locationY As Integer = binPnlStartY + (rowIndex - 1) * (binPnlHeight + binPnlPaddingY)
                ShowBin(KeeperGB, binNo, locationX, locationY)
                binNo += 1
            Next
        Next

        'Show 2D Portion of Keeper3D from drawer 11 - 13
        binNo = 180
        ' drawerIndex starts at 11, which places the extra columns after the ten grid columns;
        ' column 11 sits at X = 6 + 10 * 41 + 20 = 436. Each column holds 10 cells numbered
        ' downward. The first shows 180 to 187 and leaves 188 and 189 blank, and the next shows
        ' 190 to 197 before endBinNo ends the method.
        For drawerIndex As Integer = moduleDrawerRows To 13
            For rowIndex As Integer = 1 To moduleDrawerCols + 8
                If (binNo = 188) Or (binNo = 189) Then
                Else
                    Dim locationX As Integer = binPnlStartX + (drawerIndex - 1) * (binPnlWidth + binPnlPaddingX) + paddingY
                    Dim locationY As Integer = binPnlStartY + (rowIndex - 1) * (binPnlHeight + binPnlPaddingY)
                    ShowBin(KeeperGB, binNo, locationX, locationY)
                End If
                binNo += 1
                If binNo >= endBinNo Then Exit Sub
            Next
        Next

    End Sub

    ''' <summary>
    ''' Draws the KribKeeper grid column by column, 10 cells per column, for bins 10 to 89. endBinNo
    ''' is module3DGBWidth, which is 90, so the method returns once bin 89 is placed.
    ''' </summary>
    Private Sub ShowKribBins(ByVal rows As Integer, ByVal cols As Integer, ByVal binNoStart As Integer)

        Dim extraWidth As Integer = 0
        Dim endBinNo As Integer = module3DGBWidth
        log.DebugFormat("ShowKribBins for selected machine = {0}", currentMachineNo)

        'Show Bins
        While KeeperGB.Controls.Count > 0
            KeeperGB.Controls(0).Dispose()
        End While
        Dim binNo As Integer = binNoStart

        For colIndex As Integer = 1 To cols
            ' Columns 5 to 8 are shifted 120 px right, which leaves a gap in the middle of the
            ' grid.
            If colIndex = 5 Then extraWidth = extraWidth + 120
            For rowIndex As Integer = 1 To rows
                If (binNo = 188) Or (binNo = 189) Then
                Else
                    Dim locationX As Integer = binPnlStartX + (colIndex - 1) * (binPnlWidth + binPnlPaddingX) + extraWidth
                    Dim locationY As Integer = binPnlStartY + (rowIndex - 1) * (binPnlHeight + binPnlPaddingY)
                    ' Bins 42 and 43 are rows 3 and 4 of column 4, and 52 and 53 are the same rows
                    ' of column 5. Bins 42 and 52 get a double-height grey panel spanning both
                    ' rows, while 43 and 53 get nothing, so none of these four bins can be
                    ' selected.
                    If (binNo = (42) Or (binNo = 43) Or (binNo = 52) Or (binNo = 53)) Then
                        If (binNo = (42) Or (binNo = 52)) Then
                            ShowUserInterface(KeeperGB, binNo, locationX, locationY)
                        Else
                        End If
                    Else
                        ShowBin(KeeperGB, binNo, locationX, locationY)
                    End If
                End If
                binNo += 1
                If binNo >= endBinNo Then Exit Sub
            Next
        Next

    End Sub

    ''' <summary>
    ''' Creates one cell: a panel named Bin{n}Pnl holding a bin-number label and a quantity label
    ''' named Bin{n}QtyLbl. These names are the only link back to the bin number; ShowBinCurrentQty
    ''' and BinPnl_Click parse them. All three controls share one click handler, so a click anywhere
    ''' in the cell selects it.
    ''' </summary>
    Private Sub ShowBin(ByRef parent As Control, ByVal binNo As Integer, ByVal locationX As Integer, ByVal locationY As Integer)

        Dim pnl As New Panel

        With pnl
            ' Setting Parent adds the panel to the parent's Controls, which is the collection the
            ' clearing loops dispose later.
            .Parent = parent
            .Name = String.Format("Bin{0}Pnl", binNo)
            .Location = New System.Drawing.Point(locationX, locationY)
            .Width = binPnlWidth
            .Height = binPnlHeight
            .BackColor = System.Drawing.SystemColors.Window
            .BorderStyle = BorderStyle.FixedSingle
            .Padding = New System.Windows.Forms.Padding(0)
        End With
        AddHandler pnl.Click, AddressOf BinPnl_Click


        Dim lbl As New Label
        With lbl
            .Parent = pnl
            .Name = String.Format("Bin{0}Lbl", binNo)
            .Size = New System.Drawing.Size(binPnlWidth, 13)
            .Text = String.Format("-{0}-", binNo)
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            .Location = New System.Drawing.Point(0, binPnlPaddingY - 2)
        End With
        AddHandler lbl.Click, AddressOf BinPnl_Click

        Dim lblCurrentQty As New Label
        With lblCurrentQty
            .Parent = pnl
            .Name = String.Format("Bin{0}QtyLbl", binNo)
            .Size = New System.Drawing.Size(binPnlWidth, 13)
            ' Placeholder quantity. It stays 00, and the panel stays white, if the bin has no
            ' MachineBins row.
            .Text = String.Format("00")
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            .Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Location = New System.Drawing.Point(0, binPnlStartY)
        End With
        AddHandler lblCurrentQty.Click, AddressOf BinPnl_Click


        ' Fills in the quantity and colour straight away from the loaded dataset.
        ShowBinCurrentQty(pnl)

    End Sub

    ''' <summary>
    ''' Draws a grey placeholder two cells tall (2 * 36 + 5 = 77 px for KribKeeper) at a bin
    ''' position. It has no labels and no click handler.
    ''' </summary>
    Private Sub ShowUserInterface(ByRef parent As Control, ByVal binNo As Integer, ByVal locationX As Integer, ByVal locationY As Integer)

        Dim keeper3DUIPnl As New Panel

        With keeper3DUIPnl
            .Parent = parent
            .Name = String.Format("Bin{0}Pnl", binNo)
            .Location = New System.Drawing.Point(locationX, locationY)
            .Width = binPnlWidth
            .Height = 2 * binPnlHeight + binPnlPaddingY
            .BackColor = System.Drawing.SystemColors.Window
            .BorderStyle = BorderStyle.FixedSingle
            .Padding = New System.Windows.Forms.Padding(0)
        End With

        keeper3DUIPnl.BackColor = System.Drawing.Color.LightGray

    End Sub

    ''' <summary>
    ''' Redraws the selected companion into KribCompanionGB, or hides the companion controls when
    ''' the machine has none. A shown companion widens the form by 457 px before the modules are
    ''' added.
    ''' </summary>
    Private Sub ShowKribCompanion()

        log.DebugFormat("ShowKribCompanion for selected machine = {0}", currentMachineNo)

        ' This local Boolean shadows the field of the same name. It is True when there are no
        ' companions.
        Dim numKribCompanion As Boolean = (Me.GetKribCompanionCount = 0)

        While KribCompanionGB.Controls.Count > 0
            KribCompanionGB.Controls(0).Dispose()
        End While

        If numKribCompanion Then
            KribCompanionGB.Hide()
            KribCompanionLabel.Hide()
            KribCompanionCB.Hide()
            Return
        Else
            KribCompanionLabel.Show()
            KribCompanionCB.Show()
            KribCompanionGB.Show()
        End If

        ' This local shadows the field and holds the first bin of the shown companion: companion 1
        ' starts at 200 and companion 2 at 300.
        Dim selectedKrib As Integer = (Me.selectedKrib + 1) * keeper3DBinNoStart

        Me.Width += KribCompanionGBWidth

        With KribCompanionGB
            .Parent = Me
            .Name = String.Format("Krib Companion")
            .Text = String.Format("Krib Companion #{0}", Me.selectedKrib)
            .Location = New System.Drawing.Point(KribCompanionGBStartX, KribCompanionGBStartY)
            .Width = KribCompanionGBWidth
            .Height = kribGBHeight
        End With

        Dim extraWidth As Integer = 0
        ' endBinNo lies 98 past the first bin, just after the last bin of this companion's block.
        Dim endBinNo As Integer = module2DGBWidth + selectedKrib
        log.DebugFormat("ShowKribBins for selected machine = {0}", currentMachineNo)

        'Show Bins
        Dim binNo As Integer = selectedKrib

        ' Cells are numbered down each column of 10. The eight columns cover 80 positions (bins
        ' 200 to 279 for companion 1), and columns 5 to 8 are shifted 20 px right.
        For colIndex As Integer = 1 To 8
            If colIndex = 5 Or colIndex = 9 Then extraWidth = extraWidth + 20
            For rowIndex As Integer = 1 To 10
                If binNo = selectedKrib + 88 Or binNo = selectedKrib + 89 Then ' Blank positions
                Else
                    Dim locationX As Integer = binPnlStartX + (colIndex - 1) * (binPnlWidth + binPnlPaddingX) + extraWidth
                    Dim locationY As Integer = binPnlStartY + (rowIndex - 1) * (binPnlHeight + binPnlPaddingY)
                    ShowBin(KribCompanionGB, binNo, locationX, locationY)
                End If
                binNo += 1
                If binNo >= endBinNo Then Exit Sub
            Next
        Next

    End Sub

    ''' <summary>
    ''' Widens the form for the modules, removes all old module boxes, then draws one box per module
    ''' found in MachineBins.
    ''' </summary>
    Private Sub ShowAllModules()

        log.DebugFormat("ShowAllModules for selected machine = {0}", currentMachineNo)

        'Show modules
        Dim moduleCount As Integer = GetModuleCount()
        ' The modules widen the form set for the type and its companion. For example, a Keeper
        ' with 2 modules is 505 + 2*(98+5) = 711 px wide.
        Me.Width += moduleCount * (moduleGBWidth + moduleGBPaddingX)
        Me.CenterToScreen()

        'Dispose all modulesGB
        moduleGBArrayList.Clear()
        ' Boxes are found by the names Module1GB to ModuleNGB, so the loop tries all maxModules
        ' names even when fewer boxes were drawn.
        For moduleNo As Integer = 1 To maxModules
            RemoveModuleGB(moduleNo)
        Next

        If moduleCount <= 0 Then Exit Sub

        'Show modules
        'make adjustment for Keeper-3D
        For moduleIndex As Integer = 0 To moduleCount - 1
            ' Module index 0 starts at drawer 800 and index 1 at 850, matching the 50-bin blocks
            ' that AddModule creates.
            Dim drawerNoStart As Integer = moduleDrawerNoStart + moduleIndex * moduleDrawerTotal
            ShowModule(moduleIndex, moduleDrawerRows, moduleDrawerCols, drawerNoStart)
        Next

    End Sub

    ''' <summary>
    ''' Adds a new GroupBox to moduleGBArrayList and then configures it by index, so moduleIndex
    ''' must equal the list's count before the call. ShowAllModules keeps this true by clearing the
    ''' list and counting up from 0. Box i sits at moduleGBStartX + i * (width + 5); for a Keeper,
    ''' box 1 is at 478 + 103 = 581.
    ''' </summary>
    Private Sub ShowModule(ByVal moduleIndex As Integer, ByVal rows As Integer, ByVal cols As Integer, ByVal drawerNoStart As Integer)

        moduleGBArrayList.Add(New GroupBox)
        With moduleGBArrayList(moduleIndex)
            .Parent = Me
            .Name = String.Format("Module{0}GB", moduleIndex + 1)
            .Text = String.Format("Module #{0}", moduleIndex + 1)
            .Location = New System.Drawing.Point(moduleGBStartX + moduleIndex * (moduleGBWidth + moduleGBPaddingX), moduleGBStartY)
            .Width = moduleGBWidth
            .Height = moduleGBHeight
        End With

        ShowDrawers(moduleIndex, rows, cols, drawerNoStart)

    End Sub

    ''' <summary>
    ''' Draws each of the two columns as one locker on top followed by 10 drawers. Module 1 shows
    ''' locker 840 over drawers 800 to 809 and locker 841 over drawers 810 to 819. Its other bin
    ''' numbers are not drawn.
    ''' </summary>
    Private Sub ShowDrawers(ByVal moduleIndex As Integer, ByVal rows As Integer, ByVal cols As Integer, ByVal drawerNoStart As Integer)

        log.DebugFormat("ShowDrawers for selected machine = {0}", currentMachineNo)

        Dim drawerNo As Integer = drawerNoStart
        Dim lockerNo As Integer = drawerNoStart + moduleLockerNoOffset
        For colIndex As Integer = 1 To cols
            Dim locationX As Integer = binPnlStartX + (colIndex - 1) * (binPnlWidth + binPnlPaddingX)
            Dim locationY As Integer = binPnlStartY
            ShowBin(moduleGBArrayList(moduleIndex), lockerNo, locationX, locationY)
            lockerNo += 1
            For rowIndex As Integer = 2 To rows
                locationX = binPnlStartX + (colIndex - 1) * (binPnlWidth + binPnlPaddingX)
                locationY = binPnlStartY + (rowIndex - 1) * (binPnlWidth + binPnlPaddingX)
                ShowBin(moduleGBArrayList(moduleIndex), drawerNo, locationX, locationY)
                drawerNo += 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Reads the bin number back out of the panel name and updates that cell from the in-memory
    ''' MachineBins table, not from the database.
    ''' </summary>
    Private Sub ShowBinCurrentQty(ByVal control As Control)

        'this function updates just the qty of the selected bin on screen
        'it does not change color of the panel
        Dim regEx As New System.Text.RegularExpressions.Regex("^Bin(?<bin>\d+)Pnl", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim m As System.Text.RegularExpressions.Match = regEx.Match(control.Name)
        If (m.Success) Then

            Try
                Dim binNo As Integer = Convert.ToInt32(m.Groups("bin").Value)
                Dim labelQtyName As String = String.Format("Bin{0}QtyLbl", binNo)
                ' Find searches the child controls. Indexing (0) throws when the cell has no
                ' quantity label, and the empty Catch swallows that exception.
                Dim lblQty As Label = control.Controls.Find(labelQtyName, True)(0)
                Dim filter As String = String.Format("MachineNo = {0} AND Bin = {1}", currentMachineNo, binNo)
                Dim rowCount As Integer = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(filter).Length
                ' With no row for this machine and bin, the label and colour are left unchanged.
                If rowCount > 0 Then
                    Dim row As PRIDALINDataSet.MachineBinsRow = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(filter)(0)

                    'update current qty lable
                    lblQty.Text = CInt(row.CurrentQty)

                    'update back color
                    ShowBinPanelBackColor(control, row)
                End If
            Catch
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The colour compares quantity with minimum. A quantity of 0 or less stays grey, 3 with a
    ''' minimum of 5 turns yellow, and 5 with a minimum of 5 turns green. This overwrites any red
    ''' selection colour, which is how SelectBin restores the previous cell.
    ''' </summary>
    Private Sub ShowBinPanelBackColor(ByVal control As Panel, ByVal machineBinsRow As PRIDALINDataSet.MachineBinsRow)

        'by default make bin grey (empty)
        control.BackColor = Color.LightGray

        If machineBinsRow.CurrentQty > 0 Then
            If machineBinsRow.CurrentQty < machineBinsRow.MinQty Then
                'low stock
                control.BackColor = Color.Yellow
            ElseIf machineBinsRow.CurrentQty >= machineBinsRow.MinQty Then
                'in stock
                control.BackColor = Color.Green
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saving first matters, because SaveChangesToLastBin reads BinValueLbl, which still holds the
    ''' previous bin's number. A Yes answer ends in ResetBinInformation, which repaints the old cell
    ''' and clears lastBin.
    ''' </summary>
    Private Sub SelectBin(ByVal currentBin As Control)

        'this function selects only the selected bin
        'but it also resets old bin back to original color

        'first save if last selected bin changed
        SaveChangesToLastBin()

        'paint newly selected bin red
        currentBin.BackColor = Color.Red

        If Not lastBin Is Nothing Then
            'if last bin was changed and user choose to save changes server sets lastBin to nothing
            ShowBinCurrentQty(lastBin)
        End If

        lastBin = currentBin

    End Sub

    ''' <summary>
    ''' Prompts to save the previous bin only when an edit handler has set binModified.
    ''' </summary>
    Private Sub SaveChangesToLastBin()

        'this function asks if last selected bin if modified and saves changes if user chooses
        'if not modified does not ask and does not save

        If Me.binModified = False Then Exit Sub

        'saves changes to last selected bin
        Dim binNo As Integer
        ' BinValueLbl shows ### when no bin is selected. In that case the method returns with
        ' binModified still True.
        If Integer.TryParse(BinValueLbl.Text, binNo) = False Then Exit Sub
        Dim msg As String = String.Format("Do you want to save changes to bin #{0}?", binNo)
        Dim result As DialogResult = MessageBox.Show(msg, "Save?", MessageBoxButtons.YesNo)
        If result = System.Windows.Forms.DialogResult.Yes Then
            ' SaveBtn_Click ignores its sender and saves whatever the edit fields hold, which at
            ' this point are still the previous bin's values.
            SaveBtn_Click(lastBin, Nothing)
        End If
        ' Cleared whether the user answered Yes or No, so the prompt is not repeated.
        Me.binModified = False

    End Sub

    ''' <summary>
    ''' The result holds only if every module adds exactly 50 rows from bin 800 on. That is why
    ''' modules are added whole and only the last one is deleted.
    ''' </summary>
    Private Function GetModuleCount() As Integer

        'Each module now takes up 3 columns by 20 rows.  These are only bins
        'This returns total bins for modules
        '2 columns by 11 rows are drawers.  Remaining 1 column by 20 rows are lockers
        'On all modules bin number of lockers is drawer + 40
        'This function return number of drawers and lockers for all modules
        Dim filter As String = String.Format("MachineNo = {0} AND Bin >= {1}", currentMachineNo, moduleDrawerNoStart)
        ' With two modules, the machine has 100 rows from bin 800 on and the result is 2.
        Dim rows As PRIDALINDataSet.MachineBinsRow() = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(filter)
        'module bins start at 800, after the Keeper bins and companions
        Return (rows.Length / 50)

    End Function

    ''' <summary>
    ''' Counts the current machine's rows in bins 200 to 797 and divides by 96 rows per companion.
    ''' The Double quotient is converted to Integer on return, so 192 rows give 2.
    ''' </summary>
    Private Function GetKribCompanionCount() As Integer

        Dim filter As String = String.Format("MachineNo = {0} And Bin >= {1} And Bin <= {2}", currentMachineNo, kribCompanionNoStart, kribCompanionNoEnd)
        Dim rows As PRIDALINDataSet.MachineBinsRow() = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(filter)

        Return (rows.Length / kribcompanionTotal)

    End Function

    ''' <summary>
    ''' Changes the dataset, then hands MachineBins to the singleton's Update_MachineBins. Callers
    ''' redraw afterwards.
    ''' </summary>
    Private Sub AddDeleteModule(ByVal cmd As String, ByVal moduleNo As Integer)

        Select Case cmd
            Case "Add"
                AddModule(moduleNo)
            Case "Delete"
                DeleteModule(moduleNo)
        End Select

        pridalinDSSingleton.Update_MachineBins()

    End Sub

    ''' <summary>
    ''' After a companion is added or deleted, the combo is refilled with 1 up to the new count and
    ''' the first companion is selected. With no companions left, ShowKribCompanion hides the combo.
    ''' </summary>
    Private Sub AddDeleteKrib(ByVal cmd As String, ByVal KribNo As Integer)

        Select Case cmd
            Case "Add"
                AddKrib(KribNo)
            Case "Delete"
                DeleteKrib(KribNo)
        End Select
        selectedKrib = 1
        numKribCompanion = GetKribCompanionCount()
        If Not numKribCompanion <= 0 Then
            KribCompanionCB.Items.Clear()
            For i = 1 To numKribCompanion
                KribCompanionCB.Items.Add(CStr(i))
            Next
            KribCompanionCB.SelectedItem = KribCompanionCB.Items(0)
        End If

        pridalinDSSingleton.Update_MachineBins()

    End Sub

    ''' <summary>
    ''' Adds the block of rows for companion KribNo. For KribNo 1 that is bins 200 to 297 less 288
    ''' and 289, 96 rows in all, which is the number GetKribCompanionCount divides by. New rows use
    ''' product 1, capacity 1 and zero quantities.
    ''' </summary>
    Private Sub AddKrib(ByVal KribNo As Integer)

        Dim lastBinNo As Integer
        Dim StartBin As Integer
        lastBinNo = (KribNo + 1) * keeper3DBinNoStart + 97
        StartBin = (KribNo + 1) * keeper3DBinNoStart


        For bin As Integer = StartBin To lastBinNo
            If (bin = StartBin + 88 Or bin = StartBin + 89) Then
            Else
                Dim machineBinsRow As PRIDALINDataSet.MachineBinsRow = pridalinDSSingleton.PRIDALINDataSet.MachineBins.NewMachineBinsRow
                machineBinsRow.MachineNo = Me.currentMachineNo
                machineBinsRow.Bin = bin
                machineBinsRow.ProductNo = 1
                machineBinsRow.Capacity = 1
                machineBinsRow.CurrentQty = 0
                machineBinsRow.MinQty = 0
                machineBinsRow.LastModified = Date.Now
                machineBinsRow.GroupVending = 0
                machineBinsRow.LimitVending = 0
                machineBinsRow.GroupNo = 0
                machineBinsRow.ItemPerDay = 0
                machineBinsRow.ItemPerWeek = 0
                pridalinDSSingleton.PRIDALINDataSet.MachineBins.Rows.Add(machineBinsRow)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Deletes the current machine's rows in the block that AddKrib fills; for KribNo 2, that is
    ''' bins 300 to 397.
    ''' </summary>
    Private Sub DeleteKrib(ByVal KribNo As Integer)

        Dim binNoStart = (KribNo + 1) * keeper3DBinNoStart
        Dim binNoEnd = binNoStart + 97
        For Each row As DataRow In pridalinDSSingleton.PRIDALINDataSet.MachineBins.Rows
            If row("Bin") >= binNoStart And
                row("Bin") <= binNoEnd And
                row("MachineNo") = currentMachineNo Then
                'Delete all rows for the selected krib
                row.Delete()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Adds the 50 rows of module moduleNo; module 1 gets bins 800 to 849. The first 40 (800 to
    ''' 839) take their capacity from the 'Chain Module Bin Max Capacity' attribute, and the last
    ''' 10, from 840 on, get capacity 1.
    ''' </summary>
    Private Sub AddModule(ByVal moduleNo As Integer)

        'for each drawer
        Dim binNoStart = moduleDrawerNoStart + (moduleNo - 1) * moduleDrawerTotal
        Dim binNoEnd = binNoStart + moduleDrawerTotal - 1
        For bin As Integer = binNoStart To binNoEnd
            Dim machineBinsRow As PRIDALINDataSet.MachineBinsRow = pridalinDSSingleton.PRIDALINDataSet.MachineBins.NewMachineBinsRow
            machineBinsRow.MachineNo = Me.currentMachineNo
            machineBinsRow.Bin = bin
            machineBinsRow.ProductNo = 1
            If bin < binNoStart + moduleLockerNoOffset Then
                machineBinsRow.Capacity = Convert.ToInt32(pridalinDSSingleton.GetAttributeValue("Chain Module Bin Max Capacity"))
            Else
                machineBinsRow.Capacity = 1
            End If
            machineBinsRow.CurrentQty = 0
            machineBinsRow.MinQty = 0
            machineBinsRow.LastModified = Date.Now
            machineBinsRow.GroupVending = 0
            machineBinsRow.LimitVending = 0
            machineBinsRow.GroupNo = 0
            machineBinsRow.ItemPerDay = 0
            machineBinsRow.ItemPerWeek = 0
            pridalinDSSingleton.PRIDALINDataSet.MachineBins.Rows.Add(machineBinsRow)
        Next

    End Sub

    ''' <summary>
    ''' Walks the table in its stored order, expecting bins binNoStart, binNoStart + 1 and so on for
    ''' the current machine. Only a match advances the expected number, and the loop stops after the
    ''' block's last bin.
    ''' </summary>
    Private Sub DeleteModule(ByVal moduleNo As Integer)

        Dim binNoStart = moduleDrawerNoStart + (moduleNo - 1) * moduleDrawerTotal
        Dim binNoEnd = binNoStart + moduleDrawerTotal - 1
        Dim binNo = binNoStart
        For Each row As DataRow In pridalinDSSingleton.PRIDALINDataSet.MachineBins.Rows
            If binNo > binNoEnd Then Exit For
            If row("Bin") = binNo And row("MachineNo") = currentMachineNo Then
                'Delete all rows for the selected module
                row.Delete()
                binNo += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Controls.Item returns Nothing when no control has that name, so the Dispose call is guarded.
    ''' </summary>
    Private Sub RemoveModuleGB(ByVal moduleNo As Integer)
        Dim key As String = String.Format("Module{0}GB", moduleNo)
        Dim moduleGB As GroupBox = Me.Controls.Item(key)
        Me.Controls.Remove(moduleGB)
        If moduleGB IsNot Nothing Then moduleGB.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the edit fields, restores the selected cell's stock colour and drops the selection.
    ''' BinValueLbl becomes ###, which SaveChangesToLastBin treats as no bin selected.
    ''' </summary>
    Private Sub ResetBinInformation()

        BinValueLbl.Text = "###"
        ProductPartNoCB.SelectedItem = Nothing
        ProductDescriptionTB.Text = "None"
        ActPriceLbl.Text = String.Format("{0:C}", 0)
        QtyValueTB.Text = String.Empty
        MinQtyTB.Text = String.Empty
        MaxQtyTB.Text = String.Empty
        GroupVendCB.Checked = False
        LimitVendingCB.Checked = False
        GroupCB.SelectedItem = Nothing
        ItemPerDayTB.Text = String.Empty
        ItemPerWeekTB.Text = String.Empty

        If Not lastBin Is Nothing Then
            'if program gets here last bin is assigned another control, if they are not same bug in code
            ShowBinCurrentQty(lastBin)
        End If
        lastBin = Nothing

    End Sub

    ''' <summary>
    ''' Load runs in this order: fill the dataset, find the empty product, bind machines (selecting
    ''' the first active one), bind products and groups, then run Init and the companion setup. All
    ''' of this must happen before the first ShowAllBins, which needs maxModules and the selected
    ''' machine.
    ''' </summary>
    Private Sub frmMachineBins_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'initialize values to control
        log.Debug(MethodInfo.GetCurrentMethod.Name)

        ' Fill_All must run first, because the 'Empty' product lookup below and every count read
        ' from MachineBins depend on it. That lookup's Select(...)(0) throws if no product has
        ' PartNum 'Empty'.
        pridalinDSSingleton.Fill_All()

        'find empty productNo
        Dim emptyProductRow As PRIDALINDataSet.ProductsRow = pridalinDSSingleton.PRIDALINDataSet.Products.Select("PartNum = 'Empty'")(0)
        emptyProductNo = emptyProductRow.ProductNo

        'show data   
        machinesBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Machines.TableName)
        ' Only active machines are listed, sorted by Id, and the value used elsewhere is
        ' MachineNo.
        machinesBS.Filter = "Active = 1"
        machinesBS.Sort = "Id"
        With MachineCB
            .DataSource = machinesBS
            .DisplayMember = "Id"
            .ValueMember = "MachineNo"
        End With

        ' With no active machine, currentMachineNo stays 0.
        If machinesBS.Count > 0 Then
            MachineCB.SelectedItem = MachineCB.Items(0)
            currentMachineNo = MachineCB.SelectedValue
            MachineValueLbl.Text = MachineCB.Text
        End If

        machineBinsBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.MachineBins.TableName)
        machineBinsBS.Sort = "MachineNo ASC, Bin ASC"

        productsBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Products.TableName)
        productsBS.Filter = "Active = 1"
        productsBS.Sort = "PartNum"
        With ProductPartNoCB
            .DataSource = productsBS
            .DisplayMember = "PartNum"
            .ValueMember = "ProductNo"
            .SelectedItem = Nothing
        End With

        Dim connectionString As String = ConfigurationManager.ConnectionStrings.Item("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString
        ' Groups are read directly with SQL. Names starting with a letter sort before the rest, so
        ' 'Alpha' comes before '1st Group'.
        Dim s As String = String.Format("select * from Groups order by case when lower(left(GroupName, 1)) between 'a' and 'z' then 0 else 1 end, GroupName;")
        Dim sqlConnection As New SqlConnection(connectionString)
        Dim sqlCmd As New SqlCommand(s, sqlConnection)
        ' GetBindingSource leaves it to SqlDataAdapter to open and close the connection. It
        ' returns Nothing on failure, which leaves GroupCB unbound.
        groupsBS = GetBindingSource(sqlCmd)
        sqlConnection.Close()

        With GroupCB
            .DataSource = groupsBS
            .DisplayMember = "GroupName"
            .ValueMember = "GroupNo"
            .SelectedItem = Nothing
        End With


        Init()
        selectedKrib = 1
        ' The companion combo is filled with 1 up to the count. The same block appears in
        ' AddDeleteKrib and MachineCB_SelectionChangeCommitted.
        numKribCompanion = GetKribCompanionCount()
        If Not numKribCompanion <= 0 Then
            KribCompanionCB.Items.Clear()
            For i = 1 To numKribCompanion
                KribCompanionCB.Items.Add(CStr(i))
            Next
            KribCompanionCB.SelectedItem = KribCompanionCB.Items(0)
        End If
        ShowAllBins()
        ResetBinInformation()

    End Sub

    ''' <summary>
    ''' Runs the command into a new DataTable with the invariant locale and a 60 second timeout,
    ''' then wraps the table in a BindingSource. On error it shows the message and returns Nothing.
    ''' </summary>
    Private Function GetBindingSource(ByVal cmd As SqlCommand) As BindingSource

        Dim myBindingSource As New BindingSource
        Dim myDataAdapter As New SqlDataAdapter(cmd)
        Dim myDataTable As New DataTable
        Dim myCultureInfo As CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        cmd.CommandTimeout = 60
        myDataTable.Locale = myCultureInfo

        Try
            myDataAdapter.Fill(myDataTable)
        Catch ex As Exception
            MsgBox(ex.Message, Title:="Error receiving data")
            Return Nothing
        End Try

        myBindingSource.DataSource = myDataTable
        Return myBindingSource

    End Function

    ''' <summary>
    ''' A click on a cell or on either of its labels selects the cell, then loads every edit field
    ''' for that bin through dbRetrieveValue. Selecting first is needed so that the save prompt sees
    ''' the previous bin's values before they are overwritten.
    ''' </summary>
    Private Sub BinPnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'this function fires when user clicks on a panel
        Dim selectedBinPnl As Panel
        ' Labels are mapped to their parent panel, whose name carries the bin number.
        If ("Panel").Equals(sender.GetType.Name) Then
            selectedBinPnl = sender
        Else
            'if it is a Label then get its parent
            selectedBinPnl = CType(sender, Label).Parent
        End If

        'selects current bin
        SelectBin(selectedBinPnl)

        'display current bin information
        Dim regEx As New System.Text.RegularExpressions.Regex("^Bin(?<bin>\d+)Pnl", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim m As System.Text.RegularExpressions.Match = regEx.Match(selectedBinPnl.Name)
        If (m.Success) Then

            Dim binNo As Object = Convert.ToInt32(m.Groups("bin").Value)
            Dim dbRetrieveValue As New dbRetrieveValue
            Dim productNo As Integer = dbRetrieveValue.GetBinProductNo(Me.currentMachineNo, binNo)

            BinValueLbl.Text = binNo
            ProductPartNoCB.SelectedValue = productNo
            ProductDescriptionTB.Text = dbRetrieveValue.GetBinProdDesc(productNo)

            Dim price As String = dbRetrieveValue.GetBinPrice(productNo)
            ' Double.Parse uses the current culture, and the price is shown in currency format.
            ActPriceLbl.Text = String.Format("{0:C}", Double.Parse(price))

            QtyValueTB.Text = dbRetrieveValue.GetCurrentQty(Me.currentMachineNo, binNo)
            MinQtyTB.Text = dbRetrieveValue.GetBinMinQty(Me.currentMachineNo, binNo)
            MaxQtyTB.Text = dbRetrieveValue.GetBinMaxQty(Me.currentMachineNo, binNo)
            GroupVendCB.Checked = dbRetrieveValue.GetGroupVending(Me.currentMachineNo, binNo)
            LimitVendingCB.Checked = dbRetrieveValue.GetLimitVending(Me.currentMachineNo, binNo)
            GroupCB.SelectedValue = dbRetrieveValue.GetGroupNo(Me.currentMachineNo, binNo)
            ItemPerDayTB.Text = dbRetrieveValue.GetItemPerDay(Me.currentMachineNo, binNo)
            ItemPerWeekTB.Text = dbRetrieveValue.GetItemPerWeek(Me.currentMachineNo, binNo)

            ' The group and limit controls are enabled only when their check box is set. When
            ' limits are unchecked, the fields show 0 per day and 0 per week.
            If GroupVendCB.Checked = True Then
                GroupCB.Enabled = True
            Else
                GroupCB.SelectedItem = Nothing
                GroupCB.Enabled = False
            End If

            If LimitVendingCB.Checked = True Then
                ItemPerDayTB.Enabled = True
                ItemPerWeekTB.Enabled = True
            Else
                ItemPerDayTB.Text = 0
                ItemPerDayTB.Enabled = False
                ItemPerWeekTB.Text = 0
                ItemPerWeekTB.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Module data is refilled from the database first, so the new number is one past the stored
    ''' module count. With 2 modules, for example, it offers Module #3, which is bins 900 to 949.
    ''' </summary>
    Private Sub AddModuleBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddModuleBtn.Click

        'Add a module, if there are no modules
        Dim moduleNo As Integer
        Dim result As DialogResult
        pridalinDSSingleton.Fill_MachineBins()
        moduleNo = Me.GetModuleCount + 1
        Dim msg As String = String.Format("Are you sure you want to add Module #{0}?", moduleNo)
        result = MessageBox.Show(msg, "Add Module", MessageBoxButtons.YesNo)

        If result = System.Windows.Forms.DialogResult.Yes Then

            ' The limit is checked after the user confirms. With maxModules 4 and 4 modules
            ' present, moduleNo is 5 and the full message is shown.
            If moduleNo > maxModules Then
                msg = "All module slots are full."
                MessageBox.Show(msg, "Add Module", MessageBoxButtons.OK)
            Else
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                AddDeleteModule("Add", moduleNo)
                ' The redraw picks up the new rows, and ResetBinInformation drops any selection
                ' whose cell was just disposed.
                ShowAllBins()
                ResetBinInformation()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the module whose number equals the current count; with three modules, that is Module
    ''' #3 (bins 900 to 949).
    ''' </summary>
    Private Sub DeleteModuleBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteModuleBtn.Click

        'Delete last module, if there are no modules
        Dim moduleCount As Integer
        Dim result As DialogResult

        pridalinDSSingleton.Fill_MachineBins()
        moduleCount = Me.GetModuleCount
        If moduleCount = 0 Then
            Dim msg = "No modules present.  Cannot delete."
            MessageBox.Show(msg, "Delete Module", MessageBoxButtons.OK)
        Else
            Dim msg = String.Format("Are you sure you want to delete Module #{0}?", moduleCount)
            result = MessageBox.Show(msg, "Delete Module", MessageBoxButtons.YesNo)
            If result = System.Windows.Forms.DialogResult.Yes Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                AddDeleteModule("Delete", moduleCount)
                ShowAllBins()
                ResetBinInformation()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End If

    End Sub

    Private Sub MachineCB_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MachineCB.SelectionChangeCommitted

        log.Debug(MethodInfo.GetCurrentMethod.Name)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        currentMachineNo = Me.MachineCB.SelectedValue
        MachineValueLbl.Text = MachineCB.Text
        log.DebugFormat(String.Format("selected machine = ({0}){1}", MachineCB.SelectedValue, MachineCB.Text))

        selectedKrib = 1
        numKribCompanion = GetKribCompanionCount()
        If Not numKribCompanion <= 0 Then
            KribCompanionCB.Items.Clear()
            For i = 1 To numKribCompanion
                KribCompanionCB.Items.Add(CStr(i))
            Next
            KribCompanionCB.SelectedItem = KribCompanionCB.Items(0)
        End If
        ShowAllBins()
        ResetBinInformation()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub KribCompanionCB_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KribCompanionCB.SelectionChangeCommitted

        log.Debug(MethodInfo.GetCurrentMethod.Name)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Combo index 0 is companion 1, whose bins start at 200.
        selectedKrib = KribCompanionCB.SelectedIndex + 1
        log.DebugFormat(String.Format("selected Krib Compaion = ({0})", selectedKrib))

        ShowAllBins()
        ResetBinInformation()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Shows the description and price of the chosen product. Exceptions, such as a price that does
    ''' not parse, are ignored.
    ''' </summary>
    Private Sub ProductPartNoCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductPartNoCB.SelectedIndexChanged

        Try
            Dim dbRetrieveValue As New dbRetrieveValue
            Dim productNo As Integer = CInt(ProductPartNoCB.SelectedValue)
            ProductDescriptionTB.Text = dbRetrieveValue.GetBinProdDesc(productNo)
            Dim price As String = dbRetrieveValue.GetBinPrice(productNo)
            ActPriceLbl.Text = String.Format("{0:C}", Double.Parse(price))
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Checks the quantity against the maximum, writes the bin through MachineBinBus.SaveBin and
    ''' clears the selection. SaveChangesToLastBin also calls it.
    ''' </summary>
    Private Sub SaveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBtn.Click

        log.Debug(MethodInfo.GetCurrentMethod.Name)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try

            Dim filter As String = String.Format("MachineNo = {0} AND Bin = {1}", currentMachineNo, BinValueLbl.Text)
            ' Select(...)(0) throws when the bin has no row or BinValueLbl is "###". The outer
            ' Catch then shows the error.
            Dim row As PRIDALINDataSet.MachineBinsRow = pridalinDSSingleton.PRIDALINDataSet.MachineBins.Select(filter)(0)

            ' An empty quantity box makes Convert.ToInt32 throw, which also ends in the Catch.
            Dim currentQty As Integer = Convert.ToInt32(QtyValueTB.Text)
            Dim maxQty As Integer = Convert.ToInt32(MaxQtyTB.Text)
            ' The quantity must lie between 0 and maxQty. With a maximum of 10, 10 is accepted and
            ' 11 shows the invalid-quantity message.
            If currentQty >= 0 And currentQty <= maxQty Then

                ' A bin set to the empty product is saved with quantity 0, whatever was typed.
                If ProductPartNoCB.SelectedValue = emptyProductNo Then
                    QtyValueTB.Text = 0
                    currentQty = 0
                End If

                Dim machineBinBus As New MachineBinBus

                ' An empty group selection becomes 0 through CInt.
                machineBinBus.SaveBin(Me.currentMachineNo, _
                    Convert.ToInt32(BinValueLbl.Text), _
                    Convert.ToInt32(ProductPartNoCB.SelectedValue), _
                    currentQty, _
                    Convert.ToInt32(MinQtyTB.Text), _
                    maxQty, _
                    GroupVendCB.Checked, _
                    LimitVendingCB.Checked, _
                    CInt(GroupCB.SelectedValue), _
                    Convert.ToInt32(ItemPerDayTB.Text), _
                    Convert.ToInt32(ItemPerWeekTB.Text))

                ' Clearing the fields also sets lastBin to Nothing, which SelectBin relies on
                ' after a prompted save.
                ResetBinInformation()
                binModified = False

                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show("Save complete.", "Save", MessageBoxButtons.OK)

            Else
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Dim msg = "Please enter a valid quantity."
                MessageBox.Show(msg, "Invalid Entry", MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show("Save failed with the error below:" & vbCrLf & ex.Message, "Save", MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Saves any pending edit, then sends the configuration and the inventory for the current
    ''' machine through S3_Client. Both are sent even when the first fails, and any result other
    ''' than "Good" is shown as an error.
    ''' </summary>
    Private Sub SendConfigurationBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendConfigurationBtn.Click

        Dim configRet_Send As String = "Good"
        Dim invenRet_Send As String = "Good"

        log.Debug(MethodInfo.GetCurrentMethod.Name)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'saves any changes to last selected bin
        SaveChangesToLastBin()

        Dim s3Client As New S3_Client

        log.DebugFormat("sending configuration to machineNo = {0}", currentMachineNo)
        configRet_Send = s3Client.Send_Configuration(Me.currentMachineNo)

        log.DebugFormat("sending inventory to machineNo = {0}", currentMachineNo)
        invenRet_Send = s3Client.Send_Inventory(Me.currentMachineNo)

        MachineCB.SelectedValue = currentMachineNo

        System.Windows.Forms.Cursor.Current = Cursors.Default
        If configRet_Send <> "Good" Then
            MessageBox.Show("Send Configuration failed with the error below:" & vbCrLf & configRet_Send, "Send Configuration", MessageBoxButtons.OK)
        Else
            MessageBox.Show("Complete.", "Send Configuration", MessageBoxButtons.OK)
        End If
        If invenRet_Send <> "Good" Then
            MessageBox.Show("Send Inventory failed with the error below:" & vbCrLf & invenRet_Send, "Send Inventory", MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Each edit field marks the bin as changed on any key press, so SaveChangesToLastBin will
    ''' prompt.
    ''' </summary>
    Private Sub CurrentBinQtyTB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtyValueTB.KeyPress

        Me.binModified = True

    End Sub

    Private Sub MinBinQtyTB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MinQtyTB.KeyPress

        Me.binModified = True

    End Sub

    Private Sub MaxQtyTB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaxQtyTB.KeyPress

        Me.binModified = True

    End Sub

    Private Sub ProductPartNoCB_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductPartNoCB.SelectionChangeCommitted

        Me.binModified = True

    End Sub

    Private Sub ItemPerDay_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemPerDayTB.KeyPress

        Me.binModified = True

    End Sub

    Private Sub ItemPerWeek_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemPerWeekTB.KeyPress

        Me.binModified = True

    End Sub

    ''' <summary>
    ''' If the field is left empty, a message is shown and focus returns to the field.
    ''' </summary>
    Private Sub ItemPerWeek_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemPerWeekTB.Leave

        If Len(ItemPerWeekTB.Text) = 0 Then
            MessageBox.Show("items/week cannot be empty.  Please use a number from 0 to 9999.", "Invalid Entry", MessageBoxButtons.OK)
            ItemPerWeekTB.Focus()
        End If

    End Sub

    Private Sub ItemPerDay_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemPerDayTB.Leave

        If Len(ItemPerDayTB.Text) = 0 Then
            MessageBox.Show("items/day cannot be empty.  Please use a number from 0 to 9999.", "Invalid Entry", MessageBoxButtons.OK)
            ItemPerDayTB.Focus()
        End If

    End Sub

    Private Sub GroupCB_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCB.SelectionChangeCommitted

        Me.binModified = True

    End Sub


    ''' <summary>
    ''' Opens the products form modally.
    ''' </summary>
    Private Sub ProductMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ProductMenuStrip.ItemClicked

        frmProducts.ShowDialog()

    End Sub

    ''' <summary>
    ''' The Click handler marks a change only for user clicks. CheckedChanged also runs when
    ''' BinPnl_Click loads the value, and it only updates which controls are enabled.
    ''' </summary>
    Private Sub GroupVendCB_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupVendCB.Click

        Me.binModified = True

    End Sub

    Private Sub LimitVendingCB_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimitVendingCB.Click

        Me.binModified = True

    End Sub

    ''' <summary>
    ''' Unchecking group vending clears and disables the group choice, so SaveBtn_Click then sends
    ''' the group as 0.
    ''' </summary>
    Private Sub GroupVendCB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupVendCB.CheckedChanged

        If GroupVendCB.Checked = True Then
            GroupCB.Enabled = True
        Else
            GroupCB.SelectedItem = Nothing
            GroupCB.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Unchecking limit vending forces both limits to 0 and disables them.
    ''' </summary>
    Private Sub LimitVendingCB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LimitVendingCB.CheckedChanged

        If LimitVendingCB.Checked = True Then
            ItemPerDayTB.Enabled = True
            ItemPerWeekTB.Enabled = True
        Else
            ItemPerDayTB.Text = 0
            ItemPerDayTB.Enabled = False
            ItemPerWeekTB.Text = 0
            ItemPerWeekTB.Enabled = False
        End If

    End Sub

#End Region

End Class
