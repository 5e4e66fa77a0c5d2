Public Class fp
    Public UseCpuID As Boolean
    Public UseBiosID As Boolean
    Public UseDiskID As Boolean
    Public UseBaseID As Boolean
    Public UseVideoID As Boolean
    Public UseMacID As Boolean
    Public ReturnLength As Integer
    Public Function Value() As String
        Throw New NotImplementedException
    End Function
End Class
