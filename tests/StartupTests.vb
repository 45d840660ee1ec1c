''' <summary>
''' Checks the state of a main form created by Gui.MainForm with no security key and no update
''' server, and that a DefaultInput.txt next to the program assembly is read when a new form starts.
''' The first test also samples the plan bitmap for black pixels and moves focus between text boxes
''' to check a one-row perimeter layout. The second test saves defaults through the menu and deletes
''' the file in Finally.
''' </summary>
<Collection("GUI")>
Public Class StartupTests
    <Fact>
    Public Sub StartsAsFreeEditionWithDefaultsAndDrawsTheLayout()
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    ' the start-up update check finds no server and says nothing
                    Assert.Empty(Gui.Messages)
                    Assert.Equal(Title, f.Text)
                    Assert.EndsWith(" v3 Free Edition", f.Text)
                    Assert.Equal("Security key not found. Program will run as free edition.", ErrorMsg)
                    Assert.True(WindowsApplication1.My.MyProject.Forms.KeyError.Visible)
                    Assert.Equal(0, [GLOBAL].NoLock)
                    Assert.False(f.UpgradeLicenseKeyToolStripMenuItem.Enabled)
                    ' Text6 holds 4000 and is disabled, which matches the refusal of 5000 psi in
                    ' RefusedInputsWriteNoReport.
                    Assert.Equal("4000", f.Text6.Text)
                    Assert.False(f.Text6.Enabled)
                    Assert.Equal({"C or higher", "ACI 318-11", "ACI 318 Section 9.2"}, {f.Combo91.Text, f.Combo92.Text, f.Combo93.Text})
                    ' the anchor layout: numbered anchors drawn in black on the plan
                    Dim plan As Bitmap = f.PictureBox1.Image
                    Dim black = 0
                    ' Sampling every second pixel in both directions reads a quarter of the image;
                    ' on a 400×300 plan that is 200×150 = 30000 samples, and more than 20 black
                    ' ones count as a drawn layout.
                    For x = 0 To plan.Width - 1 Step 2
                        For y = 0 To plan.Height - 1 Step 2
                            If plan.GetPixel(x, y).ToArgb() = Color.Black.ToArgb() Then black += 1
                        Next
                    Next
                    Assert.True(black > 20)
                    ' a perimeter of one row holds its count, which may be typed again
                    f.ComboBox51.Text = "Perimeter"
                    ' Focus is moved with ActiveControl around each edit so any handling tied to
                    ' focus changes runs as it would for a user; after Text1 is entered again,
                    ' Text8 must read 1 and Text9 must read 3.
                    f.ActiveControl = f.Text1
                    f.Text1.Text = "3"
                    f.ActiveControl = f.Text8
                    f.Text8.Text = "1"
                    f.ActiveControl = f.Text1
                    f.ActiveControl = f.Text10
                    Assert.Equal({"1", "3"}, {f.Text8.Text, f.Text9.Text})
                End Sub)
    End Sub

    <Fact>
    Public Sub DefaultInputInTheProgramFolderIsLoadedAtStart()
        ' SaveAsDefault writes this file next to the assembly, and it is deleted in Finally so
        ' other tests start from the built-in defaults.
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), "DefaultInput.txt")
        Try
            Gui.Run(Sub()
                        Dim f = Gui.MainForm()
                        SetInputs(f, "Combo92", "ACI 318-08", "Text12", "7.5")
                        f.SaveAsDefaultToolStripMenuItem.PerformClick()
                        ' A second MainForm call starts a new form, which must load the saved
                        ' defaults: code ACI 318-08, Text12 7.5 and indexchange 0.
                        f = Gui.MainForm()
                        Assert.Equal("ACI 318-08", code)
                        Assert.Equal("7.5", f.Text12.Text)
                        Assert.Equal(0, indexchange)
                    End Sub)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
End Class
