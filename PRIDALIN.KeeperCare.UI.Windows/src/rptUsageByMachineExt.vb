''' <summary>
''' Generated class of the report rptUsageByMachineExt.rpt: usage by machine, bin and vendor over the chosen range, listed from the Transactions table.
''' </summary>
Public Class rptUsageByMachineExt
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptUsageByMachineExt.rpt", "Transactions")
    End Sub

End Class
