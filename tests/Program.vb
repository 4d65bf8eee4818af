''' <summary>The program as the tests start and drive it, from the folder it runs in.</summary>
Public Module Program
    Public ReadOnly Folder As String = Application.StartupPath
    ''' <summary>One character a byte, to read and write files with their bytes kept.</summary>
    Public ReadOnly Bytes As Text.Encoding = Text.Encoding.GetEncoding(28591)

    ''' <summary>
    ''' The program as a later start has it: a fresh set of settings with the notice already
    ''' agreed to, and a new main window shown, its load run.
    ''' </summary>
    Public Function Start() As RDA.main_frm
        RDA.My.MyProject.Forms.main_frm.Dispose()
        RDA.My.Settings.Reset()
        RDA.My.Settings.Saw = "yes"
        RDA.My.Settings.Setting_First_run = "yes"
        ' No update server answers here, as when it is down.
        RDA.My.Settings.update_server = "http://127.0.0.1:1/"
        Dim main As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        Using dialogs As New Dialogs()
            main.Show()
        End Using
        Return main
    End Function

    ''' <summary>The main window with a file or a folder chosen, as 確定 of 選擇目錄或檔案 leaves it.</summary>
    Public Function Target(ByVal path As String) As RDA.main_frm
        Dim main As RDA.main_frm = Start()
        If IO.Directory.Exists(path) Then RDA.My.Settings.target_folder_path = path Else RDA.My.Settings.target_file_path = path
        main.Delete_rpt_log_files()
        main.exe_enable()
        Return main
    End Function

    ''' <summary>Opens 參數設定 and runs the steps on it, answering the message boxes they show.</summary>
    Public Function Options(ByVal main As RDA.main_frm, ByVal steps As Action(Of RDA.setting_frm)) As Dialogs
        Dim dialogs As New Dialogs(Sub(f) steps(f))
        main.option_TSM.PerformClick()
        dialogs.Dispose()
        Return dialogs
    End Function

    ''' <summary>Runs a conversion from its 執行 menu item as a user does: 執行, then 關閉.</summary>
    Public Function Convert(ByVal item As ToolStripMenuItem) As RDA.exe_frm
        Dim exe As RDA.exe_frm = Nothing
        Using dialogs As New Dialogs(Sub(f)
                                         exe = f
                                         exe.btn_process.PerformClick()
                                         ' The shell's last lines may reach the log after it has ended.
                                         Dim until As Date = Now.AddSeconds(1)
                                         Do While Now < until
                                             Application.DoEvents()
                                         Loop
                                         exe.btn_close.PerformClick()
                                     End Sub)
            item.PerformClick()
        End Using
        Return exe
    End Function

    ''' <summary>A new folder holding copies of the named sample files.</summary>
    Public Function Samples(ParamArray names() As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(dir)
        For Each name As String In names
            IO.File.Copy(IO.Path.Combine(Folder, "samples", name), IO.Path.Combine(dir, name))
        Next
        Return dir
    End Function
End Module
