<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportProductVendingLimits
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportProductVendingLimits))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ImportProductVendingLimitsImport = New System.Windows.Forms.Button
        Me.ImportProductVendingLimitsCancel = New System.Windows.Forms.Button
        Me.ImportProductVendingLimitsTextBox = New System.Windows.Forms.TextBox
        Me.ImportProductVendingLimitsBrowse = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Path:"
        '
        'ImportProductVendingLimitsImport
        '
        Me.ImportProductVendingLimitsImport.Location = New System.Drawing.Point(283, 66)
        Me.ImportProductVendingLimitsImport.Name = "ImportProductVendingLimitsImport"
        Me.ImportProductVendingLimitsImport.Size = New System.Drawing.Size(75, 23)
        Me.ImportProductVendingLimitsImport.TabIndex = 1
        Me.ImportProductVendingLimitsImport.Text = "Import"
        Me.ImportProductVendingLimitsImport.UseVisualStyleBackColor = True
        '
        'ImportProductVendingLimitsCancel
        '
        Me.ImportProductVendingLimitsCancel.Location = New System.Drawing.Point(364, 66)
        Me.ImportProductVendingLimitsCancel.Name = "ImportProductVendingLimitsCancel"
        Me.ImportProductVendingLimitsCancel.Size = New System.Drawing.Size(75, 23)
        Me.ImportProductVendingLimitsCancel.TabIndex = 2
        Me.ImportProductVendingLimitsCancel.Text = "Cancel"
        Me.ImportProductVendingLimitsCancel.UseVisualStyleBackColor = True
        '
        'ImportProductVendingLimitsTextBox
        '
        Me.ImportProductVendingLimitsTextBox.Location = New System.Drawing.Point(90, 24)
        Me.ImportProductVendingLimitsTextBox.Name = "ImportProductVendingLimitsTextBox"
        Me.ImportProductVendingLimitsTextBox.ReadOnly = True
        Me.ImportProductVendingLimitsTextBox.Size = New System.Drawing.Size(261, 20)
        Me.ImportProductVendingLimitsTextBox.TabIndex = 3
        '
        'ImportProductVendingLimitsBrowse
        '
        Me.ImportProductVendingLimitsBrowse.Location = New System.Drawing.Point(364, 25)
        Me.ImportProductVendingLimitsBrowse.Name = "ImportProductVendingLimitsBrowse"
        Me.ImportProductVendingLimitsBrowse.Size = New System.Drawing.Size(75, 23)
        Me.ImportProductVendingLimitsBrowse.TabIndex = 4
        Me.ImportProductVendingLimitsBrowse.Text = "Browse"
        Me.ImportProductVendingLimitsBrowse.UseVisualStyleBackColor = True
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
        Me.Panel1.Location = New System.Drawing.Point(0, 102)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(453, 62)
        Me.Panel1.TabIndex = 11
        '
        'frmImportProductVendingLimits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(453, 164)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ImportProductVendingLimitsBrowse)
        Me.Controls.Add(Me.ImportProductVendingLimitsTextBox)
        Me.Controls.Add(Me.ImportProductVendingLimitsCancel)
        Me.Controls.Add(Me.ImportProductVendingLimitsImport)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportProductVendingLimits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Product Vending Limits"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportProductVendingLimitsImport As System.Windows.Forms.Button
    Friend WithEvents ImportProductVendingLimitsCancel As System.Windows.Forms.Button
    Friend WithEvents ImportProductVendingLimitsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImportProductVendingLimitsBrowse As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
