Public Class clsExcel
    Public Function ConnectToExcel(ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal b4 As Boolean) As Integer
        Throw New NotImplementedException
    End Function
    Public Function GetWorkbookAndActiveSheet(ByVal sFileName As String) As Boolean
        Throw New NotImplementedException
    End Function
    Public Function GetSheet(ByVal iSheet As Short, ByVal sSheetName As String) As Boolean
        Throw New NotImplementedException
    End Function
    Public Sub ReadColumn(ByVal sColumn As String, ByRef dt As DataTable, ByVal iStartRow As Short, ByVal iEndRow As Short)
        Throw New NotImplementedException
    End Sub
    Public Sub ColorInterior(ByVal iRow As Integer, ByVal sColumn As String, ByVal iColorIndex As Integer)
        Throw New NotImplementedException
    End Sub
    Public Shared Function ReadCellsFromExcelFile(ByVal sFile As String, ByVal sSheet As String, ByVal sColumn As String, ByVal sStartRow As String) As DataTable
        Throw New NotImplementedException
    End Function
End Class
