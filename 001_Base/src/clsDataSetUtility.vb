''' <summary>
''' Row counts of a grid as its users see them: the new-row placeholder is not counted.
''' </summary>
Public Class clsDataSetUtility

    Public Shared Function GetRowCount(ByVal dgv As DataGridView) As Integer
        Dim iCount As Integer = dgv.Rows.Count
        If dgv.AllowUserToAddRows AndAlso iCount > 0 AndAlso dgv.Rows(iCount - 1).IsNewRow Then iCount -= 1
        Return iCount
    End Function

    Public Shared Function GetSelectedRowsCount(ByVal dgv As DataGridView) As Integer
        Dim iCount As Integer = 0
        For Each r As DataGridViewRow In dgv.SelectedRows
            If Not r.IsNewRow Then iCount += 1
        Next
        Return iCount
    End Function

End Class
