' Scans a chosen folder tree for files matching an extension pattern and turns each file that sits
' exactly one subfolder deep into a seven-column quoted CSV row, which is written under a fixed
' header to a chosen output file. Each row carries the subfolder and file-name stem as separate
' columns, the text inside the file's title tag, and the relative path with forward slashes. The
' read and write text encodings are chosen independently in two combo boxes. CheckPage keeps the
' execute button enabled only while both the folder and the output path are filled in.
Imports System.IO

Public Class Form1

    Dim OuttextFileFilter As String = "テキストファイル .txt|*.txt|CSVファイル .csv|*.csv|" & _
                                        "すべてのファイル *.*|*.*"

    ''' <summary>
    ''' CodeItem and CodeNum are parallel arrays: a combo box's SelectedIndex picks the code page at
    ''' the same position, so index 1 ("euc-jp") gives 51932, and both arrays must keep the same
    ''' order and length.
    ''' </summary>
    Dim CodeItem() As String = New String() {"shift-jis", "euc-jp", "jis (iso-2022-jp)", "utf-8"}
    Dim CodeNum() As Integer = New Integer() {932, 51932, 50220, 65001}

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboboxCode.Items.Clear()
        ComboboxCode.DropDownStyle = ComboBoxStyle.DropDownList
        ComboboxCode.Items.AddRange(CodeItem)
        ComboboxCode.SelectedIndex = 0

        ComboBoxCodeR.Items.Clear()
        ComboBoxCodeR.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxCodeR.Items.AddRange(CodeItem)
        ComboBoxCodeR.SelectedIndex = 0
        CheckPage()
    End Sub

    Private Sub TextBoxFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFolder.TextChanged
        CheckPage()
    End Sub

    Private Sub TextBoxFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFile.TextChanged
        CheckPage()
    End Sub

    Private Sub ButtonFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFolder.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ButtonFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFile.Click

        Dim stFilePath As String = TextBoxFile.Text
        SaveFileDialog1.FileName = stFilePath
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Filter = OuttextFileFilter
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxFile.Text = SaveFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecute.Click
        ' The button stays disabled while the run is in progress. CheckPage then turns it back on
        ' from the field contents, also after a run that failed with a message.
        ButtonExecute.Enabled = False
        Try
            Execute()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text)
        End Try
        CheckPage()
    End Sub

    ''' <summary>
    ''' Runs on load, on every edit of either path box and after each run, so the button state
    ''' always follows the current text.
    ''' </summary>
    Private Sub CheckPage()
        ButtonExecute.Enabled = True
        If TextBoxFolder.Text = "" Then
            ButtonExecute.Enabled = False
        End If
        If TextBoxFile.Text = "" Then
            ButtonExecute.Enabled = False
        End If
    End Sub

    Private Sub Execute()
        Dim tmp As ArrayList = New ArrayList()
        Dim r As System.Text.RegularExpressions.Regex
        Dim st1 As String
        Dim st3 As String
        Dim kakuchou As String
        ' The folder path without trailing backslashes, so that "C:\data\" and "C:\data" both
        ' strip cleanly from each found path below.
        st1 = TextBoxFolder.Text.Replace(Path.DirectorySeparatorChar, "\").TrimEnd("\"c)
        kakuchou = TextBoxKakuchou.Text
        If kakuchou = "" Then
            kakuchou = "*.*"
        End If
        ' Normalises the pattern: "html" and ".html" both become "*.html", while a pattern that
        ' already has a "*" is used as typed.
        If Mid(kakuchou, 1, 1) = "." Then
            kakuchou = "*" + kakuchou
        End If
        If InStr(kakuchou, "*") = 0 Then
            kakuchou = "*." + kakuchou
        End If

        ' Recurses through every subfolder. A missing folder throws here, and ButtonExecute_Click
        ' shows the message.
        Dim strFiles As String() = System.IO.Directory.GetFiles( _
                    TextBoxFolder.Text, kakuchou, System.IO.SearchOption.AllDirectories)
        ' 配列の内容を昇順にソートする
        System.Array.Sort(Of String)(strFiles)
        For Each st0 As String In strFiles
            kakuchou = st0.Replace(Path.DirectorySeparatorChar, "\")
            ' Makes the path relative. With folder "C:\data", "C:\data\a\b.html" becomes
            ' "a\b.html". Files directly in the folder have no backslash left and are skipped.
            kakuchou = kakuchou.Replace(st1 + "\", "")
            If kakuchou.IndexOf("\") >= 0 Then
                ' 2つ以上階層がある場合は除く
                If kakuchou.IndexOf("\") = kakuchou.LastIndexOf("\") Then
                    ' Builds the leading columns. For "a\b.html" this gives `"","a\b","",""`, and
                    ' the next line splits it into `"","a","b","",""`. The row's seven columns
                    ' then match the header. A file without an extension keeps its whole name.
                    Dim dot As Integer = kakuchou.LastIndexOf(".")
                    ' A dot found before the backslash lies in the folder name, as in "a.x\b", so
                    ' the whole path is kept as the stem.
                    If dot < kakuchou.IndexOf("\") Then dot = kakuchou.Length
                    st3 = """"",""" + Mid(kakuchou, 1, dot) + ""","""","""
                    st3 = st3.Replace("\", """,""")
                    Dim strBody As String
                    ' Each file is decoded with the encoding from ComboBoxCodeR, which can differ
                    ' from the output encoding.
                    Using fr As New StreamReader(st0, System.Text.Encoding.GetEncoding(CodeNum(ComboBoxCodeR.SelectedIndex)))
                        strBody = fr.ReadToEnd()
                        r = New System.Text.RegularExpressions.Regex( _
                            "(?<=<title>\s*)[^<]*", _
                            System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        ' 検索する
                        Dim m As System.Text.RegularExpressions.Match = r.Match(strBody)
                        ' When there is no title tag, the match value is empty, so the title
                        ' column is blank. Spaces around the title go, and its quotes are doubled.
                        st3 = st3 + m.Value.Trim().Replace("""", """""")
                    End Using
                    ' Adds an empty 備考 column and the URL column, for example "a/b.html".
                    st3 = st3 + ""","""",""" + kakuchou.Replace("\", "/") + """"
                    tmp.Add(st3)
                End If
            End If
        Next

        ' Replaces any existing file and encodes with ComboboxCode's code page. Rows follow the
        ' sorted file order.
        Using sw As New StreamWriter(TextBoxFile.Text, False, System.Text.Encoding.GetEncoding(CodeNum(ComboboxCode.SelectedIndex)))
            sw.WriteLine("""ID"",""スレッド"",""レス番号"",""編集"",""タイトル"",""備考"",""URL""")
            For Each st0 As String In tmp
                sw.WriteLine(st0)
            Next
        End Using

    End Sub

End Class
