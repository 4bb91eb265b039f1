' Handles entry of the "other" amounts on the billing form. There is a direct total box, and the
' dgvSonota grid, where each row picks a code in a combo column and holds an amount, an
' already-paid amount and their difference in columns 3 to 5. A button adds or removes a single
' row with a code starting 899 in the dgvJosei grid. Edits end in SonotaKingakuSet or
' JoseiKingakuSet, which rebuild the summary boxes; paid amounts come from Sagaku_Set2, keyed by
' txtShisetsuCd, the month in txtTaishouYM1 and the number in lblHan. Form-level flags carry state
' between handlers: intKinGakuFlg, intTabflg, intValivatingFlg and intHoseiFlg.
Imports Npgsql
Imports System.ComponentModel
Imports System.Text

Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles txtSonotaSouGaku1.Enter
        ' Rewrites the text as the plain integer CInt yields, so the user edits a bare number
        ' rather than the formatted one.
        sender.Text = CInt(sender.Text)
        ' The Tag snapshot that Escape restores is taken only while intKinGakuFlg is 1. The range
        ' check below sets it to 0, so the next Enter keeps the earlier snapshot instead of the
        ' rejected value.
        If intKinGakuFlg = 1 Then
            sender.Tag = sender.Text
        End If
        intKinGakuFlg = 1
        ' intTabflg = 1 makes txtTab_Enter skip the year-month boxes forwards.
        intTabflg = 1
    End Sub

    Private Sub TextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSonotaSouGaku1.KeyUp
        If e.KeyCode = Keys.Escape Then
            ' Escape puts back the value saved in Tag on Enter.
            sender.Text = sender.Tag
        End If
    End Sub

    Private Sub txtInPut_Validating(sender As Object, e As CancelEventArgs) Handles txtSonotaSouGaku1.Validating
        ' The text is normalised through KinGakuChk before the range check converts it with CLng.
        sender.Text = KinGakuChk(sender.Text)

        ' CLng is used so the comparison itself cannot overflow Integer. Both the lower and the
        ' upper limit are checked here.
        If CLng(txtSonotaSouGaku1.Text) > 999999999 OrElse CLng(txtSonotaSouGaku1.Text) < -99999999 Then
            MessageBox.Show("その他総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Clearing the flag stops the next Enter from overwriting the Tag snapshot with the
            ' rejected value.
            intKinGakuFlg = 0
            e.Cancel = True
            Exit Sub
        End If
        ' Cascade of totals. Example: txtJoseiSouGaku1 1000 and other total 500 give
        ' txtJoseiSouGaku2 1500; with txtKyufuGaku2 200, txtSeikyuGaku becomes 1700.
        txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku2.Text))
        txtSeikyuGaku.Text = KinGakuChk(CLng(txtJoseiSouGaku2.Text) + CLng(txtKyufuGaku2.Text))
    End Sub

    Private Sub txtTab_Enter(sender As Object, e As EventArgs) Handles txtTaishouYM1.Enter, txtTaishouYM2.Enter, txtTaishouYM3.Enter
        ' The year-month boxes are never left focused: focus moves on in the tab order, forwards
        ' when intTabflg is 1 and backwards otherwise, wrapping at either end.
        If intTabflg = 1 Then
            SelectNextControl(ActiveControl, True, True, True, True)
        Else
            SelectNextControl(ActiveControl, False, True, True, True)
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvSonota.EditingControlShowing
        'ComboBoxに切り替わったときにイベントをひっかける
        Dim dataGridView As DataGridView = CType(sender, DataGridView)
        ' Only the combo column dgcSonotaSbt_Sonota gets these handlers; text cells are hooked by
        ' dgvSonota_EditingControlShowing below.
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            If dataGridView.CurrentCell.OwningColumn.Name = "dgcSonotaSbt_Sonota" Then
                dataGridViewComboBox = CType(e.Control, DataGridViewComboBoxEditingControl)
                ' SelectedIndexChanged is added without a prior remove; DataGridView1_CellEndEdit
                ' detaches it when the edit ends.
                AddHandler dataGridViewComboBox.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged
                ' The editing control can be reused between edits, so removing before adding keeps
                ' exactly one KeyPress subscription.
                RemoveHandler dataGridViewComboBox.KeyPress, AddressOf dataGridViewComboBox_KeyPress
                AddHandler dataGridViewComboBox.KeyPress, AddressOf dataGridViewComboBox_KeyPress
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSonota.CellEndEdit
        'ComboBoxのイベントを削除する
        If dataGridViewComboBox IsNot Nothing Then
            RemoveHandler dataGridViewComboBox.SelectedIndexChanged, AddressOf dataGridViewComboBox_SelectedIndexChanged
            RemoveHandler dataGridViewComboBox.KeyPress, AddressOf dataGridViewComboBox_KeyPress
            ' KeyPress remains attached after the edit, but only once, because the remove precedes
            ' the add.
            AddHandler dataGridViewComboBox.KeyPress, AddressOf dataGridViewComboBox_KeyPress
            ' Clearing the reference means the next combo edit starts from a fresh hookup.
            dataGridViewComboBox = Nothing
        End If
    End Sub

    Private Sub dataGridViewComboBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' In the combo column (index 2), every key except Escape is swallowed, so a value can only
        ' be chosen from the list. Escape copies column 1, the snapshot taken in
        ' DataGridView1_CellEnter, back into the code in column 0.
        Select Case dgvSonota.CurrentCellAddress.X
            Case 2
                Select Case e.KeyChar
                    Case Chr(Keys.Escape)
                        dgvSonota(0, dgvSonota.CurrentCellAddress.Y).Value = dgvSonota(1, dgvSonota.CurrentCellAddress.Y).Value
                    Case Else
                        e.Handled = True
                End Select
        End Select
    End Sub

    Private Sub dataGridViewComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim dgvCurrentCelladdress As DataGridViewCell = dgvSonota.CurrentCell
        Dim comboBox As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)

        ' An empty choice clears the row's code and zeroes the amount, paid and difference
        ' columns.
        If comboBox.SelectedValue = "" Then
            dgvSonota(0, dgvCurrentCelladdress.RowIndex).Value = ""
            dgvSonota(3, dgvCurrentCelladdress.RowIndex).Value = 0
            dgvSonota(4, dgvCurrentCelladdress.RowIndex).Value = 0
            dgvSonota(5, dgvCurrentCelladdress.RowIndex).Value = 0
        Else
            Dim intCnt As Integer
            ' Codes of every other row are collected; the current row's slot stays Nothing so
            ' re-picking its own code is not a duplicate.
            Dim strKensakuKey(dgvSonota.Rows.Count - 1) As String
            For intCnt = 0 To dgvSonota.Rows.Count - 1
                If intCnt <> dgvCurrentCelladdress.RowIndex Then
                    strKensakuKey(intCnt) = dgvSonota(0, intCnt).Value
                End If
            Next
            ' The stored code is the selection, then strKouteiKakakuSbt, then "00". Example:
            ' selection "901" with strKouteiKakakuSbt "1" gives "901100", accepted only if no
            ' other row already has it.
            If Array.IndexOf(strKensakuKey, comboBox.SelectedValue & strKouteiKakakuSbt & "00") = -1 Then
                dgvSonota(0, dgvCurrentCelladdress.RowIndex).Value = comboBox.SelectedValue & strKouteiKakakuSbt & "00"

                ' Column 7 gets KYUHU_KUNIKASAN for selections 897 and 898 and KYUHU_SONOTA for
                ' any other code.
                If comboBox.SelectedValue = "897" OrElse comboBox.SelectedValue = "898" Then
                    dgvSonota(7, dgvCurrentCelladdress.RowIndex).Value = KYUHU_KUNIKASAN
                Else
                    dgvSonota(7, dgvCurrentCelladdress.RowIndex).Value = KYUHU_SONOTA
                End If

                shikyu_set(dgvCurrentCelladdress.RowIndex)
            Else
                MessageBox.Show("選択した項目は既に存在しています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Resetting the combo leaves column 0 unchanged here; only the amount columns are
                ' zeroed.
                comboBox.SelectedValue = ""
                dgvSonota(3, dgvCurrentCelladdress.RowIndex).Value = 0
                dgvSonota(4, dgvCurrentCelladdress.RowIndex).Value = 0
                dgvSonota(5, dgvCurrentCelladdress.RowIndex).Value = 0
            End If
        End If
        ' Totals are rebuilt on every branch, including after a rejected duplicate.
        SonotaKingakuSet()
    End Sub

    Private Sub shikyu_set(intCnt As Integer)
        ' The paid amount for this row's code comes from Sagaku_Set2 over
        ' T_SEIKYUM_SS_CODE.KINGAKU for the form's code, month and lblHan number.
        dgvSonota(4, intCnt).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), CStr(dgvSonota(0, intCnt).Value), "T_SEIKYUM_SS_CODE", "KINGAKU", CInt(lblHan.Text), ""))

        ' Difference equals amount minus paid, e.g. 5000 − 3000 = 2000.
        dgvSonota(5, intCnt).Value = KinGakuChk(CInt(dgvSonota(3, intCnt).Value) - CInt(dgvSonota(4, intCnt).Value))

        ' Only the other and Josei totals are refreshed here; txtSeikyuGaku is left to
        ' SonotaKingakuSet.
        txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku1.Text))
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSonota.CellEnter
        If TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            ' Sending F4 drops the combo list open as soon as a combo cell is entered.
            SendKeys.Send("{F4}")
        End If

        ' Every row's code is copied into column 1 on each cell entry;
        ' dataGridViewComboBox_KeyPress restores from this copy on Escape.
        For intCnt As Integer = 0 To dgvSonota.Rows.Count - 1
            dgvSonota(1, intCnt).Value = dgvSonota(0, intCnt).Value
        Next
    End Sub

    Private Sub dgvSonota_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvSonota.EditingControlShowing
        ' Text editing controls in dgvSonota get the numeric key filter; the remove-then-add keeps
        ' one subscription on a reused control.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            tecKeyCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)
            RemoveHandler tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_sonota
            AddHandler tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_sonota
        End If
    End Sub
    Private Sub TextEditCtrl_KeyPress_sonota(sender As Object, e As KeyPressEventArgs)
        ' In the amount columns 3 to 5, only backspace, digits and minus pass. Escape triggers a
        ' total rebuild, and every other key is swallowed.
        Select Case dgvSonota.CurrentCellAddress.X
            Case 3, 4, 5
                Select Case e.KeyChar
                    Case Chr(Keys.Back), "0"c To "9"c, "-"c
                    Case Chr(Keys.Escape)
                        SonotaKingakuSet()
                    Case Else
                        e.Handled = True
                End Select
        End Select
    End Sub

    Private Sub SonotaKingakuSet()

        ' All four totals restart at 0 and are rebuilt from the grid, so repeated calls never
        ' double-count.
        txtSonotaSouGaku1.Text = 0
        txtSonotaSouGaku_Shiharai.Text = 0
        txtSonotaSouGaku_Sagaku.Text = 0
        txtKyufuGaku2.Text = 0

        For intCnt As Integer = 0 To dgvSonota.RowCount - 1
            ' Rows without a code, such as the new row, are skipped.
            If dgvSonota(0, intCnt).Value <> Nothing Then
                ' Rows whose code starts 916 or 917 add their amount, paid and difference into the
                ' three "other" totals. Every other coded row adds only its amount to
                ' txtKyufuGaku2. Example: a 916 row with 1000 and 600 paid, plus another row with
                ' 2000, gives 1000, 600, 400 and 2000.
                If dgvSonota(0, intCnt).Value.ToString.Trim.Substring(0, 3) = "916" Or dgvSonota(0, intCnt).Value.ToString.Trim.Substring(0, 3) = "917" Then
                    txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) + CInt(dgvSonota(3, intCnt).Value))
                    txtSonotaSouGaku_Shiharai.Text = KinGakuChk(CInt(txtSonotaSouGaku_Shiharai.Text) + CInt(dgvSonota(4, intCnt).Value))
                    txtSonotaSouGaku_Sagaku.Text = KinGakuChk(CInt(txtSonotaSouGaku_Sagaku.Text) + CInt(dgvSonota(5, intCnt).Value))
                Else
                    txtKyufuGaku2.Text = KinGakuChk(CInt(txtKyufuGaku2.Text) + CInt(dgvSonota(3, intCnt).Value))
                End If
            End If
        Next

        txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
        txtJoseiSouGaku2.Text = KinGakuChk(CInt(txtJoseiSouGaku1.Text) + CInt(txtSonotaSouGaku2.Text))
        txtSeikyuGaku.Text = KinGakuChk(CInt(txtKyufuGaku2.Text) + CInt(txtJoseiSouGaku2.Text))

        ' The paid figure for the whole claim comes from T_SEIKYUM_S_M.SEIKYUGOUKEIGAKU_SISETU.
        ' txtSagakuSouGaku is the claim total minus that figure.
        txtSikyuzumiSouGaku.Text = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "SEIKYUGOUKEIGAKU_SISETU", CInt(lblHan.Text), ""))
        txtSagakuSouGaku.Text = KinGakuChk(CInt(txtSeikyuGaku.Text) - CInt(txtSikyuzumiSouGaku.Text))
    End Sub

    Private Sub dgvSonota_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvSonota.CellBeginEdit
        If dgvSonota.CurrentCellAddress.X = 3 Or dgvSonota.CurrentCellAddress.X = 4 Or dgvSonota.CurrentCellAddress.X = 5 Then
            ' Before editing, an amount cell is rewritten as a plain integer so the editor shows
            ' no formatting.
            dgvSonota(dgvSonota.CurrentCellAddress.X, dgvSonota.CurrentCellAddress.Y).Value = CInt(dgvSonota(dgvSonota.CurrentCellAddress.X, dgvSonota.CurrentCellAddress.Y).Value)
        End If
    End Sub

    Private Sub dgvSonota_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvSonota.CellValidating
        strKingaku = Nothing
        ' Only cells in edit are checked (Mono never reports the current cell dirty), and checks
        ' are suspended while intValivatingFlg is 1.
        If CType(sender, DataGridView).IsCurrentCellInEditMode = True AndAlso intValivatingFlg <> 1 Then

            If dgvSonota.CurrentCellAddress.X = 3 Or dgvSonota.CurrentCellAddress.X = 4 Or dgvSonota.CurrentCellAddress.X = 5 Then
                strKingaku = e.FormattedValue.ToString
                ' A blank entry counts as 0.
                If strKingaku = "" Then
                    strKingaku = 0
                End If
                Select Case dgvSonota.CurrentCellAddress.X
                    Case 3
                        ' A minus is allowed only as the first character and only when followed by
                        ' something. For example, "-500" passes, while "-" and "5-0" fall to the
                        ' error branch.
                        If (strKingaku.IndexOf("-") = 0 And strKingaku.Substring(1).IndexOf("-") = -1 And strKingaku.Length >= 2) Or strKingaku.IndexOf("-") = -1 Then
                        Else
                            MessageBox.Show("その他金額のデータが不正です。" & vbCrLf & "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            ' Cancelling keeps the user in the cell; the text is selected for
                            ' retyping.
                            CType(dgvSonota.EditingControl, TextBox).SelectAll()
                            Exit Sub
                        End If
                        ' The total swaps the cell's old value for the typed one. Example: total
                        ' 3000, old 1000, typed 1500 gives 3500.
                        txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) - CInt(dgvSonota(3, e.RowIndex).Value))
                        txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) + CInt(strKingaku))
                        ' Only the upper limit is checked here, on the Josei total plus the new
                        ' other total, summed as Long.
                        If CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku1.Text) > 999999999 Then
                            MessageBox.Show("その他総額の入力可能金額は-99,999,999円～999,999,999円です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            CType(dgvSonota.EditingControl, TextBox).SelectAll()
                            ' The swap is reversed so the total matches the cell, which keeps its
                            ' old value.
                            txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) - CInt(strKingaku))
                            txtSonotaSouGaku1.Text = KinGakuChk(CInt(txtSonotaSouGaku1.Text) + CInt(dgvSonota(3, e.RowIndex).Value))
                            Exit Sub
                        Else
                            ' The paid amount is re-read, and the difference is taken from the
                            ' typed value, because the cell still holds the old one during
                            ' validation.
                            dgvSonota(4, e.RowIndex).Value = KinGakuChk(CInt(KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), CStr(dgvSonota(0, e.RowIndex).Value), "T_SEIKYUM_SS_CODE", "KINGAKU", CInt(lblHan.Text), ""))))
                            dgvSonota(5, e.RowIndex).Value = KinGakuChk(CInt(strKingaku) - CInt(dgvSonota(4, e.RowIndex).Value))

                        End If
                End Select
            End If
        End If
    End Sub

    ' Also on CellEndEdit: Mono raises CellValidated before the typed value is stored.
    Private Sub dgvSonota_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSonota.CellValidated, dgvSonota.CellEndEdit
        If intValivatingFlg <> 1 Then
            If dgvSonota.CurrentCellAddress.X = 3 Or dgvSonota.CurrentCellAddress.X = 4 Or dgvSonota.CurrentCellAddress.X = 5 Then
                ' An emptied cell becomes 0; any other value is reformatted through KinGakuChk
                ' before totals are rebuilt.
                If CStr(dgvSonota(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value) <> "" Then
                    dgvSonota(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value = KinGakuChk(CInt(dgvSonota(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value))
                Else
                    dgvSonota(dgvSonota.CurrentCellAddress.X, e.RowIndex).Value = 0
                End If
                SonotaKingakuSet()
            End If
        End If

    End Sub

    Private Sub dgvSonota_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles dgvSonota.UserDeletedRow
        ' Totals are rebuilt from the remaining rows once a user deletes one.
        SonotaKingakuSet()
    End Sub

    Private Sub dgvSonota_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles dgvSonota.DefaultValuesNeeded
        ' New rows start with zero amounts so the CInt conversions in the total rebuild always get
        ' a number.
        e.Row.Cells(3).Value = 0
        e.Row.Cells(4).Value = 0
        e.Row.Cells(5).Value = 0
    End Sub

    Private Sub btnHosei_Josei_Click(sender As Object, e As EventArgs) Handles btnHosei_Josei.Click

        ' intShoriFlg 1 makes Hosei_set add an empty 899 row when none is stored.
        Call Hosei_set(1)

    End Sub

    ''' <summary>
    ''' Toggles the 899 row in dgvJosei: with intHoseiFlg 0 it loads or creates the row; otherwise
    ''' it asks for confirmation and removes it. intKakoFlg 1 also allows creating the empty row
    ''' when intShoriFlg is not 1.
    ''' </summary>
    Private Sub Hosei_set(ByVal intShoriFlg As Integer, Optional ByVal intKakoFlg As Integer = 0)

        If intHoseiFlg = 0 Then

            Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
            Dim dbReader As NpgsqlDataReader = Nothing
            Dim dbCommand As New NpgsqlCommand
            Dim sqlSelect As New StringBuilder

            sqlSelect.Append("SELECT * ")
            sqlSelect.Append("FROM T_SEIKYUM_SS_CODE ")
            sqlSelect.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
            sqlSelect.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
            sqlSelect.Append("HAN_NO = @HAN_NO AND ")
            sqlSelect.Append("SUBSTRING(SEIKYUCD FROM 1 FOR 3) = '899'")

            Try
                dbConnection.Open()
                dbCommand = New NpgsqlCommand(sqlSelect.ToString, dbConnection)
                dbCommand.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                ' A Nothing month is sent as an empty string so the parameter is never null.
                dbCommand.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", If(strShikyuTaishouYM, ""))
                dbCommand.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
                dbReader = dbCommand.ExecuteReader(CommandBehavior.Default)

                ' Only the first matching row is read.
                If dbReader.HasRows Then
                    dbReader.Read()

                    If btnExec.Enabled Then
                        ' Column layout: 0 code, 1 name from DSet, 2 unit price, 3 quantity, 4
                        ' amount, 5 and 6 blank, 7 paid, 8 difference, 9 strKouteiKakakuSbt. With
                        ' btnExec enabled, the difference is recomputed from KINGAKU −
                        ' SHIKYUJISSEKI, and column 7 is refreshed below.
                        dgvJosei.Rows.Add( _
                                          dbReader("SEIKYUCD").ToString, _
                                          DSet("020417", "899", False, 0), _
                                          dbReader("TANKA").ToString, _
                                          CDbl(dbReader("SURYOU").ToString), _
                                          KinGakuChk(CInt(KinGakuChk(dbReader("KINGAKU").ToString))), _
                                          "", _
                                          "", _
                                          KinGakuChk(CInt(KinGakuChk(dbReader("SHIKYUJISSEKI").ToString))), _
                                          KinGakuChk(CInt(dbReader("KINGAKU").ToString) - CInt(dbReader("SHIKYUJISSEKI").ToString)), _
                                          strKouteiKakakuSbt)

                        dgvJosei(7, dgvJosei.Rows.Count - 1).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), CStr(dgvJosei(0, dgvJosei.Rows.Count - 1).Value), "T_SEIKYUM_SS_CODE", "KINGAKU", CInt(lblHan.Text), ""))
                        dgvJosei(8, dgvJosei.Rows.Count - 1).Value = KinGakuChk(CInt(dgvJosei(4, dgvJosei.Rows.Count - 1).Value) - CInt(dgvJosei(7, dgvJosei.Rows.Count - 1).Value))

                        JoseiKingakuSet()
                    Else
                        ' With btnExec disabled, the stored SAGAKU is shown as the difference and
                        ' nothing is recalculated.
                        dgvJosei.Rows.Add( _
                                         dbReader("SEIKYUCD").ToString, _
                                         DSet("020417", "899", False, 0), _
                                         dbReader("TANKA").ToString, _
                                         CDbl(dbReader("SURYOU").ToString), _
                                         KinGakuChk(CInt(dbReader("KINGAKU").ToString)), _
                                         "", _
                                         "", _
                                         KinGakuChk(CInt(KinGakuChk(dbReader("SHIKYUJISSEKI").ToString))), _
                                         KinGakuChk(CInt(KinGakuChk(dbReader("SAGAKU").ToString))), _
                                         strKouteiKakakuSbt)
                    End If
                Else
                    ' With no stored row, an empty row with code "899" & strKouteiKakakuSbt & "00"
                    ' is added when either flag asks for it.
                    If intShoriFlg = 1 Then
                        dgvJosei.Rows.Add( _
                        "899" & strKouteiKakakuSbt & "00", _
                        DSet("020417", "899", False, 0), _
                        0, _
                        0, _
                        0, _
                        "", _
                        "", _
                        0, _
                        0, _
                            strKouteiKakakuSbt)
                        dgvJosei(7, dgvJosei.Rows.Count - 1).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), CStr(dgvJosei(0, dgvJosei.Rows.Count - 1).Value), "T_SEIKYUM_SS_CODE", "KINGAKU", CInt(lblHan.Text), ""))
                        dgvJosei(8, dgvJosei.Rows.Count - 1).Value = KinGakuChk(CInt(dgvJosei(4, dgvJosei.Rows.Count - 1).Value) - CInt(dgvJosei(7, dgvJosei.Rows.Count - 1).Value))
                        JoseiKingakuSet()

                    ElseIf intKakoFlg = 1 Then
                        dgvJosei.Rows.Add( _
                            "899" & strKouteiKakakuSbt & "00", _
                        DSet("020417", "899", False, 0), _
                        0, _
                        0, _
                        0, _
                        "", _
                        "", _
                        0, _
                        0, _
                            strKouteiKakakuSbt)
                        dgvJosei(7, dgvJosei.Rows.Count - 1).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), CStr(dgvJosei(0, dgvJosei.Rows.Count - 1).Value), "T_SEIKYUM_SS_CODE", "KINGAKU", CInt(lblHan.Text), ""))
                        dgvJosei(8, dgvJosei.Rows.Count - 1).Value = KinGakuChk(CInt(dgvJosei(4, dgvJosei.Rows.Count - 1).Value) - CInt(dgvJosei(7, dgvJosei.Rows.Count - 1).Value))
                        JoseiKingakuSet()

                    Else
                        ' Leaving here still runs the Finally block, so the reader and connection
                        ' are closed.
                        Exit Sub

                    End If
                End If

                ' Only the amount cell stays editable, marked with its own colour against the
                ' correction-row colour. intHoseiFlg becomes 1 only in this branch.
                If btnExec.Enabled Then
                    dgvJosei(4, dgvJosei.Rows.Count - 1).ReadOnly = False
                    dgvJosei(3, dgvJosei.Rows.Count - 1).ReadOnly = True
                    dgvJosei(2, dgvJosei.Rows.Count - 1).ReadOnly = True
                    dgvJosei.Rows(dgvJosei.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(RCOLOR_HOSEI, GCOLOR_HOSEI, BCOLOR_HOSEI)
                    dgvJosei(4, dgvJosei.Rows.Count - 1).Style.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)

                    intHoseiFlg = 1
                End If

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                ' On error, the flag stays 0 so the button tries to load again.
                intHoseiFlg = 0
            Finally
                ' dbCommand was created at declaration, so it can be disposed even when Open
                ' fails.
                dbCommand.Dispose()
                If Not dbReader Is Nothing Then
                    dbReader.Close()
                End If
                dbConnection.Close()
            End Try
        Else
            Dim result As DialogResult = MessageBox.Show("表示中の補正コードを削除します。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result = System.Windows.Forms.DialogResult.Yes Then

                ' Only the first row whose code starts 899 is removed; Exit For stops the loop
                ' before the shortened row list is indexed.
                For intCnt As Integer = 0 To dgvJosei.Rows.Count - 1
                    If dgvJosei(0, intCnt).Value.ToString.Substring(0, 3) = "899" Then
                        dgvJosei.Rows.RemoveAt(intCnt)
                        Exit For
                    End If
                Next
                intHoseiFlg = 0
                JoseiKingakuSet()
            End If
            Exit Sub
        End If
    End Sub

End Class
