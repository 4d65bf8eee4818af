Imports System.IO

''' <summary>
''' Checks how the target chooser and 參數設定 store choices in RDA.My.Settings, in main-window labels
''' and in RDA_UI.ini under the para folder. Windows are opened by clicking main-window items inside
''' a Dialogs block. The handler fills in the opened form and presses its buttons, or Options does
''' this for setting_frm. A later Options call reads the form again to show that stored values come
''' back. Each test begins with Start, whose Settings.Reset keeps one test's choices out of the
''' next.
''' </summary>
Public Class SettingTests
    <Fact>
    Public Sub Picking_a_folder_then_a_file_saves_it_and_enables_the_menus()
        Dim main As RDA.main_frm = Start()
        ' A leftover sys.err file in the rpt folder; picking a target is expected to delete it, as
        ' the assert further down checks.
        Dim old As String = Path.Combine(Folder, "rpt", "old.sys.err")
        File.WriteAllText(old, "")
        Dim dir As String = Samples()
        Dim file_name As String = Path.Combine(dir, "a.mrc")
        ' The file only has to exist; its contents are never read here.
        File.WriteAllText(file_name, "")
        Using dialogs As New Dialogs(Sub(f)
                                         Dim fold As RDA.fold_frm = f
                                         fold.tbx_file.Text = dir
                                         fold.btn_process.PerformClick()
                                     End Sub)
            main.target_TSM.PerformClick()
        End Using
        ' Choosing a folder sets target_folder_path and blanks target_file_path. Choosing a file
        ' later does the reverse, so only one target is held at a time.
        Assert.Equal(dir, RDA.My.Settings.target_folder_path)
        Assert.Equal("", RDA.My.Settings.target_file_path)
        Assert.Equal(dir, main.fold_file_value_TSL.Text)
        Assert.True(main.Exe_TSM.Enabled And main.ReportTSM.Enabled)
        Assert.False(File.Exists(old))
        Using dialogs As New Dialogs(Sub(f)
                                         Dim fold As RDA.fold_frm = f
                                         ' Switching to file mode before typing lets the box take
                                         ' a file path instead of a folder.
                                         fold.rdn_file.Checked = True
                                         fold.tbx_file.Text = file_name
                                         fold.btn_process.PerformClick()
                                     End Sub)
            main.target_TSM.PerformClick()
        End Using
        Assert.Equal("", RDA.My.Settings.target_folder_path)
        Assert.Equal(file_name, RDA.My.Settings.target_file_path)
        Assert.Equal(file_name, main.fold_file_value_TSL.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub A_path_that_no_longer_exists_is_cleared_and_refused()
        Dim main As RDA.main_frm = Start()
        ' The path points into a new empty folder, so the saved file no longer exists when the
        ' form loads.
        RDA.My.Settings.target_file_path = Path.Combine(Samples(), "gone.mrc")
        ' The form is built directly rather than through target_TSM, so its load sees the stale
        ' setting as saved.
        Dim fold As New RDA.fold_frm()
        fold.Show()
        Assert.True(fold.rdn_file.Checked)
        Assert.Equal("", fold.tbx_file.Text)
        Assert.False(fold.btn_process.Enabled)
        ' Loading does more than refuse the path in the form; it also blanks the saved setting.
        Assert.Equal("", RDA.My.Settings.target_file_path)
        fold.Close()
        main.Close()
    End Sub

    <Fact>
    Public Sub Saved_options_come_back_and_closing_writes_the_ini_and_the_codes()
        Dim main As RDA.main_frm = Start()
        Options(main, Sub(s)
                          s.cbo_input_code.SelectedItem = "BIG5"
                          s.cbo_output_code.SelectedItem = "CCCII"
                          s.txt_tag_sys.Text = "035"
                          s.btn_update.PerformClick()
                          s.cancel_btn.PerformClick()
                      End Sub)
        ' The saved settings pair each chosen code with UTF8. BIG5 as input gives BIG5_2_UTF8, and
        ' CCCII as output gives UTF8_2_CCCII.
        Assert.Equal("BIG5_2_UTF8", RDA.My.Settings.exe_input_file_code)
        Assert.Equal("UTF8_2_CCCII", RDA.My.Settings.exe_output_file_code)
        Assert.Equal("CCCII", main.statusLabel_OUT編碼值.Text)
        Dim ini As String = File.ReadAllText(Path.Combine(Folder, "para", "RDA_UI.ini"))
        ' btn_update writes the ini with keys in a fixed order, starting with Setting_sys_tag. An
        ' unset value still leaves its "key=" line.
        Assert.StartsWith("Setting_sys_tag=035" & vbCrLf & "Setting_sys_subcode=" & vbCrLf & "Setting_callno_tag=852", ini)
        ' Setting_HYB stays empty while mixed records are not checked.
        Assert.Contains(vbCrLf & "Setting_HYB=" & vbCrLf & "setting_rda_mode=1" & vbCrLf, ini)
        Dim tag As String = Nothing
        Options(main, Sub(s)
                          ' The form is opened again and read, so the 035 seen here comes from
                          ' what btn_update saved.
                          tag = s.txt_tag_sys.Text
                          s.cancel_btn.PerformClick()
                      End Sub)
        Assert.Equal("035", tag)
        main.Close()
    End Sub

    <Fact>
    Public Sub Tag_tabs_and_the_fixed_field_tab_round_trip()
        Dim main As RDA.main_frm = Start()
        Dim mappings As New List(Of Object)
        Options(main, Sub(s)
                          ' The fixed-field controls sit on tab 1. Choosing LDR 06 "c" fills
                          ' cbo_FIX_PARA_KEY with the mappings for that value.
                          s.option_tabs.SelectedIndex = 1
                          s.cbk_fix.Checked = True
                          s.cbo_ldr_06.SelectedItem = "c"
                          For Each item As Object In s.cbo_FIX_PARA_KEY.Items
                              mappings.Add(item)
                          Next
                          s.btn_update.PerformClick()
                          s.option_tabs.SelectedIndex = 2
                          s.ckb_264.Checked = True
                          s.btn_update.PerformClick()
                          s.option_tabs.SelectedIndex = 3
                          s.cbo_264.SelectedItem = "覆蓋原始資料"
                          s.btn_update.PerformClick()
                          s.cancel_btn.PerformClick()
                      End Sub)
        Assert.Equal({"欄位 006 位址 00 為 c"}, mappings.ToArray())
        ' The one mapping offered is stored as tag, position and value joined by underscores: 006,
        ' 00, c gives 006_00_c.
        Assert.Equal("006_00_c", RDA.My.Settings.Setting_FIX_value)
        ' Checkboxes are stored as ";name#yes;" and as ";name#;" when unchecked, so ckb_336 shows
        ' empty here.
        Assert.Contains(";ckb_264#yes;ckb_336#;", RDA.My.Settings.Setting_no_rda_tag)
        ' The combo item 覆蓋原始資料 is stored as replace.
        Assert.Contains(";cbo_264#replace;", RDA.My.Settings.Setting_rda_group)
        ' The input code was never touched after Reset, so it keeps its empty default.
        Assert.Equal("", RDA.My.Settings.exe_input_file_code)
        Dim ini As String = File.ReadAllText(Path.Combine(Folder, "para", "RDA_UI.ini"))
        Assert.Contains(vbCrLf & "Setting_FIX_LDR06=c" & vbCrLf & "Setting_FIX_value=006_00_c" & vbCrLf, ini)
        Dim checked As Boolean, action As Object = Nothing
        Options(main, Sub(s)
                          s.option_tabs.SelectedIndex = 2
                          checked = s.ckb_264.Checked
                          s.option_tabs.SelectedIndex = 3
                          action = s.cbo_264.SelectedItem
                          s.cancel_btn.PerformClick()
                      End Sub)
        Assert.True(checked)
        Assert.Equal("覆蓋原始資料", action)
        main.Close()
    End Sub

    <Fact>
    Public Sub Mixed_records_need_every_field_and_go_into_the_ini_as_one_line()
        Dim main As RDA.main_frm = Start()
        Dim dialogs As Dialogs = Options(main, Sub(s)
                                                   s.ckb_HYB.Checked = True
                                                   s.txt_point_HYB.Text = "1"
                                                   s.btn_update.PerformClick()
                                                   s.txt_tag_HYB.Text = "590"
                                                   s.txt_subcode_HYB.Text = "a"
                                                   s.txt_data_HYB.Text = "x"
                                                   s.btn_update.PerformClick()
                                                   s.cancel_btn.PerformClick()
                                               End Sub)
        ' The first btn_update has only the indicator filled in, so it warns. The second has all
        ' fields and succeeds.
        Assert.Equal("已勾選使用混合型書目欄位，請輸入混合書目欄位! ", dialogs.Messages(0))
        Assert.Equal("修改基本參數成功! ", dialogs.Messages(1))
        ' The ini line joins tag, a two-character indicator pair, " L ", and "$$" before the
        ' subfield code and data. Tag 590 with point "1" gives "590" + "1 " + " L " + "$$a" + "x".
        Assert.Contains(vbCrLf & "Setting_HYB=5901  L $$ax" & vbCrLf, File.ReadAllText(Path.Combine(Folder, "para", "RDA_UI.ini")))
        ' A blank first indicator keeps its place.
        Options(main, Sub(s)
                          ' With " 1" the pair stays as typed, so the line becomes "590 1 L $$ax".
                          ' The saved point also keeps its leading blank.
                          s.txt_point_HYB.Text = " 1"
                          s.btn_update.PerformClick()
                          s.cancel_btn.PerformClick()
                      End Sub)
        Assert.Equal(" 1", RDA.My.Settings.Setting_HYB_point)
        Assert.Contains(vbCrLf & "Setting_HYB=590 1 L $$ax" & vbCrLf, File.ReadAllText(Path.Combine(Folder, "para", "RDA_UI.ini")))
        main.Close()
    End Sub
End Class
