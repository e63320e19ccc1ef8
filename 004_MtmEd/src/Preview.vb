''' <summary>
''' Shows the page that Form1.PreviewPage left in TestString, as text (Mono has no working
''' WebBrowser).
''' </summary>
Public Class Preview

    Private Sub Preview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBoxPage.Text = Form1.TestString
    End Sub

End Class
