Imports System.Text.RegularExpressions
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

''' <summary>
''' Writes the detailed and the simple PDF report. Each writer continues the current line at its
''' report's cursor and wraps within the text width; a line past the bottom margin starts a new
''' page in the document that owns the current page, and leaves it in the page and gfx passed in
''' (the Module1 globals).
''' </summary>
Public Module Output
    ''' <summary>
    ''' Base size in points for body text; the script fonts and the script offsets in PutScript are
    ''' fractions of it.
    ''' </summary>
    Private Const FontSize As Double = 10
    ''' <summary>
    ''' Vertical step per line, 3 points more than the font size; every line advance and every room
    ''' check uses it.
    ''' </summary>
    Private Const LineHeight As Double = 13

    ''' <summary>
    ''' Each report keeps its own cursor and heading, so the detailed and simple reports can be
    ''' written in turns without moving each other's position; Y is the top of the current line.
    ''' </summary>
    Private Class Report
        Public X As Double
        Public Y As Double
        Public Heading As String
    End Class

    ''' <summary>
    ''' One shared instance per report, so only one detailed and one simple report can be in
    ''' progress at a time.
    ''' </summary>
    Private ReadOnly Detailed As New Report With {.Heading = "DETAILED OUTPUT"}
    Private ReadOnly Simple As New Report With {.Heading = "SIMPLE OUTPUT"}
    Private RegularFont, BoldFont, UnderFont, SmallFont, SmallBoldFont As XFont

    ''' <summary>Serves the Liberation TrueType fonts (Times metrics, with Greek and math signs).</summary>
    Private Class LiberationFontResolver
        Implements IFontResolver
        Private Const Folder As String = "/usr/share/fonts/truetype/liberation2/"

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            ' The requested family is ignored: bold picks the bold face and anything else the
            ' regular one, while italic is passed on to be simulated, so the Times New Roman
            ' requests in EnsureFonts all end up here.
            Return New FontResolverInfo(If(isBold, "LiberationSerif-Bold", "LiberationSerif-Regular"), False, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Dim file As String = Folder & faceName & ".ttf"
            ' The fallback picks times.ttf or timesbd.ttf by whether the face name ends in Bold;
            ' if that file is absent too, ReadAllBytes throws.
            If Not System.IO.File.Exists(file) Then file = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), If(faceName.EndsWith("Bold"), "timesbd.ttf", "times.ttf"))
            Return System.IO.File.ReadAllBytes(file)
        End Function
    End Class

    Private Sub EnsureFonts()
        ' Fonts are built once, on first use by any writer or page routine.
        If RegularFont IsNot Nothing Then Exit Sub
        ' A resolver installed elsewhere is kept; the fonts below are created only after one
        ' exists.
        If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New LiberationFontResolver()
        RegularFont = New XFont("Times New Roman", FontSize, XFontStyleEx.Regular)
        BoldFont = New XFont("Times New Roman", FontSize, XFontStyleEx.Bold)
        ' Underline uses the same regular face; the line itself comes from the style flag.
        UnderFont = New XFont("Times New Roman", FontSize, XFontStyleEx.Underline)
        ' Script fonts are 0.7 × 10 = 7 points.
        SmallFont = New XFont("Times New Roman", FontSize * 0.7, XFontStyleEx.Regular)
        SmallBoldFont = New XFont("Times New Roman", FontSize * 0.7, XFontStyleEx.Bold)
    End Sub

#Region "Pages"
    ''' <summary>
    ''' Starts the detailed report: the page count goes back to 0 so its first page is 1, and the
    ''' date shown in every header of both reports is fixed here.
    ''' </summary>
    Public Sub Addpage(ByVal doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics)
        disppagenumber = 0
        date9 = Format(Now, "MM/dd/yyyy")
        NewPage(Detailed, doc, page, gfx)
    End Sub

    ''' <summary>
    ''' Only the simple report's page count is reset; date9 is set only by Addpage, so the detailed
    ''' report must be started first for the simple header to carry a date.
    ''' </summary>
    Public Sub simpAddpage(ByVal doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics)
        simp_disppagenumber = 0
        NewPage(Simple, doc, page, gfx)
    End Sub

    ''' <summary>Adds a Letter page with the body frame and the project header, and puts the cursor at the top.</summary>
    Private Sub NewPage(ByVal r As Report, ByVal doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics)
        EnsureFonts()
        ' The previous page's drawing context is released before a new one is opened; because page
        ' and gfx are ByRef, the caller's variables end up pointing at the new page.
        If gfx IsNot Nothing Then gfx.Dispose()
        page = doc.AddPage()
        page.Size = PageSize.Letter
        gfx = XGraphics.FromPdfPage(page)
        ' The counter reset by Addpage or simpAddpage counts the pages of that report only.
        If r Is Detailed Then disppagenumber += 1 Else simp_disppagenumber += 1
        gfx.DrawRectangle(XPens.Black, bodyleft, bodytop, bodyright - bodyleft, bodybot - bodytop)
        gfx.DrawRectangle(XPens.Black, headerleft, headertop, headerright - headerleft, headerbot - headertop)
        ' The third box sits right of the header with a 0.05-inch gap and reaches the body's right
        ' edge; writePageNo writes into this same rectangle.
        gfx.DrawRectangle(XPens.Black, headerright + 0.05 * inch, headertop, bodyright - headerright - 0.05 * inch, headerbot - headertop)
        ' Four header rows, each headergap tall; only the last differs between the reports,
        ' through the heading.
        Dim rows As String() = {"Project: " & pro9, "Company: " & comp9, "Prepared by: " & prep9 & "     Phone: " & phn9 & "     Email: " & email9, r.Heading & " - ACI 318 anchor design     Date: " & date9}
        For i As Integer = 0 To 3
            ' Dividers go between rows, so there is none above the first.
            If i > 0 Then gfx.DrawLine(XPens.Black, headerleft, headertop + i * headergap, headerright, headertop + i * headergap)
            gfx.DrawString(rows(i), RegularFont, XBrushes.Black, New XRect(headerleft + 4, headertop + i * headergap, headerright - headerleft - 8, headergap), XStringFormats.CenterLeft)
        Next
        ' The cursor goes back to the top-left of the body area for the first line.
        r.X = dispXLOC
        r.Y = dispYLOC
    End Sub

    ''' <summary>Numbers every page of the document, "Page x of y", in the box beside the header.</summary>
    Public Sub writePageNo(ByVal doc As PdfDocument, ByRef page As PdfPage, ByRef gfx As XGraphics)
        ' The current page's context is closed and gfx is left Nothing, so nothing more can be
        ' drawn until a new page is added.
        If gfx IsNot Nothing Then gfx.Dispose()
        gfx = Nothing
        ' This must run after the last page is added: the total is doc.PageCount at this moment,
        ' and every page of the document is numbered, whichever report it belongs to.
        For i As Integer = 0 To doc.PageCount - 1
            ' Append mode keeps the content already on the page and draws over it.
            Using g As XGraphics = XGraphics.FromPdfPage(doc.Pages(i), XGraphicsPdfPageOptions.Append)
                g.DrawString("Page " & (i + 1) & " of " & doc.PageCount, RegularFont, XBrushes.Black, New XRect(headerright + 0.05 * inch, headertop, bodyright - headerright - 0.05 * inch, headerbot - headertop), XStringFormats.Center)
            End Using
        Next
    End Sub
#End Region

#Region "Lines and cursor"
    Private Function LeftX() As Double
        Return dispXLOC
    End Function

    ''' <summary>
    ''' Right wrap limit: the left margin plus the allowed line length.
    ''' </summary>
    Private Function RightX() As Double
        Return dispLeftMarg + dispallowedL
    End Function

    ''' <summary>
    ''' 11 inches is the height of the Letter page set in NewPage; lines must end above its bottom
    ''' margin.
    ''' </summary>
    Private Function BottomY() As Double
        Return 11 * inch - dispBotMarg
    End Function

    ''' <summary>
    ''' X always returns to the left margin; n = 0 does only that, without moving down.
    ''' </summary>
    Private Sub Down(ByVal r As Report, ByVal n As Integer)
        r.X = LeftX()
        r.Y += n * LineHeight
    End Sub

    ''' <summary>A line past the bottom margin goes to a new page, once something is written on it.</summary>
    Private Sub EnsureRoom(ByVal r As Report, ByRef page As PdfPage, ByRef gfx As XGraphics)
        ' The owning document is taken from the page, so the writers need no document argument.
        If r.Y + LineHeight > BottomY() Then NewPage(r, page.Owner, page, gfx)
    End Sub

    ''' <summary>
    ''' Only the cursor moves; any page break happens at the next write through EnsureRoom, so
    ''' trailing blank lines never add an empty page.
    ''' </summary>
    Public Sub NewLine(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, Optional ByVal n As Integer = 1)
        Down(Detailed, n)
    End Sub

    Public Sub simp_NewLine(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, Optional ByVal n As Integer = 1)
        Down(Simple, n)
    End Sub

    ''' <summary>Starts a new page unless n more lines fit on this one.</summary>
    Public Sub CheckLine(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal n As Integer)
        ' Keeps a block of n lines together on the detailed report: with Y 20 points above the
        ' bottom, n = 2 needs 26 points and forces a new page.
        If Detailed.Y + n * LineHeight > BottomY() Then NewPage(Detailed, page.Owner, page, gfx)
    End Sub

    ''' <summary>
    ''' The offset is from the left margin, not from the current X, so repeated calls put columns at
    ''' fixed positions.
    ''' </summary>
    Public Sub shift_x(ByVal x As Integer)
        Detailed.X = LeftX() + x
    End Sub

    Public Sub simp_shift_x(ByVal x As Integer)
        Simple.X = LeftX() + x
    End Sub
#End Region

#Region "Writers"
    ''' <summary>
    ''' Draws text at the cursor word by word, wrapping at the right margin. The last word is kept
    ''' on one line with the extra width that follows it (a subscript or superscript).
    ''' </summary>
    Private Sub Put(ByVal r As Report, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal font As XFont, Optional ByVal tail As Double = 0)
        EnsureFonts()
        ' Splits after each run of spaces, just before the next non-space, so each piece is a word
        ' with its trailing spaces: 'Nsa = 12.3 kips' gives 'Nsa ', '= ', '12.3 ' and 'kips'.
        Dim words As String() = Regex.Split(text, "(?<= )(?=[^ ])")
        For i As Integer = 0 To words.Length - 1
            Dim word As String = words(i)
            Dim w As Double = gfx.MeasureString(word, font).Width
            ' Only the last piece reserves the script width passed by PutScript, so a word and its
            ' subscript wrap together.
            Dim need As Double = w + If(i = words.Length - 1, tail, 0)
            ' Wrapping happens only when the cursor is past the left margin, so a word wider than
            ' the whole line is drawn on a line of its own instead of wrapping without end.
            If r.X + need > RightX() AndAlso r.X > LeftX() Then
                Down(r, 1)
                ' Leading spaces would indent the new line, so they are dropped and the width is
                ' measured again before the cursor advances.
                word = word.TrimStart()
                w = gfx.MeasureString(word, font).Width
            End If
            ' The room check comes after the wrap, so the page break follows the line actually
            ' used.
            EnsureRoom(r, page, gfx)
            ' A piece made only of spaces draws nothing but still advances X by its width.
            If word <> "" Then gfx.DrawString(word, font, XBrushes.Black, r.X, r.Y, XStringFormats.TopLeft)
            r.X += w
        Next
    End Sub

    ''' <summary>Text, then a smaller script lowered (subscript) or raised (superscript), with a small gap after it.</summary>
    Private Sub PutScript(ByVal r As Report, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal font As XFont, ByVal script As String, ByVal scriptFont As XFont, ByVal raise As Double)
        EnsureFonts()
        ' The script width is measured first so Put can keep the script on the line with the last
        ' word.
        Dim sw As Double = gfx.MeasureString(script, scriptFont).Width
        Put(r, page, gfx, text, font, sw)
        EnsureRoom(r, page, gfx)
        ' Offset from the line top: a subscript (raise 0) sits 4.5 points down, and a superscript
        ' (raise 7.5) sits at 4.5 − 7.5 = −3, that is 3 points above.
        If script <> "" Then gfx.DrawString(script, scriptFont, XBrushes.Black, r.X, r.Y + FontSize * 0.45 - raise, XStringFormats.TopLeft)
        ' The 1.5 gap is added even when the script is empty.
        r.X += sw + 1.5
    End Sub

    ''' <summary>A square-root sign drawn in sq_offset, with its bar over the text that follows.</summary>
    Private Sub PutRoot(ByVal r As Report, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal script As String)
        EnsureFonts()
        ' This is the same width PutScript will advance (the text, plus the script and its 1.5 gap
        ' when there is one), so the bar ends where the text does.
        Dim w As Double = gfx.MeasureString(text, RegularFont).Width + If(script = "", 0, gfx.MeasureString(script, SmallFont).Width + 1.5)
        ' The sign and its text wrap as one unit.
        If r.X + sq_offset + w > RightX() AndAlso r.X > LeftX() Then Down(r, 1)
        EnsureRoom(r, page, gfx)
        Dim top As Double = r.Y + 0.5
        Dim x As Double = r.X
        ' Four points: a tick starting 7 below the top, down to 11 below at 0.35 of sq_offset, up
        ' to the top at sq_offset, then the bar across w.
        gfx.DrawLines(XPens.Black, New XPoint() {New XPoint(x, top + 7), New XPoint(x + sq_offset * 0.35, top + 11), New XPoint(x + sq_offset, top), New XPoint(x + sq_offset + w, top)})
        r.X += sq_offset
        ' The text follows the sign, with an unraised script.
        PutScript(r, page, gfx, text, RegularFont, script, SmallFont, 0)
    End Sub

    ''' <summary>Text in the Symbol-font convention (Y = Ψ, t = τ, e = ε, l = λ ...) as Greek letters.</summary>
    Private Function Greek(ByVal text As String) As String
        ' Both strings hold 52 single characters in the same order, so a Latin letter's index
        ' picks its Greek counterpart: 't' is index 19 and becomes τ, and 'Y' is index 50 and
        ' becomes Ψ.
        Const Latin As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Const Letters As String = "αβχδεφγηιϕκλμνοπθρστυϖωξψζΑΒΧΔΕΦΓΗΙϑΚΛΜΝΟΠΘΡΣΤΥςΩΞΨΖ"
        Dim chars As Char() = text.ToCharArray()
        For i As Integer = 0 To chars.Length - 1
            Dim k As Integer = Latin.IndexOf(chars(i))
            ' Characters outside the Latin alphabet, such as digits, spaces and punctuation, pass
            ' through unchanged.
            If k >= 0 Then chars(i) = Letters(k)
        Next
        Return New String(chars)
    End Function

    Public Sub reg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        ' The doc argument of every public writer is unused; new pages come from page.Owner.
        Put(Detailed, page, gfx, text, RegularFont)
    End Sub

    Public Sub bold(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        Put(Detailed, page, gfx, text, BoldFont)
    End Sub

    Public Sub under(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        Put(Detailed, page, gfx, text, UnderFont)
    End Sub

    Public Sub symb(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        Put(Detailed, page, gfx, Greek(text), RegularFont)
    End Sub

    Public Sub regsubreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal subscript As String)
        PutScript(Detailed, page, gfx, text, RegularFont, subscript, SmallFont, 0)
    End Sub

    Public Sub regsupreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal superscript As String)
        ' A raise of 0.75 × 10 = 7.5 points lifts the script above the line top, as traced in
        ' PutScript.
        PutScript(Detailed, page, gfx, text, RegularFont, superscript, SmallFont, FontSize * 0.75)
    End Sub

    Public Sub bold_regsubreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal subscript As String)
        PutScript(Detailed, page, gfx, text, BoldFont, subscript, SmallBoldFont, 0)
    End Sub

    Public Sub symbsubreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal subscript As String)
        PutScript(Detailed, page, gfx, Greek(text), RegularFont, subscript, SmallFont, 0)
    End Sub

    Public Sub reg_sqrt(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        PutRoot(Detailed, page, gfx, text, "")
    End Sub

    Public Sub regsubreg_sqrt(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal subscript As String)
        PutRoot(Detailed, page, gfx, text, subscript)
    End Sub

    Public Sub simp_reg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        Put(Simple, page, gfx, text, RegularFont)
    End Sub

    Public Sub simp_bold(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String)
        Put(Simple, page, gfx, text, BoldFont)
    End Sub

    Public Sub simp_regsubreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal subscript As String)
        PutScript(Simple, page, gfx, text, RegularFont, subscript, SmallFont, 0)
    End Sub

    Public Sub simp_regsupreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal superscript As String)
        PutScript(Simple, page, gfx, text, RegularFont, superscript, SmallFont, FontSize * 0.75)
    End Sub

    Public Sub simp_bold_regsubreg(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics, ByVal text As String, ByVal subscript As String)
        PutScript(Simple, page, gfx, text, BoldFont, subscript, SmallBoldFont, 0)
    End Sub
#End Region

    ''' <summary>The Anchor Forces table: each anchor's position, tension and shears from the plate analysis.</summary>
    Public Sub draw_main_table(ByVal doc As Object, ByRef page As PdfPage, ByRef gfx As XGraphics)
        ' Column offsets from the left margin, used through shift_x.
        Dim columns As Double() = {0, 70, 140, 210, 300, 390}
        Dim headings As String() = {"Anchor No.", "x (in.)", "y (in.)", "Tension (kips)", "Shear X (kips)", "Shear Y (kips)"}
        ' Keeps the title, the column heads and the first rows together on one page.
        CheckLine(doc, page, gfx, 4)
        bold(doc, page, gfx, "ANCHOR FORCES")
        NewLine(doc, page, gfx, 1)
        ' The loop starts at 0, and that pass prints only the column heads, since
        ' PlateCalculations fills anchAllAnchors from 1 to N; the same counter then numbers the
        ' rows.
        For k As Integer = 0 To anchAllAnchors.Length - 1
            ' The column heads repeat at the top of each new page, which starts when fewer than
            ' two lines remain.
            If k = 0 OrElse Detailed.Y + LineHeight * 2 > BottomY() Then
                ' The first pass relies on CheckLine above instead of breaking the page.
                If k > 0 Then NewPage(Detailed, page.Owner, page, gfx)
                For c As Integer = 0 To 5
                    shift_x(columns(c))
                    under(doc, page, gfx, headings(c))
                Next
                NewLine(doc, page, gfx, 1)
                If k = 0 Then Continue For
            End If
            Dim a As AnchorRecord = anchAllAnchors(k)
            ' T is in pounds with tension negative, so the column shows tension in kips and 0.00
            ' for compression: T = -2500 gives 2.50 and T = 800 gives 0.00; the shears are already
            ' in kips.
            Dim cells As String() = {CStr(k), Format(a.x, "0.00"), Format(a.y, "0.00"), Format(Math.Max(-a.T, 0) / 1000, "0.00"), Format(a.V_x, "0.00"), Format(a.V_y, "0.00")}
            For c As Integer = 0 To 5
                shift_x(columns(c))
                reg(doc, page, gfx, cells(c))
            Next
            NewLine(doc, page, gfx, 1)
        Next
    End Sub
End Module
