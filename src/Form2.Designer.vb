<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column_select = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column_Close = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column_H = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_V = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label_JH = New System.Windows.Forms.Label()
        Me.Label_KH = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label_JL = New System.Windows.Forms.Label()
        Me.Label_KL = New System.Windows.Forms.Label()
        Me.TextBox_kanryoFlag = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox_popup = New System.Windows.Forms.TextBox()
        Me.TextBox_kanryouFlag2 = New System.Windows.Forms.TextBox()
        Me.TextBox_naiyou = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_select, Me.Column_Close, Me.Column_H, Me.Column_V, Me.Column_item})
        Me.DataGridView1.Location = New System.Drawing.Point(54, 307)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(661, 77)
        Me.DataGridView1.TabIndex = 2
        Me.DataGridView1.Visible = False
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
        Me.Column_H.HeaderText = "座標(X)"
        Me.Column_H.Name = "Column_H"
        '
        'Column_V
        '
        Me.Column_V.HeaderText = "座標(Y)"
        Me.Column_V.Name = "Column_V"
        '
        'Column_item
        '
        Me.Column_item.HeaderText = "内容"
        Me.Column_item.Name = "Column_item"
        Me.Column_item.Width = 300
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(31, 164)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 19)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(138, 164)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 19)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(31, 190)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 19)
        Me.TextBox3.TabIndex = 5
        Me.TextBox3.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(138, 189)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 19)
        Me.TextBox4.TabIndex = 6
        Me.TextBox4.Visible = False
        '
        'Label_JH
        '
        Me.Label_JH.AutoSize = True
        Me.Label_JH.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_JH.Location = New System.Drawing.Point(409, 34)
        Me.Label_JH.Name = "Label_JH"
        Me.Label_JH.Size = New System.Drawing.Size(77, 16)
        Me.Label_JH.TabIndex = 7
        Me.Label_JH.Text = "重要度 高"
        '
        'Label_KH
        '
        Me.Label_KH.AutoSize = True
        Me.Label_KH.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_KH.Location = New System.Drawing.Point(695, 281)
        Me.Label_KH.Name = "Label_KH"
        Me.Label_KH.Size = New System.Drawing.Size(77, 16)
        Me.Label_KH.TabIndex = 8
        Me.Label_KH.Text = "緊急度 高"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(400, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(3, 530)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(10, 300)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(760, 3)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'Label_JL
        '
        Me.Label_JL.AutoSize = True
        Me.Label_JL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_JL.Location = New System.Drawing.Point(409, 530)
        Me.Label_JL.Name = "Label_JL"
        Me.Label_JL.Size = New System.Drawing.Size(77, 16)
        Me.Label_JL.TabIndex = 13
        Me.Label_JL.Text = "重要度 低"
        '
        'Label_KL
        '
        Me.Label_KL.AutoSize = True
        Me.Label_KL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_KL.Location = New System.Drawing.Point(12, 281)
        Me.Label_KL.Name = "Label_KL"
        Me.Label_KL.Size = New System.Drawing.Size(77, 16)
        Me.Label_KL.TabIndex = 14
        Me.Label_KL.Text = "緊急度 低"
        '
        'TextBox_kanryoFlag
        '
        Me.TextBox_kanryoFlag.Location = New System.Drawing.Point(31, 425)
        Me.TextBox_kanryoFlag.Name = "TextBox_kanryoFlag"
        Me.TextBox_kanryoFlag.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_kanryoFlag.TabIndex = 15
        Me.TextBox_kanryoFlag.Visible = False
        '
        'TextBox_popup
        '
        Me.TextBox_popup.Location = New System.Drawing.Point(31, 451)
        Me.TextBox_popup.Name = "TextBox_popup"
        Me.TextBox_popup.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_popup.TabIndex = 16
        Me.TextBox_popup.Visible = False
        '
        'TextBox_kanryouFlag2
        '
        Me.TextBox_kanryouFlag2.Location = New System.Drawing.Point(31, 477)
        Me.TextBox_kanryouFlag2.Name = "TextBox_kanryouFlag2"
        Me.TextBox_kanryouFlag2.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_kanryouFlag2.TabIndex = 17
        Me.TextBox_kanryouFlag2.Visible = False
        '
        'TextBox_naiyou
        '
        Me.TextBox_naiyou.Location = New System.Drawing.Point(31, 503)
        Me.TextBox_naiyou.Name = "TextBox_naiyou"
        Me.TextBox_naiyou.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_naiyou.TabIndex = 18
        Me.TextBox_naiyou.Visible = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.TextBox_naiyou)
        Me.Controls.Add(Me.TextBox_kanryouFlag2)
        Me.Controls.Add(Me.TextBox_popup)
        Me.Controls.Add(Me.TextBox_kanryoFlag)
        Me.Controls.Add(Me.Label_KL)
        Me.Controls.Add(Me.Label_JL)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label_JH)
        Me.Controls.Add(Me.Label_KH)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.Text = "タ・マ表示"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label_JH As Label
    Friend WithEvents Label_KH As Label
    Friend WithEvents Column_select As DataGridViewCheckBoxColumn
    Friend WithEvents Column_Close As DataGridViewCheckBoxColumn
    Friend WithEvents Column_H As DataGridViewTextBoxColumn
    Friend WithEvents Column_V As DataGridViewTextBoxColumn
    Friend WithEvents Column_item As DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label_JL As Label
    Friend WithEvents Label_KL As Label
    Friend WithEvents TextBox_kanryoFlag As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TextBox_popup As TextBox
    Friend WithEvents TextBox_kanryouFlag2 As TextBox
    Friend WithEvents TextBox_naiyou As TextBox
End Class
