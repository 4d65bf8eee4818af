<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main_frm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main_frm))
        Me.statusLabel_輸出檔案編碼 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_OUT編碼值 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_訊息值 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_儲存訊息 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_訊息 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ReportTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.rpt_i2m_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.無系統號的清單TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.無欄位245的清單TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.無館藏段的清單TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ISO2709解析錯誤TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.rpt_m2r_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.轉換有問題報表TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.rpt_r2i_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ISO轉換失敗報表TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.stp1 = New System.Windows.Forms.StatusStrip
        Me.statusLabel_輸入檔案編碼 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_IN編碼值 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.space2_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.right_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.ExitTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.Exe_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.i2m_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.m2r_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.r2i_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.txt1 = New System.Windows.Forms.RichTextBox
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileTSM = New System.Windows.Forms.ToolStripMenuItem
        Me.target_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.option_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.about_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.update_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.使用說明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.msg_TSM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.stp2 = New System.Windows.Forms.StatusStrip
        Me.fold_file_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.fold_file_value_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel19 = New System.Windows.Forms.ToolStripStatusLabel
        Me.space_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_ver = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusLabel_debug = New System.Windows.Forms.ToolStripStatusLabel
        Me.ver_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.txt2 = New System.Windows.Forms.RichTextBox
        Me.txt_Results = New System.Windows.Forms.TextBox
        Me.copyright_TSL = New System.Windows.Forms.ToolStripStatusLabel
        Me.stp1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.stp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'statusLabel_輸出檔案編碼
        '
        Me.statusLabel_輸出檔案編碼.Name = "statusLabel_輸出檔案編碼"
        Me.statusLabel_輸出檔案編碼.Size = New System.Drawing.Size(83, 17)
        Me.statusLabel_輸出檔案編碼.Text = "輸出檔案編碼:"
        '
        'statusLabel_OUT編碼值
        '
        Me.statusLabel_OUT編碼值.ForeColor = System.Drawing.Color.SaddleBrown
        Me.statusLabel_OUT編碼值.Name = "statusLabel_OUT編碼值"
        Me.statusLabel_OUT編碼值.Size = New System.Drawing.Size(37, 17)
        Me.statusLabel_OUT編碼值.Text = "UTF8"
        '
        'statusLabel_訊息值
        '
        Me.statusLabel_訊息值.ForeColor = System.Drawing.Color.Crimson
        Me.statusLabel_訊息值.Name = "statusLabel_訊息值"
        Me.statusLabel_訊息值.Size = New System.Drawing.Size(0, 17)
        '
        'statusLabel_儲存訊息
        '
        Me.statusLabel_儲存訊息.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.statusLabel_儲存訊息.Name = "statusLabel_儲存訊息"
        Me.statusLabel_儲存訊息.Size = New System.Drawing.Size(0, 17)
        '
        'statusLabel_訊息
        '
        Me.statusLabel_訊息.Name = "statusLabel_訊息"
        Me.statusLabel_訊息.Size = New System.Drawing.Size(35, 17)
        Me.statusLabel_訊息.Text = "訊息:"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(208, 6)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'ReportTSM
        '
        Me.ReportTSM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator13, Me.rpt_i2m_TSM, Me.ToolStripSeparator11, Me.無系統號的清單TSM, Me.無欄位245的清單TSM, Me.無館藏段的清單TSM, Me.ISO2709解析錯誤TSM, Me.ToolStripSeparator4, Me.rpt_m2r_TSM, Me.ToolStripSeparator16, Me.轉換有問題報表TSM, Me.ToolStripSeparator12, Me.rpt_r2i_TSM, Me.ToolStripSeparator5, Me.ISO轉換失敗報表TSM})
        Me.ReportTSM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportTSM.Name = "ReportTSM"
        Me.ReportTSM.Size = New System.Drawing.Size(50, 20)
        Me.ReportTSM.Text = "報表"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(238, 6)
        '
        'rpt_i2m_TSM
        '
        Me.rpt_i2m_TSM.BackColor = System.Drawing.SystemColors.Highlight
        Me.rpt_i2m_TSM.Name = "rpt_i2m_TSM"
        Me.rpt_i2m_TSM.ShowShortcutKeys = False
        Me.rpt_i2m_TSM.Size = New System.Drawing.Size(241, 22)
        Me.rpt_i2m_TSM.Text = "來源書目格式驗證"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(238, 6)
        '
        '無系統號的清單TSM
        '
        Me.無系統號的清單TSM.Name = "無系統號的清單TSM"
        Me.無系統號的清單TSM.Size = New System.Drawing.Size(241, 22)
        Me.無系統號的清單TSM.Text = "→無系統號的清單"
        '
        '無欄位245的清單TSM
        '
        Me.無欄位245的清單TSM.Name = "無欄位245的清單TSM"
        Me.無欄位245的清單TSM.Size = New System.Drawing.Size(241, 22)
        Me.無欄位245的清單TSM.Text = "→無欄位245的清單"
        '
        '無館藏段的清單TSM
        '
        Me.無館藏段的清單TSM.Name = "無館藏段的清單TSM"
        Me.無館藏段的清單TSM.Size = New System.Drawing.Size(241, 22)
        Me.無館藏段的清單TSM.Text = "→無館藏段的清單"
        '
        'ISO2709解析錯誤TSM
        '
        Me.ISO2709解析錯誤TSM.Name = "ISO2709解析錯誤TSM"
        Me.ISO2709解析錯誤TSM.Size = New System.Drawing.Size(241, 22)
        Me.ISO2709解析錯誤TSM.Text = "→ISO 2709 解析錯誤"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(238, 6)
        '
        'rpt_m2r_TSM
        '
        Me.rpt_m2r_TSM.BackColor = System.Drawing.SystemColors.Highlight
        Me.rpt_m2r_TSM.Name = "rpt_m2r_TSM"
        Me.rpt_m2r_TSM.Size = New System.Drawing.Size(241, 22)
        Me.rpt_m2r_TSM.Text = "RDA轉換"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(238, 6)
        '
        '轉換有問題報表TSM
        '
        Me.轉換有問題報表TSM.Name = "轉換有問題報表TSM"
        Me.轉換有問題報表TSM.Size = New System.Drawing.Size(241, 22)
        Me.轉換有問題報表TSM.Text = "→未建立關係之書目清單"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(238, 6)
        '
        'rpt_r2i_TSM
        '
        Me.rpt_r2i_TSM.BackColor = System.Drawing.SystemColors.Highlight
        Me.rpt_r2i_TSM.Name = "rpt_r2i_TSM"
        Me.rpt_r2i_TSM.Size = New System.Drawing.Size(241, 22)
        Me.rpt_r2i_TSM.Text = "ISO2709輸出"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(238, 6)
        '
        'ISO轉換失敗報表TSM
        '
        Me.ISO轉換失敗報表TSM.Name = "ISO轉換失敗報表TSM"
        Me.ISO轉換失敗報表TSM.Size = New System.Drawing.Size(241, 22)
        Me.ISO轉換失敗報表TSM.Text = "→ISO 轉換失敗報表"
        '
        'stp1
        '
        Me.stp1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel_輸入檔案編碼, Me.statusLabel_IN編碼值, Me.ToolStripStatusLabel4, Me.statusLabel_輸出檔案編碼, Me.statusLabel_OUT編碼值, Me.ToolStripStatusLabel1, Me.statusLabel_訊息, Me.statusLabel_訊息值, Me.statusLabel_儲存訊息, Me.space2_TSL, Me.right_TSL})
        Me.stp1.Location = New System.Drawing.Point(0, 356)
        Me.stp1.Name = "stp1"
        Me.stp1.Size = New System.Drawing.Size(840, 22)
        Me.stp1.TabIndex = 16
        '
        'statusLabel_輸入檔案編碼
        '
        Me.statusLabel_輸入檔案編碼.Name = "statusLabel_輸入檔案編碼"
        Me.statusLabel_輸入檔案編碼.Size = New System.Drawing.Size(83, 17)
        Me.statusLabel_輸入檔案編碼.Text = "輸入檔案編碼:"
        '
        'statusLabel_IN編碼值
        '
        Me.statusLabel_IN編碼值.ForeColor = System.Drawing.Color.Firebrick
        Me.statusLabel_IN編碼值.Name = "statusLabel_IN編碼值"
        Me.statusLabel_IN編碼值.Size = New System.Drawing.Size(37, 17)
        Me.statusLabel_IN編碼值.Text = "UTF8"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel1.Text = " | "
        '
        'space2_TSL
        '
        Me.space2_TSL.Name = "space2_TSL"
        Me.space2_TSL.Size = New System.Drawing.Size(406, 17)
        Me.space2_TSL.Spring = True
        Me.space2_TSL.Text = "..."
        '
        'right_TSL
        '
        Me.right_TSL.ForeColor = System.Drawing.Color.DarkRed
        Me.right_TSL.Name = "right_TSL"
        Me.right_TSL.Size = New System.Drawing.Size(116, 17)
        Me.right_TSL.Text = "範例單位版權所有"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Lavender
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(-254, -90)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(103, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(1, 20)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "查詢"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(-151, -87)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(37, 14)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "清除"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ExitTSM
        '
        Me.ExitTSM.Name = "ExitTSM"
        Me.ExitTSM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitTSM.Size = New System.Drawing.Size(225, 22)
        Me.ExitTSM.Text = "關閉程式"
        '
        'Exe_TSM
        '
        Me.Exe_TSM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.i2m_TSM, Me.ToolStripSeparator10, Me.m2r_TSM, Me.ToolStripSeparator2, Me.r2i_TSM})
        Me.Exe_TSM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Exe_TSM.Name = "Exe_TSM"
        Me.Exe_TSM.Size = New System.Drawing.Size(50, 20)
        Me.Exe_TSM.Text = "執行"
        '
        'i2m_TSM
        '
        Me.i2m_TSM.Name = "i2m_TSM"
        Me.i2m_TSM.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.i2m_TSM.Size = New System.Drawing.Size(218, 22)
        Me.i2m_TSM.Text = "來源書目格式驗證"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(215, 6)
        '
        'm2r_TSM
        '
        Me.m2r_TSM.Name = "m2r_TSM"
        Me.m2r_TSM.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.m2r_TSM.Size = New System.Drawing.Size(218, 22)
        Me.m2r_TSM.Text = "RDA轉換"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(215, 6)
        '
        'r2i_TSM
        '
        Me.r2i_TSM.Name = "r2i_TSM"
        Me.r2i_TSM.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.r2i_TSM.Size = New System.Drawing.Size(218, 22)
        Me.r2i_TSM.Text = "ISO2709輸出"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(222, 6)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(208, 6)
        '
        'txt1
        '
        Me.txt1.AcceptsTab = True
        Me.txt1.DetectUrls = False
        Me.txt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt1.Font = New System.Drawing.Font("Arial Unicode MS", 9.75!)
        Me.txt1.HideSelection = False
        Me.txt1.Location = New System.Drawing.Point(0, 24)
        Me.txt1.Name = "txt1"
        Me.txt1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.txt1.ShowSelectionMargin = True
        Me.txt1.Size = New System.Drawing.Size(840, 310)
        Me.txt1.TabIndex = 10
        Me.txt1.Text = ""
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileTSM, Me.Exe_TSM, Me.ReportTSM, Me.about_TSM})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(840, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileTSM
        '
        Me.FileTSM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.target_TSM, Me.ToolStripSeparator9, Me.option_TSM, Me.ToolStripSeparator1, Me.ExitTSM})
        Me.FileTSM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileTSM.Name = "FileTSM"
        Me.FileTSM.Size = New System.Drawing.Size(50, 20)
        Me.FileTSM.Text = "設定"
        '
        'target_TSM
        '
        Me.target_TSM.Name = "target_TSM"
        Me.target_TSM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.target_TSM.Size = New System.Drawing.Size(225, 22)
        Me.target_TSM.Text = "選擇目錄或檔案"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(222, 6)
        '
        'option_TSM
        '
        Me.option_TSM.Name = "option_TSM"
        Me.option_TSM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.option_TSM.Size = New System.Drawing.Size(225, 22)
        Me.option_TSM.Text = "參數設定"
        '
        'about_TSM
        '
        Me.about_TSM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.update_TSM, Me.ToolStripSeparator3, Me.使用說明ToolStripMenuItem, Me.msg_TSM})
        Me.about_TSM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.about_TSM.Name = "about_TSM"
        Me.about_TSM.Size = New System.Drawing.Size(50, 20)
        Me.about_TSM.Text = "關於"
        '
        'update_TSM
        '
        Me.update_TSM.Name = "update_TSM"
        Me.update_TSM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.update_TSM.Size = New System.Drawing.Size(180, 22)
        Me.update_TSM.Text = "檢查更新"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        '使用說明ToolStripMenuItem
        '
        Me.使用說明ToolStripMenuItem.Name = "使用說明ToolStripMenuItem"
        Me.使用說明ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.使用說明ToolStripMenuItem.Text = "注意事項"
        '
        'msg_TSM
        '
        Me.msg_TSM.Name = "msg_TSM"
        Me.msg_TSM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.msg_TSM.Size = New System.Drawing.Size(180, 22)
        Me.msg_TSM.Text = "關於"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(208, 6)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(208, 6)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(208, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(211, 22)
        Me.ToolStripMenuItem2.Text = "UTF8_2_CCCII_純轉換"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(211, 22)
        Me.ToolStripMenuItem1.Text = "CCCII_2_UTF8純轉換"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(208, 6)
        '
        'stp2
        '
        Me.stp2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fold_file_TSL, Me.fold_file_value_TSL, Me.ToolStripStatusLabel19, Me.space_TSL, Me.statusLabel_ver, Me.statusLabel_debug, Me.ver_TSL})
        Me.stp2.Location = New System.Drawing.Point(0, 334)
        Me.stp2.Name = "stp2"
        Me.stp2.Size = New System.Drawing.Size(840, 22)
        Me.stp2.TabIndex = 17
        '
        'fold_file_TSL
        '
        Me.fold_file_TSL.Name = "fold_file_TSL"
        Me.fold_file_TSL.Size = New System.Drawing.Size(59, 17)
        Me.fold_file_TSL.Text = "使用目錄:"
        '
        'fold_file_value_TSL
        '
        Me.fold_file_value_TSL.ForeColor = System.Drawing.Color.Firebrick
        Me.fold_file_value_TSL.Name = "fold_file_value_TSL"
        Me.fold_file_value_TSL.Size = New System.Drawing.Size(32, 17)
        Me.fold_file_value_TSL.Text = "目錄"
        '
        'ToolStripStatusLabel19
        '
        Me.ToolStripStatusLabel19.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStripStatusLabel19.Name = "ToolStripStatusLabel19"
        Me.ToolStripStatusLabel19.Size = New System.Drawing.Size(0, 17)
        '
        'space_TSL
        '
        Me.space_TSL.Name = "space_TSL"
        Me.space_TSL.Size = New System.Drawing.Size(653, 17)
        Me.space_TSL.Spring = True
        Me.space_TSL.Text = "..."
        '
        'statusLabel_ver
        '
        Me.statusLabel_ver.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statusLabel_ver.ForeColor = System.Drawing.Color.Black
        Me.statusLabel_ver.Name = "statusLabel_ver"
        Me.statusLabel_ver.Size = New System.Drawing.Size(25, 17)
        Me.statusLabel_ver.Text = "ver"
        '
        'statusLabel_debug
        '
        Me.statusLabel_debug.Name = "statusLabel_debug"
        Me.statusLabel_debug.Size = New System.Drawing.Size(11, 17)
        Me.statusLabel_debug.Text = ":"
        '
        'ver_TSL
        '
        Me.ver_TSL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ver_TSL.ForeColor = System.Drawing.Color.DimGray
        Me.ver_TSL.Name = "ver_TSL"
        Me.ver_TSL.Size = New System.Drawing.Size(45, 17)
        Me.ver_TSL.Text = "1.0.0.0"
        '
        'txt2
        '
        Me.txt2.Location = New System.Drawing.Point(728, 235)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(100, 96)
        Me.txt2.TabIndex = 18
        Me.txt2.Text = "這個元件是拿來處理文字用的，不顯示"
        Me.txt2.Visible = False
        '
        'txt_Results
        '
        Me.txt_Results.Location = New System.Drawing.Point(687, 261)
        Me.txt_Results.Name = "txt_Results"
        Me.txt_Results.Size = New System.Drawing.Size(100, 22)
        Me.txt_Results.TabIndex = 19
        Me.txt_Results.Visible = False
        '
        'copyright_TSL
        '
        Me.copyright_TSL.ForeColor = System.Drawing.Color.DarkRed
        Me.copyright_TSL.Name = "copyright_TSL"
        Me.copyright_TSL.Size = New System.Drawing.Size(132, 17)
        Me.copyright_TSL.Spring = True
        Me.copyright_TSL.Text = "範例單位版權所有"
        '
        'main_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 378)
        Me.Controls.Add(Me.txt_Results)
        Me.Controls.Add(Me.txt1)
        Me.Controls.Add(Me.txt2)
        Me.Controls.Add(Me.stp2)
        Me.Controls.Add(Me.stp1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "main_frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "main_frm"
        Me.stp1.ResumeLayout(False)
        Me.stp1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.stp2.ResumeLayout(False)
        Me.stp2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents statusLabel_輸出檔案編碼 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_OUT編碼值 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_訊息值 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_儲存訊息 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_訊息 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ReportTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rpt_i2m_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rpt_m2r_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stp1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusLabel_輸入檔案編碼 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_IN編碼值 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ExitTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Exe_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents i2m_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m2r_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents r2i_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents txt1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents option_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents about_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents update_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msg_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rpt_r2i_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents target_TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents stp2 As System.Windows.Forms.StatusStrip
    Friend WithEvents fold_file_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fold_file_value_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel19 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 無欄位245的清單TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 無系統號的清單TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 無館藏段的清單TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISO2709解析錯誤TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 轉換有問題報表TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ISO轉換失敗報表TSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 使用說明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt2 As System.Windows.Forms.RichTextBox
    Friend WithEvents txt_Results As System.Windows.Forms.TextBox
    Friend WithEvents space_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_ver As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ver_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents space2_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents copyright_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents right_TSL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusLabel_debug As System.Windows.Forms.ToolStripStatusLabel
End Class
