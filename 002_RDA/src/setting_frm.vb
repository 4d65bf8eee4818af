' Declares the controls of a Windows Forms settings window and how the form and its designer
' component container are built and torn down. The constructor calls InitializeComponent, which
' creates and lays out the check boxes, combo boxes, text boxes, labels, table layout panels,
' group boxes and rich text boxes declared below. Until that call runs, every one of those fields
' is Nothing. Dispose releases the component container before handing off to the base Form. A
' Boolean flag and a Regex/Match pair sit beside the controls as form-wide state.
Imports Aleph.Common
Imports System.Text.RegularExpressions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class setting_frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to be the first step, because any code that touches a control field
    ''' before it runs would hit Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the component container throws,
        ' so the base Form still frees its own resources.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True). The
            ' Nothing check covers a form whose designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal comes last, after the form's own component container has been
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses receive this control's events.
    ''' Assigning a different control to the field moves those handlers to the new instance
    ''' automatically.
    ''' </summary>
    Friend WithEvents ckb_344 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_347 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_380 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_345 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_346 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_377 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_337 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_340 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_338 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_336 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_264 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ckb_046 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_787 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TableLayoutPanel places each child in a row and column cell, so moving a control means
    ''' changing its cell as well as its Controls membership.
    ''' </summary>
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbo_input_code As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbo_377 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_34X As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_33X As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_264 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_046 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbo_38X As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_HYB As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbo_ldr_06 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cbo_FIX_PARA_KEY As System.Windows.Forms.ComboBox
    Friend WithEvents cbk_fix As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txt_tag_HYB As System.Windows.Forms.TextBox
    Friend WithEvents txt_point_HYB As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txt_data_HYB As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cbo_output_record As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ckb_HYB As System.Windows.Forms.CheckBox
    Friend WithEvents txt_subcode_HYB As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rtb_log As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox6 As System.Windows.Forms.RichTextBox
    Friend WithEvents cbo_FIX_PARA_VALUE As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ckb_040e_rda As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents ckb_245h_del As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' As a Boolean field, it starts as False when the form is constructed and keeps its value for
    ''' the form's whole lifetime.
    ''' </summary>
    Private first As Boolean

    ''' <summary>
    ''' regex and match are instance fields rather than locals, so a pattern or Match set in one
    ''' method stays visible to every other method of the form until it is reassigned. Both start as
    ''' Nothing.
    ''' </summary>
    Dim regex As Regex
    Dim match As Match

End Class
