Imports System.IO

Partial Public Class clsSW_LateBind

    Private oConfiguration As Object ' Configuration

#Region "File Routines - Dependents"

    ''' <summary>
    ''' Copies one drawing table into dtFiles_Results. Columns 0 to 2 hold the file path, status and
    ''' time, and table column n goes to DataTable column n+3, named n.
    ''' </summary>
    Private Sub Add_TableAnnotation_To_DataTable(ByVal drFile As DataRow, ByVal swTableAnn As Object, ByVal dtFiles_Results As DataTable)
        'Collect the TableAnnotation dimensions and create the needed number of columns in the dtFiles_Results
        Dim iColumn As Integer, iRow As Integer
        Dim NewRow As DataRow

        'Build DT columns
        If dtFiles_Results.Columns.Count = 3 Then
            'ADD BOM Table columns
            For iColumn = 1 To swTableAnn.ColumnCount()
                dtFiles_Results.Columns.Add(iColumn.ToString(), GetType(String))
            Next
        End If

        ' Could fail when more files are added to PDM VIEW, as we are only adding the number of columns in sTable(1) ie first BOM
        If (dtFiles_Results.Columns.Count() < (swTableAnn.ColumnCount + 3)) Then
            For iColumn = dtFiles_Results.Columns.Count + 1 To (swTableAnn.ColumnCount + 3)
                dtFiles_Results.Columns.Add((iColumn - 3).ToString(), GetType(String))
            Next
        End If

        'Build DT table data
        For iRow = 0 To swTableAnn.RowCount() - 1
            NewRow = dtFiles_Results.Rows.Add()
            For iColumn = 0 To swTableAnn.ColumnCount() - 1
                ' Only the first row of each table carries the file path, status and time, so
                ' later rows leave columns 0 to 2 empty.
                If iRow = 0 Then 'First BOM Row so write PDM DataTable titles in Columns 0,1,2
                    NewRow(0) = drFile("Path and File Name").ToString
                    NewRow(1) = "Read OK."
                    NewRow(2) = Now()
                End If
                'add BOM data for columns (iColumn +3 as first 3 columns used for orig files data)
                NewRow(iColumn + 3) = swTableAnn.Text(iRow, iColumn)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Any exception is logged and gives False. Rows added before the failure stay in
    ''' dtFiles_Results.
    ''' </summary>
    Public Function FileSelection_List_Dependents(ByRef oForm1 As Form1, ByVal sPathAndFileName As String, ByRef dtFiles_Results As DataTable) As Boolean

        Try
            '____________________________________________________________________________________

            Dim Dependents As Object
            Dim i As Long

            Dependents = m_swApp.GetDocumentDependencies2(sPathAndFileName, oForm1.chkListDependents_Traverseflag.Checked, True, True)

            If Dependents Is Nothing Then
                ' The first value is False only when the call returns nothing, so that file is
                ' marked as having no dependents.
                dtFiles_Results.Rows.Add(False, sPathAndFileName, "Pending.", "No dependencies", "")

            Else
                ' Add the current path and filename to the datatable grid
                dtFiles_Results.Rows.Add(True, sPathAndFileName, "Pending.", m_swModelDoc.GetTitle, sPathAndFileName)

                ' Dependents comes in groups of three, and only the first two items of each group
                ' are read; each dependent's own path is the row's file for the batch. An upper
                ' bound of 5 gives (5-1)/3 = 1.33, so i runs 0 and 1.
                For i = 0 To ((UBound(Dependents, 1) - 1) / 3)
                    dtFiles_Results.Rows.Add(True, Dependents(3 * i + 1), "Pending.", Dependents(3 * i), Dependents(3 * i + 1))
                Next
            End If

            Return True

        Catch excError As Exception
            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.sw, excError.Message, "")
            Return False
        End Try
        '____________________________________________________________________________________
    End Function

#End Region

#Region "BOM Routines"
    Public Function Generate_BOM(ByRef oForm1 As Form1, ByRef drFile As DataRow, ByRef dtFiles_Results As DataTable) As Boolean
        Try
            Dim iConfigCount As Integer
            Dim oActiveConfig As Object

            oActiveConfig = Nothing

            m_swModelDoc.ResolveAllLightWeightComponents(False)

            Dim oConfigNam() As Object = Nothing
            Dim OldConfigurationName As String = ""

            If oForm1.radBOM_CurrentConfiguration.Checked Then ' One configuration
                iConfigCount = 1
                oActiveConfig = m_swModelDoc.GetActiveConfiguration()
                'Find out how many configurations are available
                oConfigNam = m_swModelDoc.GetConfigurationNames()
                'Just use one configuration
                oConfigNam(0) = oActiveConfig.Name

            ElseIf oForm1.radBOM_AllConfigurations.Checked Then 'All configurations
                oActiveConfig = m_swModelDoc.GetActiveConfiguration()
                OldConfigurationName = oActiveConfig.Name
                'Find out how many configurations are available
                iConfigCount = m_swModelDoc.GetConfigurationCount()
                oConfigNam = m_swModelDoc.GetConfigurationNames()
            End If

            BOMSetup(oForm1, True, iConfigCount, oConfigNam, oActiveConfig)
            ' Set back to the original startup configuration
            oActiveConfig = m_swModelDoc.GetConfigurationByName(OldConfigurationName)
            m_swModelDoc.ShowConfiguration2(OldConfigurationName)

            Return True

        Catch excError As Exception
            Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.sw, excError.Message, "")
            Return False
        End Try
        '____________________________________________________________________________________

    End Function

    ''' <summary>
    ''' iConfigQty must not exceed the number of names in oConfigNam. The oConfiguration parameter
    ''' hides the class field of the same name.
    ''' </summary>
    Public Sub BOMSetup(ByRef oForm1 As Form1, ByVal MultiBOM As Boolean, ByVal iConfigQty As Integer, ByVal oConfigNam As Object, ByVal oConfiguration As Object)
        Dim swRootComp As Object ' A IComponent2 object

        For iConfig = 0 To iConfigQty - 1
            oConfiguration = m_swModelDoc.GetConfigurationByName(oConfigNam(iConfig))

            ' The configuration is shown before its root component is read, and the BOM is
            ' compacted and rebuilt for each configuration in turn.
            m_swModelDoc.ShowConfiguration2(oConfigNam(iConfig))

            swRootComp = oConfiguration.GetRootComponent()
            If (swRootComp IsNot Nothing) Then
                TraverseComponent(oForm1, 0, swRootComp, MultiBOM)
            End If

            CompactTempBOM(oForm1)

            BuildFinalBOM(oForm1)
        Next
    End Sub

#End Region

End Class
