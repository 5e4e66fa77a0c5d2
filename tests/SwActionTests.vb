''' <summary>
''' The actions after Zip (Replace Text to Notes) run by Start Batch on the Drag and Drop tab, over
''' documents of the CAD host's stand-in written into a folder of each test's own.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SwActionTests

    ''' <summary>
    ''' One form serves every test in the fixture, so each test sets every option it relies on.
    ''' Checkboxes left by an earlier test stay as they were.
    ''' </summary>
    Private m_oForm As BatchPrintSW.Form1
    Private m_sDir As String

    <OneTimeSetUp>
    Public Sub OpenForm()
        m_oForm = OpenMainForm()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseForm()
        CloseMainForm(m_oForm)
    End Sub

    ''' <summary>A sheet-metal plate (two configurations, design table, a hidden body) and its
    ''' two-sheet drawing, a block, a second drawing, a read-only bolt, an assembly of plate and
    ''' hidden bolt with a BOM, and a top assembly holding that assembly.</summary>
    <SetUp>
    Public Sub WriteDocuments()
        ' Each test gets a fresh folder ending in "/", so names can be appended directly and
        ' Column can strip the whole prefix.
        m_sDir = Path.Combine(Path.GetTempPath, "swaction_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(m_sDir & "sub")
        Directory.CreateDirectory(m_sDir & "out")
        ' The mass tests rest on these bodies. Without hidden bodies the plate weighs 2 with
        ' volume 0.00025. Adding the hidden Tab gives a mass of 3 and a center X of (2×0 +
        ' 1×0.3)/3 = 0.1.
        Doc("Plate.SLDPRT", "Config=Default", "Config=Long", "DesignTable=1", "Thickness=0.002", "Body=Plate|0|2|0.00025|0.1|0|0|0|0.1|0.2|0.3|0|0|0", "Body=Tab|1|1|0.0001|0.05|0.3|0|0|0|0|0|0|0|0")
        Doc("Block.SLDPRT", "Config=Default", "Body=Block|0|4|0.0005|0.06|0|0.1|0|0.01|0.01|0.01|0|0|0")
        Doc("Plate.SLDDRW", "Sheet=Sheet1|0.42|0.297", "Sheet=Sheet2|0.21|0.297", "View=Sheet1|Drawing View1|Plate.SLDPRT|Default", "View=Sheet2|Drawing View2|Plate.SLDPRT|Default",
            "Note=Sheet1||DetailItem1|Part PLATE rev A|0.01|0.01|0|1|0", "Note=Sheet1|Drawing View1|DetailItem2|plate~ length|0.1|0.1|1.5|1|1", "Note=Sheet2||DetailItem3|Plate sheet 2|0.01|0.01|0|0|0",
            "Bom=ITEM NO.|PART NUMBER|QTY.", "Bom=1|Plate|2")
        Doc("Frame.SLDDRW", "Sheet=Sheet1|0.297|0.21", "Note=Sheet1||DetailItem1|Frame~plate|0|0|0.5|1|1")
        Doc("sub/Bolt.SLDPRT", "Config=Default", "Body=Bolt|0|0.5|0.00005|0.01|1|0|0|0|0|0|0|0|0")
        ' Made read-only so that List Dependents reports TRUE for it.
        File.SetAttributes(m_sDir & "sub/Bolt.SLDPRT", FileAttributes.ReadOnly)
        ' Plate is used in its Long configuration and Bolt is hidden; Make All Visible turns
        ' Bolt's |0|0 into |1|0.
        Doc("Unit.SLDASM", "Config=Default", "Component=Plate.SLDPRT|Long|1|0", "Component=sub/Bolt.SLDPRT|Default|0|0", "Bom=ITEM NO.|PART NUMBER|QTY.", "Bom=1|Plate|1", "Bom=2|Bolt|1")
        Doc("Top.SLDASM", "Config=Default", "Component=Unit.SLDASM|Default|1|0")
        ' Emptied before each test because the shared form keeps whatever the last test left.
        m_oForm.txtFileCountBeforeRestartSW.Text = ""
    End Sub

    <TearDown>
    Public Sub ClearReadOnly()
        ' Clears the attribute so the test's files are not left read-only behind it.
        File.SetAttributes(m_sDir & "sub/Bolt.SLDPRT", FileAttributes.Normal)
    End Sub

    Private Sub Doc(ByVal sName As String, ByVal ParamArray aLines() As String)
        WriteStandInDoc(m_sDir & sName, aLines)
    End Sub

    Private Function Body(ByVal sName As String) As String
        Return File.ReadAllText(m_sDir & sName)
    End Function

    ''' <summary>Lists the files on the Drag and Drop tab, selects the action's tab, clicks Start
    ''' Batch and gives the Batch Results grid's table.</summary>
    Private Function Run(ByVal sAction As String, ByVal ParamArray aFiles() As String) As DataTable
        ' Clears the previous run's list first; otherwise the shared grid would run the old files
        ' again.
        m_oForm.UserDGV_DragDrop.DataGridView1.Rows.Clear()
        For Each sFile As String In aFiles
            m_oForm.AddToDGV(m_sDir & sFile)
        Next
        For Each oTabs As TabControl In New TabControl() {m_oForm.tabFileSelection, m_oForm.tabAction}
            For Each oPage As TabPage In oTabs.TabPages
                ' Selects Drag and Drop on the file tabs and the page titled sAction on the action
                ' tabs.
                If oPage.Text = If(oTabs Is m_oForm.tabAction, sAction, "Drag and Drop") Then oTabs.SelectedTab = oPage
            Next
        Next
        ' Lets the tab changes be handled before Start Batch is clicked.
        Application.DoEvents()
        m_oForm.btnStartBatch.PerformClick()
        Return CType(m_oForm.UserDGV1_BatchResults.DataGridView1.DataSource, DataTable)
    End Function

    ''' <summary>The column's cells, each followed by ";", with the test folder left out.</summary>
    Private Function Column(ByVal dt As DataTable, ByVal sColumn As String) As String
        Dim s As String = ""
        For Each r As DataRow In dt.Rows
            ' Removing m_sDir, trailing "/" included, turns a full path into e.g. sub/Bolt.SLDPRT.
            ' An empty cell adds just ";".
            s &= r(sColumn).ToString.Replace(m_sDir, "") & ";"
        Next
        Return s
    End Function

    Private Sub ReplaceText(ByVal sFind As String, ByVal bCase As Boolean, ByVal bPreview As Boolean, ByVal oSheets As RadioButton)
        ' The replacement is always PANEL. Preview and Replace are both set explicitly because the
        ' form is shared.
        m_oForm.radReplace_Text__1Pair.Checked = True
        m_oForm.txtFindText.Text = sFind
        m_oForm.txtReplaceText.Text = "PANEL"
        m_oForm.chkReplace_Text__CaseSensitive.Checked = bCase
        m_oForm.radReplace_Text__Preview.Checked = bPreview
        m_oForm.radReplace_Text__Replace.Checked = Not bPreview
        oSheets.Checked = True
    End Sub

#Region "One run of each action"

    <Test>
    Public Sub ReplaceText_PreviewListsTheNotes_ReplaceChangesAndSavesTheDrawings()
        ' In this case-insensitive preview, all three notes of Plate.SLDDRW and the one of
        ' Frame.SLDDRW match. The part gets a single row with an empty Old Text.
        ReplaceText("plate", False, True, m_oForm.radAllSheets)
        Dim dt As DataTable = Run("Replace Text", "Plate.SLDDRW", "Frame.SLDDRW", "Plate.SLDPRT")
        Assert.AreEqual("Plate.SLDDRW;Plate.SLDDRW;Plate.SLDDRW;Frame.SLDDRW;Plate.SLDPRT;", Column(dt, "Path and File Name"))
        Assert.AreEqual("Read OK.;Read OK.;Read OK.;Read OK.;Not a drawing file type.;", Column(dt, "Status"))
        ' A note split by ~ is matched piece by piece. Old Text holds only the matching piece, so
        ' "plate~ length" shows "plate" and is saved as "PANEL~ length".
        Assert.AreEqual("Part PLATE rev A;plate;Plate sheet 2;plate;;", Column(dt, "Old Text"))
        Assert.AreEqual("Part PANEL rev A;PANEL;PANEL sheet 2;PANEL;;", Column(dt, "New Text"))
        ' Preview writes nothing back to the drawings.
        Assert.IsFalse(Body("Plate.SLDDRW").Contains("PANEL") OrElse Body("Frame.SLDDRW").Contains("PANEL"))
        ReplaceText("plate", False, False, m_oForm.radAllSheets)
        Assert.AreEqual("Replaced.;Replaced.;Replaced.;Replaced.;Not a drawing file type.;", Column(Run("Replace Text", "Plate.SLDDRW", "Frame.SLDDRW", "Plate.SLDPRT"), "Status"))
        StringAssert.Contains("|Part PANEL rev A|", Body("Plate.SLDDRW"))
        StringAssert.Contains("|PANEL~ length|", Body("Plate.SLDDRW"))
        StringAssert.Contains("|PANEL sheet 2|", Body("Plate.SLDDRW"))
        StringAssert.Contains("|Frame~PANEL|", Body("Frame.SLDDRW"))
    End Sub

    <Test>
    Public Sub ExportFlatPattern_EachConfigurationToDwgAndDxfWithSuffixes_NoFileForOtherParts()
        m_oForm.chkExportFlatPatternDWG.Checked = True
        m_oForm.chkExportFlatPatternDXF.Checked = True
        m_oForm.chkConfigNameSufix.Checked = True
        m_oForm.chkAddSheetmetalThicknessSufix.Checked = True
        m_oForm.chkRemoveBendLines.Checked = True
        m_oForm.radExportFlatPatternUseFolder.Checked = True
        m_oForm.txtExportFlatPatternUseFolder.Text = m_sDir & "out/"
        Dim dt As DataTable = Run("Export Flat Pattern", "Plate.SLDPRT", "Block.SLDPRT", "Unit.SLDASM")
        ' Block, which has no Thickness line, gets Error!, and the assembly is refused by its
        ' type.
        Assert.AreEqual("Exported OK.;Error!;Not a part or drawing file type.;", Column(dt, "Status"))
        ' Two configurations times two formats give four files, named part - configuration -
        ' thickness, where 0.002 m becomes 2mm.
        Assert.AreEqual({"Plate - Default - 2mm.dwg", "Plate - Default - 2mm.dxf", "Plate - Long - 2mm.dwg", "Plate - Long - 2mm.dxf"}, Directory.GetFiles(m_sDir & "out").Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s).ToArray)
        StringAssert.Contains("Format: DXF flat pattern" & vbLf & "Configuration: Long" & vbLf & "Thickness: 0.002" & vbLf & "Bend lines: removed", Body("out/Plate - Long - 2mm.dxf"))
        m_oForm.chkExportFlatPatternDXF.Checked = False
        m_oForm.chkConfigNameSufix.Checked = False
        m_oForm.chkAddSheetmetalThicknessSufix.Checked = False
        m_oForm.chkRemoveBendLines.Checked = False
        m_oForm.radExportFlatPatternUseInitialSolidWorksFileLoc.Checked = True
        ' With the suffixes off, both configurations write Plate.dwg beside the part. The file
        ' holding Long shows that configuration was written last.
        Run("Export Flat Pattern", "Plate.SLDPRT")
        StringAssert.Contains("Configuration: Long" & vbLf & "Thickness: 0.002" & vbLf & "Bend lines: kept", Body("Plate.dwg"))
    End Sub

    <Test>
    Public Sub SaveConfigAsFiles_EachConfigurationAsAPartAndEachCheckedFormat()
        ' Unchecks every format except STEP and STL, since the shared form may hold others from
        ' earlier tests.
        For Each chk As CheckBox In New CheckBox() {m_oForm.chkConfigToACIS, m_oForm.chkConfigToCGR, m_oForm.chkConfigToeDrawing, m_oForm.chkConfigToIGES, m_oForm.chkConfigToJPEG, m_oForm.chkConfigToParasolid, m_oForm.chkProEConfigToProEPart, m_oForm.chkConfigToSTEP, m_oForm.chkConfigToSTL, m_oForm.chkConfigToTif, m_oForm.chkConfigToVRML}
            chk.Checked = (chk Is m_oForm.chkConfigToSTEP OrElse chk Is m_oForm.chkConfigToSTL)
        Next
        m_oForm.chkSaveConfig_PrefixWithFileName.Checked = True
        m_oForm.chkSaveConfig_DeleteDesignTable.Checked = True
        m_oForm.radSaveConfig_UseFolder.Checked = True
        m_oForm.txtSaveConfig_UseFolder.Text = m_sDir & "out"
        Assert.AreEqual("Saved OK.;Not a part file type.;", Column(Run("Save Config. As Files", "Plate.SLDPRT", "Unit.SLDASM"), "Status"))
        ' Each configuration is saved as a part plus each checked format, prefixed with the part's
        ' name: 2 × 3 = 6 files.
        Assert.AreEqual({"Plate_Default.sldprt", "Plate_Default.step", "Plate_Default.stl", "Plate_Long.sldprt", "Plate_Long.step", "Plate_Long.stl"}, Directory.GetFiles(m_sDir & "out").Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s).ToArray)
        ' Each copy keeps only its own configuration and, with Delete Design Table on, no design
        ' table.
        StringAssert.Contains("Format: STEP" & vbLf & "Configuration: Long" & vbLf & "Configurations: Long" & vbLf, Body("out/Plate_Long.step"))
        StringAssert.DoesNotContain("Design table", Body("out/Plate_Long.step"))
        ' This is a regular expression: neither Config=Default nor DesignTable may appear in the
        ' saved Long part.
        StringAssert.DoesNotMatch("Config=Default|DesignTable", Body("out/Plate_Long.sldprt"))
        m_oForm.chkSaveConfig_PrefixWithFileName.Checked = False
        m_oForm.chkSaveConfig_DeleteDesignTable.Checked = False
        m_oForm.radSaveConfig_UseInitialSWFileLoc.Checked = True
        Run("Save Config. As Files", "Plate.SLDPRT")
        ' Without the prefix, the file is named after the configuration alone and lands beside the
        ' part, with the design table kept.
        StringAssert.Contains("Configurations: Default" & vbLf & "Design table: yes", Body("Default.stl"))
    End Sub

    <Test>
    Public Sub SaveConfigAsDrawings_ADrawingPerConfiguration_MissingDrawingStatus()
        m_oForm.chkSaveConfigAsDrawings_PrefixWithFileName.Checked = True
        m_oForm.radSaveConfigAsDrawings_UseFolder.Checked = True
        m_oForm.txtSaveConfigAsDrawings_UseFolder.Text = m_sDir & "out/"
        ' Plate.SLDPRT has Plate.SLDDRW beside it, but Block.SLDPRT has no drawing of its name. A
        ' drawing given as input is refused by its type.
        Assert.AreEqual("Saved OK.;SLDDRW file not found.;Not a part file type.;", Column(Run("Save Config. As Drawings", "Plate.SLDPRT", "Block.SLDPRT", "Plate.SLDDRW"), "Status"))
        ' Each new drawing's views point at its own configuration, while the source drawing keeps
        ' Default.
        StringAssert.Contains("View=Sheet1|Drawing View1|Plate.SLDPRT|Long" & vbLf, Body("out/Plate_Long.SLDDRW"))
        StringAssert.Contains("View=Sheet1|Drawing View1|Plate.SLDPRT|Default" & vbLf, Body("out/Plate_Default.SLDDRW"))
        StringAssert.Contains("|Default" & vbLf, Body("Plate.SLDDRW"))
        m_oForm.chkSaveConfigAsDrawings_PrefixWithFileName.Checked = False
        m_oForm.radSaveConfigAsDrawings_UseInitialSWFileLoc.Checked = True
        Run("Save Config. As Drawings", "Plate.SLDPRT")
        ' Without the prefix, the drawing is named after the configuration and saved beside the
        ' part.
        Assert.IsTrue(File.Exists(m_sDir & "Long.SLDDRW"))
    End Sub

    <Test>
    Public Sub View_CheckedViewsAsJpegAndTifUnderUniqueNames()
        For Each chk As CheckBox In New CheckBox() {m_oForm.chkIso, m_oForm.chkFront, m_oForm.chkTop, m_oForm.chkBottom, m_oForm.chkLeft, m_oForm.chkRight, m_oForm.chkBack}
            ' Only Iso and Back are checked; the rest are cleared because the form is shared.
            chk.Checked = (chk Is m_oForm.chkIso OrElse chk Is m_oForm.chkBack)
        Next
        m_oForm.chkView_JPEG.Checked = True
        m_oForm.chkView_TIF.Checked = True
        m_oForm.radView_UseFolder.Checked = True
        m_oForm.txtView_UseFolder.Text = m_sDir & "out"
        Assert.AreEqual("Saved OK.;Saved OK.;Not a part or assembly file type.;", Column(Run("View", "Plate.SLDPRT", "Unit.SLDASM", "Plate.SLDDRW"), "Status"))
        m_oForm.chkView_TIF.Checked = False
        Run("View", "Plate.SLDPRT")
        ' The second run, JPEG only, finds the names taken and adds _1. Ordinal order puts "."
        ' before "_", so Plate_Back.tif sorts before Plate_Back_1.jpg.
        Assert.AreEqual({"Plate_Back.jpg", "Plate_Back.tif", "Plate_Back_1.jpg", "Plate_Iso.jpg", "Plate_Iso.tif", "Plate_Iso_1.jpg", "Unit_Back.jpg", "Unit_Back.tif", "Unit_Iso.jpg", "Unit_Iso.tif"}, Directory.GetFiles(m_sDir & "out").Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray)
        ' The view name is written with a leading *, as in *Back and *Isometric.
        StringAssert.Contains("Format: TIF" & vbLf & "Configuration: Default" & vbLf & "Configurations: Default, Long" & vbLf & "Design table: yes" & vbLf & "View: *Back", Body("out/Plate_Back.tif"))
        StringAssert.Contains("View: *Isometric", Body("out/Unit_Iso.jpg"))
    End Sub

    <Test>
    Public Sub ListDependents_WithAndWithoutTraversing_ReadOnlyShown()
        m_oForm.chkListDependents_Traverseflag.Checked = False
        ' Notes.txt, which the setup never writes, gets the file-type status.
        Dim dt As DataTable = Run("List Dependents", "Top.SLDASM", "Plate.SLDPRT", "Notes.txt")
        Assert.AreEqual("Top.SLDASM;Plate.SLDPRT;Notes.txt;", Column(dt, "Path and File Name"))
        ' Without traversing, only Top's direct child is listed, and a part with none shows No
        ' dependencies.
        Assert.AreEqual("Unit.SLDASM;No dependencies;;", Column(dt, "Dependency Name"))
        Assert.AreEqual("Read OK.;Read OK.;Not a part, assembly or drawing file type.;", Column(dt, "Status"))
        m_oForm.chkListDependents_Traverseflag.Checked = True
        dt = Run("List Dependents", "Top.SLDASM")
        ' Traversing walks through Unit down to its plate and the bolt in the sub folder; only the
        ' bolt is read-only.
        Assert.AreEqual("Unit.SLDASM;Plate.SLDPRT;sub/Bolt.SLDPRT;", Column(dt, "Dependency File"))
        Assert.AreEqual("FALSE;FALSE;TRUE;", Column(dt, "Read-Only Dependency"))
    End Sub

    <Test>
    Public Sub ListMassProperties_TwelveColumns_HiddenBodiesOnRequest()
        m_oForm.chkIncludeMassPropertiesOfHiddenBodies.Checked = False
        Dim dt As DataTable = Run("List Mass Properties", "Plate.SLDPRT", "Unit.SLDASM", "Plate.SLDDRW")
        Assert.AreEqual("OK.;OK.;Not a part or assembly file type.;", Column(dt, "Status"))
        Assert.AreEqual(15, dt.Columns.Count)
        ' The assembly's 2.5 is the plate's 2 plus the hidden bolt's 0.5. Its center X is (2×0 +
        ' 0.5×1)/2.5 = 0.2.
        Assert.AreEqual("2;2.5;;", Column(dt, "Mass (kg)"))
        Assert.AreEqual("0;0.2;;", Column(dt, "Center Of Mass X (m)"))
        ' Replace(",", ".") keeps the check independent of the culture's decimal separator.
        Assert.AreEqual("0.00025;0.0003;;", Column(dt, "Volume (m^3)").Replace(",", "."))
        Assert.AreEqual("0.2;0.6;;", Column(dt, "momYY (kg*m^2)").Replace(",", "."))
        m_oForm.chkIncludeMassPropertiesOfHiddenBodies.Checked = True
        dt = Run("List Mass Properties", "Plate.SLDPRT")
        Assert.AreEqual("3;", Column(dt, "Mass (kg)"))
        Assert.AreEqual("0.1;", Column(dt, "Center Of Mass X (m)").Replace(",", "."))
    End Sub

    <Test>
    Public Sub ExportBom_TheTableRowsOfAssembliesAndDrawings()
        Dim dt As DataTable = Run("Export BOM", "Unit.SLDASM", "Plate.SLDDRW", "Plate.SLDPRT", "Top.SLDASM")
        ' Each document's first row carries its path and Status. The rows below it hold the BOM's
        ' other lines, with those cells empty.
        Assert.AreEqual("Unit.SLDASM;;;Plate.SLDDRW;;Plate.SLDPRT;Top.SLDASM;", Column(dt, "Path and File Name"))
        ' Top.SLDASM has no Bom lines, so it gets No BOM.
        Assert.AreEqual("Read OK.;;;Read OK.;;Not an assembly or drawing file type.;No BOM.;", Column(dt, "Status"))
        ' BOM columns are named by position, so column 2 holds the part numbers and column 3 the
        ' quantities, each starting with the header row.
        Assert.AreEqual("PART NUMBER;Plate;Bolt;PART NUMBER;Plate;;;", Column(dt, "2"))
        Assert.AreEqual("QTY.;1;1;QTY.;2;;;", Column(dt, "3"))
    End Sub

    <Test>
    Public Sub Visibility_ShowsEachComponent_MakeAllVisibleSaves()
        m_oForm.radVisibility_DisplayVisibility.Checked = True
        Dim dt As DataTable = Run("Visibility", "Top.SLDASM", "Plate.SLDPRT")
        ' Names are indented two spaces per level and joined by / below the top, with the
        ' configuration in angle brackets. The part gets one row with empty cells.
        Assert.AreEqual("  Unit-1 <Default>;    Unit-1/Plate-1 <Long>;    Unit-1/Bolt-1 <Default>;;", Column(dt, "Component <Configuration>"))
        Assert.AreEqual("Visible;Visible;Hidden;;", Column(dt, "Visibility"))
        Assert.AreEqual("Read OK.;Read OK.;Read OK.;Not an assembly file type.;", Column(dt, "Status"))
        ' The refusal is also written to the document's row in the batch's own file table.
        Assert.AreEqual("Not an assembly file type.", Batch(m_oForm).dtFiles.Rows(1)("Status"))
        m_oForm.radVisibility_MakeAllComponentsVisible.Checked = True
        Assert.AreEqual("Visible;Visible;", Column(Run("Visibility", "Unit.SLDASM"), "Visibility"))
        ' Make All Visible saves the assembly, so the bolt's component line now reads |1|0 instead
        ' of |0|0.
        StringAssert.Contains("Component=sub/Bolt.SLDPRT|Default|1|0", Body("Unit.SLDASM"))
    End Sub

    <Test>
    Public Sub Notes_EachDrawingsNotesWithCountBalloonVisibilityAngle()
        Dim dt As DataTable = Run("Notes", "Plate.SLDDRW", "Frame.SLDDRW", "Unit.SLDASM")
        Assert.AreEqual("Plate.SLDDRW;Frame.SLDDRW;Unit.SLDASM;", Column(dt, "Path and File Name"))
        ' A note split by ~ is joined without it and counted as two pieces: Frame~plate gives
        ' Frameplate with a count of 2.
        Assert.AreEqual("Part PLATE rev A;Frameplate;;", Column(dt, "Text"))
        Assert.AreEqual("1;2;;", Column(dt, "Text Count"))
        Assert.AreEqual("False;True;;", Column(dt, "Has Balloon"))
        Assert.AreEqual("True;True;;", Column(dt, "Visible"))
        Assert.AreEqual("0;0.5;;", Column(dt, "Angle").Replace(",", "."))
        Assert.AreEqual("Read OK.;Read OK.;Not a drawing file type.;", Column(dt, "Status"))
        Assert.AreEqual("Not a drawing file type.", Batch(m_oForm).dtFiles.Rows(2)("Status"))
    End Sub

#End Region

#Region "Rules"

    <Test>
    Public Sub ReplaceText_CaseSensitive_ActiveSheetOrTheSheetNumbered()
        ReplaceText("plate", True, True, m_oForm.radActiveSheet)
        ' Case-sensitive on the active sheet, only "plate~ length" among Sheet1's notes matches,
        ' since PLATE differs in case.
        Assert.AreEqual("plate;", Column(Run("Replace Text", "Plate.SLDDRW"), "Old Text"))
        ReplaceText("Plate", True, True, m_oForm.radSpecifySheetNumber)
        m_oForm.txtSpecifySheetNumber.Text = "2"
        ' Sheet number 2 limits the search to Sheet2, whose only note holds Plate.
        Assert.AreEqual("Plate sheet 2;", Column(Run("Replace Text", "Plate.SLDDRW"), "Old Text"))
    End Sub

#End Region

End Class
