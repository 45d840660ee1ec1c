Imports System.Diagnostics
Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs test bodies on one STA thread, where the program's default-instance forms live, and
''' answers the dialogs the program shows.
''' </summary>
Public Module Gui
    Private ReadOnly Work As New BlockingCollection(Of Action)()
    Private ReadOnly Worker As Thread = StartWorker()
    Public ReadOnly Messages As New List(Of String)()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each job In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         Answering({}, body)
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("GUI work did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>A new main form as the program shows it at start: the default instance, loaded.</summary>
    Public Function MainForm() As Form1
        WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
        ' The old form's fonts are finalized while this thread waits: libgdiplus is not safe
        ' against a finalizer freeing a font while this thread draws text.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Messages.Clear()
        Dim f As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs an action that may open modal dialogs. Each dialog is answered by pressing the button
    ''' whose text is next in answers; when none is left, by pressing OK (or the first button).
    ''' Every dialog's title and text is added to Messages.
    ''' </summary>
    Public Sub Answering(ByVal answers As String(), ByVal action As Action)
        Dim outer = Pending
        Pending = New Queue(Of String)(answers)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        Dim mine = Pending
        AddHandler timer.Tick, Sub()
                                   If Pending IsNot mine Then Exit Sub
                                   For Each f As Form In Application.OpenForms
                                       If Not f.Modal Then Continue For
                                       Dim b = FindButton(f, If(mine.Count > 0, mine.Peek(), "OK"))
                                       If b Is Nothing AndAlso mine.Count = 0 Then b = FindButton(f, Nothing)
                                       If b Is Nothing Then Continue For
                                       Messages.Add(f.Text & ": " & AllText(f))
                                       If mine.Count > 0 Then mine.Dequeue()
                                       b.PerformClick()
                                       Exit For
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            Pending = outer
        End Try
    End Sub

    Private Pending As Queue(Of String)

    Public Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Visible AndAlso (text Is Nothing OrElse c.Text.Replace("&", "") = text) Then Return c
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Function AllText(ByVal parent As Control) As String
        Dim s = ""
        ' Mono's message box draws its text itself
        Dim field = parent.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field IsNot Nothing Then s = field.GetValue(parent) & " "
        For Each c As Control In parent.Controls
            s &= c.Text & " " & AllText(c)
        Next
        Return s
    End Function
End Module

''' <summary>Inputs typed into the main form and Run Analysis run through its menu.</summary>
Public Module Inputs
    Public Const DetailedPdf As String = "Quick Anchor Detailed Output.pdf"
    Public Const SimplePdf As String = "Quick Anchor Simple Output.pdf"

    ''' <summary>One headed bolt, 0.5 in., hef 6 in. in an 18 in. member, far from the edges but 6 in. from the right one; cracked concrete, ACI 318-14, SDC B.</summary>
    Public ReadOnly SingleBolt As String() = {
        "Combo92", "ACI 318-14", "Combo91", "B", "ComboBox51", "Grid", "Text1", "1", "Text8", "1", "Text9", "1",
        "CheckBox151", "False", "Text12", "20", "Text13", "6", "Text14", "20", "Text15", "20",
        "Combo1", "Headed Bolt", "Combo2", "ASTM A 307 Grade C", "Text2", "0.5", "Text3", "0.142", "Text16", "0.291", "Text4", "6", "Text5", "18",
        "ComboBox2", "YES", "Combo10", "Normal Wt", "Combo5", "Option 1", "Combo7", "NO", "ShearSupp", "NO", "Combo6", "NO",
        "TextBox1013", "2", "TextBox1022", "1"}

    ''' <summary>2 x 2 headed studs at 6 in. on a 10 x 10 in. base plate, 12 in. from every edge, ACI 318-11, SDC C or higher.</summary>
    Public ReadOnly StudGroup As String() = {
        "Combo92", "ACI 318-11", "Combo91", "C or higher", "ComboBox51", "Grid", "Text1", "4", "Text8", "2", "Text9", "2",
        "Text10", "6", "Text11", "6", "Text12", "12", "Text13", "12", "Text14", "12", "Text15", "12",
        "CheckBox151", "True", "TextBox151", "10", "TextBox152", "10", "TextBox153", "10", "TextBox154", "10", "TextBox155", "10", "TextBox156", "10",
        "Combo1", "Headed Stud", "Combo2", "AWS D1.1 Grade B", "Text2", "0.5", "Text3", "0.196", "Text16", "0.589", "Text4", "5", "Text5", "12",
        "ComboBox2", "YES", "Combo10", "Normal Wt", "Combo5", "Option 1", "Combo7", "NO", "ShearSupp", "NO", "Combo6", "NO"}

    ''' <summary>Sets the named controls of the main form in order, as a user types or picks them.</summary>
    Public Sub SetInputs(ByVal f As Form1, ByVal ParamArray pairs As String())
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim c As Control = f.Controls.Find(pairs(i), True)(0)
            If TypeOf c Is CheckBox Then
                DirectCast(c, CheckBox).Checked = (pairs(i + 1) = "True")
            Else
                c.Text = pairs(i + 1)
            End If
        Next
    End Sub

    ''' <summary>A new main form with the inputs set, then Run > Run Analysis; returns the text of both reports (Nothing where a PDF was not written).</summary>
    Public Function Analyse(ByVal ParamArray inputs As String()()) As String()
        Dim f = Gui.MainForm()
        For Each group In inputs
            SetInputs(f, group)
        Next
        For Each name In {DetailedPdf, SimplePdf}
            If IO.File.Exists(name) Then IO.File.Delete(name)
        Next
        Gui.Messages.Clear()
        f.RunToolStripMenuItem1.PerformClick()
        Return {PdfText(DetailedPdf), PdfText(SimplePdf)}
    End Function

    Public Function PdfText(ByVal file As String) As String
        If Not IO.File.Exists(file) Then Return Nothing
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function
End Module
