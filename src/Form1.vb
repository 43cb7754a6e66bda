' Edits a task list in DataGridView1 and keeps it as a tab-separated UTF-8 text file whose first
' line holds the column header texts. Load reads two settings lines from the config file, and
' Closing writes them back in the same order. Opening and saving go through fileRead and
' fileWrite, and currentDirFileName remembers the last opened file for overwrite saves. Several
' handlers first move the current cell to commit any pending edit. They then find the last data
' row from AllowUserToAddRows, which the row validation handler toggles to cap the grid at dataMax
' rows. Button_form2 fills missing values in columns 2 and 3, then copies every row into a Form2
' dialog.
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Public Class Form1
    ''' <summary>
    ''' Row cap, checked against RowCount in the validation handler; reaching it turns off the
    ''' new-row placeholder.
    ''' </summary>
    Dim dataMax As Integer = 100

    ''' <summary>
    ''' Relative path, resolved against the working directory. It holds two lines: the
    ''' completion-display flag (1 or 0) and the popup value. Load reads them and Closing rewrites
    ''' them.
    ''' </summary>
    Dim inifile As String = Path.Combine("ini", "tama.cfg")
    Dim filesFolder As String = "files"

    Dim currentDir As String
    ''' <summary>
    ''' Set only by fileRead, so Save As does not change it. Overwrite saves and Save and close go
    ''' to the last opened file, or show the save dialog when nothing was opened.
    ''' </summary>
    Dim currentDirFileName As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Captured once, so the dialogs' start folders are based on the startup directory.
        currentDir = Environment.CurrentDirectory
        currentDirFileName = ""
        DataGridView1.Rows.Clear()

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        ' Without the config file the application ends at once through End.
        If File.Exists(inifile) Then
            Dim sr As New StreamReader(inifile)

            Dim kanryouHyouji As Integer = sr.ReadLine()
            Dim popupTime As Integer = sr.ReadLine()
            sr.Close()

            ' Any value other than 1 leaves the box unchecked.
            If kanryouHyouji = 1 Then
                CheckBox_kanryouHyouji.Checked = True
            Else
                CheckBox_kanryouHyouji.Checked = False
            End If
            TextBox_popup.Text = popupTime
        Else
            MsgBox("初期設定ファイルがありません。" & vbCrLf & "終了します。", MsgBoxStyle.OkOnly, "エラー")
            End
        End If
    End Sub

    '開く
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Dim ofd As New OpenFileDialog

        ofd.FileName = "*.txt"
        ofd.InitialDirectory = currentDir & "\" & filesFolder
        ofd.Filter = "TXTファイル（タブ区切り）(*.TXT)|*.txt|すべてのファイル(*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "開くファイルを選択してください"

        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fileRead(ofd.FileName)
        End If
    End Sub

    Sub fileRead(dirfileName As String)
        DataGridView1.Rows.Clear()
        'TextFieldParserオブジェクトを作成する
        Dim tfp As New Microsoft.VisualBasic.FileIO.TextFieldParser(dirfileName)
        'フィールドが区切り文字で区切られているとする
        tfp.TextFieldType = FileIO.FieldType.Delimited
        '区切り文字をタブとする
        tfp.SetDelimiters(vbTab)
        Dim i As Integer = 0
        Dim j As Integer = 0
        '現在の行上の全フィールドを読み込む
        While Not tfp.EndOfData

            ' Rows.Add inserts before the new-row placeholder when one is shown, so row index i
            ' matches the line just read.
            DataGridView1.Rows.Add()

            Dim fields As String() = tfp.ReadFields()
            Dim field As String
            For Each field In fields
                ' Fields beyond the grid's column count are dropped, and a short line leaves its
                ' trailing cells empty.
                If j < DataGridView1.ColumnCount Then DataGridView1.Item(j, i).Value = field

                j += 1
            Next

            j = 0
            i += 1
        End While
        'TextFieldParserを閉じる
        tfp.Close()

        ' The first line of a file is the header row that fileWrite writes, so row 0 holds column
        ' titles and is dropped here, after all lines are read. An empty file has no header row.
        If i > 0 Then DataGridView1.Rows.RemoveAt(0)
        currentDirFileName = dirfileName
    End Sub

    Sub fileWrite(dirfileName As String)
        ' Moving the current cell away and back ends edit mode and commits the value being typed,
        ' so the last edit is saved. This needs row 0 and at least two columns.
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)

        Dim cnt As Integer
        Dim sw As New StreamWriter(dirfileName, False, System.Text.Encoding.UTF8)
        Dim s1 As String = ""
        Dim s2 As String
        For j = 0 To DataGridView1.ColumnCount - 1
            If j = DataGridView1.ColumnCount - 1 Then
                s1 = s1 & DataGridView1.Columns(j).HeaderText
            Else
                s1 = s1 & DataGridView1.Columns(j).HeaderText & vbTab
            End If

        Next
        ' Header line goes first; fileRead drops it again on reload.
        sw.WriteLine(s1)

        '↓最終行の有無で変わる
        If Not DataGridView1.AllowUserToAddRows Then
            cnt = 1
        Else
            cnt = 2
        End If
        For i = 0 To DataGridView1.RowCount - cnt
            s1 = ""

            For j = 0 To DataGridView1.ColumnCount - 1
                '空白のチェックはFalseがデフォルトになる為
                If DataGridView1.Item(j, i).Value = Nothing Then
                    If TypeOf (DataGridView1.Columns(j)) Is DataGridViewCheckBoxColumn Then
                        s2 = "False"
                    Else
                        s2 = ""
                    End If
                Else
                    s2 = DataGridView1.Item(j, i).Value
                End If

                If j = DataGridView1.ColumnCount - 1 Then
                    s1 = s1 & s2
                Else
                    s1 = s1 & s2 & vbTab
                End If
            Next
            sw.WriteLine(s1)
        Next
        sw.Close()
        sw.Dispose()
    End Sub

    Function fileRenameWrite() As Boolean
        Dim sfd As New SaveFileDialog
        sfd.FileName = "tasklist.txt"
        sfd.InitialDirectory = currentDir & "\" & filesFolder
        sfd.Filter = "TXTファイル（タブ区切り）(*.TXT)|*.txt|すべてのファイル(*.*)|*.*"
        sfd.FilterIndex = 1
        sfd.Title = "名前を付けて保存"

        ' Returns False on cancel, so Button_saveClose can keep the form open.
        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            fileWrite(sfd.FileName)
            Return True
        End If
        Return False
    End Function

    Private Sub replaceSaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles replaceSaveToolStripMenuItem.Click
        If currentDirFileName = "" Then
            fileRenameWrite()
        Else
            fileWrite(currentDirFileName)
        End If
    End Sub

    Private Sub renameSaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles renameSaveToolStripMenuItem.Click
        fileRenameWrite()
    End Sub

    Private Sub optionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles optionToolStripMenuItem.Click
        Dim optionForm As New Form_option

        ' The option dialog's box starts checked only when the popup text equals 1.
        If TextBox_popup.Text = 1 Then
            optionForm.CheckBox1.Checked = True
        Else
            optionForm.CheckBox1.Checked = False
        End If

        optionForm.ShowDialog(Me)
        optionForm.Dispose()

    End Sub

    Private Sub closeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles closeToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub VersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersionToolStripMenuItem.Click
        Dim form_config_version As New Form_version

        form_config_version.ShowDialog(Me)
        form_config_version.Dispose()
    End Sub

    'タスク管理ツールのマトリクス表示画面-------------------------------------
    Private Sub Button_saveClose_Click(sender As Object, e As EventArgs) Handles Button_saveClose.Click
        If currentDirFileName = "" Then
            ' A cancelled save dialog leaves the form open with nothing written.
            If Not fileRenameWrite() Then Exit Sub
        Else
            fileWrite(currentDirFileName)
        End If
        Me.Close()
    End Sub

    Private Sub Button_close_Click(sender As Object, e As EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub

    'タスク管理ツールのマトリクス表示画面
    Private Sub Button_del_Click(sender As Object, e As EventArgs) Handles Button_del.Click
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)

        '↓最終行の有無で変わる
        Dim cnt As Integer
        If Not DataGridView1.AllowUserToAddRows Then
            cnt = 1
        Else
            cnt = 2
        End If

        Dim ii As Integer = DataGridView1.RowCount - cnt
        ' Walks from the last data row up to row 0, so removing a row never shifts rows not yet
        ' visited; with ii = 2, rows 2, 1, 0 are checked in that order. A row is removed when its
        ' column 0 value is true.
        For i = 0 To ii
            If DataGridView1.Item(0, ii - i).Value Then
                DataGridView1.Rows.RemoveAt(ii - i)
            End If
        Next
    End Sub

    Private Sub Button_kanryoudel_Click(sender As Object, e As EventArgs) Handles Button_kanryoudel.Click
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)

        '↓最終行の有無で変わる
        Dim cnt As Integer
        If Not DataGridView1.AllowUserToAddRows Then
            cnt = 1
        Else
            cnt = 2
        End If

        Dim ii As Integer = DataGridView1.RowCount - cnt
        For i = 0 To ii
            ' Same reverse walk as Button_del, but keyed on column 1.
            If DataGridView1.Item(1, ii - i).Value Then
                DataGridView1.Rows.RemoveAt(ii - i)
            End If
        Next
    End Sub

    Private Sub Button_form2_Click(sender As Object, e As EventArgs) Handles Button_form2.Click
        Dim matrixForm As New Form2

        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)

        If CheckBox_kanryouHyouji.Checked = True Then
            ' Form2 gets the completion-display flag as "1" or "0" and the popup text unchanged.
            matrixForm.TextBox_kanryoFlag.Text = 1
        Else
            matrixForm.TextBox_kanryoFlag.Text = 0
        End If
        matrixForm.TextBox_popup.Text = TextBox_popup.Text


        '↓最終行の有無で変わる
        Dim cnt As Integer
        If Not DataGridView1.AllowUserToAddRows Then
            cnt = 1
        Else
            cnt = 2
        End If

        Dim xx As Integer = 0
        Dim yy As Integer = 0
        For i = 0 To DataGridView1.RowCount - cnt
            ' A column 2 value counts only when it is numeric, above 0 and at most 10000;
            ' otherwise it gets the next counter value: 0, 40, 80 and so on. Column 3 uses its own
            ' counter. A stored 0 fails the test, so it is reassigned on every click. If rows 0
            ' and 2 lack values, they get 0 and 40.
            If Not (IsNumeric(DataGridView1.Item(2, i).Value) AndAlso (DataGridView1.Item(2, i).Value > 0 And DataGridView1.Item(2, i).Value <= 10000)) Then
                DataGridView1.Item(2, i).Value = xx
                xx += 40
            End If
            If Not (IsNumeric(DataGridView1.Item(3, i).Value) AndAlso (DataGridView1.Item(3, i).Value > 0 And DataGridView1.Item(3, i).Value <= 10000)) Then
                DataGridView1.Item(3, i).Value = yy
                yy += 40
            End If
        Next

        ' Rows are copied by index after the fill, so Form2 sees the filled values, with one Form2
        ' row added per data row.
        For i = 0 To DataGridView1.RowCount - cnt
            matrixForm.DataGridView1.Rows.Add()
            For j = 0 To DataGridView1.ColumnCount - 1
                matrixForm.DataGridView1.Item(j, i).Value = DataGridView1.Item(j, i).Value
            Next
        Next

        matrixForm.ShowDialog(Me)
        matrixForm.Dispose()
    End Sub

    'datagrid edit-------------------------------------------------
    ' Mono's DataGridView never raises RowValidating, so CellValidating applies the same limit.
    Private Sub dataGridView1_RowValidating( _
    sender As Object, _
    e As CancelEventArgs) Handles DataGridView1.RowValidating, DataGridView1.CellValidating

        ' RowCount includes the placeholder row. Above dataMax the edit is cancelled and adding is
        ' turned off, exactly dataMax changes nothing, and below it adding is turned back on.
        If DataGridView1.RowCount > dataMax Then
            e.Cancel = True
            DataGridView1.AllowUserToAddRows = False
        Else
            If DataGridView1.RowCount = dataMax Then
            ElseIf DataGridView1.RowCount < dataMax Then
                e.Cancel = False
                DataGridView1.AllowUserToAddRows = True
            End If

        End If
    End Sub

    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Overwrites the config file each time the form closes, writing the two lines in the order
        ' Form1_Load reads them.
        Dim sw As New StreamWriter(inifile)

        Dim kanryouHyouji As Integer
        If CheckBox_kanryouHyouji.Checked = True Then
            kanryouHyouji = 1
        Else
            kanryouHyouji = 0
        End If
        ' The popup text is converted to Integer before being written.
        Dim popupTime As Integer = TextBox_popup.Text

        sw.WriteLine(kanryouHyouji)
        sw.WriteLine(popupTime)
        sw.Close()
    End Sub


End Class
