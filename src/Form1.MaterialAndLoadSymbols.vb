' Paints engineering symbols with subscripts onto three panels, each in its own Paint handler.
' Each handler creates its fonts and draws a main letter in a 10-point bold font, then its
' subscript in an 8-point bold font a few layout units to the right and lower. It then disposes
' the fonts before returning. Every position is multiplied by the shared dpiRATIO field, so the
' labels follow whatever value it holds at repaint time.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the labels f'c, εc0 and εcu. Coordinates are layout units multiplied by dpiRATIO.
    ''' </summary>
    Private Sub Panel3_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

        ' The fonts are rebuilt on every paint and disposed at the end, so no font outlives a
        ' single repaint.
        Dim dbFont As New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim dbFont9 As New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        ' In the Symbol font the letter "e" renders as the Greek ε that the summary names, which
        ' is why plain "e" is drawn below.
        Dim syFont As New System.Drawing.Font("Symbol", 12, FontStyle.Bold)
        Dim g As System.Drawing.Graphics = e.Graphics
        ' With dpiRATIO = 1.5, f' lands at (210, 45) and its subscript c at (222, 55.5), keeping
        ' the 8-right, 7-down offset scaled.
        g.DrawString("f'", dbFont, Brushes.Black, 140 * dpiRATIO, 30 * dpiRATIO)
        g.DrawString("c", dbFont9, Brushes.Black, 148 * dpiRATIO, 37 * dpiRATIO)
        g.DrawString("e", syFont, Brushes.Black, 350 * dpiRATIO, 30 * dpiRATIO)
        g.DrawString("c0", dbFont9, Brushes.Black, 360 * dpiRATIO, 37 * dpiRATIO)
        g.DrawString("e", syFont, Brushes.Black, 570 * dpiRATIO, 30 * dpiRATIO)
        g.DrawString("cu", dbFont9, Brushes.Black, 580 * dpiRATIO, 37 * dpiRATIO)



        ' Only the fonts are disposed; the Graphics belongs to the paint event arguments and is
        ' left alone.
        dbFont.Dispose() : dbFont9.Dispose() : syFont.Dispose()
    End Sub
    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim dbFont As New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim dbFont9 As New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim g As System.Drawing.Graphics = e.Graphics
        ' Subscripts here sit 5 units right and 7 down from their base letter.
        g.DrawString("f", dbFont, Brushes.Black, 325 * dpiRATIO, 33 * dpiRATIO)
        g.DrawString("uta", dbFont9, Brushes.Black, 330 * dpiRATIO, 40 * dpiRATIO)
        g.DrawString("f", dbFont, Brushes.Black, 505 * dpiRATIO, 33 * dpiRATIO)
        g.DrawString("ya", dbFont9, Brushes.Black, 510 * dpiRATIO, 40 * dpiRATIO)
        dbFont.Dispose() : dbFont9.Dispose()
    End Sub

    Private Sub Panel10_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel10.Paint
        Dim dbFont As New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim dbFont9 As New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim g As System.Drawing.Graphics = e.Graphics
        ' The labels stack in one column, with y values fixed per row; each subscript is 5 units
        ' below its letter.
        g.DrawString("N", dbFont, Brushes.Black, 392 * dpiRATIO, 35 * dpiRATIO)
        g.DrawString("u", dbFont9, Brushes.Black, 404 * dpiRATIO, 40 * dpiRATIO)
        ' M starts 7 units left of N, so both subscripts clear their wider or narrower base
        ' letter.
        g.DrawString("M", dbFont, Brushes.Black, 385 * dpiRATIO, 118 * dpiRATIO)
        g.DrawString("ux", dbFont9, Brushes.Black, 397 * dpiRATIO, 123 * dpiRATIO)
        g.DrawString("M", dbFont, Brushes.Black, 385 * dpiRATIO, 199 * dpiRATIO)
        g.DrawString("uy", dbFont9, Brushes.Black, 397 * dpiRATIO, 204 * dpiRATIO)
        g.DrawString("V", dbFont, Brushes.Black, 388 * dpiRATIO, 349 * dpiRATIO)
        g.DrawString("ux", dbFont9, Brushes.Black, 397 * dpiRATIO, 354 * dpiRATIO)
        g.DrawString("V", dbFont, Brushes.Black, 388 * dpiRATIO, 418 * dpiRATIO)
        g.DrawString("uy", dbFont9, Brushes.Black, 397 * dpiRATIO, 423 * dpiRATIO)
        g.DrawString("M", dbFont, Brushes.Black, 385 * dpiRATIO, 486 * dpiRATIO)
        g.DrawString("uz", dbFont9, Brushes.Black, 397 * dpiRATIO, 491 * dpiRATIO)


        dbFont.Dispose() : dbFont9.Dispose()
    End Sub

End Class
