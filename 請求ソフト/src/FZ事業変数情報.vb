' Reads rows of the PostgreSQL table "FZ事業変数情報" through Npgsql, one query per call, filtered by
' business code, classification code, year and one or two category codes. The three range lookups
' (150, 151, 152) also require a numeric key to lie between 項目０１ and 項目０２, and return one named
' column of the first matching row as a trimmed string, or "" when nothing matches. Functions 155
' and 201 skip the range test and return "0" on no match. get事業変数250 maps whole rows into a list
' of EOFZJigyoYokenJohou objects, optionally limited to the 区分０３ values parsed by 区分リスト分割. Each
' call builds its own connection from DBCONNECTION, and the adapter opens it for the query.
Imports Npgsql

Module FZ事業変数情報
  '---------------------------------------------------------------------------
  ' ユーザ定義変数の取得
  '     i事業コード　: 事業コード
  '     i分類コード  : 分類コード
  '     i年度        : 年度
  '     i区分０１　 : 区分０１
  '     i区分０２  　: 区分０２
  '     iKey        : 区分０３ 所定時間
  '     iValue情報     :項目取得項目   開始時間 項目０１  終了時間　項目０２
  ' 返り値: String 
  ' 機能: 定員区分に対する項目取得項目を取得する
  '---------------------------------------------------------------------------
  Public Function get事業変数150_定員区分(i事業コード As String, i分類コード As String, i年度 As Integer, i区分０１ As String, i区分０２ As String, iKey As String _
                                           , iValue As String) As String
    ' The range lookups differ from one another only in their header text; the query, binding and
    ' return rules are the same for each.
    Dim sql As String
    Dim rtn As String

    ' The SQL is built line by line with vbCrLf. String inputs are embedded as quoted literals
    ' with each single quote doubled, so A'B becomes 'A''B'. The Integer year is appended as a
    ' bare number.
    sql = ""
    sql = sql & vbCrLf & " SELECT "
    sql = sql & vbCrLf & " *"
    sql = sql & vbCrLf & " FROM ""FZ事業変数情報"""
    sql = sql & vbCrLf & " where ""事業コード""='" & Replace(i事業コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""分類コード""='" & Replace(i分類コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""年度"" = " & i年度
    sql = sql & vbCrLf & " and   ""区分０１""='" & Replace(i区分０１, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""区分０２""='" & Replace(i区分０２, "'", "''") & "'"
    ' The key is the one bound value here. It and both range columns are cast to numeric so the
    ' test compares numbers, not text: key "5" matches a row with 項目０１ "1" and 項目０２ "10", which a
    ' text comparison would miss. BETWEEN includes both ends, so key 10 also matches that row. A
    ' key that is not numeric text makes the cast fail, and Fill then throws.
    sql = sql & vbCrLf & " and   cast(@key as numeric) between cast(""項目０１"" as numeric) and cast(""項目０２"" as numeric)"
    'Open Connection 
    Dim myConnection As New NpgsqlConnection(DBCONNECTION)
    Dim myCommand = New NpgsqlCommand
    Dim myDataSet = New DataSet
    Dim myAdapter = New NpgsqlDataAdapter(sql, myConnection)
    ' Binds iKey as text to @key in the SQL. The cast above turns it into a number on the server.
    myAdapter.SelectCommand.Parameters.AddWithValue("key", iKey)
    'Execute the Query 
    myAdapter.Fill(myDataSet, "FZ事業変数情報")

    ' 1行もデータが無い場合は　処理を抜ける
    If 0 < myDataSet.Tables(0).Rows.Count Then
      ' Only the first row is read. There is no ORDER BY, so if several ranges contain the key,
      ' the database decides which row comes first. iValue must be a column name in the result, or
      ' Item throws. A null column becomes "" through DBNull.ToString.
      rtn = myDataSet.Tables(0).Rows(0).Item(iValue).ToString().Trim()
    Else
      ' A caller cannot tell "no matching row" from "column empty or blank", because both give "".
      rtn = ""
      Return rtn
    End If

    ' The value from the first matching row, with surrounding spaces removed.
    Return rtn
  End Function

  '---------------------------------------------------------------------------
  ' ユーザ定義変数の取得
  '     i事業コード　: 事業コード
  '     i分類コード  : 分類コード
  '     i年度        : 年度
  '     i区分０１　 : 区分０１
  '     i区分０２  　: 区分０２
  '     iKey        : 区分０３ 年齢で処理
  '     iValue情報     :項目取得項目   開始時間 項目０１  終了時間　項目０２
  ' 返り値: String 
  ' 機能: 年齢区分に対する項目取得項目を取得する
  '---------------------------------------------------------------------------
  Public Function get事業変数151_年齢区分(i事業コード As String, i分類コード As String, i年度 As Integer, i区分０１ As String, i区分０２ As String, iKey As String _
                                           , iValue As String) As String
    ' Same query, binding and return rules as get事業変数150_定員区分; per the header, iKey here carries
    ' an age.
    Dim sql As String
    Dim rtn As String

    sql = ""
    sql = sql & vbCrLf & " SELECT "
    sql = sql & vbCrLf & " *"
    sql = sql & vbCrLf & " FROM ""FZ事業変数情報"""
    sql = sql & vbCrLf & " where ""事業コード""='" & Replace(i事業コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""分類コード""='" & Replace(i分類コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""年度"" = " & i年度
    sql = sql & vbCrLf & " and   ""区分０１""='" & Replace(i区分０１, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""区分０２""='" & Replace(i区分０２, "'", "''") & "'"
    ' With an age key of 3, a row whose 項目０１ is "0" and 項目０２ is "5" matches, because the bounds
    ' are inclusive and compared numerically.
    sql = sql & vbCrLf & " and   cast(@key as numeric) between cast(""項目０１"" as numeric) and cast(""項目０２"" as numeric)"
    'Open Connection 
    Dim myConnection As New NpgsqlConnection(DBCONNECTION)
    Dim myCommand = New NpgsqlCommand
    Dim myDataSet = New DataSet
    Dim myAdapter = New NpgsqlDataAdapter(sql, myConnection)
    myAdapter.SelectCommand.Parameters.AddWithValue("key", iKey)
    'Execute the Query 
    myAdapter.Fill(myDataSet, "FZ事業変数情報")

    ' 1行もデータが無い場合は　処理を抜ける
    If 0 < myDataSet.Tables(0).Rows.Count Then
      ' First matching row only; a null or blank column gives "".
      rtn = myDataSet.Tables(0).Rows(0).Item(iValue).ToString().Trim()
    Else
      rtn = ""
      Return rtn
    End If

    Return rtn
  End Function

  '---------------------------------------------------------------------------
  ' ユーザ定義変数の取得
  '     i事業コード　: 事業コード
  '     i分類コード  : 分類コード
  '     i年度        : 年度
  '     i区分０１　 : 区分０１
  '     i区分０２  　: 区分０２
  '     iKey        : 区分０３ 休日保育区分で処理
  '     iValue情報     :項目取得項目   開始時間 項目０１  終了時間　項目０２
  ' 返り値: String 
  ' 機能: 休日保育用定員区分に対する項目取得項目を取得する
  '---------------------------------------------------------------------------
  Public Function get事業変数152_休日保育用定員区分(i事業コード As String, i分類コード As String, i年度 As Integer, i区分０１ As String, i区分０２ As String, iKey As String _
                                           , iValue As String) As String
    ' Same query, binding and return rules as get事業変数150_定員区分; per the header, iKey here is the
    ' holiday-care category.
    Dim sql As String
    Dim rtn As String

    sql = ""
    sql = sql & vbCrLf & " SELECT "
    sql = sql & vbCrLf & " *"
    sql = sql & vbCrLf & " FROM ""FZ事業変数情報"""
    sql = sql & vbCrLf & " where ""事業コード""='" & Replace(i事業コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""分類コード""='" & Replace(i分類コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""年度"" = " & i年度
    sql = sql & vbCrLf & " and   ""区分０１""='" & Replace(i区分０１, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""区分０２""='" & Replace(i区分０２, "'", "''") & "'"
    sql = sql & vbCrLf & " and   cast(@key as numeric) between cast(""項目０１"" as numeric) and cast(""項目０２"" as numeric)"
    'Open Connection 
    Dim myConnection As New NpgsqlConnection(DBCONNECTION)
    Dim myCommand = New NpgsqlCommand
    Dim myDataSet = New DataSet
    Dim myAdapter = New NpgsqlDataAdapter(sql, myConnection)
    myAdapter.SelectCommand.Parameters.AddWithValue("key", iKey)
    'Execute the Query 
    myAdapter.Fill(myDataSet, "FZ事業変数情報")

    ' 1行もデータが無い場合は　処理を抜ける
    If 0 < myDataSet.Tables(0).Rows.Count Then
      ' First matching row only; an unknown iValue column name throws from Item.
      rtn = myDataSet.Tables(0).Rows(0).Item(iValue).ToString().Trim()
    Else
      rtn = ""
      Return rtn
    End If

    Return rtn
  End Function

  '---------------------------------------------------------------------------
  ' ユーザ定義変数の取得
  '     i事業コード　: 事業コード
  '     i分類コード  : 分類コード
  '     i年度        : 年度
  '     i区分０１　 : 区分０１
  '     iValue      : 項目取得項目
  ' 返り値: String 
  ' 機能: 基本時間分上限を取得する
  '---------------------------------------------------------------------------
  Public Function get事業変数155(i事業コード As String, i分類コード As String, i年度 As Integer, i区分０１ As String _
                               , iValue As String) As String
    ' No range test and no bound parameter. Rows are matched on business code, classification
    ' code, year and 区分０１ only, so any 区分０２ value qualifies.
    Dim sql As String
    Dim rtn As String

    sql = ""
    sql = sql & vbCrLf & " SELECT "
    sql = sql & vbCrLf & " *"
    sql = sql & vbCrLf & " FROM ""FZ事業変数情報"""
    sql = sql & vbCrLf & " where ""事業コード""='" & Replace(i事業コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""分類コード""='" & Replace(i分類コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""年度"" = " & i年度
    ' Without a 区分０２ condition, several rows can match; only the first returned is used.
    sql = sql & vbCrLf & " and   ""区分０１""='" & Replace(i区分０１, "'", "''") & "'"
    'Open Connection 
    Dim myConnection As New NpgsqlConnection(DBCONNECTION)
    Dim myCommand = New NpgsqlCommand
    Dim myDataSet = New DataSet
    Dim myAdapter = New NpgsqlDataAdapter(sql, myConnection)
    'Execute the Query 
    myAdapter.Fill(myDataSet, "FZ事業変数情報")

    ' 1行もデータが無い場合は　処理を抜ける
    If 0 < myDataSet.Tables(0).Rows.Count Then
      ' Takes the column named by iValue from the first row and trims it.
      rtn = myDataSet.Tables(0).Rows(0).Item(iValue).ToString().Trim()
    Else
      ' Assigning Integer 0 to the String result converts it to "0". Unlike the range lookups, no
      ' match therefore yields "0", which numeric parsing by a caller reads as zero.
      rtn = 0
      Return rtn
    End If

    Return rtn
  End Function

  '---------------------------------------------------------------------------
  ' ユーザ定義変数の取得
  '     i事業コード　: 事業コード
  '     i分類コード  : 分類コード
  '     i年度        : 年度
  '     i区分０１　 : 区分０１
  '     i区分０２  　: 区分０２
  '     iValue      : 項目取得項目
  ' 返り値: String 
  ' 機能: 加算率を取得する
  '---------------------------------------------------------------------------
  Public Function get事業変数201_加算率(i事業コード As String, i分類コード As String, i年度 As Integer, i区分０１ As String, i区分０２ As String _
                                           , iValue As String) As String
    ' Matches on business code, classification code, year, 区分０１ and 区分０２, with no key range.
    Dim sql As String
    Dim rtn As String

    sql = ""
    sql = sql & vbCrLf & " SELECT "
    sql = sql & vbCrLf & " *"
    sql = sql & vbCrLf & " FROM ""FZ事業変数情報"""
    sql = sql & vbCrLf & " where ""事業コード""='" & Replace(i事業コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""分類コード""='" & Replace(i分類コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""年度"" = " & i年度
    sql = sql & vbCrLf & " and   ""区分０１""='" & Replace(i区分０１, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""区分０２""='" & Replace(i区分０２, "'", "''") & "'"
    'Open Connection 
    Dim myConnection As New NpgsqlConnection(DBCONNECTION)
    Dim myCommand = New NpgsqlCommand
    Dim myDataSet = New DataSet
    Dim myAdapter = New NpgsqlDataAdapter(sql, myConnection)
    'Execute the Query 
    myAdapter.Fill(myDataSet, "FZ事業変数情報")

    ' 1行もデータが無い場合は　処理を抜ける
    If 0 < myDataSet.Tables(0).Rows.Count Then
      ' First matching row only; a null column gives "" here, not "0".
      rtn = myDataSet.Tables(0).Rows(0).Item(iValue).ToString().Trim()
    Else
      ' As in get事業変数155, the Integer 0 becomes the string "0" when no row matches.
      rtn = 0
      Return rtn
    End If

    Return rtn
  End Function

  '---------------------------------------------------------------------------
  ' ユーザ定義変数の取得
  '     i事業コード　: 事業コード
  '     i分類コード  : 分類コード
  '     i年度        : 年度
  '     i区分０１　 : 区分０１
  '     i区分０２  　: 区分０２
  '     i保育所変数種別 : 区分０３ の絞り込み（省略時は全件）
  ' 返り値: List(Of EOFZJigyoYokenJohou) 
  ' 機能: 条件に一致する事業変数情報の一覧を取得する
  '---------------------------------------------------------------------------
  Public Function get事業変数250(i事業コード As String, i分類コード As String _
                               , i年度 As Integer, i区分０１ As String, i区分０２ As String _
                               , Optional i保育所変数種別 As String = "") As List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)
    ' One instance is reused across all rows. Each row's setters overwrite its fields, and the
    ' list receives what Clone returns after each row.
    Dim instEOFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
    Dim lstEOFZJigyoYokenJohou As New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)
    Dim sql As String
    sql = ""
    sql = sql & vbCrLf & " SELECT "
    sql = sql & vbCrLf & " *"
    sql = sql & vbCrLf & " FROM ""FZ事業変数情報"""
    sql = sql & vbCrLf & " where ""事業コード""='" & Replace(i事業コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""分類コード""='" & Replace(i分類コード, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""年度"" = " & i年度
    sql = sql & vbCrLf & " and   ""区分０１""='" & Replace(i区分０１, "'", "''") & "'"
    sql = sql & vbCrLf & " and   ""区分０２""='" & Replace(i区分０２, "'", "''") & "'"
    ' The 区分０３ filter is added only for a non-empty argument. With the default "", rows with any
    ' 区分０３ are returned.
    If i保育所変数種別 <> "" Then
      ' ANY(@kinds) compares 区分０３ against each element of an array parameter, so the caller passes
      ' a list and never splices it into the SQL.
      sql = sql & vbCrLf & " and   ""区分０３"" = ANY(@kinds)"
    End If
    ' Sort by 項目１００ read as a number, treating a trimmed blank as 0, then by 区分０３ read as a
    ' number. Rows with 項目１００ "", "2" and "1" come out as 0, 1, 2. A 区分０３ of "10" sorts after "9",
    ' which text ordering would reverse.
    sql = sql & vbCrLf & " ORDER BY CASE TRIM(""項目１００"") WHEN '' THEN 0 ELSE TO_NUMBER(TRIM(""項目１００""),'9999999999') END, TO_NUMBER(TRIM(""区分０３""),'9999999999') "

    'Open Connection 
    Dim myConnection As New NpgsqlConnection(DBCONNECTION)
    Dim myCommand = New NpgsqlCommand
    Dim myDataSet = New DataSet
    Dim myAdapter = New NpgsqlDataAdapter(sql, myConnection)
    If i保育所変数種別 <> "" Then
      ' The same emptiness check as the SQL clause, so @kinds is bound only when it is referenced.
      ' 区分リスト分割 turns "'1','3'" into {"1","3"}, sent as a text array.
      myAdapter.SelectCommand.Parameters.AddWithValue("kinds", 区分リスト分割(i保育所変数種別))
    End If
    'Execute the Query 
    myAdapter.Fill(myDataSet, "FZ事業要件情報")

    ' 1行もデータが無い場合は　処理を抜ける
    Dim i As Integer
    Dim ii As Integer
    ' With zero rows the function returns Nothing rather than an empty list, so callers must test
    ' for Nothing before iterating.
    If 0 < myDataSet.Tables(0).Rows.Count Then
      'クラス設定
      For i = 0 To myDataSet.Tables(0).Rows.Count - 1
        ' Columns are read by position from SELECT *, so the mapping depends on the table's
        ' physical column order. Positions are 0 事業コード, 1 分類コード, 2 年度, 3–14 区分０１–１２, 15–114
        ' 項目０１–１００, 115 更新年月日, 116 更新時刻 and 117 更新者職員番号. Adding or reordering a column shifts
        ' every later position. ii is reset to 0 for each row.
        ii = 0
        instEOFZJigyoYokenJohou.set事業コード(myDataSet.Tables(0).Rows(i).Item(ii).ToString())
        ii += 1
        ' The SQL compares 分類コード as a quoted literal, but here it is converted with CInt, so
        ' numeric text such as "12" becomes 12. A null value makes CInt throw and ends the whole
        ' call.
        instEOFZJigyoYokenJohou.set分類コード(CInt(myDataSet.Tables(0).Rows(i).Item(ii)))
        ii += 1
        ' From here on, values are passed to the setters as the raw objects from the row, without
        ' ToString or CInt at this point.
        instEOFZJigyoYokenJohou.set年度(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        ' 区分０３ is the column the optional @kinds filter and the secondary sort both use.
        instEOFZJigyoYokenJohou.set区分０３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分０９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分１０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分１１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set区分１２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目０９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目１９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目２９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目３９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目４９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目５９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目６９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目７９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目８９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９０(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９１(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９２(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９３(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９４(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９５(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９６(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９７(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９８(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        instEOFZJigyoYokenJohou.set項目９９(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        ' 項目１００ is the column the primary sort reads; it is stored here like any other item.
        instEOFZJigyoYokenJohou.set項目１００(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        ' The update date and time go through CInt, so a null in either column throws, just as
        ' 分類コード does.
        instEOFZJigyoYokenJohou.set更新年月日(CInt(myDataSet.Tables(0).Rows(i).Item(ii)))
        ii += 1
        instEOFZJigyoYokenJohou.set更新時刻(CInt(myDataSet.Tables(0).Rows(i).Item(ii)))
        ii += 1
        ' The last column read, at position 117; ii is advanced once more but not used again for
        ' this row.
        instEOFZJigyoYokenJohou.set更新者職員番号(myDataSet.Tables(0).Rows(i).Item(ii))
        ii += 1
        ' The clone is taken after all setters have run, so it holds this row's complete values
        ' before the next iteration overwrites the shared instance.
        lstEOFZJigyoYokenJohou.Add(instEOFZJigyoYokenJohou.Clone())

      Next

      ' The list follows the ORDER BY above: by 項目１００, then by 区分０３.
      Return lstEOFZJigyoYokenJohou
    Else
      ' Logs a debug line for the no-rows case before returning Nothing.
      LogClass.OutDebugLog("データ抽出 終了/ -1", "")
      Return Nothing
    End If
  End Function

  '---------------------------------------------------------------------------
  ' カンマ区切りの区分リストを値の配列に分割する（引用符は取り除く）
  '---------------------------------------------------------------------------
  Private Function 区分リスト分割(iList As String) As String()
    ' Splits a comma-separated list into values for the ANY(@kinds) array. For example " '1', '2'
    ' ,3" becomes {"1","2","3"}.
    Dim items As New List(Of String)
    ' Splitting happens before quote handling, so a comma inside quotes still splits. An empty
    ' piece, such as one from a trailing comma, is kept as an empty string.
    For Each part As String In iList.Split(","c)
      Dim item As String = part.Trim()
      ' Only a piece of at least two characters, quoted at both ends, is unquoted; a lone "'"
      ' stays as it is. Inside the quotes, doubled quotes collapse, so "'a''b'" becomes a'b.
      If item.Length >= 2 AndAlso item.StartsWith("'") AndAlso item.EndsWith("'") Then
        item = item.Substring(1, item.Length - 2).Replace("''", "'")
      End If
      items.Add(item)
    Next
    ' The array keeps the input order and any duplicates; ANY tolerates both.
    Return items.ToArray()
  End Function
End Module
