<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMachineBins
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMachineBins))
        Me.KeeperGB = New System.Windows.Forms.GroupBox
        Me.KribCompanionCB = New System.Windows.Forms.ComboBox
        Me.KribCompanionLabel = New System.Windows.Forms.Label
        Me.BinInfoPnl = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ItemPerWeekTB = New System.Windows.Forms.MaskedTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DeleteCompanionBtn = New System.Windows.Forms.Button
        Me.AddCompanionBtn = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DeleteModuleBtn = New System.Windows.Forms.Button
        Me.AddModuleBtn = New System.Windows.Forms.Button
        Me.ItemPerDayTB = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LimitVendingCB = New System.Windows.Forms.CheckBox
        Me.GroupCB = New System.Windows.Forms.ComboBox
        Me.GroupVendCB = New System.Windows.Forms.CheckBox
        Me.SendConfigurationBtn = New System.Windows.Forms.Button
        Me.MaxQtyLbl = New System.Windows.Forms.Label
        Me.MaxQtyTB = New System.Windows.Forms.MaskedTextBox
        Me.LegendLbl = New System.Windows.Forms.Label
        Me.RedLbl = New System.Windows.Forms.Label
        Me.MinQtyTB = New System.Windows.Forms.MaskedTextBox
        Me.GrayLbl = New System.Windows.Forms.Label
        Me.MinQtyLbl = New System.Windows.Forms.Label
        Me.YellowLbl = New System.Windows.Forms.Label
        Me.MachineValueLbl = New System.Windows.Forms.Label
        Me.GreenLbl = New System.Windows.Forms.Label
        Me.MachineLbl = New System.Windows.Forms.Label
        Me.RedPnl = New System.Windows.Forms.Panel
        Me.SaveBtn = New System.Windows.Forms.Button
        Me.GrayPnl = New System.Windows.Forms.Panel
        Me.QtyValueTB = New System.Windows.Forms.MaskedTextBox
        Me.YellowPnl = New System.Windows.Forms.Panel
        Me.ProductDescriptionTB = New System.Windows.Forms.TextBox
        Me.GreenPnl = New System.Windows.Forms.Panel
        Me.ProductPartNoCB = New System.Windows.Forms.ComboBox
        Me.ProductMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ProductMgrMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActPriceLbl = New System.Windows.Forms.Label
        Me.BinValueLbl = New System.Windows.Forms.Label
        Me.BinLbl = New System.Windows.Forms.Label
        Me.BinInfoLbl = New System.Windows.Forms.Label
        Me.ProdLbl = New System.Windows.Forms.Label
        Me.ProdDescLbl = New System.Windows.Forms.Label
        Me.QtyLbl = New System.Windows.Forms.Label
        Me.PriceLbl = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MachineCB = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BinInfoPnl.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ProductMenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KeeperGB
        '
        Me.KeeperGB.BackColor = System.Drawing.Color.LightSteelBlue
        Me.KeeperGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeeperGB.Location = New System.Drawing.Point(16, 53)
        Me.KeeperGB.Name = "KeeperGB"
        Me.KeeperGB.Size = New System.Drawing.Size(457, 335)
        Me.KeeperGB.TabIndex = 0
        Me.KeeperGB.TabStop = False
        Me.KeeperGB.Text = "Keeper"
        '
        'KribCompanionCB
        '
        Me.KribCompanionCB.Location = New System.Drawing.Point(596, 23)
        Me.KribCompanionCB.Name = "KribCompanionCB"
        Me.KribCompanionCB.Size = New System.Drawing.Size(180, 21)
        Me.KribCompanionCB.TabIndex = 17
        '
        'KribCompanionLabel
        '
        Me.KribCompanionLabel.AutoSize = True
        Me.KribCompanionLabel.Location = New System.Drawing.Point(496, 26)
        Me.KribCompanionLabel.Name = "KribCompanionLabel"
        Me.KribCompanionLabel.Size = New System.Drawing.Size(94, 13)
        Me.KribCompanionLabel.TabIndex = 80
        Me.KribCompanionLabel.Text = "Krib Companion #:"
        '
        'BinInfoPnl
        '
        Me.BinInfoPnl.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BinInfoPnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BinInfoPnl.Controls.Add(Me.Label7)
        Me.BinInfoPnl.Controls.Add(Me.Label6)
        Me.BinInfoPnl.Controls.Add(Me.Label5)
        Me.BinInfoPnl.Controls.Add(Me.ItemPerWeekTB)
        Me.BinInfoPnl.Controls.Add(Me.Label4)
        Me.BinInfoPnl.Controls.Add(Me.GroupBox2)
        Me.BinInfoPnl.Controls.Add(Me.GroupBox1)
        Me.BinInfoPnl.Controls.Add(Me.ItemPerDayTB)
        Me.BinInfoPnl.Controls.Add(Me.Label3)
        Me.BinInfoPnl.Controls.Add(Me.LimitVendingCB)
        Me.BinInfoPnl.Controls.Add(Me.GroupCB)
        Me.BinInfoPnl.Controls.Add(Me.GroupVendCB)
        Me.BinInfoPnl.Controls.Add(Me.SendConfigurationBtn)
        Me.BinInfoPnl.Controls.Add(Me.MaxQtyLbl)
        Me.BinInfoPnl.Controls.Add(Me.MaxQtyTB)
        Me.BinInfoPnl.Controls.Add(Me.LegendLbl)
        Me.BinInfoPnl.Controls.Add(Me.RedLbl)
        Me.BinInfoPnl.Controls.Add(Me.MinQtyTB)
        Me.BinInfoPnl.Controls.Add(Me.GrayLbl)
        Me.BinInfoPnl.Controls.Add(Me.MinQtyLbl)
        Me.BinInfoPnl.Controls.Add(Me.YellowLbl)
        Me.BinInfoPnl.Controls.Add(Me.MachineValueLbl)
        Me.BinInfoPnl.Controls.Add(Me.GreenLbl)
        Me.BinInfoPnl.Controls.Add(Me.MachineLbl)
        Me.BinInfoPnl.Controls.Add(Me.RedPnl)
        Me.BinInfoPnl.Controls.Add(Me.SaveBtn)
        Me.BinInfoPnl.Controls.Add(Me.GrayPnl)
        Me.BinInfoPnl.Controls.Add(Me.QtyValueTB)
        Me.BinInfoPnl.Controls.Add(Me.YellowPnl)
        Me.BinInfoPnl.Controls.Add(Me.ProductDescriptionTB)
        Me.BinInfoPnl.Controls.Add(Me.GreenPnl)
        Me.BinInfoPnl.Controls.Add(Me.ProductPartNoCB)
        Me.BinInfoPnl.Controls.Add(Me.ActPriceLbl)
        Me.BinInfoPnl.Controls.Add(Me.BinValueLbl)
        Me.BinInfoPnl.Controls.Add(Me.BinLbl)
        Me.BinInfoPnl.Controls.Add(Me.BinInfoLbl)
        Me.BinInfoPnl.Controls.Add(Me.ProdLbl)
        Me.BinInfoPnl.Controls.Add(Me.ProdDescLbl)
        Me.BinInfoPnl.Controls.Add(Me.QtyLbl)
        Me.BinInfoPnl.Controls.Add(Me.PriceLbl)
        Me.BinInfoPnl.Location = New System.Drawing.Point(16, 394)
        Me.BinInfoPnl.Name = "BinInfoPnl"
        Me.BinInfoPnl.Size = New System.Drawing.Size(457, 282)
        Me.BinInfoPnl.TabIndex = 78
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(222, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "*"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(221, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "*"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(186, 261)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 13)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "* 0 means not limited."
        '
        'ItemPerWeekTB
        '
        Me.ItemPerWeekTB.Location = New System.Drawing.Point(181, 238)
        Me.ItemPerWeekTB.Mask = "9999"
        Me.ItemPerWeekTB.Name = "ItemPerWeekTB"
        Me.ItemPerWeekTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ItemPerWeekTB.Size = New System.Drawing.Size(42, 20)
        Me.ItemPerWeekTB.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(229, 241)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "items/week"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DeleteCompanionBtn)
        Me.GroupBox2.Controls.Add(Me.AddCompanionBtn)
        Me.GroupBox2.Location = New System.Drawing.Point(330, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(116, 42)
        Me.GroupBox2.TabIndex = 103
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Krib Companion"
        Me.GroupBox2.Visible = False
        '
        'DeleteCompanionBtn
        '
        Me.DeleteCompanionBtn.Location = New System.Drawing.Point(62, 16)
        Me.DeleteCompanionBtn.Name = "DeleteCompanionBtn"
        Me.DeleteCompanionBtn.Size = New System.Drawing.Size(50, 23)
        Me.DeleteCompanionBtn.TabIndex = 14
        Me.DeleteCompanionBtn.Text = "Delete"
        Me.DeleteCompanionBtn.UseVisualStyleBackColor = True
        Me.DeleteCompanionBtn.Visible = False
        '
        'AddCompanionBtn
        '
        Me.AddCompanionBtn.Location = New System.Drawing.Point(6, 16)
        Me.AddCompanionBtn.Name = "AddCompanionBtn"
        Me.AddCompanionBtn.Size = New System.Drawing.Size(50, 23)
        Me.AddCompanionBtn.TabIndex = 13
        Me.AddCompanionBtn.Text = "Add"
        Me.AddCompanionBtn.UseVisualStyleBackColor = True
        Me.AddCompanionBtn.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DeleteModuleBtn)
        Me.GroupBox1.Controls.Add(Me.AddModuleBtn)
        Me.GroupBox1.Location = New System.Drawing.Point(328, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(116, 42)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Drawer Module"
        '
        'DeleteModuleBtn
        '
        Me.DeleteModuleBtn.Location = New System.Drawing.Point(62, 16)
        Me.DeleteModuleBtn.Name = "DeleteModuleBtn"
        Me.DeleteModuleBtn.Size = New System.Drawing.Size(50, 23)
        Me.DeleteModuleBtn.TabIndex = 16
        Me.DeleteModuleBtn.Text = "Delete"
        Me.DeleteModuleBtn.UseVisualStyleBackColor = True
        '
        'AddModuleBtn
        '
        Me.AddModuleBtn.Location = New System.Drawing.Point(6, 16)
        Me.AddModuleBtn.Name = "AddModuleBtn"
        Me.AddModuleBtn.Size = New System.Drawing.Size(50, 23)
        Me.AddModuleBtn.TabIndex = 15
        Me.AddModuleBtn.Text = "Add"
        Me.AddModuleBtn.UseVisualStyleBackColor = True
        '
        'ItemPerDayTB
        '
        Me.ItemPerDayTB.Location = New System.Drawing.Point(181, 216)
        Me.ItemPerDayTB.Mask = "9999"
        Me.ItemPerDayTB.Name = "ItemPerDayTB"
        Me.ItemPerDayTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ItemPerDayTB.Size = New System.Drawing.Size(42, 20)
        Me.ItemPerDayTB.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(229, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "items/day"
        '
        'LimitVendingCB
        '
        Me.LimitVendingCB.AutoSize = True
        Me.LimitVendingCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitVendingCB.Location = New System.Drawing.Point(181, 195)
        Me.LimitVendingCB.Name = "LimitVendingCB"
        Me.LimitVendingCB.Size = New System.Drawing.Size(102, 17)
        Me.LimitVendingCB.TabIndex = 9
        Me.LimitVendingCB.Text = "Limit Vending"
        Me.LimitVendingCB.UseVisualStyleBackColor = True
        '
        'GroupCB
        '
        Me.GroupCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupCB.FormattingEnabled = True
        Me.GroupCB.Location = New System.Drawing.Point(181, 163)
        Me.GroupCB.Name = "GroupCB"
        Me.GroupCB.Size = New System.Drawing.Size(121, 21)
        Me.GroupCB.TabIndex = 8
        '
        'GroupVendCB
        '
        Me.GroupVendCB.AutoSize = True
        Me.GroupVendCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupVendCB.Location = New System.Drawing.Point(181, 142)
        Me.GroupVendCB.Name = "GroupVendCB"
        Me.GroupVendCB.Size = New System.Drawing.Size(110, 17)
        Me.GroupVendCB.TabIndex = 7
        Me.GroupVendCB.Text = "Group Vending"
        Me.GroupVendCB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GroupVendCB.UseVisualStyleBackColor = True
        '
        'SendConfigurationBtn
        '
        Me.SendConfigurationBtn.Location = New System.Drawing.Point(331, 111)
        Me.SendConfigurationBtn.Name = "SendConfigurationBtn"
        Me.SendConfigurationBtn.Size = New System.Drawing.Size(110, 23)
        Me.SendConfigurationBtn.TabIndex = 17
        Me.SendConfigurationBtn.Text = "Send Configuration"
        Me.SendConfigurationBtn.UseVisualStyleBackColor = True
        '
        'MaxQtyLbl
        '
        Me.MaxQtyLbl.AutoSize = True
        Me.MaxQtyLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxQtyLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaxQtyLbl.Location = New System.Drawing.Point(43, 219)
        Me.MaxQtyLbl.Name = "MaxQtyLbl"
        Me.MaxQtyLbl.Size = New System.Drawing.Size(57, 13)
        Me.MaxQtyLbl.TabIndex = 93
        Me.MaxQtyLbl.Text = "Max Qty:"
        '
        'MaxQtyTB
        '
        Me.MaxQtyTB.Location = New System.Drawing.Point(106, 216)
        Me.MaxQtyTB.Mask = "9999"
        Me.MaxQtyTB.Name = "MaxQtyTB"
        Me.MaxQtyTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaxQtyTB.Size = New System.Drawing.Size(48, 20)
        Me.MaxQtyTB.TabIndex = 6
        '
        'LegendLbl
        '
        Me.LegendLbl.AutoSize = True
        Me.LegendLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LegendLbl.Location = New System.Drawing.Point(339, 142)
        Me.LegendLbl.Name = "LegendLbl"
        Me.LegendLbl.Size = New System.Drawing.Size(53, 13)
        Me.LegendLbl.TabIndex = 91
        Me.LegendLbl.Text = "Legend:"
        '
        'RedLbl
        '
        Me.RedLbl.AutoSize = True
        Me.RedLbl.Location = New System.Drawing.Point(363, 221)
        Me.RedLbl.Name = "RedLbl"
        Me.RedLbl.Size = New System.Drawing.Size(67, 13)
        Me.RedLbl.TabIndex = 90
        Me.RedLbl.Text = "Selected Bin"
        '
        'MinQtyTB
        '
        Me.MinQtyTB.Location = New System.Drawing.Point(106, 190)
        Me.MinQtyTB.Mask = "9999"
        Me.MinQtyTB.Name = "MinQtyTB"
        Me.MinQtyTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MinQtyTB.Size = New System.Drawing.Size(48, 20)
        Me.MinQtyTB.TabIndex = 5
        '
        'GrayLbl
        '
        Me.GrayLbl.AutoSize = True
        Me.GrayLbl.Location = New System.Drawing.Point(363, 201)
        Me.GrayLbl.Name = "GrayLbl"
        Me.GrayLbl.Size = New System.Drawing.Size(83, 13)
        Me.GrayLbl.TabIndex = 89
        Me.GrayLbl.Text = "Inventory Empty"
        '
        'MinQtyLbl
        '
        Me.MinQtyLbl.AutoSize = True
        Me.MinQtyLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinQtyLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MinQtyLbl.Location = New System.Drawing.Point(46, 193)
        Me.MinQtyLbl.Name = "MinQtyLbl"
        Me.MinQtyLbl.Size = New System.Drawing.Size(54, 13)
        Me.MinQtyLbl.TabIndex = 26
        Me.MinQtyLbl.Text = "Min Qty:"
        '
        'YellowLbl
        '
        Me.YellowLbl.AutoSize = True
        Me.YellowLbl.Location = New System.Drawing.Point(363, 181)
        Me.YellowLbl.Name = "YellowLbl"
        Me.YellowLbl.Size = New System.Drawing.Size(74, 13)
        Me.YellowLbl.TabIndex = 88
        Me.YellowLbl.Text = "Inventory Low"
        '
        'MachineValueLbl
        '
        Me.MachineValueLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MachineValueLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MachineValueLbl.Location = New System.Drawing.Point(106, 26)
        Me.MachineValueLbl.Name = "MachineValueLbl"
        Me.MachineValueLbl.Size = New System.Drawing.Size(128, 13)
        Me.MachineValueLbl.TabIndex = 25
        Me.MachineValueLbl.Text = "###"
        '
        'GreenLbl
        '
        Me.GreenLbl.AutoSize = True
        Me.GreenLbl.Location = New System.Drawing.Point(363, 161)
        Me.GreenLbl.Name = "GreenLbl"
        Me.GreenLbl.Size = New System.Drawing.Size(69, 13)
        Me.GreenLbl.TabIndex = 87
        Me.GreenLbl.Text = "Inventory OK"
        '
        'MachineLbl
        '
        Me.MachineLbl.AutoSize = True
        Me.MachineLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MachineLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MachineLbl.Location = New System.Drawing.Point(41, 26)
        Me.MachineLbl.Name = "MachineLbl"
        Me.MachineLbl.Size = New System.Drawing.Size(59, 13)
        Me.MachineLbl.TabIndex = 24
        Me.MachineLbl.Text = "Machine:"
        '
        'RedPnl
        '
        Me.RedPnl.BackColor = System.Drawing.Color.Red
        Me.RedPnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RedPnl.Location = New System.Drawing.Point(342, 220)
        Me.RedPnl.Name = "RedPnl"
        Me.RedPnl.Size = New System.Drawing.Size(15, 15)
        Me.RedPnl.TabIndex = 86
        '
        'SaveBtn
        '
        Me.SaveBtn.Location = New System.Drawing.Point(240, 5)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(50, 23)
        Me.SaveBtn.TabIndex = 12
        Me.SaveBtn.Text = "Save"
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'GrayPnl
        '
        Me.GrayPnl.BackColor = System.Drawing.Color.LightGray
        Me.GrayPnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GrayPnl.Location = New System.Drawing.Point(342, 200)
        Me.GrayPnl.Name = "GrayPnl"
        Me.GrayPnl.Size = New System.Drawing.Size(15, 15)
        Me.GrayPnl.TabIndex = 85
        '
        'QtyValueTB
        '
        Me.QtyValueTB.Location = New System.Drawing.Point(106, 164)
        Me.QtyValueTB.Mask = "9999"
        Me.QtyValueTB.Name = "QtyValueTB"
        Me.QtyValueTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.QtyValueTB.Size = New System.Drawing.Size(48, 20)
        Me.QtyValueTB.TabIndex = 4
        '
        'YellowPnl
        '
        Me.YellowPnl.BackColor = System.Drawing.Color.Yellow
        Me.YellowPnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.YellowPnl.Location = New System.Drawing.Point(342, 180)
        Me.YellowPnl.Name = "YellowPnl"
        Me.YellowPnl.Size = New System.Drawing.Size(15, 15)
        Me.YellowPnl.TabIndex = 84
        '
        'ProductDescriptionTB
        '
        Me.ProductDescriptionTB.Location = New System.Drawing.Point(76, 96)
        Me.ProductDescriptionTB.Multiline = True
        Me.ProductDescriptionTB.Name = "ProductDescriptionTB"
        Me.ProductDescriptionTB.ReadOnly = True
        Me.ProductDescriptionTB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTB.Size = New System.Drawing.Size(214, 39)
        Me.ProductDescriptionTB.TabIndex = 3
        '
        'GreenPnl
        '
        Me.GreenPnl.BackColor = System.Drawing.Color.Green
        Me.GreenPnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GreenPnl.Location = New System.Drawing.Point(342, 160)
        Me.GreenPnl.Name = "GreenPnl"
        Me.GreenPnl.Size = New System.Drawing.Size(15, 15)
        Me.GreenPnl.TabIndex = 83
        '
        'ProductPartNoCB
        '
        Me.ProductPartNoCB.ContextMenuStrip = Me.ProductMenuStrip
        Me.ProductPartNoCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductPartNoCB.Location = New System.Drawing.Point(76, 67)
        Me.ProductPartNoCB.Name = "ProductPartNoCB"
        Me.ProductPartNoCB.Size = New System.Drawing.Size(214, 21)
        Me.ProductPartNoCB.TabIndex = 2
        '
        'ProductMenuStrip
        '
        Me.ProductMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductMgrMenuItem})
        Me.ProductMenuStrip.Name = "ProductMenuStrip"
        Me.ProductMenuStrip.Size = New System.Drawing.Size(167, 26)
        '
        'ProductMgrMenuItem
        '
        Me.ProductMgrMenuItem.Name = "ProductMgrMenuItem"
        Me.ProductMgrMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ProductMgrMenuItem.Text = "Product Manager"
        '
        'ActPriceLbl
        '
        Me.ActPriceLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActPriceLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActPriceLbl.Location = New System.Drawing.Point(105, 142)
        Me.ActPriceLbl.Name = "ActPriceLbl"
        Me.ActPriceLbl.Size = New System.Drawing.Size(70, 13)
        Me.ActPriceLbl.TabIndex = 16
        Me.ActPriceLbl.Text = "###"
        '
        'BinValueLbl
        '
        Me.BinValueLbl.AutoSize = True
        Me.BinValueLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BinValueLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BinValueLbl.Location = New System.Drawing.Point(106, 48)
        Me.BinValueLbl.Name = "BinValueLbl"
        Me.BinValueLbl.Size = New System.Drawing.Size(31, 13)
        Me.BinValueLbl.TabIndex = 2
        Me.BinValueLbl.Text = "###"
        '
        'BinLbl
        '
        Me.BinLbl.AutoSize = True
        Me.BinLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BinLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BinLbl.Location = New System.Drawing.Point(47, 48)
        Me.BinLbl.Name = "BinLbl"
        Me.BinLbl.Size = New System.Drawing.Size(53, 13)
        Me.BinLbl.TabIndex = 1
        Me.BinLbl.Text = "Bin No.:"
        '
        'BinInfoLbl
        '
        Me.BinInfoLbl.AutoSize = True
        Me.BinInfoLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BinInfoLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BinInfoLbl.Location = New System.Drawing.Point(3, 5)
        Me.BinInfoLbl.Name = "BinInfoLbl"
        Me.BinInfoLbl.Size = New System.Drawing.Size(96, 13)
        Me.BinInfoLbl.TabIndex = 0
        Me.BinInfoLbl.Text = "Bin Information:"
        '
        'ProdLbl
        '
        Me.ProdLbl.AutoSize = True
        Me.ProdLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProdLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProdLbl.Location = New System.Drawing.Point(20, 71)
        Me.ProdLbl.Name = "ProdLbl"
        Me.ProdLbl.Size = New System.Drawing.Size(58, 13)
        Me.ProdLbl.TabIndex = 5
        Me.ProdLbl.Text = "Part No.:"
        '
        'ProdDescLbl
        '
        Me.ProdDescLbl.AutoSize = True
        Me.ProdDescLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProdDescLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProdDescLbl.Location = New System.Drawing.Point(3, 99)
        Me.ProdDescLbl.Name = "ProdDescLbl"
        Me.ProdDescLbl.Size = New System.Drawing.Size(75, 13)
        Me.ProdDescLbl.TabIndex = 17
        Me.ProdDescLbl.Text = "Description:"
        '
        'QtyLbl
        '
        Me.QtyLbl.AutoSize = True
        Me.QtyLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QtyLbl.Location = New System.Drawing.Point(3, 167)
        Me.QtyLbl.Name = "QtyLbl"
        Me.QtyLbl.Size = New System.Drawing.Size(97, 13)
        Me.QtyLbl.TabIndex = 7
        Me.QtyLbl.Text = "Current Bin Qty:"
        '
        'PriceLbl
        '
        Me.PriceLbl.AutoSize = True
        Me.PriceLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PriceLbl.Location = New System.Drawing.Point(12, 142)
        Me.PriceLbl.Name = "PriceLbl"
        Me.PriceLbl.Size = New System.Drawing.Size(88, 13)
        Me.PriceLbl.TabIndex = 15
        Me.PriceLbl.Text = "Product Price:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 20)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Machine Bins Manager"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 682)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(780, 53)
        Me.Panel1.TabIndex = 45
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(343, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 46)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MachineCB
        '
        Me.MachineCB.Location = New System.Drawing.Point(293, 26)
        Me.MachineCB.Name = "MachineCB"
        Me.MachineCB.Size = New System.Drawing.Size(180, 21)
        Me.MachineCB.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Machine:"
        '
        'frmMachineBins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(780, 735)
        Me.Controls.Add(Me.KribCompanionCB)
        Me.Controls.Add(Me.KribCompanionLabel)
        Me.Controls.Add(Me.BinInfoPnl)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MachineCB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.KeeperGB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMachineBins"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PRIDALIN Keeper Care System"
        Me.BinInfoPnl.ResumeLayout(False)
        Me.BinInfoPnl.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ProductMenuStrip.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KeeperGB As System.Windows.Forms.GroupBox
    Friend WithEvents BinInfoPnl As System.Windows.Forms.Panel
    Friend WithEvents BinInfoLbl As System.Windows.Forms.Label
    Friend WithEvents BinValueLbl As System.Windows.Forms.Label
    Friend WithEvents BinLbl As System.Windows.Forms.Label
    Friend WithEvents ProdLbl As System.Windows.Forms.Label
    Friend WithEvents QtyLbl As System.Windows.Forms.Label
    Friend WithEvents ActPriceLbl As System.Windows.Forms.Label
    Friend WithEvents PriceLbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProdDescLbl As System.Windows.Forms.Label
    Friend WithEvents DeleteModuleBtn As System.Windows.Forms.Button
    Friend WithEvents AddModuleBtn As System.Windows.Forms.Button
    Friend WithEvents MachineCB As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProductPartNoCB As System.Windows.Forms.ComboBox
    Friend WithEvents ProductDescriptionTB As System.Windows.Forms.TextBox
    Friend WithEvents QtyValueTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SaveBtn As System.Windows.Forms.Button
    Friend WithEvents MachineLbl As System.Windows.Forms.Label
    Friend WithEvents MachineValueLbl As System.Windows.Forms.Label
    Friend WithEvents GreenPnl As System.Windows.Forms.Panel
    Friend WithEvents LegendLbl As System.Windows.Forms.Label
    Friend WithEvents RedLbl As System.Windows.Forms.Label
    Friend WithEvents GrayLbl As System.Windows.Forms.Label
    Friend WithEvents YellowLbl As System.Windows.Forms.Label
    Friend WithEvents GreenLbl As System.Windows.Forms.Label
    Friend WithEvents RedPnl As System.Windows.Forms.Panel
    Friend WithEvents GrayPnl As System.Windows.Forms.Panel
    Friend WithEvents YellowPnl As System.Windows.Forms.Panel
    Friend WithEvents ProductMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ProductMgrMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinQtyTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MinQtyLbl As System.Windows.Forms.Label
    Friend WithEvents MaxQtyLbl As System.Windows.Forms.Label
    Friend WithEvents MaxQtyTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SendConfigurationBtn As System.Windows.Forms.Button
    Friend WithEvents LimitVendingCB As System.Windows.Forms.CheckBox
    Friend WithEvents GroupCB As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ItemPerDayTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DeleteCompanionBtn As System.Windows.Forms.Button
    Friend WithEvents AddCompanionBtn As System.Windows.Forms.Button
    Friend WithEvents KribCompanionCB As System.Windows.Forms.ComboBox
    Friend WithEvents KribCompanionLabel As System.Windows.Forms.Label
    Friend WithEvents GroupVendCB As System.Windows.Forms.CheckBox
    Friend WithEvents ItemPerWeekTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
