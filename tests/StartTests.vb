''' <summary>
''' The program's start behind the trial dialog, and the rules of the trial, the registration and
''' the Paste parsing.
''' </summary>
<TestFixture>
Public Class StartTests

    ''' <summary>The registry section of the trial values, named as t.vb names it.</summary>
    Private Function TrialSection() As String
        ' The section comes from the assembly's name and major version. A name N at version 1.x
        ' gives N1, which is passed with t.chi through t.SymmCrypto.e, so a new major version
        ' reads a different section.
        Dim oName As Reflection.AssemblyName = GetType(BatchPrintSW.Form1).Assembly.GetName
        Return BatchPrintSW.t.SymmCrypto.e(oName.Name & oName.Version.Major.ToString, BatchPrintSW.t.chi)
    End Function

    <Test>
    Public Sub Start_ShowsTheTrialDialogThenTheMainWindowWithEveryTab()
        ' The default instance the start opens; the runner's own arguments would read as a
        ' command-line file list, so they are cleared.
        Dim frm As BatchPrintSW.Form1 = BatchPrintSW.My.MyProject.Forms.Form1
        ' The field is not public, so it is set by reflection. It has to be set on this same
        ' default instance before the entry point runs.
        GetType(BatchPrintSW.Form1).GetField("m_sPartsFromArg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, "")
        Dim sSteps As String = ""
        Dim iPages As Integer = 0
        ' The trial dialog is modal inside Form1_Load: a timer closes it.
        Dim oTimer As New Timer With {.Interval = 300}
        ' Polls the open forms every 300 ms. Exit For is needed because closing a form changes
        ' Application.OpenForms while it is being enumerated.
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If TypeOf oForm Is BatchPrintSW.tfr Then
                                            oTimer.Stop()
                                            ' The final assertion expects the machine code to be
                                            ' 16 characters long.
                                            sSteps &= "dialog " & CType(oForm, BatchPrintSW.tfr).txtMachineCode.Text.Length & ";"
                                            oForm.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        ' Once loaded and shown, every tab is opened and the window closed; the splash keeps the
        ' window disabled (so deaf to Close) until it closes itself.
        AddHandler frm.Shown, Sub()
                                  ' Pumps messages every 100 ms for up to 15 seconds until the
                                  ' window is enabled, so the tabs are walked only after the
                                  ' splash has gone.
                                  Dim dEnd As Date = Now.AddSeconds(15)
                                  Do While Not frm.Enabled AndAlso Now < dEnd
                                      Application.DoEvents()
                                      Threading.Thread.Sleep(100)
                                  Loop
                                  ' DoEvents after each selection lets the page show. A page that
                                  ' stays hidden adds its name instead of "+", which breaks the
                                  ' expected string and names the page in the failure.
                                  For Each oTabs As TabControl In New TabControl() {frm.tabFileSelection, frm.tabAction, frm.tabFilesSelection_BatchResults}
                                      For Each oPage As TabPage In oTabs.TabPages
                                          iPages += 1
                                          oTabs.SelectedTab = oPage
                                          Application.DoEvents()
                                          If oPage.Visible Then sSteps &= "+" Else sSteps &= oPage.Text & " not shown;"
                                      Next
                                  Next
                                  sSteps &= frm.Text
                                  ' Closing the main window ends the message loop the entry point
                                  ' started, so the Invoke below returns.
                                  frm.Close()
                              End Sub
        oTimer.Start()
        ' Runs the program's Main with no arguments. It blocks until the window closes, and both
        ' handlers run inside it.
        GetType(BatchPrintSW.Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})

        ' There is one "+" per page walked, so 22 pages give 22 plus signs before the title.
        Assert.AreEqual("dialog 16;" & New String("+"c, iPages) & "BatchPrintSW ~ Ver.1.0 ~ Example Software", sSteps)
        Assert.Greater(iPages, 20)
    End Sub

    <Test>
    Public Sub SymmCrypto_DecryptsWhatItEncrypted_SameInputSameOutput()
        Dim oCrypto As New BatchPrintSW.SymmCrypto(BatchPrintSW.SymmCrypto.SymmProvEnum.DES)
        ' A fresh object given the same two arguments must return the same string, so the output
        ' depends only on the arguments.
        Dim sCipher As String = oCrypto.e("BatchPrintSW1", "SWo16")
        Assert.AreEqual(sCipher, New BatchPrintSW.SymmCrypto(BatchPrintSW.SymmCrypto.SymmProvEnum.DES).e("BatchPrintSW1", "SWo16"))
        Assert.AreEqual("BatchPrintSW1", oCrypto.d(sCipher, "SWo16"))
        ' With the same second argument d must give back the input, and with those characters
        ' reordered it must not.
        Assert.AreNotEqual("BatchPrintSW1", oCrypto.d(sCipher, "16SWo"))
    End Sub

    <Test>
    Public Sub TrialDays_ThirtyCountedFromTheFirstRun_NeverBelowZero()
        ' The stored value is read first and written back in Finally, so the trial state is left
        ' as it was found.
        Dim sSaved As String = GetSetting(TrialSection(), "position", "02", "")
        Try
            SaveSetting(TrialSection(), "position", "02", "")
            Assert.AreEqual(30, BatchPrintSW.t.preatirziu())
            Assert.AreEqual(Today.ToString("yyyy-MM-dd"), BatchPrintSW.t.Cind())
            ' The days left are 30 minus the days since the stored date. Twelve days ago gives 18,
            ' and forty days ago gives -10, which the test expects held at 0.
            SaveSetting(TrialSection(), "position", "02", Today.AddDays(-12).ToString("yyyy-MM-dd"))
            Assert.AreEqual(18, BatchPrintSW.t.preatirziu())
            SaveSetting(TrialSection(), "position", "02", Today.AddDays(-40).ToString("yyyy-MM-dd"))
            Assert.AreEqual(0, BatchPrintSW.t.preatirziu())
        Finally
            SaveSetting(TrialSection(), "position", "02", sSaved)
            BatchPrintSW.t.preatirziu()
        End Try
    End Sub

    <Test>
    Public Sub Register_AWrongKeyIsRefusedAndNotStored()
        Dim sKeyBefore As String = GetSetting(TrialSection(), "position", "01", "")
        Dim oDialog As New BatchPrintSW.tfr
        ' Shown first because Button.PerformClick raises Click only when the button can be
        ' selected, which needs it visible.
        oDialog.Show()
        ' The machine code itself, typed as the key.
        oDialog.txtKey.Text = oDialog.txtMachineCode.Text
        oDialog.btnRegister.PerformClick()

        Assert.AreEqual("Wrong key: not registered.", oDialog.lblMessage.Text)
        Assert.IsFalse(BatchPrintSW.t.ein())
        Assert.AreEqual(sKeyBefore, GetSetting(TrialSection(), "position", "01", ""))
        oDialog.Close()
    End Sub

    <Test>
    Public Sub Paste_RtfTableFromExcel_GivesOneColumnPerCellAndUnescapesBackslashes()
        ' Two rows of two cells each. Each \\ in the RTF is one escaped backslash, and the last
        ' cell is empty.
        Dim sRtf As String = "{\rtf1\ansi{\fonttbl{\f0 Calibri;}}" &
            "\trowd\trgaph30\cellx1000\cellx2000\pard\intbl C:\\work\\a.SLDPRT\cell \pard\intbl b.SLDDRW\cell \row" &
            "\trowd\trgaph30\cellx1000\cellx2000\pard\intbl c.SLDASM\cell \pard\intbl \cell \row}"
        ' The parser is private, so it is reached by reflection.
        Dim oParse As Reflection.MethodInfo = GetType(BatchPrintSW.Form1).GetMethod("GetTableFromRtfString", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using frm As New BatchPrintSW.Form1
            Dim oTable As DataTable = oParse.Invoke(frm, New Object() {sRtf})
            ' Columns are named by position from 1, and an empty cell comes back as "".
            Assert.AreEqual(New String() {"1", "2"}, New String() {oTable.Columns(0).ColumnName, oTable.Columns(1).ColumnName})
            Assert.AreEqual(New Object() {"C:\work\a.SLDPRT", "b.SLDDRW"}, oTable.Rows(0).ItemArray)
            Assert.AreEqual(New Object() {"c.SLDASM", ""}, oTable.Rows(1).ItemArray)
        End Using
    End Sub

End Class
