''' <summary>
''' Displays update-check output and lets the user start an update, while main_frm does the actual
''' work. Loading the form calls main_frm.readUpdate, and the update button calls main_frm.DoUpdate.
''' set_rtb_data and set_date both append a line to rtb_log, while clear_rtb_data ignores its
''' argument, empties the log and disables the update button. Escape or the close button closes the
''' form, and the closing handler hides it.
''' </summary>
Public Class check_update_frm
    Dim status_frm As status_frm

    Private Sub check_update_frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(27) Then
            Me.Close()

        End If

    End Sub

    Private Sub check_update_frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()

    End Sub

    Public Sub set_rtb_data(ByVal input As String)
        rtb_log.AppendText(input & Environment.NewLine)

    End Sub

    Public Sub clear_rtb_data(ByVal input As String)
        rtb_log.Text = ""
        btn_update.Enabled = False

    End Sub

    Public Sub set_date(ByVal input As String)
        rtb_log.AppendText(input & Environment.NewLine)

    End Sub

    Private Sub check_update_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        main_frm.readUpdate()
    End Sub

    Private Sub btn_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update.Click
        main_frm.DoUpdate()

    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()

    End Sub
End Class
