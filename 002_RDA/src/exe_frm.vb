' Runs one conversion step ("i2m", "m2r" or "r2i") on the files named in the settings by writing a
' do.bat script of converter commands and running it through a hidden cmd.exe. Load builds
' file_list from the target folder or file setting and from the public fields the caller sets. The
' process button then calls Get_file_to_convert, which filters each file through check_file_name
' and writes the batch, starts cmd, and pumps the UI until the Exited handler sets eventHandled.
' Lines from both output streams go to Process_OutputDataReceived, which logs those the batch
' marked with "!!!". Afterwards i2m may re-encode report files from CCCII to UTF-8 and, in folder
' mode, join the per-file _marc outputs into one all_dir_marc file.
Imports System.Drawing.SystemColors
Imports System.IO
Imports System.Text
Imports System.Threading
Imports Aleph.Common

Public Class exe_frm
    Public frm_name As String
    ''' <summary>
    ''' Step selector compared against "i2m", "m2r" and "r2i"; Load and the process button read it,
    ''' so the caller must set it and the other public fields before the form loads.
    ''' </summary>
    Public exe_mode As String
    Public file_name_tail As String
    Public exe_name As String
    Public exe_convert_exe_name As String
    Public exe_convert_code As String
    Dim exe_convert_exe_name_tail As String
    Dim exe_convert_exe_name_extra As String
    ''' <summary>
    ''' Arguments appended to every converter command: a leading space, the decrypted password, then
    ''' the quoted app_path.
    ''' </summary>
    Dim exe_para As String
    Dim exe_pwd As String
    ''' <summary>
    ''' Input paths to process; Get_file_to_convert and the CCCII pass after the run both walk it.
    ''' </summary>
    Dim file_list As New ArrayList
    ''' <summary>
    ''' Files whose "_marc" outputs are joined into all_dir_marc after an i2m run in folder mode.
    ''' </summary>
    Private copy_list As New ArrayList

    Private Shared sortOutput As System.Text.StringBuilder = Nothing
    Private Shared numOutputLines As Integer = 0

    Private Sub exe_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MinimumSize = New System.Drawing.Size(550, 140)
        Me.MaximumSize = New System.Drawing.Size(550, 140)

        GroupBox1.Visible = False

        exe_pwd = EncryptText.DecryptText(My.Settings.exe_pwd)

        Me.Text = frm_name
        rtb_log.Text = ""
        btn_process.Enabled = False
        Dim file_name_tmp As String = ""
        cmd_output = ""
        exe_convert_exe_name_extra = ""
        folderSys = CreateObject("Scripting.FileSystemObject", "")

        do_bat = New System.Text.StringBuilder()

        ' The folder setting wins over the file setting; if both are blank, file_list stays empty
        ' and the process button stays disabled.
        If My.Settings.target_folder_path.Trim() <> "" Or My.Settings.target_file_path.Trim() <> "" Then
            If My.Settings.target_folder_path.Trim() <> "" Then
                If exe_mode = "i2m" Then
                    file_list = main_frm.DetermineIfFolderList(My.Settings.target_folder_path)
                    lbl_file.Text = My.Settings.rdn_folder
                    tbx_file.Text = My.Settings.target_folder_path.Trim()
                Else
                    lbl_file.Text = My.Settings.rdn_folder
                    tbx_file.Text = My.Settings.target_folder_path.Trim & "\all_dir" & file_name_tail
                    ' Outside i2m, folder mode works on one combined file, e.g. folder "D:\x" with
                    ' tail "_marc" gives "D:\x\all_dir_marc".
                    If main_frm.DetermineIfFileExists(My.Settings.target_folder_path.Trim & "\all_dir" & file_name_tail) Then file_list.Add(My.Settings.target_folder_path.Trim & "\all_dir" & file_name_tail)
                End If
            Else
                If My.Settings.target_file_path.Trim() <> "" Then
                    lbl_file.Text = My.Settings.rdn_file
                    tbx_file.Text = My.Settings.target_file_path.Trim & file_name_tail
                    If main_frm.DetermineIfFileExists(My.Settings.target_file_path.Trim & file_name_tail) Then
                        file_list.Add(My.Settings.target_file_path.Trim & file_name_tail)
                    Else
                        ' With no tail the user may pick a file; with a tail the missing file is
                        ' an earlier step's output, so the form asks for that step to be run and
                        ' closes.
                        If file_name_tail = "" Then
                            MessageBox.Show("檔案不存在，請選擇檔案!", My.Settings.Program_name, MessageBoxButtons.OK, MessageBoxIcon.Question)
                            If main_frm.fold_frm Is Nothing Then
                                main_frm.fold_frm = New fold_frm()
                            End If
                            main_frm.fold_frm.Activate()
                            If main_frm.fold_frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.Activate()
                                ' Load is run again after the dialog so it rereads the newly
                                ' chosen settings.
                                exe_frm_Load(sender, e)
                            Else
                                Me.Close()
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("流程有問題，請做上一個執序!", My.Settings.Program_name, MessageBoxButtons.OK, MessageBoxIcon.Question)
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        exe_para = " " & exe_pwd & " """ & My.Settings.app_path & """"

        If exe_mode = "i2m" Then
            exe_convert_exe_name_tail = "_marc"
            ' Suffixes of the report files written beside each input name; the BIG conversion in
            ' the batch and the CCCII pass after the run both split this list on commas.
            exe_convert_exe_name_extra = ".marc_view,.sys.err,.245.err,.callno.err"
        ElseIf exe_mode = "m2r" Then

        ElseIf exe_mode = "r2i" Then
            exe_convert_exe_name_tail = ""
        End If

        If My.Settings.Setting_debug <> "" Then
            rtb_log.AppendText(exe_name & Environment.NewLine)
            rtb_log.AppendText(exe_convert_exe_name & Environment.NewLine)
            MessageBox.Show(rtb_log.Text, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Names are resolved only after the debug dump, so the dump shows them as the caller
        ' passed them.
        exe_name = main_frm.get_file_name(exe_name)
        exe_convert_exe_name = main_frm.get_file_name(exe_convert_exe_name)

        Call btn_enable()

    End Sub

    Private Sub btn_process_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_process.Click

        Me.MinimumSize = New System.Drawing.Size(550, 500)
        Me.MaximumSize = New System.Drawing.Size(550, 500)

        GroupBox1.Visible = True
        Application.DoEvents()


        btn_process.Enabled = False
        rtb_log.Text = ""
        Me.Cursor = Cursors.WaitCursor
        btn_close.Enabled = False
        btn_process.Enabled = False
        Application.DoEvents()

        Dim cmd_line As String = ""
        Dim database_dir As String = ""

        ' Drive part of the path, e.g. "D:\rda" gives "D:". The drive is switched on its own line
        ' because cd alone does not change the current drive.
        Dim driv_ As String = My.Settings.app_path.Substring(0, 2)
        Dim cdd_cmd As String = "cd """ & My.Settings.app_path & """"
        Dim path_cmd As String = ""


        AddHandler MyDos.OutputDataReceived, New DataReceivedEventHandler(AddressOf Process_OutputDataReceived)
        AddHandler MyDos.ErrorDataReceived, New DataReceivedEventHandler(AddressOf Process_OutputDataReceived)
        ' modify the start information of the dos process
        With MyDos.StartInfo
            .FileName = "cmd.exe" ' set to start the dos
            .UseShellExecute = False ' don't use shell to start the dos
            .RedirectStandardInput = True ' set the content can be written to the dos
            .RedirectStandardOutput = True ' set the returned context
            .RedirectStandardError = True ' set the return errors
            .CreateNoWindow = True ' don't display the dos window
        End With
        MyDos.EnableRaisingEvents = True '设置Process的Exited事件可触发)
        do_bat.Append(driv_ & vbCrLf)
        do_bat.Append(cdd_cmd & vbCrLf)
        ' Writes do.bat, so it must come before cmd is started below.
        Get_file_to_convert()

        MyDos.Start()
        MyDos.StandardInput.WriteLine(driv_)
        MyDos.StandardInput.WriteLine()
        Console.WriteLine(driv_)
        Console.WriteLine(cdd_cmd)

        ' do.bat is called by full path; its own first lines switch drive and cd into app_path
        ' before any converter runs.
        MyDos.StandardInput.WriteLine("""" & My.Settings.app_path & "\do.bat""")
        MyDos.StandardInput.WriteLine("exit")
        Application.DoEvents() '讓image和Text可即時更新
        MyDos.BeginOutputReadLine()
        ' The error stream is read too, or a converter that writes much there fills its pipe and
        ' cmd never ends.
        MyDos.BeginErrorReadLine()

        ' The UI thread keeps pumping messages here, so SetText's blocking Invoke calls from the
        ' reader threads can be served while the batch runs.
        Do While Not eventHandled
            elapsedTime += 100
            ' elapsedTime grows by 100 per pass, so this cap is reached only after 900,000,000
            ' passes.
            If elapsedTime > 90000000000L Then Exit Do
            Application.DoEvents()
            Thread.Sleep(100)
        Loop


        ' Reached only when the cap ended the loop before cmd exited.
        If Not MyDos.HasExited Then
            MyDos.Kill()
        End If

        If exe_mode = "i2m" And exe_convert_code.Contains("CCCII") Then
            For Each row_l As String In file_list
                If DetermineIfFileExists(row_l) = 1 Then
                    Dim file_name_tmp1 As String = ""
                    Dim file_name_tmp2 As String = ""

                    file_name_tmp1 = folderSys.GetFileName(row_l)

                    Dim split_exe_convert_exe_name_extra() As String = exe_convert_exe_name_extra.Split(",")
                    For i As Integer = 0 To split_exe_convert_exe_name_extra.Count - 1
                        ' Report path for this input and suffix, e.g. "a.iso" with ".sys.err"
                        ' gives app_path & rpt_path & "a.iso.sys.err".
                        file_name_tmp2 = My.Settings.app_path & My.Settings.rpt_path & file_name_tmp1 & split_exe_convert_exe_name_extra(i)

                        If DetermineIfFileExists(file_name_tmp2) = 1 Then
                            main_frm.txt2.Text = ""
                            main_frm.txt2.Text = main_frm.get_file_context(file_name_tmp2, "")
                            ' The text returned by main_frm.cccii_to_utf8_convert replaces txt2
                            ' and is written back over the same report file as UTF-8.
                            main_frm.txt2.Text = main_frm.cccii_to_utf8_convert()

                            Dim outPutFile As StreamWriter = New StreamWriter(file_name_tmp2, False, Encoding.UTF8)
                            outPutFile.WriteLine(main_frm.txt2.Text)
                            outPutFile.Close()
                        End If
                    Next
                End If
            Next
        End If

        If exe_mode = "i2m" And My.Settings.target_folder_path.Trim() <> "" Then
            Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
            For Each row_l As String In copy_list
                If DetermineIfFileExists(row_l) = 1 Then
                    ' Each existing input X adds +"X_marc"; Substring(1) below drops the first
                    ' "+", so two inputs give copy "a_marc"+"b_marc" "...\all_dir_marc" /y, which
                    ' joins them into one file.
                    sb.Append("+""" & row_l & "_marc" & """")
                End If

            Next
            sb.Append(" """ & My.Settings.target_folder_path & "\all_dir_marc" & """")


            Dim copy_p As New Process()
            With copy_p.StartInfo
                .FileName = "cmd.exe" ' set to start the dos
                .UseShellExecute = False ' don't use shell to start the dos
                .RedirectStandardInput = True ' set the content can be written to the dos
                .RedirectStandardOutput = True ' set the returned context
                .RedirectStandardError = True ' set the return errors
                .CreateNoWindow = True ' don't display the dos window
            End With
            copy_p.EnableRaisingEvents = True '设置Process的Exited事件可触发)
            copy_p.Start()
            If My.Settings.Setting_debug <> "" Then
                rtb_log.AppendText("copy " & sb.ToString.Substring(1) & " /y" & Environment.NewLine)
            End If
            copy_p.StandardInput.WriteLine("copy " & sb.ToString.Substring(1) & " /y")
            copy_p.StandardInput.WriteLine("exit")
            ' ReadToEnd returns only when cmd closes its output after "exit", so the copy has
            ' finished before the done message is shown.
            copy_p.StandardOutput.ReadToEnd()
            copy_p.Close()
        End If
        Me.Cursor = Cursors.Default
        MessageBox.Show("執行完畢!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)

        btn_close.Enabled = True
        btn_process.Enabled = False

    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        main_frm.exe_enable()
        ' The form is only hidden here; FormClosed does the same re-enabling and also clears
        ' fold_frm.
        Me.Hide()
    End Sub
    Private Sub exe_frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        main_frm.exe_enable()
        main_frm.fold_frm = Nothing
    End Sub
    Private Sub btn_enable()
        If tbx_file.Text.Trim() <> "" Then
            btn_process.Enabled = True
        Else
            btn_process.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 or 0 rather than a Boolean; callers compare with 1.
    ''' </summary>
    Private Function DetermineIfFileExists(sFileName As String) As Integer

        Dim theFile As System.IO.FileInfo
        theFile = New System.IO.FileInfo(sFileName)

        If theFile.Exists Then
            Return 1
        Else
            Return 0
        End If

    End Function
    Private Sub tbx_file_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbx_file.TextChanged
        Call btn_enable()
    End Sub

    ''' <summary>
    ''' ISO 2709 separators: record terminator (29), field terminator (30) and subfield delimiter
    ''' (31), used by check_file_name to spot MARC files.
    ''' </summary>
    Public Const RECEND As Char = ChrW(29)
    Public Const FLDEND As Char = ChrW(30)
    Public Const SUBFLD As Char = ChrW(31)
    Public searchLetters() As Char = {FLDEND, RECEND}


    '處理cmd視窗資料的函數，到時候產生的資料會先進入到這個函數
    'sender 事件來源，執行命令行的實例
    'e 事件實例，其中e.data就是cmd視窗生成資料，是string類型的
    ''' <summary>
    ''' 事件處理函數
    ''' </summary>
    ''' <param name="sender">事件來源
    ''' ,即執行指令的實例
    ''' </param>
    ''' <param name="e">事件
    ''' 實例，其中e.Data即為此次得到的資料
    ''' </param>
    ''' <remarks></remarks>
    Private Sub Process_OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        '用invokeRequired屬性來獲知是否必須通過委託與真實線程通信
        If Me.rtb_log.InvokeRequired Then
        Else
            ' Raw lines are appended only when the handler already runs on the UI thread;
            ' otherwise only marked lines reach the log through SetText below.
            Me.rtb_log.AppendText(e.Data & Environment.NewLine)
        End If
        If Not String.IsNullOrEmpty(e.Data) Then
            '顯示資料
            Console.WriteLine(e.Data)
            cmd_output = e.Data
            ' Padding with three spaces keeps Substring from throwing on short lines, e.g. "ok"
            ' gives "ok ", which is not a marker.
            cmd_output_check = (e.Data & "   ").Substring(0, 3)
            If cmd_output_check = "!!!" Then
                ' The batch's echo lines start with "!!!"; e.g. "!!!檔案:C:\a.iso" logs
                ' "檔案:C:\a.iso".
                cmd_output = cmd_output.Substring(3)
                SetText(cmd_output & Environment.NewLine)

            End If

            If My.Settings.Setting_debug <> "" Then
                SetText("DEBUG=" & e.Data & Environment.NewLine)
            End If
        End If
    End Sub


    Delegate Sub SetTextCallback(ByVal [text] As String)


    ''' <summary>
    ''' 跨線程調用控件
    ''' </summary>
    ''' <param name="text">所需參數</param>
    ''' <remarks></remarks>
    Private Sub SetText(ByVal [text] As String)
        '用invokeRequired屬性來獲知是否必須通過委託與真實線程通信
        If Me.rtb_log.InvokeRequired Then
            '進行委託調用
            Dim d As New SetTextCallback(AddressOf SetText)
            ' Invoke blocks the reader thread until the UI thread runs the call, which then takes
            ' the Else branch.
            Me.Invoke(d, New Object() {[text]})
        Else
            '改變控件實例值
            Me.rtb_log.AppendText([text])
        End If
    End Sub
    ''' <summary>
    ''' One cmd process per form; WithEvents lets myProcess_Exited bind to its Exited event, which
    ''' fires because EnableRaisingEvents is set.
    ''' </summary>
    Dim WithEvents MyDos As New System.Diagnostics.Process
    Public Event Exited As System.EventHandler

    Private Sub myProcess_Exited(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyDos.Exited

        ' Ends the polling loop in btn_process_Click.
        eventHandled = True

        ' Write exit time and exit code to the console.
        Console.WriteLine("Exit time:    {0}" & vbCrLf & _
            "Exit code:    {1}" & vbCrLf & "Elapsed time: {2}", MyDos.ExitTime, _
            MyDos.ExitCode, elapsedTime)

    End Sub

    ''' <summary>
    ''' Holds the last non-empty output line, with any "!!!" marker removed.
    ''' </summary>
    Private cmd_output As String
    Private cmd_output_check As String
    ''' <summary>
    ''' Late-bound Scripting.FileSystemObject created in Load; check_file_name, Get_file_to_convert
    ''' and the CCCII pass use it for GetFileName, so Load must run first.
    ''' </summary>
    Private folderSys
    ''' <summary>
    ''' Late-bound StringBuilder created in Load; the process button adds the drive and cd lines
    ''' before Get_file_to_convert appends the rest.
    ''' </summary>
    Private do_bat


    Private Sub Get_file_to_convert()
        Dim file_name_tmp As String = ""
        For Each row_l As String In file_list
            If DetermineIfFileExists(row_l) = 1 Then
                Dim file_name_tmp1 As String = ""
                ' An empty result means the file is processed; any other text is the reason it is
                ' skipped.
                file_name_tmp1 = check_file_name(row_l, exe_mode)
                do_bat.Append("echo !!!檔案:" & bat_echo_text(row_l) & vbCrLf)
                '要檢查是否已經做rda化過了
                If file_name_tmp1 = "" Then
                    If exe_mode = "r2i" Then
                        If exe_convert_exe_name = "" OrElse exe_convert_code = "" Then
                        Else
                            ' Converter arguments: input file plus tail, the same name plus ".tmp"
                            ' as output, the code, then exe_para.
                            file_name_tmp = exe_convert_exe_name & " """ & bat_text(row_l.Trim()) & exe_convert_exe_name_tail & """  """ & bat_text(row_l.Trim()) & exe_convert_exe_name_tail & ".tmp"" " & exe_convert_code & " " & exe_para
                            do_bat.Append("echo !!!轉字碼" & bat_echo_text(row_l) & vbCrLf)
                            do_bat.Append(file_name_tmp & vbCrLf)

                            Console.WriteLine(file_name_tmp)
                        End If
                        do_bat.Append("echo !!!讀取檔案" & bat_echo_text(row_l) & vbCrLf)
                        file_name_tmp = exe_name & " """ & bat_text(row_l.Trim()) & """ " & exe_para
                        do_bat.Append(file_name_tmp & vbCrLf)

                        Console.WriteLine(file_name_tmp)
                    Else
                        ' For i2m and m2r the main program runs first and any conversion follows
                        ' on its output.
                        file_name_tmp = exe_name & " """ & bat_text(row_l.Trim()) & """ " & exe_para
                        do_bat.Append("echo !!!讀取檔案" & bat_echo_text(row_l) & vbCrLf)
                        do_bat.Append(file_name_tmp & vbCrLf)

                        copy_list.Add(row_l)
                        Console.WriteLine(file_name_tmp)

                        If exe_convert_exe_name = "" OrElse exe_convert_code = "" Then
                        Else
                            file_name_tmp = exe_convert_exe_name & " """ & bat_text(row_l.Trim()) & exe_convert_exe_name_tail & """  """ & bat_text(row_l.Trim()) & exe_convert_exe_name_tail & ".tmp"" " & exe_convert_code & " " & exe_para
                            do_bat.Append(file_name_tmp & vbCrLf)
                            Console.WriteLine(file_name_tmp)
                            If exe_convert_code.Contains("BIG") Then
                                Dim file_name As String = ""

                                file_name = folderSys.GetFileName(row_l)

                                Dim split_exe_convert_exe_name_extra() As String = exe_convert_exe_name_extra.Split(",")
                                ' When the suffix list is empty, Split returns one empty element,
                                ' so the loop runs once on the report file named after the input
                                ' itself.
                                For i As Integer = 0 To split_exe_convert_exe_name_extra.Count - 1
                                    do_bat.Append("echo !!!轉字碼" & bat_echo_text(file_name) & vbCrLf)
                                    file_name_tmp = exe_convert_exe_name & " """ & My.Settings.app_path & My.Settings.rpt_path & bat_text(file_name.Trim()) & split_exe_convert_exe_name_extra(i) & """  """ & My.Settings.app_path & My.Settings.rpt_path & bat_text(file_name.Trim()) & split_exe_convert_exe_name_extra(i) & ".tmp"" " & exe_convert_code & " " & exe_para
                                    Console.WriteLine(file_name_tmp)
                                    do_bat.Append(file_name_tmp & vbCrLf)
                                Next

                            End If
                        End If
                    End If
                Else
                    ' The skip reason is echoed with the marker so it shows in the log.
                    do_bat.Append("echo !!!" & file_name_tmp1 & vbCrLf)
                End If
            Else

            End If
        Next
        Dim outPutFile As StreamWriter = Nothing
        ' Written in the system ANSI code page so cmd reads non-ASCII paths and echo text; an
        ' earlier do.bat is overwritten.
        outPutFile = New StreamWriter(My.Settings.app_path & "\do.bat", False, Encoding.Default)
        outPutFile.WriteLine(do_bat.ToString)
        outPutFile.Close()
    End Sub
    Private Function bat_text(ByVal s As String) As String
        ' Doubles % so batch does not expand paths as variables, e.g. "50%.iso" becomes
        ' "50%%.iso".
        Return s.Replace("%", "%%")
    End Function
    Private Function bat_echo_text(ByVal s As String) As String
        ' Carets are doubled first so the carets added for &, |, < and > are not doubled again,
        ' e.g. "a&b" becomes "a^&b".
        Return bat_text(s).Replace("^", "^^").Replace("&", "^&").Replace("|", "^|").Replace("<", "^<").Replace(">", "^>")
    End Function
    Private Overloads Function check_file_name(filename As String, mode As String) As String
        Dim file_name As String = ""
        file_name = folderSys.GetFileName(filename)
        check_file_name = ""
        If mode = "i2m" Then
            ' And binds tighter than Or, so the last test means a name holding "_marc.rda" and
            ' ending ".iso".
            If file_name.EndsWith("_marc") Or file_name.EndsWith("_marc.rda.all") Or file_name.EndsWith("_marc.rda") Or file_name.Contains("_marc.rda") And file_name.EndsWith(".iso") Then
                check_file_name = "已處理過的檔案，這邊不處理"
            Else
                Dim sr As StreamReader = Nothing
                Dim read_mode As System.Text.Encoding = Nothing
                read_mode = System.Text.Encoding.UTF8
                ' The first line is read in the system code page when the code names BIG, and as
                ' UTF-8 otherwise.
                If exe_convert_code.Contains("BIG") Then
                    read_mode = System.Text.Encoding.Default
                End If
                Try
                    sr = New StreamReader(filename, read_mode)
                    Dim input As String = ""
                    input = sr.ReadLine()
                    sr.Close()
                    ' searchLetters widens to the two-character string FLDEND & RECEND, so the
                    ' line must hold a field terminator followed directly by a record terminator,
                    ' plus a subfield delimiter. The first five characters, the record length,
                    ' must also parse above zero, e.g. "01234" gives 1234.
                    If input.Contains(searchLetters) And input.Contains(SUBFLD) And CInt(input.Substring(0, 5)) > 0 Then
                    Else
                        check_file_name = "非ISO 2709，這邊不處理"
                    End If
                Catch ex As Exception
                    ' A failed open, an empty file, a line shorter than five characters or a
                    ' non-numeric length all land here and mark the file as not ISO 2709.
                    check_file_name = "非ISO 2709，這邊不處理"
                End Try
            End If
        ElseIf mode = "m2r" Then
            ' m2r takes only files ending "_marc", r2i only "_marc.rda"; any other mode accepts
            ' every file.
            If file_name.EndsWith("_marc") Then
            Else
                check_file_name = "非處理過的檔案，這邊不處理"

            End If
        ElseIf mode = "r2i" Then
            If file_name.EndsWith("_marc.rda") Then
            Else
                check_file_name = "非RDA化過的檔案，這邊不處理"
            End If
        End If
    End Function

    ''' <summary>
    ''' Counter advanced by the wait loop; it is never reset, so it carries over if the loop runs
    ''' again.
    ''' </summary>
    Dim elapsedTime As Long
    ''' <summary>
    ''' Set only by myProcess_Exited and never cleared.
    ''' </summary>
    Dim eventHandled As Boolean


End Class
