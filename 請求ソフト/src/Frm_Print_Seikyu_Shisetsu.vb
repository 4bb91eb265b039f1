Option Explicit On

Imports Npgsql
Imports System.Text

''' <summary>
''' Dialog for printing facility billing statements. It lists the billed editions (HAN_NO) of
''' T_SEIKYUM_S_M for one facility and one target month. For each ticked row it stamps the print
''' date and starts P_SK002.exe. The month of the last search is kept in DISPLAY_YEAR_MONTH as
''' yyyy/MM, so a later change of the picker can be detected before printing.
''' </summary>
Public Class Frm_Print_Seikyu_Shisetsu
    Inherits Frm_Base_Sub

    ''' <summary>
    ''' 表示している請求処理対象年月
    ''' </summary>
    ''' <remarks></remarks>
    Dim DISPLAY_YEAR_MONTH As String = System.DateTime.Today.ToString("yyyy/MM")

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Frm_Print_Seikyu_Shisetsu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'ベース側ヘッダー
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        ' The warning text takes the search button's caption with full-width spaces removed, so
        ' the message names the button as the user sees it. It stays hidden until
        ' dtpTaishouYM_CloseUp finds an unsearched month.
        lblWarn.Text = "対象年月が編集されています。" & vbCrLf & Me.btnKikanKensaku.Text.Replace("　", "") & "ボタンを押下してデータを再表示してください。"
        ' Assigning the picker raises dtpTaishouYM_ValueChanged, which snaps the value to the
        ' first day of the month.
        dtpTaishouYM.Value = Now

        '施設情報
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        ' ndrShisetsuData is the shared current-facility row. btnShisetsuKensaku_Click reads it
        ' again after the search dialog returns OK, so these three boxes always reflect whatever
        ' that row holds.
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)

        '施設数が1つの場合、施設検索ボタン非表示
        If intShisetsuCount = 1 Then
            Me.btnShisetsuKensaku.Visible = False
        End If

        '印刷ボタン、使用不可設定
        Me.btnExec.Enabled = False

        'カレンダーリセット
        Me.lblWarn.Visible = False

        ' The Japanese-era display format is applied only at run time, not in the designer.
        If Not Me.DesignMode Then
            '和暦の形式の定義
            If DefaultCalendarName = "和暦" Then
                dtpTaishouYM.CustomFormat = ("gg y年M月")
            End If
        End If

    End Sub

    ''' <summary>
    ''' 【印刷】ボタン押下：選択された版ごとに請求印刷日を記録し、P_SK002 を起動する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' Counts the ticked rows so that the "select at least one" message appears only when
        ' nothing was ticked.
        Dim intSelectRecCount As Integer = 0
        ' Passed as the sixth quoted argument. A missing key gives Nothing, which concatenates as
        ' an empty quoted string.
        Dim CityCode As String = System.Configuration.ConfigurationManager.AppSettings("CityCode")

        ' Each ticked row is handled on its own: update the print date, then start the report. If
        ' an update fails, the loop stops, so rows already handled stay printed and later rows are
        ' skipped.
        For intChkCount As Integer = 0 To Me.dgvShisetsu.Rows.Count - 1
            'チェックボックスが"1"の場合
            If Me.dgvShisetsu.Rows(intChkCount).Cells(0).Value.ToString() = "True" Then

                ' Column 0 holds a Boolean, so its text form "True" marks a ticked row.
                intSelectRecCount += 1
                ' The cell indexes follow the Rows.Add order in btnKikanKensaku_Click: 0 check, 1
                ' print date, 2 HAN_NO, 3 amount, 4 yyyyMM month.
                Dim strTaishouYM As String = Me.dgvShisetsu.Rows(intChkCount).Cells(4).Value.ToString()
                Dim strHanNo As String = Me.dgvShisetsu.Rows(intChkCount).Cells(2).Value.ToString()

                'T_SEIKYUM_S_Mを更新(SHISETSU)：未印刷の版だけ印刷日を記録する
                Dim strSql As New StringBuilder
                strSql.Append("UPDATE ")
                strSql.Append("T_SEIKYUM_S_M SET ")
                strSql.Append("SEIKYUPRINT_DATE = @SEIKYUPRINT_DATE, ")
                strSql.Append("UPDATE_TIME = @UPDATE_TIME, ")
                strSql.Append("UPDATE_USER_NAME = @UPDATE_USER_NAME, ")
                strSql.Append("UPDATE_USER_ID = @UPDATE_USER_ID, ")
                strSql.Append("VERSION = @VERSION, ")
                strSql.Append("S_VERSION = @S_VERSION ")
                strSql.Append("WHERE ")
                strSql.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")
                ' HAN_NO is cast to text so it can be compared with the string read from the grid
                ' cell.
                strSql.Append("AND CAST(HAN_NO AS VARCHAR) = @HAN_NO ")
                strSql.Append("AND SHISETSU_NO = @SHISETSU_NO ")
                ' The IS NULL condition keeps the first print date. Reprinting an already printed
                ' edition changes no row but still starts the report below.
                strSql.Append("AND SEIKYUPRINT_DATE IS NULL")

                ' An update session is opened per row and closed by Data_Koushin_End once that
                ' row's update succeeds.
                If Not Data_Koushin_Start() Then
                    Exit Sub
                End If
                Dim command As New NpgsqlCommand(strSql.ToString(), ncnConn_Koushin)
                command.Parameters.AddWithValue("@SEIKYUPRINT_DATE", System.DateTime.Today)
                command.Parameters.AddWithValue("@UPDATE_TIME", System.DateTime.Now)
                ' If(x, "") sends an empty string instead of a null parameter when the shared user
                ' or version value is Nothing.
                command.Parameters.AddWithValue("@UPDATE_USER_NAME", If(strUser_Name, ""))
                command.Parameters.AddWithValue("@UPDATE_USER_ID", If(strUser_Id, ""))
                command.Parameters.AddWithValue("@VERSION", If(strMasterVer, ""))
                command.Parameters.AddWithValue("@S_VERSION", If(strSeikyuVer, ""))
                command.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", strTaishouYM)
                command.Parameters.AddWithValue("@HAN_NO", strHanNo)
                command.Parameters.AddWithValue("@SHISETSU_NO", Me.txtShisetsuCd.Text)

                '請求印刷日を更新
                If Not Data_Koushin(command) Then
                    ' On failure neither this row's report nor any later row is started.
                    Exit Sub
                End If
                '更新終了関数
                Data_Koushin_End()

                ' 施設番号、YYYYMM、施設種別、版、接続文字列、CITY_CODE の順に引用符付きで渡す
                Dim Args As String = String.Format("{0} {1} {2} {3} {4} {5}", """" & Me.txtShisetsuCd.Text & """", """" & strTaishouYM & """", """" & ndrShisetsuData.Item("SHISETSU_SBT").ToString & """", """" & strHanNo & """", """" & DBCONNECTION & """", """" & CityCode & """")
                ' Logs the user, month and edition for each statement sent to print.
                LogClass.OutDebugLog(strUser_Id & " 【請求明細書（施設）印刷】　対象年月：" & strTaishouYM & "　版：" & strHanNo, "")

                ' Process.Start does not wait, so ticking several rows runs several P_SK002
                ' processes at once. An example argument line is "F01" "202405" "1" "2"
                ' "<connection>" "<city>".
                Process.Start(Application.StartupPath + "/P_SK002.exe", Args)
            End If
        Next

        ' Reached after the loop whether or not any report was started, so the message is shown
        ' only when nothing was ticked.
        If intSelectRecCount = 0 Then
            MessageBox.Show("1件以上のデータを選択してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' 【戻る】ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' 【検索】ボタン（施設検索）押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click

        Dim frm_Shisetsu As New Frm_Serch_Shisetsu

        ' Records the dialog title in the shared aryFormNm list at the next intFormCnt index
        ' before the dialog opens.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        ' On cancel the grid and the facility fields stay as they were.
        If frm_Shisetsu.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

            ' 前の施設の行なので一覧をクリアし、再検索させる
            Me.dgvShisetsu.Rows.Clear()

            '選択された施設データを保持する
            Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
            Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
            Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
            ' The grid was just emptied, so printing and select-all stay off until the next period
            ' search.
            Me.btnExec.Enabled = False
            Me.btnZenSentaku.Enabled = False
            Me.btnZenSentaku.Text = "全選択"

        End If
        ' Disposed on both the OK and the cancel path.
        frm_Shisetsu.Dispose()

    End Sub

    ''' <summary>
    ''' 【検索】ボタン（期間検索）押下：対象年月の施設の請求明細（版ごと）を一覧表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnKikanKensaku_Click(sender As Object, e As EventArgs) Handles btnKikanKensaku.Click

        Me.dgvShisetsu.Rows.Clear()

        ' Records the searched month so dtpTaishouYM_CloseUp can later tell whether the picker has
        ' moved away from the rows on screen.
        DISPLAY_YEAR_MONTH = Format(dtpTaishouYM.Value, "yyyy/MM")

        ' This read-only connection is separate from ncnConn_Koushin, which btnExec_Click uses for
        ' updates.
        Dim ConPostgre As New NpgsqlConnection(DBCONNECTION)
        Dim dsPostgre As New NpgsqlCommand
        Dim drPostgre As NpgsqlDataReader = Nothing
        Dim strSql As New System.Text.StringBuilder

        Try

            ConPostgre.Open()

            ' 請求済み（SEIKYU_DATE あり）の版を新しい順に表示する
            strSql.Append("SELECT HAN_NO,SEIKYUGOUKEIGAKU_SISETU,SEIKYUPRINT_DATE ")
            strSql.Append("FROM T_SEIKYUM_S_M ")
            strSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
            ' Only editions that have a billing date are listed, so unbilled editions cannot be
            ' printed from here.
            strSql.Append("AND SEIKYU_DATE IS NOT NULL ")
            strSql.Append("AND SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE ")
            strSql.Append("ORDER BY HAN_NO DESC")

            dsPostgre = New NpgsqlCommand(strSql.ToString(), ConPostgre)
            dsPostgre.Parameters.AddWithValue("@SHISETSU_NO", Me.txtShisetsuCd.Text)
            ' The month is compared as yyyyMM text; for example, a picker value of 2024/05/01
            ' becomes "202405".
            dsPostgre.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", dtpTaishouYM.Value.ToString("yyyyMM"))

            drPostgre = dsPostgre.ExecuteReader(CommandBehavior.Default)

            ' Exit Sub still runs the Finally block but skips the RowCount check at the end, which
            ' is why the buttons are set here.
            If Not drPostgre.HasRows Then
                '行数ゼロの場合
                Me.btnExec.Enabled = False
                Me.btnZenSentaku.Enabled = False
                Me.btnZenSentaku.Text = "全選択"
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.lblWarn.Visible = False
                Exit Sub
            End If

            'データグリッドビューに表示
            Do While drPostgre.Read()
                ' 印刷済みの版は未選択、未印刷の版は選択状態で表示する
                Me.dgvShisetsu.Rows.Add(drPostgre("SEIKYUPRINT_DATE").ToString = "", _
                                        drPostgre("SEIKYUPRINT_DATE").ToString, _
                                        drPostgre("HAN_NO").ToString, _
                                        KinGakuChk(drPostgre("SEIKYUGOUKEIGAKU_SISETU")).ToString, _
                                        dtpTaishouYM.Value.ToString("yyyyMM"))
            Loop

            ' Each row was added with its checkbox True when SEIKYUPRINT_DATE is null (its
            ' ToString is empty), so unprinted editions come preselected and printed ones come
            ' unticked.
            Me.btnExec.Enabled = True
            ' The caption is reset even though some rows are already ticked, so the next click
            ' ticks every row.
            Me.btnZenSentaku.Text = "全選択"

            'カレンダーリセット
            Me.lblWarn.Visible = False

        Catch ex As Exception
            ' Rows added before the error stay in the grid, and the print button keeps its earlier
            ' state.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Runs on every path, including the no-rows Exit Sub, releasing the command, reader
            ' and connection.
            dsPostgre.Dispose()
            If drPostgre IsNot Nothing Then
                drPostgre.Close()
            End If

            ConPostgre.Close()
        End Try

        ' Select-all is enabled exactly when the grid has at least one row.
        If dgvShisetsu.RowCount <= 0 Then
            btnZenSentaku.Enabled = False
        Else
            btnZenSentaku.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' ダイアログ「全選択」ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnZenSentaku_Click(sender As Object, e As EventArgs) Handles btnZenSentaku.Click

        ' The caption itself is the toggle state: "全選択" ticks every row and switches to "全解除", and
        ' the reverse unticks all.
        If btnZenSentaku.Text = "全選択" Then
            For i As Integer = 0 To dgvShisetsu.RowCount - 1
                dgvShisetsu.Item(0, i).Value = True
            Next
            btnZenSentaku.Text = "全解除"
        ElseIf btnZenSentaku.Text = "全解除" Then
            For i As Integer = 0 To dgvShisetsu.RowCount - 1
                dgvShisetsu.Item(0, i).Value = False
            Next
            btnZenSentaku.Text = "全選択"
        End If

    End Sub

    ''' <summary>
    ''' Snaps any chosen date to day 1: 2024/05/17 becomes "2024/05/01". The assignment raises this
    ''' handler again, but the second pass assigns the same date, so it stops there.
    ''' </summary>
    Private Sub dtpTaishouYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        ' 月の1日に固定する
        dtpTaishouYM.Value = Format(dtpTaishouYM.Value, "yyyy/MM") & "/01"
        SetTooltip(sender, ToolTip1)
    End Sub

    ''' <summary>
    ''' CloseUp fires only when the drop-down calendar closes, so this check covers month changes
    ''' made through the calendar.
    ''' </summary>
    Private Sub dtpTaishouYM_CloseUp(sender As Object, e As EventArgs) Handles dtpTaishouYM.CloseUp
        ' 検索後に年月を変えた場合は再検索するまで印刷させない
        If DISPLAY_YEAR_MONTH <> Format(dtpTaishouYM.Value, "yyyy/MM") Then
            ' Printing stays blocked, and the warning stays visible, until btnKikanKensaku_Click
            ' searches again, which hides the warning and re-enables printing.
            Me.lblWarn.Visible = True
            Me.btnExec.Enabled = False
        End If

    End Sub

End Class
