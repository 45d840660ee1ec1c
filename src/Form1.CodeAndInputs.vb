' Copies user input from this form's text boxes, check boxes, radio buttons and combo boxes into
' form-level variables such as code, D529, Tcb529, omega, bondcat and ifplate, and keeps enabled
' states and label texts consistent with those choices. The design-code combo Combo92 drives most
' of this: it picks the label wording, which reinforcement and omega inputs are editable, and
' which load-combination options Combo93 offers. It can also switch the code when Combo1 holds
' "Adhesive". Numeric boxes are read with Val, so empty or non-numeric text becomes 0. Several
' handlers store input only when Title is not the free-edition string. Some handlers write into
' other boxes, which raises those boxes' own handlers in turn.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form codes"
    ''' <summary>
    ''' The code checks are separate If blocks, not ElseIf, so they run top to bottom. If the 318-05
    ''' or 318-08 block rewrites code to "ACI 318-11", the 318-11 block then runs in the same call
    ''' and sets its own labels and load-combination list.
    ''' </summary>
    Private Sub Combo92_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo92.SelectedIndexChanged
        code = Combo92.Text

        ' The bold font is rebuilt and applied to Combo93 on every selection, whatever code is
        ' chosen.
        Dim mynewfont1 As New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
        Combo93.Font = mynewfont1
        If code = "ACI 318-05" Then
            ' Under 318-05 the anchor-reinforcement strengths are forced to zero with their flags
            ' set to "NO". If the boxes held other text, setting "0.0" raises their TextChanged
            ' handlers, which store Tcb529, Vcb629x and Vcb629y as 0.
            D529 = "NO" : D629x = "NO" : D629y = "NO"
            TextBox81.Text = Format(0, "0.0") : TextBox82.Text = Format(0, "0.0") : TextBox83.Text = Format(0, "0.0")

            TextBox81.Enabled = False : TextBox82.Enabled = False : TextBox83.Enabled = False ' D5.2.9&D6.2.9

            ' Omega is fixed at 2.5 and locked. The text change fires TextBox1110_TextChanged,
            ' which stores 2.5 in omega unless this is the free edition.
            TextBox1110.Text = "2.5" : TextBox1110.Enabled = False
            Label111.Text = "- Per ACI 318-05 Section D.3.3.5 for tension and shear"
            Label1119.Text = "- Per 2006 IBC Section 1908.1.16 for tension and shear"
            ' Text is set before the items are added, so the default shows even though the list is
            ' empty at that moment.
            Combo93.Items.Clear() : Combo93.Text = String.Empty : Combo93.Text = "ACI 318 Section 9.2"
            Combo93.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})

            ' Example: selecting 318-05 with Combo1 = "Adhesive" shows the message and sets code
            ' to "ACI 318-11". The reinforcement boxes stay disabled and zeroed from the lines
            ' above, while the 318-11 block below re-enables the omega box.
            If Combo1.Text = "Adhesive" Then
                MessageBox.Show("Adhesive anchors are not allowed in " & code & ". Quick Anchor switches to ACI 318-11.")
                Combo92.Text = "ACI 318-11" : code = "ACI 318-11"
            End If

            ' A non-empty LC replaces the default, so an earlier load-combination choice survives
            ' a change of code.
            If LC <> "" Then Combo93.Text = LC

        End If

        ' Unlike 318-05, 318-08 re-enables the three reinforcement boxes without resetting their
        ' values. Omega is still locked at 2.5.
        If code = "ACI 318-08" Then
            TextBox81.Enabled = True : TextBox82.Enabled = True : TextBox83.Enabled = True
            TextBox1110.Text = "2.5" : TextBox1110.Enabled = False 'omega
            Label111.Text = "- Per ACI 318-08 Section D.3.3.5 for tension and shear"
            Label1119.Text = "- Per ACI 318-08 Section D.3.3.6 for tension and shear"

            Combo93.Items.Clear() : Combo93.Text = String.Empty : Combo93.Text = "ACI 318 Section 9.2"
            Combo93.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
            If Combo1.Text = "Adhesive" Then
                MessageBox.Show("Adhesive anchors are not allowed in " & code & ". Quick Anchor switches to ACI 318-11.")
                Combo92.Text = "ACI 318-11" : code = "ACI 318-11"
            End If
            If LC <> "" Then Combo93.Text = LC
        End If

        ' The omega box is unlocked here but its text is not reset, so it keeps whatever value it
        ' last held, for example 2.5 from a 318-05 or 318-08 selection.
        If code = "ACI 318-11" Then
            If Title <> "Quick Anchor v3 Free Edition" Then TextBox1110.Enabled = True
            Label111.Text = "- Per ACI 318-11 Sections D.3.3.4.3(b) and D.3.3.4.3(c) for tension, and D.3.3.5.3(a) and D.3.3.5.3(b) for shear"
            Label1119.Text = "- Per ACI 318-11 sections D.3.3.4.3(d) for tension, and D.3.3.5.3(c) for shear"
            Combo93.Items.Clear() : Combo93.Text = String.Empty : Combo93.Text = "ACI 318 Section 9.2"
            Combo93.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
            If LC <> "" Then Combo93.Text = LC

        End If

        ' 318-14 offers a single load-combination entry instead of the two used for the older
        ' codes.
        If code = "ACI 318-14" Then
            If Title <> "Quick Anchor v3 Free Edition" Then TextBox1110.Enabled = True
            Label111.Text = "- Per ACI 318-14 sections 17.2.3.4.3(b) and 17.2.3.4.3(c) for tension, and 17.2.3.5.3(a) and 17.2.3.5.3(b) for shear"
            Label1119.Text = "- Per ACI 318-14 sections 17.2.3.4.3(d) for tension, and 17.2.3.5.3(c) for shear"
            Combo93.Items.Clear() : Combo93.Text = String.Empty : Combo93.Text = "ACI 318 Section 5.3" : Combo93.Items.Add("ACI 318 Section 5.3")
            If LC <> "" Then Combo93.Text = LC

        End If

        ' Chapter 17 references are used only for 318-14. Every other value of code, including an
        ' unrecognised one, gets the Appendix D references in the Else branch.
        If code = "ACI 318-14" Then
            Label52.Text = "If anchor reinforcement for tension is provided in accordance with ACI 318-14 [17.4.2.9] and Fig [R17.4.2.9], " & vbCrLf & "enter the design strength of anchor reinforcement (0.75 As fy)"
            Label50.Text = "If anchor reinforcement for shear is provided in accordance with ACI 318-14 [17.5.2.9] " & vbCrLf & "and Fig [R17.5.2.9], enter the design strength of anchor reinforcement (0.75 As fy)"

            Label108.Text = "(See ACI 318-14 [17.4.2.2])"
            Label106.Text = "(See ACI 318-14 [17.4.2.7])"
            Label103.Text = "kips  ......(See ACI 318-14 [17.5.1.2])"
            Label107.Text = "......(See ACI 318-14 [17.4.2.6])"
            Label104.Text = "kips......  (See ACI 318-14 [17.4.3.1])"
            Label19.Text = "Qualified for use in cracked concrete (See ACI 318-14 [17.4.2.6])"
            Label20.Text = "Torque-controlled expansion anchor with a distance sleeve seprated from expansion sleeve (See ACI 318-14 [17.5.2.2])"
            Label113.Text = "Select one of the two conditions below for bond strengths based on ACI 318-14 Table [17.4.5.2] (provided conditions a through e of " & vbCrLf & "section [17.4.5.2] are satisfied), or select 'Custom' to use bond strengths obtained from tests done in accordance with ACI 355.4."
            Label39.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anchor diameter AND reinforcement is provided at the corners " & vbCrLf & "(for applying ACI 318-14 [17.5.2.3])"
            GroupBox101.Text = "Sustained loads. For adhesive anchors only. See 17.3.1.2"
        Else
            Label52.Text = "If anchor reinforcement for tension is provided in accordance with ACI 318 [D.5.2.9] and Fig [RD.5.2.9], " & vbCrLf & "enter the design strength of anchor reinforcement (0.75 As fy)"
            Label50.Text = "If anchor reinforcement for shear is provided in accordance with ACI 318 [D.6.2.9] " & vbCrLf & "and Fig [RD.6.2.9], enter the design strength of anchor reinforcement (0.75 As fy)"

            Label108.Text = "(See ACI 318 [D.5.2.2])"
            Label106.Text = "(See ACI 318 [D.5.2.7])"
            Label103.Text = "kips  ......(See ACI 318 [D.6.1.2])"
            Label107.Text = "......(See ACI 318 [D.5.2.6])"
            Label104.Text = "kips......  (See ACI 318 [D.5.3.1])"
            Label19.Text = "Qualified for use in cracked concrete (See ACI 318 [D.5.2.6])"
            Label20.Text = "Torque-controlled expansion anchor with a distance sleeve seprated from expansion sleeve (See ACI 318 [D.6.2.2])"
            Label113.Text = "Select one of the two conditions below for bond strengths based on ACI 318 Table [D.5.5.2] (provided conditions a through e of " & vbCrLf & "section [D.5.5.2] are satisfied), or select 'Custom' to use bond strengths obtained from tests done in accordance with ACI 355.4."
            Label39.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anchor diameter AND reinforcement is provided at the corners " & vbCrLf & "(for applying ACI 318 [D.6.2.3])"
            GroupBox101.Text = "Sustained loads. For adhesive anchors only. See D.4.1.2"
        End If
    End Sub
    ''' <summary>
    ''' Val reads the leading number, so "12.5" gives Tcb529 = 12.5 with D529 = "YES", while "" or
    ''' "abc" gives 0 with "NO". A negative entry is replaced by "0.0", which re-enters this handler
    ''' and takes the zero branch.
    ''' </summary>
    Private Sub TextBox81_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox81.TextChanged
        If Val(TextBox81.Text) < 0 Then
            MessageBox.Show("Please enter zero or positive values for the design strength of anchor reinforcement")
            TextBox81.Text = Format(0, "0.0") : TextBox81.SelectAll()
        ElseIf Val(TextBox81.Text) = 0 Then
            Tcb529 = Val(TextBox81.Text) : D529 = "NO"
        Else
            Tcb529 = Val(TextBox81.Text) : D529 = "YES"
        End If
    End Sub
    ''' <summary>
    ''' Same rule as TextBox81, for the x-direction shear reinforcement: Vcb629x and the D629x flag.
    ''' </summary>
    Private Sub TextBox82_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox82.TextChanged
        If Val(TextBox82.Text) < 0 Then
            MessageBox.Show("Please enter zero or positive values for the design strength of anchor reinforcement")
            TextBox82.Text = Format(0, "0.0") : TextBox82.SelectAll()
        ElseIf Val(TextBox82.Text) = 0 Then
            Vcb629x = Val(TextBox82.Text) : D629x = "NO"
        Else
            Vcb629x = Val(TextBox82.Text) : D629x = "YES"
        End If
    End Sub
    ''' <summary>
    ''' Same rule again for the y-direction shear reinforcement: Vcb629y and the D629y flag.
    ''' </summary>
    Private Sub TextBox83_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox83.TextChanged
        If Val(TextBox83.Text) < 0 Then
            MessageBox.Show("Please enter zero or positive values for the design strength of anchor reinforcement")
            TextBox83.Text = Format(0, "0.0") : TextBox83.SelectAll()
        ElseIf Val(TextBox83.Text) = 0 Then
            Vcb629y = Val(TextBox83.Text) : D629y = "NO"
        Else
            Vcb629y = Val(TextBox83.Text) : D629y = "YES"
        End If
    End Sub
    ''' <summary>
    ''' The welded flag is stored as the string "YES" or "NO", not as a Boolean.
    ''' </summary>
    Private Sub CheckBox71_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox71.CheckedChanged
        If CheckBox71.Checked = True Then welded = "YES"
        If CheckBox71.Checked = False Then welded = "NO"

    End Sub
    Private Sub CheckBox72_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox72.CheckedChanged

        ' D623 mirrors CheckBox72 as "YES" or "NO".
        If CheckBox72.Checked = True Then D623 = "YES"
        If CheckBox72.Checked = False Then D623 = "NO"

    End Sub
    Private Sub TextBox117_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox117.TextChanged
        ' In the free edition, edits to this box and the next three are ignored, so Nuatt, Vuxatt,
        ' Vuyatt and omega keep their previous values.
        If Title <> "Quick Anchor v3 Free Edition" Then Nuatt = Val(TextBox117.Text)
    End Sub
    Private Sub TextBox118_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox118.TextChanged
        If Title <> "Quick Anchor v3 Free Edition" Then Vuxatt = Val(TextBox118.Text)

    End Sub
    Private Sub TextBox119_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox119.TextChanged
        If Title <> "Quick Anchor v3 Free Edition" Then Vuyatt = Val(TextBox119.Text)
    End Sub
    Private Sub TextBox1110_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1110.TextChanged
        If Title <> "Quick Anchor v3 Free Edition" Then omega = Val(TextBox1110.Text)
    End Sub
    ''' <summary>
    ''' Only the newly checked button writes category. The event raised when a button is unchecked
    ''' does nothing, so category always matches the checked one of the three.
    ''' </summary>
    Private Sub RadioButton121_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton121.CheckedChanged
        If RadioButton121.Checked = True Then category = 1
    End Sub
    Private Sub RadioButton122_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton122.CheckedChanged
        If RadioButton122.Checked = True Then category = 2
    End Sub
    Private Sub RadioButton123_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton123.CheckedChanged
        If RadioButton123.Checked = True Then category = 3
    End Sub
    Private Sub TextBox134_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox134.TextChanged
        ' These parameters are taken with Val and no range check, so non-numeric text stores 0.
        kcp = Val(TextBox134.Text)
    End Sub
    Private Sub TextBox135_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox135.TextChanged
        CHIcnp = Val(TextBox135.Text)
    End Sub
    Private Sub TextBox137_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox137.TextChanged
        cacp = Val(TextBox137.Text)
    End Sub
    Private Sub TextBox136_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox136.TextChanged
        Tpp = Val(TextBox136.Text)
    End Sub
    Private Sub TextBox138_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox138.TextChanged
        Vsap = Val(TextBox138.Text)
    End Sub
    Private Sub TextBox139_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox139.TextChanged
        lambap = Val(TextBox139.Text)
    End Sub
    Private Sub CheckBox131_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox131.CheckedChanged
        ' PostCr and PostTr use "Yes"/"No" in mixed case, unlike the upper-case flags elsewhere,
        ' so any comparison must match that casing.
        If CheckBox131.Checked = True Then PostCr = "Yes"
        If CheckBox131.Checked = False Then PostCr = "No"
    End Sub
    Private Sub CheckBox132_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox132.CheckedChanged
        If CheckBox132.Checked = True Then PostTr = "Yes"
        If CheckBox132.Checked = False Then PostTr = "No"
    End Sub
    Private Sub RadioButton144_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton144.CheckedChanged
        If RadioButton144.Checked = True Then
            ' Bond category 1 fills in and locks fixed bond stresses of 650 and 200 and stores
            ' them in tuncr and tcr. Writing the boxes raises TextBox141/142_TextChanged, but
            ' those store only while RadioButton146 is checked, so the custom values in tuncrp and
            ' tcrp are left alone.
            bondcat = 1 : TextBox141.Text = 650 : TextBox142.Text = 200
            tuncr = 650 : tcr = 200
            TextBox141.Enabled = False : TextBox142.Enabled = False
        End If
    End Sub
    Private Sub RadioButton145_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton145.CheckedChanged
        If RadioButton145.Checked = True Then
            ' Category 2 stores its fixed 1000 and 300 in tuncrCode and tcrCode, not in tuncr and
            ' tcr as category 1 does.
            bondcat = 2 : TextBox141.Text = 1000 : TextBox142.Text = 300
            tuncrCode = 1000 : tcrCode = 300
            TextBox141.Enabled = False : TextBox142.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Choosing Custom restores the last custom stresses, but only if they are nonzero, then
    ''' unlocks the boxes. In the free edition nothing happens and the boxes stay locked.
    ''' </summary>
    Private Sub RadioButton146_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton146.CheckedChanged
        If Title <> "Quick Anchor v3 Free Edition" Then
            If RadioButton146.Checked = True Then
                If tuncrp <> 0 Then TextBox141.Text = tuncrp
                If tcrp <> 0 Then TextBox142.Text = tcrp
                TextBox141.Enabled = True : TextBox142.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Typing a stress marks bondcat as 3 only while Custom is selected. This is what keeps the
    ''' preset values written by categories 1 and 2 from counting as custom input.
    ''' </summary>
    Private Sub TextBox141_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox141.TextChanged
        If Title <> "Quick Anchor v3 Free Edition" Then
            If RadioButton146.Checked = True Then
                bondcat = 3
                tuncrp = Val(TextBox141.Text)
            End If
        End If
    End Sub
    Private Sub TextBox142_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox142.TextChanged
        If Title <> "Quick Anchor v3 Free Edition" Then
            If RadioButton146.Checked = True Then
                bondcat = 3
                tcrp = Val(TextBox142.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A zero or blank value here zeroes its companion box TextBox1012. Without a base plate, a
    ''' nonzero value combined with a nonzero TextBox161 or TextBox162 is treated as an eccentric
    ''' axial load and rejected, and both boxes are reset.
    ''' </summary>
    Private Sub TextBox1013_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1013.TextChanged
        If Val(TextBox1013.Text) = 0 Then TextBox1012.Text = 0
        If CheckBox151.Checked = False And Val(TextBox1013.Text) <> 0 And (Val(TextBox161.Text) <> 0 Or Val(TextBox162.Text) <> 0) Then
            MsgBox("Eccentric axial load cannot be applied to the anchor arrangement w/o base plate!")
            TextBox1013.Text = 0 : TextBox1012.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Each of these handlers zeroes its companion box when its own value becomes zero or blank.
    ''' </summary>
    Private Sub TextBox1015_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1015.TextChanged
        If Val(TextBox1015.Text) = 0 Then TextBox1014.Text = 0

    End Sub
    Private Sub TextBox1017_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1017.TextChanged
        If Val(TextBox1017.Text) = 0 Then TextBox1016.Text = 0

    End Sub
    Private Sub TextBox1022_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1022.TextChanged
        If Val(TextBox1022.Text) = 0 Then TextBox1021.Text = 0

    End Sub
    Private Sub TextBox1024_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1024.TextChanged
        If Val(TextBox1024.Text) = 0 Then TextBox1023.Text = 0

    End Sub
    Private Sub TextBox1026_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1026.TextChanged
        If Val(TextBox1026.Text) = 0 Then TextBox1025.Text = 0

    End Sub
    ''' <summary>
    ''' Base plate toggle. When checked it enables the plate inputs, with TextBox1019/1020 enabled
    ''' only for adhesive anchors. When unchecked it blanks and disables them, and unchecking
    ''' CheckBox71 sets welded to "NO" through its handler.
    ''' </summary>
    Private Sub CheckBox151_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox151.CheckedChanged
        If CheckBox151.Checked = True Then
            ifplate = "YES"
            GroupBox151.Enabled = True
            TextBox1014.Enabled = True : TextBox1015.Enabled = True : TextBox1016.Enabled = True : TextBox1017.Enabled = True
            If Combo1.Text = "Adhesive" Then
                TextBox1019.Enabled = True : TextBox1020.Enabled = True
            End If
            CheckBox71.Enabled = True
        Else
            ifplate = "NO"
            GroupBox151.Enabled = False
            TextBox1014.Text = "" : TextBox1014.Enabled = False
            ' If TextBox1015 held text, blanking it runs its handler, which writes 0 back into
            ' TextBox1014 just after that box was blanked. TextBox1017 then does the same to
            ' TextBox1016.
            TextBox1015.Text = "" : TextBox1015.Enabled = False
            TextBox1016.Text = "" : TextBox1016.Enabled = False
            TextBox1017.Text = "" : TextBox1017.Enabled = False
            TextBox1019.Text = "" : TextBox1019.Enabled = False
            TextBox1020.Text = "" : TextBox1020.Enabled = False
            CheckBox71.Checked = False : CheckBox71.Enabled = False
            ' Without a plate, the values in TextBox161/162 are dropped when an axial value is
            ' present, because that combination counts as eccentric loading.
            If Val(TextBox1013.Text) <> 0 Or Val(TextBox1018.Text) <> 0 Then
                If Val(TextBox161.Text) <> 0 Or Val(TextBox162.Text) <> 0 Then
                    TextBox161.Text = 0 : TextBox162.Text = 0
                End If
            End If
            ' Headed studs are replaced by headed bolts when there is no plate.
            If Combo1.Text = "Headed Stud" Then Combo1.Text = "Headed Bolt"
            MessageBox.Show("Note: base plate will be required if there is bending moment or eccentrically applied axial load acting on the anchor(s).")
        End If
        ' initial_image runs in both branches, after every enable, text and Combo1 change above
        ' has been made.
        initial_image()
    End Sub
    Private Sub TextBox1018_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1018.TextChanged
        ' Same eccentric-load check as TextBox1013, but only this box is reset. No companion box
        ' is cleared.
        If CheckBox151.Checked = False And Val(TextBox1018.Text) <> 0 And (Val(TextBox161.Text) <> 0 Or Val(TextBox162.Text) <> 0) Then
            MsgBox("Eccentric axial load cannot be applied to the anchor arrangement w/o base plate!")
            TextBox1018.Text = 0
        End If
    End Sub
    Private Sub UpgradeLicenseKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeLicenseKeyToolStripMenuItem.Click
        ' Opens the upgrade dialog modally, owned by this form.
        FormUpgrade.ShowDialog(Me)
    End Sub
#End Region
End Class
