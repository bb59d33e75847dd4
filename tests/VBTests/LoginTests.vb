Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

''' <summary>
''' The login job through frmLogin's own Load and Login button: a valid account opens frmMain, whose
''' entries follow the roles the login put on the thread; a wrong password does not.
''' </summary>
Public Class LoginTests

    ''' <summary>Logs in as the user would; returns the caption of any message box it showed.</summary>
    Private Shared Function LogIn(ByVal account As String, ByVal password As String) As String
        Dim caption As String = Nothing
        Using loginForm As New frmLogin, closer As New Timer With {.Interval = 200}
            ' The message box is modal: close it from a timer that ticks in its loop.
            AddHandler closer.Tick, Sub()
                                        Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot loginForm AndAlso Not TypeOf f Is frmMain)
                                        If box IsNot Nothing Then caption = box.Text : box.Close()
                                    End Sub
            closer.Start()
            loginForm.Show()
            loginForm.Controls.Find("UsernameCB", True)(0).Text = account
            loginForm.Controls.Find("PasswordTB", True)(0).Text = password
            CType(loginForm.Controls.Find("LoginBtn", True)(0), Button).PerformClick()
        End Using
        Return caption
    End Function

    ''' <summary>Each frmMain entry's text and whether it is enabled; closes frmMain.</summary>
    Private Shared Function MainEntries() As Dictionary(Of String, Boolean)
        Dim main = Application.OpenForms.OfType(Of frmMain)().Single()
        Dim entries = CType(main.Controls.Find("MenuStrip1", True)(0), MenuStrip).Items.Cast(Of ToolStripMenuItem)() _
            .SelectMany(Function(menu) menu.DropDownItems.Cast(Of ToolStripItem)()).ToDictionary(Function(item) item.Text, Function(item) item.Enabled)
        main.Close()
        Return entries
    End Function

    <Fact>
    Public Sub SeedAdministratorLogsInAndGetsEveryEntry()
        Assert.Null(LogIn("admin", "admin"))
        Dim entries = MainEntries()
        Assert.Equal(15, entries.Count)
        Assert.All(entries.Values, Sub(enabled) Assert.True(enabled))
    End Sub

    <Fact>
    Public Sub MaintenanceAccountGetsNoAdministrationEntries()
        Dim account = "m" & Guid.NewGuid().ToString("N").Substring(0, 12)
        ReportViewerData.Sql("INSERT INTO Security (Active, RoleNo, Account, Password, LastModified) " &
            "SELECT 1, AttributeValueNo, @p0, 'pw', @p1 FROM AttributeValues WHERE Value = 'Maintenance'", account, Now)
        Assert.Null(LogIn(account, "pw"))
        Dim entries = MainEntries()
        Assert.True(entries("Reports") AndAlso entries("Machine Bins") AndAlso entries("Product Vending Limits"))
        Assert.False(entries("Machines") OrElse entries("Locations") OrElse entries("Import Vendors"))
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsTheErrorAndNoMainWindow()
        Assert.Equal("ERROR", LogIn("admin", "wrong"))
        Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
        Assert.False(System.Threading.Thread.CurrentPrincipal.IsInRole("Reports"))
    End Sub

End Class
