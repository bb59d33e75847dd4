<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditProductVendingLimit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditProductVendingLimit))
        Me.LabelGroupUser = New System.Windows.Forms.Label
        Me.EditBT = New System.Windows.Forms.Button
        Me.CancelBT = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelMachineName = New System.Windows.Forms.Label
        Me.LabelPartNumber = New System.Windows.Forms.Label
        Me.LabelGroup = New System.Windows.Forms.Label
        Me.ProductsCB = New System.Windows.Forms.ComboBox
        Me.MachinesCB = New System.Windows.Forms.ComboBox
        Me.IsGroupGB = New System.Windows.Forms.GroupBox
        Me.GroupUserRB2 = New System.Windows.Forms.RadioButton
        Me.GroupUserRB1 = New System.Windows.Forms.RadioButton
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.GroupCB = New System.Windows.Forms.ComboBox
        Me.UserCB = New System.Windows.Forms.ComboBox
        Me.LabelUser = New System.Windows.Forms.Label
        Me.LabelLimit = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PeriodTypeCB = New System.Windows.Forms.ComboBox
        Me.LimitAmountTB = New System.Windows.Forms.MaskedTextBox
        Me.LimitPeriodTB = New System.Windows.Forms.MaskedTextBox
        Me.ActiveCB = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.IsGroupGB.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelGroupUser
        '
        Me.LabelGroupUser.AutoSize = True
        Me.LabelGroupUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGroupUser.Location = New System.Drawing.Point(20, 159)
        Me.LabelGroupUser.Name = "LabelGroupUser"
        Me.LabelGroupUser.Size = New System.Drawing.Size(103, 17)
        Me.LabelGroupUser.TabIndex = 0
        Me.LabelGroupUser.Text = "Group or User:"
        '
        'EditBT
        '
        Me.EditBT.Location = New System.Drawing.Point(271, 311)
        Me.EditBT.Name = "EditBT"
        Me.EditBT.Size = New System.Drawing.Size(75, 23)
        Me.EditBT.TabIndex = 9
        Me.EditBT.Text = "Update"
        Me.EditBT.UseVisualStyleBackColor = True
        '
        'CancelBT
        '
        Me.CancelBT.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CancelBT.Location = New System.Drawing.Point(352, 311)
        Me.CancelBT.Name = "CancelBT"
        Me.CancelBT.Size = New System.Drawing.Size(75, 23)
        Me.CancelBT.TabIndex = 10
        Me.CancelBT.Text = "Cancel"
        Me.CancelBT.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(178, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 46)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 342)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(453, 62)
        Me.Panel1.TabIndex = 0
        '
        'LabelMachineName
        '
        Me.LabelMachineName.AutoSize = True
        Me.LabelMachineName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMachineName.Location = New System.Drawing.Point(20, 120)
        Me.LabelMachineName.Name = "LabelMachineName"
        Me.LabelMachineName.Size = New System.Drawing.Size(106, 17)
        Me.LabelMachineName.TabIndex = 0
        Me.LabelMachineName.Text = "Machine Name:"
        '
        'LabelPartNumber
        '
        Me.LabelPartNumber.AutoSize = True
        Me.LabelPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPartNumber.Location = New System.Drawing.Point(20, 80)
        Me.LabelPartNumber.Name = "LabelPartNumber"
        Me.LabelPartNumber.Size = New System.Drawing.Size(92, 17)
        Me.LabelPartNumber.TabIndex = 0
        Me.LabelPartNumber.Text = "Part Number:"
        '
        'LabelGroup
        '
        Me.LabelGroup.AutoSize = True
        Me.LabelGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGroup.Location = New System.Drawing.Point(20, 199)
        Me.LabelGroup.Name = "LabelGroup"
        Me.LabelGroup.Size = New System.Drawing.Size(93, 17)
        Me.LabelGroup.TabIndex = 0
        Me.LabelGroup.Text = "Group Name:"
        '
        'ProductsCB
        '
        Me.ProductsCB.Enabled = False
        Me.ProductsCB.FormattingEnabled = True
        Me.ProductsCB.Location = New System.Drawing.Point(166, 80)
        Me.ProductsCB.Name = "ProductsCB"
        Me.ProductsCB.Size = New System.Drawing.Size(261, 21)
        Me.ProductsCB.TabIndex = 1
        '
        'MachinesCB
        '
        Me.MachinesCB.Enabled = False
        Me.MachinesCB.FormattingEnabled = True
        Me.MachinesCB.Location = New System.Drawing.Point(166, 120)
        Me.MachinesCB.Name = "MachinesCB"
        Me.MachinesCB.Size = New System.Drawing.Size(261, 21)
        Me.MachinesCB.TabIndex = 2
        '
        'IsGroupGB
        '
        Me.IsGroupGB.Controls.Add(Me.GroupUserRB2)
        Me.IsGroupGB.Controls.Add(Me.GroupUserRB1)
        Me.IsGroupGB.Location = New System.Drawing.Point(166, 156)
        Me.IsGroupGB.Name = "IsGroupGB"
        Me.IsGroupGB.Size = New System.Drawing.Size(261, 32)
        Me.IsGroupGB.TabIndex = 3
        Me.IsGroupGB.TabStop = False
        '
        'GroupUserRB2
        '
        Me.GroupUserRB2.AutoSize = True
        Me.GroupUserRB2.Location = New System.Drawing.Point(71, 9)
        Me.GroupUserRB2.Name = "GroupUserRB2"
        Me.GroupUserRB2.Size = New System.Drawing.Size(47, 17)
        Me.GroupUserRB2.TabIndex = 3
        Me.GroupUserRB2.Text = "User"
        Me.GroupUserRB2.UseVisualStyleBackColor = True
        '
        'GroupUserRB1
        '
        Me.GroupUserRB1.AutoSize = True
        Me.GroupUserRB1.Checked = True
        Me.GroupUserRB1.Location = New System.Drawing.Point(11, 9)
        Me.GroupUserRB1.Name = "GroupUserRB1"
        Me.GroupUserRB1.Size = New System.Drawing.Size(54, 17)
        Me.GroupUserRB1.TabIndex = 3
        Me.GroupUserRB1.TabStop = True
        Me.GroupUserRB1.Text = "Group"
        Me.GroupUserRB1.UseVisualStyleBackColor = True
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(19, 9)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(264, 20)
        Me.TitleLabel.TabIndex = 18
        Me.TitleLabel.Text = "Edit Product Vending Limit Rule"
        '
        'GroupCB
        '
        Me.GroupCB.Enabled = False
        Me.GroupCB.FormattingEnabled = True
        Me.GroupCB.Location = New System.Drawing.Point(166, 199)
        Me.GroupCB.Name = "GroupCB"
        Me.GroupCB.Size = New System.Drawing.Size(261, 21)
        Me.GroupCB.TabIndex = 4
        '
        'UserCB
        '
        Me.UserCB.Enabled = False
        Me.UserCB.FormattingEnabled = True
        Me.UserCB.Location = New System.Drawing.Point(166, 236)
        Me.UserCB.Name = "UserCB"
        Me.UserCB.Size = New System.Drawing.Size(261, 21)
        Me.UserCB.TabIndex = 5
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser.Location = New System.Drawing.Point(20, 236)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(83, 17)
        Me.LabelUser.TabIndex = 102
        Me.LabelUser.Text = "User Name:"
        '
        'LabelLimit
        '
        Me.LabelLimit.AutoSize = True
        Me.LabelLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLimit.Location = New System.Drawing.Point(20, 275)
        Me.LabelLimit.Name = "LabelLimit"
        Me.LabelLimit.Size = New System.Drawing.Size(41, 17)
        Me.LabelLimit.TabIndex = 104
        Me.LabelLimit.Text = "Limit:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(213, 276)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 17)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "item(s) per"
        '
        'PeriodTypeCB
        '
        Me.PeriodTypeCB.DisplayMember = "D,W,M"
        Me.PeriodTypeCB.FormattingEnabled = True
        Me.PeriodTypeCB.Location = New System.Drawing.Point(341, 274)
        Me.PeriodTypeCB.Name = "PeriodTypeCB"
        Me.PeriodTypeCB.Size = New System.Drawing.Size(86, 21)
        Me.PeriodTypeCB.TabIndex = 8
        '
        'LimitAmountTB
        '
        Me.LimitAmountTB.Location = New System.Drawing.Point(166, 276)
        Me.LimitAmountTB.Mask = "99999"
        Me.LimitAmountTB.Name = "LimitAmountTB"
        Me.LimitAmountTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.LimitAmountTB.Size = New System.Drawing.Size(33, 20)
        Me.LimitAmountTB.TabIndex = 6
        '
        'LimitPeriodTB
        '
        Me.LimitPeriodTB.Location = New System.Drawing.Point(306, 276)
        Me.LimitPeriodTB.Mask = "99"
        Me.LimitPeriodTB.Name = "LimitPeriodTB"
        Me.LimitPeriodTB.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.LimitPeriodTB.Size = New System.Drawing.Size(20, 20)
        Me.LimitPeriodTB.TabIndex = 7
        '
        'ActiveCB
        '
        Me.ActiveCB.Location = New System.Drawing.Point(23, 45)
        Me.ActiveCB.Name = "ActiveCB"
        Me.ActiveCB.Size = New System.Drawing.Size(84, 17)
        Me.ActiveCB.TabIndex = 0
        Me.ActiveCB.Text = "Enable Rule"
        Me.ActiveCB.UseVisualStyleBackColor = True
        '
        'frmEditProductVendingLimit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(453, 404)
        Me.Controls.Add(Me.ActiveCB)
        Me.Controls.Add(Me.LimitPeriodTB)
        Me.Controls.Add(Me.LimitAmountTB)
        Me.Controls.Add(Me.PeriodTypeCB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelLimit)
        Me.Controls.Add(Me.UserCB)
        Me.Controls.Add(Me.LabelUser)
        Me.Controls.Add(Me.GroupCB)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.IsGroupGB)
        Me.Controls.Add(Me.MachinesCB)
        Me.Controls.Add(Me.ProductsCB)
        Me.Controls.Add(Me.LabelGroup)
        Me.Controls.Add(Me.LabelPartNumber)
        Me.Controls.Add(Me.LabelMachineName)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CancelBT)
        Me.Controls.Add(Me.EditBT)
        Me.Controls.Add(Me.LabelGroupUser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditProductVendingLimit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Product Vending Limit"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.IsGroupGB.ResumeLayout(False)
        Me.IsGroupGB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelGroupUser As System.Windows.Forms.Label
    Friend WithEvents EditBT As System.Windows.Forms.Button
    Friend WithEvents CancelBT As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelMachineName As System.Windows.Forms.Label
    Friend WithEvents LabelPartNumber As System.Windows.Forms.Label
    Friend WithEvents LabelGroup As System.Windows.Forms.Label
    Friend WithEvents ProductsCB As System.Windows.Forms.ComboBox
    Friend WithEvents MachinesCB As System.Windows.Forms.ComboBox
    Friend WithEvents IsGroupGB As System.Windows.Forms.GroupBox
    Friend WithEvents GroupUserRB2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupUserRB1 As System.Windows.Forms.RadioButton
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents GroupCB As System.Windows.Forms.ComboBox
    Friend WithEvents UserCB As System.Windows.Forms.ComboBox
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents LabelLimit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PeriodTypeCB As System.Windows.Forms.ComboBox
    Friend WithEvents LimitAmountTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LimitPeriodTB As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ActiveCB As System.Windows.Forms.CheckBox
End Class
