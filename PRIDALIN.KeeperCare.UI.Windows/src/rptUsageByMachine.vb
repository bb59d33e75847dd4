''' <summary>
''' Generated class of the report rptUsageByMachine.rpt: usage by machine over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByMachine
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByMachine.rpt", "Transactions")
    End Sub

End Class
