' Runs month-by-month checks on facility master data in PostgreSQL for a main facility (本園) and
' its branch facilities (分園). Each public check chooses a query helper from the bunenKbn/bunenUmu
' pair: "1"/"1" for a main facility, "2"/"0" for a branch. The helper fills a DataSet that the
' caller owns. The check then reads the helper's rows and collects message lines, and adds a
' target year/month heading when there is at least one line. A helper that fails shows a message
' box, logs the error and adds no table. The caller reports that as a failed fetch instead of a
' rule violation.
Imports Npgsql
Imports System.Text

Partial Module Module1

    '<summary>
    '対象月の職員配置加算チェック
    '</summary>
    Public Function chkTaenShiShuninHoikushiSenninKasan1(ByVal bunenKbn As String, ByVal bunenUmu As String, ByVal shisetsuNo As String, ByVal taishouDate As Date) As String
        ' Holds the message lines. Any bunenKbn/bunenUmu pair other than the two handled ones
        ' skips both paths, so the function returns an empty string, the same result as a passed
        ' check.
        Dim returnSb As New StringBuilder
        ' Passed ByRef to the helper, which adds a "taishouData" table on success. After a
        ' database failure it still has zero tables.
        Dim ds As New DataSet
        ' Sum of the national 主任 flags (国主任) across this facility and its two partner columns.
        Dim hoikushiSenninKasanCnt As Integer = 0
        ' Sum of the city 主任 flags (市主任) across the same three columns.
        Dim shunIinSenninKasanCnt As Integer = 0

        '本園チェック
        If bunenKbn = "1" AndAlso bunenUmu = "1" Then
            '本園の場合
            chkTaenShiShuninHoikushiSenninKasan2_HON(shisetsuNo, taishouDate, ds)
            ' Tables.Count is zero only when the helper's Fill threw. A query that matches no rows
            ' still produces an empty table, so it gives no message here.
            If ds.Tables.Count = 0 Then returnSb.AppendLine("施設情報の取得に失敗したため、チェックできませんでした。")
        ElseIf bunenKbn = "2" AndAlso bunenUmu = "0" Then
            '分園の場合
            chkTaenShiShuninHoikushiSenninKasan3_BUN(shisetsuNo, taishouDate, ds)
            ' Same failure test for the branch path. In that result 他園１ is the linked main
            ' facility and 他園２ is a sibling branch.
            If ds.Tables.Count = 0 Then returnSb.AppendLine("施設情報の取得に失敗したため、チェックできませんでした。")
        End If

        'データが存在する場合
        If ds.Tables.Count > 0 AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            ' The flags come back as text and CInt converts them. A partner that is absent has had
            ' its flags coalesced to '0' in SQL, so it adds 0. For example, self "0", partner 1
            ' "1" and partner 2 "0" give 1.
            hoikushiSenninKasanCnt = CInt(ds.Tables(0).Rows(0)("自園_国主任").ToString) + CInt(ds.Tables(0).Rows(0)("他園１_国主任").ToString) + CInt(ds.Tables(0).Rows(0)("他園２_国主任").ToString)
            ' For example, self "1", partner 1 "1" and partner 2 "0" give 2. If the national sum
            ' is 0, that case reaches the duplicate-city-flag check below.
            shunIinSenninKasanCnt = CInt(ds.Tables(0).Rows(0)("自園_市主任").ToString) + CInt(ds.Tables(0).Rows(0)("他園１_市主任").ToString) + CInt(ds.Tables(0).Rows(0)("他園２_市主任").ToString)
            '主任保育士専任加算有り かつ市主任保育士専任加算有りの場合、エラー
            If shunIinSenninKasanCnt > 0 AndAlso hoikushiSenninKasanCnt > 0 Then
                ' This first case needs a national flag somewhere in the group and a city flag
                ' somewhere in the group. It prints this facility's city flag as 有り/無し, then lists
                ' each partner whose city flag is "1".
                returnSb.AppendLine("市主任保育士専任加算は、公定価格の主任保育士専任加算がつかない場合に「有り」を設定することができます。")
                returnSb.AppendLine("公定価格の主任保育士専任加算：有り")
                returnSb.AppendLine("自園の市主任保育士専任加算：" & If(ds.Tables(0).Rows(0)("自園_市主任").ToString = "1", "有り", "無し"))
                ' A partner is listed only when its name is non-empty. A NULL name becomes ""
                ' through ToString, so that partner is left out.
                If ds.Tables(0).Rows(0)("他園１_市主任").ToString = "1" AndAlso ds.Tables(0).Rows(0)("他園１_施設名称").ToString <> "" Then
                    returnSb.AppendLine(ds.Tables(0).Rows(0)("他園１_施設名称").ToString & "の市主任保育士専任加算：有り")
                End If
                If ds.Tables(0).Rows(0)("他園２_市主任").ToString = "1" AndAlso ds.Tables(0).Rows(0)("他園２_施設名称").ToString <> "" Then
                    returnSb.AppendLine(ds.Tables(0).Rows(0)("他園２_施設名称").ToString & "の市主任保育士専任加算：有り")
                End If
                ' 市主任保育士専任加算が２か所以上の場合、エラー
            ElseIf ds.Tables(0).Rows(0)("自園_市主任").ToString = "1" AndAlso shunIinSenninKasanCnt > 1 Then
                ' Reached only when this facility's own city flag is "1" and at least one partner
                ' also has one. If only two partners are flagged, this facility's check adds no
                ' message.
                returnSb.AppendLine("市主任保育士専任加算が「有り」に設定されている分園（または本園）が存在します。市主任保育士専任加算は、本園・分園全体で１か所にのみ「有り」を設定することができます。")
                If ds.Tables(0).Rows(0)("他園１_市主任").ToString = "1" AndAlso ds.Tables(0).Rows(0)("他園１_施設名称").ToString <> "" Then
                    returnSb.AppendLine(ds.Tables(0).Rows(0)("他園１_施設名称").ToString & "の市主任保育士専任加算：有り")
                End If
                If ds.Tables(0).Rows(0)("他園２_市主任").ToString = "1" AndAlso ds.Tables(0).Rows(0)("他園２_施設名称").ToString <> "" Then
                    returnSb.AppendLine(ds.Tables(0).Rows(0)("他園２_施設名称").ToString & "の市主任保育士専任加算：有り")
                End If
            End If
        End If

        'エラー有り
        If returnSb.ToString <> "" Then
            Dim setSb As New StringBuilder
            ' Takes the year and month from taishouDate.ToString by position: the first four
            ' characters, then two characters from position 6. This works only when the current
            ' culture puts a four-digit year first, then one separator, then a two-digit month.
            ' CInt drops a leading zero, so "04" becomes 4.
            setSb.AppendLine("対象年月：" & Left(taishouDate.ToString, 4) & "年" & CInt(Mid(taishouDate.ToString, 6, 2)).ToString & "月")
            setSb.AppendLine(returnSb.ToString)
            returnSb = setSb
        End If

        ' An empty string means no problem was found, or the check did not apply.
        Return returnSb.ToString
    End Function

    '<summary>
    '対象月の職員配置加算存在チェック(本園の場合)
    '</summary>
    Private Sub chkTaenShiShuninHoikushiSenninKasan2_HON(ByVal shisetsuNo As String, ByVal taishouDate As Date, ByRef retDataset As DataSet)

        ' A new connection is made for each call. It is opened inside the Try and closed in the
        ' Finally, so it is closed even when Open or Fill throws.
        Dim connection As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim sql As New StringBuilder

        ' The outer SELECT renames the columns to the Japanese aliases that the caller indexes by.
        ' The branch helper returns the same aliases, so one set of caller logic serves both
        ' paths.
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   JIEN_SHISETSU_NO                  as ""自園_施設番号"" , ")
        sql.AppendLine("   BUNEN1_SHISETSU_NO                as ""他園１_施設番号"" , ")
        sql.AppendLine("   BUNEN2_SHISETSU_NO                as ""他園２_施設番号"" , ")
        sql.AppendLine("   JIEN_SHISETSU_NAME                as ""自園_施設名称"" , ")
        sql.AppendLine("   BUNEN1_SHISETSU_NAME              as ""他園１_施設名称"" , ")
        sql.AppendLine("   BUNEN2_SHISETSU_NAME              as ""他園２_施設名称"" , ")
        sql.AppendLine("   JIEN_SHUNINHOIKUSHISENNIN_KSN     as ""自園_国主任"" , ")
        sql.AppendLine("   BUNEN1_SHUNINHOIKUSHISENNIN_KSN   as ""他園１_国主任"" , ")
        sql.AppendLine("   BUNEN2_SHUNINHOIKUSHISENNIN_KSN   as ""他園２_国主任"" , ")
        sql.AppendLine("   JIEN_UKEIRE_SHUNIN_HOIKUSHI_KSN   as ""自園_市主任"" , ")
        sql.AppendLine("   BUNEN1_UKEIRE_SHUNIN_HOIKUSHI_KSN as ""他園１_市主任"" , ")
        sql.AppendLine("   BUNEN2_UKEIRE_SHUNIN_HOIKUSHI_KSN as ""他園２_市主任"" ")
        sql.AppendLine(" FROM ( ")
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   jien.SHISETSU_NO                                      as JIEN_SHISETSU_NO, ")
        sql.AppendLine("   BUN1.SHISETSU_NO                                      as BUNEN1_SHISETSU_NO, ")
        ' The second branch's number and name are coalesced to ''. The first branch's are not, so
        ' they are NULL when the main facility has no branch.
        sql.AppendLine("   coalesce(BUN2.SHISETSU_NO, '')                        as BUNEN2_SHISETSU_NO, ")
        sql.AppendLine("   jien.SHISETSU_NAME                                    as JIEN_SHISETSU_NAME, ")
        sql.AppendLine("   BUN1.SHISETSU_NAME                                    as BUNEN1_SHISETSU_NAME, ")
        sql.AppendLine("   coalesce(BUN2.SHISETSU_NAME, '')                      as BUNEN2_SHISETSU_NAME, ")
        sql.AppendLine("   jien.SHUNINHOIKUSHISENNIN_KSN                         as JIEN_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(jien.UKEIRE_SHUNIN_HOIKUSHI_KSN, '0')        as JIEN_UKEIRE_SHUNIN_HOIKUSHI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.SHUNINHOIKUSHISENNIN_KSN, '0')          as BUNEN1_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(BUN1.UKEIRE_SHUNIN_HOIKUSHI_KSN, '0')        as BUNEN1_UKEIRE_SHUNIN_HOIKUSHI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.SHUNINHOIKUSHISENNIN_KSN, '0')          as BUNEN2_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(BUN2.UKEIRE_SHUNIN_HOIKUSHI_KSN, '0')        as BUNEN2_UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine(" FROM ")

        '---------------------------------------------------------------------------------------
        '本園
        '---------------------------------------------------------------------------------------
        '施設情報マスタを取得
        sql.AppendLine(" ( ")
        ' Each subquery joins the facility master to m_shisetsujoho_dj on facility number and
        ' validity start, so the city flag comes from the same validity period. The LEFT JOIN
        ' keeps facilities that have no matching row, and their flag is later coalesced to '0'.
        sql.AppendLine("   SELECT TAB1.*, TAB2.UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        sql.AppendLine("   LEFT JOIN m_shisetsujoho_dj TAB2 ")
        sql.AppendLine("     ON TAB1.SHISETSU_NO = TAB2.SHISETSU_NO ")
        sql.AppendLine("    AND TAB1.shisetsu_tekiyou_start = TAB2.shisetsu_tekiyou_start ")
        sql.AppendLine("   WHERE  ")
        sql.AppendLine("     TAB1.bunen_kbn='1' AND ")
        sql.AppendLine("     TAB1.bunen_umu='1' AND ")
        ' A row is valid for the month when start <= kijunYM and end >= kijunYM, with a missing
        ' end read as '999912'. Both are compared as six-character year-month text.
        sql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" ) jien ")

        '---------------------------------------------------------------------------------------
        '分園
        '---------------------------------------------------------------------------------------
        '分園施設情報マスタを取得
        sql.AppendLine(" LEFT JOIN ")
        sql.AppendLine(" ( ")
        sql.AppendLine("   SELECT TAB1.*, TAB2.UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        sql.AppendLine("   LEFT JOIN m_shisetsujoho_dj TAB2 ")
        sql.AppendLine("     ON TAB1.SHISETSU_NO = TAB2.SHISETSU_NO ")
        sql.AppendLine("    AND TAB1.shisetsu_tekiyou_start = TAB2.shisetsu_tekiyou_start ")
        sql.AppendLine("   WHERE  ")
        sql.AppendLine("     TAB1.bunen_kbn='2' AND ")
        sql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" ) bun1 ")
        ' Branches link to this main facility through their shisetsu_no_hon.
        sql.AppendLine("  ON bun1.shisetsu_no_hon = jien.shisetsu_no ")

        '分園施設情報マスタを取得
        sql.AppendLine(" LEFT JOIN ")
        sql.AppendLine(" ( ")
        sql.AppendLine("   SELECT TAB1.*, TAB2.UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        sql.AppendLine("   LEFT JOIN m_shisetsujoho_dj TAB2 ")
        sql.AppendLine("     ON TAB1.SHISETSU_NO = TAB2.SHISETSU_NO ")
        sql.AppendLine("    AND TAB1.shisetsu_tekiyou_start = TAB2.shisetsu_tekiyou_start ")
        sql.AppendLine("   WHERE  ")
        sql.AppendLine("     TAB1.bunen_kbn='2' AND ")
        sql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" ) bun2 ")
        sql.AppendLine("  ON bun2.shisetsu_no_hon = jien.shisetsu_no ")
        ' bun2 is another branch of the same main facility. With branches A and B, this join
        ' produces both (A,B) and (B,A).
        sql.AppendLine("  AND bun1.shisetsu_no <> bun2.shisetsu_no ")

        sql.AppendLine(" WHERE ")
        sql.AppendLine("   jien.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("   jien.bunen_kbn='1' AND ")
        sql.AppendLine("   jien.bunen_umu='1' AND ")
        sql.AppendLine("   jien.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("   coalesce(jien.shisetsu_tekiyou_end, '999912') >= :kijunYM AND ")
        ' The ordering filter keeps one row of each mirrored pair: (A,B) passes and (B,A) fails.
        ' With one branch, bun2 is NULL and becomes the high default, so the row stays. With no
        ' branches, the low and high defaults keep the row. Three branches A<B<C leave (A,B),
        ' (A,C) and (B,C), and the caller reads only the first row. The comparison uses string
        ' order.
        sql.AppendLine("   coalesce(bun1.shisetsu_no, '0000000000000') <= coalesce(bun2.shisetsu_no, '9999999999999') ")
        sql.AppendLine(" ) KASAN; ")

        Try
            connection.Open()

            '条件文を設定
            Dim da As New NpgsqlDataAdapter
            da.SelectCommand = New NpgsqlCommand(sql.ToString, connection)
            ' The parameter names are given without the colon. They bind to :shisetsuNo and
            ' :kijunYM in the SQL text.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            ' kijunYM is the year followed by a two-digit month, so month 4 adds "04". This gives
            ' the six-character form that the validity columns are compared against.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString & taishouDate.Month.ToString("00")

            Dim sq As String

            Try
                sq = da.SelectCommand.CommandText

                For Each prm As NpgsqlParameter In da.SelectCommand.Parameters
                    If Not prm.Value Is Nothing Then
                        sq = sq.Replace(prm.ParameterName, prm.Value.ToString())
                    Else
                        sq = sq.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                sq = sq

            Catch ex As Exception
            End Try

            ' On any failure, the catch below shows a message and leaves retDataset without
            ' tables. The caller then treats the missing table as a failed check.
            da.Fill(retDataset, "taishouData")

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Nothing is rethrown; the caller detects the failure from the missing table.
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            connection.Close()
        End Try

    End Sub

    '<summary>
    '対象月の職員配置加算存在チェック(分園の場合)
    '</summary>
    Private Sub chkTaenShiShuninHoikushiSenninKasan3_BUN(ByVal shisetsuNo As String, ByVal taishouDate As Date, ByRef retDataSet As DataSet)

        Dim connection As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim sql As New StringBuilder

        sql.AppendLine(" SELECT ")
        sql.AppendLine("   JIEN_SHISETSU_NO                  as ""自園_施設番号"" , ")
        ' In this result 他園１ is the main facility that the branch links to (hon), and 他園２ is a
        ' sibling branch (taen).
        sql.AppendLine("   HONEN_SHISETSU_NO                 as ""他園１_施設番号"" , ")
        sql.AppendLine("   TAEN_SHISETSU_NO                  as ""他園２_施設番号"" , ")
        sql.AppendLine("   JIEN_SHISETSU_NAME                as ""自園_施設名称"" , ")
        sql.AppendLine("   HONEN_SHISETSU_NAME               as ""他園１_施設名称"" , ")
        sql.AppendLine("   TAEN_SHISETSU_NAME                as ""他園２_施設名称"" , ")
        sql.AppendLine("   JIEN_SHUNINHOIKUSHISENNIN_KSN     as ""自園_国主任"" , ")
        sql.AppendLine("   HONEN_SHUNINHOIKUSHISENNIN_KSN   as ""他園１_国主任"" , ")
        sql.AppendLine("   TAEN_SHUNINHOIKUSHISENNIN_KSN   as ""他園２_国主任"" , ")
        sql.AppendLine("   JIEN_UKEIRE_SHUNIN_HOIKUSHI_KSN   as ""自園_市主任"" , ")
        sql.AppendLine("   HONEN_UKEIRE_SHUNIN_HOIKUSHI_KSN as ""他園１_市主任"" , ")
        sql.AppendLine("   TAEN_UKEIRE_SHUNIN_HOIKUSHI_KSN as ""他園２_市主任"" ")
        sql.AppendLine(" FROM ( ")
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   jien.SHISETSU_NO                                      as JIEN_SHISETSU_NO, ")
        sql.AppendLine("   hon.SHISETSU_NO                                       as HONEN_SHISETSU_NO, ")
        sql.AppendLine("   taen.SHISETSU_NO                                      as TAEN_SHISETSU_NO, ")
        sql.AppendLine("   jien.SHISETSU_NAME                                    as JIEN_SHISETSU_NAME, ")
        sql.AppendLine("   hon.SHISETSU_NAME                                     as HONEN_SHISETSU_NAME, ")
        sql.AppendLine("   taen.SHISETSU_NAME                                    as TAEN_SHISETSU_NAME, ")
        sql.AppendLine("   jien.SHUNINHOIKUSHISENNIN_KSN                                                          as JIEN_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(jien.UKEIRE_SHUNIN_HOIKUSHI_KSN, '0')                                         as JIEN_UKEIRE_SHUNIN_HOIKUSHI_KSN, ")
        ' When the linked main facility or the other branch is not found, '0' is used for its
        ' flags, while the name columns stay NULL.
        sql.AppendLine("   coalesce(hon.SHUNINHOIKUSHISENNIN_KSN, '0')                                            as HONEN_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(hon.UKEIRE_SHUNIN_HOIKUSHI_KSN, '0')                                          as HONEN_UKEIRE_SHUNIN_HOIKUSHI_KSN, ")
        sql.AppendLine("   coalesce(taen.SHUNINHOIKUSHISENNIN_KSN, '0')                                           as TAEN_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(taen.UKEIRE_SHUNIN_HOIKUSHI_KSN, '0')                                         as TAEN_UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine(" FROM ")
        '---------------------------------------------------------------------------------------
        '自園
        '---------------------------------------------------------------------------------------
        '施設情報マスタを取得
        sql.AppendLine(" ( ")
        ' The branch subquery filters only on bunen_kbn='2'. Unlike the main-facility subquery, it
        ' has no bunen_umu condition.
        sql.AppendLine("   SELECT TAB1.*, TAB2.UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        sql.AppendLine("   LEFT JOIN m_shisetsujoho_dj TAB2 ")
        sql.AppendLine("     ON TAB1.SHISETSU_NO = TAB2.SHISETSU_NO ")
        sql.AppendLine("    AND TAB1.shisetsu_tekiyou_start = TAB2.shisetsu_tekiyou_start ")
        sql.AppendLine("   WHERE  ")
        sql.AppendLine("     TAB1.bunen_kbn='2' AND ")
        sql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" ) jien ")


        '---------------------------------------------------------------------------------------
        '本園
        '---------------------------------------------------------------------------------------
        sql.AppendLine(" LEFT JOIN ")
        '施設情報マスタを取得
        sql.AppendLine(" ( ")
        sql.AppendLine("   SELECT TAB1.*, TAB2.UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        sql.AppendLine("   LEFT JOIN m_shisetsujoho_dj TAB2 ")
        sql.AppendLine("     ON TAB1.SHISETSU_NO = TAB2.SHISETSU_NO ")
        sql.AppendLine("    AND TAB1.shisetsu_tekiyou_start = TAB2.shisetsu_tekiyou_start ")
        sql.AppendLine("   WHERE  ")
        sql.AppendLine("     TAB1.bunen_kbn='1' AND ")
        sql.AppendLine("     TAB1.bunen_umu='1' AND ")
        sql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" ) hon ")
        '自園の紐づく本園があるか
        sql.AppendLine("  ON hon.shisetsu_no = jien.shisetsu_no_hon ")

        '---------------------------------------------------------------------------------------
        '他園
        '---------------------------------------------------------------------------------------
        sql.AppendLine(" LEFT JOIN ")
        '施設情報マスタを取得
        sql.AppendLine(" ( ")
        sql.AppendLine("   SELECT TAB1.*, TAB2.UKEIRE_SHUNIN_HOIKUSHI_KSN ")
        sql.AppendLine("   FROM m_shisetsujoho TAB1 ")
        sql.AppendLine("   LEFT JOIN m_shisetsujoho_dj TAB2 ")
        sql.AppendLine("     ON TAB1.SHISETSU_NO = TAB2.SHISETSU_NO ")
        sql.AppendLine("    AND TAB1.shisetsu_tekiyou_start = TAB2.shisetsu_tekiyou_start ")
        sql.AppendLine("   WHERE  ")
        sql.AppendLine("     TAB1.bunen_kbn='2' AND ")
        sql.AppendLine("     TAB1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(TAB1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        ' taen gives one row for each other branch with the same main facility number. There is no
        ' ordering filter, so two siblings give two rows, and the caller reads only the first
        ' row's values.
        sql.AppendLine(" ) taen ")
        '他園の紐づく本園があるか
        sql.AppendLine("  ON  taen.shisetsu_no_hon = jien.shisetsu_no_hon ")
        '自園と他園は園番号が異なる
        sql.AppendLine("  AND taen.shisetsu_no <> jien.shisetsu_no ")

        sql.AppendLine(" WHERE ")
        sql.AppendLine("   jien.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("   jien.bunen_kbn='2' AND ")
        sql.AppendLine("   jien.shisetsu_tekiyou_start <= :kijunYM AND ")
        ' The row's own validity is checked again here, as in the main-facility helper. If the
        ' facility number does not match a valid branch for the month, no rows come back and the
        ' caller adds no message.
        sql.AppendLine("   coalesce(jien.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" ) KASAN; ")

        Try
            connection.Open()

            '条件文を設定
            Dim da As New NpgsqlDataAdapter
            da.SelectCommand = New NpgsqlCommand(sql.ToString, connection)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            ' Built the same way as in the main-facility helper.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString & taishouDate.Month.ToString("00")

            Dim sq As String

            Try
                sq = da.SelectCommand.CommandText

                For Each prm As NpgsqlParameter In da.SelectCommand.Parameters
                    If Not prm.Value Is Nothing Then
                        sq = sq.Replace(prm.ParameterName, prm.Value.ToString())
                    Else
                        sq = sq.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                sq = sq

            Catch ex As Exception
            End Try

            ' Failure handling matches the main-facility helper. An exception shows a message box,
            ' writes a log line and leaves retDataSet without a table.
            da.Fill(retDataSet, "taishouData")

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            connection.Close()
        End Try

    End Sub

    '<summary>
    '対象月の他園登録条件チェック
    '</summary>
    Public Function chkTaenTorokujokyo1(ByVal bunenKbn As String, ByVal bunenUmu As String, ByVal shisetsuNo As String, ByVal taishouDate As Date) As String
        ' Collects the registration-condition messages. An unhandled bunenKbn/bunenUmu pair leaves
        ' it empty.
        Dim returnSb As New StringBuilder
        Dim ds As New DataSet

        '本園チェック
        If bunenKbn = "1" AndAlso bunenUmu = "1" Then
            '本園の場合
            chkTaenTorokujokyo2_HON(shisetsuNo, taishouDate, ds)
            ' An empty table (no matching rows) gives no message here. Only a fetch with no table
            ' at all is reported.
            If ds.Tables.Count = 0 Then returnSb.AppendLine("施設情報の取得に失敗したため、チェックできませんでした。")
            'データが存在する場合
            If ds.Tables.Count > 0 AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                '分園がない場合はエラー
                If ds.Tables(0).Rows(0)("BUNEN_SHISETSU_NO").ToString = "" Then
                    ' Reads BUNEN_SHISETSU_NO from the first row only. An empty or NULL value
                    ' means no branch is linked to this main facility.
                    returnSb.AppendLine("自園に紐づく分園が登録されていません。")
                End If
                If ds.Tables(0).Rows.Count > 2 Then
                    ' More than two rows in the result is reported as three or more branches.
                    returnSb.AppendLine("分園が３園以上登録されています。")
                End If
            End If
        ElseIf bunenKbn = "2" AndAlso bunenUmu = "0" Then
            '分園の場合
            chkTaenTorokujokyo3_BUN(shisetsuNo, taishouDate, ds)
            ' Same fetch-failure test for the branch path.
            If ds.Tables.Count = 0 Then returnSb.AppendLine("施設情報の取得に失敗したため、チェックできませんでした。")
            'データが存在する場合
            If ds.Tables.Count > 0 AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                '本園がない場合はエラー
                If Not ds.Tables(0).Rows(0)("TAEN_BUNEN_KBN").ToString.Trim = "1" Then
                    ' The first row's TAEN_BUNEN_KBN is trimmed and must be "1". Any other value,
                    ' including empty or NULL, means no linked main facility was found.
                    returnSb.AppendLine("自園に紐づく本園が登録されていません。")
                End If
                '他園が２園より多い場合
                If ds.Tables(0).Compute("COUNT(TAEN_BUNEN_KBN)", "TAEN_BUNEN_KBN=2") > 1 Then
                    ' Compute counts the rows whose TAEN_BUNEN_KBN is 2, and the result is
                    ' compared to 1 through late binding. For example, two such rows give 2 > 1
                    ' and the message, while one row gives nothing.
                    returnSb.AppendLine("分園が３園以上登録されています。")
                End If
            End If
        End If

        'エラー有り
        If returnSb.ToString <> "" Then
            Dim setSb As New StringBuilder
            ' Same positional year/month heading as the staffing check, with the same culture
            ' dependence.
            setSb.AppendLine("対象年月：" & Left(taishouDate.ToString, 4) & "年" & CInt(Mid(taishouDate.ToString, 6, 2)).ToString & "月")
            setSb.AppendLine(returnSb.ToString)
            returnSb = setSb
        End If

        ' Returns an empty string when no problem was found or the pair was not handled.
        Return returnSb.ToString
    End Function

End Module
