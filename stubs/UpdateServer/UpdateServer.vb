' Answers requests whose path ends in /version.txt with the given version text and all others with
' an empty 404, on a background thread that Main keeps alive by sleeping.
Imports System.Net
Imports System.Text

''' <summary>
''' STAND-IN for the vendor's update server: answers GET .../version.txt with the latest version
''' number. Run: mono UpdateServer.exe [prefix] [version], e.g. http://127.0.0.1:8642/ 3.1.0
''' </summary>
Public Module UpdateServer
    Public Function Serve(ByVal prefix As String, ByVal latestVersion As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim worker As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        Dim context As HttpListenerContext = listener.GetContext()
                        Dim body As Byte() = Encoding.ASCII.GetBytes(latestVersion)
                        If Not context.Request.Url.AbsolutePath.EndsWith("/version.txt") Then context.Response.StatusCode = 404 : body = New Byte() {}
                        context.Response.OutputStream.Write(body, 0, body.Length)
                        context.Response.Close()
                    Catch ex As Exception
                        Exit While
                    End Try
                End While
            End Sub)
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Sub Main(ByVal args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:8642/")
        Dim version As String = If(args.Length > 1, args(1), "3.0.0")
        Serve(prefix, version)
        Console.WriteLine("Serving version " & version & " at " & prefix & "version.txt; Ctrl+C stops.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
