Public Class rpt_frm
    Public rpt_title As String
    Public rpt_file_name As String
    Public rpt_file_name_tail As String = ""
    Public rpt_name As String
    Public rpt_context As String

    ''' <summary>
    ''' "txt" shows rpt_context; any other report is read from rpt_file_name, which folder-mode
    ''' callers give as the report file itself, or else from rpt_file_name plus its tail.
    ''' </summary>
    Private Sub rpt_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = rpt_title
        If rpt_name = "txt" Then
            rtb_log.Text = rpt_context
        ElseIf IO.File.Exists(rpt_file_name) Then
            rtb_log.Text = main_frm.get_file_context(rpt_file_name, "")
        Else
            rtb_log.Text = main_frm.get_file_context(rpt_file_name & rpt_file_name_tail, "")
        End If
    End Sub
End Class
