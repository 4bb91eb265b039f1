Imports Npgsql
Imports System.Text

''' <summary>
''' Form for one facility, one input type and one year. It shows twelve month values in
''' April-to-March order in dgvMonthlyInput, which reads and writes one row of M_MONTHLY_INPUT_S.
''' The load event runs first, then kensaku fills the grid, and exec_proc inserts or updates the
''' row. SHINKIFLG records whether kensaku found an existing row.
''' </summary>
Public Class Frm_Monthly_Input_Master_Main_Combo

    ''↓↓共通処理部品　必ずFormへ貼り付けること　同項目は削除すること---------------------------------------


    '新規フラグ
    Private SHINKIFLG As Boolean = True

    '分類項目初期値
    Private Const BUNRUI As String = "0"

    '列定義
    Private Const RETU As Integer = 1

    '年度
    Private NENDO As String = Today.Year

    '前回選択Index
    Private CBO_INDEX As Integer = 0

    '行削除用定数
    Private Const ENDDELETE As Integer = 1

    Private TextEditCtrl As DataGridViewTextBoxEditingControl

    'M_INPUT_TYPEから取得する【加算】【施設種別】
    Private INPUT_SBT_SYSCODE_03 As String = "03"   '加算
    ''' <summary>
    ''' When the source input type's Tag equals this code, several things change: the grid uses
    ''' setDgvCombo2 with a leading blank entry, years before 2020 are refused, and a new record
    ''' starts with blank months instead of "0". Month values are also saved through strNull instead
    ''' of being quoted as they are.
    ''' </summary>
    Private INPUT_SBT_SYSCODE_07 As String = "07"   '施設種別

    ''' <summary>
    ''' The order matters. The value column's header and combo source are set up before kensaku
    ''' runs, so the loaded month values can bind to the combo's list.
    ''' </summary>
    Private Sub Frm_Monthly_Input_Master_Main_Combo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With shtMasterFlg 0 every control is enabled and the register button is shown. Any other
        ' value disables the form's controls and hides the button.
        If shtMasterFlg = 0 Then

            EnabledControl(Me, True)
            btnExec.Visible = True

        Else

            EnabledControl(Me, False)
            btnExec.Visible = False

        End If

        ' When the latest entry in aryFormNm is the reference screen, the value column cannot be
        ' edited, and kensaku later keeps the register button disabled.
        If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then

            dgvMonthlyInput.Columns(RETU).ReadOnly = True

            lblBaseHeader.Text = "月別入力(参照)ダイアログ"

        Else
            lblBaseHeader.Text = "月別入力ダイアログ"

        End If

        ' Builds the warning from the search button's caption with full-width spaces removed. It
        ' stays hidden until the year or category is edited.
        lblWarn.Text = "検索条件が編集されています。" + btnKensaku.Text.Replace("　", "") + "ボタンを押下してデータを再表示してください。"

        ' Subtracting three months makes the January to March dates default to the previous year.
        ' A February date becomes a November date of the year before, while an April date becomes
        ' January of the same year.
        txtCALENDAR_YEAR.Text = Today.AddMonths(-3).Year.ToString

        '入力種別
        txtINPUT_SBT.Text = DSet(lblSOURCE_INPUT_SBT.Text, CStr(lblSOURCE_INPUT_SBT.Tag), True)

        ' The input type box is display only. Its last three characters are cut out and used as
        ' INPUT_SBT in every query and write.
        txtINPUT_SBT.Enabled = False
        txtINPUT_SBT.ForeColor = Color.DimGray
        txtINPUT_SBT.BackColor = Color.WhiteSmoke


        'Label9999が非表示なら、コンボボックスにデータがある可能性があるので、生成する。
        If lblLabel1.Text <> "" Then
            '加算のヘッダ
            CSet(cboLabel1, lblLABEL1CODE.Text, "", False)
            'デフォルト先頭にする（空にしたかったら０に-1を代入すれば空行になる）
            Me.cboLabel1.SelectedIndex = 0

            '施設事業所情報
            ShisetsuInf("WHERE SHISETSU_NO  = '" & lblSOURCE_SHISETSU_NO.Text & "' ORDER BY SHISETSU_NO")
            ' Trims leading entries of the category combo depending on the facility's
            ' SHISETSU_SBT, then selects the new first entry. Other facility types keep the full
            ' list.
            Select Case ndrShisetsuData("SHISETSU_SBT").ToString
                Case "01", "07", "08", "09", "10", "11", "12"
                    cboLabel1.Items.RemoveAt(0)
                    Me.cboLabel1.SelectedIndex = 0
                Case "02"
                    ' RemoveAt(1) is called twice because the list shifts after each removal.
                    ' Items originally at 1 and 2 are dropped, while item 0 and everything from
                    ' item 3 on remain. This needs at least three items.
                    For i As Integer = 0 To 1
                        cboLabel1.Items.RemoveAt(1)
                    Next
                    Me.cboLabel1.SelectedIndex = 0
            End Select
        Else
            ' With no category label the combo is hidden. kensaku and the UPDATE then have no
            ' BUNRUI1 condition, and an INSERT writes BUNRUI1 as NULL.
            lblLabel1.Visible = False
            cboLabel1.Text = ""
            cboLabel1.Visible = False
        End If
        setColumn()
        If (lblSOURCE_INPUT_SBT.Tag = INPUT_SBT_SYSCODE_07) Then
            ' setDgvCombo2 adds a blank first entry (booNull True). Because RETU is 1, meisyoFlg 1
            ' makes the list show コード略語1 instead of コード名称.
            setDgvCombo2(dgvMonthlyInput, True, RETU)
        Else
            setDgvCombo(dgvMonthlyInput)
        End If
        kensaku()


    End Sub

    Private Sub btnKensaku_Click(sender As Object, e As EventArgs) Handles btnKensaku.Click
        kensaku()
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        If Check_Items() = ENDDELETE Then
            Exit Sub
        End If

        exec_proc()

    End Sub

    ''' <summary>
    ''' Reads コード略語2 of the FNコード row whose kind ID is the source label's text and whose system code
    ''' is its Tag, valid today, and uses it as the value column header. Only the first row is read.
    ''' If none matches, reading the column raises an exception that the Catch reports.
    ''' </summary>
    Private Sub setColumn()

        Dim sqlcn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim strSQL As New System.Text.StringBuilder
        Dim dr As NpgsqlDataReader = Nothing

        Try

            sqlcn.Open()

            strSQL.Append("SELECT ""コード略語2"" ")
            strSQL.Append("FROM ""FNコード"" WHERE ""コード種別ID"" = '" & lblSOURCE_INPUT_SBT.Text & "' AND ")
            strSQL.Append("""システムコード"" = '" & lblSOURCE_INPUT_SBT.Tag & "' AND ")
            ' Today's date as yyyyMMdd is compared as text. This works because fixed-width dates
            ' sort the same as text. Missing start or end dates are replaced by far-past and
            ' far-future bounds, so open-ended rows count as valid.
            strSQL.Append("'" & Format(System.DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

            cmd = New NpgsqlCommand(strSQL.ToString, sqlcn)
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            dr.Read()
            dgvMonthlyInput.Columns(RETU).HeaderText = dr("コード略語2").ToString
            dgvMonthlyInput.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 11)
            dgvMonthlyInput.Columns(0).Width = 100

        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally

            ' The command, reader and connection are released in the Finally block even after an
            ' error. The reader is closed before its connection.
            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If
            sqlcn.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Checks the year, clears the grid and reads at most one matching row. It rebuilds twelve rows
    ''' in April-to-March order, sets SHINKIFLG and the status label, and clears the edit warning.
    ''' </summary>
    Private Sub kensaku()

        If txtCALENDAR_YEAR.Text = "" Then
            MsgBox("年度を指定してください。", MsgBoxStyle.Exclamation, "エラー")
            txtCALENDAR_YEAR.Focus()
            Exit Sub
        ElseIf lblSOURCE_INPUT_SBT.Tag = INPUT_SBT_SYSCODE_07 Then
            If CInt(txtCALENDAR_YEAR.Text) < 2020 Then
                MsgBox("年度は2020年度以降を指定してください。", MsgBoxStyle.Exclamation, "エラー")
                txtCALENDAR_YEAR.Focus()
                Exit Sub
            End If

        Else
            If CInt(txtCALENDAR_YEAR.Text) < 2000 Then
                MsgBox("年度は2000年度以降を指定してください。", MsgBoxStyle.Exclamation, "エラー")
                txtCALENDAR_YEAR.Focus()
                Exit Sub
            End If
        End If

        ' Rows are cleared before the query, so a failed search leaves an empty grid.
        dgvMonthlyInput.Rows.Clear()

        ' NENDO is fixed here. exec_proc writes NENDO, not the text box, so the year saved is
        ' always the one last searched.
        NENDO = txtCALENDAR_YEAR.Text

        Dim sqlcn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim strSQL As New System.Text.StringBuilder
        Dim dr As NpgsqlDataReader = Nothing

        Try

            sqlcn.Open()

            strSQL = New StringBuilder
            strSQL.Append("SELECT * ")
            strSQL.Append("FROM M_MONTHLY_INPUT_S ")
            strSQL.Append("WHERE SHISETSU_NO = '" & lblSOURCE_SHISETSU_NO.Text & "' ")
            strSQL.Append("AND CALENDAR_YEAR = '" & NENDO & "'")
            ' If the input type text ends with " 05", Substring(Length - 3) gives " 05" and Trim
            ' gives "05". Text shorter than three characters makes Substring throw.
            strSQL.Append("AND INPUT_SBT = " & NullChk(txtINPUT_SBT.Text.Substring(txtINPUT_SBT.Text.Length - 3).Trim))
            If (lblLabel1.Text <> "") Then
                ' The category code is taken the same way, from the last three characters of the
                ' combo's displayed text.
                strSQL.Append("AND BUNRUI1 = " & NullChk(cboLabel1.Text.Substring(cboLabel1.Text.Length - 3).Trim))
            End If

            cmd = New NpgsqlCommand(strSQL.ToString, sqlcn)
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            ' Read advances to the first matching row only. If several rows match, the first one
            ' fills the grid.
            dr.Read()

            If dr.HasRows Then

                SHINKIFLG = False

                ' Rows 0 to 8 hold April to December (row = month - 4), and rows 9 to 11 hold
                ' January to March (row = month + 8). For example, month 4 goes to row 0, month 12
                ' to row 8, month 1 to row 9 and month 3 to row 11.
                For i As Integer = 4 To 12
                    ' The month label is padded with six spaces so the first column text is wider.
                    dgvMonthlyInput.Rows.Add(i & "月" & Space(6), "")
                    dgvMonthlyInput.Item(RETU, i - 4).Value = dr("M" & CStr(i)).ToString
                Next

                For i As Integer = 1 To 3
                    dgvMonthlyInput.Rows.Add(i & "月" & Space(6), "")
                    dgvMonthlyInput.Item(RETU, i + 8).Value = dr("M" & CStr(i)).ToString
                Next

            Else

                ' A missing row is shown as a new record. Months default to "0", or to blank for
                ' the facility-type input, which matches the blank entry of its combo list.
                SHINKIFLG = True

                For i As Integer = 4 To 12
                    dgvMonthlyInput.Rows.Add(i & "月" & Space(6), "")
                    If (lblSOURCE_INPUT_SBT.Tag <> INPUT_SBT_SYSCODE_07) Then
                        dgvMonthlyInput.Item(RETU, i - 4).Value = "0"
                    Else
                        dgvMonthlyInput.Item(RETU, i - 4).Value = ""
                    End If
                Next

                For i As Integer = 1 To 3
                    dgvMonthlyInput.Rows.Add(i & "月" & Space(6), "")
                    If (lblSOURCE_INPUT_SBT.Tag <> INPUT_SBT_SYSCODE_07) Then
                        dgvMonthlyInput.Item(RETU, i + 8).Value = "0"
                    Else
                        dgvMonthlyInput.Item(RETU, i + 8).Value = ""
                    End If
                Next

            End If

            If SHINKIFLG = True Then
                lblJyotai.Text = "登録なし"
            Else
                lblJyotai.Text = "登録あり"
            End If
            lblWarn.Visible = False

            ' Registering is allowed only outside reference mode. A new search re-enables it after
            ' the year or category edits disabled it.
            If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
                btnExec.Enabled = False
            Else
                btnExec.Enabled = True
            End If

        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally

            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If
            sqlcn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' btnExec_Click stops when this returns ENDDELETE, and any other value lets registration
    ''' continue.
    ''' </summary>
    Private Function Check_Items() As Integer

        Return 0

    End Function

    ''' <summary>
    ''' Exec must return True before anything is built. SHINKIFLG chooses an INSERT or an UPDATE
    ''' keyed by facility, NENDO, input type and, when shown, the category. The statement runs
    ''' between Data_Koushin_Start and Data_Koushin_End.
    ''' </summary>
    Private Sub exec_proc()

        If Exec() = False Then
            Exit Sub
        End If

        Dim strSQL As New System.Text.StringBuilder
        Dim dtmNow As DateTime
        ' cnt walks grid rows 0 to 11 across both month loops. This matches the M4 to M12, then M1
        ' to M3 column order used in the SQL.
        Dim cnt As Integer = 0

        '処理時間取得 
        dtmNow = Now
        ' The INSERT column list and the VALUES list are built in the same order, so each appended
        ' value lines up with its column by position.
        If SHINKIFLG Then
            strSQL.Append("INSERT INTO ")
            strSQL.Append("M_MONTHLY_INPUT_S (")
            strSQL.Append("MONTHLY_INPUT_S_PK,")
            strSQL.Append("SHISETSU_NO,")
            strSQL.Append("CALENDAR_YEAR,")
            strSQL.Append("INPUT_SBT,")
            strSQL.Append("BUNRUI1,")
            strSQL.Append("BUNRUI2,")
            strSQL.Append("BUNRUI3,")
            For i As Integer = 4 To 12
                strSQL.Append("M" & CStr(i) & ",")
            Next
            For i As Integer = 1 To 3
                strSQL.Append("M" & CStr(i) & ",")
            Next
            strSQL.Append("CREATE_TIME,")
            strSQL.Append("UPDATE_TIME,")
            strSQL.Append("CREATE_USER_ID,")
            strSQL.Append("CREATE_USER_NAME,")
            strSQL.Append("UPDATE_USER_ID,")
            strSQL.Append("UPDATE_USER_NAME,")
            strSQL.Append("VERSION,")
            strSQL.Append("S_VERSION,")
            strSQL.Append("YOBI_01,")
            strSQL.Append("YOBI_02,")
            strSQL.Append("YOBI_03,")
            strSQL.Append("YOBI_04,")
            strSQL.Append("YOBI_05)")
            strSQL.Append("VALUES(")
            ' The primary key comes from the table's sequence, not from the form.
            strSQL.Append("nextval('m_monthly_input_s_monthly_input_s_pk_seq'),")
            'SHISETSU_NO
            strSQL.Append("'" & lblSOURCE_SHISETSU_NO.Text & "',")
            '対象年度
            strSQL.Append("'" & NENDO & "',")
            '入力種別
            strSQL.Append(NullChk(txtINPUT_SBT.Text.Substring(txtINPUT_SBT.Text.Length - 3).Trim) & ",")

            If (lblLabel1.Text <> "") Then
                '加算
                strSQL.Append(NullChk(cboLabel1.Text.Substring(cboLabel1.Text.Length - 3).Trim) & ",")
            Else
                '加算なし
                strSQL.Append("NULL,")
            End If
            ' BUNRUI2 and BUNRUI3 are always written as '0', both here and in the UPDATE.
            strSQL.Append("'0',")
            strSQL.Append("'0',")
            For i As Integer = 4 To 12
                ' For the facility-type input each value goes through strNull, so a blank choice
                ' can be stored differently. Other inputs are wrapped in quotes as they are.
                If (lblSOURCE_INPUT_SBT.Tag = INPUT_SBT_SYSCODE_07) Then
                    strSQL.Append(strNull(CStr(dgvMonthlyInput.Item(RETU, cnt).Value)) & ",")
                    cnt += 1
                Else
                    strSQL.Append("'" & dgvMonthlyInput.Item(RETU, cnt).Value & "',")
                    cnt += 1
                End If
            Next

            For i As Integer = 1 To 3
                If (lblSOURCE_INPUT_SBT.Tag = INPUT_SBT_SYSCODE_07) Then
                    strSQL.Append(strNull(CStr(dgvMonthlyInput.Item(RETU, cnt).Value)) & ",")
                    cnt += 1
                Else
                    strSQL.Append("'" & dgvMonthlyInput.Item(RETU, cnt).Value & "',")
                    cnt += 1
                End If
            Next
            '更新時間
            strSQL.Append("'" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            ' CREATE_TIME and UPDATE_TIME share the same dtmNow value taken before building the
            ' statement.
            strSQL.Append("'" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            '登録者ID・登録者名・更新者ID・更新者名
            strSQL.Append("'" & strUser_Id & "',")
            ' Single quotes in the user name are doubled so the name stays inside its SQL literal.
            strSQL.Append("'" & strUser_Name.Replace("'", "''") & "',")
            strSQL.Append("'" & strUser_Id & "',")
            strSQL.Append("'" & strUser_Name.Replace("'", "''") & "',")
            'バージョン
            strSQL.Append("'" & strMasterVer & "',")
            strSQL.Append("'" & strSeikyuVer & "',")
            '予備
            strSQL.Append("NULL,")
            strSQL.Append("NULL,")
            strSQL.Append("NULL,")
            strSQL.Append("NULL,")
            strSQL.Append("NULL)")


        Else

            ' The UPDATE also rewrites the key columns, using the same values that its WHERE
            ' clause matches.
            strSQL.Append("UPDATE ")
            strSQL.Append("M_MONTHLY_INPUT_S SET ")
            '施設事業所番号
            strSQL.Append("SHISETSU_NO = '" & lblSOURCE_SHISETSU_NO.Text & "',")
            '対象年度
            strSQL.Append("CALENDAR_YEAR= '" & NENDO & "',")
            '入力種別
            strSQL.Append("INPUT_SBT= " & NullChk(txtINPUT_SBT.Text.Substring(txtINPUT_SBT.Text.Length - 3).Trim) & ",")
            '分類項目
            If (lblLabel1.Text <> "") Then
                strSQL.Append("BUNRUI1= " & NullChk(cboLabel1.Text.Substring(cboLabel1.Text.Length - 3).Trim) & ",")
            Else
                ' With no category, BUNRUI1 is set to NULL and the WHERE has no BUNRUI1 condition.
                ' Every row for that facility, year and input type is updated.
                strSQL.Append("BUNRUI1= NULL,")
            End If
            strSQL.Append("BUNRUI2= '0',")
            strSQL.Append("BUNRUI3= '0',")

            For i As Integer = 4 To 12
                If (lblSOURCE_INPUT_SBT.Tag = INPUT_SBT_SYSCODE_07) Then
                    strSQL.Append("M" & CStr(i) & "= " & strNull(CStr(dgvMonthlyInput.Item(RETU, cnt).Value)) & ",")
                    cnt += 1
                Else
                    strSQL.Append("M" & CStr(i) & "= '" & dgvMonthlyInput.Item(RETU, cnt).Value & "',")
                    cnt += 1
                End If
            Next
            For i As Integer = 1 To 3
                If (lblSOURCE_INPUT_SBT.Tag = INPUT_SBT_SYSCODE_07) Then
                    strSQL.Append("M" & CStr(i) & "= " & strNull(CStr(dgvMonthlyInput.Item(RETU, cnt).Value)) & ",")
                    cnt += 1
                Else
                    strSQL.Append("M" & CStr(i) & "= '" & dgvMonthlyInput.Item(RETU, cnt).Value & "',")
                    cnt += 1
                End If
            Next
            '更新時間・更新者ID・更新者名
            strSQL.Append("UPDATE_TIME = '" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            strSQL.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
            strSQL.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "',")
            '請求ソフトバージョン・マスタバージョン
            strSQL.Append("VERSION = '" & strMasterVer & "',")
            strSQL.Append("S_VERSION = '" & strSeikyuVer & "' ")
            ' The WHERE uses the same facility, NENDO and input type as kensaku, so it targets the
            ' row that was loaded.
            strSQL.Append("WHERE SHISETSU_NO = '" & lblSOURCE_SHISETSU_NO.Text & "' AND ")
            strSQL.Append("CALENDAR_YEAR = '" & NENDO & "' AND ")
            strSQL.Append("INPUT_SBT = " & NullChk(txtINPUT_SBT.Text.Substring(txtINPUT_SBT.Text.Length - 3).Trim))
            '分類項目
            If (lblLabel1.Text <> "") Then
                strSQL.Append(" AND BUNRUI1 = " & NullChk(cboLabel1.Text.Substring(cboLabel1.Text.Length - 3).Trim))
            End If

        End If

        'データベース更新
        '------------------------------------------
        Call Data_Koushin_Start()
        ' Only on success is the status changed to registered and SHINKIFLG set to False. A second
        ' press then builds an UPDATE instead of inserting again.
        If Data_Koushin(strSQL.ToString) = True Then
            '-------------------------------------------

            LogClass.OutDebugLog(strUser_Id & " 【月別入力】　", "")
            Call Data_Koushin_End()

            MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            SHINKIFLG = False

            lblJyotai.Text = "登録あり"


        End If

    End Sub
    ''' <summary>
    ''' Any digit, Backspace or Delete key in the year box shows the warning and disables
    ''' registering until kensaku runs again.
    ''' </summary>
    Private Sub txtCALENDAR_YEAR_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles txtCALENDAR_YEAR.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9, Keys.Back, Keys.Delete
                lblWarn.Visible = True
                btnExec.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' CBO_INDEX keeps the last selection, so selecting the same index again raises no warning. On
    ''' load, index 0 matches the initial CBO_INDEX of 0.
    ''' </summary>
    Private Sub cboLabel1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLabel1.SelectedIndexChanged
        If lblLabel1.Text <> "" Then
            If cboLabel1.SelectedIndex <> CBO_INDEX Then
                lblWarn.Visible = True
                btnExec.Enabled = False
            End If
            CBO_INDEX = cboLabel1.SelectedIndex
        End If

    End Sub


    ''' <summary>
    ''' Only the digits 0 to 9 and Backspace reach the year box. Every other character is marked
    ''' handled and dropped.
    ''' </summary>
    Private Sub txtCALENDAR_YEAR_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCALENDAR_YEAR.KeyPress
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads today's valid FNコード codes of the kind in the grid's Tag, ordered by 順序. It binds them
    ''' to the value column with コード名称 shown and システムコード stored.
    ''' </summary>
    Private Sub setDgvCombo(ByVal ctlControl As DataGridView)
        'コンボボックス設定

        Dim cn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim dr As NpgsqlDataReader = Nothing
        Dim cmd As NpgsqlCommand = New NpgsqlCommand
        Dim strSql As StringBuilder = New StringBuilder

        Dim output As New System.Data.DataTable("wTable") '表示用データテーブル

        '表示用データテーブルの設定
        output.Columns.Add("Display", GetType(String)) '表示用テキストフィールド
        output.Columns.Add("Value", GetType(String))   '値用フィールド
        output.Columns.Add("Bunrui", GetType(String))  '分類用フィールド


        strSql.Append("SELECT ""システムコード"",""コード名称"" ")
        strSql.Append("FROM ""FNコード"" WHERE ""コード種別ID"" = '" & dgvMonthlyInput.Tag & "' AND ")
        strSql.Append("'" & Format(System.DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
        strSql.Append("ORDER BY ""順序""")

        Try

            cn.Open()

            cmd = New NpgsqlCommand(strSql.ToString, cn)
            dr = cmd.ExecuteReader(CommandBehavior.Default)

            While dr.Read
                output.Rows.Add(dr("コード名称").ToString.Trim, dr("システムコード").ToString.Trim)
            End While


        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally

            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If
            cn.Close()
        End Try

        Dim combo2 As New DataGridViewComboBoxColumn
        ' The cast needs column RETU to be a DataGridViewComboBoxColumn. It runs outside the Try
        ' block, so a mismatch is not caught here.
        combo2 = CType(ctlControl.Columns(RETU), DataGridViewComboBoxColumn)
        ' The table is bound even after a failed query, so the list may then be empty or partial.
        combo2.DataSource = output
        combo2.ValueMember = "Value"
        combo2.DisplayMember = "Display"

    End Sub

    ''' <summary>
    ''' Works like setDgvCombo, with an optional blank first entry. meisyoFlg picks the shown text:
    ''' 0 shows コード名称, 1 shows コード略語1 and 2 shows コード略語2. Any other value keeps shiStr from the
    ''' previous row, which starts as "".
    ''' </summary>
    Private Sub setDgvCombo2(ByVal ctlControl As DataGridView, ByVal booNull As Boolean, Optional ByVal meisyoFlg As Integer = 0)

        'コンボボックス設定

        Dim cn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim dr As NpgsqlDataReader = Nothing
        Dim cmd As NpgsqlCommand = New NpgsqlCommand
        Dim strSql As StringBuilder = New StringBuilder

        Dim shiStr As String = ""


        Dim output As New System.Data.DataTable("wTable") '表示用データテーブル

        '表示用データテーブルの設定
        output.Columns.Add("Display", GetType(String)) '表示用テキストフィールド
        output.Columns.Add("Value", GetType(String))   '値用フィールド
        output.Columns.Add("Bunrui", GetType(String))  '分類用フィールド


        strSql.Append("SELECT ""システムコード"",""コード名称"",""コード略語1"",""コード略語2"" ")
        strSql.Append("FROM ""FNコード"" WHERE ""コード種別ID"" = '" & dgvMonthlyInput.Tag & "' AND ")
        strSql.Append("'" & Format(System.DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
        strSql.Append("ORDER BY ""順序""")

        'NULL可と言う意味でのブランク行を追加する場合
        If booNull Then
            ' The blank entry lets a month cell hold "", which kensaku sets for a new
            ' facility-type record.
            output.Rows.Add("", "")
        End If

        Try

            cn.Open()

            cmd = New NpgsqlCommand(strSql.ToString, cn)
            dr = cmd.ExecuteReader(CommandBehavior.Default)

            While dr.Read

                If (meisyoFlg = 0) Then
                    shiStr = dr("コード名称").ToString.Trim

                ElseIf (meisyoFlg = 1) Then
                    shiStr = dr("コード略語1").ToString.Trim

                ElseIf (meisyoFlg = 2) Then
                    shiStr = dr("コード略語2").ToString.Trim
                End If

                ' The Bunrui column is left empty because only the display text and the system
                ' code are added.
                output.Rows.Add(shiStr, dr("システムコード").ToString.Trim)

            End While

        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally

            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If
            cn.Close()

        End Try

        Dim combo2 As New DataGridViewComboBoxColumn
        combo2 = CType(ctlControl.Columns(RETU), DataGridViewComboBoxColumn)
        combo2.DataSource = output
        combo2.ValueMember = "Value"
        combo2.DisplayMember = "Display"

    End Sub

    ''' <summary>
    ''' Entering a cell of a combo column sends F4 so its drop-down list opens at once.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvMonthlyInput.CellEnter
        If TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            SendKeys.Send("{F4}")
        End If
    End Sub

End Class

''↑↑共通処理部品　必ずFormへ貼り付けること　同項目は削除すること---------------------------------------
