' Builds a zip archive from files on disk using the DotNetZip (Ionic.Zip) library. One ZipFile per
' instance collects entries from the Add methods until SaveZip writes them to disk, so the Add
' calls must come before the save. Every public method reports failure as message text and success
' as an empty string. DoZip chains these steps, raising DoneWithFile after each added file.
Imports System.IO
Imports System.Math
Imports Ionic.Zip
Imports ionic.zip.zipfile

Public Class clsIonicZip
    ''' <summary>
    ''' Never reset, so entries from earlier Add calls stay in the archive and go into every later
    ''' save.
    ''' </summary>
    Private m_oZip As ZipFile

    Public Event DoneWithFile(ByVal iFileCount As Integer, ByVal strFileName As String)

    Public Sub New()
        m_oZip = New ZipFile

    End Sub

    ''' <summary>
    ''' Stops at the first file that fails and returns its message without saving. Example: with
    ''' three paths where the second is missing, DoneWithFile fires once (count 1) and the result is
    ''' "File Not Found".
    ''' </summary>
    Public Function DoZip(ByVal sFullPathFilesToZip() As String, ByVal sDestinationZipFile As String) As String
        Dim sFile As String = ""
        Dim sResults As String = ""
        Dim iCount As Integer
        Try
            iCount = 0
            For Each sFile In sFullPathFilesToZip
                iCount = iCount + 1
                sResults = AddFileNoPath(sFile)
                If sResults <> "" Then
                    Return sResults
                Else
                    RaiseEvent DoneWithFile(iCount, sFile)
                End If
            Next
            sResults = SaveZip(sDestinationZipFile)
            Return sResults
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function AddFileSpecificPath(ByVal sFullPathFileToZip As String, ByVal sDirectoryPathInArchiveIfAny As String) As String
        If File.Exists(sFullPathFileToZip) Then
            Try
                m_oZip.AddFile(sFullPathFileToZip, sDirectoryPathInArchiveIfAny)
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        Else
            Return "File Not Found"
        End If
    End Function

    Public Function AddFileNoPath(ByVal sFullPathFileToZip As String) As String
        If File.Exists(sFullPathFileToZip) Then
            Try
                ' An empty archive directory stores the entry at the archive root, dropping its
                ' folder path.
                m_oZip.AddFile(sFullPathFileToZip, "")
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        Else
            Return "File Not Found"
        End If
    End Function

    Public Function AddFileOriginalPath(ByVal sFullPathFileToZip As String) As String
        If File.Exists(sFullPathFileToZip) Then
            Try
                ' With no directory argument, the entry keeps the file's own folder path inside
                ' the archive.
                m_oZip.AddFile(sFullPathFileToZip)
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        Else
            Return "File Not Found"
        End If
    End Function

    Public Function SaveZip(ByVal sDestinationZipFile As String) As String
        Try
            m_oZip.Save(sDestinationZipFile)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

End Class
