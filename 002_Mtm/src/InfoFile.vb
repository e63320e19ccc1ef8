' Reads records with ID, title, URL and edit-flag columns from an Access database, an Excel
' workbook or a delimited text file through OLE DB, then serves each field by row index.
' GetTableName lets the user pick a table and returns the path prefixed with tbl[name], which Open
' parses to choose the table and fill the shared DataTable. Each connection is tried with the Jet
' provider first and with ACE when Jet fails. The index-based accessors return an empty string or
' False for any index outside 0 to Count - 1.
Imports System.Data.OleDb
Imports System.IO

Public Class InfoFile
    Dim dbCon As New OleDbConnection
    Dim dbCmd As New OleDbCommand
    Dim dbAdp As New OleDbDataAdapter
    Dim dbDat As New DataTable

    ''' <summary>
    ''' Normalized extension set by Open: .mdb for Access, .xls for any Excel variant, otherwise the
    ''' text file's own extension; IsEdited reads it to decide how to interpret the edit column.
    ''' </summary>
    Dim kakuchousi As String

    Function Open(ByVal FileName As String) As Boolean
        Dim accFile As String = FileName
        Dim tableName As String = ""
        ' A name such as tbl[Sheet1$]C:\a.xls is split here: the ] sits at position 12, so the
        ' table name is the 7 characters from position 5 and the path is everything after the
        ' bracket. An empty name, with the bracket at position 5, leaves the whole string as the
        ' path.
        If Mid(accFile, 1, 4) = "acs[" Or Mid(accFile, 1, 4) = "tbl[" Then
            Dim bracketPos As Integer = InStr(accFile, "]")
            If bracketPos > 5 Then
                tableName = Mid(accFile, 5, bracketPos - 5)
                accFile = Mid(accFile, bracketPos + 1)
            End If
        End If

        If Not File.Exists(accFile) Then Return False
        kakuchousi = LCase(Path.GetExtension(accFile))
        ' .accdb shares the Access branch, and comparing only the first four characters keeps
        ' .xlsx or .xlsm on the Excel branch.
        If kakuchousi = ".accdb" Then kakuchousi = ".mdb"
        If Mid(kakuchousi, 1, 4) = ".xls" Then kakuchousi = ".xls"

        Dim connectMdb As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source="
        Dim connectAccdb As String = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source="

        Select Case kakuchousi
            Case ".xls"
                connectMdb = connectMdb & accFile & ";Extended Properties='Excel 8.0;HDR=YES;IMEX=1;'"
                connectAccdb = connectAccdb & accFile & ";Extended Properties='Excel 12.0;HDR=YES;IMEX=1;'"
                ' Excel sheet names such as Sheet1$ must be bracketed in the SELECT.
                tableName = "[" & tableName & "]"

            Case ".mdb"
                connectMdb = connectMdb & accFile
                connectAccdb = connectAccdb & accFile

            Case Else
                ' For text files the OLE DB data source is the folder, and the file itself is
                ' queried as the table.
                tableName = Path.GetFileName(accFile)
                accFile = Path.GetDirectoryName(accFile)
                connectMdb = connectMdb & accFile & ";Extended Properties='Text;HDR=YES;FMT=Delimited'"
                connectAccdb = connectAccdb & accFile & ";Extended Properties='Text;HDR=YES;FMT=Delimited'"
        End Select

        Try
            dbCon.ConnectionString = connectMdb
            dbCmd.Connection = dbCon
            dbCmd.CommandText = "SELECT ID, タイトル, URL, 編集 FROM " & tableName
            dbAdp.SelectCommand = dbCmd

            ' Fill appends rows, so the table is emptied first to keep a previous file's rows out.
            dbDat.Clear()
            dbAdp.Fill(dbDat)
        Catch ex As Exception
            Try
                dbCon.ConnectionString = connectAccdb
                dbCmd.Connection = dbCon
                dbCmd.CommandText = "SELECT ID, タイトル, URL, 編集 FROM " & tableName
                dbAdp.SelectCommand = dbCmd

                dbDat.Clear()
                dbAdp.Fill(dbDat)
            Catch ex1 As Exception
                Return False
            End Try
        End Try

        Return True
    End Function

    Function IndexOfId(ByVal IdNum As String) As Integer
        Dim rtn As Integer = -1
        Dim i As Integer
        For i = 0 To Count - 1
            ' Returns the first row whose trimmed ID equals IdNum exactly, or -1 when no row
            ' matches.
            If Trim(dbDat.Rows(i)("ID").ToString) = IdNum Then
                rtn = i
                Exit For
            End If
        Next
        Return rtn
    End Function

    Function Id(ByVal Index As Integer) As String
        If Index >= Count Or Index < 0 Then Return ""
        Return Trim(dbDat.Rows(Index)("ID").ToString)
    End Function

    Function Title(ByVal Index As Integer) As String
        If Index >= Count Or Index < 0 Then Return ""
        Return Trim(dbDat.Rows(Index)("タイトル").ToString)
    End Function

    Function Url(ByVal Index As Integer) As String
        If Index >= Count Or Index < 0 Then Return ""
        Return Trim(dbDat.Rows(Index)("URL").ToString)
    End Function

    Function Thread(ByVal Index As Integer) As String
        If Index >= Count Or Index < 0 Then Return ""
        If InStr(Url(Index), "/") = 0 Then Return ""
        ' The URL is held as thread/number; this returns the part before the first slash.
        Return Left(Url(Index), InStr(Url(Index), "/") - 1)
    End Function

    Function Num(ByVal Index As Integer) As String
        If Index >= Count Or Index < 0 Then Return ""
        ' With no slash InStr yields 0, so Mid starts at position 1 and the whole URL is returned.
        Return Mid(Url(Index), InStr(Url(Index), "/") + 1)
    End Function

    Function IsEdited(ByVal Index As Integer) As Boolean
        If Index >= Count Or Index < 0 Then Return False
        ' Access supplies a Boolean column; for other sources any non-empty cell counts as edited.
        If kakuchousi = ".mdb" Then
            Return CBool(dbDat.Rows(Index)("編集"))
        ElseIf dbDat.Rows(Index)("編集").ToString = "" Then
            Return False
        End If
        Return True
    End Function

    ReadOnly Property Count As Integer
        Get
            Return dbDat.Rows.Count
        End Get
    End Property

    Function GetTableName(ByVal FileName As String) As String

        Dim connectMdb As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FileName
        Dim connectAccdb As String = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & FileName
        If Mid(LCase(Path.GetExtension(FileName)), 1, 4) = ".xls" Then
            connectMdb = connectMdb & ";Extended Properties='Excel 8.0;HDR=YES;IMEX=1;'"
            connectAccdb = connectAccdb & ";Extended Properties='Excel 12.0;HDR=YES;IMEX=1;'"
        End If

        Try
            dbCon.ConnectionString = connectMdb
            dbCon.Open()
            ' dbDat is replaced by the schema table here, so Count and the row accessors reflect
            ' table names until Open is called.
            dbDat = dbCon.GetSchema("Tables")
            dbCon.Close()
            Dim tbframe As New tableview
            ' The list is shared and read by tableview's Load handler, so it must be filled before
            ' ShowDialog.
            tableview.TableNames.Clear()
            Dim i As Integer
            For i = 0 To dbDat.Rows.Count - 1
                Dim strtablename As String = dbDat.Rows(i)("TABLE_NAME").ToString
                ' Names starting with MSys are Access system tables and are not offered.
                If Mid(strtablename, 1, 4) = "MSys" Then Continue For
                tableview.TableNames.Add(strtablename)
            Next

            If tbframe.ShowDialog = DialogResult.OK Then
                ' Prefixes the path in the form Open parses; if the dialog is not confirmed, the
                ' plain path is returned.
                FileName = "tbl[" & tableview.Tablename & "]" & FileName
            End If
            tbframe.Dispose()
        Catch ex As Exception
            Try
                dbCon.ConnectionString = connectAccdb
                dbCon.Open()
                dbDat = dbCon.GetSchema("Tables")
                dbCon.Close()
                Dim tbframe As New tableview
                tableview.TableNames.Clear()
                Dim i As Integer
                For i = 0 To dbDat.Rows.Count - 1
                    Dim strtablename As String = dbDat.Rows(i)("TABLE_NAME").ToString
                    If Mid(strtablename, 1, 4) = "MSys" Then Continue For
                    tableview.TableNames.Add(strtablename)
                Next

                If tbframe.ShowDialog = DialogResult.OK Then
                    FileName = "tbl[" & tableview.Tablename & "]" & FileName
                End If
                tbframe.Dispose()
            Catch ex1 As Exception
                ' When both providers fail, the error text is returned in place of a path.
                Return ex1.Message
            End Try
        End Try

        Return FileName
    End Function

End Class
