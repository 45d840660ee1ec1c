''' <summary>
''' Runs the update check from a new main form against a local HttpListener on port 18642 that
''' serves a given version string. It returns the collected messages and reports whether the
''' download link became visible. Passing Nothing starts no listener, which gives the
''' unreachable-server case.
''' </summary>
<Collection("GUI")>
Public Class UpdateCheckTests
    Private Const Server As String = "http://127.0.0.1:18642/"

    ''' <summary>Help > Check for Update against the stand-in server serving the given version (Nothing: no server).</summary>
    Private Shared Function CheckForUpdate(ByVal served As String, ByRef linkShown As Boolean) As String
        ' The listener is closed in Finally so the port is free for the next test even if the run
        ' throws.
        Dim listener As Net.HttpListener = If(served Is Nothing, Nothing, UpdateServer.UpdateServer.Serve(Server, served))
        Dim shown As Boolean
        Try
            Gui.Run(Sub()
                        Dim f = Gui.MainForm()
                        ' Clearing first leaves only what the menu check produced in the joined
                        ' result.
                        Gui.Messages.Clear()
                        f.CheckForUpdateToolStripMenuItem.PerformClick()
                        shown = f.LinkLabel1.Visible
                    End Sub)
        Finally
            If listener IsNot Nothing Then listener.Close()
        End Try
        ' A ByRef parameter cannot be used inside a lambda, so the result goes through the local
        ' shown and is copied out after Gui.Run.
        linkShown = shown
        Return String.Join(vbLf, Gui.Messages)
    End Function

    <Fact>
    Public Sub NewerVersionShowsTheDownloadLink()
        Dim link As Boolean
        Assert.Contains("A new version (3.1.0) is available.", CheckForUpdate("3.1.0", link))
        Assert.True(link)
    End Sub

    <Fact>
    Public Sub SameVersionIsReportedAsLatest()
        Dim link As Boolean
        Assert.Contains("You have the latest version.", CheckForUpdate("3.0.0", link))
        Assert.False(link)
    End Sub

    <Fact>
    Public Sub UnreachableServerIsReportedFromTheMenuOnly()
        Dim link As Boolean
        Dim messages = CheckForUpdate(Nothing, link)
        Assert.Contains("Unable to check for updates", messages)
        ' StartupTests expects no message from the start-up check when no server answers, so these
        ' flags and the message come from the menu check alone.
        Assert.Equal(1, Net_Err)
        Assert.Equal(0, CheckUpdate)
        Assert.False(link)
    End Sub
End Class
