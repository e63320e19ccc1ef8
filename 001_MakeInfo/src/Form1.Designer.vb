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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxFolder = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxFile = New System.Windows.Forms.TextBox
        Me.ComboboxCode = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonFolder = New System.Windows.Forms.Button
        Me.ButtonFile = New System.Windows.Forms.Button
        Me.TextBoxKakuchou = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonExecute = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ComboBoxCodeR = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "対象フォルダ"
        '
        'TextBoxFolder
        '
        Me.TextBoxFolder.Location = New System.Drawing.Point(94, 17)
        Me.TextBoxFolder.Name = "TextBoxFolder"
        Me.TextBoxFolder.Size = New System.Drawing.Size(268, 19)
        Me.TextBoxFolder.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "出力ファイル名"
        '
        'TextBoxFile
        '
        Me.TextBoxFile.Location = New System.Drawing.Point(94, 99)
        Me.TextBoxFile.Name = "TextBoxFile"
        Me.TextBoxFile.Size = New System.Drawing.Size(268, 19)
        Me.TextBoxFile.TabIndex = 5
        '
        'ComboboxCode
        '
        Me.ComboboxCode.FormattingEnabled = True
        Me.ComboboxCode.Location = New System.Drawing.Point(94, 124)
        Me.ComboboxCode.Name = "ComboboxCode"
        Me.ComboboxCode.Size = New System.Drawing.Size(268, 20)
        Me.ComboboxCode.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "文字コード"
        '
        'ButtonFolder
        '
        Me.ButtonFolder.Location = New System.Drawing.Point(367, 15)
        Me.ButtonFolder.Name = "ButtonFolder"
        Me.ButtonFolder.Size = New System.Drawing.Size(53, 23)
        Me.ButtonFolder.TabIndex = 2
        Me.ButtonFolder.Text = "参照"
        Me.ButtonFolder.UseVisualStyleBackColor = True
        '
        'ButtonFile
        '
        Me.ButtonFile.Location = New System.Drawing.Point(367, 97)
        Me.ButtonFile.Name = "ButtonFile"
        Me.ButtonFile.Size = New System.Drawing.Size(53, 23)
        Me.ButtonFile.TabIndex = 6
        Me.ButtonFile.Text = "参照"
        Me.ButtonFile.UseVisualStyleBackColor = True
        '
        'TextBoxKakuchou
        '
        Me.TextBoxKakuchou.Location = New System.Drawing.Point(94, 41)
        Me.TextBoxKakuchou.Name = "TextBoxKakuchou"
        Me.TextBoxKakuchou.Size = New System.Drawing.Size(137, 19)
        Me.TextBoxKakuchou.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "拡張子"
        '
        'ButtonExecute
        '
        Me.ButtonExecute.Location = New System.Drawing.Point(173, 152)
        Me.ButtonExecute.Name = "ButtonExecute"
        Me.ButtonExecute.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExecute.TabIndex = 8
        Me.ButtonExecute.Text = "書き出し"
        Me.ButtonExecute.UseVisualStyleBackColor = True
        '
        'ComboBoxCodeR
        '
        Me.ComboBoxCodeR.FormattingEnabled = True
        Me.ComboBoxCodeR.Location = New System.Drawing.Point(94, 65)
        Me.ComboBoxCodeR.Name = "ComboBoxCodeR"
        Me.ComboBoxCodeR.Size = New System.Drawing.Size(267, 20)
        Me.ComboBoxCodeR.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "文字コード"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(233, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(192, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "またはファイル名（ワイルドカード使用可）"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 191)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxCodeR)
        Me.Controls.Add(Me.ButtonExecute)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxKakuchou)
        Me.Controls.Add(Me.ButtonFile)
        Me.Controls.Add(Me.ButtonFolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboboxCode)
        Me.Controls.Add(Me.TextBoxFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxFolder)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "MakeInfo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
    Friend WithEvents ComboboxCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonFolder As System.Windows.Forms.Button
    Friend WithEvents ButtonFile As System.Windows.Forms.Button
    Friend WithEvents TextBoxKakuchou As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonExecute As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ComboBoxCodeR As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
