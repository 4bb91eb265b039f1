' Reads and updates history rows of m_shisetsujoho and its companion m_shisetsujoho_dj through
' Npgsql. A row is found by shisetsu_no and a six-digit yyyyMM shisetsu_tekiyou_start, and a null
' end keeps it open. The lookup and check functions build SQL text, run it on a new DBCONNECTION
' connection, and return rows, flags or numbers while logging failures. updateNendoKoushinShisetsu
' drives the year update: for each open row it either inserts a successor and closes the old row,
' or rewrites the row in place. Its SQL comes from builders that use createNendokoushinJoin and
' createCaseWhen to turn m_nendokoushin_kasan.koushin_houhou into per-column CASE items, all run
' on the shared ncnConn_Koushin connection.
Option Explicit On 
Option Strict Off
Imports Npgsql
Module マスタ事業所情報

  ''' <summary>
  ''' Fills npgDataSet_s with the m_shisetsujoho rows of iShisetsu_No whose start/end window covers
  ''' the yyyyMM of iKijunDT, and npgDataSet_d with the m_shisetsujoho_dj rows of the same number
  ''' covering the same month. Returns False without touching npgDataSet_d when no main row matches,
  ''' otherwise True even if the second query finds nothing. Both data sets must already exist,
  ''' since Fill writes into the objects the caller passes. Database errors are not caught here and
  ''' reach the caller.
  ''' </summary>
  Public Function Get_SHISETSU_Info( _
        ByVal iKijunDT As Date, _
        ByVal iShisetsu_No As String, _
        ByRef npgDataSet_s As DataSet, _
        ByRef npgDataSet_d As DataSet _
    ) As Boolean

    Dim sSql As String = ""
    Dim sSql_bun As String = ""

    sSql &= vbCrLf & " SELECT "
    sSql &= vbCrLf & "       * "
    sSql &= vbCrLf & " FROM m_shisetsujoho "
    sSql &= vbCrLf & " WHERE "

    ' Year and two-digit month are joined into a yyyyMM string, e.g. a date in March 2024 gives
    ' '202403'. Start, end and this value are compared as text, which matches numeric order when
    ' both sides are six-digit yyyyMM strings.
    sSql &= vbCrLf & " shisetsu_tekiyou_start  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"

    ' A null shisetsu_tekiyou_end is accepted by the OR branch, so such a row covers every month
    ' from its start onward.
    sSql &= vbCrLf & " AND ("
    sSql &= vbCrLf & "    shisetsu_tekiyou_end    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
    sSql &= vbCrLf & "    OR "
    sSql &= vbCrLf & "    shisetsu_tekiyou_end    is NULL"
    sSql &= vbCrLf & " )"

    sSql &= vbCrLf & " AND "
    ' EscapeSqlLiteral doubles single quotes in the number before it is placed between the quotes;
    ' a Nothing number becomes an empty literal.
    sSql &= vbCrLf & " shisetsu_no    = '" & EscapeSqlLiteral(iShisetsu_No) & "'"

    Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
    Dim npgCommand As New NpgsqlCommand()

    ' The adapter gets a closed connection; DataAdapter.Fill opens it for the query and closes it
    ' again afterwards, so no Open or Close call is needed here.
    Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)
    ' Rows land in table M_SHISETSUJOHO of the caller's set, and the check below reads Tables(0),
    ' so this assumes the set holds no earlier table ahead of it.
    npgAdapter.Fill(npgDataSet_s, "M_SHISETSUJOHO")

    ' An empty result returns False before the dj query, leaving npgDataSet_d as the caller passed
    ' it.
    If npgDataSet_s.Tables(0).Rows.Count = 0 Then

      Return False

    End If

    ' The dj query is keyed by the number read from the first matching row and repeats the month
    ' window rather than using that row's start, so it can return dj rows whose start differs from
    ' the main row's.
    Dim shisetsu_no As String = npgDataSet_s.Tables(0).Rows(0).Item("SHISETSU_NO")
    sSql_bun = ""
    sSql_bun &= vbCrLf & " SELECT "
    sSql_bun &= vbCrLf & "       * "
    sSql_bun &= vbCrLf & " FROM m_shisetsujoho_dj "
    sSql_bun &= vbCrLf & " WHERE "

    sSql_bun &= vbCrLf & " shisetsu_tekiyou_start  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"

    sSql_bun &= vbCrLf & " AND ("
    sSql_bun &= vbCrLf & "    shisetsu_tekiyou_end    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
    sSql_bun &= vbCrLf & "    OR "
    sSql_bun &= vbCrLf & "    shisetsu_tekiyou_end    is NULL"
    sSql_bun &= vbCrLf & " )"

    sSql_bun &= vbCrLf & " AND "
    sSql_bun &= vbCrLf & " SHISETSU_NO    = '" & EscapeSqlLiteral(shisetsu_no) & "'"

    Dim npgAdapter_bun As New NpgsqlDataAdapter(sSql_bun, npgConnect)
    ' The second Fill again opens and closes the same connection object; an empty dj result still
    ' leads to True.
    npgAdapter_bun.Fill(npgDataSet_d, "M_SHISETSUJOHO_DJ")

    Return True

  End Function
  ''' <summary>
  ''' Finds, for the window from April of iKijunNendo to March of the next year, the m_shisetsujoho
  ''' row of iShisetsu_No with the earliest start among rows overlapping that window, then the
  ''' m_shisetsujoho_dj row with exactly that start. Returns False when nothing overlaps, otherwise
  ''' True even when no dj row shares the start.
  ''' </summary>
  Public Function Get_SHISETSU_Info_NendonaiSaisho(iKijunNendo As String, _
                                                   iShisetsu_No As String, _
                                                   ByRef npgDataSet_s As DataSet, _
                                                   ByRef npgDataSet_d As DataSet) As Boolean
    ' Under Option Strict Off the string is converted to a Date, so iKijunNendo must be a year
    ' such as '2023', giving 2023/04/01; a value that does not form a valid date throws before any
    ' query runs.
    Dim kijunDateStart As Date = iKijunNendo & "/04/01"
    ' One year later minus one month is the first day of the window's last month, e.g. 2023/04/01
    ' becomes 2024/03/01.
    Dim kijunDateEnd As Date = kijunDateStart.AddYears(1).AddMonths(-1)

    ' Both bounds as yyyyMM text: '202403' and '202304' in the example above.
    Dim strKijunTekiyouEnd As String = Format(kijunDateEnd, "yyyyMM")
    Dim strKijunTekiyouStart As String = Format(kijunDateStart, "yyyyMM")

    Dim sSql As New System.Text.StringBuilder()

    sSql.AppendLine(" select ")
    sSql.AppendLine("   m.* ")
    sSql.AppendLine(" from ")
    sSql.AppendLine(" ( ")
    sSql.AppendLine("   select ")
    sSql.AppendLine("     shisetsu_no, ")
    ' The inner query takes the smallest start among the number's rows that overlap the window.
    ' For '2023', rows starting '202204' with a null end and '202310' both overlap
    ' '202304'-'202403', so '202204' is chosen even though it began before the window.
    sSql.AppendLine("     min(shisetsu_tekiyou_start) as shisetsu_tekiyou_start ")
    sSql.AppendLine("   from ")
    sSql.AppendLine("     m_shisetsujoho ")
    sSql.AppendLine("   where ")
    sSql.AppendLine("     shisetsu_no = '" & EscapeSqlLiteral(iShisetsu_No) & "' ")
    sSql.AppendLine("     and shisetsu_tekiyou_start <= '" & strKijunTekiyouEnd & "' ")
    ' coalesce with '999912' lets an open row pass the end test against the yyyyMM bounds built
    ' here; an overlap needs start <= window end and end >= window start.
    sSql.AppendLine("     and coalesce(shisetsu_tekiyou_end, '999912') >= '" & strKijunTekiyouStart & "' ")
    sSql.AppendLine("   group by shisetsu_no ")
    sSql.AppendLine(" ) min_t_s ")
    ' Joining back on number and minimum start returns the full column set of the chosen row,
    ' since the grouped subquery carries only those two columns.
    sSql.AppendLine(" join ")
    sSql.AppendLine("   m_shisetsujoho m ")
    sSql.AppendLine(" on min_t_s.shisetsu_no = m.shisetsu_no ")
    sSql.AppendLine(" and min_t_s.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")


    Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
    Dim npgCommand As New NpgsqlCommand()

    Dim npgAdapter As New NpgsqlDataAdapter(sSql.ToString(), npgConnect)
    npgAdapter.Fill(npgDataSet_s, "M_SHISETSUJOHO")

    ' No overlapping row: False, and npgDataSet_d is left untouched.
    If npgDataSet_s.Tables(0).Rows.Count = 0 Then

      Return False

    End If

    Dim shisetsu_no As String = npgDataSet_s.Tables(0).Rows(0).Item("SHISETSU_NO")
    ' The start is read as String so the dj row can be matched by equality; unlike
    ' Get_SHISETSU_Info, the dj row must share this exact start rather than merely cover a month.
    Dim shisetsu_tekiyou_start As String = npgDataSet_s.Tables(0).Rows(0).Item("SHISETSU_TEKIYOU_START")
    Dim sqlBun As New System.Text.StringBuilder()

    sqlBun.AppendLine(" SELECT ")
    sqlBun.AppendLine("       * ")
    sqlBun.AppendLine(" FROM m_shisetsujoho_dj ")
    sqlBun.AppendLine(" WHERE ")

    sqlBun.AppendLine(" shisetsu_tekiyou_start = '" & EscapeSqlLiteral(shisetsu_tekiyou_start) & "'")

    sqlBun.AppendLine(" AND ")
    sqlBun.AppendLine(" SHISETSU_NO    = '" & EscapeSqlLiteral(shisetsu_no) & "'")

    Dim npgAdapter_bun As New NpgsqlDataAdapter(sqlBun.ToString(), npgConnect)
    npgAdapter_bun.Fill(npgDataSet_d, "M_SHISETSUJOHO_DJ")

    Return True

  End Function

  ''' <summary>
  ''' Returns True when T_SEIKYUM_S_M holds at least one row for the number and the yyyyMM taken
  ''' from iSHIKYUTAISYO_DATE. Returns False when none does or when the query throws, and the error
  ''' is logged. Only HAN_NO is selected because just the row count matters.
  ''' </summary>
  Public Function CheckExist_SHISETSU(iSHIKYUTAISYO_DATE As String, iSHISETSU_NO As String) As Boolean
    Dim sSql As String = ""
    Dim blnFlg As Boolean = False

    sSql &= vbCrLf & " SELECT "
    sSql &= vbCrLf & "        HAN_NO "
    sSql &= vbCrLf & " FROM T_SEIKYUM_S_M "
    sSql &= vbCrLf & " WHERE "
    sSql &= vbCrLf & "   SHISETSU_NO       = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'"
    sSql &= vbCrLf & " AND "
    ' The yyyyMM is cut from fixed positions, characters 1-4 and 6-7, so the input needs a
    ' one-character separator at position 5: '2024/03/01' gives '202403'. A shorter input gives a
    ' shorter value.
    sSql &= vbCrLf & "   SHIKYUTAISYO_DATE = '" & EscapeSqlLiteral(Microsoft.VisualBasic.Left(iSHIKYUTAISYO_DATE, 4) & Microsoft.VisualBasic.Mid(iSHIKYUTAISYO_DATE, 6, 2)) & "'"

    Try
      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()

      Dim npgDataSet As New DataSet
      Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)
      npgAdapter.Fill(npgDataSet, "T_SEIKYUM_S_M")

      ' Any returned row counts; the HAN_NO values themselves are not inspected.
      If npgDataSet.Tables(0).Rows.Count > 0 Then

        blnFlg = True

      Else

        blnFlg = False

      End If

    Catch ex As Exception
      blnFlg = False
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
    End Try
    Return blnFlg

  End Function

  ''' <summary>
  ''' 最初の請求対象月のさな家の請求状況を取得
  ''' 1：通う訪問空あり
  ''' 0：通う訪問空なし
  ''' 2：初期化していない（データなしを含む）
  ''' 3：その他
  ''' </summary>
  ''' <param name="iSHISETSU_NO"></param>
  ''' <param name="iTEKIYOU_START"></param>
  ''' <returns>Integer</returns>
  Public Function Check_SANAKE(iSHISETSU_NO As String, iTEKIYOU_START As String) As Integer
    ' The result starts at 2, so both a missing M_MONTHLY_INPUT_S row and a failed query return 2.
    Dim sSql As String = ""
    Dim intReturn As Integer = 2 ' 2:初期化していない
    Dim calendarYear As String = ""

    ' The yyyyMM start gets '01' appended, is formatted as 0000/00/00 into a date, moved back
    ' three months, and only its year is kept. '202305' gives 2023/05/01, then 2023/02/01, so
    ' '2023'; '202402' gives 2023/11/01, also '2023'. A non-numeric iTEKIYOU_START makes CInt
    ' throw here, outside the Try, so the exception reaches the caller.
    calendarYear = Format(Date.Parse(Format(CInt(iTEKIYOU_START & "01"), "0000/00/00")).AddMonths(-3), "yyyy")

    ' The outer query adds the twelve monthly minimums into TOTAL. In SQL one NULL month makes
    ' TOTAL NULL, so TOTAL reads '0' only when every month has a value and they sum to zero.
    sSql &= vbCrLf & "SELECT M4+M5+M6+M7+M8+M9+M10+M11+M12+M1+M2+M3 AS TOTAL, M4, M5, M6, M7, M8, M9, M10, M11, M12, M1, M2, M3 FROM ("
    ' Per month, the smallest value over all INPUT_SBT '04' rows of the number from calendarYear
    ' onward is kept, so a 0 in any of those years makes that month 0.
    sSql &= vbCrLf & " SELECT SHISETSU_NO, MIN(M4) AS M4, MIN(M5) AS M5, MIN(M6) AS M6, MIN(M7) AS M7, MIN(M8) AS M8, MIN(M9) AS M9, MIN(M10) AS M10, MIN(M11) AS M11, MIN(M12) AS M12, MIN(M1) AS M1, MIN(M2) AS M2, MIN(M3) AS M3 "
    sSql &= vbCrLf & " FROM M_MONTHLY_INPUT_S "
    sSql &= vbCrLf & " WHERE INPUT_SBT ='04' "
    sSql &= vbCrLf & "  AND SHISETSU_NO = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'"
    sSql &= vbCrLf & "  AND CALENDAR_YEAR >= '" & calendarYear & "'"
    sSql &= vbCrLf & " GROUP BY SHISETSU_NO "
    sSql &= vbCrLf & ") SANAKE "

    Try
      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()

      Dim npgDataSet As New DataSet
      Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)
      npgAdapter.Fill(npgDataSet, "SANAKE")

      ' Decision order: TOTAL '0' gives 0; otherwise any month whose minimum reads '0' gives 1;
      ' otherwise an empty M4, which is how a NULL reads after ToString, gives 2; anything else
      ' gives 3. No row at all keeps the starting 2.
      If npgDataSet.Tables(0).Rows.Count > 0 Then
        If npgDataSet.Tables(0).Rows(0)("TOTAL").ToString = "0" Then
          intReturn = 0  ' 0：通う訪問空なし
        ElseIf npgDataSet.Tables(0).Rows(0)("M4").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M5").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M6").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M7").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M8").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M9").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M10").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M11").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M12").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M1").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M2").ToString = "0" _
            OrElse npgDataSet.Tables(0).Rows(0)("M3").ToString = "0" Then
          intReturn = 1  ' 1：通う訪問空あり
        ElseIf npgDataSet.Tables(0).Rows(0)("M4").ToString = "" Then
          intReturn = 2 ' 2:初期化していない
        Else
          intReturn = 3  ' 3:その他
        End If

      End If

    Catch ex As Exception
      ' An exception is logged and reported as 2, the same code as missing or empty data.
      intReturn = 2 ' 2:初期化していない
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
    End Try
    Return intReturn

  End Function

  ''' <summary>
  ''' 指定月の住環境加算（月次入力）を取得します。
  ''' </summary>
  ''' <param name="iSHISETSU_NO"></param>
  ''' <param name="iTaishouYMD"></param>
  ''' <returns>データテーブル</returns>
  Public Function Get_ShigaiShojitsuJidosu(iSHISETSU_NO As String, iTaishouYMD As String) As DataTable

    ' Returns the INPUT_SBT '02' rows of M_MONTHLY_INPUT_S for the number in the calendar year
    ' three months before the target month. BUNRUI1 is exposed as NINTEI_KBN and the target
    ' month's column as JIDOSU, ordered by bunrui1.
    Dim sSql As String = ""
    Dim jidosu As String = ""
    Dim npgDataSet As New DataSet
    Dim taishoYMD As String

    taishoYMD = ""
    taishoYMD = Mid(iTaishouYMD, 1, 4)
    ' Builds the month column from characters 5-6 of iTaishouYMD, dropping a leading zero:
    ' '202305' gives 'M' & '' & '5' = 'M5' and '202311' gives 'M11'. Only the first month digit is
    ' stripped of zeros, so '202310' still gives 'M10'.
    jidosu = "M" & Mid(iTaishouYMD, 5, 1).Replace("0", "") & Mid(iTaishouYMD, 6, 1)

    ' 請求月よりも３か月前のカレンダー年を求める
    Dim strCalendarYear As String = Format(Date.Parse(taishoYMD & "/" & Mid(iTaishouYMD, 5, 2) & "/01").AddMonths(-3), "yyyy")

    ' The column name is spliced into the SQL as text, so it has to be one of the month columns M1
    ' to M12 for the query to run.
    sSql &= vbCrLf & " SELECT BUNRUI1 AS NINTEI_KBN, " & jidosu & " AS JIDOSU FROM M_MONTHLY_INPUT_S "
    sSql &= vbCrLf & " WHERE INPUT_SBT ='02' "
    sSql &= vbCrLf & "  AND SHISETSU_NO = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'"
    sSql &= vbCrLf & "  AND CALENDAR_YEAR = '" & strCalendarYear & "'"
    sSql &= vbCrLf & " ORDER BY bunrui1 "

    Try
      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()
      ' Fill opens and closes the closed connection itself; an exception is only logged.
      Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)

      'データセットの設定
      npgAdapter.Fill(npgDataSet, "ShigaiShojitsuJidosu")

    Catch ex As Exception
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
    End Try

    ' If Fill threw before creating the table, the set has no table of this name, DataSet.Tables
    ' returns Nothing and the caller receives Nothing. An empty result returns an empty table.
    Return npgDataSet.Tables("ShigaiShojitsuJidosu")

  End Function

  ''' <summary>
  ''' 指定月の地域活動実費を取得します。
  ''' </summary>
  ''' <param name="iSHISETSU_NO"></param>
  ''' <param name="iTaishouYMD"></param>
  ''' <returns>地域活動実費(当月,累計)</returns>
  Public Function Get_ChiikiKatsudoJippi(iSHISETSU_NO As String, iTaishouYMD As Date) As Long()

    ' Returns a two-element array from the INPUT_SBT '08' row of M_MONTHLY_INPUT_S for the number
    ' in the calendar year three months before the target month. Index 0 is that row's
    ' target-month value and index 1 the sum of its columns M1 to M12. No row or any error yields
    ' {0, 0}.
    Dim lngGoukei As Long = 0
    Dim jidosu As String = ""
    Dim npgDataSet As New DataSet
    Dim taishoYMD As String
    ' retrun(1) declares upper bound 1, so the array has exactly two slots.
    Dim retrun(1) As Long

    taishoYMD = iTaishouYMD.Year
    ' The month without padding gives the column name directly, e.g. May gives 'M5' and November
    ' 'M11'.
    jidosu = "M" & iTaishouYMD.Month.ToString("0")

    ' 請求月よりも３か月前のカレンダー年を求める
    Dim strCalendarYear As String = Format(Date.Parse(taishoYMD & "/" & iTaishouYMD.Month.ToString("00") & "/01").AddMonths(-3), "yyyy")

    Dim strSelTEST As New System.Text.StringBuilder()
    strSelTEST = New System.Text.StringBuilder()
    ' SELECT * keeps all twelve month columns for the yearly sum, while the alias JIPPI_TOGETSU
    ' exposes the target month under a fixed name.
    strSelTEST.Append(" SELECT *, " & jidosu & " AS JIPPI_TOGETSU FROM M_MONTHLY_INPUT_S ")
    strSelTEST.Append(" WHERE INPUT_SBT ='08' ")
    strSelTEST.Append("  AND SHISETSU_NO = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'")
    strSelTEST.Append("  AND CALENDAR_YEAR = '" & strCalendarYear & "'")

    Dim objConnect As New NpgsqlConnection(DBCONNECTION)
    Dim objCommand As New NpgsqlCommand()
    Dim objDataReader As NpgsqlDataReader = Nothing

    Try

      'DBオープン
      objConnect.Open()

      Dim sda_strucModelData As NpgsqlCommand = New NpgsqlCommand(strSelTEST.ToString(), objConnect)

      objDataReader = sda_strucModelData.ExecuteReader(CommandBehavior.Default)
      ' Read is called once before HasRows is checked, so only the first row is used; HasRows
      ' reports whether the result had any row regardless of the Read.
      objDataReader.Read()
      If objDataReader.HasRows Then
        ' Values go through ToString and a Long conversion. A NULL month becomes an empty string,
        ' the conversion throws, and the catch turns the whole result into {0, 0}.
        retrun(0) = CType(objDataReader("JIPPI_TOGETSU").ToString(), Long)
        ' Indexes 1 to 12 cover every month column, so retrun(1) totals all twelve months of the
        ' row whatever the target month is.
        For index = 1 To 12
          lngGoukei += CType(objDataReader("M" & index).ToString(), Long)
        Next
        retrun(1) = lngGoukei
      Else
        retrun(0) = 0
        retrun(1) = 0
      End If

    Catch ex As Exception
      retrun(0) = 0
      retrun(1) = 0
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
    Finally
      ' The reader is closed before the connection, on both success and failure.
      If objDataReader Is Nothing = False Then
        objDataReader.Close()
      End If
      objConnect.Close()
    End Try


    Return retrun

  End Function

  ''' <summary>
  ''' 指定された条件の施設マスタ IDをrownumで貰う
  ''' </summary>
  ''' <param name="iSHISETSU_NO"></param>
  ''' <param name="iTaishouYMD"></param>
  ''' <returns></returns>
  Public Function Get_Rownum(iSHISETSU_NO As String, iTaishouYMD As String) As Integer

    ' Returns the 1-based position of the row with this number and exact start within a numbering
    ' of the whole m_shisetsujoho table, ordered by number and then by start read as a number.
    Dim sSql As String = ""
    Dim npgDataSet As New DataSet

    sSql = ""

    sSql &= vbCrLf & " SELECT "
    sSql &= vbCrLf & "   rownum "
    sSql &= vbCrLf & " FROM "
    sSql &= vbCrLf & "   (SELECT "
    ' row_number runs over every row before the outer WHERE filters, so the position depends on
    ' all other numbers. Rows (A,'202204'), (A,'202304'), (B,'202204') are numbered 1, 2, 3, so B
    ' with '202204' returns 3. The numeric cast orders starts as numbers rather than text.
    sSql &= vbCrLf & "     row_number() over (order by shisetsu_no, cast(shisetsu_tekiyou_start as numeric)) as rownum , "
    sSql &= vbCrLf & "     shisetsu_no , "
    sSql &= vbCrLf & "     shisetsu_tekiyou_start "
    sSql &= vbCrLf & "   FROM "
    sSql &= vbCrLf & "     M_SHISETSUJOHO BASE "
    sSql &= vbCrLf & " WHERE 0=0"
    sSql &= vbCrLf & "   ORDER BY "
    sSql &= vbCrLf & "     shisetsu_no, cast(shisetsu_tekiyou_start as numeric) "
    sSql &= vbCrLf & "   ) tab "
    sSql &= vbCrLf & " WHERE "

    sSql &= vbCrLf & "   shisetsu_no = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'    AND "
    sSql &= vbCrLf & "   shisetsu_tekiyou_start = '" & EscapeSqlLiteral(iTaishouYMD) & "' "

    Try
      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()

      Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)

      'データセットの設定
      npgAdapter.Fill(npgDataSet, "Rownum")

    Catch ex As Exception
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
    End Try

    ' No matching row leaves the table empty and Rows(0) throws to the caller; a failed Fill
    ' leaves no table, so the lookup also throws. The Object value is converted to Integer on
    ' return.
    Return npgDataSet.Tables("Rownum").Rows(0).Item(0)

  End Function

  ''' <summary>
  ''' 療養
  ''' 施設の１号認定分（本・分）が存在するかチェックします。
  ''' </summary>
  ''' <param name="iSHISETSU_NO"></param>
  ''' <returns>Boolean</returns>
  Public Function Check_SHISETSU_1GOUTEIIN(iSHISETSU_NO As String) As Boolean
    ' Returns True when at least one history start of the number passes the window below, has a
    ' positive RIYOTEIINN_1_SHOUKEI_HON total, and has RIYOTEIINN_1_3/4/5_HON summing to zero.
    ' Otherwise it returns False, including on errors, which are only logged.
    Dim sSql As String = ""
    Dim blnFlg As Boolean = False

    sSql &= vbCrLf & " SELECT "
    sSql &= vbCrLf & "     SHISETSU_TEKIYOU_START, "
    sSql &= vbCrLf & "     SUM(RIYOTEIINN_1_3_HON) + SUM(RIYOTEIINN_1_4_HON) + SUM(RIYOTEIINN_1_5_HON) AS SHOKEI_SUM, "
    sSql &= vbCrLf & "     SUM(RIYOTEIINN_1_SHOUKEI_HON) SHOKEI "
    sSql &= vbCrLf & " FROM m_shisetsujoho "
    sSql &= vbCrLf & " WHERE "
    sSql &= vbCrLf & "   SHISETSU_NO       = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'"
    ' A row passes when it starts at or after '201602', or starts before it and either ends at or
    ' after it or has no end. to_number compares the yyyyMM texts as numbers.
    sSql &= vbCrLf & "   AND (to_number(SHISETSU_TEKIYOU_START,'999999') >= 201602 OR "
    sSql &= vbCrLf & "        to_number(SHISETSU_TEKIYOU_START,'999999') <  201602 AND to_number(SHISETSU_TEKIYOU_END,'999999') >= 201602 OR "
    sSql &= vbCrLf & "        to_number(SHISETSU_TEKIYOU_START,'999999') <  201602 AND SHISETSU_TEKIYOU_END IS NULL) "
    sSql &= vbCrLf & " GROUP BY "
    sSql &= vbCrLf & "   SHISETSU_NO, SHISETSU_TEKIYOU_START "
    ' Grouping by number and start gives one group per start. A group whose values in one of the
    ' three columns are all NULL gets a NULL sum, the equality is not true, and that group is
    ' excluded.
    sSql &= vbCrLf & " HAVING "
    sSql &= vbCrLf & "   SUM(RIYOTEIINN_1_SHOUKEI_HON) > 0 and " ' うち要支援者の割合を計算するため、１号合計が０以上
    sSql &= vbCrLf & "   SUM(RIYOTEIINN_1_3_HON) + SUM(RIYOTEIINN_1_4_HON) + SUM(RIYOTEIINN_1_5_HON) = 0 "


    Try
      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()

      Dim npgDataSet As New DataSet
      Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)
      npgAdapter.Fill(npgDataSet, "m_shisetsujoho")

      ' One qualifying group is enough; which start it belongs to is not reported.
      If npgDataSet.Tables(0).Rows.Count > 0 Then

        blnFlg = True

      End If

    Catch ex As Exception
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
    End Try

    Return blnFlg

  End Function
  ''' <summary>
  ''' R2年4月以降から新たに必須となったマスタ項目が未入力の場合にエラーとする
  ''' </summary>
  ''' <param name="iSHISETSU_NO"></param>
  ''' <returns>errMsg</returns>
  Public Function Check_SHISETSU_R2_NEW(iSHISETSU_NO As String) As String
    ' Returns the label of the first required item left empty on the earliest qualifying history
    ' row of the number. Returns '' when no reported gap is found, and '-1' after showing and
    ' logging an error.
    Dim sSql As String = ""
    Dim errMsg As String = ""

    sSql &= vbCrLf & " SELECT "
    sSql &= vbCrLf & "     SHISETSU_SBT, "
    sSql &= vbCrLf & "     SHISETSU_TEKIYOU_START, "
    ' Each flag and its partner column are joined into one text, with a missing partner read as
    ' 'N'. A flag '1' with no partner gives '1N', the pattern tested below. A NULL flag makes the
    ' whole text NULL.
    sSql &= vbCrLf & "     KYUSHOKU_1 || coalesce(KYUSHOKU_1_TEIKYOU,'N') as col1, "
    sSql &= vbCrLf & "     GAKKOUKANKEISHAHYOUKA_KSN || coalesce(SHISETSU_HYOKA_KBN,'N') as col2, "
    sSql &= vbCrLf & "     EIYOUKANRI_KSN || coalesce(EIYOSHIHAICHI_KBN,'N') as col3 "
    sSql &= vbCrLf & " FROM m_shisetsujoho "
    sSql &= vbCrLf & " WHERE "
    sSql &= vbCrLf & "   SHISETSU_NO       = '" & EscapeSqlLiteral(iSHISETSU_NO) & "'"
    sSql &= vbCrLf & "   AND (to_number(SHISETSU_TEKIYOU_START,'999999') >= 202004 OR "
    sSql &= vbCrLf & "        to_number(SHISETSU_TEKIYOU_START,'999999') <  202004 AND to_number(SHISETSU_TEKIYOU_END,'999999') >= 202004 OR "
    sSql &= vbCrLf & "        to_number(SHISETSU_TEKIYOU_START,'999999') <  202004 AND SHISETSU_TEKIYOU_END IS NULL) "
    ' Only rows where at least one flag is '1' and its partner is null come back, so any returned
    ' row has a gap; which one is reported is decided below.
    sSql &= vbCrLf & "   AND (KYUSHOKU_1 = '1'                AND KYUSHOKU_1_TEIKYOU is null "
    sSql &= vbCrLf & "    OR  GAKKOUKANKEISHAHYOUKA_KSN = '1' AND SHISETSU_HYOKA_KBN is null "
    sSql &= vbCrLf & "    OR  EIYOUKANRI_KSN = '1' AND EIYOSHIHAICHI_KBN  is null "
    sSql &= vbCrLf & "       ) "
    ' Ordering by start makes Rows(0) the earliest qualifying row; later rows are not examined.
    sSql &= vbCrLf & " ORDER BY SHISETSU_TEKIYOU_START "

    Try
      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()

      Dim npgDataSet As New DataSet
      Dim npgAdapter As New NpgsqlDataAdapter(sSql, npgConnect)
      npgAdapter.Fill(npgDataSet, "m_shisetsujoho")

      If npgDataSet.Tables(0).Rows.Count > 0 Then

        ' Checks run in fixed order: col1, then col2, then col3. A row missing several items
        ' reports only the first. Equals on a DBNull value returns False, so a NULL text never
        ' matches.
        If npgDataSet.Tables(0).Rows(0)("col1").Equals("1N") Then
          errMsg = "給食　１号認定　提供方法"
        ElseIf npgDataSet.Tables(0).Rows(0)("col2").Equals("1N") Then
          errMsg = "施設関係者評価実施の区分"
        ElseIf Not npgDataSet.Tables(0).Rows(0)("SHISETSU_SBT").Equals("01") AndAlso npgDataSet.Tables(0).Rows(0)("col3").Equals("1N") Then
          errMsg = "栄養士の配置等の形態"
        Else
          errMsg = ""
        End If

      End If

    Catch ex As Exception
      ' On a query error the user sees a message box, and '-1' is returned, which callers must
      ' tell apart from the labels and from ''.
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
      errMsg = "-1"
    End Try

    Return errMsg

  End Function

  ''' <summary>
  ''' 年度更新対象データを取得します。
  ''' </summary>
  ''' <param name="shisetsuNo"></param>
  ''' <returns></returns>
  Public Function getNendoKoushinTaishouData(shisetsuNo As String, taishouDate As Date, ByRef dsNendokoushin As DataSet) As Integer

    ' Fills dsNendokoushin with the name and formatted start and end of every m_shisetsujoho row
    ' of the number whose end, null read as '999812', is at or after the yyyyMM of taishouDate.
    ' Rows are ordered by start. Returns the row count, or -1 after a message box and log entry on
    ' error.
    Dim cnCon As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)

    Dim sSql As New System.Text.StringBuilder()

    sSql.AppendLine(" select ")
    sSql.AppendLine("  shisetsu_name, ")
    ' substring turns '202304' into '2023' || '年' || '04' || '月'. A NULL end stays NULL because
    ' concatenating NULL yields NULL in PostgreSQL.
    sSql.AppendLine("  substring(shisetsu_tekiyou_start from 1 for 4) || '年' || substring(shisetsu_tekiyou_start from 5 for 2) || '月' shisetsu_tekiyou_start, ")
    sSql.AppendLine("  substring(shisetsu_tekiyou_end from 1 for 4) || '年' || substring(shisetsu_tekiyou_end from 5 for 2) || '月' shisetsu_tekiyou_end ")
    sSql.AppendLine(" from m_shisetsujoho ")
    sSql.AppendLine(" where shisetsu_no = :shisetsuNo ")
    ' coalesce with '999812' keeps open rows, since that text sorts after the target yyyyMM.
    sSql.AppendLine("   and coalesce(shisetsu_tekiyou_end, '999812') >= :kijunYM ")
    sSql.AppendLine(" order by shisetsu_tekiyou_start;")

    Try

      ' The connection is opened explicitly, so Fill leaves it open and the Finally block closes
      ' it on every path.
      cnCon.Open()

      Dim daCommand As NpgsqlDataAdapter = New NpgsqlDataAdapter()
      daCommand.SelectCommand = New NpgsqlCommand(sSql.ToString(), cnCon)

      ' Values are bound as parameters to the :shisetsuNo and :kijunYM placeholders rather than
      ' spliced into the text.
      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")

      ' The loop substitutes values into a text copy held in debugsql. Its lasting effect on the
      ' command is that a parameter whose Value is Nothing gets DBNull.Value, and any exception
      ' inside it is swallowed so it cannot stop the fill.
      Try
        Dim debugsql As String = daCommand.SelectCommand.CommandText
        For Each param As NpgsqlParameter In daCommand.SelectCommand.Parameters
          If Not param.Value Is Nothing Then
            debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
          Else
            debugsql = debugsql.Replace(param.ParameterName, "null")
            param.Value = DBNull.Value
          End If
        Next
        debugsql = debugsql
      Catch ex As Exception

      End Try

      daCommand.Fill(dsNendokoushin, "taishouData")
      ' The count of Tables(0) is returned, so an empty history gives 0, distinct from the error
      ' value -1.
      Return dsNendokoushin.Tables(0).Rows.Count

    Catch ex As Exception
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
      Return -1

    Finally
      cnCon.Close()
    End Try

  End Function

  ''' <summary>
  ''' 年度更新処理
  ''' </summary>
  ''' <param name="shisetsuNo"></param>
  ''' <returns></returns>
  Public Function updateNendoKoushinShisetsu(shisetsuNo As String, taishouDate As Date) As Boolean

    ' Applies the year update to each history row of shisetsuNo still open at the yyyyMM of
    ' taishouDate. A row that began earlier gets a successor starting at that month, built from
    ' the old row with the m_nendokoushin_kasan CASE rules, and the old row is closed at the
    ' previous month. A row starting at or after that month is rewritten in place. The
    ' m_shisetsujoho_dj row with the same number and start is handled the same way. Returns False
    ' at the first failed statement or on an exception.
    Dim dsNendokoushin As New DataSet

    Dim sql As String

    Dim da As NpgsqlDataAdapter

    Dim daInsertSql As String
    Dim daUpdateSql As String

    ' Target month as yyyyMM, e.g. 2024/04/15 gives '202404'; it bounds the select and splits the
    ' rows into the two branches below.
    Dim kijunStr04 As String = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")

    sql = updateNendoKoushin_selectSQL()

    Try

      da = New NpgsqlDataAdapter()
      ' The select runs on ncnConn_Koushin, as do every insert and update below, so the whole
      ' update goes through that one connection.
      da.SelectCommand = New NpgsqlCommand(sql, ncnConn_Koushin)

      da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
      da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr04", DbType.String)).Value = kijunStr04

      Try
        Dim debugsql As String = da.SelectCommand.CommandText
        For Each param As NpgsqlParameter In da.SelectCommand.Parameters
          If Not param.Value Is Nothing Then
            debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
          Else
            debugsql = debugsql.Replace(param.ParameterName, "null")
            param.Value = DBNull.Value
          End If
        Next
        debugsql = debugsql
      Catch ex As Exception
      End Try

      ' The rows are read once into dsNendokoushin before any change, so successor rows inserted
      ' in the loop are never visited.
      da.Fill(dsNendokoushin, "taishouData")

      If (dsNendokoushin.Tables(0).Rows.Count > 0) Then

        ' tekiyouStart equals kijunStr04 and becomes the start of each inserted successor.
        Dim tekiyouStart As String = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")
        Dim myNowDateTime As Date = Now()
        ' Assigning the formatted text to a Date drops the sub-second part of Now, and the same
        ' value stamps every create and update time in this run.
        Dim createTime As Date = myNowDateTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim updateTime As Date = myNowDateTime.ToString("yyyy-MM-dd HH:mm:ss")

        ' The year of taishouDate is joined with the month before it. For 2024/04/15 that is
        ' '2024' & '03' = '202403', the end written to the closed row.
        Dim shisetsuNoBefore As String = taishouDate.Year.ToString() & taishouDate.AddMonths(-1).Month.ToString("00")
        Dim shigaiFlg As String = ""

        ' When LeftB(shisetsuNo, 4) followed by '0' equals the CityCode app setting, shigaiFlg is
        ' '0', otherwise '1'. It selects which m_nendokoushin_kasan rows drive the CASE items.
        If LeftB(shisetsuNo, 4) & "0" = System.Configuration.ConfigurationManager.AppSettings("CityCode") Then
          shigaiFlg = "0"
        Else
          shigaiFlg = "1"
        End If

        ' Start and end come out of the row as Objects; under Option Strict Off they are compared
        ' with kijunStr04 as strings, which follows month order for six-digit yyyyMM text.
        For tourokuIndex As Integer = 0 To dsNendokoushin.Tables(0).Rows.Count - 1

          ' 開始年月の更新
          ' 今回更新対象としている履歴より開始が過去なら
          ' 更新対象としている履歴がその施設の最新の履歴と見なすことができる
          If (dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_start") < kijunStr04) Then
            ' Only a row that began before the target month and is still open at it gets a
            ' successor. A null end reads as '999904', so open rows pass.
            If (If(IsDBNull(dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_end")), "999904", dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_end")) >= kijunStr04) Then

              ' A DBNull shisetsu_type is passed as the text 'null', which makes
              ' createNendokoushinJoin drop the type filter. The year text is converted to the
              ' Integer nendo parameter.
              daInsertSql = updateNendoKoushin_insertSQL(
                dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_sbt"),
                If(IsDBNull(dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")), "null", dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")),
                taishouDate.Year.ToString(),
                shigaiFlg,
                "m_shisetsujoho")

              daUpdateSql = updateNendoKoushin_updateSQL()

              ' Each pass creates fresh Insert and Update commands on the adapter. They are handed
              ' to Data_Koushin below rather than run through the adapter's Update.
              da.InsertCommand = New NpgsqlCommand(daInsertSql, ncnConn_Koushin)
              da.UpdateCommand = New NpgsqlCommand(daUpdateSql, ncnConn_Koushin)

              da.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
              ' The source row's primary key selects the row the INSERT ... SELECT copies; the
              ' UPDATE uses the same key to close that row.
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsNendokoushin.Tables(0).Rows(tourokuIndex)("sisetsukanri_master_pk")

              ' kijunStr03 is the previous month, so the old row ends just before the successor
              ' starts.
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr03", DbType.String)).Value = shisetsuNoBefore
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsNendokoushin.Tables(0).Rows(tourokuIndex)("sisetsukanri_master_pk")

              ' As with the select, the text substitution matters only for turning Nothing values
              ' into DBNull.Value before execution; exceptions are ignored.
              Try
                Dim debugsql As String = da.UpdateCommand.CommandText
                For Each param As NpgsqlParameter In da.UpdateCommand.Parameters
                  If Not param.Value Is Nothing Then
                    debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
                  Else
                    debugsql = debugsql.Replace(param.ParameterName, "null")
                    param.Value = DBNull.Value
                  End If
                Next

                debugsql = da.InsertCommand.CommandText
                For Each param As NpgsqlParameter In da.InsertCommand.Parameters
                  If Not param.Value Is Nothing Then
                    debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
                  Else
                    debugsql = debugsql.Replace(param.ParameterName, "null")
                    param.Value = DBNull.Value
                  End If
                Next
                debugsql = debugsql
              Catch ex As Exception
              End Try

              ' The INSERT runs before the UPDATE because it copies shisetsu_tekiyou_end from the
              ' source row. In this order the successor keeps the old end, while closing first
              ' would copy the closed month into the new row. Either failure returns False at
              ' once, and statements already executed are not undone here.
              If (Not Data_Koushin(da.InsertCommand)) Then
                Return False
              End If
              If (Not Data_Koushin(da.UpdateCommand)) Then
                Return False
              End If

              ' 分年度
              daInsertSql = updateNendoKoushin_insertSQL_dj(
                dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_sbt"),
                If(IsDBNull(dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")), "null", dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")),
                taishouDate.Year.ToString(),
                shigaiFlg,
                "m_shisetsujoho_dj")

              ' Same two steps for the dj table, with SQL built from the m_shisetsujoho_dj rules.
              daUpdateSql = updateNendoKoushin_updateSQL_dj()

              da.InsertCommand = New NpgsqlCommand(daInsertSql, ncnConn_Koushin)
              da.UpdateCommand = New NpgsqlCommand(daUpdateSql, ncnConn_Koushin)

              da.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
              ' The dj statements select by shisetsuNo and the old start instead of a primary key,
              ' since the dj row shares number and start with its m_shisetsujoho row. The
              ' successor inserted above carries the new start and is not matched.
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
              da.InsertCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_start")

              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr03", DbType.String)).Value = shisetsuNoBefore
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
              da.UpdateCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_start")

              Try
                Dim debugsql As String = da.UpdateCommand.CommandText
                For Each param As NpgsqlParameter In da.UpdateCommand.Parameters
                  If Not param.Value Is Nothing Then
                    debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
                  Else
                    debugsql = debugsql.Replace(param.ParameterName, "null")
                    param.Value = DBNull.Value
                  End If
                Next

                debugsql = da.InsertCommand.CommandText
                For Each param As NpgsqlParameter In da.InsertCommand.Parameters
                  If Not param.Value Is Nothing Then
                    debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
                  Else
                    debugsql = debugsql.Replace(param.ParameterName, "null")
                    param.Value = DBNull.Value
                  End If
                Next
                debugsql = debugsql
              Catch ex As Exception
              End Try

              ' Same order for dj: insert the successor copying the old end, then close the old dj
              ' row.
              If (Not Data_Koushin(da.InsertCommand)) Then
                Return False
              End If
              If (Not Data_Koushin(da.UpdateCommand)) Then
                Return False
              End If

            End If
          End If

          ' 今回更新対象としている履歴より開始が更新対象の月ならば
          ' 年度改正項目のみ更新する
          If (dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_start") >= kijunStr04) Then
            ' A row starting at or after the target month is updated in place by primary key; only
            ' the rule columns and audit columns change and no row is added. This branch and the
            ' one above are exclusive, since one needs a start before kijunStr04 and this one a
            ' start at or after it.
            daUpdateSql = updateNendoKoushin_updateSQL_nendoKoushin(
                dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_sbt"),
                If(IsDBNull(dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")), "null", dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")),
                taishouDate.Year.ToString(),
                shigaiFlg,
                "m_shisetsujoho")

            da.UpdateCommand = New NpgsqlCommand(daUpdateSql, ncnConn_Koushin)

            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            ' Only the audit parameters and the key are bound; the start and end of the row are
            ' not touched by this statement.
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsNendokoushin.Tables(0).Rows(tourokuIndex)("sisetsukanri_master_pk")

            Try
              Dim debugsql As String = da.UpdateCommand.CommandText
              For Each param As NpgsqlParameter In da.UpdateCommand.Parameters
                If Not param.Value Is Nothing Then
                  debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
                Else
                  debugsql = debugsql.Replace(param.ParameterName, "null")
                  param.Value = DBNull.Value
                End If
              Next
              debugsql = debugsql
            Catch ex As Exception
            End Try

            If (Not Data_Koushin(da.UpdateCommand)) Then
              Return False
            End If

            ' 分年度
            daUpdateSql = updateNendoKoushin_updateSQL_nendoKoushin_dj(
              dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_sbt"),
              If(IsDBNull(dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")), "null", dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_type")),
              taishouDate.Year.ToString(),
              shigaiFlg,
              "m_shisetsujoho_dj")

            ' The dj in-place update finds its source by shisetsuNo and start, then matches the dj
            ' primary key inside the built statement.
            da.UpdateCommand = New NpgsqlCommand(daUpdateSql, ncnConn_Koushin)

            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsNendokoushin.Tables(0).Rows(tourokuIndex)("shisetsu_tekiyou_start")

            Try
              Dim debugsql As String = da.UpdateCommand.CommandText
              For Each param As NpgsqlParameter In da.UpdateCommand.Parameters
                If Not param.Value Is Nothing Then
                  debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
                Else
                  debugsql = debugsql.Replace(param.ParameterName, "null")
                End If
              Next
              debugsql = debugsql
            Catch ex As Exception
            End Try

            If (Not Data_Koushin(da.UpdateCommand)) Then
              Return False
            End If

          End If
        Next
      End If

      ' Also reached when the select found no rows, so an empty history counts as success.
      LogClass.OutDebugLog(strUser_Id & " 【年度更新　施設】　", "")
      Return True

    Catch ex As Exception
      ' Any exception, including a failed reader in createNendokoushinJoin, shows a message box,
      ' is logged, and returns False.
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
      Return False

    End Try


  End Function

  ''' <summary>
  ''' SELECT for the year update: every column of the number's rows whose end, null read as
  ''' '999812', is at or after :kijunStr04, ordered by start so rows are processed oldest first.
  ''' </summary>
  Private Function updateNendoKoushin_selectSQL() As String

    Dim sbSql As New System.Text.StringBuilder

    sbSql.AppendLine(" select ")
    sbSql.AppendLine("  * ")
    sbSql.AppendLine(" from m_shisetsujoho ")
    sbSql.AppendLine(" where shisetsu_no = :shisetsuNo ")
    sbSql.AppendLine("   and coalesce(shisetsu_tekiyou_end, '999812') >= :kijunStr04 ")
    sbSql.AppendLine(" order by shisetsu_tekiyou_start;")

    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Builds an INSERT ... SELECT that copies the m_shisetsujoho row chosen by :PK into a new row
  ''' with a fresh key and the start :tekiyouStart. Rule columns are wrapped by createCaseWhen,
  ''' other columns are copied as is, and audit values come from parameters. Because the INSERT
  ''' names no target columns, the select list must follow the table's column order, and adding or
  ''' moving a table column needs the same change here.
  ''' </summary>
  Private Function updateNendoKoushin_insertSQL(shisetsu_sbt As String, shisetsu_type As String, nendo As Integer, shigaiFlg As String, tableName As String) As String

    Dim alSeikyuCd As New ArrayList
    ' createNendokoushinJoin runs first because it returns the LEFT JOIN text and also fills
    ' alSeikyuCd, which every createCaseWhen call below checks to choose between a CASE and a
    ' plain copy. The alias 's.' ties the joins to the source row.
    Dim joinTokutei As String = createNendokoushinJoin(shisetsu_sbt, shisetsu_type, nendo, shigaiFlg, tableName, alSeikyuCd, "s.")

    Dim sbSql As New System.Text.StringBuilder

    ' ※4/1時期によって変わる項目は考慮できていない

    sbSql.AppendLine("insert into m_shisetsujoho ")
    sbSql.AppendLine(" (SELECT ")
    ' nextval draws the new primary key from the table's sequence.
    sbSql.AppendLine("    nextval('m_shisetsujoho_sisetsukanri_master_pk_seq'), ")
    sbSql.AppendLine("    shisetsu_no, ")
    ' The start comes from :tekiyouStart and the end is copied from the source row, which is why
    ' the caller inserts before closing that row.
    sbSql.AppendLine("    :tekiyouStart, ")
    sbSql.AppendLine("    shisetsu_tekiyou_end, ")
    sbSql.AppendLine("    s.shisetsu_sbt, ")
    sbSql.AppendLine("    s.shisetsu_type, ")
    sbSql.AppendLine("    shisetsu_name, ")
    sbSql.AppendLine("    shisetsu_kana_name, ")
    sbSql.AppendLine("    shisetsu_address1, ")
    sbSql.AppendLine("    shisetsu_address2, ")
    ' For chiiki_kbn, koushin_houhou '0' keeps s.chiiki_kbn, '1' writes '16', '2' writes '99', and
    ' '3' or anything else keeps the value.
    sbSql.AppendLine(createCaseWhen("001", "chiiki_kbn", "chiiki_kbn", "'16'", "'99'", "chiiki_kbn", "chiiki_kbn", True, alSeikyuCd))
    sbSql.AppendLine("    bunen_kbn, ")
    sbSql.AppendLine("    shisetsu_no_hon, ")
    sbSql.AppendLine("    shisetsu_name_hon, ")
    sbSql.AppendLine("    kanrishashokumei, ")
    sbSql.AppendLine("    kanrishashoku_name, ")
    sbSql.AppendLine("    houjin_no, ")
    sbSql.AppendLine("    houjin_sbt, ")
    sbSql.AppendLine("    houjin_name, ")
    sbSql.AppendLine("    houjin_address1, ")
    sbSql.AppendLine("    houjin_address2, ")
    sbSql.AppendLine("    daihoushashokumei, ")
    sbSql.AppendLine("    daihoushashoku_name, ")
    sbSql.AppendLine("    souhusaki_address, ")
    sbSql.AppendLine("    bunen_umu, ")
    sbSql.AppendLine("    kouritsu_kbn, ")
    sbSql.AppendLine("    kaishoyoubi_1_weekday, ")
    sbSql.AppendLine("    kaishoyoubi_1_sut, ")
    sbSql.AppendLine("    kaishoyoubi_1_sun, ")
    sbSql.AppendLine("    kaishoyoubi_23_weekday, ")
    sbSql.AppendLine("    kaishoyoubi_23_sut, ")
    sbSql.AppendLine("    kaishoyoubi_23_sun, ")
    sbSql.AppendLine("    kaishotime_1_weekday_start, ")
    sbSql.AppendLine("    kaishotime_1_weekday_end, ")
    sbSql.AppendLine("    kaishotime_1_mon_start, ")
    sbSql.AppendLine("    kaishotime_1_mon_end, ")
    sbSql.AppendLine("    kaishotime_1_tue_start, ")
    sbSql.AppendLine("    kaishotime_1_tue_end, ")
    sbSql.AppendLine("    kaishotime_1_wed_start, ")
    sbSql.AppendLine("    kaishotime_1_wed_end, ")
    sbSql.AppendLine("    kaishotime_1_thu_start, ")
    sbSql.AppendLine("    kaishotime_1_thu_end, ")
    sbSql.AppendLine("    kaishotime_1_fri_start, ")
    sbSql.AppendLine("    kaishotime_1_fri_end, ")
    sbSql.AppendLine("    kaishotime_1_sut_start, ")
    sbSql.AppendLine("    kaishotime_1_sut_end, ")
    sbSql.AppendLine("    kaishotime_1_sun_start, ")
    sbSql.AppendLine("    kaishotime_1_sun_end, ")
    sbSql.AppendLine("    kiaisho_nissu_bunen_1, ")
    sbSql.AppendLine("    kiaisho_nissu_bunen_2, ")
    sbSql.AppendLine("    kiaisho_nissu_bunen_3, ")
    sbSql.AppendLine("    kaishotime_kbn, ")
    sbSql.AppendLine("    kaishotime_23_weekday_start_hon, ")
    sbSql.AppendLine("    kaishotime_23_weekday_end_hon, ")
    sbSql.AppendLine("    kaishotime_23_sut_start_hon, ")
    sbSql.AppendLine("    kaishotime_23_sut_end_hon, ")
    sbSql.AppendLine("    kaishotime_23_sun_start_hon, ")
    sbSql.AppendLine("    kaishotime_23_sun_end_hon, ")
    sbSql.AppendLine("    stdtime_23_weekday_start_hon, ")
    sbSql.AppendLine("    stdtime_23_weekday_end_hon, ")
    sbSql.AppendLine("    stdtime_23_sut_start_hon, ")
    sbSql.AppendLine("    stdtime_23_sut_end_hon, ")
    sbSql.AppendLine("    stdtime_23_sun_start_hon, ")
    sbSql.AppendLine("    stdtime_23_sun_end_hon, ")
    sbSql.AppendLine("    shorttime_23_weekday_start_hon, ")
    sbSql.AppendLine("    shorttime_23_weekday_end_hon, ")
    sbSql.AppendLine("    shorttime_23_sut_start_hon, ")
    sbSql.AppendLine("    shorttime_23_sut_end_hon, ")
    sbSql.AppendLine("    shorttime_23_sun_start_hon, ")
    sbSql.AppendLine("    shorttime_23_sun_end_hon, ")
    sbSql.AppendLine("    riyoteiinn_1_shoukei_hon, ")
    sbSql.AppendLine("    riyoteiinn_2_shoukei_hon, ")
    sbSql.AppendLine("    riyoteiinn_3_shoukei_hon, ")
    sbSql.AppendLine("    riyoteiinn_23_goukei_hon, ")
    sbSql.AppendLine("    riyoteiinn_1_shoukei_bun, ")
    sbSql.AppendLine("    riyoteiinn_2_shoukei_bun, ")
    sbSql.AppendLine("    riyoteiinn_3_shoukei_bun, ")
    sbSql.AppendLine("    riyoteiinn_23_goukei_bun, ")
    sbSql.AppendLine("    riyoteiinn_goukei, ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1", "kyushoku_1", "'1'", "'0'", "kyushoku_1", "kyushoku_1", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_mon", "kyushoku_1_mon", "'1'", "'0'", "kyushoku_1_mon", "kyushoku_1_mon", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_tue", "kyushoku_1_tue", "'1'", "'0'", "kyushoku_1_tue", "kyushoku_1_tue", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_wed", "kyushoku_1_wed", "'1'", "'0'", "kyushoku_1_wed", "kyushoku_1_wed", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_thu", "kyushoku_1_thu", "'1'", "'0'", "kyushoku_1_thu", "kyushoku_1_thu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_fri", "kyushoku_1_fri", "'1'", "'0'", "kyushoku_1_fri", "kyushoku_1_fri", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_sut", "kyushoku_1_sut", "'1'", "'0'", "kyushoku_1_sut", "kyushoku_1_sut", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_sun", "kyushoku_1_sun", "'1'", "'0'", "kyushoku_1_sun", "kyushoku_1_sun", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_nissu", "kyushoku_1_nissu", "1", "0", "kyushoku_1_nissu", "kyushoku_1_nissu", True, alSeikyuCd))
    sbSql.AppendLine("    kyushoku_2, ")
    sbSql.AppendLine("    kyushoku_2_teikyou, ")
    sbSql.AppendLine("    kyushoku_3, ")
    sbSql.AppendLine("    kyushoku_3_teikyou, ")
    sbSql.AppendLine(createCaseWhen("044", "renkeishisetsu", "renkeishisetsu", "'1'", "'0'", "renkeishisetsu", "renkeishisetsu", True, alSeikyuCd))
    sbSql.AppendLine("    renkeijutakushisetsu, ")
    sbSql.AppendLine(createCaseWhen("026", "kyujitu_hoiku", "kyujitu_hoiku", "'1'", "'0'", "kyujitu_hoiku", "kyujitu_hoiku", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("026", "kyujitu_hoiku_noberiyousuu", "kyujitu_hoiku_noberiyousuu", "1", "0", "kyujitu_hoiku_noberiyousuu", "kyujitu_hoiku_noberiyousuu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("028", "yakanhoiku", "yakanhoiku", "'1'", "'0'", "yakanhoiku", "yakanhoiku", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu", "kasanritsu", "kasanritsu", "'99'", "kasanritsu", "kasanritsu", True, alSeikyuCd))
    sbSql.AppendLine("    azukari_kbn, ")
    sbSql.AppendLine("    shigaijiousuu_1, ")
    sbSql.AppendLine("    shigaijiousuu_23, ")
    sbSql.AppendLine("    heikinkinzoku_year, ")
    sbSql.AppendLine("    heikinkinzoku_month, ")
    sbSql.AppendLine(createCaseWhen("017", "reidanbou_chiikikbn", "reidanbou_chiikikbn", "reidanbou_chiikikbn", "'99'", "reidanbou_chiikikbn", "reidanbou_chiikikbn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("004", "fukuenkyoutou_ksn", "fukuenkyoutou_ksn", "'1'", "'0'", "fukuenkyoutou_ksn", "fukuenkyoutou_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("025", "shocyou_ksn", "shocyou_ksn", "'1'", "'0'", "shocyou_ksn", "shocyou_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("047", "knrisha_ksn", "knrisha_ksn", "'1'", "'0'", "knrisha_ksn", "knrisha_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("041", "kateihoikuhojosha_ksn", "kateihoikuhojosha_ksn", "'1'", "'0'", "kateihoikuhojosha_ksn", "kateihoikuhojosha_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("042", "kateihoikushien_ksn", "kateihoikushien_ksn", "'1'", "'0'", "kateihoikushien_ksn", "kateihoikushien_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("048", "hoikushihiritsuup_ksn", "hoikushihiritsuup_ksn", "'1'", "'0'", "hoikushihiritsuup_ksn", "hoikushihiritsuup_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("005", "kaizen3haichi_ksn", "kaizen3haichi_ksn", "'1'", "'0'", "kaizen3haichi_ksn", "kaizen3haichi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("006", "man3taioukyouyu_ksn", "man3taioukyouyu_ksn", "'1'", "'0'", "man3taioukyouyu_ksn", "man3taioukyouyu_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("008", "team_hoikuhaichi_ksn", "team_hoikuhaichi_ksn", "team_hoikuhaichi_ksn", "0", "team_hoikuhaichi_ksn", "team_hoikuhaichi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("009", "tsuuensougei_ksn", "tsuuensougei_ksn", "'1'", "'0'", "tsuuensougei_ksn", "tsuuensougei_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("011", "gaibukansa_ksn", "gaibukansa_ksn", "'1'", "'0'", "gaibukansa_ksn", "gaibukansa_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("029", "genkashoukyaku_ksn", "genkashoukyaku_ksn", "genkashoukyaku_ksn", "'00'", "genkashoukyaku_ksn", "genkashoukyaku_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("029", "genka_chiiki_kbn1", "genka_chiiki_kbn1", "genka_chiiki_kbn1", "null", "genka_chiiki_kbn1", "genka_chiiki_kbn1", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("030", "chintairyou_ksn", "chintairyou_ksn", "chintairyou_ksn", "'00'", "chintairyou_ksn", "chintairyou_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("030", "chintairyou_chiiki_kbn1", "chintairyou_chiiki_kbn1", "chintairyou_chiiki_kbn1", "null", "chintairyou_chiiki_kbn1", "chintairyou_chiiki_kbn1", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("014", "shukankyouyusennin_ksn", "shukankyouyusennin_ksn", "'1'", "'0'", "shukankyouyusennin_ksn", "shukankyouyusennin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("015", "kosodateshienkatsudouhi_ksn", "kosodateshienkatsudouhi_ksn", "'1'", "'0'", "kosodateshienkatsudouhi_ksn", "kosodateshienkatsudouhi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("033", "shuninhoikushisennin_ksn", "shuninhoikushisennin_ksn", "'1'", "'0'", "shuninhoikushisennin_ksn", "shuninhoikushisennin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("016", "ryouikushien_ksn", "ryouikushien_ksn", "'1'", "'0'", "ryouikushien_ksn", "ryouikushien_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("016", "ukeire_shisetsu_kbn", "ukeire_shisetsu_kbn", "'1'", "null", "ukeire_shisetsu_kbn", "ukeire_shisetsu_kbn", True, alSeikyuCd))
    ' For shisetsu_sbt '02' the jimsyokuin_ksn rule is looked up under code '056', for other types
    ' under '034'; the in-place update uses the same split.
    If shisetsu_sbt = "02" Then
      sbSql.AppendLine(createCaseWhen("056", "jimsyokuin_ksn", "jimsyokuin_ksn", "'1'", "'0'", "jimsyokuin_ksn", "jimsyokuin_ksn", True, alSeikyuCd))
    Else
      sbSql.AppendLine(createCaseWhen("034", "jimsyokuin_ksn", "jimsyokuin_ksn", "'1'", "'0'", "jimsyokuin_ksn", "jimsyokuin_ksn", True, alSeikyuCd))
    End If
    sbSql.AppendLine(createCaseWhen("018", "gakkoukankeishahyouka_ksn", "gakkoukankeishahyouka_ksn", "'1'", "'0'", "gakkoukankeishahyouka_ksn", "gakkoukankeishahyouka_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("019", "josetsuhi_ksn", "josetsuhi_ksn", "'1'", "'0'", "josetsuhi_ksn", "josetsuhi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("020", "koubaijokyohi_ksn", "koubaijokyohi_ksn", "'1'", "'0'", "koubaijokyohi_ksn", "koubaijokyohi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("035", "nyuushojidousyoguu_ksn", "nyuushojidousyoguu_ksn", "'1'", "'0'", "nyuushojidousyoguu_ksn", "nyuushojidousyoguu_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("035", "koureisha_soukoyou_time", "koureisha_soukoyou_time", "koureisha_soukoyou_time", "null", "koureisha_soukoyou_time", "koureisha_soukoyou_time", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("021", "shisetsukinoukyouka_ksn", "shisetsukinoukyouka_ksn", "'1'", "'0'", "shisetsukinoukyouka_ksn", "shisetsukinoukyouka_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("021", "shisetsukinoukyouka_jippi", "shisetsukinoukyouka_jippi", "shisetsukinoukyouka_jippi", "0", "shisetsukinoukyouka_jippi", "shisetsukinoukyouka_jippi", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("022", "shougakusetsuzoku_ksn", "shougakusetsuzoku_ksn", "'1'", "'0'", "shougakusetsuzoku_ksn", "shougakusetsuzoku_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("023", "eiyoukanri_ksn", "eiyoukanri_ksn", "'1'", "'0'", "eiyoukanri_ksn", "eiyoukanri_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("024", "daisannhyoukajusin_ksn", "daisannhyoukajusin_ksn", "'1'", "'0'", "daisannhyoukajusin_ksn", "daisannhyoukajusin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("024", "jusin_nendo", "jusin_nendo", "jusin_nendo", "0", "jusin_nendo", "jusin_nendo", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("052", "shisetsucho_keika_ksn", "shisetsucho_keika_ksn", "'1'", "'0'", "shisetsucho_keika_ksn", "shisetsucho_keika_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("012", "nenreihaichikijun_under_chosei", "nenreihaichikijun_under_chosei", "'1'", "'0'", "nenreihaichikijun_under_chosei", "nenreihaichikijun_under_chosei", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("012", "nenreihaichikijun_under_ninzuu", "nenreihaichikijun_under_ninzuu", "nenreihaichikijun_under_ninzuu", "0", "nenreihaichikijun_under_ninzuu", "nenreihaichikijun_under_ninzuu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("037", "shukankyouyutorikumi_chosei", "shukankyouyutorikumi_chosei", "'1'", "'0'", "shukankyouyutorikumi_chosei", "shukankyouyutorikumi_chosei", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("038", "haichikijunjou_shikaku_chosei", "haichikijunjou_shikaku_chosei", "'1'", "'0'", "haichikijunjou_shikaku_chosei", "haichikijunjou_shikaku_chosei", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("038", "shokuinshikaku_nashi_ninzuu", "shokuinshikaku_nashi_ninzuu", "shokuinshikaku_nashi_ninzuu", "0", "shokuinshikaku_nashi_ninzuu", "shokuinshikaku_nashi_ninzuu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("013", "koujouteki_teiinchouka_1_chosei", "koujouteki_teiinchouka_1_chosei", "'1'", "'0'", "koujouteki_teiinchouka_1_chosei", "koujouteki_teiinchouka_1_chosei", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("013", "koujouteki_teiinchouka_23_chosei", "koujouteki_teiinchouka_23_chosei", "'1'", "'0'", "koujouteki_teiinchouka_23_chosei", "koujouteki_teiinchouka_23_chosei", True, alSeikyuCd))
    sbSql.AppendLine("    careerup_mijissi_chosei, ")
    sbSql.AppendLine("    kijuntekigou_teiin_choka_chosei, ")
    sbSql.AppendLine("    kasanritsu_chingin, ")
    sbSql.AppendLine("    kasanritsu_career, ")
    sbSql.AppendLine("    kasanritsu_shi, ")
    ' Audit values: the create and update times, then the same user id and name parameters filling
    ' two consecutive pairs of positions, then the two version parameters.
    sbSql.AppendLine("    :createTime, ")
    sbSql.AppendLine("    :updateTime, ")
    sbSql.AppendLine("    :strUser_Id, ")
    sbSql.AppendLine("    :strUser_Name, ")
    sbSql.AppendLine("    :strUser_Id, ")
    sbSql.AppendLine("    :strUser_Name, ")
    sbSql.AppendLine("    :strMasterVer, ")
    sbSql.AppendLine("    :strSeikyuVer, ")
    sbSql.AppendLine("    yobi_01, ")
    sbSql.AppendLine("    yobi_02, ")
    sbSql.AppendLine("    yobi_03, ")
    sbSql.AppendLine("    yobi_04, ")
    sbSql.AppendLine("    yobi_05, ")
    sbSql.AppendLine("    riyoteiinn_2_3_hon, ")
    sbSql.AppendLine("    riyoteiinn_2_4_hon, ")
    sbSql.AppendLine("    riyoteiinn_2_5_hon, ")
    sbSql.AppendLine("    riyoteiinn_3_0_hon, ")
    sbSql.AppendLine("    riyoteiinn_3_1_hon, ")
    sbSql.AppendLine("    riyoteiinn_3_2_hon, ")
    sbSql.AppendLine("    riyoteiinn_2_3_bun, ")
    sbSql.AppendLine("    riyoteiinn_2_4_bun, ")
    sbSql.AppendLine("    riyoteiinn_2_5_bun, ")
    sbSql.AppendLine("    riyoteiinn_3_0_bun, ")
    sbSql.AppendLine("    riyoteiinn_3_1_bun, ")
    sbSql.AppendLine("    riyoteiinn_3_2_bun, ")
    sbSql.AppendLine("    itiji_hoiku, ")
    sbSql.AppendLine("    tiikikosodate_shien_center, ")
    sbSql.AppendLine("    byougoji_hoiku, ")
    sbSql.AppendLine("    yuukyu_sankyuu_byoukyuu_seido, ")
    sbSql.AppendLine("    itiji_azukari, ")
    sbSql.AppendLine(createCaseWhen("054", "shidojujitsu_ksn", "shidojujitsu_ksn", "'1'", "'0'", "shidojujitsu_ksn", "shidojujitsu_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("055", "jimufutantaio_ksn", "jimufutantaio_ksn", "'1'", "'0'", "jimufutantaio_ksn", "jimufutantaio_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_ksn", "team_hoikusuishin_ksn", "'1'", "'0'", "team_hoikusuishin_ksn", "team_hoikusuishin_ksn", True, alSeikyuCd))
    sbSql.AppendLine("    riyoteiinn_1_3_hon, ")
    sbSql.AppendLine("    riyoteiinn_1_4_hon, ")
    sbSql.AppendLine("    riyoteiinn_1_5_hon, ")
    sbSql.AppendLine(createCaseWhen("036", "gakkyuhensei_chousei_ksn", "gakkyuhensei_chousei_ksn", "'1'", "'0'", "gakkyuhensei_chousei_ksn", "gakkyuhensei_chousei_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("069", "SHOGU2_KSN", "SHOGU2_KSN", "'1'", "'0'", "SHOGU2_KSN", "SHOGU2_KSN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("069", "SHOGU2_KSN_NINZU_A", "SHOGU2_KSN_NINZU_A", "SHOGU2_KSN_NINZU_A", "0", "SHOGU2_KSN_NINZU_A", "SHOGU2_KSN_NINZU_A", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("069", "SHOGU2_KSN_NINZU_B", "SHOGU2_KSN_NINZU_B", "SHOGU2_KSN_NINZU_B", "0", "SHOGU2_KSN_NINZU_B", "SHOGU2_KSN_NINZU_B", True, alSeikyuCd))
    sbSql.AppendLine("    IKKATSUCHORI, ")
    sbSql.AppendLine("    KANGOSHI_YOMIKAE, ")
    sbSql.AppendLine("    SHUNINHOIKUSHI_SENNIN, ")
    sbSql.AppendLine(createCaseWhen("059", "KOSHI_HAICHI_KSN", "KOSHI_HAICHI_KSN", "'1'", "'0'", "KOSHI_HAICHI_KSN", "KOSHI_HAICHI_KSN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("010", "KYUSHOKU_1_TEIKYOU", "KYUSHOKU_1_TEIKYOU", "KYUSHOKU_1_TEIKYOU", "null", "KYUSHOKU_1_TEIKYOU", "KYUSHOKU_1_TEIKYOU", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("018", "SHISETSU_HYOKA_KBN", "SHISETSU_HYOKA_KBN", "SHISETSU_HYOKA_KBN", "null", "SHISETSU_HYOKA_KBN", "SHISETSU_HYOKA_KBN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("023", "EIYOSHIHAICHI_KBN", "EIYOSHIHAICHI_KBN", "EIYOSHIHAICHI_KBN", "null", "EIYOSHIHAICHI_KBN", "EIYOSHIHAICHI_KBN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("062", "SHISETSUCHO_CHOSEI", "SHISETSUCHO_CHOSEI", "'1'", "'0'", "SHISETSUCHO_CHOSEI", "SHISETSUCHO_CHOSEI", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("063", "KANRISHA_CHOSEI", "KANRISHA_CHOSEI", "'1'", "'0'", "KANRISHA_CHOSEI", "KANRISHA_CHOSEI", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_KSN", "SHOGU3_KSN", "'1'", "'0'", "SHOGU3_KSN", "SHOGU3_KSN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_1_45", "SHOGU3_NINZU_1_45", "SHOGU3_NINZU_1_45", "0", "SHOGU3_NINZU_1_45", "SHOGU3_NINZU_1_45", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_1_3", "SHOGU3_NINZU_1_3", "SHOGU3_NINZU_1_3", "0", "SHOGU3_NINZU_1_3", "SHOGU3_NINZU_1_3", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_1_2", "SHOGU3_NINZU_1_2", "SHOGU3_NINZU_1_2", "0", "SHOGU3_NINZU_1_2", "SHOGU3_NINZU_1_2", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_2_45", "SHOGU3_NINZU_2_45", "SHOGU3_NINZU_2_45", "0", "SHOGU3_NINZU_2_45", "SHOGU3_NINZU_2_45", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_2_3", "SHOGU3_NINZU_2_3", "SHOGU3_NINZU_2_3", "0", "SHOGU3_NINZU_2_3", "SHOGU3_NINZU_2_3", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_3_12", "SHOGU3_NINZU_3_12", "SHOGU3_NINZU_3_12", "0", "SHOGU3_NINZU_3_12", "SHOGU3_NINZU_3_12", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("799", "SHOGU3_NINZU_3_0", "SHOGU3_NINZU_3_0", "SHOGU3_NINZU_3_0", "0", "SHOGU3_NINZU_3_0", "SHOGU3_NINZU_3_0", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_CHOSEI", "HOJOZUMI_CHOSEI", "'1'", "'0'", "HOJOZUMI_CHOSEI", "HOJOZUMI_CHOSEI", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_1_45", "HOJOZUMI_NINZU_1_45", "HOJOZUMI_NINZU_1_45", "0", "HOJOZUMI_NINZU_1_45", "HOJOZUMI_NINZU_1_45", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_1_3", "HOJOZUMI_NINZU_1_3", "HOJOZUMI_NINZU_1_3", "0", "HOJOZUMI_NINZU_1_3", "HOJOZUMI_NINZU_1_3", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_1_2", "HOJOZUMI_NINZU_1_2", "HOJOZUMI_NINZU_1_2", "0", "HOJOZUMI_NINZU_1_2", "HOJOZUMI_NINZU_1_2", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_2_45", "HOJOZUMI_NINZU_2_45", "HOJOZUMI_NINZU_2_45", "0", "HOJOZUMI_NINZU_2_45", "HOJOZUMI_NINZU_2_45", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_2_3", "HOJOZUMI_NINZU_2_3", "HOJOZUMI_NINZU_2_3", "0", "HOJOZUMI_NINZU_2_3", "HOJOZUMI_NINZU_2_3", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_3_12", "HOJOZUMI_NINZU_3_12", "HOJOZUMI_NINZU_3_12", "0", "HOJOZUMI_NINZU_3_12", "HOJOZUMI_NINZU_3_12", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_3_0", "HOJOZUMI_NINZU_3_0", "HOJOZUMI_NINZU_3_0", "0", "HOJOZUMI_NINZU_3_0", "HOJOZUMI_NINZU_3_0", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_TSUKISU", "HOJOZUMI_TSUKISU", "'1'", "'0'", "HOJOZUMI_TSUKISU", "HOJOZUMI_TSUKISU", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU", "SHOGU3_NINZU", "SHOGU3_NINZU", "0", "SHOGU3_NINZU", "SHOGU3_NINZU", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_umu", "team_hoikusuishin_umu", "'1'", "'0'", "team_hoikusuishin_umu", "team_hoikusuishin_umu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_kahai", "team_hoikusuishin_kahai", "team_hoikusuishin_kahai", "0", "team_hoikusuishin_kahai", "team_hoikusuishin_kahai", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_haichi", "team_hoikusuishin_haichi", "team_hoikusuishin_haichi", "0", "team_hoikusuishin_haichi", "team_hoikusuishin_haichi", True, alSeikyuCd))
    sbSql.AppendLine("    shugyokisoku_tsuki , ")
    sbSql.AppendLine(createCaseWhen("066", "kaizen4haichi_ksn", "kaizen4haichi_ksn", "'1'", "'0'", "kaizen4haichi_ksn", "kaizen4haichi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("022", "shougakusetsuzoku_kbn", "shougakusetsuzoku_kbn", "shougakusetsuzoku_kbn", "''", "shougakusetsuzoku_kbn", "shougakusetsuzoku_kbn", True, alSeikyuCd))
    sbSql.AppendLine("    NYUJISHIEN, ")
    sbSql.AppendLine(createCaseWhen("067", "kaizen1haichi_ksn", "kaizen1haichi_ksn", "'1'", "'0'", "kaizen1haichi_ksn", "kaizen1haichi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu_a", "kasanritsu_a", "kasanritsu_a", "'99'", "kasanritsu_a", "kasanritsu_a", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu_b", "kasanritsu_b", "kasanritsu_b", "'99'", "kasanritsu_b", "kasanritsu_b", True, alSeikyuCd))
    ' The last item passes False so no comma precedes FROM.
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu_c", "kasanritsu_c", "'1'", "'0'", "kasanritsu_c", "kasanritsu_c", False, alSeikyuCd))
    sbSql.AppendLine(" FROM ")
    sbSql.AppendLine("   m_shisetsujoho s ")
    ' One LEFT JOIN per rule code goes between FROM and WHERE. With no rules the string is empty
    ' and every column is copied as is.
    sbSql.AppendLine(joinTokutei)
    sbSql.AppendLine(" WHERE ")
    sbSql.AppendLine("   s.sisetsukanri_master_pk = :PK ")
    sbSql.AppendLine(" ) ")


    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Builds an INSERT ... SELECT that copies the m_shisetsujoho_dj row of :shisetsuNo with start
  ''' :whereTekiyouStart into a new dj row starting at :tekiyouStart. Dj columns are adjusted by the
  ''' rules for table m_shisetsujoho_dj. As with the main insert, the select list must follow the dj
  ''' table's column order.
  ''' </summary>
  Private Function updateNendoKoushin_insertSQL_dj(shisetsu_sbt As String, shisetsu_type As String, nendo As Integer, shigaiFlg As String, tableName As String) As String

    Dim alSeikyuCd As New ArrayList
    ' The joins use alias 'm.' because shisetsu_sbt and shisetsu_type compared in the join come
    ' from the m_shisetsujoho row joined below, while createCaseWhen still reads the dj columns
    ' through 's.'.
    Dim joinTokutei As String = createNendokoushinJoin(shisetsu_sbt, shisetsu_type, nendo, shigaiFlg, tableName, alSeikyuCd, "m.")

    Dim sbSql As New System.Text.StringBuilder

    ' ※4/1時期によって変わる項目は考慮できていない

    sbSql.AppendLine("insert into m_shisetsujoho_dj ")
    sbSql.AppendLine(" (SELECT ")
    ' The dj key comes from its own sequence, separate from the main table's.
    sbSql.AppendLine("    nextval('m_shisetsujoho_dj_sisetsudj_master_pk_seq'), ")
    sbSql.AppendLine("    s.shisetsu_no, ")
    sbSql.AppendLine("    :tekiyouStart, ")
    sbSql.AppendLine("    s.shisetsu_tekiyou_end, ")
    sbSql.AppendLine(createCaseWhen("851", "ukeire_shunin_hoikushi_ksn", "ukeire_shunin_hoikushi_ksn", "'1'", "'0'", "ukeire_shunin_hoikushi_ksn", "ukeire_shunin_hoikushi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("873", "rinji_hoikushi_eiyoshi_ksn", "rinji_hoikushi_eiyoshi_ksn", "'1'", "'0'", "rinji_hoikushi_eiyoshi_ksn", "rinji_hoikushi_eiyoshi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("874", "rinji_kangoshi_ksn", "rinji_kangoshi_ksn", "'1'", "'0'", "rinji_kangoshi_ksn", "rinji_kangoshi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("875", "rinji_chouri_sonota_ksn", "rinji_chouri_sonota_ksn", "'1'", "'0'", "rinji_chouri_sonota_ksn", "rinji_chouri_sonota_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("873", "rinji_hoikushi_ksn", "rinji_hoikushi_ksn", "'1'", "'0'", "rinji_hoikushi_ksn", "rinji_hoikushi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("876", "rinji_hoikujujisha_ksn", "rinji_hoikujujisha_ksn", "'1'", "'0'", "rinji_hoikujujisha_ksn", "rinji_hoikujujisha_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("852", "kyukei_hoikushikoyou_ksn", "kyukei_hoikushikoyou_ksn", "'1'", "'0'", "kyukei_hoikushikoyou_ksn", "kyukei_hoikushikoyou_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("854", "nenkyu_hoikushikoyou_ksn", "nenkyu_hoikushikoyou_ksn", "'1'", "'0'", "nenkyu_hoikushikoyou_ksn", "nenkyu_hoikushikoyou_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("856", "kangoshi_jou_ksn", "kangoshi_jou_ksn", "'1'", "'0'", "kangoshi_jou_ksn", "kangoshi_jou_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("860", "eiyoushi_ksn", "eiyoushi_ksn", "'1'", "'0'", "eiyoushi_ksn", "eiyoushi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("858", "chouriin_ksn", "chouriin_ksn", "'1'", "'0'", "chouriin_ksn", "chouriin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("862", "jimuin_ksn", "jimuin_ksn", "'1'", "'0'", "jimuin_ksn", "jimuin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("863", "hoikushi_w40h_ksn", "hoikushi_w40h_ksn", "'1'", "'0'", "hoikushi_w40h_ksn", "hoikushi_w40h_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("864", "hoikushi_sankyuake_ksn", "hoikushi_sankyuake_ksn", "'1'", "'0'", "hoikushi_sankyuake_ksn", "hoikushi_sankyuake_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("868", "shokutakui_teate", "shokutakui_teate", "'1'", "'0'", "shokutakui_teate", "shokutakui_teate", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("865", "shokutakui_teiin_kbn", "shokutakui_teiin_kbn", "'1'", "'0'", "shokutakui_teiin_kbn", "shokutakui_teiin_kbn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("866", "shokutakui_ukeireshisetsukbn", "shokutakui_ukeireshisetsukbn", "'1'", "'0'", "shokutakui_ukeireshisetsukbn", "shokutakui_ukeireshisetsukbn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("880", "renkeishisetsu_ksn", "renkeishisetsu_ksn", "'1'", "'0'", "renkeishisetsu_ksn", "renkeishisetsu_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("811", "kyushokuhi_ksn", "kyushokuhi_ksn", "'1'", "'0'", "kyushokuhi_ksn", "kyushokuhi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("870", "shidouyou_kyushokuhi", "shidouyou_kyushokuhi", "'1'", "'0'", "shidouyou_kyushokuhi", "shidouyou_kyushokuhi", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("871", "shikakenshin_ksn", "shikakenshin_ksn", "'1'", "'0'", "shikakenshin_ksn", "shikakenshin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("872", "shi_daisannhyoukajusin_ksn", "shi_daisannhyoukajusin_ksn", "'1'", "'0'", "shi_daisannhyoukajusin_ksn", "shi_daisannhyoukajusin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("877", "shi_shisetsu_chinshaku_ksn", "shi_shisetsu_chinshaku_ksn", "'1'", "'0'", "shi_shisetsu_chinshaku_ksn", "shi_shisetsu_chinshaku_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("878", "chiikikatudoujigyo_ksn", "chiikikatudoujigyo_ksn", "'1'", "'0'", "chiikikatudoujigyo_ksn", "chiikikatudoujigyo_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("881", "kyujitsuhoiku_ksn", "kyujitsuhoiku_ksn", "'1'", "'0'", "kyujitsuhoiku_ksn", "kyujitsuhoiku_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("882", "enchohoiku_ksn_asa", "enchohoiku_ksn_asa", "enchohoiku_ksn_asa", "'01'", "enchohoiku_ksn_asa", "enchohoiku_ksn_asa", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("883", "enchohoiku_ksn_yu", "enchohoiku_ksn_yu", "enchohoiku_ksn_yu", "'01'", "enchohoiku_ksn_yu", "enchohoiku_ksn_yu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("886", "enchohoiku_jitsuenchojikan", "enchohoiku_jitsuenchojikan", "enchohoiku_jitsuenchojikan", "'01'", "enchohoiku_jitsuenchojikan", "enchohoiku_jitsuenchojikan", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("869", "nyuwnmaekenshin_ksn", "nyuwnmaekenshin_ksn", "'1'", "'0'", "nyuwnmaekenshin_ksn", "nyuwnmaekenshin_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("826", "azukari_tsudo", "azukari_tsudo", "'1'", "'0'", "azukari_tsudo", "azukari_tsudo", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("826", "azukari_heikinriyouenji", "azukari_heikinriyouenji", "azukari_heikinriyouenji", "null", "azukari_heikinriyouenji", "azukari_heikinriyouenji", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("826", "azukari_nenkannoberiyousu", "azukari_nenkannoberiyousu", "azukari_nenkannoberiyousu", "0", "azukari_nenkannoberiyousu", "azukari_nenkannoberiyousu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("827", "azukari_tsudo_kyujitsu", "azukari_tsudo_kyujitsu", "'1'", "'0'", "azukari_tsudo_kyujitsu", "azukari_tsudo_kyujitsu", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("828", "azukari_tuskigime", "azukari_tuskigime", "'1'", "'0'", "azukari_tuskigime", "azukari_tuskigime", True, alSeikyuCd))
    sbSql.AppendLine("    :createTime, ")
    sbSql.AppendLine("    :updateTime, ")
    sbSql.AppendLine("    :strUser_Id, ")
    sbSql.AppendLine("    :strUser_Name, ")
    sbSql.AppendLine("    :strUser_Id, ")
    sbSql.AppendLine("    :strUser_Name, ")
    sbSql.AppendLine("    :strMasterVer, ")
    sbSql.AppendLine("    :strSeikyuVer, ")
    sbSql.AppendLine(createCaseWhen("877", "yobi_01", "yobi_01", "yobi_01", "'0'", "yobi_01", "yobi_01", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("872", "yobi_02", "yobi_02", "yobi_02", "'0'", "yobi_02", "yobi_02", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("878", "yobi_03", "yobi_03", "yobi_03", "'0'", "yobi_03", "yobi_03", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("871", "yobi_04", "yobi_04", "yobi_04", "null", "yobi_04", "yobi_04", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("878", "yobi_05", "yobi_05", "yobi_05", "null", "yobi_05", "yobi_05", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("926", "rinji_eiyoshi_ksn", "rinji_eiyoshi_ksn", "'1'", "'0'", "rinji_eiyoshi_ksn", "rinji_eiyoshi_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("850", "shi_shogu2_ksn", "shi_shogu2_ksn", "'1'", "'0'", "shi_shogu2_ksn", "shi_shogu2_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("850", "shi_shogu2_kingaku", "shi_shogu2_kingaku", "'1'", "'0'", "shi_shogu2_kingaku", "shi_shogu2_kingaku", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("928", "RINJI_EIYOSHI_R3_KSN", "RINJI_EIYOSHI_R3_KSN", "'1'", "'0'", "RINJI_EIYOSHI_R3_KSN", "RINJI_EIYOSHI_R3_KSN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("929", "RINJI_HOIKUSHIHOJO_KSN", "RINJI_HOIKUSHIHOJO_KSN", "'1'", "'0'", "RINJI_HOIKUSHIHOJO_KSN", "RINJI_HOIKUSHIHOJO_KSN", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("930", "RINJI_JIMUIN_KSN", "RINJI_JIMUIN_KSN", "'1'", "'0'", "RINJI_JIMUIN_KSN", "RINJI_JIMUIN_KSN", True, alSeikyuCd))

    sbSql.AppendLine(createCaseWhen("879", "shi_shogu3_ksn", "shi_shogu3_ksn", "'1'", "'0'", "shi_shogu3_ksn", "shi_shogu3_ksn", True, alSeikyuCd))
    sbSql.AppendLine(createCaseWhen("879", "shi_shogu3_ninzu", "shi_shogu3_ninzu", "'1'", "'0'", "shi_shogu3_ninzu", "shi_shogu3_ninzu", True, alSeikyuCd))

    sbSql.AppendLine(createCaseWhen("821", "BUKKAKOTO_KSN", "BUKKAKOTO_KSN", "'1'", "'0'", "BUKKAKOTO_KSN", "BUKKAKOTO_KSN", True, alSeikyuCd))

    ' The last item passes False so no comma precedes FROM.
    sbSql.AppendLine(createCaseWhen("834", "EISEIKANRI_KSN", "EISEIKANRI_KSN", "'1'", "'0'", "EISEIKANRI_KSN", "EISEIKANRI_KSN", False, alSeikyuCd))

    sbSql.AppendLine(" FROM ")
    sbSql.AppendLine("   m_shisetsujoho_dj s ")
    ' The join matches number and old start, pairing the dj row with the m_shisetsujoho row it
    ' belonged to rather than the successor just inserted with the new start.
    sbSql.AppendLine(" JOIN ")
    sbSql.AppendLine("   m_shisetsujoho m ")
    sbSql.AppendLine(" ON s.shisetsu_no = m.shisetsu_no ")
    sbSql.AppendLine(" AND s.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")
    sbSql.AppendLine(joinTokutei)
    sbSql.AppendLine(" WHERE ")
    sbSql.AppendLine("   s.shisetsu_no = :shisetsuNo AND ")
    sbSql.AppendLine("   s.shisetsu_tekiyou_start = :whereTekiyouStart ")
    sbSql.AppendLine(" ) ")


    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Returns one select-list or SET item for column retsuName. When seikyuCd is in alSeikyuCd, a
  ''' join aliased nk_&lt;code&gt; exists, and the item is a CASE on its koushin_houhou: '0' gives
  ''' zero, '1' ichi, '2' ni, '3' san, and anything else, including no matching rule row, gives
  ''' sonota. An argument equal to retsuName is prefixed with 's.' to read the source column; other
  ''' arguments are copied as SQL text, so literals carry their own quotes. commaAri adds a trailing
  ''' comma.
  ''' </summary>
  Private Function createCaseWhen(seikyuCd As String, retsuName As String, zero As String, ichi As String, ni As String, san As String, sonota As String, commaAri As Boolean, alSeikyuCd As ArrayList) As String

    Dim result As String = ""
    Dim pre As String = "s."

    ' Contains compares with Equals against the codes createNendokoushinJoin added, so seikyuCd
    ' must match the stored code text exactly, e.g. '010' rather than 10.
    If alSeikyuCd.Contains(seikyuCd) Then

      ' With code '010' listed and arguments kyushoku_1, '1', '0', kyushoku_1, kyushoku_1, the
      ' item is CASE WHEN nk_010.koushin_houhou = '0' THEN s.kyushoku_1 WHEN ... '1' THEN '1' WHEN
      ' ... '2' THEN '0' WHEN ... '3' THEN s.kyushoku_1 ELSE s.kyushoku_1 END followed by a comma.
      result = "    CASE " &
               "WHEN nk_" & seikyuCd & ".koushin_houhou = '0' THEN " & If(zero = retsuName, pre & zero, zero) & " " &
               "WHEN nk_" & seikyuCd & ".koushin_houhou = '1' THEN " & If(ichi = retsuName, pre & ichi, ichi) & " " &
               "WHEN nk_" & seikyuCd & ".koushin_houhou = '2' THEN " & If(ni = retsuName, pre & ni, ni) & " " &
               "WHEN nk_" & seikyuCd & ".koushin_houhou = '3' THEN " & If(san = retsuName, pre & san, san) & " " &
               "ELSE " & If(sonota = retsuName, pre & sonota, sonota) & " " &
               "END " & If(commaAri, " , ", " ")
    Else
      ' Without a join for the code the item is the source column unchanged, e.g. 's.kyushoku_1 ,
      ' '.
      result = pre & retsuName & If(commaAri, " , ", " ")
    End If

    Return result

  End Function

  ''' <summary>
  ''' Queries the distinct seikyucd values of m_nendokoushin_kasan for this shisetsu_sbt, the
  ''' optional shisetsu_type, shigaiFlg and tableName. For each code it emits a LEFT JOIN to a
  ''' subquery aliased nk_&lt;code&gt; returning that rule's koushin_houhou, and adds the code to
  ''' alSeikyuCd. The join compares shisetsu_sbt and shisetsu_type of the row aliased by
  ''' tableBetsumei.
  ''' </summary>
  Private Function createNendokoushinJoin(shisetsu_sbt As String, shisetsu_type As String, nendo As Integer, shigaiFlg As String, tableName As String, ByRef alSeikyuCd As ArrayList,
                  tableBetsumei As String) As String

    Dim result As New System.Text.StringBuilder

    Dim npgCommand As New NpgsqlCommand()
    Dim sqlCommand As New System.Text.StringBuilder

    sqlCommand.AppendLine("SELECT DISTINCT seikyucd FROM m_nendokoushin_kasan ")
    sqlCommand.AppendLine("WHERE ")
    sqlCommand.AppendLine(" shisetsu_sbt = '" & EscapeSqlLiteral(shisetsu_sbt) & "' AND ")
    ' The caller passes the text 'null' for a missing type. No shisetsu_type filter is then added,
    ' here or in the join subqueries, so rules of every type for that sbt are considered.
    If shisetsu_type <> "null" Then
      sqlCommand.AppendLine(" shisetsu_type = '" & EscapeSqlLiteral(shisetsu_type) & "' AND ")
    End If
    sqlCommand.AppendLine(" shigai_flg = '" & EscapeSqlLiteral(shigaiFlg) & "' AND ")
    sqlCommand.AppendLine(" table_name = '" & EscapeSqlLiteral(tableName) & "' ")
    sqlCommand.AppendLine("ORDER BY seikyucd ")

    Dim npgDataReader As NpgsqlDataReader = Nothing

    ' The reader runs on ncnConn_Koushin, which must already be open. It is closed at the end
    ' because the connection cannot run the caller's next command while a reader is open on it.
    npgCommand = New NpgsqlCommand(sqlCommand.ToString(), ncnConn_Koushin)
    npgDataReader = npgCommand.ExecuteReader(CommandBehavior.Default)

    If (npgDataReader.HasRows) Then
      While npgDataReader.Read()
        ' LEFT JOIN keeps the source row when no rule row matches; koushin_houhou is then NULL and
        ' createCaseWhen's ELSE branch applies.
        result.AppendLine(" LEFT JOIN ")
        result.AppendLine("      ( SELECT shisetsu_sbt, trim(shisetsu_type) shisetsu_type, koushin_houhou FROM m_nendokoushin_kasan ")
        result.AppendLine("        WHERE ")
        result.AppendLine("          shisetsu_sbt = '" & EscapeSqlLiteral(shisetsu_sbt) & "' AND ")
        If shisetsu_type <> "null" Then
          result.AppendLine("      shisetsu_type = '" & EscapeSqlLiteral(shisetsu_type) & "' AND ")
        End If
        result.AppendLine("          shigai_flg = '" & EscapeSqlLiteral(shigaiFlg) & "' AND ")
        result.AppendLine("          table_name = '" & EscapeSqlLiteral(tableName) & "' AND ")
        result.AppendLine("          seikyucd = '" & EscapeSqlLiteral(npgDataReader("seikyucd").ToString()) & "' ")
        result.AppendLine("      ) nk_" & npgDataReader("seikyucd") & " ")
        result.AppendLine("   ON " & tableBetsumei & "shisetsu_sbt = nk_" & npgDataReader("seikyucd") & ".shisetsu_sbt ")
        ' The subquery trims its shisetsu_type, and both sides are coalesced to '', so a null type
        ' on the row matches a null type in the rule.
        result.AppendLine("  AND coalesce(" & tableBetsumei & "shisetsu_type, '') = coalesce(nk_" & npgDataReader("seikyucd") & ".shisetsu_type, '') ")

        ' The same list feeds createCaseWhen, so a CASE is generated only for codes whose nk_
        ' alias was joined here.
        alSeikyuCd.Add(npgDataReader("seikyucd"))


      End While
    End If

    ' Closing the reader frees ncnConn_Koushin for the statement that will carry this join text.
    npgDataReader.Close()

    Return result.ToString()

  End Function


  ''' <summary>
  ''' Closes a history row by primary key :PK: sets its end to :kijunStr03 and writes the audit
  ''' columns.
  ''' </summary>
  Private Function updateNendoKoushin_updateSQL() As String

    Dim sbSql As New System.Text.StringBuilder

    sbSql.AppendLine("UPDATE m_shisetsujoho ")
    sbSql.AppendLine("SET ")
    sbSql.AppendLine("  shisetsu_tekiyou_end = :kijunStr03 ")
    sbSql.AppendLine(" , update_time = :updateTime")
    sbSql.AppendLine(" , update_user_id = :strUser_Id ")
    sbSql.AppendLine(" , update_user_name = :strUser_Name ")
    sbSql.AppendLine(" , version = :strMasterVer ")
    sbSql.AppendLine(" , s_version = :strSeikyuVer ")
    sbSql.AppendLine("WHERE ")
    sbSql.AppendLine("   sisetsukanri_master_pk = :PK ")
    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Closes the dj row selected by :shisetsuNo and :whereTekiyouStart, setting its end to
  ''' :kijunStr03 with the same audit columns.
  ''' </summary>
  Private Function updateNendoKoushin_updateSQL_dj() As String

    Dim sbSql As New System.Text.StringBuilder

    sbSql.AppendLine("UPDATE m_shisetsujoho_dj ")
    sbSql.AppendLine("SET ")
    sbSql.AppendLine("  shisetsu_tekiyou_end = :kijunStr03 ")
    sbSql.AppendLine(" , update_time = :updateTime")
    sbSql.AppendLine(" , update_user_id = :strUser_Id ")
    sbSql.AppendLine(" , update_user_name = :strUser_Name ")
    sbSql.AppendLine(" , version = :strMasterVer ")
    sbSql.AppendLine(" , s_version = :strSeikyuVer ")
    sbSql.AppendLine("WHERE ")
    sbSql.AppendLine("  shisetsu_no = :shisetsuNo AND ")
    sbSql.AppendLine("  shisetsu_tekiyou_start = :whereTekiyouStart ")

    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Builds an UPDATE ... FROM that rewrites in place the m_shisetsujoho row with key :PK. Each
  ''' listed column is set to its createCaseWhen item, which is s.&lt;column&gt; itself when no rule
  ''' exists, and the audit columns come from parameters. Start, end and unlisted columns keep their
  ''' values.
  ''' </summary>
  Private Function updateNendoKoushin_updateSQL_nendoKoushin(shisetsu_sbt As String, shisetsu_type As String, nendo As Integer, shigaiFlg As String, tableName As String) As String

    Dim alSeikyuCd As New ArrayList
    Dim joinTokutei As String = createNendokoushinJoin(shisetsu_sbt, shisetsu_type, nendo, shigaiFlg, tableName, alSeikyuCd, "s.")

    Dim sbSql As New System.Text.StringBuilder

    sbSql.AppendLine("UPDATE m_shisetsujoho upd ")
    sbSql.AppendLine("SET ")
    ' Each item is written as 'column = ' followed by the createCaseWhen text, whose trailing
    ' comma separates it from the next assignment.
    sbSql.Append("chiiki_kbn = ")
    sbSql.AppendLine(createCaseWhen("001", "chiiki_kbn", "chiiki_kbn", "'16'", "'99'", "chiiki_kbn", "chiiki_kbn", True, alSeikyuCd))

    sbSql.Append("kyushoku_1 = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1", "kyushoku_1", "'1'", "'0'", "kyushoku_1", "kyushoku_1", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_mon = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_mon", "kyushoku_1_mon", "'1'", "'0'", "kyushoku_1_mon", "kyushoku_1_mon", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_tue = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_tue", "kyushoku_1_tue", "'1'", "'0'", "kyushoku_1_tue", "kyushoku_1_tue", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_wed = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_wed", "kyushoku_1_wed", "'1'", "'0'", "kyushoku_1_wed", "kyushoku_1_wed", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_thu = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_thu", "kyushoku_1_thu", "'1'", "'0'", "kyushoku_1_thu", "kyushoku_1_thu", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_fri = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_fri", "kyushoku_1_fri", "'1'", "'0'", "kyushoku_1_fri", "kyushoku_1_fri", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_sut = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_sut", "kyushoku_1_sut", "'1'", "'0'", "kyushoku_1_sut", "kyushoku_1_sut", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_sun = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_sun", "kyushoku_1_sun", "'1'", "'0'", "kyushoku_1_sun", "kyushoku_1_sun", True, alSeikyuCd))
    sbSql.Append("kyushoku_1_nissu = ")
    sbSql.AppendLine(createCaseWhen("010", "kyushoku_1_nissu", "kyushoku_1_nissu", "1", "0", "kyushoku_1_nissu", "kyushoku_1_nissu", True, alSeikyuCd))

    sbSql.Append("renkeishisetsu = ")
    sbSql.AppendLine(createCaseWhen("044", "renkeishisetsu", "renkeishisetsu", "'1'", "'0'", "renkeishisetsu", "renkeishisetsu", True, alSeikyuCd))

    sbSql.Append("kyujitu_hoiku = ")
    sbSql.AppendLine(createCaseWhen("026", "kyujitu_hoiku", "kyujitu_hoiku", "'1'", "'0'", "kyujitu_hoiku", "kyujitu_hoiku", True, alSeikyuCd))
    sbSql.Append("kyujitu_hoiku_noberiyousuu = ")
    sbSql.AppendLine(createCaseWhen("026", "kyujitu_hoiku_noberiyousuu", "kyujitu_hoiku_noberiyousuu", "1", "0", "kyujitu_hoiku_noberiyousuu", "kyujitu_hoiku_noberiyousuu", True, alSeikyuCd))

    sbSql.Append("yakanhoiku = ")
    sbSql.AppendLine(createCaseWhen("028", "yakanhoiku", "yakanhoiku", "'1'", "'0'", "yakanhoiku", "yakanhoiku", True, alSeikyuCd))

    sbSql.Append("kasanritsu = ")
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu", "kasanritsu", "kasanritsu", "'99'", "kasanritsu", "kasanritsu", True, alSeikyuCd))

    sbSql.Append("reidanbou_chiikikbn = ")
    sbSql.AppendLine(createCaseWhen("017", "reidanbou_chiikikbn", "reidanbou_chiikikbn", "reidanbou_chiikikbn", "'99'", "reidanbou_chiikikbn", "reidanbou_chiikikbn", True, alSeikyuCd))
    sbSql.Append("fukuenkyoutou_ksn = ")
    sbSql.AppendLine(createCaseWhen("004", "fukuenkyoutou_ksn", "fukuenkyoutou_ksn", "'1'", "'0'", "fukuenkyoutou_ksn", "fukuenkyoutou_ksn", True, alSeikyuCd))
    sbSql.Append("shocyou_ksn = ")
    sbSql.AppendLine(createCaseWhen("025", "shocyou_ksn", "shocyou_ksn", "'1'", "'0'", "shocyou_ksn", "shocyou_ksn", True, alSeikyuCd))
    sbSql.Append("knrisha_ksn = ")
    sbSql.AppendLine(createCaseWhen("047", "knrisha_ksn", "knrisha_ksn", "'1'", "'0'", "knrisha_ksn", "knrisha_ksn", True, alSeikyuCd))
    sbSql.Append("kateihoikuhojosha_ksn = ")
    sbSql.AppendLine(createCaseWhen("041", "kateihoikuhojosha_ksn", "kateihoikuhojosha_ksn", "'1'", "'0'", "kateihoikuhojosha_ksn", "kateihoikuhojosha_ksn", True, alSeikyuCd))
    sbSql.Append("kateihoikushien_ksn = ")
    sbSql.AppendLine(createCaseWhen("042", "kateihoikushien_ksn", "kateihoikushien_ksn", "'1'", "'0'", "kateihoikushien_ksn", "kateihoikushien_ksn", True, alSeikyuCd))
    sbSql.Append("hoikushihiritsuup_ksn = ")
    sbSql.AppendLine(createCaseWhen("048", "hoikushihiritsuup_ksn", "hoikushihiritsuup_ksn", "'1'", "'0'", "hoikushihiritsuup_ksn", "hoikushihiritsuup_ksn", True, alSeikyuCd))
    sbSql.Append("kaizen3haichi_ksn = ")
    sbSql.AppendLine(createCaseWhen("005", "kaizen3haichi_ksn", "kaizen3haichi_ksn", "'1'", "'0'", "kaizen3haichi_ksn", "kaizen3haichi_ksn", True, alSeikyuCd))
    sbSql.Append("man3taioukyouyu_ksn = ")
    sbSql.AppendLine(createCaseWhen("006", "man3taioukyouyu_ksn", "man3taioukyouyu_ksn", "'1'", "'0'", "man3taioukyouyu_ksn", "man3taioukyouyu_ksn", True, alSeikyuCd))
    sbSql.Append("team_hoikuhaichi_ksn = ")
    sbSql.AppendLine(createCaseWhen("008", "team_hoikuhaichi_ksn", "team_hoikuhaichi_ksn", "team_hoikuhaichi_ksn", "0", "team_hoikuhaichi_ksn", "team_hoikuhaichi_ksn", True, alSeikyuCd))
    sbSql.Append("tsuuensougei_ksn = ")
    sbSql.AppendLine(createCaseWhen("009", "tsuuensougei_ksn", "tsuuensougei_ksn", "'1'", "'0'", "tsuuensougei_ksn", "tsuuensougei_ksn", True, alSeikyuCd))
    sbSql.Append("gaibukansa_ksn = ")
    sbSql.AppendLine(createCaseWhen("011", "gaibukansa_ksn", "gaibukansa_ksn", "'1'", "'0'", "gaibukansa_ksn", "gaibukansa_ksn", True, alSeikyuCd))
    sbSql.Append("genkashoukyaku_ksn = ")
    sbSql.AppendLine(createCaseWhen("029", "genkashoukyaku_ksn", "genkashoukyaku_ksn", "genkashoukyaku_ksn", "'00'", "genkashoukyaku_ksn", "genkashoukyaku_ksn", True, alSeikyuCd))
    sbSql.Append("genka_chiiki_kbn1 = ")
    sbSql.AppendLine(createCaseWhen("029", "genka_chiiki_kbn1", "genka_chiiki_kbn1", "genka_chiiki_kbn1", "null", "genka_chiiki_kbn1", "genka_chiiki_kbn1", True, alSeikyuCd))
    sbSql.Append("chintairyou_ksn = ")
    sbSql.AppendLine(createCaseWhen("030", "chintairyou_ksn", "chintairyou_ksn", "chintairyou_ksn", "'00'", "chintairyou_ksn", "chintairyou_ksn", True, alSeikyuCd))
    sbSql.Append("chintairyou_chiiki_kbn1 = ")
    sbSql.AppendLine(createCaseWhen("030", "chintairyou_chiiki_kbn1", "chintairyou_chiiki_kbn1", "chintairyou_chiiki_kbn1", "null", "chintairyou_chiiki_kbn1", "chintairyou_chiiki_kbn1", True, alSeikyuCd))
    sbSql.Append("shukankyouyusennin_ksn = ")
    sbSql.AppendLine(createCaseWhen("014", "shukankyouyusennin_ksn", "shukankyouyusennin_ksn", "'1'", "'0'", "shukankyouyusennin_ksn", "shukankyouyusennin_ksn", True, alSeikyuCd))
    sbSql.Append("kosodateshienkatsudouhi_ksn = ")
    sbSql.AppendLine(createCaseWhen("015", "kosodateshienkatsudouhi_ksn", "kosodateshienkatsudouhi_ksn", "'1'", "'0'", "kosodateshienkatsudouhi_ksn", "kosodateshienkatsudouhi_ksn", True, alSeikyuCd))
    sbSql.Append("shuninhoikushisennin_ksn = ")
    sbSql.AppendLine(createCaseWhen("033", "shuninhoikushisennin_ksn", "shuninhoikushisennin_ksn", "'1'", "'0'", "shuninhoikushisennin_ksn", "shuninhoikushisennin_ksn", True, alSeikyuCd))
    sbSql.Append("ryouikushien_ksn = ")
    sbSql.AppendLine(createCaseWhen("016", "ryouikushien_ksn", "ryouikushien_ksn", "'1'", "'0'", "ryouikushien_ksn", "ryouikushien_ksn", True, alSeikyuCd))
    sbSql.Append("ukeire_shisetsu_kbn = ")
    sbSql.AppendLine(createCaseWhen("016", "ukeire_shisetsu_kbn", "ukeire_shisetsu_kbn", "'1'", "null", "ukeire_shisetsu_kbn", "ukeire_shisetsu_kbn", True, alSeikyuCd))
    sbSql.Append("jimsyokuin_ksn = ")
    If shisetsu_sbt = "02" Then
      sbSql.AppendLine(createCaseWhen("056", "jimsyokuin_ksn", "jimsyokuin_ksn", "'1'", "'0'", "jimsyokuin_ksn", "jimsyokuin_ksn", True, alSeikyuCd))
    Else
      sbSql.AppendLine(createCaseWhen("034", "jimsyokuin_ksn", "jimsyokuin_ksn", "'1'", "'0'", "jimsyokuin_ksn", "jimsyokuin_ksn", True, alSeikyuCd))
    End If
    sbSql.Append("gakkoukankeishahyouka_ksn = ")
    sbSql.AppendLine(createCaseWhen("018", "gakkoukankeishahyouka_ksn", "gakkoukankeishahyouka_ksn", "'1'", "'0'", "gakkoukankeishahyouka_ksn", "gakkoukankeishahyouka_ksn", True, alSeikyuCd))
    sbSql.Append("josetsuhi_ksn = ")
    sbSql.AppendLine(createCaseWhen("019", "josetsuhi_ksn", "josetsuhi_ksn", "'1'", "'0'", "josetsuhi_ksn", "josetsuhi_ksn", True, alSeikyuCd))
    sbSql.Append("koubaijokyohi_ksn = ")
    sbSql.AppendLine(createCaseWhen("020", "koubaijokyohi_ksn", "koubaijokyohi_ksn", "'1'", "'0'", "koubaijokyohi_ksn", "koubaijokyohi_ksn", True, alSeikyuCd))
    sbSql.Append("nyuushojidousyoguu_ksn = ")
    sbSql.AppendLine(createCaseWhen("035", "nyuushojidousyoguu_ksn", "nyuushojidousyoguu_ksn", "'1'", "'0'", "nyuushojidousyoguu_ksn", "nyuushojidousyoguu_ksn", True, alSeikyuCd))
    sbSql.Append("koureisha_soukoyou_time = ")
    sbSql.AppendLine(createCaseWhen("035", "koureisha_soukoyou_time", "koureisha_soukoyou_time", "koureisha_soukoyou_time", "null", "koureisha_soukoyou_time", "koureisha_soukoyou_time", True, alSeikyuCd))
    sbSql.Append("shisetsukinoukyouka_ksn = ")
    sbSql.AppendLine(createCaseWhen("021", "shisetsukinoukyouka_ksn", "shisetsukinoukyouka_ksn", "'1'", "'0'", "shisetsukinoukyouka_ksn", "shisetsukinoukyouka_ksn", True, alSeikyuCd))
    sbSql.Append("shisetsukinoukyouka_jippi = ")
    sbSql.AppendLine(createCaseWhen("021", "shisetsukinoukyouka_jippi", "shisetsukinoukyouka_jippi", "shisetsukinoukyouka_jippi", "0", "shisetsukinoukyouka_jippi", "shisetsukinoukyouka_jippi", True, alSeikyuCd))
    sbSql.Append("shougakusetsuzoku_ksn = ")
    sbSql.AppendLine(createCaseWhen("022", "shougakusetsuzoku_ksn", "shougakusetsuzoku_ksn", "'1'", "'0'", "shougakusetsuzoku_ksn", "shougakusetsuzoku_ksn", True, alSeikyuCd))
    sbSql.Append("eiyoukanri_ksn = ")
    sbSql.AppendLine(createCaseWhen("023", "eiyoukanri_ksn", "eiyoukanri_ksn", "'1'", "'0'", "eiyoukanri_ksn", "eiyoukanri_ksn", True, alSeikyuCd))
    sbSql.Append("daisannhyoukajusin_ksn = ")
    sbSql.AppendLine(createCaseWhen("024", "daisannhyoukajusin_ksn", "daisannhyoukajusin_ksn", "'1'", "'0'", "daisannhyoukajusin_ksn", "daisannhyoukajusin_ksn", True, alSeikyuCd))
    sbSql.Append("jusin_nendo = ")
    sbSql.AppendLine(createCaseWhen("024", "jusin_nendo", "jusin_nendo", "jusin_nendo", "0", "jusin_nendo", "jusin_nendo", True, alSeikyuCd))
    sbSql.Append("shisetsucho_keika_ksn = ")
    sbSql.AppendLine(createCaseWhen("052", "shisetsucho_keika_ksn", "shisetsucho_keika_ksn", "'1'", "'0'", "shisetsucho_keika_ksn", "shisetsucho_keika_ksn", True, alSeikyuCd))
    sbSql.Append("nenreihaichikijun_under_chosei = ")
    sbSql.AppendLine(createCaseWhen("012", "nenreihaichikijun_under_chosei", "nenreihaichikijun_under_chosei", "'1'", "'0'", "nenreihaichikijun_under_chosei", "nenreihaichikijun_under_chosei", True, alSeikyuCd))
    sbSql.Append("nenreihaichikijun_under_ninzuu = ")
    sbSql.AppendLine(createCaseWhen("012", "nenreihaichikijun_under_ninzuu", "nenreihaichikijun_under_ninzuu", "nenreihaichikijun_under_ninzuu", "0", "nenreihaichikijun_under_ninzuu", "nenreihaichikijun_under_ninzuu", True, alSeikyuCd))
    sbSql.Append("shukankyouyutorikumi_chosei = ")
    sbSql.AppendLine(createCaseWhen("037", "shukankyouyutorikumi_chosei", "shukankyouyutorikumi_chosei", "'1'", "'0'", "shukankyouyutorikumi_chosei", "shukankyouyutorikumi_chosei", True, alSeikyuCd))
    sbSql.Append("haichikijunjou_shikaku_chosei = ")
    sbSql.AppendLine(createCaseWhen("038", "haichikijunjou_shikaku_chosei", "haichikijunjou_shikaku_chosei", "'1'", "'0'", "haichikijunjou_shikaku_chosei", "haichikijunjou_shikaku_chosei", True, alSeikyuCd))
    sbSql.Append("shokuinshikaku_nashi_ninzuu = ")
    sbSql.AppendLine(createCaseWhen("038", "shokuinshikaku_nashi_ninzuu", "shokuinshikaku_nashi_ninzuu", "shokuinshikaku_nashi_ninzuu", "0", "shokuinshikaku_nashi_ninzuu", "shokuinshikaku_nashi_ninzuu", True, alSeikyuCd))
    sbSql.Append("koujouteki_teiinchouka_1_chosei = ")
    sbSql.AppendLine(createCaseWhen("013", "koujouteki_teiinchouka_1_chosei", "koujouteki_teiinchouka_1_chosei", "'1'", "'0'", "koujouteki_teiinchouka_1_chosei", "koujouteki_teiinchouka_1_chosei", True, alSeikyuCd))
    sbSql.Append("koujouteki_teiinchouka_23_chosei = ")
    sbSql.AppendLine(createCaseWhen("013", "koujouteki_teiinchouka_23_chosei", "koujouteki_teiinchouka_23_chosei", "'1'", "'0'", "koujouteki_teiinchouka_23_chosei", "koujouteki_teiinchouka_23_chosei", True, alSeikyuCd))

    ' The audit assignments sit in the middle of the list and end with commas so the rule columns
    ' can continue after them.
    sbSql.AppendLine("update_time = :updateTime, ")
    sbSql.AppendLine("update_user_id = :strUser_Id,  ")
    sbSql.AppendLine("update_user_name = :strUser_Name,  ")
    sbSql.AppendLine("version = :strMasterVer,  ")
    sbSql.AppendLine("s_version = :strSeikyuVer,  ")

    sbSql.Append("shidojujitsu_ksn = ")
    sbSql.AppendLine(createCaseWhen("054", "shidojujitsu_ksn", "shidojujitsu_ksn", "'1'", "'0'", "shidojujitsu_ksn", "shidojujitsu_ksn", True, alSeikyuCd))
    sbSql.Append("jimufutantaio_ksn = ")
    sbSql.AppendLine(createCaseWhen("055", "jimufutantaio_ksn", "jimufutantaio_ksn", "'1'", "'0'", "jimufutantaio_ksn", "jimufutantaio_ksn", True, alSeikyuCd))

    sbSql.Append("team_hoikusuishin_ksn = ")
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_ksn", "team_hoikusuishin_ksn", "'1'", "'0'", "team_hoikusuishin_ksn", "team_hoikusuishin_ksn", True, alSeikyuCd))

    sbSql.Append("gakkyuhensei_chousei_ksn = ")
    sbSql.AppendLine(createCaseWhen("036", "gakkyuhensei_chousei_ksn", "gakkyuhensei_chousei_ksn", "'1'", "'0'", "gakkyuhensei_chousei_ksn", "gakkyuhensei_chousei_ksn", True, alSeikyuCd))

    sbSql.Append("SHOGU2_KSN = ")
    sbSql.AppendLine(createCaseWhen("069", "SHOGU2_KSN", "SHOGU2_KSN", "'1'", "'0'", "SHOGU2_KSN", "SHOGU2_KSN", True, alSeikyuCd))
    sbSql.Append("SHOGU2_KSN_NINZU_A = ")
    sbSql.AppendLine(createCaseWhen("069", "SHOGU2_KSN_NINZU_A", "SHOGU2_KSN_NINZU_A", "SHOGU2_KSN_NINZU_A", "0", "SHOGU2_KSN_NINZU_A", "SHOGU2_KSN_NINZU_A", True, alSeikyuCd))
    sbSql.Append("SHOGU2_KSN_NINZU_B = ")
    sbSql.AppendLine(createCaseWhen("069", "SHOGU2_KSN_NINZU_B", "SHOGU2_KSN_NINZU_B", "SHOGU2_KSN_NINZU_B", "0", "SHOGU2_KSN_NINZU_B", "SHOGU2_KSN_NINZU_B", True, alSeikyuCd))

    sbSql.Append("KOSHI_HAICHI_KSN = ")
    sbSql.AppendLine(createCaseWhen("059", "KOSHI_HAICHI_KSN", "KOSHI_HAICHI_KSN", "'1'", "'0'", "KOSHI_HAICHI_KSN", "KOSHI_HAICHI_KSN", True, alSeikyuCd))
    sbSql.Append("KYUSHOKU_1_TEIKYOU = ")
    sbSql.AppendLine(createCaseWhen("010", "KYUSHOKU_1_TEIKYOU", "KYUSHOKU_1_TEIKYOU", "KYUSHOKU_1_TEIKYOU", "null", "KYUSHOKU_1_TEIKYOU", "KYUSHOKU_1_TEIKYOU", True, alSeikyuCd))
    sbSql.Append("SHISETSU_HYOKA_KBN = ")
    sbSql.AppendLine(createCaseWhen("018", "SHISETSU_HYOKA_KBN", "SHISETSU_HYOKA_KBN", "SHISETSU_HYOKA_KBN", "null", "SHISETSU_HYOKA_KBN", "SHISETSU_HYOKA_KBN", True, alSeikyuCd))
    sbSql.Append("EIYOSHIHAICHI_KBN = ")
    sbSql.AppendLine(createCaseWhen("023", "EIYOSHIHAICHI_KBN", "EIYOSHIHAICHI_KBN", "EIYOSHIHAICHI_KBN", "null", "EIYOSHIHAICHI_KBN", "EIYOSHIHAICHI_KBN", True, alSeikyuCd))

    sbSql.Append("SHISETSUCHO_CHOSEI = ")
    sbSql.AppendLine(createCaseWhen("062", "SHISETSUCHO_CHOSEI", "SHISETSUCHO_CHOSEI", "'1'", "'0'", "SHISETSUCHO_CHOSEI", "SHISETSUCHO_CHOSEI", True, alSeikyuCd))
    sbSql.Append("KANRISHA_CHOSEI = ")
    sbSql.AppendLine(createCaseWhen("063", "KANRISHA_CHOSEI", "KANRISHA_CHOSEI", "'1'", "'0'", "KANRISHA_CHOSEI", "KANRISHA_CHOSEI", True, alSeikyuCd))
    sbSql.Append("SHOGU3_KSN = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_KSN", "SHOGU3_KSN", "'1'", "'0'", "SHOGU3_KSN", "SHOGU3_KSN", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_1_45 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_1_45", "SHOGU3_NINZU_1_45", "SHOGU3_NINZU_1_45", "0", "SHOGU3_NINZU_1_45", "SHOGU3_NINZU_1_45", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_1_3 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_1_3", "SHOGU3_NINZU_1_3", "SHOGU3_NINZU_1_3", "0", "SHOGU3_NINZU_1_3", "SHOGU3_NINZU_1_3", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_1_2 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_1_2", "SHOGU3_NINZU_1_2", "SHOGU3_NINZU_1_2", "0", "SHOGU3_NINZU_1_2", "SHOGU3_NINZU_1_2", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_2_45 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_2_45", "SHOGU3_NINZU_2_45", "SHOGU3_NINZU_2_45", "0", "SHOGU3_NINZU_2_45", "SHOGU3_NINZU_2_45", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_2_3 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_2_3", "SHOGU3_NINZU_2_3", "SHOGU3_NINZU_2_3", "0", "SHOGU3_NINZU_2_3", "SHOGU3_NINZU_2_3", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_3_12 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_3_12", "SHOGU3_NINZU_3_12", "SHOGU3_NINZU_3_12", "0", "SHOGU3_NINZU_3_12", "SHOGU3_NINZU_3_12", True, alSeikyuCd))
    sbSql.Append("SHOGU3_NINZU_3_0 = ")
    sbSql.AppendLine(createCaseWhen("064", "SHOGU3_NINZU_3_0", "SHOGU3_NINZU_3_0", "SHOGU3_NINZU_3_0", "0", "SHOGU3_NINZU_3_0", "SHOGU3_NINZU_3_0", True, alSeikyuCd))

    sbSql.Append("HOJOZUMI_CHOSEI = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_CHOSEI", "HOJOZUMI_CHOSEI", "'1'", "'0'", "HOJOZUMI_CHOSEI", "HOJOZUMI_CHOSEI", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_1_45 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_1_45", "HOJOZUMI_NINZU_1_45", "HOJOZUMI_NINZU_1_45", "0", "HOJOZUMI_NINZU_1_45", "HOJOZUMI_NINZU_1_45", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_1_3 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_1_3", "HOJOZUMI_NINZU_1_3", "HOJOZUMI_NINZU_1_3", "0", "HOJOZUMI_NINZU_1_3", "HOJOZUMI_NINZU_1_3", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_1_2 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_1_2", "HOJOZUMI_NINZU_1_2", "HOJOZUMI_NINZU_1_2", "0", "HOJOZUMI_NINZU_1_2", "HOJOZUMI_NINZU_1_2", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_2_45 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_2_45", "HOJOZUMI_NINZU_2_45", "HOJOZUMI_NINZU_2_45", "0", "HOJOZUMI_NINZU_2_45", "HOJOZUMI_NINZU_2_45", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_2_3 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_2_3", "HOJOZUMI_NINZU_2_3", "HOJOZUMI_NINZU_2_3", "0", "HOJOZUMI_NINZU_2_3", "HOJOZUMI_NINZU_2_3", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_3_12 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_3_12", "HOJOZUMI_NINZU_3_12", "HOJOZUMI_NINZU_3_12", "0", "HOJOZUMI_NINZU_3_12", "HOJOZUMI_NINZU_3_12", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_NINZU_3_0 = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_NINZU_3_0", "HOJOZUMI_NINZU_3_0", "HOJOZUMI_NINZU_3_0", "0", "HOJOZUMI_NINZU_3_0", "HOJOZUMI_NINZU_3_0", True, alSeikyuCd))
    sbSql.Append("HOJOZUMI_TSUKISU = ")
    sbSql.AppendLine(createCaseWhen("065", "HOJOZUMI_TSUKISU", "HOJOZUMI_TSUKISU", "'1'", "'0'", "HOJOZUMI_TSUKISU", "HOJOZUMI_TSUKISU", True, alSeikyuCd))

    sbSql.Append("shogu3_ninzu = ")
    sbSql.AppendLine(createCaseWhen("064", "shogu3_ninzu", "shogu3_ninzu", "shogu3_ninzu", "0", "shogu3_ninzu", "shogu3_ninzu", True, alSeikyuCd))

    sbSql.Append("team_hoikusuishin_umu = ")
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_umu", "team_hoikusuishin_umu", "'1'", "'0'", "team_hoikusuishin_umu", "team_hoikusuishin_umu", True, alSeikyuCd))
    sbSql.Append("team_hoikusuishin_kahai = ")
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_kahai", "team_hoikusuishin_kahai", "team_hoikusuishin_kahai", "0", "team_hoikusuishin_kahai", "team_hoikusuishin_kahai", True, alSeikyuCd))
    sbSql.Append("team_hoikusuishin_haichi = ")
    sbSql.AppendLine(createCaseWhen("053", "team_hoikusuishin_haichi", "team_hoikusuishin_haichi", "team_hoikusuishin_haichi", "0", "team_hoikusuishin_haichi", "team_hoikusuishin_haichi", True, alSeikyuCd))

    sbSql.Append("kaizen4haichi_ksn = ")
    sbSql.AppendLine(createCaseWhen("066", "kaizen4haichi_ksn", "kaizen4haichi_ksn", "'1'", "'0'", "kaizen4haichi_ksn", "kaizen4haichi_ksn", True, alSeikyuCd))
    sbSql.Append("shougakusetsuzoku_kbn = ")
    sbSql.AppendLine(createCaseWhen("022", "shougakusetsuzoku_kbn", "shougakusetsuzoku_kbn", "shougakusetsuzoku_kbn", "''", "shougakusetsuzoku_kbn", "shougakusetsuzoku_kbn", True, alSeikyuCd))
    sbSql.Append("kaizen1haichi_ksn = ")
    sbSql.AppendLine(createCaseWhen("067", "kaizen1haichi_ksn", "kaizen1haichi_ksn", "'1'", "'0'", "kaizen1haichi_ksn", "kaizen1haichi_ksn", True, alSeikyuCd))
    sbSql.Append("kasanritsu_a = ")
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu_a", "kasanritsu_a", "kasanritsu_a", "'99'", "kasanritsu_a", "kasanritsu_a", True, alSeikyuCd))
    sbSql.Append("kasanritsu_b = ")
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu_b", "kasanritsu_b", "kasanritsu_b", "'99'", "kasanritsu_b", "kasanritsu_b", True, alSeikyuCd))
    sbSql.Append("kasanritsu_c = ")
    ' The last item passes False so no comma precedes FROM.
    sbSql.AppendLine(createCaseWhen("068", "kasanritsu_c", "kasanritsu_c", "'1'", "'0'", "kasanritsu_c", "kasanritsu_c", False, alSeikyuCd))

    sbSql.AppendLine(" FROM ")
    ' The source row is selected again as s so the CASE items and joins can read its values, and
    ' upd is matched to it by the same primary key.
    sbSql.AppendLine(" (SELECT * FROM ")
    sbSql.AppendLine("   m_shisetsujoho s1 ")
    sbSql.AppendLine("  WHERE ")
    sbSql.AppendLine("    s1.sisetsukanri_master_pk = :PK ")
    sbSql.AppendLine(" ) s ")
    sbSql.AppendLine(joinTokutei)
    sbSql.AppendLine(" WHERE ")
    sbSql.AppendLine("   upd.sisetsukanri_master_pk = s.sisetsukanri_master_pk ")


    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Builds an UPDATE ... FROM that rewrites in place the m_shisetsujoho_dj row with number
  ''' :shisetsuNo and start :whereTekiyouStart, using the rules for table m_shisetsujoho_dj. Columns
  ''' without a rule are set to their own value.
  ''' </summary>
  Private Function updateNendoKoushin_updateSQL_nendoKoushin_dj(shisetsu_sbt As String, shisetsu_type As String, nendo As Integer, shigaiFlg As String, tableName As String) As String

    Dim alSeikyuCd As New ArrayList
    Dim joinTokutei As String = createNendokoushinJoin(shisetsu_sbt, shisetsu_type, nendo, shigaiFlg, tableName, alSeikyuCd, "s.")

    Dim sbSql As New System.Text.StringBuilder

    sbSql.AppendLine("UPDATE m_shisetsujoho_dj upd ")
    sbSql.AppendLine("SET ")

    sbSql.Append("ukeire_shunin_hoikushi_ksn = ")
    sbSql.AppendLine(createCaseWhen("851", "ukeire_shunin_hoikushi_ksn", "ukeire_shunin_hoikushi_ksn", "'1'", "'0'", "ukeire_shunin_hoikushi_ksn", "ukeire_shunin_hoikushi_ksn", True, alSeikyuCd))
    sbSql.Append("rinji_hoikushi_eiyoshi_ksn = ")
    sbSql.AppendLine(createCaseWhen("873", "rinji_hoikushi_eiyoshi_ksn", "rinji_hoikushi_eiyoshi_ksn", "'1'", "'0'", "rinji_hoikushi_eiyoshi_ksn", "rinji_hoikushi_eiyoshi_ksn", True, alSeikyuCd))
    sbSql.Append("rinji_kangoshi_ksn = ")
    sbSql.AppendLine(createCaseWhen("874", "rinji_kangoshi_ksn", "rinji_kangoshi_ksn", "'1'", "'0'", "rinji_kangoshi_ksn", "rinji_kangoshi_ksn", True, alSeikyuCd))
    sbSql.Append("rinji_chouri_sonota_ksn = ")
    sbSql.AppendLine(createCaseWhen("875", "rinji_chouri_sonota_ksn", "rinji_chouri_sonota_ksn", "'1'", "'0'", "rinji_chouri_sonota_ksn", "rinji_chouri_sonota_ksn", True, alSeikyuCd))
    sbSql.Append("rinji_hoikushi_ksn = ")
    sbSql.AppendLine(createCaseWhen("873", "rinji_hoikushi_ksn", "rinji_hoikushi_ksn", "'1'", "'0'", "rinji_hoikushi_ksn", "rinji_hoikushi_ksn", True, alSeikyuCd))
    sbSql.Append("rinji_hoikujujisha_ksn = ")
    sbSql.AppendLine(createCaseWhen("876", "rinji_hoikujujisha_ksn", "rinji_hoikujujisha_ksn", "'1'", "'0'", "rinji_hoikujujisha_ksn", "rinji_hoikujujisha_ksn", True, alSeikyuCd))
    sbSql.Append("kyukei_hoikushikoyou_ksn = ")
    sbSql.AppendLine(createCaseWhen("852", "kyukei_hoikushikoyou_ksn", "kyukei_hoikushikoyou_ksn", "'1'", "'0'", "kyukei_hoikushikoyou_ksn", "kyukei_hoikushikoyou_ksn", True, alSeikyuCd))
    sbSql.Append("nenkyu_hoikushikoyou_ksn = ")
    sbSql.AppendLine(createCaseWhen("854", "nenkyu_hoikushikoyou_ksn", "nenkyu_hoikushikoyou_ksn", "'1'", "'0'", "nenkyu_hoikushikoyou_ksn", "nenkyu_hoikushikoyou_ksn", True, alSeikyuCd))
    sbSql.Append("kangoshi_jou_ksn = ")
    sbSql.AppendLine(createCaseWhen("856", "kangoshi_jou_ksn", "kangoshi_jou_ksn", "'1'", "'0'", "kangoshi_jou_ksn", "kangoshi_jou_ksn", True, alSeikyuCd))
    sbSql.Append("eiyoushi_ksn = ")
    sbSql.AppendLine(createCaseWhen("860", "eiyoushi_ksn", "eiyoushi_ksn", "'1'", "'0'", "eiyoushi_ksn", "eiyoushi_ksn", True, alSeikyuCd))
    sbSql.Append("chouriin_ksn = ")
    sbSql.AppendLine(createCaseWhen("858", "chouriin_ksn", "chouriin_ksn", "'1'", "'0'", "chouriin_ksn", "chouriin_ksn", True, alSeikyuCd))
    sbSql.Append("jimuin_ksn = ")
    sbSql.AppendLine(createCaseWhen("862", "jimuin_ksn", "jimuin_ksn", "'1'", "'0'", "jimuin_ksn", "jimuin_ksn", True, alSeikyuCd))
    sbSql.Append("hoikushi_w40h_ksn = ")
    sbSql.AppendLine(createCaseWhen("863", "hoikushi_w40h_ksn", "hoikushi_w40h_ksn", "'1'", "'0'", "hoikushi_w40h_ksn", "hoikushi_w40h_ksn", True, alSeikyuCd))
    sbSql.Append("hoikushi_sankyuake_ksn = ")
    sbSql.AppendLine(createCaseWhen("864", "hoikushi_sankyuake_ksn", "hoikushi_sankyuake_ksn", "'1'", "'0'", "hoikushi_sankyuake_ksn", "hoikushi_sankyuake_ksn", True, alSeikyuCd))
    sbSql.Append("shokutakui_teate = ")
    sbSql.AppendLine(createCaseWhen("868", "shokutakui_teate", "shokutakui_teate", "'1'", "'0'", "shokutakui_teate", "shokutakui_teate", True, alSeikyuCd))
    sbSql.Append("shokutakui_teiin_kbn = ")
    sbSql.AppendLine(createCaseWhen("865", "shokutakui_teiin_kbn", "shokutakui_teiin_kbn", "'1'", "'0'", "shokutakui_teiin_kbn", "shokutakui_teiin_kbn", True, alSeikyuCd))
    sbSql.Append("shokutakui_ukeireshisetsukbn = ")
    sbSql.AppendLine(createCaseWhen("866", "shokutakui_ukeireshisetsukbn", "shokutakui_ukeireshisetsukbn", "'1'", "'0'", "shokutakui_ukeireshisetsukbn", "shokutakui_ukeireshisetsukbn", True, alSeikyuCd))
    sbSql.Append("renkeishisetsu_ksn = ")
    sbSql.AppendLine(createCaseWhen("880", "renkeishisetsu_ksn", "renkeishisetsu_ksn", "'1'", "'0'", "renkeishisetsu_ksn", "renkeishisetsu_ksn", True, alSeikyuCd))
    sbSql.Append("kyushokuhi_ksn = ")
    sbSql.AppendLine(createCaseWhen("811", "kyushokuhi_ksn", "kyushokuhi_ksn", "'1'", "'0'", "kyushokuhi_ksn", "kyushokuhi_ksn", True, alSeikyuCd))
    sbSql.Append("shidouyou_kyushokuhi = ")
    sbSql.AppendLine(createCaseWhen("870", "shidouyou_kyushokuhi", "shidouyou_kyushokuhi", "'1'", "'0'", "shidouyou_kyushokuhi", "shidouyou_kyushokuhi", True, alSeikyuCd))
    sbSql.Append("shikakenshin_ksn = ")
    sbSql.AppendLine(createCaseWhen("871", "shikakenshin_ksn", "shikakenshin_ksn", "'1'", "'0'", "shikakenshin_ksn", "shikakenshin_ksn", True, alSeikyuCd))
    sbSql.Append("shi_daisannhyoukajusin_ksn = ")
    sbSql.AppendLine(createCaseWhen("872", "shi_daisannhyoukajusin_ksn", "shi_daisannhyoukajusin_ksn", "'1'", "'0'", "shi_daisannhyoukajusin_ksn", "shi_daisannhyoukajusin_ksn", True, alSeikyuCd))
    sbSql.Append("shi_shisetsu_chinshaku_ksn = ")
    sbSql.AppendLine(createCaseWhen("877", "shi_shisetsu_chinshaku_ksn", "shi_shisetsu_chinshaku_ksn", "'1'", "'0'", "shi_shisetsu_chinshaku_ksn", "shi_shisetsu_chinshaku_ksn", True, alSeikyuCd))
    sbSql.Append("chiikikatudoujigyo_ksn = ")
    sbSql.AppendLine(createCaseWhen("878", "chiikikatudoujigyo_ksn", "chiikikatudoujigyo_ksn", "'1'", "'0'", "chiikikatudoujigyo_ksn", "chiikikatudoujigyo_ksn", True, alSeikyuCd))
    sbSql.Append("kyujitsuhoiku_ksn = ")
    sbSql.AppendLine(createCaseWhen("881", "kyujitsuhoiku_ksn", "kyujitsuhoiku_ksn", "'1'", "'0'", "kyujitsuhoiku_ksn", "kyujitsuhoiku_ksn", True, alSeikyuCd))
    sbSql.Append("enchohoiku_ksn_asa = ")
    sbSql.AppendLine(createCaseWhen("882", "enchohoiku_ksn_asa", "enchohoiku_ksn_asa", "enchohoiku_ksn_asa", "'01'", "enchohoiku_ksn_asa", "enchohoiku_ksn_asa", True, alSeikyuCd))
    sbSql.Append("enchohoiku_ksn_yu = ")
    sbSql.AppendLine(createCaseWhen("883", "enchohoiku_ksn_yu", "enchohoiku_ksn_yu", "enchohoiku_ksn_yu", "'01'", "enchohoiku_ksn_yu", "enchohoiku_ksn_yu", True, alSeikyuCd))
    sbSql.Append("enchohoiku_jitsuenchojikan = ")
    sbSql.AppendLine(createCaseWhen("886", "enchohoiku_jitsuenchojikan", "enchohoiku_jitsuenchojikan", "enchohoiku_jitsuenchojikan", "'01'", "enchohoiku_jitsuenchojikan", "enchohoiku_jitsuenchojikan", True, alSeikyuCd))
    sbSql.Append("nyuwnmaekenshin_ksn = ")
    sbSql.AppendLine(createCaseWhen("869", "nyuwnmaekenshin_ksn", "nyuwnmaekenshin_ksn", "'1'", "'0'", "nyuwnmaekenshin_ksn", "nyuwnmaekenshin_ksn", True, alSeikyuCd))
    sbSql.Append("azukari_tsudo = ")
    sbSql.AppendLine(createCaseWhen("826", "azukari_tsudo", "azukari_tsudo", "'1'", "'0'", "azukari_tsudo", "azukari_tsudo", True, alSeikyuCd))
    sbSql.Append("azukari_heikinriyouenji = ")
    sbSql.AppendLine(createCaseWhen("826", "azukari_heikinriyouenji", "azukari_heikinriyouenji", "azukari_heikinriyouenji", "null", "azukari_heikinriyouenji", "azukari_heikinriyouenji", True, alSeikyuCd))
    sbSql.Append("azukari_nenkannoberiyousu = ")
    sbSql.AppendLine(createCaseWhen("826", "azukari_nenkannoberiyousu", "azukari_nenkannoberiyousu", "azukari_nenkannoberiyousu", "0", "azukari_nenkannoberiyousu", "azukari_nenkannoberiyousu", True, alSeikyuCd))
    sbSql.Append("azukari_tsudo_kyujitsu = ")
    sbSql.AppendLine(createCaseWhen("827", "azukari_tsudo_kyujitsu", "azukari_tsudo_kyujitsu", "'1'", "'0'", "azukari_tsudo_kyujitsu", "azukari_tsudo_kyujitsu", True, alSeikyuCd))
    sbSql.Append("azukari_tuskigime = ")
    sbSql.AppendLine(createCaseWhen("828", "azukari_tuskigime", "azukari_tuskigime", "'1'", "'0'", "azukari_tuskigime", "azukari_tuskigime", True, alSeikyuCd))

    sbSql.AppendLine("update_time = :updateTime, ")
    sbSql.AppendLine("update_user_id = :strUser_Id,  ")
    sbSql.AppendLine("update_user_name = :strUser_Name,  ")
    sbSql.AppendLine("version = :strMasterVer,  ")
    sbSql.AppendLine("s_version = :strSeikyuVer,  ")

    sbSql.Append("yobi_01 = ")
    sbSql.AppendLine(createCaseWhen("877", "yobi_01", "yobi_01", "yobi_01", "'0'", "yobi_01", "yobi_01", True, alSeikyuCd))
    sbSql.Append("yobi_02 = ")
    sbSql.AppendLine(createCaseWhen("872", "yobi_02", "yobi_02", "yobi_02", "'0'", "yobi_02", "yobi_02", True, alSeikyuCd))
    sbSql.Append("yobi_03 = ")
    sbSql.AppendLine(createCaseWhen("878", "yobi_03", "yobi_03", "yobi_03", "'0'", "yobi_03", "yobi_03", True, alSeikyuCd))
    sbSql.Append("yobi_04 = ")
    sbSql.AppendLine(createCaseWhen("871", "yobi_04", "yobi_04", "yobi_04", "null", "yobi_04", "yobi_04", True, alSeikyuCd))
    sbSql.Append("yobi_05 = ")
    sbSql.AppendLine(createCaseWhen("878", "yobi_05", "yobi_05", "yobi_05", "null", "yobi_05", "yobi_05", True, alSeikyuCd))

    sbSql.Append("rinji_eiyoshi_ksn = ")
    sbSql.AppendLine(createCaseWhen("926", "rinji_eiyoshi_ksn", "rinji_eiyoshi_ksn", "'1'", "'0'", "rinji_eiyoshi_ksn", "rinji_eiyoshi_ksn", True, alSeikyuCd))
    sbSql.Append("shi_shogu2_ksn = ")
    sbSql.AppendLine(createCaseWhen("850", "shi_shogu2_ksn", "shi_shogu2_ksn", "'1'", "'0'", "shi_shogu2_ksn", "shi_shogu2_ksn", True, alSeikyuCd))
    sbSql.Append("shi_shogu2_kingaku = ")
    sbSql.AppendLine(createCaseWhen("850", "shi_shogu2_kingaku", "shi_shogu2_kingaku", "'1'", "'0'", "shi_shogu2_kingaku", "shi_shogu2_kingaku", True, alSeikyuCd))
    sbSql.Append("RINJI_EIYOSHI_R3_KSN = ")
    sbSql.AppendLine(createCaseWhen("928", "RINJI_EIYOSHI_R3_KSN", "RINJI_EIYOSHI_R3_KSN", "'1'", "'0'", "RINJI_EIYOSHI_R3_KSN", "RINJI_EIYOSHI_R3_KSN", True, alSeikyuCd))
    sbSql.Append("RINJI_HOIKUSHIHOJO_KSN = ")
    sbSql.AppendLine(createCaseWhen("929", "RINJI_HOIKUSHIHOJO_KSN", "RINJI_HOIKUSHIHOJO_KSN", "'1'", "'0'", "RINJI_HOIKUSHIHOJO_KSN", "RINJI_HOIKUSHIHOJO_KSN", True, alSeikyuCd))
    sbSql.Append("RINJI_JIMUIN_KSN = ")
    sbSql.AppendLine(createCaseWhen("930", "RINJI_JIMUIN_KSN", "RINJI_JIMUIN_KSN", "'1'", "'0'", "RINJI_JIMUIN_KSN", "RINJI_JIMUIN_KSN", True, alSeikyuCd))

    sbSql.Append("shi_shogu3_ksn = ")
    sbSql.AppendLine(createCaseWhen("879", "shi_shogu3_ksn", "shi_shogu3_ksn", "'1'", "'0'", "shi_shogu3_ksn", "shi_shogu3_ksn", True, alSeikyuCd))
    sbSql.Append("shi_shogu3_ninzu = ")
    sbSql.AppendLine(createCaseWhen("879", "shi_shogu3_ninzu", "shi_shogu3_ninzu", "'1'", "'0'", "shi_shogu3_ninzu", "shi_shogu3_ninzu", True, alSeikyuCd))

    sbSql.Append("BUKKAKOTO_KSN = ")
    sbSql.AppendLine(createCaseWhen("821", "BUKKAKOTO_KSN", "BUKKAKOTO_KSN", "'1'", "'0'", "BUKKAKOTO_KSN", "BUKKAKOTO_KSN", True, alSeikyuCd))

    sbSql.Append("EISEIKANRI_KSN = ")
    sbSql.AppendLine(createCaseWhen("834", "EISEIKANRI_KSN", "EISEIKANRI_KSN", "'1'", "'0'", "EISEIKANRI_KSN", "EISEIKANRI_KSN", False, alSeikyuCd))

    sbSql.AppendLine(" FROM ")
    ' The subquery adds shisetsu_sbt and shisetsu_type from the matching m_shisetsujoho row,
    ' because the joins built with 's.' compare s.shisetsu_sbt and s.shisetsu_type.
    sbSql.AppendLine(" (SELECT s1.*, m.shisetsu_sbt, m.shisetsu_type ")
    sbSql.AppendLine("  FROM ")
    sbSql.AppendLine("    m_shisetsujoho_dj s1 ")
    sbSql.AppendLine("  JOIN ")
    sbSql.AppendLine("    m_shisetsujoho m ")
    sbSql.AppendLine("  ON s1.shisetsu_no = m.shisetsu_no ")
    sbSql.AppendLine("  AND s1.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")
    sbSql.AppendLine("  WHERE ")
    sbSql.AppendLine("    s1.shisetsu_no = :shisetsuNo AND ")
    sbSql.AppendLine("    s1.shisetsu_tekiyou_start = :whereTekiyouStart ")
    sbSql.AppendLine(" ) s ")
    sbSql.AppendLine(joinTokutei)
    sbSql.AppendLine(" WHERE ")
    ' The dj primary key links the target upd to the selected s row.
    sbSql.AppendLine("   upd.sisetsudj_master_pk = s.sisetsudj_master_pk ")


    Return sbSql.ToString()

  End Function

  ''' <summary>
  ''' Maps the codes '0' to '4' to display text and returns '' for any other code, including
  ''' Nothing.
  ''' </summary>
  Public Function getIchijiHoikuNihongo(code As String) As String

    Select Case code
      Case "0"
        Return "無"
      Case "1"
        Return "通常"
      Case "2"
        Return "通常(保育士1/2)"
      Case "3"
        Return "少人数制"
      Case "4"
        Return "少人数制(3人以下)"
      Case Else
        Return ""

    End Select

  End Function

  ''' <summary>
  ''' 定員合計数を取得します。
  ''' </summary>
  ''' <param name="bunenKbn"></param>
  ''' <param name="bunenUmu"></param>
  ''' <param name="shisetsuNo"></param>
  ''' <param name="taishouDate"></param>
  ''' <param name="shisetsuNoHonen"></param>
  ''' <returns></returns>
  Public Function getTaenGokeiTeiin1(bunenKbn As String, bunenUmu As String, shisetsuNo As String, taishouDate As Date, Optional shisetsuNoHonen As String = "") As Integer

    ' Chooses the calculation from the two flags. bunenKbn '1' with bunenUmu '1' sums the rows
    ' linked to shisetsuNo through shisetsu_no_hon. bunenKbn '2' with bunenUmu '0' adds the value
    ' of the row named by shisetsu_no_hon to that of one other linked row. Any other pair is
    ' logged and returns -1, and shisetsuNoHonen is passed on only in the second case.
    If bunenKbn = "1" AndAlso bunenUmu = "1" Then
      Return getTaenGokeiTeiin2_HON(shisetsuNo, taishouDate)
    ElseIf bunenKbn = "2" AndAlso bunenUmu = "0" Then
      Return getTaenGokeiTeiin3_BUN(shisetsuNo, taishouDate, shisetsuNoHonen)
    Else
      LogClass.OutDebugLog("getTaenGokeiTeiin1 終了/ -1", "")
      Return -1
    End If


  End Function

  ''' <summary>
  ''' Sums riyoteiinn_23_goukei_hon over the bunen_kbn '2' rows whose shisetsu_no_hon is shisetsuNo
  ''' and which are open at the yyyyMM of taishouDate. Returns the sum, 0 when no such row exists,
  ''' and -1 after a message box on error.
  ''' </summary>
  Private Function getTaenGokeiTeiin2_HON(shisetsuNo As String, taishouDate As Date) As Integer

    Dim cnCon As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)

    Dim sSql As New System.Text.StringBuilder

    sSql.AppendLine(" SELECT ")
    sSql.AppendLine("   hon.shisetsu_no, ")
    sSql.AppendLine("   SUM(bun.riyoteiinn_23_goukei_hon) as TAEN_GOKEI_TEIIN")
    sSql.AppendLine(" FROM ")
    ' A one-row derived table holding the parameter gives the query a number to group by; the
    ' inner JOIN returns no row when nothing links to it, which the code below turns into 0.
    sSql.AppendLine("   (SELECT :shisetsuNo as shisetsu_no) hon ")
    sSql.AppendLine(" JOIN ")
    sSql.AppendLine("   m_shisetsujoho bun ")
    sSql.AppendLine("  ON bun.shisetsu_no_hon = hon.shisetsu_no AND ")
    sSql.AppendLine("     bun.bunen_kbn='2' AND ")
    sSql.AppendLine("     bun.shisetsu_tekiyou_start <= :kijunYM AND ")
    sSql.AppendLine("     coalesce(bun.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
    sSql.AppendLine(" GROUP BY ")
    sSql.AppendLine("   hon.shisetsu_no; ")

    Try

      cnCon.Open()

      Dim daCommand As NpgsqlDataAdapter = New NpgsqlDataAdapter()
      daCommand.SelectCommand = New NpgsqlCommand(sSql.ToString(), cnCon)

      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
      ' The same yyyyMM parameter bounds both start and end of the linked rows, so only rows open
      ' in that month are summed.
      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")

      Try
        Dim debugsql As String = daCommand.SelectCommand.CommandText
        For Each param As NpgsqlParameter In daCommand.SelectCommand.Parameters
          If Not param.Value Is Nothing Then
            debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
          Else
            debugsql = debugsql.Replace(param.ParameterName, "null")
          End If
        Next
        debugsql = debugsql
      Catch ex As Exception

      End Try

      Dim dsTaishou As New DataSet
      daCommand.Fill(dsTaishou, "taishouData")

      If Not dsTaishou.Tables(0) Is Nothing AndAlso dsTaishou.Tables(0).Rows.Count > 0 Then
        ' The sum goes through ToString and an Integer conversion; a NULL sum reads as '' and the
        ' conversion throws into the catch, giving -1.
        Return CType(dsTaishou.Tables(0).Rows(0).Item("TAEN_GOKEI_TEIIN").ToString(), Integer)
      Else
        Return 0
      End If

    Catch ex As Exception
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
      Return -1

    Finally
      cnCon.Close()
    End Try

  End Function
  ''' <summary>
  ''' Adds riyoteiinn_23_goukei_hon of the row named as shisetsu_no_hon (bunen_kbn '1', bunen_umu
  ''' '1') to that of another bunen_kbn '2' row under the same shisetsu_no_hon, both open at the
  ''' target month, with a missing side counting 0. Main row 30 and other row 10 give 40; with no
  ''' other row, 30 + 0 = 30. Returns 0 when the query gives no row and -1 after a message box on
  ''' error.
  ''' </summary>
  Private Function getTaenGokeiTeiin3_BUN(shisetsuNo As String, taishouDate As Date, shisetsuNoHonen As String) As Integer

    Dim cnCon As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)

    Dim sSql As New System.Text.StringBuilder

    sSql.AppendLine(" SELECT ")
    sSql.AppendLine("   jien.shisetsu_no as jinen_shisetsu_no, ")
    sSql.AppendLine("   hon.shisetsu_no as honen_shisetsu_no, ")
    sSql.AppendLine("   taen.shisetsu_no as taen_shisetsu_no, ")
    sSql.AppendLine("   coalesce(hon.riyoteiinn_23_goukei_hon,0) as honen_teiin, ")
    sSql.AppendLine("   coalesce(taen.riyoteiinn_23_goukei_hon,0) as taen_teiin, ")
    sSql.AppendLine("   coalesce(hon.riyoteiinn_23_goukei_hon,0) + coalesce(taen.riyoteiinn_23_goukei_hon,0) as TAEN_GOKEI_TEIIN ")
    sSql.AppendLine(" FROM ")

    ' Two forms. Without shisetsuNoHonen, the starting row is read from m_shisetsujoho and must
    ' itself be a bunen_kbn '2' row of shisetsuNo open at the month. With it, a one-row literal
    ' built from the two parameters is used and no WHERE is added, so the result does not need a
    ' stored row for shisetsuNo.
    If shisetsuNoHonen = "" Then
      sSql.AppendLine("   m_shisetsujoho jien ")
    Else
      sSql.AppendLine("   (SELECT :shisetsuNo as shisetsu_no, :shisetsuNoHonen as shisetsu_no_hon) jien ")
    End If
    sSql.AppendLine(" LEFT JOIN ")
    sSql.AppendLine("   m_shisetsujoho hon ")
    If shisetsuNoHonen = "" Then
      sSql.AppendLine("  ON hon.shisetsu_no = jien.shisetsu_no_hon AND ")
    Else
      sSql.AppendLine("  ON hon.shisetsu_no = :shisetsuNoHonen AND ")
    End If
    sSql.AppendLine("     hon.bunen_kbn = '1' AND ")
    sSql.AppendLine("     hon.bunen_umu = '1' AND ")
    sSql.AppendLine("     hon.shisetsu_tekiyou_start <= :kijunYM AND ")
    sSql.AppendLine("     coalesce(hon.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
    sSql.AppendLine(" LEFT JOIN ")
    sSql.AppendLine("   m_shisetsujoho taen ")
    If shisetsuNoHonen = "" Then
      sSql.AppendLine("  ON taen.shisetsu_no_hon = jien.shisetsu_no_hon AND ")
    Else
      sSql.AppendLine("  ON taen.shisetsu_no_hon = :shisetsuNoHonen AND ")
    End If
    sSql.AppendLine("     taen.bunen_kbn = '2' AND ")
    ' The starting row itself is excluded, so only other rows under the same number are added.
    sSql.AppendLine("     taen.shisetsu_no <> jien.shisetsu_no AND ")
    sSql.AppendLine("     taen.shisetsu_tekiyou_start <= :kijunYM AND ")
    sSql.AppendLine("     coalesce(taen.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
    If shisetsuNoHonen = "" Then
      sSql.AppendLine(" WHERE ")
      sSql.AppendLine("   jien.shisetsu_no = :shisetsuNo AND ")
      sSql.AppendLine("   jien.bunen_kbn='2' AND ")
      sSql.AppendLine("   jien.shisetsu_tekiyou_start <= :kijunYM AND ")
      sSql.AppendLine("   coalesce(jien.shisetsu_tekiyou_end, '999912') >= :kijunYM; ")
    End If

    Try

      cnCon.Open()

      Dim daCommand As NpgsqlDataAdapter = New NpgsqlDataAdapter()
      daCommand.SelectCommand = New NpgsqlCommand(sSql.ToString(), cnCon)

      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")
      ' shisetsuNoHonen is bound in both forms; when the text has no :shisetsuNoHonen the value is
      ' not referenced.
      daCommand.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNoHonen", DbType.String)).Value = shisetsuNoHonen

      Try
        Dim debugsql As String = daCommand.SelectCommand.CommandText
        For Each param As NpgsqlParameter In daCommand.SelectCommand.Parameters
          If Not param.Value Is Nothing Then
            debugsql = debugsql.Replace(param.ParameterName, param.Value.ToString())
          Else
            debugsql = debugsql.Replace(param.ParameterName, "null")
          End If
        Next
        debugsql = debugsql
      Catch ex As Exception

      End Try

      Dim dsTaishou As New DataSet
      daCommand.Fill(dsTaishou, "taishouData")

      ' Only the first returned row is read. When several other rows match, each yields its own
      ' row, and the result adds just one of them, with no ORDER BY deciding which.
      If Not dsTaishou.Tables(0) Is Nothing AndAlso dsTaishou.Tables(0).Rows.Count > 0 Then
        Return CType(dsTaishou.Tables(0).Rows(0).Item("TAEN_GOKEI_TEIIN").ToString(), Integer)
      Else
        Return 0
      End If

    Catch ex As Exception
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
      Return -1

    Finally
      cnCon.Close()
    End Try

  End Function
  ''' <summary>
  ''' When any m_shisetsujoho row starting at or after '202004' has SHOCYOU_KSN, KNRISHA_KSN or
  ''' SHISETSUCHO_KEIKA_KSN set to '1', each of those flags is reset to '0' on such rows. The three
  ''' updates run between Data_Koushin_Start and Data_Koushin_End.
  ''' </summary>
  Public Sub updateReiwa2NakunaruKasan()
    ' DataGet receives the query with the column aliased GetColumn, and its result is compared
    ' with 0; nothing is changed unless it is greater than zero.
    If DataGet("SELECT shisetsu_no as GetColumn FROM M_SHISETSUJOHO WHERE SHISETSU_TEKIYOU_START >= '202004' AND (SHOCYOU_KSN = '1' OR KNRISHA_KSN = '1' OR SHISETSUCHO_KEIKA_KSN = '1') ") > 0 Then

      Dim sSql As New System.Text.StringBuilder

      ' Data_Koushin_Start and Data_Koushin_End bracket the updates, and the End call is reached
      ' after the loop whatever the individual results were.
      Data_Koushin_Start() '2022/06/24 追加

      sSql = New System.Text.StringBuilder
      Dim arrSql() As String = {
          "update m_shisetsujoho set SHOCYOU_KSN = '0' WHERE SHISETSU_TEKIYOU_START >= '202004' AND SHOCYOU_KSN = '1';",
          "update m_shisetsujoho set KNRISHA_KSN = '0' WHERE SHISETSU_TEKIYOU_START >= '202004' AND KNRISHA_KSN = '1';",
          "update m_shisetsujoho set SHISETSUCHO_KEIKA_KSN = '0' WHERE SHISETSU_TEKIYOU_START >= '202004' AND SHISETSUCHO_KEIKA_KSN = '1';"
      }

      ' Each statement runs on its own. A failure is logged with its SQL and the loop continues,
      ' so one failing reset does not stop the other two.
      For i = 0 To 2
        sSql.Append(arrSql(i))
        If Data_Koushin(sSql.ToString()) = False Then
          LogClass.OutDebugLog(strUser_Id & " 【施設マスタ更新_P】　" & sSql.ToString(), "")
        End If
        sSql = New System.Text.StringBuilder
      Next

      LogClass.OutDebugLog(strUser_Id & " 【施設マスタ更新_P】　", "")

      Data_Koushin_End() '2022/06/24 追加

    End If

  End Sub

  ''' <summary>
  ''' Finds each shisetsu_no with exactly seven rows in t_seikyum_ss_code that meet four tests:
  ''' seikyucd begins with '897' or '898', kingaku is negative, shikyutaisyo_date lies in
  ''' '202004'-'202010', and han_no is the one chosen per number and month. For each such number it
  ''' sets shisetsucho_chosei (sbt '01') or kanrisha_chosei (sbt '07','08','09','12') to '1' and
  ''' marks yobi_02. Only rows starting at or after '202004' that still hold '0' and have no yobi_02
  ''' are changed.
  ''' </summary>
  Public Sub updateReiwa2ShinsetsuKasan()

    Dim GetColumn() As String

    Dim sSql As New System.Text.StringBuilder
    sSql.AppendLine(" SELECT a.shisetsu_no as GetColumn ")
    sSql.AppendLine(" FROM t_seikyum_ss_code a  ")
    ' Per number and month, han_no is picked by mapping 0 to 99, taking the maximum, and mapping
    ' 99 back to 0. With han_no 0, 1 and 2 the mapped values are 99, 1, 2, so 0 is chosen; with
    ' only 1 and 2, 2 is chosen. So 0 wins when present, provided the other values are below 99,
    ' and otherwise the highest han_no is taken.
    sSql.AppendLine(" join (select shisetsu_no, shikyutaisyo_date, case max(case han_no when 0 then 99 else han_no end) when 99 then 0 else max(case han_no when 0 then 99 else han_no end) end as han_no from t_seikyum_ss_code where shikyutaisyo_date BETWEEN '202004' and '202010' group by shisetsu_no, shikyutaisyo_date) b ")
    sSql.AppendLine(" on a.shisetsu_no = b.shisetsu_no and a.shikyutaisyo_date = b.shikyutaisyo_date and a.han_no = b.han_no ")
    sSql.AppendLine(" WHERE a.shikyutaisyo_date BETWEEN '202004' and '202010' and left(a.seikyucd, 3) IN ('897','898') AND a.kingaku < 0 ")
    sSql.AppendLine(" group by a.shisetsu_no ")
    ' count(1) counts matching rows of the chosen versions over the whole range, not distinct
    ' months, and only numbers with exactly seven such rows are kept.
    sSql.AppendLine(" having count(1) = 7 ")

    Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
    Dim npgCommand As New NpgsqlCommand()
    Dim npgDataReader As NpgsqlDataReader = Nothing

    Try

      'DBオープン
      npgConnect.Open()
      npgCommand = New NpgsqlCommand(sSql.ToString(), npgConnect)
      npgDataReader = npgCommand.ExecuteReader(CommandBehavior.Default)

      If npgDataReader.HasRows Then
        Dim index As Integer = 0
        Do While npgDataReader.Read()
          ' ReDim Preserve grows the array by one slot per row while keeping the numbers already
          ' read.
          ReDim Preserve GetColumn(index)
          GetColumn(index) = npgDataReader.Item("GetColumn").ToString
          index = index + 1
        Loop
      Else
        ' An empty result, like an error below, leaves one empty element, so the check below skips
        ' the updates.
        ReDim GetColumn(0)
        GetColumn(0) = ""
      End If

    Catch ex As Exception
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
      ReDim GetColumn(0)
    Finally
      ' The command is disposed and the reader closed before the connection, on both success and
      ' failure.
      npgCommand.Dispose()
      If npgDataReader Is Nothing = False Then
        npgDataReader.Close()
      End If
      npgConnect.Close()
    End Try

    If GetColumn(0) <> "" Then
      Dim sSqlUpdate As New System.Text.StringBuilder
      Dim sSql_multi() As String

      Dim updateKeys As Integer = 1

      Data_Koushin_Start() '2022/06/24 追加
      sSqlUpdate = New System.Text.StringBuilder
      For index = 0 To GetColumn.Length - 1

        ' ReDim without Preserve makes a fresh two-slot array (upper bound updateKeys = 1) for
        ' each number.
        ReDim sSql_multi(updateKeys)

        '特定の加算が自動入力されてしまうので、改定されていないレコードについては対象外にする
        sSql_multi(0) = "update m_shisetsujoho set shisetsucho_chosei = '1', yobi_02 = '1' WHERE shisetsu_sbt = '01' and shisetsu_no = '" & EscapeSqlLiteral(GetColumn(index)) & "' and SHISETSU_TEKIYOU_START >= '202004' AND shisetsucho_chosei = '0' and yobi_02 is null;"
        ' yobi_02 is set to '1' together with the flag, and both statements require yobi_02 to be
        ' null, so a row changed once is skipped on later runs, as is a row already carrying any
        ' yobi_02 value.
        sSql_multi(1) = "update m_shisetsujoho set kanrisha_chosei = '1', yobi_02 = '1' WHERE shisetsu_sbt IN ('07','08','09','12') and shisetsu_no = '" & EscapeSqlLiteral(GetColumn(index)) & "' and SHISETSU_TEKIYOU_START >= '202004' AND kanrisha_chosei = '0' and yobi_02 is null;"
        ' Each statement runs separately; a failure is logged and the remaining statements and
        ' numbers still run.
        For i = 0 To updateKeys
          sSqlUpdate.Append(sSql_multi(i))
          If Data_Koushin(sSqlUpdate.ToString()) = False Then
            LogClass.OutDebugLog(strUser_Id & " 【施設マスタ更新_P】　" & sSqlUpdate.ToString(), "")
          End If
          sSqlUpdate = New System.Text.StringBuilder
        Next

      Next
      LogClass.OutDebugLog(strUser_Id & " 【施設マスタ更新_P】　", "")

      Data_Koushin_End() '2022/06/24 追加

    End If

  End Sub
  ''' <summary>
  ''' 施設履歴が存在するかをチェックします
  ''' </summary>
  ''' <param name="strShisetsuNo"></param>
  ''' <param name="strTaishouYM"></param>
  ''' <returns>0:存在しない 1:存在する -1:エラー</returns>
  ''' <remarks></remarks>
  Public Function IsExistRireki(ByVal strShisetsuNo As String, ByVal strTaishouYM As String) As Integer

    ' A row covers the month when its start is at or before strTaishouYM and its end, null read as
    ' '999812', is at or after it. strTaishouYM must be yyyyMM text for this text comparison to
    ' follow month order.
    Dim strSQL As New System.Text.StringBuilder
    Dim dsResult As New DataSet

    strSQL.AppendLine(" select * ")
    strSQL.AppendLine(" from m_shisetsujoho  ")
    strSQL.AppendLine(" where  ")
    strSQL.AppendLine("     shisetsu_no = '" & EscapeSqlLiteral(strShisetsuNo) & "'  ")
    strSQL.AppendLine(" and shisetsu_tekiyou_start <= '" & EscapeSqlLiteral(strTaishouYM) & "' ")
    strSQL.AppendLine(" and coalesce(shisetsu_tekiyou_end,'999812') >= '" & EscapeSqlLiteral(strTaishouYM) & "' ")

    Try

      Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
      Dim npgCommand As New NpgsqlCommand()

      Dim npgDataAdapter As New NpgsqlDataAdapter(strSQL.ToString(), npgConnect)
      npgDataAdapter.Fill(dsResult, "tbl")

    Catch ex As Exception
      LogClass.OutDebugLog("【施設履歴存在チェック】" & ex.Message, "")
      Return -1
    End Try

    ' Any covering row is enough; several histories covering the same month still give 1.
    If dsResult.Tables(0).Rows.Count > 0 Then
      Return 1
    Else
      Return 0
    End If

  End Function

  ''' <summary>
  ''' 年度更新方法を取得します
  ''' </summary>
  ''' <param name="shisetsuSbt"></param>
  ''' <param name="shisetsuType"></param>
  ''' <param name="seikyuCd"></param>
  ''' <returns>更新方法（取得できない場合は"2"）</returns>
  Friend Function getNendoKoushinHouhou(shisetsuSbt As String, shisetsuType As String, seikyuCd As String) As String

    ' Reads koushin_houhou from m_nendokoushin_kasan for the given sbt, type and seikyuCd, without
    ' the shigai_flg and table_name filters that createNendokoushinJoin applies. A Nothing
    ' shisetsuType becomes '' and does not match rows whose type is NULL, so such a call returns
    ' '2'.
    Dim sSql As New System.Text.StringBuilder
    Dim npgConnect As New NpgsqlConnection(DBCONNECTION)
    Dim npgCommand As New NpgsqlCommand()
    Dim npgDataReader As NpgsqlDataReader = Nothing
    Dim koushinHouhou As String = ""

    sSql.AppendLine(" SELECT koushin_houhou ")
    sSql.AppendLine(" FROM m_nendokoushin_kasan ")
    sSql.AppendLine(" WHERE shisetsu_sbt = '" & EscapeSqlLiteral(shisetsuSbt) & "' AND shisetsu_type = '" & EscapeSqlLiteral(shisetsuType) & "' AND seikyucd = '" & EscapeSqlLiteral(seikyuCd) & "'; ")

    Try

      npgConnect.Open()
      npgCommand = New NpgsqlCommand(sSql.ToString(), npgConnect)
      npgDataReader = npgCommand.ExecuteReader(CommandBehavior.Default)

      If npgDataReader.HasRows Then
        ' When several rows match, the loop keeps the value of the last row read, and without
        ' ORDER BY the database decides which row that is.
        While npgDataReader.Read()
          koushinHouhou = npgDataReader("koushin_houhou").ToString()
        End While
      Else
        koushinHouhou = "2"
      End If

    Catch ex As Exception
      MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
      LogClass.OutDebugLog("【年度更新方法取得】" & ex.Message, "")
      ' On error the same '2' as for no rows is returned, after a message box and log entry.
      Return "2"
    Finally
      If npgDataReader IsNot Nothing Then
        npgDataReader.Close()
      End If
      If npgConnect IsNot Nothing Then
        npgConnect.Close()
      End If
    End Try

    Return koushinHouhou

  End Function

  ''' <summary>
  ''' SQLの文字列リテラルに埋め込む値をエスケープします。
  ''' </summary>
  ''' <param name="value"></param>
  ''' <returns></returns>
  Private Function EscapeSqlLiteral(value As String) As String
    ' Doubles every single quote for embedding in a quoted literal, e.g. a'b becomes a''b, and
    ' Nothing becomes an empty string. It adds no surrounding quotes, so each caller writes them
    ' around the result.
    If value Is Nothing Then
      Return ""
    End If
    Return value.Replace("'", "''")
  End Function

End Module
