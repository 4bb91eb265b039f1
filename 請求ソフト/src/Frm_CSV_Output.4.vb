' Validates facility master validity periods, exports rows flagged for deletion display to an
' error CSV, and then starts data creation or data sending in a background worker behind a modal
' progress dialog. The send handler first gathers office numbers from column 8 of the confirmation
' grid and queries M_SHISETSUJOHO for each one, stopping at the first bad period. It asks for
' confirmation and starts bgwBackgroundWorker only when no period error occurs and no flagged row
' exists. The other handlers toggle the checkbox column of the two grids and delete checked rows
' from the confirmation grid.
Imports System.Text
Imports Npgsql
Imports System.IO

Partial Public Class Frm_CSV_Output
    Inherits Frm_Base_Main

    '削除表示フラグのカラム番号

    'OK判定値

    'プログレスフォーム

    Private Sub btnDataSoushin_Click(sender As Object, e As EventArgs) Handles btnDataSoushin.Click

        Dim strMessage As String = ""                               'データ作成確認メッセージに表示する文字列
        Dim intPrintNo As Integer = 0                               'CSV出力用の番号
        Dim strErrCSV_Name As String = "CSVエラー.csv"              'CSV_Name

        Dim strTekiyou_Start() As String
        Dim strTekiyou_End() As String

        ' intDataTransmissionFlg 0 means creation and any other value means sending; the same flag
        ' later picks the progress dialog wording.
        If intDataTransmissionFlg = 0 Then                          'データ作成　時
            strMessage = "データ作成を行います。よろしいですか？"
        Else                                                        'データ送信　時
            strMessage = "データ送信を行います。よろしいですか？"
        End If

        ' A number is added only when it differs from the last stored one, so only consecutive
        ' repeats are merged; rows A, A, B, A give A, B, A and JigyousyoCnt 2, and A is then
        ' checked twice.
        Dim aryJigyousyoNo(0) As String

        Dim JigyousyoCnt As Integer = 0

        '----------------------------------------------------------------------------------------
        '　データグリッドビュー 確認画面にある事業所番号をセットする 
        '----------------------------------------------------------------------------------------

        For intIndex As Integer = 0 To dgvDataKakunin.Rows.Count - 1

            If intIndex = 0 Then

                aryJigyousyoNo(JigyousyoCnt) = dgvDataKakunin(8, intIndex).Value.ToString

            ElseIf intIndex > 0 Then

                If aryJigyousyoNo(JigyousyoCnt) <> dgvDataKakunin(8, intIndex).Value.ToString Then

                    JigyousyoCnt = JigyousyoCnt + 1
                    ReDim Preserve aryJigyousyoNo(JigyousyoCnt)
                    aryJigyousyoNo(JigyousyoCnt) = dgvDataKakunin(8, intIndex).Value.ToString

                End If

            End If

        Next

        '変換エラーチェック
        Dim NpgsqlCon As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim NpgsqlCom As New NpgsqlCommand
        Dim NpgsqlRd As NpgsqlDataReader = Nothing
        Dim blnChk As Boolean = False

        Try

            ' The one connection object is opened at the start and closed at the end of each
            ' iteration, so it is reused across offices.
            For cnt As Integer = 0 To JigyousyoCnt

                NpgsqlCon.Open()

                Dim sql As New StringBuilder

                ' A null start or end becomes the string '999999', which is enough for that row to
                ' pass the start-not-after-end test against any smaller string.
                sql.Append("SELECT coalesce(SHISETSU_TEKIYOU_START,'999999') AS ""SHISETSU_TEKIYOU_START"", coalesce(SHISETSU_TEKIYOU_END,'999999') AS ""SHISETSU_TEKIYOU_END"" ")
                sql.Append("FROM M_SHISETSUJOHO ")
                sql.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                sql.Append("ORDER BY SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END ASC ")

                NpgsqlCom = New NpgsqlCommand(sql.ToString, NpgsqlCon)
                NpgsqlCom.Parameters.AddWithValue("@SHISETSU_NO", aryJigyousyoNo(cnt))
                NpgsqlRd = NpgsqlCom.ExecuteReader(CommandBehavior.Default)

                ' intRecodeCnt is 1-based, so index 0 of both arrays stays unused; the arrays
                ' carry over between offices, but only indexes 1 to intRecodeCnt are read.
                Dim intRecodeCnt As Integer = 0

                If NpgsqlRd.HasRows = True Then

                    'データ取得
                    Do Until NpgsqlRd.Read = False

                        intRecodeCnt = intRecodeCnt + 1

                        ReDim Preserve strTekiyou_Start(intRecodeCnt)
                        ReDim Preserve strTekiyou_End(intRecodeCnt)

                        strTekiyou_Start(intRecodeCnt) = NpgsqlRd("SHISETSU_TEKIYOU_START").ToString
                        strTekiyou_End(intRecodeCnt) = NpgsqlRd("SHISETSU_TEKIYOU_END").ToString


                        ' The first row only needs its start not after its end; all period checks
                        ' are plain string comparisons.
                        If intRecodeCnt = 1 Then

                            If NpgsqlRd("SHISETSU_TEKIYOU_START").ToString > NpgsqlRd("SHISETSU_TEKIYOU_END").ToString Then
                                blnChk = True
                                MessageBox.Show("施設マスタの適用期間が不正です。事業所番号 = " & aryJigyousyoNo(cnt) &
                                                " の各履歴の適用期間（開始）と適用期間（終了）の関連が正しいか確認してください。",
                                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                ' Exit Do leaves only the reading loop; blnChk then ends the
                                ' office loop after the reader is closed.
                                Exit Do

                            End If

                        ElseIf intRecodeCnt >= 2 Then

                            ' Each later row is compared with every earlier row and fails if its
                            ' own start exceeds its end, or if its start or end is not strictly
                            ' greater than both the start and the end of an earlier row. Earlier
                            ' 202301-202303 and new 202304-202312 pass, but new 202303-202312
                            ' fails because 202303 <= 202303.
                            For intCnt As Integer = 1 To intRecodeCnt - 1

                                If NpgsqlRd("SHISETSU_TEKIYOU_START").ToString > NpgsqlRd("SHISETSU_TEKIYOU_END").ToString _
                                OrElse NpgsqlRd("SHISETSU_TEKIYOU_START").ToString <= strTekiyou_Start(intCnt) _
                                OrElse NpgsqlRd("SHISETSU_TEKIYOU_START").ToString <= strTekiyou_End(intCnt) _
                                OrElse NpgsqlRd("SHISETSU_TEKIYOU_END").ToString <= strTekiyou_Start(intCnt) _
                                OrElse NpgsqlRd("SHISETSU_TEKIYOU_END").ToString <= strTekiyou_End(intCnt) Then

                                    blnChk = True
                                    MessageBox.Show("施設マスタの適用期間が不正です。事業所番号 = " & aryJigyousyoNo(cnt) &
                                                    " の各履歴の適用期間（開始）と適用期間（終了）の関連が正しいか確認してください。",
                                                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Do

                                End If

                            Next

                        End If

                    Loop

                End If

                NpgsqlCon.Close()
                NpgsqlRd.Close()

                If blnChk = True Then
                    Exit For
                End If

            Next

        Catch ex As Exception

            ' Any failure during the check is shown and logged with the user id, and the handler
            ' ends without writing the CSV or asking for confirmation.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー",
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Exit Sub

        Finally
            ' The Finally block also runs after Exit Sub and Exit For, so the reader and
            ' connection are closed again on every path.
            NpgsqlCom.Dispose()

            'リソースを解放する
            If NpgsqlRd IsNot Nothing Then
                NpgsqlRd.Close()
            End If
            NpgsqlCon.Close()
        End Try

        If blnChk = False Then

            Try

                Dim sr As StreamWriter = Nothing

                ' Rows whose SAKUJOFLG_NO column is "1" are written. intPrintNo 0 means no file is
                ' open yet, so the first such row creates the file (overwriting it, in Shift JIS)
                ' and writes the header line.
                For intIndex As Integer = 0 To dgvDataKakunin.RowCount - 1
                    If dgvDataKakunin(SAKUJOFLG_NO, intIndex).Value = "1" Then

                        Dim stbData As New StringBuilder

                        If intPrintNo = 0 Then

                            'Shift JIS で書き込む
                            sr = New StreamWriter(strPath & "\" & strErrCSV_Name, False, System.Text.Encoding.GetEncoding("shift_jis"))

                            stbData.Append(dgcTaishouYM_Kakunin.HeaderText & ",")
                            stbData.Append(dgcHan_Kakunin.HeaderText & ",")
                            stbData.Append(dgcSyubetsu_Kakunin.HeaderText & ",")
                            stbData.Append(dgcjidouCd_Kakunin.HeaderText & ",")
                            stbData.Append(dgcJidouNm_Kakunin.HeaderText & ",")
                            stbData.Append(dgcShisetsuCd_Kakunin.HeaderText & ",")
                            stbData.Append(dgcShisetsuNm_Kakunin.HeaderText)

                            sr.WriteLine(stbData.ToString)

                            stbData = New StringBuilder

                        End If
                        intPrintNo = 1

                        ' Grid columns 1, 3, 4, 5, 6, 8 and 9 line up with the seven header texts
                        ' above; values are joined with commas as they are, without quoting.
                        stbData.Append(dgvDataKakunin(01, intIndex).Value & ",")
                        stbData.Append(dgvDataKakunin(03, intIndex).Value & ",")
                        stbData.Append(dgvDataKakunin(04, intIndex).Value & ",")
                        stbData.Append(dgvDataKakunin(05, intIndex).Value & ",")
                        stbData.Append(dgvDataKakunin(06, intIndex).Value & ",")
                        stbData.Append(dgvDataKakunin(08, intIndex).Value & ",")
                        stbData.Append(dgvDataKakunin(09, intIndex).Value)

                        sr.WriteLine(stbData.ToString)

                    End If
                Next

                ' If any row was written, the file is closed, the user is warned, and the file is
                ' opened in Notepad. The handler then ends, so creation or sending never starts
                ' while flagged rows remain.
                If intPrintNo = 1 Then
                    sr.Close()
                    MessageBox.Show("データ修正後に、再登録を行っていないデータが存在します。" & vbCrLf _
                                     & "CSVフォルダの" & strErrCSV_Name & "ファイルを確認してください。",
                                     "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    sr.Dispose()
                    '「CSVエラー」ファイルを表示
                    Process.Start("notepad.exe", """" & strPath & "\" & strErrCSV_Name & """")
                    Exit Sub
                End If

            Catch ex As IOException

                ' Only IOException is caught here; the handler ends after showing and logging it.
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー",
                                         MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Exit Sub

            End Try

            ' The DialogResult is stored as MsgBoxResult; OK has the same value in both, so the
            ' comparison with vbOK holds.
            Dim ret As MsgBoxResult = MessageBox.Show(strMessage, "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

            If ret = vbOK Then
                bgwBackgroundWorker.WorkerSupportsCancellation = True
                ' The worker starts before the dialog is shown, with 100 passed as its argument.
                bgwBackgroundWorker.RunWorkerAsync(100)

                ' intFormCnt is raised and aryFormNm at that index gets the in-progress title.
                intFormCnt += 1
                If intDataTransmissionFlg = 0 Then                          'データ作成　時

                    aryFormNm(intFormCnt) = "データ作成中です..."
                    strDialogTitle = "データ作成"
                    '案内メッセージを表示
                    FrmDialogProgress.lblMessage1.Text = "数十秒から数分かかる場合があります。"

                Else                                                        'データ送信　時

                    aryFormNm(intFormCnt) = "データ送信中です..."
                    strDialogTitle = "データ送信"
                    '案内メッセージを表示
                    FrmDialogProgress.lblMessage1.Text = "数十秒から数十分かかる場合があります。"

                End If

                FrmDialogProgress.lblMessage2.Text = "しばらくお待ちください。"

                'プログレスバーをマーキースタイルで表示
                FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
                FrmDialogProgress.prgProgressBar.Value = 0
                'メッセージを表示して処理を続行
                FrmDialogProgress.btnOK.Visible = True
                ' The OK button is shown but disabled and both cancel buttons are hidden, so the
                ' user cannot close the dialog from these controls.
                FrmDialogProgress.btnOK.Enabled = False
                FrmDialogProgress.btnCancel.Visible = False
                FrmDialogProgress.btnBaseCancel.Visible = False

                ' Only an OK result reopens the menu, resets intFormCnt to 1 and closes this form;
                ' any other result leaves this form open.
                If FrmDialogProgress.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    Dim Frm_Menu As New Frm_Menu
                    intFormCnt = 1
                    Frm_Menu.Show()
                    Me.Close()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The button caption itself holds the toggle state: "全選択" sets every checkbox in column 0 to 1
    ''' and switches the caption to "全解除", and the reverse clears them.
    ''' </summary>
    Private Sub btnZenSentaku1_Click(sender As Object, e As EventArgs) Handles btnZenSentaku1.Click

        If btnZenSentaku1.Text = "全選択" Then

            For intIndex As Integer = 0 To dgvDataSentaku.RowCount - 1
                dgvDataSentaku(0, intIndex).Value = 1
            Next

            btnZenSentaku1.Text = "全解除"

        ElseIf btnZenSentaku1.Text = "全解除" Then

            For intIndex As Integer = 0 To dgvDataSentaku.RowCount - 1
                dgvDataSentaku(0, intIndex).Value = 0
            Next

            btnZenSentaku1.Text = "全選択"

        End If

    End Sub

    ''' <summary>
    ''' This toggles the confirmation grid; btnSakujo deletes the rows whose column 0 is 1.
    ''' </summary>
    Private Sub btnZenSentaku2_Click(sender As Object, e As EventArgs) Handles btnZenSentaku2.Click

        If btnZenSentaku2.Text = "全選択" Then

            For intIndex As Integer = 0 To dgvDataKakunin.RowCount - 1
                dgvDataKakunin(0, intIndex).Value = 1
            Next

            btnZenSentaku2.Text = "全解除"

        ElseIf btnZenSentaku2.Text = "全解除" Then

            For intIndex As Integer = 0 To dgvDataKakunin.RowCount - 1
                dgvDataKakunin(0, intIndex).Value = 0
            Next

            btnZenSentaku2.Text = "全選択"

        End If

    End Sub

    Private Sub btnSakujo_Click(sender As Object, e As EventArgs) Handles btnSakujo.Click

        Dim cntSakujo As Integer = 0
        Dim cntHokan As Integer = 0

        ' The first pass only counts checked rows and those whose column 15 is "1", so the
        ' supplement warning and the count are shown before anything is removed.
        For intIndex As Integer = dgvDataKakunin.RowCount - 1 To 0 Step -1
            If dgvDataKakunin(0, intIndex).Value = 1 Then
                cntSakujo = cntSakujo + 1
                If dgvDataKakunin(15, intIndex).Value = "1" Then
                    cntHokan = cntHokan + 1
                End If
            End If
        Next

        If cntSakujo > 0 Then

            If cntHokan > 0 Then
                MessageBox.Show("削除データに補完データが含まれています。",
                                 "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Dim ret As MsgBoxResult = MessageBox.Show(cntSakujo & "件のデータを削除します。よろしいですか？",
                                                      "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

            If ret = vbOK Then

                ' Rows are removed from last to first so that each removal does not shift the
                ' indexes of rows still to be visited.
                For intIndex As Integer = dgvDataKakunin.RowCount - 1 To 0 Step -1
                    If dgvDataKakunin(0, intIndex).Value = 1 Then
                        dgvDataKakunin.Rows.RemoveAt(intIndex)
                    End If
                Next

                ' When the grid becomes empty, the actions that need rows are disabled and the
                ' select-all caption is reset so that it matches the empty state.
                If dgvDataKakunin.RowCount <= 0 Then
                    btnZenSentaku2.Enabled = False
                    btnDataSoushin.Enabled = False
                    btnSakujo.Enabled = False
                    btnZenSentaku2.Text = "全選択"
                End If

                MessageBox.Show(cntSakujo & "件のデータを削除しました。",
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else

                MessageBox.Show("キャンセルされました。",
                                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else

            MessageBox.Show("削除を行うレコードのチェックボックスにチェックを" & vbCrLf &
                            "入れてください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

End Class
