''' <summary>
''' The main window as the program's start makes it (the default instance, which clsBatch also
''' reads), behind the trial dialog, closed as a user closes it. The runner's own command line is
''' not taken as a file list.
''' </summary>
Public Module TestStart

    Public Function OpenMainForm() As BatchPrintSW.Form1
        Dim frm As BatchPrintSW.Form1 = BatchPrintSW.My.MyProject.Forms.Form1
        GetType(BatchPrintSW.Form1).GetField("m_sPartsFromArg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, "")
        Dim oTimer As New Timer With {.Interval = 200}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If TypeOf oForm Is BatchPrintSW.tfr Then oForm.Close() : Return
                                    Next
                                End Sub
        oTimer.Start()
        frm.Show()
        oTimer.Stop()
        ' The splash screen, modal on its own thread, keeps the window disabled for four seconds.
        Dim dEnd As Date = Now.AddSeconds(15)
        Do Until frm.btnStartBatch.Enabled OrElse Now > dEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return frm
    End Function

    Public Sub CloseMainForm(ByVal frm As BatchPrintSW.Form1)
        frm.Close()
    End Sub

    ''' <summary>The window's batch, whose file list keeps each file's own Status.</summary>
    Public Function Batch(ByVal frm As BatchPrintSW.Form1) As BatchPrintSW.clsBatch
        Return CType(GetType(BatchPrintSW.Form1).GetField("m_cBatch", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), BatchPrintSW.clsBatch)
    End Function

    ''' <summary>Writes a document of the CAD host's stand-in (its format: stubs/SldWorks/SldWorks.vb).</summary>
    Public Function WriteStandInDoc(ByVal sPath As String, ByVal aLines() As String) As String
        File.WriteAllText(sPath, "[StandInCAD]" & vbLf & String.Join(vbLf, aLines) & vbLf)
        Return sPath
    End Function

End Module
