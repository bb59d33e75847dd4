Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class ProductVendingLimitTests

    ''' <summary>
    ''' In Add New Product Limit Rule, a user picked and then left for Group is cleared, so the rule
    ''' is not saved for that user too; a product picked and then Reset is cleared, as Load leaves it.
    ''' </summary>
    <Fact>
    Public Sub SwitchingToGroupAndResetClearTheirLists()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 12)
        ReportViewerData.Sql("INSERT INTO Products (Active, IsEditable, PartNum, Description, PackageQty, Price, CurrentQty, MinQty, OrderQty, LastModified) " &
            "VALUES (1, 1, @p0, 'limit test', 1, 1, 0, 0, 1, @p1)", "Z" & tag, Now)
        Dim cardNo = ReportViewerData.Sql("INSERT INTO Cards (Active, Id, PIN, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, '1234', @p1)", tag, Now)
        ReportViewerData.Sql("INSERT INTO Users (Active, Name, CardNo, LastModified, Supervisor) VALUES (1, @p0, @p1, @p2, 0)", "Z" & tag, cardNo, Now)
        Using form As New frmAddProductVendingLimit
            form.Show()
            Dim list = Function(name As String) CType(form.Controls.Find(name, True)(0), ComboBox)
            Dim radio = Function(name As String) CType(form.Controls.Find(name, True)(0), RadioButton)
            radio("GroupUserRB2").Checked = True
            list("UserCB").SelectedIndex = list("UserCB").Items.Count - 1
            radio("GroupUserRB1").Checked = True
            Assert.Null(list("UserCB").SelectedValue)
            list("ProductsCB").SelectedIndex = list("ProductsCB").Items.Count - 1
            CType(form.Controls.Find("ResetBT", True)(0), Button).PerformClick()
            Assert.Null(list("ProductsCB").SelectedValue)
        End Using
    End Sub

End Class
