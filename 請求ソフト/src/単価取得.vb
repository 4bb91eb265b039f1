' Looks up rows of business variable data by business code, category code, year and up to eleven
' 区分 values, and prorates a monthly amount by working days. j and 単価取得2 behave the same way: they
' check the three required keys, build a SELECT on "FZ事業変数情報", fill a DataSet, and copy the first
' row by column position into the object the caller passed. get事業実施条件情報 gets its candidate list
' from FZ事業要件情報.get事業要件351, then filters and picks one element in memory. getHiwariKingk reads
' facility data through Get_SHISETSU_Info and the month's m_calendar row, counts working days
' between move-in and leaving, and scales the amount by a per-day percentage. The module has no
' fields, so no state carries over between calls.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Module 単価取得
    ''' <summary>
    ''' Returns 0 after copying one row into p_eoFZ事業変数情報, or -1 when a required key is empty or
    ''' nothing matches. Empty 区分 arguments add no condition. A non-empty 適用年月 limits 区分１２ to values
    ''' at or below it. Among the matches, the row with the greatest 区分１２ is copied, so the caller
    ''' gets the latest entry that applies up to that month.
    ''' </summary>
    Public Function j( _
                        ByVal p_str事業コード As String, _
                        ByVal p_str分類コード As String, _
                        ByVal p_str年度 As String, _
                        ByVal p_str区分01 As String, _
                        ByVal p_str区分02 As String, _
                        ByVal p_str区分03 As String, _
                        Optional ByVal p_str区分04 As String = "", _
                        Optional ByVal p_str区分05 As String = "", _
                        Optional ByVal p_str区分06 As String = "", _
                        Optional ByVal p_str区分07 As String = "", _
                        Optional ByVal p_str区分08 As String = "", _
                        Optional ByVal p_str区分09 As String = "", _
                        Optional ByVal p_str区分10 As String = "", _
                        Optional ByVal p_str区分11 As String = "", _
                        Optional ByVal p_str適用年月 As String = "", _
                        Optional ByRef p_eoFZ事業変数情報 As 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou = Nothing _
                     ) As Integer

        LogClass.OutDebugLog("単価取得 開始 " & p_str分類コード, "")

        Dim rtn単価取得 As Integer = 0

        ' VB's string = operator treats Nothing as "", so a Nothing key also counts as empty here
        ' and in the 区分 checks below. This path returns -1 without touching the database.
        If String.Empty = p_str事業コード OrElse _
           String.Empty = p_str分類コード OrElse _
           String.Empty = p_str年度 Then
            rtn単価取得 = -1
            LogClass.OutDebugLog("単価取得 終了/ " & rtn単価取得, "")

            j = rtn単価取得
            Exit Function

        End If

        ' The query text is built by appending pieces. Each piece starts with vbCrLf, so the text
        ' begins with a line break and every clause sits on its own line.
        Dim str検索 As String = ""

        str検索 = str検索 & vbCrLf & " SELECT"
        str検索 = str検索 & vbCrLf & "         A.*"
        str検索 = str検索 & vbCrLf & " FROM "
        str検索 = str検索 & vbCrLf & "        ""FZ事業変数情報"" A"
        str検索 = str検索 & vbCrLf & " WHERE"
        ' Replace doubles each single quote, so a value such as O'X is written as O''X and stays
        ' inside the quoted literal.
        str検索 = str検索 & vbCrLf & "        A.""事業コード"" = ('" & Replace(p_str事業コード, "'", "''") & "') "
        str検索 = str検索 & vbCrLf & " AND"
        str検索 = str検索 & vbCrLf & "        A.""分類コード"" = ('" & Replace(p_str分類コード, "'", "''") & "') "
        str検索 = str検索 & vbCrLf & " AND"
        str検索 = str検索 & vbCrLf & "        A.""年度"" = ('" & Replace(p_str年度, "'", "''") & "')"
        ' Each optional 区分 gives an equality filter only when it is non-empty. For example,
        ' passing only 区分01 and 区分02 leaves 区分０３ to 区分１１ unrestricted.
        If "" <> p_str区分01 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０１"" = ('" & Replace(p_str区分01, "'", "''") & "')"
        End If
        If "" <> p_str区分02 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０２"" = ('" & Replace(p_str区分02, "'", "''") & "')"
        End If
        If "" <> p_str区分03 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０３"" = ('" & Replace(p_str区分03, "'", "''") & "')"
        End If
        If "" <> p_str区分04 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０４"" = ('" & Replace(p_str区分04, "'", "''") & "')"
        End If
        If "" <> p_str区分05 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０５"" = ('" & Replace(p_str区分05, "'", "''") & "')"
        End If
        If "" <> p_str区分06 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０６"" = ('" & Replace(p_str区分06, "'", "''") & "')"
        End If
        If "" <> p_str区分07 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０７"" = ('" & Replace(p_str区分07, "'", "''") & "')"
        End If
        If "" <> p_str区分08 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０８"" = ('" & Replace(p_str区分08, "'", "''") & "')"
        End If
        If "" <> p_str区分09 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０９"" = ('" & Replace(p_str区分09, "'", "''") & "')"
        End If
        If "" <> p_str区分10 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分１０"" = ('" & Replace(p_str区分10, "'", "''") & "')"
        End If
        If "" <> p_str区分11 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分１１"" = ('" & Replace(p_str区分11, "'", "''") & "')"
        End If
        ' 適用年月 filters 区分１２ with <= rather than =, so rows that took effect in earlier months also
        ' match.
        If "" <> p_str適用年月 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分１２"" <= ('" & Replace(p_str適用年月, "'", "''") & "')"
        End If
        ' The descending order puts the newest qualifying 区分１２ in row 0, which is the only row
        ' read below. If several rows share that value, the SQL does not fix which one comes
        ' first.
        str検索 = str検索 & vbCrLf & " ORDER BY A.""区分１２"" DESC "

        Dim objCon As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim objCmd As New Npgsql.NpgsqlCommand
        Dim objDs As New DataSet
        Dim objDa As New Npgsql.NpgsqlDataAdapter(str検索, objCon)

        ' DbDataAdapter.Fill opens the closed connection itself and closes it again afterwards, so
        ' the connection is never opened explicitly. The result table is read through Tables(0),
        ' not by the name given here.
        objDa.Fill(objDs, "FZ事業変数情報")

        ' When no row matches, the caller's object is left as it was and -1 is returned.
        If objDs.Tables(0).Rows.Count <= 0 Then
            LogClass.OutDebugLog("単価取得 終了/ -1", "")
            j = -1
            Exit Function
        End If

        ' Values are written through the setters of the object the caller passed. No new object is
        ' created here. Columns are taken by index from A.*, so the mapping depends on the table's
        ' column order: 事業コード at 0, 年度 at 2, and 区分０１ to 区分１２ at 3 to 14.
        With p_eoFZ事業変数情報
            .set事業コード(objDs.Tables(0).Rows(0)(0))
            .set分類コード(objDs.Tables(0).Rows(0)(1))
            .set年度(objDs.Tables(0).Rows(0)(2))
            .set区分０１(objDs.Tables(0).Rows(0)(3))
            .set区分０２(objDs.Tables(0).Rows(0)(4))
            .set区分０３(objDs.Tables(0).Rows(0)(5))
            .set区分０４(objDs.Tables(0).Rows(0)(6))
            .set区分０５(objDs.Tables(0).Rows(0)(7))
            .set区分０６(objDs.Tables(0).Rows(0)(8))
            .set区分０７(objDs.Tables(0).Rows(0)(9))
            .set区分０８(objDs.Tables(0).Rows(0)(10))
            .set区分０９(objDs.Tables(0).Rows(0)(11))
            .set区分１０(objDs.Tables(0).Rows(0)(12))
            .set区分１１(objDs.Tables(0).Rows(0)(13))
            .set区分１２(objDs.Tables(0).Rows(0)(14))
            ' The counter starts at 15 and advances once per setter. 項目０１ reads column 15, 項目１００
            ' reads column 15 + 99 = 114, and 更新年月日 reads column 115, so the row must have at
            ' least 116 columns.
            Dim intCol As Integer = 15
            .set項目０１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目０９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目２９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目３９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目４９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目５９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目６９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目７９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目８９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９０(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９１(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９２(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９３(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９４(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９５(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９６(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９７(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９８(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目９９(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set項目１００(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
            .set更新年月日(objDs.Tables(0).Rows(0)(intCol)) : intCol = intCol + 1
        End With

        ' rtn単価取得 is still 0 here, because only the empty-key path changes it.
        LogClass.OutDebugLog("単価取得 終了/ " & rtn単価取得, "")
        j = rtn単価取得

    End Function
    ''' <summary>
    ''' Same lookup, inputs and return codes as j, including the ORDER BY below, which
    ''' decides which matching row is copied.
    ''' </summary>
    Public Function 単価取得2( _
                           ByVal p_str事業コード As String, _
                           ByVal p_str分類コード As String, _
                           ByVal p_str年度 As String, _
                           ByVal p_str区分01 As String, _
                           ByVal p_str区分02 As String, _
                           ByVal p_str区分03 As String, _
                           Optional ByVal p_str区分04 As String = "", _
                           Optional ByVal p_str区分05 As String = "", _
                           Optional ByVal p_str区分06 As String = "", _
                           Optional ByVal p_str区分07 As String = "", _
                           Optional ByVal p_str区分08 As String = "", _
                           Optional ByVal p_str区分09 As String = "", _
                           Optional ByVal p_str区分10 As String = "", _
                           Optional ByVal p_str区分11 As String = "", _
                           Optional ByVal p_str適用年月 As String = "", _
                           Optional ByRef p_eoFZ事業変数情報 As 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou = Nothing _
                        ) As Integer

        LogClass.OutDebugLog("単価取得 開始 " & p_str分類コード, "")

        Dim rtn単価取得2 As Integer = 0

        ' As in j, a Nothing or empty 事業コード, 分類コード or 年度 ends the call with -1 before any query is
        ' built.
        If String.Empty = p_str事業コード OrElse _
           String.Empty = p_str分類コード OrElse _
           String.Empty = p_str年度 Then
            rtn単価取得2 = -1
            LogClass.OutDebugLog("単価取得 終了/ " & rtn単価取得2, "")

            単価取得2 = rtn単価取得2
            Exit Function

        End If

        Dim str検索 As String = ""

        str検索 = str検索 & vbCrLf & " SELECT"
        str検索 = str検索 & vbCrLf & "         A.*"
        str検索 = str検索 & vbCrLf & " FROM "
        str検索 = str検索 & vbCrLf & "        ""FZ事業変数情報"" A"
        str検索 = str検索 & vbCrLf & " WHERE"
        str検索 = str検索 & vbCrLf & "        A.""事業コード"" = ('" & Replace(p_str事業コード, "'", "''") & "') "
        str検索 = str検索 & vbCrLf & " AND"
        str検索 = str検索 & vbCrLf & "        A.""分類コード"" = ('" & Replace(p_str分類コード, "'", "''") & "') "
        str検索 = str検索 & vbCrLf & " AND"
        str検索 = str検索 & vbCrLf & "        A.""年度"" = ('" & Replace(p_str年度, "'", "''") & "')"
        ' The optional filters follow the same rule as j: an empty 区分 adds no condition, and 適用年月
        ' caps 区分１２ with <=.
        If "" <> p_str区分01 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０１"" = ('" & Replace(p_str区分01, "'", "''") & "')"
        End If
        If "" <> p_str区分02 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０２"" = ('" & Replace(p_str区分02, "'", "''") & "')"
        End If
        If "" <> p_str区分03 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０３"" = ('" & Replace(p_str区分03, "'", "''") & "')"
        End If
        If "" <> p_str区分04 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０４"" = ('" & Replace(p_str区分04, "'", "''") & "')"
        End If
        If "" <> p_str区分05 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０５"" = ('" & Replace(p_str区分05, "'", "''") & "')"
        End If
        If "" <> p_str区分06 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０６"" = ('" & Replace(p_str区分06, "'", "''") & "')"
        End If
        If "" <> p_str区分07 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０７"" = ('" & Replace(p_str区分07, "'", "''") & "')"
        End If
        If "" <> p_str区分08 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０８"" = ('" & Replace(p_str区分08, "'", "''") & "')"
        End If
        If "" <> p_str区分09 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分０９"" = ('" & Replace(p_str区分09, "'", "''") & "')"
        End If
        If "" <> p_str区分10 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分１０"" = ('" & Replace(p_str区分10, "'", "''") & "')"
        End If
        If "" <> p_str区分11 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分１１"" = ('" & Replace(p_str区分11, "'", "''") & "')"
        End If
        If "" <> p_str適用年月 Then
            str検索 = str検索 & vbCrLf & " AND A.""区分１２"" <= ('" & Replace(p_str適用年月, "'", "''") & "')"
        End If
        str検索 = str検索 & vbCrLf & " ORDER BY A.""区分１２"" DESC "

        Dim objCon As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim objCmd As New Npgsql.NpgsqlCommand
        Dim objDs As New DataSet
        Dim objDa As New Npgsql.NpgsqlDataAdapter(str検索, objCon)

        ' Fill opens and closes the connection by itself, and row 0 of Tables(0) is the only row
        ' used afterwards.
        objDa.Fill(objDs, "FZ事業変数情報")

        If objDs.Tables(0).Rows.Count <= 0 Then
            LogClass.OutDebugLog("単価取得2 終了/ -1", "")
            単価取得2 = -1
            Exit Function
        End If

        ' The same positional copy as j: 事業コード through 区分１２ come from columns 0 to 14.
        With p_eoFZ事業変数情報
            .set事業コード(objDs.Tables(0).Rows(0)(0))
            .set分類コード(objDs.Tables(0).Rows(0)(1))
            .set年度(objDs.Tables(0).Rows(0)(2))
            .set区分０１(objDs.Tables(0).Rows(0)(3))
            .set区分０２(objDs.Tables(0).Rows(0)(4))
            .set区分０３(objDs.Tables(0).Rows(0)(5))
            .set区分０４(objDs.Tables(0).Rows(0)(6))
            .set区分０５(objDs.Tables(0).Rows(0)(7))
            .set区分０６(objDs.Tables(0).Rows(0)(8))
            .set区分０７(objDs.Tables(0).Rows(0)(9))
            .set区分０８(objDs.Tables(0).Rows(0)(10))
            .set区分０９(objDs.Tables(0).Rows(0)(11))
            .set区分１０(objDs.Tables(0).Rows(0)(12))
            .set区分１１(objDs.Tables(0).Rows(0)(13))
            .set区分１２(objDs.Tables(0).Rows(0)(14))
            ' This local j is just the column counter. It runs from 15 for 項目０１ to 115 for 更新年月日,
            ' and its name only hides the module's function j inside this block.
            Dim j As Integer = 15
            .set項目０１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目０９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目２９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目３９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目４９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目５９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目６９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目７９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目８９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９０(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９１(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９２(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９３(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９４(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９５(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９６(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９７(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９８(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目９９(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set項目１００(objDs.Tables(0).Rows(0)(j)) : j = j + 1
            .set更新年月日(objDs.Tables(0).Rows(0)(j)) : j = j + 1
        End With

        ' rtn単価取得2 is still 0 on this path, so a copied row always gives 0.
        LogClass.OutDebugLog("単価取得2 終了/ " & rtn単価取得2, "")
        単価取得2 = rtn単価取得2

    End Function
    ''' <summary>
    ''' 事業実施条件情報取得：単価取得2 と同じキーで "FZ事業要件情報" から1件を取得する。
    ''' 空の区分は条件にせず、区分１２が適用年月以前の最新行を採る。取得できれば 0、なければ -1。
    ''' </summary>
    Public Function get事業実施条件情報(ByVal p_str事業コード As String, ByVal p_str分類コード As String, ByVal p_str年度 As String,
                                  ByVal p_str区分01 As String, ByVal p_str区分02 As String, ByVal p_str区分03 As String, ByVal p_str区分04 As String,
                                  ByVal p_str区分05 As String, ByVal p_str区分06 As String, ByVal p_str区分07 As String, ByVal p_str区分08 As String,
                                  ByVal p_str区分09 As String, ByVal p_str区分10 As String, ByVal p_str区分11 As String, ByVal p_str適用年月 As String,
                                  ByRef p_eoFZ事業要件情報 As 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou) As Integer

        ' The log text uses the Japanese label, not the method name, which helps when searching
        ' the logs.
        LogClass.OutDebugLog("事業実施条件情報取得 開始 " & p_str分類コード, "")
        Dim lst As List(Of 請求ソフト.単価取得ロジック.eo.EOFZJigyoYokenJohou) = Nothing
        ' The year must pass IsNumeric because CInt converts it for get事業要件351. A non-numeric
        ' year, or an empty business or category code, leaves lst as Nothing, and the method
        ' returns -1 without calling it.
        If "" <> p_str事業コード AndAlso "" <> p_str分類コード AndAlso IsNumeric(p_str年度) Then
            ' Only 区分01 and 区分02 go to get事業要件351. 区分03 to 11 and 適用年月 are applied below in
            ' memory.
            lst = FZ事業要件情報.get事業要件351(p_str事業コード, p_str分類コード, CInt(p_str年度), p_str区分01, p_str区分02)
        End If
        ' This check catches the case where the call was skipped. An empty list gets past it and
        ' fails at the hit check instead.
        If lst Is Nothing Then
            LogClass.OutDebugLog("事業実施条件情報取得 終了/ -1", "")
            Return -1
        End If

        '区分０３～１１の絞り込みと、適用年月以前で最新の区分１２
        Dim keys() As String = {p_str区分03, p_str区分04, p_str区分05, p_str区分06, p_str区分07, p_str区分08, p_str区分09, p_str区分10, p_str区分11}
        ' keys(i) and vals(i) line up from 区分03 (index 0) to 区分11 (index 8). An empty key matches
        ' any value, as the SQL builders do. With a non-empty 適用年月, only elements whose 区分１２ is at
        ' or below it remain. OrderByDescending is a stable sort, so when 区分１２ ties, the element
        ' that came first in lst is chosen.
        Dim hit = lst.Where(Function(e)
                                Dim vals() As String = {e.get区分０３(), e.get区分０４(), e.get区分０５(), e.get区分０６(), e.get区分０７(), e.get区分０８(), e.get区分０９(), e.get区分１０(), e.get区分１１()}
                                Return Enumerable.Range(0, 9).All(Function(i) "" = keys(i) OrElse keys(i) = vals(i)) AndAlso ("" = p_str適用年月 OrElse e.get区分１２() <= p_str適用年月)
                            End Function).OrderByDescending(Function(e) e.get区分１２()).FirstOrDefault()
        If hit Is Nothing Then
            LogClass.OutDebugLog("事業実施条件情報取得 終了/ -1", "")
            Return -1
        End If

        ' The caller's variable is set to the element taken from lst, replacing whatever object it
        ' held before.
        p_eoFZ事業要件情報 = hit
        LogClass.OutDebugLog("事業実施条件情報取得 終了/ 0", "")
        Return 0
    End Function
    ''' <summary>
    ''' Returns iKINGK unchanged when no proration applies. Returns 0 when facility data is missing.
    ''' Otherwise it returns iKINGK times the capped working-day count times a per-day percentage,
    ''' where the cap and percentage depend on SHISETSU_SBT and iNINTEI_KBN. iKijunDT gives the
    ''' month, and iNyushoDT and iTaishoDT are read as yyyyMMdd. An empty iTaishoDT means no leaving
    ''' date.
    ''' </summary>
    Public Function getHiwariKingk( _
                                    ByVal iKijunDT As String, _
                                    ByVal iKINGK As Decimal, _
                                    ByVal iNyushoDT As String, _
                                    ByVal iTaishoDT As String, _
                                    ByVal iHIWARI_FLG As Integer, _
                                    ByVal iSHISETSU_NO As String, _
                                    ByVal iNINTEI_KBN As String, _
                                    ByVal iKAISHOYOUBI_23_SUT As String, _
                                    Optional ByVal iDigits As Integer = 0 _
                                  ) As Decimal

        ' intSttDay and intEndDay mark the first and last counted working day. Both start at 0 and
        ' keep that value if no day in the month is a working day.
        Dim intSttDay As Integer
        Dim intEndDay As Integer
        Dim flgNyushoMonth As Boolean = False
        Dim flgRiyoMonth As Boolean = False

        ' The array bounds are 0 to 31, so each day of the month is stored at its own number and
        ' index 0 stays 0.
        Dim arrintKadou(31) As Integer
        Dim dtKijunKaisi As Date
        Dim dtKijunMatu As Date
        Dim dtKadou As Date
        Dim obDs_m_SHISETSU As New DataSet
        Dim obDs_m_SYISETSU_JIGYO As New DataSet
        Dim obDs_calendar As New DataSet

        ' A zero flag returns the full amount before any date parsing or database access.
        If iHIWARI_FLG = 0 Then
            getHiwariKingk = iKINGK
            Exit Function
        End If

        ' A longer base date keeps characters 0 to 3 and 5 to 6, so "yyyy/MM" or "yyyy-MM-dd"
        ' becomes "yyyyMM". A six-character value is used as it is.
        If iKijunDT.Length > 6 Then
            iKijunDT = iKijunDT.Substring(0, 4) & iKijunDT.Substring(5, 2)
        End If

        dtKijunKaisi = DateValue(iKijunDT.Substring(0, 4) & "/" & iKijunDT.Substring(4, 2) & "/" & "01")
        ' Adding one month to the first day and then subtracting one day gives the month's last
        ' day, so dtKijunMatu.Day is the month length, 28 to 31.
        dtKijunMatu = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, dtKijunKaisi))

        ' A False result from Get_SHISETSU_Info, or either DataSet left without rows, gives 0
        ' rather than the full amount.
        If Get_SHISETSU_Info(dtKijunKaisi, iSHISETSU_NO, obDs_m_SHISETSU, obDs_m_SYISETSU_JIGYO) = False Then
            getHiwariKingk = 0
            Exit Function
        End If

        If obDs_m_SHISETSU.Tables(0).Rows.Count <= 0 Then
            getHiwariKingk = 0
            Exit Function
        End If

        If obDs_m_SYISETSU_JIGYO.Tables(0).Rows.Count <= 0 Then
            getHiwariKingk = 0
            Exit Function
        End If

        ' Only the first facility row is used. Its SHISETSU_SBT decides both the calendar variant
        ' and the day cap.
        Dim row_FZ施設基本 As DataRow = obDs_m_SHISETSU.Tables(0).Rows(0)
        Dim str検索 As String
        str検索 = ""
        str検索 = str検索 & " SELECT "
        str検索 = str検索 & "  *"
        str検索 = str検索 & " FROM"
        str検索 = str検索 & "  m_calendar"
        str検索 = str検索 & " where "
        str検索 = str検索 & "    shisetsu_no ='" & Replace(iSHISETSU_NO, "'", "''") & "'"
        str検索 = str検索 & " and "
        ' The year is compared as the four-character text, while the month goes through CInt, so
        ' "05" is written as '5' without the leading zero.
        str検索 = str検索 & "    calendar_year ='" & Replace(iKijunDT.Substring(0, 4), "'", "''") & "'"
        str検索 = str検索 & " and "
        str検索 = str検索 & "    calendar_month ='" & CInt(iKijunDT.Substring(4, 2)) & "'"

        ' The calendar variant gou_kbn is fixed for "01" and "02". For other facility types it is
        ' '1' only when iNINTEI_KBN is "1", and '2' for any other value.
        Select Case row_FZ施設基本.Item("SHISETSU_SBT").ToString()
            Case "01" '特養
                str検索 = str検索 & " and "
                str検索 = str検索 & "    gou_kbn ='2'"
            Case "02" '老健
                str検索 = str検索 & " and "
                str検索 = str検索 & "    gou_kbn ='1'"
            Case Else
                If iNINTEI_KBN = "1" Then
                    str検索 = str検索 & " and "
                    str検索 = str検索 & "    gou_kbn ='1'"
                Else
                    str検索 = str検索 & " and "
                    str検索 = str検索 & "    gou_kbn ='2'"
                End If
        End Select
        str検索 = str検索 & " and "
        str検索 = str検索 & "    bunen_kbn ='1'"

        Dim objCon As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim objCmd As New Npgsql.NpgsqlCommand
        Dim objDs As New DataSet
        Dim objDa As New Npgsql.NpgsqlDataAdapter(str検索, objCon)
        Dim flgdefault As Integer

        ' When the query returns no row, a Monday-to-Friday week is used. Otherwise only the first
        ' returned row is read.
        objDa.Fill(objDs, "FZカレンダー")

        flgdefault = 0
        If objDs.Tables(0).Rows.Count <= 0 Then
            flgdefault = 0
        Else
            flgdefault = 1
        End If

        ' Weekday with its default first day returns 1 for Sunday and 7 for Saturday, so those
        ' days get 0 and every other day gets 1.
        For intRei As Integer = dtKijunKaisi.Day To dtKijunMatu.Day
            dtKadou = DateValue(Left(iKijunDT, 4) & "/" & Right(iKijunDT, 2) & "/" & intRei.ToString("00"))
            If flgdefault = 0 Then
                Select Case Weekday(dtKadou)
                    Case 1, 7
                        arrintKadou(intRei) = 0
                    Case Else
                        arrintKadou(intRei) = 1
                End Select
            Else
                ' Each day reads column dayNN, for example day05 for the 5th, as an integer. The
                ' sum further down adds these stored values, so it counts days only while the
                ' calendar holds 0 and 1.
                arrintKadou(intRei) = CInt(objDs.Tables(0).Rows(0)("day" & Format(intRei, "00")).ToString.Trim)
            End If
        Next


        ' The forward scan finds the first working day of the month, and the backward scan below
        ' finds the last one. Both serve as defaults when only one end of the stay falls in this
        ' month.
        For intRei As Integer = dtKijunKaisi.Day To dtKijunMatu.Day
            If arrintKadou(intRei) = 1 Then
                intSttDay = intRei
                Exit For
            End If
        Next

        For intRei As Integer = dtKijunMatu.Day To dtKijunKaisi.Day Step -1
            If arrintKadou(intRei) = 1 Then
                intEndDay = intRei
                Exit For
            End If
        Next

        ' The stay counts as starting mid-month only when the move-in year and month equal the
        ' base month and its day is not 01. A move-in on the 1st leaves the full-month start in
        ' place. Option Strict Off lets the Integer parts be compared with the substrings.
        If dtKijunKaisi.Year = Left(iNyushoDT, 4) And dtKijunKaisi.Month = Mid(iNyushoDT, 5, 2) Then
            If Mid(iNyushoDT, 7, 2) <> "01" Then
                flgNyushoMonth = True
            End If
        End If

        ' Leaving counts as mid-month only when it falls in the base month before its last day.
        ' Leaving on the last day keeps the full month.
        If iTaishoDT <> "" Then
            If dtKijunMatu.Year = Left(iTaishoDT, 4) And dtKijunMatu.Month = Mid(iTaishoDT, 5, 2) Then
                If CInt(Mid(iTaishoDT, 7, 2)) < dtKijunMatu.Day Then
                    flgRiyoMonth = True
                End If
            End If
        End If

        If flgNyushoMonth = True Then
            Dim blnIsKadou As Boolean
            blnIsKadou = True
            ' The start moves to the first working day on or after the move-in day, which is read
            ' from the last two characters.
            For intRei As Integer = CInt(Right(iNyushoDT, 2)) To dtKijunMatu.Day
                If arrintKadou(intRei) = 1 Then
                    intSttDay = intRei
                    blnIsKadou = False
                    Exit For
                End If
            Next
            If blnIsKadou = True Then
                ' 99 is past any day number, so the summing loop runs zero times and the result is
                ' 0 when no working day follows the move-in.
                intSttDay = 99
            End If
        End If
        If flgRiyoMonth = True Then
            Dim blnIsKadou As Boolean
            blnIsKadou = True
            ' The end moves back to the last working day on or before the leaving day.
            For intRei As Integer = CInt(Right(iTaishoDT, 2)) To dtKijunKaisi.Day Step -1
                If arrintKadou(intRei) = 1 Then
                    intEndDay = intRei
                    blnIsKadou = False
                    Exit For
                End If
            Next
            If blnIsKadou = True Then
                ' An end of 0 likewise makes the summing loop empty, so the result is 0.
                intEndDay = 0
            End If
        End If

        ' When both flags are set, only the days between move-in and leaving are counted. When
        ' neither is set, the full amount is returned.
        If flgNyushoMonth = True Or flgRiyoMonth = True Then
            Dim intRyoudou As Integer = 0
            For intRei As Integer = intSttDay To intEndDay
                intRyoudou = intRyoudou + arrintKadou(intRei)
            Next
            Dim intmagineday As Integer
            Dim imaenday As Integer
            ' The cap and the percentage per day always multiply to 100. "02" uses 20 days at 5
            ' each, and the default uses 25 days at 4 each. Types "03" to "06" use 20 for 認定区分 "1"
            ' and 25 for "2" or "3". For any other 認定区分, both stay 0, so the cap forces the count
            ' to 0 and the result is 0.
            Select Case row_FZ施設基本.Item("SHISETSU_SBT").ToString()
                Case "02" '老健
                    intmagineday = 20
                    ' imaenday is an Integer, so 100 / 20 is stored as 5 and 100 / 25 as 4.
                    imaenday = 100 / intmagineday
                Case "03", "04", "05", "06"
                    Select Case iNINTEI_KBN
                        Case "1"
                            intmagineday = 20
                            imaenday = 100 / intmagineday
                        Case "2", "3"
                            intmagineday = 25
                            imaenday = 100 / intmagineday
                    End Select
                Case Else
                    intmagineday = 25
                    imaenday = 100 / intmagineday
            End Select
            ' Capping means a full month's share never goes above 100%. For example, 22 working
            ' days at facility type "02" are cut to 20, and 20 × 5% is 100%.
            If intRyoudou > intmagineday Then
                intRyoudou = intmagineday
            End If
            ' Worked example with the default cap: iKINGK 20000 and 15 counted days give 20000 ×
            ' 15 × 4 × 0.01 = 12000.
            Dim wkHiwariKingk As Decimal = CDec((iKINGK * intRyoudou) * (imaenday * 0.01))
            ' Any nonzero iDigits takes this path. Its actual value is not used, only whether it
            ' is zero.
            If iDigits <> 0 Then
                wkHiwariKingk = ToRoundDown(wkHiwariKingk, -1)
            End If
            getHiwariKingk = wkHiwariKingk

        Else

            ' Covers months with no mid-month move-in or leaving, including months where no
            ' working day was found.
            getHiwariKingk = iKINGK

        End If

    End Function

End Module
