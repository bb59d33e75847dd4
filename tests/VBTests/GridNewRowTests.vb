Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

''' <summary>
''' Adding a row by typing into a grid's new row, as the user does: the form's default values fill
''' the row, and leaving it saves it through the form's RowValidated.
''' </summary>
Public Class GridNewRowTests

    ''' <summary>Shows the form, types each (column, text) pair into the grid's new row, then leaves the row for the next new one.</summary>
    Private Shared Sub AddByTyping(ByVal form As Form, ByVal gridName As String, ParamArray ByVal cells() As String)
        Using form
            form.Show()
            Dim grid = CType(form.Controls.Find(gridName, True)(0), DataGridView)
            Dim row = grid.NewRowIndex
            For i = 0 To cells.Length - 1 Step 2
                grid.CurrentCell = grid.Rows(row).Cells(cells(i))
                row = grid.CurrentCell.RowIndex
                grid.BeginEdit(True)
                grid.EditingControl.Text = cells(i + 1)
            Next
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells(cells(0))
        End Using
    End Sub

    <Fact>
    Public Sub MachineTypedIntoTheNewRowIsSavedWithItsBinsWhenTheRowIsLeft()
        Dim name = "M" & Guid.NewGuid().ToString("N").Substring(0, 12)
        AddByTyping(New frmMachines, "MachinesDGV", "IdDGVC", name, "IpDGVC", "127.0.0.1")
        Assert.Equal(10001, ReportViewerData.Sql("SELECT Port FROM Machines WHERE Id = @p0", name))
        Assert.Equal(70, ReportViewerData.Sql("SELECT COUNT(*) FROM MachineBins b JOIN Machines m ON m.MachineNo = b.MachineNo WHERE m.Id = @p0", name))
    End Sub

    <Fact>
    Public Sub ProductTypedIntoTheNewRowIsSavedActiveWhenTheRowIsLeft()
        Dim partNum = "P" & Guid.NewGuid().ToString("N").Substring(0, 12)
        AddByTyping(New frmProducts, "ProductsDGV", "PartNumDGVC", partNum, "DescriptionDGVC", "Gloves")
        Assert.Equal(1, ReportViewerData.Sql("SELECT COUNT(*) FROM Products WHERE PartNum = @p0 AND Active = 1 AND IsEditable = 1 AND PackageQty = 1", partNum))
    End Sub

End Class
