<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.UserLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameCB = New System.Windows.Forms.ComboBox()
        Me.PasswordTB = New System.Windows.Forms.TextBox()
        Me.LoginBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'UserLabel
        '
        resources.ApplyResources(Me.UserLabel, "UserLabel")
        Me.UserLabel.ForeColor = System.Drawing.Color.Black
        Me.UserLabel.Name = "UserLabel"
        '
        'PasswordLabel
        '
        resources.ApplyResources(Me.PasswordLabel, "PasswordLabel")
        Me.PasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.PasswordLabel.Name = "PasswordLabel"
        '
        'UsernameCB
        '
        resources.ApplyResources(Me.UsernameCB, "UsernameCB")
        Me.UsernameCB.FormattingEnabled = True
        Me.UsernameCB.Items.AddRange(New Object() {resources.GetString("UsernameCB.Items"), resources.GetString("UsernameCB.Items1"), resources.GetString("UsernameCB.Items2")})
        Me.UsernameCB.Name = "UsernameCB"
        '
        'PasswordTB
        '
        resources.ApplyResources(Me.PasswordTB, "PasswordTB")
        Me.PasswordTB.Name = "PasswordTB"
        '
        'LoginBtn
        '
        resources.ApplyResources(Me.LoginBtn, "LoginBtn")
        Me.LoginBtn.Name = "LoginBtn"
        Me.LoginBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'frmLogin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LoginBtn)
        Me.Controls.Add(Me.PasswordTB)
        Me.Controls.Add(Me.UsernameCB)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UserLabel)
        Me.MaximizeBox = False
        Me.Name = "frmLogin"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameCB As System.Windows.Forms.ComboBox
    Friend WithEvents PasswordTB As System.Windows.Forms.TextBox
    Friend WithEvents LoginBtn As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
