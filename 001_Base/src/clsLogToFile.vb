Imports System.IO

''' <summary>
''' The program's log: one time-stamped line per call, appended to a text file in the user's
''' application data folder. A failed write is ignored, so logging never stops the caller.
''' </summary>
Public Class clsLogToFile

    Public Enum Title
        Exception
        Application
        General
        Exporting
        [Error]
        PrecheckErrorLog
        Err
        sw
        TOC_HEADING
        System
        Start
        Initialization
    End Enum

    ''' <summary>
    ''' The log file, for example "%APPDATA%\BatchPrintSW\BatchPrintSW_Log.txt", named after the
    ''' program that runs.
    ''' </summary>
    Public Shared Function LogFileName() As String
        Dim sProgram As String = IO.Path.GetFileNameWithoutExtension(Diagnostics.Process.GetCurrentProcess.MainModule.FileName)
        Dim oEntry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly
        If oEntry IsNot Nothing Then sProgram = oEntry.GetName.Name
        Return IO.Path.Combine(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), sProgram), sProgram & "_Log.txt")
    End Function

    Public Shared Sub WriteToErrorLog(ByVal eTitle As Title, ByVal sMessage As String, ByVal sStackTrace As String)
        Try
            Dim sFile As String = LogFileName()
            Directory.CreateDirectory(IO.Path.GetDirectoryName(sFile))
            Dim sLine As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & eTitle.ToString & vbTab & sMessage
            If sStackTrace <> "" Then sLine &= vbTab & sStackTrace
            File.AppendAllText(sFile, sLine & Environment.NewLine)
        Catch
        End Try
    End Sub

End Class
