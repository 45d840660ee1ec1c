''' <summary>
''' The save-changes prompt shown when the project is closed with unsaved changes.
''' </summary>
Public Class Form5
    Inherits System.Windows.Forms.Form
    Friend WithEvents YesButton As New Button With {.Text = "Yes", .Location = New Point(20, 60), .Width = 90}
    Friend WithEvents NoButton As New Button With {.Text = "No", .Location = New Point(125, 60), .Width = 90}
    Friend WithEvents CancelButton1 As New Button With {.Text = "Cancel", .Location = New Point(230, 60), .Width = 90}

    Public Sub New()
        Text = "Save Changes"
        ClientSize = New Size(340, 100)
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        Controls.Add(New System.Windows.Forms.Label With {.Text = "Do you want to save the changes before closing?", .Location = New Point(20, 20), .AutoSize = True})
        Controls.AddRange(New Control() {YesButton, NoButton, CancelButton1})
    End Sub

    ' Save, then close the program; a cancelled save dialog leaves indexchange set and the program open.
    Private Sub YesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YesButton.Click
        Close()
        Form1.SaveToolStripMenuItem_Click(sender, e)
        If indexchange = 0 Then Form1.Close()
    End Sub

    Private Sub NoButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoButton.Click
        Close()
        indexchange = 0
        Form1.Close()
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton1.Click
        Close()
    End Sub
End Class
