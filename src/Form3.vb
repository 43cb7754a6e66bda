''' <summary>
''' When the dialog closes, it hands its checkbox to the owning Form2 as "1" or "0", together with
''' its text; Owner must be a Form2, or the cast fails.
''' </summary>
Public Class Form3
    ' 閉じるときに完了状態と内容をForm2の隠しテキストボックスへ返す
    Private Sub Form3_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If CheckBox1.Checked = True Then
            CType(Owner, Form2).TextBox_kanryouFlag2.Text = 1
        Else
            CType(Owner, Form2).TextBox_kanryouFlag2.Text = 0
        End If
        CType(Owner, Form2).TextBox_naiyou.Text = TextBox1.Text
    End Sub
End Class
