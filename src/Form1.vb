''' <summary>
''' Passes the typed code to CheckingCode through its code field, then shows it modally.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CheckingCode.code = TextBox1.Text
        CheckingCode.ShowDialog(Me)
    End Sub
End Class
