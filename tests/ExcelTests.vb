''' <summary>
''' The program's Excel classes against the Excel stand-in (stubs/Excel): workbooks are made and
''' read back with ClosedXML.
''' </summary>
<TestFixture>
Public Class ExcelTests

    Private m_sDir As String

    <SetUp>
    Public Sub SetUp()
        m_sDir = Path.Combine(Path.GetTempPath, "ExcelTests")
        If Directory.Exists(m_sDir) Then Directory.Delete(m_sDir, True)
        Directory.CreateDirectory(m_sDir)
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", Nothing)
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_SAVE_FOLDER", m_sDir)
    End Sub

    <TearDown>
    Public Sub TearDown()
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", Nothing)
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_SAVE_FOLDER", Nothing)
    End Sub

    ''' <summary>
    ''' A workbook of one sheet; each row is "cell|cell|...", from A1 down.
    ''' </summary>
    Private Function MakeWorkbook(ByVal sName As String, ByVal ParamArray sRows() As String) As String
        Dim sPath As String = Path.Combine(m_sDir, sName)
        Using oBook As New ClosedXML.Excel.XLWorkbook
            Dim oSheet = oBook.Worksheets.Add("Sheet1")
            For iRow As Integer = 0 To sRows.Length - 1
                Dim sCells() As String = sRows(iRow).Split("|"c)
                For iCol As Integer = 0 To sCells.Length - 1
                    If sCells(iCol) <> "" Then oSheet.Cell(iRow + 1, iCol + 1).Value = sCells(iCol)
                Next
            Next
            oBook.SaveAs(sPath)
        End Using
        Return sPath
    End Function

    Private Function FirstColumn(ByVal dt As DataTable) As List(Of String)
        Dim lValues As New List(Of String)
        For Each dr As DataRow In dt.Rows
            lValues.Add(dr(0).ToString)
        Next
        Return lValues
    End Function

    ''' <summary>
    ''' The open workbook is found by name, its column read from the start row down to the first
    ''' empty cell, and the colours set on its cells are written into its file.
    ''' </summary>
    <Test>
    Public Sub OpenWorkbook_ColumnReadToTheFirstEmptyCell_CellsColoured()
        Dim sBook As String = MakeWorkbook("list.xlsx", "Files", "|a.SLDPRT", "|b.SLDPRT", "", "|c.SLDPRT")
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", sBook)
        Dim cExcel As New BatchPrintSW.clsExcel
        Assert.AreEqual(1, cExcel.ConnectToExcel(True, True, True, True))
        Assert.IsTrue(cExcel.GetWorkbookAndActiveSheet("list.xlsx"))
        Assert.IsTrue(cExcel.GetSheet(1, ""))

        Dim dt As DataTable = Nothing
        cExcel.ReadColumn("B", dt, 2, 0)
        cExcel.ColorInterior(2, "B", 4)
        cExcel.ColorInterior(3, "B", 3)

        CollectionAssert.AreEqual({"a.SLDPRT", "b.SLDPRT"}, FirstColumn(dt))
        Using oBook As New ClosedXML.Excel.XLWorkbook(sBook)
            Assert.AreEqual(Color.FromArgb(0, 255, 0).ToArgb, oBook.Worksheet(1).Cell("B2").Style.Fill.BackgroundColor.Color.ToArgb)
            Assert.AreEqual(Color.FromArgb(255, 0, 0).ToArgb, oBook.Worksheet(1).Cell("B3").Style.Fill.BackgroundColor.Color.ToArgb)
        End Using
    End Sub

    ''' <summary>
    ''' No running Excel, a workbook that is not open, a sheet that is not there: each is told.
    ''' </summary>
    <Test>
    Public Sub NoExcel_WorkbookNotOpen_SheetMissing_AreTold()
        Dim cExcel As New BatchPrintSW.clsExcel
        Assert.AreEqual(0, cExcel.ConnectToExcel(True, True, True, True))
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", MakeWorkbook("open.xlsx", "a"))
        Assert.AreEqual(1, cExcel.ConnectToExcel(True, True, True, True))
        Assert.IsFalse(cExcel.GetWorkbookAndActiveSheet("other.xlsx"))
        Assert.IsTrue(cExcel.GetWorkbookAndActiveSheet("open.xlsx"))
        Assert.IsFalse(cExcel.GetSheet(2, ""))
        Assert.IsNull(BatchPrintSW.clsExcel.ReadCellsFromExcelFile(Path.Combine(m_sDir, "open.xlsx"), "2", "A", "1"))
    End Sub

    ''' <summary>
    ''' A workbook file is read without being open, and left free to be moved.
    ''' </summary>
    <Test>
    Public Sub ReadCellsFromExcelFile_ReadsTheClosedFile_AndReleasesIt()
        Dim sBook As String = MakeWorkbook("auto.xlsx", "Header", "x.SLDDRW", "y.SLDDRW")
        Dim dt As DataTable = BatchPrintSW.clsExcel.ReadCellsFromExcelFile(sBook, "1", "A", "2")
        Assert.AreEqual("Path and File Name", dt.Columns(0).ColumnName)
        CollectionAssert.AreEqual({"x.SLDDRW", "y.SLDDRW"}, FirstColumn(dt))
        File.Move(sBook, sBook & ".moved")
    End Sub

    ''' <summary>
    ''' With hyperlinks, a cell naming an existing file links to it; without, no cell links.
    ''' </summary>
    <Test>
    Public Sub GridExport_WithAndWithoutHyperlinks_IntoNewWorkbooks()
        Dim sFile As String = MakeWorkbook("some.xlsx", "x")
        Dim dgv As New DataGridView
        dgv.Columns.Add("Path and File Name", "Path and File Name")
        dgv.Columns.Add("Status", "Status")
        dgv.Rows.Add(sFile, "Zipped OK.")
        Dim cExport As New BatchPrintSW.clsDGV_to_XLS

        cExport.WriteDataGridViewToXLS_COM(dgv, 0, 0, Nothing)
        cExport.WriteDataGridViewToXLS_COM(dgv, Nothing)

        Using oBook As New ClosedXML.Excel.XLWorkbook(Path.Combine(m_sDir, "Book1.xlsx"))
            Dim oSheet = oBook.Worksheet(1)
            Assert.AreEqual("Status", oSheet.Cell("B1").GetString)
            Assert.AreEqual(sFile, oSheet.Cell("A2").GetString)
            Assert.AreEqual("Zipped OK.", oSheet.Cell("B2").GetString)
            Assert.AreEqual(New Uri(sFile), oSheet.Cell("A2").GetHyperlink.ExternalAddress)
        End Using
        Using oBook As New ClosedXML.Excel.XLWorkbook(Path.Combine(m_sDir, "Book2.xlsx"))
            Assert.AreEqual(sFile, oBook.Worksheet(1).Cell("A2").GetString)
            Assert.IsFalse(oBook.Worksheet(1).Cell("A2").HasHyperlink)
        End Using
    End Sub

End Class
