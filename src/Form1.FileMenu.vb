' Implements the form's File menu: opening a project file, saving it, saving it as the startup
' default, and exiting, plus the handlers that mark the input as edited. The handlers share
' filepath, dirpath, filename, filepathload and appPath, and the dirty flag indexchange. Open and
' Save read or write through openfile and filesave with numbered file handles. Open then rebuilds
' the form's controls from the values the load produced, and clears indexchange last, because
' filling those controls fires the change handlers further down. Save treats the default-input
' path as no path at all, so saving over the defaults always goes through a dialog.
Imports System.Math
Imports WindowsApplication1.PublicFunctions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the file named in filepathload without a dialog when it is set, otherwise asks. With
    ''' On Error Resume Next any failing step is skipped and the rest still runs; a failed load is
    ''' reported and leaves no project file named, so Save asks for one.
    ''' </summary>
    Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        On Error Resume Next

        ' Set to 1 when there is a file to load, either from filepathload or from a confirmed
        ' dialog; at 0 nothing is loaded and only initial_image runs.
        Dim ifopen As Integer = 0

        ' A non-empty filepathload means a path was supplied before the call, so the dialog is
        ' neither set up nor shown.
        If filepathload = "" Then
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = "C:\"
            ' Starts in the folder of the last opened or saved file when there is one, otherwise
            ' at C:\.
            If dirpath <> "" Then OpenFileDialog1.InitialDirectory = dirpath
            OpenFileDialog1.Filter = "Text Files (*.txt)|*.txt|" & "All Files (*.*)|*.*"
        End If
        If filepathload <> "" Then
            ifopen = 1
        Else
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then ifopen = 1
        End If

        If ifopen = 1 Then
            ' dirpath and filename are refreshed only on the dialog path. A load from filepathload
            ' leaves them as they were, and Save As still pre-fills from them.
            If filepathload = "" Then
                filepath = OpenFileDialog1.FileName
                dirpath = IO.Path.GetDirectoryName(filepath)
                filename = IO.Path.GetFileName(filepath)
            End If
            If filepathload <> "" Then
                filepath = filepathload
                ' Cleared once used, so the next Open from the menu shows the dialog again.
                filepathload = ""
            End If

            openfile(3)
            ' Err is not reset between steps under Resume Next, so a failure in any earlier step
            ' also lands here. File handle 3 is closed and filepath is emptied so that Save asks
            ' for a name. The early exit skips the control refresh, the indexchange reset and
            ' initial_image.
            If Err.Number <> 0 Then MsgBox("The file could not be opened: " & Err.Description) : FileClose(3) : filepath = "" : Exit Sub

            ' Val reads a leading number, so "1" and "1.0" both disable the two boxes and zero
            ' them, while "" or "2" enable them.
            If Val(Text1.Text) = 1 Then
                TextBox1025.Text = 0
                TextBox1026.Text = 0
                TextBox1025.Enabled = False
                TextBox1026.Enabled = False
            Else
                TextBox1025.Enabled = True
                TextBox1026.Enabled = True
            End If

            If welded = "YES" Then
                CheckBox71.Checked = True
            Else
                CheckBox71.Checked = False
            End If

            If D623 = "YES" Then
                CheckBox72.Checked = True
            Else
                CheckBox72.Checked = False
            End If

            ' For this edition D529, D629x and D629y are forced to "NO" whatever the file held.
            ' The display block further down therefore writes 0.0 into TextBox81 to TextBox83 even
            ' after a file had "YES".
            If code = "ACI 318-05" Then
                D529 = "NO"
                D629x = "NO"
                D629y = "NO"
                TextBox81.Text = Format(0, "0.0")
                TextBox82.Text = Format(0, "0.0")
                TextBox83.Text = Format(0, "0.0")
                TextBox81.Enabled = False
                TextBox82.Enabled = False
                TextBox83.Enabled = False
                TextBox1110.Text = "2.5"
                TextBox1110.Enabled = False
                Label111.Text = "- Per ACI 318-05 Section D.3.3.5 for tension and shear"
                Label1119.Text = "- Per 2006 IBC Section 1908.1.16 for tension and shear"


                Combo93.Items.Clear()
                Combo93.Text = String.Empty

                Combo93.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
                ' The list is rebuilt for the edition and then the loaded LC is put back as the
                ' displayed text.
                Combo93.Text = LC

            ElseIf code = "ACI 318-08" Then

                TextBox81.Enabled = True
                TextBox82.Enabled = True
                TextBox83.Enabled = True
                TextBox1110.Text = "2.5"
                TextBox1110.Enabled = False
                Label111.Text = "- Per ACI 318-08 Section D.3.3.5 for tension and shear"
                Label1119.Text = "- Per ACI 318-08 Section D.3.3.6 for tension and shear"

                Combo93.Items.Clear()
                Combo93.Text = String.Empty

                Combo93.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
                Combo93.Text = LC

            ElseIf code = "ACI 318-11" Then

                ' For these two editions TextBox1110 is enabled here. The edition check further
                ' down can still disable it or replace its text.
                TextBox1110.Enabled = True
                Label111.Text = "- Per ACI 318-11 Sections D.3.3.4.3(b) and D.3.3.4.3(c) for tension, and D.3.3.5.3(a) and D.3.3.5.3(b) for shear"
                Label1119.Text = "- Per ACI 318-11 sections D.3.3.4.3(d) for tension, and D.3.3.5.3(c) for shear"

                Combo93.Items.Clear()
                Combo93.Text = String.Empty
                Combo93.Items.AddRange(New String() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
                Combo93.Text = LC

            ElseIf code = "ACI 318-14" Then

                TextBox1110.Enabled = True
                Label111.Text = "- Per ACI 318-14 sections 17.2.3.4.3(b) and 17.2.3.4.3(c) for tension, and 17.2.3.5.3(a) and 17.2.3.5.3(b) for shear"
                Label1119.Text = "- Per ACI 318-14 sections 17.2.3.4.3(d) for tension, and 17.2.3.5.3(c) for shear"

                Combo93.Items.Clear()
                Combo93.Text = String.Empty
                ' This text is replaced by LC two lines on; the edition offers a single list item.
                Combo93.Text = "ACI 318 Section 5.3"
                Combo93.Items.Add("ACI 318 Section 5.3")
                Combo93.Text = LC

            End If


            ' Only "ACI 318-14" gets the 17.x labels; every other value of code, including an
            ' unknown one, gets the D.x labels.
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

            ' Example: with D529 = "YES" and Tcb529 = 12.3 the box shows "12.30", and 0.5 shows
            ' "0.50" because the last integer placeholder is 0.
            If D529 = "NO" Then
                TextBox81.Text = Format(0, "0.0")
            Else
                TextBox81.Text = Format(Tcb529, "###########0.00")
            End If

            If D629x = "NO" Then
                TextBox82.Text = Format(0, "0.0")
            Else
                TextBox82.Text = Format(Vcb629x, "###########0.00")
            End If

            If D629y = "NO" Then
                TextBox83.Text = Format(0, "0.0")
            Else
                TextBox83.Text = Format(Vcb629y, "###########0.00")
            End If

            ' Runs after the edition branch and so overrides it. Outside the free-edition title,
            ' TextBox1110 is enabled and shows omega even for ACI 318-05/08, where it had been set
            ' to 2.5 and disabled. Under that title it is disabled for every edition.
            If Title <> "Quick Anchor v3 Free Edition" Then
                TextBox117.Enabled = True
                TextBox118.Enabled = True
                TextBox119.Enabled = True
                TextBox1110.Enabled = True
                TextBox117.Text = Nuatt
                TextBox118.Text = Vuxatt
                TextBox119.Text = Vuyatt
                TextBox1110.Text = omega
            Else
                TextBox117.Enabled = False
                TextBox118.Enabled = False
                TextBox119.Enabled = False
                TextBox1110.Enabled = False
            End If


            ' For any other Combo1 value the anchor-type block below is skipped, leaving the
            ' category, bond and post-installed controls as they were.
            If Combo1.Text = "Adhesive" Or Combo1.Text = "Undercut" Or Combo1.Text = "Expansion" Then
                If Combo1.Text = "Adhesive" Then
                    If code = "ACI 318-08" Or code = "ACI 318-05" Then
                        MessageBox.Show("Adhesive anchors are not allowed in " & code & ". Quick Anchor switches to ACI 318-14.")
                        ' Only the combo's text changes here; the labels above were already chosen
                        ' from the old value of code.
                        Combo92.Text = "ACI 318-14"
                    End If
                Else
                    ' Undercut and Expansion are forced to bond category 1, so they always get the
                    ' fixed 650/200 values below.
                    bondcat = 1
                End If
                ' A category outside 1 to 3 leaves all three radio buttons as they were.
                If category = 1 Then
                    RadioButton121.Checked = True
                    RadioButton122.Checked = False
                    RadioButton123.Checked = False
                End If
                If category = 2 Then
                    RadioButton121.Checked = False
                    RadioButton122.Checked = True
                    RadioButton123.Checked = False
                End If
                If category = 3 Then
                    RadioButton121.Checked = False
                    RadioButton122.Checked = False
                    RadioButton123.Checked = True
                End If

                ' A zero value means nothing was loaded for that field, so the box keeps its
                ' current text rather than showing 0.
                If kcp <> 0 Then TextBox134.Text = kcp
                If CHIcnp <> 0 Then TextBox135.Text = CHIcnp
                If cacp <> 0 Then TextBox137.Text = cacp
                If Tpp <> 0 Then TextBox136.Text = Tpp
                If Vsap <> 0 Then TextBox138.Text = Vsap
                If lambap <> 0 Then TextBox139.Text = lambap

                If PostCr = "YES" Then CheckBox131.Checked = True
                If PostTr = "YES" Then CheckBox132.Checked = True

                ' Categories 1 and 2 load fixed values into the boxes and into tuncrCode and
                ' tcrCode, then lock the boxes.
                If bondcat = 1 Then
                    RadioButton144.Checked = True
                    RadioButton145.Checked = False
                    RadioButton146.Checked = False
                    TextBox141.Text = 650
                    tuncrCode = 650
                    TextBox142.Text = 200
                    tcrCode = 200
                    TextBox141.Enabled = False
                    TextBox142.Enabled = False
                End If

                If bondcat = 2 Then
                    RadioButton144.Checked = False
                    RadioButton145.Checked = True
                    RadioButton146.Checked = False
                    TextBox141.Text = 1000
                    tuncrCode = 1000
                    TextBox142.Text = 300
                    tcrCode = 300
                    TextBox141.Enabled = False
                    TextBox142.Enabled = False
                End If

                ' Category 3 loads tuncrp and tcrp and unlocks the boxes, but only outside the
                ' free-edition title.
                If Title <> "Quick Anchor v3 Free Edition" Then
                    If bondcat = 3 Then
                        RadioButton144.Checked = False
                        RadioButton145.Checked = False
                        RadioButton146.Checked = True
                        If tuncrp <> 0 Then TextBox141.Text = tuncrp
                        If tcrp <> 0 Then TextBox142.Text = tcrp
                        TextBox141.Enabled = True
                        TextBox142.Enabled = True
                    End If
                End If

                ' Under the free-edition title with bondcat = 3, the block above is skipped and
                ' RadioButton146 is unchecked, so these lines check none of the three bond
                ' buttons.
                If Title = "Quick Anchor v3 Free Edition" Then
                    RadioButton146.Enabled = False
                    RadioButton146.Checked = False
                    TextBox141.Enabled = False
                    TextBox142.Enabled = False

                End If

            End If
            ' Filling the controls above fires the change handlers, which set indexchange to 1.
            ' Resetting it last means a freshly opened file counts as unedited and Exit closes at
            ' once.
            indexchange = 0

        End If
        ' Runs after a cancelled dialog as well as after a load, but not after the failed-load
        ' exit.
        Call initial_image()


    End Sub

    Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        TabControl1.SelectedIndex = 0

        On Error Resume Next

        SaveFileDialog1.InitialDirectory = "C:\"
        If dirpath <> "" Then SaveFileDialog1.InitialDirectory = dirpath

        ' Pre-fills the last file name so Save As defaults to overwriting the current file.
        If filename <> "" Then SaveFileDialog1.FileName = filename
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|" & "All Files (*.*)|*.*"

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            filepath = SaveFileDialog1.FileName
            dirpath = IO.Path.GetDirectoryName(filepath)
            filename = IO.Path.GetFileName(filepath)
            filesave(2)
            ' On failure handle 2 is closed and filepath is emptied, so the next Save prompts.
            ' dirpath and filename keep the newly chosen values.
            If Err.Number <> 0 Then MsgBox("The file could not be saved: " & Err.Description) : FileClose(2) : filepath = ""
        End If

    End Sub

    Public Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim ifsaveas As Integer = 0

        ' The default-input file is never saved over by plain Save. Its path counts as unset, so
        ' the dialog below is shown.
        If filepath = appPath & "\DefaultInput.txt" Then filepath = ""

        If filepath = "" Then
            TabControl1.SelectedIndex = 0

            ' This handler is only enabled on the dialog path. When filepath is already set, an
            ' error from filesave(1) is raised to the caller rather than skipped.
            On Error Resume Next
            ' Unlike Save As, the dialog always starts at C:\ and ignores dirpath.
            SaveFileDialog1.InitialDirectory = "C:\"
            SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|" & "All Files (*.*)|*.*"

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                filepath = SaveFileDialog1.FileName
                dirpath = IO.Path.GetDirectoryName(filepath)
                filename = IO.Path.GetFileName(filepath)
                ifsaveas = 1
            End If
        End If

        filesave(1)
        ' Failures are reported only when the name came from the dialog. In that case handle 1 is
        ' closed and filepath is emptied so the next Save asks again.
        If ifsaveas = 1 And Err.Number <> 0 Then MsgBox("The file could not be saved: " & Err.Description) : FileClose(1) : filepath = ""

        ' The confirmation appears only when saving to an existing path; a save through the dialog
        ' shows nothing on success.
        If ifsaveas = 0 Then FileSaved.Show()

    End Sub


    Private Sub SaveAsDefaultToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsDefaultToolStripMenuItem.Click
        ' The old default file is removed before filesave(4) writes the new one.
        If My.Computer.FileSystem.FileExists(appPath & "\DefaultInput.txt") Then
            IO.File.Delete(appPath & "\DefaultInput.txt")
        End If

        ' After this, filepath points at the default file. The next plain Save therefore treats
        ' the project as unnamed and asks for a name.
        filepath = appPath & "\DefaultInput.txt"
        filesave(4)

        FileSavedAsDefault.Show()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' Any recorded edit routes Exit to Form5 instead of closing directly.
        If indexchange > 0 Then
            Form5.Show()
        Else
            Close()
        End If


    End Sub

    ''' <summary>
    ''' Any text change in these boxes marks the input as edited. Programmatic changes count too,
    ''' which is why Open resets the flag after filling them.
    ''' </summary>
    Private Sub Text_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text16.TextChanged, Text17.TextChanged, Text7.TextChanged, Text2.TextChanged, Text3.TextChanged, Text4.TextChanged, Text5.TextChanged, Text6.TextChanged, Text1.TextChanged, Text8.TextChanged, Text9.TextChanged, Text10.TextChanged, Text11.TextChanged, Text12.TextChanged, Text13.TextChanged, Text14.TextChanged, Text15.TextChanged, TextBox81.TextChanged, TextBox82.TextChanged, TextBox83.TextChanged, TextBox117.TextChanged, TextBox118.TextChanged, TextBox119.TextChanged, TextBox1110.TextChanged, TextBox39.TextChanged, TextBox151.TextChanged, TextBox152.TextChanged, TextBox153.TextChanged, TextBox154.TextChanged, TextBox155.TextChanged, TextBox156.TextChanged, TextBox161.TextChanged, TextBox162.TextChanged, TextBox311.TextChanged, TextBox1012.TextChanged, TextBox1013.TextChanged, TextBox1014.TextChanged, TextBox1015.TextChanged, TextBox1016.TextChanged, TextBox1017.TextChanged, TextBox1018.TextChanged, TextBox1019.TextChanged, TextBox1020.TextChanged, TextBox1021.TextChanged, TextBox1022.TextChanged, TextBox1023.TextChanged, TextBox1024.TextChanged, TextBox1025.TextChanged, TextBox1026.TextChanged, TextBox134.TextChanged, TextBox135.TextChanged, TextBox136.TextChanged, TextBox137.TextChanged, TextBox138.TextChanged, TextBox139.TextChanged
        indexchange = 1
    End Sub
    ''' <summary>
    ''' Selection changes in these combos count as edits, the same as text changes.
    ''' </summary>
    Private Sub Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged, Combo5.SelectedIndexChanged, Combo6.SelectedIndexChanged, Combo7.SelectedIndexChanged, Combo10.SelectedIndexChanged, ShearSupp.SelectedIndexChanged, ComboBox51.SelectedIndexChanged, ComboBox3.SelectedIndexChanged, Combo1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        indexchange = 1
    End Sub

    ''' <summary>
    ''' Toggling any of these checkboxes marks the input as edited.
    ''' </summary>
    Private Sub Check_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox131.CheckedChanged, CheckBox71.CheckedChanged, CheckBox72.CheckedChanged, CheckBox151.CheckedChanged
        indexchange = 1
    End Sub

    ''' <summary>
    ''' Only the three category radio buttons are listed here.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton122.CheckedChanged, RadioButton123.CheckedChanged, RadioButton121.CheckedChanged
        indexchange = 1
    End Sub

    Private Sub CheckForSplittingFailureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckForSplittingFailureToolStripMenuItem.Click

        ' Shown modally with this form as owner, so the main form is blocked until Splitting
        ' closes.
        Splitting.ShowDialog(Me)

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shown modelessly, so the main form stays usable while Form6 is open.
        Form6.Show()


    End Sub

End Class
