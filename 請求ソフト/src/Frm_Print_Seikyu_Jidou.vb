' Prints per-child billing statements, or exports yearly benefit notices to Excel, for one
' facility; which of the two it does is chosen by the form name stored at aryFormNm(intFormCnt).
' The user picks a facility and a month or year, and the period search fills dgvJidou from
' T_SEIKYUM_J_M. The exec button copies the checked grid rows into WK_PRINT and then starts either
' P_SK001.exe or the Excel export, which reads WK_PRINT back. DISPLAY_YEAR_MONTH holds the period
' last searched. The picker handlers compare edits against it, show lblWarn and disable exec, so
' the search has to be run again before output.
Option Explicit On

Imports Npgsql
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Runtime.InteropServices

''' <summary>
''' Inherits Frm_Base_Sub, which supplies lblBaseHeader. Most handlers below branch on the same two
''' form names, so a new mode has to be added to each of those branches.
''' </summary>
Public Class Frm_Print_Seikyu_Jidou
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
    Private Sub Frm_Print_Seikyu_Jidou_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        'ベース側ヘッダー
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        ' Load sets up the grid, picker and labels for the mode and fills the facility boxes from
        ' ndrShisetsuData. It leaves exec disabled, so a period search must run before anything
        ' can be printed.
        If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
            dgvJidou.Columns(3).HeaderText = "請求金額"
            dtpTaishouYM.CustomFormat = "yyyy年M月"
            DISPLAY_YEAR_MONTH = System.DateTime.Today.ToString("yyyy/MM")
            lblWarn.Text = "対象年月が編集されています。" & vbCrLf & Me.btnKikanKensaku.Text.Replace("　", "") & "ボタンを押下してデータを再表示してください。"
            ' Setting Value raises ValueChanged, whose handler moves the date to the first of the
            ' month.
            dtpTaishouYM.Value = Now
        ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
            ' In the notice mode each row covers one child over a whole year, so the amount column
            ' carries a yearly sum and the HAN_NO column is hidden.
            dgvJidou.Columns(3).HeaderText = "公定価格総額"
            dgvJidou.Columns(2).Visible = False
            lblTaishouYM.Text = "対象年度"
            dtpTaishouYM.CustomFormat = "yyyy年"
            dtpTaishouYM.MinDate = CDate("2000/01/01")
            ' The default is three months back so it follows the April-to-March year used by the
            ' queries: in February 2025 the date becomes November 2024, the year "2024", and the
            ' range 202404 to 202503.
            DISPLAY_YEAR_MONTH = System.DateTime.Today.AddMonths(-3).ToString("yyyy")
            lblWarn.Text = "年度が編集されています。" & vbCrLf & Me.btnKikanKensaku.Text.Replace("　", "") & "ボタンを押下してデータを再表示してください。"
            ' DISPLAY_YEAR_MONTH is set before this assignment, so the ValueChanged year check
            ' finds the same year and does not show the warning.
            dtpTaishouYM.Value = Now.AddMonths(-3)
            ' Up-down mode has no calendar drop-down, so year edits arrive through ValueChanged
            ' and PreviewKeyDown rather than CloseUp.
            dtpTaishouYM.ShowUpDown = True
            dtpTaishouYM.Size = New Size(88, 29)
            btnExec.Text = "Excel出力"
        End If


        '施設情報
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        ' The type box shows what DSet returns for the SHISETSU_SBT code; the raw code is read
        ' from ndrShisetsuData again when the notice is exported.
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)

        '施設数が1つの場合、施設検索ボタン非表示
        If intShisetsuCount = 1 Then
            Me.btnShisetsuKensaku.Visible = False
        End If

        '印刷ボタン、使用不可設定
        Me.btnExec.Enabled = False

        'カレンダーリセット
        Me.lblWarn.Visible = False

        ' This runs after the mode branch, so with the era calendar setting it replaces whichever
        ' custom format was set above, including the year-only one.
        If Not Me.DesignMode Then
            '和暦の形式の定義(和暦の形式に合わせてtxtに入力値をセット)
            If DefaultCalendarName = "和暦" Then
                dtpTaishouYM.CustomFormat = ("gg y年M月")
            End If
        End If

    End Sub

    ''' <summary>
    ''' 【印刷】ボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click
        ' Exec makes up to three passes over dgvJidou. In the statement mode it first stamps today
        ' as SEIKYUPRINT_DATE on each checked row. It then empties WK_PRINT and inserts one row
        ' per checked grid row. Finally it starts P_SK001.exe or builds the Excel notice. Column 0
        ' holds the check state, and this message is shown when no row is checked.
        Dim strMsg As String = "1件以上のデータを選択してください。"

        '全レコードチェック用変数
        Dim intRecCount As Integer = Me.dgvJidou.Rows.Count
        '選択されたレコード数
        Dim intSelectRecCount As Integer = 0
        '請求印刷日を更新したレコード数
        Dim intKoushinCount As Integer = 0
        ' Row index used by both loops; it is reset to 0 before each one.
        Dim intChkCount As Integer = 0


        ' Rebuilt for every statement, since each UPDATE or INSERT is sent on its own.
        Dim strSql As New StringBuilder
        ' Three values for the output step: the period, the number of checked rows and the
        ' facility number.
        Dim strWriteDb As String()


        If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
            '------------------------------------------------------------------------------------------------------------------
            'Loop検証用項目初期化
            intChkCount = 0

            ' The checkbox is compared as text, so column 0 must hold a Boolean whose ToString is
            ' "True"; the search always fills it with True or False.
            Do Until intChkCount >= intRecCount
                'チェックボックスが"1"の場合
                If Me.dgvJidou.Rows(intChkCount).Cells(0).Value.ToString() = "True" Then

                    intKoushinCount += 1
                    'SQL変数初期化
                    strSql = New StringBuilder

                    'T_SEIKYUM_J_Mを更新(JIDOU)
                    strSql.Append("UPDATE ")
                    strSql.Append("T_SEIKYUM_J_M SET ")
                    ' Today and Now are concatenated through their default string form, so the
                    ' stored text follows the current culture's date format.
                    strSql.Append("SEIKYUPRINT_DATE = '" & System.DateTime.Today & "', ")
                    strSql.Append("UPDATE_TIME = '" & System.DateTime.Now & "', ")
                    strSql.Append("UPDATE_USER_NAME = '" & Replace(strUser_Name, "'", "''") & "', ")
                    strSql.Append("UPDATE_USER_ID = '" & Replace(strUser_Id, "'", "''") & "', ")
                    ' Each stamp also records strMasterVer and strSeikyuVer in VERSION and
                    ' S_VERSION.
                    strSql.Append("VERSION = '" & Replace(strMasterVer, "'", "''") & "' ,")
                    strSql.Append("S_VERSION = '" & Replace(strSeikyuVer, "'", "''") & "' ")
                    strSql.Append("WHERE ")
                    ' The row is matched by month (column 6, yyyyMM), version (column 2), facility
                    ' and certificate number (column 4). The SEIKYUPRINT_DATE IS NULL condition
                    ' keeps the first print date when a statement is printed again.
                    strSql.Append("SHIKYUTAISYO_DATE = '" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(6).Value.ToString(), "'", "''") & "' ")
                    strSql.Append("AND HAN_NO = '" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(2).Value.ToString(), "'", "''") & "' ")
                    strSql.Append("AND SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' ")
                    strSql.Append("AND SEIKYUPRINT_DATE IS NULL ")
                    strSql.Append("AND NINTEISHO_NO = '" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(4).Value.ToString(), "'", "''") & "'")

                    ' Each statement is wrapped in its own Data_Koushin_Start and Data_Koushin_End
                    ' pair.
                    Data_Koushin_Start()

                    '請求印刷日を更新
                    If Not Data_Koushin(strSql.ToString()) Then
                        ' When Data_Koushin reports failure, the handler returns at once. It skips
                        ' Data_Koushin_End, the remaining rows and the output step.
                        Exit Sub
                    End If

                    '更新終了関数
                    Data_Koushin_End()

                End If
                intChkCount += 1

            Loop
        End If


        '------------------------------------------------------------------------------------------------------------------
        'SQL変数初期化
        strSql = New StringBuilder

        '帳票パラメータへ値設定
        strSql.Append("DELETE FROM WK_PRINT")

        ' WK_PRINT is emptied first so that rows from an earlier run are not read again by the
        ' printer or ExcelOutput.
        Data_Koushin_Start()

        ' If the DELETE fails, nothing further happens and this handler shows no message of its
        ' own.
        If Data_Koushin(strSql.ToString()) Then
            '更新終了関数
            Data_Koushin_End()

            'データチェック
            Dim blnErrCheck As Boolean = True
            ' Acts as a flag: it becomes 1 on the first checked row and stays 0 when nothing is
            ' checked.
            Dim zeroHanCount As Integer = 0
            intChkCount = 0
            Do Until intChkCount >= intRecCount
                'チェックボックスが"1"の場合
                If Me.dgvJidou.Rows(intChkCount).Cells(0).Value.ToString() = "True" Then
                    zeroHanCount = 1
                    'SQL変数初期化
                    strSql = New StringBuilder
                    intSelectRecCount += 1

                    If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
                        ' WK_PRINT layout for statements: ITEM_01 is SEIKYUMEISAI_JIDOU_PK (column
                        ' 7), ITEM_02 is NINTEISHO_NO (column 4), ITEM_03 is HAN_NO (column 2) and
                        ' ITEM_04 is RIREKI_NO (column 5).
                        strSql.Append("INSERT INTO WK_PRINT (ITEM_01,ITEM_02,ITEM_03,ITEM_04) ")
                        strSql.Append("VALUES(")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(7).Value.ToString(), "'", "''") & "',")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(4).Value.ToString(), "'", "''") & "',")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(2).Value.ToString(), "'", "''") & "',")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(5).Value.ToString(), "'", "''") & "')")

                        ' Once one child has version-0 rows, blnErrCheck stays False and later
                        ' rows are not checked. The warning below therefore appears once, however
                        ' many children are affected.
                        If blnErrCheck Then
                            ' Row 0's column 6 serves for every row because the search writes the
                            ' same picker month, as yyyyMM, into column 6 of all statement rows.
                            blnErrCheck = check_ZeroHan_Data(Me.txtShisetsuCd.Text, Me.dgvJidou.Rows(intChkCount).Cells(4).Value.ToString(), Me.dgvJidou.Rows(0).Cells(6).Value.ToString, "")
                        End If
                    ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
                        ' WK_PRINT layout for notices: ITEM_01 is NINTEISHO_NO, ITEM_02 is HAN_NO
                        ' and ITEM_03 is the child's latest month in the year. ExcelOutput reads
                        ' these three columns in this order.
                        strSql.Append("INSERT INTO WK_PRINT (ITEM_01,ITEM_02,ITEM_03) ")
                        strSql.Append("VALUES(")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(4).Value.ToString(), "'", "''") & "',")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(2).Value.ToString(), "'", "''") & "',")
                        strSql.Append("'" & Replace(Me.dgvJidou.Rows(intChkCount).Cells(6).Value.ToString(), "'", "''") & "')")

                        If blnErrCheck Then
                            ' Passing an empty month makes check_ZeroHan_Data test the whole
                            ' April-to-March range of the picker year.
                            blnErrCheck = check_ZeroHan_Data(Me.txtShisetsuCd.Text, Me.dgvJidou.Rows(intChkCount).Cells(4).Value.ToString(), "", dtpTaishouYM.Value.ToString("yyyy"))
                        End If
                    End If

                    Data_Koushin_Start()

                    '帳票パラメータへ値設定
                    If Not Data_Koushin(strSql.ToString()) Then

                        ' Failure of any single insert ends the handler before any output is
                        ' started.
                        Exit Sub

                    End If
                    '更新終了関数
                    Data_Koushin_End()

                End If
                intChkCount += 1

            Loop

            ' Output starts only when at least one row was checked.
            If zeroHanCount = 1 Then


                ' New String(2) {} has three elements, indices 0 to 2.
                strWriteDb = New String(2) {}
                If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
                    ' The statement period is the yyyyMM text from the grid, such as "202405". The
                    ' notice period is a four-digit year such as "2024".
                    strWriteDb(0) = Me.dgvJidou.Rows(0).Cells(6).Value.ToString()
                ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
                    strWriteDb(0) = dtpTaishouYM.Value.ToString("yyyy")
                End If

                ' The count is converted to text implicitly, so 12 checked rows become "12".
                strWriteDb(1) = intSelectRecCount
                strWriteDb(2) = Me.txtShisetsuCd.Text

                '施設登録キー
                ShisetsuInf("WHERE SHISETSU_NO  = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' ORDER BY SHISETSU_NO")

                ' The warning only informs the user; output still runs afterwards.
                If Not blnErrCheck Then
                    MessageBox.Show("未送信データが存在します。" & vbCrLf & "未送信データは帳票に含まれません。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
                    Dim CityCode As String = System.Configuration.ConfigurationManager.AppSettings("CityCode")
                    ' Each argument is wrapped in double quotes so that values containing spaces,
                    ' such as the connection string, arrive as single arguments. The order is
                    ' period, count, facility number, DBCONNECTION, CityCode.
                    Dim Args As String = String.Format("{0} {1} {2} {3} {4}", """" & strWriteDb(0) & """", """" & strWriteDb(1) & """", """" & strWriteDb(2) & """", """" & DBCONNECTION & """", """" & CityCode & """")
                    LogClass.OutDebugLog(strUser_Id & " 【請求明細書（児童）印刷】　対象年月：" & strWriteDb(0), "")

                    ' Process.Start returns without waiting, so the dialog stays usable while the
                    ' external program runs.
                    Process.Start(Application.StartupPath + "/P_SK001.exe", Args)
                ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
                    Dim args As String = String.Format("{0} {1} {2} {3}", """" & strWriteDb(0) & """", """" & strWriteDb(2) & """", """" & DBCONNECTION & """", """" & ndrShisetsuData.Item("SHISETSU_SBT").ToString & """")
                    ' The notice export runs inside this process and reads the WK_PRINT rows
                    ' inserted above.
                    ExcelOutput(strWriteDb(0), strWriteDb(2), ndrShisetsuData.Item("SHISETSU_SBT").ToString)

                End If
            Else
                MessageBox.Show(strMsg, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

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

        ' Opens the facility search modally. The chosen facility comes back through the shared
        ' ndrShisetsuData row, which is read after OK.
        Dim frm_Shisetsu As New Frm_Serch_Shisetsu

        ' The search form's name is written to the next slot of aryFormNm before the dialog opens.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        If frm_Shisetsu.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

            ' Rows for the previous facility are dropped and exec is disabled, so a new period
            ' search is needed before output for the new facility.
            Me.dgvJidou.Rows.Clear()

            '選択された施設データを保持する
            Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
            Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
            Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
            Me.btnExec.Enabled = False
            Me.btnZenSentaku.Enabled = False
            Me.btnZenSentaku.Text = "全選択"

        End If
        ' Disposed whether or not a facility was chosen.
        frm_Shisetsu.Dispose()

    End Sub

    ''' <summary>
    ''' 【検索】ボタン（期間検索）押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnKikanKensaku_Click(sender As Object, e As EventArgs) Handles btnKikanKensaku.Click

        ' Runs the claim query for the facility and period and rebuilds dgvJidou. The grid is
        ' cleared first, so an empty or failed search leaves no old rows for exec to act on.
        Me.dgvJidou.Rows.Clear()

        If aryFormNm(intFormCnt) = "給付額通知書印刷" Then
            '通知書の場合は2014年度より後でないと表示されないのでチェック
            If CInt(Format(dtpTaishouYM.Value, "yyyy")) < 2014 Then
                MessageBox.Show("年度は2014年度以降を指定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
            ' DISPLAY_YEAR_MONTH is updated before the query runs. Later picker edits are compared
            ' against this period, such as "2024/05" in the statement mode or "2024" in the notice
            ' mode.
            DISPLAY_YEAR_MONTH = Format(dtpTaishouYM.Value, "yyyy/MM")
        ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
            DISPLAY_YEAR_MONTH = Format(dtpTaishouYM.Value, "yyyy")
        End If

        ' Opened inside the Try and closed in Finally, whatever the outcome.
        Dim ConPostgre As New NpgsqlConnection(DBCONNECTION)
        Dim dsPostgre As New NpgsqlCommand
        Dim drPostgre As NpgsqlDataReader
        Dim strSql As New System.Text.StringBuilder

        Try

            ConPostgre.Open()

            ' Statement query: for the picker month, subquery C takes the highest HAN_NO per
            ' certificate number among rows with SEIKYU_DATE set, and the join returns that
            ' version's full row. If versions 1 and 2 were billed for 202405, only version 2 is
            ' listed.
            If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
                strSql.Append("SELECT A.JIDOU_NAME,A.HAN_NO,A.SEIKYUGOUKEIGAKU_JIDOU,A.NINTEISHO_NO,A.RIREKI_NO,")
                strSql.Append("A.SEIKYUPRINT_DATE,A.KYUHUTUCHIPRINT_DATE,A.SEIKYUMEISAI_JIDOU_PK,A.KOUTEIKAKAKU_JIDOU ")
                strSql.Append("FROM T_SEIKYUM_J_M AS A ")
                strSql.Append("INNER JOIN (SELECT MAX(HAN_NO) AS MAX_HAN_NO,B.SHISETSU_NO,B.NINTEISHO_NO,B.SHIKYUTAISYO_DATE ")
                strSql.Append("FROM T_SEIKYUM_J_M AS B ")
                strSql.Append("WHERE SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' ")
                strSql.Append("AND SEIKYU_DATE IS NOT NULL ")
                strSql.Append("AND SHIKYUTAISYO_DATE = '" & dtpTaishouYM.Value.ToString("yyyyMM") & "' ")
                strSql.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,SHIKYUTAISYO_DATE) AS C ")
                strSql.Append("ON A.HAN_NO = C.MAX_HAN_NO ")
                strSql.Append("AND A.SHISETSU_NO = C.SHISETSU_NO ")
                strSql.Append("AND A.NINTEISHO_NO = C.NINTEISHO_NO ")
                strSql.Append("AND A.SHIKYUTAISYO_DATE = C.SHIKYUTAISYO_DATE ")
                strSql.Append("ORDER BY A.CLASS_KBN,A.NINTEI_KBN,A.JIDOU_KANA_NAME")
            ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
                ' Notice query: D finds each child's latest billed month in the April-to-March
                ' year and the highest HAN_NO within that month. E sums KOUTEIKAKAKU_JIDOU across
                ' the year, using each month's highest billed HAN_NO. The join yields one row per
                ' certificate number.
                strSql.Append("SELECT ")
                strSql.Append("	D.JIDOU_NAME, ")
                strSql.Append("	D.NINTEISHO_NO, ")
                strSql.Append("	E.SUM_KOUTEIKAKAKU_JIDOU, ")
                strSql.Append("	D.SHIKYUTAISYO_DATE, ")
                strSql.Append("	D.HAN_NO ")
                strSql.Append("FROM ")
                strSql.Append("	( ")
                strSql.Append("	SELECT ")
                strSql.Append("		A.JIDOU_NAME, ")
                strSql.Append("		A.NINTEISHO_NO, ")
                strSql.Append("		A.SHIKYUTAISYO_DATE, ")
                strSql.Append("		A.HAN_NO ")
                strSql.Append("	FROM ")
                strSql.Append("		( ")
                strSql.Append("		SELECT ")
                strSql.Append("			A.NINTEISHO_NO, ")
                strSql.Append("			MAX(A.SHIKYUTAISYO_DATE) AS MAX_SHIKYUTAISYO_DATE, ")
                strSql.Append("			MAX(A.HAN_NO) AS MAX_HAN_NO ")
                strSql.Append("		FROM ")
                strSql.Append("			( ")
                strSql.Append("			SELECT ")
                strSql.Append("				NINTEISHO_NO, ")
                strSql.Append("				MAX(SHIKYUTAISYO_DATE) AS MAX_SHIKYUTAISYO_DATE ")
                strSql.Append("			FROM ")
                strSql.Append("				T_SEIKYUM_J_M ")
                strSql.Append("			WHERE ")
                strSql.Append("				SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' AND ")
                strSql.Append("				SEIKYU_DATE IS NOT NULL AND  ")
                ' The bounds are joined as text inside SQL. For "2024" they become '2024' || '04'
                ' and '2025' || '03', i.e. '202404' to '202503', which works as a range because
                ' the months are yyyyMM text.
                strSql.Append("				SHIKYUTAISYO_DATE BETWEEN '" & DISPLAY_YEAR_MONTH & "' || '04' and '" & CInt(DISPLAY_YEAR_MONTH) + 1 & "' || '03' ")
                strSql.Append("			GROUP BY ")
                strSql.Append("				SHISETSU_NO,NINTEISHO_NO ")
                ' B holds each child's latest month; joining back to A and grouping by certificate
                ' number gives C, the highest HAN_NO recorded for that month.
                strSql.Append("			) AS B , T_SEIKYUM_J_M AS A ")
                strSql.Append("		WHERE ")
                strSql.Append("			A.SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' AND ")
                strSql.Append("			A.NINTEISHO_NO = B.NINTEISHO_NO AND ")
                strSql.Append("			A.SHIKYUTAISYO_DATE = B.MAX_SHIKYUTAISYO_DATE  ")
                strSql.Append("		GROUP BY  ")
                strSql.Append("			A.NINTEISHO_NO ")
                strSql.Append("		) AS C , T_SEIKYUM_J_M AS A ")
                strSql.Append("	WHERE ")
                strSql.Append("		A.SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' AND ")
                strSql.Append("		A.NINTEISHO_NO = C.NINTEISHO_NO AND ")
                strSql.Append("		A.SHIKYUTAISYO_DATE = C.MAX_SHIKYUTAISYO_DATE AND ")
                strSql.Append("		A.HAN_NO = C.MAX_HAN_NO ")
                strSql.Append("	)D ")
                strSql.Append("	INNER JOIN ")
                strSql.Append("		( ")
                strSql.Append("		SELECT ")
                strSql.Append("			A.NINTEISHO_NO, ")
                strSql.Append("			SUM(A.KOUTEIKAKAKU_JIDOU) AS SUM_KOUTEIKAKAKU_JIDOU ")
                strSql.Append("		FROM ")
                strSql.Append("			( ")
                strSql.Append("			SELECT ")
                strSql.Append("				NINTEISHO_NO, ")
                strSql.Append("				SHIKYUTAISYO_DATE, ")
                strSql.Append("				MAX(HAN_NO) AS MAX_HAN_NO ")
                strSql.Append("			FROM ")
                strSql.Append("				T_SEIKYUM_J_M ")
                strSql.Append("			WHERE ")
                strSql.Append("				SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' AND ")
                strSql.Append("				SEIKYU_DATE IS NOT NULL AND  ")
                strSql.Append("				SHIKYUTAISYO_DATE BETWEEN '" & DISPLAY_YEAR_MONTH & "' || '04' and '" & CInt(DISPLAY_YEAR_MONTH) + 1 & "' || '03' ")
                strSql.Append("			GROUP BY ")
                strSql.Append("				SHISETSU_NO,NINTEISHO_NO,SHIKYUTAISYO_DATE ")
                ' B keeps one row per child and month, carrying that month's highest billed
                ' HAN_NO, so E adds each month once even when a month was billed several times.
                strSql.Append("			) AS B,	T_SEIKYUM_J_M AS A ")
                strSql.Append("		WHERE ")
                strSql.Append("			A.SHISETSU_NO = '" & Replace(Me.txtShisetsuCd.Text, "'", "''") & "' AND ")
                strSql.Append("			A.NINTEISHO_NO = B.NINTEISHO_NO AND ")
                strSql.Append("			A.SHIKYUTAISYO_DATE = B.SHIKYUTAISYO_DATE AND ")
                strSql.Append("			A.HAN_NO = B.MAX_HAN_NO ")
                strSql.Append("		GROUP BY  ")
                strSql.Append("			A.NINTEISHO_NO ")
                strSql.Append("		) AS E ")
                strSql.Append("	ON D.NINTEISHO_NO = E.NINTEISHO_NO ")
                strSql.Append("ORDER BY NINTEISHO_NO")
            End If


            dsPostgre = New NpgsqlCommand(strSql.ToString(), ConPostgre)

            drPostgre = dsPostgre.ExecuteReader(CommandBehavior.Default)

            ' For an empty result the buttons are reset and the handler returns. The Finally block
            ' still closes the reader and the connection.
            If Not drPostgre.HasRows Then
                '行数ゼロの場合
                Me.btnExec.Enabled = False
                Me.btnZenSentaku.Enabled = False
                Me.btnZenSentaku.Text = "全選択"
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                drPostgre.Close()
                Me.lblWarn.Visible = False
                Exit Sub
            End If

            ' Holds SEIKYUPRINT_DATE as text; it is empty when the column is null.
            Dim KyuhuPrintDate As String = ""

            'データグリッドビューに表示
            If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
                Do While drPostgre.Read()
                    KyuhuPrintDate = drPostgre("SEIKYUPRINT_DATE").ToString
                    ' Rows already stamped with a print date start unchecked and the rest start
                    ' checked, so the default selection is the statements not yet printed.
                    If KyuhuPrintDate <> "" Then
                        ' Column order: check, JIDOU_NAME, HAN_NO, amount via KinGakuChk,
                        ' NINTEISHO_NO, RIREKI_NO, picker month as yyyyMM, SEIKYUMEISAI_JIDOU_PK.
                        ' btnExec_Click reads these columns by index.
                        Me.dgvJidou.Rows.Add(False, _
                                             drPostgre("JIDOU_NAME").ToString, _
                                             drPostgre("HAN_NO").ToString, _
                                             KinGakuChk(drPostgre("SEIKYUGOUKEIGAKU_JIDOU")).ToString, _
                                             drPostgre("NINTEISHO_NO").ToString, _
                                             drPostgre("RIREKI_NO").ToString, _
                                             dtpTaishouYM.Value.ToString("yyyyMM"), _
                                             drPostgre("SEIKYUMEISAI_JIDOU_PK").ToString)
                    Else
                        Me.dgvJidou.Rows.Add(True, _
                                             drPostgre("JIDOU_NAME").ToString, _
                                             drPostgre("HAN_NO").ToString, _
                                             KinGakuChk(drPostgre("SEIKYUGOUKEIGAKU_JIDOU")).ToString, _
                                             drPostgre("NINTEISHO_NO").ToString, _
                                             drPostgre("RIREKI_NO").ToString, _
                                             dtpTaishouYM.Value.ToString("yyyyMM"), _
                                             drPostgre("SEIKYUMEISAI_JIDOU_PK").ToString)
                    End If
                Loop
            ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
                Do While drPostgre.Read()
                    ' Notice rows reuse the same columns: column 5 is fixed to "1", column 6 holds
                    ' the child's latest month from the query and column 7 is empty. All of them
                    ' start checked.
                    Me.dgvJidou.Rows.Add(True, _
                                             drPostgre("JIDOU_NAME").ToString, _
                                             drPostgre("HAN_NO").ToString, _
                                             KinGakuChk(drPostgre("SUM_KOUTEIKAKAKU_JIDOU")).ToString, _
                                             drPostgre("NINTEISHO_NO").ToString, _
                                             "1", _
                                             drPostgre("SHIKYUTAISYO_DATE").ToString, _
                                             "")
                Loop

            End If

            drPostgre.Close()


            ' Exec becomes available after the rows are loaded, and lblWarn is hidden because the
            ' grid and the picker now match.
            Me.btnExec.Enabled = True
            Me.btnZenSentaku.Text = "全選択"

            'カレンダーリセット
            Me.lblWarn.Visible = False

        Catch ex As Exception
            ' The error is shown and logged; the Finally block still releases the command, reader
            ' and connection.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            dsPostgre.Dispose()
            ' drPostgre is still Nothing when the failure came before ExecuteReader.
            If drPostgre IsNot Nothing Then
                drPostgre.Close()
            End If

            ConPostgre.Close()
        End Try

        ' Select-all follows whether any rows exist, which also covers a grid left empty by an
        ' error.
        If dgvJidou.RowCount <= 0 Then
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

        Dim i As Integer

        ' The button's own text holds the toggle state: 全選択 checks every row and switches to 全解除,
        ' which unchecks every row and switches back.
        If btnZenSentaku.Text = "全選択" Then

            For i = 0 To dgvJidou.RowCount - 1
                dgvJidou.Item(0, i).Value = True
            Next

            btnZenSentaku.Text = "全解除"

        ElseIf btnZenSentaku.Text = "全解除" Then

            For i = 0 To dgvJidou.RowCount - 1
                dgvJidou.Item(0, i).Value = False
            Next

            btnZenSentaku.Text = "全選択"
        End If


    End Sub


    ''' <summary>
    ''' Keeps the picker on the first of the month by rebuilding its value from the yyyy/MM text
    ''' plus "/01". The assignment raises ValueChanged again, but that second pass sets the same
    ''' date, which raises no further event.
    ''' </summary>
    Private Sub dtpTaishouYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        If aryFormNm(intFormCnt) = "請求明細書(児童)印刷" Then
            dtpTaishouYM.Value = Format(dtpTaishouYM.Value, "yyyy/MM") & "/01"
        ElseIf aryFormNm(intFormCnt) = "給付額通知書印刷" Then
            dtpTaishouYM.Value = Format(dtpTaishouYM.Value, "yyyy/MM") & "/01"
            ' In the notice mode, a year that differs from the searched year shows the warning and
            ' disables exec, as when stepping to 2025 after searching "2024".
            If DISPLAY_YEAR_MONTH <> Format(dtpTaishouYM.Value, "yyyy") Then
                Me.lblWarn.Visible = True
                Me.btnExec.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Compares against the searched period in yyyy/MM form, the shape the statement mode stores.
    ''' Choosing the same month again leaves the warning and exec as they were.
    ''' </summary>
    Private Sub dtpTaishouYM_CloseUp(sender As Object, e As EventArgs) Handles dtpTaishouYM.CloseUp
        If DISPLAY_YEAR_MONTH <> Format(dtpTaishouYM.Value, "yyyy/MM") Then
            Me.lblWarn.Visible = True
            Me.btnExec.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Digit keys 1 to 9, on the main row or the keypad, and the Up and Down arrows count as edits.
    ''' They show lblWarn and disable exec before the value itself changes.
    ''' </summary>
    Private Sub dtpTaishouYM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dtpTaishouYM.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5,
                Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9
                Me.lblWarn.Visible = True
                Me.btnExec.Enabled = False
            Case Keys.Up
                Me.lblWarn.Visible = True
                Me.btnExec.Enabled = False
            Case Keys.Down
                Me.lblWarn.Visible = True
                Me.btnExec.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Second ValueChanged handler on the same picker; it hands the picker and ToolTip1 to
    ''' SetTooltip.
    ''' </summary>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        SetTooltip(sender, ToolTip1)
    End Sub


    ''' <summary>
    ''' 仮の0版分（未送信データ）が存在しているか否かをチェックする
    ''' </summary>
    ''' <param name="strShisetsuNo">施設番号</param>
    ''' <param name="strNinteishoNo">認定証番号</param>
    ''' <param name="strTaishouYM">対象年月（yyyyMM）：請求明細書のとき</param>
    ''' <param name="strTaishouNendo">対象年度（yyyy）：給付額通知書のとき（4月～翌3月）</param>
    ''' <returns>存在する時はFalse、しない時はTrue</returns>
    Public Function check_ZeroHan_Data(ByVal strShisetsuNo As String, ByVal strNinteishoNo As String, ByVal strTaishouYM As String, ByVal strTaishouNendo As String) As Boolean

        ' Counts T_SEIKYUM_J_M rows with HAN_NO 0 for the facility and child within the range.
        ' Returns False when at least one exists and True otherwise, with the values passed as
        ' Npgsql parameters.
        Dim cnn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand()
        Dim sql As New StringBuilder

        ' 対象年月の指定がなければ年度（4月～翌3月）で見る
        Dim strFromYM As String = strTaishouYM
        Dim strToYM As String = strTaishouYM
        ' A month argument gives a one-month range, "202405" to "202405". An empty month switches
        ' to the year, so "2024" gives "202404" to "202503". An empty month together with a
        ' non-numeric year makes CInt throw before the Try.
        If strTaishouYM = "" Then
            strFromYM = strTaishouNendo & "04"
            strToYM = (CInt(strTaishouNendo) + 1).ToString & "03"
        End If

        Try
            cnn.Open()

            sql.Append("SELECT COUNT(*) FROM t_seikyum_j_m ")
            sql.Append("WHERE HAN_NO = 0 AND shisetsu_no = @shisetsu_no AND ninteisho_no = @ninteisho_no AND ")
            sql.Append("shikyutaisyo_date BETWEEN @from_ym AND @to_ym")

            cmd = New NpgsqlCommand(sql.ToString, cnn)
            cmd.Parameters.Add(New NpgsqlParameter("shisetsu_no", strShisetsuNo))
            cmd.Parameters.Add(New NpgsqlParameter("ninteisho_no", strNinteishoNo))
            cmd.Parameters.Add(New NpgsqlParameter("from_ym", strFromYM))
            cmd.Parameters.Add(New NpgsqlParameter("to_ym", strToYM))

            ' ExecuteScalar returns the COUNT value, and CInt converts it for the comparison.
            If CInt(cmd.ExecuteScalar()) > 0 Then
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            ' After a database error is shown and logged, the check returns True, the same result
            ' as finding no version-0 rows.
            Return True

        Finally
            cmd.Dispose()
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Excel出力
    ''' </summary>
    ''' <param name="strShisetsuCd">施設番号</param>
    ''' <remarks></remarks>
    Private Sub ExcelOutput(strTaishouYM As String, strShisetsuCd As String, strShisetsuSbt As String)

        'テンプレートファイルのパス
        Dim sSourcePath As String = "..\EXCEL\給付額通知書テンプレート.xlsx"

        ' Insert(4, "/01") turns "2024" into "2024/01", which formats as "20240101".
        Dim sSaveDate As String = Format(CDate(strTaishouYM.Insert(4, "/01")), "yyyyMMdd")

        'データベース接続文字列設定
        Dim ConPostgre As New NpgsqlConnection(DBCONNECTION)
        Dim dsPostgre As New NpgsqlCommand
        Dim drPostgre As NpgsqlDataReader

        ' With JapaneseCalendar on a ja-JP culture, "gg" formats as the era name and "yy" as the
        ' two-digit era year.
        Dim jpCulture As CultureInfo = New CultureInfo("ja-JP")
        jpCulture.DateTimeFormat.Calendar = New JapaneseCalendar()

        ' The relative path resolves against the process's current directory.
        Dim sSourceFullPath As String = Path.GetFullPath(sSourcePath)
        If Not File.Exists(sSourceFullPath) Then
            MessageBox.Show("給付額通知書テンプレートファイルが見つかりませんでした。" & vbCrLf, "給付額通知書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '作成した給付額通知書データを一時保管するパス
        Dim sDestPath As String = Path.GetFullPath("..\EXCEL\tmp_給付額通知書_" & strShisetsuCd & "_" & strTaishouYM & ".xlsx")
        ' The template is copied to a working file named by facility and year, overwriting any
        ' earlier copy, so this code never edits the template itself.
        File.Copy(sSourceFullPath, sDestPath, True)

        ' Records the Excel process IDs that exist before automation starts. Comparing against
        ' them after CreateObject finds the process this call started, so the kill at the end
        ' targets that process and not windows the user already had open.
        Dim ExcelProcessIDList As New List(Of Integer)
        'Excelプロセス取得用
        Dim ExcelProcessID As Integer = 0
        'Excel処理前のExcelプロセス取得
        Dim PreExcelProcessID As Process() = Process.GetProcessesByName("Excel")

        For i As Integer = 0 To PreExcelProcessID.Length - 1
            ExcelProcessIDList.Add(PreExcelProcessID(i).Id)
        Next


        'Excelに対する処理を行う
        Dim obj_Excel As Object
        Dim obj_Book As Object
        Dim obj_sheets As Object
        Dim obj_sheet As Object
        Dim obj_cell As Object

        obj_Excel = Nothing
        obj_Book = Nothing
        obj_sheets = Nothing
        obj_sheet = Nothing
        obj_cell = Nothing


        ' If the version-independent ProgID fails, a version-specific one is tried; a failure of
        ' that second call is not caught here.
        Try
            'Excelのインスタンス化
            obj_Excel = CreateObject("Excel.Application")
        Catch ex As Exception
            'バージョン指定でのインスタンス化
            obj_Excel = CreateObject("Excel.Application.15")
        End Try

        'Excel処理後のExcelプロセス取得
        PreExcelProcessID = Process.GetProcessesByName("Excel")

        'Excelプロセスを比較し、新しいプロセスIDを取得する
        For i As Integer = 0 To PreExcelProcessID.Length - 1
            'Excelプロセスが存在しなかった場合
            If Not ExcelProcessIDList.Contains(PreExcelProcessID(i).Id) Then

                'すでに存在するプロセスは除いて、新しく生成されたプロセスIDを取得する
                ExcelProcessID = PreExcelProcessID(i).Id

            End If
        Next

        If Not obj_Excel Is Nothing Then

            Dim Temp_Flg As Boolean = False 'テンプレートコピー判定用

            obj_Book = obj_Excel.Workbooks.Open(sDestPath)
            obj_sheets = obj_Book.Worksheets
            Dim Template_Str = "Template"
            ' The working book must contain a sheet named "Template", because every notice sheet
            ' is cloned from it.
            For Each obj_sheet In obj_Book.Worksheets
                If obj_sheet.Name = Template_Str Then
                    Temp_Flg = True
                End If
            Next

            'テンプレートコピー
            If Temp_Flg = False Then

                ' Without that sheet, the working copy is saved, Excel is quit and its process
                ' killed, the working file is deleted after a one-second pause, and an error is
                ' shown.
                obj_Book.Save()

                obj_Excel.Quit()
                obj_sheet = Nothing
                obj_Book = Nothing
                obj_Excel = Nothing

                If ExcelProcessID <> 0 Then Process.GetProcessById(ExcelProcessID).Kill()
                ' The pause gives the ended process time to release the file before File.Delete
                ' runs.
                Thread.Sleep(1000)
                File.Delete(sDestPath)
                GC.Collect()

                MessageBox.Show("給付額通知書の作成に失敗しました。" & vbCrLf, "給付額通知書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)


                Exit Sub


            End If


            ' obj_cell keeps the Template sheet as the copy source while obj_sheet moves on to
            ' each new copy.
            obj_cell = obj_sheets(Template_Str)
            obj_sheet = obj_sheets(Template_Str)
            Try

                '通常カーソルをビジー状態のカーソルに変更する
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ConPostgre.Open()

                ' Reads the rows btnExec_Click just inserted, one notice sheet per row.
                Dim strSql As New System.Text.StringBuilder("SELECT ITEM_01,ITEM_02,ITEM_03 FROM WK_PRINT")
                Dim ds As New System.Data.DataSet
                Dim da As New NpgsqlDataAdapter(strSql.ToString, ConPostgre)
                da.Fill(ds, "work_table")

                '印刷枚数分ループ
                For intK As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' These hold WK_PRINT's NINTEISHO_NO, HAN_NO and latest month. Each is
                    ' assigned from an object cell, so a null ITEM value fails conversion and ends
                    ' in the Catch.
                    Dim strJidouCd As String = ds.Tables(0).Rows(intK)(0)
                    Dim strRirekiNo As String = ds.Tables(0).Rows(intK)(1)
                    Dim strTaisyoYM As String = ds.Tables(0).Rows(intK)(2)

                    'テンプレートシートを最後にコピー 
                    obj_cell.Copy(After:=obj_sheet)
                    ' The book's last sheet is taken as the new copy and renamed to the
                    ' certificate number, giving one sheet per child.
                    obj_sheet = obj_sheets(obj_sheets.Count)
                    obj_sheet.Name = strJidouCd


                    Dim aryCopyDate() As String         '郵便番号以降埋め込みデータ


                    Dim rightNow As DateTime = DateTime.Now
                    ' Today's date in era form, such as "令和06年05月03日", becomes "令和06年5月3日" after
                    ' NormalizeYMD and goes into the issue-date cell.
                    Dim sSaveDateShow As String = rightNow.ToString("ggyy年MM月dd日", jpCulture)

                    sSaveDateShow = NormalizeYMD(sSaveDateShow, 1)

                    ' Address block for the envelope area: the child's M_JIDOUJOHO row with the
                    ' latest JIDOU_TEKIYOU_START, independent of the notice year.
                    strSql = New System.Text.StringBuilder()
                    strSql.Append("SELECT ")
                    strSql.Append("	J.ZIP, ")
                    strSql.Append("	J.JIDOU_ADDRESS1, ")
                    strSql.Append("	J.JIDOU_ADDRESS2, ")
                    strSql.Append("	J.JIDOU_HOGOSHANAME ")
                    strSql.Append("FROM ")
                    strSql.Append("	M_JIDOUJOHO AS J, ")
                    strSql.Append("	( ")
                    strSql.Append("	SELECT ")
                    strSql.Append("		MAX(JIDOU_TEKIYOU_START) AS MAX_JIDOU_TEKIYOU_START ")
                    strSql.Append("	FROM ")
                    strSql.Append("		M_JIDOUJOHO ")
                    strSql.Append("	WHERE ")
                    strSql.Append("		SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("		NINTEISHO_NO = '" & Replace(strJidouCd, "'", "''") & "' ")
                    strSql.Append("	GROUP BY ")
                    strSql.Append("		SHISETSU_NO,NINTEISHO_NO ")
                    strSql.Append("	) AS T ")
                    strSql.Append("WHERE ")
                    strSql.Append("	J.SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("	J.NINTEISHO_NO = '" & Replace(strJidouCd, "'", "''") & "' AND ")
                    strSql.Append("	J.JIDOU_TEKIYOU_START = T.MAX_JIDOU_TEKIYOU_START ")

                    dsPostgre = New NpgsqlCommand(strSql.ToString(), ConPostgre)
                    drPostgre = dsPostgre.ExecuteReader(CommandBehavior.Default)
                    ' Read is called before HasRows is tested; when no master row exists, the four
                    ' address values stay empty strings.
                    drPostgre.Read()

                    ReDim aryCopyDate(12)

                    For i As Integer = 0 To aryCopyDate.Length - 1
                        aryCopyDate(i) = ""
                    Next


                    If drPostgre.HasRows Then

                        If drPostgre("ZIP").ToString = "" Then
                            aryCopyDate(0) = ""
                        Else
                            ' A seven-digit code such as "1234567" becomes "123-4567". A value
                            ' shorter than three characters makes Insert throw into the Catch.
                            aryCopyDate(0) = drPostgre("ZIP").ToString.Insert(3, "-")
                        End If

                        ' Address lines are cut at 34 full-width characters (68 Shift_JIS bytes)
                        ' and guardian names at 20.
                        aryCopyDate(1) = CutStringByLength(drPostgre("JIDOU_ADDRESS1").ToString, 34)
                        aryCopyDate(2) = CutStringByLength(drPostgre("JIDOU_ADDRESS2").ToString, 34)

                        If drPostgre("JIDOU_HOGOSHANAME").ToString = "" Then
                            aryCopyDate(3) = ""
                        Else
                            aryCopyDate(3) = CutStringByLength(drPostgre("JIDOU_HOGOSHANAME").ToString, 20)
                        End If


                    End If
                    dsPostgre.Dispose()
                    drPostgre.Close()


                    ' Body data for the child's latest month and HAN_NO. Facility and manager come
                    ' from the facility master row valid in that month, and child details from the
                    ' child master row valid in that month. An open end date counts as '999812'.
                    strSql = New System.Text.StringBuilder()
                    strSql.Append("SELECT ")
                    strSql.Append("	J.ZIP, ")
                    strSql.Append("	J.JIDOU_ADDRESS1, ")
                    strSql.Append("	J.JIDOU_ADDRESS2, ")
                    strSql.Append("	A.HOGOSYA_NAME, ")
                    strSql.Append("	M.SHISETSU_NAME, ")
                    strSql.Append("	M.KANRISHASHOKUMEI, ")
                    strSql.Append("	M.KANRISHASHOKU_NAME, ")
                    strSql.Append("	A.NINTEISHO_NO, ")
                    strSql.Append("	A.NINTEI_KBN, ")
                    strSql.Append("	A.JIDOU_NAME, ")
                    strSql.Append("	A.JIDOU_SEINEN_DATE ")
                    strSql.Append("FROM ")
                    strSql.Append("	T_SEIKYUM_J_M A ")
                    strSql.Append("LEFT JOIN ")
                    strSql.Append("	( ")
                    strSql.Append("	SELECT ")
                    strSql.Append("		* ")
                    strSql.Append("	FROM ")
                    strSql.Append("		M_SHISETSUJOHO AS MS ")
                    strSql.Append("	WHERE ")
                    strSql.Append("		SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("		'" & Replace(strTaisyoYM, "'", "''") & "' BETWEEN SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END,'999812') ")
                    strSql.Append("	) AS M ON M.SHISETSU_NO = A.SHISETSU_NO ")
                    strSql.Append("LEFT JOIN ")
                    strSql.Append("	( ")
                    strSql.Append("	SELECT ")
                    strSql.Append("		* ")
                    strSql.Append("	FROM ")
                    strSql.Append("		M_JIDOUJOHO AS MJ ")
                    strSql.Append("	WHERE ")
                    strSql.Append("		SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("		'" & Replace(strTaisyoYM, "'", "''") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")
                    strSql.Append("	) AS J ON J.NINTEISHO_NO = A.NINTEISHO_NO ")
                    strSql.Append("WHERE ")
                    strSql.Append("	A.SHIKYUTAISYO_DATE = '" & Replace(strTaisyoYM, "'", "''") & "' AND ")
                    strSql.Append("	A.HAN_NO = '" & Replace(strRirekiNo, "'", "''") & "' AND ")
                    strSql.Append("	A.SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("	A.NINTEISHO_NO = '" & Replace(strJidouCd, "'", "''") & "' ")

                    dsPostgre = New NpgsqlCommand(strSql.ToString(), ConPostgre)
                    drPostgre = dsPostgre.ExecuteReader(CommandBehavior.Default)
                    drPostgre.Read()

                    ' When the claim row is missing, values 4 to 12 stay empty.
                    If drPostgre.HasRows Then

                        aryCopyDate(4) = drPostgre("SHISETSU_NAME").ToString
                        aryCopyDate(5) = drPostgre("KANRISHASHOKUMEI").ToString & "　" & drPostgre("KANRISHASHOKU_NAME").ToString
                        aryCopyDate(6) = drPostgre("NINTEISHO_NO").ToString
                        aryCopyDate(7) = DSet("022001", drPostgre("NINTEI_KBN").ToString, False, 2)
                        aryCopyDate(8) = drPostgre("JIDOU_NAME").ToString
                        If drPostgre("JIDOU_SEINEN_DATE").ToString = "" Then
                            aryCopyDate(9) = ""
                        Else
                            ' The birth date is formatted in era form with the day and then
                            ' normalized.
                            aryCopyDate(9) = NormalizeYMD(CDate(drPostgre("JIDOU_SEINEN_DATE")).ToString("ggyy年MM月dd日", jpCulture).ToString, 1)
                        End If

                        aryCopyDate(10) = CutStringByLength(drPostgre("HOGOSYA_NAME").ToString, 20)
                        aryCopyDate(11) = drPostgre("JIDOU_ADDRESS1").ToString
                        aryCopyDate(12) = drPostgre("JIDOU_ADDRESS2").ToString

                    End If

                    dsPostgre.Dispose()
                    drPostgre.Close()

                    strSql = New System.Text.StringBuilder()
                    strSql.Append("SELECT ")
                    strSql.Append("	A.SHIKYUTAISYO_DATE, ")
                    strSql.Append("	A.KOUTEIKAKAKU_JIDOU, ")
                    strSql.Append("	A.FUTAN_GAKU, ")
                    strSql.Append("	A.KYUHUGAKU_JIDOU  ")
                    strSql.Append("FROM ")
                    strSql.Append("	T_SEIKYUM_J_M AS A, ")
                    strSql.Append("	(	 ")
                    strSql.Append("	SELECT ")
                    strSql.Append("		NINTEISHO_NO, ")
                    strSql.Append("		SHIKYUTAISYO_DATE, ")
                    strSql.Append("		MAX(HAN_NO) AS MAX_HAN_NO ")
                    strSql.Append("	FROM ")
                    strSql.Append("		T_SEIKYUM_J_M ")
                    strSql.Append("	WHERE ")
                    strSql.Append("		SHIKYUTAISYO_DATE   BETWEEN '" & Replace(strTaishouYM, "'", "''") & "' || '04' and '" & CInt(strTaishouYM) + 1 & "' || '03' AND ")
                    strSql.Append("		SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("		NINTEISHO_NO = '" & Replace(strJidouCd, "'", "''") & "' AND ")
                    strSql.Append("		SEIKYU_DATE IS NOT NULL ")
                    strSql.Append("	GROUP BY ")
                    strSql.Append("		NINTEISHO_NO,SHIKYUTAISYO_DATE ")
                    strSql.Append("	) AS B  ")
                    strSql.Append("WHERE ")
                    strSql.Append("	A.SHISETSU_NO = '" & Replace(strShisetsuCd, "'", "''") & "' AND ")
                    strSql.Append("	A.NINTEISHO_NO = B.NINTEISHO_NO AND ")
                    strSql.Append("	A.SHIKYUTAISYO_DATE = B.SHIKYUTAISYO_DATE AND ")
                    strSql.Append("	A.HAN_NO = B.MAX_HAN_NO ")

                    dsPostgre = New NpgsqlCommand(strSql.ToString(), ConPostgre)
                    ' Returns one row per billed month of the year, each using that month's
                    ' highest HAN_NO.
                    drPostgre = dsPostgre.ExecuteReader(CommandBehavior.Default)


                    Dim strMonth(,) As String
                    Dim monthNum As String
                    ' Row 0 of strMonth holds KOUTEIKAKAKU_JIDOU, row 1 FUTAN_GAKU and row 2
                    ' KYUHUGAKU_JIDOU. Columns are the month minus one, so January is 0 and April
                    ' is 3, and months without data stay empty.
                    ReDim strMonth(2, 11)
                    For i As Integer = 0 To strMonth.GetLength(0) - 1
                        For j As Integer = 0 To strMonth.GetLength(1) - 1
                            strMonth(i, j) = ""

                        Next
                    Next

                    If drPostgre.HasRows Then


                        Do While drPostgre.Read()

                            ' Characters 5 and 6 of yyyyMM give the month, so "202406" yields
                            ' index 5.
                            monthNum = CInt(Mid(drPostgre("SHIKYUTAISYO_DATE"), 5, 2).ToString) - 1

                            ' Int32.Parse needs a whole number within Int32 range; 123456 becomes
                            ' "123,456 円 ". A null amount becomes "" and Parse throws into the
                            ' Catch.
                            strMonth(0, monthNum) = Format(Int32.Parse(drPostgre("KOUTEIKAKAKU_JIDOU").ToString), "###,###,##0 円 ")
                            strMonth(1, monthNum) = Format(Int32.Parse(drPostgre("FUTAN_GAKU").ToString), "###,###,##0 円 ")
                            strMonth(2, monthNum) = Format(Int32.Parse(drPostgre("KYUHUGAKU_JIDOU").ToString), "###,###,##0 円 ")

                        Loop

                    End If


                    dsPostgre.Dispose()
                    drPostgre.Close()

                    ' For facility type "01", the burden row shows a dash in all twelve months,
                    ' replacing whatever the query returned.
                    If strShisetsuSbt = "01" Then   '施設種別：乳児院の場合

                        For i As Integer = 0 To 11
                            strMonth(1, i) = "－"
                        Next

                    End If

                    Dim strGetsu(11) As String
                    For i As Integer = 0 To strGetsu.Length - 1
                        strGetsu(i) = ""
                    Next

                    ' April to December take the notice year and January to March the following
                    ' year: "2024" with 4 gives "2024/4". NormalizeYMD with 0 ends each label with
                    ' 分.
                    For i As Integer = 4 To 12
                        strGetsu(i - 1) = NormalizeYMD(CDate(strTaishouYM.Insert(4, "/" & i)).ToString("ggyy年MM月", jpCulture), 0)
                    Next


                    For i As Integer = 1 To 3
                        strGetsu(i - 1) = NormalizeYMD(CDate((CInt(strTaishouYM) + 1).ToString.Insert(4, "/" & i)).ToString("ggyy年MM月", jpCulture), 0)
                    Next

                    '平成27年度改訂により「現年－過年」の取扱いが不要となったため、該当欄を削除
                    If Strings.Left(strGetsu(3), 4) = "平成27" Then

                        If aryCopyDate(7).Trim = "１号" Then

                        Else

                        End If

                    End If


                    ' The cell positions follow the template layout; rows and columns are 1-based.
                    obj_sheet.Cells(1, 10).Value = sSaveDateShow
                    obj_sheet.Cells(3, 1).Value = aryCopyDate(0)
                    obj_sheet.Cells(5, 1).Value = aryCopyDate(1)                              '市町名、番地等
                    obj_sheet.Cells(6, 1).Value = aryCopyDate(2)                              '施設、事業所建物名
                    obj_sheet.Cells(8, 1).Value = aryCopyDate(3)                              '保護者氏名
                    obj_sheet.Cells(10, 10).Value = aryCopyDate(4)                             '給付対象園名
                    obj_sheet.Cells(11, 10).Value = aryCopyDate(5)                             '園長名
                    obj_sheet.Cells(16, 3).Value = aryCopyDate(6)                            '受給者番号
                    obj_sheet.Cells(16, 8).Value = aryCopyDate(7)                             '子ども・子育て支援法附則第６条第１３項各号
                    obj_sheet.Cells(17, 3).Value = aryCopyDate(8)                               '児童氏名
                    obj_sheet.Cells(18, 3).Value = aryCopyDate(9)                               '生年月日
                    obj_sheet.Cells(19, 3).Value = aryCopyDate(10)                              '保護者氏名
                    obj_sheet.Cells(20, 3).Value = aryCopyDate(11)                              '世帯主住所
                    obj_sheet.Cells(21, 3).Value = aryCopyDate(12)

                    ' Months sit two rows apart. April (index 3) resets the base to 19, so April
                    ' to December go to rows 25, 27 … 41, and January to March use base 43, giving
                    ' rows 43, 45 and 47. Burden and benefit go one row below each label.
                    Dim intLine As Integer = 43
                    For i As Integer = 0 To 11
                        If i = 3 Then
                            intLine = 19
                        End If
                        obj_sheet.Cells(intLine + (i * 2), 2).Value = strGetsu(i)
                        obj_sheet.Cells(intLine + (i * 2), 4).Value = strMonth(0, i)
                        obj_sheet.Cells(intLine + (i * 2) + 1, 6).Value = strMonth(1, i)
                        obj_sheet.Cells(intLine + (i * 2) + 1, 8).Value = strMonth(2, i)
                    Next


                Next

                ' Alerts are turned off so that deleting the Template sheet does not stop for a
                ' confirmation.
                obj_Excel.DisplayAlerts = False

                obj_Book.worksheets(Template_Str).Delete()

                ' Selecting the first sheet makes the saved book open on that sheet.
                obj_sheet = obj_Book.worksheets(1)
                obj_sheet.select()


                obj_Excel.DisplayAlerts = True

                'カーソルを元に戻す
                Me.Cursor = System.Windows.Forms.Cursors.Default

                ' The working copy is saved first; SaveAs then writes the book to the path the
                ' user chose.
                obj_Book.save()

                'ユーザーが指定した場所にExcelを保存する画面表示
                Dim saveDialog1 As New System.Windows.Forms.SaveFileDialog

                saveDialog1.Title = "名前を付けて保存"
                ' The dialog starts in the user's Documents folder and suggests a name made of
                ' facility, year and label.
                saveDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                saveDialog1.FileName = strShisetsuCd & "_" & strTaishouYM & "_" & "給付額通知書.xlsx"
                saveDialog1.Filter = "Excelファイル|*.xlsx"
                saveDialog1.RestoreDirectory = True
                saveDialog1.CreatePrompt = False
                saveDialog1.OverwritePrompt = True


                If saveDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    Dim sDestPath2 = saveDialog1.FileName

                    ' The dialog has already asked about overwriting, so Excel's own prompt is
                    ' suppressed during SaveAs.
                    obj_Excel.DisplayAlerts = False

                    obj_Book.Saveas(sDestPath2)

                    obj_Excel.DisplayAlerts = True

                    MsgBox("給付額通知書を出力しました。", vbInformation, "情報")
                    LogClass.OutDebugLog(strUser_Id & " 【給付額通知書Excel出力】　対象年：" & strTaishouYM, "")

                End If

                obj_Book.Close()

                saveDialog1.Dispose()


            Catch ex As Exception
                'カーソルを元に戻す
                Me.Cursor = System.Windows.Forms.Cursors.Default

                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally

                ' Whether or not the user saved, this block releases the database objects, quits
                ' Excel, kills the process found at the start and deletes the working file after a
                ' one-second pause.
                dsPostgre.Dispose()

                If drPostgre IsNot Nothing Then
                    drPostgre.Close()
                End If

                ConPostgre.Close()

                If obj_Excel IsNot Nothing Then
                    obj_Excel.Quit()
                    If ExcelProcessID <> 0 Then Process.GetProcessById(ExcelProcessID).Kill()


                    Thread.Sleep(1000)
                    File.Delete(sDestPath)
                End If

                'カーソルを元に戻す
                Me.Cursor = System.Windows.Forms.Cursors.Default
                GC.Collect()

            End Try

            obj_sheet = Nothing
            obj_Book = Nothing
            obj_Excel = Nothing

        End If

    End Sub

    ''' <summary>
    ''' 文字列の正規化処理
    ''' </summary>
    ''' <param name="targetStr">対象文字列</param>
    ''' <param name="intFlg">0:年月のみ 1:年月日</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function NormalizeYMD(targetStr As String, intFlg As Integer) As String

        '必要データの取得
        targetStr = targetStr.Replace("元年", "01年")

        ' Takes an era date such as "令和06年05月03日" and returns "令和06年5月3日", or "令和06年4月分" when
        ' intFlg is 0: the year keeps two digits while month and day lose leading zeros. Widening
        ' makes every digit full-width, so the zero test below looks for "０".
        targetStr = StrConv(targetStr, VbStrConv.Wide)

        Dim txtDateY As String = ""
        Dim txtDateM As String = ""
        Dim txtDateD As String = ""


        ' Fixed offsets assume a two-character era name: characters 2–3 are the year, 5–6 the
        ' month and 8–9 the day.
        txtDateY = targetStr.Substring(2, 2)
        txtDateM = targetStr.Substring(5, 2)
        If intFlg <> 0 Then
            txtDateD = targetStr.Substring(8, 2)
        End If

        '半角へ戻して年月日の大文字ゼロの処理
        txtDateY = StrConv(txtDateY, VbStrConv.Narrow)


        ' A leading full-width zero is blanked and trimmed, so "０５" becomes "5" while "１２" becomes
        ' "12".
        If txtDateM.Substring(0, 1) = "０" Then
            Mid(txtDateM, 1, 1) = " "
            txtDateM = StrConv(Trim(txtDateM), VbStrConv.Narrow)
        Else
            txtDateM = StrConv(txtDateM, VbStrConv.Narrow)
        End If

        If intFlg <> 0 Then
            If txtDateD.Substring(0, 1) = "０" Then
                Mid(txtDateD, 1, 1) = " "
                txtDateD = StrConv(Trim(txtDateD), VbStrConv.Narrow)
            Else
                txtDateD = StrConv(txtDateD, VbStrConv.Narrow)
            End If
        End If

        Dim sb As New StringBuilder

        Dim jpCulture As CultureInfo = New CultureInfo("ja-JP")
        jpCulture.DateTimeFormat.Calendar = New JapaneseCalendar()

        ' The era name comes from parsing the narrow form of the whole input, so the input must be
        ' a date CDate can read.
        sb.Append(CDate(StrConv(targetStr, VbStrConv.Narrow)).ToString("gg", jpCulture) & txtDateY & "年")
        sb.Append(txtDateM & "月")

        If intFlg = 1 Then
            sb.Append(txtDateD & "日")
        Else
            sb.Append("分")
        End If
        ' Turns year "01" back into 元年, so "令和01年5月3日" becomes "令和元年5月3日".
        sb = sb.Replace("01年", "元年")

        Return sb.ToString

    End Function

    ''' <summary>
    ''' strLength counts full-width characters at two Shift_JIS bytes each. Text below strLength*2
    ''' bytes is returned unchanged; anything longer, or exactly that size, goes to MidB with a
    ''' length of strLength*2. For 20 the limit is 40 bytes, so a 19-character full-width name (38
    ''' bytes) passes unchanged.
    ''' </summary>
    Private Function CutStringByLength(strTarget As String, strLength As Integer) As String

        Dim intStrByte As Integer = strLength * 2
        Dim strReturn As String

        If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strTarget) < intStrByte Then
            strReturn = strTarget
        Else
            strReturn = MidB(strTarget, 1, intStrByte)
        End If


        Return strReturn
    End Function

End Class
