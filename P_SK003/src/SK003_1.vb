' Loads one facility's children from PostgreSQL when the form opens. It turns each matching row
' into 25 display strings, adds them to the first table of SK003_DS and then refreshes the report
' viewer rvSK003_1. The filters come from shared values (strClass, strTaishouYMD, strShisetsuCd,
' strShisetsuSbt, strShisetsuNm, strSort), which must be set before the form loads. strTaishouYMD
' must be in yyyy/MM/dd form for the Mid slices to work. When strClass is "ALL", the same query
' and row mapping run once for each class from ０ to ５, so the table fills class by class.
' intDataFlg records whether any row was read, which decides between showing the report and
' closing the application.
Imports Npgsql

Public Class SK003_1
    
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'PostgreSQLへの接続を行う 
        Dim Conn As New NpgsqlConnection(DBCONNECTION)
        ' Comm starts as an empty command so that the Dispose in Finally has an object even when
        ' Open throws before any query is built.
        Dim Comm As New NpgsqlCommand

        Try
            Conn.Open()

            Dim Reader As NpgsqlDataReader
            ' One 25-slot buffer (indexes 0 to 24) is reused for every row, and each slot is
            ' overwritten per row, including 18, 19, 22 and 23, which are always set blank.
            Dim strOutData(24) As String
            For i As Integer = 0 To 24
                strOutData(i) = ""
            Next
            Dim sb As New Text.StringBuilder

            ' A single class runs one query, while "ALL" takes the Else branch and loops over six
            ' classes.
            If strClass <> "ALL" Then
                ' Element 0 of the returned array is used as the lower bound and element 1 as the
                ' upper bound on JIDOU_SEINEN_DATE.
                Dim strYMD() As String = Get_SeinenDateRange(strTaishouYMD, strClass)
                sb.Append("SELECT * ")
                sb.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                sb.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")
                ' Class values are full-width digits: "０" gets only a lower bound, "５" only an
                ' upper bound, and every other class is bounded on both sides.
                Select Case strClass
                    Case "０"
                        sb.Append("AND JIDOU_SEINEN_DATE >= '" & strYMD(0) & "' ")

                    Case "５"
                        sb.Append("AND JIDOU_SEINEN_DATE <= '" & strYMD(1) & "' ")

                    Case Else
                        sb.Append("AND JIDOU_SEINEN_DATE >= '" & strYMD(0) & "' ")
                        sb.Append("AND JIDOU_SEINEN_DATE <= '" & strYMD(1) & "' ")
                End Select
                ' Builds the last day of the reference month: for a day-15 date, AddDays(-14)
                ' moves to day 1, AddMonths(1) to day 1 of the next month, and AddDays(-1) back to
                ' the month's last day, so children admitted at any point in that month match.
                sb.Append("AND NYUSHO_DATE <= '" & CDate(strTaishouYMD).AddDays(0 - (CDate(strTaishouYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")
                ' The first eight characters ("yyyy/MM/") plus "01" give the first day of the
                ' month, and a null TAISHO_DATE is replaced by a far-future value so children
                ' still enrolled always pass.
                sb.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strTaishouYMD, 1, 8) & "01' ")
                sb.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")
                ' For the four 認定こども園 facility types only NINTEI_KBN '2' and '3' are kept; other
                ' facility types get no such filter.
                Select Case strShisetsuSbt
                    Case "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                        sb.Append("AND J.NINTEI_KBN IN ('2','3') ")
                End Select
                ' Mid(1,4) & Mid(6,2) turns yyyy/MM/dd into yyyyMM (2024/04/15 gives 202404),
                ' which is compared as text against the validity columns; a null end is read as
                ' 999812 so open-ended periods match.
                sb.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                sb.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                sb.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                sb.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                ' strSort 0 orders by kana name and any other value by birth date, with NINTEI_KBN
                ' always the first sort key.
                If strSort = 0 Then
                    sb.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME")
                Else
                    sb.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE")
                End If
                Comm = New NpgsqlCommand(sb.ToString, Conn)
                ' Only the facility number is passed as a parameter; the other filter values are
                ' written into the SQL text itself.
                Comm.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuCd)
                Reader = Comm.ExecuteReader
                Do While Reader.Read
                    ' Any row read marks that data exists, and this flag is checked only after all
                    ' queries have run.
                    intDataFlg = 1
                    ' The ja-JP culture with JapaneseCalendar makes "gg" print the era name and
                    ' "y" the year within the era for the heading in slot 0.
                    Dim cultureJp As New Globalization.CultureInfo("ja-JP")
                    cultureJp.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                    strOutData(0) = CDate(strTaishouYMD).ToString("ggy'年'M月d日", cultureJp) & "現在"
                    strOutData(1) = strShisetsuSbt                                                          '施設種別
                    strOutData(2) = strShisetsuCd                                                           '施設コード
                    strOutData(3) = strShisetsuNm                                                           '施設名
                    strOutData(4) = DSet("022001", Reader("NINTEI_KBN").ToString, 2)                        '認定区分
                    ' The class code is mapped first and then passed to DSet with table id SK0001
                    ' to get the class label.
                    Dim strClass1 As String = getClassNenrei(strClass)
                    strOutData(5) = DSet("SK0001", strClass1, 0)
                    strOutData(6) = Reader("JIDOU_KANA_NAME").ToString                                      '児童カナ氏名
                    strOutData(7) = Reader("JIDOU_NAME").ToString                                           '児童氏名
                    strOutData(8) = normalizeYMD(WesternToJapaneseDate((CDate(Reader("JIDOU_SEINEN_DATE").ToString))))                       '生年月
                    ' Age in whole years: both dates become yyyyMMdd integers, and the difference
                    ' is divided by 10000 and floored; 20240401 − 20200615 = 39786 gives 3, since
                    ' the birthday has not yet come that year, and the number is widened to
                    ' full-width digits before 歳.
                    strOutData(9) = StrConv(Math.Floor((Integer.Parse(CDate(strTaishouYMD).ToString("yyyyMMdd")) - Integer.Parse(Mid(Reader("JIDOU_SEINEN_DATE").ToString, 1, 4) & Mid(Reader("JIDOU_SEINEN_DATE").ToString, 6, 2) & Mid(Reader("JIDOU_SEINEN_DATE").ToString, 9, 2))) / 10000), VbStrConv.Wide, 0) & "歳"
                    strOutData(10) = Reader("JIDOU_HOGOSHA_KANA_NAME").ToString                             '保護者氏名
                    strOutData(11) = Reader("JIDOU_HOGOSHANAME").ToString
                    strOutData(12) = Reader("JIDOU_ADDRESS1").ToString & "　" & Reader("JIDOU_ADDRESS2").ToString   '児童住所
                    strOutData(13) = Reader("NINTEISHO_NO").ToString                                        '認定証交付番号
                    strOutData(14) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("NINTEIYUKOU_START").ToString))) & " ～"    '認定有効期間開始
                    ' A null end date reads as an empty string, so the slot stays blank instead of
                    ' CDate failing on it.
                    If Reader("NINTEIYUKOU_END").ToString <> "" Then        '認定有効期間終了
                        strOutData(15) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("NINTEIYUKOU_END").ToString)))
                    Else
                        strOutData(15) = ""
                    End If
                    strOutData(16) = DSet("SK0010", Reader("FUTAN_KBN_KUNI").ToString, 1)                   '負担区分（国基準）
                    strOutData(17) = DSet("020422", Reader("HOIKUHITSUYORYO_KBN").ToString, 1)              '保育必要量区分
                    strOutData(18) = ""
                    strOutData(19) = ""
                    strOutData(20) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("NYUSHO_DATE").ToString))) & " ～"                      '入所期間開始
                    If Reader("TAISHO_DATE").ToString <> "" Then            '入所期間終了
                        strOutData(21) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("TAISHO_DATE").ToString)))
                    Else
                        strOutData(21) = ""
                    End If
                    strOutData(22) = ""
                    strOutData(23) = ""
                    strOutData(24) = DSet("020407", Reader("KASANRITSU").ToString, 3)                       '加算率
                    ' The 25 values are added by position, so their order must match the column
                    ' order of SK003_DS.Tables(0).
                    SK003_DS.Tables(0).Rows.Add(strOutData(0), strOutData(1), strOutData(2), strOutData(3), strOutData(4), _
                                               strOutData(5), strOutData(6), strOutData(7), strOutData(8), _
                                               strOutData(9), strOutData(10), strOutData(11), strOutData(12), _
                                               strOutData(13), strOutData(14), strOutData(15), strOutData(16), _
                                               strOutData(17), strOutData(18), strOutData(19), strOutData(20), _
                                               strOutData(21), strOutData(22), strOutData(23), strOutData(24))
                Loop
                Comm.Dispose()
                ' The reader is closed once its rows are consumed; no further query follows in the
                ' single-class path.
                Reader.Close()
            Else                                        '年齢混合
                ' Runs the same query and mapping as the single-class branch once per class, so
                ' rows for ０ are added first, then １ and so on, each class sorted on its own.
                For iType_Cnt As Integer = 0 To 5
                    ' The counter is widened (0 becomes "０") so it matches the full-width class
                    ' codes used here and in the Select Case below.
                    Dim strYMD() As String = Get_SeinenDateRange(strTaishouYMD, StrConv(CStr(iType_Cnt), VbStrConv.Wide, 0))
                    ' A fresh builder per pass keeps the previous class's SQL from being prefixed
                    ' to this one.
                    sb = New Text.StringBuilder

                    sb.Append("SELECT * ")
                    sb.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                    sb.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")
                    Select Case StrConv(CStr(iType_Cnt), VbStrConv.Wide, 0)
                        Case "０"
                            sb.Append("AND JIDOU_SEINEN_DATE >= '" & strYMD(0) & "' ")

                        Case "５"
                            sb.Append("AND JIDOU_SEINEN_DATE <= '" & strYMD(1) & "' ")

                        Case Else
                            sb.Append("AND JIDOU_SEINEN_DATE >= '" & strYMD(0) & "' ")
                            sb.Append("AND JIDOU_SEINEN_DATE <= '" & strYMD(1) & "' ")
                    End Select
                    sb.Append("AND NYUSHO_DATE <= '" & CDate(strTaishouYMD).AddDays(0 - (CDate(strTaishouYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")
                    sb.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strTaishouYMD, 1, 8) & "01' ")
                    sb.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")
                    Select Case strShisetsuSbt
                        Case "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                            sb.Append("AND J.NINTEI_KBN IN ('2','3') ")
                    End Select
                    sb.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                    sb.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                    sb.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                    sb.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strTaishouYMD, 1, 4) & Mid(strTaishouYMD, 6, 2) & "' ")
                    If strSort = 0 Then
                        sb.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME")
                    Else
                        sb.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE")
                    End If
                    Comm = New NpgsqlCommand(sb.ToString, Conn)
                    Comm.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuCd)
                    Reader = Comm.ExecuteReader
                    Do While Reader.Read
                        intDataFlg = 1
                        Dim cultureJp As New Globalization.CultureInfo("ja-JP")
                        cultureJp.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()
                        strOutData(0) = CDate(strTaishouYMD).ToString("ggy'年'M月d日", cultureJp) & "現在"
                        strOutData(1) = strShisetsuSbt                                                          '施設種別
                        strOutData(2) = strShisetsuCd                                                           '施設コード
                        strOutData(3) = strShisetsuNm                                                           '施設名
                        strOutData(4) = DSet("022001", Reader("NINTEI_KBN").ToString, 2)                        '認定区分
                        ' The label comes from the loop's class rather than strClass, which holds
                        ' "ALL" in this branch.
                        Dim strClass1 As String = getClassNenrei(StrConv(CStr(iType_Cnt), VbStrConv.Wide, 0))
                        strOutData(5) = DSet("SK0001", strClass1, 0)
                        strOutData(6) = Reader("JIDOU_KANA_NAME").ToString                                      '児童カナ氏名
                        strOutData(7) = Reader("JIDOU_NAME").ToString                                           '児童氏名
                        strOutData(8) = normalizeYMD(WesternToJapaneseDate((CDate(Reader("JIDOU_SEINEN_DATE").ToString))))                       '生年月
                        strOutData(9) = StrConv(Math.Floor((Integer.Parse(CDate(strTaishouYMD).ToString("yyyyMMdd")) - Integer.Parse(Mid(Reader("JIDOU_SEINEN_DATE").ToString, 1, 4) & Mid(Reader("JIDOU_SEINEN_DATE").ToString, 6, 2) & Mid(Reader("JIDOU_SEINEN_DATE").ToString, 9, 2))) / 10000), VbStrConv.Wide, 0) & "歳"
                        strOutData(10) = Reader("JIDOU_HOGOSHA_KANA_NAME").ToString                             '保護者氏名
                        strOutData(11) = Reader("JIDOU_HOGOSHANAME").ToString
                        strOutData(12) = Reader("JIDOU_ADDRESS1").ToString & "　" & Reader("JIDOU_ADDRESS2").ToString   '児童住所
                        strOutData(13) = Reader("NINTEISHO_NO").ToString                                        '認定証交付番号
                        strOutData(14) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("NINTEIYUKOU_START").ToString))) & " ～"    '認定有効期間開始
                        If Reader("NINTEIYUKOU_END").ToString <> "" Then        '認定有効期間終了
                            strOutData(15) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("NINTEIYUKOU_END").ToString)))
                        Else
                            strOutData(15) = ""
                        End If
                        strOutData(16) = DSet("SK0010", Reader("FUTAN_KBN_KUNI").ToString, 1)                   '負担区分（国基準）
                        strOutData(17) = DSet("020422", Reader("HOIKUHITSUYORYO_KBN").ToString, 1)              '保育必要量区分
                        strOutData(18) = ""
                        strOutData(19) = ""
                        strOutData(20) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("NYUSHO_DATE").ToString))) & " ～"                      '入所期間開始
                        If Reader("TAISHO_DATE").ToString <> "" Then            '入所期間終了
                            strOutData(21) = normalizeYMD(WesternToJapaneseDate(CDate(Reader("TAISHO_DATE").ToString)))
                        Else
                            strOutData(21) = ""
                        End If
                        strOutData(22) = ""
                        strOutData(23) = ""
                        strOutData(24) = DSet("020407", Reader("KASANRITSU").ToString, 3)                       '加算率
                        SK003_DS.Tables(0).Rows.Add(strOutData(0), strOutData(1), strOutData(2), strOutData(3), strOutData(4), _
                                                   strOutData(5), strOutData(6), strOutData(7), strOutData(8), _
                                                   strOutData(9), strOutData(10), strOutData(11), strOutData(12), _
                                                   strOutData(13), strOutData(14), strOutData(15), strOutData(16), _
                                                   strOutData(17), strOutData(18), strOutData(19), strOutData(20), _
                                                   strOutData(21), strOutData(22), strOutData(23), strOutData(24))
                    Loop
                    Comm.Dispose()
                    ' Closing each reader before the next pass lets the next ExecuteReader run on
                    ' the same open connection.
                    Reader.Close()
                Next
            End If

            ' If no query returned a row, the user is told and the application exits without
            ' showing the report.
            If intDataFlg = 0 Then
                MsgBox("対象データがありません。", MsgBoxStyle.Information, "情報")
                Application.Exit()
            Else
                Me.rvSK003_1.RefreshReport()
            End If

        Catch ex As Exception
            ' On any failure the error text is shown and the report is not refreshed; rows added
            ' before the failure stay in the table.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on both success and failure, and this is where the shared connection is closed.
            Comm.Dispose()
            Conn.Close()
        End Try
    End Sub
End Class
