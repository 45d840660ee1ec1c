' Reacts to the anchor type and anchor count entries on the form. Choosing an anchor type swaps
' the diagram picture and moves the input boxes over it at a DPI-scaled position. It also enables
' either the cast-in or the post-installed group of inputs and clears their old values. Validating
' the total count and editing the row count keep the layout consistent: rows times columns must
' equal the total for a grid, and 2·rows + 2·columns − 4 must equal it for a perimeter, otherwise
' the dependent entries are cleared. dpiRATIO, IChange, ifplate, code, Title and bondcat are
' form-level state shared with the rest of the class, and System.Math supplies Max.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim dpiX As Single
        ' dpiRATIO is measured once, on the first selection, and then reused. At 144 dpi it is
        ' 1.5, so Button1.Left = 220 becomes 330 pixels; 96 is the standard Windows logical DPI.
        If dpiRATIO = 0 Then
            Using g As Graphics = CreateGraphics()
                dpiX = g.DpiX
            End Using
            dpiRATIO = dpiX / 96
        End If

        Text2.Clear()
        Text3.Clear()
        Text16.Clear()
        ' newChange groups the types: 1 for headed bolt and stud, 2 for hooks and post-installed
        ' anchors. It stays 0 for any other text.
        Dim newChange As Integer
        ' Each type block shows its own picture, hides the other five, and places the entry boxes
        ' over the drawing using coordinates given at 96 dpi.
        If Combo1.Text = "Headed Bolt" Then
            Picture2.Visible = True
            ToolTip2.Active = True
            ToolTip3.Active = False

            Picture3.Visible = False
            Picture4.Visible = False
            Picture5.Visible = False
            Picture6.Visible = False
            Picture7.Visible = False


            Text16.Visible = True
            Button1.Left = 220 * dpiRATIO
            Button1.Top = 90 * dpiRATIO
            Text2.Left = 145 * dpiRATIO
            Text2.Top = 95 * dpiRATIO
            Text3.Left = 85 * dpiRATIO
            Text3.Top = 163 * dpiRATIO
            Text16.Left = 230 * dpiRATIO
            Text16.Top = 163 * dpiRATIO
            Text4.Left = 61 * dpiRATIO
            Text4.Top = 274 * dpiRATIO
            Text5.Left = 241 * dpiRATIO
            Text5.Top = 282 * dpiRATIO
            newChange = 1
            CheckBox71.Checked = False
        End If

        If Combo1.Text = "Headed Stud" Then
            Picture3.Visible = True
            ToolTip2.Active = True
            ToolTip3.Active = False

            Picture2.Visible = False
            Picture4.Visible = False
            Picture5.Visible = False
            Picture6.Visible = False
            Picture7.Visible = False


            Text16.Visible = True
            Button1.Left = 220 * dpiRATIO
            Button1.Top = 90 * dpiRATIO
            Text2.Left = 145 * dpiRATIO
            Text2.Top = 95 * dpiRATIO
            Text3.Left = 85 * dpiRATIO
            Text3.Top = 163 * dpiRATIO
            Text16.Left = 230 * dpiRATIO
            Text16.Top = 163 * dpiRATIO
            Text4.Left = 61 * dpiRATIO
            Text4.Top = 274 * dpiRATIO
            Text5.Left = 241 * dpiRATIO
            Text5.Top = 282 * dpiRATIO
            newChange = 1
            CheckBox71.Checked = True
            ' A stud without a base plate is rejected by switching the selection back to a headed
            ' bolt. The later checks in this call then see "Headed Bolt", so none of the other
            ' type blocks match.
            If ifplate = "NO" Then
                MessageBox.Show("Headed studs cannot be used w/o base plate!")
                Combo1.Text = "Headed Bolt"
            End If
        End If

        If Combo1.Text = "J or L Hook" Then
            Picture4.Visible = True
            ToolTip2.Active = False
            ToolTip3.Active = True

            Picture2.Visible = False
            Picture3.Visible = False
            Picture5.Visible = False
            Picture6.Visible = False
            Picture7.Visible = False


            Text16.Visible = True
            Button1.Left = 220 * dpiRATIO
            Button1.Top = 90 * dpiRATIO
            Text2.Left = 145 * dpiRATIO
            Text2.Top = 95 * dpiRATIO
            Text3.Left = 85 * dpiRATIO
            Text3.Top = 163 * dpiRATIO
            Text16.Left = 229 * dpiRATIO
            Text16.Top = 162 * dpiRATIO
            Text4.Left = 112 * dpiRATIO
            Text4.Top = 279 * dpiRATIO
            Text5.Left = 251 * dpiRATIO
            Text5.Top = 282 * dpiRATIO
            newChange = 2
            CheckBox71.Checked = False
        End If

        If Combo1.Text = "Adhesive" Then
            Picture5.Visible = True
            ToolTip2.Active = False
            ToolTip3.Active = True

            Picture2.Visible = False
            Picture3.Visible = False
            Picture4.Visible = False
            Picture6.Visible = False
            Picture7.Visible = False

            ' Post-installed types hide Text16 and place Button1 30 units lower than the cast-in
            ' types do.
            Text16.Visible = False
            Button1.Left = 220 * dpiRATIO
            Button1.Top = 120 * dpiRATIO
            Text2.Left = 145 * dpiRATIO
            Text2.Top = 95 * dpiRATIO
            Text3.Left = 100 * dpiRATIO
            Text3.Top = 163 * dpiRATIO
            Text4.Left = 61 * dpiRATIO
            Text4.Top = 281 * dpiRATIO
            Text5.Left = 241 * dpiRATIO
            Text5.Top = 282 * dpiRATIO
            newChange = 2
            CheckBox71.Checked = False
            ' TextBox1018 is always enabled for adhesive; the other two boxes are enabled only
            ' when ifplate is "YES".
            TextBox1018.Enabled = True
            If ifplate = "YES" Then
                TextBox1019.Enabled = True
                TextBox1020.Enabled = True
            End If

            ' Choosing adhesive with an older design code selected forces the code to ACI 318-11
            ' by setting Combo92's text.
            If code = "ACI 318-08" Or code = "ACI 318-05" Then
                MessageBox.Show("Adhesive anchors are not allowed in " & code & ". Quick Anchor switches to ACI 318-11.")
                Combo92.Text = "ACI 318-11"
            End If


        Else
            ' This Else pairs only with the Adhesive test, so every other type, including
            ' unmatched text, disables and empties the three adhesive-only boxes.
            TextBox1018.Enabled = False
            TextBox1019.Enabled = False
            TextBox1020.Enabled = False
            TextBox1018.Text = ""
            TextBox1019.Text = ""
            TextBox1020.Text = ""

        End If

        If Combo1.Text = "Undercut" Then
            Picture6.Visible = True
            ToolTip2.Active = False
            ToolTip3.Active = True

            Picture2.Visible = False
            Picture3.Visible = False
            Picture4.Visible = False
            Picture5.Visible = False
            Picture7.Visible = False

            Text16.Visible = False
            Button1.Left = 220 * dpiRATIO
            Button1.Top = 120 * dpiRATIO
            Text2.Left = 145 * dpiRATIO
            Text2.Top = 95 * dpiRATIO
            Text3.Left = 100 * dpiRATIO
            Text3.Top = 163 * dpiRATIO
            Text4.Left = 62 * dpiRATIO
            Text4.Top = 279 * dpiRATIO
            Text5.Left = 240 * dpiRATIO
            Text5.Top = 282 * dpiRATIO
            newChange = 2
            CheckBox71.Checked = False
        End If

        If Combo1.Text = "Expansion" Then
            Picture7.Visible = True
            ToolTip2.Active = False
            ToolTip3.Active = True

            Picture2.Visible = False
            Picture3.Visible = False
            Picture4.Visible = False
            Picture5.Visible = False
            Picture6.Visible = False

            Text16.Visible = False
            Button1.Left = 220 * dpiRATIO
            Button1.Top = 120 * dpiRATIO
            Text2.Left = 145 * dpiRATIO
            Text2.Top = 95 * dpiRATIO
            Text3.Left = 100 * dpiRATIO
            Text3.Top = 163 * dpiRATIO
            Text4.Left = 62 * dpiRATIO
            Text4.Top = 279 * dpiRATIO
            Text5.Left = 240 * dpiRATIO
            Text5.Top = 282 * dpiRATIO
            newChange = 2
            CheckBox71.Checked = False
        End If
        ' The ratio is 1 only when the old and new selections are in the same group. Going from
        ' Headed Bolt (1) to J or L Hook (2) gives 0.5, so Text16 is emptied; IChange keeps the
        ' group for the next change.
        If IChange / newChange <> 1 Then
            Text16.Text = ""
        End If
        IChange = newChange
        '=====================
        If Combo1.Text = "Adhesive" Or Combo1.Text = "Undercut" Or Combo1.Text = "Expansion" Then
            CheckBox71.Enabled = False
            CheckBox72.Enabled = False
            CheckBox71.Checked = False
            CheckBox72.Checked = False
            RadioButton121.Enabled = True
            RadioButton122.Enabled = True
            RadioButton123.Enabled = True
            TextBox134.Enabled = True
            TextBox135.Enabled = True
            TextBox137.Enabled = True
            TextBox138.Enabled = True
            TextBox139.Enabled = True
            CheckBox131.Enabled = True
            CheckBox132.Enabled = True
            ' Only adhesive enables RadioButton144 and RadioButton145, and RadioButton146 stays
            ' disabled in the free edition. Undercut and expansion instead enable TextBox136 and
            ' set bondcat to 1.
            If Combo1.Text = "Adhesive" Then
                RadioButton144.Enabled = True
                RadioButton145.Enabled = True
                If Title <> "Quick Anchor v3 Free Edition" Then RadioButton146.Enabled = True
                TextBox136.Enabled = False
            Else
                RadioButton144.Enabled = False
                RadioButton145.Enabled = False
                RadioButton146.Enabled = False
                TextBox136.Enabled = True
                bondcat = 1
            End If
            ' The first option of each radio group is re-selected, so a post-installed type always
            ' starts from the same defaults.
            RadioButton121.Checked = True
            RadioButton144.Checked = True
        Else
            CheckBox71.Enabled = True
            CheckBox72.Enabled = True
            RadioButton121.Enabled = False
            RadioButton122.Enabled = False
            RadioButton123.Enabled = False
            TextBox134.Enabled = False
            TextBox135.Enabled = False
            TextBox137.Enabled = False
            TextBox138.Enabled = False
            TextBox139.Enabled = False
            CheckBox131.Enabled = False
            CheckBox132.Enabled = False
            RadioButton144.Enabled = False
            RadioButton145.Enabled = False
            RadioButton146.Enabled = False
            RadioButton121.Checked = False
            RadioButton144.Checked = False
        End If
        ' This reset runs for every type, so any change of anchor type discards the values
        ' previously entered in these fields.
        RadioButton122.Checked = False
        RadioButton123.Checked = False
        TextBox134.Text = ""
        TextBox135.Text = ""
        TextBox137.Text = ""
        TextBox136.Text = ""
        TextBox138.Text = ""
        TextBox139.Text = ""
        CheckBox131.Checked = False
        CheckBox132.Checked = False
        RadioButton145.Checked = False
        RadioButton146.Checked = False
        TextBox141.Text = ""
        TextBox142.Text = ""
    End Sub

    ''' <summary>
    ''' The parameter is declared as EventArgs, so the handler cannot cancel validation. It corrects
    ''' or clears the entries instead, and focus still leaves the box.
    ''' </summary>
    Private Sub Text1_Validating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.Validating
        ' Val returns 0 for empty or non-numeric text, so a blank box also triggers this message.
        If Val(Text1.Text) < 1 Then
            MessageBox.Show("Total number of anchors must be greater than or equal to one!")
            Text1.Text = ""
            Text8.Text = ""
            Text9.Text = ""
        End If

        ' A single anchor fixes the layout at one row and one column and locks both boxes. It also
        ' sets TextBox1025 and TextBox1026 to 0 and disables them.
        If Val(Text1.Text) = 1 Then
            Text8.Text = 1
            Text9.Text = 1
            Text8.ReadOnly = True
            Text9.ReadOnly = True
            TextBox1025.Text = 0
            TextBox1026.Text = 0
            TextBox1025.Enabled = False
            TextBox1026.Enabled = False
        End If

        If Val(Text1.Text) > 1 Then
            ' Both boxes being read-only means the previous count was 1. Unlocking them also
            ' clears the old layout and the values that depend on it.
            If Text8.ReadOnly And Text9.ReadOnly Then
                Text8.ReadOnly = False
                Text9.ReadOnly = False
                Text8.Text = ""
                Text9.Text = ""
                Text10.Text = ""
                Text12.Text = ""
                Text13.Text = ""
                Text14.Text = ""
                Text15.Text = ""
                TextBox151.Text = ""
                TextBox152.Text = ""
                TextBox153.Text = ""
                TextBox154.Text = ""
                TextBox155.Text = ""
                TextBox156.Text = ""
            ElseIf ComboBox51.Text = "Perimeter" And Val(Text1.Text) <> PerimeterAnchorCount(Val(Text8.Text), Val(Text9.Text)) Then
                Text8.Text = ""
                Text9.Text = ""
                Text10.Text = ""
                Text12.Text = ""
                Text13.Text = ""
                Text14.Text = ""
                Text15.Text = ""
                TextBox151.Text = ""
                TextBox152.Text = ""
                TextBox153.Text = ""
                TextBox154.Text = ""
                TextBox155.Text = ""
                TextBox156.Text = ""
            ElseIf ComboBox51.Text = "Grid" And Val(Text1.Text) <> Val(Text8.Text) * Val(Text9.Text) Then
                Text8.Text = ""
                Text9.Text = ""
                Text10.Text = ""
                Text12.Text = ""
                Text13.Text = ""
                Text14.Text = ""
                Text15.Text = ""
                TextBox151.Text = ""
                TextBox152.Text = ""
                TextBox153.Text = ""
                TextBox154.Text = ""
                TextBox155.Text = ""
                TextBox156.Text = ""
            End If
            TextBox1025.Enabled = True
            TextBox1026.Enabled = True
        End If

        '''''''''''''''''' Free ver.

        If Title <> "Quick Anchor v3 Free Edition" Then Exit Sub
        ' Only the free edition reaches this check. It caps the count at 4 and clears rows and
        ' columns so that they are entered again.
        If Val(Text1.Text) > 4 Then
            MsgBox("Maximum number of anchors allowed in this free version is 4")
            Text1.Text = 4
            Text8.Text = ""
            Text9.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Text8 holds the number of rows. The column count is derived from it and the total, then
    ''' written to Text9.
    ''' </summary>
    Private Sub Text8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text8.TextChanged
        If Val(Text8.Text) <> 0 Then
            Dim ncol As Integer
            ' Rows of 1, 2, the total or half the total give a perimeter with the same count as a
            ' grid, so those cases use the grid division below.
            If ComboBox51.Text = "Perimeter" AndAlso Not (Val(Text8.Text) = 1 Or Val(Text8.Text) = 2 Or Val(Text8.Text) = Val(Text1.Text) Or Val(Text8.Text) = Val(Text1.Text) / 2) Then
                ' A perimeter of r rows and c columns has 2r + 2c − 4 anchors, solved here for c.
                ' For 10 anchors and 3 rows, c = (10 − 6 + 4)/2 = 4 and the check gives 10. For 9
                ' anchors and 3 rows, 3.5 rounds to 4 on assignment to the Integer, the check
                ' gives 10 ≠ 9, and the row count is rejected.
                ncol = Max(2, (Val(Text1.Text) - 2 * Val(Text8.Text) + 4) / 2)
                If 2 * Val(Text8.Text) + 2 * ncol - 4 <> Val(Text1.Text) Then
                    MsgBox("For total " & Text1.Text & " anchors in a perimeter arrangement, number of rows cannot be  " & Text8.Text)
                    ' Clearing Text8 re-enters this handler. The nested call reads 0 and changes
                    ' nothing else, and the check below then fails, so Text9 is left as it was.
                    Text8.Text = ""
                End If
                If 2 * Val(Text8.Text) + 2 * ncol - 4 = Val(Text1.Text) Then Text9.Text = ncol

            Else
                ' Assignment to the Integer rounds the quotient, so the multiplication check
                ' catches totals that the rows do not divide. For 6 anchors in 4 rows, 1.5 rounds
                ' to 2 and 4 × 2 = 8 ≠ 6, so the entry is rejected; 6 in 2 rows gives 3 columns.
                ncol = Val(Text1.Text) / Val(Text8.Text)
                If Val(Text8.Text) * ncol <> Val(Text1.Text) Then
                    MsgBox("For total " & Text1.Text & " anchors in a grid arrangement, number of rows cannot be  " & Text8.Text)
                    Text8.Text = ""
                End If
                If Val(Text8.Text) * ncol = Val(Text1.Text) Then Text9.Text = ncol
            End If

        Else
            Text8.Text = ""
        End If

        ' With one row, Text11 is fixed at 0 and locked.
        If Val(Text8.Text) = 1 Then
            Text11.Text = 0
            Text11.ReadOnly = True
            Text11.Focus()
        End If

        If Val(Text8.Text) > 1 Then

            Dim tempText11 As String
            tempText11 = Text11.Text


            ' A "0" left over from a one-row layout is cleared together with TextBox152,
            ' TextBox155 and TextBox156 so that a real value is entered. Any other value is kept.
            If tempText11 = "0" Then
                Text11.Text = ""
                TextBox152.Text = ""
                TextBox155.Text = ""
                TextBox156.Text = ""
            Else
                Text11.Text = tempText11
            End If

            Text11.Focus()
            Text11.ReadOnly = False
            TextBox162.Enabled = True
        End If

        ' Text12 to Text15 become editable once both rows and columns are at least 1.
        If Val(Text8.Text) >= 1 And Val(Text9.Text) >= 1 Then
            Text12.ReadOnly = False
            Text13.ReadOnly = False
            Text14.ReadOnly = False
            Text15.ReadOnly = False

        End If

        ' initial_image is called only when a nonzero row count survives the checks above.
        If Val(Text8.Text) <> 0 Then initial_image()
    End Sub


End Class
