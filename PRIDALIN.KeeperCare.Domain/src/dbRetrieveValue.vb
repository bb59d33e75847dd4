' Reads single values about vending machines, their bins and products from tables held by the
' shared PRIDALINDataSetSingleton. Every lookup first asks the singleton to refresh the one table
' it reads (Machines, MachineBins or Products). It then scans that table's rows in order and
' returns a column from the first row whose key columns match. No lookup writes data, and each
' relies only on its own refresh, so the methods may be called in any order. When no row matches,
' the result is the type's default, or a fixed fallback for price and description.
Imports log4net

Public Class dbRetrieveValue

    ''' <summary>
    ''' Get logging parameters.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(
                                               System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Access to database singleton.
    ''' </summary>
    Dim mySingleton As PRIDALINDataSetSingleton = PRIDALINDataSetSingleton.GetInstance()


    '************** MACHINE ********************************
    ''' <summary>
    ''' Get machine type.
    ''' </summary>
    Public Function GetMachineType(ByVal machineNo As Integer) As String

        ' Left unassigned so that, when no Machines row has the given number, the function returns
        ' Nothing.
        Dim machineType As String

        ' Refreshes the Machines table before reading, so the scan sees what the refresh loads
        ' rather than an earlier copy.
        mySingleton.Update_Machines()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.Machines.Rows
            ' The cell is an Object compared with an Integer through late binding. The first
            ' matching row wins, so with duplicate machine numbers later rows are never read.
            If myRow("MachineNo") = machineNo Then
                machineType = myRow("MachineType")
                ' Jumps past the loop straight to the return, acting as an early exit once a match
                ' is found.
                GoTo MyEnd
            End If
        Next


MyEnd:
        Return machineType
    End Function


    '************** BIN ********************************
    ''' <summary>
    ''' Get product number (machine bin).
    ''' </summary>
    Public Function GetBinProductNo(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer

        ' Stays 0 when no bin row matches both machine and bin number.
        Dim binProdNo As Integer

        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                ' Both keys must match. With rows (machine 1, bin 1, product 10) and (1, 2, 20),
                ' machine 1 bin 2 gives 20, while machine 1 bin 3 gives 0.
                If myRow("Bin") = binNo Then
                    binProdNo = myRow("ProductNo")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return binProdNo
    End Function

    ''' <summary>
    ''' Get product price (machine bin).
    ''' </summary>
    Public Function GetBinPrice(ByVal productNo As Integer) As String

        ' Looks up by product number only, so a caller starting from a machine bin first needs the
        ' product number from GetBinProductNo.
        mySingleton.Update_Products()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.Products.Rows
            If myRow("ProductNo") = productNo Then
                ' The Price cell is converted to String on return, so the caller gets the text
                ' form of the stored value.
                Return myRow("Price")
            End If
        Next


        ' The declared result is String, so this 0 reaches the caller as the text "0" when no
        ' product matches.
        Return 0
    End Function

    ''' <summary>
    ''' Get max capacity (machine bin).
    ''' </summary>
    Public Function GetBinMaxQty(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer
        ' Each bin lookup from here on repeats the same refresh-and-scan pattern and differs only
        ' in the column it returns.
        Dim binQty As Integer

        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    binQty = myRow("Capacity")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return binQty
    End Function

    ''' <summary>
    ''' Get current product quantity (machine bin).
    ''' </summary>
    Public Function GetCurrentQty(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer
        Dim binQty As Integer


        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    binQty = myRow("CurrentQty")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return binQty

    End Function

    ''' <summary>
    ''' Get min quatity per bin to be refill.
    ''' </summary>
    Public Function GetBinMinQty(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer
        Dim binQty As Integer


        ' MachineBins is refreshed on every call, so reading several columns of one bin through
        ' separate methods reloads the table each time.
        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    binQty = myRow("MinQty")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return binQty

    End Function

    ''' <summary>
    ''' Get grouped vending.
    ''' </summary>
    Public Function GetGroupVending(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer

        Dim groupVending As Integer


        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    groupVending = myRow("GroupVending")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return groupVending
    End Function

    ''' <summary>
    ''' Get limit vending.
    ''' </summary>
    Public Function GetLimitVending(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer

        Dim limitVending As Integer


        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    limitVending = myRow("LimitVending")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return limitVending
    End Function

    ''' <summary>
    ''' Get allowed item per day (machine bin).
    ''' </summary>
    Public Function GetItemPerDay(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer

        Dim itemPerDay As Integer


        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    itemPerDay = myRow("ItemPerDay")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        ' Returns 0 for a missing bin, which a caller cannot tell apart from a stored limit of 0.
        Return itemPerDay

    End Function

    ''' <summary>
    ''' Get allowed item per week (machine bin).
    ''' </summary>
    Public Function GetItemPerWeek(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer

        Dim itemPerWeek As Integer


        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    itemPerWeek = myRow("ItemPerWeek")
                    GoTo MyEnd
                End If
            End If
        Next


MyEnd:
        Return itemPerWeek
    End Function

    ''' <summary>
    ''' Get the group number for machine bin.
    ''' </summary>
    Public Function GetGroupNo(ByVal machineNo As Integer, ByVal binNo As Integer) As Integer

        Dim groupNo As Integer

        mySingleton.Update_MachineBins()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.MachineBins.Rows
            If myRow("MachineNo") = machineNo Then
                If myRow("Bin") = binNo Then
                    groupNo = myRow("GroupNo")
                    ' Returns directly from inside the loop instead of jumping to a label. The
                    ' result for a match or a miss is the same as in the other bin lookups.
                    Return groupNo
                End If
            End If
        Next

        Return groupNo
    End Function


    '************************ PRODUCT ****************************
    ''' <summary>
    ''' Get product name.
    ''' </summary>
    Public Function GetBinProdDesc(ByVal productNo As Integer) As String

        mySingleton.Update_Products()

        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.Products.Rows
            If myRow("ProductNo") = productNo Then
                ' The Description cell is returned converted to String.
                Return myRow("Description")
            End If
        Next


        ' A miss gives the text "None" rather than Nothing, unlike GetMachineType.
        Return "None"
    End Function

    ''' <summary>
    ''' Get low product quantity.
    ''' </summary>
    Public Function GetLowProdQty() As List(Of Integer)
        Dim retVal As New List(Of Integer)
        Dim index As Integer = 0
        mySingleton.Update_Products()

        ' Scans every product with no early exit, collecting product numbers in table order.
        For Each myRow As DataRow In mySingleton.PRIDALINDataSet.Products.Rows
            ' The test is strictly less than: CurrentQty 3 with MinQty 5 is listed, but 5 with 5
            ' is not.
            If myRow("CurrentQty") < myRow("MinQty") Then
                retVal.Add(myRow("ProductNo"))
                index += 1
            End If
        Next


        ' An empty list, not Nothing, is returned when no product is below its minimum.
        Return retVal
    End Function
End Class
