<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReplaceDialog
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
        Me.TextBoxFind = New System.Windows.Forms.TextBox
        Me.TextBoxReplace = New System.Windows.Forms.TextBox
        Me.TextBoxFront = New System.Windows.Forms.TextBox
        Me.TextBoxBack = New System.Windows.Forms.TextBox
        Me.btnMake = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnReplace = New System.Windows.Forms.Button
        Me.btnReplaceAll = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextBoxFind
        '
        Me.TextBoxFind.Location = New System.Drawing.Point(105, 20)
        Me.TextBoxFind.Name = "TextBoxFind"
        Me.TextBoxFind.Size = New System.Drawing.Size(262, 19)
        Me.TextBoxFind.TabIndex = 0
        '
        'TextBoxReplace
        '
        Me.TextBoxReplace.Location = New System.Drawing.Point(105, 51)
        Me.TextBoxReplace.Name = "TextBoxReplace"
        Me.TextBoxReplace.Size = New System.Drawing.Size(262, 19)
        Me.TextBoxReplace.TabIndex = 1
        '
        'TextBoxFront
        '
        Me.TextBoxFront.Location = New System.Drawing.Point(8, 110)
        Me.TextBoxFront.Name = "TextBoxFront"
        Me.TextBoxFront.Size = New System.Drawing.Size(131, 19)
        Me.TextBoxFront.TabIndex = 2
        '
        'TextBoxBack
        '
        Me.TextBoxBack.Location = New System.Drawing.Point(141, 110)
        Me.TextBoxBack.Name = "TextBoxBack"
        Me.TextBoxBack.Size = New System.Drawing.Size(131, 19)
        Me.TextBoxBack.TabIndex = 3
        '
        'btnMake
        '
        Me.btnMake.Location = New System.Drawing.Point(274, 109)
        Me.btnMake.Name = "btnMake"
        Me.btnMake.Size = New System.Drawing.Size(93, 21)
        Me.btnMake.TabIndex = 4
        Me.btnMake.Text = "置換文字生成"
        Me.btnMake.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(379, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(90, 21)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "次を検索"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnReplace
        '
        Me.btnReplace.Location = New System.Drawing.Point(379, 49)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(90, 21)
        Me.btnReplace.TabIndex = 6
        Me.btnReplace.Text = "置換して次に"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.Location = New System.Drawing.Point(379, 79)
        Me.btnReplaceAll.Name = "btnReplaceAll"
        Me.btnReplaceAll.Size = New System.Drawing.Size(90, 21)
        Me.btnReplaceAll.TabIndex = 7
        Me.btnReplaceAll.Text = "すべて置換"
        Me.btnReplaceAll.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(379, 109)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 21)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "検索する文字列"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "置換後の文字列"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "置換文字列前"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(168, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "置換文字列後"
        '
        'ReplaceDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(477, 149)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnReplaceAll)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnMake)
        Me.Controls.Add(Me.TextBoxBack)
        Me.Controls.Add(Me.TextBoxFront)
        Me.Controls.Add(Me.TextBoxReplace)
        Me.Controls.Add(Me.TextBoxFind)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReplaceDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "置換"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxFind As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxReplace As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFront As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBack As System.Windows.Forms.TextBox
    Friend WithEvents btnMake As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnReplaceAll As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
