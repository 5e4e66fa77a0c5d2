' Connects to the "SldWorks.Application" COM server through late binding and keeps the application
' object in the shared m_swApp field. Document members then work through m_swModelDoc. Get_SW and
' the year overload of CreateSW turn a year into a numbered ProgID: 2017 maps to ".25", and each
' earlier year is one lower. GetSW and CreateSW without a year use the unnumbered ProgID. Each
' connect method returns False instead of throwing, so callers must check the result before using
' m_swApp. SetActiveModelDoc, ActivateDocByName or GetSetModelDoc must run before the sheet and
' path members, because those read m_swModelDoc.
Imports System.IO

Partial Public Class clsSW_LateBind

        ''' <summary>
        ''' Backing store for iMediaSizeIndex; nothing else in this class reads it.
        ''' </summary>
        Private m_iMediaSizeIndex As Integer
        Private sReadOnly As String
        Private ColName(9) As String
        Private FlatLevelBOM As Boolean
        Private TempName As String
        Private MasterPath As String

    ''' <summary>
    ''' The property has no type, so it is Object. The setter converts the value implicitly to
    ''' Integer: a string like "3" becomes 3, and a non-numeric value throws on assignment.
    ''' </summary>
    Public Property iMediaSizeIndex()
        Get
            iMediaSizeIndex = m_iMediaSizeIndex
        End Get
        Set(value)
            m_iMediaSizeIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a count, not a flag. GetProcessesByName returns an empty array when nothing matches,
    ''' and UBound of an empty array is -1, so the result is 0. Two matching processes give UBound
    ''' 1, so the result is 2.
    ''' </summary>
    Function IsProcessRunning(sProcessName As String) As Integer
        Dim processes() As System.Diagnostics.Process
        processes = System.Diagnostics.Process.GetProcessesByName(sProcessName)
        Return UBound(processes) + 1
    End Function

    ''' <summary>
    ''' CreateObject starts a new server instance for this version's ProgID. If setting Visible
    ''' throws, m_swApp already holds the new instance but the function still returns False.
    ''' </summary>
    Private Function CreateSW_2017(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.25")
            m_swApp.Visible = bVisible
            CreateSW_2017 = True
        Catch ex As Exception
            CreateSW_2017 = False
        End Try
    End Function

    ''' <summary>
    ''' GetObject with no path attaches to an instance already registered as running and throws when
    ''' none is, which gives False. bVisible is not applied here, so the attached instance keeps its
    ''' current visibility.
    ''' </summary>
    Private Function GetSW_2017(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.25")
            GetSW_2017 = True
        Catch ex As Exception
            GetSW_2017 = False
        End Try
    End Function

    ''' <summary>
    ''' Same create pattern as the 2017 method, with ProgID suffix ".24".
    ''' </summary>
    Private Function CreateSW_2016(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.24")
            m_swApp.Visible = bVisible
            CreateSW_2016 = True
        Catch ex As Exception
            CreateSW_2016 = False
        End Try
    End Function

    ''' <summary>
    ''' Same attach pattern, with suffix ".24"; bVisible is unused.
    ''' </summary>
    Private Function GetSW_2016(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.24")
            GetSW_2016 = True
        Catch ex As Exception
            GetSW_2016 = False
        End Try
    End Function

    Private Function CreateSW_2015(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.23")
            m_swApp.Visible = bVisible
            CreateSW_2015 = True
        Catch ex As Exception
            CreateSW_2015 = False
        End Try
    End Function

    Private Function GetSW_2015(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.23")
            GetSW_2015 = True
        Catch ex As Exception
            GetSW_2015 = False
        End Try
    End Function

    Private Function CreateSW_2014(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.22")
            m_swApp.Visible = bVisible
            CreateSW_2014 = True
        Catch ex As Exception
            CreateSW_2014 = False
        End Try
    End Function

    Private Function GetSW_2014(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.22")
            GetSW_2014 = True
        Catch ex As Exception
            GetSW_2014 = False
        End Try
    End Function

    Private Function CreateSW_2013(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.21")
            m_swApp.Visible = bVisible
            CreateSW_2013 = True
        Catch ex As Exception
            CreateSW_2013 = False
        End Try
    End Function

    Private Function GetSW_2013(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.21")
            GetSW_2013 = True
        Catch ex As Exception
            GetSW_2013 = False
        End Try
    End Function

    ''' <summary>
    ''' From 2012 down each version's attach method comes before its create method. The pattern is
    ''' unchanged, with the suffix dropping one per year (".20" here).
    ''' </summary>
    Private Function GetSW_2012(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.20")
            GetSW_2012 = True
        Catch ex As Exception
            GetSW_2012 = False
        End Try
    End Function

    Private Function CreateSW_2012(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.20")
            m_swApp.Visible = bVisible
            CreateSW_2012 = True
        Catch ex As Exception
            CreateSW_2012 = False
        End Try
    End Function

    Private Function GetSW_2011(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.19")
            GetSW_2011 = True
        Catch ex As Exception
            GetSW_2011 = False
        End Try
    End Function

    Private Function CreateSW_2011(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.19")
            m_swApp.Visible = bVisible
            CreateSW_2011 = True
        Catch ex As Exception
            CreateSW_2011 = False
        End Try
    End Function

    Private Function GetSW_2010(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.18")
            GetSW_2010 = True
        Catch ex As Exception
            GetSW_2010 = False
        End Try
    End Function

    Private Function CreateSW_2010(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.18")
            m_swApp.Visible = bVisible
            CreateSW_2010 = True
        Catch ex As Exception
            CreateSW_2010 = False
        End Try
    End Function

    ''' <summary>
    ''' The 2006 to 2009 methods have no access modifier, so they are Public. Get_SW never routes to
    ''' them, so callers must call them directly.
    ''' </summary>
    Function GetSW_2009(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.17")
            GetSW_2009 = True
        Catch ex As Exception
            GetSW_2009 = False
        End Try
    End Function

    Function CreateSW_2009(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.17")
            m_swApp.Visible = bVisible
            CreateSW_2009 = True
        Catch ex As Exception
            CreateSW_2009 = False
        End Try
    End Function

    Function GetSW_2008(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.16")
            GetSW_2008 = True
        Catch ex As Exception
            GetSW_2008 = False
        End Try
    End Function

    Function CreateSW_2008(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.16")
            m_swApp.Visible = bVisible
            CreateSW_2008 = True
        Catch Ex As Exception
            CreateSW_2008 = False
        End Try
    End Function

    Function GetSW_2007(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.15")
            GetSW_2007 = True
        Catch ex As Exception
            GetSW_2007 = False
        End Try
    End Function

    Function CreateSW_2007(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.15")
            m_swApp.Visible = bVisible
            CreateSW_2007 = True
        Catch ex As Exception
            CreateSW_2007 = False
        End Try
    End Function

    Function GetSW_2006(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = GetObject(, "SldWorks.Application.14")
            GetSW_2006 = True
        Catch ex As Exception
            GetSW_2006 = False
        End Try
    End Function

    Function CreateSW_2006(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application.14")
            m_swApp.Visible = bVisible
            CreateSW_2006 = True
        Catch ex As Exception
            CreateSW_2006 = False
        End Try
    End Function

    ''' <summary>
    ''' Dispatches on the year only; for example, 2014 calls GetSW_2014, which attaches with ".22".
    ''' Any year outside 2010 to 2017 returns False without any COM call, and m_swApp is left
    ''' unchanged.
    ''' </summary>
    Public Function Get_SW(ByVal iYearVersion As Integer, Optional ByRef bVisible As Boolean = True) As Boolean
        Select Case iYearVersion
            Case 2017
                Return GetSW_2017(bVisible)
            Case 2016
                Return GetSW_2016(bVisible)
            Case 2015
                Return GetSW_2015(bVisible)
            Case 2014
                Return GetSW_2014(bVisible)
            Case 2013
                Return GetSW_2013(bVisible)
            Case 2012
                Return GetSW_2012(bVisible)
            Case 2011
                Return GetSW_2011(bVisible)
            Case 2010
                Return GetSW_2010(bVisible)
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Attaches to whichever running instance is registered under the version-independent ProgID.
    ''' The bare Catch turns any failure into False, and bVisible is not used.
    ''' </summary>
    Public Overloads Function GetSW(Optional ByRef bVisible As Boolean = True) As Boolean
        ' For the active object, Replace New with GetObject Nothing
        Try
            m_swApp = GetObject(, "SldWorks.Application")
            GetSW = True
        Catch
            GetSW = False
        End Try
    End Function

    ''' <summary>
    ''' Starts an instance of whatever version is registered for the unnumbered ProgID, then applies
    ''' bVisible to it.
    ''' </summary>
    Public Overloads Function CreateSW(Optional ByRef bVisible As Boolean = True) As Boolean
        Try
            m_swApp = CreateObject("SldWorks.Application")
            m_swApp.Visible = bVisible
            CreateSW = True
        Catch Ex As Exception
            CreateSW = False
        End Try
    End Function

    ''' <summary>
    ''' Covers 2006 through 2016 only. Any other year, including 2017, falls to Case Else and
    ''' returns False without contacting COM.
    ''' </summary>
    Public Overloads Function CreateSW(ByVal iYearVersion As Integer, Optional ByRef bVisible As Boolean = True) As Boolean
        Select Case iYearVersion
            Case 2016
                Return CreateSW_2016(bVisible)
            Case 2015
                Return CreateSW_2015(bVisible)
            Case 2014
                Return CreateSW_2014(bVisible)
            Case 2013
                Return CreateSW_2013(bVisible)
            Case 2012
                Return CreateSW_2012(bVisible)
            Case 2011
                Return CreateSW_2011(bVisible)
            Case 2010
                Return CreateSW_2010(bVisible)
            Case 2009
                Return CreateSW_2009(bVisible)
            Case 2008
                Return CreateSW_2008(bVisible)
            Case 2007
                Return CreateSW_2007(bVisible)
            Case 2006
                Return CreateSW_2006(bVisible)
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' ActiveDoc returns Nothing when no document is active, so m_swModelDoc becomes Nothing and
    ''' the result is False. If m_swApp is Nothing, the late-bound call throws and is also reported
    ''' as False.
    ''' </summary>
    Public Function SetActiveModelDoc() As Boolean
        Try
            m_swModelDoc = m_swApp.ActiveDoc
            If IsNothing(m_swModelDoc) Then
                SetActiveModelDoc = False
                Exit Function
            End If
            SetActiveModelDoc = True
        Catch ex As Exception
            SetActiveModelDoc = False
        End Try
    End Function

    '------------------------------------------------
    ' Get the currently active Document's path or name
    ' Returns full path
    '------------------------------------------------
    Public ReadOnly Property GetActiveDocPath() As String
        Get
            ' An unsaved document's path name is empty, and GetFullPath throws on an empty string.
            ' That case therefore returns "", the same as having no current document.
            Try
                GetActiveDocPath = IO.Path.GetFullPath(m_swModelDoc.GetPathName())
            Catch ex As Exception
                GetActiveDocPath = ""
            End Try
        End Get
    End Property

    Public ReadOnly Property GetSheetNames() As Object()
        Get
            Try
                ' Any failure, including a missing current document, returns Nothing rather than
                ' an empty array. Callers must test for Nothing before iterating.
                GetSheetNames = m_swModelDoc.GetSheetNames
            Catch ex As Exception
                GetSheetNames = Nothing
            End Try
        End Get
    End Property

    Public Function ActivateSheet(ByVal sSheetName As String) As Boolean
        ' Unlike the neighbouring members, this has no Try, so a missing document or a failed
        ' late-bound call throws to the caller.
        Return m_swModelDoc.ActivateSheet(sSheetName)
    End Function

    Public Function ActivateDocByName(ByRef sFullName As String)
        Dim iErrors As Integer
        ' iErrors receives the error code from ActivateDoc2 and is then discarded. m_swModelDoc is
        ' replaced by the result even when activation returns Nothing.
        m_swModelDoc = m_swApp.ActivateDoc2(sFullName, True, iErrors)
        ' Returns the same object now stored in m_swModelDoc, so a caller can test the result with
        ' IsNothing to learn whether activation worked.
        Return m_swModelDoc
    End Function

    ''' <summary>
    ''' Lets a caller replace the document that ActivateSheet, GetSheetNames and GetActiveDocPath
    ''' act on; no type check is made.
    ''' </summary>
    Public Property GetSetModelDoc()
        Get
            GetSetModelDoc = m_swModelDoc
        End Get

        Set(ByVal Value)
            m_swModelDoc = Value
        End Set
    End Property

    ''' <summary>
    ''' Walks the server's document chain from GetFirstDocument through GetNext and collects only
    ''' visible documents. sDummy is never read.
    ''' </summary>
    Function GetAllOpenDocumentFullNames(ByVal sDummy As String) As String()
        ' Start with an empty String
        Dim sFullNames() As String
        Dim i As Integer = 0
        ' The array is always kept one slot longer than the number of names stored. The next free
        ' slot is therefore UBound.
        ReDim sFullNames(i)

        ' No Try surrounds this walk, so a missing m_swApp throws to the caller.
        Dim swDoc As Object = m_swApp.GetFirstDocument()
        Do While swDoc IsNot Nothing
            If swDoc.Visible Then
                ' Uses the saved path when there is one. An unsaved document has an empty path, so
                ' its title is used instead, which keeps every entry non-empty.
                sFullNames(UBound(sFullNames)) = swDoc.GetPathName
                If Len(sFullNames(UBound(sFullNames))) = 0 Then
                    sFullNames(UBound(sFullNames)) = swDoc.GetTitle
                End If
                ReDim Preserve sFullNames(UBound(sFullNames) + 1)
            End If
            swDoc = swDoc.GetNext
        Loop

        ' Trims the spare slot. With two visible documents, UBound is 2 and becomes 1. With none,
        ' UBound 0 becomes -1, giving a zero-length array rather than Nothing.
        ReDim Preserve sFullNames(UBound(sFullNames) - 1)
        Return sFullNames
    End Function

End Class
