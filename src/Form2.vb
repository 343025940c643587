' Settings dialog that keeps eight values in a plain text file, one per line, in a fixed order.
' Load reads the lines into text boxes, and six flag lines also set matching check boxes, whose
' handlers write flag codes back into those text boxes. OK saves the eight text boxes in the same
' order, so the load and save orders must stay matched. Cancel closes without saving.
Imports System.IO

Public Class Form2
    ''' <summary>
    ''' Relative path, so it resolves against the current working directory.
    ''' </summary>
    Dim iniFile As String = "ini/clibo.cfg"

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places the dialog 100 px left of and 30 px below the owner's corner, so the form must be
        ' shown with an owner.
        Location = New Point(Me.Owner.Location.X - 100, Me.Owner.Location.Y + 30)

        If File.Exists(iniFile) = True Then
            ' If the file has fewer than eight lines, the later ReadLine calls return Nothing,
            ' which leaves those text boxes empty and their check boxes unchecked.
            Dim r As New System.IO.StreamReader(iniFile)
            TextBox1.Text = r.ReadLine
            TextBox2.Text = r.ReadLine
            TextBox3.Text = r.ReadLine
            TextBox4.Text = r.ReadLine
            TextBox5.Text = r.ReadLine
            TextBox_topmost.Text = r.ReadLine
            TextBox_taskbar.Text = r.ReadLine
            TextBox_shiftZ.Text = r.ReadLine
            r.Close()

            ' Setting Checked fires the handler only when the value changes. An unknown value such
            ' as "2" leaves the box unchecked, keeps "2" in the text box, and saves it back
            ' unchanged.
            If TextBox3.Text = "1" Then
                CheckBox1_mini.Checked = True
            Else
                CheckBox1_mini.Checked = False
            End If

            If TextBox4.Text = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            If TextBox5.Text = "1" Then
                CheckBox_kaigyou.Checked = True
            Else
                CheckBox_kaigyou.Checked = False
            End If

            If TextBox_topmost.Text = "1" Then
                CheckBox_topmost.Checked = True
            Else
                CheckBox_topmost.Checked = False
            End If

            ' This flag is stored as "5" and the next one as "6", not "1". The handlers below
            ' write the same codes.
            If TextBox_taskbar.Text = "5" Then
                CheckBox_taskbar.Checked = True
            Else
                CheckBox_taskbar.Checked = False
            End If

            If TextBox_shiftZ.Text = "6" Then
                CheckBox_shiftZ.Checked = True
            Else
                CheckBox_shiftZ.Checked = False
            End If

        Else
            ' These are the defaults when no file exists. The check boxes are not set here, so
            ' they keep their designer state.
            TextBox1.Text = "120"
            TextBox2.Text = "120"
            TextBox3.Text = "0"
            TextBox4.Text = "0"
            TextBox5.Text = "1"
            TextBox_topmost.Text = "0"
            TextBox_taskbar.Text = "0"
            TextBox_shiftZ.Text = "0"

        End If
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        'ファイル書き込み
        Dim w As New System.IO.StreamWriter(iniFile)
        w.WriteLine(TextBox1.Text)
        w.WriteLine(TextBox2.Text)
        w.WriteLine(TextBox3.Text)
        w.WriteLine(TextBox4.Text)
        w.WriteLine(TextBox5.Text)
        w.WriteLine(TextBox_topmost.Text)
        w.WriteLine(TextBox_taskbar.Text)
        w.WriteLine(TextBox_shiftZ.Text)
        w.Close()

        Me.Close()
    End Sub

    Private Sub Button_cancel_Click(sender As Object, e As EventArgs) Handles Button_cancel.Click
        ' Closes without writing, so any edits are discarded.
        Me.Close()
    End Sub

    Private Sub Button_position_Click(sender As Object, e As EventArgs) Handles Button_position.Click
        ' Copies the main form's current position, and the integers become strings through
        ' implicit conversion.
        TextBox1.Text = Form1.Left
        TextBox2.Text = Form1.Top
    End Sub

    ''' <summary>
    ''' Each handler keeps its text box in step with its check box, and that text is what OK saves.
    ''' </summary>
    Private Sub CheckBox1_mini_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1_mini.CheckedChanged
        If CheckBox1_mini.Checked Then
            TextBox3.Text = "1"
        Else
            TextBox3.Text = "0"
        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            TextBox4.Text = "1"
        Else
            TextBox4.Text = "0"
        End If

    End Sub

    Private Sub CheckBox_kaigyou_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_kaigyou.CheckedChanged
        If CheckBox_kaigyou.Checked Then
            TextBox5.Text = "1"
        Else
            TextBox5.Text = "0"
        End If
    End Sub

    Private Sub CheckBox_topmost_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_topmost.CheckedChanged
        If CheckBox_topmost.Checked Then
            TextBox_topmost.Text = "1"
        Else
            TextBox_topmost.Text = "0"
        End If
    End Sub

    Private Sub CheckBox_taskbar_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_taskbar.CheckedChanged
        If CheckBox_taskbar.Checked Then
            TextBox_taskbar.Text = "5"
        Else
            TextBox_taskbar.Text = "0"
        End If
    End Sub

    Private Sub CheckBox_shiftZ_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_shiftZ.CheckedChanged
        If CheckBox_shiftZ.Checked Then
            TextBox_shiftZ.Text = "6"
        Else
            TextBox_shiftZ.Text = "0"
        End If
    End Sub
End Class
