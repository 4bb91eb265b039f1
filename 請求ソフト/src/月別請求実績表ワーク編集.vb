''' <summary>
''' Fills rpt_getsujji_seikyu_jisseki for the monthly billing results report. Both entry points
''' first clear the whole table, so it holds only one facility's year at a time.
''' </summary>
Module 月別請求実績表ワーク編集

    '***************************************************************************************************
    ' 機能     : 月別請求実績表の合計ワークデータを作成するモジュール
    ' 返り値   : なし
    ' 機能説明 :
    '            1.請求確定情報より取得し、テーブル「月別請求実績表」を作成する。
    '
    '***************************************************************************************************
    Public Sub mkTsukibetsuJissekiTable_ver1(iNENDO As String _
                                        , iSHISETSU_NO As String _
                                        , iSHISETSU_SHUBETSU As String)

        ' Insert order per run: for each month, correction rows come before the claim row, then at
        ' most one refund row, then the total row.
        Dim SQL_SEIKYU As String = ""
        ' SQL_KAGO keeps the corrections query text until da_KAGO is created from it. Nothing
        ' reads or changes it after that.
        Dim SQL_KAGO As String = ""
        ' SQL_TMP is the scratch buffer that both SELECT statements are built in. It is reset to
        ' "" before each build, and the finished text is copied into SQL_SEIKYU or SQL_KAGO, so
        ' the two queries never share text.
        Dim SQL_TMP As String = ""

        '戻り用
        Dim wrn_TTL As Integer = 0
        ' wrn_Chousei_TTL is the value written to the ttl column of the row being built. On a
        ' correction row it equals the negated subtotal. On a claim row it is the subtotal plus
        ' the offset carried in wrn_Sousai.
        Dim wrn_Chousei_TTL As Decimal = 0
        ' wrn_Col_b through wrn_Col_subttl hold the amounts of the single row being built. Each
        ' correction block and each claim block overwrites all of them before its INSERT text is
        ' assembled, so no figure from an earlier row reaches a later one.
        Dim wrn_Col_b As Decimal = 0
        Dim wrn_Col_a As Decimal = 0
        Dim wrn_Col_c As Decimal = 0
        Dim wrn_Col_d As Decimal = 0
        Dim wrn_Col_e As Decimal = 0
        Dim wrn_Col_f As Decimal = 0
        Dim wrn_Col_g As Decimal = 0
        Dim wrn_Col_subttl As Decimal = 0
        ' wrn_Sousai is the offset written to the sousai column. It is 0 on correction rows and
        ' equals the carried tmp_Sousai on claim rows.
        Dim wrn_Sousai As Decimal = 0

        '合計用
        Dim wrn_TTL_k As Decimal = 0
        ' The _k variables collect the yearly figures for the one total row written after the
        ' loop. wrn_chousei_ttl_k receives the ttl of every claim row plus every refunded
        ' correction amount. The subtotal total only ever receives claim subtotals.
        Dim wrn_chousei_ttl_k As Decimal = 0
        Dim wrn_Col_b_k As Decimal = 0
        Dim wrn_Col_a_k As Decimal = 0
        Dim wrn_Col_c_k As Decimal = 0
        Dim wrn_Col_d_k As Decimal = 0
        Dim wrn_Col_e_k As Decimal = 0
        Dim wrn_Col_f_k As Decimal = 0
        Dim wrn_Col_g_k As Decimal = 0
        Dim wrn_Col_subttl_k As Decimal = 0
        Dim wrn_Sousai_k As Decimal = 0

        ' tmp_Sousai has no initializer, so it starts at the Decimal default of 0. It carries a
        ' correction's negative subtotal from the correction block of a pass to the claim row
        ' written later in that same pass.
        Dim tmp_Sousai As Decimal

        Dim tmp_day As String           '請求対象日付（文字列）
        Dim tmp_Seikyu_day As Date      '請求日付（Date型）
        Dim tmp_SIKYU_day As Date       '過誤印刷日付（Date型）
        ' name_SIKYU_date is filled once from ndrShisetsuData and written, with quotes doubled, to
        ' v_shisetsu_name on every row kind. All rows of one run therefore show the same facility
        ' name.
        Dim name_SIKYU_date As String   '施設名

        Dim tmp_Ninteisho_No As String

        ' flg_ins is 0 before the loop, becomes 2 right after a correction row is written, and
        ' becomes 1 right after a claim row is written.
        Dim flg_ins As Integer   '処理 1:請求データの追加 2：過誤データの追加

        ' bNendo and eNendo first hold plain years and then YYYYMM integers. Only the YYYYMM form
        ' is used in the queries.
        Dim bNendo As Integer
        Dim eNendo As Integer
        Dim dtFrom As Date
        ' seirekiDate receives the fiscal-year label in era form and is written to v_nendo of
        ' every row.
        Dim seirekiDate As String
        ' wareki receives today's date in era form and is written to v_print_date of every row, so
        ' all rows built in one run carry the same print label.
        Dim wareki As String

        '戻入用
        Dim wrn_Col_ttl_s As Decimal = 0
        ' The _s variables collect refunded corrections for the single refund row. Only
        ' wrn_Col_chousei_ttl_s and wrn_Sousai_s are read when that row is built. The refund
        ' INSERT writes literal zeros for cnt and columns a to g rather than reading the other _s
        ' variables.
        Dim wrn_Col_chousei_ttl_s As Decimal = 0
        Dim wrn_Col_b_s As Decimal = 0
        Dim wrn_Col_a_s As Decimal = 0
        Dim wrn_Col_c_s As Decimal = 0
        Dim wrn_Col_d_s As Decimal = 0
        Dim wrn_Col_e_s As Decimal = 0
        Dim wrn_Col_f_s As Decimal = 0
        Dim wrn_Col_g_s As Decimal = 0
        Dim wrn_Col_subttl_s As Decimal = 0
        Dim wrn_Sousai_s As Decimal = 0

        ' IntShisetsuNo starts as the facility parameter. Each fetched correction or claim row
        ' replaces it with that row's shisetsu_no before its INSERT is built, and the refund and
        ' total rows reuse whatever value it holds last.
        Dim IntShisetsuNo As String
        ' hyouji is computed once per run by DSet from the facility's type code and then reused
        ' unchanged in every INSERT.
        Dim hyouji As String

        ' The fiscal year runs from April to March. iNENDO "2023" gives bNendo 202304 and eNendo
        ' 202403. CInt throws if iNENDO is not numeric.
        bNendo = CInt(iNENDO)
        ' eNendo is the following calendar year, because the last month of the fiscal year, March,
        ' falls in that year.
        eNendo = bNendo + 1

        bNendo = bNendo * 100 + 4
        eNendo = eNendo * 100 + 3

        ' With JapaneseCalendar set, "gg" prints the era name and "yy" prints the year within the
        ' era.
        Dim JAPANESE As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP")
        ' A CultureInfo created with New is writable, so its Calendar can be replaced. The stock
        ' ja-JP culture formats with the Gregorian calendar. Only ToString calls given JAPANESE
        ' use the era calendar. The Format calls later in the method use the current culture.
        JAPANESE.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        ' Left(202304, 4) is "2023", so dtFrom is April 1 of the fiscal year, and the era label
        ' for the year comes from that day.
        dtFrom = CDate(Left(bNendo, 4) & "/04/01") 'StartDayが開始

        ' The print-date label is today's date in era form.
        wareki = Today.ToString("ggyy年MM月dd日現在", JAPANESE)
        ' The fiscal-year label is taken from dtFrom. A claim month from January to March of the
        ' next calendar year therefore still shows the year in which the fiscal April falls.
        seirekiDate = dtFrom.ToString("ggyy年度", JAPANESE)
        tmp_Ninteisho_No = ""

        ' hyouji is written to v_shisetsu_shubetsu. ndrShisetsuData must already hold the current
        ' facility's row, because its SHISETSU_NAME is read below as well.
        hyouji = Module1.DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        name_SIKYU_date = ndrShisetsuData("SHISETSU_NAME").ToString

        '22/05/13　プリントが正しく動いていなかった点を修正 
        '印刷時に利用するパラメータを取り直し 
        IntShisetsuNo = iSHISETSU_NO

        ' Fill opens a closed connection itself and closes it again afterwards, so no explicit
        ' Open is needed.
        Dim ocnRece As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim ocnComm As New Npgsql.NpgsqlCommand
        ' SQL holds only the DELETE statement. Both SELECT statements are assembled in SQL_TMP
        ' instead.
        Dim SQL As String = ""

        ' 印刷処理：以前のワークデータをクリア 
        '2018.12.20︓AD_月別請求実績表ワーク抜け対応 
        SQL = New System.Text.StringBuilder().
            Append("DELETE FROM  rpt_getsujji_seikyu_jisseki").ToString
        ' Every row of the work table is cleared, for all facilities, in its own batch before the
        ' new rows are built. The report therefore shows only this run.
        Module1.Data_Koushin_Start()
        Module1.Data_Koushin(SQL)
        Module1.Data_Koushin_End()

        '印刷対象データ抽出用SQL編集 
        '抽出は、最後に登録した帳票に限る 

        SQL_TMP = ""
        ' Claims query. It returns one row per facility, month (SHIKYUTAISYO_DATE) and billing
        ' date, summing the child-level and facility-level detail tables.
        SQL_TMP = SQL_TMP & vbCrLf & " select  "
        SQL_TMP = SQL_TMP & vbCrLf & "     SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,SEIKYU_DATE  "
        ' The outer SUMs merge the child half and the facility half that share a facility, month
        ' and billing date. A month billed on two different dates stays as two rows, and the merge
        ' loop writes each of them as its own claim row.
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (cnt) as cnt_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_b) as col_b_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_a) as col_a_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_c) as col_c_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_d) as col_d_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_e) as col_e_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_f) as col_f_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_g) as col_g_s  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,sum (col_subttl) as col_subttl_s  "
        SQL_TMP = SQL_TMP & vbCrLf & " from  "
        SQL_TMP = SQL_TMP & vbCrLf & "     (  "
        SQL_TMP = SQL_TMP & vbCrLf & "         select  "
        SQL_TMP = SQL_TMP & vbCrLf & "             SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SEIKYU_DATE  "
        ' count(NINTEISHO_NO) counts detail rows whose certificate number is not NULL. After the
        ' latest-version join this is one row per certificate and month, unless several detail
        ' rows share the same certificate and han_no.
        SQL_TMP = SQL_TMP & vbCrLf & "             ,count (NINTEISHO_NO) as cnt  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (KOUTEIKAKAKU_JIDOU) as col_b  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (FUTAN_GAKU) as col_a  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (KYUHUGAKU_JIDOU) as col_c  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (ENCHOUGAKU_JIDOU) as col_d  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (ITIJIGAKU_JIDOU) as col_e  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (JYOSEIGAKU_JIDOU) as col_f  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (SONOTAGAKU_JIDOU) as col_g  "
        ' col_subttl sums SEIKYUGOUKEIGAKU_JIDOU. After the facility half is added, this is the
        ' claim subtotal that the refund test in the loop compares, as text, against the
        ' correction subtotal.
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (SEIKYUGOUKEIGAKU_JIDOU) as col_subttl  "
        SQL_TMP = SQL_TMP & vbCrLf & "         from  "
        SQL_TMP = SQL_TMP & vbCrLf & "             (  "
        SQL_TMP = SQL_TMP & vbCrLf & "                 select  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SEIKYU_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,NINTEISHO_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,KOUTEIKAKAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,FUTAN_GAKU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,KYUHUGAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,ENCHOUGAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,ITIJIGAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,JYOSEIGAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SONOTAGAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SEIKYUGOUKEIGAKU_JIDOU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                 from  ("
        ' The A suffixes keep the max_han key columns from clashing with the X columns of the same
        ' name. The unqualified names in the select above therefore resolve to X, which supplies
        ' the detail values of the latest version.
        SQL_TMP = SQL_TMP & vbCrLf & "                           select * from ("
        SQL_TMP = SQL_TMP & vbCrLf & "                               select "
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no        as shisetsu_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE  as SHIKYUTAISYO_DATEA"
        ' Only the latest han_no per facility, month and certificate number is kept. The join
        ' below fetches the detail row of that version, so earlier versions never reach the sums.
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , max(han_no)        as han_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , ninteisho_no       as ninteisho_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                               from "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       T_SEIKYUM_J_M "
        SQL_TMP = SQL_TMP & vbCrLf & "                               group by"
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , ninteisho_no"
        ' These conditions use only grouping columns, so in HAVING they drop whole groups, just as
        ' a WHERE would drop the same rows before grouping. Because the year and facility are
        ' checked here, the join below only sees keys from the requested fiscal year and facility.
        SQL_TMP = SQL_TMP & vbCrLf & "                               having"
        ' The bounds are inlined as six-digit text, so SHIKYUTAISYO_DATE is compared as a YYYYMM
        ' string. BETWEEN includes both end months.
        SQL_TMP = SQL_TMP & vbCrLf & "                                       SHIKYUTAISYO_DATE between '" & bNendo.ToString & "' and '" & eNendo.ToString & "'  "
        ' Single quotes are doubled so the facility number stays inside one SQL string literal.
        SQL_TMP = SQL_TMP & vbCrLf & "                                   and SHISETSU_NO = '" & Replace(iSHISETSU_NO, "'", "''") & "'  "
        SQL_TMP = SQL_TMP & vbCrLf & "                           ) as max_han"
        ' A row with no detail match would carry NULL in every X column. ER_FLG = 0 is then not
        ' true, so such a row is dropped.
        SQL_TMP = SQL_TMP & vbCrLf & "                           left join T_SEIKYUM_J_M AS X"
        SQL_TMP = SQL_TMP & vbCrLf & "                           on "
        SQL_TMP = SQL_TMP & vbCrLf & "                               max_han.shisetsu_noA       = X.shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.SHIKYUTAISYO_DATEA = X.SHIKYUTAISYO_DATE"
        ' han_no is part of the join so that only rows of the highest version match. Older
        ' versions of the same certificate are excluded at this join, not by any later filter.
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.han_noA            = X.han_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.ninteisho_noA      = X.ninteisho_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                       )  AS Y"
        SQL_TMP = SQL_TMP & vbCrLf & "                       where  "
        ' Only rows with ER_FLG = 0 and a billing date set count toward claims.
        SQL_TMP = SQL_TMP & vbCrLf & "                        ER_FLG = 0  "
        SQL_TMP = SQL_TMP & vbCrLf & "                   and  SEIKYU_DATE IS NOT NULL"
        SQL_TMP = SQL_TMP & vbCrLf & "             ) AS JIDOU_LIST  "
        SQL_TMP = SQL_TMP & vbCrLf & "         group by  "
        ' Grouping by billing date keeps a month that was billed on several dates split into one
        ' row per date inside each half, before the two halves are combined.
        SQL_TMP = SQL_TMP & vbCrLf & "             SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SEIKYU_DATE  "
        ' This is UNION, not UNION ALL, so a facility-level row identical in every column to a
        ' child-level row would be merged into one. The child half supplies the count and columns
        ' a, b, c and e. The facility half adds only d, f, g and the subtotal, and the outer query
        ' sums both halves per month and billing date.
        SQL_TMP = SQL_TMP & vbCrLf & "         union  "
        SQL_TMP = SQL_TMP & vbCrLf & "         select  "
        SQL_TMP = SQL_TMP & vbCrLf & "             SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SEIKYU_DATE  "
        ' The facility half supplies constant zeros for cnt and columns a, b, c and e so that its
        ' column list lines up, position by position, with the child half, as UNION requires.
        SQL_TMP = SQL_TMP & vbCrLf & "             ,0 as cnt  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,0 as col_b  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,0 as col_a  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,0 as col_c  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (ENCHOUGAKU_SISETSU) as col_d  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,0 as col_e  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (JYOSEIGAKU_SISETSU) as col_f  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (SONOTAGAKU_SISETSU) as col_g  "
        ' The facility-level subtotal is added to the child subtotal by the outer SUM, so
        ' col_subttl_s covers both levels for the month and billing date.
        SQL_TMP = SQL_TMP & vbCrLf & "             ,sum (SEIKYUGOUKEIGAKU_SISETU) as col_subttl  "
        SQL_TMP = SQL_TMP & vbCrLf & "         from  "
        SQL_TMP = SQL_TMP & vbCrLf & "             (  "
        SQL_TMP = SQL_TMP & vbCrLf & "                 select  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SEIKYU_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,ENCHOUGAKU_SISETSU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,JYOSEIGAKU_SISETSU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SONOTAGAKU_SISETSU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                     ,SEIKYUGOUKEIGAKU_SISETU  "
        SQL_TMP = SQL_TMP & vbCrLf & "                 from  ("
        SQL_TMP = SQL_TMP & vbCrLf & "                           select * from ("
        SQL_TMP = SQL_TMP & vbCrLf & "                               select "
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no          as shisetsu_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE    as SHIKYUTAISYO_DATEA"
        ' The facility-level table is keyed without a certificate number, so the latest han_no is
        ' taken per facility and month.
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , max(han_no)          as han_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                               from "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       T_SEIKYUM_S_M "
        SQL_TMP = SQL_TMP & vbCrLf & "                               group by"
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                               having"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       SHIKYUTAISYO_DATE between '" & bNendo.ToString & "' and '" & eNendo.ToString & "'  "
        ' Each half filters its own table by facility and month range. These conditions appear
        ' four times in total, twice in this query and twice in the corrections query, and a
        ' change to the bounds or the facility filter has to be made in every place to keep the
        ' two lists aligned.
        SQL_TMP = SQL_TMP & vbCrLf & "                                   and SHISETSU_NO = '" & Replace(iSHISETSU_NO, "'", "''") & "'  "
        SQL_TMP = SQL_TMP & vbCrLf & "                           ) as max_han"
        SQL_TMP = SQL_TMP & vbCrLf & "                           left join T_SEIKYUM_S_M AS X"
        SQL_TMP = SQL_TMP & vbCrLf & "                           on "
        SQL_TMP = SQL_TMP & vbCrLf & "                               max_han.shisetsu_noA       = X.shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.SHIKYUTAISYO_DATEA = X.SHIKYUTAISYO_DATE"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.han_noA            = X.han_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                       )  AS Y"
        SQL_TMP = SQL_TMP & vbCrLf & "                       where  "
        SQL_TMP = SQL_TMP & vbCrLf & "                        ER_FLG = 0  "
        ' Facility-level rows have to pass the same ER_FLG = 0 and billing-date conditions as
        ' child-level rows before their amounts are summed.
        SQL_TMP = SQL_TMP & vbCrLf & "                   and  SEIKYU_DATE IS NOT NULL"
        SQL_TMP = SQL_TMP & vbCrLf & "             ) AS SISETU_LIST  "
        SQL_TMP = SQL_TMP & vbCrLf & "         group by  "
        SQL_TMP = SQL_TMP & vbCrLf & "             SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "             ,SEIKYU_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ) AS SEIKYU  "
        SQL_TMP = SQL_TMP & vbCrLf & " group by  "
        ' The outer grouping uses the same three keys as each half. Because the facility is fixed
        ' by the filters, the result is one row per month and billing date.
        SQL_TMP = SQL_TMP & vbCrLf & "     SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,SEIKYU_DATE  "
        ' The merge loop below walks this list and the correction list in step. It relies on both
        ' being sorted by month in ascending order.
        SQL_TMP = SQL_TMP & vbCrLf & " order by  "
        SQL_TMP = SQL_TMP & vbCrLf & "     SHISETSU_NO  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "     ,SEIKYU_DATE "

        ' da_SEIKYU is created from the text held here. SQL_SEIKYU is later reassigned to each
        ' INSERT statement. This does not alter the query already handed to the adapter, because a
        ' String is never modified in place.
        SQL_SEIKYU = SQL_TMP

        '--------------------------------------------------------------------------
        ' 処理対象の施設の「過誤請求確定」のデータ取得
        '--------------------------------------------------------------------------

        SQL_TMP = ""

        ' Corrections query. It has the same shape as the claims query, but KAGOPRINT_DATE is part
        ' of every key, rows are filtered on KAGO_FLG = 1, and there is no ER_FLG or billing-date
        ' filter.
        SQL_TMP = SQL_TMP & vbCrLf & "select "
        SQL_TMP = SQL_TMP & vbCrLf & "   SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,SEIKYU_DATE "
        ' KAGOPRINT_DATE appears in every select and GROUP BY of this query. Two corrections of
        ' the same month printed on different dates therefore come back as separate rows and
        ' become separate correction rows.
        SQL_TMP = SQL_TMP & vbCrLf & "   ,KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( cnt)                  as cnt_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_b)                as col_b_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_a)                as col_a_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_c)                as col_c_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_d)                as col_d_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_e)                as col_e_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_f)                as col_f_k "
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_g)                as col_g_k "
        ' col_subttl_k comes back positive as summed. The loop negates it when building the
        ' correction row, but the refund test compares the unnegated text of this column.
        SQL_TMP = SQL_TMP & vbCrLf & "   ,sum( col_subttl)           as col_subttl_k "
        SQL_TMP = SQL_TMP & vbCrLf & "from( "
        SQL_TMP = SQL_TMP & vbCrLf & "   select "
        SQL_TMP = SQL_TMP & vbCrLf & "        SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,KAGOPRINT_DATE "
        ' cnt counts the certificates of the latest version for each print date. The loop negates
        ' it so that it reduces the yearly count.
        SQL_TMP = SQL_TMP & vbCrLf & "       ,count(NINTEISHO_NO)                as cnt                 "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(KOUTEIKAKAKU_JIDOU)            as col_b "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(FUTAN_GAKU)                    as col_a "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(KYUHUGAKU_JIDOU)               as col_c "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(ENCHOUGAKU_JIDOU)              as col_d "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(ITIJIGAKU_JIDOU)               as col_e "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(JYOSEIGAKU_JIDOU)              as col_f "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(SONOTAGAKU_JIDOU)              as col_g "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(SEIKYUGOUKEIGAKU_JIDOU)        as col_subttl "
        SQL_TMP = SQL_TMP & vbCrLf & "   from( "
        SQL_TMP = SQL_TMP & vbCrLf & "        select "
        SQL_TMP = SQL_TMP & vbCrLf & "                 SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,NINTEISHO_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KOUTEIKAKAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,FUTAN_GAKU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KYUHUGAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,ENCHOUGAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,ITIJIGAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                 "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,JYOSEIGAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SONOTAGAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYUGOUKEIGAKU_JIDOU "
        SQL_TMP = SQL_TMP & vbCrLf & "                 from  ("
        SQL_TMP = SQL_TMP & vbCrLf & "                           select * from ("
        SQL_TMP = SQL_TMP & vbCrLf & "                               select "
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no        as shisetsu_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE  as SHIKYUTAISYO_DATEA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , KAGOPRINT_DATE     as KAGOPRINT_DATEA"
        ' The latest version is chosen per facility, month, print date and certificate. A
        ' certificate corrected on two print dates therefore contributes to both correction rows.
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , max(han_no)        as han_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , ninteisho_no       as ninteisho_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                               from "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       T_SEIKYUM_J_M "
        SQL_TMP = SQL_TMP & vbCrLf & "                               group by"
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , ninteisho_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                               having"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       SHIKYUTAISYO_DATE between '" & bNendo.ToString & "' and '" & eNendo.ToString & "'  "
        SQL_TMP = SQL_TMP & vbCrLf & "                                   and SHISETSU_NO = '" & Replace(iSHISETSU_NO, "'", "''") & "'  "
        SQL_TMP = SQL_TMP & vbCrLf & "                           ) as max_han"
        SQL_TMP = SQL_TMP & vbCrLf & "                           left join T_SEIKYUM_J_M AS X"
        SQL_TMP = SQL_TMP & vbCrLf & "                           on "
        SQL_TMP = SQL_TMP & vbCrLf & "                               max_han.shisetsu_noA       = X.shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.SHIKYUTAISYO_DATEA = X.SHIKYUTAISYO_DATE"
        ' Each correction print date keeps its own latest version. Detail rows with a NULL print
        ' date find no match under "=", and the KAGO_FLG = 1 test then drops the unmatched row.
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.KAGOPRINT_DATEA       = X.KAGOPRINT_DATE"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.han_noA            = X.han_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.ninteisho_noA      = X.ninteisho_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                       )  AS Y"
        SQL_TMP = SQL_TMP & vbCrLf & "                       where  "
        SQL_TMP = SQL_TMP & vbCrLf & "                       KAGO_FLG = 1  "
        SQL_TMP = SQL_TMP & vbCrLf & "   ) AS JIDOU_LIST "
        SQL_TMP = SQL_TMP & vbCrLf & "   group by "
        SQL_TMP = SQL_TMP & vbCrLf & "                 SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "union "
        SQL_TMP = SQL_TMP & vbCrLf & "   select "
        SQL_TMP = SQL_TMP & vbCrLf & "        SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,0                                  as cnt                 "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,0                                  as col_b "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,0                                  as col_a "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,0                                  as col_c "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(ENCHOUGAKU_SISETSU)            as col_d "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,0                                  as col_e "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(JYOSEIGAKU_SISETSU)            as col_f "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(SONOTAGAKU_SISETSU)            as col_g "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,sum(SEIKYUGOUKEIGAKU_SISETU)       as col_subttl "
        SQL_TMP = SQL_TMP & vbCrLf & "   from( "
        SQL_TMP = SQL_TMP & vbCrLf & "        select "
        SQL_TMP = SQL_TMP & vbCrLf & "                 SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,ENCHOUGAKU_SISETSU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,JYOSEIGAKU_SISETSU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SONOTAGAKU_SISETSU "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYUGOUKEIGAKU_SISETU "
        SQL_TMP = SQL_TMP & vbCrLf & "                 from  ("
        SQL_TMP = SQL_TMP & vbCrLf & "                           select * from ("
        SQL_TMP = SQL_TMP & vbCrLf & "                               select "
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no           as shisetsu_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE     as SHIKYUTAISYO_DATEA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , KAGOPRINT_DATE        as KAGOPRINT_DATEA"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , max(han_no)           as han_noA"
        SQL_TMP = SQL_TMP & vbCrLf & "                               from "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       T_SEIKYUM_S_M "
        SQL_TMP = SQL_TMP & vbCrLf & "                               group by"
        SQL_TMP = SQL_TMP & vbCrLf & "                                         shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , SHIKYUTAISYO_DATE  "
        SQL_TMP = SQL_TMP & vbCrLf & "                                       , KAGOPRINT_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                               having"
        SQL_TMP = SQL_TMP & vbCrLf & "                                       SHIKYUTAISYO_DATE between '" & bNendo.ToString & "' and '" & eNendo.ToString & "'  "
        SQL_TMP = SQL_TMP & vbCrLf & "                                   and SHISETSU_NO = '" & Replace(iSHISETSU_NO, "'", "''") & "'  "
        SQL_TMP = SQL_TMP & vbCrLf & "                           ) as max_han"
        SQL_TMP = SQL_TMP & vbCrLf & "                           left join T_SEIKYUM_S_M AS X"
        SQL_TMP = SQL_TMP & vbCrLf & "                           on "
        SQL_TMP = SQL_TMP & vbCrLf & "                               max_han.shisetsu_noA       = X.shisetsu_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.SHIKYUTAISYO_DATEA = X.SHIKYUTAISYO_DATE"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.KAGOPRINT_DATEA       = X.KAGOPRINT_DATE"
        SQL_TMP = SQL_TMP & vbCrLf & "                           and max_han.han_noA            = X.han_no"
        SQL_TMP = SQL_TMP & vbCrLf & "                       )  AS Y"
        SQL_TMP = SQL_TMP & vbCrLf & "                       where  "
        SQL_TMP = SQL_TMP & vbCrLf & "                       KAGO_FLG = 1  "
        SQL_TMP = SQL_TMP & vbCrLf & "   ) AS SISETU_LIST "
        SQL_TMP = SQL_TMP & vbCrLf & "   group by "
        SQL_TMP = SQL_TMP & vbCrLf & "        SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "       ,KAGOPRINT_DATE "
        ' KAGO is the union of the child and facility halves. The outer query sums them per
        ' facility, month, billing date and print date.
        SQL_TMP = SQL_TMP & vbCrLf & "   ) AS KAGO "
        SQL_TMP = SQL_TMP & vbCrLf & "   group by "
        SQL_TMP = SQL_TMP & vbCrLf & "                 SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KAGOPRINT_DATE "
        ' Within one month, corrections come back ordered by billing date and then by print date.
        ' The merge loop writes them in that order, one per pass.
        SQL_TMP = SQL_TMP & vbCrLf & "        order by "
        SQL_TMP = SQL_TMP & vbCrLf & "                 SHISETSU_NO "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SHIKYUTAISYO_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,SEIKYU_DATE "
        SQL_TMP = SQL_TMP & vbCrLf & "                ,KAGOPRINT_DATE "

        SQL_KAGO = SQL_TMP

        Dim seikyuData As New DataSet
        Dim kagoData As New DataSet

        ' Both adapters use ocnRece. Each Fill runs once, the claims read first and the
        ' corrections read second.
        Dim da_SEIKYU As New Npgsql.NpgsqlDataAdapter(SQL_SEIKYU, ocnRece)

        Dim da_KAGO As New Npgsql.NpgsqlDataAdapter(SQL_KAGO, ocnRece)

        ' Both lists are loaded fully into memory. The merge below reads them by row position.
        da_SEIKYU.Fill(seikyuData, "SUM_SEIKYU")
        ' Each DataSet receives a single table, so the code below reaches it as Tables(0) and not
        ' by the names given here.
        da_KAGO.Fill(kagoData, "SUM_KAGO")

        ' kago turns True the first time a correction is booked as a refund and is never set back
        ' to False. One refunded correction is therefore enough for the refund row to be written
        ' after the loop.
        Dim kago As Boolean = False     '戻入対象の過誤が有るか

        ' flg_ins stays 0 only until the first row is written.
        flg_ins = 0

        ' With no confirmed claim rows nothing is inserted: no corrections, no refund and no total
        ' row. The work table then stays empty after the DELETE.
        If seikyuData.Tables(0).Rows.Count > 0 Then
            ' seikyu is the For variable over claim rows. j and k keep their values across passes,
            ' so the corrections list is walked once, alongside the claims.
            Dim seikyu As Integer
            Dim j As Integer
            ' j indexes the next correction row to write. k becomes 1 once the last correction has
            ' been taken.
            Dim k As Integer   '過誤データの現在位置（1:過誤データを全て処理済 0:未処理あり）
            seikyu = 0 : j = 0 : k = 0

            ' Trace: claims for 202304 (subtotal 500,000) and 202305 (480,000), and one correction
            ' for 202304 with subtotal 30,000 and count 3 that is not refunded. Pass 0 writes the
            ' correction with cnt -3, keeps -30,000 in tmp_Sousai and sets k to 1. It then writes
            ' the 202304 claim with sousai -30,000 and ttl 470,000. Pass 1 skips the correction
            ' block and writes 202305 with ttl 480,000. The total row gets subtotal 980,000,
            ' sousai -30,000 and ttl 950,000.
            For seikyu = 0 To seikyuData.Tables(0).Rows.Count - 1
                ' The offset is reset on every pass so it never carries from one month's claim row
                ' to the next.
                tmp_Sousai = 0

                '過誤が存在する場合にのみ
                '⇒請求データより過誤データが先に存在してしまうと、INSERTの順番が逆になってしまう為 
                '⇒処理日付が一致している場合には、先に過誤データを登録する。

                If kagoData.Tables(0).Rows.Count > 0 AndAlso k = 0 AndAlso (Trim("" & seikyuData.Tables(0).Rows(seikyu)("Shikyutaisyo_date")) = Trim("" & kagoData.Tables(0).Rows(j)("Shikyutaisyo_date")) _
                    Or Trim("" & seikyuData.Tables(0).Rows(seikyu)("Shikyutaisyo_date")) > Trim("" & kagoData.Tables(0).Rows(j)("Shikyutaisyo_date"))) Then

                    ' The block is entered when the pending correction's month equals or precedes
                    ' this claim's month. The months are compared as trimmed text, and for
                    ' six-digit YYYYMM values this follows month order. AndAlso stops Rows(j) from
                    ' being read when the corrections list is empty or finished. The block runs at
                    ' most once per pass, so a second correction for the same month is written on
                    ' the next pass, before the next claim row. Corrections still pending after
                    ' the last claim row are not written.
                    IntShisetsuNo = kagoData.Tables(0).Rows(j)("shisetsu_no")
                    tmp_day = kagoData.Tables(0).Rows(j)("Shikyutaisyo_date")
                    ' Assigning DBNull to the Date variable throws InvalidCastException, so every
                    ' correction that reaches this point has to carry a billing date.
                    tmp_Seikyu_day = kagoData.Tables(0).Rows(j)("Seikyu_date")
                    ' IIf evaluates both arguments. When KAGOPRINT_DATE is DBNull, the text
                    ' "1900/01/01" is converted to Date on assignment.
                    tmp_SIKYU_day = IIf(IsDBNull(kagoData.Tables(0).Rows(j)("KAGOPRINT_DATE")), "1900/01/01", kagoData.Tables(0).Rows(j)("KAGOPRINT_DATE"))

                    tmp_Ninteisho_No = ""

                    ' Correction figures are stored negated so they read as deductions. Cnt_k 3
                    ' becomes -3, and Col_b_k 12000 becomes -12000.
                    wrn_TTL = kagoData.Tables(0).Rows(j)("Cnt_k") * -1
                    ' "" & value turns DBNull into an empty string, and Val("") is 0, so a column
                    ' whose SUM saw no values becomes 0. Val also stops reading at the first
                    ' character that is not part of a number.
                    wrn_Col_b = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_b_k"))) * -1
                    wrn_Col_a = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_a_k"))) * -1
                    wrn_Col_c = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_c_k"))) * -1
                    wrn_Col_d = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_d_k"))) * -1
                    wrn_Col_e = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_e_k"))) * -1
                    wrn_Col_f = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_f_k"))) * -1
                    wrn_Col_g = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_g_k"))) * -1
                    wrn_Col_subttl = Val(Trim("" & kagoData.Tables(0).Rows(j)("Col_subttl_k"))) * -1

                    ' The correction row carries no offset itself. Its negative subtotal is held
                    ' in tmp_Sousai for the claim row below or for the refund path.
                    wrn_Sousai = 0

                    ' The negated subtotal is stored as the numeric ttl of the correction row,
                    ' even though its display column shows " - ". A correction subtotal of 30,000
                    ' stores a ttl of -30,000.
                    wrn_Chousei_TTL = wrn_Col_subttl
                    tmp_Sousai = wrn_Chousei_TTL

                    ' Every INSERT in this method lists the same 37 columns: 19 raw values, from
                    ' the key through sousai, then 18 display strings prefixed v_. The VALUES list
                    ' that follows has to keep exactly that order and count, or values land in the
                    ' wrong columns.
                    SQL_SEIKYU = ""
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " INSERT INTO rpt_getsujji_seikyu_jisseki("
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "   rpt_getsujji_seikyu_jisseki_pk"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_no"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , row_flg"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shikyutaisyo_date"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , seikyu_date"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , datatype"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , kagoprint_date"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_name"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , cnt"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , ttl"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_b"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_a"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_c"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_d"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_e"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_f"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_g"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_subttl"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , sousai"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_print_date           "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_nendo                "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_shubetsu    "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_name        "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shikyutaisyo_date    "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_seikyu_date          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_datatype             "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_cnt            "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_ttl            "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_b          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_a          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_c          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_d          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_e          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_f          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_g          "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_subttl     "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_sousai         "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " )"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "     VALUES ("
                    ' nextval takes a fresh key from the sequence for every row. Within this run
                    ' the keys increase in the order the INSERTs execute.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  nextval('rpt_getsujji_seikyu_jisseki_rpt_getsujji_seikyu_jisseki_pk_seq') "
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(IntShisetsuNo, "'", "''") & "'"
                    ' row_flg 5 with datatype 1 marks a correction row. Claim rows use row_flg 5
                    ' with datatype 0, the refund row uses row_flg 9 with datatype 2, and the
                    ' total row uses row_flg 0 with datatype 9.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 5
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(tmp_day, "'", "''") & "'"
                    ' The billing date is inlined as year/month/day text. Any time-of-day part of
                    ' the Date is dropped.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Seikyu_day, "yyyy/MM/dd") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 1
                    ' The correction print date goes to kagoprint_date in the same form. Claim
                    ' rows write NULL to this column instead.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_SIKYU_day, "yyyy/MM/dd") & "'"
                    ' shisetsu_name receives tmp_Ninteisho_No, which is always empty here. The
                    ' facility name is carried by v_shisetsu_name.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & tmp_Ninteisho_No & "'"
                    ' cnt receives the negated count as an Integer, so a count of 3 is inlined as
                    ' the text -3.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_TTL
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Chousei_TTL
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_b
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_a
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_c
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_d
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_e
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_f
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_g
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_subttl
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Sousai
                    ' wareki and seirekiDate are the same for every row of the run. They are built
                    ' from format patterns, not from table data.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & wareki & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & seirekiDate & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(hyouji, "'", "''") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(name_SIKYU_date, "'", "''") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(YYYYMMToJapaneseDate(tmp_day), "'", "''") & "'"
                    ' Correction rows show the print date in era form. Claim rows show the billing
                    ' date instead.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & dateToJapaneseDate(tmp_SIKYU_day) & "'"
                    ' v_datatype receives the label 過誤, the text form of datatype 1.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "過誤" & "'"
                    ' Format with "###,###,##0" turns -12000 into "-12,000" and 0 into "0", and
                    ' rounds fractions away.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_TTL, "###,###,##0") & "'"
                    ' The correction row shows " - " for ttl, subtotal and sousai. Its money
                    ' appears only through the offset on the claim row or through the refund row.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                    ' Columns a to g display their negated amounts, for example -12,000. Ttl,
                    ' subtotal and sousai show " - " on this row.
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_b, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_a, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_c, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_d, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_e, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_f, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_g, "###,###,##0") & "'"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " );"

                    '■請求明細取得にて取得した金額の保持変数
                    Call Data_Koushin_Start()
                    ' On failure the method returns at once. Rows from earlier batches stay in the
                    ' work table, and no refund or total row is written.
                    If Data_Koushin(SQL_SEIKYU) = False Then
                        ' Data_Koushin_End is reached only on the success branch. A False result
                        ' from Data_Koushin leaves the method without calling it, and the same
                        ' pattern follows every later INSERT.
                        Exit Sub
                    Else
                        Call Data_Koushin_End()

                    End If

                    ' Correction rows add their negated count and their columns a to g to the
                    ' yearly totals, but nothing to the ttl and subtotal totals. Their money
                    ' reaches ttl only through the offset on the next claim row or through the
                    ' refund path below.
                    wrn_TTL_k = wrn_TTL_k + wrn_TTL
                    wrn_chousei_ttl_k = wrn_chousei_ttl_k + 0
                    wrn_Col_b_k = wrn_Col_b_k + wrn_Col_b
                    wrn_Col_a_k = wrn_Col_a_k + wrn_Col_a
                    wrn_Col_c_k = wrn_Col_c_k + wrn_Col_c
                    wrn_Col_d_k = wrn_Col_d_k + wrn_Col_d
                    wrn_Col_e_k = wrn_Col_e_k + wrn_Col_e
                    wrn_Col_f_k = wrn_Col_f_k + wrn_Col_f
                    wrn_Col_g_k = wrn_Col_g_k + wrn_Col_g
                    wrn_Col_subttl_k = wrn_Col_subttl_k + 0
                    wrn_Sousai_k = wrn_Sousai_k + wrn_Sousai

                    ' flg_ins 2 marks that the most recent INSERT was a correction row.
                    flg_ins = 2

                    ' Decides whether the correction is booked as a refund (戻入) or offset against
                    ' the claim row written next in this pass. Both tests compare text, not
                    ' numbers or dates: "10000" < "9000" is True because "1" sorts before "9". The
                    ' second test compares the billing date and the correction print date as the
                    ' current culture renders them. When either test holds, the correction's
                    ' negative subtotal moves out of tmp_Sousai into the refund sums and the
                    ' yearly totals.
                    If Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_subttl_s")) < Trim("" & kagoData.Tables(0).Rows(j)("Col_subttl_k")) _
                        Or Trim("" & seikyuData.Tables(0).Rows(seikyu)("Seikyu_date")) < Trim("" & kagoData.Tables(0).Rows(j)("KAGOPRINT_DATE")) Then

                        '戻入データ
                        wrn_Col_ttl_s = wrn_Col_ttl_s + 0
                        ' Only the ttl and sousai refund sums change. The other lines add 0.
                        wrn_Col_chousei_ttl_s = wrn_Col_chousei_ttl_s + tmp_Sousai
                        ' Example: a refunded correction with subtotal 30,000 leaves tmp_Sousai at
                        ' -30,000 at this point. Both wrn_Col_chousei_ttl_s and wrn_Sousai_s fall
                        ' by 30,000, and the refund row later shows ttl -30,000 and sousai
                        ' -30,000.
                        wrn_Col_b_s = wrn_Col_b_s + 0
                        wrn_Col_a_s = wrn_Col_a_s + 0
                        wrn_Col_c_s = wrn_Col_c_s + 0
                        wrn_Col_d_s = wrn_Col_d_s + 0
                        wrn_Col_e_s = wrn_Col_e_s + 0
                        wrn_Col_f_s = wrn_Col_f_s + 0
                        wrn_Col_g_s = wrn_Col_g_s + 0
                        wrn_Col_subttl_s = wrn_Col_subttl_s + 0
                        wrn_Sousai_s = wrn_Sousai_s + tmp_Sousai

                        ' kago is set here, not inferred from the refund sums. The refund row is
                        ' therefore written even when the refunded amounts add up to 0.
                        kago = True

                        wrn_TTL_k = wrn_TTL_k + 0
                        ' The refunded amount enters the yearly ttl and sousai totals here, which
                        ' keeps total ttl equal to total subtotal plus total sousai.
                        wrn_chousei_ttl_k = wrn_chousei_ttl_k + tmp_Sousai
                        wrn_Col_b_k = wrn_Col_b_k + 0
                        wrn_Col_a_k = wrn_Col_a_k + 0
                        wrn_Col_c_k = wrn_Col_c_k + 0
                        wrn_Col_d_k = wrn_Col_d_k + 0
                        wrn_Col_e_k = wrn_Col_e_k + 0
                        wrn_Col_f_k = wrn_Col_f_k + 0
                        wrn_Col_g_k = wrn_Col_g_k + 0
                        ' At this point the refunded amount is held in both the refund sums and
                        ' the yearly totals, and it will not reach any claim row.
                        wrn_Sousai_k = wrn_Sousai_k + tmp_Sousai

                        ' tmp_Sousai is cleared so that the claim row written next in this pass
                        ' gets no offset for a correction that has already been refunded.
                        tmp_Sousai = 0

                    End If
                    '■過誤データ

                    If j < kagoData.Tables(0).Rows.Count - 1 Then
                        ' j moves on only after the current correction has been written. The next
                        ' pass compares that next correction's month with the next claim row.
                        j = j + 1
                    Else
                        ' k = 1 keeps the block from running again. j stays on the last index, so
                        ' without this flag the last correction would be tested and written again
                        ' on every later pass.
                        k = 1
                    End If
                End If

                '請求データ
                IntShisetsuNo = seikyuData.Tables(0).Rows(seikyu)("shisetsu_no")
                ' tmp_day is the month as YYYYMM text. It is written to shikyutaisyo_date and,
                ' through YYYYMMToJapaneseDate, to v_shikyutaisyo_date.
                tmp_day = seikyuData.Tables(0).Rows(seikyu)("Shikyutaisyo_date")
                ' Both halves of the claims query exclude NULL billing dates, so this conversion
                ' to Date always has a value.
                tmp_Seikyu_day = seikyuData.Tables(0).Rows(seikyu)("Seikyu_date")

                tmp_Ninteisho_No = ""

                ' Cnt_s arrives as a database numeric and is narrowed to Integer on assignment. A
                ' value outside the Integer range would throw OverflowException.
                wrn_TTL = seikyuData.Tables(0).Rows(seikyu)("Cnt_s")

                ' Val returns a Double, so each amount passes through Double before it is stored
                ' in a Decimal variable.
                wrn_Col_b = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_b_s")))
                wrn_Col_a = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_a_s")))
                wrn_Col_c = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_c_s")))
                wrn_Col_d = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_d_s")))
                wrn_Col_e = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_e_s")))
                wrn_Col_f = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_f_s")))
                wrn_Col_g = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_g_s")))
                ' The subtotal is kept as claimed. The correction offset is applied to ttl, not to
                ' this column, so col_subttl shows the amount before any deduction.
                wrn_Col_subttl = Val(Trim("" & seikyuData.Tables(0).Rows(seikyu)("Col_subttl_s")))

                ' tmp_Sousai is reset to 0 at the top of each pass. A nonzero offset can therefore
                ' only come from a correction written earlier in this same pass whose refund test
                ' failed.
                wrn_Sousai = tmp_Sousai

                ' Worked example: a claim subtotal of 500,000 with a 30,000 correction offset here
                ' gives sousai -30,000 and ttl 470,000. With no offset, ttl equals the subtotal.
                wrn_Chousei_TTL = wrn_Col_subttl + wrn_Sousai

                ' This INSERT differs from the correction INSERT in datatype, kagoprint_date, the
                ' date shown in v_seikyu_date, the label, and the ttl, subtotal and sousai
                ' displays, which here show numbers instead of " - ".
                SQL_SEIKYU = ""
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " INSERT INTO rpt_getsujji_seikyu_jisseki("
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "   rpt_getsujji_seikyu_jisseki_pk"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_no"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , row_flg"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shikyutaisyo_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , seikyu_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , datatype"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , kagoprint_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_name"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , cnt"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , ttl"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_b"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_a"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_c"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_d"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_e"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_f"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_g"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_subttl"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , sousai"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_print_date           "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_nendo                "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_shubetsu    "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_name        "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shikyutaisyo_date    "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_seikyu_date          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_datatype             "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_cnt            "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_ttl            "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_b          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_a          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_c          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_d          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_e          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_f          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_g          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_subttl     "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_sousai         "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " )"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "     VALUES ("
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  nextval('rpt_getsujji_seikyu_jisseki_rpt_getsujji_seikyu_jisseki_pk_seq') "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(IntShisetsuNo, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 5
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(tmp_day, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Seikyu_day, "yyyy/MM/dd") & "'"
                ' datatype 0 marks a claim row, and it has no correction print date.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & tmp_Ninteisho_No & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_TTL
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Chousei_TTL
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_b
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_a
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_c
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_d
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_e
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_f
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_g
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_subttl
                ' sousai is negative when an unrefunded correction was written earlier in this
                ' same pass. Otherwise it is 0.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Sousai
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & wareki & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & seirekiDate & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(hyouji, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(name_SIKYU_date, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(YYYYMMToJapaneseDate(tmp_day), "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & dateToJapaneseDate(tmp_Seikyu_day) & "'"
                ' v_datatype receives 請求, the text form of datatype 0.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "請求" & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_TTL, "###,###,##0") & "'"
                ' The claim row displays its net ttl, while v_col_subttl shows the amount before
                ' the deduction and v_sousai shows the deduction itself.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Chousei_TTL, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_b, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_a, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_c, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_d, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_e, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_f, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_g, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_subttl, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Sousai, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " );"

                '■請求明細取得にて取得した金額の保持変数
                Call Data_Koushin_Start()
                If Data_Koushin(SQL_SEIKYU) = False Then
                    Exit Sub
                Else
                    Call Data_Koushin_End()
                End If

                ' Claim counts are added as they are, and correction counts were added negated, so
                ' the total cnt is a net count. Claims of 10 and 12 with a correction of 3 give
                ' 19.
                wrn_TTL_k = wrn_TTL_k + wrn_TTL
                ' The claim ttl already includes any same-pass offset. Offsets therefore reach the
                ' yearly ttl here, refunded amounts reached it in the refund branch, and each
                ' correction subtotal enters wrn_chousei_ttl_k exactly once.
                wrn_chousei_ttl_k = wrn_chousei_ttl_k + wrn_Chousei_TTL
                wrn_Col_b_k = wrn_Col_b_k + wrn_Col_b
                wrn_Col_a_k = wrn_Col_a_k + wrn_Col_a
                wrn_Col_c_k = wrn_Col_c_k + wrn_Col_c
                wrn_Col_d_k = wrn_Col_d_k + wrn_Col_d
                wrn_Col_e_k = wrn_Col_e_k + wrn_Col_e
                wrn_Col_f_k = wrn_Col_f_k + wrn_Col_f
                wrn_Col_g_k = wrn_Col_g_k + wrn_Col_g
                ' Only claim subtotals reach wrn_Col_subttl_k. Correction rows add 0 to it.
                wrn_Col_subttl_k = wrn_Col_subttl_k + wrn_Col_subttl
                wrn_Sousai_k = wrn_Sousai_k + wrn_Sousai
                ' Every pass ends by setting flg_ins to 1. After the loop it is 1, so only kago
                ' decides whether the refund row is written.
                flg_ins = 1
            Next

            '過誤がある場合は戻入データを追加
            If flg_ins = 2 Or kago Then

                ' The refund row is written once, after all claim rows. It holds the sums of every
                ' correction that the refund test booked during the run, whichever month each
                ' correction belonged to.
                SQL_SEIKYU = ""
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " INSERT INTO rpt_getsujji_seikyu_jisseki("
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "   rpt_getsujji_seikyu_jisseki_pk"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_no"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , row_flg"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shikyutaisyo_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , seikyu_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , datatype"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , kagoprint_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_name"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , cnt"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , ttl"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_b"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_a"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_c"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_d"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_e"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_f"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_g"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_subttl"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , sousai"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_print_date           "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_nendo                "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_shubetsu    "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_name        "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shikyutaisyo_date    "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_seikyu_date          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_datatype             "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_cnt            "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_ttl            "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_b          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_a          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_c          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_d          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_e          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_f          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_g          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_subttl     "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_sousai         "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " )"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "     VALUES ("
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  nextval('rpt_getsujji_seikyu_jisseki_rpt_getsujji_seikyu_jisseki_pk_seq') "
                ' This takes the facility number of the last row written.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(IntShisetsuNo, "'", "''") & "'"
                ' row_flg 9 and datatype 2 mark the refund row. Its month, billing date and print
                ' date are NULL because it sums corrections from any month.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 9
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , Null"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , Null"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 2
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , Null"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & tmp_Ninteisho_No & "'"
                ' cnt and columns a to g are 0 here and display as " - ". Only ttl and sousai
                ' carry the refunded amount, and both are negative.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                ' Two refunded corrections with subtotals 30,000 and 12,000 give -42,000 here, and
                ' the same value again in sousai.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_chousei_ttl_s
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Sousai_s
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & wareki & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & seirekiDate & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(hyouji, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(name_SIKYU_date, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '年月
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '請求日付
                ' v_datatype receives 戻入, the text form of datatype 2.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "戻入" & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '人数
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_chousei_ttl_s, "###,###,##0") & "'" '合計金額
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Sousai_s, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " );"

                Call Data_Koushin_Start()
                If Data_Koushin(SQL_SEIKYU) = False Then
                    Exit Sub
                Else
                    Call Data_Koushin_End()
                End If
            End If

            '合計データ

            SQL_SEIKYU = ""
            ' The total row is written whenever at least one claim row exists, whether or not a
            ' refund row was written.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " INSERT INTO rpt_getsujji_seikyu_jisseki("
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "   rpt_getsujji_seikyu_jisseki_pk"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_no"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , row_flg"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shikyutaisyo_date"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , seikyu_date"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , datatype"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , kagoprint_date"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_name"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , cnt"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , ttl"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_b"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_a"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_c"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_d"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_e"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_f"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_g"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_subttl"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , sousai"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_print_date           "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_nendo                "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_shubetsu    "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_name        "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shikyutaisyo_date    "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_seikyu_date          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_datatype             "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_cnt            "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_ttl            "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_b          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_a          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_c          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_d          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_e          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_f          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_g          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_subttl     "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_sousai         "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " )"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "     VALUES ("
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  nextval('rpt_getsujji_seikyu_jisseki_rpt_getsujji_seikyu_jisseki_pk_seq') "
            ' IntShisetsuNo now holds the shisetsu_no of the last claim row, because every pass
            ' ends with its claim row.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(IntShisetsuNo, "'", "''") & "'"
            ' The total row has row_flg 0 and datatype 9, with NULL month and billing date, which
            ' display as " - ".
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 9
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & tmp_Ninteisho_No & "'"
            ' wrn_TTL_k is the net count: the claim counts minus the correction counts.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_TTL_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_chousei_ttl_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_b_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_a_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_c_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_d_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_e_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_f_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_g_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_subttl_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Sousai_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & wareki & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & seirekiDate & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(hyouji, "'", "''") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(name_SIKYU_date, "'", "''") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '年月
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '請求日付
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "合計" & "'"
            ' The total row displays every figure with thousands separators, the net count
            ' included.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_TTL_k, "###,###,##0") & "'" '人数
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_chousei_ttl_k, "###,###,##0") & "'" '合計金額
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_b_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_a_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_c_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_d_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_e_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_f_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_g_k, "###,###,##0") & "'"

            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_subttl_k, "###,###,##0") & "'" '合計(小計)
            ' The sousai total is the sum of all correction subtotals, negated, whether each
            ' correction was offset against a claim row or refunded.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Sousai_k, "###,###,##0") & "'"

            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " );"

            Call Data_Koushin_Start()
            If Data_Koushin(SQL_SEIKYU) = False Then
                Exit Sub
            Else
                Call Data_Koushin_End()
            End If

        End If
    End Sub
    '***************************************************************************************************
    '            2.請求確定情報より月別請求実績表ワークを作成し、
    '              合計データの編集を行う
    '              月別請求実績表へ"合計"レコードの追加
    '***************************************************************************************************
    '合計用
    Sub mkTsukibetsuJissekiTable(iNENDO As String _
                                        , iSHISETSU_NO As String _
                                        , iSHISETSU_SHUBETSU As String)

        ' Builds the work table from confirmed claims only: one row per facility, month and
        ' billing date, then a total row. There are no correction rows, no latest-han_no filter
        ' and no ER_FLG filter, so every version of a detail row is summed.
        Dim SQL_SEIKYU As String = ""

        '戻り用
        Dim wrn_TTL As Integer = 0
        ' wrn_Col_ttl and the other per-row amounts have no initializer. Each pass assigns all of
        ' them before its INSERT is built.
        Dim wrn_Col_ttl As Decimal
        Dim wrn_Col_b As Decimal
        Dim wrn_Col_a As Decimal
        Dim wrn_Col_c As Decimal
        Dim wrn_Col_d As Decimal
        Dim wrn_Col_e As Decimal
        Dim wrn_Col_f As Decimal
        Dim wrn_Col_g As Decimal
        Dim wrn_Col_subttl As Decimal
        Dim wrn_Sousai As Decimal

        '合計用
        Dim tmp_TTL_k As Decimal = 0
        Dim tmp_Col_ttl_k As Decimal = 0
        Dim tmp_Col_b_k As Decimal = 0
        Dim tmp_Col_a_k As Decimal = 0
        Dim tmp_Col_c_k As Decimal = 0
        Dim tmp_Col_d_k As Decimal = 0
        Dim tmp_Col_e_k As Decimal = 0
        Dim tmp_Col_f_k As Decimal = 0
        Dim tmp_Col_g_k As Decimal = 0
        Dim tmp_Col_subttl_k As Decimal = 0
        Dim tmp_Sousai_k As Decimal = 0

        Dim tmp_day As String           '請求対象日付（文字列）
        Dim tmp_Seikyu_day As Date      '請求日付（Date型）
        Dim name_date As String         '施設名

        Dim tmp_Ninteisho_No As String

        Dim bNendo As Integer
        Dim eNendo As Integer
        Dim dtFrom As Date
        Dim seirekiDate As String
        Dim wareki As String

        ' This uses the same year-to-month mapping as the other entry point: iNENDO "2019" gives
        ' the bounds 201904 and 202003.
        bNendo = CInt(iNENDO)
        eNendo = bNendo + 1

        bNendo = bNendo * 100 + 4
        eNendo = eNendo * 100 + 3

        Dim JAPANESE As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP")
        JAPANESE.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        ' dtFrom is April 1 of the fiscal year unless the branch below moves it.
        dtFrom = CDate(Left(bNendo, 4) & "/04/01") 'StartDayが開始

        wareki = Today.ToString("ggyy年MM月dd日現在", JAPANESE)
        ' seirekiDate is computed here first, and the branch below can replace it.
        seirekiDate = dtFrom.ToString("ggyy年度", JAPANESE)

        ' For fiscal 2019 only, once the current date reaches the cutoff in the test, the year
        ' label is taken from the first day of the following month, so JapaneseCalendar yields the
        ' era in force from that day. The string literal is converted to Date for the comparison.
        ' The quotes in "'年'" make 年 a literal, and the output matches the unquoted form.
        If CDbl(Left(bNendo, 4)) = 2019 Then
            ' Now also carries the time of day, so the branch is taken from the first moment of
            ' the cutoff day onward. Before that day, the April-based label stays.
            If Now >= "2019/05/01" Then
                ' Only the month changes. Left(bNendo, 4) still supplies the calendar year in
                ' which the fiscal year starts.
                dtFrom = CDate(Left(bNendo, 4) & "/05/01")
                seirekiDate = dtFrom.ToString("ggyy'年'度", JAPANESE)
            End If
        End If

        Dim IntShisetsuNo As String
        Dim hyouji As String

        tmp_Ninteisho_No = ""

        ' DSet is called with the same arguments as in the other entry point, so both write the
        ' same v_shisetsu_shubetsu for one facility.
        hyouji = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        ' name_date is the facility name written to v_shisetsu_name on every row, the total row
        ' included.
        name_date = ndrShisetsuData("SHISETSU_NAME").ToString

        '22/05/13　プリントが正しく動いていなかった点を修正
        '印刷時に利用するパラメータを取り直し
        IntShisetsuNo = iSHISETSU_NO

        Dim ocnRece As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim ocnComm As New Npgsql.NpgsqlCommand

        '印刷対象データ抽出用SQL編集
        SQL_SEIKYU = ""
        ' The query yields one row per facility, month and billing date, with summed amounts. The
        ' facility is fixed by the WHERE clauses, so in effect this is one row per month and
        ' billing date, ordered by month.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " select "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "    shisetsu_no"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  shikyutaisyo_date "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  seikyu_date "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  kbn                    as kbn"
        ' Cnt_s counts child rows only, because the facility half contributes 0 for jidou_su.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(jidou_su)          as Cnt_s"
        ' Col_ttl_s adds SAGAKU_GOUKEIGAKU_SISETSU from the facility table to
        ' SAGAKU_GOUKEIGAKU_JIDOU from the child table. Its sign decides the row kind in the loop.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(SAGAKU_GOUKEIGAKU) as Col_ttl_s"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(KOUTEIKAKAKU)      as Col_b_s"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(FUTAN_GAKU)        as Col_a_s"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(KYUHUGAKU)         as Col_c_s"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(JYOSEIGAKU)        as Col_f_s"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(seikyugoukeigaku)  as Col_subttl_s"
        ' Each half is grouped on its own before UNION ALL. The outer SUM then adds at most one
        ' facility row and one child row per month and billing date.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  from("
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " select "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "    shisetsu_no"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  shikyutaisyo_date "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  seikyu_date "
        ' kbn is the same constant in both halves, so grouping by it adds no split.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  '区分'                         as kbn"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  0                              as jidou_su"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(SAGAKU_GOUKEIGAKU_SISETSU) as SAGAKU_GOUKEIGAKU"
        ' In the facility table YOBI_05 feeds both col_b and col_c. FUTAN_GAKU and the count are 0
        ' there, so cnt counts child rows only.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(YOBI_05)                   as KOUTEIKAKAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  0                              as FUTAN_GAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(YOBI_05)                   as KYUHUGAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(JYOSEIGAKU_SISETSU)        as JYOSEIGAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(seikyugoukeigaku_sisetu)   as SEIKYUGOUKEIGAKU"
        ' Both halves filter on the same facility, month range and billing date. A month and
        ' billing date present in only one table still yields a row, from that half alone.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " from t_seikyum_s_m"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " where shisetsu_no = '" & Replace(iSHISETSU_NO, "'", "''") & "'"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " and   SHIKYUTAISYO_DATE between '" & bNendo.ToString & "' and '" & eNendo.ToString & "'  "
        ' Only the billing date filters the rows here, so every han_no version of a detail row is
        ' included.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " and   seikyu_date is not null"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " group by shisetsu_no , shikyutaisyo_date , seikyu_date"
        ' UNION ALL keeps both halves even when their rows are identical. The outer query then
        ' sums them per month and billing date.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "         union all"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " select "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "    shisetsu_no"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  shikyutaisyo_date "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  seikyu_date "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  '区分'                        as kbn"
        ' count(*) counts every child row with a billing date, so a certificate with two han_no
        ' versions is counted twice.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  count(*)                      as jidou_su"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(SAGAKU_GOUKEIGAKU_JIDOU)  as SAGAKU_GOUKEIGAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(KOUTEIKAKAKU_JIDOU)       as KOUTEIKAKAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(FUTAN_GAKU)               as FUTAN_GAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(KYUHUGAKU_JIDOU)          as KYUHUGAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(JYOSEIGAKU_JIDOU)         as JYOSEIGAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,  sum(SEIKYUGOUKEIGAKU_JIDOU)   as SEIKYUGOUKEIGAKU"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " from t_seikyum_j_m"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " where shisetsu_no = '" & Replace(iSHISETSU_NO, "'", "''") & "'"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " and   SHIKYUTAISYO_DATE between '" & bNendo.ToString & "' and '" & eNendo.ToString & "'  "
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " and   seikyu_date is not null"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " group by shisetsu_no , shikyutaisyo_date , seikyu_date"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ) as X"
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " group by shisetsu_no,shikyutaisyo_date,seikyu_date,kbn"
        ' Rows are ordered by month and then billing date. The INSERTs, and so the sequence keys,
        ' follow this order.
        SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " order by shisetsu_no,shikyutaisyo_date,seikyu_date"

        ' The DELETE runs after the SQL is built but before Fill. It clears the whole table for
        ' all facilities.
        Dim SQL As String = New System.Text.StringBuilder().
            Append("DELETE FROM  rpt_getsujji_seikyu_jisseki").ToString

        Module1.Data_Koushin_Start()
        Module1.Data_Koushin(SQL)
        Module1.Data_Koushin_End()

        Dim seikyuData As New DataSet

        Dim da_SEIKYU As New Npgsql.NpgsqlDataAdapter(SQL_SEIKYU, ocnRece)

        ' The read runs after the DELETE. If Fill throws, the exception leaves the method with the
        ' work table already emptied.
        da_SEIKYU.Fill(seikyuData, "SUM_SEIKYU")

        ' With no rows nothing is inserted, and the work table stays empty after the DELETE.
        If seikyuData.Tables(0).Rows.Count > 0 Then

            ' intSeikyu is also the For variable, so the loop replaces its initial 0.
            Dim intSeikyu As Integer = 0

            For intSeikyu = 0 To seikyuData.Tables(0).Rows.Count - 1

                '請求データ
                IntShisetsuNo = seikyuData.Tables(0).Rows(intSeikyu)("shisetsu_no")
                ' Each pass copies the facility, month and billing date from the row. The billing
                ' date has a value because both halves exclude NULL billing dates.
                tmp_day = seikyuData.Tables(0).Rows(intSeikyu)("Shikyutaisyo_date")
                tmp_Seikyu_day = seikyuData.Tables(0).Rows(intSeikyu)("Seikyu_date")

                tmp_Ninteisho_No = ""

                ' Cnt_s is a PostgreSQL SUM of counts, converted to Integer on assignment.
                wrn_TTL = seikyuData.Tables(0).Rows(intSeikyu)("Cnt_s")
                wrn_Col_b = Val(Trim("" & seikyuData.Tables(0).Rows(intSeikyu)("Col_b_s")))
                wrn_Col_a = Val(Trim("" & seikyuData.Tables(0).Rows(intSeikyu)("Col_a_s")))
                wrn_Col_c = Val(Trim("" & seikyuData.Tables(0).Rows(intSeikyu)("Col_c_s")))
                ' The query selects no d, e or g columns, so they are 0 on every row and in the
                ' total.
                wrn_Col_d = 0
                wrn_Col_e = 0
                wrn_Col_f = Val(Trim("" & seikyuData.Tables(0).Rows(intSeikyu)("Col_f_s")))
                wrn_Col_g = 0
                wrn_Col_subttl = Val(Trim("" & seikyuData.Tables(0).Rows(intSeikyu)("Col_subttl_s")))
                ' wrn_Sousai is fixed at 0, so no row from this method carries an offset and the
                ' total sousai is 0.
                wrn_Sousai = 0
                ' Col_ttl_s is the sum of the SAGAKU_GOUKEIGAKU columns from both tables. It
                ' decides the row kind below and feeds ttl.
                wrn_Col_ttl = Val(Trim("" & seikyuData.Tables(0).Rows(intSeikyu)("Col_ttl_s")))

                SQL_SEIKYU = ""
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " INSERT INTO rpt_getsujji_seikyu_jisseki("
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "   rpt_getsujji_seikyu_jisseki_pk"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_no"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , row_flg"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shikyutaisyo_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , seikyu_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , datatype"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , kagoprint_date"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_name"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , cnt"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , ttl"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_b"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_a"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_c"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_d"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_e"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_f"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_g"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_subttl"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , sousai"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_print_date           "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_nendo                "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_shubetsu    "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_name        "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shikyutaisyo_date    "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_seikyu_date          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_datatype             "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_cnt            "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_ttl            "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_b          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_a          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_c          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_d          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_e          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_f          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_g          "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_subttl     "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_sousai         "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " )"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "     VALUES ("
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  nextval('rpt_getsujji_seikyu_jisseki_rpt_getsujji_seikyu_jisseki_pk_seq') "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(IntShisetsuNo, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 5
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(tmp_day, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Seikyu_day, "yyyy/MM/dd") & "'"
                ' A negative total marks the month as a refund, with datatype 2 and the label 戻入.
                ' Zero or more is a claim with datatype 0. Example: a month totalling -4,500 is
                ' written as 戻入.
                If wrn_Col_ttl >= 0 Then
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
                Else
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 2
                End If
                ' kagoprint_date is NULL on every row this method writes.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null "
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & tmp_Ninteisho_No & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_TTL
                ' ttl receives Col_ttl_s, a separate sum from the subtotal written to col_subttl,
                ' so the two columns can differ on the same row.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_ttl
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_b
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_a
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_c
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_d
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_e
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_f
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_g
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Col_subttl
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & wrn_Sousai
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & wareki & "'"
                ' In fiscal 2019, when the branch above ran, this label carries the era taken from
                ' the first day of May instead of April.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & seirekiDate & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(hyouji, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(name_date, "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(YYYYMMToJapaneseDate(tmp_day), "'", "''") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & dateToJapaneseDate(tmp_Seikyu_day) & "'"
                ' This uses the same sign test as the datatype above, so the label always matches
                ' it.
                If wrn_Col_ttl >= 0 Then
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "請求" & "'"
                Else
                    SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "戻入" & "'"
                End If
                ' Amounts are displayed with their signs as summed. Nothing is negated in this
                ' method, so a refund month shows negative figures directly.
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_TTL, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_ttl, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_b, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_a, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_c, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_d, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_e, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_f, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_g, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Col_subttl, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(wrn_Sousai, "###,###,##0") & "'"
                SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " );"

                '■請求明細取得にて取得した金額の保持変数
                Call Data_Koushin_Start()
                ' On failure the method returns. Rows already inserted remain, and no total row is
                ' written.
                If Data_Koushin(SQL_SEIKYU) = False Then
                    Exit Sub
                Else
                    Call Data_Koushin_End()
                End If

                ' Refund months enter the totals with their negative amounts, so the total ttl is
                ' the net for the year.
                tmp_TTL_k = tmp_TTL_k + wrn_TTL
                ' tmp_Col_ttl_k takes claim and refund months alike: months of 120,000 and -4,500
                ' total 115,500.
                tmp_Col_ttl_k = tmp_Col_ttl_k + wrn_Col_ttl
                tmp_Col_b_k = tmp_Col_b_k + wrn_Col_b
                tmp_Col_a_k = tmp_Col_a_k + wrn_Col_a
                tmp_Col_c_k = tmp_Col_c_k + wrn_Col_c
                tmp_Col_d_k = tmp_Col_d_k + wrn_Col_d
                tmp_Col_e_k = tmp_Col_e_k + wrn_Col_e
                tmp_Col_f_k = tmp_Col_f_k + wrn_Col_f
                tmp_Col_g_k = tmp_Col_g_k + wrn_Col_g
                tmp_Col_subttl_k = tmp_Col_subttl_k + wrn_Col_subttl
                tmp_Sousai_k = tmp_Sousai_k + wrn_Sousai

            Next

            '合計データ
            SQL_SEIKYU = ""

            ' The total row is written once after the loop, and only when the query returned rows.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " INSERT INTO rpt_getsujji_seikyu_jisseki("
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "   rpt_getsujji_seikyu_jisseki_pk"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_no"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , row_flg"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shikyutaisyo_date"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , seikyu_date"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , datatype"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , kagoprint_date"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , shisetsu_name"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , cnt"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , ttl"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_b"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_a"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_c"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_d"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_e"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_f"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_g"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , col_subttl"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , sousai"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_print_date           "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_nendo                "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_shubetsu    "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shisetsu_name        "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_shikyutaisyo_date    "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_seikyu_date          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_datatype             "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_cnt            "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_ttl            "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_b          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_a          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_c          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_d          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_e          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_f          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_g          "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_col_subttl     "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , v_sousai         "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " )"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "     VALUES ("
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & "  nextval('rpt_getsujji_seikyu_jisseki_rpt_getsujji_seikyu_jisseki_pk_seq') "
            ' IntShisetsuNo holds the shisetsu_no of the last row written in the loop.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(IntShisetsuNo, "'", "''") & "'"
            ' The total row has row_flg 0 and datatype 9. Its month and billing date are NULL and
            ' display as " - ".
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 0
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & 9
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , null "
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & tmp_Ninteisho_No & "'"
            ' tmp_TTL_k is the sum of the child-row counts for the year, displayed below with
            ' thousands separators.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_TTL_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_ttl_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_b_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_a_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_c_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_d_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_e_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_f_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_g_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Col_subttl_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " , " & tmp_Sousai_k
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & wareki & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & seirekiDate & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(hyouji, "'", "''") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Replace(name_date, "'", "''") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '年月
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,' - '" '請求日付
            ' v_datatype receives 合計, the text form of datatype 9.
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & "合計" & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_TTL_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_ttl_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_b_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_a_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_c_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_d_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_e_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_f_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_g_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Col_subttl_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " ,'" & Format(tmp_Sousai_k, "###,###,##0") & "'"
            SQL_SEIKYU = SQL_SEIKYU & vbCrLf & " );"

            Call Data_Koushin_Start()
            If Data_Koushin(SQL_SEIKYU) = False Then
                Exit Sub
            Else
                Call Data_Koushin_End()
            End If
        End If

    End Sub
End Module
