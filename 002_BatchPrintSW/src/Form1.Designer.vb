Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstPlotDevices = New System.Windows.Forms.ListBox()
        Me.chkSaveToTIF = New System.Windows.Forms.CheckBox()
        Me.chkConvert_ToPDF = New System.Windows.Forms.CheckBox()
        Me.chkSaveToJPG = New System.Windows.Forms.CheckBox()
        Me.chkSaveToDXF = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkUseSizeSavedInDoc = New System.Windows.Forms.CheckBox()
        Me.lstMediaSizes = New System.Windows.Forms.ListBox()
        Me.tabFileSelection = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnDragDrop_ExportToExcel = New System.Windows.Forms.Button()
        Me.UserDGV_DragDrop = New Base.UserDGV()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.optDuplicatesYes = New System.Windows.Forms.RadioButton()
        Me.optDuplicatesNo = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.btnSelectFolderListTab = New System.Windows.Forms.Button()
        Me.txtUseFolderListTab = New System.Windows.Forms.TextBox()
        Me.optFileLocationInExcelLoadList = New System.Windows.Forms.RadioButton()
        Me.optUseFolderLoadList = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtReadStartAtRow = New System.Windows.Forms.TextBox()
        Me.txtReadLookUpColumn = New System.Windows.Forms.TextBox()
        Me.txtReadSheetNumber = New System.Windows.Forms.TextBox()
        Me.btnSelectExcelFile = New System.Windows.Forms.Button()
        Me.txtReadDataFromFile = New System.Windows.Forms.TextBox()
        Me.TabPage23 = New System.Windows.Forms.TabPage()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.radLoad_List_from_Excel_Auto__Duplicates = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow = New System.Windows.Forms.TextBox()
        Me.txtLoad_List_from_Excel_Auto__ReadLookUpColumn = New System.Windows.Forms.TextBox()
        Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber = New System.Windows.Forms.TextBox()
        Me.btnLoad_List_from_Excel_Auto__Select_Folder = New System.Windows.Forms.Button()
        Me.txtLoad_List_from_Excel_Auto__Select_Folder = New System.Windows.Forms.TextBox()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel = New System.Windows.Forms.Button()
        Me.txtLoad_List_from_Excel_Auto__Move_Excel_After = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnSearchFolders_ExportToExcel = New System.Windows.Forms.Button()
        Me.txtSelectFolderSearchFoldersTab = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSelectFiles = New System.Windows.Forms.Button()
        Me.btnSelectFolderSearchFoldersTab = New System.Windows.Forms.Button()
        Me.chkUseSubFolders = New System.Windows.Forms.CheckBox()
        Me.UserDGV1_SearchFolders = New Base.UserDGV()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkCloseAllFiles = New System.Windows.Forms.CheckBox()
        Me.optProcessAllOpenDoc = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.optProcessActiveDoc = New System.Windows.Forms.RadioButton()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btnFileSelection_List_Dependents = New System.Windows.Forms.Button()
        Me.UserDGV_FileSelection_Dependents = New Base.UserDGV()
        Me.grpDrawing_Orientation = New System.Windows.Forms.GroupBox()
        Me.rad90Degrees = New System.Windows.Forms.RadioButton()
        Me.radAutoSelectOrientation = New System.Windows.Forms.RadioButton()
        Me.rad0Degrees = New System.Windows.Forms.RadioButton()
        Me.btnStartBatch = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpNumber_of_Copies = New System.Windows.Forms.GroupBox()
        Me.txtNumberCopies = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.btnr = New System.Windows.Forms.Button()
        Me.chkScaleToFit = New System.Windows.Forms.CheckBox()
        Me.grpScale = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtScale = New System.Windows.Forms.TextBox()
        Me.grpSheetOptions = New System.Windows.Forms.GroupBox()
        Me.txtSpecifySheetNumber = New System.Windows.Forms.TextBox()
        Me.radSpecifySheetNumber = New System.Windows.Forms.RadioButton()
        Me.radAllSheets = New System.Windows.Forms.RadioButton()
        Me.radActiveSheet = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.btnSelectConvertedFileLocation = New System.Windows.Forms.Button()
        Me.txtConvertedFileLocation = New System.Windows.Forms.TextBox()
        Me.radUseInitialFileLocationConvertion = New System.Windows.Forms.RadioButton()
        Me.radUseFolderConvertion = New System.Windows.Forms.RadioButton()
        Me.tabAction = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.chkUse_Spooler = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkExport_ToDWG = New System.Windows.Forms.CheckBox()
        Me.chkExport_ToDWG_Scale1To1 = New System.Windows.Forms.CheckBox()
        Me.chkSaveToIGES = New System.Windows.Forms.CheckBox()
        Me.chkSaveToSTEP = New System.Windows.Forms.CheckBox()
        Me.chkSaveToSTL = New System.Windows.Forms.CheckBox()
        Me.chkSaveToCATIA = New System.Windows.Forms.CheckBox()
        Me.chkSaveToeDrawings = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtConvert_SaveSheetsToIndividualPDF = New System.Windows.Forms.TextBox()
        Me.chkConvert_SaveSheetsToIndividualPDF = New System.Windows.Forms.CheckBox()
        Me.chkConvert_Enable_3D_PDF = New System.Windows.Forms.CheckBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.radZipFilesIndividually = New System.Windows.Forms.RadioButton()
        Me.radUseThisName = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtZipFileName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSelectZipFileLocation = New System.Windows.Forms.Button()
        Me.txtZipFileLocation = New System.Windows.Forms.TextBox()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.grpReplace_Text__Multiple_Pairs = New System.Windows.Forms.GroupBox()
        Me.btnReplace_Text__Select_Source_ExcelFile = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtReplace_Text__Select_Source_ExcelFile = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtReplace_Text__SheetNumber = New System.Windows.Forms.TextBox()
        Me.txtReplace_Text__ReplaceTextColumn = New System.Windows.Forms.TextBox()
        Me.txtReplace_Text__StartAtRow = New System.Windows.Forms.TextBox()
        Me.txtReplace_Text__FindTextColumn = New System.Windows.Forms.TextBox()
        Me.grpReplace_Text__1Pair = New System.Windows.Forms.GroupBox()
        Me.txtReplaceText = New System.Windows.Forms.TextBox()
        Me.txtFindText = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.radReplace_Text__Multiple_Pairs = New System.Windows.Forms.RadioButton()
        Me.radReplace_Text__1Pair = New System.Windows.Forms.RadioButton()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.txtReplace_Text__Note = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.radReplace_Text__Preview = New System.Windows.Forms.RadioButton()
        Me.radReplace_Text__Replace = New System.Windows.Forms.RadioButton()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.chkReplace_Text__CaseSensitive = New System.Windows.Forms.CheckBox()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.chkRemoveBendLines = New System.Windows.Forms.CheckBox()
        Me.chkConfigNameSufix = New System.Windows.Forms.CheckBox()
        Me.chkAddSheetmetalThicknessSufix = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.chkExportFlatPatternDWG = New System.Windows.Forms.CheckBox()
        Me.chkExportFlatPatternDXF = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.btnExportFlatPatternUseFolder = New System.Windows.Forms.Button()
        Me.txtExportFlatPatternUseFolder = New System.Windows.Forms.TextBox()
        Me.radExportFlatPatternUseInitialSolidWorksFileLoc = New System.Windows.Forms.RadioButton()
        Me.radExportFlatPatternUseFolder = New System.Windows.Forms.RadioButton()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.btnSaveConfig_UseFolder = New System.Windows.Forms.Button()
        Me.txtSaveConfig_UseFolder = New System.Windows.Forms.TextBox()
        Me.radSaveConfig_UseInitialSWFileLoc = New System.Windows.Forms.RadioButton()
        Me.radSaveConfig_UseFolder = New System.Windows.Forms.RadioButton()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.txtSaveConfig2 = New System.Windows.Forms.TextBox()
        Me.chkSaveConfig_DeleteDesignTable = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkSaveConfig_PrefixWithFileName = New System.Windows.Forms.CheckBox()
        Me.chkConfigToTif = New System.Windows.Forms.CheckBox()
        Me.chkConfigToVRML = New System.Windows.Forms.CheckBox()
        Me.chkConfigToSTL = New System.Windows.Forms.CheckBox()
        Me.chkConfigToSTEP = New System.Windows.Forms.CheckBox()
        Me.chkProEConfigToProEPart = New System.Windows.Forms.CheckBox()
        Me.chkConfigToParasolid = New System.Windows.Forms.CheckBox()
        Me.chkConfigToJPEG = New System.Windows.Forms.CheckBox()
        Me.chkConfigToIGES = New System.Windows.Forms.CheckBox()
        Me.chkConfigToeDrawing = New System.Windows.Forms.CheckBox()
        Me.chkConfigToCGR = New System.Windows.Forms.CheckBox()
        Me.chkConfigToACIS = New System.Windows.Forms.CheckBox()
        Me.chkConfigToPart = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.btnSaveConfigAsDrawings_UseFolder = New System.Windows.Forms.Button()
        Me.txtSaveConfigAsDrawings_UseFolder = New System.Windows.Forms.TextBox()
        Me.radSaveConfigAsDrawings_UseInitialSWFileLoc = New System.Windows.Forms.RadioButton()
        Me.radSaveConfigAsDrawings_UseFolder = New System.Windows.Forms.RadioButton()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkSaveConfigAsDrawings_PrefixWithFileName = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.chkIso = New System.Windows.Forms.CheckBox()
        Me.chkBack = New System.Windows.Forms.CheckBox()
        Me.chkRight = New System.Windows.Forms.CheckBox()
        Me.chkLeft = New System.Windows.Forms.CheckBox()
        Me.chkBottom = New System.Windows.Forms.CheckBox()
        Me.chkTop = New System.Windows.Forms.CheckBox()
        Me.chkFront = New System.Windows.Forms.CheckBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.chkView_JPEG = New System.Windows.Forms.CheckBox()
        Me.chkView_TIF = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.btnView_UseFolder = New System.Windows.Forms.Button()
        Me.txtView_UseFolder = New System.Windows.Forms.TextBox()
        Me.radView_UseInitialSWFileLoc = New System.Windows.Forms.RadioButton()
        Me.radView_UseFolder = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkListDependents_Traverseflag = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.chkIncludeMassPropertiesOfHiddenBodies = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.ListBoxTempBOM = New System.Windows.Forms.ListBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.chkBOM_Generic_Part_Number = New System.Windows.Forms.CheckBox()
        Me.chkBOM_Hidden_Components = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.radBOM_CurrentConfiguration = New System.Windows.Forms.RadioButton()
        Me.radBOM_AllConfigurations = New System.Windows.Forms.RadioButton()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage18 = New System.Windows.Forms.TabPage()
        Me.radVisibility_DisplayVisibility = New System.Windows.Forms.RadioButton()
        Me.radVisibility_MakeAllComponentsVisible = New System.Windows.Forms.RadioButton()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage19 = New System.Windows.Forms.TabPage()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage21 = New System.Windows.Forms.TabPage()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.btnGenerate_Assembly__Select_Source_ExcelFile = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtGenerate_Assembly__Select_Source_ExcelFile = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtGenerate_Assembly__SheetNumber = New System.Windows.Forms.TextBox()
        Me.txtGenerate_Assembly__StartAtRow = New System.Windows.Forms.TextBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.lblBarCodes_Error = New System.Windows.Forms.Label()
        Me.picBarCodes = New System.Windows.Forms.PictureBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtBarCodes_Text_to_encode = New System.Windows.Forms.TextBox()
        Me.BarCodes_CopyToClipboard = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cboBarCodes_Type = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblHide1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblHide3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHide2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabFilesSelection_BatchResults = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.btnBatchResults_ExportToExcel = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.UserDGV1_BatchResults = New Base.UserDGV()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.txtFileCountBeforeRestartSW = New System.Windows.Forms.TextBox()
        Me.txtSWPath = New System.Windows.Forms.TextBox()
        Me.chkForceRebuild = New System.Windows.Forms.CheckBox()
        Me.HelpAndVersion1 = New Base.HelpAndVersion()
        Me.LogButton1 = New Base.LogButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabFileSelection.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage23.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.grpDrawing_Orientation.SuspendLayout()
        Me.grpNumber_of_Copies.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpScale.SuspendLayout()
        Me.grpSheetOptions.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.tabAction.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.grpReplace_Text__Multiple_Pairs.SuspendLayout()
        Me.grpReplace_Text__1Pair.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        CType(Me.picBarCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.tabFilesSelection_BatchResults.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstPlotDevices)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 186)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Print Devices"
        '
        'lstPlotDevices
        '
        Me.lstPlotDevices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstPlotDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPlotDevices.FormattingEnabled = True
        Me.lstPlotDevices.Location = New System.Drawing.Point(6, 17)
        Me.lstPlotDevices.Name = "lstPlotDevices"
        Me.lstPlotDevices.Size = New System.Drawing.Size(338, 160)
        Me.lstPlotDevices.TabIndex = 0
        '
        'chkSaveToTIF
        '
        Me.chkSaveToTIF.AutoSize = True
        Me.chkSaveToTIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToTIF.Location = New System.Drawing.Point(494, 69)
        Me.chkSaveToTIF.Name = "chkSaveToTIF"
        Me.chkSaveToTIF.Size = New System.Drawing.Size(94, 17)
        Me.chkSaveToTIF.TabIndex = 25
        Me.chkSaveToTIF.Text = "Convert to TIF"
        Me.chkSaveToTIF.UseVisualStyleBackColor = True
        '
        'chkConvert_ToPDF
        '
        Me.chkConvert_ToPDF.AutoSize = True
        Me.chkConvert_ToPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConvert_ToPDF.Location = New System.Drawing.Point(10, 16)
        Me.chkConvert_ToPDF.Name = "chkConvert_ToPDF"
        Me.chkConvert_ToPDF.Size = New System.Drawing.Size(99, 17)
        Me.chkConvert_ToPDF.TabIndex = 24
        Me.chkConvert_ToPDF.Text = "Convert to PDF"
        Me.chkConvert_ToPDF.UseVisualStyleBackColor = True
        '
        'chkSaveToJPG
        '
        Me.chkSaveToJPG.AutoSize = True
        Me.chkSaveToJPG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToJPG.Location = New System.Drawing.Point(16, 69)
        Me.chkSaveToJPG.Name = "chkSaveToJPG"
        Me.chkSaveToJPG.Size = New System.Drawing.Size(98, 17)
        Me.chkSaveToJPG.TabIndex = 25
        Me.chkSaveToJPG.Text = "Convert to JPG"
        Me.chkSaveToJPG.UseVisualStyleBackColor = True
        '
        'chkSaveToDXF
        '
        Me.chkSaveToDXF.AutoSize = True
        Me.chkSaveToDXF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToDXF.Location = New System.Drawing.Point(171, 46)
        Me.chkSaveToDXF.Name = "chkSaveToDXF"
        Me.chkSaveToDXF.Size = New System.Drawing.Size(99, 17)
        Me.chkSaveToDXF.TabIndex = 25
        Me.chkSaveToDXF.Text = "Convert to DXF"
        Me.chkSaveToDXF.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkUseSizeSavedInDoc)
        Me.GroupBox3.Controls.Add(Me.lstMediaSizes)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(362, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(251, 186)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Media Sizes"
        '
        'chkUseSizeSavedInDoc
        '
        Me.chkUseSizeSavedInDoc.AutoSize = True
        Me.chkUseSizeSavedInDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSizeSavedInDoc.Location = New System.Drawing.Point(6, 19)
        Me.chkUseSizeSavedInDoc.Name = "chkUseSizeSavedInDoc"
        Me.chkUseSizeSavedInDoc.Size = New System.Drawing.Size(159, 17)
        Me.chkUseSizeSavedInDoc.TabIndex = 23
        Me.chkUseSizeSavedInDoc.Text = "Use size saved in document"
        Me.chkUseSizeSavedInDoc.UseVisualStyleBackColor = True
        '
        'lstMediaSizes
        '
        Me.lstMediaSizes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstMediaSizes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMediaSizes.FormattingEnabled = True
        Me.lstMediaSizes.Location = New System.Drawing.Point(6, 43)
        Me.lstMediaSizes.Name = "lstMediaSizes"
        Me.lstMediaSizes.Size = New System.Drawing.Size(239, 134)
        Me.lstMediaSizes.TabIndex = 1
        '
        'tabFileSelection
        '
        Me.tabFileSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabFileSelection.Controls.Add(Me.TabPage1)
        Me.tabFileSelection.Controls.Add(Me.TabPage2)
        Me.tabFileSelection.Controls.Add(Me.TabPage23)
        Me.tabFileSelection.Controls.Add(Me.TabPage3)
        Me.tabFileSelection.Controls.Add(Me.TabPage4)
        Me.tabFileSelection.Controls.Add(Me.TabPage5)
        Me.tabFileSelection.Controls.Add(Me.TabPage24)
        Me.tabFileSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabFileSelection.Location = New System.Drawing.Point(6, 6)
        Me.tabFileSelection.Name = "tabFileSelection"
        Me.tabFileSelection.SelectedIndex = 0
        Me.tabFileSelection.Size = New System.Drawing.Size(855, 255)
        Me.tabFileSelection.TabIndex = 0
        Me.tabFileSelection.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnPaste)
        Me.TabPage1.Controls.Add(Me.btnDragDrop_ExportToExcel)
        Me.TabPage1.Controls.Add(Me.UserDGV_DragDrop)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(847, 229)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Drag and Drop"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPaste.FlatAppearance.BorderSize = 0
        Me.btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaste.Location = New System.Drawing.Point(270, 202)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(108, 19)
        Me.btnPaste.TabIndex = 45
        Me.btnPaste.Text = "Paste from clipboard"
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'btnDragDrop_ExportToExcel
        '
        Me.btnDragDrop_ExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDragDrop_ExportToExcel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDragDrop_ExportToExcel.Location = New System.Drawing.Point(581, 202)
        Me.btnDragDrop_ExportToExcel.Name = "btnDragDrop_ExportToExcel"
        Me.btnDragDrop_ExportToExcel.Size = New System.Drawing.Size(108, 19)
        Me.btnDragDrop_ExportToExcel.TabIndex = 44
        Me.btnDragDrop_ExportToExcel.Text = "Export to Excel"
        Me.btnDragDrop_ExportToExcel.UseVisualStyleBackColor = True
        '
        'UserDGV_DragDrop
        '
        Me.UserDGV_DragDrop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserDGV_DragDrop.Location = New System.Drawing.Point(6, 6)
        Me.UserDGV_DragDrop.Name = "UserDGV_DragDrop"
        Me.UserDGV_DragDrop.Size = New System.Drawing.Size(835, 217)
        Me.UserDGV_DragDrop.TabIndex = 27
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(847, 229)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Load List from Excel"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBox11)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.txtReadStartAtRow)
        Me.GroupBox9.Controls.Add(Me.txtReadLookUpColumn)
        Me.GroupBox9.Controls.Add(Me.txtReadSheetNumber)
        Me.GroupBox9.Controls.Add(Me.btnSelectExcelFile)
        Me.GroupBox9.Controls.Add(Me.txtReadDataFromFile)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(834, 215)
        Me.GroupBox9.TabIndex = 19
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Load Document List from Excel File:"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.optDuplicatesYes)
        Me.GroupBox11.Controls.Add(Me.optDuplicatesNo)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(445, 71)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(103, 39)
        Me.GroupBox11.TabIndex = 21
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Print Duplicates:"
        '
        'optDuplicatesYes
        '
        Me.optDuplicatesYes.AutoSize = True
        Me.optDuplicatesYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDuplicatesYes.Location = New System.Drawing.Point(13, 17)
        Me.optDuplicatesYes.Name = "optDuplicatesYes"
        Me.optDuplicatesYes.Size = New System.Drawing.Size(43, 17)
        Me.optDuplicatesYes.TabIndex = 21
        Me.optDuplicatesYes.Text = "Yes"
        Me.optDuplicatesYes.UseVisualStyleBackColor = True
        '
        'optDuplicatesNo
        '
        Me.optDuplicatesNo.AutoSize = True
        Me.optDuplicatesNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDuplicatesNo.Location = New System.Drawing.Point(62, 17)
        Me.optDuplicatesNo.Name = "optDuplicatesNo"
        Me.optDuplicatesNo.Size = New System.Drawing.Size(39, 17)
        Me.optDuplicatesNo.TabIndex = 22
        Me.optDuplicatesNo.Text = "No"
        Me.optDuplicatesNo.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnSelectFolderListTab)
        Me.GroupBox10.Controls.Add(Me.txtUseFolderListTab)
        Me.GroupBox10.Controls.Add(Me.optFileLocationInExcelLoadList)
        Me.GroupBox10.Controls.Add(Me.optUseFolderLoadList)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(6, 122)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(824, 87)
        Me.GroupBox10.TabIndex = 16
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "SolidWorks document location"
        '
        'btnSelectFolderListTab
        '
        Me.btnSelectFolderListTab.Location = New System.Drawing.Point(713, 56)
        Me.btnSelectFolderListTab.Name = "btnSelectFolderListTab"
        Me.btnSelectFolderListTab.Size = New System.Drawing.Size(108, 23)
        Me.btnSelectFolderListTab.TabIndex = 21
        Me.btnSelectFolderListTab.Text = "Select folder"
        Me.btnSelectFolderListTab.UseVisualStyleBackColor = True
        '
        'txtUseFolderListTab
        '
        Me.txtUseFolderListTab.Enabled = False
        Me.txtUseFolderListTab.Location = New System.Drawing.Point(93, 58)
        Me.txtUseFolderListTab.Name = "txtUseFolderListTab"
        Me.txtUseFolderListTab.Size = New System.Drawing.Size(610, 20)
        Me.txtUseFolderListTab.TabIndex = 23
        '
        'optFileLocationInExcelLoadList
        '
        Me.optFileLocationInExcelLoadList.AutoSize = True
        Me.optFileLocationInExcelLoadList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFileLocationInExcelLoadList.Location = New System.Drawing.Point(11, 26)
        Me.optFileLocationInExcelLoadList.Name = "optFileLocationInExcelLoadList"
        Me.optFileLocationInExcelLoadList.Size = New System.Drawing.Size(302, 17)
        Me.optFileLocationInExcelLoadList.TabIndex = 21
        Me.optFileLocationInExcelLoadList.Text = "Document locations are specified in the selected Excel file."
        Me.optFileLocationInExcelLoadList.UseVisualStyleBackColor = True
        '
        'optUseFolderLoadList
        '
        Me.optUseFolderLoadList.AutoSize = True
        Me.optUseFolderLoadList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUseFolderLoadList.Location = New System.Drawing.Point(11, 61)
        Me.optUseFolderLoadList.Name = "optUseFolderLoadList"
        Me.optUseFolderLoadList.Size = New System.Drawing.Size(76, 17)
        Me.optUseFolderLoadList.TabIndex = 22
        Me.optUseFolderLoadList.Text = "Use folder:"
        Me.optUseFolderLoadList.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(227, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Start at Row:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "From Column:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Sheet Number:"
        '
        'txtReadStartAtRow
        '
        Me.txtReadStartAtRow.Location = New System.Drawing.Point(248, 68)
        Me.txtReadStartAtRow.Name = "txtReadStartAtRow"
        Me.txtReadStartAtRow.Size = New System.Drawing.Size(27, 20)
        Me.txtReadStartAtRow.TabIndex = 19
        Me.txtReadStartAtRow.Text = "1"
        '
        'txtReadLookUpColumn
        '
        Me.txtReadLookUpColumn.Location = New System.Drawing.Point(140, 68)
        Me.txtReadLookUpColumn.Name = "txtReadLookUpColumn"
        Me.txtReadLookUpColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtReadLookUpColumn.TabIndex = 19
        '
        'txtReadSheetNumber
        '
        Me.txtReadSheetNumber.Location = New System.Drawing.Point(34, 68)
        Me.txtReadSheetNumber.Name = "txtReadSheetNumber"
        Me.txtReadSheetNumber.Size = New System.Drawing.Size(27, 20)
        Me.txtReadSheetNumber.TabIndex = 19
        Me.txtReadSheetNumber.Text = "1"
        '
        'btnSelectExcelFile
        '
        Me.btnSelectExcelFile.Location = New System.Drawing.Point(719, 25)
        Me.btnSelectExcelFile.Name = "btnSelectExcelFile"
        Me.btnSelectExcelFile.Size = New System.Drawing.Size(108, 23)
        Me.btnSelectExcelFile.TabIndex = 18
        Me.btnSelectExcelFile.Text = "Select Excel File"
        Me.btnSelectExcelFile.UseVisualStyleBackColor = True
        '
        'txtReadDataFromFile
        '
        Me.txtReadDataFromFile.Location = New System.Drawing.Point(10, 27)
        Me.txtReadDataFromFile.Name = "txtReadDataFromFile"
        Me.txtReadDataFromFile.Size = New System.Drawing.Size(694, 20)
        Me.txtReadDataFromFile.TabIndex = 17
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.GroupBox35)
        Me.TabPage23.Controls.Add(Me.GroupBox37)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage23.Size = New System.Drawing.Size(847, 229)
        Me.TabPage23.TabIndex = 5
        Me.TabPage23.Text = "Load List from Excel Auto"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox35.Controls.Add(Me.GroupBox36)
        Me.GroupBox35.Controls.Add(Me.Label58)
        Me.GroupBox35.Controls.Add(Me.Label59)
        Me.GroupBox35.Controls.Add(Me.Label60)
        Me.GroupBox35.Controls.Add(Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow)
        Me.GroupBox35.Controls.Add(Me.txtLoad_List_from_Excel_Auto__ReadLookUpColumn)
        Me.GroupBox35.Controls.Add(Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber)
        Me.GroupBox35.Controls.Add(Me.btnLoad_List_from_Excel_Auto__Select_Folder)
        Me.GroupBox35.Controls.Add(Me.txtLoad_List_from_Excel_Auto__Select_Folder)
        Me.GroupBox35.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(836, 96)
        Me.GroupBox35.TabIndex = 24
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Automatically Load Drawing Lists from Excel Files Located in Folder:"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.radLoad_List_from_Excel_Auto__Duplicates)
        Me.GroupBox36.Controls.Add(Me.RadioButton2)
        Me.GroupBox36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox36.Location = New System.Drawing.Point(445, 52)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(103, 39)
        Me.GroupBox36.TabIndex = 22
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Print Duplicates:"
        '
        'radLoad_List_from_Excel_Auto__Duplicates
        '
        Me.radLoad_List_from_Excel_Auto__Duplicates.AutoSize = True
        Me.radLoad_List_from_Excel_Auto__Duplicates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLoad_List_from_Excel_Auto__Duplicates.Location = New System.Drawing.Point(9, 17)
        Me.radLoad_List_from_Excel_Auto__Duplicates.Name = "radLoad_List_from_Excel_Auto__Duplicates"
        Me.radLoad_List_from_Excel_Auto__Duplicates.Size = New System.Drawing.Size(43, 17)
        Me.radLoad_List_from_Excel_Auto__Duplicates.TabIndex = 21
        Me.radLoad_List_from_Excel_Auto__Duplicates.Text = "Yes"
        Me.radLoad_List_from_Excel_Auto__Duplicates.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(58, 17)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton2.TabIndex = 22
        Me.RadioButton2.Text = "No"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(228, 50)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(69, 13)
        Me.Label58.TabIndex = 20
        Me.Label58.Text = "Start at Row:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(118, 50)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(71, 13)
        Me.Label59.TabIndex = 20
        Me.Label59.Text = "From Column:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(11, 50)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(78, 13)
        Me.Label60.TabIndex = 20
        Me.Label60.Text = "Sheet Number:"
        '
        'txtLoad_List_from_Excel_Auto__ReadStartAtRow
        '
        Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow.Location = New System.Drawing.Point(249, 68)
        Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow.Name = "txtLoad_List_from_Excel_Auto__ReadStartAtRow"
        Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow.Size = New System.Drawing.Size(27, 20)
        Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow.TabIndex = 19
        Me.txtLoad_List_from_Excel_Auto__ReadStartAtRow.Text = "1"
        '
        'txtLoad_List_from_Excel_Auto__ReadLookUpColumn
        '
        Me.txtLoad_List_from_Excel_Auto__ReadLookUpColumn.Location = New System.Drawing.Point(141, 68)
        Me.txtLoad_List_from_Excel_Auto__ReadLookUpColumn.Name = "txtLoad_List_from_Excel_Auto__ReadLookUpColumn"
        Me.txtLoad_List_from_Excel_Auto__ReadLookUpColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtLoad_List_from_Excel_Auto__ReadLookUpColumn.TabIndex = 19
        '
        'txtLoad_List_from_Excel_Auto__ReadSheetNumber
        '
        Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber.Location = New System.Drawing.Point(35, 68)
        Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber.Name = "txtLoad_List_from_Excel_Auto__ReadSheetNumber"
        Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber.Size = New System.Drawing.Size(27, 20)
        Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber.TabIndex = 19
        Me.txtLoad_List_from_Excel_Auto__ReadSheetNumber.Text = "1"
        '
        'btnLoad_List_from_Excel_Auto__Select_Folder
        '
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.Location = New System.Drawing.Point(716, 25)
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.Name = "btnLoad_List_from_Excel_Auto__Select_Folder"
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.Size = New System.Drawing.Size(108, 23)
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.TabIndex = 18
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.Text = "Select Folder"
        Me.btnLoad_List_from_Excel_Auto__Select_Folder.UseVisualStyleBackColor = True
        '
        'txtLoad_List_from_Excel_Auto__Select_Folder
        '
        Me.txtLoad_List_from_Excel_Auto__Select_Folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLoad_List_from_Excel_Auto__Select_Folder.Location = New System.Drawing.Point(11, 27)
        Me.txtLoad_List_from_Excel_Auto__Select_Folder.Name = "txtLoad_List_from_Excel_Auto__Select_Folder"
        Me.txtLoad_List_from_Excel_Auto__Select_Folder.Size = New System.Drawing.Size(699, 20)
        Me.txtLoad_List_from_Excel_Auto__Select_Folder.TabIndex = 17
        '
        'GroupBox37
        '
        Me.GroupBox37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox37.Controls.Add(Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel)
        Me.GroupBox37.Controls.Add(Me.txtLoad_List_from_Excel_Auto__Move_Excel_After)
        Me.GroupBox37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox37.Location = New System.Drawing.Point(6, 130)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(836, 63)
        Me.GroupBox37.TabIndex = 23
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Move the Excel Files After Printing the Drawings to Folder:"
        '
        'btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel
        '
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.Location = New System.Drawing.Point(716, 23)
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.Name = "btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel"
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.Size = New System.Drawing.Size(108, 23)
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.TabIndex = 21
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.Text = "Select folder"
        Me.btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.UseVisualStyleBackColor = True
        '
        'txtLoad_List_from_Excel_Auto__Move_Excel_After
        '
        Me.txtLoad_List_from_Excel_Auto__Move_Excel_After.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLoad_List_from_Excel_Auto__Move_Excel_After.Location = New System.Drawing.Point(11, 25)
        Me.txtLoad_List_from_Excel_Auto__Move_Excel_After.Name = "txtLoad_List_from_Excel_Auto__Move_Excel_After"
        Me.txtLoad_List_from_Excel_Auto__Move_Excel_After.Size = New System.Drawing.Size(699, 20)
        Me.txtLoad_List_from_Excel_Auto__Move_Excel_After.TabIndex = 23
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnSearchFolders_ExportToExcel)
        Me.TabPage3.Controls.Add(Me.txtSelectFolderSearchFoldersTab)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.btnSelectFiles)
        Me.TabPage3.Controls.Add(Me.btnSelectFolderSearchFoldersTab)
        Me.TabPage3.Controls.Add(Me.chkUseSubFolders)
        Me.TabPage3.Controls.Add(Me.UserDGV1_SearchFolders)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(847, 229)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Search Folder"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnSearchFolders_ExportToExcel
        '
        Me.btnSearchFolders_ExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchFolders_ExportToExcel.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchFolders_ExportToExcel.Location = New System.Drawing.Point(581, 202)
        Me.btnSearchFolders_ExportToExcel.Name = "btnSearchFolders_ExportToExcel"
        Me.btnSearchFolders_ExportToExcel.Size = New System.Drawing.Size(108, 19)
        Me.btnSearchFolders_ExportToExcel.TabIndex = 44
        Me.btnSearchFolders_ExportToExcel.Text = "Export to Excel"
        Me.btnSearchFolders_ExportToExcel.UseVisualStyleBackColor = True
        '
        'txtSelectFolderSearchFoldersTab
        '
        Me.txtSelectFolderSearchFoldersTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSelectFolderSearchFoldersTab.Location = New System.Drawing.Point(306, 7)
        Me.txtSelectFolderSearchFoldersTab.Name = "txtSelectFolderSearchFoldersTab"
        Me.txtSelectFolderSearchFoldersTab.Size = New System.Drawing.Size(25, 20)
        Me.txtSelectFolderSearchFoldersTab.TabIndex = 31
        Me.txtSelectFolderSearchFoldersTab.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSelectFolderSearchFoldersTab.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(111, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "or"
        '
        'btnSelectFiles
        '
        Me.btnSelectFiles.Location = New System.Drawing.Point(6, 6)
        Me.btnSelectFiles.Name = "btnSelectFiles"
        Me.btnSelectFiles.Size = New System.Drawing.Size(92, 23)
        Me.btnSelectFiles.TabIndex = 36
        Me.btnSelectFiles.Text = "Select files"
        Me.btnSelectFiles.UseVisualStyleBackColor = True
        '
        'btnSelectFolderSearchFoldersTab
        '
        Me.btnSelectFolderSearchFoldersTab.Location = New System.Drawing.Point(138, 6)
        Me.btnSelectFolderSearchFoldersTab.Name = "btnSelectFolderSearchFoldersTab"
        Me.btnSelectFolderSearchFoldersTab.Size = New System.Drawing.Size(92, 23)
        Me.btnSelectFolderSearchFoldersTab.TabIndex = 17
        Me.btnSelectFolderSearchFoldersTab.Text = "Select Folder"
        Me.btnSelectFolderSearchFoldersTab.UseVisualStyleBackColor = True
        '
        'chkUseSubFolders
        '
        Me.chkUseSubFolders.AutoSize = True
        Me.chkUseSubFolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSubFolders.Location = New System.Drawing.Point(239, 10)
        Me.chkUseSubFolders.Name = "chkUseSubFolders"
        Me.chkUseSubFolders.Size = New System.Drawing.Size(114, 17)
        Me.chkUseSubFolders.TabIndex = 6
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
