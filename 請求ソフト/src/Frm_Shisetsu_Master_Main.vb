Imports Npgsql
Imports System.Text

''' <summary>
''' 施設・事業所情報登録／修正／参照／履歴追加画面。モードはaryFormNm(intFormCnt)、参照はshtMasterFlg = 1。
''' M_SHISETSUJOHO と M_SHISETSUJOHO_DJ の１期間分を、画面の部品と項目一覧で入力する。
''' </summary>
Public Class Frm_Shisetsu_Master_Main

    Private Const cSHISETSU_MASTER_TOUROKU As String = "施設・事業所情報登録"
    Private Const cSHISETSU_MASTER_SYUSEI As String = "施設・事業所情報修正"
    Private Const cSHISETSU_MASTER_RIREKI As String = "施設・事業所情報履歴追加"
    ''' <summary>月別入力の入力種別を持つコード種別（FNコード：コード名称＝種別名、コード略語1＝分類の見出し、
    ''' 分類コード1＝分類のコード種別、分類コード2＝入力値のコード種別）</summary>
    Private Const cM_NYURYOKU_SBT As String = "SK0020"

    Private dtShisetsu As DataTable     '施設・事業所情報マスタ（表示中の期間）
    Private dtShisetsuDj As DataTable   '施設・事業所情報DJマスタ（表示中の期間）

    ''' <summary>
    ''' The combo list is filled before ShowData loads the period, and the enable or disable pass
    ''' runs after it, so that pass also covers the freshly filled grid.
    ''' </summary>
    Private Sub Frm_Shisetsu_Master_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblBaseUserNm.Visible = False
        btnBaseLogOut.Visible = False
        btnBaseVersion.Visible = False

        '画面位置
        Me.Location = New Point(intLocationX, intLocationY)

        ' Fills the input-type combo with the codes of type SK0020; btnMonthlyInput_Click later
        ' looks the selected code up again in the same code table.
        Call CSet(cboINPUT_SBT, cM_NYURYOKU_SBT, "", False)    '月別入力の入力種別

        Call ShowData()

        ' A shtMasterFlg of 0 means an editable mode, and any other value means reference only. In
        ' reference mode the grid is made read-only, but the combo is re-enabled on the next
        ' branch so monthly input can still be opened.
        If shtMasterFlg = 0 Then
            Call EnabledControl(Me, True)
            btnExec.Visible = True
        Else
            Call EnabledControl(Me, False)
            btnExec.Visible = False
            dgvKoumoku.ReadOnly = True
        End If
        cboINPUT_SBT.Enabled = True
        '事業所番号は登録時のみ入力可
        txtSHISETSU_NO.Enabled = (aryFormNm(intFormCnt) = cSHISETSU_MASTER_TOUROKU)

    End Sub

    ''' <summary>
    ''' lblShisetsuMasterPkの期間を読込み、画面に表示する（新規の場合は既定値の一覧）
    ''' </summary>
    Friend Sub ShowData()
        ' Val turns an empty or non-numeric label into 0, and that 0 is what the queries below are
        ' run with.
        Dim lngPK As Long = Val(lblShisetsuMasterPk.Text)

        dtShisetsu = SelectTable("SELECT * FROM M_SHISETSUJOHO WHERE SISETSUKANRI_MASTER_PK = @P0", lngPK)
        '新規の一覧は、列の既定値（DEFAULT。請求が数値・時刻として読む列の「無し」の値）から始める
        For Each row As DataRow In SelectTable("SELECT column_name, BTRIM(SPLIT_PART(column_default, '::', 1), '''') FROM information_schema.columns WHERE table_name = 'm_shisetsujoho' AND column_default NOT LIKE 'nextval%'").Rows
            ' Each non-sequence column default becomes the DataTable default for new rows. For
            ' example, a default of '0'::character varying is split at '::' to give '0', and BTRIM
            ' then removes the quotes to give 0. The key column, whose default calls nextval, is
            ' skipped.
            dtShisetsu.Columns(row(0).ToString).DefaultValue = row(1)
        Next
        ' The DJ row is matched to the displayed M row by number and period start. It may come
        ' back empty, and btnExec_Click then inserts a DJ row instead of updating one.
        dtShisetsuDj = SelectTable("SELECT DJ.* FROM M_SHISETSUJOHO_DJ DJ INNER JOIN M_SHISETSUJOHO M ON DJ.SHISETSU_NO = M.SHISETSU_NO AND DJ.SHISETSU_TEKIYOU_START = M.SHISETSU_TEKIYOU_START WHERE M.SISETSUKANRI_MASTER_PK = @P0", lngPK)

        dgvKoumoku.Rows.Clear()
        ' The "M" and "DJ" prefixes tell GetKoumoku and the command builders which table a grid
        ' row belongs to. The columns listed after them are the same ones btnExec_Click later
        ' supplies through dicKotei and dicKoteiDj.
        SetKoumoku(dgvKoumoku, dtShisetsu, "M", "shisetsu_no", "shisetsu_sbt")
        SetKoumoku(dgvKoumoku, dtShisetsuDj, "DJ", "shisetsu_no", "shisetsu_tekiyou_start", "shisetsu_tekiyou_end")

        ' The text boxes are filled only when an existing period was read; a new entry leaves them
        ' as they are.
        If dtShisetsu.Rows.Count > 0 Then
            txtSHISETSU_NO.Text = dtShisetsu.Rows(0)("SHISETSU_NO").ToString
            txtSHISETSUSHUBETSU.Text = dtShisetsu.Rows(0)("SHISETSU_SBT").ToString
        End If

        '履歴追加の場合、検索画面が求めた年月から無期限の期間とする
        If aryFormNm(intFormCnt) = cSHISETSU_MASTER_RIREKI Then
            ' A history entry always starts at the month chosen on the search screen, and its
            ' blank end marks the new period as open-ended.
            SetKoumokuValue(dgvKoumoku, "M", "SHISETSU_TEKIYOU_START", Format(dtpSHISETSU_TEKIYOU_START_arg.Value, "yyyyMM"))
            SetKoumokuValue(dgvKoumoku, "M", "SHISETSU_TEKIYOU_END", "")
        End If
    End Sub

    ''' <summary>
    ''' 登録ボタン押下時のイベント処理
    ''' </summary>
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        If Check_Items() = False Then
            Exit Sub
        End If

        If Exec() = False Then
            Exit Sub
        End If

        Dim strStart As String = GetKoumoku(dgvKoumoku, "M", "SHISETSU_TEKIYOU_START")
        Dim dicKotei As New Dictionary(Of String, Object)
        dicKotei("shisetsu_no") = txtSHISETSU_NO.Text
        dicKotei("shisetsu_sbt") = txtSHISETSUSHUBETSU.Text
        Dim dicKoteiDj As New Dictionary(Of String, Object)
        dicKoteiDj("shisetsu_no") = txtSHISETSU_NO.Text
        dicKoteiDj("shisetsu_tekiyou_start") = strStart
        ' The DJ row copies its period from the M rows of the grid. A blank end is stored as
        ' Nothing rather than an empty string.
        dicKoteiDj("shisetsu_tekiyou_end") = If(GetKoumoku(dgvKoumoku, "M", "SHISETSU_TEKIYOU_END") = "", Nothing, GetKoumoku(dgvKoumoku, "M", "SHISETSU_TEKIYOU_END"))

        ' All writes below go through ncnConn_Koushin between Data_Koushin_Start and either
        ' Data_Koushin_Rollback or Data_Koushin_End, so the M and DJ rows are written together.
        If Data_Koushin_Start() = False Then
            Exit Sub
        End If

        Dim booResult As Boolean
        Try
            ' Modify mode updates the M row first. It touches DJ only if the M update succeeded,
            ' updating the existing DJ row or inserting one when the period had none.
            If aryFormNm(intFormCnt) = cSHISETSU_MASTER_SYUSEI Then
                booResult = Data_Koushin(UpdateCommand(dtShisetsu, "M_SHISETSUJOHO", dgvKoumoku, "M", dicKotei))
                If booResult Then
                    If dtShisetsuDj.Rows.Count > 0 Then
                        booResult = Data_Koushin(UpdateCommand(dtShisetsuDj, "M_SHISETSUJOHO_DJ", dgvKoumoku, "DJ", dicKoteiDj))
                    Else
                        booResult = Data_Koushin(InsertCommand(dtShisetsuDj, "M_SHISETSUJOHO_DJ", "m_shisetsujoho_dj_sisetsudj_master_pk_seq", dgvKoumoku, "DJ", dicKoteiDj))
                    End If
                End If
            Else
                ' Register and history-add both insert new M and DJ rows. History-add first closes
                ' the currently open period.
                booResult = True
                If aryFormNm(intFormCnt) = cSHISETSU_MASTER_RIREKI Then
                    '無期限の前の期間は、追加する期間の前月までとする
                    Dim strEnd As String = Format(DateAdd(DateInterval.Month, -1, CDate(Format(CInt(strStart), "0000/00/'01'"))), "yyyyMM")
                    For Each strTable As String In {"M_SHISETSUJOHO", "M_SHISETSUJOHO_DJ"}
                        ' An open period is one whose end is NULL or blank. Both tables receive
                        ' the same end, so their periods stay aligned. Check_Items has already
                        ' ensured the new start is later than every existing start.
                        Dim cmd As New NpgsqlCommand("UPDATE " & strTable & " SET SHISETSU_TEKIYOU_END = @END WHERE SHISETSU_NO = @NO AND TRIM(COALESCE(SHISETSU_TEKIYOU_END, '')) = ''", ncnConn_Koushin)
                        cmd.Parameters.AddWithValue("@END", strEnd)
                        cmd.Parameters.AddWithValue("@NO", txtSHISETSU_NO.Text)
                        ' AndAlso skips every later write once one write has failed.
                        booResult = booResult AndAlso Data_Koushin(cmd)
                    Next
                End If
                booResult = booResult AndAlso Data_Koushin(InsertCommand(dtShisetsu, "M_SHISETSUJOHO", "m_shisetsujoho_sisetsukanri_master_pk_seq", dgvKoumoku, "M", dicKotei)) _
                                      AndAlso Data_Koushin(InsertCommand(dtShisetsuDj, "M_SHISETSUJOHO_DJ", "m_shisetsujoho_dj_sisetsudj_master_pk_seq", dgvKoumoku, "DJ", dicKoteiDj))
            End If
        Catch ex As Exception
            '入力値を列の型に変換できない場合
            Data_Koushin_Rollback()
            ' The transaction has already been rolled back, so nothing from this attempt remains
            ' in the database.
            MessageBox.Show("入力内容に誤りがあります。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The changes are committed only when every write succeeded. Otherwise the form stays open
        ' with its input intact.
        If booResult AndAlso Data_Koushin_End() Then
            LogClass.OutDebugLog(strUser_Id & " 【" & aryFormNm(intFormCnt) & "】　" & txtSHISETSU_NO.Text, "")
            MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' An intBackBtnFlg of 0 marks a completed save, as opposed to the 1 set by
            ' btnBack_Click. Decrementing intFormCnt pops this screen from aryFormNm.
            intBackBtnFlg = 0
            intFormCnt -= 1
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    Private Function Check_Items() As Boolean
        Dim strStart As String = GetKoumoku(dgvKoumoku, "M", "SHISETSU_TEKIYOU_START")
        Dim strEnd As String = GetKoumoku(dgvKoumoku, "M", "SHISETSU_TEKIYOU_END")

        If txtSHISETSU_NO.Text.Length <> 13 OrElse Not IsNumeric(txtSHISETSU_NO.Text) Then
            MsgBox("事業所番号を13桁の数字で入力してください。", vbExclamation + vbOKOnly, "エラー")
            Return False
        End If
        If GetKoumoku(dgvKoumoku, "M", "SHISETSU_NAME") = "" Then
            MsgBox("施設・事業所名称（SHISETSU_NAME）を入力してください。", vbExclamation + vbOKOnly, "エラー")
            Return False
        End If
        ' The start is required, but the end may be blank. Both are six-digit strings, so
        ' comparing them as text orders them by month; for example, "202403" < "202404" rejects
        ' that end for that start.
        If Not IsYYYYMM(strStart) OrElse (strEnd <> "" AndAlso (Not IsYYYYMM(strEnd) OrElse strEnd < strStart)) Then
            MsgBox("適用期間（SHISETSU_TEKIYOU_START、SHISETSU_TEKIYOU_END）を年月（yyyyMM）で入力してください。", vbExclamation + vbOKOnly, "エラー")
            Return False
        End If

        '同じ施設の他の期間
        Dim dtRireki As DataTable = SelectTable("SELECT SHISETSU_TEKIYOU_START FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0 AND SISETSUKANRI_MASTER_PK <> @P1", txtSHISETSU_NO.Text, CLng(Val(lblShisetsuMasterPk.Text)))
        ' Registration needs a number that is not yet registered at all. History-add needs a start
        ' later than every existing start. Modify rejects only a start equal to another period's
        ' start, and because dtRireki excludes this row's own key, an unchanged start passes.
        Select Case aryFormNm(intFormCnt)
            Case cSHISETSU_MASTER_TOUROKU
                If SelectTable("SELECT 1 FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0", txtSHISETSU_NO.Text).Rows.Count > 0 Then
                    MsgBox("既に登録されている事業所番号です。", vbExclamation + vbOKOnly, "エラー")
                    Return False
                End If
            Case cSHISETSU_MASTER_RIREKI
                If SelectTable("SELECT 1 FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @P0 AND SHISETSU_TEKIYOU_START >= @P1", txtSHISETSU_NO.Text, strStart).Rows.Count > 0 Then
                    MsgBox("最新の履歴より後の適用期間（開始）を入力してください。", vbExclamation + vbOKOnly, "エラー")
                    Return False
                End If
            Case Else
                If dtRireki.Select("SHISETSU_TEKIYOU_START = '" & strStart & "'").Length > 0 Then
                    MsgBox("指定した年月と同一の適用期間（開始）の履歴が既に存在します。", vbExclamation + vbOKOnly, "エラー")
                    Return False
                End If
        End Select

        Return True
    End Function

    ''' <summary>年月（yyyyMM）の形式かを判定する</summary>
    Private Function IsYYYYMM(ByVal strYM As String) As Boolean
        ' The length and numeric checks run before CInt. "202413" formats to 2024/13/01, which is
        ' not a date, so it is rejected.
        Return strYM.Length = 6 AndAlso IsNumeric(strYM) AndAlso IsDate(Format(CInt(strYM), "0000/00/'01'"))
    End Function

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Pops this screen, resets the mode to editable for the next screen, and sets
        ' intBackBtnFlg to 1 to report that the form was left without saving.
        intFormCnt -= 1
        shtMasterFlg = 0
        '戻るボタンを押下した場合にフラグを立てる
        intBackBtnFlg = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' 開所日カレンダーボタン押下時のイベント処理
    ''' </summary>
    Private Sub btnCalendar_Click(sender As Object, e As EventArgs) Handles btnCalendar.Click
        Dim frmCalendar As New Frm_Calendar

        frmCalendar.lblShisetsuNo.Text = txtSHISETSU_NO.Text
        frmCalendar.txtSHISETSUSHUBETSU.Text = txtSHISETSUSHUBETSU.Text
        frmCalendar.lblBUNEN_UMU.Text = GetKoumoku(dgvKoumoku, "M", "BUNEN_UMU")
        ' Each opening-day checkbox is ticked only when its grid value is exactly "1".
        frmCalendar.chkKAISHOYOUBI_1_WEEKDAY.Checked = (GetKoumoku(dgvKoumoku, "M", "KAISHOYOUBI_1_WEEKDAY") = "1")
        frmCalendar.chkKAISHOYOUBI_1_SUT.Checked = (GetKoumoku(dgvKoumoku, "M", "KAISHOYOUBI_1_SUT") = "1")
        frmCalendar.chkKAISHOYOUBI_1_SUN.Checked = (GetKoumoku(dgvKoumoku, "M", "KAISHOYOUBI_1_SUN") = "1")
        frmCalendar.chkKAISHOYOUBI_23_WEEKDAY.Checked = (GetKoumoku(dgvKoumoku, "M", "KAISHOYOUBI_23_WEEKDAY") = "1")
        frmCalendar.chkKAISHOYOUBI_23_SUT.Checked = (GetKoumoku(dgvKoumoku, "M", "KAISHOYOUBI_23_SUT") = "1")
        frmCalendar.chkKAISHOYOUBI_23_SUN.Checked = (GetKoumoku(dgvKoumoku, "M", "KAISHOYOUBI_23_SUN") = "1")

        ' The calendar's name is pushed onto aryFormNm before the modal dialog is shown.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = CALENDAR_MASTER_NM

        frmCalendar.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' 他の画面から、選択中の施設（ndrShisetsuData）の開所日カレンダーを開く
    ''' </summary>
    Public Shared Sub CallBtnCalenar_Click()
        ' The form is never shown here, so its Load handler does not run. ShowData fills the grid
        ' directly, the calendar reads its values from that grid, and the form is disposed after
        ' the modal calendar closes.
        Dim masterMainForm As New Frm_Shisetsu_Master_Main
        masterMainForm.lblShisetsuMasterPk.Text = ndrShisetsuData("SISETSUKANRI_MASTER_PK").ToString
        masterMainForm.ShowData()
        masterMainForm.btnCalendar_Click(Nothing, Nothing)
        masterMainForm.Dispose()
    End Sub

    ''' <summary>
    ''' 月別入力ボタン押下時のイベント処理（選択した入力種別の月別入力を開く）
    ''' </summary>
    Private Sub btnMonthlyInput_Click(sender As Object, e As EventArgs) Handles btnMonthlyInput.Click
        If cboINPUT_SBT.Text.Trim = "" Then
            Exit Sub
        End If

        ' The system code is taken from the last three characters of the combo text, trimmed.
        Dim strInputSbt As String = cboINPUT_SBT.Text.Substring(cboINPUT_SBT.Text.Length - 3).Trim
        Dim dtInputSbt As DataTable = SelectTable("SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = @P0 AND ""システムコード"" = @P1", cM_NYURYOKU_SBT, strInputSbt)
        Dim frmMonthly As New Frm_Monthly_Input_Master_Main_Combo

        frmMonthly.lblSOURCE_SHISETSU_NO.Text = txtSHISETSU_NO.Text
        frmMonthly.lblSOURCE_INPUT_SBT.Text = cM_NYURYOKU_SBT
        frmMonthly.lblSOURCE_INPUT_SBT.Tag = strInputSbt
        ' These fields follow the cM_NYURYOKU_SBT layout. Classification code 1 gives the code
        ' type of the classification, its heading comes from code abbreviation 1, and
        ' classification code 2 gives the code type of the input values.
        frmMonthly.lblLABEL1CODE.Text = dtInputSbt.Rows(0)("分類コード1").ToString.Trim
        frmMonthly.lblLabel1.Text = dtInputSbt.Rows(0)("コード略語1").ToString.Trim
        frmMonthly.dgvMonthlyInput.Tag = dtInputSbt.Rows(0)("分類コード2").ToString.Trim

        ' The monthly input screen's name is pushed onto aryFormNm before it opens modally.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = MONTHLY_INPUT_S_NM

        frmMonthly.ShowDialog(Me)
    End Sub

End Class
