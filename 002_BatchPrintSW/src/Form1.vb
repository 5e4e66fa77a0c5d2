' Declares the controls and form-level state of a Windows Forms window built from tab pages, group
' boxes, check boxes, radio buttons, text boxes, a combo box, picture boxes, Base.UserDGV grids, a
' file dialog, a status strip and a timer. Every control field is Friend WithEvents, so methods of
' the class can bind control events with Handles clauses. The Declarations region holds private
' state that these methods share: a settings object, a batch object, two counters, a paper size,
' file-name buffers, a zip helper whose events can also be handled, and values used between
' Excel-driven loads. No field is given a value here, so object and string fields start as Nothing
' and the counters start at zero until some method assigns them.
Imports Base
Imports Base.Global_Variables
Imports System.Threading
Imports Growl.CoreLibrary
Imports Growl.Connector


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' Friend access makes each control reachable from any code in the same assembly, not only this
  ''' form. WithEvents turns the field into a property whose setter detaches Handles-bound handlers
  ''' from the old object and attaches them to the new one, so replacing a control at run time keeps
  ''' its handlers working.
  ''' </summary>
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents btnSelectFiles As System.Windows.Forms.Button
  ''' <summary>
  ''' ShowDialog blocks until the user closes the dialog and returns a DialogResult. FileName and
  ''' FileNames carry a usable selection only when that result is OK, so a cancelled dialog must not
  ''' be treated as an empty choice.
  ''' </summary>
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents chkSaveToIGES As System.Windows.Forms.CheckBox
  Friend WithEvents chkSaveToSTL As System.Windows.Forms.CheckBox
  Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents btnSelectZipFileLocation As System.Windows.Forms.Button
  Friend WithEvents txtZipFileLocation As System.Windows.Forms.TextBox
  Friend WithEvents txtZipFileName As System.Windows.Forms.TextBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  ''' <summary>
  ''' chkExport_ToDWG and chkExport_ToDWG_Scale1To1 are independent check boxes; nothing declared
  ''' here links them, so checking one leaves the other unchanged unless an event handler changes
  ''' it.
  ''' </summary>
  Friend WithEvents chkExport_ToDWG As System.Windows.Forms.CheckBox
  Friend WithEvents chkSaveToSTEP As System.Windows.Forms.CheckBox
  ''' <summary>
  ''' Because this grid is declared WithEvents with the type Base.UserDGV, any event that type
  ''' exposes can be handled in this class through a Handles clause.
  ''' </summary>
  Friend WithEvents UserDGV_DragDrop As Base.UserDGV
  Friend WithEvents UserDGV1_SearchFolders As Base.UserDGV
  Friend WithEvents txtSelectFolderSearchFoldersTab As System.Windows.Forms.TextBox
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents btnDragDrop_ExportToExcel As System.Windows.Forms.Button
  Friend WithEvents btnSearchFolders_ExportToExcel As System.Windows.Forms.Button
  Friend WithEvents chkSaveToCATIA As System.Windows.Forms.CheckBox
  Friend WithEvents chkSaveToeDrawings As System.Windows.Forms.CheckBox
  Friend WithEvents tabFilesSelection_BatchResults As System.Windows.Forms.TabControl
  Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents UserDGV1_BatchResults As Base.UserDGV
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents chkExport_ToDWG_Scale1To1 As System.Windows.Forms.CheckBox
  Friend WithEvents btnOptions As System.Windows.Forms.Button
  ''' <summary>
  ''' A TextBox holds only text, so a count read from here arrives as a string and must be parsed,
  ''' with empty or non-numeric input handled before it is used as a number.
  ''' </summary>
  Friend WithEvents txtFileCountBeforeRestartSW As System.Windows.Forms.TextBox
  Friend WithEvents txtSWPath As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  ''' <summary>
  ''' Radio buttons uncheck each other automatically only when they share the same parent container,
  ''' so which buttons exclude each other depends on where they are placed, not on the order of
  ''' these declarations.
  ''' </summary>
  Friend WithEvents radZipFilesIndividually As System.Windows.Forms.RadioButton
  Friend WithEvents radUseThisName As System.Windows.Forms.RadioButton
  Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
  Friend WithEvents chkConvert_Enable_3D_PDF As System.Windows.Forms.CheckBox
  Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
  Friend WithEvents chkExportFlatPatternDWG As System.Windows.Forms.CheckBox
  Friend WithEvents chkExportFlatPatternDXF As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
  Friend WithEvents btnExportFlatPatternUseFolder As System.Windows.Forms.Button
  Friend WithEvents txtExportFlatPatternUseFolder As System.Windows.Forms.TextBox
  Friend WithEvents radExportFlatPatternUseInitialSolidWorksFileLoc As System.Windows.Forms.RadioButton
  Friend WithEvents radExportFlatPatternUseFolder As System.Windows.Forms.RadioButton
  Friend WithEvents chkRemoveBendLines As System.Windows.Forms.CheckBox
  Friend WithEvents chkAddSheetmetalThicknessSufix As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigNameSufix As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
  Friend WithEvents btnBatchResults_ExportToExcel As System.Windows.Forms.Button
  Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
  Friend WithEvents chkForceRebuild As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents chkSaveConfig_DeleteDesignTable As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
  Friend WithEvents txtSaveConfig2 As System.Windows.Forms.TextBox
  Friend WithEvents chkConfigToTif As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToVRML As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToSTL As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToSTEP As System.Windows.Forms.CheckBox
  Friend WithEvents chkProEConfigToProEPart As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToParasolid As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToJPEG As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToIGES As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToeDrawing As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToCGR As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToACIS As System.Windows.Forms.CheckBox
  Friend WithEvents chkConfigToPart As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
  Friend WithEvents btnSaveConfig_UseFolder As System.Windows.Forms.Button
  Friend WithEvents txtSaveConfig_UseFolder As System.Windows.Forms.TextBox
  Friend WithEvents radSaveConfig_UseInitialSWFileLoc As System.Windows.Forms.RadioButton
  Friend WithEvents radSaveConfig_UseFolder As System.Windows.Forms.RadioButton
  Friend WithEvents chkSaveConfig_PrefixWithFileName As System.Windows.Forms.CheckBox
  Friend WithEvents radReplace_Text__1Pair As System.Windows.Forms.RadioButton
  Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
  Friend WithEvents txtReplace_Text__Note As System.Windows.Forms.TextBox
  Friend WithEvents Label41 As System.Windows.Forms.Label
  Friend WithEvents TabPage21 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
  Friend WithEvents Label43 As System.Windows.Forms.Label
  Friend WithEvents Label44 As System.Windows.Forms.Label
  Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
  Friend WithEvents btnGenerate_Assembly__Select_Source_ExcelFile As System.Windows.Forms.Button
  Friend WithEvents Label42 As System.Windows.Forms.Label
  Friend WithEvents txtGenerate_Assembly__Select_Source_ExcelFile As System.Windows.Forms.TextBox
  Friend WithEvents Label47 As System.Windows.Forms.Label
  ''' <summary>
  ''' Sheet numbers, row numbers and column values typed into text boxes such as this one are
  ''' strings until parsed; a value like "0" or a blank box reaches the code unchanged unless it is
  ''' validated.
  ''' </summary>
  Friend WithEvents txtGenerate_Assembly__SheetNumber As System.Windows.Forms.TextBox
  Friend WithEvents txtGenerate_Assembly__StartAtRow As System.Windows.Forms.TextBox
  Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
  Friend WithEvents lblBarCodes_Error As System.Windows.Forms.Label
  Friend WithEvents picBarCodes As System.Windows.Forms.PictureBox
  Friend WithEvents Label51 As System.Windows.Forms.Label
  Friend WithEvents txtBarCodes_Text_to_encode As System.Windows.Forms.TextBox
  Friend WithEvents BarCodes_CopyToClipboard As System.Windows.Forms.Button
  Friend WithEvents Label50 As System.Windows.Forms.Label
  ''' <summary>
  ''' SelectedIndex is -1 while nothing is selected, so code that reads the chosen barcode type must
  ''' allow for that case.
  ''' </summary>
  Friend WithEvents cboBarCodes_Type As System.Windows.Forms.ComboBox
  Friend WithEvents TabPage23 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
  Friend WithEvents radLoad_List_from_Excel_Auto__Duplicates As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
  Friend WithEvents Label58 As System.Windows.Forms.Label
  Friend WithEvents Label59 As System.Windows.Forms.Label
  Friend WithEvents Label60 As System.Windows.Forms.Label
  Friend WithEvents txtLoad_List_from_Excel_Auto__ReadStartAtRow As System.Windows.Forms.TextBox
  Friend WithEvents txtLoad_List_from_Excel_Auto__ReadLookUpColumn As System.Windows.Forms.TextBox
  Friend WithEvents txtLoad_List_from_Excel_Auto__ReadSheetNumber As System.Windows.Forms.TextBox
  Friend WithEvents btnLoad_List_from_Excel_Auto__Select_Folder As System.Windows.Forms.Button
  Friend WithEvents txtLoad_List_from_Excel_Auto__Select_Folder As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
  Friend WithEvents btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel As System.Windows.Forms.Button
  Friend WithEvents txtLoad_List_from_Excel_Auto__Move_Excel_After As System.Windows.Forms.TextBox
  Friend WithEvents TabPage24 As System.Windows.Forms.TabPage
  Friend WithEvents UserDGV_FileSelection_Dependents As Base.UserDGV
  Friend WithEvents btnFileSelection_List_Dependents As System.Windows.Forms.Button
  Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
  Friend WithEvents Label45 As System.Windows.Forms.Label
  Friend WithEvents HelpAndVersion1 As Base.HelpAndVersion
  ''' <summary>
  ''' A Windows Forms Timer raises Tick on the UI thread and only while Enabled is True, so a Tick
  ''' handler can touch these controls directly. Interval is in milliseconds and defaults to 100
  ''' when not set.
  ''' </summary>
  Friend WithEvents Timer1 As System.Windows.Forms.Timer

  ''' <summary>
  ''' A Const is inlined at every place it is used, so changing it takes effect only after the code
  ''' is rebuilt. Friend makes it visible throughout the assembly.
  ''' </summary>
  Friend Const m_iYearVersion As Integer = 2016
#Region " Declarations "
  ''' <summary>
  ''' Stays Nothing until it is created, so any member access before then raises
  ''' NullReferenceException.
  ''' </summary>
  Private m_cMainFormSettings As clsMainFormSettings

  
  Private m_cBatch As clsBatch
  ''' <summary>
  ''' Both counters start at zero because Integer fields default to zero; nothing here resets them,
  ''' so a second run sees the previous totals unless a method clears them first.
  ''' </summary>
  Private m_lFilesFound As Integer
  Private m_lFilesNotFound As Integer

  ''' <summary>
  ''' Stays Nothing until a paper size is chosen, and reading Width, Height or Kind before then
  ''' raises NullReferenceException.
  ''' </summary>
  Private m_oPaperSize As System.Drawing.Printing.PaperSize

  ''' <summary>
  ''' An array declared without bounds is Nothing, not empty, so reading Length or looping over it
  ''' before assignment raises NullReferenceException. ReDim or an assignment must come first.
  ''' </summary>
  Private m_sAllFileNames() As String
  Private m_sSplicedFileName As String

  ''' <summary>
  ''' Declared WithEvents, so assigning a new clsIonicZip moves any Handles-bound handlers from the
  ''' old instance to the new one, and setting it to Nothing detaches them.
  ''' </summary>
  Private WithEvents m_cIonicZip As clsIonicZip

  Private m_sPartsFromArg As String
  ''' <summary>
  ''' This restart threshold is fixed at build time, unlike txtFileCountBeforeRestartSW, whose text
  ''' the user can change while the form runs.
  ''' </summary>
  Private Const m_iLoad_List_from_Excel_Auto__Restart_SW_After As Integer = 50
  ''' <summary>
  ''' Starts as Nothing, so on the first load there is no earlier file name to compare against.
  ''' </summary>
  Private m_sLoad_List_from_Excel_Auto__Previous_Excel_File As String

#End Region
End Class
