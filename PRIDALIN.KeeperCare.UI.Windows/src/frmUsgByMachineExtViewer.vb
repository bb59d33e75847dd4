' Loads machine usage by bin and vendor for frmReports' date range into the data set's
' Transactions and hands the data set to the UsageByMachineExt report shown in the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports PRIDALIN.KeeperCare.Domain

''' <summary>
''' Shows machine usage by bin and vendor for the range chosen in frmReports.
''' </summary>
Public Class frmUsgByMachineExtViewer
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        Dim startDate As DateTime = frmReports.GetStartDate
        Dim endDate As DateTime = frmReports.GetEndDate

        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        ' Runs after Fill_All, so its rows for the range are the last loaded into Transactions;
        ' the count is only logged, and zero rows still shows the report.
        Dim iRows As Integer = pridalinDSSingleton.TransactionsTableAdapter.FillByMachineExt(pridalinDSSingleton.PRIDALINDataSet.Transactions, _
        startDate, endDate)
        log.DebugFormat("frmUsgByMachineExtViewer.CrystalReportViewer_Load row count = {0}", iRows)

        ' The header texts are set before the report is bound and shown.
        DirectCast(UsageByMachineExt.Section2.ReportObjects("StartDate"), TextObject).Text = startDate.ToShortDateString
        DirectCast(UsageByMachineExt.Section2.ReportObjects("EndDate"), TextObject).Text = endDate.ToShortDateString

        UsageByMachineExt.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        Me.CrystalReportViewer.ReportSource = UsageByMachineExt

    End Sub
End Class
