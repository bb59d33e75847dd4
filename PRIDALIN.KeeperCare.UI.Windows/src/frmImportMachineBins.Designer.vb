<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMachineBins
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportMachineBins))
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ImportMachineBinsImport = New System.Windows.Forms.Button()
    Me.ImportMachineBinsCancel = New System.Windows.Forms.Button()
    Me.ImportMachineBinsTextBox = New System.Windows.Forms.TextBox()
    Me.ImportMachineBinsBrowse = New System.Windows.Forms.Button()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Panel1 = New System.Windows.Forms.Panel()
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
    'ImportMachineBinsImport
    '
    Me.ImportMachineBinsImport.Location = New System.Drawing.Point(283, 66)
    Me.ImportMachineBinsImport.Name = "ImportMachineBinsImport"
    Me.ImportMachineBinsImport.Size = New System.Drawing.Size(75, 23)
    Me.ImportMachineBinsImport.TabIndex = 1
    Me.ImportMachineBinsImport.Text = "Import"
    Me.ImportMachineBinsImport.UseVisualStyleBackColor = True
    '
    'ImportMachineBinsCancel
    '
    Me.ImportMachineBinsCancel.Location = New System.Drawing.Point(364, 66)
    Me.ImportMachineBinsCancel.Name = "ImportMachineBinsCancel"
    Me.ImportMachineBinsCancel.Size = New System.Drawing.Size(75, 23)
    Me.ImportMachineBinsCancel.TabIndex = 2
    Me.ImportMachineBinsCancel.Text = "Cancel"
    Me.ImportMachineBinsCancel.UseVisualStyleBackColor = True
    '
    'ImportMachineBinsTextBox
    '
    Me.ImportMachineBinsTextBox.Location = New System.Drawing.Point(90, 24)
    Me.ImportMachineBinsTextBox.Name = "ImportMachineBinsTextBox"
    Me.ImportMachineBinsTextBox.ReadOnly = True
    Me.ImportMachineBinsTextBox.Size = New System.Drawing.Size(261, 20)
    Me.ImportMachineBinsTextBox.TabIndex = 3
    '
    'ImportMachineBinsBrowse
    '
    Me.ImportMachineBinsBrowse.Location = New System.Drawing.Point(364, 25)
    Me.ImportMachineBinsBrowse.Name = "ImportMachineBinsBrowse"
    Me.ImportMachineBinsBrowse.Size = New System.Drawing.Size(75, 23)
    Me.ImportMachineBinsBrowse.TabIndex = 4
    Me.ImportMachineBinsBrowse.Text = "Browse"
    Me.ImportMachineBinsBrowse.UseVisualStyleBackColor = True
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
    'frmImportMachineBins
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightSteelBlue
    Me.ClientSize = New System.Drawing.Size(453, 164)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.ImportMachineBinsBrowse)
    Me.Controls.Add(Me.ImportMachineBinsTextBox)
    Me.Controls.Add(Me.ImportMachineBinsCancel)
    Me.Controls.Add(Me.ImportMachineBinsImport)
    Me.Controls.Add(Me.Label1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmImportMachineBins"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Import Machine Bins"
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ImportMachineBinsImport As System.Windows.Forms.Button
  Friend WithEvents ImportMachineBinsCancel As System.Windows.Forms.Button
  Friend WithEvents ImportMachineBinsTextBox As System.Windows.Forms.TextBox
  Friend WithEvents ImportMachineBinsBrowse As System.Windows.Forms.Button
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
