''' <summary>
''' Shares three integer role constants and a module-wide privilegeLevel string.
''' </summary>
Module GlobalVars
    Public Const administrator As Integer = 1
    Public Const maintenance As Integer = 2
    Public Const reports As Integer = 3

    Public privilegeLevel As String
End Module
