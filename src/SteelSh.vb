''' <summary>
''' SteelShear works out the steel shear design strength of one anchor, applies the optional
''' grout-pad factor, and then turns it into a group strength for each loaded direction by dividing
''' by the share of shear carried by the most heavily loaded anchor. It writes each step to the
''' detailed report through the Output helpers and a shorter summary to the simple report. All
''' inputs come from shared state set elsewhere: the code edition, strength factors, anchor area and
''' strength, Vsap, the anchor count N, the direction flags and the per-direction shear totals and
''' maxima. It also reads the grout-pad choice from Form1.Combo6. The results are left in Vsax and
''' Vsay for later use.
''' </summary>
Module SteelSh
    Dim doc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Target of every simp_ call below, which is the simple report; each detailed-report call goes
    ''' to the doc argument instead.
    ''' </summary>
    Dim simpdoc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Writes section 6 into the detailed report (the doc argument) and the simple report, and
    ''' leaves the group design steel shear strengths, in kips, in Vsax and Vsay.
    ''' </summary>
    Sub SteelShear(ByRef doc)
        ' Design strength of a single anchor in kips; each formula branch sets it, and the
        ' grout-pad step may scale it before the group division.
        Dim x As Single
        ' Fraction (0 to 1) of the direction's total shear carried by the most heavily loaded
        ' anchor; the group strength is x divided by this.
        Dim id As Single
        ' Number of the most heavily loaded anchor, or the marker 1000 when that direction has no
        ' total shear, which switches the report to the even-share wording.
        Dim num As Integer
        ' The simple-report heading is written first, so section 6 appears in both reports before
        ' any calculation lines.
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "6. STEEL STRENGTH OF ANCHOR IN SHEAR,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "sa")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "6. STEEL STRENGTH OF ANCHOR IN SHEAR,")
        Output.bold_regsubreg(doc, page, gfx, " ϕV", "sa")
        Output.NewLine(doc, page, gfx, 2)
        ' Cleared on every call, so a direction that is skipped below reports 0 rather than a
        ' value left over from an earlier run.
        Vsax = 0
        Vsay = 0
        ' indexb picks the formula: 1 uses the full Ase·futa, 2 or 3 apply the 0.6 factor, and
        ' values above 3 use Vsap when it is positive. Any other value matches no branch, so x
        ' keeps its default of 0.
        If indexb = 1 Then
            ' The 0.75 seismic factor is applied only when the code text is exactly "ACI 318-05"
            ' and PHIseis is exactly 0.75. For example, with PHIsv 0.65, Ase 0.226 and Futa 58000,
            ' the plain result is 8520.2 lbs, or 8.52 kips, and the seismic result is 6.39 kips.
            If code = "ACI 318-05" And PHIseis = 0.75 Then
                ' Ase·Futa is taken in lbs, as the printed line shows, so dividing by 1000 gives
                ' kips.
                x = PHIseis * PHIsv * Ase * Futa / 1000
                Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
                Output.NewLine(doc, page, gfx, 1)
                Output.regsubreg(doc, page, gfx, "0.75ϕV", "sa")
                Output.regsubreg(doc, page, gfx, "= 0.75ϕA", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, " = 0.75x" & PHIsv & "x" & Ase & "x" & Futa & " lbs = " & Format(x, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)

            Else
                x = PHIsv * Ase * Futa / 1000
                Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                Output.NewLine(doc, page, gfx, 1)
                Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                Output.regsubreg(doc, page, gfx, "= ϕA", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, " = " & PHIsv & "x" & Ase & "x" & Futa & " lbs = " & Format(x, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            End If
        ElseIf indexb = 2 Or indexb = 3 Then
            If code = "ACI 318-05" And PHIseis = 0.75 Then
                x = PHIseis * 0.6 * PHIsv * Ase * Futa / 1000
                Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
                Output.NewLine(doc, page, gfx, 1)
                Output.regsubreg(doc, page, gfx, "0.75ϕV", "sa")
                Output.regsubreg(doc, page, gfx, "= 0.75ϕ 0.6", "")
                Output.regsubreg(doc, page, gfx, " A", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, "= 0.75x" & PHIsv & "x0.6x" & Ase & "x" & Futa & " lbs = " & Format(x, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            Else
                x = 0.6 * PHIsv * Ase * Futa / 1000
                Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                Output.NewLine(doc, page, gfx, 1)
                Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                Output.regsubreg(doc, page, gfx, "= ϕ 0.6", "")
                Output.regsubreg(doc, page, gfx, " A", "se")
                Output.regsubreg(doc, page, gfx, "f", "uta")
                Output.reg(doc, page, gfx, "= " & PHIsv & "x0.6x" & Ase & "x" & Futa & " lbs = " & Format(x, "############0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If

        ' Vsap is already in kips, so it is not divided by 1000. For example, PHIsv 0.65 and Vsap
        ' 10 give 6.50 kips.
        If indexb > 3 Then
            If Vsap > 0 Then
                If code = "ACI 318-05" And PHIseis = 0.75 Then
                    x = PHIseis * PHIsv * Vsap
                    Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "0.75ϕV", "sa")
                    Output.reg(doc, page, gfx, "= 0.75x" & PHIsv & "x" & Vsap & " kips = " & Format(x, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx, 2)
                Else
                    x = PHIsv * Vsap
                    Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                    Output.reg(doc, page, gfx, "= " & PHIsv & "x" & Vsap & " kips = " & Format(x, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx, 2)
                End If
            Else
                ' When Vsap is zero or negative, these types fall back to the same 0.6·Ase·futa
                ' formula used for types 2 and 3.
                If code = "ACI 318-05" And PHIseis = 0.75 Then
                    x = PHIseis * 0.6 * PHIsv * Ase * Futa / 1000
                    Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "0.75ϕV", "sa")
                    Output.regsubreg(doc, page, gfx, "= 0.75ϕ 0.6", "")
                    Output.regsubreg(doc, page, gfx, " A", "se")
                    Output.regsubreg(doc, page, gfx, "f", "uta")
                    Output.reg(doc, page, gfx, "= 0.75x" & PHIsv & "x0.6x" & Ase & "x" & Futa & " lbs = " & Format(x, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx, 2)
                Else
                    x = 0.6 * PHIsv * Ase * Futa / 1000
                    Output.reg(doc, page, gfx, "Design strength of a single anchor:")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.regsubreg(doc, page, gfx, "ϕV", "sa")
                    Output.reg(doc, page, gfx, "= ϕ 0.6")
                    Output.regsubreg(doc, page, gfx, " A", "se")
                    Output.regsubreg(doc, page, gfx, "f", "uta")
                    Output.reg(doc, page, gfx, " = " & PHIsv & "x0.6x" & Ase & "x" & Futa & " lbs = " & Format(x, "############0.00") & " kips")
                    Output.NewLine(doc, page, gfx, 2)
                End If
            End If
        End If
        ' The 0.8 grout-pad factor multiplies whichever single-anchor value was chosen above, so
        ' every group result below includes it. For example, 8.52 kips becomes 6.82 kips.
        If Form1.Combo6.Text = "YES" Then
            Output.reg(doc, page, gfx, "Because grout pad is provided, a factor of 0.8 is applied as per " & code & " Section " & secD613 & ":")
            Output.NewLine(doc, page, gfx, 1)
            x = x * 0.8
            Output.regsubreg(doc, page, gfx, "ϕV", "sa")
            Output.reg(doc, page, gfx, "= " & Format(x, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        End If
        ' With a single anchor, the group strength equals x in each loaded direction. Only the
        ' simple-report line is written before returning, so the group-distribution text below is
        ' never reached. If neither direction flag is set, execution falls through to the code
        ' below.
        If N = 1 Then
            If ifshearx = True And ifsheary = True Then
                Vsax = x
                Vsay = x
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "sa")
                Output.simp_reg(simpdoc, simppage, simp_gfx, " (for a single anchor) = " & Format(x, "############0.00") & " Kips" & " (both X- and Y-directions)")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                Exit Sub
            ElseIf ifshearx = True And ifsheary = False Then
                Vsax = x
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "sa")
                Output.simp_reg(simpdoc, simppage, simp_gfx, " (for a single anchor) = " & Format(x, "############0.00") & " Kips" & " (both X-directions)")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                Exit Sub
            ElseIf ifshearx = False And ifsheary = True Then
                Vsay = x
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕV", "sa")
                Output.simp_reg(simpdoc, simppage, simp_gfx, " (for a single anchor) = " & Format(x, "############0.00") & " Kips" & " (both Y-directions)")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                Exit Sub
            End If
        End If

        ' X is skipped only in the combination of no X-shear with Y-shear present; every other
        ' combination runs the X calculation.
        If ifshearx = False And ifsheary = True Then
            Output.reg(doc, page, gfx, "No applied shear in X-direction; steel strength calculation of anchor in shear for X-direction is skipped.")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in X-direction; steel strength calculation of anchor in shear for X-direction is skipped.")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Else
            ' Under ACI 318-11 or 318-14 without anchor reinforcement, the ratio and anchor number
            ' come from the governing breakout analysis (Vx_max_ratio, Vx_max_anch_id) rather than
            ' from the shear totals of all anchors.
            If D629x = "NO" And (code = "ACI 318-11" Or code = "ACI 318-14") Then
                Output.reg(doc, page, gfx, "In X-direction, governing concrete breakout involves " & Vx_act_anchs & " anchors.")
                Output.NewLine(doc, page, gfx, 1)
                id = Vx_max_ratio
                ' x_sh_dir selects which total is checked; any value other than "positive" is
                ' treated as the negative sense. A zero total only sets the 1000 marker here,
                ' while id keeps the breakout ratio.
                If x_sh_dir = "positive" Then
                    If Vxpos_tot = 0 Then
                        num = 1000
                    Else : num = Vx_max_anch_id
                    End If
                Else
                    If Vxneg_tot = 0 Then
                        num = 1000
                    Else : num = Vx_max_anch_id
                    End If
                End If
                ' The group reaches its limit when the most heavily loaded anchor reaches x. For
                ' example, x 6.82 and id 0.25 give Vsax 27.28 kips.
                Vsax = x / id

                Output.reg(doc, page, gfx, "Based on the most heavily loaded anchor:")
                Output.NewLine(doc, page, gfx, 1)

                ' The marker 1000 selects the even-share message; otherwise the line names the
                ' anchor with the largest share.
                If num = 1000 Then
                    Output.reg(doc, page, gfx, "No applied X-shear. Assuming each anchor carries " & Format(id * 100, "##0.00") & "% of total X-shear load:")
                    Output.NewLine(doc, page, gfx, 1)
                Else
                    Output.reg(doc, page, gfx, "Anchor No. " & Vx_max_anch_id & " carries " & Format(id * 100, "##0.00") & "% of the total shear in " & x_sh_dir & " X-direction.")
                    Output.NewLine(doc, page, gfx, 1)
                End If

                Output.reg(doc, page, gfx, "Design strength of the whole group in X-direction = " & Format(x, "##########0.00") & "/" & Format(id, "##0.00") & " = " & Format(Vsax, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, design strength of the whole group in X-direction = " & Format(Vsax, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
            Else
                If code = "ACI 318-11" Or code = "ACI 318-14" Then
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "In X-direction, anchor reinforcement for shear is provided. Concrete breakout failure was not investigated and all anchors are involved in resisting the applied shear.")
                    Output.NewLine(doc, page, gfx, 1)
                End If
                ' When all anchors resist shear, id is the largest anchor shear divided by the
                ' total in the governing sense. With no total shear, each anchor is assumed to
                ' take an equal 1/N share.
                If x_sh_dir = "positive" Then
                    If Vxpos_tot = 0 Then
                        ' For example, N 4 gives id 0.25, so Vsax is four times x.
                        id = 1 / N
                        num = 1000
                    Else : id = CSng(Vxpos_max / Vxpos_tot) : num = Vxpos_max_id
                    End If
                Else
                    If Vxneg_tot = 0 Then
                        id = 1 / N
                        num = 1000
                    Else : id = CSng(Vxneg_max / Vxneg_tot) : num = Vxneg_max_id
                    End If
                End If
                ' Vsax = x / id; with id 1/N this is N·x, meaning every anchor works at full
                ' strength.
                Vsax = x / id

                Output.reg(doc, page, gfx, "Based on the most heavily loaded anchor:")
                Output.NewLine(doc, page, gfx, 1)

                If num = 1000 Then
                    Output.reg(doc, page, gfx, "No applied X-shear. Assuming each anchor carries " & Format(id * 100, "##0.00") & "% of total X-shear load:")
                    Output.NewLine(doc, page, gfx, 1)
                Else
                    Output.reg(doc, page, gfx, "Anchor No. " & num & " carries " & Format(id * 100, "##0.00") & "% of the total shear in " & x_sh_dir & " X-direction.")
                    Output.NewLine(doc, page, gfx, 1)
                End If

                ' id is printed with two decimals, so the shown division can differ slightly from
                ' the stored result. For example, id 1/3 prints as 0.33 while Vsax is 3 × x.
                Output.reg(doc, page, gfx, "Design strength of the whole group in X-direction = " & Format(x, "##########0.00") & "/" & Format(id, "##0.00") & " = " & Format(Vsax, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, design strength of the whole group in X-direction= " & Format(Vsax, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
            End If
        End If

        ' The Y-direction block mirrors the X block, using the Y flags, y_sh_dir, D629y and the Y
        ' totals; it is skipped only when Y has no shear and X does.
        If ifshearx = True And ifsheary = False Then
            Output.reg(doc, page, gfx, "No applied shear in Y-direction; steel strength calculation of anchor in shear for Y-direction is skipped.")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in Y-direction; steel strength calculation of anchor in shear for Y-direction is skipped.")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Else
            ' As in X, the breakout-path ratio Vy_max_ratio and anchor number Vy_max_anch_id are
            ' used, and a zero total in the chosen sense only triggers the 1000 marker.
            If D629y = "NO" And (code = "ACI 318-11" Or code = "ACI 318-14") Then
                Output.reg(doc, page, gfx, "In Y-direction, governing concrete breakout involves " & Vy_act_anchs & " anchors.")
                Output.NewLine(doc, page, gfx, 1)
                id = Vy_max_ratio
                If y_sh_dir = "positive" Then
                    If Vypos_tot = 0 Then
                        num = 1000
                    Else : num = Vy_max_anch_id
                    End If
                Else
                    If Vyneg_tot = 0 Then
                        num = 1000
                    Else : num = Vy_max_anch_id
                    End If
                End If
                ' For example, x 6.82 and Vy_max_ratio 0.5 give Vsay 13.64 kips.
                Vsay = x / id

                Output.reg(doc, page, gfx, "Based on the most heavily loaded anchor:")
                Output.NewLine(doc, page, gfx, 1)

                If num = 1000 Then
                    Output.reg(doc, page, gfx, "No applied Y-shear. Assuming each anchor carries " & Format(id * 100, "##0.00") & "% of total Y-shear load:")
                    Output.NewLine(doc, page, gfx, 1)
                Else
                    Output.reg(doc, page, gfx, "Anchor No. " & Vy_max_anch_id & " carries " & Format(id * 100, "##0.00") & "% of the total shear in " & y_sh_dir & " Y-direction.")
                    Output.NewLine(doc, page, gfx, 1)
                End If

                Output.reg(doc, page, gfx, "Design strength of the whole group in Y-direction = " & Format(x, "##########0.00") & "/" & Format(id, "##0.00") & " = " & Format(Vsay, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, design strength of the whole group in Y-direction= " & Format(Vsay, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)

            Else
                If code = "ACI 318-11" Or code = "ACI 318-14" Then
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "In Y-direction, anchor reinforcement for shear is provided. Concrete breakout failure was not investigated and all anchors are involved in resisting the applied shear.")
                    Output.NewLine(doc, page, gfx, 1)
                End If

                ' The anchor with the largest share in the selected Y sense sets id. A zero total
                ' falls back to 1/N, the same as in X.
                If y_sh_dir = "positive" Then
                    If Vypos_tot = 0 Then
                        id = 1 / N
                        num = 1000
                    Else : id = CSng(Vypos_max / Vypos_tot) : num = Vypos_max_id
                    End If
                Else
                    If Vyneg_tot = 0 Then
                        id = CSng(1 / N)
                        num = 1000
                    Else : id = CSng(Vyneg_max / Vyneg_tot) : num = Vyneg_max_id
                    End If
                End If
                ' As in X, dividing by the largest share gives the group load at which that anchor
                ' reaches x.
                Vsay = x / id

                Output.reg(doc, page, gfx, "Based on the most heavily loaded anchor:")
                Output.NewLine(doc, page, gfx, 1)

                If num = 1000 Then
                    Output.reg(doc, page, gfx, "No applied Y-shear. Assuming each anchor carries " & Format(id * 100, "##0.00") & "% of total Y-shear load:")
                    Output.NewLine(doc, page, gfx, 1)
                Else
                    Output.reg(doc, page, gfx, "Anchor No. " & num & " carries " & Format(id * 100, "##0.00") & "% of the total shear in " & y_sh_dir & " Y-direction.")
                    Output.NewLine(doc, page, gfx, 1)
                End If

                ' The ratio is rounded to two decimals only in the printed text; Vsay itself keeps
                ' the unrounded division.
                Output.reg(doc, page, gfx, "Design strength of the whole group in Y-direction = " & Format(x, "##########0.00") & "/" & Format(id, "##0.00") & " = " & Format(Vsay, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx, 2)

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the shear in the most heavily loaded anchor, design strength of the whole group in Y-direction= " & Format(Vsay, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
            End If
        End If

    End Sub
End Module
