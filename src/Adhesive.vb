Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports System.Drawing.Drawing2D
Imports System.Reflection

''' <summary>
''' Computes the bond strength of adhesive anchors in tension and writes the derivation to two PDF
''' outputs: a step-by-step report on the caller's document and a one-line result in the simplified
''' document. AdTension reads anchor geometry, material values and resistance factors from shared
''' state, and gets anchor ids, projected area and eccentricities from helper calls. It then stores
''' the design results in shared variables and passes the nominal strength to TensionUtilisation.
''' The heading, each formula and then the result are written in the order the calls run, so moving
''' a calculation changes the report's layout.
''' </summary>
Public Module Adhesive
    ''' <summary>
    ''' AdTension's parameter of the same name shadows this field, so the detailed report goes to
    ''' the caller's document and not to this one.
    ''' </summary>
    Dim doc As New PdfDocument
    ''' <summary>
    ''' The simplified summary in AdTension is written to this field, not to a document passed in.
    ''' </summary>
    Dim simpdoc As New PdfDocument

    ''' <summary>
    ''' Bond strength of adhesive anchors in tension (ACI 318-11 D.5.5 / 318-14 17.4.5). Sets Ta,
    ''' the group's design strength in kips, Tbasus, the single anchor's strength against sustained
    ''' tension, and util_duct(4) for SDC C or higher.
    ''' </summary>
    Public Sub AdTension(ByRef doc As Object)
        Dim ids As List(Of Integer) = TensionAnchors()
        ' The group subscript "ag" is used only when more than one anchor is in tension; it labels
        ' the headings and the final result.
        Dim subscript As String = If(ids.Count > 1, "ag", "a")
        ' The "0.75" prefix is used only when PHIseis is exactly 0.75; the result column then
        ' moves from 115 to 140 to fit the longer label.
        Dim seismic As String = If(PHIseis = 0.75, "0.75", "")
        Dim column As Integer = If(seismic = "", 115, 140)
        CHARNa = "N" & subscript
        util_duct(4) = 0

        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "4. BOND STRENGTH OF ADHESIVE ANCHOR IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕN", subscript)
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 2)
        Output.NewLine(doc, page, gfx)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "4. BOND STRENGTH OF ADHESIVE ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, " ϕN", subscript)
        Output.NewLine(doc, page, gfx, 2)
        ' A non-negative T_anchors is reported as no applied tension, but the strength below is
        ' still computed for all the ids.
        If T_anchors >= 0 Then
            Output.CheckLine(doc, page, gfx, 2)
            Output.reg(doc, page, gfx, "No applied tension. Bond strength is determined assuming all anchors are carrying concentric tension load.")
            Output.NewLine(doc, page, gfx, 2)
        End If

        ' Worked example: with D = 0.5 and tuncr = 1100, cNa = 10 x 0.5 x 1 = 5.00 in.
        Dim cNa As Double = 10 * D * Math.Sqrt(tuncr / 1100)
        ' With cNa = 5, the single-anchor area is a 10 x 10 square, so 100 in².
        Dim ANao As Double = (2 * cNa) ^ 2
        Dim ANa As Double = ProjectedArea(ids, cNa)
        ' Dividing by 1000 turns pounds into kips: 1 x 1000 psi x π x 0.5 x 4 = 6283 lbs, which is
        ' 6.28 kips.
        Dim Nba As Double = lambabond * tao * Math.PI * D * H / 1000
        Dim ex, ey As Double
        TensionEccentricity(ids, ex, ey)
        ' Each direction's factor is capped at 1; ex = 0 gives 1, and ex = cNa gives 0.5.
        Dim psiEc As Double = Math.Min(1 / (1 + ex / cNa), 1) * Math.Min(1 / (1 + ey / cNa), 1)
        ' With ca_min_T = 2.5 and cNa = 5, this gives 0.7 + 0.15 = 0.85.
        Dim psiEd As Double = Math.Min(0.7 + 0.3 * ca_min_T / cNa, 1)
        Dim psiCp As Double = 1
        ' A zero cacp falls back to twice the embedment H.
        cac = If(cacp <> 0, cacp, 2 * H)
        ' psiCp drops below its default of 1 only when both combo selections match and the edge
        ' distance is under cac; for example, max(2.5, 5)/8 = 0.625.
        If Form1.ComboBox2.Text = "NO" And Form1.Combo5.Text = "Option 1" And ca_min_T < cac Then psiCp = Math.Max(ca_min_T, cNa) / cac
        ' The area ratio is capped at the number of anchors in tension.
        Dim Na As Double = Math.Min(ANa / ANao, ids.Count) * psiEc * psiEd * psiCp * Nba
        Ta = PHIseis * PHIctp * Na
        ' The sustained-load value is based on Nba alone, without the area ratio or the
        ' modification factors.
        Tbasus = 0.55 * PHIctp * 0.4 * Nba

        Output.regsubreg(doc, page, gfx, "c", "Na")
        Output.regsubreg(doc, page, gfx, "= 10d", "a")
        Output.reg(doc, page, gfx, "(")
        Output.symbsubreg(doc, page, gfx, "t", "uncr")
        Output.reg(doc, page, gfx, "/1100)")
        Output.regsupreg(doc, page, gfx, "", "0.5")
        Output.reg(doc, page, gfx, " = 10x" & D & "x(" & tuncr & "/1100)")
        Output.regsupreg(doc, page, gfx, "", "0.5")
        Output.reg(doc, page, gfx, " = " & Format(cNa, "##0.00") & " in.")
        Output.NewLine(doc, page, gfx, 1)
        Output.regsubreg(doc, page, gfx, "A", "Nao")
        Output.reg(doc, page, gfx, "= (2c")
        Output.regsubreg(doc, page, gfx, "", "Na")
        Output.regsupreg(doc, page, gfx, ")", "2")
        Output.regsupreg(doc, page, gfx, "= " & Format(ANao, "############0.00") & " in.", "2")
        Output.reg(doc, page, gfx, ";  ")
        Output.regsubreg(doc, page, gfx, "A", "Na")
        Output.regsupreg(doc, page, gfx, "= " & Format(ANa, "############0.00") & " in.", "2")
        Output.reg(doc, page, gfx, " (projected area of the anchors in tension, see " & figRD551 & ")")
        Output.NewLine(doc, page, gfx, 2)
        Output.regsubreg(doc, page, gfx, "N", "ba")
        Output.symbsubreg(doc, page, gfx, "= l", "a")
        Output.symbsubreg(doc, page, gfx, "t", "")
        Output.reg(doc, page, gfx, "π")
        Output.regsubreg(doc, page, gfx, "d", "a")
        Output.regsubreg(doc, page, gfx, "h", "ef")
        Output.reg(doc, page, gfx, "= " & lambabond & "x" & tao & "xπx" & D & "x" & H & " lbs = " & Format(Nba, "############0.00") & " kips  (")
        Output.symbsubreg(doc, page, gfx, "t", "")
        Output.reg(doc, page, gfx, "from " & tableD552 & ")")
        Output.NewLine(doc, page, gfx, 2)
        ' psiEc is printed only for groups, but Na above includes it in every case.
        If ids.Count > 1 Then
            Output.symbsubreg(doc, page, gfx, "Y", "ec,Na")
            Output.regsubreg(doc, page, gfx, "= 1/(1+e'", "N,x")
            Output.regsubreg(doc, page, gfx, "/c", "Na")
            Output.regsubreg(doc, page, gfx, ") x 1/(1+e'", "N,y")
            Output.regsubreg(doc, page, gfx, "/c", "Na")
            Output.reg(doc, page, gfx, ") = " & Format(psiEc, "0.00") & "  (" & secD553 & ")")
            Output.NewLine(doc, page, gfx, 1)
        End If
        Output.symbsubreg(doc, page, gfx, "Y", "ed,Na")
        Output.regsubreg(doc, page, gfx, "= 0.7+0.3c", "a,min")
        Output.regsubreg(doc, page, gfx, "/c", "Na")
        Output.regsubreg(doc, page, gfx, "≤ 1 with c", "a,min")
        Output.reg(doc, page, gfx, "= " & Format(ca_min_T, "##0.00") & " in.;  = " & Format(psiEd, "0.00") & "  (" & secD554 & ")")
        Output.NewLine(doc, page, gfx, 1)
        Output.symbsubreg(doc, page, gfx, "Y", "cp,Na")
        Output.regsubreg(doc, page, gfx, "= " & Format(psiCp, "0.00") & " with c", "ac")
        Output.reg(doc, page, gfx, "= " & Format(cac, "##0.00") & " in.  (" & secD555 & ")")
        Output.NewLine(doc, page, gfx, 2)

        Output.regsubreg(doc, page, gfx, seismic & "ϕN", subscript)
        ' Every line of the result is shifted to the same column, so the three lines align under
        ' the label.
        Output.shift_x(column)
        Output.regsubreg(doc, page, gfx, "= " & seismic & "ϕ(A", "Na")
        Output.regsubreg(doc, page, gfx, "/ A", "Nao")
        Output.reg(doc, page, gfx, ")")
        If ids.Count > 1 Then Output.symbsubreg(doc, page, gfx, " Y", "ec,Na")
        Output.symbsubreg(doc, page, gfx, "Y", "ed,Na")
        Output.symbsubreg(doc, page, gfx, "Y", "cp,Na")
        Output.regsubreg(doc, page, gfx, "N", "ba")
        Output.NewLine(doc, page, gfx, 1)
        Output.shift_x(column)
        Output.reg(doc, page, gfx, "= " & If(seismic = "", "", "0.75x") & PHIctp & "x(" & Format(ANa, "############0.00") & "/" & Format(ANao, "############0.00") & ")x" & If(ids.Count > 1, Format(psiEc, "0.00") & "x", "") & Format(psiEd, "0.00") & "x" & Format(psiCp, "0.00") & "x" & Format(Nba, "############0.00"))
        Output.NewLine(doc, page, gfx, 1)
        Output.shift_x(column)
        Output.reg(doc, page, gfx, "= " & Format(Ta, "############0.00") & " kips")
        Output.NewLine(doc, page, gfx, 2)
        ' The simplified report shows only the final design value.
        Output.simp_regsubreg(simpdoc, simppage, simp_gfx, seismic & "ϕN", subscript)
        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " & Format(Ta, "############0.00") & " kips")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx)
        ' The nominal Na, not the factored Ta, is passed along with check number 4 and the "bond"
        ' label.
        TensionUtilisation(doc, 4, Na, "bond")
    End Sub
End Module
