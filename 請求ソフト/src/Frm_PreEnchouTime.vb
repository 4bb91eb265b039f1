Imports Npgsql

''' <summary>
''' 延長利用時間登録(請求用)：選択した児童の月ごとの延長利用時間（T_PRE_ENCHOUTIME）を年度単位で登録する
''' </summary>
Public Class Frm_PreEnchouTime

    '列定義
    Private Const TAISYO_DATE As Integer = 0
    ''' <summary>
    ''' Index of the morning extension column. The three columns after it are always addressed as
    ''' offsets +1 to +3. Column 1, reached as TAISYO_DATE + 1, holds only the month label shown in
    ''' messages.
    ''' </summary>
    Private Const ENCHOURIYOU_TIME_ASA As Integer = 2

    ''' <summary>
    ''' Setting dtpNendo below is what fills the grid, through dtpNendo_ValueChanged. Subtracting
    ''' three months first makes January to March fall in the previous fiscal year. For example,
    ''' 2024-02-10 gives 2023/04/01, and 2024-04-01 gives 2024/04/01.
    ''' </summary>
    Private Sub Frm_PreEnchouTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblBaseUserNm.Visible = False
        btnBaseLogOut.Visible = False
        btnBaseVersion.Visible = False
        brnBaseExit.Visible = False
        btnBaseMenu.Visible = False

        '今年度を初期表示（年度の変更で一覧を表示する）
        dtpNendo.Value = New Date(Today.AddMonths(-3).Year, 4, 1)

    End Sub

    Private Sub dtpNendo_ValueChanged(sender As Object, e As EventArgs) Handles dtpNendo.ValueChanged

        '年度の４月～３月の一覧を作成
        dgvEnchouTime.Rows.Clear()
        ' Only the picker's year is used, so any day picked in that year gives the same twelve
        ' rows. For 2024 the keys run from 202404 to 202503.
        Dim dtmKaishi As New Date(dtpNendo.Value.Year, 4, 1)
        For i As Integer = 0 To 11
            dgvEnchouTime.Rows.Add(dtmKaishi.AddMonths(i).ToString("yyyyMM"), dtmKaishi.AddMonths(i).ToString("yyyy年M月"))
        Next

        '登録済の延長利用時間を表示
        Using cn As New NpgsqlConnection(DBCONNECTION),
              cmd As New NpgsqlCommand("SELECT * FROM T_PRE_ENCHOUTIME WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO AND TAISYO_DATE BETWEEN @KAISHI AND @SYURYO", cn)
            cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
            cmd.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
            cmd.Parameters.AddWithValue("@KAISHI", dtmKaishi.ToString("yyyyMM"))
            ' The bounds are six-digit yyyyMM text, so BETWEEN by string order matches month
            ' order.
            cmd.Parameters.AddWithValue("@SYURYO", dtmKaishi.AddMonths(11).ToString("yyyyMM"))
            cn.Open()
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                While dr.Read()
                    For Each row As DataGridViewRow In dgvEnchouTime.Rows
                        ' Each record is matched against all twelve rows by its yyyyMM text.
                        ' Months with no record keep empty time cells.
                        If row.Cells(TAISYO_DATE).Value = dr("TAISYO_DATE").ToString Then
                            row.Cells(ENCHOURIYOU_TIME_ASA).Value = dr("ENCHOURIYOU_TIME_ASA").ToString
                            row.Cells(ENCHOURIYOU_TIME_ASA + 1).Value = dr("ENCHOURIYOU_TIME_YU").ToString
                            row.Cells(ENCHOURIYOU_TIME_ASA + 2).Value = dr("SHORT_ENCHOU_TIME_ASA").ToString
                            row.Cells(ENCHOURIYOU_TIME_ASA + 3).Value = dr("SHORT_ENCHOU_TIME_YU").ToString
                        End If
                    Next
                End While
            End Using
        End Using

    End Sub

    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        '入力チェック（時間は数値で入力）
        For Each row As DataGridViewRow In dgvEnchouTime.Rows
            For i As Integer = ENCHOURIYOU_TIME_ASA To ENCHOURIYOU_TIME_ASA + 3
                ' Prefixing "" turns an empty cell's Nothing into "", so empty cells pass and only
                ' non-numeric text stops the save.
                If "" & row.Cells(i).Value <> "" AndAlso Not IsNumeric(row.Cells(i).Value) Then
                    MessageBox.Show(row.Cells(TAISYO_DATE + 1).Value & "の" & dgvEnchouTime.Columns(i).HeaderText & "は数値で入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dgvEnchouTime.CurrentCell = row.Cells(i)
                    Exit Sub
                End If
            Next
        Next

        ' When Exec returns False, the method returns before any delete or insert is sent.
        If Exec() = False Then
            Exit Sub
        End If

        '年度分を削除してから、入力のある月を登録する
        Call Data_Koushin_Start()

        ' The whole fiscal year is deleted and then rebuilt. Clearing all four cells of a month
        ' therefore removes that month's stored record.
        Dim cmd As New NpgsqlCommand("DELETE FROM T_PRE_ENCHOUTIME WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO AND TAISYO_DATE BETWEEN @KAISHI AND @SYURYO", ncnConn_Koushin)
        cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
        cmd.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
        cmd.Parameters.AddWithValue("@KAISHI", dgvEnchouTime.Rows(0).Cells(TAISYO_DATE).Value)
        ' Rows 0 and 11 are the first and last months built by dtpNendo_ValueChanged. This relies
        ' on the grid holding exactly those twelve rows.
        cmd.Parameters.AddWithValue("@SYURYO", dgvEnchouTime.Rows(11).Cells(TAISYO_DATE).Value)
        If Data_Koushin(cmd) = False Then
            Exit Sub
        End If

        For Each row As DataGridViewRow In dgvEnchouTime.Rows
            ' A month is inserted when any one of its four cells has input. Its blank cells are
            ' stored as NULL through JikanParam.
            If ("" & row.Cells(ENCHOURIYOU_TIME_ASA).Value & row.Cells(ENCHOURIYOU_TIME_ASA + 1).Value & row.Cells(ENCHOURIYOU_TIME_ASA + 2).Value & row.Cells(ENCHOURIYOU_TIME_ASA + 3).Value) <> "" Then
                cmd = New NpgsqlCommand("INSERT INTO T_PRE_ENCHOUTIME (SHISETSU_NO, NINTEISHO_NO, TAISYO_DATE, ENCHOURIYOU_TIME_ASA, ENCHOURIYOU_TIME_YU, SHORT_ENCHOU_TIME_ASA, SHORT_ENCHOU_TIME_YU) " &
                                        "VALUES (@SHISETSU_NO, @NINTEISHO_NO, @TAISYO_DATE, @ASA, @YU, @SHORT_ASA, @SHORT_YU)", ncnConn_Koushin)
                cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
                cmd.Parameters.AddWithValue("@TAISYO_DATE", row.Cells(TAISYO_DATE).Value)
                cmd.Parameters.AddWithValue("@ASA", JikanParam(row.Cells(ENCHOURIYOU_TIME_ASA).Value))
                cmd.Parameters.AddWithValue("@YU", JikanParam(row.Cells(ENCHOURIYOU_TIME_ASA + 1).Value))
                cmd.Parameters.AddWithValue("@SHORT_ASA", JikanParam(row.Cells(ENCHOURIYOU_TIME_ASA + 2).Value))
                cmd.Parameters.AddWithValue("@SHORT_YU", JikanParam(row.Cells(ENCHOURIYOU_TIME_ASA + 3).Value))
                If Data_Koushin(cmd) = False Then
                    Exit Sub
                End If
            End If
        Next

        ' The form is closed and intFormCnt is decremented only when Data_Koushin_End reports
        ' success.
        If Data_Koushin_End() Then
            LogClass.OutDebugLog(strUser_Id & " 【延長利用時間登録】　", "")
            MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            intFormCnt -= 1
            Me.Close()
        End If

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        intFormCnt -= 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' 未入力はNULL、入力があれば数値
    ''' </summary>
    Private Function JikanParam(ByVal value As Object) As Object
        ' Prefixing "" maps both Nothing and empty text to DBNull. Other values go through CDec,
        ' so "1.5" is stored as 1.5. btnExec_Click's IsNumeric check runs before this is called.
        If "" & value = "" Then
            Return DBNull.Value
        End If
        Return CDec(value)
    End Function

End Class
