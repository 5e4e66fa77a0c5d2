Public Class clsError

    ''' <summary>
    ''' Logs the error and shows it. Returns True when the user chooses to end the program; the
    ''' caller then exits.
    ''' </summary>
    Public Shared Function FormatErrorText(ByVal ex As Exception, ByVal sText As String) As Boolean
        clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exception, ex.Message & " " & sText, ex.StackTrace)
        Dim sMessage As String = ex.Message & IIf(sText <> "", Environment.NewLine & sText, "").ToString _
                                 & Environment.NewLine & Environment.NewLine & "Do you want to end the program?"
        Return MessageBox.Show(sMessage, "Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.Yes
    End Function

End Class
