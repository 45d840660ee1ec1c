Partial Public Module ConcShNew
    ''' <summary>
    ''' Module-level Dim is private to this module. Both documents are created once and shared by
    ''' every calculation, so pages added by one run stay until a new document is assigned.
    ''' </summary>
    Dim doc As New PdfSharp.Pdf.PdfDocument
    Dim simpdoc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Module fields live for the whole program run and are never reset between calculations. Any
    ''' field a calculation does not assign keeps the previous run's value, and Boolean flags start
    ''' False.
    ''' </summary>
    Public CHARVcb As String
    Public Vx_max_anch As Single, Vx_max_ratio As Single
    Public Vy_max_anch As Single, Vy_max_ratio As Single
    Public Vx_max_anch_id As Integer, Vy_max_anch_id As Integer
    Public Vx_act_anchs As Integer, Vy_act_anchs As Integer

    Public Vcbmin As Single

    Public S As Single
    Public CAper As Single, CApar1 As Single, CApar2 As Single

    Public Le As Single

    Public x_sh_dir As String
    Public y_sh_dir As String
    Public specialBOcaseX As Boolean, specialBOcaseY As Boolean
    Public zero_zero_X As Boolean, zero_zero_Y As Boolean
    Public Wper As Single, Hper As Single
    Public Wpar1 As Single, Hpar1 As Single, Wpar2 As Single, Hpar2 As Single
    Public red_ca1_per As Boolean, red_ca1_par1 As Boolean, red_ca1_par2 As Boolean
    Public Vcbper As Single, Vcb1per As Single, Vcb2per As Single
    Public Vcbpar As Single, Vcbpar1 As Single, Vcbpar2 As Single
    Public Vcb1par As Single, Vcb2par As Single
    Public CHIecVper As Single, CHIecVpar1 As Single, CHIecVpar2 As Single
    Public CHIedVboth As Single, CHICVboth As Single
    Public CHIhVper As Single, CHIhVpar1 As Single, CHIhVpar2 As Single
    Public VcbgF1 As Single, VcbgF21 As Single, VcbgF22 As Single
End Module
