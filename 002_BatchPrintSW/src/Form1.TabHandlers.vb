' Event handlers for the form's tabs: folder pickers that fill path text boxes, a paste that turns
' Excel clipboard data into one grid row per non-blank cell, Excel workbook selection, a ZXing
' barcode preview, a SolidWorks dependency list, and a watch folder that runs a batch for each new
' Excel file. Pasting flows from btnPaste_Click through GetTableFromRtfString and PurgeRtfCmds
' into AddToDGV. The barcode preview and the clipboard copy both build their image through
' GetBarCodeBitmap. Timer1_Tick calls Load_List_from_Excel_Auto__Start_Batch for each new
' workbook. Both of those methods use m_cBatch and the last-seen file name field, and the timer
' keeps running only while btnExit reads "Cancel".
Imports System.IO
Imports System.Management
Imports System.Reflection

Imports ZXing
Imports System.Drawing.Imaging

Imports GrowlApp
Imports Ionic.Zip

Imports Base


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variables/Constantes"

#End Region

#Region "Controls"
#End Region

#Region "Form"
    ''' <summary>
    ''' Picks the flat-pattern export folder. The dialog opens on the path already typed in the box,
    ''' or on the active document's folder when the box is empty. The chosen path is stored with a
    ''' trailing backslash so that a file name can be appended to it directly.
    ''' </summary>
    Private Sub btnExportFlatPatternUseFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnExportFlatPatternUseFolder.Click
        Dim result As DialogResult
        Dim sPath As String

        sPath = txtExportFlatPatternUseFolder.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(sPath) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = sPath
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            sPath = FolderBrowserDialog1.SelectedPath
            ' Mid starting at Len(sPath) reads the last character. "C:\Out" becomes "C:\Out\",
            ' while a drive root such as "C:\" already ends with a backslash and is left as it is.
            If Mid(sPath, Len(sPath), 1) <> "\" Then sPath = FolderBrowserDialog1.SelectedPath & "\"
            txtExportFlatPatternUseFolder.Text = sPath
        End If
    End Sub

#Region "btnPaste"
    ''' <summary>
    ''' RTF is tried first because Excel places its cell boundaries there. Plain text is the
    ''' fallback, and when neither format is present a warning is shown and nothing is added.
    ''' </summary>
    Private Sub btnPaste_Click(sender As System.Object, e As System.EventArgs) Handles btnPaste.Click
        If Clipboard.ContainsText(TextDataFormat.Rtf) Then
            'dans Excel, c'est la méthode la plus efficace qui donne
            'les données tabulées:
            Dim table As DataTable
            table = GetTableFromRtfString(Clipboard.GetText(TextDataFormat.Rtf))

            ' Cells are visited row by row, left to right, so a 2 x 2 selection A B / C D is added
            ' as A, B, C, D. Cells that are blank after trimming are skipped.
            For Each row As DataRow In table.Rows
                For Each column As DataColumn In table.Columns
                    If Not row(column.ColumnName).ToString.Trim = "" Then AddToDGV(row(column.ColumnName).ToString.Trim)
                Next
            Next
        ElseIf Clipboard.ContainsText(TextDataFormat.Text) Then
            'dans Excel, c'est la méthode la moins efficace. Elle ne
            'garde pas l'information de la structure de données
            'tabulées.
            Dim strVar As String = Nothing
            strVar = Clipboard.GetText(TextDataFormat.Text)

            'Placer chaque cellule dans un tableau à une dimension:
            Dim strList() As String = strVar.Split(vbCr)

            'Ici, le résultat est produit selon la logique de votre choix:
            For Each s2 As String In strList
                ' Splitting on CR alone leaves the LF of each CR LF at the start of the next
                ' piece, and Trim removes it. "A CR LF B CR LF" yields A and B, and the final lone
                ' LF piece is skipped as blank. Tabs inside a line are not split, so a
                ' multi-column line becomes a single value.
                If Not s2.Trim = "" Then AddToDGV(s2.Trim)
            Next
        Else
            MsgBox("Incompatible or missing value in the clipboard!", MsgBoxStyle.Exclamation)
            Return
        End If
    End Sub

    ''' <summary>
    ''' Each "\row" control word closes a table row. The text back to the nearest preceding "\trowd"
    ''' is taken as that row, cut at each "\cell " marker, and every piece is cleaned by
    ''' PurgeRtfCmds. All searches are ordinal and case-insensitive.
    ''' </summary>
    Private Function GetTableFromRtfString(ByVal StrRtfData As String) As DataTable
        Dim intTmpIdx As Integer = 0
        Dim intRowdPos As Integer = 0


        Dim table As System.Data.DataTable = New System.Data.DataTable()
        Dim boolFirstRow As Boolean = False

        Do
            'chercher l'entête:
            intTmpIdx = StrRtfData.IndexOf("\row", intTmpIdx, StringComparison.OrdinalIgnoreCase)
            ' Once no further "\row" is found and no row was ever read, the plain-text clipboard
            ' is used instead: each trimmed, non-blank line becomes one row in a single column
            ' named "1". This reads the clipboard directly, so the function relies on being called
            ' while the pasted data is still there.
            If intTmpIdx < 0 Then
                If table.Rows.Count = 0 AndAlso Clipboard.ContainsText(TextDataFormat.Text) Then
                    'présumer qu'il s'agit de données TEXTE tabulé et non pas RTF
                    Dim strVar As String = Nothing
                    strVar = Clipboard.GetText(TextDataFormat.Text)
                    Dim strList() As String = strVar.Split(vbCr)
                    table.Columns.Add("1")
                    For Each s2 As String In strList
                        If Not s2.Trim = "" Then table.Rows.Add(s2.Trim)
                    Next
                End If
                Exit Do
            End If

            ' A backslash just before the match means an escaped backslash followed by the letters
            ' "row", which is literal content. The search therefore resumes one character further
            ' on.
            If StrRtfData(intTmpIdx - 1) = "\"c Then
                intTmpIdx += 1
                Continue Do
            End If

            'déterminer la limite du rowd:
            intRowdPos = StrRtfData.LastIndexOf("\trowd", intTmpIdx, StringComparison.OrdinalIgnoreCase)
            ' Searching backward from the "\row" position finds the "\trowd" that opened this row.
            ' Without one, parsing stops.
            If intRowdPos < 0 Then Exit Do

            ' Same escape check as for "\row": an escaped "\trowd" is literal text, so it is
            ' skipped.
            If StrRtfData(intRowdPos - 1) = "\"c Then
                intTmpIdx += 1
                Continue Do
            End If

            'extraire la ligne donnée:
            Dim StrRow As String = StrRtfData.Substring(intRowdPos, intTmpIdx - intRowdPos)

            'avancer pour la valeur initiale:
            intTmpIdx += 1

            'extraire les cellules de données:
            Dim intCellPos As Integer = 0
            ' intLastCellPos starts at 0, so the first cell's text runs from the start of the row
            ' (the "\trowd" and its formatting words) up to the first "\cell ". Each later cell
            ' starts at the previous "\cell " marker, and PurgeRtfCmds strips that marker along
            ' with the formatting.
            Dim intLastCellPos As Integer = 0
            Dim lstCells As New List(Of String)

            Do
                ' The trailing space in "\Cell " stops this from matching "\cellx", the RTF word
                ' that sets cell boundaries in the row header.
                intCellPos = StrRow.IndexOf("\Cell ", intCellPos, StringComparison.OrdinalIgnoreCase)
                If intCellPos < 0 Then Exit Do

                If StrRow(intCellPos - 1) = "\"c Then
                    intCellPos += 1
                    Continue Do
                End If

                ' Trace for row text "\trowd X\cell Y\cell ". The first marker is at 8, giving
                ' "\trowd X", which purges to "X". The next marker is at 15, giving "\cell Y",
                ' which purges to "Y". No further marker follows, so the row has two cells.
                lstCells.Add(PurgeRtfCmds(StrRow.Substring(intLastCellPos, intCellPos - intLastCellPos)))

                ' After the first cell, intLastCellPos is positive, which keeps the loop going
                ' until IndexOf finds no more markers.
                intLastCellPos = intCellPos
                intCellPos += 1

            Loop While intLastCellPos > 0

            If boolFirstRow Then
                'extraire les entêtes
                boolFirstRow = False

                For Each StrHead As String In lstCells
                    table.Columns.Add(StrHead)
                Next

            Else
                'extraire les données

                If table.Columns.Count = 0 Then
                    'auto-créer des colonnes:
                    For Each StrHead As String In lstCells
                        ' Without a header row, columns are named by position. A first row of 3
                        ' cells creates "1", "2" and "3".
                        table.Columns.Add((table.Columns.Count + 1).ToString)
                    Next
                End If

                ' The cell array fills the columns in order.
                table.Rows.Add(lstCells.ToArray)
            End If

        Loop While intRowdPos > 0 AndAlso intTmpIdx > 0

        ' After each row, intTmpIdx has been moved one past the "\row" just handled, so the next
        ' search starts there. The loop ends at the plain-text fallback exit, at a row with no
        ' "\trowd", or when either position is zero. The table can come back with no rows.
        Return table

    End Function

    ''' <summary>
    ''' Each backslash starts either an escaped backslash, which is kept as one literal backslash,
    ''' or a control word, which is removed up to and including the next space. Leading and trailing
    ''' spaces are then trimmed. Example: "\cell \pard abc " becomes "\pard abc ", then "abc ", then
    ''' "abc".
    ''' </summary>
    Private Function PurgeRtfCmds(ByVal StrRtf As String) As String
        'purger les commandes RTF et bruits de structure
        Dim intTmpIdx As Integer = 0
        Dim intTmpIdx2 As Integer = 0
        Do While intTmpIdx < StrRtf.Length

            'chercher les commandes RTF:
            intTmpIdx = StrRtf.IndexOf("\"c, intTmpIdx)
            If intTmpIdx < 0 Then Exit Do

            ' For a doubled backslash, the first one is removed and the index steps past the
            ' second, so the second stays as text and is not read as the start of a command.
            If StrRtf(intTmpIdx + 1) = "\"c Then
                'il s'agit d'un caractère:
                StrRtf = StrRtf.Remove(intTmpIdx, 1)
                intTmpIdx += 1
            Else

                'chercher la limite de la commande
                intTmpIdx2 = StrRtf.IndexOf(" "c, intTmpIdx)
                ' With no space left, the command is taken to run to the end, so everything from
                ' the backslash onward is removed.
                If intTmpIdx2 < 0 Then
                    'on assume que nous sommes à la fin:
                    If StrRtf.Length > 0 Then
                        intTmpIdx2 = StrRtf.Length - 1
                    Else
                        Exit Do
                    End If
                End If

                'purger la commande:
                StrRtf = StrRtf.Remove(intTmpIdx, intTmpIdx2 - intTmpIdx + 1)
            End If
        Loop

        'purger le résidu de la structure à droite et gauche
        If StrRtf.Length > 0 Then
            ' Spaces between words are kept. Only leading and trailing spaces are removed, one at
            ' a time here and in the loop below.
            Do While StrRtf.Length > 0 AndAlso StrRtf(StrRtf.Length - 1) = " "c
                StrRtf = StrRtf.Remove(StrRtf.Length - 1)
            Loop
        End If

        If StrRtf.Length > 0 Then
            Do While StrRtf.Length > 0 AndAlso StrRtf(0) = " "c
                StrRtf = StrRtf.Substring(1, StrRtf.Length - 1)
            Loop
        End If

        Return StrRtf
    End Function

    ''' <summary>
    ''' Insert a row in the grid
    ''' </summary>
    ''' <param name="sValue">Value to add</param>
    Public Sub AddToDGV(sValue As String)
        ' Rows.Add with a single value fills the first column of a new row in the UserDGV_DragDrop
        ' grid. Both paste paths end here.
        UserDGV_DragDrop.DataGridView1.Rows.Add(sValue)
    End Sub
#End Region

    ''' <summary>
    ''' Same folder-picking pattern as the flat-pattern button: it starts from the box or the active
    ''' document's folder and stores the result with a trailing backslash, here for the
    ''' save-configuration folder.
    ''' </summary>
    Private Sub btnSaveConfig_UseFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveConfig_UseFolder.Click
        Dim result As DialogResult
        Dim sPath As String

        sPath = txtSaveConfig_UseFolder.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(sPath) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = sPath
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            sPath = FolderBrowserDialog1.SelectedPath
            If Mid(sPath, Len(sPath), 1) <> "\" Then sPath = FolderBrowserDialog1.SelectedPath & "\"
            txtSaveConfig_UseFolder.Text = sPath
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, for the folder where configurations are saved as drawings.
    ''' </summary>
    Private Sub btnSaveConfigAsDrawings_UseFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveConfigAsDrawings_UseFolder.Click
        Dim result As DialogResult
        Dim sPath As String

        sPath = txtSaveConfigAsDrawings_UseFolder.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(sPath) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = sPath
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            sPath = FolderBrowserDialog1.SelectedPath
            If Mid(sPath, Len(sPath), 1) <> "\" Then sPath = FolderBrowserDialog1.SelectedPath & "\"
            txtSaveConfigAsDrawings_UseFolder.Text = sPath
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, for the view folder.
    ''' </summary>
    Private Sub btnView_UseFolder_Click(sender As System.Object, e As System.EventArgs) Handles btnView_UseFolder.Click
        Dim result As DialogResult
        Dim sPath As String

        sPath = txtView_UseFolder.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(sPath) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = sPath
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            sPath = FolderBrowserDialog1.SelectedPath
            If Mid(sPath, Len(sPath), 1) <> "\" Then sPath = FolderBrowserDialog1.SelectedPath & "\"
            txtView_UseFolder.Text = sPath
        End If
    End Sub

    ''' <summary>
    ''' ConnectToExcel must return 1; any other result asks the user to open Excel first.
    ''' FormFoundExelFiles, shown modally, passes back the chosen workbook through its Tag, and a
    ''' Nothing Tag leaves the text box unchanged. Activate brings this form back to the front
    ''' afterwards.
    ''' </summary>
    Private Sub btnReplace_Text__Select_Source_ExcelFile_Click(sender As System.Object, e As System.EventArgs) Handles btnReplace_Text__Select_Source_ExcelFile.Click
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Return
        End If

        Dim frm As New FormFoundExelFiles
        Call frm.ShowDialog()
        If Not frm.Tag Is Nothing Then txtReplace_Text__Select_Source_ExcelFile.Text = frm.Tag.ToString
        frm.Dispose()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' The Replace option is painted red while checked and transparent otherwise.
    ''' </summary>
    Private Sub radReplace_Text__Replace_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radReplace_Text__Replace.CheckedChanged
        If radReplace_Text__Replace.Checked Then
            radReplace_Text__Replace.BackColor = Color.Red
        Else
            radReplace_Text__Replace.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the two input groups is enabled at a time: the single-pair group while this
    ''' option is checked, and the multiple-pairs group otherwise.
    ''' </summary>
    Private Sub radReplace_Text__1Pair_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radReplace_Text__1Pair.CheckedChanged
        If radReplace_Text__1Pair.Checked Then
            grpReplace_Text__1Pair.Enabled = True
            grpReplace_Text__Multiple_Pairs.Enabled = False
        Else
            grpReplace_Text__1Pair.Enabled = False
            grpReplace_Text__Multiple_Pairs.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same Excel connection check and workbook chooser as the Replace Text tab, filling this tab's
    ''' source box.
    ''' </summary>
    Private Sub btnGenerate_Assembly__Select_Source_ExcelFile_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerate_Assembly__Select_Source_ExcelFile.Click
        If m_cExcel.ConnectToExcel(True, True, True, True) <> 1 Then
            MsgBox("Excel is not running! Open an Excel file and try again.")
            Return
        End If

        Dim frm As New FormFoundExelFiles
        Call frm.ShowDialog()
        If Not frm.Tag Is Nothing Then txtGenerate_Assembly__Select_Source_ExcelFile.Text = frm.Tag.ToString
        frm.Dispose()
        Me.Activate()
    End Sub

#Region "BarCode"

    ''' <summary>
    ''' A new bitmap is generated rather than the preview image being reused. Nothing is copied when
    ''' no bitmap can be made.
    ''' </summary>
    Private Sub BarCodes_CopyToClipboard_Click(sender As System.Object, e As System.EventArgs) Handles BarCodes_CopyToClipboard.Click
        Dim bm As Bitmap = GetBarCodeBitmap()
        If Not bm Is Nothing Then
            My.Computer.Clipboard.SetImage(bm)
        End If
    End Sub

    ''' <summary>
    ''' Runs on both text changes and barcode-type changes. With no type chosen, only the hint is
    ''' shown and the preview is left untouched. Otherwise the old preview image is disposed before
    ''' it is replaced, and the preview is cleared when no bitmap results.
    ''' </summary>
    Private Sub txtBarCodes_Text_to_encode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBarCodes_Text_to_encode.TextChanged, cboBarCodes_Type.SelectedIndexChanged
        If cboBarCodes_Type.Text = "" Then
            lblBarCodes_Error.Text = "Please select a barcode type."
        Else
            lblBarCodes_Error.Text = ""
            Dim bm As Bitmap = GetBarCodeBitmap()
            If picBarCodes.Image IsNot Nothing Then picBarCodes.Image.Dispose()
            If Not bm Is Nothing Then
                picBarCodes.Image = bm
            Else
                picBarCodes.Image = Nothing
            End If
        End If
    End Sub

    Private Function GetBarCodeBitmap() As Bitmap
        Try
            ' Needs both a selected value in the type combo, which is cast to ZXing.BarcodeFormat,
            ' and non-empty text. Otherwise the error label is cleared and Nothing is returned.
            If Not cboBarCodes_Type.SelectedValue Is Nothing AndAlso txtBarCodes_Text_to_encode.Text <> "" Then
                ' Drawn at the picture's size: at the writer's default 100 x 100, PDF 417 fits no text.
                Dim oWriter As ZXing.BarcodeWriter = New ZXing.BarcodeWriter() With {.Format = CType(cboBarCodes_Type.SelectedValue, ZXing.BarcodeFormat), .Options = New ZXing.Common.EncodingOptions With {.Width = picBarCodes.Width, .Height = picBarCodes.Height}}
                Dim bm As Bitmap = oWriter.Write(txtBarCodes_Text_to_encode.Text)
                ' Copying into a new Bitmap gives the caller an image independent of the writer's,
                ' which is then disposed. The caller owns the returned bitmap.
                Dim bm2 As New Bitmap(bm)
                bm.Dispose()
                lblBarCodes_Error.Text = ""
                Return bm2
            Else
                lblBarCodes_Error.Text = ""
            End If
        Catch ex As Exception
            ' Any exception from encoding is shown in the error label, and the function falls
            ' through to return Nothing.
            lblBarCodes_Error.Text = ex.Message
        End Try
        Return Nothing
    End Function

#End Region

#Region "Dependents"

    ''' <summary>
    ''' Columns are cleared first because the grid auto-generates them from the new data source. If
    ''' SolidWorks for m_iYearVersion cannot be reached, a message is shown, the interface is reset,
    ''' and nothing is listed.
    ''' </summary>
    Private Sub btnFileSelection_List_Dependents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileSelection_List_Dependents.Click

        UserDGV_FileSelection_Dependents.DataGridView1.Columns.Clear()

        'Connecter à SolidWorks
        If m_cBatch.Get_SW(m_iYearVersion, True) = False Then
            MsgBox("Cannot connect to SolidWorks " & m_iYearVersion.ToString & "!" & vbNewLine & "Please verify that the Batch Print SW version matches the SolidWorks version you use. If not, download the correct version of Batch Print SW from our website: www.britevio.example")
            ResetInterface()
            Return
        End If

        'Ouvrir le modèle actif
        m_cBatch.SetActiveModelDoc()
        If Not m_cBatch.SetActiveModelDoc() Then
            MsgBox("There is no document to process!")
            Return
        End If
        'Puis ajouter les dépendences
        Dim dtDependents As DataTable
        dtDependents = New DataTable()
        ' Column order matters. The formatting below addresses columns by index 0 to 4, so "Sel."
        ' must stay first (the header double-click also relies on index 0 and this name), and
        ' "Status" must stay third, where it is hidden.
        dtDependents.Columns.Add("Sel.", GetType(Boolean))
        dtDependents.Columns.Add("Path and File Name", GetType(String))
        dtDependents.Columns.Add("Status", GetType(String))
        dtDependents.Columns.Add("Dependency Name", GetType(String))
        dtDependents.Columns.Add("Dependency File", GetType(String))
        ' The table is filled for the active document's full name, then given to m_cBatch.dtFiles
        ' and bound to the grid.
        m_cBatch.FileSelection_List_Dependents(Me, m_cBatch.GetActiveDocumentFullName, dtDependents)
        m_cBatch.dtFiles = dtDependents

        UserDGV_FileSelection_Dependents.DataGridView1.AutoGenerateColumns = True
        UserDGV_FileSelection_Dependents.DataGridView1.AllowUserToAddRows = False
        UserDGV_FileSelection_Dependents.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        UserDGV_FileSelection_Dependents.DataGridView1.DataSource = dtDependents

        UserDGV_FileSelection_Dependents.DataGridView1.Columns(0).Width = 25
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(0).ToolTipText = "Double click column header to reverse selection."
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(1).Width = 500
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(2).Visible = False
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(3).Width = 100
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(4).Width = 100
        UserDGV_FileSelection_Dependents.DataGridView1.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
    End Sub

    Private Sub UserDGV_FileSelection_Dependents_DataGridView_ColumnHeaderMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles UserDGV_FileSelection_Dependents.DataGridView_ColumnHeaderMouseDoubleClick
        ' EndEdit commits a checkbox still being edited, so its value is current before it is
        ' inverted.
        UserDGV_FileSelection_Dependents.DataGridView1.EndEdit()
        ' Only a double-click on the first column's header reacts. Every row's Sel. is flipped, so
        ' ticked rows become unticked and the reverse.
        If e.ColumnIndex = 0 Then
            For Each r As DataGridViewRow In UserDGV_FileSelection_Dependents.DataGridView1.Rows
                r.Cells("Sel.").Value = Not CBool(r.Cells("Sel.").Value)
            Next
        End If
    End Sub


#End Region

#End Region

#Region "Load_List_from_Excel_Auto"

    ''' <summary>
    ''' Chooses the watch folder that Timer1_Tick scans. The value kept is what
    ''' clsUtil.Path_FixTrailingSeparator returns for the chosen path with an empty second argument.
    ''' </summary>
    Private Sub btnLoad_List_from_Excel_Auto__Select_Folder_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad_List_from_Excel_Auto__Select_Folder.Click
        Dim result As DialogResult

        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(txtLoad_List_from_Excel_Auto__Select_Folder.Text) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = txtLoad_List_from_Excel_Auto__Select_Folder.Text
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtLoad_List_from_Excel_Auto__Select_Folder.Text = FolderBrowserDialog1.SelectedPath
            txtLoad_List_from_Excel_Auto__Select_Folder.Text = clsUtil.Path_FixTrailingSeparator(FolderBrowserDialog1.SelectedPath, "")
        End If
    End Sub

    ''' <summary>
    ''' Chooses the folder that processed workbooks are moved to.
    ''' Load_List_from_Excel_Auto__Start_Batch appends "\" and the file name to this text.
    ''' </summary>
    Private Sub btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad_List_from_Excel_Auto__Select_Folder_Move_Excel.Click
        Dim result As DialogResult

        FolderBrowserDialog1.ShowNewFolderButton = True
        If Len(txtLoad_List_from_Excel_Auto__Move_Excel_After.Text) = 0 Then
            FolderBrowserDialog1.SelectedPath = m_cBatch.GetActiveDocPath & "\"
        Else
            FolderBrowserDialog1.SelectedPath = txtLoad_List_from_Excel_Auto__Move_Excel_After.Text
        End If
        FolderBrowserDialog1.Description = "Select a Folder"
        result = FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtLoad_List_from_Excel_Auto__Move_Excel_After.Text = FolderBrowserDialog1.SelectedPath
            txtLoad_List_from_Excel_Auto__Move_Excel_After.Text = clsUtil.Path_FixTrailingSeparator(FolderBrowserDialog1.SelectedPath, "")
        End If
    End Sub

    ''' <summary>
    ''' Polls the watch folder. The timer is stopped before scanning because a batch run plus
    ''' DoEvents can take a long time, and further ticks would otherwise start overlapping runs. It
    ''' is started again after the whole folder has been gone through, or a failed listing, unless
    ''' Cancel ended the watch meanwhile.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim sName As String

        Try
            'Stop the timer
            Timer1.Stop()

            'Go through the folder and find the next .xls file
            For Each sName In Directory.GetFiles(txtLoad_List_from_Excel_Auto__Select_Folder.Text)
                ' These are substring tests on the full path, so ".xls" also matches ".xlsx" and
                ' ".xlsm". Names containing "~", such as Excel's "~$" lock files, and any path
                ' containing "Template.xls" are skipped.
                If sName.Contains(".xls") OrElse sName.Contains(".xlm") Then
                    If Not sName.Contains("~") AndAlso Not sName.Contains("Template.xls") Then
                        ' Only the last file started is remembered. A workbook that stays in the
                        ' folder, for example one that was not moved, is skipped on later ticks
                        ' for as long as it is the most recent one seen.
                        If m_sLoad_List_from_Excel_Auto__Previous_Excel_File = sName Then
                            ToolStripStatusLabel1.Text = "Skipping same file: " & sName
                            ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
                            ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
                            Application.DoEvents()
                        Else
                            ToolStripStatusLabel1.Text = "Found new file: " & sName
                            m_sLoad_List_from_Excel_Auto__Previous_Excel_File = sName
                            ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
                            ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
                            Application.DoEvents()
                            'We found a new file
                            Call Load_List_from_Excel_Auto__Start_Batch(sName)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Err, ex.ToString, "")
        Finally
            ' The exit button's caption doubles as the watch flag. The timer restarts only while
            ' it reads "Cancel"; any other caption leaves the watch stopped.
            If Me.btnExit.Text = "Cancel" Then Timer1.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one batch for a workbook: it reads the file list, starts SolidWorks, runs the batch,
    ''' closes SolidWorks, and then moves the workbook out of the watch folder.
    ''' </summary>
    Private Sub Load_List_from_Excel_Auto__Start_Batch(sExcelFilePathAndName As String)
        Dim bBatchStarted As Boolean
        Dim dtFiles As DataTable

        bBatchStarted = False
        Try
            'Read Excel
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.General, "Treating Excel file: " & sExcelFilePathAndName, "")
            ToolStripStatusLabel1.Text = "Treating Excel file: " & sExcelFilePathAndName
            ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
            ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            dtFiles = Nothing
            ' Sheet number, lookup column and start row are passed exactly as typed in the tab. A
            ' Nothing result skips SolidWorks and leaves bBatchStarted False, so the workbook is
            ' not moved.
            dtFiles = clsExcel.ReadCellsFromExcelFile(sExcelFilePathAndName, txtLoad_List_from_Excel_Auto__ReadSheetNumber.Text, txtLoad_List_from_Excel_Auto__ReadLookUpColumn.Text, txtLoad_List_from_Excel_Auto__ReadStartAtRow.Text)
            If Not dtFiles Is Nothing Then
                m_cBatch.dtFiles = dtFiles

                'Ensure SolidWorks is started
                If bBatchStarted = False Then
                    clsLogToFile.WriteToErrorLog(clsLogToFile.Title.General, "Start SolidWorks", "")
                    ToolStripStatusLabel1.Text = "Waiting for SolidWorks to start..."
                    Application.DoEvents()
                    ' The batch runs only when CreateSW succeeds; otherwise the failure is only
                    ' logged.
                    bBatchStarted = m_cBatch.CreateSW(m_iYearVersion, True)

                    'Start Batch Print SW
                    If bBatchStarted Then
                        m_cBatch.StartBatchPrint(Me)
                    Else
                        clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Err, "Cannot start SolidWorks", "")
                    End If
                Else
                    ToolStripStatusLabel1.Text = "Treating Excel file: " & sExcelFilePathAndName
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                End If

                ToolStripStatusLabel1.Text = "Exiting SolidWorks..."
                ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
                ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
                Application.DoEvents()

                clsLogToFile.WriteToErrorLog(clsLogToFile.Title.General, "ExitApp...", "")
                ' ExitApp is called whenever a table was read, whether or not SolidWorks started.
                m_cBatch.ExitApp()
            End If

            ' Only a started batch moves the workbook. A file that failed earlier stays in the
            ' watch folder.
            If bBatchStarted Then
                'Move the Excel file
                ToolStripStatusLabel1.Text = "Moving file: " & sExcelFilePathAndName
                ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
                ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' If a file of the same name is already in the target folder, the time of day is
                ' appended without zero padding. "Parts.xlsx" moved at 14:03:09 becomes
                ' "Parts1439.xlsx".
                clsLogToFile.WriteToErrorLog(clsLogToFile.Title.General, "Move file to: " & txtLoad_List_from_Excel_Auto__Move_Excel_After.Text & "\" & Path.GetFileName(sExcelFilePathAndName), "")

                'Does the file exist already in the folder?
                If File.Exists(txtLoad_List_from_Excel_Auto__Move_Excel_After.Text & "\" & Path.GetFileName(sExcelFilePathAndName)) Then
                    'Very likely.
                    File.Move(sExcelFilePathAndName, txtLoad_List_from_Excel_Auto__Move_Excel_After.Text & "\" & Path.GetFileNameWithoutExtension(sExcelFilePathAndName) & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString & Path.GetExtension(sExcelFilePathAndName))
                Else
                    'The file is new
                    File.Move(sExcelFilePathAndName, txtLoad_List_from_Excel_Auto__Move_Excel_After.Text & "\" & Path.GetFileName(sExcelFilePathAndName))
                End If
            End If
        Catch ex As Exception
            ' Errors are logged rather than shown, so the watch can keep running without a user
            ' present.
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Err, ex.ToString, "")
        Finally
            ' The waiting status and default cursor are restored whether the batch succeeded or
            ' failed.
            ToolStripStatusLabel1.Text = "Waiting for Excel files..."
            ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
            ToolStripStatusLabel1.BackColor = System.Drawing.Color.Red
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

#End Region

End Class
