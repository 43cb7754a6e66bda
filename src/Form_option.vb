''' <summary>
''' On close, the ticked state reaches the owning Form1's popup box as "1" or "0", so the dialog
''' must be shown with a Form1 owner.
''' </summary>
Public Class Form_option
    ' 閉じるときにポップアップ設定をForm1のTextBox_popupへ返す
    Private Sub Form_option_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If CheckBox1.Checked = True Then
            CType(Owner, Form1).TextBox_popup.Text = 1
        Else
            CType(Owner, Form1).TextBox_popup.Text = 0
        End If
    End Sub
End Class
