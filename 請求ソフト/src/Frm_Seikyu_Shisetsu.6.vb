Imports System.Text
Imports Npgsql
Imports 請求ソフト.マスタ事業所情報
Imports 請求ソフト.LogClass

Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Set by Josei_Shisetsu_Insert and Sonota_Shisetsu_Insert when a detail INSERT into
    ''' T_SEIKYUM_SS_CODE fails. btnBaseExec_Click clears it before inserting the detail rows and
    ''' checks it once after all of them. A single failed row therefore stops registration, but only
    ''' after every remaining row has still been tried.
    ''' </summary>
    Private blnMeisaiInsErr As Boolean

    ''' <summary>
    ''' 上限管理費一覧　単価、数量が変わった時点で自動計算を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvJosei_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJosei.CellValidated

        ' Validation is suspended while intValivatingFlg is 1. btnBack_Click sets it to 1 while it
        ' clears the grids and closes the form. Each column branch below normalises the committed
        ' value and then recomputes the totals through JoseiKingakuSet.
        If intValivatingFlg <> 1 Then
            ' Column 4 is the amount. An empty cell becomes 0. Otherwise the value is passed
            ' through KinGakuChk, and the shared strKingaku text is preferred over the cell's own
            ' value when strKingaku is not empty.
            If dgvJosei.CurrentCellAddress.X = 4 Then
                If CStr(dgvJosei.Item(4, e.RowIndex).Value) <> "" Then
                    If strKingaku <> "" Then
                        dgvJosei.Item(4, e.RowIndex).Value = KinGakuChk(CInt(strKingaku))
                    Else
                        dgvJosei.Item(4, e.RowIndex).Value = KinGakuChk(CInt(dgvJosei.Item(4, e.RowIndex).Value))
                    End If
                    ' Clearing the shared buffer after use keeps the next validated cell from
                    ' picking up this value.
                    strKingaku = 0
                Else
                    dgvJosei.Item(4, e.RowIndex).Value = 0
                End If
                '合計金額をセット
                JoseiKingakuSet()
            End If

            ' Column 3 is the quantity. It is stored as a Double, not run through KinGakuChk, so
            ' fractional quantities such as 1.5 survive. An empty cell becomes 0.
            If dgvJosei.CurrentCellAddress.X = 3 Then
                If CStr(dgvJosei.Item(3, e.RowIndex).Value) = "" Then
                    dgvJosei.Item(3, e.RowIndex).Value = 0
                Else
                    If strSuryo <> "" Then
                        dgvJosei.Item(3, e.RowIndex).Value = CDbl(strSuryo)
                    Else
                        dgvJosei.Item(3, e.RowIndex).Value = CDbl(dgvJosei.Item(3, e.RowIndex).Value)
                    End If
                    strSuryo = 0
                End If
                '合計金額をセット
                JoseiKingakuSet()
            End If

            ' Column 2 is the unit price, handled like the amount column but using strTanka.
            If dgvJosei.CurrentCellAddress.X = 2 Then
                If CStr(dgvJosei.Item(2, e.RowIndex).Value) <> "" Then
                    If strKingaku <> "" Then
                        dgvJosei.Item(2, e.RowIndex).Value = KinGakuChk(CInt(strTanka))
                    Else
                        dgvJosei.Item(2, e.RowIndex).Value = KinGakuChk(CInt(dgvJosei.Item(2, e.RowIndex).Value))
                    End If
                    strTanka = 0
                Else
                    dgvJosei.Item(2, e.RowIndex).Value = 0
                    ' After the unit price is reset to 0, the amount is recomputed as unit price
                    ' times quantity. With the price now 0, for example 0 × 3 = 0, so the row's
                    ' amount is cleared together with its price.
                    dgvJosei.Item(4, e.RowIndex).Value = CInt(dgvJosei.Item(2, e.RowIndex).Value * CDbl(dgvJosei.Item(3, e.RowIndex).Value))
                End If
                '合計金額をセット
                JoseiKingakuSet()
            End If
        End If

    End Sub

    '単価・数量・算定額は行ごとに読取専用（開けたセルだけ入力できる。Mono は読取専用の列のセルを開けない）
    Private Sub dgvJosei_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvJosei.RowsAdded
        ' Hosei_set later clears ReadOnly on column 4 of the correction row only, so that single
        ' cell becomes editable.
        For i As Integer = 2 To 4 : dgvJosei(i, e.RowIndex).ReadOnly = True : Next
    End Sub

    ''' <summary>
    ''' Records the current row's unit price, quantity and amount (columns 2 to 4) in the shared
    ''' strOld fields whenever the selection moves.
    ''' </summary>
    Private Sub dgvJosei_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJosei.SelectionChanged

        Dim obj As DataGridViewCell

        obj = dgvJosei.CurrentCell

        ' CurrentCell is Nothing when the grid is empty or has just been cleared, so both checks
        ' are needed before indexing by obj.RowIndex.
        If dgvJosei.RowCount > 0 AndAlso obj IsNot Nothing Then
            strOldTanka = dgvJosei.Item(2, obj.RowIndex).Value
            strOldSuryo = dgvJosei.Item(3, obj.RowIndex).Value
            strOldKingaku = dgvJosei.Item(4, obj.RowIndex).Value
        End If

    End Sub

    ''' <summary>
    ''' 修正画面へ戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The maximized state is stored in the shared FlgMaximized, together with the location
        ' below, so the next form opened can take the same placement.
        If WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If

        ' A new main form is created and filled from this form's target month, han, request date
        ' and request type before it is shown.
        Dim frm As New Frm_Seikyu_Main

        frm.txtTaishouYM.Text = txtTaishouYM1.Text
        ' The han number passed back is the label's Tag, not its displayed Text.
        frm.txtHan.Text = lblHan.Tag
        frm.txtSeikyuYMD.Text = lblSeikyuYMD.Text
        frm.txtSeikyuSbt.Text = lblSeikyuSbt.Text
        frm.txtSeikyuSbt.Tag = lblSeikyuSbt.Tag

        intFormCnt -= 1
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        ' The flag is raised before the grids are cleared and the form closed, so the
        ' CellValidated handlers do nothing while rows disappear. It is lowered again after Close
        ' returns.
        intValivatingFlg = 1
        frm.Show()

        dgvJosei.Rows.Clear()
        dgvSonota.Rows.Clear()
        Me.Close()
        intValivatingFlg = 0

    End Sub

    ''' <summary>
    ''' データ更新処理を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub btnBaseExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' Column indexes used below. Column 0 is read from dgvSonota, and columns 4 and 7 are read
        ' from dgvJosei.
        Const ConstItembasyo = 0            '名称
        Const ConstItemkingaku = 4          '金額
        Const ConstItemFlgeixst = 7         '有効区分

        Dim strMessage As String            '延長利用時間エラーメッセージ
        ' The main form is created here but filled and shown only on the successful path at the
        ' end.
        Dim frm As New Frm_Seikyu_Main

        '【その他エラー】その他マスタ(T_SONOTA_M)に登録のあるレコードに対して、『種類(名称)』と『金額』の両方で入力していないレコードが含まれていれば処理を中断する
        '※両方とも入力なし(初期状態)は処理可
        For i As Integer = 0 To dgvSonota.RowCount - 1
            ' A row is rejected when it has no name but a non-zero amount (column 3), or has a
            ' name with both the amount and column 5 at 0. For example, name empty with amount 500
            ' fails. Name set with amount 0 and column 5 at 300 passes. Name empty with amount 0
            ' passes.
            If (dgvSonota.Item(2, i).Value = "" And dgvSonota.Item(3, i).Value <> 0) _
             Or (dgvSonota.Item(2, i).Value <> "" And dgvSonota.Item(3, i).Value = 0 And dgvSonota.Item(5, i).Value = 0) Then
                MessageBox.Show("その他情報のデータが不正です。" & vbCrLf & _
                                "確認してください。", _
                                "エラー", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If
        Next

        '【金額エラー】請求額が999,999,999を超えていれば処理を中断する
        ' DBのtypeがintegerなのでオーバーフロー防止に最大桁数を超過してないかチェックする。
        '合計金額が999,999,999以下
        If CLng(txtSeikyuGaku.Text) > 999999999 OrElse CLng(txtSeikyuGaku.Text) < -99999999 Then
            MessageBox.Show("合計(請求金額)の入力可能金額は-99,999,999円～999,999,999円です。", _
                                "エラー", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '延長利用エラーチェック(初期メッセージ)
        strMessage = ""


        '事業所の延長利用時間以内に納まっているかを確認
        If lblSeikyuSbt.Tag = "01" Then

            ' Only request type "01" checks the extension hours. A False result with an empty
            ' strMessage does not stop processing. Only a returned message triggers the error and
            ' its detailed listing through Msg2TEXT.
            If Check_EnchoOver(ndrShisetsuData("SHISETSU_NO").ToString, CDate(txtTaishouYM1.Text), strMessage) = False Then

                If strMessage <> "" Then

                    MessageBox.Show("児童に設定された延長利用時間が、施設の延長利用時間の上限を超過しています。", "エラー", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Dim oMSG2 As New Msg2TEXT
                    oMSG2.Set_MSG(strMessage)
                    oMSG2.End_MSG()

                    Exit Sub
                End If

            End If

        End If


        '施設事業所情報マスタ、サービス種類マスタを読込む
        Dim dsS As New DataSet
        Dim dsSisetu As New DataSet         '施設事業所情報マスタ情報データセット
        Dim dsSvcKind As New DataSet        'サービス種類マスタ情報データセット
        ' Get_SHISETSU_Info fills both data sets for the target month and facility. When it
        ' returns False, processing stops before anything is written.
        If マスタ事業所情報.Get_SHISETSU_Info(CDate(txtTaishouYM1.Text), _
                                 ndrShisetsuData("SHISETSU_NO").ToString, dsSisetu, dsSvcKind) = False Then

            MessageBox.Show("施設情報の取得に失敗しました。", "情報", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '【専任加算エラー】
        '２つある主任保育士専任加算のうち、＜公定価格(施設)＞と、＜その他加算・減算＞の両方に入力されていれば処理を中断する
        Dim Text1 As String = ndrShisetsuData("SHUNINHOIKUSHISENNIN_KSN").ToString.Trim
        ' The flag is read from the first row of the first table in the service-kind data set.
        Dim Text2 As String = dsSvcKind.Tables(0).Rows(0).Item("ukeire_shunin_hoikushi_ksn").ToString.Trim
        ' Both flags must be exactly "1" after trimming to block registration. Any other
        ' combination continues.
        If Text1 = "1" AndAlso Text2 = "1" Then
            MessageBox.Show("公定価格の主任保育士専任加算と、市助成の主任保育士専任加算は、" & vbCrLf & _
            "同時に請求できません。" & vbCrLf & _
            "施設・事業所情報を修正してください。", "情報", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If


        ' OrElse short-circuits, so in automatic mode (pAutoMode = 1) Exec is never called and the
        ' update runs directly.
        If pAutoMode = 1 OrElse Exec() = True Then

            Dim myConnection As New NpgsqlConnection(DBCONNECTION)
            Dim sb As New StringBuilder
            Dim myCommand As New NpgsqlCommand

            ' Paired with Data_Koushin_End at the end of the success path. The early Exit Sub
            ' branches below return without reaching it.
            Data_Koushin_Start()

            sb = New StringBuilder
            Dim Ndrtoday As DateTime = DateAndTime.Now
            ' The four amounts are read through Sagaku_Set2 for this facility, month (yyyyMM) and
            ' han before the DELETE below. Any lookup they make therefore sees the row that is
            ' about to be replaced. They are used for the stored breakdown and difference columns.
            Dim intRetSeikyuGaku As Integer = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "SEIKYUGOUKEIGAKU_SISETU", lblHan.Text, "")
            Dim intRetSonotaGaku As Integer = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "SONOTAGAKU_SISETSU", lblHan.Text, "")
            Dim intRetKoukoujyo As Integer = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "YOBI_05", lblHan.Text, "")
            Dim intRetJyoseigaku As Integer = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "JYOSEIGAKU_SISETSU", lblHan.Text, "")

            Seikyu_Kihon_Del(Format(CDate(txtTaishouYM1.Text), "yyyyMM"), lblHan.Text)
            Seikyu_Kihon_Ins(Format(CDate(txtTaishouYM1.Text), "yyyyMM"), lblHan.Text, Ndrtoday)

            sb = New StringBuilder
            With sb
                .Append("DELETE ")
                .Append("FROM T_SEIKYUM_S_M ")
                ' The existing header row for this facility, target month and han is deleted
                ' first, so the INSERT that follows leaves exactly one row for that key.
                .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                .Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                .Append("HAN_NO = " & lblHan.Text)
            End With

            If Data_Koushin(sb.ToString) = True Then
                sb = New StringBuilder
                With sb

                    ' The INSERT has no column list, so every appended value must stay in the
                    ' table's column order. Adding, removing or reordering a value shifts all
                    ' later columns.
                    .Append("INSERT INTO  ")
                    .Append("T_SEIKYUM_S_M VALUES(")        '請求明細(施設)マスタ
                    .Append("NEXTVAL('t_seikyum_s_m_seikyumeisai_pk_seq'),") '請求明細(施設)マスタ_PK
                    .Append("'" & ndrShisetsuData("SHISETSU_NO").ToString & "',") '施設事業所番号	
                    .Append("" & strShikyuTaishouYM & ",")                  '支給対象年月	
                    .Append("" & lblHan.Text & ",")                         '版番号
                    .Append("0,")
                    .Append("" & strCityCd & ",")
                    .Append("" & ndrShisetsuData("CHIIKI_KBN").ToString & ",")
                    .Append("1,")                                           '請求書区分 1:請求 2:額改定確認書
                    .Append("'" & lblSeikyuSbt.Tag & "',")                  '請求種別区分
                    If lblSeikyuYMD.Text = "" Then
                        .Append("NULL,")
                    Else
                        ' The request date is written as NULL when the label is empty. Otherwise
                        ' it is written as a quoted date converted from the label text.
                        .Append("'" & CType(lblSeikyuYMD.Text, Date) & "',")    '請求年月日
                    End If
                    .Append("NULL,")                        '決定通知日
                    .Append("NULL,")                        '決定通知番号
                    .Append(lblKakuteiFlg.Text & ",")       '最終請求（ 1 : 最終請求 0 : それ以外）	
                    .Append(lblSaishinsei.Text & ",")       '再請求理由コード	
                    .Append("NULL,")                        '再請求備考
                    .Append("0,")                           '減免区分	
                    .Append("NULL,")                        '減免カテゴリコード	
                    .Append("0,")                           '減免率	
                    .Append("NULL,")                        '就学児減額	
                    .Append("NULL,")                        '就学児減額記録	
                    .Append("NULL,")                        '備考	
                    .Append(ToSqlText(ndrShisetsuData("SHISETSU_NAME")) & ",")       '施設事業所名	
                    .Append("'" & ndrShisetsuData("SHISETSU_SBT").ToString & "',")        '施設事業所種別	
                    .Append("'" & ndrShisetsuData("KOURITSU_KBN").ToString & "',")        '実施主体区分	
                    .Append("" & CInt(txtSeikyuGaku.Text) & ",")            '請求合計額※減免額込み	
                    .Append("0,")               '月内自己負担額	
                    .Append("0,")               '固別所得額	
                    .Append("0,")               '減免額	
                    .Append("" & CInt(txtJoseiSouGaku2.Text) & ",") '上限管理費	
                    .Append("" & CInt(txtSonotaSouGaku2.Text) & ",")'その他の利用料	
                    .Append("" & CInt(intRetSeikyuGaku) & ",")      '請求額"INT'サービス種類毎の請求額
                    ' Stores the change against the amount read before the delete. For example, a
                    ' new total of 21,500 against 18,000 stored gives 3,500.
                    .Append("" & CInt(txtSeikyuGaku.Text) - intRetSeikyuGaku & ",")             '請求額"INT'サービス種類毎の請求額→実際のセットされているのは差額
                    .Append("" & CInt(intRetSonotaGaku) & ",")      '請求額"INT'サービス種類毎の請求額
                    ' The same difference rule applied to the other charges. For example, 1,200
                    ' now against 1,000 before gives 200.
                    .Append("" & CInt(txtSonotaSouGaku2.Text) - intRetSonotaGaku & ",")       '請求額"INT'サービス種類毎の請求額→実際のセットされているのは差額
                    .Append("NULL,")               '執筆者
                    .Append("'" & Ndrtoday.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    .Append("'" & Ndrtoday.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    .Append("'" & strUser_Id & "',")
                    .Append(ToSqlText(strUser_Name) & ",")
                    .Append("'" & strUser_Id & "',")
                    .Append(ToSqlText(strUser_Name) & ",")
                    .Append("'" & strMasterVer & "',")
                    .Append("'" & strSeikyuVer & "',")
                    ' Kyufu total minus the stored official-price amount. For example, 20,000 −
                    ' 19,000 = 1,000. The next line does the same for the cap-management total
                    ' against the stored subsidy amount.
                    .Append("" & (CInt(txtKyufuGaku2.Text) - intRetKoukoujyo) & ",")                    '合計(給付額 - 公定価格)
                    .Append("" & (CInt(txtJoseiSouGaku2.Text) - intRetJyoseigaku) & ",")              '合計(上限管理費 - 助成額)
                    .Append("" & intRetKoukoujyo & ",")                                               '公定価格
                    .Append("" & intRetJyoseigaku & ",")                                              '助成額
                    .Append(CInt(Me.txtKyufuGaku2.Text))
                    .Append(")")
                End With
                ' The detail rows are replaced only after the header insert succeeded. They are
                ' deleted for the same facility, month and han and then re-inserted from both
                ' grids.
                If Data_Koushin(sb.ToString) = True Then
                    '上限管理費/その他利用料一覧内のデータを請求明細（施設）に登録
                    sb = New StringBuilder
                    With sb
                        .Append("DELETE ")
                        .Append("FROM T_SEIKYUM_SS_CODE ")
                        .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        .Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        .Append("HAN_NO = " & lblHan.Text)
                    End With

                    If Data_Koushin(sb.ToString) = True Then
                        blnMeisaiInsErr = False
                        ' A subsidy row is written when either its amount (column 4) or column 7
                        ' is non-zero. A row with both at 0 is not stored.
                        If dgvJosei.RowCount > 0 Then
                            For i As Integer = 0 To dgvJosei.RowCount - 1
                                If CInt(dgvJosei.Item(ConstItemkingaku, i).Value) <> 0 _
                                        OrElse CInt(dgvJosei.Item(ConstItemFlgeixst, i).Value) <> 0 Then
                                    Josei_Shisetsu_Insert(i, Ndrtoday)
                                End If
                            Next
                        End If
                        ' The loop stops one short of RowCount, so the grid's last row is never
                        ' inserted. Rows whose column 0 code is empty are skipped.
                        If dgvSonota.RowCount > 1 Then
                            For i As Integer = 0 To dgvSonota.RowCount - 2
                                If dgvSonota.Item(ConstItembasyo, i).Value <> "" Then
                                    Sonota_Shisetsu_Insert(i, Ndrtoday)
                                End If
                            Next
                        End If
                        ' Any failed detail insert ends here, before the log entry, the completion
                        ' message and Data_Koushin_End.
                        If blnMeisaiInsErr Then
                            Exit Sub
                        End If
                        OutDebugLog(strUser_Id & " 【請求明細（施設）登録】　", "")
                        '登録が完了しました

                        If pAutoMode <> 1 Then
                            MessageBox.Show("登録が完了しました。" & vbCrLf & vbCrLf & _
                                            "【登録データ】" & vbCrLf & _
                                            "対象年月：" & txtTaishouYM1.Text & vbCrLf & _
                                            "版　　　：" & lblHan.Text & "版", "情報", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' For han 0 the newer-version check is skipped. Otherwise any rows with a
                        ' higher, non-zero han for the same facility and month are counted.
                        If CDbl(lblHan.Text) <> 0 Then
                            sb = New StringBuilder
                            With sb
                                .Append("SELECT COUNT(*) ")
                                .Append("FROM T_SEIKYUM_S_M ")
                                .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                                .Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                                .Append("HAN_NO > " & lblHan.Text & " AND ")
                                .Append("HAN_NO <> 0")
                            End With
                            ' If newer versions exist, they are all marked DISABLED_FLG = '1' with
                            ' this update's time, user and versions. For example, saving han 2
                            ' while han 3 and 4 exist disables 3 and 4, and the user is told to
                            ' re-save them.
                            If DataCount(sb.ToString) > 0 Then
                                sb = New StringBuilder
                                With sb
                                    .Append("UPDATE ")
                                    .Append("T_SEIKYUM_S_M SET ")
                                    .Append("DISABLED_FLG = '1',")
                                    .Append("UPDATE_TIME = '" & Ndrtoday.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                                    .Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                                    .Append("UPDATE_USER_NAME = " & ToSqlText(strUser_Name) & ",")
                                    .Append("VERSION = '" & strMasterVer & "',")
                                    .Append("S_VERSION = '" & strSeikyuVer & "' ")
                                    .Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                                    .Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                                    .Append("HAN_NO > " & lblHan.Text)
                                End With
                                If Data_Koushin(sb.ToString) = True Then
                                    MessageBox.Show("現在更新されたデータは過去版です。" & vbCrLf & _
                                                    "現在の版より新しい版全てのデータの再更新を行ってください。", "情報", _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    ' A failed disable leaves the handler without the closing
                                    ' steps below.
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' The success path ends by handing the same month, han, date and request
                        ' type back to a new main form. In automatic mode that form is filled but
                        ' not shown, and this form is closed either way.
                        Data_Koushin_End()
                        intFormCnt -= 1
                        intLocationX = Me.Location.X
                        intLocationY = Me.Location.Y
                        frm.txtTaishouYM.Text = txtTaishouYM1.Text
                        frm.txtHan.Text = lblHan.Tag
                        frm.txtSeikyuYMD.Text = lblSeikyuYMD.Text
                        frm.txtSeikyuSbt.Text = lblSeikyuSbt.Text
                        frm.txtSeikyuSbt.Tag = lblSeikyuSbt.Tag

                        If pAutoMode <> 1 Then
                            frm.Show()
                        End If

                        Me.Close()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 上限管理費一覧　単価、数量（請求額、上限管理費）　T_SEIKYUM_SS_CODEへの登録
    ''' </summary>
    ''' <param name="intCnt">行インデックス</param>
    ''' <param name="dtDate">タイムスタンプ用現在日時</param>
    ''' <remarks></remarks>
    Private Sub Josei_Shisetsu_Insert(ByVal intCnt As Integer, ByVal dtDate As DateTime)
        ' Builds one positional INSERT into T_SEIKYUM_SS_CODE from subsidy grid row intCnt. It
        ' supplies the same number of values, in the same slots, as Sonota_Shisetsu_Insert, so a
        ' column added to the table must be added to both.
        Dim sb As New StringBuilder
        With sb
            .Append("INSERT INTO  ")
            .Append("T_SEIKYUM_SS_CODE VALUES(")
            .Append("NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq'),")
            .Append("'" & ndrShisetsuData("SHISETSU_NO").ToString & "',")   '利用者番号
            ' The detail category is always KYUHU_SONOTA for subsidy rows, while the other-charges
            ' insert takes it from grid column 7.
            .Append("1,")                                                   '事業所番号
            If lblSeikyuYMD.Text = "" Then                                  '請求年月日 
                .Append("NULL,")
            Else
                .Append("'" & CType(lblSeikyuYMD.Text, Date) & "',")
            End If
            .Append(strShikyuTaishouYM & ",")                               '支給対象年月
            .Append(lblHan.Text & ",")                                      '版番号
            .Append("0,")                                                   '明細連番
            .Append("'" & KYUHU_SONOTA & "',")                              '明細区分
            .Append("0,")                                                   '利用日
            .Append(ToSqlText(dgvJosei.Item(0, intCnt).Value) & ",")        '項目名
            ' Amounts pass through KinGakuChk before CInt, and the quantity through SuuryouChk
            ' before CDec. The quantity keeps its fraction in the stored value.
            .Append("" & CInt(KinGakuChk(dgvJosei.Item(2, intCnt).Value)) & ",")       '単価
            .Append("" & CDec(SuuryouChk(dgvJosei.Item(3, intCnt).Value)) & ",")       '数量
            .Append("" & CInt(KinGakuChk(dgvJosei.Item(4, intCnt).Value)) & ",")      '金額--調定額
            ' Column 7 and column 8 fill the same two slots that the other-charges insert fills
            ' from its columns 4 and 5.
            .Append("" & CInt(KinGakuChk(dgvJosei.Item(7, intCnt).Value)) & ",")    '有効区分
            .Append("" & CInt(KinGakuChk(dgvJosei.Item(8, intCnt).Value)) & ",")                     '金額--請求額
            .Append("NULL,")                                                '摘要--備考
            .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            .Append("'" & strUser_Id & "',")
            .Append(ToSqlText(strUser_Name) & ",")
            .Append("'" & strUser_Id & "',")
            .Append(ToSqlText(strUser_Name) & ",")
            .Append("'" & strMasterVer & "',")
            .Append("'" & strSeikyuVer & "',")
            .Append("NULL,")
            ' This slot holds the grid cell at index SHOGUKAIZENKASAN_NO. The other-charges insert
            ' puts its column 6 value in the matching position.
            .Append(ToSqlText(dgvJosei.Item(SHOGUKAIZENKASAN_NO, intCnt).Value) & ",")
            .Append("NULL,")                                                '加減区分	
            .Append("NULL,")                                                '対象年月	
            .Append("NULL,")                                                '負担者番号	
            .Append("NULL,")                                                '負担者名	
            .Append("NULL,")                                                '事業所負担金額	
            .Append("NULL,")                                                '自己負担額	
            .Append("NULL,")
            .Append("NULL")                                                '減免額
            .Append(")")

        End With

        ' A failure is only recorded in blnMeisaiInsErr here. The caller keeps looping and decides
        ' afterwards.
        If Data_Koushin(sb.ToString) = False Then
            blnMeisaiInsErr = True
        End If
    End Sub

    ''' <summary>
    ''' その他利用料一覧　単価、数量（請求額、上限管理費）　T_SEIKYUM_SS_CODEへの登録
    ''' </summary>
    ''' <param name="intCnt">行インデックス</param>
    ''' <param name="dtDate">タイムスタンプ用現在日時</param>
    ''' <remarks></remarks>
    Private Sub Sonota_Shisetsu_Insert(ByVal intCnt As Integer, ByVal dtDate As DateTime)

        ' Builds one positional INSERT into T_SEIKYUM_SS_CODE from other-charges grid row intCnt,
        ' with the same value count and order as Josei_Shisetsu_Insert.
        Dim sb As New StringBuilder
        With sb
            .Append("INSERT INTO  ")
            .Append("T_SEIKYUM_SS_CODE VALUES(")
            .Append("NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq'),")
            .Append("'" & ndrShisetsuData("SHISETSU_NO").ToString & "',")   '利用者番号
            .Append("1,")                                                   '事業所番号
            If lblSeikyuYMD.Text = "" Then                                  '請求年月日
                .Append("NULL,")
            Else
                .Append("'" & CType(lblSeikyuYMD.Text, Date) & "',")
            End If
            .Append(strShikyuTaishouYM & ",")                               '支給対象年月
            .Append(lblHan.Text & ",")                                      '版番号
            .Append("0,")                                                   '明細連番
            ' The detail category comes from grid column 7. The combo selection handler sets it to
            ' KYUHU_KUNIKASAN for codes 897 and 898 and to KYUHU_SONOTA otherwise.
            .Append(ToSqlText(dgvSonota.Item(7, intCnt).Value) & ",")       '明細区分
            .Append("0,")                                                   '利用日
            .Append(ToSqlText(dgvSonota.Item(0, intCnt).Value) & ",")       '項目名
            .Append("NULL,")                                                '単価--請求額ではない　修正済
            .Append("NULL,")                                                '数量--上限管理費ではない　修正済
            ' Columns 3, 4 and 5 hold the entered amount, the already-paid amount and their
            ' difference, written where the subsidy insert writes its columns 4, 7 and 8.
            .Append("" & CInt(KinGakuChk(dgvSonota.Item(3, intCnt).Value)) & ",")                   '金額--調定額
            .Append("" & CInt(KinGakuChk(dgvSonota.Item(4, intCnt).Value)) & ",")                   '----有効区分
            .Append("" & CInt(KinGakuChk(dgvSonota.Item(5, intCnt).Value)) & ",")                   '----請求額
            .Append("NULL,")
            .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")    '登録タイムスタンプ
            .Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")    '更新タイムスタンプ
            .Append("'" & strUser_Id & "',")
            .Append(ToSqlText(strUser_Name) & ",")
            .Append("'" & strUser_Id & "',")
            .Append(ToSqlText(strUser_Name) & ",")
            .Append("'" & strMasterVer & "',")                              'マスタ版数
            .Append("'" & strSeikyuVer & "',")                              '請求版数
            .Append(ToSqlText(dgvSonota.Item(6, intCnt).Value) & ",")       '加減区分
            ' The target-month slot is always the text '0' for these rows.
            .Append("'0',")                                                 '対象年月
            .Append("NULL,")                                                '負担者番号
            .Append("NULL,")                                                '負担者名
            .Append("NULL,")                                                '事業所負担金額
            .Append("NULL,")                                                '自己負担額
            .Append("NULL,")
            .Append("NULL,")
            .Append("NULL,")
            .Append("NULL")                                                 '減免額
            .Append(")")

        End With

        ' As with the subsidy rows, a failure only sets blnMeisaiInsErr for the caller to check.
        If Data_Koushin(sb.ToString) = False Then
            blnMeisaiInsErr = True
        End If
    End Sub

    ''' <summary>
    ''' セルの値をSQLの文字列リテラルに変換する
    ''' </summary>
    ''' <param name="value">セルの値</param>
    ''' <returns>文字列リテラル</returns>
    ''' <remarks></remarks>
    Private Function ToSqlText(ByVal value As Object) As String
        ' Produces a PostgreSQL escape-string literal. Backslashes are doubled, then single quotes
        ' are doubled. For example, a'b\c becomes E'a''b\\c'. A Nothing value becomes the empty
        ' literal E''.
        Return "E'" & Convert.ToString(value).Replace("\", "\\").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' ENTERキー入力時、全選択状態にする
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">マウスイベント</param>
    ''' <remarks></remarks>
    Private Sub TextBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSonotaSouGaku1.MouseDown

        ' Selects the whole text of the box when it is clicked, so the next typing replaces the
        ' amount. The call is late-bound on the sender.
        sender.SelectAll()

    End Sub

End Class
