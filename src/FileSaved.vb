''' <summary>
''' The note shown after Save.
''' </summary>
Public Class FileSaved
    Inherits System.Windows.Forms.Form
    Private WithEvents OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}
    ''' <summary>
    ''' Protected so that a derived note, such as the Save As Default one, can replace this text and
    ''' keep the same layout.
    ''' </summary>
    Protected ReadOnly Note As New System.Windows.Forms.Label With {.Text = "The file has been saved.", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Text = "Save"
        ClientSize = New Size(300, 90)
        StartPosition = FormStartPosition.CenterScreen
        ' Note is added before OK, so the bottom-docked button claims its strip first and the
        ' filled label takes the rest.
        Controls.Add(Note)
        Controls.Add(OK)
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        Close()
    End Sub
End Class
