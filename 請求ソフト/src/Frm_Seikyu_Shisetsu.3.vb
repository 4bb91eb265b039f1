' Prepares the facility billing-detail form when it opens. It fills the facility header, picks a
' price-calculation kind from the child register, and reads the newest history row for the
' facility, target month and HAN_NO. When the run button is enabled, the lines are calculated
' through CalcSeikyu; for eligible facilities of the configured city they are then calculated
' again through CalcSeikyu_Main, using staffing counts from CalcShokuinHaichisuu. When the button
' is disabled, the stored lines of the history row are shown read-only instead. Lines go to
' dgvJosei or, for prefixes 916, 917, 897 and 898, to dgvSonota, and all queries share one Npgsql
' connection, so each reader is closed before the next command runs.
Option Explicit On
Option Compare Binary

Imports Npgsql
Imports Ionic.Zip
Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Partial Public Class Frm_Seikyu_Shisetsu
    Inherits 請求ソフト.Frm_Base_Main

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Runs once as the form loads. It relies on ndrShisetsuData, txtTaishouYM1, lblHan and
    ''' lblSeikyuSbt.Tag already holding the chosen facility, target date, HAN_NO and billing kind,
    ''' because every query and calculation below reads them, and txtTaishouYM1.Text must convert to
    ''' a Date.
    ''' </summary>
    Private Sub Frm_Seikyu_Shisetsu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The fold button shows no caption; its shape comes from the region built next.
        btnFold.Text = ""
        ' Three vertices: bottom-left at (0, 14), the apex at the x position given by
        ' SHOGUKAIZENKASAN_NO, and bottom-right at (22, 14). The Region clips the button to this
        ' triangle, so the button is drawn and clicked only inside it.
        Dim myPointArray As Point() = {New Point(0, 14), New Point(SHOGUKAIZENKASAN_NO, 0), New Point(22, 14)}
        ' A type byte of 1 marks each point as a line point, so the path runs through all three
        ' vertices; turning it into a Region fills it as a closed figure.
        Dim myTypeArray As Byte() = {1, 1, 1}

        'クラスオブジェクトのPointを初期化
        Dim myPath As New GraphicsPath(myPointArray, myTypeArray)
        'ボタンがマウスをクリックした領域を定義
        btnFold.Region = New Region(myPath)

        ' The wait cursor stays until the end of the handler, where it is reset after the Try
        ' block finishes, including after a caught error.
        Me.Cursor = Cursors.WaitCursor

        '施設基本表示
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO").ToString                            '施設コード
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME").ToString                          '施設名称
        ' The facility kind code is turned into display text by DSet with code category 020405.
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0)   '施設区分

        ' Six-digit yyyyMM text reused as the target month in every query below. Because text of
        ' this form sorts by character in the same order as the months themselves, both the SQL
        ' BETWEEN tests and the month threshold check further down can compare it as a string.
        strShikyuTaishouYM = Format(CType(txtTaishouYM1.Text, Date), "yyyyMM")

        'タブ部分の文字一部変更
        tapJoseiMeisai.Text = strCityNm & tapJoseiMeisai.Text
        tabShisetsu.ItemSize = New Size(180, 30)

        'ラベルの文字一部変更
        lblJoseiSouGaku1.Text = Mid(lblJoseiSouGaku1.Text, 1, 3) & strCityNm & Mid(lblJoseiSouGaku1.Text, 4)
        ' Mid is 1-based: the first two characters are kept, the city name is inserted, and the
        ' text from the third character on follows. The label before it does the same after three
        ' characters.
        lblJoseiSouGaku2.Text = Mid(lblJoseiSouGaku2.Text, 1, 2) & strCityNm & Mid(lblJoseiSouGaku2.Text, 3)
        lblKyufuGaku2.Text = Mid(lblKyufuGaku2.Text, 1, 2) & Mid(lblKyufuGaku2.Text, 3)
        ' The payment and difference labels get the city name as a plain prefix instead.
        lblJoseiSouGaku_Shiharai.Text = strCityNm & lblJoseiSouGaku_Shiharai.Text
        lblJoseiSouGaku_Sagaku.Text = strCityNm & lblJoseiSouGaku_Sagaku.Text

        'ログインした利用者を表示
        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True

        '基本セット
        Location = New Point(intLocationX, intLocationY)

        'データベース接続
        Dim cn As New NpgsqlConnection(DBCONNECTION)

        ' Each query starts from a fresh StringBuilder, so no earlier SQL text carries into the
        ' next one.
        Dim sb As New StringBuilder
        ' cm and dr are declared before the Try so that the Finally block can dispose and close
        ' whatever the last query left open.
        Dim cm As New NpgsqlCommand

        ' Starts as Nothing so the IsNot Nothing checks can tell whether any reader was ever
        ' opened.
        Dim dr As NpgsqlDataReader = Nothing

        ' dgvSonota is set up through SonotaCSet with True before either branch below adds rows to
        ' it.
        SonotaCSet(dgvSonota, True)

        sb = New System.Text.StringBuilder
        ' Counts children of this facility registered with NINTEI_KBN 1 whose validity span covers
        ' the target month. A null JIDOU_TEKIYOU_END is treated as 999812, so a record with no end
        ' month counts for every month from its start on.
        sb.Append("SELECT COUNT(*) ")
        sb.Append("FROM M_JIDOUJOHO ")
        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        sb.Append("'" & strShikyuTaishouYM & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")
        sb.Append("NINTEI_KBN = '" & "1" & "'")
        ' The count from DataCount is converted to Double; one or more matching children sets
        ' strKouteiKakakuSbt through get公定価格算定種別 with category 1.
        If CType(DataCount(sb.ToString), Double) >= 1 Then
            strKouteiKakakuSbt = get公定価格算定種別(ndrShisetsuData.Item("SHISETSU_SBT").ToString, ndrShisetsuData.Item("SHISETSU_TYPE").ToString, "1")
        End If

        sb = New System.Text.StringBuilder
        ' Same span test for NINTEI_KBN 2 or 3. The parentheses keep the OR from detaching the
        ' facility and month conditions.
        sb.Append("SELECT COUNT(*) ")
        sb.Append("FROM M_JIDOUJOHO ")
        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        sb.Append("'" & strShikyuTaishouYM & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")
        sb.Append("(")
        sb.Append("NINTEI_KBN = '" & "2" & "' OR ")
        sb.Append("NINTEI_KBN = '" & "3" & "' ")
        sb.Append(")")
        ' This check runs after the category 1 check, so a facility with children in both groups
        ' ends with the category 2 result. With neither group, strKouteiKakakuSbt keeps the value
        ' it had before this handler.
        If CType(DataCount(sb.ToString), Double) >= 1 Then
            strKouteiKakakuSbt = get公定価格算定種別(ndrShisetsuData.Item("SHISETSU_SBT").ToString, ndrShisetsuData.Item("SHISETSU_TYPE").ToString, "2")
        End If

        ' Everything that uses the connection sits inside this Try. A failure at any step shows a
        ' message, is logged, and still reaches the Finally that closes the connection.
        Try

            'オープン
            cn.Open()

            'グリッド初期化
            dgvJosei.Rows.Clear()

            '履歴取得
            sb = New System.Text.StringBuilder

            ' Reads the newest history row. The subquery takes MAX(RIREKI_NO) for the same
            ' facility, month and HAN_NO, so only rows carrying that highest number are returned.
            sb.Append("SELECT * ")
            sb.Append("FROM T_SEIKYUM_S_M ")
            sb.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
            sb.Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
            sb.Append("HAN_NO = @HAN_NO AND ")
            sb.Append("RIREKI_NO IN")
            sb.Append("(")
            sb.Append("SELECT MAX(RIREKI_NO)")
            sb.Append("FROM T_SEIKYUM_S_M ")
            sb.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
            sb.Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
            sb.Append("HAN_NO = @HAN_NO ")
            sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO")
            sb.Append(")")

            'SQL実行
            cm = New NpgsqlCommand(sb.ToString, cn)
            ' The facility number and HAN_NO are bound as parameters, and each name appears twice
            ' in the SQL, both places taking the same value. CInt on lblHan.Text throws if the
            ' label is not numeric, and that lands in the Catch.
            cm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString)
            cm.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
            dr = cm.ExecuteReader(CommandBehavior.Default)
            '読込
            dr.Read()

            ' Read was called first so that the first row is current; HasRows tells whether any
            ' history exists. With history, intKoushinFlg becomes 1 and intRireki holds that
            ' RIREKI_NO, which the read-only branch uses to load the stored lines.
            If dr.HasRows Then
                intKoushinFlg = 1
                intRireki = CType(dr.Item("RIREKI_NO"), Long)

                'その他情報の単位増減額に総額1を入力
                txtSonotaSouGaku2.Text = txtSonotaSouGaku1.Text
            Else
                ' No history exists yet for this facility, month and HAN_NO.
                intKoushinFlg = 0
            End If

            'リソースの解放
            cm.Dispose()

            ' An Npgsql connection allows one open reader at a time, so this reader is closed
            ' before the next command on cn.
            dr.Close()

            ' Opening from the reference screen, named in aryFormNm at intFormCnt, disables the
            ' run button. That state decides the whole flow below: enabled means recalculate and
            ' allow editing, disabled means show the stored history read-only.
            If aryFormNm(intFormCnt) = "請求（施設明細）情報参照" Then
                btnExec.Enabled = False
            Else
                btnExec.Enabled = True
            End If

            ' The loop below reads this table's rows by index (3 is SEIKYUCD, 8 is JOSAN_FLG, 9 is
            ' NINIKINGAKU_FLG, 18 is 保育所変数種別), and dt_ans is later replaced by ans. Both tables
            ' therefore need these 19 columns in this order.
            Dim dt_ans As New DataTable
            dt_ans.Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
            dt_ans.Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
            dt_ans.Columns.Add("KYUFUSHUBETSU_CD", Type.GetType("System.String"))
            dt_ans.Columns.Add("SEIKYUCD", Type.GetType("System.String"))
            dt_ans.Columns.Add("BIKOU", Type.GetType("System.String"))
            dt_ans.Columns.Add("TANKA", Type.GetType("System.String"))
            dt_ans.Columns.Add("SURYO", Type.GetType("System.String"))
            dt_ans.Columns.Add("KINGAKU", Type.GetType("System.String"))
            dt_ans.Columns.Add("JOSAN_FLG", Type.GetType("System.String"))
            dt_ans.Columns.Add("NINIKINGAKU_FLG", Type.GetType("System.String"))
            dt_ans.Columns.Add("加減算フラグ", Type.GetType("System.String"))
            dt_ans.Columns.Add("公定価格算定種別", Type.GetType("System.String"))
            dt_ans.Columns.Add("内容", Type.GetType("System.String"))
            dt_ans.Columns.Add("計算用単価", Type.GetType("System.String"))
            dt_ans.Columns.Add("計算用処遇改善単価", Type.GetType("System.String"))
            dt_ans.Columns.Add("計算用加算率", Type.GetType("System.String"))
            dt_ans.Columns.Add("計算用パラメータ1", Type.GetType("System.String"))
            dt_ans.Columns.Add("計算用パラメータ2", Type.GetType("System.String"))
            dt_ans.Columns.Add("保育所変数種別", Type.GetType("System.String"))

            ' Set to 1 when any calculated line has a code starting with 899. Such lines are kept
            ' out of the grid, and only this flag is passed on, to Hosei_set.
            Dim intTaiken_Check As Integer = 0
            Dim strDoyoHeishoNissuKbn As String
            '運営／施設_保育所などの日数の設定区分
            '戻り値 0：12、1：11、2：10、3:9、11:月末
            If btnExec.Enabled = True Then
                strDoyoHeishoNissuKbn = ""
                ' Day-count setting for the facility and target date. It is passed to CalcSeikyu
                ' and copied into every dt_henkan_menu row.
                strDoyoHeishoNissuKbn = Get_DoyoHeishoNissuKbn(CType(txtTaishouYM1.Text, Date), ndrShisetsuData.Item("SHISETSU_NO").ToString)
                Dim strKyoikuHoiku As String = ""
                ' Fixed to 0, then passed to CalcSeikyu and placed in every dt_henkan_menu row.
                strKyoikuHoiku = "0"
                Dim intChiikiKatsudoJippi As Integer = 0
                ' The value from GetChiikiKatsudoJippi goes to both calculation inputs. CalcSeikyu
                ' just below receives dt_ans, and the rest of this branch reads the calculated
                ' lines from it. The target date is first cut to yyyy/MM and converted back, so
                ' that call works on the first day of the month.
                intChiikiKatsudoJippi = GetChiikiKatsudoJippi(txtTaishouYM1.Text, ndrShisetsuData.Item("SHISETSU_NO").ToString)

                メイン処理.CalcSeikyu(lblSeikyuSbt.Tag, CType(Format(CType(txtTaishouYM1.Text, Date), "yyyy/MM"), Date), ndrShisetsuData.Item("SHISETSU_NO").ToString, "", lblHan.Text, dt_ans, "", "", "", "", "", 0, strDoyoHeishoNissuKbn, "", strKyoikuHoiku, intChiikiKatsudoJippi)

                'ここまで変数（理想である）
                Dim dt_henkan_menu As New DataTable
                ' Input table for CalcSeikyu_Main, with one row per calculated line. Rows.Add in
                ' the loop fills its ten columns by position, so the order of these Columns.Add
                ' calls must match the order of the values given there.
                dt_henkan_menu.Columns.Add("保育所変数種別", Type.GetType("System.String"))
                dt_henkan_menu.Columns.Add("パラメータ１", Type.GetType("System.String"))
                dt_henkan_menu.Columns.Add("パラメータ２", Type.GetType("System.String"))
                dt_henkan_menu.Columns.Add("MODE", Type.GetType("System.String"))
                dt_henkan_menu.Columns.Add("KOBETSU", Type.GetType("System.String"))
                dt_henkan_menu.Columns.Add("iKyushokuNissu", Type.GetType("System.Double"))
                dt_henkan_menu.Columns.Add("iDoyoheishoKbn", Type.GetType("System.String"))
                dt_henkan_menu.Columns.Add("iEiyoshiHaichiKbn", Type.GetType("System.String"))
                ' 2023.02.23 CHANGE START
                dt_henkan_menu.Columns.Add("iEiseikanriShojitsuJidosu", Type.GetType("System.String"))
                ' 2023.02.23 CHANGE END
                ' 配置改善加算等改正対応
                dt_henkan_menu.Columns.Add("iChiikiKatsudoJippi", Type.GetType("System.Int32"))
                ' 配置改善加算等改正対応

                Dim ans As New DataTable
                ' Receives the second calculation's result and then replaces dt_ans, so it repeats
                ' dt_ans's columns exactly.
                ans.Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
                ans.Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
                ans.Columns.Add("KYUFUSHUBETSU_CD", Type.GetType("System.String"))
                ans.Columns.Add("SEIKYUCD", Type.GetType("System.String"))
                ans.Columns.Add("BIKOU", Type.GetType("System.String"))
                ans.Columns.Add("TANKA", Type.GetType("System.String"))
                ans.Columns.Add("SURYO", Type.GetType("System.String"))
                ans.Columns.Add("KINGAKU", Type.GetType("System.String"))
                ans.Columns.Add("JOSAN_FLG", Type.GetType("System.String"))
                ans.Columns.Add("NINIKINGAKU_FLG", Type.GetType("System.String"))
                ans.Columns.Add("加減算フラグ", Type.GetType("System.String"))
                ans.Columns.Add("公定価格算定種別", Type.GetType("System.String"))
                ans.Columns.Add("内容", Type.GetType("System.String"))
                ans.Columns.Add("計算用単価", Type.GetType("System.String"))
                ans.Columns.Add("計算用処遇改善単価", Type.GetType("System.String"))
                ans.Columns.Add("計算用加算率", Type.GetType("System.String"))
                ans.Columns.Add("計算用パラメータ1", Type.GetType("System.String"))
                ans.Columns.Add("計算用パラメータ2", Type.GetType("System.String"))
                ans.Columns.Add("保育所変数種別", Type.GetType("System.String"))

                ' Kind code handed to the staffing calculation. Kind 12 is split by facility type:
                ' type 09 keeps 12, type 10 becomes 13, and any other type becomes 14. All other
                ' kinds pass through unchanged.
                Dim strSeikyuSbt As String = ndrShisetsuData.Item("SHISETSU_SBT").ToString
                Dim strSeikyuSbt_Type As String = ndrShisetsuData.Item("SHISETSU_TYPE").ToString
                If strSeikyuSbt = "12" Then
                    Select Case strSeikyuSbt_Type
                        Case "09"
                            strSeikyuSbt = "12"
                        Case "10"
                            strSeikyuSbt = "13"
                        Case Else
                            strSeikyuSbt = "14"
                    End Select
                End If

                ' The second calculation applies only to facilities of the configured city. The
                ' first four characters of the facility code plus a 0 must equal the CityCode app
                ' setting; for example, a code starting 1234 is compared with 12340.
                If Module1.Left(txtShisetsuCd.Text, 4) & "0" = System.Configuration.ConfigurationManager.AppSettings("CityCode") Then
                    '産休明けを除外
                    If strSeikyuSbt <> "02" And strSeikyuSbt <> "09" And strSeikyuSbt <> "10" And strSeikyuSbt <> "11" Then
                        '計算処理
                        If strShikyuTaishouYM >= "201602" Then
                            ' Reached only for kinds other than 02, 09, 10 and 11, and for target
                            ' months from the fixed threshold on, compared as yyyyMM text. ds_c
                            ' gathers the tables that Ningetsu_Set, Get_SHOKUIN_MASTER and the
                            ' staffing calculation work with.
                            Dim ds_c As New DataSet("職員基準配置数")

                            Dim dtCity As New DataTable
                            ' Gets one row holding the kind code, the fixed "0",
                            ' GetKeikasochiShuryoNengetsu, bunen_kbn, kaizen4haichi_ksn and
                            ' kaizen1haichi_ksn, in that column order. The table is created as
                            ' Dt_p_eo保育所情報 and fetched as dt_p_eo保育所情報; DataSet name lookup
                            ' ignores case when no second table differs only by case, so both
                            ' names reach this table.
                            dtCity = ds_c.Tables.Add("Dt_p_eo保育所情報")
                            dtCity.Columns.Add("保育所種別", Type.GetType("System.String"))
                            dtCity.Columns.Add("職員配置計算ツール", Type.GetType("System.String"))
                            dtCity.Columns.Add("経過措置終了年月", Type.GetType("System.String"))
                            dtCity.Columns.Add("分園区分", Type.GetType("System.String"))
                            dtCity.Columns.Add("KasanUmu_4sai", Type.GetType("System.String"))
                            dtCity.Columns.Add("KasanUmu_1sai", Type.GetType("System.String"))

                            Dim dtS As New DataTable
                            ' No rows are added to this table in this handler. It reaches the
                            ' helpers through ds_c and is also passed directly to
                            ' CalcShokuinHaichisuu.
                            dtS = ds_c.Tables.Add("Dt_p_eo施設定員実員情報")
                            dtS.Columns.Add("２号・３号_４・５歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_３歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_１・２歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_０歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_小計_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号_小計_定員", Type.GetType("System.Int32"))                                       '2号定員
                            dtS.Columns.Add("２号・３号_４・５歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_３歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_１・２歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_０歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号_小計_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_４・５歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_３歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_満３歳児_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_小計_定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_４・５歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_３歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_満３歳児_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("１号_小計_実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("3歳児配置改善加算コード", Type.GetType("System.String"))
                            dtS.Columns.Add("満3歳児受入コード", Type.GetType("System.String"))
                            dtS.Columns.Add("主任保育士専任化加算コード", Type.GetType("System.String"))
                            dtS.Columns.Add("市主任保育士専任化加算コード", Type.GetType("System.String"))
                            dtS.Columns.Add("生後5カ月未満児受入数", Type.GetType("System.Double"))
                            ' 2021.04.01 ADD START
                            dtS.Columns.Add("産明保育優先職員数", Type.GetType("System.Double"))
                            ' 2021.04.01 ADD END
                            ' 2022.04.01 ADD START
                            dtS.Columns.Add("チーム保育推進加算コード", Type.GetType("System.String"))
                            ' 2022.04.01 ADD END
                            ' 2024.04.01 ADD START
                            dtS.Columns.Add("２号・３号_１・２歳児_年度限定型実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号_小計_年度限定型実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("年度限定型１・２歳児の配置基準", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_３歳児_年度限定型実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("本園・分園一括調理有無", Type.GetType("System.String"))
                            dtS.Columns.Add("本園・分園看護師読替え", Type.GetType("System.String"))
                            dtS.Columns.Add("本園・分園主任保育士専任", Type.GetType("System.String"))
                            dtS.Columns.Add("本園・分園他園定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("4歳児配置改善加算コード", Type.GetType("System.String"))
                            dtS.Columns.Add("チーム保育有無", Type.GetType("System.String"))
                            ' 2024.04.01 ADD END
                            dtS.Columns.Add("２号・３号_１歳児利用定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_２歳児利用定員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_１歳児実員", Type.GetType("System.Int32"))
                            dtS.Columns.Add("２号・３号_２歳児実員", Type.GetType("System.Int32"))
                            ' 配置改善加算等改正対応
                            dtS.Columns.Add("1歳児配置改善加算コード", Type.GetType("System.String"))
                            ' 配置改善加算等改正対応

                            Dim dtB As New DataTable
                            ' Like dtS, it is passed directly to CalcShokuinHaichisuu together
                            ' with dtH.
                            dtB = ds_c.Tables.Add("Dt_p_eo教職員基準人数")
                            dtB.Columns.Add("教職員", Type.GetType("System.String"))
                            dtB.Columns.Add("基準人数", Type.GetType("System.String"))
                            dtB.Columns.Add("賞与支給対象", Type.GetType("System.String"))


                            Dim dtSyokuin As New DataTable
                            ' No rows are added here; Ningetsu_Set and Get_SHOKUIN_MASTER receive
                            ' this table through ds_c.
                            dtSyokuin = ds_c.Tables.Add("Dt_p_listFNBS施設職員情報")
                            dtSyokuin.Columns.Add("職種コード", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("職種コード_給与用", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("職種コード_賞与用", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("特記事項コード", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("適用期間＿開始", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("適用期間＿終了", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("職員配置数から除外", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("所労時間１月あた時", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("所労時間１日あた時", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("所労時間１週あた日", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("賞与支給＿６月", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("賞与支給＿１２月", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("雇用形態コード", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("半人月対象", Type.GetType("System.String"))
                            dtSyokuin.Columns.Add("継続対象", Type.GetType("System.String"))
                            '************************************************************************************************
                            '2022/05/02 追加
                            '************************************************************************************************
                            dtSyokuin.Columns.Add("人月数", Type.GetType("System.Double"))


                            Dim dtH As New DataTable
                            ' After CalcShokuinHaichisuu, the loop below finds rows here by 職員種類
                            ' and reads 定員人数, 実員人数 and either 配置数＿給与分 or 配置数＿賞与分 from them.
                            dtH = ds_c.Tables.Add("Dt_p_list基準配置人数")
                            dtH.Columns.Add("職員種類", Type.GetType("System.String"))
                            dtH.Columns.Add("定員人数", Type.GetType("System.Double"))
                            dtH.Columns.Add("実員人数", Type.GetType("System.Double"))
                            dtH.Columns.Add("基準人数", Type.GetType("System.Double"))
                            dtH.Columns.Add("配置数＿給与分", Type.GetType("System.Double"))
                            dtH.Columns.Add("配置数＿賞与分", Type.GetType("System.Double"))


                            '基本データの保存
                            ds_c.Tables("dt_p_eo保育所情報").Rows.Add(
                            strSeikyuSbt,
                            "0",
                            GetKeikasochiShuryoNengetsu(),
                            ndrShisetsuData.Item("bunen_kbn").ToString.Trim,
                            ndrShisetsuData.Item("kaizen4haichi_ksn").ToString.Trim,
                            ndrShisetsuData.Item("kaizen1haichi_ksn").ToString.Trim
                            )

                            '年月で分岐
                            If strSeikyuSbt = "14" Then
                                '５歳
                                Ningetsu_Set(strShikyuTaishouYM, 2, ds_c)
                            Else
                                '2号用
                                Ningetsu_Set(strShikyuTaishouYM, 0, ds_c)
                            End If

                            '素材DTの運営側の値を施設側に置き換える()
                            '2015/04/01追加
                            マスタ職員情報.Get_SHOKUIN_MASTER(CType(txtTaishouYM1.Text, Date), ndrShisetsuData.Item("SHISETSU_NO").ToString, ds_c)

                            メイン処理.CalcShokuinHaichisuu(dtCity, dtS, strShikyuTaishouYM, dtB, dtH)

                            ' Emptied before the loop so that it holds exactly one row per dt_ans
                            ' row.
                            dt_henkan_menu.Clear()

                            ' For each line from CalcSeikyu, derives param1 and param2 for its
                            ' 保育所変数種別 (index 18). The code is also read from index 3.
                            For Each drAns As Object In dt_ans.Rows
                                Dim strSeikyuCd As String
                                Dim strHenkan As String
                                strSeikyuCd = CStr(drAns(3))
                                strHenkan = CStr(drAns(18))

                                Dim strParam1 As String = ""
                                Dim strParam2 As String = ""
                                Dim strMode As String = ""
                                Dim strKobetsu = ""
                                Dim strKyushoku = ""

                                ' Lines whose NINIKINGAKU_FLG is 1 get the fixed literal as param1
                                ' and an empty mode; JOSAN_FLG is not consulted for them.
                                If drAns(9) = "1" Then
                                    strParam1 = "99999999"
                                    strMode = ""

                                    '2020/02/19追加
                                    '現物給付手当(特例教育給付費)の単位金額を設定する
                                    If strHenkan = "871" Then
                                        ' Kind 871 takes KINGAKU from the first dt_ans row of the
                                        ' same kind instead. The current row itself matches, so
                                        ' Select always returns at least one row here, but an
                                        ' earlier row of the same kind wins.
                                        strParam1 = dt_ans.Select("保育所変数種別 = '" & strHenkan & "'")(0)("KINGAKU").ToString
                                    End If


                                Else

                                    ' JOSAN_FLG decides the parameters: 0 leaves both empty, 1
                                    ' uses a staffing count or the quantity, 2 the unit price, and
                                    ' 3 both unit price and quantity.
                                    Select Case drAns(8)

                                        Case "0"

                                        Case "1"
                                            '変数の担当種別を判定する(一覧は別途作成)
                                            '人数及び金額を拾う
                                            '（人数を拾うのであれば加算の中には人数が入っている）

                                            Select Case strHenkan
                                                ' The listed even codes (852 to 860, and 864) read
                                                ' the salary column of dtH, and the odd codes 853 to
                                                ' 861 read the bonus column. Each pair names the
                                                ' same staff type; for example, 856 and 857 both
                                                ' read うち看護師.
                                                Case "852"
                                                    '給与分で休憩休息保育士配置数
                                                    strKobetsu = "休憩休息保育士"
                                                    strKyushoku = "配置数＿給与分"
                                                Case "854"
                                                    '給与分で年休代替保育士
                                                    strKobetsu = "年休代替保育士"
                                                    strKyushoku = "配置数＿給与分"
                                                Case "856"
                                                    strKobetsu = "うち看護師"
                                                    strKyushoku = "配置数＿給与分"
                                                Case "858"
                                                    strKobetsu = "市加配調理員"
                                                    strKyushoku = "配置数＿給与分"
                                                Case "860"
                                                    strKobetsu = "うち栄養士"
                                                    strKyushoku = "配置数＿給与分"
                                                Case "864"
                                                    '国変更
                                                    strKobetsu = "産明け対応保育士"
                                                    strKyushoku = "配置数＿給与分"
                                                    '賞与分
                                                Case "853"
                                                    '休憩休息保育士配置数
                                                    strKobetsu = "休憩休息保育士"
                                                    strKyushoku = "配置数＿賞与分"
                                                Case "855"
                                                    '年休代替保育士
                                                    strKobetsu = "年休代替保育士"
                                                    strKyushoku = "配置数＿賞与分"
                                                Case "857"
                                                    strKobetsu = "うち看護師"
                                                    strKyushoku = "配置数＿賞与分"
                                                Case "859"
                                                    strKobetsu = "市加配調理員"
                                                    strKyushoku = "配置数＿賞与分"
                                                Case "861"
                                                    strKobetsu = "うち栄養士"
                                                    strKyushoku = "配置数＿賞与分"
                                            End Select

                                            ' 2020.06.19 保留を直す
                                            If strKobetsu = "" Then
                                                '加算金額
                                                If strHenkan = "863" Then
                                                    ' Kind 863 has no fixed staff name. param1 starts as
                                                    ' the larger of 定員人数 and 実員人数 in the first dtH row,
                                                    ' then the salary-side count of 年休代替保育士 is added;
                                                    ' for example, 60 and 55 with a count of 1.5 give
                                                    ' 61.5.
                                                    strKyushoku = "配置数＿給与分"
                                                    ' IIf evaluates both branches before choosing. dtH
                                                    ' needs at least one row, because ElementAtOrDefault
                                                    ' yields Nothing for an empty table and the field
                                                    ' access then throws into the Catch.
                                                    strParam1 = IIf(CType(dtH.AsEnumerable().ElementAtOrDefault(0)("定員人数").ToString, Decimal) > CType(dtH.AsEnumerable().ElementAtOrDefault(0)("実員人数").ToString, Decimal), CType(dtH.AsEnumerable().ElementAtOrDefault(0)("定員人数").ToString, Decimal), CType(dtH.AsEnumerable().ElementAtOrDefault(0)("実員人数").ToString, Decimal))
                                                    strKobetsu = "年休代替保育士"
                                                    ' The sum is turned back into text because the
                                                    ' parameter columns of dt_henkan_menu are strings.
                                                    strParam1 = CStr(CType(strParam1, Decimal) + CType(dtH.Select("職員種類 = '" & strKobetsu & "'")(0).Item(strKyushoku).ToString, Decimal))
                                                Else
                                                    ' Other kinds without a staff mapping take SURYO
                                                    ' from the first dt_ans row of the same kind.
                                                    strParam1 = dt_ans.Select("保育所変数種別 = '" & strHenkan & "'")(0)("SURYO").ToString
                                                End If

                                            Else
                                                ' Mapped kinds read that staff type's count from
                                                ' dtH. If no row has that 職員種類, indexing with (0)
                                                ' throws and the Catch reports the error.
                                                strParam1 = dtH.Select("職員種類 = '" & strKobetsu & "'")(0).Item(strKyushoku).ToString
                                            End If

                                            strParam2 = ""

                                        Case "2"
                                            ' Unit price only; param2 stays empty.
                                            strParam1 = dt_ans.Select("保育所変数種別 = '" & strHenkan & "'")(0)("TANKA").ToString
                                            strParam2 = ""

                                        Case "3"
                                            ' Unit price and quantity both come from the first row
                                            ' of the same variable kind.
                                            strParam1 = dt_ans.Select("保育所変数種別 = '" & strHenkan & "'")(0)("TANKA").ToString
                                            strParam2 = dt_ans.Select("保育所変数種別 = '" & strHenkan & "'")(0)("SURYO").ToString

                                    End Select
                                End If


                                ' Values land by position in order: kind, param1, param2, mode, an
                                ' empty KOBETSU, 0 for iKyushokuNissu, the day-count setting, an
                                ' empty iEiyoshiHaichiKbn, strKyoikuHoiku in
                                ' iEiseikanriShojitsuJidosu, and the GetChiikiKatsudoJippi value.
                                dt_henkan_menu.Rows.Add(strHenkan, strParam1, strParam2, strMode, "", 0, strDoyoHeishoNissuKbn, "", strKyoikuHoiku, intChiikiKatsudoJippi)
                            Next

                            ' The second calculation runs only when at least one line was
                            ' produced; otherwise dt_ans keeps the first result.
                            If dt_henkan_menu.Rows.Count > 0 Then

                                メイン処理.CalcSeikyu_Main(lblSeikyuSbt.Tag, CType(txtTaishouYM1.Text, Date), ndrShisetsuData.Item("SHISETSU_NO").ToString, "", lblHan.Text, ans, dt_henkan_menu)

                                ' dt_ans is cleared and then pointed at ans, so everything below
                                ' works on the second calculation's lines.
                                dt_ans.Clear()
                                dt_ans = ans


                            End If
                        End If
                    End If
                End If

                'セットしたSEIKYUCDをnot in で登録
                Dim strNotIn_Cd As String = "''"

                ' strNotIn_Cd starts as '' so the NOT IN list below is never empty, and each
                ' displayed code is appended quoted; for example, codes A and B give '', 'A', 'B'.
                ' Lines whose code starts with 899 are not displayed and only set intTaiken_Check.
                For indexnum As Integer = 0 To dt_ans.Rows.Count - 1

                    ' Substring(0, 3) requires every SEIKYUCD to have at least three characters.
                    If dt_ans.Rows(indexnum).Item("SEIKYUCD").ToString.Substring(0, 3) <> "899" Then

                        ' Twelve cells: code, note, unit price, quantity, amount, JOSAN_FLG,
                        ' NINIKINGAKU_FLG, actual 0, difference 0, price kind, benefit kind, and
                        ' 計算用処遇改善単価 times 計算用加算率 (for example, 1500 times 3 gives 4500). Actual
                        ' and difference are filled in later.
                        dgvJosei.Rows.Add(dt_ans.Rows(indexnum).Item("SEIKYUCD"),  'Seikyucd
                                          dt_ans.Rows(indexnum).Item("BIKOU"),  'Bikou
                                          KinGakuChk(dt_ans.Rows(indexnum).Item("TANKA")),  'Tanka
                                          CDbl(dt_ans.Rows(indexnum).Item("SURYO")),  'Suryo
                                          KinGakuChk(dt_ans.Rows(indexnum).Item("KINGAKU")),  'Kingaku
                                          dt_ans.Rows(indexnum).Item("JOSAN_FLG"),  'Josan_Flg
                                          dt_ans.Rows(indexnum).Item("NINIKINGAKU_FLG"),  'Ninikingaku_Flg
                                          0,  'Shikyujisseki
                                          0,  'Sagaku
                                          dt_ans.Rows(indexnum).Item("公定価格算定種別").ToString(),
                                          dt_ans.Rows(indexnum).Item("KYUFUSHUBETSU_CD").ToString(),  'kyufushubetsu_cd
                                          CType(dt_ans.Rows(indexnum).Item("計算用処遇改善単価"), Long) * CType(dt_ans.Rows(indexnum).Item("計算用加算率"), Integer))

                        ' The code is trimmed and its quotes doubled before it joins the NOT IN
                        ' list.
                        strNotIn_Cd = strNotIn_Cd & ", '" & dt_ans.Rows(indexnum).Item("SEIKYUCD").ToString.Trim.Replace("'", "''") & "'"
                    Else
                        intTaiken_Check = 1
                    End If
                Next

                '2020/02/18 修正
                For ichk As Integer = 0 To dgvJosei.RowCount - 1
                    ' Cell 5 holds JOSAN_FLG: 1 opens the quantity (cell 3), 2 the unit price
                    ' (cell 2), and 3 both. Each opened cell is shaded with the RCOLOR, GCOLOR,
                    ' BCOLOR colour.
                    If dgvJosei.Item(5, ichk).Value = "1" Then
                        dgvJosei.Item(3, ichk).ReadOnly = False
                        dgvJosei.Item(3, ichk).Style.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)
                    ElseIf dgvJosei.Item(5, ichk).Value = "2" Then
                        dgvJosei.Item(2, ichk).ReadOnly = False
                        dgvJosei.Item(2, ichk).Style.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)
                    ElseIf dgvJosei.Item(5, ichk).Value = "3" Then
                        dgvJosei.Item(3, ichk).ReadOnly = False
                        dgvJosei.Item(2, ichk).ReadOnly = False
                        dgvJosei.Item(3, ichk).Style.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)
                        dgvJosei.Item(2, ichk).Style.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)
                    End If
                    '実績可能行判定
                    If dgvJosei.Item(6, ichk).Value = "1" Then
                        ' Cell 6 holds NINIKINGAKU_FLG; a value of 1 lets the user type the amount
                        ' in cell 4.
                        dgvJosei.Item(4, ichk).ReadOnly = False
                        dgvJosei.Item(4, ichk).Style.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)
                    End If
                Next

                'ここまで加算部分が加算処理を全緩和して以降求められた改修箇所

                'リソースの解放
                cm.Dispose()

                dr.Close()

                'その他読込
                sb = New System.Text.StringBuilder

                'SQL文生成
                sb.Append("SELECT * ")
                ' Other-item lines from the newest history: benefit type SONOTA or KUNIKASAN, code
                ' prefix 916 to 917 or 897 to 898, and RIREKI_NO equal to the maximum in
                ' T_SEIKYUM_S_M. With no history row the subquery is empty and nothing is read.
                sb.Append("FROM T_SEIKYUM_SS_CODE ")
                sb.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                sb.Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                sb.Append("HAN_NO = @HAN_NO AND ")
                sb.Append("KYUHUSYUBETU IN( '" & KYUHU_SONOTA & "', '" & KYUHU_KUNIKASAN & "') AND ")
                ' The three-character prefix is cast to a number so that the ranges compare
                ' numerically rather than as text.
                sb.Append("(CAST(SUBSTRING(SEIKYUCD FROM 1 FOR 3) AS NUMERIC) BETWEEN 916 AND 917 OR CAST(SUBSTRING(SEIKYUCD FROM 1 FOR 3) AS NUMERIC) BETWEEN 897 AND 898 ) AND ")
                sb.Append("RIREKI_NO IN")
                sb.Append("(")
                sb.Append("SELECT MAX(RIREKI_NO)")
                sb.Append("FROM T_SEIKYUM_S_M ")
                sb.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                sb.Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                sb.Append("HAN_NO = @HAN_NO ")
                sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO")
                sb.Append(")")

                'SQL実行
                cm = New NpgsqlCommand(sb.ToString, cn)
                cm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString)
                cm.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
                dr = cm.ExecuteReader(CommandBehavior.Default)

                ' intROW_CNT addresses the row just added, which matches its real index only if
                ' dgvSonota had no rows before this loop.
                Dim intROW_CNT As Integer = 0
                While dr.Read

                    '2020/02/13　20行目 sagaku_setが変更に
                    '2020/02/18 20行目は後で実行することに修正
                    'その他明細表示
                    '手動でコード追加した場合のデータを加算保留に表示するための修正
                    dgvSonota.Rows.Add(dr.Item("SEIKYUCD").ToString _
                        , "" _
                        , dr.Item("SEIKYUCD").ToString.Substring(0, 3) _
                        , KinGakuChk(dr.Item("KINGAKU").ToString) _
                        , KinGakuChk(dr.Item("SHIKYUJISSEKI").ToString) _
                        , KinGakuChk(dr.Item("SAGAKU").ToString) _
                        , dr.Item("YOBI_01").ToString _
                        , dr.Item("KYUHUSYUBETU").ToString _
                    )
                    ' Cell 4 is replaced by the Sagaku_Set2 result for this code, read against
                    ' T_SEIKYUM_SS_CODE.KINGAKU.
                    dgvSonota.Item(4, intROW_CNT).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dgvSonota.Item(0, intROW_CNT).Value, "T_SEIKYUM_SS_CODE", "KINGAKU", lblHan.Text, ""))
                    ' The difference is the amount minus that result; for example, 8000 and 6000
                    ' give 2000.
                    dgvSonota.Item(5, intROW_CNT).Value = KinGakuChk(CInt(dgvSonota.Item(3, intROW_CNT).Value) - CInt(dgvSonota.Item(4, intROW_CNT).Value))
                    intROW_CNT += 1
                    '2020/02/18 20行目は後で実行することに修正 END
                    'ここまで取得漏れしたデータの抜けを補足
                    strNotIn_Cd = strNotIn_Cd & ", '" & dr.Item("SEIKYUCD").ToString.Replace("'", "''") & "'"
                End While
                ' The reader is closed before the adapter below runs on the same connection.
                If dr IsNot Nothing Then dr.Close()

                ' Column 3 of dgvSonota, the amount, gets the editable shading.
                dgvSonota.Columns.Item(3).DefaultCellStyle.BackColor = Color.FromArgb(RCOLOR, GCOLOR, BCOLOR)

                ' Runs only for billing kind 02. Codes that had a nonzero amount or actual in the
                ' latest earlier HAN_NO, but are not shown now, are added back with their old
                ' amount reversed.
                If lblSeikyuSbt.Tag = "02" Then

                    Dim strStripSql1 As String = ""
                    strStripSql1 = ""

                    ' Joins FNコード on the three-character prefix within code category 020417,
                    ' keeping names valid today; null start and end dates are treated as open.
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " SELECT t_seikyum_ss_code.* , fn.""コード名称"" "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " FROM t_seikyum_ss_code "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " JOIN ""FNコード"" as fn "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " ON SUBSTRING(SEIKYUCD FROM 1 FOR 3) = fn.""システムコード"" "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " WHERE  "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " fn.""コード種別ID"" = '020417' AND  "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " '" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') AND "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " SHISETSU_NO       = @SHISETSU_NO AND  "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " SHIKYUTAISYO_DATE = '" & Format(CType(txtTaishouYM1.Text, Date), "yyyyMM") & "' AND  "
                    ' The earlier HAN_NO is the largest one below the current value, or below 99
                    ' when the current value is 0. For example, a current 3 looks at the highest
                    ' of 1 and 2 that exists.
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " HAN_NO = (SELECT MAX(HAN_NO) FROM t_seikyum_ss_code WHERE "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & "   SHISETSU_NO       = @SHISETSU_NO AND  "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & "   SHIKYUTAISYO_DATE = '" & Format(CType(txtTaishouYM1.Text, Date), "yyyyMM") & "' AND  "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & "   CASE WHEN @HAN_NO = 0 THEN HAN_NO < 99 ELSE HAN_NO < @HAN_NO END ) AND "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " kyuhusyubetu IN( '" & KYUHU_SONOTA & "', '" & KYUHU_KUNIKASAN & "') AND "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " SUBSTRING(SEIKYUCD FROM 1 FOR 3) <> '899' AND "
                    ' strNotIn_Cd excludes every code already placed in dgvJosei or dgvSonota
                    ' above.
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " SEIKYUCD NOT IN (" & strNotIn_Cd & ") AND "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " (kingaku <> 0 OR shikyujisseki <> 0 ) "
                    strStripSql1 = strStripSql1 & "" & vbCrLf & " ORDER BY seikyumeisai_sisetucd_pk "

                    Dim dsStrip As New DataSet
                    ' Uses the same connection; the reader was closed above so the adapter can
                    ' run.
                    Dim da2 As New NpgsqlDataAdapter(strStripSql1, cn)
                    da2.SelectCommand.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                    da2.SelectCommand.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
                    da2.Fill(dsStrip, "t_seikyum_ss_code")
                    ' Only rows with a nonzero KINGAKU are used, even though the SQL also admits
                    ' rows where only SHIKYUJISSEKI is nonzero.
                    If dsStrip.Tables(0).Rows.Count > 0 Then
                        For icount As Integer = 0 To dsStrip.Tables(0).Rows.Count - 1
                            If KinGakuChk(dsStrip.Tables(0).Rows(icount).Item("kingaku").ToString.Trim) <> 0 Then

                                '2020/02/13 修正
                                If (CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) < 897) Or (CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) >= 918 And (CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) <= 934)) Then
                                    ' Prefixes below 897, or from 918 to 934, go to dgvJosei with
                                    ' zero price, quantity and amount, the old amount as actual,
                                    ' and its negative as difference (5000 gives 5000 and -5000).
                                    ' Prefixes outside this test and the next one are dropped.
                                    dgvJosei.Rows.Add(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Trim, dsStrip.Tables(0).Rows(icount).Item("コード名称").ToString,
                                                    0, 0, 0, 0, 0, KinGakuChk(dsStrip.Tables(0).Rows(icount).Item("kingaku").ToString.Trim), KinGakuChk(-CInt(dsStrip.Tables(0).Rows(icount).Item("kingaku").ToString.Trim)), "", dsStrip.Tables(0).Rows(icount).Item("kyuhusyubetu").ToString.Trim, 0)
                                ElseIf CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) = 916 Or CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) = 917 Or CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) = 897 Or CInt(dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3)) = 898 Then
                                    ' Prefixes 916, 917, 897 and 898 go to dgvSonota with amount
                                    ' 0, the old amount as actual, its negative as difference,
                                    ' then YOBI_01 and the benefit type.
                                    dgvSonota.Rows.Add(
                                              dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString,
                                              dsStrip.Tables(0).Rows(icount).Item("コード名称").ToString,
                                              dsStrip.Tables(0).Rows(icount).Item("seikyucd").ToString.Substring(0, 3),
                                              0,
                                              KinGakuChk(dsStrip.Tables(0).Rows(icount).Item("kingaku").ToString.Trim),
                                              KinGakuChk(-CInt(dsStrip.Tables(0).Rows(icount).Item("kingaku").ToString.Trim)),
                                              dsStrip.Tables(0).Rows(icount).Item("yobi_01").ToString.Trim,
                                              dsStrip.Tables(0).Rows(icount).Item("kyuhusyubetu").ToString.Trim)
                                End If
                            End If
                        Next
                    End If
                End If
            Else

                'その他読込
                sb = New System.Text.StringBuilder

                'SQL文生成
                sb.Append("SELECT * ")
                ' Read-only path: loads the stored lines of the history row found at the top,
                ' leaving out 899 codes, in primary-key order.
                sb.Append("FROM T_SEIKYUM_SS_CODE ")
                sb.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
                sb.Append("SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                sb.Append("HAN_NO = @HAN_NO AND ")
                ' intRireki is set from the history query at the top only when a history row
                ' existed.
                sb.Append("RIREKI_NO = " & CType(intRireki, String) & " AND ")

                sb.Append("SUBSTRING(SEIKYUCD FROM 1 FOR 3) <> '899' ")

                sb.Append("ORDER BY T_SEIKYUM_SS_CODE.SEIKYUMEISAI_SISETUCD_PK")

                'SQL実行
                cm = New NpgsqlCommand(sb.ToString, cn)
                cm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString)
                cm.Parameters.AddWithValue("@HAN_NO", CInt(lblHan.Text))
                dr = cm.ExecuteReader(CommandBehavior.Default)

                ' Routing: a prefix below 900 other than 897 and 898, or from 918 to 934, with
                ' benefit type SONOTA goes to dgvJosei. A prefix of 916, 917, 897 or 898 with
                ' SONOTA or KUNIKASAN goes to dgvSonota, and anything else is not shown.
                While dr.Read

                    '2020/02/13 修正
                    If ((CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) < 900 And CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) <> 897 And CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) <> 898) Or (CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) >= 918 And (CInt(dr.Item("SEIKYUCD").ToString.Substring(0, 3)) <= 934))) And dr.Item("KYUHUSYUBETU").ToString = KYUHU_SONOTA Then
                        ' Nine cells are given and the remaining cells keep their defaults; the
                        ' JOSAN_FLG and NINIKINGAKU_FLG cells get 0.
                        dgvJosei.Rows.Add(dr.Item("SEIKYUCD").ToString _
                                          , "" _
                                          , KinGakuChk(dr.Item("TANKA").ToString) _
                                          , CDbl(dr.Item("SURYOU").ToString) _
                                          , KinGakuChk(dr.Item("KINGAKU").ToString) _
                                          , 0 _
                                          , 0 _
                                          , KinGakuChk(dr.Item("SHIKYUJISSEKI").ToString) _
                                          , KinGakuChk(dr.Item("SAGAKU").ToString))

                    ElseIf (dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "916" Or dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "917" Or dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "897" Or dr.Item("SEIKYUCD").ToString.Substring(0, 3) = "898") And (dr.Item("KYUHUSYUBETU") = KYUHU_SONOTA Or dr.Item("KYUHUSYUBETU").ToString = KYUHU_KUNIKASAN) Then
                        dgvSonota.Rows.Add(dr.Item("SEIKYUCD").ToString _
                                          , "" _
                                          , dr.Item("SEIKYUCD").ToString.Substring(0, 3) _
                                          , KinGakuChk(dr.Item("KINGAKU").ToString) _
                                          , KinGakuChk(dr.Item("SHIKYUJISSEKI").ToString) _
                                          , KinGakuChk(dr.Item("SAGAKU").ToString) _
                                          , dr.Item("YOBI_01").ToString)
                    End If
                End While

                If dr IsNot Nothing Then dr.Close()

                ' Fills the name column of each dgvJosei row from FNコード. The reader from the
                ' previous pass is closed first, because the connection allows one open reader at
                ' a time.
                For icount As Integer = 0 To dgvJosei.RowCount - 1
                    'リソースの解放
                    cm.Dispose()

                    dr.Close()

                    '料金名称
                    sb = New System.Text.StringBuilder

                    sb.Append("SELECT ""コード名称"" ")
                    sb.Append("FROM ""FNコード"" ")
                    sb.Append("WHERE ""システムコード"" = @SYSTEM_CD AND ")
                    sb.Append("""コード種別ID"" = '020417' AND ")
                    sb.Append("'" & Format(System.DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")

                    'SQL実行
                    cm = New NpgsqlCommand(sb.ToString, cn)
                    ' The key is the code's three-character prefix; a code with no name valid
                    ' today keeps an empty name cell.
                    cm.Parameters.AddWithValue("@SYSTEM_CD", dgvJosei.Item(0, icount).Value.ToString.Substring(0, 3))
                    dr = cm.ExecuteReader(CommandBehavior.Default)
                    If CType(dr.HasRows, Boolean) Then

                        '読込
                        dr.Read()

                        dgvJosei.Item(1, icount).Value = dr.Item("コード名称").ToString
                    End If

                Next

                If dr IsNot Nothing Then dr.Close()

                ' Called with False once the stored lines are shown, for the read-only view.
                EnabledControl(Me, False)

            End If

            ' Kasan_set1 receives the same city-code pair compared earlier and the facility kind,
            ' and is called only when editing is allowed.
            If btnExec.Enabled = True Then
                ' 2021.12.08 ADD 配置改善関連項目の非表示
                Call Kasan_set1(0, 0, 0, 0, Module1.Left(txtShisetsuCd.Text, 4) & "0", System.Configuration.ConfigurationManager.AppSettings("CityCode"), ndrShisetsuData.Item("SHISETSU_SBT").ToString)
            End If
            ' Runs in both modes. intTaiken_Check can be 1 only in edit mode, because only the
            ' calculation path sets it.
            Call Hosei_set(0, intTaiken_Check)
            '基本計算
            '実績が有効の場合
            If btnExec.Enabled = True Then

                ' Recomputes actual and difference for every dgvJosei row except 899 codes,
                ' including rows added from the earlier HAN_NO, whose cells 7 and 8 are
                ' overwritten here. Cell 7 comes from Sagaku_Set2, and cell 8 is the amount minus
                ' cell 7; for example, 12000 and 10000 give 2000.
                For icount As Integer = 0 To dgvJosei.RowCount - 1
                    If Not dgvJosei.Item(0, icount).Value.ToString.Substring(0, 3).Trim = "899" Then

                        '差額
                        dgvJosei.Item(7, icount).Value = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CType(txtTaishouYM1.Text, Date), "yyyyMM"), dgvJosei.Item(0, icount).Value, "T_SEIKYUM_SS_CODE", "KINGAKU", lblHan.Text, ""))

                        '総差額
                        dgvJosei.Item(8, icount).Value = KinGakuChk(CInt(dgvJosei.Item(4, icount).Value) - CInt(dgvJosei.Item(7, icount).Value))
                    End If
                Next

            End If

            ' The totals run only after both grids are filled and their differences are set.
            Call JoseiKingakuSet()    '助成額設定
            Call SonotaKingakuSet()

            '処理実施不可の場合
            If btnExec.Enabled = False Then
                ' In read-only mode, dgvSonota columns 2, 3 and 6 are locked and both correction
                ' buttons are disabled.
                dgvSonota.Columns(2).ReadOnly = True
                dgvSonota.Columns(3).ReadOnly = True
                dgvSonota.Columns(6).ReadOnly = True

                btnHosei_Josei.Enabled = False
                btnHosei_Josei_Keisan.Enabled = False
            End If
        Catch ex As Exception
            ' An error stops loading at the failing step. The exception text is shown, and the
            ' same text is written to the debug log after the user id.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
        Finally

            'リソースの解放
            cm.Dispose()

            ' dr is still Nothing if the failure came before the first ExecuteReader.
            If dr IsNot Nothing Then
                dr.Close()
            End If

            'クローズ
            cn.Close()

        End Try

        ' Runs whatever the outcome of the Try: the correction-calculation button is visible only
        ' when the target date lies within the fixed range, with the text literals converted to
        ' dates for the comparison.
        If CType(txtTaishouYM1.Text, Date) >= "2022/04/01" And
           CType(txtTaishouYM1.Text, Date) <= "2023/03/31" Then
            btnHosei_Josei_Keisan.Visible = True
        Else
            btnHosei_Josei_Keisan.Visible = False
        End If

        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
