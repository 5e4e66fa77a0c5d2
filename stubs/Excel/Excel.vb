' Stand-in: Microsoft Excel's automation object ("Excel.Application"), for runs and tests without
' Excel. Only the members that clsExcel, clsDGV_to_XLS and FormFoundExelFiles call by late binding
' are here. Its workbooks are real .xlsx files, read and written with ClosedXML:
' - the running Excel (GetObject(, "Excel.Application")) is there while the environment variable
'   BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS is set; the ';'-separated .xlsx paths it holds are the
'   workbooks open in it. When the variable changes, the running Excel is the one opened with the
'   new list.
' - CreateObject("Excel.Application") starts a new Excel with no workbook open.
' - while ScreenUpdating is True (the default), every change (a value, a colour set through
'   Interior.ColorIndex, a hyperlink) is written into the workbook's file at once; changes made
'   while it is False are written when it is set back to True. An opened workbook is written to
'   its own file; a new one (Workbooks.Add) is written as BookN.xlsx into the folder named by
'   BATCHPRINTSW_EXCEL_SAVE_FOLDER (the temporary folder when unset), N the first number free there.

''' <summary>
''' The Excel application.
''' </summary>
<ProgId("Excel.Application")>
Public Class Application

    Private Shared s_oRunning As Application
    Private Shared s_sRunningWith As String

    Private m_oWorkbooks As Workbooks
    Private m_bScreenUpdating As Boolean = True

    Public Sub New()
        m_oWorkbooks = New Workbooks(Me)
    End Sub

    ''' <summary>
    ''' The running Excel, with the workbooks BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS names open; Nothing
    ''' when the variable is not set.
    ''' </summary>
    Public Shared Function GetRunningInstance() As Object
        Dim sOpen As String = Environment.GetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS")
        If sOpen Is Nothing Then Return Nothing
        If s_oRunning Is Nothing OrElse s_sRunningWith <> sOpen Then
            s_oRunning = New Application
            s_sRunningWith = sOpen
            For Each sPath As String In sOpen.Split(";"c)
                If sPath <> "" Then s_oRunning.Workbooks.Open(sPath)
            Next
        End If
        Return s_oRunning
    End Function

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return m_oWorkbooks
        End Get
    End Property

    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean = True
    Public Property Interactive As Boolean = True

    ''' <summary>
    ''' Set back to True, it writes every workbook changed in the meantime.
    ''' </summary>
    Public Property ScreenUpdating As Boolean
        Get
            Return m_bScreenUpdating
        End Get
        Set(ByVal value As Boolean)
            m_bScreenUpdating = value
            If value Then
                For Each oWorkbook As Workbook In m_oWorkbooks
                    If oWorkbook.m_bChanged Then oWorkbook.Save()
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Closes every workbook without saving; the running Excel is then no longer running.
    ''' </summary>
    Public Sub Quit()
        For Each oWorkbook As Workbook In New List(Of Workbook)(m_oWorkbooks.m_oList)
            oWorkbook.Close(False)
        Next
        If s_oRunning Is Me Then s_oRunning = Nothing
    End Sub

End Class

Public Class Workbooks
    Implements IEnumerable

    Friend m_oApp As Application
    Friend m_oList As New List(Of Workbook)

    Friend Sub New(ByVal oApp As Application)
        m_oApp = oApp
    End Sub

    ''' <summary>
    ''' A new workbook with one sheet, "Sheet1", named BookN after the file it is written to.
    ''' </summary>
    Public Function Add() As Workbook
        Dim sFolder As String = Environment.GetEnvironmentVariable("BATCHPRINTSW_EXCEL_SAVE_FOLDER")
        If String.IsNullOrEmpty(sFolder) Then sFolder = Path.GetTempPath
        Dim iBook As Integer = 1
        Do While File.Exists(Path.Combine(sFolder, "Book" & iBook & ".xlsx")) _
                OrElse m_oList.Exists(Function(o) o.Name = "Book" & iBook)
            iBook += 1
        Loop
        Dim oXL As New XLWorkbook
        oXL.Worksheets.Add("Sheet1")
        Dim oWorkbook As New Workbook(m_oApp, oXL, "Book" & iBook, Path.Combine(sFolder, "Book" & iBook & ".xlsx"))
        m_oList.Add(oWorkbook)
        Return oWorkbook
    End Function

    Public Function Open(ByVal Filename As String) As Workbook
        Dim oWorkbook As New Workbook(m_oApp, New XLWorkbook(Filename), Path.GetFileName(Filename), Filename)
        m_oList.Add(oWorkbook)
        Return oWorkbook
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_oList.GetEnumerator
    End Function

End Class

Public Class Workbook

    Private m_oApp As Application
    Friend m_oXL As XLWorkbook
    Private m_sName As String
    Private m_sPath As String
    Friend m_bChanged As Boolean

    Friend Sub New(ByVal oApp As Application, ByVal oXL As XLWorkbook, ByVal sName As String, ByVal sPath As String)
        m_oApp = oApp
        m_oXL = oXL
        m_sName = sName
        m_sPath = sPath
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return m_sName
        End Get
    End Property

    ''' <summary>
    ''' The path of an opened workbook; a new one has only its name, as in Excel.
    ''' </summary>
    Public ReadOnly Property FullName As String
        Get
            If Path.GetFileName(m_sPath) <> m_sName Then Return m_sName
            Return m_sPath
        End Get
    End Property

    ''' <summary>
    ''' The sheet the file marks as selected, else the first.
    ''' </summary>
    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            For Each oSheet As IXLWorksheet In m_oXL.Worksheets
                If oSheet.TabActive Then Return New Worksheet(Me, oSheet)
            Next
            Return New Worksheet(Me, m_oXL.Worksheet(1))
        End Get
    End Property

    ''' <summary>
    ''' A sheet by its number (from 1) or its name; throws when there is none, as Excel does.
    ''' </summary>
    Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then Return New Worksheet(Me, m_oXL.Worksheet(CStr(Index)))
            Return New Worksheet(Me, m_oXL.Worksheet(CInt(Index)))
        End Get
    End Property

    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
        m_oApp.Workbooks.m_oList.Remove(Me)
        m_oXL.Dispose()
    End Sub

    Friend Sub Save()
        m_oXL.SaveAs(m_sPath)
        m_bChanged = False
    End Sub

    ''' <summary>
    ''' Writes the change into the file now, or when ScreenUpdating is turned back on.
    ''' </summary>
    Friend Sub Changed()
        m_bChanged = True
        If m_oApp.ScreenUpdating Then Save()
    End Sub

End Class

Public Class Worksheet

    Friend m_oWorkbook As Workbook
    Private m_oSheet As IXLWorksheet

    Friend Sub New(ByVal oWorkbook As Workbook, ByVal oSheet As IXLWorksheet)
        m_oWorkbook = oWorkbook
        m_oSheet = oSheet
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return m_oSheet.Name
        End Get
    End Property

    ''' <summary>
    ''' One cell; the column is a number (from 1) or letters ("A", "AB").
    ''' </summary>
    Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Object) As Range
        Get
            If TypeOf ColumnIndex Is String Then Return New Range(Me, m_oSheet.Cell(RowIndex, CStr(ColumnIndex)))
            Return New Range(Me, m_oSheet.Cell(RowIndex, CInt(ColumnIndex)))
        End Get
    End Property

    Public ReadOnly Property Hyperlinks As Hyperlinks
        Get
            Return New Hyperlinks(Me)
        End Get
    End Property

End Class

''' <summary>
''' One cell.
''' </summary>
Public Class Range

    Private m_oSheet As Worksheet
    Friend m_oCell As IXLCell

    Friend Sub New(ByVal oSheet As Worksheet, ByVal oCell As IXLCell)
        m_oSheet = oSheet
        m_oCell = oCell
    End Sub

    ''' <summary>
    ''' Nothing for an empty cell, else its text, number (Double), Boolean or date. Nothing or
    ''' DBNull empties it.
    ''' </summary>
    Public Property Value As Object
        Get
            Dim v As XLCellValue = m_oCell.Value
            If v.IsBlank Then Return Nothing
            If v.IsText Then Return v.GetText
            If v.IsNumber Then Return v.GetNumber
            If v.IsBoolean Then Return v.GetBoolean
            If v.IsDateTime Then Return v.GetDateTime
            Return v.ToString
        End Get
        Set(ByVal value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                m_oCell.Value = Blank.Value
            Else
                m_oCell.Value = XLCellValue.FromObject(value)
            End If
            m_oSheet.m_oWorkbook.Changed()
        End Set
    End Property

    Public ReadOnly Property Interior As Interior
        Get
            Return New Interior(Me)
        End Get
    End Property

    Friend Sub Changed()
        m_oSheet.m_oWorkbook.Changed()
    End Sub

End Class

''' <summary>
''' A cell's fill.
''' </summary>
Public Class Interior

    Private m_oRange As Range

    Friend Sub New(ByVal oRange As Range)
        m_oRange = oRange
    End Sub

    ''' <summary>
    ''' Excel's colour index (1 black, 2 white, 3 red, 4 green, 5 blue, 6 yellow, 7 magenta, ...),
    ''' kept in the file as the indexed colour 7 places further on; -4142 (none) when the cell has
    ''' no indexed fill.
    ''' </summary>
    Public Property ColorIndex As Integer
        Get
            Dim oColor As XLColor = m_oRange.m_oCell.Style.Fill.BackgroundColor
            If oColor.ColorType <> XLColorType.Indexed Then Return -4142
            Return oColor.Indexed - 7
        End Get
        Set(ByVal value As Integer)
            m_oRange.m_oCell.Style.Fill.BackgroundColor = XLColor.FromIndex(value + 7)
            m_oRange.Changed()
        End Set
    End Property

End Class

Public Class Hyperlinks

    Private m_oSheet As Worksheet

    Friend Sub New(ByVal oSheet As Worksheet)
        m_oSheet = oSheet
    End Sub

    ''' <summary>
    ''' Links the cell Anchor to Address (a path or a URL).
    ''' </summary>
    Public Function Add(ByVal Anchor As Object, ByVal Address As String) As Object
        Dim oRange As Range = CType(Anchor, Range)
        oRange.m_oCell.SetHyperlink(New XLHyperlink(New Uri(Address, UriKind.RelativeOrAbsolute)))
        oRange.Changed()
        Return oRange.m_oCell.GetHyperlink
    End Function

End Class
