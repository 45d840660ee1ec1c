<Collection("GUI")>
Public Class StartupTests
    <Fact>
    Public Sub MainFormStartsAsFreeEditionAndDrawsTheLayout()
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    Assert.Equal(Title, f.Text)
                    Assert.EndsWith(" v3 Free Edition", f.Text)
                    Assert.Equal("Security key not found. Program will run as free edition.", ErrorMsg)
                    Assert.True(WindowsApplication1.My.MyProject.Forms.KeyError.Visible)
                    Assert.Equal(0, [GLOBAL].NoLock)
                    Assert.False(f.UpgradeLicenseKeyToolStripMenuItem.Enabled)
                    Assert.Equal("4000", f.Text6.Text)
                    Assert.False(f.Text6.Enabled)
                    Assert.Equal("ACI 318-11", f.Combo92.Text)
                    Assert.Equal("C or higher", f.Combo91.Text)
                    Assert.Equal("ACI 318 Section 9.2", f.Combo93.Text)
                    ' the anchor layout: anchors drawn in black on the plan
                    Dim plan As Bitmap = f.PictureBox1.Image
                    Dim black = 0
                    For x = 0 To plan.Width - 1 Step 2
                        For y = 0 To plan.Height - 1 Step 2
                            If plan.GetPixel(x, y).ToArgb() = Color.Black.ToArgb() Then black += 1
                        Next
                    Next
                    Assert.True(black > 20)
                End Sub)
    End Sub
End Class
