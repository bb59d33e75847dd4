Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class MachineBinsTests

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
        Using form As New frmMachineBins, answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().DeclaringType Is GetType(MessageBox))
                                        If box IsNot Nothing Then box.DialogResult = DialogResult.Yes
                                    End Sub
            answer.Start()
            form.Show()
            Dim machineCB = CType(form.Controls.Find("MachineCB", True)(0), ComboBox)
            Dim click = Sub(button As String) CType(form.Controls.Find(button, True)(0), Button).PerformClick()
            For Each name In names
                machineCB.SelectedValue = ReportViewerData.Sql("SELECT MachineNo FROM Machines WHERE Id = @p0", name)
                GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(machineCB, {EventArgs.Empty})
                click("AddModuleBtn")
            Next
            click("DeleteModuleBtn")
        End Using
        Dim moduleBins = Function(name As String) ReportViewerData.Sql("SELECT COUNT(*) FROM MachineBins b JOIN Machines m ON m.MachineNo = b.MachineNo WHERE m.Id = @p0 AND b.Bin >= 800", name)
        Assert.Equal(50, moduleBins(names(0)))
        Assert.Equal(0, moduleBins(names(1)))
    End Sub

End Class
