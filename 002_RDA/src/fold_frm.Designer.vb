<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fold_frm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fold_frm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.rdn_folder = New System.Windows.Forms.RadioButton()
        Me.rdn_file = New System.Windows.Forms.RadioButton()
        Me.lbl_file = New System.Windows.Forms.Label()
        Me.tbx_file = New System.Windows.Forms.TextBox()
        Me.btn_瀏覽file = New System.Windows.Forms.Button()
        Me.btn_process = New System.Windows.Forms.Button()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_file, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbx_file, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_瀏覽file, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_process, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_close, 2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.rdn_folder, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rdn_file, 1, 0)
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'rdn_folder
        '
        Me.rdn_folder.Checked = True
        Me.rdn_folder.ForeColor = System.Drawing.Color.SaddleBrown
        resources.ApplyResources(Me.rdn_folder, "rdn_folder")
        Me.rdn_folder.Name = "rdn_folder"
        Me.rdn_folder.TabStop = True
        Me.rdn_folder.UseVisualStyleBackColor = True
        '
        'rdn_file
        '
        Me.rdn_file.ForeColor = System.Drawing.Color.SaddleBrown
        resources.ApplyResources(Me.rdn_file, "rdn_file")
        Me.rdn_file.Name = "rdn_file"
        Me.rdn_file.UseVisualStyleBackColor = True
        '
        'lbl_file
        '
        resources.ApplyResources(Me.lbl_file, "lbl_file")
        Me.lbl_file.Name = "lbl_file"
        '
        'tbx_file
        '
        resources.ApplyResources(Me.tbx_file, "tbx_file")
        Me.tbx_file.Name = "tbx_file"
        Me.tbx_file.ReadOnly = True
        '
        'btn_瀏覽file
        '
        resources.ApplyResources(Me.btn_瀏覽file, "btn_瀏覽file")
        Me.btn_瀏覽file.Name = "btn_瀏覽file"
        Me.btn_瀏覽file.UseVisualStyleBackColor = True
        '
        'btn_process
        '
        resources.ApplyResources(Me.btn_process, "btn_process")
        Me.btn_process.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_process.Name = "btn_process"
        Me.btn_process.UseVisualStyleBackColor = True
        '
        'btn_close
        '
        Me.btn_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_close, "btn_close")
        Me.btn_close.Name = "btn_close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'fold_frm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "fold_frm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbx_file As System.Windows.Forms.TextBox
    Friend WithEvents btn_瀏覽file As System.Windows.Forms.Button
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Friend WithEvents lbl_file As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rdn_folder As System.Windows.Forms.RadioButton
    Friend WithEvents rdn_file As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_process As System.Windows.Forms.Button
End Class
