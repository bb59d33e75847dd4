Imports System.IO
Imports System.Windows.Forms
Imports PRIDALIN.KeeperCare.UI.Windows

Public Class ImportTests

    ''' <summary>
    ''' A CSV whose only line is the form's first header, with the other columns missing, is refused
    ''' with an "Import Aborted" message (the import confirmed with Yes), not left to an index error.
    ''' </summary>
    <Theory>
    <InlineData(GetType(frmImportCards), "CardNumber")>
    <InlineData(GetType(frmImportMachineBins), "MachineName")>
    <InlineData(GetType(frmImportProducts), "PartNum")>
    <InlineData(GetType(frmImportProductVendingLimits), "PartNum")>
    <InlineData(GetType(frmImportUsers), "Name")>
    <InlineData(GetType(frmImportVendors), "VendorName")>
    Public Sub FileWithTooFewColumnsIsRefused(ByVal formType As Type, ByVal firstHeader As String)
        Dim name = formType.Name.Substring("frmImport".Length)
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllText(file, firstHeader & vbCrLf)
        Dim titles As New List(Of String)
        Using form = CType(Activator.CreateInstance(formType), Form), answer = GridNewRowTests.Answer(DialogResult.Yes, titles)
            form.Show()
            form.Controls.Find("Import" & name & "TextBox", True)(0).Text = file
            CType(form.Controls.Find("Import" & name & "Import", True)(0), Button).PerformClick()
        End Using
        IO.File.Delete(file)
        Assert.Equal({"Import?", "Import Aborted"}, titles)
    End Sub

End Class
