' The jobs of ../shared/jobs.md, from the main window through the stand-ins of stubs/ (run through stubs/with-stubs under Xvfb).
Public Class JobTests
    Private ReadOnly Forms As Global.DownloadingPlus.My.MyProject.MyForms = Global.DownloadingPlus.My.MyProject.Forms
    Private ReadOnly BrowserLog As String = Path.GetTempFileName()

    Public Sub New()
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", BrowserLog)
    End Sub

    ' Types the code in the main window and clicks Download; onInformation runs when Information shows, which is then closed.
    ' Gives the URLs that the browser stand-in was given.
    Private Function Check(ByVal code As String, ByVal onInformation As Action) As String
        AddHandler Forms.Information.Shown, Sub()
                                                onInformation()
                                                Forms.Information.Close()
                                            End Sub
        Forms.Form1.Show()
        Forms.Form1.TextBox1.Text = code
        Forms.Form1.Button1.PerformClick()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Forms.Form1 = Nothing
        Forms.CheckingCode = Nothing
        Forms.Information = Nothing
        Return File.ReadAllText(BrowserLog)
    End Function

    <Fact>
    Public Sub GenuineCodeOpensItsUrlAndShowsIt()
        Dim shown As String = Nothing
        Dim given = Check("DP-1001", Sub() shown = Forms.Information.TextBox1.Text & " " & Forms.Information.TextBox2.Text & " " & Forms.Information.Button2.Enabled)
        Assert.Equal("http://downloads.example/files/setup.zip" & vbLf, given)
        Assert.Equal("DP-1001 http://downloads.example/files/setup.zip True", shown)
    End Sub

    <Fact>
    Public Sub HiddenCodeOpensItsUrlWithoutShowingIt()
        Dim shown As String = Nothing
        Dim given = Check("DP-3003", Sub() shown = Forms.Information.TextBox2.Text & " " & Forms.Information.Button2.Enabled)
        Assert.Equal("http://downloads.example/files/private.zip" & vbLf, given)
        Assert.Equal("This URL is hidden. False", shown)
    End Sub

    <Fact>
    Public Sub EmptyCodeIsRefused()
        Dim caption As String = Nothing
        Dim informationShown = False
        Using timer As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms
                                           If box.Text = "Code not genuine" Then caption = box.Text : box.Close() : Exit For
                                       Next
                                   End Sub
            Assert.Equal("", Check("", Sub() informationShown = True))
        End Using
        Assert.Equal("Code not genuine", caption)
        Assert.False(informationShown)
    End Sub

    <Fact>
    Public Sub CancelStopsTheCheck()
        Dim informationShown = False
        AddHandler Forms.CheckingCode.Shown, Sub() Forms.CheckingCode.Button1.PerformClick()
        Assert.Equal("", Check("DP-1001", Sub() informationShown = True))
        Assert.False(informationShown)
    End Sub

    <Fact>
    Public Sub CopyPutsTheUrlOnTheClipboard()
        Check("DP-2002", Sub() Forms.Information.Button2.PerformClick())
        Assert.Equal("https://downloads.example/files/manual.pdf", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub GetPageGivesTheSourceOrNothing()
        Dim checking As New Global.DownloadingPlus.CheckingCode
        Assert.StartsWith("DP-1001|http://downloads.example/files/setup.zip\", checking.GetPage("http://downloads.example/DownloadPlusData/DownloadingPlusData.txt"))
        Assert.Equal("", checking.GetPage("http://downloads.example/DownloadPlusData/missing.txt"))
    End Sub
End Class
