''' <summary>
''' Generated class of the report rptLowBinInventory.rpt: machine bins low on stock, listed from the MachineBins table.
''' </summary>
Public Class rptLowBinInventory
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptLowBinInventory.rpt", "MachineBins")
        Me.RecordSelectionFormula = "CurrentQty < MinQty"
    End Sub

End Class
