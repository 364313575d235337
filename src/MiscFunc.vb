Imports GARBEMEX.DLLModule
Imports GARBEMEX.DBFunctions

Public Module MiscFunc
    ''' <summary>a / b, and 0 when b is 0.</summary>
    Public Function calcDiv(ByVal a As Double, ByVal b As Double) As Double
        If b = 0 Then Return 0
        Return a / b
    End Function
End Module
