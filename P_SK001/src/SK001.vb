Imports Npgsql
Imports Microsoft.Reporting.WinForms
Imports System.Text

''' <summary>
''' 請求明細書（児童）：メニューで選択された児童（WK_PRINT）ごとの請求明細をローカルレポートに表示する。
''' メニューから引数付きで起動する。
''' </summary>
Public Class SK001
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 引数4で設定し、DSet が読む
    ''' </summary>
    Dim DBCONNECTION As String

    ''' <summary>エラーメッセージ定数</summary>
    Const MSG_ERROR As String = "エラーが発生しました。"
    ''' <summary>エラーメッセージ定数</summary>
    Const MSG_ERROR_LOAD As String = "メニューから起動してください。"

    ''' <summary>施設種別定数：幼稚園</summary>
    Const cSHISETSU_SBT_YOUCHIEN As String = "02"

    ''' <summary>給付種別：その他（助成・その他給付費）</summary>
    Const KYUHU_SONOTA As String = "08"

    ''' <summary>
    ''' Runs the whole print job when the form loads, and only when the program gets exactly five
    ''' arguments after its own path. It reads every row of WK_PRINT and, for each child, runs three
    ''' queries on one shared connection: the bill header, the billing codes, and the usage record.
    ''' It flattens the results into one 381-value row of SK001_DS and refreshes the report once
    ''' after the loop. Any exception stops the remaining children and skips the refresh.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' 引数0は実行ファイルのパス。続く5つは請求対象年月(YYYYMM)、印刷件数、施設番号、接続文字列、
        ' 自治体コード（CITY_CODE として送る）。
        If Environment.GetCommandLineArgs.Count = 6 Then

            'カレントスレッドのカルチャ・リージョン情報を取得
            Dim cultureInfo As Globalization.CultureInfo

            ' 和暦を表示するのに必要
            cultureInfo = Globalization.CultureInfo.GetCultureInfo("ja-JP")

            ' 動作カルチャを 和暦が使えるカルチャに設定
            System.Threading.Thread.CurrentThread.CurrentCulture = cultureInfo
            ' The era-formatted dates below do not use these thread settings: they pass cInfo,
            ' which is given a JapaneseCalendar explicitly further down.
            System.Threading.Thread.CurrentThread.CurrentUICulture = cultureInfo

            '請求対象年月(YYYYMM)
            Dim strShikyuTaisyoNengetsu As String
            '印刷件数
            Dim strInsatsuKensu As String
            '施設番号
            Dim strShisetsuNo As String
            '請求対象日
            Dim strShikyuTaisyouDate As String
            '印刷対象年月の取得
            strShikyuTaisyoNengetsu = Environment.GetCommandLineArgs.GetValue(1).ToString
            '印刷件数の取得
            strInsatsuKensu = Environment.GetCommandLineArgs.GetValue(2).ToString
            '施設番号の取得
            strShisetsuNo = Environment.GetCommandLineArgs.GetValue(3).ToString
            ' Must be stored before the loop, because every DSet call opens its own connection
            ' from this field.
            DBCONNECTION = Environment.GetCommandLineArgs.GetValue(4).ToString
            '和暦変換用
            strShikyuTaisyouDate = Format(CDate(strShikyuTaisyoNengetsu.Insert(4, "/")), "yyyyMMdd")
            '自治体コード
            Dim strCityCode As String = Environment.GetCommandLineArgs.GetValue(5).ToString

            'レポート パラメータ
            Dim PARAM_CITY_CODE As New List(Of ReportParameter)
            '自治体コード
            PARAM_CITY_CODE.Add(New ReportParameter("CITY_CODE", strCityCode))

            '自治体コードをパラメータに割り当てる
            Me.rvSK001.LocalReport.SetParameters(PARAM_CITY_CODE)

            '和暦変換時カレンダーを使用するカルチャを指定
            Dim cInfo As New Globalization.CultureInfo("ja-JP")
            ' A new CultureInfo is built here because the instances returned by GetCultureInfo are
            ' read-only and their calendar cannot be replaced. With this calendar, "gg" gives the
            ' era name and "yy" the year within the era.
            cInfo.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

            'データベースへの接続
            Dim DBACCESS As New NpgsqlConnection(DBCONNECTION)
            ' Created outside the Try so that the Finally can dispose it. It is replaced by a new
            ' command for every query in the loop, so the Finally only disposes the last one.
            Dim DBCOMMAND As New NpgsqlCommand()
            ' One Try covers the whole batch. A failure on any child shows one message, and no
            ' report is refreshed for the rows already added.
            Try
                'データベースオープン
                DBACCESS.Open()

                ' 印刷対象（ITEM_01 請求明細PK、ITEM_02 認定証番号、ITEM_03 版、ITEM_04 履歴番号）
                Dim dsPrint As New DataSet
                ' The query has no WHERE or ORDER BY, so every work row is read, in whatever order
                ' the database returns them.
                Dim daPrint As New NpgsqlDataAdapter("SELECT ITEM_01,ITEM_02,ITEM_03,ITEM_04 FROM WK_PRINT", DBACCESS)
                daPrint.Fill(dsPrint, "work_table")
                ' Counts every work row, including rows skipped later for lack of a bill. It is
                ' printed as TOTAL_NO.
                Dim nTOTAL As Integer = dsPrint.Tables(0).Rows.Count

                ' nNOW is 1-based and is not advanced separately for skipped rows. For example,
                ' with 3 work rows where the second has no bill, the report gets rows numbered 1
                ' and 3, each with a total of 3.
                For nNOW As Integer = 1 To nTOTAL
                    Dim drPrint As DataRow = dsPrint.Tables(0).Rows(nNOW - 1)

                    Dim drM As NpgsqlDataReader
                    ' 0～28 はヘッダー項目（請求対象年月～短時間就労土終了時刻）
                    Dim strWORK(28) As String
                    '合計欄（公定価格～請求合計額）
                    Dim strGOUKEI(6) As String
                    '印刷用配列初期化
                    For i As Integer = 0 To 28
                        ' Empty strings rather than Nothing, so that a kindergarten row leaves
                        ' entries 21 to 28 as blanks in the dataset.
                        strWORK(i) = ""
                    Next
                    For i As Integer = 0 To 6
                        strGOUKEI(i) = ""
                    Next
                    ' Stays empty if the header query finds nothing, but that case is skipped
                    ' before it is used.
                    Dim strHoikuHitsuyoryo As String = ""

                    'マスタ接続文字列作成
                    Dim strSQL1 As New StringBuilder
                    ' One row per child: the bill header joined to the facility master, the
                    ' facility's monthly time settings (K) and the child master (J).
                    strSQL1.Append("SELECT A.SHISETSU_NO, A.SHIKYUTAISYO_DATE, A.HAN_NO, A.RIREKI_NO, A.NINTEISHO_NO, ")
                    strSQL1.Append("A.JIDOU_NAME, J.JIDOU_HOGOSHANAME, A.JIDOU_SEINEN_DATE, A.CLASS_KBN, ")
                    strSQL1.Append("M.SHISETSU_ADDRESS1, M.SHISETSU_ADDRESS2, M.SHISETSU_NAME, M.CHIIKI_KBN, M.KOURITSU_KBN, M.SHISETSU_SBT, ")
                    strSQL1.Append("A.NYUSHO_DATE, A.TAISHO_DATE, A.NINTEI_KBN, A.HOSOKUKYUHU, A.FUTAN_KBN, A.FUTAN_GAKU, A.HOIKUHITSUYORYO_KBN, ")
                    strSQL1.Append("K.KAISHOTIME_1_MON_START, K.KAISHOTIME_1_MON_END, ")
                    strSQL1.Append("K.KAISHOTIME_1_SUT_START, K.KAISHOTIME_1_SUT_END, K.KAISHOTIME_23_WEEKDAY_START, ")
                    strSQL1.Append("K.KAISHOTIME_23_WEEKDAY_END, K.KAISHOTIME_23_SUT_START, K.KAISHOTIME_23_SUT_END, ")
                    strSQL1.Append("K.STDTIME_23_WEEKDAY_START, K.STDTIME_23_WEEKDAY_END, K.STDTIME_23_SUT_START, ")
                    strSQL1.Append("K.STDTIME_23_SUT_END, K.SHORTTIME_23_WEEKDAY_START, K.SHORTTIME_23_WEEKDAY_END, ")
                    strSQL1.Append("K.SHORTTIME_23_SUT_START, K.SHORTTIME_23_SUT_END, ")
                    strSQL1.Append("A.KOUTEIKAKAKU_JIDOU, A.KYUHUGAKU_JIDOU, A.ENCHOUGAKU_JIDOU, A.ITIJIGAKU_JIDOU, ")
                    strSQL1.Append("A.JYOSEIGAKU_JIDOU, A.SONOTAGAKU_JIDOU, A.SEIKYUGOUKEIGAKU_JIDOU ")
                    strSQL1.Append("FROM T_SEIKYUM_J_M AS A ")
                    ' An INNER JOIN, so a bill whose facility has no master period covering the
                    ' month returns no row, and that child is skipped.
                    strSQL1.Append("INNER JOIN M_SHISETSUJOHO AS M ON M.SHISETSU_NO = A.SHISETSU_NO ")
                    strSQL1.Append("AND M.SHISETSU_TEKIYOU_START <= A.SHIKYUTAISYO_DATE ")
                    ' A null end month is treated as open-ended by comparing against '999812'. The
                    ' comparison is made on YYYYMM text.
                    strSQL1.Append("AND COALESCE(M.SHISETSU_TEKIYOU_END,'999812') >= A.SHIKYUTAISYO_DATE ")
                    ' A LEFT JOIN, so when no time settings exist for the month the time columns
                    ' come back null. ToString then gives "", and timeCheck prints a blank.
                    strSQL1.Append("LEFT JOIN T_SEIKYUM_KIHON AS K ON K.SHISETSU_NO = A.SHISETSU_NO ")
                    strSQL1.Append("AND K.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE ")
                    strSQL1.Append("AND K.HAN_NO = A.HAN_NO ")
                    ' A LEFT JOIN as well, so a missing child-master period only blanks the
                    ' guardian name.
                    strSQL1.Append("LEFT JOIN M_JIDOUJOHO AS J ON J.SHISETSU_NO = A.SHISETSU_NO ")
                    strSQL1.Append("AND J.NINTEISHO_NO = A.NINTEISHO_NO ")
                    strSQL1.Append("AND J.JIDOU_TEKIYOU_START <= A.SHIKYUTAISYO_DATE ")
                    strSQL1.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= A.SHIKYUTAISYO_DATE ")
                    ' The PK is cast to text so it can be compared with ITEM_01, which is bound as
                    ' a string.
                    strSQL1.Append("WHERE CAST(A.SEIKYUMEISAI_JIDOU_PK AS VARCHAR) = @PK ")
                    ' The facility and month come from the command line. A work row that belongs
                    ' to another facility or month finds nothing and is skipped.
                    strSQL1.Append("AND A.SHISETSU_NO = @SHISETSU_NO ")
                    strSQL1.Append("AND A.SHIKYUTAISYO_DATE = @NENGETSU")

                    'データリーダーオブジェクトを作成
                    DBCOMMAND = New NpgsqlCommand(strSQL1.ToString(), DBACCESS)
                    ' ITEM_01 is the only WK_PRINT column used; ITEM_02 to ITEM_04 are read but
                    ' never referenced.
                    DBCOMMAND.Parameters.AddWithValue("@PK", drPrint("ITEM_01").ToString)
                    DBCOMMAND.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
                    DBCOMMAND.Parameters.AddWithValue("@NENGETSU", strShikyuTaisyoNengetsu)
                    ' Read is called before HasRows, and only the first row is used.
                    drM = DBCOMMAND.ExecuteReader()

                    'データリーダー読取
                    drM.Read()

                    ' 請求明細が見つからない児童は印刷しない
                    If drM.HasRows = False Then
                        ' The reader must be closed before the next ExecuteReader, because the
                        ' connection serves only one open reader at a time.
                        DBCOMMAND.Dispose()
                        drM.Close()
                        Continue For
                    End If

                    '請求対象年月:
                    Dim dt As DateTime = New DateTime(CType(Mid((CType(drM("SHIKYUTAISYO_DATE"), String)), 1, 4), Integer), CType(Mid((CType(drM("SHIKYUTAISYO_DATE"), String)), 5, 2), Integer), 1)
                    ' The date is built for the 1st of the month from YYYYMM. For example,
                    ' "202304" becomes 2023-04-01 and then "令和05年04". A first-year "元年" form is
                    ' rewritten to "01年" so the year keeps two digits.
                    strWORK(0) = dt.ToString("ggyy'年'MM", cInfo).Replace("元年", "01年")
                    '認定証番号
                    strWORK(1) = drM("NINTEISHO_NO").ToString
                    '児童氏名
                    strWORK(2) = cutString(drM("JIDOU_NAME").ToString, 21)
                    '保護者氏名
                    strWORK(3) = cutString(drM("JIDOU_HOGOSHANAME").ToString, 21)
                    '生年月日
                    strWORK(4) = dateCheck(drM("JIDOU_SEINEN_DATE").ToString, cInfo)
                    'クラス年齢
                    strWORK(5) = DSet("SK0001", drM("CLASS_KBN").ToString, False)
                    '施設番号：
                    strWORK(6) = drM("SHISETSU_NO").ToString
                    '所在地：
                    strWORK(7) = cutString(drM("SHISETSU_ADDRESS1").ToString + drM("SHISETSU_ADDRESS2").ToString, 21)
                    '施設名称：
                    strWORK(8) = cutString(drM("SHISETSU_NAME").ToString, 21)
                    '地域区分：
                    strWORK(9) = DSet("020406", drM("CHIIKI_KBN").ToString, False)
                    '公立区分：
                    strWORK(10) = DSet("020401", drM("KOURITSU_KBN").ToString, False)
                    '入所年月日
                    strWORK(11) = dateCheck(drM("NYUSHO_DATE").ToString, cInfo)
                    '退所年月日
                    strWORK(12) = dateCheck(drM("TAISHO_DATE").ToString, cInfo)
                    '認定区分
                    strWORK(13) = DSet("022001", drM("NINTEI_KBN").ToString, False)
                    '補足給付
                    strWORK(14) = drM("HOSOKUKYUHU").ToString
                    '負担区分
                    strWORK(15) = DSet("022036", drM("FUTAN_KBN").ToString, False)
                    '利用者負担額
                    strWORK(16) = drM("FUTAN_GAKU").ToString

                    ' 幼稚園だけは開所時間_1 の列を使い、19～28 は空白。それ以外は _23 の列を使う。
                    If drM("SHISETSU_SBT").ToString = cSHISETSU_SBT_YOUCHIEN Then
                        ' Kindergartens fill 17 and 18 from the _1 Monday columns and 19 and 20
                        ' from the _1 Saturday columns. Entries 21 to 28 keep their empty initial
                        ' values.
                        strWORK(17) = timeCheck(drM("KAISHOTIME_1_MON_START").ToString)
                        strWORK(18) = timeCheck(drM("KAISHOTIME_1_MON_END").ToString)
                        strWORK(19) = timeCheck(drM("KAISHOTIME_1_SUT_START").ToString)
                        strWORK(20) = timeCheck(drM("KAISHOTIME_1_SUT_END").ToString)
                    Else
                        '開所時間月：開始・終了時刻
                        strWORK(17) = timeCheck(drM("KAISHOTIME_23_WEEKDAY_START").ToString)
                        ' Other facility types fill all twelve entries, 17 to 28, from the _23
                        ' columns.
                        strWORK(18) = timeCheck(drM("KAISHOTIME_23_WEEKDAY_END").ToString)
                        '開所時間土：開始・終了時刻
                        strWORK(19) = timeCheck(drM("KAISHOTIME_23_SUT_START").ToString)
                        strWORK(20) = timeCheck(drM("KAISHOTIME_23_SUT_END").ToString)
                        '標準時間月・土：開始・終了時刻
                        strWORK(21) = timeCheck(drM("STDTIME_23_WEEKDAY_START").ToString)
                        strWORK(22) = timeCheck(drM("STDTIME_23_WEEKDAY_END").ToString)
                        strWORK(23) = timeCheck(drM("STDTIME_23_SUT_START").ToString)
                        strWORK(24) = timeCheck(drM("STDTIME_23_SUT_END").ToString)
                        '短時間就労月・土：開始・終了時刻
                        strWORK(25) = timeCheck(drM("SHORTTIME_23_WEEKDAY_START").ToString)
                        strWORK(26) = timeCheck(drM("SHORTTIME_23_WEEKDAY_END").ToString)
                        strWORK(27) = timeCheck(drM("SHORTTIME_23_SUT_START").ToString)
                        strWORK(28) = timeCheck(drM("SHORTTIME_23_SUT_END").ToString)
                    End If

                    '公定価格・給付費・延長・一時・助成・その他・請求合計
                    strGOUKEI(0) = drM("KOUTEIKAKAKU_JIDOU").ToString
                    ' The totals are copied as raw text. No arithmetic is done on them here.
                    strGOUKEI(1) = drM("KYUHUGAKU_JIDOU").ToString
                    strGOUKEI(2) = drM("ENCHOUGAKU_JIDOU").ToString
                    strGOUKEI(3) = drM("ITIJIGAKU_JIDOU").ToString
                    strGOUKEI(4) = drM("JYOSEIGAKU_JIDOU").ToString
                    strGOUKEI(5) = drM("SONOTAGAKU_JIDOU").ToString
                    strGOUKEI(6) = drM("SEIKYUGOUKEIGAKU_JIDOU").ToString
                    '保育必要量
                    strHoikuHitsuyoryo = DSet("020422", drM("HOIKUHITSUYORYO_KBN").ToString, False)

                    '明細・実績の検索キー
                    Dim strHanNo As String = drM("HAN_NO").ToString
                    ' These keys are read before the reader closes. The code query and the usage
                    ' query below both depend on them.
                    Dim strRirekiNo As String = drM("RIREKI_NO").ToString
                    Dim strNinteishoNo As String = drM("NINTEISHO_NO").ToString

                    'マスタデータリーダーを閉じる
                    DBCOMMAND.Dispose()
                    ' Closing before the next ExecuteReader on the same connection. The DSet calls
                    ' above work while drM is open only because DSet uses a separate connection.
                    drM.Close()

                    Dim dr As NpgsqlDataReader

                    ' 公定価格（K_：28行）と助成・その他（J_：12行）の請求コード・項目・金額
                    Dim gyoK(2, 27) As String
                    ' For both arrays, the first index is 0 for the code, 1 for the label and 2
                    ' for the amount. The second index is the printed line: 28 lines for K and 12
                    ' for J.
                    Dim gyoJ(2, 11) As String
                    Dim retu As Integer
                    Dim retu2 As Integer
                    For retu = 0 To 2
                        For retu2 = 0 To 27
                            gyoK(retu, retu2) = ""
                        Next
                        For retu2 = 0 To 11
                            gyoJ(retu, retu2) = ""
                        Next
                    Next

                    'SQL接続文字列作成
                    Dim strSQL As New StringBuilder
                    ' The label comes from FNコード entries of code type 020417, matched on the first
                    ' three characters of SEIKYUCD. The LEFT JOIN means a code with no label still
                    ' prints, with an empty label.
                    strSQL.Append("SELECT" & vbTab & "C.""コード略語2"" ")
                    strSQL.Append("         ,B.SEIKYUCD ")
                    strSQL.Append("         ,B.KINGAKU ")
                    strSQL.Append("         ,B.KYUHUSHUBETU ")
                    strSQL.Append("FROM" & vbTab & "T_SEIKYUM_JS_CODE B ")
                    strSQL.Append("     LEFT JOIN ")
                    strSQL.Append("             (SELECT" & vbTab & "* ")
                    strSQL.Append("             FROM" & vbTab & """FNコード"" MS ")
                    ' @TAISYO_DATE is the first day of the target month as yyyyMMdd text. CDate
                    ' reads "2023/04" as 2023-04-01, which gives "20230401". A null start or end
                    ' falls back to extreme dates, so that code is always in range.
                    strSQL.Append("             WHERE" & vbTab & "@TAISYO_DATE BETWEEN COALESCE(MS.""開始年月日"",'10000101') AND COALESCE(MS.""終了年月日"",'99981231') ")
                    strSQL.Append("             AND MS.""コード種別ID"" = '020417' ")
                    strSQL.Append("             )C ")
                    strSQL.Append("     ON" & vbTab & "C.""システムコード"" = SUBSTR(B.SEIKYUCD,1,3) ")
                    strSQL.Append("WHERE ")
                    strSQL.Append("B.SHIKYUTAISYO_DATE = @NENGETSU ")
                    ' HAN_NO and RIREKI_NO are cast to text because the keys are carried as
                    ' strings from the header reader.
                    strSQL.Append("AND" & vbTab & "CAST(B.HAN_NO AS VARCHAR) = @HAN_NO ")
                    strSQL.Append("AND" & vbTab & "CAST(B.RIREKI_NO AS VARCHAR) = @RIREKI_NO ")
                    strSQL.Append("AND" & vbTab & "B.SHISETSU_NO = @SHISETSU_NO ")
                    strSQL.Append("AND" & vbTab & "B.NINTEISHO_NO = @NINTEISHO_NO ")
                    ' Ordering by SEIKYUCD prints lines in ascending code order. When there are
                    ' too many, the highest codes are the ones dropped.
                    strSQL.Append("ORDER BY B.SEIKYUCD")

                    'データリーダーオブジェクトを作成
                    DBCOMMAND = New NpgsqlCommand(strSQL.ToString(), DBACCESS)
                    DBCOMMAND.Parameters.AddWithValue("@TAISYO_DATE", strShikyuTaisyouDate)
                    DBCOMMAND.Parameters.AddWithValue("@NENGETSU", strShikyuTaisyoNengetsu)
                    DBCOMMAND.Parameters.AddWithValue("@HAN_NO", strHanNo)
                    DBCOMMAND.Parameters.AddWithValue("@RIREKI_NO", strRirekiNo)
                    DBCOMMAND.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
                    DBCOMMAND.Parameters.AddWithValue("@NINTEISHO_NO", strNinteishoNo)

                    dr = DBCOMMAND.ExecuteReader()

                    ' nKCNT and nJCNT count the lines filled so far in gyoK and gyoJ.
                    Dim nKCNT As Integer = 0
                    Dim nJCNT As Integer = 0
                    ' 公定価格は 28 行、助成・その他は 12 行まで。超えた分は印刷しない。
                    Do While dr.Read()
                        ' A row whose type is "08" goes to J. Any other value, including empty,
                        ' goes to K.
                        If dr("KYUHUSHUBETU").ToString <> KYUHU_SONOTA Then
                            If nKCNT <= 27 Then
                                gyoK(0, nKCNT) = dr("SEIKYUCD").ToString
                                ' The label is cut to 12 double-byte widths, which is 24 Shift_JIS
                                ' bytes.
                                gyoK(1, nKCNT) = cutString(dr("コード略語2").ToString, 12)
                                gyoK(2, nKCNT) = dr("KINGAKU").ToString
                                nKCNT = nKCNT + 1
                            End If
                        ElseIf nJCNT <= 11 Then
                            gyoJ(0, nJCNT) = dr("SEIKYUCD").ToString
                            gyoJ(1, nJCNT) = cutString(dr("コード略語2").ToString, 12)
                            gyoJ(2, nJCNT) = dr("KINGAKU").ToString
                            nJCNT = nJCNT + 1
                        End If
                    Loop

                    ' Command and reader are released before the usage query reuses the
                    ' connection.
                    DBCOMMAND.Dispose()
                    dr.Close()

                    ' 利用実績（曜日・利用開始・利用終了・朝・夕・他・預かり）×31日
                    Dim jisseki(6, 30) As String
                    ' The first index is the item: weekday, start, end, morning, evening, other,
                    ' or deposit. The second index is the day minus 1.
                    For retu = 0 To 6
                        For retu2 = 0 To 30
                            jisseki(retu, retu2) = ""
                        Next
                    Next
                    '預かり単位の合計
                    Dim nAZUKARITAN As Decimal = 0

                    ' A fresh builder, because the previous SQL must not carry over.
                    strSQL = New StringBuilder
                    strSQL.Append("SELECT * FROM T_SEIKYUM_J_RIYOJ ")
                    strSQL.Append("WHERE SHIKYUTAISYO_DATE = @NENGETSU ")
                    strSQL.Append("AND CAST(HAN_NO AS VARCHAR) = @HAN_NO ")
                    strSQL.Append("AND CAST(RIREKI_NO AS VARCHAR) = @RIREKI_NO ")
                    strSQL.Append("AND SHISETSU_NO = @SHISETSU_NO ")
                    strSQL.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    ' More than one deposit type can exist, but only the first in AZUKARI_SBT
                    ' order is printed.
                    strSQL.Append("ORDER BY AZUKARI_SBT")

                    DBCOMMAND = New NpgsqlCommand(strSQL.ToString(), DBACCESS)
                    DBCOMMAND.Parameters.AddWithValue("@NENGETSU", strShikyuTaisyoNengetsu)
                    DBCOMMAND.Parameters.AddWithValue("@HAN_NO", strHanNo)
                    DBCOMMAND.Parameters.AddWithValue("@RIREKI_NO", strRirekiNo)
                    DBCOMMAND.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
                    DBCOMMAND.Parameters.AddWithValue("@NINTEISHO_NO", strNinteishoNo)

                    ' With no usage row, every jisseki cell stays empty and the deposit total
                    ' stays 0.
                    dr = DBCOMMAND.ExecuteReader()

                    ' 利用実績は先頭の1件（預かり種別順）を印刷する
                    If dr.Read() Then
                        ' All 31 day columns are read whatever the month's length. The column
                        ' names are built from the suffixes 1 to 31.
                        For retu2 = 0 To 30
                            Dim strDay As String = (retu2 + 1).ToString
                            jisseki(0, retu2) = dr("JISSEKI_YOUBI_" & strDay).ToString
                            ' The start and end times go through timeCheck, so 0 or empty prints
                            ' blank.
                            jisseki(1, retu2) = timeCheck(dr("JISSEKI_RIYOU_ST_TIME_" & strDay).ToString)
                            jisseki(2, retu2) = timeCheck(dr("JISSEKI_RIYOU_ED_TIME_" & strDay).ToString)
                            jisseki(3, retu2) = dr("JISSEKI_ASA_" & strDay).ToString
                            jisseki(4, retu2) = dr("JISSEKI_YUU_" & strDay).ToString
                            jisseki(5, retu2) = dr("JISSEKI_HOKA_" & strDay).ToString
                            jisseki(6, retu2) = dr("JISSEKI_AZUKARI_" & strDay).ToString
                            ' Val reads the leading number and gives 0 for empty text. For
                            ' example, days holding "2", "" and "1.5" sum to 3.5.
                            nAZUKARITAN = nAZUKARITAN + Val(jisseki(6, retu2))
                        Next
                    End If

                    ' The connection is now free for the next child.
                    DBCOMMAND.Dispose()
                    dr.Close()

                    ' SK001_DT の列順：ヘッダー29項目、公定価格コード・項目・金額 各28、助成コード・項目・金額 各12、
                    ' 利用実績 7項目×31日、合計7項目、TOTAL_NO、NOW_NO、HAN_NO、TOTAL_NUM_OF_REPORT、
                    ' NUM_OF_REPORT、CITY_CD、TOTAL_AZUKARITAN、HOIKUHITSUYORYO の計381項目
                    Dim values As New List(Of Object)(strWORK)
                    ' The values are grouped by field: all 28 codes, then all 28 labels, then all
                    ' 28 amounts. The same layout is used for J and for the usage record.
                    For retu = 0 To 2
                        For retu2 = 0 To 27
                            values.Add(gyoK(retu, retu2))
                        Next
                    Next
                    For retu = 0 To 2
                        For retu2 = 0 To 11
                            values.Add(gyoJ(retu, retu2))
                        Next
                    Next
                    ' The same pattern again: 31 weekdays, then 31 start times, and so on for all
                    ' seven items.
                    For retu = 0 To 6
                        For retu2 = 0 To 30
                            values.Add(jisseki(retu, retu2))
                        Next
                    Next
                    ' The seven totals follow the 217 usage cells.
                    values.AddRange(strGOUKEI)
                    ' nNOW is written twice, as NOW_NO and as NUM_OF_REPORT. The print count is
                    ' passed through as given on the command line.
                    values.AddRange({nTOTAL.ToString, nNOW.ToString, strHanNo, strInsatsuKensu, nNOW.ToString,
                                     strCityCode, nAZUKARITAN.ToString, strHoikuHitsuyoryo})

                    ' Adds to the form's own dataset table, which the report reads when
                    ' RefreshReport runs.
                    Me.SK001_DS.Tables(0).Rows.Add(values.ToArray())
                Next

                ' 全児童の行を追加してから表示する
                Me.rvSK001.RefreshReport()
            Catch ex As Exception
                '例外が発生した時の処理
                MessageBox.Show(MSG_ERROR + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The connection is closed whether the batch finished or failed.
                DBCOMMAND.Dispose()
                'データベースクローズ
                DBACCESS.Close()
            End Try

        Else
            ' End はプロセスごと終了するので、引数なしでフォームは表示されない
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
        ' Each call opens and closes its own connection. This is why it can run while Load has a
        ' reader open on the other connection.
        Dim DBACCESS As New NpgsqlConnection(DBCONNECTION)
        Dim DBCOMMAND As New NpgsqlCommand()

        'データリーダー
        Dim dr As NpgsqlDataReader = Nothing

        ' Errors are caught here and turned into a message box and an empty return.
        Try

            'データベースオープン
            DBACCESS.Open()

            'SQL接続文字列作成
            Dim strSQL As New StringBuilder

            ' The validity date is today's date, not the billing month, so names are looked up as
            ' they are valid now.
            strSQL.Append("SELECT ""システムコード"",""コード名称"" ")
            strSQL.Append("FROM ""FNコード"" ")
            strSQL.Append("WHERE ""コード種別ID"" = @CODE_SBT AND ")
            strSQL.Append("""システムコード"" = @SYSTEM_CODE AND ")
            strSQL.Append("'" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            strSQL.Append("ORDER BY ""順序""")

            'DataSetオブジェクト作成
            DBCOMMAND = New NpgsqlCommand(strSQL.ToString(), DBACCESS)
            DBCOMMAND.Parameters.AddWithValue("@CODE_SBT", strCodeSyubetsu)
            DBCOMMAND.Parameters.AddWithValue("@SYSTEM_CODE", strSetdata)
            ' When several rows match, ORDER BY 順序 makes the first one in that order the one
            ' returned.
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
                    ' Every call in this file passes False, so only the trimmed name is returned.
                    Return dr("コード名称").ToString.Trim
                End If
            Else
                'レコードなければ文字数分空白を返す
                Return Space(nCodeMeiLen)
            End If

        Catch ex As Exception
            '例外が発生した時の処理
            MessageBox.Show(MSG_ERROR + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Load carries on with a blank name, so one lookup failure does not stop the batch.
            Return ""
        Finally
            ' This still runs after a Return from the Try.
            DBCOMMAND.Dispose()

            ' dr is Nothing if Open or ExecuteReader failed.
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
        ' Counts half-width characters as 1 byte and full-width as 2. For example, with strLength
        ' 21 the limit is 42 bytes: a 25-character full-width name (50 bytes) is cut to its first
        ' 21 characters.
        If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strTarget) < MAX_BYTE Then
            Return strTarget
        End If
        ' This is only reached when the text has at least MAX_BYTE bytes, so the byte range
        ' requested from MidB is always within the array.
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
            ' Only a trailing "・" is removed. The result can therefore be one character shorter
            ' than the byte limit allows.
            strWORK = strWORK.Substring(0, strWORK.Length - 1)
        End If

        ' iStart is 1-based. GetString throws if iStart - 1 + iByteSize is past the end of the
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
        ' The input is trimmed before the test, so whitespace alone counts as empty.
        data = data.Trim
        If data <> "" And data <> "0" Then
            ' Pads to four digits, for example "930" becomes "0930". Only "0" exactly becomes
            ' blank: "00" becomes "0000". PadLeft never shortens a longer value.
            Return data.PadLeft(4, "0"c)
        Else
            ' Empty and zero both print blank.
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 日付の和暦フォーマット処理
    ''' </summary>
    ''' <param name="data">日付文字列</param>
    ''' <param name="cInfo">和暦カレンダーのカルチャ</param>
    ''' <returns>入力が空文字の場合、空文字</returns>
    Private Function dateCheck(data As String, cInfo As Globalization.CultureInfo) As String
        ' The test uses trimmed text. Text that CDate cannot parse throws, and the exception
        ' reaches Load's Catch.
        If data.Trim = "" Then
            Return ""
        End If
        ' For example, "2018/04/01" becomes "平成30年04月01日". A first-year "元年" is rewritten to
        ' "01年", as for the billing month.
        Return CDate(data).ToString("ggyy'年'MM'月'dd'日'", cInfo).Replace("元年", "01年")
    End Function
End Class
