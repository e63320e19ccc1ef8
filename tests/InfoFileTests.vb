''' <summary>
''' Checks Mtm.InfoFile reading the info table from a CSV file or from an Excel sheet, its per-row
''' accessors, the cases where Open returns False, and GetTableName's sheet picker. Inputs come from
''' the shared helpers NewFolder, WriteInfo and DataFile. The picker test drives a modal dialog from
''' a timer on the UI thread, since GetTableName does not return until the dialog closes.
''' </summary>
Public Class InfoFileTests

    <Fact>
    Public Sub OpenReadsTheCsvThatMakeInfoWrites()
        Dim dir As String = NewFolder()
        ' Three rows: an empty ID and empty edit flag, a quoted title holding a comma, and an edit
        ' value of x.
        Dim file As String = WriteInfo(dir,
            """"",""1"",""a"","""",""一番"","""",""1/a.html""",
            """7"",""1"",""b"",""1"",""二番, 続き"","""",""1/b.html""",
            """8"",""2"",""c"",""x"",""三番"","""",""2/c.html""")
        Dim info As New Mtm.InfoFile

        Assert.True(info.Open(file))

        Assert.Equal(3, info.Count)
        Assert.Equal("7", info.Id(1))
        Assert.Equal("二番, 続き", info.Title(1))
        Assert.Equal("2/c.html", info.Url(2))
        Assert.Equal("2", info.Thread(2))
        ' Num gives the URL's file name, c.html, not the row's レス番号 value c.
        Assert.Equal("c.html", info.Num(2))
        ' The edit column counts as set for both 1 and x, and as unset only when empty.
        Assert.Equal({False, True, True}, {info.IsEdited(0), info.IsEdited(1), info.IsEdited(2)})
        Assert.Equal(2, info.IndexOfId("8"))
        Assert.Equal(-1, info.IndexOfId("9"))
        ' An index past the last row gives an empty string instead of throwing.
        Assert.Equal("", info.Title(3))
    End Sub

    <Fact>
    Public Sub OpenReadsAnExcelSheet()
        Dim info As New Mtm.InfoFile

        ' The tbl[Sheet1$] prefix names the sheet to read; GetTableName returns paths in this same
        ' form.
        Assert.True(info.Open("tbl[Sheet1$]" & DataFile("info.xlsx")))

        Assert.Equal(3, info.Count)
        Assert.Equal("3", info.Id(2))
        Assert.Equal("三番", info.Title(2))
        Assert.Equal("2", info.Thread(2))
        Assert.Equal({True, False, True}, {info.IsEdited(0), info.IsEdited(1), info.IsEdited(2)})
    End Sub

    <Fact>
    Public Sub OpenFailsOnAMissingFileOrColumn()
        Dim dir As String = NewFolder()
        Dim info As New Mtm.InfoFile
        ' A missing file makes Open return False rather than throw.
        Assert.False(info.Open(Path.Combine(dir, "none.csv")))

        Dim file As String = Path.Combine(dir, "short.csv")
        ' Only three of the seven columns are present, which makes Open fail as well.
        IO.File.WriteAllText(file, "ID,タイトル,URL" & vbCrLf & "1,a,1/a.html" & vbCrLf, Sjis)
        Assert.False(info.Open(file))
    End Sub

    <Fact>
    Public Sub GetTableNameListsTheSheetsAndNamesThePickedOne()
        Dim book As String = DataFile("info.xlsx")
        Dim listed As New List(Of String)
        ' GetTableName blocks in a modal dialog, so a WinForms timer, ticking through that
        ' dialog's message loop, finds the visible tableview, records its list, picks the second
        ' entry and clicks its button.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In Application.OpenForms
                    Dim picker As Mtm.tableview = TryCast(form, Mtm.tableview)
                    If picker IsNot Nothing AndAlso picker.Visible Then
                        ' Stopped first so later ticks do nothing while the dialog closes.
                        timer.Stop()
                        listed.AddRange(picker.ListBox1.Items.Cast(Of String))
                        picker.ListBox1.SelectedIndex = 1
                        picker.Button1.PerformClick()
                        Exit Sub
                    End If
                Next
            End Sub
        timer.Start()

        Dim name As String = New Mtm.InfoFile().GetTableName(book)

        Assert.Equal({"Sheet1$", "Sheet2$"}, listed.ToArray())
        ' The picked sheet comes back as tbl[Sheet2$] plus the path, ready for Open.
        Assert.Equal("tbl[Sheet2$]" & book, name)
    End Sub

End Class
