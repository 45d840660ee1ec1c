''' <summary>
''' Help > About: the program's title and version.
''' </summary>
Public Class FormAbout
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills whatever space the bottom-docked OK button leaves; its text is set at Load.
    ''' </summary>
    Private ReadOnly Info As New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "About"
        ClientSize = New Size(320, 120)
        StartPosition = FormStartPosition.CenterParent
        ' OK is added last, so docking places it at the bottom first and Info fills the rest.
        Controls.Add(Info)
        Controls.Add(OK)
    End Sub

    Private Sub FormAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Title and PrVersion are read when the form loads, not when it is built.
        Info.Text = Title & vbCrLf & "Version " & PrVersion
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        Close()
    End Sub
End Class
