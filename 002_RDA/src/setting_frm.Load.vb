' On load, takes the window caption from saved settings and opens the first options tab.
Partial Public Class setting_frm
    Inherits System.Windows.Forms.Form

    Protected WithEvents cbo_marc_record As System.Windows.Forms.ComboBox

    Private Sub setting_frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Settings.setting_frm
        option_tabs.SelectedIndex = 0
        ' Called directly so first-tab setup runs even if no change event fires.
        option_tabs_SelectedIndexChanged(sender, e)
    End Sub

End Class
