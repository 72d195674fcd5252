''' <summary>
''' The window that LowMemoryAction shows while it waits for free memory.
''' </summary>
Public Class FormMsgBox

End Class
