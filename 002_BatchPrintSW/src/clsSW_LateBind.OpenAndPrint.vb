Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class clsSW_LateBind

    Protected m_swApp As Object
    ''' <summary>
    ''' Set by OpenDoc and used by Print, AutoSelectOrientation and GetActiveDocumentFullName, so
    ''' they all act on the last opened document.
    ''' </summary>
    Dim m_swModelDoc As Object

    '-----------------------------------------------------
    Function GetAllOpenDocumentFullNames() As DataTable
        '-----------------------------------------------------

        '' http://www.devx.com/vb2themax/Tip/19353
        'Return all open document names with full path info

        Dim swDoc As Object

        ' With no visible documents, the table has the single column and no rows.
        GetAllOpenDocumentFullNames = New DataTable

        With GetAllOpenDocumentFullNames
            .Columns.Add("Path and File Name", GetType(System.String))
        End With

        'Get the first document 
        'UPGRADE_WARNING: Couldn't resolve default property of object swDoc. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        swDoc = m_swApp.GetFirstDocument

        Do While Not swDoc Is Nothing
            'Returns the file name of the document 
            'UPGRADE_WARNING: Couldn't resolve default property of object swDoc. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If swDoc.Visible Then
                'UPGRADE_WARNING: Couldn't resolve default property of object swDoc. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If Len(swDoc.GetPathName) = 0 Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object swDoc. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    GetAllOpenDocumentFullNames.Rows.Add(swDoc.GetTitle)
                Else
                    'UPGRADE_WARNING: Couldn't resolve default property of object swDoc. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    GetAllOpenDocumentFullNames.Rows.Add(swDoc.GetPathName)
                End If
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object swDoc. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            swDoc = swDoc.GetNext
        Loop

    End Function 'GetAllOpenDocumentFullNames

    Function GetActiveDocumentFullName() As String

        GetActiveDocumentFullName = m_swModelDoc.GetPathName
        ' Unsaved documents have an empty path, so the title is returned instead.
        If Len(GetActiveDocumentFullName) = 0 Then GetActiveDocumentFullName = m_swModelDoc.GetTitle

    End Function 'GetActiveDocumentFullName

    '-------------------------------------------------
    Function OpenDoc(ByVal sDocumentName) As Boolean
        '-------------------------------------------------
        '' sDocumentName should be full path and file name
        Const swFileLoadWarning_AlreadyOpen As Integer = 128

        Dim swDocType As Integer
        Dim lOpenDocOptions As swConst.swOpenDocOptions_e
        Dim lErrors As Integer
        Dim lWarnings As Integer

        Try
            '' see tlbinf32.dll for constants
            If LCase(System.IO.Path.GetExtension(sDocumentName)) = ".sldprt" Then
                swDocType = swDocPART
            ElseIf LCase(System.IO.Path.GetExtension(sDocumentName)) = ".sldasm" Then
                swDocType = swDocASSEMBLY
            ElseIf LCase(System.IO.Path.GetExtension(sDocumentName)) = ".slddrw" Then
                swDocType = swDocDRAWING
            Else
                swDocType = 0
                ' Unknown extensions return False without calling OpenDoc6, so m_swModelDoc keeps
                ' the previously opened document.
                Return False
            End If
            ' Silent keeps dialogs from stopping a batch run.
            lOpenDocOptions = swConst.swOpenDocOptions_e.swOpenDocOptions_Silent Or _
                              swConst.swOpenDocOptions_e.swOpenDocOptions_AutoMissingConfig

            m_swModelDoc = m_swApp.OpenDoc6(sDocumentName, swDocType, _
                                            lOpenDocOptions, "", lErrors, lWarnings)
            ' Error and warning codes are not passed back; the caller only sees False.
            If m_swModelDoc Is Nothing Then
                Return False
            End If

            '' the document was already open: it is made the active one
            If (lWarnings And swFileLoadWarning_AlreadyOpen) <> 0 Then

                ' The warnings are bit flags: this runs whenever bit 128 is set, also when it is
                ' combined with other bits.
                ActivateDocByName(sDocumentName)
            End If

            Return True

        Catch e As Exception
            ' Any exception is reported as False, and m_swModelDoc may still hold the earlier
            ' document.
            Return False
        End Try
    End Function


    Private Function AutoSelectOrientation() As Integer

        ' Only drawings get an orientation from the sheet size. Parts, assemblies and any path
        ' without ".slddrw" always print landscape.
        If InStr(LCase(m_swModelDoc.GetPathName), ".slddrw") > 0 Then
            'determine drawing print orientation based on current sheet aspect ratio
            Dim dWidth As Double
            Dim dHeight As Double
            Dim lType As Long
            Try
                ' If GetSize throws, width and height come from items 5 and 6 of GetProperties
                ' instead. If both calls fail, both stay 0 and the result is landscape.
                lType = m_swModelDoc.GetCurrentSheet.GetSize(dWidth, dHeight)
            Catch eFirstCall As Exception
                Try
                    Dim aSheetProperties As Object
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_swModelDoc.GetCurrentSheet.GetProperties(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    aSheetProperties = m_swModelDoc.GetCurrentSheet.GetProperties
                    If IsArray(aSheetProperties) Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object aSheetProperties(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        dWidth = aSheetProperties(5)
                        'UPGRADE_WARNING: Couldn't resolve default property of object aSheetProperties(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        dHeight = aSheetProperties(6)
                    End If
                Catch eSecondCall As Exception
                End Try
            End Try

            ' A sheet taller than wide prints portrait. A square sheet or unknown size prints
            ' landscape; for example, width 0.297 and height 0.21 gives landscape.
            If dHeight > dWidth Then
                Return swDocumentOrientation.swDocPORTRAIT
            ElseIf dHeight < dWidth Then
                Return swDocumentOrientation.swDocLANDSCAPE
            Else
                Return swDocumentOrientation.swDocLANDSCAPE
            End If
        Else
            Return swDocumentOrientation.swDocLANDSCAPE
        End If

    End Function


    '-------------------------------------------------
    Function Print(ByRef sPrinterName As String, _
                         ByVal iSheetNumber As Integer, _
                         ByRef iOrientation As Integer, _
                         ByVal bUseSizeSavedInDoc As Boolean, _
                         ByVal bScaleToFit As Boolean, _
                         ByVal dScale As Double, _
                         ByRef iNumCopies As Integer) As Boolean
        '-------------------------------------------------

        Dim swPageSetup As Object

        '' if iSheetNumber > 0 then we are printing a sheet or drawing.
        '' if iSheetNumber = 0, we are printing a part or assembly

        swPageSetup = m_swModelDoc.PageSetup
        ' Orientation is set before the paper size and scale.
        swPageSetup.Orientation = iOrientation

        If bUseSizeSavedInDoc Then
            ' Re-applies the paper size already stored in the document.
            m_swModelDoc.PageSetup.PrinterPaperSize = m_swModelDoc.PageSetup.PrinterPaperSize
        Else
            ' Uses iMediaSizeIndex, not a parameter of Print.
            m_swModelDoc.PageSetup.PrinterPaperSize = iMediaSizeIndex
        End If
        '' Option is scale to fit
        swPageSetup.ScaleToFit = bScaleToFit

        ' The scale is only written when scale to fit is off, as read back from the page setup.
        If swPageSetup.ScaleToFit = False Then
            swPageSetup.scale2 = dScale
        End If
        ''UPGRADE_WARNING: Couldn't resolve default property of object m_swModelDoc.Extension.PrintOut2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        m_swModelDoc.Extension.PrintOut2(iSheetNumber, iNumCopies, True, sPrinterName, "")

        ' Returns True whenever PrintOut2 does not throw; exceptions here reach the caller, unlike
        ' in OpenDoc.
        Return True
         'end Print
    End Function

End Class
