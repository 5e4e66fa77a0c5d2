' Runs batch jobs over a table of file paths: printing, format conversion, zipping, text
' replacement, flat-pattern export, saving configurations and view images, listing dependents,
' mass properties and notes, bill-of-materials work, component visibility and assembly generation.
' The caller fills dtFiles, with the path in a column named "Path and File Name", sets the option
' properties, then calls one StartBatch method. Most of these methods share one skeleton: add
' "Status" and "Date" columns, bind the results grid to the table, then walk the rows in order,
' opening each document through the inherited SolidWorks helpers, running one operation, writing a
' status text and closing the document again. The status text is also the flag that decides
' whether later steps run for a row. Most row loops poll the form's Exit button caption between
' rows to stop early, and several methods collect detail rows in a cloned table that replaces the
' grid's data source at the end.
Imports Base

Public Class clsBatch
  Inherits clsSW_LateBind

#Region "Objects"

  ''' <summary>
  ''' Declared WithEvents, so a Handles clause in this class could receive the archiver's events.
  ''' StartBatchZip assigns a new instance on each call, and in per-file mode it assigns a new one
  ''' for every file.
  ''' </summary>
  Private WithEvents m_cIonicZip As clsIonicZip

#End Region

#Region "Declarations"

  '10/30/2017: M_DTFILES IS NO LONGER PASSED TO STARTBATCH AND PROCESSED BYREF, BUT INSTEAD 
  'NOW USES A LOCAL DT WHICH THEN GETS PASSED BACK AT END AND USED TO SET UP A PROPERTY DTFILES
  'WHICH PRETTY MUCH REPLACEDS M_DTFILES, WHICH IS NOW ONLY USED INSIDE STARTBATCH
  Private m_oForm1 As Form1
  ''' <summary>
  ''' Holds one row per file. Each StartBatch method adds its own result columns to this same table
  ''' and binds the grid to it, so columns added by one batch are still on the table when the next
  ''' batch starts.
  ''' </summary>
  Private m_dtFiles As DataTable
  ''' <summary>
  ''' The printer name goes unchanged to PrintSheetBySheet and later names the target for
  ''' clsPrint.SpliceFiles and clsPrint.Spooling. Paper, scale and copies are plain settings the
  ''' caller fills before StartBatchPrint.
  ''' </summary>
  Private m_sPrinterName As String
  Private m_sPaperName As String
  Private m_dScale As Double
  Private m_iNumberCopies As Integer

#End Region

  ''' <summary>
  ''' Keeps the form so every batch loop can read btnExit and other controls while it runs. The
  ''' StartBatch methods also take a form argument, and both references are read within the same
  ''' loops.
  ''' </summary>
  Public Sub New(ByRef oForm1 As Form1)
    Me.m_oForm1 = oForm1
  End Sub

#Region "Properties"
  Public Property dtFiles() As DataTable
    Get
      dtFiles = m_dtFiles
    End Get
    Set(ByVal value As DataTable)
      m_dtFiles = value
    End Set
  End Property
  Public Property sPrinterName() As String
    Get
      sPrinterName = m_sPrinterName
    End Get
    Set(ByVal value As String)
      m_sPrinterName = value
    End Set
  End Property
  Public Property sPaperName() As String
    Get
      sPaperName = m_sPaperName
    End Get
    Set(ByVal value As String)
      m_sPaperName = value
    End Set
  End Property
  Public Property dScale() As Double
    Get
      dScale = m_dScale
    End Get
    Set(ByVal value As Double)
      m_dScale = value
    End Set
  End Property
  Public Property iNumberCopies() As Integer
    Get
      iNumberCopies = m_iNumberCopies
    End Get
    Set(ByVal value As Integer)
      m_iNumberCopies = value
    End Set
  End Property
  ''' <summary>
  ''' The print batch scans this collection for the checked RadioButton to pick the sheet. It must
  ''' be set before StartBatchPrint runs, because the For Each over it would fail on Nothing.
  ''' </summary>
  Public m_cntrPrintSheetOptions As Control.ControlCollection
  Private m_bSaveToCATIA As Boolean
  Public Property bSaveToCATIA() As Boolean
    Get
      bSaveToCATIA = m_bSaveToCATIA
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToCATIA = value
    End Set
  End Property
  Private m_bSaveToDWG As Boolean
  Public Property bSaveToDWG() As Boolean
    Get
      bSaveToDWG = m_bSaveToDWG
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToDWG = value
    End Set
  End Property
  ''' <summary>
  ''' Write-only: the value is not kept in a field. It goes straight to the inherited
  ''' SetUserPreferenceToggle as soon as it is set, so there is nothing for a getter to return.
  ''' </summary>
  Public WriteOnly Property bSaveToDWGScale1To1() As Boolean
    Set(ByVal value As Boolean)
      '24Oct2011
      Me.SetUserPreferenceToggle(value)
    End Set
  End Property
  Private m_bSaveToDXF As Boolean
  Public Property bSaveToDXF() As Boolean
    Get
      bSaveToDXF = m_bSaveToDXF
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToDXF = value
    End Set
  End Property
  Private m_bSaveToeDrawings As Boolean
  Public Property bSaveToeDrawings() As Boolean
    Get
      bSaveToeDrawings = m_bSaveToeDrawings
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToeDrawings = value
    End Set
  End Property
  Private m_bSaveToIGES As Boolean
  Public Property bSaveToIGES() As Boolean
    Get
      bSaveToIGES = m_bSaveToIGES
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToIGES = value
    End Set
  End Property
  Private m_bSaveToJPG As Boolean
  Public Property bSaveToJPG() As Boolean
    Get
      bSaveToJPG = m_bSaveToJPG
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToJPG = value
    End Set
  End Property
  Private m_bSaveToPDF As Boolean
  Public Property bSaveToPDF() As Boolean
    Get
      bSaveToPDF = m_bSaveToPDF
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToPDF = value
    End Set
  End Property
  Private m_bSaveToSTEP As Boolean
  Public Property bSaveToSTEP() As Boolean
    Get
      bSaveToSTEP = m_bSaveToSTEP
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToSTEP = value
    End Set
  End Property
  Private m_bSaveToSTL As Boolean
  Public Property bSaveToSTL() As Boolean
    Get
      bSaveToSTL = m_bSaveToSTL
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToSTL = value
    End Set
  End Property
  Private m_bSaveToTIF As Boolean
  Public Property bSaveToTIF() As Boolean
    Get
      bSaveToTIF = m_bSaveToTIF
    End Get
    Set(ByVal value As Boolean)
      m_bSaveToTIF = value
    End Set
  End Property
  Private m_bUseInitialFileLocationConvertion As Boolean
  Public Property bUseInitialFileLocationConvertion() As Boolean
    Get
      bUseInitialFileLocationConvertion = m_bUseInitialFileLocationConvertion
    End Get
    Set(ByVal value As Boolean)
      m_bUseInitialFileLocationConvertion = value
    End Set
  End Property
  Private m_bUseSizeSavedInDoc As Boolean
  Public Property bUseSizeSavedInDoc() As Boolean
    Get
      bUseSizeSavedInDoc = m_bUseSizeSavedInDoc
    End Get
    Set(ByVal value As Boolean)
      m_bUseSizeSavedInDoc = value
    End Set
  End Property
  Private m_bScaleToFit As Boolean
  Public Property bScaleToFit() As Boolean
    Get
      bScaleToFit = m_bScaleToFit
    End Get
    Set(ByVal value As Boolean)
      m_bScaleToFit = value
    End Set
  End Property
  ''' <summary>
  ''' The folder text is joined straight onto a file's base name, so it needs its own trailing
  ''' separator.
  ''' </summary>
  Private m_sConvertedFileLocation As String
  Public Property sConvertedFileLocation() As String
    Get
      sConvertedFileLocation = m_sConvertedFileLocation
    End Get
    Set(ByVal value As String)
      m_sConvertedFileLocation = value
    End Set
  End Property

  ''' <summary>
  ''' In single-archive zip mode ".zip" is appended to this value. In per-file mode StartBatchZip
  ''' overwrites it for each file, so after that batch it holds the last file's archive name.
  ''' </summary>
  Private m_sZipFileName As String
  Public Property sZipFileName() As String
    Get
      sZipFileName = m_sZipFileName
    End Get
    Set(ByVal value As String)
      m_sZipFileName = value
    End Set
  End Property
  Private m_bZipFilesIndividually As Boolean
  Public Property bZipFilesIndividually() As Boolean
    Get
      bZipFilesIndividually = m_bZipFilesIndividually
    End Get
    Set(ByVal value As Boolean)
      m_bZipFilesIndividually = value
    End Set
  End Property
  Private m_bUseInitialFileLocationZip As Boolean
  Public Property bUseInitialFileLocationZip() As Boolean
    Get
      bUseInitialFileLocationZip = m_bUseInitialFileLocationZip
    End Get
    Set(ByVal value As Boolean)
      m_bUseInitialFileLocationZip = value
    End Set
  End Property
  ''' <summary>
  ''' Joined by plain concatenation in front of the archive name, so the folder text must end with a
  ''' separator.
  ''' </summary>
  Private m_sZipFileLocation As String
  Public Property sZipFileLocation() As String
    Get
      sZipFileLocation = m_sZipFileLocation
    End Get
    Set(ByVal value As String)
      m_sZipFileLocation = value
    End Set
  End Property
  'ExportedFileLocation
  Private m_sExportedFileLocation As String
  Public Property sExportedFileLocation() As String
    Get
      sExportedFileLocation = m_sExportedFileLocation
    End Get
    Set(ByVal value As String)
      m_sExportedFileLocation = value
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Prints every row's document with the options held in this object's properties and the form's
  ''' controls. The result is always True; a failure is only reported in the row's Status text.
  ''' </summary>
  Public Function StartBatchPrint(ByRef oForm1 As Form1) As Boolean
    ' These are declared outside the row loop, so a value one row sets carries into the next row
    ' when that row sets nothing.
    Dim lngRowCount As Integer
    Dim iSheetNumberToPrint As Integer
    Dim iSheetOrientation As Integer

    'Delete spliced files.
    clsPrint.DeleteSplicedFiles()

    'Loop through selected files in the DT and print.
    If Not m_dtFiles.Columns.Contains("Status") Then
      ' Status is added only when it is missing, so a table reused from an earlier batch keeps its
      ' column.
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    ' Every row is reset to "Pending." so texts from an earlier batch do not leak into this one;
    ' later gates test for this exact text.
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      ' The column is created as "Date", but the rows later write "date". DataTable column lookup
      ' falls back to a case-insensitive match, so both names reach this one column.
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    ' Lets the grid repaint with all rows "Pending." before the first document opens and blocks
    ' the UI thread.
    Application.DoEvents()

    Dim bPrintResult As Boolean = False
    ' This must run after Status and Date exist, because it sizes columns 1 and 2 of the bound
    ' grid.
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      ' Before each row the loop ends once m_oForm1's Exit button reads "Exit"; the DoEvents calls
      ' are what let form events run during the batch. The scroll that follows sets the first
      ' visible row to max(0, row + 1 − visible rows). With 10 rows visible, row 12 gives 3, so
      ' rows 3 to 12 show with the current row at the bottom; rows 0 to 9 give 0.
      If m_oForm1.btnExit.Text = "Exit" Then Exit For

      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Open file.
      If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
        ' A document is opened only on the file tabs. On "Active Document" it is already open, so
        ' the row stays "Pending." and still reaches the print step.
        If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
          'Re-Start SolidWorks.
          If oForm1.txtFileCountBeforeRestartSW.Text <> "" AndAlso CInt(oForm1.txtFileCountBeforeRestartSW.Text) = lngRowCount Then
            ' The restart happens once per batch, just before the row whose zero-based index
            ' equals the number in the box. A value of 5 restarts before the sixth file. An empty
            ' box (the Options dialog never set it) restarts nothing. If the restart fails, the
            ' loop ends and the remaining rows stay "Pending.".
            If Not RestartSW(oForm1.txtSWPath.Text, Form1.m_iYearVersion) Then
              Exit For
            End If
          End If
          ' "Opening..." stays in place when the open succeeds; only a failure overwrites it.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
          Application.DoEvents()
          If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
          End If
        Else
          m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
        End If
      End If

      ' Print.
      If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) <> "File not found." And _
         CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) <> "Cannot open file." Then
        ' Printing runs for every status except the two failure texts, so both "Pending." (active
        ' document) and "Opening..." get here.
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Settings..."
        Application.DoEvents()

        'Determine Sheet.
        For Each oControl As Control In m_cntrPrintSheetOptions
          ' The type test is exact, so a control derived from RadioButton is skipped. Only the
          ' three captions below are recognised. If none matches, the sheet number keeps the
          ' previous row's value, starting from 0.
          If oControl.GetType Is GetType(System.Windows.Forms.RadioButton) Then
            If CType(oControl, RadioButton).Checked Then
              Select Case oControl.Text
                Case "Active Sheet"
                  ' This is read per row after the open, so it reflects the document just opened.
                  iSheetNumberToPrint = GetActiveSheetNumber()
                  Exit For
                Case "All Sheets"
                  ' In this code 0 is the value that stands for every sheet when it is passed to
                  ' PrintSheetBySheet.
                  iSheetNumberToPrint = 0
                  Exit For
                Case "Specify Sheet Number:"
                  ' CInt raises an exception on empty or non-numeric text, and that would end the
                  ' whole batch.
                  iSheetNumberToPrint = CInt(oForm1.txtSpecifySheetNumber.Text)
                  Exit For
              End Select
            End If
          End If
        Next

        ' The rebuild runs before printing, so the printed sheets reflect the rebuilt model.
        If m_oForm1.chkForceRebuild.Checked Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Force Rebuild."
          ForceRebuild()
        End If

        'Display Printing status.
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Printing..."
        ' Shows "Printing..." before the print call blocks the thread.
        Application.DoEvents()

        ' Also setting orientation
        Select Case Form1.radAutoSelectOrientation.Checked
          ' The orientation code is 0 for auto, 1 for 0 degrees (portrait) and 2 for 90 degrees
          ' (landscape). The variable is declared outside the row loop, so if none of the three is
          ' checked it keeps the previous row's value, starting from 0.
          Case True : iSheetOrientation = 0 ' Autoselect
          Case Else
            Select Case Form1.rad0Degrees.Checked
              Case True : iSheetOrientation = swDocumentOrientation.swDocPORTRAIT
              Case Else
                ' Form1 here names the form's default instance, not the oForm1 argument, so these
                ' radios are read from that instance.
                If Form1.rad90Degrees.Checked Then iSheetOrientation = swDocumentOrientation.swDocLANDSCAPE
            End Select
        End Select

        ' The only difference between the two calls is the fourth argument, True when the paper
        ' size saved in the document is to be used. The spool path comes from clsPrint, and the
        ' spooler checkbox state is passed through.
        If Me.bUseSizeSavedInDoc = True Then
          'Changes 26Jul2011
          bPrintResult = Me.PrintSheetBySheet(clsPrint.m_sSpoolPath, Me.sPrinterName, iSheetNumberToPrint, True, Me.bScaleToFit, Me.dScale, Me.iNumberCopies, iSheetOrientation, m_oForm1.chkUse_Spooler.Checked)
        Else
          'Changes 26Jul2011
          bPrintResult = Me.PrintSheetBySheet(clsPrint.m_sSpoolPath, Me.sPrinterName, iSheetNumberToPrint, False, Me.bScaleToFit, Me.dScale, Me.iNumberCopies, iSheetOrientation, m_oForm1.chkUse_Spooler.Checked)
        End If

        'Splice the files and delete Sheet pdf's
        If bPrintResult = True Then
          'Changes 8.10.11
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Printed OK."
          Application.DoEvents()
          ' Splicing runs only after a successful print. DeleteSplicedFiles at the start of the
          ' batch clears what an earlier run left behind.
          clsPrint.SpliceFiles(m_sPrinterName)
        Else
          'Changes 8.10.11
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Printing failed."
          Application.DoEvents()
        End If

        Application.DoEvents()

        'Close file.
        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" And _
           oForm1.tabFileSelection.SelectedTab.Text <> "All Open Documents" Then
          ' Documents are closed only on the file tabs. On "Active Document" and "All Open
          ' Documents" they were open before the batch, so they stay open.
          CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
        End If
      End If

      ' The time is stamped on every row that the loop reaches, including skipped and failed ones.
      ' Rows left after an Exit keep no date.
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    '13Dec2012: Spooling is called after all files are printed.
    'This is because we weren't detecting if the Printer was attached
    'during the PrintSheetBySheet method. Rather, it was detected after.
    'To avoid a condition in which GetPrinterQueueCount returns 0 because
    'SolidWorks hadn't yet finished sending the print job to the spooler
    'then should make sure all print jobs are sent first, then call the
    'spooling module.
    If m_oForm1.chkUse_Spooler.Checked Then
      clsPrint.Spooling(m_sPrinterName)
    End If

    ' Per-row outcomes live only in the Status column, so callers cannot tell from this result
    ' whether anything failed.
    Return True
  End Function
  'RestartSW.
  'This is to avoid the memory leak that causes SolidWorks to shutdown with an R6203 fatal error
  Private Function RestartSW(ByVal sPathAndFileName As String, ByVal iYearVersion As Integer) As Boolean
    ' The process name is the executable's file name without its extension. A path ending in
    ' "App.exe" looks up processes named "App".
    Dim iCount As Integer
    Dim oProcess As System.Diagnostics.Process
    Dim oProcesses As System.Diagnostics.Process()
    Dim sFileName As String

    'Kill running SolidWorks processes.
    sFileName = IO.Path.GetFileNameWithoutExtension(sPathAndFileName)
    oProcesses = System.Diagnostics.Process.GetProcessesByName(sFileName)
    ' Exactly one matching process must be running. With two or more, the method refuses rather
    ' than pick one; with none, it returns False without a message.
    If oProcesses.Length > 1 Then
      'Exit SolidWorks 1st.
      MsgBox("SolidWorks cannot be restarted. More than one SolidWorks session running.")
      Return False
    ElseIf oProcesses.Length = 0 Then
      'Probably an error has occurred while closing SolidWorks.
      'DO NOT re-start agin, as SolidWorks tends to crash after RestartSW is ran for 2nd or 3rd time in succesion.
      Return False
    Else
      ' The session is killed and waited on before a new one starts, so the old process has fully
      ' exited before the new one appears.
      oProcesses(0).Kill()
      oProcesses(0).WaitForExit()

      'Start SolidWorks.
      oProcess = System.Diagnostics.Process.Start(sPathAndFileName)
      ' WaitForInputIdle only waits for the new process's message loop, so the loop below keeps
      ' polling until Get_SW also succeeds.
      oProcess.WaitForInputIdle()
    End If

    'Wait for SolidWorks to load
    For iCount = 0 To 120 'Wait about 1 min.
      ' The loop makes 121 polls 500 ms apart, about 60 seconds. It returns True at the first poll
      ' where Get_SW succeeds and False after the last one.
      Threading.Thread.Sleep(500)
      If Get_SW(iYearVersion, True) Then Return True
    Next

    'Should not get here.
    MsgBox("The computer re-start SolidWorks fast enough. Please re-run this batch.")
    Return False
  End Function
  ''' <summary>
  ''' Exports each row's document to every format checked on the form. It shares the open and close
  ''' steps with the print batch and always returns True.
  ''' </summary>
  Public Function StartBatchConvert(ByRef oForm1 As Form1) As Boolean
    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Application.DoEvents()

    'Declare.
    Dim lngRowCount As Integer
    Dim bConvertResult As Boolean
    'Use sConvertedFileLocation. 8Feb2012.
    Dim sSaveAsFileName As String

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For

      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Open file.
      If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
        If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
          'Re-Start SolidWorks.
          If oForm1.txtFileCountBeforeRestartSW.Text <> "" AndAlso CInt(oForm1.txtFileCountBeforeRestartSW.Text) = lngRowCount Then
            ' The restart rule is the same as in the print batch: once, before the row whose
            ' zero-based index equals the number typed in the box.
            If Not RestartSW(oForm1.txtSWPath.Text, Form1.m_iYearVersion) Then
              Exit For
            End If
          End If
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
          Application.DoEvents()
          If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
          End If
        Else
          m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
        End If
      End If
      '
      'Are we converting this file to another format?
      '
      If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
         CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
        ' Unlike the print batch, this gate passes only "Pending." and "Opening...", so any other
        ' status skips the row.
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Settings..."
        Application.DoEvents()

        'Retrieve the initial File Location where the actual SolidWorks file was saved
        If Me.bUseInitialFileLocationConvertion = True Then
          sSaveAsFileName = clsUtil.Path_FixTrailingSeparator(IO.Path.GetDirectoryName(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString), "") & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
        Else
          sSaveAsFileName = Me.sConvertedFileLocation & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
        End If

        ' The rebuild runs before all exports, so every format is written from the rebuilt model.
        If m_oForm1.chkForceRebuild.Checked Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Force Rebuild."
          ForceRebuild()
        End If
        'Display Converting status.
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Converting..."
        Application.DoEvents()

        'Start Each conversion.
        bConvertResult = False
        '10Mar2012. CONTINUE USING FOLDER TO USE
        '====================================
        If oForm1.chkSaveToCATIA.Checked Then bConvertResult = bConvertResult Or SaveToCATIA(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        ' Each checked format is exported in turn from the same open document, in this order.
        ' The file counts as converted when at least one export succeeded.
        If oForm1.chkExport_ToDWG.Checked Then bConvertResult = bConvertResult Or SaveToDWG(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        ' VB's Or evaluates both sides, so a checked export still runs after an earlier one has
        ' already set the flag.
        If oForm1.chkSaveToDXF.Checked Then bConvertResult = bConvertResult Or SaveToDXF(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        If oForm1.chkSaveToeDrawings.Checked Then bConvertResult = bConvertResult Or SaveToeDrawings(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        If oForm1.chkSaveToIGES.Checked Then bConvertResult = bConvertResult Or SaveToIGES(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        If oForm1.chkSaveToJPG.Checked Then bConvertResult = bConvertResult Or SaveToJPG(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        ' The PDF export is the only one that also receives the form and the 3D-enable checkbox
        ' state.
        If oForm1.chkConvert_ToPDF.Checked Then bConvertResult = bConvertResult Or SaveToPDF3D(oForm1, oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text, oForm1.chkConvert_Enable_3D_PDF.Checked)
        If oForm1.chkSaveToSTEP.Checked Then bConvertResult = bConvertResult Or SaveToSTEP(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        If oForm1.chkSaveToSTL.Checked Then bConvertResult = bConvertResult Or SaveToSTL(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)
        If oForm1.chkSaveToTIF.Checked Then bConvertResult = bConvertResult Or SaveToTIF(oForm1.radUseFolderConvertion.Checked, oForm1.txtConvertedFileLocation.Text)


        ' When no format is checked the flag stays False, so the row reads "Error!" even though
        ' nothing was attempted.
        dtFiles.Rows(lngRowCount).Item("Status") = If(bConvertResult, "Converted OK.", "Error!")
        Application.DoEvents()

        'Close file.
        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" And _
           oForm1.tabFileSelection.SelectedTab.Text <> "All Open Documents" Then
          ' Closing follows the print batch: only documents that this batch opened from a file tab
          ' are closed.
          CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
        End If
      End If

      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    Return True
  End Function
  ''' <summary>
  ''' Zips the files straight from disk, without opening any document. Per-file mode makes one
  ''' archive per row; otherwise one archive holds every row. It always returns True.
  ''' </summary>
  Public Function StartBatchZip(ByRef oForm1 As Form1) As Boolean
    ' A fresh archiver for every call, so state from an earlier batch is not reused.
    m_cIonicZip = New clsIonicZip

    'Added Status Header if not Exist 2014-10-15
    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Application.DoEvents()

    'Declare.
    Dim sSaveAsFileName As String
    Dim lngRowCount As Integer
    Dim sZipStatus As String = ""

    'Active Drawing
    Dim ArrayFiles(0 To 0) As String 'Contains List of Files to be zipped.

    If oForm1.tabFileSelection.SelectedTab.Text <> "Active Drawing" Then
    End If

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    'one by one
    If Me.bZipFilesIndividually = True Then
      For lngRowCount = 0 To dtFiles.Rows.Count - 1
        If m_oForm1.btnExit.Text = "Exit" Then Exit For
        'Smart Scroll.
        oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

        sSaveAsFileName = Me.sExportedFileLocation & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)

        m_dtFiles.Rows(lngRowCount).Item("Status") = "Zipping..."
        Application.DoEvents()

        ' Each per-file archive gets a one-element array holding this row's path.
        ArrayFiles(0) = dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString
        ' A fresh archive for each file, so each zip holds only its own file.
        m_cIonicZip = New clsIonicZip

        ' The archive name is the source file name with its extension replaced. A row for
        ' "…\Bracket.SLDPRT" gives "Bracket.zip", placed in sZipFileLocation.
        Me.sZipFileName = IO.Path.ChangeExtension(ArrayFiles(0), "zip")
        Me.sZipFileName = IO.Path.GetFileName(Me.sZipFileName)
        'Call the Zip method
        sZipStatus = m_cIonicZip.DoZip(ArrayFiles, Me.sZipFileLocation & Me.sZipFileName)
        ' An empty string from DoZip counts as success. Any other text is copied into the row's
        ' status as the message.
        If sZipStatus = "" Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Zipped OK."
        Else
          m_dtFiles.Rows(lngRowCount).Item("Status") = sZipStatus
        End If
        Application.DoEvents()
        m_dtFiles.Rows(lngRowCount).Item("date") = Now
      Next
    Else
      'All in one
      For lngRowCount = 0 To dtFiles.Rows.Count - 1
        ' Each row fills the last slot, and the next line adds an empty slot after it. With 3
        ' rows, the loop ends with 4 slots, the last one empty.
        ArrayFiles(UBound(ArrayFiles)) = dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString
        ReDim Preserve ArrayFiles(0 To UBound(ArrayFiles) + 1)
        dtFiles.Rows(lngRowCount).Item("Status") = "Zipping..."
      Next
      ' This drops the trailing empty slot, so 4 slots become 3 and the archive gets exactly the
      ' row paths.
      ReDim Preserve ArrayFiles(0 To UBound(ArrayFiles) - 1)
      ' A single DoZip call writes every file. Its one result decides every row's status, so one
      ' failure marks all rows with the same message.
      sZipStatus = m_cIonicZip.DoZip(ArrayFiles, Me.sZipFileLocation & Me.sZipFileName & ".zip")
      If sZipStatus = "" Then
        For lngRowCount = 0 To dtFiles.Rows.Count - 1
          dtFiles.Rows(lngRowCount).Item("Status") = "Zipped OK."
          dtFiles.Rows(lngRowCount).Item("Date") = Now
        Next
      Else
        For lngRowCount = 0 To dtFiles.Rows.Count - 1
          dtFiles.Rows(lngRowCount).Item("Status") = sZipStatus
          dtFiles.Rows(lngRowCount).Item("Date") = Now
        Next
      End If
    End If

    ' The zip outcome is only in the Status column; this result is always True.
    Return True


  End Function
  ''' <summary>
  ''' Searches and optionally replaces text in drawings only. The lookup and replacement arrays are
  ''' handed unchanged to every TextNoteSearchReplace call.
  ''' </summary>
  Public Function StartBatch_ReplaceText(ByRef oForm1 As Form1, ByRef sLookupDataFromExcel() As String, ByVal sReplaceDataFromExcel() As String) As Boolean
    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If
    ' Old Text and New Text are added here so that the cloned result table has columns for the
    ' before and after text of each match.
    If Not m_dtFiles.Columns.Contains("Old Text") Then m_dtFiles.Columns.Add("Old Text", GetType(String))
    If Not m_dtFiles.Columns.Contains("New Text") Then m_dtFiles.Columns.Add("New Text", GetType(String))
    '
    Dim dtQuery As DataTable
    ' Clone copies only the columns, so dtQuery starts empty and collects one row per result from
    ' the search calls and the skipped files.
    dtQuery = m_dtFiles.Clone
    '
    Application.DoEvents()

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1

      If m_oForm1.btnExit.Text = "Exit" Then Exit For

      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Open File
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDDRW" Then
        '======================================================================================================

        'Open file.
        If Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          ' Only files whose extension upper-cases to ".SLDDRW" get here. Other rows take the else
          ' branch, which records them in both tables.
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            'Changes 21Jul2011
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If

        'Exporting Process will then start
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          ' The search runs only when the open did not fail, the same gate as the convert batch.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Searching..."
          Application.DoEvents()

          'Start Finding and Replacing Text in Notes or Dimension Text
          Dim bResult As Boolean
          Dim i As Integer
          Dim vSheetNames As Object()
          Dim lTextMatches As Long
          i = 0
          ' bResult has no initializer, and a VB local declared inside a loop keeps its value
          ' between iterations. A path that never assigns it (no sheet radio checked, or a failed
          ' sheet activation) therefore leaves the previous file's outcome, starting from False.
          If oForm1.radActiveSheet.Checked = True Then

            ' The mode string is "Preview" or "Replace" from the radio state, and the
            ' case-sensitivity checkbox is passed as its CheckState rather than a Boolean.
            If TextNoteSearchReplace(dtQuery, lTextMatches, sLookupDataFromExcel, sReplaceDataFromExcel, oForm1.chkReplace_Text__CaseSensitive.CheckState, IIf(oForm1.radReplace_Text__Preview.Checked, "Preview", "Replace").ToString) = True Then
              bResult = True
            Else
              bResult = False
            End If
          ElseIf oForm1.radAllSheets.Checked = True Then
            ' Each sheet is activated and then searched. bResult ends up holding only the last
            ' successfully activated sheet's result.
            vSheetNames = GetSheetNames()
            If Not vSheetNames Is Nothing Then
              For i = 0 To UBound(vSheetNames)

                If ActivateSheet(CStr(vSheetNames(i))) = True Then
                  If TextNoteSearchReplace(dtQuery, lTextMatches, sLookupDataFromExcel, sReplaceDataFromExcel, oForm1.chkReplace_Text__CaseSensitive.CheckState, IIf(oForm1.radReplace_Text__Preview.Checked, "Preview", "Replace").ToString) = True Then
                    bResult = True
                  Else
                    bResult = False
                  End If
                Else
                  ' A sheet that fails to activate shows a message box, which pauses the batch
                  ' until it is dismissed, then the loop moves to the next sheet.
                  MsgBox("SolidWorks generated an error when activated sheet: " & vSheetNames(i).ToString)
                End If
              Next i
            Else
              bResult = False
            End If

          ElseIf oForm1.radSpecifySheetNumber.Checked = True Then
            vSheetNames = GetSheetNames()

            If Not vSheetNames Is Nothing Then
              For i = 0 To UBound(vSheetNames)
                ' The typed number is one-based, so "3" matches index 2. A number outside the
                ' sheet count matches no index, and no sheet is searched.
                If i = (CInt(oForm1.txtSpecifySheetNumber.Text) - 1) Then
                  If ActivateSheet(CStr(vSheetNames(i))) = True Then
                    If TextNoteSearchReplace(dtQuery, lTextMatches, sLookupDataFromExcel, sReplaceDataFromExcel, oForm1.chkReplace_Text__CaseSensitive.CheckState, IIf(oForm1.radReplace_Text__Preview.Checked, "Preview", "Replace").ToString) = True Then
                      bResult = True
                    Else
                      bResult = False
                    End If
                  Else
                    MsgBox("SolidWorks generated an error when activated sheet: " & vSheetNames(i).ToString)
                  End If
                End If
              Next i
            Else
              bResult = False
            End If
          End If

          If bResult Then
            ' The document is saved only in Replace mode. Preview mode still marks the row "Saved
            ' OK." when the search succeeded.
            If oForm1.radReplace_Text__Replace.Checked Then Save()
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Saved OK."
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If


          'Close file.
          If Form1.tabFileSelection.SelectedTab.Text <> "All Open Documents" And _
             Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
            ' The close rule is the same as in the other batches, with the two tab checks in the
            ' opposite order.
            CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          End If

          Application.DoEvents()
        End If

      Else
        'Get out if file is not .SLDDRW file
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a drawing file type."

        'Populate data to Grid.
        dtQuery.Rows.Add( _
                 m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, _
                 "Not a drawing file type.", _
                 Now, _
                 "", _
                 "")

      End If

      '
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next
    ' Rebinding moves the grid from the file list to dtQuery. Its non-drawing rows were added by
    ' position: path, status, time, then empty Old Text and New Text, matching the column order
    ' when the path is the table's only starting column.
    oForm1.UserDGV1_BatchResults.DataGridView1.DataSource = dtQuery

    '30Jul2012.
    'SET COLUMN WIDTH SO THAT THEY COMFORTABLLY FIT INTO OUR FORM
    For K = 0 To oForm1.UserDGV1_BatchResults.DataGridView1.Columns.Count - 1
      oForm1.UserDGV1_BatchResults.DataGridView1.Columns(K).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
    Next
    ' Columns 3 and 4 are Old Text and New Text in that order. Setting them to Fill after the
    ' AllCells loop makes them take the remaining width.
    oForm1.UserDGV1_BatchResults.DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    oForm1.UserDGV1_BatchResults.DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

    'The End.
    Return True

  End Function
  ''' <summary>
  ''' Exports flat patterns from parts and drawings to the formats checked on the form, beside the
  ''' source file or into a chosen folder. It always returns True.
  ''' </summary>
  Public Function StartBatch_ExportFlatPattern(ByRef oForm1 As Form1) As Boolean
    Dim bConvertResult As Boolean
    Dim sExportFileName As String

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Application.DoEvents()

    'Begin
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      ' Same Exit poll and grid scroll as the other batches. Files other than .SLDPRT and .SLDDRW
      ' are marked and skipped without being opened.
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this file a part or a drawing
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDPRT" OrElse _
         IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDDRW" Then
        'Open file.
        If Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '

        '
        'Start Exporting
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          ' The export runs only when the open did not fail.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Settings..."
          Application.DoEvents()

          'Determine if file will be saved in same location as source file or in a different folder
          '=========================================================================================
          If oForm1.radExportFlatPatternUseInitialSolidWorksFileLoc.Checked Then
            ' The output base is the source folder, passed through
            ' clsUtil.Path_FixTrailingSeparator, followed by the source name without its
            ' extension.
            sExportFileName = clsUtil.Path_FixTrailingSeparator(IO.Path.GetDirectoryName(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString), "") & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          Else
            ' The typed folder is joined as it stands, so it needs its own trailing separator.
            sExportFileName = oForm1.txtExportFlatPatternUseFolder.Text & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          End If

          'Display Exporting Flat Pattern status.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Exporting..."
          Application.DoEvents()

          ' The checkboxes pass the DWG and DXF choices, the configuration-name and
          ' sheet-metal-thickness suffix options and bend-line removal. The returned Boolean alone
          ' decides the row's status.
          bConvertResult = ExportFlatPatternView(Form1, sExportFileName, oForm1.chkExportFlatPatternDWG.Checked, oForm1.chkExportFlatPatternDXF.Checked, oForm1.chkConfigNameSufix.Checked, oForm1.chkAddSheetmetalThicknessSufix.Checked, oForm1.chkRemoveBendLines.Checked)


          'Changes 21Jul2011
          m_dtFiles.Rows(lngRowCount).Item("Status") = If(bConvertResult, "Exported OK.", "Error!")

          'Close file.
          If Form1.tabFileSelection.SelectedTab.Text <> "All Open Documents" And _
             Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
            ' Only documents that this batch opened from a file tab are closed.
            CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          End If
          Application.DoEvents()
        End If
      Else
        ' Unsupported file types get this status and no date-independent work; the date is still
        ' stamped below.
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a part or drawing file type."
      End If

      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    Return True

  End Function
  ''' <summary>
  ''' Saves each part's configurations as separate files, into the part's folder or a chosen one,
  ''' with an optional name prefix. Only .SLDPRT rows are processed.
  ''' </summary>
  Public Function StartBatch_SaveConfigurationsAsFiles(ByRef oForm1 As Form1) As Boolean
    Dim bConvertResult As Boolean
    Dim sExportFolder As String
    Dim sPrefixCustomName As String

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Application.DoEvents()

    'Begin
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this file a part
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDPRT" Then
        'Open file.
        If Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '

        '
        'Start Exporting
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          ' The row is processed only when the open did not fail.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Settings..."
          Application.DoEvents()

          'Determine if file will be saved in same location as source file or in a different folder
          '=========================================================================================
          If oForm1.radSaveConfig_UseInitialSWFileLoc.Checked Then
            'Changes 8Feb2012. The Folder.
            sExportFolder = clsUtil.Path_FixTrailingSeparator(IO.Path.GetDirectoryName(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString), "")
          Else
            ' Unlike the flat-pattern batch, the typed folder here also goes through
            ' clsUtil.Path_FixTrailingSeparator before any name is appended.
            sExportFolder = clsUtil.Path_FixTrailingSeparator(m_oForm1.txtSaveConfig_UseFolder.Text, "")
          End If

          'Display Saving status.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Saving..."
          Application.DoEvents()

          'Determine the file name prefix
          '=================================================
          If oForm1.chkSaveConfig_PrefixWithFileName.Checked Then
            ' With the checkbox on, the prefix is the part's name plus an underscore:
            ' "Bracket.SLDPRT" gives "Bracket_".
            sPrefixCustomName = IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) & "_"
          Else
            sPrefixCustomName = ""
          End If

          ' Besides the folder and prefix, the call gets the folder joined to the part's base
          ' name, for example the folder followed by "Bracket".
          bConvertResult = SaveConfigurationsAsFiles(oForm1, sExportFolder, sPrefixCustomName, (sExportFolder & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)))
          '
          'Update our DT.
          'Changes 8Feb2012.
          If bConvertResult Then
            ' The returned Boolean alone decides between "Saved OK." and "Error!".
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Saved OK."
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If

          'Close file.
          If Form1.tabFileSelection.SelectedTab.Text <> "All Open Documents" And _
             Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
            CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          End If
          Application.DoEvents()
        End If
      Else
        ' Non-part rows are marked and skipped, so assemblies and drawings in the list are left
        ' untouched.
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a part file type."
      End If

      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    Return True

  End Function
  ''' <summary>
  ''' Like the configurations-as-files batch, but for each part it also needs a drawing with the
  ''' same base name in the same folder. The called routine reports failure as text rather than as a
  ''' Boolean.
  ''' </summary>
  Public Function StartBatch_SaveConfigurationsAsDrawings(ByRef oForm1 As Form1) As Boolean
    Dim sSaveResult As String
    Dim sExportFolder As String
    Dim sPrefixCustomName As String

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Application.DoEvents()

    'Begin
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this file a part
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDPRT" Then
        'Open file.
        If Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '

        'Check if the associated drawing file exists
        If Not IO.File.Exists(IO.Path.ChangeExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, ".SLDDRW")) Then
          ' The drawing path is the part path with its extension changed: "…\Bracket.SLDPRT"
          ' becomes "…\Bracket.SLDDRW". This check runs whatever the open result was, so its text
          ' replaces an earlier one and makes the gate below skip the row.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "SLDDRW file not found."
        End If

        '
        'Start Exporting
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Settings..."
          Application.DoEvents()

          'Determine if file will be saved in same location as source file or in a different folder
          '=========================================================================================
          If oForm1.radSaveConfigAsDrawings_UseInitialSWFileLoc.Checked Then
            'Changes 12Mar2012. The Folder.
            sExportFolder = clsUtil.Path_FixTrailingSeparator(IO.Path.GetDirectoryName(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString), "")
          Else
            ' The typed folder is read through the constructor's form reference and normalised the
            ' same way as the source folder.
            sExportFolder = clsUtil.Path_FixTrailingSeparator(m_oForm1.txtSaveConfigAsDrawings_UseFolder.Text, "")
          End If

          'Display Saving status.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Saving..."
          Application.DoEvents()

          'Determine the file name prefix
          '=================================================
          If oForm1.chkSaveConfigAsDrawings_PrefixWithFileName.Checked Then
            sPrefixCustomName = IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) & "_"
          Else
            sPrefixCustomName = ""
          End If
          'Changes 8Feb2012.
          sSaveResult = SaveConfigurationsAsDrawings(oForm1, m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, sExportFolder, sPrefixCustomName, (sExportFolder & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)))

          'Update our DT.
          If sSaveResult = "" Then
            ' An empty string means success. Any other text returned by
            ' SaveConfigurationsAsDrawings becomes the row's status as it stands.
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Saved OK."
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = sSaveResult
          End If

          'Close file.
          If Form1.tabFileSelection.SelectedTab.Text <> "All Open Documents" And _
             Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
            CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          End If
          Application.DoEvents()
        End If
      Else
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a part file type."
      End If

      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    Return True

  End Function
  ''' <summary>
  ''' Saves a view image of each part or assembly, beside it or into the folder of the View tab.
  ''' </summary>
  Public Function StartBatch_SaveViewToImageFile(ByRef oForm1 As Form1) As Boolean
    ' sExportFilePath holds only a folder. The file's base name is appended when the save call is
    ' made.
    Dim sExportFilePath As String
    Dim bConvertResult As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Application.DoEvents()

    'Begin
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      ' Only .SLDPRT and .SLDASM rows are opened and saved as images. Other types get a status and
      ' are skipped.
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this file a part or an assembly
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDPRT" OrElse _
         IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" Then
        'Open file.
        If Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '

        '
        'Start Exporting
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Settings..."
          Application.DoEvents()

          'Determine if file will be saved in same location as source file or in a different folder
          '=========================================================================================
          If oForm1.radView_UseInitialSWFileLoc.Checked Then
            'Changes 8Feb2012. The Folder.
            sExportFilePath = clsUtil.Path_FixTrailingSeparator(IO.Path.GetDirectoryName(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString), "")
          Else
            ' The typed folder is read through the constructor's form reference and normalised
            ' before the base name is appended.
            sExportFilePath = clsUtil.Path_FixTrailingSeparator(m_oForm1.txtView_UseFolder.Text, "")
          End If

          '
          'Display Saving status.
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Saving..."
          Application.DoEvents()

          'Changes 8Feb2012.
          bConvertResult = SaveViewToImageFile(oForm1, (sExportFilePath & IO.Path.GetFileNameWithoutExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)))

          'Update our DT.
          'Changes 8Feb2012.
          If bConvertResult Then
            ' The returned Boolean alone decides between "Saved OK." and "Error!".
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Saved OK."
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If

          'Close file.
          If Form1.tabFileSelection.SelectedTab.Text <> "All Open Documents" And _
             Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
            CloseDocument(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString)
          End If
          Application.DoEvents()
        End If
      Else
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a part or assembly file type."
      End If

      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    Return True
  End Function

  ''' <summary>
  ''' Lists each file's dependencies into a cloned result table, which then replaces the grid's data
  ''' source. It always returns True.
  ''' </summary>
  Public Function StartBatch_ListDependents(ByRef oForm1 As Form1) As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If
    'Create Properties.
    'Define new Headers that will be listed in our batch results table.

    If Not m_dtFiles.Columns.Contains("Dependency Name") Then
      ' The three dependency columns are added only when missing, so the clone made below always
      ' has them and repeat runs on the same table do not add them twice.
      m_dtFiles.Columns.Add("Dependency Name", GetType(String))
    End If
    If Not m_dtFiles.Columns.Contains("Dependency File") Then
      m_dtFiles.Columns.Add("Dependency File", GetType(String))
    End If

    If Not m_dtFiles.Columns.Contains("Read-Only Dependency") Then
      m_dtFiles.Columns.Add("Read-Only Dependency", GetType(String))
    End If

    Dim dtQuery As DataTable
    ' Clone copies only the columns; ListDependents fills dtQuery with the detail rows.
    dtQuery = m_dtFiles.Clone

    Application.DoEvents()

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))
      'Resolve dependency and save the result in the corresponding column

      'Is this a part, assembly, drawing extension?
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDPRT" OrElse _
         IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" OrElse _
         IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDDRW" Then

        'Check file.
        If Form1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          ' This batch never opens documents. It only checks that the file exists, so a readable
          ' row still has "Pending." when it reaches the gate.
          If Not IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '
        'Start Reading
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Reading..."
          Application.DoEvents()
          Dim bListResult As Boolean
          ' The path and the result table are passed in, so the reading works from the path rather
          ' than from an open document.
          bListResult = ListDependents(oForm1, m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, dtQuery)

          If bListResult Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Read OK."
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If

          Application.DoEvents()
        End If
      Else
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a part, assembly or drawing file type."

        'Populate data to Grid.
        dtQuery.Rows.Add( _
                 m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, _
                 "Not a part, assembly or drawing file type.", _
                 Now, _
                 "", _
                 "", _
                 "")
      End If
      ' Non-matching rows were also added to dtQuery with six values by position: path, status,
      ' time, then empty Dependency Name, Dependency File and Read-Only Dependency, for a table
      ' that started with just the path column.
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    'Changes 13Jul2011; Changes 5Oct2011
    oForm1.UserDGV1_BatchResults.DataGridView1.DataSource = dtQuery
    '30Jul2012.
    'SET COLUMN WIDTH SO THAT THEY COMFORTABLLY FIT INTO OUR FORM
    For K = 0 To oForm1.UserDGV1_BatchResults.DataGridView1.Columns.Count - 1
      ' After rebinding, every column is sized to its content, with no Fill column as in the
      ' text-replace batch.
      oForm1.UserDGV1_BatchResults.DataGridView1.Columns(K).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

    Next
    'The End.
    Return True

  End Function


  ''' <summary>
  ''' Reads mass properties of parts and assemblies into extra columns of the file table itself,
  ''' rather than into a separate result table.
  ''' </summary>
  Public Function StartBatch_List_Mass_Properties(ByRef oForm1 As Form1) As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If
    'Create Properties.
    'Define new Headers that will be listed in our batch results table.
    m_dtFiles.Columns.Add("Center Of Mass X (m)", GetType(Double))
    ' These twelve Double columns hold the centre of mass, volume, area, mass and inertia values
    ' in the units named in their headers. They are added without a presence check.
    m_dtFiles.Columns.Add("Center Of Mass Y (m)", GetType(Double))
    m_dtFiles.Columns.Add("Center Of Mass Z (m)", GetType(Double))
    m_dtFiles.Columns.Add("Volume (m^3)", GetType(Double))
    m_dtFiles.Columns.Add("Surface area (m^2)", GetType(Double))
    m_dtFiles.Columns.Add("Mass (kg)", GetType(Double))
    m_dtFiles.Columns.Add("momXX (kg*m^2)", GetType(Double))
    m_dtFiles.Columns.Add("momYY (kg*m^2)", GetType(Double))
    m_dtFiles.Columns.Add("momZZ (kg*m^2)", GetType(Double))
    m_dtFiles.Columns.Add("momXY (kg*m^2)", GetType(Double))
    m_dtFiles.Columns.Add("momZX (kg*m^2)", GetType(Double))
    m_dtFiles.Columns.Add("momYZ (kg*m^2)", GetType(Double))

    Application.DoEvents()

    Dim bResult As Boolean

    ' The grid is bound to m_dtFiles, which already has the new columns, so values written into a
    ' row show up directly.
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this a part or assembly file type?
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDPRT" OrElse _
         IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" Then

        'Open file.
        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '
        'Start Reading
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Reading..."
          Application.DoEvents()
          'Changes 21Jul2011
          bResult = List_Mass_Properties(oForm1, m_dtFiles.Rows(lngRowCount))
          ' Only a failure changes the status here. On success the row keeps whatever status it
          ' had before the call, unless List_Mass_Properties changed it through the row it was
          ' given.
          If bResult Then
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If
          Application.DoEvents()
        End If
      Else
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a part or assembly file type."
      End If
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    Return True

  End Function
  ''' <summary>
  ''' Exports bills of materials from assemblies and drawings. Results go into a cloned table, which
  ''' replaces the grid's data source at the end.
  ''' </summary>
  Public Function StartBatch_Export_BOM(ByRef oForm1 As Form1) As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    Dim bResult As Boolean
    Dim dtQuery As DataTable
    ' Clone copies only the schema. Export_BOM gets both the file row and this table to write
    ' into.
    dtQuery = m_dtFiles.Clone

    Application.DoEvents()

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      ' Same Exit poll and scroll as the other batches. Only .SLDASM and .SLDDRW rows are opened.
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this an assembly or drawing file type?
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" OrElse _
         IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDDRW" Then

        'Open file.
        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '
        'Start Reading
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Reading..."
          Application.DoEvents()
          ' Only a failure changes the file row's status. On success the status stays "Reading..."
          ' unless Export_BOM changes it through the row.
          bResult = Export_BOM(oForm1, m_dtFiles.Rows(lngRowCount), dtQuery)

          If bResult Then
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If
          Application.DoEvents()
        End If
      Else
        'Populate data to Grid.
        dtQuery.Rows.Add(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, "Not an assembly or drawing file type.", Now)
      End If
      ' Unsupported files were added to dtQuery only, with path, message and time, so their row in
      ' m_dtFiles keeps "Pending.".
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    'Changes 13Jul2011; Changes 5Oct2011
    oForm1.UserDGV1_BatchResults.DataGridView1.DataSource = dtQuery
    '30Jul2012.
    'SET COLUMN WIDTH SO THAT THEY COMFORTABLLY FIT INFO OUR FORM
    For K = 0 To oForm1.UserDGV1_BatchResults.DataGridView1.Columns.Count - 1
      oForm1.UserDGV1_BatchResults.DataGridView1.Columns(K).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

    Next
    'The End.
    Return True

  End Function
  ''' <summary>
  ''' Generates a bill of materials for each assembly. The six text columns added to the file table
  ''' are copied into the cloned result table.
  ''' </summary>
  Public Function StartBatch_Generate_BOM(ByRef oForm1 As Form1) As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If

    'Define new Headers that will be listed in our batch results table.
    m_dtFiles.Columns.Add("Level", GetType(String))
    ' These columns are added without a presence check, so they must not already exist on the
    ' table passed in.
    m_dtFiles.Columns.Add("Part No", GetType(String))
    m_dtFiles.Columns.Add("Qty", GetType(String))
    m_dtFiles.Columns.Add("Revision", GetType(String))
    m_dtFiles.Columns.Add("Description", GetType(String))
    m_dtFiles.Columns.Add("Config", GetType(String))

    Dim bResult As Boolean
    Dim dtQuery As DataTable
    dtQuery = m_dtFiles.Clone

    Application.DoEvents()

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this an assembly file type?
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" Then
        'Open file.
        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If
        '
        'Start Reading
        '
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Reading..."
          Application.DoEvents()
          ' Generate_BOM receives the file row and dtQuery. Only a False result changes the row's
          ' status.
          bResult = Generate_BOM(oForm1, m_dtFiles.Rows(lngRowCount), dtQuery)

          If bResult Then
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If
          Application.DoEvents()
        End If
      Else
        '
        dtQuery.Rows.Add(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, "Not an assembly file type.", Now, "", "", "")
      End If
      '
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next

    'The End.
    Return True

  End Function

  ''' <summary>
  ''' Reads component visibility for each assembly into a cloned result table. It saves the
  ''' assemblies it opened when the read succeeds and always returns True.
  ''' </summary>
  Public Function StartBatch_Visibility(ByRef oForm1 As Form1) As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If
    'Define new Headers that will be listed in our batch results table.
    m_dtFiles.Columns.Add("Component <Configuration>", GetType(String))
    ' Visibility results get two text columns, which the clone copies into dtQuery.
    m_dtFiles.Columns.Add("Visibility", GetType(String))

    Dim bResult As Boolean
    Dim dtQuery As DataTable
    dtQuery = m_dtFiles.Clone
    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      ' Cleared for every row before any work, so the save step below only sees this row's result.
      bResult = False
      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Open file.
      'Changes 26Sep2011. Just focus on Assemblies.
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" Then
        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If

        'Start Reading.
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Reading..."
          Application.DoEvents()
          ' The radio's checked state is passed as the mode, together with the file row and the
          ' result table.
          bResult = Visibility(oForm1.radVisibility_MakeAllComponentsVisible.Checked, m_dtFiles.Rows(lngRowCount), dtQuery)
          If bResult Then
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If
          Application.DoEvents()
        End If
      Else
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not an assembly file type."
        ' Unsupported files are recorded by position in dtQuery: path, message, time and an empty
        ' first visibility column.
        dtQuery.Rows.Add(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, "Not an assembly file type.", Now, "")

      End If
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
      ' bResult is cleared at the start of each row, so only this row's read counts. Save runs only
      ' on the file tabs, where this batch opened the document; documents the user already had
      ' open are not saved here.
      If bResult Then
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Read OK."

        If oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" And _
           oForm1.tabFileSelection.SelectedTab.Text <> "All Open Documents" Then
          Save()
        End If
        '
      End If
    Next
    ' After the loop the grid shows the collected visibility rows instead of the file list.
    oForm1.UserDGV1_BatchResults.DataGridView1.DataSource = dtQuery
    '30Jul2012.
    'SET COLUMN WIDTH SO THAT THEY COMFORTABLLY FIT INFO OUR FORM
    For K = 0 To oForm1.UserDGV1_BatchResults.DataGridView1.Columns.Count - 1
      oForm1.UserDGV1_BatchResults.DataGridView1.Columns(K).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

    Next

    Return True

  End Function

  ''' <summary>
  ''' Lists the notes of each drawing. There is no form parameter: every control is read through the
  ''' reference kept by the constructor.
  ''' </summary>
  Public Function StartBatch_Notes() As Boolean

    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If
    'Changes 06Jul2011
    'Define new Headers that will be listed in our batch results table. 5Oct2011
    m_dtFiles.Columns.Add("Name", GetType(String))
    ' Six text columns for note details are added without a presence check; the clone below copies
    ' them.
    m_dtFiles.Columns.Add("Text", GetType(String))
    m_dtFiles.Columns.Add("Text Count", GetType(String))
    m_dtFiles.Columns.Add("Has Balloon", GetType(String))
    m_dtFiles.Columns.Add("Visible", GetType(String))
    m_dtFiles.Columns.Add("Angle", GetType(String))

    Dim dtQuery As DataTable
    dtQuery = m_dtFiles.Clone
    Dim bResult As Boolean


    SetUserDGV1_BatchResults(m_oForm1.UserDGV1_BatchResults.DataGridView1)


    For lngRowCount = 0 To m_dtFiles.Rows.Count - 1
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      ' Cleared per row, so the "Read OK." step after the date stamp sees only this row's result.
      bResult = False
      'Smart Scroll.
      m_oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - m_oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - m_oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Changes 19Jul2011
      'Is this a drawing file type?
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDDRW" Then
        'Open file.
        If m_oForm1.tabFileSelection.SelectedTab.Text <> "Active Document" Then
          If IO.File.Exists(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Opening..."
            Application.DoEvents()
            If Not OpenDoc(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString) Then
              m_dtFiles.Rows(lngRowCount).Item("Status") = "Cannot open file."
            End If
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "File not found."
          End If
        End If

        'Start Reading.
        If CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Pending." Or _
           CStr(m_dtFiles.Rows(lngRowCount).Item("Status")) = "Opening..." Then
          m_dtFiles.Rows(lngRowCount).Item("Status") = "Reading..."
          Application.DoEvents()
          ' The call gets the visibility radio's checked state, the file row and the result table.
          bResult = List_Notes(m_oForm1.radVisibility_MakeAllComponentsVisible.Checked, m_dtFiles.Rows(lngRowCount), dtQuery)

          If bResult Then
          Else
            m_dtFiles.Rows(lngRowCount).Item("Status") = "Error!"
          End If
          Application.DoEvents()
        End If
      Else
        'Changes 19Jul2011
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not a drawing file type."

        'Populate data to Grid.
        dtQuery.Rows.Add( _
                 m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, _
                 "Not a drawing file type.", _
                 Now, _
                 "")

      End If

      ' The date is stamped before success is recorded, so "Read OK." replaces "Reading..." only
      ' when List_Notes returned True.
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
      If bResult Then
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Read OK."
      End If
    Next

    'Changes 13Jul2011.
    m_oForm1.UserDGV1_BatchResults.DataGridView1.DataSource = dtQuery
    '30Jul2012.
    'SET COLUMN WIDTH SO THAT THEY COMFORTABLLY FIT INTO OUR FORM
    For K = 0 To m_oForm1.UserDGV1_BatchResults.DataGridView1.Columns.Count - 1
      ' After rebinding to the collected note rows, every column is sized to its content.
      m_oForm1.UserDGV1_BatchResults.DataGridView1.Columns(K).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

    Next

    'The End.
    Return True

  End Function

  ''' <summary>
  ''' Generates assembly content from spreadsheet data, once for each assembly row in the list. It
  ''' binds the grid to the collected results at the end and always returns True.
  ''' </summary>
  Public Function StartBatch_GenerateAssembly(ByRef oForm1 As Form1, ByRef dtPartDataFromExcel As DataTable) As Boolean

    ' Add the Status Column.
    If Not m_dtFiles.Columns.Contains("Status") Then
      m_dtFiles.Columns.Add("Status", GetType(String))
    End If
    For Each oRow As DataRow In m_dtFiles.Rows
      oRow("Status") = "Pending."
    Next

    ' Add the Date column.
    If Not m_dtFiles.Columns.Contains("Date") Then
      m_dtFiles.Columns.Add("Date", GetType(DateTime))
    End If
    ' Changes 27Sep2011
    If Not m_dtFiles.Columns.Contains("Old Text") Then m_dtFiles.Columns.Add("Old Text", GetType(String))
    ' Old Text and New Text give the cloned result table columns for the generator's output.
    If Not m_dtFiles.Columns.Contains("New Text") Then m_dtFiles.Columns.Add("New Text", GetType(String))

    'Defining a new data table output. 5Oct2011
    Dim dtQuery As DataTable
    dtQuery = m_dtFiles.Clone


    Application.DoEvents()

    SetUserDGV1_BatchResults(oForm1.UserDGV1_BatchResults.DataGridView1)
    For lngRowCount = 0 To dtFiles.Rows.Count - 1
      ' Same Exit poll and scroll as the other batches. This batch never opens or closes documents
      ' itself.
      If m_oForm1.btnExit.Text = "Exit" Then Exit For
      'Smart Scroll.
      oForm1.UserDGV1_BatchResults.DataGridView1.FirstDisplayedScrollingRowIndex = IIf(lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False) < 0, 0, 1 + lngRowCount - oForm1.UserDGV1_BatchResults.DataGridView1.DisplayedRowCount(False))

      'Is this an assembly file type?
      If IO.Path.GetExtension(m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString).ToUpper = ".SLDASM" Then
        ' The same spreadsheet table and start row go to every assembly row. CInt raises an
        ' exception on empty or non-numeric start-row text. The row's status stays "Pending."
        ' because nothing here writes it.
        GenerateAssembly(dtQuery, dtPartDataFromExcel, CInt(oForm1.txtGenerate_Assembly__StartAtRow.Text))
      Else
        'Get out if file is not .SLDASM file
        m_dtFiles.Rows(lngRowCount).Item("Status") = "Not an assembly file type."

        'Populate data to Grid.
        dtQuery.Rows.Add( _
                 m_dtFiles.Rows(lngRowCount).Item("Path and File Name").ToString, _
                 "Not an assembly file type.", _
                 Now, _
                 "", _
                 "" _
                )
      End If

      'Changes 1Jul2011
      m_dtFiles.Rows(lngRowCount).Item("date") = Now
    Next
    oForm1.UserDGV1_BatchResults.DataGridView1.DataSource = dtQuery
    '30Jul2012.
    'SET COLUMN WIDTH SO THAT THEY COMFORTABLLY FIT INFO OUR FORM
    For K = 0 To oForm1.UserDGV1_BatchResults.DataGridView1.Columns.Count - 1
      oForm1.UserDGV1_BatchResults.DataGridView1.Columns(K).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

    Next
    ' Columns 3 and 4 are Old Text and New Text when the path is the table's only starting column.
    ' Fill gives them the remaining width.
    oForm1.UserDGV1_BatchResults.DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    oForm1.UserDGV1_BatchResults.DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    Return True

  End Function

  'changes 28jun2012. 18SEP11
  Private Sub SetUserDGV1_BatchResults(ByRef dgv As DataGridView)
    'SET PROPERTIES OF DATAGRID
    '27Jun2012.
    dgv.DataSource = m_dtFiles
    ' Binding to m_dtFiles makes the grid show each status change as the loops write it. The
    ' callers' DoEvents calls let it repaint between steps.
    dgv.AllowUserToAddRows = False ' Hide the "*" row.
    dgv.AutoGenerateColumns = True ' Do not add columns and data to its Grid programatically. - It's buggy.
    dgv.BackgroundColor = Color.White
    ' Columns 0 to 2 must already exist, so every caller adds Status and Date before calling. The
    ' index order assumes the path column comes first.
    dgv.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells 'Path and File Name
    dgv.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells 'Status
    dgv.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells 'Date
  End Sub

End Class
