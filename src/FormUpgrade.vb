''' <summary>
''' Help > Upgrade License Key. The menu item is enabled only with a security key attached.
''' </summary>
Public Class FormUpgrade
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "Upgrade License Key"
        ClientSize = New Size(320, 80)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(New System.Windows.Forms.Label With {.Text = "Contact the vendor with the serial number of your key to upgrade it.", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
