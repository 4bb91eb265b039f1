' Reads a workbook of per-day usage times into billing records. It starts its own Excel instance
' and checks the first sheet's title and header cells against the facility code and target month
' on the form. It then reads the sheets named "1" to "31" and validates each row's certificate
' number, start time and end time, filling a blank time from facility master defaults. Accepted
' rows are cached in jidData (one row per child) and jidRiyouData (four values per child and day).
' After the sheets, children with no accepted row are passed to Update_riyoujikan_syoki, and each
' cached child becomes one eoT_SEIKYUM_J_RIYOJ record written by Data_Koushin between
' Data_Koushin_Start and Data_Koushin_End. Messages collect in vLogWk and are written to a
' timestamped Shift-JIS log opened in Notepad; a failed check jumps to EXIT_SHORI, which shows the
' message and sets pExcelError.
Imports Npgsql

Partial Public Class Frm_Seikyu_Main
    Inherits 請求ソフト.Frm_Base_Main

    Private Sub Excel_Upload()
        Dim Con_SQL As New NpgsqlConnection(DBCONNECTION)                 'SQL接続文字列用
        Dim cmd_SQL As New NpgsqlCommand                                  'SQLコマンド文字列
        Dim sb As New System.Text.StringBuilder
        ' Holds the process ids of every Excel process running before this method creates its own
        ' instance. The second scan compares against it so the new instance's id can be picked out
        ' and killed at the end.
        Dim myList As New List(Of Integer)
        ' Set back to False at the top of each row and to True once the row's fields are read. The
        ' final write into jidData and jidRiyouData needs it together with shisetuCheck.
        Dim updateFlg As Boolean = False              'Update判定（２重処理防御用）
        ' Offset added when indexing readRange, whose rows are 1-based. With shisetuBase 0, sheet
        ' row RIREKI_NO maps to array row RIREKI_NO - RIREKI_NO + 0 + 1 = 1.
        Const COL_ As Integer = 1                     '列番号
        ' Id of the Excel process this method started, found by comparing two process lists. It
        ' stays 0 when no new process is found, and then nothing is killed at the end.
        Dim pid As Integer = 0
        ' Accumulates the header and per-row messages returned by set_log. When it is non-empty at
        ' the end it becomes the content of the log file.
        Dim vLogWk As String = ""
        ' Message for a stop. It is set before each jump to EXIT_SHORI, shown in the error dialog
        ' and then copied over vLogWk.
        Dim vErrLog As String = ""                 'システムエラー発生時にログに書きこむ
        ' Counts the records that Data_Koushin writes successfully in the final loop.
        Dim l_jisseki_upd As Integer = 0          '成功件数
        ' Fallback start and end times for Monday (1) through Sunday (7). They are filled from the
        ' facility's kaishotime_1 columns only under the 1号 sheet title, and are used when a row
        ' leaves a time blank.
        Dim jisseki_youbi1_S As String = ""
        Dim jisseki_youbi1_E As String = ""
        Dim jisseki_youbi2_S As String = ""
        Dim jisseki_youbi2_E As String = ""
        Dim jisseki_youbi3_S As String = ""
        Dim jisseki_youbi3_E As String = ""
        Dim jisseki_youbi4_S As String = ""
        Dim jisseki_youbi4_E As String = ""
        Dim jisseki_youbi5_S As String = ""
        Dim jisseki_youbi5_E As String = ""
        Dim jisseki_youbi6_S As String = ""
        Dim jisseki_youbi6_E As String = ""
        Dim jisseki_youbi7_S As String = ""
        Dim jisseki_youbi7_E As String = ""
        ' Holds one row's fields by slot: 2 is the certificate number, 7 the start time and 8 the
        ' end time, while slot 6 is cleared for the 2号・3号 sheet. The array is reused across rows,
        ' and every slot in use is rewritten for each row.
        Dim youbi(SEINEN_DATE - 1) As String                        '曜日区分
        ' Audit and spare fields that are copied into each written record and passed to
        ' Update_riyoujikan_syoki. This method itself assigns them nothing beyond their initial
        ' empty string.
        Dim vCreateTime As String = ""                          '登録日時
        Dim vUpdateTime As String = ""                          '更新日時
        Dim vCreateUserId As String = ""                        '登録者ID
        Dim vCreateUserName As String = ""                      '登録者名
        Dim vUpdateUserID As String = ""                        '更新者ID
        Dim vUpdateUserName As String = ""                      '更新者名
        Dim vVersion As String = ""                             'バージョン
        Dim vSVersion As String = ""                            'システムバージョン
        Dim vYobi01 As String = ""                              '予備01
        Dim vYobi02 As String = ""                              '予備02
        Dim vYobi03 As String = ""                              '予備03
        Dim vYobi04 As String = ""                              '予備04
        Dim vYobi05 As String = ""                              '予備05
        Dim vYobi06 As String = ""                              '予備06
        Dim vYobi07 As String = ""                              '予備07
        Dim vYobi08 As String = ""                              '予備08
        Dim vYobi09 As String = ""                              '予備09
        Dim vYobi10 As String = ""                              '予備10
        ' Sheet number given to set_log. Header errors are logged with 1. It is reset to 1 before
        ' the sheet loop, where it becomes the day of month, the sheet name and the day part of
        ' the jidRiyouData key.
        Dim hanView As Integer = 1
        ' hanStr is the text of hanNo, so it is "1", and the header-check block that tests hanStr
        ' = "1" runs.
        Dim hanNo As Integer = 1
        Dim hanStr As String = hanNo.ToString
        ' Title text from cell A1 of the first sheet. It selects which set of default times is
        ' loaded and which branch fills a blank time.
        Dim shisetuSbt As String = ""
        ' SHISETSU_SBT from the facility row, passed on to Update_riyoujikan_syoki.
        Dim kaifuType As String = ""
        ' Validity flag for the current chain of checks. Each step runs only while the flag is
        ' True and clears it on failure, so usually only the first error of a row is logged. It is
        ' set back to True at the start of every row.
        Dim shisetuCheck As Boolean = False
        ' Stored in the AZUKARI_SBT column of jidData and passed to Update_riyoujikan_syoki. Under
        ' the 2号・3号 title it is set to "0", the Integer 0 converted to text.
        Dim meisaiSbtjid As String = ""
        ' Holds one row per child accepted from the workbook, added the first time that
        ' certificate number passes every check. The columns are positional: Rows.Add fills them
        ' in this order and the record loop reads indexes 0 to 6. HOIKUHITSUYORYO_KBN (index 7)
        ' caches the child's category so later rows skip the database lookup.
        Dim jidData As New DataTable()
        jidData.Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
        jidData.Columns.Add("RIREKI_NO", Type.GetType("System.String"))
        jidData.Columns.Add("SEIKYU_DATE", Type.GetType("System.String"))
        jidData.Columns.Add("SHIKYUTAISYO_DATE", Type.GetType("System.String"))
        jidData.Columns.Add("HAN_NO", Type.GetType("System.String"))
        jidData.Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
        jidData.Columns.Add("AZUKARI_SBT", Type.GetType("System.String"))
        jidData.Columns.Add("HOIKUHITSUYORYO_KBN", Type.GetType("System.String"))
        ' Per-child, per-day values keyed by the certificate number plus the two-digit day, e.g.
        ' the number followed by "05" for day 5. Add appends under an existing key, so an accepted
        ' row contributes weekday, calendar open code, start time and end time as values 0 to 3.
        Dim jidRiyouData As New Collections.Specialized.NameValueCollection()
        ' Facility number used for every lookup after the header checks.
        Dim kihon_shisetsu_no As String = ""
        ' Target month used for every lookup after the header checks. It holds six characters,
        ' year then month, once validated.
        Dim kihon_SHIKYUTAISHO_YM As String = ""
        ' Target month parsed as the first day of that month and passed to Get_SHISETSU_Info.
        Dim vShikyu_Day As Date
        Dim ninteiKbn As Integer = 0
        ' Category of the current row's child, taken from the jidData cache or from the child
        ' lookup. "02" selects the standard-time defaults, and any other value selects the
        ' short-time defaults.
        Dim hoikuhitsuyoryo_kbn_bk As String = ""
        Dim hoikuhitsuyoryo_jidoNo As String = ""
        Dim yoteichikeibn As String = ""
        ' Opening hours per weekday group under the 2号・3号 title, and every row's start and end
        ' must fall inside the pair for its day. When both master values are "00:00" the pair
        ' becomes "0000"/"0000".
        Dim kaishotime_23_weekday_start_hon As String = ""
        Dim kaishotime_23_weekday_end_hon As String = ""
        Dim kaishotime_23_sut_start_hon As String = ""
        Dim kaishotime_23_sut_end_hon As String = ""
        Dim kaishotime_23_sun_start_hon As String = ""
        Dim kaishotime_23_sun_end_hon As String = ""
        ' Short-time defaults that fill a blank start or end when the child's category is not
        ' "02". They are left empty when the master pair is "00:00"/"00:00".
        Dim shorttime_23_weekday_start_hon As String = ""
        Dim shorttime_23_weekday_end_hon As String = ""
        Dim shorttime_23_sut_start_hon As String = ""
        Dim shorttime_23_sut_end_hon As String = ""
        Dim shorttime_23_sun_start_hon As String = ""
        Dim shorttime_23_sun_end_hon As String = ""
        ' Standard-time defaults that fill a blank time for category "02" children, with the same
        ' empty-pair rule as the short-time values.
        Dim stdtime_23_weekday_start_hon As String = ""
        Dim stdtime_23_weekday_end_hon As String = ""
        Dim stdtime_23_sut_start_hon As String = ""
        Dim stdtime_23_sut_end_hon As String = ""
        Dim stdtime_23_sun_start_hon As String = ""
        Dim stdtime_23_sun_end_hon As String = ""
        ' Log path relative to the working directory, stamped with yyyyMMddHHmmss so each import
        ' writes its own file.
        Dim ExcelErrFile As String = "..\log\降所一覧Excel" & Now.ToString("yyyyMMddHHmmss") & ".log"


        ' The folder is created before the Try so that the writer at the end can open the file.
        ' That writer runs on both the success path and the stop path.
        If Not System.IO.Directory.Exists("..\log\") Then
            System.IO.Directory.CreateDirectory("..\log\")
        End If
        ' Every check inside this Try that fails jumps to EXIT_SHORI, which lies after the Catch.
        ' Only the success path jumps to EXIT_SHORI2.
        Try

            Dim aProcess() As System.Diagnostics.Process

            ' Snapshot of the Excel processes taken before a new instance is created. Comparing it
            ' with a second snapshot is how this method identifies the instance it owns.
            aProcess = System.Diagnostics.Process.GetProcessesByName("Excel")

            For cnt As Integer = 0 To aProcess.Length - 1
                myList.Add(aProcess(cnt).Id)
            Next

            '-------------------------------------------------------------------------------------------
            'エクセルを開く
            '-------------------------------------------------------------------------------------------
            Dim Book_Temp As Object
            Dim Sheet_Temp As Object
            Dim Excel_Temp As Object
            Dim hanVal As Object

            '新のEXCELが起動不可の場合15で起動する
            Try
                ' The version-independent ProgID is tried first. If creating it throws, the
                ' versioned ProgID is tried, and an exception there reaches the outer Catch.
                Excel_Temp = CreateObject("Excel.Application")
            Catch ex As Exception
                Excel_Temp = CreateObject("Excel.Application.15")
            End Try

            '念のためNullチェック
            If Excel_Temp Is Nothing Then
                vErrLog = "Excelの起動に失敗しました。" & vbCrLf
                GoTo EXIT_SHORI
            End If
            ' Turning off application events keeps event handlers in the opened workbook from
            ' running while its cells are read.
            Excel_Temp.EnableEvents = False

            '使ってないExcelのPIDを抽出する
            aProcess = System.Diagnostics.Process.GetProcessesByName("Excel")

            ' Any Excel process missing from the first snapshot is taken as the new one. If
            ' several are new, the last one in the list is kept.
            For cnt As Integer = 0 To aProcess.Length - 1
                If Not (myList.Contains(aProcess(cnt).Id)) Then
                    pid = aProcess(cnt).Id
                End If
            Next


            ' wPath is the workbook chosen before this method runs.
            Book_Temp = Excel_Temp.Workbooks.Open(wPath)
            ' Sheet_Temp is the Worksheets collection itself. Indexed with the Integer 1 it
            ' returns the first sheet by position, while the day loop indexes it with a String and
            ' gets sheets by name "1" to "31".
            Sheet_Temp = Book_Temp.Worksheets

            For Each sheetItem As Object In Book_Temp.Worksheets
                If sheetItem.Name = hanStr Then
                End If
            Next

            ' hanVal starts as the first sheet for the header checks and is later reassigned to
            ' each day's sheet.
            hanVal = Sheet_Temp(1)

            ' Cell A1 of the first sheet must hold one of the two known titles. Anything else,
            ' including an empty cell, stops the import.
            If hanVal.Cells(1, 1).value <> "降園一覧入力シート（１号）" And hanVal.Cells(1, 1).value <> "降所一覧入力シート（2号・3号）" Then
                vErrLog = "選択されたファイルは指定の様式ではありません。" & vbCrLf
                GoTo EXIT_SHORI
            End If
            shisetuSbt = hanVal.Cells(1, 1).value
            ' The 1号 title passes the format check but is refused here, so only the 2号・3号 sheet
            ' goes on.
            If shisetuSbt = "降園一覧入力シート（１号）" Then
                vErrLog = "降園一覧の取込はできません。" & vbCrLf
                GoTo EXIT_SHORI
            End If
            ' Cell A4 tells the two header layouts apart. With "施設種別" the facility number is read
            ' from C6 and the month from C8. Otherwise they come from C4 and C6, and every data
            ' row is read three rows higher through shisetuBase = -3.
            Dim shisetuKouseki As String = Trim("" & hanVal.Cells(4, 1).value)
            Dim shisetuBase As Integer = 0
            If shisetuKouseki = "施設種別" Then
                shisetuBase = 0
            Else
                shisetuBase = -3
            End If

            'エラー記録講列の項目チェック
            If hanStr = "1" Then

                If shisetuKouseki = "施設種別" Then
                    kihon_shisetsu_no = Trim("" & hanVal.Cells(6, 3).value)
                Else
                    kihon_shisetsu_no = Trim("" & hanVal.Cells(4, 3).value)
                End If
                ' A blank facility number can be replaced by the form's code after Yes, while No
                ' logs the error and stops. After Yes, the value compared below is the form's own
                ' code.
                If Trim(kihon_shisetsu_no) <> "" Then
                    shisetuCheck = True
                Else
                    If MessageBox.Show("施設番号が入力されていません。" & vbCrLf & "画面で選択した施設番号を使用して処理しますか？", "施設番号が入力されていません。", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        kihon_shisetsu_no = txtShisetsuCd.Text
                    Else
                        shisetuCheck = False
                        vErrLog = "施設番号が入力されていません。" & vbCrLf
                        vLogWk = vLogWk & set_log(hanView, 16, "施設番号", vErrLog, 0)
                        GoTo EXIT_SHORI
                    End If
                End If
                ' The trimmed workbook facility number must equal the form's code exactly. A
                ' mismatch offers the same substitution or stops.
                If Trim(kihon_shisetsu_no) = txtShisetsuCd.Text Then
                    shisetuCheck = True
                Else
                    If MessageBox.Show("EXCELに入力した施設番号が画面で選択した施設番号と一致しません" & vbCrLf & "画面で選択した施設番号を使用して処理しますか？", "施設番号が入力されていません。", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        kihon_shisetsu_no = txtShisetsuCd.Text
                    Else
                        shisetuCheck = False
                        vErrLog = "EXCELに入力した施設番号が画面で選択した施設番号と一致しません。" & vbCrLf
                        vLogWk = vLogWk & set_log(hanView, 16, "施設番号", vErrLog, 0)
                        GoTo EXIT_SHORI
                    End If
                End If
                If shisetuKouseki = "施設種別" Then
                    kihon_SHIKYUTAISHO_YM = Trim("" & hanVal.Cells(8, 3).value)
                Else
                    kihon_SHIKYUTAISHO_YM = Trim("" & hanVal.Cells(6, 3).value)
                End If
                If Trim(kihon_SHIKYUTAISHO_YM) = "" Then
                    If MessageBox.Show("支給対象年月が入力されていません。" & vbCrLf & "画面で選択した支給対象年月を使用して処理しますか？", "施設番号が入力されていません。", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Built from the screen text: its first four characters, "/", the month
                        ' Val reads from the two characters at index 5 padded to two digits, and
                        ' "/01". "7/" at index 5 gives month "07" and "12" gives "12".
                        kihon_SHIKYUTAISHO_YM = txtTaishouYM.Text.Substring(0, 4) & "/" & Format(CInt(Val(txtTaishouYM.Text.Substring(5, 2))), "00") & "/01"
                    Else
                        shisetuCheck = False
                        vErrLog = "支給対象年月が入力されていません。" & vbCrLf
                        vLogWk = vLogWk & set_log(hanView, 16, "支給対象年月", vErrLog, 0)
                        GoTo EXIT_SHORI
                    End If
                End If
                Try
                    ' ParseExact with the invariant culture accepts only text in the exact
                    ' yyyy/MM/dd pattern. A one-digit month or day, or a cell holding other text,
                    ' goes to the Catch and its prompt.
                    vShikyu_Day = DateTime.ParseExact(kihon_SHIKYUTAISHO_YM, "yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                Catch
                    ' On Yes, the month is rebuilt from the form as above and parsed again. An
                    ' exception from that second parse is handled by the outer Catch as a system
                    ' error.
                    If MessageBox.Show("支給対象年月が日付ではありません" & vbCrLf & "画面で選択した支給対象年月を使用して処理しますか？", "施設番号が入力されていません。", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        kihon_SHIKYUTAISHO_YM = txtTaishouYM.Text.Substring(0, 4) & "/" & Format(CInt(Val(txtTaishouYM.Text.Substring(5, 2))), "00") & "/01"
                        vShikyu_Day = DateTime.ParseExact(kihon_SHIKYUTAISHO_YM, "yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        shisetuCheck = False
                        vErrLog = "支給対象年月は日付を入力してください。" & vbCrLf
                        vLogWk = vLogWk & set_log(hanView, 16, "支給対象年月", vErrLog, 0)
                        GoTo EXIT_SHORI
                    End If
                End Try
                ' Reduces the validated text to six characters, year then month, by taking
                ' characters 0-3 and 5-6 of the yyyy/MM/dd form.
                kihon_SHIKYUTAISHO_YM = kihon_SHIKYUTAISHO_YM.Substring(0, 4) & kihon_SHIKYUTAISHO_YM.Substring(5, 2)
                ' The form's month reduced to the same six-character form, so the workbook month
                ' and the form month can be compared as strings.
                Dim vDispShikyuuJigetsu As String = txtTaishouYM.Text.Substring(0, 4) & Format(CInt(Val(txtTaishouYM.Text.Substring(5, 2))), "00")

                ' On Yes, the form's month replaces the workbook's. vShikyu_Day still holds the
                ' date parsed above in that case.
                If Trim(kihon_SHIKYUTAISHO_YM) = vDispShikyuuJigetsu Then
                    shisetuCheck = True
                Else
                    If MessageBox.Show("EXCELに入力した支給対象年月が画面で選択した支給対象年月と一致しません。" & vbCrLf & "画面で選択した支給対象年月を使用して処理しますか？", "施設番号が入力されていません。", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        kihon_SHIKYUTAISHO_YM = vDispShikyuuJigetsu
                    Else
                        shisetuCheck = False
                        vErrLog = "EXCELに入力した支給対象年月が画面で選択した支給対象年月と一致しません。" & vbCrLf
                        vLogWk = vLogWk & set_log(hanView, 16, "支給対象年月", vErrLog, 0)
                        GoTo EXIT_SHORI
                    End If
                End If


                Dim ds As New DataSet
                Dim dsKaseikoX As New DataSet
                Dim dsShisetsu As New DataSet
                Dim drShisetsu As DataRow

                ' Get_SHISETSU_Info fills two DataSets for the facility as of vShikyu_Day. A False
                ' result, or an empty first table in either DataSet, stops the import, so the
                ' first row read below exists.
                If Get_SHISETSU_Info(vShikyu_Day, kihon_shisetsu_no, ds, dsKaseikoX) = False Then
                    shisetuCheck = False
                    vErrLog = "施設情報の取得に失敗しました。" & vbCrLf
                    vLogWk = vLogWk & set_log(hanView, 16, "施設番号", vErrLog, 0)
                    GoTo EXIT_SHORI
                End If
                If ds.Tables(0).Rows.Count <= 0 Then
                    shisetuCheck = False
                    vErrLog = "施設情報が見つかりませんでした。" & vbCrLf
                    vLogWk = vLogWk & set_log(hanView, 16, "施設番号", vErrLog, 0)
                    GoTo EXIT_SHORI
                End If
                If dsKaseikoX.Tables(0).Rows.Count <= 0 Then
                    shisetuCheck = False
                    vErrLog = "施設情報が見つかりませんでした。" & vbCrLf
                    vLogWk = vLogWk & set_log(hanView, 16, "施設番号", vErrLog, 0)
                    GoTo EXIT_SHORI
                End If
                ' Only the first facility row is used. SHISETSU_SBT and all the default and
                ' opening times below come from it.
                drShisetsu = ds.Tables(0).Rows(0)
                kaifuType = drShisetsu("SHISETSU_SBT").ToString
                yoteichikeibn = drShisetsu("SHISETSU_TYPE").ToString
                hoikuhitsuyoryo_jidoNo = drShisetsu("YOBI_01").ToString.Trim

                If shisetuSbt = "降園一覧入力シート（１号）" Then

                    ' Under the 1号 title the weekday fallbacks come from the kaishotime_1 columns.
                    ' A weekday whose start and end are both "00:00" keeps an empty fallback, so a
                    ' blank time on that weekday is reported as missing.
                    If drShisetsu("kaishotime_1_mon_START").ToString = "00:00" And drShisetsu("kaishotime_1_mon_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi1_S = drShisetsu("kaishotime_1_mon_START").ToString           '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi1_E = drShisetsu("kaishotime_1_mon_END").ToString             '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_1_tue_START").ToString = "00:00" And drShisetsu("kaishotime_1_tue_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi2_S = drShisetsu("kaishotime_1_tue_START").ToString           '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi2_E = drShisetsu("kaishotime_1_tue_END").ToString             '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_1_wed_START").ToString = "00:00" And drShisetsu("kaishotime_1_wed_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi3_S = drShisetsu("kaishotime_1_wed_START").ToString           '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi3_E = drShisetsu("kaishotime_1_wed_END").ToString             '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_1_thu_START").ToString = "00:00" And drShisetsu("kaishotime_1_thu_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi4_S = drShisetsu("kaishotime_1_thu_START").ToString           '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi4_E = drShisetsu("kaishotime_1_thu_END").ToString             '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_1_fri_START").ToString = "00:00" And drShisetsu("kaishotime_1_fri_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi5_S = drShisetsu("kaishotime_1_fri_START").ToString           '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi5_E = drShisetsu("kaishotime_1_fri_END").ToString             '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_1_sut_START").ToString = "00:00" And drShisetsu("kaishotime_1_sut_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi6_S = drShisetsu("kaishotime_1_sut_START").ToString           '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi6_E = drShisetsu("kaishotime_1_sut_END").ToString             '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_1_sun_START").ToString = "00:00" And drShisetsu("kaishotime_1_sun_END").ToString = "00:00" Then

                    Else
                        jisseki_youbi7_S = drShisetsu("kaishotime_1_sun_START").ToString                '開所時間曜日区分のシフト利用開始時間（開始時刻）
                        jisseki_youbi7_E = drShisetsu("kaishotime_1_sun_END").ToString                  '開所時間曜日区分のシフト利用終了時間（終了時刻）
                    End If
                ElseIf shisetuSbt = "降所一覧入力シート（2号・3号）" Then

                    ' Short-time pairs for weekdays, Saturday and Sunday. A "00:00"/"00:00" pair
                    ' leaves both variables empty, so a blank time on such a day cannot be filled
                    ' and the row is rejected as missing a time.
                    If drShisetsu("shorttime_23_weekday_start_hon").ToString = "00:00" And drShisetsu("shorttime_23_weekday_end_hon").ToString = "00:00" Then

                    Else
                        shorttime_23_weekday_start_hon = drShisetsu("shorttime_23_weekday_start_hon").ToString           '曜日区分02（週）の最大利用可能時間（開始時刻）
                        shorttime_23_weekday_end_hon = drShisetsu("shorttime_23_weekday_end_hon").ToString               '曜日区分02（週）の最大利用可能時間（終了時刻）
                    End If
                    If drShisetsu("shorttime_23_sut_start_hon").ToString = "00:00" And drShisetsu("shorttime_23_sut_end_hon").ToString = "00:00" Then

                    Else
                        shorttime_23_sut_start_hon = drShisetsu("shorttime_23_sut_start_hon").ToString                  '曜日区分06（土曜日）の最大利用可能時間（開始時刻）
                        shorttime_23_sut_end_hon = drShisetsu("shorttime_23_sut_end_hon").ToString                      '曜日区分06（土曜日）の最大利用可能時間（終了時刻）
                    End If
                    If drShisetsu("shorttime_23_sun_start_hon").ToString = "00:00" And drShisetsu("shorttime_23_sun_end_hon").ToString = "00:00" Then

                    Else
                        shorttime_23_sun_start_hon = drShisetsu("shorttime_23_sun_start_hon").ToString                  '曜日区分05（日曜日）の最大利用可能時間（開始時刻）
                        shorttime_23_sun_end_hon = drShisetsu("shorttime_23_sun_end_hon").ToString                      '曜日区分05（日曜日）の最大利用可能時間（終了時刻）
                    End If


                    ' Standard-time pairs, handled the same way. The child's category at fill time
                    ' decides whether these or the short-time pairs are used.
                    If drShisetsu("stdtime_23_weekday_start_hon").ToString = "00:00" And drShisetsu("stdtime_23_weekday_end_hon").ToString = "00:00" Then

                    Else
                        stdtime_23_weekday_start_hon = drShisetsu("stdtime_23_weekday_start_hon").ToString           '曜日区分02（週）の標準利用時間（開始時刻）
                        stdtime_23_weekday_end_hon = drShisetsu("stdtime_23_weekday_end_hon").ToString               '曜日区分02（週）の標準利用時間（終了時刻）
                    End If
                    If drShisetsu("stdtime_23_sut_start_hon").ToString = "00:00" And drShisetsu("stdtime_23_sut_end_hon").ToString = "00:00" Then

                    Else
                        stdtime_23_sut_start_hon = drShisetsu("stdtime_23_sut_start_hon").ToString                  '曜日区分06（土曜日）の標準利用時間（開始時刻）
                        stdtime_23_sut_end_hon = drShisetsu("stdtime_23_sut_end_hon").ToString                      '曜日区分06（土曜日）の標準利用時間（終了時刻）
                    End If
                    If drShisetsu("stdtime_23_sun_start_hon").ToString = "00:00" And drShisetsu("stdtime_23_sun_end_hon").ToString = "00:00" Then

                    Else
                        stdtime_23_sun_start_hon = drShisetsu("stdtime_23_sun_start_hon").ToString                  '曜日区分05（日曜日）の標準利用時間（開始時刻）
                        stdtime_23_sun_end_hon = drShisetsu("stdtime_23_sun_end_hon").ToString                      '曜日区分05（日曜日）の標準利用時間（終了時刻）
                    End If

                    ' Opening-hour pairs are never left empty: a "00:00"/"00:00" pair becomes
                    ' "0000"/"0000". That makes every time from 00:01 upward fall outside the
                    ' range check. Other values keep their colons until these are stripped before
                    ' the comparison.
                    If drShisetsu("kaishotime_23_weekday_start_hon").ToString = "00:00" And drShisetsu("kaishotime_23_weekday_end_hon").ToString = "00:00" Then
                        kaishotime_23_weekday_start_hon = "0000"
                        kaishotime_23_weekday_end_hon = "0000"
                    Else
                        kaishotime_23_weekday_start_hon = drShisetsu("kaishotime_23_weekday_start_hon").ToString           '曜日区分02（週）の開所時間（開始時刻）
                        kaishotime_23_weekday_end_hon = drShisetsu("kaishotime_23_weekday_end_hon").ToString               '曜日区分02（週）の開所時間（終了時刻）
                    End If
                    If drShisetsu("kaishotime_23_sut_start_hon").ToString = "00:00" And drShisetsu("kaishotime_23_sut_end_hon").ToString = "00:00" Then
                        kaishotime_23_sut_start_hon = "0000"
                        kaishotime_23_sut_end_hon = "0000"
                    Else
                        kaishotime_23_sut_start_hon = drShisetsu("kaishotime_23_sut_start_hon").ToString
                        kaishotime_23_sut_end_hon = drShisetsu("kaishotime_23_sut_end_hon").ToString
                    End If

                    If drShisetsu("kaishotime_23_sun_start_hon").ToString = "00:00" And drShisetsu("kaishotime_23_sun_end_hon").ToString = "00:00" Then
                        kaishotime_23_sun_start_hon = "0000"
                        kaishotime_23_sun_end_hon = "0000"
                    Else
                        kaishotime_23_sun_start_hon = drShisetsu("kaishotime_23_sun_start_hon").ToString
                        kaishotime_23_sun_end_hon = drShisetsu("kaishotime_23_sun_end_hon").ToString
                    End If

                End If
            End If
            ' Filled by getJidouRiyouJiseki after the sheets are read. Its first column holds
            ' certificate numbers, which are compared against jidData.
            Dim jidouTargetData As New DataTable

            jidouTargetData.Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))

            Dim dsKaseiko As New DataSet
            ' Loads the facility calendar for the target month. Its first row supplies the DAY01
            ' to DAY31 open codes stored per row and per record. An empty result stops the import
            ' before any day sheet is read.
            Get_calendar_Info(kihon_SHIKYUTAISHO_YM, kihon_shisetsu_no, 2, 1, dsKaseiko)
            If dsKaseiko.Tables(0).Rows.Count <= 0 Then
                shisetuCheck = False
                vErrLog = "カレンダーマスタが設定されていません。" & vbCrLf
                vLogWk = vLogWk & set_log(hanView, 16, "カレンダー", vErrLog, 0)
                GoTo EXIT_SHORI
            End If
            ' readRange receives the Formula array of a sheet's data block. The two TimeSpans
            ' convert Excel day fractions into hours and minutes.
            Dim readRange As Object = Nothing
            Dim vJissekiSDate As TimeSpan
            Dim vJissekiEDate As TimeSpan
            Dim vDay As Integer
            ' hanView now serves as the day of month, the sheet name and the day key in
            ' jidRiyouData.
            hanView = 1
            ' Days 1 to 28 are always visited. Past 28 the loop goes on only while GetDay accepts
            ' the day for the target month, and the check after NEXT_SEET ends it after day 31.
            Do While hanView <= 28 OrElse GetDay(kihon_SHIKYUTAISHO_YM, hanView)
                Try
                    ' A day whose sheet is missing is logged and skipped through NEXT_SEET without
                    ' stopping the import.
                    hanVal = Sheet_Temp(hanView.ToString)
                Catch ex As Exception
                    shisetuCheck = False
                    vLogWk = vLogWk & set_log(hanView, 0, "シート読み込み", "シートが存在しませんでした。", shisetuBase)
                    GoTo NEXT_SEET
                End Try

                Try
                    ' One COM call reads columns B to H of the data rows into a 2-D array, from
                    ' row RIREKI_NO to row 316, both shifted by shisetuBase. Array column 1 is
                    ' sheet column B, column 6 is G and column 7 is H.
                    readRange = hanVal.Range(hanVal.Cells(RIREKI_NO + shisetuBase, 2), hanVal.Cells((316 + shisetuBase), 8)).formula
                Catch ex As Exception
                    shisetuCheck = False
                    vLogWk = vLogWk & set_log(hanView, 0, "シート読み込み", "データの読み込みに失敗しました。", shisetuBase)
                End Try
                ' Weekday of this day in the target month. It is compared below with the VB
                ' weekday constants, where vbSunday is 1, Monday to Friday are 2 to 6 and
                ' vbSaturday is 7.
                vDay = CInt(GetYoubi(kihon_SHIKYUTAISHO_YM, hanView))

                ' Each row starts with shisetuCheck True, so an error on one row does not block
                ' the next.
                For row As Integer = RIREKI_NO + shisetuBase To (316 + shisetuBase)
                    updateFlg = False
                    shisetuCheck = True
                    ' Module1.Right pads the certificate number on the left with zeros and cuts it
                    ' to ERRFLG_H_NO characters, so a number typed without leading zeros is
                    ' compared in padded form. If the array value is not numeric, the cell's Value
                    ' is read directly and padded the same way.
                    youbi(2) = Module1.Right("0000000000000" & readRange(row - RIREKI_NO + shisetuBase + COL_, 1), ERRFLG_H_NO)
                    If Not IsNumeric(youbi(2)) Then
                        youbi(2) = Module1.Right("0000000000000" & hanVal.Cells(row, 2).value, ERRFLG_H_NO)
                    End If


                    ' A blank cell pads to all zeros. That string is turned back into an empty one
                    ' so the row can count as blank.
                    If youbi(2) = "0000000000000" Then
                        youbi(2) = ""
                    End If


                    ' Start time in column G: the array value is multiplied by the ticks in a day.
                    ' For example, 0.375 × 86,400 seconds = 32,400 seconds = 9 hours, giving
                    ' "09:00". If the product or the conversion throws, the cell's displayed Text
                    ' is used and checked later as a typed time.
                    If readRange(row - RIREKI_NO + shisetuBase + COL_, 6) <> "" Then
                        Try
                            vJissekiSDate = New TimeSpan(CLng(readRange(row - RIREKI_NO + shisetuBase + COL_, 6) * 24 * 60 * 60 * 10000000))
                            youbi(7) = vJissekiSDate.ToString("hh"":""mm")
                        Catch ex As Exception
                            youbi(7) = hanVal.Cells(row, 7).text
                        End Try
                    Else
                        youbi(7) = ""
                    End If

                    ' End time in column H, converted the same way as the start time.
                    If readRange(row - RIREKI_NO + shisetuBase + COL_, 7) <> "" Then
                        Try
                            vJissekiEDate = New TimeSpan(CLng(readRange(row - RIREKI_NO + shisetuBase + COL_, 7) * 24 * 60 * 60 * 10000000))
                            youbi(8) = vJissekiEDate.ToString("hh"":""mm")
                        Catch ex As Exception
                            youbi(8) = hanVal.Cells(row, 8).text
                        End Try
                    Else
                        youbi(8) = ""
                    End If

                    ' Under the 2号・3号 title slot 6 is cleared and the category passed on is "0".
                    If shisetuSbt <> "降園一覧入力シート（１号）" Then
                        If shisetuSbt = "降所一覧入力シート（2号・3号）" Then
                            youbi(6) = ""
                            meisaiSbtjid = 0        '妥当性チェックで画面「児童・高齢者一覧」設定した施設区分ときまる
                        End If
                    End If
                    updateFlg = True

                    ' A row with no number and no times is skipped without a message. Any other
                    ' combination goes through the checks.
                    If Trim(youbi(2)) = "" And Trim(youbi(7)) = "" And Trim(youbi(8)) = "" Then       '空行

                    Else

                        ' A row that has a time but no certificate number is an error for that
                        ' row.
                        If shisetuCheck = True Then
                            If Trim(youbi(2)) <> "" Then
                                shisetuCheck = True
                            Else
                                shisetuCheck = False
                                vLogWk = vLogWk & set_log(hanView, row, "認定証番号", "認定証番号が入力されていません。", shisetuBase)
                            End If
                        End If

                        If shisetuCheck = True Then
                            ' A child already in jidData reuses its cached category. Otherwise
                            ' Get_JIDOU_Info looks the child up by the form's month text, the
                            ' facility number and the certificate number.
                            Dim objjidRiyoukejid As DataRow() = jidData.Select("NINTEISHO_NO = '" & youbi(2) & "'")
                            If objjidRiyoukejid.Length > 0 Then
                                hoikuhitsuyoryo_kbn_bk = objjidRiyoukejid(0).Item("HOIKUHITSUYORYO_KBN").ToString.Trim
                            Else

                                Dim dsjidRiyouKeshi As New DataSet
                                ' A False result and an empty first table are both logged as a
                                ' wrong certificate number. When both occur, the row gets two
                                ' entries.
                                If Get_JIDOU_Info(txtTaishouYM.Text, kihon_shisetsu_no, youbi(2), dsjidRiyouKeshi) = False Then
                                    shisetuCheck = False
                                    vLogWk = vLogWk & set_log(hanView, row, "認定証番号", "認定証番号が間違っています。", shisetuBase)
                                End If
                                If dsjidRiyouKeshi.Tables(0).Rows.Count <= 0 Then
                                    shisetuCheck = False
                                    vLogWk = vLogWk & set_log(hanView, row, "認定証番号", "認定証番号が間違っています。", shisetuBase)
                                End If
                                ' Only a child that was found supplies nintei_kbn, converted to
                                ' Integer, and hoikuhitsuyoryo_kbn. The latter chooses the set of
                                ' default times below.
                                If shisetuCheck = True Then
                                    ninteiKbn = 0
                                    Dim drJidouX As DataRow = dsjidRiyouKeshi.Tables(0).Rows(0)
                                    ninteiKbn = drJidouX("nintei_kbn").ToString.Trim
                                    hoikuhitsuyoryo_kbn_bk = drJidouX("hoikuhitsuyoryo_kbn").ToString.Trim
                                End If
                            End If
                        End If

                        If shisetuCheck = True Then
                            ' CheckExist_JIDOU runs only for a number not yet in jidData, so a
                            ' child accepted on an earlier day is not checked again. A child
                            ' without a billing detail for the month, facility and txtHan value is
                            ' rejected.
                            Dim objjidDataChk As DataRow() = jidData.Select("NINTEISHO_NO = '" & youbi(2) & "'")
                            If objjidDataChk.Length <= 0 Then
                                If Not マスタ児童情報.CheckExist_JIDOU(kihon_SHIKYUTAISHO_YM, kihon_shisetsu_no, youbi(2), txtHan.Text) Then
                                    shisetuCheck = False
                                    vLogWk = vLogWk & set_log(hanView, row, "請求明細(児童)", "児童(" & youbi(2) & ")の請求明細が作成されていないため取り込めませんでした。", shisetuBase)
                                End If
                            End If
                        End If


                        '利用開始時間と終了時間両方空白の場合、次行を判定に
                        If Trim(youbi(7)) = "" And Trim(youbi(8)) = "" Then       '空行
                            ' A row with a number but no start and no end passes the number checks
                            ' and is then skipped. It adds nothing to jidData or jidRiyouData.
                            GoTo SEINEN_NENREI_CHECK
                        Else
                            '空時間チェック
                            If shisetuCheck = True Then
                                ' Pass 1 handles the start time in slot 7 and pass 2 the end time
                                ' in slot 8, and every check after the default fill applies to
                                ' both. A failed start check also stops the end checks, because
                                ' shisetuCheck stays False.
                                For jids As Integer = 1 To 2
                                    Dim vJissekiTime As String
                                    ' Only a blank time takes a default. At least one of the two
                                    ' times is filled at this point, so the default fills the
                                    ' other side.
                                    If jids = 1 Then
                                        vJissekiTime = youbi(7)
                                        If vJissekiTime.ToString = "" Then
                                            If shisetuSbt = "降園一覧入力シート（１号）" Then
                                                Select Case vDay
                                                    Case vbMonday
                                                        vJissekiTime = jisseki_youbi1_S
                                                    Case vbTuesday
                                                        vJissekiTime = jisseki_youbi2_S
                                                    Case vbWednesday
                                                        vJissekiTime = jisseki_youbi3_S
                                                    Case vbThursday
                                                        vJissekiTime = jisseki_youbi4_S
                                                    Case vbFriday
                                                        vJissekiTime = jisseki_youbi5_S
                                                    Case vbSaturday
                                                        vJissekiTime = jisseki_youbi6_S
                                                    Case vbSunday
                                                        vJissekiTime = jisseki_youbi7_S
                                                End Select
                                            ElseIf shisetuSbt = "降所一覧入力シート（2号・3号）" Then
                                                ' Under the 2号・3号 title, category "02" takes the
                                                ' standard-time start and any other category the
                                                ' short-time start, by weekday group.
                                                If hoikuhitsuyoryo_kbn_bk = "02" Then
                                                    Select Case vDay
                                                        Case vbMonday To vbFriday
                                                            vJissekiTime = stdtime_23_weekday_start_hon
                                                        Case vbSaturday
                                                            vJissekiTime = stdtime_23_sut_start_hon
                                                        Case vbSunday
                                                            vJissekiTime = stdtime_23_sun_start_hon
                                                    End Select
                                                Else
                                                    Select Case vDay
                                                        Case vbMonday To vbFriday
                                                            vJissekiTime = shorttime_23_weekday_start_hon
                                                        Case vbSaturday
                                                            vJissekiTime = shorttime_23_sut_start_hon
                                                        Case vbSunday
                                                            vJissekiTime = shorttime_23_sun_start_hon
                                                    End Select
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' End-time defaults follow the same selection as the
                                        ' start-time defaults.
                                        vJissekiTime = youbi(8)
                                        If vJissekiTime.ToString = "" Then
                                            If shisetuSbt = "降園一覧入力シート（１号）" Then
                                                Select Case vDay
                                                    Case vbMonday
                                                        vJissekiTime = jisseki_youbi1_E
                                                    Case vbTuesday
                                                        vJissekiTime = jisseki_youbi2_E
                                                    Case vbWednesday
                                                        vJissekiTime = jisseki_youbi3_E
                                                    Case vbThursday
                                                        vJissekiTime = jisseki_youbi4_E
                                                    Case vbFriday
                                                        vJissekiTime = jisseki_youbi5_E
                                                    Case vbSaturday
                                                        vJissekiTime = jisseki_youbi6_E
                                                    Case vbSunday
                                                        vJissekiTime = jisseki_youbi7_E
                                                End Select
                                            ElseIf shisetuSbt = "降所一覧入力シート（2号・3号）" Then
                                                If hoikuhitsuyoryo_kbn_bk = "02" Then
                                                    Select Case vDay
                                                        Case vbMonday To vbFriday
                                                            vJissekiTime = stdtime_23_weekday_end_hon
                                                        Case vbSaturday
                                                            vJissekiTime = stdtime_23_sut_end_hon
                                                        Case vbSunday
                                                            vJissekiTime = stdtime_23_sun_end_hon
                                                    End Select
                                                Else
                                                    Select Case vDay
                                                        Case vbMonday To vbFriday
                                                            vJissekiTime = shorttime_23_weekday_end_hon
                                                        Case vbSaturday
                                                            vJissekiTime = shorttime_23_sut_end_hon
                                                        Case vbSunday
                                                            vJissekiTime = shorttime_23_sun_end_hon
                                                    End Select
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' A time that is still empty here means the master had no pair
                                    ' for that weekday group and category.
                                    If shisetuCheck = True Then
                                        If vJissekiTime.ToString = "" Then
                                            shisetuCheck = False
                                            If jids = 1 Then
                                                vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間が入力されていません", shisetuBase)
                                            Else
                                                vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間が入力されていません", shisetuBase)
                                            End If
                                        End If
                                    End If

                                    If shisetuCheck = True Then

                                        ' Counts colons as the length lost when they are removed.
                                        ' The count decides how the text is normalised.
                                        Dim jissekiColon As Integer = vJissekiTime.Length - vJissekiTime.Replace(":", "").Length
                                        '②　 コロン存在チェック
                                        Select Case jissekiColon
                                            Case 0
                                                Select Case vJissekiTime.Length
                                                    ' Without a colon, 3 or 4 digits are read as HHMM:
                                                    ' "930" pads to "0930" and becomes "09:30". Any
                                                    ' other length is an error.
                                                    Case 3, 4
                                                        vJissekiTime = vJissekiTime.PadLeft(4, "0")
                                                        vJissekiTime = vJissekiTime.Substring(0, 2) & ":" & vJissekiTime.Substring(2, 2)
                                                    Case Else
                                                        shisetuCheck = False
                                                        If jids = 1 Then
                                                            vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間の入力が間違っています", shisetuBase)
                                                        Else
                                                            vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間の入力が間違っています", shisetuBase)

                                                        End If
                                                End Select
                                            Case 1
                                                ' With one colon, both sides are padded to two
                                                ' digits, so "9:5" becomes "09:05". A side longer
                                                ' than two digits, as in "12:345", leaves a length
                                                ' other than 5 and fails.
                                                vJissekiTime = vJissekiTime.Substring(0, vJissekiTime.IndexOf(":")).PadLeft(2, "0") & ":" & vJissekiTime.Substring(vJissekiTime.IndexOf(":") + 1).PadLeft(2, "0")
                                                Select Case vJissekiTime.Length
                                                    Case 5
                                                    Case Else
                                                        shisetuCheck = False
                                                        If jids = 1 Then
                                                            vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間の入力が間違っています", shisetuBase)
                                                        Else
                                                            vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間の入力が間違っています", shisetuBase)
                                                        End If
                                                End Select
                                            ' Text with two or more colons, such as "9:00:00", is
                                            ' rejected.
                                            Case Is > 1
                                                shisetuCheck = False
                                                If jids = 1 Then
                                                    vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間の入力が間違っています", shisetuBase)
                                                Else
                                                    vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間の入力が間違っています", shisetuBase)
                                                End If
                                        End Select
                                    End If
                                    If shisetuCheck = True Then
                                        Dim vHour As Integer
                                        ' The hours must parse as an integer of at least 1, so
                                        ' "00:30" is rejected. The next check caps hours at 24,
                                        ' and "24:30" passes both hour checks.
                                        If Not Integer.TryParse(vJissekiTime.Substring(0, 2), vHour) OrElse vHour < 1 Then
                                            shisetuCheck = False
                                            If jids = 1 Then
                                                vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間の入力が間違っています", shisetuBase)
                                            Else
                                                vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間の入力が間違っています", shisetuBase)

                                            End If
                                        End If
                                    End If
                                    If shisetuCheck = True Then
                                        If CInt(vJissekiTime.Substring(0, 2)) > 24 Then
                                            shisetuCheck = False
                                            If jids = 1 Then
                                                vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間の入力が間違っています", shisetuBase)
                                            Else
                                                vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間の入力が間違っています", shisetuBase)
                                            End If
                                        End If
                                    End If
                                    If shisetuCheck = True Then
                                        Dim vMinute As Integer
                                        ' Minutes come from characters 3 and 4 and must be below
                                        ' 60, so "09:60" fails.
                                        If Not Integer.TryParse(vJissekiTime.Substring(3, 2), vMinute) OrElse vMinute >= 60 Then
                                            shisetuCheck = False
                                            If jids = 1 Then
                                                vLogWk = vLogWk & set_log(hanView, row, "利用開始時間", "時間の入力が間違っています", shisetuBase)
                                            Else
                                                vLogWk = vLogWk & set_log(hanView, row, "利用終了時間", "時間の入力が間違っています", shisetuBase)
                                            End If
                                        End If
                                    End If
                                    ' The normalised text, including a filled-in default, is
                                    ' written back. The range checks and the stored record then
                                    ' use the HH:MM form.
                                    If shisetuCheck = True Then
                                        If jids = 1 Then
                                            youbi(7) = vJissekiTime
                                        Else
                                            youbi(8) = vJissekiTime
                                        End If
                                    End If
                                Next jids
                            End If
                            '利用開始時間と利用終了時間時間範囲チェック
                            Dim jissekiKaishoStart As String = ""
                            Dim jissekiKaishoEnd As String = ""

                            If shisetuCheck = True Then
                                ' Both times are compared as integers once the colon is removed.
                                ' For example, "09:30" against "09:00" gives 930 >= 900 and fails.
                                ' Equal times are rejected too.
                                jissekiKaishoStart = youbi(7).ToString.Replace(":", "")
                                jissekiKaishoEnd = youbi(8).ToString.Replace(":", "")
                                If jissekiKaishoStart <> "" And jissekiKaishoEnd <> "" Then
                                    If CInt(jissekiKaishoStart) >= CInt(jissekiKaishoEnd) Then
                                        shisetuCheck = False
                                        vLogWk = vLogWk & set_log(hanView, row, "利用時間大小チェック", "利用開始時間＞利用終了時間です", shisetuBase)
                                    End If
                                End If
                            End If
                            Dim week_ed_kaisyo_start As String = Nothing          '曜日区分の課所開始時刻（開始時間）
                            Dim week_ed_kaisyo_end As String = Nothing            '曜日区分の課所開始時刻（終了時間）
                            ' Opening hours for this day's weekday group, taken from the 2号・3号
                            ' master values loaded earlier.
                            Select Case vDay
                                Case vbMonday To vbFriday     '施設マスタデータから、値設定（利用開始／終了時間）
                                    week_ed_kaisyo_start = kaishotime_23_weekday_start_hon
                                    week_ed_kaisyo_end = kaishotime_23_weekday_end_hon
                                Case vbSaturday     '施設マスタデータから、値設定（利用開始／終了時間）
                                    week_ed_kaisyo_start = kaishotime_23_sut_start_hon
                                    week_ed_kaisyo_end = kaishotime_23_sut_end_hon
                                Case vbSunday     '施設マスタデータから、値設定（利用開始／終了時間）
                                    week_ed_kaisyo_start = kaishotime_23_sun_start_hon
                                    week_ed_kaisyo_end = kaishotime_23_sun_end_hon
                            End Select
                            ' Colons are stripped so the bounds compare as integers, like the row
                            ' times.
                            week_ed_kaisyo_start = week_ed_kaisyo_start.Replace(":", "")
                            week_ed_kaisyo_end = week_ed_kaisyo_end.Replace(":", "")
                            If shisetuCheck = True Then
                                For jids As Integer = 7 To 8                ' Value = 7 (利用開始時間、value = 8 (利用終了時間
                                    jissekiKaishoStart = youbi(jids).Replace(":", "")
                                    If jissekiKaishoStart <> "" Then
                                        ' Each time must lie inside the opening hours, bounds
                                        ' included. With 0700-1900, a start of 0645 fails; with
                                        ' the "0000"/"0000" pair, any time from 00:01 upward
                                        ' fails.
                                        If CInt(jissekiKaishoStart) < CInt(week_ed_kaisyo_start) OrElse CInt(jissekiKaishoStart) > CInt(week_ed_kaisyo_end) Then
                                            shisetuCheck = False
                                            Dim vStr As String = ""
                                            If jids = 7 Then
                                                vStr = "開始"
                                            Else
                                                vStr = "終了"
                                            End If
                                            vLogWk = vLogWk & set_log(hanView, row, "入力可能範囲チェック", "利用" & vStr & "時間が登録可能範囲外です", shisetuBase)
                                            ' Only the first out-of-range time in the row is
                                            ' logged.
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If

                            If shisetuCheck = True And updateFlg = True Then

                                ' The child row is added once per certificate number, so its
                                ' category and facility values come from the first accepted day.
                                If jidData.Select("NINTEISHO_NO = '" & youbi(2) & "'").Length <= 0 Then
                                    jidData.Rows.Add(New Object() {kihon_shisetsu_no, "1", "", kihon_SHIKYUTAISHO_YM, txtHan.Text, youbi(2), meisaiSbtjid, hoikuhitsuyoryo_kbn_bk})
                                End If
                                ' The key is the certificate number plus the day in two digits,
                                ' matching the lookups in the record loop.
                                Dim strKey As String = youbi(2) & Format(hanView, "00")


                                ' The four Adds must stay in this order, because the record loop
                                ' reads the start time at index 2 and the end time at index 3. A
                                ' second accepted row with the same number on the same sheet
                                ' appends four more values, and the record loop still reads the
                                ' first pair.
                                jidRiyouData.Add(strKey, vDay)
                                If dsKaseiko.Tables(0).Rows.Count > 0 Then
                                    Dim drKaseiko As DataRow = dsKaseiko.Tables(0).Rows(0)
                                    ' An empty calendar stopped the import earlier, so a calendar
                                    ' row exists here and this value is always added, which keeps
                                    ' the indexes aligned.
                                    jidRiyouData.Add(strKey, drKaseiko("DAY" & Format(hanView, "00")).ToString.Trim)
                                End If
                                jidRiyouData.Add(strKey, youbi(7))
                                jidRiyouData.Add(strKey, youbi(8))        '値設定
                            End If
                        End If

SEINEN_NENREI_CHECK:
                    End If
                Next row
NEXT_SEET:
                hanView = hanView + 1
                If hanView > 31 Then Exit Do
            Loop

            ' Data_Koushin_Start and Data_Koushin_End bracket the Update_riyoujikan_syoki calls
            ' and every Data_Koushin write below.
            Data_Koushin_Start()

            '利用された児童をデータテーブルでセット

            getJidouRiyouJiseki(kihon_shisetsu_no, kihon_SHIKYUTAISHO_YM, txtHan.Text, jidouTargetData)
            ' Children returned for the facility, month and txtHan value whose number is not in
            ' jidData had no accepted row in the workbook. Each of them is passed to
            ' Update_riyoujikan_syoki together with its second column.
            If jidouTargetData.Rows.Count > 0 Then
                Dim rowCnt As Integer = jidouTargetData.Rows.Count - 1
                For rit As Integer = 0 To rowCnt
                    Dim objjidRiyoukejid As DataRow() = jidData.Select("NINTEISHO_NO = '" & jidouTargetData.Rows(rit).Item(0).ToString & "'")
                    If objjidRiyoukejid.Length <= 0 Then
                        Update_riyoujikan_syoki(jidouTargetData.Rows(rit).Item(0).ToString,
                                                kihon_SHIKYUTAISHO_YM,
                                                meisaiSbtjid,
                                                kaifuType,
                                                vCreateTime,
                                                vUpdateTime,
                                                vCreateUserId,
                                                vCreateUserName,
                                                vUpdateUserID,
                                                vUpdateUserName,
                                                vVersion,
                                                vSVersion,
                                                vYobi01,
                                                vYobi02,
                                                vYobi03,
                                                vYobi04,
                                                vYobi05,
                                                vYobi06,
                                                vYobi07,
                                                vYobi08,
                                                vYobi09,
                                                vYobi10,
                                                vLogWk,
                                                jidouTargetData.Rows(rit).Item(1).ToString)
                    End If
                Next
            End If


            ' A single record object is reused for every child. It is cleared at the start of each
            ' pass so values from the previous child do not carry over.
            Dim udpjisseki As New eoT_SEIKYUM_J_RIYOJ
            ' With no accepted rows and no target children, the import stops. If there are target
            ' children, only an information line is logged and the loop below writes nothing.
            If jidData.Rows.Count = 0 Then
                If jidouTargetData.Rows.Count = 0 Then
                    vErrLog = vLogWk & "取込対象データがありませんでした。" & vbCrLf
                    GoTo EXIT_SHORI
                Else
                    vLogWk = vLogWk & "情報：取込対象データがありませんでした。" & vbCrLf
                End If
            End If

            ' Writes one record per child in jidData, filling 31 day slots from jidRiyouData and
            ' the calendar row.
            For row As Integer = 0 To jidData.Rows.Count - 1
                With udpjisseki
                    .Clear()
                    ' The same first calendar row supplies the open code, DAY01 to DAY31, for
                    ' every child.
                    Dim drKaseiko As DataRow = dsKaseiko.Tables(0).Rows(0)
                    .SHISETSU_NO = jidData.Rows(row).Item(0).ToString.Trim             '施設No
                    .RIREKI_NO = jidData.Rows(row).Item(1).ToString.Trim               '利用者履歴No
                    .SEIKYU_DATE = jidData.Rows(row).Item(2).ToString.Trim             '請求日
                    .SHIKYUTAISYO_DATE = jidData.Rows(row).Item(3).ToString.Trim       '支給対象年月
                    .HAN_NO = jidData.Rows(row).Item(4).ToString.Trim                  '反№
                    .NINTEISHO_NO = jidData.Rows(row).Item(5).ToString.Trim            '認定証No
                    .JIDOU_NO = 0                                        '児童No
                    .DEL_FLG = 0                                            '削除Flg
                    .AZUKARI_SBT = jidData.Rows(row).Item(6).ToString.Trim
                    ' GetValues returns Nothing when the child had no accepted row for that day.
                    ' ReDim alItem(3) then gives four empty entries, so the day's start and end
                    ' are stored as Nothing.
                    Dim alItem As String() = jidRiyouData.GetValues(.NINTEISHO_NO & "01")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    ' Each day's weekday comes from GetYoubi for the target month and day, the
                    ' same function that produced vDay in the sheet loop.
                    .JISSEKI_YOUBI_1 = GetYoubi(kihon_SHIKYUTAISHO_YM, 1)                        '日付1曜日区分
                    .JISSEKI_KAISHOKBN_1 = drKaseiko("DAY01").ToString.Trim             '日付1開所区分
                    .JISSEKI_RIYOU_ST_TIME_1 = alItem(2)                           '日付1利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_1 = alItem(3)                           '日付1利用終了時間
                    ' The morning, evening, place-count and care fields are set to 0 for every
                    ' day.
                    .JISSEKI_ASA_1 = 0                                                  '日付1朝
                    .JISSEKI_YUU_1 = 0                                                  '日付1夕
                    .JISSEKI_HOKA_1 = 0                                                 '日付1保護箇所数
                    .JISSEKI_AZUKARI_1 = 0                                              '日付1預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "02")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_2 = GetYoubi(kihon_SHIKYUTAISHO_YM, 2)                        '日付2曜日区分
                    .JISSEKI_KAISHOKBN_2 = drKaseiko("DAY02").ToString.Trim             '日付2開所区分
                    .JISSEKI_RIYOU_ST_TIME_2 = alItem(2)                           '日付2利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_2 = alItem(3)                           '日付2利用終了時間
                    .JISSEKI_ASA_2 = 0                                                  '日付2朝
                    .JISSEKI_YUU_2 = 0                                                  '日付2夕
                    .JISSEKI_HOKA_2 = 0                                                 '日付2保護箇所数
                    .JISSEKI_AZUKARI_2 = 0                                              '日付2預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "03")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_3 = GetYoubi(kihon_SHIKYUTAISHO_YM, 3)                        '日付3曜日区分
                    .JISSEKI_KAISHOKBN_3 = drKaseiko("DAY03").ToString.Trim             '日付3開所区分
                    .JISSEKI_RIYOU_ST_TIME_3 = alItem(2)                           '日付3利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_3 = alItem(3)                           '日付3利用終了時間
                    .JISSEKI_ASA_3 = 0                                                  '日付3朝
                    .JISSEKI_YUU_3 = 0                                                  '日付3夕
                    .JISSEKI_HOKA_3 = 0                                                 '日付3保護箇所数
                    .JISSEKI_AZUKARI_3 = 0                                              '日付3預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "04")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_4 = GetYoubi(kihon_SHIKYUTAISHO_YM, 4)                        '日付4曜日区分
                    .JISSEKI_KAISHOKBN_4 = drKaseiko("DAY04").ToString.Trim             '日付4開所区分
                    .JISSEKI_RIYOU_ST_TIME_4 = alItem(2)                           '日付4利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_4 = alItem(3)                           '日付4利用終了時間
                    .JISSEKI_ASA_4 = 0                                                  '日付4朝
                    .JISSEKI_YUU_4 = 0                                                  '日付4夕
                    .JISSEKI_HOKA_4 = 0                                                 '日付4保護箇所数
                    .JISSEKI_AZUKARI_4 = 0                                              '日付4預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "05")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_5 = GetYoubi(kihon_SHIKYUTAISHO_YM, 5)                        '日付5曜日区分
                    .JISSEKI_KAISHOKBN_5 = drKaseiko("DAY05").ToString.Trim             '日付5開所区分
                    .JISSEKI_RIYOU_ST_TIME_5 = alItem(2)                           '日付5利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_5 = alItem(3)                           '日付5利用終了時間
                    .JISSEKI_ASA_5 = 0                                                  '日付5朝
                    .JISSEKI_YUU_5 = 0                                                  '日付5夕
                    .JISSEKI_HOKA_5 = 0                                                 '日付5保護箇所数
                    .JISSEKI_AZUKARI_5 = 0                                              '日付5預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "06")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_6 = GetYoubi(kihon_SHIKYUTAISHO_YM, 6)                        '日付6曜日区分
                    .JISSEKI_KAISHOKBN_6 = drKaseiko("DAY06").ToString.Trim             '日付6開所区分
                    .JISSEKI_RIYOU_ST_TIME_6 = alItem(2)                           '日付6利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_6 = alItem(3)                           '日付6利用終了時間
                    .JISSEKI_ASA_6 = 0                                                  '日付6朝
                    .JISSEKI_YUU_6 = 0                                                  '日付6夕
                    .JISSEKI_HOKA_6 = 0                                                 '日付6保護箇所数
                    .JISSEKI_AZUKARI_6 = 0                                              '日付6預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "07")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_7 = GetYoubi(kihon_SHIKYUTAISHO_YM, 7)                        '日付7曜日区分
                    .JISSEKI_KAISHOKBN_7 = drKaseiko("DAY07").ToString.Trim             '日付7開所区分
                    .JISSEKI_RIYOU_ST_TIME_7 = alItem(2)                           '日付7利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_7 = alItem(3)                           '日付7利用終了時間
                    .JISSEKI_ASA_7 = 0                                                  '日付7朝
                    .JISSEKI_YUU_7 = 0                                                  '日付7夕
                    .JISSEKI_HOKA_7 = 0                                                 '日付7保護箇所数
                    .JISSEKI_AZUKARI_7 = 0                                              '日付7預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "08")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_8 = GetYoubi(kihon_SHIKYUTAISHO_YM, 8)                        '日付8曜日区分
                    .JISSEKI_KAISHOKBN_8 = drKaseiko("DAY08").ToString.Trim             '日付8開所区分
                    .JISSEKI_RIYOU_ST_TIME_8 = alItem(2)                           '日付8利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_8 = alItem(3)                           '日付8利用終了時間
                    .JISSEKI_ASA_8 = 0                                                  '日付8朝
                    .JISSEKI_YUU_8 = 0                                                  '日付8夕
                    .JISSEKI_HOKA_8 = 0                                                 '日付8保護箇所数
                    .JISSEKI_AZUKARI_8 = 0                                              '日付8預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "09")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_9 = GetYoubi(kihon_SHIKYUTAISHO_YM, 9)                        '日付9曜日区分
                    .JISSEKI_KAISHOKBN_9 = drKaseiko("DAY09").ToString.Trim             '日付9開所区分
                    .JISSEKI_RIYOU_ST_TIME_9 = alItem(2)                           '日付9利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_9 = alItem(3)                           '日付9利用終了時間
                    .JISSEKI_ASA_9 = 0                                                  '日付9朝
                    .JISSEKI_YUU_9 = 0                                                  '日付9夕
                    .JISSEKI_HOKA_9 = 0                                                 '日付9保護箇所数
                    .JISSEKI_AZUKARI_9 = 0                                              '日付9預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "10")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_10 = GetYoubi(kihon_SHIKYUTAISHO_YM, SHIGAI_FLG)                        '日付10曜日区分
                    .JISSEKI_KAISHOKBN_10 = drKaseiko("DAY10").ToString.Trim            '日付10開所区分
                    .JISSEKI_RIYOU_ST_TIME_10 = alItem(2)                         '日付10利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_10 = alItem(3)                         '日付10利用終了時間
                    .JISSEKI_ASA_10 = 0                                                '日付10朝
                    .JISSEKI_YUU_10 = 0                                                '日付10夕
                    .JISSEKI_HOKA_10 = 0                                               '日付10保護箇所数
                    .JISSEKI_AZUKARI_10 = 0                                            '日付10預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "11")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_11 = GetYoubi(kihon_SHIKYUTAISHO_YM, SEINEN_DATE)                        '日付11曜日区分
                    .JISSEKI_KAISHOKBN_11 = drKaseiko("DAY11").ToString.Trim            '日付11開所区分
                    .JISSEKI_RIYOU_ST_TIME_11 = alItem(2)                         '日付11利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_11 = alItem(3)                         '日付11利用終了時間
                    .JISSEKI_ASA_11 = 0                                                '日付11朝
                    .JISSEKI_YUU_11 = 0                                                '日付11夕
                    .JISSEKI_HOKA_11 = 0                                               '日付11保護箇所数
                    .JISSEKI_AZUKARI_11 = 0                                            '日付11預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "12")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_12 = GetYoubi(kihon_SHIKYUTAISHO_YM, NINTEI_KBN)                        '日付12曜日区分
                    .JISSEKI_KAISHOKBN_12 = drKaseiko("DAY12").ToString.Trim            '日付12開所区分
                    .JISSEKI_RIYOU_ST_TIME_12 = alItem(2)                         '日付12利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_12 = alItem(3)                         '日付12利用終了時間
                    .JISSEKI_ASA_12 = 0                                                '日付12朝
                    .JISSEKI_YUU_12 = 0                                                '日付12夕
                    .JISSEKI_HOKA_12 = 0                                               '日付12保護箇所数
                    .JISSEKI_AZUKARI_12 = 0                                            '日付12預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "13")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_13 = GetYoubi(kihon_SHIKYUTAISHO_YM, ERRFLG_H_NO)                        '日付13曜日区分
                    .JISSEKI_KAISHOKBN_13 = drKaseiko("DAY13").ToString.Trim            '日付13開所区分
                    .JISSEKI_RIYOU_ST_TIME_13 = alItem(2)                         '日付13利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_13 = alItem(3)                         '日付13利用終了時間
                    .JISSEKI_ASA_13 = 0                                                '日付13朝
                    .JISSEKI_YUU_13 = 0                                                '日付13夕
                    .JISSEKI_HOKA_13 = 0                                               '日付13保護箇所数
                    .JISSEKI_AZUKARI_13 = 0                                            '日付13預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "14")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_14 = GetYoubi(kihon_SHIKYUTAISHO_YM, ERRFLG_NO)                        '日付14曜日区分
                    .JISSEKI_KAISHOKBN_14 = drKaseiko("DAY14").ToString.Trim            '日付14開所区分
                    .JISSEKI_RIYOU_ST_TIME_14 = alItem(2)                         '日付14利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_14 = alItem(3)                         '日付14利用終了時間
                    .JISSEKI_ASA_14 = 0                                                '日付14朝
                    .JISSEKI_YUU_14 = 0                                                '日付14夕
                    .JISSEKI_HOKA_14 = 0                                               '日付14保護箇所数
                    .JISSEKI_AZUKARI_14 = 0                                            '日付14預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "15")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_15 = GetYoubi(kihon_SHIKYUTAISHO_YM, KAGOFLG_H_NO)                        '日付15曜日区分
                    .JISSEKI_KAISHOKBN_15 = drKaseiko("DAY15").ToString.Trim            '日付15開所区分
                    .JISSEKI_RIYOU_ST_TIME_15 = alItem(2)                         '日付15利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_15 = alItem(3)                         '日付15利用終了時間
                    .JISSEKI_ASA_15 = 0                                                '日付15朝
                    .JISSEKI_YUU_15 = 0                                                '日付15夕
                    .JISSEKI_HOKA_15 = 0                                               '日付15保護箇所数
                    .JISSEKI_AZUKARI_15 = 0                                            '日付15預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "16")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_16 = GetYoubi(kihon_SHIKYUTAISHO_YM, 16)                        '日付16曜日区分
                    .JISSEKI_KAISHOKBN_16 = drKaseiko("DAY16").ToString.Trim            '日付16開所区分
                    .JISSEKI_RIYOU_ST_TIME_16 = alItem(2)                         '日付16利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_16 = alItem(3)                         '日付16利用終了時間
                    .JISSEKI_ASA_16 = 0                                                '日付16朝
                    .JISSEKI_YUU_16 = 0                                                '日付16夕
                    .JISSEKI_HOKA_16 = 0                                               '日付16保護箇所数
                    .JISSEKI_AZUKARI_16 = 0                                            '日付16預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "17")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_17 = GetYoubi(kihon_SHIKYUTAISHO_YM, RIREKI_NO)                        '日付17曜日区分
                    .JISSEKI_KAISHOKBN_17 = drKaseiko("DAY17").ToString.Trim            '日付17開所区分
                    .JISSEKI_RIYOU_ST_TIME_17 = alItem(2)                         '日付17利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_17 = alItem(3)                         '日付17利用終了時間
                    .JISSEKI_ASA_17 = 0                                                '日付17朝
                    .JISSEKI_YUU_17 = 0                                                '日付17夕
                    .JISSEKI_HOKA_17 = 0                                               '日付17保護箇所数
                    .JISSEKI_AZUKARI_17 = 0                                            '日付17預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "18")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_18 = GetYoubi(kihon_SHIKYUTAISHO_YM, SHIME_NO)                        '日付18曜日区分
                    .JISSEKI_KAISHOKBN_18 = drKaseiko("DAY18").ToString.Trim            '日付18開所区分
                    .JISSEKI_RIYOU_ST_TIME_18 = alItem(2)                         '日付18利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_18 = alItem(3)                         '日付18利用終了時間
                    .JISSEKI_ASA_18 = 0                                                '日付18朝
                    .JISSEKI_YUU_18 = 0                                                '日付18夕
                    .JISSEKI_HOKA_18 = 0                                               '日付18保護箇所数
                    .JISSEKI_AZUKARI_18 = 0                                            '日付18預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "19")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_19 = GetYoubi(kihon_SHIKYUTAISHO_YM, MAX_HAN_NO_NO)                        '日付19曜日区分
                    .JISSEKI_KAISHOKBN_19 = drKaseiko("DAY19").ToString.Trim            '日付19開所区分
                    .JISSEKI_RIYOU_ST_TIME_19 = alItem(2)                         '日付19利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_19 = alItem(3)                         '日付19利用終了時間
                    .JISSEKI_ASA_19 = 0                                                '日付19朝
                    .JISSEKI_YUU_19 = 0                                                '日付19夕
                    .JISSEKI_HOKA_19 = 0                                               '日付19保護箇所数
                    .JISSEKI_AZUKARI_19 = 0                                            '日付19預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "20")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_20 = GetYoubi(kihon_SHIKYUTAISHO_YM, SEIKYUSBTCD_NO)                        '日付20曜日区分
                    .JISSEKI_KAISHOKBN_20 = drKaseiko("DAY20").ToString.Trim            '日付20開所区分
                    .JISSEKI_RIYOU_ST_TIME_20 = alItem(2)                         '日付20利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_20 = alItem(3)                         '日付20利用終了時間
                    .JISSEKI_ASA_20 = 0                                                '日付20朝
                    .JISSEKI_YUU_20 = 0                                                '日付20夕
                    .JISSEKI_HOKA_20 = 0                                               '日付20保護箇所数
                    .JISSEKI_AZUKARI_20 = 0                                            '日付20預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "21")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_21 = GetYoubi(kihon_SHIKYUTAISHO_YM, KAKUTEIFLG_NO)                        '日付21曜日区分
                    .JISSEKI_KAISHOKBN_21 = drKaseiko("DAY21").ToString.Trim            '日付21開所区分
                    .JISSEKI_RIYOU_ST_TIME_21 = alItem(2)                         '日付21利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_21 = alItem(3)                         '日付21利用終了時間
                    .JISSEKI_ASA_21 = 0                                                '日付21朝
                    .JISSEKI_YUU_21 = 0                                                '日付21夕
                    .JISSEKI_HOKA_21 = 0                                               '日付21保護箇所数
                    .JISSEKI_AZUKARI_21 = 0                                            '日付21預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "22")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_22 = GetYoubi(kihon_SHIKYUTAISHO_YM, 22)                        '日付22曜日区分
                    .JISSEKI_KAISHOKBN_22 = drKaseiko("DAY22").ToString.Trim            '日付22開所区分
                    .JISSEKI_RIYOU_ST_TIME_22 = alItem(2)                         '日付22利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_22 = alItem(3)                         '日付22利用終了時間
                    .JISSEKI_ASA_22 = 0                                                '日付22朝
                    .JISSEKI_YUU_22 = 0                                                '日付22夕
                    .JISSEKI_HOKA_22 = 0                                               '日付22保護箇所数
                    .JISSEKI_AZUKARI_22 = 0                                            '日付22預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "23")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_23 = GetYoubi(kihon_SHIKYUTAISHO_YM, 23)                        '日付23曜日区分
                    .JISSEKI_KAISHOKBN_23 = drKaseiko("DAY23").ToString.Trim            '日付23開所区分
                    .JISSEKI_RIYOU_ST_TIME_23 = alItem(2)                         '日付23利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_23 = alItem(3)                         '日付23利用終了時間
                    .JISSEKI_ASA_23 = 0                                                '日付23朝
                    .JISSEKI_YUU_23 = 0                                                '日付23夕
                    .JISSEKI_HOKA_23 = 0                                               '日付23保護箇所数
                    .JISSEKI_AZUKARI_23 = 0                                            '日付23預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "24")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_24 = GetYoubi(kihon_SHIKYUTAISHO_YM, 24)                        '日付24曜日区分
                    .JISSEKI_KAISHOKBN_24 = drKaseiko("DAY24").ToString.Trim            '日付24開所区分
                    .JISSEKI_RIYOU_ST_TIME_24 = alItem(2)                         '日付24利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_24 = alItem(3)                         '日付24利用終了時間
                    .JISSEKI_ASA_24 = 0                                                '日付24朝
                    .JISSEKI_YUU_24 = 0                                                '日付24夕
                    .JISSEKI_HOKA_24 = 0                                               '日付24保護箇所数
                    .JISSEKI_AZUKARI_24 = 0                                            '日付24預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "25")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_25 = GetYoubi(kihon_SHIKYUTAISHO_YM, 25)                        '日付25曜日区分
                    .JISSEKI_KAISHOKBN_25 = drKaseiko("DAY25").ToString.Trim            '日付25開所区分
                    .JISSEKI_RIYOU_ST_TIME_25 = alItem(2)                         '日付25利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_25 = alItem(3)                         '日付25利用終了時間
                    .JISSEKI_ASA_25 = 0                                                '日付25朝
                    .JISSEKI_YUU_25 = 0                                                '日付25夕
                    .JISSEKI_HOKA_25 = 0                                               '日付25保護箇所数
                    .JISSEKI_AZUKARI_25 = 0                                            '日付25預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "26")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_26 = GetYoubi(kihon_SHIKYUTAISHO_YM, 26)                        '日付26曜日区分
                    .JISSEKI_KAISHOKBN_26 = drKaseiko("DAY26").ToString.Trim            '日付26開所区分
                    .JISSEKI_RIYOU_ST_TIME_26 = alItem(2)                         '日付26利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_26 = alItem(3)                         '日付26利用終了時間
                    .JISSEKI_ASA_26 = 0                                                '日付26朝
                    .JISSEKI_YUU_26 = 0                                                '日付26夕
                    .JISSEKI_HOKA_26 = 0                                               '日付26保護箇所数
                    .JISSEKI_AZUKARI_26 = 0                                            '日付26預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "27")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_27 = GetYoubi(kihon_SHIKYUTAISHO_YM, 27)                        '日付27曜日区分
                    .JISSEKI_KAISHOKBN_27 = drKaseiko("DAY27").ToString.Trim            '日付27開所区分
                    .JISSEKI_RIYOU_ST_TIME_27 = alItem(2)                         '日付27利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_27 = alItem(3)                         '日付27利用終了時間
                    .JISSEKI_ASA_27 = 0                                                '日付27朝
                    .JISSEKI_YUU_27 = 0                                                '日付27夕
                    .JISSEKI_HOKA_27 = 0                                               '日付27保護箇所数
                    .JISSEKI_AZUKARI_27 = 0                                            '日付27預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "28")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_28 = GetYoubi(kihon_SHIKYUTAISHO_YM, 28)                        '日付28曜日区分
                    .JISSEKI_KAISHOKBN_28 = drKaseiko("DAY28").ToString.Trim            '日付28開所区分
                    .JISSEKI_RIYOU_ST_TIME_28 = alItem(2)                         '日付28利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_28 = alItem(3)                         '日付28利用終了時間
                    .JISSEKI_ASA_28 = 0                                                '日付28朝
                    .JISSEKI_YUU_28 = 0                                                '日付28夕
                    .JISSEKI_HOKA_28 = 0                                               '日付28保護箇所数
                    .JISSEKI_AZUKARI_28 = 0                                            '日付28預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "29")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_29 = GetYoubi(kihon_SHIKYUTAISHO_YM, 29)                        '日付29曜日区分
                    .JISSEKI_KAISHOKBN_29 = drKaseiko("DAY29").ToString.Trim            '日付29開所区分
                    .JISSEKI_RIYOU_ST_TIME_29 = alItem(2)                         '日付29利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_29 = alItem(3)                         '日付29利用終了時間
                    .JISSEKI_ASA_29 = 0                                                '日付29朝
                    .JISSEKI_YUU_29 = 0                                                '日付29夕
                    .JISSEKI_HOKA_29 = 0                                               '日付29保護箇所数
                    .JISSEKI_AZUKARI_29 = 0                                            '日付29預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "30")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_30 = GetYoubi(kihon_SHIKYUTAISHO_YM, 30)                        '日付30曜日区分
                    .JISSEKI_KAISHOKBN_30 = drKaseiko("DAY30").ToString.Trim            '日付30開所区分
                    .JISSEKI_RIYOU_ST_TIME_30 = alItem(2)                         '日付30利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_30 = alItem(3)                         '日付30利用終了時間
                    .JISSEKI_ASA_30 = 0                                                '日付30朝
                    .JISSEKI_YUU_30 = 0                                                '日付30夕
                    .JISSEKI_HOKA_30 = 0                                               '日付30保護箇所数
                    .JISSEKI_AZUKARI_30 = 0                                            '日付30預かり

                    alItem = jidRiyouData.GetValues(.NINTEISHO_NO & "31")
                    If alItem Is Nothing Then
                        ReDim alItem(3)
                    End If
                    .JISSEKI_YOUBI_31 = GetYoubi(kihon_SHIKYUTAISHO_YM, 31)                        '日付31曜日区分
                    .JISSEKI_KAISHOKBN_31 = drKaseiko("DAY31").ToString.Trim            '日付31開所区分
                    .JISSEKI_RIYOU_ST_TIME_31 = alItem(2)                         '日付31利用開始時間
                    .JISSEKI_RIYOU_ED_TIME_31 = alItem(3)                         '日付31利用終了時間
                    .JISSEKI_ASA_31 = 0                                                '日付31朝
                    .JISSEKI_YUU_31 = 0                                                '日付31夕
                    .JISSEKI_HOKA_31 = 0                                               '日付31保護箇所数
                    .JISSEKI_AZUKARI_31 = 0                                            '日付31預かり


                    ' These flags and totals are reset to empty or 0 on every record written.
                    .DISABLED_FLG = ""                ' 障害者加算有
                    .STD_FLG = ""                'ひと月の状態
                    .SUT_ASA_FLG = ""                '朝
                    .MAX_ASA_ENCHO = 0               '最大朝加算対象時間
                    .SUT_YU_FLG = ""                 '夜
                    .MAX_YU_ENCHO = 0                '最大夕加算対象時間
                    .KYUJITSU_SHOUGAIJI_FLG = ""     '休日障害児加算対象時間
                    .OVER_8H_KAISU = 0               '8H以上の回数
                    ' Audit and spare values come from the same locals that were passed to
                    ' Update_riyoujikan_syoki.
                    .CREATE_TIME = vCreateTime '登録日時
                    .UPDATE_TIME = vUpdateTime '更新日時
                    .CREATE_USER_ID = vCreateUserId         '登録者ID
                    .CREATE_USER_NAME = vCreateUserName       '登録者名
                    .UPDATE_USER_ID = vUpdateUserID         '更新者ID
                    .UPDATE_USER_NAME = vUpdateUserName      '更新者名
                    .VERSION = vVersion               'バージョン
                    .S_VERSION = vSVersion             'システムバージョン
                    .YOBI_01 = vYobi01                '予備01
                    .YOBI_02 = vYobi02                '予備02
                    .YOBI_03 = vYobi03                '予備03
                    .YOBI_04 = vYobi04                '予備04
                    .YOBI_05 = vYobi05                '予備05
                    .YOBI_06 = vYobi06                '予備06
                    .YOBI_07 = vYobi07                '予備07
                    .YOBI_08 = vYobi08                '予備08
                    .YOBI_09 = vYobi09                '予備09
                    .YOBI_10 = vYobi10                '予備10

                    ' A failed write stops the import at that child. The accumulated row log is
                    ' placed in front of the stop message.
                    If Data_Koushin(.SQL_Update) = False Then
                        vErrLog = vLogWk & "データの更新に失敗しました。" & vbCrLf
                        GoTo EXIT_SHORI
                    End If
                    ' The counter goes up only after a successful write.
                    l_jisseki_upd = l_jisseki_upd + 1
                End With
            Next
            ' Writes a debug entry carrying the current user's id.
            LogClass.OutDebugLog(strUser_Id & " 【降所一覧 Excel取込】" & "　", "")
            Data_Koushin_End()

            ' Quitting ends the Excel instance created above, and the object references are
            ' dropped afterwards.
            Excel_Temp.Quit()

            'オブジェクト開放
            hanVal = Nothing
            Book_Temp = Nothing
            Excel_Temp = Nothing

            ' The success path jumps past the error dialog to the cleanup it shares with the stop
            ' path.
            GoTo EXIT_SHORI2


        Catch ex As Exception
            ' Any exception inside the Try becomes a system-error message and falls into
            ' EXIT_SHORI, including COM errors raised by Excel.
            vErrLog = "システムエラー " & ex.Message

        End Try

' On the stop path vLogWk is replaced by vErrLog. Row messages survive only where vErrLog was
' built with vLogWk in front, as in the two stops after the sheet loop.
EXIT_SHORI:
        vLogWk = vErrLog
        MessageBox.Show(vErrLog, "取込を中止しました。",
                         MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Setting pExcelError to 1 marks the stop for code outside this method.
        pExcelError = 1

EXIT_SHORI2:

        ' The Excel process found at startup is killed on both paths. Close and Dispose each act
        ' on a separate Process object obtained from GetProcessById, and Kill ends the process.
        If pid <> 0 Then
            System.Diagnostics.Process.GetProcessById(pid).Close()
            System.Diagnostics.Process.GetProcessById(pid).Dispose()
            System.Diagnostics.Process.GetProcessById(pid).Kill()
        End If
        ' The log is written only when it has text: the row messages on the success path, or the
        ' stop message on the stop path.
        If vLogWk <> "" Then
            Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift-JIS")
            ' The writer overwrites any existing file (append is False) and writes Shift-JIS text.
            Dim swErrlog As New System.IO.StreamWriter(ExcelErrFile, False, objEnc)

            swErrlog.Write(vLogWk)
            swErrlog.Close()

            ' Shows the log in Notepad.
            System.Diagnostics.Process.Start("notepad.exe", """" & ExcelErrFile & """")
        End If

EXIT_SEIKYU:

    End Sub


End Class
