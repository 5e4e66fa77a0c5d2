' Stand-in for the CAD host (SolidWorks): its documents. Read from and written to the text format
' described at the top of SldWorks.vb; only the members BatchPrintSW calls are public.

''' <summary>
''' A document open in the session. Parts, assemblies and drawings add their own members.
''' </summary>
<ComVisible(True)>
Public Class ModelDoc2

    Private Const HEADER As String = "[StandInCAD]"

    Friend m_sPath As String
    Friend m_lSheets As New List(Of Sheet)
    Friend m_lViews As New List(Of View)
    Friend m_lNotes As New List(Of Note)
    Friend m_lConfigs As New List(Of String)
    Friend m_sActiveConfig As String = ""
    Friend m_bDesignTable As Boolean
    Friend m_lComponents As New List(Of Component)
    Friend m_lProperties As New List(Of String())
    Friend m_lBodies As New List(Of String())
    Friend m_dThickness As Double
    Friend m_lBom As New List(Of String())
    Friend m_lReferences As New List(Of String)
    Friend m_oCurrentSheet As Sheet
    Friend m_sNamedView As String = ""
    Friend m_bRebuilt As Boolean
    Private m_oPageSetup As New PageSetup
    Private m_oExtension As ModelDocExtension

#Region "Reading and writing the file"

    Friend Shared Function FullPath(ByVal sPath As String) As String
        If sPath = "" Then Return ""
        Return IO.Path.GetFullPath(sPath.Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Function

    ''' <summary>
    ''' The document in sPath, or Nothing with iErrors set: swFileNotFoundError for a missing
    ''' file, swGenericError for a file that is not a document of this stand-in.
    ''' </summary>
    Friend Shared Function Load(ByVal sPath As String, ByRef iErrors As Integer) As ModelDoc2
        Dim oDoc As ModelDoc2
        Dim aLines() As String
        iErrors = 0
        sPath = FullPath(sPath)
        Select Case IO.Path.GetExtension(sPath).ToUpper
            Case ".SLDPRT" : oDoc = New PartDoc
            Case ".SLDASM" : oDoc = New AssemblyDoc
            Case ".SLDDRW" : oDoc = New DrawingDoc
            Case Else
                iErrors = SldWorks.swGenericError
                Return Nothing
        End Select
        If Not File.Exists(sPath) Then
            iErrors = SldWorks.swFileNotFoundError
            Return Nothing
        End If
        Try
            aLines = File.ReadAllLines(sPath)
        Catch ex As Exception
            iErrors = SldWorks.swGenericError
            Return Nothing
        End Try
        If aLines.Length = 0 OrElse aLines(0).Trim <> HEADER Then
            iErrors = SldWorks.swGenericError
            Return Nothing
        End If
        oDoc.m_sPath = sPath
        oDoc.m_oExtension = New ModelDocExtension(oDoc)
        For Each sLine As String In aLines
            Dim i As Integer = sLine.IndexOf("="c)
            If i < 0 Then Continue For
            Dim a() As String = sLine.Substring(i + 1).Split("|"c)
            Select Case sLine.Substring(0, i).Trim
                Case "Sheet" : oDoc.m_lSheets.Add(New Sheet(oDoc, a(0), Val(a(1)), Val(a(2))))
                Case "View" : oDoc.m_lViews.Add(New View(oDoc, a(0), a(1), a(2), a(3)))
                Case "Note" : oDoc.m_lNotes.Add(New Note(oDoc, a))
                Case "Config" : oDoc.m_lConfigs.Add(a(0))
                Case "DesignTable" : oDoc.m_bDesignTable = (a(0) = "1")
                Case "Component" : oDoc.m_lComponents.Add(New Component(oDoc, a(0), a(1), a(2) = "1", a(3) = "1", ""))
                Case "Property" : oDoc.m_lProperties.Add(a)
                Case "Body" : oDoc.m_lBodies.Add(a)
                Case "Thickness" : oDoc.m_dThickness = Val(a(0))
                Case "Bom" : oDoc.m_lBom.Add(a)
                Case "Reference" : oDoc.m_lReferences.Add(a(0))
            End Select
        Next
        If oDoc.m_lSheets.Count > 0 Then oDoc.m_oCurrentSheet = oDoc.m_lSheets(0)
        If oDoc.m_lConfigs.Count > 0 Then oDoc.m_sActiveConfig = oDoc.m_lConfigs(0)
        Return oDoc
    End Function

    ''' <summary>
    ''' The document's state in the stand-in's format; the active configuration and sheet first,
    ''' so they are active again when the file is opened.
    ''' </summary>
    Friend Function ToText() As String
        Dim sb As New Text.StringBuilder(HEADER & vbLf)
        Dim lSheets As New List(Of Sheet)(m_lSheets)
        If m_oCurrentSheet IsNot Nothing Then lSheets.Remove(m_oCurrentSheet) : lSheets.Insert(0, m_oCurrentSheet)
        For Each oSheet As Sheet In lSheets
            sb.Append("Sheet=" & oSheet.m_sName & "|" & Num(oSheet.m_dWidth) & "|" & Num(oSheet.m_dHeight) & vbLf)
        Next
        For Each oView As View In m_lViews
            sb.Append("View=" & oView.m_sSheet & "|" & oView.m_sName & "|" & oView.m_sModel & "|" & oView.ReferencedConfiguration & vbLf)
        Next
        For Each oNote As Note In m_lNotes
            sb.Append("Note=" & oNote.ToText & vbLf)
        Next
        Dim lConfigs As New List(Of String)(m_lConfigs)
        If lConfigs.Remove(m_sActiveConfig) Then lConfigs.Insert(0, m_sActiveConfig)
        For Each sConfig As String In lConfigs
            sb.Append("Config=" & sConfig & vbLf)
        Next
        If m_bDesignTable Then sb.Append("DesignTable=1" & vbLf)
        For Each oComp As Component In m_lComponents
            sb.Append("Component=" & oComp.m_sFile & "|" & oComp.ReferencedConfiguration & "|" & CStr(oComp.Visible) & "|" & If(oComp.m_bSuppressed, "1", "0") & vbLf)
        Next
        For Each a() As String In m_lProperties
            sb.Append("Property=" & String.Join("|", a) & vbLf)
        Next
        For Each a() As String In m_lBodies
            sb.Append("Body=" & String.Join("|", a) & vbLf)
        Next
        If m_dThickness > 0 Then sb.Append("Thickness=" & Num(m_dThickness) & vbLf)
        For Each a() As String In m_lBom
            sb.Append("Bom=" & String.Join("|", a) & vbLf)
        Next
        For Each sRef As String In m_lReferences
            sb.Append("Reference=" & sRef & vbLf)
        Next
        Return sb.ToString
    End Function

    ''' <summary>Full paths of the files this document references, each once.</summary>
    Friend Function References() As List(Of String)
        Dim lFiles As New List(Of String)
        Dim lNames As New List(Of String)(m_lReferences)
        For Each oComp As Component In m_lComponents
            lNames.Add(oComp.m_sFile)
        Next
        For Each oView As View In m_lViews
            lNames.Add(oView.m_sModel)
        Next
        For Each sName As String In lNames
            If sName = "" Then Continue For
            Dim sFull As String = ResolvePath(sName)
            If Not lFiles.Contains(sFull) Then lFiles.Add(sFull)
        Next
        Return lFiles
    End Function

    Friend Function ResolvePath(ByVal sName As String) As String
        Return FullPath(IO.Path.Combine(IO.Path.GetDirectoryName(m_sPath), sName.Replace("\"c, IO.Path.DirectorySeparatorChar)))
    End Function

    ''' <summary>The file extensions, besides its own, that a document of this type exports to.</summary>
    Friend Overridable ReadOnly Property ExportFormats() As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Writes sFile: this document in its own format, or an export text naming the document, the
    ''' format and what was saved. Returns 0, or the error code of a failed save.
    ''' </summary>
    Friend Function WriteFile(ByVal sFile As String, ByVal bCopy As Boolean, ByVal oPdfData As ExportPdfData) As Integer
        Dim sExt As String = IO.Path.GetExtension(sFile).ToUpper.TrimStart("."c)
        Dim sText As String
        If "." & sExt = IO.Path.GetExtension(m_sPath).ToUpper Then
            sText = ToText()
        ElseIf Array.IndexOf(ExportFormats.Split(" "c), sExt) >= 0 AndAlso sExt <> "" Then
            sText = "Stand-in CAD export" & vbLf & "Document: " & m_sPath & vbLf & "Format: " & sExt & vbLf & ExportDescription(sExt, oPdfData)
        Else
            Return SldWorks.swGenericError
        End If
        Try
            File.WriteAllText(FullPath(sFile), sText)
        Catch ex As Exception
            Return SldWorks.swGenericError
        End Try
        If sText.StartsWith(HEADER) AndAlso Not bCopy Then m_sPath = FullPath(sFile)
        Return 0
    End Function

    ''' <summary>The lines of an export text after its format: what of the document was saved.</summary>
    Friend Overridable Function ExportDescription(ByVal sExt As String, ByVal oPdfData As ExportPdfData) As String
        Dim s As String = "Configuration: " & m_sActiveConfig & vbLf & "Configurations: " & String.Join(", ", m_lConfigs.ToArray) & vbLf
        If m_bDesignTable Then s &= "Design table: yes" & vbLf
        If m_sNamedView <> "" Then s &= "View: " & m_sNamedView & vbLf
        If oPdfData IsNot Nothing Then s &= "3D: " & oPdfData.ExportAs3D.ToString & vbLf
        Return s
    End Function

    ''' <summary>The pages a print gives: one per sheet of a drawing, one for a model.</summary>
    Friend Overridable Function PrintPages(ByVal iSheetNumber As Integer) As List(Of String)
        Return New List(Of String)(New String() {GetTitle() & " <" & m_sActiveConfig & ">"})
    End Function

#End Region

    Public Function GetPathName() As String
        Return m_sPath
    End Function

    Public Function GetTitle() As String
        Return IO.Path.GetFileName(m_sPath)
    End Function

    ''' <summary>
    ''' Always True and read-only in this stub, unlike SolidWorks, where Visible gets or sets
    ''' whether the document is shown.
    ''' </summary>
    Public ReadOnly Property Visible() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Function GetNext() As Object
        Return SldWorks.NextDocument(Me)
    End Function

    Public ReadOnly Property PageSetup() As Object
        Get
            Return m_oPageSetup
        End Get
    End Property

    Public ReadOnly Property Extension() As Object
        Get
            Return m_oExtension
        End Get
    End Property

    ''' <summary>
    ''' Does nothing in this stub; SolidWorks redraws the document's graphics window.
    ''' </summary>
    Public Sub GraphicsRedraw2()
    End Sub

    ''' <summary>
    ''' TopOnly is ignored, and nothing is rebuilt; only the flag is set that a plot file later
    ''' reports.
    ''' </summary>
    Public Function ForceRebuild3(ByVal TopOnly As Boolean) As Boolean
        m_bRebuilt = True
        Return True
    End Function

    ''' <summary>
    ''' Returns True without rebuilding and without setting the rebuilt flag, unlike ForceRebuild3
    ''' here, so a plot file still reports False after it.
    ''' </summary>
    Public Function EditRebuild3() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Version is ignored and Warnings is always 0 in this stub; of Options only the bit of value 2
    ''' (save as copy) is read.
    ''' </summary>
    Public Function SaveAs4(ByVal Name As String, ByVal Version As Integer, ByVal Options As Integer, ByRef Errors As Integer, ByRef Warnings As Integer) As Boolean
        Warnings = 0
        Errors = WriteFile(Name, (Options And 2) <> 0, Nothing)
        Return Errors = 0
    End Function

    ''' <summary>
    ''' SaveAsVersion is ignored in this stub; the returned value is 0 or the error code from
    ''' WriteFile.
    ''' </summary>
    Public Function SaveAs3(ByVal NewName As String, ByVal SaveAsVersion As Integer, ByVal Options As Integer) As Integer
        Return WriteFile(NewName, (Options And 2) <> 0, Nothing)
    End Function

    Public Function Save3(ByVal Options As Integer, ByRef Errors As Integer, ByRef Warnings As Integer) As Boolean
        Warnings = 0
        Errors = WriteFile(m_sPath, False, Nothing)
        Return Errors = 0
    End Function

    Public Function GetConfigurationNames() As Object
        If m_lConfigs.Count = 0 Then Return Nothing
        Return m_lConfigs.ToArray
    End Function

    Public Function GetConfigurationCount() As Integer
        Return m_lConfigs.Count
    End Function

    Public Function GetActiveConfiguration() As Object
        If m_sActiveConfig = "" Then Return Nothing
        Return New Configuration(Me, m_sActiveConfig)
    End Function

    Public Function GetConfigurationByName(ByVal Name As String) As Object
        If Not m_lConfigs.Contains(Name) Then Return Nothing
        Return New Configuration(Me, Name)
    End Function

    Public Function ShowConfiguration2(ByVal ConfigurationName As String) As Boolean
        If Not m_lConfigs.Contains(ConfigurationName) Then Return False
        m_sActiveConfig = ConfigurationName
        Return True
    End Function

    ''' <summary>The active configuration cannot be deleted.</summary>
    Public Function DeleteConfiguration2(ByVal ConfigurationName As String) As Boolean
        If ConfigurationName = m_sActiveConfig Then Return False
        Return m_lConfigs.Remove(ConfigurationName)
    End Function

    Public Function DeleteDesignTable() As Boolean
        Dim bHad As Boolean = m_bDesignTable
        m_bDesignTable = False
        Return bHad
    End Function

    ''' <summary>A custom property of a configuration, or of the file when Configuration is "".</summary>
    Public Function CustomInfo2(ByVal Configuration As String, ByVal FieldName As String) As String
        For Each a() As String In m_lProperties
            If a(0) = Configuration AndAlso String.Compare(a(1), FieldName, True) = 0 Then Return a(2)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Returns an empty string for every preference in this stub, unlike SolidWorks, which returns
    ''' the preference's stored value.
    ''' </summary>
    Public Function GetUserPreferenceStringValue(ByVal UserPreference As Integer) As String
        Return ""
    End Function

    ''' <summary>
    ''' The feature tree: an assembly's BOM tables sit in its table folder, a drawing's at the top,
    ''' a sheet-metal part has its SheetMetal feature.
    ''' </summary>
    Public ReadOnly Property FirstFeature() As Object
        Get
            Dim lFeatures As New List(Of Feature)
            lFeatures.Add(New Feature("CommentsFolder", Nothing))
            Dim oBom As Feature = If(m_lBom.Count > 0, New Feature("BomFeat", New BomFeature(m_lBom)), Nothing)
            If TypeOf Me Is AssemblyDoc Then
                Dim oFolder As New Feature("TableFolder", Nothing)
                If oBom IsNot Nothing Then oFolder.m_lSubFeatures.Add(oBom)
                lFeatures.Add(oFolder)
            ElseIf oBom IsNot Nothing Then
                lFeatures.Add(oBom)
            End If
            If m_dThickness > 0 Then lFeatures.Add(New Feature("SheetMetal", New SheetMetalFeatureData(m_dThickness)))
            For Each oSheet As Sheet In m_lSheets
                lFeatures.Add(New Feature("DrSheet", Nothing))
            Next
            For i As Integer = 0 To lFeatures.Count - 2
                lFeatures(i).m_oNext = lFeatures(i + 1)
            Next
            Return lFeatures(0)
        End Get
    End Property

    ''' <summary>
    ''' Only records the name for the export text; ViewId is ignored, the view orientation does not
    ''' change and every name succeeds, unlike SolidWorks.
    ''' </summary>
    Public Function ShowNamedView2(ByVal VName As String, ByVal ViewId As Integer) As Boolean
        m_sNamedView = VName
        Return True
    End Function

    ''' <summary>
    ''' Does nothing in this stub; SolidWorks zooms the view to fit the model.
    ''' </summary>
    Public Sub ViewZoomtofit2()
    End Sub

End Class

<ComVisible(True)>
Public Class PartDoc
    Inherits ModelDoc2

    Friend Overrides ReadOnly Property ExportFormats() As String
        Get
            Return "CGR DWG DXF EPRT IGS JPG PDF STEP STL TIF SAT X_T PRT WRL SLDLFP"
        End Get
    End Property

    ''' <summary>
    ''' Writes the flat pattern of a sheet-metal part as DWG or DXF; fails for any other part.
    ''' </summary>
    Public Function ExportFlatPatternView(ByVal FilePath As String, ByVal Options As Integer) As Boolean
        ' Writes a text description instead of a DWG or DXF drawing, whatever extension FilePath
        ' has, unlike SolidWorks.
        If m_dThickness <= 0 Then Return False
        Dim sText As String = "Stand-in CAD export" & vbLf & "Document: " & m_sPath & vbLf & "Format: " & IO.Path.GetExtension(FilePath).ToUpper.TrimStart("."c) & " flat pattern" & vbLf &
                              "Configuration: " & m_sActiveConfig & vbLf & "Thickness: " & Num(m_dThickness) & vbLf & "Bend lines: " & If(Options <> 0, "removed", "kept") & vbLf
        Try
            File.WriteAllText(FullPath(FilePath), sText)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Class

<ComVisible(True)>
Public Class AssemblyDoc
    Inherits ModelDoc2

    Friend Overrides ReadOnly Property ExportFormats() As String
        Get
            Return "CGR IGS JPG PDF STEP STL TIF SAT X_T WRL"
        End Get
    End Property

    ''' <summary>
    ''' X, Y and Z are ignored in this stub, so no position is kept for the new component.
    ''' </summary>
    Public Function AddComponent(ByVal CompName As String, ByVal X As Double, ByVal Y As Double, ByVal Z As Double) As Object
        Dim iErrors As Integer
        Dim oPart As ModelDoc2 = Load(CompName, iErrors)
        If oPart Is Nothing Then Return Nothing
        Dim oComp As New Component(Me, CompName, oPart.m_sActiveConfig, True, False, "")
        m_lComponents.Add(oComp)
        Return oComp
    End Function

End Class

<ComVisible(True)>
Public Class DrawingDoc
    Inherits ModelDoc2

    Friend Overrides ReadOnly Property ExportFormats() As String
        Get
            Return "DWG DXF EDRW JPG PDF TIF"
        End Get
    End Property

    ''' <summary>A drawing's export holds its current sheet, or the sheets the PDF data names.</summary>
    Friend Overrides Function ExportDescription(ByVal sExt As String, ByVal oPdfData As ExportPdfData) As String
        Dim s As String = "Sheets: " & If(oPdfData IsNot Nothing AndAlso oPdfData.m_lSheets.Count > 0, String.Join(", ", oPdfData.m_lSheets.ToArray), m_oCurrentSheet.m_sName) & vbLf
        If sExt = "DWG" OrElse sExt = "DXF" Then s &= "Scale 1:1: " & (SldWorks.s_dIntegers.ContainsKey(136) AndAlso SldWorks.s_dIntegers(136) = 1).ToString & vbLf
        If oPdfData IsNot Nothing Then s &= "3D: " & oPdfData.ExportAs3D.ToString & vbLf
        Return s
    End Function

    Friend Overrides Function PrintPages(ByVal iSheetNumber As Integer) As List(Of String)
        Dim lPages As New List(Of String)
        For i As Integer = 0 To m_lSheets.Count - 1
            If iSheetNumber = 0 OrElse iSheetNumber = i + 1 Then lPages.Add(m_lSheets(i).m_sName & " (" & Num(m_lSheets(i).m_dWidth) & " x " & Num(m_lSheets(i).m_dHeight) & " m)")
        Next
        Return lPages
    End Function

    Public Function GetSheetNames() As Object
        Dim aNames(m_lSheets.Count - 1) As Object
        For i As Integer = 0 To m_lSheets.Count - 1
            aNames(i) = m_lSheets(i).m_sName
        Next
        Return aNames
    End Function

    Public Function GetSheetCount() As Integer
        Return m_lSheets.Count
    End Function

    Public Function GetCurrentSheet() As Object
        Return m_oCurrentSheet
    End Function

    Public Function ActivateSheet(ByVal Name As String) As Boolean
        For Each oSheet As Sheet In m_lSheets
            If oSheet.m_sName = Name Then
                m_oCurrentSheet = oSheet
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>The current sheet's own view; its model views follow through GetNextView.</summary>
    Public Function GetFirstView() As Object
        Return m_oCurrentSheet.m_oSheetView
    End Function

    ''' <summary>
    ''' Does nothing in this stub; SolidWorks switches the drawing to editing its sheet format.
    ''' </summary>
    Public Sub EditTemplate()
    End Sub

    ''' <summary>
    ''' Only sets the rebuilt flag in this stub; nothing is rebuilt.
    ''' </summary>
    Public Function ForceRebuild() As Boolean
        m_bRebuilt = True
        Return True
    End Function

End Class
