' Shows the low machine inventory Crystal report. When the viewer loads, it reads the date range
' from the reports form and refills the dataset singleton through two fill calls. It then writes
' the dates into the report header and binds the report to the dataset.
Imports System.Reflection
Imports log4net
Imports EAM.Network
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.Comms

Public Class frmLowMachineInventoryViewer

    ' Create a Category logger
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private pridalinDSSingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance

    Private Sub CrystalReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportViewer.Load

        Dim lStartDate As Date = My.Forms.frmReports.GetStartDate
        Dim lEndDate As Date = My.Forms.frmReports.GetEndDate

        ' Constraints are off before both fills so that rows loaded out of key or relation order
        ' do not raise a ConstraintException.
        pridalinDSSingleton.PRIDALINDataSet.EnforceConstraints = False
        pridalinDSSingleton.Fill_All()
        ' This call runs after Fill_All, so the rows it loads sit in the same dataset as the
        ' general fill before the report is bound to it.
        pridalinDSSingleton.Fill_GetLowMachineInventory()

        CType(LowMachineInventory.Section2.ReportObjects("StartDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lStartDate.ToShortDateString
        CType(LowMachineInventory.Section2.ReportObjects("EndDate"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lEndDate.ToShortDateString

        LowMachineInventory.SetDataSource(pridalinDSSingleton.PRIDALINDataSet)

        CrystalReportViewer.ReportSource = LowMachineInventory

    End Sub

End Class
