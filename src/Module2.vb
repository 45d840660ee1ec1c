''' <summary>
''' Computes the steel tension strength of an anchor and writes its derivation to two PDF reports.
''' The detailed report goes through the doc passed in, and a short summary goes through the
''' module's simpdoc. SteelTension reads shared design values (code, PHIseis, PHIst, Ase, Futa, N,
''' SDCat) and anchor loads from PlateCalculations. It leaves Tsa holding the group strength, not
''' the single-anchor strength.
''' </summary>
Module Module2
    Dim doc As New PdfSharp.Pdf.PdfDocument
    Dim simpdoc As New PdfSharp.Pdf.PdfDocument
    Public Sub SteelTension(ByRef doc)
        Tsa = 0
        ' Dividing by 1000 turns the lbs product into kips. For example, PHIst 0.75, Ase 0.5 and
        ' Futa 60000 give 22.5 kips, or 16.875 kips when the 0.75 seismic factor also applies.
        If code = "ACI 318-05" And PHIseis = 0.75 Then
            Tsa = PHIseis * PHIst * Ase * Futa / 1000
        Else
            Tsa = PHIst * Ase * Futa / 1000
        End If

        Dim N_ As Single
        ' A negative T_anchors means tension is applied, since tension is stored as negative. N_
        ' is then the share taken by the most loaded anchor: T_max_anc -3 over T_anchors -12 gives
        ' 0.25. With no tension, every anchor is assumed to carry an equal 1/N share.
        If PlateCalculations.T_anchors < 0 Then
            N_ = PlateCalculations.T_max_anc / PlateCalculations.T_anchors
        Else
            N_ = 1 / N
        End If
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14") And PlateCalculations.T_anchors_seis > 0.2 Then
            ' Dividing Tsa by PHIst removes the strength factor to recover nominal strength, so
            ' Tsa must already be set. util_duct(1) is only written when this seismic case
            ' applies.
            util_duct(1) = -PlateCalculations.T_max_anc / (1.2 * Tsa / PHIst)
        End If

        ' simp_ calls write the summary report, and the others write the detailed report.
        Output.simp_bold(simpdoc, simppage, simp_gfx, "1. STEEL STRENGTH OF ANCHOR IN TENSION,")
        Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, "ϕN", "sa")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.NewLine(doc, page, gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "1. STEEL STRENGTH OF ANCHOR IN TENSION,")
        Output.bold_regsubreg(doc, page, gfx, "ϕN", "sa")
        Output.NewLine(doc, page, gfx, 2)

        If code = "ACI 318-05" And PHIseis = 0.75 Then
            Output.reg(doc, page, gfx, "Design strength of a single anchor (SDC C or higher):")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "0.75ϕN", "sa")
            Output.regsubreg(doc, page, gfx, "= 0.75ϕA", "se")
            Output.regsubreg(doc, page, gfx, "f", "uta")
            Output.NewLine(doc, page, gfx, 1)
            Output.reg(doc, page, gfx, " = 0.75x" & PHIst & "x" & Ase & "x" & Futa & " lbs = " & Format(Tsa, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        Else
            Output.reg(doc, page, gfx, "Design strength of a single anchor:")
            Output.NewLine(doc, page, gfx, 1)
            Output.regsubreg(doc, page, gfx, "ϕN", "sa")
            Output.regsubreg(doc, page, gfx, "= ϕA", "se")
            Output.regsubreg(doc, page, gfx, "f", "uta")
            Output.reg(doc, page, gfx, " = " & PHIst & "x" & Ase & "x" & Futa & " lbs = " & Format(Tsa, "############0.00") & " kips")
            Output.NewLine(doc, page, gfx, 2)
        End If

        Output.reg(doc, page, gfx, "Based on the most heavily loaded anchor:")
        Output.NewLine(doc, page, gfx, 1)
        If PlateCalculations.T_anchors < 0 Then
            Output.reg(doc, page, gfx, "1. Anchor No. " & PlateCalculations.T_max_ancid & " carries " & Format(-PlateCalculations.T_max_anc, "##########0.00") & " kips which is equal to " & Format(N_ * 100, "##0.00") & "% of the total tension load.")
        Else
            Output.reg(doc, page, gfx, "1. No applied tension. Assuming each anchor carries " & Format(N_ * 100, "##0.00") & "% of total tension load:")
        End If
        Output.NewLine(doc, page, gfx, 1)
        ' Group strength is the single-anchor strength divided by the top anchor's share:
        ' 22.5/0.25 gives 90 kips.
        Output.reg(doc, page, gfx, "Design strength of the whole group = " & Format(Tsa, "##########0.00") & "/" & Format(N_, "##0.00") & " = " & Format(Tsa / N_, "###########0.00") & " kips")
        Output.NewLine(doc, page, gfx, 2)
        Output.simp_reg(simpdoc, simppage, simp_gfx, "Based on the tension in the most heavily loaded anchor, design strength of the whole group = " & Format(Tsa / N_, "###########0.00") & " kips")
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14") And PlateCalculations.T_anchors_seis > 0.2 Then
            Output.reg(doc, page, gfx, "2. Strength utiliztion ratio [for preventing brittle failure of anchors, see [" & secD3343a & "]:")
            Output.NewLine(doc, page, gfx, 1)
            Output.shift_x(100)
            Output.reg(doc, page, gfx, " = Applied load / 1.2 times the nominal steel strength = " & Format(util_duct(1), "#####0.00"))
            Output.NewLine(doc, page, gfx, 2)
        End If
        ' Tsa is overwritten only after all output, so the printed lines above show the
        ' single-anchor value.
        Tsa = Tsa / N_
    End Sub


End Module
