' Drives a late-bound SOLIDWORKS document held in m_swModelDoc: printing, rebuilding, finding the
' active drawing sheet, saving copies, pruning configurations and exporting to CGR and DWG.
' Printing first applies paper size, scale and orientation to the document's page setup, then
' calls PrintOut2, either straight to a printer or into a .plt file in a spool folder. Drawings
' are told apart by ".slddrw" in the document path. SaveAs and DeleteConfig take their document as
' an argument, and every other member acts on m_swModelDoc, which must be set before they are
' called.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Base
Imports Base.clsError

Partial Public Class clsSW_LateBind

#Region "Precheck"
    ''' <summary>
    ''' Returns True once PrintOut2 has been called. On any exception, FormatErrorText decides
    ''' whether the whole process exits; otherwise the result is False. iPortraitOrLandscape is
    ''' ByVal, so an automatically chosen orientation never reaches the caller.
    ''' </summary>
    Public Function PrintSheetBySheet(ByVal sSpoolPath As String, ByRef sPrinterName As String, ByVal iSheetNumber As Integer, ByVal bUseSizeSavedInDoc As Boolean, ByVal bScaleToFit As Boolean, ByVal dScale As Double, ByRef iNumCopies As Integer, ByVal iPortraitOrLandscape As Integer, ByVal bUse_Spooler As Boolean) As Boolean
        Dim sFilePrint As String = ""
        Try
            ' The spool folder is created even when bUse_Spooler is False, so sSpoolPath must be a
            ' usable path on every call.
            If Directory.Exists(sSpoolPath) = False Then Directory.CreateDirectory(sSpoolPath)

            Dim swPrintSetup As Object
            swPrintSetup = m_swModelDoc.PageSetup()

            ' A True flag writes the page setup's own paper size back, keeping the size stored in
            ' the document. Otherwise the class field iMediaSizeIndex is applied.
            If bUseSizeSavedInDoc = True Then
                m_swModelDoc.PageSetup.PrinterPaperSize = m_swModelDoc.PageSetup.PrinterPaperSize
            Else
                m_swModelDoc.PageSetup.PrinterPaperSize = iMediaSizeIndex
            End If

            swPrintSetup.ScaleToFit = bScaleToFit
            ' dScale takes effect only when scale-to-fit is off. With fit on, it is ignored.
            If swPrintSetup.ScaleToFit = False Then swPrintSetup.scale2 = dScale

            ' The test looks for ".slddrw" anywhere in the lower-cased path, so an unsaved
            ' document with an empty path takes the part and assembly branch.
            If InStr(LCase(m_swModelDoc.GetPathName), ".slddrw") > 0 Then
                Dim arrSheets As Object
                arrSheets = m_swModelDoc.GetSheetNames
                Dim activeSheet As String
                activeSheet = m_swModelDoc.GetCurrentSheet.GetName
                ' Both branches set orientation, build the spool name and print in the same way.
                ' iSheetNumber goes unchanged into PrintOut2 as its first argument.
                If iSheetNumber = 0 Then
                    '//Check the orientation of the current sheet, if the iPortraitOrLandscape Is 0 (auto), then select landscape if width Is greater than height Else portrait.
                    Dim arrsheet2 As Object
                    arrsheet2 = m_swModelDoc.GetSheetNames

                    If iPortraitOrLandscape = 0 Then
                        iPortraitOrLandscape = AutoSelectOrientation()
                    End If

                    swPrintSetup.Orientation = iPortraitOrLandscape
                    If bUse_Spooler Then
                        ' sSpoolPath is joined by plain concatenation, so it must end with a
                        ' separator. Example: "C:\Spool\" and the title "Bracket, Rev A.SLDDRW"
                        ' give "C:\Spool\Bracket, Rev A.plt".
                        sFilePrint = sSpoolPath & System.IO.Path.ChangeExtension(m_swModelDoc.GetTitle(), "plt")
                    Else
                        ' An empty print file name sends output to sPrinterName. An empty name
                        ' holds no comma, so it always reaches the plain PrintOut2 call below.
                        sFilePrint = ""
                    End If

                    ' A plot file name with commas is printed under a comma-free name, then renamed
                    ' back so the final file keeps the document title. The rename keeps the same
                    ' folder, and replaces the plot file of an earlier print of the same title.
                    If System.IO.Path.GetFileName(sFilePrint).Contains(",") Then
                        Dim sPlotFileName As String = sFilePrint
                        ' Continuing the example, the plot is first written to "C:\Spool\Bracket
                        ' Rev A.plt".
                        sFilePrint = sSpoolPath & System.IO.Path.GetFileName(sFilePrint).Replace(",", "")

                        m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, sFilePrint)

                        ' RenameFile fails when the target name already exists, which is why the
                        ' old file is deleted first. File.Delete raises no error when there is
                        ' nothing to delete.
                        File.Delete(sPlotFileName)
                        My.Computer.FileSystem.RenameFile(sFilePrint, System.IO.Path.GetFileName(sPlotFileName))
                        If Not File.Exists(sPlotFileName) Then clsLogToFile.WriteToErrorLog(clsLogToFile.Title.PrecheckErrorLog, "Could not RenameFile to:" & sPlotFileName, "")

                    Else
                        m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, sFilePrint)

                    End If
                Else
                    '//Now print the other pages if there are any
                    '//Check the orientation of the current sheet, if the iPortraitOrLandscape Is 0 (auto), then select landscape if width Is greater than height Else portrait.

                    If iPortraitOrLandscape = 0 Then
                        iPortraitOrLandscape = AutoSelectOrientation()
                    End If

                    swPrintSetup.Orientation = iPortraitOrLandscape

                    If bUse_Spooler Then
                        sFilePrint = sSpoolPath & System.IO.Path.ChangeExtension(m_swModelDoc.GetTitle(), "plt")
                    Else
                        sFilePrint = ""
                    End If

                    ' Same comma handling as the sheet 0 branch above, with the caller's sheet
                    ' number passed to PrintOut2.
                    If System.IO.Path.GetFileName(sFilePrint).Contains(",") Then
                        Dim sPlotFileName As String = sFilePrint
                        sFilePrint = sSpoolPath & System.IO.Path.GetFileName(sFilePrint).Replace(",", "")

                        m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, sFilePrint)

                        File.Delete(sPlotFileName)
                        My.Computer.FileSystem.RenameFile(sFilePrint, System.IO.Path.GetFileName(sPlotFileName))
                        If Not File.Exists(sPlotFileName) Then clsLogToFile.WriteToErrorLog(clsLogToFile.Title.PrecheckErrorLog, "Could not RenameFile to:" & sPlotFileName, "")
                    Else
                        m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, sFilePrint)

                    End If
                End If
            Else
                ' Parts and assemblies go through the same orientation, spool-name and comma steps
                ' as drawings.
                Dim sPlotFileName As String
                '//Check the orientation of the current sheet, if the iPortraitOrLandscape Is 0 (auto), then select landscape if width Is greater than height Else portrait.
                If iPortraitOrLandscape = 0 Then
                    iPortraitOrLandscape = AutoSelectOrientation()
                End If

                swPrintSetup.Orientation = iPortraitOrLandscape
                If bUse_Spooler Then
                    sFilePrint = sSpoolPath & System.IO.Path.ChangeExtension(m_swModelDoc.GetTitle(), "plt")
                Else
                    sFilePrint = ""
                End If


                If System.IO.Path.GetFileName(sFilePrint).Contains(",") Then
                    sPlotFileName = sFilePrint
                    sFilePrint = sSpoolPath & System.IO.Path.GetFileName(sFilePrint).Replace(",", "")
                    m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, sFilePrint)

                    File.Delete(sPlotFileName)
                    My.Computer.FileSystem.RenameFile(sFilePrint, System.IO.Path.GetFileName(sPlotFileName))
                    If Not File.Exists(sPlotFileName) Then clsLogToFile.WriteToErrorLog(clsLogToFile.Title.PrecheckErrorLog, "Could not RenameFile to:" & sPlotFileName, "")

                Else
                    m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, sFilePrint)

                End If
            End If
            Return True
        Catch ex As Exception
            If FormatErrorText(ex, "") = True Then Environment.Exit(0)
            Return False
        End Try
    End Function
#End Region


    Public Function ForceRebuild() As Boolean
        ' The graphics are redrawn before the rebuild. False is passed as ForceRebuild3's top-only
        ' flag, so the rebuild is not limited to the top level.
        m_swModelDoc.GraphicsRedraw2()
        Return CBool(m_swModelDoc.ForceRebuild3(False))
    End Function


    ''' <summary>
    ''' Returns the 1-based position of the active sheet in the sheet-name list. Example: sheets
    ''' {"Sheet1","Sheet2","Sheet3"} with "Sheet2" active give index 1, which returns 2.
    ''' </summary>
    Public Function GetActiveSheetNumber() As Integer
        '// This function returns the active sheet number 
        If InStr(LCase(m_swModelDoc.GetPathName), ".slddrw") > 0 Then
            Dim arrSheets As Object
            arrSheets = m_swModelDoc.GetSheetNames

            Dim activeSheet As String
            activeSheet = m_swModelDoc.GetCurrentSheet.GetName

            ' When no name matches, the loop ends without a Return and the function yields
            ' Integer's default of 0, the same value as for a non-drawing.
            For sheetindex As Long = 0 To m_swModelDoc.GetSheetCount - 1
                If arrSheets(sheetindex) = activeSheet Then
                    Return sheetindex + 1
                End If
            Next
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Extension is appended directly to the name, so it must carry its leading dot, for example
    ''' ".pdf". The model is rebuilt first so the saved copy reflects current geometry.
    ''' </summary>
    Public Function SaveAs(ByVal swModelDoc As Object, ByVal CurrentPathNewFileName As String, ByVal Extension As String) As Boolean
        swModelDoc.EditRebuild3()
        Dim errors As Integer
        Dim warnings As Integer
        ' The copy option writes a separate file while the open document keeps its own name. The
        ' errors and warnings codes are discarded, so only SaveAs4's Boolean reaches the caller.
        Return swModelDoc.SaveAs4(CurrentPathNewFileName & Extension, swSaveAsVersion_e.swSaveAsCurrentVersion, swSaveAsOptions_e.swSaveAsOptions_Silent Or swSaveAsOptions_e.swSaveAsOptions_Copy, errors, warnings)
    End Function

    ''' <summary>
    ''' Removes every configuration whose name differs from the active one, leaving the document
    ''' with only its active configuration.
    ''' </summary>
    Public Sub DeleteConfig(ByVal DocObj As Object)
        Dim arrConfigNames As Object
        Dim ConfigName As Object
        Dim ActiveConfig As Object
        arrConfigNames = DocObj.GetConfigurationNames
        ActiveConfig = DocObj.GetActiveConfiguration()

        For Each ConfigName In arrConfigNames '// Loop through each configurationname
            ' Names are compared against the active configuration's name as captured before the
            ' loop starts deleting.
            If ConfigName <> ActiveConfig.Name Then
                DocObj.DeleteConfiguration2(ConfigName)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The target is the name from GetActiveDocumentFullName with its extension changed to .CGR.
    ''' With bUseFolder True, the file name is moved into sConvertedFileLocation.
    ''' </summary>
    Public Function SaveToCATIA(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean
        '//Converts the active part or assembly to CGR.
        Dim sExportExtension As String = ".CGR"
        Dim sSaveAsFullPathAndName As String = GetActiveDocumentFullName()

        sSaveAsFullPathAndName = System.IO.Path.ChangeExtension(sSaveAsFullPathAndName, sExportExtension)

        If bUseFolder = True Then
            ' Plain concatenation, so sConvertedFileLocation must end with a separator.
            sSaveAsFullPathAndName = sConvertedFileLocation + System.IO.Path.GetFileName(sSaveAsFullPathAndName)
        End If

        sSaveAsFullPathAndName = System.IO.Path.ChangeExtension(sSaveAsFullPathAndName, sExportExtension)
        ' SaveAs3 is called with options 0. A result of 0 is treated as success and any other
        ' value as failure.
        Dim iSaveAsResult As Object = m_swModelDoc.SaveAs3(sSaveAsFullPathAndName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0)

        If iSaveAsResult = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The DWG is written beside the active document, under its name with the extension changed to
    ''' .dwg.
    ''' </summary>
    Public Function SaveToDWG() As Boolean
        '//Converts the active part, assembly or drawing to DWG.
        Dim sExportExtension As String = ".dwg"
        Dim warnings As Integer
        Dim errors As Integer

        Dim sSaveAsFullPathAndName As String = GetActiveDocumentFullName()
        sSaveAsFullPathAndName = System.IO.Path.ChangeExtension(sSaveAsFullPathAndName, sExportExtension)

        ' The errors and warnings codes are not examined, so the caller only sees SaveAs4's
        ' Boolean result.
        Return m_swModelDoc.SaveAs4(sSaveAsFullPathAndName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, errors, warnings)
    End Function

End Class
