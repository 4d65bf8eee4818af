' Settings editor that moves values between My.Settings and the controls on four option tabs, and
' writes them to an INI file. Selecting a tab (option_tabs_SelectedIndexChanged) loads that tab's
' controls from My.Settings. The update button saves only the tab currently shown back into
' My.Settings. The cancel button serializes the stored settings as key=value lines into
' RDA_UI.ini, derives the conversion codes used at run time, and hides the form. Tabs 2 and 3 keep
' their data as ";"-separated "name#value" lists, which set_no_rda_tag hands entry by entry to
' set_detail in either "GET" or display mode.
Imports System.IO
Imports System.Text
Partial Public Class setting_frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serializes the current My.Settings values, not the control contents, so edits not applied
    ''' with the update button are not written. The form is hidden rather than closed, so the
    ''' instance survives and main_frm.setting_frm keeps pointing at it.
    ''' </summary>
    Private Sub cancel_btn_Click(sender As System.Object, e As System.EventArgs) Handles cancel_btn.Click

        Dim setting_doc As New StringBuilder

        setting_doc.Append("Setting_sys_tag=" & My.Settings.Setting_sys_tag & vbCrLf)
        setting_doc.Append("Setting_sys_subcode=" & My.Settings.Setting_sys_subcode & vbCrLf)
        setting_doc.Append("Setting_callno_tag=" & My.Settings.Setting_callno_tag & vbCrLf)
        setting_doc.Append("Setting_callno_k_subcode=" & My.Settings.Setting_callno_k_subcode & vbCrLf)
        setting_doc.Append("Setting_callno_h_subcode=" & My.Settings.Setting_callno_h_subcode & vbCrLf)
        setting_doc.Append("Setting_callno_i_subcode=" & My.Settings.Setting_callno_i_subcode & vbCrLf)
        ' When HYB is in use, the line is tag + two-character indicator + " L $$" + subcode +
        ' data. Appending two spaces before Substring(0, 2) keeps Substring from throwing on short
        ' values: "1" becomes "1 ", and an empty value becomes two spaces.
        If My.Settings.Setting_use_HYB = "" Then
            setting_doc.Append("Setting_HYB=" & vbCrLf)
        Else
            setting_doc.Append("Setting_HYB=" & My.Settings.Setting_HYB_tag & (My.Settings.Setting_HYB_point & "  ").Substring(0, 2) & " L $$" & My.Settings.Setting_HYB_subcode & My.Settings.Setting_HYB_data & vbCrLf)
        End If
        ' Only the first character of the mode is written, so setting_rda_mode must hold at least
        ' one character; an empty value makes Substring throw.
        setting_doc.Append("setting_rda_mode=" & My.Settings.setting_rda_mode.Substring(0, 1) & vbCrLf)
        setting_doc.Append("setting_show_marc_count=" & My.Settings.setting_show_marc_count & vbCrLf)
        setting_doc.Append("setting_show_process_record=" & My.Settings.setting_show_process_record & vbCrLf)
        setting_doc.Append("setting_output_file_record=" & My.Settings.setting_output_file_record & vbCrLf)
        setting_doc.Append("Setting_no_rda_tag=" & My.Settings.Setting_no_rda_tag & vbCrLf)

        setting_doc.Append("Setting_rda_group=" & My.Settings.Setting_rda_group & vbCrLf)

        ' When FIX is off, both keys are written empty even if older LDR06/value settings are
        ' still stored.
        If My.Settings.Setting_FIX_use = "" Then
            setting_doc.Append("Setting_FIX_LDR06=" & vbCrLf)
            setting_doc.Append("Setting_FIX_value=" & vbCrLf)
        Else
            setting_doc.Append("Setting_FIX_LDR06=" & My.Settings.Setting_FIX_LDR06 & vbCrLf)
            setting_doc.Append("Setting_FIX_value=" & My.Settings.Setting_FIX_value & vbCrLf)
        End If

        setting_doc.Append("Setting_set_040_rda_value=" & My.Settings.Setting_set_040_rda_value & vbCrLf)
        setting_doc.Append("Setting_delete_245h_value=" & My.Settings.Setting_delete_245h_value & vbCrLf)


        ' Passing False to UTF8Encoding writes the file without a byte order mark.
        Dim utf8Encoder As New UTF8Encoding(False)
        ' The path is plain concatenation, so app_path and para_path must already end with
        ' separators. The False argument overwrites any existing file instead of appending to it.
        Dim parameter_file As New StreamWriter(My.Settings.app_path & My.Settings.para_path & "RDA_UI.ini", False, utf8Encoder)
        ' WriteLine adds one more line break after the final vbCrLf already in the builder.
        parameter_file.WriteLine(setting_doc.ToString)
        parameter_file.Close()

        ' Input and output codes map to conversion names, or to an empty string when the code is
        ' already UTF8. For example, input "BIG5" gives "BIG5_2_UTF8" and output "BIG5" gives
        ' "UTF8_2_BIG5".
        If My.Settings.setting_input_file_code = "UTF8" Then
            My.Settings.exe_input_file_code = ""
        Else
            My.Settings.exe_input_file_code = My.Settings.setting_input_file_code & "_2_UTF8"
        End If

        If My.Settings.setting_output_file_code = "UTF8" Then
            My.Settings.exe_output_file_code = ""
        Else
            My.Settings.exe_output_file_code = "UTF8_2_" & My.Settings.setting_output_file_code
        End If

        Me.Hide()
    End Sub

    ''' <summary>
    ''' Saves only the tab whose index is selected; the other tabs' settings are untouched. Every
    ''' validation exit resets the cursor itself, because Exit Sub skips the reset at the end.
    ''' </summary>
    Private Sub btn_update_Click(sender As System.Object, e As System.EventArgs) Handles btn_update.Click
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Select Case Me.option_tabs.SelectedIndex
            Case 0
                Try
                    ' IIf evaluates both branches and returns the control value whenever it
                    ' differs, so the net effect is always to store the control's current value.
                    ' Values assigned before a failed check further down stay in My.Settings.
                    My.Settings.Setting_sys_tag = IIf(Me.txt_tag_sys.Text <> My.Settings.Setting_sys_tag, Me.txt_tag_sys.Text, My.Settings.Setting_sys_tag)

                    ' The system-number subcode is required only when its checkbox is ticked. The
                    ' stored flag is "Checked" or empty, and the loader tests it only for
                    ' non-empty.
                    If Me.ckb_sys_subcode.Checked = True Then
                        If Me.txt_subcode_sys.Text.Trim = "" Then
                            MessageBox.Show("已勾選使用系統號分欄，請輸入系統號所在分欄! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txt_subcode_sys.Focus()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Else
                            My.Settings.Setting_sys_use_subcode = "Checked"
                        End If
                    Else
                        My.Settings.Setting_sys_use_subcode = ""
                    End If

                    My.Settings.setting_input_file_code = IIf(Me.cbo_input_code.SelectedItem <> My.Settings.setting_input_file_code, Me.cbo_input_code.SelectedItem, My.Settings.setting_input_file_code)
                    My.Settings.setting_output_file_code = IIf(Me.cbo_output_code.SelectedItem <> My.Settings.setting_output_file_code, Me.cbo_output_code.SelectedItem, My.Settings.setting_output_file_code)
                    ' Pushes the new codes to main_frm's status labels and recomputes
                    ' main_frm.enc, so the main form uses the new encodings without reloading.
                    main_frm.statusLabel_IN編碼值.Text = My.Settings.setting_input_file_code
                    main_frm.statusLabel_OUT編碼值.Text = My.Settings.setting_output_file_code
                    main_frm.enc = main_frm.get_encoding()

                    My.Settings.setting_rda_mode = IIf(Me.cbo_rda_mode.SelectedItem <> My.Settings.setting_rda_mode, Me.cbo_rda_mode.SelectedItem, My.Settings.setting_rda_mode)

                    My.Settings.setting_show_marc_count = IIf(Me.cbo_marc_record.SelectedItem <> My.Settings.setting_show_marc_count, Me.cbo_marc_record.SelectedItem, My.Settings.setting_show_marc_count)
                    My.Settings.setting_show_process_record = IIf(Me.cbo_process_count.SelectedItem <> My.Settings.setting_show_process_record, Me.cbo_process_count.SelectedItem, My.Settings.setting_show_process_record)
                    ' The display label "全部一個檔案" is stored as "ALL"; the tab loader maps it back
                    ' the same way.
                    If Me.cbo_output_record.SelectedItem = "全部一個檔案" Then
                        My.Settings.setting_output_file_record = "ALL"
                    Else
                        My.Settings.setting_output_file_record = Me.cbo_output_record.SelectedItem
                    End If

                    ' Unticking ckb_sys_subcode clears txt_subcode_sys, so in that case an empty
                    ' subcode is stored here.
                    My.Settings.Setting_sys_subcode = IIf(Me.txt_subcode_sys.Text <> My.Settings.Setting_sys_subcode, Me.txt_subcode_sys.Text, My.Settings.Setting_sys_subcode)
                    My.Settings.Setting_callno_tag = IIf(Me.txt_tag_callno.Text <> My.Settings.Setting_callno_tag, Me.txt_tag_callno.Text, My.Settings.Setting_callno_tag)
                    My.Settings.Setting_callno_k_subcode = IIf(Me.txt_callno_k.Text <> My.Settings.Setting_callno_k_subcode, Me.txt_callno_k.Text, My.Settings.Setting_callno_k_subcode)
                    My.Settings.Setting_callno_h_subcode = IIf(Me.txt_callno_h.Text <> My.Settings.Setting_callno_h_subcode, Me.txt_callno_h.Text, My.Settings.Setting_callno_h_subcode)
                    My.Settings.Setting_callno_i_subcode = IIf(Me.txt_callno_i.Text <> My.Settings.Setting_callno_i_subcode, Me.txt_callno_i.Text, My.Settings.Setting_callno_i_subcode)
                    ' All four HYB fields are required. Unlike the other three, the indicator is
                    ' not trimmed, so an indicator made only of spaces passes.
                    If Me.ckb_HYB.Checked = True Then
                        If Me.txt_tag_HYB.Text.Trim = "" Then
                            MessageBox.Show("已勾選使用混合型書目欄位，請輸入混合書目欄位! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txt_tag_HYB.Focus()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If Me.txt_point_HYB.Text = "" Then
                            MessageBox.Show("已勾選使用混合型書目欄位，請輸入混合書目指標! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txt_point_HYB.Focus()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If Me.txt_subcode_HYB.Text.Trim = "" Then
                            MessageBox.Show("已勾選使用混合型書目欄位，請輸入混合書目分欄! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txt_subcode_HYB.Focus()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                        If Me.txt_data_HYB.Text.Trim = "" Then
                            MessageBox.Show("已勾選使用混合型書目欄位，請輸入混合書目內容! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txt_data_HYB.Focus()
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        My.Settings.Setting_use_HYB = "yes"
                        My.Settings.Setting_HYB_tag = Me.txt_tag_HYB.Text
                        ' Pads or cuts the indicator to exactly two characters: "1" becomes "1 "
                        ' and "123" becomes "12". This matches the two-character slot used when
                        ' writing the INI line.
                        My.Settings.Setting_HYB_point = (Me.txt_point_HYB.Text & "  ").Substring(0, 2)
                        My.Settings.Setting_HYB_subcode = Me.txt_subcode_HYB.Text
                        My.Settings.Setting_HYB_data = Me.txt_data_HYB.Text

                        ' The HYB combo on tab 3 is enabled only while HYB is in use, the same
                        ' rule the tab 3 loader applies.
                        cbo_HYB.Enabled = True
                    Else
                        My.Settings.Setting_use_HYB = ""
                        My.Settings.Setting_HYB_tag = ""
                        My.Settings.Setting_HYB_point = ""
                        My.Settings.Setting_HYB_subcode = ""
                        My.Settings.Setting_HYB_data = ""
                        cbo_HYB.Enabled = False
                    End If
                    ' These checkboxes are set from the stored flags ("Y" means ticked) rather
                    ' than being read back, so this branch never changes the 040/245h settings.
                    If My.Settings.Setting_set_040_rda_value = "Y" Then
                        ckb_040e_rda.Checked = True
                    Else
                        ckb_040e_rda.Checked = False
                    End If

                    If My.Settings.Setting_delete_245h_value = "Y" Then
                        ckb_245h_del.Checked = True
                    Else
                        ckb_245h_del.Checked = False
                    End If
                    MessageBox.Show("修改基本參數成功! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "例外", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try



            ' Stores the selected LDR06 item and FIX value only while cbk_fix is ticked; otherwise
            ' all three FIX settings are cleared. This case has no exception handler.
            Case 1
                If Me.cbk_fix.Checked Then
                    My.Settings.Setting_FIX_use = "yes"
                    My.Settings.Setting_FIX_LDR06 = Me.cbo_ldr_06.SelectedItem
                    My.Settings.Setting_FIX_value = Me.cbo_FIX_PARA_VALUE.SelectedItem
                Else
                    My.Settings.Setting_FIX_use = ""
                    My.Settings.Setting_FIX_LDR06 = ""
                    My.Settings.Setting_FIX_value = ""
                End If
                MessageBox.Show("修改基本參數成功! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case 2
                Try
                    ' Rebuilt from the default list in "GET" mode rather than from the current
                    ' stored value. An entry without "#" throws here and is reported by the Catch.
                    My.Settings.Setting_no_rda_tag = set_no_rda_tag(My.Settings.Setting_no_rda_tag_default, "GET")
                    MessageBox.Show("修改基本參數成功! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "例外", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Case 3
                Try
                    ' Same scheme as tab 2, but applied to the RDA group list and its default.
                    My.Settings.Setting_rda_group = set_no_rda_tag(My.Settings.Setting_rda_group_default, "GET")
                    MessageBox.Show("修改基本參數成功! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "例外", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

        End Select
        ' Reached on every path that did not exit early, including after a caught exception.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cbo_ldr_06_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub txt_callno_h_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_callno_h.TextChanged

    End Sub

    ''' <summary>
    ''' Fills the selected tab's controls from My.Settings. Because this runs on every tab switch,
    ''' unsaved edits on a tab are overwritten when the user returns to it.
    ''' </summary>
    Private Sub option_tabs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles option_tabs.SelectedIndexChanged
        Select Case Me.option_tabs.SelectedIndex
            Case 0

                ' first stays False while the combo boxes are assigned and is set True before
                ' their SelectedIndexChanged handlers are called directly below.
                first = False
                Me.cbo_input_code.SelectedItem = My.Settings.setting_input_file_code
                Me.cbo_output_code.SelectedItem = My.Settings.setting_output_file_code


                Me.cbo_rda_mode.SelectedItem = My.Settings.setting_rda_mode

                Me.cbo_marc_record.SelectedItem = My.Settings.setting_show_marc_count
                Me.cbo_process_count.SelectedItem = My.Settings.setting_show_process_record
                If My.Settings.setting_output_file_record = "ALL" Then
                    Me.cbo_output_record.SelectedItem = "全部一個檔案"
                Else
                    Me.cbo_output_record.SelectedItem = My.Settings.setting_output_file_record
                End If


                Me.txt_tag_sys.Text = My.Settings.Setting_sys_tag
                ' Any non-empty stored flag counts as ticked. When unticked, the subcode box is
                ' emptied and disabled.
                If My.Settings.Setting_sys_use_subcode <> "" Then
                    Me.ckb_sys_subcode.Checked = True
                    Me.txt_subcode_sys.Text = My.Settings.Setting_sys_subcode
                    Me.txt_subcode_sys.Enabled = True
                Else
                    Me.ckb_sys_subcode.Checked = False
                    Me.txt_subcode_sys.Text = ""
                    Me.txt_subcode_sys.Enabled = False
                End If
                Me.txt_tag_callno.Text = My.Settings.Setting_callno_tag
                Me.txt_callno_k.Text = My.Settings.Setting_callno_k_subcode
                Me.txt_callno_h.Text = My.Settings.Setting_callno_h_subcode
                Me.txt_callno_i.Text = My.Settings.Setting_callno_i_subcode

                first = True
                cbo_output_code_SelectedIndexChanged(sender, e)
                cbo_input_code_SelectedIndexChanged(sender, e)
                cbo_rda_mode_SelectedIndexChanged(sender, e)
                cbo_process_count_SelectedIndexChanged(sender, e)

                ' If HYB is not in use, the HYB text boxes keep whatever they already held; only
                ' the checkbox changes.
                If My.Settings.Setting_use_HYB <> "" Then
                    Me.ckb_HYB.Checked = True
                    Me.txt_tag_HYB.Text = My.Settings.Setting_HYB_tag
                    Me.txt_point_HYB.Text = My.Settings.Setting_HYB_point
                    Me.txt_subcode_HYB.Text = My.Settings.Setting_HYB_subcode
                    Me.txt_data_HYB.Text = My.Settings.Setting_HYB_data
                Else
                    Me.ckb_HYB.Checked = False
                End If
                ' Called explicitly because assigning Checked its current value raises no
                ' CheckedChanged event.
                ckb_HYB_CheckedChanged(sender, e)

                If My.Settings.Setting_set_040_rda_value = "Y" Then
                    ckb_040e_rda.Checked = True
                Else
                    ckb_040e_rda.Checked = False
                End If

                If My.Settings.Setting_delete_245h_value = "Y" Then
                    ckb_245h_del.Checked = True
                Else
                    ckb_245h_del.Checked = False
                End If
            Case 1

                If My.Settings.Setting_FIX_use <> "" Then
                    Me.cbk_fix.Checked = True
                Else
                    Me.cbk_fix.Checked = False
                End If
                ' With no stored LDR06 value, the first item is selected if the list has any;
                ' otherwise the stored item is selected.
                If My.Settings.Setting_FIX_LDR06.Trim = "" Then
                    If cbo_ldr_06.Items.Count > 0 Then
                        cbo_ldr_06.SelectedIndex = 0
                    End If
                Else
                    Me.cbo_ldr_06.SelectedItem = My.Settings.Setting_FIX_LDR06
                End If
                ' Called explicitly so TableLayoutPanel8's enabled state matches the checkbox even
                ' when Checked did not change.
                cbk_fix_CheckedChanged(sender, e)

            Case 2
                ' Mode "" passes the stored list to set_detail for display; the returned string is
                ' discarded.
                set_no_rda_tag(My.Settings.Setting_no_rda_tag, "")
            Case 3
                ' The HYB combo is enabled only when a non-blank HYB setting exists.
                If My.Settings.Setting_use_HYB.Trim = "" Then
                    cbo_HYB.Enabled = False
                Else
                    cbo_HYB.Enabled = True
                End If
                set_no_rda_tag(My.Settings.Setting_rda_group, "")
        End Select

    End Sub

    Private Sub cbo_output_code_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_output_code.SelectedIndexChanged

    End Sub

    Private Sub cbo_input_code_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_input_code.SelectedIndexChanged

    End Sub

    Private Sub cbo_rda_mode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_rda_mode.SelectedIndexChanged

    End Sub

    Private Sub cbo_process_count_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_process_count.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Assigning Checked its current value inside its own handler raises no further event.
    ''' Unticking also empties the subcode text.
    ''' </summary>
    Private Sub ckb_sys_subcode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckb_sys_subcode.CheckedChanged

        If ckb_sys_subcode.Checked Then
            ckb_sys_subcode.Checked = True
            txt_subcode_sys.Enabled = True
        Else
            ckb_sys_subcode.Checked = False
            txt_subcode_sys.Enabled = False
            txt_subcode_sys.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears main_frm's reference so it no longer points at this closed form.
    ''' </summary>
    Private Sub setting_frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        main_frm.setting_frm = Nothing
    End Sub

    ''' <summary>
    ''' The FIX detail controls in TableLayoutPanel8 are enabled only while cbk_fix is ticked.
    ''' </summary>
    Private Sub cbk_fix_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbk_fix.CheckedChanged
        If cbk_fix.Checked Then
            TableLayoutPanel8.Enabled = True
        Else
            TableLayoutPanel8.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' def is ";"-separated, each entry "name#value". For "100#a;245#b", set_detail receives
    ''' ("100","a",Mode) and then ("245","b",Mode), and the results are joined as "r1;r2". Text
    ''' after a second "#" is ignored. An entry without "#", including an empty def, makes
    ''' sub_str(1) throw.
    ''' </summary>
    Private Function set_no_rda_tag(def As String, Mode As String) As String
        Dim cc As String = ""
        Dim tag As String = ""
        Dim sb As String = ""
        Dim pos As String = ""
        Dim data As String = ""

        Dim i As Integer
        Dim sub_str() As String
        Dim no_rda_str As String = ""
        Dim str_ary() As String = def.Split(";")
        For i = 0 To str_ary.Length - 1
            sb = ""
            data = ""
            sub_str = str_ary(i).Split("#")
            no_rda_str = sub_str(0)

            ' IIf evaluates both arguments, so set_detail runs twice for every entry. Only one
            ' result is appended: without ";" for the first entry and with ";" for later ones.
            cc += IIf(cc = "", set_detail(no_rda_str, sub_str(1), Mode), ";" & set_detail(no_rda_str, sub_str(1), Mode))


        Next
        ' Assigning to the function name sets its return value: the joined results, or "" if
        ' nothing was appended.
        set_no_rda_tag = cc
    End Function


End Class
