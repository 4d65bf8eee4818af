<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub First_start_agreed_opens_the_main_window()
        RDA.My.Settings.Reset()
        Dim main As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        Using dialogs As New Dialogs("btn_close", "OK")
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
        RDA.My.Settings.Reset()
        Dim main As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        Using dialogs As New Dialogs("btn_not")
            main.Show()
        End Using
        Assert.False(main.agree)
        Assert.True(main.IsDisposed)
    End Sub
End Class
