''' <summary>
''' Empty body; all labels and lists are built by InitializeComponent alone.
''' </summary>
Public Class FormDebug

End Class
