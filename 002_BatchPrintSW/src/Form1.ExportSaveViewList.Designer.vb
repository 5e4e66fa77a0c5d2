Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Label41.Text = "Or"
        GroupBox32.Controls.Add(Me.radReplace_Text__Preview)
        GroupBox32.Controls.Add(Me.radReplace_Text__Replace)
        GroupBox32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox32.Location = New System.Drawing.Point(778, 134)
        GroupBox32.Name = "GroupBox32"
        GroupBox32.Size = New System.Drawing.Size(83, 60)
        GroupBox32.TabIndex = 42
        GroupBox32.TabStop = False
        radReplace_Text__Preview.AutoSize = True
        radReplace_Text__Preview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radReplace_Text__Preview.Location = New System.Drawing.Point(11, 16)
        radReplace_Text__Preview.Name = "radReplace_Text__Preview"
        radReplace_Text__Preview.Size = New System.Drawing.Size(63, 17)
        radReplace_Text__Preview.TabIndex = 21
        radReplace_Text__Preview.TabStop = True
        radReplace_Text__Preview.Text = "Preview"
        radReplace_Text__Preview.UseVisualStyleBackColor = True
        radReplace_Text__Replace.AutoSize = True
        radReplace_Text__Replace.Checked = True
        radReplace_Text__Replace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radReplace_Text__Replace.Location = New System.Drawing.Point(11, 36)
        radReplace_Text__Replace.Name = "radReplace_Text__Replace"
        radReplace_Text__Replace.Size = New System.Drawing.Size(65, 17)
        radReplace_Text__Replace.TabIndex = 22
        radReplace_Text__Replace.TabStop = True
        radReplace_Text__Replace.Text = "Replace"
        radReplace_Text__Replace.UseVisualStyleBackColor = True
        GroupBox31.Controls.Add(Me.chkReplace_Text__CaseSensitive)
        GroupBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox31.Location = New System.Drawing.Point(608, 134)
        GroupBox31.Name = "GroupBox31"
        GroupBox31.Size = New System.Drawing.Size(164, 60)
        GroupBox31.TabIndex = 24
        GroupBox31.TabStop = False
        GroupBox31.Text = "Text comparison option:"
        chkReplace_Text__CaseSensitive.AutoSize = True
        chkReplace_Text__CaseSensitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkReplace_Text__CaseSensitive.Location = New System.Drawing.Point(40, 28)
        chkReplace_Text__CaseSensitive.Name = "chkReplace_Text__CaseSensitive"
        chkReplace_Text__CaseSensitive.Size = New System.Drawing.Size(94, 17)
        chkReplace_Text__CaseSensitive.TabIndex = 0
        chkReplace_Text__CaseSensitive.Text = "Case sensitive"
        chkReplace_Text__CaseSensitive.UseVisualStyleBackColor = True
        TabPage11.Controls.Add(Me.GroupBox16)
        TabPage11.Controls.Add(Me.GroupBox15)
        TabPage11.Controls.Add(Me.GroupBox14)
        TabPage11.Location = New System.Drawing.Point(4, 22)
        TabPage11.Name = "TabPage11"
        TabPage11.Padding = New System.Windows.Forms.Padding(3)
        TabPage11.Size = New System.Drawing.Size(867, 200)
        TabPage11.TabIndex = 3
        TabPage11.Text = "Export Flat Pattern"
        TabPage11.UseVisualStyleBackColor = True
        GroupBox16.Controls.Add(Me.chkRemoveBendLines)
        GroupBox16.Controls.Add(Me.chkConfigNameSufix)
        GroupBox16.Controls.Add(Me.chkAddSheetmetalThicknessSufix)
        GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox16.Location = New System.Drawing.Point(245, 6)
        GroupBox16.Name = "GroupBox16"
        GroupBox16.Size = New System.Drawing.Size(223, 84)
        GroupBox16.TabIndex = 29
        GroupBox16.TabStop = False
        GroupBox16.Text = "Options"
        chkRemoveBendLines.AutoSize = True
        chkRemoveBendLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRemoveBendLines.Location = New System.Drawing.Point(19, 19)
        chkRemoveBendLines.Name = "chkRemoveBendLines"
        chkRemoveBendLines.Size = New System.Drawing.Size(122, 17)
        chkRemoveBendLines.TabIndex = 26
        chkRemoveBendLines.Text = "Remove Bend Lines"
        chkRemoveBendLines.UseVisualStyleBackColor = True
        chkConfigNameSufix.AutoSize = True
        chkConfigNameSufix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigNameSufix.Location = New System.Drawing.Point(19, 41)
        chkConfigNameSufix.Name = "chkConfigNameSufix"
        chkConfigNameSufix.Size = New System.Drawing.Size(170, 17)
        chkConfigNameSufix.TabIndex = 26
        chkConfigNameSufix.Text = "Add Configuration Name Suffix"
        chkConfigNameSufix.UseVisualStyleBackColor = True
        chkAddSheetmetalThicknessSufix.AutoSize = True
        chkAddSheetmetalThicknessSufix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkAddSheetmetalThicknessSufix.Location = New System.Drawing.Point(19, 63)
        chkAddSheetmetalThicknessSufix.Name = "chkAddSheetmetalThicknessSufix"
        chkAddSheetmetalThicknessSufix.Size = New System.Drawing.Size(182, 17)
        chkAddSheetmetalThicknessSufix.TabIndex = 26
        chkAddSheetmetalThicknessSufix.Text = "Add Sheetmetal Thickness Suffix"
        chkAddSheetmetalThicknessSufix.UseVisualStyleBackColor = True
        GroupBox15.Controls.Add(Me.chkExportFlatPatternDWG)
        GroupBox15.Controls.Add(Me.chkExportFlatPatternDXF)
        GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox15.Location = New System.Drawing.Point(6, 6)
        GroupBox15.Name = "GroupBox15"
        GroupBox15.Size = New System.Drawing.Size(223, 84)
        GroupBox15.TabIndex = 29
        GroupBox15.TabStop = False
        GroupBox15.Text = "Export to file type:"
        chkExportFlatPatternDWG.AutoSize = True
        chkExportFlatPatternDWG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkExportFlatPatternDWG.Location = New System.Drawing.Point(26, 27)
        chkExportFlatPatternDWG.Name = "chkExportFlatPatternDWG"
        chkExportFlatPatternDWG.Size = New System.Drawing.Size(155, 17)
        chkExportFlatPatternDWG.TabIndex = 26
        chkExportFlatPatternDWG.Text = "Export Flat Pattern to DWG"
        chkExportFlatPatternDWG.UseVisualStyleBackColor = True
        chkExportFlatPatternDXF.AutoSize = True
        chkExportFlatPatternDXF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkExportFlatPatternDXF.Location = New System.Drawing.Point(26, 50)
        chkExportFlatPatternDXF.Name = "chkExportFlatPatternDXF"
        chkExportFlatPatternDXF.Size = New System.Drawing.Size(149, 17)
        chkExportFlatPatternDXF.TabIndex = 27
        chkExportFlatPatternDXF.Text = "Export Flat Pattern to DXF"
        chkExportFlatPatternDXF.UseVisualStyleBackColor = True
        GroupBox14.Controls.Add(Me.btnExportFlatPatternUseFolder)
        GroupBox14.Controls.Add(Me.txtExportFlatPatternUseFolder)
        GroupBox14.Controls.Add(Me.radExportFlatPatternUseInitialSolidWorksFileLoc)
        GroupBox14.Controls.Add(Me.radExportFlatPatternUseFolder)
        GroupBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox14.Location = New System.Drawing.Point(6, 96)
        GroupBox14.Name = "GroupBox14"
        GroupBox14.Size = New System.Drawing.Size(855, 98)
        GroupBox14.TabIndex = 28
        GroupBox14.TabStop = False
        GroupBox14.Text = "Exported file location:"
        btnExportFlatPatternUseFolder.Location = New System.Drawing.Point(733, 65)
        btnExportFlatPatternUseFolder.Name = "btnExportFlatPatternUseFolder"
        btnExportFlatPatternUseFolder.Size = New System.Drawing.Size(108, 23)
        btnExportFlatPatternUseFolder.TabIndex = 21
        btnExportFlatPatternUseFolder.Text = "Select folder"
        btnExportFlatPatternUseFolder.UseVisualStyleBackColor = True
        txtExportFlatPatternUseFolder.Location = New System.Drawing.Point(91, 68)
        txtExportFlatPatternUseFolder.Name = "txtExportFlatPatternUseFolder"
        txtExportFlatPatternUseFolder.Size = New System.Drawing.Size(638, 20)
        txtExportFlatPatternUseFolder.TabIndex = 23
        radExportFlatPatternUseInitialSolidWorksFileLoc.AutoSize = True
        radExportFlatPatternUseInitialSolidWorksFileLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radExportFlatPatternUseInitialSolidWorksFileLoc.Location = New System.Drawing.Point(11, 28)
        radExportFlatPatternUseInitialSolidWorksFileLoc.Name = "radExportFlatPatternUseInitialSolidWorksFileLoc"
        radExportFlatPatternUseInitialSolidWorksFileLoc.Size = New System.Drawing.Size(183, 17)
        radExportFlatPatternUseInitialSolidWorksFileLoc.TabIndex = 21
        radExportFlatPatternUseInitialSolidWorksFileLoc.Text = "Use initial SolidWorks file location"
        radExportFlatPatternUseInitialSolidWorksFileLoc.UseVisualStyleBackColor = True
        radExportFlatPatternUseFolder.AutoSize = True
        radExportFlatPatternUseFolder.Checked = True
        radExportFlatPatternUseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radExportFlatPatternUseFolder.Location = New System.Drawing.Point(11, 70)
        radExportFlatPatternUseFolder.Name = "radExportFlatPatternUseFolder"
        radExportFlatPatternUseFolder.Size = New System.Drawing.Size(76, 17)
        radExportFlatPatternUseFolder.TabIndex = 22
        radExportFlatPatternUseFolder.TabStop = True
        radExportFlatPatternUseFolder.Text = "Use folder:"
        radExportFlatPatternUseFolder.UseVisualStyleBackColor = True
        TabPage12.Controls.Add(Me.GroupBox19)
        TabPage12.Controls.Add(Me.GroupBox18)
        TabPage12.Controls.Add(Me.GroupBox17)
        TabPage12.Controls.Add(Me.chkConfigToTif)
        TabPage12.Controls.Add(Me.chkConfigToVRML)
        TabPage12.Controls.Add(Me.chkConfigToSTL)
        TabPage12.Controls.Add(Me.chkConfigToSTEP)
        TabPage12.Controls.Add(Me.chkProEConfigToProEPart)
        TabPage12.Controls.Add(Me.chkConfigToParasolid)
        TabPage12.Controls.Add(Me.chkConfigToJPEG)
        TabPage12.Controls.Add(Me.chkConfigToIGES)
        TabPage12.Controls.Add(Me.chkConfigToeDrawing)
        TabPage12.Controls.Add(Me.chkConfigToCGR)
        TabPage12.Controls.Add(Me.chkConfigToACIS)
        TabPage12.Controls.Add(Me.chkConfigToPart)
        TabPage12.Controls.Add(Me.Label6)
        TabPage12.Location = New System.Drawing.Point(4, 22)
        TabPage12.Name = "TabPage12"
        TabPage12.Padding = New System.Windows.Forms.Padding(3)
        TabPage12.Size = New System.Drawing.Size(867, 200)
        TabPage12.TabIndex = 4
        TabPage12.Text = "Save Config. As Files"
        TabPage12.UseVisualStyleBackColor = True
        GroupBox19.Controls.Add(Me.btnSaveConfig_UseFolder)
        GroupBox19.Controls.Add(Me.txtSaveConfig_UseFolder)
        GroupBox19.Controls.Add(Me.radSaveConfig_UseInitialSWFileLoc)
        GroupBox19.Controls.Add(Me.radSaveConfig_UseFolder)
        GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox19.Location = New System.Drawing.Point(6, 72)
        GroupBox19.Name = "GroupBox19"
        GroupBox19.Size = New System.Drawing.Size(855, 60)
        GroupBox19.TabIndex = 33
        GroupBox19.TabStop = False
        GroupBox19.Text = "New file location:"
        btnSaveConfig_UseFolder.Location = New System.Drawing.Point(733, 31)
        btnSaveConfig_UseFolder.Name = "btnSaveConfig_UseFolder"
        btnSaveConfig_UseFolder.Size = New System.Drawing.Size(108, 23)
        btnSaveConfig_UseFolder.TabIndex = 21
        btnSaveConfig_UseFolder.Text = "Select folder"
        btnSaveConfig_UseFolder.UseVisualStyleBackColor = True
        txtSaveConfig_UseFolder.Location = New System.Drawing.Point(91, 34)
        txtSaveConfig_UseFolder.Name = "txtSaveConfig_UseFolder"
        txtSaveConfig_UseFolder.Size = New System.Drawing.Size(638, 20)
        txtSaveConfig_UseFolder.TabIndex = 23
        radSaveConfig_UseInitialSWFileLoc.AutoSize = True
        radSaveConfig_UseInitialSWFileLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radSaveConfig_UseInitialSWFileLoc.Location = New System.Drawing.Point(11, 16)
        radSaveConfig_UseInitialSWFileLoc.Name = "radSaveConfig_UseInitialSWFileLoc"
        radSaveConfig_UseInitialSWFileLoc.Size = New System.Drawing.Size(183, 17)
        radSaveConfig_UseInitialSWFileLoc.TabIndex = 21
        radSaveConfig_UseInitialSWFileLoc.Text = "Use initial SolidWorks file location"
        radSaveConfig_UseInitialSWFileLoc.UseVisualStyleBackColor = True
        radSaveConfig_UseFolder.AutoSize = True
        radSaveConfig_UseFolder.Checked = True
        radSaveConfig_UseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radSaveConfig_UseFolder.Location = New System.Drawing.Point(11, 36)
        radSaveConfig_UseFolder.Name = "radSaveConfig_UseFolder"
        radSaveConfig_UseFolder.Size = New System.Drawing.Size(76, 17)
        radSaveConfig_UseFolder.TabIndex = 22
        radSaveConfig_UseFolder.TabStop = True
        radSaveConfig_UseFolder.Text = "Use folder:"
        radSaveConfig_UseFolder.UseVisualStyleBackColor = True
        GroupBox18.Controls.Add(Me.txtSaveConfig2)
        GroupBox18.Controls.Add(Me.chkSaveConfig_DeleteDesignTable)
        GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox18.Location = New System.Drawing.Point(692, 17)
        GroupBox18.Name = "GroupBox18"
        GroupBox18.Size = New System.Drawing.Size(169, 52)
        GroupBox18.TabIndex = 32
        GroupBox18.TabStop = False
        GroupBox18.Text = "Option:"
        txtSaveConfig2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        txtSaveConfig2.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtSaveConfig2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSaveConfig2.Location = New System.Drawing.Point(27, 17)
        txtSaveConfig2.Multiline = True
        txtSaveConfig2.Name = "txtSaveConfig2"
        txtSaveConfig2.ReadOnly = True
        txtSaveConfig2.Size = New System.Drawing.Size(141, 32)
        txtSaveConfig2.TabIndex = 22
        txtSaveConfig2.Text = "Delete Design Tables From the Newly Created Files"
        chkSaveConfig_DeleteDesignTable.AutoSize = True
        chkSaveConfig_DeleteDesignTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkSaveConfig_DeleteDesignTable.Location = New System.Drawing.Point(6, 24)
        chkSaveConfig_DeleteDesignTable.Name = "chkSaveConfig_DeleteDesignTable"
        chkSaveConfig_DeleteDesignTable.Size = New System.Drawing.Size(15, 14)
        chkSaveConfig_DeleteDesignTable.TabIndex = 29
        chkSaveConfig_DeleteDesignTable.UseVisualStyleBackColor = True
        GroupBox17.Controls.Add(Me.Label28)
        GroupBox17.Controls.Add(Me.chkSaveConfig_PrefixWithFileName)
        GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox17.Location = New System.Drawing.Point(6, 137)
        GroupBox17.Name = "GroupBox17"
        GroupBox17.Size = New System.Drawing.Size(855, 60)
        GroupBox17.TabIndex = 31
        GroupBox17.TabStop = False
        GroupBox17.Text = "Note:"
        Label28.AutoSize = True
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.Location = New System.Drawing.Point(6, 18)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(582, 39)
        Label28.TabIndex = 39
        Label28.Text = resources.GetString("Label28.Text")
        chkSaveConfig_PrefixWithFileName.AutoSize = True
        chkSaveConfig_PrefixWithFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkSaveConfig_PrefixWithFileName.Location = New System.Drawing.Point(692, 26)
        chkSaveConfig_PrefixWithFileName.Name = "chkSaveConfig_PrefixWithFileName"
        chkSaveConfig_PrefixWithFileName.Size = New System.Drawing.Size(155, 17)
        chkSaveConfig_PrefixWithFileName.TabIndex = 29
        chkSaveConfig_PrefixWithFileName.Text = "Prefix with original file name"
        chkSaveConfig_PrefixWithFileName.UseVisualStyleBackColor = True
        chkConfigToTif.AutoSize = True
        chkConfigToTif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToTif.Location = New System.Drawing.Point(508, 50)
        chkConfigToTif.Name = "chkConfigToTif"
        chkConfigToTif.Size = New System.Drawing.Size(62, 17)
        chkConfigToTif.TabIndex = 29
        chkConfigToTif.Text = "Tif (*.tif)"
        chkConfigToTif.UseVisualStyleBackColor = True
        chkConfigToVRML.AutoSize = True
        chkConfigToVRML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToVRML.Location = New System.Drawing.Point(601, 50)
        chkConfigToVRML.Name = "chkConfigToVRML"
        chkConfigToVRML.Size = New System.Drawing.Size(85, 17)
        chkConfigToVRML.TabIndex = 29
        chkConfigToVRML.Text = "VRML (*.wrl)"
        chkConfigToVRML.UseVisualStyleBackColor = True
        chkConfigToSTL.AutoSize = True
        chkConfigToSTL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToSTL.Location = New System.Drawing.Point(388, 50)
        chkConfigToSTL.Name = "chkConfigToSTL"
        chkConfigToSTL.Size = New System.Drawing.Size(72, 17)
        chkConfigToSTL.TabIndex = 29
        chkConfigToSTL.Text = "STL (*.stl)"
        chkConfigToSTL.UseVisualStyleBackColor = True
        chkConfigToSTEP.AutoSize = True
        chkConfigToSTEP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToSTEP.Location = New System.Drawing.Point(253, 50)
        chkConfigToSTEP.Name = "chkConfigToSTEP"
        chkConfigToSTEP.Size = New System.Drawing.Size(90, 17)
        chkConfigToSTEP.TabIndex = 29
        chkConfigToSTEP.Text = "STEP (*.step)"
        chkConfigToSTEP.UseVisualStyleBackColor = True
        chkProEConfigToProEPart.AutoSize = True
        chkProEConfigToProEPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkProEConfigToProEPart.Location = New System.Drawing.Point(138, 50)
        chkProEConfigToProEPart.Name = "chkProEConfigToProEPart"
        chkProEConfigToProEPart.Size = New System.Drawing.Size(99, 17)
        chkProEConfigToProEPart.TabIndex = 29
        chkProEConfigToProEPart.Text = "ProE Part (*.prt)"
        chkProEConfigToProEPart.UseVisualStyleBackColor = True
        chkConfigToParasolid.AutoSize = True
        chkConfigToParasolid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToParasolid.Location = New System.Drawing.Point(21, 50)
        chkConfigToParasolid.Name = "chkConfigToParasolid"
        chkConfigToParasolid.Size = New System.Drawing.Size(99, 17)
        chkConfigToParasolid.TabIndex = 29
        chkConfigToParasolid.Text = "Parasolid (*.x_t)"
        chkConfigToParasolid.UseVisualStyleBackColor = True
        chkConfigToJPEG.AutoSize = True
        chkConfigToJPEG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToJPEG.Location = New System.Drawing.Point(601, 27)
        chkConfigToJPEG.Name = "chkConfigToJPEG"
        chkConfigToJPEG.Size = New System.Drawing.Size(83, 17)
        chkConfigToJPEG.TabIndex = 29
        chkConfigToJPEG.Text = "JPEG (*.jpg)"
        chkConfigToJPEG.UseVisualStyleBackColor = True
        chkConfigToIGES.AutoSize = True
        chkConfigToIGES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToIGES.Location = New System.Drawing.Point(508, 27)
        chkConfigToIGES.Name = "chkConfigToIGES"
        chkConfigToIGES.Size = New System.Drawing.Size(80, 17)
        chkConfigToIGES.TabIndex = 29
        chkConfigToIGES.Text = "IGES (*.igs)"
        chkConfigToIGES.UseVisualStyleBackColor = True
        chkConfigToeDrawing.AutoSize = True
        chkConfigToeDrawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToeDrawing.Location = New System.Drawing.Point(388, 27)
        chkConfigToeDrawing.Name = "chkConfigToeDrawing"
        chkConfigToeDrawing.Size = New System.Drawing.Size(105, 17)
        chkConfigToeDrawing.TabIndex = 29
        chkConfigToeDrawing.Text = "eDrawing (*.eprt)"
        chkConfigToeDrawing.UseVisualStyleBackColor = True
        chkConfigToCGR.AutoSize = True
        chkConfigToCGR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToCGR.Location = New System.Drawing.Point(253, 27)
        chkConfigToCGR.Name = "chkConfigToCGR"
        chkConfigToCGR.Size = New System.Drawing.Size(123, 17)
        chkConfigToCGR.TabIndex = 29
        chkConfigToCGR.Text = "Catia Graphics(*.cgr)"
        chkConfigToCGR.UseVisualStyleBackColor = True
        chkConfigToACIS.AutoSize = True
        chkConfigToACIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToACIS.Location = New System.Drawing.Point(137, 27)
        chkConfigToACIS.Name = "chkConfigToACIS"
        chkConfigToACIS.Size = New System.Drawing.Size(80, 17)
        chkConfigToACIS.TabIndex = 29
        chkConfigToACIS.Text = "ACIS (*.sat)"
        chkConfigToACIS.UseVisualStyleBackColor = True
        chkConfigToPart.AutoSize = True
        chkConfigToPart.Checked = True
        chkConfigToPart.CheckState = System.Windows.Forms.CheckState.Checked
        chkConfigToPart.Enabled = False
        chkConfigToPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkConfigToPart.Location = New System.Drawing.Point(21, 27)
        chkConfigToPart.Name = "chkConfigToPart"
        chkConfigToPart.Size = New System.Drawing.Size(86, 17)
        chkConfigToPart.TabIndex = 29
        chkConfigToPart.Text = "Part (*.sldprt)"
        chkConfigToPart.UseVisualStyleBackColor = True
        Label6.AutoSize = True
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(7, 6)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(236, 13)
        Label6.TabIndex = 30
        Label6.Text = "Save Configurations As Other File Types"
        TabPage17.Controls.Add(Me.GroupBox26)
        TabPage17.Controls.Add(Me.GroupBox27)
        TabPage17.Controls.Add(Me.Label26)
        TabPage17.Location = New System.Drawing.Point(4, 22)
        TabPage17.Name = "TabPage17"
        TabPage17.Size = New System.Drawing.Size(867, 200)
        TabPage17.TabIndex = 9
        TabPage17.Text = "Save Config. As Drawings"
        TabPage17.UseVisualStyleBackColor = True
        GroupBox26.Controls.Add(Me.btnSaveConfigAsDrawings_UseFolder)
        GroupBox26.Controls.Add(Me.txtSaveConfigAsDrawings_UseFolder)
        GroupBox26.Controls.Add(Me.radSaveConfigAsDrawings_UseInitialSWFileLoc)
        GroupBox26.Controls.Add(Me.radSaveConfigAsDrawings_UseFolder)
        GroupBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox26.Location = New System.Drawing.Point(6, 57)
        GroupBox26.Name = "GroupBox26"
        GroupBox26.Size = New System.Drawing.Size(855, 60)
        GroupBox26.TabIndex = 36
        GroupBox26.TabStop = False
        GroupBox26.Text = "New file location:"
        btnSaveConfigAsDrawings_UseFolder.Location = New System.Drawing.Point(733, 31)
        btnSaveConfigAsDrawings_UseFolder.Name = "btnSaveConfigAsDrawings_UseFolder"
        btnSaveConfigAsDrawings_UseFolder.Size = New System.Drawing.Size(108, 23)
        btnSaveConfigAsDrawings_UseFolder.TabIndex = 21
        btnSaveConfigAsDrawings_UseFolder.Text = "Select folder"
        btnSaveConfigAsDrawings_UseFolder.UseVisualStyleBackColor = True
        txtSaveConfigAsDrawings_UseFolder.Location = New System.Drawing.Point(91, 34)
        txtSaveConfigAsDrawings_UseFolder.Name = "txtSaveConfigAsDrawings_UseFolder"
        txtSaveConfigAsDrawings_UseFolder.Size = New System.Drawing.Size(638, 20)
        txtSaveConfigAsDrawings_UseFolder.TabIndex = 23
        radSaveConfigAsDrawings_UseInitialSWFileLoc.AutoSize = True
        radSaveConfigAsDrawings_UseInitialSWFileLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radSaveConfigAsDrawings_UseInitialSWFileLoc.Location = New System.Drawing.Point(11, 16)
        radSaveConfigAsDrawings_UseInitialSWFileLoc.Name = "radSaveConfigAsDrawings_UseInitialSWFileLoc"
        radSaveConfigAsDrawings_UseInitialSWFileLoc.Size = New System.Drawing.Size(183, 17)
        radSaveConfigAsDrawings_UseInitialSWFileLoc.TabIndex = 21
        radSaveConfigAsDrawings_UseInitialSWFileLoc.Text = "Use initial SolidWorks file location"
        radSaveConfigAsDrawings_UseInitialSWFileLoc.UseVisualStyleBackColor = True
        radSaveConfigAsDrawings_UseFolder.AutoSize = True
        radSaveConfigAsDrawings_UseFolder.Checked = True
        radSaveConfigAsDrawings_UseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radSaveConfigAsDrawings_UseFolder.Location = New System.Drawing.Point(11, 36)
        radSaveConfigAsDrawings_UseFolder.Name = "radSaveConfigAsDrawings_UseFolder"
        radSaveConfigAsDrawings_UseFolder.Size = New System.Drawing.Size(76, 17)
        radSaveConfigAsDrawings_UseFolder.TabIndex = 22
        radSaveConfigAsDrawings_UseFolder.TabStop = True
        radSaveConfigAsDrawings_UseFolder.Text = "Use folder:"
        radSaveConfigAsDrawings_UseFolder.UseVisualStyleBackColor = True
        GroupBox27.Controls.Add(Me.Label27)
        GroupBox27.Controls.Add(Me.chkSaveConfigAsDrawings_PrefixWithFileName)
        GroupBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox27.Location = New System.Drawing.Point(6, 122)
        GroupBox27.Name = "GroupBox27"
        GroupBox27.Size = New System.Drawing.Size(855, 75)
        GroupBox27.TabIndex = 35
        GroupBox27.TabStop = False
        GroupBox27.Text = "Note:"
        Label27.AutoSize = True
        Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label27.Location = New System.Drawing.Point(6, 18)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(636, 52)
        Label27.TabIndex = 37
        Label27.Text = resources.GetString("Label27.Text")
        chkSaveConfigAsDrawings_PrefixWithFileName.AutoSize = True
        chkSaveConfigAsDrawings_PrefixWithFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkSaveConfigAsDrawings_PrefixWithFileName.Location = New System.Drawing.Point(692, 30)
        chkSaveConfigAsDrawings_PrefixWithFileName.Name = "chkSaveConfigAsDrawings_PrefixWithFileName"
        chkSaveConfigAsDrawings_PrefixWithFileName.Size = New System.Drawing.Size(155, 17)
        chkSaveConfigAsDrawings_PrefixWithFileName.TabIndex = 29
        chkSaveConfigAsDrawings_PrefixWithFileName.Text = "Prefix with original file name"
        chkSaveConfigAsDrawings_PrefixWithFileName.UseVisualStyleBackColor = True
        Label26.AutoSize = True
        Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.Location = New System.Drawing.Point(7, 6)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(195, 13)
        Label26.TabIndex = 34
        Label26.Text = "Save Configurations As Drawings"
        TabPage13.Controls.Add(Me.GroupBox23)
        TabPage13.Controls.Add(Me.GroupBox22)
        TabPage13.Controls.Add(Me.GroupBox21)
        TabPage13.Controls.Add(Me.GroupBox20)
        TabPage13.Controls.Add(Me.Label10)
        TabPage13.Location = New System.Drawing.Point(4, 22)
        TabPage13.Name = "TabPage13"
        TabPage13.Padding = New System.Windows.Forms.Padding(3)
        TabPage13.Size = New System.Drawing.Size(867, 200)
        TabPage13.TabIndex = 5
        TabPage13.Text = "View"
        TabPage13.UseVisualStyleBackColor = True
        GroupBox23.Controls.Add(Me.Label29)
        GroupBox23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox23.Location = New System.Drawing.Point(6, 137)
        GroupBox23.Name = "GroupBox23"
        GroupBox23.Size = New System.Drawing.Size(855, 60)
        GroupBox23.TabIndex = 38
        GroupBox23.TabStop = False
        GroupBox23.Text = "Naming Rules:"
        Label29.AutoSize = True
        Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.Location = New System.Drawing.Point(6, 28)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(615, 13)
        Label29.TabIndex = 23
        Label29.Text = "The file created from each view will take the name of the original file with the " & _
            "suffix of the view name separated by an underscore."
        GroupBox22.Controls.Add(Me.chkIso)
        GroupBox22.Controls.Add(Me.chkBack)
        GroupBox22.Controls.Add(Me.chkRight)
        GroupBox22.Controls.Add(Me.chkLeft)
        GroupBox22.Controls.Add(Me.chkBottom)
        GroupBox22.Controls.Add(Me.chkTop)
        GroupBox22.Controls.Add(Me.chkFront)
        GroupBox22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox22.Location = New System.Drawing.Point(217, 12)
        GroupBox22.Name = "GroupBox22"
        GroupBox22.Size = New System.Drawing.Size(465, 52)
        GroupBox22.TabIndex = 37
        GroupBox22.TabStop = False
        GroupBox22.Text = "View"
        chkIso.AutoSize = True
        chkIso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkIso.Location = New System.Drawing.Point(8, 22)
        chkIso.Name = "chkIso"
        chkIso.Size = New System.Drawing.Size(40, 17)
        chkIso.TabIndex = 35
        chkIso.Text = "Iso"
        chkIso.UseVisualStyleBackColor = True
        chkBack.AutoSize = True
        chkBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkBack.Location = New System.Drawing.Point(406, 22)
        chkBack.Name = "chkBack"
        chkBack.Size = New System.Drawing.Size(51, 17)
        chkBack.TabIndex = 36
        chkBack.Text = "Back"
        chkBack.UseVisualStyleBackColor = True
        chkRight.AutoSize = True
        chkRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRight.Location = New System.Drawing.Point(336, 22)
        chkRight.Name = "chkRight"
        chkRight.Size = New System.Drawing.Size(51, 17)
        chkRight.TabIndex = 36
        chkRight.Text = "Right"
        chkRight.UseVisualStyleBackColor = True
        chkLeft.AutoSize = True
        chkLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkLeft.Location = New System.Drawing.Point(267, 22)
        chkLeft.Name = "chkLeft"
        chkLeft.Size = New System.Drawing.Size(44, 17)
        chkLeft.TabIndex = 36
        chkLeft.Text = "Left"
        chkLeft.UseVisualStyleBackColor = True
        chkBottom.AutoSize = True
        chkBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkBottom.Location = New System.Drawing.Point(194, 22)
        chkBottom.Name = "chkBottom"
        chkBottom.Size = New System.Drawing.Size(59, 17)
        chkBottom.TabIndex = 36
        chkBottom.Text = "Bottom"
        chkBottom.UseVisualStyleBackColor = True
        chkTop.AutoSize = True
        chkTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkTop.Location = New System.Drawing.Point(127, 22)
        chkTop.Name = "chkTop"
        chkTop.Size = New System.Drawing.Size(45, 17)
        chkTop.TabIndex = 36
        chkTop.Text = "Top"
        chkTop.UseVisualStyleBackColor = True
        chkFront.AutoSize = True
        chkFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkFront.Location = New System.Drawing.Point(64, 22)
        chkFront.Name = "chkFront"
        chkFront.Size = New System.Drawing.Size(50, 17)
        chkFront.TabIndex = 36
        chkFront.Text = "Front"
        chkFront.UseVisualStyleBackColor = True
        GroupBox21.Controls.Add(Me.chkView_JPEG)
        GroupBox21.Controls.Add(Me.chkView_TIF)
        GroupBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox21.Location = New System.Drawing.Point(692, 12)
        GroupBox21.Name = "GroupBox21"
        GroupBox21.Size = New System.Drawing.Size(169, 52)
        GroupBox21.TabIndex = 37
        GroupBox21.TabStop = False
        GroupBox21.Text = "Image File Type"
        chkView_JPEG.AutoSize = True
        chkView_JPEG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkView_JPEG.Location = New System.Drawing.Point(6, 22)
        chkView_JPEG.Name = "chkView_JPEG"
        chkView_JPEG.Size = New System.Drawing.Size(83, 17)
        chkView_JPEG.TabIndex = 35
        chkView_JPEG.Text = "JPEG (*.jpg)"
        chkView_JPEG.UseVisualStyleBackColor = True
        chkView_TIF.AutoSize = True
        chkView_TIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkView_TIF.Location = New System.Drawing.Point(105, 22)
        chkView_TIF.Name = "chkView_TIF"
        chkView_TIF.Size = New System.Drawing.Size(62, 17)
        chkView_TIF.TabIndex = 36
        chkView_TIF.Text = "Tif (*.tif)"
        chkView_TIF.UseVisualStyleBackColor = True
        GroupBox20.Controls.Add(Me.btnView_UseFolder)
        GroupBox20.Controls.Add(Me.txtView_UseFolder)
        GroupBox20.Controls.Add(Me.radView_UseInitialSWFileLoc)
        GroupBox20.Controls.Add(Me.radView_UseFolder)
        GroupBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox20.Location = New System.Drawing.Point(6, 72)
        GroupBox20.Name = "GroupBox20"
        GroupBox20.Size = New System.Drawing.Size(855, 60)
        GroupBox20.TabIndex = 34
        GroupBox20.TabStop = False
        GroupBox20.Text = "New file location:"
        btnView_UseFolder.Location = New System.Drawing.Point(733, 31)
        btnView_UseFolder.Name = "btnView_UseFolder"
        btnView_UseFolder.Size = New System.Drawing.Size(108, 23)
        btnView_UseFolder.TabIndex = 21
        btnView_UseFolder.Text = "Select folder"
        btnView_UseFolder.UseVisualStyleBackColor = True
        txtView_UseFolder.Location = New System.Drawing.Point(91, 34)
        txtView_UseFolder.Name = "txtView_UseFolder"
        txtView_UseFolder.Size = New System.Drawing.Size(638, 20)
        txtView_UseFolder.TabIndex = 23
        radView_UseInitialSWFileLoc.AutoSize = True
        radView_UseInitialSWFileLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radView_UseInitialSWFileLoc.Location = New System.Drawing.Point(11, 16)
        radView_UseInitialSWFileLoc.Name = "radView_UseInitialSWFileLoc"
        radView_UseInitialSWFileLoc.Size = New System.Drawing.Size(183, 17)
        radView_UseInitialSWFileLoc.TabIndex = 21
        radView_UseInitialSWFileLoc.Text = "Use initial SolidWorks file location"
        radView_UseInitialSWFileLoc.UseVisualStyleBackColor = True
        radView_UseFolder.AutoSize = True
        radView_UseFolder.Checked = True
        radView_UseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        radView_UseFolder.Location = New System.Drawing.Point(11, 36)
        radView_UseFolder.Name = "radView_UseFolder"
        radView_UseFolder.Size = New System.Drawing.Size(76, 17)
        radView_UseFolder.TabIndex = 22
        radView_UseFolder.TabStop = True
        radView_UseFolder.Text = "Use folder:"
        radView_UseFolder.UseVisualStyleBackColor = True
        Label10.AutoSize = True
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(7, 6)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(144, 13)
        Label10.TabIndex = 31
        Label10.Text = "Save View to Image File"
        TabPage14.Controls.Add(Me.GroupBox6)
        TabPage14.Controls.Add(Me.chkListDependents_Traverseflag)
        TabPage14.Controls.Add(Me.Label12)
        TabPage14.Location = New System.Drawing.Point(4, 22)
        TabPage14.Name = "TabPage14"
        TabPage14.Padding = New System.Windows.Forms.Padding(3)
        TabPage14.Size = New System.Drawing.Size(867, 200)
        TabPage14.TabIndex = 6
        TabPage14.Text = "List Dependents"
        TabPage14.UseVisualStyleBackColor = True
        GroupBox6.Controls.Add(Me.Label15)
        GroupBox6.Controls.Add(Me.Label14)
        GroupBox6.Controls.Add(Me.Label13)
        GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox6.Location = New System.Drawing.Point(3, 112)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(855, 82)
        GroupBox6.TabIndex = 39
        GroupBox6.TabStop = False
        GroupBox6.Text = "Notes:"
        Label15.AutoSize = True
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(10, 58)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(777, 13)
        Label15.TabIndex = 33
        Label15.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
            "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Excel" & _
            "’ button."
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(10, 39)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(341, 13)
        Label14.TabIndex = 33
        Label14.Text = "Suppressed components are recognized and listed as a dependent file."
        Label13.AutoSize = True
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(10, 20)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(184, 13)
        Label13.TabIndex = 33
        Label13.Text = "This tool does not list Library features."
        chkListDependents_Traverseflag.AutoSize = True
        chkListDependents_Traverseflag.Location = New System.Drawing.Point(10, 29)
        chkListDependents_Traverseflag.Name = "chkListDependents_Traverseflag"
        chkListDependents_Traverseflag.Size = New System.Drawing.Size(205, 17)
        chkListDependents_Traverseflag.TabIndex = 34
        chkListDependents_Traverseflag.Text = "Traverse down into all dependent files"
        chkListDependents_Traverseflag.UseVisualStyleBackColor = True
        Label12.AutoSize = True
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(7, 6)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(162, 13)
        Label12.TabIndex = 32
        Label12.Text = "List all the Dependent Files"
        TabPage15.Controls.Add(Me.chkIncludeMassPropertiesOfHiddenBodies)
        TabPage15.Controls.Add(Me.Label19)
        TabPage15.Location = New System.Drawing.Point(4, 22)
        TabPage15.Name = "TabPage15"
        TabPage15.Padding = New System.Windows.Forms.Padding(3)
        TabPage15.Size = New System.Drawing.Size(867, 200)
        TabPage15.TabIndex = 7
        TabPage15.Text = "List Mass Properties"
        TabPage15.UseVisualStyleBackColor = True
        chkIncludeMassPropertiesOfHiddenBodies.AutoSize = True
        chkIncludeMassPropertiesOfHiddenBodies.Location = New System.Drawing.Point(10, 29)
        chkIncludeMassPropertiesOfHiddenBodies.Name = "chkIncludeMassPropertiesOfHiddenBodies"
        chkIncludeMassPropertiesOfHiddenBodies.Size = New System.Drawing.Size(225, 17)
        chkIncludeMassPropertiesOfHiddenBodies.TabIndex = 36
        chkIncludeMassPropertiesOfHiddenBodies.Text = "Include Mass Properties Of Hidden Bodies"
        chkIncludeMassPropertiesOfHiddenBodies.UseVisualStyleBackColor = True
        Label19.AutoSize = True
        Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.Location = New System.Drawing.Point(7, 6)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(314, 13)
        Label19.TabIndex = 35
        Label19.Text = "List Mass properties of visible and hidden components"

    End Sub

End Class
