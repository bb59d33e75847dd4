<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ReportsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaintenanceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrationMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.MachineBinsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.CardsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.KitsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductVendingLimitsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.MachinesMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocationsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCardsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMachineBinsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportProductVendingLimitsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportProductsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportUsersMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportVendorsMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportsMenu, Me.MaintenanceMenu, Me.AdministrationMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(484, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'ReportsMenu
        '
        Me.ReportsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportsMI})
        Me.ReportsMenu.Name = "ReportsMenu"
        Me.ReportsMenu.Tag = "Reports"
        Me.ReportsMenu.Text = "&Reports"
        '
        'ReportsMI
        '
        Me.ReportsMI.Name = "ReportsMI"
        Me.ReportsMI.Text = "Reports"
        '
        'MaintenanceMenu
        '
        Me.MaintenanceMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MachineBinsMI, Me.ProductsMI, Me.CardsMI, Me.GroupsMI, Me.KitsMI, Me.ProductVendingLimitsMI})
        Me.MaintenanceMenu.Name = "MaintenanceMenu"
        Me.MaintenanceMenu.Tag = "Maintenance"
        Me.MaintenanceMenu.Text = "&Maintenance"
        '
        'MachineBinsMI
        '
        Me.MachineBinsMI.Name = "MachineBinsMI"
        Me.MachineBinsMI.Text = "Machine Bins"
        '
        'ProductsMI
        '
        Me.ProductsMI.Name = "ProductsMI"
        Me.ProductsMI.Text = "Products"
        '
        'CardsMI
        '
        Me.CardsMI.Name = "CardsMI"
        Me.CardsMI.Text = "Cards"
        '
        'GroupsMI
        '
        Me.GroupsMI.Name = "GroupsMI"
        Me.GroupsMI.Text = "Groups"
        '
        'KitsMI
        '
        Me.KitsMI.Name = "KitsMI"
        Me.KitsMI.Text = "Kits"
        '
        'ProductVendingLimitsMI
        '
        Me.ProductVendingLimitsMI.Name = "ProductVendingLimitsMI"
        Me.ProductVendingLimitsMI.Text = "Product Vending Limits"
        '
        'AdministrationMenu
        '
        Me.AdministrationMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MachinesMI, Me.LocationsMI, Me.ImportCardsMI, Me.ImportMachineBinsMI, Me.ImportProductVendingLimitsMI, Me.ImportProductsMI, Me.ImportUsersMI, Me.ImportVendorsMI})
        Me.AdministrationMenu.Name = "AdministrationMenu"
        Me.AdministrationMenu.Tag = "Administrator"
        Me.AdministrationMenu.Text = "&Administration"
        '
        'MachinesMI
        '
        Me.MachinesMI.Name = "MachinesMI"
        Me.MachinesMI.Text = "Machines"
        '
        'LocationsMI
        '
        Me.LocationsMI.Name = "LocationsMI"
        Me.LocationsMI.Text = "Locations"
        '
        'ImportCardsMI
        '
        Me.ImportCardsMI.Name = "ImportCardsMI"
        Me.ImportCardsMI.Text = "Import Cards"
        '
        'ImportMachineBinsMI
        '
        Me.ImportMachineBinsMI.Name = "ImportMachineBinsMI"
        Me.ImportMachineBinsMI.Text = "Import Machine Bins"
        '
        'ImportProductVendingLimitsMI
        '
        Me.ImportProductVendingLimitsMI.Name = "ImportProductVendingLimitsMI"
        Me.ImportProductVendingLimitsMI.Text = "Import Product Vending Limits"
        '
        'ImportProductsMI
        '
        Me.ImportProductsMI.Name = "ImportProductsMI"
        Me.ImportProductsMI.Text = "Import Products"
        '
        'ImportUsersMI
        '
        Me.ImportUsersMI.Name = "ImportUsersMI"
        Me.ImportUsersMI.Text = "Import Users"
        '
        'ImportVendorsMI
        '
        Me.ImportVendorsMI.Name = "ImportVendorsMI"
        Me.ImportVendorsMI.Text = "Import Vendors"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PRIDALIN Keeper Care System"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ReportsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintenanceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdministrationMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MachineBinsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CardsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KitsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductVendingLimitsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MachinesMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCardsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportMachineBinsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportProductVendingLimitsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportProductsMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportUsersMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportVendorsMI As System.Windows.Forms.ToolStripMenuItem
End Class
