' Queries and updates PostgreSQL staff history rows in m_shokuinjoho through Npgsql. Most reads
' treat yobi_06 and yobi_07 as a row's validity range, where a null yobi_07 means the range is
' open-ended. Each function builds its own SQL in a StringBuilder, uses its own connection, fills
' a DataSet and closes the connection in Finally. The functions share no state; they rely only on
' DBCONNECTION, strUser_Id, LogClass and, for the update, strNull and Data_Koushin. On failure
' each function shows a message box, writes a debug log and returns a fallback value.
Option Strict On
Option Explicit On

Imports Npgsql
Imports System.Text
Partial Module マスタ職員情報
    ''' <summary>
    ''' 指定された施設の、対象期間に在籍している職員情報の履歴を取得する
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="iShisetsu_No">対象となる施設番号</param>
    ''' <param name="dtSet">取得結果を格納するデータセット</param>
    ''' <returns>取得した行数</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_MASTER_CHINGIN_KAIZEN_TOKUREI(ByVal iKijunDT As Date, iShisetsu_No As String, ByRef dtSet As DataSet) As Integer
        '開始年月の検索文字列
        Dim RekishiStart = CDate("2022/02/01")
        ' The fixed window is half-open: a row qualifies when it starts before RekishiEd and ends
        ' on or after RekishiStart, or has no end. Both bounds are pasted into the SQL below as
        ' yyyyMMdd literals.
        Dim RekishiEd = CDate("2022/10/01")

        'SQL文生成
        Dim sql As New StringBuilder
        ' The leading tbl_min columns repeat values from the staff member's earliest row in the
        ' window so they can drive the sort. The remaining columns describe the current history
        ' row m.
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   tbl_min.junjo, ")
        sql.AppendLine("   tbl_min.YOBI_19_ORDER, ")
        sql.AppendLine("   tbl_min.YOBI_16, ")
        sql.AppendLine("   tbl_min.SHOKUIN_KANA_NAME, ")
        sql.AppendLine("   TO_CHAR(tbl_min.yobi_06, 'yyyy/mm/dd') as min_yobi_06, ")
        ' Removing the point turns the text into an integer sort key, so "37.50" becomes 3750.
        sql.AppendLine("   TO_NUMBER(REPLACE(m.YOBI_19, '.',''), '99999999') AS YOBI_19_ORDER, ")
        sql.AppendLine("   m.shisetsu_no, ")
        sql.AppendLine("   m.shokuin_no, ")
        sql.AppendLine("   m.shokuin_name, ")
        sql.AppendLine("   fnc.""コード名称"", ")
        sql.AppendLine("   TO_CHAR(m.yobi_06, 'yyyy/mm/dd') as yobi_06, ")
        sql.AppendLine("   TO_CHAR(m.yobi_07, 'yyyy/mm/dd'), ")
        ' Fixed at '0' in every row returned by this query.
        sql.AppendLine("   '0' as keiken_nensu, ")
        sql.AppendLine("   fnc3.""コード名称"", ")
        sql.AppendLine("   m.yobi_17, ")
        sql.AppendLine("   m.yobi_18, ")
        ' In PostgreSQL a start position of 0 counts one place before the first character, so this
        ' keeps two digits after the point: "37.500" gives strpos 3 and substr(…,0,6), which is
        ' "37.50". Without a point, only the first two characters remain.
        sql.AppendLine("   substr(m.yobi_19, 0, strpos(m.yobi_19,'.') + 3), ")
        ' For yobi_22 = '13' the free text in yobi_23 is shown; any other value shows the fnc2
        ' code name.
        sql.AppendLine("   case when m.yobi_22 = '13' then    m.yobi_23    else fnc2.""コード名称"" end  AS 特記事項 ")
        sql.AppendLine("   ,fnc4.""コード名称"" ")
        sql.AppendLine("   ,m.yobi_27 ")
        sql.AppendLine("   ,m.yobi_28 ")
        sql.AppendLine("   ,m.ruisekikeiken_year ")
        sql.AppendLine("   ,m.ruisekikeiken_month ")
        sql.AppendLine("   ,m.yobi_22 ")
        ' Yields fnc2's 分類コード3, or '0' when there is no matching code or the value is null.
        sql.AppendLine("   ,coalesce(fnc2.""分類コード3"", '0', fnc2.""分類コード3"") as keisan_taisho ")
        sql.AppendLine("   ,m.yobi_33 ")
        sql.AppendLine("   ,m.yobi_34 ")

        sql.AppendLine(" FROM ")
        sql.AppendLine(" --①普通の職員テーブル ")
        sql.AppendLine("   m_shokuinjoho m ")
        ' Each code lookup takes the entry valid on the row's own yobi_06, comparing YYYYMMDD
        ' text. Because the joins are LEFT JOINs, a row with no matching code stays in the result
        ' with a null name.
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc ON SYOKUSYU_CD = fnc.""コード""  AND fnc.""コード種別ID"" = '028429'  AND fnc.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD')   ")
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc2 ON YOBI_22 = fnc2.""コード""  AND fnc2.""コード種別ID"" = '028432'  AND fnc2.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc2.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD')  ")
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc3 ON YOBI_16 = fnc3.""コード""  AND fnc3.""コード種別ID"" = 'SK0011'  AND fnc3.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc3.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD')  ")
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc4 ON YOBI_31 = fnc4.""コード""  AND fnc4.""コード種別ID"" = '028441'  AND fnc4.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc4.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD') ")


        sql.AppendLine(" --②職員単位で最小の適用開始の各列の値をもったテーブル ")
        sql.AppendLine(" LEFT JOIN (  ")
        ' tbl_min holds, for each staff member at the facility, the row whose yobi_06 is the
        ' earliest among rows overlapping the window.
        sql.AppendLine("           select m3.shokuin_no, m3.yobi_06, m3.yobi_07, m3.yobi_19, m3.shokuin_name, m3.shokuin_kana_name, m3.yobi_16, m3.yobi_17, m3.yobi_18, m3.yobi_19, m3.yobi_22, m3.yobi_23 ")
        ' Staff whose job code has no 順序 in the window get 99, so they sort after every staff
        ' member that has one.
        sql.AppendLine("                  ,coalesce(fnc_min.""順序"",99) junjo ")
        sql.AppendLine("                  ,TO_NUMBER(REPLACE(m3.YOBI_19, '.',''), '99999999') AS YOBI_19_ORDER ")
        sql.AppendLine("           from m_shokuinjoho m3 ")

        sql.AppendLine("           join ( ")
        ' Uses the same overlap tests as the outer query, so the minimum is taken only over rows
        ' the outer query can also return.
        sql.AppendLine("             select shokuin_no, min(yobi_06) yobi_06 from m_shokuinjoho  ")
        sql.AppendLine("             WHERE ")
        sql.AppendLine("               yobi_06     <  to_date('" & RekishiEd.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("               (     yobi_07     >= to_date('" & RekishiStart.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      yobi_07     is NULL ) AND ")

        sql.AppendLine("               START_DATE  <  to_date('" & RekishiEd.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("               (     END_DATE    >= to_date('" & RekishiStart.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      END_DATE    is NULL )  AND ")

        sql.AppendLine("               SHISETSU_NO    = :shisetsuNo AND ")
        sql.AppendLine("             1 = 1 ")
        sql.AppendLine("             GROUP BY ")
        sql.AppendLine("               shokuin_no ")
        sql.AppendLine("           ) tbl_min2 ")
        ' Joining on both the staff number and the minimum start keeps only the earliest row or
        ' rows of each staff member.
        sql.AppendLine("           on m3.shokuin_no = tbl_min2.shokuin_no and m3.yobi_06 = tbl_min2.yobi_06 ")
        sql.AppendLine("            ")

        ' Unlike the outer lookups, this match uses overlap between the code's validity and the
        ' whole window, not the row's own start date.
        sql.AppendLine("           LEFT JOIN ""FNコード"" fnc_min ON m3.SYOKUSYU_CD = fnc_min.""コード""  AND fnc_min.""コード種別ID"" = '028429'  AND fnc_min.""開始年月日"" <  '" & RekishiEd.ToString("yyyyMMdd") & "' AND fnc_min.""終了年月日"" >= '" & RekishiStart.ToString("yyyyMMdd") & "'  ")

        sql.AppendLine("           WHERE ")
        sql.AppendLine("             m3.yobi_06     <  to_date('" & RekishiEd.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("             (     yobi_07     >= to_date('" & RekishiStart.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      yobi_07     is NULL ) AND ")

        sql.AppendLine("             START_DATE  <  to_date('" & RekishiEd.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("             (     END_DATE    >= to_date('" & RekishiStart.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      END_DATE    is NULL )  AND ")

        sql.AppendLine("             SHISETSU_NO    = :shisetsuNo AND ")
        sql.AppendLine("             1 = 1 ")
        sql.AppendLine("     ) tbl_min ")
        ' The join is on staff number only, so every history row of one staff member carries the
        ' same sort keys.
        sql.AppendLine(" ON m.shokuin_no = tbl_min.shokuin_no  ")
        sql.AppendLine("  ")


        sql.AppendLine(" WHERE ")
        sql.AppendLine("   m.yobi_06     <  to_date('" & RekishiEd.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("   (     m.yobi_07     >= to_date('" & RekishiStart.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      m.yobi_07     is NULL ) AND ")

        sql.AppendLine("   m.START_DATE  <  to_date('" & RekishiEd.ToString("yyyyMMdd") & "','yyyyMMdd') AND ")
        sql.AppendLine("   (     m.END_DATE    >= to_date('" & RekishiStart.ToString("yyyyMMdd") & "','yyyyMMdd')     OR      m.END_DATE    is NULL )  AND ")

        sql.AppendLine("   m.SHISETSU_NO    = :shisetsuNo AND ")
        sql.AppendLine("             1 = 1 ")
        ' Staff are grouped by their earliest row: code order first, then larger numeric yobi_19
        ' first, then yobi_16, kana name, earliest start and staff number. Each staff member's own
        ' rows then follow in order of m.YOBI_06.
        sql.AppendLine(" ORDER BY ")
        sql.AppendLine("   tbl_min.junjo, ")
        sql.AppendLine("   tbl_min.YOBI_19_ORDER DESC, ")
        sql.AppendLine("   tbl_min.YOBI_16, ")
        sql.AppendLine("   tbl_min.SHOKUIN_KANA_NAME, ")
        sql.AppendLine("   tbl_min.YOBI_06, ")
        sql.AppendLine("   tbl_min.shokuin_no, ")
        sql.AppendLine("   m.YOBI_06 ")

        ' NpgsqlDataAdapter.Fill opens a closed connection itself and closes it again, so no Open
        ' call is needed here.
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        Dim comm As NpgsqlCommand = New NpgsqlCommand

        Try
            Dim da As New NpgsqlDataAdapter(sql.ToString(), conn)
            ' One named parameter serves all three :shisetsuNo placeholders. A Nothing facility
            ' number is bound as "".
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
            ' Rows go into a table named "dt" inside the caller's DataSet.
            da.Fill(dtSet, "dt")
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            comm.Dispose()
            'DB切断
            conn.Close()
        End Try

        ' Counts the first table of dtSet, which is "dt" when the caller passes an empty DataSet,
        ' or 0 if there is no table. This count is also reached after a failure has been reported.
        Return If(dtSet.Tables.Count > 0, dtSet.Tables(0).Rows.Count, 0)

    End Function

    ''' <summary>
    ''' 特定の施設の家庭的保育補助者の人数を取得
    ''' </summary>
    ''' <param name="iShisetsu_No">対象の施設番号</param>
    ''' <param name="iKijunYYYYMM">基準年月（yyyyMM）</param>
    ''' <returns>取得した家庭的保育補助者の人数</returns>
    ''' <remarks></remarks>
    Public Function GetKateitekiHoikuHojosha(ByVal iShisetsu_No As String, ByVal iKijunYYYYMM As String) As Integer
        Dim ds As New DataSet

        '基準日を日付型に
        Dim iKijunDT As Date = CDate(String.Format("{0}-{1}-01", Mid(iKijunYYYYMM, 1, 4), Mid(iKijunYYYYMM, 5, 2)))

        'SQL文生成
        Dim sql As New StringBuilder
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   * ")
        sql.AppendLine(" FROM ")
        sql.AppendLine("   m_shokuinjoho ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   shisetsu_no = :iShisetsu_No AND ")
        ' BETWEEN includes both ends. A null end is replaced by a far-future date, so open rows
        ' always cover the base date.
        sql.AppendLine("   :iKijunDT BETWEEN yobi_06 AND coalesce(yobi_07, to_date('9998-12-31','yyyy-MM-dd')) AND ")
        sql.AppendLine("   :iKijunDT BETWEEN start_date AND coalesce(end_date, to_date('9998-12-31','yyyy-MM-dd')) AND ")
        sql.AppendLine("   syokusyu_cd='0908' ")
        sql.AppendLine(" ORDER BY shokuin_no, yobi_06 ")

        'DBの接続文字列を生成
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        Try
            Dim da As New NpgsqlDataAdapter()
            da.SelectCommand = New NpgsqlCommand(sql.ToString, conn)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("iShisetsu_No", DbType.String)).Value = iShisetsu_No
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("iKijunDT", DbType.DateTime2)).Value = iKijunDT
            Dim TableName As String = "dt_家庭的保育補助者"
            'ログ対応
            Dim strLog As String
            ' Builds a copy of the SQL with parameter values substituted in. Any error here is
            ' ignored so it cannot stop the query.
            Try
                strLog = da.SelectCommand.CommandText
                For Each p As NpgsqlParameter In da.SelectCommand.Parameters
                    ' This assignment changes the real parameter, so a Nothing value is also sent
                    ' to the query as DBNull.
                    If p.Value Is Nothing Then p.Value = DBNull.Value
                    strLog = strLog.Replace(p.ParameterName, p.Value.ToString())
                Next
                strLog = strLog
            Catch ex As Exception

            End Try
            ' Fill opens and closes the connection itself, and Finally closes it again in every
            ' case.
            da.Fill(ds, TableName)

            If ds.Tables(TableName).Rows.Count < 0 Then
                Return 0
            End If

            ' Each matching history row counts once, so one staff member with two rows covering
            ' the base date adds 2.
            Return ds.Tables(TableName).Rows.Count

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Returns -1 on failure so the caller can tell an error apart from a count of 0.
            Return -1
        Finally
            'DB切断
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' 対象の施設に在職していて且つ給与計算対象である栄養士の人数を取得する。
    ''' </summary>
    ''' <param name="iKijunDT">基準日。この基準日の年月月分の給与を計算する。</param>
    ''' <param name="iShisetsu_No">施設番号。この施設番号に該当する施設で計算をする</param>
    ''' <returns>要件を満たす栄養士がいれば1、いなければ0</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_EIYOSHI(ByVal iKijunDT As Date, iShisetsu_No As String) As Integer

        'SQL文生成
        Dim sql As New StringBuilder
        Dim sql2 As New StringBuilder
        ' Result flag. It stays 0 unless one of the two count rules below is met.
        Dim intAns As Integer = 0
        sql.AppendLine(" SELECT")
        sql.AppendLine("     count(*) as CNT ")
        sql.AppendLine(" FROM")
        sql.AppendLine("     m_shokuinjoho ski")
        sql.AppendLine(" LEFT JOIN (")
        sql.AppendLine("     SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = '028429'")
        sql.AppendLine(" ) fn ")
        sql.AppendLine(" ON  ski.syokusyu_cd = fn.""システムコード"" ")
        sql.AppendLine(" WHERE")
        sql.AppendLine("       ski.shisetsu_no = :shisetsuNo")
        ' Dates are inserted as CStr text in the current culture's format. With a base on the 1st
        ' of a 30-day month, the end is AddMonths(1).AddDays(-1), which is the 30th. This query
        ' therefore counts rows covering the whole month.
        sql.AppendLine("   AND ski.yobi_06 <= '" & CStr(iKijunDT) & "' ")
        sql.AppendLine("   AND coalesce(ski.yobi_07, '9998-12-31')  >= '" & CStr(iKijunDT.AddMonths(1).AddDays(-1)) & "' ")
        ' Rows with yobi_24 = '1' are excluded; a null value is treated as '0'.
        sql.AppendLine("   AND coalesce(ski.yobi_24,'0') <> '1' ")
        ' Both values are cast from text. A value that cannot be cast raises an error, which is
        ' caught below and gives 0.
        sql.AppendLine("   AND cast(ski.yobi_17 as NUMERIC) >= 6.00 ")
        sql.AppendLine("   AND cast(ski.yobi_18 as NUMERIC) >= 5.00 ")
        ' This filter drops rows without a matching code, so the LEFT JOIN effectively behaves as
        ' an inner join here.
        sql.AppendLine("   AND fn.""分類コード2"" like '%2%' ")

        sql2.AppendLine(" SELECT")
        sql2.AppendLine("     count(*) as CNT ")
        sql2.AppendLine(" FROM")
        sql2.AppendLine("     m_shokuinjoho ski")
        sql2.AppendLine(" LEFT JOIN (")
        sql2.AppendLine("     SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = '028429'")
        sql2.AppendLine(" ) fn ")
        sql2.AppendLine(" ON  ski.syokusyu_cd = fn.""システムコード"" ")
        sql2.AppendLine(" WHERE")
        sql2.AppendLine("       ski.shisetsu_no = :shisetsuNo")
        ' Counts rows that cover only part of the month: either they started by the base date but
        ' end before month end, or they start after the base date and run to month end or beyond.
        ' These rows also need yobi_25 = '1'.
        sql2.AppendLine("   AND ( ski.yobi_06 <= '" & CStr(iKijunDT) & "' ")
        sql2.AppendLine("         AND coalesce(ski.yobi_07, '9998-12-31')  < '" & CStr(iKijunDT.AddMonths(1).AddDays(-1)) & "' ")
        sql2.AppendLine("      OR ski.yobi_06 > '" & CStr(iKijunDT) & "' ")
        sql2.AppendLine("         AND coalesce(ski.yobi_07, '9998-12-31')  >= '" & CStr(iKijunDT.AddMonths(1).AddDays(-1)) & "' ")
        sql2.AppendLine("  )AND coalesce(ski.yobi_24,'0') <> '1' ")
        sql2.AppendLine("   AND coalesce(ski.yobi_25,'0') = '1' ")
        sql2.AppendLine("   AND cast(ski.yobi_17 as NUMERIC) >= 6.00 ")
        sql2.AppendLine("   AND cast(ski.yobi_18 as NUMERIC) >= 5.00 ")
        sql2.AppendLine("   AND fn.""分類コード2"" like '%2%' ")

        'DBの接続文字列を生成
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        Dim comm As NpgsqlCommand = New NpgsqlCommand
        Dim ds As New DataSet
        Try
            Dim iCNT As Integer = 0
            Dim iCNT2 As Integer = 0
            Dim da As New NpgsqlDataAdapter(sql.ToString(), conn)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
            da.Fill(ds, "M_SHOKUINJOHO")
            ' Table 0 is "M_SHOKUINJOHO"; COUNT(*) always returns exactly one row.
            iCNT = CInt(ds.Tables(0).Rows(0)("CNT"))
            Dim da2 As New NpgsqlDataAdapter(sql2.ToString(), conn)
            da2.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
            da2.Fill(ds, "M_SHOKUINJOHO2")
            ' The second result is read by name because it is the second table in the same
            ' DataSet.
            iCNT2 = CInt(ds.Tables("M_SHOKUINJOHO2").Rows(0)("CNT"))

            ' The rule is one full-month row, or at least two partial rows. For example, counts 0
            ' and 2 give 1, while counts 0 and 1 give 0.
            If iCNT >= 1 OrElse iCNT2 >= 2 Then
                intAns = 1
            End If

            Return intAns

        Catch ex As Exception
            MessageBox.Show("栄養士の人数取得処理でエラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " 栄養士の人数取得処理：" & ex.Message, "")
            ' On error the function reports "no qualifying staff" (0) rather than a separate error
            ' value.
            Return 0
        Finally
            'DB切断
            conn.Close()
        End Try

    End Function


    ''' <summary>
    ''' 職員情報テーブルから、20190401をまたぐ対象区分[7][8]の履歴を取得する
    ''' </summary>
    ''' <param name="shisetsuNo">選択している施設</param>
    ''' <param name="shokuinNo">職員番号</param>
    ''' <param name="dtRow">取得した履歴の行</param>
    ''' <returns>該当する履歴があればTrue</returns>
    ''' <remarks></remarks>
    Friend Function Get20190401BetweenYobi06Yobi07(ByVal shisetsuNo As String,
                                                   ByVal shokuinNo As String,
                                                   ByRef dtRow As DataRow) As Boolean

        ' The result stays False unless a matching row is found.
        Dim ansFlg As Boolean = False
        Dim taishouData As New DataSet

        'Sql文 職員情報テーブルより対象区分が[7][8]で、適用開始日～終了日が20190401に収まっている職員がいれば、trueを返す
        Dim sql As New StringBuilder
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        'SQL文生成
        sql.Append("SELECT * ")
        sql.Append("FROM M_SHOKUINJOHO ")
        sql.Append("WHERE SHISETSU_NO  = :shisetsuNo AND ")
        sql.Append(" SHOKUIN_NO   = :shokuinNo AND ")
        ' Only rows with yobi_22 equal to '07' or '08' qualify. A row must start strictly before
        ' the fixed date and end on or after it, with null treated as open.
        sql.Append(" YOBI_22 IN ('07', '08') AND ")
        sql.Append(" YOBI_06 < to_date('20190401','yyyymmdd') AND ")
        sql.Append(" coalesce(yobi_07,to_date('99991231','yyyymmdd')) >= to_date('20190401','yyyymmdd') ")

        Try
            '接続を開く
            conn.Open()

            Dim da As New NpgsqlDataAdapter()
            da.SelectCommand = New NpgsqlCommand(sql.ToString(), conn)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shokuinNo", DbType.String)).Value = shokuinNo
            'ログ対応
            Dim strLog As String
            Try
                strLog = da.SelectCommand.CommandText
                For Each p As NpgsqlParameter In da.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        strLog = strLog.Replace(p.ParameterName, p.Value.ToString())
                    Else
                        ' A Nothing value is logged as "null" and also sent to the query as
                        ' DBNull.
                        strLog = strLog.Replace(p.ParameterName, "null")
                        p.Value = DBNull.Value
                    End If
                Next
                strLog = strLog
            Catch ex As Exception

            End Try
            da.Fill(taishouData, "taishouData")

            If taishouData.Tables(0) IsNot Nothing AndAlso taishouData.Tables(0).Rows.Count > 0 Then
                ansFlg = True
                ' With no ORDER BY, when several rows match, the one returned first by the
                ' database is used. dtRow is left unchanged when nothing matches.
                dtRow = taishouData.Tables(0).Rows(0)
                Return ansFlg
            Else
                Return False
            End If
        Catch ex As Exception
            ' After reporting the error the function leaves Catch without a Return, so it yields
            ' the Boolean default, False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            'DB切断
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' 一意となる施設コードと職員番号の一覧を取得する
    ''' </summary>
    ''' <param name="shisetsuShokuinNo">取得した施設コードと職員番号の行</param>
    ''' <param name="iShisetsuNo">施設番号（空の場合は全施設）</param>
    ''' <param name="HenkoKijunbi">変更基準日（yyyyMMdd）</param>
    ''' <returns>取得した行数</returns>
    ''' <remarks></remarks>
    Friend Function GetDistinctShisetsuNoShokuinNo(ByRef shisetsuShokuinNo() As DataRow, ByVal iShisetsuNo As String, ByVal HenkoKijunbi As String) As Integer

        'DBコネクション
        Dim con As New NpgsqlConnection(DBCONNECTION)
        'SQL文生成
        Dim sql As New StringBuilder
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   shisetsu_no, shokuin_no  ")
        sql.AppendLine(" FROM ")
        sql.AppendLine("   M_SHOKUINJOHO ")
        sql.AppendLine(" WHERE ")
        ' A Nothing facility number compares equal to "" in VB, so both an empty and a null value
        ' drop the facility filter and cover all facilities.
        If iShisetsuNo <> "" Then
            sql.AppendLine("   shisetsu_no = :shisetsuNo AND ")
        End If
        ' A staff member counts when some row started before the base date and ends on or after
        ' it, with a null end treated as open.
        sql.AppendLine("   YOBI_06 < to_date(:henkoKijunDate,'yyyyMMdd') AND ")
        sql.AppendLine("   coalesce(yobi_07,to_date('99991231','yyyymmdd')) >= to_date(:henkoKijunDate,'yyyyMMdd') ")
        ' GROUP BY collapses a staff member's multiple matching rows into one facility and staff
        ' pair.
        sql.AppendLine(" GROUP BY ")
        sql.AppendLine("   shisetsu_no, shokuin_no ")
        sql.AppendLine(" ORDER BY ")
        sql.AppendLine("   shisetsu_no, shokuin_no ")
        Try
            '接続を開く
            con.Open()

            Dim da As New NpgsqlDataAdapter()
            da.SelectCommand = New NpgsqlCommand(sql.ToString(), con)
            ' The parameter is added even when the SQL has no :shisetsuNo placeholder. A Nothing
            ' value becomes DBNull in the loop below.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = iShisetsuNo
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("henkoKijunDate", DbType.String)).Value = HenkoKijunbi

            Dim ds As New DataSet
            For Each p As NpgsqlParameter In da.SelectCommand.Parameters
                If p.Value Is Nothing Then p.Value = DBNull.Value
            Next
            da.Fill(ds, "taishouData")

            '見つかった場合
            If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' Select() with no filter returns every row of the table as an array. The ByRef
                ' array is left unchanged when nothing is found.
                shisetsuShokuinNo = ds.Tables(0).Select
                Return ds.Tables(0).Rows.Count
            Else
                Return 0
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog("施設コード、職員番号の一覧を取得" & ex.Message, "")
            ' Returns -1 on error, 0 when there are no rows, and otherwise the number of pairs.
            Return -1
        Finally
            'DB切断
            con.Close()
        End Try

    End Function

    ''' <summary>
    ''' 職員情報テーブルから、基準日において継続して居るかを取得する
    ''' </summary>
    ''' <param name="shisetsuNo">選択している施設</param>
    ''' <param name="shokuinNo">職員番号</param>
    ''' <param name="HenkoKijunbi">変更基準日（yyyyMMdd）</param>
    ''' <param name="jokinJikan">常勤とする勤務時間</param>
    ''' <param name="dtRow">取得した履歴の行</param>
    ''' <returns>該当する履歴があればTrue</returns>
    ''' <remarks></remarks>
    Friend Function Get20230401BetweenYobi06Yobi07(ByVal shisetsuNo As String,
                                                   ByVal shokuinNo As String,
                                                   ByVal HenkoKijunbi As String,
                                                   ByVal jokinJikan As String,
                                                   ByRef dtRow As DataRow) As Boolean
        '初期化
        Dim ansFlg As Boolean = False

        '抽出結果格納用データセット
        Dim taishouData As New DataSet

        'Sql文 
        Dim sql As New StringBuilder
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        'SQL文生成
        sql.Append("SELECT * ")
        sql.Append("FROM M_SHOKUINJOHO ")
        ' Beyond covering the base date, a row must have yobi_19 at least jokinJikan, and either
        ' yobi_17 below 6.00 or yobi_18 below 5.00. These are the complement of the thresholds
        ' used in Get_SHOKUIN_EIYOSHI.
        sql.Append("WHERE SHISETSU_NO  = :shisetsuNo AND ")
        sql.Append(" SHOKUIN_NO   = :shokuinNo AND ")
        sql.Append(" YOBI_06 < to_date(:henkoKijunDate,'yyyyMMdd') AND ")
        sql.Append(" coalesce(yobi_07,to_date('99991231','yyyymmdd')) >= to_date(:henkoKijunDate,'yyyyMMdd') ")
        '対象の人員が基準日時点で常勤であるかを拾う
        sql.Append(" AND cast(yobi_19 As numeric) >= cast(:jokinJikan as numeric) AND (cast(yobi_17 as numeric) < 6.00 or cast(yobi_18 as numeric) < 5.00)  ")
        Try
            '接続を開く
            conn.Open()

            '対象の職員の履歴が存在しているかを拾う
            Dim da As New NpgsqlDataAdapter()
            da.SelectCommand = New NpgsqlCommand(sql.ToString(), conn)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shokuinNo", DbType.String)).Value = shokuinNo
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("henkoKijunDate", DbType.String)).Value = HenkoKijunbi
            ' jokinJikan is sent as text and cast to numeric in SQL. Text that cannot be cast
            ' raises an error and gives False.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("jokinJikan", DbType.String)).Value = jokinJikan
            'ログ対応
            Dim strLog As String
            Try
                strLog = da.SelectCommand.CommandText
                For Each p As NpgsqlParameter In da.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        strLog = strLog.Replace(p.ParameterName, p.Value.ToString())
                    Else
                        ' Unlike the other lookups, a Nothing value is only logged as "null"; the
                        ' parameter itself is not replaced.
                        strLog = strLog.Replace(p.ParameterName, "null")
                    End If
                Next
                strLog = strLog
            Catch ex As Exception

            End Try

            da.Fill(taishouData, "taishouData")
            If taishouData.Tables(0) IsNot Nothing AndAlso taishouData.Tables(0).Rows.Count > 0 Then
                '対象の職員の履歴が存在していた
                ansFlg = True
                ' With no ORDER BY, the first row returned is used when several match. dtRow is
                ' untouched when the result is False.
                dtRow = taishouData.Tables(0).Rows(0)
            Else
                '対象の職員の履歴が存在していない
                ansFlg = False
            End If
        Catch ex As Exception
            ' On error dtRow keeps whatever the caller passed in.
            ansFlg = False
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog("常勤の定義変更対応（20230401の履歴を取得） " & ex.Message, "")
        Finally
            'DB切断
            conn.Close()
        End Try

        ' This single return serves the found, not-found and error paths alike.
        Return ansFlg
    End Function

    '2023/05/08 追加
    Friend Function ShokuinjohoAutoUpdate(ByVal SHISETSU_NO As String, ByVal iPK As String, ByVal TEKIYOU_END As String) As Boolean
        ' Sets the end date of one history row, identified by its primary key within a facility.
        Dim sqlstr As String = ""
        sqlstr = sqlstr & vbCrLf & "UPDATE M_SHOKUINJOHO "
        sqlstr = sqlstr & vbCrLf & "SET "
        ' TEKIYOU_END goes through strNull to form the value literal for YOBI_07.
        sqlstr = sqlstr & vbCrLf & "YOBI_07            = " & strNull(TEKIYOU_END) & " "
        sqlstr = sqlstr & vbCrLf & "WHERE "
        ' Single quotes are doubled so the key and facility values stay inside their string
        ' literals.
        sqlstr = sqlstr & vbCrLf & "SHOKUIN_MASTER_PK = '" & Replace(iPK, "'", "''") & "' AND "
        sqlstr = sqlstr & vbCrLf & "SHISETSU_NO       = '" & Replace(SHISETSU_NO, "'", "''") & "'"

        'SQL文実行
        Dim SqlBuffer As New StringBuilder
        SqlBuffer.Append(sqlstr)
        ' Returns False whenever Data_Koushin reports failure, and True otherwise.
        If Data_Koushin(SqlBuffer.ToString) = False Then
            Return False
        End If

        Return True
    End Function
End Module
