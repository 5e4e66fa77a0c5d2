' Stand-in for the CAD host (SolidWorks) that BatchPrintSW drives by late binding. It is not the
' host: it exposes only the members the program calls, and every answer is computed from the
' document files below. CreateObject("SldWorks.Application[.24]") makes a new handle on the one
' session of the process; GetObject reaches it through GetRunningInstance (see stubs/GetObject).
'
' The session is running once an application object was created, or when the environment
' variable BATCHPRINTSW_SW_OPEN_DOCS names documents (full paths separated by ';') that are open at
' start; ExitApp ends it and closes every document.
'
' Document format (a text file named .SLDPRT, .SLDASM or .SLDDRW; the extension gives its type).
' The first line is "[StandInCAD]"; a file without it cannot be opened. Then one item per line,
' "Key=field|field|...". Lengths in metres, angles in radians, flags 1 or 0, file names relative
' to the document's folder or full:
'   Sheet=name|width|height                 drawing sheet; the first one is active on opening
'   View=sheet|name|model file|configuration   drawing view placed on a sheet
'   Note=sheet|view|name|text|x|y|angle|visible|balloon
'                                           note on a sheet (view empty) or in a view; text parts
'                                           separated by "~" make a compound note
'   Config=name                             configuration; the first one is active on opening
'   DesignTable=1                           the part or assembly has a design table
'   Component=file|configuration|visible|suppressed   assembly component
'   Property=configuration|name|value       custom property (configuration empty: file level)
'   Body=name|hidden|mass|volume|area|x|y|z|Ixx|Iyy|Izz|Ixy|Izx|Iyz
'                                           solid body: kg, m^3, m^2, centre of mass, moments of
'                                           inertia (kg*m^2) about the body's own centre of mass
'   Thickness=0.002                         sheet-metal part: the sheet thickness
'   Bom=cell|cell|...                       a row of the document's BOM table (header row first)
'   Reference=file                          another file the document references
' An assembly also references its components' files, a drawing its views' models.
'
' A save to the document's own type writes the document in this format (Save3 writes the changed
' state back to its own file); a save or export to another format writes a short text naming the
' document, the format and the sheet(s) or configuration saved. PrintOut2 writes a plot text when
' given a file name, else prints one page per sheet to the named printer.

''' <summary>
''' The application object: its members act on the one shared session of the process.
''' </summary>
<ComVisible(True), ProgId("SldWorks.Application")>
Public Class SldWorks

    Private Const ENV_OPEN_DOCS As String = "BATCHPRINTSW_SW_OPEN_DOCS"
    Friend Const swFileNotFoundError As Integer = 2
    Friend Const swGenericError As Integer = 1

    Private Shared s_bRunning As Boolean
    Private Shared s_bVisible As Boolean
    Friend Shared s_lDocs As New List(Of ModelDoc2)
    Private Shared s_oActiveDoc As ModelDoc2
    ''' <summary>Toggles set by the program (SetUserPreferenceToggle), by preference id.</summary>
    Friend Shared s_dToggles As New Dictionary(Of Integer, Boolean)
    ''' <summary>Integer preferences set by the program (SetUserPreferenceIntegerValue), by id.</summary>
    Friend Shared s_dIntegers As New Dictionary(Of Integer, Integer)

    Public Sub New()
        If Not s_bRunning Then StartSession()
    End Sub

    ''' <summary>
    ''' The running session, or Nothing when none runs. A session starts here when the environment
    ''' names documents open at start.
    ''' </summary>
    Public Shared Function GetRunningInstance() As Object
        If Not s_bRunning AndAlso Environment.GetEnvironmentVariable(ENV_OPEN_DOCS) <> "" Then StartSession()
        If s_bRunning Then Return New SldWorks
        Return Nothing
    End Function

    Private Shared Sub StartSession()
        s_bRunning = True
        s_lDocs.Clear()
        s_oActiveDoc = Nothing
        s_dToggles.Clear()
        s_dIntegers.Clear()
        Dim iErrors As Integer
        For Each sPath As String In (Environment.GetEnvironmentVariable(ENV_OPEN_DOCS) & "").Split(";"c)
            If sPath.Trim <> "" Then OpenDocument(sPath.Trim, iErrors)
        Next
    End Sub

    ''' <summary>
    ''' Opens a document, or hands back the open one of that path. Nothing with an error code when
    ''' the file is missing or is not a document of this stand-in.
    ''' </summary>
    Private Shared Function OpenDocument(ByVal sPath As String, ByRef iErrors As Integer) As ModelDoc2
        iErrors = 0
        Dim oDoc As ModelDoc2 = FindDocument(sPath)
        If oDoc Is Nothing Then
            oDoc = ModelDoc2.Load(sPath, iErrors)
            If oDoc Is Nothing Then Return Nothing
            s_lDocs.Add(oDoc)
        End If
        s_oActiveDoc = oDoc
        Return oDoc
    End Function

    ''' <summary>The open document whose full path or title is sName.</summary>
    Private Shared Function FindDocument(ByVal sName As String) As ModelDoc2
        For Each oDoc As ModelDoc2 In s_lDocs
            If String.Compare(oDoc.m_sPath, ModelDoc2.FullPath(sName), True) = 0 OrElse String.Compare(oDoc.GetTitle, sName, True) = 0 Then Return oDoc
        Next
        Return Nothing
    End Function

    Friend Shared Function NextDocument(ByVal oDoc As ModelDoc2) As ModelDoc2
        Dim i As Integer = s_lDocs.IndexOf(oDoc)
        If i < 0 OrElse i + 1 >= s_lDocs.Count Then Return Nothing
        Return s_lDocs(i + 1)
    End Function

    Public Property Visible() As Boolean
        Get
            Return s_bVisible
        End Get
        Set(ByVal value As Boolean)
            s_bVisible = value
        End Set
    End Property

    Public ReadOnly Property ActiveDoc() As Object
        Get
            Return s_oActiveDoc
        End Get
    End Property

    Public Function GetFirstDocument() As Object
        If s_lDocs.Count = 0 Then Return Nothing
        Return s_lDocs(0)
    End Function

    Public Function OpenDoc6(ByVal FileName As String, ByVal Type As Integer, ByVal Options As Integer, ByVal Configuration As String, ByRef Errors As Integer, ByRef Warnings As Integer) As Object
        Warnings = 0
        Return OpenDocument(FileName, Errors)
    End Function

    Public Function OpenDoc4(ByVal FileName As String, ByVal Type As Integer, ByVal Options As Integer, ByVal Configuration As String, ByRef Errors As Integer) As Object
        Return OpenDocument(FileName, Errors)
    End Function

    Public Function ActivateDoc2(ByVal Name As String, ByVal Silent As Boolean, ByRef Errors As Integer) As Object
        Dim oDoc As ModelDoc2 = FindDocument(Name)
        If oDoc Is Nothing Then
            Errors = swGenericError
            Return Nothing
        End If
        Errors = 0
        s_oActiveDoc = oDoc
        Return oDoc
    End Function

    ''' <summary>Closes without saving; the last document left open becomes the active one.</summary>
    Public Sub CloseDoc(ByVal Name As String)
        Dim oDoc As ModelDoc2 = FindDocument(Name)
        If oDoc Is Nothing Then Exit Sub
        s_lDocs.Remove(oDoc)
        If s_oActiveDoc Is oDoc Then s_oActiveDoc = If(s_lDocs.Count = 0, Nothing, s_lDocs(s_lDocs.Count - 1))
    End Sub

    Public Function ExitApp() As Boolean
        s_lDocs.Clear()
        s_oActiveDoc = Nothing
        s_bRunning = False
        Return True
    End Function

    ''' <summary>
    ''' Groups of three per dependency: file name, full path, "TRUE" or "FALSE" for a read-only
    ''' file; Nothing when the document references nothing. Read from the files, open or not.
    ''' </summary>
    Public Function GetDocumentDependencies2(ByVal Document As String, ByVal Traverseflag As Boolean, ByVal Searchflag As Boolean, ByVal AddReadOnlyInfo As Boolean) As Object
        Dim lFound As New List(Of String)
        CollectDependencies(ModelDoc2.FullPath(Document), Traverseflag, lFound)
        If lFound.Count = 0 Then Return Nothing
        Dim lResult As New List(Of Object)
        For Each sPath As String In lFound
            lResult.Add(Path.GetFileName(sPath))
            lResult.Add(sPath)
            lResult.Add(If(File.Exists(sPath) AndAlso New FileInfo(sPath).IsReadOnly, "TRUE", "FALSE"))
        Next
        Return lResult.ToArray
    End Function

    Private Sub CollectDependencies(ByVal sPath As String, ByVal bTraverse As Boolean, ByVal lFound As List(Of String))
        Dim iErrors As Integer
        Dim oDoc As ModelDoc2 = ModelDoc2.Load(sPath, iErrors)
        If oDoc Is Nothing Then Exit Sub
        For Each sRef As String In oDoc.References
            If lFound.Contains(sRef) Then Continue For
            lFound.Add(sRef)
            If bTraverse Then CollectDependencies(sRef, True, lFound)
        Next
    End Sub

    Public Function GetExportFileData(ByVal FileType As Integer) As Object
        Return New ExportPdfData
    End Function

    Public Function GetUserPreferenceToggle(ByVal UserPreferenceValue As Integer) As Boolean
        Dim bValue As Boolean
        s_dToggles.TryGetValue(UserPreferenceValue, bValue)
        Return bValue
    End Function

    Public Sub SetUserPreferenceToggle(ByVal UserPreferenceValue As Integer, ByVal OnFlag As Boolean)
        s_dToggles(UserPreferenceValue) = OnFlag
    End Sub

    Public Function SetUserPreferenceIntegerValue(ByVal UserPreferenceValue As Integer, ByVal Value As Integer) As Boolean
        s_dIntegers(UserPreferenceValue) = Value
        Return True
    End Function

    ''' <summary>The value the program set, else the host's own: DXF version R2000 (3), STEP AP214; others 0.</summary>
    Public Function GetUserPreferenceIntegerValue(ByVal UserPreferenceValue As Integer) As Integer
        If s_dIntegers.ContainsKey(UserPreferenceValue) Then Return s_dIntegers(UserPreferenceValue)
        Select Case UserPreferenceValue
            Case 0 : Return 3
            Case 75 : Return 214
        End Select
        Return 0
    End Function

    ''' <summary>The host's own settings: STL deviation and angle tolerance.</summary>
    Public Function GetUserPreferenceDoubleValue(ByVal UserPreferenceValue As Integer) As Double
        Select Case UserPreferenceValue
            Case 2 : Return 0.0002
            Case 3 : Return 0.174532925199433
        End Select
        Return 0
    End Function

End Class

''' <summary>The same session under the ProgId of the 2016 release.</summary>
<ComVisible(True), ProgId("SldWorks.Application.24")>
Public Class SldWorks24
    Inherits SldWorks

    Public Shared Shadows Function GetRunningInstance() As Object
        Return SldWorks.GetRunningInstance()
    End Function

End Class

Friend Module StandInText

    ''' <summary>A number as the document files write it: invariant, "." for decimals.</summary>
    Friend Function Num(ByVal d As Double) As String
        Return d.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
