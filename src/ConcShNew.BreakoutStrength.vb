' Computes three group shear capacities for an anchor layout: one for load perpendicular to the
' edge (VcbgF1) and one for each of two parallel cases (VcbgF21, VcbgF22), stored in module-level
' variables with Vcbmin set to the smallest. Each case follows the same path: possibly reduce the
' edge distance, size the projected breakout rectangle, compute the single-anchor basic strength,
' then scale it by the area ratio and modification factors. The inputs come from arguments, from
' module globals (Hc, H, D, Fc, lamba, code, indexb and others) and from two Form1 combo boxes.
' Intermediate sizes and factors are copied into globals, presumably for reporting.
Imports System.Math

Partial Module ConcShNew

    Sub ConcSh11(ByVal V_applied As Single, ByVal gfactor As Single, ByVal gfactor21 As Single, ByVal gfactor22 As Single, ByVal eccn As Single, ByVal CA11 As Single, ByVal CA21 As Single, ByVal CA22 As Single, ByVal S2 As Single, ByVal NLine2 As Single, ByVal P1CA11 As Single, ByVal P1CA21 As Single, ByVal P1CA22 As Single, ByVal S11 As Single, ByVal NLine11 As Single, ByVal P2CA11 As Single, ByVal P2CA21 As Single, ByVal P2CA22 As Single, ByVal S12 As Single, ByVal NLine12 As Single)

        ' The label becomes "Vcbg" when more than one anchor (N > 1) is present.
        CHARVcb = "Vcb"
        If N > 1 Then CHARVcb = "Vcbg"
        ' Reset so that the final line always takes the minimum of the three results.
        Vcbmin = 0
        Dim ca1, ca222 As Single
        ca1 = CA11 : ca222 = Math.Min(CA21, CA22)
        Dim L_rec, W_rec, A_rec, I_rec, CheckBearingRed As Single
        Dim CHIed_g, CHIh_Vcbg As Single

        Dim ca1_red_factor As Integer = 0
        If CA21 < 1.5 * ca1 Then ca1_red_factor += 1
        If CA22 < 1.5 * ca1 Then ca1_red_factor += 1
        If Hc < 1.5 * ca1 Then ca1_red_factor += 1

        red_ca1_per = False
        Dim ca1_per As Single = ca1
        ' Example: with CA21=8, CA22=12, Hc=9 and S2=6, the reduced value is max(5.33, 8, 6, 2) =
        ' 8.
        If ca1_red_factor > 2 Then ca1_per = Max(Max(CA21 / 1.5, CA22 / 1.5), Max((Hc / 1.5), (S2 / 3))) : red_ca1_per = True

        L_rec = ca1_per
        ' Breakout width spans the anchor rows plus each side distance capped at 1.5·ca1. With
        ' S2=6, NLine2=2 and ca1_per=8, this gives 6+8+12 = 26.
        W_rec = S2 * (NLine2 - 1) + Min(CA21, 1.5 * ca1_per) + Min(CA22, 1.5 * ca1_per)
        Dim W_rec_red As Single
        W_rec_red = Min(Hc, (1.5 * ca1_per))

        CAper = ca1_per : Wper = W_rec : Hper = W_rec_red
        A_rec = W_rec * W_rec_red
        ' The full single-anchor projected area, (1.5·ca1)·(3·ca1).
        I_rec = 4.5 * ca1_per ^ 2
        ' Caps the group area at the sum of per-row projections. In the example the cap is
        ' 12·(24+8+12) = 528, so A_rec = 26·9 = 234 is kept.
        If NLine2 > 1 And A_rec > 1.5 * ca1_per * (1.5 * ca1_per * ((NLine2 - 2) * 2 + 2) + Min(CA21, 1.5 * ca1_per) + Min(CA22, 1.5 * ca1_per)) Then A_rec = 1.5 * ca1_per * (1.5 * ca1_per * ((NLine2 - 2) * 2 + 2) + Min(CA21, 1.5 * ca1_per) + Min(CA22, 1.5 * ca1_per))

        ' indexb 6 is the expansion anchor; with a separate distance sleeve (PostTr "Yes") le is 2da.
        If indexb < 6 Or PostTr = "No" Then Le = Min(H, 8 * D)
        If indexb = 6 And PostTr = "Yes" Then Le = 2 * D

        ' The coefficient 8 replaces 7 only for indexb below 4 that are welded with D623 "YES" and
        ' a spacing of at least 2.5. The /1000 scales the result.
        If indexb < 4 And welded = "YES" And D623 = "YES" And S2 >= 2.5 Then
            Vcb1per = 8 * ((Le / D) ^ 0.2) * (D ^ 0.5) * lamba * (Fc ^ 0.5) * ((ca1_per) ^ 1.5) / 1000
            Vcb2per = 9 * lamba * (Fc ^ 0.5) * ((ca1_per) ^ 1.5) / 1000
            ' ACI 318-11 and -14 take the lesser of the two basic strengths. Other codes use the
            ' first one only.
            If code = "ACI 318-11" Or code = "ACI 318-14" Then
                Vcbper = Min(Vcb1per, Vcb2per)
            Else
                Vcbper = Vcb1per
            End If
        Else
            Vcb1per = 7 * ((Le / D) ^ 0.2) * (D ^ 0.5) * lamba * (Fc ^ 0.5) * ((ca1_per) ^ 1.5) / 1000
            Vcb2per = 9 * lamba * (Fc ^ 0.5) * ((ca1_per) ^ 1.5) / 1000
            If code = "ACI 318-11" Or code = "ACI 318-14" Then
                Vcbper = Min(Vcb1per, Vcb2per)
            Else
                Vcbper = Vcb1per
            End If
        End If


        CheckBearingRed = 1
        If N > 1 Then
            ' Eccentricity factor, e.g. eccn=4 and ca1_per=8 give 1/(1+8/24) = 0.75. The unclamped
            ' value is stored.
            CheckBearingRed = 1 / (1 + 2 * Abs(eccn) / (3 * ca1_per))
            CHIecVper = CheckBearingRed
            If CheckBearingRed > 1 Then CheckBearingRed = 1
        End If
        ' Side-edge factor, e.g. ca222=8 against 1.5·ca1_per=12 gives 0.7+0.3·8/12 = 0.9.
        If ca222 < 1.5 * ca1_per Then CHIed_g = 0.7 + 0.3 * (ca222 / (1.5 * ca1_per))
        If ca222 >= 1.5 * ca1_per Then CHIed_g = 1
        CHIedVboth = CHIed_g
        Dim CHIc_g As Single
        ' Any combo text other than the listed values leaves CHIc_g at 0, which zeroes every
        ' capacity. The parallel loop reuses this value, so it must be set before the loop.
        If Form1.ComboBox2.Text = "NO" Then CHIc_g = 1.4
        If Form1.ComboBox2.Text = "YES" Then
            If Form1.Combo5.Text = "Option 1" Then CHIc_g = 1.0
            If Form1.Combo5.Text = "Option 2" Then CHIc_g = 1.2
            If Form1.Combo5.Text = "Option 3" Then CHIc_g = 1.4
        End If

        CHICVboth = CHIc_g

        If code = "ACI 318-05" Then
            CHIh_Vcbg = 1
        Else
            ' Thin-member factor, e.g. Hc=9 with 1.5·ca1=12 gives √(12/9) ≈ 1.155. ACI 318-05
            ' always uses 1.
            If Hc < 1.5 * ca1_per Then CHIh_Vcbg = (1.5 * ca1_per / Hc) ^ 0.5
            If Hc >= 1.5 * ca1_per Then CHIh_Vcbg = 1
        End If
        CHIhVper = CHIh_Vcbg
        If CHIh_Vcbg < 1 Then CHIh_Vcbg = 1

        If code = "ACI 318-11" Or code = "ACI 318-14" Then
            ' Divides by gfactor and applies PHIcv. Codes other than 318-11 and 318-14 also apply
            ' PHIseis.
            VcbgF1 = 1 / gfactor * PHIcv * Vcbper * (A_rec / I_rec) * CHIed_g * CheckBearingRed * CHIc_g * CHIh_Vcbg
        Else
            VcbgF1 = 1 / gfactor * PHIcv * PHIseis * Vcbper * (A_rec / I_rec) * CHIed_g * CheckBearingRed * CHIc_g * CHIh_Vcbg
        End If

        ' Pass 1 uses the P1 edge distances, spacing S11 and gfactor21. Pass 2 uses the P2 values
        ' and gfactor22. A_rec, I_rec and W_rec are overwritten on each pass.
        For J = 1 To 2

            Dim pca11, pca21, pca22, minS As Single
            Dim NLine1 As Integer

            If J = 1 Then
                pca11 = P1CA11
                pca21 = P1CA21
                pca22 = P1CA22
                minS = S11
                NLine1 = NLine11
            Else
                pca11 = P2CA11
                pca21 = P2CA21
                pca22 = P2CA22
                minS = S12
                NLine1 = NLine12
            End If

            Dim ca1_red_factor1 As Integer = 0
            If pca21 < 1.5 * pca11 Then ca1_red_factor1 += 1
            If pca22 < 1.5 * pca11 Then ca1_red_factor1 += 1
            If Hc < 1.5 * pca11 Then ca1_red_factor1 += 1

            If J = 1 Then red_ca1_par1 = False Else red_ca1_par2 = False
            Dim ca1_par1 As Single = pca11
            If ca1_red_factor1 > 2 Then ca1_par1 = Max(Max(pca21 / 1.5, pca22 / 1.5), Max((Hc / 1.5), (minS) / 3)) : If J = 1 Then red_ca1_par1 = True Else red_ca1_par2 = True

            W_rec = minS * (NLine1 - 1) + Min(pca21, 1.5 * ca1_par1) + Min(pca22, 1.5 * ca1_par1)
            W_rec_red = Min(Hc, (1.5 * ca1_par1))
            If J = 1 Then
                CApar1 = ca1_par1 : Wpar1 = W_rec : Hpar1 = W_rec_red
            Else
                CApar2 = ca1_par1 : Wpar2 = W_rec : Hpar2 = W_rec_red
            End If

            A_rec = W_rec * W_rec_red
            I_rec = 4.5 * ca1_par1 ^ 2

            ' The same per-row area cap as in the perpendicular case, using the pass's own edges.
            If NLine1 > 1 And A_rec > 1.5 * ca1_par1 * (1.5 * ca1_par1 * ((NLine1 - 2) * 2 + 2) + Min(pca21, 1.5 * ca1_par1) + Min(pca22, 1.5 * ca1_par1)) Then A_rec = 1.5 * ca1_par1 * (1.5 * ca1_par1 * ((NLine1 - 2) * 2 + 2) + Min(pca21, 1.5 * ca1_par1) + Min(pca22, 1.5 * ca1_par1))

            If indexb < 6 Or PostTr = "No" Then Le = Min(H, 8 * D)
            If indexb = 6 And PostTr = "Yes" Then Le = 2 * D

            If indexb < 4 And welded = "YES" And D623 = "YES" And minS >= 2.5 Then
                Vcb1par = 8 * ((Le / D) ^ 0.2) * (D ^ 0.5) * lamba * (Fc ^ 0.5) * ((ca1_par1) ^ 1.5) / 1000
                Vcb2par = 9 * lamba * (Fc ^ 0.5) * ((ca1_par1) ^ 1.5) / 1000
                If code = "ACI 318-11" Or code = "ACI 318-14" Then
                    Vcbpar = Min(Vcb1par, Vcb2par)
                Else
                    Vcbpar = Vcb1par
                End If
                If J = 1 Then Vcbpar1 = Vcbpar
                If J = 2 Then Vcbpar2 = Vcbpar
            Else
                Vcb1par = 7 * ((Le / D) ^ 0.2) * (D ^ 0.5) * lamba * (Fc ^ 0.5) * ((ca1_par1) ^ 1.5) / 1000
                Vcb2par = 9 * lamba * (Fc ^ 0.5) * ((ca1_par1) ^ 1.5) / 1000
                If code = "ACI 318-11" Or code = "ACI 318-14" Then
                    Vcbpar = Min(Vcb1par, Vcb2par)
                Else
                    Vcbpar = Vcb1par
                End If
                If J = 1 Then Vcbpar1 = Vcbpar
                If J = 2 Then Vcbpar2 = Vcbpar
            End If

            ' The parallel cases apply no eccentricity reduction and omit the side-edge factor
            ' CHIed_g.
            CheckBearingRed = 1

            If code = "ACI 318-05" Then
                CHIh_Vcbg = 1
            Else
                If Hc < 1.5 * ca1_par1 Then CHIh_Vcbg = (1.5 * ca1_par1 / Hc) ^ 0.5
                If Hc >= 1.5 * ca1_par1 Then CHIh_Vcbg = 1
            End If
            If J = 1 Then CHIhVpar1 = CHIh_Vcbg
            If J = 2 Then CHIhVpar2 = CHIh_Vcbg
            If CHIh_Vcbg < 1 Then CHIh_Vcbg = 1

            If code = "ACI 318-11" Or code = "ACI 318-14" Then
                ' The leading 2 doubles the parallel capacity relative to the perpendicular
                ' formula.
                If J = 1 Then VcbgF21 = 2 * (1 / gfactor21) * PHIcv * Vcbpar * (A_rec / I_rec) * CheckBearingRed * CHIc_g * CHIh_Vcbg
                If J = 2 Then VcbgF22 = 2 * (1 / gfactor22) * PHIcv * Vcbpar * (A_rec / I_rec) * CheckBearingRed * CHIc_g * CHIh_Vcbg
            Else
                If J = 1 Then VcbgF21 = 2 * (1 / gfactor21) * PHIcv * PHIseis * Vcbpar * (A_rec / I_rec) * CheckBearingRed * CHIc_g * CHIh_Vcbg
                If J = 2 Then VcbgF22 = 2 * (1 / gfactor22) * PHIcv * PHIseis * Vcbpar * (A_rec / I_rec) * CheckBearingRed * CHIc_g * CHIh_Vcbg
            End If

        Next

        ' This runs after both loop passes, so it compares all three finished capacities.
        If Vcbmin = 0 Then Vcbmin = Min(VcbgF1, Min(VcbgF21, VcbgF22))
    End Sub
End Module
