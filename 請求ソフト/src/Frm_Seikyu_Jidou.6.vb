' Loads one child's billing screen for the target month: it reads the child's row from the
' caller's query, fills the information boxes, and then looks up the latest history row (highest
' RIREKI_NO) of the monthly header table T_SEIKYUM_J_M to decide between updating and registering
' new. btnExec.Enabled acts as the mode switch throughout. When it is enabled, billing lines are
' recomputed through CalcSeikyu into a DataTable and spread over the public-price, top-up and
' other grids, each compared with the stored amount from Sagaku_Set2. When it is disabled, the
' stored lines of T_SEIKYUM_JS_CODE are shown instead. After that the method builds one usage row
' per day of the month, runs the correction and total helpers, and locks the form if the month is
' already executed. State is shared with the rest of the form through fields such as
' intKoushinFlg, intRireki, strKouteiKakakuSbt, strYearMonth and intHoikujoFlg, and AddQueryParam
' binds the values of the parameterised queries.
Option Explicit On

Imports System.ComponentModel
Imports System.Text
Imports Npgsql
Imports NpgsqlTypes
Imports System.Net.Sockets
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports System.Configuration
Imports System.Runtime.InteropServices

Imports 請求ソフト.Frm_Base


Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Fills the whole screen for the child selected by strSQL, which must return the child row
    ''' with the columns read below. intLoadFlg 0 also reloads the screen from the stored header
    ''' when one exists. intLoadFlg 1 only re-checks whether a header exists, to set intKoushinFlg.
    ''' One connection is opened and reused for every query, so each reader is closed before the
    ''' next command runs on it.
    ''' </summary>
    Private Sub DataSet(ByVal strSQL As String, ByVal intLoadFlg As Integer)

        Dim cnDB As New NpgsqlConnection(DBCONNECTION)      'DBコネクション
        Dim stbSQL As New StringBuilder                     'SQL
        Dim cmdDB As New NpgsqlCommand                      'DBコマンド
        Dim drDB As NpgsqlDataReader = Nothing              'データリーダー
        ' Set to 1 only when admission or withdrawal falls inside the billing month but not on its
        ' first or last day. In that case the amount boxes are unlocked, and later the
        ' hand-entered amounts saved in the header are restored.
        Dim intTougugetuFlg As Integer = 0
        ' Builds "yyyy/MM/" so that a day number can be appended later to form each date of the
        ' month. For example, "2024/02" gives "2024/02/", and appending "3" gives 2024/02/03. It
        ' relies on CStr of the parsed date beginning in yyyy/MM/ form.
        strYearMonth = txtTaishouYM2.Text.Substring(0, 4) & "/" & CStr(CDate(txtTaishouYM2.Text)).Substring(5, 2) & "/"    '対象年月

        Try
            ' Must run before the reads, because every later branch tests btnExec.Enabled to
            ' choose between recomputing the billing (enabled) and showing the saved results
            ' (disabled).
            If txtJidouCd_Inf.Text <> "" Then Exec_Enabled()     '実行ボタン非アクティブ

            cnDB.Open()     'DBオープン

            ' Both grids start empty because intKoteiCnt and intJoseiCnt later address each newly
            ' added row by its index, counting from zero.
            dgvKouteiKakaku.Rows.Clear()
            dgvJosei.Rows.Clear()


            ' The caller's SQL is executed as it is, without parameters, and only its first row is
            ' used.
            cmdDB = New NpgsqlCommand(strSQL, cnDB)
            drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

            If drDB.HasRows = True Then

                drDB.Read()
                If drDB("SHIGAIJIDOU_FLG").ToString = "0" Then
                End If
                ' Master data fills the information boxes only while the month is not yet
                ' executed. For an executed month, the same boxes are filled from the saved header
                ' further down.
                If btnExec.Enabled = True Then
                    txtJidouShimei_Inf.Text = drDB("JIDOU_NAME").ToString    '児童氏名
                    If drDB("JIDOU_SEINEN_DATE").ToString = "" Then          '児童成年月日
                        txtSeinenYMD_Inf.Text = ""
                    Else
                        ' The date text is parsed and reformatted Japanese style. For example,
                        ' 2019/05/03 is shown as 2019年5月3日. An empty column leaves the box blank
                        ' instead of failing the parse.
                        txtSeinenYMD_Inf.Text = Format(CType(drDB("JIDOU_SEINEN_DATE").ToString, Date), "yyyy年M月d日")
                    End If
                    If drDB("NYUSHO_DATE").ToString = "" Then               '入所年月日
                        txtNyushoYMD_Inf.Text = ""
                    Else
                        txtNyushoYMD_Inf.Text = Format(CType(drDB("NYUSHO_DATE").ToString, Date), "yyyy年M月d日")
                    End If
                    If drDB("TAISHO_DATE").ToString = "" Then               '退所年月日
                        txtTaishoYMD_Inf.Text = ""
                    Else
                        txtTaishoYMD_Inf.Text = Format(CType(drDB("TAISHO_DATE").ToString, Date), "yyyy年M月d日")
                    End If
                    ' DSet turns each stored code into display text, with the code ID and the
                    ' numeric arguments passed as they stand. txtGenmenKb additionally keeps the
                    ' raw trimmed code for later calculations.
                    txtHutanKb_Inf.Text = DSet("022036", drDB("FUTAN_KBN").ToString, True, 2)  '負担区分(基準額)
                    txtGenmenKb_Inf.Text = DSet("SK0010", drDB("FUTAN_KBN_KUNI").ToString, True, 1)   '負担区分(国徴収)
                    txtGenmenKb.Text = drDB("FUTAN_KBN_KUNI").ToString.Trim
                    '障害児保育区分
                    If Check_Shisetsu(ndrShisetsuData("SHISETSU_SBT").ToString, drDB("NINTEI_KBN").ToString, ndrShisetsuData("SHISETSU_TYPE").ToString) = True Then
                        ' The text box is filled from SHOGAIJIHOIKU_KBN or from SHOGAIJI_KBN,
                        ' depending on whether Check_Shisetsu accepts this facility type and
                        ' certification class.
                        txtSHOGAIJI_KBN.Text = drDB("SHOGAIJIHOIKU_KBN").ToString.Trim
                    Else
                        txtSHOGAIJI_KBN.Text = drDB("SHOGAIJI_KBN").ToString.Trim
                    End If
                    txtSHIGAIJIDOU_FLG.Text = drDB("SHIGAIJIDOU_FLG").ToString.Trim
                    ' YOBI_07 is the master-side source of this flag while the month is
                    ' unexecuted. For an executed month it is replaced from YOBI_02/YOBI_03 of the
                    ' header.
                    txtFukushokuhiMenjo_FLG.Text = drDB("YOBI_07").ToString.Trim

                    txtNinteiKb_Inf.Text = DSet(CDID_NINTEI, drDB("NINTEI_KBN").ToString, True, 2)   '認定区分
                    ' The price calculation type comes from the facility type, the facility
                    ' sub-type and the last three characters of the certification display text. If
                    ' that text is shorter than three characters, Substring throws and the Catch
                    ' below reports the error. The value is used later to match characters 4-5 of
                    ' each other-business code.
                    strKouteiKakakuSbt = get公定価格算定種別(ndrShisetsuData("SHISETSU_SBT").ToString, ndrShisetsuData("SHISETSU_TYPE").ToString, txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim)
                    txtHosokuKyuhu_Inf.Text = DSet("022032", drDB("HOSOKUKYUHU").ToString, True, 0)   '補足給付
                    txtAzukari_Inf.Text = DSet("FKD05CD3017", drDB("AZUKARI_KBN").ToString, True, 0)  '預かり保育料区分
                    txtHoikuHitsuyoryo.Text = DSet("020422", drDB("HOIKUHITSUYORYO_KBN").ToString, True, 1)         '保育必要量区分

                    '基準額(年齢)
                    Dim strNenrei As String
                    ' Age class in years. Target month 2024/05 minus three months gives the year
                    ' 2024. A birth date of 2020/04/01 minus one day and three months gives
                    ' 2019/12/31, so the year is 2019. 2024 - 1 - 2019 = 4.
                    strNenrei = Format(CType(txtTaishouYM1.Text, Date), "yyyy/MM")
                    strNenrei = DateAdd("m", -3, CType(strNenrei, Date))
                    strNenrei = strNenrei.Substring(0, 4)
                    Dim strKijungakuNenrei As String
                    ' This needs a birth date. An empty JIDOU_SEINEN_DATE makes DateAdd throw, and
                    ' the Catch then ends the load.
                    strKijungakuNenrei = CDbl(strNenrei) - 1 - Year(DateAdd("m", -3, (DateAdd("d", -1, drDB("JIDOU_SEINEN_DATE").ToString))))
                    ' The class is clamped to the range 0 to 5, so a negative result becomes 0 and
                    ' anything from 5 upward becomes 5.
                    If CType(strKijungakuNenrei, Integer) >= 5 Then
                        strKijungakuNenrei = 5
                    ElseIf CType(strKijungakuNenrei, Integer) <= 0 Then
                        strKijungakuNenrei = 0
                    Else
                    End If
                    ' The clamped number is formatted with the HOIKUHITUYOU1 pattern so that it
                    ' matches the code form that DSet expects for SK0001.
                    strKijungakuNenrei = Format(CType(strKijungakuNenrei, Integer), HOIKUHITUYOU1)
                    txtNenrei_Inf.Text = DSet("SK0001", strKijungakuNenrei, True, 0)   '基準額(年齢)

                    '負担額
                    txtHutanGaku_Inf.Text = KinGakuChk(drDB("SHIKIJUN_HOIKURYO").ToString)    '負担額

                    '保育所のみスルフラグ　取得負担額(市)が入所日の月、又は退所日の月にかぶった場合、月途中の入所・退所となり、手入力可能とする
                    If ndrShisetsuData("SHISETSU_SBT").ToString.Trim <> "01" Then
                        ' Last day of the billing month as yyyyMMdd. For example, "202402" gives
                        ' 2024/02/01, adding one month and subtracting one day gives 2024/02/29,
                        ' and the result is "20240229".
                        Dim strLastDate As String = strShikyuTaishouYM.Substring(0, 4) & "/" & strShikyuTaishouYM.Substring(4, 2) & "/01"
                        strLastDate = Format(DateAdd("d", -1, DateAdd("m", 1, strLastDate)), "yyyyMMdd")

                        ' A withdrawal in the billing month on any day except the last one sets
                        ' the flag; for example, 2024/02/15 differs from 20240229. Otherwise, an
                        ' admission in the billing month on any day except the 1st sets it. Only
                        ' facility types other than "01" reach this check.
                        If txtTaishoYMD_Inf.Text <> "" AndAlso CType(Format(CType(txtTaishoYMD_Inf.Text, Date), "yyyyMM"), Integer) = CType(strShikyuTaishouYM, Integer) AndAlso CType(Format(CType(txtTaishoYMD_Inf.Text, Date), "yyyyMMdd"), Integer) <> CType(strLastDate, Integer) Then
                            '退所
                            intTougugetuFlg = 1
                        ElseIf CType(Format(CType(txtNyushoYMD_Inf.Text, Date), "yyyyMM"), Integer) = CType(strShikyuTaishouYM, Integer) And Format(CType(txtNyushoYMD_Inf.Text, Date), "dd") <> "01" Then
                            '入所
                            intTougugetuFlg = 1
                        End If
                        If intTougugetuFlg = 1 Then
                            ' The GCOLOR/BCOLOR background is the colour this form uses to mark
                            ' boxes the user may type into.
                            txtHutanGaku.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)
                            txtHutanGaku.Enabled = True
                            txtHutanGaku_Shi.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)
                            txtHutanGaku_Shi.Enabled = True
                        End If
                    End If

                    ' The three amounts are chained, so their order matters: the usage amount and
                    ' the city-corrected amount must be set before the facility burden is derived
                    ' from them.
                    txtHutanGaku.Text = KinGakuChk(CType(drDB("RIYOUSHAFUTANGAKU").ToString, Integer))  '負担額(利用額)
                    txtHutanGaku_Shi.Text = KinGakuChk(CType(txtHutanGaku_Inf.Text, Integer))  '負担額(市補正後)
                    ' The facility burden is the absolute difference of the two amounts, so 30000
                    ' against 25000 gives 5000 whichever one is larger.
                    txtShisetsuHutanGaku.Text = KinGakuChk(Math.Abs(CType(txtHutanGaku_Shi.Text, Integer) - CType(txtHutanGaku.Text, Integer)))  '施設負担額

                End If

                ' The child master key is kept on the screen because dspRiyouKaisyoJIkan later
                ' reads it to load the usage and opening hours.
                lblJidouMasterPk.Text = drDB("SISETSUJIDOU_MASTER_PK").ToString
                txtSHIGAIJIDOU_FLG.Text = drDB("SHIGAIJIDOU_FLG").ToString.Trim

                '***請求画面側を編集する***
                If intLoadFlg = 0 Then
                    '***請求の常業用DBから自動割り付け編集情報を取得する***
                    cmdDB.Dispose()
                    ' Npgsql allows only one open reader per connection, so the child reader is
                    ' closed before the header query runs on cnDB.
                    drDB.Close()

                    '常業：請求(月次)ヘッダーテーブル
                    stbSQL = New StringBuilder()
                    ' Selects the header row for this facility, month, child and version (HAN)
                    ' that has the highest RIREKI_NO. The subquery uses the same filter, so only
                    ' the latest history row is returned.
                    stbSQL.Append("SELECT * ")
                    stbSQL.Append("FROM T_SEIKYUM_J_M ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                    stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                    stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                    stbSQL.Append("HAN_NO = @HAN_NO AND ")
                    stbSQL.Append("RIREKI_NO IN")
                    stbSQL.Append("(")
                    stbSQL.Append("SELECT MAX(RIREKI_NO)")
                    stbSQL.Append("FROM T_SEIKYUM_J_M ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                    stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                    stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                    stbSQL.Append("HAN_NO = @HAN_NO ")
                    stbSQL.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO")
                    stbSQL.Append(")")

                    cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                    ' The same parameter names appear in both the outer query and the subquery,
                    ' and each one is bound once here for both uses.
                    AddQueryParam(cmdDB, "SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                    AddQueryParam(cmdDB, "SHIKYUTAISYO_DATE", strShikyuTaishouYM)
                    AddQueryParam(cmdDB, "NINTEISHO_NO", txtJidouCd_Inf.Text)
                    AddQueryParam(cmdDB, "HAN_NO", lblHan.Text)
                    drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

                    '取得したデータから請求画面を編集
                    If drDB.HasRows = True Then
                        drDB.Read()

                        ' For an executed month, every information box is taken from the saved
                        ' header, so the screen shows what was billed and not what the current
                        ' master would give.
                        If btnExec.Enabled = False Then

                            txtJidouShimei_Inf.Text = drDB("JIDOU_NAME").ToString    '児童氏名
                            If drDB("JIDOU_SEINEN_DATE").ToString = "" Then          '児童成年月日
                                txtSeinenYMD_Inf.Text = ""
                            Else
                                txtSeinenYMD_Inf.Text = Format(CType(drDB("JIDOU_SEINEN_DATE").ToString, Date), "yyyy年M月d日")
                            End If
                            If drDB("NYUSHO_DATE").ToString = "" Then                '入所年月日
                                txtNyushoYMD_Inf.Text = ""
                            Else
                                txtNyushoYMD_Inf.Text = Format(CType(drDB("NYUSHO_DATE").ToString, Date), "yyyy年M月d日")
                            End If
                            If drDB("TAISHO_DATE").ToString = "" Then               '退所年月日
                                txtTaishoYMD_Inf.Text = ""
                            Else
                                txtTaishoYMD_Inf.Text = Format(CType(drDB("TAISHO_DATE").ToString, Date), "yyyy年M月d日")
                            End If

                            txtHutanKb_Inf.Text = DSet("022036", drDB("FUTAN_KBN").ToString, True, 2) '負担区分
                            txtGenmenKb_Inf.Text = DSet("SK0010", drDB("FUTAN_KBN_KUNI").ToString, True, 1)  '負担区分(国徴収)
                            txtNinteiKb_Inf.Text = DSet(CDID_NINTEI, drDB("NINTEI_KBN").ToString, True, 2)   '認定区分
                            strKouteiKakakuSbt = get公定価格算定種別(ndrShisetsuData("SHISETSU_SBT").ToString, ndrShisetsuData("SHISETSU_TYPE").ToString, txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim)
                            txtHosokuKyuhu_Inf.Text = DSet("022032", drDB("HOSOKUKYUHU").ToString, True, 0)   '補足給付
                            txtAzukari_Inf.Text = DSet("FKD05CD3017", drDB("M_AZUKARI_KBN").ToString, True, 0)    '預かり保育料区分
                            txtHoikuHitsuyoryo.Text = DSet("020422", drDB("HOIKUHITSUYORYO_KBN").ToString, True, 1)         '保育必要量区分
                            txtNenrei_Inf.Text = DSet("SK0001", drDB("CLASS_KBN").ToString, True, 0)   '基準額(年齢)
                            txtHutanGaku_Inf.Text = KinGakuChk(drDB("M_FUTANGAKU_SHI").ToString)  '所得徴収基準額
                            txtHutanGaku.Text = KinGakuChk(drDB("FUTAN_GAKU").ToString)           '国徴収基準額
                            txtShisetsuHutanGaku.Text = KinGakuChk(drDB("S_FUTAN_GAKU").ToString)     '施設負担額
                            txtHutanGaku_Shi.Text = KinGakuChk(drDB("FUTANGAKU_SHI").ToString)      '施設負担額（手入力）
                            '★福祉減免フラグ
                            '★福祉減免対象のみ入力可
                            If drDB("YOBI_02").ToString.Trim = "1" Then
                                txtFukushokuhiMenjo_FLG.Text = drDB("YOBI_03").ToString.Trim
                                txtTokureiHAndF_FLG.Text = drDB("YOBI_03").ToString.Trim
                            Else
                                txtFukushokuhiMenjo_FLG.Text = "0"
                                txtTokureiHAndF_FLG.Text = "0"
                            End If
                            txtTokureiHAndF_Shiharai.Text = drDB("YOBI_04").ToString.Trim     '特例処理減免(不払い)
                        ElseIf intTougugetuFlg = 1 Then
                            txtHutanGaku.Text = KinGakuChk(drDB("FUTAN_GAKU").ToString)           '国徴収基準額
                            txtHutanGaku_Shi.Text = KinGakuChk(drDB("FUTANGAKU_SHI").ToString)      '施設負担額（手入力）
                            txtShisetsuHutanGaku.Text = KinGakuChk(Math.Abs(CType(txtHutanGaku_Shi.Text, Integer) - CType(txtHutanGaku.Text, Integer)))    '施設負担額
                        End If
                        ' intRireki and intKoushinFlg=1 tell the later queries and the save logic
                        ' which history row to read or update. intKoushinFlg=0 means no header
                        ' exists yet, so a new one will be registered.
                        intRireki = CType(drDB("RIREKI_NO").ToString, Integer)
                        intKoushinFlg = 1
                    Else
                        '存在しない場合は新規登録
                        intKoushinFlg = 0
                    End If

                End If


            End If

            ' Runs whether or not a child row was found, so the usage totals are refreshed on
            ' every load.
            setRiyouZissekiGokei()

            cmdDB.Dispose()
            drDB.Close()

            If txtJidouCd_Inf.Text <> "" And txtJidouShimei_Inf.Text <> "" Then

            End If


            ' This path only re-checks whether a header exists. It does not set intRireki, which
            ' keeps whatever value it already had when the history-numbered queries below use it.
            If intLoadFlg = 1 Then
                '請求(月次)ヘッダーテーブル
                stbSQL = New StringBuilder()
                stbSQL.Append("SELECT * ")
                stbSQL.Append("FROM T_SEIKYUM_J_M ")
                stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                stbSQL.Append("HAN_NO = @HAN_NO AND ")
                stbSQL.Append("RIREKI_NO IN")
                stbSQL.Append("(")
                stbSQL.Append("SELECT MAX(RIREKI_NO)")
                stbSQL.Append("FROM T_SEIKYUM_J_M ")
                stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                stbSQL.Append("HAN_NO = @HAN_NO ")
                stbSQL.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO")
                stbSQL.Append(")")

                cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                AddQueryParam(cmdDB, "SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                AddQueryParam(cmdDB, "SHIKYUTAISYO_DATE", strShikyuTaishouYM)
                AddQueryParam(cmdDB, "NINTEISHO_NO", txtJidouCd_Inf.Text)
                AddQueryParam(cmdDB, "HAN_NO", lblHan.Text)
                drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                If drDB.HasRows = True Then
                    intKoushinFlg = 1
                Else
                    intKoushinFlg = 0
                End If
                cmdDB.Dispose()
                drDB.Close()

            End If

            '公定価格部分の取り込み
            Dim dtR As DataTable
            ' Receives the lines computed by CalcSeikyu. Every column is a string, so amounts pass
            ' through KinGakuChk or CInt before arithmetic.
            dtR = New DataTable
            dtR.Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
            dtR.Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
            dtR.Columns.Add("KYUFUSHUBETSU_CD", Type.GetType("System.String"))
            dtR.Columns.Add("SEIKYUCD", Type.GetType("System.String"))
            dtR.Columns.Add("BIKOU", Type.GetType("System.String"))
            dtR.Columns.Add("TANKA", Type.GetType("System.String"))
            dtR.Columns.Add("SURYO", Type.GetType("System.String"))
            dtR.Columns.Add("KINGAKU", Type.GetType("System.String"))
            dtR.Columns.Add("JOSAN_FLG", Type.GetType("System.String"))
            dtR.Columns.Add("NINIKINGAKU_FLG", Type.GetType("System.String"))
            dtR.Columns.Add("加減算フラグ", Type.GetType("System.String"))
            dtR.Columns.Add("公定価格算定種別", Type.GetType("System.String"))
            dtR.Columns.Add("内容", Type.GetType("System.String"))
            dtR.Columns.Add("計算用単価", Type.GetType("System.String"))
            dtR.Columns.Add("計算用処遇改善単価", Type.GetType("System.String"))
            dtR.Columns.Add("計算用加算率", Type.GetType("System.String"))
            dtR.Columns.Add("計算用パラメータ1", Type.GetType("System.String"))
            dtR.Columns.Add("計算用パラメータ2", Type.GetType("System.String"))
            dtR.Columns.Add("保育所変数種別", Type.GetType("System.String"))

            '年齢18歳以上
            Dim intNenrei18flg As Integer = 0
            ' Set when a computed top-up line has the 849 prefix. It is then passed to Hosei_set
            ' for the top-up grid.
            Dim intEikoshiFlg As Integer = 0




            ' Unexecuted month: the billing is recomputed now and compared with the stored
            ' amounts. The Else branch only redisplays the saved lines.
            If btnExec.Enabled = True Then

                ''************************************************************************************************
                Dim shisetsuCD As String = Module1.Left(ndrShisetsuData("SHISETSU_NO").ToString(), 4) & "0"
                Dim cityCD As String = ConfigurationManager.AppSettings("CityCode")
                Dim shisetsuKBN As String = ndrShisetsuData("SHISETSU_SBT").ToString()
                Dim eiyoshihaichi_kbn As String = ""

                ' Comparing "202004" as text is valid because both values are six-digit yyyyMM
                ' strings, whose text order matches date order.
                If (shisetsuCD = cityCD AndAlso shisetsuKBN = "01" AndAlso strShikyuTaishouYM >= "202004" AndAlso ndrShisetsuData("EIYOUKANRI_KSN").ToString = "1") Then
                    Dim KGN_7 As String = ""
                    ' A result of "-1" from CHECK_EIYOSHI_HAICHI means that no value was decided.
                    ' The facility's stored class is then used, or "1" when that is null.
                    KGN_7 = マスタ職員情報.CHECK_EIYOSHI_HAICHI(CType(txtTaishouYM1.Text, Date), CStr(ndrShisetsuData("SHISETSU_NO")), CInt(ndrShisetsuData("riyoteiinn_23_goukei_hon")), If(IsDBNull(ndrShisetsuData("eiyoshihaichi_kbn")), "", ndrShisetsuData("eiyoshihaichi_kbn")), False)
                    If KGN_7 <> "-1" Then
                        eiyoshihaichi_kbn = KGN_7
                    Else
                        eiyoshihaichi_kbn = If(IsDBNull(ndrShisetsuData("eiyoshihaichi_kbn")), "1", ndrShisetsuData("eiyoshihaichi_kbn"))
                    End If

                ElseIf ndrShisetsuData("EIYOUKANRI_KSN").ToString = "1" Then
                    ' For facilities outside the first condition, the stored class is used only
                    ' when EIYOUKANRI_KSN is "1". Otherwise eiyoshihaichi_kbn stays empty.
                    eiyoshihaichi_kbn = ndrShisetsuData("eiyoshihaichi_kbn").ToString
                End If
                ''************************************************************************************************

                Call メイン処理.CalcSeikyu(lblSeikyuSbt.Tag, CType(Format(CType(txtTaishouYM1.Text, Date), "yyyy/MM"), Date), ndrShisetsuData("SHISETSU_NO").ToString, txtJidouCd_Inf.Text, lblHan.Text, dtR, "", "", "", "", "", Get_Fukushokuhi_JissiNissu(CType(txtTaishouYM1.Text, Date), ndrShisetsuData("SHISETSU_NO").ToString), Get_DoyoHeishoNissuKbn(CType(txtTaishouYM1.Text, Date), ndrShisetsuData("SHISETSU_NO").ToString), eiyoshihaichi_kbn, "0", 0)

                ' These counters hold the grid index of the next row to add, which is valid
                ' because both grids were cleared at the start. The list collects every code
                ' placed on screen, so the previous-version query can exclude them.
                Dim intKoteiCnt As Integer = 0
                Dim intJoseiCnt As Integer = 0
                Dim lstKoushinAllCode As New System.Collections.Generic.List(Of String)

                ' Running total of computed amounts, except for the HOIKURYOGENMEN and
                ' SYOUGAIJIKASAN prefixes and rows skipped by Continue For. A total of zero later
                ' switches the other-business grid to its "nothing computed" layout.
                Dim shikyugaku_kei As Int64 = 0

                For i As Integer = 0 To dtR.Rows.Count - 1
                    If dtR.Rows(i)("KYUFUSHUBETSU_CD") <> KYUHU_SONOTA Then
                        '公定価格
                        '＊２０１８年４月改正による給付種別(9)マイナスについては保留とする
                        If dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) <> "848" Then
                            Dim strShikyuKingaku As String = "" '故障で公定額が連動更新しない為 事務側が調整した時のため請求側で表示を優先する
                            ' Sagaku_Set2 returns the amount already stored for this code, and
                            ' that stored value is shown in place of the computed one.
                            strShikyuKingaku = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dtR.Rows(i)("SEIKYUCD").ToString, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))
                            ' A line is shown if either the computed amount or the stored amount
                            ' is neither "0" nor empty. A code that is zero on both sides is left
                            ' out.
                            If (KinGakuChk(dtR.Rows(i)("KINGAKU").ToString) <> "0" And KinGakuChk(dtR.Rows(i)("KINGAKU").ToString) <> "") Or _
                                (strShikyuKingaku <> "0" And strShikyuKingaku <> "") Then
                                ' Columns: code, note, computed amount, stored amount, difference,
                                ' calculation type, benefit type, and the product of the
                                ' improvement unit price and the rate. CInt fails on a non-numeric
                                ' value, which is caught below.
                                dgvKouteiKakaku.Rows.Add(dtR.Rows(i)("SEIKYUCD").ToString, dtR.Rows(i)("BIKOU").ToString, _
                                KinGakuChk(dtR.Rows(i)("KINGAKU").ToString), 0, 0, dtR.Rows(i)("公定価格算定種別").ToString, dtR.Rows(i)("KYUFUSHUBETSU_CD").ToString, CInt(dtR.Rows(i)("計算用処遇改善単価")) * CInt(dtR.Rows(i)("計算用加算率")))

                                dgvKouteiKakaku.Item(3, intKoteiCnt).Value = strShikyuKingaku

                                ' Difference = computed minus stored. For example, 12000 against
                                ' 10000 gives 2000, and 10000 against 12000 gives -2000.
                                dgvKouteiKakaku.Item(4, intKoteiCnt).Value = KinGakuChk(CType(dgvKouteiKakaku.Item(2, intKoteiCnt).Value, Integer) - CType(dgvKouteiKakaku.Item(3, intKoteiCnt).Value, Integer))
                                intKoteiCnt = intKoteiCnt + 1


                                lstKoushinAllCode.Add(dtR.Rows(i)("SEIKYUCD").ToString.Trim)


                            End If
                        Else
                            ' A line with the 848 prefix is never shown. It only raises the flag
                            ' that Hosei_set uses.
                            intNenrei18flg = 1
                        End If


                    ElseIf dtR.Rows(i)("KYUFUSHUBETSU_CD") = KYUHU_SONOTA Then
                        '上乗せ
                        If lblSeikyuSbt.Tag = "01" Then
                            ' With Tag "01", the two exempt prefixes are skipped outright.
                            ' Continue For also keeps them out of shikyugaku_kei.
                            If dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) = cSYSCD_HOIKURYOGENMEN Or dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) = cSYSCD_SYOUGAIJIKASAN Then
                                Continue For
                            End If
                        ElseIf lblSeikyuSbt.Tag = "02" Then
                            ' With Tag "02", the two exempt prefixes are shown unless both the
                            ' computed and the stored amount are zero or empty.
                            If dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) = cSYSCD_HOIKURYOGENMEN Or dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) = cSYSCD_SYOUGAIJIKASAN Then
                                Dim strShikyuKingaku As String = "" '故障で公定額が連動更新しない為 事務側が調整した時のため請求側で表示を優先する
                                strShikyuKingaku = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dtR.Rows(i)("SEIKYUCD").ToString, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))
                                If (KinGakuChk(dtR.Rows(i)("KINGAKU").ToString) = "0" Or KinGakuChk(dtR.Rows(i)("KINGAKU").ToString) = "") And _
                                    (strShikyuKingaku = "0" Or strShikyuKingaku = "") Then
                                    Continue For
                                End If
                            End If
                        End If
                        ' The 801 prefix follows the same rule under any tag: the line is dropped
                        ' only when both amounts are zero or empty.
                        If dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) = "801" Then
                            Dim strShikyuKingaku As String = "" '故障で公定額が連動更新しない為 事務側が調整した時のため請求側で表示を優先する
                            strShikyuKingaku = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dtR.Rows(i)("SEIKYUCD").ToString, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))
                            If (KinGakuChk(dtR.Rows(i)("KINGAKU").ToString) = "0" Or KinGakuChk(dtR.Rows(i)("KINGAKU").ToString) = "") And _
                                (strShikyuKingaku = "0" Or strShikyuKingaku = "") Then
                                Continue For
                            End If
                        End If
                        ' Every remaining line except the 849 prefix goes to the top-up grid. An
                        ' 849 line only sets intEikoshiFlg.
                        If dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) <> "849" Then
                            dgvJosei.Rows.Add(dtR.Rows(i)("SEIKYUCD").ToString, dtR.Rows(i)("BIKOU").ToString, _
                            KinGakuChk(dtR.Rows(i)("KINGAKU").ToString), 0, 0, dtR.Rows(i)("公定価格算定種別").ToString, dtR.Rows(i)("KYUFUSHUBETSU_CD").ToString, CInt(dtR.Rows(i)("計算用処遇改善単価")) * CInt(dtR.Rows(i)("計算用加算率")))

                            ' The stored amount is looked up by the code just written into column
                            ' 0, and column 4 is computed minus stored, as in the public-price
                            ' grid.
                            dgvJosei.Item(3, intJoseiCnt).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dgvJosei.Item(0, intJoseiCnt).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))
                            dgvJosei.Item(4, intJoseiCnt).Value = KinGakuChk(CType(dgvJosei.Item(2, intJoseiCnt).Value, Integer) - CType(dgvJosei.Item(3, intJoseiCnt).Value, Integer))
                            intJoseiCnt = intJoseiCnt + 1
                            lstKoushinAllCode.Add(dtR.Rows(i)("SEIKYUCD").ToString.Trim)

                        Else
                            intEikoshiFlg = 1
                        End If
                    End If
                    '保育料現面以外の合計→非課税合算（その他事業）
                    If dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) <> cSYSCD_HOIKURYOGENMEN And dtR.Rows(i)("SEIKYUCD").ToString.Substring(0, 3) <> cSYSCD_SYOUGAIJIKASAN Then
                        '合計変更
                        shikyugaku_kei = shikyugaku_kei + KinGakuChk(dtR.Rows(i)("KINGAKU"))
                    End If
                Next

                ' The reader is closed here because the next query runs on the same connection.
                cmdDB.Dispose()
                drDB.Close()

                '★★旧請求額算出参考 一旦 T_SEIKYUM_JS_CODE　を見る
                'その他事業(916)、一時預かり(917)を取得
                stbSQL = New StringBuilder()
                ' Reads the stored other-business lines, codes with prefixes 916 to 917 compared
                ' as numbers, from the latest history row. They are ordered by primary key so that
                ' intSonota matches each added row.
                stbSQL.Append("SELECT * ")
                stbSQL.Append("FROM T_SEIKYUM_JS_CODE ")
                stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                stbSQL.Append("HAN_NO = @HAN_NO AND ")
                ' KYUHU_SONOTA is placed into the SQL text as a quoted literal, not as a
                ' parameter.
                stbSQL.Append("KYUHUSHUBETU = '" & KYUHU_SONOTA & "' AND ")
                stbSQL.Append("CAST(SUBSTRING(SEIKYUCD FROM 1 FOR 3) AS NUMERIC) BETWEEN 916 AND 917 AND ")
                stbSQL.Append("RIREKI_NO IN")
                stbSQL.Append("(")
                stbSQL.Append("SELECT MAX(RIREKI_NO)")
                stbSQL.Append("FROM T_SEIKYUM_J_M ")
                stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                stbSQL.Append("HAN_NO = @HAN_NO ")
                stbSQL.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO")
                stbSQL.Append(")")
                stbSQL.Append("ORDER BY SEIKYUMEISAI_JIDOUCD_PK")


                cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                AddQueryParam(cmdDB, "SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                AddQueryParam(cmdDB, "SHIKYUTAISYO_DATE", strShikyuTaishouYM)
                AddQueryParam(cmdDB, "NINTEISHO_NO", txtJidouCd_Inf.Text)
                AddQueryParam(cmdDB, "HAN_NO", lblHan.Text)
                drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

                ' intSonota tracks the index of the row just added to dgvSonota, assuming the grid
                ' holds no earlier rows.
                Dim intSonota As Integer = 0
                While drDB.Read

                    ' When nothing was computed but an amount is stored, the row is shown with
                    ' billing 0, the stored amount and a negative difference. For example, 3000
                    ' gives 0, 3000 and -3000.
                    If shikyugaku_kei = 0 And KinGakuChk(drDB("KINGAKU").ToString) <> 0 Then
                        dgvSonota.Rows.Add(drDB("SEIKYUCD").ToString, "", drDB("SEIKYUCD").ToString.Substring(0, 3), 0, _
                            KinGakuChk(drDB("KINGAKU").ToString), _
                            0 - KinGakuChk(drDB("KINGAKU").ToString), _
                            drDB("YOBI_01").ToString, _
                            drDB("KYUHUSHUBETU").ToString)
                    ElseIf strKouteiKakakuSbt = CType(drDB("SEIKYUCD").ToString, String).Substring(3, 2) OrElse (strKouteiKakakuSbt <> CType(drDB("SEIKYUCD").ToString, String).Substring(3, 2) And KinGakuChk(drDB("KINGAKU").ToString) = 0) Then
                        dgvSonota.Rows.Add(drDB("SEIKYUCD").ToString, "", drDB("SEIKYUCD").ToString.Substring(0, 3), KinGakuChk(drDB("KINGAKU").ToString), _
                            KinGakuChk(drDB("SHIKYUJISSEKI").ToString), _
                            KinGakuChk(drDB("SAGAKU").ToString), _
                            drDB("YOBI_01").ToString, _
                            drDB("KYUHUSHUBETU").ToString)

                        dgvSonota.Item(4, intSonota).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dgvSonota.Item(0, intSonota).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))
                        dgvSonota.Item(5, intSonota).Value = KinGakuChk(CType(dgvSonota.Item(3, intSonota).Value, Integer) - CType(dgvSonota.Item(4, intSonota).Value, Integer))

                    Else
                        ' When the calculation type differs and an amount is stored, the code is
                        ' rebuilt from the prefix, the current calculation type and HOIKUHITUYOU1.
                        ' The old actual amount becomes the billing amount, while Sagaku_Set2
                        ' still looks up the amount under the original stored code.
                        dgvSonota.Rows.Add(drDB("SEIKYUCD").ToString.Substring(0, 3) & strKouteiKakakuSbt & HOIKUHITUYOU1, "", drDB("SEIKYUCD").ToString.Substring(0, 3), KinGakuChk(drDB("SHIKYUJISSEKI").ToString), _
                            0, _
                            0, _
                            drDB("YOBI_01").ToString, _
                            drDB("KYUHUSHUBETU").ToString)

                        dgvSonota.Item(4, intSonota).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), drDB("SEIKYUCD").ToString, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))

                        dgvSonota.Item(5, intSonota).Value = KinGakuChk(CType(dgvSonota.Item(3, intSonota).Value, Integer) - CType(dgvSonota.Item(4, intSonota).Value, Integer))

                    End If

                    ' The code shown on screen, which may be the rebuilt one, is excluded from the
                    ' previous-version query.
                    lstKoushinAllCode.Add(Convert.ToString(dgvSonota.Item(0, intSonota).Value))
                    intSonota = intSonota + 1
                End While



                If Not drDB Is Nothing Then
                    drDB.Close()
                End If
                ' Column 3 is given the editable colour, which marks the billing amount of
                ' other-business lines as open to manual change.
                dgvSonota.Columns(3).DefaultCellStyle.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)

                ' まだセットの済んでいないコードを取得
                If lblSeikyuSbt.Tag = "02" Then

                    ' With Tag "02" only: this finds lines that were billed in an earlier version
                    ' but are not on screen now, so they can be shown as amounts to reverse.
                    Dim strSQLB As String = ""

                    strSQLB = ""
                    strSQLB = strSQLB & vbNewLine & " SELECT *  "
                    strSQLB = strSQLB & vbNewLine & " FROM t_seikyum_js_code "
                    strSQLB = strSQLB & vbNewLine & " WHERE  "
                    ' The list starts with '' so the NOT IN clause is never empty. Each collected
                    ' code gets its own parameter; for example, three codes give "'',
                    ' @KOUSHIN_CD0, @KOUSHIN_CD1, @KOUSHIN_CD2".
                    Dim stbKoushinAllCode As New StringBuilder("''")
                    For intK As Integer = 0 To lstKoushinAllCode.Count - 1
                        stbKoushinAllCode.Append(", @KOUSHIN_CD" & CStr(intK))
                    Next

                    strSQLB = strSQLB & vbNewLine & " SHISETSU_NO       = @SHISETSU_NO AND  "
                    strSQLB = strSQLB & vbNewLine & " SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND  "
                    strSQLB = strSQLB & vbNewLine & " NINTEISHO_NO      = @NINTEISHO_NO AND  "
                    ' Picks the highest earlier version: for HAN 2 it is the maximum HAN below 2.
                    ' When the current HAN is 0, any HAN below 99 qualifies.
                    strSQLB = strSQLB & vbNewLine & " HAN_NO = (SELECT MAX(HAN_NO) FROM t_seikyum_js_code WHERE "
                    strSQLB = strSQLB & vbNewLine & "   SHISETSU_NO       = @SHISETSU_NO AND  "
                    strSQLB = strSQLB & vbNewLine & "   SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND  "
                    strSQLB = strSQLB & vbNewLine & "   NINTEISHO_NO      = @NINTEISHO_NO AND  "
                    strSQLB = strSQLB & vbNewLine & "   CASE WHEN @HAN_NO = 0 THEN HAN_NO < 99 ELSE HAN_NO < @HAN_NO END ) AND "
                    strSQLB = strSQLB & vbNewLine & " SEIKYUCD NOT IN (" & stbKoushinAllCode.ToString & ") AND "
                    ' Lines where both the amount and the actual value are zero are ignored.
                    strSQLB = strSQLB & vbNewLine & " (kingaku <> 0 OR shikyujisseki <> 0 ) "
                    strSQLB = strSQLB & vbNewLine & " ORDER BY SEIKYUMEISAI_JIDOUCD_PK "
                    'NOT IN ・・・前月の 旧コードが　残っている可能性の為

                    Dim ds_josei As New DataSet()
                    Dim da_josei As New NpgsqlDataAdapter(strSQLB, cnDB)
                    AddQueryParam(da_josei.SelectCommand, "SHISETSU_NO", txtShisetsuCd.Text)
                    ' The month is formatted as yyyyMM, the same six-digit form that
                    ' strShikyuTaishouYM has in the other queries.
                    AddQueryParam(da_josei.SelectCommand, "SHIKYUTAISYO_DATE", Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"))
                    AddQueryParam(da_josei.SelectCommand, "NINTEISHO_NO", txtJidouCd_Inf.Text)
                    AddQueryParam(da_josei.SelectCommand, "HAN_NO", lblHan.Text)
                    For intK As Integer = 0 To lstKoushinAllCode.Count - 1
                        AddQueryParam(da_josei.SelectCommand, "KOUSHIN_CD" & CStr(intK), lstKoushinAllCode(intK))
                    Next
                    ' Fill runs on cnDB, which is already open, so the adapter leaves the
                    ' connection open for the queries after it.
                    da_josei.Fill(ds_josei, "T_SEIKYUM_JS_CODE")
                    If ds_josei.Tables(0).Rows.Count > 0 Then
                        Dim ix As Integer
                        For ix = 0 To ds_josei.Tables(0).Rows.Count - 1
                            ' A leftover line is only used when its stored amount is non-zero.
                            If KinGakuChk(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim) <> 0 Then
                                If ds_josei.Tables(0).Rows(ix)("kyuhushubetu").ToString.Trim <> KYUHU_SONOTA Then
                                    '公定価格
                                    If ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Substring(0, 3) <> "848" Then
                                        ' A leftover public-price line is shown with billing 0,
                                        ' the stored amount, and its negation as the difference.
                                        ' For example, 5000 gives 0, 5000 and -5000. The 848
                                        ' prefix is excluded.
                                        dgvKouteiKakaku.Rows.Add(ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Trim, "", 0, KinGakuChk(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim), KinGakuChk(0 - CType(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim, Integer)), "", ds_josei.Tables(0).Rows(ix)("kyuhushubetu").ToString.Trim, 0)
                                    End If

                                ElseIf ds_josei.Tables(0).Rows(ix)("kyuhushubetu").ToString.Trim = KYUHU_SONOTA Then
                                    '上乗せ・・・
                                    '９１６・９１７を除く（表示先変更）
                                    If ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Substring(0, 3) <> "849" And CType(ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Substring(0, 3), Integer) < 900 Then
                                        ' A leftover top-up line below prefix 900, other than 849,
                                        ' uses the same 0 / stored / negative layout.
                                        dgvJosei.Rows.Add(ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Trim, "", 0, KinGakuChk(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim), KinGakuChk(0 - CType(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim, Integer)), "", ds_josei.Tables(0).Rows(ix)("kyuhushubetu").ToString.Trim, 0)
                                    End If
                                End If

                                ' 916 and 917 lines are added to the other-business grid whatever
                                ' their benefit type, again with billing 0 and a negative
                                ' difference.
                                If ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Substring(0, 3) = "916" OrElse
                                    ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Substring(0, 3) = "917" Then
                                    dgvSonota.Rows.Add(ds_josei.Tables(0).Rows(ix)("seikyucd").ToString, "", ds_josei.Tables(0).Rows(ix)("seikyucd").ToString.Substring(0, 3), _
                                    0, KinGakuChk(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim), _
                                    KinGakuChk(0 - CType(ds_josei.Tables(0).Rows(ix)("kingaku").ToString.Trim, Integer)), _
                                    ds_josei.Tables(0).Rows(ix)("yobi_01").ToString.Trim, _
                                    ds_josei.Tables(0).Rows(ix)("kyuhushubetu").ToString.Trim)
                                End If
                            End If
                        Next
                    End If
                End If

            Else

                '２．実行済みの場合

                'その他については実績と差額が大半が相殺されるため自動割り付けの履歴から一般枠／上乗せ枠の取得を優先とする
                stbSQL = New StringBuilder()
                ' Executed month: only the lines saved under this HAN and the history number
                ' intRireki are shown. The 848 and 849 prefixes are excluded.
                stbSQL.Append("SELECT * ")
                stbSQL.Append("FROM T_SEIKYUM_JS_CODE ")
                stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                stbSQL.Append("HAN_NO = @HAN_NO AND ")
                stbSQL.Append("SUBSTRING(SEIKYUCD FROM 1 FOR 3) <> '848' AND ")                         '公定価格ではない
                stbSQL.Append("SUBSTRING(SEIKYUCD FROM 1 FOR 3) <> '849' AND ")                         '一時預かり、病児以外
                ' intRireki is placed into the SQL text directly, so it must already hold the
                ' history number found when the header was read.
                stbSQL.Append("RIREKI_NO = " & intRireki & " ")
                stbSQL.Append("ORDER BY SEIKYUMEISAI_JIDOUCD_PK")

                '少額除外、児童・施設除外等の処理は考慮しない
                cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                AddQueryParam(cmdDB, "SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                AddQueryParam(cmdDB, "SHIKYUTAISYO_DATE", strShikyuTaishouYM)
                AddQueryParam(cmdDB, "NINTEISHO_NO", txtJidouCd_Inf.Text)
                AddQueryParam(cmdDB, "HAN_NO", lblHan.Text)
                drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

                While drDB.Read

                    ' Lines of any benefit type other than KYUHU_SONOTA go to the public-price
                    ' grid with only the first five columns filled.
                    If drDB("KYUHUSHUBETU") <> KYUHU_SONOTA Then
                        dgvKouteiKakaku.Rows.Add(drDB("SEIKYUCD").ToString, "", _
                        KinGakuChk(drDB("KINGAKU").ToString), KinGakuChk(drDB("SHIKYUJISSEKI").ToString), KinGakuChk(drDB("SAGAKU").ToString))
                    ElseIf CType(drDB("SEIKYUCD").ToString.Substring(0, 3), Integer) < 900 And drDB("KYUHUSHUBETU") = KYUHU_SONOTA Then
                        '上乗せ
                        dgvJosei.Rows.Add(drDB("SEIKYUCD").ToString, "", _
                        KinGakuChk(drDB("KINGAKU").ToString), KinGakuChk(drDB("SHIKYUJISSEKI").ToString), KinGakuChk(drDB("SAGAKU").ToString))

                        ' Three summary boxes are filled from the top-up lines. The temporary-care
                        ' box adds up all three of its prefixes, so 1200 plus 800 shows 2000.
                        Select Case drDB("SEIKYUCD").ToString.Substring(0, 3)
                            Case cSYSCD_HOIKURYOGENMEN
                                txtHoikuryoGenmen.Text = KinGakuChk(CType(drDB("KINGAKU").ToString.Trim, Integer))
                            Case cSYSCD_SYOUGAIJIKASAN
                                txtSyougaijiKasan.Text = KinGakuChk(CType(drDB("KINGAKU").ToString.Trim, Integer))
                            Case cSYSCD_ITIJIAZ_TUDO_H, cSYSCD_ITIJIAZ_TUDO_Y, cSYSCD_ITIJIAZ_TUKI      '１時預かり、１時預かり通所日数及び時間加算(739,740)、１時預り通年の月額(790)
                                ' An empty box counts as 0 before adding. The sum starts from
                                ' whatever the box already holds, because nothing in this method
                                ' clears it.
                                If txtItijiAzukari.Text = "" Then txtItijiAzukari.Text = "0"
                                txtItijiAzukari.Text = KinGakuChk(CType(txtItijiAzukari.Text, Integer) + CType(drDB("KINGAKU").ToString.Trim, Integer))
                            Case Else
                        End Select

                    ElseIf (drDB("SEIKYUCD").ToString.Substring(0, 3) = "916" OrElse drDB("SEIKYUCD").ToString.Substring(0, 3) = "917") And drDB("KYUHUSHUBETU") = KYUHU_SONOTA Then
                        'その他事業'のみ
                        dgvSonota.Rows.Add(drDB("SEIKYUCD").ToString, "", drDB("SEIKYUCD").ToString.Substring(0, 3), _
                        KinGakuChk(drDB("KINGAKU").ToString), KinGakuChk(drDB("SHIKYUJISSEKI").ToString), KinGakuChk(drDB("SAGAKU").ToString), _
                        drDB("YOBI_01").ToString)

                    End If
                End While

                cmdDB.Dispose()
                drDB.Close()

            End If
            ' Outside auto mode, the name column of each grid row is filled from FNコード. The name
            ' is looked up by the first three characters of the code, within code type 020417,
            ' among entries valid on today's date.
            If pAutoMode <> 1 Then

                For i As Integer = 0 To dgvKouteiKakaku.RowCount - 1
                    ' The previous reader is closed on every pass because each name lookup opens a
                    ' new reader on the same connection.
                    cmdDB.Dispose()
                    drDB.Close()

                    stbSQL = New StringBuilder()
                    stbSQL.Append("SELECT ""コード名称"" ")
                    stbSQL.Append("FROM ""FNコード"" ")
                    stbSQL.Append("WHERE ""システムコード"" = @SYSTEM_CD AND ")
                    stbSQL.Append("""コード種別ID"" = '020417' AND ")
                    ' COALESCE turns a missing start or end date into an open range, so an entry
                    ' with no dates is always valid.
                    stbSQL.Append("'" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

                    cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                    AddQueryParam(cmdDB, "SYSTEM_CD", dgvKouteiKakaku.Item(0, i).Value.ToString.Substring(0, 3))
                    drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                    If drDB.HasRows = True Then
                        drDB.Read()
                        '2020/04/01～
                        '事務職員配置加算 但し(03・１４・05・06)

                        If ndrShisetsuData("SHISETSU_SBT").ToString.Trim = "03" OrElse ndrShisetsuData("SHISETSU_SBT").ToString.Trim = NENREI0 OrElse ndrShisetsuData("SHISETSU_SBT").ToString.Trim = "05" OrElse ndrShisetsuData("SHISETSU_SBT").ToString.Trim = "06" Then
                            ' For these facility types, prefix 034 gets a fixed label. Continue
                            ' For skips the name from FNコード.
                            If dgvKouteiKakaku.Item(0, i).Value.ToString.Substring(0, 3) = "034" Then
                                dgvKouteiKakaku.Item(1, i).Value = "事務職員配置加算"
                                Continue For
                            End If
                        End If
                        ' A code with no valid FNコード entry keeps its previous name cell. Rows
                        ' added from stored data hold "" there.
                        dgvKouteiKakaku.Item(1, i).Value = drDB("コード名称").ToString
                    End If
                Next


                ' Same name lookup as above, for the top-up grid, without the 034 exception.
                For i As Integer = 0 To dgvJosei.RowCount - 1
                    cmdDB.Dispose()
                    drDB.Close()

                    stbSQL = New StringBuilder()
                    stbSQL.Append("SELECT ""コード名称"" ")
                    stbSQL.Append("FROM ""FNコード"" ")
                    stbSQL.Append("WHERE ""システムコード"" = @SYSTEM_CD AND ")
                    stbSQL.Append("""コード種別ID"" = '020417' AND ")
                    stbSQL.Append("'" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

                    cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                    AddQueryParam(cmdDB, "SYSTEM_CD", dgvJosei.Item(0, i).Value.ToString.Substring(0, 3))
                    drDB = cmdDB.ExecuteReader(CommandBehavior.Default)
                    If drDB.HasRows = True Then
                        drDB.Read()
                        dgvJosei.Item(1, i).Value = drDB("コード名称").ToString
                    End If
                Next


            End If
            ' Makes sure no reader is left open before the helper calls below, which may use the
            ' database themselves.
            If Not drDB Is Nothing Then
                drDB.Close()
            End If

            '利用時間実績_休み日の場合、サブ画面展開ボタンを入力不可にする
            grtRiyouZissekiYasumi()

            '利用時間実績表示
            Dim siharai As String = ndrShisetsuData("SHISETSU_SBT").ToString.Trim
            ' The same last-three-characters slice of the certification text as before, with the
            ' same precondition on its length.
            Dim ninteikb As String = txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim

            ' Facility types other than 09 and 10 set intHoikujoFlg to 1 and show the out-of-hours
            ' columns. 09 and 10 set it to 0 and show the care column. Column 9 is relabelled in
            ' either case.
            If siharai <> "09" AndAlso siharai <> "10" Then
                intHoikujoFlg = 1     '保育所ではない場合
                dgvRiyouZisseki.Columns(JIKANGAI_ASA_NO).Visible = True
                dgvRiyouZisseki.Columns(JIKANGAI_YU_NO).Visible = True
                dgvRiyouZisseki.Columns(JISSEKI_AZUKARI_NO).Visible = False
                dgvRiyouZisseki.Columns(9).HeaderText = "標準(朝)"
                dgvRiyouZisseki.Columns(JISSEKI_YU_NO).HeaderText = "標準(夕)"
            Else
                intHoikujoFlg = 0     '保育所の場合
                dgvRiyouZisseki.Columns(JIKANGAI_ASA_NO).Visible = False
                dgvRiyouZisseki.Columns(JIKANGAI_YU_NO).Visible = False
                dgvRiyouZisseki.Columns(JISSEKI_AZUKARI_NO).Visible = True
                dgvRiyouZisseki.Columns(9).HeaderText = "延長朝実績"
                dgvRiyouZisseki.Columns(JISSEKI_YU_NO).HeaderText = "延長夕実績"
            End If

            ' Stored daily times are read only when a header exists, from T_SEIKYUM_J_RIYOJ under
            ' the same HAN and intRireki.
            If intKoushinFlg = 1 Then

                cmdDB.Dispose()
                drDB.Close()

                '実績時間数の設定
                stbSQL = New StringBuilder()
                stbSQL.Append("SELECT * ")
                stbSQL.Append("FROM T_SEIKYUM_J_RIYOJ ")
                stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                stbSQL.Append("SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND ")
                stbSQL.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
                stbSQL.Append("HAN_NO = @HAN_NO AND ")
                stbSQL.Append("RIREKI_NO = " & intRireki & " ")

                cmdDB = New NpgsqlCommand(stbSQL.ToString, cnDB)
                AddQueryParam(cmdDB, "SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                AddQueryParam(cmdDB, "SHIKYUTAISYO_DATE", strShikyuTaishouYM)
                AddQueryParam(cmdDB, "NINTEISHO_NO", txtJidouCd_Inf.Text)
                AddQueryParam(cmdDB, "HAN_NO", lblHan.Text)
                drDB = cmdDB.ExecuteReader(CommandBehavior.Default)

                If drDB.HasRows = True Then

                    drDB.Read()

                    dgvRiyouZisseki.Rows.Clear()            '利用時間クリア

                    ' One row per day of the month taken from strYearMonth. For example,
                    ' "2024/02/" gives 29 rows, indexed from 0.
                    For intI As Integer = 0 To DateTime.DaysInMonth(CType(strYearMonth.Substring(0, 4), Integer), CType(strYearMonth.Substring(5, 2), Integer)) - 1

                        If intHoikujoFlg = 0 Then
                            ' With intHoikujoFlg 0, columns 10, 11, 13 and 14 receive morning,
                            ' evening, care and other. With 1, columns 9 to 12 receive morning,
                            ' other, care and evening. The weekday is the first letter of
                            ' WeekdayName for the date formed from strYearMonth and the day
                            ' number, and aryRiyouYasumi is indexed by day from 1.
                            dgvRiyouZisseki.Rows.Add( _
                                        intI + 1, _
                                        WeekdayName(Weekday(CType(strYearMonth & CStr(intI + 1), Date), FirstDayOfWeek.System), False, FirstDayOfWeek.System).Substring(0, 1), _
                                        aryRiyouYasumi(intI + 1), _
                                        0, 0, 0, _
                                        drDB("JISSEKI_RIYOU_ST_TIME_" & CStr(intI + 1)).ToString.Trim, _
                                        drDB("JISSEKI_RIYOU_ED_TIME_" & CStr(intI + 1)).ToString.Trim, _
                                        0, _
                                        "", _
                                        dspZissekiJikan(drDB("JISSEKI_ASA_" & CStr(intI + 1))), _
                                        dspZissekiJikan(drDB("JISSEKI_YUU_" & CStr(intI + 1))), _
                                        "", _
                                        dspZissekiJikan(drDB("JISSEKI_AZUKARI_" & CStr(intI + 1))), _
                                        dspZissekiJikan(drDB("JISSEKI_HOKA_" & CStr(intI + 1))), _
                                         0 _
                                          )
                        Else

                            dgvRiyouZisseki.Rows.Add( _
                                        intI + 1, _
                                        WeekdayName(Weekday(CType(strYearMonth & CStr(intI + 1), Date), FirstDayOfWeek.System), False, FirstDayOfWeek.System).Substring(0, 1), _
                                        aryRiyouYasumi(intI + 1), _
                                        0, 0, 0, _
                                        drDB("JISSEKI_RIYOU_ST_TIME_" & CStr(intI + 1)).ToString.Trim, _
                                        drDB("JISSEKI_RIYOU_ED_TIME_" & CStr(intI + 1)).ToString.Trim, _
                                        0, _
                                        dspZissekiJikan(drDB("JISSEKI_ASA_" & CStr(intI + 1))), _
                                        dspZissekiJikan(drDB("JISSEKI_HOKA_" & CStr(intI + 1))), _
                                        dspZissekiJikan(drDB("JISSEKI_AZUKARI_" & CStr(intI + 1))), _
                                        dspZissekiJikan(drDB("JISSEKI_YUU_" & CStr(intI + 1))), _
                                        "", _
                                        "", _
                                         0 _
                                          )


                        End If
                    Next

                Else
                    ' A header exists but has no saved times, so a blank row is built for each
                    ' day.
                    dgvRiyouZisseki.Rows.Clear()            '利用時間クリア
                    '実績時間（ブランク）
                    For intI As Integer = 0 To DateTime.DaysInMonth(CType(strYearMonth.Substring(0, 4), Integer), CType(strYearMonth.Substring(5, 2), Integer)) - 1
                        dgvRiyouZisseki.Rows.Add( _
                                        intI + 1, _
                                        WeekdayName(Weekday(CType(strYearMonth & CStr(intI + 1), Date), FirstDayOfWeek.System), False, FirstDayOfWeek.System).Substring(0, 1), _
                                        aryRiyouYasumi(intI + 1), _
                                        0, 0, 0, _
                                            "", _
                                            "", _
                                            0, _
                                       "", _
                                       "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                         0 _
                                        )
                    Next

                End If

                If Not drDB Is Nothing Then
                    drDB.Close()
                End If
            Else
                ' No header: blank rows are built only when a child is selected. With no child
                ' code, the grid is left as it was.
                If txtJidouCd_Inf.Text <> "" Then
                    dgvRiyouZisseki.Rows.Clear()            '利用時間クリア
                    For intI As Integer = 0 To DateTime.DaysInMonth(CType(strYearMonth.Substring(0, 4), Integer), CType(strYearMonth.Substring(5, 2), Integer)) - 1
                        dgvRiyouZisseki.Rows.Add( _
                                        intI + 1, _
                                        WeekdayName(Weekday(CType(strYearMonth & CStr(intI + 1), Date), FirstDayOfWeek.System), False, FirstDayOfWeek.System).Substring(0, 1), _
                                        aryRiyouYasumi(intI + 1), _
                                        0, 0, 0, _
                                            "", _
                                            "", _
                                            0, _
                                       "", _
                                       "", _
                                        "", _
                                        "", _
                                        "", _
                                        "", _
                                         0 _
                                        )
                    Next

                End If
            End If

            '利用時間・開所時間
            dspRiyouKaisyoJIkan(ndrShisetsuData("SHISETSU_NO").ToString, txtTaishouYM1.Text, lblJidouMasterPk.Text.Trim)

            ' The start and end columns, 6 and 7, are coloured as editable for every row, except
            ' in auto mode.
            If pAutoMode <> 1 Then
                '手入力可能にする
                For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                    dgvRiyouZisseki.Item(6, i).Style.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)
                    dgvRiyouZisseki.Item(7, i).Style.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)

                Next

            End If


            ' This runs after the colouring above so that an executed month ends up fully
            ' disabled, read-only and back to white.
            If btnExec.Enabled = False Then

                Call EnabledControl(Me, False)

                dgvRiyouZisseki.ReadOnly = True

                For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                    dgvRiyouZisseki.Item(6, i).Style.BackColor = Color.FromArgb(255, 255, 255)
                    dgvRiyouZisseki.Item(7, i).Style.BackColor = Color.FromArgb(255, 255, 255)

                Next

            End If

            ' setJissekiJikan gets each day's row index from 0, together with the certification
            ' class taken from the last three characters.
            For intI As Integer = 0 To DateTime.DaysInMonth(CType(strYearMonth.Substring(0, 4), Integer), CType(strYearMonth.Substring(5, 2), Integer)) - 1
                setJissekiJikan(intI, txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim)
            Next

            riyouJisseki_Keisan(getTextBoxFromCode(txtNinteiKb_Inf))

            ' Kasan_set1 runs only for an unexecuted month, with a counter and a total that start
            ' at zero on every call.
            If btnExec.Enabled = True Then
                Dim intC1 As Integer = 0
                Dim intHoseiKei As Long = 0
                Call Kasan_set1(intC1, intHoseiKei)
            End If


            ' Each grid is corrected together with its own flag. The 848 flag goes with the
            ' public-price grid and the 849 flag with the top-up grid.
            Call Hosei_set(dgvKouteiKakaku, 0, intHoseiFlg_Koutei, intHoseiMaxCnt_Koutei, intNenrei18flg)
            Call Hosei_set(dgvJosei, 0, intHoseiFlg_Josei, intHoseiMaxCnt_Josei, intEikoshiFlg)

            ' After the correction, each top-up row except 849 re-reads its stored amount, and its
            ' difference is recalculated from column 2 as it is now.
            If btnExec.Enabled = True Then
                For i As Integer = 0 To dgvJosei.RowCount - 1
                    If dgvJosei.Item(0, i).Value.ToString.Substring(0, 3).Trim() <> "849" Then
                        dgvJosei.Item(3, i).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dgvJosei.Item(0, i).Value, "T_SEIKYUM_JS_CODE", "KINGAKU", CType(lblHan.Text, Integer), txtJidouCd_Inf.Text))
                        dgvJosei.Item(4, i).Value = KinGakuChk(CType(dgvJosei.Item(2, i).Value, Integer) - CType(dgvJosei.Item(3, i).Value, Integer))
                    End If
                Next
            End If

            '施設徴収基準額
            KouteiKingakuSet()
            '上乗せ
            JoseiKingakuSet()
            'その他
            SonotaKingakuSet()

            '請求額
            SeikyuGokei()

            '制御関連
            If pAutoMode <> 1 Then
                ' Executed month: columns 2, 3 and 6 of other-business become read-only and both
                ' correction buttons are disabled. Otherwise columns 2 and 3 become editable and
                ' the buttons are enabled.
                If btnExec.Enabled = False Then
                    dgvSonota.Columns(2).ReadOnly = True
                    dgvSonota.Columns(3).ReadOnly = True
                    dgvSonota.Columns(6).ReadOnly = True

                    btnHosei_Koutei.Enabled = False
                    btnHosei_Josei.Enabled = False

                Else
                    btnHosei_Koutei.Enabled = True
                    btnHosei_Josei.Enabled = True
                    dgvSonota.Columns(2).ReadOnly = False
                    dgvSonota.Columns(3).ReadOnly = False


                    Dim ccode As String
                    For i As Integer = 0 To dgvJosei.Rows.Count - 1
                        ccode = dgvJosei.Item(0, i).Value.ToString.Substring(0, 3).Trim()
                        ' Only top-up rows with prefixes 831, 832 or 833 open their computed
                        ' amount, column 2, to editing, shown in the editable colour.
                        If ccode = "831" OrElse ccode = "832" OrElse ccode = "833" Then
                            'コードが831,832,833ならセル編集モードで開始

                            dgvJosei.Item(2, i).ReadOnly = False
                            dgvJosei.Item(2, i).Style.BackColor = Color.FromArgb(255, GCOLOR, BCOLOR)
                        End If
                    Next


                End If

            End If


        Catch ex As Exception
            ' Any failure during the load, including a bad date or number parse, ends the load
            ' with a message and a debug log entry. The Finally block still releases the
            ' connection.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'ログへの書込み
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Runs on both the normal and the error path, so the connection is always closed
            ' before the method returns.
            cmdDB.Dispose()
            If Not drDB Is Nothing Then
                drDB.Close()
            End If
            cnDB.Close()

        End Try

        ' The cursor is reset after the Try block so that it is restored even when the load
        ' failed.
        Me.Cursor = Cursors.Default
    End Sub

    '型はDB側の列から推定させる
    Private Shared Sub AddQueryParam(ByVal cmd As NpgsqlCommand, ByVal strName As String, ByVal strValue As String)
        ' The name is given without "@", and Npgsql matches it to the @NAME placeholders in the
        ' command text. With Unknown, the string is sent untyped, so for example "202402" can be
        ' compared with a non-text column.
        Dim prm As New NpgsqlParameter(strName, NpgsqlDbType.Unknown)
        prm.Value = strValue
        cmd.Parameters.Add(prm)
    End Sub
End Class
