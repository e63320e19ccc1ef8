' Edits a project that names one .mta settings file, four .mtr rule files and a body marker, plus
' per-page edits, and generates output pages from them. ReadMta fills MtaInfo. InfoNew merges the
' pages with the entries of info. PageDisp moves text between the page boxes and six parallel
' lists indexed by page, with PageNow counted from 1. Execute and PreviewPage call ReadMtrAll,
' then build each page from a template using ExecMta markers and ExecMtr regex rules, and insert
' the edited body at the marker. FileSaveEn and OpenFile write and read the same prefixed line
' format, so the two must change together.
Imports System.Text.RegularExpressions

Public Class Form1

    Private title As String = "MtmEd"
    Private projectFileFilter As String = "MtmEd .mte|*.mte"
    Private mtaFileFilter As String = "MtmAdd .mta|*.mta"
    Private mtrFileFilter As String = "MtmRw .mtr|*.mtr"

    Private currentFileName As String
    ''' <summary>
    ''' Also used as a marker value: FileSave and FileSaveAs treat a currentFileName equal to this
    ''' as a project that has never been saved, and ClearAll shows it in the caption.
    ''' </summary>
    Private newFileName As String = "新規"
    ''' <summary>
    ''' Set by TextDirty on any edit of a project box. PageDisp saves and restores it so that
    ''' switching pages does not count as an edit. Closing, New and Open ask before discarding only
    ''' when it is set.
    ''' </summary>
    Private textIsDirty As Boolean
    ''' <summary>
    ''' TextDirty appends this to the caption once. PageDisp empties it while loading a page, so
    ''' loading adds no mark.
    ''' </summary>
    Private DirtyStr As String = "*"
    ''' <summary>
    ''' PageMax is the number of pages in the lists and the combo box. PageNow is the shown page
    ''' counted from 1, so its list index is PageNow - 1. Both are 0 while no pages are loaded.
    ''' </summary>
    Private PageMax As Integer
    Private PageNow As Integer

    ''' <summary>
    ''' The text box that last got focus, set by each GotFocus handler. The undo, cut, copy, paste
    ''' and select-all actions and the Edit menu states all work on it.
    ''' </summary>
    Private FocusText As TextBox

    ' mta 情報Hashtable
    Private MtaInfo As New Hashtable

    ' EDF用変数
    Private info As New Mtm.InfoFile

    ' 関数用基本情報
    Private Menu1User As New ArrayList
    ''' <summary>
    ''' ReadMtr fills each group of three lists with one rule per index: user pattern, find pattern
    ''' and replacement. ExecMtr walks Find and reads User and Replace at the same index, so the
    ''' three must stay the same length.
    ''' </summary>
    Private Menu1Find As New ArrayList
    Private Menu1Replace As New ArrayList

    Private Menu2User As New ArrayList
    Private Menu2Find As New ArrayList
    Private Menu2Replace As New ArrayList

    Private OutlineUser As New ArrayList
    Private OutlineFind As New ArrayList
    Private OutlineReplace As New ArrayList

    Private MainUser As New ArrayList
    Private MainFind As New ArrayList
    Private MainReplace As New ArrayList

    ''' <summary>
    ''' Six parallel lists, one entry per page at the same index as its combo box item: position in
    ''' info, id, combo box title, body, page find string and page replacement. Every insert or
    ''' removal is made on all six at once.
    ''' </summary>
    Private IndexNum As New ArrayList
    Private IndexId As New ArrayList
    Private IndexTitle As New ArrayList
    Private StrText As New ArrayList
    Private StrFind As New ArrayList
    Private StrReplace As New ArrayList

    ' 文字コード
    Private CharCode As New Hashtable

    ' プレビュー用文字列
    Public TestString As String

    ' 検索文字列
    Public StrFindText As String = ""

    ' 置換文字列
    Public StrReplaceText As String = ""

    ' 置換前後文字列
    Public StrReplaceFront As String = ""
    ''' <summary>
    ''' MakeReplace wraps a selected text in these two strings to form a page replacement. They are
    ''' passed to ReplaceDialog and saved as the 換前 and 換後 lines.
    ''' </summary>
    Public StrReplaceBack As String = ""

    ' ラジオボタン
    Public FindRadio1 As Boolean = False

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If textIsDirty Then

            Dim rSts As DialogResult = _
                MessageBox.Show("編集中のファイルを保存してから終了ますか？", _
                                title, _
                                MessageBoxButtons.YesNoCancel)

            ' Cancel, or a save that was cancelled, keeps the form open; No closes it without saving.
            If rSts = DialogResult.Yes Then

                FileSave()
                e.Cancel = textIsDirty

            ElseIf rSts = DialogResult.Cancel Then

                e.Cancel = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the encoding table, starts an empty project, then opens a project given on the
    ''' command line. NewProject runs first so the lists are empty, because OpenFile appends to them
    ''' without clearing.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' 文字コードHashtableを作成する
        CharCode.Add("shift-jis", 932)
        ' The keys are the names an .mta file gives in its 情字 and 雛字 lines, and the values are
        ' code pages for Encoding.GetEncoding. Hashtable keys are case-sensitive here, so a name
        ' must match a key exactly.
        CharCode.Add("euc-jp", 51932)
        CharCode.Add("jis (iso-2022-jp)", 50220)
        CharCode.Add("utf-8", 65001)

        ' ComboBoxスタイル
        ComboBoxPageTitle.DropDownStyle = ComboBoxStyle.DropDownList

        ' プロジェクト新規
        NewProject()

        ' 起動引数のファイルを開く
        Dim cmds As String() = Environment.GetCommandLineArgs()
        ' Element 0 of GetCommandLineArgs is the program itself, so the first user argument is
        ' element 1. It is opened only if that file exists.
        If cmds.Length > 1 AndAlso _
            System.IO.File.Exists(cmds(1)) Then
            currentFileName = cmds(1)
            OpenFile(currentFileName)
        End If

        '初期フォーカス
        TextBoxMta.Focus()
        ' FocusText starts on TextBoxMta so the edit actions have a target before any box has
        ' received focus.
        FocusText = TextBoxMta

    End Sub

    Private Sub menuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileNew.Click
        FileNew()
    End Sub

    Private Sub menuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click
        FileOpen()
    End Sub

    Private Sub menuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSave.Click
        FileSave()
    End Sub
    Private Sub menuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSaveAs.Click
        FileSaveAs()
    End Sub

    Private Sub menuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileExit.Click
        Me.Close()
    End Sub

    Private Sub menuEditUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditUndo.Click
        EditUndo()
    End Sub

    Private Sub menuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditCut.Click
        EditCut()
    End Sub

    Private Sub menuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditCopy.Click
        EditCopy()
    End Sub

    Private Sub menuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditPaste.Click
        EditPaste()
    End Sub

    Private Sub menuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditSelectAll.Click
        EditSelectAll()
    End Sub

    Private Sub menuEditFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditFind.Click
        EditFind()
    End Sub

    Private Sub menuEditReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditReplace.Click
        EditReplace()
    End Sub


    Private Sub menuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpAbout.Click
        About.ShowDialog()
    End Sub

    ' Open Button Click
    Private Sub ButtonMta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMta.Click
        ' Loading a new .mta replaces MtaInfo and reopens info through InfoNew. The empty view
        ' argument makes InfoNew show the first page, unless a page id is itself empty.
        OpenFileDialog1.Filter = mtaFileFilter
        OpenFileDialog1.FileName = "*.mta"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxMta.Text = OpenFileDialog1.FileName
            ReadMta(TextBoxMta.Text)
            ' The shown page's edits are flushed into the lists before InfoNew reloads the boxes.
            If TextBoxMainText.Enabled Then PageDisp(PageNow)
            InfoNew("")
        End If
    End Sub

    Private Sub ButtonMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu1.Click
        ' The four rule-file buttons only store a path in their box. The files are read later by
        ' ReadMtrAll, at preview or execute time.
        OpenFileDialog1.Filter = mtrFileFilter
        OpenFileDialog1.FileName = "*.mtr"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxMenu1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonMenu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenu2.Click
        OpenFileDialog1.Filter = mtrFileFilter
        OpenFileDialog1.FileName = "*.mtr"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxMenu2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSub.Click
        OpenFileDialog1.Filter = mtrFileFilter
        OpenFileDialog1.FileName = "*.mtr"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxSub.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMain.Click
        OpenFileDialog1.Filter = mtrFileFilter
        OpenFileDialog1.FileName = "*.mtr"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxMain.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonMovePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMovePage.Click
        Dim pagenum As Integer

        ' Non-numeric input is ignored, and numbers are clamped to 1..PageMax: 0 picks page 1, and
        ' 99 with five pages picks page 5. CheckPage disables this button while no pages exist, so
        ' PageMax is at least 1 here. Setting SelectedIndex shows the page through
        ' ComboBoxPageTitle_SelectedIndexChanged.
        If Integer.TryParse(TextBoxMovePage.Text, pagenum) Then

            If pagenum < 1 Then

                pagenum = 1

            End If

            If pagenum > PageMax Then

                pagenum = PageMax

            End If

            ComboBoxPageTitle.SelectedIndex = pagenum - 1

        End If
    End Sub

    Private Sub ButtonMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMovePrevious.Click
        MovePrevious()
    End Sub
    Private Sub ButtonMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveNext.Click
        MoveNext()
    End Sub

    ' Preview Button Click
    Private Sub ButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreview.Click
        PreviewPage()
    End Sub

    ' Execute Button Click
    Private Sub ButtonExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecute.Click
        ' The button is disabled while the run lasts. CheckPage afterwards enables it again
        ' according to the current page state.
        ButtonExecute.Enabled = False
        Execute()
        CheckPage()
    End Sub

    Private Sub TextBoxMta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMta.GotFocus
        FocusText = TextBoxMta
    End Sub

    ' Input Text Changed
    Private Sub TextBoxMta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMta.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxMenu1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMenu1.GotFocus
        FocusText = TextBoxMenu1
    End Sub

    ' Input Text Changed
    Private Sub TextBoxMenu1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMenu1.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxMenu2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMenu2.GotFocus
        FocusText = TextBoxMenu2
    End Sub

    ' Input Text Changed
    Private Sub TextBoxMenu2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMenu2.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxSub_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSub.GotFocus
        FocusText = TextBoxSub
    End Sub

    ' Input Text Changed
    Private Sub TextBoxSub_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSub.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxMain_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMain.GotFocus
        FocusText = TextBoxMain
    End Sub

    ' Input Text Changed
    Private Sub TextBoxMain_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMain.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxMainFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMainFind.GotFocus
        FocusText = TextBoxMainFind
    End Sub

    ''' <summary>
    ''' Only refreshes the buttons, so Move is enabled while this box has text. A typed page number
    ''' is not a project edit, so TextDirty is not called.
    ''' </summary>
    Private Sub TextBoxMovePage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMovePage.TextChanged
        CheckPage()
    End Sub

    ' Input Text Changed
    Private Sub TextBoxMainFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMainFind.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxPageFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPageFind.GotFocus
        FocusText = TextBoxPageFind
    End Sub

    ' Input Text Changed
    Private Sub TextBoxPageFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPageFind.TextChanged
        TextDirty()
    End Sub
    Private Sub TextBoxPageReplace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPageReplace.GotFocus
        FocusText = TextBoxPageReplace
    End Sub

    ' Input Text Changed
    Private Sub TextBoxPageReplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPageReplace.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxMainText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMainText.GotFocus
        FocusText = TextBoxMainText
    End Sub

    ' Input Text Changed
    Private Sub TextBoxMainText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMainText.TextChanged
        TextDirty()
    End Sub

    Private Sub TextBoxMovePage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMovePage.GotFocus
        FocusText = TextBoxMovePage
    End Sub

    Private Sub menuEdit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles menuEdit.MouseDown
        ' The item states are computed each time the Edit menu is pressed, from the box that last
        ' had focus and from the clipboard.
        If FocusText.CanUndo = True Then
            menuEditUndo.Enabled = True
        Else
            menuEditUndo.Enabled = False
        End If
        If FocusText.SelectionLength > 0 Then
            menuEditCopy.Enabled = True
            menuEditCut.Enabled = True
        Else
            menuEditCopy.Enabled = False
            menuEditCut.Enabled = False
        End If
        If Clipboard.ContainsData(DataFormats.Text) Then
            menuEditPaste.Enabled = True
        Else
            menuEditPaste.Enabled = False
        End If
    End Sub

    ' ToolStrip Clicked
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim obj As Object

        'タグ(Action)実行
        Select Case e.ClickedItem.Tag.ToString()
            Case "FileNew"
                FileNew()
            Case "FileOpen"
                FileOpen()
            Case "FileSave"
                FileSave()
            Case "EditCut"
                EditCut()
            Case "EditCopy"
                EditCopy()
            Case "EditPaste"
                EditPaste()
            Case "EditFind"
                EditFind()
            Case "EditReplace"
                EditReplace()
            Case "ReplaceHutougou"
                ReplaceHutougou()
            Case "MakeReplace"
                MakeReplace()
            Case "MoveFirst"
                MoveFirst()
            Case "MovePrevious"
                If ButtonMovePrevious.Enabled Then
                    MovePrevious()
                End If
            Case "MoveNext"
                If ButtonMoveNext.Enabled Then
                    MoveNext()
                End If
            Case "MoveLast"
                MoveLast()
            Case "ClearPage"
                ClearPage()
            Case "InfoNew"

                ' The shown page is flushed into the lists and its id kept, so after InfoNew
                ' re-merges the pages the same page is shown again. With no pages loaded, the
                ' empty id makes InfoNew show the first page.
                obj = ""
                If TextBoxMainText.Enabled Then

                    ' 元インデックス更新
                    obj = IndexId(PageNow - 1)
                    PageDisp(PageNow)

                End If
                InfoNew(CStr(obj))

        End Select
    End Sub

    Private Sub ComboBoxPageTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPageTitle.SelectedIndexChanged
        ' All page navigation goes through the combo box index: setting SelectedIndex raises this
        ' event, and PageDisp shows page index + 1.
        PageDisp(ComboBoxPageTitle.SelectedIndex + 1)
    End Sub

    Private Sub MoveFirst()
        ComboBoxPageTitle.SelectedIndex = 0
    End Sub

    Private Sub MovePrevious()
        ' At the first list page, Previous adds a page with empty texts for the info entry just
        ' before it. For example, IndexNum 5 at the front inserts entry 4 at index 0. PageNow
        ' becomes 2 because the shown page now sits at index 1, so the target index PageNow - 2 is
        ' 0. If the button is disabled, nothing is inserted and the target is still index 0.
        If PageNow <= 1 Then
            If ButtonMovePrevious.Enabled Then
                IndexNum.Insert(0, IndexNum(0) - 1)
                IndexId.Insert(0, info.Id(CInt(IndexNum(0))))
                IndexTitle.Insert(0, info.Title(CInt(IndexNum(0))) + "：" + info.Url(CInt(IndexNum(0))))
                StrFind.Insert(0, "")
                StrReplace.Insert(0, "")
                StrText.Insert(0, "")
                ComboBoxPageTitle.Items.Insert(0, IndexTitle(0))
                PageMax = PageMax + 1
            End If
            PageNow = 2
        End If

        If ComboBoxPageTitle.SelectedIndex = PageNow - 2 Then
            ' Mono's combo box keeps its index when an item is inserted before it, so no
            ' SelectedIndexChanged would come: the page is switched here.
            PageDisp(PageNow - 1)
        Else
            ComboBoxPageTitle.SelectedIndex = PageNow - 2
        End If
    End Sub
    Private Sub MoveNext()
        ' At the last list page, Next appends a page for the info entry after the last one; for
        ' example, IndexNum 7 at the end adds entry 8. SelectedIndex = PageNow then selects the
        ' appended item, because PageNow still holds the old last page number (3 of now 4 pages
        ' selects index 3).
        If PageNow >= PageMax Then
            If ButtonMoveNext.Enabled Then
                IndexNum.Add(IndexNum(PageMax - 1) + 1)
                IndexId.Add(info.Id(CInt(IndexNum(PageMax - 1) + 1)))
                IndexTitle.Add(info.Title(CInt(IndexNum(PageMax - 1) + 1)) + "：" + info.Url(CInt(IndexNum(PageMax - 1) + 1)))
                StrFind.Add("")
                StrReplace.Add("")
                StrText.Add("")
                ComboBoxPageTitle.Items.Add(IndexTitle(PageMax))
                PageMax = PageMax + 1

            Else

                ' Without an entry to append, PageNow is lowered by one so that the index set
                ' below is the last item again.
                PageNow = PageNow - 1

            End If
        End If

        ComboBoxPageTitle.SelectedIndex = PageNow
    End Sub
    Private Sub MoveLast()
        ComboBoxPageTitle.SelectedIndex = PageMax - 1
    End Sub

    ''' <summary>
    ''' Stores the three page boxes into the lists at PageNow - 1 before loading page Page, so
    ''' PageDisp(PageNow) is used elsewhere to flush the shown page without moving. Both PageNow and
    ''' Page must be valid pages counted from 1.
    ''' </summary>
    Private Sub PageDisp(ByVal Page As Integer)

        StrFind(PageNow - 1) = TextBoxPageFind.Text
        StrReplace(PageNow - 1) = TextBoxPageReplace.Text
        StrText(PageNow - 1) = TextBoxMainText.Text

        ' Setting the boxes fires TextChanged and therefore TextDirty. Keeping textIsDirty and
        ' emptying DirtyStr stops a page switch from marking the project changed or adding a mark
        ' to the caption.
        Dim tmp As Boolean = textIsDirty
        DirtyStr = ""
        TextBoxPageFind.Text = CStr(StrFind(Page - 1))
        TextBoxPageReplace.Text = CStr(StrReplace(Page - 1))
        TextBoxMainText.Text = CStr(StrText(Page - 1))
        textIsDirty = tmp
        DirtyStr = "*"
        PageNow = Page

        ' カーソル位置移動
        Dim len As Integer = TextBoxMainText.Text.Length
        TextBoxMainText.Focus()
        TextBoxMainText.Select(len, 0) ' カーソル移動
        TextBoxMainText.ScrollToCaret() ' スクロール

        ' ボタンセット
        CheckPage()

    End Sub

    ' 新規作成
    Private Sub FileNew()

        If textIsDirty Then

            Dim rSts As DialogResult = _
                MessageBox.Show("編集された内容を破棄しますか？", _
                                title, _
                                MessageBoxButtons.YesNo)

            If rSts <> DialogResult.Yes Then Exit Sub

        End If

        NewProject()

    End Sub
    ' 選択したファイルを開く
    Private Sub FileOpen()

        If textIsDirty Then

            Dim rSts As DialogResult = _
                MessageBox.Show("内容が変更されています。編集された内容を破棄しますか？", _
                                title, _
                                MessageBoxButtons.YesNo)

            If rSts <> DialogResult.Yes Then Exit Sub

        End If

        ' ダイアログの初期設定
        OpenFileDialog1.Filter = projectFileFilter
        OpenFileDialog1.FileName = "*.mte"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            currentFileName = OpenFileDialog1.FileName
            ' ClearAll runs before OpenFile because OpenFile appends pages to the lists and sets
            ' only the header boxes present in the file. currentFileName is set first because
            ' ClearAll writes its name into the caption.
            ClearAll()
            OpenFile(OpenFileDialog1.FileName)

        End If
    End Sub

    ' 上書き保存
    Private Sub FileSave()
        ' ファイルが無ければ名前を付けて保存
        If currentFileName = newFileName Then
            FileSaveAs()
            Exit Sub
        End If

        FileSaveEn()

    End Sub

    ' 名前を付けて保存
    Private Sub FileSaveAs()

        Dim tmp As String

        ' ダイアログの初期設定
        If currentFileName = newFileName Then
            ' A project that has never been saved opens the dialog with no name; otherwise it
            ' opens on the current path.
            tmp = ""
        Else
            tmp = currentFileName
        End If
        SaveFileDialog1.FileName = tmp
        ' The dialog's own overwrite prompt is off because the check below asks instead. Answering
        ' No leaves currentFileName and the dirty flag unchanged, which the close handler uses to
        ' keep the form open.
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.Filter = projectFileFilter

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            ' リプレース後ファイル存在チェック
            If System.IO.File.Exists(SaveFileDialog1.FileName) Then

                Dim rSts As DialogResult = _
                    MessageBox.Show("同じ名前のファイルがあります。上書きしますか？", _
                                    "ファイルの新規作成", _
                                    MessageBoxButtons.YesNo)

                If rSts <> DialogResult.Yes Then
                    Exit Sub
                End If
            End If

            currentFileName = SaveFileDialog1.FileName
            FileSaveEn()

        End If

    End Sub

    Private Sub FileSaveEn()
        ' Each header line is a three-character prefix followed by the value, written only when
        ' the value is non-empty. OpenFile recognizes the same prefixes with Mid(text, 1, 3).
        Dim fileText As String = ""


        If TextBoxMta.Text <> "" Then
            fileText = "設定：" + TextBoxMta.Text + vbCrLf
        End If
        If TextBoxMenu1.Text <> "" Then
            fileText = fileText + "目１：" + TextBoxMenu1.Text + vbCrLf
        End If
        If TextBoxMenu2.Text <> "" Then
            fileText = fileText + "目２：" + TextBoxMenu2.Text + vbCrLf
        End If
        If TextBoxSub.Text <> "" Then
            fileText = fileText + "文外：" + TextBoxSub.Text + vbCrLf
        End If
        If TextBoxMain.Text <> "" Then
            fileText = fileText + "文内：" + TextBoxMain.Text + vbCrLf
        End If
        If TextBoxMainFind.Text <> "" Then
            fileText = fileText + "文索：" + TextBoxMainFind.Text + vbCrLf
        End If
        If StrReplaceFront <> "" Then
            fileText = fileText + "換前：" + StrReplaceFront + vbCrLf
        End If
        If StrReplaceBack <> "" Then
            fileText = fileText + "換後：" + StrReplaceBack + vbCrLf
        End If

        ' 最後の編集ページ保存
        If TextBoxMainText.Enabled Then

            ' PageDisp(PageNow) flushes the shown page into the lists before they are written. The
            ' 見項 line keeps the shown page's id so that OpenFile can reopen on it.
            PageDisp(PageNow)

            ' 見出しID
            fileText = fileText + "見項：" + IndexId(PageNow - 1).ToString + vbCrLf

            Dim pageIndex As Integer = -1
            For Each str As String In IndexId

                pageIndex = pageIndex + 1

                ' Pages whose find, replacement and body are all empty are not written. Each other
                ' page becomes a block: 本文：id:title, one find line, one replacement line, the
                ' body, then 区切：. OpenFile reads find and replacement as one line each and ends
                ' the body at the first line equal to 区切：, so only the body may span lines.
                If StrFind(pageIndex).ToString = "" And _
                    StrReplace(pageIndex).ToString = "" And _
                    StrText(pageIndex).ToString = "" Then
                Else

                    fileText = fileText + _
                                            "本文：" + str + ":" + info.Title(CInt(IndexNum(pageIndex))) + vbCrLf

                    fileText = fileText + StrFind(pageIndex).ToString + vbCrLf
                    fileText = fileText + StrReplace(pageIndex).ToString + vbCrLf
                    fileText = fileText + StrText(pageIndex).ToString + vbCrLf
                    fileText = fileText + "区切：" + vbCrLf


                End If
            Next
        End If

        ' ファイル上書き保存
        Using objWriter As New System.IO.StreamWriter(currentFileName)
            ' StreamWriter without an encoding writes UTF-8, and the StreamReader in OpenFile
            ' reads UTF-8 by default, so the project text is read back as written. The caption
            ' then shows only the file name.
            objWriter.Write(fileText)
        End Using

        Me.Text = title + "：" + My.Computer.FileSystem.GetFileInfo(currentFileName).Name
        textIsDirty = False
    End Sub

    ''' <summary>
    ''' Reads a project file line by line into the header boxes and the page lists. When an .mta is
    ''' named, it then loads that file and merges the pages with info through InfoNew.
    ''' </summary>
    Private Sub OpenFile(ByVal filename As String)

        Dim text As String
        Dim where As Integer
        Dim fileText As String
        Dim fileid As String = ""

        Using objReader As New System.IO.StreamReader(filename)

            Do

                text = objReader.ReadLine

                ' 新たにファイルが開かれる場合
                If text Is Nothing = False Then

                    PageMax = 0

                    Select Case Mid(text, 1, 3)
                        Case "設定："
                            TextBoxMta.Text = Mid(text, 4)
                        Case "目１："
                            TextBoxMenu1.Text = Mid(text, 4)
                        Case "目２："
                            TextBoxMenu2.Text = Mid(text, 4)
                        Case "文外："
                            TextBoxSub.Text = Mid(text, 4)
                        Case "文内："
                            TextBoxMain.Text = Mid(text, 4)
                        Case "文索："
                            TextBoxMainFind.Text = Mid(text, 4)
                        Case "換前："
                            StrReplaceFront = Mid(text, 4)
                        Case "換後："
                            StrReplaceBack = Mid(text, 4)

                        Case "見項："
                            fileid = Mid(text, 4)

                        Case "本文："
                            ' The id runs from the fourth character to the first half-width colon.
                            ' For 本文：p12:Intro, InStr gives 7, the id is Mid(text, 4, 3) = p12 and
                            ' the title is Intro. InfoNew later overwrites IndexNum for every page
                            ' it keeps.
                            where = InStr(text, ":")
                            IndexNum.Add(PageMax)
                            IndexId.Add(Mid(text, 4, where - 4))
                            IndexTitle.Add(Mid(text, where + 1))
                            StrFind.Add(objReader.ReadLine) ' 検索文字列取得
                            StrReplace.Add(objReader.ReadLine) ' 置換文字列取得

                            fileText = ""
                            ' Body lines are joined with CrLf and no trailing break: the lines x,
                            ' y, 区切： give x + CrLf + y.
                            text = objReader.ReadLine ' 本文開始
                            Do While text <> "区切："
                                fileText = fileText + text
                                text = objReader.ReadLine
                                If text <> "区切：" Then
                                    fileText = fileText + vbCrLf
                                End If
                            Loop

                            StrText.Add(fileText)
                            PageMax = PageMax + 1

                    End Select

                End If

            Loop Until objReader.Peek() = -1

        End Using

        ' Without a 見項 line, the first page read is the one shown.
        If IndexNum.Count > 0 And fileid = "" Then
            fileid = CStr(IndexId(0))
        End If

        ' 本文外の整形およびmtaロード
        If TextBoxMta.Text <> "" Then
            ' InfoNew needs MtaInfo filled, so ReadMta runs first. Without an .mta line, the pages
            ' read stay in the lists but are not shown.
            ReadMta(TextBoxMta.Text)
            InfoNew(fileid)
        End If

        ' Filling the boxes above fired TextDirty, so the flag is cleared only after loading.
        textIsDirty = False
        Me.Text = title + ":" + My.Computer.FileSystem.GetFileInfo(currentFileName).Name
    End Sub

    ' 基本情報(mtr)読み込み
    Private Sub ReadMtrAll()
        ' 関数用基本情報ArrayList
        Menu1User.Clear()
        Menu1Find.Clear()
        Menu1Replace.Clear()

        Menu2User.Clear()
        Menu2Find.Clear()
        Menu2Replace.Clear()

        OutlineUser.Clear()
        OutlineFind.Clear()
        OutlineReplace.Clear()

        MainUser.Clear()
        MainFind.Clear()
        MainReplace.Clear()

        ' The lists are emptied above because ReadMtr only appends. A box left empty leaves its
        ' rule set empty, and ExecMtr then returns the text unchanged for it.
        If TextBoxMenu1.Text <> "" Then
            ReadMtr(TextBoxMenu1.Text, Menu1User, Menu1Find, Menu1Replace)
        End If

        If TextBoxMenu2.Text <> "" Then
            ReadMtr(TextBoxMenu2.Text, Menu2User, Menu2Find, Menu2Replace)
        End If

        If TextBoxSub.Text <> "" Then
            ReadMtr(TextBoxSub.Text, OutlineUser, OutlineFind, OutlineReplace)
        End If

        If TextBoxMain.Text <> "" Then
            ReadMtr(TextBoxMain.Text, MainUser, MainFind, MainReplace)
        End If

    End Sub


    ' FileName を読み込んでUserを作成
    Private Sub ReadMtr(ByVal FileName As String, _
                        ByVal User As ArrayList, _
                        ByVal Find As ArrayList, _
                        ByVal Replace As ArrayList)
        ' Parses a rule file. Lines before the first 検索： or 置換： header are skipped, and after it
        ' the inner loop reads rules until the end of the file. Each rule is a series of blocks
        ' ended by 区切：. Under 置換 it starts with a user pattern, then find, replacement and a
        ' comment that is discarded; under 検索 the user pattern is left empty. Each rule adds one
        ' entry to each of the three lists.
        Dim fileText As String
        Dim U As Boolean
        Dim text As String

        Using objReader As New System.IO.StreamReader(FileName)

            Do
                text = objReader.ReadLine

                If text IsNot Nothing AndAlso (text = "検索：" Or text = "置換：") Then
                    If text = "検索：" Then
                        U = True
                    End If
                    Do
                        If U = True Then
                            User.Add("")
                        Else
                            fileText = ""
                            text = objReader.ReadLine
                            Do While text IsNot Nothing AndAlso text <> "区切："
                                fileText = fileText + text
                                text = objReader.ReadLine
                                If text IsNot Nothing AndAlso text <> "区切：" Then fileText = fileText + vbCrLf
                            Loop
                            User.Add(fileText)
                        End If

                        ' 検索文字列
                        fileText = ""
                        ' Lines of a block are joined with CrLf, so find lines a and b give a +
                        ' CrLf + b. Reading also stops at the end of the file, so a missing final
                        ' 区切： still closes the block. For a 検索： file holding abc, 区切：, xyz, 区切：,
                        ' note, 区切：, the rule is an empty user pattern, find abc and replacement
                        ' xyz.
                        text = objReader.ReadLine
                        Do While text IsNot Nothing AndAlso text <> "区切："
                            fileText = fileText + text
                            text = objReader.ReadLine
                            If text IsNot Nothing AndAlso text <> "区切：" Then fileText = fileText + vbCrLf
                        Loop
                        Find.Add(fileText)

                        ' 置換文字列
                        fileText = ""
                        text = objReader.ReadLine
                        Do While text IsNot Nothing AndAlso text <> "区切："
                            fileText = fileText + text
                            text = objReader.ReadLine
                            If text IsNot Nothing AndAlso text <> "区切：" Then fileText = fileText + vbCrLf
                        Loop
                        Replace.Add(fileText)

                        ' コメント
                        text = objReader.ReadLine
                        Do While text IsNot Nothing AndAlso text <> "区切："
                            text = objReader.ReadLine
                        Loop

                    Loop Until objReader.Peek = -1
                End If

            Loop Until objReader.Peek = -1

        End Using
    End Sub

    ' Mtaファイルロード
    Private Sub ReadMta(ByVal filename As String)

        ' ファイル情報をクリア
        MtaInfo.Clear()

        Dim text As String

        ' MtaInfo was cleared first because Hashtable.Add throws when the key is already present.
        ' The same prefix appearing twice in one .mta file therefore raises an error. Lines with
        ' prefixes not listed are ignored.
        Using objReader As New System.IO.StreamReader(filename)

            'クエリー部を読み込む
            Do

                'データ読み込み
                text = objReader.ReadLine

                '取得データがあれば
                If text Is Nothing = False Then
                    ' Keys for lines absent from the file stay absent from MtaInfo, which is why
                    ' ExecMta and Execute test optional keys against Nothing before use.
                    Select Case Mid(text, 1, 3)
                        Case "情報："
                            MtaInfo.Add("info", Mid$(text, 4))
                        Case "登録："
                            MtaInfo.Add("titlefile", Mid$(text, 4))
                        Case "情字："
                            MtaInfo.Add("titlecode", Mid$(text, 4))
                        Case "雛型："
                            MtaInfo.Add("page", Mid$(text, 4))
                        Case "目１："
                            MtaInfo.Add("menu1", Mid$(text, 4))
                        Case "目２："
                            MtaInfo.Add("menu2", Mid$(text, 4))
                        Case "雛字："
                            MtaInfo.Add("tmpcode", Mid$(text, 4))
                        Case "出力："
                            MtaInfo.Add("outfolder", Mid$(text, 4))
                        Case "番号："
                            MtaInfo.Add("idstr", Mid$(text, 4))
                        Case "題名："
                            MtaInfo.Add("titlestr", Mid$(text, 4))
                        Case "次頁："
                            MtaInfo.Add("next", Mid$(text, 4))
                        Case "前頁："
                            MtaInfo.Add("previous", Mid$(text, 4))
                        Case "章番："
                            MtaInfo.Add("threadstr", Mid$(text, 4))
                        Case "章字："
                            MtaInfo.Add("threadstyle", Mid$(text, 4))

                    End Select

                End If
            Loop Until objReader.Peek() = -1

        End Using
    End Sub

    ''' <summary>
    ''' Opens the info file named in MtaInfo and merges it with the page lists in two passes. It
    ''' then rebuilds the combo box and shows the page whose id equals view, or the first page when
    ''' none does. Pass one drops pages whose id info no longer has, and refreshes position and
    ''' title for the rest; pageIndex advances only for kept pages.
    ''' </summary>
    Private Sub InfoNew(ByVal view As String)

        Dim InfoCount As Integer
        Dim pageIndex As Integer
        Dim count As Integer
        Dim ID As String
        Dim position As Integer

        If info.Open(CStr(MtaInfo("info"))) Then

            ' 読み込んだインデックスにおいて存在しないものを削除
            InfoCount = IndexId.Count
            ' pageIndex advances only when a page is kept, because RemoveAt shifts the next page
            ' into the same slot. All six parallel lists must be removed together.
            If InfoCount >= 0 Then
                pageIndex = 0
                While InfoCount > pageIndex
                    ' 現ファイル検索
                    count = info.IndexOfId(IndexId(pageIndex).ToString)

                    ' 存在しない場合クリア
                    If count = -1 Then
                        IndexId.RemoveAt(pageIndex)
                        IndexNum.RemoveAt(pageIndex)
                        IndexTitle.RemoveAt(pageIndex)
                        StrText.RemoveAt(pageIndex)
                        StrFind.RemoveAt(pageIndex)
                        StrReplace.RemoveAt(pageIndex)
                        InfoCount = IndexId.Count
                    Else
                        ' インデックス更新
                        IndexNum(pageIndex) = count
                        IndexTitle(pageIndex) = info.Title(CInt(IndexNum(pageIndex))) + "：" + info.Url(CInt(IndexNum(pageIndex)))
                        pageIndex = pageIndex + 1
                    End If
                End While
            End If

            ' Pass two walks info in order, with count as a cursor into the lists, which this
            ' merge expects to follow info order. Example: lists B, D and info A, B, C, D with A
            ' and C edited. A is inserted at 0, B matches, C is inserted before D, and D matches,
            ' giving A, B, C, D. Edited entries get '*' before the title. Unedited entries absent
            ' from the lists are skipped, and edited ones past the list end are appended.
            InfoCount = info.Count
            count = 0

            If InfoCount > 0 Then

                For position = 0 To (InfoCount - 1)

                    If IndexId.Count > count Then

                        ' 更新情報読み込み
                        ID = info.Id(position)

                        ' インデックス更新が必要な場合更新
                        If info.IsEdited(position) = True Then
                            If ID = IndexId(count) Then ' そのままインデックス更新
                                IndexTitle(count) = "*" + info.Title(position) + "：" + info.Url(position)
                            Else ' 間に新といアイテム挿入
                                IndexNum.Insert(count, position)
                                IndexId.Insert(count, info.Id(position))
                                IndexTitle.Insert(count, "*" + info.Title(position) + "：" + info.Url(position))
                                StrText.Insert(count, "")
                                StrFind.Insert(count, "")
                                StrReplace.Insert(count, "")
                            End If
                            count = count + 1
                        Else
                            ' 目的のIDが来た場合
                            If ID = IndexId(count) Then
                                count = count + 1
                            End If
                        End If
                    Else

                        If info.IsEdited(position) = True Then

                            ' 新といアイテムは後ろにA追加
                            IndexNum.Add(position)
                            IndexId.Add(info.Id(position))
                            IndexTitle.Add("*" + info.Title(position) + "：" + info.Url(position))
                            StrText.Add("")
                            StrFind.Add("")
                            StrReplace.Add("")
                            count = count + 1

                        End If

                    End If

                Next

                ' ページ数
                PageMax = IndexNum.Count

                ' 現在ページを先頭にてに設定
                PageNow = 1

                ' With no pages after the merge, the combo box and the page boxes keep their
                ' previous contents.
                If PageMax > 0 Then

                    ' コンボボックス更新
                    ComboBoxPageTitle.Items.Clear()

                    Dim strTitle As String
                    For Each strTitle In IndexTitle

                        ComboBoxPageTitle.Items.Add(strTitle)

                    Next

                    ' 元インデックス検索
                    position = IndexId.IndexOf(view)

                    ' page 先頭
                    If position < 0 Then

                        position = 0

                    End If

                    ' 現在ページ設定
                    PageNow = position + 1

                    ' 選択
                    TextBoxMainText.Text = CStr(StrText(position))
                    TextBoxPageFind.Text = CStr(StrFind(position))
                    TextBoxPageReplace.Text = CStr(StrReplace(position))
                    ' The boxes were loaded from the target page before SelectedIndex is set,
                    ' because the PageDisp that follows first stores the boxes into the lists at
                    ' PageNow - 1, which is already this page. The boxes therefore write back the
                    ' same text instead of another page's text.
                    ComboBoxPageTitle.SelectedIndex = position

                    ' 現在ページ表示
                    PageDisp(PageNow)

                End If

            End If
        Else
            MessageBox.Show("情報ファイルの読み込み出来ませんでした。mtaファイルを確認して下さい", title, MessageBoxButtons.OK)
        End If

        ' ボタンセット
        CheckPage()

    End Sub

    ' Edit Undo
    Private Sub EditUndo()

        FocusText.Undo()

    End Sub

    ' Edit Cut
    Private Sub EditCut()

        ' Cut and Copy do nothing without a selection, so the clipboard keeps its contents.
        If FocusText.SelectedText <> "" Then FocusText.Cut()

    End Sub

    ' Edit Copy
    Private Sub EditCopy()

        If FocusText.SelectedText <> "" Then FocusText.Copy()

    End Sub

    ' Edit Paste
    Private Sub EditPaste()

        If Clipboard.ContainsData(DataFormats.Text) Then
            FocusText.Paste()
        End If

    End Sub

    ' Edit SelectAll
    Private Sub EditSelectAll()

        FocusText.SelectAll()

    End Sub


    ' 半角不等号置換メソッド
    Private Sub ReplaceHutougou()

        ' Converts < and > in the selection only. For example, "a<b>c" with "<b>" selected becomes
        ' "a&lt;b&gt;c".
        If TextBoxMainText.Enabled = False Then

            Exit Sub

        End If

        Dim Before As String
        Dim Temp As String
        Dim After As String
        Dim Position As Integer

        ' 選択されたテキストの前
        Temp = TextBoxMainText.Text
        Position = TextBoxMainText.SelectionStart
        ' A SelectionStart at the end of the text, or an empty selection, leaves the text
        ' unchanged. Mid is 1-based, so Mid(Temp, Position + 1) is the text from the selection
        ' start onward and Mid(Temp, 1, Position) is the text before it.
        If Position >= TextBoxMainText.Text.Length Then
            Exit Sub
        End If
        After = Mid(Temp, Position + 1)
        Before = Mid(Temp, 1, Position)
        Position = TextBoxMainText.SelectionLength
        If Position = 0 Then
            Exit Sub
        End If
        ' 選択されたテキストの後
        Temp = After
        After = Mid(Temp, Position + 1)

        ' 選択されたテキスト
        Temp = Mid(Temp, 1, Position)
        Temp = Temp.Replace(">", "&gt;")
        Temp = Temp.Replace("<", "&lt;")

        ' 文字列置き換え
        Position = Before.Length + Temp.Length
        TextBoxMainText.Text = Before + Temp + After
        TextBoxMainText.Select(Position, 0) ' カーソル移動
        TextBoxMainText.ScrollToCaret() ' スクロール

    End Sub

    '検索
    Private Sub EditFind()

        'ダイアログ作成
        Dim dlg As New FindDialog
        ' The Find menu item and tool button are disabled once the modeless dialog opens, so it
        ' cannot be opened again from them until they are enabled. A current selection in the body
        ' becomes the search text.
        dlg.Owner = Me

        'フォーム上で選択しているテキストがあれば表示する
        If TextBoxMainText.SelectionLength > 0 Then
            StrFindText = TextBoxMainText.SelectedText
        End If
        dlg.StrFindText = StrFindText

        'モードレスで表示
        dlg.Show()

        'フォーム上で[検索]メニューと[検索]ボタンは常に無効
        menuEditFind.Enabled = False
        tbEditFind.Enabled = False

    End Sub


    '前方検索が必要なとき、FindDialogから呼ばれる
    Friend Sub EditFindNext()

        Dim startPos As Integer

        ' When the selection is itself a match, the search starts one character later so the same
        ' match is not found again. In abab with the first ab selected, startPos 1 makes IndexOf
        ' return 2. The comparison is case-sensitive.
        startPos = TextBoxMainText.SelectionStart
        '選択されている文字がもし検索文字列ならば、１つ後ろから検索する
        If TextBoxMainText.SelectedText = StrFindText Then
            startPos += 1
        End If

        'テキストから検索する
        Dim foundPos As Integer
        foundPos = TextBoxMainText.Text.IndexOf(StrFindText, startPos)
        If foundPos >= 0 Then
            '見つかれば選択する
            TextBoxMainText.Select(foundPos, StrFindText.Length)
            TextBoxMainText.ScrollToCaret()
        Else
            'なければメッセージを表示
            MessageBox.Show("'" & StrFindText & "' が見つかりません", "前方検索")
        End If

    End Sub

    '後方検索が必要なとき、FindDialogから呼ばれる
    Friend Sub EditFindPrev()

        Dim startPos As Integer

        ' A selected match moves the start one character back so LastIndexOf finds an earlier
        ' match. In abab with the second ab selected at 2, startPos 1 gives 0. A match selected at
        ' 0 has nothing before it, so the message is shown at once.
        startPos = TextBoxMainText.SelectionStart
        '選択されている文字が検索文字列ならば、１つ前から検索する
        If TextBoxMainText.SelectedText = StrFindText Then
            startPos -= 1
            '最初ならば、もうない
            If startPos < 0 Then
                MessageBox.Show("'" & StrFindText & "が見つかりません", "後方検索")
                Exit Sub
            End If
        End If

        'テキストから検索する
        Dim foundPos As Integer
        foundPos = TextBoxMainText.Text.LastIndexOf(StrFindText, startPos)
        If foundPos >= 0 Then
            '見つかれば選択する
            TextBoxMainText.Select(foundPos, StrFindText.Length)
            TextBoxMainText.ScrollToCaret()
        Else
            'なければメッセージを表示
            MessageBox.Show("'" & StrFindText & "' が見つかりません", "後方検索")
        End If

    End Sub


    '置換
    Private Sub EditReplace()

        '検索文字列、置換文字列をReplaceDialogに渡して表示する
        Dim dlg As New ReplaceDialog
        dlg.Owner = Me

        'フォーム上で選択しているテキストがあれば表示する
        If TextBoxMainText.SelectionLength > 0 Then
            StrFindText = TextBoxMainText.SelectedText
        End If
        dlg.StrFindText = StrFindText
        dlg.StrReplaceText = StrReplaceText
        dlg.StrReplaceFront = StrReplaceFront
        dlg.StrReplaceBack = StrReplaceBack

        'モードレスで表示
        dlg.Show()

        'フォーム上で[置換]メニューと[置換]ボタンは常に無効
        menuEditReplace.Enabled = False
        tbEditReplace.Enabled = False

    End Sub


    '置換が必要なとき、ReplaceDialogから呼ばれる
    Friend Sub EditReplaceNext()

        Dim startPos As Integer

        ' Replaces a selected match, then searches backward for the next one and selects it, so
        ' repeated calls work from the end toward the start. In a-a-a with the last a selected at
        ' 4 and replacement b, the text becomes a-a-b, startPos becomes 3, and the a at 2 is
        ' selected.
        startPos = TextBoxMainText.SelectionStart
        '選択されている文字が検索文字列ならば、置き換え、１つ前から検索する
        If TextBoxMainText.SelectedText = StrFindText Then
            TextBoxMainText.SelectedText = StrReplaceText
            startPos -= 1
            '最初ならば、もうない
            If startPos < 0 Then
                MessageBox.Show("'" & StrFindText & "が見つかりません", "後方検索")
                Exit Sub
            End If
        End If

        'テキストから検索する
        Dim foundPos As Integer
        foundPos = TextBoxMainText.Text.LastIndexOf(StrFindText, startPos)
        If foundPos >= 0 Then
            '見つかれば選択する
            TextBoxMainText.Select(foundPos, StrFindText.Length)
            TextBoxMainText.ScrollToCaret()
        Else
            'なければメッセージを表示
            MessageBox.Show("'" & StrFindText & "' が見つかりません", "置換")
        End If

    End Sub


    Friend Sub EditReplaceAll()

        '表示されているテキストをすべてチェックし、すべてを置き換える
        TextBoxMainText.Text = TextBoxMainText.Text.Replace(StrFindText, StrReplaceText)
        'カーソルを一番後ろに移動し、表示する
        TextBoxMainText.Select(TextBoxMainText.Text.Length, 0)
        TextBoxMainText.ScrollToCaret()

    End Sub

    Private Sub MakeReplace()

        ' Fills the page find box with the selected body text, and the page replacement with that
        ' text wrapped in StrReplaceFront and StrReplaceBack. For example, foo with front <b> and
        ' back </b> gives <b>foo</b>. Execute and PreviewPage apply that pair as a plain
        ' replacement in this page's body.
        If TextBoxMainText.SelectedText.Length > 0 Then

            TextBoxPageFind.Text = TextBoxMainText.SelectedText
            TextBoxPageReplace.Text = StrReplaceFront + TextBoxPageFind.Text + StrReplaceBack

        End If

    End Sub


    ' 新規プロジェクト作成
    Private Sub NewProject()

        ' currentFileName must be set before ClearAll, which writes its file name into the
        ' caption.
        currentFileName = newFileName

        ClearAll()

    End Sub

    ' 基本情報クリア
    Private Sub ClearAll()

        ' 画面クリア
        TextBoxMta.Clear()
        TextBoxMenu1.Clear()
        TextBoxMenu2.Clear()
        TextBoxSub.Clear()
        TextBoxMain.Clear()
        TextBoxMainFind.Clear()
        TextBoxMovePage.Clear()
        ClearPage()
        ' CheckPage at the end sees empty lists, so it disables the page controls without indexing
        ' by PageNow - 1 and shows 0/0.
        PageNow = 0
        PageMax = PageNow

        ' mta 情報Hashtable
        MtaInfo.Clear()

        ' 関数用基本情報ArrayList
        Menu1User.Clear()
        Menu1Find.Clear()
        Menu1Replace.Clear()

        Menu2User.Clear()
        Menu2Find.Clear()
        Menu2Replace.Clear()

        OutlineUser.Clear()
        OutlineFind.Clear()
        OutlineReplace.Clear()

        MainUser.Clear()
        MainFind.Clear()
        MainReplace.Clear()

        IndexNum.Clear()
        IndexId.Clear()
        IndexTitle.Clear()
        StrText.Clear()
        StrFind.Clear()
        StrReplace.Clear()
        ' Clearing the boxes above fired TextDirty, so textIsDirty is reset below only after all
        ' clearing, and the caption is rewritten without the mark.
        ComboBoxPageTitle.Items.Clear()

        ' フォーカス初期化
        FocusText = TextBoxMta

        ' 画面タイトル反映
        Me.Text = title + "：" + My.Computer.FileSystem.GetFileInfo(currentFileName).Name

        ' テキスト編集中フラグ
        textIsDirty = False

        ' ボタンセット
        CheckPage()


    End Sub


    ' ページクリア
    Private Sub ClearPage()
        TextBoxMainText.Clear()
        TextBoxPageFind.Clear()
        TextBoxPageReplace.Clear()
    End Sub

    ' 編集があった場合
    Private Sub TextDirty()
        ' The caption gets DirtyStr only on the first edit after a save, load or clear, so
        ' repeated edits add no more marks.
        If Not textIsDirty Then
            textIsDirty = True
            Me.Text = Me.Text + DirtyStr
        End If
        textIsDirty = True

        CheckPage()

    End Sub

    ' ボタンチェック
    Private Sub CheckPage()

        ' Starts with everything enabled and then disables. With no pages, execution, moves and
        ' the body box are disabled. Previous is off when the shown page is info entry 0, and Next
        ' when it is the last entry, so with ten entries Next is off at IndexNum 9. Execute also
        ' needs an .mta path, and Preview follows Execute.
        ButtonExecute.Enabled = True
        ButtonMovePage.Enabled = True
        ButtonMovePrevious.Enabled = True
        ButtonMoveNext.Enabled = True
        TextBoxMainText.Enabled = True


        If TextBoxMovePage.Text = "" Then

            ButtonMovePage.Enabled = False

        End If

        If IndexNum.Count <= 0 Then

            ButtonExecute.Enabled = False
            ButtonMovePage.Enabled = False
            ButtonMovePrevious.Enabled = False
            ButtonMoveNext.Enabled = False
            TextBoxMainText.Enabled = False

        Else

            If IndexNum(PageNow - 1) = 0 Then

                ButtonMovePrevious.Enabled = False

            End If

            If IndexNum(PageNow - 1) >= info.Count - 1 Then

                ButtonMoveNext.Enabled = False

            End If

        End If

        If TextBoxMta.Text = "" Then

            ButtonExecute.Enabled = False

        End If

        ButtonPreview.Enabled = ButtonExecute.Enabled

        LabelPage.Text = CStr(PageNow) + "/" + CStr(PageMax)

    End Sub

    ' プレビュー
    Private Sub PreviewPage()
        ' Builds the shown page the same way Execute builds one output page, and leaves the result
        ' in the public TestString before showing the Preview dialog. Nothing is written to disk.
        Dim ThisUrl As String
        Dim ResultText As String

        ' mtr読み込み
        ReadMtrAll()

        ' path読み込み
        TestString = ""
        ThisUrl = MtaInfo("outfolder").ToString
        ' A trailing backslash is added when missing, so out becomes out\ before the page's
        ' info.Url is appended.
        If Mid$(ThisUrl, ThisUrl.Length, 1) <> "\" Then
            ThisUrl = ThisUrl + "\"
        End If

        ThisUrl = ThisUrl + info.Url(CInt(IndexNum(PageNow - 1)))

        ' ソースロード
        If My.Computer.FileSystem.FileExists(ThisUrl) Then
            ' An existing output file is used as it is, without ExecMta, as Execute does.
            ' Otherwise the template named by the 雛型 line is read in the 雛字 code page and filled
            ' by ExecMta. With neither file, the preview starts from an empty string.
            Using sr As New System.IO.StreamReader( _
                              ThisUrl, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                TestString = sr.ReadToEnd() ' 一度に全て読み込む
            End Using
        ElseIf My.Computer.FileSystem.FileExists(MtaInfo("page").ToString) Then
            Using sr As New System.IO.StreamReader( _
                          MtaInfo("page").ToString, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                ' 一度に全て読み込む
                TestString = sr.ReadToEnd
            End Using
            TestString = ExecMta(TestString, CInt(IndexNum(PageNow - 1)))
        Else
            TestString = ""
        End If
        ' Outline set
        TestString = ExecMtr(TestString, OutlineUser, OutlineFind, OutlineReplace, CInt(IndexNum(PageNow - 1)))

        ' Main set
        ResultText = TextBoxMainText.Text
        ' Body rules run before the page's own find and replace, and the body then replaces every
        ' occurrence of the marker from TextBoxMainFind. An empty marker leaves the body out of
        ' the preview.
        ResultText = ExecMtr(ResultText, MainUser, MainFind, MainReplace, CInt(IndexNum(PageNow - 1)))
        If TextBoxPageFind.Text <> "" Then

            ResultText = ResultText.Replace(TextBoxPageFind.Text, TextBoxPageReplace.Text)

        End If

        ' ResultTextをテストページに挿入
        If TextBoxMainFind.Text <> "" Then
            TestString = TestString.Replace(TextBoxMainFind.Text, ResultText)
        End If

        ' プレビュー表示
        Preview.ShowDialog()

    End Sub

    ' Mtmを実行
    Private Sub Execute()

        ' 変数定義
        Dim cnt As Integer
        ' Generates every edited entry of info. After flushing the shown page and re-merging with
        ' InfoNew, it reads the rules and the template once. It then visits entries in info order
        ' and writes each page into the folder made of the output folder and the entry's
        ' info.Thread value. Menu texts are held per folder and written whenever the folder
        ' changes and once after the loop, so each run of adjacent entries in one folder shares
        ' one menu text.
        Dim infoIndex As Integer
        Dim pos As Integer

        Dim Menu1Name As String
        Dim Menu2Name As String
        Dim Menu1Path As String = ""
        Dim Menu2Path As String = ""
        Dim Menu1Text As String = ""
        Dim Menu2Text As String = ""
        Dim outlineText As String
        Dim mainText As String
        Dim old As String
        Dim thread As String
        Dim outname As String
        Dim bodyText As String

        PageDisp(PageNow)
        Dim idstr As String = TextBoxMainFind.Text

        ' 基本名前
        If MtaInfo("menu1") <> Nothing Then
            ' Only the file name of each menu template is kept; every output folder gets its own
            ' menu file under that name.
            Menu1Name = System.IO.Path.GetFileName(MtaInfo("menu1").ToString)
        Else

            Menu1Name = ""

        End If

        If MtaInfo("menu2") <> Nothing Then
            Menu2Name = System.IO.Path.GetFileName(MtaInfo("menu2").ToString)
        Else

            Menu2Name = ""

        End If

        ' 現在のページを最新に更新
        InfoNew(CStr(IndexId(PageNow - 1)))

        ' mtr読み込み
        ReadMtrAll()

        ' 基本テキストロード
        Using sr As New System.IO.StreamReader( _
                          MtaInfo("page").ToString, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
            ' The template is read once and reused for every entry whose output file does not
            ' exist yet.
            mainText = sr.ReadToEnd() ' 一度に全て読み込む
        End Using

        ' 出力先
        outname = MtaInfo("outfolder").ToString
        If Mid$(outname, outname.Length, 1) <> "\" Then
            outname = outname + "\"
        End If

        ' cnt is the last info index; an empty info skips all output, including the title file.
        cnt = info.Count - 1

        If cnt >= 0 Then
            old = ""
            For infoIndex = 0 To cnt

                ' 更新不要なら次へ
                If info.IsEdited(infoIndex) = False Then
                    ' Unedited entries are neither written nor passed through the menu rules.
                    Continue For
                End If

                ' thread設定
                thread = outname + info.Thread(infoIndex)

                ' フォルダ変更処理
                If thread <> old Then
                    ' 前フォルダ処理

                    ' メニュー１処理
                    If Menu1Text <> "" Then
                        ' On a folder change, the menu texts of the previous folder are written
                        ' first. Menu2 goes to old + \ + its name, which is the same path as that
                        ' folder's Menu2Path.
                        Using sw1 As New System.IO.StreamWriter(Menu1Path, False, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                            sw1.Write(Menu1Text)
                        End Using

                        Menu1Text = ""

                    End If
                    ' メニュー２処理
                    If Menu2Text <> "" Then
                        Using sw1 As New System.IO.StreamWriter(old + "\" + Menu2Name, False, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                            sw1.Write(Menu2Text)
                        End Using

                        Menu2Text = ""

                    End If

                    ' 新フォルダ保存
                    If My.Computer.FileSystem.DirectoryExists(thread) = False Then
                        ' The folder is created on its first use.
                        My.Computer.FileSystem.CreateDirectory(thread)
                    End If

                    ' メニュー１取得
                    If Menu1Name <> "" Then
                        Menu1Path = thread + "\" + Menu1Name
                        ' A menu file already in the folder is continued as it is. Otherwise the
                        ' menu template is read and filled by ExecMta for the first entry of the
                        ' folder.
                        If My.Computer.FileSystem.FileExists(Menu1Path) Then
                            Using sr As New System.IO.StreamReader(Menu1Path, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                                Menu1Text = sr.ReadToEnd()
                            End Using
                        Else
                            Using sr As New System.IO.StreamReader( _
                                              MtaInfo("menu1").ToString, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                                Menu1Text = sr.ReadToEnd()
                            End Using
                            Menu1Text = ExecMta(Menu1Text, infoIndex)
                        End If
                    End If

                    ' メニュー２取得
                    If Menu2Name <> "" Then
                        Menu2Path = thread + "\" + Menu2Name
                        If My.Computer.FileSystem.FileExists(Menu2Path) Then
                            Using sr2 As New System.IO.StreamReader(Menu2Path, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                                Menu2Text = sr2.ReadToEnd()
                            End Using
                        Else
                            Using sr As New System.IO.StreamReader( _
                                              MtaInfo("menu2").ToString, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                                Menu2Text = sr.ReadToEnd()
                            End Using
                            Menu2Text = ExecMta(Menu2Text, infoIndex)
                        End If

                    End If

                End If

                ' 基本テキスト
                If My.Computer.FileSystem.FileExists(thread + "\" + info.Num(infoIndex)) Then
                    ' An existing page file is rebuilt from its own text, so template markers and
                    ' menu rules are not applied again. Only a new page gets the template,
                    ' ExecMta, and one pass of each menu's rules for this entry.
                    Using sr As New System.IO.StreamReader(thread + "\" + info.Num(infoIndex), System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                        outlineText = sr.ReadToEnd()
                    End Using
                Else
                    outlineText = mainText
                    outlineText = ExecMta(outlineText, infoIndex)

                    If Menu1Name <> "" Then
                        Menu1Text = ExecMtr(Menu1Text, Menu1User, Menu1Find, Menu1Replace, infoIndex)
                    End If
                    If Menu2Name <> "" Then
                        Menu2Text = ExecMtr(Menu2Text, Menu2User, Menu2Find, Menu2Replace, infoIndex)
                    End If

                End If

                ' 拡張変換
                outlineText = ExecMtr(outlineText, OutlineUser, OutlineFind, OutlineReplace, infoIndex)

                ' 本文変換
                pos = IndexId.IndexOf(info.Id(infoIndex))
                ' The body comes from the page whose id matches this entry. The order is body
                ' rules, then the page find and replace, then insertion at every occurrence of the
                ' marker. Without a matching page, or with an empty body or marker, the marker
                ' stays in the page.
                If pos >= 0 Then
                    bodyText = StrText(pos).ToString
                    If bodyText <> "" Then
                        bodyText = ExecMtr(bodyText, MainUser, MainFind, MainReplace, infoIndex)
                    End If

                    If StrFind(pos).ToString <> "" Then
                        bodyText = bodyText.Replace(StrFind(pos).ToString, StrReplace(pos).ToString)
                    End If

                    If idstr <> "" And bodyText <> "" Then
                        outlineText = outlineText.Replace(idstr, bodyText)
                    End If

                End If

                ' ファイル出力
                Using sw As New System.IO.StreamWriter(thread + "\" + info.Num(infoIndex), False, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                    sw.Write(outlineText)
                End Using

                ' old remembers the folder of the last written entry, which both the folder-change
                ' test and the Menu2 path use.
                old = thread

            Next

            ' メニュー１処理
            If Menu1Text <> "" Then
                ' The last folder's menus are written after the loop, because no folder change
                ' follows them.
                Using sw1 As New System.IO.StreamWriter(Menu1Path, False, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                    sw1.Write(Menu1Text)
                End Using
            End If

            ' メニュー２処理
            If Menu2Text <> "" Then
                Using sw1 As New System.IO.StreamWriter(old + "\" + Menu2Name, False, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("tmpcode")))))
                    sw1.Write(Menu2Text)
                End Using

            End If

            ' 登録ファイル処理
            If MtaInfo("titlefile") <> Nothing Then
                ' The 登録 file gets one quoted, comma-separated line per edited entry, written in
                ' the code page named by 情字. The fields are id, title and url, for example
                ' "p1","Intro","p1.html".
                Using sw As New System.IO.StreamWriter(MtaInfo("titlefile").ToString, False, System.Text.Encoding.GetEncoding(CInt(CharCode(MtaInfo("titlecode")))))
                    For infoIndex = 0 To cnt

                        If info.IsEdited(infoIndex) = True Then
                            bodyText = """" + info.Id(infoIndex) + """,""" + info.Title(infoIndex) + """,""" + info.Url(infoIndex) + """"
                            sw.WriteLine(bodyText)
                        End If

                    Next
                End Using
            End If

        End If

    End Sub

    ''' <summary>
    ''' Replaces the marker strings named in the .mta with values of entry InfoIndex, and markers
    ''' whose key is absent stay in the text. The next and previous markers get info.Num of the
    ''' neighbour when it shares the entry's thread, otherwise ../ plus the neighbour's Url. A
    ''' result that is empty or a bare ../ leaves the marker unreplaced.
    ''' </summary>
    Private Function ExecMta(ByVal TargetText As String, ByVal InfoIndex As Integer) As String

        Dim replacestr As String

        replacestr = ""

        ' 基本テキストコピー
        ExecMta = TargetText

        ' ID
        If MtaInfo("idstr") <> Nothing Then
            ExecMta = ExecMta.Replace(CStr(MtaInfo("idstr")), info.Id(InfoIndex))
        End If


        ' Title
        If MtaInfo("titlestr") <> Nothing Then
            ExecMta = ExecMta.Replace(CStr(MtaInfo("titlestr")), info.Title(InfoIndex))
        End If

        ' next
        If MtaInfo("next") <> Nothing Then
            If info.Thread(InfoIndex) = info.Thread(InfoIndex + 1) Then
                replacestr = info.Num(InfoIndex + 1)
            Else
                replacestr = "../" + info.Url(InfoIndex + 1)
            End If
            If replacestr <> "" And replacestr <> "../" Then
                ExecMta = ExecMta.Replace(CStr(MtaInfo("next")), replacestr)
            End If
        End If

        ' previous
        If MtaInfo("previous") <> Nothing Then
            If info.Thread(InfoIndex) = info.Thread(InfoIndex - 1) Then
                replacestr = info.Num(InfoIndex - 1)
            Else
                replacestr = "../" + info.Url(InfoIndex - 1)
            End If
            If replacestr <> "" And replacestr <> "../" Then
                ExecMta = ExecMta.Replace(CStr(MtaInfo("previous")), replacestr)
            End If
        End If

        ' thread
        If MtaInfo("threadstr") <> Nothing Then
            ' The thread marker gets the entry's thread converted by Mtm.KanjiConverter.suremoji
            ' in the 章字 style, so a .mta with 章番 needs a 章字 line too.
            replacestr = Mtm.KanjiConverter.suremoji(info.Thread(InfoIndex), MtaInfo("threadstyle").ToString)

            ExecMta = ExecMta.Replace(CStr(MtaInfo("threadstr")), replacestr)
        End If

    End Function


    ''' <summary>
    ''' Applies the rules of one set in order, each to the output of the one before. For every rule,
    ''' # tokens are replaced with values of entry InfoIndex. They are escaped with Regex.Escape in
    ''' the user and find patterns so they match literally, and inserted unescaped in the
    ''' replacement.
    ''' </summary>
    Private Function ExecMtr(ByVal TargetText As String, _
                            ByVal User As ArrayList, _
                            ByVal Find As ArrayList, _
                            ByVal Replace As ArrayList, _
                            ByVal InfoIndex As Integer) As String

        Dim Replacestr As String
        Dim ruleIndex As Integer
        Dim NewText As String
        Dim Userstr As String
        Dim FileStr As String

        '-------------------------------------------------------
        'user : user defined variable
        '    find
        'replace
        ruleIndex = 0

        ' 置換情報コピー
        NewText = TargetText

        For Each findstr As String In Find

            Userstr = User(ruleIndex).ToString
            Replacestr = Replace(ruleIndex).ToString

            ' UserID設定
            Userstr = Userstr.Replace("#idnum", _
                        Regex.Escape(info.Id(InfoIndex)))
            findstr = findstr.Replace("#idnum", _
                        Regex.Escape(info.Id(InfoIndex)))
            Replacestr = Replacestr.Replace("#idnum", _
                        info.Id(InfoIndex))

            ' タイトル設定
            Userstr = Userstr.Replace("#title", _
                        Regex.Escape(info.Title(InfoIndex)))
            findstr = findstr.Replace("#title", _
                        Regex.Escape(info.Title(InfoIndex)))
            Replacestr = Replacestr.Replace("#title", _
                            info.Title(InfoIndex))

            ' 現在フォルダ設定
            Userstr = Userstr.Replace("#thread", _
                        Regex.Escape(Mtm.KanjiConverter.suremoji(info.Thread(InfoIndex), MtaInfo("threadstyle").ToString)))
            findstr = findstr.Replace("#thread", _
                        Regex.Escape(Mtm.KanjiConverter.suremoji(info.Thread(InfoIndex), MtaInfo("threadstyle").ToString)))
            Replacestr = Replacestr.Replace("#thread", _
                         Mtm.KanjiConverter.suremoji(info.Thread(InfoIndex), MtaInfo("threadstyle").ToString))

            ' 現在ページ設定
            Userstr = Userstr.Replace("#urlnow", _
                        Regex.Escape(info.Url(InfoIndex)))
            findstr = findstr.Replace("#urlnow", _
                        Regex.Escape(info.Url(InfoIndex)))
            Replacestr = Replacestr.Replace("#urlnow", _
                                              info.Url(InfoIndex))

            ' 次ページ設定
            Userstr = Userstr.Replace("#urlnext", _
                        Regex.Escape(info.Url(InfoIndex + 1)))
            findstr = findstr.Replace("#urlnext", _
                        Regex.Escape(info.Url(InfoIndex + 1)))
            Replacestr = Replacestr.Replace("#urlnext", _
                                              info.Url(InfoIndex + 1))

            ' 前ページ設定
            Userstr = Userstr.Replace("#urlbefore", _
                        Regex.Escape(info.Url(InfoIndex - 1)))
            findstr = findstr.Replace("#urlbefore", _
                        Regex.Escape(info.Url(InfoIndex - 1)))
            Replacestr = Replacestr.Replace("#urlbefore", _
                                              info.Url(InfoIndex - 1))

            ' 現在ファイル設定
            Userstr = Userstr.Replace("#filenow", _
                        Regex.Escape(info.Num(InfoIndex)))
            findstr = findstr.Replace("#filenow", _
                        Regex.Escape(info.Num(InfoIndex)))
            Replacestr = Replacestr.Replace("#filenow", _
                                              info.Num(InfoIndex))

            ' #filenext and #filebefore name the neighbour's file directly within the same thread,
            ' or ../ plus its Url across threads; a bare ../ becomes empty.
            If info.Thread(InfoIndex) <> info.Thread(InfoIndex + 1) Then
                FileStr = "../" + info.Url(InfoIndex + 1)
            Else
                FileStr = info.Num(InfoIndex + 1)
            End If

            If FileStr = "../" Then FileStr = ""

            ' 次ファイル設定
            Userstr = Userstr.Replace("#filenext", _
                        Regex.Escape(FileStr))
            findstr = findstr.Replace("#filenext", _
                        Regex.Escape(FileStr))
            Replacestr = Replacestr.Replace("#filenext", _
                                              FileStr)

            If info.Thread(InfoIndex) <> info.Thread(InfoIndex - 1) Then
                FileStr = "../" + info.Url(InfoIndex - 1)
            Else
                FileStr = info.Num(InfoIndex - 1)
            End If

            If FileStr = "../" Then FileStr = ""

            ' 前ファイル設定
            Userstr = Userstr.Replace("#filebefore", _
                        Regex.Escape(FileStr))
            findstr = findstr.Replace("#filebefore", _
                        Regex.Escape(FileStr))
            Replacestr = Replacestr.Replace("#filebefore", _
                                              FileStr)

            ' 現在両端部0番号設定
            Userstr = Userstr.Replace("#numberz", _
                        Regex.Escape(FileTonumZ(info.Num(InfoIndex))))
            ' #numberz is replaced before #number in all three strings, because #number is a
            ' prefix of #numberz and would otherwise consume it.
            findstr = findstr.Replace("#numberz", _
                        Regex.Escape(FileTonumZ(info.Num(InfoIndex))))
            Replacestr = Replacestr.Replace("#numberz", _
                                              FileTonumZ(info.Num(InfoIndex)))

            ' 現在番号設定
            Userstr = Userstr.Replace("#number", _
                        Regex.Escape(FileTonum(info.Num(InfoIndex))))
            findstr = findstr.Replace("#number", _
                        Regex.Escape(FileTonum(info.Num(InfoIndex))))
            Replacestr = Replacestr.Replace("#number", _
                                              FileTonum(info.Num(InfoIndex)))

            Try

                Dim r As System.Text.RegularExpressions.Regex
                Dim m As System.Text.RegularExpressions.Match

                If Userstr <> "" Then

                    ' The user pattern's first match in the current text replaces #user: escaped
                    ' in the find pattern and literal in the replacement. When nothing matches,
                    ' #user becomes an empty string.
                    r = New System.Text.RegularExpressions.Regex(Userstr)

                    m = r.Match(NewText)

                    ' 検索用ユーザー定義事項設定
                    findstr = findstr.Replace("#user", _
                               Regex.Escape(m.ToString))

                    ' 置換用ユーザー定義事項設定
                    Replacestr = Replacestr.Replace("#user", _
                                        m.ToString)
                End If

                ' An empty find pattern skips the rule. The replacement still uses regex
                ' substitution syntax, so $1 inserts group 1 and a literal $ must be written $$.
                If findstr <> "" Then

                    ' 置換実行
                    NewText = System.Text.RegularExpressions.Regex.Replace( _
                        NewText, findstr, Replacestr)

                End If

            Catch ex As Exception
                ' A pattern that fails to parse, or any other exception, skips only this rule and
                ' keeps the text as it was before it.
                NewText = NewText
            End Try

            ruleIndex = ruleIndex + 1

        Next

        Return NewText

    End Function

    ' ファイル名→番号
    Private Function FileTonum(ByVal filename As String) As String

        ' Val reads the digits as a number, dropping leading zeros: p012.html gives 012 and then
        ' 12. The prefixed 0 makes a name without digits give 0.
        FileTonum = Trim(Val("0" + FileTonumZ(filename)).ToString)

    End Function

    ' ファイル名→番号両端部0置換
    Private Function FileTonumZ(ByVal filename As String) As String

        ' Removes every run of non-digits and keeps all digits in order, so ch2_p012.html gives
        ' 2012.
        Return Regex.Replace(filename, "[^\d]+", "")

    End Function

End Class
