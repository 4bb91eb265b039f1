' Queries the staff master table m_shokuinjoho in PostgreSQL through Npgsql, either to count staff
' who are active around a reference date for one facility or to copy their rows into tables of a
' caller-supplied DataSet. Each function builds its SQL as a string, embeds the reference dates as
' literals, passes the facility number as the @shisetsu_no parameter, and fills a fresh DataSet
' through a new connection from Module1.DBCONNECTION. The count functions have no Try block, so
' database errors reach the caller. The two loaders catch every exception, show it and log it, and
' always return 0. The loaders append to named tables that must already exist in dtSet.
' CHECK_05NINGETSU splits the month at its midpoint and adds up four calls made on that split.
Imports Npgsql

Partial Module マスタ職員情報
    ''' <summary>
    ''' 職員数を取得します。
    ''' </summary>
    ''' <param name="iKijunDT">指定月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <returns>職員数</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_SU(ByVal iKijunDT As Date, _
                                   ByVal iShisetsu_No As String) As Integer
        ' DateAdd1 is the exclusive upper bound, one calendar month after iKijunDT. With iKijunDT
        ' on the 1st it is the 1st of the next month. DateAdd clamps to the end of the month, so
        ' day 31 followed by a 30-day month gives day 30.
        Dim DateAdd1 As Date = DateAdd("m", 1, iKijunDT)    'iKijunDT(<) DateAdd1


        Dim strSQL As String = ""
        strSQL = ""
        strSQL += vbCrLf + " SELECT "
        strSQL += vbCrLf + "       count(*) as CNT  "
        strSQL += vbCrLf + " FROM m_shokuinjoho "
        strSQL += vbCrLf + " WHERE "
        ' A row counts if its yobi_06/yobi_07 span overlaps the half-open window [iKijunDT,
        ' DateAdd1): it starts before DateAdd1 and ends on or after iKijunDT, and a NULL end means
        ' open. For example, a row starting mid-month with a NULL yobi_07 is counted, but a row
        ' ending the day before iKijunDT is not. The Date is turned into text in the current
        ' culture's date format, with the time added when it is not midnight, and the server
        ' parses that literal.
        strSQL += vbCrLf + "     yobi_06     <  '" & DateAdd1 & "'"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     yobi_07     >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     yobi_07     is NULL"
        strSQL += vbCrLf + " ) AND "
        ' The START_DATE/END_DATE pair must overlap the same window as well, so both spans have to
        ' touch the month for a row to count.
        strSQL += vbCrLf + "     START_DATE  <  '" & DateAdd1 & "'"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     END_DATE    >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     END_DATE    is NULL"
        strSQL += vbCrLf + " ) "
        strSQL += vbCrLf + " AND "
        ' The facility number is the only bound parameter. The dates above are text within the
        ' SQL.
        strSQL += vbCrLf + " SHISETSU_NO    = @shisetsu_no"

        '   ↓共通のDBオブジェクト生成
        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim sqlCommand As New NpgsqlCommand
        'データセット定義
        Dim retDataSet As New DataSet
        ' Fill opens the closed connection by itself and closes it again afterwards, so this
        ' function never opens or closes it directly.
        Dim dataAdapter As New NpgsqlDataAdapter(strSQL, dbConnection)
        ' Nothing is sent as an empty string rather than a database NULL, so the equality test
        ' compares against that string instead of matching no rows the way NULL would.
        dataAdapter.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))
        'データセット項目設定
        dataAdapter.Fill(retDataSet, "M_JIDOUJOHO")


        'データセット判定
        If retDataSet.Tables(0).Rows.Count = 0 Then
            ' count(*) with no GROUP BY returns exactly one row, even when nothing matches, and
            ' that row then holds 0.
            Return 0
        Else
            ' Tables(0) is the table Fill just created, because retDataSet started empty. CNT
            ' arrives as a PostgreSQL bigint and is narrowed to Integer by late binding.
            Return retDataSet.Tables(0).Rows(0)("CNT")
        End If

    End Function

    ''' <summary>
    ''' 有資格者数を取得します。
    ''' </summary>
    ''' <param name="iKijunDT">指定月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <returns>有資格者数</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_SHIKAKU(ByVal iKijunDT As Date, _
                                        ByVal iShisetsu_No As String) As Integer


        Dim strSQL As String = ""
        strSQL = ""
        strSQL += vbCrLf + " SELECT "
        strSQL += vbCrLf + "       count(*) as CNT  "
        strSQL += vbCrLf + " FROM m_shokuinjoho "
        strSQL += vbCrLf + " WHERE "
        ' This is a point-in-time test, unlike Get_SHOKUIN_SU: the row must have started on or
        ' before iKijunDT and must not have ended before it. A row starting on day 10 is missed
        ' when iKijunDT is day 1 of that month.
        strSQL += vbCrLf + "     yobi_06     <= '" & iKijunDT & "'"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     yobi_07     >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     yobi_07     is NULL"
        strSQL += vbCrLf + " ) AND "
        strSQL += vbCrLf + "     START_DATE  <= '" & iKijunDT & "'"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     END_DATE    >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     END_DATE    is NULL"
        strSQL += vbCrLf + " ) "

        strSQL += vbCrLf + " AND "
        strSQL += vbCrLf + " SHISETSU_NO    = @shisetsu_no"

        strSQL += vbCrLf + " AND "
        ' Only rows with job code '0907' are eligible here.
        strSQL += vbCrLf + "    SYOKUSYU_CD    IN('0907') "
        strSQL += vbCrLf + " AND ("
        ' A row qualifies when any one of the four qualification slots holds '01', '02' or '03'. A
        ' row with several matching slots still counts once, because count(*) counts rows.
        strSQL += vbCrLf + "     SIKAKU_CD1    IN('01','02','03') "
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     SIKAKU_CD2    IN('01','02','03') "
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     SIKAKU_CD3    IN('01','02','03') "
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     SIKAKU_CD4    IN('01','02','03') "
        strSQL += vbCrLf + " )"

        '   ↓共通のDBオブジェクト生成
        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim sqlCommand As New NpgsqlCommand
        'データセット定義
        Dim retDataSet As New DataSet
        Dim dataAdapter As New NpgsqlDataAdapter(strSQL, dbConnection)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))
        'データセット項目設定
        dataAdapter.Fill(retDataSet, "M_JIDOUJOHO")


        ' No empty check is needed, because the aggregate always yields one row.
        Return retDataSet.Tables(0).Rows(0)("CNT")

    End Function

    ''' <summary>
    ''' 職種コード0907の職員数を取得します。
    ''' </summary>
    ''' <param name="iKijunDT">指定月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <returns>職員数</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_KATEITEKI(ByVal iKijunDT As Date, _
                                           ByVal iShisetsu_No As String) As Integer


        Dim strSQL As String = ""
        strSQL = ""
        strSQL += vbCrLf + " SELECT "
        strSQL += vbCrLf + "       count(*) as CNT  "
        strSQL += vbCrLf + " FROM m_shokuinjoho "
        strSQL += vbCrLf + " WHERE "
        ' The window and facility filter are the same as in Get_SHOKUIN_SHIKAKU, so both functions
        ' count against the same set of rows on the same date.
        strSQL += vbCrLf + "     yobi_06     <= '" & iKijunDT & "'"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     yobi_07     >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     yobi_07     is NULL"
        strSQL += vbCrLf + " ) AND "
        strSQL += vbCrLf + "     START_DATE  <= '" & iKijunDT & "'"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     END_DATE    >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     END_DATE    is NULL"
        strSQL += vbCrLf + " ) "
        strSQL += vbCrLf + " AND "
        strSQL += vbCrLf + " SHISETSU_NO    = @shisetsu_no"
        strSQL += vbCrLf + " AND ("
        ' The only extra condition is the job code, with no qualification test. For the same
        ' inputs this result is therefore never less than Get_SHOKUIN_SHIKAKU's.
        strSQL += vbCrLf + "    SYOKUSYU_CD    IN('0907') "
        strSQL += vbCrLf + " )"


        '   ↓共通のDBオブジェクト生成
        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim sqlCommand As New NpgsqlCommand
        'データセット定義
        Dim retDataSet As New DataSet
        Dim dataAdapter As New NpgsqlDataAdapter(strSQL, dbConnection)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))
        'データセット項目設定
        dataAdapter.Fill(retDataSet, "M_JIDOUJOHO")


        ' As above, count(*) guarantees Rows(0), and its bigint is narrowed to Integer.
        Return retDataSet.Tables(0).Rows(0)("CNT")

    End Function

    ''' <summary>
    ''' 職員情報を取得します。
    ''' </summary>
    ''' <param name="iKijunDT">指定月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <returns>0</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_MASTER(ByVal iKijunDT As Date, _
                                           ByVal iShisetsu_No As String, ByRef dtSet As DataSet) As Integer
        ' This is the exclusive end of the one-month window used by both the grouped subquery B
        ' and the outer filter on A.
        Dim DateAdd1 As Date = DateAdd("m", 1, iKijunDT)    'iKijunDT(<) DateAdd1

        Dim strSQL As String = ""
        ' The result is one row per facility, staff number and job code: the earliest-starting row
        ' in the month (RK = 1), with the end and other-facility dates taken from group B.
        strSQL += vbCrLf + " SELECT X.*"
        strSQL += vbCrLf + "   FROM ( SELECT A.shisetsu_no,"
        strSQL += vbCrLf + " 				A.shokuin_no,"
        strSQL += vbCrLf + " 				A.syokusyu_cd,"
        strSQL += vbCrLf + " 				A.shokuin_name,"
        strSQL += vbCrLf + " 				A.shokuin_kana_name,"
        strSQL += vbCrLf + " 				A.seinen_date,"
        strSQL += vbCrLf + " 				A.seibetu,"
        strSQL += vbCrLf + " 				A.start_date,"
        strSQL += vbCrLf + " 				A.end_date,"
        strSQL += vbCrLf + " 				A.ido_jiyu,"
        strSQL += vbCrLf + " 				A.kinzoku_year,"
        strSQL += vbCrLf + " 				A.kinzoku_month,"
        strSQL += vbCrLf + " 				A.ruisekikeiken_year,"
        strSQL += vbCrLf + " 				A.ruisekikeiken_month,"
        strSQL += vbCrLf + " 				A.goukei_year,"
        strSQL += vbCrLf + " 				A.goukei_month,"
        strSQL += vbCrLf + " 				A.sannyu_kbn,"
        strSQL += vbCrLf + " 				A.kansan_kbn,"
        strSQL += vbCrLf + " 				A.sikaku_cd1,"
        strSQL += vbCrLf + " 				A.sikakushutoku_date1,"
        strSQL += vbCrLf + " 				A.sikaku_cd2,"
        strSQL += vbCrLf + " 				A.sikakushutoku_date2,"
        strSQL += vbCrLf + " 				A.sikaku_cd3,"
        strSQL += vbCrLf + " 				A.sikakushutoku_date3,"
        strSQL += vbCrLf + " 				A.sikaku_cd4,"
        strSQL += vbCrLf + " 				A.sikakushutoku_date4,"
        strSQL += vbCrLf + " 				A.bikou,"
        strSQL += vbCrLf + " 				A.create_time,"
        strSQL += vbCrLf + " 				A.update_time,"
        strSQL += vbCrLf + " 				A.create_user_id,"
        strSQL += vbCrLf + " 				A.create_user_name,"
        strSQL += vbCrLf + " 				A.update_user_id,"
        strSQL += vbCrLf + " 				A.update_user_name,"
        strSQL += vbCrLf + " 				A.version,"
        strSQL += vbCrLf + " 				A.s_version,"
        strSQL += vbCrLf + " 				A.yobi_01,"
        strSQL += vbCrLf + " 				A.yobi_02,"
        strSQL += vbCrLf + " 				A.yobi_03,"
        strSQL += vbCrLf + " 				A.yobi_04,"
        strSQL += vbCrLf + " 				A.yobi_05,"
        strSQL += vbCrLf + " 				A.yobi_06,"
        ' yobi_07 comes from B, not from A, so the output end date is the latest end in the whole
        ' group rather than the end of the chosen row.
        strSQL += vbCrLf + " 				B.yobi_07,"
        strSQL += vbCrLf + " 				A.yobi_08,"
        strSQL += vbCrLf + " 				A.yobi_09,"
        strSQL += vbCrLf + " 				A.yobi_10,"
        strSQL += vbCrLf + " 				A.yobi_11,"
        strSQL += vbCrLf + " 				A.yobi_12,"
        strSQL += vbCrLf + " 				A.yobi_13,"
        strSQL += vbCrLf + " 				A.yobi_14,"
        strSQL += vbCrLf + " 				A.yobi_15,"
        strSQL += vbCrLf + " 				A.yobi_16,"
        strSQL += vbCrLf + " 				A.yobi_17,"
        strSQL += vbCrLf + " 				A.yobi_18,"
        strSQL += vbCrLf + " 				A.yobi_19,"
        strSQL += vbCrLf + " 				A.yobi_20,"
        strSQL += vbCrLf + " 				A.yobi_21,"
        strSQL += vbCrLf + " 				A.yobi_22,"
        strSQL += vbCrLf + " 				A.yobi_23,"
        strSQL += vbCrLf + " 				A.yobi_24,"
        ' yobi_25 and yobi_26 are likewise the group maxima from B. MAX ignores NULLs, so they are
        ' NULL only when every row in the group is NULL.
        strSQL += vbCrLf + " 				B.yobi_25,"
        strSQL += vbCrLf + " 				B.yobi_26,"
        strSQL += vbCrLf + " 				A.yobi_27,"
        strSQL += vbCrLf + " 				A.yobi_28,"
        strSQL += vbCrLf + " 				A.yobi_29,"
        strSQL += vbCrLf + " 				A.yobi_30,"
        strSQL += vbCrLf + " 				A.yobi_31,"
        strSQL += vbCrLf + " 				A.yobi_32,"
        strSQL += vbCrLf + " 				A.yobi_33,"
        strSQL += vbCrLf + " 				A.yobi_34,"
        strSQL += vbCrLf + " 				A.yobi_35,"
        strSQL += vbCrLf + " 				A.yobi_36,"
        strSQL += vbCrLf + " 				A.yobi_37,"
        strSQL += vbCrLf + " 				A.yobi_38,"
        strSQL += vbCrLf + " 				A.yobi_39,"
        strSQL += vbCrLf + " 				A.yobi_40,"
        strSQL += vbCrLf + " 				A.yobi_41,"
        strSQL += vbCrLf + " 				A.yobi_42,"
        strSQL += vbCrLf + " 				A.yobi_43,"
        strSQL += vbCrLf + " 				A.yobi_44,"
        strSQL += vbCrLf + " 				A.yobi_45,"
        strSQL += vbCrLf + " 				A.yobi_46,"
        strSQL += vbCrLf + " 				A.yobi_47,"
        strSQL += vbCrLf + " 				A.yobi_48,"
        strSQL += vbCrLf + " 				A.yobi_49,"
        strSQL += vbCrLf + " 				A.yobi_50,"
        strSQL += vbCrLf + " 				A.yobi_51,"
        strSQL += vbCrLf + " 				A.yobi_52,"
        strSQL += vbCrLf + " 				A.yobi_53,"
        strSQL += vbCrLf + " 				A.yobi_54,"
        strSQL += vbCrLf + " 				A.yobi_55,"
        strSQL += vbCrLf + " 				A.yobi_56,"
        strSQL += vbCrLf + " 				A.yobi_57,"
        strSQL += vbCrLf + " 				A.yobi_58,"
        strSQL += vbCrLf + " 				A.yobi_59,"
        strSQL += vbCrLf + " 				A.yobi_60,"
        ' Rows are numbered per facility, staff number and job code, earliest yobi_06 first. If
        ' two rows share the earliest yobi_06, which of them gets RK 1 is not determined by this
        ' ORDER BY.
        strSQL += vbCrLf + "                row_number() over(partition by A.shisetsu_no, A.shokuin_no,A.syokusyu_cd ORDER BY A.yobi_06 ASC) RK"
        strSQL += vbCrLf + "           FROM m_shokuinjoho A left join "
        ' COALESCE turns an open end into the far-future sentinel date, so an open-ended row wins
        ' MAX. The output then shows that sentinel instead of NULL.
        strSQL += vbCrLf + "                (SELECT MAX(COALESCE(C.yobi_07,TO_DATE('99991231', 'YYYYMMDD'))) AS yobi_07,"
        strSQL += vbCrLf + "                        MAX(C.yobi_26) AS yobi_26,"
        strSQL += vbCrLf + "                        MAX(C.yobi_25) AS yobi_25,"
        strSQL += vbCrLf + "                        C.shokuin_no, C.syokusyu_cd, C.shisetsu_no"
        strSQL += vbCrLf + "                   FROM m_shokuinjoho C"
        strSQL += vbCrLf + "                  WHERE C.yobi_06 < '" & DateAdd1 & "'"
        ' Group B uses the same month-overlap test as Get_SHOKUIN_SU, with NULL ends handled
        ' through the sentinel instead of an OR.
        strSQL += vbCrLf + "                    AND COALESCE(C.yobi_07,TO_DATE('99991231', 'YYYYMMDD')) >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "                    AND C.shisetsu_no = @shisetsu_no"
        ' Rows whose yobi_24 is '1' are left out. A NULL yobi_24 is read as '0' and is kept.
        strSQL += vbCrLf + "                    AND COALESCE(C.yobi_24,'0') <> '1'"
        ' Rows are also left out when yobi_22 appears in FNコード under code type '028432' with
        ' 分類コード1 = '1'. A yobi_22 with no such entry passes.
        strSQL += vbCrLf + "                    AND (NOT EXISTS (SELECT 1"
        strSQL += vbCrLf + "                                       FROM ""FNコード"" E"
        strSQL += vbCrLf + "                                      WHERE E.""コード種別ID"" = '028432'"
        strSQL += vbCrLf + "                                        AND E.システムコード = C.yobi_22"
        strSQL += vbCrLf + "                                        AND E.分類コード1 = '1'))"
        strSQL += vbCrLf + "                  GROUP BY C.shokuin_no,C.syokusyu_cd,C.shisetsu_no"
        strSQL += vbCrLf + "                  ORDER BY C.shokuin_no,C.syokusyu_cd,C.shisetsu_no) B"
        strSQL += vbCrLf + "          on  A.shisetsu_no = B.shisetsu_no"
        strSQL += vbCrLf + "          and A.shokuin_no = B.shokuin_no"
        strSQL += vbCrLf + "          and A.syokusyu_cd = B.syokusyu_cd"
        strSQL += vbCrLf + "          WHERE A.yobi_06 < '" & DateAdd1 & "'"
        strSQL += vbCrLf + "            AND COALESCE(A.yobi_07,TO_DATE('99991231', 'YYYYMMDD')) >= '" & iKijunDT & "'"
        strSQL += vbCrLf + "            AND A.shisetsu_no = @shisetsu_no"
        ' This condition needs a matching B row, so A rows without a group are dropped despite the
        ' LEFT JOIN. B applies the same filters as A, so every qualifying A row has its group.
        strSQL += vbCrLf + "            AND A.shokuin_no = B.shokuin_no"
        strSQL += vbCrLf + "            AND COALESCE(A.yobi_24,'0') <> '1'"
        strSQL += vbCrLf + "            AND (NOT EXISTS (SELECT 1"
        strSQL += vbCrLf + "                               FROM ""FNコード"" E"
        strSQL += vbCrLf + "                              WHERE E.""コード種別ID"" = '028432'"
        strSQL += vbCrLf + "                                AND E.システムコード = A.yobi_22"
        strSQL += vbCrLf + "                                AND E.分類コード1 = '1'))"
        strSQL += vbCrLf + "          ORDER BY A.shokuin_no ASC, A.yobi_06 ASC) X"
        ' The RK = 1 filter must sit in the outer query, because a window function's result cannot
        ' be filtered in the same SELECT's WHERE.
        strSQL += vbCrLf + "  WHERE X.RK = 1"

        '   ↓共通のDBオブジェクト生成
        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim sqlCommand As New NpgsqlCommand
        'データセット定義
        Dim retDataSet As New DataSet
        'データセット項目設定

        Try
            Dim dataAdapter As New NpgsqlDataAdapter(strSQL, dbConnection)
            ' As in the count functions, Nothing becomes an empty string. The one parameter serves
            ' the three references to @shisetsu_no in B and in the outer query.
            dataAdapter.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))

            ' The name given here labels only the table inside retDataSet. It is read back as
            ' Tables(0), not by this name.
            dataAdapter.Fill(retDataSet, "dt_p_listFNBS施設職員情報")

            ' Rows are appended, and the target table is never cleared, so calling the function
            ' twice with the same dtSet duplicates every row.
            For i As Integer = 0 To retDataSet.Tables(0).Rows.Count - 1
                ' The values are positional and must follow the target table's column order.
                ' syokusyu_cd fills the first three columns and a literal 0 fills the last. Names
                ' such as "YOBI_22" find the lower-case columns returned by Npgsql because DataRow
                ' column lookup falls back to a case-insensitive match.
                dtSet.Tables("dt_p_listFNBS施設職員情報").Rows.Add(retDataSet.Tables(0).Rows(i)("syokusyu_cd"),  '職種コード
                                                                    retDataSet.Tables(0).Rows(i)("syokusyu_cd"),
                                                                    retDataSet.Tables(0).Rows(i)("syokusyu_cd"),
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_22"),  '資格コード
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_06"),  '採用年月日
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_07"),  '採用終了年月日
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_24"),  '旧施設採用区分
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_19"),  'FNコード特定介護給付対象
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_17"),  '最低資格（時間）
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_18"),  '最低資格（分）
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_20"),  '常勤職員の所定労働（時間）
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_21"),  '常勤職員の所定労働（分）
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_16"),  '他施設所属
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_25"),  '他施設採用年月日
                                                                    retDataSet.Tables(0).Rows(i)("YOBI_26"),  '他施設採用終了年月日
                                                                    0
                                                                    )
            Next

        Catch ex As Exception
            ' Any failure, whether in the query, a missing target table or a column mismatch, ends
            ' up here. Rows added before the failure stay in dtSet.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally
            ' The connection was already closed by Fill, and calling Close again on a closed
            ' connection does nothing.
            sqlCommand.Dispose()
            dbConnection.Close()
        End Try

        ' 0 is returned on success and on failure alike, so callers cannot tell the two apart from
        ' the result.
        Return 0

    End Function

    ''' <summary>
    ''' 職員情報を取得します。(FNコード)
    ''' </summary>
    ''' <param name="iKijunDT">指定月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <returns>0</returns>
    ''' <remarks></remarks>
    Public Function Get_SHOKUIN_MASTER2(ByVal iKijunDT As Date, _
                                           ByVal iShisetsu_No As String, ByRef dtSet As DataSet) As Integer
        ' This is the exclusive end of the month window. Here it is written as yyyyMMdd, so the
        ' SQL text does not depend on the culture.
        Dim DateAdd1 As Date = DateAdd("m", 1, iKijunDT)    'iKijunDT(<) DateAdd1

        Dim strSQL As String = ""
        strSQL = ""
        strSQL += vbCrLf + " SELECT "
        ' YOBI_19_ORDER is YOBI_19 with its dots removed and read as a number, so "7.5" sorts as
        ' 75. 特記事項名称 is the fnc2 code name, or NULL when no code matches.
        strSQL += vbCrLf + "       *,TO_NUMBER(REPLACE(YOBI_19, '.',''), '99999999') AS YOBI_19_ORDER, fnc2.""コード名称"" AS 特記事項名称  "
        strSQL += vbCrLf + " FROM m_shokuinjoho "
        ' SYOKUSYU_CD is joined to FNコード code type '028429' only while that code is valid during
        ' the month. If several FNコード rows match, the staff row is repeated once for each.
        strSQL += vbCrLf + " LEFT JOIN ""FNコード"" fnc ON SYOKUSYU_CD = fnc.""コード"" "
        strSQL += vbCrLf + " AND fnc.""コード種別ID"" = '028429' "
        ' FNコード dates are compared as yyyyMMdd strings, which works because text in that
        ' fixed-width format orders the same way as the dates it holds. The test is overlap: valid
        ' from before the next month and until at least iKijunDT.
        strSQL += vbCrLf + " AND fnc.""開始年月日"" <  '" & DateAdd1.ToString("yyyyMMdd") & "'"
        strSQL += vbCrLf + " AND fnc.""終了年月日"" >= '" & iKijunDT.ToString("yyyyMMdd") & "'"
        ' yobi_22 is joined to code type '028432' under the same validity window, and this join
        ' supplies the name used in the second output column.
        strSQL += vbCrLf + " LEFT JOIN ""FNコード"" fnc2 ON YOBI_22 = fnc2.""コード"" "
        strSQL += vbCrLf + " AND fnc2.""コード種別ID"" = '028432' "
        strSQL += vbCrLf + " AND fnc2.""開始年月日"" <  '" & DateAdd1.ToString("yyyyMMdd") & "'"
        strSQL += vbCrLf + " AND fnc2.""終了年月日"" >= '" & iKijunDT.ToString("yyyyMMdd") & "'"
        strSQL += vbCrLf + " WHERE "
        ' The staff filters are the same month-overlap tests as in Get_SHOKUIN_SU, but here the
        ' dates go through to_date on yyyyMMdd text.
        strSQL += vbCrLf + "     yobi_06     <  to_date('" & DateAdd1.ToString("yyyyMMdd") & "','yyyyMMdd')"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     yobi_07     >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     yobi_07     is NULL"
        strSQL += vbCrLf + " ) AND "
        strSQL += vbCrLf + "     START_DATE  <  to_date('" & DateAdd1.ToString("yyyyMMdd") & "','yyyyMMdd')"
        strSQL += vbCrLf + " AND ("
        strSQL += vbCrLf + "     END_DATE    >= to_date('" & iKijunDT.ToString("yyyyMMdd") & "','yyyyMMdd')"
        strSQL += vbCrLf + "     OR "
        strSQL += vbCrLf + "     END_DATE    is NULL"
        strSQL += vbCrLf + " ) "
        strSQL += vbCrLf + " AND "
        strSQL += vbCrLf + " SHISETSU_NO    = @shisetsu_no"
        ' Rows are sorted by fnc.順序 (read as 99 when the job code has no match), then by
        ' YOBI_19_ORDER descending, where PostgreSQL puts NULLs first, then by YOBI_16, kana name
        ' and start date. Rows are appended in this order.
        strSQL += vbCrLf + " ORDER BY coalesce(fnc.""順序"",99), YOBI_19_ORDER DESC, YOBI_16, SHOKUIN_KANA_NAME, YOBI_06 "

        '   ↓共通のDBオブジェクト生成
        Dim dbConnection As New NpgsqlConnection(Module1.DBCONNECTION)
        Dim sqlCommand As New NpgsqlCommand
        'データセット定義
        Dim retDataSet As New DataSet
        'データセット項目設定

        Try
            Dim dataAdapter As New NpgsqlDataAdapter(strSQL, dbConnection)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@shisetsu_no", If(iShisetsu_No, ""))

            ' Again the name only labels the table inside retDataSet, and the loop reads it as
            ' Tables(0).
            dataAdapter.Fill(retDataSet, "dt_p_listFNBS施設職員情報2")

            ' Rows are appended to dtSet without clearing it first, so repeated calls add the same
            ' rows again.
            For i As Integer = 0 To retDataSet.Tables(0).Rows.Count - 1
                ' AndAlso skips the "13" comparison when yobi_22 is DBNull, so the late-bound
                ' comparison never sees a null. Only this value of yobi_22 takes the first branch.
                If IsDBNull(retDataSet.Tables(0).Rows(i)("yobi_22")) = False AndAlso retDataSet.Tables(0).Rows(i)("yobi_22") = "13" Then
                    ' In this branch the second column gets yobi_23. The remaining 21 positional
                    ' values match the Else branch exactly, ending with 0 and shokuin_no, and
                    ' their order must follow the target table's columns.
                    dtSet.Tables("dt_p_listFNBS施設職員情報2").Rows.Add(retDataSet.Tables(0).Rows(i)("shokuin_name"),  '職員名称
                                                                retDataSet.Tables(0).Rows(i)("yobi_23"),  '有資格者区分先頭
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD1"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD2"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD3"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD4"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("syokusyu_cd"),  '職種コード
                                                                retDataSet.Tables(0).Rows(i)("syokusyu_cd"),
                                                                retDataSet.Tables(0).Rows(i)("syokusyu_cd"),
                                                                retDataSet.Tables(0).Rows(i)("YOBI_22"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("YOBI_06"),  '採用年月日
                                                                retDataSet.Tables(0).Rows(i)("YOBI_07"),  '採用終了年月日
                                                                retDataSet.Tables(0).Rows(i)("YOBI_24"),  '旧施設採用区分
                                                                retDataSet.Tables(0).Rows(i)("YOBI_19"),  'FNコード特定介護給付対象
                                                                retDataSet.Tables(0).Rows(i)("YOBI_17"),  '最低資格（時間）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_18"),  '最低資格（分）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_20"),  '常勤職員の所定労働（時間）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_21"),  '常勤職員の所定労働（分）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_16"),  '他施設所属
                                                                retDataSet.Tables(0).Rows(i)("YOBI_25"),  '他施設採用年月日
                                                                retDataSet.Tables(0).Rows(i)("YOBI_26"),  '他施設採用終了年月日
                                                                0,
                                                                retDataSet.Tables(0).Rows(i)("shokuin_no")  ' 職員番号
                                                                )
                Else
                    ' In this branch the second column gets the fnc2 code name instead, which is
                    ' DBNull when yobi_22 has no valid code of type '028432' for the month.
                    dtSet.Tables("dt_p_listFNBS施設職員情報2").Rows.Add(retDataSet.Tables(0).Rows(i)("shokuin_name"),  '職員名称
                                                                retDataSet.Tables(0).Rows(i)("特記事項名称"),  '有資格者区分先頭
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD1"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD2"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD3"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("SIKAKU_CD4"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("syokusyu_cd"),  '職種コード
                                                                retDataSet.Tables(0).Rows(i)("syokusyu_cd"),
                                                                retDataSet.Tables(0).Rows(i)("syokusyu_cd"),
                                                                retDataSet.Tables(0).Rows(i)("YOBI_22"),  '資格コード
                                                                retDataSet.Tables(0).Rows(i)("YOBI_06"),  '採用年月日
                                                                retDataSet.Tables(0).Rows(i)("YOBI_07"),  '採用終了年月日
                                                                retDataSet.Tables(0).Rows(i)("YOBI_24"),  '旧施設採用区分
                                                                retDataSet.Tables(0).Rows(i)("YOBI_19"),  'FNコード特定介護給付対象
                                                                retDataSet.Tables(0).Rows(i)("YOBI_17"),  '最低資格（時間）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_18"),  '最低資格（分）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_20"),  '常勤職員の所定労働（時間）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_21"),  '常勤職員の所定労働（分）
                                                                retDataSet.Tables(0).Rows(i)("YOBI_16"),  '他施設所属
                                                                retDataSet.Tables(0).Rows(i)("YOBI_25"),  '他施設採用年月日
                                                                retDataSet.Tables(0).Rows(i)("YOBI_26"),  '他施設採用終了年月日
                                                                0,
                                                                retDataSet.Tables(0).Rows(i)("shokuin_no")  '職員番号
                                                                )
                End If
            Next

        Catch ex As Exception
            ' Errors are shown and logged rather than rethrown. Rows added before the failure stay
            ' in the target table.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally
            sqlCommand.Dispose()
            dbConnection.Close()
        End Try

        ' The result is always 0. The loaded rows are the only output.
        Return 0

    End Function

    ''' <summary>
    ''' 職員情報を取得し、05日基準でチェック（状態）を取得します。
    ''' </summary>
    ''' <param name="iKijunDT">指定月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <returns>職員数</returns>
    ''' <remarks></remarks>
    Public Function CHECK_05NINGETSU(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByRef dtSet As DataSet, ByVal strShisetsuSbt As String) As Integer
        ' DaysInMonth / 2 is floating division, and Floor rounds it down: 31 or 30 days give 15,
        ' and 29 or 28 days give 14.
        Dim DayHalf As Integer = Math.Floor(DateTime.DaysInMonth(iKijunDT.Year, iKijunDT.Month) / 2)
        ' From_date is the midpoint day of iKijunDT's month, built as a "yyyy/MM/dd" string and
        ' parsed by CDate, whatever day iKijunDT itself falls on.
        Dim From_date As Date = CDate(iKijunDT.Year & "/" & iKijunDT.Month.ToString("00") & "/" & DayHalf.ToString("00"))
        Dim DateAdd1 As Date
        Dim DateAdd2 As Date


        ' This is the last day of the month only when iKijunDT is the 1st. For a day-15 reference
        ' it would be day 14 of the next month.
        DateAdd1 = DateAdd("d", -1, DateAdd("m", 1, iKijunDT))    'DateAdd1 = iKijunDT月末日

        '採用日
        DateAdd2 = DateAdd("m", 1, iKijunDT)    'DateAdd2= iKijunDT翌月非包含



        ' The sum of the four calls below.
        Dim intVALUE As Integer = 0

        ' The first-half check runs twice with the same dates, first with False and then with
        ' True, and every call adds to the same dtSet.
        intVALUE += CHECK_05NINGETSU_ZENHAN(iKijunDT, iShisetsu_No, dtSet, From_date, DateAdd1, DateAdd2, False, strShisetsuSbt)

        intVALUE += CHECK_05NINGETSU_ZENHAN(iKijunDT, iShisetsu_No, dtSet, From_date, DateAdd1, DateAdd2, True, strShisetsuSbt)

        ' The second half starts the day after the midpoint: day 16 in a 31-day or 30-day month,
        ' and day 15 in a 28-day or 29-day month.
        From_date = From_date.AddDays(1)


        ' The second-half check also runs with False and then True, and gets the shifted From_date
        ' but the same DateAdd1 and DateAdd2.
        intVALUE += CHECK_05NINGETSU_KOUHAN(iKijunDT, iShisetsu_No, dtSet, From_date, DateAdd1, DateAdd2, False, strShisetsuSbt)

        intVALUE += CHECK_05NINGETSU_KOUHAN(iKijunDT, iShisetsu_No, dtSet, From_date, DateAdd1, DateAdd2, True, strShisetsuSbt)


        ' The value returned is the plain sum of the four Integer results.
        Return intVALUE


    End Function

  
End Module
