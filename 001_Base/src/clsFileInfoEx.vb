Imports System.IO

''' <summary>
''' A found file with its FileInfo.
''' </summary>
Public Class clsFileInfoEx

    Private m_oFileInfo As FileInfo

    Public Sub New(ByVal sPathAndFileName As String)
        m_oFileInfo = New FileInfo(sPathAndFileName)
    End Sub

    Public ReadOnly Property FileInfo() As FileInfo
        Get
            Return m_oFileInfo
        End Get
    End Property

End Class
