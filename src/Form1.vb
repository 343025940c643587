''' <summary>
''' A Windows Forms phrase-paste tool that lists the lines of a text file from the file folder and
''' keeps a history of recent clipboard text. Clicking a list or history entry puts its text on the
''' clipboard, minimizes the form and sends Shift+Insert so the text lands in whichever window takes
''' focus. The clipboard viewer feeds new text into the history grid, which is loaded from the
''' history file at startup and written back on closing. The settings file is read once at load and
''' drives window placement, tooltips, the literal-\r\n conversion and an optional global Shift+Z
''' hotkey that WndProc handles and Form1_Closing releases.
''' </summary>
Public Class Form1
    'ホットキー登録
    'Win32APIが使用している定数
    Private Const MOD_ALT As Integer = &H1 'ALTキー
    Private Const MOD_CONTROL As Integer = &H2 'CTRLキー
    Private Const MOD_SHIFT As Integer = &H4 'SHIFTキー
    Private Const MOD_WIN As Integer = &H8 'WINキー
    ''' <summary>
    ''' Window message id that RegisterHotKey makes Windows post to this form's handle; WndProc
    ''' tests for it.
    ''' </summary>
    Private Const WM_HOTKEY As Integer = &H312
    'キーを登録するためのキー作成
    Private Declare Function RegisterHotKey Lib "user32" Alias "RegisterHotKey" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Keys) As Integer
    'キーの解除用
    Private Declare Function UnregisterHotKey Lib "user32" Alias "UnregisterHotKey" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    'ホットキーアトム作成用
    Private Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    ''' <summary>
    ''' The atom made from this form's hash code serves as the hotkey id, and GlobalDeleteAtom frees
    ''' it on closing.
    ''' </summary>
    Private Declare Function GlobalDeleteAtom Lib "kernel32" Alias "GlobalDeleteAtom" (ByVal nAtom As Short) As Short
    '┗ホットキー登録
    Dim hotkeyID As Short


    ' クリップボードの変化を取得するためのローカル変数
    Private viewer As MyClipboardViewer
    '初期設定（ini)値
    Dim myRow As Integer = 0
    ''' <summary>
    ''' The history grid is read and written at column myCol and row myRow; both start at 0, so new
    ''' clipboard text goes into the top cell.
    ''' </summary>
    Dim myCol As Integer = 0
    ''' <summary>
    ''' Upper bound for the history grid: once an insert brings the row count to 51, row 50 is
    ''' removed, so at most 50 entries remain.
    ''' </summary>
    Dim maxRow As Integer = 51
    ''' <summary>
    ''' Relative paths, so the history, settings and phrase files are resolved against the process's
    ''' current directory.
    ''' </summary>
    Dim historyFile As String = "ini/hisFile.txt"
    Dim fileNameExte As String = ".txt"
    Dim fileFolder As String = "file"
    Dim iniFile As String = "ini/clibo.cfg"

    Dim hyoujiLeft As Integer  'X座標
    Dim hyoujiTop As Integer   '左上座標表示
    Dim hyoujimini As Integer  '最小化表示
    Dim hyoujipop As Integer   'tooltip
    Dim kaigyouKugiri As Integer   '履歴の連結文字列処理
    ''' <summary>
    ''' The settings fields below are filled in Form1_Load from the settings file, one line each, in
    ''' declaration order.
    ''' </summary>
    Dim hyoujiTopmost As Integer       'topmost
    Dim taskbarIn As Integer   'taskbar非表示
    Dim shiftZuse As Integer   'shiftキー処理
    '┗初期設定値

    '
    'View
    '
    Public Sub New()
        ' クリップボードの変化を取得するためのローカル変数を初期化する
        viewer = New MyClipboardViewer(Me)

        ' クリップボードの変化を通知します
        AddHandler viewer.ClipboardHandler, AddressOf OnClipBoardChanged

        ' 設計者のサポートに必要な呼び出しです。
        InitializeComponent()
    End Sub

    ' クリップボードに変化があると通知される
    Private Sub OnClipBoardChanged(ByVal sender As Object, ByVal args As ClipboardEventArgs)
        ' Stays 0 only when the new text matches no cell in column myCol, including the top cell.
        Dim setFlag As Integer = 0

        If DataGridView1.Item(myCol, myRow).Value = args.Text Then
            setFlag = 1
        End If

        ' Full scan of the grid, so text already anywhere in the history is never added a second
        ' time.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Item(myCol, i).Value = args.Text Then
                setFlag = 1
            End If
        Next

        ' Insert row 0 and write the new text into it (myRow is 0), pushing older entries down.
        If setFlag = 0 Then
            DataGridView1.Rows.Insert(0)

            DataGridView1.Item(myCol, myRow).Value = args.Text
            ' Example: with 50 rows, an insert gives 51, which meets maxRow, so index 50 (the
            ' oldest) is dropped.
            If DataGridView1.Rows.Count >= maxRow Then
                DataGridView1.Rows.RemoveAt(maxRow - 1)
            End If
        End If

    End Sub

    'Form読込時
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim fileArray As String()

        Dim fileNameWithoutExt As String
        Dim fName As String

        TabControl1.SizeMode = TabSizeMode.Fixed '固定幅
        TabControl1.ItemSize = New Size(60, 25) '幅と高さ
        TabPage1.Text = "テキスト" 'タブのテキスト（タイトル）
        TabPage2.Text = "履歴" 'タブのテキスト（タイトル）

        '履歴
        DataGridView1.ColumnHeadersVisible = False  ' カラム見出しを非表示
        DataGridView1.RowHeadersVisible = False 'グリッド左列の非表示
        DataGridView1.AllowUserToAddRows = False '行追加非表示

        ' History file format: one entry per line, with line breaks stored as the literal text
        ' \r\n.
        If IO.File.Exists(historyFile) Then

            Dim sr As IO.StreamReader = New IO.StreamReader(historyFile)

            Dim rowNum As Integer = 0

            Dim str As String = ""

            DataGridView1.Rows.Clear() ' 行のクリア
            ' One row is added up front, and each loaded line adds another, so after n lines there
            ' is always one spare empty row at index n.
            DataGridView1.Rows.Add() '特定の列の追加

            Do While str IsNot Nothing
                str = sr.ReadLine()
                ' Skips blank lines; at end of file ReadLine returns Nothing, which also fails
                ' this test and ends the loop.
                If str <> "" Then

                    DataGridView1.Rows.Add()
                    DataGridView1.Item(0, rowNum).Value = str.Replace("\r\n", Environment.NewLine)


                    rowNum = rowNum + 1
                End If
            Loop

            ' An empty file puts a "-" in the only row; otherwise the spare row at index rowNum is
            ' removed. Example: 3 lines give 4 rows, and RemoveAt(3) leaves 3.
            If rowNum = 0 Then
                Try
                    DataGridView1.Item(0, 0).Value = "-" '特定の列の追加
                Catch
                End Try
            Else
                Try
                    DataGridView1.Rows.RemoveAt(rowNum)
                Catch
                End Try

            End If

            rowNum = 0
            sr.Close()

        Else
            Try
                If DataGridView1.Rows.Count = 0 Then
                    DataGridView1.Rows.Add()
                End If
                DataGridView1.Item(0, 0).Value = "*" '特定の列の追加
            Catch
            End Try

        End If


        'iniファイル
        If IO.File.Exists(iniFile) Then
            ' Eight values are read by position, so the settings file must list them in exactly
            ' the field order above; each line is converted implicitly to Integer.
            Dim sr As IO.StreamReader = New IO.StreamReader(iniFile)
            '更新ファイル読み込み
            hyoujiLeft = sr.ReadLine
            hyoujiTop = sr.ReadLine
            hyoujimini = sr.ReadLine
            hyoujipop = sr.ReadLine
            kaigyouKugiri = sr.ReadLine
            hyoujiTopmost = sr.ReadLine
            taskbarIn = sr.ReadLine
            shiftZuse = sr.ReadLine
            sr.Close()

            ' The form opens at the saved top-left screen position.
            Me.Location = New Point(hyoujiLeft, hyoujiTop)

            ' taskbarIn 5 hides the form from the taskbar; other values leave it shown. This comes
            ' before minimizing: under Mono, hiding a minimized form from the taskbar hangs.
            If taskbarIn = 5 Then
                Me.ShowInTaskbar = False
            End If

            ' Value 1 starts the form minimized and value 1 in the topmost setting ticks the
            ' checkbox, whose CheckedChanged handler flips TopMost from False to True.
            If hyoujimini = "1" Then
                Me.WindowState = FormWindowState.Minimized
            End If

            If hyoujiTopmost = "1" Then
                Me.CheckBox_topmost.Checked = True
            End If

            '-----------------------------------ホットキー
            'キーの追加
            If shiftZuse = 6 Then
                ' Only setting value 6 registers Shift+Z; WndProc and Form1_Closing check the same
                ' value, so the hotkey is handled and released only when it was registered.
                hotkeyID = GlobalAddAtom("GlobalHotKey " & Me.GetHashCode.ToString)
                RegisterHotKey(Me.Handle, hotkeyID, MOD_SHIFT, Keys.Z)
            End If
            '-----------------------------------

        End If

        '━━━━━━━━━━━━━━━━━━━━━━━━
        'フォルダの中のファイル取得

        'コンボボックスのリストをクリア
        ComboBox_file.Items.Clear()


        '指定フォルダ内にある指定された拡張子のファイル名を取得
        fileArray = IO.Directory.GetFiles(fileFolder, "*" & fileNameExte)

        '該当ファイルがなかった場合の処理
        If fileArray.Length = 0 Then
            ' With no phrase files the form closes during load, which still runs Form1_Closing and
            ' saves the history.
            MsgBox("ファイルがありません。" & vbCrLf & "ファイルを用意してください。")
            Me.Close()
            Exit Sub
        End If

        'コンボボックスにファイル名のみのリストを追加（拡張子を除く)
        For i As Integer = 0 To fileArray.Length - 1

            '拡張子を除くファイル名を取り出す。（これをコンボに入れないと補完できない。）
            fileNameWithoutExt = IO.Path.GetFileNameWithoutExtension(fileArray(i))

            ' Names go in without extension and folder; every place that reopens a file rebuilds
            ' the path as fileFolder\name plus fileNameExte.
            ComboBox_file.Items.Add(fileNameWithoutExt)
        Next i
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ComboBox_file.Text = IO.Path.GetFileNameWithoutExtension(fileArray(0))
        ComboBox_file.SelectedIndex = 0

        '0番目を読み込み
        fName = fileFolder & "\" & ComboBox_file.SelectedItem & fileNameExte
        ' The first file in the folder listing is loaded into the text box and list at startup.
        initProcess(fName)

    End Sub
    'Form閉じる
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles Me.Closing

        'Historyファイル作成
        Dim sw As New IO.StreamWriter(historyFile)

        ' Each grid row becomes one line of the history file; empty cells are skipped and the rest
        ' joined with commas.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim itemsText As List(Of String) = New List(Of String)()

            For n As Integer = 0 To DataGridView1.Columns.Count - 1

                ' A Nothing cell contributes nothing to the line.
                If DataGridView1(n, i).Value Is Nothing Then
                Else

                    ' Line breaks, lone line feeds too, become the literal text \r\n so each entry
                    ' stays on one line; Form1_Load reverses this.
                    itemsText.Add(DataGridView1(n, i).Value.ToString().Replace(Environment.NewLine, "\r\n").Replace(vbLf, "\r\n"))
                End If

            Next

            ' A row with only empty cells writes an empty line, which Form1_Load skips when
            ' reading back.
            sw.WriteLine(String.Join(",", itemsText))
        Next

        sw.Close()

        '-----------------------------------
        If shiftZuse = 6 Then
            'キーの解除
            UnregisterHotKey(Me.Handle, hotkeyID)
            'キーを示すアトムの削除
            GlobalDeleteAtom(hotkeyID)
        End If
        '-----------------------------------
    End Sub

    '履歴処理
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        'マウスの現在位置を取得
        '----------------------
        Dim grid1p As Point = DataGridView1.PointToScreen(DataGridView1.Location)
        ' Mouse position is converted from screen to grid coordinates so HitTest finds the cell
        ' under the pointer at click time.
        Dim gridx As Integer = System.Windows.Forms.Control.MousePosition.X - grid1p.X + DataGridView1.Left
        Dim gridy As Integer = System.Windows.Forms.Control.MousePosition.Y - grid1p.Y + DataGridView1.Top
        '----------------------

        Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(gridx, gridy)

        'セルの値を取得
        Dim str As String
        ' The cell value is taken as stored, without the \r\n conversion that ListBox1_Click
        ' applies.
        str = DataGridView1(hti.ColumnIndex, hti.RowIndex).Value

        If str = "" Then
            MsgBox("ペーストするデータがありません。")
        Else
            Try
                Clipboard.SetText(str)
                ' Minimizing hands focus to another window before Shift+Insert is sent, so the
                ' paste goes there, and the 100 ms sleep gives the paste time to run.
                Me.WindowState = FormWindowState.Minimized
                SendKeys.Send("+{INSERT}")
                System.Threading.Thread.Sleep(100)

                ' After pasting, the form stays minimized unless the topmost box is ticked, in
                ' which case it comes back to normal size.
                If Me.CheckBox_topmost.CheckState = CheckState.Unchecked Then
                    Me.WindowState = FormWindowState.Minimized
                Else
                    Me.WindowState = FormWindowState.Normal
                End If
            Catch
                MsgBox("他のクリップボードを扱うソフトウェアと競合しています。" & vbCrLf & "クリップボードに書き込みができませんでした。" & vbCrLf & vbCrLf & "もう一度試してみて下さい。")
            End Try
        End If

    End Sub
    'ファイル選択処理
    Private Sub ComboBox_file_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_file.SelectedIndexChanged
        ' Switching files rebuilds the path from the combo item and reloads the list through
        ' initProcess.
        Dim fName As String = fileFolder & "\" & ComboBox_file.SelectedItem & fileNameExte
        initProcess(fName)
    End Sub
    'ファイル読込
    Public Function initProcess(ByVal fName As String) As Integer

        ' The whole file is read as bytes so GetCode can guess its encoding before anything is
        ' decoded.
        Dim tb() As Byte = System.IO.File.ReadAllBytes(fName)
        Dim enc As System.Text.Encoding = GetCode(tb)

        ' Binary-looking bytes or a tie: read in the system's default encoding.
        If enc Is Nothing Then
            enc = System.Text.Encoding.Default
        End If

        ' The text box holds the decoded text; its Lines property then splits it into the list
        ' entries.
        RichTextBox1.Text = enc.GetString(tb)

        'RichTextbox をセットする
        '**********************************************
        Dim cnt As Integer = 0
        Dim phraseLines As New ArrayList


        ' After this loop cnt equals the line count. Example: 3 lines run cnt through 0 to 2 and
        ' leave it at 3, so the next loop copies indexes 0 to 2.
        For cnt = 0 To RichTextBox1.Lines.Length - 1
            phraseLines.Add(RichTextBox1.Lines(cnt))
            '**********************************************
        Next

        ListBox1.Items.Clear()
        For i As Integer = 0 To cnt - 1
            ListBox1.Items.Add(phraseLines.Item(i))
        Next

        ' The result is always 0; callers ignore it.
        Return 0
    End Function


    'フォルダを開く
    Private Sub フォルダを開くToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles フォルダを開くToolStripMenuItem.Click
        ' Opens fileFolder, then closes the form.
        Process.Start("EXPLORER.EXE", fileFolder)
        Me.Close()
    End Sub
    '終了
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        ' Closing through the menu also runs Form1_Closing, which saves the history and releases
        ' the hotkey.
        Me.Close()
    End Sub
    'バージョン
    Private Sub バージョンToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョンToolStripMenuItem.Click
        MsgBox("くりぼう" & vbCrLf & vbCrLf & "Version 2.1" & vbCrLf & "2020年6月1日" & vbCrLf & "by Beldaria")
    End Sub
    'ListBox1
    Private Sub ListBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseMove
        Dim msg As String
        ' IndexFromPoint gives -1 when the pointer is over no item, which clears the tooltip.
        Dim i As Integer = ListBox1.IndexFromPoint(e.Location)
        ' Tooltips are shown only when the tooltip setting is 0.
        If hyoujipop = 0 Then

            If i = -1 Then
                '位置にアイテムがないとき
                msg = ""
            Else
                '位置にアイテムがあるとき
                msg = ListBox1.Items(i).ToString()
            End If

            ToolTip1.SetToolTip(ListBox1, msg)
        End If
    End Sub
    'ListBox1のクリックイベント
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        Dim str As String = ""
        ' A click with nothing selected gives an empty string, which shows the no-data message.
        str = ListBox1.SelectedItem

        If str = "" Then
            MsgBox("ペーストするデータがありません。")
        Else
            Try

                Dim str2 As String

                ' Setting value 1 turns the literal text \r\n inside a phrase into real line
                ' breaks, so one list line can paste several lines.
                If kaigyouKugiri = 1 Then
                    str2 = str.Replace("\r\n", Environment.NewLine)
                Else
                    str2 = str
                End If

                Clipboard.SetText(str2)
                ' Same paste sequence as the history click: minimize so another window has focus,
                ' send Shift+Insert, wait 100 ms, then restore if the topmost box is ticked.
                Me.WindowState = FormWindowState.Minimized
                SendKeys.Send("+{INSERT}")
                System.Threading.Thread.Sleep(100)

                If Me.CheckBox_topmost.CheckState = CheckState.Unchecked Then
                    Me.WindowState = FormWindowState.Minimized
                Else
                    Me.WindowState = FormWindowState.Normal
                End If
            Catch
                MsgBox("他のクリップボードを扱うソフトウェアと競合しています。" & vbCrLf & "クリップボードに書き込みができませんでした。" & vbCrLf & vbCrLf & "もう一度試してみて下さい。")
            End Try
        End If

    End Sub
    'topmost
    Private Sub CheckBox_topmost_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_topmost.CheckedChanged
        ' Toggles rather than copying Checked, so TopMost follows the checkbox only while the two
        ' start in step (both False).
        Me.TopMost = Not (Me.TopMost)
    End Sub

    '文字コード取得
    Public Shared Function GetCode(ByVal bytes As Byte()) As System.Text.Encoding

        ' Guesses the encoding of raw file bytes in stages: control bytes, plain ASCII, JIS escape
        ' sequences, then a byte-pair score for Shift_JIS, EUC-JP and UTF-8. Nothing means no
        ' decision.
        Dim length As Integer = bytes.Length

        Dim c0 As Byte, c1 As Byte, c2 As Byte, c3 As Byte
        Dim i As Integer

        Dim undecided As Boolean = False

        For i = 0 To length - 1
            c0 = bytes(i)
            ' Bytes 00 to 06, 7F or FF mark the data as binary-looking unless a UTF-16 pattern is
            ' found.
            If c0 <= &H6 OrElse c0 = &H7F OrElse c0 = &HFF Then
                undecided = True
                ' A zero byte followed by an ASCII-range byte is read as UTF-16 little-endian.
                ' Example: 41 00 42 00 reaches i = 1 with byte 00, then 42, so Unicode is
                ' returned.
                If c0 = 0 AndAlso i < length - 1 AndAlso bytes(i + 1) <= &H7F Then
                    Return System.Text.Encoding.Unicode
                End If
            End If
        Next i
        ' Control bytes without that UTF-16 pattern give Nothing, and initProcess falls back to
        ' the system's default encoding.
        If undecided Then
            Return Nothing
        End If


        Dim isAscii As Boolean = True
        For i = 0 To length - 1
            c0 = bytes(i)
            ' Any ESC byte or byte of 80 or above rules out plain ASCII.
            If c0 = &H1B OrElse &H80 <= c0 Then
                isAscii = False
                Exit For
            End If
        Next i
        If isAscii Then
            Return System.Text.Encoding.ASCII
        End If


        ' Looks for ISO-2022-JP escape sequences; any recognized one returns code page 50220.
        For i = 0 To length - 3
            c0 = bytes(i)
            c1 = bytes(i + 1)
            c2 = bytes(i + 2)
            ' Only sequences starting with ESC (1B) are tested; the second and third bytes choose
            ' the character set being switched to.
            If c0 = &H1B Then
                If c1 = &H24 AndAlso c2 = &H40 Then
                    Return System.Text.Encoding.GetEncoding(50220)
                End If
                If c1 = &H24 AndAlso c2 = &H42 Then
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                If c1 = &H28 Then
                    If c2 = &H42 OrElse c2 = &H4A Then
                        Return System.Text.Encoding.GetEncoding(50220)
                    End If
                End If

                If c1 = &H28 AndAlso c2 = &H49 Then
                    Return System.Text.Encoding.GetEncoding(50220)
                End If

                ' Four- and six-byte sequences are checked only when enough bytes remain after i.
                If i < length - 3 Then
                    c3 = bytes(i + 3)
                    If c1 = &H24 AndAlso c2 = &H28 AndAlso c3 = &H44 Then
                        Return System.Text.Encoding.GetEncoding(50220)
                    End If
                    If i < length - 5 AndAlso c1 = &H26 AndAlso c2 = &H40 AndAlso c3 = &H1B AndAlso bytes(i + 4) = &H24 AndAlso bytes(i + 5) = &H42 Then
                        Return System.Text.Encoding.GetEncoding(50220)
                    End If
                End If
            End If
        Next i


        ' Each counter adds up the bytes that fit that encoding's multibyte patterns; the largest
        ' count wins below.
        Dim utf8Bytes As Integer = 0
        Dim sjisBytes As Integer = 0
        Dim eucBytes As Integer = 0

        For i = 0 To length - 2
            c0 = bytes(i)
            c1 = bytes(i + 1)

            ' Shift_JIS lead byte 81-9F or E0-FC followed by a trail byte 40-7E or 80-FC.
            If ((&H81 <= c0 AndAlso c0 <= &H9F) OrElse (&HE0 <= c0 AndAlso c0 <= &HFC)) AndAlso _
                ((&H40 <= c1 AndAlso c1 <= &H7E) OrElse (&H80 <= c1 AndAlso c1 <= &HFC)) Then
                sjisBytes += 2
                ' Skipping the trail byte stops it being counted again as the next lead byte.
                i += 1
            End If
        Next i

        For i = 0 To length - 2
            c0 = bytes(i)
            c1 = bytes(i + 1)

            ' EUC-JP two-byte pairs in A1-FE, or 8E with a half-width katakana byte A1-DF.
            If ((&HA1 <= c0 AndAlso c0 <= &HFE) AndAlso (&HA1 <= c1 AndAlso c1 <= &HFE)) OrElse _
                (c0 = &H8E AndAlso (&HA1 <= c1 AndAlso c1 <= &HDF)) Then
                eucBytes += 2
                i += 1
            ElseIf i < length - 2 Then
                c2 = bytes(i + 2)
                ' Three-byte EUC-JP form: 8F followed by two bytes in A1-FE.
                If c0 = &H8F AndAlso (&HA1 <= c1 AndAlso c1 <= &HFE) AndAlso _
                    (&HA1 <= c2 AndAlso c2 <= &HFE) Then
                    eucBytes += 3
                    i += 2
                End If
            End If
        Next i

        For i = 0 To length - 2
            c0 = bytes(i)
            c1 = bytes(i + 1)
            ' UTF-8 two-byte form: lead C0-DF with one continuation byte 80-BF.
            If ((&HC0 <= c0 AndAlso c0 <= &HDF) AndAlso (&H80 <= c1 AndAlso c1 <= &HBF)) Then
                utf8Bytes += 2
                i += 1
            ElseIf i < length - 2 Then
                c2 = bytes(i + 2)
                ' UTF-8 three-byte form: lead E0-EF with two continuation bytes; four-byte
                ' sequences are not scored.
                If ((&HE0 <= c0 AndAlso c0 <= &HEF) AndAlso _
                    (&H80 <= c1 AndAlso c1 <= &HBF) AndAlso _
                    (&H80 <= c2 AndAlso c2 <= &HBF)) Then
                    utf8Bytes += 3
                    i += 2
                End If
            End If
        Next i

        ' The winning count must be strictly ahead of both others, so a tie returns Nothing.
        ' Example: E3 81 82 gives utf8Bytes 3, sjisBytes 2 and eucBytes 0, so UTF-8 is chosen.
        If eucBytes > sjisBytes AndAlso eucBytes > utf8Bytes Then
            Return System.Text.Encoding.GetEncoding(51932)
        ElseIf sjisBytes > eucBytes AndAlso sjisBytes > utf8Bytes Then
            Return System.Text.Encoding.GetEncoding(932)
        ElseIf utf8Bytes > eucBytes AndAlso utf8Bytes > sjisBytes Then
            Return System.Text.Encoding.UTF8
        End If
        Return Nothing
    End Function
    'オプション
    Private Sub Option1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Option1ToolStripMenuItem.Click
        ' Form2 is shown modally with this form as owner and disposed once it closes.
        Dim form As Form2 = New Form2()
        'フォームを表示する
        form.ShowDialog(Me)
        'リソースを解放する。
        form.Dispose()
    End Sub
    '全行貼り付け
    Private Sub Button_all_Click(sender As Object, e As EventArgs) Handles Button_all.Click
        Dim str As String = ""
        Dim clipstr As String = ""

        ' The form is minimized first, so the paste below goes to whichever window takes focus.
        Me.WindowState = FormWindowState.Minimized

        ' Each list line is added, converted when the setting is 1, and followed by a line break,
        ' so the result ends with one.
        For i As Integer = 0 To ListBox1.Items.Count - 1

            str = ListBox1.Items(i)

            If kaigyouKugiri = 1 Then
                clipstr = clipstr + str.Replace("\r\n", Environment.NewLine)
            Else
                clipstr = clipstr + str
            End If

            ' Every item, even an empty one, adds a line break.
            clipstr = clipstr + Environment.NewLine
        Next
        ' An empty file leaves clipstr empty, which Clipboard.SetText rejects.
        If clipstr = "" Then
            MsgBox("ペーストするデータがありません。")
        Else
            Clipboard.SetText(clipstr)
            SendKeys.Send("+{INSERT}")
            System.Threading.Thread.Sleep(100)
        End If
        clipstr = ""

        If Me.CheckBox_topmost.CheckState = CheckState.Unchecked Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub
    'ホットキー用
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base handler runs first so the form processes every message as usual; only the
        ' hotkey message gets extra handling.
        MyBase.WndProc(m)
        'ホットキーが押された場合の処理
        If m.Msg = WM_HOTKEY Then
            ' The hotkey toggles the window between minimized and normal, and only when setting
            ' value 6 registered it.
            If shiftZuse = 6 Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                Else
                    Me.WindowState = FormWindowState.Minimized
                End If
            End If
        End If
    End Sub
End Class
