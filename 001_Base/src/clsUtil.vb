Imports System.IO

Public Class clsUtil

    ''' <summary>
    ''' Returns sPath ending in exactly one separator, so a file name can follow it directly. An
    ''' empty sSeparator means the system's; for example ("C:\a\\", "\") gives "C:\a\".
    ''' </summary>
    Public Shared Function Path_FixTrailingSeparator(ByVal sPath As String, ByVal sSeparator As String) As String
        If sSeparator = "" Then sSeparator = IO.Path.DirectorySeparatorChar
        If sPath Is Nothing Then sPath = ""
        Do While sPath.EndsWith(sSeparator)
            sPath = sPath.Substring(0, sPath.Length - sSeparator.Length)
        Loop
        Return sPath & sSeparator
    End Function

    ''' <summary>
    ''' A file name not yet taken: sPathAndFileNameNoExt & sExt when free, else with "_1", "_2" …
    ''' appended to the name before the extension.
    ''' </summary>
    Public Shared Function Find_Unique_FileName(ByVal sPathAndFileNameNoExt As String, ByVal sExt As String) As String
        Dim sFileName As String = sPathAndFileNameNoExt & sExt
        Dim i As Integer = 0
        Do While File.Exists(sFileName)
            i += 1
            sFileName = sPathAndFileNameNoExt & "_" & i.ToString & sExt
        Loop
        Return sFileName
    End Function

End Class
