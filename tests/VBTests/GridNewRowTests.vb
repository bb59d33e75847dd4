Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

''' <summary>
''' Adding a row by typing into a grid's new row, as the user does: the form's default values fill
''' the row, and leaving it saves it through the form's RowValidated.
''' </summary>
Public Class GridNewRowTests

    ''' <summary>Shows the form, types each (column, text) pair into the grid's new row, then leaves the row for the next new one.</summary>
    Friend Shared Sub AddByTyping(ByVal form As Form, ByVal gridName As String, ParamArray ByVal cells() As String)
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

    ''' <summary>A started timer that answers each message box with the result and adds its title to titles.</summary>
    Friend Shared Function Answer(ByVal result As DialogResult, Optional ByVal titles As List(Of String) = Nothing) As Timer
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().DeclaringType Is GetType(MessageBox))
                                   If box IsNot Nothing Then
                                       titles?.Add(box.Text)
                                       box.DialogResult = result
                                   End If
                               End Sub
        timer.Start()
        Return timer
    End Function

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

    ''' <summary>
    ''' Selects each product's row in frmProducts and presses Delete; the message boxes the form's
    ''' UserDeletingRow shows are closed, not answered No.
    ''' </summary>
    <Fact>
    Public Sub DeleteKeyKeepsAProductWithTransactionsAndDeletesOneWithout()
        Dim vended = New ReportViewerData().PartNum, unused = "P" & Guid.NewGuid().ToString("N").Substring(0, 12)
        AddByTyping(New frmProducts, "ProductsDGV", "PartNumDGVC", unused, "DescriptionDGVC", "Gloves")
        Using form As New frmProducts, closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().DeclaringType Is GetType(MessageBox))?.Close()
            closer.Start()
            form.Show()
            Dim grid = CType(form.Controls.Find("ProductsDGV", True)(0), DataGridView)
            For Each partNum In {vended, unused}
                Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) partNum.Equals(r.Cells("PartNumDGVC").Value))
                grid.CurrentCell = row.Cells("PartNumDGVC")
                row.Selected = True
                grid.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
            Next
        End Using
        Assert.Single(PRIDALIN.KeeperCare.Domain.PRIDALINDataSetSingleton.GetInstance().PRIDALINDataSet.Products.Select("PartNum = '" & vended & "'"))
        Assert.Equal(1, ReportViewerData.Sql("SELECT COUNT(*) FROM Products WHERE PartNum = @p0", vended))
        Assert.Equal(0, ReportViewerData.Sql("SELECT COUNT(*) FROM Products WHERE PartNum = @p0", unused))
    End Sub

End Class
