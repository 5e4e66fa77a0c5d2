Imports System.Xml

''' <summary>
''' Help button that compares this build's major.minor with the version in the XML file. It
''' recolours and retitles itself when that version is newer.
''' </summary>
Public Class HelpAndVersion

    Dim m_sWeb_Program_Version As String = ""
    Dim m_sProgram_Change_Info As String = ""
    Dim m_sThis_Program_Version As String = ""
    Dim m_sPathAndFileName As String = ""

    ''' <summary>
    ''' sPathAndFileName has no extension, because ".xml" is appended here and ".zip" on click. A
    ''' failed read leaves the web version empty and falls to the last branch.
    ''' </summary>
    Public Sub Check(ByVal sPathAndFileName As String)
        m_sPathAndFileName = sPathAndFileName

        ' 產生提示
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Click here to visit our web site for help on this software and to explore more software!")
        ' ========================================================================
        ' CHECKING FOR A LATER VERSION
        ' ========================================================================
        ParsingUsingXmlDocument(m_sPathAndFileName & ".xml", m_sWeb_Program_Version, m_sProgram_Change_Info)

        m_sThis_Program_Version = My.Application.Info.Version.Major.ToString() & "." & My.Application.Info.Version.Minor.ToString()

        If IsWebVersionNewer() Then
            ' ========================================================================
            ' SHOW AVAILABLE UPDATE & CHANGE INFO
            clsGradients.PaintControl(btnHelp, System.Drawing.Color.OrangeRed, System.Drawing.Color.White)
            ToolTip1.SetToolTip(btnHelp, "A new version is available: " _
                                         & m_sWeb_Program_Version & System.Environment.NewLine _
                                         & "What's new? " & System.Environment.NewLine _
                                         & m_sProgram_Change_Info & System.Environment.NewLine _
                                         & "Click here to download it.")
            btnHelp.Text = "New version available"

        ElseIf m_sWeb_Program_Version <> "" AndAlso m_sWeb_Program_Version = m_sThis_Program_Version Then
            ' ========================================================================
            ' NO UPDATE AVAILABLE
            clsGradients.PaintControl(btnHelp, System.Drawing.Color.FromKnownColor(KnownColor.ScrollBar), System.Drawing.Color.White)
            ToolTip1.SetToolTip(btnHelp, "This is the latest version available: " & m_sWeb_Program_Version _
                                & System.Environment.NewLine _
                                & "Click here to visit our web site for help on this software and to explore more software!")
        Else
            ' ========================================================================
            ' VERSION CHECK FAILED
            ' ========================================================================
            ToolTip1.SetToolTip(btnHelp, "The program could not check if this is the latest version." _
                                         & System.Environment.NewLine _
                                         & "It will attempt to check again at the next startup." _
                                         & System.Environment.NewLine _
                                         & "Click here to visit our web site for help on this software and to explore more software!")
        End If


    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' Check flags the button with the same test, so the download opens exactly when the
        ' button was flagged as newer.
        If IsWebVersionNewer() Then
            Process.Start(m_sPathAndFileName & ".zip")
        Else
            Process.Start("http://www.britevio.com")
        End If

    End Sub

    ''' <summary>
    ''' True when the version read from the XML file is newer than this build's. The versions are
    ''' compared as numbers, part by part: for example "1.10" is newer than "1.9".
    ''' </summary>
    Private Function IsWebVersionNewer() As Boolean
        Dim oWebVersion As System.Version = Nothing
        Return m_sWeb_Program_Version <> "" AndAlso System.Version.TryParse(m_sWeb_Program_Version, oWebVersion) AndAlso oWebVersion > New System.Version(m_sThis_Program_Version)
    End Function

    Public Sub ParsingUsingXmlDocument(ByVal sPathAndFileName As String, ByRef sProgram_Version As String, ByRef sProgram_Change_Info As String)
        Try
            ' create an instance of the XmlDocument class
            Dim xd As New XmlDocument()
            ' With no resolver, loading does not fetch external DTDs or entities that the file
            ' references.
            xd.XmlResolver = Nothing

            ' load the XML document
            xd.Load(sPathAndFileName)

            Dim xnList As XmlNodeList
            Dim xn As XmlNode
            xnList = xd.SelectNodes("XML_DIZ_INFO/Program_Info/Program_Version")
            ' If several nodes match, the last one wins. If none match, the ByRef argument keeps
            ' its prior value.
            For Each xn In xnList
                ' An empty element has no child node, so this throws and the Catch logs it. Any
                ' version already read stays set.
                sProgram_Version = xn.ChildNodes.Item(0).InnerText
            Next
            xnList = xd.SelectNodes("XML_DIZ_INFO/Program_Info/Program_Change_Info")
            For Each xn In xnList
                sProgram_Change_Info = xn.ChildNodes.Item(0).InnerText
            Next

        Catch ex As Exception
            ' Errors are logged, not rethrown. The caller only sees the ByRef strings left as they
            ' were.
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exception, ex.ToString, "")
        End Try
    End Sub

    Public Sub ParsingUsingXmlTextReader(ByVal sPathAndFileName As String)

        ' use a variable to read the current element
        ' read nodes until the document ends
        ' read elements and attributes and whitespace

        Dim xr As XmlTextReader = Nothing
        Try
            xr = New XmlTextReader(sPathAndFileName)
            xr.XmlResolver = Nothing
            xr.WhitespaceHandling = WhitespaceHandling.None
            xr.Read()
            xr.Read() ' skip whitespace (none)

            Do While Not xr.EOF
                xr.Read() ' skip whitespace and read staff
                If xr.IsStartElement() = False Then
                    Exit Do
                End If

                Dim sID As String = xr.GetAttribute("Program_Info")
                xr.Read() ' skip attribute
                Dim sProgramName As String = xr.ReadElementString("Program_Name")
                Dim sProgramVersion As String = xr.ReadElementString("Program_Version")
            Loop
        Catch ex As Exception
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exception, ex.ToString, "")
        Finally
            ' Closed on a failed read too, so the file is not left open.
            If xr IsNot Nothing Then xr.Close()
        End Try
    End Sub

End Class
