Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabPage16.Controls.Add(Me.ListBoxTempBOM)
        Me.TabPage16.Controls.Add(Me.GroupBox24)
        Me.TabPage16.Controls.Add(Me.GroupBox8)
        Me.TabPage16.Controls.Add(Me.GroupBox25)
        Me.TabPage16.Controls.Add(Me.GroupBox7)
        Me.TabPage16.Controls.Add(Me.Label20)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(867, 200)
        Me.TabPage16.TabIndex = 8
        Me.TabPage16.Text = "Export BOM"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'ListBoxTempBOM
        '
        Me.ListBoxTempBOM.FormattingEnabled = True
        Me.ListBoxTempBOM.Location = New System.Drawing.Point(497, 11)
        Me.ListBoxTempBOM.MultiColumn = True
        Me.ListBoxTempBOM.Name = "ListBoxTempBOM"
        Me.ListBoxTempBOM.Size = New System.Drawing.Size(120, 95)
        Me.ListBoxTempBOM.TabIndex = 42
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.chkBOM_Generic_Part_Number)
        Me.GroupBox24.Controls.Add(Me.chkBOM_Hidden_Components)
        Me.GroupBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.Location = New System.Drawing.Point(159, 30)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(136, 60)
        Me.GroupBox24.TabIndex = 41
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Options:"
        '
        'chkBOM_Generic_Part_Number
        '
        Me.chkBOM_Generic_Part_Number.AutoSize = True
        Me.chkBOM_Generic_Part_Number.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBOM_Generic_Part_Number.Location = New System.Drawing.Point(10, 37)
        Me.chkBOM_Generic_Part_Number.Name = "chkBOM_Generic_Part_Number"
        Me.chkBOM_Generic_Part_Number.Size = New System.Drawing.Size(125, 17)
        Me.chkBOM_Generic_Part_Number.TabIndex = 30
        Me.chkBOM_Generic_Part_Number.Text = "Generic Part Number"
        Me.chkBOM_Generic_Part_Number.UseVisualStyleBackColor = True
        '
        'chkBOM_Hidden_Components
        '
        Me.chkBOM_Hidden_Components.AutoSize = True
        Me.chkBOM_Hidden_Components.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBOM_Hidden_Components.Location = New System.Drawing.Point(10, 17)
        Me.chkBOM_Hidden_Components.Name = "chkBOM_Hidden_Components"
        Me.chkBOM_Hidden_Components.Size = New System.Drawing.Size(122, 17)
        Me.chkBOM_Hidden_Components.TabIndex = 30
        Me.chkBOM_Hidden_Components.Text = "Hidden Components"
        Me.chkBOM_Hidden_Components.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.radBOM_CurrentConfiguration)
        Me.GroupBox8.Controls.Add(Me.radBOM_AllConfigurations)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(136, 60)
        Me.GroupBox8.TabIndex = 41
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Configurations:"
        '
        'radBOM_CurrentConfiguration
        '
        Me.radBOM_CurrentConfiguration.AutoSize = True
        Me.radBOM_CurrentConfiguration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radBOM_CurrentConfiguration.Location = New System.Drawing.Point(11, 16)
        Me.radBOM_CurrentConfiguration.Name = "radBOM_CurrentConfiguration"
        Me.radBOM_CurrentConfiguration.Size = New System.Drawing.Size(124, 17)
        Me.radBOM_CurrentConfiguration.TabIndex = 21
        Me.radBOM_CurrentConfiguration.Text = "Current Configuration"
        Me.radBOM_CurrentConfiguration.UseVisualStyleBackColor = True
        '
        'radBOM_AllConfigurations
        '
        Me.radBOM_AllConfigurations.AutoSize = True
        Me.radBOM_AllConfigurations.Checked = True
        Me.radBOM_AllConfigurations.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radBOM_AllConfigurations.Location = New System.Drawing.Point(11, 36)
        Me.radBOM_AllConfigurations.Name = "radBOM_AllConfigurations"
        Me.radBOM_AllConfigurations.Size = New System.Drawing.Size(106, 17)
        Me.radBOM_AllConfigurations.TabIndex = 22
        Me.radBOM_AllConfigurations.TabStop = True
        Me.radBOM_AllConfigurations.Text = "All Configurations"
        Me.radBOM_AllConfigurations.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label21)
        Me.GroupBox25.Controls.Add(Me.Label25)
        Me.GroupBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox25.Location = New System.Drawing.Point(652, 13)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(855, 82)
        Me.GroupBox25.TabIndex = 40
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Notes:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(10, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(777, 13)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
    "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
    "l’ button." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(10, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(397, 13)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "This does not insert BOM or otherwise modify the selected documents in the batch."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(855, 82)
        Me.GroupBox7.TabIndex = 40
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Notes:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(10, 39)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(777, 13)
        Me.Label23.TabIndex = 33
        Me.Label23.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
    "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
    "l’ button." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(10, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(369, 13)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = "This tool works on assemblies and drawings with table-based Bill of Materials."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(7, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(174, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "Generate BOM from Assembly"
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.radVisibility_DisplayVisibility)
        Me.TabPage18.Controls.Add(Me.radVisibility_MakeAllComponentsVisible)
        Me.TabPage18.Controls.Add(Me.GroupBox28)
        Me.TabPage18.Controls.Add(Me.Label30)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(867, 200)
        Me.TabPage18.TabIndex = 10
        Me.TabPage18.Text = "Visibility"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'radVisibility_DisplayVisibility
        '
        Me.radVisibility_DisplayVisibility.AutoSize = True
        Me.radVisibility_DisplayVisibility.Checked = True
        Me.radVisibility_DisplayVisibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radVisibility_DisplayVisibility.Location = New System.Drawing.Point(15, 58)
        Me.radVisibility_DisplayVisibility.Name = "radVisibility_DisplayVisibility"
        Me.radVisibility_DisplayVisibility.Size = New System.Drawing.Size(207, 17)
        Me.radVisibility_DisplayVisibility.TabIndex = 40
        Me.radVisibility_DisplayVisibility.TabStop = True
        Me.radVisibility_DisplayVisibility.Text = "Display Assembly Components Visibility"
        Me.radVisibility_DisplayVisibility.UseVisualStyleBackColor = True
        '
        'radVisibility_MakeAllComponentsVisible
        '
        Me.radVisibility_MakeAllComponentsVisible.AutoSize = True
        Me.radVisibility_MakeAllComponentsVisible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radVisibility_MakeAllComponentsVisible.Location = New System.Drawing.Point(15, 78)
        Me.radVisibility_MakeAllComponentsVisible.Name = "radVisibility_MakeAllComponentsVisible"
        Me.radVisibility_MakeAllComponentsVisible.Size = New System.Drawing.Size(208, 17)
        Me.radVisibility_MakeAllComponentsVisible.TabIndex = 41
        Me.radVisibility_MakeAllComponentsVisible.Text = "Make All Assembly Components Visible"
        Me.radVisibility_MakeAllComponentsVisible.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Label31)
        Me.GroupBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox28.Location = New System.Drawing.Point(6, 134)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(855, 60)
        Me.GroupBox28.TabIndex = 39
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Note:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(6, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(222, 26)
        Me.Label31.TabIndex = 23
        Me.Label31.Text = "Changes made to the files cannot be undone!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Make sure your fi" & _
    "les are backed up."
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(7, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(176, 13)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "Assembly Component Visibility"
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.GroupBox29)
        Me.TabPage19.Controls.Add(Me.Label32)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(867, 200)
        Me.TabPage19.TabIndex = 11
        Me.TabPage19.Text = "Notes"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Label34)
        Me.GroupBox29.Controls.Add(Me.Label35)
        Me.GroupBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox29.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(855, 82)
        Me.GroupBox29.TabIndex = 40
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Notes:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(10, 39)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(239, 13)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "The Excel file will display the complete text notes."
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(10, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(777, 13)
        Me.Label35.TabIndex = 33
        Me.Label35.Text = "Once the list is created, you can export it from the Results tab to Excel by sele" & _
    "cting the desired lines and pressing Ctrl + C or by pressing the ‘Export to Exce" & _
    "l’ button."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(7, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(110, 13)
        Me.Label32.TabIndex = 36
        Me.Label32.Text = "List drawing notes"
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.GroupBox34)
        Me.TabPage21.Controls.Add(Me.GroupBox30)
        Me.TabPage21.Controls.Add(Me.Label44)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(867, 200)
        Me.TabPage21.TabIndex = 13
        Me.TabPage21.Text = "Generate Assembly"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.btnGenerate_Assembly__Select_Source_ExcelFile)
        Me.GroupBox34.Controls.Add(Me.Label42)
        Me.GroupBox34.Controls.Add(Me.txtGenerate_Assembly__Select_Source_ExcelFile)
        Me.GroupBox34.Controls.Add(Me.Label47)
        Me.GroupBox34.Controls.Add(Me.txtGenerate_Assembly__SheetNumber)
        Me.GroupBox34.Controls.Add(Me.txtGenerate_Assembly__StartAtRow)
        Me.GroupBox34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox34.Location = New System.Drawing.Point(6, 22)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(478, 89)
        Me.GroupBox34.TabIndex = 43
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Use data from Excel file:"
        '
        'btnGenerate_Assembly__Select_Source_ExcelFile
        '
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.Location = New System.Drawing.Point(364, 17)
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.Name = "btnGenerate_Assembly__Select_Source_ExcelFile"
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.Size = New System.Drawing.Size(108, 23)
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.TabIndex = 20
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.Text = "Select Excel File"
        Me.btnGenerate_Assembly__Select_Source_ExcelFile.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(245, 42)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 13)
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "Start at Row:"
        '
        'txtGenerate_Assembly__Select_Source_ExcelFile
        '
        Me.txtGenerate_Assembly__Select_Source_ExcelFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGenerate_Assembly__Select_Source_ExcelFile.Location = New System.Drawing.Point(6, 19)
        Me.txtGenerate_Assembly__Select_Source_ExcelFile.Name = "txtGenerate_Assembly__Select_Source_ExcelFile"
        Me.txtGenerate_Assembly__Select_Source_ExcelFile.Size = New System.Drawing.Size(352, 20)
        Me.txtGenerate_Assembly__Select_Source_ExcelFile.TabIndex = 19
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(20, 42)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(78, 13)
        Me.Label47.TabIndex = 20
        Me.Label47.Text = "Sheet Number:"
        '
        'txtGenerate_Assembly__SheetNumber
        '
        Me.txtGenerate_Assembly__SheetNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGenerate_Assembly__SheetNumber.Location = New System.Drawing.Point(46, 60)
        Me.txtGenerate_Assembly__SheetNumber.Name = "txtGenerate_Assembly__SheetNumber"
        Me.txtGenerate_Assembly__SheetNumber.Size = New System.Drawing.Size(27, 20)
        Me.txtGenerate_Assembly__SheetNumber.TabIndex = 19
        Me.txtGenerate_Assembly__SheetNumber.Text = "1"
        '
        'txtGenerate_Assembly__StartAtRow
        '
        Me.txtGenerate_Assembly__StartAtRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGenerate_Assembly__StartAtRow.Location = New System.Drawing.Point(262, 60)
        Me.txtGenerate_Assembly__StartAtRow.Name = "txtGenerate_Assembly__StartAtRow"
        Me.txtGenerate_Assembly__StartAtRow.Size = New System.Drawing.Size(27, 20)
        Me.txtGenerate_Assembly__StartAtRow.TabIndex = 19
        Me.txtGenerate_Assembly__StartAtRow.Text = "1"
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Label43)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(478, 82)
        Me.GroupBox30.TabIndex = 42
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Notes:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(10, 20)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(203, 13)
        Me.Label43.TabIndex = 33
        Me.Label43.Text = "This tool works on Active Document only."
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(7, 6)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(226, 13)
        Me.Label44.TabIndex = 41
        Me.Label44.Text = "Generate assembly based on Excel file"
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.lblBarCodes_Error)
        Me.TabPage22.Controls.Add(Me.picBarCodes)
        Me.TabPage22.Controls.Add(Me.Label51)
        Me.TabPage22.Controls.Add(Me.txtBarCodes_Text_to_encode)
        Me.TabPage22.Controls.Add(Me.BarCodes_CopyToClipboard)
        Me.TabPage22.Controls.Add(Me.Label50)
        Me.TabPage22.Controls.Add(Me.cboBarCodes_Type)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(867, 200)
        Me.TabPage22.TabIndex = 14
        Me.TabPage22.Text = "BarCodes"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'lblBarCodes_Error
        '
        Me.lblBarCodes_Error.AutoSize = True
        Me.lblBarCodes_Error.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarCodes_Error.ForeColor = System.Drawing.Color.Red
        Me.lblBarCodes_Error.Location = New System.Drawing.Point(269, 41)
        Me.lblBarCodes_Error.Name = "lblBarCodes_Error"
        Me.lblBarCodes_Error.Size = New System.Drawing.Size(11, 13)
        Me.lblBarCodes_Error.TabIndex = 33
        Me.lblBarCodes_Error.Text = "-"
        '
        'picBarCodes
        '
        Me.picBarCodes.Location = New System.Drawing.Point(83, 65)
        Me.picBarCodes.Name = "picBarCodes"
        Me.picBarCodes.Size = New System.Drawing.Size(153, 96)
        Me.picBarCodes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBarCodes.TabIndex = 32
        Me.picBarCodes.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(14, 41)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 13)
        Me.Label51.TabIndex = 31
        Me.Label51.Text = "Barcode Type:"
        '
        'txtBarCodes_Text_to_encode
        '
        Me.txtBarCodes_Text_to_encode.Location = New System.Drawing.Point(98, 11)
        Me.txtBarCodes_Text_to_encode.Name = "txtBarCodes_Text_to_encode"
        Me.txtBarCodes_Text_to_encode.Size = New System.Drawing.Size(755, 20)
        Me.txtBarCodes_Text_to_encode.TabIndex = 30
        '
        'BarCodes_CopyToClipboard
        '
        Me.BarCodes_CopyToClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarCodes_CopyToClipboard.Location = New System.Drawing.Point(98, 167)
        Me.BarCodes_CopyToClipboard.Name = "BarCodes_CopyToClipboard"
        Me.BarCodes_CopyToClipboard.Size = New System.Drawing.Size(121, 23)
        Me.BarCodes_CopyToClipboard.TabIndex = 29
        Me.BarCodes_CopyToClipboard.Text = "Copy To Clipboard"
        Me.BarCodes_CopyToClipboard.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 14)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(82, 13)
        Me.Label50.TabIndex = 28
        Me.Label50.Text = "Text to encode:"
        '
        'cboBarCodes_Type
        '
        Me.cboBarCodes_Type.FormattingEnabled = True
        Me.cboBarCodes_Type.Location = New System.Drawing.Point(98, 38)
        Me.cboBarCodes_Type.Name = "cboBarCodes_Type"
        Me.cboBarCodes_Type.Size = New System.Drawing.Size(121, 21)
        Me.cboBarCodes_Type.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(333, 65)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(29, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(430, 65)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = resources.GetString("Label18.Text")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(29, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 18)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "2"
        '
        'lblHide1
        '
        Me.lblHide1.AutoSize = True
        Me.lblHide1.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide1.Location = New System.Drawing.Point(29, 92)
        Me.lblHide1.Name = "lblHide1"
        Me.lblHide1.Size = New System.Drawing.Size(430, 31)
        Me.lblHide1.TabIndex = 1
        Me.lblHide1.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblHide1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(-452, 348)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(465, 126)
        Me.TableLayoutPanel1.TabIndex = 28
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(14, 59)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(29, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(382, 39)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Select Drawing Orientation, Scale, Number of Copies and Print Sheet Options if ne" & _
    "cessary." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Finally, click the Start Batch button to start the batch."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(29, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 18)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "3"
        '
        'lblHide3
        '
        Me.lblHide3.AutoSize = True
        Me.lblHide3.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide3.Location = New System.Drawing.Point(29, 66)
        Me.lblHide3.Name = "lblHide3"
        Me.lblHide3.Size = New System.Drawing.Size(430, 27)
        Me.lblHide3.TabIndex = 1
        Me.lblHide3.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblHide3, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox3, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(-452, 550)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(465, 96)
        Me.TableLayoutPanel3.TabIndex = 30
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 27)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(14, 33)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 34
        Me.PictureBox3.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.MintCream
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblHide2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(-452, 91)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(465, 162)
        Me.TableLayoutPanel2.TabIndex = 29
        '
        'lblHide2
        '
        Me.lblHide2.AutoSize = True
        Me.lblHide2.BackColor = System.Drawing.Color.DarkOrange
        Me.lblHide2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHide2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHide2.Location = New System.Drawing.Point(29, 131)
        Me.lblHide2.Name = "lblHide2"
        Me.lblHide2.Size = New System.Drawing.Size(430, 28)
        Me.lblHide2.TabIndex = 1
        Me.lblHide2.Text = "Click here to hide these instructions; click again to re-display."
        Me.lblHide2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(29, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(425, 104)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 59)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(14, 33)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 34
        Me.PictureBox2.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 655)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(899, 22)
        Me.StatusStrip1.TabIndex = 33
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel1.Text = "-"
        '
        'tabFilesSelection_BatchResults
        '
        Me.tabFilesSelection_BatchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabFilesSelection_BatchResults.Controls.Add(Me.TabPage9)
        Me.tabFilesSelection_BatchResults.Controls.Add(Me.TabPage10)
        Me.tabFilesSelection_BatchResults.Location = New System.Drawing.Point(12, 12)
        Me.tabFilesSelection_BatchResults.Name = "tabFilesSelection_BatchResults"
        Me.tabFilesSelection_BatchResults.SelectedIndex = 0
        Me.tabFilesSelection_BatchResults.Size = New System.Drawing.Size(875, 295)
        Me.tabFilesSelection_BatchResults.TabIndex = 36
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.tabFileSelection)
    End Sub

End Class
