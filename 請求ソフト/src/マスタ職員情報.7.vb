' Builds PostgreSQL queries over the staff table m_shokuinjoho and runs them through Npgsql data
' adapters, either filling DataSets or returning a single number. Get_eoKoyoJokyo_EiyoKanri
' assembles one of five SELECTs from shared SQL fragments, picked by its 取得内容 string, and adds the
' result as a table named after that string. Get_ShokuinRownum returns a record's position in the
' facility's staff list sorted by staff number and yobi_06. Get_SHOKUIN_MASTER_CHINGIN_KAIZEN
' lists the records active in a one-year window, with code names attached and each person's
' earliest record in that window supplying the sort keys. Each function makes its own connection,
' and the facility number is always passed as a bound parameter.
Imports Npgsql
Partial Module マスタ職員情報
    ''' <summary>
    ''' 栄養管理loop用の雇用条件表取得
    ''' </summary>
    ''' <param name="iShisetsu_No">施設コード</param>
    ''' <param name="iTaishouYM">対象年月</param>
    ''' <param name="ds_eo雇用状況">データセット</param>
    ''' <returns> 0:失敗 1:成功</returns>
    Function Get_eoKoyoJokyo_EiyoKanri(iShisetsu_No As String _
                                       , iTaishouYM As String _
                                       , ByRef ds_eo雇用状況 As DataSet _
                                       , 取得内容 As String _
                                       ) As Integer
        ' The fragments below are built in dependency order: later ones embed earlier ones by
        ' plain string concatenation, so each one must be assigned before any fragment that uses
        ' it.
        Dim sql_select = ""
        Dim sql_from = ""
        Dim sql_where1_base = ""
        Dim sql_where2 = ""
        Dim sql_where2_not = ""
        Dim sql_sum = ""
        Dim sql_groupby = ""
        Dim sql_shisetsu_no = ""
        Dim sql_main1 = ""
        Dim sql_main2 = ""
        Dim sql_main3 = ""
        Dim sql_main4 = ""
        Dim sql_main5 = ""

        Dim sql = ""

        '具象クラスの基底クラス生成
        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim Command1 As New NpgsqlCommand
        Dim DataAdapter1 As NpgsqlDataAdapter
        'データテーブル
        Dim dtTable1 As New DataTable

        ' Return value: 1 when the fetched table has at least one row, otherwise 0.
        Dim mix As Integer


        'SQL文の設定-------------------------------------------------------------

        sql_shisetsu_no = _
            vbCrLf + " shisetsu_no as 施設事業所コード ,shokuin_no as 職員番号 "

        ' Column compared with the code table's trimmed システムコード in the job-type lookups of
        ' sql_main2 to sql_main5. sql_shisetsu_no is the leading column pair of every per-staff
        ' subquery, aliased so the outer query can refer to F2.施設事業所コード and F2.職員番号.
        sql_select = _
            " F1.syokusyu_cd "


        sql_from = _
            vbCrLf + " m_shokuinjoho F1 "

        ' Base filter shared by all five queries. A record is kept when it belongs to the
        ' facility, when the target month (yyyymm text) lies between the months of yobi_06 and
        ' yobi_07 (an open yobi_07 counts as 9999-12-31), when yobi_24 is not '1', and when
        ' yobi_22's entry in code type '028432' that is valid on the first of the month does not
        ' have 分類コード1 '1'. A missing entry counts as '0', so the record is kept. Fixed-width
        ' yyyymm strings compare correctly as text.
        sql_where1_base = _
            vbCrLf + "( " +
            vbCrLf + "            F1.shisetsu_no = @shisetsu_no     " +
            vbCrLf + "        and (@taishou_ym   between to_char(F1.yobi_06,'yyyymm')                     " +
            vbCrLf + "                            and to_char(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')),'yyyymm'))        " +
            vbCrLf + "        and (coalesce(F1.yobi_24,'0') <> '1' )                                      " +
            vbCrLf + "        and (coalesce((select ""分類コード1"" from ""FNコード""                                    " +
            vbCrLf + "                                    where ""コード種別ID"" = '028432'                     " +
            vbCrLf + "                                      and (@taishou_ym || '01') >= ""開始年月日"" and ""終了年月日"" >= (@taishou_ym || '01') " +
            vbCrLf + "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '1') " +
            vbCrLf + "    )"

        ' Both columns are cast from text to numeric. Non-numeric text makes the statement fail,
        ' and that failure is handled by the Catch below.
        sql_where2 = _
            vbCrLf + "( " +
            vbCrLf + "            cast(F1.yobi_17 as numeric) >= 6.00                                          " +
            vbCrLf + "        and cast(F1.yobi_18 as numeric) >= 5.00                                          " +
            vbCrLf + "    )"

        ' Complement of sql_where2, so the full-time queries (sql_main2, sql_main4) and the hour
        ' queries (sql_main3, sql_main5) split the same staff into separate groups. When either
        ' column is NULL, both the condition and its NOT come out NULL, so the record falls into
        ' neither group.
        sql_where2_not = _
            vbCrLf + " (NOT " + sql_where2 + " )"

        ' 所労のSQL
        sql_sum = _
            vbCrLf + "(                                                                         " +
            vbCrLf + "    select  shisetsu_no as 施設事業所コード ,'999999' as 職員番号, MAX(cast(F1.yobi_19 as numeric)) as 所労時間                                                                   " +
            vbCrLf + "      from  " + sql_from + "                                                         " +
            vbCrLf + "     where                                                                            " +
            vbCrLf + "            " + sql_where1_base + "   and F1.yobi_16 IN ('01','02','03','04') " +
            vbCrLf + "                          and  (   (select ""分類コード2"" from ""FNコード"" " +
            vbCrLf + "                                    where ""コード種別ID"" = '028429' " +
            vbCrLf + "                                      and trim(""システムコード"") =  F1.syokusyu_cd  ) like '%3%'  ) " +
            vbCrLf + "            and " + sql_where2 + " " +
            vbCrLf + "     GROUP  BY F1.shisetsu_no " +
            vbCrLf + "    )  "

        ' Per-staff value computed over the grouped records. It is 1 when some record covers the
        ' first day of the month and the days covered inside the month, summed over the records,
        ' reach the month's length. Otherwise it is 0.5 for each of yobi_25 and yobi_26 whose max
        ' is '1'. Example for a 29-day February: records 02-01..02-10 and 02-11..open give
        ' least(02-10,02-29)-02-01+1 = 10 and 02-29-02-11+1 = 19, and 29 ≥ 29 gives 1.
        sql_main1 = _
            vbCrLf + "( " +
            vbCrLf + "           case when                                                                  " +
            vbCrLf + "                     (max(case when (to_date(@taishou_ym   || '01','yyyymmdd')) between F1.yobi_06          " +
            vbCrLf + "                                               and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) " +
            vbCrLf + "                               then 1 else 0 end)=1) " +
            vbCrLf + "                 and (   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) , DATE_TRUNC('month', TO_DATE(@taishou_ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) " +
            vbCrLf + "                                      - GREATEST(F1.yobi_06, to_date(@taishou_ym || '01','yyyymmdd')) + cast('1 Day' as interval)))) " +
            vbCrLf + "                      >= extract(day from DATE_TRUNC('month', TO_DATE(@taishou_ym || '01', 'yyyymmdd')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval))) " +
            vbCrLf + "           then 1                                                                " +
            vbCrLf + "           else                                                                       " +
            vbCrLf + "                     case max(F1.yobi_25) when '1' then 0.5 when null then 0 else 0 end                 " +
            vbCrLf + "                   + case max(F1.yobi_26) when '1' then 0.5 when null then 0 else 0 end                " +
            vbCrLf + "           end                                                                        " +
            vbCrLf + "    ) "

        ' One output row per facility and staff number, so the aggregates in sql_main1 sum across
        ' all of that person's records that pass the WHERE.
        sql_groupby = _
            vbCrLf + "        GROUP BY F1.shisetsu_no,F1.shokuin_no    "

        'クエリ実行-------------------------------------------------------------

        sql_main2 = _
           vbCrLf + " ( " +
           vbCrLf + "     select  " + sql_shisetsu_no + "," + sql_main1 + " 人月数                                 " +
           vbCrLf + "       from  " + sql_from + "                                                      " +
           vbCrLf + "      where                                                                           " +
           vbCrLf + "             " + sql_where1_base + " and " + sql_where2 + "                                                            " +
           vbCrLf + "        and  (   (select ""分類コード2"" from ""FNコード""                                           " +
           vbCrLf + "                                    where ""コード種別ID"" = '028429'                            " +
           vbCrLf + "                                      and trim(""システムコード"") = " + sql_select + " ) = '3'  )" +
           vbCrLf + "             " + sql_groupby +
           vbCrLf + "     ) "

        ' Hours count only when sql_main1 comes out exactly 1, which also happens when both
        ' yobi_25 and yobi_26 are '1'. Otherwise the hours are 0, and those rows are dropped
        ' later. One row per staff: when the hours change within the month, the latest record's
        ' hours count.
        sql_main3 = _
           vbCrLf + " ( " +
           vbCrLf + "     select  " + sql_shisetsu_no + ",(case when" + sql_main1 + "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " +
           vbCrLf + "       from  " + sql_from + "                                                      " +
           vbCrLf + "      where                                                                           " +
           vbCrLf + "             " + sql_where1_base + " and " + sql_where2_not + "                                                            " +
           vbCrLf + "        and  (   (select ""分類コード2"" from ""FNコード""                                           " +
           vbCrLf + "                                    where ""コード種別ID"" = '028429'                            " +
           vbCrLf + "                                      and trim(""システムコード"") = " + sql_select + " ) = '3'  )" +
           vbCrLf + "             " + sql_groupby +
           vbCrLf + "     ) "

        ' Same shape as sql_main2, but selects staff whose job-type 分類コード2 contains '2' instead of
        ' equalling '3'. If no code row matches, the subquery yields NULL and the record is
        ' excluded.
        sql_main4 = _
           vbCrLf + " ( " +
           vbCrLf + "     select  " + sql_shisetsu_no + "," + sql_main1 + " 人月数                                                                    " +
           vbCrLf + "       from  " + sql_from + "                                                      " +
           vbCrLf + "      where                                                                           " +
           vbCrLf + "             " + sql_where1_base + " and " + sql_where2 + "                                                            " +
           vbCrLf + "        and  (   (select ""分類コード2"" from ""FNコード""                                           " +
           vbCrLf + "                                    where ""コード種別ID"" = '028429'                            " +
           vbCrLf + "                                      and trim(""システムコード"") = " + sql_select + " ) like '%2%'  )" +
           vbCrLf + "             " + sql_groupby +
           vbCrLf + "     ) "

        ' Hours counterpart of sql_main4: the same '2' job-type filter as sql_main4, applied to
        ' staff who fail sql_where2, in the same shape as sql_main3.
        sql_main5 = _
           vbCrLf + " ( " +
           vbCrLf + "     select  " + sql_shisetsu_no + ",(case when" + sql_main1 + "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " +
           vbCrLf + "       from  " + sql_from + "                                                      " +
           vbCrLf + "      where                                                                           " +
           vbCrLf + "             " + sql_where1_base + " and " + sql_where2_not + "                                                            " +
           vbCrLf + "        and  (   (select ""分類コード2"" from ""FNコード""                                           " +
           vbCrLf + "                                    where ""コード種別ID"" = '028429'                            " +
           vbCrLf + "                                      and trim(""システムコード"") = " + sql_select + " ) like '%2%'  )" +
           vbCrLf + "             " + sql_groupby +
           vbCrLf + "     ) "


        ' The outer query returns the facility, the staff number and one value column. Its alias
        ' depends on 取得内容: 人月数 for the full-time kinds, 時間数 for the part-time kinds and 標準時間 for
        ' the standard-hours kind. coalesce turns a NULL into 0.
        sql = vbCrLf + " select "
        sql = sql + vbCrLf + "         F2.施設事業所コード"
        sql = sql + vbCrLf + "     ,   F2.職員番号"
        ' eo-76 変更開始
        Select Case 取得内容
            Case "常勤調理員"
                sql = sql + vbCrLf + "     ,   coalesce(F2.人月数   ,0)  人月数 "
            Case "非常勤調理員"
                sql = sql + vbCrLf + "     ,   coalesce(F2.所労時間 ,0)  時間数 "
            Case "常勤栄養士"
                sql = sql + vbCrLf + "     ,   coalesce(F2.人月数  ,0)  人月数"
            Case "非常勤栄養士"
                sql = sql + vbCrLf + "     ,   coalesce(F2.所労時間  ,0)  時間数"
            Case "標準時間"
                sql = sql + vbCrLf + "     ,   coalesce(F2.所労時間 ,0)  標準時間 "
            Case Else

        End Select
        ' eo-76 変更終了

        Select Case 取得内容
            ' Maps each kind to its subquery: 常勤調理員→sql_main2, 非常勤調理員→sql_main3, 常勤栄養士→sql_main4,
            ' 非常勤栄養士→sql_main5, 標準時間→sql_sum. With any other value no FROM clause is added, so the
            ' reference to F2 makes Fill fail, the error path runs, and the function returns 0.
            Case "常勤調理員"
                sql = sql + vbCrLf + "         from (" + sql_main2 + "  )  F2 "
            Case "非常勤調理員"
                sql = sql + vbCrLf + "         from (" + sql_main3 + "  )  F2 "
            Case "常勤栄養士"
                sql = sql + vbCrLf + "         from (" + sql_main4 + " ) F2 "
            Case "非常勤栄養士"
                sql = sql + vbCrLf + "         from (" + sql_main5 + " ) F2 "
            Case "標準時間"
                ' sql_sum groups by facility only. It yields at most one row, with staff number
                ' fixed to '999999' and the largest yobi_19 among records that pass the base
                ' filter, have yobi_16 in '01'–'04', have a job-type 分類コード2 containing '3', and
                ' pass sql_where2.
                sql = sql + vbCrLf + "         from (" + sql_sum + "  )  F2 "
            Case Else
        End Select

        ' Every occurrence of @shisetsu_no and @taishou_ym in the nested fragments binds to the
        ' same two parameters added before Fill.
        sql = sql + vbCrLf + "  where  F2.施設事業所コード = @shisetsu_no"

        Select Case 取得内容

            ' Only the part-time kinds drop zero values. The full-time kinds still return staff
            ' whose 人月数 is 0 or 0.5.
            Case "非常勤調理員"
                sql = sql + vbCrLf + "    and  coalesce(F2.所労時間 ,0) > 0 "
            Case "非常勤栄養士"
                sql = sql + vbCrLf + "    and  coalesce(F2.所労時間 ,0) > 0 "
        End Select

        ' eo-103 添付資料ソート順変更
        Select Case 取得内容
            ' Only the part-time dietitian list is ordered, ascending by hours. Every other kind
            ' comes back in whatever order PostgreSQL produces.
            Case "非常勤栄養士"
                sql = sql + vbCrLf + "  order by F2.所労時間 "
        End Select

        'データセットに追加
        Try
            DataAdapter1 = New NpgsqlDataAdapter(sql, dbConnection)
            ' Nothing arguments are sent as empty strings rather than DB NULL.
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@taishou_ym", If(iTaishouYM, ""))
            ' The table is named after 取得内容 so that a caller can gather several kinds in one
            ' DataSet. Adding a second table with the same name raises DuplicateNameException,
            ' which the Catch handles.
            dtTable1.TableName = 取得内容
            ' The connection starts closed, so Fill opens it and closes it again itself.
            DataAdapter1.Fill(dtTable1)
            ds_eo雇用状況.Tables.Add(dtTable1)

        Catch ex As Exception
            ' Errors are shown and logged but not rethrown. The caller learns of them only through
            ' the return value, which is computed from the rows dtTable1 holds.
            MessageBox.Show("エラーが発生しました。" & vbCrLf &
                            ex.Message,
                            "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)

            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally
            Command1.Dispose()
            dbConnection.Close()
        End Try

        If dtTable1.Rows.Count > 0 Then
            mix = 1
        Else
            mix = 0
        End If

        Return mix

    End Function
    ''' <summary>
    ''' 職員入力一覧表示
    ''' </summary>
    ''' <param name="iSHOKUIN_NO">職員番号</param>
    ''' <param name="iTaishouYMD">対象年月日</param>
    ''' <param name="txtShisetsuCd">施設コード</param>
    ''' <returns>Rownum</returns>
    Function Get_ShokuinRownum(ByVal iSHOKUIN_NO As String _
                               , ByVal iTaishouYMD As String _
                               , ByVal txtShisetsuCd As String _
                               ) As Integer
        ' Numbers all of the facility's records with row_number ordered by staff number and then
        ' yobi_06, and returns the number of the record that matches the staff number and start
        ' date. Example: records (A, earlier), (A, later), (B, earlier) give B's record the value
        ' 3.
        Dim SQL As New System.Text.StringBuilder
        Dim DS As New DataSet
        Dim DataAdapter1 As NpgsqlDataAdapter
        Dim dbConnection As NpgsqlConnection
        Dim Command1 As NpgsqlCommand

        SQL.Append(" SELECT ")
        SQL.Append("   rownum ")
        SQL.Append(" FROM ")
        SQL.Append("   (SELECT ")
        ' row_number is evaluated in the subquery, before the outer WHERE narrows to one record,
        ' so the position counts every record of the facility. The window's own ORDER BY sets the
        ' numbering, not the subquery's ORDER BY.
        SQL.Append("     row_number() over (order by SHOKUIN_NO, YOBI_06) as rownum , ")
        SQL.Append("     shisetsu_no , ")
        SQL.Append("     SHOKUIN_NO , ")
        SQL.Append("     YOBI_06 ")
        SQL.Append("   FROM ")
        SQL.Append("     M_SHOKUINJOHO ")
        SQL.Append("WHERE SHISETSU_NO = @shisetsu_no ")
        SQL.Append("   ORDER BY ")
        SQL.Append("     SHOKUIN_NO, YOBI_06 ")
        SQL.Append("   ) tab ")
        SQL.Append(" WHERE ")
        SQL.Append("   shisetsu_no = @shisetsu_no    AND ")
        SQL.Append("   SHOKUIN_NO = @shokuin_no    AND ")
        ' The date arrives as text and is cast inside SQL, so it must be a form PostgreSQL accepts
        ' as a date, such as yyyymmdd.
        SQL.Append("   YOBI_06 = CAST(@taishou_ymd AS date) ")

        Try
            dbConnection = New NpgsqlConnection(Module1.DBCONNECTION)
            Command1 = New NpgsqlCommand '()得実行コマンド
            DataAdapter1 = New NpgsqlDataAdapter(SQL.ToString(), dbConnection)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(txtShisetsuCd, ""))
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@shokuin_no", If(iSHOKUIN_NO, ""))
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@taishou_ymd", If(iTaishouYMD, ""))
            DataAdapter1.Fill(DS, "Rownum")

        Catch ex As Exception
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Unlike the other two functions, this one rethrows after logging, so the caller must
            ' handle database errors.
            Throw

        End Try

        ' When no record matches, Rows(0) throws here, outside the Try, so that case reaches the
        ' caller without being logged. When several records match, the first row returned is used.
        Return CInt(DS.Tables("Rownum").Rows(0).Item(0))
    End Function
    ''' <summary>
    ''' 職員マスタ 賃金改善状況をもとに
    ''' <para>職員マスタから一覧表表示用データセットを作成する</para>
    ''' <para>対象期間：対象となる年度の翌年の4/1前日まで</para>
    ''' </summary>
    ''' <param name="iKijunDT">対象年月日</param>
    ''' <param name="dtSet">データセット</param>
    ''' <returns>件数</returns>
    Function Get_SHOKUIN_MASTER_CHINGIN_KAIZEN( _
                            ByVal iKijunDT As Date, _
                            ByVal iShisetsu_No As String, _
                            ByRef dtSet As DataSet _
                            ) As Integer

        ' Window is [iKijunDT, iKijunDT + 1 year): a record counts when it starts before dt and
        ' ends on or after iKijunDT, and an open end counts too. A base of April 1 therefore
        ' covers the records that overlap the year up to the day before the next April 1.
        Dim dt = DateAdd(DateInterval.Year, 1, iKijunDT)
        Dim sql As New System.Text.StringBuilder
        sql.AppendLine(" SELECT ")
        ' Columns taken from tbl_min repeat the person's earliest in-window record on every one of
        ' their rows. Several output columns share names (コード名称 four times, YOBI_19_ORDER twice),
        ' and the adapter renames repeats by appending a number, so callers reading by position
        ' depend on this exact column order.
        sql.AppendLine("   tbl_min.junjo, ")
        sql.AppendLine("   tbl_min.YOBI_19_ORDER, ")
        sql.AppendLine("   tbl_min.YOBI_16, ")
        sql.AppendLine("   tbl_min.SHOKUIN_KANA_NAME, ")
        'eo-216
        sql.AppendLine("   TO_CHAR(tbl_min.yobi_06, 'yyyy/mm/dd') as min_yobi_06, ")
        ' Removes the decimal point and reads the digits as a number, e.g. '7.50' becomes 750.
        ' Values therefore rank numerically only when they are written with the same number of
        ' decimals.
        sql.AppendLine("   TO_NUMBER(REPLACE(m.YOBI_19, '.',''), '99999999') AS YOBI_19_ORDER, ")
        sql.AppendLine("   m.shisetsu_no, ")
        sql.AppendLine("   m.shokuin_no, ")
        sql.AppendLine("   m.shokuin_name, ")
        sql.AppendLine("   fnc.""コード名称"", ")
        sql.AppendLine("   TO_CHAR(m.yobi_06, 'yyyy/mm/dd') as yobi_06, ")
        sql.AppendLine("   TO_CHAR(m.yobi_07, 'yyyy/mm/dd'), ")

        '  全てゼロ
        sql.AppendLine("   '0' as keiken_nensu, ")
        sql.AppendLine("   fnc3.""コード名称"", ")
        sql.AppendLine("   m.yobi_17, ")
        sql.AppendLine("   m.yobi_18, ")
        ' PostgreSQL treats start 0 as one place before the string, so the length strpos+3 keeps
        ' strpos+2 characters: the digits up to two decimals. Example: '7.505' has strpos 2, so
        ' substr(…,0,5) gives '7.50'. Without a point, strpos is 0 and only the first two
        ' characters remain.
        sql.AppendLine("   substr(m.yobi_19, 0, strpos(m.yobi_19,'.') + 3) as yobi_19, ")

        ' For yobi_22 '13' the free text in yobi_23 is shown. Any other value shows the code name
        ' from fnc2, which is NULL when no code row matched.
        sql.AppendLine("   case when m.yobi_22 = '13' then " & _
                        "   m.yobi_23 " & _
                        "   else fnc2.""コード名称"" end  AS 特記事項 ")
        sql.AppendLine("   ,fnc4.""コード名称"" ")
        sql.AppendLine("   ,m.yobi_27 ")
        sql.AppendLine("   ,m.yobi_28 ")
        sql.AppendLine("   ,m.ruisekikeiken_year ")
        sql.AppendLine("   ,m.ruisekikeiken_month ")
        sql.AppendLine("   ,m.yobi_22 ")

        ' keisan_taisho is fnc2's 分類コード3, or '0' when no code row joined or the value is NULL.
        sql.AppendLine("   ,coalesce(fnc2.""分類コード3"", '0', fnc2.""分類コード3"") as keisan_taisho ")
        sql.AppendLine("   ,m.yobi_33 ")
        sql.AppendLine("   ,m.yobi_34 ")
        sql.AppendLine(" FROM ")
        sql.AppendLine(" --①普通の職員テーブル ")
        sql.AppendLine("   m_shokuinjoho m ")
        'ADD 2016/05/20
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc ON SYOKUSYU_CD = fnc.""コード""  AND fnc.""コード種別ID"" = '028429'  AND fnc.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD')   ")
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc2 ON YOBI_22 = fnc2.""コード""  AND fnc2.""コード種別ID"" = '028432'  AND fnc2.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc2.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD')  ")
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc3 ON YOBI_16 = fnc3.""コード""  AND fnc3.""コード種別ID"" = 'SK0011'  AND fnc3.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc3.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD')  ")
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc4 ON YOBI_31 = fnc4.""コード""  AND fnc4.""コード種別ID"" = '028441'  AND fnc4.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc4.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD') ")

        'eo-216
        sql.AppendLine(" --②職員単位で最小の適用開始の各列の値をもったテーブル ")
        ' tbl_min holds, for each staff member, the record whose yobi_06 is the earliest within
        ' the same window and facility, together with that record's job-type 順序 (99 when no code)
        ' and hours sort key. Joining it on staff number gives every row of a person the same sort
        ' keys, which keeps their rows together. If two records share that earliest yobi_06, both
        ' match and the person's rows appear twice.
        sql.AppendLine(" LEFT JOIN (  ")
        sql.AppendLine("           select m3.shokuin_no, m3.yobi_06, m3.yobi_07, m3.yobi_19, m3.shokuin_name, m3.shokuin_kana_name, m3.yobi_16, m3.yobi_17, m3.yobi_18, m3.yobi_19, m3.yobi_22, m3.yobi_23 ")
        sql.AppendLine("                  ,coalesce(fnc_min.""順序"",99) junjo ")
        sql.AppendLine("                  ,TO_NUMBER(REPLACE(m3.YOBI_19, '.',''), '99999999') AS YOBI_19_ORDER ")
        sql.AppendLine("           from m_shokuinjoho m3 ")
        sql.AppendLine("           join ( ")
        ' tbl_min2 finds each person's earliest in-window yobi_06. The outer m3 WHERE repeats the
        ' same filters so that the record joined back is itself inside the window.
        sql.AppendLine("             select shokuin_no, min(yobi_06) yobi_06 from m_shokuinjoho  ")
        sql.AppendLine("             WHERE ")
        ' Window dates are written into the SQL as yyyyMMdd literals formatted from Date values.
        ' Only the facility number travels as a parameter.
        sql.AppendLine("               yobi_06     <  to_date('" & dt.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("               (     yobi_07     >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      yobi_07     is NULL ) AND ")
        sql.AppendLine("               START_DATE  <  to_date('" & dt.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("               (     END_DATE    >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      END_DATE    is NULL )  AND ")
        sql.AppendLine("               SHISETSU_NO    = @shisetsu_no AND ")
        sql.AppendLine("             1 = 1 ")
        sql.AppendLine("             GROUP BY ")
        sql.AppendLine("               shokuin_no ")
        sql.AppendLine("           ) tbl_min2 ")
        sql.AppendLine("           on m3.shokuin_no = tbl_min2.shokuin_no and m3.yobi_06 = tbl_min2.yobi_06 ")

        sql.AppendLine("            ")
        ' Unlike fnc, this lookup takes a code entry valid at any time overlapping the window, not
        ' on the record's start date.
        sql.AppendLine("           LEFT JOIN ""FNコード"" fnc_min ON m3.SYOKUSYU_CD = fnc_min.""コード""  AND fnc_min.""コード種別ID"" = '028429'  AND fnc_min.""開始年月日"" <  '" & dt.ToString("yyyyMMdd") & "' AND fnc_min.""終了年月日"" >= '" & iKijunDT.ToString("yyyyMMdd") & "'  ")
        sql.AppendLine("           WHERE ")
        sql.AppendLine("             m3.yobi_06     <  to_date('" & dt.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("             (     yobi_07     >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      yobi_07     is NULL ) AND ")
        sql.AppendLine("             START_DATE  <  to_date('" & dt.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("             (     END_DATE    >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      END_DATE    is NULL )  AND ")
        sql.AppendLine("             SHISETSU_NO    = @shisetsu_no AND ")
        sql.AppendLine("             1 = 1 ")
        sql.AppendLine("     ) tbl_min ")
        sql.AppendLine(" ON m.shokuin_no = tbl_min.shokuin_no  ")

        sql.AppendLine("  ")
        sql.AppendLine(" WHERE ")
        ' Final filter on each listed record: its yobi_06/yobi_07 range and its
        ' START_DATE/END_DATE range must both overlap the window, and it must belong to the
        ' facility.
        sql.AppendLine("   m.yobi_06     <  to_date('" & dt.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("   (     m.yobi_07     >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      m.yobi_07     is NULL ) AND ")
        sql.AppendLine("   m.START_DATE  <  to_date('" & dt.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("   (     m.END_DATE    >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      m.END_DATE    is NULL )  AND ")
        sql.AppendLine("   m.SHISETSU_NO    = @shisetsu_no AND ")
        sql.AppendLine("             1 = 1 ")

        'ADD 2016/05/20  ソートへ加筆
        sql.AppendLine(" ORDER BY ")

        ' Sort: job-type 順序 (unknown codes last at 99), hours key descending, yobi_16, kana name,
        ' earliest start, and staff number. Together these keep each person's rows adjacent, and
        ' m.YOBI_06 then lists their history oldest first.
        sql.AppendLine("   tbl_min.junjo, ")
        'ADD 2016/12/12
        sql.AppendLine("   tbl_min.YOBI_19_ORDER DESC, ")
        sql.AppendLine("   tbl_min.YOBI_16, ")
        sql.AppendLine("   tbl_min.SHOKUIN_KANA_NAME, ")
        sql.AppendLine("   tbl_min.YOBI_06, ")
        sql.AppendLine("   tbl_min.shokuin_no, ")
        sql.AppendLine("   m.YOBI_06 ")

        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim Command1 As New NpgsqlCommand
        Dim DataAdapter1 As NpgsqlDataAdapter
        Try
            DataAdapter1 = New NpgsqlDataAdapter(sql.ToString(), dbConnection)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))
            ' Rows go into the table "dt" of dtSet. If dtSet already holds a table of that name,
            ' Fill adds the rows to it rather than replacing it.
            DataAdapter1.Fill(dtSet, "dt")

        Catch ex As Exception
            ' The error is shown and logged, not rethrown, so the count below reflects only what
            ' was filled.
            MessageBox.Show("エラーが発生しました。" & vbCrLf &
                            ex.Message,
                            "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            Command1.Dispose()
            dbConnection.Close()
        End Try
        ' Counts the rows of the DataSet's first table. That is "dt" only when dtSet held no
        ' tables before the call. 0 is returned when Fill failed before any table was created.
        If dtSet.Tables.Count = 0 Then Return 0
        Return dtSet.Tables(0).Rows.Count
    End Function


End Module
