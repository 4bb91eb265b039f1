Imports Ionic.Zip
Imports System.Text
Imports Npgsql
''' <summary>
''' Windows form that lists one child's billing records for the logged-in facility and lets the user
''' flag a record for re-application or cancellation, open its detail screen, or delete a version.
''' The child is picked through Frm_Serch_Jidou, which SearchJidouLoad fills. Jidou_dataSet then
''' loads every stored row of each target month into dgvJidou, tags each row with that month's
''' highest version, and keeps a stored copy of each flag beside its editable checkbox. Registering
''' compares those pairs and, between Data_Koushin_Start and Data_Koushin_End, either copies the top
''' version into version 0 of the master, code, usage and basic tables or removes version 0 again.
''' Row values must be read from the grid before Jidou_dataSet runs, because it clears and refills
''' every row.
''' </summary>
Public Class Frm_Jidou
    '------------------------------------
    '　参照ボタンリリース時　修正
    '------------------------------------

#Region "定数"
    '　児童データ用
    '------------------------------------
    '　列定数
    Private Const KAKUTEI_NO As Integer = 0    '　確定フラグ
    ''' <summary>
    ''' Column indexes into dgvJidou, in the order Jidou_dataSet adds cells. Several methods use the
    ''' bare numbers instead (0, 1, 2, 3, 5, 6, 7, 8, 9), so reordering the grid columns means
    ''' changing both these constants and those literals.
    ''' </summary>
    Private Const SEIKYUSBTCD_NO As Integer = 1 '　種別
    Private Const SEIKYUSBTNM_NO As Integer = 2 '　種別
    Private Const JIDOUNO_NO As Integer = 3 '　認定証番号
    Private Const JIDOUNM_NO As Integer = 4 '　児童氏名
    Private Const TAISHOUYM_NO As Integer = 5 '　対象年月
    Private Const SEIKYUYMD_NO As Integer = 6   '　請求年月日
    Private Const HAN_NO As Integer = 7 '　版管理
    ''' <summary>
    ''' ERRFLG_H_NO and KAGOFLG_H_NO hold the flag as loaded from the database, while ERRFLG_NO and
    ''' KAGOFLG_NO are the editable checkboxes. Registration acts only on rows where a pair differs,
    ''' and CellValidating uses the pair to tell a fresh change from the stored state.
    ''' </summary>
    Private Const ERRFLG_H_NO As Integer = 8 '　再申請フラグ（比較用）
    Private Const ERRFLG_NO As Integer = 9
    Private Const KAGOFLG_H_NO As Integer = 10 '　取消フラグ（比較用）
    Private Const KAGOFLG_NO As Integer = 11
    Private Const RIREKI_NO As Integer = 12 '　履歴コード
    Private Const SHIME_NO As Integer = 13 '　締日
    ''' <summary>
    ''' Highest HAN_NO found for the row's facility, certificate number and month. Deletion,
    ''' validation and registration compare HAN_NO against it, and registration copies from that
    ''' version when it creates version 0.
    ''' </summary>
    Private Const MAX_HAN_NO_NO As Integer = 14 '　最大版数
#End Region

    Private intHanFlg As Integer = 0

    Private intHan As Integer = 0

    Private intshimeFlg As Integer = 0

    ''' <summary>
    ''' When set to 1, dgvJidouZisseki_CellValidating returns at once without running any checks.
    ''' </summary>
    Private intjidouFlg As Integer = 0
    ''' <summary>
    ''' Timestamp written into every ER_REG_DATE, KAGO_REGDATE, CREATE_TIME and UPDATE_TIME built by
    ''' the insert and update methods. btnBaseExec_Click resets it to Now once per registration, so
    ''' all rows written in that run carry the same time. Deletion does not reset it, so its updates
    ''' reuse the value from the last registration or from form creation.
    ''' </summary>
    Private dtDate As Date = Now

    '------------------------------------------------------------------------------------
    '　フォームロード時
    '------------------------------------------------------------------------------------
    Private Sub Frm_Jidou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblBaseUserNm.Visible = True  '　ログインユーザー名表示ラベルを表示
        Me.btnBaseLogOut.Visible = True  '　ログアウトボタンを表示

        ' Restores the position that JidouMeisai saved in intLocationX and intLocationY, so
        ' switching forms keeps the window in the same place.
        Me.Location = New Point(intLocationX, intLocationY)

        '　データグリッドを自動表示にした場合ヘッダーの文字列が折り返されるのでそれを防ぐ
        For index = 0 To dgvJidou.ColumnCount - 1
            Me.dgvJidou.Columns(index).HeaderCell.Style.WrapMode = System.Windows.Forms.DataGridViewTriState.False
        Next

        '　ログインユーザーの施設情報を各項目にセットする
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO").ToString
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME").ToString
        ' Facility code and name come straight from ndrShisetsuData; the type text is whatever
        ' DSet returns for "020405" and the stored SHISETSU_SBT.
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        '　施設選択数が１の場合は施設・事業所検索ボタンを非表示
        If intShisetsuCount = 1 Then
            ' With only one facility available there is nothing to choose, so the facility search
            ' button is hidden.
            btnShisetsuKensaku.Visible = False
        End If

        'クラス年齢コンボボックスを設定
        If lblJidouCd_Kensaku.Text <> "" Then  '　認定証番号検索コントロールの中身が「空」で無いならば、該当の認定証番号で検索
            If cmbNenrei.Tag.ToString <> "" Then   '　クラス年齢コンボボックスTagが「空」でないなら
                ' The last three characters of the Tag, trimmed, become the initial class-age
                ' selection. The Tag must therefore hold at least three characters, or Substring
                ' throws.
                Call CSet(cmbNenrei, "SK0001", cmbNenrei.Tag.ToString.Substring(cmbNenrei.Tag.ToString.Length - 3).Trim, True, 0, "", False)   '　Tagに格納されている値を初期表示(クラス年齢)にする
            Else  '　クラス年齢コンボボックスTagが「空」なら
                CSet(cmbNenrei, "SK0001", "", True, 0, "", False)    'ブランク表示
            End If
            ' A certificate number already in lblJidouCd_Kensaku when the form loads causes the
            ' grid to be filled right away, using the current picker range.
            Jidou_dataSet()
        Else   '　認定証番号検索コントロールの中身が「空」なら検索しない
            CSet(cmbNenrei, "SK0001", "", True, 0, "", False)
        End If
        ' Sets the delete button from the row count, so it starts disabled when nothing was
        ' loaded.
        JidouSakujo()
        '　カレンダー表示関連
        If Not Me.DesignMode AndAlso DefaultCalendarName = "和暦" Then
            ' Under the Japanese era calendar setting, both month pickers show era, year and month
            ' instead of the default format.
            dtpKaishiYM.CustomFormat = "gg y年M月"
            dtpSyuryoYM.CustomFormat = "gg y年M月"
        End If
        ' Freezing column TAISHOUYM_NO - 1 (index 4, the child-name column) also freezes every
        ' column to its left. The flags, type, certificate number and name therefore stay visible
        ' while scrolling right.
        dgvJidou.Columns(TAISHOUYM_NO - 1).Frozen = True

    End Sub

    '------------------------------------------------------------------------------------
    '　施設・事業所検索ボタンクリック
    '------------------------------------------------------------------------------------
    Private Sub btnShisetsuKensaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShisetsuKensaku.Click

        Dim Frm_SerchShisetsu As New Frm_Serch_Shisetsu

        '　フォーム名を配列に追加
        intFormCnt = intFormCnt + 1
        ' intFormCnt and aryFormNm keep a running list of open screen names; the counter is raised
        ' before the dialog opens.
        aryFormNm(intFormCnt) = "施設・事業所検索"

        '　施設・事業所検索画面表示
        If Frm_SerchShisetsu.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' After a new facility is chosen the old child rows no longer belong to it, so the
            ' grid is emptied and detached from any data source before the new facility is shown.
            dgvJidou.Rows.Clear()     '　データグリッドをクリア
            dgvJidou.DataSource = Nothing

            '　選択した施設・事業所の情報を張り付け
            txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO").ToString
            txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME").ToString
            txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

            dgvJidou.Rows.Clear()     '　データグリッドをクリア
            ' With an empty grid, the edit, view and delete buttons stay disabled until a child is
            ' searched again.
            btnJidouSyusei.Enabled = False
            btnJidouSansho.Enabled = False
            btnSakujo.Enabled = False
        End If

    End Sub

    '------------------------------------------------------------------------------------
    '　児童検索ボタンクリック
    '------------------------------------------------------------------------------------
    Private Sub btnJidouKensaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJidouKensaku.Click

        Dim Frm_SerchJidou As New Frm_Serch_Jidou

        '　児童検索画面に入力された内容を渡す
        Frm_SerchJidou.lblJidouCd.Text = txtJidouCd.Text
        Frm_SerchJidou.lblJidouShi.Text = txtJidouShiNm.Text
        Frm_SerchJidou.lblJidouMei.Text = txtJidouMeiNm.Text
        Frm_SerchJidou.lblNenrei.Text = cmbNenrei.Text
        ' Both month bounds are passed as yyyyMM strings, matching the SHIKYUTAISYO_DATE format
        ' the queries compare against; for example, May 2024 becomes 202405.
        Frm_SerchJidou.lblTaishouYM1.Text = Format(CDate(dtpKaishiYM.Text), "yyyyMM")
        Frm_SerchJidou.lblTaishouYM2.Text = Format(CDate(dtpSyuryoYM.Text), "yyyyMM")

        '　フォーム名を配列に追加
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "児童選択"

        '　児童検索結果で１件もデータが無かったら以降の処理を行わない
        If SearchJidouLoad(Frm_SerchJidou) = False Then
            ' When SearchJidouLoad finds nothing it has already shown its message. The screen-name
            ' counter is then rolled back and the unused search form is disposed without being
            ' shown.
            intFormCnt = intFormCnt - 1
            Frm_SerchJidou.Dispose()
            Exit Sub
        End If

        '　児童選択画面を表示
        If Frm_SerchJidou.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' JidouCd of the search form carries the chosen certificate number; storing it in
            ' lblJidouCd_Kensaku makes Jidou_dataSet query that child.
            lblJidouCd_Kensaku.Text = Frm_SerchJidou.JidouCd
            Call Jidou_dataSet()        '　選択された児童の請求状況を表示
            ' Jidou_dataSet fills rows only for months inside the picker range that have data for
            ' this facility, so a chosen child can still produce an empty grid.
            If dgvJidou.RowCount = 0 Then
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Else
            ' On cancel the existing grid stays as it was, and the buttons are set again from
            ' whether it has rows.
            If dgvJidou.RowCount = 0 Then
                btnJidouSyusei.Enabled = False
                btnJidouSansho.Enabled = False
                btnSakujo.Enabled = False
            Else
                btnJidouSyusei.Enabled = True
                btnJidouSansho.Enabled = True
                Call JidouSakujo()
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------
    '　選択された児童の請求状況を表示
    '------------------------------------------------------------------------------------
    Private Sub Jidou_dataSet()

        ' Rebuilds dgvJidou for the child in lblJidouCd_Kensaku in three steps. First it reads the
        ' distinct target months in the picker range, newest first. Then, for each month, it reads
        ' every stored row of the facility, joined to that month's highest version. Finally it
        ' enables the buttons from the row count. Errors are shown and logged, and the connection
        ' is closed in Finally.
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        '　文字列を連結するためのメソッドやプロパティを定義。
        '　大量の文字列を連結する場合はパフォーマンスが向上。
        Dim sql As New StringBuilder
        Dim cmd As New NpgsqlCommand
        Dim reader As NpgsqlDataReader = Nothing
        Dim da As New NpgsqlDataAdapter

        ' aryYM collects the month strings and intYMFlg counts them. The array starts with one
        ' empty slot, which ReDim Preserve overwrites or grows as rows arrive.
        Dim aryYM As String() = New String(0) {}
        Dim intYMFlg As Integer = 0

        Try
            conn.Open()

            ' The grid is cleared before the queries run and rows are added month by month, so a
            ' failure part-way leaves only the months loaded so far.
            dgvJidou.DataSource = Nothing
            dgvJidou.Rows.Clear()     '　データグリッドをクリア

            '　選択された児童の請求対象年月を検索
            sql.Append("SELECT DISTINCT SHIKYUTAISYO_DATE ")
            sql.Append("FROM T_SEIKYUM_J_M ")
            sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            sql.Append("NINTEISHO_NO = @NINTEISHO_NO ")
            sql.Append("ORDER BY SHIKYUTAISYO_DATE DESC ")

            cmd = New NpgsqlCommand(sql.ToString(), conn)
            cmd.Parameters.AddWithValue("@NINTEISHO_NO", lblJidouCd_Kensaku.Text)
            reader = cmd.ExecuteReader(CommandBehavior.Default)

            While reader.Read()

                ' Each row enlarges the array by one; for example, three months give aryYM indexes
                ' 0 to 2 and intYMFlg = 3.
                ReDim Preserve aryYM(intYMFlg)
                aryYM(intYMFlg) = reader("SHIKYUTAISYO_DATE").ToString
                intYMFlg += 1

            End While

            ' The reader is closed before the loop below runs new commands on the same connection,
            ' because Npgsql allows only one open reader per connection.
            cmd.Dispose()
            reader.Close()

            For i As Integer = 0 To intYMFlg - 1

                sql = New StringBuilder
                ' Subquery A holds every version of the child's rows for the month, and B is
                ' joined only at MAX(HAN_NO) for the same key, so each A row gets that maximum as
                ' MAX_HAN_NO. For example, versions 0, 1 and 2 give three rows ordered 2, 1, 0,
                ' each with MAX_HAN_NO = 2. Each A row appears once per B row at the top version.
                sql.Append("SELECT A.*,B.HAN_NO AS MAX_HAN_NO ")
                sql.Append("FROM ")
                sql.Append("(")
                sql.Append("SELECT * ")
                sql.Append("FROM T_SEIKYUM_J_M ")
                sql.Append("WHERE ")
                sql.Append("SHISETSU_NO = @SHISETSU_NO AND ")
                sql.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                sql.Append("SHIKYUTAISYO_DATE ='" & aryYM(i) & "' ")
                sql.Append(") A ,T_SEIKYUM_J_M B ")
                sql.Append("WHERE ")
                sql.Append("A.SHISETSU_NO = B.SHISETSU_NO AND ")
                sql.Append("A.NINTEISHO_NO = B.NINTEISHO_NO AND ")
                sql.Append("A.SHIKYUTAISYO_DATE = B.SHIKYUTAISYO_DATE AND ")
                sql.Append("B.HAN_NO IN ")
                sql.Append("( ")
                sql.Append("SELECT MAX(HAN_NO) ")
                sql.Append("FROM T_SEIKYUM_J_M ")
                sql.Append("WHERE ")
                sql.Append("SHISETSU_NO = @SHISETSU_NO AND ")
                sql.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                sql.Append("SHIKYUTAISYO_DATE = '" & aryYM(i) & "' ")
                sql.Append(") ")
                sql.Append("ORDER BY SHIKYUTAISYO_DATE DESC,HAN_NO DESC")

                cmd = New NpgsqlCommand(sql.ToString(), conn)
                ' The same parameter names appear in both the subquery and the MAX subquery; one
                ' value per name fills every occurrence.
                cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", lblJidouCd_Kensaku.Text)
                reader = cmd.ExecuteReader(CommandBehavior.Default)

                While reader.Read()

                    ' Turns the stored month into display text: '202405' gives "2024年" plus
                    ' Format(5, "#0") plus "月", that is 2024年5月 with no leading zero. JidouMeisai
                    ' and the write methods later convert this text back with CDate and Format
                    ' "yyyyMM".
                    Dim strTaisyougetu As String = reader("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(reader("SHIKYUTAISYO_DATE").ToString.Substring(4)), "#0") & "月"
                    Dim strSeikyu_Date As String = ""
                    ' An empty SEIKYU_DATE stays an empty string instead of being passed to CDate.
                    If reader("SEIKYU_DATE").ToString <> "" Then
                        strSeikyu_Date = Format(CDate(reader("SEIKYU_DATE").ToString), "yyyy年M月d日")
                    End If

                    ' Cell order must match the column constants. ER_FLG and KAGO_FLG are added
                    ' twice: one copy keeps the loaded value and the other is edited through the
                    ' checkbox.
                    dgvJidou.Rows.Add( _
                        reader("KAKUTEI_FLG").ToString, _
                        reader("SEIKYU_SBT").ToString, _
                        DSet("025003", reader("SEIKYU_SBT").ToString, False, 0), _
                        reader("NINTEISHO_NO").ToString, _
                        reader("JIDOU_NAME").ToString, _
                        strTaisyougetu, _
                        strSeikyu_Date, _
                        reader("HAN_NO").ToString, _
                        reader("ER_FLG").ToString, _
                        reader("ER_FLG").ToString, _
                        reader("KAGO_FLG").ToString, _
                        reader("KAGO_FLG").ToString, _
                        reader("RIREKI_NO").ToString, _
                        reader("SHIME_DATE").ToString, _
                        reader("MAX_HAN_NO").ToString)

                End While

                cmd.Dispose()
                reader.Close()

            Next

            '　検索された児童の情報がデータグリッドに表示されていない場合は、ボタン制御を行わない
            If dgvJidou.RowCount = 0 Then
                btnJidouSyusei.Enabled = False
                btnJidouSansho.Enabled = False
                btnSakujo.Enabled = False
            Else
                ' Edit and view become available only when rows exist; the delete button is set
                ' separately by JidouSakujo.
                btnJidouSyusei.Enabled = True
                btnJidouSansho.Enabled = True
                Call JidouSakujo()
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The logged message is prefixed with the user ID.
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            '終了処理（リソース開放など）
            cmd.Dispose()
            conn.Close()
        End Try

    End Sub

    '------------------------------------------------------------------------------------
    '　児童修正ボタンクリック
    '------------------------------------------------------------------------------------
    Private Sub btnJidouMeisai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJidouSyusei.Click

        ' Editing is blocked only when a cancellation is both stored and still ticked. A row whose
        ' cancel tick was just added, and not yet registered, can still be opened for editing.
        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou.CurrentCell
        If dgvJidou(KAGOFLG_H_NO, CurrentCell.RowIndex).Value = 1 And dgvJidou(KAGOFLG_NO, CurrentCell.RowIndex).Value = 1 Then
            MessageBox.Show("取消チェックが付いているデータは修正を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Me.Tag carries the mode text to JidouMeisai, which passes it to the detail form and
        ' records it as the screen name.
        Me.Tag = "請求（児童明細）情報修正"
        Call JidouMeisai()
    End Sub

    '------------------------------------------------------------------------------------
    '　児童参照ボタンクリック
    '------------------------------------------------------------------------------------
    Private Sub btnJidouSansho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJidouSansho.Click

        ' View mode skips the cancellation check that the edit button applies.
        Me.Tag = "請求（児童明細）情報参照"
        Call JidouMeisai()
    End Sub

    '------------------------------------------------------------------------------------
    '　データグリッドダブルクリック
    '------------------------------------------------------------------------------------
    Private Sub dgvJidou_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvJidou.CellDoubleClick

        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou.CurrentCell
        ' Excludes the header row (RowIndex -1) and the two checkbox columns (literal 9 is
        ' ERRFLG_NO, plus KAGOFLG_NO). Ticking a checkbox by clicking therefore does not also open
        ' the detail form.
        If e.RowIndex > -1 And e.ColumnIndex <> 9 And e.ColumnIndex <> KAGOFLG_NO Then
            If dgvJidou(KAGOFLG_H_NO, CurrentCell.RowIndex).Value = 1 And dgvJidou(KAGOFLG_NO, CurrentCell.RowIndex).Value = 1 Then
                MessageBox.Show("取消チェックが付いているデータは修正を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Edit or view mode follows whether the edit button is currently enabled.
            If btnJidouSyusei.Enabled = True Then
                Me.Tag = "請求（児童明細）情報修正"
            Else
                Me.Tag = "請求（児童明細）情報参照"
            End If
            Call JidouMeisai()
        End If
    End Sub

    '------------------------------------------------------------------------------------
    '　児童明細画面表示処理（ダブルクリック、修正ボタン、参照ボタン共通）
    '------------------------------------------------------------------------------------
    Private Sub JidouMeisai()
        ' Opens Frm_Seikyu_Jidou for the current row and then closes this form. It hands over the
        ' row's values and this form's search criteria through the detail form's controls.
        ' CurrentCell must be set, since every value is read from its row.
        Dim NewFrm_SeikyuJidou As New Frm_Seikyu_Jidou

        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou.CurrentCell
        Dim sql As New StringBuilder


        '　請求明細画面への引き渡し情報をセット
        NewFrm_SeikyuJidou.txtTaishouYM1.Text = dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.txtTaishouYM2.Text = dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.txtTaishouYM3.Text = dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.txtTaishouYM4.Text = dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.lblMax_Han.Text = CStr(dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value)
        NewFrm_SeikyuJidou.lblKago.Text = CStr(dgvJidou(KAGOFLG_H_NO, CurrentCell.RowIndex).Value)
        ' Bare indexes here map to the constants: 8 = ERRFLG_H_NO, 2 = SEIKYUSBTNM_NO, 1 =
        ' SEIKYUSBTCD_NO, 7 = HAN_NO, 6 = SEIKYUYMD_NO. The type code and the version also travel
        ' in Tag.
        NewFrm_SeikyuJidou.lblErr.Text = dgvJidou(8, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.lblSeikyuSbt.Text = CStr(dgvJidou(2, CurrentCell.RowIndex).Value)
        NewFrm_SeikyuJidou.lblSeikyuSbt.Tag = dgvJidou(1, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.lblHan.Text = CStr(dgvJidou(7, CurrentCell.RowIndex).Value)
        NewFrm_SeikyuJidou.lblHan.Tag = dgvJidou(7, CurrentCell.RowIndex).Value
        NewFrm_SeikyuJidou.lblShimeDate.Text = dgvJidou(SHIME_NO, CurrentCell.RowIndex).Value.ToString
        NewFrm_SeikyuJidou.lblSeikyuYMD.Text = dgvJidou(6, CurrentCell.RowIndex).Value.ToString

        ' The detail form's child-search controls are disabled because the row already fixes the
        ' child.
        NewFrm_SeikyuJidou.txtJidouCd_Kensaku.Enabled = False
        NewFrm_SeikyuJidou.txtJidouShi_Kensaku.Enabled = False
        NewFrm_SeikyuJidou.txtJidouMei_Kensaku.Enabled = False
        NewFrm_SeikyuJidou.cmbNenrei_Kensaku.Enabled = False
        NewFrm_SeikyuJidou.btnJidouKensaku.Enabled = False

        ' Index 3 is JIDOUNO_NO, the certificate number.
        NewFrm_SeikyuJidou.txtJidouCd_Inf.Text = CStr(dgvJidou(3, CurrentCell.RowIndex).Value)

        ' The pickers' full Date values are passed as text, together with the typed search fields,
        ' so the detail form holds this screen's criteria.
        NewFrm_SeikyuJidou.lblKaishiYM.Text = CStr(Me.dtpKaishiYM.Value)
        NewFrm_SeikyuJidou.lblSyuryoYM.Text = CStr(Me.dtpSyuryoYM.Value)
        NewFrm_SeikyuJidou.lblJidouCd.Text = Me.txtJidouCd.Text
        NewFrm_SeikyuJidou.JidouShiNm.Text = Me.txtJidouShiNm.Text
        NewFrm_SeikyuJidou.JidouMeiNm.Text = Me.txtJidouMeiNm.Text
        NewFrm_SeikyuJidou.lblNenrei.Text = Me.cmbNenrei.Text
        NewFrm_SeikyuJidou.Tag = Me.Tag
        NewFrm_SeikyuJidou.lblKakuteiFlg.Text = CStr(dgvJidou(0, CurrentCell.RowIndex).Value)
        ' Index 0 is KAKUTEI_NO and index 9 is ERRFLG_NO, the current re-application checkbox,
        ' which may not be registered yet.
        NewFrm_SeikyuJidou.lblSaishinsei.Text = CStr(dgvJidou(9, CurrentCell.RowIndex).Value)
        '　フォーム名を配列に追加
        intFormCnt = intFormCnt + 1
        ' The mode text set by the caller becomes the next screen name in aryFormNm.
        aryFormNm(intFormCnt) = Me.Tag

        ' Saved so the next form can open at the same place; this form's own Load reads these same
        ' values.
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        '　請求明細画面表示
        Call NewFrm_SeikyuJidou.Show()
        ' Closing can raise CellValidating for the current cell. Setting intValivatingFlg = 1
        ' makes that handler return early, and the flag is reset to 0 right after Close.
        intValivatingFlg = 1

        Me.Close()
        intValivatingFlg = 0
    End Sub

    '------------------------------------------------------------------------------------
    '　削除ボタンクリック
    '------------------------------------------------------------------------------------
    Private Sub btnSakujo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSakujo.Click

        ' Deletes the current row's version of this child's month. A row with a stored
        ' re-application or cancellation may be deleted only as version 0. Any other row with a
        ' non-zero version must be the top version, and lastData must confirm that other data
        ' remains in that version. The writes run only when Data_Del returns True, then the grid
        ' is reloaded.
        Dim sql As New StringBuilder
        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou.CurrentCell

        '　第二版以上でないと削除を行えない
        If dgvJidou(ERRFLG_H_NO, CurrentCell.RowIndex).Value = 1 Then
            ' With the re-application flag stored, neither the top version nor any other non-zero
            ' version can be deleted, so only version 0 gets through. For example, HAN_NO 2 with
            ' MAX_HAN_NO 2 stops at the first test, and HAN_NO 1 with maximum 2 stops at the
            ' second.
            If dgvJidou(HAN_NO, CurrentCell.RowIndex).Value = dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value Then
                MessageBox.Show("再申請修正後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf dgvJidou(HAN_NO, CurrentCell.RowIndex).Value <> 0 Then
                MessageBox.Show("過去版の再申請データの為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If dgvJidou(KAGOFLG_H_NO, CurrentCell.RowIndex).Value = 1 Then
            ' Same rule for a stored cancellation flag.
            If dgvJidou(HAN_NO, CurrentCell.RowIndex).Value = dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value Then
                MessageBox.Show("取消後データが存在する為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf dgvJidou(HAN_NO, CurrentCell.RowIndex).Value <> 0 Then
                MessageBox.Show("過去版の取消データの為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' For all remaining rows, a non-zero version must equal MAX_HAN_NO; version 0 always
        ' passes this test.
        If dgvJidou(HAN_NO, CurrentCell.RowIndex).Value <> 0 And dgvJidou(HAN_NO, CurrentCell.RowIndex).Value <> dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value Then
            MessageBox.Show("最大版のデータで無い為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' lastData returns False when the selected version would be left with no other data.
        If Not lastData() Then
            MessageBox.Show("現在の版において最後の一件のデータの為、削除を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Data_Del("", "") Then

            ' Data_Koushin_Start and Data_Koushin_End bracket every write of this deletion.
            Data_Koushin_Start()

            '　T_SEIKYUM_J_M、T_SEIKYUM_JS_CODE、T_SEIKYUM_J_RIYOJ　児童情報　削除
            Delete_J(dgvJidou(HAN_NO, CurrentCell.RowIndex).Value, CurrentCell.RowIndex)

            '最新データだった場合は生成中or連請済ステータスを'0'を登録する。

            If dgvJidou(HAN_NO, CurrentCell.RowIndex).Value = 0 Then
                ' Removing a version 0 copy also clears the flag it mirrors on the top version:
                ' Update_J_M with kind 0 resets ER_FLG, and kind 1 resets KAGO_FLG. For example,
                ' version 0 with a stored re-application and MAX_HAN_NO 2 sets ER_FLG = 0 on
                ' version 2.
                If dgvJidou(ERRFLG_H_NO, CurrentCell.RowIndex).Value = 1 Then
                    Update_J_M(dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value, 0, 0, CurrentCell.RowIndex)
                End If
                If dgvJidou(KAGOFLG_H_NO, CurrentCell.RowIndex).Value = 1 Then
                    Update_J_M(dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value, 1, 0, CurrentCell.RowIndex)
                End If
            End If

            '　請求基本情報（T_SEIKYUM_KIHON）の削除
            Call Ins_Del_Kihon_Del(dgvJidou(HAN_NO, CurrentCell.RowIndex).Value, CurrentCell.RowIndex)

            Call LogClass.OutDebugLog(strUser_Id & " " & "【請求明細（児童）削除】　", "")

            Call Data_Koushin_End()

            ' Every row value has been read through CurrentCell.RowIndex before this reload, which
            ' clears and refills the grid.
            Call Jidou_dataSet()
            '　削除完了メッセージ
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub


    '------------------------------------------------------
    '　削除ボタン制御時　最後の一件のデータかチェックする(True:複数件　False:１件)
    '------------------------------------------------------
    Private Function lastData() As Boolean

        ' Returns True when deleting the selected row still leaves data in its version. Version 0
        ' and the facility-wide top version are accepted outright. Any other version needs either
        ' exactly one T_SEIKYUM_S_M row or at least one other child's T_SEIKYUM_J_M row at that
        ' version.
        Dim sql As New StringBuilder
        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou.CurrentCell
        Dim intMaxHanNO_M As Integer = 0

        Dim intMaxHanNo_S As Integer = 0
        Dim intMaxHanNo_J As Integer = 0

        '　サービス提供情報と児童情報の最大版数を比較する

        intMaxHanNo_S = Max_Han_No("T_SEIKYUM_S_M", Format(CDate(dgvJidou(5, CurrentCell.RowIndex).Value), "yyyyMM"), ndrShisetsuData("SHISETSU_NO").ToString)
        intMaxHanNo_J = Max_Han_No("T_SEIKYUM_J_M", Format(CDate(dgvJidou(5, CurrentCell.RowIndex).Value), "yyyyMM"), ndrShisetsuData("SHISETSU_NO").ToString)

        If intMaxHanNo_S > intMaxHanNo_J Then
            intMaxHanNo_M = intMaxHanNo_S
        Else
            intMaxHanNo_M = intMaxHanNo_J
        End If


        '　選択データは最大版でなくその版の他のデータが無かったら処理を抜ける
        If dgvJidou(7, CurrentCell.RowIndex).Value <> 0 And dgvJidou(7, CurrentCell.RowIndex).Value <> intMaxHanNo_M Then

            ' Index 7 is HAN_NO. JidouZisseki counts how many of the two checks found other data,
            ' and zero means the selected row is the last one in its version.
            Dim JidouZisseki As Integer = 0

            sql = New StringBuilder
            sql.Append("SELECT COUNT(*) ")
            sql.Append("FROM  T_SEIKYUM_S_M ")
            sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value), "yyyyMM") & "' AND ")
            sql.Append("HAN_NO = " & dgvJidou(7, CurrentCell.RowIndex).Value)
            ' This check adds one only when COUNT(*) is exactly 1.
            If DataCount(sql.ToString) = 1 Then
                JidouZisseki = JidouZisseki + 1
            End If

            sql = New StringBuilder
            sql.Append("SELECT COUNT(*) ")
            sql.Append("FROM  T_SEIKYUM_J_M ")
            sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value), "yyyyMM") & "' AND ")
            sql.Append("HAN_NO = " & dgvJidou(7, CurrentCell.RowIndex).Value & " AND ")
            ' Counts other children only: the selected certificate number is excluded, so the row
            ' being deleted is not counted.
            sql.Append("NINTEISHO_NO <> '" & dgvJidou(3, CurrentCell.RowIndex).Value & "'")
            If DataCount(sql.ToString) >= 1 Then
                JidouZisseki = JidouZisseki + 1
            End If

            ' For example, version 1 with top version 3, no service row and no other child gives
            ' JidouZisseki = 0, so the method returns False.
            If JidouZisseki = 0 Then
                lastData = False
            Else
                ' 複数件の場合
                lastData = True
            End If

        Else

            '　選択データが０版は可
            lastData = True

        End If
    End Function

    '------------------------------------
    '　登録ボタンクリック
    '------------------------------------
    Private Sub btnBaseExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        '　チェックフラグ
        Dim intstFlg As Integer = 0

        ' Registration needs rows on screen and at least one checkbox that differs from its stored
        ' copy.
        If dgvJidou.RowCount <= 0 Then
            MessageBox.Show("データが表示されていません。" & vbCrLf & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'チェックボックスの値が変更されているデータが１件以上あるかチェックする。

        'チェック項目用ループ
        For index = 0 To dgvJidou.RowCount - 1
            ' Any row whose re-application or cancellation checkbox differs from the loaded value
            ' is enough to proceed.
            If dgvJidou(ERRFLG_NO, index).Value <> dgvJidou(ERRFLG_H_NO, index).Value Or dgvJidou(KAGOFLG_NO, index).Value <> dgvJidou(KAGOFLG_H_NO, index).Value Then
                intstFlg = 1
                Exit For
            End If
        Next
        'チェックボックスの値が１件も変わっていない場合
        If intstFlg = 0 Then
            MessageBox.Show("チェックボックスの値が変更されたデータが存在しません。" & vbCrLf & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The writes happen only when Exec returns True, and all of them run between
        ' Data_Koushin_Start and Data_Koushin_End.
        If Exec() Then
            Data_Koushin_Start()
            ' One timestamp for the whole run, used by every insert and update below.
            dtDate = Now()
            ' Rows are processed from bottom to top, and each changed flag is handled on its own.
            ' CellValidating prevents both flags of one row from being ticked together.
            For index2 = dgvJidou.RowCount - 1 To 0 Step -1
                '　再申請変更のデータ
                If dgvJidou(ERRFLG_H_NO, index2).Value <> dgvJidou(ERRFLG_NO, index2).Value Then
                    Select Case dgvJidou(ERRFLG_NO, index2).Value
                        Case 0
                            ' Unticking re-application removes the version 0 copy from the master,
                            ' code and usage tables. It then clears ER_FLG on the top version and
                            ' deletes the version 0 basic data if nothing else uses it.
                            Call Delete_J(0, index2)
                            '　データグリッドの請求マスター用版の数字を最大版に更新する
                            Call Update_J_M(dgvJidou(MAX_HAN_NO_NO, index2).Value, 0, 0, index2)

                            '　請求基本情報（T_SEIKYUM_KIHON）の登録
                            Call Ins_Del_Kihon_Check(0, index2)

                        ' Ticking re-application copies the top version into a new version 0 with
                        ' the amounts kept (sign flag 0) and ER_FLG = 1. It then sets ER_FLG = 1
                        ' on the top version and replaces the version 0 basic data with a copy of
                        ' the top version's.
                        Case 1
                            '　請求マスターT_SEIKYUM_J_M、請求詳細T_SEIKYUM_JS_CODE、T_SEIKYUM_J_RIYOJに新しいデータをインサート
                            Call Insert_J_M(dgvJidou(MAX_HAN_NO_NO, index2).Value, 0, 1, 0, index2)                 '　請求マスターInsert（T_SEIKYUM_J_M）
                            Call Insert_J_S(dgvJidou(MAX_HAN_NO_NO, index2).Value, 0, index2)                 '　請求詳細（児童コード）Insert（T_SEIKYUM_JS_CODE）
                            Call Insert_J_R(dgvJidou(MAX_HAN_NO_NO, index2).Value, 0, index2)                 '　利用実績（児童）Insert（T_SEIKYUM_J_RIYOJ）

                            '　データグリッドの請求マスター用版の数字を最大版に更新する
                            Call Update_J_M(dgvJidou(MAX_HAN_NO_NO, index2).Value, 0, 1, index2)

                            '　請求基本情報（T_SEIKYUM_KIHON）の登録
                            Call Ins_Del_Kihon_Check(1, index2)

                    End Select
                End If
                '　取消フラグ変更のデータ
                If dgvJidou(KAGOFLG_H_NO, index2).Value <> dgvJidou(KAGOFLG_NO, index2).Value Then
                    Select Case dgvJidou(KAGOFLG_NO, index2).Value
                        ' Unticking cancellation works like the re-application case, but resets
                        ' KAGO_FLG on the top version.
                        Case 0

                            Call Delete_J(0, index2)
                            '　データグリッドの請求マスター用版の数字を最大版に更新する
                            Call Update_J_M(dgvJidou(MAX_HAN_NO_NO, index2).Value, 1, 0, index2)
                            '　請求基本情報（T_SEIKYUM_KIHON）の登録
                            Call Ins_Del_Kihon_Check(0, index2)
                        ' Ticking cancellation creates version 0 with sign flag 1. Current amounts
                        ' become 0, already-billed amounts go into the SUMI columns, and their
                        ' negatives go into SAGAKU. Code rows get KINGAKU 0 with SAGAKU =
                        ' -KINGAKU, and KAGO_FLG = 1 is set on both versions.
                        Case 1

                            '　請求マスターT_SEIKYUM_J_M、請求詳細T_SEIKYUM_JS_CODE、T_SEIKYUM_J_RIYOJに新しいデータをインサート
                            Call Insert_J_M(dgvJidou(MAX_HAN_NO_NO, index2).Value, 1, 1, 1, index2)                 '　請求マスターInsert（T_SEIKYUM_J_M）
                            Call Insert_J_S(dgvJidou(MAX_HAN_NO_NO, index2).Value, 1, index2)                 '　請求詳細（児童コード）Insert（T_SEIKYUM_JS_CODE）
                            Call Insert_J_R(dgvJidou(MAX_HAN_NO_NO, index2).Value, 1, index2)                 '　利用実績（児童）Insert（T_SEIKYUM_J_RIYOJ）

                            '　データグリッドの請求マスター用版の数字を最大版に更新する
                            Call Update_J_M(dgvJidou(MAX_HAN_NO_NO, index2).Value, 1, 1, index2)
                            '　請求基本情報（T_SEIKYUM_KIHON）の登録
                            Call Ins_Del_Kihon_Check(1, index2)
                    End Select
                End If
            Next index2

            ' Copies each checkbox into its stored column so the grid agrees with the database
            ' until the reload below replaces it.
            For index3 = dgvJidou.RowCount - 1 To 0 Step -1
                If dgvJidou(ERRFLG_H_NO, index3).Value <> dgvJidou(ERRFLG_NO, index3).Value Then
                    dgvJidou(ERRFLG_H_NO, index3).Value = dgvJidou(ERRFLG_NO, index3).Value
                End If
                If dgvJidou(KAGOFLG_H_NO, index3).Value <> dgvJidou(KAGOFLG_NO, index3).Value Then
                    dgvJidou(KAGOFLG_H_NO, index3).Value = dgvJidou(KAGOFLG_NO, index3).Value
                End If
            Next index3

            Data_Koushin_End()
            Call Jidou_dataSet()
            ' The message tells the user to open the new version 0 re-application data and
            ' register it again.
            MessageBox.Show("登録が完了しました。" _
            + vbCrLf + "再申請を行った場合は、０版の再申請データを開いて再登録を行ってください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Only half-width digits and Backspace reach txtJidouCd, and every other key is swallowed.
    ''' txtBox_SingleQuatation also handles this box's KeyPress.
    ''' </summary>
    Private Sub txtInPut_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJidouCd.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c  ' 半角数値のみ許可

            Case Chr(Keys.Back)  ' バックスペース(バックスペースを許可しないとエラーになる)

            Case Else
                e.Handled = True
        End Select
    End Sub

    '----------------------------------------------------------------
    '　認定証番号Leave
    '----------------------------------------------------------------
    Private Sub txtJidouCd_Leave(sender As Object, e As EventArgs) Handles txtJidouCd.Leave
        If txtJidouCd.Text <> "" Then
            ' Pads the certificate number to 13 digits; for example, 12345 becomes 0000000012345.
            ' Text of 13 or more characters is left unchanged.
            txtJidouCd.Text = txtJidouCd.Text.PadLeft(13, "0") '認定証番号が13桁でなかったら左側を0で補う
        End If
    End Sub

    ''' <summary>
    ''' For the two checkbox columns (9 = ERRFLG_NO, plus KAGOFLG_NO), a click is committed at once.
    ''' The cell's Value then already holds the new tick when CellValidating runs and when
    ''' registration compares the columns.
    ''' </summary>
    Private Sub dgvJidou_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJidou.CurrentCellDirtyStateChanged
        If dgvJidou.CurrentCellAddress.X = 9 Or dgvJidou.CurrentCellAddress.X = KAGOFLG_NO Then
            If dgvJidou.IsCurrentCellDirty Then
                dgvJidou.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enforces the checkbox rules when a changed checkbox cell is left. Ticking either flag needs
    ''' KAKUTEI_NO = "1", HAN_NO equal to MAX_HAN_NO and the other flag unticked. Unticking needs
    ''' HAN_NO equal to MAX_HAN_NO or 0. e.Cancel keeps the focus in the cell after the message.
    ''' </summary>
    Private Sub dgvJidouZisseki_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvJidou.CellValidating
        If intjidouFlg = 1 Then Exit Sub
        ' Skipped for header positions and while JidouMeisai closes the form.
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Or intValivatingFlg = 1 Then Exit Sub

        Dim sql As New StringBuilder

        ' Column 9 is ERRFLG_NO and 8 is ERRFLG_H_NO. The checks run only when the tick differs
        ' from the stored value, so returning to the stored state needs no check.
        If dgvJidou.CurrentCellAddress.X = 9 And dgvJidou(8, e.RowIndex).Value <> dgvJidou(9, e.RowIndex).Value Then
            If dgvJidou(e.ColumnIndex, e.RowIndex).Value = 1 Then
                ' A row whose confirmation flag is "0" cannot be flagged, and the next test also
                ' requires the top version. For example, KAKUTEI "1", HAN_NO 1 and MAX_HAN_NO 2 is
                ' refused.
                If dgvJidou(0, e.RowIndex).Value = "0" Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" _
                            + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf Not (dgvJidou(0, e.RowIndex).Value = "1" And dgvJidou(7, e.RowIndex).Value = dgvJidou(MAX_HAN_NO_NO, e.RowIndex).Value) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" _
                            + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf dgvJidou(KAGOFLG_NO, e.RowIndex).Value = 1 Then
                    MessageBox.Show("再申請と取消の両方にチェックが入っています。" _
                      + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf dgvJidou(e.ColumnIndex, e.RowIndex).Value = 0 Then
                ' Unticking is allowed on the top version or on version 0. For example, HAN_NO 0
                ' with maximum 2 passes, while HAN_NO 1 with maximum 2 is refused.
                If Not (dgvJidou(7, e.RowIndex).Value = dgvJidou(MAX_HAN_NO_NO, e.RowIndex).Value Or dgvJidou(7, e.RowIndex).Value = 0) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" _
                           + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' Same rules for the cancellation column, with ERRFLG_NO (9) as the conflicting flag.
        If dgvJidou.CurrentCellAddress.X = KAGOFLG_NO And dgvJidou(KAGOFLG_H_NO, e.RowIndex).Value <> dgvJidou(KAGOFLG_NO, e.RowIndex).Value Then
            If dgvJidou(e.ColumnIndex, e.RowIndex).Value = 1 Then
                If dgvJidou(0, e.RowIndex).Value = "0" Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" _
                           + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf Not (dgvJidou(0, e.RowIndex).Value = "1" And dgvJidou(7, e.RowIndex).Value = dgvJidou(MAX_HAN_NO_NO, e.RowIndex).Value) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" _
                           + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                ElseIf dgvJidou(9, e.RowIndex).Value = 1 Then
                    MessageBox.Show("再申請と取消の両方にチェックが入っています。" _
                      + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf dgvJidou(e.ColumnIndex, e.RowIndex).Value = 0 Then
                If Not (dgvJidou(7, e.RowIndex).Value = dgvJidou(MAX_HAN_NO_NO, e.RowIndex).Value Or dgvJidou(7, e.RowIndex).Value = 0) Then
                    MessageBox.Show("このデータはチェックボックスの値を変更することができません。" _
                           + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        '　再申請チェック変更のステータス制御（実績が入っていた場合に請求されている状態から更正しようと思うデータの確定フラグを０とし、
        '　再申請フラグを１に更新し、０版は請求なのに実績が取消できている現象を抑える。０版には再申請フラグを０に変更し、最新版の再申請データは
        '　更正のままなのでそこは０に変更しないと取消できてしまい矛盾が生じる）　再申請の取消を行いたい場合は再申請をはずして登録（0版データは確定フラグ０　再申請フラグ０へ更新）
        '　しないとこの処理を抜けない。
        '　（0版.再申請=0，0版.取消=0，再申請=1：　再申請時：失敗)
        '　取消を行いたい場合も同じ
        If dgvJidou(9, e.RowIndex).Value = 0 And dgvJidou(8, e.RowIndex).Value = 1 And dgvJidou(KAGOFLG_NO, e.RowIndex).Value = 1 And dgvJidou(KAGOFLG_H_NO, e.RowIndex).Value = 0 Then
            ' Switching a stored re-application straight to cancellation in one registration is
            ' refused: ER stored as 1 and now 0, while KAGO stored as 0 and now 1. The unticked
            ' re-application must be registered first.
            MessageBox.Show("再申請を取消に変更する場合は、再申請チェックを外してから" _
                   + vbCrLf + "一度登録を行い、その後、取消を行ってください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
            Exit Sub
        End If

        ' The reverse switch, where a stored cancellation is unticked while re-application is
        ' ticked, is refused the same way.
        If dgvJidou(9, e.RowIndex).Value = 1 And dgvJidou(8, e.RowIndex).Value = 0 And dgvJidou(KAGOFLG_NO, e.RowIndex).Value = 0 And dgvJidou(KAGOFLG_H_NO, e.RowIndex).Value = 1 Then
            MessageBox.Show("取消を再申請に変更する場合は、取消チェックを外してから" _
                   + vbCrLf + "一度登録を行い、その後、再申請を行ってください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End If
    End Sub

    '------------------------------------------------------------------------------------
    '　児童データ取得
    '------------------------------------------------------------------------------------
    Private Function SearchJidouLoad(ByVal FrmSerchJidou As Frm_Serch_Jidou) As Boolean

        ' Fills the search form's grid with the distinct children of the current facility whose
        ' records match the criteria in its labels. It returns False, after a message, when
        ' nothing matches or an error occurs. Parameters are added to cmd while the SQL text is
        ' still being built, and they bind when the command executes.
        FrmSerchJidou.dgvJidou.Rows.Clear()     '　データグリッドをクリア
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        '　文字列を連結するためのメソッドやプロパティを定義。
        '　大量の文字列を連結する場合はパフォーマンスが向上。
        Dim sql As New StringBuilder
        Dim cmd As New NpgsqlCommand
        Dim reader As NpgsqlDataReader = Nothing
        Dim da As New NpgsqlDataAdapter
        Try
            conn.Open()

            '　施設選択項目にて選択された施設の児童情報を検索
            sql.Append("SELECT DISTINCT NINTEISHO_NO,JIDOU_NAME,NINTEI_KBN,JIDOU_SEINEN_DATE ")
            sql.Append("FROM T_SEIKYUM_J_M ")
            sql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
            cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
            If FrmSerchJidou.lblNenrei.Text <> "" Then
                ' The first character of the class-age text, read as a number and padded to two
                ' digits, is matched against CLASS_KBN; for example, a text starting with 3 gives
                ' '03'. A non-digit first character makes CInt throw, which lands in the Catch.
                sql.Append("CLASS_KBN = '" & Format(CInt(FrmSerchJidou.lblNenrei.Text.Substring(0, 1).ToString), "00") & "' AND ")
            End If
            sql.Append("SHIKYUTAISYO_DATE BETWEEN '" & FrmSerchJidou.lblTaishouYM1.Text & "' AND '" & FrmSerchJidou.lblTaishouYM2.Text & "' ")
            If FrmSerchJidou.lblJidouCd.Text <> "" Then
                sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", FrmSerchJidou.lblJidouCd.Text)
            End If

            If FrmSerchJidou.lblJidouShi.Text <> "" And FrmSerchJidou.lblJidouMei.Text = "" Then
                ' The kana name is split at its first space: the part up to and including the
                ' space is the family name, and the rest is the given name. Input is converted to
                ' katakana and then to narrow width before the partial LIKE match. If a stored
                ' name has no space, strpos gives 0, so the family part is empty and the given
                ' part is the whole name.
                sql.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @JIDOU_SHI || '%' ")
                cmd.Parameters.AddWithValue("@JIDOU_SHI", StrConv(StrConv(FrmSerchJidou.lblJidouShi.Text, VbStrConv.Katakana), VbStrConv.Narrow))
            ElseIf FrmSerchJidou.lblJidouShi.Text = "" And FrmSerchJidou.lblJidouMei.Text <> "" Then
                sql.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @JIDOU_MEI || '%' ")
                cmd.Parameters.AddWithValue("@JIDOU_MEI", StrConv(StrConv(FrmSerchJidou.lblJidouMei.Text, VbStrConv.Katakana), VbStrConv.Narrow))
            ElseIf FrmSerchJidou.lblJidouShi.Text <> "" And FrmSerchJidou.lblJidouMei.Text <> "" Then
                sql.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @JIDOU_SHI || '%' ")
                sql.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @JIDOU_MEI || '%' ")
                cmd.Parameters.AddWithValue("@JIDOU_SHI", StrConv(StrConv(FrmSerchJidou.lblJidouShi.Text, VbStrConv.Katakana), VbStrConv.Narrow))
                cmd.Parameters.AddWithValue("@JIDOU_MEI", StrConv(StrConv(FrmSerchJidou.lblJidouMei.Text, VbStrConv.Katakana), VbStrConv.Narrow))
            End If

            sql.Append("ORDER BY NINTEISHO_NO")
            cmd.CommandText = sql.ToString()
            cmd.Connection = conn
            reader = cmd.ExecuteReader(CommandBehavior.Default)

            ' HasRows is checked before reading, so an empty result can show its message and
            ' return False without the search form ever being shown.
            If Not reader.HasRows Then

                ' An empty search also empties this form's grid and disables its buttons.
                dgvJidou.Rows.Clear()     '　データグリッドをクリア
                btnJidouSyusei.Enabled = False
                btnJidouSansho.Enabled = False
                btnSakujo.Enabled = False

                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            While reader.Read()

                ' Each child is listed once per distinct combination of certificate number, name,
                ' NINTEI_KBN and birth date, sorted by certificate number. NINTEI_KBN is displayed
                ' through DSet.
                FrmSerchJidou.dgvJidou.Rows.Add( _
                    reader("NINTEISHO_NO").ToString, _
                    reader("JIDOU_NAME").ToString, _
                    DSet("022001", reader("NINTEI_KBN").ToString, False, 2), _
                    reader("JIDOU_SEINEN_DATE").ToString)

            End While
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        Finally
            '終了処理（リソース開放など）
            cmd.Dispose()
            ' The reader is still Nothing when the failure came before ExecuteReader, hence the
            ' check.
            If Not reader Is Nothing Then
                reader.Close()
            End If
            conn.Close()
        End Try
    End Function

    '----------------------------------------------------------------
    '　データグリッド行選択時
    '----------------------------------------------------------------
    Private Sub dgvJidou_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvJidou.SelectionChanged
        ' Every selection change re-evaluates the delete button.
        Call JidouSakujo()

    End Sub
    '------------------------------------------------------------
    '　削除ボタンの制御
    '------------------------------------------------------------
    Private Sub JidouSakujo()

        ' Delete is enabled whenever the grid has rows; the per-row rules are checked only when
        ' the button is pressed.
        If dgvJidou.RowCount = 0 Then
            btnSakujo.Enabled = False
        Else
            btnSakujo.Enabled = True
        End If

    End Sub

    '------------------------------------------------------------------------------------
    '　テキストボックスＫｅｙＰｒｅｓｓ
    '------------------------------------------------------------------------------------
    Private Sub txtBox_SingleQuatation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShisetsuCd.KeyPress, _
    txtShisetsuNm.KeyPress, _
    txtShisetsuKb.KeyPress, _
    txtJidouCd.KeyPress, _
    txtJidouShiNm.KeyPress, _
    txtJidouMeiNm.KeyPress

        ' Rejects both the ASCII apostrophe and the full-width ’ in these boxes;
        ' txtShisetsuCd.Text is later placed inside a quoted SQL literal in Ins_Del_Kihon_Del.
        If CStr(e.KeyChar) = "'" Or CStr(e.KeyChar) = "’" Then
            e.Handled = True
        End If
    End Sub

    '------------------------------------------------------
    '　請求マスター情報登録(T_SEIKYUM_J_M)
    '　数値入力パラメーター
    '　 1.版数
    '　 2.種類フラグ（0:再申請　1:取消）
    '　 3.フラグ値
    '　 4.符号フラグ
    '　 5.データグリッド行
    '------------------------------------------------------
    Friend Sub Insert_J_M(ByVal intHan As Integer, ByVal inrKindFlg As Integer, ByVal intFlg As String, ByVal intHugoFlg As Integer, ByVal intCnt As Integer)

        ' Creates version 0 of one child's master row by INSERT ... SELECT from version intHan,
        ' for the facility, month and certificate number of grid row intCnt. The new row gets
        ' RIREKI_NO 1, SEIKYU_SBT '02', no billing or closing date and KAKUTEI_FLG 0. The INSERT
        ' has no column list, so the SELECT items must stay in the table's column order, including
        ' the bare 0 after TASHIKEIGENN.
        Dim sql As New StringBuilder
        Dim FUTAN_GAKU As String = ""
        Dim FUTANGAKU_SHI As String = ""
        Dim M_FUTAN_GAKU As String = ""
        Dim M_FUTANGAKU_SHI As String = ""
        Dim S_FUTAN_GAKU As String = ""

        Dim KOUTEIKAKAKU_JIDOU As String = ""
        Dim KYUHUGAKU_JIDOU As String = ""
        Dim ENCHOUGAKU_JIDOU As String = ""
        Dim ITIJIGAKU_JIDOU As String = ""
        Dim JYOSEIGAKU_JIDOU As String = ""
        Dim SONOTAGAKU_JIDOU As String = ""
        Dim SEIKYUGOUKEIGAKU_JIDOU As String = ""
        Dim SEIKYUGOUKEIGAKU_JOSEI_JIDOU As String = ""
        Dim SUMI_KYUFUHI_JIDOU As String = ""
        Dim SUMI_JOSEIGAKU_JIDOU As String = ""
        Dim SUMI_SONOTAGAKU_JIDOU As String = ""
        Dim SUMI_GOUKEIGAKU_JIDOU As String = ""
        Dim SUMI_KOUTEIKAKAKU As String = ""
        Dim SUMI_FUTAN_GAKU As String = ""
        Dim SUMI_S_FUTAN_GAKU As String = ""

        Dim SAGAKU_KYUFUHI_JIDOU As String = ""
        Dim SAGAKU_JOSEIGAKU_JIDOU As String = ""
        Dim SAGAKU_SONOTAGAKU_JIDOU As String = ""
        Dim SAGAKU_GOUKEIGAKU_JIDOU As String = ""
        Dim SAGAKU_KOUTEIKAKAKU As String = ""
        Dim SAGAKU_FUTAN_GAKU As String = ""
        Dim SAGAKU_S_FUTAN_GAKU As String = ""

        ' Each amount variable holds SQL text. With sign flag 0 it holds the column name, so the
        ' source value is copied; otherwise it holds a literal. M_FUTAN_GAKU and M_FUTANGAKU_SHI
        ' are copied in both cases.
        If intHugoFlg = 0 Then

            M_FUTAN_GAKU = "M_FUTAN_GAKU"
            M_FUTANGAKU_SHI = "M_FUTANGAKU_SHI"
            FUTAN_GAKU = "FUTAN_GAKU"
            FUTANGAKU_SHI = "FUTANGAKU_SHI"
            S_FUTAN_GAKU = "S_FUTAN_GAKU"
            KOUTEIKAKAKU_JIDOU = "KOUTEIKAKAKU_JIDOU"
            KYUHUGAKU_JIDOU = "KYUHUGAKU_JIDOU"
            ENCHOUGAKU_JIDOU = "ENCHOUGAKU_JIDOU"
            ITIJIGAKU_JIDOU = "ITIJIGAKU_JIDOU"
            JYOSEIGAKU_JIDOU = "JYOSEIGAKU_JIDOU"
            SONOTAGAKU_JIDOU = "SONOTAGAKU_JIDOU"
            SEIKYUGOUKEIGAKU_JIDOU = "SEIKYUGOUKEIGAKU_JIDOU"
            SEIKYUGOUKEIGAKU_JOSEI_JIDOU = "SEIKYUGOUKEIGAKU_JOSEI_JIDOU"
            SUMI_KYUFUHI_JIDOU = "SUMI_KYUFUHI_JIDOU"
            SUMI_JOSEIGAKU_JIDOU = "SUMI_JOSEIGAKU_JIDOU"
            SUMI_SONOTAGAKU_JIDOU = "SUMI_SONOTAGAKU_JIDOU"
            SUMI_GOUKEIGAKU_JIDOU = "SUMI_GOUKEIGAKU_JIDOU"
            SUMI_KOUTEIKAKAKU = "SUMI_KOUTEIKAKAKU"
            SUMI_FUTAN_GAKU = "SUMI_FUTAN_GAKU"
            SUMI_S_FUTAN_GAKU = "SUMI_S_FUTAN_GAKU"
            SAGAKU_KYUFUHI_JIDOU = "SAGAKU_KYUFUHI_JIDOU"
            SAGAKU_JOSEIGAKU_JIDOU = "SAGAKU_JOSEIGAKU_JIDOU"
            SAGAKU_SONOTAGAKU_JIDOU = "SAGAKU_SONOTAGAKU_JIDOU"
            SAGAKU_GOUKEIGAKU_JIDOU = "SAGAKU_GOUKEIGAKU_JIDOU"
            SAGAKU_KOUTEIKAKAKU = "SAGAKU_KOUTEIKAKAKU"
            SAGAKU_FUTAN_GAKU = "SAGAKU_FUTAN_GAKU"
            SAGAKU_S_FUTAN_GAKU = "SAGAKU_S_FUTAN_GAKU"

        Else

            M_FUTAN_GAKU = "M_FUTAN_GAKU"
            M_FUTANGAKU_SHI = "M_FUTANGAKU_SHI"
            ' Assigning 0 to these String variables stores the text "0", which goes into the SQL
            ' as a numeric literal.
            FUTAN_GAKU = 0
            FUTANGAKU_SHI = 0
            S_FUTAN_GAKU = 0
            KOUTEIKAKAKU_JIDOU = 0
            KYUHUGAKU_JIDOU = 0
            ENCHOUGAKU_JIDOU = 0
            ITIJIGAKU_JIDOU = 0
            JYOSEIGAKU_JIDOU = 0
            SONOTAGAKU_JIDOU = 0
            SEIKYUGOUKEIGAKU_JIDOU = 0
            SEIKYUGOUKEIGAKU_JOSEI_JIDOU = 0
            ' Already-billed amounts come from Sagaku_Set2 for each column of this child and
            ' month. Each result must convert with CInt, because the SAGAKU values below are their
            ' negatives; for example, 12000 gives -12000.
            SUMI_KYUFUHI_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "KYUHUGAKU_JIDOU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SUMI_JOSEIGAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "JYOSEIGAKU_JIDOU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SUMI_SONOTAGAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "SONOTAGAKU_JIDOU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SUMI_GOUKEIGAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "SEIKYUGOUKEIGAKU_JIDOU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SUMI_KOUTEIKAKAKU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "KOUTEIKAKAKU_JIDOU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SUMI_FUTAN_GAKU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "FUTAN_GAKU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SUMI_S_FUTAN_GAKU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM"), "", "T_SEIKYUM_J_M", "S_FUTAN_GAKU", 0, dgvJidou(JIDOUNO_NO, intCnt).Value)
            SAGAKU_KYUFUHI_JIDOU = 0 - CInt(SUMI_KYUFUHI_JIDOU)
            SAGAKU_JOSEIGAKU_JIDOU = 0 - CInt(SUMI_JOSEIGAKU_JIDOU)
            SAGAKU_SONOTAGAKU_JIDOU = 0 - CInt(SUMI_SONOTAGAKU_JIDOU)
            SAGAKU_GOUKEIGAKU_JIDOU = 0 - CInt(SUMI_GOUKEIGAKU_JIDOU)
            SAGAKU_KOUTEIKAKAKU = 0 - CInt(SUMI_KOUTEIKAKAKU)
            SAGAKU_FUTAN_GAKU = 0 - CInt(SUMI_FUTAN_GAKU)
            SAGAKU_S_FUTAN_GAKU = 0 - CInt(SUMI_S_FUTAN_GAKU)
        End If

        sql = New StringBuilder
        sql.Append("INSERT INTO T_SEIKYUM_J_M ")
        sql.Append("SELECT ")
        sql.Append("NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq') AS SEIKYUMEISAI_JIDOU_PK,")
        sql.Append("SHISETSU_NO,")
        sql.Append("SHIKYUTAISYO_DATE,")
        sql.Append("0 AS HAN_NO,")
        sql.Append("NINTEISHO_NO,")
        sql.Append("JIDOU_NO,")
        sql.Append("1 AS RIREKI_NO,")
        sql.Append("SEIKYUBAITAI_KBN,")
        sql.Append("'02' AS SEIKYU_SBT,")
        sql.Append("NULL AS SEIKYU_DATE,")
        sql.Append("S_SEIKYU_DATE,")
        sql.Append("NULL AS SHIME_DATE,")
        sql.Append("0 AS KAKUTEI_FLG,")
        ' Kind 0 sets ER_FLG from intFlg and copies the cancellation columns; kind 1 sets KAGO_FLG
        ' and copies the re-application columns. A flag of 1 is stamped with dtDate, and a flag of
        ' 0 gets a NULL date.
        If inrKindFlg = 0 Then
            If intFlg = 0 Then
                sql.Append("0 AS ER_FLG,")
                sql.Append("NULL AS ER_REG_DATE,")
            Else
                sql.Append("1 AS ER_FLG,")
                sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS ER_REG_DATE,")
            End If
            sql.Append("KAGO_FLG,")
            sql.Append("KAGO_REGDATE,")
        Else
            sql.Append("ER_FLG,")
            sql.Append("ER_REG_DATE,")
            If intFlg = 0 Then
                sql.Append("0 AS KAGO_FLG,")
                sql.Append("NULL AS KAGO_REGDATE,")
            Else
                sql.Append("1 AS KAGO_FLG,")
                sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS KAGO_REGDATE,")
            End If
        End If
        ' DEL_FLG is forced to 0 for the new row.
        sql.Append("0 AS DEL_FLG,")
        sql.Append("SEIKYUPRINT_DATE,")
        sql.Append("KYUHUTUCHIPRINT_DATE,")
        sql.Append("KAGOPRINT_DATE,")
        sql.Append("HOGOSYA_NAME,")
        sql.Append("HOGOSYA_KANA_NAME,")
        sql.Append("JIDOU_NAME,")
        sql.Append("JIDOU_KANA_NAME,")
        sql.Append("JIDOU_SEINEN_DATE,")
        sql.Append("CLASS_KBN,")
        sql.Append("NYUSHO_DATE,")
        sql.Append("TAISHO_DATE,")
        sql.Append("NINTEI_KBN,")
        sql.Append("HOIKUHITSUYORYO_KBN,")
        sql.Append("CLASS_NENREI,")
        sql.Append("NENREI,")
        sql.Append("NENREI_KBN,")
        sql.Append("HOSOKUKYUHU,")
        sql.Append("TASHIKEIGENN,")
        sql.Append("0,")
        sql.Append("FUTAN_KBN,")
        sql.Append("FUTAN_KBN_KUNI,")
        sql.Append(M_FUTAN_GAKU & ",")
        sql.Append(M_FUTANGAKU_SHI & ",")
        sql.Append(FUTAN_GAKU & ",")
        sql.Append(FUTANGAKU_SHI & ",")
        sql.Append(S_FUTAN_GAKU & ",")
        sql.Append(KOUTEIKAKAKU_JIDOU & ",")
        sql.Append(KYUHUGAKU_JIDOU & ",")
        sql.Append(ENCHOUGAKU_JIDOU & ",")
        sql.Append(ITIJIGAKU_JIDOU & ",")
        sql.Append(JYOSEIGAKU_JIDOU & ",")
        sql.Append(SONOTAGAKU_JIDOU & ",")
        sql.Append(SEIKYUGOUKEIGAKU_JIDOU & ",")
        sql.Append(SEIKYUGOUKEIGAKU_JOSEI_JIDOU & ",")
        sql.Append(SUMI_KYUFUHI_JIDOU & ",")
        sql.Append(SUMI_JOSEIGAKU_JIDOU & ",")
        sql.Append(SUMI_SONOTAGAKU_JIDOU & ",")
        sql.Append(SUMI_GOUKEIGAKU_JIDOU & ",")
        sql.Append(SUMI_KOUTEIKAKAKU & ",")
        sql.Append(SUMI_FUTAN_GAKU & ",")
        sql.Append(SUMI_S_FUTAN_GAKU & ",")
        sql.Append(SAGAKU_KYUFUHI_JIDOU & ",")
        sql.Append(SAGAKU_JOSEIGAKU_JIDOU & ",")
        sql.Append(SAGAKU_SONOTAGAKU_JIDOU & ",")
        sql.Append(SAGAKU_GOUKEIGAKU_JIDOU & ",")
        sql.Append(SAGAKU_KOUTEIKAKAKU & ",")
        sql.Append(SAGAKU_FUTAN_GAKU & ",")
        sql.Append(SAGAKU_S_FUTAN_GAKU & ",")
        sql.Append("M_AZUKARI_KBN,")
        sql.Append("AZUKARI_KBN,")
        sql.Append("AZUKARI_KEI,")
        sql.Append("BUNEN_KBN,")
        sql.Append("JUGYOUINWAKJIDOU_KBN,")
        sql.Append("SHOGAIJI_KBN,")
        sql.Append("KOTEISANTEI_SHUBETU,")
        sql.Append("TOKUREI_GAITOU_JIYU,")
        sql.Append("SEIKYU_MEISAI_KBN,")
        sql.Append("RIYOU_NISSU,")
        sql.Append("NULL AS DISABLED_FLG,")
        ' Audit columns take dtDate and the current user, with single quotes in the user name
        ' doubled for the SQL literal. The version columns take strMasterVer and strSeikyuVer.
        sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sql.Append("'" & strUser_Id & "' AS CREATE_USER_ID,")
        sql.Append("'" & strUser_Name.Replace("'", "''") & "' AS CREATE_USER_NAME,")
        sql.Append("'" & strUser_Id & "' AS UPDATE_USER_ID,")
        sql.Append("'" & strUser_Name.Replace("'", "''") & "' AS UPDATE_USER_NAME,")
        sql.Append("'" & strMasterVer & "' AS VERSION,")
        sql.Append("'" & strSeikyuVer & "' AS S_VERSION,")
        sql.Append("YOBI_01,")
        sql.Append("YOBI_02,")
        sql.Append("YOBI_03,")
        sql.Append("YOBI_04,")
        sql.Append("YOBI_05 ")
        sql.Append("FROM T_SEIKYUM_J_M ")
        ' The source is version intHan for this facility, month and certificate number, with the
        ' grid's month text converted back to yyyyMM. Every source row that matches is copied.
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
        sql.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
        sql.Append("HAN_NO = " & intHan)

        ' Data_Koushin runs the statement; its result is not checked here.
        Call Data_Koushin(sql.ToString)

    End Sub

    '----------------------------------------------------------------------------------------------
    '　請求明細（児童）　児童コード情報（T_SEIKYUM_JS_CODE）Insert
    '　数値入力パラメーター
    '　 1.版数
    '　 2.符号フラグ
    '　 3.データグリッド行
    '----------------------------------------------------------------------------------------------
    Friend Sub Insert_J_S(ByVal intHan As Integer, ByVal intHugoFlg As Integer, ByVal intCnt As Integer)

        ' Copies this child's code rows of version intHan into version 0 with RIREKI_NO 1, no
        ' billing date and DEL_FLG 0, keeping each row's KYUHUSHUBETU, MEISAI_NO and SEIKYUCD.
        ' This insert names its target columns, so the SELECT items pair with that list by
        ' position.
        Dim sql As New StringBuilder

        '　T_SEIKYUM_JS_CODE
        sql = New StringBuilder
        sql.Append("INSERT INTO T_SEIKYUM_JS_CODE ")
        sql.Append(" ( ")
        sql.Append("SEIKYUMEISAI_JIDOUCD_PK,")
        sql.Append("SHISETSU_NO,")
        sql.Append("RIREKI_NO,")
        sql.Append("SEIKYU_DATE,")
        sql.Append("SHIKYUTAISYO_DATE,")
        sql.Append("HAN_NO,")
        sql.Append("NINTEISHO_NO,")
        sql.Append("JIDOU_NO,")
        sql.Append("DEL_FLG,")
        sql.Append("KYUHUSHUBETU,")
        sql.Append("MEISAI_NO,")
        sql.Append("SEIKYUCD,")
        sql.Append("KINGAKU,")
        sql.Append("SHIKYUJISSEKI,")
        sql.Append("SAGAKU,")
        sql.Append("DISABLED_FLG,")
        sql.Append("CREATE_TIME,")
        sql.Append("UPDATE_TIME,")
        sql.Append("CREATE_USER_ID,")
        sql.Append("CREATE_USER_NAME,")
        sql.Append("UPDATE_USER_ID,")
        sql.Append("UPDATE_USER_NAME,")
        sql.Append("VERSION,")
        sql.Append("S_VERSION,")
        sql.Append("YOBI_01,")
        sql.Append("YOBI_02,")
        sql.Append("YOBI_03,")
        sql.Append("YOBI_04,")
        sql.Append("YOBI_05,")
        sql.Append("YOBI_06,")
        sql.Append("YOBI_07,")
        sql.Append("YOBI_08,")
        sql.Append("YOBI_09,")
        sql.Append("YOBI_10 ")
        sql.Append(" )( ")
        sql.Append("SELECT ")
        sql.Append("NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq') AS SEIKYUMEISAI_JIDOUCD_PK,")
        sql.Append("SHISETSU_NO,")
        sql.Append("1 AS RIREKI_NO,")
        sql.Append("NULL AS SEIKYU_DATE,")
        sql.Append("SHIKYUTAISYO_DATE,")
        sql.Append("0 AS HAN_NO,")
        sql.Append("NINTEISHO_NO,")
        sql.Append("JIDOU_NO,")
        sql.Append("0 AS DEL_FLG,")
        sql.Append("KYUHUSHUBETU,")
        sql.Append("MEISAI_NO,")
        sql.Append("SEIKYUCD,")
        ' Sign flag 0 copies KINGAKU, SHIKYUJISSEKI and SAGAKU unchanged. Otherwise the new
        ' KINGAKU is 0, SHIKYUJISSEKI receives the old KINGAKU and SAGAKU its negative; for
        ' example, 5000 becomes 0, 5000 and -5000.
        If intHugoFlg = 0 Then
            sql.Append("KINGAKU,")
            sql.Append("SHIKYUJISSEKI,")
            sql.Append("SAGAKU,")
        Else
            sql.Append("0,")
            sql.Append("KINGAKU,")
            sql.Append("-KINGAKU,")
        End If
        sql.Append("DISABLED_FLG,")
        sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sql.Append("'" & strUser_Id & "' AS CREATE_USER_ID,")
        sql.Append("'" & strUser_Name.Replace("'", "''") & "' AS CREATE_USER_NAME,")
        sql.Append("'" & strUser_Id & "' AS UPDATE_USER_ID,")
        sql.Append("'" & strUser_Name.Replace("'", "''") & "' AS UPDATE_USER_NAME,")
        sql.Append("'" & strMasterVer & "' AS VERSION,")
        sql.Append("'" & strSeikyuVer & "' AS S_VERSION,")
        sql.Append("YOBI_01,")
        sql.Append("YOBI_02,")
        sql.Append("YOBI_03,")
        sql.Append("YOBI_04,")
        sql.Append("YOBI_05,")
        sql.Append("YOBI_06,")
        sql.Append("YOBI_07,")
        sql.Append("YOBI_08,")
        sql.Append("YOBI_09,")
        sql.Append("YOBI_10 ")
        sql.Append("FROM T_SEIKYUM_JS_CODE ")
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
        sql.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
        sql.Append("HAN_NO = " & intHan)
        sql.Append(" ) ")
        Call Data_Koushin(sql.ToString)

    End Sub

    '----------------------------------------------------------------------------------------------
    '　請求明細（児童）　利用実績（T_SEIKYUM_J_RIYOJ）Insert
    '　数値入力パラメーター
    '　 1.版数
    '　 2.符号フラグ
    '　 3.データグリッド行
    '----------------------------------------------------------------------------------------------
    Friend Sub Insert_J_R(ByVal intHan As Integer, ByVal intHugoFlg As Integer, ByVal intCnt As Integer)

        ' Copies this child's usage rows of version intHan into version 0 with RIREKI_NO 1 and no
        ' billing date; DEL_FLG and the per-day columns are copied as they are. There is no column
        ' list, so the SELECT order must match the table.
        Dim sql As New StringBuilder

        '　T_SEIKYUM_J_RIYOJ
        sql.Append("INSERT INTO T_SEIKYUM_J_RIYOJ ")
        sql.Append("SELECT ")
        sql.Append("NEXTVAL('t_seikyum_j_riyoj_seikyumeisai_jisseki_cd_pk_seq') AS SEIKYUMEISAI_JISSEKI_CD_PK,")
        sql.Append("SHISETSU_NO,")
        sql.Append("1 AS RIREKI_NO,")
        sql.Append("NULL AS SEIKYU_DATE,")
        sql.Append("SHIKYUTAISYO_DATE,")
        sql.Append("0 AS HAN_NO,")
        sql.Append("NINTEISHO_NO,")
        sql.Append("JIDOU_NO,")
        sql.Append("DEL_FLG,")
        sql.Append("AZUKARI_SBT,")

        ' Generates the per-day columns for suffixes _1 to _31, eight columns per day and 248 in
        ' all, in the same order for every day.
        For i As Integer = 0 To 30
            sql.Append("JISSEKI_YOUBI_" & i + 1 & ",")
            sql.Append("JISSEKI_KAISHOKBN_" & i + 1 & ",")
            sql.Append("JISSEKI_RIYOU_ST_TIME_" & i + 1 & ",")
            sql.Append("JISSEKI_RIYOU_ED_TIME_" & i + 1 & ",")
            sql.Append("JISSEKI_ASA_" & i + 1 & ",")
            sql.Append("JISSEKI_YUU_" & i + 1 & ",")
            sql.Append("JISSEKI_HOKA_" & i + 1 & ",")
            sql.Append("JISSEKI_AZUKARI_" & i + 1 & ",")
        Next

        sql.Append("DISABLED_FLG,")
        sql.Append("STD_FLG,")
        sql.Append("SUT_ASA_FLG,")
        sql.Append("MAX_ASA_ENCHO,")
        sql.Append("SUT_YU_FLG,")
        sql.Append("MAX_YU_ENCHO,")
        sql.Append("KYUJITSU_SHOUGAIJI_FLG,")
        sql.Append("OVER_8H_KAISU,")
        sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sql.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sql.Append("'" & strUser_Id & "' AS CREATE_USER_ID,")
        sql.Append("'" & strUser_Name.Replace("'", "''") & "' AS CREATE_USER_NAME,")
        sql.Append("'" & strUser_Id & "' AS UPDATE_USER_ID,")
        sql.Append("'" & strUser_Name.Replace("'", "''") & "' AS UPDATE_USER_NAME,")
        sql.Append("'" & strMasterVer & "' AS VERSION,")
        sql.Append("'" & strSeikyuVer & "' AS S_VERSION,")
        sql.Append("YOBI_01,")
        sql.Append("YOBI_02,")
        sql.Append("YOBI_03,")
        sql.Append("YOBI_04,")
        sql.Append("YOBI_05,")
        sql.Append("YOBI_06,")
        sql.Append("YOBI_07,")
        sql.Append("YOBI_08,")
        sql.Append("YOBI_09,")
        sql.Append("YOBI_10 ")
        sql.Append("FROM T_SEIKYUM_J_RIYOJ ")
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
        sql.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
        sql.Append("HAN_NO = " & intHan)
        Call Data_Koushin(sql.ToString)

    End Sub

    '------------------------------------------------------
    '　請求マスター情報(T_SEIKYUM_J_M)　データ更新
    '　数値入力パラメーター
    '　 1.版数
    '　 2.種類フラグ（0:再申請　1:取消）
    '　 3.フラグ値
    '　 4.データグリッド行
    '------------------------------------------------------
    Friend Sub Update_J_M(ByVal intHan As Integer, ByVal inrKindFlg As Integer, ByVal intFlg As Integer, ByVal intCnt As Integer)
        ' Sets one flag, plus the update audit columns, on rows of version intHan for this
        ' facility, month and child. Kind 0 targets ER_FLG and ER_REG_DATE, and kind 1 targets
        ' KAGO_FLG and KAGO_REGDATE. A flag of 1 stamps dtDate and a flag of 0 clears the date;
        ' any other kind leaves sql1 empty, so only the audit columns change.
        Dim sql As New StringBuilder
        Dim FlagSql As New StringBuilder
        Dim sql1 As New StringBuilder

        If inrKindFlg = 0 Then
            If intFlg = 0 Then
                sql1.Append("ER_FLG = " & intFlg & ", ")
                sql1.Append("ER_REG_DATE = NULL,")
            Else
                sql1.Append("ER_FLG = " & intFlg & ", ")
                sql1.Append("ER_REG_DATE = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            End If
        ElseIf inrKindFlg = 1 Then
            If intFlg = 0 Then
                sql1.Append("KAGO_FLG = " & intFlg & ", ")
                sql1.Append("KAGO_REGDATE = NULL,")
            Else
                sql1.Append("KAGO_FLG = " & intFlg & ", ")
                sql1.Append("KAGO_REGDATE = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            End If
        End If

        sql.Append("UPDATE ")
        sql.Append("T_SEIKYUM_J_M SET ")
        sql.Append(sql1.ToString)
        sql.Append("UPDATE_TIME = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
        sql.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
        sql.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "',")
        sql.Append("VERSION = '" & strMasterVer & "',")
        sql.Append("S_VERSION = '" & strSeikyuVer & "' ")
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
        sql.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
        sql.Append("HAN_NO = " & intHan)

        Call Data_Koushin(sql.ToString)

    End Sub

    '------------------------------------------------------
    '　請求マスター 児童情報(T_SEIKYUM_J_M)データ削除　
    '　数値入力パラメーター
    '　 1.版数
    '　 2.データグリッド行
    '------------------------------------------------------
    Friend Sub Delete_J(ByVal intHan As Integer, ByVal intCnt As Integer)

        ' Removes one version of this child's month from the master table, then the code table,
        ' then the usage table. Each later delete runs only when Data_Koushin reports success for
        ' the one before it. Registration passes version 0 when undoing a flag, and the delete
        ' button passes the row's own version.
        Dim sql As New StringBuilder

        sql.Append("DELETE ")
        sql.Append("FROM T_SEIKYUM_J_M ")
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
        sql.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
        sql.Append("HAN_NO = " & intHan)

        If Data_Koushin(sql.ToString) Then
            '　請求マスターの児童情報削除が完了した場合、児童コード情報削除実行

            Dim sql1 As New StringBuilder
            sql1.Append("DELETE ")
            sql1.Append("FROM T_SEIKYUM_JS_CODE ")
            sql1.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            sql1.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
            sql1.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
            sql1.Append("HAN_NO = " & intHan)

            If Data_Koushin(sql1.ToString) Then
                '　児童コード情報削除が完了した場合、利用実績情報削除実行
                Dim sql2 As New StringBuilder
                sql2.Append("DELETE ")
                sql2.Append("FROM T_SEIKYUM_J_RIYOJ ")
                sql2.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                sql2.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, intCnt).Value), "yyyyMM") & "' AND ")
                sql2.Append("NINTEISHO_NO = '" & dgvJidou(JIDOUNO_NO, intCnt).Value & "' AND ")
                sql2.Append("HAN_NO = " & intHan)

                Call Data_Koushin(sql2.ToString)
            End If
        End If
    End Sub
    '------------------------------------------------------
    '　請求基本情報 削除　
    '　数値入力パラメーター
    '　 1.版数
    '　 2.データグリッド行
    '　請求基本情報を削除する
    '------------------------------------------------------
    Friend Sub Delete_Kihon(ByVal intHan As Integer, ByVal intCnt As Integer)
        ' Deletes the facility's basic row for the month and version, for all children at once.
        ' The cell at column 0 only supplies row index intCnt.
        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou(0, intCnt)
        Dim sql As New StringBuilder

        sql.Append("DELETE ")
        sql.Append("FROM T_SEIKYUM_KIHON ")
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value), "yyyyMM") & "' AND ")
        sql.Append("HAN_NO = " & intHan)
        '　請求基本情報を削除
        Call Data_Koushin(sql.ToString)

    End Sub

    '------------------------------------------------------
    '　請求基本情報の削除・追加判定
    '------------------------------------------------------
    Private Sub Ins_Del_Kihon_Check(ByVal intCheckFlg As Integer, ByVal intCnt As Integer)
        ' Flag 0 removes version 0 basic data only when nothing else uses it, and both version
        ' branches call the same method. Flag 1 replaces version 0 basic data with a copy of the
        ' row's MAX_HAN_NO version, deleting first so the copy does not add to an existing version
        ' 0 row.
        Dim sql As New StringBuilder

        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou(0, intCnt)
        If intCheckFlg = 0 Then
            If dgvJidou(HAN_NO, CurrentCell.RowIndex).Value = 0 Then
                '　基本請求情報の削除
                Call Ins_Del_Kihon_Del(0, intCnt)
            Else
                '　基本請求情報の削除
                Call Ins_Del_Kihon_Del(0, intCnt)
            End If
        Else
            '　基本請求情報の削除
            Call Delete_Kihon(0, intCnt)

            '　基本請求情報の追加
            Call Insert_Kihon(dgvJidou(MAX_HAN_NO_NO, CurrentCell.RowIndex).Value, intCnt)
        End If

    End Sub

    '------------------------------------------------------
    '　他のデータが無い場合に請求基本情報を削除する
    '　数値入力パラメーター
    '　 1.版数
    '　 2.データグリッド行
    '------------------------------------------------------
    Private Sub Ins_Del_Kihon_Del(ByVal intHan As Integer, ByVal intCnt As Integer)

        ' Deletes the basic row of version intHan only when no other child's master row and no
        ' service row exist for that facility, month and version. For example, if a version 0
        ' service row exists, intSyukei becomes 1 and the basic data stays.
        Dim sql As New StringBuilder

        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou(0, intCnt)

        Dim intSyukei As Integer = 0

        '　請求マスター児童

        sql = New StringBuilder
        sql.Append("SELECT COUNT(*) ")
        sql.Append("FROM T_SEIKYUM_J_M ")
        sql.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value), "yyyyMM") & "' AND ")
        sql.Append("HAN_NO = " & intHan & " AND ")
        sql.Append("NINTEISHO_NO <> '" & dgvJidou(JIDOUNO_NO, CurrentCell.RowIndex).Value & "'")
        If DataCount(sql.ToString) >= 1 Then
            intSyukei = 1
        End If

        'サービス提供情報マスター
        sql = New StringBuilder
        sql.Append("SELECT COUNT(*) ")
        sql.Append("FROM T_SEIKYUM_S_M ")
        ' This count takes the facility code from txtShisetsuCd while the other queries use
        ' ndrShisetsuData; both are filled from ndrShisetsuData on load and after a facility is
        ' chosen.
        sql.Append("WHERE SHISETSU_NO ='" & txtShisetsuCd.Text & "' AND ")
        sql.Append("SHIKYUTAISYO_DATE ='" & Format(CDate(dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value), "yyyyMM") & "' AND ")
        sql.Append("HAN_NO = " & intHan)
        If DataCount(sql.ToString) >= 1 Then intSyukei = 1

        If intSyukei = 0 Then
            '　基本請求情報の削除
            Call Delete_Kihon(intHan, intCnt)
        End If

    End Sub

    '------------------------------------------------------
    '　請求基本情報のデータを作成する
    '　数値入力パラメーター
    '　 1.版数
    '　 2.データグリッド行
    '　請求基本（T_SEIKYUM_KIHON）Insert
    '------------------------------------------------------
    Friend Sub Insert_Kihon(ByVal intHan As Integer, ByVal intCnt As Integer)
        ' Copies the facility's basic row of version intHan into version 0 with RIREKI_NO 1 and
        ' DEL_FLG 0, keeping the remaining columns and stamping the audit columns. No column list
        ' is given, so the SELECT order must match the table.
        Dim CurrentCell As System.Windows.Forms.DataGridViewCell = Me.dgvJidou(0, intCnt)

        Dim sqlB As New StringBuilder

        sqlB.Append("INSERT INTO T_SEIKYUM_KIHON ")
        sqlB.Append("SELECT ")
        sqlB.Append("NEXTVAL('t_seikyum_kihon_seikyumeisai_pk_seq') AS SEIKYUMEISAI_PK,")
        sqlB.Append("SHISETSU_NO,")
        sqlB.Append("SHIKYUTAISYO_DATE,")
        sqlB.Append("0 AS HAN_NO,")
        sqlB.Append("SEIKYUBAITAI_KBN,")
        sqlB.Append("SEIKYUSAKI_SICHOSONCD,")
        sqlB.Append("TIIKI_KBN,")
        sqlB.Append("1 AS RIREKI_NO,")
        sqlB.Append("0 AS DEL_FLG,")
        sqlB.Append("JIGYOUSHO_SHUBETSU_CD,")
        sqlB.Append("KOURITSU_KBN,")
        sqlB.Append("GESSHO_JIDOU1_HON,")
        sqlB.Append("GESSHO_JIDOU2_HON,")
        sqlB.Append("GESSHO_JIDOU3_HON,")
        sqlB.Append("GESSHO_JIDOU1_BUN,")
        sqlB.Append("GESSHO_JIDOU2_BUN,")
        sqlB.Append("GESSHO_JIDOU3_BUN,")
        sqlB.Append("KAISHONISSU1_HON,")
        sqlB.Append("KAISHONISSU2_HON,")
        sqlB.Append("KAISHONISSU3_HON,")
        sqlB.Append("KAISHONISSU1_BUN,")
        sqlB.Append("KAISHONISSU2_BUN,")
        sqlB.Append("KAISHONISSU3_BUN,")
        sqlB.Append("TEIIN1_HON,")
        sqlB.Append("TEIIN2_HON,")
        sqlB.Append("TEIIN3_HON,")
        sqlB.Append("TEIIN1_BUN,")
        sqlB.Append("TEIIN2_BUN,")
        sqlB.Append("TEIIN3_BUN,")
        sqlB.Append("TEIIN_KBN1_HON,")
        sqlB.Append("TEIIN_KBN2_HON,")
        sqlB.Append("TEIIN_KBN3_HON,")
        sqlB.Append("TEIIN_KBN1_BUN,")
        sqlB.Append("TEIIN_KBN2_BUN,")
        sqlB.Append("TEIIN_KBN3_BUN,")
        sqlB.Append("KAISHOTIME_1_WEEKDAY_START,")
        sqlB.Append("KAISHOTIME_1_WEEKDAY_END,")
        sqlB.Append("KAISHOTIME_1_MON_START,")
        sqlB.Append("KAISHOTIME_1_MON_END,")
        sqlB.Append("KAISHOTIME_1_TUE_START,")
        sqlB.Append("KAISHOTIME_1_TUE_END,")
        sqlB.Append("KAISHOTIME_1_WED_START,")
        sqlB.Append("KAISHOTIME_1_WED_END,")
        sqlB.Append("KAISHOTIME_1_THU_START,")
        sqlB.Append("KAISHOTIME_1_THU_END,")
        sqlB.Append("KAISHOTIME_1_FRI_START,")
        sqlB.Append("KAISHOTIME_1_FRI_END,")
        sqlB.Append("KAISHOTIME_1_SUT_START,")
        sqlB.Append("KAISHOTIME_1_SUT_END,")
        sqlB.Append("KAISHOTIME_1_SUN_START,")
        sqlB.Append("KAISHOTIME_1_SUN_END,")
        sqlB.Append("KAISHOTIME_23_WEEKDAY_START,")
        sqlB.Append("KAISHOTIME_23_WEEKDAY_END,")
        sqlB.Append("KAISHOTIME_23_SUT_START,")
        sqlB.Append("KAISHOTIME_23_SUT_END,")
        sqlB.Append("KAISHOTIME_23_SUN_START,")
        sqlB.Append("KAISHOTIME_23_SUN_END,")
        sqlB.Append("STDTIME_23_WEEKDAY_START,")
        sqlB.Append("STDTIME_23_WEEKDAY_END,")
        sqlB.Append("STDTIME_23_SUT_START,")
        sqlB.Append("STDTIME_23_SUT_END,")
        sqlB.Append("STDTIME_23_SUN_START,")
        sqlB.Append("STDTIME_23_SUN_END,")
        sqlB.Append("SHORTTIME_23_WEEKDAY_START,")
        sqlB.Append("SHORTTIME_23_WEEKDAY_END,")
        sqlB.Append("SHORTTIME_23_SUT_START,")
        sqlB.Append("SHORTTIME_23_SUT_END,")
        sqlB.Append("SHORTTIME_23_SUN_START,")
        sqlB.Append("SHORTTIME_23_SUN_END,")
        sqlB.Append("DISABLED_FLG,")
        sqlB.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sqlB.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sqlB.Append("'" & strUser_Id & "' AS CREATE_USER_ID,")
        sqlB.Append("'" & strUser_Name.Replace("'", "''") & "' AS CREATE_USER_NAME,")
        sqlB.Append("'" & strUser_Id & "' AS UPDATE_USER_ID,")
        sqlB.Append("'" & strUser_Name.Replace("'", "''") & "' AS UPDATE_USER_NAME,")
        sqlB.Append("'" & strMasterVer & "' AS VERSION,")
        sqlB.Append("'" & strSeikyuVer & "' AS S_VERSION,")
        sqlB.Append("YOBI_01,")
        sqlB.Append("YOBI_02,")
        sqlB.Append("YOBI_03,")
        sqlB.Append("YOBI_04,")
        sqlB.Append("YOBI_05 ")
        sqlB.Append("FROM T_SEIKYUM_KIHON ")
        sqlB.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sqlB.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvJidou(TAISHOUYM_NO, CurrentCell.RowIndex).Value), "yyyyMM") & "' AND ")
        sqlB.Append("HAN_NO = " & intHan)
        Call Data_Koushin(sqlB.ToString)


    End Sub

    ''' <summary>
    ''' Snaps the start month to its first day; for example, 2024/05/17 becomes 2024/05/01. The
    ''' assignment raises ValueChanged once more, but the value no longer changes, so the chain
    ''' stops there.
    ''' </summary>
    Private Sub dtpKaishiYM_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpKaishiYM.ValueChanged
        '　日付を月初日に揃える
        dtpKaishiYM.Value = CDate(Format(dtpKaishiYM.Value, "yyyy/MM") & "/01")

    End Sub

    ''' <summary>
    ''' Same first-of-month snapping for the end month, so the yyyyMM range used in the queries
    ''' covers whole months.
    ''' </summary>
    Private Sub dtpSyuryoYM_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSyuryoYM.ValueChanged
        '　日付を月初日に揃える
        dtpSyuryoYM.Value = CDate(Format(dtpSyuryoYM.Value, "yyyy/MM") & "/01")
    End Sub

End Class
