Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports Npgsql
Imports NpgsqlTypes
Imports System.Text
Imports Ionic.Zip

Partial Public Class Frm_CSV_Output
    Inherits Frm_Base_Main

    ''' <summary>
    ''' CSV出力前に送信結果ファイルを削除
    ''' 送信結果ファイルの存在をチェックし、存在した場合、送信結果を画面に表示
    ''' 【引数】なし
    ''' 【戻り値】 なし
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles tmrFileResult.Tick
        ' 送信結果ファイルの存在をチェックし、存在した場合、送信結果を画面に表示
        If File.Exists(strPath & "\" & RESULTFILENM) Then

            ' ファイルのシステム処理が完了するまで待機。
            Me.Invoke(New SetFocusDelegate(AddressOf Timer_Stop))
            ' Set to 1 when any result line's second field is not OK. It is checked once after all
            ' updates, so the user gets one warning rather than one per line.
            Dim TorikomiKekkaKekka As Integer = 0
            ' Blocks the thread for 200 ms before the file is opened, as the comment above says,
            ' so the writer of the result file has time to finish with it.
            Thread.Sleep(200)
            Dim checkDt As New DataTable

            '２．請求CSVデータの読込み
            Dim Strline As String()
            ' Each element holds the split fields of one result line, in file order.
            Dim MyLists As New List(Of String())
            Dim LineList As New List(Of String)
            ' Number of grid rows copied into strBui1; it bounds the outer loop below.
            Dim intRecCnt As Integer = 0
            ' Number of result lines read; it bounds the inner loop below.
            Dim CsvReadCnt As Integer = 0
            ' ReDim Preserve can only grow the last dimension, so the seven fields use the first
            ' index and the grid row uses the second.
            Dim strBui1(6, 0) As String
            ' Next version number, computed per pair as MAX(HAN_NO)+1 for the facility and month
            ' of the current result line.
            Dim dem As Long

            ' The result file is decoded as Shift_JIS and split on commas.
            Dim MyReader As New FileIO.TextFieldParser(strPath & "\" & RESULTFILENM, System.Text.Encoding.GetEncoding("Shift_JIS"))
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")

            ' Quotes are not treated as field wrappers. A quoted value keeps its quote characters,
            ' which would shift the fixed Substring offsets used below.
            MyReader.HasFieldsEnclosedInQuotes = False

            Dim i As Integer
            ' Copies the grid into strBui1 up front, so the nested loop reads plain strings
            ' instead of cells.
            For i = 0 To (dgvDataKakunin.RowCount - 1) ' Step 1
                ReDim Preserve strBui1(6, i)
                strBui1(0, i) = dgvDataKakunin.Item(8, i).Value                                                 '８種類コード
                ' A cell of the form 'YYYY年M月' becomes 'YYYY/M', which CDate reads as the first
                ' day of that month; it is then formatted as six digits yyyyMM. A cell CDate
                ' cannot parse raises an exception here.
                strBui1(1, i) = Format(CDate(Replace(Replace(dgvDataKakunin.Item(1, i).Value, "年", "/"), "月", "")), "yyyyMM")          '請求対象年月
                strBui1(2, i) = dgvDataKakunin.Item(3, i).Value                                                 '版番号
                strBui1(3, i) = dgvDataKakunin.Item(4, i).Value                                                 '送信ファイル種別区分（児童・施設）
                strBui1(4, i) = dgvDataKakunin.Item(5, i).Value                                                 '認定証番号
                ' Two columns are addressed through RIREKICD_K_NO and NEXTHAN_K_NO, the rest by
                ' fixed numbers, so reordering grid columns changes what each slot receives.
                strBui1(5, i) = dgvDataKakunin.Item(RIREKICD_K_NO, i).Value                                     '履歴区分
                strBui1(6, i) = dgvDataKakunin.Item(NEXTHAN_K_NO, i).Value                                      '限最次版区分
                intRecCnt += 1
            Next

            ' The whole result file is read into memory before any database work. An empty file
            ' leaves CsvReadCnt at 0, so no update statement runs.
            Do Until MyReader.EndOfData

                ' With quotes disabled, a comma inside a value also splits it into separate
                ' fields.
                Strline = MyReader.ReadFields()
                MyLists.Add(Strline)

                CsvReadCnt = CsvReadCnt + 1
            Loop

            '請求明細CSV出力データ更新
            Data_Koushin_Start()

            Dim int_list_Cnti As Integer
            Dim int_list_Contn As Integer
            ' Every grid row is paired with every result line, so 3 rows and 2 lines run the body
            ' 6 times. The grid row supplies version, certificate, history and kind; the result
            ' line supplies facility and month.
            For int_list_Cnti = 0 To intRecCnt - 1 Step 1

                For int_list_Contn = 0 To CsvReadCnt - 1 Step 1
                    Dim sb As New StringBuilder

                    sb.Append("SELECT ")
                    sb.Append(" MAX(HAN_NO) AS HAN ")
                    sb.Append("FROM T_SEIKYUM_KIHON ")
                    ' Field 0 of a result line packs the 13-character facility number followed by
                    ' the 6-character yyyyMM month. A field shorter than 19 characters makes
                    ' Substring throw.
                    sb.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                    sb.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' ")

                    ' A new connection is created for each pair and closed at the end of that
                    ' pair.
                    Dim cn_DH01_KEIYAKUSHA_K As New NpgsqlConnection(DBCONNECTION)
                    Dim cm_DH01_KEIYAKUSHA_K As New NpgsqlCommand
                    Dim dr_KEIYAKUSHA_K As NpgsqlDataReader = Nothing


                    cm_DH01_KEIYAKUSHA_K = New NpgsqlCommand(sb.ToString, cn_DH01_KEIYAKUSHA_K)
                    cn_DH01_KEIYAKUSHA_K.Open()
                    dr_KEIYAKUSHA_K = cm_DH01_KEIYAKUSHA_K.ExecuteReader(CommandBehavior.Default)
                    While dr_KEIYAKUSHA_K.Read()
                        ' The aggregate returns one row, so this loop runs once. For example, a
                        ' stored maximum of 2 gives dem = 3.
                        dem = Val(dr_KEIYAKUSHA_K("HAN").ToString.Trim) + 1
                    End While

                    ' Only lines whose second field equals OK update the database; any other line
                    ' only marks TorikomiKekkaKekka.
                    If MyLists(int_list_Contn)(1) = OK Then

                        Dim updSQL As New StringBuilder
                        ' One timestamp is taken per pair, so every table updated for that pair
                        ' gets the same UPDATE_TIME.
                        Dim DateNow = Now

                        ' JIDOU_NM in the kind column selects the child tables J_M, JS_CODE and
                        ' J_RIYOJ; any other value selects the facility tables S_M and SS_CODE.
                        If strBui1(3, int_list_Cnti) = JIDOU_NM Then
                            '①請求明細ヘッダー
                            updSQL = New StringBuilder
                            updSQL.Append("UPDATE T_SEIKYUM_J_M SET ")
                            ' txtSeikyuYMD2 must hold text CDate accepts; it is written as eight
                            ' digits yyyyMMdd.
                            updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                            ' HAN_NO is renumbered only when the grid version is 0. For example,
                            ' version 0 with a stored maximum of 2 moves matching rows from HAN_NO
                            ' 0 to 3. A nonzero version keeps HAN_NO and only refreshes the date
                            ' and audit columns.
                            If strBui1(2, int_list_Cnti) = 0 Then
                                updSQL.Append("HAN_NO = " & dem & ",")
                            End If
                            updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                            updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                            ' Single quotes in the user name are doubled so the SQL literal stays
                            ' closed.
                            updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                            updSQL.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                            updSQL.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' AND ")
                            ' Rows are matched on the grid's version as it was before this
                            ' statement. SET HAN_NO and WHERE HAN_NO in one UPDATE do not clash,
                            ' because the WHERE clause sees the old value.
                            updSQL.Append("HAN_NO = " & strBui1(2, int_list_Cnti) & " AND ")
                            ' p市外児童１号の認定証番号 is appended right after the closing quote of the
                            ' grid's certificate number. It must therefore add nothing, or start
                            ' with a comma followed by quoted numbers.
                            updSQL.Append("NINTEISHO_NO IN('" & strBui1(4, int_list_Cnti) & "'" & p市外児童１号の認定証番号 & ") AND ")
                            updSQL.Append("RIREKI_NO = " & strBui1(5, int_list_Cnti) & "")
                            '請求明細ヘッダー更新
                            If Not (Data_Koushin(updSQL.ToString)) Then
                                ' A failed update ends the handler here, before Data_Koushin_End,
                                ' the file deletion and the completion dialog.
                                Exit Sub
                            End If

                            '②要望児明細
                            '②－①請求明細ヘッダー更新
                            updSQL = New StringBuilder
                            ' Same filter and version rule as the header, so the code rows of one
                            ' certificate stay on the same version as their header.
                            updSQL.Append("UPDATE T_SEIKYUM_JS_CODE SET ")
                            updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")

                            If strBui1(2, int_list_Cnti) = 0 Then
                                updSQL.Append("HAN_NO = " & dem & ",")
                            End If
                            updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                            updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                            updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                            updSQL.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                            updSQL.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' AND ")
                            updSQL.Append("HAN_NO = " & strBui1(2, int_list_Cnti) & " AND ")
                            updSQL.Append("NINTEISHO_NO IN('" & strBui1(4, int_list_Cnti) & "'" & p市外児童１号の認定証番号 & ") AND ")
                            updSQL.Append("RIREKI_NO = " & strBui1(5, int_list_Cnti) & "")
                            '請求明細ヘッダー更新
                            If Not (Data_Koushin(updSQL.ToString)) Then
                                Exit Sub
                            End If

                            '③要望明細
                            '③－①請求明細ヘッダー更新
                            updSQL = New StringBuilder
                            ' Third child table, again with the identical filter, so all three
                            ' child tables move together.
                            updSQL.Append("UPDATE T_SEIKYUM_J_RIYOJ SET ")
                            updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                            If strBui1(2, int_list_Cnti) = 0 Then
                                updSQL.Append("HAN_NO = " & dem & ",")

                            End If
                            updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                            updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                            updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                            updSQL.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                            updSQL.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' AND ")
                            updSQL.Append("HAN_NO = " & strBui1(2, int_list_Cnti) & " AND ")
                            updSQL.Append("NINTEISHO_NO IN('" & strBui1(4, int_list_Cnti) & "'" & p市外児童１号の認定証番号 & ") AND ")
                            updSQL.Append("RIREKI_NO = " & strBui1(5, int_list_Cnti) & "")
                            '請求明細ヘッダー更新
                            If Not (Data_Koushin(updSQL.ToString)) Then
                                Exit Sub
                            End If
                        Else
                            '①請求明細ヘッダー
                            updSQL = New StringBuilder
                            ' The facility header filter has no certificate clause, so every row
                            ' for the facility, month, version and history is touched.
                            updSQL.Append("UPDATE T_SEIKYUM_S_M SET ")
                            updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                            If strBui1(2, int_list_Cnti) = 0 Then
                                updSQL.Append("HAN_NO = " & dem & ",")

                            End If
                            updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                            updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                            updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                            updSQL.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                            updSQL.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' AND ")
                            updSQL.Append("HAN_NO = " & strBui1(2, int_list_Cnti) & " AND ")
                            updSQL.Append("RIREKI_NO = " & strBui1(5, int_list_Cnti) & "")
                            '請求明細ヘッダー更新
                            If Not (Data_Koushin(updSQL.ToString)) Then
                                Exit Sub
                            End If

                            '②要望児明細
                            '②－①請求明細ヘッダー更新
                            updSQL = New StringBuilder
                            updSQL.Append("UPDATE T_SEIKYUM_SS_CODE SET ")
                            ' This facility table receives the entered date in TORIKOMI_DATE
                            ' rather than SEIKYU_DATE.
                            updSQL.Append("TORIKOMI_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                            If strBui1(2, int_list_Cnti) = 0 Then
                                updSQL.Append("HAN_NO = " & dem & ",")

                            End If
                            updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                            updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                            updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                            updSQL.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                            updSQL.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' AND ")
                            updSQL.Append("HAN_NO = " & strBui1(2, int_list_Cnti) & " AND ")
                            updSQL.Append("RIREKI_NO = " & strBui1(5, int_list_Cnti) & "")
                            '請求明細ヘッダー更新

                            If Not (Data_Koushin(updSQL.ToString)) Then
                                Exit Sub
                            End If

                        End If


                        '④請求管理マスタ
                        updSQL = New StringBuilder
                        ' The master table is updated after the detail tables for both kinds. Only
                        ' its version and audit fields are set here; no date column is written.
                        updSQL.Append("UPDATE T_SEIKYUM_KIHON SET ")
                        ' With version 0 the master gets the same dem as its detail tables, which
                        ' keeps master and details on one version number.
                        If strBui1(2, int_list_Cnti) = 0 Then
                            updSQL.Append("HAN_NO = " & dem & ",")

                        End If
                        updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                        updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                        updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                        updSQL.Append("WHERE SHISETSU_NO = '" & MyLists(int_list_Contn)(0).Substring(0, 13) & "' AND ")
                        updSQL.Append("SHIKYUTAISYO_DATE = '" & MyLists(int_list_Contn)(0).Substring(13, 6) & "' AND ")
                        updSQL.Append("HAN_NO = " & strBui1(2, int_list_Cnti) & " AND ")
                        updSQL.Append("RIREKI_NO = " & strBui1(5, int_list_Cnti) & "")
                        '請求管理マスタ更新
                        If Not (Data_Koushin(updSQL.ToString)) Then
                            ' Same early return as above: the session is not ended and the dialog
                            ' is not completed.
                            Exit Sub
                        End If

                    Else

                        ' A line whose status is not OK writes nothing; it only raises the flag
                        ' for the warning after the loops.
                        TorikomiKekkaKekka = 1
                    End If
                    ' The command, reader and connection of this pair are released before the next
                    ' pair opens its own.
                    cm_DH01_KEIYAKUSHA_K.Dispose()
                    If dr_KEIYAKUSHA_K IsNot Nothing Then
                        dr_KEIYAKUSHA_K.Close()
                    End If
                    cn_DH01_KEIYAKUSHA_K.Close()
                Next
            Next

            ' Reached only when every Data_Koushin call in the loops returned True.
            LogClass.OutDebugLog(strUser_Id & " 【請求明細CSV出力】　", "")
            ' Ends the update session begun by Data_Koushin_Start, once all pairs are done.
            Data_Koushin_End()

            ' The bar is set to its maximum, then switched to Continuous so it shows as a solid
            ' full bar.
            FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
            FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous

            ' Deletes every .csv file in strPath, whatever its role, once the results have been
            ' stored.
            Dim strDel As String() = Directory.GetFiles(strPath, "*.csv")
            For Each strData2 As String In strDel
                File.Delete(strData2)
            Next

            MyReader.Dispose()

            ' One message covers all failed lines and points the user to the result file for
            ' details.
            If TorikomiKekkaKekka = 1 Then
                MessageBox.Show("正しく送信を行えなかったデータが存在します。" & vbCrLf & "送信結果ファイルを確認してください。", "情報",
                                                        MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            ' The completion text and the enabled OK button are set only on this path; an early
            ' Exit Sub above leaves the dialog without them.
            FrmDialogProgress.lblMessage1.Text = "データ送信が完了しました。"
            FrmDialogProgress.lblMessage2.Text = "「OK」ボタンを押すとメニュー画面へ戻ります。"

            FrmDialogProgress.lblBaseHeader.Text = "データ送信完了"
            'データ送信完了後に完了ボタンをアクティブ
            FrmDialogProgress.btnOK.Enabled = True
            FrmDialogProgress.btnOK.Focus()
        End If

    End Sub

    ''' <summary>
    ''' タイマー開始
    ''' 【引数】なし
    ''' 【戻り値】 なし
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Timer_Start()
        ' Starts polling: each tick of tmrFileResult runs Timer1_Tick, which checks for the result
        ' file.
        tmrFileResult.Start()
    End Sub

    ''' <summary>
    ''' タイマー停止
    ''' 【引数】なし
    ''' 【戻り値】 なし
    ''' </summary>
    Private Sub Timer_Stop()
        ' Called from Timer1_Tick through Me.Invoke, so the timer is stopped on the form's thread
        ' before the file is processed and the check does not run again for the same file.
        tmrFileResult.Stop()
    End Sub

    ''' <summary>
    ''' Handles both month pickers. Assigning the text 'yyyy/MM/01' through late binding resets the
    ''' day to 1 and drops the time, so only year and month carry meaning. The extra ValueChanged
    ''' this raises assigns the same value again.
    ''' </summary>
    Private Sub DatetimePicker_ValueChanged(sender As Object, e As EventArgs) Handles dtpKaishiYM.ValueChanged,
                                                                                      dtpSyuryoYM.ValueChanged
        '年月だけ選択になるよう調整
        sender.Value = Format(sender.Value, "yyyy/MM") & "/01"
    End Sub

    ''' <summary>
    ''' Progress reports get no handling; the shown code only fills the bar to its maximum when work
    ''' completes.
    ''' </summary>
    Private Sub bgwBackgroundWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgwBackgroundWorker.ProgressChanged
    End Sub

    Private Sub bgwBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwBackgroundWorker.RunWorkerCompleted
        ' Only flag 0 runs the version update here. Any other value makes this handler do nothing;
        ' the shown send path is completed in Timer1_Tick once the result file appears.
        If intDataTransmissionFlg = 0 Then
            ' Runs after the worker has finished, so the grid and txtSeikyuYMD2 are read in their
            ' final state.
            SeikyuYM_Han_UPDATE()

            FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
            FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous
            FrmDialogProgress.lblMessage1.Text = "データ作成が完了しました。"
            FrmDialogProgress.lblMessage2.Text = "「OK」ボタンを押すとメニュー画面へ戻ります。"

            FrmDialogProgress.lblBaseHeader.Text = "データ作成完了"
            'データ作成完了後に完了ボタンをアクティブ
            FrmDialogProgress.btnOK.Enabled = True
            FrmDialogProgress.btnOK.Focus()
        End If

    End Sub

    ''' <summary>
    ''' 処理完了後、請求版番号を１加算
    ''' 【引数】なし
    ''' 【戻り値】 なし
    ''' </summary>
    Private Sub SeikyuYM_Han_UPDATE()
        '請求明細CSV出力データ抽出
        Dim cn_As_DH01_KEIYAKUSHA As New NpgsqlConnection(DBCONNECTION)
        Dim cm_As_DH01_KEIYAKUSHA As New NpgsqlCommand
        Dim dr_As_KEIYAKUSHA As NpgsqlDataReader = Nothing

        Dim checkDt As New DataTable
        '２．請求CSVデータの読込み
        Dim strBui(6, 0) As String
        ' Holds the number of grid rows copied, which bounds the loop below.
        Dim CsvReadCnt As Integer = 0
        Dim dem As Long
        Dim i As Integer
        For i = 0 To (dgvDataKakunin.RowCount - 1) ' Step 1
            ReDim Preserve strBui(6, i)
            ' Same layout as strBui1 in Timer1_Tick, but here column 8 and the converted month are
            ' used directly as the facility and month filter.
            strBui(0, i) = dgvDataKakunin.Item(8, i).Value                                                 '８種類コード
            strBui(1, i) = Format(CDate(Replace(Replace(dgvDataKakunin.Item(1, i).Value, "年", "/"), "月", "")), "yyyyMM")          '請求対象年月
            strBui(2, i) = dgvDataKakunin.Item(3, i).Value                                                 '版番号
            strBui(3, i) = dgvDataKakunin.Item(4, i).Value                                                 '送信ファイル種別区分（児童・施設）
            strBui(4, i) = dgvDataKakunin.Item(5, i).Value                                                 '認定証番号
            strBui(5, i) = dgvDataKakunin.Item(RIREKICD_K_NO, i).Value                                     '履歴区分
            strBui(6, i) = dgvDataKakunin.Item(NEXTHAN_K_NO, i).Value                                  '限最次版区分
            CsvReadCnt = CsvReadCnt + 1
        Next

        Dim int_list_Cnti As Integer
        Dim int_list_Contn As Integer
        Try
            ' One connection, opened once, serves every MAX query in the loop; the updates
            ' themselves go through Data_Koushin.
            cn_As_DH01_KEIYAKUSHA.Open()

            '請求明細CSV出力データ更新
            Data_Koushin_Start()

            ' Each grid row is processed exactly once. No result file or OK status is involved, so
            ' every row is updated.
            For int_list_Cnti = 0 To CsvReadCnt - 1 Step 1
                Dim sb As New StringBuilder

                sb.Append("SELECT ")
                sb.Append(" MAX(HAN_NO) AS HAN  ")
                sb.Append("FROM T_SEIKYUM_KIHON ")
                sb.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                sb.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "'  ")

                cm_As_DH01_KEIYAKUSHA = New NpgsqlCommand(sb.ToString, cn_As_DH01_KEIYAKUSHA)
                dr_As_KEIYAKUSHA = cm_As_DH01_KEIYAKUSHA.ExecuteReader(CommandBehavior.Default)
                While dr_As_KEIYAKUSHA.Read()

                    ' Same rule as in Timer1_Tick: a stored maximum of 4 gives dem = 5.
                    dem = (Val(dr_As_KEIYAKUSHA("HAN").ToString.Trim) + 1)

                End While
                cm_As_DH01_KEIYAKUSHA.Dispose()

                Dim updSQL As New StringBuilder
                Dim DateNow = Now

                ' Same table choice as in Timer1_Tick: JIDOU_NM selects the child tables, any
                ' other value the facility tables.
                If strBui(3, int_list_Cnti) = JIDOU_NM Then
                    '①請求明細ヘッダー
                    updSQL = New StringBuilder
                    updSQL.Append("UPDATE T_SEIKYUM_J_M SET ")
                    updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                    If strBui(2, int_list_Cnti) = 0 Then
                        updSQL.Append("HAN_NO = " & dem & ",")
                        ' Unlike Timer1_Tick, renumbering a version-0 child header also resets
                        ' ER_FLG and KAGO_FLG to 0.
                        updSQL.Append("ER_FLG = 0,")
                        updSQL.Append("KAGO_FLG = 0,")
                    End If
                    updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                    updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                    updSQL.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                    updSQL.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "' AND ")
                    updSQL.Append("HAN_NO = " & strBui(2, int_list_Cnti) & " AND ")
                    updSQL.Append("NINTEISHO_NO IN('" & strBui(4, int_list_Cnti) & "'" & p市外児童１号の認定証番号 & ") AND ")
                    updSQL.Append("RIREKI_NO = " & strBui(5, int_list_Cnti) & "")
                    '請求明細ヘッダー更新
                    If Not (Data_Koushin(updSQL.ToString)) Then
                        ' Exit Sub inside Try still runs the Finally block, which releases the
                        ' command, reader and connection, but Data_Koushin_End is skipped.
                        Exit Sub
                    End If

                    '②要望児明細
                    '②－①請求明細ヘッダー更新
                    updSQL = New StringBuilder
                    ' The code table shares the header's filter, so its rows follow the header to
                    ' the new version.
                    updSQL.Append("UPDATE T_SEIKYUM_JS_CODE SET ")
                    updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")

                    If strBui(2, int_list_Cnti) = 0 Then
                        updSQL.Append("HAN_NO = " & dem & ",")

                    End If
                    updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                    updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                    updSQL.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                    updSQL.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "' AND ")
                    updSQL.Append("HAN_NO = " & strBui(2, int_list_Cnti) & " AND ")
                    updSQL.Append("NINTEISHO_NO IN('" & strBui(4, int_list_Cnti) & "'" & p市外児童１号の認定証番号 & ") AND ")
                    updSQL.Append("RIREKI_NO = " & strBui(5, int_list_Cnti) & "")
                    '請求明細ヘッダー更新
                    If Not (Data_Koushin(updSQL.ToString)) Then
                        Exit Sub
                    End If

                    '③要望明細
                    '③－①請求明細ヘッダー更新
                    updSQL = New StringBuilder
                    updSQL.Append("UPDATE T_SEIKYUM_J_RIYOJ SET ")
                    updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                    If strBui(2, int_list_Cnti) = 0 Then
                        updSQL.Append("HAN_NO = " & dem & ",")

                    End If
                    updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                    updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                    updSQL.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                    updSQL.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "' AND ")
                    updSQL.Append("HAN_NO = " & strBui(2, int_list_Cnti) & " AND ")
                    updSQL.Append("NINTEISHO_NO IN('" & strBui(4, int_list_Cnti) & "'" & p市外児童１号の認定証番号 & ") AND ")
                    updSQL.Append("RIREKI_NO = " & strBui(5, int_list_Cnti) & "")
                    '請求明細ヘッダー更新
                    If Not (Data_Koushin(updSQL.ToString)) Then
                        Exit Sub
                    End If
                Else
                    '①請求明細ヘッダー
                    updSQL = New StringBuilder
                    updSQL.Append("UPDATE T_SEIKYUM_S_M SET ")
                    updSQL.Append("SEIKYU_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                    If strBui(2, int_list_Cnti) = 0 Then
                        updSQL.Append("HAN_NO = " & dem & ",")
                        ' The facility header resets the same two flags when its version is
                        ' renumbered.
                        updSQL.Append("ER_FLG = 0,")
                        updSQL.Append("KAGO_FLG = 0,")
                    End If
                    updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                    updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                    updSQL.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                    updSQL.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "' AND ")
                    updSQL.Append("HAN_NO = " & strBui(2, int_list_Cnti) & " AND ")
                    updSQL.Append("RIREKI_NO = " & strBui(5, int_list_Cnti) & "")
                    '請求明細ヘッダー更新
                    If Not (Data_Koushin(updSQL.ToString)) Then
                        Exit Sub
                    End If

                    '②要望児明細
                    '②－①請求明細ヘッダー更新
                    updSQL = New StringBuilder
                    updSQL.Append("UPDATE T_SEIKYUM_SS_CODE SET ")
                    ' As in Timer1_Tick, this facility table stores the entered date in
                    ' TORIKOMI_DATE.
                    updSQL.Append("TORIKOMI_DATE = '" & Format(CDate(txtSeikyuYMD2.Text), "yyyyMMdd") & "',")
                    If strBui(2, int_list_Cnti) = 0 Then
                        updSQL.Append("HAN_NO = " & dem & ",")

                    End If
                    updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                    updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                    updSQL.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                    updSQL.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "' AND ")
                    updSQL.Append("HAN_NO = " & strBui(2, int_list_Cnti) & " AND ")
                    updSQL.Append("RIREKI_NO = " & strBui(5, int_list_Cnti) & "")
                    '請求明細ヘッダー更新
                    If Not (Data_Koushin(updSQL.ToString)) Then
                        Exit Sub
                    End If
                End If


                '④請求管理マスタ
                updSQL = New StringBuilder
                ' The master is updated last for each row, with the same dem as its details when
                ' the version is 0.
                updSQL.Append("UPDATE T_SEIKYUM_KIHON SET ")
                If strBui(2, int_list_Cnti) = 0 Then
                    updSQL.Append("HAN_NO = " & dem & ",")

                End If
                updSQL.Append("UPDATE_TIME = '" & DateNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                updSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                updSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "'")
                updSQL.Append("WHERE SHISETSU_NO = '" & strBui(0, int_list_Cnti) & "' AND ")
                updSQL.Append("SHIKYUTAISYO_DATE = '" & strBui(1, int_list_Cnti) & "' AND ")
                updSQL.Append("HAN_NO = " & strBui(2, int_list_Cnti) & " AND ")
                updSQL.Append("RIREKI_NO = " & strBui(5, int_list_Cnti) & "")
                '請求管理マスタ更新
                If Not (Data_Koushin(updSQL.ToString)) Then
                    Exit Sub
                End If
                ' Releases this iteration's command and reader; the Finally block repeats this for
                ' whatever was opened last.
                cm_As_DH01_KEIYAKUSHA.Dispose()
                If dr_As_KEIYAKUSHA IsNot Nothing Then
                    dr_As_KEIYAKUSHA.Close()
                End If
            Next

            LogClass.OutDebugLog(strUser_Id & " 【請求明細CSV出力】　", "")
            ' Ends the update session only after every grid row has been written.
            Data_Koushin_End()
        Catch ex As Exception

            ' Any exception, from the SELECT, a date conversion or the update calls, is shown and
            ' logged, and the method returns.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Exit Sub
        Finally
            ' Disposing a command the loop already disposed has no further effect.
            cm_As_DH01_KEIYAKUSHA.Dispose()
            If dr_As_KEIYAKUSHA IsNot Nothing Then
                dr_As_KEIYAKUSHA.Close()
            End If
            ' Closes the single shared connection whether the loop finished or failed.
            cn_As_DH01_KEIYAKUSHA.Close()
        End Try
    End Sub

    Private Sub txtHan_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHan.KeyPress
        ' Only digits 0–9 and Backspace reach the box; setting Handled drops any other typed key.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtHan_Leave(sender As Object, e As EventArgs) Handles txtHan.Leave
        If txtHan.Text = vbNullString Then
            ' A blank box is filled with 0 when focus leaves, so the version field is not left
            ' blank. With Option Strict Off the integer is converted to the text "0".
            txtHan.Text = 0
        End If
    End Sub
End Class
