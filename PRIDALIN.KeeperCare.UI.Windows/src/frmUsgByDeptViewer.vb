' Shows the UsageByDept Crystal report for the date range picked on frmReports. When the viewer
' control loads, it refills the shared dataset and then loads Transactions for that range. It then
' writes both dates into the report's Section2 text objects and binds the dataset before handing
' the report to the viewer.
Imports Microsoft.Win32
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports PRIDALIN.KeeperCare.Domain

Public Class frmUsgByDeptViewer
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    ''' <summary>
    ''' All the usage viewers get this same instance from GetInstance, so each load refills data the
    ''' others also read.
    ''' </summary>
    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        Dim startDate As DateTime = frmReports.GetStartDate
        Dim endDate As DateTime = frmReports.GetEndDate

        ' Turned off before filling so that tables loaded separately, such as Transactions limited
        ' to a date range, cannot raise relation or key errors.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        Dim iRows As Integer = pridalinDSSingleton.TransactionsTableAdapter.FillByTransactionDT(pridalinDSSingleton.PRIDALINDataSet.Transactions, _
        startDate, endDate)
        log.DebugFormat("frmUsgByDeptViewer:CrystalReportViewer_Load row count = {0}", iRows)

        ' The DirectCast throws if Section2 has no object with this name, or if that object is not
        ' a TextObject.
        DirectCast(UsageByDept.Section2.ReportObjects("StartDate"), TextObject).Text = startDate.ToShortDateString
        DirectCast(UsageByDept.Section2.ReportObjects("EndDate"), TextObject).Text = endDate.ToShortDateString

        UsageByDept.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        Me.CrystalReportViewer.ReportSource = UsageByDept

    End Sub
End Class
