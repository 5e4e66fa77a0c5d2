''' <summary>
''' Printing through the program's own code: the Print tab's printer and paper lists, and the
''' print batch and its spooler against the cups-pdf printer "PDF" that test.sh sets up, in the
''' main window that TestStart opens. cups-pdf writes each job as a PDF into the folder its
''' configuration names; the tests read them back with pdftotext.
''' </summary>
<TestFixture, NonParallelizable>
Public Class PrintTests

    Private Const PRINTER As String = "PDF"

#Region "Print tab"

    <Test>
    Public Sub PrintTab_PaperSizesOfTheChosenPrinter_KeptOrCleared_AndPassedToTheBatch()
        ' Two more queues (never printed to): one with office papers, one with labels only.
        Run("lpadmin", "-p Office -v ipp://localhost/printers/PDF -m drv:///sample.drv/generpcl.ppd -E")
        Run("lpadmin", "-p Labels -v ipp://localhost/printers/PDF -m drv:///sample.drv/dymo.ppd -E")
        Dim f As BatchPrintSW.Form1 = OpenMainForm()
        Try
            Dim lstPrinters As ListBox = Ctl(f, "lstPlotDevices")
            Dim lstSizes As ListBox = Ctl(f, "lstMediaSizes")
            Assert.That(lstPrinters.Items, Has.Member(PRINTER))

            lstPrinters.Text = PRINTER
            Assert.That(lstSizes.Items, Has.Member("A4"))
            ' Picked as a click picks it (by index).
            lstSizes.SelectedIndex = lstSizes.Items.IndexOf("US Letter")
            ' The batch gets the paper's kind: 1 is Letter.
            Assert.AreEqual(1, Batch(f).iMediaSizeIndex)

            lstPrinters.Text = "Office"
            Assert.AreEqual("US Letter", lstSizes.Text)
            lstPrinters.Text = "Labels"
            Assert.That(lstSizes.Items, Has.Member("File Folder"))
            Assert.AreEqual("", lstSizes.Text)

            CType(Ctl(f, "chkUseSizeSavedInDoc"), CheckBox).Checked = True
            Assert.IsFalse(lstSizes.Enabled)
        Finally
            CloseMainForm(f)
            Run("lpadmin", "-x Office")
            Run("lpadmin", "-x Labels")
        End Try
    End Sub

#End Region

#Region "Print batch"

    <Test>
    Public Sub PrintBatch_TwoDrawingsAndAPart_ReachThePrinter()
        Dim dtStart As DateTime = Now
        Dim sStatus() As String = RunPrintBatch(False, Doc("Frame.SLDDRW", "Sheet=Frame sheet A|0.42|0.297", "Sheet=Frame sheet B|0.42|0.297"),
                                                Doc("Cover.SLDDRW", "Sheet=Cover sheet|0.297|0.21"), Doc("Bracket.SLDPRT", "Config=Default"))
        Assert.AreEqual({"Printed OK.", "Printed OK.", "Printed OK."}, sStatus)
        Dim sPrinted As String = String.Join(vbLf, PrintedPdfTexts(dtStart, 3).ToArray)
        For Each sPage As String In {"Frame sheet A", "Frame sheet B", "Cover sheet", "Bracket"}
            StringAssert.Contains(sPage, sPrinted)
        Next
    End Sub

    <Test>
    Public Sub Spooler_PlotFilesSpooledOnePerDocument_ThenSentAsOneJob()
        ' What the last batch left in the spool folder.
        Dim sSpool As String = BatchPrintSW.clsPrint.m_sSpoolPath
        Directory.CreateDirectory(sSpool)
        File.WriteAllText(sSpool & "Left over.plt", "Left over")
        Dim dtStart As DateTime = Now
        ' The drawing is listed twice: its second plot file replaces the first.
        Dim sFrame As String = Doc("Frame, rev A.SLDDRW", "Sheet=Frame sheet A|0.42|0.297")
        Dim sStatus() As String = RunPrintBatch(True, sFrame, sFrame, Doc("Bracket.SLDPRT", "Config=Default"))
        Assert.AreEqual({"Printed OK.", "Printed OK.", "Printed OK."}, sStatus)
        ' One plot file per document (the title with commas renamed back) and the printer's spliced file.
        Dim sSpooled As New List(Of String)
        For Each sFile As String In Directory.GetFiles(sSpool)
            sSpooled.Add(Path.GetFileName(sFile))
        Next
        sSpooled.Sort(StringComparer.Ordinal)
        Assert.AreEqual({"Bracket.plt", "Frame, rev A.plt", "PDF.spl"}, sSpooled)
        StringAssert.Contains("Frame, rev A.SLDDRW", File.ReadAllText(sSpool & "Frame, rev A.plt"))
        ' The spliced file, which goes to the printer: both plot files in printing order.
        Assert.AreEqual(File.ReadAllText(sSpool & "Frame, rev A.plt") & File.ReadAllText(sSpool & "Bracket.plt"), File.ReadAllText(sSpool & "PDF.spl"))
        ' It reached the printer as one job after both documents were printed. (CUPS turns the
        ' stand-in's text plot into a PDF whose glyphs pdftotext cannot map back, so the job is
        ' known by its name.)
        Dim oPrinted As List(Of FileInfo) = PrintedPdfs(dtStart, 1)
        Assert.AreEqual(1, oPrinted.Count)
        StringAssert.StartsWith("BatchPrintSW_spooler", oPrinted(0).Name)
    End Sub

#End Region

#Region "Helpers"

    Private m_sDir As String

    <SetUp>
    Public Sub MakeFolder()
        m_sDir = Path.Combine(Path.GetTempPath, "printtests_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_sDir)
    End Sub

    ''' <summary>A document of the host's stand-in.</summary>
    Private Function Doc(ByVal sName As String, ByVal ParamArray aLines() As String) As String
        Return WriteStandInDoc(Path.Combine(m_sDir, sName), aLines)
    End Function

    ''' <summary>
    ''' Starts the program, lists the files on the Drag and Drop tab, sets the Print tab (printer
    ''' "PDF", all sheets, the spooler on or off) and clicks Start Batch. Gives each file's Status.
    ''' </summary>
    Private Shared Function RunPrintBatch(ByVal bSpooler As Boolean, ByVal ParamArray sFiles() As String) As String()
        Dim f As BatchPrintSW.Form1 = OpenMainForm()
        Try
            For Each sFile As String In sFiles
                f.AddToDGV(sFile)
            Next
            SelectTab(f, "tabFileSelection", "Drag and Drop")
            SelectTab(f, "tabAction", "Print")
            CType(Ctl(f, "lstPlotDevices"), ListBox).Text = PRINTER
            CType(Ctl(f, "radAllSheets"), RadioButton).Checked = True
            CType(Ctl(f, "chkUse_Spooler"), CheckBox).Checked = bSpooler
            ' The Options dialog's value (restart the host after so many files).
            Ctl(f, "txtFileCountBeforeRestartSW").Text = "50"
            CType(Ctl(f, "btnStartBatch"), Button).PerformClick()
            Dim sStatus As New List(Of String)
            For Each r As DataRow In Batch(f).dtFiles.Rows
                sStatus.Add(r("Status").ToString)
            Next
            Return sStatus.ToArray
        Finally
            CloseMainForm(f)
        End Try
    End Function

    Private Shared Sub SelectTab(ByVal f As Form, ByVal sTabControl As String, ByVal sPage As String)
        Dim tab As TabControl = Ctl(f, sTabControl)
        For Each oPage As TabPage In tab.TabPages
            If oPage.Text = sPage Then tab.SelectedTab = oPage
        Next
    End Sub

    Private Shared Sub Run(ByVal sProgram As String, ByVal sArguments As String)
        Dim p As Process = Process.Start(New ProcessStartInfo(sProgram, sArguments) With {.UseShellExecute = False, .RedirectStandardError = True})
        p.StandardError.ReadToEnd()
        p.WaitForExit()
    End Sub

    Private Shared Function Ctl(ByVal f As Form, ByVal sName As String) As Control
        Return f.Controls.Find(sName, True)(0)
    End Function

    ''' <summary>
    ''' The folder cups-pdf writes into: the "Out" line of its configuration, with ${HOME} the
    ''' home of the user printing.
    ''' </summary>
    Private Shared Function CupsPdfFolder() As String
        For Each sLine As String In File.ReadAllLines("/etc/cups/cups-pdf.conf")
            If sLine.StartsWith("Out ") Then Return sLine.Substring(4).Trim.Replace("${HOME}", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
        Next
        Return "/var/spool/cups-pdf/ANONYMOUS"
    End Function

    ''' <summary>
    ''' The PDFs cups-pdf writes after dtSince, oldest first, waiting until iCount of them are there.
    ''' </summary>
    Private Shared Function PrintedPdfs(ByVal dtSince As DateTime, ByVal iCount As Integer) As List(Of FileInfo)
        Dim oFiles As New List(Of FileInfo)
        Dim dtEnd As DateTime = Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(500)
            oFiles.Clear()
            If Directory.Exists(CupsPdfFolder()) Then
                For Each oFile As FileInfo In New DirectoryInfo(CupsPdfFolder()).GetFiles("*.pdf")
                    If oFile.LastWriteTime >= dtSince Then oFiles.Add(oFile)
                Next
            End If
        Loop Until oFiles.Count >= iCount OrElse Now > dtEnd
        ' cups-pdf writes the file first and fills it after; let the last one finish.
        Threading.Thread.Sleep(1000)
        oFiles.Sort(Function(a, b) a.LastWriteTime.CompareTo(b.LastWriteTime))
        Return oFiles
    End Function

    ''' <summary>The text of the PDFs cups-pdf writes after dtSince (see PrintedPdfs).</summary>
    Private Shared Function PrintedPdfTexts(ByVal dtSince As DateTime, ByVal iCount As Integer) As List(Of String)
        Dim oTexts As New List(Of String)
        For Each oFile As FileInfo In PrintedPdfs(dtSince, iCount)
            Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & oFile.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            oTexts.Add(p.StandardOutput.ReadToEnd)
            p.WaitForExit()
        Next
        Return oTexts
    End Function

#End Region

End Class
