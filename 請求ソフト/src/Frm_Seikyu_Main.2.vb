' Handles the delete, register and narrow-down buttons of the billing form. It works on two kinds
' of data: the facility data, shown in the txtSeikyuKinGaku_Shisetsu fields and checkboxes, and
' the per-person rows in the dgvJidou grid. Each grid row carries current flags (ERRFLG_NO and
' column 16) beside held copies (ERRFLG_H_NO, KAGOFLG_H_NO), just as chkError and chkTorikeshi are
' paired with chkError_Hikaku and chkTorikeshi_Hikaku, and a difference within a pair marks a
' pending change. Deletions are allowed or refused by comparing the version in txtHan with the
' row's or the form's maximum version. Database writes sit between Data_Koushin_Start and
' Data_Koushin_End, after which the grid, buttons and totals (Goukei_set) are refreshed.
Partial Public Class Frm_Seikyu_Main
    Inherits Frm_Base_Main

    'データグリッドビュー列番号定数

    Private Sub btnSakujoJidou_Click(sender As Object, e As EventArgs) Handles btnSakujoJidou.Click
        Dim sb As New System.Text.StringBuilder
        ' The selected cell's row index drives every check, database call and the final RemoveAt,
        ' so the row must stay in the grid until after the Update_J_M calls have read its cells.
        Dim cel = dgvJidou.CurrentCell

        ' Stamps the shared dtDate field with the current time before any write is made.
        dtDate = Now
        ''***************************************
        ''（追加 2019.08.20)
        ''再申請修正後データが存在する場合、削除できない。
        ''***************************************
        If dgvJidou.Item(ERRFLG_H_NO, cel.RowIndex).Value = 1 Then
            ' A row whose held resubmission flag is 1 is refused when the displayed version equals
            ' the row's maximum version.
            If txtHan.Text = dgvJidou.Item(MAX_HAN_NO_NO, cel.RowIndex).Value Then
                '再申請修正後データが存在する
                MessageBox.Show("再申請修正後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        If dgvJidou.Item(ERRFLG_H_NO, cel.RowIndex).Value = 1 Then
            ' Together with the previous check, a row with the held resubmission flag can be
            ' deleted only from version 0 while its maximum is higher; e.g. maximum 2 viewed at 0
            ' passes, viewed at 2 or 1 it is refused.
            If txtHan.Text <> 0 Then
                '過去版の再申請データの為、削除を行えない
                MessageBox.Show("過去版の再申請データの為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ''***************************************
        ''（追加 2019.08.20)
        ''取消後データが存在する場合、削除できない。
        ''***************************************
        If dgvJidou.Item(KAGOFLG_H_NO, cel.RowIndex).Value = 1 Then
            ' Same two-step rule for the held cancellation flag (KAGOFLG_H_NO): refused at the
            ' maximum version, and the next check also refuses any non-zero version.
            If txtHan.Text = dgvJidou.Item(MAX_HAN_NO_NO, cel.RowIndex).Value Then
                '取消後データが存在する
                MessageBox.Show("取消後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If dgvJidou.Item(KAGOFLG_H_NO, cel.RowIndex).Value = 1 Then
            If txtHan.Text <> 0 Then
                '過去版の取消データの為、削除を行えない
                MessageBox.Show("過去版の取消データの為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Any non-zero version other than the row's maximum is read-only; version 0 skips this
        ' check.
        If txtHan.Text <> 0 And txtHan.Text <> dgvJidou.Item(MAX_HAN_NO_NO, cel.RowIndex).Value Then
            '画面上部の版NOが　最大版で無い場合、削除不可
            MessageBox.Show("最大版のデータで無い為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A False result from lastData is treated as the last remaining item of the current
        ' version, and the delete stops.
        If lastData() = False Then
            Dim gcs As String = ""
            gcs = "現在の版において最後の一件のデータの為、削除を行えません。"

            MessageBox.Show(gcs, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Data_Del's result decides whether anything is deleted; on False the handler ends with no
        ' change.
        If Data_Del("", "") Then
            ' Deletes the row at the displayed version, then, at version 0 only, calls Update_J_M
            ' with the row's maximum version and 0 for each held flag set on the row (second
            ' argument 0 for resubmission, 1 for cancellation).
            Data_Koushin_Start()
            '０版の場合は再申請データを削除不可
            '※取消データが存在するときは再申請データは削除不可
            Delete_J(txtHan.Text, cel.RowIndex)

            If txtHan.Text = 0 Then
                If dgvJidou.Item(ERRFLG_H_NO, cel.RowIndex).Value = 1 Then
                    Update_J_M(dgvJidou.Item(MAX_HAN_NO_NO, cel.RowIndex).Value, 0, 0, cel.RowIndex)
                End If

                If dgvJidou.Item(KAGOFLG_H_NO, cel.RowIndex).Value = 1 Then
                    Update_J_M(dgvJidou.Item(MAX_HAN_NO_NO, cel.RowIndex).Value, 1, 0, cel.RowIndex)
                End If
            End If

            '画面項目の再設定
            dgvJidou.Rows.RemoveAt(cel.RowIndex)

            If dgvJidou.RowCount <= 0 Then
                btnJidouSyusei.Enabled = False
                btnJidouSansho.Enabled = False
                btnShiborikomi.Enabled = False
            End If

            '基本情報の削除
            Ins_Del_Kihon()

            Data_Koushin_End()

            '*************************************
            ''設定２０１３１２０５　データをすべて削除した時、版番号０で肢体不自由状況、施設状況、認定状況の値がない場合、請求実行ボタンをグレーアウトする。
            If txtHan.Text = 0 And dgvJidou.RowCount <= 0 And txtSeikyuKinGaku_Shisetsu.Text = NASHI Then
                ' Registering stays possible at version 0 only while a person row or facility data
                ' remains; NASHI in the facility amount is the value the facility delete leaves
                ' behind.
                btnExec.Enabled = False
            End If

            ' JidouSakujo and Goukei_set run after Data_Koushin_End, so they see the grid without
            ' the removed row.
            JidouSakujo()
            '合計の設定
            Goukei_set()
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub bbtnSakujoShisetsu_Click(sender As Object, e As EventArgs) Handles btnSakujoShisetsu.Click
        ' Both boxes checked means the facility already has saved resubmission data. It is refused
        ' at the maximum version (lblMaxHan) and at any non-zero version, leaving version 0 below
        ' the maximum as the only deletable case.
        If chkError.Checked And chkError_Hikaku.Checked Then
            '***************************************
            '（追加 2019.08.19)
            '再申請修正後データが存在する場合、削除できない。
            '***************************************
            If txtHan.Text = lblMaxHan.Text Then
                '再申請修正後データが存在する
                MessageBox.Show("再申請修正後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If txtHan.Text <> 0 Then
                '過去版の再申請データの為、削除を行えない
                MessageBox.Show("過去版の再申請データの為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Same rule for the cancellation checkbox pair.
        If chkTorikeshi.Checked And chkTorikeshi_Hikaku.Checked Then
            '***************************************
            '（追加 2019.08.20)
            '取消後データが存在する場合、削除できない。
            '***************************************
            If txtHan.Text = lblMaxHan.Text Then
                '最大版で取り消しのある時
                MessageBox.Show("取消後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If txtHan.Text <> 0 Then
                '０版以外の版で取り消しのある時
                MessageBox.Show("取消後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Without those flags, a non-zero version can be deleted only when it is the maximum
        ' version.
        If txtHan.Text <> 0 Then
            If txtHan.Text <> lblMaxHan.Text Then
                MessageBox.Show("最大版のデータで無い為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If lastData() = False Then
            Dim gcs As String = ""
            gcs = "現在の版において最後の一件のデータの為、削除を行えません。"

            MessageBox.Show(gcs, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Data_Del("", "") Then
            Dim sb As New System.Text.StringBuilder

            ' The Update_S_M calls read the checkboxes, so they must run before the checkboxes are
            ' cleared below.
            Data_Koushin_Start()
            '０版の場合は再申請データを削除不可
            '※取消データが存在するときは再申請データは削除不可
            Delete_S(txtHan.Text)

            If txtHan.Text = 0 Then
                If chkError.Checked And chkError_Hikaku.Checked Then
                    Update_S_M(lblMaxHan.Text, 0, 0)
                End If

                If chkTorikeshi.Checked And chkTorikeshi_Hikaku.Checked Then
                    Update_S_M(lblMaxHan.Text, 1, 0)
                End If
            End If

            ' Resets the facility section to its no-data state, the same state the register
            ' handler produces when both facility flags are turned off at version 0.
            txtSeikyuKinGaku_Shisetsu.Text = NASHI
            txtShoharaiZumiKinGaku_Shisetsu.Text = 0
            chkError.Checked = False
            chkError.Enabled = False
            chkTorikeshi.Checked = False
            chkTorikeshi.Enabled = False

            btnSakujoShisetsu.Enabled = False
            btnShisetsuSansho.Enabled = False

            '基本情報の削除
            Ins_Del_Kihon()

            Data_Koushin_End()

            ' Same rule as in the person delete handler: with nothing left at version 0,
            ' registering is disabled.
            If txtHan.Text = 0 And dgvJidou.RowCount <= 0 And txtSeikyuKinGaku_Shisetsu.Text = NASHI Then
                btnExec.Enabled = False
            End If

            '合計の設定
            Goukei_set()
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub btnBaseExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click


        Dim blnDatStatus As Boolean = True
        Dim intCnt As Integer = 0

        ' Change detection: any facility checkbox differing from its _Hikaku copy, or any row
        ' whose ERRFLG_NO differs from ERRFLG_H_NO or whose column 16 differs from KAGOFLG_H_NO,
        ' sets intCnt to 1; otherwise nothing is registered.
        If chkError.Checked = chkError_Hikaku.Checked And chkTorikeshi.Checked = chkTorikeshi_Hikaku.Checked Then
            If dgvJidou.RowCount > 0 Then
                '***********************************************************************************
                'データグリッドビューの件数分ループ(認定者)
                '***********************************************************************************
                For i = 0 To dgvJidou.RowCount - 1
                    If dgvJidou.Item(ERRFLG_NO, i).Value <> dgvJidou.Item(ERRFLG_H_NO, i).Value Or dgvJidou.Item(16, i).Value <> dgvJidou.Item(KAGOFLG_H_NO, i).Value Then
                        intCnt = 1
                        Exit For
                    End If
                    intCnt = 0
                Next
            Else
                intCnt = 0
            End If

        Else
            intCnt = 1
        End If
        If intCnt = 0 Then
            MessageBox.Show("チェックボックスの値が変更されたデータが存在しません。" + vbCrLf + "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Exec's result gates the whole write, and every database change below happens between
        ' Data_Koushin_Start and Data_Koushin_End.
        If Exec() Then
            Data_Koushin_Start()

            dtDate = Now
            ' Facility resubmission flag turned off deletes version 0 facility data and sets the
            ' master flag to 0 at the maximum version; turned on, it inserts master and detail
            ' data for version 0 and sets the flag to 1. Cancellation below does the same with
            ' second argument 1.
            If chkError.Checked <> chkError_Hikaku.Checked Then
                Select Case chkError.Checked
                    Case False
                        '施設の３－５を論理削除
                        Delete_S(0)
                        'マスタ更新
                        Update_S_M(lblMaxHan.Text, 0, 0)

                    Case True
                        '施設の３－１を挿入
                        Insert_S_M(lblMaxHan.Text, 0, "1", 0)
                        Insert_S_S(lblMaxHan.Text, 0)
                        'マスタ更新
                        Update_S_M(lblMaxHan.Text, 0, 1)
                End Select
            End If
            If chkTorikeshi.Checked <> chkTorikeshi_Hikaku.Checked Then
                Select Case chkTorikeshi.Checked
                    Case False
                        '施設の３－５を論理削除
                        Delete_S(0)
                        'マスタ更新
                        Update_S_M(lblMaxHan.Text, 1, 0)

                    Case True
                        '施設の３－１を挿入
                        Insert_S_M(lblMaxHan.Text, 1, "1", 1)
                        Insert_S_S(lblMaxHan.Text, 1)
                        'マスタ更新
                        Update_S_M(lblMaxHan.Text, 1, 1)
                End Select
            End If

            '件数
            For i = dgvJidou.RowCount - 1 To 0 Step -1
                ' Each row gets the same on/off handling, using its column 19 value as the version
                ' argument; this loop removes no rows, so indices stay fixed, and a row with both
                ' flags changed goes through both branches.
                If dgvJidou.Item(ERRFLG_H_NO, i).Value <> dgvJidou.Item(ERRFLG_NO, i).Value Then
                    Select Case dgvJidou.Item(ERRFLG_NO, i).Value
                        Case 0

                            Delete_J(0, i)
                            Update_J_M(dgvJidou.Item(19, i).Value, 0, 0, i)

                        ' Turning a row's flag on creates its version 0 data through Insert_J_M,
                        ' Insert_J_S and Insert_J_R before the master update.
                        Case 1

                            '件数０版作成（試験結果も）
                            '件数の１－１を挿入
                            Insert_J_M(dgvJidou.Item(19, i).Value, 0, "1", 0, i)
                            '件数の１－３を挿入
                            Insert_J_S(dgvJidou.Item(19, i).Value, 0, i)
                            '件数の１－８を挿入
                            Insert_J_R(dgvJidou.Item(19, i).Value, 0, i)
                            'マスタ更新
                            Update_J_M(dgvJidou.Item(19, i).Value, 0, 1, i)
                    End Select
                End If
                If dgvJidou.Item(KAGOFLG_H_NO, i).Value <> dgvJidou.Item(16, i).Value Then
                    Select Case dgvJidou.Item(16, i).Value
                        Case 0
                            ''取消削除
                            Delete_J(0, i)
                            Update_J_M(dgvJidou.Item(19, i).Value, 1, 0, i)

                        Case 1
                            '件数０版作成（試験結果も）
                            '件数の１－１を挿入
                            Insert_J_M(dgvJidou.Item(19, i).Value, 1, "1", 1, i)
                            '件数の１－３を挿入
                            Insert_J_S(dgvJidou.Item(19, i).Value, 1, i)
                            '件数の１－８を挿入
                            Insert_J_R(dgvJidou.Item(19, i).Value, 1, i)
                            'マスタ更新
                            Update_J_M(dgvJidou.Item(19, i).Value, 1, 1, i)

                    End Select
                End If


            Next

            ' Cleared items are removed from the screen only at version 0; at other versions the
            ' rows stay.
            If txtHan.Text = 0 Then
                If chkError_Hikaku.Checked <> chkError.Checked Or chkTorikeshi_Hikaku.Checked <> chkTorikeshi.Checked Then
                    ' The facility fields are reset when a facility flag changed and both
                    ' cancellation and resubmission are now off.
                    If chkTorikeshi.Checked = False And chkError.Checked = False Then
                        chkError.Checked = False
                        chkError.Enabled = False

                        chkTorikeshi.Checked = False
                        chkTorikeshi.Enabled = False

                        txtSeikyuKinGaku_Shisetsu.Text = NASHI
                        txtShoharaiZumiKinGaku_Shisetsu.Text = 0

                        btnSakujoShisetsu.Enabled = False
                        btnShisetsuSansho.Enabled = False

                    End If

                End If

                '（追加　２０１９．０７．２３）
                For i = dgvJidou.RowCount - 1 To 0 Step -1
                    ' Rows whose resubmission flag was just turned off are removed. The loop runs
                    ' backwards so RemoveAt does not shift rows not yet visited, and the held
                    ' columns still hold the old values, so the comparison still finds them.
                    If dgvJidou.Item(ERRFLG_H_NO, i).Value <> dgvJidou.Item(ERRFLG_NO, i).Value Then
                        Select Case dgvJidou.Item(ERRFLG_NO, i).Value
                            Case 0
                                dgvJidou.Rows.RemoveAt(i)

                        End Select
                    End If
                Next

                ' Same removal for rows whose cancellation flag was just turned off.
                For i = dgvJidou.RowCount - 1 To 0 Step -1
                    If dgvJidou.Item(KAGOFLG_H_NO, i).Value <> dgvJidou.Item(16, i).Value Then
                        Select Case dgvJidou.Item(16, i).Value
                            Case 0
                                dgvJidou.Rows.RemoveAt(i)

                        End Select
                    End If
                Next
            End If

            ' Copying current values into the _Hikaku boxes and the held columns makes every pair
            ' equal again, so an immediate second click reports no change.
            If chkTorikeshi_Hikaku.Checked <> chkTorikeshi.Checked Then
                chkTorikeshi_Hikaku.Checked = chkTorikeshi.Checked
            End If
            If chkError_Hikaku.Checked <> chkError.Checked Then
                chkError_Hikaku.Checked = chkError.Checked
            End If

            For i = dgvJidou.RowCount - 1 To 0 Step -1
                If dgvJidou.Item(ERRFLG_H_NO, i).Value <> dgvJidou.Item(ERRFLG_NO, i).Value Then
                    dgvJidou.Item(ERRFLG_H_NO, i).Value = dgvJidou.Item(ERRFLG_NO, i).Value
                End If
                If dgvJidou.Item(KAGOFLG_H_NO, i).Value <> dgvJidou.Item(16, i).Value Then
                    dgvJidou.Item(KAGOFLG_H_NO, i).Value = dgvJidou.Item(16, i).Value
                End If
            Next


            '基本情報の削除
            Ins_Del_Kihon()


            '請求明細登録ログ
            LogClass.OutDebugLog(strUser_Id & " 【請求明細登録】　", "")

            Data_Koushin_End()

            ' At version 0, registering stays enabled only while the facility resubmission box is
            ' checked or some row has ERRFLG_NO = 1; e.g. after every flag is turned off, btnExec
            ' is disabled.
            If txtHan.Text = 0 Then
                If dgvJidou.RowCount = 0 Then
                    btnJidouSyusei.Enabled = False
                    btnJidouSansho.Enabled = False
                End If
                ''*************************************************
                'データグリッドビューの件数分ループ(認定者)
                Dim endFlg As Integer = 0
                For i = 0 To dgvJidou.RowCount - 1
                    If dgvJidou.Item(ERRFLG_NO, i).Value = 1 Then
                        endFlg = 1
                        Exit For
                    End If
                Next
                ''*************************************************
                If chkError.Checked = True Or endFlg = 1 Then
                    btnExec.Enabled = True
                Else
                    btnExec.Enabled = False

                End If

            End If
            JidouSakujo()

            '合計の設定
            Goukei_set()
            ''add 2019.12.11
            set_kakutei_control_enabled()

            MessageBox.Show("登録が完了しました。" + vbCrLf + "再申請を行った場合は、０版の再申請データを開いて再登録を行ってください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub txtInPut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJidouCd.KeyPress
        ' Only the digits 0 to 9 and Backspace reach the text box; any other key is swallowed by
        ' setting Handled.
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtJidouCd_Leave(sender As Object, e As EventArgs) Handles txtJidouCd.Leave
        '入力された値が数字の場合、ゼロ埋め
        If txtJidouCd.Text <> "" Then
            ' Pads with leading zeros to a width taken from the ERRFLG_H_NO constant; text already
            ' at least that long is left unchanged, and an empty box stays empty.
            txtJidouCd.Text = txtJidouCd.Text.PadLeft(ERRFLG_H_NO, "0"c)
        End If
    End Sub

    Private Sub lblShiborikomi_Click(sender As Object, e As EventArgs) Handles btnShiborikomi.Click
        ' Builds a filter of conditions that each start with AND and passes it to MeisaiSet_Jidou
        ' with 1; an empty string means no narrowing. Single quotes in the input are doubled
        ' before being placed inside SQL literals.
        Dim gcs As String = ""
        If txtJidouCd.Text <> "" Then
            gcs = gcs & "AND D.NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "' "
        End If
        If txtJidouShi.Text <> "" And txtJidouMei.Text = "" Then
            ' The surname part is the kana name up to and including its first space, and the
            ' given-name part is everything after it. Input is converted to katakana, then to
            ' narrow characters, and matched as a substring.
            gcs = gcs & "AND Substr(D.JIDOU_KANA_NAME,1,strpos(D.JIDOU_KANA_NAME,' ')) LIKE '%" & StrConv(StrConv(txtJidouShi.Text, vbKatakana), vbNarrow).Replace("'", "''") & "%' "
        ElseIf txtJidouShi.Text = "" And txtJidouMei.Text <> "" Then
            ' If the stored name has no space, strpos gives 0, so the surname part is empty and
            ' the given-name part is the whole name.
            gcs = gcs & "AND Substr(D.JIDOU_KANA_NAME,strpos(D.JIDOU_KANA_NAME,' ') + 1) LIKE '%" & StrConv(StrConv(txtJidouMei.Text, vbKatakana), vbNarrow).Replace("'", "''") & "%' "
        ElseIf txtJidouShi.Text <> "" And txtJidouMei.Text <> "" Then
            ' With both boxes filled, both conditions must hold.
            gcs = gcs & "AND Substr(D.JIDOU_KANA_NAME,1,strpos(D.JIDOU_KANA_NAME,' ')) LIKE '%" & StrConv(StrConv(txtJidouShi.Text, vbKatakana), vbNarrow).Replace("'", "''") & "%' "
            gcs = gcs & "AND Substr(D.JIDOU_KANA_NAME,strpos(D.JIDOU_KANA_NAME,' ') + 1) LIKE '%" & StrConv(StrConv(txtJidouMei.Text, vbKatakana), vbNarrow).Replace("'", "''") & "%' "
        End If
        If cmbNenrei.Text <> "" Then
            ' The age class uses the first character of the combo text as a two-digit code, e.g. a
            ' text starting with 3 gives '03'; that character must be a digit for CInt to succeed.
            gcs = gcs & "AND D.CLASS_KBN = '" & Format(CInt(cmbNenrei.Text.Substring(0, 1).ToString), "00") & "' "
        End If
        MeisaiSet_Jidou(gcs, 1)
        ' Control enablement is recomputed after the grid has been refilled with the narrowed
        ' rows.
        set_kakutei_control_enabled()
    End Sub

End Class
