Imports System.Runtime.InteropServices
Imports swconst
Imports System.IO

Partial Public Class clsSW_LateBind

#Region "Variables"
#End Region

#Region "Methods"
    Public Function SaveToPDF3D(oForm1 As Form1, bUseFolder As Boolean, sConvertedFileLocation As String, bExportAs3D As Boolean) As Boolean
        Dim boolstatus As Boolean
        Dim i As Integer
        Dim errors As Integer
        Dim warnings As Integer
        Dim sExt As String
        Dim vSheetNames As Object
        Dim vSheets() As Object
        Dim vSheet As Object
        Dim saSheetPrefs() As String
        Dim vSheetPrefs As Object
        Dim vResult As Object

        Dim swExportPDFData As Object

        '----------------------------------
        ' Get the export PDF data object
        '----------------------------------
        swExportPDFData = m_swApp.GetExportFileData(swExportDataFileType_e.swExportPdfData)
        swExportPDFData.ExportAs3D = bExportAs3D

        sExt = ".pdf" 'or PDF
        Dim sFileName As String = GetActiveDocumentFullName()
        ' Upper-casing makes ".slddrw" match as well; any other extension takes the part or
        ' assembly branch.
        If System.IO.Path.GetExtension(sFileName).ToUpper = ".SLDDRW" Then
            If oForm1.radActiveSheet.Checked Then
                Dim saCurrentSheet(0) As String
                Dim vCurrentSheet As Object
                saCurrentSheet(0) = m_swModelDoc.GetCurrentSheet.GetName
                vCurrentSheet = saCurrentSheet
                boolstatus = swExportPDFData.SetSheets(swExportDataSheetsToExport_e.swExportData_ExportCurrentSheet, vCurrentSheet)
            ElseIf oForm1.radAllSheets.Checked Then
                'The variable oForm1.chkConvert_SaveSheetsToIndividualPDF.Checked controls whether we export each sheet to its own PDF file, with name "drawingname_sheetname.pdf"
                vSheetNames = m_swModelDoc.GetSheetNames
                ReDim vSheets(UBound(vSheetNames))
                If oForm1.chkConvert_SaveSheetsToIndividualPDF.Checked = False Then
                    'Export all sheets in one pdf file
                    For i = 0 To UBound(vSheetNames)
                        ' A sheet is only returned by GetCurrentSheet once it is active, so each
                        ' one is activated in turn. After the loop the last sheet stays active.
                        boolstatus = m_swModelDoc.ActivateSheet(vSheetNames(i))
                        vSheet = m_swModelDoc.GetCurrentSheet
                        vSheets(i) = vSheet
                    Next i

                    'Needed for retaining dwg sheet format properties: 
                    '   - drawing size (eg. A4), 
                    '   - scale (eg. 1:5)
                    boolstatus = swExportPDFData.SetSheets(swExportDataSheetsToExport_e.swExportData_ExportSpecifiedSheets, vSheets)

                Else 'Each sheet gets its own pdf file (with different prefix)
                    'Dirty Hack:
                    'To simplify code, I will put the code for individual export to pdf for the case of "Current" sheet, then hack into code below so as to loop through all sheets

                    'Change the file name
                    If bUseFolder Then
                        ' The folder is joined by plain concatenation, so it must already end with
                        ' a separator.
                        sFileName = sConvertedFileLocation & System.IO.Path.GetFileName(sFileName)
                    End If
                    sFileName = Base.clsUtil.Path_FixTrailingSeparator(System.IO.Path.GetDirectoryName(sFileName), "") & System.IO.Path.GetFileNameWithoutExtension(sFileName)

                    vResult = True
                    For i = 0 To UBound(vSheetNames)
                        'Export each sheet individually to pdf
                        boolstatus = m_swModelDoc.ActivateSheet(vSheetNames(i))
                        vSheet = m_swModelDoc.GetCurrentSheet
                        vSheets(i) = vSheet

                        ' A fresh array on every pass, so each SetSheets call gets its own
                        ' one-element array.
                        saSheetPrefs = New String(0) {}  'Redefine array each time
                        saSheetPrefs(0) = m_swModelDoc.GetCurrentSheet.GetName
                        vSheetPrefs = saSheetPrefs
                        'Attach this sheet name to the individual sheet export file
                        boolstatus = swExportPDFData.SetSheets(swExportDataSheetsToExport_e.swExportData_ExportCurrentSheet, vSheetPrefs)

                        ' One PDF per sheet, named base name, underscore, sheet name and ".pdf";
                        ' "D:\Out\Frame" with sheet "Sheet1" gives "D:\Out\Frame_Sheet1.pdf". A failed
                        ' sheet fails the whole export.
                        If Not m_swModelDoc.Extension.SaveAs(sFileName & "_" & saSheetPrefs(0) & sExt,
                            swSaveAsVersion_e.swSaveAsCurrentVersion,
                            swSaveAsOptions_e.swSaveAsOptions_Silent, swExportPDFData, errors, warnings) Then vResult = False
                    Next i
                    ' Returns here so the combined SaveAs below does not run again for this mode.
                    Return vResult
                End If
            ElseIf oForm1.radSpecifySheetNumber.Checked Then
                vSheetNames = m_swModelDoc.GetSheetNames
                ReDim vSheets(UBound(vSheetNames))
                For i = 0 To UBound(vSheetNames)
                    ' The entered number is 1-based, so "3" selects index 2. Non-numeric text
                    ' makes CInt throw. An out-of-range number activates nothing, and nothing is
                    ' exported.
                    If i = CInt(oForm1.txtSpecifySheetNumber.Text) - 1 Then
                        boolstatus = m_swModelDoc.ActivateSheet(vSheetNames(i))
                        Exit For
                    Else 'Continue on the for loop
                    End If
                Next i
                If Not boolstatus Then Return False
                Dim saCurrentSheet(0) As String
                Dim vCurrentSheet As Object
                saCurrentSheet(0) = m_swModelDoc.GetCurrentSheet.GetName
                vCurrentSheet = saCurrentSheet
                'Needed for retaining dwg sheet format properties: 
                '   - drawing size (eg. A4), 
                '   - scale (eg. 1:5)
                boolstatus = swExportPDFData.SetSheets(swExportDataSheetsToExport_e.swExportData_ExportCurrentSheet, vCurrentSheet)
            End If

            ' ChangeExtension swaps only the last extension: "Frame.SLDDRW" becomes "Frame.pdf".
            sFileName = System.IO.Path.ChangeExtension(sFileName, sExt)

            If bUseFolder Then
                ' Concatenated as is: "D:\Out\" plus "Frame.pdf" gives "D:\Out\Frame.pdf"; without
                ' the trailing separator it would give "D:\OutFrame.pdf".
                sFileName = sConvertedFileLocation & System.IO.Path.GetFileName(sFileName)
            End If
            ' If no sheet option is checked, this still saves, using the export data with only
            ' ExportAs3D set.
            vResult = m_swModelDoc.Extension.SaveAs(sFileName,
                                                        swSaveAsVersion_e.swSaveAsCurrentVersion,
                                                        swSaveAsOptions_e.swSaveAsOptions_Silent, swExportPDFData, errors, warnings)

        Else
            sFileName = System.IO.Path.ChangeExtension(sFileName, sExt)

            If bUseFolder Then
                sFileName = sConvertedFileLocation & System.IO.Path.GetFileName(sFileName)

            End If

            '----------------------------------
            ' Get the export PDF data object
            '----------------------------------
            swExportPDFData = m_swApp.GetExportFileData(swExportDataFileType_e.swExportPdfData)
            swExportPDFData.ExportAs3D = bExportAs3D

            vResult = m_swModelDoc.Extension.SaveAs(sFileName,
                        swSaveAsVersion_e.swSaveAsCurrentVersion,
                        swSaveAsOptions_e.swSaveAsOptions_Silent, swExportPDFData, errors, warnings)
        End If
        ' The SaveAs result is held as Object and converted to Boolean on return.
        Return vResult

    End Function

    ''' <summary>
    ''' Wraps each object so COM receives an array of IDispatch references.
    ''' </summary>
    Public Function ObjectArrayToDispatchWrapperArray(Objects As Object()) As DispatchWrapper()
        Dim NumObjects As Integer
        Dim DispArr() As DispatchWrapper
        Dim j As Integer

        ' Redim DispArr with the upper bound index of Objects
        NumObjects = Objects.GetUpperBound(0)
        ReDim DispArr(NumObjects)

        For j = 0 To NumObjects
            ' Convert and return the input values as an array of IDispatch-based 
            ' COM objects
            DispArr(j) = New DispatchWrapper(Objects(j))
        Next j

        Return DispArr
    End Function

    Public Function SaveToSLDLFP() As Boolean
        'Saving to different format
        Dim errors As Integer
        Dim sExportExtension As String = ".sldlfp"

        Dim warnings As Integer

        Dim sFileName As String
        sFileName = GetActiveDocumentFullName()
        ' "Bracket.SLDPRT" becomes "Bracket.sldlfp" in the same folder.
        sFileName = System.IO.Path.ChangeExtension(sFileName, sExportExtension)  'This automatically calculates the new extension!  Good

        SaveToSLDLFP = m_swModelDoc.SaveAs4(sFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, errors, warnings)

    End Function

    'Split them into 2 function for expansion of allowed encoding types
    Public Function SaveToSLDLFP(bUseFolder, sConvertedFileLocation) As Boolean
        'Saving to different format
        Dim errors As Integer
        Dim sExportExtension As String = ".sldlfp"

        Dim warnings As Integer

        Dim sFileName As String
        sFileName = GetActiveDocumentFullName()
        sFileName = System.IO.Path.ChangeExtension(sFileName, sExportExtension)  'This automatically calculates the new extension!  Good

        If bUseFolder = True Then
            ' The folder must end with a separator, because only the file name is appended to it.
            sFileName = sConvertedFileLocation + System.IO.Path.GetFileName(sFileName)
        End If

        SaveToSLDLFP = m_swModelDoc.SaveAs4(sFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, errors, warnings)
    End Function

    Public ReadOnly Property GetSTEP_Settings() As String
        Get
            GetSTEP_Settings = String.Empty
            ' It tries to attach to a running instance first, then starts one. If both fail, the
            ' user is told and an empty string is returned.
            If False = GetSW(True) Then
                System.Windows.Forms.Application.DoEvents()              'Required to load SolidWorks.
                If False = CreateSW(True) Then
                    MsgBox("Cannot connect to SolidWorks!" & vbNewLine & "Verify that it is installed and that enough memory is available.")
                    Exit Property
                End If
            End If

            If m_swApp IsNot Nothing Then
                ' If the preference read throws, only the heading and the closing line are
                ' returned.
                Try
                    GetSTEP_Settings = "Current STEP Settings:"
                    ' A returned value of 214 reads "STEP AP214 format".
                    GetSTEP_Settings += vbNewLine & "STEP version number = STEP AP" & m_swApp.GetUserPreferenceIntegerValue(swConst.swUserPreferenceIntegerValue_e.swStepAP).ToString & " format"
                Catch ex As Exception

                End Try
                GetSTEP_Settings += vbNewLine & vbNewLine & "Use SolidWorks to change this setting."
            End If
        End Get

    End Property

    Public Function SaveToSTEP() As Boolean
        'Saving to different format
        Dim errors As Integer

        Dim sExportExtension As String = ".step"

        Dim warnings As Integer
        Dim sFileName As String
        sFileName = GetActiveDocumentFullName()

        ' Only the extension changes, so the STEP file is written next to the source document.
        sFileName = System.IO.Path.ChangeExtension(sFileName, sExportExtension)  'This automatically calculates the new extension!  Good
        SaveToSTEP = m_swModelDoc.SaveAs4(sFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, errors, warnings)

    End Function

    Public Function SaveToSTEP(bUseFolder, sConvertedFileLocation) As Boolean
        'Saving to different format
        Dim errors As Integer

        Dim sExportExtension As String = ".step"

        Dim warnings As Integer
        Dim sFileName As String
        sFileName = GetActiveDocumentFullName()
        sFileName = System.IO.Path.ChangeExtension(sFileName, sExportExtension)  'This automatically calculates the new extension!  Good

        If bUseFolder = True Then
            sFileName = sConvertedFileLocation + System.IO.Path.GetFileName(sFileName)
        End If

        SaveToSTEP = m_swModelDoc.SaveAs4(sFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, errors, warnings)

    End Function

#End Region

End Class
