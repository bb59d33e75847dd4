<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCards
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportCards))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImportCardsImport = New System.Windows.Forms.Button()
        Me.ImportCardsCancel = New System.Windows.Forms.Button()
        Me.ImportCardsTextBox = New System.Windows.Forms.TextBox()
        Me.ImportCardsBrowse = New System.Windows.Forms.Button()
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
        'ImportCardsImport
        '
        Me.ImportCardsImport.Location = New System.Drawing.Point(283, 66)
        Me.ImportCardsImport.Name = "ImportCardsImport"
        Me.ImportCardsImport.Size = New System.Drawing.Size(75, 23)
        Me.ImportCardsImport.TabIndex = 1
        Me.ImportCardsImport.Text = "Import"
        Me.ImportCardsImport.UseVisualStyleBackColor = True
        '
        'ImportCardsCancel
        '
        Me.ImportCardsCancel.Location = New System.Drawing.Point(364, 66)
        Me.ImportCardsCancel.Name = "ImportCardsCancel"
        Me.ImportCardsCancel.Size = New System.Drawing.Size(75, 23)
        Me.ImportCardsCancel.TabIndex = 2
        Me.ImportCardsCancel.Text = "Cancel"
        Me.ImportCardsCancel.UseVisualStyleBackColor = True
        '
        'ImportCardsTextBox
        '
        Me.ImportCardsTextBox.Location = New System.Drawing.Point(90, 24)
        Me.ImportCardsTextBox.Name = "ImportCardsTextBox"
        Me.ImportCardsTextBox.ReadOnly = True
        Me.ImportCardsTextBox.Size = New System.Drawing.Size(261, 20)
        Me.ImportCardsTextBox.TabIndex = 3
        '
        'ImportCardsBrowse
        '
        Me.ImportCardsBrowse.Location = New System.Drawing.Point(364, 25)
        Me.ImportCardsBrowse.Name = "ImportCardsBrowse"
        Me.ImportCardsBrowse.Size = New System.Drawing.Size(75, 23)
        Me.ImportCardsBrowse.TabIndex = 4
        Me.ImportCardsBrowse.Text = "Browse"
        Me.ImportCardsBrowse.UseVisualStyleBackColor = True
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
        'frmImportCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(453, 164)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ImportCardsBrowse)
        Me.Controls.Add(Me.ImportCardsTextBox)
        Me.Controls.Add(Me.ImportCardsCancel)
        Me.Controls.Add(Me.ImportCardsImport)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Cards"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportCardsImport As System.Windows.Forms.Button
    Friend WithEvents ImportCardsCancel As System.Windows.Forms.Button
    Friend WithEvents ImportCardsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImportCardsBrowse As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
