''' <summary>
''' Writes a grid into an Excel sheet by late binding: a header row of the visible columns' titles,
''' then one row per grid row.
''' </summary>
Public Class clsDGV_to_XLS

    ''' <summary>
    ''' With hyperlinks: each cell whose text names an existing file also links to it. The header
    ''' goes to row iRow + 1 and column iCol + 1 of oSheet; with oSheet Nothing, a new Excel with
    ''' a new workbook is started and shown once filled.
    ''' </summary>
    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView, ByVal iRow As Integer, ByVal iCol As Integer, ByVal oSheet As Object)
        WriteToSheet(dgv, iRow, iCol, oSheet, True)
    End Sub

    ''' <summary>
    ''' Without hyperlinks, from the sheet's first cell; oSheet as in the other form.
    ''' </summary>
    Public Sub WriteDataGridViewToXLS_COM(ByVal dgv As DataGridView, ByVal oSheet As Object)
        WriteToSheet(dgv, 0, 0, oSheet, False)
    End Sub

    Private Sub WriteToSheet(ByVal dgv As DataGridView, ByVal iRow As Integer, ByVal iCol As Integer, ByVal oSheet As Object, ByVal bHyperlinks As Boolean)
        Dim oExcel As Object = Nothing
        Dim iColumn As Integer
        Dim sText As String

        If oSheet Is Nothing Then
            oExcel = CreateObject("Excel.Application")
            ' The sheet is drawn once, at the end, instead of after every cell.
            oExcel.ScreenUpdating = False
            oSheet = oExcel.Workbooks.Add.ActiveSheet
        End If

        iColumn = iCol
        For Each oColumn As DataGridViewColumn In dgv.Columns
            If oColumn.Visible Then
                iColumn = iColumn + 1
                oSheet.Cells(iRow + 1, iColumn).Value = oColumn.HeaderText
            End If
        Next
        For Each oRow As DataGridViewRow In dgv.Rows
            ' The empty row for new entries at the bottom is not data.
            If oRow.IsNewRow Then Continue For
            iRow = iRow + 1
            iColumn = iCol
            For Each oColumn As DataGridViewColumn In dgv.Columns
                If oColumn.Visible Then
                    iColumn = iColumn + 1
                    oSheet.Cells(iRow + 1, iColumn).Value = oRow.Cells(oColumn.Index).Value
                    sText = Convert.ToString(oRow.Cells(oColumn.Index).Value)
                    If bHyperlinks AndAlso IO.File.Exists(sText) Then
                        oSheet.Hyperlinks.Add(oSheet.Cells(iRow + 1, iColumn), sText)
                    End If
                End If
            Next
        Next

        If Not oExcel Is Nothing Then
            oExcel.ScreenUpdating = True
            oExcel.Visible = True
        End If
    End Sub

End Class
