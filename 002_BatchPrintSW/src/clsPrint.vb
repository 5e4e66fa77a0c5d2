''' <summary>
''' The spooler of a print batch ("Send plot files together"). With it checked, PrintSheetBySheet
''' writes each document's plot file into m_sSpoolPath instead of printing it. After each printed
''' document SpliceFiles joins the plot files into the printer's spliced file, and once every file
''' is printed Spooling sends that spliced file to the printer as one job, so the documents come
''' out together. DeleteSplicedFiles clears the folder at the start of the next batch.
''' </summary>
Public Class clsPrint

#Region "Declarations"
    ''' <summary>
    ''' The title is appended straight onto this path, so it ends with a directory separator.
    ''' PrintSheetBySheet creates the folder when it is missing.
    ''' </summary>
    Public Shared m_sSpoolPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "BatchPrintSW", "Spool") & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' The spliced file sits in the spool folder too, under an extension the plot files never
    ''' have, so it is never spliced into itself.
    ''' </summary>
    Private Const m_sSplicedExtension As String = ".spl"
#End Region

#Region "Spooler"
    ''' <summary>
    ''' Deletes what the last batch left in the spool folder: its plot files and spliced files.
    ''' Otherwise Spooling would send them again with the new batch.
    ''' </summary>
    Public Shared Sub DeleteSplicedFiles()
        If Not IO.Directory.Exists(m_sSpoolPath) Then Exit Sub
        For Each sFile As String In IO.Directory.GetFiles(m_sSpoolPath)
            IO.File.Delete(sFile)
        Next
    End Sub

    ''' <summary>
    ''' Joins the plot files printed so far, oldest first, into the printer's spliced file. It is
    ''' called after every printed document, so the spliced file always holds the whole batch.
    ''' Without the spooler no plot file is written and nothing is spliced.
    ''' </summary>
    Public Shared Sub SpliceFiles(ByVal sPrinterName As String)
        If Not IO.Directory.Exists(m_sSpoolPath) Then Exit Sub
        Dim oPlotFiles() As IO.FileInfo = New IO.DirectoryInfo(m_sSpoolPath).GetFiles("*.plt")
        If oPlotFiles.Length = 0 Then Exit Sub
        ' The rename of a title with commas keeps the write time, so this is the printing order.
        Array.Sort(oPlotFiles, Function(a, b) a.LastWriteTimeUtc.CompareTo(b.LastWriteTimeUtc))

        Using oSpliced As IO.FileStream = IO.File.Create(SplicedFileName(sPrinterName))
            For Each oPlotFile As IO.FileInfo In oPlotFiles
                Using oPlot As IO.FileStream = oPlotFile.OpenRead()
                    oPlot.CopyTo(oSpliced)
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Sends the spliced file to the printer as one job. It is called after all files are printed
    ''' (see StartBatchPrint), so every plot file of the batch is in it.
    ''' </summary>
    Public Shared Sub Spooling(ByVal sPrinterName As String)
        Dim sSplicedFile As String = SplicedFileName(sPrinterName)
        If Not IO.File.Exists(sSplicedFile) Then Exit Sub
        SendFileToPrinter(sPrinterName, sSplicedFile, "BatchPrintSW spooler")
    End Sub

    ''' <summary>
    ''' One spliced file per printer. Characters a file name cannot hold (a network printer's
    ''' "\\server\name") become "_".
    ''' </summary>
    Private Shared Function SplicedFileName(ByVal sPrinterName As String) As String
        For Each cInvalid As Char In IO.Path.GetInvalidFileNameChars()
            sPrinterName = sPrinterName.Replace(cInvalid, "_"c)
        Next
        Return m_sSpoolPath & sPrinterName & m_sSplicedExtension
    End Function
#End Region

#Region "Printer"
    ''' <summary>
    ''' Hands the file to the print spooler unchanged (the plot file is already in the printer's
    ''' language). On Windows through the spooler's own functions; under Mono on Linux through
    ''' the CUPS library that Mono's own printing uses.
    ''' </summary>
    Private Shared Sub SendFileToPrinter(ByVal sPrinterName As String, ByVal sFile As String, ByVal sJobName As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            If cupsPrintFile(sPrinterName, sFile, sJobName, 0, IntPtr.Zero) = 0 Then
                Throw New IO.IOException("Could not send " & sFile & " to " & sPrinterName & ": " & Runtime.InteropServices.Marshal.PtrToStringAnsi(cupsLastErrorString()))
            End If
            Exit Sub
        End If

        Dim hPrinter As IntPtr
        If Not OpenPrinter(sPrinterName, hPrinter, IntPtr.Zero) Then
            Throw New ComponentModel.Win32Exception(Runtime.InteropServices.Marshal.GetLastWin32Error())
        End If
        Try
            Dim oDocInfo As New DOC_INFO_1
            oDocInfo.pDocName = sJobName
            oDocInfo.pDataType = "RAW"
            If StartDocPrinter(hPrinter, 1, oDocInfo) = 0 Then
                Throw New ComponentModel.Win32Exception(Runtime.InteropServices.Marshal.GetLastWin32Error())
            End If
            StartPagePrinter(hPrinter)
            Dim bytData() As Byte = IO.File.ReadAllBytes(sFile)
            Dim iWritten As Integer
            WritePrinter(hPrinter, bytData, bytData.Length, iWritten)
            EndPagePrinter(hPrinter)
            EndDocPrinter(hPrinter)
            If iWritten <> bytData.Length Then
                Throw New ComponentModel.Win32Exception(Runtime.InteropServices.Marshal.GetLastWin32Error())
            End If
        Finally
            ClosePrinter(hPrinter)
        End Try
    End Sub

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Unicode)>
    Private Class DOC_INFO_1
        Public pDocName As String
        Public pOutputFile As String
        Public pDataType As String
    End Class

    Private Declare Unicode Function OpenPrinter Lib "winspool.drv" Alias "OpenPrinterW" (ByVal pPrinterName As String, ByRef hPrinter As IntPtr, ByVal pDefault As IntPtr) As Boolean
    Private Declare Unicode Function StartDocPrinter Lib "winspool.drv" Alias "StartDocPrinterW" (ByVal hPrinter As IntPtr, ByVal Level As Integer, <Runtime.InteropServices.In> ByVal pDocInfo As DOC_INFO_1) As Integer
    Private Declare Function StartPagePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean
    Private Declare Function WritePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr, ByVal pBuf() As Byte, ByVal cbBuf As Integer, ByRef pcWritten As Integer) As Boolean
    Private Declare Function EndPagePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean
    Private Declare Function EndDocPrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean
    Private Declare Function ClosePrinter Lib "winspool.drv" (ByVal hPrinter As IntPtr) As Boolean

    Private Declare Ansi Function cupsPrintFile Lib "libcups" (ByVal name As String, ByVal filename As String, ByVal title As String, ByVal num_options As Integer, ByVal options As IntPtr) As Integer
    Private Declare Function cupsLastErrorString Lib "libcups" () As IntPtr
#End Region

End Class
