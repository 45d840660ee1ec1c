Imports System.Drawing.Drawing2D
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports PdfSharp.Drawing
Partial Public Module ConcTen
    Dim doc As New PdfDocument
    ''' <summary>
    ''' ConcTension sends its short summary lines to this document through the Output.simp_ calls.
    ''' Its detailed lines go to the doc parameter, which shadows the doc field above inside that
    ''' method.
    ''' </summary>
    Dim simpdoc As New PdfDocument

    ''' <summary>
    ''' Concrete breakout strength in tension (ACI 318 D.5.2 / 17.4.2) of the anchors in tension,
    ''' or of all anchors when there is no applied tension. Sets Tcb, the group's design strength in
    ''' kips, and the utilisation util_duct(2) for ACI 318-11/14 in SDC C or higher.
    ''' </summary>
    Public Sub ConcTension(ByRef doc As Object)
        ' When T_anchors >= 0, TensionAnchors returns every anchor, so the same "cb"/"cbg" choice
        ' then reflects the whole group.
        Dim ids As List(Of Integer) = TensionAnchors()
        Dim subscript As String = If(ids.Count > 1, "cbg", "cb")
        ' The "0.75" prefix is printed only when PHIseis is exactly 0.75. The wider column of 140
        ' leaves room for that prefix in the aligned formula lines further down.
        Dim seismic As String = If(PHIseis = 0.75, "0.75", "")
        Dim column As Integer = If(seismic = "", 115, 140)
        CHARNcb = "N" & subscript
        ' Reset first because TensionUtilisation may exit without writing. Without the reset, a
        ' value left by an earlier run would remain in slot 2.
        util_duct(2) = 0

        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "2. CONCRETE BREAKOUT STRENGTH IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕN", subscript)
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)
        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "2. CONCRETE BREAKOUT STRENGTH IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, " ϕN", subscript)
        Output.NewLine(doc, page, gfx, 2)

        ' A tensile anchor force is stored as a negative T_anchors, as the sign flip in
        ' TensionUtilisation shows. Zero or positive therefore means there is no applied tension.
        If T_anchors >= 0 Then
            Output.CheckLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "No applied tension. Concrete breakout strength is determined assuming all anchors are carrying concentric tension load.")
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' With anchor reinforcement, Tcb is taken directly from Tcb529 and breakout is skipped.
        ' The utilisation uses Tcb529 / 0.75 as the nominal strength.
        If D529 = "YES" Then
            Tcb = Tcb529
            Output.CheckLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Anchor reinforcement for tension is provided per " & secD529 & " and " & figRD529 & ", developed per " & chapter12 & ". Concrete breakout strength need not be determined; the design strength of the anchor reinforcement is used:")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "ϕN", subscript)
            Output.reg(doc, page, gfx, "= " & Format(Tcb, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Anchor reinforcement for tension is provided. Design strength = " & Format(Tcb, "############0.00") & " kips")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            TensionUtilisation(doc, 2, Tcb529 / 0.75, "concrete")
            Exit Sub
        End If

        ' The effective depth is reduced where the anchors are within 1.5hef of three or more edges.
        Dim hef As Double = H
        ' Counts the four edge distances closer than 1.5H and keeps the largest of those near
        ' edges. Example: H = 10, edges 8, 9, 12, 20, spacing 6 gives near = 3, caMax = 12 and hef
        ' = min(10, max(8, 2)) = 8.
        Dim near As Integer = 0, caMax As Double = 0
        For i As Integer = 0 To 3
            If NEW_CA_ARR(i) < 1.5 * H Then near += 1 : caMax = Math.Max(caMax, NEW_CA_ARR(i))
        Next
        If near >= 3 Then hef = Math.Min(H, Math.Max(caMax / 1.5, MaxSpacing(ids) / 3))

        ' ANc is the union of squares of half-side 1.5hef, clipped at the edges. ANco is the
        ' single anchor's full square, side 3hef, hence 9hef².
        Dim ANc As Double = ProjectedArea(ids, 1.5 * hef)
        Dim ANco As Double = 9 * hef ^ 2
        ' For indexb <= 3 kc is 24. Otherwise kc is the product value kcp capped at 24, or 17 when
        ' kcp is 0.
        If indexb <= 3 Then
            kc = 24
        Else
            kc = If(kcp = 0, 17, Math.Min(kcp, 24))
        End If
        Dim Nb As Double
        ' VB's And binds tighter than Or, and the parentheses keep the indexb test together. Only
        ' indexb 1 or 2 with 11 <= hef <= 25 uses the 16·hef^(5/3) form.
        Dim headed As Boolean = (indexb = 1 Or indexb = 2) And hef >= 11 And hef <= 25
        If headed Then
            Nb = 16 * lamba * Math.Sqrt(Fc) * hef ^ (5 / 3) / 1000
        Else
            ' The pound result is divided by 1000 to give kips. Example: kc = 24, lamba = 1, Fc =
            ' 4000, hef = 8 gives 24 × 63.25 × 22.63 ≈ 34352 lbs, so Nb ≈ 34.35 kips.
            Nb = kc * lamba * Math.Sqrt(Fc) * hef ^ 1.5 / 1000
        End If
        Dim ex, ey As Double
        TensionEccentricity(ids, ex, ey)
        ' Each axis factor is capped at 1, so zero eccentricity leaves psiEc = 1.
        Dim psiEc As Double = Math.Min(1 / (1 + 2 * ex / (3 * hef)), 1) * Math.Min(1 / (1 + 2 * ey / (3 * hef)), 1)
        ' Example: ca_min_T = 6 and hef = 8 give 0.7 + 0.3 × 6/12 = 0.85.
        Dim psiEd As Double = Math.Min(0.7 + 0.3 * ca_min_T / (1.5 * hef), 1)
        ' Any ComboBox2 text other than exactly "NO" is treated as cracked.
        Dim cracked As Boolean = Form1.ComboBox2.Text <> "NO"
        ' The factor stays 1 for cracked concrete. In uncracked concrete it stays 1 only for a
        ' post-installed anchor with kcp set and no usable CHIcnp.
        CHIcn = 1
        If Not cracked Then
            If indexb <= 3 Then
                CHIcn = 1.25
            ElseIf kcp = 0 Then
                CHIcn = 1.4
            ElseIf PostCr = "Yes" And CHIcnp <> 0 Then
                CHIcn = CHIcnp
            End If
        End If
        Dim psiCp As Double = 1
        If indexb > 3 Then
            ' cac is cacp when that is non-zero. Otherwise it is 2H, 2.5H or 4H for indexb 4, 5
            ' and 6 through Choose's 1-based index.
            cac = If(cacp <> 0, cacp, Choose(indexb - 3, 2, 2.5, 4) * H)
            ' psiCp departs from 1 only in uncracked concrete, with "Option 1" chosen and ca_min_T
            ' below cac.
            If Not cracked And Form1.Combo5.Text = "Option 1" And ca_min_T < cac Then psiCp = Math.Max(ca_min_T, 1.5 * hef) / cac
        End If
        ' The area ratio is capped at the number of anchors in tension. Tcb then applies both
        ' PHIseis and PHIct to the nominal Ncb.
        Dim Ncb As Double = Math.Min(ANc / ANco, ids.Count) * psiEc * psiEd * CHIcn * psiCp * Nb
        Tcb = PHIseis * PHIct * Ncb
        ' A post-installed anchor not qualified for cracked concrete has no breakout strength there.
        Dim unqualified As Boolean = cracked And indexb > 3 And PostCr = "No"
        ' -1 marks the strength as undetermined. The printed text relies on the unqualified flag
        ' rather than on this value.
        If unqualified Then Tcb = -1

        ' hef falls below H only through the three-edge reduction above.
        If hef < H Then
            Output.CheckLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Anchors are located less than 1.5")
            Output.regsubreg(doc, page, gfx, "h", "ef")
            Output.reg(doc, page, gfx, "from three or more edges; per " & secD523 & ",")
            Output.regsubreg(doc, page, gfx, " h'", "ef")
            Output.reg(doc, page, gfx, "= " & Format(hef, "##0.00") & " in. is used.")
            Output.NewLine(doc, page, gfx, 2)
        End If
        Output.regsubreg(doc, page, gfx, "A", "Nco")
        Output.regsupreg(doc, page, gfx, "= 9h", "2")
        Output.regsubreg(doc, page, gfx, "", "ef")
        Output.regsupreg(doc, page, gfx, "= " & Format(ANco, "############0.00") & " in.", "2")
        Output.reg(doc, page, gfx, ";  ")
        Output.regsubreg(doc, page, gfx, "A", "Nc")
        Output.regsupreg(doc, page, gfx, "= " & Format(ANc, "############0.00") & " in.", "2")
        Output.reg(doc, page, gfx, " (projected area of the anchors in tension, see " & figRD521 & ")")
        Output.NewLine(doc, page, gfx, 2)

        Output.regsubreg(doc, page, gfx, "N", "b")
        Output.reg(doc, page, gfx, If(headed, "= 16", "= " & kc))
        Output.symbsubreg(doc, page, gfx, "l", "a")
        Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
        Output.regsupreg(doc, page, gfx, "h", If(headed, "5/3", "1.5"))
        Output.regsubreg(doc, page, gfx, "", "ef")
        Output.reg(doc, page, gfx, "= " & If(headed, 16, kc) & "x" & lamba & "x")
        Output.reg_sqrt(doc, page, gfx, Fc)
        Output.regsupreg(doc, page, gfx, "x" & Format(hef, "##0.00"), If(headed, "5/3", "1.5"))
        Output.reg(doc, page, gfx, " lbs = " & Format(Nb, "############0.00") & " kips  (" & secD522 & ")")
        Output.NewLine(doc, page, gfx, 2)

        ' The psiEc line is printed only for groups. A single anchor sits at its own centroid, so
        ' its eccentricity, and hence psiEc's effect, is nil.
        If ids.Count > 1 Then
            Output.symbsubreg(doc, page, gfx, "Y", "ec,N")
            Output.regsubreg(doc, page, gfx, "= 1/(1+2e'", "N,x")
            Output.regsubreg(doc, page, gfx, "/3h", "ef")
            Output.regsubreg(doc, page, gfx, ") x 1/(1+2e'", "N,y")
            Output.regsubreg(doc, page, gfx, "/3h", "ef")
            Output.regsubreg(doc, page, gfx, ") with e'", "N,x")
            Output.regsubreg(doc, page, gfx, "= " & Format(ex, "##0.00") & " in., e'", "N,y")
            Output.reg(doc, page, gfx, "= " & Format(ey, "##0.00") & " in.;  = " & Format(psiEc, "0.00") & "  (" & secD524 & ")")
            Output.NewLine(doc, page, gfx, 1)
        End If
        Output.symbsubreg(doc, page, gfx, "Y", "ed,N")
        Output.regsubreg(doc, page, gfx, "= 0.7+0.3c", "a,min")
        Output.regsubreg(doc, page, gfx, "/1.5h", "ef")
        Output.regsubreg(doc, page, gfx, "≤ 1 with c", "a,min")
        Output.reg(doc, page, gfx, "= " & Format(ca_min_T, "##0.00") & " in.;  = " & Format(psiEd, "0.00") & "  (" & secD525 & ")")
        Output.NewLine(doc, page, gfx, 1)
        Output.symbsubreg(doc, page, gfx, "Y", "c,N")
        Output.reg(doc, page, gfx, "= " & Format(CHIcn, "0.00") & If(cracked, " (cracked concrete)", " (uncracked concrete)") & "  (" & secD526 & ")")
        Output.NewLine(doc, page, gfx, 1)
        Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
        If indexb > 3 Then
            Output.regsubreg(doc, page, gfx, "= " & Format(psiCp, "0.00") & " with c", "ac")
            Output.reg(doc, page, gfx, "= " & Format(cac, "##0.00") & " in.  (" & secD527 & ", " & secD8 & ")")
        Else
            Output.reg(doc, page, gfx, "= 1.00 (cast-in anchor)")
        End If
        Output.NewLine(doc, page, gfx, 2)

        ' The aligned formula starts at the same column on each of the next three lines through
        ' shift_x.
        Output.regsubreg(doc, page, gfx, seismic & "ϕN", subscript)
        Output.shift_x(column)
        Output.regsubreg(doc, page, gfx, "= " & seismic & "ϕ(A", "Nc")
        Output.regsubreg(doc, page, gfx, "/ A", "Nco")
        Output.reg(doc, page, gfx, ")")
        If ids.Count > 1 Then Output.symbsubreg(doc, page, gfx, " Y", "ec,N")
        Output.symbsubreg(doc, page, gfx, "Y", "ed,N")
        Output.symbsubreg(doc, page, gfx, "Y", "c,N")
        Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
        Output.regsubreg(doc, page, gfx, "N", "b")
        Output.NewLine(doc, page, gfx, 1)
        Output.shift_x(column)
        Output.reg(doc, page, gfx, "= " & If(seismic = "", "", "0.75x") & PHIct & "x(" & Format(ANc, "############0.00") & "/" & Format(ANco, "############0.00") & ")x" & If(ids.Count > 1, Format(psiEc, "0.00") & "x", "") & Format(psiEd, "0.00") & "x" & Format(CHIcn, "0.00") & "x" & Format(psiCp, "0.00") & "x" & Format(Nb, "############0.00"))
        Output.NewLine(doc, page, gfx, 1)
        Output.shift_x(column)
        ' When unqualified, the text replaces the -1 result rather than printing it.
        Output.reg(doc, page, gfx, If(unqualified, "Could not be determined: the anchor is not qualified for use in cracked concrete.", "= " & Format(Tcb, "############0.00") & " kips"))
        Output.NewLine(doc, page, gfx, 2)

        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, seismic & "ϕN", subscript)
        Output.simp_reg(simpdoc, simppage, simp_gfx, If(unqualified, "could not be determined (anchor not qualified for cracked concrete)", "= " & Format(Tcb, "############0.00") & " kips"))
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        ' The nominal Ncb is passed, not the reduced Tcb, and this holds even in the unqualified
        ' case.
        TensionUtilisation(doc, 2, Ncb, "concrete")
    End Sub

    ''' <summary>Applied tension over the nominal strength into util_duct(index), for ACI 318-11/14 in SDC C or higher.</summary>
    Friend Sub TensionUtilisation(ByRef doc As Object, ByVal index As Integer, ByVal nominal As Double, ByVal strength As String)
        ' Writes and prints only under SDC "C or higher", code 318-11 or 318-14, and
        ' T_anchors_seis above 0.2. In every other case util_duct(index) keeps whatever the caller
        ' set.
        If Not (SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14") And T_anchors_seis > 0.2) Then Exit Sub
        ' Negating the stored tension gives a positive ratio. Example: T_anchors = -10 with
        ' nominal 40 gives 0.25.
        util_duct(index) = -T_anchors / nominal
        Output.reg(doc, page, gfx, "Strength utiliztion ratio [for preventing brittle failure of anchors, see " & secD3342 & " and " & secD3343a & "]:")
        Output.NewLine(doc, page, gfx, 1)
        Output.shift_x(100)
        Output.reg(doc, page, gfx, " = Applied load / Nominal " & strength & " strength = " & Format(util_duct(index), "#####0.00"))
        Output.NewLine(doc, page, gfx, 2)
    End Sub

    ''' <summary>The anchors in tension from the plate analysis; all anchors when there is none.</summary>
    Friend Function TensionAnchors() As List(Of Integer)
        Dim ids As New List(Of Integer)
        ' Anchors are numbered 1 to N in anchAllAnchors. When there is tension, only those flagged
        ' intension are kept, so the list can be empty.
        For k As Integer = 1 To N
            If T_anchors >= 0 Or anchAllAnchors(k).intension Then ids.Add(k)
        Next
        Return ids
    End Function

    ''' <summary>Eccentricity of the tension resultant from the centroid of the anchors in tension, per axis.</summary>
    Friend Sub TensionEccentricity(ByVal ids As List(Of Integer), ByRef ex As Double, ByRef ey As Double)
        ex = 0 : ey = 0
        ' With no applied tension the resultant is taken as concentric.
        If T_anchors >= 0 Then Exit Sub
        Dim xc, yc, sumT, mx, my As Double
        For Each k As Integer In ids
            ' The centroid is the plain average of the positions, while sumT keeps the signed
            ' tensions.
            xc += anchAllAnchors(k).x / ids.Count
            yc += anchAllAnchors(k).y / ids.Count
            sumT += anchAllAnchors(k).T
        Next
        For Each k As Integer In ids
            mx += anchAllAnchors(k).T * (anchAllAnchors(k).x - xc)
            my += anchAllAnchors(k).T * (anchAllAnchors(k).y - yc)
        Next
        ' The absolute value makes the result independent of the sign convention. Example: anchors
        ' at x = 0 and 6 with T = -4 and -2 give xc = 3, mx = 12 - 6 = 6 and sumT = -6, so ex = 1.
        ex = Math.Abs(mx / sumT)
        ey = Math.Abs(my / sumT)
    End Sub

    ''' <summary>Largest spacing within the given anchors: SX where they span columns, SY where they span rows.</summary>
    Private Function MaxSpacing(ByVal ids As List(Of Integer)) As Double
        Dim s As Double = 0
        For Each a As Integer In ids
            For Each b As Integer In ids
                ' Any pair in different columns contributes SX and any pair in different rows
                ' contributes SY. A single anchor, or anchors at one point, yield 0.
                If anchAllAnchors(a).x <> anchAllAnchors(b).x Then s = Math.Max(s, SX)
                If anchAllAnchors(a).y <> anchAllAnchors(b).y Then s = Math.Max(s, SY)
            Next
        Next
        Return s
    End Function

    ''' <summary>
    ''' Area of the union of the squares of half-side half centred on the given anchors, clipped at
    ''' the concrete edges (ANc with 1.5hef, ANa with cNa).
    ''' </summary>
    Friend Function ProjectedArea(ByVal ids As List(Of Integer), ByVal half As Double) As Double
        ' The concrete outline is taken from anchor 1 as the lowest x/y corner and anchor N as the
        ' highest, each widened by its edge distances.
        Dim left As Double = anchAllAnchors(1).x - CXLEFT, right As Double = anchAllAnchors(N).x + CXRIGHT
        Dim bottom As Double = anchAllAnchors(1).y - CYBOTTOM, top As Double = anchAllAnchors(N).y + CYTOP
        Dim xs As New List(Of Double), ys As New List(Of Double)
        For Each k As Integer In ids
            xs.Add(Math.Max(anchAllAnchors(k).x - half, left)) : xs.Add(Math.Min(anchAllAnchors(k).x + half, right))
            ys.Add(Math.Max(anchAllAnchors(k).y - half, bottom)) : ys.Add(Math.Min(anchAllAnchors(k).y + half, top))
        Next
        ' Sorting every clipped square boundary splits the region into a grid of cells. Cells of
        ' zero width add nothing.
        xs.Sort() : ys.Sort()
        Dim area As Double = 0
        For i As Integer = 0 To xs.Count - 2
            For j As Integer = 0 To ys.Count - 2
                Dim xm As Double = (xs(i) + xs(i + 1)) / 2, ym As Double = (ys(j) + ys(j + 1)) / 2
                For Each k As Integer In ids
                    ' A cell is counted once if its midpoint lies strictly inside any anchor's
                    ' square, which prevents overlapping squares from being counted twice.
                    ' Example: anchors at x = 0 and 6 with half = 6 and no clipping give 18 × 12 =
                    ' 216 in², not 2 × 144.
                    If Math.Abs(xm - anchAllAnchors(k).x) < half And Math.Abs(ym - anchAllAnchors(k).y) < half Then
                        area += (xs(i + 1) - xs(i)) * (ys(j + 1) - ys(j))
                        Exit For
                    End If
                Next
            Next
        Next
        Return area
    End Function
End Module
