Imports System.Threading

''' <summary>
''' Main window: its menus open every management, report and import form.
''' </summary>
Public Class frmMain

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        log.DebugFormat("{0} event handler fired.", System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Each menu's Tag names the role, set on the thread by frmLogin, that its entries need.
        For Each menu As ToolStripMenuItem In MenuStrip1.Items
            For Each item As ToolStripItem In menu.DropDownItems
                ' A user without the menu's role still sees the entries, but they cannot be
                ' chosen.
                item.Enabled = Thread.CurrentPrincipal.IsInRole(CStr(menu.Tag))
            Next
        Next
    End Sub

    ' The forms are opened modally, as their default instances: each Load refills the shared DataSet,
    ' and other forms call into the default frmReports and frmProductVendingLimits.

    Private Sub ReportsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportsMI.Click
        ' frmBinInventoryViewer reads its date range from My.Forms.frmReports, the same instance
        ' shown here, so the range chosen in this dialog reaches the report header.
        frmReports.ShowDialog()
    End Sub

    Private Sub MachineBinsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MachineBinsMI.Click
        ' ShowDialog blocks until the form closes, so at most one of these forms edits the shared
        ' dataset at a time.
        frmMachineBins.ShowDialog()
    End Sub

    Private Sub ProductsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductsMI.Click
        frmProducts.ShowDialog()
    End Sub

    Private Sub CardsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CardsMI.Click
        frmCards.ShowDialog()
    End Sub

    Private Sub GroupsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupsMI.Click
        frmGroups.ShowDialog()
    End Sub

    Private Sub KitsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KitsMI.Click
        frmKits.ShowDialog()
    End Sub

    Private Sub ProductVendingLimitsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductVendingLimitsMI.Click
        frmProductVendingLimits.ShowDialog()
    End Sub

    Private Sub MachinesMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MachinesMI.Click
        frmMachines.ShowDialog()
    End Sub

    Private Sub LocationsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationsMI.Click
        frmLocations.ShowDialog()
    End Sub

    Private Sub ImportCardsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCardsMI.Click
        ' The import entries are enabled by the role of their own menu's Tag, which may differ
        ' from the role that the editing menus need.
        frmImportCards.ShowDialog()
    End Sub

    Private Sub ImportMachineBinsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMachineBinsMI.Click
        frmImportMachineBins.ShowDialog()
    End Sub

    Private Sub ImportProductVendingLimitsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductVendingLimitsMI.Click
        frmImportProductVendingLimits.ShowDialog()
    End Sub

    Private Sub ImportProductsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportProductsMI.Click
        frmImportProducts.ShowDialog()
    End Sub

    Private Sub ImportUsersMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportUsersMI.Click
        frmImportUsers.ShowDialog()
    End Sub

    Private Sub ImportVendorsMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportVendorsMI.Click
        frmImportVendors.ShowDialog()
    End Sub

End Class
