' Lets a user pick an active account and enter a password, then sets the thread's principal before
' opening the main form. On load, the shared data set singleton is filled and the username combo
' box is bound to its Security table. A SqlException during loading ends the message loop. On
' login, SecurityBus builds a principal from the combo text and the password. Only a principal in
' the Administrator, Maintenance or Reports role moves on to the main form.
Imports System.Data.SqlClient
Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.Domain
Imports System.Threading

Public Class frmLogin

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private pridalinDSSingleton As PRIDALINDataSetSingleton
    Private securityBS As BindingSource

    Private Function GetUserRightsAsString(ByVal level As Integer) As String
        Dim security As String = Nothing
        ' Each of the three levels maps to the string of its own value; any other level leaves the
        ' result Nothing.
        Select Case level
            Case administrator
                security = CStr(administrator)
            Case maintenance
                security = CStr(maintenance)
            Case reports
                security = CStr(reports)
        End Select
        Return security
    End Function

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        Me.Text = My.Resources.PRIDALIN_KeeperCare_UI_Windows.AppName

        Try
            'Set up the combobox that has the list of usernames
            pridalinDSSingleton = PRIDALINDataSetSingleton.GetInstance()
            ' Fill_All runs before the binding source is built, so the Security table already
            ' holds rows to filter and sort.
            pridalinDSSingleton.Fill_All()
            securityBS = New BindingSource(pridalinDSSingleton.PRIDALINDataSet, pridalinDSSingleton.PRIDALINDataSet.Security.TableName)
            With securityBS
                .Filter = "Active = 1"
                .Sort = "Account"
            End With
            With UsernameCB
                .DataSource = securityBS
                .DisplayMember = "Account"
                .ValueMember = "SecurityNo"
                ' Clearing the selection leaves the combo box empty at start, so the user must
                ' choose or type an account.
                .SelectedItem = Nothing
            End With
        Catch ex As SqlException
            Dim errormsg As String = "Unable to connect to the database.  Perhaps you should change the connection string in the .config file and restart."
            log.Error(errormsg)
            MessageBox.Show(errormsg, "Database Error", MessageBoxButtons.OK)
            ' Only a SqlException is caught here; ExitThread ends this thread's message loop once
            ' the message box is dismissed.
            Application.ExitThread()
        End Try
    End Sub

    Private Sub LoginBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginBtn.Click
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        Dim security As SecurityBus = New SecurityBus()
        ' The combo's Text is passed rather than its SelectedValue, so a typed name that is not in
        ' the list still reaches GetPrincipal.
        Thread.CurrentPrincipal = security.GetPrincipal(UsernameCB.Text, PasswordTB.Text)
        If Thread.CurrentPrincipal.IsInRole("Administrator") Or _
            Thread.CurrentPrincipal.IsInRole("Maintenance") Or _
                Thread.CurrentPrincipal.IsInRole("Reports") Then
            frmMain.Show()
            Me.Close()
        Else
            Dim errormsg As String = "Incorrect password.  Try again."
            MessageBox.Show(errormsg, "ERROR", MessageBoxButtons.OK)
            ' On failure only the password is cleared and refocused, and the chosen username stays
            ' in place.
            PasswordTB.Text = String.Empty
            PasswordTB.Focus()
        End If
    End Sub

End Class
