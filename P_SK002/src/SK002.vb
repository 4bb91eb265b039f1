' Turns a command-line request into a one-page report. When the form loads, it reads a facility
' number, a billing year-month, a facility type, an edition number, a connection string and a
' version value from the arguments. It reads one header row and up to 48 billing-code lines for
' that facility from PostgreSQL and flattens them into a single row of SK002_DS table 0, which
' rvSK002 then renders. DSet opens its own connection from the DBCONNECTION field, so that field
' must be set before DSet is called. cutString, MidB and timeCheck only shape text for the report.
Imports Npgsql
Imports Microsoft.Reporting.WinForms
Imports System.Text

Public Class SK002
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from the fifth argument in Form1_Load and read again by every DSet call, which opens
    ''' a fresh connection with it.
    ''' </summary>
    Dim DBCONNECTION As String

    ''' <summary>エラーメッセージ定数</summary>
    Const MSG_ERROR As String = "エラーが発生しました。"
    ''' <summary>エラーメッセージ定数</summary>
    Const MSG_ERROR_LOAD As String = "メニューから起動してください。"

    ''' <summary>施設種別定数：保育所</summary>
    Const cSHISETSU_SBT_HOIKUSHO As String = "01"
    ''' <summary>施設種別定数：幼稚園</summary>
    Const cSHISETSU_SBT_YOUCHIEN As String = "02"

    ''' <summary>施設種別定数：認定こども園（幼保連）</summary>
    Const cSHISETSU_SBT_KDM_YHRE As String = "03"
    ''' <summary>施設種別定数：認定こども園（幼稚園型）</summary>
    Const cSHISETSU_SBT_KDM_YOUC As String = "04"
    ''' <summary>施設種別定数：認定こども園（保育所型）</summary>
    Const cSHISETSU_SBT_KDM_HOIK As String = "05"
    ''' <summary>施設種別定数：認定こども園（地方裁量型）</summary>
    Const cSHISETSU_SBT_KDM_CHIH As String = "06"

    ''' <summary>施設種別定数：地域A型</summary>
    Const cSHISETSU_SBT_SHOKIBOA As String = "07"
    ''' <summary>施設種別定数：地域B型</summary>
    Const cSHISETSU_SBT_SHOKIBOB As String = "08"
    ''' <summary>施設種別定数：地域C型</summary>
    Const cSHISETSU_SBT_SHOKIBOC As String = "09"

    ''' <summary>施設種別定数：家庭的保育所</summary>
    Const cSHISETSU_SBT_KATEITEK As String = "10"
    ''' <summary>施設種別定数：居宅訪問型保育</summary>
    Const cSHISETSU_SBT_KYOTAKUH As String = "11"
    ''' <summary>施設種別定数：事業所内保育</summary>
    Const cSHISETSU_SBT_JIGSHO As String = "12"


    ''' <summary>
    ''' All work happens here, so the report is built once, when the form loads. Any database or
    ''' conversion error is shown in a message box, and the form still opens.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' GetCommandLineArgs puts the executable path at index 0, so a count of seven means
        ' exactly six user arguments, read from indexes 1 through 6.
        If Environment.GetCommandLineArgs.Count = 7 Then

            '空のデータセットを設定
            'ServerReportデータセットはAPI経由でのレポート作成しか認められていないため
            'Localをデータセットを使用する

            'カレントスレッドのカルチャ・リージョン情報を取得
            Dim cultureInfo As Globalization.CultureInfo

            ' 和暦を表示するのに必要
            cultureInfo = Globalization.CultureInfo.GetCultureInfo("ja-JP")

            ' 動作カルチャを 和暦が使えるカルチャに設定
            System.Threading.Thread.CurrentThread.CurrentCulture = cultureInfo
            ' Both cultures are set, so CDate and Format below parse and print under ja-JP rules.
            System.Threading.Thread.CurrentThread.CurrentUICulture = cultureInfo


            '施設番号
            Dim strShisetsuNo As String
            '請求対象年月(YYYYMM)
            Dim strShikyuTaisyoNengetsu As String
            '施設種別
            Dim strShisetsuSbt As String
            '版番号
            Dim strHanNo As String
            '請求対象日
            Dim strShikyuTaisyouDate As String
            '施設番号の取得
            strShisetsuNo = Environment.GetCommandLineArgs.GetValue(1).ToString
            '印刷対象年月の取得
            strShikyuTaisyoNengetsu = Environment.GetCommandLineArgs.GetValue(2).ToString
            '施設種別の取得
            strShisetsuSbt = Environment.GetCommandLineArgs.GetValue(3).ToString
            '版番号の取得
            strHanNo = Environment.GetCommandLineArgs.GetValue(4).ToString
            DBCONNECTION = Environment.GetCommandLineArgs.GetValue(5).ToString
            '和暦変換用
            strShikyuTaisyouDate = Format(CDate(strShikyuTaisyoNengetsu.Insert(4, "/")), "yyyyMMdd")
            Dim str請求情報_VERSION_NO As String
            ' This sixth argument is passed both to the report parameter CITY_CODE and, at the
            ' end, as the second-to-last dataset column.
            str請求情報_VERSION_NO = Environment.GetCommandLineArgs.GetValue(6).ToString

            'レポート パラメータ
            Dim PARAM_CITY_CODE As New List(Of ReportParameter)
            '自治体コード
            PARAM_CITY_CODE.Add(New ReportParameter("CITY_CODE", str請求情報_VERSION_NO))

            '自治体コードをパラメータに割り当てる
            Me.rvSK002.LocalReport.SetParameters(PARAM_CITY_CODE)

            ' Counts the code lines stored in gyo and marks the next free column.
            Dim nWORKCNT As Integer
            nWORKCNT = 0

            'データベースへの接続
            Dim DBACCESS As New NpgsqlConnection(DBCONNECTION)
            ' Created empty so that the Finally block can call Dispose even when Open fails before
            ' any real command exists.
            Dim DBCOMMAND As New NpgsqlCommand()
            Try
                'データベースオープン
                DBACCESS.Open()

                Dim drM As NpgsqlDataReader
                ' Holds 26 values, indexes 0 to 25. They start as empty strings, so when the
                ' header query finds no row the dataset row still gets blanks instead of Nothing.
                Dim strWORK(25) As String
                '印刷用配列初期化
                For i As Integer = 0 To 25
                    strWORK(i) = ""
                Next

                'マスタ接続文字列作成
                Dim strSQL1 As New StringBuilder
                strSQL1.Append("SELECT A.SHIKYUTAISYO_DATE, M.SHISETSU_NO, M.SHISETSU_ADDRESS1, ")
                strSQL1.Append("M.SHISETSU_ADDRESS2, M.SHISETSU_NAME, M.CHIIKI_KBN, M.KOURITSU_KBN, ")
                strSQL1.Append("M.SHISETSU_SBT, K.KAISHOTIME_1_MON_START, K.KAISHOTIME_1_MON_END, ")
                strSQL1.Append("K.KAISHOTIME_1_SUT_START, K.KAISHOTIME_1_SUT_END, K.KAISHOTIME_23_WEEKDAY_START, ")
                strSQL1.Append("K.KAISHOTIME_23_WEEKDAY_END, K.KAISHOTIME_23_SUT_START, K.KAISHOTIME_23_SUT_END, ")
                strSQL1.Append("K.STDTIME_23_WEEKDAY_START, K.STDTIME_23_WEEKDAY_END, K.STDTIME_23_SUT_START, ")
                strSQL1.Append("K.STDTIME_23_SUT_END, K.SHORTTIME_23_WEEKDAY_START, K.SHORTTIME_23_WEEKDAY_END, ")
                strSQL1.Append("K.SHORTTIME_23_SUT_START, K.SHORTTIME_23_SUT_END, A.JYOSEIGAKU_SISETSU, ")
                strSQL1.Append("A.SONOTAGAKU_SISETSU, A.SEIKYUGOUKEIGAKU_SISETU, A.HAN_NO, A.YOBI_05 ")

                strSQL1.Append("FROM M_SHISETSUJOHO AS M,T_SEIKYUM_S_M AS A, T_SEIKYUM_KIHON AS K ")
                strSQL1.Append("WHERE M.SHISETSU_TEKIYOU_START <= @NENGETSU ")
                ' A NULL end of validity is treated as the far-off month '999812', so an
                ' open-ended facility record matches any billing month.
                strSQL1.Append("AND COALESCE(M.SHISETSU_TEKIYOU_END,'999812') >= @NENGETSU ")
                strSQL1.Append("AND A.SHIKYUTAISYO_DATE = @NENGETSU ")
                strSQL1.Append("AND A.HAN_NO = @HAN_NO ")
                strSQL1.Append("AND A.SHISETSU_NO = @SHISETSU_NO ")
                strSQL1.Append("AND M.SHISETSU_NO = A.SHISETSU_NO ")
                strSQL1.Append("AND K.SHISETSU_NO = A.SHISETSU_NO ")
                strSQL1.Append("AND K.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE ")
                strSQL1.Append("AND K.HAN_NO = A.HAN_NO")

                'データリーダーオブジェクトを作成
                DBCOMMAND = New NpgsqlCommand(strSQL1.ToString(), DBACCESS)
                DBCOMMAND.Parameters.AddWithValue("@NENGETSU", strShikyuTaisyoNengetsu)
                ' CInt throws on a non-numeric edition argument, and the Catch below reports it.
                ' Here the edition is sent as an integer, while the second query compares it as
                ' text.
                DBCOMMAND.Parameters.AddWithValue("@HAN_NO", CInt(strHanNo))
                DBCOMMAND.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
                drM = DBCOMMAND.ExecuteReader()

                'データリーダー読取
                drM.Read()

                'データリーダー　レコード存在する場合
                If drM.HasRows = True Then

                    '和暦変換時カレンダーを使用するカルチャを指定
                    Dim cInfo As New Globalization.CultureInfo("ja-JP")
                    cInfo.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                    '1枚目
                    '請求対象年月:
                    Dim dt As DateTime = New DateTime(CType(Mid((CType(drM("SHIKYUTAISYO_DATE"), String)), 1, 4), Integer), CType(Mid((CType(drM("SHIKYUTAISYO_DATE"), String)), 5, 2), Integer), 1)
                    ' With the Japanese calendar, "gg" prints the era name and "yy" a two-digit
                    ' era year, e.g. April 2024 gives "令和06年04". The Replace turns an era's first
                    ' year, written "元年", into "01年".
                    strWORK(0) = dt.ToString("ggyy'年'MM", cInfo).Replace("元年", "01年")

                    '施設番号：
                    strWORK(1) = drM("SHISETSU_NO").ToString

                    '所在地：
                    strWORK(2) = cutString(drM("SHISETSU_ADDRESS1").ToString + drM("SHISETSU_ADDRESS2").ToString, 21)

                    '施設名称：
                    strWORK(3) = cutString(drM("SHISETSU_NAME").ToString, 21)

                    '地域区分：
                    strWORK(4) = DSet("020406", drM("CHIIKI_KBN").ToString, False)

                    '公立区分：
                    strWORK(5) = DSet("020401", drM("KOURITSU_KBN").ToString, False)

                    ' Only the kindergarten type "02" uses the type-1 opening hours, and it leaves
                    ' slots 10 to 17 blank. Every other type fills slots 6 to 17 from the type-2/3
                    ' hour columns.
                    If drM("SHISETSU_SBT").ToString = cSHISETSU_SBT_YOUCHIEN Then
                        '開所時間１月：開始時刻
                        strWORK(6) = timeCheck(drM("KAISHOTIME_1_MON_START").ToString)
                        '開所時間１月：終了時刻
                        strWORK(7) = timeCheck(drM("KAISHOTIME_1_MON_END").ToString)
                        '開所時間１土：開始時刻
                        strWORK(8) = timeCheck(drM("KAISHOTIME_1_SUT_START").ToString)
                        '開所時間１土：終了時刻
                        strWORK(9) = timeCheck(drM("KAISHOTIME_1_SUT_END").ToString)
                        '開所時間２月：開始時刻
                        strWORK(10) = ""
                        '開所時間２月：終了時刻
                        strWORK(11) = ""
                        '開所時間２土：開始時刻
                        strWORK(12) = ""
                        '開所時間２土：終了時刻
                        strWORK(13) = ""
                        '短時間就労月：開始時刻
                        strWORK(14) = ""
                        '短時間就労月：終了時刻
                        strWORK(15) = ""
                        '短時間就労土：開始時刻
                        strWORK(16) = ""
                        '短時間就労土：終了時刻
                        strWORK(17) = ""
                    Else
                        '開所時間１月：開始時刻
                        strWORK(6) = timeCheck(drM("KAISHOTIME_23_WEEKDAY_START").ToString)
                        '開所時間１月：終了時刻
                        strWORK(7) = timeCheck(drM("KAISHOTIME_23_WEEKDAY_END").ToString)
                        '開所時間１土：開始時刻
                        strWORK(8) = timeCheck(drM("KAISHOTIME_23_SUT_START").ToString)
                        '開所時間１土：終了時刻
                        strWORK(9) = timeCheck(drM("KAISHOTIME_23_SUT_END").ToString)
                        '開所時間２月：開始時刻
                        strWORK(10) = timeCheck(drM("STDTIME_23_WEEKDAY_START").ToString)
                        '開所時間２月：終了時刻
                        strWORK(11) = timeCheck(drM("STDTIME_23_WEEKDAY_END").ToString)
                        '開所時間２土：開始時刻
                        strWORK(12) = timeCheck(drM("STDTIME_23_SUT_START").ToString)
                        '開所時間２土：終了時刻
                        strWORK(13) = timeCheck(drM("STDTIME_23_SUT_END").ToString)
                        '短時間就労月：開始時刻
                        strWORK(14) = timeCheck(drM("SHORTTIME_23_WEEKDAY_START").ToString)
                        '短時間就労月：終了時刻
                        strWORK(15) = timeCheck(drM("SHORTTIME_23_WEEKDAY_END").ToString)
                        '短時間就労土：開始時刻
                        strWORK(16) = timeCheck(drM("SHORTTIME_23_SUT_START").ToString)
                        '短時間就労土：終了時刻
                        strWORK(17) = timeCheck(drM("SHORTTIME_23_SUT_END").ToString)
                    End If

                    '助成額施設
                    strWORK(18) = drM("JYOSEIGAKU_SISETSU").ToString

                    '加算項目：項目１枠内
                    strWORK(19) = "0"
                    '加算項目：項目２枠内
                    strWORK(20) = "0"
                    '加算項目：項目３枠内
                    strWORK(21) = "0"

                    'その他給付費施設
                    strWORK(22) = drM("SONOTAGAKU_SISETSU").ToString

                    '加算項目：合計金額
                    strWORK(23) = drM("SEIKYUGOUKEIGAKU_SISETU").ToString

                    '版区分
                    strWORK(24) = drM("HAN_NO").ToString
                    strWORK(25) = drM("YOBI_05").ToString

                End If

                'マスタデータリーダーを閉じる
                DBCOMMAND.Dispose()
                drM.Close()

                Dim dr As NpgsqlDataReader

                'データグリッドクリア
                Dim gyo(2, 47) As String
                Dim retu As Integer
                Dim retu2 As Integer
                For retu = 0 To 2
                    For retu2 = 0 To 47
                        gyo(retu, retu2) = ""
                    Next
                Next

                'SQL接続文字列作成
                Dim strSQL As New StringBuilder
                strSQL.Append("SELECT" & vbTab & "C.""コード略語2"" ")
                strSQL.Append("         ,B.SEIKYUCD ")
                strSQL.Append("         ,B.KINGAKU ")
                strSQL.Append("FROM" & vbTab & "T_SEIKYUM_SS_CODE B ")
                strSQL.Append("     LEFT JOIN ")
                strSQL.Append("             (SELECT" & vbTab & "* ")
                strSQL.Append("             FROM" & vbTab & """FNコード"" MS ")
                ' Only code rows whose validity window contains the first day of the billing month
                ' are joined. NULL start or end dates are replaced by very early and very late
                ' dates.
                strSQL.Append("             WHERE" & vbTab & "@TAISYO_DATE BETWEEN COALESCE(MS.""開始年月日"",'10000101') AND COALESCE(MS.""終了年月日"",'99981231') ")
                strSQL.Append("             )C ")
                ' A billing code is matched to its name by its first three characters.
                strSQL.Append("     ON" & vbTab & "C.""システムコード"" = SUBSTR(B.SEIKYUCD,1,3) ")
                strSQL.Append("WHERE ")
                strSQL.Append("B.SHIKYUTAISYO_DATE = @NENGETSU ")
                ' The cast compares the edition as text against the raw argument, so the argument
                ' must match the stored form exactly, e.g. "1" matches but "01" does not.
                strSQL.Append("AND" & vbTab & "CAST(B.HAN_NO AS VARCHAR) = @HAN_NO ")
                strSQL.Append("AND" & vbTab & "B.SHISETSU_NO = @SHISETSU_NO ")
                ' This filter on the joined side drops any billing line without a code name of
                ' type 020417, so only named lines reach the report.
                strSQL.Append("AND  C.""コード種別ID"" = '020417' ")
                ' Ordering by code decides which lines fill the 48 slots when more exist.
                strSQL.Append("ORDER BY B.SEIKYUCD")

                'データリーダーオブジェクトを作成
                DBCOMMAND = New NpgsqlCommand(strSQL.ToString(), DBACCESS)
                DBCOMMAND.Parameters.AddWithValue("@TAISYO_DATE", strShikyuTaisyouDate)
                DBCOMMAND.Parameters.AddWithValue("@NENGETSU", strShikyuTaisyoNengetsu)
                DBCOMMAND.Parameters.AddWithValue("@HAN_NO", strHanNo)
                DBCOMMAND.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)

                dr = DBCOMMAND.ExecuteReader()

                Do While dr.Read()

                    '請求コード 
                    gyo(0, nWORKCNT) = dr("SEIKYUCD").ToString
                    '項目 
                    gyo(1, nWORKCNT) = cutString(dr("コード略語2").ToString, 12)
                    '金額 
                    gyo(2, nWORKCNT) = dr("KINGAKU").ToString

                    nWORKCNT = nWORKCNT + 1
                    ' After the 48th line, nWORKCNT is 48 and the loop stops, so any further lines
                    ' are left out of the report.
                    If nWORKCNT > 47 Then
                        Exit Do
                    End If

                Loop

                DBCOMMAND.Dispose()
                dr.Close()

                'データグリッドクリア
                Dim bo(2, 11) As String
                For retu = 0 To 2
                    For retu2 = 0 To 11
                        bo(retu, retu2) = ""
                    Next
                Next

                nWORKCNT = 0
                If nWORKCNT < 11 Then
                    bo(0, nWORKCNT) = ""
                    bo(1, nWORKCNT) = ""
                    bo(2, nWORKCNT) = ""
                    nWORKCNT = nWORKCNT + 1
                End If

                ' The arguments must follow the column order of table 0: 18 header values, 48
                ' codes, 48 names and 48 amounts, then the subsidy amount, the 36 blank values,
                ' six more header values, the version argument and YOBI_05, 207 values in all.
                ' Reordering either side shifts every later column.
                Me.SK002_DS.Tables(0).Rows.Add(
                    strWORK(0), strWORK(1), strWORK(2), strWORK(3), strWORK(4),
                    strWORK(5), strWORK(6), strWORK(7), strWORK(8), strWORK(9),
                    strWORK(10), strWORK(11), strWORK(12), strWORK(13), strWORK(14),
                    strWORK(15), strWORK(16), strWORK(17),
                    gyo(0, 0), gyo(0, 1), gyo(0, 2), gyo(0, 3), gyo(0, 4),
                    gyo(0, 5), gyo(0, 6), gyo(0, 7), gyo(0, 8), gyo(0, 9),
                    gyo(0, 10), gyo(0, 11), gyo(0, 12), gyo(0, 13), gyo(0, 14),
                    gyo(0, 15), gyo(0, 16), gyo(0, 17), gyo(0, 18), gyo(0, 19),
                    gyo(0, 20), gyo(0, 21), gyo(0, 22), gyo(0, 23), gyo(0, 24),
                    gyo(0, 25), gyo(0, 26), gyo(0, 27), gyo(0, 28), gyo(0, 29),
                    gyo(0, 30), gyo(0, 31), gyo(0, 32), gyo(0, 33), gyo(0, 34),
                    gyo(0, 35), gyo(0, 36), gyo(0, 37), gyo(0, 38), gyo(0, 39),
                    gyo(0, 40), gyo(0, 41), gyo(0, 42), gyo(0, 43), gyo(0, 44),
                    gyo(0, 45), gyo(0, 46), gyo(0, 47),
                    gyo(1, 0), gyo(1, 1), gyo(1, 2), gyo(1, 3), gyo(1, 4),
                    gyo(1, 5), gyo(1, 6), gyo(1, 7), gyo(1, 8), gyo(1, 9),
                    gyo(1, 10), gyo(1, 11), gyo(1, 12), gyo(1, 13), gyo(1, 14),
                    gyo(1, 15), gyo(1, 16), gyo(1, 17), gyo(1, 18), gyo(1, 19),
                    gyo(1, 20), gyo(1, 21), gyo(1, 22), gyo(1, 23), gyo(1, 24),
                    gyo(1, 25), gyo(1, 26), gyo(1, 27), gyo(1, 28), gyo(1, 29),
                    gyo(1, 30), gyo(1, 31), gyo(1, 32), gyo(1, 33), gyo(1, 34),
                    gyo(1, 35), gyo(1, 36), gyo(1, 37), gyo(1, 38), gyo(1, 39),
                    gyo(1, 40), gyo(1, 41), gyo(1, 42), gyo(1, 43), gyo(1, 44),
                    gyo(1, 45), gyo(1, 46), gyo(1, 47),
                    gyo(2, 0), gyo(2, 1), gyo(2, 2), gyo(2, 3), gyo(2, 4),
                    gyo(2, 5), gyo(2, 6), gyo(2, 7), gyo(2, 8), gyo(2, 9),
                    gyo(2, 10), gyo(2, 11), gyo(2, 12), gyo(2, 13), gyo(2, 14),
                    gyo(2, 15), gyo(2, 16), gyo(2, 17), gyo(2, 18), gyo(2, 19),
                    gyo(2, 20), gyo(2, 21), gyo(2, 22), gyo(2, 23), gyo(2, 24),
                    gyo(2, 25), gyo(2, 26), gyo(2, 27), gyo(2, 28), gyo(2, 29),
                    gyo(2, 30), gyo(2, 31), gyo(2, 32), gyo(2, 33), gyo(2, 34),
                    gyo(2, 35), gyo(2, 36), gyo(2, 37), gyo(2, 38), gyo(2, 39),
                    gyo(2, 40), gyo(2, 41), gyo(2, 42), gyo(2, 43), gyo(2, 44),
                    gyo(2, 45), gyo(2, 46), gyo(2, 47),
                   strWORK(18),
                   bo(0, 0), bo(0, 1), bo(0, 2), bo(0, 3), bo(0, 4),
                   bo(0, 5), bo(0, 6), bo(0, 7), bo(0, 8), bo(0, 9),
                   bo(0, 10), bo(0, 11), bo(1, 0), bo(1, 1), bo(1, 2),
                   bo(1, 3), bo(1, 4), bo(1, 5), bo(1, 6), bo(1, 7),
                   bo(1, 8), bo(1, 9), bo(1, 10), bo(1, 11), bo(2, 0),
                   bo(2, 1), bo(2, 2), bo(2, 3), bo(2, 4), bo(2, 5),
                   bo(2, 6), bo(2, 7), bo(2, 8), bo(2, 9), bo(2, 10),
                   bo(2, 11),
                   strWORK(19), strWORK(20), strWORK(21), strWORK(22),
                   strWORK(23), strWORK(24), str請求情報_VERSION_NO, strWORK(25))

                ' Called after the row is added, so the viewer renders the data just loaded rather
                ' than the empty dataset.
                Me.rvSK002.RefreshReport()
            Catch ex As Exception
                '例外が発生した時の処理
                MessageBox.Show(MSG_ERROR + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Runs on both success and error, so the second command and the connection are
                ' always released.
                DBCOMMAND.Dispose()
                'データベースクローズ
                DBACCESS.Close()
            End Try

        Else
            ' End stops the whole process at once, so a start without the six arguments never
            ' shows the form.
            MessageBox.Show(MSG_ERROR_LOAD, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
    End Sub

    ''' <summary>
    ''' コード名称取得
    ''' </summary>
    ''' <param name="strCodeSyubetsu">コード種別ID</param>
    ''' <param name="strSetdata">システムコード</param>
    ''' <param name="booCode">True:つける False:つけない</param>
    ''' <returns>コード名称</returns>
    ''' <remarks></remarks>
    Friend Function DSet(ByVal strCodeSyubetsu As String, ByVal strSetdata As String, ByVal booCode As Boolean) As String

        'FNコード名称の長さを取得
        Dim nCodeMeiLen As Integer = 3
        ' Each call opens and closes its own connection, so every lookup from the load code is a
        ' separate database round trip.
        Dim DBACCESS As New NpgsqlConnection(DBCONNECTION)
        Dim DBCOMMAND As New NpgsqlCommand()

        'データリーダー
        Dim dr As NpgsqlDataReader = Nothing

        ' Any failure in here is shown to the user and turned into an empty string, so the caller
        ' keeps building the report.
        Try

            'データベースオープン
            DBACCESS.Open()

            'SQL接続文字列作成
            Dim strSQL As New StringBuilder

            strSQL.Append("SELECT ""システムコード"",""コード名称"" ")
            strSQL.Append("FROM ""FNコード"" ")
            strSQL.Append("WHERE ""コード種別ID"" = @CODE_SBT AND ")
            strSQL.Append("""システムコード"" = @SYSTEM_CODE AND ")
            ' Validity is checked against today's date, not the billing month, so a code whose
            ' name changed since then shows its current name.
            strSQL.Append("'" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            ' Only the first row by 順序 is read if several names match.
            strSQL.Append("ORDER BY ""順序""")

            'DataSetオブジェクト作成
            DBCOMMAND = New NpgsqlCommand(strSQL.ToString(), DBACCESS)
            DBCOMMAND.Parameters.AddWithValue("@CODE_SBT", strCodeSyubetsu)
            DBCOMMAND.Parameters.AddWithValue("@SYSTEM_CODE", strSetdata)
            dr = DBCOMMAND.ExecuteReader()

            'データリーダー読取
            dr.Read()

            'データリーダー　レコード存在する場合
            If dr.HasRows = True Then

                'コードつき
                If booCode Then
                    '50文字分空白を開ける
                    Return dr("コード名称").ToString.Trim & Space(50) & dr("システムコード").ToString.Trim

                    'コードなし
                Else
                    Return dr("コード名称").ToString.Trim
                End If
            Else
                'レコードなければ文字数分空白を返す
                Return Space(nCodeMeiLen)
            End If

        Catch ex As Exception
            '例外が発生した時の処理
            MessageBox.Show(MSG_ERROR + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            DBCOMMAND.Dispose()

            ' dr stays Nothing when Open or ExecuteReader fails, so it is only closed when a
            ' reader was created.
            If Not (dr Is Nothing) Then
                dr.Close()
            End If
            'データベースクローズ
            DBACCESS.Close()
        End Try
    End Function

    ''' <summary>
    ''' 半角1　全角2文字でカット
    ''' </summary>
    ''' <param name="strTarget"></param>
    ''' <param name="strLength"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function cutString(ByVal strTarget As String, ByVal strLength As Integer) As String

        '1文字を２バイトとしてMidBを使って文字数分取得
        Dim MAX_BYTE As Integer = strLength * 2
        ' The limit is strLength times 2 Shift_JIS bytes, e.g. 21 gives 42. Text under the limit
        ' is returned untouched, which also keeps MidB from being asked for more bytes than exist.
        If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strTarget) < MAX_BYTE Then
            Return strTarget
        End If
        ' Reached only when the text has at least MAX_BYTE bytes, so the range passed to MidB
        ' always fits. A 25-character full-width name is 50 bytes, and the first 42 bytes give 21
        ' characters.
        Return MidB(strTarget, 1, MAX_BYTE)

    End Function

    ''' <summary>
    ''' MidB関数
    ''' </summary>
    ''' <param name="stTarget"></param>
    ''' <param name="iStart"></param>
    ''' <param name="iByteSize"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MidB(
    ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        'バイト型配列(取出結果)
        Dim arBytes() As Byte
        'マルチバイト処理クラス
        Dim oSjisEnc As System.Text.Encoding
        'Shift JISコード
        oSjisEnc = System.Text.Encoding.GetEncoding("Shift_JIS")
        'バイト型配列に収める
        arBytes = oSjisEnc.GetBytes(stTarget)
        '文字列へ変換(取出)

        Dim strWORK As String = oSjisEnc.GetString(arBytes, iStart - 1, iByteSize)
        '末尾が全角で切れた場合
        If Microsoft.VisualBasic.Right(strWORK, 1) = "・" Then
            ' When the byte range ends in the middle of a double-byte character, the decoded text
            ' ends in "・", and that last character is removed. For example, the first 5 bytes of
            ' "あいう" decode to "あい" plus a broken half, and the result is "あい". A real trailing "・"
            ' is removed as well.
            strWORK = strWORK.Substring(0, strWORK.Length - 1)
        End If

        ' iStart is 1-based. GetString throws if iStart - 1 + iByteSize runs past the encoded
        ' bytes.
        Return strWORK
    End Function

    ''' <summary>
    ''' 時刻のフォーマット処理
    ''' </summary>
    ''' <param name="data">入力された時刻を想定</param>
    ''' <returns>入力が空文字または0の場合、空文字</returns>
    ''' <remarks></remarks>
    Private Function timeCheck(data As String) As String
        ' A NULL column becomes an empty string through ToString, so it ends up blank here.
        data = data.Trim
        If data <> "" And data <> "0" Then
            ' Short values get leading zeros up to four characters, e.g. "900" becomes "0900".
            ' Values of four or more characters are returned unchanged.
            Return data.PadLeft(4, "0"c)
        Else
            Return ""
        End If
    End Function
End Class
