/*
 * Sends report emails for a numbered report through a primary SOAP email web service, and falls
 * back to a backup service when the primary attempt fails. Each Send overload first builds a
 * comma-separated recipient list from the shared dataset singleton, and an empty list stops the
 * send with code 3. The attachment overloads read files from the temp folder into byte arrays, try
 * the primary and then the backup, and delete the files afterwards. The Send overloads return 0
 * when the primary succeeds, 1 when the primary failed but the backup did not, 2 when both failed,
 * and 3 when there were no recipients.
 */
namespace PRIDALIN.KeeperCare.Business
{
    using System;
    using System.Reflection;
    using System.Text;
    using PRIDALIN.KeeperCare.Domain;
    using System.Data;
    using log4net;
    using System.IO;

    public class EmailBus
    {
        /// <summary>
        /// Logger named after the declaring type, so entries from this class carry its class name.
        /// </summary>
        private readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Shared dataset instance that all lookups below read from, including the mail account
        /// attributes used by every Send.
        /// </summary>
        private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();

        /// <summary>
        /// Builds the recipient list by selecting the ReportEmails rows whose ReportNo matches and
        /// following each one to its parent EmailAddresses row for the address. For report 5 with
        /// two linked addresses a and b, the filter is "ReportNo = 5" and the result is "a,b". With
        /// no linked rows the result is the empty string, which every Send treats as the
        /// no-recipients case.
        /// </summary>
        public string GetEmailRecipients(int reportNo)
        {
            StringBuilder emailRecipients = new StringBuilder();
            // Fills the shared dataset before the Select below reads from it.
            pridalinDataSetSingleton.Fill_All();
            string strExpression = string.Format("ReportNo = {0}", reportNo);
            foreach (DataRow dr in pridalinDataSetSingleton.PRIDALINDataSet.ReportEmails.Select(strExpression))
            {
                PRIDALINDataSet.ReportEmailsRow rootConfigRow = (PRIDALINDataSet.ReportEmailsRow)dr;
                // Puts a comma only between entries, so the list has no leading or trailing
                // separator.
                if (emailRecipients.Length > 0)
                    emailRecipients.Append(",");
                emailRecipients.Append(rootConfigRow.EmailAddressesRow.Address);
            }
            return emailRecipients.ToString();
        }

        /// <summary>
        /// Returns the Name of the Reports row that matches reportNo, or an empty string when none
        /// matches. If several rows matched, the last one selected would win.
        /// </summary>
        public string GetReportName(int reportNo)
        {
            pridalinDataSetSingleton.Fill_All();
            string strReportName = "";
            string strExpression = string.Format("ReportNo = {0}", reportNo);
            foreach (PRIDALINDataSet.ReportsRow dr in pridalinDataSetSingleton.PRIDALINDataSet.Reports.Select(strExpression))
            {
                strReportName = dr.Name.ToString();
            }
            return strReportName;
        }

        /// <summary>
        /// Sends a plain email with no attachment. Unlike the attachment overloads, this one only
        /// logs the primary's reply string, so only an exception moves the send to the backup. The
        /// backup is counted as having worked whenever its call does not throw.
        /// </summary>
        public int Send(int reportNo, string emailSubject, string emailBody)
        {
            int returnValue = 0;
            // Also fills the shared dataset before the GetAttributeValue lookups below.
            string emailRecipients = GetEmailRecipients(reportNo);
            string strReturn = "";
            if (emailRecipients.Length > 0)
            {
                try
                {
                    EmailWebService.EmailWebServiceSoapClient emailSender = new EmailWebService.EmailWebServiceSoapClient();
                    // The account, password and from address are looked up by name among the
                    // singleton's attribute values.
                    strReturn = emailSender.Send(pridalinDataSetSingleton.GetAttributeValue("Email Account"), pridalinDataSetSingleton.GetAttributeValue("Email Password"), pridalinDataSetSingleton.GetAttributeValue("Email From Address"), emailRecipients.ToString(), emailSubject, emailBody.ToString(), true);
                    log.ErrorFormat("EmailWebService Response: {0}", strReturn);
                }
                catch (Exception ex)
                {
                    // Set before the backup attempt: it stays 1 if the backup call returns
                    // normally and becomes 2 if that call throws too.
                    returnValue = 1;
                    log.ErrorFormat("Failed to connect primary EmailWebService: {0}", ex.ToString());
                    try
                    {
                        EmailWebServiceBackup.EmailWebServiceSoapClient emailSender = new EmailWebServiceBackup.EmailWebServiceSoapClient();
                        emailSender.Send(pridalinDataSetSingleton.GetAttributeValue("Email Account"), pridalinDataSetSingleton.GetAttributeValue("Email Password"), pridalinDataSetSingleton.GetAttributeValue("Email From Address"), emailRecipients.ToString(), emailSubject, emailBody.ToString(), true);
                    }
                    catch (Exception e)
                    {
                        returnValue = 2;
                        log.ErrorFormat("Failed to connect backup EmailWebService: {0}", e.ToString());

                    }
                }
            }
            else
            {
                returnValue = 3;
                log.Error("Cannot send email.  No recipients.");
            }
            return returnValue;
        }

        /// <summary>
        /// Sends one attachment, read from the temp folder under the given filename. The attachment
        /// name passed to the service is the filename with its last seven characters removed, so a
        /// 20-character name yields its first 13 characters. That Substring runs before the
        /// recipient check and outside any try, so a name shorter than seven characters throws
        /// ArgumentOutOfRangeException to the caller.
        /// </summary>
        public int Send(int reportNo, string emailSubject, string emailBody, string filename)
        {
            int returnValue = 0;
            string emailRecipients = GetEmailRecipients(reportNo);
            string strReturn = "";
            string csvFileName = filename.Substring(0, filename.Length - 7);
            if (emailRecipients.Length > 0)
            {
                try
                {
                    // Reads the whole file into memory. Its length is cast to Int32, so the byte
                    // count passed to ReadBytes must fit in an int.
                    string path = System.IO.Path.GetTempPath() + "\\" + filename;
                    System.IO.FileInfo fileInfo = new FileInfo(path);
                    long numBytes = fileInfo.Length;

                    FileStream fs = new FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                    BinaryReader br = new BinaryReader(fs);
                    Byte[] buffer = br.ReadBytes((Int32)numBytes);

                    // Closing the reader also closes its FileStream, which releases the file
                    // before the delete further down.
                    br.Close();

                    EmailWebService.EmailWebServiceSoapClient emailSender = new EmailWebService.EmailWebServiceSoapClient();
                    strReturn = emailSender.SendAttachment(pridalinDataSetSingleton.GetAttributeValue("Email Account"), pridalinDataSetSingleton.GetAttributeValue("Email Password"), pridalinDataSetSingleton.GetAttributeValue("Email From Address"), emailRecipients.ToString(), emailSubject, emailBody.ToString(), true, csvFileName, buffer);

                    // Any reply other than exactly "OK" is turned into an exception, so the catch
                    // below retries through the backup service.
                    if (strReturn != "OK")
                    {
                        log.InfoFormat("EmailWebService Error: {0}", strReturn);
                        throw new Exception();
                    }
                    else
                    {
                        log.InfoFormat("EmailWebService Response: {0}", strReturn);
                    }

                }
                catch (Exception ex)
                {
                    returnValue = 1;
                    log.ErrorFormat("Failed to send through primary EmailWebService: {0}", ex.ToString());
                    // The backup attempt reads the file again because the buffer from the primary
                    // attempt is scoped to the try block above.
                    try
                    {
                        string path = System.IO.Path.GetTempPath() + "\\" + filename;
                        System.IO.FileInfo fileInfo = new FileInfo(path);
                        long numBytes = fileInfo.Length;

                        FileStream fs = new FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                        BinaryReader br = new BinaryReader(fs);
                        Byte[] buffer = br.ReadBytes((Int32)numBytes);

                        br.Close();

                        EmailWebServiceBackup.EmailWebServiceSoapClient emailSender = new EmailWebServiceBackup.EmailWebServiceSoapClient();
                        strReturn = emailSender.SendAttachment(pridalinDataSetSingleton.GetAttributeValue("Email Account"), pridalinDataSetSingleton.GetAttributeValue("Email Password"), pridalinDataSetSingleton.GetAttributeValue("Email From Address"), emailRecipients.ToString(), emailSubject, emailBody.ToString(), true, csvFileName, buffer);

                        // The backup reply must also be "OK"; otherwise returnValue becomes 2.
                        if (strReturn != "OK")
                        {
                            throw new Exception();
                        }
                        else
                        {
                            log.InfoFormat("BackupEmailWebService Response: {0}", strReturn);
                        }

                    }
                    catch (Exception e)
                    {
                        returnValue = 2;
                        log.ErrorFormat("Failed to send through backup EmailWebService: {0}", e.ToString());

                    }
                }
                // Runs after both attempts whatever their outcome, so the temp file is removed
                // even when nothing was sent. A failed delete is only logged and does not change
                // returnValue. With no recipients this block is skipped and the file stays in the
                // temp folder.
                try
                {
                    System.IO.File.Delete(System.IO.Path.GetTempPath() + "\\" + filename);
                }
                catch (Exception e)
                {
                    log.ErrorFormat("Failed to delete CSV file from temp folder: {0}", e.ToString());
                }
            }
            else
            {
                returnValue = 3;
                log.Error("Cannot send email.  No recipients.");
            }
            return returnValue;
        }

        /// <summary>
        /// Follows the same flow as the single-attachment overload, but sends two files in one
        /// SendAttachment2 call. Both names get the same seven-character trim, and failing to read
        /// either file fails that attempt as a whole.
        /// </summary>
        public int Send(int reportNo, string emailSubject, string emailBody, string filename, string filename1)
        {
            int returnValue = 0;
            string emailRecipients = GetEmailRecipients(reportNo);
            string strReturn = "";
            string csvFileName = filename.Substring(0, filename.Length - 7);
            string csvFileName1 = filename1.Substring(0, filename1.Length - 7);
            if (emailRecipients.Length > 0)
            {
                try
                {
                    string path = System.IO.Path.GetTempPath() + "\\" + filename;
                    string path1 = System.IO.Path.GetTempPath() + "\\" + filename1;
                    System.IO.FileInfo fileInfo = new FileInfo(path);
                    System.IO.FileInfo fileInfo1 = new FileInfo(path1);
                    long numBytes = fileInfo.Length;
                    long numBytes1 = fileInfo1.Length;

                    FileStream fs = new FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                    FileStream fs1 = new FileStream(path1, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                    BinaryReader br = new BinaryReader(fs);
                    BinaryReader br1 = new BinaryReader(fs1);
                    Byte[] buffer = br.ReadBytes((Int32)numBytes);
                    Byte[] buffer1 = br1.ReadBytes((Int32)numBytes1);

                    br.Close();
                    br1.Close();

                    EmailWebService.EmailWebServiceSoapClient emailSender = new EmailWebService.EmailWebServiceSoapClient();
                    strReturn = emailSender.SendAttachment2(pridalinDataSetSingleton.GetAttributeValue("Email Account"), pridalinDataSetSingleton.GetAttributeValue("Email Password"), pridalinDataSetSingleton.GetAttributeValue("Email From Address"), emailRecipients.ToString(), emailSubject, emailBody.ToString(), true, csvFileName, buffer, csvFileName1, buffer1);

                    if (strReturn != "OK")
                    {
                        log.InfoFormat("EmailWebService Error: {0}", strReturn);
                        throw new Exception();
                    }
                    else
                    {
                        log.InfoFormat("EmailWebService Response: {0}", strReturn);
                    }

                }
                catch (Exception ex)
                {
                    returnValue = 1;
                    log.ErrorFormat("Failed to send through primary EmailWebService: {0}", ex.ToString());
                    try
                    {
                        string path = System.IO.Path.GetTempPath() + "\\" + filename;
                        string path1 = System.IO.Path.GetTempPath() + "\\" + filename1;
                        System.IO.FileInfo fileInfo = new FileInfo(path);
                        System.IO.FileInfo fileInfo1 = new FileInfo(path1);
                        long numBytes = fileInfo.Length;
                        long numBytes1 = fileInfo1.Length;

                        FileStream fs = new FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                        FileStream fs1 = new FileStream(path1, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                        BinaryReader br = new BinaryReader(fs);
                        BinaryReader br1 = new BinaryReader(fs1);
                        Byte[] buffer = br.ReadBytes((Int32)numBytes);
                        Byte[] buffer1 = br1.ReadBytes((Int32)numBytes1);

                        br.Close();
                        br1.Close();
                        EmailWebServiceBackup.EmailWebServiceSoapClient emailSender = new EmailWebServiceBackup.EmailWebServiceSoapClient();
                        strReturn = emailSender.SendAttachment2(pridalinDataSetSingleton.GetAttributeValue("Email Account"), pridalinDataSetSingleton.GetAttributeValue("Email Password"), pridalinDataSetSingleton.GetAttributeValue("Email From Address"), emailRecipients.ToString(), emailSubject, emailBody.ToString(), true, csvFileName, buffer, csvFileName1, buffer1);

                        if (strReturn != "OK")
                        {
                            log.InfoFormat("EmailWebService Error: {0}", strReturn);
                            throw new Exception();
                        }
                        else
                        {
                            log.InfoFormat("BackupEmailWebService Response: {0}", strReturn);
                        }

                    }
                    catch (Exception e)
                    {
                        returnValue = 2;
                        log.ErrorFormat("Failed to send through backup EmailWebService: {0}", e.ToString());
                    }
                }
                // The two deletes run in order. If deleting the first file throws, the second
                // delete is skipped and only the error is logged.
                try
                {
                    System.IO.File.Delete(System.IO.Path.GetTempPath() + "\\" + filename);
                    System.IO.File.Delete(System.IO.Path.GetTempPath() + "\\" + filename1);
                }
                catch (Exception e)
                {
                    log.ErrorFormat("Failed to delete files from temp folder: {0}", e.ToString());
                }
            }
            else
            {
                returnValue = 3;
                log.Error("Cannot send email.  No recipients.");
            }
            return returnValue;
        }
    }
}
