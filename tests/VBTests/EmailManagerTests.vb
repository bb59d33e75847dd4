Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class EmailManagerTests

    <Fact>
    Public Sub AddressLinkedToAReportBecomesItsRecipient()
        Dim address = "mgr-" & Guid.NewGuid().ToString("N") & "@example.com"
        ' The report and the address are written straight to the database before the form opens,
        ' so the form's load shows them.
        Dim reportNo = ReportViewerData.Sql("INSERT INTO Reports (AutoEnable, Name, LastModified, attachmentXLS, attachmentCSV) " &
            "OUTPUT inserted.ReportNo VALUES (0, 'Bin Inventory', @p0, 0, 0)", Now)
        ReportViewerData.Sql("INSERT INTO EmailAddresses (Address, LastModified) VALUES (@p0, @p1)", address, Now)

        Using manager As New frmEmailAddresses
            manager.Show()
            ' The selected report decides which report the Add button links the chosen addresses
            ' to.
            CType(manager.Controls.Find("ReportsCB", True)(0), ComboBox).SelectedValue = reportNo
            Dim available = CType(manager.Controls.Find("AvailableEmailsDGV", True)(0), DataGridView)
            ' Clears the selection first, so only the test's address is selected when Add runs.
            available.ClearSelection()
            available.Rows.Cast(Of DataGridViewRow)().Single(Function(r) address.Equals(r.Cells("AddressDGVC").Value)).Selected = True
            CType(manager.Controls.Find("AddBtn", True)(0), Button).PerformClick()
        End Using

        ' EmailBus reads the database, so this passes only if the form saved the link.
        Assert.Equal(address, New EmailBus().GetEmailRecipients(reportNo))
    End Sub

End Class
