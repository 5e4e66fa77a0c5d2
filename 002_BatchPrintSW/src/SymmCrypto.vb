Public Class SymmCrypto
    Public Enum SymmProvEnum
        DES
    End Enum
    Public Sub New(ByVal eProvider As SymmProvEnum)
    End Sub
    Public Function e(ByVal sText As String, ByVal sKey As String) As String
        Throw New NotImplementedException
    End Function
    Public Function d(ByVal sText As String, ByVal sKey As String) As String
        Throw New NotImplementedException
    End Function
End Class
