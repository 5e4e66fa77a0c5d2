''' <summary>
''' The jobs that need no CAD host: Help button, BarCodes tab, Options dialog, Log button,
''' Register button and the library's pick list.
''' </summary>
Public Module NoHostStart

    Public Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
End Module

<TestFixture>
Public Class HelpAndVersionTests

    Private m_sDir As String

    <SetUp>
    Public Sub MakeFolder()
        m_sDir = Path.Combine(Path.GetTempPath, "NoHostTests_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_sDir)
    End Sub

    <TearDown>
    Public Sub RemoveFolder()
        Directory.Delete(m_sDir, True)
    End Sub

    ''' <summary>Writes the version file "Setup.xml" and returns its path without extension.</summary>
    Private Function WriteVersionFile(ByVal sVersion As String) As String
        File.WriteAllText(Path.Combine(m_sDir, "Setup.xml"), "<XML_DIZ_INFO><Program_Info><Program_Version>" & sVersion &
                          "</Program_Version><Program_Change_Info>Faster zip</Program_Change_Info></Program_Info></XML_DIZ_INFO>")
        Return Path.Combine(m_sDir, "Setup")
    End Function

    ''' <summary>The build's major.minor as the control reads it.</summary>
    Private Function ThisVersion() As String
        Dim v As Version = New ApplicationServices.ApplicationBase().Info.Version
        Return v.Major & "." & v.Minor
    End Function

    Private Function TipOf(ByVal hv As Base.HelpAndVersion) As String
        Dim tt As ToolTip = CType(hv.GetType.GetProperty("ToolTip1", Hidden).GetValue(hv), ToolTip)
        Return tt.GetToolTip(hv.Controls(0))
    End Function

    ''' <summary>The gradient starts (top row) at the given colour and fades to white.</summary>
    Private Sub AssertTopColour(ByVal oColor As Color, ByVal btn As Control)
        Dim c As Color = CType(btn.BackgroundImage, Bitmap).GetPixel(0, 0)
        Assert.Less(Math.Abs(CInt(c.R) - oColor.R) + Math.Abs(CInt(c.G) - oColor.G) + Math.Abs(CInt(c.B) - oColor.B), 20)
    End Sub

    <Test>
    Public Sub Check_NewerVersion_FlagsTheButton()
        Dim hv As New Base.HelpAndVersion
        hv.Check(WriteVersionFile("99.0"))
        Dim btn As Control = hv.Controls(0)
        Assert.AreEqual("New version available", btn.Text)
        AssertTopColour(Color.OrangeRed, btn)
        StringAssert.StartsWith("A new version is available: 99.0" & Environment.NewLine & "What's new? " & Environment.NewLine & "Faster zip", TipOf(hv))
    End Sub

    <Test>
    Public Sub Check_SameVersion_SaysLatest()
        Dim hv As New Base.HelpAndVersion
        hv.Check(WriteVersionFile(ThisVersion))
        Dim btn As Control = hv.Controls(0)
        Assert.AreEqual("Help", btn.Text)
        AssertTopColour(Color.FromKnownColor(KnownColor.ScrollBar), btn)
        StringAssert.StartsWith("This is the latest version available: " & ThisVersion(), TipOf(hv))
    End Sub

    <Test>
    Public Sub Check_FileOutOfReach_SaysCheckFailed()
        Dim hv As New Base.HelpAndVersion
        hv.Check(Path.Combine(m_sDir, "Missing"))
        Dim btn As Control = hv.Controls(0)
        Assert.AreEqual("Help", btn.Text)
        Assert.IsNull(btn.BackgroundImage)
        StringAssert.StartsWith("The program could not check if this is the latest version.", TipOf(hv))
    End Sub

End Class

''' <summary>
''' The library example of the README, run once: a pick list shown from a DataTable, the
''' double-clicked row read back from Tag, and a UserDGV grid of its own.
''' </summary>
<TestFixture>
Public Class LibraryExampleTests

    <Test>
    Public Sub SelectItem_DoubleClickedRow_IsReadBackFromTag()
        Dim dt As New DataTable
        dt.Columns.Add("Part")
        dt.Columns.Add("Material")
        dt.Rows.Add("Bracket.SLDPRT", "Steel")
        dt.Rows.Add("Cover.SLDPRT", "Aluminium")

        Dim frm As New Base.frmSelectItem(dt, "Double click a part.")
        ' The user's double clicks, as the grid gets them, once the dialog shows: on the header row
        ' (nothing is returned), then on the second row.
        Dim bHeaderReturnedNothing As Boolean
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 tmr.Stop()
                                 Dim grid As DataGridView = frm.Controls.OfType(Of Base.UserDGV).First.DataGridView1
                                 Dim oDoubleClick As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnMouseDoubleClick", Hidden)
                                 For Each iRow As Integer In {-1, 1}
                                     Dim rc As Rectangle = grid.GetCellDisplayRectangle(0, iRow, False)
                                     oDoubleClick.Invoke(grid, New Object() {New MouseEventArgs(MouseButtons.Left, 2, rc.X + 5, rc.Y + 5, 0)})
                                     If iRow = -1 Then bHeaderReturnedNothing = frm.Visible AndAlso frm.Tag Is Nothing
                                 Next
                                 frm.Hide()
                             End Sub
        tmr.Start()
        frm.ShowDialog()
        Assert.IsTrue(bHeaderReturnedNothing)
        Dim r As DataGridViewRow = CType(frm.Tag, DataGridViewRow)
        Assert.AreEqual("Cover.SLDPRT", r.Cells("Part").Value)
        Assert.AreEqual("Aluminium", r.Cells("Material").Value)
        frm.Dispose()

        ' A UserDGV of one's own: its label counts the rows and the selection.
        Dim f As New Form
        Dim dgv As New Base.UserDGV With {.Dock = DockStyle.Fill}
        f.Controls.Add(dgv)
        dgv.DataGridView1.AllowUserToAddRows = False
        dgv.DataGridView1.Columns.Add("Path", "Path and File Name")
        dgv.DataGridView1.Rows.Add("C:\Parts\Bracket.SLDPRT")
        dgv.DataGridView1.Rows.Add("C:\Parts\Cover.SLDPRT")
        f.Show()
        dgv.DataGridView1.Rows(1).Selected = True
        Assert.AreEqual("Total: 2, Selected: 1", dgv.Label1.Text)
        f.Close()
    End Sub

End Class

''' <summary>
''' The BarCodes tab of the main window, started through the program's own start code.
''' </summary>
<TestFixture>
Public Class BarCodesTests

    Private m_f As BatchPrintSW.Form1

    <OneTimeSetUp>
    Public Sub Open()
        m_f = OpenMainForm()
    End Sub

    <OneTimeTearDown>
    Public Sub Close()
        CloseMainForm(m_f)
    End Sub

    ''' <summary>Opens the BarCodes tab, as the user's click on it does.</summary>
    Private Sub ShowBarCodesTab()
        m_f.tabAction.SelectedTab = m_f.tabAction.TabPages.Cast(Of TabPage).First(Function(p) p.Text = "BarCodes")
    End Sub

    ''' <summary>The tab's first visit after a start that restored no type: the list unbound, its
    ''' text empty, then the tab opened.</summary>
    Private Sub ShowBarCodesTabFirstTime()
        m_f.cboBarCodes_Type.DataSource = Nothing
        m_f.cboBarCodes_Type.Text = ""
        m_f.tabAction.SelectedIndex = 0
        ShowBarCodesTab()
    End Sub

    ''' <summary>Picks a type as the list gets a user's pick: dropped down, the mouse released on
    ''' the item (Mono's drop-down list).</summary>
    Private Sub PickType(ByVal sType As String)
        Dim cbo As ComboBox = m_f.cboBarCodes_Type
        cbo.DroppedDown = True
        Dim oList As Control = CType(GetType(ComboBox).GetField("listbox_ctrl", Hidden).GetValue(cbo), Control)
        Dim rc As Rectangle = CType(oList.GetType.GetMethod("GetItemDisplayRectangle", Hidden).Invoke(oList, New Object() {cbo.FindStringExact(sType), 0}), Rectangle)
        GetType(Control).GetMethod("OnMouseUp", Hidden).Invoke(oList, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rc.X + 2, rc.Y + rc.Height \ 2, 0)})
    End Sub

    <Test>
    Public Sub TypedText_IsDrawnAsTheChosenBarcode()
        ShowBarCodesTab()
        Assert.AreEqual({"Code 39", "Code 128", "PDF 417", "QR code"}, m_f.cboBarCodes_Type.Items.Cast(Of DataRowView).Select(Function(r) r("User_Code").ToString).ToArray)
        m_f.txtBarCodes_Text_to_encode.Text = "Batch-42"
        PickType("PDF 417")
        Dim oResult As ZXing.Result = New ZXing.BarcodeReader().Decode(CType(m_f.picBarCodes.Image, Bitmap))
        Assert.AreEqual("Batch-42", oResult.Text)
        Assert.AreEqual(ZXing.BarcodeFormat.PDF_417, oResult.BarcodeFormat)

        Clipboard.Clear()
        m_f.BarCodes_CopyToClipboard.PerformClick()
        Assert.IsTrue(Clipboard.ContainsImage)
    End Sub

    ''' <summary>Code 39 as the first pick draws the text typed before; text it cannot encode
    ''' shows the library's message.</summary>
    <Test>
    Public Sub TextTheTypeCannotEncode_ShowsTheLibraryMessage()
        ShowBarCodesTabFirstTime()
        m_f.txtBarCodes_Text_to_encode.Text = "ABC"
        PickType("Code 39")
        Assert.IsNotNull(m_f.picBarCodes.Image)
        m_f.txtBarCodes_Text_to_encode.Text = "Ω"
        Assert.AreEqual("Requested content contains a non-encodable character: 'Ω'", m_f.lblBarCodes_Error.Text)
        Assert.IsNull(m_f.picBarCodes.Image)
    End Sub

    <Test>
    Public Sub NoTypeChosen_AsksForOne()
        ShowBarCodesTabFirstTime()
        m_f.txtBarCodes_Text_to_encode.Text = "ABC"
        Assert.AreEqual("Please select a barcode type.", m_f.lblBarCodes_Error.Text)
    End Sub

End Class

''' <summary>
''' The Options dialog, run by the main window's own (hidden) Options button handler.
''' </summary>
<TestFixture>
Public Class OptionsTests

    <Test>
    Public Sub OptionsDialog_HandsPathAndCountBackAndSettingsKeepThem()
        Dim f As BatchPrintSW.Form1 = OpenMainForm()
        ' The settings of the runs before are put back at the end, so no later run restarts the host.
        Dim sSettings As String = Base.clsMainFormSettings.SettingsFileName(f)
        Dim abSettings As Byte() = If(File.Exists(sSettings), File.ReadAllBytes(sSettings), Nothing)
        Try
            Dim sExe As String = Path.Combine(Path.GetTempPath, "NoHostTests_SLDWORKS.exe")
            File.WriteAllText(sExe, "")
            f.txtSWPath.Text = "/old/SLDWORKS.exe"
            f.txtFileCountBeforeRestartSW.Text = "5"
            Assert.IsFalse(f.btnOptions.Visible)

            ' The user: sees both values, types 3, picks the file with Select File, then OK.
            Dim sShown As String = ""
            Dim tmr As New Timer With {.Interval = 300}
            AddHandler tmr.Tick, Sub()
                                     Dim frm As BatchPrintSW.frmOptions = Application.OpenForms.OfType(Of BatchPrintSW.frmOptions).FirstOrDefault
                                     If frm Is Nothing Then Return
                                     If sShown = "" Then
                                         sShown = frm.txtSWPath.Text & "|" & frm.txtFileCountBeforeRestartSW.Text
                                         frm.txtFileCountBeforeRestartSW.Text = "3"
                                         frm.BeginInvoke(New MethodInvoker(AddressOf frm.btnSelectSW.PerformClick))
                                     ElseIf frm.txtSWPath.Text <> sExe Then
                                         ' Mono's file dialog: the file name typed in its box, then Open.
                                         Dim cbo As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(frm.OpenFileDialog1), ComboBox)
                                         If Not cbo.Visible Then Return
                                         cbo.Text = sExe
                                         CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(frm.OpenFileDialog1), Button).PerformClick()
                                     Else
                                         tmr.Stop()
                                         frm.btnOK.PerformClick()
                                     End If
                                 End Sub
            tmr.Start()
            GetType(BatchPrintSW.Form1).GetMethod("btnOptions_Click", Hidden).Invoke(f, {Nothing, EventArgs.Empty})

            Assert.AreEqual("/old/SLDWORKS.exe|5", sShown)
            Assert.AreEqual(sExe, f.txtSWPath.Text)
            Assert.AreEqual("3", f.txtFileCountBeforeRestartSW.Text)
            CloseMainForm(f)
            ' The next run's main window starts with them.
            Using f2 As New BatchPrintSW.Form1
                Assert.AreEqual(sExe, f2.txtSWPath.Text)
                Assert.AreEqual("3", f2.txtFileCountBeforeRestartSW.Text)
            End Using
        Finally
            If abSettings Is Nothing Then File.Delete(sSettings) Else File.WriteAllBytes(sSettings, abSettings)
        End Try
    End Sub

End Class

''' <summary>
''' The Log and Register buttons of the main window.
''' </summary>
<TestFixture>
Public Class LogAndRegisterTests

    <Test>
    Public Sub LogButton_ShowsThisRunsLines()
        ' Mono's text box takes minutes over the long log every test run shares: the lines of the
        ' runs before are set aside meanwhile and put back in front of this run's lines.
        Dim sLog As String = Base.clsLogToFile.LogFileName
        Dim sBefore As String = If(File.Exists(sLog), File.ReadAllText(sLog), "")
        File.Delete(sLog)
        Try
            Dim f As BatchPrintSW.Form1 = OpenMainForm()
            CType(f.LogButton1.Controls(0), Button).PerformClick()
            ' No program opens a text file here, so the log shows in a window of its own.
            Dim frm As Form = Application.OpenForms.Cast(Of Form).First(Function(o) o.Text = sLog)
            StringAssert.Contains(vbTab & "Initialization" & vbTab, frm.Controls(0).Text)
            frm.Close()
            CloseMainForm(f)
        Finally
            File.WriteAllText(sLog, sBefore & File.ReadAllText(sLog))
        End Try
    End Sub

    <Test>
    Public Sub WrongKey_IsRefusedAndTheProgramStaysUnregistered()
        Dim f As BatchPrintSW.Form1 = OpenMainForm()
        Assert.IsFalse(BatchPrintSW.t.ein())
        Assert.IsTrue(f.btnr.Visible)

        ' The user types a wrong key, clicks Register, reads the answer and closes the dialog.
        Dim sMessage As String = ""
        Dim tmr As New Timer With {.Interval = 300}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As BatchPrintSW.tfr = Application.OpenForms.OfType(Of BatchPrintSW.tfr).FirstOrDefault
                                 If frm Is Nothing Then Return
                                 tmr.Stop()
                                 frm.txtKey.Text = "0123456789ABCDEF"
                                 frm.btnRegister.PerformClick()
                                 sMessage = frm.lblMessage.Text
                                 frm.btnClose.PerformClick()
                             End Sub
        tmr.Start()
        f.btnr.PerformClick()

        Assert.AreEqual("Wrong key: not registered.", sMessage)
        Assert.IsFalse(BatchPrintSW.t.ein())
        Assert.IsTrue(f.btnr.Visible)
        CloseMainForm(f)
    End Sub

End Class
