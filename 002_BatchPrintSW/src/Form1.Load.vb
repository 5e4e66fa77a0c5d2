' Sets up the main form when it loads and keeps the print options in step with the user's printer
' and paper choices. Form1_Load fills the title, tooltips, printer list and two file grids that
' share one cell style, then calls the interface-refresh handlers and a registration check. If
' m_sPartsFromArg holds file names, it adds them to the grid and starts the batch at once.
' Choosing a printer refills the paper list from the shared m_oPrinterSettings, and choosing a
' paper stores its RawKind in m_cBatch for printing. The folder button fills the converted-file
' location and always leaves a trailing backslash.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Base
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.Text = My.Application.Info.AssemblyName & " ~ Ver." & _
                  My.Application.Info.Version.Major.ToString & "." & _
                  My.Application.Info.Version.Minor.ToString & _
                  " ~ Example Software"
            ' Showing the form here, inside Load, puts it on screen while the slower setup below
            ' still runs.
            Me.Visible = True
            'to start on the first sort tab instead of the last one
            Me.tabFilesSelection_BatchResults.SelectTab(0)
            Me.txtNumberCopies.Text = "1"
            ' The splash runs on its own thread, so loading goes on without waiting for it to
            ' close.
            Dim th = New Thread(AddressOf ShowSplash)
            th.Start()

            'Application Tool tips
            Me.ToolTip1.SetToolTip(Me.Image1, "Click here to visit our web site and explore more software!")
            Me.ToolTip1.SetToolTip(Me.TabPage1, "Drag and drop files here. Double click to remove one item at a time from the list.")
            Me.ToolTip1.SetToolTip(Me.UserDGV_DragDrop.DataGridView1, "Drag and drop files here. Double click to remove one item at a time from the list.")

            ' vbCr starts a second line inside the tooltip text.
            Me.ToolTip1.SetToolTip(Me.btnPaste, "Paste values from the clipboard into the above list. " & vbCr & "Ex: paste multiple cells copied from Excel.")
            Me.ToolTip1.SetToolTip(Me.btnDragDrop_ExportToExcel, "Export list to Excel for future use (Left click to export with Hyperlinks, Right click to export without).")
            Me.ToolTip1.SetToolTip(Me.btnSelectExcelFile, "Lists all opened Excel files. Select the appropriate Excel file from the list.")
            Me.ToolTip1.SetToolTip(Me.GroupBox11, "Controls whether to print duplicate file names or not")
            Me.ToolTip1.SetToolTip(Me.optDuplicatesYes, "Controls whether to print duplicate file names or not")
            Me.ToolTip1.SetToolTip(Me.optDuplicatesNo, "Controls whether to print duplicate file names or not")
            Me.ToolTip1.SetToolTip(Me.btnSelectFolderListTab, "If the paths of the files are not included in the list, browse to the folder where files are located.")
            Me.ToolTip1.SetToolTip(Me.btnSelectFolderSearchFoldersTab, "Search for files in the selected folder(s). You can click Select Folder button again and add other files to the list.")
            Me.ToolTip1.SetToolTip(Me.UserDGV1_SearchFolders, "Double click to remove one item at a time from the list.")
            Me.ToolTip1.SetToolTip(Me.btnSearchFolders_ExportToExcel, "Export list to Excel for future use (Left click to export with Hyperlinks, Right click to export without).")
            Me.ToolTip1.SetToolTip(Me.chkUse_Spooler, "Use a spooler to send all print files grouped together to the printer.")
            Me.ToolTip1.SetToolTip(Me.txtScale, "Print scale factor from 1% to 1000%")
            Me.ToolTip1.SetToolTip(radSpecifySheetNumber, "Enter the sheet number.")
            Me.ToolTip1.SetToolTip(txtSpecifySheetNumber, "Enter the sheet number.")
            Me.ToolTip1.SetToolTip(btnReplace_Text__Select_Source_ExcelFile, "Select Source Excel File.")
            Me.ToolTip1.SetToolTip(radReplace_Text__Preview, "Preview mode shows proposed changes without actually modifying any drawing.")
            Me.ToolTip1.SetToolTip(radReplace_Text__Replace, "Attention! Selected drawings will be modified and saved.")
            Me.ToolTip1.SetToolTip(chkListDependents_Traverseflag, "Uncheck if you want only the highest level within the dependencies.")
            Me.ToolTip1.SetToolTip(chkSaveConfig_PrefixWithFileName, "If this is checked, the new files will be named using this rule:" & System.Environment.NewLine & _
                                                                     "original filename_configuration name.extension")
            Me.ToolTip1.SetToolTip(chkSaveConfigAsDrawings_PrefixWithFileName, "If this is checked, the new files will be named using this rule:" & System.Environment.NewLine & _
                                                                    "original filename_configuration name.SLDDRW")
            Me.ToolTip1.SetToolTip(btnBatchResults_ExportToExcel, "Export list to Excel (Left click to export with Hyperlinks, Right click to export without).")
            Me.ToolTip1.SetToolTip(txtLoad_List_from_Excel_Auto__Select_Folder, "Folder to Watch.")
            Me.ToolTip1.SetToolTip(btnFileSelection_List_Dependents, "List Dependents of the active document.")

            optProcessActiveDoc.Checked = True
            optProcessAllOpenDoc.Checked = True


            ' m_cBatch is created before the printer list is filled, because the media-size and
            ' folder handlers below read from it.
            m_cBatch = New clsBatch(Me)
            For Each sPrinterName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                Me.lstPlotDevices.Items.Add(sPrinterName)
            Next

            lstPlotDevices.Text = lstPlotDevices.Text

            Me.ToolStripStatusLabel1.Text = "Please wait. Initializing!"
            Me.ToolStripStatusLabel1.ForeColor = Color.White
            Me.ToolStripStatusLabel1.BackColor = Color.Red

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' DoEvents lets the red status label and the wait cursor repaint before the slow calls
            ' that follow.
            System.Windows.Forms.Application.DoEvents()
            'It Checks your website if there are any update available for this application.
            Me.HelpAndVersion1.Check("http://www.examplesoftware.example/SW/" & Me.GetType.Namespace & "/" & Me.GetType.Namespace & m_iYearVersion.ToString & "Setup")

            ' Modify the DataGridView's style
            Dim dgvCellStyle As DataGridViewCellStyle = New DataGridViewCellStyle()
            dgvCellStyle.SelectionBackColor = Color.SkyBlue
            ' The link cells underline this font; Mono paints them only when the style names one.
            dgvCellStyle.Font = Me.Font

            ' Create a DataGridView column Render Info
            Dim newCol1 As New DataGridViewLinkColumn
            ' DataPropertyName must match the "Path and File Name" column of whatever table is
            ' bound to this grid, or the link cells stay empty.
            newCol1.DataPropertyName = "Path and File Name"
            newCol1.Name = "Path and File Name"
            newCol1.HeaderText = "Path and File Name"
            newCol1.SortMode = DataGridViewColumnSortMode.Automatic
            newCol1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Me.UserDGV_DragDrop.DataGridView1.Columns.Add(newCol1)

            ' Set the column Name and Absolute Path properties visible when auto-generate is turned off.
            Me.UserDGV_DragDrop.DataGridView1.AutoGenerateColumns = False

            newCol1.Width = 780
            ' Both file grids are given the same dgvCellStyle object, so a change to it shows in
            ' both.
            Me.UserDGV_DragDrop.DataGridView1.DefaultCellStyle = dgvCellStyle
            Me.UserDGV_DragDrop.DataGridView1.AllowDrop = True
            Me.UserDGV_DragDrop.DataGridView1.AllowUserToAddRows = False
            Me.UserDGV_DragDrop.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect


            ' Create a DataGridView column Search Folders
            Dim newCol1a As New DataGridViewLinkColumn
            newCol1a.DataPropertyName = "Path and File Name"
            newCol1a.Name = "Path and File Name"
            newCol1a.HeaderText = "Path and File Name"
            newCol1a.SortMode = DataGridViewColumnSortMode.Automatic
            newCol1a.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Me.UserDGV1_SearchFolders.DataGridView1.Columns.Add(newCol1a)

            ' Set the column Name and Absolute Path properties visible when auto-generate is turned off.
            Me.UserDGV1_SearchFolders.DataGridView1.AutoGenerateColumns = False

            newCol1a.Width = 780
            Me.UserDGV1_SearchFolders.DataGridView1.DefaultCellStyle = dgvCellStyle
            Me.UserDGV1_SearchFolders.DataGridView1.AllowUserToAddRows = False
            Me.UserDGV1_SearchFolders.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Me.UserDGV1_SearchFolders.GroupBox1.Text = "SolidWorks files found in the specified folder(s):"


            ' Calling these handlers with Nothing arguments brings the dependent controls in line
            ' with the current tab and checkbox states, so each of them must accept a Nothing
            ' sender.
            ResetInterface()
            tabAction_Changed(Nothing, Nothing)
            chkExport_ToDWG_Changed(Nothing, Nothing)
            chkConvert_ToPDF_Changed(Nothing, Nothing)

            ''*** Registration Code ***********
            If t.ein() = False Then
                btnr.Visible = True
                Dim iddf As Long = t.preatirziu()
                Dim rtfx As New tfr
                ' ShowDialog is modal, so the rest of Form1_Load waits until this dialog is
                ' closed.
                rtfx.ShowDialog()
            Else
                btnr.Visible = False
            End If
            '*******************************

        Catch ex As Exception
            ' An error in setup is only reported; the gradient painting and command-line handling
            ' below sit outside the Try and still run.
            clsError.FormatErrorText(ex, "")
        End Try

        'Gradient background for form, tabpage, button or textbox
        clsGradients.PaintControl(Me, Color.CornflowerBlue, Color.White)
        clsGradients.PaintControl(Me.tabFilesSelection_BatchResults.TabPages("TabPage10"), Color.White, Color.Yellow)
        clsGradients.PaintControl(Me.tabFileSelection, Color.White, Color.LightSkyBlue)
        clsGradients.PaintControl(Me.tabAction, Color.White, Color.LightSkyBlue)

        ' m_sPartsFromArg is split on commas and each entry is trimmed, so "a.sldprt, ,b.sldprt"
        ' adds two rows and skips the blank one. A path that contains a comma is split into
        ' pieces.
        If m_sPartsFromArg <> "" Then
            Dim sParts() As String = m_sPartsFromArg.Split(","c)
            For Each sArg As String In sParts
                If sArg.Trim <> "" Then AddToDGV(sArg.Trim)
            Next sArg
            ' The batch starts with no user action once the argument files are in the grid.
            btnStartBatch_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub lstPlotDevices_SelectedIndexChanged( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs) _
      Handles lstPlotDevices.SelectedIndexChanged

        ' The status label warns the user while the driver is asked for its paper sizes, and
        ' DoEvents paints the warning first.
        ToolStripStatusLabel1.Text = "Getting Media Sizes..."
        ToolStripStatusLabel1.ForeColor = Color.White
        ToolStripStatusLabel1.BackColor = Color.Red
        System.Windows.Forms.Application.DoEvents()

        ' Read before the list is cleared: once cleared, Text no longer gives the chosen paper.
        Dim sMediaSize As String = lstMediaSizes.Text
        With lstMediaSizes
            ' BeginUpdate stops the list from redrawing after each item is added; EndUpdate
            ' redraws it once at the end.
            .BeginUpdate()
            .Items.Clear()
            ' Setting PrinterName makes PaperSizes describe the newly chosen printer. If the name
            ' is not valid, the paper list stays empty.
            m_oPrinterSettings.PrinterName = lstPlotDevices.Text

            If m_oPrinterSettings.IsValid() Then

                ' m_oPaperSize is a shared field used here as the loop variable, so it keeps the
                ' last paper it visited.
                For Each m_oPaperSize In m_oPrinterSettings.PaperSizes
                    .Items.Add(m_oPaperSize.PaperName)
                Next

            End If
            .EndUpdate()
        End With
        ' The earlier paper name is put back. If the new printer also lists it, for example "A4",
        ' it stays chosen; if not, SelectedIndex is -1 and the text is cleared.
        lstMediaSizes.Text = sMediaSize
        If lstMediaSizes.SelectedIndex < 0 Then lstMediaSizes.Text = ""

        ' ResetInterface runs after every printer change, once the paper list is rebuilt.
        ResetInterface()
    End Sub

    Private Sub lstMediaSizes_SelectedIndexChanged( _
        ByVal eventSender As System.Object, _
        ByVal eventArgs As System.EventArgs) _
        Handles lstMediaSizes.SelectedIndexChanged

        ' An empty paper text leaves iMediaSizeIndex unchanged.
        If Len(lstMediaSizes.Text) > 0 Then
            For Each m_oPaperSize In m_oPrinterSettings.PaperSizes
                ' Names are matched exactly. If several papers have the same name, the last one
                ' wins; if none match, the stored index stays as it was.
                If lstMediaSizes.Text = m_oPaperSize.PaperName Then
                    ' RawKind is stored instead of the list position, so the value still refers to
                    ' the driver's own paper code after the list is refilled.
                    m_cBatch.iMediaSizeIndex = m_oPaperSize.RawKind
                End If
            Next
        End If

    End Sub

    Private Sub radUseInitialFileLocationConvertion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUseInitialFileLocationConvertion.CheckedChanged
        ' When the original file location is used, the custom location box is disabled, because
        ' its value does not apply.
        If radUseInitialFileLocationConvertion.Checked = True Then
            Me.txtConvertedFileLocation.Enabled = False
        Else
            Me.txtConvertedFileLocation.Enabled = True
        End If
    End Sub

    Private Sub btnSelectConvertedFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectConvertedFileLocation.Click
        Dim sFolder As String = txtConvertedFileLocation.Text
        Dim oDialogResult As DialogResult
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' With no folder typed in, the dialog opens at the active document's folder.
        If Len(sFolder) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = sFolder
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        oDialogResult = FolderBrowserDialog1.ShowDialog()
        If oDialogResult = DialogResult.OK Then
            sFolder = FolderBrowserDialog1.SelectedPath
            ' The backslash is added only when it is missing, so "C:\Out" becomes "C:\Out\" and a
            ' drive root such as "C:\" is left as it is. This lets a file name be added straight
            ' onto the end of the path.
            If Mid(sFolder, Len(sFolder), 1) <> "\" Then
                sFolder = FolderBrowserDialog1.SelectedPath & "\"
            End If
            ' The text box changes only when the user presses OK; Cancel keeps the previous value.
            txtConvertedFileLocation.Text = sFolder
        End If


    End Sub

End Class
