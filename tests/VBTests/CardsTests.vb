Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.Domain
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class CardsTests

    ''' <summary>
    ''' With no active machine, ">>" on a selected card asks for a machine and assigns nothing.
    ''' </summary>
    <Fact>
    Public Sub AddWithNoActiveMachineAsksForOne()
        Dim singleton = PRIDALINDataSetSingleton.GetInstance()
        singleton.Fill_All()
        ' Keeps the machines that were active before the test, so the Finally block reactivates
        ' just those and leaves already inactive machines as they were.
        Dim active = singleton.PRIDALINDataSet.Machines.Where(Function(m) m.Active).Select(Function(m) m.MachineNo).ToList()
        Dim id = "N" & Guid.NewGuid().ToString("N").Substring(0, 12)
        ' The card's Id is "N" plus 12 hex digits of a new Guid, so exactly one grid row matches
        ' it. OUTPUT returns the new CardNo for the final MachineCards count.
        Dim cardNo = ReportViewerData.Sql("INSERT INTO Cards (Active, Id, PIN, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, '1234', @p1)", id, Now)
        Dim titles As New List(Of String)
        Try
            For Each machineNo In active
                ReportViewerData.Sql("UPDATE Machines SET Active = 0 WHERE MachineNo = @p0", machineNo)
            Next
            ' The Answer timer presses OK on each message box and records its title, so the modal
            ' box does not block PerformClick.
            Using form As New frmCards, answer = GridNewRowTests.Answer(DialogResult.OK, titles)
                form.Show()
                Dim grid = CType(form.Controls.Find("AvailableCardsDGV", True)(0), DataGridView)
                grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) id.Equals(r.Cells("IdDGVC").Value)).Selected = True
                CType(form.Controls.Find("AddBtn", True)(0), Button).PerformClick()
            End Using
        Finally
            ' Runs in Finally, so a failing assertion or an exception inside the form still
            ' restores the machines for later tests on the same database.
            For Each machineNo In active
                ReportViewerData.Sql("UPDATE Machines SET Active = 1 WHERE MachineNo = @p0", machineNo)
            Next
        End Try
        ' Exactly one message box was shown, and its title was ERROR.
        Assert.Equal({"ERROR"}, titles)
        Assert.Equal(0, ReportViewerData.Sql("SELECT COUNT(*) FROM MachineCards WHERE CardNo = @p0", cardNo))
    End Sub

End Class
