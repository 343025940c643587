''' <summary>
''' Handlers get the object that raised the event and a ClipboardEventArgs.
''' </summary>
Public Delegate Sub cbEventHandler(sender As Object, ev As ClipboardEventArgs)

''' <summary>
''' The text that the clipboard holds now.
''' </summary>
Public Class ClipboardEventArgs
    Inherits EventArgs

    Private _text As String

    Public Sub New(ByVal text As String)
        _text = text
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return _text
        End Get
    End Property
End Class

''' <summary>
''' Watches the clipboard while the form has a window and raises ClipboardHandler once for each new text.
''' </summary>
Public Class MyClipboardViewer
    Private WithEvents timer As New Timer With {.Interval = 500}
    Private lastText As String

    Public Event ClipboardHandler As cbEventHandler

    Public Sub New(ByVal form As Form)
        AddHandler form.HandleCreated, Sub() timer.Start()
        AddHandler form.HandleDestroyed, Sub() timer.Stop()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        If Not Clipboard.ContainsText() Then
            Exit Sub
        End If

        Dim text As String = Clipboard.GetText()
        ' Nothing and "" compare equal, so an empty clipboard text is never reported.
        If text <> lastText Then
            lastText = text
            RaiseEvent ClipboardHandler(Me, New ClipboardEventArgs(text))
        End If
    End Sub
End Class
