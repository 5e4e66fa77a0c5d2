Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO
Partial Public Class clsSW_LateBind
    ' Variables

#Region " SaveTo_____ Functions "

    ''' <summary>
    ''' The export keeps the document's base name and changes only the extension, because SaveAs4
    ''' picks the output format from that extension. For example, C:\Parts\Bracket.SLDPRT becomes
    ''' C:\Parts\Bracket.dwg.
    ''' </summary>
    Function SaveToDWG(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".dwg"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .dwg
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        If bUseFolder = True Then
            ' The folder is joined by plain concatenation, so it must end with a path separator.
            ' "D:\Out\" gives D:\Out\Bracket.dwg, while "D:\Out" gives D:\OutBracket.dwg.
            sNewFileName = sConvertedFileLocation + IO.Path.GetFileName(sNewFileName)
        End If

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)


    End Function

    ''' <summary>
    ''' Values 0 to 5 map to R12 through R2007; any other value adds no format line, only the header
    ''' and footer. With no application attached, only the header is returned.
    ''' </summary>
    ReadOnly Property GetDXF_Settings() As String
        Get
            Dim sText As String = "Current DXF Settings:"
            Dim lSetting As Integer

            If Not m_swApp Is Nothing Then
                lSetting = m_swApp.GetUserPreferenceIntegerValue(swConst.swUserPreferenceIntegerValue_e.swDxfVersion)
                Select Case lSetting
                    Case 0
                        sText += vbCrLf & "Dxf Format = R12"
                    Case 1
                        sText += vbCrLf & "Dxf Format = R13"
                    Case 2
                        sText += vbCrLf & "Dxf Format = R14"
                    Case 3
                        sText += vbCrLf & "Dxf Format = R2000"
                    Case 4
                        sText += vbCrLf & "Dxf Format = R2004"
                    Case 5
                        sText += vbCrLf & "Dxf Format = R2007"
                End Select
                sText += vbCrLf & vbCrLf & "Use SolidWorks to change this setting."
            End If

            Return sText
        End Get
    End Property

    ''' <summary>
    ''' The overloads without parameters always write next to the original document.
    ''' </summary>
    Function SaveToDXF() As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".dxf"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .dxf
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    Function SaveToDXF(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean

        Dim sNewFileName As String
        'Version 1.3 - changed the following from .dwg to .dxf
        Dim sExportExtension As String = ".dxf"
        'Version 1.3 End

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .dxf
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        If bUseFolder = True Then
            ' The same rule applies here: the folder must end with a separator or it merges with
            ' the file name.
            sNewFileName = sConvertedFileLocation + IO.Path.GetFileName(sNewFileName)
        End If

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    ''' <summary>
    ''' Only drawings and parts get an eDrawings extension. Any other document type keeps the empty
    ''' extension handed to ChangeExtension.
    ''' </summary>
    Function SaveToeDrawings(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String

        sNewFileName = GetActiveDocumentFullName()

        sExportExtension = ""


        'Change Version 
        If IO.Path.GetExtension(sNewFileName).ToUpper = ".SLDDRW" Then
            sExportExtension = ".EDRW"
        ElseIf IO.Path.GetExtension(sNewFileName).ToUpper = ".SLDPRT" Then
            sExportExtension = ".EPRT"
        End If

        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        If bUseFolder = True Then
            sNewFileName = sConvertedFileLocation + IO.Path.GetFileName(sNewFileName)
        End If

        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Dim retval As Object

        ' This export uses SaveAs3, which returns a code rather than a Boolean. Zero is treated as
        ' success and any other value as failure.
        retval = m_swModelDoc.SaveAs3(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0)

        If retval = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ReadOnly Property GetIGES_Settings() As String
        Get
            ' Unlike the DXF report, this returns an empty string when no application is attached.
            Dim sMyIGES_Settings As String = String.Empty

            If Not m_swApp Is Nothing Then
                sMyIGES_Settings = "Current IGES Settings:"
                ' Each toggle is appended as its Boolean text, True or False.
                sMyIGES_Settings &= vbCrLf & "IGES Components Into One File = " & m_swApp.GetUserPreferenceToggle(swConst.swUserPreferenceToggle_e.swIGESComponentsIntoOneFile)
                sMyIGES_Settings &= vbCrLf & "IGES Export As Wireframe = " & m_swApp.GetUserPreferenceToggle(swConst.swUserPreferenceToggle_e.swIGESExportAsWireframe)
                sMyIGES_Settings &= vbCrLf & "IGES Export Free Curves = " & m_swApp.GetUserPreferenceToggle(swConst.swUserPreferenceToggle_e.swIGESExportFreeCurves)
                sMyIGES_Settings &= vbCrLf & "IGES Export Sketch Entities = " & m_swApp.GetUserPreferenceToggle(swConst.swUserPreferenceToggle_e.swIGESExportSketchEntities)
                sMyIGES_Settings &= vbCrLf & "IGES Export Solid And Surface = " & m_swApp.GetUserPreferenceToggle(swConst.swUserPreferenceToggle_e.swIGESExportSolidAndSurface)
                sMyIGES_Settings &= vbCrLf & "IGES High Trim Curve Accuracy = " & m_swApp.GetUserPreferenceToggle(swConst.swUserPreferenceToggle_e.swIGESHighTrimCurveAccuracy)
                sMyIGES_Settings &= vbCrLf & vbCrLf & "Use SolidWorks to change these settings."
            End If

            Return sMyIGES_Settings
        End Get
    End Property

    Function SaveToIGES() As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".igs"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .igs
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    Function SaveToIGES(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".igs"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .igs
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        If bUseFolder = True Then
            sNewFileName = sConvertedFileLocation + IO.Path.GetFileName(sNewFileName)
        End If
        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    Function SaveToJPG() As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".jpg"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .jpg
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    Function SaveToJPG(ByVal bUseFolder As Object, ByVal sConvertedFileLocation As Object) As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".jpg"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .jpg
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        If bUseFolder = True Then
            sNewFileName = sConvertedFileLocation + IO.Path.GetFileName(sNewFileName)

        End If

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    'PDF SaveTo Section

    Function SaveToPDF() As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".pdf"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .pdf
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

    ''' <summary>
    ''' This overload takes a typed Boolean and String, so the folder test and the concatenation
    ''' below are not late-bound as they are for the other formats.
    ''' </summary>
    Function SaveToPDF(ByVal bUseFolder As Boolean, ByVal sConvertedFileLocation As String) As Boolean

        Dim sNewFileName As String
        Dim sExportExtension As String = ".pdf"

        Dim lErrors As Integer
        Dim lWarnings As Integer

        'set new file name by changing the extension to .pdf
        sNewFileName = GetActiveDocumentFullName()
        sNewFileName = System.IO.Path.ChangeExtension(sNewFileName, sExportExtension)

        If bUseFolder Then
            ' The folder still needs a trailing separator; "D:\Out" with Bracket.pdf gives
            ' D:\OutBracket.pdf.
            sNewFileName = sConvertedFileLocation & IO.Path.GetFileName(sNewFileName)

        End If

        'Confirm that we are saving to this filename
        'Using the conversion functions in SolidWorks
        Return m_swModelDoc.SaveAs4(sNewFileName, swSaveAsVersion_e.swSaveAsCurrentVersion, 0, lErrors, lWarnings)

    End Function

#End Region ' SaveTo Functions

End Class
