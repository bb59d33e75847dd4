''' <summary>
''' Generated class of the report rptLowProductInventory.rpt: products low on stock, listed from the Products table.
''' </summary>
Public Class rptLowProductInventory
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptLowProductInventory.rpt", "Products")
        Me.RecordSelectionFormula = "CurrentQty < MinQty"
    End Sub

End Class
