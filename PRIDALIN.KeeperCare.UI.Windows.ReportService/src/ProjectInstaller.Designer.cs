using System.ServiceProcess;
using System.Configuration.Install;
using System.ComponentModel;
using Verifide.ServiceUtils;

namespace PRIDALIN.KeeperCare.UI.Windows.ReportService
{
    /// <summary>
    /// Summary description for ProjectInstaller.
    /// </summary>
    [RunInstaller(true)]
    public class ProjectInstaller : System.Configuration.Install.Installer
    {
        private ServiceProcessInstaller serviceProcessInstaller;
        private ServiceInstallerEx serviceInstaller;

        private System.ComponentModel.IContainer components = null;

        public ProjectInstaller()
        {
            InitializeComponent();
            serviceInstaller.FailureActions.Add(
                new FailureAction(RecoverAction.Restart, 60000));
            serviceInstaller.FailureActions.Add(
                new FailureAction(RecoverAction.Restart, 60000));
            serviceInstaller.FailureActions.Add(
                new FailureAction(RecoverAction.Restart, 60000));
            serviceInstaller.FailCountResetTime = 1 * 24 * 60 * 60;
            serviceInstaller.StartOnInstall = true;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.serviceProcessInstaller = new ServiceProcessInstaller();
            this.serviceInstaller = new ServiceInstallerEx();
            // 
            // serviceProcessInstaller
            // 
            this.serviceProcessInstaller.Account = System.ServiceProcess.ServiceAccount.LocalSystem;
            this.serviceProcessInstaller.Password = null;
            this.serviceProcessInstaller.Username = null;
            // 
            // serviceInstaller
            // 
            this.serviceInstaller.Description = "PRIDALIN Keeper Care System Report Service";
            this.serviceInstaller.DisplayName = "PRIDALIN Keeper Care System Report Service";
            this.serviceInstaller.ServiceName = "PRIDALIN Keeper Care System Report Service";
            this.serviceInstaller.ServicesDependedOn = new string[] {
                "MSSQLSERVER"};
            this.serviceInstaller.StartType = System.ServiceProcess.ServiceStartMode.Automatic;
            // 
            // ProjectInstaller
            // 
            this.Installers.AddRange(new System.Configuration.Install.Installer[] {
            this.serviceProcessInstaller,
            this.serviceInstaller});

        }
        #endregion
    }
}
