Imports System.Diagnostics

<Collection("GUI")>
Public Class RunAnalysisTests
    ''' <summary>Sets the named controls of the main form in order, as a user would type or pick them.</summary>
    Public Shared Sub SetInputs(ByVal f As Form1, ByVal ParamArray pairs As String())
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim c As Control = f.Controls.Find(pairs(i), True)(0)
            If TypeOf c Is CheckBox Then
                DirectCast(c, CheckBox).Checked = (pairs(i + 1) = "True")
            Else
                c.Text = pairs(i + 1)
            End If
        Next
    End Sub

    ''' <summary>One headed bolt near the right edge under tension and shear, ACI 318-14, SDC B.</summary>
    Public Shared ReadOnly SingleBolt As String() = {
        "Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "1", "Text8", "1", "Text9", "1",
        "CheckBox151", "False", "Text12", "20", "Text13", "6", "Text14", "20", "Text15", "20",
        "Combo1", "Headed Bolt", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text16", "0.291", "Text4", "6", "Text5", "18",
        "ComboBox2", "YES", "Combo10", "Normal Wt", "Combo5", "Option 1", "Combo7", "NO", "ShearSupp", "NO", "Combo6", "NO",
        "TextBox1013", "2", "TextBox1022", "1"}

    ''' <summary>Runs Run > Run Analysis and returns the text of both reports, or Nothing where a PDF was not written.</summary>
    Public Shared Function RunAnalysis(ByVal f As Form1, ByVal answers As String()) As String()
        For Each name In {"Quick Anchor Detailed Output.pdf", "Quick Anchor Simple Output.pdf"}
            If IO.File.Exists(name) Then IO.File.Delete(name)
        Next
        Gui.Answering(answers, Sub() f.RunToolStripMenuItem1.PerformClick())
        Dim texts(1) As String
        Dim names = {"Quick Anchor Detailed Output.pdf", "Quick Anchor Simple Output.pdf"}
        For i = 0 To 1
            If IO.File.Exists(names(i)) Then texts(i) = PdfText(names(i))
        Next
        Return texts
    End Function

    Public Shared Function PdfText(ByVal file As String) As String
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    <Fact>
    Public Sub RunAnalysisWritesBothReports()
        Gui.Run(Sub()
                    Dim f = Gui.MainForm()
                    SetInputs(f, SingleBolt)
                    Dim reports = RunAnalysis(f, {})
                    IO.File.WriteAllText("/tmp/msgs.txt", String.Join(vbLf, Gui.Messages))
                    IO.File.WriteAllText("/tmp/detailed.txt", reports(0))
                    IO.File.WriteAllText("/tmp/simple.txt", reports(1))
                    Assert.Contains("2. CONCRETE BREAKOUT STRENGTH IN TENSION", reports(0))
                    Assert.Contains("5. CONCRETE BREAKOUT STRENGTH IN SHEAR", reports(1))
                End Sub)
    End Sub
End Class
