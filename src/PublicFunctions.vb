''' <summary>
''' Moves an anchor design between Form1's controls, several shared module-level variables and a
''' plain-text file of tagged lines. filesave writes each value on its own line: a four-letter tag,
''' a description, and the value placed at column 40. openfile reads the lines back, takes the tag
''' from the first four characters and the value from column 40 on. The loader depends on the order
''' filesave writes: TACH comes before the post-installed tags, NACH before NROW and NCOL, and IFPL
''' before the plate dimensions. When Title equals the free-edition title, openfile caps, replaces
''' or skips several values; two small helpers count perimeter anchors and open a target with the
''' desktop.
''' </summary>
Module PublicFunctions

    ''' <summary>
    ''' Loads the design file named by filepath into Form1 and the shared variables, one tagged line
    ''' at a time. A tag found in the file overwrites what its control or variable held. Tags
    ''' missing from the file leave earlier contents untouched, so a load that follows another can
    ''' mix both.
    ''' </summary>
    Sub openfile(ByVal i As Integer)
        Dim dat As String
        Dim filelabel As String
        Dim valuestring As String
        ' Stays 0 until a NACH line with a nonzero value is read; the NROW and NCOL checks rely on
        ' it, which works because filesave writes NACH before them.
        Dim nanch As Integer

        ' Always opened on channel 3; both normal ways out of the sub, the free-edition early exit
        ' and the end of the loop, close that channel.
        FileOpen(3, filepath, OpenMode.Input)

        '[Loop the file until the end]
        While Not EOF(3)
            '[Extract one line at the time]
            dat = LineInput(3)
            '[Extract the first 4 characters of each line]
            filelabel = Mid(dat, 1, 4)

            ' Values start at column 40 because filesave places them there with TAB(40). Example:
            ' "NACH.  Number of Anchors = " padded with spaces to column 39, then "6", gives tag
            ' "NACH" from Mid(dat, 1, 4) and value 6 from Val(Mid(dat, 40, 60)).
            If filelabel = "PREP" Then prep9 = Mid(dat, 40, 75)
            If filelabel = "PHNE" Then phn9 = Mid(dat, 40, 65)
            If filelabel = "MAIL" Then email9 = Mid(dat, 40, 75)
            If filelabel = "PROJ" Then pro9 = Mid(dat, 40, 75)
            If filelabel = "COMP" Then comp9 = Mid(dat, 40, 75)

            '[Display Data on the Form]
            Form1.tb91.Text = prep9
            ' These boxes are reassigned on every line, so each one ends up showing the last value
            ' read for its tag, or the shared variable's earlier value when the file lacks that
            ' tag.
            Form1.tb92.Text = phn9
            Form1.tb93.Text = email9
            Form1.tb95.Text = pro9
            Form1.tb96.Text = comp9


            If filelabel = "ARTY" Then Form1.ComboBox51.Text = Mid(dat, 40, 60)
            If filelabel = "NACH" Then
                ' The empty Then branch means a value of 0 leaves the box as it was, and so does
                ' text Val cannot read, since Val returns 0 for it ("abc" gives 0). The one-line
                ' If ... Then Else checks further down follow the same pattern.
                If Val(Mid(dat, 40, 60)) = 0 Then
                Else
                    ' nanch is taken back from the box as an Integer, so a fractional count such
                    ' as 6.7 is rounded when converted.
                    Form1.Text1.Text = Val(Mid(dat, 40, 60))
                    nanch = Val(Form1.Text1.Text)
                End If

                ' Under the free-edition title, more than 4 anchors clears the box, warns and
                ' abandons the rest of the file, so every tag after NACH keeps its previous value.
                If Title = "Quick Anchor v3 Free Edition" Then
                    If nanch > 4 Then
                        Form1.Text1.Text = ""
                        MsgBox("Maximum number of anchors allowed in this free version is 4")
                        FileClose(3)
                        Exit Sub
                    End If
                End If
            End If

            If filelabel = "NROW" Then
                If Val(Mid(dat, 40, 60)) = 0 Then

                Else
                    If Title <> "Quick Anchor v3 Free Edition" Then
                        Form1.Text8.Text = Val(Mid(dat, 40, 60))
                    End If

                    ' In the free edition the row count is applied only when nanch is 4 or less; a
                    ' file whose NACH was 0 or missing leaves nanch at 0 and so still passes.
                    If Title = "Quick Anchor v3 Free Edition" Then
                        If nanch <= 4 Then
                            Form1.Text8.Text = Val(Mid(dat, 40, 60))
                        End If
                    End If

                End If
            End If

            If filelabel = "NCOL" Then
                If Val(Mid(dat, 40, 60)) = 0 Then

                Else
                    If Title <> "Quick Anchor v3 Free Edition" Then
                        Form1.Text9.Text = Val(Mid(dat, 40, 60))
                    End If

                    ' Column count follows the same free-edition rule as the row count above.
                    If Title = "Quick Anchor v3 Free Edition" Then
                        If nanch <= 4 Then
                            Form1.Text9.Text = Val(Mid(dat, 40, 60))
                        End If
                    End If

                End If
            End If

            ' SCOL through BMCA skip zeros, so a zero spacing or edge distance in the file cannot
            ' replace the box's current value.
            If filelabel = "SCOL" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text10.Text = Val(Mid(dat, 40, 60))

            If filelabel = "SROW" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text11.Text = Val(Mid(dat, 40, 60))

            If filelabel = "RTCA" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text13.Text = Val(Mid(dat, 40, 60))

            If filelabel = "LTCA" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text12.Text = Val(Mid(dat, 40, 60))

            If filelabel = "TPCA" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text14.Text = Val(Mid(dat, 40, 60))


            If filelabel = "BMCA" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text15.Text = Val(Mid(dat, 40, 60))

            ' ifplate is shared rather than local. From the IFPL line onward, the block below
            ' ticks the plate checkbox and accepts the plate tags. On lines before IFPL it uses
            ' whatever ifplate held before the load, and any value other than "YES" unticks the
            ' checkbox.
            If filelabel = "IFPL" Then ifplate = Mid(dat, 40, 60)

            If ifplate = "YES" Then
                Form1.CheckBox151.Checked = True
                ' Plate dimensions are honoured only once ifplate is "YES"; filesave writes them
                ' right after IFPL and only in that case.
                If filelabel = "PLLX" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox151.Text = Val(Mid(dat, 40, 60))
                If filelabel = "PLLY" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox152.Text = Val(Mid(dat, 40, 60))

                If filelabel = "PLCL" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox153.Text = Val(Mid(dat, 40, 60))
                If filelabel = "PLCR" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox154.Text = Val(Mid(dat, 40, 60))

                If filelabel = "PLCT" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox155.Text = Val(Mid(dat, 40, 60))
                If filelabel = "PLCB" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox156.Text = Val(Mid(dat, 40, 60))

            Else
                Form1.CheckBox151.Checked = False
            End If

            If filelabel = "PREX" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox161.Text = Val(Mid(dat, 40, 60))
            If filelabel = "PREY" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.TextBox162.Text = Val(Mid(dat, 40, 60))

            ' Combo1 set here later gates the post-installed block; TACH precedes those tags in
            ' the file, so the anchor type is known when they arrive.
            If filelabel = "TACH" Then Form1.Combo1.Text = Mid(dat, 40, 60)

            If filelabel = "MACH" Then
                Form1.Combo2.Text = Mid(dat, 40, 60)

                If Title <> "Quick Anchor v3 Free Edition" Then
                    valuestring = Form1.Combo2.Text
                End If

            End If

            ' Under the free-edition title FUTA is ignored and Text7 keeps its value.
            If filelabel = "FUTA" Then
                If Title <> "Quick Anchor v3 Free Edition" Then
                    Form1.Text7.Text = Val(Mid(dat, 40, 60))
                End If
            End If

            If filelabel = "FYTA" Then
                Form1.Text17.Text = Val(Mid(dat, 40, 60))
            End If

            ' YES maps to indexsteel 1 and NO to 0; any other text changes neither indexsteel nor
            ' ComboBox3. filesave turns indexsteel back into YES or NO.
            If filelabel = "DUCT" Then
                If Mid(dat, 40, 60) = "YES" Then
                    indexsteel = 1
                    Form1.ComboBox3.Text = Mid(dat, 40, 60)
                End If
                If Mid(dat, 40, 60) = "NO" Then
                    indexsteel = 0
                    Form1.ComboBox3.Text = Mid(dat, 40, 60)
                End If
            End If

            If filelabel = "DACH" Then
                If Val(Mid(dat, 40, 60)) = 0 Then       '[<<==================================no cuando es cero]
                Else
                    Form1.Text2.Text = Val(Mid(dat, 40, 60))
                End If

                ' The cap runs after the box is set, so in the free edition a stored 0.75 is first
                ' shown, then replaced by "0.5" with a warning; a stored 0 is neither applied nor
                ' capped.
                If Title = "Quick Anchor v3 Free Edition" And Val(Mid(dat, 40, 60)) > 0.5 Then
                    Form1.Text2.Text = "0.5"
                    MsgBox("Maximum diameter of anchors allowed in this free version is 0.5 inch")
                End If
            End If

            If filelabel = "AASE" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text3.Text = Val(Mid(dat, 40, 60))

            If filelabel = "ABRG" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text16.Text = Val(Mid(dat, 40, 60))

            If filelabel = "AHEF" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text4.Text = Val(Mid(dat, 40, 60))

            If filelabel = "CNFC" Then
                If Title <> "Quick Anchor v3 Free Edition" Then
                    Form1.Text6.Text = Val(Mid(dat, 40, 60))
                End If

                ' In the free edition CNFC never reaches Text6; a value other than 4000 only
                ' produces a warning.
                If Title = "Quick Anchor v3 Free Edition" Then
                    If Val(Mid(dat, 40, 60)) <> 4000 Then
                        MsgBox("Concrete strength of 4000 psi only allowed in this free version")
                    End If
                End If
            End If

            ' Unlike most numeric tags above, CNEC, CNEU and the load tags below do not skip zero,
            ' so a stored 0 is written into the box.
            If filelabel = "CNEC" Then Form1.TextBox39.Text = Val(Mid(dat, 40, 60))        '[strain]
            If filelabel = "CNEU" Then Form1.TextBox311.Text = Val(Mid(dat, 40, 60))        '[ult. strain]
            If filelabel = "CNHA" Then If Val(Mid(dat, 40, 60)) = 0 Then Else Form1.Text5.Text = Val(Mid(dat, 40, 60))
            If filelabel = "CNWT" Then Form1.Combo10.Text = Mid(dat, 40, 60)

            If filelabel = "CNCR" Then
                Form1.ComboBox2.Text = Mid(dat, 40, 60)
            End If

            If filelabel = "SRTN" Then Form1.Combo7.Text = Mid(dat, 40, 60)

            ' The stored text is split in two. "Option 1" moves to Combo5 and becomes "NO";
            ' "Option 2" or "Option 3" moves to Combo5 and becomes "YES"; a stored "YES" or "NO"
            ' stays as it is. The first If runs before the second, so the "NO" it writes is not
            ' retested. SRED, which filesave writes after SRSH, then overwrites Combo5.
            If filelabel = "SRSH" Then
                Form1.ShearSupp.Text = Mid(dat, 40, 60)
                If Form1.ShearSupp.Text = "Option 1" Then
                    Form1.Combo5.Text = Form1.ShearSupp.Text
                    Form1.ShearSupp.Text = "NO"
                End If
                If Form1.ShearSupp.Text = "Option 2" Or Form1.ShearSupp.Text = "Option 3" Then
                    Form1.Combo5.Text = Form1.ShearSupp.Text
                    Form1.ShearSupp.Text = "YES"
                End If
            End If

            If filelabel = "SRED" Then Form1.Combo5.Text = Mid(dat, 40, 60)

            If filelabel = "GRPD" Then Form1.Combo6.Text = Mid(dat, 40, 60)

            ' CODE, COMB and SDCC go to shared variables that are copied into Combo91 to Combo93
            ' on every line. The combos therefore show the earlier values until these tags are
            ' read and the stored values afterward.
            If filelabel = "CODE" Then code = Mid(dat, 40, 60)
            If filelabel = "COMB" Then LC = Mid(dat, 40, 60)
            If filelabel = "SDCC" Then SDCat = Mid(dat, 40, 60)

            ' WELD and D623 are kept only in shared variables; CheckBox71 and CheckBox72, which
            ' filesave reads, are not set here.
            If filelabel = "WELD" Then
                welded = Mid(dat, 40, 60)
            End If
            If filelabel = "D623" Then
                D623 = Mid(dat, 40, 60)
            End If

            Form1.Combo91.Text = SDCat
            Form1.Combo92.Text = code
            Form1.Combo93.Text = LC

            ' The presence of TCBD, VCDX or VCDY marks its matching flag "YES"; if the tag is
            ' absent, the flag keeps its value from before the load.
            If filelabel = "TCBD" Then
                D529 = "YES"
                Tcb529 = Val(Mid(dat, 40, 60))
            End If
            If filelabel = "VCDX" Then
                D629x = "YES"
                Vcb629x = Val(Mid(dat, 40, 60))
            End If
            If filelabel = "VCDY" Then
                D629y = "YES"
                Vcb629y = Val(Mid(dat, 40, 60))
            End If

            If filelabel = "NUTL" Then Form1.TextBox1013.Text = Val(Mid(dat, 40, 60))        '[Nu u]
            If filelabel = "NUSR" Then Form1.TextBox1012.Text = Val(Mid(dat, 40, 60))        '[Nu seismic]
            If filelabel = "NUSU" Then Form1.TextBox1018.Text = Val(Mid(dat, 40, 60))        '[Nu sustained]

            If filelabel = "MXTL" Then Form1.TextBox1015.Text = Val(Mid(dat, 40, 60))        '[Mxu u]
            If filelabel = "MXSR" Then Form1.TextBox1014.Text = Val(Mid(dat, 40, 60))        '[Mxu seismic]
            If filelabel = "MXSU" Then Form1.TextBox1019.Text = Val(Mid(dat, 40, 60))        '[Mxu sustained]

            If filelabel = "MYTL" Then Form1.TextBox1017.Text = Val(Mid(dat, 40, 60))        '[Myu u]
            If filelabel = "MYSR" Then Form1.TextBox1016.Text = Val(Mid(dat, 40, 60))        '[Myu seismic]
            If filelabel = "MYSU" Then Form1.TextBox1020.Text = Val(Mid(dat, 40, 60))        '[Myu sustained]

            If filelabel = "VXTL" Then Form1.TextBox1022.Text = Val(Mid(dat, 40, 60))        '[Vxu u]
            If filelabel = "VXSR" Then Form1.TextBox1021.Text = Val(Mid(dat, 40, 60))        '[Vxu seismic]

            If filelabel = "VYTL" Then Form1.TextBox1024.Text = Val(Mid(dat, 40, 60))        '[Vyu u]
            If filelabel = "VYSR" Then Form1.TextBox1023.Text = Val(Mid(dat, 40, 60))        '[Vyu seismic]

            If filelabel = "MZTL" Then Form1.TextBox1026.Text = Val(Mid(dat, 40, 60))        '[Mzu u]
            If filelabel = "MZSR" Then Form1.TextBox1025.Text = Val(Mid(dat, 40, 60))        '[Mzu seismic]

            ' With any title other than the free-edition one, the four attachment boxes are
            ' enabled on every line and NUAT, VXAT, VYAT and STOV are loaded. Under the
            ' free-edition title those tags are passed over and the boxes' enabled state is not
            ' touched here.
            If Title <> "Quick Anchor v3 Free Edition" Then
                Form1.TextBox117.Enabled = True
                Form1.TextBox118.Enabled = True
                Form1.TextBox119.Enabled = True
                Form1.TextBox1110.Enabled = True
                If filelabel = "NUAT" Then Form1.TextBox117.Text = Val(Mid(dat, 40, 60))        '[Nu]
                If filelabel = "VXAT" Then Form1.TextBox118.Text = Val(Mid(dat, 40, 60))        '[Vx]
                If filelabel = "VYAT" Then Form1.TextBox119.Text = Val(Mid(dat, 40, 60))        '[Vy]
                If filelabel = "STOV" Then Form1.TextBox1110.Text = Val(Mid(dat, 40, 60))         '[Overstrength]
            End If


            ' Post-installed tags are read only while Combo1 shows one of these three types, set
            ' by an earlier TACH line; for any other type their values are skipped.
            If Form1.Combo1.Text = "Adhesive" Or Form1.Combo1.Text = "Undercut" Or Form1.Combo1.Text = "Expansion" Then

                If filelabel = "PCAT" Then category = Mid(dat, 40, 60)

                If filelabel = "PKCP" Then kcp = Val(Mid(dat, 40, 60))
                If filelabel = "PCHI" Then CHIcnp = Val(Mid(dat, 40, 60))
                If filelabel = "PCAC" Then cacp = Val(Mid(dat, 40, 60))

                If filelabel = "PNPP" Then Tpp = Val(Mid(dat, 40, 60))

                If filelabel = "PVSA" Then Vsap = Val(Mid(dat, 40, 60))

                If filelabel = "PLAM" Then lambap = Val(Mid(dat, 40, 60))

                If filelabel = "PCB1" Then PostCr = Mid(dat, 40, 60)
                If filelabel = "PCB2" Then PostTr = Mid(dat, 40, 60)

                If filelabel = "PBND" Then
                    bondcat = Mid(dat, 40, 60)

                    ' Under the free-edition title the stored environment is always replaced by 1.
                    If Title = "Quick Anchor v3 Free Edition" Then
                        bondcat = 1
                    End If
                End If

                ' Bond stresses, which filesave writes only for environment 3, are read only
                ' outside the free edition.
                If Title <> "Quick Anchor v3 Free Edition" Then
                    If filelabel = "PUNC" Then tuncrp = Mid(dat, 40, 60)
                    If filelabel = "PCRA" Then tcrp = Mid(dat, 40, 60)
                End If

            End If

        End While

        '[Close the file]
        FileClose(3)

    End Sub

    ''' <summary>
    ''' Writes the form and shared state to filepath in the tag layout openfile reads. Channel i is
    ''' opened for Output, so an existing file is replaced. The order of lines written here is the
    ''' order the loader relies on.
    ''' </summary>
    Sub filesave(ByVal i As Integer)

        FileOpen(i, filepath, OpenMode.Output)

        ' AltText picks the wording of the ABRG line by anchor type; Adhesive empties it, so no
        ' ABRG line is written at all.
        AltText = "Anchor Head Bearing Area = "
        If Form1.Combo1.Text = "J or L Hook" Then AltText = "Bearing Length of Hook = "
        If Form1.Combo1.Text = "Adhesive" Then AltText = ""

        ' Yield strength is saved only when the material is "OTHER"; otherwise Yvalue is emptied
        ' and the FYTA line is left out.
        Yvalue = Form1.Text17.Text
        If Form1.Combo2.Text <> "OTHER" Then Yvalue = ""

        ' Each line is a tag, ".  ", a description, then TAB(40) before the value, so the value
        ' starts at column 40 where openfile's Mid(dat, 40, ...) looks. A description must
        ' therefore end before column 40.
        PrintLine(i, "PREP.  Prepared by: ", TAB(40), prep9)
        PrintLine(i, "PHNE.  Phone: ", TAB(40), phn9)
        PrintLine(i, "MAIL.  Email: ", TAB(40), email9)
        PrintLine(i, "PROJ.  Project: ", TAB(40), pro9)
        PrintLine(i, "COMP.  Company: ", TAB(40), comp9)

        PrintLine(i, "")
        PrintLine(i, "-- ANCHOR ARRANGEMENT --")
        PrintLine(i, "ARTY.  Type of Arrangement = ", TAB(40), Form1.ComboBox51.Text)
        PrintLine(i, "NACH.  Number of Anchors = ", TAB(40), Form1.Text1.Text)
        PrintLine(i, "NROW.  Number of Rows = ", TAB(40), Form1.Text8.Text)
        PrintLine(i, "NCOL.  Number of Columnns = ", TAB(40), Form1.Text9.Text)
        PrintLine(i, "SCOL.  Column Spacing = ", TAB(40), Form1.Text10.Text)
        PrintLine(i, "SROW.  Row Spacing = ", TAB(40), Form1.Text11.Text)
        PrintLine(i, "RTCA.  Right Edge Distance = ", TAB(40), Form1.Text13.Text)
        PrintLine(i, "LTCA.  Left Edge Distance = ", TAB(40), Form1.Text12.Text)
        PrintLine(i, "TPCA.  Top Edge Distance = ", TAB(40), Form1.Text14.Text)
        PrintLine(i, "BMCA.  Bottom Edge Distance = ", TAB(40), Form1.Text15.Text)

        PrintLine(i, "")
        PrintLine(i, "-- BASE PLATE PROPERTIES --")
        ' Written from the shared ifplate rather than from CheckBox151; the plate lines below
        ' follow the same variable.
        PrintLine(i, "IFPL.  Base Plate ?? = ", TAB(40), ifplate)

        If ifplate = "YES" Then
            PrintLine(i, "PLLX.  Base Plate Lx = ", TAB(40), Form1.TextBox151.Text)
            PrintLine(i, "PLLY.  Base Plate Ly = ", TAB(40), Form1.TextBox152.Text)
            PrintLine(i, "PLCL.  Base Plate CL = ", TAB(40), Form1.TextBox153.Text)
            PrintLine(i, "PLCR.  Base Plate CR = ", TAB(40), Form1.TextBox154.Text)
            PrintLine(i, "PLCT.  Base Plate CT = ", TAB(40), Form1.TextBox155.Text)
            PrintLine(i, "PLCB.  Base Plate CB = ", TAB(40), Form1.TextBox156.Text)
        End If

        PrintLine(i, "")
        PrintLine(i, "-- PROFILE ECCENTRICITIES --")
        PrintLine(i, "PREX.  Profile X-eccentrity = ", TAB(40), Form1.TextBox161.Text)
        PrintLine(i, "PREY.  Profile Y-eccentrity = ", TAB(40), Form1.TextBox162.Text)

        PrintLine(i, "")
        PrintLine(i, "-- ANCHOR PROPERTIES --")
        PrintLine(i, "TACH.  Type of Anchor = ", TAB(40), Form1.Combo1.Text)
        PrintLine(i, "MACH.  Anchor Material: ", TAB(40), Form1.Combo2.Text)
        PrintLine(i, "FUTA.  Steel Ultimate Strength = ", TAB(40), Format(Form1.Text7.Text, ""))
        If Yvalue <> "" Then PrintLine(i, "FYTA.  Steel Yield Strength = ", TAB(40), Yvalue)
        ' Only indexsteel 1 or 0 produces a DUCT line; any other value leaves the line out.
        If indexsteel = 1 Then PrintLine(i, "DUCT.  Anchor Material Ductile? ", TAB(40), "YES")
        If indexsteel = 0 Then PrintLine(i, "DUCT.  Anchor Material Ductile? ", TAB(40), "NO")

        PrintLine(i, "DACH.  Anchor Diameter = ", TAB(40), Form1.Text2.Text)
        PrintLine(i, "AASE.  Effective C/s Area = ", TAB(40), Form1.Text3.Text)
        If AltText <> "" Then
            ' Print leaves the column just after "ABRG.  ", so TAB(40) in the next call still
            ' lines the value up at column 40.
            Print(i, "ABRG.  ")
            PrintLine(i, AltText, TAB(40), Form1.Text16.Text)
        End If
        PrintLine(i, "AHEF.  Anchor Embedment Depth = ", TAB(40), Form1.Text4.Text)

        PrintLine(i, "")
        PrintLine(i, "-- CONCRETE PROPERTIES --")
        PrintLine(i, "CNFC.  Concrete Strength = ", TAB(40), Form1.Text6.Text)
        PrintLine(i, "CNEC.  Concrete Strain = ", TAB(40), Form1.TextBox39.Text)
        PrintLine(i, "CNEU.  Concrete Ult. Starin = ", TAB(40), Form1.TextBox311.Text)
        PrintLine(i, "CNHA.  Concrete Depth = ", TAB(40), Form1.Text5.Text)
        PrintLine(i, "CNWT.  Concrete Weight = ", TAB(40), Form1.Combo10.Text)
        PrintLine(i, "CNCR.  Cracked concrete? ", TAB(40), Form1.ComboBox2.Text)
        PrintLine(i, "SRTN.  Suppl. Reinf. for Tension:", TAB(40), Form1.Combo7.Text)
        PrintLine(i, "SRSH.  Suppl. Reinf. for Shear: ", TAB(40), Form1.ShearSupp.Text)
        PrintLine(i, "SRED.  Edge Reinf. for Splitting: ", TAB(40), Form1.Combo5.Text)
        PrintLine(i, "GRPD.  Grout pad provided?", TAB(40), Form1.Combo6.Text)

        PrintLine(i, "")
        PrintLine(i, "-- MISCELLANEOUS INFORMATION --")
        PrintLine(i, "CODE.  Code Used for Design: ", TAB(40), Form1.Combo92.Text)
        PrintLine(i, "COMB.  Load Combination Used: ", TAB(40), Form1.Combo93.Text)
        PrintLine(i, "SDCC.  Seismic Design Category: ", TAB(40), Form1.Combo91.Text)

        ' WELD and D623 are written only for these three types, taken from CheckBox71 and
        ' CheckBox72.
        If Form1.Combo1.Text = "Headed Bolt" Or Form1.Combo1.Text = "Headed Stud" Or Form1.Combo1.Text = "J or L Hook" Then
            If Form1.CheckBox71.Checked = True Then
                PrintLine(i, "WELD.  Anchors continuously welded? ", TAB(40), "YES")
            Else
                PrintLine(i, "WELD.  Anchors continuously welded? ", TAB(40), "NO")
            End If
            If Form1.CheckBox72.Checked = True Then
                PrintLine(i, "D623.  Section D.6.2.3 Req? ", TAB(40), "YES")
            Else
                PrintLine(i, "D623.  Section D.6.2.3 Req? ", TAB(40), "NO")
            End If
        End If

        ' The design strengths come from shared Tcb529, Vcb629x and Vcb629y. Each is written only
        ' when the code is not "ACI 318-05" and the matching TextBox81 to TextBox83 holds a
        ' nonzero number.
        If Form1.Combo92.Text <> "ACI 318-05" Then
            If Val(Form1.TextBox81.Text) <> 0 Then PrintLine(i, "TCBD.  D529 Design Strength ", TAB(40), Tcb529)
            If Val(Form1.TextBox82.Text) <> 0 Then PrintLine(i, "VCDX.  D629 Design Strength ", TAB(40), Vcb629x)
            If Val(Form1.TextBox83.Text) <> 0 Then PrintLine(i, "VCDY.  D629 Design Strength ", TAB(40), Vcb629y)
        End If

        PrintLine(i, "")
        PrintLine(i, "-- LOAD INFORMATION --")
        PrintLine(i, "NUTL.  Total Tension = ", TAB(40), Form1.TextBox1013.Text)
        PrintLine(i, "NUSR.  Seismic % of Tension = ", TAB(40), Form1.TextBox1012.Text)
        ' Sustained loads are written only for adhesive anchors.
        If Form1.Combo1.Text = "Adhesive" Then PrintLine(i, "NUSU.  Sustained Tension = ", TAB(40), Form1.TextBox1018.Text)

        PrintLine(i, "MXTL.  Total X-Moment = ", TAB(40), Form1.TextBox1015.Text)
        PrintLine(i, "MXSR.  Seismic % of X-Moment = ", TAB(40), Form1.TextBox1014.Text)
        If Form1.Combo1.Text = "Adhesive" Then PrintLine(i, "MXSU.  Sustained X-Moment = ", TAB(40), Form1.TextBox1019.Text)

        PrintLine(i, "MYTL.  Total Y-Moment = ", TAB(40), Form1.TextBox1017.Text)
        PrintLine(i, "MYSR.  Seismic % of Y-Moment = ", TAB(40), Form1.TextBox1016.Text)
        If Form1.Combo1.Text = "Adhesive" Then PrintLine(i, "MYSU.  Sustained Y-Moment = ", TAB(40), Form1.TextBox1020.Text)

        PrintLine(i, "VXTL.  Total X-Shear = ", TAB(40), Form1.TextBox1022.Text)
        PrintLine(i, "VXSR.  Seismic % of X-Shear = ", TAB(40), Form1.TextBox1021.Text)

        PrintLine(i, "VYTL.  Total Y-Shear = ", TAB(40), Form1.TextBox1024.Text)
        PrintLine(i, "VYSR.  Seismic % of Y-Shear = ", TAB(40), Form1.TextBox1023.Text)

        PrintLine(i, "MZTL.  Total Z-Moment = ", TAB(40), Form1.TextBox1026.Text)
        PrintLine(i, "MZSR.  Seismic % of Z-Moment = ", TAB(40), Form1.TextBox1025.Text)

        ' Attachment loads are always written, although openfile loads them back only outside the
        ' free edition.
        PrintLine(i, "NUAT.  Tension from Attachment = ", TAB(40), Form1.TextBox117.Text)
        PrintLine(i, "VXAT.  X-Shear from Attachment = ", TAB(40), Form1.TextBox118.Text)
        PrintLine(i, "VYAT.  Y-Shear from Attachment = ", TAB(40), Form1.TextBox119.Text)
        PrintLine(i, "STOV.  Structural Overstrength = ", TAB(40), Form1.TextBox1110.Text)

        If Form1.Combo1.Text = "Adhesive" Or Form1.Combo1.Text = "Undercut" Or Form1.Combo1.Text = "Expansion" Then
            PrintLine(i, "")
            PrintLine(i, "-- POST INSTALLED INFORMATION --")
            ' Category comes from whichever of the three radio buttons is checked; with none
            ' checked, no PCAT line is written.
            If Form1.RadioButton121.Checked = True Then
                PrintLine(i, "PCAT.  Anchor Category = ", TAB(40), "1")
            ElseIf Form1.RadioButton122.Checked = True Then
                PrintLine(i, "PCAT.  Anchor Category = ", TAB(40), "2")
            ElseIf Form1.RadioButton123.Checked = True Then
                PrintLine(i, "PCAT.  Anchor Category = ", TAB(40), "3")
            End If
            ' Zero or non-numeric coefficients are left out, matching the loader, which does not
            ' overwrite with 0 for most numeric tags.
            If Val(Form1.TextBox134.Text) <> 0 Then PrintLine(i, "PKCP.  Breakout Coefficient, kc = ", TAB(40), Form1.TextBox134.Text)
            If Val(Form1.TextBox135.Text) <> 0 Then PrintLine(i, "PCHI.  Modification Factor, CHIcn = ", TAB(40), Form1.TextBox135.Text)
            If Val(Form1.TextBox137.Text) <> 0 Then PrintLine(i, "PCAC.  Critical Edge Distance, Cac = ", TAB(40), Form1.TextBox137.Text)
            If Val(Form1.TextBox136.Text) <> 0 Then PrintLine(i, "PNPP.  Pull out Strength, Np = ", TAB(40), Form1.TextBox136.Text)
            If Val(Form1.TextBox138.Text) <> 0 Then PrintLine(i, "PVSA.  Nominal Shear Strength, Vsa = ", TAB(40), Form1.TextBox138.Text)
            If Val(Form1.TextBox139.Text) <> 0 Then PrintLine(i, "PLAM.  Light-wt Concrete Factor = ", TAB(40), Form1.TextBox139.Text)
            If Form1.CheckBox131.Checked = True Then
                PrintLine(i, "PCB1.  Qualified for Cracked Concrete? ", TAB(40), "YES")
            Else
                PrintLine(i, "PCB1.  Qualified for Cracked Concrete? ", TAB(40), "NO")
            End If
            If Form1.CheckBox132.Checked = True Then
                PrintLine(i, "PCB2.  ACI 318 D.6.2.2 satisfied? ", TAB(40), "YES")
            Else
                PrintLine(i, "PCB2.  ACI 318 D.6.2.2 satisfied? ", TAB(40), "NO")
            End If
            ' Only environment 3 writes the PUNC and PCRA bond stresses beneath it.
            If Form1.RadioButton144.Checked = True Then
                PrintLine(i, "PBND.  Anchor Environment ", TAB(40), "1")
            ElseIf Form1.RadioButton145.Checked = True Then
                PrintLine(i, "PBND.  Anchor Environment ", TAB(40), "2")
            ElseIf Form1.RadioButton146.Checked = True Then
                PrintLine(i, "PBND.  Anchor Environment ", TAB(40), "3")
                PrintLine(i, "PUNC.  Char. Bond Stress, uncracked ", TAB(40), Form1.TextBox141.Text)
                PrintLine(i, "PCRA.  Char. Bond Stress, cracked ", TAB(40), Form1.TextBox142.Text)
            End If
        End If

        FileClose(i)

        indexchange = 0   ' <<<================================================to avoid Form1_FormClosing alert


    End Sub

    ''' <summary>
    ''' Anchors in a perimeter arrangement: the full grid less the interior grid. One row or one
    ''' column has no interior.
    ''' </summary>
    Function PerimeterAnchorCount(ByVal rows As Double, ByVal columns As Double) As Double
        ' Example: 3 rows by 4 columns gives 12 − 1×2 = 10; 1 row by 5 columns gives 5 − 0×3 = 5.
        ' Math.Max keeps a row or column count below 2 from producing a negative interior.
        Return rows * columns - Math.Max(0, rows - 2) * Math.Max(0, columns - 2)
    End Function

    ''' <summary>
    ''' Opens a file or address with the desktop's program for it. Where shell-execute fails, as
    ''' under Mono, the target is handed to xdg-open.
    ''' </summary>
    Sub OpenWithDesktop(ByVal target As String)
        Try
            ' Only Win32Exception triggers the fallback; any other exception from Process.Start
            ' passes to the caller.
            Process.Start(target)
        Catch ex As System.ComponentModel.Win32Exception
            ' The target is wrapped in double quotes so a path containing spaces reaches xdg-open
            ' as one argument.
            Process.Start("xdg-open", """" & target & """")
        End Try
    End Sub

End Module
