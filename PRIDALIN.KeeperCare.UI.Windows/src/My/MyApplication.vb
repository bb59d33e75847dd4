Imports Microsoft.VisualBasic.ApplicationServices
Imports log4net
Namespace My
    Partial Friend Class MyApplication

        Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

        Private Sub MyApplication_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
            ' Must run before any log call; until log4net reads its XML settings from the
            ' application config file, log output is discarded.
            log4net.config.XmlConfigurator.Configure()
            log.Info("Application Startup.")
        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            log.Info("Application Shutdown.")
        End Sub

        ''' <summary>
        ''' The framework raises this only when no debugger is attached.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Turned off because we want the user to see messages and not have the application shutdown.
            e.ExitApplication = False
            log.Error("Unhandled exception", e.Exception)
        End Sub

        Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            ' Only the loss of the connection is logged; its return is not.
            If (e.IsNetworkAvailable = False) Then
                'Raise alarm so that someone can contact the service centre.
                log.Error("Network unavailable.")
            End If
        End Sub

    End Class
End Namespace
