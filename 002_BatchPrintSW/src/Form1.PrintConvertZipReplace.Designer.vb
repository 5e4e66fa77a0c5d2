Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'chkUseSubFolders
        '
        Me.chkUseSubFolders.Text = "Include Subfolders"
        Me.chkUseSubFolders.UseVisualStyleBackColor = True
        '
        'UserDGV1_SearchFolders
        '
        Me.UserDGV1_SearchFolders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UserDGV1_SearchFolders.Location = New System.Drawing.Point(3, 35)
        Me.UserDGV1_SearchFolders.Name = "UserDGV1_SearchFolders"
        Me.UserDGV1_SearchFolders.Size = New System.Drawing.Size(837, 188)
        Me.UserDGV1_SearchFolders.TabIndex = 38
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkCloseAllFiles)
        Me.TabPage4.Controls.Add(Me.optProcessAllOpenDoc)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(847, 229)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "All Open Documents"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkCloseAllFiles
        '
        Me.chkCloseAllFiles.AutoSize = True
        Me.chkCloseAllFiles.Location = New System.Drawing.Point(24, 45)
        Me.chkCloseAllFiles.Name = "chkCloseAllFiles"
        Me.chkCloseAllFiles.Size = New System.Drawing.Size(252, 17)
        Me.chkCloseAllFiles.TabIndex = 20
        Me.chkCloseAllFiles.Text = "Close documents when finished (without saving)"
        Me.chkCloseAllFiles.UseVisualStyleBackColor = True
        '
        'optProcessAllOpenDoc
        '
        Me.optProcessAllOpenDoc.AutoSize = True
        Me.optProcessAllOpenDoc.Location = New System.Drawing.Point(24, 22)
        Me.optProcessAllOpenDoc.Name = "optProcessAllOpenDoc"
        Me.optProcessAllOpenDoc.Size = New System.Drawing.Size(158, 17)
        Me.optProcessAllOpenDoc.TabIndex = 19
        Me.optProcessAllOpenDoc.TabStop = True
        Me.optProcessAllOpenDoc.Text = "Process all open documents"
        Me.optProcessAllOpenDoc.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.optProcessActiveDoc)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(847, 229)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Active Document"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'optProcessActiveDoc
        '
        Me.optProcessActiveDoc.AutoSize = True
        Me.optProcessActiveDoc.Checked = True
        Me.optProcessActiveDoc.Location = New System.Drawing.Point(24, 22)
        Me.optProcessActiveDoc.Name = "optProcessActiveDoc"
        Me.optProcessActiveDoc.Size = New System.Drawing.Size(167, 17)
        Me.optProcessActiveDoc.TabIndex = 18
        Me.optProcessActiveDoc.TabStop = True
        Me.optProcessActiveDoc.Text = "Process active document only"
        Me.optProcessActiveDoc.UseVisualStyleBackColor = True
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.GroupBox38)
        Me.TabPage24.Controls.Add(Me.btnFileSelection_List_Dependents)
        Me.TabPage24.Controls.Add(Me.UserDGV_FileSelection_Dependents)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage24.Size = New System.Drawing.Size(847, 229)
        Me.TabPage24.TabIndex = 6
        Me.TabPage24.Text = "Dependents"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Label45)
        Me.GroupBox38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox38.Location = New System.Drawing.Point(362, 6)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(478, 34)
        Me.GroupBox38.TabIndex = 41
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Note:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(38, 14)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(366, 13)
        Me.Label45.TabIndex = 23
        Me.Label45.Text = "Dependent documents will be closed at the end of the batch without saving."
        '
        'btnFileSelection_List_Dependents
        '
        Me.btnFileSelection_List_Dependents.Location = New System.Drawing.Point(6, 6)
        Me.btnFileSelection_List_Dependents.Name = "btnFileSelection_List_Dependents"
        Me.btnFileSelection_List_Dependents.Size = New System.Drawing.Size(92, 23)
        Me.btnFileSelection_List_Dependents.TabIndex = 40
        Me.btnFileSelection_List_Dependents.Text = "List Dependents"
        Me.btnFileSelection_List_Dependents.UseVisualStyleBackColor = True
        '
        'UserDGV_FileSelection_Dependents
        '
        Me.UserDGV_FileSelection_Dependents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UserDGV_FileSelection_Dependents.Location = New System.Drawing.Point(3, 35)
        Me.UserDGV_FileSelection_Dependents.Name = "UserDGV_FileSelection_Dependents"
        Me.UserDGV_FileSelection_Dependents.Size = New System.Drawing.Size(837, 188)
        Me.UserDGV_FileSelection_Dependents.TabIndex = 39
        '
        'grpDrawing_Orientation
        '
        Me.grpDrawing_Orientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDrawing_Orientation.Controls.Add(Me.rad90Degrees)
        Me.grpDrawing_Orientation.Controls.Add(Me.radAutoSelectOrientation)
        Me.grpDrawing_Orientation.Controls.Add(Me.rad0Degrees)
        Me.grpDrawing_Orientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDrawing_Orientation.Location = New System.Drawing.Point(627, 8)
        Me.grpDrawing_Orientation.Name = "grpDrawing_Orientation"
        Me.grpDrawing_Orientation.Size = New System.Drawing.Size(121, 138)
        Me.grpDrawing_Orientation.TabIndex = 5
        Me.grpDrawing_Orientation.TabStop = False
        Me.grpDrawing_Orientation.Text = "Drawing Orientation:"
        '
        'rad90Degrees
        '
        Me.rad90Degrees.AutoSize = True
        Me.rad90Degrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad90Degrees.Location = New System.Drawing.Point(15, 100)
        Me.rad90Degrees.Name = "rad90Degrees"
        Me.rad90Degrees.Size = New System.Drawing.Size(78, 17)
        Me.rad90Degrees.TabIndex = 1
        Me.rad90Degrees.Text = "Landscape"
        Me.rad90Degrees.UseVisualStyleBackColor = True
        '
        'radAutoSelectOrientation
        '
        Me.radAutoSelectOrientation.AutoSize = True
        Me.radAutoSelectOrientation.Checked = True
        Me.radAutoSelectOrientation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAutoSelectOrientation.Location = New System.Drawing.Point(15, 36)
        Me.radAutoSelectOrientation.Name = "radAutoSelectOrientation"
        Me.radAutoSelectOrientation.Size = New System.Drawing.Size(80, 17)
        Me.radAutoSelectOrientation.TabIndex = 0
        Me.radAutoSelectOrientation.TabStop = True
        Me.radAutoSelectOrientation.Text = "Auto Select"
        Me.radAutoSelectOrientation.UseVisualStyleBackColor = True
        '
        'rad0Degrees
        '
        Me.rad0Degrees.AutoSize = True
        Me.rad0Degrees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad0Degrees.Location = New System.Drawing.Point(15, 68)
        Me.rad0Degrees.Name = "rad0Degrees"
        Me.rad0Degrees.Size = New System.Drawing.Size(58, 17)
        Me.rad0Degrees.TabIndex = 0
        Me.rad0Degrees.Text = "Portrait"
        Me.rad0Degrees.UseVisualStyleBackColor = True
        '
        'btnStartBatch
        '
        Me.btnStartBatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartBatch.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnStartBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartBatch.Location = New System.Drawing.Point(755, 552)
        Me.btnStartBatch.Name = "btnStartBatch"
        Me.btnStartBatch.Size = New System.Drawing.Size(108, 23)
        Me.btnStartBatch.TabIndex = 8
        Me.btnStartBatch.Text = "Start Batch"
        Me.btnStartBatch.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(755, 616)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(108, 23)
        Me.btnExit.TabIndex = 9
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'grpNumber_of_Copies
        '
        Me.grpNumber_of_Copies.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNumber_of_Copies.Controls.Add(Me.txtNumberCopies)
        Me.grpNumber_of_Copies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNumber_of_Copies.Location = New System.Drawing.Point(757, 8)
        Me.grpNumber_of_Copies.Name = "grpNumber_of_Copies"
        Me.grpNumber_of_Copies.Size = New System.Drawing.Size(101, 82)
        Me.grpNumber_of_Copies.TabIndex = 11
        Me.grpNumber_of_Copies.TabStop = False
        Me.grpNumber_of_Copies.Text = "Number of Copies:"
        '
        'txtNumberCopies
        '
        Me.txtNumberCopies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumberCopies.Location = New System.Drawing.Point(23, 40)
        Me.txtNumberCopies.Name = "txtNumberCopies"
        Me.txtNumberCopies.Size = New System.Drawing.Size(57, 20)
        Me.txtNumberCopies.TabIndex = 0
        Me.txtNumberCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Image1
        '
        Me.Image1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(839, 4)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(56, 33)
        Me.Image1.TabIndex = 14
        Me.Image1.TabStop = False
        '
        'btnr
        '
        Me.btnr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnr.Location = New System.Drawing.Point(610, 552)
        Me.btnr.Name = "btnr"
        Me.btnr.Size = New System.Drawing.Size(108, 23)
        Me.btnr.TabIndex = 23
        Me.btnr.Text = "Register"
        Me.btnr.UseVisualStyleBackColor = True
        '
        'chkScaleToFit
        '
        Me.chkScaleToFit.AutoSize = True
        Me.chkScaleToFit.Checked = True
        Me.chkScaleToFit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkScaleToFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScaleToFit.Location = New System.Drawing.Point(11, 21)
        Me.chkScaleToFit.Name = "chkScaleToFit"
        Me.chkScaleToFit.Size = New System.Drawing.Size(83, 17)
        Me.chkScaleToFit.TabIndex = 23
        Me.chkScaleToFit.Text = "Scale To Fit"
        Me.chkScaleToFit.UseVisualStyleBackColor = True
        '
        'grpScale
        '
        Me.grpScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpScale.Controls.Add(Me.Label1)
        Me.grpScale.Controls.Add(Me.chkScaleToFit)
        Me.grpScale.Controls.Add(Me.txtScale)
        Me.grpScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpScale.Location = New System.Drawing.Point(757, 108)
        Me.grpScale.Name = "grpScale"
        Me.grpScale.Size = New System.Drawing.Size(101, 82)
        Me.grpScale.TabIndex = 11
        Me.grpScale.TabStop = False
        Me.grpScale.Text = "Scale:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(76, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "%"
        '
        'txtScale
        '
        Me.txtScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScale.Location = New System.Drawing.Point(13, 48)
        Me.txtScale.Name = "txtScale"
        Me.txtScale.Size = New System.Drawing.Size(57, 20)
        Me.txtScale.TabIndex = 0
        Me.txtScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpSheetOptions
        '
        Me.grpSheetOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSheetOptions.Controls.Add(Me.txtSpecifySheetNumber)
        Me.grpSheetOptions.Controls.Add(Me.radSpecifySheetNumber)
        Me.grpSheetOptions.Controls.Add(Me.radAllSheets)
        Me.grpSheetOptions.Controls.Add(Me.radActiveSheet)
        Me.grpSheetOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSheetOptions.Location = New System.Drawing.Point(28, 553)
        Me.grpSheetOptions.Name = "grpSheetOptions"
        Me.grpSheetOptions.Size = New System.Drawing.Size(180, 72)
        Me.grpSheetOptions.TabIndex = 24
        Me.grpSheetOptions.TabStop = False
        Me.grpSheetOptions.Text = "Sheet Options"
        '
        'txtSpecifySheetNumber
        '
        Me.txtSpecifySheetNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecifySheetNumber.Location = New System.Drawing.Point(152, 46)
        Me.txtSpecifySheetNumber.Name = "txtSpecifySheetNumber"
        Me.txtSpecifySheetNumber.Size = New System.Drawing.Size(21, 20)
        Me.txtSpecifySheetNumber.TabIndex = 0
        Me.txtSpecifySheetNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'radSpecifySheetNumber
        '
        Me.radSpecifySheetNumber.AutoSize = True
        Me.radSpecifySheetNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSpecifySheetNumber.Location = New System.Drawing.Point(17, 49)
        Me.radSpecifySheetNumber.Name = "radSpecifySheetNumber"
        Me.radSpecifySheetNumber.Size = New System.Drawing.Size(134, 17)
        Me.radSpecifySheetNumber.TabIndex = 2
        Me.radSpecifySheetNumber.Text = "Specify Sheet Number:"
        Me.radSpecifySheetNumber.UseVisualStyleBackColor = True
        '
        'radAllSheets
        '
        Me.radAllSheets.AutoSize = True
        Me.radAllSheets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAllSheets.Location = New System.Drawing.Point(17, 32)
        Me.radAllSheets.Name = "radAllSheets"
        Me.radAllSheets.Size = New System.Drawing.Size(72, 17)
        Me.radAllSheets.TabIndex = 1
        Me.radAllSheets.Text = "All Sheets"
        Me.radAllSheets.UseVisualStyleBackColor = True
        '
        'radActiveSheet
        '
        Me.radActiveSheet.AutoSize = True
        Me.radActiveSheet.Checked = True
        Me.radActiveSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radActiveSheet.Location = New System.Drawing.Point(17, 14)
        Me.radActiveSheet.Name = "radActiveSheet"
        Me.radActiveSheet.Size = New System.Drawing.Size(86, 17)
        Me.radActiveSheet.TabIndex = 0
        Me.radActiveSheet.TabStop = True
        Me.radActiveSheet.Text = "Active Sheet"
        Me.radActiveSheet.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.btnSelectConvertedFileLocation)
        Me.GroupBox12.Controls.Add(Me.txtConvertedFileLocation)
        Me.GroupBox12.Controls.Add(Me.radUseInitialFileLocationConvertion)
        Me.GroupBox12.Controls.Add(Me.radUseFolderConvertion)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(6, 96)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(855, 98)
        Me.GroupBox12.TabIndex = 16
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Converted file location:"
        '
        'btnSelectConvertedFileLocation
        '
        Me.btnSelectConvertedFileLocation.Location = New System.Drawing.Point(733, 65)
        Me.btnSelectConvertedFileLocation.Name = "btnSelectConvertedFileLocation"
        Me.btnSelectConvertedFileLocation.Size = New System.Drawing.Size(108, 23)
        Me.btnSelectConvertedFileLocation.TabIndex = 21
        Me.btnSelectConvertedFileLocation.Text = "Select folder"
        Me.btnSelectConvertedFileLocation.UseVisualStyleBackColor = True
        '
        'txtConvertedFileLocation
        '
        Me.txtConvertedFileLocation.Location = New System.Drawing.Point(91, 68)
        Me.txtConvertedFileLocation.Name = "txtConvertedFileLocation"
        Me.txtConvertedFileLocation.Size = New System.Drawing.Size(638, 20)
        Me.txtConvertedFileLocation.TabIndex = 23
        '
        'radUseInitialFileLocationConvertion
        '
        Me.radUseInitialFileLocationConvertion.AutoSize = True
        Me.radUseInitialFileLocationConvertion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseInitialFileLocationConvertion.Location = New System.Drawing.Point(11, 28)
        Me.radUseInitialFileLocationConvertion.Name = "radUseInitialFileLocationConvertion"
        Me.radUseInitialFileLocationConvertion.Size = New System.Drawing.Size(183, 17)
        Me.radUseInitialFileLocationConvertion.TabIndex = 21
        Me.radUseInitialFileLocationConvertion.Text = "Use initial SolidWorks file location"
        Me.radUseInitialFileLocationConvertion.UseVisualStyleBackColor = True
        '
        'radUseFolderConvertion
        '
        Me.radUseFolderConvertion.AutoSize = True
        Me.radUseFolderConvertion.Checked = True
        Me.radUseFolderConvertion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseFolderConvertion.Location = New System.Drawing.Point(11, 70)
        Me.radUseFolderConvertion.Name = "radUseFolderConvertion"
        Me.radUseFolderConvertion.Size = New System.Drawing.Size(76, 17)
        Me.radUseFolderConvertion.TabIndex = 22
        Me.radUseFolderConvertion.TabStop = True
        Me.radUseFolderConvertion.Text = "Use folder:"
        Me.radUseFolderConvertion.UseVisualStyleBackColor = True
        '
        'tabAction
        '
        Me.tabAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabAction.Controls.Add(Me.TabPage6)
        Me.tabAction.Controls.Add(Me.TabPage7)
        Me.tabAction.Controls.Add(Me.TabPage8)
        Me.tabAction.Controls.Add(Me.TabPage20)
        Me.tabAction.Controls.Add(Me.TabPage11)
        Me.tabAction.Controls.Add(Me.TabPage12)
        Me.tabAction.Controls.Add(Me.TabPage17)
        Me.tabAction.Controls.Add(Me.TabPage13)
        Me.tabAction.Controls.Add(Me.TabPage14)
        Me.tabAction.Controls.Add(Me.TabPage15)
        Me.tabAction.Controls.Add(Me.TabPage16)
        Me.tabAction.Controls.Add(Me.TabPage18)
        Me.tabAction.Controls.Add(Me.TabPage19)
        Me.tabAction.Controls.Add(Me.TabPage21)
        Me.tabAction.Controls.Add(Me.TabPage22)
        Me.tabAction.Location = New System.Drawing.Point(12, 313)
        Me.tabAction.Name = "tabAction"
        Me.tabAction.SelectedIndex = 0
        Me.tabAction.Size = New System.Drawing.Size(875, 226)
        Me.tabAction.TabIndex = 25
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.chkUse_Spooler)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.grpDrawing_Orientation)
        Me.TabPage6.Controls.Add(Me.grpNumber_of_Copies)
        Me.TabPage6.Controls.Add(Me.grpScale)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(867, 200)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Print"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'chkUse_Spooler
        '
        Me.chkUse_Spooler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUse_Spooler.AutoSize = True
        Me.chkUse_Spooler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUse_Spooler.Location = New System.Drawing.Point(642, 155)
        Me.chkUse_Spooler.Name = "chkUse_Spooler"
        Me.chkUse_Spooler.Size = New System.Drawing.Size(95, 30)
        Me.chkUse_Spooler.TabIndex = 41
        Me.chkUse_Spooler.Text = "Send plot files " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "together"
        Me.chkUse_Spooler.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox4)
        Me.TabPage7.Controls.Add(Me.chkSaveToIGES)
        Me.TabPage7.Controls.Add(Me.chkSaveToSTEP)
        Me.TabPage7.Controls.Add(Me.chkSaveToSTL)
        Me.TabPage7.Controls.Add(Me.chkSaveToTIF)
        Me.TabPage7.Controls.Add(Me.GroupBox12)
        Me.TabPage7.Controls.Add(Me.chkSaveToJPG)
        Me.TabPage7.Controls.Add(Me.chkSaveToCATIA)
        Me.TabPage7.Controls.Add(Me.chkSaveToeDrawings)
        Me.TabPage7.Controls.Add(Me.chkSaveToDXF)
        Me.TabPage7.Controls.Add(Me.GroupBox13)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(867, 200)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Convert"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkExport_ToDWG)
        Me.GroupBox4.Controls.Add(Me.chkExport_ToDWG_Scale1To1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(228, 39)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        '
        'chkExport_ToDWG
        '
        Me.chkExport_ToDWG.AutoSize = True
        Me.chkExport_ToDWG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExport_ToDWG.Location = New System.Drawing.Point(10, 16)
        Me.chkExport_ToDWG.Name = "chkExport_ToDWG"
        Me.chkExport_ToDWG.Size = New System.Drawing.Size(105, 17)
        Me.chkExport_ToDWG.TabIndex = 25
        Me.chkExport_ToDWG.Text = "Convert to DWG"
        Me.chkExport_ToDWG.UseVisualStyleBackColor = True
        '
        'chkExport_ToDWG_Scale1To1
        '
        Me.chkExport_ToDWG_Scale1To1.AutoSize = True
        Me.chkExport_ToDWG_Scale1To1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExport_ToDWG_Scale1To1.Location = New System.Drawing.Point(121, 16)
        Me.chkExport_ToDWG_Scale1To1.Name = "chkExport_ToDWG_Scale1To1"
        Me.chkExport_ToDWG_Scale1To1.Size = New System.Drawing.Size(105, 17)
        Me.chkExport_ToDWG_Scale1To1.TabIndex = 25
        Me.chkExport_ToDWG_Scale1To1.Text = "Enable scale 1:1"
        Me.chkExport_ToDWG_Scale1To1.UseVisualStyleBackColor = True
        '
        'chkSaveToIGES
        '
        Me.chkSaveToIGES.AutoSize = True
        Me.chkSaveToIGES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToIGES.Location = New System.Drawing.Point(494, 46)
        Me.chkSaveToIGES.Name = "chkSaveToIGES"
        Me.chkSaveToIGES.Size = New System.Drawing.Size(103, 17)
        Me.chkSaveToIGES.TabIndex = 25
        Me.chkSaveToIGES.Text = "Convert to IGES"
        Me.chkSaveToIGES.UseVisualStyleBackColor = True
        '
        'chkSaveToSTEP
        '
        Me.chkSaveToSTEP.AutoSize = True
        Me.chkSaveToSTEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToSTEP.Location = New System.Drawing.Point(171, 69)
        Me.chkSaveToSTEP.Name = "chkSaveToSTEP"
        Me.chkSaveToSTEP.Size = New System.Drawing.Size(106, 17)
        Me.chkSaveToSTEP.TabIndex = 25
        Me.chkSaveToSTEP.Text = "Convert to STEP"
        Me.chkSaveToSTEP.UseVisualStyleBackColor = True
        '
        'chkSaveToSTL
        '
        Me.chkSaveToSTL.AutoSize = True
        Me.chkSaveToSTL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToSTL.Location = New System.Drawing.Point(328, 69)
        Me.chkSaveToSTL.Name = "chkSaveToSTL"
        Me.chkSaveToSTL.Size = New System.Drawing.Size(98, 17)
        Me.chkSaveToSTL.TabIndex = 25
        Me.chkSaveToSTL.Text = "Convert to STL"
        Me.chkSaveToSTL.UseVisualStyleBackColor = True
        '
        'chkSaveToCATIA
        '
        Me.chkSaveToCATIA.AutoSize = True
        Me.chkSaveToCATIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToCATIA.Location = New System.Drawing.Point(16, 46)
        Me.chkSaveToCATIA.Name = "chkSaveToCATIA"
        Me.chkSaveToCATIA.Size = New System.Drawing.Size(109, 17)
        Me.chkSaveToCATIA.TabIndex = 25
        Me.chkSaveToCATIA.Text = "Convert to CATIA"
        Me.chkSaveToCATIA.UseVisualStyleBackColor = True
        '
        'chkSaveToeDrawings
        '
        Me.chkSaveToeDrawings.AutoSize = True
        Me.chkSaveToeDrawings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToeDrawings.Location = New System.Drawing.Point(328, 46)
        Me.chkSaveToeDrawings.Name = "chkSaveToeDrawings"
        Me.chkSaveToeDrawings.Size = New System.Drawing.Size(128, 17)
        Me.chkSaveToeDrawings.TabIndex = 25
        Me.chkSaveToeDrawings.Text = "Convert to eDrawings"
        Me.chkSaveToeDrawings.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtConvert_SaveSheetsToIndividualPDF)
        Me.GroupBox13.Controls.Add(Me.chkConvert_SaveSheetsToIndividualPDF)
        Me.GroupBox13.Controls.Add(Me.chkConvert_Enable_3D_PDF)
        Me.GroupBox13.Controls.Add(Me.chkConvert_ToPDF)
        Me.GroupBox13.Location = New System.Drawing.Point(626, 4)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(235, 91)
        Me.GroupBox13.TabIndex = 27
        Me.GroupBox13.TabStop = False
        '
        'txtConvert_SaveSheetsToIndividualPDF
        '
        Me.txtConvert_SaveSheetsToIndividualPDF.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtConvert_SaveSheetsToIndividualPDF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConvert_SaveSheetsToIndividualPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConvert_SaveSheetsToIndividualPDF.Location = New System.Drawing.Point(29, 47)
        Me.txtConvert_SaveSheetsToIndividualPDF.Multiline = True
        Me.txtConvert_SaveSheetsToIndividualPDF.Name = "txtConvert_SaveSheetsToIndividualPDF"
        Me.txtConvert_SaveSheetsToIndividualPDF.ReadOnly = True
        Me.txtConvert_SaveSheetsToIndividualPDF.Size = New System.Drawing.Size(200, 32)
        Me.txtConvert_SaveSheetsToIndividualPDF.TabIndex = 24
        Me.txtConvert_SaveSheetsToIndividualPDF.Text = "Save Sheets to Individual PDF and Add Sheet Name as Suffix to the new file name"
        '
        'chkConvert_SaveSheetsToIndividualPDF
        '
        Me.chkConvert_SaveSheetsToIndividualPDF.AutoSize = True
        Me.chkConvert_SaveSheetsToIndividualPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConvert_SaveSheetsToIndividualPDF.Location = New System.Drawing.Point(10, 56)
        Me.chkConvert_SaveSheetsToIndividualPDF.Name = "chkConvert_SaveSheetsToIndividualPDF"
        Me.chkConvert_SaveSheetsToIndividualPDF.Size = New System.Drawing.Size(15, 14)
        Me.chkConvert_SaveSheetsToIndividualPDF.TabIndex = 25
        Me.chkConvert_SaveSheetsToIndividualPDF.UseVisualStyleBackColor = True
        '
        'chkConvert_Enable_3D_PDF
        '
        Me.chkConvert_Enable_3D_PDF.AutoSize = True
        Me.chkConvert_Enable_3D_PDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConvert_Enable_3D_PDF.Location = New System.Drawing.Point(135, 16)
        Me.chkConvert_Enable_3D_PDF.Name = "chkConvert_Enable_3D_PDF"
        Me.chkConvert_Enable_3D_PDF.Size = New System.Drawing.Size(76, 17)
        Me.chkConvert_Enable_3D_PDF.TabIndex = 25
        Me.chkConvert_Enable_3D_PDF.Text = "Enable 3D"
        Me.chkConvert_Enable_3D_PDF.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox5)
        Me.TabPage8.Controls.Add(Me.GroupBox1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(867, 200)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Zip"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.radZipFilesIndividually)
        Me.GroupBox5.Controls.Add(Me.radUseThisName)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.txtZipFileName)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 113)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(855, 81)
        Me.GroupBox5.TabIndex = 27
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Zip File Name:"
        '
        'radZipFilesIndividually
        '
        Me.radZipFilesIndividually.AutoSize = True
        Me.radZipFilesIndividually.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radZipFilesIndividually.Location = New System.Drawing.Point(11, 53)
        Me.radZipFilesIndividually.Name = "radZipFilesIndividually"
        Me.radZipFilesIndividually.Size = New System.Drawing.Size(254, 17)
        Me.radZipFilesIndividually.TabIndex = 36
        Me.radZipFilesIndividually.TabStop = True
        Me.radZipFilesIndividually.Text = "Zip files individually using the original files' names"
        Me.radZipFilesIndividually.UseVisualStyleBackColor = True
        '
        'radUseThisName
        '
        Me.radUseThisName.AutoSize = True
        Me.radUseThisName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radUseThisName.Location = New System.Drawing.Point(11, 22)
        Me.radUseThisName.Name = "radUseThisName"
        Me.radUseThisName.Size = New System.Drawing.Size(101, 17)
        Me.radUseThisName.TabIndex = 35
        Me.radUseThisName.TabStop = True
        Me.radUseThisName.Text = "Use This Name:"
        Me.radUseThisName.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(730, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = ".zip"
        '
        'txtZipFileName
        '
        Me.txtZipFileName.Location = New System.Drawing.Point(113, 19)
        Me.txtZipFileName.Name = "txtZipFileName"
        Me.txtZipFileName.Size = New System.Drawing.Size(616, 20)
        Me.txtZipFileName.TabIndex = 26
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSelectZipFileLocation)
        Me.GroupBox1.Controls.Add(Me.txtZipFileLocation)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(855, 96)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zip file location:"
        '
        'btnSelectZipFileLocation
        '
        Me.btnSelectZipFileLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectZipFileLocation.Location = New System.Drawing.Point(733, 40)
        Me.btnSelectZipFileLocation.Name = "btnSelectZipFileLocation"
        Me.btnSelectZipFileLocation.Size = New System.Drawing.Size(108, 23)
        Me.btnSelectZipFileLocation.TabIndex = 21
        Me.btnSelectZipFileLocation.Text = "Select folder"
        Me.btnSelectZipFileLocation.UseVisualStyleBackColor = True
        '
        'txtZipFileLocation
        '
        Me.txtZipFileLocation.Location = New System.Drawing.Point(20, 42)
        Me.txtZipFileLocation.Name = "txtZipFileLocation"
        Me.txtZipFileLocation.Size = New System.Drawing.Size(709, 20)
        Me.txtZipFileLocation.TabIndex = 23
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.grpReplace_Text__Multiple_Pairs)
        Me.TabPage20.Controls.Add(Me.grpReplace_Text__1Pair)
        Me.TabPage20.Controls.Add(Me.radReplace_Text__Multiple_Pairs)
        Me.TabPage20.Controls.Add(Me.radReplace_Text__1Pair)
        Me.TabPage20.Controls.Add(Me.GroupBox33)
        Me.TabPage20.Controls.Add(Me.Label41)
        Me.TabPage20.Controls.Add(Me.GroupBox32)
        Me.TabPage20.Controls.Add(Me.GroupBox31)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(867, 200)
        Me.TabPage20.TabIndex = 12
        Me.TabPage20.Text = "Replace Text"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'grpReplace_Text__Multiple_Pairs
        '
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.btnReplace_Text__Select_Source_ExcelFile)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label33)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__Select_Source_ExcelFile)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label36)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label37)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.Label38)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__SheetNumber)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__ReplaceTextColumn)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__StartAtRow)
        Me.grpReplace_Text__Multiple_Pairs.Controls.Add(Me.txtReplace_Text__FindTextColumn)
        Me.grpReplace_Text__Multiple_Pairs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReplace_Text__Multiple_Pairs.Location = New System.Drawing.Point(124, 105)
        Me.grpReplace_Text__Multiple_Pairs.Name = "grpReplace_Text__Multiple_Pairs"
        Me.grpReplace_Text__Multiple_Pairs.Size = New System.Drawing.Size(478, 89)
        Me.grpReplace_Text__Multiple_Pairs.TabIndex = 3
        Me.grpReplace_Text__Multiple_Pairs.TabStop = False
        Me.grpReplace_Text__Multiple_Pairs.Text = "Use Search and Replace Text from Excel file:"
        '
        'btnReplace_Text__Select_Source_ExcelFile
        '
        Me.btnReplace_Text__Select_Source_ExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplace_Text__Select_Source_ExcelFile.Location = New System.Drawing.Point(364, 17)
        Me.btnReplace_Text__Select_Source_ExcelFile.Name = "btnReplace_Text__Select_Source_ExcelFile"
        Me.btnReplace_Text__Select_Source_ExcelFile.Size = New System.Drawing.Size(108, 23)
        Me.btnReplace_Text__Select_Source_ExcelFile.TabIndex = 20
        Me.btnReplace_Text__Select_Source_ExcelFile.Text = "Select Excel File"
        Me.btnReplace_Text__Select_Source_ExcelFile.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(343, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 13)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Start at Row:"
        '
        'txtReplace_Text__Select_Source_ExcelFile
        '
        Me.txtReplace_Text__Select_Source_ExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__Select_Source_ExcelFile.Location = New System.Drawing.Point(6, 19)
        Me.txtReplace_Text__Select_Source_ExcelFile.Name = "txtReplace_Text__Select_Source_ExcelFile"
        Me.txtReplace_Text__Select_Source_ExcelFile.Size = New System.Drawing.Size(352, 20)
        Me.txtReplace_Text__Select_Source_ExcelFile.TabIndex = 19
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(219, 42)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(110, 13)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "Replace with Column:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(111, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(94, 13)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "Find what Column:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(20, 42)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 13)
        Me.Label38.TabIndex = 20
        Me.Label38.Text = "Sheet Number:"
        '
        'txtReplace_Text__SheetNumber
        '
        Me.txtReplace_Text__SheetNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__SheetNumber.Location = New System.Drawing.Point(46, 60)
        Me.txtReplace_Text__SheetNumber.Name = "txtReplace_Text__SheetNumber"
        Me.txtReplace_Text__SheetNumber.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__SheetNumber.TabIndex = 19
        Me.txtReplace_Text__SheetNumber.Text = "1"
        '
        'txtReplace_Text__ReplaceTextColumn
        '
        Me.txtReplace_Text__ReplaceTextColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__ReplaceTextColumn.Location = New System.Drawing.Point(254, 60)
        Me.txtReplace_Text__ReplaceTextColumn.Name = "txtReplace_Text__ReplaceTextColumn"
        Me.txtReplace_Text__ReplaceTextColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__ReplaceTextColumn.TabIndex = 19
        '
        'txtReplace_Text__StartAtRow
        '
        Me.txtReplace_Text__StartAtRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__StartAtRow.Location = New System.Drawing.Point(360, 60)
        Me.txtReplace_Text__StartAtRow.Name = "txtReplace_Text__StartAtRow"
        Me.txtReplace_Text__StartAtRow.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__StartAtRow.TabIndex = 19
        Me.txtReplace_Text__StartAtRow.Text = "1"
        '
        'txtReplace_Text__FindTextColumn
        '
        Me.txtReplace_Text__FindTextColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__FindTextColumn.Location = New System.Drawing.Point(143, 60)
        Me.txtReplace_Text__FindTextColumn.Name = "txtReplace_Text__FindTextColumn"
        Me.txtReplace_Text__FindTextColumn.Size = New System.Drawing.Size(27, 20)
        Me.txtReplace_Text__FindTextColumn.TabIndex = 19
        '
        'grpReplace_Text__1Pair
        '
        Me.grpReplace_Text__1Pair.Controls.Add(Me.txtReplaceText)
        Me.grpReplace_Text__1Pair.Controls.Add(Me.txtFindText)
        Me.grpReplace_Text__1Pair.Controls.Add(Me.Label39)
        Me.grpReplace_Text__1Pair.Controls.Add(Me.Label40)
        Me.grpReplace_Text__1Pair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReplace_Text__1Pair.Location = New System.Drawing.Point(124, 6)
        Me.grpReplace_Text__1Pair.Name = "grpReplace_Text__1Pair"
        Me.grpReplace_Text__1Pair.Size = New System.Drawing.Size(478, 63)
        Me.grpReplace_Text__1Pair.TabIndex = 43
        Me.grpReplace_Text__1Pair.TabStop = False
        Me.grpReplace_Text__1Pair.Text = "Enter Find and Replace Text here:"
        '
        'txtReplaceText
        '
        Me.txtReplaceText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplaceText.Location = New System.Drawing.Point(247, 31)
        Me.txtReplaceText.Name = "txtReplaceText"
        Me.txtReplaceText.Size = New System.Drawing.Size(225, 20)
        Me.txtReplaceText.TabIndex = 1
        '
        'txtFindText
        '
        Me.txtFindText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFindText.Location = New System.Drawing.Point(6, 31)
        Me.txtFindText.Name = "txtFindText"
        Me.txtFindText.Size = New System.Drawing.Size(225, 20)
        Me.txtFindText.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(54, 13)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "Find Text:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(294, 15)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 13)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Replace Text:"
        '
        'radReplace_Text__Multiple_Pairs
        '
        Me.radReplace_Text__Multiple_Pairs.AutoSize = True
        Me.radReplace_Text__Multiple_Pairs.Location = New System.Drawing.Point(6, 119)
        Me.radReplace_Text__Multiple_Pairs.Name = "radReplace_Text__Multiple_Pairs"
        Me.radReplace_Text__Multiple_Pairs.Size = New System.Drawing.Size(121, 30)
        Me.radReplace_Text__Multiple_Pairs.TabIndex = 46
        Me.radReplace_Text__Multiple_Pairs.Text = "Use multiple pairs of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "find and replace text"
        Me.radReplace_Text__Multiple_Pairs.UseVisualStyleBackColor = True
        '
        'radReplace_Text__1Pair
        '
        Me.radReplace_Text__1Pair.AutoSize = True
        Me.radReplace_Text__1Pair.Checked = True
        Me.radReplace_Text__1Pair.Location = New System.Drawing.Point(6, 28)
        Me.radReplace_Text__1Pair.Name = "radReplace_Text__1Pair"
        Me.radReplace_Text__1Pair.Size = New System.Drawing.Size(121, 30)
        Me.radReplace_Text__1Pair.TabIndex = 46
        Me.radReplace_Text__1Pair.TabStop = True
        Me.radReplace_Text__1Pair.Text = "Use 1 pair of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "find and replace text"
        Me.radReplace_Text__1Pair.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.txtReplace_Text__Note)
        Me.GroupBox33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox33.Location = New System.Drawing.Point(608, 6)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(253, 130)
        Me.GroupBox33.TabIndex = 45
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Note:"
        '
        'txtReplace_Text__Note
        '
        Me.txtReplace_Text__Note.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReplace_Text__Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace_Text__Note.Location = New System.Drawing.Point(6, 12)
        Me.txtReplace_Text__Note.Multiline = True
        Me.txtReplace_Text__Note.Name = "txtReplace_Text__Note"
        Me.txtReplace_Text__Note.ReadOnly = True
        Me.txtReplace_Text__Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReplace_Text__Note.Size = New System.Drawing.Size(241, 111)
        Me.txtReplace_Text__Note.TabIndex = 40
        Me.txtReplace_Text__Note.Text = resources.GetString("txtReplace_Text__Note.Text")
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label41.Location = New System.Drawing.Point(351, 77)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(26, 17)
        Me.Label41.TabIndex = 44
    End Sub

End Class
