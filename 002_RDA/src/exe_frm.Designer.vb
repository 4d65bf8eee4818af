<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class exe_frm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_file = New System.Windows.Forms.Label()
        Me.tbx_file = New System.Windows.Forms.TextBox()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.btn_process = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.rtb_log = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_file, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbx_file, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_close, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_process, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(534, 79)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lbl_file
        '
        Me.lbl_file.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_file.AutoSize = True
        Me.lbl_file.Location = New System.Drawing.Point(13, 20)
        Me.lbl_file.Name = "lbl_file"
        Me.lbl_file.Size = New System.Drawing.Size(29, 12)
        Me.lbl_file.TabIndex = 3
        Me.lbl_file.Text = "檔名"
        '
        'tbx_file
        '
        Me.tbx_file.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbx_file.Location = New System.Drawing.Point(113, 13)
        Me.tbx_file.Name = "tbx_file"
        Me.tbx_file.ReadOnly = True
        Me.tbx_file.Size = New System.Drawing.Size(328, 22)
        Me.tbx_file.TabIndex = 4
        '
        'btn_close
        '
        Me.btn_close.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_close.Location = New System.Drawing.Point(447, 45)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(72, 23)
        Me.btn_close.TabIndex = 7
        Me.btn_close.Text = "離開&C"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'btn_process
        '
        Me.btn_process.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn_process.Location = New System.Drawing.Point(361, 46)
        Me.btn_process.Name = "btn_process"
        Me.btn_process.Size = New System.Drawing.Size(80, 23)
        Me.btn_process.TabIndex = 6
        Me.btn_process.Text = "執行&P"
        Me.btn_process.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'rtb_log
        '
        Me.rtb_log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_log.Location = New System.Drawing.Point(15, 30)
        Me.rtb_log.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.rtb_log.Name = "rtb_log"
        Me.rtb_log.Size = New System.Drawing.Size(504, 338)
        Me.rtb_log.TabIndex = 13
        Me.rtb_log.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rtb_log)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GroupBox1.Location = New System.Drawing.Point(0, 79)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15)
        Me.GroupBox1.Size = New System.Drawing.Size(534, 383)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "     執行記錄"
        '
        'exe_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 462)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(550, 500)
        Me.MinimumSize = New System.Drawing.Size(550, 500)
        Me.Name = "exe_frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "exe_frm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_process As System.Windows.Forms.Button
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Friend WithEvents lbl_file As System.Windows.Forms.Label
    Friend WithEvents tbx_file As System.Windows.Forms.TextBox
    Friend WithEvents rtb_log As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
