Imports Npgsql
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text
Partial Module マスタ職員情報

    ''' <summary>
    ''' Fills dt_eo雇用状況 with one row of facility totals for the month iTaishouYM. Returns 1 when a
    ''' row exists and 0 otherwise. iTaishouYM must be six-digit yyyymm text, because it is compared
    ''' as text against values like '202304' and has '01' appended for to_date. dt_eo雇用状況 must be an
    ''' existing, empty table: Fill appends rows and Rows(0) is read afterwards.
    ''' </summary>
    Public Function Get_eoKoyoJokyo(ByVal iShisetsu_No As String, ByVal iTaishouYM As String, ByVal iJitsuin As String, ByVal iShokuinNo_KanHo As String, ByVal iShokuinNo_ShouyoKanHo As String, P_SHUGYOKISOKU_TSUKI As Double,
                                     ByRef dt_eo雇用状況 As System.Data.DataTable) As Integer
        ' Classification used in place of syokusyu_cd, but only for the staff member whose
        ' shokuin_no equals trim(職員番号_看保). The first branch, target month < '202304' with 実員 < 4,
        ' takes 分類コード7. The second branch, which parses as (month ≥ '202304' and that staff) or
        ' (that staff and 実員 ≥ 4), takes 分類コード8. A blank code there falls back to システムコード. If no
        ' code row matches syokusyu_cd, the lookup returns null, and null matches no IN list or
        ' LIKE test. Every other staff member keeps syokusyu_cd.
        Dim 雇用区分_給与為_非常勤等 As String = ""
        ' Same classification keyed on the bonus staff number 職員番号_賞与看保. It feeds the bonus
        ' subqueries that use it (補14S, B1, B14, B9, BA0, B8, B6, Bd, 幼53, 保55, 保59).
        Dim 雇用区分_給与為_非常勤等_ As String = ""
        ' Every subquery begins its select list with this fragment, so each one exposes the
        ' columns 施設事業所コード and 職員番号 that the outer LEFT JOINs match against F2. The GROUP BY
        ' fragment groups on the same two source columns, which lets them sit unaggregated beside
        ' the weight. Renaming either alias means changing every ON clause in 配置状況_表_M too, or the
        ' join no longer finds the column.
        Dim 配置状況_キー項目 As String = ""
        ' Text literal, quotes included, that 配置状況_日数_条件 compares 対象年月 against. The test is a
        ' string comparison, which orders months correctly only while both sides are six-digit
        ' yyyymm: '201606' >= '201607' is false and '201612' >= '201607' is true. The leading
        ' vbCrLf is only whitespace once the fragment is spliced into SQL.
        Dim 配置状況_給与月 As String = ""
        ' Target months before '201607' empty the subqueries that use this gate (A9, AA0, C9, CA0,
        ' B9, BA0).
        Dim 配置状況_日数_条件 As String = ""
        ' Table reference with the alias F1. The staff filters, both weight expressions, the 月数要件
        ' test and both classification CASE expressions name F1 columns, so those fragments are
        ' valid only inside a FROM clause built from this one. The FNコード lookups that mention
        ' F1.syokusyu_cd or F1.yobi_22 are correlated subqueries, evaluated against each F1 row.
        Dim 配置状況_m_shokuinjoho As String = ""
        ' Monthly staff filter: same facility, and the target month between the yyyymm of yobi_06
        ' and yobi_07, with a null yobi_07 treated as open-ended. yobi_24 must not be '1', and the
        ' yobi_22 code in force on the first of the month must not carry 分類コード1 '1'. A spell
        ' touching just one day of the month passes here; the day-count weight decides what it is
        ' worth.
        Dim 配置状況_条件_施設人員 As String = ""
        ' Bonus-period staff filter. The staff member qualifies if the target month or the
        ' previous month overlaps the spell (compared as yyyymm text), or if the spell covers the
        ' first day of the next month. For '202406' this means spells touching 2024-05 or 2024-06,
        ' or covering 2024-07-01. The month must also be '06' with yobi_20 '1' or '12' with
        ' yobi_21 '1'. In any other month nothing matches, so every 賞 column is 0. The yobi_22
        ' exclusion reads 分類コード2 here, not 分類コード1.
        Dim 配置状況_条件_施設人員_賞与 As String = ""
        ' AND binds tighter than OR, so this reads as (yobi_17 ≥ 6.00 and yobi_18 ≥ 5.00) or
        ' (target month ≥ '202304' and yobi_19 ≥ P_SHUGYOKISOKU_TSUKI and 分類コード4 is '1' for the
        ' staff member's syokusyu_cd). Before '202304' only the first pair can qualify.
        ' P_SHUGYOKISOKU_TSUKI is concatenated as the text of the Double. Any yobi_17/18/19 text
        ' that cannot cast to numeric fails the whole query, which lands in the Catch.
        Dim 配置状況_月数要件 As String = ""
        ' Under SQL three-valued logic, NOT of null is null. A row whose requirement evaluates to
        ' null, for example with yobi_17 and yobi_18 both null and the second branch unmet, is in
        ' neither the 月数要件 subqueries nor these rejected ones.
        Dim 配置状況_リジェクト As String = ""
        ' Facility-wide maximum of yobi_19 among monitored staff whose yobi_16 is '01'. This is
        ' one row per facility and becomes 補06.
        Dim 配置状況_表_L As String = ""
        ' Full-time weight for the target month, aggregated over all of one staff member's rows
        ' (the caller appends the GROUP BY). Day counts of the spells are summed, and greatest(0,
        ' …) stops a spell that ended before the month from subtracting. The weight is 1 only when
        ' some spell covers the first day and the days reach the month's length. Example for
        ' '202402' (29 days): a spell from 2023-04-01 with no end gives 2024-02-29 − 2024-02-01 +
        ' 1 = 29, so 1. Two spells, 2024-02-01 to 2024-02-14 (14 days) and from 2024-02-15 (15
        ' days), also make 29, so 1. A spell starting 2024-02-10 misses the first day. It then
        ' gets 0.5 if max(yobi_25) is '1', plus 0.5 if max(yobi_26) is '1'. A null or any other
        ' value adds 0.
        Dim 配置状況_日数日割計算_常勤_条件満たす As String = ""
        ' GROUP BY on facility and staff number, appended after each subquery's WHERE. It is
        ' required because the weight expressions use max and sum while the key columns are not
        ' aggregated, and it collapses a staff member's rows into the single row the outer LEFT
        ' JOIN needs. Only rows that pass that subquery's WHERE reach the sums: if a staff member
        ' has two spells and only one passes 月数要件, only that spell's days count toward the month's
        ' length.
        Dim 配置状況_日数日割計算_常勤_条件満たす_セット As String = ""
        ' Bonus-period weight, either 1 or 0 with no half units. A staff member needs a spell
        ' covering the first day of the target month, and then one of two tests must pass. The
        ' first test: days this month plus days last month must exceed last month's length. The
        ' second test: days this month plus 1 (if employed on the first of next month) must exceed
        ' this month's length. Example for '202406', where June has 30 days and May has 31.
        ' Employed since 2024-04-01: 30 + 31 = 61 > 31, so 1. Started 2024-06-01 and still
        ' employed: the first test gives 30 + 0 = 30, not > 31, but the second gives 30 + 1 = 31 >
        ' 30, so 1. Started 2024-06-01 and left 2024-06-30: 30 > 31 and 30 > 30 both fail, so 0.
        Dim 配置状況_日数日割計算_常勤_条件満たす_M As String = ""
        ' Exact classification list rather than a 分類コード2 test. Only staff in the 月数要件 set are
        ' counted, weighted by the monthly day count.
        Dim 補14_数 As String = ""
        ' Bonus counterpart of 補14. It uses the bonus filter, _M weight and bonus classification.
        Dim 補14S_数 As String = ""
        ' Staff failing the 月数要件 test contribute their yobi_19 value instead of a head count. They
        ' contribute only when the weight equals 1, which includes 0.5 + 0.5 from yobi_25 and
        ' yobi_26 both '1'. A single 0.5 contributes 0.
        Dim 補15_数 As String = ""
        ' Each *_数 variable below holds one complete subquery returning the two key columns plus
        ' one value per staff member. The prefix sets the kind of value: A, Ad, X4, 幼43, 保45, 保49
        ' and 補14 give the monthly head weight 人月数. C, Ae, Z4 and 補15 give the latest yobi_19 as
        ' 所労時間 for staff failing 月数要件. B, Bd, Y4, 幼53, 保55, 保59 and 補14S give the bonus weight
        ' 賞人月数.
        Dim A1_数 As String = ""
        ' Feeds A_14, summed as A14_常うち看護. C14_数 tests the same four-code list on staff for whom
        ' 月数要件 is false, so one staff row can reach A14 or C14 but never both.
        Dim A14_数 As String = ""
        ' Feeds A6_常勤並み補助. The '6' and '7' tests sit in one OR inside a single row's WHERE, so a
        ' 分類コード2 holding both characters still yields one weight, not two.
        Dim A6_数 As String = ""
        ' Feeds C_1, summed as C1_非常勤保育士. Its values are yobi_19 hours, not head weights: two
        ' rejected staff with yobi_19 of 100 and 80, each with weight 1, add 180 to the column.
        Dim C1_数 As String = ""
        ' Feeds C6_非常勤補助 with the same '6' or '7' test as A6, restricted to staff for whom the
        ' 月数要件 expression is false.
        Dim C6_数 As String = ""
        ' Feeds A_d, summed as Ad_常勤並み調理員. It pairs with Ae_数: both test '3' in 分類コード2, Ad for
        ' staff meeting 月数要件 and Ae for staff failing it.
        Dim Ad_数 As String = ""
        ' An hours column despite sitting among the A aliases: a rejected cook with yobi_19 of 96
        ' and a full month adds 96 to Ae_非常勤調理員.
        Dim Ae_数 As String = ""
        ' Bonus weights are whole numbers: _M returns only 1 or 0, so B1_賞常勤並み保育士 is a head count
        ' of bonus-period staff, whereas A1 can carry halves from yobi_25 and yobi_26.
        Dim B1_数 As String = ""
        ' Bonus counterpart of A6. It uses the classification keyed on 職員番号_賞与看保, so the staff
        ' member overridden here can differ from the one overridden in A6.
        Dim B6_数 As String = ""
        ' Feeds Bd_賞常勤並み調理員. The result columns Be_賞非常勤調理員 and 補15S_賞非補助免有 are built from
        ' coalesce(NULL,0), so those two always sum to 0.
        Dim Bd_数 As String = ""
        ' Feeds Y4_3, summed as 幼43_うち主幹教諭, through an exact classification list like A14 rather
        ' than a 分類コード2 character test.
        Dim 幼43_数 As String = ""
        ' Feeds H4_5, summed as 保45_うち看護師, from '4' in 分類コード2. Its bonus twin is 保55_数.
        Dim 保45_数 As String = ""
        ' Feeds H4_9, summed as 保49_うち栄養士, from '2' in 分類コード2. Its bonus twin is 保59_数.
        Dim 保49_数 As String = ""
        ' Bonus twin of 幼43 feeding Y5_3. It uses the same code list but the bonus classification,
        ' bonus filter and _M weight.
        Dim 幼53_数 As String = ""
        ' Feeds H5_5 from '4' in the bonus classification's 分類コード2, and like every bonus column it
        ' is 0 outside months '06' and '12'.
        Dim 保55_数 As String = ""
        ' Feeds H5_9 from '2' in the bonus classification's 分類コード2.
        Dim 保59_数 As String = ""
        ' Feeds A9_常教諭等, which together with A1_常勤並み保育士 decides whether the diagnostics after the
        ' Fill run.
        Dim A9_数 As String = ""
        ' Feeds A_A0, summed as AA0_常市長認. Its character test is the letter 'A', which LIKE in
        ' PostgreSQL matches case-sensitively, so a lower-case 'a' in 分類コード2 does not count.
        Dim AA0_数 As String = ""
        ' Feeds A8_常手続中 from '8' in 分類コード2, with neither the '201607' gate nor a yobi_22 test.
        Dim A8_数 As String = ""
        ' Feeds C14_非うち看護 from the exact code list, so the 看保 staff-number override can move a
        ' staff member into or out of it.
        Dim C14_数 As String = ""
        ' Feeds C9_非小学校教諭等. Like A9, it returns no rows before '201607'.
        Dim C9_数 As String = ""
        ' Feeds CA0_非市長認. It combines the 'A' test with both the yobi_22 exclusion and the
        ' '201607' gate, while AA0 applies only the gate.
        Dim CA0_数 As String = ""
        ' Feeds C8_非手続中 from '8' in 分類コード2 among staff failing 月数要件.
        Dim C8_数 As String = ""
        ' Feeds X4_表常看護師等. Its six raw codes are tested against F1.SYOKUSYU_CD, which PostgreSQL
        ' folds to syokusyu_cd because it is unquoted, the same column the classification CASE
        ' reads.
        Dim X4_数 As String = ""
        ' Feeds Z4_表非看護師等 with the hours of staff failing 月数要件 whose raw code is in the same
        ' six-code list as X4.
        Dim Z4_数 As String = ""
        ' Feeds B14_賞常うち看護 from the four-code list applied to the bonus classification.
        Dim B14_数 As String = ""
        ' Feeds B9_賞常教諭等. The bonus filter and the '201607' gate must both pass.
        Dim B9_数 As String = ""
        ' Feeds BA0_賞常市長が認 from 'A' in the bonus classification's 分類コード2.
        Dim BA0_数 As String = ""
        ' Feeds B8_賞常手続中 from '8' in the bonus classification's 分類コード2.
        Dim B8_数 As String = ""
        ' Feeds Y4_賞表常看護師等 from the raw code list, so neither staff-number override affects it.
        Dim Y4_数 As String = ""
        ' Feeds A_N1, summed as AN1_常勤並み保育士年度限定型. Its yobi_22 test is evaluated per row, so for a
        ' staff member whose rows carry different yobi_22 values only the rows with code '12' are
        ' summed here.
        Dim AN1_数 As String = ""
        ' Feeds A_N2 from 'B' in 分類コード2 together with yobi_22 code '12'.
        Dim AN2_数 As String = ""
        ' Feeds C_N1 with the hours of rejected staff with '1' in 分類コード2 whose yobi_22 code is
        ' '12'.
        Dim CN1_数 As String = ""
        ' Feeds C_N2. Its staff need 'B' and code '12' and must fail 月数要件, so no row reaches both
        ' CN2 and AN2, and a row whose 月数要件 is null reaches neither.
        Dim CN2_数 As String = ""
        ' Feeds B_N1. Its yobi_22 code is read as in force on the first of the target month, even
        ' though the bonus filter also admits spells that touched only the previous month.
        Dim BN1_数 As String = ""
        ' Feeds B_N2 from 'B' in the monthly classification's 分類コード2, with code '12' and the
        ' '201704' gate.
        Dim BN2_数 As String = ""
        ' Text literal compared as text, like 配置状況_給与月: '201703' >= '201704' is false and '201705'
        ' >= '201704' is true.
        Dim 配置状況_適用開始年月_0 As String = ""
        ' Target months before '201704' empty the N1/N2 subqueries.
        Dim 施設が判断する日数条件_0 As String = ""
        ' Doubling single quotes keeps these values inside the string literals they are
        ' concatenated into.
        Dim 対象年月 As String = Replace(iTaishouYM, "'", "''")
        ' Used in both staff filters and in the final WHERE on F2. F2 draws keys from every
        ' facility, so it is that final WHERE which leaves one facility's rows to be grouped,
        ' while the subqueries return keys of the same facility only.
        Dim 施設番号 As String = Replace(iShisetsu_No, "'", "''")
        ' CInt runs before the Try, so non-numeric iJitsuin throws to the caller instead of
        ' reaching the message box. Fractions round half to even, for example "3.5" becomes 4,
        ' which already selects the 分類コード8 branch.
        Dim 実員 As Integer = CInt(iJitsuin)
        ' Compared as trim('…') = F1.shokuin_no. Only the passed value is trimmed, so a stored
        ' shokuin_no with leading or trailing spaces does not match and that staff member keeps
        ' syokusyu_cd.
        Dim 職員番号_看保 As String = Replace(iShokuinNo_KanHo, "'", "''")
        ' Used only by the bonus classification 雇用区分_給与為_非常勤等_. Each override sits in its own
        ' CASE, so passing the same number for both staff numbers gives identical monthly and
        ' bonus classifications for that staff member.
        Dim 職員番号_賞与看保 As String = Replace(iShokuinNo_ShouyoKanHo, "'", "''")
        ' Outer query. F2 takes distinct facility and staff keys from the whole table and is
        ' filtered to 施設番号 only at the end. Each LEFT JOIN contributes 0 through coalesce when
        ' that staff member is not in the subquery. Every joined subquery must return at most one
        ' row per key, or that staff member's other columns are summed more than once. The hours
        ' subqueries take the yobi_19 of the staff member's latest record in the month. FK06
        ' joins on facility alone and repeats the same value on every staff row, hence max rather
        ' than sum. A facility with any row in m_shokuinjoho gets exactly one result row, even if
        ' every column is 0.
        Dim 配置状況_表_M As String = ""

        雇用区分_給与為_非常勤等 = vbCrLf & "  CASE WHEN '" & 対象年月 & "' < '202304' AND F1.shokuin_no = trim('" & 職員番号_看保 & "')    AND " & 実員 & "   <  4  " _
            & vbCrLf & "                      THEN (select COALESCE(case when ""分類コード7"" = '' then null else ""分類コード7"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) " _
            & vbCrLf & "                      WHEN '" & 対象年月 & "' >= '202304' AND F1.shokuin_no = trim('" & 職員番号_看保 & "')  OR F1.shokuin_no = trim('" & 職員番号_看保 & "')    AND " & 実員 & "   >= 4  " _
            & vbCrLf & "                      THEN (select COALESCE(case when ""分類コード8"" = '' then null else ""分類コード8"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) " _
            & vbCrLf & "                      ELSE F1.syokusyu_cd " _
            & vbCrLf & "               END   "
        雇用区分_給与為_非常勤等_ = vbCrLf & "  CASE WHEN '" & 対象年月 & "' < '202304' AND F1.shokuin_no = trim('" & 職員番号_賞与看保 & "')   AND " & 実員 & "   <  4  " _
            & vbCrLf & "                      THEN (select COALESCE(case when ""分類コード7"" = '' then null else ""分類コード7"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) " _
            & vbCrLf & "                      WHEN '" & 対象年月 & "' >= '202304' AND F1.shokuin_no = trim('" & 職員番号_賞与看保 & "') OR F1.shokuin_no = trim('" & 職員番号_賞与看保 & "')   AND " & 実員 & "   >= 4  " _
            & vbCrLf & "                      THEN (select COALESCE(case when ""分類コード8"" = '' then null else ""分類コード8"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) " _
            & vbCrLf & "                      ELSE F1.syokusyu_cd " _
            & vbCrLf & "               END   "
        配置状況_キー項目 = vbCrLf & " shisetsu_no as 施設事業所コード ,shokuin_no as 職員番号 "
        配置状況_給与月 = vbCrLf & "'201607'"
        配置状況_日数_条件 = vbCrLf & "'" & 対象年月 & "' >= " & 配置状況_給与月
        配置状況_適用開始年月_0 = vbCrLf & "'201704'"
        施設が判断する日数条件_0 = vbCrLf & "'" & 対象年月 & "' >= " & 配置状況_適用開始年月_0
        配置状況_m_shokuinjoho = vbCrLf & " m_shokuinjoho F1 "

        配置状況_条件_施設人員 = vbCrLf & "( " _
            & vbCrLf & "            F1.shisetsu_no = '" & 施設番号 & "'     " _
            & vbCrLf & "        and ('" & 対象年月 & "'   between to_char(F1.yobi_06,'yyyymm')                     " _
            & vbCrLf & "                            and to_char(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')),'yyyymm'))        " _
            & vbCrLf & "        and (coalesce(F1.yobi_24,'0') <> '1' )                                      " _
            & vbCrLf & "        and (coalesce((select ""分類コード1"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '1') " _
            & vbCrLf & "    )"
        配置状況_条件_施設人員_賞与 = vbCrLf & "( " _
            & vbCrLf & "            F1.shisetsu_no = '" & 施設番号 & "'     " _
            & vbCrLf & "        and(('" & 対象年月 & "'   between to_char(F1.yobi_06,'yyyymm')                     " _
            & vbCrLf & "                            and to_char(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')),'yyyymm'))        " _
            & vbCrLf & "         OR  (TO_CHAR(DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + CAST('-1 month' AS INTERVAL),'yyyymm') " _
            & vbCrLf & "                        between TO_CHAR(F1.yobi_06, 'yyyymm')                     " _
            & vbCrLf & "                            and TO_CHAR(coalesce(F1.yobi_07, to_date('99991231','yyyymmdd')), 'yyyymm'))     " _
            & vbCrLf & "         OR  (DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) " _
            & vbCrLf & "                        between            F1.yobi_06                     " _
            & vbCrLf & "                            and coalesce(F1.yobi_07, to_date('99991231','yyyymmdd')))        " _
            & vbCrLf & "          ) " _
            & vbCrLf & "        and (coalesce(F1.yobi_24,'0') <> '1' )                                      " _
            & vbCrLf & "        and (coalesce((select ""分類コード2"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '1')               " _
            & vbCrLf & "        and ((SUBSTRING('" & 対象年月 & "' from 5 for 2) = '06' and coalesce(F1.yobi_20  ,'0') = '1')       " _
            & vbCrLf & "          or (SUBSTRING('" & 対象年月 & "'from 5 for 2) = '12' and coalesce(F1.yobi_21,'0') = '1'))      " _
            & vbCrLf & "    )"
        配置状況_月数要件 = vbCrLf & "( " _
            & vbCrLf & "            cast(F1.yobi_17 as numeric) >= 6.00 " _
            & vbCrLf & "        and cast(F1.yobi_18 as numeric) >= 5.00 " _
            & vbCrLf & "         or '202304' <= '" & 対象年月 & "' " _
            & vbCrLf & "        and cast(F1.yobi_19 as numeric) >= " & P_SHUGYOKISOKU_TSUKI & " " _
            & vbCrLf & "        and '1' = (select case when ""分類コード4"" = '' then '0' else ""分類コード4"" end from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd )  " _
            & vbCrLf & "    )"
        配置状況_リジェクト = vbCrLf & " (NOT " & 配置状況_月数要件 & " )"
        配置状況_表_L = vbCrLf & "(                                                                         " _
            & vbCrLf & "    select  shisetsu_no as 施設事業所コード ,MAX(cast(F1.yobi_19 as numeric)) as 所労時間                                                                   " _
            & vbCrLf & "      from  " & 配置状況_m_shokuinjoho & "                                                         " _
            & vbCrLf & "     where                                                                            " _
            & vbCrLf & "            " & 配置状況_条件_施設人員 & "   and F1.yobi_16 = '01'                                                " _
            & vbCrLf & "     GROUP  BY F1.shisetsu_no " _
            & vbCrLf & "    )  "
        配置状況_日数日割計算_常勤_条件満たす = vbCrLf & "( " _
            & vbCrLf & "           case when                                                                  " _
            & vbCrLf & "                     (max(case when (to_date('" & 対象年月 & "'   || '01','yyyymmdd')) between F1.yobi_06          " _
            & vbCrLf & "                                               and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) " _
            & vbCrLf & "                               then 1 else 0 end)=1) " _
            & vbCrLf & "                 and (   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) , DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) " _
            & vbCrLf & "                                      - GREATEST(F1.yobi_06, to_date('" & 対象年月 & "' || '01','yyyymmdd')) + cast('1 Day' as interval)))) " _
            & vbCrLf & "                      >= extract(day from DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'yyyymmdd')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval))) " _
            & vbCrLf & "           then 1                                                                " _
            & vbCrLf & "           else                                                                       " _
            & vbCrLf & "                     case max(F1.yobi_25) when '1' then 0.5 when null then 0 else 0 end                 " _
            & vbCrLf & "                   + case max(F1.yobi_26) when '1' then 0.5 when null then 0 else 0 end                " _
            & vbCrLf & "           end                                                                        " _
            & vbCrLf & "    ) "
        配置状況_日数日割計算_常勤_条件満たす_セット = vbCrLf & "        GROUP BY F1.shisetsu_no,F1.shokuin_no    "
        配置状況_日数日割計算_常勤_条件満たす_M = vbCrLf & "( " _
            & vbCrLf & "           case when                                                                  " _
            & vbCrLf & "                     (max(case when to_date('" & 対象年月 & "' || '01','yyyymmdd') between F1.yobi_06          " _
            & vbCrLf & "                                               and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) " _
            & vbCrLf & "                               then 1 else 0 end)=1) " _
            & vbCrLf & "                 and ((   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) " _
            & vbCrLf & "                                      - GREATEST(F1.yobi_06, to_date('" & 対象年月 & "' || '01','yyyymmdd')) + cast('1 Day' as interval) ) ) ) " _
            & vbCrLf & "                       + sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + cast('-1 Day' as interval)) " _
            & vbCrLf & "                                      - GREATEST(F1.yobi_06, DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + cast('-1 month' as interval) ) + cast('1 Day' as interval) )))) " _
            & vbCrLf & "                      >  extract(day from DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + cast('-1 Day' as interval)) " _
            & vbCrLf & "                  or  (  sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) " _
            & vbCrLf & "                                      - GREATEST(F1.yobi_06, to_date('" & 対象年月 & "' || '01','yyyymmdd')) + cast('1 Day' as interval) ) ) ) " _
            & vbCrLf & "                       + sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + cast('1 month' as interval)) " _
            & vbCrLf & "                                      - GREATEST(F1.yobi_06, DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + cast('1 month' as interval) ) + cast('1 Day' as interval) )))) " _
            & vbCrLf & "                      >  extract(day from DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) + cast('1 month' as interval) + cast('-1 Day' as interval)) " _
            & vbCrLf & "                      )                                                          " _
            & vbCrLf & "           then 1                                                                " _
            & vbCrLf & "           else 0 " _
            & vbCrLf & "           end                                                                        " _
            & vbCrLf & "    ) "

        補14_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                     " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  " & 雇用区分_給与為_非常勤等 & "  in ('0211','0311','0410','0510','0610')                                            " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        補14S_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  " & 雇用区分_給与為_非常勤等_ & " in ('0211','0311','0410','0510','0610')                                            " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        補15_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                                                                     " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  " & 雇用区分_給与為_非常勤等 & " in ('0211','0311','0410','0510','0610')                                            " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        ' Tests whether 分類コード2 of the code row for the derived classification contains '1' or '5'.
        ' Because this is a character test, a 分類コード2 holding several characters counts the staff
        ' member in each matching column. There is no yobi_22 test here, so staff counted in AN1
        ' also count in A1. More than one code row with the same システムコード makes the scalar subquery
        ' fail the whole query.
        A1_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "       and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                     and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%1%'  " _
            & vbCrLf & "             or (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                     and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%5%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        ' Exact classification list rather than a 分類コード2 test, so the staff-number override
        ' decides membership directly.
        A14_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "     where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (" & 雇用区分_給与為_非常勤等 & " in ( '9001','9002','9003','9004'))                        " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "    ) "
        ' Applies the '201607' gate in addition to the 分類コード2 test for '9'.
        A9_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%9%'  )" _
            & vbCrLf & "        and  " & 配置状況_日数_条件 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' A9 with 'A' in place of '9'. The 分類コード2 lookup is null when no code row matches the
        ' derived classification, and null LIKE '%A%' is null, so such staff drop out here as from
        ' every other character-test subquery.
        AA0_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%A%'  )" _
            & vbCrLf & "        and  " & 配置状況_日数_条件 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' A1's shape with a single character test. With no date gate, a staff member with '8'
        ' counts in any target month the staff filter admits.
        A8_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%8%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' The OR is wrapped in its own parentheses. Because AND binds tighter than OR, dropping
        ' them would let the '%7%' branch stand alone and admit rows that fail the staff filter
        ' and 月数要件.
        A6_数 = vbCrLf & " (" _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%6%'  " _
            & vbCrLf & "              or (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%7%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Requires the yobi_22 code in force on the first of the month to be '12', and the target
        ' month ≥ '201704'. Grouping by facility and staff alone gives one row per staff
        ' member.
        AN1_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "       and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                     and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%1%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') = '12') " _
            & vbCrLf & "        and  " & 施設が判断する日数条件_0 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        ' AN1 with 'B' in place of '1'. The lookup returns the untrimmed システムコード while it matches
        ' on the trimmed value, so '12' passes only when the stored code is exactly '12'. With no
        ' code row in force on the first of the month, coalesce gives '0' and the staff member is
        ' excluded.
        AN2_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "       and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                     and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%B%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') = '12') " _
            & vbCrLf & "        and  " & 施設が判断する日数条件_0 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        ' Bonus version of AN1. It uses the bonus staff filter and weight but the monthly
        ' classification 雇用区分_給与為_非常勤等.
        BN1_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "       and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                     and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%1%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') = '12') " _
            & vbCrLf & "        and  " & 施設が判断する日数条件_0 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        ' BN1 with 'B'. The bonus filter admits staff whose spell touched only the previous month,
        ' but _M still demands a spell covering the first of the target month, so such staff join
        ' with weight 0.
        BN2_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "       and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                     and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%B%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') = '12') " _
            & vbCrLf & "        and  " & 施設が判断する日数条件_0 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     )  "
        ' Non-full-time counterpart of A1, summing yobi_19 for rejected staff. The yobi_22 code
        ' must not be '12', so rows counted in CN1 are not counted here. A missing code row
        ' coalesces to '0' and passes.
        C1_数 = vbCrLf & " (" _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                             " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%1%'  " _
            & vbCrLf & "              or (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%5%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '12') " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Rejected-staff counterpart of A14, summing yobi_19.
        C14_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "     where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (" & 雇用区分_給与為_非常勤等 & " in ( '9001','9002','9003','9004'))                        " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "    ) "
        ' The '201607' gate is a constant for the whole query, so before that month this subquery
        ' returns no rows at all and every staff member gets 0 through coalesce.
        C9_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%9%'  )" _
            & vbCrLf & "        and  " & 配置状況_日数_条件 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Applies both the yobi_22 code test (not '12') and the '201607' gate.
        CA0_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%A%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '12') " _
            & vbCrLf & "        and  " & 配置状況_日数_条件 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' array_agg(... order by F1.yobi_06 desc)[1] takes yobi_19 from the row with the latest
        ' yobi_06 among rows passing this WHERE. Rows with a null yobi_06 never get here, because
        ' the staff filter's between on to_char(null) is null. If two rows share the latest
        ' yobi_06, the ORDER BY does not fix which yobi_19 is taken.
        C8_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%8%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' 'case when' is joined directly to the weight fragment, which starts with vbCrLf and '(',
        ' so the SQL reads case when (…)=1. Removing that leading text from the fragment would run
        ' the keywords together.
        C6_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%6%'  " _
            & vbCrLf & "              or (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%7%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Mirror of C1 on yobi_22: C1 needs the code to differ from '12' and CN1 needs it to equal
        ' '12'. Before '201704' the gate empties CN1 while C1 still excludes '12', so for '201703'
        ' a rejected staff member with '1' and code '12' is counted in neither column.
        CN1_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%1%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') = '12') " _
            & vbCrLf & "        and  " & 施設が判断する日数条件_0 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' The only hours subquery that tests 'B'. With the '201704' gate, it is empty for every
        ' earlier month.
        CN2_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%B%'  )" _
            & vbCrLf & "        and (coalesce((select ""システムコード"" from ""FNコード""                                    " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     " _
            & vbCrLf & "                                      and '" & 対象年月 & "01' >= ""開始年月日"" and ""終了年月日"" >= '" & 対象年月 & "01' " _
            & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') = '12') " _
            & vbCrLf & "        and  " & 施設が判断する日数条件_0 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Monthly head-weight subquery for '3'. A cook starting on the 16th of a 30-day month
        ' misses the first day, yet with yobi_25 and yobi_26 both '1' gets 0.5 + 0.5 = 1, the same
        ' as a full-month cook.
        Ad_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%3%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Its 所労時間 column feeds A_e, summing yobi_19 of rejected staff with '3' in 分類コード2.
        Ae_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                               " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%3%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Tests the raw SYOKUSYU_CD, so the staff-number classification override has no effect
        ' here.
        X4_数 = vbCrLf & " (" _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and F1.SYOKUSYU_CD in ('0108','0109','0320','0321','0420','0421') " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Rejected-staff counterpart of X4 on the raw SYOKUSYU_CD.
        Z4_数 = vbCrLf & " (" _
            & vbCrLf & "     select  " & 配置状況_キー項目 & ",(case when" & 配置状況_日数日割計算_常勤_条件満たす & "=1 then (array_agg(cast(F1.yobi_19 as numeric) order by F1.yobi_06 desc))[1] else 0 end) 所労時間                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_リジェクト & "                                                            " _
            & vbCrLf & "        and F1.SYOKUSYU_CD in ('0108','0109','0320','0321','0420','0421') " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Bonus counterpart of A1. It uses the bonus filter, the 0-or-1 weight from _M and the
        ' bonus staff-number classification, so it is 0 outside months '06' and '12'.
        B1_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%1%'  " _
            & vbCrLf & "              or (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%5%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Same code list as A14, but on the bonus classification, so the override for 職員番号_賞与看保
        ' decides membership. With the _M weight, a bonus-period staff member whose only spell
        ' started mid-month gets 0.
        B14_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "     where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (" & 雇用区分_給与為_非常勤等_ & " in ( '9001','9002','9003','9004'))                        " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "    ) "
        ' Both the bonus month test and the '201607' gate are constant comparisons against 対象年月,
        ' so for '201512' the gate alone empties this subquery even though '12' passes the month
        ' test.
        B9_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & " ) like '%9%'  )" _
            & vbCrLf & "        and  " & 配置状況_日数_条件 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' B9 with 'A'. The bonus filter's previous-month test subtracts one month from the
        ' truncated first day, so for '202412' it compares '202411' against the spell's yyyymm
        ' range.
        BA0_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & " ) like '%A%'  )" _
            & vbCrLf & "        and  " & 配置状況_日数_条件 _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Worked _M case for '202406': a staff member employed from 2024-05-15 gets 30 days in
        ' June plus 17 in May, and 47 > 31, so 1.
        B8_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                 " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & " ) like '%8%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' For '202412', a spell starting 2024-12-01 passes the first _M test alone, because 31 + 0
        ' = 31 > 30. The same start in June needs the second test.
        B6_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%6%'  " _
            & vbCrLf & "              or (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%7%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Bonus cook count for '3'. Unlike the monthly Ad, a staff member who misses the first day
        ' but has yobi_25 and yobi_26 set gets 0 here.
        Bd_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%3%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        ' Bonus counterpart of X4 on the raw SYOKUSYU_CD.
        Y4_数 = vbCrLf & " (" _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and F1.SYOKUSYU_CD in ('0108','0109','0320','0321','0420','0421') " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        幼43_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                     " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (" & 雇用区分_給与為_非常勤等 & " in ( '0207','0307','0406','0506','0606'))                               " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        保45_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%4%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        保49_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす & " 人月数                                                                    " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等 & " ) like '%2%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        幼53_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (" & 雇用区分_給与為_非常勤等_ & " in ( '0207','0307','0406','0506','0606'))                               " _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        保55_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%4%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "
        保59_数 = vbCrLf & " ( " _
            & vbCrLf & "     select  " & 配置状況_キー項目 & "," & 配置状況_日数日割計算_常勤_条件満たす_M & " 賞人月数                                                                  " _
            & vbCrLf & "       from  " & 配置状況_m_shokuinjoho & "                                                      " _
            & vbCrLf & "      where                                                                           " _
            & vbCrLf & "             " & 配置状況_条件_施設人員_賞与 & " and " & 配置状況_月数要件 & "                                                            " _
            & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           " _
            & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            " _
            & vbCrLf & "                                      and trim(""システムコード"") = " & 雇用区分_給与為_非常勤等_ & ") like '%2%'  )" _
            & vbCrLf & "             " & 配置状況_日数日割計算_常勤_条件満たす_セット _
            & vbCrLf & "     ) "

        配置状況_表_M = vbCrLf & " select " _
            & vbCrLf & "         ""施設事業所コード""" _
            & vbCrLf & "     ,   sum(A_1 )    ""A1_常勤並み保育士""" _
            & vbCrLf & "     ,   sum(A_14)    ""A14_常うち看護""  " _
            & vbCrLf & "     ,   sum(A_9 )    ""A9_常教諭等""  " _
            & vbCrLf & "     ,   sum(A_A0)    ""AA0_常市長認""  " _
            & vbCrLf & "     ,   sum(A_8 )    ""A8_常手続中""  " _
            & vbCrLf & "     ,   sum(A_6 )    ""A6_常勤並み補助""  " _
            & vbCrLf & "     ,   sum(A_N1)    ""AN1_常勤並み保育士年度限定型""  " _
            & vbCrLf & "     ,   sum(A_N2)    ""AN2_常勤並み研修修了者年度限定型""  " _
            & vbCrLf & "     ,   sum(C_1 )    ""C1_非常勤保育士""  " _
            & vbCrLf & "     ,   sum(C_14)    ""C14_非うち看護""  " _
            & vbCrLf & "     ,   sum(C_9)     ""C9_非小学校教諭等""  " _
            & vbCrLf & "     ,   sum(C_A0)    ""CA0_非市長認""  " _
            & vbCrLf & "     ,   sum(C_8)     ""C8_非手続中""  " _
            & vbCrLf & "     ,   sum(C_6 )    ""C6_非常勤補助""  " _
            & vbCrLf & "     ,   sum(C_N1)    ""CN1_非常勤年度限定型（保育士）""  " _
            & vbCrLf & "     ,   sum(C_N2)    ""CN2_非常勤年度限定型（研修修了者）""  " _
            & vbCrLf & "     ,   sum(A_d )    ""Ad_常勤並み調理員"" " _
            & vbCrLf & "     ,   sum(A_e )    ""Ae_非常勤調理員""  " _
            & vbCrLf & "     ,   sum(X_4)     ""X4_表常看護師等""  " _
            & vbCrLf & "     ,   sum(Z_4)     ""Z4_表非看護師等""  " _
            & vbCrLf & "     ,   sum(B_1 )    ""B1_賞常勤並み保育士""   " _
            & vbCrLf & "     ,   sum(B_14)    ""B14_賞常うち看護""  " _
            & vbCrLf & "     ,   sum(B_9 )    ""B9_賞常教諭等"" " _
            & vbCrLf & "     ,   sum(B_A0)    ""BA0_賞常市長が認"" " _
            & vbCrLf & "     ,   sum(B_8 )    ""B8_賞常手続中"" " _
            & vbCrLf & "     ,   sum(B_6 )    ""B6_賞常勤並み補助""    " _
            & vbCrLf & "     ,   sum(B_N1)    ""BN1_賞常勤並み保育士年度限定型""  " _
            & vbCrLf & "     ,   sum(B_N2)    ""BN2_賞常勤並み研修修了者年度限定型""  " _
            & vbCrLf & "     ,   sum(B_d )    ""Bd_賞常勤並み調理員""" _
            & vbCrLf & "     ,   sum(B_e )    ""Be_賞非常勤調理員""    " _
            & vbCrLf & "     ,   sum(Y_4)     ""Y4_賞表常看護師等""  " _
            & vbCrLf & "     ,   sum(Y4_3)    ""幼43_うち主幹教諭""" _
            & vbCrLf & "     ,   sum(H4_5)    ""保45_うち看護師""" _
            & vbCrLf & "     ,   sum(H4_9)    ""保49_うち栄養士""" _
            & vbCrLf & "     ,   sum(Y5_3)    ""幼53_賞うち主幹教諭""" _
            & vbCrLf & "     ,   sum(H5_5)    ""保55_賞うち看護師""" _
            & vbCrLf & "     ,   sum(H5_9)    ""保59_賞うち栄養士""" _
            & vbCrLf & "     ,   max(K06 )    ""補06_標準勤務時間数""" _
            & vbCrLf & "     ,   sum(K14 )    ""補14_常補助免有""    " _
            & vbCrLf & "     ,   sum(K15 )    ""補15_非補助免有""   " _
            & vbCrLf & "     ,   sum(K14S)    ""補14S_賞常補助免有""    " _
            & vbCrLf & "     ,   sum(K15S)    ""補15S_賞非補助免有""   " _
            & vbCrLf & "   FROM (" _
            & vbCrLf & " select " _
            & vbCrLf & "         F2.施設事業所コード" _
            & vbCrLf & "     ,   coalesce(FA_1.人月数   ,0)  A_1  " _
            & vbCrLf & "     ,   COALESCE(FA_14.人月数  ,0)  A_14 " _
            & vbCrLf & "     ,   COALESCE(FA_9.人月数   ,0)  A_9  " _
            & vbCrLf & "     ,   COALESCE(FA_A0.人月数  ,0)  A_A0 " _
            & vbCrLf & "     ,   COALESCE(FA_8.人月数   ,0)  A_8 " _
            & vbCrLf & "     ,   coalesce(FA_6.人月数   ,0)  A_6 " _
            & vbCrLf & "     ,   coalesce(FA_N1.人月数  ,0)  A_N1 " _
            & vbCrLf & "     ,   coalesce(FA_N2.人月数  ,0)  A_N2 " _
            & vbCrLf & "     ,   coalesce(FC_1.所労時間 ,0)  C_1 " _
            & vbCrLf & "     ,   COALESCE(FC_14.所労時間,0)  C_14 " _
            & vbCrLf & "     ,   COALESCE(FC_9.所労時間 ,0)  C_9  " _
            & vbCrLf & "     ,   COALESCE(FC_A0.所労時間,0)  C_A0 " _
            & vbCrLf & "     ,   COALESCE(FC_8.所労時間 ,0)  C_8 " _
            & vbCrLf & "     ,   coalesce(FC_6.所労時間 ,0)  C_6 " _
            & vbCrLf & "     ,   coalesce(FC_N1.所労時間,0)  C_N1 " _
            & vbCrLf & "     ,   coalesce(FC_N2.所労時間,0)  C_N2 " _
            & vbCrLf & "     ,   coalesce(FA_d.人月数   ,0)  A_d " _
            & vbCrLf & "     ,   coalesce(FA_e.所労時間 ,0)  A_e " _
            & vbCrLf & "     ,   COALESCE(FX_4.人月数   ,0)  X_4 " _
            & vbCrLf & "     ,   COALESCE(FZ_4.所労時間 ,0)  Z_4 " _
            & vbCrLf & "     ,   coalesce(FB_1.賞人月数 ,0)  B_1 " _
            & vbCrLf & "     ,   COALESCE(FB_14.賞人月数,0)  B_14 " _
            & vbCrLf & "     ,   COALESCE(FB_9.賞人月数 ,0)  B_9  " _
            & vbCrLf & "     ,   COALESCE(FB_A0.賞人月数,0)  B_A0 " _
            & vbCrLf & "     ,   COALESCE(FB_8.賞人月数 ,0)  B_8 " _
            & vbCrLf & "     ,   coalesce(FB_6.賞人月数 ,0)  B_6 " _
            & vbCrLf & "     ,   coalesce(FB_N1.賞人月数  ,0)  B_N1 " _
            & vbCrLf & "     ,   coalesce(FB_N2.賞人月数  ,0)  B_N2 " _
            & vbCrLf & "     ,   coalesce(FB_d.賞人月数 ,0)  B_d " _
            & vbCrLf & "     ,   coalesce(NULL          ,0)  B_e " _
            & vbCrLf & "     ,   COALESCE(FY_4.賞人月数 ,0)  Y_4 " _
            & vbCrLf & "     ,   coalesce(FY4_3.人月数  ,0)  Y4_3" _
            & vbCrLf & "     ,   coalesce(FH4_5.人月数  ,0)  H4_5" _
            & vbCrLf & "     ,   coalesce(FH4_9.人月数  ,0)  H4_9" _
            & vbCrLf & "     ,   coalesce(FY5_3.賞人月数,0)  Y5_3" _
            & vbCrLf & "     ,   coalesce(FH5_5.賞人月数,0)  H5_5" _
            & vbCrLf & "     ,   coalesce(FH5_9.賞人月数,0)  H5_9" _
            & vbCrLf & "     ,   coalesce(FK06.所労時間 ,0)  K06 " _
            & vbCrLf & "     ,   coalesce(FK14.人月数   ,0)  K14 " _
            & vbCrLf & "     ,   coalesce(FK15.所労時間 ,0)  K15 " _
            & vbCrLf & "     ,   coalesce(FK14S.賞人月数,0)  K14S" _
            & vbCrLf & "     ,   coalesce(NULL          ,0)  K15S" _
            & vbCrLf & "   from  (select DISTINCT shisetsu_no as 施設事業所コード,shokuin_no as 職員番号 FROM m_shokuinjoho) F2 " _
            & vbCrLf & "         LEFT JOIN (" & A1_数 & "  )  FA_1 on  FA_1.施設事業所コード = F2.施設事業所コード and  FA_1.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & A14_数 & " ) FA_14 on FA_14.施設事業所コード = F2.施設事業所コード and FA_14.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & A9_数 & "  )  FA_9 on  FA_9.施設事業所コード = F2.施設事業所コード and  FA_9.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & AA0_数 & " ) FA_A0 on FA_A0.施設事業所コード = F2.施設事業所コード and FA_A0.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & A8_数 & "  )  FA_8 on  FA_8.施設事業所コード = F2.施設事業所コード and  FA_8.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & A6_数 & "  )  FA_6 on  FA_6.施設事業所コード = F2.施設事業所コード and  FA_6.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & AN1_数 & "  )  FA_N1 on  FA_N1.施設事業所コード = F2.施設事業所コード and  FA_N1.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & AN2_数 & "  )  FA_N2 on  FA_N2.施設事業所コード = F2.施設事業所コード and  FA_N2.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & C1_数 & "  )  FC_1 on  FC_1.施設事業所コード = F2.施設事業所コード and  FC_1.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & C14_数 & " ) FC_14 on FC_14.施設事業所コード = F2.施設事業所コード and FC_14.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & C9_数 & "  )  FC_9 on  FC_9.施設事業所コード = F2.施設事業所コード and  FC_9.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & CA0_数 & " ) FC_A0 on FC_A0.施設事業所コード = F2.施設事業所コード and FC_A0.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & C8_数 & "  )  FC_8 on  FC_8.施設事業所コード = F2.施設事業所コード and  FC_8.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & C6_数 & "  )  FC_6 on  FC_6.施設事業所コード = F2.施設事業所コード and  FC_6.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & CN1_数 & "  )  FC_N1 on  FC_N1.施設事業所コード = F2.施設事業所コード and  FC_N1.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & CN2_数 & "  )  FC_N2 on  FC_N2.施設事業所コード = F2.施設事業所コード and  FC_N2.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & Ad_数 & "  )  FA_d on  FA_d.施設事業所コード = F2.施設事業所コード and  FA_d.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & Ae_数 & "  )  FA_e on  FA_e.施設事業所コード = F2.施設事業所コード and  FA_e.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & X4_数 & "  )  FX_4 on  FX_4.施設事業所コード = F2.施設事業所コード and  FX_4.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & Z4_数 & "  )  FZ_4 on  FZ_4.施設事業所コード = F2.施設事業所コード and  FZ_4.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & B1_数 & "  )  FB_1 on  FB_1.施設事業所コード = F2.施設事業所コード and  FB_1.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & B14_数 & " ) FB_14 on FB_14.施設事業所コード = F2.施設事業所コード and FB_14.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & B9_数 & "  )  FB_9 on  FB_9.施設事業所コード = F2.施設事業所コード and  FB_9.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & BA0_数 & " ) FB_A0 on FB_A0.施設事業所コード = F2.施設事業所コード and FB_A0.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & B8_数 & "  )  FB_8 on  FB_8.施設事業所コード = F2.施設事業所コード and  FB_8.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & B6_数 & "  )  FB_6 on  FB_6.施設事業所コード = F2.施設事業所コード and  FB_6.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & BN1_数 & "  )  FB_N1 on  FB_N1.施設事業所コード = F2.施設事業所コード and  FB_N1.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & BN2_数 & "  )  FB_N2 on  FB_N2.施設事業所コード = F2.施設事業所コード and  FB_N2.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & Bd_数 & "  )  FB_d on  FB_d.施設事業所コード = F2.施設事業所コード and  FB_d.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & Y4_数 & "  )  FY_4 on  FY_4.施設事業所コード = F2.施設事業所コード and  FY_4.職員番号 = F2.職員番号 " _
            & vbCrLf & "         LEFT JOIN (" & 幼43_数 & " ) FY4_3 on FY4_3.施設事業所コード = F2.施設事業所コード and FY4_3.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 保45_数 & " ) FH4_5 on FH4_5.施設事業所コード = F2.施設事業所コード and FH4_5.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 保49_数 & " ) FH4_9 on FH4_9.施設事業所コード = F2.施設事業所コード and FH4_9.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 幼53_数 & " ) FY5_3 on FY5_3.施設事業所コード = F2.施設事業所コード and FY5_3.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 保55_数 & " ) FH5_5 on FH5_5.施設事業所コード = F2.施設事業所コード and FH5_5.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 保59_数 & " ) FH5_9 on FH5_9.施設事業所コード = F2.施設事業所コード and FH5_9.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 配置状況_表_L & "  )  FK06 on  FK06.施設事業所コード = F2.施設事業所コード" _
            & vbCrLf & "         LEFT JOIN (" & 補14_数 & "  )  FK14 on  FK14.施設事業所コード = F2.施設事業所コード and  FK14.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 補15_数 & "  )  FK15 on  FK15.施設事業所コード = F2.施設事業所コード and  FK15.職員番号 = F2.職員番号" _
            & vbCrLf & "         LEFT JOIN (" & 補14S_数 & " ) FK14S on FK14S.施設事業所コード = F2.施設事業所コード and FK14S.職員番号 = F2.職員番号" _
            & vbCrLf & "  where  F2.施設事業所コード = '" & 施設番号 & "'" _
            & vbCrLf & " ) LIST " _
            & vbCrLf & "  GROUP  BY 施設事業所コード" _
            & vbCrLf & "  order  by 施設事業所コード"

        ' Created closed, with the connection string from DBCONNECTION. Every adapter in the Try
        ' is handed this one connection, and each Fill opens and closes it, so the diagnostic
        ' queries run on separate opens of the same object.
        Dim adro As New NpgsqlConnection(DBCONNECTION)
        Dim adopo As New NpgsqlCommand
        Try

            ' Fill opens the closed connection for the call and closes it again, adding rows to
            ' whatever the table already holds.
            Dim daro As New NpgsqlDataAdapter(配置状況_表_M, adro)
            ' The query returns at most one row, since the outer SELECT groups by facility after
            ' F2 has been cut to 施設番号. Column names in the table are the quoted aliases of
            ' 配置状況_表_M, for example A1_常勤並み保育士, so renaming an alias breaks the name lookups in
            ' the check below.
            daro.Fill(dt_eo雇用状況)

            ' Both 0 comparisons read boxed sums. This branch only writes diagnostics and does not
            ' change the table or the return value.
            If dt_eo雇用状況.Rows.Count > 0 AndAlso dt_eo雇用状況.Rows(0)("A1_常勤並み保育士") = 0 AndAlso dt_eo雇用状況.Rows(0)("A9_常教諭等") = 0 Then
                ' The log line carries the arguments as passed, not the quote-doubled copies
                ' spliced into SQL, so quotes appear singly here.
                LogClass.OutDebugLog("雇用状況★" & iShisetsu_No & ", " & iTaishouYM & ", " & iJitsuin & ", " & iShokuinNo_KanHo & ", " & iShokuinNo_ShouyoKanHo, "")

                'デバッグ
                Dim dt_debug As New System.Data.DataTable
                ' Each query below evaluates one expression of the day-count logic with fixed
                ' inputs, so the server's date arithmetic appears in the log. Every query aliases
                ' its value as CNT because dt_debug is cleared and refilled: Clear drops rows but
                ' keeps the CNT column, so Rows(0) is always the latest result.
                Dim dtAdapter_debug As NpgsqlDataAdapter
                ' One builder serves every diagnostic query. It is cleared before each new text is
                ' appended, otherwise the statements would run together into invalid SQL.
                Dim Sql_str_debug As New System.Text.StringBuilder
                ' First diagnostic: the per-spell day count used by the monthly weight, for a
                ' spell with a fixed start and no end. For a target month after that start, such
                ' as '202402', it gives 2024-02-29 − 2024-02-01 + 1 day, so 29.
                Sql_str_debug.AppendLine(" select extract(day from least ")
                ' coalesce(NULL, …) stands where the weight has coalesce(F1.yobi_07, …), so the
                ' spell is open-ended and least picks the month's last day.
                Sql_str_debug.AppendLine("  (coalesce(NULL,to_date('99991231','yyyymmdd')) , DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'YYYYMMDD')) ")
                ' Adding one month and then minus one day to the truncated first day gives the
                ' month's last day: for '202406' that is 2024-06-30.
                Sql_str_debug.AppendLine("    + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) ")
                ' GREATEST takes the later of the fixed start and the first of the month, as the
                ' weight does with yobi_06, so days before the target month are not counted.
                Sql_str_debug.AppendLine("  - GREATEST(TO_DATE('2021/04/01', 'YYYY/MM/DD'), to_date('" & 対象年月 & "' || '01','yyyymmdd')) ")
                ' Adding one day makes both ends inclusive: a spell covering a whole 30-day month
                ' gives 30, not 29.
                Sql_str_debug.AppendLine("  + cast('1 Day' as interval)) AS CNT ")
                ' The adapter is built from the builder's current text on the shared connection.
                dtAdapter_debug = New NpgsqlDataAdapter(Sql_str_debug.ToString, adro)
                ' The first Fill creates the CNT column in dt_debug, which the later Clear calls
                ' leave in place.
                dtAdapter_debug.Fill(dt_debug)
                ' Each diagnostic SELECT returns exactly one row, so Rows(0) exists after a
                ' successful Fill.
                LogClass.OutDebugLog("雇用状況★" & dt_debug.Rows(0)("CNT"), "")
                ' Rows are dropped before the next Fill, so the next result lands in Rows(0)
                ' rather than Rows(1).
                dt_debug.Clear()
                Sql_str_debug.Clear()
                ' Second diagnostic: the month length that the full-time weight compares the
                ' summed days against. '202402' gives 29 and '202406' gives 30.
                Sql_str_debug.AppendLine(" select extract(day from ")
                Sql_str_debug.AppendLine("  DATE_TRUNC('month', TO_DATE('" & 対象年月 & "' || '01', 'yyyymmdd')) ")
                Sql_str_debug.AppendLine("    + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) AS CNT ")
                dtAdapter_debug = New NpgsqlDataAdapter(Sql_str_debug.ToString, adro)
                dtAdapter_debug.Fill(dt_debug)
                ' Logged with the same marker, so this value can be read beside the day count
                ' logged just before it.
                LogClass.OutDebugLog("雇用状況★" & dt_debug.Rows(0)("CNT"), "")
                dt_debug.Clear()
                Sql_str_debug.Clear()
                ' Third diagnostic: the first-day coverage test from max(case …)=1, for the fixed
                ' start with no end. It gives 1 for target months on or after that start and 0 for
                ' earlier ones.
                Sql_str_debug.AppendLine(" select case when ")
                Sql_str_debug.AppendLine(" to_date('" & 対象年月 & "' || '01','yyyymmdd') ")
                ' between includes both ends, as in the main first-day test, so a spell starting
                ' on the first of the month itself counts.
                Sql_str_debug.AppendLine(" between TO_DATE('2021/04/01', 'YYYY/MM/DD') and ")
                Sql_str_debug.AppendLine(" coalesce(NULL,to_date('99991231','yyyymmdd')) then 1 else 0 end AS CNT ")
                dtAdapter_debug = New NpgsqlDataAdapter(Sql_str_debug.ToString, adro)
                dtAdapter_debug.Fill(dt_debug)
                LogClass.OutDebugLog("雇用状況★" & dt_debug.Rows(0)("CNT"), "")
                dt_debug.Clear()
                Sql_str_debug.Clear()
                ' This result is a boolean and uses fixed literals only, independent of 対象年月.
                Sql_str_debug.AppendLine(" select '202203' between to_char(TO_DATE('2021/04/01', 'YYYY/MM/DD'),'yyyymm') and to_char(coalesce(NULL,to_date('99991231','yyyymmdd')),'yyyymm') AS CNT ")
                ' A new adapter is built from the builder's current text; the previous adapter
                ' keeps its earlier command.
                dtAdapter_debug = New NpgsqlDataAdapter(Sql_str_debug.ToString, adro)
                dtAdapter_debug.Fill(dt_debug)
                ' Concatenating the boolean result gives its text form, such as True, in the log.
                LogClass.OutDebugLog("雇用状況★" & dt_debug.Rows(0)("CNT"), "")
                'DBバージョン用データテーブル
                Dim dt_debug3 As New System.Data.DataTable
                Dim dtAdapter_debug3 As NpgsqlDataAdapter
                ' Cleared so the version query is not appended to the previous boolean query.
                Sql_str_debug.Clear()
                ' Logs the first 16 characters of version() with spaces removed and commas and
                ' dots turned into underscores, kept on a table of its own.
                Sql_str_debug.AppendLine(" select left(replace(replace(replace(version(),',','_'),' ',''),'.','_'),16) as CNT ")
                ' This adapter fills dt_debug3, whose CNT column is created fresh by this query.
                dtAdapter_debug3 = New NpgsqlDataAdapter(Sql_str_debug.ToString, adro)
                dtAdapter_debug3.Fill(dt_debug3)
                ' version() returns one row, so Rows(0) exists. The shortened text carries the
                ' same 雇用状況★ marker as every other line this method logs.
                LogClass.OutDebugLog("雇用状況★" & dt_debug3.Rows(0)("CNT"), "")
                'タイムゾーン用データテーブル
                Dim dt_debug2 As New System.Data.DataTable
                Dim dtAdapter_debug2 As NpgsqlDataAdapter
                ' Cleared so that show timezone is sent alone.
                Sql_str_debug.Clear()
                ' show timezone returns a column not named CNT, so it gets its own table and is
                ' read by index.
                Sql_str_debug.AppendLine(" show timezone  ")
                ' show timezone is sent through an adapter like a query and yields a single row
                ' with a single column.
                dtAdapter_debug2 = New NpgsqlDataAdapter(Sql_str_debug.ToString, adro)
                dtAdapter_debug2.Fill(dt_debug2)
                ' Rows(0)(0) is that single value, read by position because its column name
                ' differs from CNT.
                LogClass.OutDebugLog("雇用状況★" & dt_debug2.Rows(0)(0), "")
            End If

        Catch ex As Exception
            ' Every exception from the main query or the diagnostics ends here and is not
            ' rethrown. The return below still reflects rows already filled, so a failure in the
            ' diagnostics after a successful Fill still returns 1.
            System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "ログ出力エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            ' MessageBox.Show blocks until the user closes the dialog, so this log line with
            ' strUser_Id and the message is written only afterwards.
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Disposed on every path, whether the Try finished or went through the Catch.
            adopo.Dispose()
            ' Closing here covers the exception path. The Fill calls close the connection
            ' themselves on success.
            adro.Close()
        End Try

        ' One row means the facility has at least one staff record. The counts in that row can all
        ' be 0.
        If dt_eo雇用状況.Rows.Count > 0 Then
            ' If an exception hit before Fill added a row, the table stays empty and 0 comes back,
            ' the same result as a facility with no staff records.
            Return 1
        Else
            ' Reached when the facility has no row in m_shokuinjoho or the main query failed
            ' before filling.
            Return 0
        End If

    End Function

End Module
