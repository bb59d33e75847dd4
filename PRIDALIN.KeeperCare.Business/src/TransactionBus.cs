/*
 * Builds usage reports for a date range and emails them, and passes vending checks and transaction
 * inserts through to the dataset object returned by GetInstance. Each Send...Email method follows
 * the same path. It reads the attachment flags for the report, may collect card Ids that have
 * transactions but no user, and refills the dataset's Transactions table with a FillBy... adapter
 * call. It then walks those rows once, writing the same data to an HTML body, a CSV string and an
 * NPOI workbook. Rows are grouped by a control break on one column, so a Total is written whenever
 * the key changes and a Grand Total after the last row. Attachments are saved to the temp folder
 * before EmailBus.Send receives their bare names, and Send's int result is returned.
 */
using System;
using System.Text;
using PRIDALIN.KeeperCare.Domain;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.HSSF.Util;
using NPOI.HPSF;
using NPOI.POIFS.FileSystem;
using System.Configuration;
using System.Data.SqlClient;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// The only per-instance state is the logger and the dataset reference. Every report method
    /// builds its workbook, string builders and running totals as locals, so nothing from one
    /// report carries into the next except what is left in the dataset.
    /// </summary>
    public class TransactionBus
    {
        /// <summary>
        /// The logger name comes from reflection at construction time. Inside a field initializer,
        /// GetCurrentMethod is the constructor, so DeclaringType resolves to TransactionBus and log
        /// lines are grouped under that class.
        /// </summary>
        private readonly log4net.ILog log =
              log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Captured once when the object is built. Every method here reads or changes data through
        /// this reference: the pass-through checks, GetCompanyName, the Transactions table each
        /// report refills, and the MachineBins and Products rows the private helpers edit.
        /// </summary>
        private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();

        /// <returns>transaction title no.</returns>
        public int AddTransaction(string ipStr, string card, string pin, string bin)
        {
            // Pure delegation: the four strings go through unchecked, and the returned int is
            // whatever the dataset object produces, which the doc comment calls the transaction
            // title number.
            return pridalinDataSetSingleton.AddTransaction(ipStr, card, pin, bin);
        }

        /// <summary>
        /// Pass-through. Machine, card and selection stay strings here; any parsing or lookup
        /// happens in the dataset object, and its bool result comes back unchanged.
        /// </summary>
        public bool IsGroupValid(string machineNo, string cardId, string selectionNo)
        {
            return pridalinDataSetSingleton.IsGroupValid(machineNo, cardId, selectionNo);
        }

        /// <summary>
        /// Pass-through. Whether cardId belongs to a supervisor is decided entirely by the dataset
        /// object.
        /// </summary>
        public bool IsSupervisor(string cardId)
        {
            return pridalinDataSetSingleton.IsSupervisor(cardId);
        }

        /// <summary>
        /// Pass-through, with the same three identifiers as IsGroupValid. The limit rule itself
        /// lives in the dataset object.
        /// </summary>
        public bool IsLimitVendingValid(string machineNo, string cardId, string selectionNo)
        {
            return pridalinDataSetSingleton.IsLimitVendingValid(machineNo, cardId, selectionNo);
        }

        /// <summary>
        /// Unlike the other checks, this one returns an int rather than a bool. Its values are
        /// defined by the dataset object and passed back unchanged.
        /// </summary>
        public int IsProductVendingLimitValid(string machineNo, string cardId, string selectionNo)
        {
            return pridalinDataSetSingleton.IsProductVendingLimitValid(machineNo, cardId, selectionNo);
        }

        /// <summary>
        /// Write CSV file
        /// </summary>
        /// <param name="file">File Name</param>
        /// <param name="emailCSV">CSV text string</param>
        public void WriteCSV(string file, string emailCSV)
        {
            // Any failure to create or write the file is logged and swallowed, not rethrown. The
            // report methods carry on and still hand the file name to EmailBus.Send whether or not
            // the write succeeded.
            try
            {
                // WRITE CSV FILE
                System.IO.TextWriter writer = new System.IO.StreamWriter(file);
                // StreamWriter opened on a path creates or overwrites the file as UTF-8. The CSV
                // text already ends with a line break from AppendLine, so WriteLine adds one more
                // empty line at the end.
                writer.WriteLine(emailCSV);
                // Close flushes the buffered text to disk; until then the file may still be empty.
                writer.Close();
            }
            catch (Exception ex)
            {
                // Logs the target path along with the full exception text, including the stack
                // trace.
                log.ErrorFormat("Failed to create CSV file in temp folder: {0} \r\n{1}", file, ex.ToString());
            }
        }

        /// <summary>
        /// Get Attribute Name from PRIDALINDataSet
        /// </summary>
        public string GetCompanyName()
        {
            // Finds the attribute number for the literal Customer Name. Only a result of 0 or more
            // is used for the lookup; anything lower falls through to the default name.
            int AttributeNo = pridalinDataSetSingleton.GetAttributeNo("Customer Name");
            if (AttributeNo > -1)
            {
                // Builds a DataTable filter expression; for attribute number 7 this gives
                // [AttributeNo] = 7. Select evaluates it against the in-memory AttributeValues
                // rows, not the database.
                string whereClause = "[AttributeNo] = " + AttributeNo;
                PRIDALIN.KeeperCare.Domain.PRIDALINDataSet.AttributeValuesRow[] AttributeValuesRows =
                    (PRIDALINDataSet.AttributeValuesRow[])pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(whereClause);

                // If several values share the attribute, the first row Select returns is used.
                // With none, control falls through to the default.
                if (AttributeValuesRows.Length > 0)
                {
                    PRIDALINDataSet.AttributeValuesRow attributeValuesRow = AttributeValuesRows[0];
                    if (null != attributeValuesRow)
                    {
                        // The value is turned into text whatever the column's type. Each report
                        // uses this text in both attachment file names and as the workbook's
                        // Company document property.
                        return attributeValuesRow.Value.ToString();
                    }
                }
            }
            // Fixed fallback, used both when the attribute does not exist and when it has no value
            // row.
            return "PRIDALIN";
        }


        /// <summary>
        /// Reads one flag column of the Reports row for reportNo straight from the database over
        /// ADO.NET, bypassing the dataset. attachmentType is the column name; the report methods
        /// pass attachmentXLS or attachmentCSV.
        /// </summary>
        public bool isReportAttached(int reportNo, string attachmentType)
        {
            // Looks up the connection string by this exact configuration key. This line runs
            // before the try block, so a missing key surfaces as an exception from ToString on a
            // null entry instead of being logged below.
            string c = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            string queryString = null;
            SqlConnection connection = new SqlConnection(c);
            SqlCommand command;
            SqlDataReader reader;
            bool isAttached = false;

            try
            {
                connection.Open();
                // reportNo is bound below as a parameter, so it travels as a value and is not
                // spliced into the SQL text.
                queryString = "Select * from Reports where ReportNo = @reportNo";
                command = new SqlCommand(queryString, connection);
                command.Parameters.AddWithValue("@reportNo", reportNo);
                reader = command.ExecuteReader();

                // If several rows match, each one overwrites isAttached and the last row read
                // decides. With no row, the flag stays false.
                while (reader.Read())
                {
                    // The column value is rendered as text and parsed, so a bit column reading
                    // True or False works. A NULL becomes an empty string, which Convert.ToBoolean
                    // rejects with a FormatException; an unknown column name makes the reader
                    // throw. Both exceptions land in the catch below.
                    isAttached = Convert.ToBoolean(reader[attachmentType].ToString());
                    // The column name is joined into the format string itself, so it appears as a
                    // label before the logged value.
                    log.DebugFormat(attachmentType + ": {0}", reader[attachmentType].ToString());
                }
                // The reader is closed before its connection, the order ADO.NET expects.
                reader.Close();
                connection.Close();
            }
            catch (Exception ex)
            {
                // Every exception is logged with this same message, whether it is a connection
                // error, a bad column name or an unparsable flag. The method then returns whatever
                // isAttached held, normally false.
                string errmsg = "Connection to database failed.";
                log.ErrorFormat(errmsg + ": {0}", ex);
                // Close may be called even if Open never succeeded, so the catch path can always
                // call it.
                connection.Close();
            }

            return isAttached;
        }

        /// <summary>
        /// Returns the distinct card Ids that have transactions in the period but whose CardNo is
        /// not in Users, as one string with a space after each Id. An empty string means none were
        /// found, or the query failed before any row was read.
        /// </summary>
        public string gotUnknownCard(DateTime startDate, DateTime endDate)
        {
            string c = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            string queryString = null;
            SqlConnection connection = new SqlConnection(c);
            SqlCommand command;
            SqlDataReader reader;
            string unknownCardIds = "";

            try
            {
                connection.Open();
                // The join to Cards supplies the printable Id, and the NOT IN subquery keeps only
                // cards not assigned to any user. The start bound is inclusive and the end bound
                // exclusive, which together with the extra day added below covers whole days.
                queryString = "select distinct Id from Transactions T JOIN Cards c on T.CardNo = C.CardNo where TransactionDT >= @startDate AND TransactionDT < @endDate and T.CardNo not in (select CardNo from Users)";
                command = new SqlCommand(queryString, connection);
                // Dates are sent as short-date strings in the current culture. Any time of day is
                // dropped, and SQL Server converts the text to a date when it compares it with
                // TransactionDT.
                command.Parameters.AddWithValue("@startDate", startDate.ToShortDateString());
                // One day is added so the whole end day is included. An endDate on the last day of
                // a month becomes the first of the next, and TransactionDT must fall before that
                // midnight.
                command.Parameters.AddWithValue("@endDate", endDate.AddDays(1).ToShortDateString());
                reader = command.ExecuteReader();

                while (reader.Read())
                {
                    // Concatenation leaves a trailing space: Ids 17 and 42 give "17 42 ". Callers
                    // only test Length and print the string as it is.
                    unknownCardIds += reader["Id"] + " ";
                }
                // Normal path: the reader is closed, then the connection, after every row has been
                // appended.
                reader.Close();
                connection.Close();
            }
            catch (Exception ex)
            {
                string errmsg = "Connection to database failed.";
                // As in isReportAttached, any failure is logged under the connection message. Ids
                // gathered before the failure are still returned, so a partial list is possible.
                log.ErrorFormat(errmsg + ": {0}", ex);
                connection.Close();
            }

            return unknownCardIds;
        }

        /// <summary>
        /// Emails the usage report grouped by MachinesId and returns EmailBus.Send's result.
        /// reportNo selects the attachment flags and is passed on to Send; the two dates bound the
        /// FillByMachine query and also appear in the header and in the file names.
        /// </summary>
        public int SendUsageByMachineEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            // Each flag is a separate query over its own connection, run before any report work
            // starts.
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");
            // Run before the fill so the email header can carry the warning. It uses its own
            // connection and leaves the dataset untouched.
            string gotUnknownCardId = gotUnknownCard(startDate, endDate);

            string report = "PRIDALIN KeeperCare System - Usage by Machine Report";
            // Turning constraints off lets the fill load joined rows without unique or foreign-key
            // checks on the dataset. The setting is not restored afterwards, so it stays off for
            // every other user of the same dataset object.
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Fills the shared Transactions table for the period. qty is only logged; the
            // empty-report check below uses Transactions.Count instead.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByMachine(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            // Read once and reused for both file names and the workbook's Company property.
            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            // Next(1000000, 9999999) yields 1000000 to 9999998, and the seven digits are appended
            // after the extension. Repeated runs for the same period therefore get different names
            // in the temp folder, apart from an occasional repeat of digits.
            string csvFile = CompanyName + "-Usage by Machine Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            // Second draw from the same Random, so the CSV and XLS names normally end in different
            // digits.
            string xlsFile = CompanyName + "-Usage by Machine Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // Empty means no group has started yet; the first detail row seeds it with its
            // MachinesId.
            string prevCategory = "";

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // subtotal is the running sum of the current machine group. gt receives each subtotal
            // when its group closes, and the last group is added after the loop.
            double gt = 0.0;

            // emailCSV becomes the CSV attachment and email the HTML body. Both are filled row by
            // row in the same loop that writes the workbook, so all three outputs stay in the same
            // order.
            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();


            // Document properties: Company is set to the customer name and Subject to the report
            // title. They show in the file's properties, not in any cell.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            // Everything goes on one sheet. Row indices are zero-based: row 0 is the title, rows 2
            // and 3 hold the period, row 5 the headings.
            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            // One bold font object is shared by both bold styles below.
            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            // Used only for the title cell in row 0.
            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Style for Total and Grand Total money cells: bold, right-aligned, and using the same
            // numeric format as detail amounts.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            // Built-in data format index 8, the same one priceStyle uses, so totals and detail
            // amounts display alike.
            boldPriceStyle.DataFormat = (short)8;

            // Underlined but not bold; used only for the column headings.
            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            // WrapText lets a long heading fold within its fixed column width instead of spilling
            // into the next cell.
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // Applied to the text detail cells so long names and descriptions wrap inside their
            // column.
            wrapStyle.WrapText = true;

            // Detail amounts are stored as numbers with this format. The spreadsheet therefore
            // holds full-precision values, while the CSV and email show currency text rounded by
            // the culture format.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            // Rows 1 and 4 stay empty as spacers. CellUtil.GetRow creates a row the first time it
            // is asked for and returns the existing row after that.
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Headings sit in row 5 and detail data starts in row 6, the first value of
            // report_line below.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Machine", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Employee", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Card #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 5, "Price", headerStyle);
            // The doubled backslash is a C# escape, so the heading contains a single backslash
            // between Date and Time.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 6, "Transaction Date\\Time", headerStyle);


            // Landscape printing fits the seven columns across the page.
            sheet.PrintSetup.Landscape = true;

            // Widths are in 1/256 of a character, so 4608 is 18 characters, 2048 is 8 and 8192 is
            // 32. The Product column in index 4 is the widest.
            sheet.SetColumnWidth(0, 4608);
            sheet.SetColumnWidth(1, 5120);
            sheet.SetColumnWidth(2, 2048);
            sheet.SetColumnWidth(3, 2048);
            sheet.SetColumnWidth(4, 8192);
            sheet.SetColumnWidth(5, 3200);
            // 5888 / 256 = 23 characters, wide enough for the culture-formatted date and time
            // text.
            sheet.SetColumnWidth(6, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            // The whole body is one HTML table. Header rows span seven columns, matching the seven
            // cells of each detail row.
            email.AppendLine(String.Format("<tr><td colspan='7'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='7'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='7'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='7'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));

            // Non-empty only when gotUnknownCard found Ids, so the three warning rows appear only
            // then. The Id list is printed as returned, trailing space included.
            if (gotUnknownCardId.Length > 0)
            {
                email.AppendLine("<tr><td colspan='7'><font color='red'>There was transaction made by unknown user that is not shown in this report.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Please make sure the card ID(s) below is assigned to user and run the report again.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Card ID: " + gotUnknownCardId.ToString() + "</font></td></tr>");
            }

            // Blank spacer row between the header block and the column headings.
            email.AppendLine("<tr><td colspan='7'>&nbsp;</td></tr>");
            // The cell widths are percentages that add up to 100 across the seven headings. Price
            // and date are right-aligned to match the detail cells.
            email.AppendLine("<tr valign='bottom'><td width='10%'><u>Machine</u></td><td width='15%'><u>Employee</u></td><td width='15%'><u>Card #</u></td><td width='15%'><u>Part #</u></td><td width='15%'><u>Product</u></td><td width='10%' align='right'><u>Price</u></td><td width='20%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Machine\",\"Employee\",\"Card #\",\"Part #\",\"Product\",\"Price\",\"Transaction Date\\Time\"");

            // The empty case is decided by the table's row count after the fill. With no rows, one
            // placeholder goes into the sheet and one into the email, and the CSV keeps only its
            // header line.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                // Row 5 already holds the headings, so this replaces the Machine heading in column
                // 0 while the other headings stay in place.
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='7'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // Next sheet row to write. It starts just below the headings and advances once per
                // detail row and once per group Total.
                int report_line = 6;
                // Rows are read in table order, and grouping only looks at the previous key. The
                // loop does no sorting, so each machine gets a single Total only if the fill
                // returns equal MachinesId values next to each other.
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // The line amount is unit price × package quantity × vend quantity, e.g. 2.50
                    // × 12 × 2 = 60.00. A negative Quantity makes the amount negative and lowers
                    // the totals. Doubles keep full precision until the values are displayed.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // True only on the first row, so seeding here stops that row from closing an
                    // empty group.
                    if (prevCategory == "")
                    {
                        prevCategory = transaction["MachinesId"].ToString();
                    }

                    // Control break: the same key adds to the running subtotal, while a new key
                    // first closes the previous group. Trace: amounts A 10, A 5, B 7 give subtotal
                    // 15; at B a Total of 15 is written, gt becomes 15 and subtotal restarts at 7.
                    if (prevCategory == transaction["MachinesId"].ToString())
                    {
                        // The amount joins the open group; nothing is written for the group until
                        // its key changes or the loop ends.
                        subtotal += amount;
                    }
                    else
                    {
                        // Written before the current row's own lines, so the Total appears
                        // directly under the previous machine's last detail line. The amount uses
                        // the culture's currency format.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td align='right'><b>{4}</b></td><td align='right'><b>{5}</b></td><td align='right'>{6}</td></tr>",
                            "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                        // The same Total in the sheet: the label goes in the Product column and
                        // the value in the Price column.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, "Total:", boldPriceStyle);
                        // Created with CreateCell instead of CellUtil so the subtotal is stored as
                        // a number rather than text.
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(5);
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;

                        // The Total takes a row of its own, so the current detail row moves to the
                        // next one.
                        report_line++;

                        // The new machine becomes the key that following rows are compared
                        // against.
                        prevCategory = transaction["MachinesId"].ToString();
                        // Order matters here: the closed subtotal goes into gt before subtotal is
                        // overwritten by this row's amount, which opens the new group.
                        gt += subtotal;
                        subtotal = amount;
                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["MachinesId"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["UsersName"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["CardsId"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // The CSV line just appended wraps every field in quotes and doubles any quote
                    // inside it, so commas and quotes in names survive. Here the same row goes to
                    // the sheet, with text cells in wrapStyle.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["MachinesId"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["UsersName"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, transaction["CardsId"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 3, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, transaction["ProductsDescription"].ToString(), wrapStyle);
                    // INCREASED PRECISION (04/15/10)
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(5);
                    // SetCellValue(double) keeps the unrounded amount, unlike the currency text
                    // used in the CSV and email.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // The date and time go in as text from the column's ToString, so the cell
                    // follows the current culture's format and is not a spreadsheet date value.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 6, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Advances past the detail row just written.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Rows with a non-negative Quantity render plainly. The else branch wraps
                        // rows with a negative Quantity in red font markup, with the same cells
                        // and values.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td align='right'>{5}</td><td align='right'>{6}</td></tr>",
                            transaction["MachinesId"], transaction["UsersName"], transaction["CardsId"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td align='right'>{5}</td><td align='right'>{6}</td></tr></font>",
                            transaction["MachinesId"], transaction["UsersName"], transaction["CardsId"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The last group never meets a key change, so its Total is written here after the
                // loop, once gt has been brought up to date. With A 10, A 5, B 7 this prints Total
                // 7 and Grand Total 22.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td align='right'><b>{4}</b></td><td align='right'><b>{5}</b></td><td align='right'>{6}</td></tr>",
                    "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                // A row holding a horizontal rule comes first, then the Grand Total of every
                // amount in the period.
                email.AppendLine(string.Format("<tr><td colspan=7><hr></td></tr><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td align='right'><b>{4}</b></td><td align='right'><b>{5}</b></td><td align='right'>{6}</td></tr>",
                    "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "Grand Total:", string.Format("{0:C}", gt), "&nbsp;"));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, "Total:", boldPriceStyle);
                // In the sheet, the final group's Total sits on report_line and the Grand Total on
                // the row after it.
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(5);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;

                // The Grand Total label goes in the Product column, one row below the last Total.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 4, "Grand Total:", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(5);
                // gt already includes the last group from the addition after the loop.
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                // Keeps report_line past the final Total row; nothing else is written to the sheet
                // after this.
                report_line++;
            }

            // Closes the table in both the empty and the non-empty case.
            email.AppendLine("</table>");


            // The CSV file is written only when the report's flag asks for it. A write failure is
            // logged inside WriteCSV and does not stop the email.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            // The workbook is always built, but it reaches disk only when the XLS flag is set.
            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // NPOI writes the whole workbook to the stream, and FileMode.Create overwrites any
                // file with that name. An exception here is not caught in this method, so it
                // leaves before any email is sent.
                wb.Write(output);
                // Closing the stream flushes the file so it is complete before Send runs.
                output.Close();
            }

            // A new EmailBus is created for each call; only its Send overloads are used.
            EmailBus emlBus = new EmailBus();

            // The overload is picked by which attachments exist: both names, one name, or none.
            // Send gets only the bare file names, not the temp-folder path they were written
            // under.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            // With neither flag set, the HTML body goes alone.
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Same flow as SendUsageByMachineEmail, but the rows come from FillByMachineExt and have
        /// nine columns. Bin, Vendor and package quantity are added and Card # is dropped. In the
        /// sheet, Total labels sit in column 6 (PKG QTY) and sums in column 7 (Ext. Price).
        /// </summary>
        public int SendUsageByMachineExtEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");
            // Collected before the fill, as in the machine report, to drive the red warning rows.
            string gotUnknownCardId = gotUnknownCard(startDate, endDate);

            string report = "PRIDALIN KeeperCare System - Usage by Machine - Extended Report";
            // Constraints on the shared dataset are switched off and left off, as in the other
            // reports.
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // The loop reads Bin and Vendor by column name, so this fill must supply them.
            // Indexing a DataRow by a column name it lacks throws ArgumentException.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByMachineExt(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            // Feeds the file names and the workbook's Company property.
            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            // Random seven digits follow the extension, as in the machine report, so repeated runs
            // for one period get different names.
            string csvFile = CompanyName + "-Usage by Machine - Extended Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            string xlsFile = CompanyName + "-Usage by Machine - Extended Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // The group key is MachinesId, not Bin, so all bins of one machine fall into one
            // group.
            string prevCategory = "";

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // gt collects closed subtotals; the last group is added after the loop.
            double gt = 0.0;

            // The CSV and HTML bodies are built row by row alongside the workbook.
            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();


            // Same document properties as the other reports: Company is the customer name and
            // Subject the report title.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            // One sheet holds the title, period, headings and data rows.
            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Bold, right-aligned money style for Total and Grand Total cells.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            // Same built-in format index as priceStyle, so totals and detail amounts match.
            boldPriceStyle.DataFormat = (short)8;

            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            wrapStyle.WrapText = true;

            // Numeric format for detail amounts in column 7.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            // Period rows in 2 and 3; rows 1 and 4 stay empty.
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Nine headings in row 5, columns 0 to 8. Data starts at row 6.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Machine", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Bin", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Employee", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 5, "Vendor", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 6, "PKG QTY", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 7, "Ext. Price", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 8, "Transaction Date\\Time", headerStyle);


            // Landscape printing fits the nine columns across the page.
            sheet.PrintSetup.Landscape = true;

            // In 1/256-character units: 4608 is 18 characters and 2048 is 8.
            sheet.SetColumnWidth(0, 4608);
            sheet.SetColumnWidth(1, 2048);
            sheet.SetColumnWidth(2, 5120);
            sheet.SetColumnWidth(3, 4608);
            // 10240 / 256 = 40 characters, the widest column, for the product description.
            sheet.SetColumnWidth(4, 10240);
            sheet.SetColumnWidth(5, 5120);
            sheet.SetColumnWidth(6, 2048);
            sheet.SetColumnWidth(7, 3200);
            // 5888 / 256 = 23 characters for the date and time text.
            sheet.SetColumnWidth(8, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            email.AppendLine(String.Format("<tr><td colspan='7'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='7'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='7'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='7'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));

            // The warning rows appear only when gotUnknownCard returned at least one Id.
            if (gotUnknownCardId.Length > 0)
            {
                email.AppendLine("<tr><td colspan='7'><font color='red'>There was transaction made by unknown user that is not shown in this report.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Please make sure the card ID(s) below is assigned to user and run the report again.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Card ID: " + gotUnknownCardId.ToString() + "</font></td></tr>");
            }

            email.AppendLine("<tr><td colspan='7'>&nbsp;</td></tr>");
            // Bin is centred, and package quantity, price and date are right-aligned to match the
            // detail rows.
            email.AppendLine("<tr valign='bottom'><td width='10%'><u>Machine</u></td><td width='7%' align='center'><u>Bin</u></td><td width='15%'><u>Employee</u></td><td width='10%'><u>Part #</u></td><td width='15%'><u>Product</u></td><td width='10%'><u>Vendor</u></td><td width='7%' align='right'><u>Pkg Qty</u></td><td width='10%' align='right'><u>Ext Price</u></td><td width='18%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Machine\",\"Bin\",\"Employee\",\"Part #\",\"Product\",\"Vendor\",\"Pkg Qty\",\"Ext Price\",\"Transaction Date\\Time\"");

            // As in the machine report, the empty case depends on the table's row count, not on
            // qty.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                // Replaces the Machine heading in column 0 of row 5; the other headings remain.
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='7'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // First data row, directly below the headings.
                int report_line = 6;
                // Rows are taken in table order, so equal MachinesId values must already be next
                // to each other to form one group.
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // Same price × package quantity × quantity formula as the machine report; a
                    // negative Quantity yields a negative amount.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // Seeds the key on the first row so that row does not close an empty group.
                    if (prevCategory == "")
                    {
                        prevCategory = transaction["MachinesId"].ToString();
                    }

                    // Control break on MachinesId: a matching row adds to subtotal, and a new
                    // machine closes the group before its own lines are written.
                    if (prevCategory == transaction["MachinesId"].ToString())
                    {
                        subtotal += amount;
                    }
                    else
                    {
                        // Total row with six blank cells: the label sits under Pkg Qty and the sum
                        // under Ext Price, followed by an empty date cell.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td align='right'>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'><b>{6}</b></td><td align='right'><b>{7}</b></td><td align='right'>{8}</td></tr>",
                            "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                        // Sheet Total: label in column 6, numeric subtotal in column 7.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 6, "Total:", boldPriceStyle);
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(7);
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;

                        // The Total takes its own row; the current detail row goes on the next
                        // one.
                        report_line++;

                        // The new machine becomes the comparison key for later rows.
                        prevCategory = transaction["MachinesId"].ToString();
                        // gt takes the closed subtotal before subtotal restarts with this row's
                        // amount.
                        gt += subtotal;
                        subtotal = amount;
                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["MachinesId"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["Bin"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["UsersName"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["Vendor"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPackageQty"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // Just above, every CSV field is quoted with embedded quotes doubled. Here the
                    // sheet receives the same fields, in the same order, as wrapped text.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["MachinesId"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["Bin"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, transaction["UsersName"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 3, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, transaction["ProductsDescription"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 5, transaction["Vendor"].ToString(), wrapStyle);
                    // Package quantity is written as text from ToString, not as a number, unlike
                    // the amount in column 7.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 6, transaction["ProductsPackageQty"].ToString(), wrapStyle);
                    // INCREASED PRECISION (04/15/10)
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(7);
                    // The amount is stored as an unrounded double.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // The date and time are text in the current culture's format.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 8, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Moves to the next free sheet row.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Non-negative Quantity gives a plain row; the else branch adds red font
                        // markup around the same cells.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'>{6}</td><td align='right'>{7}</td><td align='right'>{8}</td></tr>",
                            transaction["MachinesId"], transaction["Bin"], transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], transaction["Vendor"], transaction["ProductsPackageQty"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'>{6}</td><td align='right'>{7}</td><td align='right'>{8}</td></tr></font>",
                            transaction["MachinesId"], transaction["Bin"], transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], transaction["Vendor"], transaction["ProductsPackageQty"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The final machine's Total, written after the loop because no key change closes
                // it.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td><b>{5}</b></td><td align='right'><b>{6}</b></td><td align='right'><b>{7}</b></td><td align='right'>{8}</td></tr>",
                    "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                // A rule row spanning nine columns, then the Grand Total of all groups.
                email.AppendLine(string.Format("<tr><td colspan=9><hr></td></tr><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'><b>{6}</b></td><td align='right'><b>{7}</b></td><td align='right'>{8}</td></tr>",
                    "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "&nbsp;", "Grand Total:", string.Format("{0:C}", gt), "&nbsp;"));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 6, "Total:", boldPriceStyle);
                // Final group Total in the sheet, on the row after the last detail line.
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(7);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;

                // Grand Total one row below, label in column 6 and value in column 7.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 6, "Grand Total:", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(7);
                // gt already includes the last subtotal from the addition after the loop.
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                report_line++;
            }

            // Table closed for both the empty and the filled case.
            email.AppendLine("</table>");


            // CSV written only when its flag is set; a failure is logged and the email still goes
            // out.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // Serialises the workbook; an exception here propagates out of the method and no
                // email is sent.
                wb.Write(output);
                output.Close();
            }

            EmailBus emlBus = new EmailBus();

            // Attachment names are passed without the temp path, in the same order as the other
            // reports: CSV, then XLS.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            // No attachments: the body alone is sent.
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Emails usage grouped by ProductsPartNum. Each group's Total also shows the summed unit
        /// quantity and a row count. This report does not call gotUnknownCard, so it has no
        /// unknown-card warning.
        /// </summary>
        public int SendUsageByProductEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");

            string report = "PRIDALIN KeeperCare System - Usage by Product Report";
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Rows come from FillByProduct; the loop expects rows for the same part number to
            // arrive together.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByProduct(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            // File names follow the same pattern as the other reports, with seven random digits
            // after the extension.
            string csvFile = CompanyName + "-Usage by Product Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            string xlsFile = CompanyName + "-Usage by Product Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // Empty until the first row seeds it with that row's part number.
            string prevCategory = "";
            // subQty sums package quantity × vend quantity for the current part: 12 × 2 plus 12 ×
            // 1 gives 36. When a new part starts it is set to that row's quantity rather than to
            // zero.
            int subQty = 0;
            // count is the number of rows in the current part's group. A new group starts it at 1
            // for the row that opened it.
            int count = 0;
            // grsQty is incremented on every row in both branches, so at the end it equals the
            // total number of detail rows. It is shown as the Grand Total count.
            int grsQty = 0;

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // gt collects each part's money subtotal; the last part is added after the loop.
            double gt = 0.0;

            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();


            // Workbook document properties: Company and Subject, as in the other reports.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Bold money style used for subtotal and Grand Total amounts, and for the Total and
            // Count labels.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            boldPriceStyle.DataFormat = (short)8;

            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            wrapStyle.WrapText = true;

            // Detail amounts in column 3 use this numeric format.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Five headings in row 5; data starts at row 6.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Qty per Unit", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Price", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Transaction Date\\Time", headerStyle);


            sheet.PrintSetup.Landscape = true;

            // 2560 / 256 = 10 characters for the part number; 12288 / 256 = 48 for the
            // description.
            sheet.SetColumnWidth(0, 2560);
            sheet.SetColumnWidth(1, 12288);
            sheet.SetColumnWidth(2, 3200);
            sheet.SetColumnWidth(3, 3200);
            sheet.SetColumnWidth(4, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            // This table has five columns per detail row; the header rows use colspan 4.
            email.AppendLine(String.Format("<tr><td colspan='4'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='4'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='4'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='4'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));
            email.AppendLine("<tr><td colspan='4'>&nbsp;</td></tr>");
            // Width percentages 20, 25, 15, 15 and 25 add up to 100 across the five headings.
            email.AppendLine("<tr valign='bottom'><td width='20%'><u>Part #</u></td><td width='25%'><u>Product</u></td><td width='15%' align='right'><u>Qty per Unit</u></td><td width='15%' align='right'><u>Price</u></td><td width='25%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Part #\",\"Product\",\"Qty per Unit\",\"Price\",\"Transaction Date\\Time\"");

            // No rows after the fill: the placeholder takes column 0 of the heading row, and the
            // email gets one italic line.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='4'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // Detail rows start right below the headings.
                int report_line = 6;
                // Part numbers must arrive together for each to get one Total, since the loop only
                // compares each row with the previous key.
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // Same money formula as the other reports: price × package quantity ×
                    // quantity.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // First row seeds the key so no empty group is closed.
                    if (prevCategory == "")
                    {
                        prevCategory = transaction["ProductsPartNum"].ToString();
                    }

                    // Same part: money, row count, unit quantity and the overall row count all
                    // grow. A new part closes the group first.
                    if (prevCategory == transaction["ProductsPartNum"].ToString())
                    {
                        // TOTAL
                        subtotal += amount;
                        // Counts rows, not units; a row vending 3 packs still adds 1.
                        count++;

                        // TOTAL QTY
                        subQty += Convert.ToInt32(transaction["ProductsPackageQty"]) * Convert.ToInt32(transaction["Quantity"]);

                        // TOTAL QTY COUNT
                        grsQty++;

                    }
                    else
                    {
                        // Total row: the label, the part's unit quantity and money subtotal in
                        // bold, and Count in the date column, e.g. Count: 3.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td align='right'><b>{1}</b></td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'><b>Count: {4}</b></td></tr>",
                            "&nbsp;", "Total:", subQty, string.Format("{0:C}", subtotal), count));

                        // The sheet Total label sits in the Product column.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, "Total:", boldPriceStyle);
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(2);
                        // The unit quantity total is numeric but styled with boldStyle, which has
                        // no number format, unlike the money cell beside it.
                        priceCell.SetCellValue(subQty);
                        priceCell.CellStyle = boldStyle;
                        priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                        // Money subtotal in column 3 with the bold price format.
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;
                        // Count is written as text, so the cell reads "Count: 3" and cannot be
                        // summed.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, "Count: " + count.ToString(), boldPriceStyle);

                        // The Total uses its own row.
                        report_line++;

                        // The new part becomes the comparison key.
                        prevCategory = transaction["ProductsPartNum"].ToString();

                        // gt takes the closed subtotal before the group counters restart from this
                        // row alone: subtotal becomes its amount, count 1 and subQty its unit
                        // quantity.
                        gt += subtotal;
                        subtotal = amount;
                        count = 1;

                        // TOTAL QTY
                        subQty = Convert.ToInt32(transaction["ProductsPackageQty"]) * Convert.ToInt32(transaction["Quantity"]);
                        // TOTAL QTY COUNT
                        grsQty++;

                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + (Convert.ToInt32(transaction["ProductsPackageQty"]) * Convert.ToInt32(transaction["Quantity"])).ToString().Replace("\"", "\"\"") + "\"," +
                        // INCREASED PRECISION (04/15/10)
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // Just above, each CSV field is quoted with embedded quotes doubled. The
                    // quantity field is the computed units, not the raw package quantity.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["ProductsDescription"].ToString(), wrapStyle);
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(2);
                    // Integer units for the row. Convert.ToInt32 rounds a fractional value to the
                    // nearest integer, ties to even, so a package quantity of 2.5 would count as
                    // 2.
                    priceCell2.SetCellValue((Convert.ToInt32(transaction["ProductsPackageQty"]) * Convert.ToInt32(transaction["Quantity"])));
                    // INCREASED PRECISION (04/15/10)
                    priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                    // Unrounded amount in column 3 with the numeric price format.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // Date and time as culture-formatted text.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Next free sheet row.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Non-negative Quantity rows render plainly. The else branch puts the same
                        // cells inside red font markup, and their unit count is negative.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td align='right'>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td></tr>",
                            // INCREASED PRECISION (04/15/10)
                            transaction["ProductsPartNum"], transaction["ProductsDescription"], Convert.ToInt32(transaction["ProductsPackageQty"]) * Convert.ToInt32(transaction["Quantity"]), string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td align='right'>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td></tr></font>",
                            transaction["ProductsPartNum"], transaction["ProductsDescription"], Convert.ToInt32(transaction["ProductsPackageQty"]) * Convert.ToInt32(transaction["Quantity"]), string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The last part's Total after the loop, with its unit quantity and row count.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td align='right'><b>{1}</b></td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'><b>Count: {4}</b></td></tr>",
                            "&nbsp;", "Total:", subQty, string.Format("{0:C}", subtotal), count));

                // The Grand Total leaves the quantity cell empty, because no unit quantity is
                // summed across parts. Its count is grsQty, the total number of rows.
                email.AppendLine(string.Format("<tr><td colspan=5><hr></td></tr><tr valign='top'><td>{0}</td><td align='right'><b>{1}</b></td><td align='right'><b></b></td><td align='right'><b>{2}</b></td><td align='right'><b>Count: {3}</b></td></tr>",
                    "&nbsp;", "Grand Total:", string.Format("{0:C}", gt), grsQty));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, "Total:", boldPriceStyle);
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(2);
                // The final part's unit quantity, again numeric with boldStyle.
                priceCell3.SetCellValue(subQty);
                priceCell3.CellStyle = boldStyle;
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;
                // Count text for the final part, matching the in-loop Total rows.
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, "Count: " + count.ToString(), boldPriceStyle);

                // The Grand Total row in the sheet carries no count, unlike the email's Grand
                // Total.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 1, "Grand Total:", boldPriceStyle);
                // Places an empty bold cell in the quantity column under the last Total's
                // quantity.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 2, "", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(3);
                // gt already includes the last part from the addition after the loop.
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                report_line++;
            }

            // Table closed in both the empty and the filled case.
            email.AppendLine("</table>");


            // The CSV is written only when requested; failures are logged, not thrown.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // Workbook write; an exception here leaves the method before Send.
                wb.Write(output);
                output.Close();
            }

            EmailBus emlBus = new EmailBus();

            // Attachment overload picked by the flags; only the bare names are passed.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Emails usage grouped by UsersName, with the unknown-card warning when such cards exist.
        /// The layout and flow match the machine report with five columns.
        /// </summary>
        public int SendUsageByEmployeeEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");
            // Cards without a user have no UsersName to group under, so they are listed in the
            // header instead.
            string gotUnknownCardId = gotUnknownCard(startDate, endDate);

            string report = "PRIDALIN KeeperCare System - Usage by Employee Report";
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Rows come from FillByEmployee; equal UsersName values must be next to each other for
            // one Total per person.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByEmployee(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            string csvFile = CompanyName + "-Usage by Employee Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            string xlsFile = CompanyName + "-Usage by Employee Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // The initial key is a literal rather than an empty string, so a first row whose
            // UsersName is empty still becomes the group key. A UsersName equal to this literal
            // would re-seed the key instead of closing a group.
            string prevCategory = "nullCategory1234";

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // gt collects each person's subtotal; the last one is added after the loop.
            double gt = 0.0;

            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();

            // Document properties as in the other reports.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Bold, right-aligned money style for Total and Grand Total cells.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            boldPriceStyle.DataFormat = (short)8;

            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            wrapStyle.WrapText = true;

            // Numeric format for detail amounts in column 3.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Five headings in row 5: employee, part, product, price, date.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Employee", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Price", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Transaction Date\\Time", headerStyle);


            sheet.PrintSetup.Landscape = true;

            // 5120 / 256 = 20 characters for the name and 10240 / 256 = 40 for the product.
            sheet.SetColumnWidth(0, 5120);
            sheet.SetColumnWidth(1, 2560);
            sheet.SetColumnWidth(2, 10240);
            sheet.SetColumnWidth(3, 3200);
            sheet.SetColumnWidth(4, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            // Header rows span the five data columns.
            email.AppendLine(String.Format("<tr><td colspan='5'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='5'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='5'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='5'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));

            // Same three warning rows as the machine report, shown only when Ids were returned.
            if (gotUnknownCardId.Length > 0)
            {
                email.AppendLine("<tr><td colspan='7'><font color='red'>There was transaction made by unknown user that is not shown in this report.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Please make sure the card ID(s) below is assigned to user and run the report again.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Card ID: " + gotUnknownCardId.ToString() + "</font></td></tr>");
            }

            email.AppendLine("<tr><td colspan='5'>&nbsp;</td></tr>");
            // Width percentages 20, 20, 20, 15 and 25 add up to 100.
            email.AppendLine("<tr valign='bottom'><td width='20%'><u>Employee</u></td><td width='20%'><u>Part #</u></td><td width='20%'><u>Product</u></td><td width='15%' align='right'><u>Price</u></td><td width='25%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Employee\",\"Part #\",\"Product\",\"Price\",\"Transaction Date\\Time\"");

            // Empty table after the fill: placeholder in the sheet and the email, CSV header only.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                // Replaces the Employee heading in row 5, column 0.
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='5'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // First data row below the headings.
                int report_line = 6;
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // Same price × package quantity × quantity amount as the other reports.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // True only before the first row, unless a name equals the sentinel.
                    if (prevCategory == "nullCategory1234")
                    {
                        prevCategory = transaction["UsersName"].ToString();
                    }

                    // Control break on UsersName: the same person accumulates, and a new person
                    // closes the group first.
                    if (prevCategory == transaction["UsersName"].ToString())
                    {
                        subtotal += amount;
                    }
                    else
                    {
                        // Total row: the label under Product and the sum under Price, with an
                        // empty date cell.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'>{4}</td></tr>",
                            "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                        // Sheet Total label in column 2 and numeric value in column 3.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, "Total:", boldPriceStyle);
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;

                        // The Total occupies its own row.
                        report_line++;

                        // The new person becomes the comparison key.
                        prevCategory = transaction["UsersName"].ToString();
                        // gt is updated before subtotal is reset to this row's amount.
                        gt += subtotal;
                        subtotal = amount;
                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["UsersName"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        // INCREASED PRECISION (04/15/10)
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // The CSV line above quotes each field and doubles embedded quotes. The sheet
                    // gets the same values as wrapped text.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["UsersName"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, transaction["ProductsDescription"].ToString(), wrapStyle);
                    // INCREASED PRECISION (04/15/10)
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                    // The amount stays an unrounded double in column 3.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // Culture-formatted date and time text.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Moves to the next sheet row.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Non-negative Quantity renders plainly; the else branch uses red markup
                        // for negative ones.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td></tr>",
                            transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td></tr></font>",
                            transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The final person's Total, since the loop ends without a key change to close it.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'>{4}</td></tr>",
                    "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                // A rule row, then the Grand Total over all people.
                email.AppendLine(string.Format("<tr><td colspan=6><hr></td></tr><tr valign='top'><td>{0}</td><td>{1}</td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'>{4}</td></tr>",
                    "&nbsp;", "&nbsp;", "Grand Total:", string.Format("{0:C}", gt), "&nbsp;"));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, "Total:", boldPriceStyle);
                // The final Total goes on report_line and the Grand Total on the next row.
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;

                // Grand Total label under the Product column, value under Price.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 2, "Grand Total:", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(3);
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                report_line++;
            }

            // The table is closed in every case.
            email.AppendLine("</table>");


            // CSV attachment only on request; failures are logged and the email still goes out.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // An exception while writing the workbook propagates and no email is sent.
                wb.Write(output);
                output.Close();
            }

            EmailBus emlBus = new EmailBus();

            // Attachments, if any, are passed by bare file name.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Emails usage grouped by AttributeValuesDeptNo, the department value each row carries
        /// from FillByDepartment. The flow matches the employee report with an added Department
        /// column.
        /// </summary>
        public int SendUsageByDepartmentEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");
            // Unknown-card Ids for the warning rows, collected before the fill.
            string gotUnknownCardId = gotUnknownCard(startDate, endDate);

            string report = "PRIDALIN KeeperCare System - Usage by Department Report";
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Equal AttributeValuesDeptNo values must arrive together for one Total per
            // department.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByDepartment(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            string csvFile = CompanyName + "-Usage by Department Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            string xlsFile = CompanyName + "-Usage by Department Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // Literal sentinel as in the employee report, so an empty department value on the
            // first row still seeds the key.
            string prevCategory = "nullCategory1234";

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // gt collects department subtotals; the last is added after the loop.
            double gt = 0.0;

            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();


            // Company and Subject document properties, as in every report.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Bold, right-aligned money style for Totals.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            boldPriceStyle.DataFormat = (short)8;

            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            wrapStyle.WrapText = true;

            // Numeric format for detail amounts in column 4.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Six headings in row 5, columns 0 to 5.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Department", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Employee", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Price", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 5, "Transaction Date\\Time", headerStyle);


            sheet.PrintSetup.Landscape = true;

            // 4608 is 18 characters, 5120 is 20 and 8192 is 32, in 1/256-character units.
            sheet.SetColumnWidth(0, 4608);
            sheet.SetColumnWidth(1, 5120);
            sheet.SetColumnWidth(2, 2048);
            sheet.SetColumnWidth(3, 8192);
            sheet.SetColumnWidth(4, 3200);
            sheet.SetColumnWidth(5, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            // Header rows span six columns, one per data cell.
            email.AppendLine(String.Format("<tr><td colspan='6'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='6'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='6'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='6'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));

            // Warning rows appear only when unknown card Ids were found.
            if (gotUnknownCardId.Length > 0)
            {
                email.AppendLine("<tr><td colspan='7'><font color='red'>There was transaction made by unknown user that is not shown in this report.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Please make sure the card ID(s) below is assigned to user and run the report again.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Card ID: " + gotUnknownCardId.ToString() + "</font></td></tr>");
            }

            email.AppendLine("<tr><td colspan='6'>&nbsp;</td></tr>");
            // Width percentages 15, 20, 15, 20, 10 and 20 add up to 100.
            email.AppendLine("<tr valign='bottom'><td width='15%'><u>Department</u></td><td width='20%'><u>Employee</u></td><td width='15%'><u>Part #</u></td><td width='20%'><u>Product</u></td><td width='10%' align='right'><u>Price</u></td><td width='20%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Department\",\"Employee\",\"Part #\",\"Product\",\"Price\",\"Transaction Date\\Time\"");

            // With no rows, only the placeholder and the headers are produced.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                // Replaces the Department heading in row 5, column 0.
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='6'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // Detail rows start at row 6.
                int report_line = 6;
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // Line amount from price, package quantity and quantity, as in the other
                    // reports.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // Seeds the department key on the first row.
                    if (prevCategory == "nullCategory1234")
                    {
                        prevCategory = transaction["AttributeValuesDeptNo"].ToString();
                    }

                    // Control break on the department value; a change writes the previous
                    // department's Total first.
                    if (prevCategory == transaction["AttributeValuesDeptNo"].ToString())
                    {
                        subtotal += amount;
                    }
                    else
                    {
                        // Total row: the label under Product and the sum under Price.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'><b>{3}</b></td><td align='right'><b>{4}</b></td><td align='right'>{5}</td></tr>",
                            "&nbsp;", "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                        // Sheet Total label in column 3 and value in column 4.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 3, "Total:", boldPriceStyle);
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(4);
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;

                        // The Total takes its own row.
                        report_line++;

                        // The new department becomes the comparison key.
                        prevCategory = transaction["AttributeValuesDeptNo"].ToString();

                        // gt takes the closed subtotal before subtotal restarts at this row's
                        // amount.
                        gt += subtotal;
                        subtotal = amount;
                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["AttributeValuesDeptNo"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["UsersName"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        // INCREASED PRECISION (04/15/10)
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // The CSV line above quotes each field and doubles embedded quotes. The
                    // department value leads the sheet row, as it does the CSV.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["AttributeValuesDeptNo"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["UsersName"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 3, transaction["ProductsDescription"].ToString(), wrapStyle);
                    // INCREASED PRECISION (04/15/10)
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(4);
                    // Unrounded amount as a number in column 4.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // Culture-formatted date and time text in column 5.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 5, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Next sheet row.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Non-negative Quantity renders plainly; the else branch wraps
                        // negative-quantity rows in red.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td align='right'>{4}</td><td align='right'>{5}</td></tr>",
                            transaction["AttributeValuesDeptNo"], transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td align='right'>{4}</td><td align='right'>{5}</td></tr></font>",
                            transaction["AttributeValuesDeptNo"], transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The last department's Total, written after the loop.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'><b>{3}</b></td><td align='right'><b>{4}</b></td><td align='right'>{5}</td></tr>",
                    "&nbsp;", "&nbsp;", "&nbsp;", "Total:", string.Format("{0:C}", subtotal), "&nbsp;"));

                // The Grand Total follows directly, with no rule row between them.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'><b>{3}</b></td><td align='right'><b>{4}</b></td><td align='right'>{5}</td></tr>",
                    "&nbsp;", "&nbsp;", "&nbsp;", "Grand Total:", string.Format("{0:C}", gt), "&nbsp;"));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 3, "Total:", boldPriceStyle);
                // Final Total on report_line; the Grand Total goes on the row after it.
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(4);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;

                // Grand Total label in column 3, value in column 4.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 3, "Grand Total:", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(4);
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                report_line++;
            }

            // Table closed in both cases.
            email.AppendLine("</table>");


            // The CSV is written only when flagged; errors are logged inside WriteCSV.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // Workbook write; exceptions propagate and no email is sent.
                wb.Write(output);
                output.Close();
            }

            EmailBus emlBus = new EmailBus();

            // Attachment overload chosen from the two flags.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Emails usage grouped by Job. The email and CSV carry JobDescription as a second column,
        /// while the sheet's eight columns leave it out.
        /// </summary>
        public int SendUsageByJobEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");
            // Unknown-card Ids for the red warning rows.
            string gotUnknownCardId = gotUnknownCard(startDate, endDate);

            string report = "PRIDALIN KeeperCare System - Usage by Job Report";
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Job values must arrive together for one Total per job.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByJob(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            string csvFile = CompanyName + "-Usage by Job Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            string xlsFile = CompanyName + "-Usage by Job Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // Empty until the first row seeds it with its Job.
            string prevCategory = "";

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // gt collects job subtotals; the last one is added after the loop.
            double gt = 0.0;

            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();


            // Company and Subject document properties.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Bold, right-aligned money style for Totals.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            boldPriceStyle.DataFormat = (short)8;

            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            wrapStyle.WrapText = true;

            // Numeric format for detail amounts in column 6.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Eight headings in row 5; there is no job description column in the sheet.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Job", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Machine", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Employee", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 5, "Pkg_Qty", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 6, "Price", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 7, "Transaction Date\\Time", headerStyle);


            sheet.PrintSetup.Landscape = true;

            // 4608 is 18 characters and 5120 is 20; the product column at 8192 is 32 characters.
            sheet.SetColumnWidth(0, 4608);
            sheet.SetColumnWidth(1, 4608);
            sheet.SetColumnWidth(2, 5120);
            sheet.SetColumnWidth(3, 2048);
            sheet.SetColumnWidth(4, 8192);
            sheet.SetColumnWidth(5, 3200);
            sheet.SetColumnWidth(6, 3200);
            sheet.SetColumnWidth(7, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            // Header rows span six columns although detail rows have nine cells.
            email.AppendLine(String.Format("<tr><td colspan='6'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='6'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='6'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='6'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));

            // Warning rows appear only when gotUnknownCard returned Ids.
            if (gotUnknownCardId.Length > 0)
            {
                email.AppendLine("<tr><td colspan='7'><font color='red'>There was transaction made by unknown user that is not shown in this report.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Please make sure the card ID(s) below is assigned to user and run the report again.</font></td></tr>");
                email.AppendLine("<tr><td colspan='7'><font color='red'>Card ID: " + gotUnknownCardId.ToString() + "</font></td></tr>");
            }

            email.AppendLine("<tr><td colspan='6'>&nbsp;</td></tr>");
            // Nine headings, including Job Description; the width percentages add up to 100.
            email.AppendLine("<tr valign='bottom'><td width='10%'><u>Job</u></td><td width='16%'><u>Job Description</u></td><td width='10%'><u>Machine</u></td><td width='12%'><u>Employee</u></td><td width='9%'><u>Part #</u></td><td width='17%'><u>Product</u></td><td width='5%' align='right'><u>Pkg Qty</u></td><td width='7%' align='right'><u>Price</u></td><td width='14%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Job Number\",\"Job Description\",\"Machine\",\"Employee\",\"Part #\",\"Product\",\"Pkg Qty\",\"Price\",\"Transaction Date\\Time\"");

            // No rows: placeholder only, CSV header only.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                // Replaces the Job heading in row 5, column 0.
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='7'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // First data row below the headings.
                int report_line = 6;
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // Same money formula as the other reports.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // Package quantity as a double, written as a numeric sheet cell below.
                    double qty_per_unit = Convert.ToDouble(transaction["ProductsPackageQty"]);
                    // Seeds the Job key on the first row.
                    if (prevCategory == "")
                    {
                        prevCategory = transaction["Job"].ToString();
                    }

                    // Control break on Job; a change writes the previous job's Total first.
                    if (prevCategory == transaction["Job"].ToString())
                    {
                        subtotal += amount;
                    }
                    else
                    {
                        // Total row with six leading cells: the label sits under Pkg Qty and the
                        // sum under Price.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'><b>{6}</b></td><td align='right'><b>{7}</b></td> <td align='right'><b>{8}</b></td></tr>",
                             "&nbsp", "&nbsp", "&nbsp", "&nbsp", "&nbsp", "&nbsp", "Total:", string.Format("{0:C}", subtotal), "&nbsp"));

                        // Sheet Total label in column 5 and value in column 6.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 5, "Total:", boldPriceStyle);
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(6);
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;

                        // The Total takes its own row.
                        report_line++;

                        // The new job becomes the comparison key.
                        prevCategory = transaction["Job"].ToString();
                        // gt takes the closed subtotal before subtotal restarts with this row's
                        // amount.
                        gt += subtotal;
                        subtotal = amount;
                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["Job"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["JobDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["MachinesId"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["UsersName"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPackageQty"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // The CSV line above quotes all nine fields and doubles embedded quotes. The
                    // sheet row skips JobDescription and starts with Job, then Machine.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["Job"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["MachinesId"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, transaction["UsersName"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 3, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, transaction["ProductsDescription"].ToString(), wrapStyle);
                    // Column 5 is written twice. The text cell made here is replaced by the
                    // numeric cell created on the next line, so the sheet holds qty_per_unit as a
                    // number in wrapStyle.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 5, transaction["ProductsPackageQty"].ToString(), wrapStyle);
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(5);
                    priceCell2.SetCellValue(qty_per_unit);
                    priceCell2.CellStyle = wrapStyle;
                    // INCREASED PRECISION (04/15/10)
                    priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(6);
                    // Unrounded amount in column 6 with the price format.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // Culture-formatted date and time text in column 7.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 7, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Next sheet row.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Non-negative Quantity renders plainly; the else branch wraps the same
                        // nine cells in red markup.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'>{6}</td><td align='right'>{7}</td><td align='right'>{8}</td></tr>",
                            transaction["Job"], transaction["JobDescription"], transaction["MachinesId"], transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], transaction["ProductsPackageQty"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'>{6}</td><td align='right'>{7}</td><td align='right'>{8}</td></tr></font>",
                            transaction["Job"], transaction["JobDescription"], transaction["MachinesId"], transaction["UsersName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], transaction["ProductsPackageQty"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The final job's Total, written after the loop.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td align='right'><b>{6}</b></td><td align='right'><b>{7}</b></td> <td align='right'><b>{8}</b></td></tr>",
                    "&nbsp", "&nbsp", "&nbsp", "&nbsp", "&nbsp", "&nbsp", "Total:", string.Format("{0:C}", subtotal), "&nbsp"));

                // A rule row, then the Grand Total. The label cell spans two columns so five
                // cells, the label, the sum and the last cell fill nine columns.
                email.AppendLine(string.Format("<tr><td colspan=9><hr></td></tr><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td colspan='2' align='right'><b>{5}</b></td><td align='right'><b>{6}</b></td> <td align='right'><b>{7}</b></td></tr>",
                    "&nbsp", "&nbsp", "&nbsp", "&nbsp", "&nbsp", "Grand Total:", string.Format("{0:C}", gt), "&nbsp"));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 5, "Total:", boldPriceStyle);
                // Final Total on report_line, in the Price column.
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(6);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;

                // Grand Total on the row after it, label in column 5 and value in column 6.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 5, "Grand Total:", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(6);
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                report_line++;
            }

            // Table closed in every case.
            email.AppendLine("</table>");


            // The CSV is written only when its flag is set.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // Workbook write; an exception here stops the method before the email.
                wb.Write(output);
                output.Close();
            }

            EmailBus emlBus = new EmailBus();

            // Attachment overload chosen by the flags; names are passed without the path.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Emails usage grouped by VendorsName. Like the product report, it does not query unknown
        /// cards, so it has no warning rows.
        /// </summary>
        public int SendUsageByVendorEmail(int reportNo, DateTime startDate, DateTime endDate)
        {
            bool attachXLS = isReportAttached(reportNo, "attachmentXLS");
            bool attachCSV = isReportAttached(reportNo, "attachmentCSV");

            string report = "PRIDALIN KeeperCare System - Usage by Vendor Report";
            pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;
            // Rows from FillByVendor must keep each vendor's rows together for one Total per
            // vendor.
            int qty = pridalinDataSetSingleton.TransactionsTableAdapter.FillByVendor(pridalinDataSetSingleton.PRIDALINDataSet.Transactions, startDate, endDate);
            log.DebugFormat("report = [{0}]; rowCount = {1}", report, qty);

            string CompanyName = GetCompanyName();
            Random rnd = new Random();
            string csvFile = CompanyName + "-Usage by Vendor Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".csv" + rnd.Next(1000000, 9999999).ToString();
            string xlsFile = CompanyName + "-Usage by Vendor Report-" + String.Format("{0:yyyy-MM-dd}", startDate) + " - " + String.Format("{0:yyyy-MM-dd}", endDate) + ".xls" + rnd.Next(1000000, 9999999).ToString();
            // Empty until the first row seeds it with its vendor name.
            string prevCategory = "";

            // FOR FULL PRECISION (04/15/10)
            double subtotal = 0.0;
            // gt collects vendor subtotals; the last is added after the loop.
            double gt = 0.0;

            StringBuilder emailCSV = new StringBuilder();
            StringBuilder email = new StringBuilder();


            // Create a new Workbook and Excel Work Sheets
            HSSFWorkbook wb = new HSSFWorkbook();


            // Company and Subject document properties.
            DocumentSummaryInformation dsi = PropertySetFactory.CreateDocumentSummaryInformation();
            dsi.Company = CompanyName;
            wb.DocumentSummaryInformation = dsi;

            SummaryInformation si = PropertySetFactory.CreateSummaryInformation();
            si.Subject = report;
            wb.SummaryInformation = si;

            HSSFSheet sheet = (HSSFSheet)wb.CreateSheet("Sheet1");

            HSSFFont boldFont = (HSSFFont)wb.CreateFont();
            boldFont.IsBold = true;

            HSSFCellStyle boldStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldStyle.SetFont(boldFont);

            // Bold, right-aligned money style for Totals.
            HSSFCellStyle boldPriceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            boldPriceStyle.SetFont(boldFont);
            // FOR FULL PRECISION (04/15/10)
            boldPriceStyle.Alignment = HorizontalAlignment.Right;
            boldPriceStyle.DataFormat = (short)8;

            HSSFFont headerFont = (HSSFFont)wb.CreateFont();
            headerFont.Underline = FontUnderlineType.Single;

            HSSFCellStyle headerStyle = (HSSFCellStyle)wb.CreateCellStyle();
            headerStyle.SetFont(headerFont);
            headerStyle.WrapText = true;

            HSSFCellStyle wrapStyle = (HSSFCellStyle)wb.CreateCellStyle();
            wrapStyle.WrapText = true;

            // Numeric format for detail amounts in column 3.
            HSSFCellStyle priceStyle = (HSSFCellStyle)wb.CreateCellStyle();
            // FOR FULL PRECISION (04/15/10)
            priceStyle.DataFormat = (short)8;

            // Create a row and write some header info
            CellUtil.CreateCell(CellUtil.GetRow(0, sheet), 0, report, boldStyle);
            CellUtil.CreateCell(CellUtil.GetRow(2, sheet), 0, "Report period start: " + startDate.ToShortDateString());
            CellUtil.CreateCell(CellUtil.GetRow(3, sheet), 0, "Report period end  : " + endDate.ToShortDateString());
            // Five headings in row 5: vendor, part, product, price, date.
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "Vendor", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 1, "Part #", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 2, "Product", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 3, "Price", headerStyle);
            CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 4, "Transaction Date\\Time", headerStyle);


            sheet.PrintSetup.Landscape = true;

            // 4608 is 18 characters, 2048 is 8 and 8192 is 32.
            sheet.SetColumnWidth(0, 4608);
            sheet.SetColumnWidth(1, 2048);
            sheet.SetColumnWidth(2, 8192);
            sheet.SetColumnWidth(3, 3200);
            sheet.SetColumnWidth(4, 5888);

            // APPEND EMAIL HEADER
            email.AppendLine("<table width='100%'>");
            // The title spans six columns; the other header rows span five.
            email.AppendLine(String.Format("<tr><td colspan='6'><font size='3'><b>{0}</b></font></td></tr>", report));
            email.AppendLine("<tr><td colspan='5'>&nbsp;</td></tr>");
            email.AppendLine(String.Format("<tr><td colspan='5'>Report period start: {0}</td></tr>", startDate.ToShortDateString()));
            email.AppendLine(String.Format("<tr><td colspan='5'>Report period end  : {0}</td></tr>", endDate.ToShortDateString()));
            email.AppendLine("<tr><td colspan='5'>&nbsp;</td></tr>");
            // Width percentages 20, 20, 25, 15 and 20 add up to 100.
            email.AppendLine("<tr valign='bottom'><td width='20%'><u>Vendor</u></td><td width='20%'><u>Part #</u></td><td width='25%'><u>Product</u></td><td width='15%' align='right'><u>Price</u></td><td width='20%' align='right'><u>Transaction Date\\Time</u></td></tr>");

            // APPEND CSV HEADER
            emailCSV.AppendLine("\"Vendor\",\"Part #\",\"Product\",\"Price\",\"Transaction Date\\Time\"");

            // Empty table: the placeholder only, with the CSV header alone.
            if (pridalinDataSetSingleton.PRIDALINDataSet.Transactions.Count == 0)
            {
                // Replaces the Vendor heading in row 5, column 0.
                CellUtil.CreateCell(CellUtil.GetRow(5, sheet), 0, "No data to report.");
                email.AppendLine("<tr><td colspan='5'><i>No data to report.</i></td></tr>");
            }
            else
            {
                // Detail rows start at row 6.
                int report_line = 6;
                foreach (PRIDALINDataSet.TransactionsRow transaction in pridalinDataSetSingleton.PRIDALINDataSet.Transactions)
                {
                    // Line amount: price × package quantity × quantity.
                    double amount = Convert.ToDouble(transaction["ProductsPrice"]) * Convert.ToDouble(transaction["ProductsPackageQty"]) * Convert.ToDouble(transaction["Quantity"]);
                    // Seeds the vendor key on the first row.
                    if (prevCategory == "")
                    {
                        prevCategory = transaction["VendorsName"].ToString();
                    }

                    // Control break on VendorsName; a change writes the previous vendor's Total
                    // first.
                    if (prevCategory == transaction["VendorsName"].ToString())
                    {
                        subtotal += amount;
                    }
                    else
                    {
                        // Total row: the label under Product and the sum under Price.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'>{4}</td></tr>",
                            "&nbsp", "&nbsp", "Total:", string.Format("{0:C}", subtotal), "&nbsp"));

                        // Sheet Total label in column 2 and value in column 3.
                        CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, "Total:", boldPriceStyle);
                        HSSFCell priceCell = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                        priceCell.SetCellValue(subtotal);
                        priceCell.CellStyle = boldPriceStyle;

                        // The Total takes its own row.
                        report_line++;

                        // The new vendor becomes the comparison key.
                        prevCategory = transaction["VendorsName"].ToString();

                        // gt is updated before subtotal restarts with this row's amount.
                        gt += subtotal;
                        subtotal = amount;
                    }

                    // PRINT CSV
                    emailCSV.AppendLine("\"" + transaction["VendorsName"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsPartNum"].ToString().Replace("\"", "\"\"") + "\"," +
                        "\"" + transaction["ProductsDescription"].ToString().Replace("\"", "\"\"") + "\"," +
                        // INCREASED PRECISION (04/15/10)
                        "\"" + string.Format("{0:C}", amount) + "\"," +
                        "\"" + transaction["TransactionsTransactionDT"].ToString().Replace("\"", "\"\"") + "\""
                    );


                    // The CSV line above quotes each field and doubles embedded quotes. The sheet
                    // row starts with the vendor name.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 0, transaction["VendorsName"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 1, transaction["ProductsPartNum"].ToString(), wrapStyle);
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, transaction["ProductsDescription"].ToString(), wrapStyle);
                    // INCREASED PRECISION (04/15/10)
                    HSSFCell priceCell2 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                    // Unrounded amount in column 3.
                    priceCell2.SetCellValue(amount);
                    priceCell2.CellStyle = priceStyle;
                    // Culture-formatted date and time text.
                    CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 4, transaction["TransactionsTransactionDT"].ToString(), wrapStyle);

                    // Next sheet row.
                    report_line++;


                    // PRINT EMAIL
                    if (Convert.ToInt32(transaction["Quantity"]) >= 0)
                    {
                        // Non-negative Quantity renders plainly; the else branch shows
                        // negative-quantity rows in red.
                        email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td></tr>",
                            transaction["VendorsName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                    else
                    {
                        // RENDER RED LINE
                        email.AppendLine(string.Format("<font color='red'><tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td></tr></font>",
                            transaction["VendorsName"], transaction["ProductsPartNum"], transaction["ProductsDescription"], string.Format("{0:C}", amount), transaction["TransactionsTransactionDT"]));
                    }
                }

                // NEW LINE
                gt += subtotal;

                // The last vendor's Total, written after the loop.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'>{4}</td></tr>",
                    "&nbsp", "&nbsp", "Total:", string.Format("{0:C}", subtotal), "&nbsp"));

                // The Grand Total follows directly, with no rule row.
                email.AppendLine(string.Format("<tr valign='top'><td>{0}</td><td>{1}</td><td align='right'><b>{2}</b></td><td align='right'><b>{3}</b></td><td align='right'>{4}</td></tr>",
                    "&nbsp", "&nbsp", "Grand Total:", string.Format("{0:C}", gt), "&nbsp"));

                // PRINT SUBTOTAL
                CellUtil.CreateCell(CellUtil.GetRow(report_line, sheet), 2, "Total:", boldPriceStyle);
                // Final Total on report_line, value in column 3.
                HSSFCell priceCell3 = (HSSFCell)CellUtil.GetRow(report_line, sheet).CreateCell(3);
                priceCell3.SetCellValue(subtotal);
                priceCell3.CellStyle = boldPriceStyle;

                // Grand Total on the next row.
                CellUtil.CreateCell(CellUtil.GetRow(report_line + 1, sheet), 2, "Grand Total:", boldPriceStyle);
                priceCell3 = (HSSFCell)CellUtil.GetRow(report_line + 1, sheet).CreateCell(3);
                priceCell3.SetCellValue(gt);
                priceCell3.CellStyle = boldPriceStyle;

                report_line++;
            }

            // The table is closed whether or not rows were found.
            email.AppendLine("</table>");


            // CSV attachment written only on request.
            if (attachCSV)
                WriteCSV(Path.GetTempPath() + "\\" + csvFile, emailCSV.ToString());

            if (attachXLS)
            {
                // Save the workbook to the filesystem
                FileStream output = new FileStream(Path.GetTempPath() + "\\" + xlsFile, FileMode.Create);
                // Workbook write; an exception here prevents the email.
                wb.Write(output);
                output.Close();
            }

            EmailBus emlBus = new EmailBus();

            // The final Send overload depends on which attachments were produced.
            if (attachCSV && attachXLS) return emlBus.Send(reportNo, report, email.ToString(), csvFile, xlsFile);
            if (attachCSV) return emlBus.Send(reportNo, report, email.ToString(), csvFile);
            if (attachXLS) return emlBus.Send(reportNo, report, email.ToString(), xlsFile);
            return emlBus.Send(reportNo, report, email.ToString());
        }

        /// <summary>
        /// Looks up the product assigned to one machine bin in the in-memory MachineBins table; no
        /// database query is made.
        /// </summary>
        private int Get_ProductPK(int machinePK, int bin)
        {
            int ProductPK = 0;

            try
            {
                // Filter expression for DataTable.Select: machinePK 5 and bin 3 give MachineNo=5
                // AND Bin=3. Both are integers joined in directly.
                string whereClause = "MachineNo=" + machinePK + " AND Bin=" + bin;
                // Indexing [0] throws when no row matches; when several match, the first one
                // returned is used.
                ProductPK = ((PRIDALINDataSet.MachineBinsRow)pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(whereClause)[0]).ProductNo;
            }
            catch (Exception ex)
            {
                // Logs the lookup failure with its full exception text.
                log.ErrorFormat("EXCEPTION getting product from database: {0}", ex.ToString());
                // A bare throw rethrows the same exception with its original stack trace, so
                // callers still see the failure.
                throw;
            }

            // Reached only after a successful lookup; the initial 0 is never returned on failure.
            return ProductPK;
        }

        /// <summary>
        /// Removes one unit from a product's stock in the dataset and stamps LastModified. The
        /// change stays in memory until something saves the dataset.
        /// </summary>
        private void Update_ProductQty(int productPK)
        {
            try
            {
                // Filter on the product key, e.g. ProductNo=12.
                string whereClause = "ProductNo=" + productPK;
                // Throws when no product row has this key; the catch logs and rethrows.
                PRIDALINDataSet.ProductsRow productRow = (PRIDALINDataSet.ProductsRow)pridalinDataSetSingleton.PRIDALINDataSet.Products.Select(whereClause)[0];
                // Exactly one unit per call, e.g. CurrentQty 10 becomes 9.
                productRow.CurrentQty = productRow.CurrentQty - 1;
                // DateTime.Now is local time, not UTC.
                productRow.LastModified = DateTime.Now;
            }
            catch (Exception ex)
            {
                // Logs the failure before rethrowing it unchanged.
                log.ErrorFormat("EXCEPTION updating product quantity: {0}", ex.ToString());
                throw;
            }

        }

        /// <summary>
        /// The same one-unit decrement as Update_ProductQty, applied to the MachineBins row found
        /// with Get_ProductPK's filter.
        /// </summary>
        private void Update_MachineBinQty(int machinePK, int bin)
        {
            try
            {
                // Same machine-and-bin filter as Get_ProductPK.
                string whereClause = "MachineNo=" + machinePK + " AND Bin=" + bin;
                // Throws when the bin does not exist; the first match is used if there are
                // several.
                PRIDALINDataSet.MachineBinsRow machineBinRow = (PRIDALINDataSet.MachineBinsRow)pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(whereClause)[0];
                // One unit removed from the bin's count, e.g. 5 becomes 4.
                machineBinRow.CurrentQty = machineBinRow.CurrentQty - 1;
                // Stamped with local time, like the product row.
                machineBinRow.LastModified = DateTime.Now;
            }
            catch (Exception ex)
            {
                log.ErrorFormat("EXCEPTION updating machine bin quantity: {0}", ex.ToString());
                // Rethrows unchanged after logging, so the caller decides how to handle a missing
                // bin.
                throw;
            }

        }
    }
}
