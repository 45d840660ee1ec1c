Imports PdfSharp.Pdf

<Collection("GUI")>
Public Class OutputTests
    <Fact>
    Public Sub BothReportsBreakPagesNumberThemAndKeepModuleText()
        ' GetTempFileName creates both files empty; the reports are saved over them and then read
        ' back with pdftotext outside the GUI thread.
        Dim detailedFile = System.IO.Path.GetTempFileName(), simpleFile = System.IO.Path.GetTempFileName()
        ' The simple lines below are written with moduleDoc, yet page breaks must land in simple:
        ' the assertions expect simple to pass one page while moduleDoc stays empty.
        Dim moduleDoc As New PdfDocument()   ' as each report module passes its own, never saved
        Gui.Run(Sub()
                    ' A refused run lays out the pages as Form1.RunAnalysis.vb does
                    Analyse({"Text1", ""})
                    pro9 = "Test project"
                    Dim detailed As New PdfDocument(), simple As New PdfDocument()
                    ' Each report gets its first page here, and every later call draws through the
                    ' shared page and gfx, or simppage and simp_gfx for the simple report.
                    Output.Addpage(detailed, page, gfx)
                    Output.simpAddpage(simple, simppage, simp_gfx)
                    ' Seventy entries, each with a wrapping sentence, push the detailed report
                    ' past two pages.
                    For i As Integer = 1 To 70
                        Output.CheckLine(detailed, page, gfx, 2)
                        Output.bold(detailed, page, gfx, i & ". Line")
                        Output.regsubreg(detailed, page, gfx, " ϕN", "cbg")
                        Output.symbsubreg(detailed, page, gfx, "= Y", "ec,N")
                        Output.regsupreg(detailed, page, gfx, " in.", "2")
                        Output.reg_sqrt(detailed, page, gfx, 4000)
                        Output.under(detailed, page, gfx, "<")
                        Output.reg(detailed, page, gfx, " a long sentence that has to wrap onto the next line of the page within the text width of the report")
                        Output.NewLine(detailed, page, gfx, 1)
                        Output.simp_reg(moduleDoc, simppage, simp_gfx, "Simple " & i)
                        Output.simp_NewLine(moduleDoc, simppage, simp_gfx, 1)
                    Next
                    ' Page numbers are written once, after the last page exists, so each page can
                    ' show the final total.
                    Output.writePageNo(detailed, page, gfx)
                    Output.writePageNo(simple, simppage, simp_gfx)
                    Assert.True(detailed.PageCount > 2)
                    Assert.True(simple.PageCount > 1)
                    Assert.Equal(0, moduleDoc.PageCount)
                    detailed.Save(detailedFile)
                    simple.Save(simpleFile)
                End Sub)
        For Each file In {detailedFile, simpleFile}
            ' pdftotext ends each page with a form feed, and blank pieces such as the one after
            ' the last page are dropped, so i + 1 is the page number.
            Dim pages = PdfText(file).Split(ChrW(12)).Where(Function(p) p.Trim() <> "").ToArray()
            For i = 0 To pages.Length - 1
                Assert.Contains("Project: Test project", pages(i))
                Assert.Contains("Page " & (i + 1) & " of " & pages.Length, pages(i))
            Next
        Next
        Dim detailedText = PdfText(detailedFile)
        ' The separately drawn sub- and superscript runs must come out on one line, with the Y
        ' passed to symbsubreg shown as Ψ.
        Assert.Contains("70. Line ϕNcbg = Ψec,N", detailedText)
        Assert.Contains("Simple 70", PdfText(simpleFile))
    End Sub
End Class
