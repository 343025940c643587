Imports WindowsApp_clipboard01

''' <summary>
''' Each test starts the program through Start in a new working folder, so files written by one test
''' never reach the next. The eight values in a cfg string follow the order the options dialog
''' shows: five boxes, then topmost, taskbar and shift-Z.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes the class after every test, so each test ends with all forms closed and the
    ''' next Start gets a new default Form1.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub J1_StartListsSortedNamesAndTheFirstFilesLines()
        ' The dictionary holds "b" before "a", so the combo box order shows the names are sorted.
        ' The list shows the lines of "a", the first name after sorting.
        Dim form As Form1 = Start(files:=New Dictionary(Of String, Byte()) From {
            {"b", Text.Encoding.UTF8.GetBytes("びー")},
            {"a", Text.Encoding.UTF8.GetBytes(Phrases)}})

        Assert.Equal("くりぼう", form.Text)
        Assert.Equal({"a", "b"}, form.ComboBox_file.Items.Cast(Of String))
        ' VB strings have no backslash escapes, so "a\r\nb" is four visible characters. Only the
        ' vbCrLf in Phrases splits it into three lines.
        Assert.Equal({"おはよう", "a\r\nb", "こんにちは"}, form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub J2_PickedFileIsDecodedInEachEncoding()
        Dim phrase As String = "日本語のテキスト" & vbCrLf & "かな ABC"
        Dim files As New Dictionary(Of String, Byte()) From {
            {"1", Text.Encoding.UTF8.GetBytes(phrase)},
            {"2", Text.Encoding.GetEncoding(932).GetBytes(phrase)},
            {"3", Text.Encoding.GetEncoding(51932).GetBytes(phrase)},
            {"4", Text.Encoding.GetEncoding(50220).GetBytes(phrase)},
            {"5", Text.Encoding.Unicode.GetBytes(phrase)},
            {"6", Text.Encoding.ASCII.GetBytes("plain" & vbCrLf & "ascii")},
            {"7", {&H41, &H7F, &HD, &HA, &H42}}}
        Dim form As Form1 = Start(files:=files)

        ' Indexes 0 to 4 are files "1" to "5", which hold the same phrase written in five
        ' different encodings. Each one must come back as the same two lines.
        For i As Integer = 0 To 4
            form.ComboBox_file.SelectedIndex = i
            Assert.Equal({"日本語のテキスト", "かな ABC"}, form.ListBox1.Items.Cast(Of String))
        Next
        form.ComboBox_file.SelectedIndex = 5
        Assert.Equal({"plain", "ascii"}, form.ListBox1.Items.Cast(Of String))
        ' GetCode cannot tell this one; it is read in the system's default encoding.
        form.ComboBox_file.SelectedIndex = 6
        Assert.Equal({"A" & ChrW(&H7F), "B"}, form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub GetCode_GivesNothingForBinaryDataOrATie()
        ' A byte below the printable range between two letters is expected to make the result
        ' Nothing.
        Assert.Null(Form1.GetCode({&H41, &H1, &H42}))
        ' E0 A1 counts two bytes both as Shift_JIS and as EUC-JP.
        Assert.Null(Form1.GetCode({&HE0, &HA1}))
    End Sub

    <Fact>
    Public Sub J3_ClickOnALinePastesItAndMinimizesOrRestoresWhenOnTop()
        Dim form As Form1 = Start(cfg:="120 120 0 0 1 0 0 0")

        form.ListBox1.SelectedIndex = 1
        ' Index 1 is the line holding a literal \r\n. The clipboard gets a real line break here,
        ' unlike the paste-all case without the option.
        Raise(form.ListBox1, "OnClick", EventArgs.Empty)
        Assert.Equal("a" & Environment.NewLine & "b", Clipboard.GetText())
        Assert.Equal(FormWindowState.Minimized, form.WindowState)

        ' With topmost checked, a click is expected to leave the window in Normal instead of
        ' minimizing it.
        form.CheckBox_topmost.Checked = True
        form.ListBox1.SelectedIndex = 0
        Raise(form.ListBox1, "OnClick", EventArgs.Empty)
        Assert.Equal("おはよう", Clipboard.GetText())
        Assert.Equal(FormWindowState.Normal, form.WindowState)
    End Sub

    <Fact>
    Public Sub J4_PasteAllPutsEveryLineWithALineBreak()
        Dim form As Form1 = Start()

        form.Button_all.PerformClick()

        ' Without the option, a literal \r\n stays as it is.
        Dim nl As String = Environment.NewLine
        ' Every line, including the last, is followed by a line break.
        Assert.Equal("おはよう" & nl & "a\r\nb" & nl & "こんにちは" & nl, Clipboard.GetText())
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
    End Sub

    <Fact>
    Public Sub J5_HoveringALineShowsItAsTooltip()
        Dim form As Form1 = Start()

        ' Offsetting the third item's corner by 5,5 puts the mouse inside that item, so the
        ' tooltip must be its text.
        Dim center As Point = form.ListBox1.GetItemRectangle(2).Location + New Size(5, 5)
        Raise(form.ListBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, center.X, center.Y, 0))

        Assert.Equal("こんにちは", form.ToolTip1.GetToolTip(form.ListBox1))
    End Sub

    <Fact>
    Public Sub J6_TextCopiedElsewhereGoesOnTopOnceKeepingAtMost50Rows()
        ' The history is row1 to row50, which is already the 50-row limit.
        Dim form As Form1 = Start(history:=String.Join(vbCrLf, Enumerable.Range(1, 50).Select(Function(i) "row" & i)))

        CopyElsewhere("copied")
        Assert.True(WaitFor(Function() Rows(form)(0) = "copied"))
        Assert.Equal(50, Rows(form).Length)
        ' After "copied" goes on top, row1 to row49 move to indexes 1 to 49, so row50 is dropped.
        Assert.Equal("row49", Rows(form)(49))

        CopyElsewhere("row7")
        ' 1500 ms spans three 500 ms clipboard polls. A text that is already in the history must
        ' not add a row or move to the top.
        Pump(1500)
        Assert.Equal("copied", Rows(form)(0))
        Assert.Single(Rows(form), "row7")
    End Sub

    <Fact>
    Public Sub J7_HistoryIsWrittenAtCloseAndReadBackAtStart()
        Dim form As Form1 = Start()
        ' With no history file, the grid starts with a single "*" row.
        Assert.Equal({"*"}, Rows(form))

        Clipboard.SetText("two" & Environment.NewLine & "lines")
        Assert.True(WaitFor(Function() Rows(form).Length = 2))
        form.Close()
        ' The real line break is stored in the file as a literal \r\n, so each history row stays
        ' on one line of the file.
        Assert.Equal({"two\r\nlines", "*"}, IO.File.ReadAllLines("ini/hisFile.txt"))

        form = Restart()
        ' Reading the file back turns the literal \r\n into a line break again.
        Assert.Equal({"two" & Environment.NewLine & "lines", "*"}, Rows(form))
        form.Close()

        IO.File.WriteAllText("ini/hisFile.txt", "")
        ' An empty history file gives a single "-" row, not "*".
        Assert.Equal({"-"}, Rows(Restart()))
    End Sub

    <Fact>
    Public Sub J8_ClickOnAHistoryRowPastesTheRowUnderTheMouse()
        Dim form As Form1 = Start(history:="first" & vbCrLf & "second")
        form.TabControl1.SelectedIndex = 1
        ' Pending messages run after the tab switch, before the grid's cell rectangle is read.
        Pump(100)

        Dim cell As Rectangle = form.DataGridView1.GetCellDisplayRectangle(0, 1, False)
        ' The cursor is placed over the second row because the pasted row is the one under the
        ' mouse, not only the one named in the event arguments.
        Cursor.Position = form.DataGridView1.PointToScreen(cell.Location + New Size(5, 5))
        Raise(form.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(0, 1))

        Assert.Equal("second", Clipboard.GetText())
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
    End Sub

    <Fact>
    Public Sub J9_TopMostFollowsTheBox()
        Dim form As Form1 = Start()

        form.CheckBox_topmost.Checked = True
        Assert.True(form.TopMost)
        form.CheckBox_topmost.Checked = False
        Assert.False(form.TopMost)
    End Sub

    <Fact>
    Public Sub J11_SavedSettingsTakeEffectAtStart()
        Dim form As Form1 = Start(cfg:="300 200 1 1 0 1 0 0")
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        Assert.True(form.CheckBox_topmost.Checked)
        Assert.True(form.TopMost)
        ' Point 5,5 lies in the first item, yet these settings are expected to leave the tooltip
        ' empty.
        Raise(form.ListBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.Equal("", form.ToolTip1.GetToolTip(form.ListBox1))
        ' The location is checked only after the form is restored and given time to handle
        ' messages.
        form.WindowState = FormWindowState.Normal
        Pump(100)
        Assert.Equal(New Point(300, 200), form.Location)
        form.Close()

        ' Under Mono, hiding a shown form from the taskbar makes a new window and leaves the old
        ' one behind, which would disturb the tests after this one; Load runs here without a window.
        IO.File.WriteAllLines("ini/clibo.cfg", {"300", "200", "0", "0", "0", "0", "5", "0"})
        ' With 5 as the seventh value, Load alone is expected to turn ShowInTaskbar off.
        form = New Form1()
        Raise(form, "OnLoad", EventArgs.Empty)
        Assert.False(form.ShowInTaskbar)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J12_ShiftZHotkeyTogglesMinimizedAndNormal()
        ' A last value of 6 is what the options dialog saves when the shift-Z box is checked.
        Dim form As Form1 = Start(cfg:="120 120 0 0 1 0 0 6")
        Dim hotkey As Message = Message.Create(form.Handle, &H312, IntPtr.Zero, IntPtr.Zero)

        ' The hotkey message is fed straight to the form's window procedure, so no key has to be
        ' pressed. Two messages must toggle the state there and back.
        form.WindowTarget.OnMessage(hotkey)
        Pump(100)
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        form.WindowTarget.OnMessage(hotkey)
        Pump(100)
        Assert.Equal(FormWindowState.Normal, form.WindowState)

        form.Close()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub J13_OpenFolderRunsExplorerAndCloses()
        Dim form As Form1 = Start()

        ' Only the closing of the form is checked here.
        form.フォルダを開くToolStripMenuItem.PerformClick()

        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub J14_ExitClosesAndWritesTheHistory()
        Dim form As Form1 = Start()

        form.終了ToolStripMenuItem.PerformClick()

        Assert.True(form.IsDisposed)
        ' The single "*" row of a fresh start is written out at exit.
        Assert.Equal({"*"}, IO.File.ReadAllLines("ini/hisFile.txt"))
    End Sub
End Class
