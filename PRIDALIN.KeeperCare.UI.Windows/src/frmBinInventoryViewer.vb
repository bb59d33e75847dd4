Imports System.Reflection
Imports log4net
Imports PRIDALIN.KeeperCare.Domain

''' <summary>
''' Shows the stock of every machine bin. The range chosen in frmReports only labels the header.
''' </summary>
Public Class frmBinInventoryViewer

    ' Create a Category logger
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load

        Dim lStartDate As Date = My.Forms.frmReports.GetStartDate
        Dim lEndDate As Date = My.Forms.frmReports.GetEndDate

        ' Constraints are off so the report rows, joined from several tables, can replace the
        ' MachineBins rows that Fill_All loaded.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        Dim iRows As Integer = pridalinDSSingleton.MachineBinsTableAdapter.FillByBinInventory(pridalinDSSingleton.PRIDALINDataSet.MachineBins)
        log.DebugFormat("frmBinInventoryViewer.CrystalReportViewer_Load row count = {0}", iRows)

        CType(BinInventory.Section2.ReportObjects("StartDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lStartDate.ToShortDateString
        CType(BinInventory.Section2.ReportObjects("EndDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lEndDate.ToShortDateString

        BinInventory.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)

        CrystalReportViewer.ReportSource = BinInventory

    End Sub

End Class
