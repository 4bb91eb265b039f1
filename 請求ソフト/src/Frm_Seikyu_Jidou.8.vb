' Edits the amount grids of a billing form. In the "other income" grid (dgvSonota), combo
' selection, key filtering, validation, row deletion and new rows all end in SonotaKingakuSet,
' which re-sums columns 3–5 into the total text boxes and then calls SeikyuGokei. For the
' process/addition grid and the subsidy grid, Hosei_set either adds correction rows read from
' T_SEIKYUM_JS_CODE over Npgsql or, after confirmation, removes one. Its state lives in form
' fields passed ByRef per grid (intHoseiFlg_*, intHoseiMaxCnt_*). The grids also share tecKeyCtrl,
' strKingaku, strOldKingaku and intValivatingFlg.
Imports Npgsql

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

#Region "フィールド"

#End Region



    '其他収入                            ---------------------------------------------------------------------

    '２．グリッドの入力設定用の列で押されたキーが表示されないようにする
    Private Sub dataGridViewComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The current cell supplies the row index used for every read and write below, so the
        ' combo being edited must belong to dgvSonota.
        Dim dgvSonota_Cm As DataGridViewCell = dgvSonota.CurrentCell                                  'セルオブジェクトの作成
        ' The cast requires the sender to be a combo editing control; any other sender raises
        ' InvalidCastException here.
        Dim cmbBunrui As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)

        '２．１　選択した値が空白の場合の処理

        If cmbBunrui.SelectedValue = "" Then
            ' A blank choice clears the row key and zeroes columns 3–5, so the totals recomputed
            ' at the end of the handler no longer count this row.
            dgvSonota.Item(0, dgvSonota_Cm.RowIndex).Value = ""                                           'コンボボックス固定項目のValueを取得
            dgvSonota.Item(3, dgvSonota_Cm.RowIndex).Value = 0                                            'その他　算定
            dgvSonota.Item(4, dgvSonota_Cm.RowIndex).Value = 0                                            'その他　支払
            dgvSonota.Item(5, dgvSonota_Cm.RowIndex).Value = 0                                            'その他　差額

        Else

            '２．２　チェック用のオブジェクトの作成
            Dim strCheck_Comboko As String() = New String(dgvSonota.Rows.Count - 1) {}                              'チェック配列の動的生成

            ' Collects the column-0 key of every other row. The current row's slot stays Nothing,
            ' so the row's own earlier key is never reported as a duplicate. Example: with three
            ' rows and row 1 edited, the array is {row 0 key, Nothing, row 2 key}.
            For I As Integer = 0 To dgvSonota.Rows.Count - 1                                                    '行数の設定
                If I = dgvSonota_Cm.RowIndex Then
                Else
                    ' CType of a Nothing cell value gives Nothing, which never equals the composed
                    ' key searched for next.
                    strCheck_Comboko(I) = CType(dgvSonota.Item(0, I).Value, String)                                '配列にコンボボックス固定項目に設定されている値を取得する


                End If
            Next
            '２．３　行内にコンボボックス固定項目に設定されている値が存在しないかをチェックする
            If Array.IndexOf(strCheck_Comboko, cmbBunrui.SelectedValue & strKouteiKakakuSbt & HOIKUHITUYOU1) = -1 Then            '配列内に該当値が存在した場合、戻り値-1を返す

                ' The stored key is the selected value followed by strKouteiKakakuSbt and
                ' HOIKUHITUYOU1. It is written only when no other row already holds the same
                ' composed key, so each key appears in at most one row.
                dgvSonota.Item(0, dgvSonota_Cm.RowIndex).Value = cmbBunrui.SelectedValue & strKouteiKakakuSbt & HOIKUHITUYOU1         'コンボボックス固定項目のValueを取得

                ' Fills the payment and difference columns of this row from the key just stored.
                shikyu_set(dgvSonota_Cm.RowIndex)


            Else

                ' On a duplicate, the combo is reset and the amounts are zeroed, but column 0
                ' keeps whatever key the row held before.
                MessageBox.Show("選択した項目は既に存在しています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmbBunrui.SelectedValue = ""                                                                         'その他　分類 初期化
                dgvSonota.Item(3, dgvSonota_Cm.RowIndex).Value = 0                                                      'その他　算定
                dgvSonota.Item(4, dgvSonota_Cm.RowIndex).Value = 0                                                      'その他　支払
                dgvSonota.Item(5, dgvSonota_Cm.RowIndex).Value = 0                                                      'その他　差額

            End If

        End If

        'その他金額総額を表示する(str1 に該当する金額を取得し、str2 に表示する)
        SonotaKingakuSet()

    End Sub

    '算定支払差額を設定する（其他収入行数分ループする）
    Private Sub shikyu_set(ByVal intCnt As Integer)
        'その他　支払 標準額を取得
        dgvSonota.Item(4, intCnt).Value = _
            KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), _
            dgvSonota.Item(0, intCnt).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", lblHan.Text, txtJidouCd_Inf.Text))

        'その他　差額を計算する
        dgvSonota.Item(5, intCnt).Value = _
            KinGakuChk(CInt(dgvSonota.Item(3, intCnt).Value) - CInt(dgvSonota.Item(4, intCnt).Value))

        ' Before these lines, column 4 is looked up through Sagaku_Set2 from the facility code,
        ' the target month as yyyyMM, the row key and lblHan/txtJidouCd_Inf, and column 5 is set
        ' to column 3 minus column 4. Example: 500 − 300 gives 200. The mirror boxes here use
        ' txtSonotaSouGaku1 as it stood before this change. The combo handler calls
        ' SonotaKingakuSet right after, and that call rewrites both boxes from fresh sums.
        txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
        ' Example: a subsidy total of 5000 and an other total of 1200 give 6200, which is passed
        ' through KinGakuChk.
        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text))               '助成額 ((助成額+その他額)の金額をtxtJoseiSouGaku2にセット)
    End Sub

    'グリッドのセル移動時に書式を黒に設定、combo自動展開
    Private Sub DataGridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSonota.CellEnter

        'コンボの場合、自動展開 2011-10-06
        If TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            ' Pressing F4 drops the list open as soon as a combo cell is entered. SendKeys goes to
            ' the active window, so the grid must have focus.
            SendKeys.Send("{F4}")
        End If

        ' On every cell entry, column 1 of each row is overwritten with column 0, so column 1
        ' always shows the current key. The loop runs over all rows each time.
        For i As Integer = 0 To dgvSonota.Rows.Count - 1
            dgvSonota.Item(1, i).Value = dgvSonota.Item(0, i).Value
        Next i

    End Sub

    'グリッドの各列毎のイベントを取得
    Private Sub dgvencho_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvSonota.EditingControlShowing

        ' Only text box editors get the key filter; combo editors are left alone.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Me.tecKeyCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)
            ' The grid reuses its editing control and raises EditingControlShowing each time
            ' editing starts. Removing the handler before adding it keeps exactly one
            ' subscription.
            RemoveHandler Me.tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_sonota
            AddHandler Me.tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_sonota
        End If
    End Sub

    '金額入力枠におかれるキーの制御をする（その他グリッド）
    Private Sub TextEditCtrl_KeyPress_sonota(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' X of CurrentCellAddress is the column index. Only columns 3, 4 and 5 are filtered; keys
        ' in other columns pass through.
        Dim Col As Integer = dgvSonota.CurrentCellAddress.X                     '列位置プロパティセット

        Select Case Col
            Case 3, 4, 5                                                        '月、号、費目、金額
                Select Case e.KeyChar

                    ' Backspace and digits leave Handled False, so they reach the text box.
                    Case ControlChars.Back, "0"c To "9"c

                    ' A minus may be typed anywhere; CellValidating later accepts it only as the
                    ' first character.
                    Case "-"c                                                   '-入力

                    ' Escape does not change the cell. It only re-sums the totals from the values
                    ' currently in the grid.
                    Case Chr(Keys.Escape)                                       'ESCキー入力時、データを復元する 2011-10-06
                        SonotaKingakuSet()
                    Case Else
                        ' Any other character, including a decimal point or letters, is swallowed.
                        e.Handled = True

                End Select

        End Select

    End Sub

    'その他金額総額を表示する(str1 に該当する金額を取得し、str2 に表示する)、合計額を表示する
    Private Sub SonotaKingakuSet()

        ' The totals are accumulated in the text boxes themselves, so each box is reset to 0 first
        ' and then re-parsed with CInt on every pass.
        Me.txtSonotaSouGaku1.Text = 0                                                     'その他額
        Me.txtSonotaSouGaku_Shiharai.Text = 0                                                     'その他支払
        Me.txtSonotaSouGaku_Sagaku.Text = 0                                                     'その他差額


        ' Example: column 3 values of 100, 250 and −50 leave 300 in txtSonotaSouGaku1. A cell
        ' holding Nothing counts as 0 under CInt, but non-numeric text would throw.
        For i As Integer = 0 To dgvSonota.RowCount - 1                                    '行数分処理を繰り返す

            Me.txtSonotaSouGaku1.Text = KinGakuChk(CInt(Me.txtSonotaSouGaku1.Text) + CInt(dgvSonota.Item(3, i).Value))                           'その他額
            Me.txtSonotaSouGaku_Shiharai.Text = KinGakuChk(CInt(Me.txtSonotaSouGaku_Shiharai.Text) + CInt(dgvSonota.Item(4, i).Value))          'その他支払
            Me.txtSonotaSouGaku_Sagaku.Text = KinGakuChk(CInt(Me.txtSonotaSouGaku_Sagaku.Text) + CInt(dgvSonota.Item(5, i).Value))               'その他差額


        Next

        ' These are the same mirror and subsidy-plus-other figures that shikyu_set writes, now
        ' taken from the fresh sums.
        txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text))                                          '助成額 ((助成額+その他額)の金額をtxtJoseiSouGaku2にセット)

        ' The grand total must be computed after the three other-income boxes are updated, because
        ' it is built from them.
        SeikyuGokei()

    End Sub

    'i列にカーソルが当たるとき、１００円単位表示で　　2011-10-06
    Private Sub dgvSonota_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvSonota.CellBeginEdit

        ' When editing starts in an amount column, the stored value is replaced by its CInt, so
        ' the editor opens on a plain integer instead of the stored text.
        If dgvSonota.CurrentCellAddress.X = 3 Or dgvSonota.CurrentCellAddress.X = 4 Or dgvSonota.CurrentCellAddress.X = 5 Then
            dgvSonota.Item(dgvSonota.CurrentCellAddress.X, dgvSonota.CurrentCellAddress.Y).Value = CInt(dgvSonota.Item(dgvSonota.CurrentCellAddress.X, dgvSonota.CurrentCellAddress.Y).Value)
        End If

    End Sub

    'グリッドの検証イベント
    Private Sub dgvSonota_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvSonota.CellValidating

        ' strKingaku is shared with the Escape branches of the correction-grid key handlers, which
        ' restore only while it is not Nothing. Every validation in this grid clears it first.
        strKingaku = Nothing

        '編集中のセルで、選択が解除されようとしている場合のみ検証する（Mono は入力中のセルを変更ありとしない）
        If CType(sender, DataGridView).IsCurrentCellInEditMode = True AndAlso intValivatingFlg <> 1 Then

            ' Only column 3 is checked by the Select below; edits in columns 4 and 5 pass
            ' validation unchanged.
            If dgvSonota.CurrentCellAddress.X = 3 Or dgvSonota.CurrentCellAddress.X = 4 Or dgvSonota.CurrentCellAddress.X = 5 Then

                ' FormattedValue is the text typed in the editor, which is not yet committed to
                ' the cell.
                strKingaku = e.FormattedValue.ToString                                                      '金額項目

                ' Empty input counts as 0. This also keeps the string at least one character long,
                ' so Substring(1) below cannot throw even though And evaluates every operand.
                If strKingaku = "" Then
                    strKingaku = 0
                End If

                Select Case dgvSonota.CurrentCellAddress.X
                    Case 3

                        ' Accepted forms are text with no minus at all, or exactly one leading
                        ' minus followed by at least one more character. Examples: "120" and
                        ' "-120" pass, while "-" (length 1), "1-2" and "--5" fail. Other non-digit
                        ' text is blocked earlier by the key filter.
                        If (strKingaku.IndexOf("-") = 0 And _
                            strKingaku.Substring(1).IndexOf("-") = -1 And _
                            strKingaku.Length >= 2) Or _
                            strKingaku.IndexOf("-") = -1 Then

                            ' The old cell value is swapped out and the new one swapped in, so the
                            ' total reads as if the edit were committed. Example: a total of 1000
                            ' with an old value of 200 and a new value of 350 gives 800, then
                            ' 1150.
                            txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) - CInt(dgvSonota.Item(3, e.RowIndex).Value))            '一旦その他額より旧来の支払額を減額
                            txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) + CInt(strKingaku))                                     '次に新規の支払額をその他額に加算

                            '-----　その他額からの総和が999,999,999以下になることを検証 2011/2/28　START -----
                            'その他額からの総和が999,999,999以下にならない場合は支払の入力が行われない
                            If CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtHutanGaku.Text) + CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text) > 999999999 _
                                OrElse CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtHutanGaku.Text) + CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text) < -99999999 Then

                                ' The combined sum of process total minus burden plus subsidy
                                ' total plus other total must stay between −99,999,999 and
                                ' 999,999,999. Outside that range, Cancel keeps the editor open
                                ' with its text selected.
                                MessageBox.Show("その他総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                CType(Me.dgvSonota.EditingControl, System.Windows.Forms.TextBox).SelectAll()                                    '全選択

                                ' Reversing the two adjustments in the opposite order returns the
                                ' total to its value before this edit.
                                txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) - CInt(strKingaku))                            '一旦その他額より支払額を減額
                                txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) + CInt(dgvSonota.Item(3, e.RowIndex).Value))   '次に旧来の支払額をその他額に加算

                                ' Leaving here skips the payment and difference recomputation, so
                                ' the row keeps its old columns 4 and 5.
                                Exit Sub

                            End If
                            '-----　その他額からの総和が999,999,999以下になることを検証 2011/2/28　END   -----

                            'その他支払の計をその他差額に加算　2011-11-09
                            dgvSonota.Item(4, e.RowIndex).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), _
                            dgvSonota.Item(0, e.RowIndex).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", lblHan.Text, txtJidouCd_Inf.Text))

                            'その他　差額を計算する
                            dgvSonota.Item(5, e.RowIndex).Value = KinGakuChk(CInt(strKingaku) - CInt(dgvSonota.Item(4, e.RowIndex).Value))

                            ' Just before this, column 4 is looked up again from the row key, and
                            ' column 5 becomes the new amount minus column 4. Example: 350 − 300
                            ' gives 50. The mirror boxes then follow the adjusted other total.
                            txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
                            txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text))                                           '助成額 ((助成額+その他額)の金額をtxtJoseiSouGaku2にセット)
                        Else
                            ' A misplaced minus cancels the edit and selects the text. The totals
                            ' have not been touched on this path.
                            MessageBox.Show("その他金額のデータが不正です。" & vbCrLf & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            CType(Me.dgvSonota.EditingControl, System.Windows.Forms.TextBox).SelectAll()                                    '全選択
                        End If
                End Select
            End If
        End If
    End Sub

    'グリッドの検証完了・編集終了イベント（Mono は入力値を格納する前に検証完了を起こす）
    Private Sub dgvSonota_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSonota.CellValidated, dgvSonota.CellEndEdit
        ' While intValivatingFlg is 1, both this handler and CellValidating do nothing, so cells
        ' can be changed without reformatting or re-summing.
        If intValivatingFlg <> 1 Then
            ' This handler serves both CellValidated and CellEndEdit, so it usually runs twice per
            ' edit. The second pass reformats a value that is already formatted and re-sums the
            ' same totals.
            If dgvSonota.CurrentCellAddress.X = 3 Or dgvSonota.CurrentCellAddress.X = 4 Or dgvSonota.CurrentCellAddress.X = 5 Then
                ' CStr of Nothing is "", so an empty cell takes the branch that stores 0.
                If CStr(dgvSonota.Item(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value) <> "" Then
                    dgvSonota.Item(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value = KinGakuChk(CInt(dgvSonota.Item(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value))        '検証完了後、先頭の無駄な0を除いて整形し直す
                Else
                    dgvSonota.Item(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value = 0        '空白なら０をセット
                End If

                ' A full re-sum replaces the incremental adjustment that CellValidating made to
                ' txtSonotaSouGaku1.
                SonotaKingakuSet()
            End If
        End If

    End Sub

    'ユーザーによる行削除後、総額を再計算する
    Private Sub dgvSonota_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvSonota.UserDeletedRow
        ' After a deletion the remaining rows are summed from scratch, so the removed row's
        ' amounts drop out of every total.
        SonotaKingakuSet()      'その他総額と差額を再計算する（処理共通）
    End Sub

    'DataGridView のユーザー操作による行の追加時、新規行のDefault値を設定する
    Private Sub dgvSonota_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvSonota.DefaultValuesNeeded
        ' New rows start at 0 in all three amount columns, so sums and differences never meet an
        ' empty amount cell in a committed row.
        e.Row.Cells(3).Value = 0       '3・・・　其他　諸費用（標準包括）　算定
        e.Row.Cells(4).Value = 0       '4・・・　其他　諸費用（標準包括）　支払
        e.Row.Cells(5).Value = 0       '5・・・　其他　諸費用（標準包括）　差額
    End Sub


    '補正ボタン操作等                    ---------------------------------------------------------------------

    '補正追加                       　　----------------------------------------------------------------------
    '補正追加ボタン処理（工程・加算）
    Private Sub btnHosei_Koutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHosei_Koutei.Click
        ' The grid's own flag and maximum-count fields are passed ByRef, so Hosei_set updates the
        ' form-level state for the process grid.
        Hosei_set(dgvKouteiKakaku, 1, intHoseiFlg_Koutei, intHoseiMaxCnt_Koutei)
    End Sub

    '補正追加（助成）
    Private Sub btnHosei_Josei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHosei_Josei.Click
        ' The same flow runs for the subsidy grid with its own pair of counter fields.
        Hosei_set(dgvJosei, 1, intHoseiFlg_Josei, intHoseiMaxCnt_Josei)
    End Sub

    ''' <summary>
    ''' intHoseiFlg and intHoseiMaxCnt choose between the add path, which queries the database and
    ''' appends rows, and the remove path. After a successful add both are rewritten, so the next
    ''' click on the same button usually removes the row instead.
    ''' </summary>
    Private Sub Hosei_set(ByVal ctlControl As DataGridView, ByVal intShoriFlg As Integer, ByRef intHoseiFlg As Integer, ByRef intHoseiMaxCnt As Integer, Optional ByVal intKakoFlg As Integer = 0)
        'intShoriFlg 1:追加ボタン、未来      , 事前登録
        '            2:無しボタン、未来      , 事前登録
        '            3:前月反映ボタン、前月  , 実績反映
        'intHoseiFlg 0:未処理        , データ無し
        '            1:１行追加済    , データ有り
        '            2:複数行処理済  , データ有り
        Dim strFlg As String = ""
        Dim intCnt As Integer = 0 'カウント
        ' Counts every record read. This count becomes the new maximum after an add.
        Dim intRuiSekiCnt As Integer = 0

        ' The three-character key prefix depends on the grid name; every grid other than
        ' dgvKouteiKakaku gets the second prefix.
        If ctlControl.Name = "dgvKouteiKakaku" Then
            strFlg = "848"
        Else
            strFlg = "849"
        End If

        ' The add path runs when nothing has been added yet, or when one row was added while the
        ' maximum exceeds 1. Example: flag 0 queries; flag 1 with maximum 3 queries again; flag 1
        ' with maximum 1, or flag 3, goes to the remove path.
        If intHoseiFlg = 0 Or (intHoseiFlg = 1 And intHoseiMaxCnt > 1) Then

            '工程使う相手負担額を入力する場合、古いデータのレコードを取得する
            Dim cn As New NpgsqlConnection(DBCONNECTION)          'コネクションオブジェクトの生成
            ' The reader starts as Nothing so the Finally block can tell whether ExecuteReader was
            ' ever reached.
            Dim dr As NpgsqlDataReader = Nothing              'データリーダオブジェクトの生成
            Dim cmd As New NpgsqlCommand                          'コマンドオブジェクトの生成
            Dim strSQL As New System.Text.StringBuilder             'SQL文格納用

            strSQL.Append("SELECT * ")
            strSQL.Append("FROM T_SEIKYUM_JS_CODE ")
            strSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
            strSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
            strSQL.Append("HAN_NO = @HAN_NO AND ")
            strSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
            ' The prefix is concatenated into the SQL text. It can only be one of the two literals
            ' chosen above. SUBSTRING FROM 1 FOR 3 compares the first three characters of
            ' SEIKYUCD.
            strSQL.Append("SUBSTRING(SEIKYUCD FROM 1 FOR 3) = '" & strFlg & "'")

            Try

                cn.Open()

                cmd = New NpgsqlCommand(strSQL.ToString(), cn)
                ' The target month falls back to an empty string when strShikyuTaishouYM is
                ' Nothing. CInt on lblHan throws for non-numeric text, and that error is handled
                ' by the Catch below.
                cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString())
                cmd.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(strShikyuTaishouYM, ""))
                cmd.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd_Inf.Text)
                dr = cmd.ExecuteReader(CommandBehavior.Default)

                ' Stored records are copied when present. Otherwise the processing flags decide
                ' whether a blank row is added.
                If dr.HasRows = True Then

                    Do While dr.Read()

                        'カウントを１プラスする
                        intRuiSekiCnt = intRuiSekiCnt + 1

                        ' With a maximum of 0 or 1, every record is added. Otherwise only the
                        ' record whose ordinal equals the maximum is added. Example: with a
                        ' maximum of 3 and three records, only the third one is appended.
                        If intHoseiMaxCnt <= 1 Or intHoseiMaxCnt = intRuiSekiCnt Then

                            'カウントを１プラスする
                            intCnt = intCnt + 1

                            ' With btnExec enabled, the row's columns 3 and 4 are recomputed and
                            ' the grid totals rerun. Otherwise the row is copied as stored,
                            ' including SAGAKU taken from the database.
                            If btnExec.Enabled = True Then

                                'dgvに行追加 
                                ctlControl.Rows.Add({dr("seikyucd").ToString, _
                                                     DSet("020417", strFlg, False, 0), _
                                                     KinGakuChk(dr("KINGAKU").ToString), _
                                                     KinGakuChk(dr("SHIKYUJISSEKI").ToString), _
                                                     KinGakuChk(CInt(dr("KINGAKU").ToString) - CInt(dr("SHIKYUJISSEKI").ToString)), _
                                                     strKouteiKakakuSbt, _
                                                     dr("KYUHUSHUBETU").ToString})

                                'その他　算定の金額を取得し、表示する
                                ctlControl.Item(3, ctlControl.Rows.Count - 1).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), _
                                        ctlControl.Item(0, ctlControl.Rows.Count - 1).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", lblHan.Text, txtJidouCd_Inf.Text))

                                'その他　差額を計算する
                                ctlControl.Item(4, ctlControl.Rows.Count - 1).Value = KinGakuChk(CInt(ctlControl.Item(2, ctlControl.Rows.Count - 1).Value) - CInt(ctlControl.Item(3, ctlControl.Rows.Count - 1).Value))

                                ' The totals are rerun after each appended record, so several
                                ' records mean several recomputations.
                                KouteiKingakuSet()                                                                           '工程　差額計算処理
                                JoseiKingakuSet()                                                                           '助成金　差額計算処理
                                SeikyuGokei()

                            Else

                                '採り込み不可の場合、デフォルト行を追加
                                ctlControl.Rows.Add({dr("SEIKYUCD").ToString, _
                                                     DSet("020417", strFlg, False, 0), _
                                                     KinGakuChk(dr("KINGAKU").ToString), _
                                                     KinGakuChk(dr("SHIKYUJISSEKI").ToString), _
                                                     KinGakuChk(dr("SAGAKU").ToString), _
                                                     strKouteiKakakuSbt})
                            End If
                        End If
                    Loop

                ElseIf intShoriFlg = 1 Then

                    '未来データは無しボタン時もこの処理を行う 2011-11-09
                    'GRILに行追加 
                    ctlControl.Rows.Add({strFlg & strKouteiKakakuSbt & HOIKUHITUYOU1, _
                                         DSet("020417", strFlg, False, 0), _
                                         0, _
                                         0, _
                                         0, _
                                         strKouteiKakakuSbt, _
                                         "01"})


                    'その他　算定の金額を取得し、表示する
                    ctlControl.Item(3, ctlControl.Rows.Count - 1).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), _
                        ctlControl.Item(0, ctlControl.Rows.Count - 1).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", lblHan.Text, txtJidouCd_Inf.Text))

                    'その他　差額を計算する
                    ctlControl.Item(4, ctlControl.Rows.Count - 1).Value = KinGakuChk(CInt(ctlControl.Item(2, ctlControl.Rows.Count - 1).Value) - CInt(ctlControl.Item(3, ctlControl.Rows.Count - 1).Value))

                    ' This is the blank-row case: no records and intShoriFlg 1. The row keyed
                    ' prefix & strKouteiKakakuSbt & HOIKUHITUYOU1 has zero amounts. Its column 3
                    ' is looked up through Sagaku_Set2 and column 4 is set to column 2 minus
                    ' column 3, after which the totals are rerun.
                    KouteiKingakuSet()                                                                           '工程　差額計算処理
                    JoseiKingakuSet()                                                                           '助成金　差額計算処理
                    SeikyuGokei()

                ElseIf intKakoFlg = 1 Then

                    '未来データは無しボタン時もこの処理を行う 2011-11-09
                    'GRILに行追加 
                    ctlControl.Rows.Add({strFlg & strKouteiKakakuSbt & HOIKUHITUYOU1, _
                                         DSet("020417", strFlg, False, 0), _
                                         0, _
                                         0, _
                                         0, _
                                         strKouteiKakakuSbt, _
                                         "01"})


                    'その他　算定の金額を取得し、表示する
                    ctlControl.Item(3, ctlControl.Rows.Count - 1).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), _
                        ctlControl.Item(0, ctlControl.Rows.Count - 1).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", lblHan.Text, txtJidouCd_Inf.Text))

                    'その他　差額を計算する
                    ctlControl.Item(4, ctlControl.Rows.Count - 1).Value = KinGakuChk(CInt(ctlControl.Item(2, ctlControl.Rows.Count - 1).Value) - CInt(ctlControl.Item(3, ctlControl.Rows.Count - 1).Value))

                    ' The same blank row is produced when intKakoFlg is 1, whatever intShoriFlg
                    ' is.
                    KouteiKingakuSet()                                                                           '工程　差額計算処理
                    JoseiKingakuSet()                                                                           '助成金　差額計算処理
                    SeikyuGokei()
                Else

                    ' With no records and neither flag set, the method returns here without
                    ' changing the flags, the styles or the buttons. Finally still releases the
                    ' command, reader and connection.
                    Exit Sub

                End If


                ' Only the last row in the grid gets the editable amount column and the correction
                ' colours, even when several records were added.
                If btnExec.Enabled = True Then

                    ctlControl.Item(2, ctlControl.Rows.Count - 1).ReadOnly = False

                    ctlControl.Rows(ctlControl.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(RCOLOR_HOSEI, GCOLOR_HOSEI, BCOLOR_HOSEI)
                    ctlControl.Item(2, ctlControl.Rows.Count - 1).Style.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)

                    ' Example: three records give a maximum of 3 and a flag of 3; one record gives
                    ' 1 and 1; a blank row gives a maximum of 0 and a flag of 1.
                    intHoseiMaxCnt = intRuiSekiCnt

                    If intRuiSekiCnt > 1 Then
                        intHoseiFlg = intRuiSekiCnt
                    Else
                        intHoseiFlg = 1
                    End If

                    btnHosei_Koutei.Enabled = True
                    btnHosei_Josei.Enabled = True

                Else

                    ' When btnExec is disabled, both correction buttons are turned off and the
                    ' flags keep their earlier values.
                    btnHosei_Koutei.Enabled = False
                    btnHosei_Josei.Enabled = False

                End If

            Catch ex As Exception
                ' Any failure is shown to the user, logged with the user id, and resets the flag
                ' to 0, so the next click tries the add path again.
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message _
                                , "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                intHoseiFlg = 0
            Finally
                ' Cleanup disposes the command, closes the reader and then the connection. The
                ' Nothing checks cover failures that happened before those objects were used.
                If cmd IsNot Nothing Then cmd.Dispose()
                If dr IsNot Nothing Then dr.Close()
                If cn IsNot Nothing Then cn.Close()
            End Try

        Else

            '無しボタン                              　  -------------------------------------------------
            '補正エリアのコード残数カウントが１の場合、行を削除する
            If MessageBox.Show("表示中の補正コードを削除します。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

                '補正エリア　補正 を削除する ↓
                '補正 を削除する
                For i As Integer = 0 To ctlControl.Rows.Count - 1

                    ' Only the first row whose key starts with the prefix is handled. ToString
                    ' fails on an empty cell, and Substring needs at least three characters.
                    If CType(ctlControl.Item(0, i).Value.ToString(), String).Substring(0, 3) = strFlg Then

                        ' When the flag is 2, the row after the match is removed and the flag
                        ' drops to 1. Otherwise the matched row itself is removed and the flag
                        ' returns to 0.
                        If intHoseiFlg = 2 Then

                            ctlControl.Rows.RemoveAt(i + 1)
                            intHoseiFlg = intHoseiFlg - 1

                        Else
                            ctlControl.Rows.RemoveAt(i)
                            intHoseiFlg = 0
                        End If

                        ' Leaving the loop after one removal is required, because its upper bound
                        ' was fixed before the row count shrank.
                        Exit For

                    End If

                Next

                ' The totals are recomputed even when no row matched the prefix.
                KouteiKingakuSet()                                                                           '工程　差額計算処理
                JoseiKingakuSet()                                                                           '助成金　差額計算処理
                SeikyuGokei()

            End If

        End If

    End Sub

    'エディットコントロールテキストボックス(工程)エベントリスト
    Private Sub dgvKoutei_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvKouteiKakaku.EditingControlShowing
        ' Every editor in this grid must be a text box; the CType fails for any other editing
        ' control.
        Me.tecKeyCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)
        ' Removing before adding keeps exactly one KeyPress subscription on the reused editing
        ' control.
        RemoveHandler Me.tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_Koutei_Koutei
        AddHandler Me.tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_Koutei_Koutei
    End Sub

    Private Sub dgvJosei_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvJosei.EditingControlShowing
        ' Like the process grid, this grid requires text box editors, and it attaches the subsidy
        ' key filter.
        Me.tecKeyCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)
        RemoveHandler Me.tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_Koutei_Josei
        AddHandler Me.tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_Koutei_Josei
    End Sub

    '金額入力枠におかれるキーの制御をする（工程・特定加算グリッド）
    Private Sub TextEditCtrl_KeyPress_Koutei_Koutei(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only column 2, the editable correction amount, is filtered here.
        Dim Col As Integer = dgvKouteiKakaku.CurrentCellAddress.X                     '列位置プロパティセット

        Select Case Col
            Case 2                                                        '月、号、費目、金額
                Select Case e.KeyChar

                    ' Backspace and digits pass through; a minus is also allowed in this grid.
                    Case ControlChars.Back, "0"c To "9"c

                    Case "-"c                                                   '-入力

                    Case Chr(Keys.Escape)                                       'ESCキー入力時、データを復元する 2011-10-06
                        ' Escape restores only while strKingaku is set. It writes back the saved
                        ' strOldKingaku, recomputes column 4 as column 2 minus column 3, and
                        ' reruns the totals.
                        If strKingaku <> Nothing Then
                            dgvKouteiKakaku.Item(dgvKouteiKakaku.CurrentCellAddress.X, dgvKouteiKakaku.CurrentCellAddress.Y).Value = strOldKingaku
                            dgvKouteiKakaku.Item(4, dgvKouteiKakaku.CurrentCellAddress.Y).Value = KinGakuChk(CInt(dgvKouteiKakaku.Item(2, dgvKouteiKakaku.CurrentCellAddress.Y).Value) - CInt(dgvKouteiKakaku.Item(3, dgvKouteiKakaku.CurrentCellAddress.Y).Value))
                            KouteiKingakuSet()
                            SeikyuGokei()
                        End If
                    Case Else
                        ' All other characters are swallowed.
                        e.Handled = True

                End Select

        End Select

    End Sub

    '金額入力枠におかれるキーの制御をする（助成グリッド）
    Private Sub TextEditCtrl_KeyPress_Koutei_Josei(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only column 2 of the subsidy grid is filtered.
        Dim Col As Integer = dgvJosei.CurrentCellAddress.X                     '列位置プロパティセット

        Select Case Col
            Case 2                                                        '月、号、費目、金額
                ' The first three characters of the row key are parsed as a number. CDbl throws if
                ' they are not numeric. Rows whose prefix is 831 or 832 get a filter with no minus
                ' case.
                If CDbl(Strings.Left(CStr(dgvJosei.Item(0, dgvJosei.CurrentCellAddress.Y).Value), 3)) = 831 _
                    OrElse CDbl(Strings.Left(CStr(dgvJosei.Item(0, dgvJosei.CurrentCellAddress.Y).Value), 3)) = 832 Then

                    Select Case e.KeyChar

                        ' In those rows only Backspace and digits pass, so their amount cannot be
                        ' typed as negative.
                        Case ControlChars.Back, "0"c To "9"c

                        Case Chr(Keys.Escape)                                       'ESCキー入力時、データを復元する 2011-10-06
                            ' Escape restores the same way as in the process grid, but reruns the
                            ' subsidy totals instead.
                            If strKingaku <> Nothing Then
                                dgvJosei.Item(dgvJosei.CurrentCellAddress.X, dgvJosei.CurrentCellAddress.Y).Value = strOldKingaku
                                dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value = KinGakuChk(CInt(dgvJosei.Item(2, dgvJosei.CurrentCellAddress.Y).Value) - CInt(dgvJosei.Item(3, dgvJosei.CurrentCellAddress.Y).Value))
                                JoseiKingakuSet()
                                SeikyuGokei()
                            End If
                        Case Else
                            e.Handled = True

                    End Select
                Else

                    ' All other subsidy rows also accept a minus sign.
                    Select Case e.KeyChar

                        Case ControlChars.Back, "0"c To "9"c

                        Case "-"c                                                   '-入力

                        Case Chr(Keys.Escape)                                       'ESCキー入力時、データを復元する 2011-10-06
                            ' Escape here restores strOldKingaku, recomputes the row's column 4
                            ' and reruns the subsidy and grand totals.
                            If strKingaku <> Nothing Then
                                dgvJosei.Item(dgvJosei.CurrentCellAddress.X, dgvJosei.CurrentCellAddress.Y).Value = strOldKingaku
                                dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value = KinGakuChk(CInt(dgvJosei.Item(2, dgvJosei.CurrentCellAddress.Y).Value) - CInt(dgvJosei.Item(3, dgvJosei.CurrentCellAddress.Y).Value))
                                JoseiKingakuSet()
                                SeikyuGokei()
                            End If
                        Case Else
                            ' Any other character is swallowed.
                            e.Handled = True

                    End Select
                End If

        End Select

    End Sub

End Class
