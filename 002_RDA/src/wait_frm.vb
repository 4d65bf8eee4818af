' Shows a log box with a check box and two buttons whose choice goes to main_frm.agree. Load
' copies the Saw setting ("yes" or "no") into ckb_saw, and toggling the box writes it back.
' set_date appends one line per call. btn_not_sow hides btn_not and relabels btn_close for
' close-only use.
Imports Aleph.Virtua
Imports Aleph.Gate.Virtua


Public Class wait_frm

    Private Sub wait_frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(27) Then Me.Close()
    End Sub

    ''' <summary>
    ''' e.Cancel is not set, so the form still closes after hiding.
    ''' </summary>
    Private Sub wait_frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
    End Sub

    Public Sub set_date(ByVal input As String)
        rtb_log.AppendText(input & Environment.NewLine)
    End Sub

    Private Sub ckb_saw_CheckedChanged(sender As Object, e As EventArgs) Handles ckb_saw.CheckedChanged
        If ckb_saw.Checked Then
            My.Settings.Saw = "yes"
        Else
            My.Settings.Saw = "no"
        End If
    End Sub

    Private Sub wait_frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Settings.Saw = "yes" Then
            ckb_saw.Checked = True
        Else
            ckb_saw.Checked = False
        End If
    End Sub

    Private Sub btn_not_Click(sender As Object, e As EventArgs) Handles btn_not.Click
        main_frm.agree = False
        My.Settings.Saw = "no"
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        main_frm.agree = True
        My.Settings.Setting_First_run = "yes"
    End Sub

    Public Sub btn_not_sow()
        ' The ampersand makes Alt+C the button's access key.
        btn_close.Text = "關閉&C"
        btn_not.Visible = False
    End Sub
End Class
