''' <summary>
''' The note shown after Save As Default.
''' </summary>
Public Class FileSavedAsDefault
    Inherits FileSaved

    Public Sub New()
        Text = "Save As Default"
        Note.Text = "The current input has been saved as the default input."
    End Sub
End Class
