''' <summary>
''' Generated class of the report rptLowBinInventory.rpt: machine bins with a product (not the 'Empty' product 1) low on stock, listed from the MachineBins table.
''' </summary>
Public Class rptLowBinInventory
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptLowBinInventory.rpt", "MachineBins")
        Me.RecordSelectionFormula = "CurrentQty < MinQty AND ProductNo <> 1"
    End Sub

End Class
