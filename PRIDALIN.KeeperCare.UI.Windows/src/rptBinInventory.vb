''' <summary>
''' Generated class of the report rptBinInventory.rpt: the stock of every machine bin, listed from the MachineBins table.
''' </summary>
Public Class rptBinInventory
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptBinInventory.rpt", "MachineBins")
    End Sub

End Class
