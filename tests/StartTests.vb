<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub First_start_agreed_opens_the_main_window()
        ' Disposing makes the My.Forms accessor build a new main_frm, so its load runs again.
        ' Unlike Start, Saw is left at its reset value here.
        RDA.My.MyProject.Forms.main_frm.Dispose()
        RDA.My.Settings.Reset()
        Dim main As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        ' btn_close on the notice agrees; the next test presses btn_not instead, and that disposes
        ' the main window.
        Using dialogs As New Dialogs("btn_close")
            main.Show()
        End Using
        Assert.True(main.agree)
        Assert.Equal(RDA.My.Settings.Program_name, main.Text)
        Assert.Equal("yes", RDA.My.Settings.Setting_First_run)
        Assert.False(main.Exe_TSM.Enabled)
        main.Close()
    End Sub

    <Fact>
    Public Sub First_start_refused_ends_the_program()
        RDA.My.MyProject.Forms.main_frm.Dispose()
        RDA.My.Settings.Reset()
        Dim main As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        Using dialogs As New Dialogs("btn_not")
            main.Show()
        End Using
        Assert.False(main.agree)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub Debug_mode_toggles_and_shows_the_paths_at_the_next_start()
        Dim main As RDA.main_frm = Start()
        main.statusLabel_debug.PerformClick()
        Assert.Equal("Y", RDA.My.Settings.Setting_debug)
        Assert.Equal("除錯模式ON", main.statusLabel_儲存訊息.Text)
        main.Close()
        ' No Start here, so Setting_debug stays "Y" for this load, and the load shows a message
        ' holding the folder paths joined by "#".
        Dim dialogs As New Dialogs()
        Dim again As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        again.Show()
        dialogs.Dispose()
        Assert.Contains(Folder & "#" & Folder & "#", dialogs.Messages(0))
        again.statusLabel_debug.PerformClick()
        Assert.Equal("", RDA.My.Settings.Setting_debug)
        again.Close()
    End Sub

    <Fact>
    Public Sub Notice_and_about_windows_open_from_the_menu()
        Dim main As RDA.main_frm = Start()
        Dim dialogs As New Dialogs()
        main.使用說明ToolStripMenuItem.PerformClick()
        main.msg_TSM.PerformClick()
        dialogs.Dispose()
        ' Seen holds the windows in the order they opened: the notice first, then the about
        ' window.
        Dim notice As RDA.wait_frm = dialogs.Seen(0)
        ' Opened from the menu, the notice hides its refuse button.
        Assert.False(notice.btn_not.Visible)
        Assert.Equal("關閉&C", notice.btn_close.Text)
        Assert.Contains("RDA", DirectCast(dialogs.Seen(1), RDA.about_frm).rtb_log.Text)
        main.Close()
    End Sub
End Class
