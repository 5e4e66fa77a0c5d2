' Wraps a DataGridView in a user control that adds a Total/Selected count label, a clear-list
' button, row reordering by drag, file drops that add one row per path, and custom row painting.
' Grid events are handled privately and re-raised as the control's own events, so a host
' subscribes to the control rather than to the inner grid. A row drag needs MouseDown to record
' rowIndexSrc and dragBoxSrc before MouseMove can start it. DragOver then picks the effect, and
' DragDrop moves cell values through MoveRow, ShiftRows and SwapCell. RowPrePaint removes the
' per-cell focus so that RowPostPaint can draw one focus rectangle across the whole row.
' CurrentCellChanged and ColumnWidthChanged invalidate the areas those drawings cover.
Imports System.Drawing.Drawing2D

Partial Public Class UserDGV


#Region "Events"
    ''' <summary>
    ''' Each event is raised by the matching grid handler below with the grid's own sender and
    ''' arguments. Under Mono, the double-click events can also come from MouseDoubleClick with
    ''' arguments built from a hit test.
    ''' </summary>
    Public Event DataGridView_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    Public Event DataGridView_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    Public Event DataGridView_CellContentDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    Public Event DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    Public Event DataGridView_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
    Public Event DataGridView_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
    Public Event DataGridView_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event DataGridView_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As DataGridViewCellToolTipTextNeededEventArgs)
    Public Event DataGridView_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event DataGridView_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
    Public Event DataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
    Public Event DataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event DataGridView_SortCompare(ByVal sender As Object, ByVal e As DataGridViewSortCompareEventArgs)
    Public Event DataGridView_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs)
    Public Event DataGridView_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs)
#End Region

#Region "Local Variables"
    ''' <summary>
    ''' MouseDown sets dragBoxSrc and rowIndexSrc on every press, and MouseMove and DragDrop read
    ''' them, so a drag always refers to the row last pressed; rowIndexTar is only set at drop time.
    ''' </summary>
    Dim dragBoxSrc As Rectangle
    Dim rowIndexSrc As Integer
    Dim rowIndexTar As Integer
    ''' <summary>
    ''' Holds the row of the previous current cell, or -1 when there was none, for
    ''' CurrentCellChanged to repaint.
    ''' </summary>
    Dim oldRowIndex As Integer = 0

#End Region

#Region "Constructor"

    ''' <summary>
    ''' MouseDown is attached with AddHandler rather than Handles. StandardTab makes Tab move focus
    ''' out of the grid instead of from cell to cell.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ToolTip1.SetToolTip(btnClearList, "Clears selected items from the list or clears them all if no item is selected.")
        DataGridView1.StandardTab = True
        AddHandler DataGridView1.MouseDown, AddressOf dataGridView1_MouseDown
    End Sub
#End Region


#Region "Event Handlers for DataGridView"

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        RaiseEvent DataGridView_CellClick(sender, e)
    End Sub

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        RaiseEvent DataGridView_CellMouseEnter(sender, e)
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        RaiseEvent DataGridView_ColumnHeaderMouseDoubleClick(sender, e)
    End Sub

    Public Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        RaiseEvent DataGridView_CellContentClick(sender, e)
    End Sub

    Public Sub DataGridView1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        RaiseEvent DataGridView_CellContentDoubleClick(sender, e)
    End Sub

    Public Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        RaiseEvent DataGridView_CellDoubleClick(sender, e)
    End Sub

    Private Sub DataGridView1_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles DataGridView1.CellToolTipTextNeeded
        RaiseEvent DataGridView_CellToolTipTextNeeded(sender, e)
    End Sub

    Private Sub DataGridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        RaiseEvent DataGridView_MouseUp(sender, e)
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        RaiseEvent DataGridView_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Mono's grid never raises CellContentDoubleClick nor ColumnHeaderMouseDoubleClick; there
    ''' both are raised from the grid's own mouse double click. Windows raises them itself.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        ' Outside Mono the method returns at once, so these events are not raised a second time.
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim hit As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        If hit.Type = DataGridViewHitTestType.Cell Then
            RaiseEvent DataGridView_CellContentDoubleClick(sender, New DataGridViewCellEventArgs(hit.ColumnIndex, hit.RowIndex))
        ElseIf hit.Type = DataGridViewHitTestType.ColumnHeader Then
            ' Row index -1 marks the header row; the original MouseEventArgs is passed on for its
            ' button and click count.
            RaiseEvent DataGridView_ColumnHeaderMouseDoubleClick(sender, New DataGridViewCellMouseEventArgs(hit.ColumnIndex, -1, e.X, e.Y, e))
        End If
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' The label is refreshed here and in RowsRemoved and SelectionChanged, so it follows each
        ' add, removal and selection change.
        Label1.Text = "Total: " & clsDataSetUtility.GetRowCount(DataGridView1).ToString & _
                                    ", Selected: " & clsDataSetUtility.GetSelectedRowsCount(DataGridView1).ToString
        RaiseEvent DataGridView_RowsAdded(sender, e)
    End Sub

    Private Sub DataGridView1_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseDoubleClick
        RaiseEvent RowHeaderMouseDoubleClick(sender, e)
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Here the selected figure is read straight from SelectedRows.Count rather than through
        ' the utility helper.
        Label1.Text = "Total: " & clsDataSetUtility.GetRowCount(DataGridView1).ToString & _
                                    ", Selected: " & DataGridView1.SelectedRows.Count.ToString

        RaiseEvent DataGridView_RowsRemoved(sender, e)
    End Sub


    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

        Label1.Text = "Total: " & clsDataSetUtility.GetRowCount(DataGridView1).ToString & _
                                   ", Selected: " & clsDataSetUtility.GetSelectedRowsCount(DataGridView1).ToString
        RaiseEvent DataGridView_SelectionChanged(sender, e)

    End Sub

    Private Sub DataGridView1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare
        RaiseEvent DataGridView_SortCompare(sender, e)
    End Sub

#End Region


#Region "Clear Lst"

    Private Sub btnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearList.Click
        ' With a selection, only the selected rows are removed; otherwise every row counted by
        ' GetRowCount is removed.
        If DataGridView1.SelectedRows.Count > 0 Then
            For Each r As DataGridViewRow In DataGridView1.SelectedRows
                ' The uncommitted new row cannot be removed, so it is skipped.
                If Not r.IsNewRow Then
                    DataGridView1.Rows.Remove(r)
                End If
            Next
        Else
            ' Counting down keeps the lower indices valid as rows go. With a count of 3, rows 2, 1
            ' and 0 are removed in that order, and a count of 0 runs no pass.
            For l As Integer = clsDataSetUtility.GetRowCount(DataGridView1) - 1 To 0 Step -1
                DataGridView1.Rows.RemoveAt(DataGridView1.Rows(l).Index)
            Next
        End If
        DataGridView1.ClearSelection()
    End Sub
#End Region


#Region "Drag and Drop"

    ''' <summary>
    ''' Records the row under the pointer and a drag box around it: a drag starts once the pointer
    ''' leaves the box. Off a row the box is empty, so no row drag starts.
    ''' </summary>
    Private Sub dataGridView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        rowIndexSrc = DataGridView1.HitTest(e.X, e.Y).RowIndex
        If rowIndexSrc >= 0 Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The box is centred on the press point; with a DragSize of 4×4 and a press at (100,
            ' 50), the box is x 98, y 48, 4 wide and 4 high.
            dragBoxSrc = New Rectangle(New Point(e.X - dragSize.Width \ 2, e.Y - dragSize.Height \ 2), dragSize)
        Else
            dragBoxSrc = Rectangle.Empty
        End If
    End Sub

    Private Function IsCellOrRowHeader(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' Column headers and empty grid area return False, so neither is a valid place to drop a
        ' row.
        Select Case DataGridView1.HitTest(x, y).Type
            Case DataGridViewHitTestType.Cell, DataGridViewHitTestType.RowHeader
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The handler is attached to the grid's MouseMove, and it only acts while the left
    ''' button is held. Outside a cell or row header it starts a drag that allows no effect. Inside,
    ''' a Move drag starts once the pointer leaves dragBoxSrc; an empty box never starts one.
    ''' </summary>
    Private Sub dataGridView1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseMove

        ' The And mask tests only the left button, so the drag still proceeds when other buttons
        ' are held too.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The rowIndexSrc check keeps Rows(rowIndexSrc) in range. A drag allowing None lets
            ' the pointer leave the cells without any drop taking effect.
            If Not IsCellOrRowHeader(e.X, e.Y) AndAlso rowIndexSrc >= 0 Then
                DataGridView1.DoDragDrop(DataGridView1.Rows(rowIndexSrc), DragDropEffects.None)
            Else
                If dragBoxSrc <> Rectangle.Empty AndAlso Not dragBoxSrc.Contains(e.X, e.Y) Then
                    ' DoDragDrop blocks until the drag ends and carries the pressed
                    ' DataGridViewRow as its data.
                    DataGridView1.DoDragDrop(DataGridView1.Rows(rowIndexSrc), DragDropEffects.Move)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The target cell takes the source value, and tmp0 returns the displaced target value for
    ''' ShiftRows to carry on. The source cell is not written here.
    ''' </summary>
    Private Sub SwapCell(ByVal c As Integer, ByVal srcRow As Integer, ByVal tarRow As Integer, ByRef tmp0 As Object, ByRef tmp1 As Object)
        Dim srcCell As DataGridViewCell = DataGridView1.Rows(srcRow).Cells(c)
        Dim tarCell As DataGridViewCell = DataGridView1.Rows(tarRow).Cells(c)
        tmp0 = tarCell.Value
        tmp1 = srcCell.Value
        tarCell.Value = tmp1
    End Sub

    ''' <summary>
    ''' Rows are moved value by value, column by column, so the DataGridViewRow objects stay where
    ''' they are and only cell values change places.
    ''' </summary>
    Private Sub MoveRow(ByVal srcRow As Integer, ByVal tarRow As Integer)
        Dim colCount As Integer = DataGridView1.Rows(srcRow).Cells.Count
        For c As Integer = 0 To colCount - 1
            ShiftRows(srcRow, tarRow, c)
        Next
    End Sub

    Private Sub ShiftRows(ByVal srcRow As Integer, ByVal tarRow As Integer, ByVal c As Integer)
        Dim tmp0 As Object = Nothing, tmp1 As Object = Nothing
        Dim direct As Integer
        Dim r As Integer
        SwapCell(c, srcRow, tarRow, tmp0, tmp1)
        ' direct is the step from the target back toward the source: +1 when the target lies above
        ' the source, -1 when it lies below.
        direct = If(tarRow < srcRow, 1, -1)
        r = tarRow + direct
        ' Each pass writes the carried value into row r and picks up that row's old value, ending
        ' after the source row. With src 4 and tar 1, rows 1–4 become old 4, old 1, old 2, old 3.
        ' When src equals tar the loop never runs.
        Do While (r <> srcRow + direct)
            '  swap value
            tmp1 = DataGridView1.Rows(r).Cells(c).Value
            DataGridView1.Rows(r).Cells(c).Value = tmp0
            tmp0 = tmp1
            r = r + direct
        Loop
        ' This runs once per column, so the target row ends up selected and current at column 0.
        DataGridView1.Rows(tarRow).Selected = True
        DataGridView1.CurrentCell = DataGridView1.Rows(tarRow).Cells(0)
    End Sub

    Private Sub dataGridView1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles DataGridView1.DragOver
        ' Only a drag allowing exactly Move, which is the row drag started in MouseMove, is
        ' steered here. It gets Move over a cell or row header and None anywhere else.
        If e.AllowedEffect = DragDropEffects.Move Then
            ' DragEventArgs coordinates are in screen space, so they are converted to the grid's
            ' client space before hit testing.
            Dim p As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
            If IsCellOrRowHeader(p.X, p.Y) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        ElseIf e.AllowedEffect = (DragDropEffects.Link Or DragDropEffects.Move Or DragDropEffects.Copy) Then
        End If
    End Sub

    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        ' File drags are accepted with every effect, and the host's handler, raised after this,
        ' can still change e.Effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
        RaiseEvent DataGridView_DragEnter(sender, e)
    End Sub

    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        Dim a As String()
        Dim i As Integer


        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Each dropped path becomes one new row, with the path as the value of its first cell.
            a = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For i = 0 To a.Length - 1
                DataGridView1.Rows.Add(a(i))
            Next
            DataGridView1.ClearSelection()
        End If
        ' The target row comes from the drop point, converted from screen coordinates like in
        ' DragOver.
        Dim p As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
        rowIndexTar = DataGridView1.HitTest(p.X, p.Y).RowIndex
        ' MoveRow runs only when the resolved effect is Move, which DragOver sets for a row drag
        ' over a cell or row header.
        If e.Effect = DragDropEffects.Move Then
            MoveRow(rowIndexSrc, rowIndexTar)
        End If

        RaiseEvent DataGridView_DragDrop(sender, e)
    End Sub

    Public Sub dataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        ' The gradient and the focus rectangle span the width of all visible columns, so resizing
        ' one column changes the rectangle for every row.
        DataGridView1.Invalidate()
    End Sub

    ''' <summary>
    ''' Repaints the row that lost the current cell so its row-wide focus rectangle is erased.
    ''' CurrentCellAddress.Y is -1 when there is no current cell, which the check skips, as it
    ''' skips a row that a removal took away.
    ''' </summary>
    Public Sub dataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        If oldRowIndex <> -1 AndAlso oldRowIndex < DataGridView1.RowCount Then
            DataGridView1.InvalidateRow(oldRowIndex)
        End If
        ' Stored after the repaint, so the next change erases this row's focus rectangle.
        oldRowIndex = DataGridView1.CurrentCellAddress.Y
    End Sub

    Public Sub dataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        ' Per-cell focus is dropped here because RowPostPaint draws one focus rectangle across the
        ' whole row instead.
        e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
        If (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
            ' Starts after the row headers and spans the visible column widths less the horizontal
            ' scroll. With headers 40 wide, columns 100 and 150, and a scroll of 30, that gives x
            ' 40 and width 221.
            Dim r As New Rectangle(DataGridView1.RowHeadersWidth, _
                                   e.RowBounds.Top, _
                                   DataGridView1.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - _
                                   DataGridView1.HorizontalScrollingOffset + 1, _
                                   e.RowBounds.Height)
            ' The gradient runs left to right from the grid's selection back colour to the row's
            ' inherited fore colour.
            Using b As New LinearGradientBrush(r, _
                        DataGridView1.DefaultCellStyle.SelectionBackColor, _
                        e.InheritedRowStyle.ForeColor, _
                        LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(b, r)
            End Using
        End If
    End Sub

    Public Sub dataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint

        Dim r As New Rectangle(DataGridView1.RowHeadersWidth, _
                                   e.RowBounds.Top, _
                                   DataGridView1.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) - _
                                   DataGridView1.HorizontalScrollingOffset + 1, _
                                   e.RowBounds.Height)

        Dim b As SolidBrush = Nothing
        Try
            If (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                b = New SolidBrush(e.InheritedRowStyle.SelectionForeColor)
            Else
                b = New SolidBrush(e.InheritedRowStyle.ForeColor)
            End If

        Finally
            b.Dispose()
        End Try

        ' Only the row holding the current cell gets the row-wide focus rectangle.
        If DataGridView1.CurrentCellAddress.Y = e.RowIndex Then
            e.DrawFocus(r, True)
        End If

    End Sub

    Public Sub dataGridView1_RowHeightChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.RowHeightChanged

        ' ht is the row's content height: its preferred height without its current bottom padding.
        ' With a preferred height of 30 and a bottom padding of 5, ht is 25. If the row is resized
        ' to 40, the bottom padding becomes 15, so the extra height turns into padding below the
        ' content.
        Dim ht As Integer = e.Row.GetPreferredHeight(e.Row.Index, DataGridViewAutoSizeRowMode.AllCellsExceptHeader, True) - _
                            e.Row.DefaultCellStyle.Padding.Bottom
        Dim p As Padding = e.Row.DefaultCellStyle.Padding
        p.Bottom = e.Row.Height - ht
        e.Row.DefaultCellStyle.Padding = p
    End Sub
#End Region

End Class
