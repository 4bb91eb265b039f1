' Looks up facility relationships and monthly input values in PostgreSQL through Npgsql, and
' builds per-month staff-count tables that end with an average row. getTaenShojitsuJidousu picks
' one of two private queries from the facility's bunen flags; each query fills a "taishouData"
' table in a DataSet, and the function turns that table into a string array. The Get_* and
' GetChiikiKatsudoJippi functions map a date to an April-start year and a month column m1..m12 of
' m_monthly_input_s. The count tables must be created first, then filled with one Kakutsuki call
' per month, then closed with one Heikin call. Database errors are logged, and most are also shown
' in a message box, before a fallback value is returned.
Imports Npgsql
Imports System.Text

Partial Module Module1

#Region " 連絡用クラス "

    Partial Class GenCalcParams
        Private _WorkTimes As Double
        Private _WorkDays As Double
        Private _TokkiBunruiCode As String
        Private _WorkMonth As Double
        Private _TekiyoStart As DateTime
    End Class
#End Region

    ''' <summary>
    ''' Returns the facility's own row with bunen_kbn='1' and bunen_umu='1' that is valid for the
    ''' month, joined to every row with bunen_kbn='2' that points back to it through
    ''' shisetsu_no_hon. Matches give one row each; no match gives one row with a null
    ''' BUNEN_SHISETSU_NO; a facility that fails the filters gives no rows.
    ''' </summary>
    Private Sub chkTaenTorokujokyo2_HON(ByVal shisetsuNo As String, _
                                   taishouDate As DateTime, _
                                   ByRef retDataset As DataSet)

        Dim con As New NpgsqlConnection(DBCONNECTION)

        Dim selSql As New System.Text.StringBuilder
        selSql.AppendLine(" SELECT ")
        selSql.AppendLine("   jien.SHISETSU_NO                                      as JIEN_SHISETSU_NO, ")
        selSql.AppendLine("   BUN.SHISETSU_NO                                       as BUNEN_SHISETSU_NO ")
        selSql.AppendLine(" FROM ")
        selSql.AppendLine(" ( ")
        selSql.AppendLine("   SELECT TAB1.* ")
        selSql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        selSql.AppendLine("   WHERE  ")
        selSql.AppendLine("     TAB1.bunen_kbn='1' AND ")
        selSql.AppendLine("     TAB1.bunen_umu='1' AND ")
        selSql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        ' Validity is compared as yyyyMM text. A null end month becomes '999912', so open-ended
        ' rows always pass. Text comparison works because both sides are six zero-padded digits,
        ' e.g. '202404' <= '202410'.
        selSql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        selSql.AppendLine(" ) jien ")
        selSql.AppendLine(" LEFT JOIN ")
        selSql.AppendLine(" ( ")
        selSql.AppendLine("   SELECT TAB1.* ")
        selSql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        selSql.AppendLine("   WHERE  ")
        selSql.AppendLine("     TAB1.bunen_kbn='2' AND ")
        selSql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        selSql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        selSql.AppendLine(" ) bun ")
        ' LEFT JOIN keeps the main row even when no branch matches, so callers still get one row.
        selSql.AppendLine("  ON bun.shisetsu_no_hon = jien.shisetsu_no ")
        selSql.AppendLine(" WHERE ")
        ' Besides the filters already applied inside the subquery, this clause limits the result
        ' to the requested facility.
        selSql.AppendLine("   jien.shisetsu_no = :shisetsuNo AND ")
        selSql.AppendLine("   jien.bunen_kbn='1' AND ")
        selSql.AppendLine("   jien.bunen_umu='1' AND ")
        selSql.AppendLine("   jien.shisetsu_tekiyou_start <= :kijunYM AND ")
        selSql.AppendLine("   coalesce(jien.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        selSql.AppendLine(" ; ")


        Try

            con.Open() 'DBへ接続

            Dim da As New Npgsql.NpgsqlDataAdapter

            da.SelectCommand = New Npgsql.NpgsqlCommand(selSql.ToString, con)
            da.SelectCommand.Parameters.Add(New Npgsql.NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            ' Builds yyyyMM from the date, e.g. 2024-04-15 → "2024" + "04" = "202404". The single
            ' named parameter serves every :kijunYM placeholder.
            da.SelectCommand.Parameters.Add(New Npgsql.NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString + taishouDate.Month.ToString("00")

            ' Builds a local copy of the SQL text with the values pasted in. Failures here are
            ' swallowed. A Nothing value is also replaced by DBNull.Value, which makes Npgsql send
            ' SQL NULL.
            Try
                Dim errSql As String = da.SelectCommand.CommandText
                For Each p As NpgsqlParameter In da.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        errSql = errSql.Replace(p.ParameterName, p.Value.ToString)
                    Else
                        errSql = errSql.Replace(p.ParameterName, "null")
                        p.Value = DBNull.Value
                    End If
                Next
                errSql = errSql
            Catch ex As Exception

            End Try

            ' Adds or fills the "taishouData" table. The caller reads Tables(0), so the DataSet it
            ' passes should start empty.
            da.Fill(retDataset, "taishouData")

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Close sits in Finally, so it runs even when Open or Fill threw.
            con.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Handles a branch facility (bunen_kbn='2'). Finds its main facility, the row whose
    ''' shisetsu_no equals the branch's shisetsu_no_hon and which has kbn '1' and umu '1', and finds
    ''' every other branch with the same shisetsu_no_hon. All rows must be valid for the month.
    ''' </summary>
    Private Sub chkTaenTorokujokyo3_BUN(ByVal shisetsuNo As String, _
                                   taishouDate As DateTime, _
                                   ByRef retDataSet As DataSet)

        Dim con As New NpgsqlConnection(DBCONNECTION)

        Dim selSql As New System.Text.StringBuilder
        selSql.AppendLine(" SELECT ")
        selSql.AppendLine("   jien.SHISETSU_NO as JIEN_SHISETSU_NO, ")
        selSql.AppendLine("   taen.SHISETSU_NO as TAEN_SHISETSU_NO, ")
        selSql.AppendLine("   taen.bunen_kbn   as TAEN_BUNEN_KBN ")
        selSql.AppendLine(" FROM ")
        selSql.AppendLine(" ( ")
        selSql.AppendLine("   SELECT TAB1.* ")
        selSql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        selSql.AppendLine("   WHERE  ")
        selSql.AppendLine("     TAB1.shisetsu_no = :shisetsuNo AND ")
        selSql.AppendLine("     TAB1.bunen_kbn='2' AND ")
        selSql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        selSql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        selSql.AppendLine(" ) jien ")
        selSql.AppendLine(" LEFT JOIN ")
        selSql.AppendLine(" ( ")
        selSql.AppendLine("   SELECT TAB1.* ")
        selSql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        selSql.AppendLine("   WHERE  ")
        ' AND binds tighter than OR, so this reads as (kbn '1' AND umu '1') OR (kbn '2' AND not
        ' the requested facility). The facility itself is therefore never listed as its own
        ' sibling.
        selSql.AppendLine("     (TAB1.bunen_kbn='1' AND ")
        selSql.AppendLine("      TAB1.bunen_umu='1' OR ")
        selSql.AppendLine("      TAB1.bunen_kbn='2' AND ")
        selSql.AppendLine("      TAB1.shisetsu_no <> :shisetsuNo) AND ")
        selSql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        selSql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        selSql.AppendLine(" ) taen ")
        ' The first half of the OR matches the main facility and the second half matches sibling
        ' branches. When neither matches, the LEFT JOIN yields one row with null taen columns.
        selSql.AppendLine("  ON (taen.shisetsu_no = jien.shisetsu_no_hon AND ")
        selSql.AppendLine("      taen.bunen_kbn='1' AND taen.bunen_umu='1') OR ")
        selSql.AppendLine("     (taen.shisetsu_no_hon = jien.shisetsu_no_hon AND ")
        selSql.AppendLine("      taen.bunen_kbn='2') ")
        ' Sorting by TAEN_BUNEN_KBN puts the main facility ('1') before siblings ('2'); each group
        ' is then ordered by number.
        selSql.AppendLine(" ORDER BY TAEN_BUNEN_KBN, TAEN_SHISETSU_NO ")
        selSql.AppendLine(" ; ")

        Try

            con.Open() 'DBへ接続

            Dim da As New Npgsql.NpgsqlDataAdapter

            da.SelectCommand = New Npgsql.NpgsqlCommand(selSql.ToString, con)
            da.SelectCommand.Parameters.Add(New Npgsql.NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            da.SelectCommand.Parameters.Add(New Npgsql.NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString + taishouDate.Month.ToString("00")

            Try
                Dim errSql As String = da.SelectCommand.CommandText
                For Each p As NpgsqlParameter In da.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        errSql = errSql.Replace(p.ParameterName, p.Value.ToString)
                    Else
                        errSql = errSql.Replace(p.ParameterName, "null")
                        p.Value = DBNull.Value
                    End If
                Next
                errSql = errSql
            Catch ex As Exception

            End Try

            da.Fill(retDataSet, "taishouData")

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            con.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Returns partner facility numbers. For kbn "1"/umu "1" these are its branches; for kbn
    ''' "2"/umu "0" they are the main facility and then its siblings. Any other flag pair skips both
    ''' queries and returns a one-element array whose element is Nothing.
    ''' </summary>
    Public Function getTaenShojitsuJidousu(ByVal bunenKbn As String, _
                                   ByVal bunenUmu As String, _
                                   ByVal shisetsuNo As String, _
                                   taishouDate As DateTime) As String()

        ' Starts with one slot, so the result is never an empty array even when nothing is found.
        Dim retAryStr(0) As String
        Dim ds As New DataSet

        If bunenKbn = "1" AndAlso bunenUmu = "1" Then
            '分園ありの場合自園の相方を取得
            chkTaenTorokujokyo2_HON(shisetsuNo, taishouDate, ds)

            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' ReDim without Preserve replaces the initial slot with one slot per row. For
                ' example, 3 rows give indexes 0..2.
                ReDim retAryStr(ds.Tables(0).Rows.Count - 1)
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' DBNull.ToString gives "". A left-join row with no branch therefore yields
                    ' {""}, the same result as a failed query.
                    retAryStr(i) = ds.Tables(0).Rows(i).Item("BUNEN_SHISETSU_NO").ToString
                Next
            Else
                retAryStr(0) = ""
            End If

        ElseIf bunenKbn = "2" AndAlso bunenUmu = "0" Then

            ' Same array shape as the branch above; because of the query's ORDER BY, index 0 holds
            ' the main facility when it exists.
            chkTaenTorokujokyo3_BUN(shisetsuNo, taishouDate, ds)

            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                ReDim retAryStr(ds.Tables(0).Rows.Count - 1)
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    retAryStr(i) = ds.Tables(0).Rows(i).Item("TAEN_SHISETSU_NO").ToString
                Next
            Else
                retAryStr(0) = ""
            End If
        End If


        Return retAryStr

    End Function


    '加算用関数
    ' <summary>
    ' 処遇加算Ⅲイ～ニの算定に必要な実施日数を取得する
    ' </summary>
    ' <param name="iKijunDT">開所期間を判断するための施設の基準適用開始年月</param>
    ' <param name="ishisetsu_no">施設番号</param>
    ' <returns>実施日数</returns>
    ' <remarks>処遇加算Ⅲイ～ニの対象施設でかつ、処遇加算Ⅲの申請書を提出した施設</remarks>
    Friend Function Get_Fukushokuhi_JissiNissu(iKijunDT As Date, ishisetsu_no As String) As Long

        ' Reads the input_sbt '06' row of m_monthly_input_s for the facility and the April-start
        ' year, takes the column for the date's month, and caps the value at 25. It returns 0 when
        ' no row exists or on any error.
        Dim con As New NpgsqlConnection(DBCONNECTION)
        Dim sql As New StringBuilder
        Dim cmd As New NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing
        Dim taishousetsubiYY As String

        ' Months 1–3 belong to the previous year's row. For example, Feb 2025 → calendar_year
        ' '2024', column m2, while May 2025 → '2025', column m5. The Integer is converted
        ' implicitly to String.
        If iKijunDT.Month < 4 Then
            taishousetsubiYY = (iKijunDT.Year - 1)
        Else
            taishousetsubiYY = iKijunDT.Year
        End If

        sql.Append(" SELECT ")
        ' The column name comes from the month number without padding (m1..m12). Column names
        ' cannot be bound as parameters, so the name is built into the SQL text.
        sql.Append(" m" & iKijunDT.Month.ToString & " as JidouSu")
        sql.Append(" FROM m_monthly_input_s ")
        sql.Append(" where shisetsu_no=:shisetsuNo ")
        sql.Append(" and   calendar_year = '" & taishousetsubiYY & "' ")
        sql.Append(" and   input_sbt ='06' ")

        Try
            'DBへ接続
            con.Open()
            cmd = New NpgsqlCommand(sql.ToString, con)
            cmd.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(ishisetsu_no, "")
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            Dim rData As Long = 0

            ' Only the first row is read. If no row exists, rData stays 0. A null column gives ""
            ' and makes Long.Parse throw, which ends in the catch with 0.
            While dr.Read()

                rData = Long.Parse(DirectCast(dr("JidouSu"), Object).ToString())
                Exit While

            End While
            ' Upper cap, e.g. 27 → 25 while 20 → 20. Values are not checked for being negative.
            If rData > 25 Then
                Return 25
            Else
                Return rData
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return 0
        Finally
            ' The reader is closed before the connection. cmd starts as a fresh command, so
            ' Dispose is never called on Nothing.
            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If

            con.Close()
        End Try

    End Function


    '<summary>
    '当該基準年度の「土曜日」の稼働日数を取得する
    '</summary>
    '<param name="iKijunDT">施設の基準年月</param>
    '<param name="ishisetsu_no">対象施設</param>
    '<returns>稼働日数区分</returns>
    Friend Function Get_DoyoHeishoNissuKbn(iKijunDT As Date, ishisetsu_no As String) As String

        ' Follows the same year and month-column rule as Get_Fukushokuhi_JissiNissu for the
        ' input_sbt '07' row, but returns the value as trimmed text. It returns "" when there is
        ' no row, the value is null, or an error occurs.
        Dim con As New NpgsqlConnection(DBCONNECTION)
        Dim sql As New StringBuilder
        Dim cmd As New NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing
        Dim taishousetsubiYY As String

        If iKijunDT.Month < 4 Then
            taishousetsubiYY = (iKijunDT.Year - 1)
        Else
            taishousetsubiYY = iKijunDT.Year
        End If

        sql.Append(" SELECT ")
        sql.Append(" m" & iKijunDT.Month.ToString & " as JidouSu")
        sql.Append(" FROM m_monthly_input_s ")
        sql.Append(" where shisetsu_no=:shisetsuNo ")
        sql.Append(" and   calendar_year = '" & taishousetsubiYY & "' ")
        sql.Append(" and   input_sbt ='07' ")

        Try
            'DBへ接続
            con.Open()
            cmd = New NpgsqlCommand(sql.ToString, con)
            cmd.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(ishisetsu_no, "")
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            Dim rData As String = ""

            While dr.Read()

                ' DBNull.ToString is "", so a null column comes back as "" rather than throwing.
                rData = (DirectCast(dr("JidouSu"), Object).ToString().Trim())
                Exit While

            End While

            Return rData

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return ""
        Finally
            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If

            con.Close()
        End Try

    End Function

    '<summary>
    '経過措置終了年月を取得する
    '</summary>
    '<returns>経過措置終了年月</returns>
    Friend Function GetKeikasochiShuryoNengetsu() As String

        ' Reads 経過措置終了年月 for code type '999999'. With no row the result is "". On an error it
        ' returns "999912", the same value the queries above substitute for a missing end month.
        Dim strResult As String = ""
        Dim con As New NpgsqlConnection(DBCONNECTION)
        Dim sql As New StringBuilder
        Dim cmd As New NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing

        sql = New StringBuilder
        sql.Append("SELECT ""経過措置終了年月"" ")
        sql.Append("FROM ""FZ経過措置日付"" ")
        sql.Append("WHERE ""コード種別ID"" = '999999' ")

        Try
            'DBへ接続
            con.Open()
            cmd = New NpgsqlCommand(sql.ToString, con)
            dr = cmd.ExecuteReader(CommandBehavior.Default)

            ' Every row is read and the last one wins, so duplicate rows leave only the last
            ' value.
            While dr.Read()

                strResult = (DirectCast(dr("経過措置終了年月"), Object).ToString())
            End While

            Return strResult

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return "999912"
        Finally
            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If

            con.Close()
        End Try

    End Function

#Region "処遇加算計算用"

    '<summary>
    '市職員雇用費用 人数設定で使用するデータテーブルを作成する
    '</summary>
    '<param name="dsParam">作成するデータテーブルが属するデータセット</param>
    Public Sub createDt_市職員雇用費支給人数(ByRef dsParam As DataSet)
        ' Tables.Add returns the new table, so the DataTable created on the line above is
        ' discarded. Adding a second table with the same name throws, so call this once per
        ' DataSet, before any Kakutsuki or Heikin call.
        Dim dt As New DataTable
        dt = dsParam.Tables.Add("dt_市職員雇用費支給人数")
        dt.Columns.Add("対象年月", System.Type.GetType("System.String"))
        dt.Columns.Add("休憩（給与）", System.Type.GetType("System.Decimal"))
        dt.Columns.Add("年休（給与）", System.Type.GetType("System.Decimal"))
        dt.Columns.Add("調理（給与）", System.Type.GetType("System.Decimal"))

    End Sub

    ' <summary>
    ' 職員の介護福祉士の人数を各月毎に設定する
    ' </summary>
    ' <param name="dateTaishouYM">対象年月</param>
    ' <param name="txtShisetsuCd">設定した施設の番号</param>
    ' <param name="dsParam">読み込んだデータの格納先</param>
    ' <remarks>施設番号，年月をもとにm_shokuinkoyouhiを検索する</remarks>
    Public Sub getShokuinKoyohiKakutsuki(dateTaishouYM As Date, txtShisetsuCd As String, ByRef dsParam As DataSet)

        ' Appends exactly one row for the month: the three looked-up counts, the previous month's
        ' values, or -1s after an error. The table must already exist.
        Try
            Dim strTaishouYM As String = dateTaishouYM.Year.ToString & dateTaishouYM.Month.ToString("00")
            Dim iNinzu As Decimal() = New Decimal(2) {}


            ' Each count comes from 請求明細.getShokuinKoyohiNinzu, called with the facility, the
            ' yyyyMM month and a code. The three results fill the three Decimal columns in order.
            iNinzu(0) = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd, strTaishouYM, "8520200")
            iNinzu(1) = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd, strTaishouYM, "8540200")
            iNinzu(2) = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd, strTaishouYM, "8580200")


            ' Only the first count is checked. When it is negative, all three values are copied
            ' from the row of the previous month, e.g. 202405 looks up '202404'. If that row is
            ' missing, the negative values stay. If several rows match, the last one wins.
            If (iNinzu(0) < 0) Then
                Dim strFindKey As String = ""
                Dim YM1 As Date = dateTaishouYM.AddMonths(-1)
                strFindKey = YM1.Year.ToString & YM1.Month.ToString("00")


                Dim drs As DataRow()
                drs = dsParam.Tables("dt_市職員雇用費支給人数").Select("対象年月 = '" + strFindKey + "'")
                Dim i As Integer = 0
                While i < drs.Length
                    Dim dr As DataRow = drs(i)
                    ' The column value is turned into text and then converted implicitly to
                    ' Decimal.
                    iNinzu(0) = dr("休憩（給与）").ToString()
                    iNinzu(1) = dr("年休（給与）").ToString()
                    iNinzu(2) = dr("調理（給与）").ToString()
                    i = i + 1
                End While

            End If
            Dim dr1 As DataRow
            ' Rows are appended in call order and not sorted, so callers must pass the months in
            ' the order they want.
            dr1 = dsParam.Tables("dt_市職員雇用費支給人数").NewRow()
            dr1("対象年月") = strTaishouYM
            dr1("休憩（給与）") = iNinzu(0)
            dr1("年休（給与）") = iNinzu(1)
            dr1("調理（給与）") = iNinzu(2)

            dsParam.Tables("dt_市職員雇用費支給人数").Rows.Add(dr1)

        Catch ex As Exception
            LogClass.OutDebugLog("【市職員雇用費 人数設定処理】" & ex.Message, "")
            Dim dr1 As DataRow
            dr1 = dsParam.Tables("dt_市職員雇用費支給人数").NewRow()
            dr1("対象年月") = dateTaishouYM.Year.ToString & dateTaishouYM.Month.ToString("00")
            dr1("休憩（給与）") = -1
            dr1("年休（給与）") = -1
            dr1("調理（給与）") = -1

            dsParam.Tables("dt_市職員雇用費支給人数").Rows.Add(dr1)
        End Try

    End Sub


    ' <summary>
    ' 職員数の平均を設定する
    ' </summary>
    ' <param name="dsParam">読み込んだデータの格納先</param>
    Public Sub getShokuinKoyohiHeikin(ByRef dsParam As DataSet)

        ' Avg runs over every row present, including -1 rows written after errors. Call it once
        ' after all months; a second call would include the first average row. When the table is
        ' empty, the average is DBNull and cannot be rounded, so the catch writes -1.
        Try


            Dim drMay As DataRow
            drMay = dsParam.Tables("dt_市職員雇用費支給人数").NewRow()

            drMay("対象年月") = "平均"
            ' Rounds to one decimal with halves away from zero. For example, counts 2, 3 and 3
            ' average 2.666… → 2.7, and 1.25 → 1.3.
            drMay("休憩（給与）") = Math.Round(dsParam.Tables("dt_市職員雇用費支給人数").Compute("Avg(休憩（給与）)", ""), 1, MidpointRounding.AwayFromZero)
            drMay("年休（給与）") = Math.Round(dsParam.Tables("dt_市職員雇用費支給人数").Compute("Avg(年休（給与）)", ""), 1, MidpointRounding.AwayFromZero)
            drMay("調理（給与）") = Math.Round(dsParam.Tables("dt_市職員雇用費支給人数").Compute("Avg(調理（給与）)", ""), 1, MidpointRounding.AwayFromZero)

            dsParam.Tables("dt_市職員雇用費支給人数").Rows.Add(drMay)

        Catch ex As Exception
            LogClass.OutDebugLog("【市職員雇用費 各月平均設定処理】" & ex.Message, "")
            Dim drMay As DataRow
            drMay = dsParam.Tables("dt_市職員雇用費支給人数").NewRow()

            drMay("対象年月") = "平均"
            drMay("休憩（給与）") = -1
            drMay("年休（給与）") = -1
            drMay("調理（給与）") = -1

            dsParam.Tables("dt_市職員雇用費支給人数").Rows.Add(drMay)
        End Try

    End Sub

    '<summary>
    '一時保育職員数用データテーブルを作成する
    '</summary>
    '<param name="dsParam">作成するデータテーブルが属するデータセット</param>
    Public Sub createdt_一時保育職員数(ByRef dsParam As DataSet)
        ' As with the other table, the DataTable from the line above is replaced by the one
        ' Tables.Add returns. The table must exist before getIchijiHoikuKakutsuki is called.
        Dim dt As New DataTable
        dt = dsParam.Tables.Add("dt_一時保育職員数")
        dt.Columns.Add("対象年月", System.Type.GetType("System.String"))
        dt.Columns.Add("一時保育", System.Type.GetType("System.Decimal"))
    End Sub

    ' <summary>
    ' 各月の職員の保育士の人数を設定する
    ' </summary>
    ' <param name="dateTaishouYM">請求対象年月</param>
    ' <param name="txtShisetsuCd">対象施設</param>
    ' <param name="dsParam">処理結果の格納先データセット</param>
    Public Function getIchijiHoikuKakutsuki(dateTaishouYM As Date, txtShisetsuCd As String, ByRef dsParam As DataSet) As Integer

        ' Unlike getShokuinKoyohiKakutsuki, this appends a row only when the lookup succeeds
        ' (returning 0). It returns -1 without a row when the lookup returns -1 or an exception
        ' occurs, so failed months drop out of the later average.
        Try
            Dim strTaishouYM As String = dateTaishouYM.Year.ToString & dateTaishouYM.Month.ToString("00")
            Dim iNinzu As Decimal = New Decimal


            iNinzu = getIchijiHoikuNinzu(txtShisetsuCd, strTaishouYM)


            If iNinzu >= 0 Then
                Dim dr As DataRow
                dr = dsParam.Tables("dt_一時保育職員数").NewRow()
                dr("対象年月") = strTaishouYM
                dr("一時保育") = iNinzu

                dsParam.Tables("dt_一時保育職員数").Rows.Add(dr)
                Return 0

            Else
                Return -1
            End If

        Catch ex As Exception
            LogClass.OutDebugLog("【市職員雇用費 人数設定処理】" & ex.Message, "")
            Return -1
        End Try

    End Function

    ' <summary>
    ' 各月の平均を設定する
    ' </summary>
    ' <param name="dsParam">処理結果の格納先データセット</param>
    Public Sub getIchijiHoikuHeikin(ByRef dsParam As DataSet)

        ' Averages only the rows that were successfully added, rounded to one decimal with halves
        ' away from zero. An empty table gives DBNull, which fails rounding and leads to a -1
        ' average row.
        Try

            Dim dr As DataRow
            dr = dsParam.Tables("dt_一時保育職員数").NewRow()

            dr("対象年月") = "平均"
            dr("一時保育") = Math.Round(dsParam.Tables("dt_一時保育職員数").Compute("Avg(一時保育)", ""), 1, MidpointRounding.AwayFromZero)

            dsParam.Tables("dt_一時保育職員数").Rows.Add(dr)

        Catch ex As Exception
            LogClass.OutDebugLog("【市職員雇用費 各月平均設定処理】" & ex.Message, "")
            Dim dr As DataRow
            dr = dsParam.Tables("dt_一時保育職員数").NewRow()

            dr("対象年月") = "平均"
            dr("一時保育") = -1

            dsParam.Tables("dt_一時保育職員数").Rows.Add(dr)
        End Try

    End Sub
    Public Function getIchijiHoikuNinzu(strShisetsuNo As String, strTaishouYM As String) As Decimal

        ' Maps the facility's itiji_hoiku value for the month to a category. DBNull → 0, 1 through
        ' 2 → 2, 3 or more → 1, and other values → 0. It returns -1 when no row is valid for the
        ' month or the query fails.
        Dim sql As New StringBuilder
        Dim dt As New DataSet

        sql.AppendLine(" select itiji_hoiku  ")
        sql.AppendLine(" from m_shisetsujoho  ")
        sql.AppendLine(" where  ")
        sql.AppendLine("     shisetsu_no = :shisetsuNo  ")
        sql.AppendLine(" and shisetsu_tekiyou_start <= :taishouYM ")
        ' A null end month is replaced by a fixed six-digit value so that the row stays inside the
        ' window.
        sql.AppendLine(" and coalesce(shisetsu_tekiyou_end,'999812') >= :taishouYM ")

        Try
            Dim dba As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            ' The adapter opens the closed connection for Fill and closes it again afterwards, so
            ' no explicit Open or Close is needed.
            Dim da As New NpgsqlDataAdapter(sql.ToString(), dba)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(strShisetsuNo, "")
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("taishouYM", DbType.String)).Value = If(strTaishouYM, "")
            da.Fill(dt, "tbl")
        Catch ex As Exception
            LogClass.OutDebugLog("【一時保育職員数設定】" & ex.Message, "")
            Return -1
        End Try

        ' Only the first row is used. The comparisons use late binding against whatever numeric
        ' type the column returns.
        If dt.Tables(0).Rows.Count > 0 Then

            If IsDBNull(dt.Tables(0).Rows(0).Item(0)) Then
                Return 0
            Else
                If dt.Tables(0).Rows(0).Item(0) >= 1 AndAlso dt.Tables(0).Rows(0).Item(0) <= 2 Then
                    Return 2

                ElseIf dt.Tables(0).Rows(0).Item(0) >= 3 Then

                    Return 1

                Else
                    Return 0

                End If
            End If

        Else
            Return -1
        End If

    End Function
    '**********************************************************************
    '*　処理名：　実費用取得
    '*
    '*　機能：　基準年月に該当する実費用を取得する
    '*
    '*　戻り値：　実費用
    '*
    '**********************************************************************
    Friend Function GetChiikiKatsudoJippi(iKijunDT As Date, ishisetsu_no As String) As Integer


        ' Reads column m<month> of the input_sbt '08' row for the April-start year, using the same
        ' year rule as the other monthly lookups. It returns the value as an Integer, and 0 when
        ' the row is missing, the value is blank, or on any error.
        Dim con As New NpgsqlConnection(DBCONNECTION)
        Dim getTokubetuChosei As New StringBuilder
        Dim getTokubetuChoseiCmd As New NpgsqlCommand
        Dim getTokubetuChoseiDr As NpgsqlDataReader = Nothing

        Dim taishousetubiYY As String                                '稼働日数区分所得用年
        Dim retval As Integer                                                  '戻り値

        If iKijunDT.Month < 4 Then
            taishousetubiYY = (iKijunDT.Year - 1)
        Else
            taishousetubiYY = iKijunDT.Year
        End If
        getTokubetuChosei.Append(" SELECT ")
        ' The selected month column is aliased as mTogetsu so that the reader can find it by a
        ' fixed name next to the * columns.
        getTokubetuChosei.Append(" *, m" & iKijunDT.Month.ToString & " as mTogetsu")
        getTokubetuChosei.Append(" FROM m_monthly_input_s ")
        getTokubetuChosei.Append(" where shisetsu_no=:shisetsuNo ")
        getTokubetuChosei.Append(" and   calendar_year = '" & taishousetubiYY & "' ")
        getTokubetuChosei.Append(" and   input_sbt ='08' ")

        Try
            'DBへ接続
            con.Open()

            getTokubetuChoseiCmd = New NpgsqlCommand(getTokubetuChosei.ToString, con)
            getTokubetuChoseiCmd.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(ishisetsu_no, "")
            getTokubetuChoseiDr = getTokubetuChoseiCmd.ExecuteReader(CommandBehavior.Default)

            retval = 0
            ' Only the first row matters: the loop exits after one Read whether or not a value was
            ' taken.
            If getTokubetuChoseiDr.HasRows = True Then

                While getTokubetuChoseiDr.Read()
                    ' A blank or null value is skipped before conversion, because converting "" to
                    ' Integer would throw; retval then stays 0.
                    If DirectCast(getTokubetuChoseiDr("mTogetsu"), Object).ToString().Trim() = "" Then
                        Exit While
                    End If
                    ' The text is converted implicitly to Integer, e.g. "1500" → 1500. Non-numeric
                    ' text throws and leads to the catch, which returns 0.
                    retval = DirectCast(getTokubetuChoseiDr("mTogetsu"), Object).ToString().Trim()
                    Exit While

                End While
            End If

            Return retval

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message & ":実費", "")
            Return 0
        Finally
            getTokubetuChoseiCmd.Dispose()
            If Not getTokubetuChoseiDr Is Nothing Then
                getTokubetuChoseiDr.Close()
            End If

            con.Close()
        End Try
    End Function

#End Region

End Module
