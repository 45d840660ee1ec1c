' Computes the concrete pryout strength in shear separately for the X and Y directions, writing
' the full derivation into the caller's doc and a short summary into the module's simpdoc. Each
' pass multiplies every anchor's shear by a sign so that the governing direction is positive. The
' anchors left with positive shear then supply edge distances, a possibly reduced hef and a
' shear-weighted eccentricity. Projected areas are measured by marking 0.2 in. cells on a cleared
' grid: once with squares of half-width 1.5·hef and, when indexb is 4, again with squares of
' half-width ced. The area ratios and factors scale the basic strengths into Vcpx and Vcpy, and
' after both passes the sign flips are undone so anchAllAnchors ends with the shears it started
' with.
Imports System.Math
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Public Module Pry
    ''' <summary>
    ''' Pryout's own doc parameter hides this field, so inside Pryout every detailed-report call
    ''' writes to the document the caller passes in, not to this instance.
    ''' </summary>
    Dim doc As New PdfDocument
    ''' <summary>
    ''' simpdoc has no matching parameter, so every simp_ call in Pryout targets this one
    ''' module-level instance, which is created along with the module.
    ''' </summary>
    Dim simpdoc As New PdfDocument
    ''' <summary>
    ''' The steps run in a fixed order. First come the section header and the k and N_cp lines, then
    ''' kc, cac, tuncr and ced are set, and then two passes are made over the shear directions.
    ''' During a pass the V_x or V_y values of anchAllAnchors are flipped in place, and they are
    ''' restored only after the loop. Any code reading those shears between the flip and the restore
    ''' sees flipped values. Because there is no error handling, an exception partway through also
    ''' leaves them flipped.
    ''' </summary>
    Public Sub Pryout(ByRef doc As Object)
        ' Multipliers of 1 or -1 applied to every anchor's V_x or V_y. They start at 1, so when a
        ' direction is skipped the restore at the end multiplies by 1 and changes nothing.
        Dim SIGNX As Integer = 1
        Dim SIGNY As Integer = 1
        ' Running sums of the loaded anchors' x and y. They are declared outside the direction
        ' loop, so they keep the X-pass totals and must be zeroed before the Y pass reuses them.
        Dim dX As Single = 0
        Dim dY As Single = 0
        Dim PHIss As String
        Dim PHIns As String
        Dim Vux As Single
        Dim Vuy As Single
        Dim EY As Single
        ' Smallest of the four edge distances measured from the loaded anchors' bounding box. Each
        ' pass reads it from the sorted diams array, and it feeds the PSI6 and PSI9 factors.
        Dim MINED As Single
        Dim hef As Single
        Dim Avcpx As Single
        Dim Avcpy As Single
        Dim Avcbx As Single
        Dim Avcby As Single
        Dim VCGX1 As Single
        Dim VCGY1 As Single
        Dim VCOX As Single
        Dim VCOY As Single
        Dim PSI6VX As Single
        Dim PSI6VY As Single
        Dim PSI6VTX As Single
        Dim PSI6VTY As Single
        Dim VBX1 As Single
        Dim VBY1 As Single
        Dim VBTX As Single
        Dim VBTY As Single
        Dim VBX As Single
        Dim ANCVCOT As Single
        Dim ANXVCX As Single
        Dim ANXVCY As Single
        Dim ANXVCTX As Single
        Dim ANXVCTY As Single
        Dim PSI9VX As Single
        Dim PSI9VY As Single
        Dim PSI9VTX As Single
        Dim PSI9VTY As Single
        Dim LEFTED As Single
        Dim RIGHTED As Single
        Dim BOTEDGE As Single
        Dim TOPEDGE As Single
        Dim tCXLEFT As Single
        Dim tCXRIGHT As Single
        Dim tCYBOTTOM As Single
        Dim tCYTOP As Single
        Dim NGX As Integer     '  Number of points in searching grid (for avcpx calculation).
        Dim GD2(,,) As Integer   ' 0-non-failure surface point, 1-failure surface point
        Dim I As Integer   ' for searching grid
        Dim j As Integer   ' for searching grid
        Dim x As Single
        Dim Y As Single
        ' Five slots hold four edge distances. Slot 4 holds 0 before sorting, so after Array.Sort
        ' the 0 lands in slot 0 and slot 1 holds the smallest real distance, as long as all four
        ' are positive.
        Dim diams(0 To 4) As Single
        ' SX and SY are the anchor spacings. The larger one, divided by 3, is the lower bound on
        ' the reduced depth hef.
        Dim SMAX As Single = Max(SX, SY)
        ' This is the cell size of the area search grid in inches. gridStepY equals it, so cells are
        ' square, 0.04 sq in each. A smaller value is more accurate, but the work grows with the
        ' square of (extent / spacing).
        Dim gridStepX As Single = 0.2 ' In. Spacing of search grid
        Dim gridStepY As Single = gridStepX
        ' Declared outside the loop with the value 1. The Y pass reassigns it through the same
        ' branches as the X pass, and where no branch assigns, it keeps its earlier value.
        Dim PSI8V As Single = 1
        Dim CTRX As Single
        Dim CTRY As Single
        ' Vcpx and Vcpy are not locals. They carry the results out of this routine, so they are
        ' cleared before either pass can jump past its computation.
        Vcpx = 0
        Vcpy = 0
        PHIss = "Vcp"
        If N > 1 Then PHIss = "Vcpg"
        PHIns = "Ncp"
        If N > 1 Then PHIns = "Ncpg"

        ' The short report gets only the section title here. Its per-direction lines are added
        ' inside the loop.
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
        Output.simp_bold(simpdoc, simppage, simp_gfx, "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR,")
        If N = 1 Then
            Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cp")
        Else
            Output.simp_bold_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cpg")
        End If
        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)


        Output.NewLine(doc, page, gfx, 1)
        Output.CheckLine(doc, page, gfx, 4)
        Output.bold(doc, page, gfx, "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR,")

        If N = 1 Then
            Output.bold_regsubreg(doc, page, gfx, " ϕV", "cp")
        Else
            Output.bold_regsubreg(doc, page, gfx, " ϕV", "cpg")
        End If
        Output.NewLine(doc, page, gfx, 2)
        ' The 0.75 form is chosen only when code is neither ACI 318-11 nor ACI 318-14 and PHIseis
        ' is exactly 0.75. The same three-part test is repeated before every result line, so the
        ' formula heading and the printed numbers follow the same branch.
        If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
            If N = 1 Then
                Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                Output.regsubreg(doc, page, gfx, "= 0.75ϕk", "cp")
                Output.regsubreg(doc, page, gfx, "N", "cp")
                Output.NewLine(doc, page, gfx, 2)
            Else
                Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                Output.regsubreg(doc, page, gfx, "= 0.75ϕk", "cp")
                Output.regsubreg(doc, page, gfx, "N", "cpg")
                Output.NewLine(doc, page, gfx, 2)
            End If
        Else
            If N = 1 Then
                Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                Output.regsubreg(doc, page, gfx, "= ϕk", "cp")
                Output.regsubreg(doc, page, gfx, "N", "cp")
                Output.NewLine(doc, page, gfx, 2)
            Else
                Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                Output.regsubreg(doc, page, gfx, "= ϕk", "cp")
                Output.regsubreg(doc, page, gfx, "N", "cpg")
                Output.NewLine(doc, page, gfx, 2)
            End If
        End If

        ' k multiplies the basic strength in both Vcpx and Vcpy. It is 2 when H is at least 2.5
        ' and 1 otherwise; for example, H = 2.5 gives 2 and H = 2.4 gives 1.
        Dim k As Integer = 1
        If H >= 2.5 Then
            k = 2
            Output.regsubreg(doc, page, gfx, "h", "ef")
            Output.reg(doc, page, gfx, "≥ 2.5 in. ......")
            Output.regsubreg(doc, page, gfx, "k", "cp")
            Output.reg(doc, page, gfx, "= 2.0")
            Output.NewLine(doc, page, gfx, 1)
        Else
            Output.regsubreg(doc, page, gfx, "h", "ef")
            Output.reg(doc, page, gfx, "< 2.5 in. ......")
            Output.regsubreg(doc, page, gfx, "k", "cp")
            Output.reg(doc, page, gfx, "= 1.0")
            Output.NewLine(doc, page, gfx, 1)
        End If


        If N = 1 Then   ' =========================================================
            Output.regsubreg(doc, page, gfx, "N", "cp")
        Else
            Output.regsubreg(doc, page, gfx, "N", "cpg")
        End If

        ' Completes the N_cp or N_cpg definition. When indexb is 4, the text adds the lesser-of
        ' comparison with N_a or N_ag. When N is above 1 and D529 is "YES", the text states the
        ' breakout value as Tcb529/0.75 rather than deriving it, which mirrors the override
        ' applied to VBX1 and VBY1 further down.
        If N = 1 Then
            If indexb <> 4 Then
                Output.regsubreg(doc, page, gfx, "= N", "cb")
                Output.NewLine(doc, page, gfx, 2)
            Else
                Output.reg(doc, page, gfx, "= Lesser of")
                Output.regsubreg(doc, page, gfx, " N", "a")
                Output.regsubreg(doc, page, gfx, "and N", "cb")
                Output.NewLine(doc, page, gfx, 2)
            End If
        Else
            If indexb <> 4 Then
                Output.regsubreg(doc, page, gfx, "= N", "cbg")
                Output.NewLine(doc, page, gfx, 1)
                If D529 = "YES" Then
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "where")
                    Output.regsubreg(doc, page, gfx, " N", "cbg")
                    ' Example: Tcb529 = 6 prints 6.00/0.75 = 8.00 kips. This is the same quotient
                    ' that later replaces VBX1 or VBY1 when D529 is "YES".
                    Output.reg(doc, page, gfx, "= " + Format(Tcb529, "0.00") + "/0.75 = " + Format(Tcb529 / 0.75, "0.00") + " kips (since anchor reinforcement for tension is provided in accordance with " + secD529 + ").")
                    Output.NewLine(doc, page, gfx, 2)
                Else
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "where")
                    Output.regsubreg(doc, page, gfx, " N", "cbg")
                    Output.reg(doc, page, gfx, "is determined for anchors carrying shear in the direction of the applied shear force (see Anchor Forces table) assuming")
                    Output.regsubreg(doc, page, gfx, " e'", "N")
                    Output.regsubreg(doc, page, gfx, "= e'", "V")
                    Output.NewLine(doc, page, gfx, 2)
                End If
            Else
                Output.reg(doc, page, gfx, "= Lesser of")
                Output.regsubreg(doc, page, gfx, " N", "ag")
                Output.regsubreg(doc, page, gfx, "and N", "cbg")
                Output.NewLine(doc, page, gfx, 1)
                If D529 = "YES" Then
                    Output.CheckLine(doc, page, gfx, 3)
                    Output.reg(doc, page, gfx, "where")
                    Output.regsubreg(doc, page, gfx, " N", "cbg")
                    Output.reg(doc, page, gfx, "= " + Format(Tcb529, "0.00") + "/0.75 = " + Format(Tcb529 / 0.75, "0.00") + " kips (since anchor reinforcement for tension is provided in accordance with " + secD529 + ") and ")
                    Output.regsubreg(doc, page, gfx, " N", "ag")
                    Output.reg(doc, page, gfx, "is determined for anchors carrying shear in the direction of the applied shear force (see Anchor Forces table) assuming")
                    Output.regsubreg(doc, page, gfx, " e'", "N")
                    Output.regsubreg(doc, page, gfx, "= e'", "V")
                    Output.NewLine(doc, page, gfx, 2)
                Else
                    Output.CheckLine(doc, page, gfx, 2)
                    Output.reg(doc, page, gfx, "where")
                    Output.regsubreg(doc, page, gfx, " N", "ag")
                    Output.regsubreg(doc, page, gfx, "and N", "cbg")
                    Output.reg(doc, page, gfx, "are determined for anchors carrying shear in the direction of the applied shear force (see Anchor Forces table) assuming")
                    Output.regsubreg(doc, page, gfx, " e'", "N")
                    Output.regsubreg(doc, page, gfx, "= e'", "V")
                    Output.NewLine(doc, page, gfx, 2)
                End If
            End If
        End If

        ' Cast-in types take kc = 24. Other types use kcp when it is non-zero and 17 otherwise,
        ' and anything above 24 is capped at 24; for example, kcp = 30 gives 24 and kcp = 0 gives
        ' 17.
        If Form1.Combo1.Text = "Headed Stud" Or Form1.Combo1.Text = "Headed Bolt" Or Form1.Combo1.Text = "J or L Hook" Then
            kc = 24
        Else
            If kcp = 0 Then kc = 17
            If kcp <> 0 Then kc = kcp
            If kc > 24 Then kc = 24
        End If

        ' cac is set here only when indexb exceeds 3 and the type is one of the three
        ' post-installed kinds. It comes from cacp when that is non-zero, or else from a multiple
        ' of H: 2H for Adhesive, 2.5H for Undercut and 4H for Expansion. For example, H = 6 gives
        ' 12, 15 or 24. In every other case cac keeps its existing value for the PSI9 checks.
        If indexb > 3 Then
            If Form1.Combo1.Text = "Adhesive" Then
                If cacp = 0 Then cac = 2 * H
                If cacp <> 0 Then cac = cacp
            End If

            If Form1.Combo1.Text = "Undercut" Then
                If cacp = 0 Then cac = 2.5 * H
                If cacp <> 0 Then cac = cacp
            End If

            If Form1.Combo1.Text = "Expansion" Then
                If cacp = 0 Then cac = 4 * H
                If cacp <> 0 Then cac = cacp
            End If
        End If

        ' tuncr feeds ced and, when ComboBox2 reads "NO", it also feeds tao. For bondcat 1 and 2
        ' the fixed value is also kept in tuncrCode and is cut to 40% when SDCat is "C or higher";
        ' bondcat 3 takes tuncrp unchanged. For example, bondcat 2 with "C or higher" gives 1000 x
        ' 0.4 = 400. Any other bondcat leaves tuncr as it was.
        If Form1.Combo1.Text = "Adhesive" Then
            If bondcat = 1 Then
                tuncrCode = 650
                tuncr = tuncrCode
                If SDCat = "C or higher" Then tuncr = 0.4 * tuncr
            End If

            If bondcat = 2 Then
                tuncrCode = 1000
                tuncr = tuncrCode
                If SDCat = "C or higher" Then tuncr = 0.4 * tuncr
            End If

            If bondcat = 3 Then
                tuncr = tuncrp
            End If
        Else
            ' Non-adhesive types get tuncr = 0, which makes ced 0 on the next line and collapses
            ' the ced squares to nothing.
            tuncr = 0
        End If
        ' ced is the half-width of each anchor's square in the second area search, so ANCVCOT
        ' below is the full square (2·ced)². It scales with D and with the square root of
        ' tuncr/1100. For example, D = 0.5 and tuncr = 650 give 10 x 0.5 x 0.769 = 3.84, tuncr =
        ' 1100 gives 5.0, and tuncr = 0 gives 0.
        Dim ced As Single = 10 * D * Sqrt(tuncr / 1100)
'Begin VCP in X-Direction ====================================================================================================
        Dim DIRX As Integer = 1
        ' Both passes run the same body: DIRX 1 handles X and DIRX 2 handles Y, and nearly every
        ' block inside branches on DIRX. A direction with no applied shear jumps to jump012, which
        ' only advances DIRX.
        Do While DIRX <= 2      ' 1=X-Direction, 2=Y-Direction
            If DIRX = 1 Then
                Output.CheckLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Shear in X-Direction")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "------------------------------------------------")
                Output.NewLine(doc, page, gfx, 1)
                ' Skipping leaves Vcpx or Vcpy at 0 and leaves SIGNX or SIGNY at 1, so that
                ' direction's shears are never flipped and the final restore does not alter them.
                If ifshearx = False Then
                    Output.reg(doc, page, gfx, "No applied shear in X-direction; concrete pryout strength calculation of anchor in shear for X-direction is skipped.")
                    Output.NewLine(doc, page, gfx, 2)

                    Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in X-direction; concrete pryout strength calculation of anchor in shear for X-direction is skipped.")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    GoTo jump012
                Else
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength for shear in X-Direction:")
                End If
            End If

            If DIRX = 2 Then
                Output.CheckLine(doc, page, gfx, 2)
                Output.reg(doc, page, gfx, "Shear in Y-Direction")
                Output.NewLine(doc, page, gfx, 1)
                Output.reg(doc, page, gfx, "------------------------------------------------")
                Output.NewLine(doc, page, gfx, 1)
                If ifsheary = False Then
                    Output.reg(doc, page, gfx, "No applied shear in Y-direction; concrete pryout strength calculation of anchor in shear for Y-direction is skipped.")
                    Output.NewLine(doc, page, gfx, 2)

                    Output.simp_reg(simpdoc, simppage, simp_gfx, "No applied shear in Y-direction; concrete pryout strength calculation of anchor in shear for Y-direction is skipped.")
                    Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    GoTo jump012
                Else
                    Output.simp_reg(simpdoc, simppage, simp_gfx, "Design strength for shear in Y-Direction:")
                End If
            End If

            ' A Dim with an initializer runs again on each pass, so these totals, counters and
            ' extremes start fresh for each direction, unlike dX and dY.
            Dim tvux As Single = 0
            Dim tvuxn As Single = 0
            Dim tvuy As Single = 0
            Dim tvuyn As Single = 0
            ' Positive and negative shears are summed separately, and the larger magnitude becomes
            ' Vux or Vuy. For example, V_x values of 3, -1 and 2 give 5 and -1, so Vux = 5. Index
            ' 0 of anchAllAnchors is never read; anchors run from 1 to Count - 1. These sums are
            ' taken before this pass's own sign flip.
            For ka As Integer = 1 To anchAllAnchors.Count - 1
                If anchAllAnchors(ka).V_x >= 0 Then tvux = tvux + anchAllAnchors(ka).V_x
                If anchAllAnchors(ka).V_x < 0 Then tvuxn = tvuxn + anchAllAnchors(ka).V_x
                If anchAllAnchors(ka).V_y >= 0 Then tvuy = tvuy + anchAllAnchors(ka).V_y
                If anchAllAnchors(ka).V_y < 0 Then tvuyn = tvuyn + anchAllAnchors(ka).V_y
            Next
            If DIRX = 1 Then
                Vux = Max(tvux, Abs(tvuxn))
            Else
                Vuy = Max(tvuy, Abs(tvuyn))
            End If


            Dim NX As Integer = 0
            Dim M As Integer = 0
            ' These sentinels of ±1000 are replaced by the first loaded anchor. A coordinate
            ' beyond ±1000 in the wrong direction would never register.
            Dim retrcx As Single = -1000
            Dim retrcy As Single = -1000
            Dim retlcx As Single = 1000
            Dim retlcy As Single = 1000
            If DIRX = 1 Then
                ' SIGNX follows the sign of Vuxtot, with 0 counting as positive. Multiplying every
                ' V_x by it makes shear in the governing direction positive, so the V_x > 0 tests
                ' that follow select the anchors carrying it. For example, Vuxtot = -4 gives SIGNX
                ' = -1, and an anchor with V_x = -2 becomes 2 and is counted.
                If Vuxtot >= 0 Then
                    SIGNX = 1
                Else
                    SIGNX = -1
                End If
                For ka As Integer = 1 To anchAllAnchors.Count - 1
                    anchAllAnchors(ka).V_x = SIGNX * anchAllAnchors(ka).V_x
                    ' Only anchors left with strictly positive shear count toward NX, the centroid
                    ' sums and the bounding box. An anchor with V_x of exactly 0 is left out of
                    ' all three.
                    If anchAllAnchors(ka).V_x > 0 Then
                        NX = NX + 1
                        dX = dX + anchAllAnchors(ka).x
                        dY = dY + anchAllAnchors(ka).y
                        If anchAllAnchors(ka).x >= retrcx Then retrcx = anchAllAnchors(ka).x
                        If anchAllAnchors(ka).y >= retrcy Then retrcy = anchAllAnchors(ka).y
                        If anchAllAnchors(ka).x < retlcx Then retlcx = anchAllAnchors(ka).x
                        If anchAllAnchors(ka).y < retlcy Then retlcy = anchAllAnchors(ka).y
                    End If
                Next

                ' Each entry is half of PLY or PLX, plus the PLC offset toward one side, minus or
                ' plus the bounding-box extreme on that side. For example, PLY = 10, PLCTOP = 4
                ' and retrcy = 3 give 5 + 4 - 3 = 6.
                diams(0) = PLY / 2 + PLCTOP - retrcy
                diams(1) = PLY / 2 + PLCBOTTOM + retlcy
                diams(2) = PLX / 2 + PLCRIGHT - retrcx
                diams(3) = PLX / 2 + PLCLEFT + retlcx
                Array.Sort(diams)
                ' After the sort, diams(1) is the smallest of the four because the 0 in slot 4
                ' moved to slot 0. diams(3) and diams(4) are the two largest, and the hef rule
                ' below tries them in turn.
                MINED = diams(1)
                ' Reduces the effective depth when the concrete is narrow. If the largest edge
                ' distance /1.5 is below H, that value is used, but not less than SMAX/3. If not,
                ' the second largest distance /1.5 is tried the same way. Otherwise H is used.
                ' Example: H = 8, distances 6, 9, 10, 20 and SMAX = 6: 20/1.5 = 13.3 is not below
                ' 8, but 10/1.5 = 6.67 is, so hef = Max(6.67, 2) = 6.67.
                If diams(4) / 1.5 < H Then
                    hef = Max(diams(4) / 1.5, SMAX / 3)
                Else
                    If diams(3) / 1.5 < H Then
                        hef = Max(diams(3) / 1.5, SMAX / 3)
                    Else
                        hef = H
                    End If
                End If
                ' These lines build the window searched for the projected area. It runs from the
                ' first anchor minus 1.5·hef to the last anchor plus 1.5·hef, with each reach
                ' clipped to CXLEFT, CXRIGHT, CYBOTTOM or CYTOP. anchAllAnchors(1) supplies the
                ' low corner in both x and y and the last anchor the high corner, so the list is
                ' expected to run from lowest to highest coordinates. Cells outside the window are
                ' never tested, which is how a nearby edge cuts the area. For example, a lone
                ' anchor with hef = 4 and CXLEFT = 2 counts 8 x 12 = 96 sq in. instead of 144.
                LEFTED = anchAllAnchors(1).x - Min(1.5 * hef, CXLEFT) ' Extent of anchor-bank to the left of extreme left anchor
                RIGHTED = anchAllAnchors(anchAllAnchors.Count - 1).x + Min(1.5 * hef, CXRIGHT)
                BOTEDGE = anchAllAnchors(1).y - Min(1.5 * hef, CYBOTTOM)
                TOPEDGE = anchAllAnchors(anchAllAnchors.Count - 1).y + Min(1.5 * hef, CYTOP)
                ' The same kind of window with ced in place of 1.5·hef. It is used only by the
                ' second area search, which runs when indexb is 4. With ced = 0 it shrinks to the
                ' span of the anchors.
                tCXLEFT = anchAllAnchors(1).x - Min(ced, CXLEFT)
                tCXRIGHT = anchAllAnchors(anchAllAnchors.Count - 1).x + Min(ced, CXRIGHT)
                tCYBOTTOM = anchAllAnchors(1).y - Min(ced, CYBOTTOM)
                tCYTOP = anchAllAnchors(anchAllAnchors.Count - 1).y + Min(ced, CYTOP)
 '* Grid points for assuming elements of concrete at failure surface (top surface) to compute Avc will be located a distance of gridStepX apart
                NGX = Max(RIGHTED - LEFTED, TOPEDGE - BOTEDGE) / gridStepX + 1   'Prepare a grid of points below the failure surface of the concrete
                ' ReDim without Preserve clears every mark, so each area search starts from an
                ' empty grid.
                ReDim GD2(NGX, NGX, 1)
                Avcpx = 0
                For ka As Integer = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(ka).V_x > 0 Then  ' Searching for Avc
                        I = 1
                        j = 1 ' Starting point at 1,1, meaning flat starting point on failure surface on top surface of X,Y area of concrete pryout strength.
                        ' The end bound stops half a step short of RIGHTED so that the Single loop
                        ' counter, which accumulates rounding, neither drops the last cell nor
                        ' adds one past the edge. Each cell is tested at its centre, x +
                        ' gridStepX/2.
                        For x = LEFTED To RIGHTED - gridStepX / 2 Step gridStepX
                            For Y = BOTEDGE To TOPEDGE - gridStepY / 2 Step gridStepY
                                ' GD2 marks each cell once it has been counted. Where the squares
                                ' of neighbouring anchors overlap, the cells are not counted
                                ' twice, so Avcpx is the area of the union. Example: one anchor
                                ' with hef = 4 and no edge nearby gives a 12 x 12 square, which
                                ' is 3600 cells of 0.04, that is 144 sq in. That equals VCOX = 9 x
                                ' 16, so the area ratio is 1.
                                If GD2(I - 1, j - 1, 0) <> 1 Then
                                    ' The test is half-open: a centre must lie above the low side
                                    ' and at or below the high side. A centre lying exactly on a
                                    ' square's side therefore falls into only one of two adjacent
                                    ' squares. For example, an anchor at x = 0 with hef = 4
                                    ' accepts centres in (-6, 6].
                                    If x + gridStepX / 2 <= anchAllAnchors(ka).x + 1.5 * hef And x + gridStepX / 2 > anchAllAnchors(ka).x - 1.5 * hef Then
                                        If Y + gridStepY / 2 <= anchAllAnchors(ka).y + 1.5 * hef And Y + gridStepY / 2 > anchAllAnchors(ka).y - 1.5 * hef Then
                                            Avcpx = Avcpx + gridStepX * gridStepY
                                            GD2(I - 1, j - 1, 0) = 1
                                        End If
                                    End If
                                End If
                                j = j + 1
                            Next
                            j = 1
                            I = I + 1
                        Next
                    End If
                Next

                ' The second search runs only when indexb is 4. It marks squares of half-width ced
                ' over the ced window to give Avcbx. ReDim clears GD2 again so that marks from the
                ' 1.5·hef search do not block these cells.
                If indexb = 4 Then
                    NGX = Max(tCXRIGHT - tCXLEFT, tCYTOP - tCYBOTTOM) / gridStepX + 1   'Prepare a grid of points below the failure surface of the concrete
                    ReDim GD2(NGX, NGX, 1)
                    Avcbx = 0
                    For ka As Integer = 1 To anchAllAnchors.Count - 1
                        If anchAllAnchors(ka).V_x > 0 Then  ' Searching for Avc
                            I = 1
                            j = 1 ' Starting point at 1,1, meaning flat starting point on failure surface on top surface of X,Y area of concrete pryout strength.
                            For x = tCXLEFT To tCXRIGHT - gridStepX / 2 Step gridStepX
                                For Y = tCYBOTTOM To tCYTOP - gridStepY / 2 Step gridStepY
                                    If GD2(I - 1, j - 1, 0) <> 1 Then
                                        ' The count is in whole 0.2 cells, so it can fall short of
                                        ' the exact square. For example, a lone anchor with ced =
                                        ' 3.84 and no edge within ced gets 38 cells each way: 7.6
                                        ' x 7.6 = 57.76 sq in. against the 58.98 of 4·ced².
                                        If x + gridStepX / 2 <= anchAllAnchors(ka).x + ced And x + gridStepX / 2 > anchAllAnchors(ka).x - ced Then
                                            If Y + gridStepY / 2 <= anchAllAnchors(ka).y + ced And Y + gridStepY / 2 > anchAllAnchors(ka).y - ced Then
                                                Avcbx = Avcbx + gridStepX * gridStepY
                                                GD2(I - 1, j - 1, 0) = 1
                                            End If
                                        End If
                                    End If
                                    j = j + 1
                                Next
                                j = 1
                                I = I + 1
                            Next
                        End If
                    Next
                End If

                ' CTRX is dY divided by NX, the mean y of the loaded anchors, and it is the
                ' reference EX is measured from. With NX = 0 the Single division yields NaN or
                ' infinity rather than raising an error.
                CTRX = dY / NX
            End If
'Approximate Vcp in Y-Direction ====================================================================
            If DIRX = 2 Then
                ' Zeroed here because the X pass left its totals in these two variables.
                dX = 0
                dY = 0
                ' SIGNY follows the sign of Vuytot in the same way SIGNX follows Vuxtot, so loaded
                ' Y anchors end up with V_y > 0.
                If Vuytot >= 0 Then
                    SIGNY = 1
                Else
                    SIGNY = -1
                End If
                For ka As Integer = 1 To anchAllAnchors.Count - 1
                    anchAllAnchors(ka).V_y = SIGNY * anchAllAnchors(ka).V_y
                    If anchAllAnchors(ka).V_y > 0 Then
                        M = M + 1
                        dX = dX + anchAllAnchors(ka).x
                        dY = dY + anchAllAnchors(ka).y
                        If anchAllAnchors(ka).x >= retrcx Then retrcx = anchAllAnchors(ka).x
                        If anchAllAnchors(ka).y >= retrcy Then retrcy = anchAllAnchors(ka).y
                        If anchAllAnchors(ka).x < retlcx Then retlcx = anchAllAnchors(ka).x
                        If anchAllAnchors(ka).y < retlcy Then retlcy = anchAllAnchors(ka).y
                    End If
                Next

                ' Reset because the X pass's sort left its largest distance in slot 4. Without
                ' this reset there would be no zero sentinel, and diams(1) would no longer hold
                ' the smallest distance.
                diams(4) = 0
                diams(0) = PLY / 2 + PLCTOP - retrcy
                diams(1) = PLY / 2 + PLCBOTTOM + retlcy
                diams(2) = PLX / 2 + PLCRIGHT - retrcx
                diams(3) = PLX / 2 + PLCLEFT + retlcx
                Array.Sort(diams)
                MINED = diams(1)
                ' The same hef rule as the X pass, applied to this pass's bounding box.
                If diams(4) / 1.5 < H Then
                    hef = Max(diams(4) / 1.5, SMAX / 3)
                Else
                    If diams(3) / 1.5 < H Then
                        hef = Max(diams(3) / 1.5, SMAX / 3)
                    Else
                        hef = H
                    End If
                End If
                ' These windows are rebuilt from this pass's hef, since hef may differ from the X
                ' pass.
                LEFTED = anchAllAnchors(1).x - Min(1.5 * hef, CXLEFT) ' Extent of anchor-bank to the left of extreme left anchor
                RIGHTED = anchAllAnchors(anchAllAnchors.Count - 1).x + Min(1.5 * hef, CXRIGHT)
                BOTEDGE = anchAllAnchors(1).y - Min(1.5 * hef, CYBOTTOM)
                TOPEDGE = anchAllAnchors(anchAllAnchors.Count - 1).y + Min(1.5 * hef, CYTOP)
                tCXLEFT = anchAllAnchors(1).x - Min(ced, CXLEFT)
                tCXRIGHT = anchAllAnchors(anchAllAnchors.Count - 1).x + Min(ced, CXRIGHT)
                tCYBOTTOM = anchAllAnchors(1).y - Min(ced, CYBOTTOM)
                tCYTOP = anchAllAnchors(anchAllAnchors.Count - 1).y + Min(ced, CYTOP)

                ' The grid is sized and cleared again for the Y search. The marks from the X pass
                ' would otherwise block cells here.
                NGX = Max(RIGHTED - LEFTED, TOPEDGE - BOTEDGE) / gridStepX + 1   'Prepare a grid of points below the failure surface of the concrete
                ReDim GD2(NGX, NGX, 1)
                Avcpy = 0
                For ka As Integer = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(ka).V_y > 0 Then  ' Searching for Avc
                        I = 1
                        j = 1 ' Starting point at 1,1, meaning flat starting point on failure surface on top surface of X,Y area of concrete pryout strength.
                        For x = LEFTED To RIGHTED - gridStepX / 2 Step gridStepX
                            For Y = BOTEDGE To TOPEDGE - gridStepY / 2 Step gridStepY
                                If GD2(I - 1, j - 1, 0) <> 1 Then
                                    If x + gridStepX / 2 <= anchAllAnchors(ka).x + 1.5 * hef And x + gridStepX / 2 > anchAllAnchors(ka).x - 1.5 * hef Then
                                        If Y + gridStepY / 2 <= anchAllAnchors(ka).y + 1.5 * hef And Y + gridStepY / 2 > anchAllAnchors(ka).y - 1.5 * hef Then
                                            Avcpy = Avcpy + gridStepX * gridStepY
                                            GD2(I - 1, j - 1, 0) = 1
                                        End If
                                    End If
                                End If
                                j = j + 1
                            Next
                            j = 1
                            I = I + 1
                        Next
                    End If
                Next

                ' The Y counterpart of the second search, producing Avcby. It also runs only when
                ' indexb is 4.
                If indexb = 4 Then
                    NGX = Max(tCXRIGHT - tCXLEFT, tCYTOP - tCYBOTTOM) / gridStepX + 1   'Prepare a grid of points below the failure surface of the concrete
                    ReDim GD2(NGX, NGX, 1)
                    Avcby = 0
                    For ka As Integer = 1 To anchAllAnchors.Count - 1
                        If anchAllAnchors(ka).V_y > 0 Then  ' Searching for Avc
                            I = 1
                            j = 1 ' Starting point at 1,1, meaning flat starting point on failure surface on top surface of X,Y area of concrete pryout strength.
                            For x = tCXLEFT To tCXRIGHT - gridStepX / 2 Step gridStepX
                                For Y = tCYBOTTOM To tCYTOP - gridStepY / 2 Step gridStepY
                                    If GD2(I - 1, j - 1, 0) <> 1 Then
                                        If x + gridStepX / 2 <= anchAllAnchors(ka).x + ced And x + gridStepX / 2 > anchAllAnchors(ka).x - ced Then
                                            If Y + gridStepY / 2 <= anchAllAnchors(ka).y + ced And Y + gridStepY / 2 > anchAllAnchors(ka).y - ced Then
                                                Avcby = Avcby + gridStepX * gridStepY
                                                GD2(I - 1, j - 1, 0) = 1
                                            End If
                                        End If
                                    End If
                                    j = j + 1
                                Next
                                j = 1
                                I = I + 1
                            Next
                        End If
                    Next
                End If
                ' CTRY is the mean x of the loaded anchors, and it is the reference EY is measured
                ' from.
                CTRY = dX / M
            End If
'End Approximate Vcp in Y-Direction ====================================================================

'Compute weighted egcentricity of shear forces
            Dim EX As Single = 0
            ' Computes the shear-weighted offset of the loaded anchors from their mean: in y from
            ' CTRX for the X pass, and in x from CTRY for the Y pass, where the result goes to EY.
            ' For example, V_x = 2 at y = 3 and V_x = 1 at y = -3 with Vux = 3 give CTRX = 0 and
            ' EX = (6 - 3)/3 = 1. A single loaded anchor sits on its own mean, giving 0.
            If DIRX = 1 Then
                For ka As Integer = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(ka).V_x > 0 Then
                        EX = EX + anchAllAnchors(ka).V_x * (anchAllAnchors(ka).y - CTRX)
                    End If
                Next
                EX = EX / Vux
            Else
                For ka As Integer = 1 To anchAllAnchors.Count - 1
                    If anchAllAnchors(ka).V_y > 0 Then
                        EX = EX + anchAllAnchors(ka).V_y * (anchAllAnchors(ka).x - CTRY)
                    End If
                Next
                EY = EX / Vuy
            End If


            If DIRX = 1 Then
                ' The /1000 turns pounds into kips. The 1.67 exponent applies only to headed studs
                ' and bolts with hef from 11 to 25. Example of the 1.5 form: kc = 24, lamba = 1,
                ' Fc = 4000, hef = 6 gives 24 x 63.25 x 14.70 / 1000 = 22.31 kips.
                If (Form1.Combo1.Text = "Headed Stud" Or Form1.Combo1.Text = "Headed Bolt") And (hef >= 11 And hef <= 25) Then
                    VCGX1 = 16 * lamba * Fc ^ 0.5 * hef ^ 1.67 / 1000
                Else
                    VCGX1 = kc * lamba * Fc ^ 0.5 * hef ^ 1.5 / 1000
                End If
            Else
                ' The same strength rule as the X pass, evaluated with this pass's hef.
                If (Form1.Combo1.Text = "Headed Stud" Or Form1.Combo1.Text = "Headed Bolt") And (hef >= 11 And hef <= 25) Then
                    VCGY1 = 16 * lamba * Fc ^ 0.5 * hef ^ 1.67 / 1000
                Else
                    VCGY1 = kc * lamba * Fc ^ 0.5 * hef ^ 1.5 / 1000
                End If
            End If


            ' This is the full square area of side 3·hef. Example: hef = 6 gives 324 sq in.
            If DIRX = 1 Then VCOX = 9 * hef ^ 2
            If DIRX = 2 Then VCOY = 9 * hef ^ 2
            ' tao starts from tcr and is replaced by tuncr when ComboBox2 reads "NO". It is used
            ' only in VBX.
            tao = tcr
            If Form1.ComboBox2.Text = "NO" Then tao = tuncr

            ' For example, lambabond = 1, tao = 1000, D = 0.5 and H = 6 give 3.14159 x 0.5 x 6 =
            ' 9.42 kips. The same VBX serves both directions.
            VBX = lambabond * tao * 3.14159 * D * H / 1000

            ' if tension concrete breakout exists
            ANCVCOT = 4 * ced ^ 2 ' For single anchor in tension, there is a modified ANCVCOT.

            ' All eight factors are reset to 1 on each pass. Any factor not recomputed in a pass,
            ' such as the T variants when indexb is not 4, therefore enters its product as 1.
            ANXVCX = 1
            ANXVCY = 1
            ANXVCTX = 1
            ANXVCTY = 1
            PSI9VX = 1
            PSI9VY = 1
            PSI9VTX = 1
            PSI9VTY = 1

'Anxvcx and Anxvcy are based on assumed rectangles in shear base area close to 3hef from edges (rotationally).
            If DIRX = 1 Then
                ' Example: EX = 1.5 and hef = 6 give 1/(1 + 3/18) = 0.857. The Min keeps the
                ' factor at or below 1.
                ANXVCX = Min(1 / (1 + 2 * Abs(EX) / (3 * hef)), 1)
                If indexb = 4 Then   ' if breakout exists then group unity applies
                    ' For example, EX = 1.5 and ced = 3 give 1/(1 + 0.5) = 0.667.
                    ANXVCTX = Min(1 / (1 + Abs(EX) / ced), 1)
                End If
            Else
                ' The Y form uses EY with the same formula and the same cap at 1.
                ANXVCY = Min(1 / (1 + 2 * Abs(EY) / (3 * hef)), 1)
                If indexb = 4 Then   ' if breakout exists then group unity applies
                    ANXVCTY = Min(1 / (1 + Abs(EY) / ced), 1)
                End If
            End If

'Find Psi6v for uncracked and edge reinforcement
            If DIRX = 1 Then
                ' Example: MINED = 6 and hef = 6 give 0.7 + 0.3 x 0.667 = 0.90. At 1.5·hef or
                ' more, the factor is 1.
                PSI6VX = Min(0.7 + 0.3 * (MINED / (1.5 * hef)), 1)  'This is correct since Psi6 is either Psi6v or Psi6vx
                If indexb = 4 Then   ' if breakout exists then group uncracked concrete and edge reinforcement unity applies
                    ' For example, MINED = 3 and ced = 5 give 0.7 + 0.3 x 0.6 = 0.88. A MINED at
                    ' or beyond ced gives 1.
                    PSI6VTX = Min(0.7 + 0.3 * (MINED / ced), 1)  ' This is correct since this relates to single anchor (for tension concrete breakout)
                End If
            Else
                PSI6VY = Min(0.7 + 0.3 * (MINED / (1.5 * hef)), 1)
                If indexb = 4 Then   ' if breakout exists then group uncracked concrete and edge reinforcement unity applies
                    PSI6VTY = Min(0.7 + 0.3 * (MINED / ced), 1) 'This is correct since this relates to single anchor (for tension concrete breakout)
                End If
            End If

            ' When ComboBox2 reads "NO", cast-in types get 1.25. Other types get 1.4 when kcp is
            ' 0, or CHIcnp when kcp is set, PostCr is "Yes" and CHIcnp is non-zero. If none of
            ' these applies, PSI8V keeps its prior value. Any other ComboBox2 value gives 1.
            If Form1.ComboBox2.Text = "NO" Then
                If Form1.Combo1.Text = "Headed Stud" Or Form1.Combo1.Text = "Headed Bolt" Or Form1.Combo1.Text = "J or L Hook" Then
                    PSI8V = 1.25
                Else
                    If kcp = 0 Then PSI8V = 1.4
                    If kcp <> 0 And PostCr = "Yes" Then
                        If CHIcnp <> 0 Then PSI8V = CHIcnp
                    End If
                End If
            Else
                PSI8V = 1
            End If

            ' PSI9 is below 1 only for post-installed anchors with ComboBox2 "NO" and Combo5
            ' "Option 1". Example: cac = 12, MINED = 6, hef = 6 give Max(6, 9)/12 = 0.75. The T
            ' variants stay 1 from the reset above unless indexb is 4.
            If Form1.Combo1.Text = "Adhesive" Or Form1.Combo1.Text = "Undercut" Or Form1.Combo1.Text = "Expansion" Then
                If Form1.ComboBox2.Text = "NO" And Form1.Combo5.Text = "Option 1" Then
                    If DIRX = 1 Then
                        If MINED >= cac Then
                            PSI9VX = 1
                            PSI9VTX = 1
                        End If
                        If MINED < cac Then
                            ' The Max keeps the numerator at least 1.5·hef. For example, cac = 24
                            ' and hef = 6 with MINED = 3 still give 9/24 = 0.375.
                            PSI9VX = Max(MINED, 1.5 * hef) / cac
                            If indexb = 4 Then PSI9VTX = Max(MINED, ced) / cac
                        End If
                    Else
                        If MINED >= cac Then
                            PSI9VY = 1
                            PSI9VTY = 1
                        End If
                        If MINED < cac Then
                            PSI9VY = Max(MINED, 1.5 * hef) / cac
                            If indexb = 4 Then PSI9VTY = Max(MINED, ced) / cac
                        End If
                    End If
                End If
            Else
                ' For cast-in types PSI9VX and PSI9VY are set to 1 directly, while PSI9VTX and
                ' PSI9VTY keep the 1 from the reset.
                PSI9VX = 1
                PSI9VY = 1
            End If

'PRINT RESULTS
            If DIRX = 1 Then
                ' The area ratio times the factors times VCGX1. For example, Avcpx = VCOX, PSI6VX
                ' = 0.9, ANXVCX = 1, PSI8V = 1.25, PSI9VX = 1 and VCGX1 = 22.31 give 0.9 x 1.25 x
                ' 22.31 = 25.10 kips.
                VBX1 = Avcpx / VCOX * PSI6VX * ANXVCX * PSI8V * PSI9VX * VCGX1

                If indexb = 4 Then
                    ' For example, Avcbx = 57.76, ANCVCOT = 58.98, factors of 1 and VBX = 9.42
                    ' give 0.979 x 9.42 = 9.23 kips.
                    VBTX = Avcbx / ANCVCOT * PSI6VTX * ANXVCTX * PSI9VTX * VBX
                End If
            End If

            If DIRX = 2 Then
                ' The same product for Y with the Y areas and factors. PSI8V is shared by both
                ' directions.
                VBY1 = Avcpy / VCOY * PSI6VY * ANXVCY * PSI8V * PSI9VY * VCGY1

                If indexb = 4 Then
                    VBTY = Avcby / ANCVCOT * PSI6VTY * ANXVCTY * PSI9VTY * VBX
                End If
            End If


            If DIRX = 1 Then         ' bending direction is parallel to Y-axis, direction of VUX
                ' When indexb is not 4, Vcpx comes from VBX1 alone. With D529 "YES", VBX1 is first
                ' replaced by Tcb529/0.75, so the grid result is set aside, and only D529 "NO"
                ' prints the area breakdown.
                If indexb <> 4 Then     ' breakout vcg is separately computed do next only if X relates to uncracked concrete (not concrete tension fracture)
                    If D529 = "YES" Then VBX1 = Tcb529 / 0.75
                    ' For example, PHIseis = 1, PHIcvp = 0.7, k = 2 and VBX1 = 25.10 give 1.4 x
                    ' 25.10 = 35.14 kips.
                    Vcpx = PHIseis * PHIcvp * k * VBX1
                    If D529 = "NO" Then     ' No anchors reinforcement for tension in accordance with AC 529, requiremenst in section D.3.3.6
                        If N > 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ec,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        Output.shift_x(115)
                        ' The printed chain shows ANXVCX only when N is above 1, yet VBX1 always
                        ' includes it. When a single anchor carries the shear, EX is 0 and the
                        ' factor is 1.
                        Output.reg(doc, page, gfx, "= (" + Format(Avcpx, "############0.00") + "/" + Format(VCOX, "############0.00") + ")x")
                        If N > 1 Then Output.reg(doc, page, gfx, Format(ANXVCX, "0.00") + "x")
                        Output.reg(doc, page, gfx, Format(PSI6VX, "0.00") + "x" + Format(PSI8V, "0.00") + "x" + Format(PSI9VX, "0.00") + "x" + Format(VCGX1, "############0.00"))
                        Output.NewLine(doc, page, gfx, 1)
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= " + Format(VBX1, "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                        If N > 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cpg")
                            Output.regsubreg(doc, page, gfx, "= N", "cbg")
                            Output.reg(doc, page, gfx, "= " + Format(VBX1, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cp")
                            Output.regsubreg(doc, page, gfx, "= N", "cb")
                            Output.reg(doc, page, gfx, "= " + Format(VBX1, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If
                    End If

                    ' The literal 0.75 printed here agrees with Vcpx because this branch requires
                    ' PHIseis = 0.75, and PHIseis is already a factor inside Vcpx.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= 0.75x" & PHIcvp & "x" & k & "x" & Format(VBX1, "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= " & PHIcvp & "x" & k & "x" & Format(VBX1, "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If
                    ' The short report receives only the final strength line, chosen by the same
                    ' seismic test as the detailed one.
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpx, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpx, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If

                End If

                ' Tension concrete breakout exists if adhesive anchors (bondcat = 1 or 2 fully develop Tcan)
                If indexb = 4 Then
                    ' group anchor unity for shear pryout
                    If D529 = "YES" Then VBX1 = Tcb529 / 0.75
                    ' For example, VBX1 = 25.10, VBTX = 9.23, PHIseis = 1, PHIcvp = 0.7 and k = 2
                    ' give 1.4 x 9.23 = 12.92 kips. A D529 "YES" override of VBX1 happens before
                    ' the Min.
                    Vcpx = PHIseis * PHIcvp * k * Min(VBX1, VBTX)  ' 506.2.2.a requires to choose the smaller of shear pryout strength of anchor for uncracked concrete,
                    'versus shear pryout strength of anchor for uncracked concrete
                    'Based on my development for case4 of Bgk = Min(Bgk1, Bgk2), so (VBx1, VBTx)
                    If N > 1 Then
                        ' The printout runs in order: first N_a or N_ag with the ced-based ratio,
                        ' then the breakout chain unless D529 is "YES", then the lesser of the two
                        ' values.
                        Output.regsubreg(doc, page, gfx, "N", "ag")
                        Output.shift_x(115)
                        Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Output.symbsubreg(doc, page, gfx, ") Y", "ec,Na")
                        Output.symbsubreg(doc, page, gfx, "Y", "ed,Na")
                        Output.symbsubreg(doc, page, gfx, "Y", "cp,Na")
                        Output.regsubreg(doc, page, gfx, "N", "ba")
                        Output.NewLine(doc, page, gfx, 1)
                    End If
                    If N = 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "a")
                        Output.shift_x(115)
                        Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Output.symbsubreg(doc, page, gfx, ") Y", "ed,Na")
                        Output.symbsubreg(doc, page, gfx, "Y", "cp,Na")
                        Output.regsubreg(doc, page, gfx, "N", "ba")
                        Output.NewLine(doc, page, gfx, 1)
                    End If

                    Output.shift_x(115)
                    ' ANXVCTX appears in the printed chain only when N is above 1, though VBTX
                    ' always includes it.
                    Output.reg(doc, page, gfx, "= (" + Format(Avcbx, "############0.00") + "/" + Format(ANCVCOT, "############0.00") + ")x")
                    If N > 1 Then Output.reg(doc, page, gfx, Format(ANXVCTX, "0.00") + "x")
                    Output.reg(doc, page, gfx, Format(PSI6VTX, "0.00") + "x" + Format(PSI9VTX, "0.00") + "x" + Format(VBX, "############0.00"))
                    Output.NewLine(doc, page, gfx, 1)
                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= " + Format(VBTX, "############0.00") + " kips")
                    Output.NewLine(doc, page, gfx, 2)

                    If D529 = "NO" Then
                        If N > 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "ec,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= (" + Format(Avcpx, "############0.00") + "/" + Format(VCOX, "############0.00") + ")x")
                        If N > 1 Then Output.reg(doc, page, gfx, Format(ANXVCX, "0.00") + "x")
                        Output.reg(doc, page, gfx, Format(PSI6VX, "0.00") + "x" + Format(PSI8V, "0.00") + "x" + Format(PSI9VX, "0.00") + "x" + Format(VCGX1, "############0.00"))
                        Output.NewLine(doc, page, gfx, 1)
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= " + Format(VBX1, "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If

                    If N > 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "cpg")
                        Output.reg(doc, page, gfx, "= min{")
                        Output.regsubreg(doc, page, gfx, "N", "ag")
                        Output.regsubreg(doc, page, gfx, ", N", "cbg")
                        ' The Min is recomputed from the same VBX1 and VBTX, so the printed value
                        ' matches the one inside Vcpx.
                        Output.reg(doc, page, gfx, "} = " + Format(Min(VBX1, VBTX), "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If
                    If N = 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "cp")
                        Output.reg(doc, page, gfx, "= min{")
                        Output.regsubreg(doc, page, gfx, "N", "a")
                        Output.regsubreg(doc, page, gfx, ", N", "cb")
                        Output.reg(doc, page, gfx, "} = " + Format(Min(VBX1, VBTX), "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If

                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= 0.75x" & PHIcvp & "x" & k & "x" & Format(Min(VBX1, VBTX), "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= " & PHIcvp & "x" & k & "x" & Format(Min(VBX1, VBTX), "############0.00") & " = " & Format(Vcpx, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If


                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpx, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpx, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If

                End If   ' Tension concrete breakout exists if adhesive anchors (bondcat = 1 or 2 fully develop Tcan)
            End If   ' bending direction is parallel to Y-axis, direction of VUX

            ' Mirrors the X block, using VBY1, VBTY, Avcpy, Avcby and the Y factors. Any change to
            ' the X block's arithmetic or wording has a counterpart here.
            If DIRX = 2 Then         ' bending direction is parallel to X-axis, direction of VUy
                If indexb <> 4 Then     ' breakout vcg is separately computed do next only if X relates to uncracked concrete (not concrete tension fracture)
                    If D529 = "YES" Then VBY1 = Tcb529 / 0.75
                    Vcpy = PHIseis * PHIcvp * k * VBY1
                    If D529 = "NO" Then     ' No anchors reinforcement for tension in accordance with AC 529, requiremenst in section D.3.3.6
                        If N > 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ec,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= (" + Format(Avcpy, "############0.00") + "/" + Format(VCOY, "############0.00") + ")x")
                        If N > 1 Then Output.reg(doc, page, gfx, Format(ANXVCY, "0.00") + "x")
                        Output.reg(doc, page, gfx, Format(PSI6VY, "0.00") + "x" + Format(PSI8V, "0.00") + "x" + Format(PSI9VY, "0.00") + "x" + Format(VCGY1, "############0.00"))
                        Output.NewLine(doc, page, gfx, 1)
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= " + Format(VBY1, "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                        If N > 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cpg")
                            Output.regsubreg(doc, page, gfx, "= N", "cbg")
                            Output.reg(doc, page, gfx, "= " + Format(VBY1, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cp")
                            Output.regsubreg(doc, page, gfx, "= N", "cb")
                            Output.reg(doc, page, gfx, "= " + Format(VBY1, "############0.00") + " kips")
                            Output.NewLine(doc, page, gfx, 2)
                        End If
                    End If
                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= 0.75x" & PHIcvp & "x" & k & "x" & Format(VBY1, "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= " & PHIcvp & "x" & k & "x" & Format(VBY1, "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If

                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpy, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpy, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If

                End If
                ' Tension concrete breakout exists if adhesive anchors (bondcat = 1 or 2 fully develop Tcan)
                If indexb = 4 Then
                    ' group anchor unity for shear pryout
                    If D529 = "YES" Then VBY1 = Tcb529 / 0.75
                    ' Vcpy takes the lesser of VBY1 and VBTY, the same rule used for Vcpx.
                    Vcpy = PHIseis * PHIcvp * k * Min(VBY1, VBTY)  ' 506.2.2.a requires to choose the smaller of shear pryout strength of anchor for uncracked concrete,
                    'versus shear pryout strength of anchor for uncracked concrete
                    'Based on my development for case4 of Bgk = Min(Bgk1, Bgk2), so (VBx1, VBTx)
                    If N > 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "ag")
                        Output.shift_x(115)
                        Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Output.symbsubreg(doc, page, gfx, ") Y", "ed,Na")
                        Output.symbsubreg(doc, page, gfx, "Y", "ec,Na")
                        Output.symbsubreg(doc, page, gfx, "Y", "cp,Na")
                        Output.regsubreg(doc, page, gfx, "N", "ba")
                        Output.NewLine(doc, page, gfx, 1)
                    End If
                    If N = 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "a")
                        Output.shift_x(115)
                        Output.regsubreg(doc, page, gfx, "= (A", "Na")
                        Output.regsubreg(doc, page, gfx, "/ A", "Nao")
                        Output.symbsubreg(doc, page, gfx, ") Y", "ed,Na")
                        Output.symbsubreg(doc, page, gfx, "Y", "cp,Na")
                        Output.regsubreg(doc, page, gfx, "N", "ba")
                        Output.NewLine(doc, page, gfx, 1)
                    End If

                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= (" + Format(Avcby, "############0.00") + "/" + Format(ANCVCOT, "############0.00") + ")x")
                    If N > 1 Then Output.reg(doc, page, gfx, Format(ANXVCTY, "0.00") + "x")
                    Output.reg(doc, page, gfx, Format(PSI6VTY, "0.00") + "x" + Format(PSI9VTY, "0.00") + "x" + Format(VBX, "############0.00"))
                    Output.NewLine(doc, page, gfx, 1)
                    Output.shift_x(115)
                    Output.reg(doc, page, gfx, "= " + Format(VBTY, "############0.00") + " kips")
                    Output.NewLine(doc, page, gfx, 2)

                    If D529 = "NO" Then
                        If N > 1 Then
                            Output.regsubreg(doc, page, gfx, "N", "cbg")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= (A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ec,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕN", "cb")
                            Output.shift_x(115)
                            Output.regsubreg(doc, page, gfx, "= ϕ(A", "Nc")
                            Output.regsubreg(doc, page, gfx, "/ A", "Nco")
                            Output.symbsubreg(doc, page, gfx, ") Y", "ed,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "c,N")
                            Output.symbsubreg(doc, page, gfx, "Y", "cp,N")
                            Output.regsubreg(doc, page, gfx, "N", "b")
                            Output.NewLine(doc, page, gfx, 1)
                        End If
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= (" + Format(Avcpy, "############0.00") + "/" + Format(VCOY, "############0.00") + ")x")
                        If N > 1 Then Output.reg(doc, page, gfx, Format(ANXVCY, "0.00") + "x")
                        Output.reg(doc, page, gfx, Format(PSI6VY, "0.00") + "x" + Format(PSI8V, "0.00") + "x" + Format(PSI9VY, "0.00") + "x" + Format(VCGY1, "############0.00"))
                        Output.NewLine(doc, page, gfx, 1)
                        Output.shift_x(115)
                        Output.reg(doc, page, gfx, "= " + Format(VBY1, "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If

                    If N > 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "cpg")
                        Output.reg(doc, page, gfx, "= min{")
                        Output.regsubreg(doc, page, gfx, "N", "ag")
                        Output.regsubreg(doc, page, gfx, ", N", "cbg")
                        Output.reg(doc, page, gfx, "} = " + Format(Min(VBY1, VBTY), "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If
                    If N = 1 Then
                        Output.regsubreg(doc, page, gfx, "N", "cp")
                        Output.reg(doc, page, gfx, "= min{")
                        Output.regsubreg(doc, page, gfx, "N", "a")
                        Output.regsubreg(doc, page, gfx, ", N", "cb")
                        Output.reg(doc, page, gfx, "} = " + Format(Min(VBY1, VBTY), "############0.00") + " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If

                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "0.75ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= 0.75x" & PHIcvp & "x" & k & "x" & Format(Min(VBY1, VBTY), "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    Else
                        If N = 1 Then
                            Output.regsubreg(doc, page, gfx, "ϕV", "cp")
                        Else
                            Output.regsubreg(doc, page, gfx, "ϕV", "cpg")
                        End If
                        Output.reg(doc, page, gfx, "= " & PHIcvp & "x" & k & "x" & Format(Min(VBY1, VBTY), "############0.00") & " = " & Format(Vcpy, "############0.00") & " kips")
                        Output.NewLine(doc, page, gfx, 2)
                    End If


                    If code <> "ACI 318-11" And code <> "ACI 318-14" And PHIseis = 0.75 Then
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " 0.75ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpy, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    Else
                        If N = 1 Then
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cp")
                        Else
                            Output.simp_regsubreg(simpdoc, simppage, simp_gfx, " ϕV", "cpg")
                        End If
                        Output.simp_reg(simpdoc, simppage, simp_gfx, "= " + Format(Vcpy, "############0.00") + " kips")
                        Output.simp_NewLine(simpdoc, simppage, simp_gfx, 1)
                    End If

                End If   ' Tension concrete breakout exists if adhesive anchors (bondcat = 1 or 2 fully develop Tcan)
            End If   ' bending direction is parallel to X-axis, direction of VUy
' Both the normal path and the skip GoTo arrive here, so DIRX always advances and the loop ends
' after exactly two passes.
jump012:
            DIRX = DIRX + 1
        Loop
 'End VCP in Y-Direction ====================================================================================================

        For ka As Integer = 1 To anchAllAnchors.Count - 1
            ' Multiplying by SIGNX and SIGNY a second time undoes the flips because each is 1 or
            ' -1. For example, a V_x of -2 that was flipped to 2 with SIGNX = -1 returns to -2.
            anchAllAnchors(ka).V_x = SIGNX * anchAllAnchors(ka).V_x
            anchAllAnchors(ka).V_y = SIGNY * anchAllAnchors(ka).V_y
        Next
    End Sub


End Module
