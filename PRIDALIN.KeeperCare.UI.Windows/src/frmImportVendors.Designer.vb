<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportVendors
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportVendors))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ImportVendorsImport = New System.Windows.Forms.Button
        Me.ImportVendorsCancel = New System.Windows.Forms.Button
        Me.ImportVendorsTextBox = New System.Windows.Forms.TextBox
        Me.ImportVendorsBrowse = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ImportVendorsImport
        '
        Me.ImportVendorsImport.Location = New System.Drawing.Point(283, 66)
        Me.ImportVendorsImport.Name = "ImportVendorsImport"
        Me.ImportVendorsImport.Size = New System.Drawing.Size(75, 23)
        Me.ImportVendorsImport.TabIndex = 1
        Me.ImportVendorsImport.Text = "Import"
        Me.ImportVendorsImport.UseVisualStyleBackColor = True
        '
        'ImportVendorsCancel
        '
        Me.ImportVendorsCancel.Location = New System.Drawing.Point(364, 66)
        Me.ImportVendorsCancel.Name = "ImportVendorsCancel"
        Me.ImportVendorsCancel.Size = New System.Drawing.Size(75, 23)
        Me.ImportVendorsCancel.TabIndex = 2
        Me.ImportVendorsCancel.Text = "Cancel"
        Me.ImportVendorsCancel.UseVisualStyleBackColor = True
        '
        'ImportVendorsTextBox
        '
        Me.ImportVendorsTextBox.Location = New System.Drawing.Point(90, 24)
        Me.ImportVendorsTextBox.Name = "ImportVendorsTextBox"
        Me.ImportVendorsTextBox.ReadOnly = True
        Me.ImportVendorsTextBox.Size = New System.Drawing.Size(261, 20)
        Me.ImportVendorsTextBox.TabIndex = 3
        '
        'ImportVendorsBrowse
        '
        Me.ImportVendorsBrowse.Location = New System.Drawing.Point(364, 25)
        Me.ImportVendorsBrowse.Name = "ImportVendorsBrowse"
        Me.ImportVendorsBrowse.Size = New System.Drawing.Size(75, 23)
        Me.ImportVendorsBrowse.TabIndex = 4
        Me.ImportVendorsBrowse.Text = "Browse"
        Me.ImportVendorsBrowse.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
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
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 102)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(453, 62)
        Me.Panel1.TabIndex = 11
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox2.Location = New System.Drawing.Point(179, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(95, 46)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'frmImportVendors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(453, 164)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ImportVendorsBrowse)
        Me.Controls.Add(Me.ImportVendorsTextBox)
        Me.Controls.Add(Me.ImportVendorsCancel)
        Me.Controls.Add(Me.ImportVendorsImport)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportVendors"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Vendors"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportVendorsImport As System.Windows.Forms.Button
    Friend WithEvents ImportVendorsCancel As System.Windows.Forms.Button
    Friend WithEvents ImportVendorsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImportVendorsBrowse As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
