Imports System.DirectoryServices
Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Windows.Forms.Form
Imports Microsoft.Win32


Public Partial Class main_frm

  ''' <summary>
  ''' The dialog forms are created on first use. fold_frm and setting_frm are kept after their
  ''' dialog closes, so later clicks reuse the same instance. Most of the others are set back to
  ''' Nothing after ShowDialog, so each click builds a fresh one.
  ''' </summary>
  Public fold_frm As fold_frm
  Public setting_frm As setting_frm
  Public exe_frm As exe_frm
  Public wait_frm As wait_frm
  Public about_frm As about_frm
  Public i2m_rpt01 As rpt_frm
  Public check_update_frm As check_update_frm
  Public use_file_frm As use_file_frm
  ''' <summary>
  ''' Load sets this to True only when Setting_First_run is non-empty and Saw is "yes". If it is
  ''' still False when Load tests it, the form closes itself. The help menu handler also reads it,
  ''' to decide whether to call btn_not_sow.
  ''' </summary>
  Public agree As Boolean = False
  Public IsWindows As Boolean
  ''' <summary>
  ''' Position matters here: index 0 is the convert tool, 1 is i2m, 2 is m2r and 3 is r2i, and the
  ''' menu handlers pick tools by these indexes. The entries start as setting values; check_exe_file
  ''' replaces each one it finds with the full resolved path.
  ''' </summary>
  Public exe_path() As Object = {My.Settings.exe_file_convert, My.Settings.exe_i2m, My.Settings.exe_m2r, My.Settings.exe_r2i}

  ''' <summary>
  ''' find_file and tsm_name are parallel arrays of 11 entries each, so the i-th suffix belongs to
  ''' the i-th menu item name. For example, "_marc" pairs with m2r_TSM. The suffixes overlap: a name
  ''' ending in "_marc.rda.marc_view" also ends in ".marc_view", so such a name matches both
  ''' entries.
  ''' </summary>
  Private find_file() As String = ("_marc,_marc.rda,.marc_view,.sys.err,.245.err,.callno.err,.marc21.err,_marc.rda.marc_view,_marc.rda.err,.iso,_marc.rda.can_not_iso2709").Split(",")
  Private tsm_name() As String = ("m2r_TSM,r2i_TSM,rpt_i2m_TSM,無系統號的清單TSM,無欄位245的清單TSM,無館藏段的清單TSM,ISO2709解析錯誤TSM,rpt_m2r_TSM,轉換有問題報表TSM,rpt_r2i_TSM,ISO轉換失敗報表TSM").Split(",")
  Public this_file_list As New ArrayList
  Public this_file_rpt_list As New ArrayList
  ''' <summary>
  ''' Load fills this dictionary once, mapping suffix to menu item name. Dictionary.Add throws on a
  ''' duplicate key, so the fill must not run a second time on the same instance.
  ''' </summary>
  Public find_file_hashTable As New System.Collections.Generic.Dictionary(Of String, String)
  ''' <summary>
  ''' get_TSM_file rebuilds this on every call. Its keys are the menu item names to enable; the "OK"
  ''' value is never read.
  ''' </summary>
  Private enable_TSM_hashTable As System.Collections.Generic.Dictionary(Of String, String)

  ''' <summary>
  ''' This is the Win32 call that writes the 8.3 short form of a path into the supplied buffer.
  ''' DoUpdate uses it to get the path it launches the downloaded installer from.
  ''' </summary>
  <System.Runtime.InteropServices.DllImport("kernel32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
   Public Shared Function GetShortPathName(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal path As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal shortPath As System.Text.StringBuilder, ByVal shortPathLength As Integer) As Integer
  End Function

  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Add any initialization after the InitializeComponent() call.
  End Sub

  Public use_file_path As String
  ''' <summary>
  ''' As a field initializer, this runs once when the form is constructed. Later changes to
  ''' setting_input_file_code do not change it. get_file_context declares its own local enc and does
  ''' not use this field.
  ''' </summary>
  Public enc As System.Text.Encoding = get_encoding() 'String.Encoding
  ''' <summary>
  ''' "BIG5" maps to Encoding.Default, the system ANSI code page. "UTF8", an empty value and any
  ''' other value all give UTF-8.
  ''' </summary>
  Function get_encoding() As System.Text.Encoding
    Dim return_enc As System.Text.Encoding = Nothing
    If My.Settings.setting_input_file_code = "UTF8" Then
      return_enc = System.Text.Encoding.UTF8
    ElseIf My.Settings.setting_input_file_code = "BIG5" Then
      return_enc = System.Text.Encoding.Default
    Else
      return_enc = System.Text.Encoding.UTF8
    End If
    Return return_enc
  End Function

  '***************************************************************
  '*開始實現主視窗的所有元素
  '***************************************************************
  Private Sub main_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    space_TSL.Text = String.Empty
    space2_TSL.Text = String.Empty
    ver_TSL.Text = My.Application.Info.Version.ToString
    use_file_path = ""
    ' This pairs each suffix with its menu item name by index, for example ".sys.err" with
    ' 無系統號的清單TSM, so both arrays must stay the same length.
    For i = 0 To find_file.Count - 1
      find_file_hashTable.Add(find_file(i), tsm_name(i))
    Next
    Dim no_need_agree As Boolean = True  '不用判斷是否同意，詢問版權頁面    
    statusLabel_IN編碼值.Text = My.Settings.setting_input_file_code
    statusLabel_OUT編碼值.Text = My.Settings.setting_output_file_code
    ' When Saw is "no" or empty, or no first-run value exists, the help dialog opens first. This
    ' branch does not set agree, so the Not agree test below decides on whatever value agree holds
    ' once that dialog returns.
    If My.Settings.Saw = "no" Or My.Settings.Saw = "" Or My.Settings.Setting_First_run = "" Then
      使用說明ToolStripMenuItem_Click(sender, e)
    Else
      If My.Settings.Setting_First_run <> "" AndAlso My.Settings.Saw = "yes" Then
        agree = True
      End If
    End If

    ' Closing from inside Load ends the form before it is ever shown.
    If Not agree Then
      ExitTSM_Click(sender, e)
    Else
      Me.Text = My.Settings.Program_name
      If My.Settings.Setting_debug <> "" Then
        ' This runs before app_path is reassigned below, so it shows the stored value next to the
        ' startup and current directories.
        MessageBox.Show(My.Settings.app_path & "#" & Application.StartupPath & "#" & Environment.CurrentDirectory, "訊息", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      My.Settings.app_path = Environment.CurrentDirectory
      ' The executable's folder becomes the base that rpt_path, para_path and log_path are
      ' appended to. get_start_path may rewrite it again later.
      My.Settings.app_path = Application.StartupPath
      ' The folder path wins over the file path when both are set. set_exe_name and every report
      ' handler repeat this same precedence.
      If My.Settings.target_folder_path.Trim <> "" Or My.Settings.target_file_path.Trim <> "" Then
        If My.Settings.target_folder_path.Trim <> "" Then
          fold_file_TSL.Text = My.Settings.rdn_folder
          fold_file_value_TSL.Text = My.Settings.target_folder_path
        ElseIf My.Settings.target_file_path.Trim <> "" Then
          fold_file_TSL.Text = My.Settings.rdn_file
          fold_file_value_TSL.Text = My.Settings.target_file_path
        End If
      Else
        fold_file_value_TSL.Text = ""
      End If
      ' check_exe_file returns True when at least one tool is missing. As a side effect it turns
      ' the exe_path entries it finds into full paths, and check_exe_file_exist in the menu
      ' handlers depends on that.
      If check_exe_file() = True Then MessageBox.Show(My.Settings.err_exe_file_lost, My.Settings.Program_name, MessageBoxButtons.OK, MessageBoxIcon.Question)
      ' With "0", readUpdate asks the user Yes/No when a newer version exists. Setting "1"
      ' afterwards overrides whatever readUpdate left, so later calls only enable the update menu
      ' instead of prompting.
      My.Settings.Setting_autoupdate_delayed = "0"
      readUpdate()
      My.Settings.Setting_autoupdate_delayed = "1"      '使用開啟方式更新
      ' This sets the menu enable states from the current target settings and the output files
      ' found on disk.
      exe_enable()
    End If
  End Sub

  Private Sub ExitTSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitTSM.Click
    Me.Close()
  End Sub
  Sub target_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles target_TSM.Click
    If fold_frm Is Nothing Then fold_frm = New fold_frm
    fold_frm.Activate()
    fold_frm.ShowDialog()
  End Sub

  Private Sub option_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles option_TSM.Click
    If setting_frm Is Nothing Then setting_frm = New setting_frm
    setting_frm.Activate()
    setting_frm.ShowDialog()
  End Sub

  Private Sub i2m_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles i2m_TSM.Click
    ' check_exe_file_exist returns True when any exe_path entry is not an existing file, so the
    ' run dialog opens only when all four tools are present.
    If check_exe_file_exist() = True Then
      MessageBox.Show(My.Settings.err_exe_file_lost, My.Settings.Program_name, MessageBoxButtons.OK, MessageBoxIcon.Question)
    Else
      If exe_frm Is Nothing Then exe_frm = New exe_frm
      exe_frm.frm_name = "來源書目格式驗證"
      exe_frm.exe_mode = "i2m"
      ' The i2m step gets both the convert tool, exe_path(0), and the i2m tool, exe_path(1), along
      ' with the input encoding. The tail is empty, so it works on the source file names as they
      ' are.
      exe_frm.exe_convert_exe_name = exe_path(0)
      exe_frm.exe_name = exe_path(1)
      exe_frm.exe_convert_code = My.Settings.exe_input_file_code
      exe_frm.file_name_tail = ""
      set_exe_name()
      exe_frm.Activate()
      exe_frm.ShowDialog()
      ' Clearing the field makes the next run click create a fresh exe_frm, so no mode or tool
      ' settings carry over from the previous step.
      exe_frm = Nothing
    End If
  End Sub
  Private Sub m2r_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m2r_TSM.Click
    If check_exe_file_exist() = True Then
      MessageBox.Show(My.Settings.err_exe_file_lost, My.Settings.Program_name, MessageBoxButtons.OK, MessageBoxIcon.Question)
    Else
      If exe_frm Is Nothing Then exe_frm = New exe_frm
      exe_frm.frm_name = "RDA轉換"
      exe_frm.exe_mode = "m2r"
      ' The m2r step has no convert tool or encoding. Its "_marc" tail is the same suffix that
      ' get_TSM_file maps to enabling this menu item.
      exe_frm.exe_convert_exe_name = ""
      exe_frm.exe_name = exe_path(2)
      exe_frm.exe_convert_code = ""
      exe_frm.file_name_tail = "_marc"
      set_exe_name()
      exe_frm.Activate()
      exe_frm.ShowDialog()
      exe_frm = Nothing
    End If
  End Sub
  Private Sub r2i_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r2i_TSM.Click
    If check_exe_file_exist() = True Then
      MessageBox.Show(My.Settings.err_exe_file_lost, My.Settings.Program_name, MessageBoxButtons.OK, MessageBoxIcon.Question)
    Else
      If exe_frm Is Nothing Then exe_frm = New exe_frm
      exe_frm.frm_name = "ISO2709輸出"
      exe_frm.exe_mode = "r2i"
      ' The r2i step reuses the convert tool, exe_path(0), this time with the output encoding,
      ' together with exe_path(3) and the "_marc.rda" tail.
      exe_frm.exe_convert_exe_name = exe_path(0)
      exe_frm.exe_name = exe_path(3)
      exe_frm.exe_convert_code = My.Settings.exe_output_file_code
      exe_frm.file_name_tail = "_marc.rda"
      set_exe_name()
      exe_frm.Activate()
      exe_frm.ShowDialog()
      exe_frm = Nothing
    End If
  End Sub
  ''' <summary>
  ''' This copies the current target into the run dialog, so exe_frm must already exist when it is
  ''' called. With neither path set, the dialog shows the folder label and an empty box.
  ''' </summary>
  Private Sub set_exe_name()
    If My.Settings.target_folder_path.Trim <> "" Or My.Settings.target_file_path.Trim <> "" Then
      If My.Settings.target_folder_path.Trim <> "" Then
        exe_frm.lbl_file.Text = My.Settings.rdn_folder
        exe_frm.tbx_file.Text = My.Settings.target_folder_path
      ElseIf My.Settings.target_file_path.Trim <> "" Then
        exe_frm.lbl_file.Text = My.Settings.rdn_file
        exe_frm.tbx_file.Text = My.Settings.target_file_path
      End If
    Else
      exe_frm.lbl_file.Text = My.Settings.rdn_folder
      exe_frm.tbx_file.Text = ""
    End If
  End Sub

  Private Sub update_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles update_TSM.Click
    If check_update_frm Is Nothing Then check_update_frm = New check_update_frm
    check_update_frm.Activate()
    check_update_frm.ShowDialog()
    ' readUpdate also creates check_update_frm when it is Nothing. Clearing it here means the next
    ' readUpdate call writes its change log into a new instance.
    check_update_frm = Nothing
  End Sub

  Private Sub 使用說明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 使用說明ToolStripMenuItem.Click
    If wait_frm Is Nothing Then wait_frm = New wait_frm
    wait_frm.Activate()
    ' btn_not_sow runs before ShowDialog, so it takes effect when the dialog first appears. Load's
    ' first-run call comes while agree is still False, so it skips this step.
    If agree = True Then wait_frm.btn_not_sow()
    wait_frm.ShowDialog()
    wait_frm = Nothing
  End Sub
  Private Sub msg_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msg_TSM.Click
    If about_frm Is Nothing Then about_frm = New about_frm
    about_frm.Activate()
    about_frm.ShowDialog()
    about_frm = Nothing
  End Sub
  '顯示結果
  Private Sub 無系統號的清單ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 無系統號的清單TSM.Click
    ' In folder mode the user first picks a source file from use_file_frm, whose rows come from
    ' get_dir_rpt for the same tail. In file mode the report path is built directly from the rpt
    ' folder and the target's bare file name.
    If i2m_rpt01 Is Nothing Then i2m_rpt01 = New rpt_frm
    i2m_rpt01.Activate()
    i2m_rpt01.rpt_title = rpt_i2m_TSM.Text & 無系統號的清單TSM.Text
    If My.Settings.target_folder_path.Trim <> "" Then
      If use_file_frm Is Nothing Then use_file_frm = New use_file_frm
      use_file_frm.dgv_file.DataSource = get_dir_rpt(".sys.err")
      use_file_frm.Activate()
      ' Cancel and No do nothing. i2m_rpt01 and use_file_frm then stay assigned, and the next
      ' report click reuses those instances.
      Select Case use_file_frm.ShowDialog()
        Case DialogResult.OK
          use_file_frm = Nothing
          ' For a String, comparing with Nothing in VB is the same as comparing with "". This test
          ' therefore rejects both an unset and an empty path, and it keeps the Trim call below
          ' from running on Nothing.
          If use_file_path <> Nothing Then
            If use_file_path.Trim <> "" Then
              i2m_rpt01.rpt_file_name = use_file_path
              i2m_rpt01.rpt_file_name_tail = ".sys.err"
              i2m_rpt01.rpt_name = "html"
              ' Show is modeless. Clearing the field lets the next report click open another
              ' window while this one stays open.
              i2m_rpt01.Show()
              i2m_rpt01 = Nothing
            End If
          End If
        Case DialogResult.Cancel
        Case DialogResult.No
      End Select
    Else
      If My.Settings.target_file_path.Trim <> "" Then
        ' For example, a target file "C:\data\books.txt" gives app_path & rpt_path & "books.txt",
        ' and the ".sys.err" tail is passed separately.
        i2m_rpt01.rpt_file_name = My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path)
        i2m_rpt01.rpt_file_name_tail = ".sys.err"
        i2m_rpt01.rpt_name = "html"
        i2m_rpt01.Show()
        i2m_rpt01 = Nothing
      End If
    End If
  End Sub

  Private Sub 無欄位245的清單ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 無欄位245的清單TSM.Click
    If i2m_rpt01 Is Nothing Then i2m_rpt01 = New rpt_frm
    i2m_rpt01.Activate()
    i2m_rpt01.rpt_title = rpt_i2m_TSM.Text & 無欄位245的清單TSM.Text
    If My.Settings.target_folder_path.Trim <> "" Then
      If use_file_frm Is Nothing Then use_file_frm = New use_file_frm
      use_file_frm.dgv_file.DataSource = get_dir_rpt(".245.err")
      use_file_frm.Activate()
      Select Case use_file_frm.ShowDialog()
        Case DialogResult.OK
          use_file_frm = Nothing
          If use_file_path <> Nothing Then
            If use_file_path.Trim <> "" Then
              i2m_rpt01.rpt_file_name = use_file_path
              i2m_rpt01.rpt_name = "html"
              i2m_rpt01.Show()
              i2m_rpt01 = Nothing
            End If
          End If
        Case DialogResult.Cancel
        Case DialogResult.No
      End Select
    Else
      If My.Settings.target_file_path.Trim <> "" Then
        i2m_rpt01.rpt_file_name = My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path)
        i2m_rpt01.rpt_file_name_tail = ".245.err"
        i2m_rpt01.rpt_name = "html"
        i2m_rpt01.Show()
        i2m_rpt01 = Nothing
      End If
    End If
  End Sub

  Private Sub 無館藏段的清單ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 無館藏段的清單TSM.Click
    If i2m_rpt01 Is Nothing Then i2m_rpt01 = New rpt_frm
    i2m_rpt01.Activate()
    i2m_rpt01.rpt_title = rpt_i2m_TSM.Text & 無館藏段的清單TSM.Text
    If My.Settings.target_folder_path.Trim <> "" Then
      If use_file_frm Is Nothing Then use_file_frm = New use_file_frm
      use_file_frm.dgv_file.DataSource = get_dir_rpt(".callno.err")
      use_file_frm.Activate()
      Select Case use_file_frm.ShowDialog()
        Case DialogResult.OK
          use_file_frm = Nothing
          If use_file_path <> Nothing Then
            If use_file_path.Trim <> "" Then
              i2m_rpt01.rpt_file_name = use_file_path
              i2m_rpt01.rpt_name = "html"
              i2m_rpt01.Show()
              i2m_rpt01 = Nothing
            End If
          End If
        Case DialogResult.Cancel
        Case DialogResult.No
      End Select
    Else
      If My.Settings.target_file_path.Trim <> "" Then
        i2m_rpt01.rpt_file_name = My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path)
        i2m_rpt01.rpt_file_name_tail = ".callno.err"
        i2m_rpt01.rpt_name = "html"
        i2m_rpt01.Show()
        i2m_rpt01 = Nothing
      End If
    End If
  End Sub
  ''' <summary>
  ''' This report is plain text ("txt"). Its content is read here with get_file_context and handed
  ''' over as rpt_context. The tail is set before the branch because file mode uses it below to
  ''' build the full path.
  ''' </summary>
  Private Sub ISO2709解析錯誤ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ISO2709解析錯誤TSM.Click
    If i2m_rpt01 Is Nothing Then i2m_rpt01 = New rpt_frm
    i2m_rpt01.Activate()
    i2m_rpt01.rpt_title = rpt_i2m_TSM.Text & ISO2709解析錯誤TSM.Text
    i2m_rpt01.rpt_file_name = ""
    i2m_rpt01.rpt_name = "txt"
    i2m_rpt01.rpt_file_name_tail = ".marc21.err"
    If My.Settings.target_folder_path.Trim <> "" Then
      If use_file_frm Is Nothing Then use_file_frm = New use_file_frm
      use_file_frm.dgv_file.DataSource = get_dir_rpt(".marc21.err")
      use_file_frm.Activate()
      Select Case use_file_frm.ShowDialog()
        Case DialogResult.OK
          use_file_frm = Nothing
          If use_file_path <> Nothing Then
            If use_file_path.Trim <> "" Then
              i2m_rpt01.rpt_file_name = use_file_path
              i2m_rpt01.rpt_context = get_file_context(use_file_path, "")
              i2m_rpt01.Show()
              i2m_rpt01 = Nothing
            End If
          End If
        Case DialogResult.Cancel
        Case DialogResult.No
      End Select

    Else
      If My.Settings.target_file_path.Trim <> "" Then
        ' For example, target "C:\d\b.txt" reads app_path & rpt_path & "b.txt.marc21.err" with
        ' UTF-8, because rpt_type is "".
        i2m_rpt01.rpt_context = get_file_context(My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path) & i2m_rpt01.rpt_file_name_tail, "")
        i2m_rpt01.rpt_file_name = My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path)
        i2m_rpt01.Show()
        i2m_rpt01 = Nothing
      End If
    End If
  End Sub

  Private Sub ISO轉換失敗報表TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ISO轉換失敗報表TSM.Click
    txt1.Text = ""
    txt2.Text = ""
    If My.Settings.target_folder_path.Trim <> "" Then
      ' Folder mode reads the combined "all_dir" report kept in the report folder, not a per-file
      ' report.
      txt2.Text = get_file_context(My.Settings.app_path & My.Settings.rpt_path & "/all_dir_marc.rda.can_not_iso2709", "")
    ElseIf My.Settings.target_file_path.Trim <> "" Then
      txt2.Text = get_file_context(My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path) & "_marc.rda.can_not_iso2709", "")
    End If
    ' cccii_to_utf8_convert writes the converted lines back into txt2. The copy into txt1 below
    ' therefore carries the converted text when the output code is CCCII.
    If My.Settings.setting_output_file_code = "CCCII" Then
      txt1.Text = cccii_to_utf8_convert()
    End If
    txt1.Text = txt2.Text
  End Sub

  Private Sub 轉換有問題報表TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 轉換有問題報表TSM.Click
    If i2m_rpt01 Is Nothing Then i2m_rpt01 = New rpt_frm
    i2m_rpt01.Activate()
    i2m_rpt01.rpt_title = rpt_m2r_TSM.Text & 轉換有問題報表TSM.Text
    If My.Settings.target_folder_path.Trim <> "" Then
      ' Folder mode points at the combined "all_dir" report. The report form receives the base
      ' name and the "_marc.rda.err" tail separately.
      i2m_rpt01.rpt_file_name = My.Settings.app_path & My.Settings.rpt_path & "all_dir"
      i2m_rpt01.rpt_file_name_tail = "_marc.rda.err"
    ElseIf My.Settings.target_file_path.Trim <> "" Then
      i2m_rpt01.rpt_file_name = My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path)
      i2m_rpt01.rpt_file_name_tail = "_marc.rda.err"
    End If
    i2m_rpt01.rpt_name = "html"
    i2m_rpt01.Show()
    i2m_rpt01 = Nothing
  End Sub
  ''' <summary>
  ''' This returns the whole file with every line, including the last, ending in CRLF. A missing
  ''' file gives "". A read error shows the exception and returns "".
  ''' </summary>
  Function get_file_context(ByVal filename As String, ByVal rpt_type As String) As String
    Dim file_context = New StringBuilder
    Dim enc As System.Text.Encoding = Nothing
    enc = System.Text.Encoding.UTF8
    ' UTF-8 is the default. Encoding.Default is used only for rpt_type "i2m" with BIG5 input or
    ' "r2i" with BIG5 output. Callers that pass "" always read UTF-8.
    If My.Settings.setting_input_file_code = "BIG5" AndAlso rpt_type = "i2m" Then enc = System.Text.Encoding.Default
    If My.Settings.setting_output_file_code = "BIG5" AndAlso rpt_type = "r2i" Then enc = System.Text.Encoding.Default
    Try
      If DetermineIfFileExists(filename) = True Then
        Dim sr As New StreamReader(filename, enc)
        Dim line As String = ""
        Do
          line = sr.ReadLine
          If Not line Is Nothing Then
            file_context.Append(line.ToString & vbCrLf)
          End If
        Loop Until line Is Nothing
        sr.Close()
      End If
    Catch ex As Exception
      MessageBox.Show(ex.ToString)
      Return ""
    End Try
    Return file_context.ToString
  End Function

  ''' <summary>
  ''' Forward slashes are normalised first, then everything up to each backslash is dropped. For
  ''' example, "C:/data/a.txt" becomes "C:\data\a.txt", then "data\a.txt", then "a.txt". A name
  ''' without a separator hits IndexOf = -1, so Substring(0) leaves it unchanged and the loop stops
  ''' after one pass.
  ''' </summary>
  Function get_file_name(ByVal filename As String) As String
    filename = filename.Replace("/", "\")
    Dim position As Integer = 0
    Do
      position = filename.IndexOf("\")
      filename = filename.Substring(position + 1)
    Loop Until filename.IndexOf("\") < 0
    Return filename
  End Function

  Private Sub rpt_i2m_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rpt_i2m_TSM.Click
    txt1.Text = ""
    txt2.Text = ""
    If My.Settings.target_folder_path.Trim <> "" Then
      If use_file_frm Is Nothing Then use_file_frm = New use_file_frm
      ' Folder mode lists the source files whose ".marc_view" report exists. After the user picks
      ' one, that file is loaded into both text boxes.
      use_file_frm.dgv_file.DataSource = get_dir_rpt(".marc_view")
      use_file_frm.Activate()
      Select Case use_file_frm.ShowDialog()
        Case DialogResult.OK
          use_file_frm = Nothing
          If use_file_path <> Nothing Then
            If use_file_path.Trim <> "" Then
              If use_file_path.Trim <> "" Then
                txt2.Text = get_file_context(use_file_path, "")
                txt1.Text = txt2.Text
              End If
            End If
          End If
        Case DialogResult.Cancel
        Case DialogResult.No
      End Select

    Else
      If My.Settings.target_file_path.Trim <> "" Then
        txt2.Text = get_file_context(My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path) & ".marc_view", "")
        txt1.Text = txt2.Text
      End If
    End If
  End Sub

  Private Sub rpt_m2r_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rpt_m2r_TSM.Click
    txt1.Text = ""
    txt2.Text = ""
    If My.Settings.target_folder_path.Trim <> "" Then
      ' The mixed "/" separator is accepted by Windows file APIs. This reads the combined m2r view
      ' from the report folder.
      txt2.Text = get_file_context(My.Settings.app_path & My.Settings.rpt_path & "/all_dir_marc.rda.marc_view", "")
    ElseIf My.Settings.target_file_path.Trim <> "" Then
      txt2.Text = get_file_context(My.Settings.app_path & My.Settings.rpt_path & get_file_name(My.Settings.target_file_path) & "_marc.rda.marc_view", "")
    End If
    txt1.Text = txt2.Text
  End Sub

  ''' <summary>
  ''' Unlike the other reports, the ISO output is read from the target location itself, not from the
  ''' report folder. It is read with rpt_type "r2i", so BIG5 output is decoded with the system code
  ''' page.
  ''' </summary>
  Private Sub rpt_r2i_TSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rpt_r2i_TSM.Click
    txt1.Text = ""
    txt2.Text = ""
    If My.Settings.target_folder_path.Trim <> "" Then
      If My.Settings.setting_output_file_record = "ALL" Then
        txt2.Text = get_file_context(My.Settings.target_folder_path.Trim & "/all_dir_marc.rda.iso", "r2i")
      Else
        ' When the record setting is a number rather than "ALL", only the first numbered file is
        ' shown. For example, record "500" reads "<folder>/all_dir_marc.rda_500_1.iso".
        txt2.Text = get_file_context(My.Settings.target_folder_path.Trim & "/all_dir_marc.rda_" & My.Settings.setting_output_file_record & "_1.iso", "r2i")
      End If
    ElseIf My.Settings.target_file_path.Trim <> "" Then
      If My.Settings.setting_output_file_record = "ALL" Then
        txt2.Text = get_file_context(My.Settings.target_file_path.Trim & "_marc.rda.iso", "r2i")
      Else
        ' For file mode, "C:\d\b.txt" with record "500" gives "C:\d\b.txt_marc.rda_500_1.iso".
        txt2.Text = get_file_context(My.Settings.target_file_path.Trim & "_marc.rda_" & My.Settings.setting_output_file_record & "_1.iso", "r2i")
      End If
    End If
    txt1.Text = txt2.Text
  End Sub
  Public Function cccii_to_utf8_convert() As String
    Dim text() As String
    Dim t As String
    Dim resultfile = New StringBuilder
    Dim strArray As String = ""
    Dim line As String = ""
    Dim total As Integer = 0
    Dim param_f1_name As String = ""
    ' The mapping table comes from the para folder under app_path. It is opened outside the Try,
    ' so a missing table file throws to the caller.
    param_f1_name = (My.Settings.app_path & My.Settings.para_path & "CCCII_2_UTF8.txt")
    Dim sr As New StreamReader(param_f1_name, System.Text.Encoding.Default)
    Dim temp_strArray As String = ""
    Do
      temp_strArray = sr.ReadLine
      If Not temp_strArray Is Nothing Then
        ' The table's lines are joined with "#" and no leading separator. For example, lines "a"
        ' and "b" become "a#b".
        strArray = strArray + IIf(strArray = "", temp_strArray, "#" & temp_strArray)
      End If
    Loop Until temp_strArray Is Nothing
    sr.Close()
    '
    t = ""
    Try
      ' The converted lines replace txt2's lines in place. If convert throws, txt2 is left as it
      ' was and its unconverted text is returned.
      text = (New Global.ralbemex.String.CCCII_2_UNI).convert(Me.txt2.Lines, strArray, total)
      Me.txt2.Lines = text
      resultfile.Append(Me.txt2.Text.ToString)
    Catch ex As Exception
      resultfile.Append(Me.txt2.Text.ToString)
    End Try
    Return resultfile.ToString
  End Function
  Public Sub readUpdate()
    ' The result is discarded; the private overload both shows its outcome and records it in
    ' settings.
    readUpdate(False)
  End Sub
  ''' <summary>
  ''' This sends the current version to the update server. The first response line is the newest
  ''' version and any further lines form the change log. Network or parse failures return False
  ''' without a message. It returns True only after the user answers the Yes/No prompt.
  ''' </summary>
  Private Function readUpdate(ByVal b As Boolean) As Boolean
    Try
      Dim req As WebRequest = _
      WebRequest.Create(My.Settings.update_server & "aleph-cgi/top/rda_update.cgi?version=" & My.Application.Info.Version.ToString)
      Dim reader As StreamReader = _
      New StreamReader(req.GetResponse().GetResponseStream(), System.Text.Encoding.Default)
      Dim lines() As String = reader.ReadToEnd().Trim.Split(Chr(10))
      Dim newversion As String = lines(0).Trim
      Dim changelog As String
      If lines.Length > 1 Then
        changelog = vbLf & vbLf & "**更新資訊:" & vbLf & String.Join(vbLf, lines, 1, lines.Length - 1)
      Else
        changelog = vbLf & vbLf & "目前無更新版本可供下載與安裝"
      End If
      reader.Close()
      If check_update_frm Is Nothing Then check_update_frm = New check_update_frm
      check_update_frm.clear_rtb_data("")
      check_update_frm.set_rtb_data(changelog)
      Try

        Dim curVer As New Version(My.Application.Info.Version.ToString)
        Dim newVer As New Version(newversion)
        If curVer < newVer Then
          check_update_frm.btn_update.Enabled = True
          Dim Message As String = ""
          ' Only the startup call, which runs with "0", asks the user. Otherwise a newer version
          ' just enables the update menu.
          If My.Settings.Setting_autoupdate_delayed = "0" Then
            Dim result As DialogResult = MessageBox.Show("已有更新版本可以使用.  " & vbLf & "現在是否更新?" & vbLf & "更新後您必需重新啟動本程式，讓新版本生效", My.Settings.Program_name, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Select Case result
              Case DialogResult.Yes
                My.Settings.Setting_autoupdate_delayed = "0"
                DoUpdate()
                Return True
              Case DialogResult.No, DialogResult.Cancel
                My.Settings.Setting_autoupdate_delayed = "1"
                update_TSM.Enabled = True
                Return True
              Case Else
                '不處理
            End Select
          Else
            update_TSM.Enabled = True
          End If
        Else
          ' When no newer version exists, the flag goes back to "0". Load then sets it to "1"
          ' after its own call.
          My.Settings.Setting_autoupdate_delayed = "0"
        End If
        Return False
      Catch ex As Exception
        Return False
      End Try
    Catch
    End Try
    Return False
  End Function

  Public Function DoUpdate() As Boolean
    Return DoUpdate("")
  End Function
  ''' <summary>
  ''' This downloads the installer to the per-user application data folder, removes any older
  ''' installed product whose name contains "RDA_Setup", and starts the installer. It then closes
  ''' and exits this program. Any failure shows the exception and returns False.
  ''' </summary>
  Private Function DoUpdate(ByVal URL As String) As Boolean
    Dim setup_exe_name As String = "PELNONO_RDA_setup.exe"
    If URL.Trim.Length = 0 Then
      URL = My.Settings.update_server & setup_exe_name
    End If
    Try
      Dim req As WebRequest = WebRequest.Create(URL)
      Dim resp As WebResponse = req.GetResponse()
      ' A response without a Content-Length header makes this line throw, which ends in the outer
      ' Catch.
      Dim fileSize As String = resp.Headers(HttpResponseHeader.ContentLength).ToString
      Dim targetPath__exe As String
      If Not System.IO.Directory.Exists(Application.UserAppDataPath & My.Settings.log_path) Then
        System.IO.Directory.CreateDirectory(Application.UserAppDataPath & My.Settings.log_path)
      End If
      targetPath__exe = My.Settings.app_path & My.Settings.log_path & setup_exe_name
      ' The installer is written under UserAppDataPath, which is outside app_path, so
      ' Delete_rpt_log_files never removes it.
      targetPath__exe = Application.UserAppDataPath & My.Settings.log_path & setup_exe_name
      Try
        If System.IO.File.Exists(targetPath__exe) Then
          ' A failure to delete the old copy is ignored. FileMode.Create below overwrites the file
          ' anyway.
          System.IO.File.Delete(targetPath__exe)
        End If
      Catch
      End Try
      Dim stream As Stream = resp.GetResponseStream()
      Dim outputStream As FileStream = New FileStream(targetPath__exe, FileMode.Create, FileAccess.Write)
      Dim buffer(8191) As Byte
      Dim bytesRead As Integer
      Dim binarySize As Integer

      Dim StatusFrm As New status_frm
      binarySize = 0
      StatusFrm.lbInfo.Visible = True
      StatusFrm.lbCaption.Visible = True
      StatusFrm.ProgressBar1.Visible = True
      ' The progress bar counts bytes, up to the Content-Length value. The loop assigns the
      ' running byte total to Value, which must stay within Maximum.
      StatusFrm.ProgressBar1.Maximum = Convert.ToInt32(fileSize)
      StatusFrm.lbCaption.Text = "0"
      StatusFrm.lbInfo.Text = StatusFrm.ProgressBar1.Maximum
      StatusFrm.lbInfo.Text &= "  KB/s"
      Application.DoEvents()
      StatusFrm.Show()
      ' Finally closes the streams and the status window when the read or the progress throws too.
      Try
        ' This copies in chunks of up to 8192 bytes. The final Read returns 0; writing 0 bytes is
        ' harmless, and then the loop ends.
        Do
          bytesRead = stream.Read(buffer, 0, buffer.Length)
          outputStream.Write(buffer, 0, bytesRead)
          binarySize += bytesRead
          StatusFrm.ProgressBar1.Value = binarySize
          StatusFrm.lbCaption.Text = binarySize
          ' Pumping messages keeps the status window repainting during the blocking reads.
          Application.DoEvents()
        Loop While bytesRead > 0

        outputStream.Flush()
      Finally
        stream.Close()
        outputStream.Close()
        StatusFrm.Close()
      End Try
      Dim Parameters As String = ""
      Dim aname As String = ""
      Dim shortPath As New StringBuilder(255)
      GetShortPathName(targetPath__exe, shortPath, shortPath.Capacity)
      ' getInstalledProductCode returns "-1", which is 2 characters, when nothing matches. A
      ' Windows Installer product code is a braced GUID of 38 characters, so a length above 5
      ' means a match was found.
      Dim strWorkCode As String = getInstalledProductCode("RDA_Setup")
      If strWorkCode.Length > 5 Then
        Dim psi_un_exe As New System.Diagnostics.ProcessStartInfo()
        psi_un_exe.FileName = shortPath.ToString
        psi_un_exe.FileName = "msiexec"
        ' "/x" uninstalls the product and "/qn" runs it with no UI. The process is not awaited;
        ' the loop below polls the installed products instead.
        psi_un_exe.Arguments = "/x " & strWorkCode.ToString & " /qn"
        System.Diagnostics.Process.Start(psi_un_exe)
        Dim Timer As Integer
        ' Each pass sleeps 100 ms and adds 100 to Timer. The wait therefore gives up after roughly
        ' 900 passes, about 90 seconds plus query time, even if the product is still listed.
        While strWorkCode.Length > 5
          Timer = Timer + 100
          If Timer > 90000 Then Exit While '1分30秒
          System.Threading.Thread.Sleep(100)
          strWorkCode = getInstalledProductCode("RDA_Setup")
        End While
      End If
      Dim psi__exe As New System.Diagnostics.ProcessStartInfo()
      ' With UseShellExecute False, FileName must name an executable. This one is the short form
      ' of the downloaded installer's path.
      psi__exe.FileName = shortPath.ToString
      psi__exe.UseShellExecute = False
      System.Diagnostics.Process.Start(psi__exe)

      'End application
      Me.Close()
      ' Closed from the check window's modal loop, Mono's main loop would not end with the form.
      Application.Exit()
      Return True
    Catch ex As Exception
      MessageBox.Show(ex.ToString)
      Return False
    End Try
  End Function

  'Function: DetermineIfFolderExists() (boolean)
  '*** 判斷資料夾是否存在
  Public Function DetermineIfFolderExists(ByVal folder_path)
    'Create object ScriptingFileSystemObject
    Dim MyFileSystemObject = CreateObject("Scripting.FileSystemObject")
    ' The result is returned by assigning the function name. It is an untyped Object holding
    ' FolderExists' Boolean, which callers compare with True. The COM Scripting runtime must be
    ' available.
    DetermineIfFolderExists = MyFileSystemObject.FolderExists(folder_path)
  End Function

  'Function: DetermineIfFileExists() (boolean)
  '*** 檢查檔案是否存在
  Public Function DetermineIfFileExists(ByVal file_path)
    'Create object ScriptingFileSystemObject
    Dim MyFileSystemObject = CreateObject("Scripting.FileSystemObject")
    ' This is late-bound through Scripting.FileSystemObject, just like the folder check above, and
    ' likewise returns the Boolean as an Object.
    DetermineIfFileExists = MyFileSystemObject.FileExists(file_path)
  End Function
  ''' <summary>
  ''' This returns the full paths of the files directly inside the folder, without subfolders, and
  ''' echoes each one to the console. Directory.GetFiles throws when the folder does not exist.
  ''' </summary>
  Public Function DetermineIfFolderList(ByVal folder_path) As ArrayList
    Dim resultList As New ArrayList
    Dim found_file As String
    For Each found_file In System.IO.Directory.GetFiles(folder_path)
      Console.WriteLine(found_file)

      resultList.Add(found_file)
    Next
    Return resultList
  End Function
  Public Function get_start_path(ByVal file_name As String)
    Dim start_path As String
    ' Two passes collapse runs of backslashes. For example, four backslashes become two after the
    ' first pass and one after the second.
    file_name = file_name.Replace("\\", "\")
    file_name = file_name.Replace("\\", "\")
    start_path = ""
    ' Three locations are tried in order: app_path, then StartupPath plus exe_path, then
    ' app_path_default plus exe_path. The first existing file wins, and "" means none was found.
    Dim find_path As String = My.Settings.app_path & file_name
    If DetermineIfFileExists(find_path) = True Then
      start_path = find_path
    Else
      find_path = Application.StartupPath & My.Settings.exe_path & file_name
      If DetermineIfFileExists(find_path) = True Then
        start_path = find_path
        ' A hit in the second or third location rewrites app_path to that base. That changes where
        ' later rpt_path, para_path and log_path lookups resolve.
        My.Settings.app_path = Application.StartupPath & My.Settings.exe_path
      Else
        find_path = My.Settings.app_path_default & My.Settings.exe_path & file_name
        If DetermineIfFileExists(find_path) = True Then
          start_path = find_path
          My.Settings.app_path = My.Settings.app_path_default & My.Settings.exe_path
        Else
          start_path = ""
        End If
      End If
    End If
    Return start_path
  End Function
  Function check_exe_file() As Boolean
    Dim ret As Boolean = False
    Dim exe_exit As String
    Dim exe_part As String = ""
    Dim exe_name As String
    exe_exit = ""
    ' The suffix follows OS bitness, so each entry is looked up as "\" & entry & "_64.exe" or
    ' "_32.exe".
    If System.Environment.Is64BitOperatingSystem = True Then
      exe_part = "_64.exe"
    Else
      exe_part = "_32.exe"
    End If
    Dim index As Integer = 0
    For Each exe_name In exe_path
      exe_exit = get_start_path("\" & exe_name & exe_part)
      If exe_exit.Trim <> "" Then
        ' Found entries are replaced with full paths. Missing ones keep their old value and set
        ' ret, so check_exe_file_exist later reports them as missing too.
        exe_path(index) = exe_exit
      Else
        ret = True
      End If
      index = index + 1
    Next
    Return ret
  End Function
  Function check_exe_file_exist()
    Dim ret As Boolean = False
    Dim i As Integer = 0
    Dim exe_name As String
    For Each exe_name In exe_path
      ' These entries are tested as file paths exactly as stored, so this gives a meaningful
      ' answer only after check_exe_file has resolved them.
      If DetermineIfFileExists(exe_name) = True Then
      Else
        ret = True
      End If
      i = i + 1
    Next
    Return ret
  End Function
  Function get_start_path_cccii(ByVal file_name As String)
    Dim start_path As String
    start_path = ""
    ' This searches app_path, then StartupPath, like get_start_path but without the exe_path
    ' segment. If both fail, it returns the app_path_default path without checking it, so it never
    ' returns "".
    Dim find_path As String = My.Settings.app_path & file_name
    If DetermineIfFileExists(find_path) = True Then
      start_path = find_path
    Else
      find_path = Application.StartupPath & file_name
      If DetermineIfFileExists(find_path) = True Then
        start_path = find_path
      Else
        start_path = My.Settings.app_path_default & file_name
      End If
    End If
    Return start_path
  End Function
  Public Sub DoEvents()
    ' This processes pending window messages so the UI can repaint during long loops.
    Application.DoEvents()
  End Sub
  Public Sub exe_enable()
    ' The Exe and Report top menus are usable only while a target folder or file is set. Both
    ' branches then refresh the individual items.
    If My.Settings.target_folder_path.Trim <> "" Or My.Settings.target_file_path.Trim <> "" Then
      Exe_TSM.Enabled = True
      ReportTSM.Enabled = True
      exe_single_enable()
    Else
      Exe_TSM.Enabled = False
      ReportTSM.Enabled = False
      exe_single_enable()
    End If
  End Sub

  Public Sub exe_single_enable()
    get_TSM_file()
    Dim temp As String = ""
    ' Only ToolStripMenuItem entries are examined, so separators and other item types keep their
    ' state. An item listed in the enable table is enabled. An item named in find_file_hashTable's
    ' values but not found is disabled. Items named in neither keep their state.
    For Each menu As System.Windows.Forms.ToolStripMenuItem In Me.MenuStrip1.Items
      For Each TS As Object In menu.DropDownItems
        temp = TS.GetType.Name
        If TS.GetType.Name = "ToolStripMenuItem" Then
          temp = DirectCast(TS, System.Windows.Forms.ToolStripMenuItem).Name
          If enable_TSM_hashTable.ContainsKey(temp) = True Then
            DirectCast(TS, System.Windows.Forms.ToolStripMenuItem).Enabled = True
          Else
            If find_file_hashTable.ContainsValue(temp) = True Then
              DirectCast(TS, System.Windows.Forms.ToolStripMenuItem).Enabled = False
            End If
          End If
        End If
      Next
    Next
  End Sub
  '
  Sub get_TSM_file()
    ' Files in the target's folder and in the report folder are matched against each suffix. Every
    ' hit adds the paired menu name to the enable table. fs_file is the target file's name in file
    ' mode and stays "" in folder mode, so there the suffix alone must match. For example, target
    ' "C:\d\b.txt" with "b.txt_marc" present enables m2r_TSM.
    enable_TSM_hashTable = Nothing
    enable_TSM_hashTable = New System.Collections.Generic.Dictionary(Of String, String)
    Dim file_name As String = ""
    Dim fs_file As String = ""
    Dim fs As Object = CreateObject("Scripting.FileSystemObject")
    this_file_rpt_list = DetermineIfFolderList(My.Settings.app_path & My.Settings.rpt_path)
    If My.Settings.target_folder_path.Trim <> "" Then
      ' Folder mode scans the whole target folder. File mode scans the target file's parent
      ' folder, but only names beginning with the target's own name can match.
      this_file_list = DetermineIfFolderList(My.Settings.target_folder_path)
    ElseIf My.Settings.target_file_path.Trim <> "" Then
      If DetermineIfFileExists(My.Settings.target_file_path.Trim) = True Then
        Dim fn As String = ""
        fn = fs.GetParentFolderName(My.Settings.target_file_path)
        fs_file = fs.GetFileName(My.Settings.target_file_path)
        this_file_list = DetermineIfFolderList(fn)
      End If
    End If

    For Each temp_file_name As String In this_file_list
      For i As Integer = 0 To find_file.Count - 1
        file_name = fs_file & find_file(i)
        If temp_file_name.EndsWith(file_name) Then
          ' ISO outputs carry a record-count part, such as "b.txt_marc.rda_500_1.iso", so they
          ' cannot end in fs_file & ".iso". Instead they match when the bare name starts with
          ' fs_file, ends in ".iso" and contains ".rda". The else branch below repeats this test
          ' for that reason.
          If find_file(i) = ".iso" Then
            temp_file_name = fs.GetFileName(temp_file_name)
            If temp_file_name.StartsWith(fs_file) And temp_file_name.EndsWith(find_file(i)) And temp_file_name.Contains(".rda") Then
              If enable_TSM_hashTable.ContainsKey(find_file_hashTable(find_file(i))) = False Then
                enable_TSM_hashTable.Add(find_file_hashTable(find_file(i)), "OK")
              End If
            End If
          Else
            If enable_TSM_hashTable.ContainsKey(find_file_hashTable(find_file(i))) = False Then
              enable_TSM_hashTable.Add(find_file_hashTable(find_file(i)), "OK")
            End If
          End If
        Else
          If find_file(i) = ".iso" Then
            temp_file_name = fs.GetFileName(temp_file_name)
            If temp_file_name.StartsWith(fs_file) And temp_file_name.EndsWith(find_file(i)) And temp_file_name.Contains(".rda") Then
              If enable_TSM_hashTable.ContainsKey(find_file_hashTable(find_file(i))) = False Then
                enable_TSM_hashTable.Add(find_file_hashTable(find_file(i)), "OK")
              End If
            End If
          End If
        End If
      Next
    Next
    ' Report files are matched by plain suffix only. For example, "b.txt.sys.err" in the report
    ' folder enables 無系統號的清單TSM.
    For Each temp_file_name As String In this_file_rpt_list
      For i As Integer = 0 To find_file.Count - 1
        file_name = fs_file & find_file(i)
        If temp_file_name.EndsWith(file_name) Then
          If enable_TSM_hashTable.ContainsKey(find_file_hashTable(find_file(i))) = False Then
            enable_TSM_hashTable.Add(find_file_hashTable(find_file(i)), "OK")
          End If
        End If
      Next
    Next
  End Sub
  Private Sub txt_Results_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Results.TextChanged

  End Sub
  ''' <summary>
  ''' This builds the FILE/PATH table that use_file_frm shows. It contains one row per source file
  ''' in the target folder whose report, rpt folder &amp; name &amp; file_tail, exists. With no
  ''' matches, the table has its columns but no rows.
  ''' </summary>
  Public Function get_dir_rpt(ByVal file_tail As String) As System.Data.DataTable
    Dim sourcefile_result As New ArrayList()
    Dim file_result As New ArrayList()
    Dim fs As Object = CreateObject("Scripting.FileSystemObject")
    sourcefile_result = DetermineIfFolderList(My.Settings.target_folder_path)
    Dim datatable As System.Data.DataTable = Nothing
    If datatable Is Nothing Then
      datatable = New System.Data.DataTable()
      datatable.Columns.Add("FILE")
      datatable.Columns.Add("PATH")
    End If
    For Each temp_file_name As String In sourcefile_result
      If DetermineIfFileExists(temp_file_name) = True Then
        Dim file_name As String = ""
        file_name = fs.GetFileName(temp_file_name)
        ' VB's And binds tighter than Or, so the last test is (Contains "_marc.rda" And EndsWith
        ' ".iso"). Files matching any of these tests are the pipeline's own outputs and are
        ' skipped, so only source files get rows.
        If file_name.EndsWith("_marc") Or file_name.EndsWith("_marc.rda.all") Or file_name.EndsWith("_marc.rda") Or file_name.Contains("_marc.rda") And file_name.EndsWith(".iso") Then
        Else
          If DetermineIfFileExists(My.Settings.app_path & My.Settings.rpt_path & file_name & file_tail) = True Then
            ' For example, source "b.txt" with tail ".sys.err" gives the row {"b.txt", app_path &
            ' rpt_path & "b.txt.sys.err"}.
            Dim row() = {file_name, My.Settings.app_path & My.Settings.rpt_path & file_name & file_tail}
            file_result.Add(row)
          End If
        End If
      End If
    Next
    If file_result.Count > 0 Then
      For index As Integer = 0 To file_result.Count - 1
        Dim dr As System.Data.DataRow = datatable.NewRow()
        dr.ItemArray = file_result.Item(index)

        datatable.Rows.Add(dr)

      Next
    End If
    Return datatable
  End Function

  ''' <summary>
  ''' This deletes only the top-level files in the report and log folders under app_path; subfolders
  ''' are untouched. A file that cannot be deleted throws and stops the rest of the loop.
  ''' </summary>
  Public Sub Delete_rpt_log_files()
    Dim sourcefile As String

    If System.IO.Directory.Exists(My.Settings.app_path & My.Settings.rpt_path) Then
      Dim sourcefiles As String() = System.IO.Directory.GetFiles(My.Settings.app_path & My.Settings.rpt_path)
      For Each sourcefile In sourcefiles
        System.IO.File.Delete(sourcefile)
      Next

    End If
    If System.IO.Directory.Exists(My.Settings.app_path & My.Settings.log_path) Then
      Dim sourcefiles As String() = System.IO.Directory.GetFiles(My.Settings.app_path & My.Settings.log_path)
      For Each sourcefile In sourcefiles
        System.IO.File.Delete(sourcefile)
      Next

    End If
  End Sub

  Private Sub statusLabel_debug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles statusLabel_debug.Click
    ' The toggle treats any non-blank value as on. Load tests for a non-empty value and then shows
    ' the path diagnostics message.
    If My.Settings.Setting_debug.Trim <> "" Then
      My.Settings.Setting_debug = ""
      statusLabel_儲存訊息.Text = "除錯模式OFF"
    Else
      My.Settings.Setting_debug = "Y"
      statusLabel_儲存訊息.Text = "除錯模式ON"
    End If
  End Sub

  ''' <summary>
  ''' This enumerates installed products through the late-bound Windows Installer COM object. It
  ''' returns the code of the last product whose installed name contains the given text, or "-1"
  ''' when none matches or any COM call fails.
  ''' </summary>
  Private Function getInstalledProductCode(ByVal InstalledProductNameStr As String) As String
    Dim InstalledProductCode As String = "-1"
    Try
      Dim WIObj As Object = CreateObject("WindowsInstaller.Installer")
      Dim Products As Object = WIObj.Products
      For Each Product As String In Products
        Dim ProductName As String = WIObj.ProductInfo(Product, "InstalledProductName")
        If ProductName.Contains(InstalledProductNameStr) Then
          InstalledProductCode = Product
        End If
      Next
    Catch ex As Exception
    End Try
    Return InstalledProductCode
  End Function
End Class
