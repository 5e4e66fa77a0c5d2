''' <summary>
''' An options dialog that shows the SolidWorks path and restart file count handed in by the caller,
''' and lets the user browse for the executable. Its form settings are loaded through
''' clsMainFormSettings in the constructor and saved again when the form closes, which also writes a
''' log entry.
''' </summary>
Public Class frmOptions

    Dim m_cMainFormSettings As Base.clsMainFormSettings

    Public Sub New(ByVal sSWPath As String, ByVal sFileCountBeforeRestartSW As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_cMainFormSettings = New Base.clsMainFormSettings
        m_cMainFormSettings.LoadFormSettings(Me)
        ' The boxes are filled after the settings load, so the constructor arguments are what they
        ' show.
        txtSWPath.Text = sSWPath
        txtFileCountBeforeRestartSW.Text = sFileCountBeforeRestartSW

    End Sub

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

    End Sub

    Private Sub btnSelectSW_Click(sender As Object, e As EventArgs) Handles btnSelectSW.Click

        OpenFileDialog1.Title = "Select SolidWorks executable."
        OpenFileDialog1.Filter = "*.exe*|*.exe|*.*|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Multiselect = False

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' With Multiselect off this yields at most one name.
            For Each sFileName As String In OpenFileDialog1.FileNames
                txtSWPath.Text = sFileName
            Next
        End If

    End Sub
    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_cMainFormSettings.SaveFormSettings(Me)
        GC.Collect()
        Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.TOC_HEADING, "", "") ' Write End to Log.
    End Sub

End Class
