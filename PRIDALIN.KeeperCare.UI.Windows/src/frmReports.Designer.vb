<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReports))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EmailManagerBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RptFromLbl = New System.Windows.Forms.Label()
        Me.RptToLbl = New System.Windows.Forms.Label()
        Me.FromDateDtp = New System.Windows.Forms.DateTimePicker()
        Me.ToDateDtp = New System.Windows.Forms.DateTimePicker()
        Me.ReportsDGV = New BoundDataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportsDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Reports"
        '
        'EmailManagerBtn
        '
        Me.EmailManagerBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailManagerBtn.Location = New System.Drawing.Point(520, 35)
        Me.EmailManagerBtn.Name = "EmailManagerBtn"
        Me.EmailManagerBtn.Size = New System.Drawing.Size(100, 30)
        Me.EmailManagerBtn.TabIndex = 20
        Me.EmailManagerBtn.Text = "Email Manager"
        Me.EmailManagerBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 353)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(644, 53)
        Me.Panel1.TabIndex = 20
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(275, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 46)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RptFromLbl
        '
        Me.RptFromLbl.AutoSize = True
        Me.RptFromLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptFromLbl.Location = New System.Drawing.Point(13, 45)
        Me.RptFromLbl.Name = "RptFromLbl"
        Me.RptFromLbl.Size = New System.Drawing.Size(44, 17)
        Me.RptFromLbl.TabIndex = 6
        Me.RptFromLbl.Text = "From:"
        '
        'RptToLbl
        '
        Me.RptToLbl.AutoSize = True
        Me.RptToLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptToLbl.Location = New System.Drawing.Point(213, 45)
        Me.RptToLbl.Name = "RptToLbl"
        Me.RptToLbl.Size = New System.Drawing.Size(29, 17)
        Me.RptToLbl.TabIndex = 7
        Me.RptToLbl.Text = "To:"
        '
        'FromDateDtp
        '
        Me.FromDateDtp.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDateDtp.CustomFormat = ""
        Me.FromDateDtp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDateDtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FromDateDtp.Location = New System.Drawing.Point(63, 42)
        Me.FromDateDtp.Name = "FromDateDtp"
        Me.FromDateDtp.Size = New System.Drawing.Size(120, 23)
        Me.FromDateDtp.TabIndex = 0
        '
        'ToDateDtp
        '
        Me.ToDateDtp.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToDateDtp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToDateDtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ToDateDtp.Location = New System.Drawing.Point(248, 42)
        Me.ToDateDtp.Name = "ToDateDtp"
        Me.ToDateDtp.Size = New System.Drawing.Size(120, 23)
        Me.ToDateDtp.TabIndex = 1
        '
        'ReportsDGV
        '
        Me.ReportsDGV.AllowUserToAddRows = False
        Me.ReportsDGV.AllowUserToDeleteRows = False
        Me.ReportsDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportsDGV.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportsDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ReportsDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportsDGV.Location = New System.Drawing.Point(16, 71)
        Me.ReportsDGV.Name = "ReportsDGV"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportsDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ReportsDGV.Size = New System.Drawing.Size(616, 265)
        Me.ReportsDGV.TabIndex = 20
        '
        'frmReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(644, 406)
        Me.Controls.Add(Me.ReportsDGV)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToDateDtp)
        Me.Controls.Add(Me.FromDateDtp)
        Me.Controls.Add(Me.RptToLbl)
        Me.Controls.Add(Me.EmailManagerBtn)
        Me.Controls.Add(Me.RptFromLbl)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PRIDALIN Keeper Care System"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportsDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents EmailManagerBtn As System.Windows.Forms.Button
    Friend WithEvents RptFromLbl As System.Windows.Forms.Label
    Friend WithEvents RptToLbl As System.Windows.Forms.Label
    Friend WithEvents FromDateDtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToDateDtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents ReportsDGV As System.Windows.Forms.DataGridView
End Class
