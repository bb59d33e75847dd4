' Reads the range from frmReports, fills Transactions with vendor usage for it, and shows the
' UsageByVendor report with that range in its header.
Imports CrystalDecisions.CrystalReports.Engine
Imports PRIDALIN.KeeperCare.Domain

''' <summary>
''' Shows vendor usage for the range chosen in frmReports.
''' </summary>
Public Class frmUsgByVendorViewer
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        Dim startDate As DateTime = frmReports.GetStartDate
        Dim endDate As DateTime = frmReports.GetEndDate

        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        Dim iRows As Integer = pridalinDSSingleton.TransactionsTableAdapter.FillByVendor(pridalinDSSingleton.PRIDALINDataSet.Transactions, _
        startDate, endDate)
        log.DebugFormat("frmUsgByVendorViewer.CrystalReportViewer_Load row count = {0}", iRows)

        ' StartDate and EndDate are text objects of Section2, the page header DateRangeReport
        ' builds; dates appear in the current culture's short format.
        DirectCast(UsageByVendor.Section2.ReportObjects("StartDate"), TextObject).Text = startDate.ToShortDateString
        DirectCast(UsageByVendor.Section2.ReportObjects("EndDate"), TextObject).Text = endDate.ToShortDateString

        ' Bound after the header is filled, and the report source is set last, so the viewer
        ' receives the finished report.
        UsageByVendor.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        Me.CrystalReportViewer.ReportSource = UsageByVendor

    End Sub
End Class
