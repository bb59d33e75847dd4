Imports PRIDALIN.KeeperCare.Business
Imports PRIDALIN.KeeperCare.Domain

''' <summary>
''' The typed DataSet as PRIDALINDataSetSingleton uses it: typed Select casts and relation filters over
''' the loaded tables, and rows added in memory that the table adapters save and give the database's keys.
''' </summary>
Public Class DomainTests

    ''' <summary>
    ''' GetInstance gives every test the same instance, so rows loaded or added here remain visible
    ''' to later tests.
    ''' </summary>
    Private ReadOnly singleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()

    ''' <summary>Adds a location under 'Customer Location' and returns its text.</summary>
    Private Shared Function AddLocation() As String
        ' "L" plus 12 hex digits makes the text unique, so a lookup by Value finds only this row.
        Dim location = "L" & Guid.NewGuid().ToString("N").Substring(0, 12)
        ' INSERT ... SELECT adds nothing if no attribute is named 'Customer Location', but the
        ' text is still returned.
        ReportViewerData.Sql("INSERT INTO AttributeValues (AttributeNo, Value, ValueType, ParentEligible, LastModified) " &
            "SELECT AttributeNo, @p0, 'string', 1, @p1 FROM Attributes WHERE Name = 'Customer Location'", location, Now)
        Return location
    End Function

    <Fact>
    Public Sub AddJobSavesAJobOncePerLocationAndReturnsItsNumber()
        Dim job = "J" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim here = AddLocation(), there = AddLocation()

        Dim jobNo = singleton.AddJob(job, here)

        ' Joining Jobs to AttributeValues on LocationNo shows that AddJob stored the location's
        ' AttributeValueNo, not its text.
        Assert.Equal(jobNo, ReportViewerData.Sql("SELECT j.JobNo FROM Jobs j JOIN AttributeValues v ON v.AttributeValueNo = j.LocationNo " &
            "WHERE j.Job = @p0 AND v.Value = @p1", job, here))
        ' A repeated job and location pair returns the existing JobNo instead of inserting again.
        Assert.Equal(jobNo, singleton.AddJob(job, here))
        Dim elsewhere = singleton.AddJob(job, there)
        Assert.True(elsewhere > 0 AndAlso elsewhere <> jobNo)
        ' There are two rows, one per location, because the repeated call added none.
        Assert.Equal(2, ReportViewerData.Sql("SELECT COUNT(*) FROM Jobs WHERE Job = @p0", job))
    End Sub

    <Fact>
    Public Sub NewAddressAndItsReportLinkAreSavedUnderTheAddressKey()
        Dim address = "dom-" & Guid.NewGuid().ToString("N") & "@example.com"
        Dim reportNo = ReportViewerData.Sql("INSERT INTO Reports (AutoEnable, Name, LastModified, attachmentXLS, attachmentCSV) " &
            "OUTPUT inserted.ReportNo VALUES (0, 'Bin Inventory', @p0, 0, 0)", Now)
        ' Reloads after the direct insert, so the dataset's tables match the database before rows
        ' are added to them.
        singleton.Fill_All()
        Dim ds = singleton.PRIDALINDataSet

        Dim addressRow = ds.EmailAddresses.NewEmailAddressesRow()
        addressRow.Address = address
        addressRow.LastModified = Now
        ds.EmailAddresses.AddEmailAddressesRow(addressRow)
        Dim link = ds.ReportEmails.NewReportEmailsRow()
        link.ReportNo = reportNo
        ' The link takes the in-memory key the address row got when it was added, before either
        ' row is saved.
        link.EmailAddressNo = addressRow.EmailAddressNo
        link.LastModified = Now
        ds.ReportEmails.AddReportEmailsRow(link)
        ' Addresses are saved before links, because each link names its address by that key.
        singleton.Update_EmailAddresses()
        singleton.Update_ReportEmails()

        ' After Update the in-memory key equals the database's key, so the link saved with it
        ' points at the stored address.
        Assert.Equal(addressRow.EmailAddressNo, ReportViewerData.Sql("SELECT EmailAddressNo FROM EmailAddresses WHERE Address = @p0", address))
        Assert.Equal(address, New EmailBus().GetEmailRecipients(reportNo))
    End Sub

End Class
