''' <summary>
''' Shows a text log in an about window. set_date appends each given string to rtb_log on its own
''' line. Pressing Escape (character 27) closes the form, and the closing handler hides it.
''' </summary>
Public Class about_frm

    Private Sub about_frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(27) Then
            Me.Close()

        End If

    End Sub

    Private Sub about_frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
    End Sub

    Public Sub set_date(ByVal input As String)
        rtb_log.AppendText(input & Environment.NewLine)

    End Sub

    Private Sub about_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
