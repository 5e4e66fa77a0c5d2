''' <summary>
''' The registration dialog: shows the machine code and the days of trial left, and takes the key
''' given for that code. The key is stored under "01", where t.ein() reads it; it stays only when
''' t.ein() then holds.
''' </summary>
Public Class tfr

    Private Sub tfr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ein() puts the machine code in hs; preatirziu() counts the days left (first run: 30).
        t.ein()
        txtMachineCode.Text = t.hs
        lblDaysLeft.Text = "Days of trial left: " & t.preatirziu().ToString
        If t.lZileramase <= 0 Then lblMessage.Text = "The trial period is over. Register to go on using the program."
    End Sub

    ''' <summary>
    ''' Stores the typed key under "01". A key that does not make ein() hold is refused and the
    ''' value stored before it is put back.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim sSection As String = t.SymmCrypto.e(My.Application.Info.AssemblyName & My.Application.Info.Version.Major.ToString, t.chi)
        Dim sOldKey As String = GetSetting(sSection, "position", "01", "")

        SaveSetting(sSection, "position", "01", txtKey.Text.Trim)
        If t.ein() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            SaveSetting(sSection, "position", "01", sOldKey)
            lblMessage.Text = "Wrong key: not registered."
        End If
    End Sub

    ''' <summary>
    ''' Closed unregistered after the trial period, the dialog ends the program.
    ''' </summary>
    Private Sub tfr_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If t.lZileramase <= 0 AndAlso Not t.ein() Then End
    End Sub

End Class
