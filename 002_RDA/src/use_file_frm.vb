''' <summary>
''' Lets the user choose a row in dgv_file and hands that row's hidden path to main_frm. Load hides
''' the path column and disables btn_view; entering or clicking a row stores the path and enables
''' the button. btn_close only hides the form.
''' </summary>
Public Class use_file_frm
    Public dt As DataTable
    Dim header_row As Integer = -1
    Dim file_path As String
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Hide()
    End Sub

    Private Sub use_file_frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgv_file.Columns("col_file_path").Visible = False
        btn_view.Enabled = False
    End Sub

    Private Sub dgv_file_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_file.RowEnter, dgv_file.CellClick
        ' header_row stays -1, so every row index passes this test.
        If header_row <> e.RowIndex Then
            file_path = dgv_file.Rows(e.RowIndex).Cells("col_file_path").Value.ToString
            btn_view.Enabled = True
        End If
    End Sub

    Private Sub btn_view_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_view.Click
        main_frm.use_file_path = file_path
    End Sub
End Class
