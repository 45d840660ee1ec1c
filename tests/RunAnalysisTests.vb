''' <summary>
''' Runs the anchor analysis through the main form inside Gui.Run and checks the text of the two
''' reports that Analyse returns. Each case starts from the SingleBolt or StudGroup inputs, with
''' control name/value pairs as overrides. The cases cover the numbered check headings, the detailed
''' output handed to the desktop opener, inputs the analysis refuses, loads with only tension or
''' only shear, and a seismic anchor group. Values produced inside the Gui.Run callback are captured
''' into locals and checked after it returns.
''' </summary>
<Collection("GUI")>
Public Class RunAnalysisTests
    <Fact>
    Public Sub RunAnalysisWritesBothReports()
        Dim reports As String() = Nothing
        Gui.Run(Sub()
                    reports = Analyse(SingleBolt)
                    Assert.True(run_Done)
                End Sub)
        ' All seven numbered checks and the summary must appear in both reports, so a heading
        ' dropped from either report fails here.
        For Each heading In {"1. STEEL STRENGTH OF ANCHOR IN TENSION", "2. CONCRETE BREAKOUT STRENGTH IN TENSION", "3. STRENGTH IN CONCRETE SIDE FACE BLOWOUT",
                             "4. PULLOUT STRENGTH OF ANCHOR IN TENSION", "5. CONCRETE BREAKOUT STRENGTH IN SHEAR", "6. STEEL STRENGTH OF ANCHOR IN SHEAR",
                             "7. CONCRETE PRYOUT STRENGTH OF ANCHOR IN SHEAR", "SUMMARY OF STRENGTH CALCULATIONS"}
            Assert.Contains(heading, reports(0))
            Assert.Contains(heading, reports(1))
        Next
        ' The anchor-forces and brittle-failure checks look only at the first report; the
        ' brittle-failure check is the one SeismicGroupGetsTheDuctilityCheck expects once seismic
        ' loads are set.
        Assert.Contains("ANCHOR FORCES", reports(0))
        Assert.DoesNotContain("CHECK TO PREVENT BRITTLE FAILURE", reports(0))   ' SDC B
    End Sub

    <Fact>
    Public Sub DetailedOutputOpensTheReport()
        ' a stand-in xdg-open, first on PATH, records what it is handed
        Dim bin = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-open-stand-in")
        Dim opened = IO.Path.Combine(bin, "opened.txt")
        IO.Directory.CreateDirectory(bin)
        ' Removing any opened.txt from an earlier run keeps the wait below from passing on an old
        ' file.
        IO.File.Delete(opened)
        ' The script echoes its first argument into opened.txt, and putting its folder first on
        ' PATH makes it the xdg-open found first, so the path the program tries to open ends up in
        ' that file.
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & """" & vbLf)
        ' A file written by WriteAllText is not executable, so it needs chmod +x before the shell
        ' will run it.
        Process.Start("chmod", "+x " & bin & "/xdg-open").WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & searchPath)
        Try
            Gui.Run(Sub()
                        Analyse(SingleBolt)
                        WindowsApplication1.My.MyProject.Forms.Form1.DetailedOutputToolStripMenuItem.PerformClick()
                    End Sub)
            ' The script can run after the click returns, so the test polls for up to 5000 ms
            ' until opened.txt appears.
            Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(opened), 5000))
        Finally
            ' PATH is restored in Finally, so later tests in the GUI collection see the original
            ' search path even if the run or the wait throws.
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        ' Trim removes the newline that echo adds, leaving just the path to compare with
        ' DetailedPdf.
        Assert.Equal(DetailedPdf, IO.File.ReadAllText(opened).Trim())
    End Sub

    <Fact>
    Public Sub RefusedInputsWriteNoReport()
        ' Each case is the expected message followed by name/value pairs, and Skip(1) passes only
        ' the pairs to Analyse; for example, the first case sets Text13 to 0.5 and expects
        ' "Improper edge distance!".
        Dim cases = {({"Improper edge distance!", "Text13", "0.5"}),
                     ({"Maximum number of anchors allowed in this free version is 4", "Text1", "5", "Text9", "5", "Text10", "4"}),
                     ({"Concrete strength of 4000 psi only allowed in this free version", "Text6", "5000"})}
        For Each refused In cases
            Dim reports As String() = Nothing
            Gui.Run(Sub() reports = Analyse(SingleBolt, refused.Skip(1).ToArray()))
            ' A refused input must leave both report slots Nothing, and its message must be among
            ' those Gui collected.
            Assert.Null(reports(0))
            Assert.Null(reports(1))
            Assert.Contains(refused(0), String.Join(" ", Gui.Messages))
        Next
    End Sub

    <Fact>
    Public Sub SkippedChecksAreListedWhenOnlyTensionOrShearIsApplied()
        Dim tensionOnly As String() = Nothing, shearOnly As String() = Nothing
        Gui.Run(Sub()
                    ' TextBox1022 set to 0 is the case expected to report no applied shear, and
                    ' TextBox1013 set to 0 the case expected to report no applied tension.
                    tensionOnly = Analyse(SingleBolt, {"TextBox1022", "0"})
                    shearOnly = Analyse(SingleBolt, {"TextBox1013", "0"})
                End Sub)
        ' ToUpper makes the match independent of how the note is cased in the report.
        Assert.Contains("NO APPLIED SHEAR", tensionOnly(0).ToUpper())
        Assert.DoesNotContain("5. CONCRETE BREAKOUT STRENGTH IN SHEAR,", tensionOnly(0))
        Assert.Contains("NO APPLIED TENSION", shearOnly(0).ToUpper())
        Assert.DoesNotContain("2. CONCRETE BREAKOUT STRENGTH IN TENSION,", shearOnly(0))
        Assert.Contains("5. CONCRETE BREAKOUT STRENGTH IN SHEAR,", shearOnly(0))
    End Sub

    <Fact>
    Public Sub SeismicGroupGetsTheDuctilityCheck()
        Dim reports As String() = Nothing
        ' The StudGroup inputs with these loads are expected to bring in the 0.75ϕNcbg term, the
        ' brittle-failure check and a Y-direction shear section, none of which the single-bolt
        ' default run checks for.
        Gui.Run(Sub() reports = Analyse(StudGroup, {"TextBox1013", "4", "TextBox1012", "50", "TextBox1015", "10", "TextBox1017", "8",
                                                    "TextBox1022", "2", "TextBox1021", "50", "TextBox1024", "1.5", "TextBox1026", "5"}))
        Assert.Contains("0.75ϕNcbg", reports(0))
        Assert.Contains("CHECK TO PREVENT BRITTLE FAILURE OF ANCHORS IN TENSION", reports(0))
        Assert.Contains("Shear in Y-Direction", reports(0))
    End Sub
End Class
