''' <summary>
''' Lists the workbooks open in the running Excel. OK (or a double-click) hands the chosen one
''' back, by its full path, in Tag; Cancel or closing the window leaves Tag Nothing.
''' </summary>
Public Class FormFoundExelFiles
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstExcelFiles As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lstExcelFiles = New System.Windows.Forms.ListBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstExcelFiles
        '
        Me.lstExcelFiles.Location = New System.Drawing.Point(12, 12)
        Me.lstExcelFiles.Name = "lstExcelFiles"
        Me.lstExcelFiles.Size = New System.Drawing.Size(460, 160)
        Me.lstExcelFiles.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(316, 180)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(397, 180)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FormFoundExelFiles
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(484, 215)
        Me.Controls.Add(Me.lstExcelFiles)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFoundExelFiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select an open Excel file"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' The callers have just connected to Excel, so the running instance is there.
    ''' </summary>
    Private Sub FormFoundExelFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oExcel As Object = GetObject(, "Excel.Application")
        For Each oWorkbook As Object In oExcel.Workbooks
            lstExcelFiles.Items.Add(oWorkbook.FullName)
        Next
        ' Preselecting the first workbook lets OK or Enter (the AcceptButton) return it at once;
        ' with no workbooks nothing is selected, and OK closes with Tag unset.
        If lstExcelFiles.Items.Count > 0 Then lstExcelFiles.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, lstExcelFiles.DoubleClick
        ' The double-click shares this handler, so it returns whatever item is selected, even when
        ' the click lands on empty list space.
        If Not lstExcelFiles.SelectedItem Is Nothing Then Me.Tag = lstExcelFiles.SelectedItem.ToString
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clearing Tag drops any path that an earlier OK on this same form instance left there.
        Me.Tag = Nothing
        Me.Close()
    End Sub

End Class
