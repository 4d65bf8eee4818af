Imports System.IO

''' <summary>
''' Runs the update check and the download against update_server.exe, started as a child process on
''' a loopback port. It hands out the cmd.exe file from the stubs folder as the setup. Server finds
''' a port by binding a listener to port 0 and releasing it. It then passes the port, the version,
''' the setup path and the quoted change-log lines. It waits for the server's first output line
''' before giving out Url. Tests point update_server at that Url and answer check_update_frm inside
''' a Dialogs block.
''' </summary>
Public Class UpdateTests
    Private Shared ReadOnly Setup As String = Path.Combine(Folder, "stubs", "cmd.exe")

    ''' <summary>The update server stand-in on a free loopback port, serving Setup; Dispose stops it.</summary>
    Private Class Server
        Implements IDisposable
        Public ReadOnly Url As String
        Private ReadOnly running As Process

        Public Sub New(ByVal version As String, ParamArray change_log() As String)
            Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            free.Start()
            Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
            free.Stop()
            Dim info As New ProcessStartInfo(Path.Combine(Folder, "update_server.exe"), port & " " & version & " """ & Setup & """ " & String.Join(" ", change_log.Select(Function(line) """" & line & """")))
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            running = Process.Start(info)
            ' Reading one line blocks until the server writes its first output, so Url is not
            ' handed out before then.
            running.StandardOutput.ReadLine()
            Url = "http://127.0.0.1:" & port & "/"
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Kill ends the child process so the port and the process do not outlive the Using
            ' block.
            running.Kill()
        End Sub
    End Class

    <Fact>
    Public Sub Check_enables_update_only_for_a_newer_version()
        Dim main As RDA.main_frm = Start()
        For Each version As String In {"1.0.1.0", "1.0.0.0"}
            Dim enabled As Boolean, log As String = Nothing
            Using server As New Server(version, "修正報表的檔名", "新增 CCCII 對照")
                RDA.My.Settings.update_server = server.Url
                Using dialogs As New Dialogs(Sub(f)
                                                 Dim check As RDA.check_update_frm = f
                                                 enabled = check.btn_update.Enabled
                                                 log = check.rtb_log.Text
                                                 check.btn_close.PerformClick()
                                             End Sub)
                    main.update_TSM.PerformClick()
                End Using
            End Using
            Assert.Equal(version = "1.0.1.0", enabled)
            ' The change-log arguments come back one per line, joined with LF, after the **更新資訊:
            ' header, whichever version is served.
            Assert.Contains("**更新資訊:" & vbLf & "修正報表的檔名" & vbLf & "新增 CCCII 對照", log)
        Next
        main.Close()
    End Sub

    <Fact>
    Public Sub Update_downloads_the_setup_starts_it_and_closes_the_program()
        Dim main As RDA.main_frm = Start()
        Dim downloaded As String = Path.Combine(Application.UserAppDataPath, "log", "PELNONO_RDA_setup.exe")
        ' An earlier download is removed so that the byte comparison below sees only this run's
        ' file.
        If File.Exists(downloaded) Then File.Delete(downloaded)
        Using server As New Server("1.0.1.0")
            RDA.My.Settings.update_server = server.Url
            Using dialogs As New Dialogs(Sub(f) DirectCast(f, RDA.check_update_frm).btn_update.PerformClick())
                main.update_TSM.PerformClick()
            End Using
        End Using
        Assert.Equal(File.ReadAllBytes(Setup), File.ReadAllBytes(downloaded))
        ' After the download starts the setup, the main window is disposed, which ends the
        ' program.
        Assert.True(main.IsDisposed)
    End Sub
End Class
