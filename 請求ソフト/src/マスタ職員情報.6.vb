Imports Npgsql
Imports NpgsqlTypes

Partial Module マスタ職員情報

    ''' <summary>
    ''' Fills dt_eo雇用状況 with one row of per-category head-month totals for the facility and the
    ''' yyyymm month. Returns 1 when the table holds any row afterwards, else 0. dt_eo雇用状況 must be
    ''' an existing DataTable, and iTaishouYM must be six-digit yyyymm because the SQL slices and
    ''' parses it that way.
    ''' </summary>
    Public Function Get_eoKoyoJokyo_Chiiki(iShisetsu_No As String, iTaishouYM As String, iJitsuin As String, iShokuinNo_KanHo As String, iShokuinNo_ShouyoKanHo As String, P_SHUGYOKISOKU_TSUKI As Double, ByRef dt_eo雇用状況 As DataTable) As Integer
        ' SQL text of a CASE expression that yields a row's category code. It is pasted into every
        ' regular block wherever that block needs the category, so the database evaluates it once
        ' per F1 row rather than once per query.
        Dim Syokusyu_KB As String = ""
        ' The same kind of CASE text, keyed by @shokuin_s instead of @shokuin_k. The bonus blocks
        ' paste it where the regular blocks paste Syokusyu_KB.
        Dim Syokusyu_Sho_KB As String = ""
        ' Holds the complete query. Every other fragment ends up inside it, and it is the one
        ' string handed to the data adapter.
        Dim WhereBaseA As String = ""
        ' Each WhereShokusyu string is a parenthesised derived table returning 施設事業所コード, 職員番号 and
        ' one count column. Each is LEFT JOINed once into the final query under its own alias.
        Dim WhereShokusyuA1 As String = ""
        Dim WhereShokusyuA14 As String = ""
        Dim WhereShokusyuA9 As String = ""
        Dim WhereShokusyuAA0 As String = ""
        ' The B blocks mirror A1, A14, A9 and AA0 but count with the bonus expression and the
        ' bonus filter. They name their count column 賞人月数 instead of 人月数.
        Dim WhereShokusyuB1 As String = ""
        Dim WhereShokusyuB14 As String = ""
        Dim WhereShokusyuB9 As String = ""
        Dim WhereShokusyuBA0 As String = ""
        ' GROUP BY text appended at the end of every block. It is empty until the head-month
        ' expressions have been built, and it must be assigned before any block pastes it.
        Dim WhereShokusyuDayFrom As String = ""
        ' T4 blocks feed the 地4x columns with regular head-months, and T5 blocks feed the 地5x
        ' columns with bonus head-months.
        Dim WhereShokusyuT4_1_1 As String = ""
        Dim WhereShokusyuT4_1 As String = ""
        Dim WhereShokusyuT4_3 As String = ""
        Dim WhereShokusyuT4_5 As String = ""
        Dim WhereShokusyuT4_6 As String = ""
        Dim WhereShokusyuT4_7 As String = ""
        Dim WhereShokusyuT4_8 As String = ""
        Dim WhereShokusyuT5_1_1 As String = ""
        Dim WhereShokusyuT5_1 As String = ""
        Dim WhereShokusyuT5_3 As String = ""
        Dim WhereShokusyuT5_5 As String = ""
        Dim WhereShokusyuT5_6 As String = ""
        Dim WhereShokusyuT5_7 As String = ""
        Dim WhereShokusyuT5_8 As String = ""
        ' Select-list prefix shared by every block. The outer joins read exactly the two column
        ' names it produces.
        Dim SELECT_SHISETU_KB As String = ""
        ' FROM text naming the staff table with the alias F1. The filters and expressions below
        ' refer to F1 columns, so any query that pastes one of them must read from this FROM text.
        Dim FROM_JYOKEN As String = ""
        ' Local copies of the arguments. Of these, only the four string copies are bound as
        ' parameters.
        Dim iTaisyoYM As String = ""
        Dim ishisetsu As String = ""
        ' This number is concatenated into the SQL rather than bound, so both CASE tests compare
        ' constants. For one call, every @shokuin_k row therefore takes the same branch.
        Dim iJitsuinNo As Integer
        Dim ishokuin_no_K As String = ""
        Dim ishokuin_no_S As String = ""
        ' Lower bound for the target month in the A9, AA0, B9 and BA0 blocks, kept as a quoted SQL
        ' literal.
        Dim H28_07 As String = "'201607'"
        ' Condition built from H28_07. It tests @ym, not any row column, so it switches a whole
        ' column on or off for the month.
        Dim WHERE_H28_07 As String = ""

        ' Regular-period row filter: target facility, row active in the target month, and not
        ' excluded by yobi_24 or by the 028432 lookup.
        Dim WHERE_SHAKAI_F2 As String = ""
        ' Derived table that supplies the facility-level K06 value.
        Dim DAY_MONTH_F2 As String = ""
        ' Working-hours condition shared by most blocks. Blocks T4_6 to T4_8 and T5_6 to T5_8
        ' leave it out, and all other blocks include it.
        Dim Kinmu_F2 As String = ""

        ' Bonus-period row filter. It is wider in time than WHERE_SHAKAI_F2 and also restricted to
        ' June and December. Only the B and T5 blocks use it.
        Dim WHERE_SHAKAI_FA1 As String = ""
        ' Aggregate expression giving one staff member's regular head-months for the target month.
        Dim DAY_MONTH_FA1 As String = ""

        ' Aggregate expression giving one staff member's bonus head-months.
        Dim DAY_MONTH_FT5_1_1 As String = ""


        iTaisyoYM = iTaishouYM
        ishisetsu = iShisetsu_No
        ' CInt runs before the Try, so a non-numeric iJitsuin throws straight to the caller with
        ' no message box.
        iJitsuinNo = CInt(iJitsuin)
        ishokuin_no_K = iShokuinNo_KanHo
        ishokuin_no_S = iShokuinNo_ShouyoKanHo

        ' Reset here. The GROUP BY text is assigned further down, before the first block pastes
        ' it.
        WhereShokusyuDayFrom = ""

        '/// 共通
        Syokusyu_KB = Syokusyu_KB & vbCrLf & "  CASE WHEN F1.shokuin_no = trim(@shokuin_k)    AND " & iJitsuinNo & "   <  4  "
        ' When iJitsuinNo is below 4, the staff number matching @shokuin_k takes its category from
        ' 分類コード7 of the 028429 entry for the raw code. A blank 分類コード7 becomes null, and COALESCE
        ' then falls back to the trimmed system code. With no matching entry the subquery yields
        ' null, so that staff member passes no category test in any block.
        Syokusyu_KB = Syokusyu_KB & vbCrLf & "                       THEN (select COALESCE(case when ""分類コード7"" = '' then null else ""分類コード7"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) "
        Syokusyu_KB = Syokusyu_KB & vbCrLf & "                      WHEN F1.shokuin_no = trim(@shokuin_k)    AND " & iJitsuinNo & "   >= 4  "
        ' For iJitsuinNo 4 or more, the same lookup reads 分類コード8. This is a scalar subquery, so
        ' PostgreSQL raises an error if more than one 028429 entry matches one code. The Catch
        ' below then reports that error.
        Syokusyu_KB = Syokusyu_KB & vbCrLf & "                       THEN (select COALESCE(case when ""分類コード8"" = '' then null else ""分類コード8"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) "
        ' Staff other than @shokuin_k keep their raw syokusyu_cd. Later lookups compare it,
        ' untrimmed, with trim(システムコード).
        Syokusyu_KB = Syokusyu_KB & vbCrLf & "                      ELSE F1.syokusyu_cd "
        Syokusyu_KB = Syokusyu_KB & vbCrLf & "               END   "
        ' This is the same remapping, keyed by @shokuin_s. Only the bonus-period blocks (B and 地5)
        ' use it, so the two staff numbers are remapped independently.
        Syokusyu_Sho_KB = Syokusyu_Sho_KB & vbCrLf & "  CASE WHEN F1.shokuin_no = trim(@shokuin_s)   AND " & iJitsuinNo & "   <  4  "
        ' This CASE and Syokusyu_KB are separate strings, so a change to the remapping has to be
        ' made in both.
        Syokusyu_Sho_KB = Syokusyu_Sho_KB & vbCrLf & "                       THEN (select COALESCE(case when ""分類コード7"" = '' then null else ""分類コード7"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) "
        Syokusyu_Sho_KB = Syokusyu_Sho_KB & vbCrLf & "                      WHEN F1.shokuin_no = trim(@shokuin_s)   AND " & iJitsuinNo & "   >= 4  "
        Syokusyu_Sho_KB = Syokusyu_Sho_KB & vbCrLf & "                       THEN (select COALESCE(case when ""分類コード8"" = '' then null else ""分類コード8"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd ) "
        Syokusyu_Sho_KB = Syokusyu_Sho_KB & vbCrLf & "                      ELSE F1.syokusyu_cd "
        Syokusyu_Sho_KB = Syokusyu_Sho_KB & vbCrLf & "               END   "

        ' These two aliases are the keys every LEFT JOIN matches on, so renaming one means
        ' changing every ON clause.
        SELECT_SHISETU_KB = SELECT_SHISETU_KB & vbCrLf & " shisetsu_no " & _
                                                   "as 施設事業所コード ,shokuin_no as 職員番号 "

        ' H28_07 already carries its quotes, so it is inlined as a SQL string literal.
        WHERE_H28_07 = "@ym >= " & H28_07 & " "

        FROM_JYOKEN = FROM_JYOKEN & vbCrLf & " m_shokuinjoho F1 "

        ' The filter carries its own outer parentheses, so it can be joined to other conditions
        ' with and without its parts mixing with theirs.
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "( "
        ' The facility is bound as @shisetsu. Every block therefore sees only the target facility,
        ' even before the final where on F2.
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "            F1.shisetsu_no = @shisetsu     "
        ' The month range compares yyyymm strings from yobi_06 and yobi_07, and an open end counts
        ' as '999912'. A row with no yobi_06 gives null here and is never counted.
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "        and (@ym   between to_char(F1.yobi_06,'yyyymm')                     "
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "                            and to_char(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')),'yyyymm'))        "

        ' Rows with yobi_24 '1' are always excluded.
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "        and (coalesce(F1.yobi_24,'0') <> '1' )                                      "
        ' The FNコード type 028432 entry for yobi_22, valid on the first of the target month,
        ' excludes the row when its 分類コード1 is '1'. When no entry matches, coalesce gives '0' and
        ' the row passes. The bonus filter applies the same test with 分類コード2.
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "        and (coalesce((select ""分類コード1"" from ""FNコード""                                    "
        ' A 028432 entry matches on its trimmed system code against F1.yobi_22, and it must be
        ' valid on the first of the target month, inclusive at both ends. That date is built as
        ' text, so ym '202404' gives '20240401'.
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     "
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "                                      and (@ym || '01') >= ""開始年月日"" and ""終了年月日"" >= (@ym || '01') "
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '1') "
        WHERE_SHAKAI_F2 = WHERE_SHAKAI_F2 & vbCrLf & "    )"

        ' This has the same shape as WHERE_SHAKAI_F2, but the date test is widened and the
        ' June/December rule is added.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "( "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "            F1.shisetsu_no = @shisetsu     "
        ' The bonus filter accepts a row active in the target month, in the previous month, or on
        ' the first day of the next month. The bonus head-month expression therefore sees rows
        ' from the neighbouring months too.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "        and((@ym   between to_char(F1.yobi_06,'yyyymm')                     "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                            and to_char(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')),'yyyymm'))        "
        ' This builds the previous month as a yyyymm string. Example: ym '202401' gives '202312'.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "         OR  (TO_CHAR(DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + CAST('-1 month' AS INTERVAL),'yyyymm') "
        ' Example: ym '202406' gives '202405', so a row running 2024-05-01 to 2024-05-31 passes
        ' the date test although it ends before June. This lets the bonus expression add
        ' previous-month days.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                        between TO_CHAR(F1.yobi_06, 'yyyymm')                     "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                            and TO_CHAR(coalesce(F1.yobi_07, to_date('99991231','yyyymmdd')), 'yyyymm'))     "
        ' This compares the first day of the next month with the raw dates, not with yyyymm
        ' strings.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "         OR  (DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) "
        ' Example: ym '202412' gives 2025-01-01, so a row starting that day passes the date test.
        ' On its own, such a row adds no December days and fails the first-day test.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                        between            F1.yobi_06                     "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                            and coalesce(F1.yobi_07, to_date('99991231','yyyymmdd')))        "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "          ) "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "        and (coalesce(F1.yobi_24,'0') <> '1' )                                      "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "        and (coalesce((select ""分類コード2"" from ""FNコード""                                    "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                                    where ""コード種別ID"" = '028432'                     "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                                      and (@ym || '01') >= ""開始年月日"" and ""終了年月日"" >= (@ym || '01') "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "                                      and trim(""システムコード"") = F1.yobi_22),'0') <> '1')               "
        ' Only June and December targets can match. June needs yobi_20 '1' and December needs
        ' yobi_21 '1'. Any other month excludes every row, so all bonus columns are 0.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "        and ((SUBSTRING(@ym from 5 for 2) = '06' and coalesce(F1.yobi_20  ,'0') = '1')       "
        ' Example: ym '202406' gives '06', so only rows with yobi_20 '1' pass. ym '202412' uses
        ' yobi_21 instead. A null flag counts as '0'.
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "          or (SUBSTRING(@ym from 5 for 2) = '12' and coalesce(F1.yobi_21,'0') = '1'))      "
        WHERE_SHAKAI_FA1 = WHERE_SHAKAI_FA1 & vbCrLf & "    )"

        Kinmu_F2 = ""
        ' Kinmu_F2 is pasted into both regular and bonus blocks, so both periods share one hours
        ' test and one threshold.
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "( "
        ' AND binds tighter than OR, so this reads as (yobi_17 >= 6 and yobi_18 >= 5) or (ym >=
        ' '202304' and yobi_19 at least P_SHUGYOKISOKU_TSUKI and the category flag). The enclosing
        ' parentheses stop this OR from spreading into the surrounding WHERE.
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "            cast(F1.yobi_17 as numeric) >= 6.00 "
        ' A null yobi_17 or yobi_18 leaves the first alternative not true, so such a row can pass
        ' only through the second alternative. A value that cannot be cast to numeric makes
        ' PostgreSQL raise an error for the whole query.
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "        and cast(F1.yobi_18 as numeric) >= 5.00 "
        ' This is a text comparison. It orders correctly only because both sides are six-digit
        ' yyyymm strings.
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "         or '202304' <= @ym "
        ' The threshold is written into the SQL as the VB string form of the Double rather than
        ' bound. For example, 160 becomes '>= 160'.
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "        and cast(F1.yobi_19 as numeric) >= " & P_SHUGYOKISOKU_TSUKI & " "
        ' This lookup uses the raw F1.syokusyu_cd, not the remapped category. It passes only when
        ' 分類コード4 is '1', or when that column is blank and the trimmed code itself is '1'. With no
        ' 028429 entry the comparison is null, so the second alternative fails.
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "        and '1' = (select COALESCE(case when ""分類コード4"" = '' then null else ""分類コード4"" end,trim(""システムコード"")) from ""FNコード""   where ""コード種別ID"" = '028429' and trim(""システムコード"") = F1.syokusyu_cd )  "
        Kinmu_F2 = Kinmu_F2 & vbCrLf & "    )"


        '/// 
        DAY_MONTH_F2 = ""
        ' The final query joins this derived table by facility alone. It must therefore return at
        ' most one row per facility, which the GROUP BY below ensures.
        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "(                                                                         "
        ' This takes the largest yobi_19 among rows active in the month with yobi_16 '01', one row
        ' per facility. When no such row exists the join gives null, which becomes 0 at K06.
        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "    select  shisetsu_no as 施設事業所コード ,MAX(cast(F1.yobi_19 as numeric)) as 所労時間                                                                   "
        ' FROM_JYOKEN supplies the F1 alias that WHERE_SHAKAI_F2 refers to.
        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "     where                                                                            "
        ' Only rows passing the regular filter with yobi_16 '01' feed the maximum. Example: two
        ' such rows with yobi_19 160 and 120 give 所労時間 160.
        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "   and F1.yobi_16 = '01'                                                "
        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "     GROUP  BY F1.shisetsu_no "

        DAY_MONTH_F2 = DAY_MONTH_F2 & vbCrLf & "    )  "

        DAY_MONTH_FA1 = ""
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "( "
        ' This is pasted into the select lists of blocks grouped by facility and staff number, so
        ' its max and sum run over one staff member's rows. Only rows passing that block's whole
        ' WHERE reach them. If a month is split over two rows and one fails the hours or category
        ' test, only the other row's days count.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "           case when                                                                  "
        ' Over the group, max is 1 only when some row of this staff member covers the first day of
        ' the target month. A staff member who starts mid-month always falls to the else branch.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                     (max(case when (to_date(@ym   || '01','yyyymmdd')) between F1.yobi_06          "
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                                               and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) "
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                               then 1 else 0 end)=1) "
        ' Each row's days in the target month are clipped to the month and floored at 0, then
        ' summed across the staff member's rows. An open end counts as 9999-12-31. Example for ym
        ' '202404' (30 days): rows 2024-04-01..2024-04-15 and 2024-04-16..open give 15 + 15 = 30,
        ' and 30 >= 30, so the result is 1.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                 and (   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) , DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) "
        ' A second example for ym '202404': one row from 2024-04-10 with no end gives 2024-04-30
        ' minus 2024-04-10 plus one day, which is 21 days and below 30. The row also fails the
        ' first-day test, so the else branch decides the value.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                                      - GREATEST(F1.yobi_06, to_date(@ym || '01','yyyymmdd')) + cast('1 Day' as interval)))) "
        ' The right-hand side is the month length, read as the day number of the month's last day.
        ' '202404' gives 30 and '202402' gives 29.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                      >= extract(day from DATE_TRUNC('month', TO_DATE(@ym || '01', 'yyyymmdd')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval))) "
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "           then 1                                                                "
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "           else                                                                       "
        ' When the whole month is not covered, yobi_25 and yobi_26 each add 0.5 when their max is
        ' '1'. The value is therefore 0, 0.5 or 1.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                     case max(F1.yobi_25) when '1' then 0.5 when null then 0 else 0 end                 "
        ' Each test looks at the maximum over the staff member's rows, so a row holding '1' counts
        ' only when no other row holds a greater value. Example for ym '202404': one row from
        ' 2024-04-16 with yobi_25 '1' and yobi_26 null fails the full-month test and gives 0.5.
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "                   + case max(F1.yobi_26) when '1' then 0.5 when null then 0 else 0 end                "
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "           end                                                                        "
        DAY_MONTH_FA1 = DAY_MONTH_FA1 & vbCrLf & "    ) "

        WhereShokusyuDayFrom = ""
        ' Every category block groups by facility and staff number, so each block returns at most
        ' one row per staff member. The LEFT JOINs rely on this: a second row per staff member
        ' would duplicate the F2 row and double its sums. The grouping is also required because
        ' the head-month expressions aggregate.
        WhereShokusyuDayFrom = WhereShokusyuDayFrom & vbCrLf & "        GROUP BY F1.shisetsu_no,F1.shokuin_no    "

        '/// 
        DAY_MONTH_FT5_1_1 = ""
        ' Bonus-period head-months per staff member, always 1 or 0. The sums run over every row
        ' grouped under one staff number, so split rows add up.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "( "
        ' The result is 1 only when the first-day test holds and at least one of the two day
        ' totals below exceeds its month length. Otherwise the else gives 0.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "           case when                                                                  "
        ' The first day of the target month must lie inside at least one of the staff member's
        ' rows, or the result is 0. Unlike the regular count, this expression has no half values.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                     (max(case when to_date(@ym || '01','yyyymmdd') between F1.yobi_06          "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                                               and coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')) "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                               then 1 else 0 end)=1) "
        ' For the target month this adds the days covered in that month to the days covered in the
        ' previous month, and the total must exceed the previous month's length. Example for ym
        ' '202406', one row starting 2024-05-01 with no end: June gives 30, May gives 31, and 61 >
        ' 31, so the staff member counts as 1.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                 and ((   sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) "
        ' Target-month days per row are computed as in DAY_MONTH_FA1. A row that ended in the
        ' previous month, admitted by the bonus filter, gives a negative difference, which
        ' greatest floors to 0.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                                      - GREATEST(F1.yobi_06, to_date(@ym || '01','yyyymmdd')) + cast('1 Day' as interval) ) ) ) "
        ' For previous-month days, each row's end is clipped to the day before the target month
        ' and its start to the first of the previous month. Example for ym '202412': a row from
        ' 2024-11-15 with no end gives 2024-11-30 minus 2024-11-15 plus one day, which is 16.
        ' Adding December's 31 gives 47, and 47 > 30, so the result is 1.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                       + sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + cast('-1 Day' as interval)) "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                                      - GREATEST(F1.yobi_06, DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + cast('-1 month' as interval) ) + cast('1 Day' as interval) )))) "
        ' This is the previous month's length, taken as the day number of the day before the
        ' target month: ym '202406' gives 31 (May) and ym '202412' gives 30 (November).
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                      >  extract(day from DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + cast('-1 Day' as interval)) "
        ' The second branch adds target-month days to the days counted from the first of the next
        ' month up to the first of the next month, then compares the total with the next month's
        ' length. Either branch alone is enough to give 1.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                  or  (  sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + CAST('1 month' AS INTERVAL) + cast('-1 Day' as interval) ) "
        ' This repeats the target-month sum from the first branch, so both totals start from the
        ' same figure.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                                      - GREATEST(F1.yobi_06, to_date(@ym || '01','yyyymmdd')) + cast('1 Day' as interval) ) ) ) "
        ' Per row this term is 0 or 1. Both the end and the start are clipped at the first of the
        ' next month, so only a row covering that day gives 1, and every other row floors to 0.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                       + sum(greatest(0,extract(day from least(coalesce(F1.yobi_07,to_date('99991231','yyyymmdd')), DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + cast('1 month' as interval)) "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                                      - GREATEST(F1.yobi_06, DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + cast('1 month' as interval) ) + cast('1 Day' as interval) )))) "
        ' Example for ym '202412': one row from 2024-12-01 with no end gives 31 plus the 1 for
        ' January 1, and 32 > 31, so this branch holds. For ym '202406` with non-overlapping rows,
        ' the total is at most 30 + 1 = 31, which is not greater than July's 31, so June depends
        ' on the first branch.
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                      >  extract(day from DATE_TRUNC('month', TO_DATE(@ym || '01', 'YYYYMMDD')) + cast('1 month' as interval) + cast('-1 Day' as interval)) "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "                      )                                                          "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "           then 1                                                                "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "           else 0 "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "           end                                                                        "
        DAY_MONTH_FT5_1_1 = DAY_MONTH_FT5_1_1 & vbCrLf & "    ) "

        '/// A1(常勤並み保育士）
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & " ( "

        ' The count column is named 人月数 here, and the outer select reads FA_1.人月数. Renaming it
        ' means changing that coalesce as well.
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FA1 & " 人月数                                                                    "
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "      where                                                                           "
        ' Both pasted filters carry their own parentheses, which keeps Kinmu_F2's OR inside its
        ' group when the filters are joined with and.
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "             " & WHERE_SHAKAI_F2 & " and " & Kinmu_F2 & "                                                            "
        ' The category test looks up 分類コード2 for the remapped code. With no 028429 entry the
        ' subquery gives null, LIKE gives null, and the row drops out of this block.
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "       and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            "
        ' 分類コード2 holds flag characters, and LIKE checks whether a flag appears anywhere in it, so
        ' one category can count in several columns. A1 takes flag 1 or flag 5.
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "                                     and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%1%'  "
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "             or (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "                                   where ""コード種別ID"" = '028429'                            "
        ' A category carrying both flags still contributes once per staff member, because the flag
        ' tests only select rows and do not add to the count.
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "                                     and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%5%'  )"
        ' The GROUP BY follows the WHERE conditions directly, so it must remain the last part of
        ' the block text.
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuA1 = WhereShokusyuA1 & vbCrLf & "     )  "

        '/// A14(常うち看護）
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & " ( "

        ' A14 counts with the regular expression but selects staff by explicit remapped codes
        ' rather than by a 分類コード2 flag.
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FA1 & " 人月数                                                                    "
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "     where                                                                           "
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "             " & WHERE_SHAKAI_F2 & " and " & Kinmu_F2 & "                                                            "
        ' Only the two listed category codes count here, compared after remapping.
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "        and  (" & Syokusyu_KB & " in ( '0715','0716'))                        "
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuA14 = WhereShokusyuA14 & vbCrLf & "    ) "

        '/// A9(常教諭等）
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & " ( "

        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FA1 & " 人月数                                 "
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "      where                                                                           "
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "             " & WHERE_SHAKAI_F2 & " and " & Kinmu_F2 & "                                                            "
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        ' A9 selects categories whose 分類コード2 contains '9'.
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%9%'  )"
        ' With ym before '201607', A9, AA0, B9 and BA0 are always 0. The text comparison holds
        ' because both values are six-digit strings.
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "        and  " & WHERE_H28_07 & ""
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuA9 = WhereShokusyuA9 & vbCrLf & "     ) "

        '/// AA0(常市長が認める者）
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & " ( "

        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FA1 & " 人月数                                 "
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "      where                                                                           "
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "             " & WHERE_SHAKAI_F2 & " and " & Kinmu_F2 & "                                                            "
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        ' LIKE is case-sensitive in PostgreSQL, so only an upper-case A in 分類コード2 selects the
        ' category here.
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%A%'  )"
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "        and  " & WHERE_H28_07 & ""
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuAA0 = WhereShokusyuAA0 & vbCrLf & "     ) "

        '/// 賞与人月数 B1
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & " ( "

        ' B1 applies the same flag test as A1 (flags 1 or 5), but its value comes from the bonus
        ' expression and the bonus filter, so outside June and December it is 0.
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FT5_1_1 & " 賞人月数                                                                  "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "      where                                                                           "
        ' Bonus blocks use the bonus filter (WHERE_SHAKAI_FA1), the bonus head-month expression,
        ' and the category keyed by @shokuin_s.
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "             " & WHERE_SHAKAI_FA1 & " and " & Kinmu_F2 & "                                                            "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        ' Syokusyu_Sho_KB remaps @shokuin_s, so the staff member remapped here can differ from the
        ' one remapped in A1.
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%1%'  "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "              or (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%5%'  )"
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuB1 = WhereShokusyuB1 & vbCrLf & "     ) "

        '/// 賞与人月数 B14
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & " ( "

        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FT5_1_1 & " 賞人月数                                                                  "
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "     where                                                                           "
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "             " & WHERE_SHAKAI_FA1 & " and " & Kinmu_F2 & "                                                            "
        ' For @shokuin_s, the listed codes are checked after that staff member's own remapping
        ' through Syokusyu_Sho_KB.
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "        and  (" & Syokusyu_Sho_KB & " in ( '0715','0716'))                        "
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuB14 = WhereShokusyuB14 & vbCrLf & "    ) "

        '/// 賞与人月数 B9
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & " ( "

        ' B9 is the bonus counterpart of A9: flag 9, with the same lower bound on @ym.
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FT5_1_1 & " 賞人月数                                 "
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "      where                                                                           "
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "             " & WHERE_SHAKAI_FA1 & " and " & Kinmu_F2 & "                                                            "
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & " ) like '%9%'  )"
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "        and  " & WHERE_H28_07 & ""
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuB9 = WhereShokusyuB9 & vbCrLf & "     ) "

        '/// 賞与人月数 BA0
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & " ( "

        ' BA0 is the bonus counterpart of AA0: an upper-case A flag, with the same lower bound on
        ' @ym.
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "     select  " & SELECT_SHISETU_KB & "," & DAY_MONTH_FT5_1_1 & " 賞人月数                                 "
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "       from  " & FROM_JYOKEN & "                                                      "
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "      where                                                                           "
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "             " & WHERE_SHAKAI_FA1 & " and " & Kinmu_F2 & "                                                            "
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & " ) like '%A%'  )"
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "        and  " & WHERE_H28_07 & ""
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "             " & WhereShokusyuDayFrom & ""
        WhereShokusyuBA0 = WhereShokusyuBA0 & vbCrLf & "     ) "

        '/// 地41(保育士）
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "( "
        ' 地41_保育士 accepts flag 1 only, whereas A1 also accepts flag 5.
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数 "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "      from  " & FROM_JYOKEN & " "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "     where "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "   and " & Kinmu_F2 & " "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%1%'  )"
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "            " & WhereShokusyuDayFrom & " "
        WhereShokusyuT4_1_1 = WhereShokusyuT4_1_1 & vbCrLf & "    ) "

        '/// 地41(従事者）
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "( "
        ' 地41_従事者 accepts flag 1 or the remapped code '0707'.
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数 "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "      from  " & FROM_JYOKEN & " "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "     where "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "   and " & Kinmu_F2 & " "
        ' The double opening parenthesis groups the flag test with the '0707' alternative below
        ' it. Without it, that OR would escape and admit '0707' rows regardless of the facility,
        ' month and hours conditions before it.
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "        and  ((  (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%1%'  )"
        ' Besides flag 1, code '0707' also counts here, as it does in 地45 and their bonus
        ' counterparts.
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "             or " & Syokusyu_KB & " in (  '0707') )                                                   "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "            " & WhereShokusyuDayFrom & " "
        WhereShokusyuT4_1 = WhereShokusyuT4_1 & vbCrLf & "    ) "

        '/// T4-3(有資格者）    
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "(                                                                        "
        ' T4_3 builds the same filter and expression as T4_1_1, so 地43_有資格者 and 地41_保育士 come out
        ' equal.
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数                                                                   "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "     where                                                                            "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "   and " & Kinmu_F2 & "                                                               "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%1%'  )"
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT4_3 = WhereShokusyuT4_3 & vbCrLf & "    ) "

        '/// T4-5(年休代替）
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "(                                                                        "
        ' T4_5 builds the same filter and expression as T4_1, so 地45_年休代替 and 地41_従事者 come out
        ' equal.
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数                                                                   "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "     where                                                                            "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "   and " & Kinmu_F2 & "                                                               "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "        and  ((   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%1%'  )"
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "            or " & Syokusyu_KB & " in (  '0707') )"
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT4_5 = WhereShokusyuT4_5 & vbCrLf & "    ) "

        ' T4_6 counts categories with flag 4, using the regular expression.
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "(                                                                        "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数                                                                   "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "     where                                                                            "
        ' Like T5_6 to T5_8, the blocks T4_6, T4_7 and T4_8 have no working-hours condition
        ' (Kinmu_F2).
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "                                                                       "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%4%'  )"
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT4_6 = WhereShokusyuT4_6 & vbCrLf & "    ) "

        ' T4_7 counts categories with flag 3, using the regular expression and no hours test.
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "(                                                                        "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数                                                                   "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "     where                                                                            "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "                                                                       "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & " ) like '%3%'  )"
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT4_7 = WhereShokusyuT4_7 & vbCrLf & "    ) "

        ' T4_8 counts categories with flag 2, using the regular expression and no hours test.
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "(                                                                        "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FA1 & "   人月数                                                                   "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "     where                                                                            "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "            " & WHERE_SHAKAI_F2 & "                                                                       "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_KB & ") like '%2%'  )"
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT4_8 = WhereShokusyuT4_8 & vbCrLf & "    ) "

        ' T5_1_1 is the bonus counterpart of T4_1_1: flag 1 only, remapped through @shokuin_s.
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "   and " & Kinmu_F2 & "                                                               "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%1%'  )"
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_1_1 = WhereShokusyuT5_1_1 & vbCrLf & "    ) "

        ' T5_1 mirrors T4_1 with the bonus filter and expression: flag 1 or the remapped code
        ' '0707'.
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "   and " & Kinmu_F2 & "                                                               "
        ' As in T4_1, the double parenthesis keeps the '0707' OR inside this condition.
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "        and  ((  (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%1%'  )"
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "             or " & Syokusyu_Sho_KB & " in (  '0707') )                                                   "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_1 = WhereShokusyuT5_1 & vbCrLf & "    ) "

        ' T5_3 builds the same filter and expression as T5_1_1, so 地53_賞有資格者 equals 地51_賞保育士.
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "   and " & Kinmu_F2 & "                                                               "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%1%'  )"
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_3 = WhereShokusyuT5_3 & vbCrLf & "    ) "

        ' T5_5 builds the same filter and expression as T5_1, so 地55_賞年休代替 equals 地51_賞従事者.
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "   and " & Kinmu_F2 & "                                                               "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "        and  ((   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%1%'  )"
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "            or " & Syokusyu_Sho_KB & " in (  '0707') )"
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_5 = WhereShokusyuT5_5 & vbCrLf & "    ) "

        ' T5_6 counts flag 4 with the bonus expression and no hours test.
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "                                                                       "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%4%'  )"
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_6 = WhereShokusyuT5_6 & vbCrLf & "    ) "

        ' T5_7 counts flag 3 with the bonus expression and no hours test.
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "                                                                       "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%3%'  )"
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_7 = WhereShokusyuT5_7 & vbCrLf & "    ) "

        ' T5_8 counts flag 2 with the bonus expression and no hours test.
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "(                                                                        "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "    select  " & SELECT_SHISETU_KB & "  ," & DAY_MONTH_FT5_1_1 & "   賞人月数                                                                  "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "      from  " & FROM_JYOKEN & "                                                         "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "     where                                                                            "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "            " & WHERE_SHAKAI_FA1 & "                                                                       "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "        and  (   (select ""分類コード2"" from ""FNコード""                                           "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "                                    where ""コード種別ID"" = '028429'                            "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "                                      and trim(""システムコード"") = " & Syokusyu_Sho_KB & ") like '%2%'  )"
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "            " & WhereShokusyuDayFrom & "   "
        WhereShokusyuT5_8 = WhereShokusyuT5_8 & vbCrLf & "    ) "

        '/// 職種フィルターここまで

        '/// SELECT FROM 
        WhereBaseA = WhereBaseA & vbCrLf & " select "
        ' The outer query sums the per-staff values within each facility. Because the inner where
        ' keeps one facility, it returns one row or none.
        WhereBaseA = WhereBaseA & vbCrLf & "         施設事業所コード"
        ' Each staff member adds 0, 0.5 or 1 to a regular column and 0 or 1 to a bonus column.
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(A_1 )    ""A1_常勤並み保育士"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(A_14)    ""A14_常うち看護""   "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(A_9 )    ""A9_常教諭等""   "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(A_A0)    ""AA0_常市長認""   "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(B_1 )    ""B1_賞常勤並み保育士""    "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(B_14)    ""B14_賞常うち看護""   "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(B_9 )    ""B9_賞常教諭等""  "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(B_A0)    ""BA0_賞常市長が認""  "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_1_1)  ""地41_保育士"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_1)    ""地41_従事者"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_3)    ""地43_有資格者"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_5)    ""地45_年休代替"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_6)    ""地46_うち看護師"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_7)    ""地47_国調理員"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T4_8)    ""地48_うち栄養士"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_1_1)  ""地51_賞保育士"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_1)    ""地51_賞従事者"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_3)    ""地53_賞有資格者"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_5)    ""地55_賞年休代替"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_6)    ""地56_賞うち看護師"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_7)    ""地57_賞国調理員"" "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   sum(T5_8)    ""地58_賞うち栄養士"" "
        ' K06 comes from a join on facility only, so every staff row carries the same value, and
        ' max keeps it once. Example: 12 staff rows at 160 would sum to 1920, while max gives 160.
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   max(K06 )    ""補06_標準勤務時間数"" "
        ' The inner query yields one row per staff pair of the facility, with each block's count
        ' beside it.
        WhereBaseA = WhereBaseA & vbCrLf & "   FROM ("
        '/// SELECT FROM
        WhereBaseA = WhereBaseA & vbCrLf & " select "
        ' The facility code is taken from F2 rather than from a block, because a block's columns
        ' are null for staff it did not select.
        WhereBaseA = WhereBaseA & vbCrLf & "         F2.施設事業所コード"
        ' A block gives null for staff it does not select, and coalesce turns that into 0 so the
        ' sums stay numeric.
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FA_1.人月数   ,0)  A_1   "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FA_14.人月数  ,0)  A_14 "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FA_9.人月数   ,0)  A_9  "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FA_A0.人月数  ,0)  A_A0 "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FB_1.賞人月数 ,0)  B_1  "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FB_14.賞人月数,0)  B_14 "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FB_9.賞人月数 ,0)  B_9  "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FB_A0.賞人月数,0)  B_A0 "
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_1_1.人月数  ,0)  T4_1_1"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_1.人月数  ,0)  T4_1"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_3.人月数  ,0)  T4_3"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_5.人月数  ,0)  T4_5"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_6.人月数  ,0)  T4_6"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_7.人月数  ,0)  T4_7"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT4_8.人月数  ,0)  T4_8"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_1_1.賞人月数,0)  T5_1_1"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_1.賞人月数,0)  T5_1"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_3.賞人月数,0)  T5_3"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_5.賞人月数,0)  T5_5"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_6.賞人月数,0)  T5_6"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_7.賞人月数,0)  T5_7"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FT5_8.賞人月数,0)  T5_8"
        WhereBaseA = WhereBaseA & vbCrLf & "     ,   coalesce(FK06.所労時間 ,0)  K06 "
        ' F2 lists every distinct facility and staff pair in the whole table, regardless of month,
        ' and the facility filter is applied only at the end. Staff who match no category still
        ' appear with zeros, so a facility with any staff row yields one result row.
        WhereBaseA = WhereBaseA & vbCrLf & "   from  (select DISTINCT shisetsu_no AS 施設事業所コード,shokuin_no as 職員番号 FROM m_shokuinjoho) F2"
        ' Each block is joined on both facility and staff number, matching the pair that F2 lists.
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuA1 & ")  FA_1 on  FA_1.施設事業所コード = F2.施設事業所コード and   FA_1.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuA14 & ") FA_14 on FA_14.施設事業所コード = F2.施設事業所コード and  FA_14.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuA9 & ")  FA_9 on  FA_9.施設事業所コード = F2.施設事業所コード and   FA_9.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuAA0 & ") FA_A0 on FA_A0.施設事業所コード = F2.施設事業所コード and  FA_A0.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuB1 & ")  FB_1 on  FB_1.施設事業所コード = F2.施設事業所コード and   FB_1.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuB14 & ") FB_14 on FB_14.施設事業所コード = F2.施設事業所コード and  FB_14.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuB9 & ")  FB_9 on  FB_9.施設事業所コード = F2.施設事業所コード and   FB_9.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuBA0 & ") FB_A0 on FB_A0.施設事業所コード = F2.施設事業所コード and  FB_A0.職員番号 = F2.職員番号 "
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_1_1 & ")  FT4_1_1 on  FT4_1_1.施設事業所コード = F2.施設事業所コード and  FT4_1_1.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_1 & ")  FT4_1 on  FT4_1.施設事業所コード = F2.施設事業所コード and  FT4_1.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_3 & ")  FT4_3 on  FT4_3.施設事業所コード = F2.施設事業所コード and  FT4_3.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_5 & ")  FT4_5 on  FT4_5.施設事業所コード = F2.施設事業所コード and  FT4_5.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_6 & ")  FT4_6 on  FT4_6.施設事業所コード = F2.施設事業所コード and  FT4_6.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_7 & ")  FT4_7 on  FT4_7.施設事業所コード = F2.施設事業所コード and  FT4_7.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT4_8 & ")  FT4_8 on  FT4_8.施設事業所コード = F2.施設事業所コード and  FT4_8.職員番号 = F2.職員番号"
        ' Each LEFT JOIN attaches to F2 alone, so the order of the joins, such as T5_1 before
        ' T5_1_1, does not change the result.
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT5_1 & ")  FT5_1 on  FT5_1.施設事業所コード = F2.施設事業所コード and  FT5_1.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "     LEFT JOIN (" & WhereShokusyuT5_1_1 & ")  FT5_1_1 on FT5_1_1.施設事業所コード = F2.施設事業所コード and FT5_1_1.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT5_3 & ")  FT5_3 on  FT5_3.施設事業所コード = F2.施設事業所コード and  FT5_3.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT5_5 & ")  FT5_5 on  FT5_5.施設事業所コード = F2.施設事業所コード and  FT5_5.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT5_6 & ")  FT5_6 on  FT5_6.施設事業所コード = F2.施設事業所コード and  FT5_6.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT5_7 & ")  FT5_7 on  FT5_7.施設事業所コード = F2.施設事業所コード and  FT5_7.職員番号 = F2.職員番号"
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & WhereShokusyuT5_8 & ")  FT5_8 on  FT5_8.施設事業所コード = F2.施設事業所コード and  FT5_8.職員番号 = F2.職員番号"
        ' FK06 is joined on facility only, which is why the outer query takes max of K06.
        WhereBaseA = WhereBaseA & vbCrLf & "         LEFT JOIN (" & DAY_MONTH_F2 & " )   FK06 on   FK06.施設事業所コード = F2.施設事業所コード"
        ' The facility filter is applied to F2 after all joins. The blocks and FK06 already filter
        ' by @shisetsu, so other facilities' F2 rows would carry only nulls and are dropped here.
        WhereBaseA = WhereBaseA & vbCrLf & "  where  F2.施設事業所コード = @shisetsu"
        ' The derived table is named tab so that the outer select can read its columns.
        WhereBaseA = WhereBaseA & vbCrLf & " ) as tab"

        ' The WHERE keeps a single facility, so this grouping produces at most one row.
        WhereBaseA = WhereBaseA & vbCrLf & " " & " GROUP  BY 施設事業所コード"
        WhereBaseA = WhereBaseA & vbCrLf & " " & " order  by 施設事業所コード"

        ' The connection is not opened here. A data adapter's Fill opens a closed connection
        ' itself and closes it again afterwards.
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand

        Try
            ''/// SELECT
            Dim adapter As New NpgsqlDataAdapter(WhereBaseA, cn)
            ' If() replaces only Nothing with an empty string.
            adapter.SelectCommand.Parameters.Add("shisetsu", NpgsqlDbType.Text).Value = If(ishisetsu, "")
            ' @ym is bound as text, and the SQL reads it with to_date and SUBSTRING as yyyymm. A
            ' value to_date cannot parse makes PostgreSQL raise an error, which the Catch handles.
            adapter.SelectCommand.Parameters.Add("ym", NpgsqlDbType.Text).Value = If(iTaisyoYM, "")
            ' Both staff numbers are trimmed in the SQL before they are compared with
            ' F1.shokuin_no, so spaces around these arguments do not affect the match.
            adapter.SelectCommand.Parameters.Add("shokuin_k", NpgsqlDbType.Text).Value = If(ishokuin_no_K, "")
            ' Each placeholder appears many times in the query text, and one parameter per name
            ' serves every occurrence.
            adapter.SelectCommand.Parameters.Add("shokuin_s", NpgsqlDbType.Text).Value = If(ishokuin_no_S, "")
            ' Fill appends to any rows already in the table, and the 1/0 result counts those rows
            ' too, so pass an empty table.
            adapter.Fill(dt_eo雇用状況)

        Catch ex As Exception
            ' Errors are shown and logged but not rethrown. With an empty table the function then
            ' returns 0.
            MessageBox.Show("エラーが発生しました。" + vbCrLf _
                                + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log line is prefixed with Module1.strUser_Id and then carries the exception
            ' message.
            LogClass.OutDebugLog(Module1.strUser_Id & " " & ex.Message, "")
        Finally
            ' This runs whether or not Fill succeeded. Closing an ADO.NET connection that is
            ' already closed does nothing.
            cmd.Dispose()
            cn.Close()
        End Try

        ' F2 lists staff pairs regardless of month, so a facility with any row in m_shokuinjoho
        ' gives 1 even when every count is 0. Given an empty table on entry, 0 means the facility
        ' has no staff rows or the query failed.
        If dt_eo雇用状況.Rows.Count > 0 Then
            Get_eoKoyoJokyo_Chiiki = 1
        Else
            Get_eoKoyoJokyo_Chiiki = 0
        End If

    End Function

End Module
