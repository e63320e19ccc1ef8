''' <summary>
''' Shows the name MtmAdd and the assembly version, after the label バージョン, when the about box loads.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelName.Text = "MtmAdd"
        LabelVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub

End Class
