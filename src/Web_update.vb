Imports System.Configuration
Imports System.Net

''' <summary>
''' Asks the update server (the setting UpdateServer in App.config) for the latest version. At
''' start (CheckUpdate = 0) it stays silent; from Help > Check for Update (CheckUpdate = 1) it
''' answers in a message. A newer version shows LinkLabel1, the link to the download page.
''' </summary>
Module Web_update
    Public Sub VersionCheck()
        Dim latest As String
        Try
            Dim request As WebRequest = WebRequest.Create(ConfigurationManager.AppSettings("UpdateServer") & "version.txt")
            request.Timeout = 3000
            Using response As WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream())
                latest = reader.ReadToEnd().Trim()
            End Using
            Net_Err = 0
            If New Version(latest) > New Version(PrVersion) Then
                Form1.LinkLabel1.Text = "Update " & latest
                Form1.LinkLabel1.Visible = True
                If CheckUpdate = 1 Then MsgBox("A new version (" & latest & ") is available.", MsgBoxStyle.Information, "Check for Update")
            ElseIf CheckUpdate = 1 Then
                MsgBox("You have the latest version.", MsgBoxStyle.Information, "Check for Update")
            End If
        Catch ex As Exception
            Net_Err = 1
            If CheckUpdate = 1 Then MsgBox("Unable to check for updates. Please check your Internet connection.", MsgBoxStyle.Exclamation, "Check for Update")
        End Try
        CheckUpdate = 0
    End Sub
End Module
