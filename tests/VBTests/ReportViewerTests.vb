Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

''' <summary>
''' The rows one test run adds: a vendor's product, low in stock, in a machine bin that is low too,
''' vended by a user on a job once on a day of its own and once on the day after.
''' </summary>
Public Class ReportViewerData
    ''' <summary>
    ''' Unique per run and reused as the vendor name, machine Id, card Id, user name and job, so
    ''' each viewer's filter matches only this run's rows.
    ''' </summary>
    Public ReadOnly PartNum As String = "R" & Guid.NewGuid().ToString("N").Substring(0, 12)
    ''' <summary>
    ''' One of 7000 days from 2000-01-01 (offsets 0 to 6999), so two runs share a day only by
    ''' chance.
    ''' </summary>
    Public ReadOnly Day As Date = New Date(2000, 1, 1).AddDays(New Random().Next(7000))
    ''' <summary>
    ''' Set once in the constructor from the OUTPUT of the Products insert; the theory's filters use
    ''' it as {1}.
    ''' </summary>
    Public ReadOnly ProductNo As Integer

    Public Shared Function Sql(ByVal text As String, ParamArray values() As Object) As Integer
        Using connection As New SqlConnection(ConfigurationManager.ConnectionStrings("PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString").ConnectionString)
            Using command As New SqlCommand(text, connection)
                For i = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & i, values(i))
                Next
                connection.Open()
                Dim result = command.ExecuteScalar()
                Return If(result Is Nothing OrElse TypeOf result Is DBNull, 0, CInt(result))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Each insert uses a key returned by an earlier one: vendor to product, product and machine to
    ''' bin, card to user and transactions, job to TransactionJobs, so this order must stay.
    ''' </summary>
    Public Sub New()
        Dim vendorNo = Sql("INSERT INTO Vendors (Name, Phone, LastModified) OUTPUT inserted.VendorNo VALUES (@p0, '555', @p1)", PartNum, Now)
        ProductNo = Sql("INSERT INTO Products (Active, IsEditable, PartNum, Description, VendorNo, PackageQty, Price, CurrentQty, MinQty, " &
            "OrderQty, LastModified) OUTPUT inserted.ProductNo VALUES (1, 1, @p0, 'report test', @p1, 1, 2.5, 0, 5, 10, @p2)", PartNum, vendorNo, Now)
        Dim machineNo = Sql("INSERT INTO Machines (Active, Id, IP, Port, LastModified, MachineType, PreviousMachineType) " &
            "OUTPUT inserted.MachineNo VALUES (1, @p0, '127.0.0.1', 15000, @p1, 'Keeper', 'Keeper')", PartNum, Now)
        ' Bin 15 holds 1 against a minimum of 5, and the product holds 0 against 5, which makes
        ' both low for the inventory reports.
        Sql("INSERT INTO MachineBins (MachineNo, Bin, ProductNo, Capacity, CurrentQty, MinQty, LastModified, GroupVending, " &
            "LimitVending, GroupNo, ItemPerDay, ItemPerWeek) VALUES (@p0, 15, @p1, 20, 1, 5, @p2, 0, 0, 0, 0, 0)", machineNo, ProductNo, Now)
        Dim cardNo = Sql("INSERT INTO Cards (Active, Id, PIN, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, '1234', @p1)", PartNum, Now)
        Sql("INSERT INTO Users (Active, Name, CardNo, LastModified, Supervisor) VALUES (1, @p0, @p1, @p2, 0)", PartNum, cardNo, Now)
        Dim jobNo = Sql("INSERT INTO Jobs (Active, Job, Description, LastModified) OUTPUT inserted.JobNo VALUES (1, @p0, 'report test', @p1)", PartNum, Now)
        ' Noon on Day and noon on the day after: a one-day range on Day should take only the
        ' first.
        For Each vended In {Day.AddHours(12), Day.AddHours(36)}
            ' The vend time doubles as LastModified, because @p0 is used twice.
            Dim transactionNo = Sql("INSERT INTO Transactions (TransactionDT, MachineNo, CardNo, Bin, ProductNo, Quantity, LastModified) " &
                "OUTPUT inserted.TransactionNo VALUES (@p0, @p1, @p2, 15, @p3, 1, @p0)", vended, machineNo, cardNo, ProductNo)
            Sql("INSERT INTO TransactionJobs (TransactionNo, JobNo, LastModified) VALUES (@p0, @p1, @p2)", transactionNo, jobNo, Now)
        Next
    End Sub
End Class

''' <summary>
''' Each viewer, opened for a one-day range chosen in frmReports, prints that range in its header
''' and hands its report the rows of its table: for the usage reports the day's transaction only,
''' not the next day's; for the inventory reports the low bin or product, and not the 'Empty' product's.
''' </summary>
Public Class ReportViewerTests
    Implements IClassFixture(Of ReportViewerData)

    Private ReadOnly data As ReportViewerData

    ''' <summary>
    ''' xUnit builds one ReportViewerData for the class and passes that same instance to each test.
    ''' </summary>
    Public Sub New(ByVal data As ReportViewerData)
        Me.data = data
    End Sub

    ''' <summary>The default frmReports instance, which the viewers read the range from.</summary>
    Private Shared Function DefaultReportsForm() As frmReports
        ' Reaches the non-public My.Forms of the UI assembly through reflection. Its frmReports
        ' property is the same default instance the viewers read the range from, so the dates set
        ' here reach them.
        Dim myProject = GetType(frmReports).Assembly.GetType("PRIDALIN.KeeperCare.UI.Windows.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmReports").GetValue(forms), frmReports)
    End Function

    ''' <summary>
    ''' Each row gives a viewer, the DataTable in its report's DataSource, and a row filter in which
    ''' {0} is PartNum and {1} is ProductNo.
    ''' </summary>
    <Theory>
    <InlineData(GetType(frmUsgByMachineViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmUsgByMachineExtViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmUsgByProductViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmUsgByEmployeeViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmUsgByDeptViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmUsgByJobViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmUsgByVendorViewer), "Transactions", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmBinInventoryViewer), "MachineBins", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmLowBinInventoryViewer), "MachineBins", "ProductNo = {1}")>
    <InlineData(GetType(frmLowMachineInventoryViewer), "usp_GetLowMachineInventory", "ProductsPartNum = '{0}'")>
    <InlineData(GetType(frmLowProductInventoryViewer), "Products", "PartNum = '{0}'")>
    <InlineData(GetType(frmReorderByProductViewer), "MachineBins", "ProductNo = {1}")>
    Public Sub ViewerReportsTheRangeChosenInReports(ByVal viewerType As Type, ByVal table As String, ByVal filter As String)
        Dim reports = DefaultReportsForm()
        ' Setting From and To to the same date gives a one-day range.
        CType(reports.Controls.Find("FromDateDtp", True)(0), DateTimePicker).Value = data.Day
        CType(reports.Controls.Find("ToDateDtp", True)(0), DateTimePicker).Value = data.Day

        Using viewer = CType(Activator.CreateInstance(viewerType), Form)
            viewer.Show()
            ' Expects the viewer's first control to be a CrystalReportViewer whose ReportSource is
            ' a DateRangeReport.
            Dim report = CType(CType(viewer.Controls(0), CrystalReportViewer).ReportSource, DateRangeReport)

            Assert.Equal(data.Day.ToShortDateString, CType(report.Section2.ReportObjects("StartDate"), TextObject).Text)
            Assert.Equal(data.Day.ToShortDateString, CType(report.Section2.ReportObjects("EndDate"), TextObject).Text)
            ' What the report lists: its table's rows that its record selection keeps (the low ones).
            Dim selection = report.RecordSelectionFormula
            ' Counts the table's rows in a DataView filtered by the report's record selection,
            ' joined with AND to the given condition. For example, "CurrentQty < MinQty" with
            ' "ProductNo = 42" becomes "(CurrentQty < MinQty) AND (ProductNo = 42)". This works
            ' only while the selection formula is also valid DataView filter text.
            Dim listed = Function(rows As String) New DataView(report.DataSource.Tables(table),
                If(selection = "", rows, "(" & selection & ") AND (" & rows & ")"), "", DataViewRowState.CurrentRows).Count
            ' Exactly one row must pass: the noon vend on Day, or the low bin or product.
            Assert.Equal(1, listed(String.Format(filter, data.PartNum, data.ProductNo)))
            ' Only when the report has a selection: no row of product 1 at or above its minimum
            ' may pass it.
            If selection <> "" Then Assert.Equal(0, listed("ProductNo = 1 AND CurrentQty >= MinQty"))
        End Using
    End Sub
End Class
