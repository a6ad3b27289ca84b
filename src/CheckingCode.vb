''' <summary>
''' Checks a download code against a remote list and opens the matching link. Load starts an
''' asynchronous download of the list. When it completes, the text is split into entries and
''' CheckIfGenuine searches them for the code that callers put in the public code field before
''' showing the form. A match fills downloadurl and hidden, opens the link in the browser and passes
''' the results to the Information form. No match shows a message and closes the form, and Cancel
''' stops the download and closes it.
''' </summary>
Public Class CheckingCode
    Public lines() As String
    ''' <summary>
    ''' Ends True only when an entry matched, because each non-matching line resets it and the loop
    ''' exits on the first match.
    ''' </summary>
    Public genuine As Boolean = False
    Public hidden As Boolean = False
    Public downloadurl As String = ""
    Public code As String = ""
    Private Sub CheckingCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Label1.Text = "Checking download code..."
            Me.Button1.Text = "&Cancel"
            WebClient1.DownloadStringAsync(New Uri("http://downloads.example/DownloadPlusData/DownloadingPlusData.txt"))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fetches a page synchronously and returns its whole text, or an empty string if any step of
    ''' the request or read throws.
    ''' </summary>
    Function GetPage(ByVal PageURL As String) As String
        Dim SourceCode As String = String.Empty
        Try
            'Instruct the request to pull the page here
            Dim requestPage As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(PageURL)

            'Capture response from the page url we pulled down
            Dim responsePage As System.Net.HttpWebResponse = requestPage.GetResponse()

            'Then bind a reader to read from the webData (the page)
            Using reader As New System.IO.StreamReader(responsePage.GetResponseStream)
                SourceCode = reader.ReadToEnd
            End Using
        Catch ex As Exception
        End Try
        Return SourceCode
    End Function
    Private Sub WebClient1_DownloadStringCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs) Handles WebClient1.DownloadStringCompleted
        Try
            ' e.Result throws when the download failed or was cancelled, which sends control to
            ' the Catch below. Entries are separated by backslashes, and each holds the code and
            ' URL separated by a pipe.
            lines = e.Result.Split("\")
            Me.CheckIfGenuine()


        Catch ex As Exception
            ' A cancelled download comes from the Cancel button, which already closes the form, so
            ' only real errors are reported.
            If Not e.Cancelled Then
                MsgBox("The code list couldn't be downloaded: " & e.Error.Message, MsgBoxStyle.Critical, "Download failed")
                Me.Close()
            End If
        End Try
    End Sub
    Private Function StripLast(ByVal flds As String, ByVal numflds As Integer) As String
        While numflds > flds = flds.Substring(0, flds.LastIndexOf(",")) : numflds -= 1 : End While
        Return flds + ")"
    End Function
    Public Sub CheckIfGenuine()
        Try
            Me.Label1.Text = "Checking if code is genuine..."
            For Each line As String In lines
                ' Contains matches the code anywhere in the entry, including inside the URL, while
                ' an empty code never matches.
                If Not String.IsNullOrEmpty(code) AndAlso line.Contains(code) Then
                    Me.Label1.Text = "Code genuine, fetching download link..."
                    Dim fields() As String
                    fields = Split(line, "|")
                    Me.Label1.Text = "Recieved download link, opening..."
                    Try
                        If line.EndsWith("@hidden") Then
                            hidden = True
                            downloadurl = fields(1).Substring(0, fields(1).Length - 7)
                        Else
                            downloadurl = fields(1)
                            hidden = False
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    Dim target As Uri = Nothing
                    ' Only absolute http or https links are handed to the browser; anything else
                    ' is skipped, yet the code still counts as genuine.
                    If Uri.TryCreate(downloadurl.Trim(), UriKind.Absolute, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start("iexplore.exe", target.AbsoluteUri)
                    End If
                    Me.Label1.Text = "Closing..."
                    genuine = True
                    Me.Close()
                    Exit For
                Else
                    genuine = False
                End If
            Next
            If genuine = False Then
                MsgBox("The code: " & code & ", isn't genuine, please try again and make sure you entered it correctly.", MsgBoxStyle.Information, "Code not genuine")
                Me.Close()
            Else
                Information.TextBox1.Text = code
                If hidden = True Then
                    Information.TextBox2.Text = "This URL is hidden."
                    Information.Button2.Enabled = False
                Else
                    Information.TextBox2.Text = downloadurl
                    Information.Button2.Enabled = True
                End If
                Information.ShowDialog(Me)
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub WebClient1_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WebClient1.DownloadProgressChanged
        Try
            Me.ProgressBar1.Value = e.ProgressPercentage
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Cancelling makes the completed handler run with e.Cancelled set, so no error box
            ' appears while the form closes.
            WebClient1.CancelAsync()
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
