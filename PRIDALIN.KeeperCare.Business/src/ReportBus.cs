/*
 * Runs scheduled report emails. For each enabled report whose next run time has passed, it
 * advances the stored next run time and saves it, works out the date range to report on, and hands
 * the report to the send method of the matching business class. Because the run time is saved
 * before the email is sent, a failed send is not retried until the next scheduled time.
 * CalculateNextRunDT and CalculateStartDT turn a frequency text such as Daily or Monthly into the
 * next run time and the start of the reporting range.
 */
namespace PRIDALIN.KeeperCare.Business
{
    using System;
    using System.Reflection;
    using PRIDALIN.KeeperCare.Domain;
    using log4net;

    public class ReportBus
    {
        private readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();

        /// <summary>
        /// Each call handles every report that is due at that moment. A report that throws is
        /// logged at Debug level without stopping the others.
        /// </summary>
        public void SendAutoReports()
        {
            try
            {
                pridalinDataSetSingleton.Fill_All();
                // Iterates over a copy of the dataset, so the rows changed and saved below are not
                // the rows of the shared singleton's tables.
                PRIDALINDataSet pridalinTemp = (PRIDALINDataSet)pridalinDataSetSingleton.PRIDALINDataSet.Copy();
                foreach (PRIDALINDataSet.ReportsRow reportsRow in pridalinTemp.Reports)
                {
                    try
                    {
                        // Reports without a frequency number are skipped, even when they are
                        // enabled.
                        if ((reportsRow.AutoEnable == true) && (!reportsRow.IsFrequencyNoNull()))
                        {
                            DateTime currRunDT = reportsRow.NextRunDT;
                            // MinValue or MaxValue is treated as an unset run time and handled in
                            // the else branch below.
                            if ((currRunDT != DateTime.MinValue) && (currRunDT != DateTime.MaxValue))
                            {
                                if (DateTime.Now >= currRunDT)
                                {
                                    int returnValue = 0;
                                    TransactionBus transactionBus = new TransactionBus();
                                    MachineBinBus machineBinBus = new MachineBinBus();
                                    int iReportNo = reportsRow.ReportNo;
                                    // Computed before the start date. An unknown frequency text
                                    // throws here, before any field of the row is changed, and the
                                    // per-row catch logs it.
                                    reportsRow.NextRunDT = CalculateNextRunDT(currRunDT, reportsRow.AttributeValuesRow.Value);
                                    reportsRow.LastModified = System.DateTime.Now;
                                    // The frequency text comes from the report's parent
                                    // AttributeValues row. The range runs from startDT to endDT,
                                    // which is midnight today.
                                    DateTime startDT = CalculateStartDT(currRunDT, reportsRow.AttributeValuesRow.Value);
                                    DateTime endDT = System.DateTime.Today;
                                    // Saved before sending, so an exception in the send below
                                    // still leaves the new NextRunDT stored.
                                    pridalinDataSetSingleton.ReportsTableAdapter.Update(reportsRow);

                                    // Dispatches by exact report name. Usage reports receive the
                                    // date range, while inventory reports receive only the report
                                    // number.
                                    switch (reportsRow.Name)
                                    {
                                        case "Usage By Machine":
                                            returnValue = transactionBus.SendUsageByMachineEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Usage By Machine - Extended":
                                            returnValue = transactionBus.SendUsageByMachineExtEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Usage By Product":
                                            returnValue = transactionBus.SendUsageByProductEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Usage By Employee":
                                            returnValue = transactionBus.SendUsageByEmployeeEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Usage By Department":
                                            returnValue = transactionBus.SendUsageByDepartmentEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Usage By Job":
                                            returnValue = transactionBus.SendUsageByJobEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Usage By Vendor":
                                            returnValue = transactionBus.SendUsageByVendorEmail(reportsRow.ReportNo, startDT, endDT);
                                            break;
                                        case "Bin Inventory":
                                            returnValue = machineBinBus.SendBinInventoryEmail(iReportNo);
                                            break;
                                        case "Low Bin Inventory":
                                            returnValue = machineBinBus.SendLowBinInventoryEmail(iReportNo);
                                            break;
                                        case "Low Machine Inventory":
                                            returnValue = machineBinBus.SendLowMachineInventoryEmail(iReportNo);
                                            break;
                                        case "Low Product Inventory":
                                            returnValue = new ProductBus().SendLowProductInventoryEmail(iReportNo);
                                            break;
                                        case "Reorder By Product":
                                            returnValue = machineBinBus.SendReorderByProductEmail(iReportNo);
                                            break;
                                    }
                                    // The codes logged here match those returned by EmailBus.Send.
                                    switch (returnValue)
                                    {
                                        case 0:
                                            log.Info("Email Sent.");
                                            break;

                                        case 1:
                                            log.Info("Email Sent through backup email web service server.");
                                            break;

                                        case 2:
                                            log.Info("Email was not sent due to not able to contact email webservice servers.");
                                            break;

                                        case 3:
                                            log.Info("Email was not sent due to no recipient.");
                                            break;
                                    }
                                }
                            }
                            else
                            {
                                log.Error(string.Format("NextRunDT for report '{0}' is invalid.  Resetting NextRunDT to current date/time.", reportsRow.Name));
                                // Set to the current time and saved, so the report is due on the
                                // next call.
                                reportsRow.NextRunDT = DateTime.Now;
                                pridalinDataSetSingleton.ReportsTableAdapter.Update(reportsRow);
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        log.Debug(ex.ToString(), ex);
                    }
                }
            }
            catch (Exception ex)
            {
                log.Debug(ex.ToString(), ex);
            }
        }

        /// <summary>
        /// Steps runDT forward one period at a time until it is strictly later than now, so a
        /// schedule that missed several periods jumps straight to the next future slot. At least
        /// one step is always taken. Example: Daily, runDT on day 1 at 09:00 and now day 3 at 10:00
        /// gives day 2 09:00, then day 3 09:00, and day 4 09:00 is returned.
        /// </summary>
        public DateTime CalculateNextRunDT(DateTime runDT, string freq)
        {
            DateTime nextRunDT = runDT;
            // A frequency that matches no case throws an ArgumentException, since the date
            // would never change.
            do
            {
                switch (freq)
                {
                    case "Daily":
                        nextRunDT = nextRunDT.AddDays(1);
                        break;
                    case "Weekly":
                        nextRunDT = nextRunDT.AddDays(7);
                        break;
                    case "Bi-weekly":
                        nextRunDT = nextRunDT.AddDays(14);
                        break;
                    case "Monthly":
                        // AddMonths clamps to the last day of the month, so a run on the 31st
                        // moves to the 30th or 28th and keeps that day from then on.
                        nextRunDT = nextRunDT.AddMonths(1);
                        break;
                    case "Quarterly":
                        nextRunDT = nextRunDT.AddMonths(3);
                        break;
                    case "Yearly":
                        nextRunDT = nextRunDT.AddYears(1);
                        break;
                    default:
                        throw new ArgumentException(string.Format("Unknown report frequency '{0}'.", freq), "freq");
                }
            } while (nextRunDT <= System.DateTime.Now);
            return nextRunDT;
        }

        /// <summary>
        /// Returns midnight today minus one period, pulled back to runDT when that start would not
        /// be earlier than runDT. This extends the range back to runDT when the run is late by more
        /// than a period. Example: Weekly with today day 10 gives day 3 00:00, but with runDT day 2
        /// 09:00 it gives day 2 09:00. An unknown frequency leaves the start at today before the
        /// same comparison.
        /// </summary>
        public DateTime CalculateStartDT(DateTime runDT, string freq)
        {
            DateTime startDT = System.DateTime.Today;
            switch (freq)
            {
                case "Daily":
                    startDT = startDT.AddDays(-1);
                    break;
                case "Weekly":
                    startDT = startDT.AddDays(-7);
                    break;
                case "Bi-weekly":
                    startDT = startDT.AddDays(-14);
                    break;
                case "Monthly":
                    startDT = startDT.AddMonths(-1);
                    break;
                case "Quarterly":
                    startDT = startDT.AddMonths(-3);
                    break;
                case "Yearly":
                    startDT = startDT.AddYears(-1);
                    break;
            }

            if (startDT >= runDT)
            {
                startDT = runDT;
            }

            return startDT;
        }
    }
}
