' One test a job of shared/jobs.md, through Form1 as the program runs it. Modal dialogs are
' answered from a timer, as a user would answer them.
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' A random folder under the temp path, so every test instance works in a folder of its own;
    ''' xUnit builds a new instance for each test.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly ini As String = Path.Combine(dir, "ini", "tama.cfg")
    ''' <summary>
    ''' Tab-separated column headings that each saved task file starts with and that Open skips.
    ''' </summary>
    Private ReadOnly header As String = "選択" & vbTab & "完了" & vbTab & "緊急度" & vbTab & "重要度" & vbTab & "内容"
    Private ReadOnly form As Form1
    ''' <summary>
    ''' Holds an exception thrown inside a timer callback, where it would not reach the test;
    ''' Dispose rethrows it so the test still fails.
    ''' </summary>
    Private dialogError As Exception

    ''' <summary>
    ''' The settings file's first line drives the done-display checkbox and its second the popup
    ''' flag, as Start_ReadsTheSettingsFile checks. The current directory is set before Form1 is
    ''' built, so Form1 finds that file under dir.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(dir, "ini"))
        Directory.CreateDirectory(Path.Combine(dir, "files"))
        File.WriteAllText(ini, "1" & vbLf & "0" & vbLf)
        Environment.CurrentDirectory = dir
        form = New Form1
        form.Show()
    End Sub

    ''' <summary>
    ''' The form is disposed first, and the current directory is moved out of dir before the
    ''' recursive delete, because Windows refuses to delete a process's current directory. A stored
    ''' dialog error is thrown only after cleanup, so the folder is still removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(dir, True)
        If dialogError IsNot Nothing Then Throw dialogError
    End Sub

    ' Waits for the next visible dialog of type T, lets act do the user's part, then closes it.
    Private Sub OnDialog(Of T As Form)(act As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' LastOrDefault takes the most recently opened form of type T.
                Dim dlg = Application.OpenForms.OfType(Of T)().LastOrDefault()
                ' With T as Form, the main form also matches and is skipped; a form that exists
                ' but is not shown yet waits for a later tick.
                If dlg Is Nothing OrElse dlg Is form OrElse Not dlg.Visible Then Return
                ' The timer is disposed before act runs, so one call answers exactly one dialog,
                ' and a nested OnDialog started inside act (as in MatrixEdit) is not caught by
                ' this handler.
                timer.Dispose()
                Try
                    act(dlg)
                Catch ex As Exception
                    dialogError = ex
                End Try
                ' act may close the dialog itself, as SaveAndClose does, so Close is called only
                ' if the dialog is still shown; closing is what lets the modal call return.
                If dlg.Visible Then dlg.Close()
            End Sub
        timer.Start()
    End Sub

    ' Mono's file dialogs are forms: type the name (or keep the offered one) and press the button.
    Private Sub OnFileDialog(Optional fileName As String = Nothing)
        OnDialog(Of Form)(
            Sub(dlg)
                If fileName IsNot Nothing Then dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = fileName
                dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Cells follow the grid's column order: 0 selected, 1 done, 2 urgency, 3 importance, 4
    ''' content. Urgency and importance are Object so tests can pass Nothing or non-numeric text.
    ''' </summary>
    Private Sub AddTask(done As Boolean, urgency As Object, importance As Object, text As String, Optional selected As Boolean = False)
        form.DataGridView1.Rows.Add(selected, done, urgency, importance, text)
    End Sub

    ''' <summary>
    ''' RowCount - 1 leaves out the trailing new-row placeholder; for example, three tasks give
    ''' RowCount 4 and read rows 0 to 2.
    ''' </summary>
    Private Function Contents() As String()
        Return Enumerable.Range(0, form.DataGridView1.RowCount - 1).Select(Function(i) CStr(form.DataGridView1.Item(4, i).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Each call overwrites the same files/tasks.txt with the header followed by the given lines.
    ''' </summary>
    Private Function TaskFile(ParamArray lines As String()) As String
        Dim p = Path.Combine(dir, "files", "tasks.txt")
        File.WriteAllLines(p, {header}.Concat(lines))
        Return p
    End Function

    ''' <summary>
    ''' Form2's read-only text boxes are the task boxes. They are sorted on the number after the
    ''' name's seventh character, numerically so 10 follows 9, and the tests rely on that order
    ''' matching the grid rows.
    ''' </summary>
    Private Shared Function Boxes(matrix As Form2) As TextBox()
        Return matrix.Controls.OfType(Of TextBox)().Where(Function(t) t.ReadOnly).OrderBy(Function(t) CInt(t.Name.Substring(7))).ToArray()
    End Function

    ''' <summary>
    ''' Calls Control's protected On... method by reflection, so the control's handlers run as if
    ''' the user had acted, without real input. handler must name a non-public instance method that
    ''' takes a single event-args argument.
    ''' </summary>
    Private Shared Sub Raise(box As Control, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {e})
    End Sub

    <Fact>
    Public Sub Start_ReadsTheSettingsFile()
        Assert.True(form.CheckBox_kanryouHyouji.Checked)
        Assert.Equal("0", form.TextBox_popup.Text)
    End Sub

    ''' <summary>
    ''' Rows.Add(100) adds 100 data rows ahead of the placeholder, giving 101. Ending an edit with
    ''' 100 data rows turns adding off, which drops the placeholder and leaves RowCount 100.
    ''' Removing a row and ending another edit turns adding back on.
    ''' </summary>
    <Fact>
    Public Sub EditTasks_AddingStopsAtDataMaxAndComesBackBelowIt()
        Dim grid = form.DataGridView1
        grid.Rows.Add(100)
        grid.CurrentCell = grid.Item(4, 99)
        ' Moving CurrentCell away from a cell in edit mode ends the edit, which is when Form1
        ' checks the row limit.
        grid.BeginEdit(False)
        grid.CurrentCell = grid.Item(4, 0)
        Assert.False(grid.AllowUserToAddRows)
        Assert.Equal(100, grid.RowCount)

        grid.Rows.RemoveAt(99)
        grid.BeginEdit(False)
        grid.CurrentCell = grid.Item(4, 1)
        Assert.True(grid.AllowUserToAddRows)
    End Sub

    <Fact>
    Public Sub Open_ReadsTheRowsBelowTheHeader()
        ' The second line has empty urgency and importance fields (three tabs in a row) and a
        ' ticked selection.
        OnFileDialog(TaskFile("False" & vbTab & "True" & vbTab & "10" & vbTab & "20" & vbTab & "a", "True" & vbTab & "False" & vbTab & vbTab & vbTab & "b"))
        form.OpenToolStripMenuItem.PerformClick()
        Assert.Equal({"a", "b"}, Contents())
        ' The first row's cells keep the file's text as read, checkbox columns included.
        Assert.Equal({"False", "True", "10", "20"}, Enumerable.Range(0, 4).Select(Function(j) form.DataGridView1.Item(j, 0).Value))
    End Sub

    ''' <summary>
    ''' Only one file dialog is answered; replaceSave must write to the opened path without asking,
    ''' or the test would wait on an unanswered dialog.
    ''' </summary>
    <Fact>
    Public Sub Save_WritesBackToTheOpenedFile()
        Dim p = TaskFile("False" & vbTab & "True" & vbTab & "10" & vbTab & "20" & vbTab & "a")
        OnFileDialog(p)
        form.OpenToolStripMenuItem.PerformClick()
        form.DataGridView1.Item(4, 0).Value = "changed"
        form.replaceSaveToolStripMenuItem.PerformClick()
        Assert.Equal({header, "False" & vbTab & "True" & vbTab & "10" & vbTab & "20" & vbTab & "changed"}, File.ReadAllLines(p))
    End Sub

    <Fact>
    Public Sub Save_AsksForANameWhenNoFileIsOpen()
        AddTask(False, "1", "2", "a")
        OnFileDialog(Path.Combine(dir, "files", "new.txt"))
        form.replaceSaveToolStripMenuItem.PerformClick()
        ' The header plus one task line makes 2.
        Assert.Equal(2, File.ReadAllLines(Path.Combine(dir, "files", "new.txt")).Length)
    End Sub

    ''' <summary>
    ''' With no name given, the test expects the offered name to be tasklist.txt in the files
    ''' folder. The all-Nothing task is written as two False flags and three empty fields. Only the
    ''' done flag of the first task is set, so its line starts with False.
    ''' </summary>
    <Fact>
    Public Sub SaveAs_WritesHeaderAndOneLineATaskInUtf8()
        AddTask(True, "1", "2", "仕事")
        AddTask(False, Nothing, Nothing, Nothing)
        OnFileDialog()
        form.renameSaveToolStripMenuItem.PerformClick()
        Dim bytes = File.ReadAllBytes(Path.Combine(dir, "files", "tasklist.txt"))
        ' EF BB BF is the UTF-8 byte order mark.
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        ' RemoveEmptyEntries drops the empty piece after the final line break.
        Assert.Equal({header, "False" & vbTab & "True" & vbTab & "1" & vbTab & "2" & vbTab & "仕事", "False" & vbTab & "False" & vbTab & vbTab & vbTab},
                     Text.Encoding.UTF8.GetString(bytes, 3, bytes.Length - 3).Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    ''' <summary>
    ''' The settings file's second line "0" opens the dialog unticked; ticking the box and closing
    ''' it writes "1" back.
    ''' </summary>
    <Fact>
    Public Sub Options_ShowsAndSetsThePopupFlag()
        Dim shownTicked As Boolean = True
        OnDialog(Of Form_option)(Sub(dlg)
                                     shownTicked = dlg.CheckBox1.Checked
                                     dlg.CheckBox1.Checked = True
                                 End Sub)
        form.optionToolStripMenuItem.PerformClick()
        Assert.False(shownTicked)
        Assert.Equal("1", form.TextBox_popup.Text)
    End Sub

    <Fact>
    Public Sub Version_ShowsTheNameAndTheAssemblyVersion()
        Dim shown As String = ""
        OnDialog(Of Form_version)(Sub(dlg) shown = dlg.Label_name.Text & " " & dlg.Label_version.Text)
        form.VersionToolStripMenuItem.PerformClick()
        Assert.Equal("タ・マ表示 バージョン " & GetType(Form1).Assembly.GetName().Version.ToString(), shown)
    End Sub

    ''' <summary>
    ''' Only ticked selections decide what is removed; the done row b stays.
    ''' </summary>
    <Fact>
    Public Sub DeleteSelected_RemovesTheTickedRows()
        AddTask(False, "1", "1", "a", True)
        AddTask(True, "1", "1", "b")
        AddTask(False, "1", "1", "c", True)
        form.Button_del.PerformClick()
        Assert.Equal({"b"}, Contents())
    End Sub

    ''' <summary>
    ''' Only done rows are removed; the selected row b stays.
    ''' </summary>
    <Fact>
    Public Sub DeleteDone_RemovesTheDoneRows()
        AddTask(True, "1", "1", "a")
        AddTask(False, "1", "1", "b", True)
        AddTask(True, "1", "1", "c")
        form.Button_kanryoudel.PerformClick()
        Assert.Equal({"b"}, Contents())
    End Sub

    ''' <summary>
    ''' The test expects a missing urgency and an importance of 20000 to become 0, while text and 0
    ''' become 40. These cleaned values are also written back to Form1's grid. A done task is
    ''' LightBlue and shown only when the done-display checkbox is ticked; open tasks are
    ''' LightYellow.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Matrix_PlacesTasksAndCleansBadValues(showDone As Boolean)
        AddTask(False, "5000", "2500", "good")
        AddTask(False, Nothing, "20000", "missing and too big")
        AddTask(False, "abc", "0", "text and zero")
        AddTask(True, "100", "100", "done")
        form.CheckBox_kanryouHyouji.Checked = showDone
        Dim places As New List(Of Point)
        Dim wanted As New List(Of Point)
        Dim colors As New List(Of Color)
        Dim visible As New List(Of Boolean)
        OnDialog(Of Form2)(
            Sub(matrix)
                For Each box In Boxes(matrix)
                    places.Add(box.Location)
                    colors.Add(box.BackColor)
                    visible.Add(box.Visible)
                Next
                ' Expected places come from Form2's own value-to-pixel conversions, so the test
                ' does not depend on the chart's layout.
                Dim at = Function(x As Long, y As Long) New Point(matrix.HenkanIxtoX(x), matrix.HenkanIytoY(y))
                wanted.AddRange({at(5000, 2500), at(0, 0), at(40, 40), at(100, 100)})
            End Sub)
        form.Button_form2.PerformClick()
        Assert.Equal(wanted, places)
        Assert.Equal({Color.LightYellow, Color.LightYellow, Color.LightYellow, Color.LightBlue}, colors)
        Assert.Equal({True, True, True, showDone}, visible)
        Assert.Equal({"0", "0", "40", "40"}, {form.DataGridView1.Item(2, 1).Value, form.DataGridView1.Item(3, 1).Value, form.DataGridView1.Item(2, 2).Value, form.DataGridView1.Item(3, 2).Value}.Select(Function(v) CStr(v)))
    End Sub

    ''' <summary>
    ''' The event coordinates stay fixed while Cursor.Position moves, so the handler places the task
    ''' from the cursor. The top-left screen corner gives urgency 0 and importance 10000, the
    ''' bottom-right gives 10000 and 0: values are clamped to 0..10000, urgency grows rightwards and
    ''' importance upwards.
    ''' </summary>
    <Fact>
    Public Sub MatrixMove_DragWritesThePlaceClampedToTheChart()
        AddTask(False, "5000", "5000", "a")
        Dim values As New List(Of String)
        OnDialog(Of Form2)(
            Sub(matrix)
                Dim box = Boxes(matrix)(0)
                Raise(box, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                For Each corner In {Point.Empty, New Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)}
                    Cursor.Position = corner
                    Raise(box, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, 5, 0))
                    ' Reads Form2's own grid, which holds the values while the matrix is open.
                    values.Add(matrix.DataGridView1.Item(2, 0).Value & "," & matrix.DataGridView1.Item(3, 0).Value)
                Next
            End Sub)
        form.Button_form2.PerformClick()
        Assert.Equal({"0,10000", "10000,0"}, values)
    End Sub

    ''' <summary>
    ''' At a size of 1000 by 750, urgency 5000 and importance 2500 land at pixel (400, 506), and the
    ''' axis picture is 662 high; the box must sit at the converted point after the resize.
    ''' </summary>
    <Fact>
    Public Sub MatrixMove_ResizeLaysBoxesAndAxesOut()
        AddTask(False, "5000", "2500", "a")
        Dim place, wanted As Point
        Dim axisHeight As Integer
        OnDialog(Of Form2)(
            Sub(matrix)
                matrix.Size = New Size(1000, 750)
                place = Boxes(matrix)(0).Location
                wanted = New Point(matrix.HenkanIxtoX(5000), matrix.HenkanIytoY(2500))
                axisHeight = matrix.PictureBox1.Height
            End Sub)
        form.Button_form2.PerformClick()
        Assert.Equal(New Point(400, 506), wanted)
        Assert.Equal(wanted, place)
        Assert.Equal(662, axisHeight)
    End Sub

    ''' <summary>
    ''' A popup flag of "1" makes hovering show the task's content as the tooltip; "0" leaves the
    ''' tooltip empty.
    ''' </summary>
    <Theory>
    <InlineData("1", "a")>
    <InlineData("0", "")>
    Public Sub MatrixMove_TooltipFollowsThePopupFlag(popup As String, tip As String)
        AddTask(False, "5000", "5000", "a")
        form.TextBox_popup.Text = popup
        Dim shown As String = Nothing
        OnDialog(Of Form2)(
            Sub(matrix)
                Dim box = Boxes(matrix)(0)
                Raise(box, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                shown = matrix.ToolTip1.GetToolTip(box)
            End Sub)
        form.Button_form2.PerformClick()
        Assert.Equal(tip, shown)
    End Sub

    ''' <summary>
    ''' Form3 must be awaited before the double click is raised, because the raise blocks until
    ''' Form3 closes. Ticking done and typing "new" turns the box LightBlue with the new text, and
    ''' both reach Form1's grid.
    ''' </summary>
    <Fact>
    Public Sub MatrixEdit_DoubleClickEditsTheBoxAndTheGrid()
        AddTask(False, "5000", "5000", "old")
        Dim text As String = Nothing
        Dim color As Color
        OnDialog(Of Form2)(
            Sub(matrix)
                Dim box = Boxes(matrix)(0)
                OnDialog(Of Form3)(Sub(edit)
                                       edit.CheckBox1.Checked = True
                                       edit.TextBox1.Text = "new"
                                   End Sub)
                Raise(box, "OnDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                text = box.Text
                color = box.BackColor
            End Sub)
        form.Button_form2.PerformClick()
        Assert.Equal("new", text)
        Assert.Equal(Color.LightBlue, color)
        Assert.Equal({True, "new"}, {form.DataGridView1.Item(1, 0).Value, form.DataGridView1.Item(4, 0).Value})
    End Sub

    ''' <summary>
    ''' Dragging to client point (160, 135) changes the values; after the matrix closes, Form1's
    ''' grid must hold the same pair.
    ''' </summary>
    <Fact>
    Public Sub HandBack_ClosingTheMatrixCopiesItsGridToForm1()
        AddTask(False, "5000", "5000", "a")
        Dim moved As String = Nothing
        OnDialog(Of Form2)(
            Sub(matrix)
                Dim box = Boxes(matrix)(0)
                Raise(box, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Cursor.Position = matrix.PointToScreen(New Point(160, 135))
                Raise(box, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
                moved = matrix.DataGridView1.Item(2, 0).Value & "," & matrix.DataGridView1.Item(3, 0).Value
            End Sub)
        form.Button_form2.PerformClick()
        Assert.NotEqual("5000,5000", moved)
        Assert.Equal(moved, form.DataGridView1.Item(2, 0).Value & "," & form.DataGridView1.Item(3, 0).Value)
    End Sub

    ''' <summary>
    ''' With no file open, Save and Close asks for a name; closing that dialog without choosing one
    ''' leaves the form open. With a file open, it saves the tasks and writes the settings file: the
    ''' unticked done display gives "0" on line one and the popup flag gives "1" on line two.
    ''' </summary>
    <Fact>
    Public Sub SaveAndClose_SavesThenWritesTheSettingsBack()
        AddTask(False, "1", "2", "a")
        OnDialog(Of Form)(Sub(dlg) dlg.Close())
        form.Button_saveClose.PerformClick()
        Assert.True(form.Visible)

        ' With no lines, TaskFile writes the header only, so the opened grid starts empty.
        Dim p = TaskFile()
        OnFileDialog(p)
        form.OpenToolStripMenuItem.PerformClick()
        AddTask(False, "1", "2", "a")
        form.CheckBox_kanryouHyouji.Checked = False
        form.TextBox_popup.Text = "1"
        form.Button_saveClose.PerformClick()
        Assert.Equal({header, "False" & vbTab & "False" & vbTab & "1" & vbTab & "2" & vbTab & "a"}, File.ReadAllLines(p))
        Assert.Equal({"0", "1"}, File.ReadAllLines(ini))
    End Sub
End Class
