' Reads rows of the PostgreSQL table FZ事業要件情報 that match a 事業コード, 分類コード, 年度, 区分０１ and 区分０２, and
' maps each row into an EOFZJigyoYokenJohou entity. Both functions build the same SELECT, bind the
' four string keys as parameters, fill a DataSet through an NpgsqlDataAdapter, then copy columns
' into the entity by position through its setters. get事業要件351 returns every matching row as a
' list, while get事業要件352 returns only the first row as one entity. Both return Nothing when
' nothing matches, so callers must test for Nothing before use. The positional mapping reads
' column indexes 0 to 117 of SELECT *, which ties the code to the table's column order.
Option Explicit On
Option Strict On

Imports Npgsql
Imports 請求ソフト.共通クラス

''' <summary>
''' The module has no fields; each call creates its own connection, adapter and DataSet, so the two
''' functions share no state and can be called in any order.
''' </summary>
Module FZ事業要件情報

    ''' <summary>
    ''' FZ事業要件情報取得 (351)
    '''  </summary>
    ''' <param name="i事業コード">事業コード</param>
    ''' <param name="i分類コード">分類コード</param>
    ''' <param name="i年度">	年度</param>
    ''' <param name="i区分０１">区分０１</param>
    ''' <param name="i区分０２">区分０２</param>
    ''' <returns>Listクラス</returns>
    ''' <remarks>
    '''FZ事業要件情報取得 SQL作成
    ''' </remarks>
    Public Function get事業要件351(ByVal i事業コード As String,
                                  ByVal i分類コード As String,
                                  ByVal i年度 As Integer,
                                  ByVal i区分０１ As String,
                                  ByVal i区分０２ As String) _
                                  As List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)

        ' One entity instance serves every row: each pass overwrites all of its setters, and the
        ' list receives eo.Clone rather than eo itself.
        Dim eo As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim eol As New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)
        ' Each fragment is prefixed with vbCrLf, so the statement text begins with a line break
        ' and spans several lines, which PostgreSQL accepts as whitespace.
        Dim sSQL As String = ""
        sSQL &= vbCrLf & " SELECT "
        sSQL &= vbCrLf & " *"
        ' The table and column names are non-ASCII, so they are double-quoted to make PostgreSQL
        ' match the identifiers exactly as written.
        sSQL &= vbCrLf & " FROM ""FZ事業要件情報"""
        sSQL &= vbCrLf & " where ""事業コード""=@p1"
        sSQL &= vbCrLf & " and   ""分類コード""=@p2"
        ' 年度 is an Integer and is written into the text as its decimal digits, e.g. i年度 = 30 gives
        ' "年度" = 30; only the four string keys go through @p1 to @p4.
        sSQL &= vbCrLf & " and   ""年度"" = " & i年度
        sSQL &= vbCrLf & " and   ""区分０１""=@p3"
        sSQL &= vbCrLf & " and   ""区分０２""=@p4"


        ' DataAdapter.Fill opens a closed connection itself and closes it again when done, which
        ' is why no explicit Open appears here.
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim sqlComm As New Npgsql.NpgsqlCommand
        Dim sqlDs As New DataSet
        Dim adapter As New Npgsql.NpgsqlDataAdapter(sSQL, con)
        ' NpgsqlDbType.Unknown sends the value without a declared type, so PostgreSQL resolves it
        ' against the compared column; a Nothing argument becomes an empty string and then matches
        ' only rows whose column holds an empty string, never rows where it is NULL.
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p1", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i事業コード, "")})
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p2", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i分類コード, "")})
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p3", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i区分０１, "")})
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p4", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i区分０２, "")})

        ' The DataTable is named FZ事業変数情報 here, but every later read goes through Tables(0), so
        ' that name has no effect on the mapping.
        adapter.Fill(sqlDs, "FZ事業変数情報")

        ' Rows.Count cannot be negative, so this branch is taken exactly when the query matched no
        ' rows.
        If sqlDs.Tables(0).Rows.Count <= 0 Then
            'データ無し
            LogClass.OutDebugLog("データ抽出 終了/ -1", "")
            ' Nothing is returned rather than an empty list, so a caller that iterates the result
            ' without a Nothing check fails on the no-match case.
            Return Nothing
        End If

        'データあり
        For i As Integer = 0 To sqlDs.Tables(0).Rows.Count - 1

            ' col must restart at 0 for each row, because every field read below advances it by
            ' one; without the reset the second row would start reading at index 118.
            Dim col As Integer = 0

            ' 事業コード is read with ToString, so a DBNull becomes an empty string here, whereas the
            ' CStr and CInt reads below throw InvalidCastException on DBNull.
            eo.set事業コード(sqlDs.Tables(0).Rows(i)(col).ToString)
            With eo
                ' 分類コード is bound as a String in the query but read back with CInt, so the column
                ' value must convert to an Integer; non-numeric text or NULL throws here.
                col += 1 : .set分類コード(CInt(sqlDs.Tables(0).Rows(i)(col)))
                ' 年度 is matched as an Integer in the WHERE clause but read back with CStr, so the
                ' entity receives its text form.
                col += 1 : .set年度(CStr(sqlDs.Tables(0).Rows(i)(col)))
                ' 区分０１ to 区分１２ occupy indexes 3 to 14: 区分０１ is read at col 3 and 区分１２ at col 14.
                col += 1 : .set区分０１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分０９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分１０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分１１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set区分１２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                ' 項目n is read at index 14 + n, e.g. 項目０１ at 15, 項目５０ at 64, 項目１００ at 114;
                ' inserting or reordering a table column shifts every read after it.
                col += 1 : .set項目０１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目０９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目２９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目３９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目４９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目５９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目６９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目７９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目８９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９０(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９１(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９２(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９３(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９４(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９５(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９６(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９７(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９８(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目９９(CStr(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set項目１００(CStr(sqlDs.Tables(0).Rows(i)(col)))
                ' 更新年月日 at index 115 and 更新時刻 at index 116 are read with CInt, so both columns
                ' must hold values that convert to Integer.
                col += 1 : .set更新年月日(CInt(sqlDs.Tables(0).Rows(i)(col)))
                col += 1 : .set更新時刻(CInt(sqlDs.Tables(0).Rows(i)(col)))
                ' 更新者職員番号 is the last field mapped, at index 117; any table columns after it are
                ' not read.
                col += 1 : .set更新者職員番号(CStr(sqlDs.Tables(0).Rows(i)(col)))
                ' This final step leaves col at 118, one past the last index read, and the value
                ' is not read again before the reset at the top of the next row.
                col += 1
            End With

            ' Rows are appended in the order the DataTable holds them; the query has no ORDER BY,
            ' so that order is whatever PostgreSQL returns.
            eol.Add(eo.Clone)

        Next

        ' Assigning to the function name sets the return value, a list with one entry per matched
        ' row, never empty on this path.
        get事業要件351 = eol

    End Function

    ''' <summary>
    ''' FZ事業要件情報取得 (352)
    '''  </summary>
    ''' <param name="i事業コード">事業コード</param>
    ''' <param name="i分類コード">分類コード</param>
    ''' <param name="i年度">	年度</param>
    ''' <param name="i区分０１">区分０１</param>
    ''' <param name="i区分０２">区分０２</param>
    ''' <returns>Listクラス</returns>
    ''' <remarks>
    '''FZ事業要件情報取得 SQL作成
    ''' </remarks>
    Public Function get事業要件352(ByVal i事業コード As String,
                                  ByVal i分類コード As String,
                                  ByVal i年度 As Integer,
                                  ByVal i区分０１ As String,
                                  ByVal i区分０２ As String) _
                                  As 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ' Only this one entity is filled and returned as its Clone.
        Dim eo As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim eol As New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)
        Dim sSQL As String = ""
        sSQL &= vbCrLf & " SELECT "
        sSQL &= vbCrLf & " *"
        sSQL &= vbCrLf & " FROM ""FZ事業要件情報"""
        sSQL &= vbCrLf & " where ""事業コード""=@p1"
        sSQL &= vbCrLf & " and   ""分類コード""=@p2"
        ' As in get事業要件351, 年度 is written into the text as Integer digits while the string keys
        ' use @p1 to @p4.
        sSQL &= vbCrLf & " and   ""年度"" = " & i年度
        sSQL &= vbCrLf & " and   ""区分０１""=@p3"
        sSQL &= vbCrLf & " and   ""区分０２""=@p4"


        ' Fill manages opening and closing this connection in the same way as in get事業要件351.
        Dim con As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim sqlComm As New Npgsql.NpgsqlCommand
        Dim sqlDs As New DataSet
        Dim adapter As New Npgsql.NpgsqlDataAdapter(sSQL, con)
        ' A Nothing key becomes an empty string, so it matches only empty-string column values and
        ' never NULL.
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p1", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i事業コード, "")})
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p2", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i分類コード, "")})
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p3", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i区分０１, "")})
        adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("p4", NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = If(i区分０２, "")})

        ' The DataTable name passed here is not used, because the reads below go through
        ' Tables(0).
        adapter.Fill(sqlDs, "FZ事業変数情報")

        ' A count of zero is the only case that reaches this branch, meaning no row matched the
        ' keys.
        If sqlDs.Tables(0).Rows.Count <= 0 Then
            'データ無し
            LogClass.OutDebugLog("データ抽出 終了/ -1", "")
            ' Callers get Nothing instead of an entity when nothing matches, so the result must be
            ' checked before any getter is called on it.
            Return Nothing
        End If

        'データあり
        Dim i As Integer = 0
        ' i stays at 0, so only the first matched row is mapped; further matching rows are
        ' ignored, and without ORDER BY which row comes first is up to PostgreSQL.
        Dim col As Integer = 0

        ' ToString turns a DBNull 事業コード into an empty string; every later field read throws
        ' InvalidCastException on DBNull instead.
        eo.set事業コード(sqlDs.Tables(0).Rows(i)(col).ToString)
        With eo
            ' 分類コード is converted with CInt although it was bound as a String, so the stored value
            ' must be convertible to Integer.
            col += 1 : .set分類コード(CInt(sqlDs.Tables(0).Rows(i)(col)))
            ' 年度 comes back as text through CStr even though the query compared it as an Integer.
            col += 1 : .set年度(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分０９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分１０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分１１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set区分１２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            ' The column layout matches get事業要件351: 区分 at indexes 3 to 14, 項目n at 14 + n, e.g.
            ' 項目２５ at 39.
            col += 1 : .set項目０１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目０９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目２９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目３９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目４９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目５９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目６９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目７９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目８９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９０(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９１(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９２(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９３(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９４(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９５(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９６(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９７(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９８(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目９９(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set項目１００(CStr(sqlDs.Tables(0).Rows(i)(col)))
            ' 更新年月日 and 更新時刻 are read from indexes 115 and 116 with CInt; 更新者職員番号 at 117 is the
            ' last column read.
            col += 1 : .set更新年月日(CInt(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set更新時刻(CInt(sqlDs.Tables(0).Rows(i)(col)))
            col += 1 : .set更新者職員番号(CStr(sqlDs.Tables(0).Rows(i)(col)))
            col += 1
        End With

        ' The caller receives eo.Clone rather than the local instance itself.
        get事業要件352 = eo.Clone

    End Function

End Module
