Imports WindowsApp_clipboard01

''' <summary>
''' The options dialog is driven from inside its own message loop while Form1's menu click waits for
''' it to close.
''' </summary>
Public Class Form2Tests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' Acts on the options dialog once Form1's menu has opened it.
    ''' </summary>
    Private Sub WhenOptionsOpen(ByVal act As Action(Of Form2))
        ' The timer is armed before the menu click, since that click returns only after the dialog
        ' is closed. Its ticks still run inside the dialog's message loop, every 100 ms until a
        ' Form2 is open.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form2 = Application.OpenForms.OfType(Of Form2).FirstOrDefault()
                                   If dialog IsNot Nothing Then
                                       ' The timer is disposed before act runs, so a later tick
                                       ' cannot act on the same dialog a second time.
                                       timer.Dispose()
                                       act(dialog)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    Private Function Shown(ByVal dialog As Form2) As String
        ' The boxes are joined in cfg file order, so the result compares directly with a string
        ' given to Start.
        Return String.Join(" ", dialog.TextBox1.Text, dialog.TextBox2.Text, dialog.TextBox3.Text, dialog.TextBox4.Text,
                           dialog.TextBox5.Text, dialog.TextBox_topmost.Text, dialog.TextBox_taskbar.Text, dialog.TextBox_shiftZ.Text)
    End Function

    <Fact>
    Public Sub J10_OptionsShowTheSettingsOkWritesThemCancelWritesNothing()
        Dim form As Form1 = Start()
        Dim seen As String = Nothing
        Dim shiftZChecked As Boolean

        WhenOptionsOpen(Sub(dialog)
                            seen = Shown(dialog)
                            dialog.Button_position.PerformClick()
                            dialog.Button_cancel.PerformClick()
                        End Sub)
        form.Option1ToolStripMenuItem.PerformClick()
        ' Start wrote no cfg file here, so these are the values the program falls back to.
        Assert.Equal("120 120 0 0 1 0 0 0", seen)
        ' Cancel writes nothing, even after the position button has changed the dialog.
        Assert.False(IO.File.Exists("ini/clibo.cfg"))

        WhenOptionsOpen(Sub(dialog)
                            dialog.Button_position.PerformClick()
                            dialog.CheckBox_shiftZ.Checked = True
                            dialog.Button_OK.PerformClick()
                        End Sub)
        form.Option1ToolStripMenuItem.PerformClick()
        ' The position button takes the form's current Left and Top, and the checked shift-Z box
        ' is saved as 6.
        Dim saved As String() = {form.Left.ToString(), form.Top.ToString(), "0", "0", "1", "0", "0", "6"}
        Assert.Equal(saved, IO.File.ReadAllLines("ini/clibo.cfg"))

        WhenOptionsOpen(Sub(dialog)
                            seen = Shown(dialog)
                            shiftZChecked = dialog.CheckBox_shiftZ.Checked
                            dialog.Button_cancel.PerformClick()
                        End Sub)
        form.Option1ToolStripMenuItem.PerformClick()
        ' Reopening the dialog must show the saved values and the checked box.
        Assert.Equal(String.Join(" ", saved), seen)
        Assert.True(shiftZChecked)
    End Sub
End Class
