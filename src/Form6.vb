''' <summary>
''' Help on the anchor inputs drawn on the anchor sketch.
''' </summary>
Public Class Form6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole form is built here: one label fills the client area, so the fixed 460 by 230
    ''' client size limits how much of the help text can show.
    ''' </summary>
    Public Sub New()
        Text = "Anchor Input Help"
        ClientSize = New Size(460, 230)
        StartPosition = FormStartPosition.CenterScreen
        ' Docked to fill with 10-pixel padding, the label wraps long lines inside the form; vbCrLf
        ' separates the entries, and the doubled one leaves a blank line before the closing
        ' instruction.
        Controls.Add(New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .Padding = New Padding(10), .Text =
            "da : outside diameter of the anchor, in." & vbCrLf &
            "Ase : effective cross-sectional area of the anchor, in.²" & vbCrLf &
            "Abrg : net bearing area of the head of a headed stud or bolt, in.²" & vbCrLf &
            "eh : distance from the inner surface of the shaft of a J- or L-bolt to the outer tip of the hook, in." & vbCrLf &
            "hef : effective embedment depth of the anchor, in." & vbCrLf &
            "ha : thickness of the member in which the anchor is placed, in." & vbCrLf & vbCrLf &
            "Enter each value in the box placed on the sketch where that dimension is shown."})
    End Sub
End Class
