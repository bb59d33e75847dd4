Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class FormResourceTests

    ''' <summary>Each form's InitializeComponent finds the icon, pictures and values of its .resx.</summary>
    <Fact>
    Public Sub EveryFormCanBeCreated()
        ' Finds every Form subclass in the UI assembly by reflection. Contains guards against an
        ' empty list.
        Dim formTypes = GetType(frmLogin).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form))).ToList()
        Assert.Contains(GetType(frmMain), formTypes)
        For Each formType In formTypes
            ' The constructor runs InitializeComponent, so each form loads its resources without
            ' being shown.
            CType(Activator.CreateInstance(formType), Form).Dispose()
        Next
        Using login As New frmLogin
            ' One designer value actually applied: the password box masks with '*'.
            Assert.Equal("*"c, CType(login.Controls.Find("PasswordTB", True)(0), TextBox).PasswordChar)
        End Using
    End Sub

End Class
