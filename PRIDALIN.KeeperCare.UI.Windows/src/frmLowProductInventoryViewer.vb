' Shows the low product inventory Crystal report. When the viewer loads, it takes the date range
' from the reports form and refills the dataset singleton. It then prints the dates in the report
' header and binds the report to the refilled dataset.
Imports System.Reflection
Imports log4net
Imports EAM.Network
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.Comms

Public Class frmLowProductInventoryViewer

    ' Create a Category logger
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)


    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance


    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load

        Dim lStartDate As Date = My.Forms.frmReports.GetStartDate
        Dim lEndDate As Date = My.Forms.frmReports.GetEndDate

        ' Constraint checking is disabled so that Fill_All cannot fail on rows that break keys or
        ' relations.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()

        CType(LowProductInventory.Section2.ReportObjects("StartDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lStartDate.ToShortDateString
        CType(LowProductInventory.Section2.ReportObjects("EndDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lEndDate.ToShortDateString

        ' The data source is set before the report is handed to the viewer, so the viewer renders
        ' the freshly filled data.
        LowProductInventory.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)

        CrystalReportViewer.ReportSource = LowProductInventory

    End Sub

End Class
