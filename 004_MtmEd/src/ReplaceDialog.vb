''' <summary>
''' A find-and-replace dialog. Its four text boxes are mirrored into public string fields, and its
''' buttons copy the find and replace strings into the owning Form1 before calling that form's
''' EditFindNext, EditReplaceNext or EditReplaceAll. The caller must set Owner to a Form1 and fill
''' the fields before the form loads. On close, only the front and back insert strings are handed
''' back, and the owner's replace menu item and toolbar button are turned back on. CheckPage keeps
''' the three action buttons disabled while the find box is empty.
''' </summary>
Public Class ReplaceDialog
    Public StrFindText As String
    Public StrReplaceText As String
    Public StrReplaceFront As String
    Public StrReplaceBack As String

    '-----------------------------------------------------------------------------
    '   フォームクローズ
    '-----------------------------------------------------------------------------
    Private Sub ReplaceDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The find and replace strings are not copied here; only the buttons pass them to the
        ' owner. If Owner is not a Form1, CType throws InvalidCastException.
        CType(Me.Owner, Form1).StrReplaceFront = Me.StrReplaceFront
        CType(Me.Owner, Form1).StrReplaceBack = Me.StrReplaceBack
        ' Closing the dialog, by the button or any other way, makes the owner's replace commands
        ' usable again.
        CType(Me.Owner, Form1).menuEditReplace.Enabled = True
        CType(Me.Owner, Form1).tbEditReplace.Enabled = True
    End Sub
    '-----------------------------------------------------------------------------
    '   フォームロード
    '-----------------------------------------------------------------------------
    Private Sub ReplaceDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning Text raises the TextChanged handlers, which write the same values back into
        ' the fields.
        Me.TextBoxFind.Text = StrFindText
        Me.TextBoxReplace.Text = StrReplaceText
        Me.TextBoxFront.Text = StrReplaceFront
        Me.TextBoxBack.Text = StrReplaceBack
        ' Called explicitly because TextChanged does not fire when an empty box is set to empty
        ' text, so the buttons would otherwise keep their designer state.
        CheckPage()
    End Sub
    '-----------------------------------------------------------------------------
    '   検索するテキスト変更時
    '-----------------------------------------------------------------------------
    Private Sub TextBoxFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFind.TextChanged
        ' The field tracks the box so the button handlers can read it, and CheckPage re-evaluates
        ' the buttons on every edit.
        Me.StrFindText = Me.TextBoxFind.Text
        CheckPage()
    End Sub
    '-----------------------------------------------------------------------------
    '   置き換えるテキスト変更時
    '-----------------------------------------------------------------------------
    Private Sub TextBoxReplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxReplace.TextChanged
        Me.StrReplaceText = Me.TextBoxReplace.Text
    End Sub
    '-----------------------------------------------------------------------------
    '   置き換え前に挿入するテキスト変更時
    '-----------------------------------------------------------------------------
    Private Sub TextBoxFront_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFront.TextChanged
        Me.StrReplaceFront = Me.TextBoxFront.Text
    End Sub
    '-----------------------------------------------------------------------------
    '   置き換え後に挿入するテキスト変更時
    '-----------------------------------------------------------------------------
    Private Sub TextBoxBack_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBack.TextChanged
        Me.StrReplaceBack = Me.TextBoxBack.Text
    End Sub
    '-----------------------------------------------------------------------------
    '   置き換えテキスト生成
    '-----------------------------------------------------------------------------
    Private Sub btnMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMake.Click
        ' For example, a front of "<b>", a find of "abc" and a back of "</b>" give "<b>abc</b>".
        ' Setting Text fires TextBoxReplace_TextChanged, which updates StrReplaceText.
        Me.TextBoxReplace.Text = Me.StrReplaceFront & Me.StrFindText & Me.StrReplaceBack
    End Sub
    '-----------------------------------------------------------------------------
    '   次を検索
    '-----------------------------------------------------------------------------
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' This repeats the emptiness rule that CheckPage enforces by disabling the button.
        If Me.StrFindText.Length > 0 Then
            CType(Me.Owner, Form1).StrFindText = Me.StrFindText
            CType(Me.Owner, Form1).EditFindNext()
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '   置換して次に
    '-----------------------------------------------------------------------------
    Private Sub BtnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        ' The replace string is sent with the find string, because EditReplaceNext reads both from
        ' the owner.
        If Me.StrFindText.Length > 0 Then
            CType(Me.Owner, Form1).StrFindText = Me.StrFindText
            CType(Me.Owner, Form1).StrReplaceText = Me.StrReplaceText
            CType(Me.Owner, Form1).EditReplaceNext()
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '   すべて置換
    '-----------------------------------------------------------------------------
    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click
        ' Unlike the other two buttons there is no length check here, so an empty find string is
        ' blocked only by CheckPage disabling this button.
        CType(Me.Owner, Form1).StrFindText = Me.StrFindText
        CType(Me.Owner, Form1).StrReplaceText = Me.StrReplaceText
        CType(Me.Owner, Form1).EditReplaceAll()
    End Sub
    '-----------------------------------------------------------------------------
    '   閉じる
    '-----------------------------------------------------------------------------
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    '-----------------------------------------------------------------------------
    '   操作ボタン制御
    '-----------------------------------------------------------------------------
    Private Sub CheckPage()
        ' The box text is tested rather than StrFindText, so this also works before any
        ' TextChanged event has set the field.
        If Me.TextBoxFind.Text = "" Then
            Me.btnNext.Enabled = False
            Me.btnReplace.Enabled = False
            Me.btnReplaceAll.Enabled = False
        Else
            Me.btnNext.Enabled = True
            Me.btnReplace.Enabled = True
            Me.btnReplaceAll.Enabled = True
        End If
    End Sub

End Class
