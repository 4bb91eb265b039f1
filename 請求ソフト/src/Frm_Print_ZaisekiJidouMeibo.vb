' Lets the user choose a facility, a reference date, an age class and a sort order, then either
' launches an external report program or saves a CSV roster of enrolled children. Both buttons use
' the same child filter: a birth-date range per class from Get_SeinenDateRange, admission on or
' before the month's last day, no discharge before its first day, and facility and child
' applicability periods that cover the target year-month. Printing only counts matching rows and
' passes the criteria to P_SK003.exe. The CSV button runs the full query and writes one row per
' child. The facility shown always comes from the shared ndrShisetsuData row.
Imports Npgsql
Imports NpgsqlTypes
Imports Ionic.Zip
Imports System.IO
Imports System.Text

''' <summary>
''' Only the two constants below are declared here; the facility row, counters, connection string
''' and helper routines all come from the surrounding program.
''' </summary>
Public Class Frm_Print_ZaisekiJidouMeibo

    ''' <summary>
    ''' Written to the 市外区分 CSV column when SHIGAIJIDOU_FLG is "1".
    ''' </summary>
    Private Const SHIGAIJIDOU As String = "市外"
    ''' <summary>
    ''' Written to the same column for any other flag value, including an empty one.
    ''' </summary>
    Private Const SHINAIJIDOU As String = "市内"

    'フォームロード
    Private Sub Frm_Print_ZaisekiJidouMeibo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sets the title of the dialog's shared header label.
        lblBaseHeader.Text = "印刷ダイアログ"

        'ヘッダーに表示されるデータ
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        ' The header boxes are read again later by both buttons, so they must match the current
        ' facility row.
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        ' The facility type code is passed through the "020405" lookup, and the resulting text,
        ' not the raw code, is what the CSV rows and the report program receive.
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        '当日日付をフォーム上の日付に設定
        dtpZaisekiYMD.Value = Today

        '和暦表示モードの場合、UIの日付表示を和暦で表示
        If DesignMode = False Then
            ' The era format applies only at run time, and only when the program-wide calendar
            ' setting is "和暦"; "gg" is the era name and "y" the year within the era.
            If DefaultCalendarName = "和暦" Then '和暦表示モードの場合
                dtpZaisekiYMD.CustomFormat = "gg y年M月d日"
            End If
        End If

        'クラス年齢コンボボックスにデータセット
        CSet(cmbNenrei, "SK0001", "", True, 0, "", False)

        '施設が1件のみの場合は検索ボタンを非表示
        If intShisetsuCount = 1 Then
            ' With a single facility there is nothing to choose, so the search dialog cannot be
            ' opened.
            btnShisetsuKensaku.Visible = False
        End If

    End Sub

    '印刷ボタン
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        '条件を引数化する
        Dim strSortMode As String
        ' Sort mode "0" orders children by kana name and "1" by birth date; the CSV query uses the
        ' same rule and the report program receives it as its sixth argument.
        If rdbJidouShimei.Checked = True Then
            strSortMode = "0"
        Else
            strSortMode = "1"
        End If

        '対象データ件数チェック
        Dim con As New StringBuilder

        ' Although named for a year-month, this holds the full date as yyyy/MM/dd. The Mid calls
        ' below depend on that fixed layout: characters 1–4 give the year, 6–7 the month, and 1–8
        ' give "yyyy/MM/".
        Dim strTargetYM As String = dtpZaisekiYMD.Value.ToString("yyyy/MM/dd")
        ' The class is the first character of the combo text, or "ALL" when the combo is empty.
        ' The Select Case below expects a full-width digit from ０ to ５.
        Dim strTargetClass As String = IIf(Mid(cmbNenrei.Text, 1, 1) = "", "ALL", Mid(cmbNenrei.Text, 1, 1))


        ' The facility number is taken from the header box, which the search button can change.
        Dim strTargetShisetsuNum As String = txtShisetsuCd.Text
        ' Holds either the count for one class or the sum over all six classes.
        Dim intDataNum As Integer = 0

        ' A chosen class needs one count query; "ALL" runs the same query once for each class from
        ' ０ to ５.
        If strTargetClass <> "ALL" Then

            ' Element 0 is used as the lower bound of the birth-date range and element 1 as the
            ' upper bound.
            Dim strArrSeinenDate() As String = Get_SeinenDateRange(strTargetYM, strTargetClass)

            con.Append("SELECT COUNT(*) ")
            con.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
            con.Append("WHERE J.SHISETSU_NO = '" & strTargetShisetsuNum & "' ")

            ' Class ０ gets only a lower bound and class ５ only an upper bound, so every child born
            ' later than class ０'s lower bound, or earlier than class ５'s upper bound, still falls
            ' into an end class.
            Select Case strTargetClass
                Case "０"
                    con.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                Case "５"
                    con.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                Case Else
                    con.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                    con.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
            End Select

            '入所日付が処理年月の末日より大きいデータは除外
            con.Append("AND NYUSHO_DATE <= '" & CDate(strTargetYM).AddDays(CDate(strTargetYM).Day * -1 + 1).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ") 'データ作成時期を1日から対象年月末日に変更

            ' The admission bound just above finds the month's last day. It steps back Day−1 days
            ' to the 1st, adds a month, then subtracts one day; for the 17th of a 30-day month
            ' that is −16, +1 month, −1, giving the 30th. This discharge bound uses the month's
            ' first day, so a child counts if enrolled on any day of the month. A missing
            ' discharge date is replaced by '9998/12/31', so it always passes.
            con.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strTargetYM, 1, 8) & "01' ")
            con.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")
            ' The applicability periods are compared as yyyyMM, built from the year and month
            ' parts of the date. A missing end becomes '999812', which leaves the period open.
            con.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")
            con.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")
            con.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")
            con.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")

            ' The DataCount result is used as the number of matching children.
            intDataNum = DataCount(con.ToString)

            ' If nothing matches, the method stops before the report program is started.
            If intDataNum = 0 Then
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Else
            ' StrConv(i, Wide) turns 0–5 into the full-width digits ０–５, so each pass matches the
            ' class codes used in the single-class branch.
            For i = 0 To 5

                Dim strArrSeinenDate() As String = Get_SeinenDateRange(strTargetYM, StrConv(i, VbStrConv.Wide))

                ' A new builder is needed on each pass; otherwise the next query would be appended
                ' to the previous SQL text.
                con = New StringBuilder

                con.Append("SELECT COUNT(*) ")
                con.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                con.Append("WHERE J.SHISETSU_NO = '" & strTargetShisetsuNum & "' ")

                Select Case StrConv(i, VbStrConv.Wide)
                    Case "０"
                        con.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                    Case "５"
                        con.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                    Case Else
                        con.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                        con.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                End Select

                '入所日付が処理年月の末日より大きいデータは除外
                con.Append("AND NYUSHO_DATE <= '" & CDate(strTargetYM).AddDays(CDate(strTargetYM).Day * -1 + 1).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ") 'データ作成時期を1日から対象年月末日に変更

                con.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strTargetYM, 1, 8) & "01' ")
                con.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")
                con.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")
                con.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")
                con.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")
                con.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strTargetYM, 1, 4) & Mid(strTargetYM, 6, 2) & "' ")

                ' Counts from all six classes are added together, and the total is checked once
                ' after the loop.
                intDataNum += DataCount(con.ToString)
            Next

            If intDataNum = 0 Then
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        '実行ファイル（EXE）パラメータ設定
        Dim conStr As String = "{0} {1} {2} {3} {4} {5} {6}"
        ' Seven arguments are passed, in this order: facility number, name, type text, date, class
        ' ("ALL" or one character), sort mode and connection string. Each one is wrapped in double
        ' quotes, so a value with spaces stays a single argument.
        Dim TeikeiConStr As String = String.Format(conStr, _
            """" & txtShisetsuCd.Text & """", _
            """" & txtShisetsuNm.Text & """", _
            """" & txtShisetsuKb.Text & """", _
            """" & dtpZaisekiYMD.Value.ToString("yyyy/MM/dd") & """", _
            """" & IIf(Mid(cmbNenrei.Text, 1, 1) = "", "ALL", Mid(cmbNenrei.Text, 1, 1)) & """", _
            """" & strSortMode & """", _
            """" & DBCONNECTION & """")

        ' The log entry is written before P_SK003.exe is started from the application's startup
        ' folder. Process.Start returns immediately and does not wait for the report to finish.
        LogClass.OutDebugLog(strUser_Id & _
                         " 【在籍児童名簿印刷】　対象年：" & dtpZaisekiYMD.Value.ToString("yyyy/MM/dd"), "")

        'EXE起動
        Process.Start(Application.StartupPath & "/P_SK003.exe", TeikeiConStr)

    End Sub

    '戻るボタン
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Closes only this dialog; nothing was opened that needs cleanup.
        Close()
    End Sub

    '施設・事業所検索ボタン
    Private Sub btnShisetsuKensaku_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShisetsuKensaku.Click
        ' The dialog's name is pushed onto the shared form-name array by incrementing intFormCnt
        ' first. The header is then reloaded from ndrShisetsuData, so whatever facility row the
        ' dialog leaves there becomes the current facility.
        Dim nextform As New Frm_Serch_Shisetsu
        Dim strFormName As String = "施設・事業所検索"
        intFormCnt += 1
        aryFormNm(intFormCnt) = strFormName
        nextform.ShowDialog(Me)
        nextform.Dispose()

        'ヘッダーに表示されるデータ
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        ' These are the same three assignments as in the load handler, so the later queries and
        ' the report arguments use the new facility.
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

    End Sub

    'CSV出力ボタン
    Private Sub btnCSVOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCSVOutput.Click

        ' The reader is only assigned inside the Try block, which is why the Finally block checks
        ' it for Nothing.
        Dim drJidou As NpgsqlDataReader
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cm As New NpgsqlCommand
        Dim sb As New StringBuilder
        ' Works as a flag: 0 until the first row is read. It makes the header appear once, even
        ' across the six queries in "ALL" mode, and it decides the "no data" message.
        Dim cnt As Integer = 0

        ' Uses the same yyyy/MM/dd layout as in the print handler, and the same Mid slicing.
        Dim strTaishoYM As String = dtpZaisekiYMD.Value.ToString("yyyy/MM/dd")
        Dim strTargetClass As String = IIf(Mid(cmbNenrei.Text, 1, 1) = "", "ALL", Mid(cmbNenrei.Text, 1, 1))
        Dim strSortMode As String
        If rdbJidouShimei.Checked = True Then
            strSortMode = "0"
        Else
            strSortMode = "1"
        End If

        ' Saturday extension labels. They stay empty unless the facility type and sub-type checks
        ' below both pass.
        Dim strEnchouAsa As String = ""
        Dim strEnchouYuu As String = ""

        ' Only types 01, 03, 04, 05, 06 and 12 are checked, and only when SHISETSU_TYPE is empty
        ' or "11". In every other case the last two CSV columns are empty.
        Select Case ndrShisetsuData("SHISETSU_SBT").ToString
            Case "01", "03", "04", "05", "06", "12"
                If ndrShisetsuData("SHISETSU_TYPE").ToString = "" OrElse _
                   ndrShisetsuData("SHISETSU_TYPE").ToString = "11" Then

                    Dim sbEnchou As New StringBuilder
                    Dim sbEnchouAsa As New StringBuilder

                    ' Reads the facility's morning extension setting for the target year-month.
                    ' The value is aliased COUNT, like the counting queries passed to DataCount.
                    sbEnchouAsa.Append("SELECT enchohoiku_ksn_asa as COUNT ")
                    sbEnchouAsa.Append("FROM M_SHISETSUJOHO_DJ ")
                    sbEnchouAsa.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    sbEnchouAsa.Append("'" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' BETWEEN SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END, '999812') ")
                    ' The result is stored as text and mapped as follows: "01" gives なし, the even
                    ' codes 02 to 10 give 土有, and any other value, including an empty one, gives
                    ' 土無.
                    strEnchouAsa = DataCount(sbEnchouAsa.ToString)
                    Select Case strEnchouAsa
                        Case "01"
                            strEnchouAsa = "なし"
                        Case "02", "04", "06", "08", "10"
                            strEnchouAsa = "土有"
                        Case Else
                            strEnchouAsa = "土無"
                    End Select

                    Dim sbEnchouYuu As New StringBuilder
                    sbEnchouYuu.Append("SELECT enchohoiku_ksn_yu as COUNT ")
                    sbEnchouYuu.Append("FROM M_SHISETSUJOHO_DJ ")
                    sbEnchouYuu.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    sbEnchouYuu.Append("'" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' BETWEEN SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END, '999812') ")
                    ' The evening mapping is the same, except that "10" is not in the 土有 list, so
                    ' it falls through to 土無.
                    strEnchouYuu = DataCount(sbEnchouYuu.ToString)
                    Select Case strEnchouYuu
                        Case "01"
                            strEnchouYuu = "なし"
                        Case "02", "04", "06", "08"
                            strEnchouYuu = "土有"
                        Case Else
                            strEnchouYuu = "土無"
                    End Select
                End If
            Case Else
                strEnchouAsa = ""
                strEnchouYuu = ""
        End Select

        Try

            ' The connection is opened once and reused for every query in this handler; the
            ' Finally block closes it.
            cn.Open()

            Dim strSql As New StringBuilder
            Dim dtJidou As New DataTable

            ' Fetched once, before any row is written. The second column of the row for
            ' certification classes 1, 2 and 3 is later copied into every CSV row.
            dtJidou = マスタ事業所情報.Get_ShigaiShojitsuJidosu(txtShisetsuCd.Text, Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2))

            ' The branches differ only in how many queries run and how the class column is filled.
            If strTargetClass <> "ALL" Then
                Dim strArrSeinenDate() As String = Get_SeinenDateRange(strTaishoYM, strTargetClass)

                ' The two reserve columns are listed explicitly, ahead of the combined columns of
                ' all three sources.
                strSql.Append("SELECT J.YOBI_01,J.YOBI_02,* ")
                strSql.Append("FROM M_SHISETSUJOHO AS S, M_JIDOUJOHO AS J ")

                ' The LEFT JOIN keeps children who have no extension-time row for this facility
                ' and month. Their time columns come back null and are written as empty cells.
                strSql.Append("	LEFT JOIN ")
                strSql.Append("	( ")
                strSql.Append("	SELECT ")
                strSql.Append("		* ")
                strSql.Append("	FROM ")
                strSql.Append("		T_PRE_ENCHOUTIME ")
                strSql.Append("	WHERE ")
                strSql.Append("		SHISETSU_NO = @SHISETSU_NO AND ")
                strSql.Append("		TAISYO_DATE = '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                strSql.Append("	) AS E ")
                strSql.Append("	ON J.NINTEISHO_NO = E.NINTEISHO_NO ")

                ' The @SHISETSU_NO parameter is used twice (here and in the subquery) and is bound
                ' only once, below.
                strSql.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")


                Select Case strTargetClass
                    Case "０"
                        strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                    Case "５"
                        strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                    Case Else
                        strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                        strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                End Select

                '入所日付が処理年月の末日より大きいデータは除外
                strSql.Append("AND NYUSHO_DATE <= '" & CDate(strTaishoYM).AddDays(CDate(strTaishoYM).Day * -1 + 1).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ") 'データ作成時期を1日から対象年月末日に変更

                strSql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strTaishoYM, 1, 8) & "01' ")
                strSql.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")
                strSql.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                strSql.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                strSql.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                strSql.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")

                ' Both orders sort by certification class first, so kana-name or birth-date order
                ' applies within each class.
                If strSortMode = 0 Then
                    strSql.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME")
                Else
                    strSql.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE")
                End If

                cm = New NpgsqlCommand(strSql.ToString, cn)
                cm.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                ' The reader must be closed before another command runs on the same connection;
                ' the loop in the ALL branch relies on this.
                drJidou = cm.ExecuteReader(CommandBehavior.Default)

                While drJidou.Read()

                    ' The header is written before the first data row, so an empty result produces
                    ' no header at all.
                    If cnt = 0 Then
                        'ヘッダー
                        sb.Append("""現在日付"",""施設・事業種別"",""施設・事業所番号"",""施設・事業所名"",""認定区分"",""保育必要量"",""クラス"",""児童ｶﾅ氏名"",""児童氏名"",""生年月日"",""年齢"",""保護者ｶﾅ氏名"",""保護者氏名"",""郵便番号"",""住所"",""認定証番号"",""認定期間開始年月日"",""認定期間終了年月日"",""負担区分"",""減免区分"",""負担額"",""利用開始年月日"",""利用終了年月日"",""市外区分"",""従業員枠児童"",""障害児区分"",""障害認定区分"",""障害児保育区分"",""延長利用区分"",""延長利用区分（朝）"",""延長利用区分（夕）"",""延長利用時間_朝(H)"",""延長利用短時間_朝(コマ)"",""延長利用短時間_夕(コマ)"",""延長利用時間_夕(H)"",""補足適用期間開始年月日"",""補足適用期間終了年月日"",""処遇改善加算率"",""請求ソフトバージョン"",""市外初日児童数（１号）"",""市外初日児童数（２号）"",""市外初日児童数（３号）"",""延長土曜_朝"",""延長土曜_夕""" & vbCrLf)
                    End If

                    cnt = 1

                    ' A Japanese culture with JapaneseCalendar makes "gg" print the era name and
                    ' "y" the era year, and the first cell reads as "era date 現在".
                    Dim ci As New System.Globalization.CultureInfo("ja-JP")
                    ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                    '現在日付
                    sb.Append("""" & CDate(strTaishoYM).ToString("ggy年M月d日", ci) & "現在""")

                    '施設・事業種別
                    sb.Append(",""" & txtShisetsuKb.Text & """")

                    '施設・事業所番号
                    sb.Append(",""" & txtShisetsuCd.Text & """")

                    '施設・事業所名
                    sb.Append(",""" & txtShisetsuNm.Text & """")

                    '認定区分
                    sb.Append(",""" & DSet("022001", drJidou("NINTEI_KBN").ToString, False, 2) & """")

                    '保育必要量（認定区分）
                    sb.Append(",""" & DSet("020422", drJidou("HOIKUHITSUYORYO_KBN").ToString, False, 1) & """")

                    'クラス
                    Dim sttr As String = getClassNenrei(strTargetClass)
                    ' In this branch, every row gets the label of the selected class, not one
                    ' derived from the child. A few columns on, age is floor((target yyyyMMdd −
                    ' birth yyyyMMdd) / 10000). A difference of 29950 gives 2, and 30000 gives 3,
                    ' so the age rises only on the birthday. The birth date must be stored as
                    ' yyyy?MM?dd for the Mid slicing to work.
                    sb.Append(",""" & DSet("SK0001", sttr, False, 0) & """")

                    '児童ｶﾅ氏名
                    sb.Append(",""" & drJidou("JIDOU_KANA_NAME").ToString & """")

                    '児童氏名
                    sb.Append(",""" & drJidou("JIDOU_NAME").ToString & """")

                    '生年月日
                    sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("JIDOU_SEINEN_DATE").ToString)) & """")

                    '年齢
                    sb.Append(",""" & StrConv(Math.Floor((Integer.Parse(CDate(strTaishoYM).ToString("yyyyMMdd")) - Integer.Parse(Mid(drJidou("JIDOU_SEINEN_DATE").ToString, 1, 4) & Mid(drJidou("JIDOU_SEINEN_DATE").ToString, 6, 2) & Mid(drJidou("JIDOU_SEINEN_DATE").ToString, 9, 2))) / 10000), VbStrConv.Wide) & "歳""")


                    '保護者ｶﾅ氏名
                    sb.Append(",""" & drJidou("JIDOU_HOGOSHA_KANA_NAME").ToString & """")

                    '保護者氏名
                    sb.Append(",""" & drJidou("JIDOU_HOGOSHANAME").ToString & """")

                    '郵便番号
                    If drJidou("ZIP").ToString <> "" Then
                        ' A hyphen is inserted after the third character; the digits 1234567
                        ' become 123-4567.
                        sb.Append(",""" & drJidou("ZIP").ToString.Insert(3, "-") & """")
                    Else
                        ' A null ZIP prints as an empty quoted cell.
                        sb.Append(",""" & drJidou("ZIP").ToString & """")
                    End If

                    '住所
                    sb.Append(",""" & drJidou("JIDOU_ADDRESS1").ToString & "　" & drJidou("JIDOU_ADDRESS2").ToString & """")


                    '認定証番号
                    sb.Append(",""" & drJidou("NINTEISHO_NO").ToString & """")

                    '認定期間開始年月日
                    sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("NINTEIYUKOU_START").ToString)) & """")

                    '認定期間終了年月日
                    If drJidou("NINTEIYUKOU_END").ToString <> "" Then
                        ' A null end date gives an empty string from ToString, so it is left as an
                        ' empty cell instead of being passed to CDate.
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("NINTEIYUKOU_END").ToString)) & """")
                    Else
                        ' Unlike these quoted cells, the burden amount a few columns on is written
                        ' unquoted, with 0 when the column is empty.
                        sb.Append(",""""")
                    End If

                    '負担区分
                    sb.Append(",""" & DSet("022036", drJidou("FUTAN_KBN").ToString, False, 1).Trim & """")

                    '国の負担区分
                    sb.Append(",""" & DSet("SK0010", drJidou("FUTAN_KBN_KUNI").ToString, False, 1).Trim & """")

                    '負担額
                    sb.Append("," & "" & IIf(drJidou("RIYOUSHAFUTANGAKU").ToString = Nothing, 0, drJidou("RIYOUSHAFUTANGAKU")) & "")

                    '入所日付
                    sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("NYUSHO_DATE").ToString)) & """")

                    '退所日付
                    If drJidou("TAISHO_DATE").ToString <> "" Then
                        ' The discharge date is optional; open enrolments leave the cell empty.
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("TAISHO_DATE").ToString)) & """")
                    Else
                        sb.Append(",""""")
                    End If

                    '市外区分
                    If drJidou("SHIGAIJIDOU_FLG").ToString = "1" Then
                        ' Only a flag of exactly "1" counts as outside the city.
                        sb.Append(",""" & SHIGAIJIDOU & """")
                    Else
                        sb.Append(",""" & SHINAIJIDOU & """")
                    End If

                    '従業員枠児童
                    sb.Append(",""" & DSet("020423", drJidou("JUGYOUINWAKJIOU_FLG").ToString, False, 1).Trim & """")

                    '障害児区分
                    sb.Append(",""" & DSet("028401", drJidou("SHOGAIJI_KBN").ToString, False, 0).Trim & """")

                    '障害児認定
                    sb.Append(",""" & DSet("028401", drJidou("SHOGAININTEI_KBN").ToString, False, 0).Trim & """")

                    '障害児保育
                    sb.Append(",""" & DSet("028401", drJidou("SHOGAIJIHOIKU_KBN").ToString, False, 0).Trim & """")

                    '延長利用区分
                    sb.Append(",""" & DSet("022032", drJidou("ENCHOU_RIYOU_KBN").ToString, False, 0).Trim & """")

                    '延長利用区分(朝)
                    sb.Append(",""" & DSet("022032", drJidou("YOBI_01").ToString.Trim, False, 0).Trim & """")

                    '延長利用区分(夕)
                    sb.Append(",""" & DSet("022032", drJidou("YOBI_02").ToString.Trim, False, 0).Trim & """")

                    '延長利用時間_朝(H)
                    If drJidou("ENCHOURIYOU_TIME_ASA").ToString <> "" Then
                        ' When both values are present, the short extension hours are subtracted
                        ' from the total morning extension hours. For example, a total of 1.5 and
                        ' a short time of 0.5 gives 1. The subtraction is late-bound on the
                        ' reader's values.
                        If drJidou("SHORT_ENCHOU_TIME_ASA").ToString <> "" Then
                            sb.Append(",""" & (drJidou("ENCHOURIYOU_TIME_ASA") - drJidou("SHORT_ENCHOU_TIME_ASA")).ToString & """")
                        Else
                            ' Without a short-time value, the total hours are written as they are.
                            sb.Append(",""" & drJidou("ENCHOURIYOU_TIME_ASA").ToString & """")
                        End If

                    Else
                        sb.Append(",""""")
                    End If

                    '延長利用短時間_朝(コマ)
                    If drJidou("SHORT_ENCHOU_TIME_ASA").ToString <> "" Then
                        ' Dividing hours by 0.5 gives the number of half-hour units: 1.5 hours
                        ' becomes 3 コマ.
                        sb.Append(",""" & CDbl(CDec(drJidou("SHORT_ENCHOU_TIME_ASA").ToString)) / 0.5 & """")
                    Else
                        sb.Append(",""""")
                    End If

                    '延長利用短時間_夕(コマ)
                    If drJidou("SHORT_ENCHOU_TIME_YU").ToString <> "" Then
                        ' The evening half-hour count uses the same conversion as the morning one.
                        sb.Append(",""" & CDbl(CDec(drJidou("SHORT_ENCHOU_TIME_YU").ToString)) / 0.5 & """")
                    Else
                        sb.Append(",""""")
                    End If

                    '延長利用時間_夕(H)
                    If drJidou("ENCHOURIYOU_TIME_YU").ToString <> "" Then
                        ' The evening hours follow the morning rule: total minus short extension
                        ' when both are present.
                        If drJidou("SHORT_ENCHOU_TIME_YU").ToString <> "" Then
                            sb.Append(",""" & (drJidou("ENCHOURIYOU_TIME_YU") - drJidou("SHORT_ENCHOU_TIME_YU")).ToString & """")
                        Else
                            sb.Append(",""" & drJidou("ENCHOURIYOU_TIME_YU").ToString & """")
                        End If
                    Else
                        sb.Append(",""""")
                    End If


                    '補足適用期間開始年月日
                    If drJidou("HOSOKUTEKIYOU_START").ToString <> "" Then
                        ' The supplementary applicability dates are optional and are converted to
                        ' era dates only when present.
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("HOSOKUTEKIYOU_START").ToString)) & """")
                    Else
                        sb.Append(",""""")
                    End If
                    '補足適用期間終了年月日
                    If drJidou("HOSOKUTEKIYOU_END").ToString <> "" Then
                        ' An empty end date leaves the cell blank.
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("HOSOKUTEKIYOU_END").ToString)) & """")
                    Else
                        sb.Append(",""""")
                    End If

                    '処遇改善加算率
                    sb.Append(",""" & DSet("020407", CStr(drJidou("KASANRITSU").ToString.Trim), False, 3).Trim & """")

                    '請求ソフトバージョン
                    sb.Append(",""" & strSeikyuVer & """")

                    '市外初日児童数（１号）
                    If dtJidou.Select("NINTEI_KBN = '1'").Length > 0 Then
                        ' The first row whose NINTEI_KBN is '1' supplies column index 1. With no
                        ' such row the cell is blank. Classes 2 and 3 below follow the same rule.
                        sb.Append(",""" & dtJidou.Select("NINTEI_KBN = '1'")(0)(1).ToString & """")
                    Else
                        sb.Append(",""""")
                    End If

                    '市外初日児童数（２号）
                    If dtJidou.Select("NINTEI_KBN = '2'").Length > 0 Then
                        sb.Append(",""" & dtJidou.Select("NINTEI_KBN = '2'")(0)(1).ToString & """")
                    Else
                        sb.Append(",""""")
                    End If

                    '市外初日児童数（３号）
                    If dtJidou.Select("NINTEI_KBN = '3'").Length > 0 Then
                        ' The same values are repeated on every child's row, because dtJidou does
                        ' not depend on the child.
                        sb.Append(",""" & dtJidou.Select("NINTEI_KBN = '3'")(0)(1).ToString & """")
                    Else
                        ' When a class has no row, its cell is left empty.
                        sb.Append(",""""")
                    End If

                    '延長土曜_朝
                    sb.Append(",""" & strEnchouAsa & """")

                    '延長土曜_夕
                    sb.Append(",""" & strEnchouYuu & """")

                    'lf
                    sb.Append(vbCrLf)

                End While

                ' Closes the reader so the Finally block and any later command do not find it
                ' still open.
                cm.Dispose()
                drJidou.Close()
            Else
                ' In ALL mode, six class queries append rows to one builder, so the file is
                ' grouped by class from ０ to ５ and ordered within each class.
                For i = 0 To 5
                    Dim strArrSeinenDate() As String = Get_SeinenDateRange(strTaishoYM, StrConv(i, VbStrConv.Wide))

                    ' A new builder for each class keeps earlier SQL out of this query.
                    strSql = New StringBuilder
                    strSql.Append("SELECT J.YOBI_01,J.YOBI_02,* ")
                    strSql.Append("FROM M_SHISETSUJOHO AS S, M_JIDOUJOHO AS J ")

                    strSql.Append("	LEFT JOIN ")
                    strSql.Append("	( ")
                    strSql.Append("	SELECT ")
                    strSql.Append("		* ")
                    strSql.Append("	FROM ")
                    strSql.Append("		T_PRE_ENCHOUTIME ")
                    strSql.Append("	WHERE ")
                    strSql.Append("		SHISETSU_NO = @SHISETSU_NO AND ")
                    strSql.Append("		TAISYO_DATE = '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                    strSql.Append("	) AS E ")
                    strSql.Append("	ON J.NINTEISHO_NO = E.NINTEISHO_NO ")

                    ' The filters and sort order are the same as in the single-class branch; only
                    ' the class digit comes from the loop.
                    strSql.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")
                    Select Case StrConv(i, VbStrConv.Wide)
                        Case "０"
                            strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                        Case "５"
                            strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                        Case Else
                            strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strArrSeinenDate(0) & "' ")
                            strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strArrSeinenDate(1) & "' ")
                    End Select

                    '入所日付が処理年月の末日より大きいデータは除外
                    strSql.Append("AND NYUSHO_DATE <= '" & CDate(strTaishoYM).AddDays(CDate(strTaishoYM).Day * -1 + 1).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ") 'データ作成時期を1日から対象年月末日に変更

                    strSql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strTaishoYM, 1, 8) & "01' ")
                    strSql.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")
                    strSql.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                    strSql.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                    strSql.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")
                    strSql.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & "' ")

                    If strSortMode = 0 Then
                        strSql.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME")
                    Else
                        strSql.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE")
                    End If

                    cm = New NpgsqlCommand(strSql.ToString, cn)
                    cm.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                    ' The previous pass's reader was already closed, so this new reader can open
                    ' on the shared connection.
                    drJidou = cm.ExecuteReader(CommandBehavior.Default)

                    While drJidou.Read()

                        ' Because cnt keeps its value across passes, the header appears only
                        ' before the first row of the first class that has data.
                        If cnt = 0 Then
                            'ヘッダー
                            sb.Append("""現在日付"",""施設・事業種別"",""施設・事業所番号"",""施設・事業所名"",""認定区分"",""保育必要量"",""クラス"",""児童ｶﾅ氏名"",""児童氏名"",""生年月日"",""年齢"",""保護者ｶﾅ氏名"",""保護者氏名"",""郵便番号"",""住所"",""認定証番号"",""認定期間開始年月日"",""認定期間終了年月日"",""負担区分"",""減免区分"",""負担額"",""利用開始年月日"",""利用終了年月日"",""市外区分"",""従業員枠児童"",""障害児区分"",""障害認定区分"",""障害児保育区分"",""延長利用区分"",""延長利用区分（朝）"",""延長利用区分（夕）"",""延長利用時間_朝(H)"",""延長利用短時間_朝(コマ)"",""延長利用短時間_夕(コマ)"",""延長利用時間_夕(H)"",""補足適用期間開始年月日"",""補足適用期間終了年月日"",""処遇改善加算率"",""請求ソフトバージョン"",""市外初日児童数（１号）"",""市外初日児童数（２号）"",""市外初日児童数（３号）"",""延長土曜_朝"",""延長土曜_夕""" & vbCrLf)
                        End If

                        cnt = 1

                        Dim ci As New System.Globalization.CultureInfo("ja-JP")
                        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

                        '現在日付
                        sb.Append("""" & CDate(strTaishoYM).ToString("ggy年M月d日", ci) & "現在""")

                        '施設・事業種別
                        sb.Append(",""" & txtShisetsuKb.Text & """")

                        '施設・事業所番号
                        sb.Append(",""" & txtShisetsuCd.Text & """")

                        '施設・事業所名
                        sb.Append(",""" & txtShisetsuNm.Text & """")

                        '認定区分
                        sb.Append(",""" & DSet("022001", drJidou("NINTEI_KBN").ToString, False, 2) & """")

                        '保育必要量（認定区分）
                        sb.Append(",""" & DSet("020422", drJidou("HOIKUHITSUYORYO_KBN").ToString, False, 1) & """")

                        'クラス
                        Dim sttr As String = getClassNenrei(StrConv(i, VbStrConv.Wide))
                        ' Here the class label comes from the loop index, so each child is
                        ' labelled with the class whose birth-date range matched.
                        sb.Append(",""" & DSet("SK0001", sttr, False, 0) & """")

                        '児童ｶﾅ氏名
                        sb.Append(",""" & drJidou("JIDOU_KANA_NAME").ToString & """")

                        '児童氏名
                        sb.Append(",""" & drJidou("JIDOU_NAME").ToString & """")

                        '生年月日
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("JIDOU_SEINEN_DATE").ToString)) & """")

                        '年齢
                        sb.Append(",""" & StrConv(Math.Floor((Integer.Parse(CDate(strTaishoYM).ToString("yyyyMMdd")) - Integer.Parse(Mid(drJidou("JIDOU_SEINEN_DATE").ToString, 1, 4) & Mid(drJidou("JIDOU_SEINEN_DATE").ToString, 6, 2) & Mid(drJidou("JIDOU_SEINEN_DATE").ToString, 9, 2))) / 10000), VbStrConv.Wide) & "歳""")


                        '保護者ｶﾅ氏名
                        sb.Append(",""" & drJidou("JIDOU_HOGOSHA_KANA_NAME").ToString & """")

                        '保護者氏名
                        sb.Append(",""" & drJidou("JIDOU_HOGOSHANAME").ToString & """")

                        '郵便番号
                        If drJidou("ZIP").ToString <> "" Then
                            ' The ZIP, date and extension columns below follow the same rules as
                            ' in the single-class branch.
                            sb.Append(",""" & drJidou("ZIP").ToString.Insert(3, "-") & """")
                        Else
                            sb.Append(",""" & drJidou("ZIP").ToString & """")
                        End If

                        '住所
                        sb.Append(",""" & drJidou("JIDOU_ADDRESS1").ToString & "　" & drJidou("JIDOU_ADDRESS2").ToString & """")


                        '認定証番号
                        sb.Append(",""" & drJidou("NINTEISHO_NO").ToString & """")

                        '認定期間開始年月日
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("NINTEIYUKOU_START").ToString)) & """")

                        '認定期間終了年月日
                        If drJidou("NINTEIYUKOU_END").ToString <> "" Then
                            sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("NINTEIYUKOU_END").ToString)) & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '負担区分
                        sb.Append(",""" & DSet("022036", drJidou("FUTAN_KBN").ToString, False, 1).Trim & """")

                        '国の負担区分
                        sb.Append(",""" & DSet("SK0010", drJidou("FUTAN_KBN_KUNI").ToString, False, 1).Trim & """")

                        '負担額
                        sb.Append("," & "" & IIf(drJidou("RIYOUSHAFUTANGAKU").ToString = Nothing, 0, drJidou("RIYOUSHAFUTANGAKU")) & "")

                        '入所日付
                        sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("NYUSHO_DATE").ToString)) & """")

                        '退所日付
                        If drJidou("TAISHO_DATE").ToString <> "" Then
                            sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("TAISHO_DATE").ToString)) & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '市外区分
                        If drJidou("SHIGAIJIDOU_FLG").ToString = "1" Then
                            sb.Append(",""" & SHIGAIJIDOU & """")
                        Else
                            sb.Append(",""" & SHINAIJIDOU & """")
                        End If

                        '従業員枠児童
                        sb.Append(",""" & DSet("020423", drJidou("JUGYOUINWAKJIOU_FLG").ToString, False, 1).Trim & """")

                        '障害児区分
                        sb.Append(",""" & DSet("028401", drJidou("SHOGAIJI_KBN").ToString, False, 0).Trim & """")

                        '障害児認定
                        sb.Append(",""" & DSet("028401", drJidou("SHOGAININTEI_KBN").ToString, False, 0).Trim & """")

                        '障害児保育
                        sb.Append(",""" & DSet("028401", drJidou("SHOGAIJIHOIKU_KBN").ToString, False, 0).Trim & """")

                        '延長利用区分
                        sb.Append(",""" & DSet("022032", drJidou("ENCHOU_RIYOU_KBN").ToString, False, 0).Trim & """")

                        '延長利用区分(朝)
                        sb.Append(",""" & DSet("022032", drJidou("YOBI_01").ToString.Trim, False, 0).Trim & """")

                        '延長利用区分(夕)
                        sb.Append(",""" & DSet("022032", drJidou("YOBI_02").ToString.Trim, False, 0).Trim & """")

                        '延長利用時間_朝(H)
                        If drJidou("ENCHOURIYOU_TIME_ASA").ToString <> "" Then
                            If drJidou("SHORT_ENCHOU_TIME_ASA").ToString <> "" Then
                                sb.Append(",""" & (drJidou("ENCHOURIYOU_TIME_ASA") - drJidou("SHORT_ENCHOU_TIME_ASA")).ToString & """")
                            Else
                                sb.Append(",""" & drJidou("ENCHOURIYOU_TIME_ASA").ToString & """")
                            End If

                        Else
                            sb.Append(",""""")
                        End If

                        '延長利用短時間_朝(コマ)
                        If drJidou("SHORT_ENCHOU_TIME_ASA").ToString <> "" Then
                            sb.Append(",""" & CDbl(CDec(drJidou("SHORT_ENCHOU_TIME_ASA").ToString)) / 0.5 & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '延長利用短時間_夕(コマ)
                        If drJidou("SHORT_ENCHOU_TIME_YU").ToString <> "" Then
                            sb.Append(",""" & CDbl(CDec(drJidou("SHORT_ENCHOU_TIME_YU").ToString)) / 0.5 & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '延長利用時間_夕(H)
                        If drJidou("ENCHOURIYOU_TIME_YU").ToString <> "" Then
                            If drJidou("SHORT_ENCHOU_TIME_YU").ToString <> "" Then
                                sb.Append(",""" & (drJidou("ENCHOURIYOU_TIME_YU") - drJidou("SHORT_ENCHOU_TIME_YU")).ToString & """")
                            Else
                                sb.Append(",""" & drJidou("ENCHOURIYOU_TIME_YU").ToString & """")
                            End If
                        Else
                            sb.Append(",""""")
                        End If

                        '補足適用期間開始年月日
                        If drJidou("HOSOKUTEKIYOU_START").ToString <> "" Then
                            sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("HOSOKUTEKIYOU_START").ToString)) & """")
                        Else
                            sb.Append(",""""")
                        End If
                        '補足適用期間終了年月日
                        If drJidou("HOSOKUTEKIYOU_END").ToString <> "" Then
                            sb.Append(",""" & WesternToJapaneseDate(CDate(drJidou("HOSOKUTEKIYOU_END").ToString)) & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '処遇改善加算率
                        sb.Append(",""" & DSet("020407", CStr(drJidou("KASANRITSU").ToString.Trim), False, 3).Trim & """")

                        '請求ソフトバージョン
                        sb.Append(",""" & strSeikyuVer & """")

                        '市外初日児童数（１号）
                        If dtJidou.Select("NINTEI_KBN = '1'").Length > 0 Then
                            sb.Append(",""" & dtJidou.Select("NINTEI_KBN = '1'")(0)(1).ToString & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '市外初日児童数（２号）
                        If dtJidou.Select("NINTEI_KBN = '2'").Length > 0 Then
                            sb.Append(",""" & dtJidou.Select("NINTEI_KBN = '2'")(0)(1).ToString & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '市外初日児童数（３号）
                        If dtJidou.Select("NINTEI_KBN = '3'").Length > 0 Then
                            sb.Append(",""" & dtJidou.Select("NINTEI_KBN = '3'")(0)(1).ToString & """")
                        Else
                            sb.Append(",""""")
                        End If

                        '延長土曜_朝
                        sb.Append(",""" & strEnchouAsa & """")

                        '延長土曜_夕
                        sb.Append(",""" & strEnchouYuu & """")

                        'lf
                        sb.Append(vbCrLf)

                    End While

                    ' Closing the reader before the next pass is required: each iteration runs a
                    ' new reader on the same open connection.
                    cm.Dispose()
                    drJidou.Close()

                Next
            End If

            ' With no rows in any query, the user is told and nothing is saved; the Finally block
            ' still closes the connection.
            If cnt = 0 Then
                MsgBox("対象データがありません。", MsgBoxStyle.Information, "情報")
                Exit Sub
            End If

            'CSVファイル保存ダイアログ
            Dim saveFileDialog1 As New SaveFileDialog
            Dim strFileName As String

            With saveFileDialog1
                .Title = "名前を付けて保存"
                .InitialDirectory = "C:\"
                ' The default file name is 在籍児 followed by the facility name, the target yyyyMM
                ' and .csv.
                .FileName = "在籍児" & ndrShisetsuData("SHISETSU_NAME").ToString & Mid(strTaishoYM, 1, 4) & Mid(strTaishoYM, 6, 2) & ".csv"
                .Filter = "CSVファイル|*.csv"
                .RestoreDirectory = True
                .CreatePrompt = False
                ' The user is asked before an existing file is replaced.
                .OverwritePrompt = True
                ' If the dialog is cancelled, the rows built so far are discarded and nothing is
                ' logged.
                If .ShowDialog = DialogResult.OK Then
                    strFileName = .FileName

                    '書込
                    Dim sw As New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.GetEncoding(932))
                    sw.Write(sb.ToString)
                    ' Dispose flushes and closes the file before the success message is shown.
                    sw.Dispose()

                    MsgBox("CSVファイルを出力しました。", MsgBoxStyle.Information, "情報")

                    LogClass.OutDebugLog(strUser_Id & _
                     " 【在籍児童名簿CSV出力】　対象年：" & strTaishoYM, "")
                End If
                .Dispose()
            End With

        Catch ex As Exception
            ' Any failure during a query, a date conversion or file writing is shown to the user
            ' and logged, and the file is not saved.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            'オブジェクト解放
            cm.Dispose()
            ' The reader is still Nothing if the failure happened before the first query ran.
            If Not (drJidou Is Nothing) Then
                drJidou.Close()
            End If
            ' Runs on every path, including the early exit when there is no data.
            cn.Close()
        End Try

    End Sub

    '数値による年齢クラスを名前によるクラスに変換
    Friend Function getClassNenrei(ByVal strClass As String) As String
        ' Maps a full-width class digit ０–５ to the two-digit code "00"–"05" used for the "SK0001"
        ' class lookup. Any other input, such as "ALL" or a half-width digit, returns an empty
        ' string.
        Select Case strClass
            Case "０"
                getClassNenrei = "00"
            Case "１"
                getClassNenrei = "01"
            Case "２"
                getClassNenrei = "02"
            Case "３"
                getClassNenrei = "03"
            Case "４"
                getClassNenrei = "04"
            Case "５"
                getClassNenrei = "05"
            Case Else
                getClassNenrei = ""
        End Select

    End Function

    Private Sub dtp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpZaisekiYMD.ValueChanged
        ' Refreshes the date picker's tooltip after each change, through the shared SetTooltip
        ' helper.
        SetTooltip(sender, ToolTip1)
    End Sub
End Class
