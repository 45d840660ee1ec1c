''' <summary>
''' The note shown after Save As Default.
''' </summary>
Public Class FileSavedAsDefault
    Inherits System.Windows.Forms.Form
    Private WithEvents OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "Save As Default"
        ClientSize = New Size(300, 90)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New System.Windows.Forms.Label With {.Text = "The current input has been saved as the default input.", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Controls.Add(OK)
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        Close()
    End Sub
End Class
