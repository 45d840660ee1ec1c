''' <summary>
''' Module members are shared, so each variable here is one program-wide value that any code can
''' read or overwrite. Any name declared without an As clause is typed Object.
''' </summary>
Module Module1
    Public Path1, Pth
    ''' <summary>
    ''' An As clause types every name listed before it, back to the previous clause. So indexd,
    ''' fileVerf and indexchange are Object, while dirpath through Yvalue are all String.
    ''' </summary>
    Public indexd, fileVerf, indexchange As Object, dirpath, filename, simpfilename, filepath, filepathload, AltText, Yvalue As String
    Public indexsteel, PHIseis, DrvIni
    Public CXLEFT, CXRIGHT, CYTOP, CYBOTTOM, N, NCOL, NROW, SX, SY, txtD, CB, indexb, Hc, Fc, D, H, PHIcv, eccVX, nt, F, indexthread, indexF, Dr, Area, IndexRevision, IChange, indexgr, outheader
    Public VcbgX, VcbgY, eccVY, CHARNcb, PHIcvp, PHIctp, PHIct, PHIst, PHIsv, lamb, lamba, lambabond, lambda, Abrg, Eh, Futa, Ase, Fy, Fboltmax, Fboltmin, Ta, Tcb, Tsa, Tsb, Tpn, Tbasus
    Public Vsax, Vsay, Vcpx, Vcpy, tuncr, tcr, tuncrp, tcrp, tao, tcrCode, tuncrCode, category, locationn, bondcat, Nuatt, Vuxatt, Vuyatt, omega
    Public CHARNa, kc, cac, CHIcn, Tp, Vsa
    Public kcp, cacp, CHIcnp, Tpp, Vsap
    Public lambap
    ''' <summary>
    ''' PostCr and PostTr are Object; CaseX and CaseY are Integer.
    ''' </summary>
    Public PostCr, PostTr As Object, CaseX, CaseY As Integer
    ''' <summary>
    ''' A bound of 30 gives indices 0 to 30, so each one-dimensional array holds 31 values and each
    ''' two-dimensional array is 31 by 31.
    ''' </summary>
    Public FCol(30), FRow(30), Fbolt(30, 30), SboltX(30, 30), SboltY(30, 30), SRow(30), SCol(30)
    Public SDCat, code, LC, welded
    Public D623
    ''' <summary>
    ''' All four names, ectx through ecvy, share the Double type.
    ''' </summary>
    Public ectx, ecty, ecvx, ecvy As Double
    Public tension, shearx, sheary
    Public prep9, phn9, email9, pro9, comp9, date9
    Public intX, intY, dpiRATIO
    ''' <summary>
    ''' util_duct(7) holds eight entries, indices 0 to 7.
    ''' </summary>
    Public Title, PrVersion, util_duct(7)

    Public CheckUpdate, ExpDate, Net_Err As Integer 'for expd, online ver., and network error
    'for D.5.2.9
    Public D529, D629x, D629y
    Public Tcb529, Vcb629x, Vcb629y
    ''' <summary>
    ''' Only arrtype is String; each PL-prefixed name carries its own Double clause.
    ''' </summary>
    Public arrtype As String, PLX As Double, PLY As Double, PLCLEFT As Double, PLCRIGHT As Double, PLCTOP As Double, PLCBOTTOM As Double
    Public PRECCX As Double, PRECCY As Double
    Public epsc0, epscu
    Public Nutot, Nuratio, Nuseism, Nusust
    Public Muxtot, Muxratio, Muxseism, Muxsust
    Public Muytot, Muyratio, Muyseism, Muysust
    Public Vuxtot, Vuxratio, Vuxseism
    Public Vuytot, Vuyratio, Vuyseism
    Public Tutot, Turatio, Tuseism
    ''' <summary>
    ''' Only ifplate is String; iftension, ifshearx and ifsheary are Boolean.
    ''' </summary>
    Public ifplate As String, iftension As Boolean, ifshearx As Boolean, ifsheary As Boolean
    Public CompAbort As Boolean, ErrorMsg As String


    'variable for printing
    Public disppagenumber As Integer, simp_disppagenumber As Integer, dispLeftMarg As Integer, dispRightMarg As Integer, dispTopMarg As Integer, dispBotMarg As Integer, dispallowedL As Integer, dispallowedH As Integer
    Public dispXLOC As Integer, dispYLOC As Integer, simp_dispXLOC As Integer, simp_dispYLOC As Integer, prnttext As String
    Public forprintcounter As Integer, prntpagenumber As Integer, simp_forprintcounter As Integer, simp_prntpagenumber As Integer
    ''' <summary>
    ''' Each array is 10001 rows by 4 columns of String, with indices 0 to 10000 and 0 to 3;
    ''' simp_forprint has the same shape as forprint.
    ''' </summary>
    Public forprint(10000, 3) As String, simp_forprint(10000, 3) As String, direc As String
    ''' <summary>
    ''' Only inch is Integer; the body and header names are Object.
    ''' </summary>
    Public inch As Integer, bodyleft, bodyright, bodytop, bodybot, headerleft, headerright, headertop, headerbot, headergap As Object
    Public sq_offset As Single
    ''' <summary>
    ''' These PdfSharp graphics, page and document fields stay Nothing until assigned; the
    ''' simp-prefixed fields on the next line form a second, separate set.
    ''' </summary>
    Public gfx As PdfSharp.Drawing.XGraphics, page As PdfSharp.Pdf.PdfPage, doc As PdfSharp.Pdf.PdfDocument
    Public simp_gfx As PdfSharp.Drawing.XGraphics, simppage As PdfSharp.Pdf.PdfPage, simpdoc As PdfSharp.Pdf.PdfDocument

    Public run_Done As Boolean
    ''' <summary>
    ''' Both id and simp_id are Integer.
    ''' </summary>
    Public id, simp_id As Integer

    ''' <summary>
    ''' The single As String clause types every name in this list.
    ''' </summary>
    Public secD34, secD84, secD8, secD622, secD3343a, secD523, secD522, secD524, secD525, secD526, secD527, secD3342, secD529, secD629, secD624, secD623, secD625, secD626, secD627, secD628, secD621, secD613, secD3343a3a6, secD553, secD554, secD555 As String
    Public chapter12, figRD521, figRD529, figRD629, figRD621bCase3, figRD621ab, figRD551, tableD552 As String

End Module
