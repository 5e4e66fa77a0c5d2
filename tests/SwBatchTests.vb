''' <summary>
''' The batches over files through the main window (file tabs, Start Batch, every action) on
''' documents of the CAD host's stand-in, written into a folder of each test's own.
''' </summary>
<TestFixture>
Public Class SwBatchTests

    ''' <summary>
    ''' The main window is opened once and shared by every test in the fixture. Each test therefore
    ''' sets every option it depends on, because an earlier test may have left any box or tab in
    ''' another state.
    ''' </summary>
    Private m_oForm As BatchPrintSW.Form1
    ''' <summary>
    ''' Each test gets a fresh folder path that ends in "/". Doc, Body, Run and the assertions build
    ''' paths by plain concatenation, as in m_sDir &amp; "sub/Unit.zip".
    ''' </summary>
    Private m_sDir As String

    <OneTimeSetUp>
    Public Sub OpenForm()
        ' OpenMainForm closes the trial dialog on a timer, clears the command-line file list, and
        ' waits up to fifteen seconds for Start Batch to become enabled.
        m_oForm = OpenMainForm()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseForm()
        CloseMainForm(m_oForm)
    End Sub

    ''' <summary>A frame part (two configurations, sheet metal), its drawing (A3 landscape and A4
    ''' portrait sheets), a bolt, and an assembly of both with a hidden bolt and a BOM.</summary>
    <SetUp>
    Public Sub WriteDocuments()
        ' The "N" format gives 32 hex digits with no dashes, so every test writes into a folder of
        ' its own. The "/" is added after Path.Combine because Combine does not end the path with
        ' a separator.
        m_sDir = Path.Combine(Path.GetTempPath, "swbatch_" & Guid.NewGuid.ToString("N")) & "/"
        ' CreateDirectory makes any missing parents, so this one call creates both m_sDir and its
        ' "sub" folder. That folder holds the bolt and also serves as a zip and conversion target.
        Directory.CreateDirectory(m_sDir & "sub")
        ' The lines are written verbatim in the host document format. Later assertions depend on
        ' some of them: the configuration names, the drawing's sheet sizes in the print checks,
        ' and the bolt's 0.5 kg mass in the Dependents test.
        Doc("Frame.SLDPRT", "Config=Default", "Config=Long", "Body=Plate|0|2|0.00025|0.1|0|0|0|0.1|0.2|0.3|0|0|0", "Body=Tab|1|1|0.0001|0.05|0.3|0|0|0|0|0|0|0|0", "Thickness=0.002", "Property=|DESCRIPTION|Frame")
        ' Sheet1 is 0.42 x 0.297 (wider than tall) and Sheet2 is 0.21 x 0.297 (taller than wide).
        ' The Print test expects exactly these sizes and orientations in the plot files.
        Doc("Frame.SLDDRW", "Sheet=Sheet1|0.42|0.297", "Sheet=Sheet2|0.21|0.297", "View=Sheet1|Drawing View1|Frame.SLDPRT|Default", "View=Sheet2|Drawing View2|Frame.SLDPRT|Default",
            "Note=Sheet1||DetailItem1|Part FRAME rev A|0.01|0.01|0|1|0", "Note=Sheet1|Drawing View1|DetailItem2|frame~ length|0.1|0.1|1.5708|1|1", "Note=Sheet2||DetailItem3|Frame sheet 2|0.01|0.01|0|0|0")
        ' The bolt lives under "sub", so the assembly refers to it by the relative path
        ' sub/Bolt.SLDPRT. This also gives the Dependents listing a file outside the top folder.
        Doc("sub/Bolt.SLDPRT", "Config=Default", "Body=Bolt|0|0.5|0.00005|0.01|1|0|0|0|0|0|0|0|0")
        ' The assembly references Frame in configuration Long and the bolt twice. The Dependents
        ' test still expects the bolt to be listed only once.
        Doc("Unit.SLDASM", "Config=Default", "Component=Frame.SLDPRT|Long|1|0", "Component=sub/Bolt.SLDPRT|Default|0|0", "Component=sub/Bolt.SLDPRT|Default|1|1",
            "Bom=ITEM NO.|PART NUMBER|QTY.", "Bom=1|Frame|1", "Bom=2|Bolt|2")
        ' An empty count turns off the restart after N files. Without this reset, the "1" set by
        ' the restart test would stay on the shared form and end the batches of later tests.
        m_oForm.txtFileCountBeforeRestartSW.Text = ""
    End Sub

    Private Sub Doc(ByVal sName As String, ByVal ParamArray aLines() As String)
        WriteStandInDoc(m_sDir & sName, aLines)
    End Sub

    ''' <summary>
    ''' Converted outputs are plain text, so the whole file is read and searched with
    ''' StringAssert.Contains.
    ''' </summary>
    Private Function Body(ByVal sName As String) As String
        Return File.ReadAllText(m_sDir & sName)
    End Function

    ''' <summary>
    ''' When no page caption matches, the selection silently stays as it was. DoEvents lets the
    ''' handlers queued by the change run before the caller continues.
    ''' </summary>
    Private Shared Sub SelectTab(ByVal oTabs As TabControl, ByVal sText As String)
        For Each oPage As TabPage In oTabs.TabPages
            If oPage.Text = sText Then oTabs.SelectedTab = oPage
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Lists the files on the Drag and Drop tab, runs the action with Start Batch and
    ''' gives the Batch Results grid's table.</summary>
    Private Function Run(ByVal sAction As String, ByVal ParamArray aFiles() As String) As DataTable
        ' The rows are cleared so that files listed by an earlier test do not join this batch.
        m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        For Each sFile As String In aFiles
            ' Paths that start with "/" are taken as they are; any other path is relative to
            ' m_sDir. For example, "Frame.SLDPRT" becomes m_sDir & "Frame.SLDPRT".
            m_oForm.AddToDGV(If(sFile.StartsWith("/"), sFile, m_sDir & sFile))
        Next
        ' The batch takes its files from the selected file-selection tab; other tests pick All
        ' Open Documents, Search Folder or Dependents instead. This tab therefore has to be
        ' selected before Start.
        SelectTab(m_oForm.tabFileSelection, "Drag and Drop")
        Return Start(sAction)
    End Function

    Private Function Start(ByVal sAction As String) As DataTable
        ' Start does not choose a file source; the caller must already have selected one. The
        ' table is read straight after the click, so the assertions rely on the batch having
        ' finished inside the click.
        SelectTab(m_oForm.tabAction, sAction)
        Click(m_oForm.btnStartBatch)
        ' The grid's DataSource is read anew after each batch, since a batch assigns its own
        ' table, as the Cancel test's DataSourceChanged hook shows.
        Return CType(m_oForm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Each row's value is followed by ";" in row order. Two OK rows give "Zipped OK.;Zipped OK.;"
    ''' and an empty table gives "".
    ''' </summary>
    Private Shared Function Column(ByVal dt As DataTable, ByVal sColumn As String) As String
        Dim s As String = ""
        For Each r As DataRow In dt.Rows
            s &= r(sColumn).ToString & ";"
        Next
        Return s
    End Function

    ''' <summary>Answers the next dialog the program opens as a user would: the close box of the
    ''' trial dialog, or OK on a folder browser.</summary>
    Private Shared Sub AnswerNextDialog(ByVal bTrial As Boolean)
        ' A WinForms timer ticks on the UI thread, so it also fires inside the message loop of a
        ' modal dialog. It is started before the click or Load that opens the dialog, because that
        ' call does not return until the dialog closes.
        Dim oTimer As New Timer With {.Interval = 300}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        ' With bTrial set, the trial window is closed. Otherwise
                                        ' the first modal form that has an AcceptButton gets
                                        ' DialogResult OK, which closes it as if OK had been
                                        ' pressed.
                                        If bTrial AndAlso TypeOf oForm Is BatchPrintSW.tfr Then
                                            oTimer.Stop()
                                            oForm.Close()
                                        ElseIf Not bTrial AndAlso oForm.Modal AndAlso oForm.AcceptButton IsNot Nothing Then
                                            oTimer.Stop()
                                            oForm.DialogResult = DialogResult.OK
                                        Else
                                            ' Forms that do not match are skipped. Return ends the
                                            ' tick after the one dialog that was answered, and the
                                            ' timer stops only on such a match.
                                            Continue For
                                        End If
                                        Return
                                    Next
                                End Sub
        oTimer.Start()
    End Sub

    ''' <summary>
    ''' Entry names are returned in archive order, each followed by ";", for example
    ''' "Frame.SLDPRT;Unit.SLDASM;".
    ''' </summary>
    Private Shared Function ZipEntries(ByVal sZip As String) As String
        Dim s As String = ""
        Using oZip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(sZip)
            For Each oEntry As IO.Compression.ZipArchiveEntry In oZip.Entries
                s &= oEntry.FullName & ";"
            Next
        End Using
        Return s
    End Function

    ''' <summary>Ticks the Convert tab's format boxes named, clears the others.</summary>
    Private Sub SetFormats(ByVal ParamArray aChecked() As CheckBox)
        ' All ten format boxes are listed here, and each ends up checked exactly when it was
        ' passed in. Calling SetFormats() with no arguments clears them all.
        For Each chk As CheckBox In New CheckBox() {m_oForm.chkSaveToCATIA, m_oForm.chkExport_ToDWG, m_oForm.chkSaveToDXF, m_oForm.chkSaveToeDrawings, m_oForm.chkSaveToIGES, m_oForm.chkSaveToJPG, m_oForm.chkConvert_ToPDF, m_oForm.chkSaveToSTEP, m_oForm.chkSaveToSTL, m_oForm.chkSaveToTIF}
            chk.Checked = Array.IndexOf(aChecked, chk) >= 0
        Next
    End Sub

    ''' <summary>A click, as the button gets it from the mouse.</summary>
    Private Shared Sub Click(ByVal btn As Button)
        ' OnClick is called directly through reflection, so the Click handlers run even when the
        ' button cannot be selected, whereas PerformClick would do nothing in that case.
        Raise(btn, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Sub Raise(ByVal oControl As Control, ByVal sOnEvent As String, ByVal e As EventArgs)
        ' Protected On* methods are found on the control's runtime type. An unknown name makes
        ' GetMethod return Nothing and Invoke then fails. Exceptions thrown by the handler arrive
        ' wrapped in TargetInvocationException.
        oControl.GetType.GetMethod(sOnEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oControl, New Object() {e})
    End Sub

#Region "File selection"

    <Test>
    Public Sub DragAndDrop_DroppedFilesZippedOneByOne_MissingFileGetsItsStatus()
        ' A file that does not exist sits between two real files, so its status must not stop the
        ' rest of the batch.
        Dim oData As New DataObject(DataFormats.FileDrop, New String() {m_sDir & "Frame.SLDPRT", m_sDir & "Gone.SLDPRT", m_sDir & "Unit.SLDASM"})
        m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        ' The grid receives FileDrop data the way it would from a drop out of a file manager.
        Raise(m_oForm.UserDGV_DragDrop.DataGridView1, "OnDragDrop", New DragEventArgs(oData, 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
        ' Zipping individually gives one archive per document, named after it with ".zip", in the
        ' folder set next.
        m_oForm.radZipFilesIndividually.Checked = True
        m_oForm.txtZipFileLocation.Text = m_sDir & "sub/"
        SelectTab(m_oForm.tabFileSelection, "Drag and Drop")
        Dim dt As DataTable = Start("Zip")
        ' Statuses follow the drop order, and the missing file is still listed, with its own
        ' status.
        Assert.AreEqual("Zipped OK.;File Not Found;Zipped OK.;", Column(dt, "Status"))
        ' The per-file archive holds only its own document.
        Assert.AreEqual("Unit.SLDASM;", ZipEntries(m_sDir & "sub/Unit.zip"))
    End Sub

    <Test>
    Public Sub Zip_AllInOne_TheNamedZipHoldsEveryFile()
        ' In this mode a single archive, txtZipFileName & ".zip", collects every file in the
        ' chosen folder.
        m_oForm.radUseThisName.Checked = True
        m_oForm.txtZipFileName.Text = "All"
        m_oForm.txtZipFileLocation.Text = m_sDir
        Assert.AreEqual("Zipped OK.;Zipped OK.;", Column(Run("Zip", "Frame.SLDPRT", "Unit.SLDASM"), "Status"))
        Assert.AreEqual("Frame.SLDPRT;Unit.SLDASM;", ZipEntries(m_sDir & "All.zip"))
    End Sub

    ''' <summary>As a user: paste, Clear List takes the selected (current) first row, a second
    ''' Clear List with nothing selected takes the rest.</summary>
    <Test>
    Public Sub PasteThenClearList()
        SelectTab(m_oForm.tabFileSelection, "Drag and Drop")
        m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        ' The blank line between the first two paths and the trailing line break are not counted,
        ' since three rows are expected.
        Clipboard.SetText(m_sDir & "Frame.SLDPRT" & vbCrLf & vbCrLf & m_sDir & "Unit.SLDASM" & vbCrLf & m_sDir & "Frame.SLDDRW" & vbCrLf)
        Click(m_oForm.btnPaste)
        Assert.AreEqual(3, m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Count)
        Click(m_oForm.UserDGV_DragDrop.btnClearList)
        Assert.AreEqual(2, m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Count)
        Click(m_oForm.UserDGV_DragDrop.btnClearList)
        ' The label's counts are checked, so it must also have been updated after the second Clear
        ' List.
        Assert.AreEqual("Total: 0, Selected: 0", m_oForm.UserDGV_DragDrop.Label1.Text)
    End Sub

    ''' <summary>The search pattern "*.sld*" matches case by case under Mono: lower-case names.</summary>
    <Test>
    Public Sub SearchFolder_FindsDocumentsWithAndWithoutSubfolders()
        ' The nested folder is what separates a search without subfolders from one with them.
        Directory.CreateDirectory(m_sDir & "search/deep")
        File.Copy(m_sDir & "Frame.SLDPRT", m_sDir & "search/frame.sldprt")
        File.Copy(m_sDir & "sub/Bolt.SLDPRT", m_sDir & "search/deep/bolt.sldprt")
        SelectTab(m_oForm.tabFileSelection, "Search Folder")
        ' Index 0 holds the count without subfolders and index 1 the count with them.
        Dim iFound(1) As Integer
        For i As Integer = 0 To 1
            m_oForm.UserDGV1_SearchFolders.DataGridView1.Rows.Clear()
            m_oForm.chkUseSubFolders.Checked = (i = 1)
            m_oForm.txtSelectFolderSearchFoldersTab.Text = m_sDir & "search"
            ' The folder is typed in first, and the folder browser that the button opens is
            ' answered with OK.
            AnswerNextDialog(False)
            Click(m_oForm.btnSelectFolderSearchFoldersTab)
            iFound(i) = m_oForm.UserDGV1_SearchFolders.DataGridView1.Rows.Count
        Next
        ' The top level holds only frame.sldprt, so the counts are 1 without subfolders and 2 with
        ' them.
        Assert.AreEqual({1, 2}, iFound)
        ' Search Folder is still the selected source, so the converted files are the ones in the
        ' search grid.
        SetFormats(m_oForm.chkSaveToSTL)
        m_oForm.radUseInitialFileLocationConvertion.Checked = True
        Assert.AreEqual("Converted OK.;Converted OK.;", Column(Start("Convert"), "Status"))
        ' The output is written beside its source, even in the nested folder, and takes the
        ' source's lower-case name.
        Assert.IsTrue(File.Exists(m_sDir & "search/deep/bolt.stl"))
    End Sub

    <Test>
    Public Sub AllOpenDocumentsAndActiveDocument_TakeTheHostsDocuments()
        Dim oHost As Object = CreateObject("SldWorks.Application")
        oHost.ExitApp()
        ' The paths are joined by ";". The Finally block clears the variable so that later tests
        ' do not see these documents.
        Environment.SetEnvironmentVariable("BATCHPRINTSW_SW_OPEN_DOCS", m_sDir & "Frame.SLDPRT;" & m_sDir & "Unit.SLDASM")
        Try
            SetFormats(m_oForm.chkSaveToSTEP)
            m_oForm.radUseInitialFileLocationConvertion.Checked = True
            SelectTab(m_oForm.tabFileSelection, "All Open Documents")
            Assert.AreEqual("Converted OK.;Converted OK.;", Column(Start("Convert"), "Status"))
            Assert.IsTrue(File.Exists(m_sDir & "Frame.step") AndAlso File.Exists(m_sDir & "Unit.step"))
            ' Frame.step is deleted so that the next conversion can show that Active Document
            ' takes only the assembly.
            File.Delete(m_sDir & "Frame.step")
            SelectTab(m_oForm.tabFileSelection, "Active Document")
            ' The active document is Unit.SLDASM, the last of the two paths in the variable.
            Assert.AreEqual(m_sDir & "Unit.SLDASM;", Column(Start("Convert"), "Path and File Name"))
            Assert.IsFalse(File.Exists(m_sDir & "Frame.step"))
        Finally
            Environment.SetEnvironmentVariable("BATCHPRINTSW_SW_OPEN_DOCS", Nothing)
            oHost.ExitApp()
        End Try
    End Sub

    <Test>
    Public Sub Dependents_ListedTickedReversedAndTheBatchTakesTheTickedRows()
        Dim oHost As Object = CreateObject("SldWorks.Application")
        oHost.OpenDoc6(m_sDir & "Unit.SLDASM", 2, 1, "", 0, 0)
        Click(m_oForm.btnFileSelection_List_Dependents)
        Dim dgv As DataGridView = m_oForm.UserDGV_FileSelection_Dependents.DataGridView1
        ' The assembly comes first, then its parts, and the bolt appears once even though it is
        ' placed twice.
        Assert.AreEqual("Unit.SLDASM;Frame.SLDPRT;Bolt.SLDPRT;", Column(CType(dgv.DataSource, DataTable), "Dependency Name"))
        SelectTab(m_oForm.tabFileSelection, "Dependents")
        ' One double click on the "Sel." header, as the grid gets it, reverses every tick once.
        Dim rc As Rectangle = dgv.GetCellDisplayRectangle(0, -1, False)
        ' Row index -1 is the header row. The point 5 pixels inside column 0's header cell, with a
        ' click count of 2, is what the grid handles as a double click there.
        Raise(dgv, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, rc.X + 5, rc.Y + 5, 0))
        ' Every row was ticked after listing, so one reversal leaves all three unticked.
        Assert.AreEqual("False;False;False;", Column(CType(dgv.DataSource, DataTable), "Sel."))
        ' Only the third row (the bolt) is ticked, and Dependents is the selected source, so the
        ' batch runs on that row alone.
        dgv.Rows(2).Cells("Sel.").Value = True
        Dim dt As DataTable = Start("List Mass Properties")
        Assert.AreEqual(m_sDir & "sub/Bolt.SLDPRT;", Column(dt, "Path and File Name"))
        Assert.AreEqual("0.5;", Column(dt, "Mass (kg)"))
        oHost.CloseDoc(m_sDir & "Unit.SLDASM")
    End Sub

    ''' <summary>The start's own handling of the argument: the window's Load with the argument
    ''' "a.SLDPRT, ,b.SLDDRW" (blank entry skipped) behind the trial dialog.</summary>
    <Test>
    Public Sub CommandLine_ListsTwoFilesAndRunsTheBatch()
        Dim oFlags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        SelectTab(m_oForm.tabFileSelection, "Drag and Drop")
        SelectTab(m_oForm.tabAction, "Zip")
        m_oForm.radUseThisName.Checked = True
        m_oForm.txtZipFileName.Text = "Cmd"
        m_oForm.txtZipFileLocation.Text = m_sDir
        ' The field is set to a comma-separated list with a blank entry between the two paths, as
        ' the program would receive it on its command line.
        GetType(BatchPrintSW.Form1).GetField("m_sPartsFromArg", oFlags).SetValue(m_oForm, m_sDir & "Frame.SLDPRT, ," & m_sDir & "Frame.SLDDRW")
        AnswerNextDialog(True)
        Try
            ' Load is invoked with Nothing as sender and arguments. It lists the files from the
            ' field and runs the batch with the Zip action already selected.
            GetType(BatchPrintSW.Form1).GetMethod("Form1_Load", oFlags).Invoke(m_oForm, New Object() {Nothing, Nothing})
        Finally
            ' The field is cleared even on failure, so that a later Load does not list these files
            ' again.
            GetType(BatchPrintSW.Form1).GetField("m_sPartsFromArg", oFlags).SetValue(m_oForm, "")
        End Try
        ' Only two rows appear because the blank entry added no row.
        Assert.AreEqual("Zipped OK.;Zipped OK.;", Column(CType(m_oForm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable), "Status"))
        Assert.AreEqual("Frame.SLDPRT;Frame.SLDDRW;", ZipEntries(m_sDir & "Cmd.zip"))
    End Sub

#End Region

#Region "Print"

    ''' <summary>With the spooler the plot files stay in the spool folder until the next batch.</summary>
    <Test>
    Public Sub Print_StatusesAndThePlotOfEachSettingChoice()
        ' This drawing has only a sheet that is taller than wide, which the automatic-orientation
        ' step checks.
        Doc("Tall.SLDDRW", "Sheet=A4|0.21|0.297")
        ' The text is not in the document format, so opening this file fails with its own status.
        File.WriteAllText(m_sDir & "Bad.SLDPRT", "not a document")
        m_oForm.lstPlotDevices.Text = "PDF"
        m_oForm.chkUseSizeSavedInDoc.Checked = False
        m_oForm.chkUse_Spooler.Checked = True
        ' Plot files are named after the document with ".plt" and are rewritten by each batch, so
        ' each check reads the latest batch's plot.
        Dim sPlot As String = BatchPrintSW.clsPrint.m_sSpoolPath
        m_oForm.rad0Degrees.Checked = True
        m_oForm.radSpecifySheetNumber.Checked = True
        m_oForm.txtSpecifySheetNumber.Text = "2"
        m_oForm.chkScaleToFit.Checked = False
        m_oForm.txtScale.Text = "50"
        m_oForm.txtNumberCopies.Text = "2"
        m_oForm.chkForceRebuild.Checked = True
        ' The statuses come in the order the files were listed: printed, missing and unreadable.
        Assert.AreEqual("Printed OK.;File not found.;Cannot open file.;", Column(Run("Print", "Frame.SLDDRW", "Gone.SLDDRW", "Bad.SLDPRT"), "Status"))
        StringAssert.Contains("Pages: Sheet2 (0.21 x 0.297 m)" & vbLf & "Orientation: Portrait" & vbLf & "Paper size: 0" & vbLf & "Scale: 50%" & vbLf & "Copies: 2" & vbLf & "Rebuilt: True", File.ReadAllText(sPlot & "Frame.plt"))
        m_oForm.rad90Degrees.Checked = True
        ' The active sheet is the one the plot then names: Sheet1, the landscape sheet.
        m_oForm.radActiveSheet.Checked = True
        m_oForm.chkScaleToFit.Checked = True
        m_oForm.txtNumberCopies.Text = "1"
        m_oForm.chkForceRebuild.Checked = False
        Run("Print", "Frame.SLDDRW")
        StringAssert.Contains("Pages: Sheet1 (0.42 x 0.297 m)" & vbLf & "Orientation: Landscape" & vbLf & "Paper size: 0" & vbLf & "Scale: Fit" & vbLf & "Copies: 1" & vbLf & "Rebuilt: False", File.ReadAllText(sPlot & "Frame.plt"))
        ' Frame's first sheet is wider than tall and Tall's only sheet is taller than wide. The
        ' checks below expect Landscape and Portrait respectively.
        m_oForm.radAutoSelectOrientation.Checked = True
        m_oForm.radAllSheets.Checked = True
        Run("Print", "Frame.SLDDRW", "Tall.SLDDRW")
        StringAssert.Contains("Pages: Sheet1 (0.42 x 0.297 m); Sheet2 (0.21 x 0.297 m)" & vbLf & "Orientation: Landscape", File.ReadAllText(sPlot & "Frame.plt"))
        StringAssert.Contains("Orientation: Portrait", File.ReadAllText(sPlot & "Tall.plt"))
    End Sub

#End Region

#Region "Convert"

    <Test>
    Public Sub Convert_EveryFormatBesideTheFile_EachTypeToItsOwnFormats()
        SetFormats(m_oForm.chkSaveToCATIA, m_oForm.chkExport_ToDWG, m_oForm.chkSaveToDXF, m_oForm.chkSaveToeDrawings, m_oForm.chkSaveToIGES, m_oForm.chkSaveToJPG, m_oForm.chkConvert_ToPDF, m_oForm.chkSaveToSTEP, m_oForm.chkSaveToSTL, m_oForm.chkSaveToTIF)
        m_oForm.radUseInitialFileLocationConvertion.Checked = True
        m_oForm.radAllSheets.Checked = True
        m_oForm.chkConvert_SaveSheetsToIndividualPDF.Checked = False
        m_oForm.chkConvert_Enable_3D_PDF.Checked = False
        m_oForm.chkExport_ToDWG_Scale1To1.Checked = True
        ' The assembly and the drawing each give only their own formats; for example, the drawing
        ' makes no STEP file and the assembly no DWG file.
        Assert.AreEqual("Converted OK.;Converted OK.;", Column(Run("Convert", "Unit.SLDASM", "Frame.SLDDRW"), "Status"))
        StringAssert.Contains("Scale 1:1: True", Body("Frame.dwg"))
        Dim lFiles As New List(Of String)
        ' GetFiles does not look into subfolders, and the .SLD filter drops the source documents,
        ' so only the outputs in the top folder remain.
        For Each sFile As String In Directory.GetFiles(m_sDir)
            If Not sFile.Contains(".SLD") Then lFiles.Add(Path.GetFileName(sFile))
        Next
        ' Ordinal order puts upper-case letters before lower-case ones, so "Frame.EDRW" sorts
        ' before "Frame.dwg" and "Unit.CGR" before "Unit.igs".
        lFiles.Sort(StringComparer.Ordinal)
        Assert.AreEqual("Frame.EDRW;Frame.dwg;Frame.dxf;Frame.jpg;Frame.pdf;Frame.tif;Unit.CGR;Unit.igs;Unit.jpg;Unit.pdf;Unit.step;Unit.stl;Unit.tif", String.Join(";", lFiles.ToArray))
        StringAssert.Contains("Format: PDF" & vbLf & "Sheets: Sheet1, Sheet2" & vbLf & "3D: False", Body("Frame.pdf"))
        ' The assembly is exported in its Default configuration.
        StringAssert.Contains("Format: STEP" & vbLf & "Configuration: Default", Body("Unit.step"))
    End Sub

    <Test>
    Public Sub Convert_OnePdfPerSheetAnd3DPdf_IntoAFolder()
        SetFormats(m_oForm.chkConvert_ToPDF)
        m_oForm.radUseFolderConvertion.Checked = True
        m_oForm.txtConvertedFileLocation.Text = m_sDir & "sub/"
        m_oForm.radAllSheets.Checked = True
        m_oForm.chkConvert_SaveSheetsToIndividualPDF.Checked = True
        m_oForm.chkConvert_Enable_3D_PDF.Checked = True
        ' The drawing is split into Frame_Sheet1.pdf and Frame_Sheet2.pdf, so the part's own
        ' Frame.pdf does not collide with them.
        Run("Convert", "Frame.SLDDRW", "Frame.SLDPRT")
        StringAssert.Contains("Sheets: Sheet1" & vbLf, Body("sub/Frame_Sheet1.pdf"))
        StringAssert.Contains("Sheets: Sheet2" & vbLf, Body("sub/Frame_Sheet2.pdf"))
        StringAssert.Contains("Document: " & m_sDir & "Frame.SLDPRT" & vbLf & "Format: PDF" & vbLf & "Configuration: Default", Body("sub/Frame.pdf"))
        StringAssert.Contains("3D: True", Body("sub/Frame.pdf"))
    End Sub

    <Test>
    Public Sub Convert_IntoAMissingFolder_EachFileFails()
        SetFormats(m_oForm.chkConvert_ToPDF, m_oForm.chkSaveToSTEP)
        m_oForm.radUseFolderConvertion.Checked = True
        ' The "missing" folder is never created, so conversion into it fails for each file, giving
        ' one "Error!" per document.
        m_oForm.txtConvertedFileLocation.Text = m_sDir & "missing/"
        m_oForm.radAllSheets.Checked = True
        m_oForm.chkConvert_SaveSheetsToIndividualPDF.Checked = True
        Assert.AreEqual("Error!;Error!;", Column(Run("Convert", "Frame.SLDDRW", "Frame.SLDPRT"), "Status"))
    End Sub

    <Test>
    Public Sub Convert_SettingsShownOnHover()
        ' The two arrays run in parallel: sLines(i) is the line expected in the tooltip of
        ' oBoxes(i).
        Dim oBoxes() As CheckBox = {m_oForm.chkSaveToSTEP, m_oForm.chkSaveToDXF, m_oForm.chkSaveToIGES, m_oForm.chkSaveToSTL}
        Dim sLines() As String = {"STEP version number = STEP AP214 format", "Dxf Format = R2000", "IGES Export As Wireframe = False", "STL Deviation = 0.0002"}
        For i As Integer = 0 To oBoxes.Length - 1
            ' The tooltip is read right after MouseHover is raised, so the form must set it in
            ' that handler.
            Raise(oBoxes(i), "OnMouseHover", EventArgs.Empty)
            StringAssert.Contains(sLines(i), m_oForm.ToolTip1.GetToolTip(oBoxes(i)))
        Next
    End Sub

#End Region

#Region "Cancel and restart"

    <Test>
    Public Sub Cancel_StopsTheBatchBetweenFiles()
        Dim dgv As DataGridView = m_oForm.UserDGV1_BatchResults.DataGridView1
        ' Each new table the batch assigns gets a RowChanged hook. On the first "Zipped OK." row
        ' it clicks Exit, which reads "Cancel" while a batch is running.
        Dim oCancel As EventHandler = Sub()
                                          AddHandler CType(dgv.DataSource, DataTable).RowChanged, Sub(sender As Object, e As DataRowChangeEventArgs)
                                                                                                     If e.Row("Status").ToString = "Zipped OK." AndAlso m_oForm.btnExit.Text = "Cancel" Then Click(m_oForm.btnExit)
                                                                                                 End Sub
                                      End Sub
        AddHandler dgv.DataSourceChanged, oCancel
        m_oForm.radZipFilesIndividually.Checked = True
        m_oForm.txtZipFileLocation.Text = m_sDir & "sub/"
        Try
            ' The files after the cancel keep their "Pending." status, so the cancel takes effect
            ' before the next file starts.
            Assert.AreEqual("Zipped OK.;Pending.;Pending.;", Column(Run("Zip", "Frame.SLDPRT", "Frame.SLDDRW", "Unit.SLDASM"), "Status"))
        Finally
            RemoveHandler dgv.DataSourceChanged, oCancel
        End Try
        ' The third file was never zipped.
        Assert.IsFalse(File.Exists(m_sDir & "sub/Unit.zip"))
    End Sub

    ''' <summary>The count and path come from the Options dialog; a restart finds no host process
    ''' of that name here, so the batch ends before the file with that index.</summary>
    <Test>
    Public Sub RestartSW_AfterTheCountOfFiles_NoSessionToRestartEndsTheBatch()
        SetFormats(m_oForm.chkSaveToSTEP)
        m_oForm.radUseInitialFileLocationConvertion.Checked = True
        ' A restart is due after one file. The executable path points to a file that does not
        ' exist in the test folder.
        m_oForm.txtFileCountBeforeRestartSW.Text = "1"
        m_oForm.txtSWPath.Text = m_sDir & "SLDWORKS.exe"
        ' The first file converts and the second is never started.
        Assert.AreEqual("Converted OK.;Pending.;", Column(Run("Convert", "Frame.SLDPRT", "Unit.SLDASM"), "Status"))
        Assert.IsFalse(File.Exists(m_sDir & "Unit.step"))
    End Sub

#End Region

End Class
