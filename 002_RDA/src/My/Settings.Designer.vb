Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings 自動儲存功能"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property target_folder_path() As String
            Get
                Return CType(Me("target_folder_path"),String)
            End Get
            Set
                Me("target_folder_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("請選擇目錄或檔案名")>  _
        Public Property rdn_folder() As String
            Get
                Return CType(Me("rdn_folder"),String)
            End Get
            Set
                Me("rdn_folder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("檔案名")>  _
        Public Property rdn_file() As String
            Get
                Return CType(Me("rdn_file"),String)
            End Get
            Set
                Me("rdn_file") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property target_file_path() As String
            Get
                Return CType(Me("target_file_path"),String)
            End Get
            Set
                Me("target_file_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property key_in_category_xml_file_sn() As String
            Get
                Return CType(Me("key_in_category_xml_file_sn"),String)
            End Get
            Set
                Me("key_in_category_xml_file_sn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("false")>  _
        Public Property parallel_process_flag() As Boolean
            Get
                Return CType(Me("parallel_process_flag"),Boolean)
            End Get
            Set
                Me("parallel_process_flag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property job_item_table() As Global.System.Data.DataTable
            Get
                Return CType(Me("job_item_table"),Global.System.Data.DataTable)
            End Get
            Set
                Me("job_item_table") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("請選擇目錄或檔案名")>  _
        Public Property fold_frm() As String
            Get
                Return CType(Me("fold_frm"),String)
            End Get
            Set
                Me("fold_frm") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("請選擇目錄")>  _
        Public Property rdn_folder1() As String
            Get
                Return CType(Me("rdn_folder1"),String)
            End Get
            Set
                Me("rdn_folder1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("請選擇檔案")>  _
        Public Property rdn_file1() As String
            Get
                Return CType(Me("rdn_file1"),String)
            End Get
            Set
                Me("rdn_file1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("檔案")>  _
        Public Property fold_file() As String
            Get
                Return CType(Me("fold_file"),String)
            End Get
            Set
                Me("fold_file") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("狀態")>  _
        Public Property Job_state() As String
            Get
                Return CType(Me("Job_state"),String)
            End Get
            Set
                Me("Job_state") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("狀態時間")>  _
        Public Property Job_time() As String
            Get
                Return CType(Me("Job_time"),String)
            End Get
            Set
                Me("Job_time") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property app_path() As String
            Get
                Return CType(Me("app_path"),String)
            End Get
            Set
                Me("app_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property app_path_default() As String
            Get
                Return CType(Me("app_path_default"),String)
            End Get
            Set
                Me("app_path_default") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property exe_path() As String
            Get
                Return CType(Me("exe_path"),String)
            End Get
            Set
                Me("exe_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\rpt\")>  _
        Public Property rpt_path() As String
            Get
                Return CType(Me("rpt_path"),String)
            End Get
            Set
                Me("rpt_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\log\")>  _
        Public Property log_path() As String
            Get
                Return CType(Me("log_path"),String)
            End Get
            Set
                Me("log_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\para\")>  _
        Public Property para_path() As String
            Get
                Return CType(Me("para_path"),String)
            End Get
            Set
                Me("para_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("file_convert")>  _
        Public Property exe_file_convert() As String
            Get
                Return CType(Me("exe_file_convert"),String)
            End Get
            Set
                Me("exe_file_convert") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("i2m")>  _
        Public Property exe_i2m() As String
            Get
                Return CType(Me("exe_i2m"),String)
            End Get
            Set
                Me("exe_i2m") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("m2r")>  _
        Public Property exe_m2r() As String
            Get
                Return CType(Me("exe_m2r"),String)
            End Get
            Set
                Me("exe_m2r") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("r2i")>  _
        Public Property exe_r2i() As String
            Get
                Return CType(Me("exe_r2i"),String)
            End Get
            Set
                Me("exe_r2i") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property exe_pwd() As String
            Get
                Return CType(Me("exe_pwd"),String)
            End Get
            Set
                Me("exe_pwd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property exe_input_file_code() As String
            Get
                Return CType(Me("exe_input_file_code"),String)
            End Get
            Set
                Me("exe_input_file_code") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property exe_output_file_code() As String
            Get
                Return CType(Me("exe_output_file_code"),String)
            End Get
            Set
                Me("exe_output_file_code") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("RDA轉換程式")>  _
        Public Property Program_name() As String
            Get
                Return CType(Me("Program_name"),String)
            End Get
            Set
                Me("Program_name") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("參數設定")>  _
        Public Property setting_frm() As String
            Get
                Return CType(Me("setting_frm"),String)
            End Get
            Set
                Me("setting_frm") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("轉換程式不存在，請重新安裝!")>  _
        Public Property err_exe_file_lost() As String
            Get
                Return CType(Me("err_exe_file_lost"),String)
            End Get
            Set
                Me("err_exe_file_lost") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("UTF8")>  _
        Public Property setting_input_file_code() As String
            Get
                Return CType(Me("setting_input_file_code"),String)
            End Get
            Set
                Me("setting_input_file_code") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("UTF8")>  _
        Public Property setting_output_file_code() As String
            Get
                Return CType(Me("setting_output_file_code"),String)
            End Get
            Set
                Me("setting_output_file_code") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ALL")>  _
        Public Property setting_output_file_record() As String
            Get
                Return CType(Me("setting_output_file_record"),String)
            End Get
            Set
                Me("setting_output_file_record") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1書目資料的RDA化")>  _
        Public Property setting_rda_mode() As String
            Get
                Return CType(Me("setting_rda_mode"),String)
            End Get
            Set
                Me("setting_rda_mode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property setting_show_marc_count() As String
            Get
                Return CType(Me("setting_show_marc_count"),String)
            End Get
            Set
                Me("setting_show_marc_count") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property setting_show_process_record() As String
            Get
                Return CType(Me("setting_show_process_record"),String)
            End Get
            Set
                Me("setting_show_process_record") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("001")>  _
        Public Property Setting_sys_tag() As String
            Get
                Return CType(Me("Setting_sys_tag"),String)
            End Get
            Set
                Me("Setting_sys_tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_sys_use_subcode() As String
            Get
                Return CType(Me("Setting_sys_use_subcode"),String)
            End Get
            Set
                Me("Setting_sys_use_subcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_sys_subcode() As String
            Get
                Return CType(Me("Setting_sys_subcode"),String)
            End Get
            Set
                Me("Setting_sys_subcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("852")>  _
        Public Property Setting_callno_tag() As String
            Get
                Return CType(Me("Setting_callno_tag"),String)
            End Get
            Set
                Me("Setting_callno_tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("k")>  _
        Public Property Setting_callno_k_subcode() As String
            Get
                Return CType(Me("Setting_callno_k_subcode"),String)
            End Get
            Set
                Me("Setting_callno_k_subcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("h")>  _
        Public Property Setting_callno_h_subcode() As String
            Get
                Return CType(Me("Setting_callno_h_subcode"),String)
            End Get
            Set
                Me("Setting_callno_h_subcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("i")>  _
        Public Property Setting_callno_i_subcode() As String
            Get
                Return CType(Me("Setting_callno_i_subcode"),String)
            End Get
            Set
                Me("Setting_callno_i_subcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_use_HYB() As String
            Get
                Return CType(Me("Setting_use_HYB"),String)
            End Get
            Set
                Me("Setting_use_HYB") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_HYB_tag() As String
            Get
                Return CType(Me("Setting_HYB_tag"),String)
            End Get
            Set
                Me("Setting_HYB_tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_HYB_point() As String
            Get
                Return CType(Me("Setting_HYB_point"),String)
            End Get
            Set
                Me("Setting_HYB_point") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_HYB_subcode() As String
            Get
                Return CType(Me("Setting_HYB_subcode"),String)
            End Get
            Set
                Me("Setting_HYB_subcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_HYB_data() As String
            Get
                Return CType(Me("Setting_HYB_data"),String)
            End Get
            Set
                Me("Setting_HYB_data") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_FIX_use() As String
            Get
                Return CType(Me("Setting_FIX_use"),String)
            End Get
            Set
                Me("Setting_FIX_use") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_FIX_LDR06() As String
            Get
                Return CType(Me("Setting_FIX_LDR06"),String)
            End Get
            Set
                Me("Setting_FIX_LDR06") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_FIX_value() As String
            Get
                Return CType(Me("Setting_FIX_value"),String)
            End Get
            Set
                Me("Setting_FIX_value") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("a#006_00_a;c#006_00_c;d#006_00_d;e#006_00_e;f#006_00_f;g#006_00_g;i#006_00_i;j#006_00_j;k#006_00_k;m#006_00_m;o#006_00_o;p#006_00_p;r#006_00_r;t#006_00_t")>  _
        Public Property Setting_FIX_para() As String
            Get
                Return CType(Me("Setting_FIX_para"),String)
            End Get
            Set
                Me("Setting_FIX_para") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ckb_046#;ckb_264#;ckb_336#;ckb_337#;ckb_338#;ckb_340#;ckb_344#;ckb_345#;ckb_346#;ckb_347#;ckb_377#;ckb_380#;ckb_381#;ckb_382#;ckb_383#;ckb_384#;ckb_765#;ckb_767#;ckb_770#;ckb_772#;ckb_773#;ckb_774#;ckb_775#;ckb_776#;ckb_777#;ckb_787#")>  _
        Public Property Setting_no_rda_tag() As String
            Get
                Return CType(Me("Setting_no_rda_tag"),String)
            End Get
            Set
                Me("Setting_no_rda_tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ckb_046#;ckb_264#;ckb_336#;ckb_337#;ckb_338#;ckb_340#;ckb_344#;ckb_345#;ckb_346#;ckb_347#;ckb_377#;ckb_380#;ckb_381#;ckb_382#;ckb_383#;ckb_384#;ckb_765#;ckb_767#;ckb_770#;ckb_772#;ckb_773#;ckb_774#;ckb_775#;ckb_776#;ckb_777#;ckb_787#")>  _
        Public Property Setting_no_rda_tag_default() As String
            Get
                Return CType(Me("Setting_no_rda_tag_default"),String)
            End Get
            Set
                Me("Setting_no_rda_tag_default") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("cbo_046#keep;cbo_264#keep;cbo_33X#keep;cbo_34X#keep;cbo_377#keep;cbo_38X#keep;cbo_HYB#keep")>  _
        Public Property Setting_rda_group() As String
            Get
                Return CType(Me("Setting_rda_group"),String)
            End Get
            Set
                Me("Setting_rda_group") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("cbo_046#keep;cbo_264#keep;cbo_33X#keep;cbo_34X#keep;cbo_377#keep;cbo_38X#keep;cbo_HYB#keep")>  _
        Public Property Setting_rda_group_default() As String
            Get
                Return CType(Me("Setting_rda_group_default"),String)
            End Get
            Set
                Me("Setting_rda_group_default") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property Setting_set_040_rda_value() As String
            Get
                Return CType(Me("Setting_set_040_rda_value"),String)
            End Get
            Set
                Me("Setting_set_040_rda_value") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property Setting_delete_245h_value() As String
            Get
                Return CType(Me("Setting_delete_245h_value"),String)
            End Get
            Set
                Me("Setting_delete_245h_value") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Saw() As String
            Get
                Return CType(Me("Saw"),String)
            End Get
            Set
                Me("Saw") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_First_run() As String
            Get
                Return CType(Me("Setting_First_run"),String)
            End Get
            Set
                Me("Setting_First_run") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Setting_debug() As String
            Get
                Return CType(Me("Setting_debug"),String)
            End Get
            Set
                Me("Setting_debug") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Setting_autoupdate_delayed() As String
            Get
                Return CType(Me("Setting_autoupdate_delayed"),String)
            End Get
            Set
                Me("Setting_autoupdate_delayed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://rda-update.example/")>  _
        Public Property update_server() As String
            Get
                Return CType(Me("update_server"),String)
            End Get
            Set
                Me("update_server") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.RDA.My.MySettings
            Get
                Return Global.RDA.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
