''' <summary>
''' Pick-list window. The caller reads the double-clicked DataGridViewRow from Tag once the form
''' hides. Cancel leaves Tag unchanged.
''' </summary>
Public Class frmSelectItem

#Region "Creating Events"
    Private WithEvents UserDGV1_Events As UserDGV
#End Region

    Public Sub New(ByVal dt As DataTable, Optional ByVal sDataName As String = "Double click to select an item.")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.UserDGV1.GroupBox1.Text = sDataName
        ' Without the new-row line, a double click could return the empty placeholder row.
        Me.UserDGV1.DataGridView1.AllowUserToAddRows = False
        Me.UserDGV1.DataGridView1.DataSource = dt

    End Sub

    Private Sub frmSelectItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Protected Friend Sub UserDGV1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserDGV1.DataGridView_CellContentDoubleClick
        ' A double click on the header row returns nothing.
        If e.RowIndex < 0 Then Exit Sub
        ' Hiding rather than closing keeps the form and its Tag readable by the caller.
        Me.Tag = Me.UserDGV1.DataGridView1.Rows(e.RowIndex)

        btnCancel_Click(Nothing, Nothing)
    End Sub
End Class
