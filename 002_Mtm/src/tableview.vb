''' <summary>
''' Dialog that lists the shared TableNames when it loads and stores the list box's text in the
''' shared Tablename when Button1 is clicked.
''' </summary>
Public Class tableview
    Public Shared Tablename As String
    Public Shared TableNames As New ArrayList
    Private Sub tableview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each tbstr As String In TableNames
            ListBox1.Items.Add(tbstr)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Tablename = ListBox1.Text
    End Sub
End Class
