Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

''' <summary>
''' Existing rows of the forms' grids, as the user sees and edits them: a cell is edited, then its
''' row is left, which saves the row through the form's RowValidated.
''' </summary>
Public Class GridEditTests

    ''' <summary>Shows the form, sets the cell of the row whose key column holds key through the cell's editing control, then leaves the row.</summary>
    Private Shared Sub Edit(ByVal form As Form, ByVal gridName As String, ByVal keyColumn As String, ByVal key As Object, ByVal column As String, ByVal setEditor As Action(Of Control))
        Using form
            Dim closer As New Timer With {.Interval = 200}
            ' A message box (a DataError's) would wait for the user: close it.
            AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().DeclaringType Is GetType(MessageBox))?.Close()
            closer.Start()
            form.Show()
            Dim grid = CType(form.Controls.Find(gridName, True)(0), DataGridView)
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) key.Equals(r.Cells(keyColumn).Value)).Cells(column)
            grid.BeginEdit(True)
            setEditor(grid.EditingControl)
            grid.CurrentCell = grid.Rows(If(grid.CurrentCell.RowIndex = 0, 1, 0)).Cells(column)
            closer.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub RenamingAProductInTheGridSortedByPartNumberChangesOnlyThatProduct()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 12)
        For Each partNum In {"A" & tag, "B" & tag}
            ReportViewerData.Sql("INSERT INTO Products (Active, IsEditable, PartNum, Description, PackageQty, Price, CurrentQty, MinQty, OrderQty, LastModified) " &
                "VALUES (1, 1, @p0, 'sort test', 1, 1, 0, 0, 1, @p1)", partNum, Now)
        Next
        Edit(New frmProducts, "ProductsDGV", "PartNumDGVC", "A" & tag, "PartNumDGVC", Sub(editor) editor.Text = "C" & tag)
        Assert.Equal(1, ReportViewerData.Sql("SELECT COUNT(*) FROM Products WHERE PartNum = @p0", "B" & tag))
        Assert.Equal(1, ReportViewerData.Sql("SELECT COUNT(*) FROM Products WHERE PartNum = @p0", "C" & tag))
    End Sub

    ''' <summary>The Frequency combo opens at the report's Monthly; Weekly is chosen and saved as its AttributeValueNo.</summary>
    <Fact>
    Public Sub FrequencyChosenInAReportsRowIsSavedAsItsValue()
        Dim frequencyNo = Function(value As String) ReportViewerData.Sql("SELECT v.AttributeValueNo FROM AttributeValues v JOIN Attributes a ON a.AttributeNo = v.AttributeNo " &
            "WHERE a.Name = 'Report Frequency' AND v.Value = @p0", value)
        Dim reportNo = ReportViewerData.Sql("INSERT INTO Reports (AutoEnable, Name, LastModified, attachmentXLS, attachmentCSV, FrequencyNo) " &
            "OUTPUT inserted.ReportNo VALUES (0, 'Bin Inventory', @p0, 0, 0, @p1)", Now, frequencyNo("Monthly"))
        Dim shown As String = Nothing
        Edit(New frmReports, "ReportsDGV", "ReportNoDGVC", reportNo, "FreqNoDGVC",
             Sub(editor)
                 shown = editor.Text
                 CType(editor, ComboBox).SelectedIndex = CType(editor, ComboBox).FindStringExact("Weekly")
             End Sub)
        Assert.Equal("Monthly", shown)
        Assert.Equal(frequencyNo("Weekly"), ReportViewerData.Sql("SELECT FrequencyNo FROM Reports WHERE ReportNo = @p0", reportNo))
    End Sub

    ''' <summary>After Weekly is chosen in one report's row, opening and ending the edit of another report's empty Frequency saves nothing.</summary>
    <Fact>
    Public Sub OpeningAnEmptyFrequencyAfterAChoiceSavesNothing()
        Dim reportNos = {0, 1}.Select(Function(i) ReportViewerData.Sql("INSERT INTO Reports (AutoEnable, Name, LastModified, attachmentXLS, attachmentCSV) " &
            "OUTPUT inserted.ReportNo VALUES (0, 'Bin Inventory', @p0, 0, 0)", Now)).ToList()
        Edit(New frmReports, "ReportsDGV", "ReportNoDGVC", reportNos(0), "FreqNoDGVC",
             Sub(editor)
                 Dim combo = CType(editor, ComboBox)
                 combo.SelectedIndex = combo.FindStringExact("Weekly")
                 Dim grid = CType(editor, IDataGridViewEditingControl).EditingControlDataGridView
                 grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) reportNos(1).Equals(r.Cells("ReportNoDGVC").Value)).Cells("FreqNoDGVC")
                 grid.BeginEdit(True)
             End Sub)
        Assert.Equal(1, ReportViewerData.Sql("SELECT COUNT(*) FROM Reports WHERE ReportNo = @p0 AND FrequencyNo IS NULL", reportNos(1)))
    End Sub

    ''' <summary>Groups' Available Users grid shows each user's Name, not the UserNo its lookup cell holds.</summary>
    <Fact>
    Public Sub AvailableUsersShowTheirNames()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 12)
        ReportViewerData.Sql("INSERT INTO Groups (GroupName, LastModified) VALUES (@p0, @p1)", "G" & tag, Now)
        Dim cardNo = ReportViewerData.Sql("INSERT INTO Cards (Active, Id, PIN, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, '1234', @p1)", tag, Now)
        Dim userNo = ReportViewerData.Sql("INSERT INTO Users (Active, Name, CardNo, LastModified, Supervisor) OUTPUT inserted.UserNo VALUES (1, @p0, @p1, @p2, 0)", "U" & tag, cardNo, Now)
        Using form As New frmGroups
            form.Show()
            Dim grid = CType(form.Controls.Find("AvailableUsersDGV", True)(0), DataGridView)
            Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) userNo.Equals(r.Cells("UserNoDGVC").Value))
            Assert.Equal("U" & tag, row.Cells("UserNoDGVC").FormattedValue)
        End Using
    End Sub

    ''' <summary>The members grid of the group picked in Groups holds each member's UserNo in its User lookup and shows the Name.</summary>
    <Fact>
    Public Sub GroupMembersShowTheirNames()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim groupNo = ReportViewerData.Sql("INSERT INTO Groups (GroupName, LastModified) OUTPUT inserted.GroupNo VALUES (@p0, @p1)", "A" & tag, Now)
        Dim cardNo = ReportViewerData.Sql("INSERT INTO Cards (Active, Id, PIN, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, '1234', @p1)", tag, Now)
        Dim userNo = ReportViewerData.Sql("INSERT INTO Users (Active, Name, CardNo, LastModified, Supervisor) OUTPUT inserted.UserNo VALUES (1, @p0, @p1, @p2, 0)", "U" & tag, cardNo, Now)
        ReportViewerData.Sql("INSERT INTO GroupUsers (GroupNo, UserNo, LastModified) VALUES (@p0, @p1, @p2)", groupNo, userNo, Now)
        Using form As New frmGroups
            form.Show()
            Dim groupsCB = CType(form.Controls.Find("GroupsCB", True)(0), ComboBox)
            groupsCB.SelectedValue = groupNo
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(groupsCB, {EventArgs.Empty})
            Dim grid = CType(form.Controls.Find("GroupUsersDGV", True)(0), DataGridView)
            Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Not r.IsNewRow)
            Assert.Equal(userNo, row.Cells("UserNoDGVC").Value)
            Assert.Equal("U" & tag, row.Cells("UserNoDGVC").FormattedValue)
        End Using
    End Sub

End Class
