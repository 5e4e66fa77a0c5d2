Public NotInheritable Class frmSplashScreen

    Private Shared m_Assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
    ''' <summary>
    ''' Resource-name prefix: the assembly name with spaces turned into underscores.
    ''' </summary>
    Private Shared m_AssemblyPath As String = m_Assembly.GetName().Name.Replace(" ", "_")

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 將開啟標題設定為應用程式的名稱 (使用 AssemblyInfo) ...

        ' 初始化文字以反應目前的組件資訊

        Opacity = 0.8

        If My.Application.Info.AssemblyName <> "" Then
            Me.ApplicationTitle.Text = My.Application.Info.AssemblyName
        Else
            Me.ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Version.Text = System.String.Format("Version {0}.{1}", My.Application.Info.Version.Major.ToString(), My.Application.Info.Version.Minor.ToString())

        Me.Copyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub Initialize()

    End Sub

    Public Shared Function GetResource(ByVal FileName As String) As System.IO.Stream
        ' For assembly "My App" and FileName "logo.png" this looks up "My_App.logo.png"; the
        ' result is Nothing if no resource has that name.
        Return m_Assembly.GetManifestResourceStream(m_AssemblyPath & "." & FileName)
    End Function

    ''' <summary>
    ''' Left empty, so the base class does not paint the background.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
    End Sub

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A modal dialog of the main thread can leave this window disabled (Mono), and a disabled
        ' window ignores Close, so the next Tick tries again.
        If Not Me.Enabled Then Exit Sub
        Me.Timer1.Stop()
        Me.Timer1.Dispose()
        Me.Close()
    End Sub


    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        Me.Timer1.Stop()
        Me.Timer1.Dispose()
        Me.Close()
    End Sub

    Private Sub MainLayoutPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainLayoutPanel.Click
        CloseSplashScreenSooner()
    End Sub

    Private Sub ApplicationTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicationTitle.Click
        CloseSplashScreenSooner()
    End Sub

    Private Sub Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Version.Click
        CloseSplashScreenSooner()
    End Sub

    Private Sub Copyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copyright.Click
        CloseSplashScreenSooner()
    End Sub

    ''' <summary>
    ''' Clicks on child controls do not reach the form's OnClick, so each label's Click handler
    ''' calls this instead.
    ''' </summary>
    Public Sub CloseSplashScreenSooner()
        Me.Timer1.Stop()
        Me.Timer1.Dispose()
        Me.Close()
    End Sub

End Class
