/*
 * Runs a Windows service that sends automatic reports through ReportBus once at start and then
 * again on each tick of a timer. The constructor builds the attribute lookup and the timer, and
 * OnStart sends the first batch before ConfigureReportTimer reads the interval and enables the
 * timer. Pause, stop and shutdown only disable the timer, while continue repeats the whole start
 * path. The static syncPoint flag keeps overlapping timer callbacks from sending reports at the
 * same time. Main restarts the whole service object after any exception that escapes it.
 */
using System.ServiceProcess;
using System.Reflection;
using log4net;
using System.Data.SqlClient;
using System;
using System.Timers;
using PRIDALIN.KeeperCare.Business;
using System.Threading;
using System.Windows.Forms;

namespace PRIDALIN.KeeperCare.UI.Windows.ReportService
{
    public class ReportService : ServiceBase
    {
        private readonly ILog log = LogManager.GetLogger(
                        MethodInfo.GetCurrentMethod().DeclaringType);

        private System.Timers.Timer reportTimer = null;
        /// <summary>
        /// Shared by every timer callback: 0 means no report run is in progress and 1 means one is.
        /// </summary>
        private static int syncPoint = 0;

        /// <summary>
        /// In seconds; ConfigureReportTimer multiplies it by 1000 because the timer interval is in
        /// milliseconds.
        /// </summary>
        private double defaultReportInterval = 60; // 60 seconds

        private AttributeValueBus attributeValueBus;

        public ReportService()
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);
            InitializeComponent();
            try
            {
                attributeValueBus = new AttributeValueBus();

                reportTimer = new System.Timers.Timer();
                reportTimer.Elapsed += new ElapsedEventHandler(ReportTimerDelegate);
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                log.Error(
                    "Unable to connect to the database.  " +
                    "Perhaps you should change the connection string in the .config file and restart.",
                    sqlException);
                // Rethrowing lets Main's retry loop build a new service two seconds later.
                throw;
            }
        }


        /// <summary>
        /// This is the default method called when the Service is started.
        /// </summary>
        /// <param name="args"></param>
        protected override void OnStart(string[] args)
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);

            ReportBus rb = new ReportBus();
            rb.SendAutoReports();

            // Reports are sent before the timer starts, so the first timed batch comes one full
            // interval after this one.
            ConfigureReportTimer();
        }

        protected override void OnStop()
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);

            reportTimer.Enabled = false;
        }

        protected override void OnPause()
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);

            OnStop();
        }

        protected override void OnContinue()
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);

            // Going through OnStart again sends a batch at once and rereads the interval, so a
            // changed "Report Timer" value takes effect on continue.
            OnStart(null);
        }

        protected override void OnShutdown()
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);

            OnStop();
        }

        protected override void OnCustomCommand(int command)
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);
        }

        private void InitializeComponent()
        {
            this.CanPauseAndContinue = true;
            this.CanShutdown = true;
            this.ServiceName = "PRIDALIN Keeper Care System Report Service";
        }

        private void ConfigureReportTimer()
        {
            log.Debug(MethodInfo.GetCurrentMethod().Name);
            try
            {
                // Clears the busy flag so a callback left mid-run before a pause cannot keep later
                // callbacks waiting.
                syncPoint = 0;
                reportTimer.Interval = defaultReportInterval * 1000;

                double value;
                string reportInterval = attributeValueBus.GetAttributeValue("Report Timer");
                // A value of "300" gives 300000 ms; text that fails to parse keeps the 60000 ms
                // default. A zero or negative value makes the Interval setter throw, so the catch
                // logs it and the timer is left off.
                if (double.TryParse(reportInterval, out value))
                {
                    reportTimer.Interval = value * 1000;
                }

                log.InfoFormat("Report Timer Interval (milliseconds) = {0}", reportTimer.Interval);
                reportTimer.Enabled = true; //Configure timer and start it.
            }
            catch (Exception e)
            {
                log.Error(e.ToString(), e);
            }
        }

        /// <summary>
        /// Elapsed runs on thread-pool threads, so a new tick can start while an earlier run is
        /// still sending reports.
        /// </summary>
        private static void ReportTimerDelegate(object source, ElapsedEventArgs e)
        {
            ILog log = LogManager.GetLogger(
                            MethodInfo.GetCurrentMethod().DeclaringType);

            log.Debug(MethodInfo.GetCurrentMethod().Name);
            try
            {
                int loopFlag;

                // Use 'CompareExchange' to set the 'syncPoint' to '1' if another thread
                // hasn't already set it.
                do
                {
                    // CompareExchange returns the old value: 0 means this call took the flag, and
                    // 1 means another run holds it, so this thread polls every two seconds.
                    loopFlag = Interlocked.CompareExchange(ref syncPoint, 1, 0);
                    if (loopFlag != 0)
                    {
                        log.Debug("Report sleeping ...");
                        Thread.Sleep(2000);
                    }
                } while (loopFlag != 0);

                // Send the reports when 'CompareExchange' returns 0; other threads
                // are held off until the 'syncPoint' is set back to '0'.
                if (loopFlag == 0)
                {
                    log.Debug("Report Timer fired.");
                    ReportBus rb = new ReportBus();
                    rb.SendAutoReports();
                }

                return;
            }
            catch (Exception exception)
            {
                log.Error(exception.ToString(), exception);
            }
            finally
            {
                // Runs on both success and exception, so the flag is always released for waiting
                // callbacks.
                syncPoint = 0;
            }
        }

        private static void Main(string[] args)
        {
            ILog log = LogManager.GetLogger(
                            MethodInfo.GetCurrentMethod().DeclaringType);

            bool runAgain = true;
            while (runAgain)
            {
                try
                {
                    log.Info("***** Starting service *****");
                    ReportService service = new ReportService();
                    ServiceBase[] ServicesToRun = new ServiceBase[] { service };
                    // With "-process" the service runs as an ordinary program, and Application.Run
                    // keeps the process alive while the timer fires.
                    if (args.Length > 0 && args[0] == "-process")
                    {
                        service.OnStart(null);
                        Application.Run();
                    }
                    else
                    {
                        // Blocks until the service control manager stops the service.
                        ServiceBase.Run(ServicesToRun);
                    }
                    runAgain = false;
                    log.Info("***** Service stopped *****");
                }
                catch (Exception exception)
                {
                    // Any exception, including a failed database connection in the constructor,
                    // makes this loop build a new service and try again after a short pause
                    // between attempts.
                    runAgain = true;
                    log.Error(
                        "***** SERVICE STOPPED ABNORMALLY *****",
                        exception);
                    Thread.Sleep(2000);
                }
            }
        }
    }
}
