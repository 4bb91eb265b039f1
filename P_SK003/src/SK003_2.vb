''' <summary>
''' Loads the rows of a report that lists the children enrolled at one facility on a target date,
''' then either shows the report or ends the application when nothing matched. When the form loads
''' it opens one PostgreSQL connection through Npgsql. It then runs a SELECT that joins the child
''' and facility tables and filters by facility number, birth-date range for an age class, entry and
''' leaving dates, and the year-month validity windows of both records. If a single class is
''' selected the query runs once; if the class is "ALL" the same query runs six times, for classes 0
''' to 5, and the rows are appended in class order. Each reader row becomes 24 display strings added
''' to the first table of SK003_DS, which the report viewer draws from. All inputs are shared fields
''' of Module1 that must be set before this form loads.
''' </summary>
Public Class SK003_2
    Private Sub SK003_2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '対象データを取得
        Dim connection As New Npgsql.NpgsqlConnection(Module1.DBCONNECTION)
        ' Created here, before the Try, so the Finally block always has a command to dispose, even
        ' when an error happens before any query is built.
        Dim command As New Npgsql.NpgsqlCommand
        Dim dr As Npgsql.NpgsqlDataReader

        '変数宣言
        Dim strDtlSet(23) As String '「2. 行に設定する項目」
        Dim strSql As System.Text.StringBuilder   'SQL文

        ' Filled by Get_SeinenDateRange for the chosen class: element 0 is used as the lower bound
        ' on birth date and element 1 as the upper bound.
        Dim strSeinenDateRange() As String
        Dim strClass As String

        Try
            connection.Open()

            '「2. 行に設定する項目」の初期化
            For i As Integer = 0 To 23
                ' The 24 slots (indexes 0 to 23) match the 24 columns passed to Rows.Add, and the
                ' same array is reused for every row, so each slot is reassigned for each row.
                strDtlSet(i) = ""
            Next i

            'SQL文の作成
            strSql = New System.Text.StringBuilder
            ' Class values are compared as full-width digits, so strClass must hold "０" to "５" or
            ' "ALL" for the Case labels below to match.
            If Module1.strClass <> "ALL" Then   'クラスの指定がある場合

                'SQLに渡す生年月日の範囲を取得
                strSeinenDateRange = Module1.Get_SeinenDateRange(Module1.strTaishouYMD, Module1.strClass)

                strSql.Append("SELECT * ")
                strSql.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                strSql.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")
                'クラスごとのSQL
                '生年月日の範囲を指定
                Select Case Module1.strClass
                    ' The youngest class ("０") gets only a lower birth-date bound and the oldest
                    ' ("５") only an upper one, so children born after or before those ranges still
                    ' fall into the end classes; classes 1 to 4 get both bounds.
                    Case "０"
                        strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strSeinenDateRange(0) & "' ")

                    Case "５"
                        strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strSeinenDateRange(1) & "' ")

                    Case Else
                        strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strSeinenDateRange(0) & "' ")
                        strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strSeinenDateRange(1) & "' ")
                End Select
                ' Computes the last day of the target month: subtracting Day−1 days gives the 1st,
                ' adding a month gives the 1st of the next month, and subtracting a day gives the
                ' month end. For example, the 15th of a 30-day month goes to the 1st, then the
                ' next month's 1st, then the 30th. Children who enter at any point in the target
                ' month are therefore included.
                strSql.Append("AND NYUSHO_DATE <= '" & CDate(Module1.strTaishouYMD).AddDays(0 - (CDate(Module1.strTaishouYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")
                ' Mid(…,1,8) keeps "yyyy/MM/" and "01" is appended to get the first of the target
                ' month, so strTaishouYMD must be zero-padded yyyy/MM/dd. A null leaving date is
                ' replaced with a far-future value so that children still enrolled pass the test.
                strSql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(Module1.strTaishouYMD, 1, 8) & "01' ")
                strSql.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")

                ' The NINTEI_KBN '1' restriction applies only to the four listed facility types;
                ' any other type gets no certification filter.
                Select Case Module1.strShisetsuSbt
                    Case "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                        strSql.Append("AND J.NINTEI_KBN IN ('1') ")
                End Select

                ' The year-month key yyyyMM is built from characters 1–4 and 6–7 of the target
                ' date. Each record must satisfy start ≤ key ≤ end, and a null end is treated as
                ' open through '999812'.
                strSql.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                strSql.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                strSql.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                strSql.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                ' strSort 0 orders by kana name within each certification class; any other value
                ' orders by birth date.
                If Module1.strSort = 0 Then
                    strSql.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME")
                Else
                    strSql.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE")
                End If
                command = New Npgsql.NpgsqlCommand(strSql.ToString, connection)
                ' The facility number is the only bound parameter; Nothing is replaced with "" so
                ' the parameter always carries a value.
                command.Parameters.AddWithValue("@SHISETSU_NO", If(Module1.strShisetsuCd, ""))
                dr = command.ExecuteReader()
                Do While dr.Read()

                    ' Set as soon as any row is read; it is checked only after all queries finish,
                    ' to choose between the "no data" message and the report.
                    intDataFlg = 1

                    '「2. 行に設定する項目」の設定
                    Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP")
                    ' With the Japanese calendar on a ja-JP culture, "gg" produces the era name
                    ' and "y" the year within the era, so the header date is printed in era form
                    ' followed by "現在".
                    cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                    strDtlSet(0) = CDate(Module1.strTaishouYMD).ToString("ggy'年'M月d日", cultureInfo) & "現在"    '作成日付
                    strDtlSet(1) = Module1.strShisetsuSbt   '施設種別
                    strDtlSet(2) = Module1.strShisetsuCd    '施設CD
                    strDtlSet(3) = Module1.strShisetsuNm    '施設名漢字
                    strDtlSet(4) = Module1.DSet("022001", dr.Item("NINTEI_KBN").ToString, 2)    '認定区分名称
                    ' In this branch the class age comes from the selected class, so it is the
                    ' same for every row.
                    strClass = Module1.getClassNenrei(Module1.strClass) 'クラス年齢を取得
                    strDtlSet(5) = Module1.DSet("SK0001", strClass, 0) 'クラス年齢
                    strDtlSet(6) = dr.Item("JIDOU_KANA_NAME").ToString  '児童氏名カナ
                    strDtlSet(7) = dr.Item("JIDOU_NAME").ToString   '児童氏名漢字
                    strDtlSet(8) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("JIDOU_SEINEN_DATE").ToString)))   '生年月日
                    ' Subtracts birth yyyyMMdd from target yyyyMMdd as integers, divides by 10000
                    ' and floors the result. For example, a difference of 49999 gives 4 and a
                    ' difference of 50000 gives 5, so the birthday itself counts as a full year.
                    ' The birth-date text must hold year, month and day at characters 1–4, 6–7 and
                    ' 9–10. The result is shown in full-width digits.
                    strDtlSet(9) = StrConv(Math.Floor((Integer.Parse(CDate(Module1.strTaishouYMD).ToString("yyyyMMdd")) - Integer.Parse(Mid(dr.Item("JIDOU_SEINEN_DATE").ToString, 1, 4) & Mid(dr.Item("JIDOU_SEINEN_DATE").ToString, 6, 2) & Mid(dr.Item("JIDOU_SEINEN_DATE").ToString, 9, 2))) / 10000), VbStrConv.Wide) & "歳" '満年齢
                    strDtlSet(10) = dr.Item("JIDOU_HOGOSHA_KANA_NAME").ToString 'フリガナ
                    strDtlSet(11) = dr.Item("JIDOU_HOGOSHANAME").ToString  '保護者氏名
                    ' The two address parts are joined with a full-width space.
                    strDtlSet(12) = dr.Item("JIDOU_ADDRESS1").ToString & "　" & dr.Item("JIDOU_ADDRESS2").ToString   '住所
                    strDtlSet(13) = dr.Item("NINTEISHO_NO").ToString   '受給者証番号
                    ' The start date is converted unconditionally; CDate throws on empty text,
                    ' which sends the whole load to the Catch block.
                    strDtlSet(14) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("NINTEIYUKOU_START").ToString))) & " ～"   '認定有効期間
                    ' A null column's ToString gives "", so optional end dates come out as blank
                    ' cells instead of going through CDate.
                    If dr.Item("NINTEIYUKOU_END").ToString <> "" Then
                        strDtlSet(15) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("NINTEIYUKOU_END").ToString))) '認定有効期間
                    Else
                        strDtlSet(15) = "" '認定有効期間
                    End If
                    strDtlSet(16) = Module1.DSet("022036", dr.Item("FUTAN_KBN").ToString, 2) '負担区分
                    ' The amount text passes through Module1.KinGakuChk before the yen suffix is
                    ' appended.
                    strDtlSet(17) = Module1.KinGakuChk(dr.Item("RIYOUSHAFUTANGAKU").ToString) & " 円" '利用者負担額
                    ' Start and end of this period are tested separately, so either can be blank
                    ' while the other is shown.
                    If dr.Item("HOSOKUTEKIYOU_START").ToString <> "" Then
                        strDtlSet(18) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("HOSOKUTEKIYOU_START").ToString))) & " ～" '地域区分加算
                    Else
                        strDtlSet(18) = "" '地域区分加算
                    End If
                    If dr.Item("HOSOKUTEKIYOU_END").ToString <> "" Then
                        strDtlSet(19) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("HOSOKUTEKIYOU_END").ToString))) '保育標準時間認定の適用終了
                    Else
                        strDtlSet(19) = "" '保育標準時間認定の適用終了
                    End If
                    strDtlSet(20) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("NYUSHO_DATE").ToString))) & " ～" '入所年月日
                    ' A child still enrolled has no leaving date, and this cell is left blank.
                    If dr.Item("TAISHO_DATE").ToString <> "" Then
                        strDtlSet(21) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("TAISHO_DATE").ToString))) '退所年月日
                    Else
                        strDtlSet(21) = "" '退所年月日
                    End If
                    strDtlSet(22) = "" '措置年月日日
                    ' The last two columns are always blank in this report. The order of strDtlSet
                    ' values in Rows.Add must follow the column order of SK003_DS.Tables(0).
                    strDtlSet(23) = "" '措置期間満了日

                    'データセットに値を設定
                    Me.SK003_DS.Tables(0).Rows.Add(strDtlSet(0),
                                           strDtlSet(1),
                                           strDtlSet(2),
                                           strDtlSet(3),
                                           strDtlSet(4),
                                           strDtlSet(5),
                                           strDtlSet(6),
                                           strDtlSet(7),
                                           strDtlSet(8),
                                           strDtlSet(9),
                                           strDtlSet(10),
                                           strDtlSet(11),
                                           strDtlSet(12),
                                           strDtlSet(13),
                                           strDtlSet(14),
                                           strDtlSet(15),
                                           strDtlSet(16),
                                           strDtlSet(17),
                                           strDtlSet(18),
                                           strDtlSet(19),
                                           strDtlSet(20),
                                           strDtlSet(21),
                                           strDtlSet(22),
                                           strDtlSet(23))

                Loop
                ' Closing the reader releases the connection before the Finally block; Npgsql
                ' allows only one open reader per connection.
                command.Dispose()
                dr.Close()
            Else '「０歳」～「５歳」の場合に実行する処理
                ' The "ALL" path repeats the single-class query for each class so that the rows
                ' come out grouped by class from 0 to 5.
                Dim j As Integer
                ' StrConv(j, Wide) turns 0 to 5 into the full-width digits that
                ' Get_SeinenDateRange, the Case labels and getClassNenrei expect in the
                ' single-class path.
                For j = 0 To 5

                    'SQLに渡す生年月日の範囲を取得
                    strSeinenDateRange = Module1.Get_SeinenDateRange(Module1.strTaishouYMD, StrConv(j, VbStrConv.Wide))

                    ' A new builder is needed on each pass; otherwise the previous class's SQL
                    ' would stay in front of the new statement.
                    strSql = New System.Text.StringBuilder
                    strSql.Append("SELECT * ")
                    strSql.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                    strSql.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")
                    'クラスごとのSQL
                    '生年月日の範囲を指定
                    Select Case StrConv(j, VbStrConv.Wide)
                        Case "０"
                            strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strSeinenDateRange(0) & "' ")

                        Case "５"
                            strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strSeinenDateRange(1) & "' ")

                        Case Else
                            strSql.Append("AND JIDOU_SEINEN_DATE >= '" & strSeinenDateRange(0) & "' ")
                            strSql.Append("AND JIDOU_SEINEN_DATE <= '" & strSeinenDateRange(1) & "' ")
                    End Select
                    ' These date and validity filters duplicate those of the single-class query; a
                    ' change to one must be made in both.
                    strSql.Append("AND NYUSHO_DATE <= '" & CDate(Module1.strTaishouYMD).AddDays(0 - (CDate(Module1.strTaishouYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")
                    strSql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(Module1.strTaishouYMD, 1, 8) & "01' ")
                    strSql.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")

                    Select Case Module1.strShisetsuSbt
                        Case "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                            strSql.Append("AND J.NINTEI_KBN IN ('1') ")
                    End Select

                    strSql.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                    strSql.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                    strSql.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                    strSql.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(Module1.strTaishouYMD, 1, 4) & Mid(Module1.strTaishouYMD, 6, 2) & "' ")
                    If Module1.strSort = 0 Then
                        strSql.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME")
                    Else
                        strSql.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE")
                    End If
                    command = New Npgsql.NpgsqlCommand(strSql.ToString, connection)
                    command.Parameters.AddWithValue("@SHISETSU_NO", If(Module1.strShisetsuCd, ""))
                    ' Opening a new reader here works only because the previous pass closed its
                    ' reader below.
                    dr = command.ExecuteReader()
                    Do While dr.Read()

                        intDataFlg = 1

                        '「2. 行に設定する項目」の設定
                        Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP")
                        cultureInfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                        strDtlSet(0) = CDate(Module1.strTaishouYMD).ToString("ggy'年'M月d日", cultureInfo) & "現在"    '作成日付
                        strDtlSet(1) = Module1.strShisetsuSbt   '施設種別
                        strDtlSet(2) = Module1.strShisetsuCd    '施設CD
                        strDtlSet(3) = Module1.strShisetsuNm    '施設名漢字
                        strDtlSet(4) = Module1.DSet("022001", dr.Item("NINTEI_KBN").ToString, 2)    '認定区分名称
                        ' The class age comes from the loop index, so rows from each pass are
                        ' labelled with that pass's class.
                        strClass = Module1.getClassNenrei(StrConv(j, VbStrConv.Wide)) 'クラス年齢を取得
                        strDtlSet(5) = Module1.DSet("SK0001", strClass, 0) 'クラス年齢
                        strDtlSet(6) = dr.Item("JIDOU_KANA_NAME").ToString  '児童氏名カナ
                        strDtlSet(7) = dr.Item("JIDOU_NAME").ToString   '児童氏名漢字
                        strDtlSet(8) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("JIDOU_SEINEN_DATE").ToString)))   '生年月日
                        strDtlSet(9) = StrConv(Math.Floor((Integer.Parse(CDate(Module1.strTaishouYMD).ToString("yyyyMMdd")) - Integer.Parse(Mid(dr.Item("JIDOU_SEINEN_DATE").ToString, 1, 4) & Mid(dr.Item("JIDOU_SEINEN_DATE").ToString, 6, 2) & Mid(dr.Item("JIDOU_SEINEN_DATE").ToString, 9, 2))) / 10000), VbStrConv.Wide) & "歳" '満年齢
                        strDtlSet(10) = dr.Item("JIDOU_HOGOSHA_KANA_NAME").ToString 'フリガナ
                        strDtlSet(11) = dr.Item("JIDOU_HOGOSHANAME").ToString  '保護者氏名
                        strDtlSet(12) = dr.Item("JIDOU_ADDRESS1").ToString & "　" & dr.Item("JIDOU_ADDRESS2").ToString   '住所
                        strDtlSet(13) = dr.Item("NINTEISHO_NO").ToString   '受給者証番号
                        strDtlSet(14) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("NINTEIYUKOU_START").ToString))) & " ～"   '認定有効期間
                        If dr.Item("NINTEIYUKOU_END").ToString <> "" Then
                            strDtlSet(15) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("NINTEIYUKOU_END").ToString))) '認定有効期間
                        Else
                            strDtlSet(15) = "" '認定有効期間
                        End If
                        strDtlSet(16) = Module1.DSet("022036", dr.Item("FUTAN_KBN").ToString, 2) '負担区分
                        strDtlSet(17) = Module1.KinGakuChk(dr.Item("RIYOUSHAFUTANGAKU").ToString) & " 円" '利用者負担額
                        If dr.Item("HOSOKUTEKIYOU_START").ToString <> "" Then
                            strDtlSet(18) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("HOSOKUTEKIYOU_START").ToString))) & " ～" '地域区分加算
                        Else
                            strDtlSet(18) = "" '地域区分加算
                        End If
                        If dr.Item("HOSOKUTEKIYOU_END").ToString <> "" Then
                            strDtlSet(19) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("HOSOKUTEKIYOU_END").ToString))) '保育標準時間認定の適用終了
                        Else
                            strDtlSet(19) = "" '保育標準時間認定の適用終了
                        End If
                        strDtlSet(20) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("NYUSHO_DATE").ToString))) & " ～" '入所年月日
                        If dr.Item("TAISHO_DATE").ToString <> "" Then
                            strDtlSet(21) = Module1.normalizeYMD(Module1.WesternToJapaneseDate(CDate(dr.Item("TAISHO_DATE").ToString))) '退所年月日
                        Else
                            strDtlSet(21) = "" '退所年月日
                        End If
                        strDtlSet(22) = "" '措置年月日日
                        strDtlSet(23) = "" '措置期間満了日

                        'データセットに値を設定
                        Me.SK003_DS.Tables(0).Rows.Add(strDtlSet(0),
                                               strDtlSet(1),
                                               strDtlSet(2),
                                               strDtlSet(3),
                                               strDtlSet(4),
                                               strDtlSet(5),
                                               strDtlSet(6),
                                               strDtlSet(7),
                                               strDtlSet(8),
                                               strDtlSet(9),
                                               strDtlSet(10),
                                               strDtlSet(11),
                                               strDtlSet(12),
                                               strDtlSet(13),
                                               strDtlSet(14),
                                               strDtlSet(15),
                                               strDtlSet(16),
                                               strDtlSet(17),
                                               strDtlSet(18),
                                               strDtlSet(19),
                                               strDtlSet(20),
                                               strDtlSet(21),
                                               strDtlSet(22),
                                               strDtlSet(23))

                    Loop
                    ' The reader must be closed before the next pass runs ExecuteReader on the
                    ' same connection.
                    command.Dispose()
                    dr.Close()
                Next j
            End If

            ' When no query returned a row, the message is shown and Application.Exit ends the
            ' whole application. Otherwise RefreshReport renders the viewer from the rows added to
            ' SK003_DS.
            If Module1.intDataFlg = 0 Then
                MsgBox("対象データがありません。", vbOKOnly + MsgBoxStyle.Information, "情報")
                Application.Exit()
            Else
                'レポート出力
                Me.rvSK003_2.RefreshReport()
            End If

        Catch ex As Exception
            ' Any failure in building SQL, reading or converting a value lands here. Rows already
            ' added stay in the table, but the report is not refreshed and the form stays open.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on error alike, so the last command is disposed and the single
            ' connection is always closed.
            command.Dispose()
            connection.Close()
        End Try
    End Sub
End Class
