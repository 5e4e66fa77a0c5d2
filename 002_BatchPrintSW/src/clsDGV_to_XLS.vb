Public Class clsDGV_to_XLS
    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView, ByVal iRow As Integer, ByVal iCol As Integer, ByVal oSheet As Object)
        Throw New NotImplementedException
    End Sub
    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView, ByVal oSheet As Object)
        Throw New NotImplementedException
    End Sub
End Class
