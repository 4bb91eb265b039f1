Partial Module マスタ職員情報

    ''' <summary>
    ''' Copies the row with the given SHOKUIN_MASTER_PK into a new row with a fresh sequence key,
    ''' keeps its staff data, puts the current time, user, master and billing versions into the
    ''' audit slots, and puts SHISETSUTEKIYOUSTART and SHISETSUTEKIYOUEND in the select-list slots
    ''' between yobi_05 and yobi_08. The INSERT has no column list, so the values land by the
    ''' table's column order. Returns True after the copy, False when Data_Koushin fails or an
    ''' exception occurs.
    ''' </summary>
    Friend Function Shokuinjoho_exec_proc(ByVal iPK As String, ByVal SHISETSUTEKIYOUSTART As Date, ByVal SHISETSUTEKIYOUEND As String) As Boolean

        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim cmd As New Npgsql.NpgsqlCommand

        Try
            cn.Open()

            Dim d = Now
            ' Formatting to seconds and parsing back drops the fractional seconds; both audit
            ' timestamps get the same value.
            Dim defSysDate = CType(d.ToString("yyyy-MM-dd HH:mm:ss"), Date)
            Dim defEndDate = CType(d.ToString("yyyy-MM-dd HH:mm:ss"), Date)
            Dim sbSqlMaxRireki As New System.Text.StringBuilder

            Dim strINS As String = "insert into m_shokuinjoho "
            strINS = strINS & "(select "
            strINS = strINS & vbNewLine & " nextval('m_shokuinjoho_shokuin_master_pk_seq'), "
            strINS = strINS & vbNewLine & "shisetsu_no, shokuin_no, syokusyu_cd, shokuin_name, shokuin_kana_name, seinen_date, seibetu, start_date, end_date, ido_jiyu, kinzoku_year, kinzoku_month, ruisekikeiken_year, ruisekikeiken_month, goukei_year, goukei_month, sannyu_kbn, kansan_kbn, sikaku_cd1, sikakushutoku_date1, sikaku_cd2, sikakushutoku_date2, sikaku_cd3, sikakushutoku_date3, sikaku_cd4, sikakushutoku_date4, bikou "
            strINS = strINS & vbNewLine & "," & strNull(defSysDate)
            strINS = strINS & vbNewLine & "," & strNull(defEndDate)
            strINS = strINS & vbNewLine & "," & strNull(strUser_Id)
            strINS = strINS & vbNewLine & "," & strNull(strUser_Name)
            strINS = strINS & vbNewLine & "," & strNull(strUser_Id)
            strINS = strINS & vbNewLine & "," & strNull(strUser_Name)
            strINS = strINS & vbNewLine & "," & strNull(strMasterVer)
            strINS = strINS & vbNewLine & "," & strNull(strSeikyuVer)

            strINS = strINS & vbNewLine & ", yobi_01, yobi_02, yobi_03, yobi_04, yobi_05 "

            ' The Date is turned into text with the default conversion and wrapped in quotes.
            strINS = strINS & vbNewLine & ",'" & SHISETSUTEKIYOUSTART & "'"
            ' The end value is appended without quotes, so the caller must pass it already as an
            ' SQL literal, for example a quoted date or null.
            strINS = strINS & vbNewLine & "," & SHISETSUTEKIYOUEND
            strINS = strINS & vbNewLine & " , yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15, yobi_16, yobi_17, yobi_18, yobi_19, yobi_20, yobi_21, yobi_22, yobi_23, yobi_24, yobi_25, yobi_26, yobi_27, yobi_28, yobi_29, yobi_30, yobi_31, yobi_32, yobi_33, yobi_34, yobi_35, yobi_36, yobi_37, yobi_38, yobi_39, yobi_40, yobi_41, yobi_42, yobi_43, yobi_44, yobi_45, yobi_46, yobi_47, yobi_48, yobi_49, yobi_50, yobi_51, yobi_52, yobi_53, yobi_54, yobi_55, yobi_56, yobi_57, yobi_58, yobi_59, yobi_60"
            strINS = strINS & vbNewLine & " FROM "
            strINS = strINS & vbNewLine & "         M_SHOKUINJOHO "
            strINS = strINS & vbNewLine & " WHERE "
            ' Doubling single quotes keeps a key containing ' inside the string literal; the
            ' closing parenthesis ends the "(select" opened above.
            strINS = strINS & vbNewLine & "         SHOKUIN_MASTER_PK = '" & Replace(iPK, "'", "''") & "')"
            sbSqlMaxRireki.Append(strINS)
            If Data_Koushin(sbSqlMaxRireki.ToString) = False Then
                'トランザクション制御を行うため,この時点でReturn
                Return False
            End If

            OutDebugLog(strUser_Id & " 【履歴分割】　", "")

            Return True

        Catch ex As Exception
            ' Any exception is shown to the user and logged; the function then returns False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        Finally
            ' The Finally block runs on every exit, including the early Return False, so cmd is
            ' disposed and cn closed each time.
            cmd.Dispose()
            cn.Close()
        End Try

    End Function

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     施設番号、職員NO取得
    ''' </summary>
    ''' <returns>0：施設番号、職員NOなし、1～:施設番号、職員NO件数/ー1:異常終了</returns>
    ''' --------------------------------------------------------------------
    Friend Function GetDistinctShisetsuNoShokuinNo(ByRef shisetsuShokuinNo As DataRow()) As Integer

        ' Selects staff whose YOBI_22 is '07' or '08' and whose yobi_06..yobi_07 period spans a
        ' fixed cutoff date, with a NULL yobi_07 treated as open-ended. GROUP BY makes each
        ' (shisetsu_no, shokuin_no) pair appear once, ordered by both.
        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim strSQL As Text.StringBuilder

        strSQL = New Text.StringBuilder()

        strSQL.AppendLine(" SELECT ")
        strSQL.AppendLine("   shisetsu_no, shokuin_no  ")
        strSQL.AppendLine(" FROM ")
        strSQL.AppendLine("   M_SHOKUINJOHO ")
        strSQL.AppendLine(" WHERE ")
        strSQL.AppendLine("   YOBI_22 IN ('07', '08') AND ")
        strSQL.AppendLine("   YOBI_06 < to_date('20190401','yyyymmdd') AND ")
        strSQL.AppendLine("   coalesce(yobi_07,to_date('99991231','yyyymmdd')) >= to_date('20190401','yyyymmdd') ")
        strSQL.AppendLine(" GROUP BY ")
        strSQL.AppendLine("   shisetsu_no, shokuin_no ")
        strSQL.AppendLine(" ORDER BY ")
        strSQL.AppendLine("   shisetsu_no, shokuin_no ")

        Try
            cn.Open()

            Dim da As New Npgsql.NpgsqlDataAdapter
            da.SelectCommand = New Npgsql.NpgsqlCommand(strSQL.ToString, cn)
            Dim dsData As New DataSet
            da.Fill(dsData, "taishouData")

            If Not dsData.Tables(0) Is Nothing AndAlso dsData.Tables(0).Rows.Count > 0 Then
                ' shisetsuShokuinNo is assigned only here, so on a 0 or -1 result the caller's
                ' array keeps whatever it held before.
                shisetsuShokuinNo = dsData.Tables(0).Select()
                Return dsData.Tables(0).Rows.Count
            Else
                Return 0
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Errors are shown and logged and reported as -1, which the caller must tell apart
            ' from 0 (no rows).
            Return -1

        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Adds 43 columns to dt_eo雇用状況, then fills one row by splitting item 4 of the first row of
    ''' dt_p_eo保育所情報 on commas. Values map by position: "A,3,1" sets 施設事業所コード to "A", A1_常勤並み保育士 to
    ''' "3" and A14_常うち看護 to "1". Columns.Add with only a name makes String columns, so the Int32
    ''' notes are not applied. The target must not already hold these column names, or Columns.Add
    ''' throws.
    ''' </summary>
    Friend Function Set_eoKoyoJokyo(ByRef dt_p_eo保育所情報 As DataTable, ByRef dt_eo雇用状況 As DataTable) As Integer
        dt_eo雇用状況.Columns.Add("施設事業所コード")           'String     '施設事業所コード   0
        dt_eo雇用状況.Columns.Add("A1_常勤並み保育士")          'Int32      'A1_常勤並み保育士  1
        dt_eo雇用状況.Columns.Add("A14_常うち看護")            'Int32      'A14_常うち看護    2
        dt_eo雇用状況.Columns.Add("A9_常教諭等")               'Int32      'A9_常教諭等       3
        dt_eo雇用状況.Columns.Add("AA0_常市長認")             'Int32      'AA0_常市長認     4
        dt_eo雇用状況.Columns.Add("A8_常手続中")               'Int32      'A8_常手続中       5
        dt_eo雇用状況.Columns.Add("A6_常勤並み補助")            'Int32      'A6_常勤並み補助    6
        dt_eo雇用状況.Columns.Add("AN1_常勤並み保育士年度限定型") 'Int32      'AN1_常勤並み保育士年度限定型  7
        dt_eo雇用状況.Columns.Add("AN2_常勤並み研修修了者年度限定型") 'Int32  'AN2_常勤並み研修修了者年度限定型  8
        dt_eo雇用状況.Columns.Add("C1_非常勤保育士")            'Int32      'C1_非常勤保育士    9
        dt_eo雇用状況.Columns.Add("C14_非うち看護")            'Int32      'C14_非うち看護    10
        dt_eo雇用状況.Columns.Add("C9_非小学校教諭等")         'Int32      'C9_非小学校教諭等 11
        dt_eo雇用状況.Columns.Add("CA0_非市長認")              'Int32      'CA0_非市長認     12
        dt_eo雇用状況.Columns.Add("C8_非手続中")               'Int32      'C8_非手続中       13
        dt_eo雇用状況.Columns.Add("C6_非常勤補助")             'Int32      'C6_非常勤補助     14
        dt_eo雇用状況.Columns.Add("CN1_非常勤年度限定型（保育士）") 'Int32    'CN1_非常勤年度限定型（保育士） 15
        dt_eo雇用状況.Columns.Add("CN2_非常勤年度限定型（研修修了者）") 'Int32 'CN2_非常勤年度限定型（研修修了者） 16
        dt_eo雇用状況.Columns.Add("Ad_常勤並み調理員")          'Int32      'Ad_常勤並み調理員 17
        dt_eo雇用状況.Columns.Add("Ae_非常勤調理員")            'Int32      'Ae_非常勤調理員   18
        dt_eo雇用状況.Columns.Add("X4_表常看護師等")            'Int32      'X4_表常看護師等   19
        dt_eo雇用状況.Columns.Add("Z4_表非看護師等")            'Int32      'Z4_表非看護師等   20
        dt_eo雇用状況.Columns.Add("B1_賞常勤並み保育士")         'Int32      'B1_賞常勤並み保育士    21
        dt_eo雇用状況.Columns.Add("B14_賞常うち看護")            'Int32      'B14_賞常うち看護    22
        dt_eo雇用状況.Columns.Add("B9_賞常教諭等")             'Int32      'B9_賞常教諭等      23
        dt_eo雇用状況.Columns.Add("BA0_賞常市長が認")           'Int32      'BA0_賞常市長が認 24
        dt_eo雇用状況.Columns.Add("B8_賞常手続中")             'Int32      'B8_賞常手続中    25
        dt_eo雇用状況.Columns.Add("B6_賞常勤並み補助")          'Int32      'B6_賞常勤並み補助   26
        dt_eo雇用状況.Columns.Add("BN1_賞常勤並み保育士年度限定型") 'Int32   'BN1_賞常勤並み保育士年度限定型  27
        dt_eo雇用状況.Columns.Add("BN2_賞常勤並み研修修了者年度限定型") 'Int32      'BN2_賞常勤並み研修修了者年度限定型 28
        dt_eo雇用状況.Columns.Add("Bd_賞常勤並み調理員")         'Int32      'Bd_賞常勤並み調理員  29
        dt_eo雇用状況.Columns.Add("Be_賞非常勤調理員")          'Int32      'Be_賞非常勤調理員    30
        dt_eo雇用状況.Columns.Add("Y4_賞表常看護師等")          'Int32      'Y4_賞表常看護師等    31
        dt_eo雇用状況.Columns.Add("幼43_うち主幹教諭")          'Int32      '幼43_うち主幹教諭    32
        dt_eo雇用状況.Columns.Add("保45_うち看護師")           'Int32      '保45_うち看護師      33
        dt_eo雇用状況.Columns.Add("保49_うち栄養士")           'Int32      '保49_うち栄養士      34
        dt_eo雇用状況.Columns.Add("幼53_賞うち主幹教諭")        'Int32      '幼53_賞うち主幹教諭 35
        dt_eo雇用状況.Columns.Add("保55_賞うち看護師")          'Int32      '保55_賞うち看護師   36
        dt_eo雇用状況.Columns.Add("保59_賞うち栄養士")         'Int32      '保59_賞うち栄養士   37
        dt_eo雇用状況.Columns.Add("補06_標準勤務時間数")        'Int32      '補06_標準勤務時間数   38
        dt_eo雇用状況.Columns.Add("補14_常補助免有")           'Int32      '補14_常補助免有       39
        dt_eo雇用状況.Columns.Add("補15_非補助免有")           'Int32      '補15_非補助免有       40
        dt_eo雇用状況.Columns.Add("補14S_賞常補助免有")         'Int32      '補14S_賞常補助免有    41
        dt_eo雇用状況.Columns.Add("補15S_賞非補助免有")         'Int32      '補15S_賞非補助免有    42

        ' An empty source table makes Rows(0) throw here, with no catch in this function. More
        ' comma-separated values than columns makes Rows.Add throw; fewer leaves the remaining
        ' columns at their default.
        dt_eo雇用状況.Rows.Add(dt_p_eo保育所情報.Rows(0).Item(4).ToString().Split(","))

        ' After a successful Rows.Add on a new table the count is at least 1, so the result is 1.
        If dt_eo雇用状況.Rows.Count > 0 Then
            Return 1    ' (True) 
        Else
            Return 0
        End If ' dt_eo雇用状況.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Builds the same kind of single-row table as Set_eoKoyoJokyo with a 24-column layout: the
    ''' 施設事業所コード, A and B columns followed by the 地 columns and 補06_標準勤務時間数. The comma-separated
    ''' item 4 must follow this order, since values are matched by position.
    ''' </summary>
    Friend Function Set_eoKoyoJokyo_Chiiki(ByRef dt_p_eo保育所情報 As DataTable, ByRef dt_eo雇用状況 As DataTable) As Integer
        dt_eo雇用状況.Columns.Add("施設事業所コード")       'String     '施設事業所コード  
        dt_eo雇用状況.Columns.Add("A1_常勤並み保育士")         'Int32      'A1_常勤並み保育士  
        dt_eo雇用状況.Columns.Add("A14_常うち看護")           'Int32      'A14_常うち看護    
        dt_eo雇用状況.Columns.Add("A9_常教諭等")              'Int32      'A9_常教諭等       
        dt_eo雇用状況.Columns.Add("AA0_常市長認")         'Int32      '認可外保育施設
        dt_eo雇用状況.Columns.Add("B1_賞常勤並み保育士")        'Int32      'B1_賞常勤並み保育士  
        dt_eo雇用状況.Columns.Add("B14_賞常うち看護")          'Int32      'B14_賞常うち看護    
        dt_eo雇用状況.Columns.Add("B9_賞常教諭等")           'Int32      'B9_賞常教諭等      
        dt_eo雇用状況.Columns.Add("BA0_賞常市長が認") 'Int32
        dt_eo雇用状況.Columns.Add("地41_保育士")            'Single     '地41_保育士       
        dt_eo雇用状況.Columns.Add("地41_従事者")            'Single     '地41_従事者       
        dt_eo雇用状況.Columns.Add("地43_有資格者")          'Single     '地43_有資格者     
        dt_eo雇用状況.Columns.Add("地45_年休代替")          'Single     '地45_年休代替     
        dt_eo雇用状況.Columns.Add("地46_うち看護師")        'Single     '地46_うち看護師    
        dt_eo雇用状況.Columns.Add("地47_国調理員")          'Single     '地47_国調理員     
        dt_eo雇用状況.Columns.Add("地48_うち栄養士")        'Single     '地48_うち栄養士    
        dt_eo雇用状況.Columns.Add("地51_賞保育士")          'Single     '地51_賞保育士     
        dt_eo雇用状況.Columns.Add("地51_賞従事者")          'Single     '地51_賞従事者     
        dt_eo雇用状況.Columns.Add("地53_賞有資格者")        'Single     '地53_賞有資格者   
        dt_eo雇用状況.Columns.Add("地55_賞年休代替")        'Single     '地55_賞年休代替   
        dt_eo雇用状況.Columns.Add("地56_賞うち看護師")      'Single     '地56_賞うち看護師  
        dt_eo雇用状況.Columns.Add("地57_賞国調理員")        'Single     '地57_賞国調理員   
        dt_eo雇用状況.Columns.Add("地58_賞うち栄養士")      'Single     '地58_賞うち栄養士  
        dt_eo雇用状況.Columns.Add("補06_標準勤務時間数")         'Int32      '補06_標準勤務時間数   

        ' The same rules for an empty source and for the value count hold as in Set_eoKoyoJokyo.
        dt_eo雇用状況.Rows.Add(dt_p_eo保育所情報.Rows(0).Item(4).ToString().Split(","))

        If dt_eo雇用状況.Rows.Count > 0 Then
            Return 1    ' (True) 
        Else
            Return 0
        End If ' dt_eo雇用状況.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Same pattern with only five columns: 施設事業所コード, the two cook columns, 保49_うち栄養士 and
    ''' 補06_標準勤務時間数, in that positional order.
    ''' </summary>
    Friend Function Set_eoKoyoJokyo_EiyoKanri(ByRef dt_p_eo保育所情報 As DataTable, ByRef dt_eo雇用状況 As DataTable) As Integer
        dt_eo雇用状況.Columns.Add("施設事業所コード")       'String     '施設事業所コード  
        dt_eo雇用状況.Columns.Add("Ad_常勤並み調理員")      'Int32      'Ad_常勤並み調理員 
        dt_eo雇用状況.Columns.Add("Ae_非常勤調理員")        'Int32      'Ae_非常勤調理員   
        dt_eo雇用状況.Columns.Add("保49_うち栄養士")        'Int32      '保49_うち栄養士      
        dt_eo雇用状況.Columns.Add("補06_標準勤務時間数")         'Int32      '補06_標準勤務時間数   

        dt_eo雇用状況.Rows.Add(dt_p_eo保育所情報.Rows(0).Item(4).ToString().Split(","))

        If dt_eo雇用状況.Rows.Count > 0 Then
            Return 1    ' (True) 
        Else
            Return 0
        End If ' dt_eo雇用状況.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Counts m_shokuinjoho rows for one facility that are valid on iKijunDT under both the
    ''' yobi_06/yobi_07 period and the START_DATE/END_DATE period, where a NULL end is open-ended,
    ''' limited to the five listed SYOKUSYU_CD values. There is no Try block, so database errors
    ''' reach the caller.
    ''' </summary>
    Public Function Get_SHOKUIN_ENCHO(ByVal iKijunDT As Date, ByVal iShisetsu_No As String) As Integer

        Get_SHOKUIN_ENCHO = 0

        Dim strSQL As String = ""

        strSQL = ""

        strSQL = strSQL & vbCrLf & " SELECT "
        strSQL = strSQL & vbCrLf & "       count(*) as CNT  "
        strSQL = strSQL & vbCrLf & " FROM m_shokuinjoho "
        strSQL = strSQL & vbCrLf & " WHERE "
        ' iKijunDT is embedded as text produced by the default Date conversion and compared
        ' against the date columns.
        strSQL = strSQL & vbCrLf & "     yobi_06     <= '" & iKijunDT & "'"
        strSQL = strSQL & vbCrLf & " AND ("
        strSQL = strSQL & vbCrLf & "     yobi_07     >= '" & iKijunDT & "'"
        strSQL = strSQL & vbCrLf & "     OR "
        strSQL = strSQL & vbCrLf & "     yobi_07     is NULL"
        strSQL = strSQL & vbCrLf & " ) AND "
        strSQL = strSQL & vbCrLf & "     START_DATE  <= '" & iKijunDT & "'"
        strSQL = strSQL & vbCrLf & " AND ("
        strSQL = strSQL & vbCrLf & "     END_DATE    >= '" & iKijunDT & "'"
        strSQL = strSQL & vbCrLf & "     OR "
        strSQL = strSQL & vbCrLf & "     END_DATE    is NULL"
        strSQL = strSQL & vbCrLf & " ) "
        strSQL = strSQL & vbCrLf & " AND "
        strSQL = strSQL & vbCrLf & " SHISETSU_NO    = '" & Replace(iShisetsu_No, "'", "''") & "'"
        strSQL = strSQL & vbCrLf & " AND ("
        strSQL = strSQL & vbCrLf & "    SYOKUSYU_CD    IN('0101','0201','0301','0401','0701') "
        strSQL = strSQL & vbCrLf & " )"

        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim cmd As New Npgsql.NpgsqlCommand

        'データセット生成
        Dim ds As New DataSet

        'データアダプター
        Dim da As New Npgsql.NpgsqlDataAdapter(strSQL, cn)

        ' Fill opens and closes the connection itself when it is not open. The DataTable name is
        ' only a label, since the result is read through Tables(0).
        da.Fill(ds, "M_JIDOUJOHO")

        ' count(*) always returns exactly one row, so Rows(0) exists even when nothing matches and
        ' the result is then 0.
        Get_SHOKUIN_ENCHO = CInt(ds.Tables(0).Rows(0)("CNT"))

    End Function

    ''' <summary>
    ''' Looks up 分類コード4 in the FNコード row with コード種別ID '028429' whose trimmed システムコード equals
    ''' shokushuCd. An empty or NULL value becomes '0'. The result goes through CInt, so '1' gives
    ''' 1. Returns 0 when no row matches and -1 on any error, including a non-numeric 分類コード4 that
    ''' CInt cannot convert.
    ''' </summary>
    Friend Function IsJokinHenkoTaisho(ByVal shokushuCd As String) As Integer
        Dim strSQL As Text.StringBuilder
        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        strSQL = New Text.StringBuilder()

        strSQL.AppendLine(" SELECT ")
        strSQL.AppendLine("   COALESCE(case when ""分類コード4"" = '' then null else ""分類コード4"" end, '0') AS JOKIN  ")
        strSQL.AppendLine(" FROM ")
        strSQL.AppendLine("   ""FNコード"" ")
        strSQL.AppendLine(" WHERE ")
        strSQL.AppendLine("   ""コード種別ID"" = '028429' and trim(""システムコード"") = :shokushuCd ")

        Try
            cn.Open()

            Dim da As New Npgsql.NpgsqlDataAdapter
            da.SelectCommand = New Npgsql.NpgsqlCommand(strSQL.ToString, cn)

            ' shokushuCd is sent as a bound parameter matching :shokushuCd, so its text is not
            ' placed into the SQL.
            da.SelectCommand.Parameters.Add(New Npgsql.NpgsqlParameter("shokushuCd", DbType.String)).Value = shokushuCd

            Dim dsData As New DataSet

            Try
                Dim sql = da.SelectCommand.CommandText
                ' Builds a text copy of the SQL for inspection only; the side effect that matters
                ' is that a parameter whose value is Nothing is set to DBNull.Value before Fill.
                For Each p As Npgsql.NpgsqlParameter In da.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        sql = sql.Replace(p.ParameterName, p.Value.ToString)
                    Else
                        sql = sql.Replace(p.ParameterName, "null")
                        p.Value = DBNull.Value
                    End If 'Value Is Nothing
                Next p
                sql = sql

            Catch ex As Exception

            End Try

            da.Fill(dsData, "taishouData")

            If Not dsData.Tables(0) Is Nothing AndAlso dsData.Tables(0).Rows.Count > 0 Then
                ' Only the first row is read if several FNコード rows match.
                Return CInt(dsData.Tables(0).Rows(0)("JOKIN"))
            Else
                Return 0
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call OutDebugLog("常勤の定義変更対応対象修正 " & ex.Message, "")
            ' The message box and log entry come before the -1, so a caller that treats -1 as an
            ' error does not need to report it again.
            Return -1
        Finally
            cn.Close()
        End Try

    End Function

End Module
