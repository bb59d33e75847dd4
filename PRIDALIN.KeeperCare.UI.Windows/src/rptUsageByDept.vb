''' <summary>
''' Generated class of the report rptUsageByDept.rpt: usage by department over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByDept
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByDept.rpt", "Transactions")
    End Sub

End Class
