Imports Npgsql
Imports System.Text

''' <summary>
''' 職員情報検索画面。メニューで選んだ施設（ndrShisetsuData）の職員を、適用期間（YOBI_06～YOBI_07）ごとに一覧表示する。
''' </summary>
Public Class Frm_Shokuin_Master

    Private Const cSHOKUSHU As String = "028429"                '職種(コード種別ID)
    ''' <summary>
    ''' Reference date as yyyyMMdd text, passed to the queries in JokinHenkoBunkatsu. The split date
    ''' given to ShokuinBunkatsu there is a separate literal, so the two must be changed together.
    ''' </summary>
    Private Const cJOKIN_HENKO_KIJUNBI As String = "20230401"   '常勤の定義変更の基準日

#Region "ロード"
    ''' <summary>
    ''' The automatic split runs before the first search, so the grid shown on opening already
    ''' contains any rows the split created.
    ''' </summary>
    Private Sub Frm_Shokuin_Master_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        brnBaseExit.Visible = True
        btnBaseVersion.Visible = True

        '画面位置
        Me.Location = New Point(intLocationX, intLocationY)

        '初期値設定
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME").ToString
        txtShokuinNo.Text = ""
        txtShokuinNm.Text = ""
        chkTekiyou.Checked = True          '適用履歴を表示する

        '常勤の定義変更（2023/04/01）の対象職員は、履歴を基準日で分割する
        Call JokinHenkoBunkatsu()

        Me.btnKensaku.PerformClick()    '検索

    End Sub

    ''' <summary>
    ''' 基準日をまたぐ履歴のうち、就業規則の時間以上勤務し、かつ１日６時間未満または月２０日（週５日）未満の職員で、
    ''' 職種が常勤の定義変更の対象となる履歴を、基準日で分割する
    ''' </summary>
    Private Sub JokinHenkoBunkatsu()
        ' Filled by GetDistinctShisetsuNoShokuinNo. The loop reads it only after that call returns
        ' a count above 0, and drShokuin is set for each staff member by the period lookup.
        Dim aryShokuin As DataRow() = Nothing
        Dim drShokuin As DataRow = Nothing

        ' With no monthly work-rule value for the facility, no row is split at all.
        If ndrShisetsuData("SHUGYOKISOKU_TSUKI").ToString = "" Then
            Exit Sub
        End If

        If マスタ職員情報.GetDistinctShisetsuNoShokuinNo(aryShokuin, ndrShisetsuData("SHISETSU_NO").ToString, cJOKIN_HENKO_KIJUNBI) <= 0 Then
            Exit Sub
        End If

        For Each drNo As DataRow In aryShokuin
            ' AndAlso keeps IsJokinHenkoTaisho from running unless the lookup returned True and
            ' filled drShokuin. The job code is trimmed first, and only a result of 1 leads to a
            ' split.
            If マスタ職員情報.Get20230401BetweenYobi06Yobi07(drNo(0).ToString, drNo(1).ToString, cJOKIN_HENKO_KIJUNBI, ndrShisetsuData("SHUGYOKISOKU_TSUKI").ToString, drShokuin) _
                AndAlso マスタ職員情報.IsJokinHenkoTaisho(drShokuin("SYOKUSYU_CD").ToString.Trim) = 1 Then
                ' Uses the same routine as the split button, so the original period ends on
                ' 2023/03/31 and a copy starts on 2023/04/01.
                Call ShokuinBunkatsu(drShokuin, CDate("2023/04/01"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' 職員の履歴を分割する（元の履歴は分割日の前日まで、分割日からは元の履歴のコピー）
    ''' </summary>
    Private Function ShokuinBunkatsu(ByVal drShokuin As DataRow, ByVal dtBunkatsu As Date) As Boolean
        ' Both database calls run inside the update session opened here. Data_Koushin_End is
        ' reached only when both return True; otherwise False is returned without it.
        If Data_Koushin_Start() = False Then
            Return False
        End If
        ' The first call ends the original row on the day before the split date, so 2023/04/01
        ' gives "2023-03-31". The copy's end date is read from drShokuin in memory, so it keeps
        ' the original end, or NULL for no end, even though the stored row was just shortened.
        If マスタ職員情報.ShokuinjohoAutoUpdate(drShokuin("SHISETSU_NO"), drShokuin("SHOKUIN_MASTER_PK"), Format(DateAdd(DateInterval.Day, -1, dtBunkatsu), "yyyy-MM-dd")) _
            AndAlso マスタ職員情報.Shokuinjoho_exec_proc(drShokuin("SHOKUIN_MASTER_PK"), dtBunkatsu, strdbNull(drShokuin("YOBI_07"))) Then
            Return Data_Koushin_End()
        End If
        Return False
    End Function
#End Region

#Region "検索ボタン"
    ''' <summary>
    ''' 検索ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnKensaku_Click(sender As Object, e As EventArgs) Handles btnKensaku.Click

        dgvShokuin_Master.Rows.Clear()

        Dim strSQL As String = ""
        strSQL += vbCrLf & " SELECT BASE.*, FN.""コード名称"" AS SHOKUSHU_NM "
        strSQL += vbCrLf & " FROM M_SHOKUINJOHO BASE "
        ' The LEFT JOIN keeps staff whose job code has no matching FNコード entry; their SHOKUSHU_NM
        ' is blank.
        strSQL += vbCrLf & " LEFT JOIN ( "
        strSQL += vbCrLf & "    SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = @P3 "
        ' A code entry is used only while today (@P4, yyyyMMdd) lies between its start and end,
        ' and a missing start or end counts as open.
        strSQL += vbCrLf & "    AND @P4 BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') "
        strSQL += vbCrLf & " ) FN ON BASE.SYOKUSYU_CD = TRIM(FN.""システムコード"") "
        '適用履歴を表示しない場合は、職員ごとに最新の履歴のみ
        If chkTekiyou.Checked = False Then
            ' With the checkbox off, only each staff member's row with the greatest YOBI_06 in
            ' this facility is kept. With rows starting 2020/04/01 and 2022/10/01, only the 2022
            ' row is listed.
            strSQL += vbCrLf & " INNER JOIN (SELECT SHOKUIN_NO, MAX(YOBI_06) AS YOBI_06 FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 GROUP BY SHOKUIN_NO) SUB "
            strSQL += vbCrLf & " ON BASE.SHOKUIN_NO = SUB.SHOKUIN_NO AND BASE.YOBI_06 = SUB.YOBI_06 "
        End If
        strSQL += vbCrLf & " WHERE BASE.SHISETSU_NO = @P0 "
        If txtShokuinNo.Text <> "" Then
            ' Partial match on a bound parameter, though % and _ typed into the box still act as
            ' LIKE wildcards.
            strSQL += vbCrLf & " AND BASE.SHOKUIN_NO LIKE '%' || @P1 || '%' "
        End If
        If txtShokuinNm.Text <> "" Then
            strSQL += vbCrLf & " AND BASE.SHOKUIN_NAME LIKE '%' || @P2 || '%' "
        End If
        '職員番号、適用期間（開始）の順（Get_ShokuinRownumと同じ順）
        strSQL += vbCrLf & " ORDER BY BASE.SHOKUIN_NO, BASE.YOBI_06 "

        Try
            Cursor = Cursors.WaitCursor

            ' The five arguments line up with @P0 to @P4. @P1 and @P2 are always passed, even when
            ' their conditions were not added.
            Dim dt As DataTable = SelectTable(strSQL, ndrShisetsuData("SHISETSU_NO").ToString, txtShokuinNo.Text, txtShokuinNm.Text, cSHOKUSHU, Format(Date.Now, "yyyyMMdd"))
            For Each dr As DataRow In dt.Rows
                ' Cell 0 holds the PK and cell 1 the staff number, and the other row handlers read
                ' exactly these cells, so this column order must stay. A NULL YOBI_07 is shown
                ' blank, meaning no end date.
                dgvShokuin_Master.Rows.Add(dr("SHOKUIN_MASTER_PK"), dr("SHOKUIN_NO").ToString, dr("SHOKUIN_NAME").ToString,
                                           Format(dr("YOBI_06"), "yyyy/MM/dd"), If(IsDBNull(dr("YOBI_07")), "", Format(dr("YOBI_07"), "yyyy/MM/dd")),
                                           dr("SHOKUSHU_NM").ToString, dr("YOBI_16").ToString, dr("YOBI_22").ToString)
            Next

            If dgvShokuin_Master.RowCount = 0 Then
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                dgvShokuin_Master.CurrentCell = dgvShokuin_Master(1, 0)  '先頭行を選択
            End If

            ' The row buttons read CurrentRow without checking it, so they are enabled only when
            ' rows exist.
            btnSakujo.Enabled = (dgvShokuin_Master.RowCount > 0)
            btnSyusei.Enabled = (dgvShokuin_Master.RowCount > 0)
            btnRireki.Enabled = (dgvShokuin_Master.RowCount > 0)
            btnSansho.Enabled = (dgvShokuin_Master.RowCount > 0)
            btnKakoRireki.Enabled = (dgvShokuin_Master.RowCount > 0)

            dgvShokuin_Master.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        Catch ex As Exception
            ' On error the grid stays cleared and the buttons keep their previous states.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "新規登録・修正・参照・履歴追加ボタン"
    ''' <summary>
    ''' 職員情報登録画面を開く（戻るボタン以外で閉じた場合は再検索）
    ''' </summary>
    ''' <param name="strFormNm">画面名（モード）</param>
    ''' <param name="strPK">職員情報マスタPK（新規は空）</param>
    Private Sub ShowShokuinMain(ByVal strFormNm As String, ByVal strPK As String, Optional ByVal dtTekiyouStart As Date = Nothing)
        ' The PK and start date are written into the child form's controls before ShowDialog
        ' because its Load handler reads them.
        Dim masterMainForm As New Frm_Shokuin_Master_Main

        masterMainForm.lblShokuinMasterPk.Text = strPK
        ' A Date left at Nothing equals Date.MinValue, which is replaced by today.
        masterMainForm.dtpTEKIYOU_START_arg.Value = If(dtTekiyouStart = Nothing, Today, dtTekiyouStart)

        ' The mode name is pushed here. The child reads aryFormNm(intFormCnt) as its mode and
        ' decrements intFormCnt when it closes through its register or back button.
        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        aryFormNm(intFormCnt) = strFormNm

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        masterMainForm.ShowDialog()

        ' Only the child's back button sets intBackBtnFlg to 1; any other close re-runs the search
        ' so the changes show.
        If intBackBtnFlg = 0 Then   '戻るボタン押下されてない場合
            Me.btnKensaku.PerformClick()
        End If

        ' Both flags are reset so the next dialog starts editable and re-searches by default.
        intBackBtnFlg = 0
        shtMasterFlg = 0
    End Sub

    Private Sub btnShinki_Click(sender As Object, e As EventArgs) Handles btnShinki.Click
        ' shtMasterFlg 0 opens the child editable; 1 opens it read-only.
        shtMasterFlg = 0
        Call ShowShokuinMain(SHOKUIN_MASTER_TOUROKU_NM, "")
    End Sub

    Private Sub btnSyusei_Click(sender As Object, e As EventArgs) Handles btnSyusei.Click
        shtMasterFlg = 0
        Call ShowShokuinMain(SHOKUIN_MASTER_SYUSEI_NM, dgvShokuin_Master.CurrentRow.Cells(0).Value.ToString)
    End Sub

    Private Sub dgvShokuin_Master_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvShokuin_Master.CellDoubleClick
        ' ヘッダのダブルクリックは対象外
        If 0 > e.RowIndex Then
            Exit Sub
        End If
        ' A double-click follows the edit path, and PerformClick does nothing while that button is
        ' disabled.
        btnSyusei.PerformClick()
    End Sub

    Private Sub btnSansho_Click(sender As Object, e As EventArgs) Handles btnSansho.Click
        shtMasterFlg = 1
        Call ShowShokuinMain(SHOKUIN_MASTER_SANSHO_NM, dgvShokuin_Master.CurrentRow.Cells(0).Value.ToString)
    End Sub

    ''' <summary>
    ''' 履歴追加ボタン押下時のイベント処理（最新の履歴の終了日の翌日、無期限の場合は本日から）
    ''' </summary>
    Private Sub btnRireki_Click(sender As Object, e As EventArgs) Handles btnRireki.Click
        ' Reads the end date of this staff member's latest period, whichever row is selected.
        Dim dtSaishin As DataTable = SelectTable("SELECT YOBI_07 FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 AND SHOKUIN_NO = @P1 ORDER BY YOBI_06 DESC LIMIT 1",
                                                 ndrShisetsuData("SHISETSU_NO").ToString, dgvShokuin_Master.CurrentRow.Cells(1).Value.ToString)
        Dim dtStart As Date = Today

        If IsDBNull(dtSaishin.Rows(0)("YOBI_07")) Then
            MessageBox.Show("適用期間が無期限に設定されている履歴があります。" & vbCrLf & "該当期間に登録を行った場合、無期限の設定は自動で更新されます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' A closed latest period gives the next day as the start, so an end of 2024/03/31
            ' gives 2024/04/01. An open one keeps today, and the child closes that open period on
            ' save.
            dtStart = DateAdd(DateInterval.Day, 1, CDate(dtSaishin.Rows(0)("YOBI_07")))
        End If

        shtMasterFlg = 0
        ' The selected row's PK is passed, so its values become the new history's values, and the
        ' child's Load replaces the dates.
        Call ShowShokuinMain(SHOKUIN_MASTER_RIREKI_NM, dgvShokuin_Master.CurrentRow.Cells(0).Value.ToString, dtStart)
    End Sub
#End Region

#Region "履歴分割ボタン"
    ''' <summary>
    ''' 履歴分割ボタン押下時のイベント処理（指定日を含む履歴を、指定日の前日までと指定日からに分ける）
    ''' </summary>
    Private Sub btnKakoRireki_Click(sender As Object, e As EventArgs) Handles btnKakoRireki.Click

        Dim frmKakoRirekiBunkatsu As New Frm_Dialog_Kakorirekitsuika
        Dim strShokuinNo As String = dgvShokuin_Master.CurrentRow.Cells(1).Value.ToString

        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        aryFormNm(intFormCnt) = "履歴を分割する年月日を入力してください。"
        strDialogTitle = SHOKUIN_MASTER_KAKO_RIREKI_NM

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        shtMasterFlg = 0

        If frmKakoRirekiBunkatsu.ShowDialog(Me) <> DialogResult.OK Then
            Exit Sub
        End If

        ' .Date drops the time part so the comparisons below are by whole day.
        Dim dtBunkatsu As Date = frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value.Date
        ' Finds the period containing the chosen date, with an open end counting as 9999/12/31.
        ' Only the first returned row is used.
        Dim dtTaisho As DataTable = SelectTable("SELECT * FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 AND SHOKUIN_NO = @P1 AND @P2 BETWEEN YOBI_06 AND COALESCE(YOBI_07, TO_DATE('99991231','YYYYMMDD'))",
                                                ndrShisetsuData("SHISETSU_NO").ToString, strShokuinNo, dtBunkatsu)

        If dtTaisho.Rows.Count = 0 Then
            MessageBox.Show("分割対象の履歴がありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf CDate(dtTaisho.Rows(0)("YOBI_06")) = dtBunkatsu Then
            MessageBox.Show("指定した年月日と同一の適用期間（開始）の履歴が既に存在します。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf ShokuinBunkatsu(dtTaisho.Rows(0), dtBunkatsu) Then

            '条件指定なしで再検索し、新規作成した履歴を選択状態にする
            chkTekiyou.Checked = True
            txtShokuinNo.Text = ""
            txtShokuinNm.Text = ""
            Me.btnKensaku.PerformClick()

            ' Get_ShokuinRownum counts from 1 in the search's order, so 1 is subtracted to get the
            ' grid index.
            Dim rowindex As Integer = マスタ職員情報.Get_ShokuinRownum(strShokuinNo, Format(dtBunkatsu, "yyyy-MM-dd"), ndrShisetsuData("SHISETSU_NO").ToString) - 1
            dgvShokuin_Master.FirstDisplayedScrollingRowIndex = rowindex
            dgvShokuin_Master.CurrentCell = dgvShokuin_Master(1, rowindex)

            ' dtTaisho still holds the start date read before the split, which is the start of the
            ' copied row.
            MessageBox.Show("適用期間（開始）：" & Format(dtTaisho.Rows(0)("YOBI_06"), "yyyy年M月d日") & "の履歴をコピーし、" & vbCrLf &
                            "適用期間（開始）：" & Format(dtBunkatsu, "yyyy年M月d日") & "の履歴を追加しました。" & vbCrLf &
                            "「修正」ボタンを押して内容を修正して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
#End Region

#Region "削除ボタン"
    ''' <summary>
    ''' 削除ボタン押下時のイベント処理（職員の最新の履歴のみ削除でき、前の履歴を無期限に戻す）
    ''' </summary>
    Private Sub btnSakujo_Click(sender As Object, e As EventArgs) Handles btnSakujo.Click

        If Data_Del() = False Then
            Exit Sub
        End If

        Dim strShisetsuNo As String = ndrShisetsuData("SHISETSU_NO").ToString
        Dim strShokuinNo As String = dgvShokuin_Master.CurrentRow.Cells(1).Value.ToString
        Dim dtSaishin As DataTable = SelectTable("SELECT SHOKUIN_MASTER_PK FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 AND SHOKUIN_NO = @P1 ORDER BY YOBI_06 DESC LIMIT 1", strShisetsuNo, strShokuinNo)

        ' Only the latest period may be deleted, so the remaining periods keep running without a
        ' gap.
        If dtSaishin.Rows(0)(0).ToString <> dgvShokuin_Master.CurrentRow.Cells(0).Value.ToString Then
            MsgBox("選択したレコードより後の適用期間が存在するため削除できません。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If

        If Data_Koushin_Start() = False Then
            Exit Sub
        End If

        ' Delete runs first, so MAX(YOBI_06) in the update then finds the previous period and
        ' clears its end. With rows from 2020/04/01 and 2022/10/01, deleting the 2022 row leaves
        ' the 2020 row with no end. If the deleted row was the only one, the update matches
        ' nothing.
        Dim cmdDelete As New NpgsqlCommand("DELETE FROM M_SHOKUINJOHO WHERE SHOKUIN_MASTER_PK = @PK", ncnConn_Koushin)
        cmdDelete.Parameters.AddWithValue("@PK", CLng(dgvShokuin_Master.CurrentRow.Cells(0).Value))
        '元々前の履歴であった情報の適用期間（終了）をクリア
        Dim cmdUpdate As New NpgsqlCommand("UPDATE M_SHOKUINJOHO SET YOBI_07 = NULL WHERE SHISETSU_NO = @NO AND SHOKUIN_NO = @SNO AND YOBI_06 = (SELECT MAX(YOBI_06) FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @NO AND SHOKUIN_NO = @SNO)", ncnConn_Koushin)
        cmdUpdate.Parameters.AddWithValue("@NO", strShisetsuNo)
        cmdUpdate.Parameters.AddWithValue("@SNO", strShokuinNo)

        If Data_Koushin(cmdDelete) AndAlso Data_Koushin(cmdUpdate) AndAlso Data_Koushin_End() Then
            LogClass.OutDebugLog(strUser_Id & " 【職員情報削除】　" & strShokuinNo, "")
            ' The grid is not re-searched, so the previous row's end date on screen is stale until
            ' the next search.
            dgvShokuin_Master.Rows.RemoveAt(dgvShokuin_Master.CurrentCell.RowIndex)
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
#End Region

End Class
