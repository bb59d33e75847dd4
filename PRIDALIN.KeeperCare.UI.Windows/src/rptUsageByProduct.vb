''' <summary>
''' Generated class of the report rptUsageByProduct.rpt: usage by product over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByProduct
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByProduct.rpt", "Transactions")
    End Sub

End Class
