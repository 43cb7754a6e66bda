<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_version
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label_name = New System.Windows.Forms.Label()
        Me.Label_version = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_name
        '
        Me.Label_name.AutoSize = True
        Me.Label_name.Location = New System.Drawing.Point(12, 12)
        Me.Label_name.Name = "Label_name"
        Me.Label_name.Size = New System.Drawing.Size(0, 12)
        Me.Label_name.TabIndex = 0
        '
        'Label_version
        '
        Me.Label_version.AutoSize = True
        Me.Label_version.Location = New System.Drawing.Point(12, 36)
        Me.Label_version.Name = "Label_version"
        Me.Label_version.Size = New System.Drawing.Size(0, 12)
        Me.Label_version.TabIndex = 1
        '
        'Form_version
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 64)
        Me.Controls.Add(Me.Label_version)
        Me.Controls.Add(Me.Label_name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form_version"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_name As Label
    Friend WithEvents Label_version As Label
End Class
