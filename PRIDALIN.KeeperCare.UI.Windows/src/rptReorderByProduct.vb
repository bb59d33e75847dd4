''' <summary>
''' Generated class of the report rptReorderByProduct.rpt: bins to refill, by product, listed from the MachineBins table.
''' </summary>
Public Class rptReorderByProduct
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptReorderByProduct.rpt", "MachineBins")
        Me.RecordSelectionFormula = "CurrentQty < Capacity AND ProductNo <> 1"
    End Sub

End Class
