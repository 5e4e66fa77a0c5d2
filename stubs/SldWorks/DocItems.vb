' Stand-in for the CAD host (SolidWorks): the objects a document hands out (sheets, views, notes,
' components, configurations, features, tables, page setup, extension, PDF export data). Only the
' members BatchPrintSW calls are public; their answers come from the document read from its file.

<ComVisible(True)>
Public Class Sheet

    Friend m_sName As String
    Friend m_dWidth As Double
    Friend m_dHeight As Double
    Friend m_oSheetView As View

    Friend Sub New(ByVal oDoc As ModelDoc2, ByVal sName As String, ByVal dWidth As Double, ByVal dHeight As Double)
        m_sName = sName
        m_dWidth = dWidth
        m_dHeight = dHeight
        m_oSheetView = New View(oDoc, sName, "", "", "")
    End Sub

    ''' <summary>The paper size the sheet fits (A4 9, A3 8, A2 66, else 0 for a custom size).</summary>
    Friend ReadOnly Property PaperSize() As Integer
        Get
            Dim dLong As Double = Math.Max(m_dWidth, m_dHeight)
            If dLong <= 0.2971 Then Return 9
            If dLong <= 0.4201 Then Return 8
            If dLong <= 0.5941 Then Return 66
            Return 0
        End Get
    End Property

    Public Function GetName() As String
        Return m_sName
    End Function

    Public Function GetSize(ByRef Width As Double, ByRef Height As Double) As Integer
        Width = m_dWidth
        Height = m_dHeight
        Return PaperSize
    End Function

    ''' <summary>Paper size, template, scale numerator and denominator, first angle, width, height.</summary>
    Public Function GetProperties() As Object
        ' The template, the 1:1 scale and the false first-angle flag are fixed here, whatever the
        ' sheet holds, unlike SolidWorks, where GetProperties returns the sheet's own template,
        ' scale and projection settings.
        Return New Object() {CDbl(PaperSize), 12.0, 1.0, 1.0, 0.0, m_dWidth, m_dHeight}
    End Function

End Class

''' <summary>A drawing view; each sheet has its own view (m_sName empty), followed by its model views.</summary>
<ComVisible(True)>
Public Class View

    Private m_oDoc As ModelDoc2
    Friend m_sSheet As String
    Friend m_sName As String
    Friend m_sModel As String
    Private m_sConfig As String

    Friend Sub New(ByVal oDoc As ModelDoc2, ByVal sSheet As String, ByVal sName As String, ByVal sModel As String, ByVal sConfig As String)
        m_oDoc = oDoc
        m_sSheet = sSheet
        m_sName = sName
        m_sModel = sModel
        m_sConfig = sConfig
    End Sub

    Public Function GetNextView() As Object
        Dim i As Integer = If(m_sName = "", -1, m_oDoc.m_lViews.IndexOf(Me))
        For j As Integer = i + 1 To m_oDoc.m_lViews.Count - 1
            If m_oDoc.m_lViews(j).m_sSheet = m_sSheet Then Return m_oDoc.m_lViews(j)
        Next
        Return Nothing
    End Function

    Public Function GetFirstNote() As Object
        For Each oNote As Note In m_oDoc.m_lNotes
            If oNote.m_sSheet = m_sSheet AndAlso oNote.m_sView = m_sName Then Return oNote
        Next
        Return Nothing
    End Function

    Public Property ReferencedConfiguration() As String
        Get
            Return m_sConfig
        End Get
        Set(ByVal value As String)
            m_sConfig = value
        End Set
    End Property

End Class

<ComVisible(True)>
Public Class Note

    Private m_oDoc As ModelDoc2
    Friend m_sSheet As String
    Friend m_sView As String
    Private m_sName As String
    Private m_lText As List(Of String)
    Private m_sX As String
    Private m_sY As String
    Private m_dAngle As Double
    Private m_bVisible As Boolean
    Private m_bBalloon As Boolean

    ''' <summary>From the fields sheet|view|name|text|x|y|angle|visible|balloon.</summary>
    Friend Sub New(ByVal oDoc As ModelDoc2, ByVal a() As String)
        m_oDoc = oDoc
        m_sSheet = a(0)
        m_sView = a(1)
        m_sName = a(2)
        m_lText = New List(Of String)(a(3).Split("~"c))
        m_sX = a(4)
        m_sY = a(5)
        m_dAngle = Val(a(6))
        m_bVisible = (a(7) = "1")
        m_bBalloon = (a(8) = "1")
    End Sub

    Friend Function ToText() As String
        Return String.Join("|", New String() {m_sSheet, m_sView, m_sName, String.Join("~", m_lText.ToArray), m_sX, m_sY, Num(m_dAngle), If(m_bVisible, "1", "0"), If(m_bBalloon, "1", "0")})
    End Function

    Public Function GetNext() As Object
        For i As Integer = m_oDoc.m_lNotes.IndexOf(Me) + 1 To m_oDoc.m_lNotes.Count - 1
            If m_oDoc.m_lNotes(i).m_sSheet = m_sSheet AndAlso m_oDoc.m_lNotes(i).m_sView = m_sView Then Return m_oDoc.m_lNotes(i)
        Next
        Return Nothing
    End Function

    Public Function GetName() As String
        Return m_sName
    End Function

    Public ReadOnly Property IsCompoundNote() As Boolean
        Get
            Return m_lText.Count > 1
        End Get
    End Property

    Public Function GetTextCount() As Integer
        Return m_lText.Count
    End Function

    ''' <summary>Index from 1.</summary>
    Public Function GetTextAtIndex(ByVal Index As Integer) As String
        Return m_lText(Index - 1)
    End Function

    Public Function SetTextAtIndex(ByVal Index As Integer, ByVal Text As String) As Boolean
        m_lText(Index - 1) = Text
        Return True
    End Function

    Public Function GetText() As String
        Return String.Join("", m_lText.ToArray)
    End Function

    Public Function SetText(ByVal Text As String) As Boolean
        m_lText = New List(Of String)(New String() {Text})
        Return True
    End Function

    Public ReadOnly Property HasBalloon() As Boolean
        Get
            Return m_bBalloon
        End Get
    End Property

    Public ReadOnly Property Visible() As Boolean
        Get
            Return m_bVisible
        End Get
    End Property

    Public ReadOnly Property Angle() As Double
        Get
            Return m_dAngle
        End Get
    End Property

End Class

''' <summary>
''' An assembly component; a subassembly's children are read from its file. The root component
''' (no file) has the assembly's own components as children.
''' </summary>
<ComVisible(True)>
Public Class Component

    Private m_oOwner As ModelDoc2
    Friend m_sFile As String
    Private m_sConfig As String
    Private m_iVisible As Integer
    Friend m_bSuppressed As Boolean
    Private m_sParentName As String

    Friend Sub New(ByVal oOwner As ModelDoc2, ByVal sFile As String, ByVal sConfig As String, ByVal bVisible As Boolean, ByVal bSuppressed As Boolean, ByVal sParentName As String)
        m_oOwner = oOwner
        m_sFile = sFile
        m_sConfig = sConfig
        m_iVisible = If(bVisible, 1, 0)
        m_bSuppressed = bSuppressed
        m_sParentName = sParentName
    End Sub

    ''' <summary>File base name and instance number among the owner's components of that file.</summary>
    Public ReadOnly Property Name2() As String
        Get
            Dim iInstance As Integer = 0
            For Each oComp As Component In m_oOwner.m_lComponents
                If String.Compare(oComp.m_sFile, m_sFile, True) = 0 Then iInstance += 1
                If oComp Is Me Then Exit For
            Next
            Return If(m_sParentName = "", "", m_sParentName & "/") & IO.Path.GetFileNameWithoutExtension(m_sFile) & "-" & iInstance.ToString
        End Get
    End Property

    Public Property ReferencedConfiguration() As String
        Get
            Return m_sConfig
        End Get
        Set(ByVal value As String)
            m_sConfig = value
        End Set
    End Property

    ''' <summary>0 hidden, 1 visible.</summary>
    Public Property Visible() As Integer
        Get
            Return m_iVisible
        End Get
        Set(ByVal value As Integer)
            m_iVisible = value
        End Set
    End Property

    Public Function GetChildren() As Object
        Dim lChildren As New List(Of Object)
        If m_sFile = "" Then
            lChildren.AddRange(m_oOwner.m_lComponents)
        Else
            Dim iErrors As Integer
            Dim oSub As ModelDoc2 = ModelDoc2.Load(m_oOwner.ResolvePath(m_sFile), iErrors)
            If oSub IsNot Nothing Then
                For Each oChild As Component In oSub.m_lComponents
                    lChildren.Add(New Component(oSub, oChild.m_sFile, oChild.ReferencedConfiguration, oChild.Visible = 1, oChild.m_bSuppressed, Name2))
                Next
            End If
        End If
        Return lChildren.ToArray
    End Function

End Class

<ComVisible(True)>
Public Class Configuration

    Private m_oDoc As ModelDoc2
    Private m_sName As String

    Friend Sub New(ByVal oDoc As ModelDoc2, ByVal sName As String)
        m_oDoc = oDoc
        m_sName = sName
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_sName
        End Get
    End Property

    ''' <summary>The assembly's root component; a part has none.</summary>
    Public Function GetRootComponent() As Object
        If Not TypeOf m_oDoc Is AssemblyDoc Then Return Nothing
        Return New Component(m_oDoc, "", m_sName, True, False, "")
    End Function

End Class

<ComVisible(True)>
Public Class Feature

    Private m_sTypeName As String
    Private m_oSpecific As Object
    Friend m_oNext As Feature
    Friend m_lSubFeatures As New List(Of Feature)

    Friend Sub New(ByVal sTypeName As String, ByVal oSpecific As Object)
        m_sTypeName = sTypeName
        m_oSpecific = oSpecific
    End Sub

    Public Function GetTypeName() As String
        Return m_sTypeName
    End Function

    Public Function GetNextFeature() As Object
        Return m_oNext
    End Function

    Public Function GetFirstSubFeature() As Object
        If m_lSubFeatures.Count = 0 Then Return Nothing
        Return m_lSubFeatures(0)
    End Function

    ''' <summary>The next feature under the same parent (sub-features are chained on adding).</summary>
    Public Function GetNextSubFeature() As Object
        Return m_oNext
    End Function

    ''' <summary>
    ''' GetDefinition and GetSpecificFeature2 hand back the same object in this stub, unlike
    ''' SolidWorks, where the first gives the feature's definition data and the second its specific
    ''' feature object.
    ''' </summary>
    Public Function GetDefinition() As Object
        Return m_oSpecific
    End Function

    Public Function GetSpecificFeature2() As Object
        Return m_oSpecific
    End Function

End Class

<ComVisible(True)>
Public Class SheetMetalFeatureData

    Private m_dThickness As Double

    Friend Sub New(ByVal dThickness As Double)
        m_dThickness = dThickness
    End Sub

    Public ReadOnly Property Thickness() As Double
        Get
            Return m_dThickness
        End Get
    End Property

End Class

<ComVisible(True)>
Public Class BomFeature

    Private m_oTable As TableAnnotation

    Friend Sub New(ByVal lRows As List(Of String()))
        m_oTable = New TableAnnotation(lRows)
    End Sub

    Public Function GetTableAnnotations() As Object
        Return New Object() {m_oTable}
    End Function

End Class

<ComVisible(True)>
Public Class TableAnnotation

    Private m_lRows As List(Of String())

    Friend Sub New(ByVal lRows As List(Of String()))
        m_lRows = lRows
    End Sub

    Public ReadOnly Property RowCount() As Integer
        Get
            Return m_lRows.Count
        End Get
    End Property

    ''' <summary>The widest row's cell count.</summary>
    Public ReadOnly Property ColumnCount() As Integer
        Get
            Dim n As Integer = 0
            For Each a() As String In m_lRows
                n = Math.Max(n, a.Length)
            Next
            Return n
        End Get
    End Property

    Public ReadOnly Property Text(ByVal Row As Integer, ByVal Column As Integer) As String
        Get
            If Column >= m_lRows(Row).Length Then Return ""
            Return m_lRows(Row)(Column)
        End Get
    End Property

End Class

<ComVisible(True)>
Public Class PageSetup

    Private m_iOrientation As Integer = 1
    Friend m_iPaperSize As Integer = -1
    Private m_bScaleToFit As Boolean = True
    Private m_dScale As Double = 100

    ''' <summary>1 portrait, 2 landscape.</summary>
    Public Property Orientation() As Integer
        Get
            Return m_iOrientation
        End Get
        Set(ByVal value As Integer)
            m_iOrientation = value
        End Set
    End Property

    ''' <summary>The paper size (a printer paper RawKind); -1 until set: the sheet's own size.</summary>
    Public Property PrinterPaperSize() As Integer
        Get
            Return m_iPaperSize
        End Get
        Set(ByVal value As Integer)
            m_iPaperSize = value
        End Set
    End Property

    Public Property ScaleToFit() As Boolean
        Get
            Return m_bScaleToFit
        End Get
        Set(ByVal value As Boolean)
            m_bScaleToFit = value
        End Set
    End Property

    ''' <summary>In percent.</summary>
    Public Property Scale2() As Double
        Get
            Return m_dScale
        End Get
        Set(ByVal value As Double)
            m_dScale = value
        End Set
    End Property

End Class

<ComVisible(True)>
Public Class ExportPdfData

    Friend m_lSheets As New List(Of String)
    Private m_bExportAs3D As Boolean

    Public Property ExportAs3D() As Boolean
        Get
            Return m_bExportAs3D
        End Get
        Set(ByVal value As Boolean)
            m_bExportAs3D = value
        End Set
    End Property

    ''' <summary>Sheets given by name or as sheet objects.</summary>
    Public Function SetSheets(ByVal Which As Integer, ByVal Sheets As Object) As Boolean
        ' Which is ignored here: the listed sheets always become the export set, whatever Which
        ' asks for, unlike SolidWorks, where Which chooses among exporting all sheets, the current
        ' sheet or the given ones.
        m_lSheets.Clear()
        For Each oSheet As Object In Sheets
            m_lSheets.Add(If(TypeOf oSheet Is Sheet, CType(oSheet, Sheet).m_sName, CStr(oSheet)))
        Next
        Return True
    End Function

End Class

<ComVisible(True)>
Public Class ModelDocExtension

    Private m_oDoc As ModelDoc2
    Private m_bHiddenBodies As Boolean

    Friend Sub New(ByVal oDoc As ModelDoc2)
        m_oDoc = oDoc
    End Sub

    ''' <summary>
    ''' Version is ignored and Warnings is always 0 in this stub; of Options only the bit of value 2
    ''' is read, and it keeps the document's own path unchanged when set.
    ''' </summary>
    Public Function SaveAs(ByVal Name As String, ByVal Version As Integer, ByVal Options As Integer, ByVal ExportData As Object, ByRef Errors As Integer, ByRef Warnings As Integer) As Boolean
        Warnings = 0
        Errors = m_oDoc.WriteFile(Name, (Options And 2) <> 0, TryCast(ExportData, ExportPdfData))
        Return Errors = 0
    End Function

    ''' <summary>
    ''' Prints sheet PageNumber of a drawing (0: every sheet), or the model: to the plot file
    ''' PrintFileName when one is given, else to the printer named Printer (empty: the default
    ''' printer), one page per sheet.
    ''' </summary>
    Public Sub PrintOut2(ByVal PageNumber As Integer, ByVal NumCopies As Integer, ByVal Collate As Boolean, ByVal Printer As String, ByVal PrintFileName As String)
        ' Each page here holds only the title, the sheet's name and size and the scale inside a
        ' frame, not the drawing's graphics; a given PrintFileName gets a text summary rather than
        ' printer output, unlike SolidWorks.
        Dim lPages As List(Of String) = m_oDoc.PrintPages(PageNumber)
        Dim oSetup As PageSetup = CType(m_oDoc.PageSetup, PageSetup)
        Dim iPaperSize As Integer = oSetup.m_iPaperSize
        If iPaperSize < 0 Then iPaperSize = If(m_oDoc.m_oCurrentSheet Is Nothing, 9, m_oDoc.m_oCurrentSheet.PaperSize)
        If lPages.Count = 0 Then Exit Sub
        If PrintFileName <> "" Then
            File.WriteAllText(ModelDoc2.FullPath(PrintFileName), "Stand-in CAD plot" & vbLf & "Document: " & m_oDoc.m_sPath & vbLf & "Printer: " & Printer & vbLf &
                              "Pages: " & String.Join("; ", lPages.ToArray) & vbLf & "Orientation: " & If(oSetup.Orientation = 2, "Landscape", "Portrait") & vbLf &
                              "Paper size: " & iPaperSize.ToString & vbLf & "Scale: " & If(oSetup.ScaleToFit, "Fit", Num(oSetup.Scale2) & "%") & vbLf &
                              "Copies: " & NumCopies.ToString & vbLf & "Rebuilt: " & m_oDoc.m_bRebuilt.ToString & vbLf)
            Exit Sub
        End If
        Using oPrint As New Drawing.Printing.PrintDocument
            oPrint.DocumentName = m_oDoc.GetTitle
            ' An empty name prints to the default printer.
            If Printer <> "" Then oPrint.PrinterSettings.PrinterName = Printer
            oPrint.PrinterSettings.Copies = CShort(NumCopies)
            oPrint.PrinterSettings.Collate = Collate
            oPrint.DefaultPageSettings.Landscape = (oSetup.Orientation = 2)
            For Each oSize As Drawing.Printing.PaperSize In oPrint.PrinterSettings.PaperSizes
                If oSize.RawKind = iPaperSize Then oPrint.DefaultPageSettings.PaperSize = oSize
            Next
            Dim iPage As Integer = 0
            AddHandler oPrint.PrintPage, Sub(sender As Object, e As Drawing.Printing.PrintPageEventArgs)
                                             Using oFont As New Drawing.Font("Sans", 12)
                                                 e.Graphics.DrawRectangle(Drawing.Pens.Black, e.MarginBounds)
                                                 e.Graphics.DrawString(m_oDoc.GetTitle & vbLf & lPages(iPage) & vbLf & "Scale: " & If(oSetup.ScaleToFit, "Fit", Num(oSetup.Scale2) & "%"), oFont, Drawing.Brushes.Black, e.MarginBounds.Left + 10, e.MarginBounds.Top + 10)
                                             End Using
                                             iPage += 1
                                             e.HasMorePages = iPage < lPages.Count
                                         End Sub
            oPrint.Print()
        End Using
    End Sub

    Public Property IncludeMassPropertiesOfHiddenBodies() As Boolean
        Get
            Return m_bHiddenBodies
        End Get
        Set(ByVal value As Boolean)
            m_bHiddenBodies = value
        End Set
    End Property

    ''' <summary>
    ''' Centre of mass (x, y, z), volume, area, mass, then the moments of inertia about the centre
    ''' of mass (XX, YY, ZZ, XY, ZX, YZ), from the bodies of the document, or of an assembly's
    ''' components that are not suppressed. Status 2 and Nothing when there is no body.
    ''' </summary>
    Public Function GetMassProperties(ByVal Accuracy As Integer, ByRef Status As Integer) As Object
        ' Accuracy is ignored in this stub; the figures come from the Body lines stored in the
        ' files and are not computed from geometry, unlike SolidWorks.
        Dim lBodies As New List(Of String())
        CollectBodies(m_oDoc, lBodies)
        If lBodies.Count = 0 Then
            Status = 2
            Return Nothing
        End If
        Dim d(11) As Double
        For Each a() As String In lBodies
            Dim m As Double = Val(a(2))
            d(5) += m : d(3) += Val(a(3)) : d(4) += Val(a(4))
            For k As Integer = 0 To 2
                d(k) += m * Val(a(5 + k))
            Next
        Next
        For k As Integer = 0 To 2
            d(k) = If(d(5) = 0, 0, d(k) / d(5))
        Next
        ' Parallel axes: each body's own moments plus its mass at its distance from the centre.
        For Each a() As String In lBodies
            Dim m As Double = Val(a(2))
            Dim x As Double = Val(a(5)) - d(0), y As Double = Val(a(6)) - d(1), z As Double = Val(a(7)) - d(2)
            d(6) += Val(a(8)) + m * (y * y + z * z)
            d(7) += Val(a(9)) + m * (x * x + z * z)
            d(8) += Val(a(10)) + m * (x * x + y * y)
            d(9) += Val(a(11)) + m * x * y
            d(10) += Val(a(12)) + m * z * x
            d(11) += Val(a(13)) + m * y * z
        Next
        Status = 0
        Return d
    End Function

    Private Sub CollectBodies(ByVal oDoc As ModelDoc2, ByVal lBodies As List(Of String()))
        For Each a() As String In oDoc.m_lBodies
            If a(1) <> "1" OrElse m_bHiddenBodies Then lBodies.Add(a)
        Next
        For Each oComp As Component In oDoc.m_lComponents
            If oComp.m_bSuppressed Then Continue For
            Dim iErrors As Integer
            Dim oSub As ModelDoc2 = ModelDoc2.Load(oDoc.ResolvePath(oComp.m_sFile), iErrors)
            If oSub IsNot Nothing Then CollectBodies(oSub, lBodies)
        Next
    End Sub

End Class
