''' <summary>
''' Writes the seismic ductility checks of an anchor design report into a PDF, handling in turn
''' tension, x-direction shear and y-direction shear, each only when its direction is switched on.
''' Check_Ductility prints the older layout, with three options for every enabled direction.
''' Check_Ductility_11 prints a direction only when its seismic share of the anchor force exceeds
''' 0.2, and offers three options for tension but two for shear. Both methods read strengths, loads
''' and flags from shared state without assigning to any of it, and pass every piece of text through
''' the Output helpers with the same page and gfx. Each option ends in a "satisfied" or "NOT
''' satisfied" line, decided by comparing a design strength with a demand shown in kips to two
''' decimals.
''' </summary>
Public Module Ductility
    ''' <summary>
    ''' A document of the module's own. Inside both subs the parameter named doc hides this field,
    ''' so every Output call there writes to the document the caller passed in.
    ''' </summary>
    Private doc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Pre-11 format. It prints three options for each enabled direction: tension, shear in x,
    ''' shear in y.
    ''' </summary>
    Public Sub Check_Ductility(ByRef doc)
        ' The tension section prints only when the tension direction is enabled. Every value
        ' compared in it is read from shared state, and the comparisons decide only which text is
        ' printed.
        If iftension = True Then
            Output.CheckLine(doc, page, gfx, 3)
            Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN TENSION")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher, at least one of the three options needs to be satisfied:")
            Output.NewLine(doc, page, gfx, 1)

            ' The note is added only when code equals the exact string "ACI 318-05"; any other
            ' code text skips it.
            If code = "ACI 318-05" Then
                Output.reg(doc, page, gfx, "(Option 3 is included based on 2006 IBC)")
                Output.NewLine(doc, page, gfx, 1)
            End If

            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Option 1 - Failure of ductile steel anchors governs the tension strength.")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Anchor steel:")
            ' indexsteel 1 marks ductile anchor steel and 0 non-ductile. The same flag also drives
            ' the Option 1 verdict below.
            If indexsteel = 1 Then
                Output.reg(doc, page, gfx, " Ductile;")
            End If
            If indexsteel = 0 Then
                Output.reg(doc, page, gfx, " Not Ductile;")
            End If
            Output.reg(doc, page, gfx, " Steel failure governs:")
            ' Steel failure counts as governing only when the design tension strength equals the
            ' steel strength Tsa exactly, so both values must come from the same calculation. For
            ' example, tension 12.50 with Tsa 12.50 prints Yes, and tension 9.80 with Tsa 12.50
            ' prints No.
            If tension = Tsa Then
                Output.reg(doc, page, gfx, " Yes.")
            End If
            If tension < Tsa Then
                Output.reg(doc, page, gfx, " No.")
            End If
            Output.NewLine(doc, page, gfx, 1)
            ' Option 1 needs both ductile steel and steel governing. With indexsteel 0 the NOT
            ' line is printed even when steel governs.
            If tension = Tsa And indexsteel = 1 Then
                Output.reg(doc, page, gfx, "Option 1 is satisfied.")
            End If
            If tension < Tsa Or indexsteel = 0 Then
                Output.reg(doc, page, gfx, "Option 1 is NOT satisfied")
            End If
            Output.NewLine(doc, page, gfx, 2)

            Output.reg(doc, page, gfx, "Option 2 - Tension strength exceeds the maximum tension transmitted from attachment.")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Maximum tension from attachment: ")
            ' A zero attachment force is read as no value supplied, so the comparison is skipped.
            If Nuatt = 0 Then
                Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
            End If

            If Nuatt > 0 Then
                ' Two-decimal format with at least one integer digit, so 15 prints as 15.00 and
                ' 0.456 as 0.46.
                Output.reg(doc, page, gfx, Format(Nuatt, "#########0.00") & " kips")
                ' The option passes when the design strength is at least the attachment force. For
                ' example, Nuatt 15.00 with tension 18.20 prints "15.00 kips", then "<" through
                ' Output.under, then ϕNn(18.20 kips), and then the satisfied line.
                If tension >= Nuatt Then
                    Output.under(doc, page, gfx, "<")
                    Output.regsubreg(doc, page, gfx, " ϕN", "n")
                    Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                End If
                If tension < Nuatt Then
                    Output.regsubreg(doc, page, gfx, " > ϕN", "n")
                    Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                End If
            End If
            Output.NewLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Option 3 - 0.4 times the tension strength exceeds the factored tension.")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "0.4ϕN", "n")
            Output.reg(doc, page, gfx, "= " & Format(0.4 * tension, "#########0.00") & " kips")
            ' The demand is -T_anchors, so tension on the anchors is held as a negative number.
            ' For example, tension 20.00 gives 0.4ϕNn = 8.00, and T_anchors -6.00 gives Nu = 6.00;
            ' since 8.00 >= 6.00, Option 3 is satisfied.
            If 0.4 * tension >= -T_anchors Then
                Output.under(doc, page, gfx, ">")
                Output.regsubreg(doc, page, gfx, " N", "u")
                Output.reg(doc, page, gfx, "(" & Format(-T_anchors, "#########0.00") & " kips).")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Option 3 is satisfied.")
            End If
            If 0.4 * tension < -T_anchors Then
                Output.regsubreg(doc, page, gfx, " < N", "u")
                Output.reg(doc, page, gfx, "(" & Format(-T_anchors, "#########0.00") & " kips).")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
            End If
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' Picks the x shear demand by the direction recorded in ConcShNew. A positive direction
        ' takes the positive total unchanged; a negative direction flips the sign of the negative
        ' total, so Vxneg_tot -3.20 yields V_x 3.20. If x_sh_dir is neither string, V_x keeps the
        ' Single default of 0.
        Dim V_x As Single
        If ConcShNew.x_sh_dir = "positive" Then
            V_x = Vxpos_tot
        ElseIf ConcShNew.x_sh_dir = "negative" Then
            V_x = -Vxneg_tot
        End If

        Dim V_y As Single
        ' Same selection for y. Both demands are set before either shear section, even when that
        ' direction is disabled.
        If ConcShNew.y_sh_dir = "positive" Then
            V_y = Vypos_tot
        ElseIf ConcShNew.y_sh_dir = "negative" Then
            V_y = -Vyneg_tot
        End If

        ' The x shear section follows the tension section step for step. It uses shearx as the
        ' design strength, Vsax as the steel strength, Vuxatt as the attachment shear and V_x as
        ' the factored demand.
        If ifshearx = True Then
            Output.CheckLine(doc, page, gfx, 3)
            Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (X-DIRECTION)")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher, at least one of the three options needs to be satisfied:")
            Output.NewLine(doc, page, gfx, 1)

            If code = "ACI 318-05" Then
                Output.reg(doc, page, gfx, "(Option 3 is included based on 2006 IBC)")
                Output.NewLine(doc, page, gfx, 1)
            End If

            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Option 1 - Failure of ductile steel anchors governs the shear strength.")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Anchor steel:")
            If indexsteel = 1 Then
                Output.reg(doc, page, gfx, " Ductile;")
            End If
            If indexsteel = 0 Then
                Output.reg(doc, page, gfx, " Not Ductile;")
            End If
            Output.reg(doc, page, gfx, " Steel failure governs:")
            If shearx = Vsax Then
                Output.reg(doc, page, gfx, " Yes.")
            End If
            If shearx < Vsax Then
                Output.reg(doc, page, gfx, " No.")
            End If
            Output.NewLine(doc, page, gfx, 1)
            If shearx = Vsax And indexsteel = 1 Then
                Output.reg(doc, page, gfx, "Option 1 is satisfied.")
            End If
            If shearx < Vsax Or indexsteel = 0 Then
                Output.reg(doc, page, gfx, "Option 1 is NOT satisfied")
            End If
            Output.NewLine(doc, page, gfx, 2)

            Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the maximum shear transmitted from attachment.")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
            ' Only exactly zero counts as not provided here. A negative Vuxatt prints neither this
            ' message nor a comparison.
            If Vuxatt = 0 Then
                Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
            End If

            If Vuxatt > 0 Then
                Output.reg(doc, page, gfx, Format(Vuxatt, "#########0.00") & " kips")
                If shearx >= Vuxatt Then
                    Output.under(doc, page, gfx, "<")
                    Output.regsubreg(doc, page, gfx, " ϕV", "nx")
                    Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                End If
                If shearx < Vuxatt Then
                    Output.regsubreg(doc, page, gfx, " > ϕV", "nx")
                    Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                End If
            End If
            Output.NewLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Option 3 - 0.4 times the shear strength exceeds the factored shear.")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "0.4ϕV", "nx")
            Output.reg(doc, page, gfx, "= " & Format(0.4 * shearx, "#########0.00") & " kips")
            ' V_x is already positive from the selection above, so it is compared without
            ' negation. For example, shearx 10.00 gives 0.4ϕVnx = 4.00, which fails against V_x
            ' 5.00.
            If 0.4 * shearx >= V_x Then
                Output.under(doc, page, gfx, ">")
                Output.regsubreg(doc, page, gfx, " V", "ux")
                Output.reg(doc, page, gfx, "(" & Format(V_x, "#########0.00") & " kips).")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Option 3 is satisfied.")
            End If
            If 0.4 * shearx < V_x Then
                Output.regsubreg(doc, page, gfx, " < V", "ux")
                Output.reg(doc, page, gfx, "(" & Format(V_x, "#########0.00") & " kips).")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
            End If
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' The y shear section repeats the x section with sheary, Vsay, Vuyatt and V_y.
        If ifsheary = True Then
            Output.CheckLine(doc, page, gfx, 3)
            Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (Y-DIRECTION)")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher, at least one of the three options needs to be satisfied:")
            Output.NewLine(doc, page, gfx, 1)

            If code = "ACI 318-05" Then
                Output.reg(doc, page, gfx, "(Option 3 is included based on 2006 IBC)")
                Output.NewLine(doc, page, gfx, 1)
            End If

            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Option 1 - Failure of ductile steel anchors governs the shear strength.")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Anchor steel:")
            If indexsteel = 1 Then
                Output.reg(doc, page, gfx, " Ductile;")
            End If
            If indexsteel = 0 Then
                Output.reg(doc, page, gfx, " Not Ductile;")
            End If
            Output.reg(doc, page, gfx, "Steel failure governs:")
            If sheary = Vsay Then
                Output.reg(doc, page, gfx, " Yes.")
            End If
            If sheary < Vsay Then
                Output.reg(doc, page, gfx, " No.")
            End If
            Output.NewLine(doc, page, gfx, 1)
            If sheary = Vsay And indexsteel = 1 Then
                Output.reg(doc, page, gfx, "Option 1 is satisfied.")
            End If
            If sheary < Vsay Or indexsteel = 0 Then
                Output.reg(doc, page, gfx, "Option 1 is NOT satisfied")
            End If
            Output.NewLine(doc, page, gfx, 2)

            Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the maximum shear transmitted from attachment.")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
            ' In this section both zero and negative attachment shear count as not provided.
            If Vuyatt <= 0 Then
                Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
            End If

            If Vuyatt > 0 Then
                Output.reg(doc, page, gfx, Format(Vuyatt, "#########0.00") & " kips")
                If sheary >= Vuyatt Then
                    Output.under(doc, page, gfx, "<")
                    Output.regsubreg(doc, page, gfx, " ϕV", "ny")
                    Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                End If
                If sheary < Vuyatt Then
                    Output.regsubreg(doc, page, gfx, " > ϕV", "ny")
                    Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                    Output.NewLine(doc, page, gfx, 1)
                    Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                End If
            End If
            Output.NewLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Option 3 - 0.4 times the shear strength exceeds the factored shear.")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "0.4ϕV", "ny")
            Output.reg(doc, page, gfx, "= " & Format(0.4 * sheary, "#########0.00") & " kips")
            ' For example, sheary 15.00 gives 6.00; against V_y 4.50 that prints the underlined
            ' ">" form and then the satisfied line.
            If 0.4 * sheary >= V_y Then
                Output.under(doc, page, gfx, ">")
                Output.regsubreg(doc, page, gfx, " V", "uy")
                Output.reg(doc, page, gfx, "(" & Format(V_y, "#########0.00") & " kips).")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Option 3 is satisfied.")
            End If
            If 0.4 * sheary < V_y Then
                Output.regsubreg(doc, page, gfx, " < V", "uy")
                Output.reg(doc, page, gfx, "(" & Format(V_y, "#########0.00") & " kips).")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
            End If
            Output.NewLine(doc, page, gfx, 2)
        End If
    End Sub

    ''' <summary>
    ''' Newer-format check. Each direction's section is printed only when its seismic share
    ''' (T_anchors_seis, Vx_anchors_seis or Vy_anchors_seis) is strictly greater than 0.2, so a
    ''' share of exactly 0.2 prints no section.
    ''' </summary>
    Public Sub Check_Ductility_11(ByRef doc)
        ' Stays 0 while the steel anchor has the highest utilization and becomes 1 once any
        ' compared concrete mode is higher. It is reset before the comparisons.
        Dim noduct As Integer
        If iftension = True Then
            ' The seismic share is a fraction, matching the 20 percent in the printed text: 0.25
            ' prints the section and 0.20 does not.
            If (T_anchors_seis > 0.2) Then
                Output.CheckLine(doc, page, gfx, 4)
                Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN TENSION")
                Output.NewLine(doc, page, gfx, 1)

                Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher and strength-level earthquake force applied to anchors exceeds 20 percent of the total factored anchor force, at least one of the three options needs to be satisfied:")
                Output.NewLine(doc, page, gfx, 2)
                Output.CheckLine(doc, page, gfx, 3)
                Output.reg(doc, page, gfx, "Option 1 - Strength utilization of ductile steel anchors higher than strength utilization of concrete failure mechanisms.")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Anchor steel:")

                If indexsteel = 1 Then
                    Output.reg(doc, page, gfx, " Ductile;")
                End If
                If indexsteel = 0 Then
                    Output.reg(doc, page, gfx, " Not Ductile;")
                End If

                ' Compares util_duct(1) with entries 2 to 4, and any strictly larger entry sets
                ' noduct. For example, utilizations 0.80, 0.60, 0.90 and 0.50 give noduct 1
                ' because 0.80 < 0.90, while a tie leaves noduct at 0. Entry 0 and any entry above
                ' 4 are not read.
                noduct = 0
                If util_duct(1) < util_duct(2) Then noduct = 1
                If util_duct(1) < util_duct(3) Then noduct = 1
                If util_duct(1) < util_duct(4) Then noduct = 1
                Output.reg(doc, page, gfx, " Steel anchor has highest strength utilization:")
                If noduct = 0 Then
                    Output.reg(doc, page, gfx, " Yes.")
                End If

                If noduct = 1 Then
                    Output.reg(doc, page, gfx, " No.")
                End If

                If (noduct = 1 Or indexsteel = 0) Then
                    Output.reg(doc, page, gfx, " Option 1 is NOT satisfied.")
                End If

                ' A pass prints text that depends on further conditions, with the section
                ' reference taken from the shared string secD3343a3a6.
                If (noduct = 0 And indexsteel = 1) Then
                    Output.reg(doc, page, gfx, " Option 1 is satisfied, provided the conditions set forth in " & secD3343a3a6 & ", as applicable, are also met.")
                End If

                Output.NewLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Option 2 - Tension strength exceeds the maximum tension transmitted from attachment.")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Maximum tension from attachment: ")
                ' Unlike the older tension check, zero and negative Nuatt are both treated as not
                ' provided.
                If Nuatt <= 0 Then
                    Output.reg(doc, page, gfx, "Not provided. Option 2 cannot be checked.")
                End If

                If Nuatt > 0 Then
                    Output.reg(doc, page, gfx, Format(Nuatt, "#########0.00") & " kips")
                    If tension >= Nuatt Then
                        Output.under(doc, page, gfx, "<")
                        Output.regsubreg(doc, page, gfx, " ϕN", "n")
                        Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                    End If
                    If tension < Nuatt Then
                        Output.regsubreg(doc, page, gfx, " > ϕN", "n")
                        Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                    End If
                End If
                Output.NewLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Option 3 - Tension strength exceeds the factored tension with overstrength.")
                Output.NewLine(doc, page, gfx, 1)
                Dim Ntot As Single
                ' Scales only the seismic part: the seismic tension times omega, plus the
                ' non-seismic fraction of the total, with signs flipped so that tension comes out
                ' positive. For example, Tseis_All -4.00, omega 2.5, T_anchors_seis 0.5 and
                ' T_anchors -8.00 give 10.00 + 4.00 = 14.00 kips.
                Ntot = -Tseis_All * omega + (1.0 - T_anchors_seis) * (-T_anchors)
                ' An amplified total that does not exceed the plain total -T_anchors is taken to
                ' mean omega was not supplied. With omega 0, for instance, only the non-seismic
                ' fraction remains, which is below the total, and the comparison is skipped.
                If (Ntot <= -T_anchors) Then
                    Output.reg(doc, page, gfx, "Overstrength factor not provided. Option 3 cannot be checked.")
                End If
                If (Ntot > -T_anchors) Then
                    Output.reg(doc, page, gfx, "Factored tension with overstrength = " & Format(Ntot, "#########0.00") & " kips")
                    ' In the example above, the option passes only if the design tension strength
                    ' is at least 14.00 kips.
                    If (tension >= Ntot) Then
                        Output.under(doc, page, gfx, "<")
                        Output.regsubreg(doc, page, gfx, " ϕN", "n")
                        Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 3 is satisfied.")
                    End If
                    If (tension < Ntot) Then
                        Output.regsubreg(doc, page, gfx, " > ϕN", "n")
                        Output.reg(doc, page, gfx, "(" & Format(tension, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 3 is NOT satisfied.")
                    End If
                End If
            End If
            ' This line sits outside the seismic If, so two blank lines follow whenever tension is
            ' enabled, even when the section itself was skipped.
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' The shear demands are selected exactly as in Check_Ductility. Here they also serve as
        ' the baseline for deciding whether an overstrength factor was given.
        Dim V_x As Single
        If ConcShNew.x_sh_dir = "positive" Then
            V_x = Vxpos_tot
        ElseIf ConcShNew.x_sh_dir = "negative" Then
            V_x = -Vxneg_tot
        End If

        Dim V_y As Single
        If ConcShNew.y_sh_dir = "positive" Then
            V_y = Vypos_tot
        ElseIf ConcShNew.y_sh_dir = "negative" Then
            V_y = -Vyneg_tot
        End If

        If ifshearx = True Then
            ' This format offers two shear options, and the ductile-steel option used for tension
            ' is not among them.
            If (Vx_anchors_seis > 0.2) Then
                Output.CheckLine(doc, page, gfx, 4)
                Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (X-DIRECTION)")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher and strength-level earthquake force applied to anchors exceeds 20 percent of the total factored anchor force, at least one of the two options needs to be satisfied:")
                Output.NewLine(doc, page, gfx, 2)

                Output.reg(doc, page, gfx, "Option 1 - Shear strength exceeds the maximum shear transmitted from attachment.")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
                ' Zero or negative attachment shear means no value, and the option is reported as
                ' unchecked.
                If Vuxatt <= 0 Then
                    Output.reg(doc, page, gfx, "Not provided. Option 1 cannot be checked.")
                End If

                If Vuxatt > 0 Then
                    Output.reg(doc, page, gfx, Format(Vuxatt, "#########0.00") & " kips")
                    If shearx >= Vuxatt Then
                        Output.under(doc, page, gfx, "<")
                        Output.regsubreg(doc, page, gfx, " ϕV", "nx")
                        Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 1 is satisfied.")
                    End If
                    If shearx < Vuxatt Then
                        Output.regsubreg(doc, page, gfx, " > ϕV", "nx")
                        Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 1 is NOT satisfied.")
                    End If
                End If
                Output.NewLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the factored shear with overstrength.")
                Output.NewLine(doc, page, gfx, 1)
                Dim Vxtot As Single
                ' Takes the absolute value of the seismic x shear times omega plus the non-seismic
                ' fraction of Vx_anchors; no sign flip is applied before Abs. For example,
                ' Vxseis_All 3.00, omega 2, Vx_anchors_seis 0.6 and Vx_anchors 5.00 give |6.00 +
                ' 2.00| = 8.00 kips.
                Vxtot = System.Math.Abs(Vxseis_All * omega + (1.0 - Vx_anchors_seis) * (Vx_anchors))
                ' The amplified shear is compared with V_x, the direction-selected demand, rather
                ' than with Vx_anchors. Not exceeding V_x is read as no overstrength factor given.
                If (Vxtot <= V_x) Then
                    Output.reg(doc, page, gfx, "Overstrength factor not provided. Option 2 cannot be checked.")
                End If
                If (Vxtot > V_x) Then
                    Output.reg(doc, page, gfx, "factored shear with overstrength = " & Format(Vxtot, "#########0.00") & " kips")
                    ' With the 8.00 kips from the example above, a shearx of 8.00 or more passes.
                    If (shearx >= Vxtot) Then
                        Output.under(doc, page, gfx, "<")
                        Output.regsubreg(doc, page, gfx, " ϕV", "nx")
                        Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                    End If
                    If (shearx < Vxtot) Then
                        Output.regsubreg(doc, page, gfx, " > ϕV", "nx")
                        Output.reg(doc, page, gfx, "(" & Format(shearx, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                    End If
                End If
            End If
            ' Like the tension section, this spacing prints whenever x shear is enabled, whether
            ' or not the seismic section appeared.
            Output.NewLine(doc, page, gfx, 2)
        End If

        If (ifsheary = True) Then
            ' The y shear section mirrors the x section, using Vy_anchors_seis, Vuyatt, Vytot, V_y
            ' and sheary.
            If (Vy_anchors_seis > 0.2) Then
                Output.CheckLine(doc, page, gfx, 4)
                Output.bold(doc, page, gfx, "CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN SHEAR (Y-DIRECTION)")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "For structures assigned to SDC C or higher and strength-level earthquake force applied to anchors exceeds 20 percent of the total factored anchor force, at least one of the two options needs to be satisfied:")
                Output.NewLine(doc, page, gfx, 2)

                Output.reg(doc, page, gfx, "Option 1 - Shear strength exceeds the maximum shear transmitted from attachment.")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "Maximum shear from attachment: ")
                If Vuyatt <= 0 Then
                    Output.reg(doc, page, gfx, "Not provided. Option 1 cannot be checked.")
                End If

                If Vuyatt > 0 Then
                    Output.reg(doc, page, gfx, Format(Vuyatt, "#########0.00") & " kips")
                    If sheary >= Vuyatt Then
                        Output.under(doc, page, gfx, "<")
                        Output.regsubreg(doc, page, gfx, " ϕV", "ny")
                        Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 1 is satisfied.")
                    End If
                    If sheary < Vuyatt Then
                        Output.regsubreg(doc, page, gfx, " > ϕV", "ny")
                        Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 1 is NOT satisfied.")
                    End If
                End If
                Output.NewLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Option 2 - Shear strength exceeds the factored shear with overstrength.")
                Output.NewLine(doc, page, gfx, 1)
                Dim Vytot As Single
                ' Same amplification for y. For example, Vyseis_All -2.00, omega 3,
                ' Vy_anchors_seis 0.5 and Vy_anchors -4.00 give |-6.00 - 2.00| = 8.00 kips,
                ' because Abs turns a negative sum positive.
                Vytot = System.Math.Abs(Vyseis_All * omega + (1.0 - Vy_anchors_seis) * (Vy_anchors))
                ' A Vytot no larger than V_y is treated as a missing overstrength factor, so the
                ' comparison with sheary is skipped.
                If (Vytot <= V_y) Then
                    Output.reg(doc, page, gfx, "Overstrength factor not provided. Option 2 cannot be checked.")
                End If
                If (Vytot > V_y) Then
                    Output.reg(doc, page, gfx, "factored shear with overstrength = " & Format(Vytot, "#########0.00") & " kips")
                    If (sheary >= Vytot) Then
                        Output.under(doc, page, gfx, "<")
                        Output.regsubreg(doc, page, gfx, " ϕV", "ny")
                        Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 2 is satisfied.")
                    End If
                    If (sheary < Vytot) Then
                        Output.regsubreg(doc, page, gfx, " > ϕV", "ny")
                        Output.reg(doc, page, gfx, "(" & Format(sheary, "#########0.00") & " kips).")
                        Output.NewLine(doc, page, gfx, 1)
                        Output.reg(doc, page, gfx, "Option 2 is NOT satisfied.")
                    End If
                End If
            End If
        End If
    End Sub

End Module
