''' <summary>
''' Shown while Run Analysis works.
''' </summary>
Public Class WaitForm2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "Run Analysis"
        ClientSize = New Size(260, 70)
        StartPosition = FormStartPosition.CenterScreen
        ' With no control box the title bar carries no close, minimize or maximize buttons, and
        ' the label fills the whole client area.
        ControlBox = False
        Controls.Add(New System.Windows.Forms.Label With {.Text = "Please wait, the analysis is running...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
