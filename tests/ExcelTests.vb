''' <summary>
''' The jobs that read or write workbooks, run from the program's main window against the Excel
''' stand-in (stubs/Excel) and, where a batch needs the host, the CAD stand-in (stubs/SldWorks).
''' Workbooks are made and read back with ClosedXML, each test in a folder of its own (the Excel
''' stand-in reopens its workbooks only when their list changes).
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ExcelTests

    Private m_oForm As BatchPrintSW.Form1
    Private m_sDir As String
    Private m_lMessages As New List(Of String)
    Private m_sPick As String
    Private WithEvents m_oTimer As New Timer With {.Interval = 100}

    <OneTimeSetUp>
    Public Sub OpenForm()
        m_oForm = OpenMainForm()
        m_oTimer.Start()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseForm()
        m_oTimer.Stop()
        CloseMainForm(m_oForm)
    End Sub

    <SetUp>
    Public Sub SetUp()
        m_sDir = Path.Combine(Path.GetTempPath, "exceltests_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_sDir)
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", Nothing)
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_SAVE_FOLDER", m_sDir)
        m_lMessages.Clear()
        m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        m_oForm.txtFileCountBeforeRestartSW.Text = ""
    End Sub

    <TearDown>
    Public Sub TearDown()
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", Nothing)
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_SAVE_FOLDER", Nothing)
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' A workbook of one sheet; each row is "cell|cell|...", from A1 down.
    ''' </summary>
    Private Function Book(ByVal sName As String, ByVal ParamArray sRows() As String) As String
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

    ''' <summary>
    ''' A document of the CAD stand-in.
    ''' </summary>
    Private Function Doc(ByVal sName As String, ByVal ParamArray sLines() As String) As String
        Return WriteStandInDoc(Path.Combine(m_sDir, sName), sLines)
    End Function

    ''' <summary>
    ''' Back to the Files Selection page (a batch leaves Batch Results shown), then the two tabs.
    ''' </summary>
    Private Sub SelectTabs(ByVal sFileTab As String, ByVal sAction As String)
        m_oForm.tabFilesSelection_BatchResults.SelectTab(0)
        For Each oTabs As TabControl In New TabControl() {m_oForm.tabFileSelection, m_oForm.tabAction}
            For Each oPage As TabPage In oTabs.TabPages
                If oPage.Text = If(oTabs Is m_oForm.tabAction, sAction, sFileTab) Then oTabs.SelectedTab = oPage
            Next
        Next
    End Sub

    ''' <summary>
    ''' Answers the dialogs the program opens as a user would: in the list of open workbooks,
    ''' m_sPick and OK; a message box (Mono's MessageBoxForm), OK, its text kept in m_lMessages.
    ''' </summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs) Handles m_oTimer.Tick
        Dim oFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        For Each oOpen As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf oOpen Is BatchPrintSW.FormFoundExelFiles AndAlso oOpen.Visible Then
                CType(oOpen.Controls("lstExcelFiles"), ListBox).SelectedItem = m_sPick
                CType(oOpen.Controls("btnOK"), Button).PerformClick()
            ElseIf oOpen.GetType.Name = "MessageBoxForm" AndAlso oOpen.Visible Then
                m_lMessages.Add(CStr(oOpen.GetType.GetField("msgbox_text", oFlags).GetValue(oOpen)))
                CType(oOpen.GetType.GetField("buttons", oFlags).GetValue(oOpen), Button())(0).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' A click on the button with the mouse's left or right button: its MouseUp handler.
    ''' </summary>
    Private Sub ClickWith(ByVal oButton As Button, ByVal eButton As MouseButtons)
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oButton, New Object() {New MouseEventArgs(eButton, 1, 1, 1, 0)})
    End Sub

    Private Function Results() As DataTable
        Return CType(m_oForm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
    End Function

    Private Function Column(ByVal dt As DataTable, ByVal sColumn As String) As String()
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) r(sColumn).ToString).ToArray
    End Function

    Private Sub WaitFor(ByVal bDone As Func(Of Boolean))
        Dim dtEnd As Date = Now.AddSeconds(60)
        Do Until bDone() OrElse Now > dtEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

#End Region

#Region "Load List from Excel"

    ''' <summary>
    ''' Select Excel File picks the open workbook; the list comes from sheet 1, column B, row 2
    ''' down to the first empty cell, joined to the folder prefix, the duplicate dropped; after
    ''' the Convert batch each file's first cell is coloured by its status.
    ''' </summary>
    <Test>
    Public Sub LoadListFromExcel_ConvertsTheListedFiles_AndColoursTheirCells()
        Doc("a.SLDPRT", "Config=Default")
        File.WriteAllText(Path.Combine(m_sDir, "bad.SLDPRT"), "not a document")
        Dim sBook As String = Book("list.xlsx", "Files", "|a.SLDPRT", "|a.SLDPRT", "|missing.SLDPRT", "|bad.SLDPRT", "", "|after.SLDPRT")
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", Book("other.xlsx", "x") & ";" & sBook)

        SelectTabs("Load List from Excel", "Convert")
        m_sPick = sBook
        m_oForm.btnSelectExcelFile.PerformClick()
        Assert.AreEqual(sBook, m_oForm.txtReadDataFromFile.Text)
        m_oForm.txtReadSheetNumber.Text = "1"
        m_oForm.txtReadLookUpColumn.Text = "B"
        m_oForm.txtReadStartAtRow.Text = "2"
        m_oForm.optUseFolderLoadList.Checked = True
        m_oForm.txtUseFolderListTab.Text = m_sDir & Path.DirectorySeparatorChar
        m_oForm.optDuplicatesNo.Checked = True
        m_oForm.chkSaveToSTEP.Checked = True
        m_oForm.radUseInitialFileLocationConvertion.Checked = True
        m_oForm.btnStartBatch.PerformClick()

        Assert.AreEqual(3, Results.Rows.Count)
        Assert.IsTrue(File.Exists(Path.Combine(m_sDir, "a.step")))
        Using oBook As New ClosedXML.Excel.XLWorkbook(sBook)
            Dim oSheet = oBook.Worksheet(1)
            Assert.AreEqual(Color.FromArgb(0, 255, 0).ToArgb, oSheet.Cell("B2").Style.Fill.BackgroundColor.Color.ToArgb)   ' Converted OK.
            Assert.AreEqual(ClosedXML.Excel.XLFillPatternValues.None, oSheet.Cell("B3").Style.Fill.PatternType)            ' the duplicate
            Assert.AreEqual(Color.FromArgb(255, 0, 0).ToArgb, oSheet.Cell("B4").Style.Fill.BackgroundColor.Color.ToArgb)   ' File not found.
            Assert.AreEqual(Color.FromArgb(255, 0, 255).ToArgb, oSheet.Cell("B5").Style.Fill.BackgroundColor.Color.ToArgb) ' Cannot open file.
        End Using
    End Sub

    <Test>
    Public Sub LoadListFromExcel_SaysWhenExcelTheWorkbookOrTheSheetIsNotThere()
        Dim sBook As String = Book("list.xlsx", "a.SLDPRT")
        SelectTabs("Load List from Excel", "Zip")
        m_oForm.txtReadDataFromFile.Text = sBook
        m_oForm.txtReadSheetNumber.Text = "1"
        m_oForm.btnStartBatch.PerformClick()
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", Book("other.xlsx", "x"))
        m_oForm.btnStartBatch.PerformClick()
        Environment.SetEnvironmentVariable("BATCHPRINTSW_EXCEL_OPEN_WORKBOOKS", sBook)
        m_oForm.txtReadSheetNumber.Text = "2"
        m_oForm.btnStartBatch.PerformClick()

        CollectionAssert.AreEqual({"Excel is not running! Open an Excel file and try again.",
                                   "The specified Excel file is not open: " & sBook,
                                   "The specified sheet does not exits: 2"}, m_lMessages)
    End Sub

#End Region

#Region "Load List from Excel Auto"

    ''' <summary>
    ''' The watch takes the new workbook (not the lock file nor the template), prints its files
    ''' in a host it starts and closes, and moves it to the archive, renamed since the name is
    ''' taken there. The watched folder is made only once the watch runs: the failed listings before
    ''' do not end the watch. After Cancel, a new workbook is left alone.
    ''' </summary>
    <Test>
    Public Sub LoadListFromExcelAuto_PrintsEachNewWorkbook_ThenArchivesIt()
        Dim sWatch As String = Path.Combine(m_sDir, "watch")
        Dim sArchive As String = Path.Combine(m_sDir, "archive")
        Directory.CreateDirectory(sArchive)
        Dim sList As String = Book("list.xlsx", "Drawings", Doc("a.SLDDRW", "Sheet=Auto sheet|0.42|0.297"))
        File.Copy(sList, Path.Combine(sArchive, "list.xlsx"))

        SelectTabs("Load List from Excel Auto", "Print")
        m_oForm.lstPlotDevices.Text = "PDF"
        m_oForm.radAllSheets.Checked = True
        m_oForm.chkUse_Spooler.Checked = False
        m_oForm.txtLoad_List_from_Excel_Auto__Select_Folder.Text = sWatch
        m_oForm.txtLoad_List_from_Excel_Auto__Move_Excel_After.Text = sArchive
        m_oForm.txtLoad_List_from_Excel_Auto__ReadSheetNumber.Text = "1"
        m_oForm.txtLoad_List_from_Excel_Auto__ReadLookUpColumn.Text = "A"
        m_oForm.txtLoad_List_from_Excel_Auto__ReadStartAtRow.Text = "2"
        m_oForm.btnStartBatch.PerformClick()
        Dim dtMade As Date = Now.AddSeconds(1)
        WaitFor(Function() Now > dtMade)
        Directory.CreateDirectory(sWatch)
        File.Copy(sList, Path.Combine(sWatch, "~$list.xlsx"))
        File.Copy(sList, Path.Combine(sWatch, "Template.xlsx"))
        File.Copy(sList, Path.Combine(sWatch, "list.xlsx"))
        WaitFor(Function() Not File.Exists(Path.Combine(sWatch, "list.xlsx")) AndAlso m_oForm.ToolStripStatusLabel1.Text = "Waiting for Excel files...")

        Assert.AreEqual(2, Directory.GetFiles(sArchive, "list*.xlsx").Length)
        Assert.AreEqual("Printed OK.", Results.Rows(0)("Status"))
        Dim cBatch As BatchPrintSW.clsBatch = Batch(m_oForm)
        Assert.IsFalse(cBatch.Get_SW(2016), "the host is closed")

        m_oForm.btnExit.PerformClick()
        Assert.AreEqual("Exit", m_oForm.btnExit.Text)
        File.Copy(sList, Path.Combine(sWatch, "next.xlsx"))
        Dim dtEnd As Date = Now.AddSeconds(1)
        WaitFor(Function() Now > dtEnd)
        CollectionAssert.AreEquivalent({"~$list.xlsx", "Template.xlsx", "next.xlsx"}, Directory.GetFiles(sWatch).Select(Function(s) Path.GetFileName(s)))
    End Sub

#End Region

#Region "Export to Excel"

    ''' <summary>
    ''' A left click exports the Drag and Drop list with hyperlinks, a right click the Batch
    ''' Results without; each lands in a new workbook, read back here. An empty list is refused.
    ''' </summary>
    <Test>
    Public Sub ExportToExcel_WritesTheListIntoANewWorkbook()
        Dim sFile As String = Book("some.xlsx", "x")
        m_oForm.AddToDGV(sFile)
        m_oForm.AddToDGV(Path.Combine(m_sDir, "missing.SLDPRT"))

        ClickWith(m_oForm.btnDragDrop_ExportToExcel, MouseButtons.Left)
        Using oBook As New ClosedXML.Excel.XLWorkbook(Path.Combine(m_sDir, "Book1.xlsx"))
            Dim oSheet = oBook.Worksheet(1)
            Assert.AreEqual("Path and File Name", oSheet.Cell("A1").GetString)
            Assert.AreEqual(sFile, oSheet.Cell("A2").GetString)
            Assert.AreEqual(New Uri(sFile), oSheet.Cell("A2").GetHyperlink.ExternalAddress)
            Assert.AreEqual(Path.Combine(m_sDir, "missing.SLDPRT"), oSheet.Cell("A3").GetString)
            Assert.IsFalse(oSheet.Cell("A3").HasHyperlink)
        End Using

        SelectTabs("Drag and Drop", "Zip")
        m_oForm.radZipFilesIndividually.Checked = True
        m_oForm.txtZipFileLocation.Text = m_sDir & Path.DirectorySeparatorChar
        m_oForm.btnStartBatch.PerformClick()
        ClickWith(m_oForm.btnBatchResults_ExportToExcel, MouseButtons.Right)
        Using oBook As New ClosedXML.Excel.XLWorkbook(Path.Combine(m_sDir, "Book2.xlsx"))
            Dim oSheet = oBook.Worksheet(1)
            Assert.AreEqual("Status", oSheet.Cell("B1").GetString)
            Assert.AreEqual("Zipped OK.", oSheet.Cell("B2").GetString)
            Assert.AreEqual("File Not Found", oSheet.Cell("B3").GetString)
            Assert.IsFalse(oSheet.Cell("A2").HasHyperlink)
        End Using

        m_oForm.UserDGV1_SearchFolders.DataGridView1.Rows.Clear()
        ClickWith(m_oForm.btnSearchFolders_ExportToExcel, MouseButtons.Left)
        CollectionAssert.AreEqual({"There is nothing to export!"}, m_lMessages)
    End Sub

#End Region

#Region "Replace Text and Generate Assembly from a workbook"

    <Test>
    Public Sub ReplaceText_TakesThePairsFromTheWorkbook()
        Dim sDrawing As String = Doc("d.SLDDRW", "Sheet=S1|0.42|0.297", "Note=S1||N1|PART ABC-1 REV A|0|0|0|1|0")
        m_oForm.AddToDGV(sDrawing)
        SelectTabs("Drag and Drop", "Replace Text")
        m_oForm.radReplace_Text__Multiple_Pairs.Checked = True
        m_oForm.radReplace_Text__Replace.Checked = True
        m_oForm.radAllSheets.Checked = True
        m_oForm.txtReplace_Text__Select_Source_ExcelFile.Text = Book("pairs.xlsx", "Find|Replace", "ABC|XYZ", "REV A|REV B")
        m_oForm.txtReplace_Text__SheetNumber.Text = "1"
        m_oForm.txtReplace_Text__FindTextColumn.Text = "A"
        m_oForm.txtReplace_Text__ReplaceTextColumn.Text = "B"
        m_oForm.txtReplace_Text__StartAtRow.Text = "2"
        m_oForm.btnStartBatch.PerformClick()

        StringAssert.Contains("|PART XYZ-1 REV B|", File.ReadAllText(sDrawing))
    End Sub

    ''' <summary>
    ''' The assembly open in the host gets the parts the workbook lists from the start row on.
    ''' </summary>
    <Test>
    Public Sub GenerateAssembly_PlacesThePartsTheWorkbookLists()
        Dim sPart As String = Doc("p.SLDPRT", "Config=Default")
        Dim sAssembly As String = Doc("asm.SLDASM", "Config=Default")
        Dim oAssembly As Object = CreateObject("SldWorks.Application").OpenDoc6(sAssembly, 2, 0, "", 0, 0)
        SelectTabs("Active Document", "Generate Assembly")
        m_oForm.txtGenerate_Assembly__Select_Source_ExcelFile.Text = Book("parts.xlsx", "Part|X|Y|Z", sPart & "|0.1|0.2|0.3", Path.Combine(m_sDir, "none.SLDPRT") & "|0|0|0")
        m_oForm.txtGenerate_Assembly__SheetNumber.Text = "1"
        m_oForm.txtGenerate_Assembly__StartAtRow.Text = "2"
        m_oForm.btnStartBatch.PerformClick()

        Assert.AreEqual({"Part added.", "File not found."}, Column(Results, "Status"))
        oAssembly.Save3(1, 0, 0)
        StringAssert.Contains("Component=" & sPart & "|", File.ReadAllText(sAssembly))
    End Sub

#End Region

#Region "Excel's classes: rules and error paths"

    ''' <summary>
    ''' A workbook file is read without being open; a sheet it does not have gives Nothing. Either
    ''' way the file is left free to be moved.
    ''' </summary>
    <Test>
    Public Sub ReadCellsFromExcelFile_ReadsTheClosedFile_AndReleasesIt()
        Dim sBook As String = Book("auto.xlsx", "Header", "x.SLDDRW", "y.SLDDRW")
        Dim dt As DataTable = BatchPrintSW.clsExcel.ReadCellsFromExcelFile(sBook, "1", "A", "2")
        Assert.AreEqual("Path and File Name", dt.Columns(0).ColumnName)
        CollectionAssert.AreEqual({"x.SLDDRW", "y.SLDDRW"}, Column(dt, "Path and File Name"))
        Assert.IsNull(BatchPrintSW.clsExcel.ReadCellsFromExcelFile(sBook, "2", "A", "1"))
        File.Move(sBook, sBook & ".moved")
    End Sub

#End Region

End Class
