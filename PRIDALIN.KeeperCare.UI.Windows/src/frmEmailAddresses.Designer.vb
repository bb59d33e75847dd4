<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailAddresses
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailAddresses))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AvailableEmailsDGV = New BoundDataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ReportsCB = New System.Windows.Forms.ComboBox()
        Me.RecipientsDGV = New System.Windows.Forms.DataGridView()
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.EmailTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RemoveBtn = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AvailableEmailsDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecipientsDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 331)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 53)
        Me.Panel1.TabIndex = 24
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(269, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 46)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 20)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Email Manager"
        '
        'AvailableEmailsDGV
        '
        Me.AvailableEmailsDGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.AvailableEmailsDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AvailableEmailsDGV.Location = New System.Drawing.Point(16, 110)
        Me.AvailableEmailsDGV.Name = "AvailableEmailsDGV"
        Me.AvailableEmailsDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.AvailableEmailsDGV.Size = New System.Drawing.Size(275, 185)
        Me.AvailableEmailsDGV.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 17)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Available email addresses:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(339, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 17)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Report recipients:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Report:"
        '
        'ReportsCB
        '
        Me.ReportsCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReportsCB.Location = New System.Drawing.Point(84, 48)
        Me.ReportsCB.Name = "ReportsCB"
        Me.ReportsCB.Size = New System.Drawing.Size(207, 21)
        Me.ReportsCB.TabIndex = 1
        '
        'RecipientsDGV
        '
        Me.RecipientsDGV.AllowUserToAddRows = False
        Me.RecipientsDGV.AllowUserToDeleteRows = False
        Me.RecipientsDGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.RecipientsDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RecipientsDGV.Location = New System.Drawing.Point(342, 110)
        Me.RecipientsDGV.Name = "RecipientsDGV"
        Me.RecipientsDGV.ReadOnly = True
        Me.RecipientsDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RecipientsDGV.Size = New System.Drawing.Size(275, 185)
        Me.RecipientsDGV.TabIndex = 35
        '
        'AddBtn
        '
        Me.AddBtn.Location = New System.Drawing.Point(297, 130)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(39, 23)
        Me.AddBtn.TabIndex = 36
        Me.AddBtn.Text = ">>"
        Me.EmailTip.SetToolTip(Me.AddBtn, "Send the selected report to the selected address(es).")
        Me.AddBtn.UseVisualStyleBackColor = True
        '
        'RemoveBtn
        '
        Me.RemoveBtn.Location = New System.Drawing.Point(297, 159)
        Me.RemoveBtn.Name = "RemoveBtn"
        Me.RemoveBtn.Size = New System.Drawing.Size(39, 23)
        Me.RemoveBtn.TabIndex = 37
        Me.RemoveBtn.Text = "<<"
        Me.EmailTip.SetToolTip(Me.RemoveBtn, "Stop sending the selected report to the selected recipient(s).")
        Me.RemoveBtn.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 315)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "* denotes a required field."
        '
        'frmEmailAddresses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(632, 384)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.RemoveBtn)
        Me.Controls.Add(Me.AddBtn)
        Me.Controls.Add(Me.RecipientsDGV)
        Me.Controls.Add(Me.ReportsCB)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AvailableEmailsDGV)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmailAddresses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PRIDALIN Keeper Care System"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AvailableEmailsDGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecipientsDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AvailableEmailsDGV As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ReportsCB As System.Windows.Forms.ComboBox
    Friend WithEvents RecipientsDGV As System.Windows.Forms.DataGridView
    Friend WithEvents AddBtn As System.Windows.Forms.Button
    Friend WithEvents EmailTip As System.Windows.Forms.ToolTip
    Friend WithEvents RemoveBtn As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
