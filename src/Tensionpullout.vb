''' <summary>
''' Computes the pullout design strength of anchors in tension and writes the working to two PDF
''' documents: the full calculation goes to the caller's document, and a short summary goes to the
''' module's simpdoc. Tpullout picks a formula from indexb: a headed bolt or stud for 1 or 2, a J-
''' or L-hook for 3, and a supplied Tpp value above 3. Each formula is multiplied by PHIseis, PHIctp
''' and a cracking factor taken from Form1.ComboBox2. The single-anchor value is then scaled to a
''' group value using the tension share of the most heavily loaded anchor. Inputs, the result Tpn
''' and util_duct live outside this module, and Eh is clamped in place for hooks.
''' </summary>
Module Tensionpullout
    Dim doc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Inside Tpullout the simp_ calls resolve to this field, because only doc is shadowed by a
    ''' parameter, so summary lines land in this module's own document instance.
    ''' </summary>
    Dim simpdoc As New PdfSharp.Pdf.PdfDocument

    ''' <summary>
    ''' Tpn is left in kips: a single-anchor strength for hooks with e_h &lt; 3d (-10) or a missing
    ''' N_p (0), otherwise the whole-group strength.
    ''' </summary>
    Sub Tpullout(ByRef doc As Object)

        ' placm holds Tpp for the formula, placc is the fraction of total tension carried by the
        ' governing anchor, and qua is the cracking factor Y printed as "Y c,P".
        Dim placm As Single, placc As Single, qua As Single

        ' Reset first so that an indexb below 1 reaches the group section with a zero strength
        ' instead of a stale value from a previous call.
        Tpn = 0
        ' The heading goes to both documents, but the formula working below is written only to the
        ' detailed document.
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "4. PULLOUT STRENGTH OF ANCHOR IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "pn")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "4. PULLOUT STRENGTH OF ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, "ϕN", "pn")
        Output.NewLine(doc, page, gfx, 2)

        ' Uncracked concrete ("NO") gets 1.4 and cracked concrete ("YES") gets 1. Any other text
        ' leaves qua at the default of 0 for a local Single, which makes every formula branch
        ' below give zero.
        If Form1.ComboBox2.Text = "NO" Then qua = 1.4
        If Form1.ComboBox2.Text = "YES" Then qua = 1

        ' For indexb 1 or 2 the strength is 8·Abrg·Fc in pounds, divided by 1000 to give kips. For
        ' example, Abrg 0.5 and Fc 4000 give 16000 lbs; with qua 1.4, PHIctp 0.7 and PHIseis 1
        ' this becomes 15.68 kips.
        If indexb = 1 Or indexb = 2 Then
            ' This is an exact floating-point comparison. Both branches use the same formula and
            ' differ only in the label, the literal 0.75 in the printed lines and the indent (140
            ' versus 115).
            If PHIseis = 0.75 Then
                Tpn = PHIseis * PHIctp * qua * 8 * Abrg * Fc / 1000
                Output.reg(doc, page, gfx, "Design strength of a single headed bolt or stud (SDC C or higher):")
                Output.NewLine(doc, page, gfx)
                Output.regsubreg(doc, page, gfx, "0.75ϕN", "pn")
                Output.shift_x(140)
                Output.symbsubreg(doc, page, gfx, "= 0.75ϕ Y", "c,P")
                Output.regsubreg(doc, page, gfx, "(8A", "brg")
                Output.regsubreg(doc, page, gfx, "f'", "c")
                Output.reg(doc, page, gfx, ")")
                Output.NewLine(doc, page, gfx)
                Output.shift_x(140)
                Output.reg(doc, page, gfx, "= 0.75x" & PHIctp & "x" & qua & "x8x" & Abrg & "x" & Fc & " lbs = " & Format(Tpn, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "(Note:")
                Output.symbsubreg(doc, page, gfx, " Y", "c,P")
                Output.reg(doc, page, gfx, "= " & qua & " When concrete is")
                If Form1.ComboBox2.Text = "NO" Then Output.reg(doc, page, gfx, " uncracked under service load.)")
                If Form1.ComboBox2.Text = "YES" Then Output.reg(doc, page, gfx, " cracked under service load.)")
                Output.NewLine(doc, page, gfx, 2)
            Else
                Tpn = PHIseis * PHIctp * qua * 8 * Abrg * Fc / 1000
                Output.reg(doc, page, gfx, "Design strength of a single headed bolt or stud:")
                Output.NewLine(doc, page, gfx)
                Output.regsubreg(doc, page, gfx, "ϕN", "pn")
                Output.shift_x(115)
                Output.symbsubreg(doc, page, gfx, "= ϕ Y", "c,P")
                Output.regsubreg(doc, page, gfx, "(8A", "brg")
                Output.regsubreg(doc, page, gfx, "f'", "c")
                Output.reg(doc, page, gfx, ")")
                Output.NewLine(doc, page, gfx)
                Output.shift_x(115)
                Output.reg(doc, page, gfx, "= " & PHIctp & "x" & qua & "x8x" & Abrg & "x" & Fc & " lbs = " & Format(Tpn, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "(Note:")
                Output.symbsubreg(doc, page, gfx, " Y", "c,P")
                Output.reg(doc, page, gfx, "= " & qua & " When concrete is")
                If Form1.ComboBox2.Text = "NO" Then Output.reg(doc, page, gfx, " uncracked under service load.)")
                If Form1.ComboBox2.Text = "YES" Then Output.reg(doc, page, gfx, " cracked under service load.)")
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If

        ' The hook branch has three cases: it rejects Eh below 3·D, caps Eh at 4.5·D, and
        ' otherwise uses Eh as given.
        If indexb = 3 Then
            ' Tpn is set to the -10 marker and the sub exits before the group section, so no group
            ' strength or utilization line is printed for this case.
            If Eh < 3 * D Then
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "e", "h")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "< 3 d", "a")
                Output.simp_reg(simpdoc, simppage, simp_gfx, ". Pullout strength not calculated.")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsubreg(doc, page, gfx, "e", "h")
                Output.regsubreg(doc, page, gfx, "< 3 d", "a")
                Output.reg(doc, page, gfx, ". Pullout strength not calculated.")
                Output.NewLine(doc, page, gfx, 2)
                Tpn = -10
                Exit Sub
            End If
            ' Eh is overwritten in place, so any code that reads Eh after this call sees the
            ' capped value. For example, D 0.75 and Eh 4 exceed 3.375, so Eh becomes 3.375.
            If Eh > 4.5 * D Then
                Eh = 4.5 * D
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "e", "h")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "> 4.5 d", "a")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, ". e", "h")
                Output.simp_reg(simpdoc, simppage, simp_gfx, "is set to 4.5")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " d", "a")
                Output.simp_reg(simpdoc, simppage, simp_gfx, "for pullout strength calculation.")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsubreg(doc, page, gfx, "e", "h")
                Output.regsubreg(doc, page, gfx, "> 4.5 d", "a")
                Output.regsubreg(doc, page, gfx, ". e", "h")
                Output.reg(doc, page, gfx, "is set to 4.5")
                Output.regsubreg(doc, page, gfx, " d", "a")
                Output.reg(doc, page, gfx, "for pullout strength calculation.")
                Output.NewLine(doc, page, gfx, 2)
            End If
            ' With Fc 4000, Eh 3.375 and D 0.75 the base is 0.9·4000·3.375·0.75 = 9112.5 lbs; with
            ' qua 1, PHIctp 0.7 and PHIseis 1 this gives about 6.38 kips.
            If PHIseis = 0.75 Then
                Tpn = PHIseis * PHIctp * qua * 0.9 * Fc * Eh * D / 1000
                Output.reg(doc, page, gfx, "Design strength of a single J- or L-hook (SDC C or higher):")
                Output.NewLine(doc, page, gfx)
                Output.regsubreg(doc, page, gfx, "0.75ϕN", "pn")
                Output.shift_x(140)
                Output.symbsubreg(doc, page, gfx, "= 0.75ϕ Y", "c,P")
                Output.regsubreg(doc, page, gfx, "(0.9f'", "c")
                Output.regsubreg(doc, page, gfx, "e'", "h")
                Output.regsubreg(doc, page, gfx, "d'", "a")
                Output.reg(doc, page, gfx, ")")
                Output.NewLine(doc, page, gfx)
                Output.shift_x(140)
                Output.reg(doc, page, gfx, "= 0.75x" & PHIctp & "x" & qua & "x0.9x" & Fc & "x" & Eh & "x" & D & " lbs = " & Format(Tpn, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "(Note:")
                Output.symbsubreg(doc, page, gfx, " Y", "c,P")
                Output.reg(doc, page, gfx, "= " & qua & " When concrete is")
                If Form1.ComboBox2.Text = "NO" Then Output.reg(doc, page, gfx, " uncracked under service load.)")
                If Form1.ComboBox2.Text = "YES" Then Output.reg(doc, page, gfx, " cracked under service load.)")
                Output.NewLine(doc, page, gfx, 2)
            Else
                Tpn = PHIseis * PHIctp * qua * 0.9 * Fc * Eh * D / 1000
                Output.reg(doc, page, gfx, "Design strength of a single J- or L-hook:")
                Output.NewLine(doc, page, gfx)
                Output.regsubreg(doc, page, gfx, "ϕN", "pn")
                Output.shift_x(115)
                Output.symbsubreg(doc, page, gfx, "= ϕ Y", "c,P")
                Output.regsubreg(doc, page, gfx, "(0.9f'", "c")
                Output.regsubreg(doc, page, gfx, "e'", "h")
                Output.regsubreg(doc, page, gfx, "d'", "a")
                Output.reg(doc, page, gfx, ")")
                Output.NewLine(doc, page, gfx)
                Output.shift_x(115)
                Output.reg(doc, page, gfx, "= " & PHIctp & "x" & qua & "x0.9x" & Fc & "x" & Eh & "x" & D & " lbs = " & Format(Tpn, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "(Note:")
                Output.symbsubreg(doc, page, gfx, " Y", "c,P")
                Output.reg(doc, page, gfx, "= " & qua & " When concrete is")
                If Form1.ComboBox2.Text = "NO" Then Output.reg(doc, page, gfx, " uncracked under service load.)")
                If Form1.ComboBox2.Text = "YES" Then Output.reg(doc, page, gfx, " cracked under service load.)")
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If


        ' Tpp is used directly in kips, with no division by 1000, unlike the bolt and hook
        ' formulas.
        If indexb > 3 Then
            ' The sub exits with Tpn at 0, which skips the group scaling and the seismic
            ' utilization check.
            If Tpp = 0 Then
                Tpn = 0
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "Value of N", "p")
                Output.simp_reg(simpdoc, simppage, simp_gfx, "not provided. It is assumed that the anchor pullout does not govern.")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsubreg(doc, page, gfx, "Value of N", "p")
                Output.reg(doc, page, gfx, "not provided. It is assumed that the anchor pullout does not govern.")
                Output.NewLine(doc, page, gfx, 2)
                Exit Sub
            End If
            If Tpp <> 0 Then
                ' Copying into a Single means the printed factor and the product use Single
                ' precision.
                placm = Tpp
                If PHIseis = 0.75 Then
                    Tpn = PHIseis * PHIctp * qua * placm
                    Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "0.75ϕN", "pn")
                    Output.shift_x(140)
                    Output.symbsubreg(doc, page, gfx, "= 0.75ϕ Y", "c,P")
                    Output.regsubreg(doc, page, gfx, "N", "p")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(140)
                    Output.reg(doc, page, gfx, "= 0.75x" & PHIctp & "x" & qua & "x" & placm & " kips = " & Format(Tpn, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx)
                    Output.reg(doc, page, gfx, "(Note:")
                    Output.symbsubreg(doc, page, gfx, " Y", "c,P")
                    Output.reg(doc, page, gfx, "= " & qua & " When concrete is")
                    If Form1.ComboBox2.Text = "NO" Then Output.reg(doc, page, gfx, " uncracked under service load.)")
                    If Form1.ComboBox2.Text = "YES" Then Output.reg(doc, page, gfx, " cracked under service load.)")
                    Output.NewLine(doc, page, gfx, 2)
                Else
                    Tpn = PHIseis * PHIctp * qua * placm
                    Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "ϕN", "pn")
                    Output.shift_x(115)
                    Output.symbsubreg(doc, page, gfx, "= ϕ Y", "c,P")
                    Output.regsubreg(doc, page, gfx, "N", "p")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= " & PHIctp & "x" & qua & "x" & placm & " kips = " & Format(Tpn, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx)
                    Output.reg(doc, page, gfx, "(Note:")
                    Output.symbsubreg(doc, page, gfx, " Y", "c,P")
                    Output.reg(doc, page, gfx, "= " & qua & " When concrete is")
                    If Form1.ComboBox2.Text = "NO" Then Output.reg(doc, page, gfx, " uncracked under service load.)")
                    If Form1.ComboBox2.Text = "YES" Then Output.reg(doc, page, gfx, " cracked under service load.)")
                    Output.NewLine(doc, page, gfx, 2)
                End If
            End If
        End If

        ' This section is reached only when no branch above exited early. It divides the
        ' single-anchor strength by the governing anchor's share of the total tension.
        Output.reg(doc, page, gfx, "Based on the most heavily loaded anchor:")
        Output.NewLine(doc, page, gfx)
        ' Tension is carried as negative numbers, which is why the anchor force is negated for
        ' display. For example, T_max_anc -3 and T_anchors -12 give placc 0.25, and a Tpn of 5
        ' becomes a group strength of 20 kips.
        If T_anchors < 0 Then
            placc = T_max_anc / T_anchors
            Output.reg(doc, page, gfx, "1. Anchor No. " & T_max_ancid & " carries " & Format(-T_max_anc, "##########0.00") & " kips which is equal to " & Format(placc * 100, "##0.00") & "% of the total tension load.")
            Output.NewLine(doc, page, gfx)
        Else
            ' A zero or positive total takes the even split 1/N. N must not be zero, or the later
            ' division by placc fails to give a finite result.
            placc = 1 / N
            Output.reg(doc, page, gfx, "1. No applied tension. Assuming each anchor carries " & Format(placc * 100, "##0.00") & "% of total tension load:")
            Output.NewLine(doc, page, gfx)
        End If
        ' placc is shown rounded to two decimals, while the quotient is computed at full
        ' precision, so the printed division can differ slightly from the printed result.
        Output.reg(doc, page, gfx, "Design strength of the whole group = " & Format(Tpn, "##########0.00") & "/" & Format(placc, "##0.00") & " = " & Format(Tpn / placc, "###########0.00") & " kips")
        Output.NewLine(doc, page, gfx, 2)
        ' The summary document gets only the group result, not the anchor share or the division.
        Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the tension in the most heavily loaded anchor, design strength of the whole group = " & Format(Tpn / placc, "###########0.00") & " kips")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        ' At this point Tpn is still the single-anchor value; it is turned into the group value
        ' only after this block.
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14") And T_anchors_seis > 0.2 Then
            ' Dividing by PHIseis·PHIctp removes those two factors but keeps qua. For example, Tpn
            ' 5 with PHIseis 0.75 and PHIctp 0.7 gives 9.52, and an anchor force of 3 kips gives a
            ' ratio of 0.32.
            util_duct(4) = (-T_max_anc) / (Tpn / (PHIseis * PHIctp))
            Output.reg(doc, page, gfx, "2. Strength utiliztion ratio [for preventing brittle failure of anchors, see " & secD3342 & " and " & secD3343a & "]:")
            Output.NewLine(doc, page, gfx)
            Output.shift_x(100)
            Output.reg(doc, page, gfx, "= Applied load / Nominal concrete strength = " & Format(util_duct(4), "#####0.00"))
            Output.NewLine(doc, page, gfx, 2)
        End If

        'for crack control calculation:
        Tpn = Tpn / placc

    End Sub

End Module
