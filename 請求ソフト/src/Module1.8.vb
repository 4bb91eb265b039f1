' Works out billing values for one facility and month, reading the module-level facility row,
' PostgreSQL tables and the application settings. The extended-care surcharge runs from
' getEnchoHoikuhiShogaijiKasan through 請求明細.Get_ENCHO_TIME, then call_CalcSeikyu, which builds a
' typed DataTable for メイン処理.CalcSeikyu and copies its first row back to ByRef outputs. The small
' Get_* readers share Get_Gessho_Scalar, which opens its own connection per call and binds values
' as @p0, @p1 in order, with Get_ENCHO_Column supplying the time expression. Other routines decide
' Saturday closure from the opening calendar, rotate backup zips in the LOG folder and build a
' mismatch message for main and branch sites.
Imports System.Configuration
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Ionic.Zip
Imports Npgsql

Partial Module Module1

    ''' <summary>
    ''' Returns the surcharge amount, or 0 when the disability code is "0", the facility is outside
    ''' the configured city, or the recorded time is zero or negative. The amount comes from the
    ''' shared billing calculation with system code "820" and kind "02", then divided by 10. The
    ''' lead parameters used here are the facility, month, disability code, certificate number and
    ''' version number.
    ''' </summary>
    Function getEnchoHoikuhiShogaijiKasan(ByVal sShisetsuNo As String, _
                                  ByVal sTaishouYM As String, _
                                  ByVal sNinteiKbn As String, _
                                  ByVal sSHOGAIJI_KBN As String, _
                                  ByVal ninteishoNo As String, _
                                  ByVal hanNo As String) As Integer

        ' Checked before the facility row is read, so a "0" code returns without touching
        ' ndrShisetsuData.
        If sSHOGAIJI_KBN = "0" Then
            Return 0
        End If
        Dim flgHON_BUN As Integer = 0

        ' ndrShisetsuData is module state and must already hold the current facility's row, or
        ' this indexing fails.
        Dim wShisetsuSbt = ndrShisetsuData("SHISETSU_SBT").ToString.Trim
        Dim shisetsuType As String = ndrShisetsuData("SHISETSU_TYPE").ToString
        ' Any facility type other than "09" or "10" sets the flag to 1, and the flag is passed to
        ' Get_ENCHO_TIME.
        If wShisetsuSbt <> "09" AndAlso wShisetsuSbt <> "10" Then
            flgHON_BUN = 1
        Else
            flgHON_BUN = 0
        End If

        Dim k_Data As String = ""
        Dim k_Data2 As String = ""


        Dim seikyuKingaku As Integer = 0
        ' The first four characters plus "0" must equal the CityCode setting, so "12345678" gives
        ' "12340". A number shorter than four characters makes Substring throw.
        Dim shisetsuCityCode = sShisetsuNo.Substring(0, 4) & "0"
        Dim cityCode = System.Configuration.ConfigurationManager.AppSettings("CityCode")
        Dim sBaseFlg As String = ""
        If shisetsuCityCode = cityCode Then
            sBaseFlg = "1"
        Else
            Return 0
        End If
        '各加算金額の達成単価を合算して総加算額を求める
        If sBaseFlg = "1" Then '単価設定方式の場合
            Dim workTime As Integer        '校正時間記録用
            workTime = 請求明細.Get_ENCHO_TIME(sTaishouYM, sShisetsuNo, ninteishoNo, hanNo, flgHON_BUN)
            ' Negative and zero times both end here, so the calculation never runs without time.
            If workTime < 0 Then
                Return 0
            ElseIf workTime = 0 Then
                Return 0
            End If
            ' The time is divided by 100 and then multiplied by 10 for the parameter, so 150
            ' becomes 1.5 and is passed as the text form of 15.
            Dim decTime As Decimal = workTime / 100
            Call call_CalcSeikyu(New DataTable, sShisetsuNo, sTaishouYM, "820", (decTime * 10).ToString, "", _
                                     0, 0, seikyuKingaku, k_Data, k_Data2, 0, "02", ninteishoNo, hanNo)
            ' CInt rounds halves to even, so a returned 12345 gives 1234 and 1235 gives 124.
            seikyuKingaku = CInt(seikyuKingaku / 10)
        Else
            Return 0
        End If

        Return seikyuKingaku
    End Function

    ''' <summary>
    ''' Gives the shared calculation a table with the column layout it fills, and returns the number
    ''' of rows it produced. Only row 0 feeds the ByRef results.
    ''' </summary>
    Private Function call_CalcSeikyu(ByRef dDataInfo As DataTable, ByVal sShisetsuNo As String, ByVal sTaishouYM As String, _
                                     ByVal sSysCode As String, ByVal sPara_1 As String, ByVal sPara_2 As String, _
                                     ByRef retTanka_1 As Integer, ByRef retTanka_2 As Integer, ByRef retKingaku As Integer, _
                                     ByRef retKouteikakakuSbn As String, ByRef retKyufuShubetsuCd As String, ByRef retSyoguKaizen As Integer, seikyuSbt As String, ByVal ninteishoNo As String, ByVal hanNo As String) As Integer

        ' The table is replaced through ByRef, so the caller's table is always a fresh one holding
        ' this call's rows.
        dDataInfo = New DataTable
        With dDataInfo

            .Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
            .Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
            .Columns.Add("KYUFUSHUBETSU_CD", Type.GetType("System.String"))
            .Columns.Add("SEIKYUCD", Type.GetType("System.String"))
            .Columns.Add("BIKOU", Type.GetType("System.String"))
            .Columns.Add("TANKA", Type.GetType("System.String"))
            .Columns.Add("SURYO", Type.GetType("System.String"))
            .Columns.Add("KINGAKU", Type.GetType("System.String"))
            .Columns.Add("JOSAN_FLG", Type.GetType("System.String"))
            .Columns.Add("NINIKINGAKU_FLG", Type.GetType("System.String"))
            .Columns.Add("加減算フラグ", Type.GetType("System.String"))
            .Columns.Add("公定価格算定種別", Type.GetType("System.String"))
            .Columns.Add("内容", Type.GetType("System.String"))
            .Columns.Add("計算用単価", Type.GetType("System.String"))
            .Columns.Add("計算用処遇改善単価", Type.GetType("System.String"))
            .Columns.Add("計算用加算率", Type.GetType("System.String"))
            .Columns.Add("計算用パラメータ1", Type.GetType("System.String"))
            .Columns.Add("計算用パラメータ2", Type.GetType("System.String"))
            .Columns.Add("保育所変数種別", Type.GetType("System.String"))
            ' A blank or whitespace-only second parameter is sent as "". The month is parsed,
            ' formatted as "yyyy/MM" and parsed again, giving the first day of that month.
            If sPara_2.Trim <> "" Then
                メイン処理.CalcSeikyu(seikyuSbt, CDate(Format(CDate(sTaishouYM), "yyyy/MM")), sShisetsuNo, ninteishoNo, hanNo, _
                                             dDataInfo, sSysCode, _
                                             sPara_1, _
                                             sPara_2, "", "", 0, "", "", "", 0)
            Else
                メイン処理.CalcSeikyu(seikyuSbt, CDate(Format(CDate(sTaishouYM), "yyyy/MM")), sShisetsuNo, ninteishoNo, hanNo, _
                                             dDataInfo, sSysCode, _
                                             sPara_1, "", "", "", 0, "", "", "", 0)
            End If
            ' With no rows, every output is reset, and the calculation kind is set to "00" rather
            ' than left blank.
            If dDataInfo.Rows.Count = 0 Then
                retTanka_1 = 0
                retTanka_2 = 0
                retKingaku = 0
                retKouteikakakuSbn = "00"
                retKyufuShubetsuCd = ""
                retSyoguKaizen = 0
            Else
                ' The columns hold strings, so these assignments rely on implicit conversion and
                ' need numeric text.
                retTanka_1 = dDataInfo.Rows(0)("計算用単価")
                retTanka_2 = dDataInfo.Rows(0)("計算用処遇改善単価")
                retKingaku = dDataInfo.Rows(0)("KINGAKU")
                retKouteikakakuSbn = dDataInfo.Rows(0)("公定価格算定種別")
                retKyufuShubetsuCd = dDataInfo.Rows(0)("KYUFUSHUBETSU_CD")
                ' The improvement result is the improvement unit price times the addition rate
                ' from the same row.
                retSyoguKaizen = CInt(dDataInfo.Rows(0)("計算用処遇改善単価")) _
                                    * CInt(dDataInfo.Rows(0)("計算用加算率"))
            End If
        End With

        Return dDataInfo.Rows.Count

    End Function

    ''' <summary>
    ''' With flgQuit set, the late-bound object has its alerts turned off and is told to quit before
    ''' release. Setting obj to Nothing through ByRef also clears the caller's variable.
    ''' </summary>
    Friend Sub CallReleaseComObject(ByRef obj As Object, Optional ByVal flgQuit As Boolean = False)
        If Not obj Is Nothing Then
            If flgQuit Then
                obj.DisplayAlerts = False
                obj.Quit()
            End If
            ReleaseComObject(obj)
            obj = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns four counts for input kind '05' in the month's column. Class "04" goes to index 0,
    ''' "03" to 1, "02" to 2 and "01" to 3. Missing or other classes leave 0, and on any error all
    ''' four are 0 after a message and a log line.
    ''' </summary>
    Friend Function Get_Gessho_NendoGentei_JidouSu(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String) As Integer()
        'データベース接続用オブジェクト生成
        Dim DBConnection As New NpgsqlConnection(Module1.DBCONNECTION)

        'SQL文保持用オブジェクト生成
        Dim strSQL As New StringBuilder
        'SQL実行用オブジェクト生成
        Dim cmdDB As New NpgsqlCommand
        'DBリーダーオブジェクト生成
        Dim drDB As NpgsqlDataReader = Nothing

        Dim strToshi As String

        ' The year is a fiscal year starting in April, so February 2024 uses 2023 and April 2024
        ' uses 2024.
        If iKijunDT.Month < 4 Then
            strToshi = iKijunDT.Year - 1
        Else
            strToshi = iKijunDT.Year
        End If

        Dim intNo As Integer = iKijunDT.Month

        '検索項目設定
        strSQL.Append(" SELECT ")
        ' The column is chosen by month number, so February reads m2.
        strSQL.Append(" m" + intNo.ToString + " as JidouSu")
        strSQL.Append(" , bunrui1 as NenreiKbn")

        'テーブル名設定
        strSQL.Append(" FROM m_monthly_input_s ")

        strSQL.Append(" where shisetsu_no=@shisetsu_no ")
        strSQL.Append(" and   calendar_year = '" & strToshi & "' ")
        strSQL.Append(" and   input_sbt ='05' ")
        strSQL.Append(" order by bunrui1 DESC ")


        Try
            DBConnection.Open()

            'SQLオブジェクトに接続情報を設定
            cmdDB = New NpgsqlCommand(strSQL.ToString(), DBConnection)
            cmdDB.Parameters.AddWithValue("@shisetsu_no", If(ishisetsu_no, ""))

            'SQL文を実行しリーダーオブジェクトに格納
            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

            '戻り値の初期化
            Dim iRtn(3) As Integer
            '取得リスト表示処理
            While (drDB.Read())
                'リスト追加
                If drDB("NenreiKbn").ToString = "04" Then
                    ' The value arrives as text and is converted implicitly. A null column gives
                    ' "", whose conversion throws, so control goes to the Catch and all four
                    ' counts come back as 0.
                    iRtn(0) = drDB("JidouSu").ToString
                ElseIf drDB("NenreiKbn").ToString = "03" Then
                    iRtn(1) = drDB("JidouSu").ToString
                ElseIf drDB("NenreiKbn").ToString = "02" Then
                    iRtn(2) = drDB("JidouSu").ToString
                ElseIf drDB("NenreiKbn").ToString = "01" Then
                    iRtn(3) = drDB("JidouSu").ToString
                End If
            End While

            ' Each count is capped at 99999.
            For iInd As Integer = 0 To 3
                If iRtn(iInd) > 99999 Then
                    iRtn(iInd) = 99999
                End If
            Next

            '戻り値を返送
            Return iRtn

        Catch ex As System.Exception

            'エラー時の処理を設定
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, _
                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Dim iRtn(3) As Integer

            Return iRtn

        Finally
            'リソース開放（逆の順に開放）
            cmdDB.Dispose()
            ' The reader is closed only if ExecuteReader got far enough to create it.
            If Not drDB Is Nothing Then
                drDB.Close()
            End If
            DBConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' 月初児童数（月別入力 input_sbt '01'、分類１＝認定区分）を取得する
    ''' </summary>
    Friend Function Get_Gessho_JidouSu(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal iNinteiKbn As String) As Integer
        Return Get_Gessho_InputSu(iKijunDT, ishisetsu_no, iNinteiKbn, "01")
    End Function

    ''' <summary>
    ''' 月初の市外児童数（月別入力 input_sbt '02'、分類１＝認定区分）を取得する
    ''' </summary>
    Friend Function Get_Gessho_SHIGAI_JidouSu(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal iNinteiKbn As String) As Integer
        Return Get_Gessho_InputSu(iKijunDT, ishisetsu_no, iNinteiKbn, "02")
    End Function

    ''' <summary>
    ''' 月別入力(m_monthly_input_s)の基準月の値。年度は4月始まり、月の列は m1～m12。
    ''' </summary>
    Private Function Get_Gessho_InputSu(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal iBunrui1 As String, ByVal iInputSbt As String) As Integer
        ' Shifting the date back three months yields the April-based year, so 2024-02 becomes
        ' 2023-11, giving 2023. A missing row returns "", and Val turns that into 0.
        Return Val(Get_Gessho_Scalar(" SELECT m" & iKijunDT.Month & " FROM m_monthly_input_s WHERE shisetsu_no = @p0 AND calendar_year = @p1 AND input_sbt = @p2 AND bunrui1 = @p3 ",
                                     ishisetsu_no, iKijunDT.AddMonths(-3).Year, iInputSbt, iBunrui1).ToString)
    End Function

    ''' <summary>
    ''' 月初の市外児童数を、指定版の児童別請求（t_seikyum_j_m）から数える（月初在籍で市外児童フラグ '1' の児童）
    ''' </summary>
    Friend Function Get_Gessho_SHIGAI_JidouSu_t_seikyum_j_m(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal iHan_No As String) As Integer
        ' Counts rows for the month's billing version whose entry date is on or before the first
        ' of the month and whose child carries the out-of-city flag '1'.
        Return Val(Get_Gessho_Scalar(" SELECT COUNT(*) FROM t_seikyum_j_m A WHERE A.shisetsu_no = @p0 AND A.shikyutaisyo_date = @p1 AND A.han_no = @p2 AND A.nyusho_date <= @p3 " &
                                     " AND EXISTS (SELECT 1 FROM m_jidoujoho J WHERE J.shisetsu_no = A.shisetsu_no AND J.ninteisho_no = A.ninteisho_no AND J.shigaijidou_flg = '1') ",
                                     ishisetsu_no, iKijunDT.ToString("yyyyMM"), iHan_No, iKijunDT.ToString("yyyy/MM/01")).ToString)
    End Function

    ''' <summary>
    ''' 土曜閉所：開所カレンダー（2・3号）で当月の土曜日がすべて休所なら "1"、それ以外（カレンダーなしを含む）は "0"
    ''' </summary>
    Friend Function Get_DOYOU_HEISHO(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String) As String
        ' Any Saturday marked "1" in the calendar's dayNN column returns "0" straight away. If the
        ' Saturdays fall on the 6th, 13th, 20th and 27th, only day06, day13, day20 and day27 are
        ' checked.
        Dim dsCalendar As New DataSet
        マスタカレンダー.Get_calendar_Info(iKijunDT.ToString("yyyyMM"), ishisetsu_no, "2", 1, dsCalendar)
        ' A month with no calendar row counts as not closed.
        If dsCalendar.Tables(0).Rows.Count = 0 Then
            Return "0"
        End If
        For intDay As Integer = 1 To Date.DaysInMonth(iKijunDT.Year, iKijunDT.Month)
            If New Date(iKijunDT.Year, iKijunDT.Month, intDay).DayOfWeek = DayOfWeek.Saturday AndAlso
               dsCalendar.Tables(0).Rows(0)("day" & intDay.ToString("00")).ToString.Trim = "1" Then
                Return "0"
            End If
        Next
        Return "1"
    End Function

    ''' <summary>
    ''' 延長利用時間登録（t_pre_enchoutime）から、当月に延長（短時間分を除く）のある児童数を数える（kbn 1：朝、2：夕）
    ''' </summary>
    Friend Function Get_NINZU_ENCHO(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal kbn As Integer) As Long
        ' A row counts when its morning or evening time, minus the short-time part, is above zero.
        ' Val gives a Double that converts to Long.
        Return Val(Get_Gessho_Scalar(" SELECT COUNT(*) FROM t_pre_enchoutime WHERE shisetsu_no = @p0 AND taisyo_date = @p1 AND " & Get_ENCHO_Column(kbn, False) & " > 0 ",
                                     ishisetsu_no, iKijunDT.ToString("yyyyMM")).ToString)
    End Function

    ''' <summary>
    ''' 延長利用時間登録から、当月の最大延長時間（時間、短時間分を除く）を取得する（kbn 1：朝、2：夕）
    ''' </summary>
    Friend Function Get_MAX_ENCHO(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal kbn As Integer) As Decimal
        ' With no rows, MAX yields a database null rather than no row, so the "" fallback is
        ' skipped. The null's text is empty, and Val turns it into 0.
        Return Val(Get_Gessho_Scalar(" SELECT MAX(" & Get_ENCHO_Column(kbn, False) & ") FROM t_pre_enchoutime WHERE shisetsu_no = @p0 AND taisyo_date = @p1 ",
                                     ishisetsu_no, iKijunDT.ToString("yyyyMM")).ToString)
    End Function

    ''' <summary>
    ''' 延長利用時間登録から、当月の短時間利用延長の合計時間を取得する（kbn 1：朝、2：夕）
    ''' </summary>
    Friend Function Get_TANJIKAN_ENCHO(ByVal iKijunDT As DateTime, ByVal ishisetsu_no As String, ByVal kbn As Integer) As Decimal
        ' Like MAX, an empty SUM comes back as a null, and Val turns it into 0.
        Return Val(Get_Gessho_Scalar(" SELECT SUM(" & Get_ENCHO_Column(kbn, True) & ") FROM t_pre_enchoutime WHERE shisetsu_no = @p0 AND taisyo_date = @p1 ",
                                     ishisetsu_no, iKijunDT.ToString("yyyyMM")).ToString)
    End Function

    ''' <summary>
    ''' t_pre_enchoutime の延長時間の式（朝/夕、延長＝利用時間－短時間分、または短時間分）
    ''' </summary>
    Private Function Get_ENCHO_Column(ByVal kbn As Integer, ByVal blnShort As Boolean) As String
        ' Only kbn 1 picks the morning columns, and any other value picks evening. COALESCE treats
        ' null times as 0, so kbn 2 without the short flag gives evening use minus evening short
        ' time.
        Dim strAsaYu As String = If(kbn = 1, "asa", "yu")
        If blnShort Then
            Return "COALESCE(short_enchou_time_" & strAsaYu & ", 0)"
        End If
        Return "(COALESCE(enchouriyou_time_" & strAsaYu & ", 0) - COALESCE(short_enchou_time_" & strAsaYu & ", 0))"
    End Function

    ''' <summary>
    ''' 値をパラメータ @p0, @p1 ... で渡して、1行1列目の値を返す（行がなければ ""）
    ''' </summary>
    Private Function Get_Gessho_Scalar(ByVal strSQL As String, ParamArray iValues() As Object) As Object
        ' The connection is opened and disposed per call, and errors pass to the caller. Each
        ' value becomes a text parameter of unknown type, so PostgreSQL takes the type from where
        ' it sits; an Integer year 2023 is sent as "2023".
        Using con As New NpgsqlConnection(DBCONNECTION), cmd As New NpgsqlCommand(strSQL, con)
            For i As Integer = 0 To iValues.Length - 1
                cmd.Parameters.Add(New NpgsqlParameter("p" & i, NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = CStr(iValues(i))})
            Next
            con.Open()
            ' ExecuteScalar gives Nothing when no row exists, and that becomes "". A database null
            ' is returned as it is.
            Return If(cmd.ExecuteScalar(), "")
        End Using
    End Function

    ''' <summary>
    ''' Only whether fileName is empty matters: empty matches ordinary timestamped backup zips, and
    ''' non-empty matches only the deletion-time zips. At most one file, the one written least
    ''' recently, is deleted per call.
    ''' </summary>
    Friend Sub DeleteDBHozonData(Optional ByVal fileName As String = "")
        '******自動バックアップファイルの容量が大きくなることで
        '******バックアップがCドライブを圧迫するため
        '******設定された数を超えるバックアップファイルがある場合は一番古いものを削除します

        'バックアップファイル格納用配列（要素数は1）
        Dim aryBackupFile(0) As String
        '作成日格納用配列
        Dim aryCreateDate(0) As Date
        '配列の添え字を指定
        Dim iZIPAryCnt As Integer = 0

        'バックアップファイル名に含まれない人文字列
        Dim stMatch As String = "請求データ削除時点のＤＢ保存データ"

        'バックアップファイル名の規則　リストア機能でも使用
        Dim regAutoSaveFile As Regex
        If fileName = "" Then
            ' The negative lookahead excludes names whose text after the timestamp starts with the
            ' deletion-time marker.
            regAutoSaveFile = New Regex("\d{8}-\d{6}_(?!" & stMatch & ").*\.zip$", RegexOptions.IgnoreCase)
        Else
            regAutoSaveFile = New Regex("\d{8}-\d{6}_" & stMatch & "_.*\.zip$", RegexOptions.IgnoreCase)
        End If

        'バックアップ先のディレクトリ
        Dim strPATH As String
        ' Keeps the current directory up to its last backslash and appends "LOG/", so C:\App\bin
        ' gives C:\App\LOG/.
        strPATH = System.IO.Directory.GetCurrentDirectory.Substring(0, InStrRev(System.IO.Directory.GetCurrentDirectory, "\")) & "LOG" & "/"
        Dim iLogFileCnt As Integer = System.IO.Directory.GetFiles(strPATH).Length

        'フォルダ内のファイルを取得する
        For Each strFile As String In System.IO.Directory.GetFiles(strPATH)
            'ZIPファイルのみをカウントする
            Dim mc As Match = regAutoSaveFile.Match(strFile)
            'ZIPファイルの場合
            If mc.Value = "" Then
                'ZIPファイルでない場合
            Else
                'バックアップファイル格納用配列の指定数を増やす
                ReDim Preserve aryBackupFile(iZIPAryCnt)
                ' Both arrays grow together so each date stays at the same index as its file name.
                ReDim Preserve aryCreateDate(iZIPAryCnt)
                'バックアップファイル格納用配列にセット
                aryBackupFile(iZIPAryCnt) = strFile
                aryCreateDate(iZIPAryCnt) = System.IO.File.GetLastWriteTime(strFile)
                iZIPAryCnt = iZIPAryCnt + 1
            End If
        Next

        ' Sorting the dates with the names as companion items leaves the oldest file at index 0.
        Array.Sort(aryCreateDate, aryBackupFile)

        'バックアップファイル保持数
        Dim iBackup_Kosuu As Integer
        ' The setting is converted implicitly, and zero or an unset value turns rotation off.
        iBackup_Kosuu = System.Configuration.ConfigurationManager.AppSettings("RotateAutoBackUp")

        'バックアップファイル数が保持数を超えるならば処理を行う
        If iBackup_Kosuu > 0 Then
            ' When nothing matched, the arrays still hold one empty element, which is why index 0
            ' is checked for Nothing before deleting.
            If aryBackupFile.Length > iBackup_Kosuu Then
                Try
                    '更新日時の昇順に並べ替えたので、配列の先頭が一番古いファイル
                    'なので、配列の先頭を削除する
                    If Not (IsNothing(aryBackupFile(0))) Then
                        System.IO.File.Delete(aryBackupFile(0))
                    End If
                Catch ex As System.Exception
                    ' A failed delete is shown and logged but not rethrown.
                    MsgBox(ex.Message)
                    Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts rows for this child whose target month lies between the two bounds, inclusive, and
    ''' that have morning or evening extension time. Any error returns 0 after a message and a log
    ''' line.
    ''' </summary>
    Friend Function GetToshoEnchoTorokuUmu(ByVal shisetsuNo As String, ByVal ninteishoNo As String, ByVal tekiyoStart As String, ByVal tekiyoEnd As String) As Integer
        'データベース接続用オブジェクト生成
        Dim DBConnection As New NpgsqlConnection(Module1.DBCONNECTION)

        'SQL文保持用オブジェクト生成
        Dim strSQL As New StringBuilder
        'SQL実行用オブジェクト生成
        Dim cmdDB As New NpgsqlCommand
        'DBリーダーオブジェクト生成
        Dim drDB As NpgsqlDataReader = Nothing

        ' Single quotes are doubled so each bound stays inside its quoted SQL literal, and Nothing
        ' becomes "".
        Dim safeStart As String = If(tekiyoStart, "").Replace("'", "''")
        Dim safeEnd As String = If(tekiyoEnd, "").Replace("'", "''")

        'SQL文を設定
        '検索項目設定
        strSQL.Append(" SELECT ")
        strSQL.Append(" count(ninteisho_no) as cnt")

        'テーブル名設定
        strSQL.Append(" FROM t_pre_enchoutime ")

        strSQL.Append(" where shisetsu_no=@shisetsu_no ")
        strSQL.Append(" and   ninteisho_no=@ninteisho_no ")
        strSQL.Append(" and   taisyo_date BETWEEN '" & safeStart & "' AND '" & safeEnd & "' ")
        strSQL.Append(" and   ( enchouriyou_time_asa > 0 or enchouriyou_time_yu > 0 ) ")


        Try
            DBConnection.Open()

            'SQLオブジェクトに接続情報を設定
            cmdDB = New NpgsqlCommand(strSQL.ToString(), DBConnection)
            cmdDB.Parameters.AddWithValue("@shisetsu_no", If(shisetsuNo, ""))
            cmdDB.Parameters.AddWithValue("@ninteisho_no", If(ninteishoNo, ""))

            'SQL文を実行しリーダーオブジェクトに格納
            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

            '戻り値の初期化
            Dim iRtn As Integer = 0
            '取得リスト表示処理
            While (drDB.Read())
                'リスト追加
                iRtn = drDB("cnt").ToString
                ' COUNT returns exactly one row, so the loop stops after reading it.
                Exit While
            End While

            '戻り値を返送
            Return iRtn

        Catch ex As System.Exception

            'エラー時の処理を設定
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, _
                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Return 0

        Finally
            'リソース開放（逆の順に開放）
            cmdDB.Dispose()
            If Not drDB Is Nothing Then
                drDB.Close()
            End If
            DBConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Only the main site of a branched facility ("1"/"1") and a branch site ("2"/"0") are checked,
    ''' and every other pair returns "". A non-empty result is wrapped into a message with the month
    ''' and one addition name per line.
    ''' </summary>
    Function chkTaenKasanSettei1(ByVal bunenKbn As String, ByVal bunenUmu As String, ByVal shisetsuNo As String, ByVal taishouDate As Date) As String
        Dim chkres As String = ""

        If bunenKbn = "1" AndAlso bunenUmu = "1" Then '本園・分園(本園)
            chkres = chkTaenKasanSettei2_HON(shisetsuNo, taishouDate)
        ElseIf bunenKbn = "2" AndAlso bunenUmu = "0" Then '本園・分園(分園)
            chkres = chkTaenKasanSettei3_BUN(shisetsuNo, taishouDate)
        Else
            chkres = ""
        End If

        If chkres <> "" Then
            Dim res As New StringBuilder
            ' Year and month are cut from the date's text, so this assumes text like "2024/04/01
            ' …". That text gives 2024年4月, with CInt dropping the leading zero.
            res.AppendLine("対象年月：" + Left(taishouDate.ToString(), 4) + "年" + CInt(Mid(taishouDate.ToString(), 6, 2)).ToString() + "月")
            res.AppendLine("【施設・事業所情報の設定内容不正】")
            res.AppendLine("本園と分園で同じ設定とする必要がある加算の設定内容が異なっています。")
            res.AppendLine("＜加算名＞")
            ' Each "、" becomes a line break, so "A、B" puts A and B on their own lines, and only
            ' the first line gets the full-width indent.
            res.AppendLine("　" + chkres.Replace("、", vbCrLf))
            chkres = res.ToString()
        End If

        Return chkres
    End Function

End Module
