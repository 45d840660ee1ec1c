''' <summary>
''' Exercises the main form's file menu, close prompt, preferences and splitting check by setting
''' controls, clicking menu items with PerformClick and reading module-level state back. Open reads
''' its path from filepathload and Save writes to filepath, so each test assigns those globals just
''' before the click that uses them. Dialogs are answered through Gui.Answering, or by clicking
''' buttons on the form the click shows. A timer works the Splitting form while its menu click is
''' running.
''' </summary>
<Collection("GUI")>
Public Class ShellTests
    ''' <summary>
    ''' Control name/value pairs for one expansion anchor, applied with SetInputs; tb95 carries free
    ''' text that must survive a save and a reopen.
    ''' </summary>
    Private Shared ReadOnly ExpansionAnchor As String() = {
        "Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "1", "Text8", "1", "Text9", "1",
        "Text12", "20", "Text13", "5", "Text14", "20", "Text15", "20", "CheckBox151", "False",
        "Combo1", "Expansion", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text4", "3", "Text5", "8",
        "ComboBox2", "NO", "TextBox137", "9", "CheckBox132", "True", "TextBox1013", "1", "TextBox1022", "0.5", "tb95", "Round trip"}

    ''' <summary>Opens a project file in a new main form (as File > Open with a chosen file) and saves it to another.</summary>
    Private Shared Function Reopen(ByVal file As String, ByVal saveTo As String) As Form1
        Dim f = Gui.MainForm()
        ' The menu handlers take no path argument, so filepathload has to be set before the Open
        ' click and filepath before the Save click.
        filepathload = file
        f.OpenToolStripMenuItem.PerformClick()
        filepath = saveTo
        f.SaveToolStripMenuItem.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub SavedProjectReopensAndSavesTheSameFile()
        ' The three temp files hold the first save, the save after one reopen and the save after a
        ' second reopen.
        Dim files = {IO.Path.GetTempFileName(), IO.Path.GetTempFileName(), IO.Path.GetTempFileName()}
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    SetInputs(f, ExpansionAnchor)
                    filepath = files(0)
                    f.SaveToolStripMenuItem.PerformClick()
                    Assert.True(WindowsApplication1.My.MyProject.Forms.FileSaved.Visible)
                    ' A successful save is expected to leave indexchange at 0.
                    Assert.Equal(0, indexchange)
                    f = Reopen(files(0), files(1))
                    ' After the reopen, four of the values typed in are read back, including the
                    ' free text in tb95.
                    Assert.Equal({"Expansion", "5", "9", "Round trip"}, {f.Combo1.Text, f.Text13.Text, f.TextBox137.Text, f.tb95.Text})
                    ' blank load boxes come back as 0; from then on the file stays the same
                    Reopen(files(1), files(2))
                End Sub)
        ' Only the second and third files are compared; from the first reopen on, an
        ' open-then-save cycle must reproduce the same text.
        Assert.Equal(IO.File.ReadAllText(files(1)), IO.File.ReadAllText(files(2)))
    End Sub

    <Fact>
    Public Sub OpenOrSaveThatFailsSaysSoAndForgetsThePath()
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    ' A path in a missing directory must report that it could not be opened and
                    ' leave filepath empty.
                    filepathload = "/nonexistent/project.txt"
                    f.OpenToolStripMenuItem.PerformClick()
                    Assert.Contains("could not be opened", String.Join(" ", Gui.Messages))
                    Assert.Equal("", filepath)
                    ' sysfs takes no new file, even from root
                    dirpath = "/sys"
                    filename = "project.txt"
                    ' Messages are cleared before each click, so each Contains sees only what that
                    ' click produced.
                    Gui.Messages.Clear()
                    Gui.Answering({"Save"}, Sub() f.SaveAsToolStripMenuItem.PerformClick())
                    Assert.Contains("could not be saved", String.Join(" ", Gui.Messages))
                    Assert.Equal("", filepath)
                    Gui.Messages.Clear()
                    ' filepath is empty after the failed Save As, so the plain Save is answered
                    ' with Save as well and must fail the same way.
                    Gui.Answering({"Save"}, Sub() f.SaveToolStripMenuItem.PerformClick())
                    Assert.Contains("could not be saved", String.Join(" ", Gui.Messages))
                End Sub)
    End Sub

    ''' <summary>Edits the project, closes the window and answers the save prompt with the given button.</summary>
    Private Shared Function CloseEdited(ByVal answer As String, ByVal saveTo As String) As Boolean
        Dim closed As Boolean
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    ' Once Text14 is changed, Close is expected to show Form5 rather than close
                    ' the window at once.
                    f.Text14.Text = "17"
                    filepath = saveTo
                    f.Close()
                    Dim prompt = WindowsApplication1.My.MyProject.Forms.Form5
                    Assert.True(prompt.Visible)
                    Gui.FindButton(prompt, answer).PerformClick()
                    ' DoEvents lets pending window messages run before IsDisposed is read; True
                    ' means the window really closed.
                    Application.DoEvents()
                    closed = f.IsDisposed
                End Sub)
        Return closed
    End Function

    <Fact>
    Public Sub ClosePromptSavesDiscardsOrStays()
        Dim file = IO.Path.GetTempFileName()
        ' GetTempFileName creates the file, so it is deleted to let the Exists checks show whether
        ' a save happened.
        IO.File.Delete(file)
        Assert.False(CloseEdited("Cancel", file))
        Assert.False(IO.File.Exists(file))
        Assert.True(CloseEdited("No", file))
        Assert.False(IO.File.Exists(file))
        Assert.True(CloseEdited("Yes", file))
        ' Only the Yes answer writes the file, and it must hold TPCA. followed later by 17 and a
        ' carriage return, which is the edited Text14 value.
        Assert.Matches("TPCA\..* 17\r", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub PreferencesReachTheAnalysis()
        Gui.Run(Sub()
                    ' The three preference combos are set before the analysis, and code, SDCat and
                    ' LC are read back afterwards, showing that the choices reach the calculation.
                    Dim reports = Analyse(SingleBolt, {"Combo92", "ACI 318-05", "Combo91", "C or higher", "Combo93", "ACI 318 Appendix C"})
                    Assert.Equal({"ACI 318-05", "C or higher", "ACI 318 Appendix C"}, {code, SDCat, LC})
                    Assert.Contains("D.5.2.2", WindowsApplication1.My.MyProject.Forms.Form1.Label108.Text)
                    ' With SDC "C or higher" and ACI 318-05, PHIseis is expected to be 0.75.
                    Assert.Equal(0.75, PHIseis)
                    Assert.Contains("Code used: ACI 318-05", reports(0))
                End Sub)
    End Sub

    <Fact>
    Public Sub SplittingCheckRevisesTheDiameter()
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    ' With these inputs the splitting check offers a revised Text2: after Revise
                    ' Diameter it must read 0.375 instead of 0.5.
                    SetInputs(f, "Combo1", "Headed Bolt", "Text1", "2", "Text8", "1", "Text9", "2", "Text10", "1.5", "Text12", "10", "Text13", "10", "Text14", "10", "Text15", "10", "Text2", "0.5", "Text3", "0.142", "Text4", "6", "Text5", "12")
                    ' switching to torqued anchors withdraws the reduced diameter offered for untorqued ones
                    Dim splitting = WindowsApplication1.My.MyProject.Forms.Splitting, offered = True
                    ' The click below does not return while the Splitting form is up, so a 100 ms
                    ' timer waits until the form is visible and then works it from a tick.
                    Dim torqued As New Timer With {.Interval = 100}
                    AddHandler torqued.Tick, Sub()
                                                 If Not splitting.Visible Then Exit Sub
                                                 ' Stopping the timer first keeps a later tick from
                                                 ' clicking the form a second time.
                                                 torqued.Stop()
                                                 splitting.Option2.Checked = True
                                                 ' offered records whether Command2 is still visible
                                                 ' once Option2 is checked; the test expects it
                                                 ' hidden.
                                                 offered = splitting.Command2.Visible
                                                 splitting.Command1.PerformClick()
                                             End Sub
                    torqued.Start()
                    Gui.Answering({"(none)"}, Sub() f.CheckForSplittingFailureToolStripMenuItem.PerformClick())
                    Assert.False(offered)
                    ' Option1 is set back before the second run, which is answered with Revise
                    ' Diameter and then OK.
                    splitting.Option1.Checked = True
                    Gui.Answering({"Revise Diameter", "OK"}, Sub() f.CheckForSplittingFailureToolStripMenuItem.PerformClick())
                    ' The failure text carries Text2, IndexRevision, Dr, the message count and
                    ' whether f is still the default Form1, to show the state when the revision
                    ' did not happen.
                    Assert.True(f.Text2.Text = "0.375", f.Text2.Text & " rev=" & IndexRevision & " Dr=" & Dr & " n=" & Gui.Messages.Count & " same=" & (f Is WindowsApplication1.My.MyProject.Forms.Form1))
                    Assert.Equal(1, IndexRevision)
                    ' The main form must be enabled again after the whole dialog sequence.
                    Assert.True(f.Enabled)
                End Sub)
    End Sub
End Class
