Imports Microsoft.VisualBasic.CompilerServices
Imports System.ComponentModel
Imports System.Text


Partial Public Class Frm_Seikyu_Main
    Inherits 請求ソフト.Frm_Base_Main

    '***************************************
    ' 定数宣言
    '***************************************
    '実績データのグリッドビューの列番号

    '***************************************
    ' 変数宣言
    '***************************************

    ''' <summary>
    ''' エラーフラグ、取消フラグのチェック操作時エラーチェック処理
    ''' (T_SEIKYUM_J_M)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvJidouZisseki_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvJidou.CellValidating
        ' The handler runs when a grid cell is being left, and sets e.Cancel to keep the user in
        ' the cell when a change to flag column ERRFLG_NO or column 16 breaks a rule. A flag
        ' counts as changed when it differs from its loaded copy (ERRFLG_H_NO, KAGOFLG_H_NO).
        ' Comparisons use late-bound VB rules, so the text "2" equals the number 2.
        Dim vSB As New StringBuilder
        Dim sSqlText As String

        'Formの新規読み込み、地域テーブルのクリックの時は処理を行わない
        If intjidouFlg = 1 Then
            Exit Sub
        End If

        'セル移動以外・列挙中は処理しない
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Or Module1.intValivatingFlg = 1 Then
            ' A negative index means the event is not for a real cell, so there is nothing to
            ' check.
            Exit Sub
        End If

        '再申請FLGチェック
        If (dgvJidou.CurrentCellAddress.X = ERRFLG_NO) _
            And (dgvJidou.Item(ERRFLG_H_NO, e.RowIndex).Value <> dgvJidou.Item(ERRFLG_NO, e.RowIndex).Value) Then

            ' Setting the flag needs a confirmed list (Tag "1") and txtHan equal to the row's
            ' MAX_HAN_NO. The other flag must be off, and the child must have no version-0 row.
            If dgvJidou.Item(e.ColumnIndex, e.RowIndex).Value = 1 Then

                If txtKakutei.Tag = "0" Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf Not (txtKakutei.Tag = "1" And txtHan.Text = dgvJidou.Item(MAX_HAN_NO_NO, e.RowIndex).Value) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf dgvJidou.Item(16, e.RowIndex).Value = 1 Then
                    MessageBox.Show("再申請と取消の両方にチェックが入っています。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                '０版が存在する場合は更新できないようにする
                vSB = New StringBuilder
                ' The query counts version-0 rows for this child, with the certificate taken from
                ' grid column 0, in the same facility and month. Any such row blocks the change.
                ' All values go into the SQL text as quoted literals.
                With vSB
                    .Append("SELECT COUNT(*) ")
                    .Append("FROM T_SEIKYUM_J_M ")
                    .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    .Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
                    .Append("NINTEISHO_NO = '" & dgvJidou.Item(0, e.RowIndex).Value & "' AND ")
                    .Append("HAN_NO = 0")
                End With
                sSqlText = vSB.ToString
                If DataCount(sSqlText) > 0 Then
                    MessageBox.Show("０版のデータが存在するため、チェックボックスの値を変更できません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf dgvJidou.Item(e.ColumnIndex, e.RowIndex).Value = 0 Then
                ' Clearing a flag is allowed only when txtHan is the row's newest version or 0.
                ' For example, "0" = 0 passes, while "1" against a MAX_HAN_NO of 3 is rejected.
                If Not (txtHan.Text = dgvJidou.Item(MAX_HAN_NO_NO, e.RowIndex).Value Or txtHan.Text = 0) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        '取消FLGチェック
        If (dgvJidou.CurrentCellAddress.X = 16) _
            And (dgvJidou.Item(KAGOFLG_H_NO, e.RowIndex).Value <> dgvJidou.Item(16, e.RowIndex).Value) Then

            ' This block repeats the rules for column 16 against its copy KAGOFLG_H_NO, with
            ' ERRFLG_NO now as the other flag.
            If dgvJidou.Item(e.ColumnIndex, e.RowIndex).Value = 1 Then

                If txtKakutei.Tag = "0" Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf Not (txtKakutei.Tag = "1" And txtHan.Text = dgvJidou.Item(MAX_HAN_NO_NO, e.RowIndex).Value) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf dgvJidou.Item(ERRFLG_NO, e.RowIndex).Value = 1 Then
                    MessageBox.Show("再申請と取消の両方にチェックが入っています。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                '０版が存在する場合は更新できないようにする
                vSB = New StringBuilder
                With vSB
                    .Append("SELECT COUNT(*) ")
                    .Append("FROM T_SEIKYUM_J_M ")
                    .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    .Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
                    .Append("NINTEISHO_NO = '" & dgvJidou.Item(0, e.RowIndex).Value & "' AND ")
                    .Append("HAN_NO = 0")
                End With
                sSqlText = vSB.ToString
                If DataCount(sSqlText) > 0 Then
                    MessageBox.Show("０版のデータが存在するため、チェックボックスの値を変更できません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

            ElseIf dgvJidou.Item(e.ColumnIndex, e.RowIndex).Value = 0 Then
                If Not (txtHan.Text = dgvJidou.Item(MAX_HAN_NO_NO, e.RowIndex).Value Or txtHan.Text = 0) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If


        '「再申請」のみ変更時、エラーメッセージ
        If (dgvJidou.Item(ERRFLG_NO, e.RowIndex).Value = 0) And (dgvJidou.Item(ERRFLG_H_NO, e.RowIndex).Value = 1) _
            And (dgvJidou.Item(16, e.RowIndex).Value = 1) And (dgvJidou.Item(KAGOFLG_H_NO, e.RowIndex).Value = 0) Then
            ' The check applies when the first flag was loaded on and is now off, and column 16
            ' was loaded off and is now on. This check and the next one run for any cell of the
            ' row, so the row keeps focus until one flag goes back to its loaded state.
            MessageBox.Show("再申請を取消に変更する場合は、再申請チェックを外してから" & vbNewLine & _
                "一度登録を行い、その後、取消を行ってください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            Exit Sub
        End If

        '「取消」のみ変更時、エラーメッセージ
        If (dgvJidou.Item(ERRFLG_NO, e.RowIndex).Value = 1) And (dgvJidou.Item(ERRFLG_H_NO, e.RowIndex).Value = 0) _
            And (dgvJidou.Item(16, e.RowIndex).Value = 0) And (dgvJidou.Item(KAGOFLG_H_NO, e.RowIndex).Value = 1) Then
            ' This is the reverse swap, from column 16 to ERRFLG_NO. It is handled the same way,
            ' except that no Exit Sub is needed because this is the last check.
            MessageBox.Show("取消を再申請に変更する場合は、取消チェックを外してから" & vbNewLine & _
                "一度登録を行い、その後、再申請を行ってください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End If

    End Sub

    'チェックボックス検証時
    Private Sub chkErrKago_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkError.Validating, chkTorikeshi.Validating
        ' The handler validates the two single check boxes, chkError and chkTorikeshi, against
        ' their copies chkError_Hikaku and chkTorikeshi_Hikaku. It uses the same rules as the
        ' grid, but they apply to the summary table T_SEIKYUM_S_M for the whole facility and month
        ' rather than to one child.
        Dim vSB As New StringBuilder
        Dim sSqlText As String
        Dim iMaxHanNo As Integer

        'セル移動以外・列挙中は処理しない
        If Module1.intValivatingFlg = 1 Then
            Exit Sub
        End If

        '再申請・取消チェックが比較と異なる場合
        If chkError.Checked = chkError_Hikaku.Checked = False Then
            ' The If above is read as (chkError.Checked = chkError_Hikaku.Checked) = False, so
            ' this block runs only when the box differs from its copy. iMaxHanNo is whatever
            ' Max_Han_No returns for T_SEIKYUM_S_M, this month and this facility.
            iMaxHanNo = Max_Han_No("T_SEIKYUM_S_M", txtTaishouYM.Text, ndrShisetsuData("SHISETSU_NO").ToString)

            '０版の時は更新できるようにする
            If chkError.Checked = True Then
                If txtKakutei.Tag = "0" Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf Not (txtKakutei.Tag = "1" And txtHan.Text = iMaxHanNo) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                '０版が存在する場合は更新できないようにする
                vSB = New StringBuilder
                ' Any version-0 summary row for this facility and month blocks checking the box.
                ' This query has no certificate condition.
                With vSB
                    .Append("SELECT COUNT(*) ")
                    .Append("FROM T_SEIKYUM_S_M ")
                    .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    .Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
                    .Append("HAN_NO = 0")
                End With
                sSqlText = vSB.ToString
                If DataCount(sSqlText) > 0 Then
                    MessageBox.Show("０版のデータが存在するため、チェックボックスの値を変更できません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                '再申請チェックをはずした時
            ElseIf txtHan.Text <> lblMaxHan.Text And txtHan.Text <> 0 Then
                ' Unchecking is measured against lblMaxHan.Text, not against iMaxHanNo. With
                ' txtHan "1" and lblMaxHan "2" it is rejected, while txtHan "0" always passes.
                MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                Exit Sub
            End If
        End If
        '再申請・取消チェックが比較と異なる場合
        If chkTorikeshi.Checked = chkTorikeshi_Hikaku.Checked = False Then
            ' This block applies the same rules to chkTorikeshi against chkTorikeshi_Hikaku, again
            ' reading the newest version from T_SEIKYUM_S_M.
            iMaxHanNo = Max_Han_No("T_SEIKYUM_S_M", txtTaishouYM.Text, ndrShisetsuData("SHISETSU_NO").ToString)

            '０版の時は更新できるようにする
            If chkTorikeshi.Checked = True Then
                If txtKakutei.Tag = "0" Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf Not (txtKakutei.Tag = "1" And txtHan.Text = iMaxHanNo) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                '０版が存在する場合は更新できないようにする
                vSB = New StringBuilder
                With vSB
                    .Append("SELECT COUNT(*) ")
                    .Append("FROM T_SEIKYUM_S_M ")
                    .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    .Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
                    .Append("HAN_NO = 0")
                End With
                sSqlText = vSB.ToString
                If DataCount(sSqlText) > 0 Then
                    MessageBox.Show("０版のデータが存在するため、チェックボックスの値を変更できません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                '取消チェックをはずした時
            ElseIf txtHan.Text <> lblMaxHan.Text And txtHan.Text <> 0 Then
                MessageBox.Show("このデータはチェックボックスの値を変更することができません。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                Exit Sub
            End If
        End If

        '再申請と取消が両方チェックがはいっている場合、エラーメッセージ
        If chkError.Checked And chkTorikeshi.Checked = True Then
            ' The = is evaluated before And, so the test is true only when both boxes are checked.
            ' It runs even when neither box changed.
            MessageBox.Show("再申請と取消の両方にチェックが入っています。" & vbNewLine & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            Exit Sub
        End If

        '「再申請」のみ変更時、エラーメッセージ
        If chkError.Checked = False And chkError_Hikaku.Checked = True And chkTorikeshi.Checked = True And chkTorikeshi_Hikaku.Checked = False Then
            ' This check rejects the swap from reissue to cancel between the loaded copies and the
            ' current boxes, just as the grid check does. The next check handles the opposite
            ' swap.
            MessageBox.Show("再申請を取消に変更する場合は、再申請チェックを外してから" & vbNewLine & _
                "一度登録を行い、その後、取消を行ってください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            Exit Sub
        End If

        '「取消」のみ変更時、エラーメッセージ
        If chkError.Checked = True And chkError_Hikaku.Checked = False And chkTorikeshi.Checked = False And chkTorikeshi_Hikaku.Checked = True Then
            MessageBox.Show("取消を再申請に変更する場合は、取消チェックを外してから" & vbNewLine & _
                "一度登録を行い、その後、再申請を行ってください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' 事業所テーブルの選択行が変わったときに発生
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgvJidou_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvJidou.SelectionChanged
        ' The refresh runs only while intjidouFlg is 0, the same flag value under which
        ' dgvJidouZisseki_CellValidating does its checks.
        If intjidouFlg = 0 Then
            Call JidouSakujo()

            Call set_kakutei_control_enabled()
        End If
    End Sub

    ''' <summary>
    ''' 事業所テーブルの削除ボタンの活性・非活性
    ''' </summary>
    Private Sub JidouSakujo()
        ' The delete button is enabled exactly when the grid has rows, matching what
        ' MeisaiSet_Jidou sets after loading.
        If dgvJidou.RowCount = 0 Then
            btnSakujoJidou.Enabled = False
        Else
            btnSakujoJidou.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' テキストボックス入力時に'が入力されたらはじく
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtBox_SingleQuatation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJidouCd.KeyPress, txtJidouShi.KeyPress, txtJidouMei.KeyPress
        ' Setting Handled keeps the typed character out of the box. The rule covers the ASCII
        ' apostrophe and the full-width right single quote, and it applies only to typed keys.
        If e.KeyChar = "'" Or e.KeyChar = "’" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' サマリ帳票テーブル登録
    ''' </summary>
    Friend Sub Insert_S_M(ByVal intHan As Integer, ByVal inrKindFlg As Integer, ByVal intFlg As String, ByVal intHugoFlg As Integer)
        ' Insert_S_M copies the T_SEIKYUM_S_M rows of this facility, month and version intHan into
        ' new rows. Each new row gets a sequence key, HAN_NO 0, RIREKI_NO 1, SEIKYU_SBT '02' and
        ' an unconfirmed status. inrKindFlg 0 sets ER_FLG from intFlg and copies the KAGO columns,
        ' and any other value does the reverse. intHugoFlg 0 copies the amounts, while any other
        ' value zeroes them and writes negated cleared totals.
        Dim vSB As New StringBuilder
        Dim strSqlText As String

        ' Each variable holds SQL text for one item of the SELECT list, either a source column
        ' name, which copies the value, or a literal number.
        Dim sGoukeigaku_sisetu As String = ""      '請求合計額(請求額（施設）)
        Dim sEnchougaku_shokei As String = ""      '　　延長額小計
        Dim sEnchougaku_hutan As String = ""       '　　　延長額(保険者負担額)
        Dim sEnchougaku_sisetsu As String = ""     '　　　延長額(施設負担額)
        Dim sJyoseigaku_sisetsu As String = ""     '　　助成額(施設基本・施設実績)
        Dim sSonotagaku_sisetsu As String = ""     '　　その他額(施設基本・実績)
        Dim sSumigoukeigaku_sisetsu As String = "" '消込合計額(消込額（施設）)
        Dim sSagaku_goukeigaku_sisetsu As String = "" '差額合計額(差額(施設請求合計))
        Dim sSumisonotagaku_sisetsu As String = ""  'その他消込額(施設）)
        Dim sSagaku_sonotagaku_sisetsu As String = ""  '差額（その他）

        '再申請チェック時以外、請求額(施設）は０として処理(但し、取消チェックの時はマイナス記号を付加)
        If intHugoFlg = 0 Then
            sGoukeigaku_sisetu = "SEIKYUGOUKEIGAKU_SISETU"
            sEnchougaku_shokei = "ENCHOUGAKU_SHOKEI"
            sEnchougaku_hutan = "ENCHOUGAKU_HUTAN"
            sEnchougaku_sisetsu = "ENCHOUGAKU_SISETSU"
            sJyoseigaku_sisetsu = "JYOSEIGAKU_SISETSU"
            sSonotagaku_sisetsu = "SONOTAGAKU_SISETSU"
            sSumigoukeigaku_sisetsu = "SUMI_GOUKEIGAKU_SISETSU"
            sSagaku_goukeigaku_sisetsu = "SAGAKU_GOUKEIGAKU_SISETSU"
            sSumisonotagaku_sisetsu = "SUMI_SONOTAGAKU_SISETSU"
            sSagaku_sonotagaku_sisetsu = "SAGAKU_SONOTAGAKU_SISETSU"
        Else
            ' An Integer 0 assigned to a String becomes "0", so these amounts go into the row as
            ' the literal 0.
            sGoukeigaku_sisetu = 0
            sEnchougaku_shokei = 0
            sEnchougaku_hutan = 0
            sEnchougaku_sisetsu = 0
            sJyoseigaku_sisetsu = 0
            sSonotagaku_sisetsu = 0
            ' The text from Sagaku_Set2 becomes the cleared total, and the difference is its
            ' negation, so "15000" gives "-15000". CInt throws on text that is not a whole number
            ' within Integer range, and with no Try here that exception reaches the caller.
            sSumigoukeigaku_sisetsu = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "SEIKYUGOUKEIGAKU_SISETU", 0, "") '請求合計額(請求額（施設）)を設定
            sSagaku_goukeigaku_sisetsu = -CInt(sSumigoukeigaku_sisetsu)
            sSumisonotagaku_sisetsu = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "SONOTAGAKU_SISETSU", 0, "") 'その他額(施設基本・実績)を設定
            sSagaku_sonotagaku_sisetsu = -CInt(sSumisonotagaku_sisetsu)
        End If

        'チェックをされていない時に登録
        strSqlText = "" : vSB = New StringBuilder
        ' The INSERT has no column list, so the SELECT items fill the table's columns by position.
        ' Adding, removing or moving an item here without the same change to T_SEIKYUM_S_M shifts
        ' every later value.
        vSB.Append("INSERT INTO T_SEIKYUM_S_M ")

        With vSB
            .Append("SELECT ")
            ' The new key comes from the sequence, and the fixed values that follow make each copy
            ' a new unconfirmed version-0 row.
            .Append("NEXTVAL('t_seikyum_s_m_seikyumeisai_pk_seq') AS SEIKYUMEISAI_PK,")
            .Append("SHISETSU_NO,")
            .Append("SHIKYUTAISYO_DATE,")
            .Append("0 AS HAN_NO,")
            .Append("SEIKYUBAITAI_KBN,")
            .Append("SEIKYUSAKI_SICHOSONCD,")
            .Append("TIIKI_KBN,")
            .Append("1 AS RIREKI_NO,")
            .Append("'02' AS SEIKYU_SBT,")
            .Append("NULL AS SEIKYU_DATE,")
            .Append("S_SEIKYU_DATE,")
            .Append("NULL AS SHIME_DATE,")
            .Append("0 AS KAKUTEI_FLG,")

            If inrKindFlg = 0 Then
                ' intFlg is a String compared with the number 0, so "0" clears the chosen flag and
                ' its date, any other number sets it, and non-numeric text throws.
                If intFlg = 0 Then
                    .Append("0 AS ER_FLG,")
                    .Append("NULL AS ER_REG_DATE,")
                Else
                    .Append("1 AS ER_FLG,")
                    ' The flag date is dtDate written as a quoted literal.
                    .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS ER_REG_DATE,")
                End If

                .Append("KAGO_FLG,")
                .Append("KAGO_REGDATE,")
            Else
                .Append("ER_FLG,")
                .Append("ER_REG_DATE,")

                If intFlg = 0 Then
                    .Append("0 AS KAGO_FLG,")
                    .Append("NULL AS KAGO_REGDATE,")
                Else
                    .Append("1 AS KAGO_FLG,")
                    .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS KAGO_REGDATE,")
                End If
            End If

            .Append("0 AS DEL_FLG,")
            .Append("SEIKYUPRINT_DATE,")
            .Append("KYUHUTUCHIPRINT_DATE,")
            .Append("KAGOPRINT_DATE,")
            .Append("SHISETSU_NAME,")
            .Append("JIGYOUSHO_SHUBETSU_CD,")
            .Append("KOURITSU_KBN,")
            '2012/02/04 ADD START
            .Append(sGoukeigaku_sisetu & ",") '請求合計額(請求額（施設）)
            .Append(sEnchougaku_shokei & ",") '　　延長額小計
            .Append(sEnchougaku_hutan & ",") '　　　延長額(保険者負担額)
            .Append(sEnchougaku_sisetsu & ",") '　　　延長額(施設負担額)
            .Append(sJyoseigaku_sisetsu & ",") '　　助成額(施設基本・施設実績)
            .Append(sSonotagaku_sisetsu & ",") '　　その他額(施設基本・実績)
            .Append(sSumigoukeigaku_sisetsu & ",") '消込合計額(消込額（施設）)
            .Append(sSagaku_goukeigaku_sisetsu & ",") '差額合計額(差額(施設請求合計))
            .Append(sSumisonotagaku_sisetsu & ",")  'その他消込額(施設）)
            .Append(sSagaku_sonotagaku_sisetsu & ",")  '差額（その他）
            '2012/02/04 ADD END
            .Append("NULL AS DISABLED_FLG,")
            ' One dtDate value stamps the flag date, the create time and the update time, so all
            ' of them match within one call.
            .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
            .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
            ' Apostrophes in the user id and name are doubled so that they stay inside the quoted
            ' literals.
            .Append("'" & Replace(strUser_Id, "'", "''") & "' AS CREATE_USER_ID,")
            .Append("'" & Replace(strUser_Name, "'", "''") & "' AS CREATE_USER_NAME,")
            .Append("'" & Replace(strUser_Id, "'", "''") & "' AS UPDATE_USER_ID,")
            .Append("'" & Replace(strUser_Name, "'", "''") & "' AS UPDATE_USER_NAME,")
            .Append("'" & strMasterVer & "' AS VERSION,")
            .Append("'" & strSeikyuVer & "' AS S_VERSION,")
            '2017/01/30 純正課題No.100 Start
            .Append("YOBI_01,")
            .Append("YOBI_02,")
            .Append("YOBI_03,")
            .Append("YOBI_04,")
            .Append("YOBI_05 ")
            '2017/01/30 純正課題No.100 End

            .Append("FROM T_SEIKYUM_S_M ")

            ' Only rows of version intHan are copied, one new row for each. When none match, the
            ' INSERT adds nothing.
            .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            .Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
            .Append("HAN_NO = " & intHan)
        End With
        strSqlText = vSB.ToString
        ' The finished SQL text is passed to Data_Koushin.
        Data_Koushin(strSqlText)

    End Sub
End Class
