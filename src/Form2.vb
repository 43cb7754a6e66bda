''' <summary>
''' Builds one read-only, draggable TextBox for each data row of DataGridView1 and places it on a
''' scaled plane, where column 2 holds X and column 3 holds Y in the range 0 to 10000, with Y
''' counted upward from the bottom. Form2_Load creates and places the boxes, and itemReplace moves
''' them and stretches the two axis pictures after each resize. Dragging writes new scaled
''' coordinates back into the grid, and a double-click edits the row's done flag (column 1) and text
''' (column 4) through Form3. Every conversion uses the form's size at the moment of the call. On
''' closing, the grid is copied cell by cell into the owner's grid, so Owner must be a Form1.
''' </summary>
Public Class Form2
    Dim dataMax As Integer = 100

    Dim itemTextBoxs() As TextBox   'テキストボックス
    ''' <summary>
    ''' Stores the mouse offset inside the box from MouseDown, so a drag keeps the grab point under
    ''' the cursor instead of snapping the box's corner to it.
    ''' </summary>
    Dim TextBoxNewSize As Size     '移動先座標を超えた座標（TextBox分ずれた）を格納

    '座標変換用（0-1）
    Dim HiritsuX As Single = 0.8
    ''' <summary>
    ''' Sets what share of the form's width and height maps to the full 0 to 10000 range: a form 800
    ''' wide gives 640 pixels for X.
    ''' </summary>
    Dim HiritsuY As Single = 0.9

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Kosuu As Integer

        Dim mag_x As Integer    'x座標（確定座標）
        Dim mag_y As Integer    'y座標（確定座標）
        Dim item_x As Long      'x座標内容
        Dim item_y As Long      'y座標内容

        ' Kosuu is subtracted from RowCount because, when adding rows is allowed, the last grid
        ' row is the empty new row.
        If Not DataGridView1.AllowUserToAddRows Then        'DataGridViewデバッグ
            Kosuu = 1
        Else
            Kosuu = 2
        End If

        ' Array upper bound is RowCount - Kosuu. With RowCount 5 this gives 4 boxes for rows 0 to
        ' 3, so the last grid row, the new row, gets no box unless adding rows is off.
        ReDim itemTextBoxs(DataGridView1.RowCount - Kosuu)      'デバッグ中の空白行分減算

        Me.SuspendLayout()
        For cnt = 0 To itemTextBoxs.Length - 1
            itemTextBoxs(cnt) = New TextBox
            ' The index in the name is the only link from a box back to its grid row: handlers
            ' read it with Substring(7), the length of "TextBox".
            itemTextBoxs(cnt).Name = "TextBox" + cnt.ToString   'テキストボックス個別命名
            itemTextBoxs(cnt).ReadOnly = True
            ' Completed rows are light blue and are shown only when TextBox_kanryoFlag holds 1,
            ' while incomplete boxes keep the default visibility.
            If DataGridView1.Rows(cnt).Cells(1).Value Then              '完了時に色変更
                itemTextBoxs(cnt).BackColor = Color.LightBlue           '完了の色
                If (TextBox_kanryoFlag.Text = 1) Then
                    itemTextBoxs(cnt).Visible = True                    '完了を表示する場合
                Else
                    itemTextBoxs(cnt).Visible = False                   '完了を消す場合
                End If
            Else
                itemTextBoxs(cnt).BackColor = Color.LightYellow         '未完了の色
            End If
            itemTextBoxs(cnt).Size = New Size(220, 19)               '個別サイズ設定（幅,高さ）
            AddHandler itemTextBoxs(cnt).MouseDown, AddressOf itemTextBoxs_MouseDown
            AddHandler itemTextBoxs(cnt).MouseMove, AddressOf itemTextBoxs_MouseMove
            AddHandler itemTextBoxs(cnt).DoubleClick, AddressOf itemTextBoxs_DoubleClick
        Next

        If Not DataGridView1.AllowUserToAddRows Then        'DataGridViewデバッグ
            Kosuu = 1
        Else
            Kosuu = 2
        End If

        For cnt = 0 To DataGridView1.RowCount - Kosuu
            itemTextBoxs(cnt).Text = DataGridView1.Rows(cnt).Cells(4).Value
            ' Column 2 holds the scaled X and column 3 the scaled Y.
            item_x = DataGridView1.Rows(cnt).Cells(2).Value         'X座標取得
            mag_x = HenkanIxtoX(item_x)                             'X座標変換（item -> 確定座標）
            item_y = DataGridView1.Rows(cnt).Cells(3).Value         'Y座標取得
            mag_y = HenkanIytoY(item_y)                             'Y座標変換（item -> 確定座標）
            itemTextBoxs(cnt).Location = New Point(mag_x, mag_y)    '座標代入
            itemTextBoxs(cnt).Font = New Font("MS UI Gothic", 12)
        Next

        ' All boxes are added in one call while layout is suspended, and itemReplace can only run
        ' once the array exists.
        Me.Controls.AddRange(itemTextBoxs)
        Me.ResumeLayout(False)

    End Sub


    'バージョン変更対応
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' &H5 is WM_SIZE; WParam 0 is restored and 2 is maximized, so a minimize (1) does not
        ' trigger a relayout.
        If m.Msg = &H5 Then                             'Formサイズ変更処理
            Select Case m.WParam.ToInt32()
                Case 0
                    itemReplace()
                Case 2                                  '全体表示
                    itemReplace()                       'Formサイズ変更処理
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    ' Mono does not pass WM_SIZE to WndProc, so its Resize event starts the same layout.
    Private Sub Form2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Resize can fire before Load has built the array, hence the Nothing check.
        If itemTextBoxs IsNot Nothing AndAlso Me.WindowState <> FormWindowState.Minimized Then itemReplace()
    End Sub


    Sub itemReplace()

        Dim cnt As Integer              'ループ用

        Dim item_y As Long                      'y座標内容
        Dim item_x As Long                      'x座標内容
        Dim val_y As Integer                    'y座標移動先
        Dim val_x As Integer                    'x座標移動先

        ' Recomputes each box position from the stored scaled values, so boxes keep their relative
        ' place when the form size changes.
        For cnt = 0 To DataGridView1.RowCount - 2
            item_x = DataGridView1.Rows(cnt).Cells(2).Value         'x座標取得
            val_x = HenkanIxtoX(item_x)                             'x座標変換（item -> 確定座標）
            item_y = DataGridView1.Rows(cnt).Cells(3).Value         'y座標取得
            val_y = HenkanIytoY(item_y)                             'y座標変換（item -> 確定座標）
            itemTextBoxs(cnt).Location = New Point(val_x, val_y)    '座標代入
        Next

        '         '↑X
        'itemTextBoxs←→
        '         '↓y

        Dim bmp As Bitmap

        'x座標線事項処理  
        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        ' The new bitmap is resampled from the current image, so it must be created before the old
        ' image is disposed, and each resize rescales the previous result.
        bmp = New Bitmap(PictureBox1.Image, PictureBox1.Width, 530 * (Me.Height / 600))
        PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp
        ' The vertical axis sits at the horizontal centre, 20/600 of the height down, 530/600
        ' tall; at height 600 the lower label lands at 20+530-20 = 530.
        PictureBox1.Location = New Point(Me.Width / 2, 20 * Me.Height / 600)
        Label_JH.Location = New Point(Me.Width / 2 + 5, 20 * Me.Height / 600 + 10)                          'x座標線ラベル 事項
        Label_JL.Location = New Point(Me.Width / 2 + 5, 20 * Me.Height / 600 + 530 * (Me.Height / 600) - 20) 'x座標線ラベル 次優先

        'y座標線事項処理
        PictureBox2.SizeMode = PictureBoxSizeMode.AutoSize
        ' The horizontal axis is 760/800 of the width, starts 10/800 in and is centred vertically,
        ' with its right label 80 pixels before its end.
        bmp = New Bitmap(PictureBox2.Image, 760 * (Me.Width / 800), PictureBox2.Height)
        PictureBox2.Image.Dispose()
        PictureBox2.Image = bmp
        PictureBox2.Location = New Point(10 * Me.Width / 800, Me.Height / 2)
        Label_KH.Location = New Point(10 * Me.Width / 800 + 760 * (Me.Width / 800) - 80, Me.Height / 2 - 20)         'y座標線ラベル 事項
        Label_KL.Location = New Point(10 * Me.Width / 800, Me.Height / 2 - 20) 'y座標線ラベル 次優先

    End Sub

    Private Sub itemTextBoxs_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            TextBoxNewSize = New Size(e.X, e.Y)
        End If
    End Sub

    Private Sub itemTextBoxs_MouseMove(sender As Object, e As MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim t = DirectCast(sender, TextBox)                                          'ドラッグ された TextBox
            ' The cursor position is converted to form client coordinates, then the grab offset is
            ' removed.
            t.Location = Me.PointToClient(System.Windows.Forms.Cursor.Position) - TextBoxNewSize   '移動画面

            ' DataGridView 座標書き込み
            Dim DataGridView1_Row_val As Integer = Integer.Parse(t.Name.Substring(7))   'DataGridView1行の座標
            Dim newXx As Long                       'X座標
            newXx = t.Location.X                    'X座標取得
            ' X is clamped to 0 through Width*HiritsuX before conversion: at width 800, a box
            ' dragged to 700 is held at 640, which stores 10000.
            If newXx < 0 Then newXx = 0             'X座標ゼロ処理
            If newXx > Me.Width * HiritsuX Then newXx = Me.Width * HiritsuX       'X座標画面可変数処理
            DataGridView1.Rows(DataGridView1_Row_val).Cells(2).Value = HenkanXtoIx(newXx)

            Dim newYy As Long                        'Y座標
            newYy = t.Location.Y                     'Y座標取得
            If newYy < 0 Then newYy = 0             'Y座標ゼロ処理
            ' The same clamp applies to Y; a box at the top, y 0, stores 10000 because the scale
            ' is inverted.
            If newYy > Me.Height * HiritsuY Then newYy = Me.Height * HiritsuY       'Y座標画面可変処理
            DataGridView1.Rows(DataGridView1_Row_val).Cells(3).Value = HenkanYtoIy(newYy)

            ' Moves the box back to the clamped position, so it cannot be dragged outside the
            ' mapped area.
            t.Location = New Point(newXx, newYy)

        Else
            ' Without the left button pressed, a move only sets a tooltip with the full text, and
            ' only when TextBox_popup holds 1.
            If TextBox_popup.Text = 1 Then
                ToolTip1.SetToolTip(DirectCast(sender, TextBox), DirectCast(sender, TextBox).Text)      'ポップアップ表示
            End If
        End If

    End Sub
    ''' <summary>
    ''' Passes a row's done flag and text to Form3, then reads the results back from
    ''' TextBox_kanryouFlag2 and TextBox_naiyou on this form, which are preset before the dialog
    ''' opens.
    ''' </summary>
    Private Sub itemTextBoxs_DoubleClick(sender As Object, e As MouseEventArgs)
        Dim Form3t = New Form3()

        Dim DataGridView1_Row_val As Integer = Integer.Parse(DirectCast(sender, TextBox).Name.Substring(7))   'DataGridView1行の座標


        If DataGridView1.Rows(DataGridView1_Row_val).Cells(1).Value = True Then     'Form3 完了ボタン状態
            Form3t.CheckBox1.Checked = True
            TextBox_kanryouFlag2.Text = 1
        Else
            Form3t.CheckBox1.Checked = False
            TextBox_kanryouFlag2.Text = 0
        End If

        Form3t.TextBox1.Text = DataGridView1.Rows(DataGridView1_Row_val).Cells(4).Value     'Form3 内容
        TextBox_naiyou.Text = CType(sender, TextBox).Text                           'itemsテキストボックス内容

        Form3t.ShowDialog(Me)   'Form3 オープン
        ' Form3t is disposed before the results are read, so the results come only from this
        ' form's own boxes.
        Form3t.Dispose()        'Form3 ダイアログ終了

        If TextBox_kanryouFlag2.Text = "1" Then
            DataGridView1.Rows(DataGridView1_Row_val).Cells(1).Value = True         'Form2 完了ボタン状態
            DirectCast(sender, TextBox).BackColor = Color.LightBlue                 'items完了
        Else
            DataGridView1.Rows(DataGridView1_Row_val).Cells(1).Value = False        'Form2 完了ボタン状態
            DirectCast(sender, TextBox).BackColor = Color.LightYellow               'items未完了
        End If

        DirectCast(sender, TextBox).Text = TextBox_naiyou.Text                      'items
        DataGridView1.Rows(DataGridView1_Row_val).Cells(4).Value = TextBox_naiyou.Text   'Form2 内容
    End Sub

    Private Sub Form2_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim m As Integer
        ' Moving the current cell ends any edit in progress, so a value still being typed is in
        ' the cell before the copy.
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)              'DataGridView初期skipバグ対策
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)              'DataGridView初期skipバグ対策

        If Not DataGridView1.AllowUserToAddRows Then        'DataGridViewデバッグ行数減算用
            m = 1                                       'Form2行数
        Else
            m = 2                                       'Form2行数
        End If

        ' Copies the same rows that received boxes, by column index, so Form1's grid needs at
        ' least as many rows and columns.
        For n = 0 To DataGridView1.RowCount - m         'Form2行数分　ループ
            For t = 0 To DataGridView1.ColumnCount - 1  'Form2列数分　ループ
                CType(Owner, Form1).DataGridView1.Item(t, n).Value = DataGridView1.Item(t, n).Value   'Form1へ書き込み
            Next
        Next

    End Sub

    '座標変換機能
    Function HenkanXtoIx(ByVal x As Long) As Long    '第１が基準値
        'X Itemでマージンを取る
        Dim long_X As Long
        Dim long_X2 As Long
        long_X = Me.Width * HiritsuX
        ' Example: width 800 gives 640, and x 320 gives 10000*320/640 = 5000; results are clamped
        ' to 0 through 10000.
        long_X2 = ((10000 * x) / long_X)        'Ix算出
        If long_X2 < 0 Then long_X2 = 0         'Ixが０以下の場合は０
        If long_X2 > 10000 Then long_X2 = 10000 'Ixが10000以上の場合は10000
        Return long_X2
    End Function
    Function HenkanYtoIy(ByVal y As Long) As Long    '第１が基準値
        'Y Itemでマージンを取る
        Dim long_Y As Long
        Dim long_Y2 As Long
        long_Y = Me.Height * HiritsuY
        ' Example: height 600 gives 540, and y 135 gives 10000 - 1350000/540 = 7500.
        long_Y2 = (10000 - (10000 * y) / long_Y)        'Iy算出
        If long_Y2 < 0 Then long_Y2 = 0         'Iyが０以下の場合は０
        If long_Y2 > 10000 Then long_Y2 = 10000 'Iyが10000以上の場合は10000
        Return long_Y2
    End Function
    Function HenkanIxtoX(ByVal Ix As Long) As Long   '第２が基準値
        Dim long_X As Long
        Dim long_X2 As Long
        long_X = Me.Width * HiritsuX
        ' Only the lower bound is clamped here, so an Ix above 10000 gives a position past the
        ' mapped width.
        long_X2 = (long_X * Ix / 10000)         '座標算出
        If long_X2 < 0 Then long_X2 = 0         '座標が０以下の場合は０
        Return long_X2
    End Function
    Function HenkanIytoY(ByVal Iy As Long) As Long   '第２が基準値
        Dim long_Y2 As Long
        Dim long_Y As Long
        long_Y = Me.Height * HiritsuY
        ' The inverse of HenkanYtoIy: Iy 10000 gives 0, the top, and Iy 0 gives Height*HiritsuY.
        long_Y2 = (long_Y * (10000 - Iy)) / 10000   '座標算出
        If long_Y2 < 0 Then long_Y2 = 0            '座標が０以下の場合は０
        Return long_Y2
    End Function
End Class
