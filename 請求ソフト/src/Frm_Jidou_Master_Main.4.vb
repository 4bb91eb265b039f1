' Validates the child master entry form before saving, returning 0 when every check passes and 1
' at the first check that fails, after a message box and a focus move to the field at fault. Which
' checks run depends on the mode string held in aryFormNm(intFormCnt): new entry, copy, history
' add or edit. Checks that need stored history query M_JIDOUJOHO for the facility number in
' ndrShisetsuData and a certificate number, all over one connection opened at the start and closed
' in Finally. Period rules compare months as fixed-width yyyyMM strings, so string order matches
' date order. Some branches only show an information notice and carry on, and the fee mismatch
' asks a Yes/No question.
Imports Npgsql

Partial Public Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main

    ' 項目チェック
    Private Function Check_Items() As Integer

        ' One connection serves every query below, while cm and dr are replaced for each query;
        ' the Finally block disposes the last command and closes the connection on every return
        ' path.
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cm As New NpgsqlCommand
        Dim sql As New System.Text.StringBuilder
        Dim dr As NpgsqlDataReader

        ' Checks run in a fixed order, and the first Return 1 ends the method, so only one error
        ' message is shown per call.
        Try
            cn.Open()

            '追加前重複チェック
            If aryFormNm(intFormCnt) = "児童情報登録" Or aryFormNm(intFormCnt) = "児童情報複写" Then
                ' New entry and copy modes reject a certificate number that already has any row
                ' for this facility, whatever its period; the typed value goes in as a parameter.
                sql = New System.Text.StringBuilder
                sql.Append("SELECT * ")
                sql.Append("FROM M_JIDOUJOHO ")
                sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO")

                cm = New NpgsqlCommand(sql.ToString, cn)
                cm.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
                dr = cm.ExecuteReader(CommandBehavior.Default)
                ' Read moves to the first row, and HasRows is true as soon as one matching row
                ' exists, so a single match is enough to fail.
                dr.Read()

                If dr.HasRows = True Then

                    MsgBox("すでに同じ認定証番号のレコードが存在します。" & vbCrLf &
                           "同一認定証番号で異なる履歴を作成したい場合は、前の履歴データの適用終了月を設定し、履歴追加ボタンから新しい履歴を作成してください。",
                           MsgBoxStyle.Exclamation, "エラー")
                    txtJidouCd.Focus()

                    Return 1
                End If

                cm.Dispose()
                dr.Close()
            End If

            '適用期間(終了)が変更されている場合、翌月以降の適用開始月の履歴が既にないかチェックする
            If aryFormNm(intFormCnt) = "児童情報修正" Then
                ' Runs the later-history query only when the start month, the end picker's checked
                ' state, or the checked end month differs from the values held in
                ' strJidou_Tekiyou_Start_Taihi, booJidou_Tekiyou_End_Check_Taihi and
                ' strJidou_Tekiyou_End_Taihi.
                If strJidou_Tekiyou_Start_Taihi <> dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") Or
                    (booJidou_Tekiyou_End_Check_Taihi.ToString <> dtpTekiyouYMD_Syuryo.Checked.ToString Or
                    (dtpTekiyouYMD_Syuryo.Checked = True And strJidou_Tekiyou_End_Taihi <> dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM"))) Then
                    ' Fetches the row with the latest JIDOU_TEKIYOU_START among rows sharing this
                    ' facility, certificate number and admission date (strNyusho_Date_Taihi),
                    ' using a correlated MAX subquery.
                    sql = New System.Text.StringBuilder
                    sql.Append("SELECT * ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE = '" & strNyusho_Date_Taihi & "' ")
                    sql.Append("AND JIDOU_TEKIYOU_START IN")
                    sql.Append("(")
                    sql.Append("SELECT MAX(JIDOU_TEKIYOU_START) ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                    sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE = A.NYUSHO_DATE ")
                    sql.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,NYUSHO_DATE")
                    sql.Append(") ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    dr.Read()

                    If dr.HasRows = True Then
                        ' If the latest start is after the held start, the row being edited is not
                        ' the last history, so its period may not change. Example: held start
                        ' 202304, latest 202307, so the check fails.
                        If dr("JIDOU_TEKIYOU_START").ToString > strJidou_Tekiyou_Start_Taihi Then

                            MsgBox("同一入退所期間で選択した履歴より後の履歴が存在します。" & vbCrLf &
                                   "適用期間は後の履歴を削除してから修正してください。",
                                   MsgBoxStyle.Exclamation, "エラー")

                            ' Both focus calls can run. When the start and the end both changed,
                            ' the start picker receives focus last and keeps it.
                            If booJidou_Tekiyou_End_Check_Taihi.ToString <> dtpTekiyouYMD_Syuryo.Checked.ToString Or
                                (dtpTekiyouYMD_Syuryo.Checked = True And strJidou_Tekiyou_End_Taihi <> dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM")) Then
                                dtpTekiyouYMD_Syuryo.Focus()
                            End If

                            If strJidou_Tekiyou_Start_Taihi <> dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") Then
                                dtpTekiyouYMD_Kaishi.Focus()
                            End If

                            Return 1
                        End If
                    End If

                    cm.Dispose()
                    dr.Close()

                End If
            End If

            ' 入所日と退所日のチェック
            If dtpTaishoYMD.Checked = True Then
                ' 入所日に入力がある場合
                If dtpNyushoYMD.Value > dtpTaishoYMD.Value Then
                    MsgBox("入所日が退所日より後の日付になっています。", MsgBoxStyle.Exclamation, "エラー")
                    dtpNyushoYMD.Focus()
                    Return 1
                End If
            End If

            '入所日のチェック
            If aryFormNm(intFormCnt) = "児童情報履歴追加" Then
                ' With intRirekiTsuikaFlg = 1 in history-add mode, the new admission month must
                ' fall after the month of strTaisho_Date_Taihi. Mid takes characters 1–4 and 6–7,
                ' so "2023/03/31" gives "202303", and a new admission in 2023-03 fails while
                ' 2023-04 passes.
                If intRirekiTsuikaFlg = 1 Then
                    '計算パラメータ追加時
                    If Mid(strTaisho_Date_Taihi, 1, 4) & Mid(strTaisho_Date_Taihi, 6, 2) >= dtpNyushoYMD.Value.ToString("yyyyMM") Then
                        MsgBox("入力した入所日の適用期間が登録済の適用期間と重複します。", MsgBoxStyle.Exclamation, "エラー")
                        dtpNyushoYMD.Focus()
                        Return 1
                    End If
                End If
            End If

            ' Edit mode: the admission and discharge checks below compare the pickers with the
            ' held values to find out which dates the user changed.
            If aryFormNm(intFormCnt) = "児童情報修正" Then

                '★入所日に修正がある場合

                If Not strNyusho_Date_Taihi = dtpNyushoYMD.Value.ToString Then

                    'マスタの入所日がレコードの適用開始月の最小月以上かどうか
                    sql = New System.Text.StringBuilder
                    ' Counts rows of this certificate whose start month is at or before the new
                    ' admission month and whose discharge date (taken as 9999-12-31 when null) is
                    ' on or after the new admission date. More than one such row means the new
                    ' date would lie inside several histories.
                    sql.Append("SELECT COUNT(*) ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND JIDOU_TEKIYOU_START <= '" & Format(dtpNyushoYMD.Value, "yyyyMM") & "' ")
                    sql.Append("AND coalesce(TAISHO_DATE,'9999-12-31') >= TO_DATE('" & dtpNyushoYMD.Value & "','yyyy-MM-dd') ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)

                    If CLng(cm.ExecuteScalar()) > 1 Then
                        MsgBox("指定した入所日は複数の履歴の適用開始月より大きい日付です。", MsgBoxStyle.Exclamation, "エラー")
                        dtpNyushoYMD.Focus()
                        Return 1
                    End If

                    'マスタの入所日がレコードの適用開始月の最小月の適用終了月以下かどうか
                    sql = New System.Text.StringBuilder
                    ' Fetches the row with the earliest JIDOU_TEKIYOU_START for the held admission
                    ' date, so the new admission month can be checked against that first history's
                    ' end month.
                    sql.Append("SELECT A.* ")
                    sql.Append("FROM M_JIDOUJOHO A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE = '" & strNyusho_Date_Taihi & "' ")
                    sql.Append("AND JIDOU_TEKIYOU_START IN")
                    sql.Append("(")
                    sql.Append("SELECT MIN(JIDOU_TEKIYOU_START) ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                    sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE = A.NYUSHO_DATE ")
                    sql.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,NYUSHO_DATE")
                    sql.Append(") ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    dr.Read()

                    If dr.HasRows = True Then
                        ' A null end month means the first history is open-ended, and this check
                        ' is skipped. Example: end 202306 and new admission 2023-07-10 give
                        ' "202307" > "202306", so it fails.
                        If Not IsDBNull(dr("JIDOU_TEKIYOU_END")) Then
                            If Format(dtpNyushoYMD.Value, "yyyyMM") > dr("JIDOU_TEKIYOU_END").ToString Then
                                MsgBox("指定した入所日は同一入所日の最過去の履歴の適用終了月より大きい日付です。", MsgBoxStyle.Exclamation, "エラー")
                                dtpNyushoYMD.Focus()
                                Return 1
                            End If
                        End If
                    End If
                    cm.Dispose()
                    dr.Close()

                End If

                '★退所日に修正がある場合

                If Not booTaisho_Date_Check_Taihi.ToString = dtpTaishoYMD.Checked.ToString Or (dtpTaishoYMD.Checked = True And strTaisho_Date_Taihi <> dtpTaishoYMD.Value.ToString) Then

                    'マスタの退所日がレコードに登録されている適用終了月の最大月以下かどうか
                    sql = New System.Text.StringBuilder
                    ' Counts rows for the current admission date whose end month is at or after
                    ' the new discharge month. More than one means the discharge would cut into
                    ' several histories.
                    sql.Append("SELECT COUNT(*) ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND JIDOU_TEKIYOU_END >= '" & Format(dtpTaishoYMD.Value, "yyyyMM") & "' ")
                    sql.Append("AND nyusho_date ='" & dtpNyushoYMD.Value & "' ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)

                    If CLng(cm.ExecuteScalar()) > 1 Then
                        MsgBox("指定した退所日は複数の履歴の適用終了月より小さい日付です。", MsgBoxStyle.Exclamation, "エラー")
                        dtpTaishoYMD.Focus()
                        Return 1
                    End If

                End If


                '適用期間の再設定
                '●パターン
                '既登録退所日 ⇒ マスタの退所日
                'ある ⇒ ない
                '　　　　　　　　ない ⇒ ある　
                'ある ⇒ ある


                If CDate(strNyusho_Date_Taihi) <> dtpNyushoYMD.Value And (Not booTaisho_Date_Check_Taihi.ToString = dtpTaishoYMD.Checked.ToString Or (dtpTaishoYMD.Checked = True And strTaisho_Date_Taihi <> dtpTaishoYMD.Value.ToString)) Then
                    '全ての日付を変更

                    MsgBox("入退所日に修正があります。同一入退所期間の履歴がある場合、全ての履歴で修正されます。", MsgBoxStyle.Information, "情報")

                ElseIf strNyusho_Date_Taihi <> dtpNyushoYMD.Value.ToString Then

                    MsgBox("入所日に修正があります。同一入退所期間の履歴がある場合、全ての履歴で修正されます。", MsgBoxStyle.Information, "情報")

                ElseIf Not booTaisho_Date_Check_Taihi.ToString = dtpTaishoYMD.Checked.ToString Or (dtpTaishoYMD.Checked = True And strTaisho_Date_Taihi <> dtpTaishoYMD.Value.ToString) Then

                    MsgBox("退所日に修正があります。同一入退所期間の履歴がある場合、全ての履歴で修正されます。", MsgBoxStyle.Information, "情報")

                End If

                ' When either date changed, the neighbouring stays are loaded: the previous one
                ' (latest admission date before the held one) and the next one (earliest admission
                ' date after it), so the edited stay can be checked for overlap with both.
                If CDate(strNyusho_Date_Taihi) <> dtpNyushoYMD.Value Or (Not booTaisho_Date_Check_Taihi.ToString = dtpTaishoYMD.Checked.ToString Or (dtpTaishoYMD.Checked = True And strTaisho_Date_Taihi <> dtpTaishoYMD.Value.ToString)) Then
                    '前の履歴を取得・最終日付が同じかどうか

                    Dim strMaeRirekiTaishoDate As String = ""

                    sql = New System.Text.StringBuilder
                    sql.Append("SELECT * ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE IN")
                    sql.Append("(")
                    sql.Append("SELECT MAX(NYUSHO_DATE) ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                    sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE < '" & strNyusho_Date_Taihi & "' ")
                    sql.Append(") ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    dr.Read()

                    If dr.HasRows = True Then
                        ' Takes TAISHO_DATE from the first row of the previous stay. It stays
                        ' empty when there is no previous stay, and the overlap check below then
                        ' passes because "" sorts before any yyyyMM.
                        strMaeRirekiTaishoDate = dr("TAISHO_DATE").ToString
                    End If

                    cm.Dispose()
                    dr.Close()


                    Dim strAtoRirekiNyushoDate As String = ""

                    sql = New System.Text.StringBuilder
                    sql.Append("SELECT * ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE IN")
                    sql.Append("(")
                    sql.Append("SELECT MIN(NYUSHO_DATE) ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                    sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE > '" & strNyusho_Date_Taihi & "' ")
                    sql.Append(") ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    dr.Read()

                    If dr.HasRows = True Then
                        ' A later stay exists, so this stay must end. Leaving the discharge
                        ' unchecked fails here, before the later admission date is even stored.
                        If Not dtpTaishoYMD.Checked Then
                            MsgBox("後の履歴が存在するため退所日を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                            dtpTaishoYMD.Focus()
                            Return 1
                        End If
                        strAtoRirekiNyushoDate = dr("NYUSHO_DATE").ToString
                    End If

                    cm.Dispose()
                    dr.Close()

                    '開始日付に修正がある場合

                    If Not strNyusho_Date_Taihi = dtpNyushoYMD.Value.ToString Then

                        ' The new admission month must come after the previous stay's discharge
                        ' month. Example: previous discharge 2023/03/31 gives "202303", so
                        ' admission in March fails and April passes.
                        If Mid(strMaeRirekiTaishoDate, 1, 4) & Mid(strMaeRirekiTaishoDate, 6, 2) >= dtpNyushoYMD.Value.ToString("yyyyMM") Then
                            MsgBox("入力した入所日の適用期間が登録済の適用期間と重複します。", MsgBoxStyle.Exclamation, "エラー")
                            dtpNyushoYMD.Focus()
                            Return 1
                        End If

                    End If

                    '終了日付に修正がある場合

                    If Not booTaisho_Date_Check_Taihi.ToString = dtpTaishoYMD.Checked.ToString Or (dtpTaishoYMD.Checked = True And strTaisho_Date_Taihi <> dtpTaishoYMD.Value.ToString) Then

                        '適用期間に重複が発生しないかをチェック

                        If strAtoRirekiNyushoDate <> "" Then

                            If dtpTaishoYMD.Value.ToString("yyyyMM") >= Mid(strAtoRirekiNyushoDate, 1, 4) & Mid(strAtoRirekiNyushoDate, 6, 2) Then
                                MsgBox("入力した退所日の適用期間が登録済の適用期間と重複します。", MsgBoxStyle.Exclamation, "エラー")
                                dtpTaishoYMD.Focus()
                                Return 1
                            End If
                        End If
                    End If

                End If

                ' When a discharge is set, it may not come before the start month of the latest
                ' history in the held admission date's stay. Example: latest start 202306 and
                ' discharge 2023-05-31 gives "202305" < "202306", so it fails.
                If dtpTaishoYMD.Checked = True Then
                    sql = New System.Text.StringBuilder
                    sql.Append("SELECT A.* ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE = '" & strNyusho_Date_Taihi & "' ")
                    sql.Append("AND JIDOU_TEKIYOU_START IN ")
                    sql.Append("(")
                    sql.Append("SELECT MAX(JIDOU_TEKIYOU_START) ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                    sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                    sql.Append("AND NYUSHO_DATE = A.NYUSHO_DATE ")
                    sql.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,NYUSHO_DATE")
                    sql.Append(") ")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    dr.Read()

                    If dr.HasRows = True Then
                        If Format(dtpTaishoYMD.Value, "yyyyMM") < dr("JIDOU_TEKIYOU_START").ToString Then
                            MsgBox("指定した退所日は同一入所日の最新履歴の適用期間(開始）より過去の日付です。", MsgBoxStyle.Exclamation, "エラー")
                            dtpTaishoYMD.Focus()
                            Return 1
                        End If
                    End If

                    cm.Dispose()
                    dr.Close()

                End If

            End If

            ' 退所についての適用期間(終了)のチェック
            If dtpTaishoYMD.Checked And dtpTekiyouYMD_Syuryo.Checked = False Then
                MsgBox("適用期間(終了)を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                dtpTekiyouYMD_Syuryo.Focus()
                Return 1
            End If

            ' 適用期間の前後関係チェック
            If dtpTekiyouYMD_Syuryo.Checked = True And dtpTekiyouYMD_Kaishi.Value > dtpTekiyouYMD_Syuryo.Value Then
                MsgBox("適用期間(開始)が適用期間(終了)より後の日付になっています。", MsgBoxStyle.Exclamation, "エラー")
                dtpTekiyouYMD_Kaishi.Focus()
                Return 1
            End If

            ' 登録時の適用期間(開始)と入所日の関係チェック
            If aryFormNm(intFormCnt) = "児童情報登録" Then
                If dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") <> dtpNyushoYMD.Value.ToString("yyyyMM") Then
                    MsgBox("適用期間(開始)と入所日が一致しません。", MsgBoxStyle.Exclamation, "エラー")
                    dtpTekiyouYMD_Kaishi.Focus()
                    Return 1
                End If
            End If

            If aryFormNm(intFormCnt) = "児童情報複写" Then
                If dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") <> dtpNyushoYMD.Value.ToString("yyyyMM") Then
                    MsgBox("適用期間(開始)と入所日が一致しません。", MsgBoxStyle.Exclamation, "エラー")
                    dtpTekiyouYMD_Kaishi.Focus()
                    Return 1
                End If
            End If

            ' 履歴追加時の前後関係チェック
            If aryFormNm(intFormCnt) = "児童情報履歴追加" Then

                ' intRirekiTsuikaFlg selects the rule. At 0 the new history follows an existing
                ' period; any other value requires the start month to equal the admission month.
                If intRirekiTsuikaFlg = 0 Then

                    ' With intMaeRirekiUpdateFlg at 0, the new start must come after
                    ' strJidou_Tekiyou_End_Taihi. Equal or earlier months are reported as an
                    ' overlap.
                    If intMaeRirekiUpdateFlg = 0 Then
                        If strJidou_Tekiyou_End_Taihi >= dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") Then
                            MsgBox("適用期間が登録済の適用期間と重複しています。", MsgBoxStyle.Exclamation, "エラー")
                            dtpTekiyouYMD_Kaishi.Focus()
                            Return 1
                        End If

                        ' The empty Then branch means only a mismatch fails. The held end month
                        ' plus hoikuTan must form an eight-digit number so the 0000/00/00 pattern
                        ' parses as a date. Example: end 202303 means the start must be exactly
                        ' 202304, and 202305 is reported as a gap.
                        If dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") = DateAdd("m", 1, Date.Parse(Format(CInt(strJidou_Tekiyou_End_Taihi & hoikuTan), "0000/00/00"))).ToString("yyyyMM") Then
                        Else
                            MsgBox("前履歴との間に適用期間の空きができます。", MsgBoxStyle.Exclamation, "エラー")
                            dtpTekiyouYMD_Kaishi.Focus()
                            Return 1
                        End If

                    Else
                        ' With intMaeRirekiUpdateFlg not 0, the previous history's end becomes the
                        ' month before the new start, so the new start must be at least one month
                        ' after the held start. Example: held 202304, new 202304 gives 202303 <
                        ' 202304 and fails, while new 202305 passes.
                        If strJidou_Tekiyou_Start_Taihi > DateAdd("m", -1, dtpTekiyouYMD_Kaishi.Value).ToString("yyyyMM") Then
                            MsgBox("前履歴の適用期間(終了)が適用期間(開始)より前の日付になります。", MsgBoxStyle.Exclamation, "エラー")
                            dtpTekiyouYMD_Kaishi.Focus()
                            Return 1
                        End If
                    End If

                Else
                    If dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") <> dtpNyushoYMD.Value.ToString("yyyyMM") Then
                        MsgBox("適用期間(開始)と入所日が一致しません。", MsgBoxStyle.Exclamation, "エラー")
                        dtpTekiyouYMD_Kaishi.Focus()
                        Return 1
                    End If
                End If

            End If

            '訂正時の前後関係チェック
            If aryFormNm(intFormCnt) = "児童情報修正" Then

                ' Edit mode with a changed start month. intFirstRirekiFlg = 0 checks against the
                ' history that ends just before the held start; any other value requires the start
                ' month to match the admission month.
                If Not strJidou_Tekiyou_Start_Taihi = dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") Then

                    If intFirstRirekiFlg = 0 Then

                        sql = New System.Text.StringBuilder
                        sql.Append("SELECT * ")
                        sql.Append("FROM M_JIDOUJOHO ")
                        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                        sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                        ' Looks for a row whose end month is one month before the held start.
                        ' Example: held start 202304 matches rows ending 202303. Because that end
                        ' is fixed, a changed start fails one of the two checks below whenever
                        ' such a row exists.
                        sql.Append("AND JIDOU_TEKIYOU_END = '" & DateAdd("m", -1, Date.Parse(Format(CInt(strJidou_Tekiyou_Start_Taihi & hoikuTan), "0000/00/00"))).ToString("yyyyMM") & "' ")

                        cm = New NpgsqlCommand(sql.ToString, cn)
                        cm.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
                        dr = cm.ExecuteReader(CommandBehavior.Default)
                        dr.Read()

                        If dr.HasRows = True Then
                            If dr("JIDOU_TEKIYOU_END").ToString >= dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") Then
                                MsgBox("適用期間が登録済の適用期間と重複しています。", MsgBoxStyle.Exclamation, "エラー")
                                dtpTekiyouYMD_Kaishi.Focus()
                                Return 1
                            Else
                                ' The new start must be exactly the month after the preceding
                                ' row's end, built by the same eight-digit date trick used for the
                                ' history-add check.
                                If dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") <> DateAdd("m", 1, Date.Parse(Format(CInt(dr("JIDOU_TEKIYOU_END") & hoikuTan), "0000/00/00"))).ToString("yyyyMM") Then
                                    MsgBox("前履歴との間に適用期間の空きができます。", MsgBoxStyle.Exclamation, "エラー")
                                    dtpTekiyouYMD_Kaishi.Focus()
                                    Return 1
                                End If
                            End If
                        End If

                        cm.Dispose()
                        dr.Close()

                    Else
                        If dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") <> dtpNyushoYMD.Value.ToString("yyyyMM") Then
                            MsgBox("適用期間(開始)と入所日が一致しません。", MsgBoxStyle.Exclamation, "エラー")
                            dtpTekiyouYMD_Kaishi.Focus()
                            Return 1
                        End If
                    End If

                End If

            End If

            '訂正時、退所の前後関係チェック
            If aryFormNm(intFormCnt) = "児童情報修正" Then

                ' In edit mode the end month must match the discharge month only when
                ' intLastRirekiFlg is 1. In the other modes it must match whenever both pickers
                ' are checked.
                If dtpTekiyouYMD_Syuryo.Checked = True And dtpTaishoYMD.Checked = True And intLastRirekiFlg = 1 Then
                    If dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM") <> dtpTaishoYMD.Value.ToString("yyyyMM") Then
                        MsgBox("適用期間(終了)と退所日が一致しません。", MsgBoxStyle.Exclamation, "エラー")
                        dtpTekiyouYMD_Syuryo.Focus()
                        Return 1
                    End If
                End If

            Else
                If dtpTekiyouYMD_Syuryo.Checked = True And dtpTaishoYMD.Checked = True Then
                    If dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM") <> dtpTaishoYMD.Value.ToString("yyyyMM") Then
                        MsgBox("適用期間(終了)と退所日が一致しません。", MsgBoxStyle.Exclamation, "エラー")
                        dtpTekiyouYMD_Syuryo.Focus()
                        Return 1
                    End If
                End If
            End If

            ' 児童氏名のチェック
            If txtJidouShi.Text = "" Then
                MsgBox("児童氏名(氏)を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouShi.Focus()
                Return 1
            End If
            If txtJidouMei.Text = "" Then
                MsgBox("児童氏名(名)を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouMei.Focus()
                Return 1
            End If
            ' The joined string includes a full-width space separator, so a limit of 20 characters
            ' lets the two names total 19. Example: 10 + 9 characters gives 20 and passes, while
            ' 10 + 10 gives 21 and fails.
            If Len(txtJidouShi.Text & "　" & txtJidouMei.Text) > 20 Then
                MsgBox("児童氏名は氏・名合わせて１９文字以内で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouShi.Focus()
                Return 1
            End If

            ' 児童氏名カナのチェック
            If txtJidouShi_Kana.Text = "" Then
                MsgBox("児童氏名(カナ)(氏)を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouShi_Kana.Focus()
                Return 1
            End If
            If txtJidouMei_Kana.Text = "" Then
                MsgBox("児童氏名(カナ)(名)を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouMei_Kana.Focus()
                Return 1
            End If
            ' The kana check joins with a half-width space, but Len counts characters, so the
            ' total allowed is still 19.
            If Len(txtJidouShi_Kana.Text & " " & txtJidouMei_Kana.Text) > 20 Then
                MsgBox("児童氏名(カナ)は氏・名合わせて１９文字以内で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouShi_Kana.Focus()
                Return 1
            End If


            ' 保護者氏名・保護者氏名カナのチェック
            If txtHogoshaShi.Text = "" And txtHogoshaMei.Text <> "" Then
                MsgBox("保護者氏名（名）を入力する際は、保護者氏名（氏）も入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtHogoshaShi.Focus()
                Return 1
            Else
                If Len(txtHogoshaShi.Text & "　" & txtHogoshaMei.Text) > 20 Then
                    MsgBox("保護者氏名は氏・名合わせて１９文字以内で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    txtHogoshaShi.Focus()
                    Return 1
                End If
            End If

            If txtHogoshaShi_Kana.Text = "" And txtHogoshaMei_Kana.Text <> "" Then
                MsgBox("保護者氏名(カナ)(名)を入力する際は、保護者氏名(カナ)(氏))も入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtHogoshaShi_Kana.Focus()
                Return 1
            Else
                If Len(txtHogoshaShi_Kana.Text & " " & txtHogoshaMei_Kana.Text) > 20 Then
                    MsgBox("保護者氏名(カナ)は氏・名合わせて１９文字以内で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    txtHogoshaShi_Kana.Focus()
                    Return 1
                End If
            End If

            ' 郵便番号のチェック
            If txtZipCd1.Text <> "" Then
                If Len(txtZipCd1.Text) <> 3 Then
                    MsgBox("郵便番号(前)は３桁で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    txtZipCd1.Focus()
                    Return 1
                End If
            End If
            If txtZipCd2.Text <> "" Then
                If Len(txtZipCd2.Text) <> 4 Then
                    MsgBox("郵便番号(後)は４桁で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    txtZipCd2.Focus()
                    Return 1
                End If
            End If
            If Not (txtZipCd1.Text = "" And txtZipCd2.Text = "") Then
                If Not (txtZipCd1.Text <> "" And txtZipCd2.Text <> "") Then
                    MsgBox("郵便番号は７桁で入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    txtZipCd1.Focus()
                    Return 1
                End If
            End If

            '児童生年月日の未来チェック
            If dtpJidouSeinenYMD.Value > Today Then
                MsgBox("児童生年月日に未来の日付が入力されています。", MsgBoxStyle.Exclamation, "エラー")
                dtpJidouSeinenYMD.Focus()
                Return 1
            End If
            If dtpJidouSeinenYMD.Value = Today Then
                MsgBox("児童生年月日に今日の日付が入力されています。正しい生年月日に修正してください。", MsgBoxStyle.Exclamation, "エラー")
                dtpJidouSeinenYMD.Focus()
                Return 1
            End If

            If dtpJidouSeinenYMD.Value >= dtpNyushoYMD.Value Then
                MsgBox("生年月日が入所日以降の日付になっています。", MsgBoxStyle.Exclamation, "エラー")
                dtpJidouSeinenYMD.Focus()
                Return 1
            End If

            ' In history-add and edit modes a changed birth date only triggers a notice that all
            ' histories of the certificate will be updated.
            If aryFormNm(intFormCnt) = "児童情報履歴追加" Or aryFormNm(intFormCnt) = "児童情報修正" Then
                '生年月日に変更があった場合
                If dtpJidouSeinenYMD.Value.ToString <> strJidou_Seinen_Date_Taihi Then
                    MsgBox("児童生年月日に修正があります。同一認定証番号の履歴がある場合、全ての履歴で修正されます。", MsgBoxStyle.Information, "情報")
                End If

            End If

            ' 認定証番号のチェック
            If txtJidouCd.Text = "" Then
                MsgBox("認定証番号を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                txtJidouCd.Focus()
                Return 1
            End If
            ' A changed certificate number must not already exist for this facility. If it is
            ' free, the user is told that every history of the old number will follow.
            If aryFormNm(intFormCnt) = "児童情報履歴追加" Or aryFormNm(intFormCnt) = "児童情報修正" Then
                If txtJidouCd.Text <> strNinteisho_No_Taihi Then

                    '認定証番号が変更されている場合、該当レコードがないかを重複チェック
                    sql = New System.Text.StringBuilder
                    sql.Append("SELECT * ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO") & "' ")
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO")

                    cm = New NpgsqlCommand(sql.ToString, cn)
                    cm.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    dr.Read()

                    '重複する場合
                    If dr.HasRows = True Then
                        MsgBox("すでに同じ認定証番号のレコードが存在します。認定証番号を確認してください。", MsgBoxStyle.Exclamation, "エラー")
                        txtJidouCd.Focus()
                        Return 1
                    Else
                        MsgBox("認定証番号に修正があります。同一認定証番号の履歴がある場合、全ての履歴で修正されます。", MsgBoxStyle.Information, "情報")
                    End If

                    cm.Dispose()
                    dr.Close()
                End If
            End If

            ' 認定証有効期間の前後関係チェック
            If dtpNinteiYMD_Syuryo.Checked = True Then
                ' 認定証有効期間(終了)に入力がある場合
                If dtpNinteiYMD_Kaishi.Value > dtpNinteiYMD_Syuryo.Value Then
                    MsgBox("認定証有効期間（開始）が認定証有効期間（終了）より後の日付になっています。", MsgBoxStyle.Exclamation, "エラー")
                    dtpNinteiYMD_Kaishi.Focus()
                    Return 1
                End If
            End If

            ' 認定区分のチェック
            If cmbNinteiKb.Text = "" Then
                MsgBox("認定区分を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                cmbNinteiKb.Focus()
                Return 1
            End If

            ' 保育必要量のチェック
            If cboHoikuHituyoRyo.Text = "" Then
                MsgBox("保育必要量を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                cboHoikuHituyoRyo.Focus()
                Return 1
            End If

            '市基準保育料に金額が入力されていて、利用者負担額が0円の場合
            If CLng(txtHutanGaku.Text) = 0 AndAlso CLng(txtSiKijyunHoiku.Text) > 0 Then

                MessageBox.Show("市基準保育料に金額が入力されていますが、利用者負担額が0円です。" & vbCrLf & "入力内容を確認してください。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtHutanGaku.Focus()
                Return 1

                '利用者負担額に金額が入力されていて、市基準保育料が0円の場合
            ElseIf CLng(txtHutanGaku.Text) > 0 AndAlso CLng(txtSiKijyunHoiku.Text) = 0 Then

                MessageBox.Show("利用者負担額に金額が入力されていますが、市基準保育料が0円です。" & vbCrLf & "入力内容を確認してください。", "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtSiKijyunHoiku.Focus()
                Return 1
            End If


            '市基準保育料と利用者負担額が異なった場合、確認メッセージ
            If CLng(txtHutanGaku.Text) <> CLng(txtSiKijyunHoiku.Text) Then

                If MessageBox.Show(
                                    "市基準保育料と利用者負担額の内容が異なります。" & vbCrLf & "登録してもよろしいですか？",
                                    "情報",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question
                        ) <> Windows.Forms.DialogResult.Yes Then

                    txtHutanGaku.Focus()
                    Return 1
                End If
            End If


            ' 負担区分のチェック
            If IIf(cmbHutanKb.Enabled = True, 1, 0) = 1 Then
                If cmbHutanKb.Text = "" Then
                    MsgBox("負担区分（市）を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    cmbHutanKb.Focus()
                    Return 1
                End If
            End If
            ' 減免区分のチェック
            If IIf(cboGenmenKb.Enabled = True, 1, 0) = 1 Then
                If cboGenmenKb.Text = "" Then
                    MsgBox("減免区分を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    cboGenmenKb.Focus()
                    Return 1
                End If
            End If

            ' 補足給付のチェック
            If cmbHosokuKyuhu.Text = "" Then
                MsgBox("補足給付を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                cmbHosokuKyuhu.Focus()
                Return 1
            End If

            ' 補足適用期間(開始・終了）の前後関係チェック
            If Val(cmbHosokuKyuhu.SelectedIndex) = 1 Then

                If dtpHosokuYMD_Syuryo.Checked = True Then
                    If dtpHosokuYMD_Kaishi.Value > dtpHosokuYMD_Syuryo.Value Then
                        MsgBox("補足適用期間（開始）が補足適用期間（終了）より後の日付になっています。", MsgBoxStyle.Exclamation, "エラー")
                        dtpHosokuYMD_Kaishi.Focus()
                        Return 1
                    End If
                End If
            End If


            ' エラーがない場合
            Return 0

        Catch ex As Exception
            ' Any exception from the queries or conversions is shown, logged together with
            ' strUser_Id, and treated as a failed validation by returning 1.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Hand)

            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return 1

        Finally
            ' Runs after every Return, including the early error returns, so the connection opened
            ' at the start is always closed here.
            cm.Dispose()
            cn.Close()
        End Try

    End Function
End Class
