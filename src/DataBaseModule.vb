Imports MySql.Data.MySqlClient

'データベース(MySQL)の共通処理
Module DataBaseModule

    'SQL文を実行する。成功すれば True、失敗すればエラーをログに書いて False を返す
    Public Function ExecuteNonQuery(ByVal con As MySqlConnection, ByVal sql As String) As Boolean
        Try
            ' The connection belongs to the caller and is neither opened nor closed here; if it is
            ' not open, the call throws and the function returns False.
            Using cmd As New MySqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            ' Any exception, whether bad SQL or a closed connection, ends here as a timestamped
            ' log line and is not rethrown.
            OutputLog(Now & ": " & ex.Message)
            Return False
        End Try
    End Function

    'SELECT columns FROM tableName condition の結果で ds.Tables(tableName) を置き換える。
    '行があれば True、行がないかエラーなら False を返す
    Public Function FillTablePartial(ByVal ds As DataSet, ByVal tableName As String, ByVal columns As String, _
                                     ByVal condition As String, ByVal connectionString As String) As Boolean
        Try
            Using adapter As New MySqlDataAdapter("SELECT " & columns & " FROM " & tableName & " " & condition, connectionString)
                ' Clearing first makes each call replace the table's rows instead of adding to
                ' them; Fill reuses the table itself and its columns.
                If ds.Tables.Contains(tableName) Then ds.Tables(tableName).Clear()
                ' The adapter opens and closes its own connection from the string, unlike
                ' ExecuteNonQuery.
                Return adapter.Fill(ds, tableName) > 0
            End Using
        Catch ex As Exception
            OutputLog(Now & ": " & ex.Message)
            Return False
        End Try
    End Function

    Public Sub Close(ByVal con As MySqlConnection)
        con.Close()
    End Sub

    '実行ファイルと同じフォルダの MyLog1.log に1行追加する
    Public Sub OutputLog(ByVal text As String)
        IO.File.AppendAllText(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) & "\MyLog1.log", text & vbCrLf)
    End Sub
End Module
