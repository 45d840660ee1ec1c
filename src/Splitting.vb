' Checks anchor spacing and edge distances entered on Form1 against minimum values and, where they
' fall short, offers a reduced diameter that can be written back to Form1. Load validates Form1's
' inputs, asks once whether expansion anchors are torque-controlled, and dispatches on
' Form1.Combo1's anchor type to Calculate (headed bolt, headed stud, J or L hook) or to
' Calculate_1 (adhesive, undercut, expansion); the edge-rule buttons Option3 to Option6 repeat
' that dispatch. Both routines re-read their inputs from Form1's text boxes on every call, mark
' each check OK or NOT OK on labels, and leave the smallest acceptable diameter in Dr, which
' Command2 writes to Form1 before running again. Form1 is disabled while this form is open.
Imports System.Math
Public Class Splitting
    ''' <summary>
    ''' Scratch values shared by Calculate and Calculate_1: Dr1 and Dr2 hold the diameter allowed by
    ''' X and Y spacing, and Dr3 to Dr6 the diameter allowed by the right, left, top and bottom
    ''' edges; edge and edge2 are the required edge distances for D and for the fallback diameter
    ''' altD. Each branch that offers a reduced diameter resets these before filling them.
    ''' </summary>
    Dim Dr1, Dr2, Dr3, Dr4, Dr5, Dr6, spmin, altD, edge2, edge, Deff, Heff, Ha As Double
    ''' <summary>
    ''' exp_torque is set only in Load, so it keeps its answer while the option buttons re-run
    ''' Calculate_1; left at its default of 0, it selects the multiplier 10.
    ''' </summary>
    Dim expedgemult, exp_torque As Integer

    Private Sub Splitting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any statement that raises an error below is skipped and execution continues with the
        ' next one.
        On Error Resume Next
        ' Form1 stays disabled while this form is open; each early exit below re-enables it, and
        ' Deactivate and Command1 do the same.
        Form1.Enabled = False
        ' Val returns 0 for empty or non-numeric text, so a blank diameter field also lands here.
        If Val(Form1.Text2.Text) <= 0.0# Then
            MsgBox("Please enter the diameter of anchors.")
            Me.Close()
            Form1.Enabled = True
            Exit Sub
        End If

        ' Only these two types are checked for embedment depth and thickness, because the Heff
        ' test in Calculate_1 runs only for them.
        If (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            If Val(Form1.Text4.Text) <= 0.0# Or Val(Form1.Text5.Text) <= 0.0# Then
                MsgBox("Please enter the anchor embedment depth and member thickness.")
                Me.Close()
                Form1.Enabled = True
                Exit Sub
            End If
        End If

        If (Form1.Combo1.Text = "Expansion") Then
            ' A YesNo box returns only Yes or No, so exp_torque is always set before Calculate_1
            ' runs for expansion anchors; the answer holds until the form is opened again.
            Select Case MsgBox("If the post-installed expansion anchors are torque-controlled click YES, else click NO if they are displacement-controlled anchors.", MsgBoxStyle.YesNo, "Expansion Anchor")
                Case MsgBoxResult.Yes : exp_torque = 1
                Case MsgBoxResult.No : exp_torque = 0
            End Select

        End If

        ' Any other Combo1 text matches neither list, so no check runs and no label is updated by
        ' this load.
        If (Form1.Combo1.Text = "Adhesive") Or (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            Calculate_1()
        End If
        If (Form1.Combo1.Text = "Headed Bolt") Or (Form1.Combo1.Text = "Headed Stud") Or (Form1.Combo1.Text = "J or L Hook") Then
            Calculate()
        End If
    End Sub
    ''' <summary>
    ''' Re-enables Form1 whenever this form stops being the active window, not just when it closes.
    ''' </summary>
    Private Sub Splitting_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Form1.Enabled = True
    End Sub

    ''' <summary>
    ''' Option1 and Option2 call Calculate directly, whatever type Combo1 holds. CheckedChanged
    ''' fires both for the button being cleared and for the one being set, so a switch runs
    ''' Calculate twice, and the final state decides the result.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged
        Panel1.Visible = True
        Calculate()

    End Sub

    Private Sub Option2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged
        Panel1.Visible = False
        Calculate()

    End Sub

    ''' <summary>
    ''' Option3 to Option6 choose which rule sets the edge distance; each change reruns the
    ''' calculation that matches the anchor type.
    ''' </summary>
    Private Sub Option3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged
        If (Form1.Combo1.Text = "Adhesive") Or (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            Calculate_1()
        End If
        If (Form1.Combo1.Text = "Headed Bolt") Or (Form1.Combo1.Text = "Headed Stud") Or (Form1.Combo1.Text = "J or L Hook") Then
            Calculate()
        End If

    End Sub

    Private Sub Option4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option4.CheckedChanged
        If (Form1.Combo1.Text = "Adhesive") Or (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            Calculate_1()
        End If
        If (Form1.Combo1.Text = "Headed Bolt") Or (Form1.Combo1.Text = "Headed Stud") Or (Form1.Combo1.Text = "J or L Hook") Then
            Calculate()
        End If
    End Sub

    Private Sub Option5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option5.CheckedChanged
        If (Form1.Combo1.Text = "Adhesive") Or (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            Calculate_1()
        End If
        If (Form1.Combo1.Text = "Headed Bolt") Or (Form1.Combo1.Text = "Headed Stud") Or (Form1.Combo1.Text = "J or L Hook") Then
            Calculate()
        End If
    End Sub

    Private Sub Option6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option6.CheckedChanged
        If (Form1.Combo1.Text = "Adhesive") Or (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            Calculate_1()
        End If
        If (Form1.Combo1.Text = "Headed Bolt") Or (Form1.Combo1.Text = "Headed Stud") Or (Form1.Combo1.Text = "J or L Hook") Then
            Calculate()
        End If

    End Sub

    ''' <summary>
    ''' Closes without writing anything back, so Form1 keeps its current diameter.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Form1.Enabled = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Relies on Dr and Area from the last Calculate or Calculate_1 call; the button is made
    ''' visible only when that call found 0 &lt; Dr &lt; D. Text2 gets Dr rounded to three places,
    ''' e.g. SX = 2.667 with D = 1 gives Dr = 0.66675, written as "0.667".
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Form1.Text2.Text = Format(Dr, ("#0.000"))
        ' 1.2733 and 0.7854 are reciprocals (their product is about 1.0000), so Deff is the
        ' diameter whose area under the formula below equals the current Area.
        Deff = (1.2733 * Area) ^ 0.5
        ' Area is recomputed only when Deff is at least the new diameter; e.g. Area 0.785 gives
        ' Deff of about 1.0, above Dr = 0.749, so Area becomes 0.7854 × 0.561 ≈ 0.441 and is
        ' written to Text3. When Deff is already below Dr, the area field is left unchanged.
        If Deff < Dr Then

        Else
            Area = 0.7854 * Dr ^ 2
            Form1.Text3.Text = Format(Area, ("#0.000"))
        End If
        ' The rerun reads the revised Text2, so the checks reflect the reduced diameter; e.g. D =
        ' 1 reduced to 0.749 under Option4 switches to the D < 0.75 rule, edge drops to 1.8745, an
        ' edge of 2.0 now passes, Dr equals D and the offer is hidden.
        If (Form1.Combo1.Text = "Adhesive") Or (Form1.Combo1.Text = "Undercut") Or (Form1.Combo1.Text = "Expansion") Then
            Calculate_1()
        End If
        If (Form1.Combo1.Text = "Headed Bolt") Or (Form1.Combo1.Text = "Headed Stud") Or (Form1.Combo1.Text = "J or L Hook") Then
            Calculate()
        End If
        ' IndexRevision is set to 1 here and nowhere else in this class.
        IndexRevision = 1

    End Sub
    ''' <summary>
    ''' With Option1 checked, it applies a 4D spacing limit and an edge distance chosen by Option3
    ''' to Option6, and may offer a reduced diameter; with Option2 checked, it applies 6D
    ''' throughout. If neither is checked, only the panel and button visibility changes and the
    ''' labels keep their earlier results.
    ''' </summary>
    Sub Calculate()

        D = Val(Form1.Text2.Text)
        Area = Val(Form1.Text3.Text)
        SX = Val(Form1.Text10.Text)
        SY = Val(Form1.Text11.Text)
        CXLEFT = Val(Form1.Text12.Text)
        CXRIGHT = Val(Form1.Text13.Text)
        CYTOP = Val(Form1.Text14.Text)
        CYBOTTOM = Val(Form1.Text15.Text)

        ' Shows Panel2 and the Option1/Option2 choice and hides Panel3, the reverse of what
        ' Calculate_1 does.
        Panel3.Visible = False
        Option1.Visible = True
        Option2.Visible = True
        Panel2.Visible = True
        If Option1.Checked = True Then
            Dr1 = 0.0#
            Dr2 = 0.0#
            Dr = 0
            ' Example: D = 1 gives spmin = 4; SX = 3 is NOT OK and Dr1 = 0.75, the diameter for
            ' which 3 is exactly four diameters. SX = 0 is treated as having no spacing in that
            ' direction and reads N.A.
            spmin = 4 * D
            If (SX <> 0) And (SX < spmin) Then
                Label19.Text = "NOT OK"
                Label19.ForeColor = Color.Red
                Dr1 = SX / 4
            Else
                If SX <> 0 Then Label19.Text = "OK"
                If SX = 0 Then Label19.Text = "N.A."
                Label19.ForeColor = Color.Green
                Dr1 = D
            End If

            If (SY <> 0) And (SY < spmin) Then
                Label20.Text = "NOT OK"
                Label20.ForeColor = Color.Red
                Dr2 = SY / 4
            Else
                If SY <> 0 Then Label20.Text = "OK"
                If SY = 0 Then Label20.Text = "N.A."
                Label20.ForeColor = Color.Green
                Dr2 = D
            End If
            ' altD and edge2 stay 0 unless an option below sets a fallback; with edge2 = 0, a
            ' non-negative side distance short of edge still meets edge2 and gets Dr = altD = 0,
            ' which later blocks the offer. If none of Option3 to Option6 is checked, edge stays 0
            ' and every non-negative edge passes.
            altD = 0.0#
            edge2 = 0.0#
            edge = 0.0#
            Dr3 = 0.0#
            Dr4 = 0.0#
            Dr5 = 0.0#
            Dr6 = 0.0#

            If Option3.Checked = True Then
                edge = 3 + (D / 2)
            End If

            ' Example with D = 1: edge = 2.5, altD = 0.749 and edge2 = 1.8745; a side of 2.0 fails
            ' edge but meets edge2, so that side allows 0.749, while a side of 1.5 fails both and
            ' allows 0. Below 0.75 there is no fallback.
            If Option4.Checked = True Then
                If D >= 0.75 Then
                    edge = 2 + (D / 2)
                    altD = 0.749
                    edge2 = 1.5 + altD / 2
                End If
                If D < 0.75 Then
                    edge = 1.5 + (D / 2)
                End If
            End If

            ' For D > 1.375 the fallback is 1.375 with edge2 = 0.75 + 0.6875 = 1.4375; e.g. D = 2
            ' gives edge = 2.5.
            If Option5.Checked = True Then
                If D > 1.375 Then
                    edge = 1.5 + (D / 2)
                    altD = 1.375
                    edge2 = 0.75 + altD / 2
                End If
                If D <= 1.375 Then
                    edge = 0.75 + (D / 2)
                End If
            End If

            If Option6.Checked = True Then
                edge = 1.5 + (D / 2)
            End If

            ' Each side's value is D when the side passes, altD when it meets only edge2, and
            ' otherwise stays 0.
            If CXRIGHT < edge Then
                Label15.Text = "NOT OK"
                Label15.ForeColor = Color.Red
                If CXRIGHT >= edge2 Then Dr3 = altD
            Else
                Label15.Text = "OK"
                Label15.ForeColor = Color.Green
                Dr3 = D
            End If

            If CXLEFT < edge Then
                Label16.Text = "NOT OK"
                Label16.ForeColor = Color.Red
                If CXLEFT >= edge2 Then Dr4 = altD
            Else
                Label16.Text = "OK"
                Label16.ForeColor = Color.Green
                Dr4 = D
            End If


            If CYTOP < edge Then
                Label17.Text = "NOT OK"
                Label17.ForeColor = Color.Red
                If CYTOP >= edge2 Then Dr5 = altD
            Else
                Label17.Text = "OK"
                Label17.ForeColor = Color.Green
                Dr5 = D
            End If


            If CYBOTTOM < edge Then
                Label18.Text = "NOT OK"
                Label18.ForeColor = Color.Red
                If CYBOTTOM >= edge2 Then Dr6 = altD
            Else
                Label18.Text = "OK"
                Label18.ForeColor = Color.Green
                Dr6 = D
            End If
            ' Dr is the smallest of the six, so a single side left at 0 makes Dr 0. Example: Dr1 =
            ' 0.75 from spacing and Dr3 = 0.749 from an edge give Dr = 0.749.
            Dr = Dr1
            If Dr > Dr2 Then Dr = Dr2
            If Dr > Dr3 Then Dr = Dr3
            If Dr > Dr4 Then Dr = Dr4
            If Dr > Dr5 Then Dr = Dr5
            If Dr > Dr6 Then Dr = Dr6

            ' The offer appears only for 0 < Dr < D; Dr = 0 (some side failing both limits) or Dr
            ' = D (everything passing) hides it. The message concatenates Dr unrounded, so SX / 4
            ' can show many decimals.
            If (Dr > 0) And (Dr < D) Then
                Text1.Visible = True
                Command2.Visible = True
                Text1.Text = "OPTION: The current anchor arrangenment does not satisfy ACI 318 Section D.8. However, Section D.8.4 allows using a reduced anchor diameter of " & Dr & " in. for the purpose of strength calculations. If you choose to do this, click 'Revise Diameter'. Otherwise, click 'OK' and run the program with the actual anchor diameter."

            End If

            If (Dr = 0) Or (Dr = D) Then
                Text1.Visible = False
                Command2.Visible = False
                Text1.Text = ""

            End If

        End If
        ' For torqued anchors, spacing and all edges use a fixed 6D limit with no reduced
        ' diameter, so an offer left by an earlier not-torqued run is withdrawn.
        If Option2.Checked = True Then
            Text1.Visible = False
            Command2.Visible = False
            ' The spacing labels still read N.A. for a zero spacing, but the edge checks have no
            ' such case, so a zero edge distance reads NOT OK for any positive D.
            spmin = 6 * D
            If (SX <> 0) And (SX < spmin) Then
                Label19.Text = "NOT OK"
                Label19.ForeColor = Color.Red
            Else
                If SX <> 0 Then Label19.Text = "OK"
                If SX = 0 Then Label19.Text = "N.A."
                Label19.ForeColor = Color.Green
            End If

            If (SY <> 0) And (SY < spmin) Then
                Label20.Text = "NOT OK"
                Label20.ForeColor = Color.Red
            Else
                If SY <> 0 Then Label20.Text = "OK"
                If SY = 0 Then Label20.Text = "N.A."
                Label20.ForeColor = Color.Green
            End If

            edge = 6 * D
            If CXRIGHT < edge Then
                Label15.Text = "NOT OK"
                Label15.ForeColor = Color.Red
            Else
                Label15.Text = "OK"
                Label15.ForeColor = Color.Green
            End If

            If CXLEFT < edge Then
                Label16.Text = "NOT OK"
                Label16.ForeColor = Color.Red
            Else
                Label16.Text = "OK"
                Label16.ForeColor = Color.Green
            End If

            If CYTOP < edge Then
                Label17.Text = "NOT OK"
                Label17.ForeColor = Color.Red
            Else
                Label17.Text = "OK"
                Label17.ForeColor = Color.Green
            End If

            If CYBOTTOM < edge Then
                Label18.Text = "NOT OK"
                Label18.ForeColor = Color.Red
            Else
                Label18.Text = "OK"
                Label18.ForeColor = Color.Green
            End If

        End If

    End Sub
    ''' <summary>
    ''' Uses the same spacing, edge and minimum scheme as Calculate, but spmin is 6D and every edge
    ''' rule is raised to at least 6D (8D or 10D for expansion anchors); undercut and expansion also
    ''' test Heff against Ha. The three branches differ only in these points.
    ''' </summary>
    Sub Calculate_1()

        D = Val(Form1.Text2.Text)
        Area = Val(Form1.Text3.Text)
        SX = Val(Form1.Text10.Text)
        SY = Val(Form1.Text11.Text)
        CXLEFT = Val(Form1.Text12.Text)
        CXRIGHT = Val(Form1.Text13.Text)
        CYTOP = Val(Form1.Text14.Text)
        CYBOTTOM = Val(Form1.Text15.Text)
        Heff = Val(Form1.Text4.Text)
        Ha = Val(Form1.Text5.Text)
        ' Hides Option1, Option2 and Panel2 and shows Panel3, since these types have no
        ' torqued/not-torqued choice here.
        Option1.Visible = False
        Option2.Visible = False
        Panel2.Visible = False
        Panel3.Visible = True

        If Form1.Combo1.Text = "Adhesive" Then
            Dr1 = 0.0#
            Dr2 = 0.0#
            Dr = 0
            ' spmin is 6D, but the reduction is still SX / 4, so it falls below D only when SX <
            ' 4D; e.g. D = 1 and SX = 5 reads NOT OK, yet Dr1 = 1.25, so spacing alone offers no
            ' smaller diameter.
            spmin = 6 * D
            If (SX <> 0) And (SX < spmin) Then
                Label21.Text = "NOT OK"
                Label21.ForeColor = Color.Red
                Dr1 = SX / 4
            Else
                If SX <> 0 Then Label21.Text = "OK"
                If SX = 0 Then Label21.Text = "N.A."
                Label21.ForeColor = Color.Green
                Dr1 = D
            End If

            If (SY <> 0) And (SY < spmin) Then
                Label12.Text = "NOT OK"
                Label12.ForeColor = Color.Red
                Dr2 = SY / 4
            Else
                If SY <> 0 Then Label12.Text = "OK"
                If SY = 0 Then Label12.Text = "N.A."
                Label12.ForeColor = Color.Green
                Dr2 = D
            End If

            altD = 0.0#
            edge2 = 0.0#
            edge = 0.0#
            Dr3 = 0.0#
            Dr4 = 0.0#
            Dr5 = 0.0#
            Dr6 = 0.0#

            ' Max takes the larger of the option's distance and 6D: D = 0.5 gives Max(3.25, 3) =
            ' 3.25, and D = 1 gives Max(3.5, 6) = 6.
            If Option3.Checked = True Then
                edge = Max((3 + (D / 2)), 6 * D)
            End If

            ' With D ≥ 0.75, edge2 = Max(1.8745, 4.494) = 4.494, so a side needs 4.494 to earn the
            ' 0.749 fallback.
            If Option4.Checked = True Then
                If D >= 0.75 Then
                    edge = Max((2 + (D / 2)), 6 * D)
                    altD = 0.749
                    edge2 = Max(1.5 + (altD / 2), 6 * altD)
                End If
                If D < 0.75 Then
                    edge = Max((1.5 + (D / 2)), 6 * D)
                End If
            End If

            ' For D > 1.375, the fallback needs Max(1.4375, 8.25) = 8.25.
            If Option5.Checked = True Then
                If D > 1.375 Then
                    edge = Max((1.5 + (D / 2)), 6 * D)
                    altD = 1.375
                    edge2 = Max(0.75 + (altD / 2), 6 * altD)
                End If
                If D <= 1.375 Then
                    edge = Max((0.75 + (D / 2)), 6 * D)
                End If
            End If

            If Option6.Checked = True Then
                edge = Max((1.5 + (D / 2)), 6 * D)
            End If

            ' Each side's value follows the same rule as in Calculate: D on a pass, altD when it
            ' meets only edge2, otherwise 0.
            If CXRIGHT < edge Then
                Label14.Text = "NOT OK"
                Label14.ForeColor = Color.Red
                If CXRIGHT >= edge2 Then Dr3 = altD
            Else
                Label14.Text = "OK"
                Label14.ForeColor = Color.Green
                Dr3 = D
            End If

            If CXLEFT < edge Then
                Label13.Text = "NOT OK"
                Label13.ForeColor = Color.Red
                If CXLEFT >= edge2 Then Dr4 = altD
            Else
                Label13.Text = "OK"
                Label13.ForeColor = Color.Green
                Dr4 = D

            End If


            If CYTOP < edge Then
                Label11.Text = "NOT OK"
                Label11.ForeColor = Color.Red
                If CYTOP >= edge2 Then Dr5 = altD
            Else
                Label11.Text = "OK"
                Label11.ForeColor = Color.Green
                Dr5 = D
            End If


            If CYBOTTOM < edge Then
                Label10.Text = "NOT OK"
                Label10.ForeColor = Color.Red
                If CYBOTTOM >= edge2 Then Dr6 = altD
            Else
                Label10.Text = "OK"
                Label10.ForeColor = Color.Green
                Dr6 = D
            End If
            Dr = Dr1
            If Dr > Dr2 Then Dr = Dr2
            If Dr > Dr3 Then Dr = Dr3
            If Dr > Dr4 Then Dr = Dr4
            If Dr > Dr5 Then Dr = Dr5
            If Dr > Dr6 Then Dr = Dr6

            If (Dr > 0) And (Dr < D) Then
                Text1.Visible = True
                Command2.Visible = True
                Text1.Text = "OPTION: The current anchor arrangenment does not satisfy ACI 318 Section D.8. However, Section D.8.4 allows using a reduced anchor diameter of " & Dr & " in. for the purpose of strength calculations. If you choose to do this, click 'Revise Diameter'. Otherwise, click 'OK' and run the program with the actual anchor diameter."

            End If

            If (Dr = 0) Or (Dr = D) Then
                Text1.Visible = False
                Command2.Visible = False
                Text1.Text = ""

            End If
            ' Hides the embedment-depth result, which only the undercut and expansion branches
            ' compute.
            Label32.Visible = False
            Label33.Visible = False

        End If

        ' Repeats the adhesive checks unchanged, then adds the depth test.
        If Form1.Combo1.Text = "Undercut" Then
            Dr1 = 0.0#
            Dr2 = 0.0#
            Dr = 0
            spmin = 6 * D
            If (SX <> 0) And (SX < spmin) Then
                Label21.Text = "NOT OK"
                Label21.ForeColor = Color.Red
                Dr1 = SX / 4
            Else
                If SX <> 0 Then Label21.Text = "OK"
                If SX = 0 Then Label21.Text = "N.A."
                Label21.ForeColor = Color.Green
                Dr1 = D
            End If

            If (SY <> 0) And (SY < spmin) Then
                Label12.Text = "NOT OK"
                Label12.ForeColor = Color.Red
                Dr2 = SY / 4
            Else
                If SY <> 0 Then Label12.Text = "OK"
                If SY = 0 Then Label12.Text = "N.A."
                Label12.ForeColor = Color.Green
                Dr2 = D
            End If

            altD = 0.0#
            edge2 = 0.0#
            edge = 0.0#
            Dr3 = 0.0#
            Dr4 = 0.0#
            Dr5 = 0.0#
            Dr6 = 0.0#

            If Option3.Checked = True Then
                edge = Max((3 + (D / 2)), 6 * D)
            End If

            If Option4.Checked = True Then
                If D >= 0.75 Then
                    edge = Max((2 + (D / 2)), 6 * D)
                    altD = 0.749
                    edge2 = Max(1.5 + (altD / 2), 6 * altD)
                End If
                If D < 0.75 Then
                    edge = Max((1.5 + (D / 2)), 6 * D)
                End If
            End If

            If Option5.Checked = True Then
                If D > 1.375 Then
                    edge = Max((1.5 + (D / 2)), 6 * D)
                    altD = 1.375
                    edge2 = Max(0.75 + (altD / 2), 6 * altD)
                End If
                If D <= 1.375 Then
                    edge = Max((0.75 + (D / 2)), 6 * D)
                End If
            End If

            If Option6.Checked = True Then
                edge = Max((1.5 + (D / 2)), 6 * D)
            End If

            If CXRIGHT < edge Then
                Label14.Text = "NOT OK"
                Label14.ForeColor = Color.Red
                If CXRIGHT >= edge2 Then Dr3 = altD
            Else
                Label14.Text = "OK"
                Label14.ForeColor = Color.Green
                Dr3 = D
            End If

            If CXLEFT < edge Then
                Label13.Text = "NOT OK"
                Label13.ForeColor = Color.Red
                If CXLEFT >= edge2 Then Dr4 = altD
            Else
                Label13.Text = "OK"
                Label13.ForeColor = Color.Green
                Dr4 = D

            End If


            If CYTOP < edge Then
                Label11.Text = "NOT OK"
                Label11.ForeColor = Color.Red
                If CYTOP >= edge2 Then Dr5 = altD
            Else
                Label11.Text = "OK"
                Label11.ForeColor = Color.Green
                Dr5 = D
            End If


            If CYBOTTOM < edge Then
                Label10.Text = "NOT OK"
                Label10.ForeColor = Color.Red
                If CYBOTTOM >= edge2 Then Dr6 = altD
            Else
                Label10.Text = "OK"
                Label10.ForeColor = Color.Green
                Dr6 = D
            End If
            Dr = Dr1
            If Dr > Dr2 Then Dr = Dr2
            If Dr > Dr3 Then Dr = Dr3
            If Dr > Dr4 Then Dr = Dr4
            If Dr > Dr5 Then Dr = Dr5
            If Dr > Dr6 Then Dr = Dr6

            If (Dr > 0) And (Dr < D) Then
                Text1.Visible = True
                Command2.Visible = True
                Text1.Text = "OPTION: The current anchor arrangenment does not satisfy ACI 318 Section D.8. However, Section D.8.4 allows using a reduced anchor diameter of " & Dr & " in. for the purpose of strength calculations. If you choose to do this, click 'Revise Diameter'. Otherwise, click 'OK' and run the program with the actual anchor diameter."

            End If

            If (Dr = 0) Or (Dr = D) Then
                Text1.Visible = False
                Command2.Visible = False
                Text1.Text = ""

            End If
            ' Heff must not exceed the larger of two-thirds of Ha and Ha minus 4: Ha = 12 gives
            ' Max(8, 8) = 8, Ha = 18 gives 14, and Ha = 6 gives 4. Load has already required both
            ' values to be positive for this type.
            If Heff > Max((2 / 3 * Ha), (Ha - 4)) Then
                Label33.Text = "NOT OK"
                Label33.ForeColor = Color.Red
            Else
                Label33.Text = "OK"
                Label33.ForeColor = Color.Green
            End If
            Label32.Visible = True
            Label33.Visible = True
        End If

        ' Differs from the undercut branch only in the edge multiplier.
        If Form1.Combo1.Text = "Expansion" Then
            Dr1 = 0.0#
            Dr2 = 0.0#
            Dr = 0
            ' Spacing stays at 6D whatever the torque answer; only the edge distances use
            ' expedgemult.
            spmin = 6 * D
            If (SX <> 0) And (SX < spmin) Then
                Label21.Text = "NOT OK"
                Label21.ForeColor = Color.Red
                Dr1 = SX / 4
            Else
                If SX <> 0 Then Label21.Text = "OK"
                If SX = 0 Then Label21.Text = "N.A."
                Label21.ForeColor = Color.Green
                Dr1 = D
            End If

            If (SY <> 0) And (SY < spmin) Then
                Label12.Text = "NOT OK"
                Label12.ForeColor = Color.Red
                Dr2 = SY / 4
            Else
                If SY <> 0 Then Label12.Text = "OK"
                If SY = 0 Then Label12.Text = "N.A."
                Label12.ForeColor = Color.Green
                Dr2 = D
            End If

            altD = 0.0#
            edge2 = 0.0#
            edge = 0.0#
            Dr3 = 0.0#
            Dr4 = 0.0#
            Dr5 = 0.0#
            Dr6 = 0.0#
            ' The multiplier is 8 after a Yes (torque-controlled) and 10 after a No, from Load's
            ' prompt. Example: D = 0.5 under Option6 gives Max(1.75, 5) = 5 with the multiplier
            ' 10, or 4 with 8.
            If exp_torque = 1 Then expedgemult = 8
            If exp_torque = 0 Then expedgemult = 10
            If Option3.Checked = True Then
                edge = Max((3 + (D / 2)), (expedgemult) * D)
            End If

            If Option4.Checked = True Then
                If D >= 0.75 Then
                    edge = Max((2 + (D / 2)), (expedgemult) * D)
                    altD = 0.749
                    edge2 = Max(1.5 + (altD / 2), (expedgemult) * altD)
                End If
                If D < 0.75 Then
                    edge = Max((1.5 + (D / 2)), (expedgemult) * D)
                End If
            End If

            If Option5.Checked = True Then
                If D > 1.375 Then
                    ' With D > 1.375 and the multiplier 10, edge2 = Max(1.4375, 13.75) = 13.75.
                    edge = Max((1.5 + (D / 2)), (expedgemult) * D)
                    altD = 1.375
                    edge2 = Max(0.75 + (altD / 2), (expedgemult) * altD)
                End If
                If D <= 1.375 Then
                    edge = Max((0.75 + (D / 2)), (expedgemult) * D)
                End If
            End If

            If Option6.Checked = True Then
                edge = Max((1.5 + (D / 2)), (expedgemult) * D)
            End If

            If CXRIGHT < edge Then
                Label14.Text = "NOT OK"
                Label14.ForeColor = Color.Red
                If CXRIGHT >= edge2 Then Dr3 = altD
            Else
                Label14.Text = "OK"
                Label14.ForeColor = Color.Green
                Dr3 = D
            End If

            If CXLEFT < edge Then
                Label13.Text = "NOT OK"
                Label13.ForeColor = Color.Red
                If CXLEFT >= edge2 Then Dr4 = altD
            Else
                Label13.Text = "OK"
                Label13.ForeColor = Color.Green
                Dr4 = D

            End If


            If CYTOP < edge Then
                Label11.Text = "NOT OK"
                Label11.ForeColor = Color.Red
                If CYTOP >= edge2 Then Dr5 = altD
            Else
                Label11.Text = "OK"
                Label11.ForeColor = Color.Green
                Dr5 = D
            End If


            If CYBOTTOM < edge Then
                Label10.Text = "NOT OK"
                Label10.ForeColor = Color.Red
                If CYBOTTOM >= edge2 Then Dr6 = altD
            Else
                Label10.Text = "OK"
                Label10.ForeColor = Color.Green
                Dr6 = D
            End If
            Dr = Dr1
            If Dr > Dr2 Then Dr = Dr2
            If Dr > Dr3 Then Dr = Dr3
            If Dr > Dr4 Then Dr = Dr4
            If Dr > Dr5 Then Dr = Dr5
            If Dr > Dr6 Then Dr = Dr6

            If (Dr > 0) And (Dr < D) Then
                Text1.Visible = True
                Command2.Visible = True
                Text1.Text = "OPTION: The current anchor arrangenment does not satisfy ACI 318 Section D.8. However, Section D.8.4 allows using a reduced anchor diameter of " & Dr & " in. for the purpose of strength calculations. If you choose to do this, click 'Revise Diameter'. Otherwise, click 'OK' and run the program with the actual anchor diameter."

            End If

            If (Dr = 0) Or (Dr = D) Then
                Text1.Visible = False
                Command2.Visible = False
                Text1.Text = ""

            End If
            ' Applies the same depth limit as the undercut branch.
            If Heff > Max((2 / 3 * Ha), (Ha - 4)) Then
                Label33.Text = "NOT OK"
                Label33.ForeColor = Color.Red
            Else
                Label33.Text = "OK"
                Label33.ForeColor = Color.Green
            End If
            Label32.Visible = True
            Label33.Visible = True

        End If


    End Sub
End Class
