Imports System.Drawing.Drawing2D
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports PdfSharp.Drawing
Partial Public Module ConcTen
    ''' <summary>
    ''' Full report; module-level, so shared by all ConcTen code.
    ''' </summary>
    Dim doc As New PdfDocument
    ''' <summary>
    ''' Simplified report, kept as a separate document.
    ''' </summary>
    Dim simpdoc As New PdfDocument
End Module
