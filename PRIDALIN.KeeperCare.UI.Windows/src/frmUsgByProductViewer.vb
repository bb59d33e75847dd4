' Shows the UsageByProduct Crystal report for the start and end dates read from frmReports. On
' viewer load the handler refills the shared singleton dataset with constraints off and loads
' Transactions for the range. It then puts both dates into Section2 text objects. Finally it binds
' the dataset and assigns the report to the viewer.
Imports Microsoft.Win32
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports PRIDALIN.KeeperCare.Domain

Public Class frmUsgByProductViewer
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
    ''' <summary>
    ''' The instance is shared with the other usage viewers, and each of them refills it whenever it
    ''' loads.
    ''' </summary>
    Dim pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load
        Dim startDate As DateTime = frmReports.GetStartDate
        Dim endDate As DateTime = frmReports.GetEndDate

        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        ' Takes the range exactly as frmReports returns it; the row count is only logged.
        Dim iRows As Integer = pridalinDSSingleton.TransactionsTableAdapter.FillByTransactionDT(pridalinDSSingleton.PRIDALINDataSet.Transactions, _
        startDate, endDate)
        log.DebugFormat("frmUsgByItemViewer:CrystalReportViewer_Load row count = {0}", iRows)

        ' Throws if Section2 lacks a TextObject with this name; the date text uses the current
        ' culture's short format.
        DirectCast(UsageByProduct.Section2.ReportObjects("StartDate"), TextObject).Text = startDate.ToShortDateString
        DirectCast(UsageByProduct.Section2.ReportObjects("EndDate"), TextObject).Text = endDate.ToShortDateString

        UsageByProduct.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        Me.CrystalReportViewer.ReportSource = UsageByProduct

    End Sub
End Class
