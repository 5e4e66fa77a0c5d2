Imports System.IO

''' <summary>
''' Keeps the values of a form's input controls from one run to the next: text boxes, check
''' boxes, radio buttons and the selected item of list and combo boxes, found down through every
''' container. Each form has its own settings file in the user's application data folder, keyed
''' by control name.
''' </summary>
Public Class clsMainFormSettings

    Private m_bFirstRunOnThisPC As Boolean = True

    ''' <summary>
    ''' True until the settings of the form last loaded were saved once on this PC.
    ''' </summary>
    Public ReadOnly Property FirstRunOnThisPC() As Boolean
        Get
            Return m_bFirstRunOnThisPC
        End Get
    End Property

    Public Shared Function SettingsFileName(ByVal frm As Form) As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(clsLogToFile.LogFileName), frm.Name & "_Settings.xml")
    End Function

    Public Sub LoadFormSettings(ByVal frm As Form)
        Dim sFile As String = SettingsFileName(frm)
        m_bFirstRunOnThisPC = Not File.Exists(sFile)
        If m_bFirstRunOnThisPC Then Exit Sub
        Dim dt As DataTable = NewTable()
        Try
            dt.ReadXml(sFile)
        Catch ex As Exception
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exception, ex.Message, sFile)
            Exit Sub
        End Try
        Dim oValues As New Dictionary(Of String, String)
        For Each r As DataRow In dt.Rows
            oValues(r("Name").ToString) = r("Value").ToString
        Next
        For Each ctl As Control In InputControls(frm)
            If oValues.ContainsKey(ctl.Name) Then SetValue(ctl, oValues(ctl.Name))
        Next
    End Sub

    Public Sub SaveFormSettings(ByVal frm As Form)
        Dim dt As DataTable = NewTable()
        For Each ctl As Control In InputControls(frm)
            dt.Rows.Add(ctl.Name, GetValue(ctl))
        Next
        Try
            Directory.CreateDirectory(IO.Path.GetDirectoryName(SettingsFileName(frm)))
            dt.WriteXml(SettingsFileName(frm))
            m_bFirstRunOnThisPC = False
        Catch ex As Exception
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Exception, ex.Message, SettingsFileName(frm))
        End Try
    End Sub

    Private Shared Function NewTable() As DataTable
        Dim dt As New DataTable("Setting")
        dt.Columns.Add("Name", GetType(String))
        dt.Columns.Add("Value", GetType(String))
        Return dt
    End Function

    ''' <summary>
    ''' The named input controls under ctlParent, children before their containers' siblings.
    ''' </summary>
    Private Shared Function InputControls(ByVal ctlParent As Control) As List(Of Control)
        Dim oList As New List(Of Control)
        For Each ctl As Control In ctlParent.Controls
            If ctl.Name <> "" AndAlso (TypeOf ctl Is TextBox OrElse TypeOf ctl Is CheckBox OrElse TypeOf ctl Is RadioButton OrElse TypeOf ctl Is ListBox OrElse TypeOf ctl Is ComboBox) Then
                oList.Add(ctl)
            End If
            oList.AddRange(InputControls(ctl))
        Next
        Return oList
    End Function

    Private Shared Function GetValue(ByVal ctl As Control) As String
        If TypeOf ctl Is CheckBox Then Return CType(ctl, CheckBox).Checked.ToString
        If TypeOf ctl Is RadioButton Then Return CType(ctl, RadioButton).Checked.ToString
        Return ctl.Text
    End Function

    ''' <summary>
    ''' A list or combo box gets its text even while it has no items yet: the form fills the items
    ''' later and selects the matching one by assigning the text again (lstPlotDevices.Text =
    ''' lstPlotDevices.Text in Form1_Load).
    ''' </summary>
    Private Shared Sub SetValue(ByVal ctl As Control, ByVal sValue As String)
        If TypeOf ctl Is CheckBox Then
            CType(ctl, CheckBox).Checked = CBool(sValue)
        ElseIf TypeOf ctl Is RadioButton Then
            CType(ctl, RadioButton).Checked = CBool(sValue)
        Else
            ctl.Text = sValue
        End If
    End Sub

End Class
