<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.menuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.menuEditFind = New System.Windows.Forms.ToolStripMenuItem
        Me.menuEditReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tbFileNew = New System.Windows.Forms.ToolStripButton
        Me.tbFileOpen = New System.Windows.Forms.ToolStripButton
        Me.tbFileSave = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.tbEditCut = New System.Windows.Forms.ToolStripButton
        Me.tbEditCopy = New System.Windows.Forms.ToolStripButton
        Me.tbEditPaste = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbEditFind = New System.Windows.Forms.ToolStripButton
        Me.tbEditReplace = New System.Windows.Forms.ToolStripButton
        Me.tbReplaceHutougou = New System.Windows.Forms.ToolStripButton
        Me.tbMakeReplace = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tbMoveFirst = New System.Windows.Forms.ToolStripButton
        Me.tbMovePrevious = New System.Windows.Forms.ToolStripButton
        Me.tbMoveNext = New System.Windows.Forms.ToolStripButton
        Me.tbMoveLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tbClearPage = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tbInfoNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxMta = New System.Windows.Forms.TextBox
        Me.ButtonMta = New System.Windows.Forms.Button
        Me.TextBoxMenu1 = New System.Windows.Forms.TextBox
        Me.ButtonMenu1 = New System.Windows.Forms.Button
        Me.TextBoxMenu2 = New System.Windows.Forms.TextBox
        Me.ButtonMenu2 = New System.Windows.Forms.Button
        Me.TextBoxSub = New System.Windows.Forms.TextBox
        Me.ButtonSub = New System.Windows.Forms.Button
        Me.TextBoxMain = New System.Windows.Forms.TextBox
        Me.ButtonMain = New System.Windows.Forms.Button
        Me.TextBoxMainFind = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBoxPageTitle = New System.Windows.Forms.ComboBox
        Me.ButtonMoveNext = New System.Windows.Forms.Button
        Me.ButtonMovePrevious = New System.Windows.Forms.Button
        Me.TextBoxMainText = New System.Windows.Forms.TextBox
        Me.ButtonMovePage = New System.Windows.Forms.Button
        Me.TextBoxMovePage = New System.Windows.Forms.TextBox
        Me.TextBoxPageReplace = New System.Windows.Forms.TextBox
        Me.TextBoxPageFind = New System.Windows.Forms.TextBox
        Me.LabelPage = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ButtonPreview = New System.Windows.Forms.Button
        Me.ButtonExecute = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuEdit, Me.menuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(752, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFileNew, Me.menuFileOpen, Me.ToolStripMenuItem1, Me.menuFileSave, Me.menuFileSaveAs, Me.ToolStripMenuItem2, Me.menuFileExit})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(66, 20)
        Me.menuFile.Text = "ファイル(&F)"
        '
        'menuFileNew
        '
        Me.menuFileNew.Name = "menuFileNew"
        Me.menuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menuFileNew.Size = New System.Drawing.Size(180, 22)
        Me.menuFileNew.Text = "新規(&N)"
        '
        'menuFileOpen
        '
        Me.menuFileOpen.Name = "menuFileOpen"
        Me.menuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menuFileOpen.Size = New System.Drawing.Size(180, 22)
        Me.menuFileOpen.Text = "開く(&O)..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'menuFileSave
        '
        Me.menuFileSave.Name = "menuFileSave"
        Me.menuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuFileSave.Size = New System.Drawing.Size(180, 22)
        Me.menuFileSave.Text = "上書き保存(&S)"
        '
        'menuFileSaveAs
        '
        Me.menuFileSaveAs.Name = "menuFileSaveAs"
        Me.menuFileSaveAs.Size = New System.Drawing.Size(180, 22)
        Me.menuFileSaveAs.Text = "名前を付けて保存(&A)..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'menuFileExit
        '
        Me.menuFileExit.Name = "menuFileExit"
        Me.menuFileExit.Size = New System.Drawing.Size(180, 22)
        Me.menuFileExit.Text = "終了(&X)"
        '
        'menuEdit
        '
        Me.menuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEditUndo, Me.ToolStripMenuItem3, Me.menuEditCut, Me.menuEditCopy, Me.menuEditPaste, Me.ToolStripMenuItem4, Me.menuEditSelectAll, Me.ToolStripMenuItem5, Me.menuEditFind, Me.menuEditReplace})
        Me.menuEdit.Name = "menuEdit"
        Me.menuEdit.Size = New System.Drawing.Size(56, 20)
        Me.menuEdit.Text = "編集(&E)"
        '
        'menuEditUndo
        '
        Me.menuEditUndo.Name = "menuEditUndo"
        Me.menuEditUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.menuEditUndo.Size = New System.Drawing.Size(177, 22)
        Me.menuEditUndo.Text = "元に戻す(&U)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(174, 6)
        '
        'menuEditCut
        '
        Me.menuEditCut.Name = "menuEditCut"
        Me.menuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.menuEditCut.Size = New System.Drawing.Size(177, 22)
        Me.menuEditCut.Text = "切り取り(&X)"
        '
        'menuEditCopy
        '
        Me.menuEditCopy.Name = "menuEditCopy"
        Me.menuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.menuEditCopy.Size = New System.Drawing.Size(177, 22)
        Me.menuEditCopy.Text = "コピー(&C)"
        '
        'menuEditPaste
        '
        Me.menuEditPaste.Name = "menuEditPaste"
        Me.menuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.menuEditPaste.Size = New System.Drawing.Size(177, 22)
        Me.menuEditPaste.Text = "貼り付け(&V)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(174, 6)
        '
        'menuEditSelectAll
        '
        Me.menuEditSelectAll.Name = "menuEditSelectAll"
        Me.menuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menuEditSelectAll.Size = New System.Drawing.Size(177, 22)
        Me.menuEditSelectAll.Text = "すべて選択(&A)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(174, 6)
        '
        'menuEditFind
        '
        Me.menuEditFind.Name = "menuEditFind"
        Me.menuEditFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.menuEditFind.Size = New System.Drawing.Size(177, 22)
        Me.menuEditFind.Text = "検索(&F)..."
        '
        'menuEditReplace
        '
        Me.menuEditReplace.Name = "menuEditReplace"
        Me.menuEditReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.menuEditReplace.Size = New System.Drawing.Size(177, 22)
        Me.menuEditReplace.Text = "置換(&R)..."
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHelpAbout})
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(61, 20)
        Me.menuHelp.Text = "ヘルプ(&H)"
        '
        'menuHelpAbout
        '
        Me.menuHelpAbout.Name = "menuHelpAbout"
        Me.menuHelpAbout.Size = New System.Drawing.Size(161, 22)
        Me.menuHelpAbout.Text = "バージョン情報(&A)..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbFileNew, Me.tbFileOpen, Me.tbFileSave, Me.toolStripSeparator, Me.tbEditCut, Me.tbEditCopy, Me.tbEditPaste, Me.toolStripSeparator1, Me.tbEditFind, Me.tbEditReplace, Me.tbReplaceHutougou, Me.tbMakeReplace, Me.ToolStripSeparator2, Me.tbMoveFirst, Me.tbMovePrevious, Me.tbMoveNext, Me.tbMoveLast, Me.ToolStripSeparator3, Me.tbClearPage, Me.ToolStripSeparator4, Me.tbInfoNew, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(752, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbFileNew
        '
        Me.tbFileNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbFileNew.Image = CType(resources.GetObject("tbFileNew.Image"), System.Drawing.Image)
        Me.tbFileNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbFileNew.Name = "tbFileNew"
        Me.tbFileNew.Size = New System.Drawing.Size(23, 22)
        Me.tbFileNew.Tag = "FileNew"
        Me.tbFileNew.Text = "新規作成(&N)"
        '
        'tbFileOpen
        '
        Me.tbFileOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbFileOpen.Image = CType(resources.GetObject("tbFileOpen.Image"), System.Drawing.Image)
        Me.tbFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbFileOpen.Name = "tbFileOpen"
        Me.tbFileOpen.Size = New System.Drawing.Size(23, 22)
        Me.tbFileOpen.Tag = "FileOpen"
        Me.tbFileOpen.Text = "開く(&O)"
        '
        'tbFileSave
        '
        Me.tbFileSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbFileSave.Image = CType(resources.GetObject("tbFileSave.Image"), System.Drawing.Image)
        Me.tbFileSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbFileSave.Name = "tbFileSave"
        Me.tbFileSave.Size = New System.Drawing.Size(23, 22)
        Me.tbFileSave.Tag = "FileSave"
        Me.tbFileSave.Text = "上書き保存(&S)"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tbEditCut
        '
        Me.tbEditCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbEditCut.Image = CType(resources.GetObject("tbEditCut.Image"), System.Drawing.Image)
        Me.tbEditCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbEditCut.Name = "tbEditCut"
        Me.tbEditCut.Size = New System.Drawing.Size(23, 22)
        Me.tbEditCut.Tag = "EditCut"
        Me.tbEditCut.Text = "切り取り(&U)"
        '
        'tbEditCopy
        '
        Me.tbEditCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbEditCopy.Image = CType(resources.GetObject("tbEditCopy.Image"), System.Drawing.Image)
        Me.tbEditCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbEditCopy.Name = "tbEditCopy"
        Me.tbEditCopy.Size = New System.Drawing.Size(23, 22)
        Me.tbEditCopy.Tag = "EditCopy"
        Me.tbEditCopy.Text = "コピー(&C)"
        '
        'tbEditPaste
        '
        Me.tbEditPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbEditPaste.Image = CType(resources.GetObject("tbEditPaste.Image"), System.Drawing.Image)
        Me.tbEditPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbEditPaste.Name = "tbEditPaste"
        Me.tbEditPaste.Size = New System.Drawing.Size(23, 22)
        Me.tbEditPaste.Tag = "EditPaste"
        Me.tbEditPaste.Text = "貼り付け(&P)"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbEditFind
        '
        Me.tbEditFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbEditFind.Image = CType(resources.GetObject("tbEditFind.Image"), System.Drawing.Image)
        Me.tbEditFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbEditFind.Name = "tbEditFind"
        Me.tbEditFind.Size = New System.Drawing.Size(23, 22)
        Me.tbEditFind.Tag = "EditFind"
        Me.tbEditFind.Text = "ToolStripButton1"
        Me.tbEditFind.ToolTipText = "検索"
        '
        'tbEditReplace
        '
        Me.tbEditReplace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbEditReplace.Image = CType(resources.GetObject("tbEditReplace.Image"), System.Drawing.Image)
        Me.tbEditReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbEditReplace.Name = "tbEditReplace"
        Me.tbEditReplace.Size = New System.Drawing.Size(23, 22)
        Me.tbEditReplace.Tag = "EditReplace"
        Me.tbEditReplace.Text = "ToolStripButton1"
        Me.tbEditReplace.ToolTipText = "置換"
        '
        'tbReplaceHutougou
        '
        Me.tbReplaceHutougou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbReplaceHutougou.Image = CType(resources.GetObject("tbReplaceHutougou.Image"), System.Drawing.Image)
        Me.tbReplaceHutougou.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbReplaceHutougou.Name = "tbReplaceHutougou"
        Me.tbReplaceHutougou.Size = New System.Drawing.Size(23, 22)
        Me.tbReplaceHutougou.Tag = "ReplaceHutougou"
        Me.tbReplaceHutougou.Text = "ToolStripButton1"
        Me.tbReplaceHutougou.ToolTipText = "選択範囲の半角不等号を&lt;&gt;に変換"
        '
        'tbMakeReplace
        '
        Me.tbMakeReplace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMakeReplace.Image = CType(resources.GetObject("tbMakeReplace.Image"), System.Drawing.Image)
        Me.tbMakeReplace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMakeReplace.Name = "tbMakeReplace"
        Me.tbMakeReplace.Size = New System.Drawing.Size(23, 22)
        Me.tbMakeReplace.Tag = "MakeReplace"
        Me.tbMakeReplace.Text = "ToolStripButton2"
        Me.tbMakeReplace.ToolTipText = "選択した文字列からページ内検索、置換文字列生成"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbMoveFirst
        '
        Me.tbMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMoveFirst.Image = CType(resources.GetObject("tbMoveFirst.Image"), System.Drawing.Image)
        Me.tbMoveFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMoveFirst.Name = "tbMoveFirst"
        Me.tbMoveFirst.Size = New System.Drawing.Size(23, 22)
        Me.tbMoveFirst.Tag = "MoveFirst"
        Me.tbMoveFirst.Text = "ToolStripButton3"
        Me.tbMoveFirst.ToolTipText = "最初のページへ移動"
        '
        'tbMovePrevious
        '
        Me.tbMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMovePrevious.Image = CType(resources.GetObject("tbMovePrevious.Image"), System.Drawing.Image)
        Me.tbMovePrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMovePrevious.Name = "tbMovePrevious"
        Me.tbMovePrevious.Size = New System.Drawing.Size(23, 22)
        Me.tbMovePrevious.Tag = "MovePrevious"
        Me.tbMovePrevious.Text = "ToolStripButton4"
        Me.tbMovePrevious.ToolTipText = "前のページへ移動"
        '
        'tbMoveNext
        '
        Me.tbMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMoveNext.Image = CType(resources.GetObject("tbMoveNext.Image"), System.Drawing.Image)
        Me.tbMoveNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMoveNext.Name = "tbMoveNext"
        Me.tbMoveNext.Size = New System.Drawing.Size(23, 22)
        Me.tbMoveNext.Tag = "MoveNext"
        Me.tbMoveNext.Text = "ToolStripButton5"
        Me.tbMoveNext.ToolTipText = "次のページへ移動"
        '
        'tbMoveLast
        '
        Me.tbMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMoveLast.Image = CType(resources.GetObject("tbMoveLast.Image"), System.Drawing.Image)
        Me.tbMoveLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMoveLast.Name = "tbMoveLast"
        Me.tbMoveLast.Size = New System.Drawing.Size(23, 22)
        Me.tbMoveLast.Tag = "MoveLast"
        Me.tbMoveLast.Text = "ToolStripButton6"
        Me.tbMoveLast.ToolTipText = "最後のページへ移動"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbClearPage
        '
        Me.tbClearPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbClearPage.Image = CType(resources.GetObject("tbClearPage.Image"), System.Drawing.Image)
        Me.tbClearPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbClearPage.Name = "tbClearPage"
        Me.tbClearPage.Size = New System.Drawing.Size(23, 22)
        Me.tbClearPage.Tag = "ClearPage"
        Me.tbClearPage.Text = "ToolStripButton7"
        Me.tbClearPage.ToolTipText = "ページクリア"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tbInfoNew
        '
        Me.tbInfoNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbInfoNew.Image = CType(resources.GetObject("tbInfoNew.Image"), System.Drawing.Image)
        Me.tbInfoNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbInfoNew.Name = "tbInfoNew"
        Me.tbInfoNew.Size = New System.Drawing.Size(23, 22)
        Me.tbInfoNew.Tag = "InfoNew"
        Me.tbInfoNew.Text = "ToolStripButton8"
        Me.tbInfoNew.ToolTipText = "設定ファイルの再読み込み"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ページ設定ファイル(mta)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(383, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "本文外変換設定(mtr)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(383, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "本文内変換設定(mtr)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(383, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "本文置換文字列"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "メニュー１変換設定(mtr)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "メニュー２変換設定(mtr)"
        '
        'TextBoxMta
        '
        Me.TextBoxMta.Location = New System.Drawing.Point(131, 59)
        Me.TextBoxMta.Name = "TextBoxMta"
        Me.TextBoxMta.Size = New System.Drawing.Size(198, 19)
        Me.TextBoxMta.TabIndex = 9
        '
        'ButtonMta
        '
        Me.ButtonMta.Location = New System.Drawing.Point(331, 59)
        Me.ButtonMta.Name = "ButtonMta"
        Me.ButtonMta.Size = New System.Drawing.Size(39, 19)
        Me.ButtonMta.TabIndex = 10
        Me.ButtonMta.Text = "参照"
        Me.ButtonMta.UseVisualStyleBackColor = True
        '
        'TextBoxMenu1
        '
        Me.TextBoxMenu1.Location = New System.Drawing.Point(131, 82)
        Me.TextBoxMenu1.Name = "TextBoxMenu1"
        Me.TextBoxMenu1.Size = New System.Drawing.Size(198, 19)
        Me.TextBoxMenu1.TabIndex = 11
        '
        'ButtonMenu1
        '
        Me.ButtonMenu1.Location = New System.Drawing.Point(331, 82)
        Me.ButtonMenu1.Name = "ButtonMenu1"
        Me.ButtonMenu1.Size = New System.Drawing.Size(39, 19)
        Me.ButtonMenu1.TabIndex = 12
        Me.ButtonMenu1.Text = "参照"
        Me.ButtonMenu1.UseVisualStyleBackColor = True
        '
        'TextBoxMenu2
        '
        Me.TextBoxMenu2.Location = New System.Drawing.Point(131, 105)
        Me.TextBoxMenu2.Name = "TextBoxMenu2"
        Me.TextBoxMenu2.Size = New System.Drawing.Size(198, 19)
        Me.TextBoxMenu2.TabIndex = 13
        '
        'ButtonMenu2
        '
        Me.ButtonMenu2.Location = New System.Drawing.Point(331, 105)
        Me.ButtonMenu2.Name = "ButtonMenu2"
        Me.ButtonMenu2.Size = New System.Drawing.Size(39, 19)
        Me.ButtonMenu2.TabIndex = 14
        Me.ButtonMenu2.Text = "参照"
        Me.ButtonMenu2.UseVisualStyleBackColor = True
        '
        'TextBoxSub
        '
        Me.TextBoxSub.Location = New System.Drawing.Point(501, 59)
        Me.TextBoxSub.Name = "TextBoxSub"
        Me.TextBoxSub.Size = New System.Drawing.Size(198, 19)
        Me.TextBoxSub.TabIndex = 15
        '
        'ButtonSub
        '
        Me.ButtonSub.Location = New System.Drawing.Point(701, 59)
        Me.ButtonSub.Name = "ButtonSub"
        Me.ButtonSub.Size = New System.Drawing.Size(39, 19)
        Me.ButtonSub.TabIndex = 16
        Me.ButtonSub.Text = "参照"
        Me.ButtonSub.UseVisualStyleBackColor = True
        '
        'TextBoxMain
        '
        Me.TextBoxMain.Location = New System.Drawing.Point(501, 82)
        Me.TextBoxMain.Name = "TextBoxMain"
        Me.TextBoxMain.Size = New System.Drawing.Size(198, 19)
        Me.TextBoxMain.TabIndex = 17
        '
        'ButtonMain
        '
        Me.ButtonMain.Location = New System.Drawing.Point(701, 82)
        Me.ButtonMain.Name = "ButtonMain"
        Me.ButtonMain.Size = New System.Drawing.Size(39, 19)
        Me.ButtonMain.TabIndex = 18
        Me.ButtonMain.Text = "参照"
        Me.ButtonMain.UseVisualStyleBackColor = True
        '
        'TextBoxMainFind
        '
        Me.TextBoxMainFind.Location = New System.Drawing.Point(501, 105)
        Me.TextBoxMainFind.Name = "TextBoxMainFind"
        Me.TextBoxMainFind.Size = New System.Drawing.Size(198, 19)
        Me.TextBoxMainFind.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "ページ内検索文字列"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ComboBoxPageTitle)
        Me.Panel1.Controls.Add(Me.ButtonMoveNext)
        Me.Panel1.Controls.Add(Me.ButtonMovePrevious)
        Me.Panel1.Controls.Add(Me.TextBoxMainText)
        Me.Panel1.Controls.Add(Me.ButtonMovePage)
        Me.Panel1.Controls.Add(Me.TextBoxMovePage)
        Me.Panel1.Controls.Add(Me.TextBoxPageReplace)
        Me.Panel1.Controls.Add(Me.TextBoxPageFind)
        Me.Panel1.Controls.Add(Me.LabelPage)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(4, 137)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(744, 355)
        Me.Panel1.TabIndex = 20
        '
        'ComboBoxPageTitle
        '
        Me.ComboBoxPageTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPageTitle.FormattingEnabled = True
        Me.ComboBoxPageTitle.Location = New System.Drawing.Point(497, 11)
        Me.ComboBoxPageTitle.MaxDropDownItems = 15
        Me.ComboBoxPageTitle.Name = "ComboBoxPageTitle"
        Me.ComboBoxPageTitle.Size = New System.Drawing.Size(235, 20)
        Me.ComboBoxPageTitle.TabIndex = 5
        '
        'ButtonMoveNext
        '
        Me.ButtonMoveNext.Location = New System.Drawing.Point(691, 33)
        Me.ButtonMoveNext.Name = "ButtonMoveNext"
        Me.ButtonMoveNext.Size = New System.Drawing.Size(42, 23)
        Me.ButtonMoveNext.TabIndex = 9
        Me.ButtonMoveNext.Text = "次頁"
        Me.ButtonMoveNext.UseVisualStyleBackColor = True
        '
        'ButtonMovePrevious
        '
        Me.ButtonMovePrevious.Location = New System.Drawing.Point(643, 33)
        Me.ButtonMovePrevious.Name = "ButtonMovePrevious"
        Me.ButtonMovePrevious.Size = New System.Drawing.Size(42, 23)
        Me.ButtonMovePrevious.TabIndex = 8
        Me.ButtonMovePrevious.Text = "前頁"
        Me.ButtonMovePrevious.UseVisualStyleBackColor = True
        '
        'TextBoxMainText
        '
        Me.TextBoxMainText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMainText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxMainText.HideSelection = False
        Me.TextBoxMainText.Location = New System.Drawing.Point(5, 60)
        Me.TextBoxMainText.Multiline = True
        Me.TextBoxMainText.Name = "TextBoxMainText"
        Me.TextBoxMainText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMainText.Size = New System.Drawing.Size(731, 286)
        Me.TextBoxMainText.TabIndex = 10
        '
        'ButtonMovePage
        '
        Me.ButtonMovePage.Location = New System.Drawing.Point(584, 34)
        Me.ButtonMovePage.Name = "ButtonMovePage"
        Me.ButtonMovePage.Size = New System.Drawing.Size(50, 21)
        Me.ButtonMovePage.TabIndex = 7
        Me.ButtonMovePage.Text = "頁移動"
        Me.ButtonMovePage.UseVisualStyleBackColor = True
        '
        'TextBoxMovePage
        '
        Me.TextBoxMovePage.Location = New System.Drawing.Point(549, 35)
        Me.TextBoxMovePage.Name = "TextBoxMovePage"
        Me.TextBoxMovePage.Size = New System.Drawing.Size(34, 19)
        Me.TextBoxMovePage.TabIndex = 6
        '
        'TextBoxPageReplace
        '
        Me.TextBoxPageReplace.Location = New System.Drawing.Point(118, 35)
        Me.TextBoxPageReplace.Name = "TextBoxPageReplace"
        Me.TextBoxPageReplace.Size = New System.Drawing.Size(373, 19)
        Me.TextBoxPageReplace.TabIndex = 4
        '
        'TextBoxPageFind
        '
        Me.TextBoxPageFind.Location = New System.Drawing.Point(118, 12)
        Me.TextBoxPageFind.Name = "TextBoxPageFind"
        Me.TextBoxPageFind.Size = New System.Drawing.Size(373, 19)
        Me.TextBoxPageFind.TabIndex = 3
        '
        'LabelPage
        '
        Me.LabelPage.AutoSize = True
        Me.LabelPage.Location = New System.Drawing.Point(505, 38)
        Me.LabelPage.Name = "LabelPage"
        Me.LabelPage.Size = New System.Drawing.Size(35, 12)
        Me.LabelPage.TabIndex = 2
        Me.LabelPage.Text = "ページ"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "ページ内置換文字列"
        '
        'ButtonPreview
        '
        Me.ButtonPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPreview.Location = New System.Drawing.Point(100, 498)
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.Size = New System.Drawing.Size(64, 23)
        Me.ButtonPreview.TabIndex = 21
        Me.ButtonPreview.Text = "テスト"
        Me.ButtonPreview.UseVisualStyleBackColor = True
        '
        'ButtonExecute
        '
        Me.ButtonExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExecute.Location = New System.Drawing.Point(574, 498)
        Me.ButtonExecute.Name = "ButtonExecute"
        Me.ButtonExecute.Size = New System.Drawing.Size(64, 23)
        Me.ButtonExecute.TabIndex = 22
        Me.ButtonExecute.Text = "実行"
        Me.ButtonExecute.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 526)
        Me.Controls.Add(Me.ButtonExecute)
        Me.Controls.Add(Me.ButtonPreview)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextBoxMainFind)
        Me.Controls.Add(Me.ButtonMain)
        Me.Controls.Add(Me.TextBoxMain)
        Me.Controls.Add(Me.ButtonSub)
        Me.Controls.Add(Me.TextBoxSub)
        Me.Controls.Add(Me.ButtonMenu2)
        Me.Controls.Add(Me.TextBoxMenu2)
        Me.Controls.Add(Me.ButtonMenu1)
        Me.Controls.Add(Me.TextBoxMenu1)
        Me.Controls.Add(Me.ButtonMta)
        Me.Controls.Add(Me.TextBoxMta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMta As System.Windows.Forms.TextBox
    Friend WithEvents ButtonMta As System.Windows.Forms.Button
    Friend WithEvents TextBoxMenu1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonMenu1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxMenu2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonMenu2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxSub As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSub As System.Windows.Forms.Button
    Friend WithEvents TextBoxMain As System.Windows.Forms.TextBox
    Friend WithEvents ButtonMain As System.Windows.Forms.Button
    Friend WithEvents TextBoxMainFind As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ButtonMovePage As System.Windows.Forms.Button
    Friend WithEvents TextBoxMovePage As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPageReplace As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPageFind As System.Windows.Forms.TextBox
    Friend WithEvents LabelPage As System.Windows.Forms.Label
    Friend WithEvents TextBoxMainText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPreview As System.Windows.Forms.Button
    Friend WithEvents ButtonExecute As System.Windows.Forms.Button
    Friend WithEvents tbFileNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbFileOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbFileSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbEditCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbEditCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbEditPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbEditFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonMoveNext As System.Windows.Forms.Button
    Friend WithEvents ButtonMovePrevious As System.Windows.Forms.Button
    Friend WithEvents ComboBoxPageTitle As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbMoveFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMovePrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMoveNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMoveLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbClearPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbInfoNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tbReplaceHutougou As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbEditReplace As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbMakeReplace As System.Windows.Forms.ToolStripButton

End Class
