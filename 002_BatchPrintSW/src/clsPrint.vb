Public Class clsPrint
    Public Shared m_sSpoolPath As String = ""
    Public Shared Sub DeleteSplicedFiles()
        Throw New NotImplementedException
    End Sub
    Public Shared Sub SpliceFiles(ByVal sPrinterName As String)
        Throw New NotImplementedException
    End Sub
    Public Shared Sub Spooling(ByVal sPrinterName As String)
        Throw New NotImplementedException
    End Sub
End Class
