' Validates and totals the amount column (column 2) of two billing grids as each cell is edited,
' then rebuilds all totals. dgvJosei_CellValidating checks the sign, caps amounts for codes 831
' and 832 through Kasan_set1, and adjusts the running totals. It fills the difference column (3)
' and the assessed column (4), and rejects edits whose grand total leaves the allowed range.
' dgvJosei_CellValidated writes the accepted amount back into the cell, then calls
' KouteiKingakuSet, JoseiKingakuSet and SeikyuGokei in that order. strKingaku carries the checked
' amount from the validating event to the validated event, and intValivatingFlg set to 1 turns
' both events off.
Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    '★算定金額種別定数
    '★算定金額
    '★入所日変更時の複数月の加算

    ''' <summary>
    ''' dgvに入力されたデータのチェック(前データを減算し、後データを加算）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvJosei_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgvKouteiKakaku.CellValidating, dgvJosei.CellValidating
        '追加2009/07/24 加算追加時に減算されない対応
        'チェック用の算定額に初期値をセット
        strKingaku = Nothing
        ' Only runs when the cell was in edit; leaving a cell not edited does no arithmetic.
        ' (Mono never reports the current cell dirty.)
        If DirectCast(sender, DataGridView).IsCurrentCellInEditMode Then
            ' When intValivatingFlg is 1, no check or recalculation runs here;
            ' dgvJosei_CellValidated obeys the same flag.
            If intValivatingFlg <> 1 Then
                ' Only column 2 holds an editable amount. Columns 3 and 4 are derived from it
                ' further down.
                If DirectCast(sender, DataGridView).CurrentCellAddress.X = 2 Then
                    '追加2009/12/23 算定額がセットされていない場合の処理追加
                    strKingaku = e.FormattedValue.ToString

                    ' An empty cell counts as an amount of zero, so strKingaku becomes "0" rather
                    ' than staying empty.
                    If strKingaku = "" Then
                        strKingaku = 0
                    End If
                    ' 算定額空白をはじく
                    If ((strKingaku.IndexOf("-") = 0) And (strKingaku.Substring(1).IndexOf("-") = -1) And (strKingaku.Length >= 2)) Or (strKingaku.IndexOf("-") = -1) Then
                    Else
                        ' The sign test accepts "500" or "-500" and rejects "5-00", "--5" or a
                        ' lone "-". Digits are not checked here; the later CLng/CInt conversions
                        ' parse them.
                        MessageBox.Show("算定額のデータが不正です。" + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                        CType(sender.EditingControl, TextBox).SelectAll()
                        Exit Sub
                    End If
                    ' The grid whose Tag is "1" feeds the koutei total. Any other grid feeds the
                    ' josei total.
                    If DirectCast(sender, DataGridView).Tag = "1" Then
                        ' The total is updated by difference, not by re-summing: the cell's old
                        ' value is taken out and the new one put in. For example, a total of 30000
                        ' with old 5000 and new 8000 becomes 33000.
                        txtKouteiKakakuSouGaku1.Text = KinGakuChk(CLng(txtKouteiKakakuSouGaku1.Text) - CLng(sender(2, e.RowIndex).Value))
                        '算定額の加算サブ
                        Kasan_set1(1, strKingaku)
                        ' Kasan_set1 returns through its ByRef argument, so strKingaku may already
                        ' be lowered to the limit here. The amount added is the capped one.
                        txtKouteiKakakuSouGaku1.Text = KinGakuChk(CLng(txtKouteiKakakuSouGaku1.Text) + CLng(strKingaku))
                    Else
                        '●1181070 1004 ADD START
                        txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) - CInt(sender(2, e.RowIndex).Value))
                        '算定額の加算サブ
                        Kasan_set1(1, strKingaku)
                        txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(strKingaku))
                        '●831、832の場合は上限チェックをする 1181070 1004 ADD END
                        If Strings.Left(dgvJosei.Item(0, e.RowIndex).Value, 3) = "831" _
                            OrElse Strings.Left(dgvJosei.Item(0, e.RowIndex).Value, 3) = "832" Then
                            ' strKingaku is compared after capping. If 12000 is typed against a
                            ' limit of 10000, this shows 10000 as the maximum. The edit is not
                            ' cancelled, so 10000 stays in the totals and is written back by
                            ' dgvJosei_CellValidated.
                            If e.FormattedValue > CInt(strKingaku) Then
                                MessageBox.Show("算定額は" & strKingaku & "円以下の値を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                CType(dgvJosei.EditingControl, TextBox).SelectAll()
                            End If
                        End If
        '★★INS END 0007－2 2007/8/13 必須項目単価チェック
                    End If
                    '総額のオーバーチェック
                    If (CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtHutanGaku.Text) + CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text)) > 999999999 _
                        OrElse (CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtHutanGaku.Text) + CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text)) < -99999999 Then
                        ' The grand total is koutei minus burden plus josei plus other. It must
                        ' stay within -99,999,999 to 999,999,999 before the edit is accepted.
                        MessageBox.Show("総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                        CType(sender.EditingControl, TextBox).SelectAll()
                        '算定額を元に戻す
                        If DirectCast(sender, DataGridView).Tag = "1" Then
                            ' These two lines undo the incremental step above: the new amount
                            ' comes out and the cell's old value goes back in, so the total
                            ' matches the cell that the cancelled edit leaves unchanged.
                            txtKouteiKakakuSouGaku1.Text = KinGakuChk(CLng(txtKouteiKakakuSouGaku1.Text) - CLng(strKingaku))
                            txtKouteiKakakuSouGaku1.Text = KinGakuChk(CLng(txtKouteiKakakuSouGaku1.Text) + CLng(sender(2, e.RowIndex).Value))
                        Else
                            txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) - CInt(strKingaku))
                            txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(sender(2, e.RowIndex).Value))
                        End If
                        ' Leaving here skips columns 3 and 4 and the second-total updates for the
                        ' rejected value.
                        Exit Sub
                    End If
                End If
                '差額
                sender(3, e.RowIndex).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), sender(0, e.RowIndex).Value, _
                                           "T_SEIKYUM_JS_CODE", "KINGAKU", CInt(lblHan.Text), txtJidouCd_Inf.Text))
                '調定額
                sender(4, e.RowIndex).Value = KinGakuChk(CInt(strKingaku) - CInt(sender(3, e.RowIndex).Value))

                ' The range is checked again after the difference and assessed columns are
                ' written, with a message naming the total of assessed amounts.
                If CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtHutanGaku.Text) + CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text) > 999999999 _
                    OrElse CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtHutanGaku.Text) + CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text) < -99999999 Then
                    MessageBox.Show("合計(算定金額)の入力可能金額は-99,999,999円～999,999,999円です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    CType(sender.EditingControl, TextBox).SelectAll()
                Else
                    If DirectCast(sender, DataGridView).Tag = "1" Then
                        ' txtTokureiHAndF_FLG holds either a flag ("0") or an amount set by
                        ' KouteiKingakuSet. Only values above 1 are treated as an amount and added
                        ' to the second koutei total. An empty or non-numeric value falls into the
                        ' empty Catch and leaves the plain copy.
                        txtkouteiKakakuSouGaku2.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku1.Text))
        '★★INS START 0007－2 2007/8/13 必須項目単価チェック
                        '総額2の変更処理
                        Try
                            If txtTokureiHAndF_FLG.Text <> "" AndAlso CInt(txtTokureiHAndF_FLG.Text) > 1 Then
                                txtkouteiKakakuSouGaku2.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku1.Text) + CInt(txtTokureiHAndF_FLG.Text))
                            End If
                        Catch ex As Exception

                        End Try
                    Else
                        ' The second josei total always includes the other total, matching what
                        ' JoseiKingakuSet computes.
                        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text))
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' dgv入力後処理(算定金額入力状態にて算定額が入力されていない場合単価に変わる)・計算
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvJosei_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKouteiKakaku.CellValidated, dgvJosei.CellValidated
        ' This runs after dgvJosei_CellValidating has accepted the value. It reuses strKingaku,
        ' which that handler cleared and then set only for edits to column 2.
        If intValivatingFlg <> 1 Then
            If DirectCast(sender, DataGridView).CurrentCellAddress.X = 2 Then
                ' A cell left empty after validation is stored as 0, so the totals below never see
                ' an empty value.
                If CStr(sender(2, e.RowIndex).Value) <> "" Then
                    '未入力なら単価をセット
                    '入力ありの場合入力データのチェック
                    If strKingaku <> "" Then
                        ' The value written back is strKingaku, which may be the capped amount
                        ' rather than the text typed, and is reformatted by KinGakuChk.
                        sender(2, e.RowIndex).Value = KinGakuChk(CInt(strKingaku))
                    Else
                        sender(2, e.RowIndex).Value = KinGakuChk(CInt(sender(2, e.RowIndex).Value))
                    End If
                    ' strKingaku is reset so a later event without an edit does not reuse this
                    ' amount.
                    strKingaku = 0
                Else
                    sender(2, e.RowIndex).Value = 0
                End If
                '項目の再設定
                KouteiKingakuSet()
                ' Both totals are rebuilt from the grid contents, not from the incremental updates
                ' made during validation, before SeikyuGokei recomputes the bill total.
                JoseiKingakuSet()
                SeikyuGokei()
            End If
        End If
    End Sub
    ''' <summary>
    ''' 算定額の加算サブ（上限のある助成コード831・832の算定額を計算上の上限額に収める）
    ''' </summary>
    ''' <param name="intShoriFlg">0:自動加算（全行） 1:入力中の行</param>
    ''' <param name="lngKingaku">0:上限を反映した算定額の合計 1:入力された算定額（上限を超えれば上限額）</param>
    ''' <remarks></remarks>
    Private Sub Kasan_set1(ByVal intShoriFlg As Integer, ByRef lngKingaku As Long)
        ' All outputs of call_CalcSeikyu are declared once, outside the loop, and refilled for
        ' each row with code 831 or 832. intJougen is then used as that row's upper limit.
        Dim intTanka1 As Integer = 0
        Dim intTanka2 As Integer = 0
        Dim intJougen As Integer = 0
        Dim intSyoguKaizen As Integer = 0
        Dim strSbt As String = ""
        Dim strKyufuCd As String = ""

        ' With intShoriFlg 1, only the dgvJosei row being edited is examined, and only while
        ' dgvJosei itself is in edit mode. Otherwise nothing is capped.
        For i As Integer = 0 To dgvJosei.RowCount - 1
            '入力中の行のみ（助成グリッドの編集時）
            If intShoriFlg = 1 AndAlso (Not dgvJosei.IsCurrentCellInEditMode OrElse i <> dgvJosei.CurrentCellAddress.Y) Then Continue For

            ' Only codes starting with 831 or 832 have an upper limit. Other rows pass through
            ' unchanged.
            Select Case Strings.Left(CStr(dgvJosei(0, i).Value), 3)
                Case "831", "832"
                    call_CalcSeikyu(New DataTable, ndrShisetsuData("SHISETSU_NO").ToString, txtTaishouYM2.Text, Strings.Left(CStr(dgvJosei(0, i).Value), 3), "", "",
                                    intTanka1, intTanka2, intJougen, strSbt, strKyufuCd, intSyoguKaizen)
                    If intShoriFlg = 1 Then
                        ' In mode 1, the grid is not touched; only the caller's amount is lowered.
                        ' For example, 12000 against a limit of 10000 becomes 10000.
                        If lngKingaku > intJougen Then lngKingaku = intJougen
                    ElseIf CLng(dgvJosei(2, i).Value) > intJougen Then
                        ' In mode 0, an over-limit amount is overwritten in the grid itself before
                        ' it is summed below.
                        dgvJosei(2, i).Value = KinGakuChk(intJougen)
                    End If
            End Select

            ' In mode 0, every row's amount is added to lngKingaku, capped or not, so the caller
            ' must pass in 0 to get the plain column sum.
            If intShoriFlg = 0 Then lngKingaku += CLng(dgvJosei(2, i).Value)
        Next
    End Sub
    ''' <summary>
    ''' 加減算後の再計算用サブ 工程項目
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub KouteiKingakuSet()
        Dim i As Integer

        ' All three totals restart from zero and are summed from columns 2, 3 and 4 of every row.
        txtKouteiKakakuSouGaku1.Text = 0
        txtKouteiKakakuSouGaku_Shiharai.Text = 0
        txtKouteiKakakuSouGaku_Sagaku.Text = 0

        For i = 0 To dgvKouteiKakaku.RowCount - 1
            txtKouteiKakakuSouGaku1.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku1.Text) + CInt(dgvKouteiKakaku(2, i).Value))
            txtKouteiKakakuSouGaku_Shiharai.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku_Shiharai.Text) + CInt(dgvKouteiKakaku(3, i).Value))
            txtKouteiKakakuSouGaku_Sagaku.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku_Sagaku.Text) + CInt(dgvKouteiKakaku(4, i).Value))
        Next
        ''★★INS START 0007－2 2007/8/17
        '特例給付（副食費）処理
        '●特免者の場合は特例必須単価対象外　1181070 1004 UPD START
        Select Case strKouteiKakakuSbt
            ' The special side-dish handling below applies only to these koutei kinds. Other kinds
            ' keep the plain column sums.
            Case "05", "06", "07", "08", "09", "10", "11"
                '●特免者の場合は特例必須単価対象外　1181070 1004 UPD END
                Try
                    Dim intShiharai As Integer = 0
                    ' The payment amount here comes from column YOBI_03 of T_SEIKYUM_J_M with an
                    ' empty code. It is added to the payment total further down.
                    intShiharai = Sagaku_Set2(ndrShisetsuData("SHISETSU_NO").ToString, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", _
                                                     "T_SEIKYUM_J_M", "YOBI_03", CInt(lblHan.Text), txtJidouCd_Inf.Text)
                    txtTokureiHAndF_Shiharai.Text = intShiharai
                    '●副食費徴収対象の有無でラベル表示を分ける 
                    If txtFukushokuhiMenjo_FLG.Text = "1" Then
                        Call LogClass.OutDebugLog("特例ｈかつ副食費徴収免除対象 開始", "")
                        Dim objEOFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
                        Dim strNenrei As String = ""
                        If CDate(txtTaishouYM1.Text) < CDate("2025/04/01") OrElse {"05", "08"}.Contains(strKouteiKakakuSbt) Then
                            ' The age is read from the last three characters of txtNenrei_Inf. 0,
                            ' 1–2, 3 and 4 or over map to different categories, and kinds 05 and
                            ' 08 use NENREIN from age 3 up.
                            Dim iNenrei As Integer = CInt(txtNenrei_Inf.Text.Substring(txtNenrei_Inf.Text.Length - 3).Trim())
                            If iNenrei = 0 Then
                                strNenrei = NENREI0
                            ElseIf iNenrei = 1 OrElse iNenrei = 2 Then
                                strNenrei = "03"
                            ElseIf iNenrei = 3 Then
                                strNenrei = "02"
                                If {"05", "08"}.Contains(strKouteiKakakuSbt) Then
                                    strNenrei = NENREIN
                                End If
                            ElseIf iNenrei >= 4 Then
                                strNenrei = "01"
                                If {"05", "08"}.Contains(strKouteiKakakuSbt) Then
                                    strNenrei = NENREIN
                                End If
                            Else
                                strNenrei = NENREIN
                            End If
                        Else
                            ' Subtracting two yyyyMMdd integers gives a difference of 10000 per
                            ' full year. Flooring it after dividing by 10000 gives the completed
                            ' years on the first of the target month; a difference of 29786, for
                            ' example, floors to 2 and selects NENREI2_12.
                            Dim txtTaishouYM As Integer = Integer.Parse(Format(CDate(txtTaishouYM1.Text), "yyyyMM") + "01")
                            Dim txtTmpSeinenYmd As Date = CDate(txtSeinenYMD_Inf.Text)
                            Dim jikan As Double = Math.Floor((txtTaishouYM - Integer.Parse(txtTmpSeinenYmd.ToString("yyyyMMdd"))) / (10000))
                            If jikan = 0 Then
                                strNenrei = NENREI0_12
                            ElseIf jikan = 1 Then
                                strNenrei = NENREI1_12
                            ElseIf jikan = 2 Then
                                strNenrei = NENREI2_12
                            ElseIf jikan = 3 Then
                                strNenrei = "02"
                            ElseIf jikan >= 4 Then
                                strNenrei = "01"
                            Else
                                strNenrei = NENREIN
                            End If
                        End If
                        Select Case strKouteiKakakuSbt
                            Case "05", "06", "07", "08", "09", "10", "11"
                                ' The year argument is taken from the first day of the target
                                ' month moved back three months. Targets in months 1 to 3
                                ' therefore pass the previous year, and months 4 to 12 pass the
                                ' same year.
                                If 単価取得.j("282", "246",
                                               DateAdd("m", -3, CDate(Format(CDate(txtTaishouYM1.Text), "yyyy/MM"))).ToString().Substring(0, 4),
                                               strShinKyuuTanka, strKouteiKakakuSbt, "0", strNenrei,
                                               txtHoikuHitsuyoryo.Text.Substring(txtHoikuHitsuyoryo.Text.Length - 3).Trim(), "0",
                                               Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                               objEOFZJigyoYokenJohou) = -1 Then
                                    ' A return of -1 is logged and shown, but processing continues
                                    ' and the result object is still read below.
                                    Call LogClass.OutDebugLog("特例ｈかつ副食費徴収免除対象 終了/ -1", "")
                                    MessageBox.Show("特例ｈかつ副食費徴収免除対象の計算でエラーが発生しました。")
                                End If
                                ' Item 08 set to "1" means an extra amount applies. Item 09 is
                                ' then both stored in txtTokureiHAndF_FLG and added to the first
                                ' koutei total; any other value sets the flag to "0".
                                Select Case objEOFZJigyoYokenJohou.get項目０８.ToString.Trim
                                    Case "0"
                                        txtTokureiHAndF_FLG.Text = "0"
                                    Case "1"
                                        txtTokureiHAndF_FLG.Text = objEOFZJigyoYokenJohou.get項目０９.ToString.Trim()
                                        txtKouteiKakakuSouGaku1.Text = KinGakuChk(CInt(Me.txtKouteiKakakuSouGaku1.Text) + CInt(objEOFZJigyoYokenJohou.get項目０９.ToString.Trim()))
                                    Case Else
                                        txtTokureiHAndF_FLG.Text = "0"
                                End Select
                        End Select
                    Else
                        ' This is a string comparison, so "2" or "10" are above "1" while "0" or
                        ' "" are not. The field's text is then added as an amount.
                        If txtFukushokuhiMenjo_FLG.Text > "1" Then
                            txtKouteiKakakuSouGaku1.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku1.Text) + CInt(txtFukushokuhiMenjo_FLG.Text.Trim))
                        Else
                            txtTokureiHAndF_FLG.Text = "0"
                        End If
                    End If
                    txtKouteiKakakuSouGaku_Shiharai.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku_Shiharai.Text) + intShiharai)
                    ' The difference total is recomputed as total minus payment, replacing the sum
                    ' of column 4, so that the extra amounts added above are included.
                    txtKouteiKakakuSouGaku_Sagaku.Text = KinGakuChk(CInt(txtKouteiKakakuSouGaku1.Text) - CInt(txtKouteiKakakuSouGaku_Shiharai.Text))

                Catch ex As Exception
                    Call LogClass.OutDebugLog("特例ｈかつ副食費徴収免除対象 終了/ " + txtFukushokuhiMenjo_FLG.Text, "")
                    MessageBox.Show("特例ｈかつ副食費徴収免除対象の計算でエラーが発生しました。：" + txtFukushokuhiMenjo_FLG.Text)
                End Try
        End Select
        ' The second koutei total copies the first, including any side-dish amount. txtKyuhuGaku
        ' is then that total minus txtHutanGaku_Shi.
        txtkouteiKakakuSouGaku2.Text = txtKouteiKakakuSouGaku1.Text
        ''★★INS END 0007－2 2007/8/17
        txtKyuhuGaku.Text = KinGakuChk(CInt(txtkouteiKakakuSouGaku2.Text) - CInt(txtHutanGaku_Shi.Text))
    End Sub
    ''' <summary>
    ''' 加減算後の再計算用サブ 加算項目
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub JoseiKingakuSet()
        Dim i As Integer

        ' The josei totals are rebuilt from scratch in the same way as the koutei totals, summing
        ' columns 2, 3 and 4.
        txtJoseiSouGaku1.Text = 0
        txtJoseiSouGaku_Shiharai.Text = 0
        txtJoseiSouGaku_Sagaku.Text = 0

        '加算項目の再設定
        For i = 0 To dgvJosei.RowCount - 1
            txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(dgvJosei(2, i).Value))
            txtJoseiSouGaku_Shiharai.Text = KinGakuChk(CInt(txtJoseiSouGaku_Shiharai.Text) + CInt(dgvJosei(3, i).Value))
            txtJoseiSouGaku_Sagaku.Text = KinGakuChk(CInt(txtJoseiSouGaku_Sagaku.Text) + CInt(dgvJosei(4, i).Value))
        Next i
        ' The second josei total adds the other total, the same formula dgvJosei_CellValidating
        ' uses.
        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text))
    End Sub
End Class
