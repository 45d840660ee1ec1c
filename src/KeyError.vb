''' <summary>
''' The security key message: shows the global ErrorMsg.
''' </summary>
Public Class KeyError
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled from ErrorMsg at Load, so the caller sets ErrorMsg before showing the form.
    ''' </summary>
    Private ReadOnly Message As New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "Security Key"
        ClientSize = New Size(380, 120)
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        Controls.Add(Message)
        Controls.Add(OK)
    End Sub

    ''' <summary>
    ''' Load runs once per form instance, so a shown instance keeps the message it read then.
    ''' </summary>
    Private Sub KeyError_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Message.Text = ErrorMsg
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        Close()
    End Sub
End Class
