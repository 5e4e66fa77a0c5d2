' Works on the SolidWorks document held in m_swModelDoc through late-bound calls, with options
' read from checkboxes on Form1. A text helper swaps a lookup string in place and logs each
' before/after pair as a row in a results table. Flat patterns are exported to DWG/DXF once per
' configuration, each made active first. Configurations can also be split into separate part
' files, which are then reopened, trimmed, exported to the chosen neutral formats, saved and
' closed. Failures lower a shared success flag or are written through WriteToErrorLog.
Imports Base.clsLogToFile

Partial Public Class clsSW_LateBind

#Region "Variables"

#End Region

#Region "General Functions"

    ''' <summary>
    ''' sTextNew is ByRef, so the caller receives the changed text. Returns 1 when a substitution
    ''' happened and 0 otherwise. The text is changed the same way in preview mode;
    ''' sPreviewOrReplace only picks the status label, and only the exact value "Replace" gives
    ''' "Replaced.".
    ''' </summary>
    Private Function DoReplaceString(ByRef dtResults As DataTable, ByRef sTextNew As String, ByVal sLookupData As String, ByVal sReplaceData As String, ByVal bCaseSensitive As Boolean, ByVal sPreviewOrReplace As String) As Integer
        Dim sTextOrig As String

        ' Kept before any change so the logged row can show the text before and after.
        sTextOrig = sTextNew


        'Make replacement
        If bCaseSensitive = False Then
            ' An empty lookup still logs a row, with identical old and new text, but returns 0 so
            ' it is not counted as a change.
            If sLookupData = String.Empty Then
                If sPreviewOrReplace = "Replace" Then
                    ' Row values go in the table's column order: document path, status, timestamp,
                    ' original text, new text.
                    dtResults.Rows.Add(m_swModelDoc.GetPathName, "Replaced.", Now, sTextOrig, sTextNew)
                Else
                    dtResults.Rows.Add(m_swModelDoc.GetPathName, "Read OK.", Now, sTextOrig, sTextNew)
                End If
                Return 0
            Else
                ' vbTextCompare ignores case, so a lookup of "rev" also matches "REV" and "Rev".
                If InStr(1, sTextNew, sLookupData, vbTextCompare) > 0 And sLookupData <> "" Then
                    'Replacement text found
                    'Replace String
                    If (InStr(1, sTextNew, "<", vbTextCompare) > 0 And InStr(1, sTextNew, ">", vbTextCompare) > 0) Then
                        ' Start 1 and count -1 replace every occurrence; "Rev A, rev B" with
                        ' lookup "rev" and replacement "R" gives "R A, R B".
                        sTextNew = Replace(sTextNew, sLookupData, sReplaceData, 1, -1, vbTextCompare)
                    Else
                        sTextNew = Replace(sTextNew, sLookupData, sReplaceData, 1, -1, vbTextCompare)
                    End If

                    If sPreviewOrReplace = "Replace" Then
                        dtResults.Rows.Add(m_swModelDoc.GetPathName, "Replaced.", Now, sTextOrig, sTextNew)
                    Else
                        dtResults.Rows.Add(m_swModelDoc.GetPathName, "Read OK.", Now, sTextOrig, sTextNew)
                    End If
                    ' Callers can add up these 1/0 results to count changed texts.
                    Return 1
                Else
                    Return 0
                End If
            End If

        Else
            If sLookupData = String.Empty Then
                If sPreviewOrReplace = "Replace" Then
                    dtResults.Rows.Add(m_swModelDoc.GetPathName, "Replaced.", Now, sTextOrig, sTextNew)
                Else
                    dtResults.Rows.Add(m_swModelDoc.GetPathName, "Read OK.", Now, sTextOrig, sTextNew)
                End If
                Return 0
            Else


                ' vbBinaryCompare needs an exact case match, so "rev" does not match "REV" in this
                ' branch.
                If InStr(1, sTextNew, sLookupData, vbBinaryCompare) > 0 And sLookupData <> "" Then
                    'Replacement text found
                    'Replace String
                    If (InStr(1, sTextNew, "<", vbTextCompare) > 0 And InStr(1, sTextNew, ">", vbTextCompare) > 0) Then
                        sTextNew = Replace(sTextNew, sLookupData, sReplaceData, 1, -1, vbBinaryCompare)
                    Else
                        sTextNew = Replace(sTextNew, sLookupData, sReplaceData, 1, -1, vbBinaryCompare)
                    End If

                    If sPreviewOrReplace = "Replace" Then
                        dtResults.Rows.Add(m_swModelDoc.GetPathName, "Replaced.", Now, sTextOrig, sTextNew)
                    Else
                        dtResults.Rows.Add(m_swModelDoc.GetPathName, "Read OK.", Now, sTextOrig, sTextNew)
                    End If
                    Return 1
                Else
                    Return 0
                End If
            End If

        End If
    End Function


    ''' <summary>
    ''' The return value is whatever the last export call returned. If neither bDWG nor bDXF is set,
    ''' nothing is assigned and the function returns False. bConfigNameSuffix is ByRef but only
    ''' read.
    ''' </summary>
    Public Function ExportFlatPatternView(ByRef oForm1 As Form1, ByVal sNewPathAndFileNameNoEXT As String, ByVal bDWG As Boolean, ByVal bDXF As Boolean, ByRef bConfigNameSuffix As Boolean, ByVal bAddThicknessSuffix As Boolean, ByVal bRemoveBendLines As Boolean) As Boolean
        Dim i As Integer
        Dim vConfNames As Object
        Dim sConfName As String
        Dim sTargetFileName As String
        Dim swSheetMetalFeat As Object
        Dim vSheetTable As Object

        sTargetFileName = ""

        'Show Config (if requested)
        vConfNames = m_swModelDoc.GetConfigurationNames
        ' When no configuration names come back, the else branch saves sheets as DWG instead of
        ' exporting flat patterns.
        If vConfNames IsNot Nothing Then   'Config(s) required?
            For i = 0 To UBound(vConfNames)
                sConfName = vConfNames(i)
                ' The configuration must be active before thickness is read and before export,
                ' since both act on the shown configuration.
                m_swModelDoc.ShowConfiguration2(sConfName)
                If oForm1.chkForceRebuild.Checked = True Then
                    ForceRebuild()
                End If
                'Change File Name
                If bConfigNameSuffix = True Then
                    ' Example: "C:\Out\Bracket" with configuration "Long" gives "C:\Out\Bracket -
                    ' Long".
                    sTargetFileName = sNewPathAndFileNameNoEXT & " - " & sConfName
                Else
                    sTargetFileName = sNewPathAndFileNameNoEXT
                End If

                'Get the sheet thickness info
                If bAddThicknessSuffix = True Then
                    'Iterate through features in _this config_, use config specific data
                    swSheetMetalFeat = m_swModelDoc.FirstFeature
                    While Not swSheetMetalFeat Is Nothing
                        If swSheetMetalFeat.GetTypeName = "SheetMetal" Then
                            ' The API gives thickness in metres, so 0.002 becomes "2mm" and the
                            ' name becomes "C:\Out\Bracket - Long - 2mm". ToString follows the
                            ' current culture's decimal separator.
                            sTargetFileName = sTargetFileName & " - " & (swSheetMetalFeat.GetDefinition.Thickness * 1000).ToString & "mm"
                            ' Only the first SheetMetal feature found is used.
                            Exit While     'There should only be one sheet metal feature - Get out
                        End If

                        swSheetMetalFeat = swSheetMetalFeat.GetNextFeature
                    End While
                End If

                If bDWG = True Then
                    ExportFlatPatternView = m_swModelDoc.ExportFlatPatternView(sTargetFileName & ".dwg", bRemoveBendLines)
                End If
                If bDXF = True Then
                    ' With both formats set, the return value reflects only the DXF export.
                    ExportFlatPatternView = m_swModelDoc.ExportFlatPatternView(sTargetFileName & ".dxf", bRemoveBendLines)
                End If

            Next i

        Else
            'No Config (only Default), this is the lowest common denominator
            'Change Model tab (for dwg and dxf this is what we get)
            '-------------------------------------------------------------

            With m_swModelDoc
                vSheetTable = .GetSheetNames
                ' Assumes at least one sheet name exists; index 0 on an empty result would throw.
                .ActivateSheet(vSheetTable(0))  'Select the first sheet
                '------------------------------------------------------------

                'Save as DWG/DXF
                ExportFlatPatternView = SaveAs(m_swModelDoc, sNewPathAndFileNameNoEXT, ".dwg")      'should give only one sheet (Default Model only)
                If UBound(vSheetTable) > 0 Then
                    .ActivateSheet(vSheetTable(1))     'should give only the first layout (Default Layout only)
                    ' Only the second sheet gets this " 2.dwg" file, e.g. "Bracket 2.dwg"; later
                    ' sheets are not saved and this result is not checked.
                    SaveAs(m_swModelDoc, sNewPathAndFileNameNoEXT, " 2.dwg")
                End If
            End With

        End If

    End Function


    ''' <summary>
    ''' Two passes share aModelList. The first pass saves each configuration as its own part. The
    ''' second reopens each saved part, runs DeleteConfig, applies the checked exports, saves it and
    ''' closes it. Any failed save clears success but work continues. An exception logs its message
    ''' and returns False, leaving any files already written.
    ''' </summary>
    Public Function SaveConfigurationsAsFiles(ByVal oForm1 As Form1, ByVal sNewPath As String, ByVal sOriginalFileName As String, ByVal sNewPathAndFileNameNoEXT As String) As Boolean
        Dim success As Boolean
        Dim boolstatus As Boolean
        Dim sConfName As String
        Dim aModelList(0) As String

        Dim i As Integer    'loop
        Dim iOpenDocError As Integer
        Dim iOpenDocWarning As Integer

        Dim vConfNames As Object
        Dim swConfigDoc As Object

        success = True

        Try
            'Loop through configurations
            vConfNames = m_swModelDoc.GetConfigurationNames
            ' If GetConfigurationNames returns Nothing, UBound throws and the Catch returns False.
            For i = 0 To UBound(vConfNames)
                sConfName = vConfNames(i)
                boolstatus = m_swModelDoc.ShowConfiguration2(sConfName)
                If oForm1.chkForceRebuild.Checked = True Then
                    ForceRebuild()
                End If

                'Save each config as its own part
                If sConfName <> "" Then
                    If InStr(1, sConfName, ":") <> 0 Then   'Config name is a file_path:config name - this screws up the components
                        ' Only the first colon is replaced, so "Sub:Long" becomes "Sub_Long" and
                        ' the name can be used as part of a file name.
                        sConfName = Left(sConfName, InStr(1, sConfName, ":") - 1) & "_" & Mid(sConfName, InStr(1, sConfName, ":") + 1)
                    End If

                    'Prevent double saving if the config name is the same as the file name
                    If UCase(sNewPathAndFileNameNoEXT & ".sldprt") = UCase(sNewPath & sOriginalFileName & sConfName & ".sldprt") Then
                        ' Example: target "C:\Out\BracketA", path "C:\Out\", original "Bracket"
                        ' and configuration "A" compare equal ignoring case, so the configuration
                        ' becomes "A_1" and the file "BracketA_1.sldprt".
                        sConfName = sConfName & "_1"
                    End If

                    'Add file name to array
                    ReDim Preserve aModelList(0 To UBound(aModelList) + 1)
                    ' The array starts with one empty slot and grows by one per saved
                    ' configuration, so index 0 stays unused and the second loop starts at 1.
                    aModelList(UBound(aModelList)) = sOriginalFileName & sConfName
                    Me.m_swModelDoc.ShowConfiguration2(sConfName)


                    'Save Parts
                    boolstatus = SaveAs(m_swModelDoc, sNewPath & aModelList(UBound(aModelList)), ".sldprt")
                    ' One failed save marks the whole run as failed without stopping the loop.
                    If boolstatus = False Then
                        success = False
                    End If
                End If
            Next i

            'Then export the models as new configurations
            'We can use this function for parts and assemblies
            For i = 1 To UBound(aModelList)
                ' Opens silently. A Nothing result skips the entry without changing success. The
                ' error and warning integers are reused later by Save3.
                swConfigDoc = Me.m_swApp.OpenDoc6(sNewPath & aModelList(i) & ".sldprt", swDocPART, swOpenDocOptions_e.swOpenDocOptions_Silent Or swOpenDocOptions_e.swOpenDocOptions_AutoMissingConfig, "", iOpenDocError, iOpenDocWarning)
                If Not swConfigDoc Is Nothing Then
                    ' DeleteConfig runs on the reopened copy before any export, so every export
                    ' reflects its result.
                    Me.DeleteConfig(swConfigDoc)

                    If oForm1.chkSaveConfig_DeleteDesignTable.Checked = True Then
                        swConfigDoc.DeleteDesignTable()
                    End If
                    'Re-Save individual configs
                    If oForm1.chkConfigToACIS.Checked = True Then
                        ' Each checked format is exported from the same reopened part under the
                        ' same base name; the extension passed to SaveAs picks the format.
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".sat")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If
                    If oForm1.chkConfigToCGR.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".cgr")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If
                    If oForm1.chkConfigToeDrawing.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".eprt")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If
                    If oForm1.chkConfigToIGES.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".igs")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If

                    If oForm1.chkConfigToJPEG.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".jpg")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If

                    If oForm1.chkConfigToParasolid.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".x_t")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If

                    ' Controlled by the ProE checkbox but follows the same pattern, producing a
                    ' ".prt" file.
                    If oForm1.chkProEConfigToProEPart.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".prt")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If

                    If oForm1.chkConfigToSTEP.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".step")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If


                    If oForm1.chkConfigToSTL.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".stl")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If

                    If oForm1.chkConfigToTif.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".tif")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If

                    'vrml
                    If oForm1.chkConfigToVRML.Checked = True Then
                        boolstatus = SaveAs(swConfigDoc, sNewPath & aModelList(i), ".wrl")
                        If boolstatus = False Then
                            success = False
                        End If
                    End If
                    ' Saves the changes to the part file after the exports; a False result also
                    ' clears success.
                    If Not swConfigDoc.Save3(SWCONST.swSaveAsOptions_e.swSaveAsOptions_Silent, iOpenDocError, iOpenDocWarning) Then success = False
                    ' Closed by full path so each reopened part is released before the next one is
                    ' opened.
                    CloseDocument(sNewPath & aModelList(i) & ".sldprt")
                End If
            Next

            ' True only if every save and export in both passes returned True.
            SaveConfigurationsAsFiles = success

        Catch ex As Exception
            ' Only the message text is logged; the third argument is empty.
            WriteToErrorLog(Title.Error, ex.Message, "")
            SaveConfigurationsAsFiles = False
        End Try

    End Function

#End Region


End Class
