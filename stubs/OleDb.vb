' Stand-in for System.Data.OleDb and its Jet/ACE providers, which Mono does not have. 002_Mtm
' compiles it in when it is not built on Windows; it holds only the members that InfoFile calls.
' Text files are read here, Excel books through ExcelDataReader, Access files through mdbtools.

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""

        Public Sub Open()
            If Not IO.File.Exists(DataSource) And Not IO.Directory.Exists(DataSource) Then
                Throw New IO.IOException("Data Source not found: " & DataSource)
            End If
        End Sub

        Public Sub Close()
        End Sub

        ''' <summary>
        ''' Lists the sheets of a book as "Sheet1$", or the tables of an Access file, under
        ''' TABLE_NAME.
        ''' </summary>
        Public Function GetSchema(ByVal collectionName As String) As DataTable
            Dim names As New DataTable(collectionName)
            names.Columns.Add("TABLE_NAME")
            If Kind = "Excel" Then
                For Each sheet As DataTable In ReadBook()
                    names.Rows.Add(sheet.TableName & "$")
                Next
            Else
                For Each line As String In Run("mdb-tables", "-1 " & Quote(DataSource)).Split(ControlChars.Lf)
                    If line.Trim() <> "" Then names.Rows.Add(line.Trim())
                Next
            End If
            Return names
        End Function

        Friend ReadOnly Property DataSource As String
            Get
                Return Setting("Data Source")
            End Get
        End Property

        ''' <summary>"Text", "Excel", or "" for an Access file.</summary>
        Friend ReadOnly Property Kind As String
            Get
                Return Text.RegularExpressions.Regex.Match(Setting("Extended Properties"), "^\s*(Text|Excel)", Text.RegularExpressions.RegexOptions.IgnoreCase).Value.Trim()
            End Get
        End Property

        Private Function Setting(ByVal key As String) As String
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = ConnectionString
            If builder.ContainsKey(key) Then Return builder(key).ToString().Trim()
            Return ""
        End Function

        ''' <summary>Reads the whole table with every field as text; the first row names the columns.</summary>
        Friend Function ReadTable(ByVal tableName As String) As DataTable
            Open()
            Select Case Kind
                Case "Text"
                    ' The provider reads the machine's code page (Shift-JIS on a Japanese system)
                    ' unless the file starts with a byte-order mark.
                    Using sr As New IO.StreamReader(IO.Path.Combine(DataSource, tableName), Text.Encoding.GetEncoding(932), True)
                        Return ToTable(ParseCsv(sr.ReadToEnd()))
                    End Using
                Case "Excel"
                    For Each sheet As DataTable In ReadBook()
                        If String.Compare(sheet.TableName & "$", tableName, True) = 0 Then
                            Return sheet
                        End If
                    Next
                    Throw New ArgumentException("No such sheet: " & tableName)
                Case Else
                    Return ToTable(ParseCsv(Run("mdb-export", Quote(DataSource) & " " & Quote(tableName))))
            End Select
        End Function

        Private Function ReadBook() As List(Of DataTable)
            Dim sheets As New List(Of DataTable)
            Using stream As IO.FileStream = IO.File.Open(DataSource, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using reader As Global.ExcelDataReader.IExcelDataReader = Global.ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    Do
                        Dim rows As New List(Of List(Of String))
                        While reader.Read()
                            Dim row As New List(Of String)
                            For i As Integer = 0 To reader.FieldCount - 1
                                row.Add(If(reader.GetValue(i) Is Nothing, "", reader.GetValue(i).ToString()))
                            Next
                            rows.Add(row)
                        End While
                        Dim sheet As DataTable = ToTable(rows)
                        sheet.TableName = reader.Name
                        sheets.Add(sheet)
                    Loop While reader.NextResult()
                End Using
            End Using
            Return sheets
        End Function

        Private Shared Function ToTable(ByVal rows As List(Of List(Of String))) As DataTable
            Dim table As New DataTable()
            If rows.Count = 0 Then Return table
            For Each name As String In rows(0)
                table.Columns.Add(name.Trim())
            Next
            For r As Integer = 1 To rows.Count - 1
                Dim row As DataRow = table.NewRow()
                For c As Integer = 0 To Math.Min(rows(r).Count, table.Columns.Count) - 1
                    ' An empty field is NULL, as the provider gives it.
                    If rows(r)(c) <> "" Then row(c) = rows(r)(c)
                Next
                table.Rows.Add(row)
            Next
            Return table
        End Function

        ''' <summary>
        ''' Splits comma-separated lines into fields. A field may be wrapped in double quotes, with ""
        ''' standing for one quote and line breaks kept inside; blank lines are skipped.
        ''' </summary>
        Private Shared Function ParseCsv(ByVal text As String) As List(Of List(Of String))
            Dim rows As New List(Of List(Of String))
            Using parser As New FileIO.TextFieldParser(New IO.StringReader(text))
                parser.SetDelimiters(",")
                parser.TrimWhiteSpace = False
                While Not parser.EndOfData
                    rows.Add(New List(Of String)(parser.ReadFields()))
                End While
            End Using
            Return rows
        End Function

        Private Shared Function Quote(ByVal arg As String) As String
            Return """" & arg.Replace("""", "\""") & """"
        End Function

        Private Shared Function Run(ByVal command As String, ByVal arguments As String) As String
            Dim info As New Diagnostics.ProcessStartInfo(command, arguments)
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            info.RedirectStandardError = True
            info.StandardOutputEncoding = Text.Encoding.UTF8
            Using p As Diagnostics.Process = Diagnostics.Process.Start(info)
                Dim output As String = p.StandardOutput.ReadToEnd()
                Dim errors As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New IO.IOException(command & ": " & errors)
                Return output
            End Using
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String = ""
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ''' <summary>
        ''' Runs "SELECT col, col FROM table": adds the columns the table lacks, appends the rows and
        ''' returns their count. A missing file, table or column throws.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim query As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(SelectCommand.CommandText, "^\s*SELECT\s+(.+?)\s+FROM\s+(.+?)\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
            If Not query.Success Then Throw New ArgumentException("Unsupported query: " & SelectCommand.CommandText)
            Dim source As DataTable = SelectCommand.Connection.ReadTable(query.Groups(2).Value.Trim("["c, "]"c))
            Dim names As New List(Of String)
            For Each name As String In query.Groups(1).Value.Split(","c)
                name = name.Trim().Trim("["c, "]"c)
                If Not source.Columns.Contains(name) Then Throw New ArgumentException("No value given for column " & name)
                If Not dataTable.Columns.Contains(name) Then dataTable.Columns.Add(name)
                names.Add(name)
            Next
            For Each sourceRow As DataRow In source.Rows
                Dim row As DataRow = dataTable.NewRow()
                For Each name As String In names
                    row(name) = sourceRow(name)
                Next
                dataTable.Rows.Add(row)
            Next
            Return source.Rows.Count
        End Function
    End Class

End Namespace
