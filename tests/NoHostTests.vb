Imports System.Reflection

''' <summary>
''' The jobs that need no CAD host: Help button, BarCodes tab, Options dialog, Log button,
''' Register button and the library's pick list.
''' </summary>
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
        Dim tt As ToolTip = CType(hv.GetType.GetProperty("ToolTip1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(hv), ToolTip)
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
        ' The user's double click on the second row, once the dialog shows.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 tmr.Stop()
                                 Dim ug As Base.UserDGV = frm.Controls.OfType(Of Base.UserDGV).First
                                 ug.DataGridView1_CellContentDoubleClick(ug.DataGridView1, New DataGridViewCellEventArgs(0, 1))
                             End Sub
        tmr.Start()
        frm.ShowDialog()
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
