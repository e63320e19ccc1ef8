Imports System.Reflection

' The forms share one display and the programs' default instances: no two tests run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestSupport

    Friend ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding(932)

    Friend Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "mtmtests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Friend Function DataFile(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function

    ''' <summary>Writes the title-info CSV as 001_MakeInfo lays it out, in Shift-JIS.</summary>
    Friend Function WriteInfo(ByVal dir As String, ByVal ParamArray rows As String()) As String
        Dim file As String = Path.Combine(dir, "info.csv")
        IO.File.WriteAllText(file, """ID"",""スレッド"",""レス番号"",""編集"",""タイトル"",""備考"",""URL""" & vbCrLf &
                             String.Join(vbCrLf, rows) & vbCrLf, Sjis)
        Return file
    End Function

    ''' <summary>Calls a form's own private step, as its menu or dialog would after a file is chosen.</summary>
    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Runs act, answering each message box it opens with result, and each file dialog with fileName
    ''' and its OK button, or with Cancel when fileName is Nothing; returns their captions.
    ''' </summary>
    Friend Function Answering(ByVal result As DialogResult, ByVal act As Action, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                           If box.GetType().Name.Contains("MessageBox") AndAlso box.Visible Then
                                               captions.Add(box.Text)
                                               box.DialogResult = result
                                           ElseIf box.GetType().Name = "DialogForm" AndAlso box.Visible Then
                                               ' Mono's file dialog; its file name is the one editable combo box.
                                               captions.Add(box.Text)
                                               If fileName Is Nothing Then
                                                   box.DialogResult = DialogResult.Cancel
                                               Else
                                                   box.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                                   CType(box.AcceptButton, Button).PerformClick()
                                               End If
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            act()
        End Using
        Return captions
    End Function

    Friend Sub SetPrivate(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

End Module
