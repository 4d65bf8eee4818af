<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class use_file_frm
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
        Me.dgv_file = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.btn_view = New System.Windows.Forms.Button()
        Me.col_file = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.col_file_path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv_file, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_file
        '
        Me.dgv_file.AllowUserToAddRows = False
        Me.dgv_file.AllowUserToDeleteRows = False
        Me.dgv_file.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_file.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_file, Me.col_file_path})
        Me.dgv_file.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_file.Location = New System.Drawing.Point(3, 3)
        Me.dgv_file.Name = "dgv_file"
        Me.dgv_file.ReadOnly = True
        Me.dgv_file.RowTemplate.Height = 24
        Me.dgv_file.Size = New System.Drawing.Size(378, 222)
        Me.dgv_file.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgv_file, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 87.0229!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.9771!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(384, 262)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_close)
        Me.Panel1.Controls.Add(Me.btn_view)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 231)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(378, 28)
        Me.Panel1.TabIndex = 1
        '
        'btn_close
        '
        Me.btn_close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_close.Location = New System.Drawing.Point(294, 5)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.TabIndex = 1
        Me.btn_close.Text = "離開"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'btn_view
        '
        Me.btn_view.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_view.Location = New System.Drawing.Point(213, 5)
        Me.btn_view.Name = "btn_view"
        Me.btn_view.Size = New System.Drawing.Size(75, 23)
        Me.btn_view.TabIndex = 0
        Me.btn_view.Text = "查看"
        Me.btn_view.UseVisualStyleBackColor = True
        '
        'col_file
        '
        Me.col_file.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.col_file.DataPropertyName = "FILE"
        Me.col_file.HeaderText = "檔案名稱"
        Me.col_file.Name = "col_file"
        Me.col_file.ReadOnly = True
        Me.col_file.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'col_file_path
        '
        Me.col_file_path.DataPropertyName = "PATH"
        Me.col_file_path.HeaderText = "檔案路徑"
        Me.col_file_path.Name = "col_file_path"
        Me.col_file_path.ReadOnly = True
        '
        'use_file_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 262)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Location = New System.Drawing.Point(400, 300)
        Me.MaximumSize = New System.Drawing.Size(400, 300)
        Me.Name = "use_file_frm"
        Me.Text = "來源書目格式驗證-目錄"
        CType(Me.dgv_file, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv_file As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents btn_view As System.Windows.Forms.Button
    Friend WithEvents col_file As DataGridViewButtonColumn
    Friend WithEvents col_file_path As DataGridViewTextBoxColumn
End Class
