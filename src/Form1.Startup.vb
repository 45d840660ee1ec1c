Imports System.Net
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the main form's startup and a few menu and input events. On load it checks the key,
    ''' reads authorization and stored settings, and picks either the full or the free-edition
    ''' title; a temporary license file can clear the key error flags first. It then sizes and
    ''' centers the form by the DPI ratio, locks some fields for the free edition, and loads
    ''' defaults from DefaultInput.txt or from fixed values. The two output menu items open their
    ''' files only once run_Done is True, and indexchange records unsaved selection changes.
    ''' </summary>
    Private Sub DetailedOutputToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DetailedOutputToolStripMenuItem.Click
        If run_Done = True Then
            OpenWithDesktop(filename)
        End If
    End Sub
    Private Sub SimpleOutputToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SimpleOutputToolStripMenuItem.Click
        If run_Done = True Then
            OpenWithDesktop(simpfilename)
        End If
    End Sub

    Private Sub Text3_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text3.TextChanged
        IndexRevision = 0
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' indexchange is set even when the text is neither YES nor NO, and then indexsteel keeps
        ' its old value; a nonzero indexchange makes FormClosing cancel and show Form5.
        indexchange = 1
        If ComboBox3.Text = "YES" Then
            indexsteel = 1
        End If
        If ComboBox3.Text = "NO" Then
            indexsteel = 0
        End If
    End Sub
    ''' <summary>
    ''' Empty and about:blank return False without any request. Any exception from GetResponse, such
    ''' as an error status or an unreachable host, also gives False. WebRequest.Create sits outside
    ''' the Try, so a malformed URL throws to the caller.
    ''' </summary>
    Private Function CheckPageExists(ByVal url As String) As Boolean
        If String.IsNullOrEmpty(url) Then
            Return False
        End If
        If url.Equals("about:blank") Then
            Return False
        End If

        Dim request As WebRequest
        request = WebRequest.Create(url)

        Try
            Dim response As WebResponse
            response = request.GetResponse
            response.Close()
            request = Nothing
            Return True

        Catch ex As Exception
            request = Nothing
            Return False
        End Try
    End Function
    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, any failing statement below is skipped and the load goes on,
        ' including a missing file, a failed download or a bad conversion.
        On Error Resume Next
        Title = "Quick Anchor v3"

        MenuStrip1.Select()
        ' The key is probed as version 2 first. If any of the four flags reports a problem, it is
        ' probed again as version 3, and only that second result is used below.
        [GLOBAL].KEYLOKvers = 2
        Call CheckForKL()
        If [GLOBAL].NoLock = 1 Or [GLOBAL].NoLock = 2 Or [GLOBAL].NamePr = 1 Or [GLOBAL].VersionEr = 1 Then
            [GLOBAL].KEYLOKvers = 3
            Call CheckForKL()
        End If
        If [GLOBAL].NoLock <> 0 Then
            UpgradeLicenseKeyToolStripMenuItem.Enabled = False
        End If

        ReadAuthorize()
        ReadVarMemory()
        Dim lengvers As Integer
        ' Only the first character of PrVersion is used, converted implicitly to Integer; "3.1"
        ' gives 3, and a key whose Keyversion equals it has nothing to upgrade to.
        lengvers = PrVersion.Substring(0, 1)

        [GLOBAL].Keyversion = CInt([GLOBAL].Keyversion)
        If [GLOBAL].Keyversion = lengvers Then
            UpgradeLicenseKeyToolStripMenuItem.Enabled = False
        End If

        ' Runs only when a key problem was reported. The first 10 characters of TempLicense.txt
        ' name a remote file. If that file exists and its numeric text exceeds the number returned
        ' by the date page, all three flags are cleared and the free-edition branches are skipped.
        ' Val turns non-numeric text into 0.
        If [GLOBAL].NoLock = 1 Or [GLOBAL].NoLock = 2 Or [GLOBAL].NamePr = 1 Or [GLOBAL].VersionEr = 1 Then
            Dim destFile As String
            destFile = appPath & "\" & "TempLicense.txt"
            If My.Computer.FileSystem.FileExists(destFile) Then
                FileOpen(1, destFile, OpenMode.Input)
                Dim SG As String
                SG = Mid(LineInput(1), 1, 10)
                FileClose(1)
                Dim TL As WebClient
                TL = New WebClient
                Dim SG_Add As String
                SG_Add = "https://secure.vendor.example/product/Quick_Anchor/Temp_License/" & SG & ".txt"
                If CheckPageExists(SG_Add) = True Then
                    Dim V1 As String = TL.DownloadString(SG_Add)
                    Dim url As String
                    url = "https://secure.vendor.example/date.php"
                    Dim V2 As String = TL.DownloadString(url)
                    If Val(V1) > Val(V2) Then
                        Title = "Quick Anchor v3"
                        [GLOBAL].NoLock = 0
                        [GLOBAL].NamePr = 0
                        [GLOBAL].VersionEr = 0
                        GoTo NEW1
                    End If
                End If
            End If
        End If

        ' NoLock is tested before NamePr and VersionEr, so at most one message is shown. Each
        ' branch resets its own flag to 0 after using it.
        If [GLOBAL].NoLock = 1 Then
            [GLOBAL].NoLock = 0
            ErrorMsg = "Security key not found. Program will run as free edition."
            Title = "Quick Anchor v3 Free Edition"
            Call KeyError.Show()

        ElseIf [GLOBAL].NoLock = 2 Then
            [GLOBAL].NoLock = 0
            ErrorMsg = "Network license unavailable. Program will run as free edition."
            Title = "Quick Anchor v3 Free Edition"
            Call KeyError.Show()

        Else
            Call ReadAuthorize()
            Call ReadText()

            If [GLOBAL].NamePr = 1 Then
                [GLOBAL].NamePr = 0
                ErrorMsg = "The attached key is for a different program. Program will run as free edition."
                Title = "Quick Anchor v3 Free Edition"

                GetSN()

                Call KeyError.Show()
                UpgradeLicenseKeyToolStripMenuItem.Enabled = False

            Else
                Call ReadVarMemory()

                If [GLOBAL].VersionEr = 1 Then
                    [GLOBAL].VersionEr = 0
                    ErrorMsg = "The attached key is for a lower version of the program. Program will run as free edition."
                    Title = "Quick Anchor v3 Free Edition"
                    GetSN()

                    Call KeyError.Show()

                Else
                    GetSN()


                End If
            End If
        End If
NEW1:
        Me.Text = Title
        ' dpiRATIO is set once, as horizontal DPI over the 96 DPI baseline. At 120 DPI it is 1.25,
        ' which gives the 864 by 654 design size as 1080 by 817.5. Each dimension is then capped
        ' at the screen size less 50 pixels.
        If dpiRATIO = 0 Then
            Dim dpiX As Single
            Using graphics As System.Drawing.Graphics = Me.CreateGraphics
                dpiX = graphics.DpiX
            End Using

            dpiRATIO = dpiX / 96
        End If
        intX = Screen.PrimaryScreen.Bounds.Width
        intY = Screen.PrimaryScreen.Bounds.Height

        Me.Height = 654 * dpiRATIO
        Me.Width = 864 * dpiRATIO

        If Me.Width > intX - 50 Then
            Me.Width = intX - 50
        End If
        If Me.Height > intY - 50 Then
            Me.Height = intY - 50
        End If

        ' Integer division is not used here, so the form is centered on the primary screen even
        ' when its size was capped.
        Me.Top = intY / 2 - Me.Height / 2
        Me.Left = intX / 2 - Me.Width / 2

        ' The free edition is detected only by this exact title text, so it must match the strings
        ' assigned above. Text6 is fixed at 4000 and five inputs are locked.
        If Title = "Quick Anchor v3 Free Edition" Then

            Text6.Text = "4000"
            Text6.Enabled = False
            TextBox117.Enabled = False
            TextBox118.Enabled = False
            TextBox119.Enabled = False
            TextBox1110.Enabled = False
        End If

        ' These controls are moved using the same scaled design positions that the paint handlers
        ' use for their symbols.
        Text2.Left = 145 * dpiRATIO
        Text2.Top = 95 * dpiRATIO
        Text3.Left = 85 * dpiRATIO
        Text3.Top = 163 * dpiRATIO
        Text4.Left = 61 * dpiRATIO
        Text4.Top = 274 * dpiRATIO
        Text5.Left = 241 * dpiRATIO
        Text5.Top = 282 * dpiRATIO
        Text16.Left = 230 * dpiRATIO
        Text16.Top = 163 * dpiRATIO
        Button1.Left = 220 * dpiRATIO
        Button1.Top = 90 * dpiRATIO

        'load default input value if any ,else set to default value
        If My.Computer.FileSystem.FileExists(appPath & "\" & "DefaultInput.txt") Then
            ' An existing defaults file is loaded through the Open menu handler via filepathload.
            ' Otherwise fixed defaults are set, including read-only arrangement and plate fields.
            ' Both paths leave indexchange at 0.
            filepathload = appPath & "\" & "DefaultInput.txt"
            OpenToolStripMenuItem_Click(sender, e)
            Label13.Text = "     "
            IChange = 1
            indexchange = 0
        Else

            indexsteel = 1
            Text10.ReadOnly = True
            Text11.ReadOnly = True
            Text12.ReadOnly = True
            Text13.ReadOnly = True
            Text14.ReadOnly = True
            Text15.ReadOnly = True
            TextBox151.ReadOnly = True
            TextBox152.ReadOnly = True
            TextBox153.ReadOnly = True
            TextBox154.ReadOnly = True
            TextBox155.ReadOnly = True
            TextBox156.ReadOnly = True
            category = 1
            bondcat = 1
            tuncr = 650
            tcr = 200
            omega = 2.5

            SDCat = "C or higher"
            code = "ACI 318-11"
            LC = "ACI 318 Section 9.2"
            Text7.Text = 60000
            IChange = 1
            indexchange = 0
            D529 = "NO"
            D629x = "NO"
            D629y = "NO"
            Label13.Text = "     "


        End If
        ' Assigning these texts can raise SelectedIndexChanged, which sets indexchange to 1.
        Combo91.Text = SDCat
        Combo92.Text = code
        Combo93.Text = LC

        Call Web_update.VersionCheck()
        Call initial_image()
        ' indexchange is cleared again so that the startup assignments above do not count as
        ' unsaved changes when the form closes.
        indexchange = 0
    End Sub
    ''' <summary>
    ''' Draws six labels, each a bold letter followed by a smaller subscript placed to the right and
    ''' lower, at dpiRATIO-scaled positions. Both fonts are created on every paint and disposed at
    ''' the end.
    ''' </summary>
    Private Sub Panel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint
        Dim g As Graphics = e.Graphics
        Dim Titlefont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim D31font As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        g.DrawString("c", Titlefont, Brushes.Black, 13 * dpiRATIO, 396 * dpiRATIO)
        g.DrawString("L", D31font, Brushes.Black, 22 * dpiRATIO, 404 * dpiRATIO)
        g.DrawString("s", Titlefont, Brushes.Black, 93 * dpiRATIO, 396 * dpiRATIO)
        g.DrawString("x", D31font, Brushes.Black, 102 * dpiRATIO, 401 * dpiRATIO)
        g.DrawString("c", Titlefont, Brushes.Black, 173 * dpiRATIO, 396 * dpiRATIO)
        g.DrawString("R", D31font, Brushes.Black, 182 * dpiRATIO, 404 * dpiRATIO)
        g.DrawString("c", Titlefont, Brushes.Black, 283 * dpiRATIO, 396 * dpiRATIO)
        g.DrawString("T", D31font, Brushes.Black, 292 * dpiRATIO, 404 * dpiRATIO)
        g.DrawString("s", Titlefont, Brushes.Black, 363 * dpiRATIO, 396 * dpiRATIO)
        g.DrawString("y", D31font, Brushes.Black, 372 * dpiRATIO, 401 * dpiRATIO)
        g.DrawString("c", Titlefont, Brushes.Black, 443 * dpiRATIO, 396 * dpiRATIO)
        g.DrawString("B", D31font, Brushes.Black, 452 * dpiRATIO, 404 * dpiRATIO)


        Titlefont.Dispose() : D31font.Dispose()
    End Sub

End Class
