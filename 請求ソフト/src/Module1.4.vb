Imports System.Text
Imports Npgsql
Partial Module Module1

    'データベース関連クラス

#Region "定期請求・日次請求　請求書データ作成関連"

    ''' <summary>
    ''' 指定した施設の請求基本情報を登録する
    ''' </summary>
    ''' <param name="strShikyuTaishouYM">対象年月</param>
    ''' <param name="intHan">版数</param>
    ''' <param name="dtDate">処理日時</param>
    ''' <remarks></remarks>
    Friend Sub Seikyu_Kihon_Ins(ByVal strShikyuTaishouYM As String, ByVal intHan As Integer, ByVal dtDate As Date)

        ' Three counts for the target month come from JidouNum_Hon with codes "1", "2" and "3".
        ' They go into the columns labelled 本事業所数, 分事業所数 and 空・満・併状況(分), in that order. Facility
        ' data is read throughout from the shared ndrShisetsuData, so it must already hold the
        ' current facility's row before this sub is called.
        Dim cnTashisetsu As Integer = JidouNum_Hon("1", strShikyuTaishouYM)
        Dim cnSisetsu As Integer = JidouNum_Hon("2", strShikyuTaishouYM)
        Dim c3 As Integer = JidouNum_Hon("3", strShikyuTaishouYM)

        '他園所実児童数分
        Dim cnTaen1 As Integer = 0
        Dim cnTaen2 As Integer = 0
        Dim cnTaen3 As Integer = 0

        Dim intKaishoNissu As Integer '開所日数（基準）
        Dim intKaishoNissuHon1 As Integer '開所日数(本)1
        Dim intKaishoNissuHon2 As Integer '開所日数(本)2
        Dim intKaishoNissuBun1 As Integer '開所日数(分1)
        Dim intKaishoNissuBun2 As Integer '開所日数(分2)
        Dim intKaishoNissuBun3 As Integer '開所日数(分3)

        ' The other-site counts are gathered only when BUNEN_KBN is "1" and BUNEN_UMU is also "1",
        ' or when BUNEN_KBN is "2" whatever BUNEN_UMU holds. Both values are trimmed before
        ' comparing. In every other case the three cnTaen values stay 0.
        If (ndrShisetsuData("BUNEN_KBN").ToString.Trim = "1" AndAlso ndrShisetsuData("BUNEN_UMU").ToString.Trim = "1") OrElse ndrShisetsuData("BUNEN_KBN").ToString.Trim = "2" Then
            Dim strTaen(0) As String
            ' The first day of the month is built from the YYYYMM string, so "202404" becomes
            ' 2024-04-01. The returned array replaces the one-element placeholder declared just
            ' above.
            strTaen = getTaenShojitsuJidousu(ndrShisetsuData("BUNEN_KBN").ToString.Trim, ndrShisetsuData("BUNEN_UMU").ToString.Trim, ndrShisetsuData("SHISETSU_NO").ToString, CDate(strShikyuTaishouYM.Substring(0, 4) & "-" & strShikyuTaishouYM.Substring(4, 2) & "-01"))
            ' Each non-empty entry adds one more set of the three JidouNum_Hon results for the
            ' target month. Empty entries add nothing, so an array of only empty strings leaves
            ' all three counts at 0.
            For k As Integer = 0 To strTaen.Count - 1
                If strTaen(k) <> "" Then
                    cnTaen1 += JidouNum_Hon("1", strShikyuTaishouYM)
                    cnTaen2 += JidouNum_Hon("2", strShikyuTaishouYM)
                    cnTaen3 += JidouNum_Hon("3", strShikyuTaishouYM)
                End If
            Next
        End If

        ' The base opening-day count is a fixed 20 and does not depend on the facility row.
        intKaishoNissu = 20
        '新規見直し　2023/1/26開所日数の修正
        intKaishoNissuHon1 = CInt(IIf(CInt(ndrShisetsuData("KAISHOYOUBI_23_SUT").ToString) = 1, 25, 20))
        intKaishoNissuHon2 = CInt(IIf(CInt(ndrShisetsuData("KAISHOYOUBI_23_SUT").ToString) = 1, 25, 20))
        ' A blank column becomes 0; any other text must convert with CInt, or the sub throws.
        ' Example: "" gives 0 and "22" gives 22. The same rule is used for all three 分 columns.
        intKaishoNissuBun1 = CInt(IIf(ndrShisetsuData("KIAISHO_NISSU_BUNEN_1").ToString = "", 0, ndrShisetsuData("KIAISHO_NISSU_BUNEN_1").ToString))
        intKaishoNissuBun2 = CInt(IIf(ndrShisetsuData("KIAISHO_NISSU_BUNEN_2").ToString = "", 0, ndrShisetsuData("KIAISHO_NISSU_BUNEN_2").ToString))
        intKaishoNissuBun3 = CInt(IIf(ndrShisetsuData("KIAISHO_NISSU_BUNEN_3").ToString = "", 0, ndrShisetsuData("KIAISHO_NISSU_BUNEN_3").ToString))

        Dim strSQL As New StringBuilder

        ' The INSERT has no column list, so every appended value must follow the table's column
        ' order exactly. Adding, removing or reordering a value shifts every later column.
        strSQL.Append("INSERT INTO  ")

        strSQL.Append("T_SEIKYUM_KIHON VALUES(")
        ' The primary key comes from the sequence through NEXTVAL, so nothing needs to be numbered
        ' in code.
        strSQL.Append("NEXTVAL('t_seikyum_kihon_seikyumeisai_pk_seq'),")

        '施設№
        strSQL.Append("'" & ndrShisetsuData("SHISETSU_NO").ToString() & "',")

        '対象年月
        strSQL.Append("" & strShikyuTaishouYM & ",")

        '版数
        strSQL.Append("" & intHan & ",")

        '分割Ｎｏ
        strSQL.Append("0,")

        '市町村コード
        strSQL.Append("" & strCityCd & ",")

        '地域区分
        strSQL.Append("" & ndrShisetsuData("CHIIKI_KBN").ToString & ",")

        'R3再改正対応　2021/3/25
        strSQL.Append("1,")
        ' The two values after 地域区分 are fixed constants, 1 and then 0, and do not depend on the
        ' facility row.
        strSQL.Append("0,")

        '施設種別
        strSQL.Append("'" & ndrShisetsuData("SHISETSU_SBT").ToString() & "',")

        '割増区分
        strSQL.Append("'" & ndrShisetsuData("KOURITSU_KBN").ToString() & "',")

        '本事業所数
        strSQL.Append("" & cnTashisetsu & ",")

        '分事業所数
        strSQL.Append("" & cnSisetsu & ",")

        '空・満・併状況(分)
        strSQL.Append("" & c3 & ",")

        '他園所実児童数分（１～３）
        strSQL.Append("" & cnTaen1 & ",")
        strSQL.Append("" & cnTaen2 & ",")
        strSQL.Append("" & cnTaen3 & ",")

        '開所日数（基準）
        strSQL.Append("" & intKaishoNissu & ",")
        '開所日数(本)1
        strSQL.Append("" & intKaishoNissuHon1 & ",")
        '開所日数(本)2
        strSQL.Append("" & intKaishoNissuHon2 & ",")

        '開所日数(分1)
        strSQL.Append("" & intKaishoNissuBun1 & ",")
        '開所日数(分2)
        strSQL.Append("" & intKaishoNissuBun2 & ",")
        '開所日数(分3)
        strSQL.Append("" & intKaishoNissuBun3 & ",")

        '利用定員数（本１　本体定員or事業所数に関わらず合計）
        strSQL.Append("" & ndrShisetsuData("RIYOTEIINN_1_SHOUKEI_HON").ToString & ",")
        '利用定員数（本２　本体定員or事業所数に関わらず合計）
        strSQL.Append("" & ndrShisetsuData("RIYOTEIINN_2_SHOUKEI_HON").ToString & ",")
        '利用定員数（本３　本体定員or事業所数に関わらず合計）
        strSQL.Append("" & ndrShisetsuData("RIYOTEIINN_3_SHOUKEI_HON").ToString & ",")
        '利用定員数（分１　本体定員or事業所数に関わらず合計）
        strSQL.Append("" & ndrShisetsuData("RIYOTEIINN_1_SHOUKEI_BUN").ToString & ",")
        '利用定員数（分２　本体定員or事業所数に関わらず合計）
        strSQL.Append("" & ndrShisetsuData("RIYOTEIINN_2_SHOUKEI_BUN").ToString & ",")
        '利用定員数（分３　本体定員or事業所数に関わらず合計）
        strSQL.Append("" & ndrShisetsuData("RIYOTEIINN_3_SHOUKEI_BUN").ToString & ",")

        '必要人員(本１) 'R6.3.7　NULL挿入に変更
        strSQL.Append("NULL,")
        '必要人員(本２)
        strSQL.Append("NULL,")
        '必要人員(本３)
        strSQL.Append("NULL,")
        '必要人員(分１)
        strSQL.Append("NULL,")
        '必要人員(分２)
        strSQL.Append("NULL,")
        '必要人員(分３)
        strSQL.Append("NULL,")

        '算定Ｎｏ１～２
        strSQL.Append("NULL,")
        strSQL.Append("NULL,")

        '日数_H27.3.10追加
        '開所時間1
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_MON_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_MON_START").ToString.Substring(3, 2) & ",") '月開始時間
        ' Each time column is cut to characters 0–1 and 3–4, which drops the separator: "07:30"
        ' becomes "0730". The result is appended without quotes, as a number. A value shorter than
        ' five characters makes Substring throw, and the exception leaves this sub uncaught. Every
        ' time line below uses the same conversion.
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_MON_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_MON_END").ToString.Substring(3, 2) & ",") '月終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_TUE_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_TUE_START").ToString.Substring(3, 2) & ",") '火開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_TUE_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_TUE_END").ToString.Substring(3, 2) & ",") '火終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_WED_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_WED_START").ToString.Substring(3, 2) & ",") '水開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_WED_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_WED_END").ToString.Substring(3, 2) & ",") '水終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_THU_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_THU_START").ToString.Substring(3, 2) & ",") '木開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_THU_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_THU_END").ToString.Substring(3, 2) & ",") '木終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_FRI_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_FRI_START").ToString.Substring(3, 2) & ",") '金開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_FRI_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_FRI_END").ToString.Substring(3, 2) & ",") '金終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_SUT_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_SUT_START").ToString.Substring(3, 2) & ",") '土開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_SUT_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_SUT_END").ToString.Substring(3, 2) & ",") '土終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_SUN_START").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_SUN_START").ToString.Substring(3, 2) & ",") '日開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_1_SUN_END").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_1_SUN_END").ToString.Substring(3, 2) & ",") '日終了時間

        '--H23（３号～５号）--
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_23_WEEKDAY_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_23_WEEKDAY_START_HON").ToString.Substring(3, 2) & ",") '平日開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_23_WEEKDAY_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_23_WEEKDAY_END_HON").ToString.Substring(3, 2) & ",") '平日終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_23_SUT_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_23_SUT_START_HON").ToString.Substring(3, 2) & ",") '土曜日開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_23_SUT_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_23_SUT_END_HON").ToString.Substring(3, 2) & ",") '土曜日終了時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_23_SUN_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_23_SUN_START_HON").ToString.Substring(3, 2) & ",") '日・祝日開始時間
        strSQL.Append("" & ndrShisetsuData("KAISHOTIME_23_SUN_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("KAISHOTIME_23_SUN_END_HON").ToString.Substring(3, 2) & ",") '日・祝日終了時間
        ' Standard-hours columns, converted to HHMM numbers the same way as the opening hours
        ' above.
        strSQL.Append("" & ndrShisetsuData("STDTIME_23_WEEKDAY_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("STDTIME_23_WEEKDAY_START_HON").ToString.Substring(3, 2) & ",") '平日開始時間
        strSQL.Append("" & ndrShisetsuData("STDTIME_23_WEEKDAY_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("STDTIME_23_WEEKDAY_END_HON").ToString.Substring(3, 2) & ",") '平日終了時間
        strSQL.Append("" & ndrShisetsuData("STDTIME_23_SUT_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("STDTIME_23_SUT_START_HON").ToString.Substring(3, 2) & ",") '土曜日開始時間
        strSQL.Append("" & ndrShisetsuData("STDTIME_23_SUT_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("STDTIME_23_SUT_END_HON").ToString.Substring(3, 2) & ",") '土曜日終了時間
        strSQL.Append("" & ndrShisetsuData("STDTIME_23_SUN_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("STDTIME_23_SUN_START_HON").ToString.Substring(3, 2) & ",") '日・祝日開始時間
        strSQL.Append("" & ndrShisetsuData("STDTIME_23_SUN_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("STDTIME_23_SUN_END_HON").ToString.Substring(3, 2) & ",") '日・祝日終了時間

        ' Short-hours columns, converted the same way; the last one closes the H23 block before
        ' the status and audit columns.
        strSQL.Append("" & ndrShisetsuData("SHORTTIME_23_WEEKDAY_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("SHORTTIME_23_WEEKDAY_START_HON").ToString.Substring(3, 2) & ",") '平日開始時間
        strSQL.Append("" & ndrShisetsuData("SHORTTIME_23_WEEKDAY_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("SHORTTIME_23_WEEKDAY_END_HON").ToString.Substring(3, 2) & ",") '平日終了時間
        strSQL.Append("" & ndrShisetsuData("SHORTTIME_23_SUT_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("SHORTTIME_23_SUT_START_HON").ToString.Substring(3, 2) & ",") '土曜日開始時間
        strSQL.Append("" & ndrShisetsuData("SHORTTIME_23_SUT_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("SHORTTIME_23_SUT_END_HON").ToString.Substring(3, 2) & ",") '土曜日終了時間
        strSQL.Append("" & ndrShisetsuData("SHORTTIME_23_SUN_START_HON").ToString.Substring(0, 2) & ndrShisetsuData("SHORTTIME_23_SUN_START_HON").ToString.Substring(3, 2) & ",") '日・祝日開始時間
        strSQL.Append("" & ndrShisetsuData("SHORTTIME_23_SUN_END_HON").ToString.Substring(0, 2) & ndrShisetsuData("SHORTTIME_23_SUN_END_HON").ToString.Substring(3, 2) & ",") '日・祝日終了時間
        'H23

        '震災特例対象区分
        strSQL.Append("NULL,")
        ' The one dtDate value is written, as quoted "yyyy-MM-dd HH:mm:ss" text, to both the
        ' processing date and the line-creation date. The two columns therefore always match on
        ' insert.
        strSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',") '処理年月日
        strSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',") '明細作成年月日
        strSQL.Append("'" & strUser_Id & "',") '明細作成者ID
        ' Single quotes in the user name are doubled, so a name such as O'Neil stays inside its
        ' SQL literal. The creator and last-updater columns get the same id and name.
        strSQL.Append("'" & strUser_Name.Replace("'", "''") & "',") '明細作成者名
        strSQL.Append("'" & strUser_Id & "',") '明細最終更新者ID 'MOD_S　2023/11/10
        strSQL.Append("'" & strUser_Name.Replace("'", "''") & "',") '明細最終更新者名　'MOD_S　2023/11/10
        ' The master and billing-code version strings come from module-level variables and are
        ' stored alongside the row.
        strSQL.Append("'" & strMasterVer & "',") 'MASTER_VER
        strSQL.Append("'" & strSeikyuVer & "',") '請求コードVER
        strSQL.Append("NULL,") '本算定Ｎｏ７　R5.12.26
        strSQL.Append("NULL,") '本算定Ｎｏ８　R5.12.26
        strSQL.Append("NULL,") '本算定Ｎｏ９　R5.12.26
        strSQL.Append("NULL,") '本算定Ｎｏ１０　R5.12.26
        ' The last value has no trailing comma; any new column appended after it must add one
        ' here.
        strSQL.Append("NULL") '感染症防止対策

        strSQL.Append(")")

        ' The finished statement goes to Data_Koushin. Nothing is returned or checked here, so
        ' success or failure is handled there.
        Call Data_Koushin(strSQL.ToString())

    End Sub
    '開所日数計算
    Friend Function Kaisho_Count(ByVal intGou As Integer, ByVal intHon_BunKbn As Integer, ByVal strShikyuTaishouYM As String, Optional ByVal strNyusho As String = "", Optional ByVal strTaisho As String = "") As Integer
        ' Each call opens its own connection with DBCONNECTION, and the Finally block below closes
        ' it.
        Dim ndrCalendar As NpgsqlDataReader = Nothing  'カレンダークラス
        Dim ncmCalendar As New NpgsqlCommand
        Dim ncnCalendar As New NpgsqlConnection(DBCONNECTION)

        Dim strSQL As New StringBuilder
        Dim i As Integer
        Dim intKaisho_Count As Integer = 0
        Dim intStartDate As Integer = 1
        Dim intEndDate As Integer = 31

        ' Category 3 shares the category 2 calendar rows, so a request for 3 is queried as 2.
        If intGou = 3 Then '３は２に置き換える
            intGou = 2
        End If

        ' Characters 6–7 of a YYYYMMDD string give the day, and the counted range includes both
        ' ends. Example: entry "20240410" with no leave date counts days 10 through 31. Entry
        ' "20240410" with leave date "20240412" counts days 10 through 12.
        If strNyusho <> "" And strTaisho = "" Then '入所のみ指定
            intStartDate = CInt(strNyusho.Substring(6, 2))
        ElseIf strNyusho = "" And strTaisho <> "" Then '退所のみ指定
            intEndDate = CInt(strTaisho.Substring(6, 2))
        ElseIf strNyusho <> "" And strTaisho <> "" Then 'MOD_S 2024/2/13 入所と退所を指定
            intStartDate = CInt(strNyusho.Substring(6, 2))
            intEndDate = CInt(strTaisho.Substring(6, 2))
        End If

        ' Year is matched as four-character text, but month is matched without a leading zero:
        ' "202404" becomes CALENDAR_MONTH = '4'. GOU_KBN is compared as a number and BUNEN_KBN as
        ' quoted text.
        strSQL.Append("SELECT * ")
        strSQL.Append("FROM M_CALENDAR ")
        strSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        strSQL.Append("CALENDAR_YEAR = '" & strShikyuTaishouYM.Substring(0, 4) & "' AND ")
        strSQL.Append("CALENDAR_MONTH = '" & CInt(strShikyuTaishouYM.Substring(4, 2)) & "' AND ")
        strSQL.Append("GOU_KBN = " & intGou & " AND ")
        strSQL.Append("BUNEN_KBN = '" & intHon_BunKbn & "' ")
        Try
            ncnCalendar.Open()
            'コマンド作成
            ncmCalendar = New NpgsqlCommand(strSQL.ToString, ncnCalendar)
            'SQL実行 DataReader型で返る
            ndrCalendar = ncmCalendar.ExecuteReader(CommandBehavior.Default)

            ' Only the first matching row is read. Its columns DAY01–DAY31 are tested in the day
            ' range, with Format turning 5 into "DAY05". Only the text "1" counts as an opening
            ' day. Example: if DAY10 and DAY12 are "1" and DAY11 is not, the range 10–12 returns
            ' 2.
            If ndrCalendar.HasRows = True Then '該当データあり
                ndrCalendar.Read()
                For i = intStartDate To intEndDate
                    If ndrCalendar("DAY" & Format(i, "00")).ToString = "1" Then
                        intKaisho_Count += 1
                    End If
                Next
            Else
                ' A missing calendar row returns 0, the same value as a month with no opening days
                ' and as the error path, so callers cannot tell these cases apart.
                Return 0
            End If
            Return intKaisho_Count
        Catch ex As Exception
            ' The error is shown to the user and written to the debug log with the user id, then 0
            ' is returned instead of rethrowing.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'ログファイル書き込み
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Return 0
        Finally
            ' Finally runs even after the Return statements above. It releases the command, closes
            ' the reader if one was created, then closes the connection.
            ncmCalendar.Dispose()
            If Not ndrCalendar Is Nothing Then
                ndrCalendar.Close()
            End If
            ncnCalendar.Close()
        End Try
    End Function

    '割増要件計算時に対象コードの末項目内容を返す関数
    Friend Function Sagaku_Set(ByVal strSql As String, ByVal strKoumokuNm As String, ByVal intHan As Integer, ByVal intMax_Han As Integer) As Integer
        ' strSql must be a FROM … WHERE fragment whose last condition ends in "AND ", because
        ' "HAN_NO = …" is appended straight after it in both queries below.
        Dim ndrSagaku As NpgsqlDataReader = Nothing  '計算クラス
        Dim ncmSagaku As New NpgsqlCommand
        Dim ncnSagaku As New NpgsqlConnection(DBCONNECTION)

        Dim sbSQL As New StringBuilder

        'intHanは前要件の対象者の取得開始版

        '最大版
        If intMax_Han = 0 Then
            ' A maximum version of 0 means there is nothing to look up, so 0 is returned before
            ' any query runs.
            Return 0
        End If

        '取得する版用数値の設定 修正　2022/3/31
        Dim intHanNo As Integer = 0
        ' SQL文を生成
        sbSQL.Append("SELECT COUNT(*) ")
        sbSQL.Append(strSql)
        sbSQL.Append("HAN_NO = 0")

        ' SQL文を実行
        If DataCount(sbSQL.ToString()) = 1 Then
            If intHan = 0 Then
                intHanNo = intMax_Han
            Else
                intHanNo = intHan - 1
            End If
        Else
            If intHan = 0 Then
                intHanNo = intMax_Han
            Else
                intHanNo = intHan - 1
            End If
        End If

        ' Here intHan 1 gives version 0, so 0 is returned without reading a row.
        If intHanNo = 0 Then
            Return 0
        End If

        '前要件から
        sbSQL = New StringBuilder
        ' The second query reuses the caller's fragment with the chosen version number in place of
        ' HAN_NO = 0.
        sbSQL.Append("SELECT * ")
        sbSQL.Append(strSql)
        sbSQL.Append("HAN_NO = " & intHanNo)

        Try
            ncnSagaku.Open()
            'コマンド作成
            ncmSagaku = New NpgsqlCommand(sbSQL.ToString, ncnSagaku)
            'SQL実行 DataReader型で返る
            ndrSagaku = ncmSagaku.ExecuteReader(CommandBehavior.Default)

            If ndrSagaku.HasRows = True Then '該当データあり
                ndrSagaku.Read()
                ' Only the first row's strKoumokuNm column is used, trimmed and converted with
                ' CInt. A blank or non-numeric value throws, which the Catch block turns into a
                ' message and a return of 0.
                Return CInt(ndrSagaku(strKoumokuNm).ToString.Trim)
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'ログファイル書き込み
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Return 0
        Finally
            ncmSagaku.Dispose()
            If Not ndrSagaku Is Nothing Then
                ndrSagaku.Close()
            End If
            ncnSagaku.Close()
        End Try
    End Function

    '割増要件計算時に対象コードの末項目内容を返す関数
    Friend Function Sagaku_Set2(ByVal strShisetsu_No As String, _
                                ByVal strTaishouYM As String, _
                                ByVal strSeikyu_Cd As String, _
                                ByVal strTableNm As String, _
                                ByVal strKoumokuNm As String, _
                                ByVal intHan As Integer, _
                                Optional ByVal strNinteisho_No As String = "" _
                                ) As Integer

        Dim ndrSagaku As NpgsqlDataReader = Nothing  '計算クラス
        Dim ncmSagaku As New NpgsqlCommand
        Dim ncnSagaku As New NpgsqlConnection(DBCONNECTION)

        Dim strSQL As New StringBuilder
        Dim strNinteiPrm As String = ""
        Dim strSeikyuCdPrm As String = ""
        Dim strTableName As String = ""

        ' Optional filters are built as complete "… AND " fragments, so an empty parameter yields
        ' an empty string and drops that condition from every query.
        If strNinteisho_No <> "" Then
            strNinteiPrm = "NINTEISHO_NO = '" & strNinteisho_No & "' AND "
        End If

        If strSeikyu_Cd <> "" Then
            strSeikyuCdPrm = "SEIKYUCD = '" & strSeikyu_Cd & "' AND "
        End If

        ' For the two *_CODE tables, version numbers are looked up in their input tables,
        ' T_SEIKYUM_J_M and T_SEIKYUM_S_M. The final row is still read from strTableNm itself. Any
        ' other table serves for both steps.
        If strTableNm = "T_SEIKYUM_JS_CODE" Then
            strTableName = "T_SEIKYUM_J_M" '利用者数入力用テーブル
        ElseIf strTableNm = "T_SEIKYUM_SS_CODE" Then
            strTableName = "T_SEIKYUM_S_M" '支給市町村入力用テーブル
        Else
            strTableName = strTableNm
        End If

        ' For those two code tables, a blank billing code returns 0 before any query is run.
        If strTableNm = "T_SEIKYUM_JS_CODE" And strSeikyu_Cd = "" Then '取得できない
            Return 0
        ElseIf strTableNm = "T_SEIKYUM_SS_CODE" And strSeikyu_Cd = "" Then '取得できない
            Return 0
        End If

        strSQL = New StringBuilder

        ' This existence check ignores the billing code. It only asks whether any version above 0
        ' exists for the facility, month and optional certificate number. If none does, 0 is
        ' returned.
        strSQL.Append("SELECT COUNT(*) ")
        strSQL.Append("FROM " & strTableName & " ")
        strSQL.Append("WHERE SHISETSU_NO ='" & strShisetsu_No & "' AND ")
        strSQL.Append(strNinteiPrm)
        strSQL.Append("SHIKYUTAISYO_DATE = '" & strTaishouYM & "' AND ")
        strSQL.Append("HAN_NO > 0")

        ' データ件数を確認
        If DataCount(strSQL.ToString()) = 0 Then
            Return 0 'データがない場合
        End If

        Dim intHanNo As Integer = 0

        ' 最大版数を取得 '修正　2022/3/31
        If intHan = 0 Then
            ' With intHan 0, the newest version for the facility and month is taken, with no
            ' HAN_NO filter.
            strSQL = New StringBuilder
            strSQL.Append("SELECT MAX(HAN_NO) AS COUNT ")
            strSQL.Append("FROM " & strTableName & " ")
            strSQL.Append("WHERE SHISETSU_NO ='" & strShisetsu_No & "' AND ")
            strSQL.Append(strNinteiPrm)
            strSQL.Append("SHIKYUTAISYO_DATE = '" & strTaishouYM & "'")
            intHanNo = DataCount(strSQL.ToString())
        Else
            ' 該当版の1つ前の版を検索（対象が取消しの時のため）
            strSQL = New StringBuilder
            ' The inner query finds the largest version below intHan, and the outer query confirms
            ' that version exists. Example: with versions 1, 2 and 4 stored, intHan 4 selects 2.
            ' With intHan 1 there is no earlier version, and an empty result from DataCount
            ' becomes 0.
            strSQL.Append("SELECT MAX(HAN_NO) AS COUNT ")
            strSQL.Append("FROM " & strTableName & " ")
            strSQL.Append("WHERE SHISETSU_NO ='" & strShisetsu_No & "' AND ")
            strSQL.Append(strNinteiPrm)
            strSQL.Append("SHIKYUTAISYO_DATE = '" & strTaishouYM & "' AND ")
            strSQL.Append("HAN_NO = ")
            strSQL.Append(" ( ")        '最大版数
            strSQL.Append("SELECT MAX(HAN_NO) ")
            strSQL.Append("FROM " & strTableName & " ")
            strSQL.Append("WHERE SHISETSU_NO ='" & strShisetsu_No & "' AND ")
            strSQL.Append(strNinteiPrm)
            strSQL.Append("SHIKYUTAISYO_DATE = '" & strTaishouYM & "' AND ")
            strSQL.Append("HAN_NO  < " & intHan & " ")
            strSQL.Append(" ) ")

            Dim _Count As String = DataCount(strSQL.ToString())
            If _Count = "" Then
                intHanNo = 0
            Else
                intHanNo = _Count
            End If
        End If

        If intHanNo = 0 Then 'データがない場合
            Return 0
        End If

        ' The final read uses the original table name plus the billing-code filter, so it picks
        ' the code row of the chosen version.
        strSQL = New StringBuilder
        strSQL.Append("SELECT * ")
        strSQL.Append("FROM " & strTableNm & " ")
        strSQL.Append("WHERE SHISETSU_NO ='" & strShisetsu_No & "' AND ")
        strSQL.Append("SHIKYUTAISYO_DATE = '" & strTaishouYM & "' AND ")
        strSQL.Append(strNinteiPrm)
        strSQL.Append(strSeikyuCdPrm)
        strSQL.Append("HAN_NO = " & intHanNo)

        Try
            ncnSagaku.Open()
            'コマンド作成
            ncmSagaku = New NpgsqlCommand(strSQL.ToString, ncnSagaku)
            'SQL実行 DataReader型で返る
            ndrSagaku = ncmSagaku.ExecuteReader(CommandBehavior.Default)

            ' As in Sagaku_Set, only the first row's strKoumokuNm column is converted. A
            ' conversion error lands in the Catch block and returns 0.
            If ndrSagaku.HasRows = True Then '該当データあり
                ndrSagaku.Read()
                Return CInt(ndrSagaku(strKoumokuNm).ToString.Trim)
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'ログファイル書き込み
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Return 0
        Finally
            ' The cleanup order is the same as above: command, then reader if it was created, then
            ' connection. It runs on every return path inside the Try.
            ncmSagaku.Dispose()
            If Not ndrSagaku Is Nothing Then
                ndrSagaku.Close()
            End If
            ncnSagaku.Close()
        End Try
    End Function

#End Region

End Module
