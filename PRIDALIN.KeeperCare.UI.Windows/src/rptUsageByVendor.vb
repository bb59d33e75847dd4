''' <summary>
''' Generated class of the report rptUsageByVendor.rpt: usage by vendor over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByVendor
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByVendor.rpt", "Transactions")
    End Sub

End Class
