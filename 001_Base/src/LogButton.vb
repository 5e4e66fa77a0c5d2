''' <summary>
''' The "Log" button on a main window's bottom row: a click opens the program's log file.
''' </summary>
Public Class LogButton
    Inherits UserControl

    Friend WithEvents btnLog As Button

    Public Sub New()
        btnLog = New Button
        btnLog.Dock = DockStyle.Fill
        btnLog.Text = "Log"
        Me.Controls.Add(btnLog)
    End Sub

    Private Sub btnLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLog.Click
        Dim sFile As String = clsLogToFile.LogFileName
        If Not IO.File.Exists(sFile) Then
            MessageBox.Show("The log is empty.", "Log")
            Exit Sub
        End If
        Try
            Process.Start(sFile)
        Catch ex As Exception
            ' With no program to open a text file, the log is shown in a window of its own.
            Dim frm As New Form
            Dim txt As New TextBox
            frm.Text = sFile
            frm.Size = New Size(800, 500)
            txt.Multiline = True
            txt.ReadOnly = True
            txt.ScrollBars = ScrollBars.Both
            txt.Dock = DockStyle.Fill
            txt.Text = IO.File.ReadAllText(sFile)
            frm.Controls.Add(txt)
            frm.Show()
        End Try
    End Sub

End Class
