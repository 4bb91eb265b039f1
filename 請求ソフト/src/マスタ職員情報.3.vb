' Reads staff master data from PostgreSQL through Npgsql and works out a facility's "栄養士の配置等の形態"
' code. GET_ICHIJIHOIKU_SHOKUIN fills a DataSet table with the staff active in a base month.
' CHECK_EIYOSHI_HAICHI calls GetEiyoshiHaichiKeitai, which sums five employment-status tables
' loaded by Get_eoKoyoJokyo_EiyoKanri and tests them against the per-capacity counts from
' GetChoriinHitsuyoHaichisu; any difference from the facility's own setting is confirmed through a
' dialog. GetFirstTekiyouStartOfShokuin returns one staff member's earliest yobi_06. Each database
' method builds its own connection from DBCONNECTION and, on error, shows a message box and writes
' a debug log entry.
Imports System.Text

Partial Module マスタ職員情報


    ''' <summary>
    ''' Adds a table to dtSet with one row per distinct shokuin_no/yobi_06 pair for the facility,
    ''' counting only staff whose yobi_06..yobi_07 and START_DATE..END_DATE ranges overlap the month
    ''' from iKijunDT. Returns the row count, or -1 after reporting an error.
    ''' </summary>
    Public Function GET_ICHIJIHOIKU_SHOKUIN(ByVal iKijunDT As DateTime, ByVal iShisetsu_No As String,
                                            ByRef dtSet As DataSet, ByVal strShisetsuSbt As String) As Integer
        ' Exclusive upper bound of the month window: DateAdd "m" adds one calendar month, so the
        ' 15th of one month gives the 15th of the next.
        Dim YokugetsuDT As DateTime = DateAdd("m", 1, iKijunDT)

        Dim buf As New StringBuilder
        buf.AppendLine(" SELECT ")
        buf.AppendLine("   TO_CHAR(:iKijunDT,'YYYY/MM/DD') as taisyouYMD, shokuin_no, yobi_06, ")
        ' ninzu is the number of distinct shokuin_no values, repeated on every row: ascending rank
        ' plus descending rank minus one. With three staff, the first gets 1 + 3 - 1 = 3 and the
        ' last gets 3 + 1 - 1 = 3. The window runs after GROUP BY, so repeated yobi_06 rows for
        ' one person do not raise the count.
        buf.AppendLine("   -1+dense_rank() over( order by shokuin_no asc) ")
        buf.AppendLine("     +dense_rank() over( order by shokuin_no desc) as ninzu ")
        buf.AppendLine(" FROM m_shokuinjoho ")
        buf.AppendLine(" JOIN (  ")
        Select Case strShisetsuSbt
            Case "01"
                ' For "01", staff must have yobi_22 equal to code '01' of code type 028432, and
                ' that code row must be valid somewhere in the month. The dates are compared as
                ' YYYYMMDD text.
                buf.AppendLine("   SELECT ""システムコード"" FROM ""FNコード"" WHERE ""コード種別ID"" = '028432' AND ""システムコード"" = '01' AND ""開始年月日"" <  TO_CHAR(:YokugetsuDT,'YYYYMMDD') AND ""終了年月日"" >= TO_CHAR(:iKijunDT,'YYYYMMDD') ")
        End Select
        buf.AppendLine(" ) FN028432  ")
        buf.AppendLine("   ON yobi_22 = FN028432.""システムコード"" ")
        buf.AppendLine(" WHERE ")
        ' A range overlaps the month when it starts before next month's date and ends on or after
        ' the base date; a NULL end counts as open-ended.
        buf.AppendLine("     yobi_06     <  :YokugetsuDT")
        buf.AppendLine(" AND (")
        buf.AppendLine("     yobi_07     >= :iKijunDT")
        buf.AppendLine("     OR ")
        buf.AppendLine("     yobi_07     is NULL")
        buf.AppendLine(" ) AND ")
        buf.AppendLine("     START_DATE  <  :YokugetsuDT")
        buf.AppendLine(" AND (")
        buf.AppendLine("     END_DATE    >= :iKijunDT")
        buf.AppendLine("     OR ")
        buf.AppendLine("     END_DATE    is NULL")
        buf.AppendLine(" ) ")
        buf.AppendLine(" AND ")
        buf.AppendLine(" SHISETSU_NO    = :iShisetsu_No")
        ' Grouping collapses duplicate master rows for the same staff number and yobi_06 into one
        ' row.
        buf.AppendLine(" GROUP BY shokuin_no, yobi_06 ")
        buf.AppendLine(" ORDER BY shokuin_no, yobi_06 ")


        '接続
        Dim connection As New Npgsql.NpgsqlConnection(DBCONNECTION)
        ' The connection is never opened here; DataAdapter.Fill opens a closed connection itself
        ' and closes it again.
        Try
            'SQLサーバーにアクセス
            Dim adapter As New Npgsql.NpgsqlDataAdapter
            adapter.SelectCommand = New Npgsql.NpgsqlCommand(buf.ToString, connection)

            With adapter.SelectCommand.Parameters
                ' The names match the :YokugetsuDT, :iKijunDT and :iShisetsu_No placeholders, and
                ' the same name is used more than once in the SQL.
                .Add(New Npgsql.NpgsqlParameter("YokugetsuDT", DbType.Date)).Value = YokugetsuDT
                .Add(New Npgsql.NpgsqlParameter("iKijunDT", DbType.Date)).Value = iKijunDT
                .Add(New Npgsql.NpgsqlParameter("iShisetsu_No", DbType.String)).Value = iShisetsu_No
            End With

            ' The table name includes the base date's string form, so each base date gets its own
            ' table in dtSet. A repeated call with the same date makes Fill add rows to the
            ' existing table.
            Dim strTable As String = "dt_一時保育_" & iKijunDT

            Try
                Dim sqlCommand1 As String = adapter.SelectCommand.CommandText
                For Each p As Npgsql.NpgsqlParameter In adapter.SelectCommand.Parameters
                    sqlCommand1 = sqlCommand1.Replace(p.ParameterName, p.Value.ToString())
                    If p.Value Is Nothing Then p.Value = DBNull.Value
                Next

            Catch ex As Exception

            End Try

            'データセットテーブルに代入
            adapter.Fill(dtSet, strTable)

            If dtSet.Tables(strTable).Rows.Count < 0 Then
                dtSet.Tables(strTable).Clear()
                Return 0
            Else
                ' The count covers every row in the named table, including rows left by earlier
                ' calls with the same base date.
                Return dtSet.Tables(strTable).Rows.Count
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' -1 tells callers a failure occurred, as distinct from 0 matching staff.
            Return -1
        Finally
            connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the computed code when no facility setting is given or the two agree. On a mismatch
    ''' it silently returns the facility setting if iMessageAri is False. Otherwise it asks the
    ''' user: OK returns the facility setting and Cancel returns "-1". A "-1" from the calculation
    ''' is passed through unchanged.
    ''' </summary>
    Public Function CHECK_EIYOSHI_HAICHI(ByVal iKijunDT As DateTime,
                                         ByVal iShisetsu_No As String,
                                         ByVal iTeiinsu As Integer,
                                         ByVal iEiyoshihaichi_kbn As String,
                                         ByVal iMessageAri As Boolean) As String
        Dim rtnstr As String = ""
        '職員情報から「栄養士の配置等の形態」を取得する
        rtnstr = GetEiyoshiHaichiKeitai(iKijunDT, iShisetsu_No, iTeiinsu)

        '戻り値 0：栄養士配置無し 1：配置 2：兼務 3：嘱託 -1：エラー
        If rtnstr <> "-1" Then
            If iEiyoshihaichi_kbn <> "" AndAlso rtnstr <> iEiyoshihaichi_kbn Then
                If Not iMessageAri Then
                    Return iEiyoshihaichi_kbn
                End If
                Dim EiyoshiHaichiKeitaiName As String = ""
                Dim EiyoshiHaichiKeitaiNameMst As String = ""
                ' Code "0" gets a fixed label here instead of a text from DSet.
                If rtnstr = "0" Then
                    EiyoshiHaichiKeitaiName = "無し"
                Else
                    EiyoshiHaichiKeitaiName = DSet("020430", rtnstr, False, 1)
                End If
                EiyoshiHaichiKeitaiNameMst = DSet("020430", iEiyoshihaichi_kbn, False, 1)
                If MessageBox.Show("職員情報から求めた「栄養士の配置等の形態」と、施設情報の「栄養士の配置等の形態」に差異があります。" & vbCrLf & vbCrLf & "職員情報から求めた「栄養士の配置等の形態」" & vbCrLf & "→ " & EiyoshiHaichiKeitaiName & vbCrLf & vbCrLf & "施設情報の「栄養士の配置等の形態」" & vbCrLf & "→ " & EiyoshiHaichiKeitaiNameMst & vbCrLf & vbCrLf & "施設情報の栄養士の配置等の形態　" & EiyoshiHaichiKeitaiNameMst & "で実行します。よろしいですか？" & vbCrLf, "確認",
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                    Return iEiyoshihaichi_kbn
                Else
                    Return "-1"
                End If
            Else
                Return rtnstr
            End If
        Else
            Return "-1"
        End If
    End Function

    ''' <summary>
    ''' Returns "1" 配置, "2" 兼務, "3" 嘱託 or "0" for none, in that order of priority, and "-1" if any
    ''' step throws. The caller reads these codes and treats "-1" as an error.
    ''' </summary>
    Private Function GetEiyoshiHaichiKeitai(
                           ByVal iKijunDT As DateTime,
                           ByVal iShisetsu_No As String,
                           ByVal iTeiinsu As Integer) As String

        Dim KijunYM As String
        Dim EiyoshiHaichiKeitai As String = ""
        Try
            ' Year followed by a two-digit month, for example month 3 becomes "03" after the year.
            KijunYM = iKijunDT.Year & iKijunDT.Month.ToString("00")
            Dim tmpEoKoyoJokyo As New DataSet()
            Dim CheckEoKoyoJokyo As Integer = 0
            ' Each call loads one table, named by its last argument, into tmpEoKoyoJokyo, and the
            ' return values are summed. A zero total skips all checks and yields "0". The code
            ' below reads all five tables by name, so a missing table ends in the Catch and "-1".
            CheckEoKoyoJokyo += Get_eoKoyoJokyo_EiyoKanri(iShisetsu_No, KijunYM, tmpEoKoyoJokyo, "常勤調理員") '常勤調理員
            CheckEoKoyoJokyo += Get_eoKoyoJokyo_EiyoKanri(iShisetsu_No, KijunYM, tmpEoKoyoJokyo, "非常勤調理員") '非常勤調理員
            CheckEoKoyoJokyo += Get_eoKoyoJokyo_EiyoKanri(iShisetsu_No, KijunYM, tmpEoKoyoJokyo, "常勤栄養士") '常勤栄養士
            CheckEoKoyoJokyo += Get_eoKoyoJokyo_EiyoKanri(iShisetsu_No, KijunYM, tmpEoKoyoJokyo, "非常勤栄養士") '非常勤栄養士
            CheckEoKoyoJokyo += Get_eoKoyoJokyo_EiyoKanri(iShisetsu_No, KijunYM, tmpEoKoyoJokyo, "標準時間") '標準時間
            If CheckEoKoyoJokyo > 0 Then
                Dim ChokinEiyoshi As Decimal = 0 '常勤調理員
                Dim HiChokinEiyoshi As Decimal = 0  '常勤栄養士
                ' Both arrays start as one zero element, so the hour loops below still run when a
                ' table has no rows.
                Dim HiChokinChoriin() As Decimal = {0} '非常勤調理員
                Dim HiChokinNutritionist() As Decimal = {0} '非常勤栄養士
                Dim HyojunJikan As Decimal = 0 '標準時間
                Dim HiChokinChoriinGoeTime As Integer = 0 '60時間以上の非常勤調理員数
                Dim NutritionistGoeTime As Integer = 0 '60時間以上の非常勤栄養士数
                Dim sBangouCount As Integer = 0 '嘱託番号数    0:対象無し　1以上:対象あり
                ' Any part-time nutritionist row at all makes 嘱託 possible later.
                sBangouCount = tmpEoKoyoJokyo.Tables("非常勤栄養士").Rows.Count
                If tmpEoKoyoJokyo.Tables("常勤調理員").Rows.Count > 0 Then
                    For Each row As DataRow In tmpEoKoyoJokyo.Tables("常勤調理員").Rows
                        ChokinEiyoshi += row.Item("人月数")
                    Next
                End If
                If tmpEoKoyoJokyo.Tables("常勤栄養士").Rows.Count > 0 Then
                    For Each row As DataRow In tmpEoKoyoJokyo.Tables("常勤栄養士").Rows
                        HiChokinEiyoshi += row.Item("人月数")
                    Next
                End If

                If tmpEoKoyoJokyo.Tables("非常勤調理員").Rows.Count > 0 Then
                    ReDim HiChokinChoriin(tmpEoKoyoJokyo.Tables("非常勤調理員").Rows.Count - 1)
                    Dim choriinIdx As Integer = 0
                    For Each row As DataRow In tmpEoKoyoJokyo.Tables("非常勤調理員").Rows
                        ' Hours are kept in row order, because the coverage loops below add them
                        ' in that order; entries of 60 hours or more are also counted.
                        HiChokinChoriin(choriinIdx) = CDec(row.Item("時間数"))
                        choriinIdx += 1
                        If row.Item("時間数") >= 60D Then
                            HiChokinChoriinGoeTime += 1
                        End If
                    Next
                End If
                If tmpEoKoyoJokyo.Tables("非常勤栄養士").Rows.Count > 0 Then
                    ReDim HiChokinNutritionist(tmpEoKoyoJokyo.Tables("非常勤栄養士").Rows.Count - 1)
                    Dim nutritionistIdx As Integer = 0
                    For Each row As DataRow In tmpEoKoyoJokyo.Tables("非常勤栄養士").Rows
                        HiChokinNutritionist(nutritionistIdx) = CDec(row.Item("時間数"))
                        nutritionistIdx += 1
                        If row.Item("時間数") >= 60D Then
                            NutritionistGoeTime += 1
                        End If
                    Next
                End If
                If tmpEoKoyoJokyo.Tables("標準時間").Rows.Count > 0 Then
                    For Each row As DataRow In tmpEoKoyoJokyo.Tables("標準時間").Rows
                        ' The last row's value wins; 160 is used when there is no row.
                        HyojunJikan = row.Item("標準時間")
                    Next
                Else
                    HyojunJikan = 160
                End If

                ' Summed person-months are floored to whole staff, for example 1.7 becomes 1.
                ChokinEiyoshi = Math.Floor(ChokinEiyoshi)  '常勤調理員の小数点を除外（切り捨て）
                HiChokinEiyoshi = Math.Floor(HiChokinEiyoshi)  '常勤栄養士の小数点を除外（切り捨て）

                Dim Haichi As String = "" '栄養士の配置等の形態を求める際に「配置」に該当するか
                Dim Kengyo As String = "" '栄養士の配置等の形態を求める際に「兼務」に該当するか
                Dim Shokutaku As String = ""  '栄養士の配置等の形態を求める際に「嘱託」に該当するか

                ' Index 3 is the total to place, and indexes 0–2 are used as extra limits below.
                Dim HitsuyoHaichiChoriinCount() As Integer = GetChoriinHitsuyoHaichisu(iTeiinsu)
                If iTeiinsu <= 150 Then
                    Dim Haichisu As Decimal = 0         '施設の配置調理員数
                    Dim ChokinChoriin As Decimal = 0    '常勤換算後調理員数
                    Dim ChokinChoriin2 As Decimal = 0   '常勤換算後調理員数
                    Dim ChoriinHosoku As Decimal = 0    '常勤換算後調理員数の補足
                    Dim ChoriinCount As Integer = 0     '調理員カウント数
                    Dim sumTime As Decimal = 0          '調理員配置人数
                    Dim Kyushoku142Count As Integer = 0 '週4または2回の調理員数
                    Dim IsHaichiJudge1 As Boolean = False 'Haichi判断１用
                    Dim IsHaichiJudge2 As Boolean = False 'Haichi判断２用

                    Haichisu = HitsuyoHaichiChoriinCount(3)
                    ChokinChoriin = Haichisu - ChokinEiyoshi
                    ' Remaining shortfall after full-time cooks and then full-time nutritionists.
                    ' For capacity 100 the requirement is 3; with 2 cooks and no nutritionists,
                    ' ChokinChoriin and ChokinChoriin2 are both 1. A surplus of cooks is clamped
                    ' to 0 before nutritionists are subtracted.
                    ChokinChoriin2 = If(ChokinChoriin < 0, 0 - HiChokinEiyoshi, ChokinChoriin - HiChokinEiyoshi)

                    ' AndAlso binds tighter than OrElse, so this is two grouped tests. Capacity
                    ' 41–60 with a shortfall of 1, or 61–150 with 1.5 or 2, needs the standard
                    ' monthly hours. Capacity 61–150 with 1 or 0.5 needs 120 hours. Anything else,
                    ' including capacity 40 or less, leaves 0 hours and no part-time coverage.
                    If iTeiinsu >= 41 AndAlso iTeiinsu <= 60 AndAlso ChokinChoriin2 = 1 OrElse
                       iTeiinsu >= 61 AndAlso iTeiinsu <= 150 AndAlso (ChokinChoriin2 = 1.5 OrElse ChokinChoriin2 = 2) Then
                        sumTime = HyojunJikan
                    ElseIf iTeiinsu >= 61 AndAlso iTeiinsu <= 150 Then
                        If ChokinChoriin2 = 1 OrElse ChokinChoriin2 = 0.5D Then
                            sumTime = 120
                        End If
                    End If

                    '栄養士配置時間が０の場合

                    If sumTime = 0 Then
                        Kyushoku142Count = 0

                    Else
                        '非常勤調理員の時間数で栄養士の充足をしているか、
                        Dim sumHaichiTime As Decimal = 0

                        ' Part-time cook hours are added in order until they reach the target.
                        ' With a target of 120, hours of 50 and 80 reach 130 at the second entry,
                        ' covering one position.
                        For Each choriin As Decimal In HiChokinChoriin
                            sumHaichiTime += choriin
                            If sumHaichiTime >= sumTime Then
                                Kyushoku142Count = 1
                                Exit For
                            End If

                        Next
                        If Kyushoku142Count = 0 Then
                            ' The first part-time nutritionist with 60 or more hours is held back
                            ' and used only if the others cannot close the gap.
                            Dim f As Integer = -1 '非常勤栄養士で60時間以上の人のインデックス
                            Dim ff As Integer = 0
                            For Each nutritionist As Decimal In HiChokinNutritionist
                                If nutritionist >= 60 Then
                                    f = ff
                                    Exit For
                                End If
                                ff += 1
                            Next
                            Dim n As Integer = 0
                            ' Adds the other nutritionists' hours on top of the cook hours,
                            ' skipping index f. On success, the entries used up to n are zeroed so
                            ' they are not counted again in the 60-hour check below.
                            For Each nutritionist As Decimal In HiChokinNutritionist
                                If n <> f Then
                                    sumHaichiTime += nutritionist
                                    If sumHaichiTime >= sumTime Then
                                        Kyushoku142Count = 1
                                        For index2 As Integer = 0 To n
                                            If index2 <> f Then
                                                HiChokinNutritionist(index2) = 0
                                            End If
                                        Next
                                        Exit For
                                    End If
                                    n += 1
                                Else
                                    n += 1
                                    Continue For
                                End If
                            Next
                            ' Reached only when still short. After the loop above, n equals the
                            ' array length, so success here zeroes f and every entry before n.
                            If Kyushoku142Count = 0 AndAlso f >= 0 Then
                                sumHaichiTime += HiChokinNutritionist(f)
                                If sumHaichiTime >= sumTime Then
                                    Kyushoku142Count = 1
                                    HiChokinNutritionist(f) = 0
                                    For index2 As Integer = 0 To n - 1
                                        HiChokinNutritionist(index2) = 0
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' One position is removed from the shortfall when part-time hours covered it.
                    ChoriinHosoku = ChokinChoriin2 - Kyushoku142Count
                    ' Each Decimal is converted to Integer. Any remaining entry of 60 hours or
                    ' more that was not zeroed above sets ChoriinCount to 1.
                    For Each Nutritionist As Integer In HiChokinNutritionist
                        If CInt(Nutritionist) >= 60 Then
                            ChoriinCount += 1
                            Exit For
                        End If
                    Next

                    ' Judge1 holds when the shortfall does not exceed index 2 of the table; Judge2
                    ' holds when there is no shortfall left.
                    If (ChoriinHosoku - HitsuyoHaichiChoriinCount(2)) > 0 Then
                        IsHaichiJudge1 = False
                    Else
                        IsHaichiJudge1 = True
                    End If

                    If ChoriinHosoku > 0 Then
                        IsHaichiJudge2 = False
                    Else
                        IsHaichiJudge2 = True
                    End If

                    ' "IsHaichiJudge2 <> False" is simply IsHaichiJudge2 being True. 配置 needs a
                    ' full-time surplus of at least one, or no shortfall plus an unused part-timer
                    ' of 60 or more hours, or a shortfall within the index-2 limit plus such a
                    ' part-timer.
                    If IsHaichiJudge1 AndAlso IsHaichiJudge2 <> False AndAlso ChokinChoriin2 <= -1 Then
                        Haichi = "配置"
                    ElseIf IsHaichiJudge1 AndAlso IsHaichiJudge2 <> False AndAlso ChoriinHosoku <= 0 AndAlso ChoriinCount > 0 Then
                        Haichi = "配置"
                    ElseIf IsHaichiJudge1 AndAlso IsHaichiJudge2 = False AndAlso ChoriinCount > 0 Then  '栄養士を配置しなくていい場合（嘱託職員を採用の場合）
                        Haichi = "配置"
                    End If

                    '規模に応じた栄養士の配置内容が２つ以上 
                    If (HitsuyoHaichiChoriinCount(0) > 1) AndAlso
                       (ChokinEiyoshi + HiChokinEiyoshi = HitsuyoHaichiChoriinCount(3)) AndAlso
                       HiChokinEiyoshi > 0 Then

                        ' Second route to 配置: the table has two or more positions, the floored
                        ' full-time staff exactly fill the total, and at least one is a
                        ' nutritionist. Part-time cook hours and then nutritionist hours (after
                        ' any zeroing above) must reach the target. Kyushoku142Count may already
                        ' be 1 from the first pass.
                        If (iTeiinsu >= 41 AndAlso iTeiinsu <= 60) Then
                            sumTime = HyojunJikan
                        ElseIf (iTeiinsu >= 61 AndAlso iTeiinsu <= 150) Then
                            sumTime = 120 '時間/月の規定
                        End If

                        Dim sumTimeForCheck As Decimal = 0
                        For Each choriin2 As Decimal In HiChokinChoriin
                            sumTimeForCheck += choriin2
                            If sumTimeForCheck >= sumTime Then
                                Kyushoku142Count = 1 '栄養士と調理員の配置が適切（41以上60人未満は調理員）
                                Exit For
                            End If
                        Next

                        If Kyushoku142Count = 0 Then
                            For Each hiChokinEiyoshi2 As Decimal In HiChokinNutritionist
                                sumTimeForCheck += hiChokinEiyoshi2
                                If sumTimeForCheck >= sumTime Then
                                    Kyushoku142Count = 1 '栄養士と調理員の配置が適切（41以上60人未満は栄養士）
                                    Exit For
                                End If
                            Next
                        End If

                        If Kyushoku142Count = 1 Then '栄養士と調理員の配置が適切（41人以上150人未満は栄養士）
                            Haichi = "配置"
                        End If
                    End If
                    ' Because HiChokinEiyoshi was floored, this means at least one full-time
                    ' nutritionist.
                    If IsHaichiJudge1 AndAlso HiChokinEiyoshi > 0.5D Then
                        Kengyo = "兼務"
                    End If

                    If IsHaichiJudge1 AndAlso sBangouCount > 0 Then
                        Shokutaku = "嘱託"
                    End If

                Else '施設定員が150人を超える場合

                    Dim HitsuyoHaichisu As Decimal = 0          '必要配置栄養士数
                    Dim ChokinChoriin As Decimal = 0            '常勤換算後調理員数
                    Dim ChoriinHosoku As Decimal = 0            '常勤換算後調理員数の補足
                    Dim ChokinChoriin2 As Decimal = 0           '残った常勤調理員数
                    Dim Kyushoku142Count As Integer = 0         '週4または2回の調理員数
                    Dim Nutritionist142Count As Integer = 0     '週4または2回の栄養士数
                    Dim IsHaichiJudge1 As Boolean = False       'Haichi判断１用
                    Dim IsHaichiJudge2 As Boolean = False       'Haichi判断２用

                    ' Positions left after setting aside index 1, for example 5 - 1 = 4 for
                    ' capacity 200.
                    HitsuyoHaichisu = HitsuyoHaichiChoriinCount(3) - HitsuyoHaichiChoriinCount(1)
                    ChokinChoriin = HitsuyoHaichisu - ChokinEiyoshi
                    ChoriinHosoku = If(ChokinChoriin < 0, 0, ChokinChoriin) - HiChokinEiyoshi
                    ' Index 1 reduced by any full-time surplus: surplus cooks (a negative
                    ' ChokinChoriin) and surplus nutritionists (a negative ChoriinHosoku).
                    ' Capacity 200 with 3 cooks and 1 nutritionist gives ChokinChoriin 1,
                    ' ChoriinHosoku 0 and ChokinChoriin2 1.
                    ChokinChoriin2 = HitsuyoHaichiChoriinCount(1) - If(ChokinChoriin > 0, 0, -ChokinChoriin) - If(ChoriinHosoku > 0, 0, -ChoriinHosoku)

                    If HiChokinChoriinGoeTime >= 1 Then '1人以上
                        Kyushoku142Count = 1
                    Else
                        Kyushoku142Count = 0
                    End If

                    Nutritionist142Count = NutritionistGoeTime
                    '週4または週2回以上勤務している非常勤栄養士数の調理員の余り分が0より大きい場合
                    Dim ChoriinHosoku2 As Decimal = 0

                    ' A part-time cook of 60 or more hours covers one remaining index-1 position.
                    ' The count of such nutritionists is subtracted after that, and the result
                    ' goes negative when nothing was left to cover.
                    ChoriinHosoku2 = If(ChokinChoriin2 < 0, 0, ChokinChoriin2) - Kyushoku142Count

                    If ChoriinHosoku2 > 0 Then
                        ChoriinHosoku2 = ChoriinHosoku2 - Nutritionist142Count
                    Else
                        ChoriinHosoku2 = -Nutritionist142Count
                    End If

                    ' Judge1 fails when the shortfall exceeds index 2, or when index-1 positions
                    ' stay uncovered. In the example above, with one 60-hour nutritionist and no
                    ' such cook, ChoriinHosoku2 becomes 1 - 1 = 0 and Judge1 holds.
                    If ChoriinHosoku - HitsuyoHaichiChoriinCount(2) > 0 OrElse ChoriinHosoku2 > 0 Then
                        IsHaichiJudge1 = False
                    Else
                        IsHaichiJudge1 = True
                    End If

                    If ChoriinHosoku > 0 Then
                        IsHaichiJudge2 = False
                    Else
                        IsHaichiJudge2 = True
                    End If

                    ' 配置 tiers by shortfall: a surplus of two; a surplus of one with enough
                    ' 60-hour part-timers (one is needed only when ChokinChoriin is not negative);
                    ' none left with one or two such part-timers, at least one of them a
                    ' nutritionist; or a remaining shortfall with a cook and nutritionist pair, or
                    ' two nutritionists.
                    If IsHaichiJudge1 AndAlso IsHaichiJudge2 <> False AndAlso ChoriinHosoku <= -2 Then
                        Haichi = "配置"
                    ElseIf IsHaichiJudge1 AndAlso IsHaichiJudge2 <> False AndAlso ChoriinHosoku <= -1 AndAlso (Kyushoku142Count + Nutritionist142Count >= If(ChokinChoriin >= 0, 1, 0)) Then
                        Haichi = "配置"

                    ElseIf IsHaichiJudge1 AndAlso IsHaichiJudge2 AndAlso ChoriinHosoku <= 0 Then
                        If Kyushoku142Count + Nutritionist142Count >= If(ChokinChoriin < 0, 1, 2) Then
                            If Nutritionist142Count >= 1 Then
                                Haichi = "配置"
                            End If
                        End If
                    ElseIf IsHaichiJudge1 AndAlso IsHaichiJudge2 = False Then
                        If Kyushoku142Count > 0 AndAlso Nutritionist142Count > 0 OrElse Kyushoku142Count = 0 AndAlso Nutritionist142Count > 1 Then
                            Haichi = "配置"
                        End If
                    End If
                    ' In the example above, only one 60-hour part-timer is present where two are
                    ' needed, so 配置 fails. The full-time nutritionist then gives 兼務, which returns
                    ' "2".
                    If IsHaichiJudge1 Then
                        If HiChokinEiyoshi > 0.5D OrElse Nutritionist142Count > 0 Then
                            Kengyo = "兼務"
                        End If
                    End If
                    If IsHaichiJudge1 AndAlso sBangouCount > 0 Then
                        Shokutaku = "嘱託"
                    End If

                End If

                ' Checked in priority order, so 配置 hides 兼務 and 兼務 hides 嘱託.
                If Haichi = "配置" Then
                    EiyoshiHaichiKeitai = "1"
                ElseIf Kengyo = "兼務" Then
                    EiyoshiHaichiKeitai = "2"
                ElseIf Shokutaku = "嘱託" Then
                    EiyoshiHaichiKeitai = "3"
                Else
                    EiyoshiHaichiKeitai = "0"
                End If

            Else
                EiyoshiHaichiKeitai = "0"
            End If
            Return EiyoshiHaichiKeitai
        Catch ex As Exception
            ' The error is logged with the base date and facility number, then shown to the user.
            ' "-1" is returned, and CHECK_EIYOSHI_HAICHI passes it on.
            OutDebugLog(strUser_Id & " 【CHECK_EIYOSHI_HAICHI】　対象年：" & iKijunDT & "　対象施設：" & iShisetsu_No & ex.Message, "")
            MessageBox.Show("栄養士の配置等の形態を求める処理でエラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return "-1"
        End Try
    End Function


    ''' <summary>
    ''' Returns four counts for a capacity band. Index 3 is the number of cooks to place, and
    ''' indexes 0–2 are the per-meal-category figures the caller uses as limits. The bands are
    ''' contiguous, so every integer, including zero or negative, falls into one.
    ''' </summary>
    Private Function GetChoriinHitsuyoHaichisu(ByVal iTeiinsu As Integer) As Integer()
        Dim autoCalc(3) As Integer
        '食事区分の設定によらず自動計算する
        '・食事区分が1食の場合
        '・食事区分が2食の場合
        '・食事区分が3食の場合
        Select Case iTeiinsu
            Case Is <= 40
                autoCalc(0) = 1  '食事区分１食以上
                autoCalc(1) = 0  '食事区分２食以上
                autoCalc(2) = 0  '食事区分３食以上
                autoCalc(3) = 1  '配置すべき調理員数
            Case 41 To 60
                autoCalc(0) = 2  '食事区分１食以上
                autoCalc(1) = 0  '食事区分２食以上
                autoCalc(2) = 0  '食事区分３食以上
                autoCalc(3) = 2  '配置すべき調理員数
            Case 61 To 150
                autoCalc(0) = 2  '食事区分１食以上
                autoCalc(1) = 0  '食事区分２食以上
                autoCalc(2) = 1  '食事区分３食以上
                autoCalc(3) = 3  '配置すべき調理員数
            Case 151 To 239
                autoCalc(0) = 2  '食事区分１食以上
                autoCalc(1) = 1  '食事区分２食以上
                autoCalc(2) = 2  '食事区分３食以上
                autoCalc(3) = 5  '配置すべき調理員数
            Case Is >= 240
                autoCalc(0) = 2  '食事区分１食以上
                autoCalc(1) = 1  '食事区分２食以上
                autoCalc(2) = 3  '食事区分３食以上
                autoCalc(3) = 6  '配置すべき調理員数
        End Select

        Return autoCalc
    End Function

    ''' <summary>
    ''' Returns the earliest yobi_06 for one staff member of one facility. When no row matches, the
    ''' value is NULL or unparseable, or an error occurs, it returns the default DateTime.
    ''' </summary>
    Friend Function GetFirstTekiyouStartOfShokuin(ShisetsuNo As String, ShokuinNo As String) As Date
        Dim connection As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim cmd As Npgsql.NpgsqlCommand = Nothing
        Dim r As Npgsql.NpgsqlDataReader = Nothing
        Dim sql As String
        sql = " SELECT MIN(YOBI_06) SHOKUIN_TEKIYOU_START "
        sql += " FROM M_SHOKUINJOHO "
        sql += " WHERE SHISETSU_NO  = :ShisetsuNo "
        sql += " AND SHOKUIN_NO  = :ShokuinNo; "

        Dim tekiyou_start_Str As String = ""
        Dim firstTekiyouStart As DateTime = Nothing
        Try
            connection.Open()
            cmd = New Npgsql.NpgsqlCommand(sql, connection)
            ' A Nothing argument is sent as an empty string.
            cmd.Parameters.Add(New Npgsql.NpgsqlParameter("ShisetsuNo", DbType.String)).Value = If(ShisetsuNo, "")
            cmd.Parameters.Add(New Npgsql.NpgsqlParameter("ShokuinNo", DbType.String)).Value = If(ShokuinNo, "")
            r = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

            ' MIN yields one row even when nothing matches; a NULL then turns into "" through
            ' ToString and is not parsed.
            If r.HasRows = True Then
                r.Read()
                tekiyou_start_Str = CStr(r("SHOKUIN_TEKIYOU_START").ToString())
                If tekiyou_start_Str <> "" Then
                    ' Parsing uses the current culture; on failure TryParse sets firstTekiyouStart
                    ' to the default value.
                    DateTime.TryParse(tekiyou_start_Str, firstTekiyouStart)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' The reader is closed first, then the command is disposed and the connection closed,
            ' so all three are released even after an error.
            If Not r Is Nothing Then
                r.Close()
            End If
            If Not cmd Is Nothing Then
                cmd.Dispose()
            End If
            connection.Close()
        End Try
        Return firstTekiyouStart
    End Function

End Module
