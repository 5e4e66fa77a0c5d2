' Runs batch output jobs against the document in m_swModelDoc and the application object m_swApp,
' both class state set elsewhere, with options read from Form1 checkboxes. One method opens the
' drawing that shares the model's base name and saves a copy for each configuration after pointing
' its views at it. Another turns the model to each checked standard view and writes images through
' PrepareToSaveAs. The rest fill result tables with dependencies, mass properties and BOM rows.
' Each public method logs any exception and reports failure through its return value (a message or
' False) rather than throwing.
Imports Base
Partial Public Class clsSW_LateBind

    ''' <summary>
    ''' Returns "" when every copy saved, else a message. Once a save fails, sReturnError keeps its
    ''' text even if later configurations save fine.
    ''' </summary>
    Public Function SaveConfigurationsAsDrawings(ByVal oForm1 As Form1, ByVal sPathAndFileName As String, ByVal sNewPath As String, ByVal sPrefixWithFileName As String, ByVal sNewPathAndFileNameNoEXT As String) As String
        Dim sReturnError As String = ""

        Dim sConfig As String = ""
        Dim sConfigs As Object
        Dim Errors As Integer
        Dim Warnings As Integer

        Try
            ' The drawing path is the input path with its extension swapped, so the drawing must
            ' sit next to the model with the same base name; otherwise the function returns early
            ' without closing anything.
            Dim swDrawModelDoc As Object = m_swApp.OpenDoc6(System.IO.Path.ChangeExtension(sPathAndFileName, ".SLDDRW"), swDocDRAWING, swOpenDocOptions_e.swOpenDocOptions_Silent Or swOpenDocOptions_e.swOpenDocOptions_AutoMissingConfig, "", Errors, Warnings)
            If (swDrawModelDoc Is Nothing) Then
                SaveConfigurationsAsDrawings = "Cannot open SLDDRW."
                Exit Function
            Else
                ' Configuration names come from the model in m_swModelDoc, not from the drawing,
                ' so the model must already be open. If this returns Nothing, UBound throws and
                ' the Catch reports it.
                sConfigs = m_swModelDoc.GetConfigurationNames

                For n As Integer = 0 To UBound(sConfigs)
                    sConfig = CStr(sConfigs(n))
                    ' The model is switched to each configuration (and rebuilt if chosen) before
                    ' the drawing views are retargeted to it.
                    m_swModelDoc.ShowConfiguration2(sConfig)
                    If oForm1.chkForceRebuild.Checked = True Then
                        ForceRebuild()
                    End If

                    If sConfig = "" Then
                        'Do nothing
                    Else
                        ' Brings the drawing forward again after the model was changed, before its
                        ' views are edited.
                        m_swApp.ActivateDoc2(System.IO.Path.ChangeExtension(sPathAndFileName, ".SLDDRW"), False, Errors)
                        'VisualStudio 2008 does not like ":"
                        If InStr(1, sConfig, ":") Then
                            ' Only the first colon is replaced, e.g. "Default:1" becomes
                            ' "Default_1". This changed name is what the views reference and what
                            ' goes into the file name.
                            sConfig = Left(sConfig, InStr(1, sConfig, ":") - 1) + "_" + Mid(sConfig, InStr(1, sConfig, ":") + 1)
                        End If

                        Dim swView As Object
                        ' The first view returned is the sheet itself, so it is skipped and only
                        ' the real drawing views get the configuration.
                        swView = swDrawModelDoc.GetFirstView
                        swView = swView.GetNextView()
                        While Not swView Is Nothing
                            swView.ReferencedConfiguration = sConfig
                            swView = swView.GetNextView
                        End While
                        swDrawModelDoc.ForceRebuild()
                        ' Compared without case. If the per-configuration name equals the caller's
                        ' own output name, "_1" is appended so the two files don't collide, e.g. a
                        ' config "A" whose name matches sNewPathAndFileNameNoEXT is saved as
                        ' "...A_1.SLDDRW".
                        If UCase(sNewPathAndFileNameNoEXT + ".SLDDRW") = UCase(sNewPath + sPrefixWithFileName + sConfig + ".SLDDRW") Then
                            sConfig = sConfig + "_1"
                        End If
                        ' Save-as-copy leaves the open drawing at its original path, so each loop
                        ' pass saves from the same open document.
                        Dim bSaveAs4 As Boolean = swDrawModelDoc.SaveAs4((sNewPath + sPrefixWithFileName + sConfig + ".SLDDRW"), swSaveAsVersion_e.swSaveAsCurrentVersion, swSaveAsOptions_e.swSaveAsOptions_Silent Or swSaveAsOptions_e.swSaveAsOptions_Copy, Errors, Warnings)
                        If bSaveAs4 = False Then
                            sReturnError = "Error saving drawing."
                        End If
                    End If
                Next
            End If
            ' The drawing is closed on the normal path here and on the exception path below, so it
            ' never stays open between files.
            CloseDocument((System.IO.Path.ChangeExtension(sPathAndFileName, ".SLDDRW")))
            SaveConfigurationsAsDrawings = sReturnError

        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Application, ex.Message, "")
            CloseDocument((System.IO.Path.ChangeExtension(sPathAndFileName, ".SLDDRW")))
            SaveConfigurationsAsDrawings = ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns False if any checked view fails to save, but still tries the remaining views. Only
    ''' exceptions stop it early.
    ''' </summary>
    Public Function SaveViewToImageFile(ByVal oForm1 As Form1, ByVal sNewPathAndFileNameNoEXT As String) As Boolean
        Dim bReturn = True
        Try

            ' A normal rebuild always runs. The forced rebuild is an extra, optional step.
            m_swModelDoc.EditRebuild3()
            If oForm1.chkForceRebuild.Checked = True Then
                ForceRebuild()
            End If

            Dim bSaveAsJPEG As Boolean
            'Isometric
            If oForm1.chkIso.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Isometric", -1)
                ' The view name is added as a suffix, e.g. base "C:\out\Part" gives
                ' "C:\out\Part_Iso" before the extension is added.
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Iso"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If

            'Front
            If oForm1.chkFront.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Front", -1)
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Front"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If
            'Top
            If oForm1.chkTop.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Top", -1)
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Top"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If
            'Bottom
            If oForm1.chkBottom.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Bottom", -1)
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Bottom"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If
            'Left
            If oForm1.chkLeft.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Left", -1)
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Left"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If
            'Right
            If oForm1.chkRight.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Right", -1)
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Right"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If
            'Back
            If oForm1.chkBack.Checked = True Then
                m_swModelDoc.ShowNamedView2("*Back", -1)
                bSaveAsJPEG = PrepareToSaveAs(oForm1, (sNewPathAndFileNameNoEXT + "_Back"))
                If bSaveAsJPEG = False Then
                    bReturn = False
                End If
            End If
            SaveViewToImageFile = bReturn

        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Application, ex.Message, "")
            SaveViewToImageFile = False

        End Try
    End Function

    ''' <summary>
    ''' Zooms to fit the current view, then saves once per checked format. If neither format is
    ''' checked, nothing is written and True is returned.
    ''' </summary>
    Private Function PrepareToSaveAs(ByVal oForm1 As Form1, ByVal sNewPathAndFileNameNoEXT As String) As Boolean
        Dim bReturn = True
        m_swModelDoc.ViewZoomtofit2()
        If oForm1.chkView_JPEG.Checked = True Then
            ' Find_Unique_FileName picks the final name, so repeated runs or equal bases don't
            ' share one image path.
            Dim sNewFileName As String = clsUtil.Find_Unique_FileName(sNewPathAndFileNameNoEXT, ".jpg")
            Dim bSaveAs As Boolean = SaveAs(m_swModelDoc, sNewFileName, "")
            If bSaveAs = False Then bReturn = False
        End If
        If oForm1.chkView_TIF.Checked = True Then
            Dim sNewFileName As String = clsUtil.Find_Unique_FileName(sNewPathAndFileNameNoEXT, ".tif")
            Dim bSaveAs As Boolean = SaveAs(m_swModelDoc, sNewFileName, "")
            If bSaveAs = False Then bReturn = False
        End If
        Return bReturn
    End Function

    Public Function ListDependents(ByVal oForm1 As Form1, ByVal sPathAndFileName As String, ByRef dtFiles_Results As DataTable) As Boolean
        Try
            ' The traverse flag comes from the form. The result is a flat array read three entries
            ' at a time.
            Dim vDependencies As Object = m_swApp.GetDocumentDependencies2(sPathAndFileName, oForm1.chkListDependents_Traverseflag.Checked, True, True)
            Dim n As Long
            If vDependencies Is Nothing Then
                ' A single placeholder row marks a file with no dependencies, so it still appears
                ' in the results.
                dtFiles_Results.Rows.Add(sPathAndFileName, "Read OK.", Now, "No dependencies", "", "")
            Else
                ' Each triple fills one row. With 6 elements UBound is 5, and (5-1)/3 = 1.33 ends
                ' as 1 for the Long counter, so n runs 0 and 1.
                For n = 0 To (UBound(vDependencies) - 1) / 3
                    dtFiles_Results.Rows.Add(sPathAndFileName, "Read OK.", Now, vDependencies(3 * n), vDependencies(3 * n + 1), vDependencies(3 * n + 2))
                Next
            End If
            Return True

        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Application, ex.Message, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the mass property array into named columns of drFile and sets a Status text. Returns
    ''' True even when the status is not OK; False only on an exception.
    ''' </summary>
    Public Function List_Mass_Properties(ByVal oForm1 As Form1, ByRef drFile As DataRow) As Boolean

        Dim vMassData As Object
        Dim nReturnValue As Integer

        Try

            With m_swModelDoc.Extension
                ' Set before the query so the hidden-body choice applies to this calculation.
                .IncludeMassPropertiesOfHiddenBodies = oForm1.chkIncludeMassPropertiesOfHiddenBodies.Checked

                vMassData = .GetMassProperties(1, nReturnValue)
            End With

            ' When the array is Nothing, the numeric columns keep their earlier values and only
            ' Status can change.
            If Not vMassData Is Nothing Then
                'Global Center Of Mass Coordinates
                drFile.Item("Center Of Mass X (m)") = vMassData(0)
                drFile.Item("Center Of Mass Y (m)") = vMassData(1)
                drFile.Item("Center Of Mass Z (m)") = vMassData(2)

                drFile.Item("Volume (m^3)") = vMassData(3)
                drFile.Item("Surface area (m^2)") = vMassData(4)
                drFile.Item("Mass (kg)") = vMassData(5)

                'Moments of Inertia
                'taken about global center of mass
                drFile.Item("momXX (kg*m^2)") = vMassData(6)
                drFile.Item("momYY (kg*m^2)") = vMassData(7)
                drFile.Item("momZZ (kg*m^2)") = vMassData(8)
                drFile.Item("momXY (kg*m^2)") = vMassData(9)
                drFile.Item("momZX (kg*m^2)") = vMassData(10)
                drFile.Item("momYZ (kg*m^2)") = vMassData(11)
            End If

            ' Status values other than these three leave the Status column unchanged.
            If nReturnValue = swMassPropertiesStatus_e.swMassPropertiesStatus_OK Then
                drFile.Item("Status") = "OK."
            ElseIf nReturnValue = swMassPropertiesStatus_e.swMassPropertiesStatus_UnknownError Then
                drFile.Item("Status") = "Calc. failed for an unknown reason."
            ElseIf nReturnValue = swMassPropertiesStatus_e.swMassPropertiesStatus_NoBody Then
                drFile.Item("Status") = "No body in the model"
            End If

            Return True

        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Application, ex.Message, "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Scans only the first top-level features for BOM tables: 3 for an assembly, 6 for a drawing.
    ''' Assemblies look at each feature's sub-features, while drawings check the feature itself. Any
    ''' other extension leaves nLast at 0, so the loop is skipped and the "No BOM." row is added.
    ''' </summary>
    Public Function Export_BOM(ByRef oForm1 As Form1, ByRef drFile As DataRow, ByRef dtFiles_Results As DataTable) As Boolean
        Try
            Dim n As Integer
            Dim nLast As Integer

            Dim vFeature As Object
            Dim vBOMs As Object
            Dim vBOM As Object
            Dim vTable As Object
            Dim nCount As Long = 0
            If IO.Path.GetExtension(drFile.Item("Path and File Name").ToString()).ToUpper = ".SLDASM" Then
                nLast = 3
            ElseIf IO.Path.GetExtension(drFile.Item("Path and File Name").ToString()).ToUpper = ".SLDDRW" Then
                nLast = 6
            End If
            vFeature = m_swModelDoc.FirstFeature
            For n = 1 To nLast
                ' If the feature chain ends before nLast, the remaining passes do nothing.
                If Not vFeature Is Nothing Then
                    If (IO.Path.GetExtension(drFile.Item("Path and File Name").ToString()).ToUpper = ".SLDASM") Then
                        If (vFeature.GetFirstSubFeature Is Nothing) = False Then
                            Dim vSubFeatureTemp As Object
                            vSubFeatureTemp = vFeature.GetFirstSubFeature()
                            While Not vSubFeatureTemp Is Nothing
                                If vSubFeatureTemp.GetTypeName = "BomFeat" Then
                                    vBOM = vSubFeatureTemp.GetSpecificFeature2
                                    vBOMs = vBOM.GetTableAnnotations
                                    ' Only the first table annotation of each BOM feature is
                                    ' exported.
                                    vTable = vBOMs(0)
                                    nCount = nCount + 1
                                    Add_TableAnnotation_To_DataTable(drFile, vTable, dtFiles_Results)
                                End If
                                vSubFeatureTemp = vSubFeatureTemp.GetNextSubFeature()
                            End While
                        End If
                    ElseIf vFeature.GetTypeName = "BomFeat" Then
                        vBOM = vFeature.GetSpecificFeature2
                        vBOMs = vBOM.GetTableAnnotations
                        vTable = vBOMs(0)
                        nCount = nCount + 1
                        Add_TableAnnotation_To_DataTable(drFile, vTable, dtFiles_Results)

                    End If

                    vFeature = vFeature.GetNextFeature
                End If
            Next
            ' Adds one marker row holding file, status and time so files without a BOM still show
            ' in the results.
            If nCount = 0 Then
                Dim drNew As DataRow = dtFiles_Results.Rows.Add()
                drNew(0) = drFile.Item("Path and File Name").ToString()
                drNew(1) = "No BOM."
                drNew(2) = Now()
            End If
            Return True

        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Application, ex.Message, "")
            Return False
        End Try
    End Function

End Class
