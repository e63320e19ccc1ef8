''' <summary>
''' Exercises the matome form (MtmAdd) through its controls and private members: saving and
''' reopening a .mta project, writing pages from an info CSV and a template, refusing to run on
''' missing inputs, the close prompt, when the output button is on, and the about box. Project
''' builds a ready-to-run form over a temporary folder: five info rows in threads 1 and 12, one of
''' them unflagged, a template using every placeholder, and two menu templates. SetPrivate and
''' CallPrivate reach the file name and the open path without going through file dialogs.
''' </summary>
Public Class MtmAddTests

    <Fact>
    Public Sub ProjectFileKeepsEveryKeyStyleAndEncoding()
        Dim dir As String = NewFolder()
        Dim mta As String = Path.Combine(dir, "project.mta")
        Dim boxes As New Dictionary(Of String, String)
        Using form As New matome.Form1
            form.Show()
            ' A fresh form has no unsaved-change mark; the edits below add the trailing *.
            Assert.False(form.Text.EndsWith("*"))
            For Each name As String In {"TextBox1", "TextBox2", "TextBox3", "TextBox4", "TextBox5", "TextBox6",
                                        "TextBox7", "TextBox8", "TextBox9", "TextBox10", "TextBox11"}
                ' Controls.Find with True searches nested containers, so boxes inside panels are
                ' found too.
                form.Controls.Find(name, True)(0).Text = name & " 値"
                boxes(name) = name & " 値"
            Next
            ' These indexes are read back below as utf-8 and jis (iso-2022-jp).
            form.ComboBox1.SelectedIndex = 3
            form.ComboBox2.SelectedIndex = 2
            form.RadioButton4.Checked = True
            Assert.True(form.Text.EndsWith("*"))

            ' With currentFileName set, Save writes to that path, and the caption then shows the
            ' file name without *.
            SetPrivate(form, "currentFileName", mta)
            form.menuFileSave.PerformClick()
            Assert.Equal("MtmAdd：project.mta", form.Text)
        End Using

        Using form As New matome.Form1
            form.Show()
            SetPrivate(form, "currentFileName", mta)
            ' allClear empties the form first, so every value checked below must come from the
            ' file.
            CallPrivate(form, "allClear")
            CallPrivate(form, "openFile", mta)

            For Each box As KeyValuePair(Of String, String) In boxes
                Assert.Equal(box.Value, form.Controls.Find(box.Key, True)(0).Text)
            Next
            Assert.Equal("utf-8", form.ComboBox1.Text)
            Assert.Equal("jis (iso-2022-jp)", form.ComboBox2.Text)
            Assert.True(form.RadioButton4.Checked)
            ' Loading a file does not count as an edit.
            Assert.False(form.Text.EndsWith("*"))
        End Using
    End Sub

    Private Shared Function Project(ByVal dir As String) As matome.Form1
        Dim template As String = Path.Combine(dir, "page.html")
        ' One marker per placeholder box set below; the expected pages show what each marker
        ' becomes.
        IO.File.WriteAllText(template, "<i>%ID%</i><t>%TITLE%</t><n>%NEXT%</n><p>%PREV%</p><s>%TH%</s>", Sjis)
        IO.File.WriteAllText(Path.Combine(dir, "m1.html"), "メニュー1 %TH%", Sjis)
        IO.File.WriteAllText(Path.Combine(dir, "m2.html"), "メニュー2 %TH%", Sjis)
        Dim form As New matome.Form1
        form.Show()
        ' Rows 1, 2, 3 and 5 carry the edit flag and row 4 does not; the URL folders 1 and 12 are
        ' the threads.
        form.TextBox1.Text = WriteInfo(dir,
            """1"","""","""",""1"",""一番"","""",""1/a.html""",
            """2"","""","""",""1"",""二番"","""",""1/b.html""",
            """3"","""","""",""1"",""三番"","""",""12/c.html""",
            """4"","""","""","""",""四番"","""",""12/d.html""",
            """5"","""","""",""1"",""五番"","""",""12/e.html""")
        form.TextBox2.Text = template
        form.TextBox10.Text = Path.Combine(dir, "m1.html")
        form.TextBox11.Text = Path.Combine(dir, "m2.html")
        form.TextBox3.Text = Path.Combine(dir, "out")
        form.TextBox9.Text = Path.Combine(dir, "list.csv")
        form.ComboBox1.SelectedIndex = 3
        form.TextBox4.Text = "%ID%"
        form.TextBox5.Text = "%TITLE%"
        form.TextBox6.Text = "%NEXT%"
        form.TextBox7.Text = "%PREV%"
        form.TextBox8.Text = "%TH%"
        ' The chosen style writes thread numbers in kanji, as 一 and 十二 in the pages below.
        form.RadioButton3.Checked = True
        Return form
    End Function

    Private Shared Function Page(ByVal dir As String, ByVal thread As String, ByVal name As String) As String
        Return IO.File.ReadAllText(Path.Combine(dir, "out", thread, name), Sjis)
    End Function

    <Fact>
    Public Sub OutputWritesFlaggedPagesMenusAndTitleList()
        Dim dir As String = NewFolder()
        Using form As matome.Form1 = Project(dir)
            form.Button4.PerformClick()

            ' The first page has no previous page, so %PREV% stays as written; its next link stays
            ' in the same folder.
            Assert.Equal("<i>1</i><t>一番</t><n>b.html</n><p>%PREV%</p><s>一</s>", Page(dir, "1", "a.html"))
            ' Links follow every row, flagged or not: crossing threads gives ../12/c.html, and c
            ' and e link to d.html even though d.html itself is never written.
            Assert.Equal("<i>2</i><t>二番</t><n>../12/c.html</n><p>a.html</p><s>一</s>", Page(dir, "1", "b.html"))
            Assert.Equal("<i>3</i><t>三番</t><n>d.html</n><p>../1/b.html</p><s>十二</s>", Page(dir, "12", "c.html"))
            Assert.Equal("<i>5</i><t>五番</t><n>%NEXT%</n><p>d.html</p><s>十二</s>", Page(dir, "12", "e.html"))
            Assert.False(IO.File.Exists(Path.Combine(dir, "out", "12", "d.html")))
            ' Menus are written into the thread folders with that folder's %TH% filled in.
            Assert.Equal("メニュー1 一", Page(dir, "1", "m1.html"))
            Assert.Equal("メニュー2 十二", Page(dir, "12", "m2.html"))
            ' The title list holds ID, title and URL for the flagged rows only, in UTF-8.
            Assert.Equal({"""1"",""一番"",""1/a.html""", """2"",""二番"",""1/b.html""",
                          """3"",""三番"",""12/c.html""", """5"",""五番"",""12/e.html"""},
                         IO.File.ReadAllLines(Path.Combine(dir, "list.csv"), Text.Encoding.UTF8))

            ' A second run adds only what is missing: written pages and menus stay as they are.
            IO.File.WriteAllText(Path.Combine(dir, "out", "1", "a.html"), "edited", Sjis)
            form.Button4.PerformClick()
            Assert.Equal("edited", Page(dir, "1", "a.html"))
            ' Menu 1 in folder 12 carries that folder's own thread number, 十二.
            Assert.Equal("メニュー1 十二", Page(dir, "12", "m1.html"))
        End Using
    End Sub

    <Fact>
    Public Sub OutputStopsWithAMessageWhenInfoOrTemplateIsMissing()
        Dim dir As String = NewFolder()
        Using form As matome.Form1 = Project(dir)
            Dim info As String = form.TextBox1.Text
            form.TextBox1.Text = Path.Combine(dir, "none.csv")
            ' A missing info file stops the run with one message box, reported as MtmAdd.
            Assert.Equal({"MtmAdd"}, Answering(DialogResult.OK, AddressOf form.Button4.PerformClick))
            form.TextBox1.Text = info
            form.TextBox2.Text = Path.Combine(dir, "none.html")
            ' The same happens for a missing template once the info path is restored.
            Assert.Equal({"MtmAdd"}, Answering(DialogResult.OK, AddressOf form.Button4.PerformClick))

            ' Neither failure created the output folder, and the button stays on.
            Assert.False(Directory.Exists(Path.Combine(dir, "out")))
            Assert.True(form.Button4.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAnEditedProjectAsksFirst()
        Dim form As New matome.Form1
        form.Show()
        form.TextBox1.Text = "info.csv"

        ' Cancel on the save prompt keeps the form open after one box.
        Assert.Equal(1, Answering(DialogResult.Cancel, AddressOf form.Close).Count)
        Assert.True(form.Visible)
        ' Yes on a project never saved opens Save As; cancelling that keeps the form open.
        Assert.Equal(2, Answering(DialogResult.Yes, AddressOf form.Close).Count)
        Assert.True(form.Visible)
        ' No closes without saving and disposes the form, so no Using block is needed here.
        Assert.Equal(1, Answering(DialogResult.No, AddressOf form.Close).Count)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OutputIsOffWhileANeededFieldIsEmpty()
        Using form As New matome.Form1
            form.Show()
            ' With info, template and output set, the button still waits for TextBox6; the other
            ' marker boxes may stay empty, and clearing the template turns it off again.
            Assert.False(form.Button4.Enabled)
            form.TextBox1.Text = "info.csv"
            form.TextBox2.Text = "page.html"
            form.TextBox3.Text = "out"
            Assert.False(form.Button4.Enabled)
            form.TextBox6.Text = "%NEXT%"
            Assert.True(form.Button4.Enabled)
            form.TextBox2.Text = ""
            Assert.False(form.Button4.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsTheVersion()
        Dim shown As String = Nothing
        ' The handler is attached to the My.Forms default instance, which the help menu must show
        ' for shown to be set.
        Dim box As matome.About = matome.My.MyProject.Forms.About
        AddHandler box.Shown, Sub()
                                  shown = box.LabelName.Text & " " & box.LabelVersion.Text
                                  box.Close()
                              End Sub
        Using form As New matome.Form1
            form.Show()
            form.menuHelpAbout.PerformClick()
        End Using
        ' The version label joins バージョン with the assembly version, here 1.0.0.0.
        Assert.Equal("MtmAdd バージョン 1.0.0.0", shown)
    End Sub

End Class
