Imports System.Drawing.Drawing2D

''' <summary>
''' Gives a control a background that fades from one colour to the other, top to bottom. The
''' picture is made at the control's size and stretched when the control is resized.
''' </summary>
Public Class clsGradients

    Public Shared Sub PaintControl(ByVal ctl As Control, ByVal oColor1 As Color, ByVal oColor2 As Color)
        If ctl Is Nothing OrElse ctl.Width <= 0 OrElse ctl.Height <= 0 Then Exit Sub
        Dim bmp As New Bitmap(ctl.Width, ctl.Height)
        Using g As Graphics = Graphics.FromImage(bmp), _
              b As New LinearGradientBrush(New Rectangle(0, 0, ctl.Width, ctl.Height), oColor1, oColor2, LinearGradientMode.Vertical)
            g.FillRectangle(b, 0, 0, ctl.Width, ctl.Height)
        End Using
        ctl.BackgroundImage = bmp
        ctl.BackgroundImageLayout = ImageLayout.Stretch
    End Sub

End Class
