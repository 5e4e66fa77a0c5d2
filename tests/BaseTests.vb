Imports System.Reflection
Imports Base

''' <summary>
''' Helpers of the Base tests: the user's application data folder (where the log and the settings
''' files live) is pointed at a temporary folder for the length of each test, and protected
''' handlers are raised the way the controls' own events raise them.
''' </summary>
Public MustInherit Class BaseTestFixture

    ''' <summary>
    ''' The variable's value from before the test; Nothing when it was unset, and setting it back to
    ''' Nothing in the teardown removes the variable again.
    ''' </summary>
    Private m_sOldConfigHome As String
    ''' <summary>
    ''' A new folder for each test, named by a GUID in "N" form (32 hex digits), so no two tests
    ''' share log or settings files; the teardown deletes it with everything in it.
    ''' </summary>
    Protected m_sTempFolder As String

    <SetUp>
    Public Sub PointAppDataAway()
        m_sOldConfigHome = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        m_sTempFolder = Path.Combine(Path.GetTempPath, "BaseTests_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(m_sTempFolder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", m_sTempFolder)
        ' Fails the test before anything is written when the log path does not follow the
        ' variable, so a test never writes into the user's real application data.
        Assert.That(clsLogToFile.LogFileName, Does.StartWith(m_sTempFolder))
    End Sub

    <TearDown>
    Public Sub RestoreAppData()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", m_sOldConfigHome)
        Directory.Delete(m_sTempFolder, True)
    End Sub

    ''' <summary>
    ''' The On... methods of Control are protected, so they are found by reflection on Control
    ''' itself; Invoke dispatches virtually, so the grid's own override runs and the handlers the
    ''' control subscribed fire without a real mouse or drag.
    ''' </summary>
    Protected Shared Sub RaiseOn(ByVal ctl As Control, ByVal sOnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(sOnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {e})
    End Sub

End Class

<TestFixture>
Public Class UserDGVTests
    Inherits BaseTestFixture

    Private m_frm As Form
    Private m_dgv As UserDGV

    ''' <summary>
    ''' NUnit runs the base fixture's SetUp first, so the grid is built after the application data
    ''' folder was moved.
    ''' </summary>
    <SetUp>
    Public Sub OpenGrid()
        m_frm = New Form With {.Size = New Size(400, 300)}
        m_dgv = New UserDGV With {.Dock = DockStyle.Fill}
        m_frm.Controls.Add(m_dgv)
        m_dgv.DataGridView1.Columns.Add("Path", "Path and File Name")
        ' The form is shown before the rows are added so that cells get display rectangles; the
        ' drag test needs them for its mouse points.
        m_frm.Show()
        For Each s As String In {"A", "B", "C", "D"}
            m_dgv.DataGridView1.Rows.Add(s)
        Next
        ' Lets layout and the grid's events run before a test reads labels or cell positions.
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseGrid()
        m_frm.Close()
        m_frm.Dispose()
    End Sub

    ''' <summary>
    ''' Joins the first cell of each row, skipping the empty row for new entries; the four rows from
    ''' the setup give "ABCD".
    ''' </summary>
    Private Function Values() As String
        Dim s As String = ""
        For Each r As DataGridViewRow In m_dgv.DataGridView1.Rows
            If Not r.IsNewRow Then s &= r.Cells(0).Value.ToString
        Next
        Return s
    End Function

    <Test>
    Public Sub CountLabel_LeavesOutTheNewRow()
        ' The grid selects a cell once it is shown, so each selection test clears it first.
        m_dgv.DataGridView1.ClearSelection()
        m_dgv.DataGridView1.Rows(1).Selected = True
        ' The grid holds five rows counting the new-row placeholder, and the label must count
        ' four.
        Assert.AreEqual("Total: 4, Selected: 1", m_dgv.Label1.Text)
    End Sub

    <Test>
    Public Sub ClearList_WithSelection_RemovesTheSelectedRows()
        m_dgv.DataGridView1.ClearSelection()
        m_dgv.DataGridView1.Rows(0).Selected = True
        m_dgv.DataGridView1.Rows(2).Selected = True
        m_dgv.btnClearList.PerformClick()
        ' Rows 0 and 2 are A and C, so B and D remain.
        Assert.AreEqual("BD", Values())
    End Sub

    <Test>
    Public Sub ClearList_WithoutSelection_RemovesAll()
        m_dgv.DataGridView1.ClearSelection()
        m_dgv.btnClearList.PerformClick()
        Assert.AreEqual("", Values())
        Assert.AreEqual("Total: 0, Selected: 0", m_dgv.Label1.Text)
    End Sub

    <Test>
    Public Sub DroppedFileList_AddsOneRowPerFile()
        Dim oData As New DataObject(DataFormats.FileDrop, New String() {"/tmp/E.SLDPRT", "/tmp/F.SLDDRW"})
        ' Dropped file paths are added after the existing rows, in the order they are dropped.
        RaiseOn(m_dgv.DataGridView1, "OnDragDrop", New DragEventArgs(oData, 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
        Assert.AreEqual("ABCD/tmp/E.SLDPRT/tmp/F.SLDDRW", Values())
    End Sub

    <Test>
    Public Sub RowDraggedOntoAnother_MovesThere()
        Dim grid As DataGridView = m_dgv.DataGridView1
        Dim rSrc As Rectangle = grid.GetCellDisplayRectangle(0, 3, False)
        Dim rTar As Rectangle = grid.GetCellDisplayRectangle(0, 1, False)
        ' The +5 offsets put the point inside the cell of row 3 ("D"), which the mouse-down marks
        ' as the row being dragged.
        RaiseOn(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, rSrc.X + 5, rSrc.Y + 5, 0))
        ' DragEventArgs carries screen coordinates, so the target point inside row 1 ("B") is
        ' converted from grid coordinates.
        Dim pDrop As Point = grid.PointToScreen(New Point(rTar.X + 5, rTar.Y + 5))
        RaiseOn(grid, "OnDragDrop", New DragEventArgs(New DataObject(grid.Rows(3)), 1, pDrop.X, pDrop.Y, DragDropEffects.Move, DragDropEffects.Move))
        ' D leaves index 3 and is inserted at index 1 in front of B: A, B, C, D becomes A, D, B,
        ' C, and the current cell follows the moved row.
        Assert.AreEqual("ADBC", Values())
        Assert.AreEqual(1, grid.CurrentCell.RowIndex)
    End Sub

End Class

<TestFixture>
Public Class MainFormSettingsTests
    Inherits BaseTestFixture

    ''' <summary>
    ''' A form like the program's windows: input controls inside a container, a list filled after
    ''' the settings were loaded.
    ''' </summary>
    Private Function NewForm() As Form
        ' radA starts checked, so loading has to be able to clear it; all inputs sit in a
        ' GroupBox, so loading and saving must reach nested controls.
        Dim frm As New Form With {.Name = "frmSettingsTest"}
        Dim grp As New GroupBox With {.Name = "GroupBox1"}
        grp.Controls.Add(New TextBox With {.Name = "txtFolder"})
        grp.Controls.Add(New CheckBox With {.Name = "chkSubFolders"})
        grp.Controls.Add(New RadioButton With {.Name = "radA", .Checked = True})
        grp.Controls.Add(New RadioButton With {.Name = "radB"})
        grp.Controls.Add(New ListBox With {.Name = "lstPrinters"})
        frm.Controls.Add(grp)
        Return frm
    End Function

    Private Function Ctl(ByVal frm As Form, ByVal sName As String) As Control
        ' Searches child containers too; an unknown name throws instead of returning Nothing.
        Return frm.Controls.Find(sName, True)(0)
    End Function

    <Test>
    Public Sub SavedSettings_AreLoadedBackIntoANewForm()
        Dim frm As Form = NewForm()
        Dim cSettings As New clsMainFormSettings
        cSettings.LoadFormSettings(frm)
        ' The fresh temporary folder holds no settings file, so the first load counts as a first
        ' run.
        Assert.IsTrue(cSettings.FirstRunOnThisPC)
        Ctl(frm, "txtFolder").Text = "/data/parts/"
        CType(Ctl(frm, "chkSubFolders"), CheckBox).Checked = True
        CType(Ctl(frm, "radB"), RadioButton).Checked = True
        CType(Ctl(frm, "lstPrinters"), ListBox).Items.AddRange(New Object() {"PDF", "Plotter"})
        ' The items go in before the selection, since SelectedIndex must lie within Items.
        CType(Ctl(frm, "lstPrinters"), ListBox).SelectedIndex = 1
        cSettings.SaveFormSettings(frm)

        Dim frm2 As Form = NewForm()
        Dim cSettings2 As New clsMainFormSettings
        cSettings2.LoadFormSettings(frm2)
        Assert.IsFalse(cSettings2.FirstRunOnThisPC)
        Assert.AreEqual("/data/parts/", Ctl(frm2, "txtFolder").Text)
        Assert.IsTrue(CType(Ctl(frm2, "chkSubFolders"), CheckBox).Checked)
        Assert.IsFalse(CType(Ctl(frm2, "radA"), RadioButton).Checked)
        Assert.IsTrue(CType(Ctl(frm2, "radB"), RadioButton).Checked)
        ' As Form1_Load does with the printer list: items first, then the kept text selects one.
        Dim lst As ListBox = CType(Ctl(frm2, "lstPrinters"), ListBox)
        lst.Items.AddRange(New Object() {"PDF", "Plotter"})
        ' Assigning the kept text again once the items exist selects the matching item: "Plotter"
        ' is at index 1.
        lst.Text = lst.Text
        Assert.AreEqual(1, lst.SelectedIndex)
    End Sub

    <Test>
    Public Sub UnreadableSettingsFile_IsLoggedAndLeavesTheForm()
        Dim frm As Form = NewForm()
        Ctl(frm, "txtFolder").Text = "kept"
        ' The path the settings class uses for this form; its folder does not exist yet in the new
        ' temporary folder.
        Dim sFile As String = clsMainFormSettings.SettingsFileName(frm)
        Directory.CreateDirectory(Path.GetDirectoryName(sFile))
        File.WriteAllText(sFile, "not xml")
        Dim cSettings As New clsMainFormSettings
        cSettings.LoadFormSettings(frm)
        ' Content that cannot be read must not throw, and must leave the control as it was.
        Assert.AreEqual("kept", Ctl(frm, "txtFolder").Text)
        StringAssert.Contains(sFile, File.ReadAllText(clsLogToFile.LogFileName))
    End Sub

End Class

<TestFixture>
Public Class LogAndErrorTests
    Inherits BaseTestFixture

    <Test>
    Public Sub WriteToErrorLog_AppendsATimeStampedLineWithTheTitle()
        ' The log file is new in each test, so these two calls give exactly two lines and the
        ' second can be checked alone.
        clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Start, "", "")
        clsLogToFile.WriteToErrorLog(clsLogToFile.Title.General, "Treating Excel file: a.xlsx", "")
        Dim sLines() As String = File.ReadAllLines(clsLogToFile.LogFileName)
        Assert.AreEqual(2, sLines.Length)
        ' Date and time, a tab, the title's name, a tab, then the text; the empty third argument
        ' adds nothing to the line.
        StringAssert.IsMatch("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\tGeneral\tTreating Excel file: a\.xlsx$", sLines(1))
    End Sub

    ''' <summary>
    ''' Answers the error message box the way a user does, by clicking one of its buttons.
    ''' </summary>
    Private Function FormatErrorTextAnswered(ByVal eAnswer As DialogResult) As Boolean
        Dim iTicks As Integer = 0
        ' A Windows Forms timer ticks on the UI thread, and the modal box runs its own message
        ' loop, so ticks keep arriving while FormatErrorText waits for an answer.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 iTicks += 1
                                 For Each f As Form In Application.OpenForms
                                     ' Never hang the run: after 10 s the box is closed unanswered.
                                     If iTicks > 50 AndAlso f.Modal Then f.Close()
                                     For Each b As Control In f.Controls
                                         ' "&" marks the mnemonic in a button's text, so "&Yes"
                                         ' matches DialogResult.Yes.
                                         If TypeOf b Is Button AndAlso b.Text.Replace("&", "") = eAnswer.ToString Then
                                             ' Stopped before the click, so no later tick can
                                             ' press a second button.
                                             tmr.Stop()
                                             CType(b, Button).PerformClick()
                                             Exit Sub
                                         End If
                                     Next
                                 Next
                             End Sub
        tmr.Start()
        Try
            Return clsError.FormatErrorText(New IOException("disk full"), "while saving")
        Finally
            ' Disposed so that the timer cannot tick into the following tests.
            tmr.Dispose()
        End Try
    End Function

    <Test>
    Public Sub FormatErrorText_LogsAndEndsOnlyWhenTheUserSaysYes()
        Assert.IsFalse(FormatErrorTextAnswered(DialogResult.No))
        Assert.IsTrue(FormatErrorTextAnswered(DialogResult.Yes))
        ' Both answers log the error; the message and the context text are joined by a space.
        StringAssert.Contains(vbTab & "Exception" & vbTab & "disk full while saving", File.ReadAllText(clsLogToFile.LogFileName))
    End Sub

End Class

<TestFixture>
Public Class UtilTests
    Inherits BaseTestFixture

    <Test>
    Public Sub Path_FixTrailingSeparator_LeavesExactlyOne()
        ' A doubled separator collapses to one, a missing one is added, and an empty separator
        ' argument falls back to the platform's own.
        Assert.AreEqual("a/b/", clsUtil.Path_FixTrailingSeparator("a/b//", "/"))
        Assert.AreEqual("C:\a\", clsUtil.Path_FixTrailingSeparator("C:\a", "\"))
        Assert.AreEqual("a" & Path.DirectorySeparatorChar, clsUtil.Path_FixTrailingSeparator("a", ""))
    End Sub

    <Test>
    Public Sub Find_Unique_FileName_NumbersTakenNames()
        Dim sNoExt As String = Path.Combine(m_sTempFolder, "Part1_Front")
        Assert.AreEqual(sNoExt & ".jpg", clsUtil.Find_Unique_FileName(sNoExt, ".jpg"))
        File.WriteAllText(sNoExt & ".jpg", "")
        File.WriteAllText(sNoExt & "_1.jpg", "")
        ' The plain name and the _1 name are both taken, so numbering goes on to _2.
        Assert.AreEqual(sNoExt & "_2.jpg", clsUtil.Find_Unique_FileName(sNoExt, ".jpg"))
        ' Only names with the same extension are checked, so .tif is still free.
        Assert.AreEqual(sNoExt & ".tif", clsUtil.Find_Unique_FileName(sNoExt, ".tif"))
    End Sub

End Class
