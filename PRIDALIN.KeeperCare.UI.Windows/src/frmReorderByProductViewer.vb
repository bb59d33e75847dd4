' Shows the reorder-by-product Crystal report: on load it refills the shared data set, writes the
' dates from frmReports into the report header, and binds the report to that data.
Imports log4net
Imports PRIDALIN.KeeperCare.Domain

Public Class frmReorderByProductViewer


    ' Create a logger for use in this class
    Private ReadOnly log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Shared singleton instance, so the data filled here is the same data seen by other users of
    ''' the singleton.
    ''' </summary>
    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load

        Dim StartDate As Date = frmReports.GetStartDate
        Dim EndDate As Date = frmReports.GetEndDate

        ' Turning constraints off before filling stops ADO.NET from throwing a ConstraintException
        ' while tables load.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()

        ' The text uses the current culture's short date format.
        CType(ReorderByProduct.Section2.ReportObjects("StartDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = StartDate.ToShortDateString
        CType(ReorderByProduct.Section2.ReportObjects("EndDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = EndDate.ToShortDateString
        Me.ReorderByProduct.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)
        CrystalReportViewer.ReportSource = ReorderByProduct
    End Sub
End Class
