' Paint handlers that draw symbol labels, each a base letter in a 10-point bold font followed by a
' smaller 8-point string set lower and to the right so it reads like a subscript. Every coordinate
' is multiplied by the dpiRATIO field, so the labels keep their place on the control at any scale,
' and fonts are created per paint and disposed before returning.
Imports System.Security.Cryptography
Imports System.Math
Imports System.IO.Compression
Imports System.Net.Mail
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Panel16_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel16.Paint
        Dim g As Graphics = e.Graphics
        Dim f As Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim f2 As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        ' The small text starts 10 units right and 5 units lower than the base letter; with
        ' dpiRATIO of 1.5, (88, 67) becomes (132, 100.5).
        g.DrawString("e", f, Brushes.Black, 88 * dpiRATIO, 67 * dpiRATIO)
        g.DrawString("x", f2, Brushes.Black, 98 * dpiRATIO, 72 * dpiRATIO)


        g.DrawString("e", f, Brushes.Black, 188 * dpiRATIO, 67 * dpiRATIO)
        g.DrawString("y", f2, Brushes.Black, 198 * dpiRATIO, 72 * dpiRATIO)
       
        ' Fonts are made on every repaint, so they are released here instead of holding GDI
        ' handles until finalization.
        f.Dispose() : f2.Dispose()
    End Sub

 
    Private Sub GroupBox151_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox151.Paint
        Dim g As Graphics = e.Graphics
        Dim f As Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim f2 As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim f4 As Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
        g.DrawString("L", f, Brushes.Black, 170 * dpiRATIO, 12 * dpiRATIO)
        ' The two spaces in the subscript leave room for the comma drawn next, 7 units further
        ' right in the larger 11-point font.
        g.DrawString("p  x", f2, Brushes.Black, 178 * dpiRATIO, 17 * dpiRATIO)
        g.DrawString(",", f4, Brushes.Black, 185 * dpiRATIO, 14 * dpiRATIO)

        g.DrawString("L", f, Brushes.Black, 270 * dpiRATIO, 12 * dpiRATIO)
        g.DrawString("p  y", f2, Brushes.Black, 278 * dpiRATIO, 17 * dpiRATIO)
        g.DrawString(",", f4, Brushes.Black, 285 * dpiRATIO, 14 * dpiRATIO)
        ' The second row sits 30 units lower and repeats the same offsets in columns 100 units
        ' apart.
        g.DrawString("c", f, Brushes.Black, 70 * dpiRATIO, 42 * dpiRATIO)
        g.DrawString("p  L", f2, Brushes.Black, 78 * dpiRATIO, 47 * dpiRATIO)
        g.DrawString(",", f4, Brushes.Black, 85 * dpiRATIO, 44 * dpiRATIO)

        g.DrawString("c", f, Brushes.Black, 170 * dpiRATIO, 42 * dpiRATIO)
        g.DrawString("p  R", f2, Brushes.Black, 178 * dpiRATIO, 47 * dpiRATIO)
        g.DrawString(",", f4, Brushes.Black, 185 * dpiRATIO, 44 * dpiRATIO)

        g.DrawString("c", f, Brushes.Black, 270 * dpiRATIO, 42 * dpiRATIO)
        g.DrawString("p  T", f2, Brushes.Black, 278 * dpiRATIO, 47 * dpiRATIO)
        g.DrawString(",", f4, Brushes.Black, 285 * dpiRATIO, 44 * dpiRATIO)

        g.DrawString("c", f, Brushes.Black, 370 * dpiRATIO, 42 * dpiRATIO)
        g.DrawString("p  B", f2, Brushes.Black, 378 * dpiRATIO, 47 * dpiRATIO)
        g.DrawString(",", f4, Brushes.Black, 385 * dpiRATIO, 44 * dpiRATIO)
        f.Dispose() : f2.Dispose() : f4.Dispose()
    End Sub

 
  
End Class
