''' <summary>
''' Drives the MakeInfo form end to end: fills its folder, extension, encoding and output boxes,
''' clicks Execute, and reads back the CSV it writes. PageFolder lays out pages at the root, one
''' folder deep and two folders deep, so the tests show which depths and extensions become rows.
''' Each row follows the seven-column Header, with the thread taken from the folder, the number from
''' the file name and the title from the page's title tag.
''' </summary>
Public Class MakeInfoTests

    ''' <summary>
    ''' Seven quoted column names that begin every written file; InfoFileTests reads the same
    ''' layout.
    ''' </summary>
    Private Const Header As String = """ID"",""スレッド"",""レス番号"",""編集"",""タイトル"",""備考"",""URL"""

    Private Shared Function PageFolder() As String
        Dim dir As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "a", "deep"))
        Directory.CreateDirectory(Path.Combine(dir, "b"))
        ' 2.html is written before 1.html and uses an upper-case TITLE tag; the output still lists
        ' 1 first and finds both titles.
        IO.File.WriteAllText(Path.Combine(dir, "a", "2.html"), "<html><TITLE>二番</TITLE></html>", Text.Encoding.UTF8)
        IO.File.WriteAllText(Path.Combine(dir, "a", "1.html"), "<html><title>一番</title></html>", Text.Encoding.UTF8)
        ' memo.txt, root.html at the top and deep/4.html two levels down are the files the html
        ' run leaves out.
        IO.File.WriteAllText(Path.Combine(dir, "a", "memo.txt"), "<title>メモ</title>", Text.Encoding.UTF8)
        ' No title tag, so this page's title column comes out empty.
        IO.File.WriteAllText(Path.Combine(dir, "b", "3.html"), "<html>no title</html>", Text.Encoding.UTF8)
        IO.File.WriteAllText(Path.Combine(dir, "root.html"), "<title>root</title>", Text.Encoding.UTF8)
        IO.File.WriteAllText(Path.Combine(dir, "a", "deep", "4.html"), "<title>deep</title>", Text.Encoding.UTF8)
        Return dir
    End Function

    ''' <summary>
    ''' Runs one export into a new folder and returns the written lines.
    ''' </summary>
    Private Shared Function Run(ByVal folder As String, ByVal extension As String) As String()
        Dim output As String = Path.Combine(NewFolder(), "info.csv")
        Using form As New MakeInfo.Form1
            form.Show()
            form.TextBoxFolder.Text = folder
            form.TextBoxKakuchou.Text = extension
            ' The file is read back below with code page 51932 (EUC-JP), so the write encoding
            ' chosen here must be that one.
            form.ComboBoxCodeR.SelectedIndex = 3
            form.ComboboxCode.SelectedIndex = 1
            form.TextBoxFile.Text = output
            ' The click runs synchronously, so the file is complete by the time the form is
            ' disposed.
            form.ButtonExecute.PerformClick()
        End Using
        Return IO.File.ReadAllLines(output, Text.Encoding.GetEncoding(51932))
    End Function

    <Fact>
    Public Sub ExecuteWritesARowForEachPageOneFolderDeep()
        ' Only a/1.html, a/2.html and b/3.html qualify, ordered by folder and then file name; URLs
        ' use forward slashes.
        Dim rows As String() = Run(PageFolder(), "html")

        Assert.Equal({Header,
                      """"",""a"",""1"","""",""一番"","""",""a/1.html""",
                      """"",""a"",""2"","""",""二番"","""",""a/2.html""",
                      """"",""b"",""3"","""","""","""",""b/3.html"""}, rows)
    End Sub

    <Fact>
    Public Sub ExtensionBoxTakesThreeForms()
        Dim folder As String = PageFolder()
        IO.File.WriteAllText(Path.Combine(folder, "b", "readme"), "<title>読んで</title>", Text.Encoding.UTF8)
        ' A leading dot is accepted, giving the same three rows plus the header.
        Assert.Equal(4, Run(folder, ".html").Length)
        ' An empty extension takes every file one folder deep: three pages, memo.txt and readme,
        ' plus the header make six; the number column drops the extension.
        Dim all As String() = Run(folder, "")
        Assert.Equal(6, all.Length)
        Assert.Contains(""""",""b"",""readme"","""",""読んで"","""",""b/readme""", all)
        ' The *.txt form selects by that extension.
        Assert.Contains(""""",""a"",""memo"","""",""メモ"","""",""a/memo.txt""", Run(folder, "*.txt"))
    End Sub

    <Fact>
    Public Sub ExecuteIsOffWhileFolderOrFileIsEmpty()
        Using form As New MakeInfo.Form1
            form.Show()
            ' Execute stays off until both the folder and the output file have text.
            Assert.False(form.ButtonExecute.Enabled)
            form.TextBoxFolder.Text = "x"
            Assert.False(form.ButtonExecute.Enabled)
            form.TextBoxFile.Text = "y"
            Assert.True(form.ButtonExecute.Enabled)
            form.TextBoxFolder.Text = ""
            Assert.False(form.ButtonExecute.Enabled)

            ' A run that fails says why and leaves the button on.
            form.TextBoxFolder.Text = Path.Combine(NewFolder(), "none")
            ' A missing folder makes the run show one message box, reported as MakeInfo and
            ' answered OK, and the button stays usable.
            Assert.Equal({"MakeInfo"}, Answering(DialogResult.OK, AddressOf form.ButtonExecute.PerformClick))
            Assert.True(form.ButtonExecute.Enabled)
        End Using
    End Sub

End Class
