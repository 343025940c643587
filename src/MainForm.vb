''' <summary>
''' Handlers get the object that raised the event and a ClipboardEventArgs.
''' </summary>
Public Delegate Sub cbEventHandler(sender As Object, ev As ClipboardEventArgs)
