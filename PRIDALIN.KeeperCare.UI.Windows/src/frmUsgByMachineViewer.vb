' Shows the UsageByMachine Crystal report for the date range taken from frmReports. When the
' viewer loads, it refills the shared dataset and loads Transactions for that range. It then
' writes the two dates into Section2 and binds the dataset to the report, which the viewer then
' shows.
Imports Microsoft.Win32
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports PRIDALIN.KeeperCare.Domain

Public Class frmUsgByMachineViewer
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        Dim startDate As DateTime = frmReports.GetStartDate
        Dim endDate As DateTime = frmReports.GetEndDate

        ' Constraints are switched off first so that partial or independently filled tables do not
        ' cause constraint errors during loading.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        Dim iRows As Integer = pridalinDSSingleton.TransactionsTableAdapter.FillByTransactionDT(pridalinDSSingleton.PRIDALINDataSet.Transactions, _
        startDate, endDate)
        log.DebugFormat("frmUsgByMachineViewer.CrystalReportViewer_Load row count = {0}", iRows)

        DirectCast(UsageByMachine.Section2.ReportObjects("StartDate"), TextObject).Text = startDate.ToShortDateString
        DirectCast(UsageByMachine.Section2.ReportObjects("EndDate"), TextObject).Text = endDate.ToShortDateString

        ' The data source is bound before the report is given to the viewer, so the viewer renders
        ' with the rows just filled.
        UsageByMachine.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        Me.CrystalReportViewer.ReportSource = UsageByMachine

    End Sub
End Class
