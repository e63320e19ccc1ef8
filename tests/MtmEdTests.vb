''' <summary>
''' Drives MtmEd.Form1 and its dialogs as a user would, over files laid out by Inputs: a .mta
''' project, an info CSV, page and menu templates, and three .mtr rule files. Helpers call private
''' members by name (ReadMta, InfoNew, ReadMtr, the toolbar and edit-menu handlers) in place of file
''' dialogs and of events that PerformClick does not raise. The tests cover saving and reopening a
''' .mte project, moving between pages, reading rule files, writing pages and menus, the preview,
''' find and replace, the clipboard commands and the about box.
''' </summary>
Public Class MtmEdTests

    Private Shared Sub WriteLines(ByVal file As String, ByVal ParamArray lines As String())
        ' Every line, the last included, ends in CRLF; File.WriteAllText with Encoding.UTF8 also
        ' writes a byte-order mark.
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf, Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Lays out what 003 leaves for 004: the info CSV (two threads, entries 2 to 4 flagged), the
    ''' page and menu templates and the .mta, and the .mtr rule files. Returns the .mta path.
    ''' </summary>
    Private Shared Function Inputs(ByVal dir As String) As String
        ' Rows 1 and 5 lack the flag, so they are never written, but the page list can grow out to
        ' them.
        Dim info As String = WriteInfo(dir,
            """1"","""","""","""",""Intro"","""",""1/p001.html""",
            """2"","""","""",""1"",""A+B"","""",""1/p002.html""",
            """3"","""","""",""1"",""Gamma"","""",""1/p003.html""",
            """4"","""","""",""1"",""Delta"","""",""12/p004.html""",
            """5"","""","""","""",""Eps"","""",""12/p005.html""")
        ' LF-only line breaks, which the written pages keep (compare FirstPage).
        IO.File.WriteAllText(Path.Combine(dir, "page.html"),
            "<title>%TITLE%</title>" & vbLf & "<h1>%TITLE%</h1>" & vbLf &
            "<a href=""%PREV%"">前</a> <a href=""%NEXT%"">次</a> %TH% %ID%" & vbLf & "%BODY%", Sjis)
        IO.File.WriteAllText(Path.Combine(dir, "m1.html"), "<ul>%TH%<!--list--></ul>", Sjis)
        IO.File.WriteAllText(Path.Combine(dir, "m2.html"), "<p>%TH% %ID%</p>", Sjis)
        Dim mta As String = Path.Combine(dir, "project.mta")
        ' Each .mta line is a label, a full-width colon and a value; 章字 picks the kanji style that
        ' gives 一 and 十二.
        WriteLines(mta, "情報：" & info, "情字：utf-8", "雛型：" & Path.Combine(dir, "page.html"),
                   "目１：" & Path.Combine(dir, "m1.html"), "目２：" & Path.Combine(dir, "m2.html"),
                   "雛字：shift-jis", "出力：" & Path.Combine(dir, "out"), "番号：%ID%", "題名：%TITLE%",
                   "次頁：%NEXT%", "前頁：%PREV%", "章番：%TH%", "登録：" & Path.Combine(dir, "list.csv"),
                   "章字：百二十三")
        ' In 検索 files each rule is find, replace and label, each closed by 区切; #title and #thread
        ' are filled per page, giving <h1>A+B (一)</h1>.
        WriteLines(Path.Combine(dir, "outline.mtr"), "検索：",
                   "<h1>#title</h1>", "区切：", "<h1>#title (#thread)</h1>", "区切：", "見出しにスレッド", "区切：")
        ' In 置換 files each rule has four fields: a pattern for #user, the find text, its
        ' replacement and a label. Here \d+ takes 42 from the body, so NUM becomes [42/2] with 2
        ' the page ID, and Count becomes Total; the ( rule between them leaves the body unchanged.
        WriteLines(Path.Combine(dir, "main.mtr"), "置換：",
                   "\d+", "区切：", "NUM", "区切：", "[#user/#number]", "区切：", "最初の数", "区切：",
                   "", "区切：", "(", "区切：", "x", "区切：", "壊れた規則", "区切：",
                   "", "区切：", "Count", "区切：", "Total", "区切：", "言い換え", "区切：")
        ' Each written page adds a link in front of <!--list-->, which the replacement puts back,
        ' so links pile up in page order; #filenow is the page's own file name.
        WriteLines(Path.Combine(dir, "menu1.mtr"), "検索：",
                   "<!--list-->", "区切：", "<a href=""#filenow"">#title</a><!--list-->", "区切：", "一覧", "区切：")
        Return mta
    End Function

    ''' <summary>Chooses the .mta in the mta box, as ButtonMta does once its dialog returns.</summary>
    Private Shared Sub LoadMta(ByVal form As MtmEd.Form1, ByVal mta As String)
        ' Sets the box, then calls the two private steps in the same order as ButtonMta.
        form.TextBoxMta.Text = mta
        CallPrivate(form, "ReadMta", mta)
        ' Afterwards the page list holds the flagged rows, as the first test asserts.
        CallPrivate(form, "InfoNew", "")
    End Sub

    Private Shared Sub SetRules(ByVal form As MtmEd.Form1, ByVal dir As String)
        form.TextBoxMenu1.Text = Path.Combine(dir, "menu1.mtr")
        form.TextBoxSub.Text = Path.Combine(dir, "outline.mtr")
        form.TextBoxMain.Text = Path.Combine(dir, "main.mtr")
        form.TextBoxMainFind.Text = "%BODY%"
        ' Body text with something for each main.mtr rule and for the page find/replace pair.
        form.TextBoxMainText.Text = "Count 42 NUM <b>"
        form.TextBoxPageFind.Text = "<b>"
        form.TextBoxPageReplace.Text = "<strong>"
    End Sub

    ''' <summary>Mono's PerformClick skips the toolbar's ItemClicked, which a real click raises.</summary>
    Private Shared Sub ClickToolbar(ByVal form As MtmEd.Form1, ByVal item As ToolStripItem)
        CallPrivate(form, "ToolStrip1_ItemClicked", form.ToolStrip1, New ToolStripItemClickedEventArgs(item))
    End Sub

    Private Shared Function Output(ByVal dir As String, ByVal thread As String, ByVal name As String) As String
        Return IO.File.ReadAllText(Path.Combine(dir, "out", thread, name), Sjis)
    End Function

    ''' <summary>
    ''' The expected A+B page: the outline rule adds (一), the main rules turn Count into Total and
    ''' NUM into [42/2], the page pair turns &lt;b&gt; into &lt;strong&gt;, and the body fills
    ''' %BODY% because TextBoxMainFind names it.
    ''' </summary>
    Private Const FirstPage As String = "<title>A+B</title>" & vbLf & "<h1>A+B (一)</h1>" & vbLf &
        "<a href=""p001.html"">前</a> <a href=""p003.html"">次</a> 一 2" & vbLf & "Total 42 [42/2] <strong>"

    <Fact>
    Public Sub ProjectFileKeepsSettingsPagesAndTheShownPage()
        Dim dir As String = NewFolder()
        Dim mte As String = Path.Combine(dir, "project.mte")
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, Inputs(dir))
            ' Flagged rows are listed with a leading *; rows added later by moving past either end
            ' have none.
            Assert.Equal({"*A+B：1/p002.html", "*Gamma：1/p003.html", "*Delta：12/p004.html"},
                         form.ComboBoxPageTitle.Items.Cast(Of String).ToArray())
            SetRules(form, dir)
            form.ComboBoxPageTitle.SelectedIndex = 2
            ' A multi-line body checks that the project keeps line breaks inside a page.
            form.TextBoxMainText.Text = "three" & vbCrLf & "lines"
            Assert.True(form.Text.EndsWith("*"))

            SetPrivate(form, "currentFileName", mte)
            form.menuFileSave.PerformClick()
            Assert.Equal("MtmEd：project.mte", form.Text)

            form.menuFileNew.PerformClick()
            Assert.Equal("", form.TextBoxMta.Text)
            Assert.Equal("0/0", form.LabelPage.Text)
            Assert.Equal(0, form.ComboBoxPageTitle.Items.Count)

            ' Yes on closing a project never saved opens Save As; cancelling that keeps the form open.
            form.TextBoxMta.Text = "x"
            ' Two dialogs: the save prompt, then Save As, which is cancelled.
            Assert.Equal(2, Answering(DialogResult.Yes, AddressOf form.Close).Count)
            Assert.True(form.Visible)
            Assert.Equal(1, Answering(DialogResult.No, AddressOf form.Close).Count)
        End Using

        Using form As New MtmEd.Form1
            form.Show()
            SetPrivate(form, "currentFileName", mte)
            ' ClearAll runs before OpenFile, so every value checked below comes from the .mte.
            CallPrivate(form, "ClearAll")
            CallPrivate(form, "OpenFile", mte)

            Assert.Equal(Path.Combine(dir, "main.mtr"), form.TextBoxMain.Text)
            Assert.Equal(Path.Combine(dir, "outline.mtr"), form.TextBoxSub.Text)
            Assert.Equal("%BODY%", form.TextBoxMainFind.Text)
            ' The page shown at save time, the third, is shown again with its edited text.
            Assert.Equal("3/3", form.LabelPage.Text)
            Assert.Equal("three" & vbCrLf & "lines", form.TextBoxMainText.Text)
            ' The first page brings back its own body and page pair, so each page keeps these
            ' separately.
            form.ComboBoxPageTitle.SelectedIndex = 0
            Assert.Equal("Count 42 NUM <b>", form.TextBoxMainText.Text)
            Assert.Equal("<b>", form.TextBoxPageFind.Text)
            Assert.Equal("<strong>", form.TextBoxPageReplace.Text)
            Assert.False(form.Text.EndsWith("*"))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnMtaKeepsTheShownPagesEdits()
        Dim mta As String = Inputs(NewFolder())
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, mta)
            form.TextBoxMainText.Text = "edited"
            form.TextBoxPageFind.Text = "a"

            ' Choosing the same .mta again through ButtonMta's dialog leaves the shown page's body
            ' and page find text alone.
            Answering(DialogResult.OK, AddressOf form.ButtonMta.PerformClick, mta)

            Assert.Equal("edited", form.TextBoxMainText.Text)
            Assert.Equal("a", form.TextBoxPageFind.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RuleFileIsReadWithATrailingBlankLineOrWithoutItsLastSeparator()
        Dim dir As String = NewFolder()
        Dim blank As String = Path.Combine(dir, "blank.mtr")
        ' This file ends with a blank line after the last 区切; the other stops right after the
        ' label with no final 区切.
        WriteLines(blank, "検索：", "a", "区切：", "b", "区切：", "言い換え", "区切：", "")
        Dim open As String = Path.Combine(dir, "open.mtr")
        WriteLines(open, "検索：", "a", "区切：", "b", "区切：", "言い換え")
        Using form As New MtmEd.Form1
            For Each file As String In {blank, open}
                Dim user As New ArrayList, find As New ArrayList, replace As New ArrayList
                ' On a worker thread, so that a read that never ends fails the test instead of hanging it.
                Assert.True(Threading.Tasks.Task.Run(Sub() CallPrivate(form, "ReadMtr", file, user, find, replace)).Wait(10000))
                ' An empty find is a rule that ExecMtr skips.
                Assert.Equal({"a"}, find.Cast(Of String).Where(Function(f) f <> "").ToArray())
                Assert.Equal({"b"}, replace.Cast(Of String).Where(Function(r) r <> "").ToArray())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PagesGrowAtEitherEndAndMoveToPageClamps()
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, Inputs(NewFolder()))
            form.TextBoxMainText.Text = "first"

            ' Moving before the first listed page inserts unflagged row 1 at the front, empty, as
            ' page 1 of 4; with nothing before it the button turns off.
            form.ButtonMovePrevious.PerformClick()
            Assert.Equal("Intro：1/p001.html", form.ComboBoxPageTitle.Items(0))
            Assert.Equal("1/4", form.LabelPage.Text)
            Assert.Equal("", form.TextBoxMainText.Text)
            Assert.False(form.ButtonMovePrevious.Enabled)

            form.TextBoxMovePage.Text = "99"
            ' 99 is clamped to the last page, 4.
            form.ButtonMovePage.PerformClick()
            Assert.Equal("4/4", form.LabelPage.Text)
            ' Next from the last page appends row 5, giving five pages.
            form.ButtonMoveNext.PerformClick()
            Assert.Equal("Eps：12/p005.html", form.ComboBoxPageTitle.Items(4))
            Assert.Equal("5/5", form.LabelPage.Text)
            Assert.False(form.ButtonMoveNext.Enabled)

            form.TextBoxMovePage.Text = "0"
            ' 0 is clamped to page 1; Next then reaches page 2, the A+B page, whose text first
            ' survived the insertion in front of it.
            form.ButtonMovePage.PerformClick()
            form.ButtonMoveNext.PerformClick()
            Assert.Equal("2/5", form.LabelPage.Text)
            Assert.Equal("first", form.TextBoxMainText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteWritesPagesMenusAndTitleList()
        Dim dir As String = NewFolder()
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, Inputs(dir))
            SetRules(form, dir)

            ' Only flagged pages are written; unflagged neighbours still appear in the previous
            ' and next links.
            form.ButtonExecute.PerformClick()

            Assert.Equal(FirstPage, Output(dir, "1", "p002.html"))
            ' Only the A+B page was given body text, so the other pages keep %BODY% as it stands.
            Assert.Equal("<title>Gamma</title>" & vbLf & "<h1>Gamma (一)</h1>" & vbLf &
                         "<a href=""p002.html"">前</a> <a href=""../12/p004.html"">次</a> 一 3" & vbLf & "%BODY%",
                         Output(dir, "1", "p003.html"))
            Assert.Equal("<title>Delta</title>" & vbLf & "<h1>Delta (十二)</h1>" & vbLf &
                         "<a href=""../1/p003.html"">前</a> <a href=""p005.html"">次</a> 十二 4" & vbLf & "%BODY%",
                         Output(dir, "12", "p004.html"))
            Assert.False(IO.File.Exists(Path.Combine(dir, "out", "1", "p001.html")))
            ' Menu 1 gathers one link per written page of that thread, in order; menu 2 takes the
            ' ID of the thread's first written page.
            Assert.Equal("<ul>一<a href=""p002.html"">A+B</a><a href=""p003.html"">Gamma</a><!--list--></ul>",
                         Output(dir, "1", "m1.html"))
            Assert.Equal("<ul>十二<a href=""p004.html"">Delta</a><!--list--></ul>", Output(dir, "12", "m1.html"))
            Assert.Equal("<p>一 2</p>", Output(dir, "1", "m2.html"))
            Assert.Equal("<p>十二 4</p>", Output(dir, "12", "m2.html"))
            Assert.Equal({"""2"",""A+B"",""1/p002.html""", """3"",""Gamma"",""1/p003.html""", """4"",""Delta"",""12/p004.html"""},
                         IO.File.ReadAllLines(Path.Combine(dir, "list.csv"), Text.Encoding.UTF8))
        End Using
    End Sub

    <Fact>
    Public Sub TestShowsThePageThatExecuteWouldWrite()
        Dim dir As String = NewFolder()
        ' Default instances are used because Preview reads TestString from the default Form1; the
        ' Finally resets it so later tests get a fresh one.
        Dim form As MtmEd.Form1 = MtmEd.My.MyProject.Forms.Form1
        Dim preview As MtmEd.Preview = MtmEd.My.MyProject.Forms.Preview
        Dim shown As String = Nothing
        AddHandler preview.Shown, Sub()
                                      shown = preview.TextBoxPage.Text
                                      preview.Close()
                                  End Sub
        Try
            form.Show()
            LoadMta(form, Inputs(dir))
            SetRules(form, dir)

            form.ButtonPreview.PerformClick()

            Assert.Equal(FirstPage, form.TestString)
            ' The preview box's text carries CRs that TestString lacks, so they are removed before
            ' comparing.
            Assert.Equal(FirstPage, shown.Replace(vbCr, ""))
        Finally
            MtmEd.My.MyProject.Forms.Form1 = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub EditReplacesInTheBodyAndMakesThePagePair()
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, Inputs(NewFolder()))
            form.TextBoxMainText.Text = "x a<b> x a x"

            ' Selects <b>, which the toolbar button turns into entities.
            form.TextBoxMainText.Select(3, 3)
            ClickToolbar(form, form.tbReplaceHutougou)
            Assert.Equal("x a&lt;b&gt; x a x", form.TextBoxMainText.Text)

            form.TextBoxMainText.Select(form.TextBoxMainText.TextLength, 0)
            form.menuEditReplace.PerformClick()
            Dim dialog As MtmEd.ReplaceDialog = form.OwnedForms.OfType(Of MtmEd.ReplaceDialog).Single()
            dialog.TextBoxFind.Text = "a"
            dialog.TextBoxReplace.Text = "A"
            ' 次を検索 looks forward from the caret.
            form.TextBoxMainText.Select(0, 0)
            ' Searching forward from the caret at 0 lands on the a at index 2, with no message
            ' box.
            Assert.Empty(Answering(DialogResult.OK, AddressOf dialog.btnNext.PerformClick))
            Assert.Equal(2, form.TextBoxMainText.SelectionStart)
            form.TextBoxMainText.Select(form.TextBoxMainText.TextLength, 0)
            ' Two Replace clicks from the end change only the last a and leave the selection
            ' starting at the first a, index 2.
            dialog.btnReplace.PerformClick()
            dialog.btnReplace.PerformClick()
            Assert.Equal("x a&lt;b&gt; x A x", form.TextBoxMainText.Text)
            Assert.Equal(2, form.TextBoxMainText.SelectionStart)
            ' Replace All then changes the remaining a.
            dialog.btnReplaceAll.PerformClick()
            Assert.Equal("x A&lt;b&gt; x A x", form.TextBoxMainText.Text)

            dialog.TextBoxFront.Text = "<em>"
            dialog.TextBoxBack.Text = "</em>"
            ' Closing keeps the front and back text for the page pair and turns the menu item back
            ' on.
            dialog.btnClose.PerformClick()
            Assert.True(form.menuEditReplace.Enabled)

            form.TextBoxMainText.Select(0, 1)
            ' The pair made from the selection wraps it in the front and back text set in the
            ' dialog.
            ClickToolbar(form, form.tbMakeReplace)
            Assert.Equal("x", form.TextBoxPageFind.Text)
            Assert.Equal("<em>x</em>", form.TextBoxPageReplace.Text)
        End Using
    End Sub

    Private Shared Sub Focus(ByVal box As TextBox)
        ' Activating the form and pumping messages lets focus really move before the edit menu
        ' checks which box has it.
        box.FindForm().Activate()
        box.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>Opening the edit menu sets which of its items are on.</summary>
    Private Shared Sub OpenEditMenu(ByVal form As MtmEd.Form1)
        CallPrivate(form, "menuEdit_MouseDown", form.menuEdit, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    <Fact>
    Public Sub EditMenuCopiesAndPastesInTheFocusedBox()
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, Inputs(NewFolder()))
            form.TextBoxMainText.Text = "abc"
            Clipboard.Clear()
            Focus(form.TextBoxMainText)

            OpenEditMenu(form)
            ' With an empty clipboard and no selection, both Paste and Copy are off.
            Assert.False(form.menuEditPaste.Enabled)
            Assert.False(form.menuEditCopy.Enabled)
            form.TextBoxMainText.Select(1, 1)
            OpenEditMenu(form)
            ' Copy takes the focused box's selection, b.
            form.menuEditCopy.PerformClick()
            Focus(form.TextBoxPageFind)
            OpenEditMenu(form)
            ' Paste goes into the newly focused box and leaves the source text alone.
            form.menuEditPaste.PerformClick()
            Assert.Equal("b", form.TextBoxPageFind.Text)
            Assert.Equal("abc", form.TextBoxMainText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FindDialogFindsForwardAndBackInTheBody()
        Using form As New MtmEd.Form1
            form.Show()
            LoadMta(form, Inputs(NewFolder()))
            form.TextBoxMainText.Text = "ab ab ab"
            form.TextBoxMainText.Select(0, 0)

            form.menuEditFind.PerformClick()
            ' The menu item stays off while the dialog is open, so only one find dialog exists at
            ' a time.
            Assert.False(form.menuEditFind.Enabled)
            Dim dialog As MtmEd.FindDialog = form.OwnedForms.OfType(Of MtmEd.FindDialog).Single()
            Assert.False(dialog.btnNext.Enabled)
            Assert.False(dialog.RadioButton1.Bounds.IntersectsWith(dialog.RadioButton2.Bounds))
            dialog.TextBoxFind.Text = "ab"
            dialog.btnNext.PerformClick()
            ' Two forward finds from 0 land on the second ab, at 3.
            dialog.btnNext.PerformClick()
            Assert.Equal(3, form.TextBoxMainText.SelectionStart)
            Assert.Equal("ab", form.TextBoxMainText.SelectedText)

            dialog.RadioButton1.Checked = True
            ' With RadioButton1 (up) checked, the search goes back from there to 0.
            dialog.btnNext.PerformClick()
            Assert.Equal(0, form.TextBoxMainText.SelectionStart)
            dialog.btnClose.PerformClick()
            Assert.True(form.menuEditFind.Enabled)

            form.menuEditFind.PerformClick()
            dialog = form.OwnedForms.OfType(Of MtmEd.FindDialog).Single()
            ' Reopening restores the text and the up direction that the owner kept on close.
            Assert.Equal("ab", dialog.TextBoxFind.Text)
            Assert.True(dialog.RadioButton1.Checked)
            dialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsTheVersion()
        Dim shown As String = Nothing
        Dim box As MtmEd.About = MtmEd.My.MyProject.Forms.About
        AddHandler box.Shown, Sub()
                                  shown = box.LabelName.Text & " " & box.LabelVersion.Text
                                  box.Close()
                              End Sub
        Using form As New MtmEd.Form1
            form.Show()
            form.menuHelpAbout.PerformClick()
        End Using
        ' The version label joins バージョン with the assembly version, here 1.0.0.0.
        Assert.Equal("MtmEd バージョン 1.0.0.0", shown)
    End Sub

End Class
