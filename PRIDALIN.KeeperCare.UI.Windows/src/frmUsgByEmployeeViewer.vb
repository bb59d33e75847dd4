' Shows the UsageByEmployee Crystal report for the start and end dates held by frmReports. On
' viewer load the handler turns off constraints on the shared singleton's dataset and calls
' Fill_All. It then loads Transactions for the range and labels the report with both dates. Last,
' it sets the dataset as the report's data source and the report as the viewer's source.
Imports Microsoft.Win32
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports PRIDALIN.KeeperCare.Domain

Public Class frmUsgByEmployeeViewer
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        Dim startDate As DateTime = frmReports.GetStartDate
        Dim endDate As DateTime = frmReports.GetEndDate

        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        ' Runs after Fill_All and queries only the chosen date range; the returned row count is
        ' used only for the debug log.
        Dim iRows As Integer = pridalinDSSingleton.TransactionsTableAdapter.FillByTransactionDT(pridalinDSSingleton.PRIDALINDataSet.Transactions, _
        startDate, endDate)
        log.DebugFormat("frmUsgByEmployeeViewer:CrystalReportViewer_Load row count = {0}", iRows)

        ' ToShortDateString follows the current culture, and the cast fails if the report object
        ' is renamed.
        DirectCast(UsageByEmployee.Section2.ReportObjects("StartDate"), TextObject).Text = startDate.ToShortDateString
        DirectCast(UsageByEmployee.Section2.ReportObjects("EndDate"), TextObject).Text = endDate.ToShortDateString

        UsageByEmployee.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        Me.CrystalReportViewer.ReportSource = UsageByEmployee

    End Sub
End Class
