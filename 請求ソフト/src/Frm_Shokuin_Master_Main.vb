Imports Npgsql
Imports System.Text

''' <summary>
''' 職員情報登録／修正／参照／履歴追加画面。モードはaryFormNm(intFormCnt)、参照はshtMasterFlg = 1。
''' M_SHOKUINJOHO の１履歴（適用期間 YOBI_06～YOBI_07）を、職員番号と項目一覧で入力する。
''' </summary>
Public Class Frm_Shokuin_Master_Main

    ''' <summary>
    ''' The row being edited. It is loaded in Load and passed to UpdateCommand or InsertCommand on
    ''' save.
    ''' </summary>
    Private dtShokuin As DataTable     '職員情報マスタ（表示中の履歴）

    Private Sub Frm_Shokuin_Master_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblBaseUserNm.Visible = False
        btnBaseLogOut.Visible = False
        btnBaseVersion.Visible = False

        '画面位置
        Me.Location = New Point(intLocationX, intLocationY)

        ' A blank PK from new registration gives Val 0, so no row is loaded and the staff number
        ' stays empty.
        dtShokuin = SelectTable("SELECT * FROM M_SHOKUINJOHO WHERE SHOKUIN_MASTER_PK = @P0", CLng(Val(lblShokuinMasterPk.Text)))
        SetKoumoku(dgvKoumoku, dtShokuin, "M", "shisetsu_no", "shokuin_no")
        If dtShokuin.Rows.Count > 0 Then
            txtSHOKUIN_NO.Text = dtShokuin.Rows(0)("SHOKUIN_NO").ToString
        End If

        '履歴追加の場合、検索画面が求めた日から無期限の履歴とする
        If aryFormNm(intFormCnt) = SHOKUIN_MASTER_RIREKI_NM Then
            ' History add keeps the copied values except the period, which starts on the date
            ' chosen by the search screen and has no end.
            SetKoumokuValue(dgvKoumoku, "M", "YOBI_06", Format(dtpTEKIYOU_START_arg.Value, "yyyy/MM/dd"))
            SetKoumokuValue(dgvKoumoku, "M", "YOBI_07", "")
        End If

        ' The search screen sets shtMasterFlg to 1 only for reference mode, where nothing can be
        ' edited or saved.
        If shtMasterFlg = 0 Then
            Call EnabledControl(Me, True)
            btnExec.Visible = True
        Else
            Call EnabledControl(Me, False)
            btnExec.Visible = False
            dgvKoumoku.ReadOnly = True
        End If
        '職員番号は登録時のみ入力可
        txtSHOKUIN_NO.Enabled = (aryFormNm(intFormCnt) = SHOKUIN_MASTER_TOUROKU_NM)

    End Sub

    ''' <summary>
    ''' 登録ボタン押下時のイベント処理
    ''' </summary>
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' A False from either check stops the save before the update session is opened.
        If Check_Items() = False Then
            Exit Sub
        End If

        If Exec() = False Then
            Exit Sub
        End If

        ' These fixed values supply the facility and staff number on save, under the names given
        ' to SetKoumoku.
        Dim dicKotei As New Dictionary(Of String, Object)
        dicKotei("shisetsu_no") = ndrShisetsuData("SHISETSU_NO").ToString
        dicKotei("shokuin_no") = txtSHOKUIN_NO.Text

        If Data_Koushin_Start() = False Then
            Exit Sub
        End If

        Dim booResult As Boolean = True
        Try
            ' Edit mode updates the loaded row. Registration and history add insert a new row
            ' numbered from the sequence.
            If aryFormNm(intFormCnt) = SHOKUIN_MASTER_SYUSEI_NM Then
                booResult = Data_Koushin(UpdateCommand(dtShokuin, "M_SHOKUINJOHO", dgvKoumoku, "M", dicKotei))
            Else
                If aryFormNm(intFormCnt) = SHOKUIN_MASTER_RIREKI_NM Then
                    '無期限の前の履歴は、追加する履歴の前日までとする
                    Dim cmd As New NpgsqlCommand("UPDATE M_SHOKUINJOHO SET YOBI_07 = @END WHERE SHISETSU_NO = @NO AND SHOKUIN_NO = @SNO AND YOBI_07 IS NULL", ncnConn_Koushin)
                    ' The open period is closed on the day before the new start, so a start of
                    ' 2024/04/01 ends it on 2024/03/31. When no open period exists, nothing is
                    ' updated.
                    cmd.Parameters.AddWithValue("@END", DateAdd(DateInterval.Day, -1, CDate(GetKoumoku(dgvKoumoku, "M", "YOBI_06"))))
                    cmd.Parameters.AddWithValue("@NO", dicKotei("shisetsu_no"))
                    cmd.Parameters.AddWithValue("@SNO", txtSHOKUIN_NO.Text)
                    booResult = Data_Koushin(cmd)
                End If
                ' AndAlso skips the insert when closing the open period failed.
                booResult = booResult AndAlso Data_Koushin(InsertCommand(dtShokuin, "M_SHOKUINJOHO", "m_shokuinjoho_shokuin_master_pk_seq", dgvKoumoku, "M", dicKotei))
            End If
        Catch ex As Exception
            '入力値を列の型に変換できない場合
            Data_Koushin_Rollback()
            ' The input is rolled back and the dialog stays open so the user can correct it.
            MessageBox.Show("入力内容に誤りがあります。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Resetting intBackBtnFlg makes the search screen re-search, and intFormCnt is popped here
        ' as well as in the back button.
        If booResult AndAlso Data_Koushin_End() Then
            LogClass.OutDebugLog(strUser_Id & " 【" & aryFormNm(intFormCnt) & "】　" & txtSHOKUIN_NO.Text, "")
            MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            intBackBtnFlg = 0
            intFormCnt -= 1
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    Private Function Check_Items() As Boolean
        Dim strStart As String = GetKoumoku(dgvKoumoku, "M", "YOBI_06")
        Dim strEnd As String = GetKoumoku(dgvKoumoku, "M", "YOBI_07")

        If txtSHOKUIN_NO.Text.Trim = "" Then
            MsgBox("職員番号を入力してください。", vbExclamation + vbOKOnly, "エラー")
            Return False
        End If
        If GetKoumoku(dgvKoumoku, "M", "SHOKUIN_NAME") = "" Then
            MsgBox("職員氏名（SHOKUIN_NAME）を入力してください。", vbExclamation + vbOKOnly, "エラー")
            Return False
        End If
        ' The start must be a date. The end may be blank for no end; otherwise it must be a date
        ' not before the start, so a one-day period passes but 2024/04/01 to 2024/03/31 fails.
        If Not IsDate(strStart) OrElse (strEnd <> "" AndAlso (Not IsDate(strEnd) OrElse CDate(strEnd) < CDate(strStart))) Then
            MsgBox("適用期間（YOBI_06、YOBI_07）を日付で入力してください。", vbExclamation + vbOKOnly, "エラー")
            Return False
        End If

        Select Case aryFormNm(intFormCnt)
            Case SHOKUIN_MASTER_TOUROKU_NM
                ' Date.MinValue means this staff number has no row in the facility yet.
                If マスタ職員情報.GetFirstTekiyouStartOfShokuin(ndrShisetsuData("SHISETSU_NO").ToString, txtSHOKUIN_NO.Text) <> Date.MinValue Then
                    MsgBox("既に登録されている職員番号です。", vbExclamation + vbOKOnly, "エラー")
                    Return False
                End If
            Case SHOKUIN_MASTER_RIREKI_NM
                ' A new history must start after every existing start; with a latest start of
                ' 2024/04/01, that date or any earlier one is rejected.
                If SelectTable("SELECT 1 FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 AND SHOKUIN_NO = @P1 AND YOBI_06 >= @P2", ndrShisetsuData("SHISETSU_NO").ToString, txtSHOKUIN_NO.Text, CDate(strStart)).Rows.Count > 0 Then
                    MsgBox("最新の履歴より後の適用期間（開始）を入力してください。", vbExclamation + vbOKOnly, "エラー")
                    Return False
                End If
            Case Else
                ' In other modes such as edit, no other row of this staff member, excluding this
                ' PK, may share the start date.
                If SelectTable("SELECT 1 FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @P0 AND SHOKUIN_NO = @P1 AND YOBI_06 = @P2 AND SHOKUIN_MASTER_PK <> @P3", ndrShisetsuData("SHISETSU_NO").ToString, txtSHOKUIN_NO.Text, CDate(strStart), CLng(Val(lblShokuinMasterPk.Text))).Rows.Count > 0 Then
                    MsgBox("指定した年月日と同一の適用期間（開始）の履歴が既に存在します。", vbExclamation + vbOKOnly, "エラー")
                    Return False
                End If
        End Select

        Return True
    End Function

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Setting the flag to 1 makes ShowShokuinMain skip the re-search, and it resets the flag
        ' afterwards.
        intFormCnt -= 1
        shtMasterFlg = 0
        '戻るボタンを押下した場合にフラグを立てる
        intBackBtnFlg = 1
        Me.Close()
    End Sub

End Class
