' The jobs of ../shared/jobs.md, from the main window through the stand-ins of stubs/ (run through stubs/with-stubs under Xvfb).
Public Class JobTests
    ''' <summary>
    ''' These are the default form instances; setting one to Nothing disposes it, and the next
    ''' access creates a fresh one.
    ''' </summary>
    Private ReadOnly Forms As Global.DownloadingPlus.My.MyProject.MyForms = Global.DownloadingPlus.My.MyProject.Forms
    ''' <summary>
    ''' This is a new empty temp file for each test, because xUnit builds a new class instance per
    ''' test.
    ''' </summary>
    Private ReadOnly BrowserLog As String = Path.GetTempFileName()

    Public Sub New()
        ' The variable is set for the whole process, so processes started later inherit it.
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", BrowserLog)
    End Sub

    ' Types the code in the main window and clicks Download; onInformation runs when Information shows, which is then closed.
    ' Gives the URLs that the browser stand-in was given.
    Private Function Check(ByVal code As String, ByVal onInformation As Action) As String
        ' Reading Forms.Information here creates the instance that will later be shown, so the
        ' handler is attached to that same object.
        AddHandler Forms.Information.Shown, Sub()
                                                onInformation()
                                                Forms.Information.Close()
                                            End Sub
        Forms.Form1.Show()
        Forms.Form1.TextBox1.Text = code
        ' PerformClick runs Button1_Click synchronously, and ShowDialog blocks, so this returns
        ' only once CheckingCode has closed.
        Forms.Form1.Button1.PerformClick()
        ' Pumps messages for about 500 ms (10 × 50 ms) so that work queued after the dialog closes
        ' can finish.
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        ' Dropping all three forms disposes them with their handlers, so the next Check starts
        ' clean.
        Forms.Form1 = Nothing
        Forms.CheckingCode = Nothing
        Forms.Information = Nothing
        Return File.ReadAllText(BrowserLog)
    End Function

    ' Runs check while a timer closes the message box with the given caption, and after 5 s the checking window if it is stuck.
    ' Gives whether the box showed and the window wasn't stuck.
    Private Function BoxShows(ByVal caption As String, ByVal check As Action) As Boolean
        Dim shown = False
        Dim ticks = 0
        ' A WinForms timer ticks on the UI thread, so it still fires inside the modal loop that
        ' check enters.
        Using timer As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler timer.Tick, Sub()
                                       ticks += 1
                                       For Each box As Form In Application.OpenForms
                                           If box.Text = caption Then shown = True : box.Close() : Exit For
                                       Next
                                       ' After 50 ticks (50 × 100 ms = 5 s), any earlier sighting
                                       ' is cancelled and the checking window is forced closed, so
                                       ' a stuck check yields False.
                                       If ticks = 50 Then shown = False : Forms.CheckingCode.Close()
                                   End Sub
            ' check runs inside Using, so the timer is disposed as soon as check returns.
            check()
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub GenuineCodeOpensItsUrlAndShowsIt()
        Dim shown As String = Nothing
        ' The values are captured when Information appears, before Check closes it.
        Dim given = Check("DP-1001", Sub() shown = Forms.Information.TextBox1.Text & " " & Forms.Information.TextBox2.Text & " " & Forms.Information.Button2.Enabled)
        Assert.Equal("http://downloads.example/files/setup.zip" & vbLf, given)
        Assert.Equal("DP-1001 http://downloads.example/files/setup.zip True", shown)

        shown = Nothing
        ' A proxy at loopback port 1 makes the download fail, yet the URL should still be opened
        ' and Information never shown.
        Forms.CheckingCode.WebClient1.Proxy = New Net.WebProxy("http://127.0.0.1:1")
        Assert.True(BoxShows("Download failed", Sub() given = Check("DP-1001", Sub() shown = "Information")))
        Assert.Equal("http://downloads.example/files/setup.zip" & vbLf, given)
        Assert.Null(shown)
    End Sub

    <Fact>
    Public Sub HiddenCodeOpensItsUrlWithoutShowingIt()
        Dim shown As String = Nothing
        ' A hidden code still opens its URL, but TextBox2 holds a notice and Button2 is disabled.
        Dim given = Check("DP-3003", Sub() shown = Forms.Information.TextBox2.Text & " " & Forms.Information.Button2.Enabled)
        Assert.Equal("http://downloads.example/files/private.zip" & vbLf, given)
        Assert.Equal("This URL is hidden. False", shown)
    End Sub

    <Fact>
    Public Sub EmptyCodeIsRefused()
        Dim informationShown = False
        ' An empty code opens nothing, raises the refusal box and never shows Information.
        Assert.True(BoxShows("Code not genuine", Sub() Assert.Equal("", Check("", Sub() informationShown = True))))
        Assert.False(informationShown)
    End Sub

    <Fact>
    Public Sub CancelStopsTheCheck()
        Dim informationShown = False
        ' Cancel is clicked as soon as the checking window appears, so neither the failure box, a
        ' URL nor Information should follow.
        AddHandler Forms.CheckingCode.Shown, Sub() Forms.CheckingCode.Button1.PerformClick()
        Assert.False(BoxShows("Download failed", Sub() Assert.Equal("", Check("DP-1001", Sub() informationShown = True))))
        Assert.False(informationShown)
    End Sub

    <Fact>
    Public Sub CopyPutsTheUrlOnTheClipboard()
        ' Button2 copies TextBox2, so the clipboard should hold the URL shown for this code.
        Check("DP-2002", Sub() Forms.Information.Button2.PerformClick())
        Assert.Equal("https://downloads.example/files/manual.pdf", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub GetPageGivesTheSourceOrNothing()
        ' This is a separate instance, not the default form, so GetPage is tested apart from the
        ' dialog flow; a missing page gives "".
        Dim checking As New Global.DownloadingPlus.CheckingCode
        Assert.StartsWith("DP-1001|http://downloads.example/files/setup.zip\", checking.GetPage("http://downloads.example/DownloadPlusData/DownloadingPlusData.txt"))
        Assert.Equal("", checking.GetPage("http://downloads.example/DownloadPlusData/missing.txt"))
    End Sub
End Class
