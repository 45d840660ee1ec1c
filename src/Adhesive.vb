Imports Common_Functions
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports Anchor.Common

''' <summary>
''' Both documents are single process-wide instances, private to this module.
''' </summary>
Public Module Adhesive
    Dim doc As New PdfDocument
    Dim simpdoc As New PdfDocument
End Module
