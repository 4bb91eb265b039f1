' Counts and collects staff for two kinds of monthly staffing checks against PostgreSQL through
' Npgsql, reporting failures in message boxes. CHECK_05NINGETSU_ZENHAN and CHECK_05NINGETSU_KOUHAN
' run the same job-code join over m_shokuinjoho with different date windows and fill a named table
' in the caller's DataSet. CHECK_ICHIJIHOIKU loops over target months and calls the
' checkIchijiHoiku function. That function calls the checkIchijiHoiku Sub four times to fill a 4x2
' count/hours array, then tests the array against the facility's ITIJI_HOIKU value.
Imports System.Text
Imports System.Runtime.InteropServices
Imports Npgsql
Imports System.Text.RegularExpressions

Partial Module マスタ職員情報

    ''' <summary>
    ''' Fills dtSet with (shokuin_no, yobi_06) rows for staff whose end_date falls between
    ''' zeroTenGoNingetsuKijunBi and the day before getsumatsu. Returns that row count, 0 when fewer
    ''' than two distinct staff match, or -1 after showing and logging an error.
    ''' </summary>
    Public Function CHECK_05NINGETSU_ZENHAN(iKijunDT As Date, iShisetsu_No As String,
                                  ByRef dtSet As DataSet,
                                  zeroTenGoNingetsuKijunBi As Date,
                                  getsumatsu As Date, YokugetsuDT As Date, shokushuChouriIn As Boolean, strShisetsuSbt As String) As Integer
        ' The end_date window stops one day short of getsumatsu. For example, getsumatsu
        ' 2024/04/30 gives an upper bound of 2024/04/29.
        Dim getsumatsuZenjitsu As Date = DateAdd("d", -1, getsumatsu)
        Dim sql As New Text.StringBuilder

        sql.AppendLine(" SELECT ")
        sql.AppendLine("   shokuin_no, yobi_06, ")
        ' Adding the ascending and descending dense_rank and subtracting 1 gives every row the
        ' number of distinct shokuin_no values. With 3 staff, the first row gets -1+1+3 = 3 and
        ' the last gets -1+3+1 = 3. Because window functions run after GROUP BY, this counts
        ' grouped rows.
        sql.AppendLine("   -1+dense_rank() over( order by shokuin_no asc) ")
        sql.AppendLine("     +dense_rank() over( order by shokuin_no desc) as ninzu ")
        sql.AppendLine(" FROM m_shokuinjoho ")

        'SQL追加
        'コード管理テーブルから対象の職種コードを取得する処理
        sql.AppendLine(" JOIN (  ")
        ' When shokushuChouriIn is True, only job codes whose 分類コード2 contains '3' but not '2' are
        ' joined.
        If shokushuChouriIn = True Then
            ' 所属事業所に調理員がいる場合
            sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%3%' AND ""分類コード2"" not like '%2%' ")
        Else
            '「施設種別」が「07、08、12、13」の場合
            Select Case strShisetsuSbt
                ' For these facility types, codes containing '1', '9' or 'A' in 分類コード2 are joined.
                Case "07", "08", "12", "13"
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%1%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%9%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%A%' ")

                ' For every other facility type, including an empty or unknown one, codes
                ' containing '1', '4' to '9' or 'A' are joined.
                Case Else
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%1%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%4%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%5%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%6%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%7%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%8%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%9%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%A%' ")
            End Select

        End If
        sql.AppendLine(" ) FN028429  ")
        ' UNION ALL can list one code several times, for example '19' under both '%1%' and '%9%',
        ' which multiplies join rows. The GROUP BY below folds these back to one row per staff and
        ' yobi_06.
        sql.AppendLine("   ON syokusyu_cd = FN028429.""システムコード"" ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("     yobi_06     <  :YokugetsuDT")
        sql.AppendLine(" AND (")
        sql.AppendLine("     yobi_07     >= :iKijunDT")
        sql.AppendLine("     OR ")
        sql.AppendLine("     yobi_07     is NULL")
        sql.AppendLine(" ) AND ")
        sql.AppendLine("     START_DATE  <  :YokugetsuDT")
        sql.AppendLine(" AND (")
        sql.AppendLine("     END_DATE    >= :iKijunDT")
        sql.AppendLine("     OR ")
        sql.AppendLine("     END_DATE    is NULL")
        sql.AppendLine(" ) ")
        sql.AppendLine(" AND ")
        sql.AppendLine(" SHISETSU_NO    = :iShisetsu_No")
        'SQL追加 保育士採用状況区分(yobi_25) = '1'を追加 2024/08/13
        sql.AppendLine(" AND yobi_25 = '1' ")
        ' 開始日<=上期間の基準日（後半）
        sql.AppendLine(" AND start_date <= :iKijunDT")
        ' Staff with a NULL end_date fail BETWEEN and are never returned here.
        sql.AppendLine(" AND end_date BETWEEN :zeroTenGoNingetsuKijunBi AND :getsumatsuZenjitsu ")
        sql.AppendLine(" GROUP BY shokuin_no, yobi_06 ")
        sql.AppendLine(" ORDER BY shokuin_no, yobi_06 ")   '20240326 追加 福祉協議会対応　覗き込み対応
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim da As NpgsqlDataAdapter
        Dim tableName As String
        Try
            da = New NpgsqlDataAdapter()
            da.SelectCommand = New NpgsqlCommand(sql.ToString(), cn)
            ' The parameter names must match the :name markers in the SQL text. getsumatsuZenjitsu
            ' carries the shifted date, not getsumatsu.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("YokugetsuDT", DbType.DateTime2)).Value = YokugetsuDT
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("iKijunDT", DbType.DateTime2)).Value = iKijunDT
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("iShisetsu_No", DbType.String)).Value = iShisetsu_No
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("zeroTenGoNingetsuKijunBi", DbType.DateTime2)).Value = zeroTenGoNingetsuKijunBi
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("getsumatsuZenjitsu", DbType.DateTime2)).Value = getsumatsuZenjitsu

            ' The table name depends on shokushuChouriIn, so both variants can sit in the same
            ' DataSet side by side.
            If shokushuChouriIn = True Then
                tableName = "dt_０５人月前半_調理員"
            Else
                tableName = "dt_０５人月前半"
            End If

            Try
                ' ************************* SQL発行時 デバッグ *************************
                Dim countLine As String = da.SelectCommand.CommandText
                ' This loop builds a copy of the command text with the values substituted, and it
                ' turns Nothing values into DBNull.Value. Any exception here is swallowed by the
                ' inner Catch, so the query still runs.
                For Each param As NpgsqlParameter In da.SelectCommand.Parameters
                    ' コマンドテキスト中の該当パラメータ箇所をパラメータの値によって置換える
                    countLine = countLine.Replace(param.ParameterName, param.Value.ToString())
                    If param.Value Is Nothing Then
                        param.Value = DBNull.Value
                    End If
                Next
                countLine = countLine

                ' ************************* SQL発行時 デバッグ *************************
            Catch ex As Exception
            End Try
            ' If dtSet already holds a table with this name, Fill adds the new rows to it.
            da.Fill(dtSet, tableName)

            Dim ninzuMin As Integer
            ninzuMin = 2
            '２人未満
            If dtSet.Tables(tableName).Rows.Count > 0 Then
                ' Every row has the same ninzu, so row 0 is enough. With one distinct staff member
                ' the table is cleared and 0 is returned, so callers never see a lone match.
                If dtSet.Tables(tableName).Rows(0)("ninzu") < ninzuMin Then
                    dtSet.Tables(tableName).Clear()
                    Return 0
                End If
            End If
            '２人以上
            Return dtSet.Tables(tableName).Rows.Count

        Catch ex As Exception
            ' The user sees the error and it is logged with strUser_Id. The -1 tells the caller
            ' apart from a legitimate 0.
            MessageBox.Show("エラーが発生しました。" & Chr(13) & Chr(10) & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            Return -1
        Finally
            ' Runs on every return path. Fill has already closed the connection it opened itself.
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same job-code join and result rules as CHECK_05NINGETSU_ZENHAN, but it selects staff whose
    ''' start_date falls after iKijunDT up to zeroTenGoNingetsuKijunBi and who are still employed on
    ''' getsumatsu. Rows go to the 後半 tables.
    ''' </summary>
    Public Function CHECK_05NINGETSU_KOUHAN(iKijunDT As Date, iShisetsu_No As String,
                                  ByRef dtSet As DataSet,
                                  zeroTenGoNingetsuKijunBi As Date,
                                  getsumatsu As Date, YokugetsuDT As Date, shokushuChouriIn As Boolean, strShisetsuSbt As String) As Integer
        ' 人月の前半後半の場合は、それぞれの期間で関数を分け実行するため、前半(iKijunDT)≒後半(iKijunDTYokujitsu)
        Dim iKijunDTYokujitsu As Date = DateAdd("d", 1, iKijunDT)   ' ある日付の"翌日"を求める
        ' Unlike ZENHAN, this query has no start_date <= iKijunDT bound. The start window begins
        ' the day after iKijunDT, so for iKijunDT 2024/04/15 it begins at 2024/04/16.
        Dim sql As New Text.StringBuilder

        sql.AppendLine(" SELECT ")
        sql.AppendLine("   shokuin_no, yobi_06, ")
        sql.AppendLine("   -1+dense_rank() over( order by shokuin_no asc) ")
        sql.AppendLine("     +dense_rank() over( order by shokuin_no desc) as ninzu ")
        sql.AppendLine(" FROM m_shokuinjoho ")

        'SQL追加
        'コード管理テーブルから対象の職種コードを取得する処理
        sql.AppendLine(" JOIN (  ")
        If shokushuChouriIn = True Then
            ' 所属事業所に調理員がいる場合
            sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%3%' AND ""分類コード2"" not like '%2%' ")
        Else
            '「施設種別」が「07、08、12、13」の場合
            Select Case strShisetsuSbt
                Case "07", "08", "12", "13"
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%1%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%9%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%A%' ")
                Case Else
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%1%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%4%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%5%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%6%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%7%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%8%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%9%' ")
                    sql.AppendLine("   UNION ALL ")
                    sql.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028429' AND ""分類コード2"" like '%A%' ")
            End Select
        End If
        sql.AppendLine(" ) FN028429  ")
        sql.AppendLine("   ON syokusyu_cd = FN028429.""システムコード"" ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("     yobi_06     <  :YokugetsuDT")
        sql.AppendLine(" AND (")
        sql.AppendLine("     yobi_07     >= :iKijunDT")
        sql.AppendLine("     OR ")
        sql.AppendLine("     yobi_07     is NULL")
        sql.AppendLine(" ) AND ")
        sql.AppendLine("     START_DATE  <  :YokugetsuDT")
        sql.AppendLine(" AND (")
        sql.AppendLine("     END_DATE    >= :iKijunDT")
        sql.AppendLine("     OR ")
        sql.AppendLine("     END_DATE    is NULL")
        sql.AppendLine(" ) ")
        sql.AppendLine(" AND ")
        sql.AppendLine(" SHISETSU_NO    = :iShisetsu_No")
        'SQL追加 保育士採用状況区分(yobi_25) = '1'を追加 2024/08/13
        sql.AppendLine(" AND yobi_25 = '1' ")
        ' 開始日>=下期間の基準日（前半）
        sql.AppendLine(" AND start_date BETWEEN :kijunDTYokujitsu AND :zeroTenGoNingetsuKijunBi ")
        ' A NULL end_date is treated as 9999-12-31, so open-ended staff pass. getsumatsu itself is
        ' the bound here, not the day before.
        sql.AppendLine(" AND COALESCE(end_date, '9999-12-31') >= :getsumatsu ")
        sql.AppendLine(" GROUP BY shokuin_no, yobi_06 ")
        sql.AppendLine(" ORDER BY shokuin_no, yobi_06 ")   '20240326 追加 福祉協議会対応　覗き込み対応
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim da As NpgsqlDataAdapter
        Dim tableName As String
        Try
            da = New NpgsqlDataAdapter()
            da.SelectCommand = New NpgsqlCommand(sql.ToString(), cn)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("YokugetsuDT", DbType.DateTime2)).Value = YokugetsuDT
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("iKijunDT", DbType.DateTime2)).Value = iKijunDT
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("iShisetsu_No", DbType.String)).Value = iShisetsu_No
            ' kijunDTYokujitsu is the only parameter specific to this query. getsumatsu is bound
            ' unchanged.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunDTYokujitsu", DbType.DateTime2)).Value = iKijunDTYokujitsu
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("zeroTenGoNingetsuKijunBi", DbType.DateTime2)).Value = zeroTenGoNingetsuKijunBi
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("getsumatsu", DbType.DateTime2)).Value = getsumatsu

            If shokushuChouriIn = True Then
                tableName = "dt_０５人月後半_調理員"
            Else
                tableName = "dt_０５人月後半"
            End If
            ' ************************* SQL発行時 デバッグ *************************
            Dim countLine As String = da.SelectCommand.CommandText
            ' This debug loop has no inner Try. An exception here reaches the outer Catch and
            ' returns -1 before any fill.
            For Each param As NpgsqlParameter In da.SelectCommand.Parameters
                ' コマンドテキスト中の該当パラメータ箇所をパラメータの値によって置換える
                countLine = countLine.Replace(param.ParameterName, param.Value.ToString())
                If param.Value Is Nothing Then
                    param.Value = DBNull.Value
                End If
            Next

            ' ************************* SQL発行時 デバッグ *************************
            da.Fill(dtSet, tableName)

            Dim ninzuMin As Integer
            ninzuMin = 2
            '２人未満
            If dtSet.Tables(tableName).Rows.Count > 0 Then
                ' Applies the same two-person minimum as ZENHAN: fewer than two distinct staff
                ' clears the table and returns 0.
                If dtSet.Tables(tableName).Rows(0)("ninzu") < ninzuMin Then
                    dtSet.Tables(tableName).Clear()
                    Return 0
                End If
            End If
            '２人以上
            Return dtSet.Tables(tableName).Rows.Count

        Catch ex As Exception
            ' Errors are reported and logged the same way as ZENHAN and return -1.
            MessageBox.Show("エラーが発生しました。" & Chr(13) & Chr(10) & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            Return -1
        Finally
            cn.Close()
        End Try
    End Function


    '----------------------------------------------------------------------------
    ' 一時保育はチェックする+60時間/月 
    '----------------------------------------------------------------------------
    Public Function CHECK_ICHIJIHOIKU(strListTaishouYMD As List(Of String), iShisetsu_No As String, ByRef dtSet As DataSet,
                                      strShisetsuSbt As String, P_SHUGYOKISOKU_TSUKI As String) As Integer
        Dim rs As Integer
        Dim iKijunDT As Date
        ' shokuinSu rows hold: 0 full-time code 1, 1 part-time code 1, 2 full-time code B, 3
        ' part-time code B. Column 0 is a headcount and column 1 is summed hours.
        Dim shokuinSu(3, 1) As Integer

        ' Each entry is a date string. It is converted to a Date for iKijunDT and also sliced by
        ' position for the year and month.
        For index = 0 To strListTaishouYMD.Count - 1
            iKijunDT = strListTaishouYMD(index)
            ' The array is zeroed for each month so counts from the previous month do not carry
            ' over.
            ReDim shokuinSu(3, 1)
            ' Takes characters 1 to 4 and 6 to 7, so "2024/04/01" becomes "202404". This assumes a
            ' four-digit year followed by one separator.
            Dim targetYm As String = Mid(strListTaishouYMD(index), 1, 4) & Mid(strListTaishouYMD(index), 6, 2)

            'VLI-Y-221 
            Dim sb As New StringBuilder
            ' Single quotes in the facility number and yyyymm are doubled before they are
            ' concatenated into the literal. A Nothing facility number becomes an empty string.
            sb.Append("WHERE SHISETSU_NO  = '" & If(iShisetsu_No, "").Replace("'", "''") & "' AND ")
            sb.Append("'" & targetYm.Replace("'", "''"))
            ' An open-ended SHISETSU_TEKIYOU_END is treated as '999812'. The comparison is on
            ' yyyymm strings.
            sb.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            ' ShisetsuInf runs before ndrShisetsuData("ITIJI_HOIKU") is read on the next line.
            ShisetsuInf(sb.ToString())

            Try
                ' A negative result means the staffing rule for this facility's ITIJI_HOIKU value
                ' was not met. shokuinSu is filled by reference either way.
                rs = checkIchijiHoiku(iKijunDT, iShisetsu_No, ndrShisetsuData("ITIJI_HOIKU").ToString(), shokuinSu, P_SHUGYOKISOKU_TSUKI)
                ' On a shortfall the user is warned with the four counts and the part-time hours,
                ' and the matching staff are gathered into dtSet. The loop then moves on to the
                ' next month.
                If rs < 0 Then
                    MessageBox.Show("一時保育担当の配置が不足しています。" & vbCrLf &
                                    "対象年月：" & Left(strListTaishouYMD(index).ToString, 4) & "年" & CInt(Mid(strListTaishouYMD(index).ToString, 6, 2)).ToString & "月" & vbCrLf &
                                    "施設・事業所情報の実施状況：" & 請求ソフト.マスタ事業所情報.getIchijiHoikuNihongo(ndrShisetsuData("ITIJI_HOIKU").ToString) & vbCrLf &
                                    "一時保育担当の職員数：" & vbCrLf &
                                    "　常勤:（保育士）" & shokuinSu(0, 0) & "人（保育士以外）" & shokuinSu(2, 0) & "人" & vbCrLf &
                                    "　非常勤:（保育士）" & shokuinSu(1, 0) & "人、" & shokuinSu(1, 1) & "時間（保育士以外）" & shokuinSu(3, 0) & "人、" & shokuinSu(3, 1) & "時間", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    GET_ICHIJIHOIKU_SHOKUIN(iKijunDT, iShisetsu_No, dtSet, strShisetsuSbt)
                End If
            Catch ex As Exception
                ' An exception stops the whole loop and returns -1, so later months are not
                ' checked.
                LogClass.OutDebugLog(strUser_Id + " 【雇用状況報告書Excel出力】　対象年：" + CDate(strListTaishouYMD(index)) + "一時保育チェック処理" + ex.Message, "")
                MsgBox("一時保育チェック処理でエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "エラー")
                Return -1
            End Try
        Next

        ' Returns 0 even when some months fell short. Shortfalls surface only through the warnings
        ' and dtSet.
        Return 0
    End Function

    ''' <summary>
    ''' Fills all four rows of shokuinSu, then tests them for the given ITIJI_HOIKU value. Returns
    ''' -1 on failure and 0 on success or for any value other than "1" to "4".
    ''' </summary>
    Private Function checkIchijiHoiku(iKijunDT As Date, iShisetsu_No As String, iItijiHoiku As String, ByRef shokuinSu(,) As Integer, P_SHUGYOKISOKU_TSUKI As String) As Integer
        checkIchijiHoiku("常勤", iKijunDT, iShisetsu_No, "1", shokuinSu, 0, P_SHUGYOKISOKU_TSUKI)
        checkIchijiHoiku("非常勤", iKijunDT, iShisetsu_No, "1", shokuinSu, 1, P_SHUGYOKISOKU_TSUKI)

        checkIchijiHoiku("常勤", iKijunDT, iShisetsu_No, "B", shokuinSu, 2, P_SHUGYOKISOKU_TSUKI)
        checkIchijiHoiku("非常勤", iKijunDT, iShisetsu_No, "B", shokuinSu, 3, P_SHUGYOKISOKU_TSUKI)
        ' In VB AndAlso binds tighter than OrElse, so each condition below reads as "row 0 at
        ' least 2, OR the bracketed alternative".
        Select Case iItijiHoiku
            Case "1"
                ' Case "1": passes with two or more full-time code-1 staff, or with exactly one
                ' plus a part-time code-1 group of at least one person and 120 hours. For example,
                ' 1 full-time and 1 part-time at 130 hours passes, but at 100 hours it returns -1.
                If shokuinSu(0, 0) >= 2 OrElse (shokuinSu(0, 0) = 1) AndAlso shokuinSu(1, 0) >= 1 AndAlso shokuinSu(1, 1) >= 120 Then
                Else
                    Return -1
                End If
            Case "2"
                ' Case "2": with exactly one full-time code-1 person, any of these also satisfies
                ' the rule: part-time code 1 with 120 hours, at least one full-time code B, or
                ' part-time code B with 120 hours.
                If shokuinSu(0, 0) >= 2 OrElse (shokuinSu(0, 0) = 1) AndAlso ((shokuinSu(1, 0) >= 1 AndAlso shokuinSu(1, 1) >= 120) OrElse shokuinSu(2, 0) >= 1 OrElse shokuinSu(3, 0) >= 1 AndAlso shokuinSu(3, 1) >= 120) Then
                Else
                    Return -1
                End If
            Case "3"
                ' Case "3": one full-time code-1 person is enough.
                If shokuinSu(0, 0) >= 1 Then
                Else
                    Return -1
                End If
            Case "4"
                ' Case "4": one or more full-time code-1 staff passes. With none, a part-time
                ' code-1 group with at least 120 hours is required.
                If shokuinSu(0, 0) < 1 Then
                    If shokuinSu(0, 0) = 0 AndAlso shokuinSu(1, 0) >= 1 AndAlso shokuinSu(1, 1) >= 120 Then
                    Else
                        Return -1
                    End If
                End If
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Counts staff of one facility who are employed for the whole month of iKijunDT, have yobi_22
    ''' '01', are classified full-time or part-time, and have a job code whose 分類コード2 contains
    ''' iShokushu. Writes the count and the yobi_19 hour total into row x of shokuinSu.
    ''' </summary>
    Private Sub checkIchijiHoiku(iJokinHijokin As String, iKijunDT As Date, iShisetsu_No As String, iShokushu As String, ByRef shokuinSu(,) As Integer, x As Integer, P_SHUGYOKISOKU_TSUKI As String)
        '一時保育常勤職員 保育士 = 1 + 60 、　非常勤 保育士 = 1 + "120時間/月（保育士）"
        '一時保育常勤職員 保育士以外 = B
        Dim sql As New Text.StringBuilder
        sql.AppendLine(" SELECT")
        ' A count query always returns one row. COALESCE makes the hour sum 0 instead of NULL when
        ' nothing matches, so the reads below always find a row.
        sql.AppendLine("     count(*) as CNT, coalesce(sum(cast(ski.yobi_19 as numeric)),0) as JKN ")
        sql.AppendLine(" FROM")
        sql.AppendLine("     m_shokuinjoho ski")
        ' The WHERE test on fn."分類コード2" later rejects rows with no code match, because NULL LIKE
        ' is never true. The LEFT JOIN therefore keeps only matched staff.
        sql.AppendLine(" LEFT JOIN (")
        sql.AppendLine("     SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = '028429'")
        sql.AppendLine(" ) fn ")
        sql.AppendLine(" ON  ski.syokusyu_cd = fn.""システムコード"" ")
        sql.AppendLine(" WHERE")
        sql.AppendLine("       ski.shisetsu_no = :iShisetsu_No")
        ' The dates are concatenated as literals, using the current culture's Date-to-string
        ' format.
        sql.AppendLine("   AND ski.yobi_06 <= '" & iKijunDT & "' ")
        ' The range must cover the last day of the month. For iKijunDT 2024/04/01 this is
        ' 2024/04/30. A NULL yobi_07 is treated as 9998-12-31.
        sql.AppendLine("   AND coalesce(ski.yobi_07, '9998-12-31')  >= '" & iKijunDT.AddMonths(1).AddDays(-1) & "' ")

        sql.AppendLine("   AND ski.yobi_22 = '01' ")
        ' Before 2023/04/01, full-time means yobi_17 >= 6 and yobi_18 >= 5, and part-time is the
        ' negation of that.
        If iKijunDT < CDate("2023/04/01") Then
            If iJokinHijokin = "常勤" Then
                '一時保育 常勤:（保育士）（人員配置基準の数を除く）＝居宅介護等＋60時間/月　従（でない）場合
                sql.AppendLine("   AND cast(ski.yobi_17 as NUMERIC) >= 6.00 ")
                sql.AppendLine("   AND cast(ski.yobi_18 as NUMERIC) >= 5.00 ")
            Else
                sql.AppendLine("   AND NOT (cast(ski.yobi_17 as NUMERIC) >= 6.00 ")
                sql.AppendLine("   AND      cast(ski.yobi_18 as NUMERIC) >= 5.00) ")
            End If
        Else
            ' From 2023/04/01, full-time also covers staff whose yobi_19 reaches
            ' P_SHUGYOKISOKU_TSUKI and whose code's 分類コード4 is '1'. SQL AND binds tighter than OR,
            ' so the two pairs are alternatives. Part-time wraps the same test in NOT, and rows
            ' where it evaluates to NULL fall into neither count.
            If iJokinHijokin = "常勤" Then
                sql.AppendLine("   AND ( ")
            Else
                sql.AppendLine("   AND NOT( ")
            End If
            sql.AppendLine("        cast(ski.yobi_17 as NUMERIC) >= 6.00 ")
            sql.AppendLine("   AND  cast(ski.yobi_18 as NUMERIC) >= 5.00 ")
            ' P_SHUGYOKISOKU_TSUKI is bound as text and cast to numeric in SQL, so a non-numeric
            ' value makes the query fail.
            sql.AppendLine("   Or   cast(ski.yobi_19 As NUMERIC) >= cast(:P_SHUGYOKISOKU_TSUKI As NUMERIC) ")
            ' An empty 分類コード4 is treated as NULL, and COALESCE then falls back to the trimmed
            ' システムコード.
            sql.AppendLine("   And  '1' = (select COALESCE(case when ""分類コード4"" = '' then null else ""分類コード4"" end,trim(""システムコード"")) from ""FNコード""  " & _
                            " where ""コード種別ID"" = '028429' and trim(""システムコード"") = ski.syokusyu_cd ) ")
            If iJokinHijokin = "常勤" Then
                sql.AppendLine("   )  ")
            Else
                sql.AppendLine("   )  ")
            End If
        End If

        ' iShokushu is placed directly into the LIKE pattern. Callers pass "1" or "B".
        sql.AppendLine("   AND fn.""分類コード2"" like '%" & iShokushu & "%' ")
        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim cmd As New Npgsql.NpgsqlCommand
        Dim ds As New DataSet

        ' Fill opens and closes the connection itself because it is not open yet.
        Dim da As New Npgsql.NpgsqlDataAdapter(sql.ToString, cn)
        ' A Nothing argument is bound as DBNull.Value instead of being left unset.
        da.SelectCommand.Parameters.AddWithValue("iShisetsu_No", If(CObj(iShisetsu_No), DBNull.Value))
        da.SelectCommand.Parameters.AddWithValue("P_SHUGYOKISOKU_TSUKI", If(CObj(P_SHUGYOKISOKU_TSUKI), DBNull.Value))
        da.Fill(ds, "M_SHOKUINJOHO")

        ' Column 0 of row x receives the headcount.
        shokuinSu(x, 0) = ds.Tables(0).Rows(0).Item("CNT")
        ' The hour total is parsed as a Double, passed to ToRoundDown with 0, and stored as an
        ' Integer in column 1.
        shokuinSu(x, 1) = CDec(Decimal.Parse(ToRoundDown(Double.Parse(ds.Tables(0).Rows(0).Item("JKN")), 0)))

        ' For full-time rows the hours are discarded, so only part-time rows carry hours into the
        ' 120-hour tests.
        If iJokinHijokin = "常勤" Then
            shokuinSu(x, 1) = 0
        End If

    End Sub

End Module
