' Computes the side-face blowout strength of a headed-anchor formation in tension and writes the
' working to two PDF reports: the detailed sheet the caller passes in, and a summary sheet held in
' simpdoc. sidefaceBNew is the entry point. With one anchor it applies the basic formula to the
' smallest edge distance. Otherwise it runs the scan subs in pairs, left and right for X, then top
' and bottom for Y. Each scan sub walks inward from its edge and leaves its results in module
' fields ending in _1 (left, bottom) or _2 (right, top). Because the Y pair overwrites the fields
' the X pair filled, sidefaceBNew copies the weaker edge's values into the Cr fields before moving
' on, and the smallest formation strength ends up in Tsb.
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Microsoft.Win32
Public Module SideFaceNew

    ''' <summary>
    ''' The parameter of the same name in sidefaceBNew hides this field inside that method, so
    ''' detailed output goes to the caller's document rather than to this one.
    ''' </summary>
    Private doc As New PdfSharp.Pdf.PdfDocument
    ''' <summary>
    ''' Target of every simp_ call, so all summary-sheet lines from this module accumulate in this
    ''' single document across calls.
    ''' </summary>
    Private simpdoc As New PdfSharp.Pdf.PdfDocument

    Private CHARNsb As String
    Private CAMIN As Single
    ''' <summary>
    ''' Tprop sums the T values of the counted anchors in the line currently being scanned.
    ''' ACTBOLTarr records the row (left/right scans) or column (bottom/top scans) of each counted
    ''' anchor from index 1 upward, and ACTBOLTforce records its T, so at most 50 counted anchors
    ''' fit in one line. CMINX and CMINY are the per-direction minimum edge distances that decide
    ''' whether a direction is checked at all.
    ''' </summary>
    Private Tprop As Single = 0, ACTBOLTarr(50) As Integer, ACTBOLTforce(50) As Single, CMINX As Single, CMINY As Single
    ''' <summary>
    ''' Proportion fields: suffix 1 or 2 is the edge pair member, and 01 and 02 are the first and
    ''' last counted anchors of a line whose spacing is too wide to form a group. The Cr versions
    ''' hold the copy chosen for the governing edge.
    ''' </summary>
    Private CrProp As Single, Prop1 As Single, Prop2 As Single, CrProp01 As Single, Prop01_1 As Single, Prop01_2 As Single, CrProp02 As Single, Prop02_1 As Single, Prop02_2 As Single
    ''' <summary>
    ''' In the scan subs BOLTcnt holds the index looked up in anchAllAnchors; ACTBOLTcnt counts the
    ''' anchors accepted in the current line.
    ''' </summary>
    Private BOLTcnt As Integer, ACTBOLTcnt As Integer
    ''' <summary>
    ''' Spacing between neighbouring counted anchors in the governing line, compared against 6 times
    ''' the edge distance to decide group behaviour.
    ''' </summary>
    Private Crlowers As Single, lowers1 As Single, lowers2 As Single
    ''' <summary>
    ''' Span between the outer counted anchors of a grouped line, (count - 1) times the spacing.
    ''' </summary>
    Private CrS As Single, S1 As Single, S2 As Single
    ''' <summary>
    ''' Ca1 is the distance from the anchors to the edge being checked; Ca21 and Ca22 are the two
    ''' orthogonal distances, which feed the edge factor.
    ''' </summary>
    Private CrCa1 As Single, Ca1_1 As Single, Ca1_2 As Single, CrCa21 As Single, Ca21_1 As Single, Ca21_2 As Single
    Private CrCa22 As Single, Ca22_1 As Single, Ca22_2 As Single
    ''' <summary>
    ''' Working formation strength of the direction being evaluated; after both directions it holds
    ''' the last one computed, not necessarily the governing one.
    ''' </summary>
    Public Tsfb As Single
    ''' <summary>
    ''' Smallest formation strength found so far; 0 doubles as the "nothing recorded yet" marker.
    ''' </summary>
    Public Tsfbmin As Single
    ''' <summary>
    ''' Per-edge strengths from the scan subs, set to 99999 when the nearest counted line is far
    ''' enough that H &lt;= 2.5 times its edge distance, so the opposite edge wins the comparison.
    ''' </summary>
    Private TsfbL As Single, TsfbR As Single, TsfbT As Single, TsfbB As Single
    ''' <summary>
    ''' Tsfb0 is the single-anchor basic strength for that edge's line; Tsfb01 and Tsfb02 are that
    ''' value times the edge factor of the first and last counted anchor.
    ''' </summary>
    Private Tsfb0_1 As Single, Tsfb0_2 As Single, Tsfb01_1 As Single, Tsfb01_2 As Single, Tsfb02_1 As Single, Tsfb02_2 As Single
    ''' <summary>
    ''' Edge factors, each clamped to the range 0.5 to 1 by the scan subs.
    ''' </summary>
    Private edgeF_1 As Single, edgeF_2 As Single, edgeF01_1 As Single, edgeF01_2 As Single, edgeF02_1 As Single, edgeF02_2 As Single
    Private groupF_1 As Single, groupF_2 As Single
    ''' <summary>
    ''' Copies of the governing edge's values, taken before the next scan pair overwrites the _1 and
    ''' _2 fields.
    ''' </summary>
    Private CrTsfb0 As Single, CrTsfb01 As Single, CrTsfb02 As Single, CredgeF As Single, CredgeF01 As Single, CredgeF02 As Single, CrgroupF As Single
    Private CrACTBOLTcnt As Integer
    ''' <summary>
    ''' CrLine1 and CrLine2 number the governing line from its own edge, 1 being the outermost;
    ''' CrEdge is the edge name printed in the report.
    ''' </summary>
    Private CrACTBOLTcnt1 As Integer, CrACTBOLTcnt2 As Integer, CrLine As Integer, CrLine1 As Integer, CrLine2 As Integer, CrEdge As String

    ''' <summary>
    ''' Writes the side-face blowout check to the detailed sheet (doc) and the summary sheet, and
    ''' leaves the governing design strength in Tsb. A single anchor in tension uses
    ''' the minimum edge distances directly. Otherwise each of the X and Y directions is checked
    ''' edge by edge, and the smaller formation strength governs.
    ''' </summary>
    Public Sub sidefaceBNew(ByRef doc As Object)

        ' Every run starts from a clean state: strengths go to 0 and factors to 1, so a factor
        ' that a path never sets stays neutral. Tsfbmin must start at 0 for the first-result test
        ' further down.
        BOLTcnt = 1                       'variable to hold no of bolts
        ACTBOLTcnt = 0
        Tsfb = 0
        Tsfbmin = 0
        TsfbL = 0
        TsfbR = 0
        TsfbT = 0
        TsfbB = 0
        Tsfb0_1 = 0
        Tsfb0_2 = 0
        Tsfb01_1 = 0
        Tsfb01_2 = 0
        Tsfb02_1 = 0
        Tsfb02_2 = 0
        edgeF_1 = 1
        edgeF_2 = 1
        edgeF01_1 = 1
        edgeF01_2 = 1
        edgeF02_1 = 1
        edgeF02_2 = 1
        groupF_1 = 1
        groupF_2 = 1
        ' Tsb stays 0 on every path that writes a "does not apply" message.
        Tsb = 0
        CHARNsb = "Nsb"
        ' The label switches to Nsbg whenever NinT exceeds 1.
        If NinT > 1 Then
            CHARNsb = "Nsbg"
        End If

        ' The heading goes to the summary sheet first and then to the detailed sheet; both keep
        ' their own page and graphics state.
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "3. STRENGTH IN CONCRETE SIDE FACE BLOWOUT FOR HEADED ANCHOR IN TENSION,")

        If NinT > 1 Then
            Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕN", "sbg")
        Else
            Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕN", "sb")
        End If

        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)

        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "3. STRENGTH IN CONCRETE SIDE FACE BLOWOUT FOR HEADED ANCHOR IN TENSION,")

        If NinT > 1 Then
            Output.bold_regsubreg(doc, page, gfx, " ϕN", "sbg")
        Else
            Output.bold_regsubreg(doc, page, gfx, " ϕN", "sb")
        End If

        Output.NewLine(doc, page, gfx, 2)

        ' For indexb above 2 only the message is written, and Tsb is left at 0.
        If indexb > 2 Then
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Concrete side-face blowout does not apply for anchors without heads.")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            Output.reg(doc, page, gfx, "Concrete side-face blowout does not apply for anchors without heads.")
            Output.NewLine(doc, page, gfx, 2)

        ElseIf ca_min_T >= 0.4 * H Then
            Output.CheckLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "Anchor embedment depth is less than or equal to 2.5 times the minimum edge distance. Sideface blowout does not apply.")
            Output.NewLine(doc, page, gfx, 2)
            Output.simp_reg(simpdoc, simppage, simp_gfx, "Anchor embedment depth is less than or equal to 2.5 times the minimum edge distance. Sideface blowout does not apply.")
            Output.simp_NewLine(simpdoc, simppage, simp_gfx)

        Else

            ' A T_anchors of zero or more is treated as no applied tension. The scan subs then
            ' count every anchor, and sidefaceBNew later replaces the force-based proportions with
            ' anchor counts over N.
            If T_anchors >= 0 Then
                Output.CheckLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "No applied tension. Side-face blowout strength is determined assuming all anchors are carrying concentric tension load.")
                Output.NewLine(doc, page, gfx, 2)
            End If

            ' Each direction takes the smaller of its two edge entries in NEW_CA_ARR; entries 2
            ' and 3 feed X, and entries 0 and 1 feed Y.
            CMINX = Math.Min(NEW_CA_ARR(2), NEW_CA_ARR(3))
            CMINY = Math.Min(NEW_CA_ARR(0), NEW_CA_ARR(1))

            ' With NinT equal to 1, the other directions are not scanned; the smaller of CMINX and
            ' CMINY governs directly.
            If NinT = 1 Then
                ' When CMINX equals CMINY both blocks run and assign the same values, so CrCa1 is
                ' always the smaller distance and CrCa21 / CrCa1 is at least 1.
                If CMINX <= CMINY Then
                    CrCa1 = CMINX
                    CrCa21 = CMINY

                End If

                If CMINY <= CMINX Then
                    CrCa1 = CMINY
                    CrCa21 = CMINX

                End If

                ' Basic strength times PHIseis, divided by 1000 to match the kips value printed.
                ' For example, PHIseis 1, PHIct 0.7, CrCa1 2, Abrg 1, lamba 1 and Fc 4000 give 0.7
                ' x 160 x 2 x 1 x 1 x 63.25 / 1000 = 14.17.
                Tsb = PHIseis * PHIct * 160 * CrCa1 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000

                Output.reg(doc, page, gfx, "Minimum edge distance,")
                Output.regsubreg(doc, page, gfx, " c", "a1")
                Output.reg(doc, page, gfx, "= " + Format(CrCa1, "0.00") + " in.")
                Output.NewLine(doc, page, gfx, 2)

                ' The derivation is printed only when PHIseis is exactly 1 or exactly 0.75; any
                ' other value still gives a Tsb, but with no formula lines shown.
                If PHIseis = 1 Then
                    Output.reg(doc, page, gfx, "For a single anchor:")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "ϕN", "sb")
                    Output.shift_x(115)
                    Output.regsubreg(doc, page, gfx, "= ϕ(160 c", "a1")
                    Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
                    Output.regsubreg(doc, page, gfx, ") λ", "a")
                    Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= " & PHIct & "x(160x" & Format(CrCa1, "0.00") & "x")
                    Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
                    Output.reg(doc, page, gfx, ")x" & lamba & "x")
                    Output.reg_sqrt(doc, page, gfx, Fc)
                    Output.reg(doc, page, gfx, " lbs = " + Format(Tsb, "############0.00") + " kips")
                    Output.NewLine(doc, page, gfx, 2)
                End If

                If PHIseis = 0.75 Then
                    Output.reg(doc, page, gfx, "For a single anchor:")
                    Output.NewLine(doc, page, gfx)
                    Output.regsubreg(doc, page, gfx, "0.75ϕN", "sb")
                    Output.shift_x(140)
                    Output.regsubreg(doc, page, gfx, "= 0.75ϕ(160 c", "a1")
                    Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
                    Output.regsubreg(doc, page, gfx, ") λ", "a")
                    Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                    Output.NewLine(doc, page, gfx)
                    Output.shift_x(140)
                    Output.reg(doc, page, gfx, "= 0.75x" & PHIct & "x(160x" & Format(CrCa1, "0.00") & "x")
                    Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
                    Output.reg(doc, page, gfx, ")x" & lamba & "x")
                    Output.reg_sqrt(doc, page, gfx, Fc)
                    Output.reg(doc, page, gfx, " lbs = " + Format(Tsb, "############0.00") + " kips")
                    Output.NewLine(doc, page, gfx, 2)
                End If

                ' The edge factor (1 + ca2/ca1)/4 is applied only when the orthogonal distance is
                ' under 3 ca1. Since CrCa21 >= CrCa1, the factor lies between 0.5 and 1; for
                ' example, ca1 = 2 and ca2 = 4 give (1 + 2)/4 = 0.75.
                If CrCa21 < 3 * CrCa1 Then
                    Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction,")
                    Output.regsubreg(doc, page, gfx, " c", "a2")
                    Output.reg(doc, page, gfx, "= " + Format(CrCa21, "0.00") + " in. <")
                    Output.regsubreg(doc, page, gfx, " 3c", "a1")
                    Output.NewLine(doc, page, gfx)
                    Output.reg(doc, page, gfx, "Edge factor of (1 +")
                    Output.regsubreg(doc, page, gfx, " c", "a2")
                    Output.regsubreg(doc, page, gfx, "/ c", "a1")

                    Output.reg(doc, page, gfx, ") / 4 = " + Format(((1 + CrCa21 / CrCa1) / 4), "0.00") + " is applied.")
                    Output.NewLine(doc, page, gfx, 2)
                    Tsb = Tsb * (1 + CrCa21 / CrCa1) / 4
                End If


                ' The 0.75 prefix is only a label here, because Tsb already includes PHIseis.
                If PHIseis = 0.75 Then
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "0.75")
                End If

                If PHIseis = 0.75 Then
                    Output.reg(doc, page, gfx, "0.75")
                End If
                Output.simp_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "sb")
                Output.simp_reg(simpdoc, simppage, simp_gfx, " = " + Format(Tsb, "############0.00") + " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)

                Output.regsubreg(doc, page, gfx, "ϕN", "sb")
                Output.reg(doc, page, gfx, " = " + Format(Tsb, "############0.00") + " kips")
                Output.NewLine(doc, page, gfx, 2)

            Else

                ' For more than one anchor, each direction takes the weaker of its two edges,
                ' turns that edge's strength into a whole-formation strength, and feeds it into
                ' Tsfbmin.
                Output.CheckLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Side-Face Blowout in X-Direction")
                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "------------------------------------------------")
                Output.NewLine(doc, page, gfx)

                ' A skipped direction contributes nothing to Tsfbmin; if both are skipped, Tsb
                ' ends as 0.
                If CMINX >= 0.4 * H Then
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "Anchor embedment depth is less than or equal to 2.5 times the minimum edge distance in the x-direction. Sideface blowout does not need to be checked in the x-direction.")
                    Output.NewLine(doc, page, gfx, 2)

                Else
                    ' Order matters only for shared scratch fields: both subs reuse ACTBOLTcnt,
                    ' ACTBOLTarr, ACTBOLTforce and Tprop. The left sub stores what it needs in the
                    ' _1 fields before the right one overwrites the scratch.
                    Call CalculateTsfbL()
                    Call CalculateTsfbR()

                    ' The lower edge strength governs, and a tie goes to the left edge. Every
                    ' side-specific value is copied because the Y-direction scans below reuse the
                    ' same _1 and _2 fields.
                    If TsfbL <= TsfbR Then
                        Tsfb = TsfbL
                        CrLine = CrLine1
                        CrEdge = "left"
                        CrACTBOLTcnt = CrACTBOLTcnt1
                        CrCa1 = Ca1_1
                        CrCa21 = Ca21_1
                        CrCa22 = Ca22_1
                        CredgeF = edgeF_1
                        CredgeF01 = edgeF01_1
                        CredgeF02 = edgeF02_1
                        CrgroupF = groupF_1
                        CrTsfb0 = Tsfb0_1
                        CrTsfb01 = Tsfb01_1
                        CrTsfb02 = Tsfb02_1
                        CrProp = Prop1
                        CrProp01 = Prop01_1
                        CrProp02 = Prop02_1
                        CrS = S1
                        Crlowers = lowers1
                    Else
                        Tsfb = TsfbR
                        CrLine = CrLine2
                        CrEdge = "right"
                        CrACTBOLTcnt = CrACTBOLTcnt2
                        CrCa1 = Ca1_2
                        CrCa21 = Ca21_2
                        CrCa22 = Ca22_2
                        CredgeF = edgeF_2
                        CredgeF01 = edgeF01_2
                        CredgeF02 = edgeF02_2
                        CrgroupF = groupF_2
                        CrTsfb0 = Tsfb0_2
                        CrTsfb01 = Tsfb01_2
                        CrTsfb02 = Tsfb02_2
                        CrProp = Prop2
                        CrProp01 = Prop01_2
                        CrProp02 = Prop02_2
                        CrS = S2
                        Crlowers = lowers2
                    End If

                    ' With no applied tension, shares come from anchor counts instead of forces.
                    ' For example, 2 counted anchors with N = 8 give CrProp = 0.25, while the end
                    ' anchors each get 1/8.
                    If T_anchors >= 0 Then
                        CrProp = CrACTBOLTcnt / N
                        CrProp01 = 1 / N
                        CrProp02 = 1 / N
                    End If

                    ' CrLine is an ordinal from the named edge, so column 1 is the outermost line
                    ' of anchors.
                    Output.reg(doc, page, gfx, "Critical anchor column is column " & CrLine & " from the " & CrEdge & " edge, for which:")
                    Output.NewLine(doc, page, gfx)

                    Output.reg(doc, page, gfx, "Governing edge distance,")
                    Output.regsubreg(doc, page, gfx, " c", "a1")
                    Output.reg(doc, page, gfx, "= " + Format(CrCa1, "##0.00") + " in.")
                    ' The first test only finishes the printed sentence; the second test decides
                    ' whether any strength is computed. An edge that returned 99999 had an edge
                    ' distance meeting H <= 2.5 ca1, so choosing it lands in the "does not apply"
                    ' branch and leaves Tsfbmin unchanged.
                    If H > 2.5 * CrCa1 Then
                        Output.regsubreg(doc, page, gfx, " < h", "ef")
                        Output.reg(doc, page, gfx, "/2.5. Therefore, sideface blowout applies.")
                        Output.NewLine(doc, page, gfx, 2)
                    End If


                    If H <= 2.5 * CrCa1 Then
                        Output.regsubreg(doc, page, gfx, " ≥ h", "ef")
                        Output.reg(doc, page, gfx, "/2.5. Therefore, sideface blowout does not apply.")
                        Output.NewLine(doc, page, gfx, 2)

                    Else

                        ' Prints the basic single-anchor strength CrTsfb0 for the governing line,
                        ' before any edge or group factor.
                        If PHIseis = 1 Then
                            Output.reg(doc, page, gfx, "For a single anchor:")
                            Output.NewLine(doc, page, gfx)
                            Output.regsubreg(doc, page, gfx, "ϕN", "sb")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= ϕ(160 c", "a1")
                            Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
                            Output.regsubreg(doc, page, gfx, ") λ", "a")
                            Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                            Output.NewLine(doc, page, gfx)
                            Output.shift_x(115)
                            Output.reg(doc, page, gfx, "= " & PHIct & "x(160x" & Format(CrCa1, "0.00") & "x")
                            Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
                            Output.reg(doc, page, gfx, ")x" & lamba & "x")
                            Output.reg_sqrt(doc, page, gfx, Fc)
                            Output.reg(doc, page, gfx, " lbs = " + Format(CrTsfb0, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)

                        End If

                        If PHIseis = 0.75 Then
                            Output.reg(doc, page, gfx, "For a single anchor:")
                            Output.NewLine(doc, page, gfx)
                            Output.regsubreg(doc, page, gfx, "0.75ϕN", "sb")
                            Output.shift_x(140)
                            Output.regsubreg(doc, page, gfx, "= 0.75ϕ(160 c", "a1")
                            Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
                            Output.regsubreg(doc, page, gfx, ") λ", "a")
                            Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                            Output.NewLine(doc, page, gfx)
                            Output.shift_x(140)
                            Output.reg(doc, page, gfx, "= 0.75x" & PHIct & "x(160x" & Format(CrCa1, "0.00") & "x")
                            Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
                            Output.reg(doc, page, gfx, ")x" & lamba & "x")
                            Output.reg_sqrt(doc, page, gfx, Fc)
                            Output.reg(doc, page, gfx, " lbs = " + Format(CrTsfb0, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If

                        ' With a single counted anchor in the governing line, Tsfb already carries
                        ' the edge factor applied by the scan sub.
                        If CrACTBOLTcnt = 1 Then
                            Output.reg(doc, page, gfx, "Only one anchor is close to the governing edge. So, this is treated as a 'single anchor' case.")
                            Output.NewLine(doc, page, gfx)
                            ' CredgeF below 1 happens only when 0.25(1 + ca2/ca1) < 1 for some
                            ' orthogonal side, that is when ca2 < 3 ca1. For example, ca1 = 4 and
                            ' ca2 = 6 give 0.625.
                            If CredgeF < 1 Then

                                Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction,")
                                Output.regsubreg(doc, page, gfx, " c", "a2")
                                ' The smaller orthogonal distance is the one that set the edge
                                ' factor, so it is the one reported.
                                Output.reg(doc, page, gfx, "= " + Format(Math.Min(CrCa21, CrCa22), "##0.00") + " in. <")
                                Output.regsubreg(doc, page, gfx, " 3c", "a1")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "Edge factor of (1 +")
                                Output.regsubreg(doc, page, gfx, " c", "a2")
                                Output.regsubreg(doc, page, gfx, "/ c", "a1")

                                Output.reg(doc, page, gfx, ") / 4 = " + Format(CredgeF, "##0.00") + " is applied.")
                                Output.NewLine(doc, page, gfx, 2)
                            Else
                                Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction,")
                                Output.regsubreg(doc, page, gfx, " c", "a2")
                                Output.reg(doc, page, gfx, "= " + Format(Math.Min(CrCa21, CrCa22), "##0.00") + " in. ≥")
                                Output.regsubreg(doc, page, gfx, " 3c", "a1")
                                Output.NewLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Therefore, edge factor = 1.0.")
                                Output.NewLine(doc, page, gfx, 2)
                            End If

                            If PHIseis = 0.75 Then
                                Output.reg(doc, page, gfx, "0.75")
                            End If

                            Output.regsubreg(doc, page, gfx, "ϕN", "sb")
                            Output.reg(doc, page, gfx, " = " + Format(Tsfb, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx)
                            Output.reg(doc, page, gfx, "This anchor carries " + Format(CrProp * 100, "##0.00") + "% of the total tension load.")
                            Output.NewLine(doc, page, gfx)
                            ' The anchor's strength is divided by its share of the total tension
                            ' to give the load at which the whole formation reaches it. For
                            ' example, 5 kips at a 0.25 share gives 20 kips.
                            Output.reg(doc, page, gfx, "Design strength of the whole anchor formation from the failure of this anchor = " + Format(Tsfb, "##########0.00") + "/" + Format(CrProp, "##0.00") + " = " + Format(Tsfb / CrProp, "###########0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)

                            ' The first result is taken as is, because Tsfbmin = 0 means unset;
                            ' later results replace it only when smaller.
                            Tsfb = Tsfb / CrProp
                            If Tsfbmin = 0 Then Tsfbmin = Tsfb
                            If Tsfbmin > Tsfb Then Tsfbmin = Tsfb

                        Else
                            ' Grouped line: Tsfb here is the group factor times the basic strength
                            ' from the scan sub, and it is divided by the whole line's share of
                            ' tension.
                            If Crlowers <= 6 * CrCa1 Then
                                Output.CheckLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Spacing of anchors in the column close to the governing edge is less than or equal to")
                                Output.regsubreg(doc, page, gfx, " 6c", "a1")
                                Output.reg(doc, page, gfx, ". So, the anchors act as a group.")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "s = distance between outer anchors in this column = " + Format(CrS, "##0.00"))
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "Group factor of (1 + s /")
                                Output.regsubreg(doc, page, gfx, " 6c", "a1")
                                Output.reg(doc, page, gfx, ") = " + Format(CrgroupF, "0.00") + " is applied.")
                                Output.NewLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "This anchor colum carries " + Format(CrProp * 100, "##0.00") + "% of the total tension load.")
                                Output.NewLine(doc, page, gfx)
                                Output.CheckLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Design strength of the whole anchor formation from the failure of this anchor column = " + Format(Tsfb, "##########0.00") + "/" + Format(CrProp, "##0.00") + " = " + Format(Tsfb / CrProp, "###########0.00") + " kips")
                                Output.NewLine(doc, page, gfx, 2)

                                Tsfb = Tsfb / CrProp
                                If Tsfbmin = 0 Then Tsfbmin = Tsfb
                                If Tsfbmin > Tsfb Then Tsfbmin = Tsfb
                            End If

                            ' The two spacing tests are exact complements, so exactly one runs. In
                            ' the wide-spacing case only the first and last counted anchors are
                            ' checked, each divided by its own share.
                            If Crlowers > 6 * CrCa1 Then
                                Output.CheckLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Spacing of anchors in the column close to the governing edge is more than")
                                Output.regsubreg(doc, page, gfx, " 6c", "a1")
                                Output.reg(doc, page, gfx, ". So, the anchors are not in a group. Only the top and bottom anchors are investigated separately.")
                                Output.NewLine(doc, page, gfx)
                                Output.under(doc, page, gfx, "Bottom anchor:")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "edge factor = " + Format(CredgeF01, "##0.00") + " and proportion of tension carried = " + Format(CrProp01, "##0.00") + " and Group strength = " + Format(CrTsfb01 / CrProp01, "##########0.00") + " kips")
                                Output.NewLine(doc, page, gfx)
                                Output.under(doc, page, gfx, "Top anchor:")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "edge factor = " + Format(CredgeF02, "##0.00") + " and proportion of tension carried = " + Format(CrProp02, "##0.00") + " and Group strength = " + Format(CrTsfb02 / CrProp02, "##########0.00") + " kips")
                                Output.NewLine(doc, page, gfx, 2)

                                ' Tsfb is replaced by the smaller of the two ratios. In the scan
                                ' sub, TsfbL or TsfbR held only the undivided value of that end
                                ' anchor.
                                Tsfb = Math.Min(CrTsfb01 / CrProp01, CrTsfb02 / CrProp02)
                                Output.reg(doc, page, gfx, "Design strength of the whole anchor formation = " + Format(Tsfb, "##########0.00") + " kips")
                                Output.NewLine(doc, page, gfx, 2)

                                If Tsfbmin = 0 Then Tsfbmin = Tsfb
                                If Tsfbmin > Tsfb Then Tsfbmin = Tsfb

                            End If
                        End If

                    End If
                End If

                ' The Y direction repeats the X logic on rows, with the bottom scan filling the _1
                ' fields and the top scan the _2 fields.
                Output.CheckLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Side-Face Blowout in Y-Direction")
                Output.NewLine(doc, page, gfx)
                Output.reg(doc, page, gfx, "------------------------------------------------")
                Output.NewLine(doc, page, gfx, 2)
                ' The Y check is skipped only when CMINY is strictly greater than 0.4 H.
                If CMINY > 0.4 * H Then
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "Anchor embedment depth is less than or equal to 2.5 times the minimum edge distance in the y-direction. Sideface blowout does not need to be checked in the y-direction.")
                    Output.NewLine(doc, page, gfx, 2)

                Else
                    ' The top scan runs first, but each sub writes its own suffix set, so the
                    ' order does not change the stored results.
                    Call CalculateTsfbT()
                    Call CalculateTsfbB()

                    ' The lower strength governs, and a tie goes to the bottom edge.
                    If TsfbB <= TsfbT Then
                        Tsfb = TsfbB
                        CrLine = CrLine1
                        CrEdge = "bottom"
                        CrACTBOLTcnt = CrACTBOLTcnt1
                        CrCa1 = Ca1_1
                        CrCa21 = Ca21_1
                        CrCa22 = Ca22_1
                        CredgeF = edgeF_1
                        CredgeF01 = edgeF01_1
                        CredgeF02 = edgeF02_1
                        CrgroupF = groupF_1
                        CrTsfb0 = Tsfb0_1
                        CrTsfb01 = Tsfb01_1
                        CrTsfb02 = Tsfb02_1
                        CrProp = Prop1
                        CrProp01 = Prop01_1
                        CrProp02 = Prop02_1
                        CrS = S1
                        Crlowers = lowers1

                    Else
                        Tsfb = TsfbT
                        CrLine = CrLine2
                        CrEdge = "top"
                        CrACTBOLTcnt = CrACTBOLTcnt2
                        CrCa1 = Ca1_2
                        CrCa21 = Ca21_2
                        CrCa22 = Ca22_2
                        CredgeF = edgeF_2
                        CredgeF01 = edgeF01_2
                        CredgeF02 = edgeF02_2
                        CrgroupF = groupF_2
                        CrTsfb0 = Tsfb0_2
                        CrTsfb01 = Tsfb01_2
                        CrTsfb02 = Tsfb02_2
                        CrProp = Prop2
                        CrProp01 = Prop01_2
                        CrProp02 = Prop02_2
                        CrS = S2
                        Crlowers = lowers2
                    End If

                    ' Same count-based share as in X: the governing row's counted anchors over N,
                    ' and 1/N for each end anchor.
                    If T_anchors >= 0 Then
                        CrProp = CrACTBOLTcnt / N
                        CrProp01 = 1 / N
                        CrProp02 = 1 / N
                    End If

                    ' Row 1 here means the outermost row counted from the named edge.
                    Output.reg(doc, page, gfx, "Critical anchor row is row " & CrLine & " from the " & CrEdge & " edge, for which:")
                    Output.NewLine(doc, page, gfx)

                    Output.reg(doc, page, gfx, "Governing edge distance,")
                    Output.regsubreg(doc, page, gfx, " c", "a1")
                    Output.reg(doc, page, gfx, "= " + Format(CrCa1, "##0.00") + " in.")

                    ' As in X, the first test only finishes the sentence and the second chooses
                    ' between "does not apply" and the calculation.
                    If H > 2.5 * CrCa1 Then
                        Output.regsubreg(doc, page, gfx, "< h", "ef")
                        Output.reg(doc, page, gfx, "/2.5. Therefore, sideface blowout applies.")
                        Output.NewLine(doc, page, gfx, 2)

                    End If

                    If H <= 2.5 * CrCa1 Then
                        Output.regsubreg(doc, page, gfx, "≥ h", "ef")
                        Output.reg(doc, page, gfx, "/2.5. Therefore, sideface blowout does not apply.")
                        Output.NewLine(doc, page, gfx, 2)
                    Else

                        If PHIseis = 1 Then
                            Output.reg(doc, page, gfx, "For a single anchor:")
                            Output.NewLine(doc, page, gfx)
                            Output.regsubreg(doc, page, gfx, "ϕN", "sb")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= ϕ(160 c", "a1")
                            Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
                            Output.regsubreg(doc, page, gfx, ") λ", "a")
                            Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                            Output.NewLine(doc, page, gfx)
                            Output.shift_x(115)
                            Output.reg(doc, page, gfx, "= " & PHIct & "x(160x" & Format(CrCa1, "0.00") & "x")
                            Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
                            Output.reg(doc, page, gfx, ")x" & lamba & "x")
                            Output.reg_sqrt(doc, page, gfx, Fc)
                            Output.reg(doc, page, gfx, " lbs = " + Format(CrTsfb0, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If

                        If PHIseis = 0.75 Then
                            Output.reg(doc, page, gfx, "For a single anchor:")
                            Output.NewLine(doc, page, gfx)
                            Output.regsubreg(doc, page, gfx, "0.75ϕN", "sb")
                            Output.shift_x(140)
                            Output.regsubreg(doc, page, gfx, "= 0.75ϕ(160 c", "a1")
                            Output.regsubreg_sqrt(doc, page, gfx, "A", "brg")
                            Output.regsubreg(doc, page, gfx, ") λ", "a")
                            Output.regsubreg_sqrt(doc, page, gfx, "f'", "c")
                            Output.NewLine(doc, page, gfx)
                            Output.shift_x(140)
                            Output.reg(doc, page, gfx, "= 0.75x" & PHIct & "x(160x" & Format(CrCa1, "0.00") & "x")
                            Output.reg_sqrt(doc, page, gfx, Format(Abrg, "0.00"))
                            Output.reg(doc, page, gfx, ")x" & lamba & "x")
                            Output.reg_sqrt(doc, page, gfx, Fc)
                            Output.reg(doc, page, gfx, " lbs = " + Format(CrTsfb0, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If

                        ' A single counted anchor in the governing row: its edge factor comes from
                        ' the left and right orthogonal distances.
                        If CrACTBOLTcnt = 1 Then
                            Output.reg(doc, page, gfx, "Only one anchor is close to the governing edge. So, this is treated as a 'single anchor' case.")
                            Output.NewLine(doc, page, gfx)
                            If CredgeF < 1 Then

                                Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction,")
                                Output.regsubreg(doc, page, gfx, " c", "a2")
                                Output.reg(doc, page, gfx, "= " + Format(Math.Min(CrCa21, CrCa22), "##0.00") + " in. <")
                                Output.regsubreg(doc, page, gfx, " 3c", "a1")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "Edge factor of (1 +")
                                Output.regsubreg(doc, page, gfx, " c", "a2")
                                Output.regsubreg(doc, page, gfx, "/ c", "a1")
                                Output.reg(doc, page, gfx, ") / 4 = " + Format(CredgeF, "##0.00") + " is applied.")
                                Output.NewLine(doc, page, gfx, 2)
                            Else
                                Output.reg(doc, page, gfx, "Minimum edge distance in orthogonal direction,")
                                Output.regsubreg(doc, page, gfx, " c", "a2")
                                Output.reg(doc, page, gfx, "= " + Format(Math.Min(CrCa21, CrCa22), "##0.00") + " in. ≥")
                                Output.regsubreg(doc, page, gfx, " 3c", "a1")
                                Output.NewLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Therefore, edge factor = 1.0.")
                                Output.NewLine(doc, page, gfx, 2)

                            End If

                            If PHIseis = 0.75 Then
                                Output.reg(doc, page, gfx, "0.75")
                            End If

                            Output.regsubreg(doc, page, gfx, "ϕN", "sb")
                            Output.reg(doc, page, gfx, " = " + Format(Tsfb, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx)
                            Output.reg(doc, page, gfx, "This anchor carries " + Format(CrProp * 100, "##0.00") + "% of the total tension load.")
                            Output.NewLine(doc, page, gfx)
                            Output.reg(doc, page, gfx, "Design strength of the whole anchor formation from the failure of this anchor = " + Format(Tsfb, "##########0.00") + "/" + Format(CrProp, "##0.00") + " = " + Format(Tsfb / CrProp, "###########0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)


                            ' Converts the anchor's strength to a whole-formation strength and
                            ' keeps the smaller of this and any X-direction result.
                            Tsfb = Tsfb / CrProp
                            If Tsfbmin = 0 Then Tsfbmin = Tsfb
                            If Tsfbmin > Tsfb Then Tsfbmin = Tsfb
                        Else
                            ' Grouped row: the group factor was applied in the scan sub, and the
                            ' row's combined share converts it to a formation strength.
                            If Crlowers <= 6 * CrCa1 Then
                                Output.CheckLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Spacing of anchors in the column close to the governing edge is less than or equal to")
                                Output.regsubreg(doc, page, gfx, " 6c", "a1")
                                Output.reg(doc, page, gfx, ". So, the anchors act as a group.")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "s = distance between outer anchors in this column = " + Format(CrS, "##0.00"))
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "Group factor of (1 + s /")
                                Output.regsubreg(doc, page, gfx, " 6c", "a1")
                                Output.reg(doc, page, gfx, ") = " + Format(CrgroupF, "0.00") + " is applied.")
                                Output.NewLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "This anchor colum carries " + Format(CrProp * 100, "##0.00") + "% of the total tension load.")
                                Output.NewLine(doc, page, gfx)
                                Output.CheckLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Design strength of the whole anchor formation from the failure of this anchor column = " + Format(Tsfb, "##########0.00") + "/" + Format(CrProp, "##0.00") + " = " + Format(Tsfb / CrProp, "###########0.00") + " kips")
                                Output.NewLine(doc, page, gfx, 2)
                                Tsfb = Tsfb / CrProp
                                If Tsfbmin = 0 Then Tsfbmin = Tsfb
                                If Tsfbmin > Tsfb Then Tsfbmin = Tsfb
                            End If

                            ' In rows, the first counted anchor is the leftmost and the last is
                            ' the rightmost, because the scan runs from column 1 to NCOL.
                            If Crlowers > 6 * CrCa1 Then

                                Output.CheckLine(doc, page, gfx, 2)
                                Output.reg(doc, page, gfx, "Spacing of anchors in the row close to the governing edge is more than")
                                Output.regsubreg(doc, page, gfx, " 6c", "a1")
                                Output.reg(doc, page, gfx, ". So, the anchors are not in a group. Only the right and left anchors are investigated separately.")
                                Output.NewLine(doc, page, gfx)
                                Output.under(doc, page, gfx, "Left anchor:")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "edge factor = " + Format(CredgeF01, "##0.00") + " and proportion of tension carried = " + Format(CrProp01, "##0.00") + " and Group strength = " + Format(CrTsfb01 / CrProp01, "##########0.00") + " kips")
                                Output.NewLine(doc, page, gfx)
                                Output.under(doc, page, gfx, "Right anchor:")
                                Output.NewLine(doc, page, gfx)
                                Output.reg(doc, page, gfx, "edge factor = " + Format(CredgeF02, "##0.00") + " and proportion of tension carried = " + Format(CrProp02, "##0.00") + " and Group strength = " + Format(CrTsfb02 / CrProp02, "##########0.00") + " kips")
                                Output.NewLine(doc, page, gfx, 2)

                                ' Each end anchor's strength over its own share; the weaker one
                                ' governs this direction.
                                Tsfb = Math.Min(CrTsfb01 / CrProp01, CrTsfb02 / CrProp02)
                                Output.reg(doc, page, gfx, "Design strength of the whole anchor formation = " + Format(Tsfb, "##########0.00") + " kips")
                                Output.NewLine(doc, page, gfx, 2)

                                If Tsfbmin = 0 Then Tsfbmin = Tsfb
                                If Tsfbmin > Tsfb Then Tsfbmin = Tsfb

                            End If

                        End If

                    End If
                End If

                ' Tsb becomes the minimum over both directions, or 0 when neither direction
                ' produced a result.
                Tsb = Tsfbmin

                Output.reg(doc, page, gfx, "Governing design strength of the anchor formation = " + Format(Tsb, "###########0.00") + " kips")
                Output.NewLine(doc, page, gfx, 2)

                Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength of the anchor formation = " + Format(Tsb, "###########0.00") + " kips")
                Output.simp_NewLine(simpdoc, simppage, simp_gfx)
            End If 'ninT =1 or npt

            ' The seismic ratio applies only under these three conditions, on both the
            ' single-anchor and multi-anchor paths. Dividing Tsb by PHIct * PHIseis removes the
            ' factors to get a nominal strength, and the sign flip makes applied tension, which is
            ' negative here, give a positive ratio. For example, T_anchors -6, Tsb 10.5, PHIct 0.7
            ' and PHIseis 0.75 give 6 / 20 = 0.30.
            If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14") And T_anchors_seis > 0.2 Then
                util_duct(3) = -T_anchors / (Tsb / (PHIct * PHIseis))

                Output.reg(doc, page, gfx, "Strength utiliztion ratio [for preventing brittle failure of anchors, see " + secD3342 + " and " + secD3343a + "]:")
                Output.NewLine(doc, page, gfx)
                Output.shift_x(100)
                Output.reg(doc, page, gfx, "= Applied load / Nominal concrete strength = " + Format(util_duct(3), "#####0.00"))
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Finds the column nearest the left edge that holds at least one counted anchor, then fills
    ''' Ca1_1, the factors, the proportions, Tsfb0_1, CrLine1 and CrACTBOLTcnt1, and sets TsfbL to
    ''' that column's governing strength.
    ''' </summary>
    Public Sub CalculateTsfbL()

        Dim ROW As Integer = 1, ACT As Integer = 0, line As Integer = 1

        ' The counters are shared with the other scan subs and must be cleared here, or a previous
        ' scan's count would carry over.
        ACTBOLTcnt = 0
        line = 1

        Tprop = 0
        S1 = 0

        ' The loop ends only once a column yields a counted anchor; each pass that finds none
        ' moves one column inward.
        While ACT = 0

            For ROW = 1 To NROW

                ' Grid anchors are numbered row by row from 1. For example, NCOL = 4, column 2 and
                ' row 3 give 2 + 2 x 4 = 10.
                If arrtype = "Grid" Then
                    BOLTcnt = line + (ROW - 1) * NCOL
                Else
                    ' Perimeter numbering puts NCOL anchors in row 1, two per intermediate row
                    ' (left then right), and NCOL in the last row. For NCOL = 4 and NROW = 3 that
                    ' is 1-4, then 5 and 6, then 7-10; column 1, row 3 gives 1 + 8 - 2 = 7.
                    If line = 1 Then
                        BOLTcnt = line + (ROW - 1) * NCOL - Math.Max(0, ROW - 2) * (NCOL - 2)
                    ElseIf line > 1 And line < NCOL Then
                        If ROW = 1 Then
                            BOLTcnt = line

                        ElseIf ROW = NROW Then
                            BOLTcnt = 2 * (line + NROW - 2) + (NCOL - line)
                        Else
                            ' Inner columns of a perimeter layout have anchors only in the first
                            ' and last rows, so the rows between are skipped.
                            Continue For
                        End If
                    ElseIf line = NCOL Then
                        If ROW < NROW Then
                            BOLTcnt = line + 2 * (ROW - 1)
                        Else
                            ' In a perimeter layout the corner of the last column and last row is
                            ' numbered N, the final anchor.
                            BOLTcnt = N

                        End If

                    End If
                End If
                ' With no applied tension every anchor counts; otherwise only anchors flagged
                ' intension do.
                If T_anchors >= 0 Or anchAllAnchors(BOLTcnt).intension Then          'the bolt is in tension
                    ACTBOLTcnt = ACTBOLTcnt + 1
                    Ca1_1 = CXLEFT + (line - 1) * SX                                    'distance from left edge

                    ' Rows are visited in ascending order, so entry 1 is the lowest counted anchor
                    ' and entry ACTBOLTcnt the highest; these two ends are used for the
                    ' wide-spacing case.
                    ACTBOLTarr(ACTBOLTcnt) = ROW
                    ACTBOLTforce(ACTBOLTcnt) = anchAllAnchors(BOLTcnt).T
                    ' Exiting here leaves CrLine1, CrACTBOLTcnt1 and the factor and proportion
                    ' fields holding their earlier values; only Ca1_1 and the scratch arrays are
                    ' current.
                    If H <= 2.5 * Ca1_1 Then
                        TsfbL = 99999
                        Exit Sub
                    End If

                    ' Ca1_1 depends only on the column, so this gives the same value for every
                    ' counted anchor in it.
                    Tsfb0_1 = PHIseis * PHIct * 160 * Ca1_1 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000

                    Tprop = Tprop + anchAllAnchors(BOLTcnt).T

                End If

            Next ROW
            ' An empty column sends the scan one column further from the left edge.
            If ACTBOLTcnt = 0 Then
                line = line + 1

            Else
                ACT = 1
            End If

        End While

        ' Since the scan starts at column 1, the column index is also its ordinal from the left
        ' edge.
        CrLine1 = line
        CrACTBOLTcnt1 = ACTBOLTcnt
        ' The edge factor takes the worse of the two orthogonal sides, capped at 1 and floored at
        ' 0.5. For example, Ca1 4, Ca21 6 and Ca22 20 give min(0.625, 1) = 0.625.
        If ACTBOLTcnt = 1 Then
            ROW = ACTBOLTarr(1)
            Ca21_1 = CYTOP + (NROW - ROW) * SY
            Ca22_1 = CYBOTTOM + (ROW - 1) * SY
            edgeF_1 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_1 / Ca1_1), 1), Math.Min(0.25 * (1 + Ca22_1 / Ca1_1), 1)))
            ' Share of the total tension carried by this line: summed anchor T divided by 1000,
            ' then by T_anchors.
            Prop1 = Tprop / 1000 / T_anchors
            TsfbL = edgeF_1 * Tsfb0_1
        Else

            ' In an inner perimeter column only the top and bottom anchors exist, so their spacing
            ' spans all rows; otherwise neighbours are one row pitch apart.
            If arrtype = "Perimeter" And line > 1 And line < NCOL Then
                lowers1 = (NROW - 1) * SY
            Else
                lowers1 = SY
            End If
            ' Grouped line: for example, 3 counted anchors at spacing 4 with Ca1 3 give S = 8 and
            ' a factor of 1 + 8/18 = 1.44.
            If lowers1 <= 6 * Ca1_1 Then
                S1 = (ACTBOLTcnt - 1) * lowers1
                groupF_1 = 1 + S1 / (6 * Ca1_1)
                Prop1 = Tprop / 1000 / T_anchors
                TsfbL = groupF_1 * Tsfb0_1
            Else
                ' Wide spacing: the first counted anchor gets its own orthogonal distances, edge
                ' factor and force-based share.
                ROW = ACTBOLTarr(1)
                Ca21_1 = CYTOP + (NROW - ROW) * SY
                Ca22_1 = CYBOTTOM + (ROW - 1) * SY
                edgeF01_1 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_1 / Ca1_1), 1), Math.Min(0.25 * (1 + Ca22_1 / Ca1_1), 1)))
                Prop01_1 = ACTBOLTforce(1) / 1000 / T_anchors
                Tsfb01_1 = edgeF01_1 * Tsfb0_1
                ' The last counted anchor is treated the same way, using its own row.
                ROW = ACTBOLTarr(ACTBOLTcnt)
                Ca21_1 = CYTOP + (NROW - ROW) * SY
                Ca22_1 = CYBOTTOM + (ROW - 1) * SY
                edgeF02_1 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_1 / Ca1_1), 1), Math.Min(0.25 * (1 + Ca22_1 / Ca1_1), 1)))
                Prop02_1 = ACTBOLTforce(ACTBOLTcnt) / 1000 / T_anchors
                Tsfb02_1 = edgeF02_1 * Tsfb0_1
                ' Compares the two end anchors by strength over share, but stores only the
                ' undivided strength of the weaker one, which is the figure compared against the
                ' opposite edge.
                If Tsfb01_1 / Prop01_1 <= Tsfb02_1 / Prop02_1 Then
                    TsfbL = Tsfb01_1
                Else
                    TsfbL = Tsfb02_1

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of CalculateTsfbL that scans columns from the right edge inward, filling the _2
    ''' fields, CrLine2, CrACTBOLTcnt2 and TsfbR.
    ''' </summary>
    Public Sub CalculateTsfbR()
        Dim ROW As Integer, ACT As Integer, line As Object

        ROW = 1
        ACTBOLTcnt = 0
        ACT = 0
        ' Starts at the rightmost column; line is declared As Object, so its arithmetic and
        ' comparisons are late-bound.
        line = NCOL

        Tprop = 0

        S2 = 0

        While ACT = 0

            For ROW = 1 To NROW


                If arrtype = "Grid" Then
                    BOLTcnt = line + (ROW - 1) * NCOL
                Else
                    If line = 1 Then
                        BOLTcnt = line + (ROW - 1) * NCOL - Math.Max(0, ROW - 2) * (NCOL - 2)
                    ElseIf line > 1 And line < NCOL Then
                        If ROW = 1 Then
                            BOLTcnt = line

                        ElseIf ROW = NROW Then
                            BOLTcnt = 2 * (line + NROW - 2) + (NCOL - line)
                        Else
                            Continue For
                        End If
                    ElseIf line = NCOL Then
                        If ROW < NROW Then
                            BOLTcnt = line + 2 * (ROW - 1)
                        Else
                            BOLTcnt = N

                        End If

                    End If
                End If
                ' Same counting rule as the left scan: every anchor when there is no applied
                ' tension, otherwise only anchors flagged intension.
                If T_anchors >= 0 Or anchAllAnchors(BOLTcnt).intension Then          'the bolt is in tension

                    ACTBOLTcnt = ACTBOLTcnt + 1
                    ' Distance from the right edge grows one pitch per column moved inward.
                    Ca1_2 = CXRIGHT + (NCOL - line) * SX                                    'distance from right edge

                    ACTBOLTarr(ACTBOLTcnt) = ROW
                    ACTBOLTforce(ACTBOLTcnt) = anchAllAnchors(BOLTcnt).T
                    ' The same 99999 early exit as the left scan; the _2 factor and proportion
                    ' fields keep earlier values.
                    If H <= 2.5 * Ca1_2 Then
                        TsfbR = 99999
                        Exit Sub
                    End If

                    Tsfb0_2 = PHIseis * PHIct * 160 * Ca1_2 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000
                    Tprop = Tprop + anchAllAnchors(BOLTcnt).T

                End If

            Next ROW
            ' An empty column sends the scan one column left.
            If ACTBOLTcnt = 0 Then
                line = line - 1


            Else
                ACT = 1
            End If

        End While

        ' Converts the column index to an ordinal from the right edge. For example, NCOL = 4 and
        ' line = 3 give 2.
        CrLine2 = NCOL - line + 1
        CrACTBOLTcnt2 = ACTBOLTcnt

        ' Same edge-factor rule as the left scan, using the rows of the counted anchor.
        If ACTBOLTcnt = 1 Then

            ROW = ACTBOLTarr(1)
            Ca21_2 = CYTOP + (NROW - ROW) * SY
            Ca22_2 = CYBOTTOM + (ROW - 1) * SY
            edgeF_2 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_2 / Ca1_2), 1), Math.Min(0.25 * (1 + Ca22_2 / Ca1_2), 1)))
            Prop2 = Tprop / 1000 / T_anchors
            TsfbR = edgeF_2 * Tsfb0_2
        Else

            ' Same spacing choice as the left scan: the full row span for an inner perimeter
            ' column, otherwise one row pitch.
            If arrtype = "Perimeter" And line > 1 And line < NCOL Then
                lowers2 = (NROW - 1) * SY
            Else
                lowers2 = SY
            End If
            ' Grouped line: the group factor scales the basic strength for the right edge.
            If lowers2 <= 6 * Ca1_2 Then
                S2 = (ACTBOLTcnt - 1) * lowers2
                groupF_2 = 1 + S2 / (6 * Ca1_2)
                Prop2 = Tprop / 1000 / T_anchors
                TsfbR = groupF_2 * Tsfb0_2
            Else
                ' Wide spacing: edge factors and shares for the lowest and highest counted
                ' anchors.
                ROW = ACTBOLTarr(1)
                Ca21_2 = CYTOP + (NROW - ROW) * SY
                Ca22_2 = CYBOTTOM + (ROW - 1) * SY
                edgeF01_2 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_2 / Ca1_2), 1), Math.Min(0.25 * (1 + Ca22_2 / Ca1_2), 1)))
                Prop01_2 = ACTBOLTforce(1) / 1000 / T_anchors
                Tsfb01_2 = edgeF01_2 * Tsfb0_2
                ROW = ACTBOLTarr(ACTBOLTcnt)
                Ca21_2 = CYTOP + (NROW - ROW) * SY
                Ca22_2 = CYBOTTOM + (ROW - 1) * SY
                edgeF02_2 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_2 / Ca1_2), 1), Math.Min(0.25 * (1 + Ca22_2 / Ca1_2), 1)))
                Prop02_2 = ACTBOLTforce(ACTBOLTcnt) / 1000 / T_anchors
                Tsfb02_2 = edgeF02_2 * Tsfb0_2
                ' Keeps the undivided strength of the end anchor whose strength over share is
                ' lower.
                If Tsfb01_2 / Prop01_2 <= Tsfb02_2 / Prop02_2 Then
                    TsfbR = Tsfb01_2
                Else
                    TsfbR = Tsfb02_2
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Row counterpart of the left scan: walks rows upward from the bottom edge, filling the _1
    ''' fields, CrLine1, CrACTBOLTcnt1 and TsfbB.
    ''' </summary>
    Public Sub CalculateTsfbB()
        Dim ROW As Integer, ACT As Integer, line As Integer

        ROW = 1
        ACTBOLTcnt = 0
        ACT = 0
        line = 1

        Tprop = 0

        S1 = 0

        While ACT = 0

            ' The column loop variable also serves after the While loop as the column of a counted
            ' anchor.
            For line = 1 To NCOL


                If arrtype = "Grid" Then
                    BOLTcnt = line + (ROW - 1) * NCOL
                Else
                    ' Perimeter numbering from the row side: row 1 is numbered 1 to NCOL, and each
                    ' intermediate row holds the left anchor then the right one. For NCOL = 4, row
                    ' 2 gives 5 and 6, and the last row continues after the intermediate pairs.
                    If ROW = 1 Then
                        BOLTcnt = line
                    ElseIf ROW > 1 And ROW < NROW Then
                        If line = 1 Then
                            BOLTcnt = NCOL + 2 * (ROW - 2) + 1
                        ElseIf line = NCOL Then
                            BOLTcnt = NCOL + 2 * (ROW - 2) + 2
                        Else
                            ' Intermediate perimeter rows have anchors only in the outer columns.
                            Continue For
                        End If
                    ElseIf ROW = NROW Then
                        BOLTcnt = NCOL + 2 * (NROW - 2) + line

                    End If
                End If
                If T_anchors >= 0 Or anchAllAnchors(BOLTcnt).intension Then                      'the bolt is in tension
                    ACTBOLTcnt = ACTBOLTcnt + 1
                    ' Row 1 sits nearest the bottom edge, so the distance grows one row pitch per
                    ' row moved up.
                    Ca1_1 = CYBOTTOM + (ROW - 1) * SY                                   'distance from bottom edge

                    ' Stores the column, in ascending order, so entries 1 and ACTBOLTcnt are the
                    ' leftmost and rightmost counted anchors.
                    ACTBOLTarr(ACTBOLTcnt) = line
                    ACTBOLTforce(ACTBOLTcnt) = anchAllAnchors(BOLTcnt).T
                    ' The same 99999 early exit; fields after this point keep their earlier
                    ' values.
                    If H <= 2.5 * Ca1_1 Then
                        TsfbB = 99999
                        Exit Sub
                    End If

                    Tsfb0_1 = PHIseis * PHIct * 160 * Ca1_1 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000
                    Tprop = Tprop + anchAllAnchors(BOLTcnt).T

                End If

            Next line
            ' An empty row sends the scan one row up.
            If ACTBOLTcnt = 0 Then
                ROW = ROW + 1

            Else
                ACT = 1
            End If

        End While


        ' Since the scan starts at row 1, the row index is also its ordinal from the bottom edge.
        CrLine1 = ROW
        CrACTBOLTcnt1 = ACTBOLTcnt
        If ACTBOLTcnt = 1 Then
            ' For a row, the orthogonal distances run to the right and left edges from the counted
            ' anchor's column.
            line = ACTBOLTarr(1)
            Ca21_1 = CXRIGHT + (NCOL - line) * SX
            Ca22_1 = CXLEFT + (line - 1) * SX
            edgeF_1 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_1 / Ca1_1), 1), Math.Min(0.25 * (1 + Ca22_1 / Ca1_1), 1)))
            Prop1 = Tprop / 1000 / T_anchors
            TsfbB = edgeF_1 * Tsfb0_1
        Else
            ' An intermediate perimeter row has only its two outer anchors, so their spacing spans
            ' all columns.
            If arrtype = "Perimeter" And ROW > 1 And ROW < NROW Then
                lowers1 = (NCOL - 1) * SX
            Else
                lowers1 = SX
            End If
            ' Grouped row: for example, 2 counted anchors at spacing 6 with Ca1 2 give S = 6 and a
            ' factor of 1 + 6/12 = 1.5.
            If lowers1 <= 6 * Ca1_1 Then
                S1 = (ACTBOLTcnt - 1) * lowers1
                groupF_1 = 1 + S1 / (6 * Ca1_1)
                Prop1 = Tprop / 1000 / T_anchors
                TsfbB = groupF_1 * Tsfb0_1
            Else
                ' Wide spacing: the leftmost and rightmost counted anchors are checked separately
                ' with their own factors and shares.
                line = ACTBOLTarr(1)
                Ca21_1 = CXRIGHT + (NCOL - line) * SX
                Ca22_1 = CXLEFT + (line - 1) * SX
                edgeF01_1 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_1 / Ca1_1), 1), Math.Min(0.25 * (1 + Ca22_1 / Ca1_1), 1)))
                Prop01_1 = ACTBOLTforce(1) / 1000 / T_anchors
                Tsfb01_1 = edgeF01_1 * Tsfb0_1
                line = ACTBOLTarr(ACTBOLTcnt)
                Ca21_1 = CXRIGHT + (NCOL - line) * SX
                Ca22_1 = CXLEFT + (line - 1) * SX
                edgeF02_1 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_1 / Ca1_1), 1), Math.Min(0.25 * (1 + Ca22_1 / Ca1_1), 1)))
                Prop02_1 = ACTBOLTforce(ACTBOLTcnt) / 1000 / T_anchors
                Tsfb02_1 = edgeF02_1 * Tsfb0_1
                ' Keeps the undivided strength of the weaker end anchor for the bottom/top
                ' comparison.
                If Tsfb01_1 / Prop01_1 <= Tsfb02_1 / Prop02_1 Then
                    TsfbB = Tsfb01_1
                Else
                    TsfbB = Tsfb02_1

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirror of CalculateTsfbB that walks rows downward from the top edge, filling the _2 fields,
    ''' CrLine2, CrACTBOLTcnt2 and TsfbT.
    ''' </summary>
    Public Sub CalculateTsfbT()
        Dim ROW As Object, ACT As Integer, line As Integer

        ' Starts at the top row; ROW is declared As Object, so the index arithmetic is late-bound.
        ROW = NROW
        ACTBOLTcnt = 0
        ACT = 0
        line = 1

        Tprop = 0

        S2 = 0

        While ACT = 0

            For line = 1 To NCOL

                If arrtype = "Grid" Then
                    BOLTcnt = line + (ROW - 1) * NCOL
                Else
                    If ROW = 1 Then
                        BOLTcnt = line
                    ElseIf ROW > 1 And ROW < NROW Then
                        If line = 1 Then
                            BOLTcnt = NCOL + 2 * (ROW - 2) + 1
                        ElseIf line = NCOL Then
                            BOLTcnt = NCOL + 2 * (ROW - 2) + 2
                        Else
                            Continue For
                        End If
                    ElseIf ROW = NROW Then
                        BOLTcnt = NCOL + 2 * (NROW - 2) + line

                    End If
                End If
                ' Same counting rule: every anchor when there is no applied tension, otherwise
                ' only anchors flagged intension.
                If T_anchors >= 0 Or anchAllAnchors(BOLTcnt).intension Then            'the bolt is in tension

                    ACTBOLTcnt = ACTBOLTcnt + 1
                    ' Distance from the top edge grows one row pitch per row moved down.
                    Ca1_2 = CYTOP + (NROW - ROW) * SY                                    'distance from top edge

                    ACTBOLTarr(ACTBOLTcnt) = line
                    ACTBOLTforce(ACTBOLTcnt) = anchAllAnchors(BOLTcnt).T
                    ' The same 99999 early exit as the other scans.
                    If H <= 2.5 * Ca1_2 Then
                        TsfbT = 99999
                        Exit Sub
                    End If

                    Tsfb0_2 = PHIseis * PHIct * 160 * Ca1_2 * Abrg ^ 0.5 * lamba * Fc ^ 0.5 / 1000
                    Tprop = Tprop + anchAllAnchors(BOLTcnt).T

                End If

            Next line
            ' An empty row sends the scan one row down.
            If ACTBOLTcnt = 0 Then
                ROW = ROW - 1
            Else
                ACT = 1
            End If

        End While


        ' Converts the row index to an ordinal from the top edge. For example, NROW = 3 and ROW =
        ' 3 give 1.
        CrLine2 = NROW - ROW + 1
        CrACTBOLTcnt2 = ACTBOLTcnt

        ' Same edge-factor rule as the bottom scan, using the column of the counted anchor.
        If ACTBOLTcnt = 1 Then
            line = ACTBOLTarr(1)
            Ca21_2 = CXRIGHT + (NCOL - line) * SX
            Ca22_2 = CXLEFT + (line - 1) * SX
            edgeF_2 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_2 / Ca1_2), 1), Math.Min(0.25 * (1 + Ca22_2 / Ca1_2), 1)))
            Prop2 = Tprop / 1000 / T_anchors
            TsfbT = edgeF_2 * Tsfb0_2
        Else
            ' Same spacing choice as the bottom scan: the full column span for an intermediate
            ' perimeter row, otherwise one column pitch.
            If arrtype = "Perimeter" And ROW > 1 And ROW < NROW Then
                lowers2 = (NCOL - 1) * SX
            Else
                lowers2 = SX
            End If
            If lowers2 <= 6 * Ca1_2 Then
                S2 = (ACTBOLTcnt - 1) * lowers2
                groupF_2 = 1 + S2 / (6 * Ca1_2)
                Prop2 = Tprop / 1000 / T_anchors
                TsfbT = groupF_2 * Tsfb0_2
            Else
                ' Wide spacing: the leftmost and rightmost counted anchors of the top row get
                ' their own edge factors and force-based shares.
                line = ACTBOLTarr(1)
                Ca21_2 = CXRIGHT + (NCOL - line) * SX
                Ca22_2 = CXLEFT + (line - 1) * SX
                edgeF01_2 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_2 / Ca1_2), 1), Math.Min(0.25 * (1 + Ca22_2 / Ca1_2), 1)))
                Prop01_2 = ACTBOLTforce(1) / 1000 / T_anchors
                Tsfb01_2 = edgeF01_2 * Tsfb0_2
                line = ACTBOLTarr(ACTBOLTcnt)
                Ca21_2 = CXRIGHT + (NCOL - line) * SX
                Ca22_2 = CXLEFT + (line - 1) * SX
                edgeF02_2 = Math.Max(0.5, Math.Min(Math.Min(0.25 * (1 + Ca21_2 / Ca1_2), 1), Math.Min(0.25 * (1 + Ca22_2 / Ca1_2), 1)))
                Prop02_2 = ACTBOLTforce(ACTBOLTcnt) / 1000 / T_anchors
                Tsfb02_2 = edgeF02_2 * Tsfb0_2
                ' Keeps the undivided strength of the weaker end anchor, which sidefaceBNew
                ' compares against TsfbB.
                If Tsfb01_2 / Prop01_2 <= Tsfb02_2 / Prop02_2 Then
                    TsfbT = Tsfb01_2
                Else
                    TsfbT = Tsfb02_2
                End If
            End If

        End If

    End Sub


End Module
