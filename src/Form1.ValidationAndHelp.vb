' Handles the main form's input checks, its close request, a size limit and its help menu items.
' Anchor edge-distance, spacing and eccentricity fields are rechecked whenever one of them loses
' focus. When an anchor layout is consistent, the base plate fields are seeded from it, and
' unlocked if ifplate is "YES". The plate handler then checks the plate against that layout in X
' and in Y. Both handlers end by calling initial_image unless a check exits early. A combo change
' sets the shared indexchange flag, and the closing handler reads it to decide whether to stay
' open.
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whenever indexchange is above zero, closing is cancelled and Form5 is shown instead;
    ''' otherwise the form disposes itself. Nothing here resets indexchange, so later close requests
    ''' keep being redirected.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If indexchange > 0 Then
            e.Cancel = True
            Form5.Show()
        Else
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Any selection change in the three combos sets the flag that makes the closing handler cancel
    ''' a direct close.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo91.SelectedIndexChanged, Combo92.SelectedIndexChanged, Combo93.SelectedIndexChanged
        indexchange = 1
    End Sub

    ''' <summary>
    ''' Runs when either field loses focus, and only once both hold positive values. Text4 may not
    ''' exceed Text5; for example, 12 against 10 clears Text4 and returns focus to it.
    ''' </summary>
    Private Sub Embedment_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.Validating, Text5.Validating
        If Val(Text4.Text) > 0 And Val(Text5.Text) > 0 Then
            If Val(Text4.Text) > Val(Text5.Text) Then
                MsgBox("Improper embedment length!")
                Text4.Text = ""
                Text4.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves nine fields, and every run rechecks all of them, not only the sender. Val
    ''' turns empty or non-numeric text into 0.
    ''' </summary>
    Private Sub Arrangement_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox162.Validating, TextBox161.Validating, Text16.Validating, Text14.Validating, Text10.Validating, Text12.Validating, Text15.Validating, Text11.Validating, Text13.Validating
        ' Empty fields are skipped, so the 1.0 minimum applies only once something is typed. A
        ' smaller value is reset to 1 and focused; the same rule follows for Text13, Text14 and
        ' Text15.
        If Text12.Text <> "" Then
            If Val(Text12.Text) < 1 Then
                MsgBox("At least 1.0 inch edge distance is required on each side!")
                Text12.Text = 1
                Text12.Focus()
            End If
        End If
        If Text13.Text <> "" Then
            If Val(Text13.Text) < 1 Then
                MsgBox("At least 1.0 inch edge distance is required on each side!")
                Text13.Text = 1
                Text13.Focus()
            End If
        End If
        If Text14.Text <> "" Then
            If Val(Text14.Text) < 1 Then
                MsgBox("At least 1.0 inch edge distance is required on each side!")
                Text14.Text = 1
                Text14.Focus()
            End If
        End If
        If Text15.Text <> "" Then
            If Val(Text15.Text) < 1 Then
                MsgBox("At least 1.0 inch edge distance is required on each side!")
                Text15.Text = 1
                Text15.Focus()
            End If
        End If
        ' An X layout counts as consistent in two cases: a single anchor (Text9 = 1) with zero
        ' spacing (Text10), or several anchors with positive spacing. In both cases the two X edge
        ' distances must also be positive.
        If ((Val(Text9.Text) = 1 And Val(Text10.Text) = 0) Or (Val(Text9.Text) > 1 And Val(Text10.Text) > 0)) And Val(Text12.Text) > 0 And Val(Text13.Text) > 0 Then
            ' Plate fields stay read-only until a plate is in use and a valid layout first
            ' appears.
            If ifplate = "YES" And TextBox151.ReadOnly = True Then
                TextBox151.ReadOnly = False
                TextBox153.ReadOnly = False
                TextBox154.ReadOnly = False
            End If
            ' The plate fields are reseeded only when the plate total differs from the anchor
            ' total, so a matching entry by the user is kept. Example: edges 3 and 3 with 3
            ' anchors at 6 give 3+12+3 = 18. The seeded plate is 6*2+1 = 13 with edges 2.5 and
            ' 2.5, which also totals 18.
            If Val(Text12.Text) + ((Val(Text9.Text) - 1) * Val(Text10.Text)) + Val(Text13.Text) <> Val(TextBox153.Text) + Val(TextBox151.Text) + Val(TextBox154.Text) Then
                TextBox151.Text = Val(Text10.Text) * (Val(Text9.Text) - 1) + 1
                TextBox153.Text = Val(Text12.Text) - 0.5
                TextBox154.Text = Val(Text13.Text) - 0.5
            End If
        End If
        ' Same as the X block, using Text8 count, Text11 spacing, Text14/Text15 edges and
        ' TextBox152/155/156.
        If ((Val(Text8.Text) = 1 And Val(Text11.Text) = 0) Or (Val(Text8.Text) > 1 And Val(Text11.Text) > 0)) And Val(Text14.Text) > 0 And Val(Text15.Text) > 0 Then
            If ifplate = "YES" And TextBox152.ReadOnly = True Then
                TextBox152.ReadOnly = False
                TextBox155.ReadOnly = False
                TextBox156.ReadOnly = False
            End If
            If Val(Text14.Text) + ((Val(Text8.Text) - 1) * Val(Text11.Text)) + Val(Text15.Text) <> Val(TextBox155.Text) + Val(TextBox152.Text) + Val(TextBox156.Text) Then
                TextBox152.Text = Val(Text11.Text) * (Val(Text8.Text) - 1) + 1
                TextBox155.Text = Val(Text14.Text) - 0.5
                TextBox156.Text = Val(Text15.Text) - 0.5
            End If
        End If
        ' The eccentricity magnitude may not exceed half the anchor span. For 3 anchors at 6 the
        ' limit is 12/2 = 6, so 6.5 is rejected. Exit Sub skips the remaining checks and the
        ' redraw.
        If Val(Text9.Text) > 0 And Val(Text10.Text) > 0 And Math.Abs(Val(TextBox161.Text)) > (Val(Text9.Text) - 1) * Val(Text10.Text) / 2 Then
            MsgBox("Improper X-eccentricity value!")
            TextBox161.Text = ""
            TextBox161.Focus()
            Exit Sub
        End If
        If Val(Text8.Text) > 0 And Val(Text11.Text) > 0 And Math.Abs(Val(TextBox162.Text)) > (Val(Text8.Text) - 1) * Val(Text11.Text) / 2 Then
            MsgBox("Improper Y-eccentricity value!")
            TextBox162.Text = ""
            TextBox162.Focus()
            Exit Sub
        End If
        ' When CheckBox151 is unchecked and TextBox1013 or TextBox1018 is nonzero, any
        ' eccentricity is forced back to zero.
        If CheckBox151.Checked = False And (Val(TextBox1013.Text) <> 0 Or Val(TextBox1018.Text) <> 0) Then
            If Val(TextBox161.Text) <> 0 Or Val(TextBox162.Text) <> 0 Then
                MsgBox("Eccentric axial load cannot be applied to the anchor arrangement w/o base plate!")
                TextBox161.Text = 0
                TextBox162.Text = 0
            End If
        End If
        ' The redraw happens after all corrections above, so it shows the adjusted values.
        initial_image()
    End Sub
    ''' <summary>
    ''' Each direction is checked only when its anchor layout meets the same consistency test as in
    ''' Arrangement_Validating, and only once the plate dimension is positive.
    ''' </summary>
    Private Sub BasePlate_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox156.Validating, TextBox155.Validating, TextBox154.Validating, TextBox153.Validating, TextBox152.Validating, TextBox151.Validating
        If ((Val(Text9.Text) = 1 And Val(Text10.Text) = 0) Or (Val(Text9.Text) > 1 And Val(Text10.Text) > 0)) And Val(Text12.Text) > 0 And Val(Text13.Text) > 0 Then
            If Val(TextBox151.Text) > 0 Then
                ' The plate must be at least the anchor span plus 1. For a span of 12, a plate of
                ' 12.5 is rejected and all three X plate fields are cleared.
                If (Val(Text9.Text) - 1) * Val(Text10.Text) > (Val(TextBox151.Text) - 1) Then
                    MsgBox("Regarding the anchor spacing, base plate dimension in X-direction should be at least " & Format((Val(Text9.Text) - 1) * Val(Text10.Text) + 1, "####.0") & " in.")
                    TextBox151.Text = ""
                    TextBox153.Text = ""
                    TextBox154.Text = ""
                    TextBox151.Focus()
                    Exit Sub
                End If
                If Val(TextBox153.Text) > 0 And Val(TextBox154.Text) > 0 Then
                    ' The two totals are compared with a 0.001 tolerance, so floating sums such as
                    ' 2.5+13+2.5 are not rejected for rounding alone.
                    If Val(Text12.Text) + ((Val(Text9.Text) - 1) * Val(Text10.Text)) + Val(Text13.Text) > Val(TextBox153.Text) + Val(TextBox151.Text) + Val(TextBox154.Text) + 0.001 Or Val(Text12.Text) + ((Val(Text9.Text) - 1) * Val(Text10.Text)) + Val(Text13.Text) < Val(TextBox153.Text) + Val(TextBox151.Text) + Val(TextBox154.Text) - 0.001 Then
                        MsgBox("Sum of edge distances and spacing for anchors incompatible with sum of edge distances and dimension for base plate in X-direction!")
                        TextBox153.Text = ""
                        TextBox154.Text = ""
                        TextBox153.Focus()
                        Exit Sub
                    ElseIf Val(Text12.Text) + ((Val(Text9.Text) - 1) * Val(Text10.Text)) > Val(TextBox153.Text) + Val(TextBox151.Text) - 0.5 Or ((Val(Text9.Text) - 1) * Val(Text10.Text)) + Val(Text13.Text) > Val(TextBox151.Text) + Val(TextBox154.Text) - 0.5 Then
                        MsgBox("Edge distances incompatible with anchor spacing and/or base plate dimension in X-direction!")
                        TextBox153.Text = ""
                        TextBox154.Text = ""
                        TextBox153.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Mirrors the X checks for Y with Text8, Text11, Text14/Text15 and TextBox152/155/156.
        If ((Val(Text8.Text) = 1 And Val(Text11.Text) = 0) Or (Val(Text8.Text) > 1 And Val(Text11.Text) > 0)) And Val(Text14.Text) > 0 And Val(Text15.Text) > 0 Then


            If Val(TextBox152.Text) > 0 Then
                If (Val(Text8.Text) - 1) * Val(Text11.Text) > (Val(TextBox152.Text) - 1) Then
                    MsgBox("Regarding the anchor spacing, base plate dimension in Y-direction should be at least " & Format((Val(Text8.Text) - 1) * Val(Text11.Text) + 1, "####.0") & " in.")
                    TextBox152.Text = ""
                    TextBox155.Text = ""
                    TextBox156.Text = ""
                    TextBox152.Focus()
                    Exit Sub
                End If
                If Val(TextBox155.Text) > 0 And Val(TextBox156.Text) > 0 Then
                    If Val(Text14.Text) + ((Val(Text8.Text) - 1) * Val(Text11.Text)) + Val(Text15.Text) > Val(TextBox155.Text) + Val(TextBox152.Text) + Val(TextBox156.Text) + 0.001 Or Val(Text14.Text) + ((Val(Text8.Text) - 1) * Val(Text11.Text)) + Val(Text15.Text) < Val(TextBox155.Text) + Val(TextBox152.Text) + Val(TextBox156.Text) - 0.001 Then
                        MsgBox("Sum of edge distances and spacing for anchors incompatible with sum of edge distances and dimension for base plate in Y-direction!")
                        TextBox155.Text = ""
                        TextBox156.Text = ""
                        TextBox155.Focus()
                        Exit Sub
                    ElseIf Val(Text14.Text) + ((Val(Text8.Text) - 1) * Val(Text11.Text)) > Val(TextBox155.Text) + Val(TextBox152.Text) - 0.5 Or ((Val(Text8.Text) - 1) * Val(Text11.Text)) + Val(Text15.Text) > Val(TextBox152.Text) + Val(TextBox156.Text) - 0.5 Then
                        MsgBox("Edge distances incompatible with anchor spacing and/or base plate dimension in Y-direction!")
                        TextBox155.Text = ""
                        TextBox156.Text = ""
                        TextBox155.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Reached only when no check failed and exited early.
        initial_image()
    End Sub

    Private Sub RunToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunToolStripMenuItem.Click
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Growth is capped at 864 x 654 scaled by dpiRATIO; shrinking is not limited.
        If Me.Height > 654 * dpiRATIO Then Me.Height = 654 * dpiRATIO
        If Me.Width > 864 * dpiRATIO Then Me.Width = 864 * dpiRATIO
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem1.Click
        FormAbout.ShowDialog(Me)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click
        OpenWithDesktop("http://secure.vendor.example/product/download.php?isbn=520080616M")
    End Sub

    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        ' The flag is set before VersionCheck is called, so it is already in place while that
        ' routine runs.
        CheckUpdate = 1
        VersionCheck()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim link As String
        link = "http://secure.vendor.example/product/download.php?isbn=520080616"
        OpenWithDesktop(link)
    End Sub
End Class
