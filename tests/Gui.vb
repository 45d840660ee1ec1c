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
        Dim pending As New Queue(Of String)(answers)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If Not f.Modal Then Continue For
                                       Dim b = FindButton(f, If(pending.Count > 0, pending.Peek(), "OK"))
                                       If b Is Nothing AndAlso pending.Count = 0 Then b = FindButton(f, Nothing)
                                       If b Is Nothing Then Continue For
                                       Messages.Add(f.Text & ": " & AllText(f))
                                       If pending.Count > 0 Then pending.Dequeue()
                                       b.PerformClick()
                                       Exit For
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
    End Sub

    Public Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso (text Is Nothing OrElse c.Text.Replace("&", "") = text) Then Return c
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
