' Picks, for one facility and one target month, a single staff number from each of two rankings,
' 人月数 and 賞人月数, by running one PostgreSQL query through Npgsql. The query takes the facility's
' staff rows from m_shokuinjoho and computes each person's two counts in two grouped subqueries,
' FK10 and FK10S. It left-joins those counts onto the staff rows, ranks the staff within the
' facility, and keeps the rank-1 number of each ranking. Results are appended to the caller's
' DataTable. The return value is 1 when the table has rows, 0 when it has none, and -1 after an
' error that is shown and logged.
Partial Module マスタ職員情報
    ''' <summary>
    ''' 介保・在宅関連の加算にて使用
    ''' </summary>
    ''' <param name="iTaishouYM">対象年月</param>
    ''' <param name="iShisetsu_No">施設事業所コード</param>
    ''' <returns>0 : 取得行数が0件 -1 : エラー それ以外は正常</returns>
    Public Function Get_Kan_Jun_HoikushiKansan(ByVal iTaishouYM As String, ByVal iShisetsu_No As String, ByRef dt_list職員看保 As DataTable) As Integer
        Dim sSQL As String = ""
        Dim sWhere100personOver As String = ""
        sWhere100personOver += vbCrLf & " ( "
        sWhere100personOver += vbCrLf & "            cast(F2.""所労時間１日あた時"" as numeric) >= 6 "
        sWhere100personOver += vbCrLf & "        and cast(F2.""所労時間１週あた日"" as numeric) >= 5 "
        sWhere100personOver += vbCrLf & " ) "

        ' The outer query groups by facility, so it returns at most one row. The max(case ...)
        ' keeps the rank-1 staff number, since every other row contributes 0. The
        ' to_number/to_char pair with '000000' zero-pads the result to six digits, e.g. '42'
        ' becomes '000042'.
        sSQL += vbCrLf & " select distinct"
        sSQL += vbCrLf & "         施設事業所コード"
        sSQL += vbCrLf & "     ,   trim(to_char(max(case 順位 when 1 then to_number(職員番号, '000000') else 0 end ), '000000')) ""職員番号_看保"""
        sSQL += vbCrLf & "     ,   trim(to_char(max(case 賞順位 when 1 then to_number(職員番号, '000000') else 0 end ), '000000')) ""職員番号_賞看保"""
        sSQL += vbCrLf & " FROM("
        sSQL += vbCrLf & " select"
        sSQL += vbCrLf & "         施設事業所コード"
        sSQL += vbCrLf & "     ,   職員番号"
        sSQL += vbCrLf & "     ,   人月数"
        sSQL += vbCrLf & "     ,   賞人月数"
        sSQL += vbCrLf & "     ,   所労時間１月あた時"
        ' Within a facility, staff with a nonzero count rank first, then 常非 1 before 2, then the
        ' larger count, then more monthly hours, then the lower staff number. Rank 1 is assigned
        ' whenever the facility has staff rows, so a number comes back even when every count is 0.
        sSQL += vbCrLf & "     ,   rank() over(partition by 施設事業所コード order by case   人月数 when 0 then 0 else 1 end desc, 常非,   人月数 desc, 所労時間１月あた時 desc,職員番号 )   順位"
        sSQL += vbCrLf & "     ,   rank() over(partition by 施設事業所コード order by case 賞人月数 when 0 then 0 else 1 end desc, 常非, 賞人月数 desc, 所労時間１月あた時 desc,職員番号 ) 賞順位"
        sSQL += vbCrLf & " from ("
        sSQL += vbCrLf & " select "
        sSQL += vbCrLf & "         F2.施設事業所コード"
        sSQL += vbCrLf & "     ,   F2.職員番号"
        sSQL += vbCrLf & "     ,   F2.所労時間１月あた時"
        sSQL += vbCrLf & "     ,   COALESCE(case when (" & sWhere100personOver & ") then 1 ELSE 2 end ,9) 常非"
        ' Staff with no matching FK10 or FK10S row get 0, which places them after anyone with a
        ' nonzero count.
        sSQL += vbCrLf & "     ,   coalesce( FK10.人月数  ,0)     人月数"
        sSQL += vbCrLf & "     ,   coalesce(FK10S.賞人月数,0)   賞人月数"
        sSQL += vbCrLf & "   from  (select DISTINCT shisetsu_no as 施設事業所コード,shokuin_no as 職員番号,cast(yobi_19 as numeric) as ""所労時間１月あた時"",cast(yobi_17 as numeric) as ""所労時間１日あた時"",cast(yobi_18 as numeric) as ""所労時間１週あた日"", yobi_06 FROM m_shokuinjoho WHERE shisetsu_no = @p_shisetsu ) F2"
        sSQL += vbCrLf & "         LEFT JOIN ((                                                                        "
        ' FK10 gives each staff member 1 when the month's first day lies inside one of their
        ' yobi_06..yobi_07 periods and those periods together cover the whole month. An open end
        ' counts as 9999-12-31.
        sSQL += vbCrLf & "     select  shisetsu_no as 施設事業所コード ,shokuin_no as 職員番号,("
        sSQL += vbCrLf & "                        case when                                                                 "
        sSQL += vbCrLf & "                                           (max(case when (to_date(@p_ym || '01','yyyymmdd') between F1.yobi_06"
        sSQL += vbCrLf & "                                                and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) )"
        sSQL += vbCrLf & "                                then 1 else 0 end) = 1 )"
        ' For each period, the end is clipped to the month's last day and the start to its first
        ' day, then one day is added; greatest(0, ...) drops periods outside the month. Example
        ' for 202406: a period starting 2024-06-10 gives 30 - 10 + 1 = 21 days, which is below 30,
        ' so the flag branch applies.
        sSQL += vbCrLf & "                                       and (   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) ,"
        sSQL += vbCrLf & "                                                                                     DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) --パラメータの月末"
        sSQL += vbCrLf & "                                                                                    ) - GREATEST(F1.yobi_06, to_date(@p_ym || '01','yyyymmdd')) "
        sSQL += vbCrLf & "                                                                                      + cast('1 Day' as interval)"
        sSQL += vbCrLf & "                                                                     )"
        sSQL += vbCrLf & "                                                           )"
        sSQL += vbCrLf & "                                                  )"
        sSQL += vbCrLf & "                       >= extract(day from DATE_TRUNC('month', to_date(@p_ym || '01','yyyymmdd')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval)))"
        sSQL += vbCrLf & "            then 1                                                               "
        sSQL += vbCrLf & "            else                                                                      "
        ' Fallback count: 0.5 for each of yobi_25 and yobi_26 equal to '1', giving 0, 0.5 or 1.
        sSQL += vbCrLf & "                      case max(F1.yobi_25) when '1' then 0.5 when null then 0 else 0 end                "
        sSQL += vbCrLf & "                    + case max(F1.yobi_26) when '1' then 0.5 when null then 0 else 0 end               "
        sSQL += vbCrLf & "            end                                                                       "
        sSQL += vbCrLf & "     )     人月数"
        sSQL += vbCrLf & "     , max(F1.yobi_06) yobi_06 "
        sSQL += vbCrLf & "       from   m_shokuinjoho F1                                                       "
        sSQL += vbCrLf & "      where                                                                           "
        sSQL += vbCrLf & "                         ("
        sSQL += vbCrLf & "             F1.shisetsu_no = @p_shisetsu"
        ' Rows count only if the target month lies between the period's start and end months,
        ' yobi_24 is not '1', and the 分類コード1 looked up in FNコード for yobi_22 on the month's first
        ' day is not '1'.
        sSQL += vbCrLf & "                     and (@p_ym between to_char(F1.yobi_06,'yyyymm')"
        sSQL += vbCrLf & "                             and to_char(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')),'yyyymm'))       "
        sSQL += vbCrLf & "                     and (coalesce(F1.yobi_24,'0') <> '1' )                                     "
        sSQL += vbCrLf & "                     and (coalesce((select ""分類コード1"" from ""FNコード""                                   "
        sSQL += vbCrLf & "                                     where ""コード種別ID"" = '028432'                    "
        sSQL += vbCrLf & "                                       and (@p_ym || '01') >= ""開始年月日"" and ""終了年月日"" >= (@p_ym || '01') "
        sSQL += vbCrLf & "                                       and trim(""システムコード"") = F1.yobi_22),'0') <> '1')"
        sSQL += vbCrLf & "     )                                                                     "
        sSQL += vbCrLf & "                    and  F1.SYOKUSYU_CD  in ('0108','0320','0420','0520','0620','0109','0321','0421')             "
        sSQL += vbCrLf & "                     GROUP BY F1.shisetsu_no,F1.shokuin_no    "
        sSQL += vbCrLf & "     )    )  FK10  on   FK10.施設事業所コード = F2.施設事業所コード and   FK10.職員番号 = F2.職員番号"
        sSQL += vbCrLf & "                        and FK10.yobi_06 = F2.yobi_06  "
        sSQL += vbCrLf & "         LEFT JOIN ((                                                                        "
        ' FK10S is 1 when the month's first day is inside a period and either comparison below
        ' holds; otherwise it is 0. It has no half-step fallback.
        sSQL += vbCrLf & "     select  shisetsu_no as 施設事業所コード ,shokuin_no as 職員番号,("
        sSQL += vbCrLf & "                        case when                                                                  "
        sSQL += vbCrLf & "                                           (max(case when to_date(@p_ym || '01','yyyymmdd') between F1.yobi_06          "
        sSQL += vbCrLf & "                                                and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) "
        sSQL += vbCrLf & "                                then 1 else 0 end)=1) "
        ' Covered days in the target month plus covered days in the previous month must exceed the
        ' length of the previous month. Example for 202406: a period open from 2024-05-01 gives 30
        ' + 31 = 61 > 31.
        sSQL += vbCrLf & "                                       and ((   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) )  "
        sSQL += vbCrLf & "                                       - GREATEST(F1.yobi_06, to_date(@p_ym || '01','yyyymmdd')) + cast('1 Day' as interval) ) ) ) "
        sSQL += vbCrLf & "                        + sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + cast('-1 Day' as interval)) "
        sSQL += vbCrLf & "                                       - GREATEST(F1.yobi_06, DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + cast('-1 month' as interval) ) + cast('1 Day' as interval) )))) "
        sSQL += vbCrLf & "                       >  extract(day from DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + cast('-1 Day' as interval)) "
        ' In this branch the second sum clips both ends to the next month's first day, so it adds
        ' at most one day. The target month's covered days plus that day must exceed the target
        ' month's length.
        sSQL += vbCrLf & "                                         or  (  sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) "
        sSQL += vbCrLf & "                                       - GREATEST(F1.yobi_06, to_date(@p_ym || '01','yyyymmdd')) + cast('1 Day' as interval) ) ) ) "
        sSQL += vbCrLf & "                        + sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + cast('1 month' as interval)) "
        sSQL += vbCrLf & "                                       - GREATEST(F1.yobi_06, DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + cast('1 month' as interval) ) + cast('1 Day' as interval) )))) "
        sSQL += vbCrLf & "                       >  extract(day from DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + cast('1 month' as interval) + cast('-1 Day' as interval)) "
        sSQL += vbCrLf & "                       ) "
        sSQL += vbCrLf & "            then 1                                                                "
        sSQL += vbCrLf & "            else 0 "
        sSQL += vbCrLf & "            end                                                                        "
        sSQL += vbCrLf & "     )  賞人月数 "
        sSQL += vbCrLf & "     , max(F1.yobi_06) yobi_06 "
        sSQL += vbCrLf & "       from   m_shokuinjoho F1                                                       "
        sSQL += vbCrLf & "      where                                                                           "
        sSQL += vbCrLf & "                         ("
        sSQL += vbCrLf & "                         F1.shisetsu_no = @p_shisetsu  "
        sSQL += vbCrLf & "                                 and(@p_ym between TO_CHAR(F1.yobi_06,'yyyymm')"
        sSQL += vbCrLf & "                             and to_char(coalesce(F1.yobi_07, to_date('99991231','yyyymmdd')),'yyyymm')"
        ' The row filter also admits periods that cover the previous month or the next month's
        ' first day, so the sums above can see those days.
        sSQL += vbCrLf & "                      OR  ( DATE_TRUNC('month', TO_DATE(@p_ym || '01', 'YYYYMMDD')) + CAST('-1 month' AS INTERVAL)"
        sSQL += vbCrLf & "                         between DATE_TRUNC('month', F1.yobi_06)"
        sSQL += vbCrLf & "                             and DATE_TRUNC('month', coalesce(F1.yobi_07, to_date('99991231','yyyymmdd'))) )"
        sSQL += vbCrLf & "                      OR  ( DATE_TRUNC('day',   TO_DATE(@p_ym || '01', 'YYYYMMDD')) + CAST(' 1 month' AS INTERVAL)"
        sSQL += vbCrLf & "                         between F1.yobi_06"
        sSQL += vbCrLf & "                             and coalesce(F1.yobi_07, to_date('99991231','yyyymmdd')))"
        sSQL += vbCrLf & "                                    )"
        sSQL += vbCrLf & "                     and (coalesce(F1.yobi_24,'0') <> '1' )                                     "
        sSQL += vbCrLf & "                     and (coalesce((select ""分類コード2"" from ""FNコード""                                   "
        sSQL += vbCrLf & "                                     where ""コード種別ID"" = '028432'                    "
        sSQL += vbCrLf & "                                       and (@p_ym || '01')  >= ""開始年月日"" and ""終了年月日"" >= (@p_ym || '01') "
        sSQL += vbCrLf & "                                       and trim(""システムコード"") = F1.yobi_22),'0') <> '1')              "
        ' Only months '06' and '12' can yield rows: June needs yobi_20 = '1', and December needs
        ' yobi_21 = '1'. @p_ym must therefore be 'yyyymm', the same shape the '01' concatenations
        ' rely on.
        sSQL += vbCrLf & "                     and ((SUBSTRING(@p_ym from 5 for 2) = '06' and coalesce(F1.yobi_20  ,'0') = '1')      "
        sSQL += vbCrLf & "           or (SUBSTRING(@p_ym from 5 for 2) = '12' and coalesce(F1.yobi_21,'0') = '1'))     "
        sSQL += vbCrLf & "                     )                                              "
        ' Uses the same SYOKUSYU_CD list as FK10, and 分類コード2 takes the place of 分類コード1 in the
        ' lookup above.
        sSQL += vbCrLf & "                    and  F1.SYOKUSYU_CD in ('0108','0320','0420','0520','0620','0109','0321','0421')             "
        sSQL += vbCrLf & "                     GROUP BY F1.shisetsu_no,F1.shokuin_no    "
        sSQL += vbCrLf & "     )   )  FK10S on  FK10S.施設事業所コード = F2.施設事業所コード and  FK10S.職員番号 = F2.職員番号"
        sSQL += vbCrLf & "                      and FK10S.yobi_06 = F2.yobi_06  "
        sSQL += vbCrLf & "  where  F2.施設事業所コード = @p_shisetsu"
        sSQL += vbCrLf & " ) foo"
        sSQL += vbCrLf & " ) bar"
        sSQL += vbCrLf & " group by 施設事業所コード"
        sSQL += vbCrLf & "   order by 施設事業所コード"
        Dim sqlConnectionSt As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim sqlCommandSt As New Npgsql.NpgsqlCommand
        Try

            Dim sqlDataAdapterSt As New Npgsql.NpgsqlDataAdapter(sSQL, sqlConnectionSt)
            ' Null arguments are sent as empty strings, so the parameters always carry a string
            ' value.
            sqlDataAdapterSt.SelectCommand.Parameters.AddWithValue("@p_ym", If(iTaishouYM, ""))
            sqlDataAdapterSt.SelectCommand.Parameters.AddWithValue("@p_shisetsu", If(iShisetsu_No, ""))
            ' The adapter opens and closes the connection itself. Fill appends to whatever the
            ' table already holds.
            sqlDataAdapterSt.Fill(dt_list職員看保)
        Catch ex As Exception
            ' Errors are shown and logged but not rethrown. The function then returns -1.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return -1
        Finally
            sqlCommandSt.Dispose()
            ' Runs on success and after the catch, so the connection is closed before -1 is
            ' returned.
            sqlConnectionSt.Close()
        End Try

        ' Counts every row in the table, including rows it held before the call, so a table that
        ' already had rows yields 1 even when the query finds none.
        If dt_list職員看保.Rows.Count > 0 Then
            Get_Kan_Jun_HoikushiKansan = 1
        Else
            Get_Kan_Jun_HoikushiKansan = 0
        End If
    End Function

End Module
