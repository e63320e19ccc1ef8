''' <summary>
''' Modeless dialog whose Owner must be a Form1, as with ReplaceDialog.
''' </summary>
Public Class FindDialog
    ''' <summary>
    ''' Load copies this into the text box, so whatever is assigned before the dialog is shown
    ''' becomes the starting search text; TextChanged keeps it equal to the box afterwards.
    ''' </summary>
    Public StrFindText As String

    '-----------------------------------------------------------------------------
    '   フォームクローズ
    '-----------------------------------------------------------------------------
    Private Sub FindDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The owner keeps the direction for the next opening and turns its find menu item and
        ' toolbar button back on.
        CType(Me.Owner, Form1).FindRadio1 = Me.RadioButton1.Checked
        CType(Me.Owner, Form1).menuEditFind.Enabled = True
        CType(Me.Owner, Form1).tbEditFind.Enabled = True
    End Sub
    '-----------------------------------------------------------------------------
    '   フォームロード
    '-----------------------------------------------------------------------------
    Private Sub FindDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBoxFind.Text = StrFindText
        ' RadioButton1 means search upward (see btnNext_Click); the second button is set to the
        ' opposite so the pair always shows the direction restored from the owner.
        Me.RadioButton1.Checked = CType(Me.Owner, Form1).FindRadio1
        Me.RadioButton2.Checked = Not Me.RadioButton1.Checked
        ' Find Next starts enabled only if the restored text is non-empty; a first opening with no
        ' text leaves it off.
        CheckPage()
    End Sub
    '-----------------------------------------------------------------------------
    '   検索するテキスト変更時
    '-----------------------------------------------------------------------------
    Private Sub TextBoxFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFind.TextChanged
        ' The field, not the box, is what btnNext_Click hands to the owner, so it must follow
        ' every edit.
        Me.StrFindText = Me.TextBoxFind.Text
        CheckPage()
    End Sub
    '-----------------------------------------------------------------------------
    '   次を検索 (上へ: EditFindPrev, 下へ: EditFindNext)
    '-----------------------------------------------------------------------------
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Empty text does nothing. The text is copied to the owner first because EditFindPrev and
        ' EditFindNext take no arguments.
        If Me.StrFindText.Length > 0 Then
            CType(Me.Owner, Form1).StrFindText = Me.StrFindText
            ' RadioButton1 checked searches backward from the caret; otherwise the search goes
            ' forward.
            If Me.RadioButton1.Checked Then
                CType(Me.Owner, Form1).EditFindPrev()
            Else
                CType(Me.Owner, Form1).EditFindNext()
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '   閉じる
    '-----------------------------------------------------------------------------
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing raises FormClosed, which stores the direction on the owner and turns its find
        ' menu item and toolbar button back on.
        Me.Close()
    End Sub

    '-----------------------------------------------------------------------------
    '   操作ボタン制御
    '-----------------------------------------------------------------------------
    Private Sub CheckPage()
        ' Runs on load and on each text change, so the button follows whether there is anything to
        ' find.
        Me.btnNext.Enabled = (Me.TextBoxFind.Text <> "")
    End Sub

End Class
