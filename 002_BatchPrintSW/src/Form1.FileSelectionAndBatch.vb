' Gathers the list of documents a batch works on and starts the batch from the main window. The
' file list comes from the selected Files Selection tab: the drag-and-drop grid, a folder search,
' a column of an open Excel workbook, the open or active documents, or ticked dependents. All
' lists become one table keyed by "Path and File Name" and are handed to m_cBatch. While work
' runs, DisableInterface locks the window and the Exit button reads "Cancel". Long loops that call
' Application.DoEvents can see a Cancel click because btnExit_Click turns the text back to "Exit".
' After a batch that read its list from Excel, the sheet cells are coloured by each file's status.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the window back in its idle look: green "Ready" label, default cursor and an Exit
    ''' button that quits again. Every handler that turned the label red with "Please wait!" ends
    ''' here, including on its early exits.
    ''' </summary>
    Private Sub ResetInterface()
        Me.ToolStripStatusLabel1.BackColor = Color.LightGreen
        Me.ToolStripStatusLabel1.ForeColor = Color.FromName(Control.DefaultForeColor.Name)
        Me.Cursor = Cursors.Default
        Me.ToolStripStatusLabel1.Text = "Ready"
        ' Lets the label repaint before control returns. Setting the button text after this
        ' matters: RecursiveSearch stops once the text reads "Exit".
        Application.DoEvents()
        Me.btnExit.Text = "Exit"
    End Sub

    ''' <summary>
    ''' MouseUp is used rather than Click because a Button raises Click only for the left button,
    ''' and the right button picks the other export overload.
    ''' </summary>
    Private Sub btnDragDrop_ExportToExcel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDragDrop_ExportToExcel.MouseUp
        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        ' Without pumping messages here, the red "Please wait!" label would not be drawn before
        ' the export blocks the UI thread.
        Application.DoEvents()
        If UserDGV_DragDrop.DataGridView1.RowCount > 0 Then
            ' DisableInterface also disables btnExit, because it is a top-level Button, so it is
            ' enabled again at once to serve as Cancel.
            DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"
            ' The left and right mouse buttons call two different overloads of
            ' WriteDataGridViewToXLS_COM. Any other button exports nothing but still runs
            ' EnableInterface and ResetInterface.
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(UserDGV_DragDrop.DataGridView1, 0, 0, Nothing)
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(UserDGV_DragDrop.DataGridView1, Nothing)
            End If
            EnableInterface()
        Else
            MsgBox("There is nothing to export!")
        End If
        ResetInterface()
    End Sub

    Private Sub btnSelectExcelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectExcelFile.Click
        ' ConnectToExcel reports success only by returning 1. Any other value means no running
        ' Excel instance was reached, so no workbook list can be shown.
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Exit Sub
        End If
        Dim frm As FormFoundExelFiles = New FormFoundExelFiles
        ' The dialog returns the chosen workbook through its Tag. A Tag left at Nothing means
        ' nothing was picked, and the text box keeps its old value.
        frm.ShowDialog()
        If frm.Tag IsNot Nothing Then
            txtReadDataFromFile.Text = frm.Tag.ToString
        End If
        frm.Dispose()
        ' Brings the main window forward again after the modal dialog closes.
        Me.Activate()
    End Sub

    Private Sub optUseFolderLoadList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUseFolderLoadList.CheckedChanged
        ' The folder box is only usable while the option is set, matching ReadCellsFromExcelFile,
        ' which prefixes that folder only in the same case.
        If optUseFolderLoadList.Checked Then
            txtUseFolderListTab.Enabled = True
        Else
            txtUseFolderListTab.Enabled = False
        End If
    End Sub

    Private Sub btnSelectFolderListTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFolderListTab.Click
        Dim result As DialogResult
        FolderBrowserDialog1.ShowNewFolderButton = False
        ' An empty box opens the browser at the active document's folder. Otherwise it opens at
        ' the folder already typed in the box.
        If Len(txtUseFolderListTab.Text) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = txtUseFolderListTab.Text
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        ' The box changes only on OK, so a cancelled dialog keeps the previous folder.
        If result = Windows.Forms.DialogResult.OK Then
            txtUseFolderListTab.Text = FolderBrowserDialog1.SelectedPath
            txtUseFolderListTab.Text = Base.clsUtil.Path_FixTrailingSeparator(FolderBrowserDialog1.SelectedPath, "")
        End If
    End Sub

    ''' <summary>
    ''' Reads the file list from the open workbook named in txtReadDataFromFile. It returns Nothing
    ''' after a message box when Excel, the workbook or the sheet cannot be reached.
    ''' btnStartBatch_Click treats Nothing as a reason to stop.
    ''' </summary>
    Private Function ReadCellsFromExcelFile() As DataTable
        Dim b As Boolean
        Dim dt As DataTable
        Dim strFileName As String = txtReadDataFromFile.Text

        ' Keeps only the file name, because an open workbook is looked up by name. For example,
        ' "C:\Lists\parts.xlsx" gives InStrRev 9 and Mid from 10, which is "parts.xlsx". A text
        ' with no backslash gives InStrRev 0, so the whole text is kept.
        strFileName = Mid(strFileName, InStrRev(strFileName, "\", Len(strFileName)) + 1)
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Return Nothing
        End If
        b = m_cExcel.GetWorkbookAndActiveSheet(strFileName)
        If b = False Then
            MsgBox("The specified Excel file is not open: " & strFileName)
            Return Nothing
        End If
        ' The sheet number and start row boxes are converted with CShort, so they must hold whole
        ' numbers within Short range.
        b = m_cExcel.GetSheet(CShort(txtReadSheetNumber.Text), "")
        If b = False Then
            MsgBox("The specified sheet does not exits: " & txtReadSheetNumber.Text)
            Return Nothing
        End If
        dt = Nothing
        ' ReadColumn fills dt from the given column, starting at the start row. Its first column
        ' is then renamed to the key that GridToFileTable, the batch and MarkCellsInExcelFile all
        ' use.
        m_cExcel.ReadColumn(txtReadLookUpColumn.Text, dt, CShort(txtReadStartAtRow.Text), 0)
        dt.Columns(0).ColumnName = "Path and File Name"
        If optDuplicatesYes.Checked = False Then
            ' ToTable with distinct set to True keeps the first of each repeated path.
            ' MarkCellsInExcelFile must then map the shorter list back onto the sheet's rows.
            dt = dt.DefaultView.ToTable(True, dt.Columns(0).ColumnName)
        End If
        ' The folder text is joined to each cell as is, with no separator added here. For example,
        ' "D:\Parts\" with "a.sldprt" gives "D:\Parts\a.sldprt".
        If optUseFolderLoadList.Checked Then
            For Each dr As DataRow In dt.Rows
                dr.Item("Path and File Name") = Me.txtUseFolderListTab.Text & dr.Item("Path and File Name").ToString
            Next
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Colours the lookup-column cells of the same workbook and sheet by each file's Status after
    ''' the batch. It needs a "Status" column in dtFiles. Its connection and lookup steps mirror
    ''' ReadCellsFromExcelFile, so both read the same cells.
    ''' </summary>
    Private Function MarkCellsInExcelFile(ByVal dtFiles As DataTable) As Boolean
        Dim b As Boolean
        Dim dt As DataTable
        Dim strFileName As String = txtReadDataFromFile.Text

        strFileName = Mid(strFileName, InStrRev(strFileName, "\", Len(strFileName)) + 1)
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Return False
        End If
        b = m_cExcel.GetWorkbookAndActiveSheet(strFileName)
        If b = False Then
            MsgBox("The specified Excel file is not open: " & strFileName)
            Return False
        End If
        b = m_cExcel.GetSheet(CShort(txtReadSheetNumber.Text), "")
        If b = False Then
            MsgBox("The specified sheet does not exits: " & txtReadSheetNumber.Text)
            Return False
        End If
        dt = Nothing
        ' Sheet rows are matched to dtFiles rows by position, starting at the first data row. A
        ' list without duplicates holds a repeated path once, so it is first laid out again in
        ' the sheet's order: the first row of a path takes its status, a repeated one an empty row.
        Dim counter As Integer = CShort(txtReadStartAtRow.Text)
        If optDuplicatesYes.Checked = False Then
            Dim dtSheet As DataTable = Nothing
            Dim dtSheetOrder As DataTable = dtFiles.Clone
            ' The sheet is read again so that repeats can be placed where they stand in the sheet.
            ' The same folder prefix is applied, so the filter matches the keys built in
            ' ReadCellsFromExcelFile.
            m_cExcel.ReadColumn(txtReadLookUpColumn.Text, dtSheet, CShort(txtReadStartAtRow.Text), 0)
            For Each drCell As DataRow In dtSheet.Rows
                Dim sPath As String = IIf(optUseFolderLoadList.Checked, Me.txtUseFolderListTab.Text, "") & drCell.Item(0).ToString
                ' Single quotes are doubled for the DataTable filter syntax. A path such as
                ' "O'Hara.sldprt" becomes 'O''Hara.sldprt'.
                Dim sFilter As String = "[Path and File Name] = '" & sPath.Replace("'", "''") & "'"
                ' For example, a sheet holding a, b, a, with a "Printed OK." and b "File not
                ' found.", becomes a, b, then an empty row. From start row 2, row 2 turns green,
                ' row 3 red and row 4 is left as it is.
                If dtSheetOrder.Select(sFilter).Length = 0 Then dtSheetOrder.ImportRow(dtFiles.Select(sFilter)(0)) Else dtSheetOrder.Rows.Add()
            Next
            dtFiles = dtSheetOrder
        End If
        For Each dr As DataRow In dtFiles.Rows
            ' The four success statuses fall through to the green colouring below. Every other
            ' status goes to the Else branch.
            If dr.Item("Status").ToString = "Printed OK." Then
            ElseIf dr.Item("Status").ToString = "Converted OK." Then
            ElseIf dr.Item("Status").ToString = "Exported OK." Then
            ElseIf dr.Item("Status").ToString = "Zipped OK." Then
            Else
                ' Only these two failure texts get a colour. Any other status, including the empty
                ' rows added for repeats, leaves the cell untouched, but the row counter still
                ' moves on.
                If dr.Item("Status").ToString = "Cannot open file." Then
                    m_cExcel.ColorInterior(counter, txtReadLookUpColumn.Text, 7)
                ElseIf dr.Item("Status").ToString = "File not found." Then
                    m_cExcel.ColorInterior(counter, txtReadLookUpColumn.Text, 3) 'Red
                End If
                ' Each dtFiles row maps to one sheet row, so the counter must advance even when no
                ' colour is set.
                counter = counter + 1
                Continue For
            End If
            m_cExcel.ColorInterior(counter, txtReadLookUpColumn.Text, 4) '4 = green
            counter = counter + 1
        Next
        m_cExcel.ReadColumn(txtReadLookUpColumn.Text, dt, CShort(txtReadStartAtRow.Text), 0)
        dt.Columns(0).ColumnName = "Path and File Name"
        If optDuplicatesYes.Checked = False Then
            dt = dt.DefaultView.ToTable(True, dt.Columns(0).ColumnName)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fills the Search Folder grid with documents found under a chosen folder. The found paths are
    ''' appended to the rows the grid already has. Cancel can end the search early because btnExit
    ''' reads "Cancel" while it runs.
    ''' </summary>
    Private Sub btnSelectFolderSearchFoldersTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFolderSearchFoldersTab.Click
        Dim result As DialogResult
        DisableInterface()
        Me.btnExit.Enabled = True
        Me.btnExit.Text = "Cancel"
        ' Leaves one empty slot at index 0. RecursiveSearch appends found paths after it, so real
        ' entries start at index 1.
        ReDim m_sAllFileNames(0)
        FolderBrowserDialog1.ShowNewFolderButton = False
        'Select directory to search for Solidworks files.
        If Len(txtSelectFolderSearchFoldersTab.Text) = 0 Then
            ' With an empty box, the dialog starts at the active model's folder when a model is
            ' active. Otherwise the dialog is given the empty text and opens at its default
            ' location.
            If m_cBatch.SetActiveModelDoc() Then
                FolderBrowserDialog1.SelectedPath = Base.clsUtil.Path_FixTrailingSeparator(m_cBatch.GetActiveDocPath, "")
            Else
                FolderBrowserDialog1.SelectedPath = txtSelectFolderSearchFoldersTab.Text
            End If
        Else
            FolderBrowserDialog1.SelectedPath = txtSelectFolderSearchFoldersTab.Text
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        ' Any result other than Cancel starts the search with the selected path.
        If result <> Windows.Forms.DialogResult.Cancel Then
            Me.ToolStripStatusLabel1.Text = "Please wait!"
            txtSelectFolderSearchFoldersTab.Text = Base.clsUtil.Path_FixTrailingSeparator(FolderBrowserDialog1.SelectedPath, "")
            ' The pattern "*.sld*" matches any extension that starts with ".sld".
            RecursiveSearch(txtSelectFolderSearchFoldersTab.Text, "*.sld*", m_sAllFileNames)
            ' An array still holding only the empty slot means no file was found.
            If m_sAllFileNames.Length = 1 And m_sAllFileNames(0) = Nothing Then
                MsgBox("No Solidworks documents found in the specified folder.")
            Else
                ' Starts at 1 to skip the placeholder slot at index 0.
                For count As Integer = 1 To m_sAllFileNames.Length - 1
                    Me.UserDGV1_SearchFolders.DataGridView1.Rows.Add(New Object() {m_sAllFileNames(count)})
                Next
            End If
        End If
        ResetInterface()
        EnableInterface()
        UserDGV1_SearchFolders.DataGridView1.ClearSelection()
    End Sub

    Private Sub btnSelectFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFiles.Click
        ' Adds the chosen files to the same grid the folder search fills, without clearing it.
        OpenFileDialog1.Title = "Select one or more files. Use Ctrl or Shift keys for multiple selections."
        ' The filter holds description and pattern pairs separated by "|". The first pair,
        ' "*.sld*", is shown by default.
        OpenFileDialog1.Filter = "*.sld*|*.sld*|*.sldprt|*.sldprt|*.sldasm|*.sldasm|*.slddrw|*.slddrw|*.prt|*.prt|*.sldprt|*.sldprt|*.asm|*.asm|*.sldasm|*.sldasm|*.drw|*.drw|*.slddrw|*.slddrw|*.*|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim s() As String = OpenFileDialog1.FileNames
            Dim count As Integer
            For count = 0 To s.Length - 1
                Me.UserDGV1_SearchFolders.DataGridView1.Rows.Add(New Object() {s(count)})
            Next
        End If
        UserDGV1_SearchFolders.DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Same flow as the drag-and-drop export, applied to the Search Folder grid.
    ''' </summary>
    Private Sub btnSearchFolders_ExportToExcel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSearchFolders_ExportToExcel.MouseUp
        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        Application.DoEvents()
        If UserDGV1_SearchFolders.DataGridView1.RowCount > 0 Then
            DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(UserDGV1_SearchFolders.DataGridView1, 0, 0, Nothing)
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(UserDGV1_SearchFolders.DataGridView1, Nothing)
            End If
            EnableInterface()
        Else
            MsgBox("There is nothing to export!")
        End If
        ResetInterface()
    End Sub

    ''' <summary>
    ''' Appends to sFileNames every file in sPath that matches the pattern. It goes down into
    ''' subfolders only while the sub-folders box is ticked. Because the array is passed ByRef,
    ''' every level of the recursion grows the same array.
    ''' </summary>
    Private Sub RecursiveSearch(ByVal sPath As String, ByVal strPattern As String, ByRef sFileNames() As String)
        'Look at every directory in sPath and its subdirectories.
        'sPath = folder to start looking for files.
        'strPattern = type of file to look for.
        'sFileNames = returns list of filenames and paths found.
        Application.DoEvents()
        ' Each call first pumps messages so a Cancel click can run. When btnExit_Click or
        ' ResetInterface has set the text back to "Exit", every pending call returns without
        ' searching.
        If Me.btnExit.Text = "Exit" Then
            Exit Sub
        End If
        Try
            Dim fi As Base.clsFileInfoEx
            ' The subfolders are read before the files. An exception from either call, or from
            ' deeper in this call, ends this folder's branch through the empty Catch, and the
            ' caller's loop goes on with the next sibling.
            Dim directories() As String = Directory.GetDirectories(sPath)
            Dim files() As String = Directory.GetFiles(sPath, strPattern)
            fi = Nothing
            For Each s As String In files
                fi = New Base.clsFileInfoEx(s)
                With fi.FileInfo
                    ' Grows the array by one slot. A length of 1 gives a new upper bound of 1 and
                    ' a length of 2, and the path then goes into index 1.
                    ReDim Preserve sFileNames(sFileNames.Length)
                    sFileNames(sFileNames.Length - 1) = .DirectoryName & "\" & .Name
                End With
            Next

            If chkUseSubFolders.CheckState = Windows.Forms.CheckState.Checked Then
                For Each d As String In directories
                    RecursiveSearch(d, strPattern, sFileNames)
                Next
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A click on a cell's content opens that row's path with Process.Start, which uses the file's
    ''' associated program. Any error, such as a missing file, is ignored.
    ''' </summary>
    Private Sub dgvSearchFolders_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV1_SearchFolders.DataGridView_CellContentClick
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            Try
                Process.Start(UserDGV1_SearchFolders.DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other export buttons, applied to the Batch Results grid.
    ''' </summary>
    Private Sub btnBatchResults_ExportToExcel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBatchResults_ExportToExcel.MouseUp
        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        Application.DoEvents()
        If UserDGV1_BatchResults.DataGridView1.RowCount > 0 Then
            DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(UserDGV1_BatchResults.DataGridView1, 0, 0, Nothing)
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
                m_cDGV_to_XLS.WriteDataGridViewToXLS_COM(UserDGV1_BatchResults.DataGridView1, Nothing)
            End If
            EnableInterface()
        Else
            MsgBox("There is nothing to export!")
        End If
        ResetInterface()
    End Sub

    ''' <summary>
    ''' While a long job runs, the button reads "Cancel". A click then stops the folder watch timer,
    ''' unlocks the window and sets the text to "Exit", which the running loop can poll. A click on
    ''' "Exit" quits the application.
    ''' </summary>
    Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
        If Me.btnExit.Text = "Cancel" Then
            Timer1.Stop()
            EnableInterface()
            ' Only the folder-watch tab returns the label to "Ready" here. Other jobs reset it
            ' themselves when they end.
            If Me.tabFileSelection.SelectedTab.Text = "Load List from Excel Auto" Then
                ResetInterface()
            End If
            Me.btnExit.Text = "Exit"
        Else
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Saves the window settings on every close, whether from Exit or from the title bar, and then
    ''' writes a heading entry to the error log.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_cMainFormSettings.SaveFormSettings(Me)
        GC.Collect()

        Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.TOC_HEADING, "", "")
    End Sub

    ''' <summary>
    ''' Walks only the top-level controls. Children of a disabled container show as disabled through
    ''' their parent. Among tab controls, only the two named ones are locked, so any other top-level
    ''' TabControl stays usable.
    ''' </summary>
    Private Sub DisableInterface()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is Button _
                    Or TypeOf ctl Is ListBox _
                    Or TypeOf ctl Is TextBox _
                    Or TypeOf ctl Is CheckBox _
                    Or TypeOf ctl Is DataGridView _
                    Or TypeOf ctl Is GroupBox _
                    Or (TypeOf ctl Is TabControl AndAlso ctl.Name = "tabFilesSelection_BatchResults") _
                    Or (TypeOf ctl Is TabControl AndAlso ctl.Name = "tabAction") Then
                ctl.Enabled = False
            End If
        Next
        ' Only Cursor.Current is set here, while ResetInterface restores Me.Cursor.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' Enables every top-level control, including any that were disabled before DisableInterface
    ''' ran, so control states that depend on option boxes are not restored here.
    ''' </summary>
    Private Sub EnableInterface()
        btnExit.Tag = "Exit"
        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.Enabled = True
        Next
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Same as the Search Folder grid: a content click opens the row's path, and errors are
    ''' ignored.
    ''' </summary>
    Private Sub dgvDragDrop_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV_DragDrop.DataGridView_CellContentClick
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            Try
                Process.Start(UserDGV_DragDrop.DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Process.Start on a web address opens it in the default browser.
    ''' </summary>
    Private Sub Image1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image1.Click
        Process.Start("http://www.britevio.example")
    End Sub

    ''' <summary>
    ''' Enables the option groups that fit the selected action, chosen by the tab's text. Renaming a
    ''' tab page would skip its branch and fall into the final Else.
    ''' </summary>
    Private Sub tabAction_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabAction.SelectedIndexChanged
        If Me.tabAction.SelectedTab.Text = "Print" Then
            Me.lstPlotDevices.Enabled = True
            Me.grpDrawing_Orientation.Enabled = True
            Me.grpScale.Enabled = True
            Me.grpNumber_of_Copies.Enabled = True
            Me.grpSheetOptions.Enabled = True
        ElseIf Me.tabAction.SelectedTab.Text = "Convert" _
                OrElse Me.tabAction.SelectedTab.Text = "Replace Text" Then
            Me.grpDrawing_Orientation.Enabled = False
            Me.grpScale.Enabled = False
            Me.grpNumber_of_Copies.Enabled = False
            Me.grpSheetOptions.Enabled = True
            Me.txtReplace_Text__Note.Text = "There are two modes available for providing find and replace text information." & vbNewLine _
                                            & "- You can enter one pair of find and replace text in the two fields on the left." & vbNewLine _
                                            & "(Leave the Find Text field empty to search for all text.)" & vbNewLine _
                                            & "- The second method is to provide a list of multiple pairs of find and replace text in an Excel file." & vbNewLine _
                                            & "Change the sheet options or text options if necessary." & vbNewLine _
                                            & "Select the Preview button to see how the text will be modified or to simply search for text." & vbNewLine _
                                            & "In the Batch Results tab you can see all the text items found and what changes will be made to them." & vbNewLine _
                                            & "Finally, select the Replace button then Start Batch button to execute the replacement of text." & vbNewLine & _
                                            "You can skip the preview step if you wish so." & vbNewLine & vbNewLine & _
                                            "Changes made to the files cannot be undone!" & vbNewLine & _
                                            "Make sure your files are backed up."
        ElseIf Me.tabAction.SelectedTab.Text = "BarCodes" Then
            ' The barcode list is built only once. Later visits to the tab find items already
            ' present and keep the user's choice.
            If Me.cboBarCodes_Type.Items.Count = 0 Then
                Dim dtBarcodeTypes As DataTable = New DataTable
                dtBarcodeTypes.Columns.Add("User_Code")
                dtBarcodeTypes.Columns.Add("Internal_Code")
                ' Internal_Code stores the ZXing BarcodeFormat as an integer, so SelectedValue
                ' gives the format number for each label shown.
                dtBarcodeTypes.Rows.Add(New Object() {"Code 39", CInt(ZXing.BarcodeFormat.CODE_39)})
                dtBarcodeTypes.Rows.Add(New Object() {"Code 128", CInt(ZXing.BarcodeFormat.CODE_128)})
                dtBarcodeTypes.Rows.Add(New Object() {"PDF 417", CInt(ZXing.BarcodeFormat.PDF_417)})
                dtBarcodeTypes.Rows.Add(New Object() {"QR code", CInt(ZXing.BarcodeFormat.QR_CODE)})
                Me.cboBarCodes_Type.DisplayMember = "User_Code"
                Me.cboBarCodes_Type.ValueMember = "Internal_Code"
                ' Binding a DataSource changes the selected item, so the text held before
                ' binding is saved here and its item selected after (none for an empty text).
                Dim s As String = Me.cboBarCodes_Type.Text
                Me.cboBarCodes_Type.DataSource = dtBarcodeTypes
                Me.cboBarCodes_Type.SelectedIndex = Me.cboBarCodes_Type.FindStringExact(s)
                ' The handler is called directly with Nothing for both sender and args, so it must
                ' not rely on either.
                txtBarCodes_Text_to_encode_TextChanged(Nothing, Nothing)
            End If
        Else
            Me.grpDrawing_Orientation.Enabled = False
            Me.grpScale.Enabled = False
            Me.grpNumber_of_Copies.Enabled = False
            Me.grpSheetOptions.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The 1:1 scale option only applies to DWG export, so it is enabled only while DWG export is
    ''' ticked.
    ''' </summary>
    Private Sub chkExport_ToDWG_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExport_ToDWG.CheckedChanged
        If chkExport_ToDWG.Checked Then
            chkExport_ToDWG_Scale1To1.Enabled = True
        Else
            chkExport_ToDWG_Scale1To1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The 3D and per-sheet PDF options follow the PDF box in the same way.
    ''' </summary>
    Private Sub chkConvert_ToPDF_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConvert_ToPDF.CheckedChanged
        If chkConvert_ToPDF.Checked Then
            chkConvert_Enable_3D_PDF.Enabled = True
            chkConvert_SaveSheetsToIndividualPDF.Enabled = True
            txtConvert_SaveSheetsToIndividualPDF.Enabled = True
        Else
            chkConvert_Enable_3D_PDF.Enabled = False
            chkConvert_SaveSheetsToIndividualPDF.Enabled = False
            txtConvert_SaveSheetsToIndividualPDF.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A size saved in the document replaces the chosen media size, so the size list is locked
    ''' while that box is ticked.
    ''' </summary>
    Private Sub chkUseSizeSavedInDoc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSizeSavedInDoc.CheckedChanged
        If chkUseSizeSavedInDoc.Checked Then
            lstMediaSizes.Enabled = False
        Else
            lstMediaSizes.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A typed scale is only usable when the drawing is not scaled to fit.
    ''' </summary>
    Private Sub chkScaleToFit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScaleToFit.CheckedChanged
        txtScale.Enabled = (chkScaleToFit.Checked = False)
    End Sub

    ''' <summary>
    ''' A click on the narrow strip or on its picture opens the panel to at least 465 pixels wide.
    ''' The matching hide label collapses it to 22.
    ''' </summary>
    Private Sub TableLayoutPanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableLayoutPanel1.Click, PictureBox1.Click
        If TableLayoutPanel1.Width < 465 Then
            TableLayoutPanel1.Width = 465
        End If
    End Sub

    Private Sub lblHide1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHide1.Click
        TableLayoutPanel1.Width = 22
    End Sub

    ''' <summary>
    ''' Second collapsible panel, with the same 465 and 22 pixel widths.
    ''' </summary>
    Private Sub TableLayoutPanel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableLayoutPanel2.Click, PictureBox2.Click
        If TableLayoutPanel2.Width < 465 Then
            TableLayoutPanel2.Width = 465
        End If
    End Sub

    Private Sub lblHide2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHide2.Click
        TableLayoutPanel2.Width = 22
    End Sub

    ''' <summary>
    ''' Third collapsible panel, with the same 465 and 22 pixel widths.
    ''' </summary>
    Private Sub TableLayoutPanel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableLayoutPanel3.Click, PictureBox3.Click
        If TableLayoutPanel3.Width < 465 Then
            TableLayoutPanel3.Width = 465
        End If
    End Sub

    Private Sub lblHide3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHide3.Click
        TableLayoutPanel3.Width = 22
    End Sub

    ''' <summary>
    ''' The DXF and eDrawings boxes share this handler, but the tooltip text is always the DXF
    ''' settings and is always set on chkSaveToDXF.
    ''' </summary>
    Private Sub chkSaveToDXF_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToDXF.MouseHover,
                                                                                           chkSaveToeDrawings.MouseHover
        ' The tooltip is fetched from the batch on every hover, so it shows the settings as they
        ' are at that moment.
        Me.ToolTip1.SetToolTip(Me.chkSaveToDXF, m_cBatch.GetDXF_Settings)
    End Sub
    Private Sub chkSaveToIGES_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToIGES.MouseHover
        Me.ToolTip1.SetToolTip(Me.chkSaveToIGES, m_cBatch.GetIGES_Settings)
    End Sub
    Private Sub chkSaveToJPG_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToJPG.MouseHover
    End Sub
    Private Sub chkConvert_ToPDF_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConvert_ToPDF.MouseHover
    End Sub
    Private Sub chkSaveToSTL_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToSTL.MouseHover
        Me.ToolTip1.SetToolTip(Me.chkSaveToSTL, m_cBatch.GetSTL_Settings)
    End Sub

    Private Sub chkSaveToSTEP_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToSTEP.MouseHover
        Me.ToolTip1.SetToolTip(Me.chkSaveToSTEP, m_cBatch.GetSTEP_Settings)
    End Sub

    Private Sub chkSaveToTIF_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveToTIF.MouseHover
    End Sub

    ''' <summary>
    ''' Chooses the zip output folder. Unlike the other folder pickers, this one allows creating a
    ''' new folder.
    ''' </summary>
    Private Sub btnSelectZipFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectZipFileLocation.Click
        Dim result As DialogResult
        Dim s As String

        s = Me.txtZipFileLocation.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(s) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = s
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            s = FolderBrowserDialog1.SelectedPath
            ' Makes sure the folder ends with a backslash, so later code can append a file name
            ' directly. For example, "D:\Out" becomes "D:\Out\", while "C:\" stays as it is.
            If Mid(s, Len(s), 1) <> "\" Then
                s = FolderBrowserDialog1.SelectedPath & "\"
            End If
            txtZipFileLocation.Text = s
        End If
    End Sub
    Public Sub Event_DoneWithFile(iFileCount As Integer, strFileName As String) Handles m_cIonicZip.DoneWithFile
    End Sub

    ''' <summary>
    ''' The dialog opens with the current path and restart count. Its values are copied back
    ''' whichever way it was closed.
    ''' </summary>
    Private Sub btnOptions_Click(sender As System.Object, e As System.EventArgs) Handles btnOptions.Click
        Dim frm As frmOptions = New frmOptions(txtSWPath.Text, txtFileCountBeforeRestartSW.Text)
        frm.ShowDialog()
        Me.txtSWPath.Text = frm.txtSWPath.Text
        Me.txtFileCountBeforeRestartSW.Text = frm.txtFileCountBeforeRestartSW.Text
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the file list from the selected Files Selection tab, hands the action's settings to
    ''' the batch, locks the window with Exit turned into Cancel and runs the selected action. On
    ''' "Load List from Excel Auto" it only starts the folder watch (Timer1), which Cancel stops.
    ''' </summary>
    Private Sub btnStartBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartBatch.Click
        Dim dt As DataTable = Nothing
        Dim sFileTab As String = Me.tabFileSelection.SelectedTab.Text
        Dim sAction As String = Me.tabAction.SelectedTab.Text

        Me.ToolStripStatusLabel1.Text = "Please wait!"
        Me.ToolStripStatusLabel1.ForeColor = Color.White
        Me.ToolStripStatusLabel1.BackColor = Color.Red
        Application.DoEvents()

        ' Handed over before the folder watch too: its batches print with them.
        m_cBatch.sPrinterName = lstPlotDevices.Text
        m_cBatch.sPaperName = lstMediaSizes.Text
        m_cBatch.bUseSizeSavedInDoc = chkUseSizeSavedInDoc.Checked
        m_cBatch.bScaleToFit = chkScaleToFit.Checked
        ' Val reads the leading number and gives 0 for text that is not a number. For example,
        ' "1.5 mm" gives 1.5.
        m_cBatch.dScale = Val(txtScale.Text)
        ' CInt rounds half to even, so "2.5" copies becomes 2 and "3.5" becomes 4.
        m_cBatch.iNumberCopies = CInt(Val(txtNumberCopies.Text))
        ' The batch gets the group's live control collection rather than a copy of its values, so
        ' it reads the sheet options from those controls.
        m_cBatch.m_cntrPrintSheetOptions = grpSheetOptions.Controls
        m_cBatch.bSaveToCATIA = chkSaveToCATIA.Checked
        m_cBatch.bSaveToDWG = chkExport_ToDWG.Checked
        m_cBatch.bSaveToDXF = chkSaveToDXF.Checked
        m_cBatch.bSaveToeDrawings = chkSaveToeDrawings.Checked
        m_cBatch.bSaveToIGES = chkSaveToIGES.Checked
        m_cBatch.bSaveToJPG = chkSaveToJPG.Checked
        m_cBatch.bSaveToPDF = chkConvert_ToPDF.Checked
        m_cBatch.bSaveToSTEP = chkSaveToSTEP.Checked
        m_cBatch.bSaveToSTL = chkSaveToSTL.Checked
        m_cBatch.bSaveToTIF = chkSaveToTIF.Checked
        m_cBatch.bUseInitialFileLocationConvertion = radUseInitialFileLocationConvertion.Checked
        m_cBatch.sConvertedFileLocation = txtConvertedFileLocation.Text
        m_cBatch.bZipFilesIndividually = radZipFilesIndividually.Checked
        m_cBatch.sZipFileName = txtZipFileName.Text
        m_cBatch.sZipFileLocation = txtZipFileLocation.Text

        ' The folder watch returns straight away and leaves the window locked. Only Cancel,
        ' through btnExit_Click, stops Timer1 and unlocks it.
        If sFileTab = "Load List from Excel Auto" Then
            DisableInterface()
            Me.btnExit.Enabled = True
            Me.btnExit.Text = "Cancel"
            Me.ToolStripStatusLabel1.Text = "Waiting for Excel files..."
            Timer1.Start()
            Exit Sub
        End If

        ' Every action but Zip drives SolidWorks, and so do the tabs that list its documents.
        If sAction <> "Zip" OrElse sFileTab = "All Open Documents" OrElse sFileTab = "Active Document" Then
            ' First tries to attach to a running instance of the expected year version, and only
            ' if that fails starts a new one. Both calls failing ends the batch before any list is
            ' built.
            If Not m_cBatch.Get_SW(m_iYearVersion, True) AndAlso Not m_cBatch.CreateSW(m_iYearVersion, True) Then
                MsgBox("Cannot connect to SolidWorks " & m_iYearVersion.ToString & "!" & vbNewLine & "Please verify that the Batch Print SW version matches the SolidWorks version you use. If not, download the correct version of Batch Print SW from our website: www.britevio.example")
                ResetInterface()
                Exit Sub
            End If
        End If

        Select Case sFileTab
            Case "Drag and Drop"
                ' The grid's paths are read without a tick column, so every row is taken.
                dt = GridToFileTable(UserDGV_DragDrop.DataGridView1, "")
            Case "Load List from Excel"
                dt = ReadCellsFromExcelFile()
            Case "Search Folder"
                dt = GridToFileTable(UserDGV1_SearchFolders.DataGridView1, "")
            Case "All Open Documents"
                dt = m_cBatch.GetAllOpenDocumentFullNames()
            Case "Active Document"
                ' SetActiveModelDoc must succeed before the active document's full name is read.
                If Not m_cBatch.SetActiveModelDoc() Then
                    MsgBox("There is no document to process!")
                    ResetInterface()
                    Exit Sub
                End If
                dt = New DataTable
                dt.Columns.Add("Path and File Name", GetType(String))
                dt.Rows.Add(m_cBatch.GetActiveDocumentFullName)
            Case "Dependents"
                ' EndEdit commits a tick box that is still being edited, so GridToFileTable sees
                ' its new value.
                UserDGV_FileSelection_Dependents.DataGridView1.EndEdit()
                dt = GridToFileTable(UserDGV_FileSelection_Dependents.DataGridView1, "Sel.")
        End Select
        ' Nothing comes from ReadCellsFromExcelFile after it has shown its own message, or from a
        ' tab text that no case matches. The window has not been locked yet, so only the label
        ' needs resetting.
        If dt Is Nothing Then
            ResetInterface()
            Exit Sub
        End If

        m_cBatch.dtFiles = dt

        DisableInterface()
        Me.btnExit.Enabled = True
        Me.btnExit.Text = "Cancel"
        ' Switches to the results page so progress is visible while the batch runs.
        Me.tabFilesSelection_BatchResults.SelectTab("TabPage10")

        Select Case sAction
            Case "Print" : m_cBatch.StartBatchPrint(Me)
            Case "Convert"
                ' The host's own setting: handed over once the host is connected.
                m_cBatch.bSaveToDWGScale1To1 = chkExport_ToDWG_Scale1To1.Checked
                m_cBatch.StartBatchConvert(Me)
            Case "Zip" : m_cBatch.StartBatchZip(Me)
            Case "Replace Text"
                ' Index 0 is left empty in the single-pair mode too, so both modes give arrays of
                ' the layout that ExcelColumnToArray builds.
                Dim sFind() As String = {"", txtFindText.Text}
                Dim sReplace() As String = {"", txtReplaceText.Text}
                If radReplace_Text__Multiple_Pairs.Checked Then
                    sFind = ExcelColumnToArray(txtReplace_Text__FindTextColumn.Text)
                    sReplace = ExcelColumnToArray(txtReplace_Text__ReplaceTextColumn.Text)
                End If
                ' When either column cannot be read, no replacement runs, and the window is still
                ' unlocked below.
                If sFind IsNot Nothing AndAlso sReplace IsNot Nothing Then m_cBatch.StartBatch_ReplaceText(Me, sFind, sReplace)
            Case "Export Flat Pattern" : m_cBatch.StartBatch_ExportFlatPattern(Me)
            Case "Save Config. As Files" : m_cBatch.StartBatch_SaveConfigurationsAsFiles(Me)
            Case "Save Config. As Drawings" : m_cBatch.StartBatch_SaveConfigurationsAsDrawings(Me)
            Case "View" : m_cBatch.StartBatch_SaveViewToImageFile(Me)
            Case "List Dependents" : m_cBatch.StartBatch_ListDependents(Me)
            Case "List Mass Properties" : m_cBatch.StartBatch_List_Mass_Properties(Me)
            Case "Export BOM" : m_cBatch.StartBatch_Export_BOM(Me)
            Case "Visibility" : m_cBatch.StartBatch_Visibility(Me)
            Case "Notes" : m_cBatch.StartBatch_Notes()
            Case "Generate Assembly"
                Dim dtPartData As DataTable = ReadPartDataFromExcelFile()
                If dtPartData IsNot Nothing Then m_cBatch.StartBatch_GenerateAssembly(Me, dtPartData)
        End Select

        ' Runs after the batch so each row's Status can be coloured into the sheet the list came
        ' from.
        If sFileTab = "Load List from Excel" Then MarkCellsInExcelFile(m_cBatch.dtFiles)
        ' Closing the open documents is offered only when they were the list's source.
        If sFileTab = "All Open Documents" AndAlso chkCloseAllFiles.Checked Then m_cBatch.CloseAllDocuments(False)

        EnableInterface()
        ResetInterface()
    End Sub

    ''' <summary>
    ''' The grid's paths as a file table with the one column "Path and File Name". With a tick
    ''' column named, only the ticked rows are taken.
    ''' </summary>
    Private Function GridToFileTable(ByVal dgv As DataGridView, ByVal sTickColumn As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Path and File Name", GetType(String))
        ' The grid's empty new-entry row is skipped. Every kept row must have a "Path and File
        ' Name" cell.
        For Each r As DataGridViewRow In dgv.Rows
            If r.IsNewRow Then Continue For
            ' An empty tick cell, whether DBNull or Nothing, counts as unticked. Any other value
            ' goes through CBool.
            If sTickColumn <> "" AndAlso Not CBool(IIf(IsDBNull(r.Cells(sTickColumn).Value) OrElse r.Cells(sTickColumn).Value Is Nothing, False, r.Cells(sTickColumn).Value)) Then Continue For
            dt.Rows.Add(r.Cells("Path and File Name").Value.ToString)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' One column of the Replace Text workbook as the batch takes it: index 0 is left empty and the
    ''' cells follow from index 1.
    ''' </summary>
    Private Function ExcelColumnToArray(ByVal sColumn As String) As String()
        ' Returns Nothing when the workbook column cannot be read, and the caller then skips the
        ' replacement.
        Dim dt As DataTable = clsExcel.ReadCellsFromExcelFile(txtReplace_Text__Select_Source_ExcelFile.Text, txtReplace_Text__SheetNumber.Text, sColumn, txtReplace_Text__StartAtRow.Text)
        If dt Is Nothing Then Return Nothing
        ' The upper bound equals the row count, so the array is one longer than the data. For
        ' example, 3 cells give indices 0 to 3, with the cells at 1, 2 and 3.
        Dim sValues(dt.Rows.Count) As String
        sValues(0) = ""
        For i As Integer = 0 To dt.Rows.Count - 1
            sValues(i + 1) = dt.Rows(i)(0).ToString
        Next
        Return sValues
    End Function

    ''' <summary>
    ''' The Generate Assembly workbook from its first row: column A the part, B to D its position.
    ''' The batch skips the rows before the start row itself.
    ''' </summary>
    Private Function ReadPartDataFromExcelFile() As DataTable
        ' A failure on any of the four columns returns Nothing for the whole table.
        Dim dt As New DataTable
        For Each sColumn As String In New String() {"A", "B", "C", "D"}
            ' Reading starts at row 1 whatever the start row box says, so headers and rows above
            ' the start row are included.
            Dim dtColumn As DataTable = clsExcel.ReadCellsFromExcelFile(txtGenerate_Assembly__Select_Source_ExcelFile.Text, txtGenerate_Assembly__SheetNumber.Text, sColumn, "1")
            If dtColumn Is Nothing Then Return Nothing
            dt.Columns.Add(sColumn)
            For i As Integer = 0 To dtColumn.Rows.Count - 1
                ' Rows are added as needed by the longest column. For example, if A has 5 cells
                ' and B has 3, rows 4 and 5 keep DBNull in column B.
                If i >= dt.Rows.Count Then dt.Rows.Add()
                dt.Rows(i)(sColumn) = dtColumn.Rows(i)(0)
            Next
        Next
        Return dt
    End Function

End Class
