Imports System.Text
Imports Npgsql
Imports System.Configuration

Partial Public Class Frm_CSV_Output
    Inherits Frm_Base_Main
    ''' <summary>
    ''' Adds the ticked selection rows to the confirmation list. Rows at the version limit are
    ''' unticked first. Records are read from four sources: facility or child, each with or without
    ''' a bill date. Rows with a target month later than the billing month, rows already listed, and
    ''' some out-of-city child rows with a zero amount are rejected.
    ''' </summary>
    Private Sub btnTsuika_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTsuika.Click
        'カーソルを砂時計にする
        Me.Cursor = Cursors.WaitCursor
        ' Timestamped debug logs mark each step. Inside loops most are written for the first entry
        ' only, to keep the log short.
        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加開始：" + Format(Now, "yyyyMMddHHmmssfff"), "")
        '追加データに版が99を超えるデータはなかをチェック
        Dim intFirstDataChk As Integer = 0
        ' Both receive one table's highest version for the current row and are overwritten on
        ' every ticked row. Only intChk99Max carries a result out of the loop.
        Dim intSecondDataChk As Integer = 0
        ' intChk holds the larger of the two values, so a row is judged by whichever table has
        ' gone further. Example: the facility table at 4 and the child table at 6 give 6, and only
        ' 6 is compared with NENREIN.
        Dim intChk As Integer = 0
        ' Starts at 0 and is only ever set to 1, so one row at the limit anywhere in the grid is
        ' enough to raise the message after the loop.
        Dim intChk99Max As Integer = 0

        ' For each ticked row, the larger of the highest versions in T_SEIKYUM_S_M and
        ' T_SEIKYUM_J_M is compared with NENREIN.
        For intCount As Integer = 0 To dgvDataSentaku.RowCount - 1
            '選択チェックが入っている場合
            If dgvDataSentaku(0, intCount).Value <> False Then
                '請求ファイルにある最大版を取得する
                intFirstDataChk = Max_Han_No("T_SEIKYUM_S_M", dgvDataSentaku(1, intCount).Value, dgvDataSentaku(4, intCount).Value)
                '自動ファイルにある最大版を取得する
                intSecondDataChk = Max_Han_No("T_SEIKYUM_J_M", dgvDataSentaku(1, intCount).Value, dgvDataSentaku(4, intCount).Value)
                '大きいほうの版を取得
                If intFirstDataChk > intSecondDataChk Then
                    ' The comparison is strict, so on a tie the else branch runs. Both values are
                    ' equal then, so the maximum is still taken.
                    intChk = intFirstDataChk
                Else
                    ' Also reached when both lookups return the same number, such as 0 and 0, so
                    ' intChk then holds that shared value.
                    intChk = intSecondDataChk
                End If
                '大きいほうの版が99版以上の場合は一覧のチェックをはずす
                If intChk = NENREIN Then
                    ' Setting the tick to 0 excludes the row from every later step, since the
                    ' later checks test for 1.
                    dgvDataSentaku(0, intCount).Value = 0
                    ' Only a flag, so the message below shows once however many rows were
                    ' unticked.
                    intChk99Max = 1
                End If
            End If

        Next
        ' This marker is written before the message box. The gap to the next marker therefore
        ' includes the time the dialog stays open, not only processing time.
        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加1：" + Format(Now, "yyyyMMddHHmmssfff"), "")
        ' The message only informs. The handler carries on with the rows that are still ticked.
        If intChk99Max = 1 Then
            ' The flag is tested once, after the loop, so the text appears a single time however
            ' many rows were unticked.
            MessageBox.Show("次回更新版が99版を超えるデータが存在します。" + vbCrLf + _
                            "対象データを除いたデータの追加を行います。", _
                            "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' Set to 0 here and overwritten in the loop below. Only its final value decides whether
        ' the database is touched.
        Dim iSentakuCheck As Integer = 0
        '選択チェックを入れたレコードがあるか確認
        For i As Integer = 0 To dgvDataSentaku.RowCount - 1
            ' Counts only rows still ticked after the version check. If every ticked row was
            ' unticked there, the else branch asks for a selection.
            If dgvDataSentaku(0, i).Value = 1 Then
                ' The loop stops at the first ticked row, so the flag stays 1 once it is found.
                ' The else branch can only run for rows before that one.
                iSentakuCheck = 1
                Exit For
            Else
                ' When no row is ticked, every pass lands here and the flag ends at 0. That sends
                ' control to the selection message near the end.
                iSentakuCheck = 0
            End If
        Next
        ' Marks the end of the selection checks. The next marker is written only after the
        ' connection is open and the first facility entry has been looked up.
        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加2：" + Format(Now, "yyyyMMddHHmmssfff"), "")
        ' Everything that reads the database or fills the confirmation list sits inside this
        ' branch. With nothing ticked, no connection is opened.
        If iSentakuCheck = 1 Then
            'データベースに接続
            Dim cnDB As NpgsqlConnection = New NpgsqlConnection(Module1.DBCONNECTION)
            'SQL作成
            Dim strSql As New StringBuilder
            ' One command variable is reused throughout. Each query below replaces it with a fresh
            ' NpgsqlCommand bound to the same open connection.
            Dim cmdDB As New NpgsqlCommand
            ' Holds whichever reader is open at the moment. The four passes assign it in turn, and
            ' Finally closes the last one if it is still set.
            Dim drDB As NpgsqlDataReader = Nothing
            ' Shared by all four passes and set by each grid lookup. An entry is queried only when
            ' its lookup leaves it at 1.
            Dim intDataChk As Int32 = 0

            ' The whole read phase sits in one Try. A failure in any pass stops all remaining
            ' passes and discards every row collected so far.
            Try
                'データベースへの接続オープン
                cnDB.Open()

                ' For each facility entry with a bill date, finds the grid row with the same
                ' yyyyMM, version and facility number; that row's tick decides whether the entry
                ' is read.
                For i As Integer = 0 To intShisetsuData_NotNull - 1
                    ' Each entry scans the whole grid, so the work grows with the number of
                    ' entries times the number of grid rows. Both branches below leave the loop,
                    ' so the first grid row matching all three keys decides.
                    For j As Integer = 0 To dgvDataSentaku.RowCount - 1
                        ' A grid date in the fifth month of a year gives yyyy05, the same
                        ' six-digit form held in column 0 of the data arrays.
                        Dim dtTaishoYM As String = Format(CDate(dgvDataSentaku(1, j).Value), "yyyyMM")
                        ' The version is compared as the grid's text with column 1 of the array.
                        ' The facility number from grid column 4 is compared with column 2.
                        Dim strHanNo As String = dgvDataSentaku(3, j).Value
                        Dim strShisetsuNo As String = dgvDataSentaku(4, j).Value
                        ' All three keys must agree. A grid row with the same month and facility
                        ' but another version does not count for this entry.
                        If aryShisetsuData_NotNull(0, i) = dtTaishoYM And _
                            aryShisetsuData_NotNull(1, i) = strHanNo And _
                            aryShisetsuData_NotNull(2, i) = strShisetsuNo Then
                            ' A row unticked by the version check holds 0 here, so its entries are
                            ' left out even though the user ticked them.
                            If dgvDataSentaku(0, j).Value = 1 Then
                                intDataChk = 1
                                Exit For
                            Else
                                intDataChk = 0
                                Exit For
                            End If
                        End If
                    Next
                    ' Logged only for the first entry, so the marker shows when the first lookup
                    ' finished, not each one.
                    If i = 0 Then
                        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加3_" & i & "：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                    End If
                    ' Only entries whose grid row is still ticked get past this test. The rest
                    ' cost one grid scan and nothing else.
                    If intDataChk = 1 Then
                        ' Only entries whose column 5 equals 1 are queried. Other entries skip
                        ' both the version query and the billing-month query.
                        If aryShisetsuData_NotNull(5, i) = 1 Then
                            'SQL文の作成(施設)
                            strSql = New StringBuilder
                            ' Picks the rows of one facility and target month at the ticked
                            ' version, then keeps only the highest RIREKI_NO for that facility,
                            ' month and version, so only the newest history entry is listed.
                            strSql.Append("SELECT * ")
                            strSql.Append("FROM ")
                            ' The inner SELECT is wrapped as derived table A so that the outer
                            ' WHERE can filter on RIREKI_NO after the join.
                            strSql.Append("(")
                            strSql.Append("SELECT ")
                            strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE,")
                            strSql.Append("T_SEIKYUM_S_M.SEIKYU_SBT,")
                            strSql.Append("T_SEIKYUM_S_M.HAN_NO,")
                            ' The amount is passed through KinGakuChk before it is stored, and the
                            ' skip rules near the end compare that result with the text "0".
                            strSql.Append("T_SEIKYUM_S_M.SAGAKU_GOUKEIGAKU_SISETSU,")
                            strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO,")
                            strSql.Append("T_SEIKYUM_S_M.SEIKYU_DATE,")
                            strSql.Append("T_SEIKYUM_S_M.RIREKI_NO,")
                            strSql.Append("T_SEIKYUM_S_M.SEIKYUMEISAI_PK,")
                            strSql.Append("T_SEIKYUM_S_M.DISABLED_FLG,")
                            strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                            ' The comma join, together with the first WHERE condition, links each
                            ' billing row to its facility master. A billing row with no master row
                            ' is dropped.
                            strSql.Append("FROM T_SEIKYUM_S_M ,M_SHISETSUJOHO ")
                            strSql.Append("WHERE T_SEIKYUM_S_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                            ' A facility master row with no end date is compared as if it ended at
                            ' '999812'. Open-ended masters therefore match every later yyyyMM
                            ' target month, while a row outside the master's validity range is not
                            ' returned.
                            strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")

                            ' Together with the equality filter inside it, this IN list either
                            ' holds the ticked version or is empty.
                            strSql.Append("T_SEIKYUM_S_M.HAN_NO IN ")
                            strSql.Append("( ")
                            ' MAX(HAN_NO) is filtered to HAN_NO = @HAN_NO, so the IN list holds
                            ' the ticked version only when such rows exist. If none exist the
                            ' query returns nothing.
                            strSql.Append("SELECT MAX(HAN_NO) AS HAN_NO ")
                            strSql.Append("FROM T_SEIKYUM_S_M ")
                            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")
                            strSql.Append(" AND HAN_NO = @HAN_NO ")
                            ' Grouping by facility and month gives at most one row here, since
                            ' both values are fixed by parameters.
                            strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE ")
                            strSql.Append(") ")
                            strSql.Append(") A ")
                            ' Example: rows at the ticked version with history numbers 2, 3 and 5
                            ' give a maximum of 5, so only the row with 5 is read.
                            strSql.Append("WHERE RIREKI_NO IN ")
                            strSql.Append("(")
                            ' The maximum is taken over rows of the ticked version only, so a
                            ' newer history entry at another version does not hide this one.
                            strSql.Append("SELECT MAX(RIREKI_NO) ")
                            strSql.Append("FROM T_SEIKYUM_S_M ")
                            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")
                            strSql.Append(" AND HAN_NO = @HAN_NO ")
                            strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE")
                            strSql.Append(")")

                            'SQL文の設定
                            cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                            ' A Nothing array value is bound as an empty string rather than as a
                            ' database null.
                            cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryShisetsuData_NotNull(2, i), ""))
                            ' The target month is bound as the six-digit yyyyMM text held in
                            ' column 0 of the array.
                            cmdDB.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(aryShisetsuData_NotNull(0, i), ""))
                            ' CInt throws on a non-numeric version. The Catch below shows the
                            ' error, clears the rows already in dtTable and leaves the handler
                            ' after Finally.
                            cmdDB.Parameters.AddWithValue("@HAN_NO", CInt(aryShisetsuData_NotNull(1, i)))
                            ' Each reader is closed before the next ExecuteReader, because Npgsql
                            ' allows only one open reader per connection.
                            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

                            ' Every returned row is added. Rows that share the maximum history
                            ' number would all pass the IN filter.
                            Do Until drDB.Read = False
                                ' Column layout of dtTable rows. 0 is the tick (always 0). 1 is
                                ' the display month: a stored yyyyMM of yyyy05 shows as yyyy年5月,
                                ' because "#0" drops the leading zero. 2 is the DSet label, 3 the
                                ' version, 4 SHISETSU_NM, 5 and 6 are blank for facility rows, 7
                                ' is the KinGakuChk amount and 8 the facility number. Later code
                                ' reads these by index, so the order must not change.
                                dtTable.Rows.Add(New Object() {0, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                               DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                               drDB("HAN_NO").ToString, _
                                                               SHISETSU_NM, _
                                                               "", _
                                                               "", _
                                                               KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_SISETSU").ToString), _
                                                               drDB("SHISETSU_NO").ToString, _
                                                               drDB("SHISETSU_NAME").ToString, _
                                                               drDB("SEIKYU_DATE").ToString, _
                                                               drDB("RIREKI_NO").ToString, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString, _
                                                               drDB("SEIKYUMEISAI_PK").ToString, _
                                                               drDB("DISABLED_FLG").ToString})
                            Loop

                            ' The check guards the Close call. ExecuteReader either returns a
                            ' reader or throws, so drDB is set whenever this line runs.
                            If drDB IsNot Nothing Then
                                drDB.Close()
                            End If
                            ' Logged only for the first entry, after its version query.
                            If i = 0 Then
                                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加4：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                            End If
                            '請求日が対象年月のものを追加する処理
                            'SQL文の作成(施設)
                            strSql = New StringBuilder
                            ' Second pass for the same facility. It takes rows whose bill date
                            ' falls in the month chosen in txtSeikyuYMD2, whatever their target
                            ' month, keeping the highest RIREKI_NO among rows billed that month.
                            strSql.Append("SELECT * ")
                            ' Unlike the version query there is no @HAN_NO or @SHIKYUTAISYO_DATE
                            ' here. Rows of any version and any target month billed in the chosen
                            ' month can come back.
                            strSql.Append("FROM ")
                            strSql.Append("(")
                            strSql.Append("SELECT ")
                            strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE,")
                            strSql.Append("T_SEIKYUM_S_M.SEIKYU_SBT,")
                            strSql.Append("T_SEIKYUM_S_M.HAN_NO,")
                            strSql.Append("T_SEIKYUM_S_M.SAGAKU_GOUKEIGAKU_SISETSU,")
                            strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO,")
                            strSql.Append("T_SEIKYUM_S_M.SEIKYU_DATE,")
                            strSql.Append("T_SEIKYUM_S_M.RIREKI_NO,")
                            strSql.Append("T_SEIKYUM_S_M.SEIKYUMEISAI_PK,")
                            strSql.Append("T_SEIKYUM_S_M.DISABLED_FLG,")
                            strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                            strSql.Append("FROM T_SEIKYUM_S_M ,M_SHISETSUJOHO ")
                            strSql.Append("WHERE T_SEIKYUM_S_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")
                            ' TO_CHAR on a null SEIKYU_DATE gives null, so the equality is not
                            ' true. Rows without a bill date are therefore not returned by the
                            ' outer query either.
                            strSql.Append("TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                            ' The month is built as "yyyy/MM" to match TO_CHAR(SEIKYU_DATE,
                            ' 'YYYY/MM'); ToString("00") pads month 5 to 05. The same text must
                            ' also appear in the subquery.
                            strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                            ' Derived table A again lets the RIREKI_NO filter apply to the joined
                            ' rows.
                            strSql.Append(") A ")
                            strSql.Append("WHERE RIREKI_NO IN ")
                            strSql.Append("(")
                            strSql.Append("SELECT MAX(RIREKI_NO) ")
                            strSql.Append("FROM T_SEIKYUM_S_M ")
                            ' The subquery does not fix the target month, so grouping yields one
                            ' maximum per target month billed in that month. The outer IN accepts
                            ' a row whose RIREKI_NO equals any of those maxima.
                            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                            ' Rows with no bill date never reach TO_CHAR here; they are picked up
                            ' by the SEIKYU_DATE IS NULL pass below.
                            strSql.Append("AND SEIKYU_DATE IS NOT NULL ")
                            strSql.Append("AND TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                            strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                            ' Grouping by target month is what lets several target months come
                            ' back for one facility. Example: rows for months 4 and 5, both billed
                            ' in the chosen month, give two maxima, one per month.
                            strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE")
                            strSql.Append(")")
                            'SQL文の設定
                            cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                            ' Only @SHISETSU_NO is bound. The billing month is written into the
                            ' SQL text from txtSeikyuYMD2.
                            cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryShisetsuData_NotNull(2, i), ""))
                            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                            If i = 0 Then
                                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加5：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                            End If
                            ' A billing-month row is not added again when dtTable already holds
                            ' the same display month and facility, or when a ticked entry covers
                            ' that target month and facility, because the version query handles
                            ' it.
                            Do Until drDB.Read = False
                                ' Built exactly like column 1 of the added rows so it can be
                                ' compared with TAISHOUYM. Example: a stored target month ending
                                ' in 11 shows as 11月, and one ending in 03 shows as 3月.
                                Dim strTaishouYm As String = drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月"
                                ' Assigned from the reader value without ToString, so the column
                                ' must hold text or a value VB can convert to String.
                                Dim strShiseticu As String = drDB("SHISETSU_NO")
                                Dim blnDataSonzai As Boolean = False
                                ' The scan covers every row collected so far in this click, from
                                ' all earlier entries and passes, not only this facility's rows.
                                For iTemp As Integer = 0 To dtTable.Rows.Count - 1
                                    ' Compares against the display form in TAISHOUYM, so that
                                    ' column must keep the "yyyy年M月" text built above.
                                    If strTaishouYm = dtTable.Rows(iTemp).Item("TAISHOUYM") And strShiseticu = dtTable.Rows(iTemp).Item("SHISETSUCD") Then
                                        blnDataSonzai = True
                                        Exit For
                                    End If
                                Next

                                ' This second check ignores the version. Any still-ticked entry
                                ' for the same target month and facility blocks the row, since the
                                ' version query covers that month.
                                For iTemp As Integer = 0 To intShisetsuData_NotNull - 1
                                    ' AndAlso calls IsSentakuChecked first, and it scans the whole
                                    ' grid for every entry and every read row. The column
                                    ' comparisons run only for ticked entries.
                                    If IsSentakuChecked(aryShisetsuData_NotNull(0, iTemp), aryShisetsuData_NotNull(1, iTemp), aryShisetsuData_NotNull(2, iTemp)) _
                                        AndAlso (drDB("SHIKYUTAISYO_DATE") = aryShisetsuData_NotNull(0, iTemp) _
                                        And drDB("SHISETSU_NO") = aryShisetsuData_NotNull(2, iTemp)) Then
                                        blnDataSonzai = True
                                        Exit For
                                    End If
                                Next
                                ' A row is added only if neither scan found a match. Both scans
                                ' set blnDataSonzai, which starts as False for each read row.
                                If blnDataSonzai = False Then
                                    ' The trailing "1" marks rows found through the billing-month
                                    ' query. Rows from the version query leave this column unset.
                                    dtTable.Rows.Add(New Object() {0, _
                                                                   drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                                   DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                                   drDB("HAN_NO").ToString, _
                                                                   SHISETSU_NM, _
                                                                   "", _
                                                                   "", _
                                                                   KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_SISETSU").ToString), _
                                                                   drDB("SHISETSU_NO").ToString, _
                                                                   drDB("SHISETSU_NAME").ToString, _
                                                                   drDB("SEIKYU_DATE").ToString, _
                                                                   drDB("RIREKI_NO").ToString, _
                                                                   drDB("SHIKYUTAISYO_DATE").ToString, _
                                                                   drDB("SEIKYUMEISAI_PK").ToString, _
                                                                   drDB("DISABLED_FLG").ToString, _
                                                                   "1"})
                                End If
                            Loop
                            ' Logged only for the first entry, after its billing-month rows are
                            ' merged.
                            If i = 0 Then
                                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加6：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                            End If
                            ' Both are released before the next entry creates its own command and
                            ' reader. Finally disposes whichever command is current at the end.
                            cmdDB.Dispose()
                            drDB.Close()
                        End If
                    End If
                Next
                ' Marks the end of the facility pass for entries with a bill date.
                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加7：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                ' Handles entries without a bill date. Unlike the pass above, there is no test on
                ' column 5 of the array, so every entry whose grid row is ticked is queried.
                For intBach As Integer = 0 To intShisetsuData_Null - 1
                    If intBach = 0 Then
                        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加9_" & intBach & "：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                    End If
                    ' Uses the same first-match grid lookup as the facility pass above, run for
                    ' every entry of aryShisetsuData_Null.
                    For j As Integer = 0 To dgvDataSentaku.RowCount - 1
                        Dim dtTaishoYM As String = Format(CDate(dgvDataSentaku(1, j).Value), "yyyyMM")
                        Dim strHanNo As String = dgvDataSentaku(3, j).Value
                        Dim strShisetsuNo As String = dgvDataSentaku(4, j).Value
                        ' Keys are read from aryShisetsuData_Null with the same column meaning: 0
                        ' is the month, 1 the version and 2 the facility number.
                        If aryShisetsuData_Null(0, intBach) = dtTaishoYM And _
                            aryShisetsuData_Null(1, intBach) = strHanNo And _
                            aryShisetsuData_Null(2, intBach) = strShisetsuNo Then
                            ' A row unticked by the limit check also fails here.
                            If dgvDataSentaku(0, j).Value = 1 Then
                                intDataChk = 1
                                Exit For
                            Else
                                intDataChk = 0
                                Exit For
                            End If
                        End If
                    Next
                    ' Logged only for the first entry.
                    If intBach = 0 Then
                        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加10：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                    End If
                    ' Both queries below run only when the lookup found a ticked grid row.
                    If intDataChk = 1 Then
                        'SQL文の作成(施設)
                        strSql = New StringBuilder
                        ' Entries without a bill date take every row at the ticked version where
                        ' SEIKYU_DATE IS NULL, with no history filter. All matching rows are
                        ' added.
                        strSql.Append("SELECT ")
                        strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE,")
                        strSql.Append("T_SEIKYUM_S_M.SEIKYU_SBT,")
                        strSql.Append("T_SEIKYUM_S_M.HAN_NO,")
                        strSql.Append("T_SEIKYUM_S_M.SAGAKU_GOUKEIGAKU_SISETSU,")
                        strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO,")
                        strSql.Append("T_SEIKYUM_S_M.SEIKYU_DATE,")
                        strSql.Append("T_SEIKYUM_S_M.RIREKI_NO,")
                        strSql.Append("T_SEIKYUM_S_M.SEIKYUMEISAI_PK,")
                        strSql.Append("T_SEIKYUM_S_M.DISABLED_FLG,")
                        strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                        strSql.Append("FROM T_SEIKYUM_S_M ,M_SHISETSUJOHO ")
                        ' The master join and validity window are the same as in the other
                        ' facility queries, so a row outside its master's range is never listed.
                        strSql.Append("WHERE T_SEIKYUM_S_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND  ")
                        strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")
                        strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO = @SHISETSU_NO AND ")
                        ' Only rows never given a bill date are read here. Billed rows come
                        ' through the billing-month query.
                        strSql.Append("T_SEIKYUM_S_M.SEIKYU_DATE IS NULL AND ")
                        strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE")
                        ' Uses plain equality on the version instead of a MAX subquery, so each
                        ' unbilled row at that version is read.
                        strSql.Append(" AND T_SEIKYUM_S_M.HAN_NO = @HAN_NO ")
                        'SQL文の設定
                        cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                        cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryShisetsuData_Null(2, intBach), ""))
                        cmdDB.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(aryShisetsuData_Null(0, intBach), ""))
                        ' CInt throws on a non-numeric version here as well, which ends the whole
                        ' read phase in Catch.
                        cmdDB.Parameters.AddWithValue("@HAN_NO", CInt(aryShisetsuData_Null(1, intBach)))
                        ' Opens a fresh reader on the shared connection. The loop below adds every
                        ' row it returns.
                        drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                        Do Until drDB.Read = False
                            dtTable.Rows.Add(New Object() {0, _
                                                           drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                           DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                           drDB("HAN_NO").ToString, _
                                                           SHISETSU_NM, _
                                                           "", _
                                                           "", _
                                                           KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_SISETSU").ToString), _
                                                           drDB("SHISETSU_NO").ToString, _
                                                           drDB("SHISETSU_NAME").ToString, _
                                                           drDB("SEIKYU_DATE").ToString, _
                                                           drDB("RIREKI_NO").ToString, _
                                                           drDB("SHIKYUTAISYO_DATE").ToString, _
                                                           drDB("SEIKYUMEISAI_PK").ToString, _
                                                           drDB("DISABLED_FLG").ToString})
                        Loop
                        ' The command is disposed before the reader is closed. The next command is
                        ' created only after both are released.
                        cmdDB.Dispose()
                        If drDB IsNot Nothing Then
                            drDB.Close()
                        End If
                        '請求日が対象年月のものを追加する処理
                        'SQL文の作成(施設)
                        strSql = New StringBuilder
                        ' Uses the same billing-month query text as the facility pass with a bill
                        ' date. A facility number present in both arrays is therefore read twice,
                        ' and the duplicate checks below decide which rows get in.
                        strSql.Append("SELECT * ")
                        strSql.Append("FROM ")
                        strSql.Append("(")
                        strSql.Append("SELECT ")
                        strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE,")
                        strSql.Append("T_SEIKYUM_S_M.SEIKYU_SBT,")
                        strSql.Append("T_SEIKYUM_S_M.HAN_NO,")
                        strSql.Append("T_SEIKYUM_S_M.SAGAKU_GOUKEIGAKU_SISETSU,")
                        strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO,")
                        strSql.Append("T_SEIKYUM_S_M.SEIKYU_DATE,")
                        strSql.Append("T_SEIKYUM_S_M.RIREKI_NO,")
                        strSql.Append("T_SEIKYUM_S_M.SEIKYUMEISAI_PK,")
                        strSql.Append("T_SEIKYUM_S_M.DISABLED_FLG,")
                        strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                        strSql.Append("FROM T_SEIKYUM_S_M ,M_SHISETSUJOHO ")
                        strSql.Append("WHERE T_SEIKYUM_S_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                        ' Only the facility is bound. Month and version come from the billing
                        ' month written into the SQL text.
                        strSql.Append("T_SEIKYUM_S_M.SHISETSU_NO = @SHISETSU_NO AND ")
                        strSql.Append("T_SEIKYUM_S_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")
                        strSql.Append("TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                        strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                        strSql.Append(") A ")
                        strSql.Append("WHERE RIREKI_NO IN ")
                        strSql.Append("(")
                        strSql.Append("SELECT MAX(RIREKI_NO) ")
                        strSql.Append("FROM T_SEIKYUM_S_M ")
                        strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                        strSql.Append("AND SEIKYU_DATE IS NOT NULL ")
                        strSql.Append("AND TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                        strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                        strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE")
                        strSql.Append(")")
                        ' Logged once, after the SQL text for the first entry is built.
                        If intBach = 0 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加11：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        'SQL文の設定
                        cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                        ' As in the other billing-month queries, only @SHISETSU_NO is set on this
                        ' command.
                        cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryShisetsuData_Null(2, intBach), ""))
                        drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                        If intBach = 0 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加12：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        Do Until drDB.Read = False
                            ' Uses the same display form as TAISHOUYM so the text comparison below
                            ' can match.
                            Dim strTaishouYm As String = drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月"
                            Dim strShiseticu As String = drDB("SHISETSU_NO")
                            Dim blnDataSonzai As Boolean = False
                            ' Rows added by the earlier facility passes are in dtTable too, so a
                            ' billing-month row already found there is not added twice.
                            For iTemp As Integer = 0 To dtTable.Rows.Count - 1
                                If strTaishouYm = dtTable.Rows(iTemp).Item("TAISHOUYM") And strShiseticu = dtTable.Rows(iTemp).Item("SHISETSUCD") Then
                                    blnDataSonzai = True
                                    Exit For
                                End If
                            Next

                            ' Only aryShisetsuData_Null entries are checked here, not
                            ' aryShisetsuData_NotNull ones. Rows tied to those entries are caught
                            ' only if they are already in dtTable.
                            For iTemp As Integer = 0 To intShisetsuData_Null - 1
                                If IsSentakuChecked(aryShisetsuData_Null(0, iTemp), aryShisetsuData_Null(1, iTemp), aryShisetsuData_Null(2, iTemp)) _
                                    AndAlso (drDB("SHIKYUTAISYO_DATE") = aryShisetsuData_Null(0, iTemp) _
                                    And drDB("SHISETSU_NO") = aryShisetsuData_Null(2, iTemp)) Then
                                    blnDataSonzai = True
                                    Exit For
                                End If
                            Next
                            ' A row that passes both checks is added with the "1" mark in column
                            ' 15.
                            If blnDataSonzai = False Then
                                dtTable.Rows.Add(New Object() {0, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                               DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                               drDB("HAN_NO").ToString, _
                                                               SHISETSU_NM, _
                                                               "", _
                                                               "", _
                                                               KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_SISETSU").ToString), _
                                                               drDB("SHISETSU_NO").ToString, _
                                                               drDB("SHISETSU_NAME").ToString, _
                                                               drDB("SEIKYU_DATE").ToString, _
                                                               drDB("RIREKI_NO").ToString, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString, _
                                                               drDB("SEIKYUMEISAI_PK").ToString, _
                                                               drDB("DISABLED_FLG").ToString, _
                                                               "1"})
                            End If
                        Loop

                        If intBach = 0 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加13：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        ' As above, the command and reader of this entry are released before the
                        ' next entry.
                        cmdDB.Dispose()
                        drDB.Close()
                    End If
                Next
                ' Marks the end of both facility passes. The child passes below read T_SEIKYUM_J_M
                ' using the same four-step pattern.
                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加14：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                '国保連請求で請求を追加する
                For k As Integer = 0 To intJidouData_NotNull - 1

                    ' Runs the same grid lookup, keyed on the child entry's month, version and
                    ' facility number.
                    For j As Integer = 0 To dgvDataSentaku.RowCount - 1
                        Dim dtTaishoYM As String = Format(CDate(dgvDataSentaku(1, j).Value), "yyyyMM")
                        Dim strHanNo As String = dgvDataSentaku(3, j).Value
                        Dim strShisetsuNo As String = dgvDataSentaku(4, j).Value
                        ' aryJidouData_NotNull uses the same column layout as the facility arrays:
                        ' 0 is the month, 1 the version and 2 the facility number, and column 5 is
                        ' tested below.
                        If aryJidouData_NotNull(0, k) = dtTaishoYM And _
                            aryJidouData_NotNull(1, k) = strHanNo And _
                            aryJidouData_NotNull(2, k) = strShisetsuNo Then
                            If dgvDataSentaku(0, j).Value = 1 Then
                                intDataChk = 1
                                Exit For
                            Else
                                intDataChk = 0
                                Exit For
                            End If
                        End If
                    Next
                    If k = 0 Then
                        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加16_" & k & "：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                    End If
                    If intDataChk = 1 Then
                        ' As for facilities, only entries whose column 5 equals 1 run either child
                        ' query.
                        If aryJidouData_NotNull(5, k) = 1 Then
                            'SQL文の作成(児童)
                            strSql = New StringBuilder
                            ' Has the same shape as the facility version query, with child columns
                            ' added. The extra columns feed positions 5, 6 and 16 to 18 of the
                            ' dtTable rows.
                            strSql.Append("SELECT * FROM ")
                            strSql.Append("( ")
                            strSql.Append("SELECT ")
                            strSql.Append("T_SEIKYUM_J_M.NINTEISHO_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE, ")
                            strSql.Append("T_SEIKYUM_J_M.SEIKYU_SBT, ")
                            strSql.Append("T_SEIKYUM_J_M.HAN_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.JIDOU_NAME, ")
                            strSql.Append("T_SEIKYUM_J_M.SAGAKU_GOUKEIGAKU_JIDOU, ")
                            strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.SEIKYU_DATE, ")
                            strSql.Append("T_SEIKYUM_J_M.RIREKI_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.SEIKYUMEISAI_JIDOU_PK,")
                            strSql.Append("T_SEIKYUM_J_M.DISABLED_FLG,")
                            strSql.Append("T_SEIKYUM_J_M.JUGYOUINWAKJIDOU_KBN,")
                            strSql.Append("T_SEIKYUM_J_M.YOBI_01,")
                            strSql.Append("T_SEIKYUM_J_M.NINTEI_KBN,")
                            strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                            strSql.Append("FROM T_SEIKYUM_J_M ,M_SHISETSUJOHO ")
                            strSql.Append("WHERE T_SEIKYUM_J_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                            strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")

                            strSql.Append("T_SEIKYUM_J_M.HAN_NO IN ")
                            strSql.Append("( ")
                            strSql.Append("SELECT MAX(HAN_NO) AS HAN_NO ")
                            strSql.Append("FROM T_SEIKYUM_J_M ")
                            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")
                            strSql.Append(" AND HAN_NO = @HAN_NO ")
                            strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE ")
                            ' The double parenthesis closes both the HAN_NO IN list and derived
                            ' table A in one append, so the outer WHERE starts right after it.
                            strSql.Append(")) A ")
                            ' Unlike the facility query, this RIREKI_NO subquery is correlated
                            ' with A, so it is evaluated per outer row.
                            strSql.Append("WHERE RIREKI_NO IN ")
                            strSql.Append("( ")
                            strSql.Append("SELECT MAX(RIREKI_NO) ")
                            strSql.Append("FROM T_SEIKYUM_J_M ")
                            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                            strSql.Append(" HAN_NO = @HAN_NO AND ")
                            ' The subquery is tied to each outer row's certificate number, so the
                            ' newest history entry is kept per child, not per facility.
                            strSql.Append("NINTEISHO_NO =A.NINTEISHO_NO ")
                            ' Grouping by certificate number as well gives one maximum per child.
                            ' Example: two children with history numbers 3 and 4 for the same
                            ' month and version both stay, each at its own maximum.
                            strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                            strSql.Append(")")


                            'SQL文の設定
                            cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                            cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryJidouData_NotNull(2, k), ""))
                            cmdDB.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(aryJidouData_NotNull(0, k), ""))
                            ' As for facilities, a non-numeric version makes CInt throw and sends
                            ' control to Catch.
                            cmdDB.Parameters.AddWithValue("@HAN_NO", CInt(aryJidouData_NotNull(1, k)))
                            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

                            ' Each child with a row at the ticked version is added, one row per
                            ' child.
                            Do Until drDB.Read = False
                                ' Child rows add the certificate number and child name in 5 and 6.
                                ' After the flag in 15 they add JUGYOUINWAKJIDOU_KBN in 16,
                                ' YOBI_01 in 17 and NINTEI_KBN in 18. The add loop below reads 16,
                                ' 17 and 18 by position.
                                dtTable.Rows.Add(New Object() {0, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                               DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                               drDB("HAN_NO").ToString, _
                                                               JIDOU_NM, _
                                                               drDB("NINTEISHO_NO").ToString, _
                                                               drDB("JIDOU_NAME").ToString, _
                                                               KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_JIDOU").ToString), _
                                                               drDB("SHISETSU_NO").ToString, _
                                                               drDB("SHISETSU_NAME").ToString, _
                                                               drDB("SEIKYU_DATE").ToString, _
                                                               drDB("RIREKI_NO").ToString, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString, _
                                                               drDB("SEIKYUMEISAI_JIDOU_PK").ToString, _
                                                               drDB("DISABLED_FLG").ToString, _
                                                               " ", _
                                                               drDB("JUGYOUINWAKJIDOU_KBN").ToString, _
                                                               drDB("YOBI_01").ToString, _
                                                               drDB("NINTEI_KBN").ToString})
                            Loop
                            ' Logged only for the first child entry.
                            If k = 0 Then
                                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加17：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                            End If
                            cmdDB.Dispose()
                            If drDB IsNot Nothing Then
                                drDB.Close()
                            End If
                            '請求日が対象年月のものを追加する処理
                            'SQL文の作成(児童)
                            strSql = New StringBuilder
                            ' The columns come in a different order from the version query. This
                            ' does no harm, because every value is read by name.
                            strSql.Append("SELECT * FROM ")
                            strSql.Append("( ")
                            strSql.Append("SELECT ")
                            strSql.Append("T_SEIKYUM_J_M.NINTEISHO_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.SEIKYU_SBT, ")
                            strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE, ")
                            strSql.Append("T_SEIKYUM_J_M.HAN_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.JIDOU_NAME, ")
                            strSql.Append("T_SEIKYUM_J_M.SAGAKU_GOUKEIGAKU_JIDOU, ")
                            strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.SEIKYU_DATE, ")
                            strSql.Append("T_SEIKYUM_J_M.RIREKI_NO, ")
                            strSql.Append("T_SEIKYUM_J_M.SEIKYUMEISAI_JIDOU_PK,")
                            strSql.Append("T_SEIKYUM_J_M.DISABLED_FLG,")
                            strSql.Append("T_SEIKYUM_J_M.JUGYOUINWAKJIDOU_KBN,")
                            strSql.Append("T_SEIKYUM_J_M.YOBI_01,")
                            strSql.Append("T_SEIKYUM_J_M.NINTEI_KBN,")
                            strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                            strSql.Append("FROM T_SEIKYUM_J_M ,M_SHISETSUJOHO ")
                            strSql.Append("WHERE T_SEIKYUM_J_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")
                            ' Rows with a null bill date fail this comparison, so only billed rows
                            ' reach A.
                            strSql.Append("TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                            strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                            strSql.Append(") A ")
                            strSql.Append("WHERE RIREKI_NO IN ")
                            strSql.Append("( ")
                            strSql.Append("SELECT MAX(RIREKI_NO) ")
                            strSql.Append("FROM T_SEIKYUM_J_M ")
                            ' The bill date is tested for null before TO_CHAR, as in the facility
                            ' form.
                            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                            strSql.Append("SEIKYU_DATE IS NOT NULL AND ")
                            strSql.Append("TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                            strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                            ' Correlating on the certificate number keeps the newest billed
                            ' history entry per child, grouped by target month as well.
                            strSql.Append("AND NINTEISHO_NO =A.NINTEISHO_NO ")
                            strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                            strSql.Append(")")
                            'SQL文の設定
                            cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                            ' Only the facility is bound. The billing month is in the SQL text.
                            cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryJidouData_NotNull(2, k), ""))
                            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                            If k = 0 Then
                                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加18：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                            End If
                            Do Until drDB.Read = False
                                ' Uses the same display text as column 1 so it can be compared
                                ' with TAISHOUYM.
                                Dim strTaishouYm As String = drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月"
                                Dim strShiseticu As String = drDB("SHISETSU_NO")
                                Dim blnDataSonzai As Boolean = False
                                ' Rows from the child version query above are in dtTable, so a
                                ' child already listed for this month and facility is skipped.
                                For iTemp As Integer = 0 To dtTable.Rows.Count - 1
                                    ' For children the certificate number is part of the duplicate
                                    ' key. Two children of one facility and month are therefore
                                    ' both kept.
                                    If strTaishouYm = dtTable.Rows(iTemp).Item("TAISHOUYM") And drDB("NINTEISHO_NO") = dtTable.Rows(iTemp).Item("JIDOUCD") And strShiseticu = dtTable.Rows(iTemp).Item("SHISETSUCD") Then
                                        blnDataSonzai = True
                                        Exit For
                                    End If
                                Next
                                ' Checks only aryJidouData_NotNull entries. A still-ticked entry
                                ' for the same month and facility blocks the row whatever its
                                ' certificate number.
                                For iTemp As Integer = 0 To intJidouData_NotNull - 1
                                    If IsSentakuChecked(aryJidouData_NotNull(0, iTemp), aryJidouData_NotNull(1, iTemp), aryJidouData_NotNull(2, iTemp)) _
                                        AndAlso (drDB("SHIKYUTAISYO_DATE") = aryJidouData_NotNull(0, iTemp) _
                                        And drDB("SHISETSU_NO") = aryJidouData_NotNull(2, iTemp)) Then
                                        blnDataSonzai = True
                                        Exit For
                                    End If
                                Next
                                ' A row is added only when both checks pass.
                                If blnDataSonzai = False Then
                                    ' "1" in column 15 marks a row found by billing month rather
                                    ' than by the ticked version. The row-number rows put " "
                                    ' there instead, so the column is never empty for child rows.
                                    dtTable.Rows.Add(New Object() {0, _
                                                                   drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                                   DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                                   drDB("HAN_NO").ToString, _
                                                                   JIDOU_NM, _
                                                                   drDB("NINTEISHO_NO").ToString, _
                                                                   drDB("JIDOU_NAME").ToString, _
                                                                   KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_JIDOU").ToString), _
                                                                   drDB("SHISETSU_NO").ToString, _
                                                                   drDB("SHISETSU_NAME").ToString, _
                                                                   drDB("SEIKYU_DATE").ToString, _
                                                                   drDB("RIREKI_NO").ToString, _
                                                                   drDB("SHIKYUTAISYO_DATE").ToString, _
                                                                   drDB("SEIKYUMEISAI_JIDOU_PK").ToString, _
                                                                   drDB("DISABLED_FLG").ToString, _
                                                                   "1", _
                                                                   drDB("JUGYOUINWAKJIDOU_KBN").ToString, _
                                                                   drDB("YOBI_01").ToString, _
                                                                   drDB("NINTEI_KBN").ToString})
                                End If
                            Loop
                            If k = 0 Then
                                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加20：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                            End If
                            ' Released before the next child entry.
                            cmdDB.Dispose()
                            drDB.Close()
                        End If
                    End If
                Next
                ' Marks the end of the child pass for entries with a bill date.
                LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加21：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                '国保連請求で請求を追加する
                For k As Integer = 0 To intJidouData_Null - 1

                    ' Runs the same grid lookup for child entries without a bill date. As in the
                    ' facility form, no column 5 test follows.
                    For j As Integer = 0 To dgvDataSentaku.RowCount - 1
                        Dim dtTaishoYM As String = Format(CDate(dgvDataSentaku(1, j).Value), "yyyyMM")
                        Dim strHanNo As String = dgvDataSentaku(3, j).Value
                        Dim strShisetsuNo As String = dgvDataSentaku(4, j).Value
                        ' Keys come from aryJidouData_Null in the same column layout.
                        If aryJidouData_Null(0, k) = dtTaishoYM And _
                            aryJidouData_Null(1, k) = strHanNo And _
                            aryJidouData_Null(2, k) = strShisetsuNo Then
                            If dgvDataSentaku(0, j).Value = 1 Then
                                intDataChk = 1
                                Exit For
                            Else
                                intDataChk = 0
                                Exit For
                            End If
                        End If
                    Next
                    ' Logged only for the first entry.
                    If k = 0 Then
                        LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加22：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                    End If
                    ' Both child queries below depend on the ticked grid row found above.
                    If intDataChk = 1 Then
                        strSql = New StringBuilder
                        ' As for facilities, only rows with no bill date at the ticked version are
                        ' read, and each one is added without a history filter.
                        strSql.Append("SELECT ")
                        strSql.Append("T_SEIKYUM_J_M.NINTEISHO_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.SEIKYU_SBT, ")
                        strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE, ")
                        strSql.Append("T_SEIKYUM_J_M.HAN_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.JIDOU_NAME, ")
                        strSql.Append("T_SEIKYUM_J_M.SAGAKU_GOUKEIGAKU_JIDOU, ")
                        strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.SEIKYU_DATE, ")
                        strSql.Append("T_SEIKYUM_J_M.RIREKI_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.SEIKYUMEISAI_JIDOU_PK,")
                        strSql.Append("T_SEIKYUM_J_M.DISABLED_FLG,")
                        strSql.Append("T_SEIKYUM_J_M.JUGYOUINWAKJIDOU_KBN,")
                        strSql.Append("T_SEIKYUM_J_M.YOBI_01,")
                        strSql.Append("T_SEIKYUM_J_M.NINTEI_KBN,")
                        strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                        strSql.Append("FROM T_SEIKYUM_J_M ,M_SHISETSUJOHO ")
                        strSql.Append("WHERE T_SEIKYUM_J_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                        strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")
                        ' Restricts the query to unbilled rows, the counterpart of the
                        ' billing-month query that follows.
                        strSql.Append("T_SEIKYUM_J_M.SEIKYU_DATE IS NULL AND ")
                        strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO = @SHISETSU_NO AND ")
                        strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE")
                        ' Uses plain equality on the version with no history filter, so every
                        ' unbilled child row at that version is added.
                        strSql.Append(" AND T_SEIKYUM_J_M.HAN_NO = @HAN_NO ")
                        'SQL文の設定
                        cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                        cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryJidouData_Null(2, k), ""))
                        cmdDB.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(aryJidouData_Null(0, k), ""))
                        ' CInt again throws on a non-numeric version.
                        cmdDB.Parameters.AddWithValue("@HAN_NO", CInt(aryJidouData_Null(1, k)))
                        drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                        If k = 0 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加23：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        ' Each returned child row is added with " " in column 15.
                        Do Until drDB.Read = False
                            dtTable.Rows.Add(New Object() {0, _
                                                           drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                           DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                           drDB("HAN_NO").ToString, _
                                                           JIDOU_NM, _
                                                           drDB("NINTEISHO_NO").ToString, _
                                                           drDB("JIDOU_NAME").ToString, _
                                                           KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_JIDOU").ToString), _
                                                           drDB("SHISETSU_NO").ToString, _
                                                           drDB("SHISETSU_NAME").ToString, _
                                                           drDB("SEIKYU_DATE").ToString, _
                                                           drDB("RIREKI_NO").ToString, _
                                                           drDB("SHIKYUTAISYO_DATE").ToString, _
                                                           drDB("SEIKYUMEISAI_JIDOU_PK").ToString, _
                                                           drDB("DISABLED_FLG").ToString, _
                                                           " ", _
                                                           drDB("JUGYOUINWAKJIDOU_KBN").ToString, _
                                                           drDB("YOBI_01").ToString, _
                                                           drDB("NINTEI_KBN").ToString})
                        Loop
                        If k = 0 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加24：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        ' Released before the billing-month query creates new ones.
                        cmdDB.Dispose()
                        If drDB IsNot Nothing Then
                            drDB.Close()
                        End If
                        '請求日が対象年月のものを追加する処理
                        'SQL文の作成(児童)
                        strSql = New StringBuilder
                        ' Identical to the child billing-month query in the pass above, keyed only
                        ' by facility and the chosen month.
                        strSql.Append("SELECT * FROM ")
                        strSql.Append("( ")
                        strSql.Append("SELECT ")
                        strSql.Append("T_SEIKYUM_J_M.NINTEISHO_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.SEIKYU_SBT, ")
                        strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE, ")
                        strSql.Append("T_SEIKYUM_J_M.HAN_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.JIDOU_NAME, ")
                        strSql.Append("T_SEIKYUM_J_M.SAGAKU_GOUKEIGAKU_JIDOU, ")
                        strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.SEIKYU_DATE, ")
                        strSql.Append("T_SEIKYUM_J_M.RIREKI_NO, ")
                        strSql.Append("T_SEIKYUM_J_M.SEIKYUMEISAI_JIDOU_PK,")
                        strSql.Append("T_SEIKYUM_J_M.DISABLED_FLG,")
                        strSql.Append("T_SEIKYUM_J_M.JUGYOUINWAKJIDOU_KBN,")
                        strSql.Append("T_SEIKYUM_J_M.YOBI_01,")
                        strSql.Append("T_SEIKYUM_J_M.NINTEI_KBN,")
                        strSql.Append("M_SHISETSUJOHO.SHISETSU_NAME ")
                        strSql.Append("FROM T_SEIKYUM_J_M ,M_SHISETSUJOHO ")
                        strSql.Append("WHERE T_SEIKYUM_J_M.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
                        strSql.Append("T_SEIKYUM_J_M.SHISETSU_NO = @SHISETSU_NO AND ")
                        strSql.Append("T_SEIKYUM_J_M.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') AND ")
                        strSql.Append("TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                        strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                        strSql.Append(") A ")
                        strSql.Append("WHERE RIREKI_NO IN ")
                        strSql.Append("( ")
                        strSql.Append("SELECT MAX(RIREKI_NO) ")
                        strSql.Append("FROM T_SEIKYUM_J_M ")
                        strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                        strSql.Append("SEIKYU_DATE IS NOT NULL AND ")
                        strSql.Append("TO_CHAR(SEIKYU_DATE, 'YYYY/MM') = ")
                        strSql.Append("'" & txtSeikyuYMD2.Value.Year & "/" & txtSeikyuYMD2.Value.Month.ToString("00") & "' ")
                        ' Correlates on the certificate number, as in the earlier child
                        ' billing-month query.
                        strSql.Append("AND NINTEISHO_NO =A.NINTEISHO_NO ")
                        strSql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        strSql.Append(")")
                        'SQL文の設定
                        cmdDB = New NpgsqlCommand(strSql.ToString, cnDB)
                        ' Only @SHISETSU_NO is bound.
                        cmdDB.Parameters.AddWithValue("@SHISETSU_NO", If(aryJidouData_Null(2, k), ""))
                        drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                        If k = 0 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加25：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        Do Until drDB.Read = False
                            Dim strTaishouYm As String = drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月"
                            Dim strShiseticu As String = drDB("SHISETSU_NO")
                            Dim blnDataSonzai As Boolean = False
                            For iTemp As Integer = 0 To dtTable.Rows.Count - 1
                                ' The certificate number is part of the key here, as in the
                                ' earlier child pass, so duplicates are judged per child.
                                If strTaishouYm = dtTable.Rows(iTemp).Item("TAISHOUYM") And drDB("NINTEISHO_NO") = dtTable.Rows(iTemp).Item("JIDOUCD") And strShiseticu = dtTable.Rows(iTemp).Item("SHISETSUCD") Then
                                    blnDataSonzai = True
                                    Exit For
                                End If
                            Next
                            ' Checks only aryJidouData_Null entries for a ticked match on month
                            ' and facility.
                            For iTemp As Integer = 0 To intJidouData_Null - 1
                                If IsSentakuChecked(aryJidouData_Null(0, iTemp), aryJidouData_Null(1, iTemp), aryJidouData_Null(2, iTemp)) _
                                    AndAlso (drDB("SHIKYUTAISYO_DATE") = aryJidouData_Null(0, iTemp) _
                                    And drDB("SHISETSU_NO") = aryJidouData_Null(2, iTemp)) Then
                                    blnDataSonzai = True
                                    Exit For
                                End If
                            Next
                            ' Added with the "1" mark when neither check matched.
                            If blnDataSonzai = False Then
                                dtTable.Rows.Add(New Object() {0, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(drDB("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                                                               DSet("025003", drDB("SEIKYU_SBT").ToString, False, 0), _
                                                               drDB("HAN_NO").ToString, _
                                                               JIDOU_NM, _
                                                               drDB("NINTEISHO_NO").ToString, _
                                                               drDB("JIDOU_NAME").ToString, _
                                                               KinGakuChk(drDB("SAGAKU_GOUKEIGAKU_JIDOU").ToString), _
                                                               drDB("SHISETSU_NO").ToString, _
                                                               drDB("SHISETSU_NAME").ToString, _
                                                               drDB("SEIKYU_DATE").ToString, _
                                                               drDB("RIREKI_NO").ToString, _
                                                               drDB("SHIKYUTAISYO_DATE").ToString, _
                                                               drDB("SEIKYUMEISAI_JIDOU_PK").ToString, _
                                                               drDB("DISABLED_FLG").ToString, _
                                                               "1", _
                                                               drDB("JUGYOUINWAKJIDOU_KBN").ToString, _
                                                               drDB("YOBI_01").ToString, _
                                                               drDB("NINTEI_KBN").ToString})
                            End If
                        Loop
                        If k = 1 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加28：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        ' Released at the end of each entry.
                        cmdDB.Dispose()
                        drDB.Close()
                    End If
                Next
            Catch ex As Exception
                ' Any failure in the read phase lands here, including a non-numeric version or a
                ' SHIKYUTAISYO_DATE too short for Substring.
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, _
                                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The message text is also written to the debug log with the user id.
                LogClass.OutDebugLog(Module1.strUser_Id + " " + ex.Message, "")
                ' The rows collected so far are thrown away. The confirmation grid is filled only
                ' after this Try, so nothing from a failed click reaches it.
                dtTable.Clear()
                Me.Cursor = Cursors.Default
                ' Finally still runs before the method returns, so the reader and connection are
                ' closed.
                Exit Sub
            Finally
                ' cmdDB was created with New when declared, so Dispose here never runs on Nothing,
                ' even when Open fails.
                cmdDB.Dispose()
                '後処理
                If drDB IsNot Nothing Then
                    ' Closes a reader that is still open when an exception occurred mid-loop.
                    drDB.Close()
                End If
                'データベースへの接続を閉じる
                cnDB.Close()
            End Try
            ' Marks the end of the read phase. The list has not been changed yet.
            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加29：" + Format(Now, "yyyyMMddHHmmssfff"), "")
            '請求日、施設順でソートする
            Dim row() = dtTable.Select("", "SHISETSUCD ASC, TAISHOUYM_SORT DESC, JIDOUCD ASC")

            '請求データ内容確認のチェック
            Dim dtSeikyu As DateTime
            ' Rebuilt from txtSeikyuYMD2 for every ticked row, although its value does not change
            ' inside the loop.
            Dim dtSeikyuTsuika As DateTime
            ' The date check runs over the grid's ticked rows, not over dtTable, so it applies
            ' even when the queries found nothing.
            For iRow = 0 To dgvDataSentaku.RowCount - 1
                If dgvDataSentaku(0, iRow).Value = 1 Then
                    ' Parses column 1 of the grid as a date. The comparison below uses the whole
                    ' value.
                    dtSeikyu = DateTime.Parse(dgvDataSentaku(1, iRow).Value)
                    ' Built as year, "年", two-digit month and "月", then parsed to a date for the
                    ' comparison below.
                    dtSeikyuTsuika = DateTime.Parse(txtSeikyuYMD2.Value.Year & "年" + txtSeikyuYMD2.Value.Month.ToString("00") & "月")
                    ' Only a billing month strictly earlier fails, so a billing month equal to the
                    ' target month passes. Example: target month 8 with billing month 7 of the
                    ' same year fails, while billing month 8 passes.
                    If dtSeikyuTsuika < dtSeikyu Then
                        ' Exit Sub skips the cursor reset at the end, so it is reset here before
                        ' the message.
                        Me.Cursor = Cursors.Default
                        ' Only the first offending row is reported, since Exit Sub below ends the
                        ' loop.
                        MsgBox("対象年月が請求年月日より未来日付の請求はできません。", MsgBoxStyle.Exclamation, "エラー")
                        ' The collected rows are dropped so the next click starts from an empty
                        ' dtTable.
                        dtTable.Clear()
                        Exit Sub
                    End If
                End If
            Next
            ' Marks the end of the date check.
            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加30：" + Format(Now, "yyyyMMddHHmmssfff"), "")
            '一覧と選択データを突き合わせデータの重複チェック
            For i As Integer = 0 To row.Count - 1
                ' Column 1 holds the "yyyy年M月" text, the same format the grid's date is turned
                ' into below.
                Dim dgvTaishoYM As String = row(i).Item(1).ToString
                ' Column 8 holds the facility number, matched against column 8 of the confirmation
                ' grid.
                Dim dgvShisetsuCode As String = row(i).Item(8).ToString
                ' Every new row is checked against every listed row. The check uses month and
                ' facility only, so another version or another child of a listed facility and
                ' month also counts as already added.
                For k As Integer = 0 To dgvDataKakunin.RowCount - 1
                    '対象年月　施設が一致した場合
                    If dgvTaishoYM = Format(CDate(dgvDataKakunin(1, k).Value), "yyyy年M月") _
                       And dgvShisetsuCode = dgvDataKakunin(8, k).Value Then
                        ' The cursor is reset here because Exit Sub below skips the reset at the
                        ' end.
                        Me.Cursor = Cursors.Default
                        ' The details shown come from the row already listed, including its
                        ' version in column 3.
                        MessageBox.Show("施設・事業所番号：" & dgvDataKakunin(8, k).Value & vbCrLf & _
                                        "施設・事業所名  ：" & dgvDataKakunin(9, k).Value & vbCrLf & _
                                        "対象年月        ：" & dgvDataKakunin(1, k).Value & vbCrLf & _
                                        "版　　　        ：" & dgvDataKakunin(3, k).Value & "版" & _
                                        "のデータが既に追加済です。", _
                                        "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' One clash cancels the whole addition, so no row of this click is listed.
                        dtTable.Clear()
                        Exit Sub
                    End If
                Next
            Next
            ' Marks the end of the duplicate check. Rows are added to the grid next.
            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加31：" + Format(Now, "yyyyMMddHHmmssfff"), "")
            ' Collects certificate numbers of skipped children as ", 'A', 'B'"; the text always
            ' starts with ", " once anything is added.
            p市外児童１号の認定証番号 = ""
            '一覧データに選択データを追加する
            For n As Integer = 0 To row.Count - 1
                ' Fresh DataSets are created for each row and filled by the master lookups for
                ' that row's month and facility.
                Dim dsShisetsu As New DataSet
                Dim dsJidou1 As New DataSet
                Dim dsJidou2 As New DataSet
                ' The facility number also drives the CityCode comparison below.
                Dim shisetsuCD As String = row(n).Item(8).ToString()
                ' CDate parses the "yyyy年M月" display text back to the first day of that month for
                ' the master lookups.
                Dim dtSinsaSeikyu As Date = CDate(row(n).Item(1).ToString())
                ' Read from column 18 only for rows that get code 3 or 1 through the city branch.
                ' It stays empty otherwise.
                Dim p市内可否 As String = ""
                ' Stays empty for rows without a certificate number, so none of the skip rules
                ' below apply to facility rows.
                Dim strSeikyuCode As String = ""
                '施設・事業所の情報を取得
                '対象年月、施設・事業所番号で有効なマスタを取得する。
                If マスタ事業所情報.Get_SHISETSU_Info(dtSinsaSeikyu, shisetsuCD, dsShisetsu, dsJidou2) Then
                    ' Both tables must have rows. Otherwise the row is left out of the list
                    ' without any message.
                    If dsShisetsu.Tables(0).Rows.Count > 0 AndAlso dsJidou2.Tables(0).Rows.Count > 0 Then
                        ' Only the first master row's type is used.
                        Dim strShisetuSBT As String = dsShisetsu.Tables(0).Rows(0)("SHISETSU_SBT")
                        ' Column 5 is the certificate number. Facility rows hold "" there.
                        Dim strNinteiNo As String = row(n).Item(5).ToString()
                        '認定証番号がある場合
                        If strNinteiNo <> "" Then
                            '（指定都市）事業所番号チェック
                            Dim strShisetsuNo As String = LeftB(shisetsuCD, 4) + "0"
                            ' Read from the application settings for every row and compared with
                            ' the prefix built from the facility number above.
                            Dim strCityCode As String = ConfigurationManager.AppSettings("CityCode")
                            '市区町村コードと一致した場合
                            If strShisetsuNo = strCityCode Then
                                '児童の情報を取得できない場合は追加しない
                                If Not マスタ児童情報.Get_JIDOU_Info(dtSinsaSeikyu, shisetsuCD, strNinteiNo, dsJidou1) OrElse dsJidou1.Tables(0).Rows.Count <= 0 Then
                                    ' A child with no valid master row for that month is not
                                    ' listed and is not added to the skipped-number text.
                                    Continue For
                                End If
                                '国保連での記録識別情報
                                Dim p入所区分 As String = row(n).Item(17).ToString()
                                ' Trimmed because the value comes straight from the database
                                ' column through ToString.
                                p市内可否 = row(n).Item(18).ToString().Trim()
                                ' Column 17 is compared as the text "1".
                                If p入所区分 = "1" Then
                                    ' Code 3 when column 17 is "1", code 1 otherwise; a facility
                                    ' outside the city gets code 2.
                                    strSeikyuCode = "3"
                                Else
                                    ' Rows whose column 17 holds anything else, including an empty
                                    ' value, get code 1 and are never skipped below.
                                    strSeikyuCode = "1"
                                End If
                            Else
                                ' Code 2 rows are never skipped by the rules below.
                                strSeikyuCode = "2"
                            End If
                        End If
                        If n = 1 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加32：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        ' Only code 3 rows can be skipped. A row is skipped when its amount in
                        ' column 7 is the text "0" and the facility type rule matches. For NENREI3
                        ' any such row is skipped. For NENREI2_1, NENREI0, "05" and "06" only when
                        ' p市内可否 is "1". For "12" only when columns 16 and 17 are both "1".
                        If strSeikyuCode = "3" Then
                            ' NENREI3, NENREI2_1 and NENREI0 are compared with the master type as
                            ' they stand. The other types are literal codes.
                            If strShisetuSBT = NENREI3 Then
                                ' Compared as text, so this depends on KinGakuChk returning
                                ' exactly "0" for a zero amount.
                                If row(n).Item(7).ToString = "0" Then
                                    ' The number is appended even when it is already in the text,
                                    ' so a child skipped for two months appears twice.
                                    p市外児童１号の認定証番号 = p市外児童１号の認定証番号 + ", '" & strNinteiNo & "'"
                                    ' Continue For leaves the row out of the confirmation grid.
                                    Continue For
                                End If
                            ElseIf strShisetuSBT = NENREI2_1 OrElse _
                                    strShisetuSBT = NENREI0 OrElse _
                                    strShisetuSBT = "05" OrElse _
                                    strShisetuSBT = "06" Then
                                ' For these types the skip also needs column 18 to equal "1".
                                If p市内可否 = "1" Then
                                    ' The amount is compared as the text "0", as in the NENREI3
                                    ' branch.
                                    If row(n).Item(7).ToString = "0" Then
                                        p市外児童１号の認定証番号 = p市外児童１号の認定証番号 + ", '" & strNinteiNo & "'"
                                        Continue For
                                    End If
                                End If
                            ElseIf strShisetuSBT = "12" Then
                                ' Both flag columns must be the text "1". And evaluates both
                                ' sides.
                                If row(n).Item(16).ToString = "1" And row(n).Item(17).ToString = "1" Then
                                    If row(n).Item(7).ToString = "0" Then
                                        p市外児童１号の認定証番号 = p市外児童１号の認定証番号 + ", '" & strNinteiNo & "'"
                                        Continue For
                                    End If
                                End If
                            End If
                        End If
                        If n = 1 Then
                            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加33：" + Format(Now, "yyyyMMddHHmmssfff"), "")
                        End If
                        ' Column order must match dgvDataKakunin. Column 12 is left empty, and the
                        ' tick in column 0 is the 0 set when the row was built.
                        dgvDataKakunin.Rows.Add(New Object() {row(n).Item(0).ToString(), _
                                                              row(n).Item(1).ToString(), _
                                                              row(n).Item(2).ToString(), _
                                                              row(n).Item(3).ToString(), _
                                                              row(n).Item(4).ToString(), _
                                                              row(n).Item(5).ToString(), _
                                                              row(n).Item(6).ToString(), _
                                                              row(n).Item(7).ToString(), _
                                                              row(n).Item(8).ToString(), _
                                                              row(n).Item(9).ToString(), _
                                                              row(n).Item(SEIKYUYMD_K_NO).ToString(), _
                                                              row(n).Item(RIREKICD_K_NO).ToString(), _
                                                              "", _
                                                              row(n).Item(13).ToString(), _
                                                              row(n).Item(SAKUJOFLG_NO).ToString(), _
                                                              row(n).Item(15).ToString})
                    End If
                End If
            Next
            ' Marks the end of the copy into the confirmation grid.
            LogClass.OutDebugLog(Module1.strUser_Id + " 【請求データ作成】　追加34：" + Format(Now, "yyyyMMddHHmmssfff"), "")
            'データテーブルの行を削除
            dtTable.Clear()
        Else
            ' Reached only when no row was still ticked after the limit check.
            Me.Cursor = Cursors.Default
            MessageBox.Show("追加を行うレコードのチェックボックスにチェックを" + vbCrLf + "入れてください。", _
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Nothing was queried or added in this case.
            Exit Sub
        End If

        '一覧データが0件の場合表示回数を"0"に設定
        Me.Cursor = Cursors.Default
        ' Counts every row in the list, including earlier additions. The buttons are disabled and
        ' the message shown only when the list is empty overall.
        If dgvDataKakunin.RowCount <= 0 Then
            '全選択ボタン非活性化
            btnZenSentaku2.Enabled = False
            ' The send button follows whether the list holds any row.
            btnDataSoushin.Enabled = False
            ' The delete button is disabled together with the send and select-all buttons.
            btnSakujo.Enabled = False
            ' Shown when the list is still empty after this click, such as when every row was
            ' skipped or had no master.
            MessageBox.Show("追加レコードがありませんでした。" + vbCrLf, _
                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The method ends here. The cursor was already reset above.
            Exit Sub
        Else
            ' Enabled whenever the list holds any row, even if this click added none.
            btnDataSoushin.Enabled = True
            btnZenSentaku2.Enabled = True
            btnSakujo.Enabled = True
            ' Switches to the confirmation tab so the new rows are visible.
            tabDataSoushin.SelectedTab = tapDataKakunin
            ' Shown whenever the list is not empty, including when this click itself added no
            ' rows.
            MessageBox.Show("データを追加しました。" + vbCrLf + "「請求データ内容確認」タブを確認してください。", _
                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns the tick of the selection row matching the given yyyyMM, version and facility.
    ''' </summary>
    Private Function IsSentakuChecked(ByVal objTaishoYM As Object, ByVal objHanNo As Object, ByVal objShisetsuNo As Object) As Boolean
        ' Uses the same first-match scan as the lookups in btnTsuika_Click and returns the tick of
        ' the first grid row that matches all three keys.
        For j As Integer = 0 To dgvDataSentaku.RowCount - 1
            ' Converts column 1 to six-digit yyyyMM for comparison with column 0 of the arrays.
            Dim dtTaishoYM As String = Format(CDate(dgvDataSentaku(1, j).Value), "yyyyMM")
            Dim strHanNo As String = dgvDataSentaku(3, j).Value
            Dim strShisetsuNo As String = dgvDataSentaku(4, j).Value
            ' The parameters are Object, so these comparisons are made late-bound against the
            ' grid's text values.
            If objTaishoYM = dtTaishoYM And objHanNo = strHanNo And objShisetsuNo = strShisetsuNo Then
                ' Returns True only for a tick of 1. A row unticked to 0 by the limit check
                ' returns False.
                Return CBool(dgvDataSentaku(0, j).Value = 1)
            End If
        Next
        ' When no grid row matches, the entry counts as unticked.
        Return False
    End Function
End Class
