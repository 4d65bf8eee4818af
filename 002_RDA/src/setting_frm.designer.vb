Partial Class setting_frm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setting_frm))
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.cbo_output_code = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.cancel_btn = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_update = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.option_tabs = New System.Windows.Forms.TabControl
        Me.TabPage0 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.cbo_output_record = New System.Windows.Forms.ComboBox
        Me.cbo_marc_record = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.txt_subcode_HYB = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.ckb_HYB = New System.Windows.Forms.CheckBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txt_point_HYB = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txt_tag_HYB = New System.Windows.Forms.TextBox
        Me.txt_data_HYB = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.txt_tag_callno = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_callno_h = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_callno_i = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_callno_k = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.cbo_rda_mode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbo_input_code = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.ckb_sys_subcode = New System.Windows.Forms.CheckBox
        Me.txt_tag_sys = New System.Windows.Forms.TextBox
        Me.txt_subcode_sys = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.cbo_process_count = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ckb_040e_rda = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cbo_FIX_PARA_VALUE = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rtb_log = New System.Windows.Forms.RichTextBox
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.Label40 = New System.Windows.Forms.Label
        Me.cbo_ldr_06 = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cbo_FIX_PARA_KEY = New System.Windows.Forms.ComboBox
        Me.cbk_fix = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.ckb_046 = New System.Windows.Forms.CheckBox
        Me.ckb_787 = New System.Windows.Forms.CheckBox
        Me.ckb_264 = New System.Windows.Forms.CheckBox
        Me.ckb_777 = New System.Windows.Forms.CheckBox
        Me.ckb_347 = New System.Windows.Forms.CheckBox
        Me.ckb_776 = New System.Windows.Forms.CheckBox
        Me.ckb_773 = New System.Windows.Forms.CheckBox
        Me.ckb_775 = New System.Windows.Forms.CheckBox
        Me.ckb_774 = New System.Windows.Forms.CheckBox
        Me.ckb_336 = New System.Windows.Forms.CheckBox
        Me.ckb_337 = New System.Windows.Forms.CheckBox
        Me.ckb_338 = New System.Windows.Forms.CheckBox
        Me.ckb_340 = New System.Windows.Forms.CheckBox
        Me.ckb_772 = New System.Windows.Forms.CheckBox
        Me.ckb_344 = New System.Windows.Forms.CheckBox
        Me.ckb_770 = New System.Windows.Forms.CheckBox
        Me.ckb_345 = New System.Windows.Forms.CheckBox
        Me.ckb_767 = New System.Windows.Forms.CheckBox
        Me.ckb_765 = New System.Windows.Forms.CheckBox
        Me.ckb_384 = New System.Windows.Forms.CheckBox
        Me.ckb_346 = New System.Windows.Forms.CheckBox
        Me.ckb_377 = New System.Windows.Forms.CheckBox
        Me.ckb_380 = New System.Windows.Forms.CheckBox
        Me.ckb_383 = New System.Windows.Forms.CheckBox
        Me.ckb_381 = New System.Windows.Forms.CheckBox
        Me.ckb_382 = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RichTextBox6 = New System.Windows.Forms.RichTextBox
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbo_377 = New System.Windows.Forms.ComboBox
        Me.cbo_34X = New System.Windows.Forms.ComboBox
        Me.cbo_33X = New System.Windows.Forms.ComboBox
        Me.cbo_264 = New System.Windows.Forms.ComboBox
        Me.cbo_046 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbo_38X = New System.Windows.Forms.ComboBox
        Me.cbo_HYB = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.ckb_245h_del = New System.Windows.Forms.CheckBox
        Me.TabPage9.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.option_tabs.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(17, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(441, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "參數設定說明：參數內容分為欄位、分欄、及顯示的文字，以分號分隔"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Crimson
        Me.Label15.Location = New System.Drawing.Point(221, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(217, 13)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "說明：這邊設定登錄簿輸出的資料"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "參數設定"
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(9, 49)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(116, 12)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "書目系統號所在欄位:"
        '
        'cbo_output_code
        '
        Me.cbo_output_code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_output_code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_output_code.FormattingEnabled = True
        Me.cbo_output_code.Items.AddRange(New Object() {"UTF8", "BIG5", "CCCII"})
        Me.cbo_output_code.Location = New System.Drawing.Point(151, 243)
        Me.cbo_output_code.Name = "cbo_output_code"
        Me.cbo_output_code.Size = New System.Drawing.Size(121, 20)
        Me.cbo_output_code.TabIndex = 3
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(9, 214)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(104, 12)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "即時查看處理筆數:"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label14)
        Me.TabPage9.Controls.Add(Me.Label15)
        Me.TabPage9.Controls.Add(Me.Label16)
        Me.TabPage9.Controls.Add(Me.Label17)
        Me.TabPage9.Controls.Add(Me.RichTextBox1)
        Me.TabPage9.Controls.Add(Me.ComboBox1)
        Me.TabPage9.Controls.Add(Me.Label18)
        Me.TabPage9.Controls.Add(Me.RichTextBox2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(776, 486)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "登錄簿參數"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(254, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "參數範例"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.DetectUrls = False
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(256, 110)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.ShowSelectionMargin = True
        Me.RichTextBox1.Size = New System.Drawing.Size(189, 281)
        Me.RichTextBox1.TabIndex = 8
        Me.RichTextBox1.Text = ""
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"MARC21", "CMARC", "SpringerLink"})
        Me.ComboBox1.Location = New System.Drawing.Point(77, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox1.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "編目格式"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.AcceptsTab = True
        Me.RichTextBox2.DetectUrls = False
        Me.RichTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RichTextBox2.HideSelection = False
        Me.RichTextBox2.Location = New System.Drawing.Point(29, 110)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox2.ShowSelectionMargin = True
        Me.RichTextBox2.Size = New System.Drawing.Size(189, 281)
        Me.RichTextBox2.TabIndex = 5
        Me.RichTextBox2.Text = ""
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(121, 52)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(36, 22)
        Me.NumericUpDown1.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 12)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "書標紙格式(每行)"
        '
        'cancel_btn
        '
        Me.cancel_btn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cancel_btn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cancel_btn.Location = New System.Drawing.Point(579, 3)
        Me.cancel_btn.Name = "cancel_btn"
        Me.cancel_btn.Size = New System.Drawing.Size(75, 28)
        Me.cancel_btn.TabIndex = 1
        Me.cancel_btn.Text = "離開&Q"
        Me.cancel_btn.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 78.27161!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.7284!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btn_update, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cancel_btn, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 478)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 34)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'btn_update
        '
        Me.btn_update.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.btn_update.Location = New System.Drawing.Point(477, 3)
        Me.btn_update.Name = "btn_update"
        Me.btn_update.Size = New System.Drawing.Size(73, 28)
        Me.btn_update.TabIndex = 0
        Me.btn_update.Text = "更新&U"
        Me.btn_update.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.option_tabs)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 512)
        Me.Panel2.TabIndex = 10
        '
        'option_tabs
        '
        Me.option_tabs.Controls.Add(Me.TabPage0)
        Me.option_tabs.Controls.Add(Me.TabPage3)
        Me.option_tabs.Controls.Add(Me.TabPage1)
        Me.option_tabs.Controls.Add(Me.TabPage2)
        Me.option_tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.option_tabs.Location = New System.Drawing.Point(0, 0)
        Me.option_tabs.Name = "option_tabs"
        Me.option_tabs.SelectedIndex = 0
        Me.option_tabs.Size = New System.Drawing.Size(784, 512)
        Me.option_tabs.TabIndex = 0
        '
        'TabPage0
        '
        Me.TabPage0.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage0.Location = New System.Drawing.Point(4, 22)
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage0.Size = New System.Drawing.Size(776, 486)
        Me.TabPage0.TabIndex = 5
        Me.TabPage0.Text = "基本設定"
        Me.TabPage0.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cbo_output_record, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.cbo_marc_record, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel10, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label48, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label49, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbo_rda_mode, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbo_input_code, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label56, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label45, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbo_process_count, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label51, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label44, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.cbo_output_code, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.ckb_040e_rda, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label41, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.ckb_245h_del, 1, 10)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 26)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel2.RowCount = 12
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(720, 412)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'cbo_output_record
        '
        Me.cbo_output_record.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_output_record.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_output_record.FormattingEnabled = True
        Me.cbo_output_record.Items.AddRange(New Object() {"全部一個檔案", "500", "1000", "3000", "5000", "10000"})
        Me.cbo_output_record.Location = New System.Drawing.Point(151, 276)
        Me.cbo_output_record.Name = "cbo_output_record"
        Me.cbo_output_record.Size = New System.Drawing.Size(121, 20)
        Me.cbo_output_record.TabIndex = 20
        '
        'cbo_marc_record
        '
        Me.cbo_marc_record.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_marc_record.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_marc_record.FormattingEnabled = True
        Me.cbo_marc_record.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo_marc_record.Items.AddRange(New Object() {"10", "100", "500", "1000"})
        Me.cbo_marc_record.Location = New System.Drawing.Point(151, 177)
        Me.cbo_marc_record.Name = "cbo_marc_record"
        Me.cbo_marc_record.Size = New System.Drawing.Size(121, 20)
        Me.cbo_marc_record.TabIndex = 19
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 9
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 246.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.txt_subcode_HYB, 6, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label52, 7, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label50, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.ckb_HYB, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label47, 5, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txt_point_HYB, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label46, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txt_tag_HYB, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txt_data_HYB, 8, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(151, 75)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(560, 26)
        Me.TableLayoutPanel10.TabIndex = 17
        '
        'txt_subcode_HYB
        '
        Me.txt_subcode_HYB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_subcode_HYB.Location = New System.Drawing.Point(283, 3)
        Me.txt_subcode_HYB.MaxLength = 1
        Me.txt_subcode_HYB.Name = "txt_subcode_HYB"
        Me.txt_subcode_HYB.Size = New System.Drawing.Size(20, 22)
        Me.txt_subcode_HYB.TabIndex = 24
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(317, 7)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(32, 12)
        Me.Label52.TabIndex = 27
        Me.Label52.Text = "內容:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(68, 7)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 12)
        Me.Label50.TabIndex = 29
        Me.Label50.Text = "欄位:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckb_HYB
        '
        Me.ckb_HYB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_HYB.AutoSize = True
        Me.ckb_HYB.Location = New System.Drawing.Point(3, 3)
        Me.ckb_HYB.Name = "ckb_HYB"
        Me.ckb_HYB.Size = New System.Drawing.Size(48, 20)
        Me.ckb_HYB.TabIndex = 28
        Me.ckb_HYB.Text = "使用"
        Me.ckb_HYB.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(245, 7)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 12)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "分欄:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_point_HYB
        '
        Me.txt_point_HYB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_point_HYB.Location = New System.Drawing.Point(210, 3)
        Me.txt_point_HYB.MaxLength = 2
        Me.txt_point_HYB.Name = "txt_point_HYB"
        Me.txt_point_HYB.Size = New System.Drawing.Size(20, 22)
        Me.txt_point_HYB.TabIndex = 23
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(168, 7)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 12)
        Me.Label46.TabIndex = 25
        Me.Label46.Text = "指標:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_tag_HYB
        '
        Me.txt_tag_HYB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_tag_HYB.Location = New System.Drawing.Point(111, 3)
        Me.txt_tag_HYB.MaxLength = 3
        Me.txt_tag_HYB.Name = "txt_tag_HYB"
        Me.txt_tag_HYB.Size = New System.Drawing.Size(44, 22)
        Me.txt_tag_HYB.TabIndex = 24
        '
        'txt_data_HYB
        '
        Me.txt_data_HYB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_data_HYB.Location = New System.Drawing.Point(357, 3)
        Me.txt_data_HYB.MaxLength = 500
        Me.txt_data_HYB.Name = "txt_data_HYB"
        Me.txt_data_HYB.Size = New System.Drawing.Size(240, 22)
        Me.txt_data_HYB.TabIndex = 27
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(9, 181)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(92, 12)
        Me.Label48.TabIndex = 18
        Me.Label48.Text = "檢視書目的數量:"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 7
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.txt_tag_callno, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txt_callno_h, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txt_callno_i, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txt_callno_k, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(151, 108)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(560, 26)
        Me.TableLayoutPanel3.TabIndex = 11
        '
        'txt_tag_callno
        '
        Me.txt_tag_callno.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_tag_callno.Location = New System.Drawing.Point(3, 3)
        Me.txt_tag_callno.MaxLength = 3
        Me.txt_tag_callno.Name = "txt_tag_callno"
        Me.txt_tag_callno.Size = New System.Drawing.Size(44, 22)
        Me.txt_tag_callno.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(349, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "作者號號所在分欄:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_callno_h
        '
        Me.txt_callno_h.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_callno_h.Location = New System.Drawing.Point(318, 3)
        Me.txt_callno_h.MaxLength = 1
        Me.txt_callno_h.Name = "txt_callno_h"
        Me.txt_callno_h.Size = New System.Drawing.Size(20, 22)
        Me.txt_callno_h.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(208, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "分類號所在分欄:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_callno_i
        '
        Me.txt_callno_i.Location = New System.Drawing.Point(468, 3)
        Me.txt_callno_i.MaxLength = 1
        Me.txt_callno_i.Name = "txt_callno_i"
        Me.txt_callno_i.Size = New System.Drawing.Size(20, 22)
        Me.txt_callno_i.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(68, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "特藏號所在分欄:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_callno_k
        '
        Me.txt_callno_k.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_callno_k.Location = New System.Drawing.Point(168, 3)
        Me.txt_callno_k.MaxLength = 1
        Me.txt_callno_k.Name = "txt_callno_k"
        Me.txt_callno_k.Size = New System.Drawing.Size(20, 22)
        Me.txt_callno_k.TabIndex = 12
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(9, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(92, 12)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "輸入檔案的編碼:"
        '
        'cbo_rda_mode
        '
        Me.cbo_rda_mode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_rda_mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_rda_mode.FormattingEnabled = True
        Me.cbo_rda_mode.Items.AddRange(New Object() {"1書目資料的RDA化", "2書目資料的RDA化+書目資料內容的縮寫處理", "3書目資料的RDA化+書目資料內容的縮寫處理+書目資料間的關係建立"})
        Me.cbo_rda_mode.Location = New System.Drawing.Point(151, 144)
        Me.cbo_rda_mode.Name = "cbo_rda_mode"
        Me.cbo_rda_mode.Size = New System.Drawing.Size(560, 20)
        Me.cbo_rda_mode.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "館藏段所在欄位:"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "RDA轉換的程序:"
        '
        'cbo_input_code
        '
        Me.cbo_input_code.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_input_code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_input_code.FormattingEnabled = True
        Me.cbo_input_code.Items.AddRange(New Object() {"UTF8", "BIG5", "CCCII"})
        Me.cbo_input_code.Location = New System.Drawing.Point(151, 12)
        Me.cbo_input_code.Name = "cbo_input_code"
        Me.cbo_input_code.Size = New System.Drawing.Size(121, 20)
        Me.cbo_input_code.TabIndex = 14
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.ckb_sys_subcode, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txt_tag_sys, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txt_subcode_sys, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(151, 42)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(560, 26)
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'ckb_sys_subcode
        '
        Me.ckb_sys_subcode.AutoSize = True
        Me.ckb_sys_subcode.Location = New System.Drawing.Point(68, 3)
        Me.ckb_sys_subcode.Name = "ckb_sys_subcode"
        Me.ckb_sys_subcode.Size = New System.Drawing.Size(72, 16)
        Me.ckb_sys_subcode.TabIndex = 21
        Me.ckb_sys_subcode.Text = "使用分欄"
        Me.ckb_sys_subcode.UseVisualStyleBackColor = True
        '
        'txt_tag_sys
        '
        Me.txt_tag_sys.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_tag_sys.Location = New System.Drawing.Point(3, 3)
        Me.txt_tag_sys.MaxLength = 3
        Me.txt_tag_sys.Name = "txt_tag_sys"
        Me.txt_tag_sys.Size = New System.Drawing.Size(44, 22)
        Me.txt_tag_sys.TabIndex = 24
        '
        'txt_subcode_sys
        '
        Me.txt_subcode_sys.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txt_subcode_sys.Location = New System.Drawing.Point(148, 3)
        Me.txt_subcode_sys.MaxLength = 1
        Me.txt_subcode_sys.Name = "txt_subcode_sys"
        Me.txt_subcode_sys.Size = New System.Drawing.Size(20, 22)
        Me.txt_subcode_sys.TabIndex = 23
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(9, 82)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(68, 12)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "混合型書目:"
        '
        'cbo_process_count
        '
        Me.cbo_process_count.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_process_count.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_process_count.FormattingEnabled = True
        Me.cbo_process_count.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo_process_count.Items.AddRange(New Object() {"100", "300", "500", "1000", "3000", "5000", "10000"})
        Me.cbo_process_count.Location = New System.Drawing.Point(151, 210)
        Me.cbo_process_count.Name = "cbo_process_count"
        Me.cbo_process_count.Size = New System.Drawing.Size(121, 20)
        Me.cbo_process_count.TabIndex = 13
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(9, 247)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(92, 12)
        Me.Label44.TabIndex = 15
        Me.Label44.Text = "輸出檔案的編碼:"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 280)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "輸出幾筆一個檔案:"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 313)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 12)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "040 $e批次改為「rda」"
        '
        'ckb_040e_rda
        '
        Me.ckb_040e_rda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_040e_rda.AutoSize = True
        Me.ckb_040e_rda.Location = New System.Drawing.Point(151, 306)
        Me.ckb_040e_rda.Name = "ckb_040e_rda"
        Me.ckb_040e_rda.Size = New System.Drawing.Size(48, 26)
        Me.ckb_040e_rda.TabIndex = 29
        Me.ckb_040e_rda.Text = "使用"
        Me.ckb_040e_rda.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cbo_FIX_PARA_VALUE)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage3.Controls.Add(Me.cbk_fix)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 486)
        Me.TabPage3.TabIndex = 8
        Me.TabPage3.Text = "定長欄錯誤預設值"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cbo_FIX_PARA_VALUE
        '
        Me.cbo_FIX_PARA_VALUE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_FIX_PARA_VALUE.FormattingEnabled = True
        Me.cbo_FIX_PARA_VALUE.Location = New System.Drawing.Point(26, 149)
        Me.cbo_FIX_PARA_VALUE.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.cbo_FIX_PARA_VALUE.Name = "cbo_FIX_PARA_VALUE"
        Me.cbo_FIX_PARA_VALUE.Size = New System.Drawing.Size(712, 20)
        Me.cbo_FIX_PARA_VALUE.TabIndex = 17
        Me.cbo_FIX_PARA_VALUE.Tag = ""
        Me.cbo_FIX_PARA_VALUE.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rtb_log)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox1.Location = New System.Drawing.Point(24, 288)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 162)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "說明"
        '
        'rtb_log
        '
        Me.rtb_log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_log.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rtb_log.Location = New System.Drawing.Point(3, 18)
        Me.rtb_log.Name = "rtb_log"
        Me.rtb_log.ReadOnly = True
        Me.rtb_log.Size = New System.Drawing.Size(738, 141)
        Me.rtb_log.TabIndex = 17
        Me.rtb_log.Text = resources.GetString("rtb_log.Text")
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label40, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.cbo_ldr_06, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label43, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.cbo_FIX_PARA_KEY, 1, 1)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(30, 66)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(712, 73)
        Me.TableLayoutPanel8.TabIndex = 14
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(4, 12)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(97, 12)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Leader位址06的值"
        '
        'cbo_ldr_06
        '
        Me.cbo_ldr_06.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_ldr_06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_ldr_06.FormattingEnabled = True
        Me.cbo_ldr_06.Items.AddRange(New Object() {"a", "c", "d", "e", "f", "g", "i", "j", "k", "m", "o", "p", "r", "t"})
        Me.cbo_ldr_06.Location = New System.Drawing.Point(217, 8)
        Me.cbo_ldr_06.Name = "cbo_ldr_06"
        Me.cbo_ldr_06.Size = New System.Drawing.Size(37, 20)
        Me.cbo_ldr_06.TabIndex = 11
        Me.cbo_ldr_06.Tag = ""
        '
        'Label43
        '
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(4, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(137, 12)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "定長欄錯誤時使用預設值"
        '
        'cbo_FIX_PARA_KEY
        '
        Me.cbo_FIX_PARA_KEY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbo_FIX_PARA_KEY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_FIX_PARA_KEY.FormattingEnabled = True
        Me.cbo_FIX_PARA_KEY.Location = New System.Drawing.Point(217, 44)
        Me.cbo_FIX_PARA_KEY.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.cbo_FIX_PARA_KEY.Name = "cbo_FIX_PARA_KEY"
        Me.cbo_FIX_PARA_KEY.Size = New System.Drawing.Size(491, 20)
        Me.cbo_FIX_PARA_KEY.TabIndex = 16
        Me.cbo_FIX_PARA_KEY.Tag = ""
        '
        'cbk_fix
        '
        Me.cbk_fix.AutoSize = True
        Me.cbk_fix.Location = New System.Drawing.Point(30, 45)
        Me.cbk_fix.Name = "cbk_fix"
        Me.cbk_fix.Size = New System.Drawing.Size(180, 16)
        Me.cbk_fix.TabIndex = 10
        Me.cbk_fix.Text = "定長欄錯誤時自動代入預設值"
        Me.cbk_fix.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label39.Location = New System.Drawing.Point(29, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(449, 12)
        Me.Label39.TabIndex = 8
        Me.Label39.Text = "定長欄內容的預設值，提供定長欄內的代碼有錯誤時，把錯誤的代碼置換為特定代碼"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 486)
        Me.TabPage1.TabIndex = 6
        Me.TabPage1.Text = "不轉換RDA的欄位"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.OliveDrab
        Me.Label7.Location = New System.Drawing.Point(26, 18)
        Me.Label7.Margin = New System.Windows.Forms.Padding(30, 0, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "設定不轉換RDA的欄位。(打勾為不轉)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_046, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_787, 2, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_264, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_777, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_347, 0, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_776, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_773, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_775, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_774, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_336, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_337, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_338, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_340, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_772, 1, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_344, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_770, 1, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_345, 0, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_767, 1, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_765, 1, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_384, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_346, 0, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_377, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_380, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_383, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_381, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.ckb_382, 1, 3)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(28, 42)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 10
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(683, 344)
        Me.TableLayoutPanel5.TabIndex = 33
        '
        'ckb_046
        '
        Me.ckb_046.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_046.AutoSize = True
        Me.ckb_046.Location = New System.Drawing.Point(4, 4)
        Me.ckb_046.Name = "ckb_046"
        Me.ckb_046.Size = New System.Drawing.Size(68, 27)
        Me.ckb_046.TabIndex = 0
        Me.ckb_046.Text = "TAG 046"
        Me.ckb_046.UseVisualStyleBackColor = True
        '
        'ckb_787
        '
        Me.ckb_787.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_787.AutoSize = True
        Me.ckb_787.Location = New System.Drawing.Point(458, 174)
        Me.ckb_787.Name = "ckb_787"
        Me.ckb_787.Size = New System.Drawing.Size(68, 27)
        Me.ckb_787.TabIndex = 32
        Me.ckb_787.Text = "TAG 787"
        Me.ckb_787.UseVisualStyleBackColor = True
        '
        'ckb_264
        '
        Me.ckb_264.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_264.AutoSize = True
        Me.ckb_264.Location = New System.Drawing.Point(4, 38)
        Me.ckb_264.Name = "ckb_264"
        Me.ckb_264.Size = New System.Drawing.Size(68, 27)
        Me.ckb_264.TabIndex = 8
        Me.ckb_264.Text = "TAG 264"
        Me.ckb_264.UseVisualStyleBackColor = True
        '
        'ckb_777
        '
        Me.ckb_777.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_777.AutoSize = True
        Me.ckb_777.Location = New System.Drawing.Point(458, 140)
        Me.ckb_777.Name = "ckb_777"
        Me.ckb_777.Size = New System.Drawing.Size(68, 27)
        Me.ckb_777.TabIndex = 31
        Me.ckb_777.Text = "TAG 777"
        Me.ckb_777.UseVisualStyleBackColor = True
        '
        'ckb_347
        '
        Me.ckb_347.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_347.AutoSize = True
        Me.ckb_347.Location = New System.Drawing.Point(4, 310)
        Me.ckb_347.Name = "ckb_347"
        Me.ckb_347.Size = New System.Drawing.Size(68, 30)
        Me.ckb_347.TabIndex = 17
        Me.ckb_347.Text = "TAG 347"
        Me.ckb_347.UseVisualStyleBackColor = True
        '
        'ckb_776
        '
        Me.ckb_776.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_776.AutoSize = True
        Me.ckb_776.Location = New System.Drawing.Point(458, 106)
        Me.ckb_776.Name = "ckb_776"
        Me.ckb_776.Size = New System.Drawing.Size(68, 27)
        Me.ckb_776.TabIndex = 29
        Me.ckb_776.Text = "TAG 776"
        Me.ckb_776.UseVisualStyleBackColor = True
        '
        'ckb_773
        '
        Me.ckb_773.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_773.AutoSize = True
        Me.ckb_773.Location = New System.Drawing.Point(458, 4)
        Me.ckb_773.Name = "ckb_773"
        Me.ckb_773.Size = New System.Drawing.Size(68, 27)
        Me.ckb_773.TabIndex = 30
        Me.ckb_773.Text = "TAG 773"
        Me.ckb_773.UseVisualStyleBackColor = True
        '
        'ckb_775
        '
        Me.ckb_775.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_775.AutoSize = True
        Me.ckb_775.Location = New System.Drawing.Point(458, 72)
        Me.ckb_775.Name = "ckb_775"
        Me.ckb_775.Size = New System.Drawing.Size(68, 27)
        Me.ckb_775.TabIndex = 27
        Me.ckb_775.Text = "TAG 775"
        Me.ckb_775.UseVisualStyleBackColor = True
        '
        'ckb_774
        '
        Me.ckb_774.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_774.AutoSize = True
        Me.ckb_774.Location = New System.Drawing.Point(458, 38)
        Me.ckb_774.Name = "ckb_774"
        Me.ckb_774.Size = New System.Drawing.Size(68, 27)
        Me.ckb_774.TabIndex = 28
        Me.ckb_774.Text = "TAG 774"
        Me.ckb_774.UseVisualStyleBackColor = True
        '
        'ckb_336
        '
        Me.ckb_336.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_336.AutoSize = True
        Me.ckb_336.Location = New System.Drawing.Point(4, 72)
        Me.ckb_336.Name = "ckb_336"
        Me.ckb_336.Size = New System.Drawing.Size(68, 27)
        Me.ckb_336.TabIndex = 9
        Me.ckb_336.Text = "TAG 336"
        Me.ckb_336.UseVisualStyleBackColor = True
        '
        'ckb_337
        '
        Me.ckb_337.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_337.AutoSize = True
        Me.ckb_337.Location = New System.Drawing.Point(4, 106)
        Me.ckb_337.Name = "ckb_337"
        Me.ckb_337.Size = New System.Drawing.Size(68, 27)
        Me.ckb_337.TabIndex = 12
        Me.ckb_337.Text = "TAG 337"
        Me.ckb_337.UseVisualStyleBackColor = True
        '
        'ckb_338
        '
        Me.ckb_338.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_338.AutoSize = True
        Me.ckb_338.Location = New System.Drawing.Point(4, 140)
        Me.ckb_338.Name = "ckb_338"
        Me.ckb_338.Size = New System.Drawing.Size(68, 27)
        Me.ckb_338.TabIndex = 10
        Me.ckb_338.Text = "TAG 338"
        Me.ckb_338.UseVisualStyleBackColor = True
        '
        'ckb_340
        '
        Me.ckb_340.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_340.AutoSize = True
        Me.ckb_340.Location = New System.Drawing.Point(4, 174)
        Me.ckb_340.Name = "ckb_340"
        Me.ckb_340.Size = New System.Drawing.Size(68, 27)
        Me.ckb_340.TabIndex = 11
        Me.ckb_340.Text = "TAG 340"
        Me.ckb_340.UseVisualStyleBackColor = True
        '
        'ckb_772
        '
        Me.ckb_772.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_772.AutoSize = True
        Me.ckb_772.Location = New System.Drawing.Point(231, 310)
        Me.ckb_772.Name = "ckb_772"
        Me.ckb_772.Size = New System.Drawing.Size(68, 30)
        Me.ckb_772.TabIndex = 26
        Me.ckb_772.Text = "TAG 772"
        Me.ckb_772.UseVisualStyleBackColor = True
        '
        'ckb_344
        '
        Me.ckb_344.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_344.AutoSize = True
        Me.ckb_344.Location = New System.Drawing.Point(4, 208)
        Me.ckb_344.Name = "ckb_344"
        Me.ckb_344.Size = New System.Drawing.Size(68, 27)
        Me.ckb_344.TabIndex = 18
        Me.ckb_344.Text = "TAG 344"
        Me.ckb_344.UseVisualStyleBackColor = True
        '
        'ckb_770
        '
        Me.ckb_770.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_770.AutoSize = True
        Me.ckb_770.Location = New System.Drawing.Point(231, 276)
        Me.ckb_770.Name = "ckb_770"
        Me.ckb_770.Size = New System.Drawing.Size(68, 27)
        Me.ckb_770.TabIndex = 25
        Me.ckb_770.Text = "TAG 770"
        Me.ckb_770.UseVisualStyleBackColor = True
        '
        'ckb_345
        '
        Me.ckb_345.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_345.AutoSize = True
        Me.ckb_345.Location = New System.Drawing.Point(4, 242)
        Me.ckb_345.Name = "ckb_345"
        Me.ckb_345.Size = New System.Drawing.Size(68, 27)
        Me.ckb_345.TabIndex = 15
        Me.ckb_345.Text = "TAG 345"
        Me.ckb_345.UseVisualStyleBackColor = True
        '
        'ckb_767
        '
        Me.ckb_767.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_767.AutoSize = True
        Me.ckb_767.Location = New System.Drawing.Point(231, 242)
        Me.ckb_767.Name = "ckb_767"
        Me.ckb_767.Size = New System.Drawing.Size(68, 27)
        Me.ckb_767.TabIndex = 22
        Me.ckb_767.Text = "TAG 767"
        Me.ckb_767.UseVisualStyleBackColor = True
        '
        'ckb_765
        '
        Me.ckb_765.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_765.AutoSize = True
        Me.ckb_765.Location = New System.Drawing.Point(231, 208)
        Me.ckb_765.Name = "ckb_765"
        Me.ckb_765.Size = New System.Drawing.Size(68, 27)
        Me.ckb_765.TabIndex = 23
        Me.ckb_765.Text = "TAG 765"
        Me.ckb_765.UseVisualStyleBackColor = True
        '
        'ckb_384
        '
        Me.ckb_384.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_384.AutoSize = True
        Me.ckb_384.Location = New System.Drawing.Point(231, 174)
        Me.ckb_384.Name = "ckb_384"
        Me.ckb_384.Size = New System.Drawing.Size(68, 27)
        Me.ckb_384.TabIndex = 24
        Me.ckb_384.Text = "TAG 384"
        Me.ckb_384.UseVisualStyleBackColor = True
        '
        'ckb_346
        '
        Me.ckb_346.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_346.AutoSize = True
        Me.ckb_346.Location = New System.Drawing.Point(4, 276)
        Me.ckb_346.Name = "ckb_346"
        Me.ckb_346.Size = New System.Drawing.Size(68, 27)
        Me.ckb_346.TabIndex = 14
        Me.ckb_346.Text = "TAG 346"
        Me.ckb_346.UseVisualStyleBackColor = True
        '
        'ckb_377
        '
        Me.ckb_377.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_377.AutoSize = True
        Me.ckb_377.Location = New System.Drawing.Point(231, 4)
        Me.ckb_377.Name = "ckb_377"
        Me.ckb_377.Size = New System.Drawing.Size(68, 27)
        Me.ckb_377.TabIndex = 13
        Me.ckb_377.Text = "TAG 377"
        Me.ckb_377.UseVisualStyleBackColor = True
        '
        'ckb_380
        '
        Me.ckb_380.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_380.AutoSize = True
        Me.ckb_380.Location = New System.Drawing.Point(231, 38)
        Me.ckb_380.Name = "ckb_380"
        Me.ckb_380.Size = New System.Drawing.Size(68, 27)
        Me.ckb_380.TabIndex = 16
        Me.ckb_380.Text = "TAG 380"
        Me.ckb_380.UseVisualStyleBackColor = True
        '
        'ckb_383
        '
        Me.ckb_383.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_383.AutoSize = True
        Me.ckb_383.Location = New System.Drawing.Point(231, 140)
        Me.ckb_383.Name = "ckb_383"
        Me.ckb_383.Size = New System.Drawing.Size(68, 27)
        Me.ckb_383.TabIndex = 21
        Me.ckb_383.Text = "TAG 383"
        Me.ckb_383.UseVisualStyleBackColor = True
        '
        'ckb_381
        '
        Me.ckb_381.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_381.AutoSize = True
        Me.ckb_381.Location = New System.Drawing.Point(231, 72)
        Me.ckb_381.Name = "ckb_381"
        Me.ckb_381.Size = New System.Drawing.Size(68, 27)
        Me.ckb_381.TabIndex = 20
        Me.ckb_381.Text = "TAG 381"
        Me.ckb_381.UseVisualStyleBackColor = True
        '
        'ckb_382
        '
        Me.ckb_382.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_382.AutoSize = True
        Me.ckb_382.Location = New System.Drawing.Point(231, 106)
        Me.ckb_382.Name = "ckb_382"
        Me.ckb_382.Size = New System.Drawing.Size(68, 27)
        Me.ckb_382.TabIndex = 19
        Me.ckb_382.Text = "TAG 382"
        Me.ckb_382.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 486)
        Me.TabPage2.TabIndex = 7
        Me.TabPage2.Text = "轉RDA的欄位原則"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RichTextBox6)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.MediumBlue
        Me.GroupBox2.Location = New System.Drawing.Point(24, 288)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(744, 162)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "說明"
        '
        'RichTextBox6
        '
        Me.RichTextBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox6.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RichTextBox6.Location = New System.Drawing.Point(3, 18)
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.ReadOnly = True
        Me.RichTextBox6.Size = New System.Drawing.Size(738, 141)
        Me.RichTextBox6.TabIndex = 17
        Me.RichTextBox6.Text = resources.GetString("RichTextBox6.Text")
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 340.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_377, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_34X, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_33X, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_264, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_046, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label9, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_38X, 1, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.cbo_HYB, 1, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Label26, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label28, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label29, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label30, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Label27, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Label32, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Label31, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label33, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label34, 2, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Label35, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label36, 2, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label37, 2, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Label38, 2, 7)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(24, 33)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 9
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(602, 249)
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 30)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "群組名稱"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_377
        '
        Me.cbo_377.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_377.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_377.FormattingEnabled = True
        Me.cbo_377.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_377.Location = New System.Drawing.Point(72, 161)
        Me.cbo_377.Name = "cbo_377"
        Me.cbo_377.Size = New System.Drawing.Size(121, 20)
        Me.cbo_377.TabIndex = 8
        Me.cbo_377.Tag = ""
        '
        'cbo_34X
        '
        Me.cbo_34X.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_34X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_34X.FormattingEnabled = True
        Me.cbo_34X.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_34X.Location = New System.Drawing.Point(72, 130)
        Me.cbo_34X.Name = "cbo_34X"
        Me.cbo_34X.Size = New System.Drawing.Size(121, 20)
        Me.cbo_34X.TabIndex = 7
        Me.cbo_34X.Tag = ""
        '
        'cbo_33X
        '
        Me.cbo_33X.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_33X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_33X.FormattingEnabled = True
        Me.cbo_33X.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_33X.Location = New System.Drawing.Point(72, 99)
        Me.cbo_33X.Name = "cbo_33X"
        Me.cbo_33X.Size = New System.Drawing.Size(121, 20)
        Me.cbo_33X.TabIndex = 7
        Me.cbo_33X.Tag = ""
        '
        'cbo_264
        '
        Me.cbo_264.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_264.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_264.FormattingEnabled = True
        Me.cbo_264.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_264.Location = New System.Drawing.Point(72, 68)
        Me.cbo_264.Name = "cbo_264"
        Me.cbo_264.Size = New System.Drawing.Size(121, 20)
        Me.cbo_264.TabIndex = 7
        Me.cbo_264.Tag = ""
        '
        'cbo_046
        '
        Me.cbo_046.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_046.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_046.FormattingEnabled = True
        Me.cbo_046.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_046.Location = New System.Drawing.Point(72, 37)
        Me.cbo_046.Name = "cbo_046"
        Me.cbo_046.Size = New System.Drawing.Size(121, 20)
        Me.cbo_046.TabIndex = 6
        Me.cbo_046.Tag = ""
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(72, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 30)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "動作"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(263, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(335, 30)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "含括欄位(備註)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_38X
        '
        Me.cbo_38X.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_38X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_38X.FormattingEnabled = True
        Me.cbo_38X.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_38X.Location = New System.Drawing.Point(72, 192)
        Me.cbo_38X.Name = "cbo_38X"
        Me.cbo_38X.Size = New System.Drawing.Size(121, 20)
        Me.cbo_38X.TabIndex = 11
        Me.cbo_38X.Tag = ""
        '
        'cbo_HYB
        '
        Me.cbo_HYB.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbo_HYB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_HYB.FormattingEnabled = True
        Me.cbo_HYB.Items.AddRange(New Object() {"保留原始資料", "覆蓋原始資料", "直接新增資料"})
        Me.cbo_HYB.Location = New System.Drawing.Point(72, 223)
        Me.cbo_HYB.Name = "cbo_HYB"
        Me.cbo_HYB.Size = New System.Drawing.Size(121, 20)
        Me.cbo_HYB.TabIndex = 12
        Me.cbo_HYB.Tag = ""
        '
        'Label26
        '
        Me.Label26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(4, 32)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 30)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "046"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 30)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "264"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(4, 94)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(61, 30)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "33X"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 125)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(61, 30)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "34X"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(4, 156)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 30)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "377"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 187)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 30)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "38X"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 218)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(61, 30)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "混合型書目"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(263, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(335, 30)
        Me.Label31.TabIndex = 23
        Me.Label31.Text = "046"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(263, 63)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(335, 30)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "264"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(263, 156)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(335, 30)
        Me.Label34.TabIndex = 25
        Me.Label34.Text = "377"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(263, 94)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(335, 30)
        Me.Label35.TabIndex = 26
        Me.Label35.Text = "336、337、338"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(263, 125)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(335, 30)
        Me.Label36.TabIndex = 27
        Me.Label36.Text = "340、344、345、346、347"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(263, 187)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(335, 30)
        Me.Label37.TabIndex = 28
        Me.Label37.Text = "380、381、382、383、384"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(263, 218)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(335, 30)
        Me.Label38.TabIndex = 29
        Me.Label38.Text = "由使用者自行定義註記之欄位、分欄及內容"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(304, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(575, 278)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "離開&Q"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(776, 486)
        Me.TabPage12.TabIndex = 3
        Me.TabPage12.Text = "必備欄"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(776, 486)
        Me.TabPage13.TabIndex = 4
        Me.TabPage13.Text = "TabPage5"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(776, 486)
        Me.TabPage14.TabIndex = 5
        Me.TabPage14.Text = "TabPage6"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(776, 486)
        Me.TabPage15.TabIndex = 6
        Me.TabPage15.Text = "TabPage7"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(776, 486)
        Me.TabPage16.TabIndex = 7
        Me.TabPage16.Text = "資料庫連線"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(17, 86)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(343, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "參數設定說明：參數內容分為欄位、分欄，以分號分隔"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Crimson
        Me.Label22.Location = New System.Drawing.Point(221, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(203, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "說明：這邊設定書標輸出的資料"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(28, 109)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "參數設定"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"MARC21", "CMARC", "SpringerLink"})
        Me.ComboBox2.Location = New System.Drawing.Point(87, 26)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox2.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(28, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "基本格式"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(255, 109)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "參數範例"
        '
        'RichTextBox4
        '
        Me.RichTextBox4.AcceptsTab = True
        Me.RichTextBox4.DetectUrls = False
        Me.RichTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RichTextBox4.HideSelection = False
        Me.RichTextBox4.Location = New System.Drawing.Point(256, 133)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ReadOnly = True
        Me.RichTextBox4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox4.ShowSelectionMargin = True
        Me.RichTextBox4.Size = New System.Drawing.Size(189, 258)
        Me.RichTextBox4.TabIndex = 18
        Me.RichTextBox4.Text = ""
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"MARC21", "CMARC", "SpringerLink"})
        Me.ComboBox3.Location = New System.Drawing.Point(77, 18)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox3.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(18, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 12)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "編目格式"
        '
        'RichTextBox5
        '
        Me.RichTextBox5.AcceptsTab = True
        Me.RichTextBox5.DetectUrls = False
        Me.RichTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RichTextBox5.HideSelection = False
        Me.RichTextBox5.Location = New System.Drawing.Point(29, 133)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox5.ShowSelectionMargin = True
        Me.RichTextBox5.Size = New System.Drawing.Size(189, 258)
        Me.RichTextBox5.TabIndex = 15
        Me.RichTextBox5.Text = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Crimson
        Me.Label19.Location = New System.Drawing.Point(233, 29)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(245, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "說明：這邊設定編目時系統的基本格式"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.AcceptsTab = True
        Me.RichTextBox3.DetectUrls = False
        Me.RichTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RichTextBox3.HideSelection = False
        Me.RichTextBox3.Location = New System.Drawing.Point(30, 66)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ShowSelectionMargin = True
        Me.RichTextBox3.Size = New System.Drawing.Size(475, 320)
        Me.RichTextBox3.TabIndex = 4
        Me.RichTextBox3.Text = ""
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label19)
        Me.TabPage10.Controls.Add(Me.RichTextBox3)
        Me.TabPage10.Controls.Add(Me.ComboBox2)
        Me.TabPage10.Controls.Add(Me.Label20)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(776, 486)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "基本格式"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Controls.Add(Me.TabPage16)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 512)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.NumericUpDown1)
        Me.TabPage11.Controls.Add(Me.Label13)
        Me.TabPage11.Controls.Add(Me.Label21)
        Me.TabPage11.Controls.Add(Me.Label22)
        Me.TabPage11.Controls.Add(Me.Label23)
        Me.TabPage11.Controls.Add(Me.Label24)
        Me.TabPage11.Controls.Add(Me.RichTextBox4)
        Me.TabPage11.Controls.Add(Me.ComboBox3)
        Me.TabPage11.Controls.Add(Me.Label25)
        Me.TabPage11.Controls.Add(Me.RichTextBox5)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(776, 486)
        Me.TabPage11.TabIndex = 2
        Me.TabPage11.Text = "書標參數"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 512)
        Me.Panel1.TabIndex = 12
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(9, 346)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(83, 12)
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "245$h批次刪除"
        '
        'ckb_245h_del
        '
        Me.ckb_245h_del.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckb_245h_del.AutoSize = True
        Me.ckb_245h_del.Location = New System.Drawing.Point(151, 339)
        Me.ckb_245h_del.Name = "ckb_245h_del"
        Me.ckb_245h_del.Size = New System.Drawing.Size(48, 26)
        Me.ckb_245h_del.TabIndex = 31
        Me.ckb_245h_del.Text = "刪除"
        Me.ckb_245h_del.UseVisualStyleBackColor = True
        '
        'setting_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 512)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximumSize = New System.Drawing.Size(800, 550)
        Me.MinimumSize = New System.Drawing.Size(800, 550)
        Me.Name = "setting_frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "setting_frm"
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.option_tabs.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
