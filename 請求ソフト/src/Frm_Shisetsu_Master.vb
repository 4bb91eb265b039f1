' Implements the facility and business-office search screen: it lists master records with their
' date-valid code names, and opens child forms to register, edit, view or add history. It also
' deletes the latest history entry and splits a history at a chosen month. The search handler is
' the hub: Load, the edit, new, history-add, split and year-update paths all end by firing it
' through PerformClick, which rebuilds the grid. Child screens share state through module
' variables: intFormCnt and aryFormNm hold screen titles, intLocationX and intLocationY hold the
' window position, and shtMasterFlg and intBackBtnFlg are read again after a dialog closes. Writes
' go through Data_Koushin_Start, Data_Koushin and Data_Koushin_End, always in that order.
Imports Npgsql
Imports System.Text
Imports 請求ソフト.Module1
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO


''' <summary>
''' Grid columns, in the order Rows.Add fills them, are: PK, name, start, end, number, type name,
''' address, region, public/private, then five service flags and the SANAKE count. Other handlers
''' read cells 0, 1, 2, 4 and 5 by index, so they depend on that order.
''' </summary>
Public Class Frm_Shisetsu_Master
    ''' <summary>施設・事業所情報検索（施設・事業所情報画面）画面</summary>

#Region "定数定義"
    ''' <summary>
    ''' An end value equal to these six spaces is treated exactly like an empty end, meaning the
    ''' history has no end date, in GetDate_SHISETSU_TEKIYOU_START_NEXT and
    ''' CheckEndless_SHISETSU_TEKIYOU_END.
    ''' </summary>
    Private Const cShisetsu_Tekiyou_Null As String = "      "  '無限大
    ''' <summary>
    ''' These IDs pick which rows of the code table each LEFT JOIN in the search reads; the type ID
    ''' is also passed to CSet to fill the type combo.
    ''' </summary>
    Private Const cSHISETSU_SBT As String = "020405"   '(コード種別ID)
    Private Const cM_CHIIKI_KBN As String = "020406"   '(コード種別ID)
    Private Const cM_KOURITSU_KBN As String = "020401"   '(コード種別ID)
    Private Const cM_NYURYOKU_SBT As String = "04"     '(入力種別)

    ''' <summary>
    ''' Column indices matching the Rows.Add order in the search; the handlers below use the literal
    ''' numbers rather than these names.
    ''' </summary>
    Private Const cSHISETSU_MASTER_PK = 0
    Private Const cSHISETSU_NO = 4
    Private Const cSHISETSU_SBT_NM = 5
    Private Const cSHISETSU_ADDRESS1 = 6
    Private Const cSHISETSU_NAME = 1
    Private Const cSHISETSU_TEKIYOU_START = 2
    Private Const cSHISETSU_TEKIYOU_END = 3
    Private Const cCHIIKI_KBN_NM = 7
    Private Const cKOURITSU_KBN_NM = 8

#End Region


    ''' <summary>
    ''' Becomes 1 once a search has finished without error; the new-registration handler re-searches
    ''' after its dialogs only when this is 1.
    ''' </summary>
    Dim intSearchFlg As Integer = 0

#Region "ロード"
    ''' <summary>
    ''' Sets up the screen, then fires the search button so the list is filled without any filter
    ''' except the default history checkbox.
    ''' </summary>
    Private Sub Frm_Shisetsu_Master_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnFold.Text = ""

        '矢印のリージョンを再設定
        Dim p As Point() = New Point() {
            New Point(14, 0), New Point(0, 11), New Point(14, 22)}
        ' The three points form a triangle with its apex at the left edge, so the fold button
        ' shows as a left-pointing arrow; btnFold_Click swaps it.
        Dim b As Byte() = New Byte() {1, 1, 1}
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath(p, b)
        btnFold.Region = New Region(gp)

        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        brnBaseExit.Visible = True
        btnBaseVersion.Visible = True

        '画面位置
        Me.Location = New Point(intLocationX, intLocationY)

        '初期値設定
        txtShisetsuCd.Text = ""            '施設・事業所番号
        txtShisetsuJusho.Text = ""         '施設・事業所住所
        txtShisetsuNm.Text = ""            '施設・事業所名称
        ' Fills the facility-type combo from the code table for the type ID; the search later
        ' reads only the last two characters of its text.
        CSet(cmbSHISETSU_SBT, cSHISETSU_SBT, "", True, 0, "", False)   '施設・事業所種別
        chkTekiyou.Checked = True          '適用履歴を表示する

        '年度更新押下可否チェック
        Select Case Today.Month
            ' The year-update button is enabled from 15 March through the end of June. For
            ' example, 10 March leaves it disabled, 20 March and 30 June enable it, and any day in
            ' July disables it again.
            Case 3
                If Today.Day < 15 Then
                    btnNendoKoushin.Enabled = False
                Else
                    btnNendoKoushin.Enabled = True
                End If
            Case 4, 5, 6
                btnNendoKoushin.Enabled = True
            Case Else
                btnNendoKoushin.Enabled = False

        End Select

        ' Runs the search at startup, so the grid and the buttons that need a selected row reflect
        ' the current data.
        Me.btnShisetsuKensaku.PerformClick()    '検索

    End Sub

#End Region


#Region "検索ボタン"
    ''' <summary>
    ''' 検索ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        ' Each search opens its own connection; the Finally block closes it even when building or
        ' reading the query fails.
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand

        Try
            ' データグリッドをクリアする
            dgvShisetsu_Master.Rows.Clear()

            cn.Open()
            Dim SQL As StringBuilder = New StringBuilder()

            Dim strSQL As String = ""
            ' The query is built as text. User input enters only through the @ parameters below,
            ' while the code IDs and today's date are embedded as literals.
            strSQL += vbCrLf & " SELECT "
            strSQL += vbCrLf & "       BASE.* "
            strSQL += vbCrLf & "    ,  M_SHISETSU_SBT.""コード名称"" AS SHISETSU_SBT_NM"
            strSQL += vbCrLf & "    ,  M_CHIIKI_KBN.""コード名称"" AS CHIIKI_KBN_NM"
            strSQL += vbCrLf & "    ,  M_KOURITSU_KBN.""コード名称"" AS KOURITSU_KBN_NM"
            strSQL += vbCrLf & " FROM M_SHISETSUJOHO BASE"

            ' Each code lookup is a LEFT JOIN, so a master row with no matching code still
            ' appears, just with an empty name. Only code rows valid today count: a missing start
            ' date is treated as 10000101 and a missing end date as 99981231.
            strSQL += vbCrLf & " LEFT JOIN ( "
            strSQL += vbCrLf & "    SELECT * FROM ""FNコード"" "
            strSQL += vbCrLf & "    WHERE ""コード種別ID"" ='" & cSHISETSU_SBT & "' "
            strSQL += vbCrLf & "    AND '" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') "
            strSQL += vbCrLf & "    AND COALESCE(""終了年月日"",'99981231') "
            strSQL += vbCrLf & " ) M_SHISETSU_SBT "
            strSQL += vbCrLf & " ON "
            strSQL += vbCrLf & " BASE.SHISETSU_SBT = M_SHISETSU_SBT.""システムコード"""

            strSQL += vbCrLf & " LEFT JOIN ( "
            strSQL += vbCrLf & "    SELECT * FROM ""FNコード"" "
            strSQL += vbCrLf & "    WHERE ""コード種別ID"" ='" & cM_CHIIKI_KBN & "' "
            strSQL += vbCrLf & "    AND '" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') "
            strSQL += vbCrLf & "    AND COALESCE(""終了年月日"",'99981231') "
            strSQL += vbCrLf & " ) M_CHIIKI_KBN "
            strSQL += vbCrLf & " ON "
            strSQL += vbCrLf & " BASE.CHIIKI_KBN = M_CHIIKI_KBN.""システムコード"""

            strSQL += vbCrLf & " LEFT JOIN ( "
            strSQL += vbCrLf & "    SELECT * FROM ""FNコード"" "
            strSQL += vbCrLf & "    WHERE ""コード種別ID"" ='" & cM_KOURITSU_KBN & "' "
            strSQL += vbCrLf & "    AND '" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') "
            strSQL += vbCrLf & "    AND COALESCE(""終了年月日"",'99981231') "
            strSQL += vbCrLf & " ) M_KOURITSU_KBN "
            strSQL += vbCrLf & " ON "
            strSQL += vbCrLf & " BASE.KOURITSU_KBN = M_KOURITSU_KBN.""システムコード"""

            ' With the history box unchecked, the inner join keeps, for each number, only the row
            ' whose start equals the greatest start for that number. For example, starts 202204
            ' and 202304 for one number leave only 202304. When the box is checked, every history
            ' row is listed.
            If chkTekiyou.Checked = False Then
                strSQL += vbCrLf & " inner join ("
                strSQL += vbCrLf & "    SELECT "
                strSQL += vbCrLf & "         SHISETSU_NO"
                strSQL += vbCrLf & "       , MAX(SHISETSU_TEKIYOU_START)   AS SHISETSU_TEKIYOU_START     "
                strSQL += vbCrLf & "    FROM M_SHISETSUJOHO"
                strSQL += vbCrLf & "    GROUP BY "
                strSQL += vbCrLf & "         SHISETSU_NO"
                strSQL += vbCrLf & " ) SUB"
                strSQL += vbCrLf & " ON "
                strSQL += vbCrLf & "     BASE.SHISETSU_NO = SUB.SHISETSU_NO"
                strSQL += vbCrLf & " AND"
                strSQL += vbCrLf & "     BASE.SHISETSU_TEKIYOU_START = SUB.SHISETSU_TEKIYOU_START"
            End If

            ' The always-true base condition lets each optional filter below begin with AND,
            ' whichever filters are present.
            strSQL += vbCrLf & " WHERE 0=0"
            If txtShisetsuCd.Text <> "" Then
                ' The number, address and name filters are substring matches built from the
                ' parameter. The address filter matches if either address line contains the text.
                strSQL += vbCrLf & " AND BASE.SHISETSU_NO LIKE '%' || @SHISETSU_NO || '%' "
            End If
            If txtShisetsuJusho.Text <> "" Then
                strSQL += vbCrLf & " AND (SHISETSU_ADDRESS1 LIKE '%' || @SHISETSU_ADDRESS || '%' "
                strSQL += vbCrLf & " OR"
                strSQL += vbCrLf & "     SHISETSU_ADDRESS2 LIKE '%' || @SHISETSU_ADDRESS || '%') "
            End If

            If txtShisetsuNm.Text <> "" Then
                strSQL += vbCrLf & " AND SHISETSU_NAME LIKE '%' || @SHISETSU_NAME || '%' "
            End If

            ' The type filter applies only when the combo has text, and it compares for exact
            ' equality with the two-character value bound below.
            If cmbSHISETSU_SBT.Text <> "" Then
                strSQL += vbCrLf & " AND SHISETSU_SBT  = @SHISETSU_SBT"
            End If

            ' Sorting by number and then by the start cast to numeric keeps each number's history
            ' together in date order; the grey and white banding below relies on that grouping.
            strSQL += vbCrLf & " ORDER BY BASE.shisetsu_no, cast(BASE.shisetsu_tekiyou_start as numeric) "

            SQL.Append(strSQL)
            cmd = New NpgsqlCommand(SQL.ToString, cn)
            ' All four parameters are always bound, even when their clause was not added, so the
            ' command text and parameter list can differ without error.
            cmd.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
            cmd.Parameters.AddWithValue("@SHISETSU_ADDRESS", txtShisetsuJusho.Text)
            cmd.Parameters.AddWithValue("@SHISETSU_NAME", txtShisetsuNm.Text)
            ' Only the last two characters of the combo text are sent. For example, combo text
            ' ending in "03" filters SHISETSU_SBT = '03'.
            cmd.Parameters.AddWithValue("@SHISETSU_SBT", Microsoft.VisualBasic.Right(cmbSHISETSU_SBT.Text, 2))
            Dim myReader As NpgsqlDataReader
            myReader = cmd.ExecuteReader(CommandBehavior.Default)

            Dim id As String
            Dim shisetsu_no As String
            Dim shisetsu_sbt As String
            Dim shisetsu_address1 As String
            Dim shisetsu_address2 As String
            Dim SHISETSU_NAME As String
            Dim SHISETSU_TEKIYOU_START As String
            Dim SHISETSU_TEKIYOU_END As String
            Dim CHIIKI_KBN As String
            Dim KOURITSU_KBN As String
            Dim ITIJI_HOIKU As String
            Dim TIIKIKOSODATE_SHIEN_CENTER As String
            Dim BYOUGOJI_HOIKU As String
            Dim ITIJI_AZUKARI As String
            Dim YUUKYU_SANKYUU_BYOUKYUU_SEIDO As String
            Dim SANAKE_HOIKU_YUUSENSYOKUIN_SU As String

            Dim strTekiyou_Null As String = "有り"
            Dim strTekiyou_End_Null As String = "無し"
            Dim strSanake_Kariage As String = "登録有り"
            Dim strSanake_Ari As String = "登録有り（０人）"
            Dim strSanake_Nasi As String = "登録無し"
            Dim strSanake_Konzai As String = "登録有り（０人が混在）"

            Dim Wait_shisetsu_no As String
            Dim bldGrayColor As Boolean
            Dim dex As Integer
            ' A thirteen-zero sentinel marks "no previous number yet", so the first row always
            ' counts as a new group.
            Wait_shisetsu_no = "0000000000000"  '初期値
            bldGrayColor = False
            dex = 0

            ' Two shared styles are reused for every row, so the banding costs two style objects
            ' whatever the row count.
            Dim dgvGrayStyle As New DataGridViewCellStyle
            Dim dgvWhiteStyle As New DataGridViewCellStyle
            dgvGrayStyle.BackColor = Color.Gainsboro
            dgvWhiteStyle.BackColor = Color.White

            Cursor = Cursors.WaitCursor

            While myReader.Read '読込が終わるまで
                id = myReader("SISETSUKANRI_MASTER_PK")           '施設ID
                shisetsu_no = myReader("SHISETSU_NO").ToString    '事業所番号
                shisetsu_sbt = myReader("SHISETSU_SBT_NM").ToString    '施設種別
                shisetsu_address1 = myReader("SHISETSU_ADDRESS1").ToString    '住所1
                shisetsu_address2 = myReader("SHISETSU_ADDRESS2").ToString    '住所2
                SHISETSU_NAME = myReader("SHISETSU_NAME").ToString    '施設名称
                ' A stored yyyyMM start becomes a year and month label; CInt drops the leading
                ' zero. For example, 202304 becomes 2023年4月 and 202312 becomes 2023年12月.
                SHISETSU_TEKIYOU_START = Microsoft.VisualBasic.Left(myReader("SHISETSU_TEKIYOU_START").ToString, 4) & "年" & CInt(Microsoft.VisualBasic.Right(myReader("SHISETSU_TEKIYOU_START").ToString, 2)) & "月"  '適用期間（開始）
                ' An empty end shows as a blank cell; a non-empty end is formatted the same way as
                ' the start.
                If myReader("SHISETSU_TEKIYOU_END").ToString = "" Then
                    SHISETSU_TEKIYOU_END = ""  '適用期間（終了）
                Else
                    SHISETSU_TEKIYOU_END = Microsoft.VisualBasic.Left(myReader("SHISETSU_TEKIYOU_END").ToString, 4) & "年" & CInt(Microsoft.VisualBasic.Right(myReader("SHISETSU_TEKIYOU_END").ToString, 2)) & "月"  '適用期間（終了）
                End If
                CHIIKI_KBN = myReader("CHIIKI_KBN_NM").ToString    '地域区分
                KOURITSU_KBN = myReader("KOURITSU_KBN_NM").ToString    '公立私立区分
                ITIJI_HOIKU = マスタ事業所情報.getIchijiHoikuNihongo(myReader("ITIJI_HOIKU").ToString)  '一時保育
                ' The four service flags share one mapping: "1" gives 有り, "0" gives 無し, and
                ' anything else, including NULL, gives a blank.
                If myReader("TIIKIKOSODATE_SHIEN_CENTER").ToString = "1" Then   '地域子育て支援センター
                    TIIKIKOSODATE_SHIEN_CENTER = strTekiyou_Null
                ElseIf myReader("TIIKIKOSODATE_SHIEN_CENTER").ToString = "0" Then
                    TIIKIKOSODATE_SHIEN_CENTER = strTekiyou_End_Null
                Else
                    TIIKIKOSODATE_SHIEN_CENTER = ""
                End If
                If myReader("BYOUGOJI_HOIKU").ToString = "1" Then   '病後時保育
                    BYOUGOJI_HOIKU = strTekiyou_Null
                ElseIf myReader("BYOUGOJI_HOIKU").ToString = "0" Then
                    BYOUGOJI_HOIKU = strTekiyou_End_Null
                Else
                    BYOUGOJI_HOIKU = ""
                End If
                If myReader("ITIJI_AZUKARI").ToString = "1" Then  '一時預かり
                    ITIJI_AZUKARI = strTekiyou_Null
                ElseIf myReader("ITIJI_AZUKARI").ToString = "0" Then
                    ITIJI_AZUKARI = strTekiyou_End_Null
                Else
                    ITIJI_AZUKARI = ""
                End If
                If myReader("YUUKYU_SANKYUU_BYOUKYUU_SEIDO").ToString = "1" Then  '有給による産休病休制度
                    YUUKYU_SANKYUU_BYOUKYUU_SEIDO = strTekiyou_Null
                ElseIf myReader("YUUKYU_SANKYUU_BYOUKYUU_SEIDO").ToString = "0" Then
                    YUUKYU_SANKYUU_BYOUKYUU_SEIDO = strTekiyou_End_Null
                Else
                    YUUKYU_SANKYUU_BYOUKYUU_SEIDO = ""
                End If
                'Check_SANAKEメソッドを呼び、産明け保育優先職員設置数(0:登録有り(０人),1:登録有り(０人が混在),2:登録無し,3:登録有り)を取得
                Select Case マスタ事業所情報.Check_SANAKE(myReader("SHISETSU_NO").ToString, myReader("SHISETSU_TEKIYOU_START").ToString)
                    ' A result outside 0 to 3 leaves the SANAKE column blank.
                    Case 0 '登録有り（０人）
                        SANAKE_HOIKU_YUUSENSYOKUIN_SU = strSanake_Ari
                    Case 1 '登録有り（０人が混在）
                        SANAKE_HOIKU_YUUSENSYOKUIN_SU = strSanake_Konzai
                    Case 2 '登録無し
                        SANAKE_HOIKU_YUUSENSYOKUIN_SU = strSanake_Nasi
                    Case 3 '登録有り
                        SANAKE_HOIKU_YUUSENSYOKUIN_SU = strSanake_Kariage
                    Case Else
                        SANAKE_HOIKU_YUUSENSYOKUIN_SU = ""
                End Select

                ' The address column joins the two address lines with nothing between them.
                dgvShisetsu_Master.Rows.Add(id, SHISETSU_NAME, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END, shisetsu_no, shisetsu_sbt, (shisetsu_address1 + shisetsu_address2), CHIIKI_KBN, KOURITSU_KBN,
                                            ITIJI_HOIKU, TIIKIKOSODATE_SHIEN_CENTER, BYOUGOJI_HOIKU, ITIJI_AZUKARI, YUUKYU_SANKYUU_BYOUKYUU_SEIDO, SANAKE_HOIKU_YUUSENSYOKUIN_SU)

                '事業所番号が変わるごとに背景色を切り替える
                If Wait_shisetsu_no = myReader("SHISETSU_NO").ToString Then
                    ' Rows with the same number keep their group's colour: bldGrayColor already
                    ' names the next group's colour, so the current group has the opposite one.
                    ' Trace for numbers A, A, B: A is white and flag becomes True, the second A
                    ' stays white, and B turns grey with the flag back to False.
                    If bldGrayColor = True Then
                        dgvShisetsu_Master.Rows(dex).DefaultCellStyle = dgvWhiteStyle
                    Else
                        dgvShisetsu_Master.Rows(dex).DefaultCellStyle = dgvGrayStyle
                    End If
                Else
                    If bldGrayColor = True Then
                        dgvShisetsu_Master.Rows(dex).DefaultCellStyle = dgvGrayStyle
                        bldGrayColor = False
                    Else
                        dgvShisetsu_Master.Rows(dex).DefaultCellStyle = dgvWhiteStyle
                        bldGrayColor = True
                    End If
                End If

                ' Remembers this row's number so that the next row can tell whether a new group
                ' has started.
                Wait_shisetsu_no = myReader("SHISETSU_NO").ToString

                dex = dex + 1

            End While

            myReader.Close()

            ' Here an empty grid means the query returned no rows; errors are reported by the
            ' Catch block instead.
            If dgvShisetsu_Master.RowCount = 0 Then
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Selecting the first row gives a valid CurrentRow to the delete, edit, history, view
            ' and split handlers, which all read it. With no rows those buttons are disabled so
            ' they cannot run against an empty grid.
            If dgvShisetsu_Master.RowCount > 0 Then
                dgvShisetsu_Master.CurrentCell = dgvShisetsu_Master(1, 0)  '先頭行を選択
                btnSakujo.Enabled = True
                btnSyusei.Enabled = True
                btnRireki.Enabled = True
                btnSansho.Enabled = True
                btnKakoRireki.Enabled = True
            Else
                btnSakujo.Enabled = False
                btnSyusei.Enabled = False
                btnRireki.Enabled = False
                btnSansho.Enabled = False
                btnKakoRireki.Enabled = False
            End If

            ' Set only after the reader has been read fully; an exception skips this line and
            ' leaves the flag as it was.
            intSearchFlg = 1   '施設・事業所情報が検索されたことのフラグ

            dgvShisetsu_Master.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The failure is both shown to the user and logged with the user ID.
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' cmd starts as an empty command and is replaced by the real one, so it is disposed
            ' either way.
            cmd.Dispose()
            cn.Close()
            cn = Nothing
        End Try

    End Sub
#End Region

#Region "削除ボタン"
    ''' <summary>
    ''' 削除ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnSakujo_Click(sender As Object, e As EventArgs) Handles btnSakujo.Click
        '確認メッセージ処理
        If Data_Del("", "") = True Then
            ' Deletion runs in two phases: checks on a local connection inside Try, then the
            ' writes through Data_Koushin after that connection is closed.
            Dim cn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand


            ' Stays empty when the selected master row has no DJ row with the same number and
            ' start; an empty value later skips the DJ delete and the end-date reset.
            Dim strTempSISETSUDJ_MASTER_PK As String = ""

            Try
                '選択されたレコードがM_SHISETSUJOHO_DJの最後の履歴かを取得し、削除可能かをチェック
                cn.Open()

                Dim SQL As New StringBuilder
                Dim strSQL As String = ""

                'もし選択されたレコードがM_SHISETSUJOHO_DJの最後の履歴である場合、履歴を遡り更新する対象のデータがあるかをチェック
                strSQL += vbCrLf & " SELECT "
                ' The LEFT JOIN on number and start finds the DJ row paired with the selected
                ' master row by its PK. SISETSUDJ_MASTER_PK is NULL when there is none, and
                ' ToString turns that into an empty string.
                strSQL += vbCrLf & "         * "
                strSQL += vbCrLf & " FROM "
                strSQL += vbCrLf & "         M_SHISETSUJOHO "
                strSQL += vbCrLf & " LEFT JOIN "
                strSQL += vbCrLf & "         M_SHISETSUJOHO_DJ "
                strSQL += vbCrLf & " ON "
                strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_NO = M_SHISETSUJOHO_DJ.SHISETSU_NO"
                strSQL += vbCrLf & " AND "
                strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_TEKIYOU_START = M_SHISETSUJOHO_DJ.SHISETSU_TEKIYOU_START"
                strSQL += vbCrLf & " WHERE "
                strSQL += vbCrLf & "     M_SHISETSUJOHO.SISETSUKANRI_MASTER_PK = @SISETSUKANRI_MASTER_PK"
                strSQL += vbCrLf & " ORDER BY "
                strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_NO ,M_SHISETSUJOHO.SHISETSU_TEKIYOU_START "

                SQL.Append(strSQL)
                cmd = New NpgsqlCommand(SQL.ToString, cn)
                ' Cell 0 holds the master PK put there by the search, converted to Long for the
                ' parameter.
                cmd.Parameters.AddWithValue("@SISETSUKANRI_MASTER_PK", CLng(dgvShisetsu_Master.CurrentRow.Cells(0).Value))
                Dim myReader As NpgsqlDataReader
                myReader = cmd.ExecuteReader(CommandBehavior.Default)

                ' Read is called before HasRows is checked; HasRows only tells whether the query
                ' returned any row at all.
                myReader.Read() '1件目のレコードを読込み
                If myReader.HasRows = True Then
                    ' Only the first joined row is used. If several DJ rows matched, only one of
                    ' them would be deleted.
                    strTempSISETSUDJ_MASTER_PK = myReader("SISETSUDJ_MASTER_PK").ToString
                End If

                myReader.Close()

                '最後の履歴であるか確認
                SQL = New StringBuilder
                ' Fetches the row or rows carrying the greatest start for the selected number,
                ' meaning the newest history entry.
                SQL.Append("SELECT * ")
                SQL.Append("FROM M_SHISETSUJOHO AS A ")
                SQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                SQL.Append("AND SHISETSU_TEKIYOU_START IN")
                SQL.Append("(")
                SQL.Append("SELECT MAX(SHISETSU_TEKIYOU_START) AS SHISETSU_TEKIYOU_START ")
                SQL.Append("FROM M_SHISETSUJOHO ")
                SQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                SQL.Append("GROUP BY SHISETSU_NO ")
                SQL.Append(") ")

                cmd = New NpgsqlCommand(SQL.ToString, cn)
                ' Cell 4 holds the number. A Nothing cell becomes an empty string, which matches
                ' no rows.
                cmd.Parameters.AddWithValue("@SHISETSU_NO", If(CStr(dgvShisetsu_Master.CurrentRow.Cells(4).Value), ""))
                myReader = cmd.ExecuteReader(CommandBehavior.Default)

                myReader.Read() '1件目のレコードを読込み

                ' With no rows for the number, the latest-entry check is skipped and deletion goes
                ' ahead.
                If myReader.HasRows = True Then

                    '適用期間（開始）が履歴の最後であるか　(最後だった場合は、M_SHISETSUJOHO_DJテーブルが存在せず、strTempSISETSUDJ_MASTER_PKには空が入るためチェック対象外)
                    Dim temp As String
                    ' Turns the grid's start label back into yyyyMM. If the seventh character is 月
                    ' the month has one digit and is zero-padded. For example, 2023年4月 gives
                    ' 202304, while 2023年12月 has 2 as its seventh character and gives 202312.
                    If "月" <> Mid(dgvShisetsu_Master.CurrentRow.Cells(2).Value, 7, 1) Then
                        temp = Mid(dgvShisetsu_Master.CurrentRow.Cells(2).Value, 1, 4) & Mid(dgvShisetsu_Master.CurrentRow.Cells(2).Value, 6, 2)
                    Else
                        temp = Mid(dgvShisetsu_Master.CurrentRow.Cells(2).Value, 1, 4) & "0" & Mid(dgvShisetsu_Master.CurrentRow.Cells(2).Value, 6, 1)
                    End If

                    ' Only the newest entry may be deleted. If a later start exists the handler
                    ' warns and exits before any write.
                    If myReader("SHISETSU_TEKIYOU_START").ToString <> temp Then

                        MsgBox("選択したレコードより後の適用期間が存在するため削除できません。", MsgBoxStyle.Exclamation, "エラー")

                        myReader.Close()
                        Exit Sub

                    End If
                End If

                myReader.Close()

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Exit Sub

            Finally
                cmd.Dispose()
                cn.Close()
            End Try

            ' The master delete uses the numeric PK from the grid, while the DJ delete uses the PK
            ' found above.
            Dim WShisetsuKanriSQL As New StringBuilder
            Dim WShisetsuDeleteSQL As New StringBuilder
            WShisetsuKanriSQL.Append("DELETE FROM M_SHISETSUJOHO ")
            WShisetsuKanriSQL.Append("WHERE SISETSUKANRI_MASTER_PK = " & CLng(dgvShisetsu_Master.CurrentRow.Cells(0).Value) & " ")

            WShisetsuDeleteSQL.Append("DELETE FROM M_SHISETSUJOHO_DJ ")
            ' Quotes in the DJ PK are doubled by EscapeLiteral before they go into the literal.
            WShisetsuDeleteSQL.Append("WHERE SISETSUDJ_MASTER_PK = '" & EscapeLiteral(strTempSISETSUDJ_MASTER_PK) & "' ")

            ' Opens the update unit that Data_Koushin_End finishes; every branch that succeeds
            ' calls Data_Koushin_End exactly once.
            Data_Koushin_Start()
            '施設管理マスタ 削除処理
            If Data_Koushin(WShisetsuKanriSQL.ToString) = True Then
                '施設管理DJマスタ 削除処理(履歴が一つだけの場合、M_SHISETSUJOHO_DJが存在せず、strTempSISETSUDJ_MASTER_PKは空であるため、処理しない)
                If "" <> strTempSISETSUDJ_MASTER_PK Then

                    ' After the newest master and DJ rows are gone, the end date is cleared on
                    ' whichever rows now hold the greatest start for the number, so the previous
                    ' entry becomes open-ended again.
                    If Data_Koushin(WShisetsuDeleteSQL.ToString) Then
                        '元々前の履歴であった情報の適用期間終了をクリア
                        'データ更新
                        Dim WShisetsuKanriUpdSQL As New StringBuilder
                        Dim WShisetsuDeleteUpdSQL As New StringBuilder
                        ' The subquery picks the greatest remaining start for this number in the
                        ' master table; the DJ update below does the same in its own table.
                        WShisetsuKanriUpdSQL.Append("UPDATE M_SHISETSUJOHO ")
                        WShisetsuKanriUpdSQL.Append("SET SHISETSU_TEKIYOU_END = NULL ")
                        WShisetsuKanriUpdSQL.Append("WHERE ")
                        WShisetsuKanriUpdSQL.Append("SHISETSU_NO = '" & EscapeLiteral(dgvShisetsu_Master.CurrentRow.Cells(4).Value) & "' AND ")
                        WShisetsuKanriUpdSQL.Append("SHISETSU_TEKIYOU_START IN ")
                        WShisetsuKanriUpdSQL.Append("( ")
                        WShisetsuKanriUpdSQL.Append("SELECT MAX(SHISETSU_TEKIYOU_START) AS SHISETSU_TEKIYOU_START ")
                        WShisetsuKanriUpdSQL.Append("FROM M_SHISETSUJOHO ")
                        WShisetsuKanriUpdSQL.Append("WHERE ")
                        WShisetsuKanriUpdSQL.Append("SHISETSU_NO = '" & EscapeLiteral(dgvShisetsu_Master.CurrentRow.Cells(4).Value) & "' ")
                        WShisetsuKanriUpdSQL.Append("GROUP BY SHISETSU_NO ")
                        WShisetsuKanriUpdSQL.Append(") ")

                        WShisetsuDeleteUpdSQL.Append("UPDATE M_SHISETSUJOHO_DJ ")
                        WShisetsuDeleteUpdSQL.Append("SET SHISETSU_TEKIYOU_END = NULL ")
                        WShisetsuDeleteUpdSQL.Append("WHERE ")
                        WShisetsuDeleteUpdSQL.Append("SHISETSU_NO = '" & EscapeLiteral(dgvShisetsu_Master.CurrentRow.Cells(4).Value) & "' AND ")
                        WShisetsuDeleteUpdSQL.Append("SHISETSU_TEKIYOU_START IN ")
                        WShisetsuDeleteUpdSQL.Append("( ")
                        WShisetsuDeleteUpdSQL.Append("SELECT MAX(SHISETSU_TEKIYOU_START) AS SHISETSU_TEKIYOU_START ")
                        WShisetsuDeleteUpdSQL.Append("FROM M_SHISETSUJOHO_DJ ")
                        WShisetsuDeleteUpdSQL.Append("WHERE ")
                        WShisetsuDeleteUpdSQL.Append("SHISETSU_NO = '" & EscapeLiteral(dgvShisetsu_Master.CurrentRow.Cells(4).Value) & "' ")
                        WShisetsuDeleteUpdSQL.Append("GROUP BY SHISETSU_NO ")
                        WShisetsuDeleteUpdSQL.Append(") ")

                        ' AndAlso runs the DJ reset only when the master reset succeeded, and
                        ' Data_Koushin_End is reached only when both succeed.
                        If Data_Koushin(WShisetsuKanriUpdSQL.ToString) = True _
                        AndAlso Data_Koushin(WShisetsuDeleteUpdSQL.ToString) = True Then
                            Data_Koushin_End()
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Data_Koushin_End()
                End If

                ' Only the grid row is removed; no re-search runs, so the remaining rows keep
                ' their colours.
                dgvShisetsu_Master.Rows.RemoveAt(dgvShisetsu_Master.CurrentCell.RowIndex)
                MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Once the last row is gone, the row-based buttons are disabled, as the search
                ' does for an empty result.
                If dgvShisetsu_Master.RowCount <= 0 Then
                    '一覧表示が１件もない場合ボタン使用不可
                    btnSakujo.Enabled = False
                    btnSyusei.Enabled = False
                    btnRireki.Enabled = False
                    btnSansho.Enabled = False
                    btnKakoRireki.Enabled = False
                End If

            End If

        End If

    End Sub
#End Region

#Region "新規登録ボタン"
    ''' <summary>
    ''' 新規登録ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnShinki_Click(sender As Object, e As EventArgs) Handles btnShinki.Click

        ' Step one is a type-selection dialog; step two is the registration form, opened only if
        ' the user confirms the type.
        Cursor = Cursors.WaitCursor

        '種別選択へ
        Dim frmChoice As New Frm_Dialog_Syubetsu

        ' Each child screen pushes its title into aryFormNm at the next index of intFormCnt; this
        ' handler can push two titles.
        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "新規登録を行う施設の種別を選択してください。"
        strDialogTitle = "種別選択"

        ' The type is read after the dialog returns OK, from this form's lblShisetsuKb_arg label.
        If frmChoice.ShowDialog(Me) = DialogResult.OK Then

            Dim masterMainForm As New 請求ソフト.Frm_Shisetsu_Master_Main
            Dim strMasterPK As String

            masterMainForm.lblShisetsuMasterPk.Text = ""  '施設・事業所情報マスタPK

            ' The last two characters of the label text become the type value on the new form. An
            ' empty PK label tells that form no existing row is loaded.
            strMasterPK = Microsoft.VisualBasic.Right(lblShisetsuKb_arg.Text, 2)
            masterMainForm.lblShisetsuKb_arg.Text = lblShisetsuKb_arg.Text
            masterMainForm.txtSHISETSUSHUBETSU.Text = strMasterPK


            intFormCnt = intFormCnt + 1   'フォームのカウントアップ
            '画面名を配列に格納
            aryFormNm(intFormCnt) = "施設・事業所情報登録"

            ' 施設・事業所情報登録の呼出元が、施設・事業所情報検索からであることを設定
            shtMasterFlg = 0

            ' Stores this window's position so the child form can use the same place.
            intLocationX = Me.Location.X
            intLocationY = Me.Location.Y

            ' Runs modally; the refresh below waits until the form closes.
            masterMainForm.ShowDialog()

        Else
            ' Cancelling the type dialog sets the back flag, which suppresses the refresh below.
            intBackBtnFlg = 1
        End If

        ' Refreshes only if neither path set the back flag and a search has already completed.
        If intBackBtnFlg = 0 Then '戻るボタン押下されていない場合

            If intSearchFlg = 1 Then   '施設・事業所情報検索からであることを判定
                Me.btnShisetsuKensaku.PerformClick()    '検索
            End If

        End If

        ' The flag is reset here so that the next dialog starts from 0.
        intBackBtnFlg = 0

        Cursor = Cursors.Default


    End Sub
#End Region

#Region "修正ボタン"
    ''' <summary>
    ''' 修正ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnSyusei_Click(sender As Object, e As EventArgs) Handles btnSyusei.Click

        Cursor = Cursors.WaitCursor
        Call ShisetsuSyusei()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' A double click on the header row gives row index -1 and is ignored; the edit button and any
    ''' data-row double click share ShisetsuSyusei.
    ''' </summary>
    Private Sub dgvShisetsu_Master_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvShisetsu_Master.CellDoubleClick
        If 0 > e.RowIndex Then
            Exit Sub
        End If
        Call ShisetsuSyusei()
    End Sub

    ''' <summary>ダブルクリックor修正ボタン押下</summary>
    Private Sub ShisetsuSyusei()
        ' Opens the registration form in edit mode for the current row, then refreshes and returns
        ' the selection to that same record.
        Dim masterMainForm As New 請求ソフト.Frm_Shisetsu_Master_Main
        Dim WinKey As String

        ' Saves the PK before the dialog opens, because the re-search clears the grid and rows may
        ' move.
        WinKey = dgvShisetsu_Master(0, dgvShisetsu_Master.CurrentCell.RowIndex).Value

        ' 施設・事業所情報マスタPK
        masterMainForm.lblShisetsuMasterPk.Text = dgvShisetsu_Master.CurrentRow.Cells(0).Value

        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "施設・事業所情報修正"

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        ' 施設・事業所情報登録の呼出元が、施設・事業所情報検索からであることを設定
        shtMasterFlg = 0

        ' Modal, so the following refresh runs only after the edit form closes.
        masterMainForm.ShowDialog()

        ' When the back flag was not set, the grid is rebuilt so that it shows the edited data.
        If intBackBtnFlg = 0 Then   '戻るボタン押下されてない場合

            '検索処理
            Me.btnShisetsuKensaku.PerformClick()

            '登録・修正画面を立ち上げる前の場所にフォーカスを戻す
            Dim i As Integer

            ' Searches the new grid for the saved PK and makes cell 4 of that row current. If the
            ' record no longer appears, the first row chosen by the search stays selected.
            For i = 0 To dgvShisetsu_Master.Rows.Count - 1 Step 1
                If dgvShisetsu_Master.Item(0, i).Value = WinKey Then
                    dgvShisetsu_Master.CurrentCell = dgvShisetsu_Master.Rows(i).Cells(4)
                    Exit For
                End If
            Next

        End If

        ' Cleared on every path, so a back press does not affect the next dialog.
        intBackBtnFlg = 0   '戻るボタンが押下されたフラグクリア

    End Sub

#End Region

#Region "参照ボタン"
    ''' <summary>
    ''' 参照ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnSansho_Click(sender As Object, e As EventArgs) Handles btnSansho.Click

        Cursor = Cursors.WaitCursor

        ' Opens the registration form for the current row's PK without refreshing afterwards.
        Dim masterMainForm As New 請求ソフト.Frm_Shisetsu_Master_Main

        ' 施設・事業所情報マスタPK
        masterMainForm.lblShisetsuMasterPk.Text = dgvShisetsu_Master.CurrentRow.Cells(0).Value

        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "施設・事業所情報参照"

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        ' shtMasterFlg is set to 1 before this form opens, while the other handlers set it to 0;
        ' the dialog is shown either way.
        If shtMasterFlg = 0 Then
            shtMasterFlg = 1
            masterMainForm.ShowDialog()
        Else
            masterMainForm.ShowDialog()
        End If

        ' Resets the back flag even though this handler does not read it.
        intBackBtnFlg = 0

        Cursor = Cursors.Default

    End Sub
#End Region

#Region "履歴追加ボタン"
    Private Sub btnRireki_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnRireki.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' 履歴追加ボタンを押下時のイベント処理
    ''' </summary>
    Private Sub btnRireki_Click(sender As Object, e As EventArgs) Handles btnRireki.Click

        Cursor = Cursors.WaitCursor


        Dim masterMainForm As New 請求ソフト.Frm_Shisetsu_Master_Main

        ' CheckEndless_SHISETSU_TEKIYOU_END returns False when the number's newest entry has no
        ' end date. The message only informs; the form still opens.
        If CheckEndless_SHISETSU_TEKIYOU_END(dgvShisetsu_Master.CurrentRow.Cells(4).Value) = False Then
            MessageBox.Show("適用期間が無期限に設定されている履歴があります。" & vbCrLf & "該当期間に登録を行った場合、無期限の設定は自動で更新されます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' 施設・事業所情報マスタPK
        masterMainForm.lblShisetsuMasterPk.Text = dgvShisetsu_Master.CurrentRow.Cells(0).Value
        ' 適用期間（開始）
        masterMainForm.dtpSHISETSU_TEKIYOU_START_arg.Value = GetDate_SHISETSU_TEKIYOU_START_NEXT(dgvShisetsu_Master.CurrentRow.Cells(4).Value)

        ' The proposed start is GetDate_SHISETSU_TEKIYOU_START_NEXT for the number: today for an
        ' open-ended history, otherwise the month after the newest end.
        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "施設・事業所情報履歴追加"

        ' 施設・事業所情報登録の呼出元が、施設・事業所情報検索からであることを設定
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        shtMasterFlg = 0

        ' Modal; the following refresh runs after the history form closes and only if the back
        ' flag is still 0.
        masterMainForm.ShowDialog()


        If intBackBtnFlg = 0 Then   '戻るボタン押下されてない場合
            Me.btnShisetsuKensaku.PerformClick()    '施設検索を行う。
        End If

        intBackBtnFlg = 0

        Cursor = Cursors.Default

    End Sub
#End Region

#Region "事業所検索メソッド"
    ''' <summary>
    ''' 数字のみ有効とする
    ''' </summary>
    ''' <remarks>入力された内容が数字かどうか判定し,数字のみ有効とする</remarks>
    Private Sub txtInPut_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShisetsuCd.KeyPress
        ' Only 0 to 9 and Backspace pass; any other key is marked handled and never reaches the
        ' box. The apostrophe handler below is also attached to this box.
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If Not (e.KeyChar = ControlChars.Back) Then
                e.Handled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' 施設・事業所情報マスタ.適用期間（終了）が無限の時は本日、
    '''  それ以外は施設・事業所情報マスタ.適用期間（終了）の翌月を返す
    ''' </summary>
    ''' <param name="iSHISETSU_NO">事業所番号</param>
    Public Function GetDate_SHISETSU_TEKIYOU_START_NEXT(ByVal iSHISETSU_NO As String) As Date
        ' Reads the newest history entry for the number, meaning the row with the greatest start,
        ' and derives a date from its end value. No row, an empty end, the six-space end or a
        ' failed query all give today.
        Dim retDate As Date
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        Dim command As New NpgsqlCommand
        Dim SHISETSU_TEKIYOU_END_MAX As String = ""

        ' On failure the error is shown and the end value stays empty, so the method still returns
        ' today rather than throwing.
        Try
            '施設・事業所情報マスタにレコードが存在するかチェック
            conn.Open()
            Dim SQL As New StringBuilder
            Dim strSQL As String = ""

            strSQL += vbCrLf & " SELECT "
            strSQL += vbCrLf & "         * "
            strSQL += vbCrLf & " FROM "
            strSQL += vbCrLf & "         M_SHISETSUJOHO "
            strSQL += vbCrLf & " WHERE "
            strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_NO = @SHISETSU_NO"
            strSQL += vbCrLf & " ORDER BY "
            strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_TEKIYOU_START DESC"
            ' Only the single row with the greatest start is fetched, because the end of the
            ' newest entry decides the result.
            strSQL += vbCrLf & " OFFSET 0 LIMIT 1 "

            SQL.Append(strSQL)
            command = New NpgsqlCommand(SQL.ToString, conn)
            ' A Nothing number is sent as an empty string, which matches no row and therefore
            ' gives today.
            command.Parameters.AddWithValue("@SHISETSU_NO", If(iSHISETSU_NO, ""))
            Dim myReader As NpgsqlDataReader
            myReader = command.ExecuteReader(CommandBehavior.Default)

            myReader.Read()

            ' Without a row, the end stays empty and the result is today.
            If (myReader.HasRows) Then
                SHISETSU_TEKIYOU_END_MAX = myReader("SHISETSU_TEKIYOU_END").ToString
            End If
            myReader.Close()

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally
            command.Dispose()
            conn.Close()
            conn = Nothing
        End Try

        ' Empty and six-space ends both count as having no end date.
        If SHISETSU_TEKIYOU_END_MAX = cShisetsu_Tekiyou_Null Or SHISETSU_TEKIYOU_END_MAX = "" Then
            retDate = DateAndTime.Today
        Else
            ' The year is taken from the first four characters and the month from the last two,
            ' the day is set to 1, and one month is added. For example, 202403 gives 2024/03/01
            ' and then 2024/04/01; 202412 gives 2025/01/01.
            Dim dtTemp As Date
            '適用期間終了の値の年(左4文字)、月(右2文字)、日1から日付を作成
            dtTemp = DateAndTime.DateValue(Microsoft.VisualBasic.Left(SHISETSU_TEKIYOU_END_MAX, 4) & "/" & Microsoft.VisualBasic.Right(SHISETSU_TEKIYOU_END_MAX, 2) & "/" & "01")
            '月に1を足し
            retDate = DateAndTime.DateAdd(DateInterval.Month, 1, dtTemp)
        End If

        Return retDate
    End Function

    ''' <summary>
    ''' 施設・事業所情報マスタ.適用期間（終了）が無限ならFalse
    ''' 　      〃            with日付を入力している場合True
    ''' </summary>
    ''' <param name="iSHISETSU_NO">事業所番号</param>
    Public Function CheckEndless_SHISETSU_TEKIYOU_END(ByVal iSHISETSU_NO As String) As Boolean
        ' Runs the same newest-entry query as GetDate_SHISETSU_TEKIYOU_START_NEXT but returns only
        ' whether that entry has an end date. No row or a failed query also gives False.
        Dim retBool As Boolean
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        Dim command As New NpgsqlCommand
        Dim SHISETSU_TEKIYOU_END_MAX As String = ""
        Try
            '施設・事業所情報マスタにレコードが存在するかチェック
            conn.Open()
            Dim SQL As New StringBuilder
            Dim strSQL As String = ""

            strSQL += vbCrLf & " SELECT "
            strSQL += vbCrLf & "         * "
            strSQL += vbCrLf & " FROM "
            strSQL += vbCrLf & "         M_SHISETSUJOHO "
            strSQL += vbCrLf & " WHERE "
            strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_NO = @SHISETSU_NO"
            strSQL += vbCrLf & " ORDER BY "
            strSQL += vbCrLf & "     M_SHISETSUJOHO.SHISETSU_TEKIYOU_START DESC"
            strSQL += vbCrLf & " OFFSET 0 LIMIT 1 "

            SQL.Append(strSQL)
            command = New NpgsqlCommand(SQL.ToString, conn)
            command.Parameters.AddWithValue("@SHISETSU_NO", If(iSHISETSU_NO, ""))
            Dim myReader As NpgsqlDataReader
            myReader = command.ExecuteReader(CommandBehavior.Default)

            myReader.Read()

            If (myReader.HasRows) Then
                SHISETSU_TEKIYOU_END_MAX = myReader("SHISETSU_TEKIYOU_END").ToString
            End If
            myReader.Close()

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally
            command.Dispose()
            conn.Close()
            conn = Nothing
        End Try

        ' True only when a non-empty end other than six spaces was read.
        If SHISETSU_TEKIYOU_END_MAX = cShisetsu_Tekiyou_Null Or SHISETSU_TEKIYOU_END_MAX = "" Then
            retBool = False
        Else
            retBool = True
        End If

        Return retBool
    End Function
#End Region

    ''' <summary>
    ''' フォーカスが外れたとき、桁数が13桁より短い場合は0で13桁にする
    ''' </summary>
    Private Sub txtShisetsuCd_Leave(sender As Object, e As EventArgs) Handles txtShisetsuCd.Leave
        ' An empty box is left empty, so the number filter stays off.
        If txtShisetsuCd.Text = "" Then
        Else
            ' Pads on the left with zeros to 13 characters; longer input keeps only its last 13.
            ' For example, 123 becomes 0000000000123.
            txtShisetsuCd.Text = Microsoft.VisualBasic.Right("0000000000000" & txtShisetsuCd.Text, 13)
        End If
    End Sub

    ''' <summary>
    ''' アポストロフィーを入力不可
    ''' </summary>
    Private Sub txtBox_SingleQuatation(sender As Object, e As KeyPressEventArgs) Handles txtShisetsuNm.KeyPress, txtShisetsuCd.KeyPress, txtShisetsuJusho.KeyPress
        ' Blocks the ASCII apostrophe and the typographic right single quote in all three filter
        ' boxes.
        If e.KeyChar = "'" Or e.KeyChar = "’" Then
            e.Handled = True
        End If

    End Sub

    Private Sub dgvShisetsu_Master_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvShisetsu_Master.CellContentClick
    End Sub

    ''' <summary>
    ''' Splits an existing history at a year and month chosen in a dialog. The covering entry is
    ''' ended the month before, a copy is inserted from the chosen month up to the old end, and then
    ''' the list is refreshed and the copy selected.
    ''' </summary>
    Private Sub btnKakoRireki_Click(sender As Object, e As EventArgs) Handles btnKakoRireki.Click

        Cursor = Cursors.WaitCursor

        Dim frmKakoRirekiBunkatsu As New Frm_Dialog_Kakorirekitsuika

        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "履歴を分割する年月を入力してください。"
        strDialogTitle = "施設・事業所情報履歴分割"

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        shtMasterFlg = 0

        ' Nothing is done unless the split dialog returns OK.
        If frmKakoRirekiBunkatsu.ShowDialog(Me) = DialogResult.OK Then

            '作成できた場合のみ、再検索し、新規作成した履歴を確認しやすいよう選択しておく
            Dim cn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim strSQL As New StringBuilder

            Try
                cn.Open()

                'もしもすでに同一履歴がある場合、最後の履歴の適用（開始）月とダイアログの適用（開始）月を比較し、重複する場合であることを通知
                strSQL.Append("SELECT * ")
                strSQL.Append("FROM M_SHISETSUJOHO ")
                strSQL.Append("WHERE SHISETSU_NO  = @SHISETSU_NO AND ")
                ' Finds the entry whose start-to-end range contains the chosen yyyyMM. An open end
                ' is replaced by the literal 99912, so an open-ended entry matches any later
                ' month.
                strSQL.Append(" '" & Format(frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value, "yyyyMM") & "' BETWEEN  SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END,'99912') ")

                cmd = New NpgsqlCommand(strSQL.ToString, cn)
                cmd.Parameters.AddWithValue("@SHISETSU_NO", If(CStr(dgvShisetsu_Master.CurrentRow.Cells(4).Value), ""))
                Dim myReader As NpgsqlDataReader

                myReader = cmd.ExecuteReader(CommandBehavior.Default)
                myReader.Read()
                If myReader.HasRows = True Then

                    ' If the chosen month equals the covering entry's start, a split would repeat
                    ' that start, so the handler only informs and writes nothing.
                    If Format(frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value, "yyyyMM") = myReader("SHISETSU_TEKIYOU_START") Then
                        MessageBox.Show("指定した年月と同一の適用期間（開始）の履歴が既に存在します。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else

                        ' The chosen month's first day minus one month is the new end for the
                        ' existing entry. For example, choosing 2023/10 gives 2023/09/01, stored
                        ' as 202309.
                        Dim wTEKIYOU_KIKAN_START As Date = DateAdd(DateInterval.Month, -1, CDate(Format(frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value, "yyyy/MM")))

                        ' AutoUpdate and exec_proc run inside this unit; Data_Koushin_End is
                        ' called only when both return True.
                        Data_Koushin_Start()

                        '施設・事業所情報マスタ更新
                        If AutoUpdate(myReader("SHISETSU_NO"), myReader("SISETSUKANRI_MASTER_PK"), myReader("SHISETSU_TEKIYOU_START"),
                                      Format(wTEKIYOU_KIKAN_START, "yyyyMM")) = True Then

                            '施設・事業所情報マスタ追加
                            If exec_proc(myReader("SISETSUKANRI_MASTER_PK"), Format(frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value, "yyyyMM"),
                                         strdbNull(myReader("SHISETSU_TEKIYOU_END"))) = True Then '対象の適用期間(終了)

                                ' Commits the pair only after both the end update and the copy
                                ' have succeeded.
                                Data_Koushin_End()

                            Else
                                ' A failed step raises an exception so that Catch shows the error
                                ' and the refresh and selection below are skipped.
                                Throw New Exception
                            End If
                        Else
                            Throw New Exception
                        End If

                        ' Clears every filter and turns history display on, so the re-search is
                        ' sure to include both the old entry and the new copy.
                        chkTekiyou.Checked = True
                        txtShisetsuCd.Text = ""
                        txtShisetsuJusho.Text = ""
                        txtShisetsuNm.Text = ""
                        cmbSHISETSU_SBT.SelectedIndex = 0

                        '条件指定なしで再度検索を行う
                        Me.btnShisetsuKensaku.PerformClick()

                        '新規作成した履歴を確認しやすいよう一覧をスクロールさせ、新規作成した履歴を選択状態にする
                        Dim rowindex As Integer = マスタ事業所情報.Get_Rownum(myReader("SHISETSU_NO"), myReader("SHISETSU_TEKIYOU_START"))
                        ' Scrolls to the row number returned by Get_Rownum for the number and the
                        ' old start, and selects that row's dgcShisetsuCd cell. The reader still
                        ' holds the covering row here, because the re-search used its own
                        ' connection.
                        dgvShisetsu_Master.FirstDisplayedScrollingRowIndex = rowindex
                        dgvShisetsu_Master.Item("dgcShisetsuCd", rowindex).Selected = True

                        ' The old start is formatted with a mask into a date and shown as a year
                        ' and month. For example, 202304 becomes 2023/04/01 and is shown as
                        ' 2023年4月.
                        MessageBox.Show("適用期間（開始）：" & Format(CDate(Format(CInt(myReader("SHISETSU_TEKIYOU_START")), "0000/00/'01'")), "yyyy年M月") & "の履歴をコピーし、" & vbCrLf &
                        "適用期間（開始）：" & frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Text & "の履歴を追加しました。" & vbCrLf &
                        "「修正」ボタンを押して内容を修正して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Else
                    MessageBox.Show("分割対象の履歴がありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                myReader.Close()

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Finally
                cmd.Dispose()
                cn.Close()
            End Try

        End If

        Cursor = Cursors.Default

    End Sub

    ' 施設・事業所情報マスタの適用期間（終了）を更新する。
    Private Function AutoUpdate(ByVal iSHISETSU_NO As String, ByVal iPK As String, ByVal SHISETSUTEKIYOUSTART As String, ByVal iSHISETSU_TEKIYOU_END As String) As Boolean

        ' Sets a new end on one master row, chosen by PK and number, and on the DJ rows with the
        ' same number and start, so both tables agree on the end of the split entry.
        Dim wSHISETSUsql As String = ""
        Dim wSHISETSUDJsql As String = ""

        wSHISETSUsql = ""
        ' Values are embedded as literals: PK, number and start go through EscapeLiteral, and the
        ' end goes through strNull.
        wSHISETSUsql = wSHISETSUsql & vbCrLf & "UPDATE M_SHISETSUJOHO"
        wSHISETSUsql = wSHISETSUsql & vbCrLf & "SET"
        wSHISETSUsql = wSHISETSUsql & vbCrLf & " SHISETSU_TEKIYOU_END            =" & strNull(iSHISETSU_TEKIYOU_END)
        wSHISETSUsql = wSHISETSUsql & vbCrLf & "WHERE"
        wSHISETSUsql = wSHISETSUsql & vbCrLf & "SISETSUKANRI_MASTER_PK = '" & EscapeLiteral(iPK) & "' AND "
        wSHISETSUsql = wSHISETSUsql & vbCrLf & "SHISETSU_NO = '" & EscapeLiteral(iSHISETSU_NO) & "'"

        wSHISETSUDJsql = ""
        wSHISETSUDJsql = wSHISETSUDJsql & vbCrLf & "UPDATE M_SHISETSUJOHO_DJ"
        wSHISETSUDJsql = wSHISETSUDJsql & vbCrLf & "SET"
        wSHISETSUDJsql = wSHISETSUDJsql & vbCrLf & " SHISETSU_TEKIYOU_END     =" & strNull(iSHISETSU_TEKIYOU_END)
        wSHISETSUDJsql = wSHISETSUDJsql & vbCrLf & "WHERE"
        ' The DJ table is matched on number and start rather than a PK, because master and DJ rows
        ' are paired by those two columns.
        wSHISETSUDJsql = wSHISETSUDJsql & vbCrLf & "SHISETSU_TEKIYOU_START = '" & EscapeLiteral(SHISETSUTEKIYOUSTART) & "' AND "
        wSHISETSUDJsql = wSHISETSUDJsql & vbCrLf & "SHISETSU_NO = '" & EscapeLiteral(iSHISETSU_NO) & "'"

        ' 施設・事業所情報マスタ更新処理
        If Data_Koushin(WShisetsuSQL.ToString) = False Then
            ' The master update runs first and the DJ update second; a False from either returns
            ' False, and the caller then raises its error.
            Return False
        End If

        ' 施設・事業所情報マスタDJ更新処理
        If Data_Koushin(WShisetsuDjSQL.ToString) = False Then
            Return False
        End If

        ' True only after both updates report success.
        Return True

    End Function

    ' SQL文字列リテラル内に埋め込む値の単一引用符を二重化する。
    Private Function EscapeLiteral(ByVal value As Object) As String
        ' Doubles each single quote so that the value stays inside a quoted SQL literal; for
        ' example, A'B becomes A''B. Convert.ToString turns Nothing into an empty string.
        Return Convert.ToString(value).Replace("'", "''")
    End Function


    ''' <summary>
    ''' Copies the master row identified by iPK, and its matching DJ row, as new rows with the given
    ''' start and end, fresh PKs, and new registration and update metadata.
    ''' </summary>
    Private Function exec_proc(ByVal iPK As String, ByVal iTEKIYOUSTART As String, ByVal iTEKIYOUEND As String) As Boolean

        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand

        Try
            cn.Open()

            ' One timestamp is used for both the registration and update times, in both inserts.
            Dim dtmNow As Date = Now   '現在日時

            Dim strTOUROKU_TIME As Date = dtmNow.ToString("yyyy-MM-dd HH:mm:ss")
            Dim strKOUSHIN_TIME As Date = dtmNow.ToString("yyyy-MM-dd HH:mm:ss")

            Dim strSQL As String = ""
            Dim strSQLDJ As String = ""

            ' The INSERT has no column list, so values go in by position: the SELECT list must
            ' follow the table's column order exactly, and a new table column needs an entry at
            ' the same position.
            strSQL = "insert into m_shisetsujoho (SELECT "
            ' A new PK is taken from the sequence, so the copy never reuses the source row's key.
            strSQL += vbCrLf & "nextval('m_shisetsujoho_sisetsukanri_master_pk_seq'), "
            strSQL += vbCrLf & "shisetsu_no "                                                                   '--事業所
            strSQL += vbCrLf & ",'" & EscapeLiteral(iTEKIYOUSTART) & "'"                                             ' ---適用期間開始
            ' The end is appended without quotes, so the caller must pass it already in SQL form;
            ' strdbNull prepares it in the split handler.
            strSQL += vbCrLf & "," & iTEKIYOUEND                                                             '--適用終了
            strSQL += vbCrLf & ",shisetsu_sbt,shisetsu_type,shisetsu_name,shisetsu_kana_name,shisetsu_address1,shisetsu_address2,chiiki_kbn,bunen_kbn,shisetsu_no_hon,shisetsu_name_hon,kanrishashokumei,kanrishashoku_name,houjin_no,houjin_sbt,houjin_name,houjin_address1,houjin_address2,daihoushashokumei,daihoushashoku_name,souhusaki_address,bunen_umu,kouritsu_kbn,kaishoyoubi_1_weekday,kaishoyoubi_1_sut,kaishoyoubi_1_sun,kaishoyoubi_23_weekday,kaishoyoubi_23_sut,kaishoyoubi_23_sun,kaishotime_1_weekday_start,kaishotime_1_weekday_end,kaishotime_1_mon_start,kaishotime_1_mon_end,kaishotime_1_tue_start,kaishotime_1_tue_end,kaishotime_1_wed_start,kaishotime_1_wed_end,kaishotime_1_thu_start,kaishotime_1_thu_end,kaishotime_1_fri_start,kaishotime_1_fri_end,kaishotime_1_sut_start,kaishotime_1_sut_end,kaishotime_1_sun_start,kaishotime_1_sun_end,kiaisho_nissu_bunen_1,kiaisho_nissu_bunen_2,kiaisho_nissu_bunen_3,kaishotime_kbn,kaishotime_23_weekday_start_hon,kaishotime_23_weekday_end_hon,kaishotime_23_sut_start_hon,kaishotime_23_sut_end_hon,kaishotime_23_sun_start_hon,kaishotime_23_sun_end_hon,stdtime_23_weekday_start_hon,stdtime_23_weekday_end_hon,stdtime_23_sut_start_hon,stdtime_23_sut_end_hon,stdtime_23_sun_start_hon,stdtime_23_sun_end_hon,shorttime_23_weekday_start_hon,shorttime_23_weekday_end_hon,shorttime_23_sut_start_hon,shorttime_23_sut_end_hon,shorttime_23_sun_start_hon,shorttime_23_sun_end_hon,riyoteiinn_1_shoukei_hon,riyoteiinn_2_shoukei_hon,riyoteiinn_3_shoukei_hon,riyoteiinn_23_goukei_hon,riyoteiinn_1_shoukei_bun,riyoteiinn_2_shoukei_bun,riyoteiinn_3_shoukei_bun,riyoteiinn_23_goukei_bun,riyoteiinn_goukei,kyushoku_1,kyushoku_1_mon,kyushoku_1_tue,kyushoku_1_wed,kyushoku_1_thu,kyushoku_1_fri,kyushoku_1_sut,kyushoku_1_sun,kyushoku_1_nissu,kyushoku_2,kyushoku_2_teikyou,kyushoku_3,kyushoku_3_teikyou,renkeishisetsu,renkeijutakushisetsu,kyujitu_hoiku,kyujitu_hoiku_noberiyousuu,yakanhoiku,kasanritsu,azukari_kbn,shigaijiousuu_1,shigaijiousuu_23,heikinkinzoku_year,heikinkinzoku_month,reidanbou_chiikikbn,fukuenkyoutou_ksn,shocyou_ksn,knrisha_ksn,kateihoikuhojosha_ksn,kateihoikushien_ksn,hoikushihiritsuup_ksn,kaizen3haichi_ksn,man3taioukyouyu_ksn,team_hoikuhaichi_ksn,tsuuensougei_ksn,gaibukansa_ksn,genkashoukyaku_ksn,genka_chiiki_kbn1,chintairyou_ksn,chintairyou_chiiki_kbn1,shukankyouyusennin_ksn,kosodateshienkatsudouhi_ksn,shuninhoikushisennin_ksn,ryouikushien_ksn,ukeire_shisetsu_kbn,jimsyokuin_ksn,gakkoukankeishahyouka_ksn,josetsuhi_ksn,koubaijokyohi_ksn,nyuushojidousyoguu_ksn,koureisha_soukoyou_time,shisetsukinoukyouka_ksn,shisetsukinoukyouka_jippi,shougakusetsuzoku_ksn,eiyoukanri_ksn,daisannhyoukajusin_ksn,jusin_nendo,shisetsucho_keika_ksn,nenreihaichikijun_under_chosei,nenreihaichikijun_under_ninzuu,shukankyouyutorikumi_chosei,haichikijunjou_shikaku_chosei,shokuinshikaku_nashi_ninzuu,koujouteki_teiinchouka_1_chosei,koujouteki_teiinchouka_23_chosei,careerup_mijissi_chosei,kijuntekigou_teiin_choka_chosei,kasanritsu_chingin,kasanritsu_career,kasanritsu_shi "

            ' Timestamps, user and version values are replaced with the current ones; all other
            ' columns are copied from the source row.
            strSQL += vbCrLf & "," & strNull(strTOUROKU_TIME)                                        ' 登録時刻
            strSQL += vbCrLf & "," & strNull(strKOUSHIN_TIME)          '　更新時刻
            strSQL += vbCrLf & "," & strNull(strUser_Id)           '　登録ユーザID
            strSQL += vbCrLf & "," & strNull(strUser_Name)          '　登録ユーザ名
            strSQL += vbCrLf & "," & strNull(strUser_Id)           '　更新ユーザID
            strSQL += vbCrLf & "," & strNull(strUser_Name)          '　更新ユーザ名
            strSQL += vbCrLf & "," & strNull(strMasterVer)         '　マスタバージョン
            strSQL += vbCrLf & "," & strNull(strSeikyuVer)          '　請求処理バージョン

            ' This group of copied columns continues after the metadata, in the positions the
            ' table defines.
            strSQL += vbCrLf & ",yobi_01,yobi_02,yobi_03,yobi_04,yobi_05,riyoteiinn_2_3_hon,riyoteiinn_2_4_hon,riyoteiinn_2_5_hon,riyoteiinn_3_0_hon,riyoteiinn_3_1_hon,riyoteiinn_3_2_hon,riyoteiinn_2_3_bun,riyoteiinn_2_4_bun,riyoteiinn_2_5_bun,riyoteiinn_3_0_bun,riyoteiinn_3_1_bun,riyoteiinn_3_2_bun,itiji_hoiku,tiikikosodate_shien_center,byougoji_hoiku,yuukyu_sankyuu_byoukyuu_seido,itiji_azukari "
            strSQL += vbCrLf & ",SHIDOJUJITSU_KSN,JIMUFUTANTAIO_KSN,TEAM_HOIKUSUISHIN_KSN "
            strSQL += vbCrLf & ",RIYOTEIINN_1_3_HON ,RIYOTEIINN_1_4_HON ,RIYOTEIINN_1_5_HON " '2023追加
            strSQL += vbCrLf & ",GAKKYUHENSEI_CHOUSEI_KSN" '2023追加
            strSQL += vbCrLf & ",SHOGU2_KSN,SHOGU2_KSN_NINZU_A,SHOGU2_KSN_NINZU_B" '202403追加
            strSQL += vbCrLf & ",ikkatsuchori,kangoshi_yomikae,shuninhoikushi_sennin" '202403追加
            strSQL += vbCrLf & ",KOSHI_HAICHI_KSN"
            strSQL += vbCrLf & ",kyushoku_1_teikyou,shisetsu_hyoka_kbn,eiyoshihaichi_kbn,shisetsucho_chosei,kanrisha_chosei"
            strSQL += vbCrLf & ",SHOGU3_KSN,SHOGU3_NINZU_1_45,SHOGU3_NINZU_1_3,SHOGU3_NINZU_1_2,SHOGU3_NINZU_2_45,SHOGU3_NINZU_2_3,SHOGU3_NINZU_3_12,SHOGU3_NINZU_3_0"
            strSQL += vbCrLf & ",HOJOZUMI_CHOSEI,HOJOZUMI_NINZU_1_45, HOJOZUMI_NINZU_1_3 , HOJOZUMI_NINZU_1_2 , HOJOZUMI_NINZU_2_45, HOJOZUMI_NINZU_2_3 , HOJOZUMI_NINZU_3_12, HOJOZUMI_NINZU_3_0 , HOJOZUMI_TSUKISU"
            strSQL += vbCrLf & ",SHOGU3_NINZU,TEAM_HOIKUSUISHIN_UMU,TEAM_HOIKUSUISHIN_KAHAI,TEAM_HOIKUSUISHIN_HAICHI"
            strSQL += vbCrLf & ",shugyokisoku_tsuki"
            strSQL += vbCrLf & ",kaizen4haichi_ksn"
            strSQL += vbCrLf & ",shougakusetsuzoku_kbn"
            strSQL += vbCrLf & ",NYUJISHIEN"
            strSQL += vbCrLf & ",kaizen1haichi_ksn"
            strSQL += vbCrLf & ",kasanritsu_a"
            strSQL += vbCrLf & ",kasanritsu_b"
            strSQL += vbCrLf & ",kasanritsu_c "
            strSQL += vbCrLf & "FROM m_shisetsujoho "
            ' The source is the single master row with the given PK.
            strSQL += vbCrLf & "WHERE sisetsukanri_master_pk = '" & EscapeLiteral(iPK) & "')"


            ' The DJ copy follows the same rule: positional columns, a new sequence PK, and the
            ' new start and end.
            strSQLDJ = "insert into m_shisetsujoho_dj (SELECT "
            strSQLDJ += vbCrLf & "nextval('m_shisetsujoho_dj_sisetsudj_master_pk_seq'), "
            strSQLDJ += vbCrLf & "shisetsu_no "                                                                   '--事業所
            strSQLDJ += vbCrLf & ",'" & EscapeLiteral(iTEKIYOUSTART) & "'"                                             ' ---適用期間開始
            strSQLDJ += vbCrLf & "," & iTEKIYOUEND                                                             '--適用終了
            strSQLDJ += vbCrLf & ",ukeire_shunin_hoikushi_ksn,rinji_hoikushi_eiyoshi_ksn,rinji_kangoshi_ksn,rinji_chouri_sonota_ksn,rinji_hoikushi_ksn,rinji_hoikujujisha_ksn,kyukei_hoikushikoyou_ksn,nenkyu_hoikushikoyou_ksn,kangoshi_jou_ksn,eiyoushi_ksn,chouriin_ksn,jimuin_ksn,hoikushi_w40h_ksn,hoikushi_sankyuake_ksn,shokutakui_teate,shokutakui_teiin_kbn,shokutakui_ukeireshisetsukbn,renkeishisetsu_ksn,kyushokuhi_ksn,shidouyou_kyushokuhi,shikakenshin_ksn,shi_daisannhyoukajusin_ksn,shi_shisetsu_chinshaku_ksn,chiikikatudoujigyo_ksn,kyujitsuhoiku_ksn,enchohoiku_ksn_asa,enchohoiku_ksn_yu,enchohoiku_jitsuenchojikan,nyuwnmaekenshin_ksn,azukari_tsudo,azukari_heikinriyouenji,azukari_nenkannoberiyousu,azukari_tsudo_kyujitsu,azukari_tuskigime "

            strSQLDJ += vbCrLf & "," & strNull(strTOUROKU_TIME)                                        ' 登録時刻
            strSQLDJ += vbCrLf & "," & strNull(strKOUSHIN_TIME)          '　更新時刻
            strSQLDJ += vbCrLf & "," & strNull(strUser_Id)           '　登録ユーザID
            strSQLDJ += vbCrLf & "," & strNull(strUser_Name)          '　登録ユーザ名
            strSQLDJ += vbCrLf & "," & strNull(strUser_Id)           '　更新ユーザID
            strSQLDJ += vbCrLf & "," & strNull(strUser_Name)          '　更新ユーザ名
            strSQLDJ += vbCrLf & "," & strNull(strMasterVer)           '　マスタバージョン
            strSQLDJ += vbCrLf & "," & strNull(strSeikyuVer)           '　請求処理バージョン

            strSQLDJ += vbCrLf & ",yobi_01,yobi_02,yobi_03,yobi_04,yobi_05 "
            strSQLDJ += vbCrLf & ",RINJI_EIYOSHI_KSN " '2023追加
            strSQLDJ += vbCrLf & ",SHI_SHOGU2_KSN " '202403追加
            strSQLDJ += vbCrLf & ",SHI_SHOGU2_KINGAKU " '202403追加
            strSQLDJ += vbCrLf & ",RINJI_EIYOSHI_R3_KSN " '2023追加
            strSQLDJ += vbCrLf & ",RINJI_HOIKUSHIHOJO_KSN "
            strSQLDJ += vbCrLf & ",RINJI_JIMUIN_KSN "
            strSQLDJ += vbCrLf & ",SHI_SHOGU3_KSN "
            strSQLDJ += vbCrLf & ",SHI_SHOGU3_NINZU "
            strSQLDJ += vbCrLf & ",BUKKAKOTO_KSN "
            strSQLDJ += vbCrLf & ",EISEIKANRI_KSN "
            strSQLDJ += vbCrLf & "FROM m_shisetsujoho_dj "
            ' The DJ source row is found through the master row's number and start, because the DJ
            ' table is paired with the master table by those two columns, not by the master PK.
            strSQLDJ += vbCrLf & "where (shisetsu_no, shisetsu_tekiyou_start) = (select shisetsu_no, shisetsu_tekiyou_start from m_shisetsujoho where sisetsukanri_master_pk = '" & EscapeLiteral(iPK) & "') )"

            Dim WShisetsuSQL As New StringBuilder
            Dim WShisetsuDjSQL As New StringBuilder
            WShisetsuSQL.Append(strSQL)
            WShisetsuDjSQL.Append(strSQLDJ)
            ' The master copy is inserted first; if it fails, the DJ insert is not attempted.
            If Data_Koushin(WShisetsuSQL.ToString) = False Then
                Return False
            End If

            If Data_Koushin(WShisetsuDjSQL.ToString) = False Then
                Return False
            End If

            ' The split is logged only after both inserts succeed.
            LogClass.OutDebugLog(strUser_Id & " 【履歴分割】　", "")

            Return True

        Catch ex As Exception
            ' Errors are shown and logged here and then reported to the caller as False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        Finally
            cmd.Dispose()
            cn.Close()
        End Try
    End Function

    ''' <summary>閲覧ボタンクリック</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Passes the current filter texts to the view form as plain strings, so it can start from
        ' the same conditions.
        Dim defaultView As New Frm_View_Shisetsu
        defaultView.txtShisetsuCd = txtShisetsuCd.Text
        defaultView.txtShisetsuJusho = txtShisetsuJusho.Text
        defaultView.txtShisetsuNm = txtShisetsuNm.Text
        defaultView.cmbSHISETSU_SBT = cmbSHISETSU_SBT.Text

        ' The mode value is the one that marks this screen as the caller.
        defaultView.mode = "1"  '施設所閲覧からの遷移の場合"1"

        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所情報履歴一覧"
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        shtMasterFlg = 0

        ' Shown with this form as owner; no refresh follows, because viewing changes nothing.
        defaultView.ShowDialog(Me)

        intBackBtnFlg = 0
    End Sub

    ''' <summary>
    ''' Orders grid rows by the name in cell 1, then by the type name in cell 5 when names are
    ''' equal, using String.Compare.
    ''' </summary>
    Private Class RowComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' Multiplying by -1 reverses the order for Descending; None and Ascending keep 1.
        ''' </summary>
        Private sortOrderModifier As Integer = 1
        Public Sub New(ByVal sortOrder As System.Windows.Forms.SortOrder)
            If (sortOrder = System.Windows.Forms.SortOrder.Descending) Then
                sortOrderModifier = -1
            ElseIf (sortOrder = System.Windows.Forms.SortOrder.Ascending) Then
                sortOrderModifier = 1
            End If
        End Sub

        ''' <summary>
        ''' Both arguments must be DataGridViewRow objects, or the casts fail.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim DataGridViewRow1 As System.Windows.Forms.DataGridViewRow = CType(x, System.Windows.Forms.DataGridViewRow)
            Dim DataGridViewRow2 As System.Windows.Forms.DataGridViewRow = CType(y, System.Windows.Forms.DataGridViewRow)

            Dim compareResult As Integer = System.String.Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())
            If (compareResult = 0) Then
                '施設・事業所名称同士が等しい場合は、施設・事業所種別同士の比較を行う
                compareResult = System.String.Compare(DataGridViewRow1.Cells(5).Value.ToString(), DataGridViewRow2.Cells(5).Value.ToString())
            End If
            ' Sign flip: a row that sorts first in ascending order sorts last in descending order.
            Return compareResult * sortOrderModifier
        End Function
    End Class

    Private Sub btnFold_Click(sender As Object, e As EventArgs) Handles btnFold.Click
        ' A splitter at 22 means the panel is folded, so it opens to 250, the button moves to x 84
        ' and the arrow points left again.
        If (SplitContainer1.SplitterDistance) = 22 Then
            SplitContainer1.SplitterDistance = 250
            btnFold.Location = New Point(84, 0)
            '矢印を元に戻す
            Dim p As Point() = New Point() {
                New Point(14, 0), New Point(0, 11), New Point(14, 22)}
            Dim b As Byte() = New Byte() {1, 1, 1}
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath(p, b)
            btnFold.Region = New Region(gp)
        Else
            ' Any other width folds the panel to 22, moves the button to the left edge and draws a
            ' right-pointing triangle.
            SplitContainer1.SplitterDistance = 22
            btnFold.Location = New Point(0, 0)
            '矢印を逆にする
            Dim p As Point() = New Point() {
                New Point(0, 0), New Point(14, 11), New Point(0, 22)}
            Dim b As Byte() = New Byte() {1, 1, 1}
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath(p, b)
            btnFold.Region = New Region(gp)
        End If

    End Sub

    ''' <summary>
    ''' Starts the year update. With no facilities it stops with a message; with one facility it
    ''' skips the selection dialog; otherwise a facility must be chosen. Afterwards the filters are
    ''' reset and the list is searched again.
    ''' </summary>
    Private Sub btnNendoKoushin_Click(sender As Object, e As EventArgs) Handles btnNendoKoushin.Click
        ' 施設・事業所選択ダイアログを表示
        Dim Dialog_Shisetsu As New Frm_Serch_Shisetsu

        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "施設・事業所検索"

        ' 施設・事業所数をカウント
        intShisetsuCount = getShisetsuSu()
        ' The count is stored in intShisetsuCount, a shared variable, before it is checked.
        If intShisetsuCount = 0 Then
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else


            ' OrElse means the selection dialog is shown only when the count is not 1; with
            ' exactly one facility the update form opens directly.
            If intShisetsuCount = 1 OrElse Dialog_Shisetsu.ShowDialog(Me) = DialogResult.OK Then
                'インスタンスを作成（施設・事業所数が１件の場合は直接）
                If intShisetsuCount = 1 Then
                    ' With a single facility, getShisetsuSuData runs here in place of the
                    ' selection dialog.
                    getShisetsuSuData()
                End If
                Dim NendoKoushin As New Frm_Dialog_NendoKoushin

                intFormCnt = intFormCnt + 1   'フォームのカウントアップ
                '画面名を配列に格納
                aryFormNm(intFormCnt) = "年度更新（施設）"
                strDialogTitle = "年度更新"

                NendoKoushin.ShowDialog()
            End If
        End If

        ' Runs whether or not the update took place, so the list always reloads with every filter
        ' cleared and history shown.
        chkTekiyou.Checked = True
        txtShisetsuCd.Text = ""
        txtShisetsuJusho.Text = ""
        txtShisetsuNm.Text = ""
        cmbSHISETSU_SBT.SelectedIndex = 0

        '条件指定なしで再度検索を行う
        Me.btnShisetsuKensaku.PerformClick()

    End Sub
End Class
