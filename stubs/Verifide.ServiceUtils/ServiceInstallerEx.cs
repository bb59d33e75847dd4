// Stand-in for Verifide.ServiceUtils, an outside library of Windows service installer extensions
// that can't be had here. It holds only the members ProjectInstaller uses: the recovery settings
// are kept as plain values and are not applied. Installing the service is Windows-only
// (installutil and the service control manager); under Mono the service runs with mono-service.
using System.Collections.Generic;
using System.ServiceProcess;

namespace Verifide.ServiceUtils
{
    /// <summary>What the service control manager does when the service fails.</summary>
    public enum RecoverAction
    {
        Restart
    }

    /// <summary>One recovery step: an action and the delay before it, in milliseconds.</summary>
    public class FailureAction
    {
        public FailureAction(RecoverAction type, int delay)
        {
            Type = type;
            Delay = delay;
        }

        public RecoverAction Type { get; }

        public int Delay { get; }
    }

    /// <summary>A service installer with recovery settings.</summary>
    public class ServiceInstallerEx : ServiceInstaller
    {
        /// <summary>Recovery steps for the first, second and later failures.</summary>
        public List<FailureAction> FailureActions { get; } = new List<FailureAction>();

        /// <summary>Seconds without a failure after which the failure count goes back to zero.</summary>
        public int FailCountResetTime { get; set; }

        /// <summary>Whether the service is started once it is installed.</summary>
        public bool StartOnInstall { get; set; }
    }
}
