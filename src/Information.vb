''' <summary>
''' Copies the text of TextBox2 to the clipboard when Button2 is clicked.
''' </summary>
Public Class Information
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Clipboard.SetText(TextBox2.Text)
    End Sub
End Class
