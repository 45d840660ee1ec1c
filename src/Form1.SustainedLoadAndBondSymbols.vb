' Paints subscripted symbols beside the controls of a group box and two panels. Each symbol is
' built from a base letter, then a smaller suffix string drawn a few pixels right and lower, and
' sometimes a trailing comma. All positions are scaled by the shared dpiRATIO field. Each handler
' runs on every repaint, so it creates its fonts, draws, and disposes them before returning.
Imports System.Drawing.Printing
Imports PdfSharp
Imports PdfSharp.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws three bold symbols at design x 98, 370 and 633. At dpiRATIO 1.5, the first base letter
    ''' lands at (147, 42) and its suffix at (165, 49.5).
    ''' </summary>
    Private Sub GroupBox101_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox101.Paint
        Dim g As Graphics = e.Graphics
        Dim fntAth_Large As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim fntAth_Med As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Dim fntHt_Large As New Font("Microsoft Sans Serif", 11, FontStyle.Bold)


        ' Positions are design-time pixels multiplied by dpiRATIO so the symbols stay beside the
        ' panel's controls at any DPI setting. Font sizes are in points and already follow the
        ' DPI, so they are not multiplied.
        g.DrawString("N", fntAth_Large, Brushes.Black, 98 * dpiRATIO, 28 * dpiRATIO)
        ' The suffix sits 5 design pixels below the base and uses an 8 point font, so it reads as
        ' a subscript.
        g.DrawString("u s", fntAth_Med, Brushes.Black, 110 * dpiRATIO, 33 * dpiRATIO)
        ' The comma uses an 11 point font at y 30 so it lines up with the base text after the
        ' subscript.
        g.DrawString(",", fntHt_Large, Brushes.Black, 116 * dpiRATIO, 30 * dpiRATIO)

        g.DrawString("M", fntAth_Large, Brushes.Black, 370 * dpiRATIO, 28 * dpiRATIO)
        g.DrawString("ux s", fntAth_Med, Brushes.Black, 383 * dpiRATIO, 33 * dpiRATIO)
        g.DrawString(",", fntHt_Large, Brushes.Black, 396 * dpiRATIO, 30 * dpiRATIO)

        g.DrawString("M", fntAth_Large, Brushes.Black, 633 * dpiRATIO, 28 * dpiRATIO)
        g.DrawString("uy s", fntAth_Med, Brushes.Black, 646 * dpiRATIO, 33 * dpiRATIO)
        g.DrawString(",", fntHt_Large, Brushes.Black, 659 * dpiRATIO, 30 * dpiRATIO)


        ' Fonts are created on every paint, so disposing them here stops GDI handles piling up
        ' across repeated repaints.
        fntAth_Large.Dispose() : fntAth_Med.Dispose() : fntHt_Large.Dispose()
    End Sub

    Private Sub Panel13_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel13.Paint
        Dim g As Graphics = e.Graphics
        Dim fntAth As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Dim fntAth_SMALL As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        Dim fntHt As New Font("Microsoft Sans Serif", 11, FontStyle.Regular)
        ' The Symbol font maps Latin letters to Greek glyphs, so the letters drawn with it appear
        ' as Greek symbols.
        Dim fntSym As New Font("Symbol", 12, FontStyle.Regular)

        g.DrawString("k", fntAth, Brushes.Black, 117 * dpiRATIO, 30 * dpiRATIO)
        g.DrawString("c", fntAth_SMALL, Brushes.Black, 125 * dpiRATIO, 35 * dpiRATIO)
        ' Rows at design y 30, 65 and 100 stack the labels in a column 35 design pixels apart.
        g.DrawString("c", fntAth, Brushes.Black, 111 * dpiRATIO, 65 * dpiRATIO)
        g.DrawString("ac", fntAth_SMALL, Brushes.Black, 119 * dpiRATIO, 70 * dpiRATIO)
        g.DrawString("V", fntAth, Brushes.Black, 109 * dpiRATIO, 100 * dpiRATIO)
        g.DrawString("sa", fntAth_SMALL, Brushes.Black, 119 * dpiRATIO, 105 * dpiRATIO)
        g.DrawString("Y", fntSym, Brushes.Black, 500 * dpiRATIO, 30 * dpiRATIO)

        g.DrawString("c N", fntAth_SMALL, Brushes.Black, 515 * dpiRATIO, 39 * dpiRATIO)
        g.DrawString(",", fntHt, Brushes.Black, 521 * dpiRATIO, 35 * dpiRATIO)
        g.DrawString("N", fntAth, Brushes.Black, 514 * dpiRATIO, 65 * dpiRATIO)
        g.DrawString("p", fntAth_SMALL, Brushes.Black, 525 * dpiRATIO, 70 * dpiRATIO)
        ' Under the 12 point Symbol base, the suffix drops 8 design pixels rather than the 5 used
        ' with the 10 point font.
        g.DrawString("l", fntSym, Brushes.Black, 514 * dpiRATIO, 100 * dpiRATIO)
        g.DrawString("a", fntAth_SMALL, Brushes.Black, 525 * dpiRATIO, 108 * dpiRATIO)
        
        
        fntAth.Dispose() : fntAth_SMALL.Dispose() : fntHt.Dispose() : fntSym.Dispose()
    End Sub

    Private Sub Panel14_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel14.Paint
        Dim g As Graphics = e.Graphics
        Dim fntSym As New Font("Symbol", 12, FontStyle.Regular)
        Dim fntAth_SMALL As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)

        ' Both labels share y 150 and differ only in their suffix, each drawn 10 pixels right of
        ' and 8 below its Greek base.
        g.DrawString("t", fntSym, Brushes.Black, 425 * dpiRATIO, 150 * dpiRATIO)
        g.DrawString("uncr", fntAth_SMALL, Brushes.Black, 435 * dpiRATIO, 158 * dpiRATIO)
        g.DrawString("t", fntSym, Brushes.Black, 565 * dpiRATIO, 150 * dpiRATIO)
        g.DrawString("cr", fntAth_SMALL, Brushes.Black, 575 * dpiRATIO, 158 * dpiRATIO)
       

        fntSym.Dispose() : fntAth_SMALL.Dispose()
    End Sub


End Class
