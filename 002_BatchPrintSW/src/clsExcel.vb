''' <summary>
''' Drives Excel by late binding, as clsSW_LateBind drives SolidWorks: the running Excel, one of its
''' open workbooks and one sheet of it are kept between calls.
''' </summary>
Public Class clsExcel
    Private m_oExcel As Object
    Private m_oWorkbook As Object
    Private m_oSheet As Object

    ''' <summary>
    ''' Attaches to the Excel already running (it never starts one) and sets its Visible,
    ''' ScreenUpdating, DisplayAlerts and Interactive. Returns 1 when connected, 0 when no Excel
    ''' runs.
    ''' </summary>
    Public Function ConnectToExcel(ByVal bVisible As Boolean, ByVal bScreenUpdating As Boolean, ByVal bDisplayAlerts As Boolean, ByVal bInteractive As Boolean) As Integer
        Try
            m_oExcel = GetObject(, "Excel.Application")
        Catch ex As Exception
            m_oExcel = Nothing
            Return 0
        End Try
        m_oExcel.Visible = bVisible
        m_oExcel.ScreenUpdating = bScreenUpdating
        m_oExcel.DisplayAlerts = bDisplayAlerts
        m_oExcel.Interactive = bInteractive
        Return 1
    End Function

    ''' <summary>
    ''' Finds the open workbook by its name ("parts.xlsx") or its full path, case-insensitively,
    ''' and takes its active sheet. False when no open workbook has that name.
    ''' </summary>
    Public Function GetWorkbookAndActiveSheet(ByVal sFileName As String) As Boolean
        For Each oWorkbook As Object In m_oExcel.Workbooks
            If String.Compare(oWorkbook.Name, sFileName, True) = 0 OrElse String.Compare(oWorkbook.FullName, sFileName, True) = 0 Then
                m_oWorkbook = oWorkbook
                m_oSheet = oWorkbook.ActiveSheet
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Takes the sheet named sSheetName, or when the name is "" the sheet at iSheet (from 1).
    ''' False when the workbook has no such sheet.
    ''' </summary>
    Public Function GetSheet(ByVal iSheet As Short, ByVal sSheetName As String) As Boolean
        Try
            If sSheetName = "" Then
                m_oSheet = m_oWorkbook.Worksheets(iSheet)
            Else
                m_oSheet = m_oWorkbook.Worksheets(sSheetName)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the cells of sColumn (a letter, "A") from iStartRow to iEndRow as a new text column of
    ''' dt, named after sColumn; an iEndRow of 0 reads down to the first empty cell. dt is created
    ''' when Nothing; when it already has rows, cell n goes into row n, so several columns can be
    ''' read side by side.
    ''' </summary>
    Public Sub ReadColumn(ByVal sColumn As String, ByRef dt As DataTable, ByVal iStartRow As Short, ByVal iEndRow As Short)
        Dim iRow As Integer = iStartRow
        Dim sValue As String

        If dt Is Nothing Then dt = New DataTable
        Dim oColumn As DataColumn = dt.Columns.Add(sColumn, GetType(String))
        Do While iEndRow = 0 OrElse iRow <= iEndRow
            ' CStr of an empty cell (Nothing) gives "".
            sValue = CStr(m_oSheet.Cells(iRow, sColumn).Value)
            If iEndRow = 0 AndAlso sValue = "" Then Exit Do
            If iRow - iStartRow < dt.Rows.Count Then
                dt.Rows(iRow - iStartRow).Item(oColumn) = sValue
            Else
                dt.Rows.Add(dt.NewRow)
                dt.Rows(dt.Rows.Count - 1).Item(oColumn) = sValue
            End If
            iRow = iRow + 1
        Loop
    End Sub

    ''' <summary>
    ''' Fills the cell with an Excel colour index (3 red, 4 green, 7 magenta).
    ''' </summary>
    Public Sub ColorInterior(ByVal iRow As Integer, ByVal sColumn As String, ByVal iColorIndex As Integer)
        m_oSheet.Cells(iRow, sColumn).Interior.ColorIndex = iColorIndex
    End Sub

    ''' <summary>
    ''' Reads a workbook file that need not be open: a new Excel opens it, the column sColumn of the
    ''' sheet numbered sSheet is read from row sStartRow down to the first empty cell, and the
    ''' workbook and Excel are closed again, so the file can then be moved. The table has the one
    ''' column "Path and File Name"; Nothing when Excel, the file or the sheet cannot be had.
    ''' </summary>
    Public Shared Function ReadCellsFromExcelFile(ByVal sFile As String, ByVal sSheet As String, ByVal sColumn As String, ByVal sStartRow As String) As DataTable
        Dim cExcel As New clsExcel
        Dim dt As DataTable = Nothing
        Try
            cExcel.m_oExcel = CreateObject("Excel.Application")
            cExcel.m_oWorkbook = cExcel.m_oExcel.Workbooks.Open(sFile)
            If cExcel.GetSheet(CShort(sSheet), "") Then
                cExcel.ReadColumn(sColumn, dt, CShort(sStartRow), 0)
                dt.Columns(0).ColumnName = "Path and File Name"
            End If
        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.Error, ex.Message, "")
            dt = Nothing
        Finally
            If Not cExcel.m_oWorkbook Is Nothing Then cExcel.m_oWorkbook.Close(False)
            If Not cExcel.m_oExcel Is Nothing Then cExcel.m_oExcel.Quit()
        End Try
        Return dt
    End Function
End Class
