Imports System.Reflection
Imports WindowsApp_clipboard01

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's own Form1 default instance in a new working folder holding ini\ and file\,
''' and drives it as a user would.
''' </summary>
Module Running
    Public Const Phrases As String = "おはよう" & vbCrLf & "a\r\nb" & vbCrLf & "こんにちは"

    ''' <summary>
    ''' cfg holds the eight settings separated by spaces; files maps names without .txt to bytes.
    ''' </summary>
    Function Start(Optional cfg As String = Nothing, Optional history As String = Nothing,
                   Optional files As Dictionary(Of String, Byte()) = Nothing) As Form1
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "ini"))
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "file"))
        Environment.CurrentDirectory = folder
        If files Is Nothing Then
            files = New Dictionary(Of String, Byte()) From {{"a", Text.Encoding.UTF8.GetBytes(Phrases)}}
        End If
        For Each name As String In files.Keys
            IO.File.WriteAllBytes("file/" & name & ".txt", files(name))
        Next
        If cfg IsNot Nothing Then
            IO.File.WriteAllLines("ini/clibo.cfg", cfg.Split(" "c))
        End If
        If history IsNot Nothing Then
            IO.File.WriteAllText("ini/hisFile.txt", history)
        End If
        Return Restart()
    End Function

    ''' <summary>
    ''' Starts the program again in the current working folder.
    ''' </summary>
    Function Restart() As Form1
        ' Text left on the clipboard by an earlier test would reach the history.
        Clipboard.Clear()
        Dim form As Form1 = Global.WindowsApp_clipboard01.My.MyProject.Forms.Form1
        form.Show()
        Pump(100)
        Return form
    End Function

    Function Rows(ByVal form As Form1) As String()
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Copies text in another program.
    ''' </summary>
    Sub CopyElsewhere(ByVal text As String)
        Dim xclip As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard") With {
            .UseShellExecute = False, .RedirectStandardInput = True})
        xclip.StandardInput.Write(text)
        xclip.StandardInput.Close()
        xclip.WaitForExit()
    End Sub

    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(5)
        Do Until condition()
            If Now > until Then
                Return False
            End If
            Pump(50)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Raises a control's event the way a click or mouse move of the user does.
    ''' </summary>
    Sub Raise(ByVal control As Control, ByVal onMethod As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    Sub CloseAll()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
        Pump(50)
    End Sub
End Module
