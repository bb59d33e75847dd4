' Shows the low bin inventory Crystal report. When the viewer loads, it reads the start and end
' dates from the reports form and refills the dataset singleton. It then writes both dates into
' the report's header text objects and binds the report to that dataset.
Imports System.Reflection
Imports log4net
Imports EAM.Network
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.Comms

Public Class frmLowBinInventoryViewer

    ' Create a Category logger
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load

        Dim lStartDate As Date = My.Forms.frmReports.GetStartDate
        Dim lEndDate As Date = My.Forms.frmReports.GetEndDate

        ' Constraint checks are turned off first so that Fill_All can load rows that do not yet
        ' satisfy keys or relations without a ConstraintException.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()

        ' The cast fails if the report object named here is not a TextObject.
        CType(LowBinInventory.Section2.ReportObjects("StartDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lStartDate.ToShortDateString
        CType(LowBinInventory.Section2.ReportObjects("EndDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lEndDate.ToShortDateString

        LowBinInventory.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)

        CrystalReportViewer.ReportSource = LowBinInventory

    End Sub

End Class
