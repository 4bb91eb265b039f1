' Validates edits in the subsidy grid dgvJosei and keeps the form's running totals in step with
' them. A committed quantity (column 3), unit price (column 2) or amount (column 4) is checked
' against rules picked by the first three characters of the item code in column 0. The row amount
' is then rebuilt and the change is moved into txtJoseiSouGaku1. The handler shares strTanka,
' strSuryo, strKingaku and strOldKingaku with the rest of the form, and reads facility figures
' from ndrShisetsuData. Range failures inside the three column branches put the totals back before
' cancelling. isShikasanKoyohiSeikyuHuka decides when items 852–855 are limited to 0 from the
' 202404 month on.
Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Runs before the grid commits a cell. e.FormattedValue holds the pending text, while the
    ''' cell's Value still holds the committed one, and the amount branch relies on that difference.
    ''' </summary>
    Private Sub dgvJosei_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvJosei.CellValidating
        Dim sb As New System.Text.StringBuilder
        ' These are cleared on every call, so an edited column other than 2, 3 or 4 reaches the
        ' column 7/8 step below with strKingaku still in this reset state.
        strSuryo = Nothing
        strKingaku = Nothing

        ' Validation runs only when the cell was in edit. Leaving a cell without editing skips
        ' every check and every recalculation. (Mono never reports the current cell dirty.)
        If DirectCast(sender, DataGridView).IsCurrentCellInEditMode Then
            '編集した場合のみチェック

            If intValivatingFlg = 1 Then
                ' While intValivatingFlg is 1 the whole handler is skipped, so none of the checks
                ' or total updates below run.
                Exit Sub
            End If

            '助成
            '数量セル
            Dim iCel As Point = dgvJosei.CurrentCellAddress
            ' Quantity branch: check the text format, apply the item rule, then rebuild the row
            ' amount and the totals.
            If iCel.X = 3 Then

                ' This is the raw edited text. An empty entry is turned into 0 just below, so the
                ' numeric checks pass and the row amount becomes 0.
                strSuryo = e.FormattedValue.ToString()
                If strTanka = "" Then
                    strTanka = 0
                End If
                ' The unit price is taken from the committed column 2 value; in this branch it is
                ' only passed on to Kasan_set1.
                strTanka = dgvJosei(2, e.RowIndex).Value
                If strSuryo = "" Then
                    strSuryo = 0
                End If
                If strKingaku = "" Then
                    strKingaku = 0
                End If

                '数量に数字かどうか
                If (Not IsNumeric(strSuryo)) Then
                    MessageBox.Show("数量のデータが不正です。" & vbCrLf & "確認してください。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Cancelling keeps the cell in edit mode, and SelectAll highlights the
                    ' rejected text so the next keystroke replaces it; every rejection below
                    ' follows this pattern.
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    Exit Sub
                End If

                '数量の先頭 末尾が.でないか
                If strSuryo.Substring(0, 1) = "." Or strSuryo.Substring(strSuryo.Length - 1, 1) = "." Then
                    MessageBox.Show("数量のデータが不正です。" & vbCrLf & "確認してください。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    Exit Sub
                End If

                '数量に小数第1位までの数字かどうか
                If strSuryo.IndexOf(".") > 0 Then
                    ' When a point is present it must be second to last: "1.5" passes, while
                    ' "1.25" fails because its second-to-last character is "2". A leading point
                    ' was already rejected, so IndexOf > 0 catches every point.
                    If (strSuryo.Substring(strSuryo.Length - 2, 1)) <> "." Then
                        MessageBox.Show("数量は小数第１位まで入力可能です。", "エラー",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                        DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                        Exit Sub
                    End If
                End If

                ' The first three characters of the column 0 code pick the rule; codes matching no
                ' Case get only the general format checks above.
                Select Case dgvJosei(0, e.RowIndex).Value.ToString.Substring(0, 3)
                    ' These items are capped at 1.0, and from the 202404 target month they are
                    ' held to 0 when isShikasanKoyohiSeikyuHuka returns True for this facility's
                    ' staffing figures.
                    Case "854", "855"
                        '助成科目 人員配置状況に応じた雇用促進費（任用資格加算分）
                        '数量セル 上限１

                        '助成金額チェック
                        '保育士数の確認フラグ
                        Dim hoiku_suu3 As Boolean = False
                        '保育士必要数算出結果 3歳以上児
                        Dim hoikushi_sankyu_hoiku3 As Integer = CInt(ndrShisetsuData("riyoteiinn_2_3_hon").ToString)
                        '保育士必要数算出結果 3歳未満児
                        Dim hoikushi_sankyu_hoiku3miman As Integer = CInt(ndrShisetsuData("riyoteiinn_1_3_hon").ToString)
                        '保育士改善後（雇用費） 3歳以上児
                        Dim hoikushi_kyu_hoiku3 As Integer = CInt(ndrShisetsuData("riyoteiinn_2_4_hon").ToString) + CInt(ndrShisetsuData("riyoteiinn_2_5_hon").ToString)
                        '保育士改善後（雇用費） 3歳未満児
                        Dim hoikushi_kyu_hoiku3miman As Integer = CInt(ndrShisetsuData("riyoteiinn_1_4_hon").ToString) + CInt(ndrShisetsuData("riyoteiinn_1_5_hon").ToString)

                        '助成金額チェック
                        hoiku_suu3 = isShikasanKoyohiSeikyuHuka(ndrShisetsuData("kaizen3haichi_ksn").ToString, hoikushi_sankyu_hoiku3, hoikushi_sankyu_hoiku3miman, ndrShisetsuData("kaizen4haichi_ksn").ToString, hoikushi_kyu_hoiku3, hoikushi_kyu_hoiku3miman, IIf(ndrShisetsuData("shisetsu_sbt").ToString = "01", ndrShisetsuData("team_hoikusuishin_umu").ToString, ndrShisetsuData("team_hoikuhaichi_ksn").ToString))


                        If CDbl(strSuryo) > 1 Then
                            MessageBox.Show("数量は1.0以下の値を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If

                        ' strShikyuTaishouYM is compared as text; for six-digit yyyyMM values,
                        ' text order matches month order, e.g. "202403" < "202404".
                        If strShikyuTaishouYM >= "202404" Then
                            If hoiku_suu3 = True AndAlso CDbl(strSuryo) > 0 Then
                                MessageBox.Show("数量は0以下の値を入力してください。", "エラー",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                                Exit Sub
                            End If
                        End If
                    ' Flat cap of 1.0 per row for these codes, with no staffing check.
                    Case "856", "857", "860", "861"
                        '助成科目 保育所看護師（又は准看護師）等雇用費
                        '数量セル 上限１
                        If CDbl(strSuryo) > 1 Then
                            MessageBox.Show("数量は1.0以下の値を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If
                    Case "858", "859"
                        '助成科目 保育所栄養士雇用費
                        '数量セル 61～150 上限1 151～239 上限2 240以上 上限3

                        Dim hoiku_sum3 As Double = CDbl(ndrShisetsuData("RIYOTEIINN_23_GOUKEI_HON").ToString)
                        ' The cap follows the total in RIYOTEIINN_23_GOUKEI_HON: 61–150 allows 1,
                        ' 151–239 allows 2, and 240 or more allows 3; below 61 no cap is applied
                        ' here. E.g. a total of 200 lets 2.0 pass and rejects 2.5.
                        If hoiku_sum3 >= 61 AndAlso hoiku_sum3 <= 150 Then
                            If CDbl(strSuryo) > 1 Then
                                MessageBox.Show("数量は1.0以下の値を入力してください。", "エラー",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                                Exit Sub
                            End If
                        ElseIf hoiku_sum3 >= 151 AndAlso hoiku_sum3 <= 239 Then
                            If CDbl(strSuryo) > 2 Then
                                MessageBox.Show("数量は2.0以下の値を入力してください。", "エラー",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                                Exit Sub
                            End If
                        ElseIf hoiku_sum3 >= 240 Then
                            If CDbl(strSuryo) > 3 Then
                                MessageBox.Show("数量は3.0以下の値を入力してください。", "エラー",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                                Exit Sub
                            End If
                        End If

                    ' Same staffing rule as 854/855, but the cap is the count returned by
                    ' Ningetsu_Set instead of 1.
                    Case "852", "853"
                        '助成科目 保育士資質向上研修参加費振興事業
                        '数量セル 上限は人月数

                        '助成金額チェック
                        '保育士数の確認フラグ
                        Dim hoiku_suu1 As Boolean = False
                        '保育士必要数算出結果 3歳以上児
                        Dim hoikushi_sankyu_hoiku3 As Integer = CInt(ndrShisetsuData("riyoteiinn_2_3_hon").ToString)
                        '保育士必要数算出結果 3歳未満児
                        Dim hoikushi_sankyu_hoiku3miman As Integer = CInt(ndrShisetsuData("riyoteiinn_1_3_hon").ToString)
                        '保育士改善後（雇用費） 3歳以上児
                        Dim hoikushi_kyu_hoiku3 As Integer = CInt(ndrShisetsuData("riyoteiinn_2_4_hon").ToString) + CInt(ndrShisetsuData("riyoteiinn_2_5_hon").ToString)
                        '保育士改善後（雇用費） 3歳未満児
                        Dim hoikushi_kyu_hoiku3miman As Integer = CInt(ndrShisetsuData("riyoteiinn_1_4_hon").ToString) + CInt(ndrShisetsuData("riyoteiinn_1_5_hon").ToString)

                        '助成金額チェック
                        hoiku_suu1 = isShikasanKoyohiSeikyuHuka(ndrShisetsuData("kaizen3haichi_ksn").ToString, hoikushi_sankyu_hoiku3, hoikushi_sankyu_hoiku3miman, ndrShisetsuData("kaizen4haichi_ksn").ToString, hoikushi_kyu_hoiku3, hoikushi_kyu_hoiku3miman, IIf(ndrShisetsuData("shisetsu_sbt").ToString = "01", ndrShisetsuData("team_hoikusuishin_umu").ToString, ndrShisetsuData("team_hoikuhaichi_ksn").ToString))
                        Dim getsu_IchijiA As Integer = 0

                        Dim getsu_Ichiji As DataSet = Nothing

                        ' txtTaishouYM1 must hold text that CDate can parse; it is reformatted to
                        ' yyyyMM before the call, and getsu_Ichiji goes in as Nothing.
                        getsu_IchijiA = Ningetsu_Set(Format(CDate(txtTaishouYM1.Text), "yyyyMM"), 0, getsu_Ichiji)

                        If CDbl(strSuryo) > getsu_IchijiA Then
                            ' The cap is shown with ".0" appended, so a cap of 3 reads "3.0".
                            MessageBox.Show("数量は" & getsu_IchijiA & ".0以下の値を入力してください。", "エラー",
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If


                        If strShikyuTaishouYM >= "202404" Then
                            If hoiku_suu1 = True AndAlso CDbl(strSuryo) > 0 Then
                                MessageBox.Show("数量は0以下の値を入力してください。", "エラー",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                                Exit Sub
                            End If
                        End If
                    Case "870"
                        '助成科目 主任保育士専任加算
                        '数量セル 整数
                        If CDbl(strSuryo) - Math.Floor(CDbl(strSuryo)) <> 0 Then
                            ' Subtracting the floor leaves only the fraction, so 2.0 passes and
                            ' 2.5 leaves 0.5 and is rejected.
                            MessageBox.Show("数量は整数を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If
                    Case "864"
                        '助成科目 産休明け保育対応保育士雇用費
                        '数量セル 整数 上限 生後５カ月未満の児童の数 ÷ ２（小数点第一位は切り上げ）
                        Dim ZenTsuki_Nyuuji As Double = 0
                        ' The cap is the number of children under five months old divided by two
                        ' and rounded up. The query counts this facility's children whose record
                        ' covers the target month and whose birth date is after the cutoff.
                        Dim SqlStr As New System.Text.StringBuilder
                        SqlStr.Append("SELECT COUNT(*) ")
                        SqlStr.Append("FROM M_JIDOUJOHO ")
                        ' Single quotes are doubled before the facility number and month are
                        ' placed into the SQL text.
                        SqlStr.Append(" WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
                        ' A null JIDOU_TEKIYOU_END is replaced by '999812', so records with no end
                        ' month count as still in effect; BETWEEN compares yyyyMM text.
                        SqlStr.Append("'" & strShikyuTaishouYM.Replace("'", "''") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")
                        ' The cutoff is the first day of the target month moved back five months,
                        ' inserted as the Date's default string form.
                        SqlStr.Append("JIDOU_SEINEN_DATE > '" & DateAdd("M", -5, CDate(strShikyuTaishouYM.Substring(0, 4) & "/" & strShikyuTaishouYM.Substring(4, 2) & "/01")) & "'")
                        ZenTsuki_Nyuuji = DataCount(SqlStr.ToString)
                        ' Rounded up: 3 children give Ceiling(1.5) = 2, 1 child gives 1, and none
                        ' gives 0.
                        ZenTsuki_Nyuuji = Math.Ceiling(ZenTsuki_Nyuuji / 2)
                        ' With a cap of 0, any nonzero quantity gets its own message. The cap
                        ' check and the integer check follow in that order, so 1.5 against a cap
                        ' of 2 reaches the integer message.
                        If ZenTsuki_Nyuuji = 0 And CDbl(strSuryo) <> 0 Then
                            MessageBox.Show("生後５カ月未満の児童が０人のため入力できません。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        ElseIf CDbl(strSuryo) > ZenTsuki_Nyuuji Then
                            MessageBox.Show("数量は" & ZenTsuki_Nyuuji & ".0以下の値を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        ElseIf CDbl(strSuryo) - Math.Floor(CDbl(strSuryo)) <> 0 Then
                            MessageBox.Show("数量は整数を入力してください。" & vbCrLf & "※産休明け保育対応保育士雇用費は０．５人月を請求できません。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If
                    Case "863"
                        '助成科目 休日保育加算日数
                        '数量セル 整数 上限無し
                        If CDbl(strSuryo) - Math.Floor(CDbl(strSuryo)) <> 0 Then
                            ' Holiday day count: whole numbers only, with no cap.
                            MessageBox.Show("数量は整数を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If
                    ' The cap test converts with CInt, which rounds half to even, so 23.4 becomes
                    ' 23 and passes while 23.5 becomes 24 and is rejected. Any fraction is then
                    ' moved down to .0 or .5.
                    Case "873", "874", "875", "876", "918", "919", "920", "921",
                            "922", "923", "924", "925", "926", "927", "928", "929",
                            "930", "931", "932", "933", "934"
                        '助成科目 保育所におけるICT化推進事業の通信費(インターネット料）
                        '数量セル 上限23 小数第1位の端数は0.5単位に調整

                        If CInt(strSuryo) > 23.4 Then
                            MessageBox.Show("数量は23以下の値を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If

                        '数量に小数第1位までの数字かどうか
                        If strSuryo.IndexOf(".") > 0 Then
                            ' Digits 0–4 drop to the whole number, e.g. 12.3 → 12. Digits 6–9 drop
                            ' to .5, e.g. 12.8 − 0.3 = 12.5. A 5 is kept as it is.
                            If (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 0 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 1 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 2 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 3 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 4 Then
                                strSuryo = Math.Floor(Decimal.Parse(strSuryo)).ToString
                            ElseIf (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 6 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 7 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 8 Or (CDbl(strSuryo.Substring(strSuryo.Length - 1))) = 9 Then
                                ' The adjusted value goes back into strSuryo and is the quantity
                                ' used for the row amount below.
                                strSuryo = CDbl(strSuryo) - ((CInt(strSuryo.Substring(strSuryo.Length - 1)) - 5) / 10)
                            End If
                        End If
                    ' Rounded half away from zero before the cap, so 22.5 becomes 23 and passes,
                    ' while 23.5 becomes 24 and fails; the rounded value replaces strSuryo.
                    Case "881"
                        '数量セル 整数に丸めて上限23
                        strSuryo = Math.Round(CDec(strSuryo), 0, MidpointRounding.AwayFromZero).ToString
                        If CInt(strSuryo) > 23 Then
                            MessageBox.Show("数量は23以下の値を入力してください。", "エラー",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If
                    Case Else
                End Select

                '金額計算
                strKingaku = CInt(dgvJosei(2, e.RowIndex).Value) * strSuryo
                ' strOldKingaku is taken out of the total before the new amount is added. The
                ' total stays the sum of the rows only if strOldKingaku holds this row's amount
                ' from before the edit.
                txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) - CLng(strOldKingaku))
                ' Column 4 gets unit price × quantity through KinGakuChk, e.g. 10,000 × 1.5 =
                ' 15,000.
                dgvJosei(4, e.RowIndex).Value = KinGakuChk(CInt(dgvJosei(2, e.RowIndex).Value) * strSuryo)
                ' Kasan_set1 receives the new price, quantity and amount with 1 as its first
                ' argument, and it runs before the range checks below.
                Kasan_set1(1, strTanka, strSuryo, strKingaku, "", "", "")
                ' Adding the new column 4 value completes the swap of the old amount for the new
                ' one in the subsidy total.
                txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CLng(dgvJosei(4, e.RowIndex).Value))

                ' The subsidy total plus txtSonotaSouGaku1 must stay between −99,999,999 and
                ' 999,999,999; the sum is computed as Long.
                If CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) > 999999999 OrElse CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) < -99999999 Then
                    '合計(算定金額)

                    MessageBox.Show("助成総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    ' Rollback: remove the new amount, add strOldKingaku back, and restore column
                    ' 4, leaving the total as it was before the edit.
                    txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) - CLng(strKingaku))
                    txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) + CLng(strOldKingaku))
                    dgvJosei(4, e.RowIndex).Value = KinGakuChk(CLng(strOldKingaku))
                    Exit Sub
                ElseIf CInt(txtSeikyuGaku.Text) > 999999999 OrElse CInt(txtSeikyuGaku.Text) < -99999999 Then
                    '合計（請求金額）

                    MessageBox.Show("合計(請求金額)の入力可能金額は-99,999,999円～999,999,999円です。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' txtSeikyuGaku is only read here; when it is out of range, the totals are
                    ' rolled back exactly as for the subsidy total.
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) - CLng(strKingaku))
                    txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) + CLng(strOldKingaku))
                    dgvJosei(4, e.RowIndex).Value = KinGakuChk(CLng(strOldKingaku))
                    Exit Sub
                End If

            End If

            '単価セル
            iCel = dgvJosei.CurrentCellAddress
            ' Unit price branch: the quantity comes from the committed column 3 value and the
            ' amount is rebuilt from both. The total update and rollbacks mirror the quantity
            ' branch.
            If iCel.X = 2 Then
                strTanka = e.FormattedValue.ToString()
                ' An empty price becomes 0, which makes the row amount 0.
                If strTanka = "" Then
                    strTanka = 0
                End If

                If strSuryo = "" Then
                    strSuryo = 0
                End If
                strSuryo = dgvJosei(3, e.RowIndex).Value
                If strKingaku = "" Then
                    strKingaku = 0
                End If
                ' E.g. a committed quantity of 2.5 and a new price of 8,000 give 20,000.
                strKingaku = CDbl(dgvJosei(3, e.RowIndex).Value) * strTanka

                txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) - CInt(strOldKingaku))
                dgvJosei(4, e.RowIndex).Value = KinGakuChk(CDbl(dgvJosei(3, e.RowIndex).Value) * strTanka)
                ' Here the quantity is passed to Kasan_set1 straight from column 3.
                Kasan_set1(1, strTanka, dgvJosei(3, e.RowIndex).Value, strKingaku, "", "", "")
                txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(dgvJosei(4, e.RowIndex).Value))

                If CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) > 999999999 OrElse CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) < -99999999 Then
                    '合計(算定金額)

                    MessageBox.Show("助成総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    ' Rollback as in the quantity branch: the new amount comes out and
                    ' strOldKingaku goes back in.
                    txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) - CInt(strKingaku))
                    txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(strOldKingaku))
                    dgvJosei(4, e.RowIndex).Value = KinGakuChk(CLng(strOldKingaku))
                    Exit Sub
                ElseIf CInt(txtSeikyuGaku.Text) > 999999999 OrElse CInt(txtSeikyuGaku.Text) < -99999999 Then
                    '合計（請求金額）

                    MessageBox.Show("合計(請求金額)の入力可能金額は-99,999,999円～999,999,999円です。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) - CLng(strKingaku))
                    txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) + CLng(strOldKingaku))
                    dgvJosei(4, e.RowIndex).Value = KinGakuChk(CLng(strOldKingaku))
                    Exit Sub
                End If

            End If

            '算定金額セル
            iCel = dgvJosei.CurrentCellAddress
            ' Amount branch: the typed amount replaces the row amount directly, and quantity and
            ' price are left unchanged.
            If iCel.X = 4 Then
                ' An empty amount becomes 0 before the numeric check and is then taken as a zero
                ' amount.
                strKingaku = e.FormattedValue.ToString()
                If strTanka = "" Then
                    strTanka = 0
                End If
                If strSuryo = "" Then
                    strSuryo = 0
                End If
                If strKingaku = "" Then
                    strKingaku = 0
                End If

                '算定金額に数字かどうか
                If (Not IsNumeric(strKingaku)) Then
                    MessageBox.Show("算定額のデータが不正です。" & vbCrLf & "確認してください。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    Exit Sub
                End If

                ' Only item 871 has an amount rule: the entry may not exceed unit price ×
                ' quantity, e.g. 30,000 × 0.5 allows at most 15,000.
                Select Case dgvJosei(0, e.RowIndex).Value.ToString.Substring(0, 3)
                    Case "871"
                        '助成科目　新規開設施設に対する給食実施加算
                        '算定額セル

                        '助成金額チェック
                        Dim goukei_kingaku As Integer

                        ' goukei_kingaku is an Integer, so the product of price and quantity is
                        ' rounded when it is assigned.
                        goukei_kingaku = CInt(dgvJosei(2, e.RowIndex).Value) * CDbl(dgvJosei(3, e.RowIndex).Value)
                        ' An empty entry skips the 871 limit check.
                        If e.FormattedValue <> "" Then
                            If goukei_kingaku < CInt(e.FormattedValue) Then
                                MessageBox.Show("算定額は" & goukei_kingaku & "円以下の値を入力してください。", "エラー",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                                Exit Sub
                            End If
                        End If

                End Select

                '金額計算
                txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) - CInt(dgvJosei(4, e.RowIndex).Value))
                ' During validation column 4 still holds the committed amount, so the line above
                ' subtracts the old value. Item 879 skips Kasan_set1.
                If Not dgvJosei(0, e.RowIndex).Value.ToString.Substring(0, 3) = "879" Then
                    Kasan_set1(1, CLng(dgvJosei(2, e.RowIndex).Value), dgvJosei(3, e.RowIndex).Value, strKingaku, "", "", "")
                End If
                ' Adding the typed amount completes the swap of old for new in the subsidy total.
                txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(strKingaku))

                If CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) > 999999999 OrElse CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) < -99999999 Then
                    '合計(算定金額)

                    MessageBox.Show("助成総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                    ' Rollback: subtract the typed amount and add back column 4, which still holds
                    ' the committed amount.
                    txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) - CInt(strKingaku))
                    txtJoseiSouGaku1.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(dgvJosei(4, e.RowIndex).Value))
                    Exit Sub
                End If
            End If

            '助成金額上限下限を保持している
            dgvJosei(7, e.RowIndex).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), dgvJosei(0, e.RowIndex).Value, "T_SEIKYUM_SS_CODE", "KINGAKU", lblHan.Text, ""))
            ' Column 7 gets the result of Sagaku_Set2 for this facility, target month and item
            ' code; column 8 is the row amount minus that value, e.g. 50,000 − 40,000 = 10,000.
            ' This step runs for every column edited in edit mode.
            dgvJosei(8, e.RowIndex).Value = KinGakuChk(CInt(strKingaku) - CInt(dgvJosei(7, e.RowIndex).Value))
            ' This check pairs txtJoseiSouGaku1 with txtSonotaSouGaku2, while the branch checks
            ' above used txtSonotaSouGaku1.
            If CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku2.Text) > 999999999 OrElse CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku2.Text) < -99999999 Then
                '合計(算定金額)

                MessageBox.Show("合計(算定金額)の入力可能金額は-99,999,999円～999,999,999円です。", "エラー",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                DirectCast(dgvJosei.EditingControl, TextBox).SelectAll()
                Exit Sub
            End If
            ' txtJoseiSouGaku2 is written only after every check has passed, as the subsidy total
            ' plus txtSonotaSouGaku2.
            txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku2.Text))
        End If
    End Sub

    ''' <summary>
    ''' 市加算（雇用費）を請求できないかを判定する
    ''' 国の配置改善加算（3歳児・4歳以上児）又はチーム保育の加算を受けていて、
    ''' 改善後（雇用費）の保育士数が必要数を上回らない場合は請求不可
    ''' </summary>
    ''' <returns>True:請求不可 False:請求可</returns>
    Private Function isShikasanKoyohiSeikyuHuka(ByVal kaizen3haichi_ksn As String, ByVal hoikushi_sankyu_hoiku3 As Integer, ByVal hoikushi_sankyu_hoiku3miman As Integer,
                                                ByVal kaizen4haichi_ksn As String, ByVal hoikushi_kyu_hoiku3 As Integer, ByVal hoikushi_kyu_hoiku3miman As Integer,
                                                ByVal team_hoiku As String) As Boolean
        '加算を受けていない場合は請求可
        If kaizen3haichi_ksn.Trim <> "1" AndAlso kaizen4haichi_ksn.Trim <> "1" AndAlso Val(team_hoiku) = 0 Then
            ' Neither improvement flag is "1" and the team value reads as 0 through Val, so the
            ' item may be claimed.
            Return False
        End If

        ' With an addition in place, the claim is refused when the improved staff count does not
        ' exceed the required count. E.g. required 5 + 3 = 8 and improved 6 + 2 = 8 give True,
        ' while improved 6 + 3 = 9 gives False.
        Return hoikushi_kyu_hoiku3 + hoikushi_kyu_hoiku3miman <= hoikushi_sankyu_hoiku3 + hoikushi_sankyu_hoiku3miman
    End Function

End Class
