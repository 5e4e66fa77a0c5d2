' Fills Form1's ListBoxTempBOM with a temporary bill of materials by walking an assembly's
' component tree depth first. TraverseComponent is entered at Level 0 for the open document, which
' writes the root row, and MakeTempBOM clears the list for that row. It then recurses into the
' children with Level raised by one, and each child writes its own row before any of its own
' children. Each row takes a name from the configuration's alternate BOM name or from the
' component name, the user columns named by ColName, and optionally GENERICPARTNO. NewParseString
' splits names and paths on separators.
Partial Public Class clsSW_LateBind

    ''' <summary>
    ''' Level 0 means the open document itself, and Component2 is expected to be its root component.
    ''' Level 1 and deeper are child components. At Level 1 and deeper, MultiMode decides whether to
    ''' recurse further: when it is False, only the root and its direct children are listed.
    ''' </summary>
    Private Sub TraverseComponent(ByRef oForm1 As Form1, ByVal Level As Integer, ByVal Component2 As Object, ByVal MultiMode As Boolean)
        Dim Child2
        Dim Children 'siehe SKIZZE 3
        Dim ChildrenCount As Integer
        Dim ChildCount As Integer
        Dim ConfigName As String
        Dim ComponentNameFull As String
        Dim ComponentName As String
        Dim Desc As String
        Dim PartNo
        Dim Rev As String
        Dim I As Integer
        Dim ItemName As String = ""
        Dim Temp(8) As String
        Dim ModelDoc2
        Dim swConfig

        If Level > 0 Then
            'Don't drag hidden or suppressed components into PrintWindow
            If oForm1.chkBOM_Hidden_Components.Checked = False And Component2.Visible = swConst.swComponentVisibilityState_e.swComponentHidden Then Exit Sub
            ' A suppressed component is skipped entirely, together with its subtree.
            If Not Component2.IsSuppressed Then

                ConfigName = Component2.ReferencedConfiguration
                ComponentNameFull = Component2.Name
                ModelDoc2 = Component2.GetModelDoc
                swConfig = ModelDoc2.GetConfigurationByName(ConfigName)
                sReadOnly = ""
                ' "@" marks a model opened read-only; it fills any "<RO>" column.
                If ModelDoc2.IsOpenedReadOnly Then sReadOnly = "@"

                ' If the alternate BOM name is enabled but blank, the configuration name is used
                ' instead.
                If swConfig.UseAlternateNameInBOM = True Then
                    Dim szAltName As String
                    szAltName = swConfig.AlternateName
                    ComponentName = szAltName
                    If szAltName = "" Then
                        ComponentName = swConfig.Name
                    End If
                Else
                    ' The text after the last "/" is taken, then the text before the last "-". For
                    ' example, "SubA-1/Part-2" gives "Part-2", then "Part".
                    ComponentName = NewParseString(NewParseString(ComponentNameFull & "", "/", True, 1), "-", True, 0)
                End If

                'Include Subassembly Name in BOM
                If NewParseString(ComponentNameFull & "", "/", True, 2) = "" Then
                    ItemName = ComponentName
                Else
                    ' For "SubA-1/Part-2", the text before the last "/" is "SubA-1", so ItemName
                    ' becomes "SubA-1/Part".
                    ItemName = NewParseString(ComponentNameFull & "", "/", True, 0) + "/" + ComponentName + ""
                End If

                'Set Values for Properties Listed in MainForm
                For I = 3 To 6
                    ' Columns 3 to 6 are user-chosen. The tokens "<CONFIG>", "<RO>" and "<DIR>"
                    ' pull built-in values, and any other name is read as a custom property.
                    If ColName(I) = "" Then
                        Temp(I) = ""
                    ElseIf ColName(I) = "<CONFIG>" Then
                        Temp(I) = Component2.ReferencedConfiguration
                    ElseIf ColName(I) = "<RO>" Then
                        Temp(I) = sReadOnly
                    ElseIf ColName(I) = "<DIR>" Then
                        Temp(I) = Component2.GetPathName
                    Else
                        Temp(I) = ModelDoc2.CustomInfo2(swConfig.Name, ColName(I))
                        ' The configuration-specific property wins. An empty value falls back to
                        ' the document-level property, which is read with an empty configuration
                        ' name.
                        If Temp(I) = "" Then Temp(I) = ModelDoc2.CustomInfo2("", ColName(I))
                    End If
                Next I

                'Include GENERICPARTNO in BOM if checked by user
                If oForm1.chkBOM_Generic_Part_Number.Checked = True Then
                    PartNo = ModelDoc2.CustomInfo2("", "GENERICPARTNO")
                    ' A non-empty generic part number replaces the derived item name, but not the
                    ' first column, which still uses ComponentName.
                    If PartNo <> "" Then ItemName = PartNo
                End If

                'Open Temp BOM
                If ComponentName <> "" Then
                    If FlatLevelBOM = False Then
                        TempName = Component2.Name
                        ' In the non-flat layout, the first column gets a "-1" suffix. Deeper
                        ' levels are also prefixed with the parent path, so "SubA-1/Part-2" with
                        ' ComponentName "Part" becomes "SubA-1/Part-1".
                        If Level > 1 Then
                            ComponentName = NewParseString(TempName & "", "/", True, 0) & "/" & ComponentName & "-1"
                        Else
                            ComponentName = ComponentName & "-1"
                        End If
                    End If
                    Call MakeTempBOM(oForm1, Level, ComponentName & "", ItemName, Temp(2), Temp(3), Temp(4), Temp(5), Temp(6), Temp(7), Temp(8))
                End If

                If MultiMode = True Then
                    Children = Component2.GetChildren
                    ' UBound gives the last index, so adding one gives the element count for the
                    ' zero-based loop.
                    ChildrenCount = UBound(Children) + 1
                    For ChildCount = 0 To ChildrenCount - 1
                        Child2 = Children(ChildCount)
                        Call TraverseComponent(oForm1, Level + 1, Child2, MultiMode)
                    Next ChildCount
                End If
            End If

        Else 'Subassemblies are never called with level=0
            ' The text before the last "\" in the document path, which is its folder.
            MasterPath = NewParseString(m_swModelDoc.GetPathName + "", "\", True, 0)
            If m_swModelDoc.IsOpenedReadOnly Then sReadOnly = "@" Else sReadOnly = ""
            oConfiguration = m_swModelDoc.GetActiveConfiguration

            If oConfiguration.UseAlternateNameInBOM = True Then
                Dim szAltName As String
                szAltName = oConfiguration.AlternateName
                ComponentName = szAltName
                If szAltName = "" Then
                    ComponentName = oConfiguration.Name
                End If
            Else
                ' The title is upper-cased, then cut before the first ".SLD", so "bracket.sldasm"
                ' becomes "BRACKET".
                ComponentName = NewParseString(UCase(m_swModelDoc.GetTitle), ".SLD", False, 0)
            End If
            ItemName = ComponentName

            Rev = m_swModelDoc.CustomInfo2("", "REVISION")
            Desc = m_swModelDoc.CustomInfo2(oConfiguration.Name, "DESCRIPTION")
            ' With no configuration-specific DESCRIPTION, the document-level DESCRIPTION and
            ' DESCRIPTION2 are joined with a space.
            If Desc = "" Then
                Desc = m_swModelDoc.CustomInfo2("", "DESCRIPTION") + " " + m_swModelDoc.CustomInfo2("", "DESCRIPTION2")
            Else
                Desc = m_swModelDoc.CustomInfo2(oConfiguration.Name, "DESCRIPTION") + " " + m_swModelDoc.CustomInfo2(oConfiguration.Name, "DESCRIPTION2")
            End If

            'Set Values for Properties Listed in MainForm
            For I = 3 To 6
                If ColName(I) = "" Then
                    Temp(I) = ""
                ElseIf ColName(I) = "<CONFIG>" Then
                    Temp(I) = oConfiguration.Name
                ElseIf ColName(I) = "<RO>" Then
                    Temp(I) = sReadOnly
                ElseIf ColName(I) = "<DIR>" Then
                    Temp(I) = m_swModelDoc.GetPathName
                Else
                    Temp(I) = m_swModelDoc.CustomInfo2(oConfiguration.Name, ColName(I))
                    If Temp(I) = "" Then Temp(I) = m_swModelDoc.CustomInfo2("", ColName(I))
                End If
            Next I

            'Include GENERICPARTNO in BOM if checked by user
            If oForm1.chkBOM_Generic_Part_Number.Checked = True Then
                PartNo = m_swModelDoc.CustomInfo2("", "GENERICPARTNO")
                If PartNo <> "" Then ItemName = PartNo
            End If

            'Open Temp BOM
            If ComponentName <> "" Then
                Call MakeTempBOM(oForm1, Level, ComponentName & "", ItemName, Temp(2), Temp(3), Temp(4), Temp(5), Temp(6), Temp(7), Temp(8))
            End If
            ' The root's children are always traversed regardless of MultiMode. MultiMode only
            ' controls recursion below Level 1.
            Children = Component2.GetChildren
            ChildrenCount = UBound(Children) + 1
            For ChildCount = 0 To ChildrenCount - 1
                Child2 = Children(ChildCount)
                Call TraverseComponent(oForm1, Level + 1, Child2, MultiMode)
            Next ChildCount
        End If
    End Sub


    Function NewParseString(ByVal theString As String, ByVal stringToFind As String, ByVal Occur As Boolean, ByVal StrRet As Integer)
        Dim foundSpot As Integer = 0
        Dim count As Integer
        count = 1
        ' With Occur True, foundSpot ends at the last match; otherwise it keeps the first. A
        ' string of length 0 or 1 never enters the loop.
        Do While count < Len(theString)
            Dim x As Integer = InStr(count, theString, stringToFind)
            If x <> 0 Then
                If Occur <> 0 Then
                    foundSpot = x
                Else
                    If foundSpot = 0 Then foundSpot = x
                End If
                count = x + 1
            Else
                count = Len(theString)
            End If
        Loop
        If foundSpot <> 0 Then
            ' StrRet 0 returns the text before the match, and any other value returns the text
            ' after it. For example, "a/b/c" with "/" and Occur True gives "a/b" or "c".
            If StrRet = 0 Then
                theString = Mid(theString, 1, foundSpot - 1)
            Else
                theString = Mid(theString, foundSpot + (Len(stringToFind)))
            End If
        Else
            ' With no match, StrRet 2 returns "", while other values return the input unchanged.
            If StrRet = 2 Then
                theString = ""
            End If
        End If
        NewParseString = theString
    End Function

    Sub MakeTempBOM(ByRef oForm1 As Form1, ByVal Level As Integer, ByVal ItemNameFull As String, ByVal ItemName As String, ByVal User1 As String, ByVal User2 As String, ByVal User3 As String, ByVal User4 As String, ByVal User5 As String, ByVal User6 As String, ByVal User7 As String)
        ' The root row clears the list. It is added before any child is traversed, so child rows
        ' follow it. One row per component: the full name, then the item name, the count and the
        ' user columns.
        If Level = 0 Then
            oForm1.ListBoxTempBOM.Items.Clear()
        End If
        Dim lvi As New System.Windows.Forms.ListViewItem(ItemNameFull)
        ' The integer 1 becomes the text "1" in the quantity column. Repeated components are not
        ' merged here; each appears as its own row.
        Dim sub1() As String = New String() {ItemName, 1, User1, User2, User3, User4, User5, User6, User7}
        lvi.SubItems.AddRange(sub1)
        oForm1.ListBoxTempBOM.Items.Add(lvi)
    End Sub

End Class
