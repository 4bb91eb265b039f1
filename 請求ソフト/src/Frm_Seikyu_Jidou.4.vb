' Handles leaving the per-child addition screen and its header, child-search and reference
' buttons. The back button re-reads the saved addition records for the current facility, target
' month, child number, han and rireki from T_SEIKYUM_JS_CODE. It checks them against the three
' grids (dgvKouteiKakaku, dgvJosei, dgvSonota) in both directions by code and formatted amount,
' and asks for confirmation when they differ. Every navigation uses the shared
' intFormCnt/aryFormNm pair as a stack of screen names: forward moves push a name before showing
' the next form, and the back button pops one to decide which form to reopen.
Imports System.Text

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    '履歴№
    '支給対象年月
    '訂正中フラグ
    '訂正行カウント

    '-------------------------------------------------------------------------------
    '　機能：戻るボタン押下処理
    '-------------------------------------------------------------------------------
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        ' Stores the maximized state in the shared FlgMaximized before this form closes.
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If

        ' Both possible return forms are created here, but only the one selected by aryFormNm
        ' further down is shown.
        Dim frmSeikyu_Main As New Frm_Seikyu_Main
        Dim frmJidou As New Frm_Jidou
        ' Starts True and is cleared by any mismatch, and it decides whether the
        ' change-confirmation dialog appears.
        Dim intBackChk As Boolean = True

        ' The saved-versus-screen comparison only runs while btnExec is enabled. Otherwise the
        ' screen returns without asking.
        If btnExec.Enabled Then
            'エラーチェック
            Dim conn As New Npgsql.NpgsqlConnection(DBCONNECTION)
            Dim sql As New StringBuilder
            Dim cmd As New Npgsql.NpgsqlCommand
            Dim dr As Npgsql.NpgsqlDataReader = Nothing
            Dim adapter As New Npgsql.NpgsqlDataAdapter

            sql = New StringBuilder
            ' intCardMatch is reset for every record or grid row. intDataCnt counts saved records
            ' so the case where nothing was saved can be handled after the query.
            Dim intCardMatch As Boolean = False
            Dim intDataCnt As Integer = 0

            Try
                conn.Open()
                sql.Append("SELECT * ")
                sql.Append("FROM T_SEIKYUM_JS_CODE ")
                sql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                sql.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                sql.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                sql.Append("HAN_NO = @HAN_NO AND ")
                sql.Append("RIREKI_NO = @RIREKI_NO ")
                sql.Append("ORDER BY SEIKYUMEISAI_JIDOUCD_PK")
                cmd = New Npgsql.NpgsqlCommand(sql.ToString, conn)
                cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString)
                ' If strShikyuTaishouYM is Nothing, an empty string is bound, so only rows with an
                ' empty target month can match.
                cmd.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(strShikyuTaishouYM, ""))
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd_Inf.Text)
                ' A non-numeric lblHan throws here. The Catch shows the error and the screen
                ' stays open.
                cmd.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
                cmd.Parameters.AddWithValue("@RIREKI_NO", intRireki)
                ' First pass: each saved record must find a grid row with the same code and the
                ' same KinGakuChk-formatted amount, in the grid chosen by benefit kind and code
                ' prefix.
                dr = cmd.ExecuteReader(CommandBehavior.Default)
                Do Until dr.Read = False

                    ' Records whose KYUHUSHUBETU is not KYUHU_SONOTA are looked up in
                    ' dgvKouteiKakaku, with the code in column 0 and the amount in column 2.
                    If dr.Item("KYUHUSHUBETU") <> KYUHU_SONOTA Then
                        For i As Integer = 0 To dgvKouteiKakaku.RowCount - 1
                            If dr.Item("SEIKYUCD").ToString = dgvKouteiKakaku(0, i).Value AndAlso
                                KinGakuChk(dr.Item("KINGAKU").ToString) = dgvKouteiKakaku(2, i).Value Then
                                intCardMatch = True
                            End If
                        Next

                        If Not intCardMatch Then
                            intBackChk = False
                        End If

                    ElseIf CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) < 900 And dr.Item("KYUHUSHUBETU") = KYUHU_SONOTA Then
                        '016 017 018                           and 046 047

                        For i As Integer = 0 To dgvJosei.RowCount - 1
                            '玄関カードの補助金
                            If dr.Item("SEIKYUCD").ToString = dgvJosei(0, i).Value AndAlso
                                KinGakuChk(dr.Item("KINGAKU").ToString) = dgvJosei(2, i).Value Then
                                ' KYUHU_SONOTA records whose first three code characters convert
                                ' to a number below 900 are looked up in dgvJosei, using columns 0
                                ' and 2. A code shorter than three characters or with a
                                ' non-numeric prefix throws, and the Catch ends the click.
                                intCardMatch = True
                            End If
                        Next


                        If Not intCardMatch Then
                            intBackChk = False
                        End If

                    ElseIf (dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "916" OrElse dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "917") And
                        dr.Item("KYUHUSHUBETU") = KYUHU_SONOTA Then
                        '実費徴収                                       その他給付費

                        For i As Integer = 0 To dgvSonota.RowCount - 1
                            '玄関カードの補助金
                            If dr.Item("SEIKYUCD").ToString = dgvSonota(0, i).Value AndAlso
                               KinGakuChk(dr.Item("KINGAKU").ToString) = dgvSonota(3, i).Value Then
                                ' KYUHU_SONOTA records with prefix 916 or 917 are matched against
                                ' dgvSonota, whose amount is in column 3. Because the previous
                                ' branch already takes prefixes below 900, other prefixes from 900
                                ' upward match no branch and leave intBackChk unchanged.
                                intCardMatch = True
                            End If
                        Next

                        If Not intCardMatch Then
                            intBackChk = False
                        End If

                    End If

                    intDataCnt = intDataCnt + 1
                    ' Cleared so the next record starts without a match carried over.
                    intCardMatch = False

                Loop

                ' The reverse check runs only when every saved record found its grid row. It
                ' verifies that each grid row also exists among the saved records.
                If intBackChk Then

                    intCardMatch = False
                    intBackChk = True

                    ' Each grid row re-executes the same command and scans all records again. The
                    ' previous reader is closed first because a connection cannot start a new
                    ' ExecuteReader while a reader is still open.
                    For i As Integer = 0 To dgvKouteiKakaku.RowCount - 1

                        If Not dr Is Nothing Then
                            dr.Close()
                        End If

                        '抽出
                        dr = cmd.ExecuteReader(CommandBehavior.Default)

                        Do Until dr.Read = False

                            If dr.Item("KYUHUSHUBETU") <> KYUHU_SONOTA Then
                                '玄関カードの補助金
                                If dr.Item("SEIKYUCD").ToString = dgvKouteiKakaku(0, i).Value AndAlso
                                    KinGakuChk(dr.Item("KINGAKU").ToString) = dgvKouteiKakaku(2, i).Value Then
                                    intCardMatch = True
                                End If
                            End If

                        Loop

                        ' A dgvKouteiKakaku row with no saved record of the same code and amount
                        ' marks the screen as changed.
                        If Not intCardMatch Then
                            intBackChk = False
                        End If

                        intCardMatch = False

                    Next

                    intCardMatch = False

                    ' Same reverse check for dgvJosei, against KYUHU_SONOTA records whose prefix
                    ' is below 900.
                    For i As Integer = 0 To dgvJosei.RowCount - 1

                        If Not dr Is Nothing Then
                            dr.Close()
                        End If

                        '抽出
                        dr = cmd.ExecuteReader(CommandBehavior.Default)

                        Do Until dr.Read = False

                            If CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) < 900 And dr.Item("KYUHUSHUBETU") = KYUHU_SONOTA Then
                                '玄関カードの補助金
                                If dr.Item("SEIKYUCD").ToString = dgvJosei(0, i).Value AndAlso
                                    KinGakuChk(dr.Item("KINGAKU").ToString) = dgvJosei(2, i).Value Then
                                    intCardMatch = True
                                End If
                            End If

                        Loop

                        If Not intCardMatch Then
                            intBackChk = False
                        End If
                        intCardMatch = False

                    Next

                    ' Stays True while the dgvSonota row and the saved 916/917 amounts are all
                    ' zero. A missing match is tolerated in that case.
                    Dim blResultZen As Boolean = True
                    intCardMatch = False

                    For i As Integer = 0 To dgvSonota.RowCount - 1

                        ' dgvSonota rows whose column 3 is Nothing are not checked at all.
                        If Not dgvSonota(3, i).Value = Nothing Then

                            If Not dr Is Nothing Then
                                dr.Close()
                            End If

                            '抽出
                            dr = cmd.ExecuteReader(CommandBehavior.Default)

                            Do Until dr.Read = False

                                '実費徴収からの徴収項目が存在する かつ、助成金と徴収が別キー
                                If (dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "916" OrElse dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "917") And
                                    dr.Item("KYUHUSHUBETU") = KYUHU_SONOTA Then
                                    '玄関カードの補助金
                                    If dr.Item("SEIKYUCD").ToString = dgvSonota(0, i).Value AndAlso
                                        KinGakuChk(dr.Item("KINGAKU").ToString) = dgvSonota(3, i).Value Then
                                        intCardMatch = True
                                    End If

                                    ' Any saved 916/917 record with a KINGAKU other than "0"
                                    ' clears blResultZen, even if it belongs to a different
                                    ' dgvSonota row.
                                    If Not dr.Item("KINGAKU").ToString = CStr(0) Then
                                        blResultZen = False
                                    End If

                                End If
                            Loop

                            ' A value in column 2 also clears blResultZen. Example: column 2 is
                            ' empty and every saved 916/917 amount is "0", so blResultZen stays
                            ' True and an unmatched row does not count as a change.
                            If dgvSonota(2, i).Value <> Nothing Then
                                blResultZen = False
                            End If

                            ' Only a row that is both unmatched and carries a nonzero amount marks
                            ' the screen as changed.
                            If intCardMatch = False And blResultZen = False Then
                                intBackChk = False
                            End If

                            intCardMatch = False
                            ' Both flags are reset so each dgvSonota row is judged on its own.
                            blResultZen = True

                        End If
                    Next

                End If

            Catch ex As Exception
                ' On any error the message is shown and logged with the user id, and the sub exits
                ' so the form stays open. The Finally block still releases the command, reader and
                ' connection.
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Exit Sub
            Finally
                cmd.Dispose()
                If Not dr Is Nothing Then
                    dr.Close()
                End If
                conn.Close()
            End Try

            ' With no saved records and both the dgvKouteiKakaku and dgvJosei grids empty, the
            ' screen counts as unchanged whatever the earlier checks set.
            If intDataCnt = 0 And
                dgvKouteiKakaku.RowCount = 0 And
                intDataCnt = 0 And
                dgvJosei.RowCount = 0 Then
                intBackChk = True
            ElseIf intDataCnt = 0 Then
                ' With no saved records but some grid rows, dgvSonota column 2 decides the result:
                ' all zeros give True and the first nonzero value gives False. This can override a
                ' False set by unmatched rows in the other grids. If dgvSonota has no rows, the
                ' earlier result stands.
                For i As Integer = 0 To dgvSonota.Rows.Count - 1
                    If dgvSonota(2, i).Value = 0 Then
                        intBackChk = True
                    Else
                        intBackChk = False
                        Exit For
                    End If

                Next
            End If

            If intBackChk = False Then
                ' Yes continues back and drops the additions that were not reflected. No leaves
                ' this screen open.
                If MessageBox.Show("加算の内容が前回登録時から変更されています。このまま戻ると、反映されない加算がありますが、よろしいですか？ （前回登録内容は「児童参照」ボタンからご確認ください。）", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Else
                    Exit Sub
                End If
            End If
        End If

        ' Pops this screen from the stack, so aryFormNm(intFormCnt) now names the screen to return
        ' to.
        intFormCnt = intFormCnt - 1
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        '終了チェック無し
        intValivatingFlg = 1
        ' Returning to the registration or edit screen passes the month, han, date and kind to
        ' Frm_Seikyu_Main. The han comes from lblHan.Tag, not its Text.
        If (aryFormNm(intFormCnt) = "請求情報新規登録") Or (aryFormNm(intFormCnt) = "請求情報修正") Then
            '請求情報新規登録・修正画面から遷移の場合、請求対象年月を引き渡し
            '請求情報新規登録・修正
            frmSeikyu_Main.txtTaishouYM.Text = txtTaishouYM1.Text
            '請求情報新規登録・修正
            frmSeikyu_Main.txtHan.Text = lblHan.Tag
            '請求情報新規登録・修正
            frmSeikyu_Main.txtSeikyuYMD.Text = lblSeikyuYMD.Text
            '請求情報新規登録・修正
            frmSeikyu_Main.txtSeikyuSbt.Text = lblSeikyuSbt.Text
            '請求情報新規登録・修正
            frmSeikyu_Main.txtSeikyuSbt.Tag = lblSeikyuSbt.Tag
            frmSeikyu_Main.Show()
        Else
            '加算情報新規登録・修正

            '児童参照遷移後「戻る」の場合
            frmJidou.dtpKaishiYM.Value = lblKaishiYM.Text
            ' Label texts are assigned to DateTimePicker values through implicit conversion, so
            ' they must parse as dates or an exception is thrown here.
            frmJidou.dtpSyuryoYM.Value = lblSyuryoYM.Text
            frmJidou.txtJidouCd.Text = lblJidouCd.Text
            frmJidou.lblJidouCd_Kensaku.Text = txtJidouCd_Inf.Text
            frmJidou.txtJidouShiNm.Text = JidouShiNm.Text
            frmJidou.txtJidouMeiNm.Text = JidouMeiNm.Text
            frmJidou.cmbNenrei.Tag = lblNenrei.Text
            ' Reopens Frm_Jidou with the child and search conditions this screen was opened with.
            frmJidou.Show()
        End If

        '玄関カードクリア
        dgvKouteiKakaku.Rows.Clear()
        ' The three grids are emptied before Close.
        dgvJosei.Rows.Clear()
        dgvSonota.Rows.Clear()

        ' intValivatingFlg is 1 during Close and set back to 0 after it returns.
        Me.Close()
        '終了チェック有り
        intValivatingFlg = 0
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：ヘッダー部の折りたたみ
    '-------------------------------------------------------------------------------
    Private Sub btnFold_Click(sender As Object, e As EventArgs) Handles btnFold.Click
        ' A distance of 23 means the header is folded. Each click toggles between 23 and 250 and
        ' reshapes the button into a triangle, pointing up when expanded and down when folded,
        ' using three line-type path points.
        If SplitContainer1.SplitterDistance = 23 Then
            SplitContainer1.SplitterDistance = 250
            Dim ptPoints() As Point = {New Point(0, 14), New Point(11, 0), New Point(22, 14)}
            Dim btTypes() As Byte = {1, 1, 1}
            btnFold.Region = New Region(New System.Drawing.Drawing2D.GraphicsPath(ptPoints, btTypes))
        Else
            SplitContainer1.SplitterDistance = 23
            Dim ptPoints() As Point = {New Point(0, 0), New Point(11, 14), New Point(22, 0)}
            Dim btTypes() As Byte = {1, 1, 1}
            btnFold.Region = New Region(New System.Drawing.Drawing2D.GraphicsPath(ptPoints, btTypes))
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：児童番号（検索）Leave　13桁に満たない場合は左側を0で補う
    '-------------------------------------------------------------------------------
    Private Sub txtJidouCd_Kensaku_Leave(sender As Object, e As EventArgs) Handles txtJidouCd_Kensaku.Leave
        ' Empty text is left as is. Example: "123" becomes "0000000000123", and text already 13 or
        ' more characters long is unchanged.
        If txtJidouCd_Kensaku.Text <> "" Then
            txtJidouCd_Kensaku.Text = txtJidouCd_Kensaku.Text.PadLeft(13, "0"c)
        End If
    End Sub

#Region "児童検索ボタン　クリックイベント"
    '-------------------------------------------------------------------------------
    '　機能：児童検索ボタン
    '-------------------------------------------------------------------------------
    Private Sub btnJidouKensaku_Click(sender As Object, e As EventArgs) Handles btnJidouKensaku.Click

        ' The search dialog receives the current search criteria, the target month as yyyyMM, and
        ' the han.
        Dim frmSearch As New Frm_Serch_Jidou

        '番号
        frmSearch.lblJidouCd.Text = txtJidouCd_Kensaku.Text
        '氏名
        frmSearch.lblJidouShi.Text = txtJidouShi_Kensaku.Text
        frmSearch.lblJidouMei.Text = txtJidouMei_Kensaku.Text
        '学年
        frmSearch.lblNenrei.Text = cmbNenrei_Kensaku.Text
        ' CDate throws if the target month text is not a date.
        frmSearch.lblTaishouYM1.Text = Format(CDate(txtTaishouYM1.Text), "yyyyMM")
        frmSearch.lblHan.Text = lblHan.Text

        'フォーム一覧にセット
        intFormCnt = intFormCnt + 1
        ' The name is pushed before loading. If SearchJidouLoad fails, the entry is popped and the
        ' dialog disposed.
        aryFormNm(intFormCnt) = "児童選択"

        '遷移
        If Not SearchJidouLoad(frmSearch) Then
            intFormCnt = intFormCnt - 1
            frmSearch.Dispose()
            Exit Sub
        End If
        ' The screen is refilled only when the dialog returns OK.
        If frmSearch.ShowDialog(Me) = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor

            '児童情報表示

            intHoseiFlg_Koutei = 0
            ' Correction flags and counts for the process-price and subsidy grids are reset for
            ' the newly chosen child.
            intHoseiFlg_Josei = 0

            intHoseiMaxCnt_Koutei = 0
            intHoseiMaxCnt_Josei = 0

            '手入力項目クリア
            txtHoikuryoGenmen.Text = CStr(0)
            txtSyougaijiKasan.Text = CStr(0)
            ' Manually entered amounts are reset to 0 so values from the previous child are not
            ' kept.
            txtItijiAzukari.Text = CStr(0)
            '遠徴総額
            txtEnchoSouGaku1.Text = CStr(0)

            '児童番号
            txtJidouCd_Inf.Text = frmSearch.JidouCd

            '学年
            txtNenrei_Inf.Text = frmSearch.ClassNenrei

            Dim sql As New StringBuilder

            ' Gets the highest saved han for this facility, month and child. COALESCE yields '0'
            ' when none exists, and quotes inside values are doubled before being embedded.
            sql.Append("SELECT COALESCE(MAX(HAN_NO),'0') AS COUNT ")
            sql.Append("FROM T_SEIKYUM_J_M ")
            sql.Append("WHERE SHISETSU_NO = '" & Replace(ndrShisetsuData.Item("SHISETSU_NO").ToString, "'", "''") & "' AND ")
            sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM1.Text), "yyyyMM") & "' AND ")
            sql.Append("NINTEISHO_NO = '" & Replace(txtJidouCd_Inf.Text, "'", "''") & "'")
            lblMax_Han.Text = DataCount(sql.ToString)

            sql = New StringBuilder

            '児童マスター抽出
            sql.Append("SELECT * ")
            sql.Append("FROM M_JIDOUJOHO ")
            sql.Append("WHERE SHISETSU_NO = '" & Replace(ndrShisetsuData.Item("SHISETSU_NO").ToString, "'", "''") & "' AND ")
            sql.Append("NINTEISHO_NO = '" & Replace(frmSearch.JidouCd, "'", "''") & "' AND ")
            ' Selects the master row valid in the target month, treating an open end as '999812'.
            ' Example: month 202404 with start 202304 and a null end matches.
            sql.Append("'" & Format(CDate(txtTaishouYM1.Text), "yyyyMM") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")

            DataSet(sql.ToString, 1)

        End If
        ' The dialog is disposed whether or not a child was chosen.
        frmSearch.Dispose()

    End Sub
#End Region

#Region "児童情報表示ボタン　クリックイベント"

    Private Sub btnJidou_Click(sender As Object, e As EventArgs) Handles btnJidou.Click
        Dim frmJidousMaster As New Frm_Jidou_Master_Main
        ' Requires a selected child, meaning lblJidouMasterPk is not empty, before opening the
        ' master reference.
        If lblJidouMasterPk.Text = "" Then
            MessageBox.Show("児童が選択されていません。" & vbCrLf & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'KEY
        frmJidousMaster.lblJidouMasterPk.Text = lblJidouMasterPk.Text
        ' shtMasterFlg is set to 1 before the master form opens as a modal child.
        shtMasterFlg = 1

        'フォーム一覧にセット
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "児童情報参照"

        '遷移（子画面）
        frmJidousMaster.ShowDialog()
    End Sub
#End Region
#Region "施設・事業所マスタ表示ボタン　クリックイベント"

    Private Sub btnShisetsu_Click(sender As Object, e As EventArgs) Handles btnShisetsu.Click
        Dim frmShisetsuMain As New Frm_Shisetsu_Master_Main

        'KEY
        frmShisetsuMain.lblShisetsuMasterPk.Text = ndrShisetsuData.Item("SISETSUKANRI_MASTER_PK").ToString

        ' Same flag and stack push as the child reference, followed by a modal display.
        shtMasterFlg = 1

        'フォーム一覧にセット
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所情報参照"

        '遷移（子画面）
        frmShisetsuMain.ShowDialog()

    End Sub
#End Region

End Class
