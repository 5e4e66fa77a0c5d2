Option Explicit On

Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Threading
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swcommands
Imports SolidWorks.Interop.swconst

Partial Public Class clsSW_LateBind


    ''' <summary>
    ''' Merges rows whose first column (the full name) yields the same NewParseString key, then drops
    ''' the merged-away rows. The count is column 2. Example: three rows with one key, each with
    ''' count 1, leave one row with count 3.
    ''' </summary>
    Public Sub CompactTempBOM(ByRef oForm1 As Form1)
        Dim iLastItem As Integer = oForm1.ListBoxTempBOM.Items.Count - 1
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' Starts at 1, so row 0 is never used as a key and is never merged into another row.
        For i = 1 To oForm1.ListBoxTempBOM.Items.Count - 1
            ' Rows already blanked by an earlier match are skipped as keys.
            If oForm1.ListBoxTempBOM.Items(i).SubItems(0).Text <> "" Then
                For j = i + 1 To iLastItem
                    If oForm1.ListBoxTempBOM.Items(j).SubItems(0).Text <> "" Then
                        If NewParseString(oForm1.ListBoxTempBOM.Items(i).SubItems(0).Text, "-", True, 0) = NewParseString(oForm1.ListBoxTempBOM.Items(j).SubItems(0).Text, "-", True, 0) Then
                            ' Adds 1 per duplicate, not the duplicate's own count.
                            oForm1.ListBoxTempBOM.Items(i).SubItems(2).Text = CInt(oForm1.ListBoxTempBOM.Items(i).SubItems(2).Text) + 1
                            oForm1.ListBoxTempBOM.Items(j).SubItems(0).Text = ""
                        End If
                    End If
                Next
            End If
        Next

        ' The upper bound is fixed when the loop starts, so the guard below stops it once removals
        ' shrink the list.
        For k = 0 To oForm1.ListBoxTempBOM.Items.Count - 1
            If k > oForm1.ListBoxTempBOM.Items.Count - 1 Then Exit For
            ' RemoveAt shifts the next row down to k, so a run of blank rows is cleared here
            ' before k moves on.
            Do While oForm1.ListBoxTempBOM.Items(k).SubItems(0).Text = ""
                oForm1.ListBoxTempBOM.Items.RemoveAt(k)
                If k > oForm1.ListBoxTempBOM.Items.Count - 1 Then Exit For
            Loop
        Next
    End Sub

    Public Sub BuildFinalBOM(ByRef oForm1 As Form1)
        SetColumns()
    End Sub

    Private Sub SetColumns()

    End Sub

    ''' <summary>
    ''' Walks the active configuration's component tree from its root. Returns False and logs on any
    ''' error; rows added before the error stay in dtFiles_Results.
    ''' </summary>
    Public Function Visibility(ByVal bMakeAllComponentsVisible As Boolean, ByRef drFile As DataRow, ByRef dtFiles_Results As DataTable) As Boolean
        Dim swConf As Object
        Dim swRootComp As Object
        Try
            swConf = m_swModelDoc.GetActiveConfiguration
            swRootComp = swConf.GetRootComponent
            Visibility_TraverseComponent(bMakeAllComponentsVisible, swRootComp, 1, drFile, dtFiles_Results)
            Return True
        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.Error, ex.Message, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Depth-first, so result rows come out parent first, then its children.
    ''' </summary>
    Private Sub Visibility_TraverseComponent(ByVal bMakeAllComponentsVisible As Boolean, ByRef swComp As Object, ByRef nLevel As Integer, ByRef drFile As DataRow, ByRef dtFiles_Results As DataTable)
        Dim i As Long
        Dim sPadStr As String = ""
        Dim swChildComp As Object
        Dim vChild As Object
        Dim vChildComp As Object

        ' Two spaces per level. Example: nLevel 3 gives 6 spaces.
        For i = 0 To nLevel - 1
            sPadStr = sPadStr & "  "
        Next

        vChildComp = swComp.GetChildren
        For Each vChild In vChildComp
            swChildComp = vChild
            ' Unhiding happens before the state is read, so with the flag set, every child is
            ' reported as Visible.
            If bMakeAllComponentsVisible AndAlso swConst.swComponentVisibilityState_e.swComponentHidden = swChildComp.Visible Then
                swChildComp.Visible = swConst.swComponentVisibilityState_e.swComponentVisible
            End If
            ' Overwritten for each child, so the row keeps the last component visited.
            drFile("Component <Configuration>") = sPadStr & swChildComp.Name2 & " <" & swChildComp.ReferencedConfiguration & ">"
            If swConst.swComponentVisibilityState_e.swComponentHidden = swChildComp.Visible Then
                dtFiles_Results.Rows.Add(drFile("Path And File Name"), "Read OK.", Now, sPadStr & swChildComp.Name2 & " <" & swChildComp.ReferencedConfiguration & ">", "Hidden")
            Else
                dtFiles_Results.Rows.Add(drFile("Path And File Name"), "Read OK.", Now, sPadStr & swChildComp.Name2 & " <" & swChildComp.ReferencedConfiguration & ">", "Visible")
            End If
            Visibility_TraverseComponent(bMakeAllComponentsVisible, swChildComp, nLevel + 1, drFile, dtFiles_Results)
        Next
    End Sub

    ''' <summary>
    ''' Only the notes of the first view returned are listed; the notes of other views are not
    ''' walked.
    ''' </summary>
    Public Function List_Notes(ByVal bMakeAllComponentsVisible As Boolean, ByRef drFile As DataRow, ByRef dtFiles_Results As DataTable) As Boolean
        Dim swDraw As Object
        Dim swNote As Object
        Dim swView As Object
        Try
            swDraw = m_swModelDoc
            swDraw.EditTemplate()
            swView = swDraw.GetFirstView
            swNote = swView.GetFirstNote
            Do While swNote IsNot Nothing
                dtFiles_Results.Rows.Add(drFile("Path And File Name"), "Read OK.", Now, swNote.GetName, swNote.GetText, swNote.GetTextCount, swNote.HasBalloon, swNote.Visible, swNote.Angle)
                swNote = swNote.GetNext
            Loop
            Return True
        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.Error, ex.Message, "")
            Return False
        End Try
    End Function

    Public Function GenerateAssemblyOLD(ByRef dtResults As DataTable, ByVal dtPartDataFromExcel As DataTable) As Boolean
        Dim nErrors As Integer
        For Each dr As DataRow In dtPartDataFromExcel.Rows
            Dim swPart As Object
            Try
                swPart = Nothing
                If File.Exists(dr(0).ToString) Then
                    swPart = m_swApp.OpenDoc4(dr(0).ToString, swDocPART, 0, "", nErrors)
                    If nErrors = 0 Then
                        m_swModelDoc.AddComponent(dr(0).ToString, CDbl(dr(1)), CDbl(dr(2)), CDbl(dr(3)))
                        dtResults.Rows.Add(dr(0).ToString, "Part added.", Now, "", "")
                        CloseDocument(dr(0).ToString)
                    Else
                        dtResults.Rows.Add(dr(0).ToString, "Error opening file.", Now, "", "")
                    End If
                Else
                    dtResults.Rows.Add(dr(0).ToString, "File not found.", Now, "", "")
                End If
            Catch ex As Exception
                dtResults.Rows.Add(m_swModelDoc.GetPathName, ex.Message, Now, "", "")
                Return False
            End Try
        Next
        Return True
    End Function

    ''' <summary>
    ''' iStartAtRow counts from 1. Example: 3 skips the first two rows, and 1 or less processes all.
    ''' Column 0 is the part path; columns 1 to 3 are the position passed to AddComponent.
    ''' </summary>
    Public Function GenerateAssembly(ByRef dtResults As DataTable, ByVal dtPartDataFromExcel As DataTable, ByVal iStartAtRow As Integer) As Boolean
        Dim nErrors As Integer
        Dim iRow As Integer = 0
        For Each dr As DataRow In dtPartDataFromExcel.Rows
            Dim swPart As Object
            Try
                iRow = iRow + 1
                If iStartAtRow <= iRow Then
                    swPart = Nothing
                    If File.Exists(dr(0).ToString) Then
                        ' The part is opened before it is added and closed after it is placed. Any
                        ' nErrors other than 0 counts as a failed open.
                        swPart = m_swApp.OpenDoc4(dr(0).ToString, swDocPART, 0, "", nErrors)
                        If nErrors = 0 Then
                            m_swModelDoc.AddComponent(dr(0).ToString, CDbl(dr(1)), CDbl(dr(2)), CDbl(dr(3)))
                            dtResults.Rows.Add(dr(0).ToString, "Part added.", Now, "", "")
                            CloseDocument(dr(0).ToString)
                        Else
                            dtResults.Rows.Add(dr(0).ToString, "Error opening file.", Now, "", "")
                        End If
                    Else
                        dtResults.Rows.Add(dr(0).ToString, "File not found.", Now, "", "")
                    End If
                End If
            Catch ex As Exception
                dtResults.Rows.Add(m_swModelDoc.GetPathName, ex.Message, Now, "", "")
                Return False
            End Try
        Next
        Return True
    End Function

    ''' <summary>
    ''' Polls once a second, up to 20 times. Returns True as soon as no SLDWORKS process is found,
    ''' else False after about 20 s.
    ''' </summary>
    Public Function ExitApp() As Boolean
        m_swApp.ExitApp()
        ' Cleared here, so later calls that use m_swApp on this instance fail until it is set
        ' again.
        m_swApp = Nothing
        Try
            Dim iMaxWait As Integer = 20
            Dim iWait As Integer = 0
            Do While iWait < iMaxWait
                iWait = iWait + 1
                Thread.Sleep(1000)
                If IsProcessRunning("SLDWORKS") = 0 Then
                    Return True
                End If
            Loop
        Catch ex As Exception
            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.Error, ex.Message, "")
        End Try
    End Function

    Public Enum swExportDataFileType_e As Integer
        swExportPdfData = 1
    End Enum

    Public Enum swExportDataSheetsToExport_e As Integer
        swExportData_ExportAllSheets = 1
        swExportData_ExportCurrentSheet = 2
        swExportData_ExportSpecifiedSheets = 3
    End Enum

    Public Enum swFileSaveWarning_e As Integer
        ''' <summary>
        ''' This flag is set when there is an error during a rebuild
        ''' </summary>
        swFileSaveWarning_RebuildError = 1
    End Enum

    Public Enum swSaveAsVersion_e As Integer
        ''' <summary>
        ''' Save to the current version of the software
        ''' </summary>
        swSaveAsCurrentVersion = 0
        ''' <summary>
        ''' Save to SolidWorks 98plus
        ''' </summary>
        swSaveAsSW98plus = 1
        ''' <summary>
        ''' Save to ProE
        ''' </summary>
        swSaveAsFormatProE = 2
    End Enum

    Public Enum swSTLQuality_e As Integer
        ''' <summary>
        ''' <html  version="5.00">

        ''' <p>
        ''' Coarse setting produces 0.1 mm sag 
        ''' and 30 degree angle for bottom of the bounding box, 
        ''' and 0.2 mm sag and 45 degree angle for the top of the bounding box, 
        ''' with 0.1 mm edge length in each direction.
        ''' </p>

        ''' </html>
        ''' </summary>
        swSTLQuality_Coarse = 1
        ''' <summary>
        ''' <html  version="5.00">
        ''' <p>
        ''' Fine setting produces 0.1 mm sag 
        ''' and 30 degree angle for bottom of the bounding box,
        ''' and 0.1 mm sag and 30 degree angle for top of the bounding box, 
        ''' with 0.05 mm edge length in each direction.
        ''' </p>

        ''' </html>
        ''' </summary>
        swSTLQuality_Fine = 2
        ''' <summary>
        ''' <html  version="5.00">
        ''' <p>
        ''' Custom setting allows you to set these settings yourself.
        ''' </p>
        ''' </html>
        ''' </summary>
        swSTLQuality_Custom = 3
    End Enum


End Class
