/*
 * Builds and sends the low product inventory report. It fills the shared Products table through
 * FillByLowInventory, then builds the same rows three ways in one pass: CSV text, an NPOI .xls
 * workbook and an HTML table for the mail body. Two per-report flags, read straight from the
 * Reports table with ADO.NET, decide whether the CSV and XLS files are written to the temp folder.
 * The same flags choose which EmailBus.Send overload gets called. The company name taken from the
 * "Customer Name" attribute goes into the file names and the workbook properties.
 */
using System;
using System.Reflection;
using log4net;
using System.IO;
using System.Linq;
using System.Text;
using NPOI.HPSF;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using System.Data.SqlClient;
using System.Configuration;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// ProductBus Class file
    /// </summary>
    public class ProductBus
    {
        /// <summary>
        /// Gets Class specific log
        /// </summary>
        private readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Gets Database singleton
        /// </summary>
        private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();

        /// <summary>
        /// Write CSV file with "results" returned from SendLowProductInventoryEmail(report) for the attached .csv file in the email
        /// </summary>
        /// <param name="file">full path\filename</param>
        /// <param name="emailCSV">csv results returned from SendLowProductInventoryEmail(report)</param>
        public void WriteCSV(string file, string emailCSV)
        {
            try
            {
                // StreamWriter with just a path replaces any existing file. WriteLine adds a line
                // break after the text, which already ends with one from AppendLine.
                TextWriter tw = new StreamWriter(file);
                tw.WriteLine(emailCSV);
                tw.Close();
            }
            catch (Exception ex)
            {
                this.log.ErrorFormat("Failed to create CSV file in temp folder: {0} \r\n{1}", file, ex.ToString());
            }
        }

        /// <summary>
        /// Method to check if attachmentXLS or attachmentCSV is allowed for current reportNo
        /// </summary>
        /// <param name="reportNo">Report number</param>
        /// <param name="attachmentType">Attachment column name</param>
        /// <returns>boolean: attachment is allowed</returns>
        public bool isReportAttached(int reportNo, string attachmentType)
        {
            // The connection string is read by name from the application configuration, and an
            // entry that is missing there fails before the try block.
            string connection = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            string sqlQuery = null;

            SqlConnection dbConnection = new SqlConnection(connection);
            SqlCommand dbCommand;
            SqlDataReader dbDataReader;

            bool attached = false;

            try
            {
                dbConnection.Open();
                // ReportNo is sent as a parameter. attachmentType itself is used below as a column
                // name, so it must be an existing column of Reports.
                sqlQuery = "Select * from Reports where ReportNo = @reportNo";

                dbCommand = new SqlCommand(sqlQuery, dbConnection);
                dbCommand.Parameters.AddWithValue("@reportNo", reportNo);
                dbDataReader = dbCommand.ExecuteReader();

                //execute the select query
                while (dbDataReader.Read())
                {
                    // Convert.ToBoolean on the text form accepts only "True" or "False" (any
                    // case), so other text throws and goes to the catch. If several rows match,
                    // the last one read decides. With no row the result stays false.
                    attached = Convert.ToBoolean(dbDataReader[attachmentType].ToString());
                    log.DebugFormat(attachmentType + ": {0}", dbDataReader[attachmentType].ToString());
                }

                dbDataReader.Close();
                dbConnection.Close();
            }
            catch (Exception ex)
            {
                string error = "Connection to database failed.";

                // Errors are logged and swallowed, so callers get false (or the last value read)
                // instead of an exception.
                log.ErrorFormat(error + ": {0}", ex);
                dbConnection.Close();
            }
            return attached;
        }

        /// <summary>
        /// Method to get Customer Name from AttributeValues
        /// </summary>
        public string GetCompanyName()
        {
            // get customer name
            int attributeNo = this.pridalinDataSetSingleton.GetAttributeNo("Customer Name");

            // The lookup is the same one that AttributeValueBus uses for the root of the location
            // tree: the first row of the "Customer Name" attribute.
            if (attributeNo > -1)
            {
                string filter = string.Format("[AttributeNo] = {0}", attributeNo);
                PRIDALINDataSet.AttributeValuesRow[] rows = (PRIDALINDataSet.AttributeValuesRow[])this.pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(filter);

                if (rows.Length != 0)
                {
                    PRIDALINDataSet.AttributeValuesRow av = rows[0];

                    if (av != null)
                    {
                        return av.Value.ToString();
                    }
                }
            }
            // "PRIDALIN" is the fallback when the attribute or its row is missing, so the name is
            // never null here.
            return "PRIDALIN";
        }
        /// <summary>
        /// Fetch products with low inventory and send email for reporting uses
        /// </summary>
        /// <returns>Email report result</returns>
        public int SendLowProductInventoryEmail(int reportNo)
        {

            // Each flag is a separate database round trip, and a read that fails counts as "not
            // attached".
            bool xlsAttached = this.isReportAttached(reportNo, "attachmentXLS");
            bool csvAttached = this.isReportAttached(reportNo, "attachmentCSV");
            string report = "PRIDALIN KeeperCare System - Low Product Inventory Report";

            // Get the low inventory products
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Constraint checking is turned off for the whole shared data set before the fill, and
            // it is not turned back on in this method. rowCount is only logged, and the empty
            // check below uses Products.Count.
            int rowCount = pridalinDataSetSingleton.ProductsTableAdapter.FillByLowInventory(pridalinDataSetSingleton.PRIDALINDataSet.Products);             // Filled DataTable PRIDALINDataSet.Products  
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, rowCount);

            // Create CSV file
            string companyName = this.GetCompanyName();
            Random random = new Random();
            // The name is built from the company name, a " -Low Product  Inventory Report-" part
            // with a double space, the date as yyyy-MM-dd, the extension and then seven digits.
            // Random.Next's upper bound is exclusive, so the digits run from 1000000 to 9999998.
            string tmpCsvFileName = companyName + "-Low Product  Inventory Report-" + String.Format("{0:yyyy-MM-dd}", DateTime.Today) + ".csv" + random.Next(1000000, 9999999).ToString();
            string tmpXlsFileName = companyName + "-Low Product  Inventory Report-" + String.Format("{0:yyyy-MM-dd}", DateTime.Today) + ".xls" + random.Next(1000000, 9999999).ToString();
            StringBuilder csv = new StringBuilder();
            StringBuilder eml = new StringBuilder();

            // Create Excel file
            HSSFWorkbook wb = new HSSFWorkbook();
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = companyName;
            wb.DocumentSummaryInformation = dsi;
            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;
            // The workbook is in the binary .xls format. Row 0 holds the title, row 2 the date,
            // row 5 the column headers, and data starts at row 6.
            HSSFSheet worksheet = (HSSFSheet)wb.CreateSheet("Sheet1");
            
            // set font style & bold;
            HSSFFont fontBold = (HSSFFont)wb.CreateFont();
            fontBold.IsBold = true;
            HSSFCellStyle styleBold = (HSSFCellStyle)wb.CreateCellStyle();
            styleBold.SetFont(fontBold);
            HSSFCellStyle styleBoldRight = (HSSFCellStyle)wb.CreateCellStyle();
            styleBoldRight.SetFont(fontBold);
            styleBoldRight.Alignment = HorizontalAlignment.Right;
            styleBoldRight.DataFormat = 8;
            HSSFFont fontUnderline = (HSSFFont)wb.CreateFont();
            fontUnderline.Underline = FontUnderlineType.Single;
            HSSFCellStyle styleUnderline = (HSSFCellStyle)wb.CreateCellStyle();
            styleUnderline.SetFont(fontUnderline);
            styleUnderline.WrapText = true;

            // custom cell style
            HSSFCellStyle styleWrap = (HSSFCellStyle)wb.CreateCellStyle();
            styleWrap.WrapText = true;

            //custom cell data format style
            HSSFCellStyle styleData = (HSSFCellStyle)wb.CreateCellStyle();
            styleData.DataFormat = 8;

            // sheet header
            CellUtil.CreateCell(CellUtil.GetRow(0, worksheet), 0, report, styleBold);
            // The date in the sheet, like the one in the file names, comes from DateTime.Today in
            // yyyy-MM-dd format.
            CellUtil.CreateCell(CellUtil.GetRow(2, worksheet), 0, "Report dated: " + String.Format("{0:yyyy-MM-dd}", DateTime.Today));
            // These headers differ a little from the CSV and mail headers ("Part #" against "Part
            // No.").
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 0, "Part #", styleUnderline);
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 1, "Product", styleUnderline);
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 2, "Vendor", styleUnderline);
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 3, "Vendor Phone", styleUnderline);
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 4, "Price", styleUnderline);
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 5, "Current Qty", styleUnderline);
            CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 6, "Order Qty", styleUnderline);
            worksheet.PrintSetup.Landscape = true;
            // Widths are in 1/256 of a character, so 2048 is 8 characters wide, 8192 is 32, 4608
            // is 18, 2560 is 10 and 3200 is 12.5.
            worksheet.SetColumnWidth(0, 2048);
            worksheet.SetColumnWidth(1, 8192);
            worksheet.SetColumnWidth(2, 4608);
            worksheet.SetColumnWidth(3, 2560);
            worksheet.SetColumnWidth(4, 3200);
            worksheet.SetColumnWidth(5, 2048);
            worksheet.SetColumnWidth(6, 2048);

            // email html base
            eml.AppendLine("<table width='100%'>");
            // Every HTML row spans or fills seven columns, matching the seven report fields.
            eml.AppendLine(string.Format("<tr><td colspan='7'><font size='3'><b>{0}</b></font></td></tr>", report));
            eml.AppendLine("<tr><td colspan='7'>&nbsp;</td></tr>");
            eml.AppendLine("<tr valign='bottom'><td width='15%'><u>Part No.</u></td><td width='30%'><u>Product</u></td><td width='15%'><u>Vendor</u></td><td width='15%'><u>Vendor Phone</u></td><td width='5%' align='right'><u>Price</u></td><td width='10%' align='right'><u>Current Qty</u></td><td width='10%' align='right'><u>Order Qty</u></td></tr>");

            // CSV header
            csv.AppendLine("\"Part No.\",\"Product\",\"Vendor\",\"Vendor Phone\",\"Price\",\"Current Qty\",\"Order Qty\"");

            // when no products with low inventory, report that there is no data
            if (pridalinDataSetSingleton.PRIDALINDataSet.Products.Count == 0)
            {
                // CellUtil.CreateCell creates the cell anew on the existing header row, so this
                // message takes the place of the "Part #" header. The CSV is left with its header
                // line only.
                CellUtil.CreateCell(CellUtil.GetRow(5, worksheet), 0, "No data to report.");
                eml.AppendLine("<tr><td colspan='7'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // Data rows start right below the header row at index 5.
                int rowIndex = 6;
                // In each CSV field quotes are doubled and the field is wrapped in quotes. The
                // price is written as a currency string in the current culture and is the one
                // field not escaped.
                foreach (PRIDALINDataSet.ProductsRow row in pridalinDataSetSingleton.PRIDALINDataSet.Products)
                {
                    // populate CSV file and the body text for the email
                    csv.AppendLine(
                          "\"" + row["ProductsPartNum"].ToString().Replace("\"", "\"\"") +
                        "\",\"" + row["ProductsDescription"].ToString().Replace("\"", "\"\"") +
                        "\",\"" + row["VendorsName"].ToString().Replace("\"", "\"\"") +
                        "\",\"" + row["VendorsPhone"].ToString().Replace("\"", "\"\"") +
                        "\",\"" + string.Format("{0:C}", row["ProductsPrice"]) +
                        "\",\"" + row["ProductsCurrentQty"].ToString().Replace("\"", "\"\"") +
                        "\",\"" + row["ProductsOrderQty"].ToString().Replace("\"", "\"\"") +
                        "\"");

                    // populate worksheet
                    CellUtil.CreateCell(CellUtil.GetRow(rowIndex, worksheet), 0, row["ProductsPartNum"].ToString(), styleWrap);
                    // Text cells use the wrapping style so that long descriptions grow the row
                    // height instead of spilling over.
                    CellUtil.CreateCell(CellUtil.GetRow(rowIndex, worksheet), 1, row["ProductsDescription"].ToString(), styleWrap);
                    CellUtil.CreateCell(CellUtil.GetRow(rowIndex, worksheet), 2, row["VendorsName"].ToString(), styleWrap);
                    CellUtil.CreateCell(CellUtil.GetRow(rowIndex, worksheet), 3, row["VendorsPhone"].ToString(), styleWrap);

                    // The price is written as a number rather than text, so that Excel can
                    // calculate with it, and it gets the styleData format.
                    HSSFCell cellData = (HSSFCell)CellUtil.GetRow(rowIndex, worksheet).CreateCell(4);
                    cellData.SetCellValue(Convert.ToDouble(row["ProductsPrice"]));
                    cellData.CellStyle = styleData;

                    CellUtil.CreateCell(CellUtil.GetRow(rowIndex, worksheet), 5, row["ProductsCurrentQty"].ToString(), styleWrap);
                    CellUtil.CreateCell(CellUtil.GetRow(rowIndex, worksheet), 6, row["ProductsOrderQty"].ToString(), styleWrap);

                    rowIndex += 1;

                    // populate email body text
                    eml.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td align='right'>{4}</td><td align='right'>{5}</td><td align='right'>{6}</td></tr>",
                        row["ProductsPartNum"],
                        row["ProductsDescription"],
                        row["VendorsName"],
                        row["VendorsPhone"],
                        string.Format("{0:C}", row["ProductsPrice"]),
                        row["ProductsCurrentQty"],
                        row["ProductsOrderQty"]
                        ));
                }
            }
            // The closing tag is added in both branches, so the body is always a complete table.
            eml.AppendLine("</table>");

            // The CSV text is built even when no file is wanted, and it is written only when the
            // report's flag is set.
            if (csvAttached)
            {
                //write csv file to temp folder
                WriteCSV(Path.GetTempPath() + "\\" + tmpCsvFileName, csv.ToString());
            }

            if (xlsAttached)
            {
                // The workbook is written to a new or truncated file in the temp folder under the
                // random name.
                FileStream file = new FileStream(Path.GetTempPath() + "\\" + tmpXlsFileName, FileMode.Create);
                wb.Write(file);
                file.Close();
            }

            EmailBus bus = new EmailBus();            
            // Only the bare file names are passed to Send, not the temp paths. With both flags
            // set, the CSV name comes before the XLS name.
            if (csvAttached & xlsAttached)
                return bus.Send(reportNo, report, eml.ToString(), tmpCsvFileName, tmpXlsFileName);

            else if (csvAttached)
                return bus.Send(reportNo, report, eml.ToString(), tmpCsvFileName);

            else if (xlsAttached)
                return bus.Send(reportNo, report, eml.ToString(), tmpXlsFileName);

            else
                return bus.Send(reportNo, report, eml.ToString());
        }
    }
}
