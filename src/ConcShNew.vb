Partial Public Module ConcShNew
    ''' <summary>
    ''' Module-level document, but ConcShearBreakout, ShearAxis and SkipAxis take a parameter named
    ''' doc that shadows it inside their bodies, so the detailed report goes to whatever document
    ''' the caller passes.
    ''' </summary>
    Dim doc As New PdfSharp.Pdf.PdfDocument
    Dim simpdoc As New PdfSharp.Pdf.PdfDocument
    Public CHARVcb As String
    Public Vx_max_anch As Single, Vx_max_ratio As Single
    Public Vy_max_anch As Single, Vy_max_ratio As Single
    Public Vx_max_anch_id As Integer, Vy_max_anch_id As Integer
    Public Vx_act_anchs As Integer, Vy_act_anchs As Integer

    ''' <summary>
    ''' ShearAxis reads this after each BreakoutCase call as that case's strength and keeps the
    ''' least. After the governing case is run again, this is the value it prints and returns.
    ''' </summary>
    Public Vcbmin As Single

    Public S As Single
    Public CAper As Single, CApar1 As Single, CApar2 As Single

    Public Le As Single

    Public x_sh_dir As String
    Public y_sh_dir As String
    ''' <summary>
    ''' specialBOcaseX/Y and zero_zero_X/Y are not read or written in this module.
    ''' </summary>
    Public specialBOcaseX As Boolean, specialBOcaseY As Boolean
    Public zero_zero_X As Boolean, zero_zero_Y As Boolean
    ''' <summary>
    ''' These and the fields below are read by ShearAxis only after the governing case has been
    ''' rerun. They must therefore describe that last BreakoutCase call, or the printed derivation
    ''' would not match the returned strength.
    ''' </summary>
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

    ''' <summary>
    ''' Concrete breakout strength in shear (ACI 318 D.6.2 / 17.5.2). For each axis with shear and
    ''' each sense, shear_torsion and ConcSh11 are run for the sub-arrays of the 1, 2, ... rows or
    ''' columns farthest from the loaded edge (the last one is the whole group); the least strength
    ''' governs that sense. The sense with the larger demand over capacity governs the axis.
    ''' </summary>
    Public Sub ConcShearBreakout(ByRef doc As Object)
        ' "cbg" labels a group strength (N > 1) and "cb" a single anchor; ShearAxis makes the same
        ' choice.
        Dim subscript As String = If(N > 1, "cbg", "cb")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "5. CONCRETE BREAKOUT STRENGTH IN SHEAR,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", subscript)
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.NewLine(doc, page, gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "5. CONCRETE BREAKOUT STRENGTH IN SHEAR,")
        Output.bold_regsubreg(doc, page, gfx, " ϕV", subscript)
        Output.NewLine(doc, page, gfx, 2)
        ' Reset so that an axis skipped for lack of shear is left with an empty direction; only
        ' ShearAxis writes a sense into these through its ByRef argument.
        x_sh_dir = ""
        y_sh_dir = ""
        If ifshearx Then
            ' The negative-sense total enters with its sign flipped, because ShearAxis compares
            ' the two demands and their demand/capacity ratios directly. x_sh_dir comes back as
            ' "positive" or "negative".
            VcbgX = ShearAxis(doc, "X", D629x, Vcb629x, Vxpos_tot, -Vxneg_tot, x_sh_dir)
        Else
            SkipAxis(doc, "X")
        End If
        If ifsheary Then
            VcbgY = ShearAxis(doc, "Y", D629y, Vcb629y, Vypos_tot, -Vyneg_tot, y_sh_dir)
        Else
            SkipAxis(doc, "Y")
        End If
    End Sub

    ''' <summary>
    ''' Writes the same skip note to both the detailed and the simplified report.
    ''' </summary>
    Private Sub SkipAxis(ByRef doc As Object, ByVal axis As String)
        Dim text As String = "No applied shear in " & axis & "-direction; concrete breakout strength calculation of anchor in shear for " & axis & "-direction is skipped."
        Output.CheckLine(doc, page, gfx, 2)
        Output.reg(doc, page, gfx, text)
        Output.NewLine(doc, page, gfx, 2)
        Output.simp_reg(simpdoc, simppage, simp_gfx, text)
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
    End Sub

    ''' <summary>Design strength for one axis; leaves the governing sense in direction and its case in the module fields.</summary>
    Private Function ShearAxis(ByRef doc As Object, ByVal axis As String, ByVal reinforced As String, ByVal reinforcement As Double, ByVal demandPos As Double, ByVal demandNeg As Double, ByRef direction As String) As Single
        Dim subscript As String = If(N > 1, "cbg", "cb")
        Output.CheckLine(doc, page, gfx, 2)
        Output.reg(doc, page, gfx, "Shear in " & axis & "-Direction")
        Output.NewLine(doc, page, gfx, 1)
        Output.reg(doc, page, gfx, "------------------------------------------------")
        Output.NewLine(doc, page, gfx, 1)
        Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength for shear in " & axis & "-Direction:")

        If reinforced = "YES" Then
            ' Ties between the two demands go to the positive sense.
            direction = If(demandPos >= demandNeg, "positive", "negative")
            Output.reg(doc, page, gfx, "Anchor reinforcement for shear in " & axis & "-direction is provided per " & secD629 & " and " & figRD629 & ", developed per " & chapter12 & ". Concrete breakout strength need not be determined; the design strength of the anchor reinforcement is used:")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "ϕV", subscript)
            Output.reg(doc, page, gfx, "= " & Format(reinforcement, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", subscript)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(reinforcement, "############0.00") & " kips (anchor reinforcement)")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
            ' Returns before any breakout case is run, so the Vx/Vy per-anchor fields for this
            ' axis keep whatever values they already had. The Double converts implicitly to
            ' Single.
            Return reinforcement
        End If

        ' The least strength over the sub-arrays, for each sense
        Dim lines As Integer = If(axis = "X", NCOL, NROW)
        Dim capacity(1) As Single, governingLines(1) As Integer
        For sense As Integer = 0 To 1
            ' Starting at Single.MaxValue makes the first case always taken. The strict < below
            ' keeps the smaller k on a tie. If lines is 0, the capacity stays at MaxValue and the
            ' governing count stays 0.
            capacity(sense) = Single.MaxValue
            For k As Integer = 1 To lines
                BreakoutCase(axis, sense, k)
                If Vcbmin < capacity(sense) Then capacity(sense) = Vcbmin : governingLines(sense) = k
            Next
        Next
        Dim governing As Integer
        ' With no demand in either sense both ratios would be 0, so the sense with the lower
        ' capacity is taken instead.
        If demandPos = 0 And demandNeg = 0 Then
            governing = If(capacity(0) <= capacity(1), 0, 1)
        Else
            ' Example: demandPos 10 over capacity 20 gives 0.5; demandNeg 12 over capacity 30
            ' gives 0.4; the positive sense governs. Equal ratios also pick positive.
            governing = If(demandPos / capacity(0) >= demandNeg / capacity(1), 0, 1)
        End If
        direction = If(governing = 0, "positive", "negative")
        ' Rerun so that the shared fields hold the governing case. Otherwise they would still hold
        ' the last loop case, which is the whole group in the negative sense.
        BreakoutCase(axis, governing, governingLines(governing))
        ' Length minus one is used as the count of anchors carrying the shear.
        Dim acting As Integer = anchshearBO.Length - 1
        If axis = "X" Then
            ' The ratio is the largest single-anchor share over V_applied as left by the governing
            ' case.
            Vx_max_anch = Vx_max_temp : Vx_max_anch_id = Vx_max_temp_id : Vx_max_ratio = Vx_max_temp / V_applied : Vx_act_anchs = acting
        Else
            Vy_max_anch = Vy_max_temp : Vy_max_anch_id = Vy_max_temp_id : Vy_max_ratio = Vy_max_temp / V_applied : Vy_act_anchs = acting
        End If

        ' Positive X loads toward the right edge and negative toward the left; for Y, positive
        ' loads toward the top and negative toward the bottom.
        Dim edge As String = If(axis = "X", If(governing = 0, "right", "left"), If(governing = 0, "top", "bottom"))
        ' Chooses coefficient 8 rather than 7 in the displayed Vb expression. All four conditions
        ' must hold, and And evaluates every operand.
        Dim welded8 As Boolean = indexb < 4 And welded = "YES" And D623 = "YES" And S2 >= 2.5
        ' The "0.75" prefix appears only for codes other than ACI 318-11 and 318-14, and only when
        ' PHIseis is 0.75.
        Dim seismic As String = If(code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75, "0.75", "")
        ' The full-group figure is cited when the governing sub-array spans every line, and the
        ' sub-array figure otherwise.
        Output.reg(doc, page, gfx, "Governing: shear in the " & direction & " " & axis & "-direction toward the " & edge & " edge, carried by " & acting & " anchor(s) (" & If(governingLines(governing) = lines, figRD621ab, figRD621bCase3) & ", " & secD621 & "). Front anchors carry " & Format(gfactor * 100, "##0.00") & "% of the shear.")
        Output.NewLine(doc, page, gfx, 2)
        If red_ca1_per Then
            Output.reg(doc, page, gfx, "The member is narrow: per " & secD624 & ",")
            Output.regsubreg(doc, page, gfx, " c", "a1")
            Output.reg(doc, page, gfx, "= " & Format(CAper, "##0.00") & " in. is used.")
            Output.NewLine(doc, page, gfx, 1)
        End If
        Output.regsubreg(doc, page, gfx, "V", "b")
        Output.reg(doc, page, gfx, "= " & If(welded8, "8", "7") & "(")
        Output.regsubreg(doc, page, gfx, "l", "e")
        Output.regsubreg(doc, page, gfx, "/d", "a")
        Output.regsupreg(doc, page, gfx, ")", "0.2")
        Output.regsubreg_sqrt(doc, page, gfx, "d", "a")
        Output.symbsubreg(doc, page, gfx, "l", "a")
        Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
        Output.regsubreg(doc, page, gfx, "c", "a1")
        Output.regsupreg(doc, page, gfx, "", "1.5")
        Output.regsubreg(doc, page, gfx, " with l", "e")
        Output.regsubreg(doc, page, gfx, "= " & Format(Le, "##0.00") & " in., c", "a1")
        Output.reg(doc, page, gfx, "= " & Format(CAper, "##0.00") & " in.;  = " & Format(Vcb1per, "############0.00") & " kips  (" & secD622 & If(welded8, ", " & secD623, "") & ")")
        Output.NewLine(doc, page, gfx, 1)
        ' The 9-coefficient upper limit and the resulting Vb are shown only for ACI 318-11 and
        ' 318-14.
        If code = "ACI 318-11" Or code = "ACI 318-14" Then
            Output.reg(doc, page, gfx, "but not more than 9")
            Output.symbsubreg(doc, page, gfx, "l", "a")
            Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
            Output.regsubreg(doc, page, gfx, "c", "a1")
            Output.regsupreg(doc, page, gfx, "", "1.5")
            Output.reg(doc, page, gfx, " = " & Format(Vcb2per, "############0.00") & " kips;  ")
            Output.regsubreg(doc, page, gfx, "V", "b")
            Output.reg(doc, page, gfx, "= " & Format(Vcbper, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 1)
        End If
        Output.regsubreg(doc, page, gfx, "A", "Vc")
        Output.regsupreg(doc, page, gfx, "= " & Format(Wper, "##0.00") & "x" & Format(Hper, "##0.00") & " = " & Format(Wper * Hper, "############0.00") & " in.", "2")
        Output.regsubreg(doc, page, gfx, ";  A", "Vco")
        Output.regsubreg(doc, page, gfx, "= 4.5c", "a1")
        Output.regsupreg(doc, page, gfx, "", "2")
        Output.regsupreg(doc, page, gfx, " = " & Format(4.5 * CAper ^ 2, "############0.00") & " in.", "2")
        Output.NewLine(doc, page, gfx, 1)
        ' For a group the eccentricity factor is capped at 1; for a single anchor it is shown as
        ' 1.
        Dim psiEc As Single = If(N > 1, Math.Min(CHIecVper, 1), 1)
        Output.symbsubreg(doc, page, gfx, "Y", "ec,V")
        Output.reg(doc, page, gfx, "= " & Format(psiEc, "0.00") & " (e'")
        Output.regsubreg(doc, page, gfx, "", "V")
        Output.reg(doc, page, gfx, "= " & Format(Math.Abs(eccn), "##0.00") & " in., " & secD625 & ");  ")
        Output.symbsubreg(doc, page, gfx, "Y", "ed,V")
        Output.reg(doc, page, gfx, "= " & Format(CHIedVboth, "0.00") & " (" & secD626 & ");  ")
        Output.symbsubreg(doc, page, gfx, "Y", "c,V")
        Output.reg(doc, page, gfx, "= " & Format(CHICVboth, "0.00") & " (" & secD627 & ");  ")
        Output.symbsubreg(doc, page, gfx, "Y", "h,V")
        ' The displayed value is never below 1, whatever CHIhVper holds.
        Output.reg(doc, page, gfx, "= " & Format(Math.Max(CHIhVper, 1), "0.00") & " (" & secD628 & ")")
        Output.NewLine(doc, page, gfx, 2)

        Output.reg(doc, page, gfx, "Shear perpendicular to the " & edge & " edge:")
        Output.NewLine(doc, page, gfx, 1)
        Output.regsubreg(doc, page, gfx, seismic & "ϕV", subscript)
        ' Indents the value column further when the seismic prefix widens the label. The later
        ' shift_x calls use the same offsets so the "=" lines align.
        Output.shift_x(If(seismic = "", 115, 140))
        Output.regsubreg(doc, page, gfx, "= " & seismic & "ϕ(A", "Vc")
        Output.regsubreg(doc, page, gfx, "/ A", "Vco")
        Output.reg(doc, page, gfx, ")")
        Output.symbsubreg(doc, page, gfx, " Y", "ec,V")
        Output.symbsubreg(doc, page, gfx, "Y", "ed,V")
        Output.symbsubreg(doc, page, gfx, "Y", "c,V")
        Output.symbsubreg(doc, page, gfx, "Y", "h,V")
        Output.regsubreg(doc, page, gfx, "V", "b")
        ' Dividing by gfactor turns the front anchors' share into the strength for the whole
        ' shear.
        Output.reg(doc, page, gfx, " / " & Format(gfactor, "0.00") & " (share of the front anchors)")
        Output.NewLine(doc, page, gfx, 1)
        Output.shift_x(If(seismic = "", 115, 140))
        Output.reg(doc, page, gfx, "= " & Format(VcbgF1, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 1)
        Output.reg(doc, page, gfx, "Shear parallel to the two side edges (twice the perpendicular strength, " & secD621 & "):")
        Output.NewLine(doc, page, gfx, 1)
        Output.regsubreg(doc, page, gfx, seismic & "ϕV", subscript)
        Output.shift_x(If(seismic = "", 115, 140))
        Output.reg(doc, page, gfx, "= " & Format(VcbgF21, "############0.00") & " kips and " & Format(VcbgF22, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 2)
        Output.regsubreg(doc, page, gfx, seismic & "ϕV", subscript)
        ' Vcbmin here comes from the rerun of the governing case, so the "least" printed is that
        ' case's least, not a minimum taken over all cases in this method.
        Output.reg(doc, page, gfx, "in " & axis & "-direction = least of the above = " & Format(Vcbmin, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 2)
        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " " & seismic & "ϕV", subscript)
        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Vcbmin, "############0.00") & " kips")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Return Vcbmin
    End Function

    ''' <summary>One breakout case: the k lines farthest from the edge that sense 0 (positive) or 1 (negative) loads.</summary>
    Private Sub BreakoutCase(ByVal axis As String, ByVal sense As Integer, ByVal k As Integer)
        ' The reference anchor is the first one for the positive sense and the N-th for the
        ' negative sense. The ±1 passed below carries the sense to shear_torsion.
        Dim start As AnchorRecord = anchAllAnchors(If(sense = 0, 1, N))
        Dim direction As String = LCase(axis) & If(sense = 0, "pos", "neg")
        If axis = "X" Then
            ' X cases keep all NROW rows and take k columns; Y cases keep all NCOL columns and
            ' take k rows.
            shear_torsion(NROW, k, start.x, start.y, If(sense = 0, 1, -1), direction)
        Else
            shear_torsion(k, NCOL, start.x, start.y, If(sense = 0, 1, -1), direction)
        End If
        ' Called right after shear_torsion with the shared module values. ShearAxis then reads
        ' Vcbmin, the breakout fields and anchshearBO after this call.
        ConcSh11(V_applied, gfactor, gfactor21, gfactor22, eccn, CA11, CA21, CA22, S2, NLine2, P1CA11, P1CA21, P1CA22, S11, NLine11, P2CA11, P2CA21, P2CA22, S12, NLine12)
    End Sub
End Module

