''' <summary>
''' Generated class of the report rptUsageByEmployee.rpt: usage by employee over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByEmployee
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByEmployee.rpt", "Transactions")
    End Sub

End Class
