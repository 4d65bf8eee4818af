''' <summary>
''' Lets the user choose either a folder or a single .mrc file as the target, restores the last
''' choice from My.Settings, and shows it in main_frm's status labels. Load, both radio buttons and
''' btn_process all run check_import, which checks with main_frm that the path still exists. If it
''' does, check_import stores it in one setting and blanks the other; if not, it empties the box.
''' Typing or browsing only checks that the box is non-blank. btn_close hides the form for reuse,
''' while a real close makes main_frm drop its reference.
''' </summary>
Public Class fold_frm
    Private Sub fold_frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rdn_folder.Text = My.Settings.rdn_folder
        rdn_file.Text = My.Settings.rdn_file
        Me.Text = My.Settings.fold_frm
        ' A stored folder path wins over a stored file path. With neither stored, folder mode is
        ' the default and processing stays off.
        If (My.Settings.target_folder_path.Trim <> "") Or (My.Settings.target_file_path.Trim <> "") Then
            If My.Settings.target_folder_path.Trim <> "" Then
                tbx_file.Text = My.Settings.target_folder_path
                rdn_folder.Checked = True
                rdn_file.Checked = False
            ElseIf My.Settings.target_file_path.Trim <> "" Then
                tbx_file.Text = My.Settings.target_file_path
                rdn_folder.Checked = False
                rdn_file.Checked = True
            End If
        Else
            btn_process.Enabled = False
            rdn_folder.Checked = True
            rdn_file.Checked = False
        End If
        ' Setting Checked above may already have run check_import through CheckedChanged, but this
        ' call checks the restored path even when no Checked value changed.
        check_import()
    End Sub

    Private Sub btn_瀏覽file_Click(sender As Object, e As EventArgs) Handles btn_瀏覽file.Click

        If rdn_folder.Checked Then
            ' The radio state picks the dialog: a folder browser in folder mode, otherwise a file
            ' picker filtered to .mrc.
            Dim FolderBrowserDialog1 As New FolderBrowserDialog

            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                tbx_file.Text = FolderBrowserDialog1.SelectedPath.ToString

                btn_enable()

            End If

        Else


            Dim openFileDlg As New OpenFileDialog
            openFileDlg.Filter = "mrc Files (*.mrc)|*.mrc|All Files (*.*)|*.*"
            openFileDlg.RestoreDirectory = True
            If openFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                tbx_file.Text = openFileDlg.FileName.ToString
                btn_enable()

            End If
        End If
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        main_frm.exe_enable()
        ' Hide keeps this instance and its state for main_frm to show again.
        Me.Hide()
    End Sub

    Private Sub fold_frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only a real close clears main_frm's reference, so the next open must build a new form.
        main_frm.fold_frm = Nothing
    End Sub

    Private Sub tbx_file_TextChanged(sender As Object, e As EventArgs) Handles tbx_file.TextChanged
        ' Any edit enables btn_process for non-blank text without checking that the path exists,
        ' and mirrors the text into main_frm's status value label.
        btn_enable()
        main_frm.fold_file_value_TSL.Text = tbx_file.Text
    End Sub

    Private Sub rdn_folder_CheckedChanged(sender As Object, e As EventArgs) Handles rdn_folder.CheckedChanged
        check_import()
    End Sub

    Private Sub rdn_file_CheckedChanged(sender As Object, e As EventArgs) Handles rdn_file.CheckedChanged
        check_import()
    End Sub

    Private Sub btn_process_Click(sender As Object, e As EventArgs) Handles btn_process.Click
        ' check_import runs again so that a path removed since it was picked is cleared and the
        ' settings are updated. A path gone by then is not taken: the reports are kept and the
        ' dialog gives no OK.
        If tbx_file.Text.Trim <> "" Then

            check_import()
            If tbx_file.Text.Trim = "" Then
                main_frm.exe_enable()
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
            main_frm.Delete_rpt_log_files()
            main_frm.exe_enable()
            Me.Hide()
        Else
            MessageBox.Show("請選擇目錄或是檔案，請重新輸入!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' For example, in folder mode an existing folder becomes target_folder_path and
    ''' target_file_path is blanked, while a missing one empties the box and both settings. A blank
    ''' box leaves the settings untouched. With neither radio checked, btn_process is disabled.
    ''' </summary>
    Public Sub check_import()
        Dim is_file_folder As Boolean = False
        If rdn_folder.Checked Then

            lbl_file.Text = "請選擇目錄"
            main_frm.fold_file_TSL.Text = rdn_folder.Text & ":"
            If tbx_file.Text.Trim <> "" Then
                If main_frm.DetermineIfFolderExists(tbx_file.Text) Then
                    is_file_folder = True
                    My.Settings.target_folder_path = tbx_file.Text
                    My.Settings.target_file_path = ""
                Else
                    is_file_folder = False
                    ' Clearing the box fires TextChanged, which disables btn_process and blanks
                    ' the status value label.
                    tbx_file.Text = ""
                    My.Settings.target_folder_path = ""
                    My.Settings.target_file_path = ""
                    main_frm.fold_file_value_TSL.Text = tbx_file.Text
                End If
            End If

        ElseIf rdn_file.Checked Then
            lbl_file.Text = "請選擇檔名"
            main_frm.fold_file_TSL.Text = rdn_file.Text & ":"
            If tbx_file.Text.Trim <> "" Then
                If main_frm.DetermineIfFileExists(tbx_file.Text) Then
                    is_file_folder = True
                    My.Settings.target_folder_path = ""
                    My.Settings.target_file_path = tbx_file.Text
                    main_frm.fold_file_value_TSL.Text = tbx_file.Text
                Else
                    is_file_folder = False
                    tbx_file.Text = ""
                    My.Settings.target_folder_path = ""
                    My.Settings.target_file_path = ""
                End If
            End If

        End If

        ' txt1 on main_frm is emptied on every call, so switching mode or pressing process clears
        ' it.
        main_frm.txt1.Text = ""
        btn_process.Enabled = is_file_folder
    End Sub


    ''' <summary>
    ''' Only tests for non-blank text. Existence is left to check_import.
    ''' </summary>
    Private Sub btn_enable()
        If tbx_file.Text.Trim <> "" Then
            btn_process.Enabled = True
        Else
            btn_process.Enabled = False
        End If
    End Sub

End Class
