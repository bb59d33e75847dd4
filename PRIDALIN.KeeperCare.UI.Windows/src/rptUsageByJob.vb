''' <summary>
''' Generated class of the report rptUsageByJob.rpt: usage by job over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByJob
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByJob.rpt", "Transactions")
    End Sub

End Class
