''' <summary>
''' Generated class of the report rptLowMachineInventory.rpt: products low on stock in a machine, listed from the usp_GetLowMachineInventory table.
''' </summary>
Public Class rptLowMachineInventory
    Inherits DateRangeReport

    Public Sub New()
        MyBase.New("rptLowMachineInventory.rpt", "usp_GetLowMachineInventory")
    End Sub

End Class
