' Maps the option controls on the form's tab pages to and from name-tagged strings, and reacts as
' the user edits them. set_detail finds a control by its Name and either reads its state into a
' string or writes a string into it. The HYB check box enables or clears its fields. Choosing an
' ldr_06 value fills two parallel combo boxes from the FIX para setting, and the two stay in step
' by index. Two check boxes store Y or N in My.Settings as soon as they change.
Imports System.Text
Partial Public Class setting_frm
    Inherits System.Windows.Forms.Form

#Region "the setting for each control"
    ''' <summary>
    ''' Reads or writes one option control by its Name. A non-empty mode reads: a checkbox returns
    ''' "name#yes" or "name#", a TableLayoutPanel combobox returns "name#new", "name#replace" or
    ''' "name#keep", and a combobox or text box directly on a tab page its item or text. An empty
    ''' mode writes value into the control instead.
    ''' </summary>
    Private Function set_detail(ByVal want As String, ByVal value As String, ByVal mode As String) As String
        ' Stays empty when no control has the wanted name, or when a matching check box is only
        ' being written, so callers get "" back in those cases.
        Dim reStr As String = ""
        Dim matchStr As String = ""
        ' Walks every tab page with no early exit, so if two controls share a name the last one in
        ' tab and control order decides the result. Only direct children of a page and one level
        ' inside a TableLayoutPanel are searched, and a control is matched only when its runtime
        ' type name is exactly ComboBox, TextBox, CheckBox or TableLayoutPanel.
        For Each mainT As Windows.Forms.TabPage In option_tabs.TabPages
            For Each mainCTL As Object In mainT.Controls
                '先找combobox
                If mainCTL.GetType().Name = "ComboBox" Then
                    matchStr = DirectCast(mainCTL, ComboBox).Name
                    ' A write happens only for a blank mode, and the read-back on the next line
                    ' then returns what was just written.
                    If want = matchStr AndAlso mode.Trim() = "" Then DirectCast(mainCTL, ComboBox).SelectedItem = value
                    ' IIf keeps the earlier reStr for non-matching controls, so later controls in
                    ' the loop cannot wipe out a result already found.
                    reStr = IIf(want = matchStr, DirectCast(mainCTL, ComboBox).SelectedItem, reStr)
                End If
                '再找TextBox
                If mainCTL.GetType().Name = "TextBox" Then
                    matchStr = DirectCast(mainCTL, TextBox).Name
                    If want = matchStr AndAlso mode.Trim() = "" Then DirectCast(mainCTL, TextBox).Text = value
                    reStr = IIf(want = matchStr, DirectCast(mainCTL, TextBox).Text, reStr)
                End If
                '最後找CheckBox
                If mainCTL.GetType().Name = "CheckBox" Then
                    matchStr = DirectCast(mainCTL, CheckBox).Name
                    If want = matchStr Then
                        If mode.Trim() <> "" Then
                            reStr = IIf(DirectCast(mainCTL, CheckBox).Checked, want & "#yes", want & "#")
                        ElseIf value.Trim <> "" Then
                            ' Writing can only tick a box; a blank value leaves the box as it is.
                            DirectCast(mainCTL, CheckBox).Checked = True
                        End If
                    End If
                End If
                '沒有直接的 checkBox時 處理TABLE中的checkbox
                If mainCTL.GetType().Name = "TableLayoutPanel" Then
                    ' Only ComboBox and CheckBox children of the table are handled; any other
                    ' child type is passed over.
                    For Each chiCTL As Object In mainCTL.Controls
                        If chiCTL.GetType().Name = "CheckBox" Then
                            matchStr = DirectCast(chiCTL, CheckBox).Name
                            If want = matchStr Then
                                '不等於空才檢查
                                If mode.Trim() <> "" Then
                                    reStr = IIf(DirectCast(chiCTL, CheckBox).Checked, want & "#yes", want & "#")
                                Else
                                    If value.Trim <> "" Then
                                        DirectCast(chiCTL, CheckBox).Checked = True
                                    End If
                                End If
                            End If
                        Else
                            If chiCTL.GetType().Name = "ComboBox" Then
                                matchStr = DirectCast(chiCTL, ComboBox).Name
                                If want = matchStr Then
                                    '不等於空才檢查
                                    If mode.Trim() <> "" Then
                                        ' The three display texts correspond one-to-one with new,
                                        ' replace and keep. Any other selection, including none,
                                        ' leaves reStr unchanged.
                                        If DirectCast(chiCTL, ComboBox).SelectedItem = "直接新增資料" Then
                                            reStr = want & "#new"
                                        ElseIf DirectCast(chiCTL, ComboBox).SelectedItem = "覆蓋原始資料" Then
                                            reStr = want & "#replace"
                                        ElseIf DirectCast(chiCTL, ComboBox).SelectedItem = "保留原始資料" Then
                                            reStr = want & "#keep"
                                        End If
                                    Else
                                        ' The value is trimmed and compared with the three
                                        ' keywords. An unknown keyword leaves the current
                                        ' selection in place.
                                        If value.Trim = "new" Then
                                            DirectCast(chiCTL, ComboBox).SelectedItem = "直接新增資料"
                                        ElseIf value.Trim = "replace" Then
                                            DirectCast(chiCTL, ComboBox).SelectedItem = "覆蓋原始資料"
                                        ElseIf value.Trim = "keep" Then
                                            DirectCast(chiCTL, ComboBox).SelectedItem = "保留原始資料"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        Next
        ' Gives a tagged or plain string in read mode; in write mode it gives the written text for
        ' combo and text boxes.
        Return reStr
    End Function
#End Region

#Region "tab1 選項 HYB 相關"
    Private Sub ckb_HYB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckb_HYB.CheckedChanged
        ' The HYB tag, point, subcode, data and combo controls are usable only while the box is
        ' ticked.
        If ckb_HYB.Checked = True Then
            txt_tag_HYB.Enabled = True
            txt_point_HYB.Enabled = True
            txt_subcode_HYB.Enabled = True
            txt_data_HYB.Enabled = True
            cbo_HYB.Enabled = True
        Else
            cbo_HYB.Enabled = False
            txt_tag_HYB.Enabled = False
            txt_point_HYB.Enabled = False
            txt_subcode_HYB.Enabled = False
            txt_data_HYB.Enabled = False
            ' Unticking also blanks the four text boxes, so old HYB values are not read back
            ' later; cbo_HYB is only disabled.
            txt_tag_HYB.Text = ""
            txt_point_HYB.Text = ""
            txt_subcode_HYB.Text = ""
            txt_data_HYB.Text = ""
        End If
    End Sub
#End Region

#Region "tab1 選項 FIXPARA _最後兩碼 ldr/06 相關"
    Private Sub cbo_ldr_06_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_ldr_06.SelectedIndexChanged
        ' Both lists are rebuilt from scratch so they hold only the entries for the ldr_06 value
        ' now selected.
        cbo_FIX_PARA_KEY.Items.Clear()
        cbo_FIX_PARA_VALUE.Items.Clear()

        Dim myStr As String = My.Settings.Setting_FIX_para
        ' The setting is a ";"-separated list of entries, each "#"-separated. The first field is
        ' matched against the ldr_06 item and the second field is the stored value.
        Dim str_temp() As String = myStr.Split(New Char() {";"})
        Dim str_temp2() As String
        Dim key_text As String = ""
        Dim reg_str As New System.Text.RegularExpressions.Regex("_", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim reg_str2 As New System.Text.RegularExpressions.Regex("-", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        For k As Integer = 0 To str_temp.Length - 1
            str_temp2 = str_temp(k).Split(New Char() {"#"})
            '第一項是 ldr/06的值
            If str_temp2(0) = cbo_ldr_06.SelectedItem Then
                ' A placeholder pair is added so the key and value lists stay the same length,
                ' index for index, which the two sync handlers below depend on.
                If str_temp2(1).Trim = "" Then '空 欄位
                    cbo_FIX_PARA_KEY.Items.Add("無對照關系")
                    cbo_FIX_PARA_VALUE.Items.Add("NULL")
                Else
                    '增加value的 combobox item
                    cbo_FIX_PARA_VALUE.Items.Add(str_temp2(1))
                    'key的值要有特殊處理
                    key_text = ""
                    ' Builds a readable label from the value. For example, 008_06_a_007_01_b first
                    ' becomes 欄位 008_06_a 且 欄位 007_01_b, and then its four underscores become 欄位
                    ' 008 位址 06 為 a 且 欄位 007 位址 01 為 b.
                    key_text = "欄位 " & str_temp2(1)
                    key_text = key_text.Replace("_007", " 且 欄位 007")
                    key_text = key_text.Replace("_008", " 且 欄位 008")
                    ' Passing a count of 1 replaces only the first remaining underscore, so
                    ' successive underscores take the labels 位址, 為, 位址, 為 in turn; any fifth or
                    ' later underscore is kept.
                    key_text = reg_str.Replace(key_text, " 位址 ", 1)
                    key_text = reg_str.Replace(key_text, " 為 ", 1)
                    key_text = reg_str.Replace(key_text, " 位址 ", 1)
                    key_text = reg_str.Replace(key_text, " 為 ", 1)
                    '增加key項目
                    cbo_FIX_PARA_KEY.Items.Add(key_text)
                End If
            End If
        Next
        If cbo_FIX_PARA_KEY.Items.Count > 0 Then
            '相同時 選取上次儲存的值
            If cbo_ldr_06.SelectedItem = My.Settings.Setting_FIX_LDR06 Then
                cbo_FIX_PARA_VALUE.SelectedItem = My.Settings.Setting_FIX_value
            Else
                ' Otherwise the last entry is chosen, and the key handler carries that index over
                ' to the value list.
                cbo_FIX_PARA_KEY.SelectedIndex = cbo_FIX_PARA_KEY.Items.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the selected index onto the other list. The guard skips this while a list is empty,
    ''' for example between the clears and the refill.
    ''' </summary>
    Private Sub cbo_FIX_PARA_KEY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FIX_PARA_KEY.SelectedIndexChanged
        If cbo_FIX_PARA_KEY.Items.Count > 0 Then
            cbo_FIX_PARA_VALUE.SelectedIndex = cbo_FIX_PARA_KEY.SelectedIndex
        End If
    End Sub
    Private Sub cbo_FIX_PARA_VALUE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FIX_PARA_VALUE.SelectedIndexChanged
        If cbo_FIX_PARA_VALUE.Items.Count > 0 Then
            cbo_FIX_PARA_KEY.SelectedIndex = cbo_FIX_PARA_VALUE.SelectedIndex
        End If
    End Sub
#End Region

#Region "040 e 改成rda 處理 default : N "
    Private Sub ckb_040e_rda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckb_040e_rda.CheckedChanged
        If ckb_040e_rda.Checked = True Then
            ' The flag is written into My.Settings on every change, as the string Y or N.
            My.Settings.Setting_set_040_rda_value = "Y"
        Else
            My.Settings.Setting_set_040_rda_value = "N"
        End If
    End Sub
#End Region

#Region "刪除 245 $h 處理 default : N "
    Private Sub ckb_245h_del_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckb_245h_del.CheckedChanged
        If ckb_245h_del.Checked = True Then
            My.Settings.Setting_delete_245h_value = "Y"
        Else
            My.Settings.Setting_delete_245h_value = "N"
        End If
    End Sub
#End Region

End Class
