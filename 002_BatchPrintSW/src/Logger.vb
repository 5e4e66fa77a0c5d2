Imports System.Configuration
Imports System
Imports System.IO

Public Class Logger

    ''' <summary>
    ''' Appends one time-stamped line to the file named by the LogFile app setting. LogFile and
    ''' LogDirectory must both exist, since ToString on a missing setting throws before any Try.
    ''' </summary>
    Private Shared Sub Info(ByVal info As Object)


        MsgBox(Application.LocalUserAppDataPath)

        Dim logDir As String = ConfigurationManager.AppSettings("LogDirectory").ToString
        Dim TFileName As String = ConfigurationManager.AppSettings("LogFile").ToString

        Dim logDirInfo As DirectoryInfo = New DirectoryInfo(logDir)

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
            End Try
        Else
            ' On the first write the directory is created, which does nothing if it already
            ' exists. The file is then created and gets the same line.
            Try
                logDirInfo = Directory.CreateDirectory(logDirInfo.FullName)
                Dim fileStream As FileStream = File.Create(TFileName)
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
            End Try
        End If
    End Sub

#Region "LogInfo(ByVal ex As Exception)"

    Public Shared Sub LogInfo(ByVal ex As Exception)

        Dim file As String
        Dim lineNumber As Integer
        Dim st As System.Diagnostics.StackTrace

        Try
            st = New System.Diagnostics.StackTrace(ex, True)
            ' The last frame is the outermost call. Without debug symbols, file is Nothing and
            ' lineNumber is 0.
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
