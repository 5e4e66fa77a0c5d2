' Writes time-stamped diagnostic lines to a single log file whose path comes from the app
' settings. The two public LogInfo overloads format either an exception or a plain message and
' pass it to the private Info writer. Info appends to the file if it exists, or else creates the
' directory and the file first. A shared flag makes Info skip any call made while a write is in
' progress, so an error inside a write that comes back through LogInfo is dropped rather than
' recursing.
Imports System.Configuration
Imports System
Imports System.IO

Public Class Logger

    ''' <summary>
    ''' This flag is True only during one Info write. It stays False if Info throws before the
    ''' guard, as it does when a setting is missing.
    ''' </summary>
    Private Shared m_bWriting As Boolean

    ''' <summary>
    ''' Appends one time-stamped line to the file named by the LogFile app setting. LogFile and
    ''' LogDirectory must both exist, since ToString on a missing setting throws before any Try. A
    ''' line that fails to be written is not logged again through this same file.
    ''' </summary>
    Private Shared Sub Info(ByVal info As Object)


        Debug.WriteLine(Application.LocalUserAppDataPath)

        Dim logDir As String = ConfigurationManager.AppSettings("LogDirectory").ToString
        Dim TFileName As String = ConfigurationManager.AppSettings("LogFile").ToString

        Dim logDirInfo As DirectoryInfo = New DirectoryInfo(logDir)
        If m_bWriting Then Exit Sub
        m_bWriting = True

        ' LogFile is used as given and is not joined with LogDirectory, so creating the directory
        ' helps only when LogFile lies inside it.
        If File.Exists(TFileName) Then

            Dim fs As FileStream
            Dim writer As StreamWriter

            Try
                fs = New FileStream(TFileName, FileMode.Append, FileAccess.Write)
                writer = New StreamWriter(fs)
                writer.WriteLine(Date.Now.ToString() + " " + info.ToString())
                writer.Close()
                fs.Close()
            Catch ex As DirectoryNotFoundException
                LogInfo(ex)
            Catch ex As FileNotFoundException
                LogInfo(ex)
            Catch ex As Exception
                LogInfo(ex)
            Finally
                If fs IsNot Nothing Then fs.Close()
            End Try
        Else
            Dim fileStream As FileStream = Nothing
            Try
                logDirInfo = Directory.CreateDirectory(logDirInfo.FullName)
                fileStream = File.Create(TFileName)
                Dim fileWriter As New StreamWriter(fileStream)
                fileWriter.WriteLine(Date.Now.ToString() + " " + info.ToString())
                fileWriter.Close()
                fileStream.Close()
            Catch ex As FileNotFoundException
                LogInfo(ex)
            Catch ex As DirectoryNotFoundException
                LogInfo(ex)
            Catch ex As Exception
                LogInfo(ex)
            Finally
                If fileStream IsNot Nothing Then fileStream.Close()
            End Try
        End If
        m_bWriting = False
    End Sub

#Region "LogInfo(ByVal ex As Exception)"

    Public Shared Sub LogInfo(ByVal ex As Exception)

        Dim file As String
        Dim lineNumber As Integer
        Dim st As System.Diagnostics.StackTrace

        Try
            st = New System.Diagnostics.StackTrace(ex, True)
            ' The last frame is the outermost method the exception passed through. An exception
            ' that was never thrown has no frames, so GetFrame(-1) gives Nothing and the catch
            ' logs the bare message.
            file = st.GetFrame(st.FrameCount - 1).GetFileName
            lineNumber = st.GetFrame(st.FrameCount - 1).GetFileLineNumber

            Info("Error In" + file + "Line Number" + lineNumber.ToString + "Error Message" + ex.Message)
        Catch obEx As Exception
            Info(ex.Message)
        End Try
    End Sub
#End Region

    Public Shared Sub LogInfo(ByVal message As String)

        Try
            Info("Message" + message)

        Catch ex As Exception
            Info(ex.Message)
        End Try
    End Sub

End Class
