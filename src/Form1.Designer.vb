<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.fileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.replaceSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.renameSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.optionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.closeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column_select = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column_Close = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column_H = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_V = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_form2 = New System.Windows.Forms.Button()
        Me.Button_close = New System.Windows.Forms.Button()
        Me.Button_del = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_saveClose = New System.Windows.Forms.Button()
        Me.Button_kanryoudel = New System.Windows.Forms.Button()
        Me.CheckBox_kanryouHyouji = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_popup = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileToolStripMenuItem, Me.helpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(671, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'fileToolStripMenuItem
        '
        Me.fileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.replaceSaveToolStripMenuItem, Me.renameSaveToolStripMenuItem, Me.optionToolStripMenuItem, Me.closeToolStripMenuItem})
        Me.fileToolStripMenuItem.Name = "fileToolStripMenuItem"
        Me.fileToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.fileToolStripMenuItem.Text = "ファイル"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.OpenToolStripMenuItem.Text = "開く"
        '
        'replaceSaveToolStripMenuItem
        '
        Me.replaceSaveToolStripMenuItem.Name = "replaceSaveToolStripMenuItem"
        Me.replaceSaveToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.replaceSaveToolStripMenuItem.Text = "上書き保存"
        '
        'renameSaveToolStripMenuItem
        '
        Me.renameSaveToolStripMenuItem.Name = "renameSaveToolStripMenuItem"
        Me.renameSaveToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.renameSaveToolStripMenuItem.Text = "名前を付けて保存"
        '
        'optionToolStripMenuItem
        '
        Me.optionToolStripMenuItem.Name = "optionToolStripMenuItem"
        Me.optionToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.optionToolStripMenuItem.Text = "オプション"
        '
        'closeToolStripMenuItem
        '
        Me.closeToolStripMenuItem.Name = "closeToolStripMenuItem"
        Me.closeToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.closeToolStripMenuItem.Text = "終了"
        '
        'helpToolStripMenuItem
        '
        Me.helpToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.helpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersionToolStripMenuItem})
        Me.helpToolStripMenuItem.Name = "helpToolStripMenuItem"
        Me.helpToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.helpToolStripMenuItem.Text = "ヘルプ"
        '
        'VersionToolStripMenuItem
        '
        Me.VersionToolStripMenuItem.Name = "VersionToolStripMenuItem"
        Me.VersionToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.VersionToolStripMenuItem.Text = "バージョン"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_select, Me.Column_Close, Me.Column_H, Me.Column_V, Me.Column_item})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 70)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(645, 389)
        Me.DataGridView1.TabIndex = 1
        '
        'Column_select
        '
        Me.Column_select.HeaderText = "選択"
        Me.Column_select.Name = "Column_select"
        Me.Column_select.Width = 50
        '
        'Column_Close
        '
        Me.Column_Close.HeaderText = "完了"
        Me.Column_Close.Name = "Column_Close"
        Me.Column_Close.Width = 50
        '
        'Column_H
        '
        Me.Column_H.HeaderText = "緊急度"
        Me.Column_H.Name = "Column_H"
        '
        'Column_V
        '
        Me.Column_V.HeaderText = "重要度"
        Me.Column_V.Name = "Column_V"
        '
        'Column_item
        '
        Me.Column_item.HeaderText = "内容"
        Me.Column_item.Name = "Column_item"
        Me.Column_item.Width = 300
        '
        'Button_form2
        '
        Me.Button_form2.Location = New System.Drawing.Point(22, 18)
        Me.Button_form2.Name = "Button_form2"
        Me.Button_form2.Size = New System.Drawing.Size(89, 32)
        Me.Button_form2.TabIndex = 2
        Me.Button_form2.Text = "表示"
        Me.Button_form2.UseVisualStyleBackColor = True
        '
        'Button_close
        '
        Me.Button_close.Location = New System.Drawing.Point(590, 494)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(64, 32)
        Me.Button_close.TabIndex = 3
        Me.Button_close.Text = "終了"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(44, 490)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(55, 40)
        Me.Button_del.TabIndex = 5
        Me.Button_del.Text = "選択を削除"
        Me.Button_del.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "タスクの追加・削除は、この画面で行ってください。"
        '
        'Button_saveClose
        '
        Me.Button_saveClose.Location = New System.Drawing.Point(482, 494)
        Me.Button_saveClose.Name = "Button_saveClose"
        Me.Button_saveClose.Size = New System.Drawing.Size(102, 32)
        Me.Button_saveClose.TabIndex = 7
        Me.Button_saveClose.Text = "保存して終了"
        Me.Button_saveClose.UseVisualStyleBackColor = True
        '
        'Button_kanryoudel
        '
        Me.Button_kanryoudel.Location = New System.Drawing.Point(104, 490)
        Me.Button_kanryoudel.Name = "Button_kanryoudel"
        Me.Button_kanryoudel.Size = New System.Drawing.Size(56, 40)
        Me.Button_kanryoudel.TabIndex = 9
        Me.Button_kanryoudel.Text = "完了を削除"
        Me.Button_kanryoudel.UseVisualStyleBackColor = True
        '
        'CheckBox_kanryouHyouji
        '
        Me.CheckBox_kanryouHyouji.AutoSize = True
        Me.CheckBox_kanryouHyouji.Location = New System.Drawing.Point(130, 27)
        Me.CheckBox_kanryouHyouji.Name = "CheckBox_kanryouHyouji"
        Me.CheckBox_kanryouHyouji.Size = New System.Drawing.Size(100, 16)
        Me.CheckBox_kanryouHyouji.TabIndex = 10
        Me.CheckBox_kanryouHyouji.Text = "完了も表示する"
        Me.CheckBox_kanryouHyouji.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_kanryouHyouji)
        Me.GroupBox1.Controls.Add(Me.Button_form2)
        Me.GroupBox1.Location = New System.Drawing.Point(207, 476)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 62)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "マトリクス表示"
        '
        'TextBox_popup
        '
        Me.TextBox_popup.Location = New System.Drawing.Point(326, 33)
        Me.TextBox_popup.Name = "TextBox_popup"
        Me.TextBox_popup.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_popup.TabIndex = 12
        Me.TextBox_popup.Text = "1"
        Me.TextBox_popup.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 550)
        Me.Controls.Add(Me.TextBox_popup)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_kanryoudel)
        Me.Controls.Add(Me.Button_saveClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_del)
        Me.Controls.Add(Me.Button_close)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "タ・マ表示"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents fileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents optionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents closeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents helpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button_form2 As Button
    Friend WithEvents Button_close As Button
    Friend WithEvents Button_del As Button
    Friend WithEvents replaceSaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents renameSaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_saveClose As Button
    Friend WithEvents Column_select As DataGridViewCheckBoxColumn
    Friend WithEvents Column_Close As DataGridViewCheckBoxColumn
    Friend WithEvents Column_H As DataGridViewTextBoxColumn
    Friend WithEvents Column_V As DataGridViewTextBoxColumn
    Friend WithEvents Column_item As DataGridViewTextBoxColumn
    Friend WithEvents Button_kanryoudel As Button
    Friend WithEvents CheckBox_kanryouHyouji As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox_popup As TextBox
End Class
