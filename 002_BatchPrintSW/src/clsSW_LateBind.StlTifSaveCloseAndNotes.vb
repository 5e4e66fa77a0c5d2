Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports Base

Partial Public Class clsSW_LateBind

#Region "SolidWorks Settings"
    ''' <summary>
    ''' Attaches to a running SolidWorks or starts one. If neither works, it shows a message and
    ''' returns an empty string rather than throwing.
    ''' </summary>
    Public ReadOnly Property GetSTL_Settings() As String
        Get
            Dim Msg As String = String.Empty
            If GetSW(True) = False Then
                'Load SolidWorks
                Application.DoEvents()
                If CreateSW(True) = False Then
                    MsgBox("Cannot connect to SolidWorks!" & vbCrLf &
                           "Verify that it is installed and that enough memory is available.")
                    Return Msg
                End If
            End If

            If m_swApp IsNot Nothing Then
                Msg = "Current STL Settings:"
                'STL Binary Format
                Msg &= vbNewLine & "STL Binary Format = " & m_swApp.GetUserPreferenceToggle(SWCONST.swUserPreferenceToggle_e.swSTLBinaryFormat)

                'Do Not Translate Part To Positive Space 
                Msg &= vbNewLine & "STL Dont Translate To Positive = " & m_swApp.GetUserPreferenceToggle(SWCONST.swUserPreferenceToggle_e.swSTLDontTranslateToPositive)

                'Component By Component  | One File
                Msg &= vbNewLine & "STL Components Into One File = " & m_swApp.GetUserPreferenceToggle(SWCONST.swUserPreferenceToggle_e.swSTLComponentsIntoOneFile)

                'Automatic Error Checking 
                Msg &= vbNewLine & "STL Check For Interference = " & m_swApp.GetUserPreferenceToggle(SWCONST.swUserPreferenceToggle_e.swSTLCheckForInterference)

                'Deviation (0.2 is "Very fine")
                Msg &= vbNewLine & "STL Deviation = " & m_swApp.GetUserPreferenceDoubleValue(SWCONST.swUserPreferenceDoubleValue_e.swSTLDeviation)

                'Angle Tolerance (deg)
                Msg &= vbNewLine & "STL Angle Tolerance = " & m_swApp.GetUserPreferenceDoubleValue(SWCONST.swUserPreferenceDoubleValue_e.swSTLAngleTolerance)

                ' m_swModelDoc can be Nothing when no document is open. The late-bound call then
                ' throws, and catching it keeps the application-level settings in the report.
                Try 'to catch exception
                    'Task Pane>Settings> Manage: Save As>"Coordinate System"
                    Msg &= vbNewLine & "Save As Coordinate System = " & m_swModelDoc.GetUserPreferenceStringValue(SWCONST.swUserPreferenceStringValue_e.swFileSaveAsCoordinateSystem)
                Catch ex As Exception
                    'nop
                End Try

                Msg &= vbNewLine & vbNewLine & "Use SolidWorks to change these settings."
            End If
            Return Msg
        End Get
    End Property

    Public Sub SetUserPreferenceToggle(bValue As Boolean)
        'DXF Scale
        m_swApp.SetUserPreferenceIntegerValue(SWCONST.swUserPreferenceIntegerValue_e.swDxfOutputNoScale, If(bValue, 1, 0))
    End Sub

    ''' <summary>
    ''' Save to STL settings
    ''' </summary>
    ''' <returns>false if save error</returns>
    Public Function SaveToSTL() As Boolean
        Dim sExportExtension As String = ".stl"
        Dim filePath As String = GetActiveDocumentFullName()
        ' ChangeExtension keeps the folder and base name, for example "Bracket.SLDPRT" becomes
        ' "Bracket.stl". The extension is the only thing that separates the STL save from the TIF
        ' save.
        Dim newFileName As String = System.IO.Path.ChangeExtension(filePath, sExportExtension)

        Dim longstatus As Integer
        Dim longwarnings As Integer
        ' Save the file using the Save As command
        ' Specify the folder and file type to save to
        Return m_swModelDoc.SaveAs4(newFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, longstatus, longwarnings)
    End Function

    ''' <summary>
    ''' Save to STL settings
    ''' </summary>
    ''' <returns>false if save error</returns>
    Public Function SaveToSTL(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean
        Dim sExportExtension As String = ".stl"
        Dim filePath As String = GetActiveDocumentFullName()
        Dim newFileName As String = System.IO.Path.ChangeExtension(filePath, sExportExtension)
        ' The folder is joined by plain concatenation, so it must end with a path separator. For
        ' example "C:\out\" + "Bracket.stl" gives "C:\out\Bracket.stl", while "C:\out" would give
        ' "C:\outBracket.stl".
        If bUseFolder = True Then newFileName = sConvertedFileLocation + System.IO.Path.GetFileName(newFileName)

        Dim longstatus As Integer
        Dim longwarnings As Integer
        ' Save the file using the Save As command
        ' Specify the folder and file type to save to
        Return m_swModelDoc.SaveAs4(newFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, longstatus, longwarnings)
    End Function

    '------------------
    'Save As TIF
    '------------------
    ''' <summary>
    ''' Save to TIF settings
    ''' </summary>
    ''' <returns>false if save error</returns>
    Public Function SaveToTIF() As Boolean
        Dim sExportExtension As String = ".tif"
        Dim filePath As String = GetActiveDocumentFullName()
        Dim newFileName As String = System.IO.Path.ChangeExtension(filePath, sExportExtension)

        Dim longstatus As Integer
        Dim longwarnings As Integer
        ' Save the file using the Save As command
        ' Specify the folder and file type to save to
        Return m_swModelDoc.SaveAs4(newFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, longstatus, longwarnings)
    End Function

    ''' <summary>
    ''' Save to TIF settings
    ''' </summary>
    ''' <returns>false if save error</returns>
    Public Function SaveToTIF(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean
        Dim sExportExtension As String = ".tif"
        Dim filePath As String = GetActiveDocumentFullName()
        Dim newFileName As String = System.IO.Path.ChangeExtension(filePath, sExportExtension)
        If bUseFolder = True Then newFileName = sConvertedFileLocation + System.IO.Path.GetFileName(newFileName)

        Dim longstatus As Integer
        Dim longwarnings As Integer
        ' Save the file using the Save As command
        ' Specify the folder and file type to save to
        Return m_swModelDoc.SaveAs4(newFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, longstatus, longwarnings)
    End Function

#End Region

    ''' <summary>
    ''' A failed save is retried once. A second failure is only logged and not rethrown, so callers
    ''' cannot tell that it failed.
    ''' </summary>
    Public Sub Save()
        Dim longstatus As Integer
        Dim longwarnings As Integer

        'Save using data member
        Try
            'Save dwg
            m_swModelDoc.Save3(SWCONST.swSaveAsOptions_e.swSaveAsOptions_Silent, longstatus, longwarnings)
        Catch
            Try
                'Save again
                m_swModelDoc.Save3(SWCONST.swSaveAsOptions_e.swSaveAsOptions_Silent, longstatus, longwarnings)
            Catch ex As Exception
                clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exporting, ex.Message, "")
            End Try
        End Try
    End Sub

    Public Sub SaveAndCloseDocument(ByVal sDocumentName As String)
        'Save
        Dim longstatus As Integer
        Dim longwarnings As Integer
        'Save the file
        m_swModelDoc.Save3(SWCONST.swSaveAsOptions_e.swSaveAsOptions_Silent, longstatus, longwarnings)
        'Close the file
        Try
            ' A failed close is retried once, and a second failure is only logged.
            m_swApp.CloseDoc(sDocumentName)
        Catch
            Try
                'Close the file again
                m_swApp.CloseDoc(sDocumentName)
            Catch ex As Exception
                clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exporting, ex.Message, "")
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Unconditionally close specified document
    ''' </summary>
    ''' <param name="sDocumentName"></param>
    ''' <remarks></remarks>
    Public Sub CloseDocument(ByVal sDocumentName As String)
        Try
            m_swApp.CloseDoc(sDocumentName)
        Catch
            Try
                'Close the file again
                m_swApp.CloseDoc(sDocumentName)
            Catch ex As Exception
                clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exporting, ex.Message, "")
            End Try
        End Try
    End Sub

    Public Sub CloseAllDocuments(ByVal bSaveDocument As Boolean)
        Dim longstatus As Integer
        Dim longwarnings As Integer
        Dim sDocumentList() As String 'Document List
        sDocumentList = GetAllOpenDocumentFullNames("")
        For Each sDocumentName As String In sDocumentList
            If bSaveDocument Then
                ' Save the file
                ActivateDocByName(sDocumentName)
                m_swModelDoc.Save3(SWCONST.swSaveAsOptions_e.swSaveAsOptions_Silent, longstatus, longwarnings)
            End If

            'Close the file
            Try
                m_swApp.CloseDoc(sDocumentName)
            Catch
                Try
                    'Close the file again
                    m_swApp.CloseDoc(sDocumentName)
                Catch ex As Exception
                    clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exporting, ex.Message, "")
                End Try
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Walks every note in every view and looks for each lookup term. Index LBound of both arrays
    ''' is skipped, and sReplaceDataFromExcel must reach at least UBound of sLookupDataFromExcel.
    ''' Notes are written back only when sPreviewOrReplace is exactly "Replace"; any other value
    ''' only previews. Returns False only when the document has no views.
    ''' </summary>
    Public Function TextNoteSearchReplace(ByRef dtResults As DataTable, ByRef lTextMatches As Long,
                                          ByRef sLookupDataFromExcel() As String,
                                          ByRef sReplaceDataFromExcel() As String,
                                          ByVal bCaseSensitive As Boolean, ByVal sPreviewOrReplace As String) As Boolean
        Dim i As Long
        Dim j As Long
        Dim lTextCount As Long
        Dim sText As String

        Dim swDraw As Object = m_swModelDoc
        Dim Note As Object
        Dim vView As Object

        'goto each note in document & replace text if found
        Try
            ' A document that is not a drawing lacks GetFirstView, so the late-bound call throws.
            ' It is logged as "Not a drawing." and nothing is counted.
            vView = swDraw.GetFirstView
        Catch ex As Exception
            'no views on drawing
            dtResults.Rows.Add(m_swModelDoc.GetPathName, "Not a drawing.", Now, "", "")
            Return False
        End Try

        'Step through the views
        Do While Not vView Is Nothing
            ' Step through the annotations in the view
            Note = vView.GetFirstNote

            Do While Not Note Is Nothing
                ' Keeps the form responsive during long walks over large drawings.
                System.Windows.Forms.Application.DoEvents()
                'https://www.codestack.net/solidworks-api/document/note/
                If Note.IsCompoundNote Then
                    ' A compound note keeps its text in fragments indexed from 1. Each fragment is
                    ' searched and written back on its own.
                    lTextCount = Note.GetTextCount
                    For i = 1 To lTextCount
                        sText = Note.GetTextAtIndex(i)
                        For j = LBound(sLookupDataFromExcel) + 1 To UBound(sLookupDataFromExcel)
                            If DoReplaceString(dtResults, sText, sLookupDataFromExcel(j), sReplaceDataFromExcel(j), bCaseSensitive, sPreviewOrReplace) > 0 Then
                                If sPreviewOrReplace = "Replace" Then
                                    'Save the updated note text
                                    Note.SetTextAtIndex(i, sText)
                                End If
                                ' Counts once per fragment and lookup term that match, not once
                                ' per occurrence. For example, a term found three times in one
                                ' note adds 1.
                                lTextMatches += 1
                            End If
                        Next j
                    Next i
                Else
                    sText = Note.GetText
                    For j = LBound(sLookupDataFromExcel) + 1 To UBound(sLookupDataFromExcel)
                        If DoReplaceString(dtResults, sText, sLookupDataFromExcel(j), sReplaceDataFromExcel(j), bCaseSensitive, sPreviewOrReplace) > 0 Then
                            If sPreviewOrReplace = "Replace" Then
                                'Save the updated note text
                                Note.SetText(sText)
                            End If
                            ' Same counting rule as for compound notes: one per note and matching
                            ' term.
                            lTextMatches += 1
                        End If
                    Next j
                End If

                'get next Note in View
                Note = Note.GetNext
            Loop

            'get next view
            vView = vView.GetNextView
        Loop

        'finish up!
        Return True
    End Function

End Class
