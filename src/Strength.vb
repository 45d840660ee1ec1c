''' <summary>
''' Builds the strength summary section of two PDF reports at once: each heading, value and verdict
''' is written through the Output helpers to the detailed document passed in, and through the simp_
''' variants to the simple document. Check_Strength reads strengths, demands, flags and shear
''' directions held in shared variables and reduces each enabled action (tension, shear X, shear Y)
''' to its governing minimum. When two or more actions are enabled, it sums each demand-to-strength
''' ratio raised to 1.67 and compares the sum with 1. It also stores the governing values back into
''' the shared tension, shearx and sheary variables, so those inputs must be set before it is
''' called.
''' </summary>
Public Module Strength
    ''' <summary>
    ''' Inside Check_Strength the parameter of the same name hides this field, so detailed-report
    ''' output goes to the caller's document and not to this instance.
    ''' </summary>
    Dim doc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Target of every simp_ call in Check_Strength; unlike the detailed report it is not a
    ''' parameter, so the simple-report lines land in this field's document.
    ''' </summary>
    Dim simpdoc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Writes the strength summary into the detailed report passed in as doc and into the simple
    ''' report.
    ''' </summary>
    Public Sub Check_Strength(ByRef doc)
        ' Holds the interaction sum, not a tension value; it stays 0 when fewer than two actions
        ' are enabled, and in that case it is never printed.
        Dim dblTensionX As Single
        ' Unused in the shown code; the X shear demand is held in dblShearX instead.
        Dim dblShearX As Single
        ' Signed Y shear demand taken from Vypos_tot or Vyneg_tot; it stays 0 when
        ' ConcShNew.y_sh_dir is neither "positive" nor "negative".
        Dim dblShearY As Single

        ' Each heading is written twice, once per report, with different spacing: the simple
        ' report gets one blank line before and after, the detailed one a blank line, CheckLine
        ' with 4, then two blank lines.
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        ' Wording depends only on whether N equals 1; any other value, including 0, selects the
        ' group heading.
        If N = 1 Then
            Output.simp_bold(simpdoc, simppage, simp_gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR")

        Else : Output.simp_bold(simpdoc, simppage, simp_gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR GROUP")
        End If
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        If N = 1 Then
            Output.bold(doc, page, gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR")
        Else : Output.bold(doc, page, gfx, "SUMMARY OF STRENGTH CALCULATIONS OF THE ANCHOR GROUP")
        End If
        Output.NewLine(doc, page, gfx, 2)

        If iftension = True Then

            Output.simp_reg(simpdoc, simppage, simp_gfx, "Tension:")
            Output.reg(doc, page, gfx, "Tension:")

            ' Governing tension is the smallest of Tsa, Tcb and any nonzero Tsb, Tpn or Ta, so a
            ' zero in those three means that mode is left out. Example: Tsa=20, Tcb=15, Tsb=0,
            ' Tpn=12, Ta=0 gives 15, then 12, so tension=12. Tsa and Tcb are always taken, even
            ' when zero or negative.
            tension = Tsa
            If Tcb < tension Then
                tension = Tcb
            End If
            If Tsb <> 0 And Tsb < tension Then
                tension = Tsb
            End If
            If Tpn <> 0 And Tpn < tension Then
                tension = Tpn
            End If
            If Ta <> 0 And Ta < tension Then
                tension = Ta
            End If

            ' A governing value of exactly 0 matches neither this branch nor the next, leaving the
            ' "Tension:" label with no value after it.
            If tension > 0 Then
                Output.simp_reg(simpdoc, simppage, simp_gfx, " " & Format(tension, "###########0.00") & " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.reg(doc, page, gfx, " " & Format(tension, "###########0.00") & " kips")
                Output.NewLine(doc, page, gfx)
            End If
            If tension < 0 Then
                Output.simp_reg(simpdoc, simppage, simp_gfx, " Could not be determined. Not all failure modes could be evaluated.")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.reg(doc, page, gfx, " Could not be determined. Not all failure modes could be evaluated.")
                Output.NewLine(doc, page, gfx)
                ' The interaction negates T_anchors to get the tension demand, so this leaves the
                ' method, skipping shear and interaction, when a tension demand exists but no
                ' positive governing strength was found.
                If -T_anchors > 0 Then Exit Sub
            End If
            ' Runs only when the combo text is exactly "Adhesive" and the sustained demand Nusust
            ' is positive; Tbasus is printed as the value of 0.55ϕ(0.4N_ba) and is read, not
            ' computed, here.
            If Form1.Combo1.Text = "Adhesive" And Nusust > 0 Then
                Output.regsubreg(doc, page, gfx, "Strength of a single anchor againsts sustained tension = 0.55ϕ(0.4", "")
                Output.regsubreg(doc, page, gfx, "N", "ba")
                Output.reg(doc, page, gfx, ") = " & Format(Tbasus, "#####0.00") & " kips")

                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "Strength of a single anchor againsts sustained tension = 0.55ϕ(0.4", "")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "N", "ba")
                Output.simp_reg(simpdoc, simppage, simp_gfx, ") = " & Format(Tbasus, "#####0.00") & " kips")

                ' The paired comparisons are complementary, so exactly one verdict is written per
                ' report; the detailed report writes its verdict before the simple report writes
                ' its own.
                If Tbasus >= Nusust Then
                    Output.regsubreg(doc, page, gfx, "≥ N", "ua,s")
                    Output.reg(doc, page, gfx, " ....OK")
                    Output.NewLine(doc, page, gfx)
                End If
                If Tbasus < Nusust Then
                    Output.regsubreg(doc, page, gfx, "< N", "ua,s")
                    Output.reg(doc, page, gfx, " ....NOT OK")
                    Output.NewLine(doc, page, gfx)
                End If
                If Tbasus >= Nusust Then
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "≥ N", "ua,s")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, " ......OK")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                End If
                If Tbasus < Nusust Then
                    Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "< N", "ua,s")
                    Output.simp_reg(simpdoc, simppage, simp_gfx, " ......NOT OK")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                End If

            End If

        End If

        If ifshearx = True Then

            Output.simp_reg(simpdoc, simppage, simp_gfx, "Shear in X-direction:")
            Output.reg(doc, page, gfx, "Shear in X-direction:")
            ' Governing X shear is the smallest of Vsax, VcbgX and Vcpx. Unlike the tension check,
            ' zeros are not skipped, so a zero strength makes shearx 0. Example: 8, 5.5 and 11
            ' give 5.5.
            shearx = Math.Min(Math.Min(Vsax, VcbgX), Vcpx)
            Output.simp_reg(simpdoc, simppage, simp_gfx, " " & Format(shearx, "###########0.00") & " kips")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.reg(doc, page, gfx, " " & Format(shearx, "###########0.00") & " kips")
            Output.NewLine(doc, page, gfx)

        End If
        If ifsheary = True Then

            Output.simp_reg(simpdoc, simppage, simp_gfx, "Shear in Y-direction:")
            Output.reg(doc, page, gfx, "Shear in Y-direction:")
            ' Same reduction for Y: Math.Min of Vsay, VcbgY and Vcpy, with zeros kept.
            sheary = Math.Min(Math.Min(Vsay, VcbgY), Vcpy)
            Output.simp_reg(simpdoc, simppage, simp_gfx, " " & Format(sheary, "###########0.00") & " kips")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.reg(doc, page, gfx, " " & Format(sheary, "###########0.00") & " kips")
            Output.NewLine(doc, page, gfx)

        End If

        ' Picks the X demand total for the chosen direction; a "negative" direction negates
        ' Vxneg_tot before it enters the ratio. Any other text leaves dblShearX at 0.
        If ConcShNew.x_sh_dir = "positive" Then
            dblShearX = Vxpos_tot
        ElseIf ConcShNew.x_sh_dir = "negative" Then
            dblShearX = -Vxneg_tot
        End If

        ' Same selection for Y using ConcShNew.y_sh_dir, Vypos_tot and Vyneg_tot.
        If ConcShNew.y_sh_dir = "positive" Then
            dblShearY = Vypos_tot
        ElseIf ConcShNew.y_sh_dir = "negative" Then
            dblShearY = -Vyneg_tot
        End If

        ' The interaction block runs only when at least two of the three action flags are set;
        ' with a single action, that action's value is the whole summary.
        If ((iftension = True And ifshearx = True) Or (iftension = True And ifsheary = True) Or (ifshearx = True And ifsheary = True)) Then

            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Interaction:")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.NewLine(doc, page, gfx)
            Output.reg(doc, page, gfx, "Interaction:")
            Output.NewLine(doc, page, gfx)

            If ((iftension = True) And (ifshearx = True) And (ifsheary = True)) Then
                ' 1.67 is the decimal used for the 5/3 exponent shown in the printed formula.
                ' Example: T_anchors=-6, tension=12, dblShearX=3, shearx=10, dblShearY=0, sheary=5
                ' gives 0.5^1.67 ≈ 0.314, 0.3^1.67 ≈ 0.134, 0^1.67 = 0, sum ≈ 0.45.
                dblTensionX = (-T_anchors / tension) ^ 1.67 + (dblShearX / shearx) ^ 1.67 + (dblShearY / sheary) ^ 1.67
                ' Each formula line begins with shift_x(125) in its report, so the symbolic line,
                ' the substituted line and the result line share one indent.
                Output.simp_shift_x(125)
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[N", "ua")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕN", "n")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                Output.shift_x(125)
                Output.regsubreg(doc, page, gfx, "[N", "ua")
                Output.regsubreg(doc, page, gfx, "/ ϕN", "n")
                Output.regsupreg(doc, page, gfx, "]", "5/3")

                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uax")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "nx")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                Output.regsubreg(doc, page, gfx, "+ [V", "uax")
                Output.regsubreg(doc, page, gfx, "/ ϕV", "nx")
                Output.regsupreg(doc, page, gfx, "]", "5/3")

                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uay")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "ny")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsubreg(doc, page, gfx, "+ [V", "uay")
                Output.regsubreg(doc, page, gfx, "/ ϕV", "ny")
                Output.regsupreg(doc, page, gfx, "]", "5/3")
                Output.NewLine(doc, page, gfx)

                Output.simp_shift_x(125)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                Output.shift_x(125)
                Output.reg(doc, page, gfx, "=")
                ' The substituted line repeats the ratios with two-decimal values; T_anchors is
                ' negated here too, so the demand prints with the same sign used in the sum.
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(-T_anchors, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                Output.regsupreg(doc, page, gfx, "[" & Format(-T_anchors, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(dblShearX, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                Output.regsupreg(doc, page, gfx, " + [" & Format(dblShearX, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(dblShearY, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsupreg(doc, page, gfx, " + [" & Format(dblShearY, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                Output.NewLine(doc, page, gfx)
            ElseIf ((iftension = True) And (ifshearx = True)) Then
                ' Tension and X shear only: two terms, using the same 1.67 exponent and the same
                ' sign conventions as the three-term case.
                dblTensionX = ((-T_anchors / tension) ^ 1.67) + ((dblShearX / shearx) ^ 1.67)
                Output.simp_shift_x(125)
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[N", "ua")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕN", "n")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                Output.shift_x(125)
                Output.regsubreg(doc, page, gfx, "[N", "ua")
                Output.regsubreg(doc, page, gfx, "/ ϕN", "n")
                Output.regsupreg(doc, page, gfx, "]", "5/3")

                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uax")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "nx")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.regsubreg(doc, page, gfx, "+ [V", "uax")
                Output.regsubreg(doc, page, gfx, "/ ϕV", "nx")
                Output.regsupreg(doc, page, gfx, "]", "5/3")
                Output.NewLine(doc, page, gfx)

                Output.simp_shift_x(125)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                Output.shift_x(125)
                Output.reg(doc, page, gfx, "=")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(-T_anchors, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                Output.regsupreg(doc, page, gfx, "[" & Format(-T_anchors, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(dblShearX, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsupreg(doc, page, gfx, " + [" & Format(dblShearX, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                Output.NewLine(doc, page, gfx)
            ElseIf ((iftension = True) And (ifsheary = True)) Then
                ' Tension and Y shear only; this branch is reached only when ifshearx is false,
                ' because the earlier branches take any case with X shear set.
                dblTensionX = ((-T_anchors / tension) ^ 1.67) + ((dblShearY / sheary) ^ 1.67)
                Output.simp_shift_x(125)
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "[N", "ua")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕN", "n")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                Output.shift_x(125)
                Output.regsubreg(doc, page, gfx, "[N", "ua")
                Output.regsubreg(doc, page, gfx, "/ ϕN", "n")
                Output.regsupreg(doc, page, gfx, "]", "5/3")

                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uay")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "ny")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.regsubreg(doc, page, gfx, "+ [V", "uay")
                Output.regsubreg(doc, page, gfx, "/ ϕV", "ny")
                Output.regsupreg(doc, page, gfx, "]", "5/3")
                Output.NewLine(doc, page, gfx)

                Output.simp_shift_x(125)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                Output.shift_x(125)
                Output.reg(doc, page, gfx, "=")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(-T_anchors, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                Output.regsupreg(doc, page, gfx, "[" & Format(-T_anchors, "###########0.00") & "/" & Format(tension, "###########0.00") & "]", "5/3")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(dblShearY, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")

                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsupreg(doc, page, gfx, " + [" & Format(dblShearY, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                Output.NewLine(doc, page, gfx)
            ElseIf ((ifshearx = True) And (ifsheary = True)) Then
                ' Shear-only case: the tension term is dropped, and the printed formula still
                ' begins with "+ [V" because it reuses the shear-term text of the other branches.
                dblTensionX = ((dblShearX / shearx) ^ 1.67) + ((dblShearY / sheary) ^ 1.67)

                Output.simp_shift_x(125)
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uax")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "nx")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")

                Output.shift_x(125)
                Output.regsubreg(doc, page, gfx, "+ [V", "uax")
                Output.regsubreg(doc, page, gfx, "/ ϕV", "nx")
                Output.regsupreg(doc, page, gfx, "]", "5/3")

                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "+ [V", "uay")
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "/ ϕV", "ny")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "]", "5/3")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.regsubreg(doc, page, gfx, "+ [V", "uay")
                Output.regsubreg(doc, page, gfx, "/ ϕV", "ny")
                Output.regsupreg(doc, page, gfx, "]", "5/3")
                Output.NewLine(doc, page, gfx)

                Output.simp_shift_x(125)
                Output.simp_reg(simpdoc, simppage, simp_gfx, "=")
                Output.shift_x(125)
                Output.reg(doc, page, gfx, "=")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, "[" & Format(dblShearX, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                Output.regsupreg(doc, page, gfx, "[" & Format(dblShearX, "###########0.00") & "/" & Format(shearx, "###########0.00") & "]", "5/3")
                Output.simp_regsupreg(simpdoc, simppage, simp_gfx, " + [" & Format(dblShearY, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.regsupreg(doc, page, gfx, " + [" & Format(dblShearY, "###########0.00") & "/" & Format(sheary, "###########0.00") & "]", "5/3")
                Output.NewLine(doc, page, gfx)

            End If
            ' The sum is printed with at least one integer digit and two decimals, so 0.448 shows
            ' as 0.45.
            Output.simp_shift_x(125)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(dblTensionX, "#0.00"))
            Output.shift_x(125)
            Output.reg(doc, page, gfx, "= " & Format(dblTensionX, "#0.00"))
            ' A sum of exactly 1 passes, since OK uses <= 1 and NOT OK uses > 1. After the verdict
            ' the detailed report adds two blank lines and the simple report adds one.
            If dblTensionX <= 1 Then
                Output.simp_reg(simpdoc, simppage, simp_gfx, " ......OK")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.reg(doc, page, gfx, " ......OK")
                Output.NewLine(doc, page, gfx, 2)
            End If
            If dblTensionX > 1 Then
                Output.simp_reg(simpdoc, simppage, simp_gfx, " ......NOT OK")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
                Output.reg(doc, page, gfx, " ......NOT OK")
                Output.NewLine(doc, page, gfx, 2)
            End If

        End If

    End Sub

End Module
