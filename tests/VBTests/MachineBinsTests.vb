Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class MachineBinsTests

    ''' <summary>Chooses the machine in Machine Bins as the user does, which redraws its bins.</summary>
    Private Shared Sub SelectMachine(ByVal form As frmMachineBins, ByVal machineNo As Integer)
        Dim machineCB = CType(form.Controls.Find("MachineCB", True)(0), ComboBox)
        machineCB.SelectedValue = machineNo
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(machineCB, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Two machines each get module #1 through Machine Bins' Add Module; Delete Module on the second
    ''' (its confirmations answered Yes) deletes that machine's module bins, not the first one's.
    ''' </summary>
    <Fact>
    Public Sub DeleteModuleDeletesTheChosenMachinesModuleOnly()
        Dim names = {"A", "B"}.Select(Function(n) n & Guid.NewGuid().ToString("N").Substring(0, 12)).ToArray()
        For Each name In names
            GridNewRowTests.AddByTyping(New frmMachines, "MachinesDGV", "IdDGVC", name, "IpDGVC", "127.0.0.1")
        Next
        Using form As New frmMachineBins, answer = GridNewRowTests.Answer(DialogResult.Yes)
            form.Show()
            Dim click = Sub(button As String) CType(form.Controls.Find(button, True)(0), Button).PerformClick()
            For Each name In names
                SelectMachine(form, ReportViewerData.Sql("SELECT MachineNo FROM Machines WHERE Id = @p0", name))
                click("AddModuleBtn")
            Next
            click("DeleteModuleBtn")
        End Using
        Dim moduleBins = Function(name As String) ReportViewerData.Sql("SELECT COUNT(*) FROM MachineBins b JOIN Machines m ON m.MachineNo = b.MachineNo WHERE m.Id = @p0 AND b.Bin >= 800", name)
        Assert.Equal(50, moduleBins(names(0)))
        Assert.Equal(0, moduleBins(names(1)))
    End Sub

    ''' <summary>
    ''' A Keeper-3D machine with the rows of a Krib companion (bins 200-297): Machine Bins shows the
    ''' companion inside the form, Add Module adds module #1 (bins 800-849), and each redraw disposes
    ''' the bin panels and module boxes it replaces.
    ''' </summary>
    <Fact>
    Public Sub MachineWithACompanionIsShownWholeAndGetsModuleOne()
        Dim name = "C" & Guid.NewGuid().ToString("N").Substring(0, 12)
        GridNewRowTests.AddByTyping(New frmMachines, "MachinesDGV", "IdDGVC", name, "IpDGVC", "127.0.0.1")
        Dim machineNo = ReportViewerData.Sql("SELECT MachineNo FROM Machines WHERE Id = @p0", name)
        ReportViewerData.Sql("UPDATE Machines SET MachineType = 'Keeper-3D' WHERE MachineNo = @p0", machineNo)
        For bin = 200 To 297
            If bin <> 288 AndAlso bin <> 289 Then
                ReportViewerData.Sql("INSERT INTO MachineBins (MachineNo, Bin, ProductNo, Capacity, CurrentQty, MinQty, LastModified, GroupVending, " &
                    "LimitVending, GroupNo, ItemPerDay, ItemPerWeek) VALUES (@p0, @p1, 1, 1, 0, 0, @p2, 0, 0, 0, 0, 0)", machineNo, bin, Now)
            End If
        Next
        Using form As New frmMachineBins, answer = GridNewRowTests.Answer(DialogResult.Yes)
            form.Show()
            SelectMachine(form, machineNo)
            Assert.True(form.Width >= form.Controls.Find("Krib Companion", False)(0).Right)
            Dim bins = {form.Controls.Find("Bin100Pnl", True)(0), form.Controls.Find("Bin200Pnl", True)(0)}
            CType(form.Controls.Find("AddModuleBtn", True)(0), Button).PerformClick()
            Assert.All(bins, Sub(bin) Assert.True(bin.IsDisposed))
            Dim moduleBox = form.Controls.Find("Module1GB", False)(0)
            SelectMachine(form, machineNo)
            Assert.True(moduleBox.IsDisposed)
        End Using
        Assert.Equal(50, ReportViewerData.Sql("SELECT COUNT(*) FROM MachineBins WHERE MachineNo = @p0 AND Bin BETWEEN 800 AND 849", machineNo))
    End Sub

    ''' <summary>
    ''' Save with the Min Qty box emptied shows why the bin was not saved.
    ''' </summary>
    <Fact>
    Public Sub SaveWithAnEmptyFieldShowsTheError()
        Dim name = "S" & Guid.NewGuid().ToString("N").Substring(0, 12)
        GridNewRowTests.AddByTyping(New frmMachines, "MachinesDGV", "IdDGVC", name, "IpDGVC", "127.0.0.1")
        Dim titles As New List(Of String)
        Using form As New frmMachineBins, answer = GridNewRowTests.Answer(DialogResult.OK, titles)
            form.Show()
            SelectMachine(form, ReportViewerData.Sql("SELECT MachineNo FROM Machines WHERE Id = @p0", name))
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Controls.Find("Bin15Pnl", True)(0), {EventArgs.Empty})
            form.Controls.Find("MinQtyTB", True)(0).Text = ""
            CType(form.Controls.Find("SaveBtn", True)(0), Button).PerformClick()
        End Using
        Assert.Equal({"Save"}, titles)
    End Sub

End Class
