''' <summary>
''' Edits, saves and reloads a project of settings for building HTML pages, and runs the build. The
''' settings live in the text boxes, two encoding combo boxes and six radio buttons. openFile and
''' fileSaveEn move them to and from a line-based project file whose lines start with a
''' three-character tag. Every change to a setting goes through textDirty, which marks the project
''' unsaved and lets checkWrite decide whether Button4 is enabled. Button4_Click reads an entry list
''' through Mtm.InfoFile, fills one HTML template per edited entry by plain text replacement of
''' marker strings, writes each page into a folder per thread, and can list the edited entries in a
''' CSV file. currentFileName and textIsDirty are shared by the new, open, save and close paths, and
''' newFileName marks a project that has never been saved.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Labels shown in both combo boxes. The "end" entry is a sentinel that stops every loop over
    ''' this array, so it must stay last and is never offered. A label's index is also its index
    ''' into codeNum, so the two arrays must stay in the same order.
    ''' </summary>
    Dim codeItem() As String = {"shift-jis", "euc-jp", "jis (iso-2022-jp)", "utf-8", "end"}
    ''' <summary>
    ''' Code page numbers passed to Encoding.GetEncoding, picked by a combo box's SelectedIndex.
    ''' There is one entry fewer than codeItem because the sentinel has no code page.
    ''' </summary>
    Dim codeNum() As Integer = {932, 51932, 50220, 65001}

    ''' <summary>
    ''' Filters for the shared open and save dialogs. Each handler assigns its own filter before
    ''' showing a dialog, because the same dialogs serve project files, info files, templates and
    ''' the CSV output.
    ''' </summary>
    Dim projectFileFilter As String = "MtmAdd .mta|*.mta"
    Dim outtextFileFilter As String = "テキストファイル .txt|*.txt|CSVファイル .csv|*.csv|すべてのファイル *.*|*.*"
    Dim titleFileFilter As String = "Accessデータベース .mdb .accdb|*.mdb;*.accdb|エクセルワークシート .xls .xlsx|*.xls;*.xlsx|すべてのファイル *.*|*.*"
    Dim htmlFileFilter As String = "htmlファイル .htm; .html|*.htm;*.html|スクリプトファイル .php ;.cgi|*.php;*.cgi|すべてのファイル *.*|*.*"


    Dim title As String = "MtmAdd"
    Dim currentFileName As String
    ''' <summary>
    ''' Sentinel held in currentFileName while the project has never been saved. fileSave and
    ''' fileSaveAs compare against it to decide whether to ask for a path, and the caption shows
    ''' just this name.
    ''' </summary>
    Dim newFileName As String = "新規"

    ''' <summary>
    ''' True once any setting has changed since the last new, open or save. New, Open and closing
    ''' prompt before discarding while it is set.
    ''' </summary>
    Dim textIsDirty As Boolean
    Dim stopWrite As Boolean = False

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Yes saves first, going through Save As if the project was never saved; a save that was
        ' cancelled keeps the form open. Cancel keeps the form open. No closes without saving.
        If textIsDirty Then

            Dim result As DialogResult
            result = MessageBox.Show("編集中のファイルを保存してから終了ますか？", title, MessageBoxButtons.YesNoCancel)

            If result = DialogResult.Yes Then
                Call fileSave()
                e.Cancel = textIsDirty
            ElseIf result = DialogResult.Cancel Then
                e.Cancel = True
            End If

        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim CommandLine() As String
        Dim I As Integer

        textIsDirty = False
        Me.Width = 357
        Me.Height = 540
        Me.MinimumSize = New System.Drawing.Size(357, 540)
        ' コンボボックスをクリア
        ComboBox1.Items.Clear()
        ' 選択肢をコンボボックスに追加
        I = 0
        ' Both combo boxes get the codeItem labels in array order, so an item's index matches its
        ' code page in codeNum.
        Do While codeItem(I) <> "end"
            ComboBox1.Items.Add(codeItem(I))
            I = I + 1
        Loop
        ' コンボボックスをクリア
        ComboBox2.Items.Clear()
        ' 選択肢をコンボボックスに追加
        I = 0
        Do While codeItem(I) <> "end"
            ComboBox2.Items.Add(codeItem(I))
            I = I + 1
        Loop


        ' The combo boxes must be filled first, because allClear sets SelectedIndex to 1 and 0,
        ' which needs the items to exist.
        newProject()

        ' Index 0 of the command-line arguments is the program itself, so index 1 is the first
        ' argument. A project path given there is opened only when the file exists, and
        ' currentFileName is set first because openFile builds the caption from it.
        CommandLine = Environment.GetCommandLineArgs()

        If CommandLine.Length > 1 Then
            If System.IO.File.Exists(CommandLine(1)) Then
                currentFileName = CommandLine(1)
                Call openFile(currentFileName)
            End If
        End If

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim FileName As String
        Dim kakutyosi As String

        OpenFileDialog1.Filter = titleFileFilter
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            FileName = OpenFileDialog1.FileName

            kakutyosi = LCase(System.IO.Path.GetExtension(FileName))

            ' LCase makes the test case-insensitive, and comparing the first four characters with
            ' ".xls" accepts both .xls and .xlsx. For these files the text box gets the value
            ' returned by GetTableName; any other file is used as chosen.
            If kakutyosi = ".mdb" Or kakutyosi = ".accdb" Or Mid(kakutyosi, 1, 4) = ".xls" Then

                Dim InfoFile As New Mtm.InfoFile
                FileName = InfoFile.GetTableName(FileName)

            End If

            TextBox1.Text = FileName

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        OpenFileDialog1.Filter = htmlFileFilter
        ' The name box is prefilled with "*.htm". The chosen path goes into the template text box,
        ' whose TextChanged handler then marks the project dirty.
        OpenFileDialog1.FileName = "*.htm"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            TextBox2.Text = OpenFileDialog1.FileName

        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        OpenFileDialog1.Filter = htmlFileFilter
        OpenFileDialog1.FileName = "*.htm"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            TextBox10.Text = OpenFileDialog1.FileName

        End If


    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        OpenFileDialog1.Filter = htmlFileFilter
        OpenFileDialog1.FileName = "*.htm"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            TextBox11.Text = OpenFileDialog1.FileName

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox3.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub menuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileExit.Click

        Me.Close()

    End Sub

    Private Sub menuFileOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileOpen.Click

        FileOpen()

    End Sub

    Private Sub FileOpen()

        If textIsDirty Then
            Dim result As DialogResult
            result = MessageBox.Show("設定が変更されています。内容を破棄しますか？", title, MessageBoxButtons.YesNo)

            ' Any answer but Yes leaves the current settings untouched.
            If result <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.Filter = projectFileFilter
        OpenFileDialog1.FileName = "*.mta"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' currentFileName is set before allClear because allClear builds the caption from it.
            ' allClear then resets every field, so tags missing from the file come back empty or
            ' at their defaults.
            currentFileName = OpenFileDialog1.FileName
            Call allClear()
            Call openFile(OpenFileDialog1.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Each line is a three-character tag ending in a full-width colon, followed by the value from
    ''' the fourth character on. Tags may come in any order, a repeated tag keeps its last value,
    ''' and a line with an unknown tag is ignored. An absent tag leaves its control as it was, which
    ''' is why callers clear first.
    ''' </summary>
    Private Sub openFile(ByVal FileName As String)

        Dim s As String
        Dim w As String
        Dim I As Integer

        ' The reader uses StreamReader's default encoding, which matches the default StreamWriter
        ' used by fileSaveEn.
        Using sr As New System.IO.StreamReader(FileName)

            Do
                s = sr.ReadLine
                'ReadLineは１行の文字列を返し、EOFに達したときはNothingを返す
                If s Is Nothing Then
                    ' This check also covers an empty file, where the first ReadLine already
                    ' returns Nothing before Peek is reached.
                    Exit Do
                End If
                w = Mid(s, 1, 3)
                If w = "情報：" Then
                    TextBox1.Text = Mid(s, 4)
                ElseIf w = "情字：" Then
                    ' The stored label is looked up in codeItem, so "utf-8" selects index 3. A
                    ' label not in the list runs to the sentinel and leaves the earlier selection
                    ' unchanged.
                    I = 0
                    Do While codeItem(I) <> "end"
                        If codeItem(I) = Mid(s, 4) Then
                            ComboBox1.SelectedIndex = I
                            Exit Do
                        End If
                        I = I + 1
                    Loop
                ElseIf w = "雛型：" Then
                    TextBox2.Text = Mid(s, 4)
                ElseIf w = "雛字：" Then
                    I = 0
                    Do While codeItem(I) <> "end"
                        If codeItem(I) = Mid(s, 4) Then
                            ComboBox2.SelectedIndex = I
                            Exit Do
                        End If
                        I = I + 1
                    Loop
                ElseIf w = "目１：" Then
                    TextBox10.Text = Mid(s, 4)
                ElseIf w = "目２：" Then
                    TextBox11.Text = Mid(s, 4)
                ElseIf w = "出力：" Then
                    TextBox3.Text = Mid(s, 4)
                ElseIf w = "番号：" Then
                    TextBox4.Text = Mid(s, 4)
                ElseIf w = "題名：" Then
                    TextBox5.Text = Mid(s, 4)
                ElseIf w = "次頁：" Then
                    TextBox6.Text = Mid(s, 4)
                ElseIf w = "前頁：" Then
                    TextBox7.Text = Mid(s, 4)
                ElseIf w = "章番：" Then
                    TextBox8.Text = Mid(s, 4)
                ElseIf w = "章字：" Then
                    w = Mid(s, 4)
                    ' These literals must equal the Text of RadioButton1 to RadioButton6, because
                    ' fileSaveEn writes the checked button's Text. A value that matches none
                    ' leaves the radio buttons as they were.
                    If w = "123" Then
                        RadioButton1.Checked = True
                    ElseIf w = "１２３" Then
                        RadioButton2.Checked = True
                    ElseIf w = "百二十三" Then
                        RadioButton3.Checked = True
                    ElseIf w = "一ニ三" Then
                        RadioButton4.Checked = True
                    ElseIf w = "百弐拾参" Then
                        RadioButton5.Checked = True
                    ElseIf w = "壱百弐拾参" Then
                        RadioButton6.Checked = True
                    End If
                ElseIf w = "登録：" Then
                    TextBox9.Text = Mid(s, 4)
                End If
            Loop While sr.Peek <> -1

        End Using

        ' Setting the controls above fires their change handlers, which mark the project dirty and
        ' append "*". Resetting the flag and rewriting the caption here undoes that. The same
        ' handlers ran checkWrite, so Button4 already reflects the loaded values.
        textIsDirty = False
        Me.Text = title & ":" & My.Computer.FileSystem.GetFileInfo(currentFileName).Name

    End Sub

    Private Sub newProject()
        ' The sentinel must be set before allClear, which reads it for the caption.
        currentFileName = newFileName
        Call allClear()
    End Sub

    Private Sub allClear()
        Me.Text = title & ":" & My.Computer.FileSystem.GetFileInfo(currentFileName).Name
        textIsDirty = False
        ' Clearing the boxes, changing the combo selections and checking RadioButton1 fire change
        ' handlers that set textIsDirty and add "*". For that reason the caption and the flag are
        ' set again at the end.
        Call TextBox1.Clear()

        Call TextBox2.Clear()
        Call TextBox3.Clear()
        Call TextBox4.Clear()
        Call TextBox5.Clear()
        Call TextBox6.Clear()

        Call TextBox7.Clear()
        Call TextBox8.Clear()
        Call TextBox9.Clear()
        Call TextBox10.Clear()
        Call TextBox11.Clear()

        ' The defaults are the second label, "euc-jp", for ComboBox1 and the first, "shift-jis",
        ' for ComboBox2. A selection must exist, because fileSaveEn and Button4_Click index arrays
        ' with SelectedIndex.
        ComboBox1.SelectedIndex = 1
        ComboBox2.SelectedIndex = 0

        RadioButton1.Checked = True

        Me.Text = title & "：" & My.Computer.FileSystem.GetFileInfo(currentFileName).Name
        textIsDirty = False

    End Sub

    Private Sub textDirty()

        ' Every change handler comes through here. The "*" is added only on the first change, so
        ' repeated edits don't pile up asterisks, while checkWrite runs on every change.
        If textIsDirty = False Then
            textIsDirty = True
            Me.Text = Me.Text & "*"
        End If

        checkWrite()

    End Sub

    Private Sub checkWrite()

        Dim flg As Boolean

        ' Button4 is enabled only when TextBox1, TextBox2 and TextBox3 are all filled and at least
        ' one marker in TextBox4 to TextBox8 is filled. For example, with all three paths set but
        ' every marker empty, the second stage leaves flg False and the button is disabled.
        ' TextBox9 to TextBox11 never count.
        flg = True

        If TextBox1.Text = "" Then
            flg = False
        End If

        If TextBox2.Text = "" Then
            flg = False
        End If

        If TextBox3.Text = "" Then
            flg = False
        End If

        If flg Then
            flg = False
            If TextBox4.Text <> "" Then
                flg = True
            End If
            If TextBox5.Text <> "" Then
                flg = True
            End If
            If TextBox6.Text <> "" Then
                flg = True
            End If
            If TextBox7.Text <> "" Then
                flg = True
            End If
            If TextBox8.Text <> "" Then
                flg = True
            End If
        End If

        Me.Button4.Enabled = flg

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.TextChanged
        Call textDirty()
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        Call textDirty()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Call textDirty()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Call textDirty()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Call textDirty()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Call textDirty()
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        Call textDirty()
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Call textDirty()
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.TextChanged
        textDirty()
    End Sub

    Private Sub ComboBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox2.TextChanged
        textDirty()
    End Sub

    Private Sub menuFileNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileNew.Click

        FileNew()

    End Sub

    Private Sub FileNew()

        If textIsDirty Then
            Dim result As DialogResult
            result = MessageBox.Show("編集された内容を破棄しますか？", title, MessageBoxButtons.YesNo)

            If result <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ' Unless the prompt was declined, the project goes back to the unsaved sentinel and the
        ' default settings.
        Call newProject()

    End Sub

    Private Sub menuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileSave.Click
        Call fileSave()
    End Sub

    Private Sub menuFileSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileSaveAs.Click
        Call fileSaveAs()
    End Sub


    Private Sub fileSave()
        ' A project still named by the sentinel has no path yet, so it goes through Save As.
        If currentFileName = newFileName Then
            Call fileSaveAs()
        Else
            Call fileSaveEn()
        End If
    End Sub

    Private Sub fileSaveAs()
        Dim fileName As String

        If currentFileName = newFileName Then
            fileName = ""
        Else
            fileName = currentFileName
        End If

        SaveFileDialog1.FileName = fileName
        ' The dialog's own overwrite prompt is off and is replaced by the message box below.
        ' Answering No returns without saving and leaves currentFileName and textIsDirty
        ' unchanged.
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.Filter = projectFileFilter

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                Dim result = MessageBox.Show("同じ名前のファイルがあります。上書きしますか？",
                                             "ファイルの新規作成",
                                             MessageBoxButtons.YesNo)
                If result <> DialogResult.Yes Then
                    Exit Sub
                End If
            End If

            ' The new path is adopted only after the overwrite check, so a refused overwrite keeps
            ' the old project path.
            currentFileName = SaveFileDialog1.FileName

            Call fileSaveEn()
        End If
    End Sub


    Private Sub fileSaveEn()

        ' The file is created or overwritten in full with the default encoding. Empty text boxes
        ' are left out, so on reload their tags are absent and the fields stay cleared. The two
        ' encoding lines are always written, which needs a selected item in each combo box.
        Using sw As New System.IO.StreamWriter(currentFileName)

            If TextBox1.Text <> "" Then
                sw.WriteLine("情報：" & TextBox1.Text)
            End If
            sw.WriteLine("情字：" & codeItem(ComboBox1.SelectedIndex))
            If TextBox2.Text <> "" Then
                sw.WriteLine("雛型：" & TextBox2.Text)
            End If

            If TextBox10.Text <> "" Then
                sw.WriteLine("目１：" & TextBox10.Text)
            End If
            If TextBox11.Text <> "" Then
                sw.WriteLine("目２：" & TextBox11.Text)
            End If

            sw.WriteLine("雛字：" & codeItem(ComboBox2.SelectedIndex))
            If TextBox3.Text <> "" Then
                sw.WriteLine("出力：" & TextBox3.Text)
            End If
            If TextBox4.Text <> "" Then
                sw.WriteLine("番号：" & TextBox4.Text)
            End If
            If TextBox5.Text <> "" Then
                sw.WriteLine("題名：" & TextBox5.Text)
            End If
            If TextBox6.Text <> "" Then
                sw.WriteLine("次頁：" & TextBox6.Text)
            End If
            If TextBox7.Text <> "" Then
                sw.WriteLine("前頁：" & TextBox7.Text)
            End If
            If TextBox8.Text <> "" Then
                sw.WriteLine("章番：" & TextBox8.Text)
            End If
            If TextBox9.Text <> "" Then
                sw.WriteLine("登録：" & TextBox9.Text)
            End If

            ' Only the checked button's Text is written, so that Text must match a literal that
            ' openFile recognises.
            If RadioButton1.Checked = True Then
                sw.WriteLine("章字：" & RadioButton1.Text)
            End If
            If RadioButton2.Checked = True Then
                sw.WriteLine("章字：" & RadioButton2.Text)
            End If
            If RadioButton3.Checked = True Then
                sw.WriteLine("章字：" & RadioButton3.Text)
            End If
            If RadioButton4.Checked = True Then
                sw.WriteLine("章字：" & RadioButton4.Text)
            End If
            If RadioButton5.Checked = True Then
                sw.WriteLine("章字：" & RadioButton5.Text)
            End If
            If RadioButton6.Checked = True Then
                sw.WriteLine("章字：" & RadioButton6.Text)
            End If

            ' The caption and flag are reset only after every line is written, so a write that
            ' throws midway leaves the project marked dirty.
            Me.Text = title & "：" & My.Computer.FileSystem.GetFileInfo(currentFileName).Name

            textIsDirty = False

        End Using

    End Sub

    Private Sub menuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHelpAbout.Click

        helpAbout()

    End Sub

    Private Sub helpAbout()

        ' About is shown modally, so the main form waits until it closes.
        About.ShowDialog()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim pageMax As Integer
        Dim pageNum As String
        Dim InfoFile As Mtm.InfoFile

        Dim temp As String
        Dim lastDir As String
        Dim dir As String

        Dim I As Integer
        Dim Z As Integer

        Dim INFILE As String
        Dim outCode As Integer

        Dim TEMPLATE As String
        Dim MENU1TEMPLATE As String
        Dim MENU2TEMPLATE As String
        Dim OUTDIR As String
        Dim OUTCSV As String
        Dim templateCode As Integer
        Dim titleStr As String
        Dim csvLine As String

        Dim nextFile As String
        Dim prevFile As String
        Dim threadStr As String

        Dim menu1File As String
        Dim menu1Text As String
        Dim menu2File As String
        Dim menu2Text As String

        Dim threadStyle As String

        Dim templateText As String

        ' The button is disabled while generating and re-enabled on every return path below,
        ' including the early aborts.
        Button4.Enabled = False

        INFILE = TextBox1.Text
        ' Both combo indices select a code page from codeNum. ComboBox1 sets the CSV output
        ' encoding; ComboBox2 sets the encoding for reading templates and writing pages and menus.
        outCode = codeNum(ComboBox1.SelectedIndex)

        TEMPLATE = TextBox2.Text
        MENU1TEMPLATE = TextBox10.Text
        MENU2TEMPLATE = TextBox11.Text
        templateCode = codeNum(ComboBox2.SelectedIndex)
        OUTDIR = TextBox3.Text
        OUTCSV = TextBox9.Text

        pageNum = TextBox4.Text
        titleStr = TextBox5.Text
        nextFile = TextBox6.Text
        prevFile = TextBox7.Text
        threadStr = TextBox8.Text

        ' A single trailing backslash is dropped from the thread marker, so a value such as "[T]\"
        ' is searched for as "[T]".
        If (Strings.Right(threadStr, 1) = "\") Then
            threadStr = Mid(threadStr, 1, Len(threadStr) - 1)
        End If

        ' RadioButton1's Text is the fallback, and a checked later button overrides it. The result
        ' is passed to suremoji together with each entry's thread.
        threadStyle = RadioButton1.Text
        If (RadioButton2.Checked) Then
            threadStyle = RadioButton2.Text
        End If
        If (RadioButton3.Checked) Then
            threadStyle = RadioButton3.Text
        End If
        If (RadioButton4.Checked) Then
            threadStyle = RadioButton4.Text
        End If
        If (RadioButton5.Checked) Then
            threadStyle = RadioButton5.Text
        End If
        If (RadioButton6.Checked) Then
            threadStyle = RadioButton6.Text
        End If

        InfoFile = New Mtm.InfoFile

        ' Open must succeed before Count, IsEdited and the per-entry getters are used. A failed
        ' open or a missing main template aborts with a message, while an empty list returns
        ' silently.
        If InfoFile.Open(INFILE) = False Then

            MessageBox.Show("情報ファイルの読み込みに失敗しました。処理を中止します。", title, MessageBoxButtons.OK)
            Button4.Enabled = True
            Exit Sub

        End If

        If System.IO.File.Exists(TEMPLATE) = False Then
            MessageBox.Show("テンプレートファイルが存在しません。処理を中止します。", title, MessageBoxButtons.OK)
            Button4.Enabled = True
            Exit Sub

        End If

        pageMax = InfoFile.Count

        If pageMax = 0 Then
            Button4.Enabled = True
            Exit Sub
        End If


        Z = pageMax - 1


        ' The template is read once and every page starts from this same text, so replacements
        ' made for one entry never carry into the next.
        Using rs As New System.IO.StreamReader(TEMPLATE, System.Text.Encoding.GetEncoding(templateCode))
            templateText = rs.ReadToEnd
        End Using

        lastDir = ""
        'ほんへ
        For I = 0 To Z
            ' Entries whose IsEdited is False get no page and create no folder, but they still
            ' serve as neighbours in the link replacements below.
            If (InfoFile.IsEdited(I) = False) Then
                Continue For
            End If

            temp = templateText
            ' String.Replace throws on an empty search string and replaces every occurrence, so
            ' each marker is applied only when it is non-empty, and then all its copies in the
            ' page change. The replacements run in sequence on the same text, so a value inserted
            ' earlier, such as a title, can be matched by a later marker.
            If pageNum <> "" Then
                temp = temp.Replace(pageNum, InfoFile.Id(I))
            End If
            If titleStr <> "" Then
                temp = temp.Replace(titleStr, InfoFile.Title(I))
            End If
            ' The next link is made only for entries before the last one, so the last page keeps
            ' the marker as written. The neighbour is taken at I + 1 even when that entry is not
            ' edited. Within the same thread it links to Num(I + 1) in the same folder; otherwise
            ' it links to "../" & Url(I + 1).
            If I < Z And nextFile <> "" Then
                If InfoFile.Thread(I) = InfoFile.Thread(I + 1) Then
                    temp = temp.Replace(nextFile, InfoFile.Num(I + 1))
                Else
                    temp = temp.Replace(nextFile, "../" & InfoFile.Url(I + 1))
                End If

            End If
            ' The previous link is made only from the second entry on, so the first page keeps the
            ' marker. For a different thread, it links to "../" & Url(I - 1), as the next link does.
            If I > 0 And prevFile <> "" Then
                If InfoFile.Thread(I) = InfoFile.Thread(I - 1) Then
                    temp = temp.Replace(prevFile, InfoFile.Num(I - 1))
                Else
                    temp = temp.Replace(prevFile, "../" & InfoFile.Url(I - 1))
                End If
            End If
            If threadStr <> "" Then
                temp = temp.Replace(threadStr, Mtm.KanjiConverter.suremoji(InfoFile.Thread(I), threadStyle))
            End If


            ' Each thread gets its own folder under the output folder, and the page file inside it
            ' is named by Num(I).
            dir = OUTDIR & "\" & InfoFile.Thread(I)

            ' lastDir holds the last folder handled, so folders are created and menus copied only
            ' when the thread changes between consecutive entries. A thread that comes back later
            ' passes through here again, but the existence checks below stop anything from being
            ' written twice.
            If dir <> lastDir Then
                If Not My.Computer.FileSystem.DirectoryExists(dir) Then
                    My.Computer.FileSystem.CreateDirectory(dir)
                End If

                lastDir = dir
                '前後頁
                If MENU1TEMPLATE <> "" Then
                    ' The menu copy keeps the template's file name and is written only if that
                    ' file is not yet in the folder. Only the thread marker is replaced in it.
                    menu1File = dir & "\" & System.IO.Path.GetFileName(MENU1TEMPLATE)

                    If Not My.Computer.FileSystem.FileExists(menu1File) Then
                        Using rs As New System.IO.StreamReader(MENU1TEMPLATE, System.Text.Encoding.GetEncoding(templateCode))
                            menu1Text = rs.ReadToEnd
                        End Using

                        If threadStr <> "" Then
                            menu1Text = menu1Text.Replace(threadStr, Mtm.KanjiConverter.suremoji(InfoFile.Thread(I), threadStyle))
                        End If

                        Using sw2 As New System.IO.StreamWriter(menu1File, True, System.Text.Encoding.GetEncoding(templateCode))
                            sw2.Write(menu1Text)

                        End Using
                    End If
                End If

                ' The second menu follows the same steps as the first. Each menu template is read
                ' again for every new folder rather than kept.
                If MENU2TEMPLATE <> "" Then
                    menu2File = dir & "\" & System.IO.Path.GetFileName(MENU2TEMPLATE)

                    If Not My.Computer.FileSystem.FileExists(menu2File) Then
                        Using rs As New System.IO.StreamReader(MENU2TEMPLATE, System.Text.Encoding.GetEncoding(templateCode))
                            menu2Text = rs.ReadToEnd
                        End Using

                        If threadStr <> "" Then
                            menu2Text = menu2Text.Replace(threadStr, Mtm.KanjiConverter.suremoji(InfoFile.Thread(I), threadStyle))
                        End If

                        Using sw2 As New System.IO.StreamWriter(menu2File, True, System.Text.Encoding.GetEncoding(templateCode))
                            sw2.Write(menu2Text)

                        End Using
                    End If
                End If


                '前後頁
            End If

            ' An existing page is never overwritten, so a page must be deleted before a rerun can
            ' regenerate it. The append flag has no effect here because the file is new.
            If Not My.Computer.FileSystem.FileExists(dir & "\" & InfoFile.Num(I)) Then

                Using sw2 As New System.IO.StreamWriter(dir & "\" & InfoFile.Num(I), True, System.Text.Encoding.GetEncoding(templateCode))
                    sw2.Write(temp)
                End Using
            End If

        Next

        ' Count is read again, and the CSV is written only when a path is set in TextBox9.
        pageMax = InfoFile.Count

        If pageMax <> 0 And OUTCSV <> "" Then

            ' The CSV is rewritten in full on each run (append is False) and lists only entries
            ' whose IsEdited is True. Each line has three quoted fields, Id, Title and Url, so Id 7
            ' gives a line beginning "7",.
            Using sw2 As New System.IO.StreamWriter(OUTCSV, False, System.Text.Encoding.GetEncoding(outCode))

                For I = 0 To pageMax - 1
                    If (InfoFile.IsEdited(I) = False) Then
                        Continue For
                    End If

                    csvLine = """" & InfoFile.Id(I) & """,""" & InfoFile.Title(I) & """,""" & InfoFile.Url(I) & """"
                    sw2.WriteLine(csvLine)
                Next

            End Using

        End If

        Button4.Enabled = True

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim fileName As String

        fileName = TextBox9.Text

        ' Only the CSV path is picked here and nothing is written, so the overwrite prompt is off.
        ' The file is rewritten when Button4_Click runs.
        SaveFileDialog1.FileName = fileName
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.Filter = outtextFileFilter

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBox9.Text = SaveFileDialog1.FileName
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' The clicked item's Tag chooses the action, and a Tag other than these three names does
        ' nothing.
        Dim item As String = e.ClickedItem.Tag.ToString()

        If item = "FileNew" Then
            FileNew()
        ElseIf item = "FileOpen" Then
            FileOpen()
        ElseIf item = "FileSave" Then
            fileSave()
        End If
    End Sub

End Class
