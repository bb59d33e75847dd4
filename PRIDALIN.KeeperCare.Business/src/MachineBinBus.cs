/*
 * Updates stock figures for machine bins and builds four emailed stock reports, each an HTML table
 * body with optional CSV and XLS attachments. Two SaveBin overloads edit a row in the shared
 * singleton dataset's MachineBins table and push it with Update_MachineBins, while the third reads
 * and rewrites the bin directly through SQL. Every report first asks isReportAttached which
 * attachments the report number wants, names the files from GetCompanyName, then fills an HTML
 * StringBuilder, a CSV StringBuilder and an NPOI workbook side by side, writes the chosen files to
 * the temp folder and hands the bare file names to EmailBus.Send. The two bin inventory reports
 * refill MachineBins with report rows and switch off the dataset's constraint checking, on the
 * same table the dataset-based SaveBin overloads search. The reorder and low-machine reports
 * stream rows from stored procedures and group them by machine and part, closing each group
 * through createSubTotal.
 */
using System;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Business
{
	/// <summary>
	/// Holds no state of its own beyond the logger and the dataset reference. The methods that
	/// query SQL open and close their own connections per call, and the report methods create a
	/// fresh EmailBus each time they send.
	/// </summary>
	public class MachineBinBus
	{
		/// <summary>
		/// The logger is named after the type found through reflection, so its output is tagged
		/// with MachineBinBus. Debug lines record quantities, report titles and row counts; error
		/// lines record every exception this class catches, with its full text.
		/// </summary>
		private readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		/// <summary>
		/// Fetched from GetInstance when each MachineBinBus is created. The dataset-based SaveBin
		/// overloads, GetCompanyName and the two bin inventory reports all read or change the
		/// dataset reached through this reference, so changes made by one method are seen by the
		/// others.
		/// </summary>
		private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();

		/// <summary>
		/// Overwrites product, quantities and capacity of an existing bin row in the cached
		/// MachineBins table, stamps LastModified with local time and has Update_MachineBins
		/// persist it. maxQty is stored in the Capacity column. The row is found by filtering the
		/// cached table, so it must already be loaded there; if no row matches, indexing the empty
		/// result with [0] throws IndexOutOfRangeException before any field changes.
		/// </summary>
		public void SaveBin(int machineNo, int bin, int productNo, int currentQty, int minQty, int maxQty)

		{
			// DataTable.Select filter syntax; the two integers are formatted straight into the
			// text, so machine 3 and bin 12 give MachineNo = 3 AND Bin = 12. If several rows share
			// the pair, only the first one returned is changed.
			string searchExpression = String.Format("MachineNo = {0} AND Bin = {1}",
													machineNo, bin);

			// Select returns a plain DataRow array; the cast to the typed row gives property
			// access to the columns set below and fails if the table holds another row type.
			PRIDALINDataSet.MachineBinsRow dr = (PRIDALINDataSet.MachineBinsRow)(pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(searchExpression)[0]);

			dr.ProductNo = productNo;
			dr.CurrentQty = currentQty;
			dr.MinQty = minQty;
            // Capacity takes maxQty as given; the SQL-based overload may later raise it when a
            // fill pushes the count above it.
            dr.Capacity = maxQty;
            // DateTime.Now is local time, so the stamp follows the server's time zone rather than
            // UTC.
            dr.LastModified = DateTime.Now;


			// Called once after all fields are set, so a single call carries the row's whole
			// change to the store.
			pridalinDataSetSingleton.Update_MachineBins();
		}
		/// <summary>
		/// Same lookup, precondition and update as the first overload, plus the vending-limit
		/// settings: the group and limit flags, the group number and the per-day and per-week item
		/// counts, each copied as passed with no range check.
		/// </summary>
		public void SaveBin(int machineNo, int bin, int productNo, int currentQty, int minQty, int maxQty, bool GroupVending, bool LimitVending, int GroupNo, int ItemPerDay, int ItemPerWeek)
		{
			string searchExpression = String.Format("MachineNo = {0} AND Bin = {1}",
													machineNo, bin);

			PRIDALINDataSet.MachineBinsRow dr = (PRIDALINDataSet.MachineBinsRow)(pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(searchExpression)[0]);

			dr.ProductNo = productNo;
			dr.CurrentQty = currentQty;
			dr.MinQty = minQty;
			dr.Capacity = maxQty;
			dr.LastModified = DateTime.Now;
			// These five columns are set only by this overload; the first overload leaves whatever
			// values the row already holds.
			dr.GroupVending = GroupVending;
			dr.LimitVending = LimitVending;
			dr.GroupNo = GroupNo;
			dr.ItemPerDay = ItemPerDay;
			dr.ItemPerWeek = ItemPerWeek;
			pridalinDataSetSingleton.Update_MachineBins();
		}
		/// <summary>
		/// Changes a bin's stock directly in the database rather than through the cached dataset:
		/// it reads CurrentQty and Capacity, recomputes them for the operation and writes both back
		/// with a fresh LastModified. operation is compared case-sensitively with FILL and CYC; any
		/// other text leaves the quantity as read, yet the row is still rewritten and Capacity may
		/// still be raised. Database errors are logged and rethrown, so the caller sees the
		/// failure.
		/// </summary>
		public void SaveBin(int machineNo, string operation, int bin, int qty)
		{
			// If the named entry is missing from the configuration, the indexer returns null and
			// ToString throws NullReferenceException before any connection is opened.
			string myConnection = System.Configuration.ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
	
			string mySQL = null;
			System.Data.SqlClient.SqlConnection myConnectionSQL;
			System.Data.SqlClient.SqlCommand myCommand;

			// Both stay 0 when no row matches, so a FILL on a missing bin computes qty alone; the
			// UPDATE, with the same WHERE clause, then finds no row either.
			int CurrentQty = 0;
			int Capacity = 0;

			myConnectionSQL = new System.Data.SqlClient.SqlConnection(myConnection);

			//Query capacity
			try
			{
				myConnectionSQL.Open();

				// Parameterised by machine and bin; only the CurrentQty and Capacity columns of
				// the result are read.
				mySQL = "Select * from MachineBins where MachineNo = @MachineNo AND  Bin = @Bin";
				myCommand = new System.Data.SqlClient.SqlCommand(mySQL, myConnectionSQL);
				myCommand.Parameters.AddWithValue("@MachineNo", machineNo);
				myCommand.Parameters.AddWithValue("@Bin", bin);

				System.Data.SqlClient.SqlDataReader rdr = myCommand.ExecuteReader();
				// If more than one row matched, the loop keeps the last row's values. A NULL
				// column becomes an empty string, which Convert.ToInt32 rejects with
				// FormatException; that lands in the catch below and is rethrown.
				while (rdr.Read())
				{
					CurrentQty = Convert.ToInt32(rdr["CurrentQty"].ToString());
					log.DebugFormat(@"CurrentQty: {0}", rdr["CurrentQty"].ToString());

					Capacity = Convert.ToInt32(rdr["Capacity"].ToString());
					log.DebugFormat(@"Capacity: {0}", rdr["Capacity"].ToString());
				}

				rdr.Close();
				myConnectionSQL.Close();

			}
			catch (Exception error)
			{
				// The same message is logged for any exception in the read, including a conversion
				// error, with the full exception text appended; the bare throw rethrows the
				// original exception with its stack trace intact.
				string logMessage = "Connection to database failed.";
				log.ErrorFormat(logMessage + ": {0}", error);

				myConnectionSQL.Close();
				throw;
			}

			//Recalc Cur Qt
			switch (operation)
			{
				// FILL adds the delivered amount to the stored count: a stored 5 plus qty 8 gives
				// 13.
				case "FILL":
					CurrentQty += qty;
					break;
				case "CYC":
					// CYC replaces the count with qty outright: a stored 5 and qty 4 gives 4.
					CurrentQty = qty;
					break;
			}

			//Recalc capacity
			if (CurrentQty > Capacity)
			{
				Capacity = CurrentQty;
			}

			log.DebugFormat(@"setting bin [{0}] to qty [{1}].", bin, CurrentQty);


			//Update MachineBins
			System.Data.SqlClient.SqlConnection myConnectionSQL2;
			System.Data.SqlClient.SqlCommand myCommand2;

			// A second connection is opened for the write after the first was closed; the values
			// written are the ones computed in memory above, not re-read.
			myConnectionSQL2 = new System.Data.SqlClient.SqlConnection(myConnection);

			try
			{
				myConnectionSQL2.Open();
				// Only three columns change; the product, minimum and vending settings of the bin
				// stay as they are.
				mySQL = "UPDATE MachineBins SET CurrentQty=@CurrentQty, Capacity=@Capacity, LastModified=@LastModified WHERE MachineNo = @MachineNo AND  Bin = @Bin";

				myCommand2 = new System.Data.SqlClient.SqlCommand(mySQL, myConnectionSQL2);
				myCommand2.Parameters.AddWithValue("@Capacity", Capacity);
				myCommand2.Parameters.AddWithValue("@CurrentQty", CurrentQty);
				// Local time, as in the dataset-based overloads, so both paths stamp LastModified
				// the same way.
				myCommand2.Parameters.AddWithValue("@LastModified", DateTime.Now);
				myCommand2.Parameters.AddWithValue("@MachineNo", machineNo);
				myCommand2.Parameters.AddWithValue("@Bin", bin);

				// The UPDATE returns no result set, so the return value of ExecuteScalar is
				// ignored. A failure is logged and thrown on to the caller.
				myCommand2.ExecuteScalar();

				myConnectionSQL2.Close();

			}
			catch (Exception error)
			{
				// Logged and rethrown as for the read, so a failed write also reaches the caller
				// after the connection is closed.
				string logMessage = "Connection to database failed.";
				log.ErrorFormat(logMessage + ": {0}", error);

				myConnectionSQL2.Close();
				throw;
			}

		}
		/// <summary>
		/// Writes the whole CSV text to the given path, creating or overwriting the file with UTF-8
		/// text; WriteLine adds one more line break after the text, which already ends in one from
		/// AppendLine. Any exception, such as a missing folder or denied access, is logged and not
		/// rethrown, so the report method is not told and goes on to send its email.
		/// </summary>
		public void WriteCSV(string file, string emailCSV)
		{
			//Write CSV file
			try
			{
				System.IO.TextWriter myWriter = new System.IO.StreamWriter(file);
				myWriter.WriteLine(emailCSV);
				myWriter.Close();


			}
			catch (Exception error)
			{
				log.ErrorFormat(@"Failed to create CSV file in temp folder: {0} \r\n{1}", file, error.ToString());
			}
		}
		/// <summary>
		/// Returns the Boolean held in the Reports column named by attachmentType for the given
		/// report. The name is used as the reader's column index, so it must be a Reports column;
		/// an unknown name throws IndexOutOfRangeException, which is caught. The result is false
		/// when no row exists, when the value is NULL (its empty string fails Convert.ToBoolean),
		/// or on any database error, since the catch logs and does not rethrow; with several rows
		/// the last one wins.
		/// </summary>
		public bool isReportAttached(int reportNo, string attachmentType)
		{

			string myConnection = System.Configuration.ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
			string mySQL = null;
			System.Data.SqlClient.SqlConnection myConnectionSQL;
			System.Data.SqlClient.SqlCommand myCommand;
			bool value = false;

			myConnectionSQL = new System.Data.SqlClient.SqlConnection(myConnection);

			try
			{
				myConnectionSQL.Open();

				mySQL = "Select * from Reports where ReportNo = @reportNo";
				myCommand = new System.Data.SqlClient.SqlCommand(mySQL, myConnectionSQL);
				myCommand.Parameters.AddWithValue("@reportNo", reportNo);

				System.Data.SqlClient.SqlDataReader rdr = myCommand.ExecuteReader();
				while (rdr.Read())
				{

					// The value passes through its string form, so a bit column yields True or
					// False, which Convert.ToBoolean parses without regard to case.
					value = Convert.ToBoolean(rdr[attachmentType].ToString());
					log.DebugFormat(attachmentType+@": {0}", rdr[attachmentType].ToString());
				}

				rdr.Close();
				myConnectionSQL.Close();

			}
			catch (Exception error)
			{
				string logMessage = "Connection to database failed.";
				log.ErrorFormat(logMessage + ": {0}", error);

				myConnectionSQL.Close();
			}
			return value;
		}
		/// <summary>
		/// Returns the value of the Customer Name attribute from the cached AttributeValues table,
		/// falling back to PRIDALIN when no attribute number is found or no value row exists. The
		/// result goes unchanged into the attachment file names and the workbook's Company
		/// property, so its characters become part of the file names.
		/// </summary>
		public string GetCompanyName()
		{
			string companyName = "PRIDALIN";

			// Any id of zero or more is treated as found; -1 or lower skips the lookup and keeps
			// the default name.
			int id = pridalinDataSetSingleton.GetAttributeNo("Customer Name");
			if (id > -1)
			{

				string searchExpression = string.Format(@"[AttributeNo] = {0}", id);

				// The table is searched in memory, so it must have been loaded; the bin inventory
				// reports call Fill_All first, while the other callers depend on an earlier load,
				// and with an empty table no rows are found and the default name is used.
				PRIDALINDataSet.AttributeValuesRow[] dataRows = (PRIDALINDataSet.AttributeValuesRow[])(pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(searchExpression));

				if (dataRows.Length > 0)
				{
					// Only the first matching row counts when several rows share the attribute
					// number.
					PRIDALINDataSet.AttributeValuesRow dataRow = dataRows[0];
					if (dataRow != null)
					{
						companyName = dataRow.Value.ToString();
					}
				}
			}
			return companyName;
		}
		/// <summary>
		/// Builds the full bin inventory report from rows loaded into MachineBins by
		/// FillByBinInventory: one line per bin in the HTML body, the CSV and the worksheet, in the
		/// order the rows sit in the table. It returns whatever EmailBus.Send returns for the
		/// chosen attachment combination. Unlike the attachment lookups, it lets exceptions from
		/// the fill, the row conversions or the XLS write propagate, and then no email is sent.
		/// </summary>
		public int SendBinInventoryEmail(int reportNo)
		{
			// Two separate queries, one per flag; each falls back to false on any error, so a
			// failed lookup just sends the email without that attachment.
			bool attachmentXLS = isReportAttached(reportNo, "attachmentXLS");
			bool attachmentCSV = isReportAttached(reportNo, "attachmentCSV");

			string report = "PRIDALIN KeeperCare System - Machine Bin Inventory Report";
			// Fill_All loads the cached dataset, which GetCompanyName then searches. Constraint
			// checking is switched off afterwards and before MachineBins is filled by the report
			// query, whose rows carry columns such as MachinesId and VendorsName that are read by
			// name below. The flag is not set back here, so later fills of the shared dataset also
			// run without constraint checks.
			pridalinDataSetSingleton.Fill_All();
			pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;

			// The returned row count is only logged; the emptiness test further down reads the
			// table's Count instead.
			var rowCount = pridalinDataSetSingleton.MachineBinsTableAdapter.FillByBinInventory(pridalinDataSetSingleton.PRIDALINDataSet.MachineBins);

			log.DebugFormat(@"report = [{0}]; rowCount = {1}", report, rowCount);

			string companyName = GetCompanyName();

			//Get CSV file path/name
			Random random = new Random();
			// Each attachment name joins the company name, the report title and today's date, then
			// appends a random number from 1000000 to 9999998 after the extension, so a name reads
			// like companyName-Machine Bin Inventory Report-<date>.csv4821937. The number makes a
			// clash between same-day runs unlikely; the CSV and XLS names take separate draws from
			// one Random.
			string CSVattachment = companyName + @"-Machine Bin Inventory Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".csv" + random.Next(1000000, 9999999).ToString();
			string XLSattachment = companyName + @"-Machine Bin Inventory Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".xls" + random.Next(1000000, 9999999).ToString();


			//Build CSV content
			System.Text.StringBuilder emailCSV = new System.Text.StringBuilder();
			// emailBody collects HTML table rows and emailCSV the comma-separated lines; both grow
			// in step with the worksheet rows, so the three outputs list the same data in the same
			// order.
			System.Text.StringBuilder emailBody = new System.Text.StringBuilder();

			NPOI.HSSF.UserModel.HSSFWorkbook workbook;
			// HSSFWorkbook produces the older binary .xls format; the summary information set just
			// below puts the company name and the report title into the file's document
			// properties.
			workbook = new NPOI.HSSF.UserModel.HSSFWorkbook();
			NPOI.HPSF.DocumentSummaryInformation dsInfo = NPOI.HPSF.PropertySetFactory.CreateDocumentSummaryInformation();
			dsInfo.Company = companyName;
			NPOI.HPSF.SummaryInformation siInfo = NPOI.HPSF.PropertySetFactory.CreateSummaryInformation();
			siInfo.Subject = report;

			workbook.DocumentSummaryInformation = dsInfo;
			workbook.SummaryInformation = siInfo;

			///create a worksheet with NPOI HSSFSheet
			NPOI.HSSF.UserModel.HSSFSheet sheet1 = (NPOI.HSSF.UserModel.HSSFSheet)workbook.CreateSheet("Sheet1");

			///create cell style object of NPOI.HSSF.UserModel.HSSFCellStyle for add style of fonts
			NPOI.HSSF.UserModel.HSSFFont boldFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			boldFont.IsBold = true;

			// csTitle is bold and used for the report title; the bold font object is shared by
			// every style that calls SetFont with it.
			NPOI.HSSF.UserModel.HSSFCellStyle csTitle = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csTitle.SetFont(boldFont);

			NPOI.HSSF.UserModel.HSSFCellStyle csPrice = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csPrice.SetFont(boldFont);
			csPrice.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;
			csPrice.DataFormat = 8;

			NPOI.HSSF.UserModel.HSSFFont headerFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			headerFont.Underline = NPOI.SS.UserModel.FontUnderlineType.Single;

			/* Creating the column headers */
			NPOI.HSSF.UserModel.HSSFCellStyle csHeader = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// The header style underlines and wraps text, so long headers such as Current Qty can
			// break inside the narrow columns set below.
			csHeader.SetFont(headerFont);
			csHeader.WrapText = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csData = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// csData wraps long text such as product descriptions; it is applied only to the text
			// cells, while numeric cells keep the default style.
			csData.WrapText = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csDataPrice = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// csDataPrice is applied only to the price cells of the data rows.
			csDataPrice.DataFormat = 8;

			/* Report title */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(0, sheet1), 0, report, csTitle);
			// The date uses DateTime.Today with an explicit yyyy-MM-dd pattern, matching the date
			// in the attachment names.
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(2, sheet1), 0, @"Report dated: " + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today));

			/* Create Column Headers */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"Machine", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 1, @"Bin", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 2, @"Part #", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 3, @"Product", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 4, @"Current Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 5, @"Min Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 6, @"Order Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 7, @"Vendor", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 8, @"Price", csHeader);

			//set sheet orientation to landscape
			sheet1.PrintSetup.Landscape = true;

			//Configure column width
			sheet1.SetColumnWidth(0, 4608);
			sheet1.SetColumnWidth(1, 2048);
			sheet1.SetColumnWidth(2, 2048);
			sheet1.SetColumnWidth(3, 8192);
			sheet1.SetColumnWidth(4, 2048);
			sheet1.SetColumnWidth(5, 2048);
			sheet1.SetColumnWidth(6, 2048);
			sheet1.SetColumnWidth(7, 4608);
			sheet1.SetColumnWidth(8, 3200);


			/* Email body header */
			emailBody.AppendLine(@"<table width='100%'>");
			emailBody.AppendLine(string.Format(@"<tr><td colspan='9'><font size='3'><b>{0}</b></font></td></tr>", report));
			emailBody.AppendLine(@"<tr><td colspan='9'>&nbsp;</td></tr>");
			emailBody.AppendLine(@"<tr valign='bottom'><td width='10%'><u>Machine</u></td><td width='5%'><u>Bin</u></td><td width='10%'><u>Part No.</u></td><td width='20%'><u>Product</u></td><td width='10%'><u>Current Qty</u></td><td width='10%'><u>Min Qty</u></td><td width='10%'><u>Order Qty</u></td><td width='15%'><u>Vendor</u></td><td width='10%' align='right'><u>Price</u></td></tr>");

			/* Create CSV header */
			emailCSV.AppendLine(@"""Machine"",""Bin"",""Part No."",""Product"",""Current Qty"",""Min Qty"",""Order Qty"",""Vendor"",""Price""");

			// With no rows, the notice is written into row 5 column 0, over the Machine header
			// cell, and the HTML gets a single italic row; the CSV keeps only its header line.
			if (pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Count == 0)
			{
				NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"No data to report.");
				emailBody.AppendLine(@"<tr><td colspan='9'><i>No data to report.</i></td></tr>");
			}
			else
			{
				/* create rows of data to Excel file and CSV */
				int rowNum = 6;

				foreach (PRIDALINDataSet.MachineBinsRow myDS in pridalinDataSetSingleton.PRIDALINDataSet.MachineBins)
				{
					// Each text field has embedded quotes doubled before being wrapped in quotes,
					// so a description 12" hose becomes "12"" hose". The price is formatted with
					// {0:C} in the current culture, so its currency symbol and separators depend
					// on the machine running the report; the surrounding quotes keep a comma
					// inside it within one field.
					emailCSV.AppendLine(@"""" + myDS["MachinesId"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["MachineBinsBin"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["ProductsPartNum"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["ProductsDescription"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["MachineBinsCurrentQty"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["MachineBinsMinQty"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["ProductsOrderQty"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["VendorsName"].ToString().Replace(@"""", @"""""") + @""",""" + string.Format(@"{0:C}", myDS["ProductsPrice"]) + @"""");

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 0, myDS["MachinesId"].ToString(), csData);
					NPOI.HSSF.UserModel.HSSFCell cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(1);
					cell1.SetCellValue(Convert.ToDouble(myDS["MachineBinsBin"]));

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 2, myDS["ProductsPartNum"].ToString(), csData);
					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 3, myDS["ProductsDescription"].ToString(), csData);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(4);
					cell1.SetCellValue(Convert.ToDouble(myDS["MachineBinsCurrentQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(5);
					cell1.SetCellValue(Convert.ToDouble(myDS["MachineBinsMinQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(6);
					cell1.SetCellValue(Convert.ToDouble(myDS["ProductsOrderQty"]));

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 7, myDS["VendorsName"].ToString(), csData);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(8);
					// The price cell holds the raw number and takes csDataPrice, while the CSV and
					// HTML show the culture's currency text.
					cell1.SetCellValue(Convert.ToDouble(myDS["ProductsPrice"]));
					cell1.CellStyle = csDataPrice;

					rowNum++;

					// The nine HTML cells follow the header order; only the price cell is
					// right-aligned, matching its header.
					emailBody.AppendLine(string.Format(@"<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td>{6}</td><td>{7}</td><td align='right'>{8}</td></tr>",
															myDS["MachinesId"],
															myDS["MachineBinsBin"],
															myDS["ProductsPartNum"],
															myDS["ProductsDescription"],
															myDS["MachineBinsCurrentQty"],
															myDS["MachineBinsMinQty"],
															myDS["ProductsOrderQty"],
															myDS["VendorsName"],
															string.Format(@"{0:C}", myDS["ProductsPrice"])

																			)
							);
				}
			}

			// Closed after both branches, so the empty and the filled report end the same way.
			emailBody.AppendLine(@"</table>");

			//Write it out to CSV format
			if (attachmentCSV)
			{
				// The CSV is written only when the report asks for it; the file name built above
				// is what goes to the email.
				WriteCSV(System.IO.Path.GetTempPath() + @"\" + CSVattachment, emailCSV.ToString());
			}

			//Write out to NPOI file
			if (attachmentXLS)
			{
				// The XLS file is created or truncated, the workbook serialised into it and the
				// stream closed; an exception here leaves the method before any email is sent.
				System.IO.FileStream file = new System.IO.FileStream(System.IO.Path.GetTempPath() + @"\" + XLSattachment, System.IO.FileMode.Create);
				workbook.Write(file);
				file.Close();
			}

			//Send email
			EmailBus email = new EmailBus();

			// One Send overload per attachment combination; & evaluates both flags and gives the
			// same result as && for plain bools. When both are attached the CSV name is passed
			// first.
			if (attachmentCSV & attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment, XLSattachment);
			else if (attachmentCSV)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment);
			else if (attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), XLSattachment);
			else
				return email.Send(reportNo, report, emailBody.ToString());
		}
		/// <summary>
		/// Writes one subtotal line to both the worksheet and the HTML body, then zeroes both
		/// running totals so the next group starts from nothing. It uses the current rowNum and
		/// advances it, labelling columns 5 and 7 and placing the totals in columns 6 and 8. Every
		/// argument is passed by ref, but only rowNum and the two totals are reassigned. For totals
		/// 24 and 45.5 it writes Pkgs to Reorder: 24 and Reorder Value: 45.5 as currency.
		/// </summary>
		private void createSubTotal(ref System.Text.StringBuilder emailBody,
			ref NPOI.HSSF.UserModel.HSSFSheet sheet1,
			ref NPOI.HSSF.UserModel.HSSFCellStyle csTitle,
			ref NPOI.HSSF.UserModel.HSSFCellStyle csTitle1,
			ref NPOI.HSSF.UserModel.HSSFCellStyle csPrice1,		
			ref int rowNum,
			ref int extQtySubTotal,
			ref double extPriceSubTotal)
		{
			///format and define cells ...
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 5, @"Pkgs to Reorder: ", csTitle1);

			NPOI.HSSF.UserModel.HSSFCell cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(6);
			// The quantity total is bold through csTitle; the style the caller passes as csPrice1
			// goes on the price total.
			cell1.SetCellValue(Convert.ToDouble(extQtySubTotal));
			cell1.CellStyle = csTitle;

			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 7, @"Reorder Value: ", csTitle1);

			cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(8);
			cell1.SetCellValue(Convert.ToDouble(extPriceSubTotal));
			cell1.CellStyle = csPrice1;
			rowNum++;

			// The HTML cells span 4, 2, 1, 1, 1 and 1 columns, ten in all, matching the ten detail
			// columns of the reorder tables.
			emailBody.AppendLine(string.Format(@"<tr valign='middle'><td colspan=""4""><b>&nbsp;</b></td><td colspan=""2"" align='right'><b>Pkgs to Reorder: </b></td><td align='right'><b>{0}</b></td><td align='right'><b>Reorder Value:</b></td><td align='right'><b>{1}</b></td><td>&nbsp;</td></tr>",
				extQtySubTotal, string.Format(@"{0:C}", extPriceSubTotal)));


			// Resetting here is what lets the callers keep one pair of running totals for every
			// group in turn.
			extQtySubTotal = 0;
			extPriceSubTotal = 0;
		}

		/// <summary>
		/// Streams rows from usp_GetReorderByProduct and lays them out as machine headings, part
		/// headings beneath them, one detail line per bin and a subtotal after each
		/// machine-and-part group. Reorder amounts are computed here from the maximum, current and
		/// package quantities and the price. Database and conversion errors inside the reading loop
		/// are logged and not rethrown, so the email still goes out with whatever rows were built
		/// before the failure. It does not touch the cached MachineBins table.
		/// </summary>
		public int SendReorderByProductEmail(int reportNo)
		{
			bool attachmentXLS = isReportAttached(reportNo, "attachmentXLS");
			bool attachmentCSV = isReportAttached(reportNo, "attachmentCSV");

			string report = "PRIDALIN KeeperCare System - Reorder By Product Report";

			log.DebugFormat(@"report = [{0}]", report);

			// GetCompanyName searches the cached dataset, which this method does not reload, so
			// the name depends on what an earlier call loaded.
			string companyName = GetCompanyName();

			//Get CSV file path/name
			Random random = new Random();
			// Same naming scheme as the bin inventory report, with this report's title and a
			// separate random suffix per file.
			string CSVattachment = companyName + @"-Reorder By Product Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".csv" + random.Next(1000000, 9999999).ToString();
			string XLSattachment = companyName + @"-Reorder By Product Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".xls" + random.Next(1000000, 9999999).ToString();


			//Build CSV content
			System.Text.StringBuilder emailCSV = new System.Text.StringBuilder();
			System.Text.StringBuilder emailBody = new System.Text.StringBuilder();


			NPOI.HSSF.UserModel.HSSFWorkbook workbook;
			workbook = new NPOI.HSSF.UserModel.HSSFWorkbook();
			NPOI.HPSF.DocumentSummaryInformation dsInfo = NPOI.HPSF.PropertySetFactory.CreateDocumentSummaryInformation();
			dsInfo.Company = companyName;
			NPOI.HPSF.SummaryInformation siInfo = NPOI.HPSF.PropertySetFactory.CreateSummaryInformation();
			siInfo.Subject = report;

			workbook.DocumentSummaryInformation = dsInfo;
			workbook.SummaryInformation = siInfo;

			///create a worksheet with NPOI HSSFSheet
			NPOI.HSSF.UserModel.HSSFSheet sheet1 = (NPOI.HSSF.UserModel.HSSFSheet)workbook.CreateSheet("Sheet1");

			///create cell style object of NPOI.HSSF.UserModel.HSSFCellStyle for add style of fonts
			NPOI.HSSF.UserModel.HSSFFont boldFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			boldFont.IsBold = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csTitle = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csTitle.SetFont(boldFont);

			// Bold and right-aligned, used for the Pkgs to Reorder and Reorder Value labels in
			// subtotal rows.
			NPOI.HSSF.UserModel.HSSFCellStyle csTitle1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csTitle1.SetFont(boldFont);
			csTitle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;

			NPOI.HSSF.UserModel.HSSFCellStyle csMachine = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// csMachine gives the machine heading a bold light-green band over columns 0 to 3;
			// csProduct gives the part heading a bold grey band across all ten columns.
			csMachine.SetFont(boldFont);
			csMachine.FillForegroundColor = NPOI.HSSF.Util.HSSFColor.LightGreen.Index;
			csMachine.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground;

			NPOI.HSSF.UserModel.HSSFCellStyle csProduct = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csProduct.SetFont(boldFont);
			csProduct.FillForegroundColor = NPOI.HSSF.Util.HSSFColor.Grey25Percent.Index;
			csProduct.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground;

			NPOI.HSSF.UserModel.HSSFCellStyle csPrice1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csPrice1.SetFont(boldFont);
			csPrice1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;
			csPrice1.DataFormat = 8;

			NPOI.HSSF.UserModel.HSSFFont headerFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			headerFont.Underline = NPOI.SS.UserModel.FontUnderlineType.Single;

			/* Creating the column headers */
			NPOI.HSSF.UserModel.HSSFCellStyle csHeader = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csHeader.SetFont(headerFont);
			csHeader.WrapText = true;
			csHeader.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center;

			NPOI.HSSF.UserModel.HSSFCellStyle csData = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csData.WrapText = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csDataPrice = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csDataPrice.DataFormat = 8;

			NPOI.HSSF.UserModel.HSSFCellStyle qty1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// qty1 is what the callers pass to createSubTotal as its price style, so the Reorder
			// Value total is bold with this format.
			qty1.DataFormat = 8;
			qty1.SetFont(boldFont);

			NPOI.HSSF.UserModel.HSSFCellStyle csMachine1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// csMachine1 right-aligns the underscore placeholder in the Fill Quantity column.
			csMachine1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;

			/* Report title */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(0, sheet1), 0, report, csTitle);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(2, sheet1), 0, @"Report dated: " + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today));

			/* Create Column Headers */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"Bin", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 1, @"Min Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 2, @"Max Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 3, @"Current Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 4, @"Pkg Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 5, @"Reorder Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 6, @"Ext Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 7, @"Unit Price", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 8, @"Ext Price", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 9, @"Fill Quantity", csHeader);

			//set sheet orientation to landscape
			sheet1.PrintSetup.Landscape = true;

			//Configure column width
			sheet1.SetColumnWidth(0, 2304);
			sheet1.SetColumnWidth(1, 2304);
			sheet1.SetColumnWidth(2, 2304);
			sheet1.SetColumnWidth(3, 2816);
			sheet1.SetColumnWidth(4, 2304);
			sheet1.SetColumnWidth(5, 2816);
			sheet1.SetColumnWidth(6, 2048);
			sheet1.SetColumnWidth(7, 4096);
			sheet1.SetColumnWidth(8, 3200);
			sheet1.SetColumnWidth(9, 3200);

			/* Email body header */
			emailBody.AppendLine(@"<table width='100%' cellspacing='0'>");
			emailBody.AppendLine(string.Format(@"<tr><td colspan='9'><font size='3'><b>{0}</b></font></td></tr>", report));
			emailBody.AppendLine(@"<tr><td colspan='9'>&nbsp;</td></tr>");
			emailBody.AppendLine(@"<tr valign='bottom'><td width='10%' align='center'><u>Bin</u></td><td width='9%' align='center'><u>Min Qty</u></td><td width='9%' align='center'><u>Max Qty</u></td><td width='9%' align='center'><u>Current Qty</u></td><td width='9%' align='center'><u>Pkg Qty</u></td><td width='9%' align='center'><u>Reorder Qty</u></td><td width='9%' align='center'><u>Ext Qty</u></td><td width='17%' align='center'><u>Unit Price</u></td><td width='10%' align='center'><u>Ext Price</u></td><td width='10%' align='center'><u>Fill Quantity</u></td></tr>");

			/* Create CSV header */
			emailCSV.AppendLine(@"""Machine"",""Part No."",""Product"",""Bin"",""Min Qty"",""Max Qty"",""Currenty Qty"",""Pkg Qty"",""Reorder Qty"",""Ext Qty"",""Unit Price"",""Ext Price"",""Fill Quantity""");

			NPOI.HSSF.UserModel.HSSFCell cell1;
			string myConnection = System.Configuration.ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
			string mySQL = null;
			System.Data.SqlClient.SqlConnection myConnectionSQL;
			System.Data.SqlClient.SqlCommand myCommand;
			bool foundRows = false;

			// Control-break state: hasMachineId and hasPartNum hold the current group keys, with
			// empty text meaning no group yet, and lastSubTotalreset records that a machine change
			// has already closed the open part group. A first row whose machine id is empty text
			// matches the initial value and so gets no machine heading. The running totals grow
			// until createSubTotal zeroes them.
			int rowNum = 6;
			int ReorderQty = 0;
			int ExtQty = 0;
			int ExtQtySubTotal = 0;
			double ExtPrice = 0;
			double ExtPriceSubTotal = 0;

			string hasMachineId = "";
			string hasPartNum = "";
			bool lastSubTotalreset = false;

			myConnectionSQL = new System.Data.SqlClient.SqlConnection(myConnection);

			try
			{
				myConnectionSQL.Open();

				// The command text is the procedure name alone; with the default Text command type
				// SQL Server runs it as the first statement of the batch, with no parameters.
				mySQL = "usp_GetReorderByProduct";
				myCommand = new System.Data.SqlClient.SqlCommand(mySQL, myConnectionSQL);

				System.Data.SqlClient.SqlDataReader rdr = myCommand.ExecuteReader();
				// Grouping holds only if the rows arrive sorted by machine and then part;
				// otherwise a group is split under repeated headings. Trace for rows (M1,P1),
				// (M1,P1), (M1,P2), (M2,P2): the first row writes headings M1 and P1; the second
				// adds a detail line; the third subtotals P1 and heads P2; the fourth subtotals
				// P2, heads M2 and, through the flag, heads P2 again; the subtotal after the loop
				// closes M2's P2.
				while (rdr.Read())
				{
					if (rdr["MachinesId"].ToString() != hasMachineId)
					{
						// Skipped for the first machine, since nothing is open yet; otherwise it
						// closes the previous machine's last part group and sets the flag so the
						// part check below neither repeats that subtotal nor skips the new part
						// heading.
						if (hasMachineId != "")
						{
							createSubTotal(ref emailBody, ref sheet1,
								ref csTitle, ref csTitle1, ref qty1,
								ref rowNum,
								ref ExtQtySubTotal, ref ExtPriceSubTotal);
							lastSubTotalreset = true;
						}

						hasMachineId = rdr["MachinesId"].ToString();
						// Only the first cell carries text; cells 1 to 3 are created empty with
						// the same green style so the band reaches four columns.
						NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 0, "  Machine: " + rdr["MachinesId"].ToString(), csMachine);
						cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(1);
						cell1.CellStyle = csMachine;
						cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(2);
						cell1.CellStyle = csMachine;
						cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(3);
						cell1.CellStyle = csMachine;

						rowNum++;


						emailBody.AppendLine(string.Format(@"<tr valign='middle'><td colspan=""4"" style='border: 1px solid #00CC00;background-color:#ccffcc;'><b>&nbsp;&nbsp;&nbsp;Machine: {0}</b></td><td colspan=""6""></td></tr>",
							(rdr["MachinesId"])));

					}

					// A part heading is written when the part number differs from the previous
					// row, and always right after a machine change.
					if (rdr["ProductsPartNum"].ToString() != hasPartNum || lastSubTotalreset)
					{
						// A plain part change within one machine closes the previous part's group;
						// after a machine change the flag shows this was already done.
						if (hasPartNum != "" && !lastSubTotalreset)
						{
							createSubTotal(ref emailBody, ref sheet1,
								ref csTitle, ref csTitle1, ref qty1,
								ref rowNum,
								ref ExtQtySubTotal, ref ExtPriceSubTotal);
						}
						// Cleared here so a later row of the same machine and part is treated as a
						// detail line, not a new group.
						lastSubTotalreset = false;

						hasPartNum = rdr["ProductsPartNum"].ToString();

						// All ten cells are filled grey first so the band is solid; cells 0 and 3
						// are then recreated with their text in the same style.
						for (int i = 0; i < 10; i++)
						{
							cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(i);
							cell1.CellStyle = csProduct;
						}

						NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 0, "     Part #: " + rdr["ProductsPartNum"].ToString(), csProduct);
						NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 3, "Description: " + rdr["ProductsDescription"].ToString(), csProduct);
						rowNum++;


						emailBody.AppendLine(string.Format(@"<tr valign='middle' style='background-color:#cccccc;'><td colspan=""3""><b>&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;Part #: {0}</b></td><td colspan=""7""><b>&nbsp;Description: {1}</b></td></tr>",
							(rdr["ProductsPartNum"]), (rdr["ProductsDescription"])));

					}

					// Worked example: max 10, current 4, package 3 and price 2.50 give reorder 6,
					// extended quantity 18 and extended price 45.0. Convert.ToInt16 throws
					// OverflowException above 32767 or below -32768 and FormatException on
					// non-numeric or NULL text; either exception reaches the catch below and ends
					// the loop.
					ReorderQty = Convert.ToInt16(rdr["MachineBinsMaxQty"].ToString()) - Convert.ToInt16(rdr["MachineBinsCurrentQty"].ToString());
					ExtQty = Convert.ToInt16(rdr["ProductsPackageQty"].ToString()) * ReorderQty;
					// The price is parsed from its string form in the current culture before the
					// multiplication.
					ExtPrice = ExtQty * Convert.ToDouble(rdr["ProductsPrice"].ToString());

					ExtQtySubTotal += ExtQty;
					// Both totals grow per detail line and are reported and cleared by
					// createSubTotal at the next group break.
					ExtPriceSubTotal += ExtPrice;

					// Set on the first detail line; it stays true even if a later row fails.
					foundRows = true;

					// Thirteen quoted fields in header order; the numbers computed here are
					// integers, so their quote doubling changes nothing, and the trailing ""
					// leaves Fill Quantity empty.
					emailCSV.AppendLine(
						@"""" + rdr["MachinesId"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["ProductsPartNum"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["ProductsDescription"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsBin"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsMinQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsMaxQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsCurrentQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["ProductsPackageQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + ReorderQty.ToString().Replace(@"""", @"""""") +
						@""",""" + ExtQty.ToString().Replace(@"""", @"""""") +
						@""",""" + string.Format(@"{0:C}", rdr["ProductsPrice"]) +
						@""",""" + string.Format(@"{0:C}", ExtPrice) +
						@""",""""");

					// Bin and quantities are stored as numbers; the integer results ReorderQty and
					// ExtQty convert to double implicitly in SetCellValue.
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(0);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsBin"]));

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(1);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsMinQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(2);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsMaxQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(3);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsCurrentQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(4);
					cell1.SetCellValue(Convert.ToDouble(rdr["ProductsPackageQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(5);
					cell1.SetCellValue(ReorderQty);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(6);
					cell1.SetCellValue(ExtQty);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(7);
					cell1.SetCellValue(Convert.ToDouble(rdr["ProductsPrice"]));
					cell1.CellStyle = csDataPrice;

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(8);
					cell1.SetCellValue(ExtPrice);
					cell1.CellStyle = csDataPrice;

					// Underscores mark the Fill Quantity column, in the sheet and the HTML alike,
					// as a space to write in by hand.
					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 9, @"______", csMachine1);

					rowNum++;


					emailBody.AppendLine(string.Format(@"<tr valign='top'><td align='right'>{0}</td><td align='right'>{1}</td><td align='right'>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td><td align='right'>{5}</td><td align='right'>{6}</td><td align='right'>{7}</td><td align='right'>{8}</td><td align='center'>{9}</td></tr>",
															rdr["MachineBinsBin"],
															rdr["MachineBinsMinQty"],
															rdr["MachineBinsMaxQty"],
															rdr["MachineBinsCurrentQty"],
															rdr["ProductsPackageQty"],
															ReorderQty,
															ExtQty,
															string.Format(@"{0:C}", rdr["ProductsPrice"]),
															string.Format(@"{0:C}", ExtPrice),
														    @"______"
															)
							);
				}
				// Closes the last open group after the final row; with no rows hasPartNum is still
				// empty and no subtotal is written. If the loop threw, this is skipped along with
				// the rest of the try.
				if (hasPartNum != "")
				{
					createSubTotal(ref emailBody, ref sheet1,
						ref csTitle, ref csTitle1, ref qty1,
						ref rowNum,
						ref ExtQtySubTotal, ref ExtPriceSubTotal);
				}

				// The reader is closed here on success; the finally below closes the connection on
				// every path.
				rdr.Close();

			}
			catch (Exception error)
			{
				// Logged and not rethrown: after a failure the sheet, CSV and body hold the rows
				// built so far, without the final subtotal, and the method goes on to send them.
				string logMessage = "Connection to database failed.";
				log.ErrorFormat(logMessage + ": {0}", error);
			}
			finally
			{
				// Runs whether or not the read failed, so the connection is released before the
				// files are written.
				myConnectionSQL.Close();
			}

			// The notice goes over the Bin header cell in row 5. When a failure struck after some
			// detail lines were read, foundRows is already true and no notice appears.
			if (foundRows == false)
			{
				NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"No data to report.");
				emailBody.AppendLine(@"<tr><td colspan='9'><i>No data to report.</i></td></tr>");
			}

			// Closed after the notice, so the notice row sits inside the table.
			emailBody.AppendLine(@"</table>");

			//Write it out to CSV format
			if (attachmentCSV)
			{
				// Only the bare name is passed on to Send, as in the bin inventory report.
				WriteCSV(System.IO.Path.GetTempPath() + @"\" + CSVattachment, emailCSV.ToString());
			}

			//Write out to NPOI file
			if (attachmentXLS)
			{
				// An exception while writing the workbook propagates out of this method before any
				// email is sent.
				System.IO.FileStream file = new System.IO.FileStream(System.IO.Path.GetTempPath() + @"\" + XLSattachment, System.IO.FileMode.Create);
				workbook.Write(file);
				file.Close();
			}

			//Send email
			EmailBus email = new EmailBus();


			// The attachment combination picks the Send overload; its return value is returned to
			// the caller unchanged.
			if (attachmentCSV & attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment, XLSattachment);
			else if (attachmentCSV)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment);
			else if (attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), XLSattachment);
			else
				return email.Send(reportNo, report, emailBody.ToString());
		}
		/// <summary>
		/// Same layout and outputs as SendBinInventoryEmail, but MachineBins is filled by
		/// FillByLowBinInventory, so only the rows that query selects are listed. The same effects
		/// on the shared dataset apply: Fill_All runs, constraint checking is left off, and
		/// MachineBins holds the report rows afterwards.
		/// </summary>
		public int SendLowBinInventoryEmail(int reportNo)
		{
			bool attachmentXLS = isReportAttached(reportNo, "attachmentXLS");
			bool attachmentCSV = isReportAttached(reportNo, "attachmentCSV");

			string report = "PRIDALIN KeeperCare System - Low Machine Bin Inventory Report";

			pridalinDataSetSingleton.Fill_All();
			pridalinDataSetSingleton.PRIDALINDataSet.EnforceConstraints = false;

			// This fill decides which bins appear; no further filtering happens in this method.
			var rowCount = pridalinDataSetSingleton.MachineBinsTableAdapter.FillByLowBinInventory(pridalinDataSetSingleton.PRIDALINDataSet.MachineBins);

			log.DebugFormat(@"report = [{0}]; rowCount = {1}", report, rowCount);

			string companyName = GetCompanyName();

			//Get CSV file path/name
			Random random = new Random();
			// Same naming scheme with the Low Machine Bin Inventory Report title and separate
			// random suffixes.
			string CSVattachment = companyName + @"-Low Machine Bin Inventory Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".csv" + random.Next(1000000, 9999999).ToString();
			string XLSattachment = companyName + @"-Low Machine Bin Inventory Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".xls" + random.Next(1000000, 9999999).ToString();

			//Build CSV content
			System.Text.StringBuilder emailCSV = new System.Text.StringBuilder();
			System.Text.StringBuilder emailBody = new System.Text.StringBuilder();


			NPOI.HSSF.UserModel.HSSFWorkbook workbook;
			workbook = new NPOI.HSSF.UserModel.HSSFWorkbook();
			NPOI.HPSF.DocumentSummaryInformation dsInfo = NPOI.HPSF.PropertySetFactory.CreateDocumentSummaryInformation();
			dsInfo.Company = companyName;
			NPOI.HPSF.SummaryInformation siInfo = NPOI.HPSF.PropertySetFactory.CreateSummaryInformation();
			siInfo.Subject = report;

			workbook.DocumentSummaryInformation = dsInfo;
			workbook.SummaryInformation = siInfo;

			///create a worksheet with NPOI HSSFSheet
			NPOI.HSSF.UserModel.HSSFSheet sheet1 = (NPOI.HSSF.UserModel.HSSFSheet)workbook.CreateSheet("Sheet1");

			///create cell style object of NPOI.HSSF.UserModel.HSSFCellStyle for add style of fonts
			NPOI.HSSF.UserModel.HSSFFont boldFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			boldFont.IsBold = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csTitle = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csTitle.SetFont(boldFont);

			NPOI.HSSF.UserModel.HSSFCellStyle csPrice = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csPrice.SetFont(boldFont);
			csPrice.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;
			csPrice.DataFormat = 8;

			NPOI.HSSF.UserModel.HSSFFont headerFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			headerFont.Underline = NPOI.SS.UserModel.FontUnderlineType.Single;

			/* Creating the column headers */
			NPOI.HSSF.UserModel.HSSFCellStyle csHeader = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csHeader.SetFont(headerFont);
			csHeader.WrapText = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csData = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csData.WrapText = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csDataPrice = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csDataPrice.DataFormat = 8;

			/* Report title */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(0, sheet1), 0, report, csTitle);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(2, sheet1), 0, @"Report dated: " + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today));

			/* Create Column Headers */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"Machine", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 1, @"Bin", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 2, @"Part #", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 3, @"Product", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 4, @"Current Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 5, @"Min Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 6, @"Order Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 7, @"Vendor", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 8, @"Price", csHeader);

			//set sheet orientation to landscape
			sheet1.PrintSetup.Landscape = true;

			//Configure column width
			sheet1.SetColumnWidth(0, 4608);
			sheet1.SetColumnWidth(1, 2048);
			sheet1.SetColumnWidth(2, 2048);
			sheet1.SetColumnWidth(3, 8192);
			sheet1.SetColumnWidth(4, 2048);
			sheet1.SetColumnWidth(5, 2048);
			sheet1.SetColumnWidth(6, 2048);
			sheet1.SetColumnWidth(7, 4608);
			sheet1.SetColumnWidth(8, 3200);


			/* Email body header */
			emailBody.AppendLine(@"<table width='100%'>");
			emailBody.AppendLine(string.Format(@"<tr><td colspan='9'><font size='3'><b>{0}</b></font></td></tr>", report));
			emailBody.AppendLine(@"<tr><td colspan='9'>&nbsp;</td></tr>");
			emailBody.AppendLine(@"<tr valign='bottom'><td width='10%'><u>Machine</u></td><td width='5%'><u>Bin</u></td><td width='10%'><u>Part No.</u></td><td width='20%'><u>Product</u></td><td width='10%'><u>Current Qty</u></td><td width='10%'><u>Min Qty</u></td><td width='10%'><u>Order Qty</u></td><td width='15%'><u>Vendor</u></td><td width='10%' align='right'><u>Price</u></td></tr>");

			/* Create CSV header */
			emailCSV.AppendLine(@"""Machine"",""Bin"",""Part No."",""Product"",""Current Qty"",""Min Qty"",""Order Qty"",""Vendor"",""Price""");

			// The test reads the table's Count after FillByLowBinInventory; with no rows, the
			// notice replaces the Machine header cell in row 5 as in the full report.
			if (pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Count == 0)
			{
				NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"No data to report.");
				emailBody.AppendLine(@"<tr><td colspan='9'><i>No data to report.</i></td></tr>");
			}
			else
			{
				/* create rows of data to Excel file and CSV */
				int rowNum = 6;

				// The typed rows are read by column name through the string indexer, so the fill
				// must supply MachinesId, MachineBinsBin, ProductsPartNum and the other report
				// columns or the indexer throws.
				foreach (PRIDALINDataSet.MachineBinsRow myDS in pridalinDataSetSingleton.PRIDALINDataSet.MachineBins)
				{
					// Quoted and escaped the same way as the full report's CSV lines, with the
					// price in the current culture's currency format.
					emailCSV.AppendLine(@"""" + myDS["MachinesId"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["MachineBinsBin"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["ProductsPartNum"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["ProductsDescription"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["MachineBinsCurrentQty"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["MachineBinsMinQty"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["ProductsOrderQty"].ToString().Replace(@"""", @"""""") + @""",""" + myDS["VendorsName"].ToString().Replace(@"""", @"""""") + @""",""" + string.Format(@"{0:C}", myDS["ProductsPrice"]) + @"""");

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 0, myDS["MachinesId"].ToString(), csData);
					NPOI.HSSF.UserModel.HSSFCell cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(1);
					cell1.SetCellValue(Convert.ToDouble(myDS["MachineBinsBin"]));

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 2, myDS["ProductsPartNum"].ToString(), csData);
					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 3, myDS["ProductsDescription"].ToString(), csData);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(4);
					cell1.SetCellValue(Convert.ToDouble(myDS["MachineBinsCurrentQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(5);
					cell1.SetCellValue(Convert.ToDouble(myDS["MachineBinsMinQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(6);
					cell1.SetCellValue(Convert.ToDouble(myDS["ProductsOrderQty"]));

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 7, myDS["VendorsName"].ToString(), csData);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(8);
					cell1.SetCellValue(Convert.ToDouble(myDS["ProductsPrice"]));
					cell1.CellStyle = csDataPrice;

					rowNum++;

					emailBody.AppendLine(string.Format(@"<tr valign='top'><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td><td>{4}</td><td>{5}</td><td>{6}</td><td>{7}</td><td align='right'>{8}</td></tr>",
															myDS["MachinesId"],
															myDS["MachineBinsBin"],
															myDS["ProductsPartNum"],
															myDS["ProductsDescription"],
															myDS["MachineBinsCurrentQty"],
															myDS["MachineBinsMinQty"],
															myDS["ProductsOrderQty"],
															myDS["VendorsName"],
															string.Format(@"{0:C}", myDS["ProductsPrice"])

																			)
							);
				}
			}

			emailBody.AppendLine(@"</table>");

			//Write it out to CSV format
			if (attachmentCSV)
			{
				// Only the file name goes to the email, after a possibly failed write that
				// WriteCSV only logs.
				WriteCSV(System.IO.Path.GetTempPath() + @"\" + CSVattachment, emailCSV.ToString());
			}

			//Write out to NPOI file
			if (attachmentXLS)
			{
				System.IO.FileStream file = new System.IO.FileStream(System.IO.Path.GetTempPath() + @"\" + XLSattachment, System.IO.FileMode.Create);
				workbook.Write(file);
				file.Close();
			}

			//Send email
			EmailBus email = new EmailBus();

			if (attachmentCSV & attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment, XLSattachment);
			else if (attachmentCSV)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment);
			else if (attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), XLSattachment);
			else
				return email.Send(reportNo, report, emailBody.ToString());
		}
		/// <summary>
		/// Identical in layout, grouping and error handling to SendReorderByProductEmail, but rows
		/// come from usp_GetLowMachineInventory and the attachment names say Low Machine Inventory
		/// Report. The procedure's result must supply MachinesId, ProductsPartNum,
		/// ProductsDescription, MachineBinsBin, MachineBinsMinQty, MachineBinsMaxQty,
		/// MachineBinsCurrentQty, ProductsPackageQty and ProductsPrice, since each is read by name.
		/// </summary>
		public int SendLowMachineInventoryEmail(int reportNo)
		{

			bool attachmentXLS = isReportAttached(reportNo, "attachmentXLS");
			bool attachmentCSV = isReportAttached(reportNo, "attachmentCSV");

			string report = "PRIDALIN KeeperCare System - Low Machine Inventory Report";

			log.DebugFormat(@"report = [{0}]", report);

			string companyName = GetCompanyName();

			//Get CSV file path/name
			Random random = new Random();
			string CSVattachment = companyName + @"-Low Machine Inventory Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".csv" + random.Next(1000000, 9999999).ToString();
			string XLSattachment = companyName + @"-Low Machine Inventory Report-" + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today) + ".xls" + random.Next(1000000, 9999999).ToString();


			//Build CSV content
			System.Text.StringBuilder emailCSV = new System.Text.StringBuilder();
			System.Text.StringBuilder emailBody = new System.Text.StringBuilder();


			NPOI.HSSF.UserModel.HSSFWorkbook workbook;
			workbook = new NPOI.HSSF.UserModel.HSSFWorkbook();
			NPOI.HPSF.DocumentSummaryInformation dsInfo = NPOI.HPSF.PropertySetFactory.CreateDocumentSummaryInformation();
			dsInfo.Company = companyName;
			NPOI.HPSF.SummaryInformation siInfo = NPOI.HPSF.PropertySetFactory.CreateSummaryInformation();
			siInfo.Subject = report;

			workbook.DocumentSummaryInformation = dsInfo;
			workbook.SummaryInformation = siInfo;

			///create a worksheet with NPOI HSSFSheet
			NPOI.HSSF.UserModel.HSSFSheet sheet1 = (NPOI.HSSF.UserModel.HSSFSheet)workbook.CreateSheet("Sheet1");

			///create cell style object of NPOI.HSSF.UserModel.HSSFCellStyle for add style of fonts
			NPOI.HSSF.UserModel.HSSFFont boldFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			boldFont.IsBold = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csTitle = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csTitle.SetFont(boldFont);

			NPOI.HSSF.UserModel.HSSFCellStyle csTitle1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csTitle1.SetFont(boldFont);
			csTitle1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;

			NPOI.HSSF.UserModel.HSSFCellStyle csMachine = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csMachine.SetFont(boldFont);
			csMachine.FillForegroundColor = NPOI.HSSF.Util.HSSFColor.LightGreen.Index;
			csMachine.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground;

			NPOI.HSSF.UserModel.HSSFCellStyle csProduct = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csProduct.SetFont(boldFont);
			csProduct.FillForegroundColor = NPOI.HSSF.Util.HSSFColor.Grey25Percent.Index;
			csProduct.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground;

			NPOI.HSSF.UserModel.HSSFCellStyle csPrice1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csPrice1.SetFont(boldFont);
			csPrice1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;
			csPrice1.DataFormat = 8;

			NPOI.HSSF.UserModel.HSSFFont headerFont = (NPOI.HSSF.UserModel.HSSFFont)workbook.CreateFont();
			headerFont.Underline = NPOI.SS.UserModel.FontUnderlineType.Single;

			/* Creating the column headers */
			NPOI.HSSF.UserModel.HSSFCellStyle csHeader = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csHeader.SetFont(headerFont);
			csHeader.WrapText = true;
			csHeader.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center;

			NPOI.HSSF.UserModel.HSSFCellStyle csData = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csData.WrapText = true;

			NPOI.HSSF.UserModel.HSSFCellStyle csDataPrice = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csDataPrice.DataFormat = 8;

			NPOI.HSSF.UserModel.HSSFCellStyle qty1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			// As in the reorder report, qty1 goes to createSubTotal as the style for the Reorder
			// Value total.
			qty1.DataFormat = 8;
			qty1.SetFont(boldFont);

			NPOI.HSSF.UserModel.HSSFCellStyle csMachine1 = (NPOI.HSSF.UserModel.HSSFCellStyle)workbook.CreateCellStyle();
			csMachine1.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Right;

			/* Report title */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(0, sheet1), 0, report, csTitle);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(2, sheet1), 0, @"Report dated: " + string.Format(@"{0:yyyy-MM-dd}", DateTime.Today));

			/* Create Column Headers */
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"Bin", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 1, @"Min Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 2, @"Max Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 3, @"Current Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 4, @"Pkg Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 5, @"Reorder Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 6, @"Ext Qty", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 7, @"Unit Price", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 8, @"Ext Price", csHeader);
			NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 9, @"Fill Quantity", csHeader);

			//set sheet orientation to landscape
			sheet1.PrintSetup.Landscape = true;

			//Configure column width
			sheet1.SetColumnWidth(0, 2304);
			sheet1.SetColumnWidth(1, 2304);
			sheet1.SetColumnWidth(2, 2304);
			sheet1.SetColumnWidth(3, 2816);
			sheet1.SetColumnWidth(4, 2304);
			sheet1.SetColumnWidth(5, 2816);
			sheet1.SetColumnWidth(6, 2048);
			sheet1.SetColumnWidth(7, 4096);
			sheet1.SetColumnWidth(8, 3200);
			sheet1.SetColumnWidth(9, 3200);

			/* Email body header */
			emailBody.AppendLine(@"<table width='100%' cellspacing='0'>");
			emailBody.AppendLine(string.Format(@"<tr><td colspan='9'><font size='3'><b>{0}</b></font></td></tr>", report));
			emailBody.AppendLine(@"<tr><td colspan='9'>&nbsp;</td></tr>");
			emailBody.AppendLine(@"<tr valign='bottom'><td width='10%' align='center'><u>Bin</u></td><td width='9%' align='center'><u>Min Qty</u></td><td width='9%' align='center'><u>Max Qty</u></td><td width='9%' align='center'><u>Current Qty</u></td><td width='9%' align='center'><u>Pkg Qty</u></td><td width='9%' align='center'><u>Reorder Qty</u></td><td width='9%' align='center'><u>Ext Qty</u></td><td width='17%' align='center'><u>Unit Price</u></td><td width='10%' align='center'><u>Ext Price</u></td><td width='10%' align='center'><u>Fill Quantity</u></td></tr>");

			/* Create CSV header */
			emailCSV.AppendLine(@"""Machine"",""Part No."",""Product"",""Bin"",""Min Qty"",""Max Qty"",""Currenty Qty"",""Pkg Qty"",""Reorder Qty"",""Ext Qty"",""Unit Price"",""Ext Price"",""Fill Quantity""");

			NPOI.HSSF.UserModel.HSSFCell cell1;
			string myConnection = System.Configuration.ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
			string mySQL = null;
			System.Data.SqlClient.SqlConnection myConnectionSQL;
			System.Data.SqlClient.SqlCommand myCommand;
			bool foundRows = false;

			// Data lines start at row 6 below the headers; the group keys start empty so the first
			// row opens both a machine and a part heading.
			int rowNum = 6;
			int ReorderQty = 0;
			int ExtQty = 0;
			int ExtQtySubTotal = 0;
			double ExtPrice = 0;
			double ExtPriceSubTotal = 0;

			string hasMachineId = "";
			string hasPartNum = "";
			bool lastSubTotalreset = false;

			myConnectionSQL = new System.Data.SqlClient.SqlConnection(myConnection);

			try
			{
				myConnectionSQL.Open();

				// Run as a bare procedure name with the default command type and no parameters,
				// like the reorder report's procedure.
				mySQL = "usp_GetLowMachineInventory";
				myCommand = new System.Data.SqlClient.SqlCommand(mySQL, myConnectionSQL);

				System.Data.SqlClient.SqlDataReader rdr = myCommand.ExecuteReader();
				while (rdr.Read())
				{
					// Rows must come sorted by machine and then part: for one machine with parts
					// P1, P2, P1 in that order, P1 gets two headings and two separate subtotals.
					if (rdr["MachinesId"].ToString() != hasMachineId)
					{
						if (hasMachineId != "")
						{
							createSubTotal(ref emailBody, ref sheet1,
								ref csTitle, ref csTitle1, ref qty1,
								ref rowNum,
								ref ExtQtySubTotal, ref ExtPriceSubTotal);
							lastSubTotalreset = true;
						}

						hasMachineId = rdr["MachinesId"].ToString();
						NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 0, "  Machine: " + rdr["MachinesId"].ToString(), csMachine);
						cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(1);
						cell1.CellStyle = csMachine;
						cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(2);
						cell1.CellStyle = csMachine;
						cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(3);
						cell1.CellStyle = csMachine;

						rowNum++;


						emailBody.AppendLine(string.Format(@"<tr valign='middle'><td colspan=""4"" style='border: 1px solid #00CC00;background-color:#ccffcc;'><b>&nbsp;&nbsp;&nbsp;Machine: {0}</b></td><td colspan=""6""></td></tr>",
							(rdr["MachinesId"])));

					}

					// The flag forces a part heading under a new machine even when the part number
					// matches the last row of the previous machine.
					if (rdr["ProductsPartNum"].ToString() != hasPartNum || lastSubTotalreset)
					{
						if (hasPartNum != "" && !lastSubTotalreset)
						{
							createSubTotal(ref emailBody, ref sheet1,
								ref csTitle, ref csTitle1, ref qty1,
								ref rowNum,
								ref ExtQtySubTotal, ref ExtPriceSubTotal);
						}
						lastSubTotalreset = false;

						hasPartNum = rdr["ProductsPartNum"].ToString();

						for (int i = 0; i < 10; i++)
						{
							cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(i);
							cell1.CellStyle = csProduct;
						}

						NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 0, "     Part #: " + rdr["ProductsPartNum"].ToString(), csProduct);
						NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 3, "Description: " + rdr["ProductsDescription"].ToString(), csProduct);
						rowNum++;


						emailBody.AppendLine(string.Format(@"<tr valign='middle' style='background-color:#cccccc;'><td colspan=""3""><b>&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;Part #: {0}</b></td><td colspan=""7""><b>&nbsp;Description: {1}</b></td></tr>",
							(rdr["ProductsPartNum"]), (rdr["ProductsDescription"])));

					}

					// A current count above the maximum gives a negative reorder: max 20, current
					// 25, package 2 and price 1.20 yield reorder -5, extended quantity -10 and
					// extended price -12.0, which lower the group's subtotals.
					ReorderQty = Convert.ToInt16(rdr["MachineBinsMaxQty"].ToString()) - Convert.ToInt16(rdr["MachineBinsCurrentQty"].ToString());
					ExtQty = Convert.ToInt16(rdr["ProductsPackageQty"].ToString()) * ReorderQty;
					ExtPrice = ExtQty * Convert.ToDouble(rdr["ProductsPrice"].ToString());

					ExtQtySubTotal += ExtQty;
					ExtPriceSubTotal += ExtPrice;

					// Marks that at least one detail line was built, which suppresses the No data
					// to report notice.
					foundRows = true;

					emailCSV.AppendLine(
						@"""" + rdr["MachinesId"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["ProductsPartNum"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["ProductsDescription"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsBin"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsMinQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsMaxQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["MachineBinsCurrentQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + rdr["ProductsPackageQty"].ToString().Replace(@"""", @"""""") +
						@""",""" + ReorderQty.ToString().Replace(@"""", @"""""") +
						@""",""" + ExtQty.ToString().Replace(@"""", @"""""") +
						@""",""" + string.Format(@"{0:C}", rdr["ProductsPrice"]) +
						@""",""" + string.Format(@"{0:C}", ExtPrice) +
						@""",""""");

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(0);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsBin"]));

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(1);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsMinQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(2);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsMaxQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(3);
					cell1.SetCellValue(Convert.ToDouble(rdr["MachineBinsCurrentQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(4);
					cell1.SetCellValue(Convert.ToDouble(rdr["ProductsPackageQty"]));
					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(5);
					cell1.SetCellValue(ReorderQty);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(6);
					cell1.SetCellValue(ExtQty);

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(7);
					cell1.SetCellValue(Convert.ToDouble(rdr["ProductsPrice"]));
					cell1.CellStyle = csDataPrice;

					cell1 = (NPOI.HSSF.UserModel.HSSFCell)NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1).CreateCell(8);
					cell1.SetCellValue(ExtPrice);
					cell1.CellStyle = csDataPrice;

					NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(rowNum, sheet1), 9, @"______", csMachine1);

					rowNum++;


					emailBody.AppendLine(string.Format(@"<tr valign='top'><td align='right'>{0}</td><td align='right'>{1}</td><td align='right'>{2}</td><td align='right'>{3}</td><td align='right'>{4}</td><td align='right'>{5}</td><td align='right'>{6}</td><td align='right'>{7}</td><td align='right'>{8}</td><td align='center'>{9}</td></tr>",
															rdr["MachineBinsBin"],
															rdr["MachineBinsMinQty"],
															rdr["MachineBinsMaxQty"],
															rdr["MachineBinsCurrentQty"],
															rdr["ProductsPackageQty"],
															ReorderQty,
															ExtQty,
															string.Format(@"{0:C}", rdr["ProductsPrice"]),
															string.Format(@"{0:C}", ExtPrice),
														    @"______"
															)
							);
				}
				// Writes the subtotal of the last group after the final row; with no rows nothing
				// is written.
				if (hasPartNum != "")
				{
					createSubTotal(ref emailBody, ref sheet1,
						ref csTitle, ref csTitle1, ref qty1,
						ref rowNum,
						ref ExtQtySubTotal, ref ExtPriceSubTotal);
				}

				rdr.Close();

			}
			catch (Exception error)
			{
				// As in the reorder report, the error is logged only and the partly built report
				// is still sent.
				string logMessage = "Connection to database failed.";
				log.ErrorFormat(logMessage + ": {0}", error);
			}
			finally
			{
				myConnectionSQL.Close();
			}

			// Without any detail line, the notice takes the Bin header cell in row 5 and the HTML
			// gets one italic row.
			if (foundRows == false)
			{
				NPOI.SS.Util.CellUtil.CreateCell(NPOI.SS.Util.CellUtil.GetRow(5, sheet1), 0, @"No data to report.");
				emailBody.AppendLine(@"<tr><td colspan='9'><i>No data to report.</i></td></tr>");
			}

			emailBody.AppendLine(@"</table>");

			//Write it out to CSV format
			if (attachmentCSV)
			{
				WriteCSV(System.IO.Path.GetTempPath() + @"\" + CSVattachment, emailCSV.ToString());
			}

			//Write out to NPOI file
			if (attachmentXLS)
			{
				// The workbook is written only when requested, after all rows and the notice are
				// in place.
				System.IO.FileStream file = new System.IO.FileStream(System.IO.Path.GetTempPath() + @"\" + XLSattachment, System.IO.FileMode.Create);
				workbook.Write(file);
				file.Close();
			}

			//Send email
			EmailBus email = new EmailBus();


			// Returns Send's result for the attachment combination, with the CSV name first when
			// both files are attached.
			if (attachmentCSV & attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment, XLSattachment);
			else if (attachmentCSV)
				return email.Send(reportNo, report, emailBody.ToString(), CSVattachment);
			else if (attachmentXLS)
				return email.Send(reportNo, report, emailBody.ToString(), XLSattachment);
			else
				return email.Send(reportNo, report, emailBody.ToString());
		}
	}
}
