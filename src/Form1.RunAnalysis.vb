' Runs one anchor-group analysis when the Run menu item is clicked: it sets the PDF page geometry,
' opens a detailed and a simple PdfSharp document, reads and validates the input boxes into shared
' form fields, and derives capped material values, lightweight factors, bond stresses and strength
' reduction factors. It then runs the solver and writes the report, first an input summary and
' then the tension, shear, strength and ductility routines, which read the fields set earlier, so
' the order of the assignments matters. A failed validation shows a message and exits, and nothing
' is written to disk. Both documents are saved only at the end of a full pass. Runtime errors
' before saving jump to label 30, and save errors jump to label 31.
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler for the Run command. Most values assigned here are form-level fields rather than
    ''' locals, so they persist between runs and are read by the report and calculation routines
    ''' called later. The layout positions and page counters are therefore reset at the top of each
    ''' run.
    ''' </summary>
    Private Sub RunToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles RunToolStripMenuItem1.Click
        ' q is set to 1 only at the error label and tested at label 22; as a local Integer it
        ' starts at 0 on each call.
        Dim q As Integer
        Dim fcInput As Object
        Dim futaInput As Object
        ' Page geometry is in PDF points, 72 per inch, on an 8.5 by 11 in. page. Worked values:
        ' allowed height = 792 - 129.6 - 54 = 608.4 pt, allowed width = 612 - 72 - 54 = 486 pt,
        ' and the first text line starts at 129.6 + 4.464 = 134.064 pt from the top. The simple
        ' report starts from the same point.
        inch = 72
        dispLeftMarg = inch
        dispRightMarg = 0.75 * inch
        dispTopMarg = 1.8 * inch
        dispBotMarg = 0.75 * inch
        dispallowedH = 11 * inch - dispTopMarg - dispBotMarg
        dispallowedL = 8.5 * inch - dispLeftMarg - dispRightMarg
        dispYLOC = dispTopMarg + 0.062 * inch
        dispXLOC = dispLeftMarg + 0.062 * inch
        simp_dispYLOC = dispTopMarg + 0.062 * inch
        simp_dispXLOC = dispLeftMarg + 0.062 * inch
        ' The body box sits 0.062 in. (4.464 pt) outside the text margins on every side, e.g.
        ' bodytop = 129.6 - 4.464 = 125.136 pt and bodybot = 792 - 54 + 4.464 = 742.464 pt.
        bodyleft = dispLeftMarg - 0.062 * inch
        bodyright = 8.5 * inch - dispRightMarg + 0.062 * inch
        bodytop = dispTopMarg - 0.062 * inch
        bodybot = 11 * inch - dispBotMarg + 0.062 * inch
        ' The header band is four header gaps tall and ends 0.05 in. above the body: headerbot =
        ' 125.136 - 3.6 = 121.536 pt and headertop = 121.536 - 4 × 15.84 = 58.176 pt. Its right
        ' edge stops four gaps plus 0.05 in. short of the body's right edge.
        headergap = 0.22 * inch
        headerleft = bodyleft
        headerright = bodyright - 4 * headergap - 0.05 * inch
        headerbot = bodytop - 0.05 * inch
        headertop = headerbot - 4 * headergap
        sq_offset = 0.07 * inch
        ' Page counters for both reports restart here because they are fields and would otherwise
        ' carry over from an earlier run in the same session.
        disppagenumber = 0
        simp_disppagenumber = 0
        forprintcounter = 0
        simp_forprintcounter = 0
        prntpagenumber = 1
        simp_prntpagenumber = 1
        ' Two reports are built side by side, a detailed one and a simple one, each with its own
        ' document, page and graphics fields. A first page is added to each before any validation,
        ' but neither is saved unless the run reaches the save step at the end.
        filename = "Quick Anchor Detailed Output.pdf"
        Dim myDocument As New PdfDocument()
        Call Output.Addpage(myDocument, page, gfx)
        simpfilename = "Quick Anchor Simple Output.pdf"
        Dim simpDocument As New PdfDocument()
        Call Output.simpAddpage(simpDocument, simppage, simp_gfx)
        ' Licence gate: a nonzero NoLock triggers CheckForKL, and if NoLock is still 1 afterwards
        ' it is cleared and the run stops with an error box before any input is read.
        If NoLock <> 0 Then
            Call Module3.CheckForKL()
            If NoLock = 1 Then
                NoLock = 0
                MsgBox("License not found. Please restart the program.", 16, "License Error")
                Exit Sub
            End If
        End If
        ' From here until the save step, any runtime error jumps to label 30, which closes the
        ' wait form, shows a generic input message and exits. Val returns 0 for text that does not
        ' start with a number, so blank or non-numeric boxes mostly reach the range checks below
        ' as zero rather than raising an error.
        On Error GoTo 30
        If Combo1.Text = "Adhesive" Then
            ' Adhesive anchors are accepted only with the 318-11 or 318-14 editions; any other
            ' edition stops the run here.
            If code <> "ACI 318-11" And code <> "ACI 318-14" Then
                MessageBox.Show("The currently selected code does not address adhesive anchors. Please select ACI 318-11/14 from Preferences", "Code Incompatibility!!")
                Exit Sub
            End If
        End If

        'FILL INPUT

        N = Val(Text1.Text)
        D = Val(Text2.Text)
        Ase = Val(Text3.Text)
        H = Val(Text4.Text)
        Hc = Val(Text5.Text)
        fcInput = Val(Text6.Text)
        futaInput = Val(Text7.Text)
        ' Futa becomes the smallest of the entered strength, 1.9 × Fy (only when Fy is positive)
        ' and 125000 psi. Example: entering 120000 psi with Fy = 36000 psi gives 1.9 × 36000 =
        ' 68400 psi; with Fy = 0 and 150000 psi entered, only the 125000 cap applies. futaInput
        ' keeps the raw value so the report can show which cap acted.
        Futa = futaInput
        Fy = Val(Text17.Text)
        If Fy > 0 And futaInput > 1.9 * Fy Then Futa = 1.9 * Fy
        If Futa > 125000 Then Futa = 125000

        NROW = Val(Text8.Text)
        NCOL = Val(Text9.Text)

        SX = Val(Text10.Text)
        SY = Val(Text11.Text)
        CXLEFT = Val(Text12.Text)
        CXRIGHT = Val(Text13.Text)
        CYTOP = Val(Text14.Text)
        CYBOTTOM = Val(Text15.Text)

        ' epsc0 and epscu are concrete strain values; within this method they are only echoed in
        ' the concrete properties block.
        epsc0 = Val(TextBox39.Text)
        epscu = Val(TextBox311.Text)

        ' arrtype selects the anchor-count rule used in validation: Grid requires NROW × NCOL
        ' anchors, and Perimeter compares N with the result of PerimeterAnchorCount.
        arrtype = ComboBox51.Text

        ' With the box unchecked, the plate is derived from the anchor layout: it spans the anchor
        ' group plus 1 in., and each plate edge distance is the concrete edge distance less 0.5
        ' in. Example: NCOL = 2, SX = 6 and CXLEFT = CXRIGHT = 4 give PLX = 7 and PLCLEFT =
        ' PLCRIGHT = 3.5. Both overall widths are then 4 + 6 + 4 = 3.5 + 7 + 3.5 = 14 in., so the
        ' X-direction consistency check below passes.
        If CheckBox151.Checked = True Then 'User input given
            PLX = Val(TextBox151.Text)
            PLY = Val(TextBox152.Text)
            PLCLEFT = Val(TextBox153.Text)
            PLCRIGHT = Val(TextBox154.Text)
            PLCTOP = Val(TextBox155.Text)
            PLCBOTTOM = Val(TextBox156.Text)
        Else
            PLX = (NCOL - 1) * SX + 1
            PLY = (NROW - 1) * SY + 1
            PLCLEFT = CXLEFT - 0.5
            PLCRIGHT = CXRIGHT - 0.5
            PLCTOP = CYTOP - 0.5
            PLCBOTTOM = CYBOTTOM - 0.5
        End If

        ' Loading-point eccentricities are measured from the centre of the anchor group; they are
        ' later bounded by half the plate length less 0.5 in.
        PRECCX = Val(TextBox161.Text)
        PRECCY = Val(TextBox162.Text)

        ' All three load flags start True and are cleared below only when the matching loads are
        ' absent. They decide which calculation groups run and which skip notices are printed.
        iftension = True
        ifshearx = True
        ifsheary = True

        Nutot = Val(TextBox1013.Text)
        ' Seismic portions are entered as percentages: Nutot = 10 kips with 30 entered gives
        ' Nuratio = 0.3 and Nuseism = 3 kips. The same pattern is used for both moments, both
        ' shears and torsion.
        Nuratio = Val(TextBox1012.Text) / 100
        Nuseism = Nutot * Nuratio
        ' Sustained values are read for every anchor type, but the report prints them only for
        ' adhesive anchors.
        Nusust = Val(TextBox1018.Text)

        Muxtot = Val(TextBox1015.Text)
        Muxratio = Val(TextBox1014.Text) / 100
        Muxseism = Muxtot * Muxratio
        Muxsust = Val(TextBox1019.Text)

        Muytot = Val(TextBox1017.Text)
        Muyratio = Val(TextBox1016.Text) / 100
        Muyseism = Muytot * Muyratio
        Muysust = Val(TextBox1020.Text)

        ' Tension is treated as absent when the axial load is zero or compressive and both moments
        ' are zero. Any nonzero moment keeps the tension routines on, even with a compressive
        ' axial load.
        If Nutot <= 0 And Muxtot = 0 And Muytot = 0 Then iftension = False

        Vuxtot = Val(TextBox1022.Text)
        Vuxratio = Val(TextBox1021.Text) / 100
        Vuxseism = Vuxtot * Vuxratio

        Vuytot = Val(TextBox1024.Text)
        Vuyratio = Val(TextBox1023.Text) / 100
        Vuyseism = Vuytot * Vuyratio

        Tutot = Val(TextBox1026.Text)
        Turatio = Val(TextBox1025.Text) / 100
        Tuseism = Tutot * Turatio

        ' Shear in X counts as present when Vuxtot is nonzero, or when torsion is nonzero and
        ' there is more than one row. Torsion with a single row, or no torsion at all, leaves X
        ' shear off when Vuxtot is zero. The Y rule is the same, with columns in place of rows.
        If Vuxtot = 0 And (NROW = 1 Or Tutot = 0) Then ifshearx = False

        If Vuytot = 0 And (NCOL = 1 Or Tutot = 0) Then ifsheary = False

        ' Maximum loads from the attachment are only echoed in the miscellaneous block of this
        ' method.
        Nuatt = Val(TextBox117.Text)
        Vuxatt = Val(TextBox118.Text)
        Vuyatt = Val(TextBox119.Text)

        ' omega is printed later through Math.Max, so values below 1 show as 1.
        omega = Val(TextBox1110.Text)

        ' indexb encodes the anchor type. Types 1 to 3 are the headed and hooked types, and 4 to 6
        ' are the types the report lists under post-installed parameters. Later branches test it
        ' by range: <= 3 selects the 10000 psi concrete cap and the first phi set, and > 3 selects
        ' the 8000 psi cap and the category-based phi values. An unrecognised combo text leaves
        ' indexb at its previous value.
        Select Case Combo1.Text
            Case "Headed Stud"
                indexb = 1
            Case "Headed Bolt"
                indexb = 2
            Case "J or L Hook"
                indexb = 3
            Case "Adhesive"
                indexb = 4
            Case "Undercut"
                indexb = 5
            Case "Expansion"
                indexb = 6
        End Select
        PostCr = If(CheckBox131.Checked, "Yes", "No")
        PostTr = If(CheckBox132.Checked, "Yes", "No")

        ' Text16 holds a different quantity depending on type: the head bearing area for types 1
        ' and 2, the hook bearing length for type 3, and nothing read for types 4 to 6.
        If indexb < 3 Then Abrg = Val(Text16.Text)
        If indexb = 3 Then Eh = Val(Text16.Text)

        'PRECHECK INPUT
        If N <= 0 Then
            MsgBox("Improper number of anchors!")
            Exit Sub
        End If

        ' Each failed check shows a message and exits before the wait form opens or any report
        ' text is written. The checks run in order, so only the first problem found is reported.
        If NROW <= 0 Then
            MsgBox("Improper number of rows specified!")
            Exit Sub
        End If

        If NCOL <= 0 Then
            MsgBox("Improper number of columns specified!")
            Exit Sub
        End If

        ' Grid example: 2 rows × 3 columns needs N = 6; any other N stops the run.
        If arrtype = "Grid" And NROW * NCOL <> N Then
            MsgBox("Wrong number of row/column specified!")
            Exit Sub
        End If

        If arrtype = "Perimeter" And PerimeterAnchorCount(NROW, NCOL) <> N Then
            MsgBox("Wrong number of row/column specified!")
            Exit Sub
        End If

        ' Spacing is checked only when there is more than one column or row, so a single line of
        ' anchors may leave the spacing at zero.
        If NCOL > 1 And SX <= 0 Then
            MsgBox("Improper column spacing!")
            Exit Sub
        End If

        If NROW > 1 And SY <= 0 Then
            MsgBox("Improper row spacing!")
            Exit Sub
        End If

        ' Concrete edge distances must be at least 1 in.; plate edge distances may be zero but not
        ' negative. The derived plate subtracts 0.5 in., so a concrete edge distance of exactly 1
        ' in. still gives a valid 0.5 in. plate edge.
        If CXLEFT < 1 Or CXRIGHT < 1 Or CYTOP < 1 Or CYBOTTOM < 1 Then
            MsgBox("Improper edge distance!")
            Exit Sub
        End If

        If (PLCLEFT < 0 Or PLCRIGHT < 0 Or PLCTOP < 0 Or PLCBOTTOM < 0) Then
            MsgBox("Improper base plate edge distance!")
            Exit Sub
        End If

        ' The overall concrete width seen from the anchors (edges plus spacings) must equal the
        ' width seen from the plate (plate edges plus plate length) to within 0.001 in., which
        ' absorbs rounding in decimal input. The Y check below does the same along the rows.
        If CXLEFT + (NCOL - 1) * SX + CXRIGHT > PLCLEFT + PLX + PLCRIGHT + 1 / 1000 Or CXLEFT + (NCOL - 1) * SX + CXRIGHT < PLCLEFT + PLX + PLCRIGHT - 1 / 1000 Then
            MsgBox("Sum of edge distances and spacing for anchors incompatible with sum of edge distances and dimension for base plate in X-direction!")
            Exit Sub
        End If

        If CYTOP + (NROW - 1) * SY + CYBOTTOM > PLCTOP + PLY + PLCBOTTOM + 1 / 1000 Or CYTOP + (NROW - 1) * SY + CYBOTTOM < PLCTOP + PLY + PLCBOTTOM - 1 / 1000 Then
            MsgBox("Sum of edge distances and spacing for anchors incompatible with sum of edge distances and dimension for base plate in Y-direction!")
            Exit Sub
        End If

        ' The anchor span must leave at least 1 in. of plate in total in each direction. The
        ' derived plate leaves exactly 1 in., e.g. a 6 in. span in a 7 in. plate.
        If (NCOL - 1) * SX > (PLX - 1) Or (NROW - 1) * SY > (PLY - 1) Then
            MsgBox("Anchor spacing incompatible with base plate dimension!")
            Exit Sub
        End If

        ' Measured from either concrete edge, the far anchor line may reach no further than the
        ' far plate edge less 0.5 in. With the example values, 4 + 6 = 10 equals 3.5 + 7 - 0.5 =
        ' 10, so the derived plate sits exactly on the limit and passes.
        If CXLEFT + (NCOL - 1) * SX > PLCLEFT + PLX - 1 / 2 Or CXRIGHT + (NCOL - 1) * SX > PLCRIGHT + PLX - 1 / 2 _
            Then
            MsgBox("Edge distances incompatible with anchor spacing and/or base plate dimension in X-direction!")
            Exit Sub
        End If

        If CYTOP + (NROW - 1) * SY > PLCTOP + PLY - 1 / 2 Or CYBOTTOM + (NROW - 1) * SY > PLCBOTTOM + PLY - 1 / 2 Then
            MsgBox("Edge distances incompatible with anchor spacing and/or base plate dimension in Y-direction!")
            Exit Sub
        End If

        ' The magnitude of each eccentricity is limited to half the plate length less 0.5 in.; a 7
        ' in. plate allows |PRECCX| up to 3 in.
        If Math.Abs(PRECCX) > (PLX / 2 - 1 / 2) Or Math.Abs(PRECCY) > (PLY / 2 - 1 / 2) Then
            MsgBox("Improper eccentricity values!")
            Exit Sub
        End If

        ' Without a user-entered plate, a nonzero axial or sustained load combined with any
        ' nonzero eccentricity is rejected. The boxes are re-read with Val, giving the same
        ' numbers as the fields set above.
        If CheckBox151.Checked = False And (Val(TextBox1013.Text) <> 0 Or Val(TextBox1018.Text) <> 0) _
            Then
            If Val(TextBox161.Text) <> 0 Or Val(TextBox162.Text) <> 0 Then
                MsgBox("Eccentric axial load cannot be applied to the anchor arrangement w/o base plate!")
                Exit Sub
            End If
        End If

        ' Fc is capped by anchor type: 10000 psi for types 1 to 3 and 8000 psi for types 4 to 6.
        ' The cap is applied before the positive check, and the report prints fcInput with a note
        ' when a cap acted.
        Fc = fcInput

        If indexb <= 3 Then
            If Fc > 10000 Then Fc = 10000
        End If

        If indexb > 3 Then
            If Fc > 8000 Then Fc = 8000
        End If

        If Fc <= 0 Then
            MsgBox("Improper concrete strength!")
            Exit Sub
        End If

        ' The remaining checks reject nonpositive geometry and section inputs. The bearing-area
        ' and hook-length checks follow the Text16 mapping above, tested here by combo text rather
        ' than by indexb.
        If Hc <= 0 Then
            MsgBox("Improper concrete depth!")
            Exit Sub
        End If

        If H <= 0 Then
            MsgBox("Improper anchor embedment depth!")
            Exit Sub
        End If

        If D <= 0 Then
            MsgBox("Improper anchor diameter!")
            Exit Sub
        End If

        If Ase <= 0 Then
            MsgBox("Improper anchor effective area!")
            Exit Sub
        End If

        If (Combo1.Text = "Headed Stud" Or Combo1.Text = "Headed Bolt") And Abrg <= 0 Then
            MsgBox("Improper anchor bearing area!")
            Exit Sub
        End If

        If Combo1.Text = "J or L Hook" And Eh <= 0 Then
            MsgBox("Improper hook bearing length!")
            Exit Sub
        End If


        ' Embedment may equal the concrete depth but not exceed it.
        If Hc < H Then
            MsgBox("Concrete depth cannot be less than anchor embedment depth", MsgBoxStyle.OkOnly, "Input Error!!")
            Exit Sub
        End If

        ' The free-edition title limits a run to at most 4 anchors and exactly 4000 psi, tested on
        ' the already-capped Fc.
        If Title = "Quick Anchor v3 Free Edition" Then
            If N > 4 Then
                MsgBox("Maximum number of anchors allowed in this free version is 4")
                Exit Sub
            End If
            If Fc <> 4000 Then
                MsgBox("Concrete strength of 4000 psi only allowed in this free version")
                Exit Sub
            End If
        End If


        ' lamb comes from the concrete weight combo; an unmatched text leaves its previous value.
        ' lamba and lambabond start as copies of it.
        If Combo10.Text = "Normal Wt" Then lamb = 1
        If Combo10.Text = "Sand-Light-Wt" Then lamb = 0.85
        If Combo10.Text = "All-Light-Wt" Then lamb = 0.75

        lamba = lamb
        lambabond = lamb

        ' lambda and txtD hold label strings chosen by code edition, not numeric factors.
        lambda = "lamb"
        ' For 318-11 and 318-14, adhesive and expansion anchors in lightweight concrete get
        ' reduced factors; for example, sand-lightweight at 0.85 gives lamba = 0.68 and lambabond
        ' = 0.51. A nonzero user value lambap then overrides lamba for any code and anchor type,
        ' but not lambabond.
        If code = "ACI 318-11" Or code = "ACI 318-14" Then
            lambda = "lamba9"
            If (Combo1.Text = "Adhesive" Or Combo1.Text = "Expansion") And Combo10.Text <> "Normal Wt" Then
                lamba = 0.8 * lamb
                lambabond = 0.6 * lamb
            End If
        End If

        If lambap <> 0 Then lamba = lambap

        If code = "ACI 318-05" Then txtD = "do9"

        If code <> "ACI 318-05" Then txtD = "da9"

        ' Bond stresses for adhesive anchors: bondcat 1 uses 650 psi uncracked and 200 psi
        ' cracked, bondcat 2 uses 1000 and 300, and bondcat 3 takes the user values tuncrp and
        ' tcrp unchanged. For the first two, seismic category C or higher scales the cracked value
        ' by 0.8 and the uncracked value by 0.4, e.g. bondcat 2 gives 240 and 400 psi. The Code
        ' copies keep the unscaled table values.
        If Combo1.Text = "Adhesive" Then
            If bondcat = 1 Then
                tuncrCode = 650
                tcrCode = 200
                tcr = tcrCode
                tuncr = tuncrCode

                If SDCat = "C or higher" Then
                    tcr = 0.8 * tcr
                    tuncr = 0.4 * tuncr
                End If
            End If

            If bondcat = 2 Then
                tuncrCode = 1000
                tcrCode = 300
                tcr = tcrCode
                tuncr = tuncrCode

                If SDCat = "C or higher" Then
                    tcr = 0.8 * tcr
                    tuncr = 0.4 * tuncr
                End If

            End If

            If bondcat = 3 Then
                tcr = tcrp
                tuncr = tuncrp
            End If

            ' tao defaults to the cracked stress and switches to the uncracked stress only when
            ' the cracked-concrete combo reads NO, the same combo the report uses to state the
            ' cracking condition.
            tao = tcr

            If ComboBox2.Text = "NO" Then tao = tuncr

        End If
        'Section References for the quick anchor report
        If code = "ACI 318-14" Then
            secD34 = "17.2.4"
            secD8 = "17.7"
            secD84 = "17.7.4"
            secD622 = "17.5.2.2"
            secD3343a = "17.2.3.4.3(a)"
            secD523 = "17.4.2.3"
            secD522 = "17.4.2.2"
            secD524 = "17.4.2.4"
            secD525 = "17.4.2.5"
            secD526 = "17.4.2.6"
            secD527 = "17.4.2.7"
            secD3342 = "17.2.3.4.2"
            secD529 = "17.4.2.9"
            secD629 = "17.5.2.9"
            secD624 = "17.5.2.4"
            secD623 = "17.5.2.3"
            secD625 = "17.5.2.5"
            secD626 = "17.5.2.6"
            secD627 = "17.5.2.7"
            secD628 = "17.5.2.8"
            secD621 = "17.5.2.1"
            secD613 = "17.5.1.3"
            secD3343a3a6 = "17.2.3.4.3(a)(i)-(a)(vi)"
            secD553 = "17.4.5.3"
            secD554 = "17.4.5.4"
            secD555 = "17.4.5.5"
            chapter12 = "Chapter 25"
            figRD521 = "Fig. R17.4.2.1"
            figRD529 = "Fig. R17.4.2.9"
            figRD629 = "Fig. R17.5.2.9"
            figRD621bCase3 = "Fig. R17.5.2.1b-Case 3"
            figRD621ab = "Fig. R17.5.2.1(a) and (b)"
            figRD551 = "Fig. R17.4.5.1"
            tableD552 = "Table 17.4.5.2"
        Else
            secD34 = "D.3.4"
            secD8 = "D.8"
            secD84 = "D.8.4"
            secD622 = "D.6.2.2"
            secD3343a = "D.3.3.4.4(a)"
            secD523 = "D.5.2.3"
            secD522 = "D.5.2.2"
            secD524 = "D.5.2.4"
            secD525 = "D.5.2.5"
            secD526 = "D.5.2.6"
            secD527 = "D.5.2.7"
            secD3342 = "D.3.3.4.2"
            secD529 = "D.5.2.9"
            secD629 = "D.6.2.9"
            secD624 = "D.6.2.4"
            secD623 = "D.6.2.3"
            secD625 = "D.6.2.5"
            secD626 = "D.6.2.6"
            secD627 = "D.6.2.7"
            secD628 = "D.6.2.8"
            secD621 = "D.6.2.1"
            secD613 = "D.6.1.3"
            secD3343a3a6 = "D.3.3.4.3(a3)-(a6)"
            secD553 = "D.5.5.3"
            secD554 = "D.5.5.4"
            secD555 = "D.5.5.5"
            chapter12 = "Chapter 12"
            figRD521 = "Fig. RD.5.2.1"
            figRD529 = "Fig. RD.5.2.9"
            figRD629 = "Fig. RD.6.2.9"
            figRD621bCase3 = "Fig. RD.6.2.1(b)-Case 3"
            figRD621ab = "Fig. RD.6.2.1(1) and (b)"
            figRD551 = "Fig. RD.5.5.1"
            tableD552 = "Table D.5.5.2"
        End If


        ' Strength reduction factors depend on the load combination text. If the text matches
        ' neither branch, the phi fields keep their previous values. Both branches have the same
        ' structure, and the Appendix C branch uses larger factors.
        LC = Combo93.Text

        ' Steel phi values are higher when indexsteel is 1. The concrete shear phi depends on
        ' shear supplementary reinforcement. For types 1 to 3, the tension breakout phi depends on
        ' tension supplementary reinforcement, while pullout and pryout use a fixed value.
        If LC = "ACI 318 Section 9.2" Or LC = "ACI 318 Section 5.3" Then
            If indexsteel = 1 Then
                PHIst = 0.75
                PHIsv = 0.65
            Else
                PHIst = 0.65
                PHIsv = 0.6
            End If

            If ShearSupp.Text = "NO" Then
                PHIcv = 0.7
            End If
            If ShearSupp.Text = "YES" Then
                PHIcv = 0.75
            End If

            If indexb <= 3 Then
                If Combo7.Text = "NO" Then PHIct = 0.7
                If Combo7.Text <> "NO" Then PHIct = 0.75
                PHIctp = 0.7
                PHIcvp = 0.7
            End If


            ' For types 4 to 6, the anchor category sets the tension factors. Without
            ' supplementary reinforcement, the pullout phi equals the breakout phi; with it, the
            ' pullout phi is 0.1 lower. A category outside 1 to 3 leaves PHIct at its previous
            ' value.
            If indexb > 3 Then
                If Combo7.Text = "NO" Then
                    If category = 1 Then PHIct = 0.65
                    If category = 2 Then PHIct = 0.55
                    If category = 3 Then PHIct = 0.45

                    PHIctp = PHIct
                    PHIcvp = 0.7
                End If
                If Combo7.Text <> "NO" Then
                    ' In a single-line If, the statements after each colon also belong to the
                    ' condition, so each line sets all three factors only for its own category;
                    ' e.g. category 2 gives 0.65, 0.55 and 0.7.
                    If category = 1 Then PHIct = 0.75 : PHIctp = 0.65 : PHIcvp = 0.7
                    If category = 2 Then PHIct = 0.65 : PHIctp = 0.55 : PHIcvp = 0.7
                    If category = 3 Then PHIct = 0.55 : PHIctp = 0.45 : PHIcvp = 0.7

                End If
            End If
        End If

        ' The Appendix C set has the same structure with each factor raised, e.g. PHIst is 0.8
        ' instead of 0.75 when indexsteel is 1, and PHIcv is 0.85 instead of 0.75 with shear
        ' reinforcement.
        If LC = "ACI 318 Appendix C" Then
            If indexsteel = 1 Then
                PHIst = 0.8
                PHIsv = 0.75
            Else
                PHIst = 0.7
                PHIsv = 0.65
            End If

            If ShearSupp.Text = "NO" Then
                PHIcv = 0.75
            End If
            If ShearSupp.Text = "YES" Then
                PHIcv = 0.85
            End If

            If indexb <= 3 Then
                If Combo7.Text = "NO" Then PHIct = 0.75
                If Combo7.Text <> "NO" Then PHIct = 0.85
                PHIctp = 0.75
                PHIcvp = 0.75
            End If


            If indexb > 3 Then
                If Combo7.Text = "NO" Then
                    If category = 1 Then PHIct = 0.75
                    If category = 2 Then PHIct = 0.65
                    If category = 3 Then PHIct = 0.55

                    PHIctp = PHIct
                    PHIcvp = 0.75
                End If
                If Combo7.Text <> "NO" Then
                    If category = 1 Then PHIct = 0.85 : PHIctp = 0.75 : PHIcvp = 0.75
                    If category = 2 Then PHIct = 0.75 : PHIctp = 0.65 : PHIcvp = 0.75
                    If category = 3 Then PHIct = 0.65 : PHIctp = 0.55 : PHIcvp = 0.75

                End If
            End If
        End If


        ' Refresh paints the wait form now, because the solver call that follows runs on the same
        ' thread before the message loop can paint. If TestingIteration_2 leaves CompAbort True,
        ' the wait form closes and the run ends with neither report saved.
        WaitForm2.Show()
        WaitForm2.Refresh()
        CompAbort = False

        TestingIteration_2()

        If CompAbort = True Then WaitForm2.Close() : Exit Sub

        ' PHIseis is 1 unless the seismic category is C or higher. In that case it is 0.75 for
        ' 318-05 and 318-08, and for 318-11 and 318-14 only when T_anchors_seis exceeds 0.2.
        PHIseis = 1
        If SDCat = "C or higher" Then
            If code = "ACI 318-05" Or code = "ACI 318-08" Then PHIseis = 0.75
            If (code = "ACI 318-11" Or code = "ACI 318-14") And T_anchors_seis > 0.2 Then PHIseis = 0.75
        End If

        ' Design strength fields are cleared before the calculation routines fill them, so a check
        ' skipped in this run does not reuse a value from an earlier run.
        Tsa = 0
        Tcb = 0
        Tsb = 0
        Tpn = 0
        Ta = 0

        Vsax = 0
        Vsay = 0
        VcbgX = 0
        VcbgY = 0
        Vcpx = 0
        Vcpy = 0



        'REPORT STARTS HERE HERE *****


        'PROJECT INFO

        Call Output.bold(myDocument, page, gfx, "PROJECT INFORMATION")

        Call Output.NewLine(myDocument, page, gfx, 2)

        ' CheckLine(…, 2) is called before each section heading and before some long lines. Up to
        ' the skip notices, the summary text is written only to the detailed document.
        Call Output.CheckLine(myDocument, page, gfx, 2)

        'EMBEDMENT/ ANCHOR INFO
        Call Output.bold(myDocument, page, gfx, "Anchor arrangement")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Type of arrangement = " & arrtype)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Number of anchors = " & N)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Number of rows = " & NROW)

        ' Spacing is printed only for a direction with more than one line of anchors, matching the
        ' spacing validation.
        If NROW > 1 Then
            Call Output.reg(myDocument, page, gfx, " with spacing = " & SY & " in.")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Number of columns = " & NCOL)

        If NCOL > 1 Then
            Call Output.reg(myDocument, page, gfx, " with spacing = " & SX & " in.")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.regsubreg(myDocument, page, gfx, "c", "right")
        Call Output.reg(myDocument, page, gfx, "= " & CXRIGHT & " in.,")

        Call Output.regsubreg(myDocument, page, gfx, " c", "left")
        Call Output.reg(myDocument, page, gfx, "= " & CXLEFT & " in.,")

        Call Output.regsubreg(myDocument, page, gfx, " c", "top")
        Call Output.reg(myDocument, page, gfx, "= " & CYTOP & " in.,")

        Call Output.regsubreg(myDocument, page, gfx, " c", "bottom")
        Call Output.reg(myDocument, page, gfx, "= " & CYBOTTOM & " in.")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Concrete depth,")
        Call Output.regsubreg(myDocument, page, gfx, " h", "a")
        Call Output.reg(myDocument, page, gfx, "= " & Hc & " in.")

        'PLATE INFO
        Call Output.NewLine(myDocument, page, gfx, 2)

        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Base plate properties")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        If ifplate = "YES" Then

            Call Output.reg(myDocument, page, gfx, "Length of plate in X-direction = " & PLX & " in.")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.reg(myDocument, page, gfx, "Length of plate in Y-direction = " & PLY & " in.")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.reg(myDocument, page, gfx, "Plates's left edge distance = " & PLCLEFT & " in.")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.reg(myDocument, page, gfx, "Plates's right edge distance = " & PLCRIGHT & " in.")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.reg(myDocument, page, gfx, "Plates's top edge distance = " & PLCTOP & " in.")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.reg(myDocument, page, gfx, "Plates's bottom edge distance = " & PLCBOTTOM & " in.")

            Call Output.NewLine(myDocument, page, gfx, 2)

        Else

            Call Output.reg(myDocument, page, gfx, "No base plate provided.")

            Call Output.NewLine(myDocument, page, gfx, 2)

        End If
        'ECC info

        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Loading point (Profile) eccentricities from the center of the anchors")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        ' Eccentricities are printed from the raw box text rather than the parsed PRECCX and
        ' PRECCY, so the report shows exactly what was typed.
        Call Output.reg(myDocument, page, gfx, "Eccentricity in X-direction = " & TextBox161.Text & " in.")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Eccentricity in Y-direction = " & TextBox162.Text & " in.")

        Call Output.NewLine(myDocument, page, gfx, 2)


        'ANCHOR PROPERTIES

        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Anchor properties")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Anchor used: " & Combo1.Text & " of " & Combo2.Text & " steel")

        ' Any steel choice other than OTHER is reported as ductile. For OTHER, the ductility combo
        ' decides, and a value that is neither YES nor NO adds nothing.
        If Combo2.Text <> "OTHER" Then
            Call Output.reg(myDocument, page, gfx, " [Anchor material is ductile]")
        End If

        If Combo2.Text = "OTHER" And ComboBox3.Text = "YES" Then
            Call Output.reg(myDocument, page, gfx, " [Anchor material is ductile]")
        End If

        If Combo2.Text = "OTHER" And ComboBox3.Text = "NO" Then
            Call Output.reg(myDocument, page, gfx, " [Anchor material is brittle]")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.regsubreg(myDocument, page, gfx, "f", "uta")
        Call Output.reg(myDocument, page, gfx, "= " & Futa & " psi")

        ' Two notes explain which cap set Futa. The 1.9 Fy note appears when Fy is positive and
        ' the entry exceeds 1.9 Fy. The 125000 psi note appears when the entry exceeds 125000 and
        ' 1.9 Fy does not bring it lower. Both appear when the entry exceeds 1.9 Fy and 1.9 Fy
        ' itself exceeds 125000.
        If ((Fy > 0) And (futaInput > (1.9 * Fy))) Then
            Call Output.regsubreg(myDocument, page, gfx, "> 1.9f", "ya")
            Call Output.regsubreg(myDocument, page, gfx, "......f", "uta")
            Call Output.regsubreg(myDocument, page, gfx, "= 1.9f", "ya")
            Call Output.reg(myDocument, page, gfx, "= " & 1.9 * Fy & " psi")
        End If

        If ((futaInput > 125000) And ((Fy <= 0) Or (1.9 * Fy > 125000))) Then
            Call Output.regsubreg(myDocument, page, gfx, "> 125000......f", "uta")
            Call Output.reg(myDocument, page, gfx, "= 125000 psi")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Anchor diameter,")
        Call Output.regsubreg(myDocument, page, gfx, " d", "a")
        Call Output.reg(myDocument, page, gfx, "= " & D & " in.")
        ' The splitting note is added when IndexRevision is 1, and the diameter shown is the
        ' current D field rather than the Text2 box.
        If IndexRevision = 1 Then
            Call Output.reg(myDocument, page, gfx, "......diameter reduced after check for splitting (ACI 318 Section " & secD84 & ")")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Anchor effective c/s area,")
        Call Output.regsubreg(myDocument, page, gfx, " A", "se")
        Call Output.regsupreg(myDocument, page, gfx, "= " & Ase & " in.", "2")

        Call Output.NewLine(myDocument, page, gfx, 1)

        ' Types 1 and 2 print the bearing area, type 3 prints the hook length, and types 4 to 6
        ' print neither.
        If indexb < 4 Then

            If indexb <> 3 Then
                Call Output.reg(myDocument, page, gfx, "Bearing area of anchor head,")
                Call Output.regsubreg(myDocument, page, gfx, " A", "brg")
                Call Output.regsupreg(myDocument, page, gfx, "= " & Abrg & " in.", "2")
            End If

            If indexb = 3 Then
                Call Output.reg(myDocument, page, gfx, "Bearing length of anchor hook,")
                Call Output.regsubreg(myDocument, page, gfx, " e", "h")
                Call Output.reg(myDocument, page, gfx, "= " & Eh & " in.")
            End If

            Call Output.NewLine(myDocument, page, gfx, 1)
        End If

        Call Output.reg(myDocument, page, gfx, "Anchor embedment depth,")
        Call Output.regsubreg(myDocument, page, gfx, " h", "e")
        Call Output.reg(myDocument, page, gfx, "= " & H & " in.")

        Call Output.NewLine(myDocument, page, gfx, 2)

        ' In the post-installed block, each parameter prints the user value when nonzero. Zero
        ' means not set and prints a fallback sentence naming the default or the selected code.
        If Combo1.Text = "Expansion" Or Combo1.Text = "Undercut" Or Combo1.Text = "Adhesive" Then

            Call Output.CheckLine(myDocument, page, gfx, 2)

            Call Output.bold(myDocument, page, gfx, "Post-installed anchor design parameters")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.reg(myDocument, page, gfx, "Anchor category: Category " & category)
            If category = 1 Then Call Output.reg(myDocument, page, gfx, " (low sensitivity to installation and high reliability)")
            If category = 2 Then Call Output.reg(myDocument, page, gfx, " (medium sensitivity to installation and medium reliability)")
            If category = 3 Then Call Output.reg(myDocument, page, gfx, " (high sensitivity to installation and lower reliability)")

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.regsubreg(myDocument, page, gfx, "k", "c")

            If kcp <> 0 Then
                Call Output.reg(myDocument, page, gfx, "= " & kcp & " [set by user]")
            End If

            If kcp = 0 Then
                Call Output.reg(myDocument, page, gfx, "= Not set by user. Default value 17 will be used.")
            End If

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.symbsubreg(myDocument, page, gfx, "Y", "c,N")

            ' CHIcnp is read from its box here, inside the post-installed block, so for types 1 to
            ' 3 this method leaves it unchanged.
            CHIcnp = Val(TextBox135.Text)

            If CHIcnp <> 0 Then
                Call Output.reg(myDocument, page, gfx, "= " & CHIcnp & " [set by user]")
            End If

            If CHIcnp = 0 Then
                Call Output.reg(myDocument, page, gfx, "= Not set by user. Will be determined based on " & code & ".")
            End If

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.regsubreg(myDocument, page, gfx, "c", "ac")

            If cacp <> 0 Then
                Call Output.reg(myDocument, page, gfx, "= " & cacp & " in. [set by user]")
            End If

            If cacp = 0 Then
                Call Output.reg(myDocument, page, gfx, "= Not set by user. Will be determined based on " & code & ".")
            End If

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.regsubreg(myDocument, page, gfx, "N", "p")

            ' A zero Tpp is reported as pullout not governing rather than as a zero strength.
            If Tpp <> 0 Then
                Call Output.reg(myDocument, page, gfx, "= " & Tpp & " kips [set by user]")
            End If

            If Tpp = 0 Then
                Call Output.reg(myDocument, page, gfx, "= Not set by user. Anchor pullout will be assumed not to govern.")
            End If

            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.regsubreg(myDocument, page, gfx, "V", "sa")

            If Vsap <> 0 Then
                Call Output.reg(myDocument, page, gfx, "= " & Vsap & " kips [set by user]")
            End If

            If Vsap = 0 Then
                Call Output.reg(myDocument, page, gfx, "= Not set by user. Will be determined based on " & code & ".")
            End If


            Call Output.NewLine(myDocument, page, gfx, 1)

            Call Output.symbsubreg(myDocument, page, gfx, "l", "a")

            If lambap <> 0 Then
                Call Output.reg(myDocument, page, gfx, "= " & lambap & " [set by user]")
            End If

            If lambap = 0 Then
                Call Output.reg(myDocument, page, gfx, "= Not set by user. Will be determined based on " & code & ".")
            End If

            ' PostCr and PostTr are the Yes/No strings set from the two checkboxes when the input
            ' was read.
            If PostCr = "Yes" Then
                Call Output.NewLine(myDocument, page, gfx, 1)
                Call Output.reg(myDocument, page, gfx, "Anchors are qualified for use in cracked concrete.")

            End If
            If PostCr = "No" Then
                Call Output.NewLine(myDocument, page, gfx, 1)
                Call Output.reg(myDocument, page, gfx, "Anchors are NOT qualified for use in cracked concrete.")

            End If

            If PostTr = "Yes" Then
                Call Output.NewLine(myDocument, page, gfx, 1)
                Call Output.CheckLine(myDocument, page, gfx, 2)
                Call Output.reg(myDocument, page, gfx, "Torque-controlled expansion anchor with a distance sleeve seprated from expansion sleeve (see ACI 318 " & secD622 & ").")
            End If


            Call Output.NewLine(myDocument, page, gfx, 1)

            ' For adhesive anchors, the bond category text and the tuncr and tcr values computed
            ' earlier are printed. For categories 1 and 2, the table note states whether the
            ' seismic reduction was applied, using the same SDCat test as the reduction; a
            ' category-3 entry is marked as user defined.
            If Combo1.Text = "Adhesive" Then
                Call Output.CheckLine(myDocument, page, gfx, 2)
                Call Output.reg(myDocument, page, gfx, "Installation and service condition:")

                If bondcat = 1 Then
                    Call Output.reg(myDocument, page, gfx, " Outdoor (dry to fully saturated concrete with peak temperature of 175 F)")
                    Call Output.NewLine(myDocument, page, gfx, 1)

                    Call Output.symbsubreg(myDocument, page, gfx, "t", "uncr")
                    Call Output.reg(myDocument, page, gfx, "= " & tuncr & " psi and")
                    Call Output.symbsubreg(myDocument, page, gfx, " t", "cr")
                    Call Output.reg(myDocument, page, gfx, "= " & tcr & " psi")

                    If SDCat = "C or higher" Then
                        Call Output.reg(myDocument, page, gfx, "......[From Table " & tableD552 & " Reduced for seismic effects]")
                    End If

                    If SDCat = "B" Then
                        Call Output.reg(myDocument, page, gfx, "......[From Table " & tableD552 & " ]")
                    End If
                End If

                If bondcat = 2 Then
                    Call Output.reg(myDocument, page, gfx, " Indoor (dry concrete with peak temperature of 110 F)")

                    Call Output.NewLine(myDocument, page, gfx, 1)

                    Call Output.symbsubreg(myDocument, page, gfx, "t", "uncr")
                    Call Output.reg(myDocument, page, gfx, "= " & tuncr & " psi and")
                    Call Output.symbsubreg(myDocument, page, gfx, " t", "cr")
                    Call Output.reg(myDocument, page, gfx, "= " & tcr & " psi")

                    If SDCat = "C or higher" Then
                        Call Output.reg(myDocument, page, gfx, "......[From Table " & tableD552 & " Reduced for seismic effects]")
                    End If

                    If SDCat = "B" Then
                        Call Output.reg(myDocument, page, gfx, "......[From Table " & tableD552 & " ]")
                    End If
                End If

                If bondcat = 3 Then
                    Call Output.reg(myDocument, page, gfx, " User defined")
                    Call Output.NewLine(myDocument, page, gfx, 1)

                    Call Output.symbsubreg(myDocument, page, gfx, "t", "uncr")
                    Call Output.reg(myDocument, page, gfx, "= " & tuncr & " psi and")
                    Call Output.symbsubreg(myDocument, page, gfx, " t", "cr")
                    Call Output.reg(myDocument, page, gfx, "= " & tcr & " psi......[User defined]")

                End If

            End If

            Call Output.NewLine(myDocument, page, gfx, 2)

        End If

        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Concrete properties")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.regsubreg(myDocument, page, gfx, "f'", "c")
        Call Output.reg(myDocument, page, gfx, "= " & fcInput & " psi")
        ' The cap notes repeat the Fc limits applied earlier, comparing the raw fcInput against
        ' 10000 or 8000 psi depending on type.
        If indexb <= 3 Then
            If fcInput > 10000 Then
                Call Output.reg(myDocument, page, gfx, " > 10000......")
                Call Output.regsubreg(myDocument, page, gfx, "f'", "c")
                Call Output.reg(myDocument, page, gfx, "= 10000 psi")

            End If
        End If

        If indexb > 3 Then
            If fcInput > 8000 Then
                Call Output.reg(myDocument, page, gfx, " > 8000......")
                Call Output.regsubreg(myDocument, page, gfx, "f'", "c")
                Call Output.reg(myDocument, page, gfx, "= 8000 psi")
            End If
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.symbsubreg(myDocument, page, gfx, "e", "c0")
        Call Output.reg(myDocument, page, gfx, "= " & epsc0)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.symbsubreg(myDocument, page, gfx, "e", "cu")
        Call Output.reg(myDocument, page, gfx, "= " & epscu)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Concrete weight: " & Combo10.Text & "......[")
        ' The printed factor is lamba, so a user override lambap shows here. The bond value
        ' lambabond is added only for adhesive anchors.
        Call Output.symb(myDocument, page, gfx, "l = " & lamba)

        If Combo1.Text = "Adhesive" Then
            Call Output.symb(myDocument, page, gfx, "; l")
            Call Output.reg(myDocument, page, gfx, " for bond failure = " & lambabond)
        End If
        Call Output.reg(myDocument, page, gfx, "]")

        Call Output.NewLine(myDocument, page, gfx, 1)

        ' Cracking, tension supplementary reinforcement and shear supplementary reinforcement come
        ' from the same combos that chose tao, PHIct and PHIcv. Text other than YES or NO prints
        ' only the label.
        If ComboBox2.Text = "YES" Then
            Call Output.reg(myDocument, page, gfx, "Concrete is cracked under service load.")
        End If
        If ComboBox2.Text = "NO" Then
            Call Output.reg(myDocument, page, gfx, "Concrete is not cracked under service load.")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Supplementary reinforcement for tension:")
        If Combo7.Text = "YES" Then
            Call Output.reg(myDocument, page, gfx, " Provided")
        End If

        If Combo7.Text = "NO" Then
            Call Output.reg(myDocument, page, gfx, " Not provided")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)
        Call Output.CheckLine(myDocument, page, gfx, 2)
        Call Output.reg(myDocument, page, gfx, "Supplementary reinforcement for shear:")
        If ShearSupp.Text = "YES" Then
            Call Output.reg(myDocument, page, gfx, " Provided")
        End If

        If ShearSupp.Text = "NO" Then
            Call Output.reg(myDocument, page, gfx, " Not provided")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)
        Call Output.CheckLine(myDocument, page, gfx, 2)
        Call Output.reg(myDocument, page, gfx, "Edge reinforcement to control splitting:")
        If Combo5.Text = "Option 1" Then
            Call Output.reg(myDocument, page, gfx, " No reinforcement or smaller than No.4 bar is provided.")
        End If
        If Combo5.Text = "Option 2" Then
            Call Output.reg(myDocument, page, gfx, " Reinforcement of No.4 or higher bar is provided.")
        End If
        If Combo5.Text = "Option 3" Then
            Call Output.reg(myDocument, page, gfx, " Reinforcement of No.4 or higher bar, enclosed in stirrups at a spacing of 4 in. or less, is provided.")
        End If

        If Combo6.Text = "YES" Then
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.reg(myDocument, page, gfx, "Grout pad provided.")
        End If

        Call Output.NewLine(myDocument, page, gfx, 2)


        'STRENGTH REDUCTION FACTORS
        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Strength reduction factor, ϕ")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "ϕ for steel failure in tension = " & PHIst)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "ϕ for steel failure in shear = " & PHIsv)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "ϕ for concrete breakout or side-face blowout in tension = " & PHIct)

        Call Output.NewLine(myDocument, page, gfx, 1)

        ' For adhesive anchors PHIctp is labelled as the bond failure factor; otherwise it is
        ' labelled as the pullout factor.
        If Combo1.Text <> "Adhesive" Then
            Call Output.reg(myDocument, page, gfx, "ϕ for anchor pullout in tension = " & PHIctp)
        End If


        If Combo1.Text = "Adhesive" Then
            Call Output.reg(myDocument, page, gfx, "ϕ for anchor bond failure in tension = " & PHIctp)
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "ϕ for concrete breakout in shear = " & PHIcv)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "ϕ for anchor pryout in shear= " & PHIcvp)

        Call Output.NewLine(myDocument, page, gfx, 2)

        'APPLIED LOADS

        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Applied loads")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)


        Call Output.reg(myDocument, page, gfx, "Tension:")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.regsubreg(myDocument, page, gfx, "N", "u")
        ' Ratios are multiplied back by 100 for printing, so 0.3 prints as 30%.
        Call Output.reg(myDocument, page, gfx, "= " & Nutot & " kips;  " & "seismic percentage = " & Nuratio * 100 & "%")

        If Combo1.Text = "Adhesive" Then
            Call Output.reg(myDocument, page, gfx, "; sustained = " & Nusust & " kips")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Moment about x-axis:")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.regsubreg(myDocument, page, gfx, "M", "ux")
        Call Output.reg(myDocument, page, gfx, "= " & Muxtot & " kips-in.;  " & "seismic percentage = " & Muxratio * 100 & "%")

        If Combo1.Text = "Adhesive" Then
            Call Output.reg(myDocument, page, gfx, "; sustained = " & Muxsust & " kips-in.")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Moment about y-axis:")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.regsubreg(myDocument, page, gfx, "M", "uy")
        Call Output.reg(myDocument, page, gfx, "= " & Muytot & " kips-in.;  " & "seismic percentage = " & Muyratio * 100 & "%")

        If Combo1.Text = "Adhesive" Then
            Call Output.reg(myDocument, page, gfx, "; sustained = " & Muysust & " kips-in.")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Shear in x-direction:")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.regsubreg(myDocument, page, gfx, "V", "ux")
        Call Output.reg(myDocument, page, gfx, "= " & Vuxtot & " kips;  " & "seismic percentage = " & Vuxratio * 100 & "%")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Shear in y-direction:")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.regsubreg(myDocument, page, gfx, "V", "uy")
        Call Output.reg(myDocument, page, gfx, "= " & Vuytot & " kips;  " & "seismic percentage = " & Vuyratio * 100 & "%")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Moment about z-axis (pure torsion):")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.regsubreg(myDocument, page, gfx, "M", "uz")
        Call Output.reg(myDocument, page, gfx, "= " & Tutot & " kips-in.;  " & "seismic percentage = " & Turatio * 100 & "%")

        Call Output.NewLine(myDocument, page, gfx, 2)


        'MISCELLANEOUS INFO

        Call Output.CheckLine(myDocument, page, gfx, 2)

        Call Output.bold(myDocument, page, gfx, "Miscellaneous information")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.bold(myDocument, page, gfx, "------------------------------------------------")

        Call Output.NewLine(myDocument, page, gfx, 1)

        ' A line is printed only for the two SDCat strings tested elsewhere in this method; any
        ' other value leaves the line blank.
        If SDCat = "B" Then
            Call Output.reg(myDocument, page, gfx, "Seismic Design Category is B")
        End If
        If SDCat = "C or higher" Then
            Call Output.reg(myDocument, page, gfx, "Seismic Design Category is C or higher")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Code used: " & code)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Load combination to compute required strength: " & LC)

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.reg(myDocument, page, gfx, "Maximum load from attachment:")

        Call Output.NewLine(myDocument, page, gfx, 1)

        Call Output.shift_x(100)

        Call Output.reg(myDocument, page, gfx, "tension = " & Nuatt & " kips;  " & "x-shear = " & Vuxatt & " kips;  " & "y-shear = " & Vuyatt & " kips.")


        Call Output.NewLine(myDocument, page, gfx, 1)

        ' omega values below 1, including zero from an empty box, are printed as 1.
        Call Output.reg(myDocument, page, gfx, "Structural overstrength factor = " & Math.Max(omega, 1))


        Call Output.NewLine(myDocument, page, gfx, 1)

        ' D529, D629x and D629y switch on these lines. Strengths are formatted with at least one
        ' integer digit and two decimals, so 7.5 prints as 7.50.
        If D529 = "YES" Then
            Call Output.reg(myDocument, page, gfx, "Anchor reinforcement for tension is provided per " & secD529 & " - Design Strength = " & Format(Tcb529, "############0.00") & " kips")
        End If

        If D629x = "YES" Then
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.reg(myDocument, page, gfx, "Anchor reinforcement for shear in X-direction is provided per " & secD629 & " - Design Strength in X-direction = " & Format(Vcb629x, "############0.00") & " kips")
        End If

        If D629y = "YES" Then
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.reg(myDocument, page, gfx, "Anchor reinforcement for shear in Y-direction is provided per " & secD629 & " - Design Strength in Y-direction = " & Format(Vcb629y, "############0.00") & " kips")
        End If

        Call Output.NewLine(myDocument, page, gfx, 1)

        ' The main table is drawn after the input summary and before any calculation output.
        Call Output.draw_main_table(myDocument, page, gfx)

        Call Output.NewLine(myDocument, page, gfx, 2)


        ' With no tension, a numbered skip notice is written to both reports and the tension
        ' routine calls are bypassed. Otherwise the steel, concrete breakout and side-face
        ' routines run in that order, followed by pullout for non-adhesive anchors or bond for
        ' adhesive anchors. Items 1 to 4 in the notice correspond to these four checks.
        If iftension = False Then
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "NO APPLIED TENSION. THE FOLLOWING CALCULATIONS ARE SKIPPED:")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "1. STEEL STRENGTH OF ANCHOR IN TENSION;")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "2. CONCRETE BREAKOUT STRENGTH IN TENSION;")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "3. CONCRETE SIDE FACE BLOWOUT STRENGTH IN TENSION; AND")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            If Combo1.Text <> "Adhesive" Then
                Call Output.simp_bold(simpDocument, simppage, simp_gfx, "4. PULLOUT STRENGTH OF ANCHOR IN TENSION.")
                Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Else
                Call Output.simp_bold(simpDocument, simppage, simp_gfx, "4. BOND STRENGTH OF ADHESIVE ANCHOR IN TENSION.")
                Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            End If
            Call Output.NewLine(myDocument, page, gfx, 2)
            Call Output.bold(myDocument, page, gfx, "NO APPLIED TENSION. THE FOLLOWING CALCULATIONS ARE SKIPPED:")
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.bold(myDocument, page, gfx, "1. STEEL STRENGTH OF ANCHOR IN TENSION;")
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.bold(myDocument, page, gfx, "2. CONCRETE BREAKOUT STRENGTH IN TENSION;")
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.bold(myDocument, page, gfx, "3. CONCRETE SIDE FACE BLOWOUT STRENGTH IN TENSIONN; AND")
            Call Output.NewLine(myDocument, page, gfx, 1)
            If Combo1.Text <> "Adhesive" Then
                Call Output.bold(myDocument, page, gfx, "4. PULLOUT STRENGTH OF ANCHOR IN TENSION.")
                Call Output.NewLine(myDocument, page, gfx, 1)
            Else
                Call Output.bold(myDocument, page, gfx, "4. BOND STRENGTH OF ADHESIVE ANCHOR IN TENSION.")
                Call Output.NewLine(myDocument, page, gfx, 1)
            End If
        Else
            Call SteelTension(myDocument)
            Call ConcTension(myDocument)
            Call sidefaceBNew(myDocument)

            If Combo1.Text <> "Adhesive" Then
                Call Tpullout(myDocument)
            End If

            If Combo1.Text = "Adhesive" Then
                Call AdTension(myDocument)
            End If

        End If


20:


        ' For 318-11 and 318-14, the seismic factor chosen before the report is reset to 1 after
        ' the tension routines, so only those routines see 0.75. For 318-05 and 318-08, it stays
        ' in effect for the shear routines as well.
        If code = "ACI 318-11" Or code = "ACI 318-14" Then
            PHIseis = 1
        End If

        ' Shear routines are skipped only when both directions are off. If either direction is on,
        ' breakout, steel and pryout all run, in that order.
        If ifshearx = False And ifsheary = False Then
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "NO APPLIED SHEAR. THE FOLLOWING CALCULATIONS ARE SKIPPED:")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "5. CONCRETE BREAKOUT STRENGTH IN SHEAR;")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "6. STEEL STRENGTH OF ANCHOR IN SHEAR; AND")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.simp_bold(simpDocument, simppage, simp_gfx, "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR.")
            Call Output.simp_NewLine(simpDocument, simppage, simp_gfx, 1)
            Call Output.NewLine(myDocument, page, gfx, 2)
            Call Output.bold(myDocument, page, gfx, "NO APPLIED SHEAR. THE FOLLOWING CALCULATIONS ARE SKIPPED:")
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.bold(myDocument, page, gfx, "5. CONCRETE BREAKOUT STRENGTH IN SHEAR;")
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.bold(myDocument, page, gfx, "6. STEEL STRENGTH OF ANCHOR IN SHEAR; AN")
            Call Output.NewLine(myDocument, page, gfx, 1)
            Call Output.bold(myDocument, page, gfx, "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR.")
            Call Output.NewLine(myDocument, page, gfx, 1)
        Else
            Call ConcShearBreakout(myDocument)
            Call SteelShear(myDocument)
            Call Pryout(myDocument)
        End If

21:

        ' With no tension and no shear at all, the strength and ductility checks are skipped and
        ' control goes straight to page numbering and saving.
        If iftension = False And ifshearx = False And ifsheary = False Then GoTo 22

        Call Check_Strength(myDocument)

        ' The ductility check runs only for seismic category C or higher. Check_Ductility_11
        ' handles 318-11 and 318-14, and Check_Ductility handles the other editions.
        If SDCat = "C or higher" And (code <> "ACI 318-11" And code <> "ACI 318-14") Then Call Check_Ductility(myDocument)

        If SDCat = "C or higher" And (code = "ACI 318-11" Or code = "ACI 318-14") Then Call Check_Ductility_11(myDocument)

        GoTo 22

30:
        ' This is the error target set before input reading. It marks q, closes the wait form and
        ' stops without saving either report.
        q = 1
        WaitForm2.Close()
        MsgBox("CHECK INPUT!!")
        Exit Sub

22:
        If q = 1 Then
            WaitForm2.Close()
            Exit Sub
        End If

        ' Page numbers are written onto both reports after all content is placed and before
        ' saving.
        Call Output.writePageNo(myDocument, page, gfx)
        Call Output.writePageNo(simpDocument, simppage, simp_gfx)


        ' Save errors, such as an output file still open in a viewer, go to label 31. The file
        ' names are relative, so both files are written to the current working directory.
        On Error GoTo 31

        myDocument.Save(filename)
        simpDocument.Save(simpfilename)
        WaitForm2.Close()
        ' run_Done is set True here after both saves and False at label 31; the earlier exits
        ' leave it unchanged.
        run_Done = True
        Exit Sub

31:
        ' The save error path closes the wait form and asks the user to close open outputs and run
        ' again. The detailed file may already have been written if only the second save failed.
        WaitForm2.Close()
        run_Done = False
        MessageBox.Show("Please close any previous Quick Anchor PDF Outputs or save as different filename and 'Run Analysis' again.")

    End Sub

End Class
