' Counts a facility's open days in a billing month from the m_calendar table. Every function turns
' the reference date into a yyyymm string and builds the same query on facility, year, month,
' gou_kbn and bunen_kbn. Each row carries one column per day, day01 to day31. Get_calendar_Info
' only loads the matching rows into the caller's DataSet. getKaishoNissu and getRiyouNissuGaisan
' fill a per-day 1/0 array and count open days between the first and last open day.
' getRiyouNissuGaisan can narrow that span using an admission date or a discharge date.
Option Explicit On

Module マスタカレンダー
    ''' <summary>
    ''' Appends the query result as table "FZカレンダー" to the DataSet the caller passes in, so the
    ''' caller owns the data afterwards. Fill opens and closes the closed connection on its own.
    ''' Query errors propagate as exceptions, since the function has no Try block.
    ''' </summary>
    Public Function Get_calendar_Info(ByVal iKijunDT As String, ByVal iSHISETSU_NO As String, ByVal iNINTEI_KBN As String, ByVal iBUNEN_KBN As Integer, ByRef npgDataSet_c As DataSet) As Boolean

        Const iKIJUN_NISSU_MAX = 31 '暦日数  

        ' The passed value is replaced by 1 here, so every query filters on bunen_kbn '1' whatever
        ' the caller sends.
        iBUNEN_KBN = 1 '暫定

        Dim i_cal_kai(iKIJUN_NISSU_MAX) As Integer '各日の開所判定(１：開所、０：休所)

        ' A slash-separated date such as "2017/07/14" becomes "201707" by taking the year and the
        ' two characters after the first slash. A six-character yyyymm value passes through
        ' unchanged.
        If iKijunDT.Length > 6 Then  'H29/7/14 add 日付がyyyy/mm/ddの形式で来た場合に、ここで処理するように修正。既存処理でエラーになるため。
            iKijunDT = iKijunDT.Substring(0, 4) + iKijunDT.Substring(5, 2)
        End If

        Dim sSQL_1 As String = ""
        sSQL_1 = sSQL_1 + " SELECT "
        sSQL_1 = sSQL_1 + "  *"
        sSQL_1 = sSQL_1 + " FROM"
        sSQL_1 = sSQL_1 + "  m_calendar"
        sSQL_1 = sSQL_1 + " where "
        sSQL_1 = sSQL_1 + "    shisetsu_no ='" & Replace(iSHISETSU_NO, "'", "''") & "'"
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    calendar_year ='" & Replace(iKijunDT.Substring(0, 4), "'", "''") & "'"
        sSQL_1 = sSQL_1 + " and "
        ' Val drops the leading zero, so month "07" is sent as '7'. The stored calendar_month is
        ' therefore matched without padding.
        sSQL_1 = sSQL_1 + "    calendar_month ='" & Val(iKijunDT.Substring(4, 2)) & "'"
        ' Any iNINTEI_KBN other than "1", including an empty string, selects gou_kbn '2'.
        If iNINTEI_KBN = "1" Then
            sSQL_1 = sSQL_1 + " and "
            sSQL_1 = sSQL_1 + "    gou_kbn ='1'"
        Else
            sSQL_1 = sSQL_1 + " and "
            sSQL_1 = sSQL_1 + "    gou_kbn ='2'"
        End If
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    bunen_kbn ='" & iBUNEN_KBN & "'"


        Dim cnT_C As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim dbType_c As New Npgsql.NpgsqlCommand

        Dim oDataSet_c As New DataSet
        Dim adapter_c = New Npgsql.NpgsqlDataAdapter(sSQL_1, cnT_C)
        adapter_c.Fill(npgDataSet_c, "FZカレンダー")


        ' Always returns True when it finishes. Failures surface only as thrown exceptions.
        Get_calendar_Info = True
    End Function

    '----------------------------------------------------------------------------------
    ' Function     : getKaishoNissu  開所日数の取得
    '
    ' Param        : 
    '        iKikijunDT:利用(集計)期間(yyyyMMdd) iShisetsuNo:施設番号 NINTEI_KBN: Base_Shisetsu.NINTEI_KBN
    ' Return       : 開所日数
    '----------------------------------------------------------------------------------
    Public Function getKaishoNissu(ByVal iKijunDT As String, ByVal iSHISETSU_NO As String, iNINTEI_KBN As String, Optional ByVal iBUNEN_KBN As Integer = 1) As Decimal
        LogClass.OutDebugLog("開所日数計算 開始: " & iKijunDT & ", " & iSHISETSU_NO & ", " & iNINTEI_KBN, "") '←←←
        ' Breadcrumb string updated at each stage and written to the debug log by every catch
        ' block, showing where the calculation stopped before the exception is rethrown.
        Dim workmsg As String = "0"
        iBUNEN_KBN = 1 '暫定
        Const iKIJUN_NISSU_MAX = 31 '暦日数  
        ' The array has indexes 0 to 31 and is addressed by day of month. Index 0 is never filled
        ' and stays 0, which the summing loop below relies on when no open day exists.
        Dim i_cal_kai(iKIJUN_NISSU_MAX) As Integer '各日の開所判定(１：開所、０：休所)
        Dim iKyosho As Integer, i_kosu As Integer
        Dim iShuhen As Integer

        If iKijunDT.Length > 6 Then  'H29/7/14 add 日付がyyyy/mm/ddの形式で来た場合に、ここで処理するように修正。既存処理でエラーになるため。
            iKijunDT = iKijunDT.Substring(0, 4) + iKijunDT.Substring(5, 2)
        End If

        ' 利用月1日(i_date)と月末日(i_end_date)
        Dim i_date, i_end_date As Date
        Try
            ' For "202302", i_date is 2023/02/01 and i_end_date is one day before 2023/03/01, that
            ' is 2023/02/28. The loops below therefore run over days 1 to 28.
            i_date = DateValue(iKijunDT.Substring(0, 4) & "/" & iKijunDT.Substring(4, 2) & "/" & "01")
            i_end_date = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, i_date))
        Catch ex As Exception
            LogClass.OutDebugLog("開所日数計算 error1: " & workmsg & ", " & iKijunDT & ", " & i_date & ", " & i_end_date, "") '←←←
            Throw
        End Try

        Dim sSQL_1 As String = ""
        sSQL_1 = sSQL_1 + " SELECT "
        sSQL_1 = sSQL_1 + "  *"
        sSQL_1 = sSQL_1 + " FROM"
        sSQL_1 = sSQL_1 + "  m_calendar"
        sSQL_1 = sSQL_1 + " where "
        sSQL_1 = sSQL_1 + "    shisetsu_no ='" & Replace(iSHISETSU_NO, "'", "''") & "'"
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    calendar_year ='" & Replace(iKijunDT.Substring(0, 4), "'", "''") & "'"
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    calendar_month ='" & Val(iKijunDT.Substring(4, 2)) & "'"
        If iNINTEI_KBN = "1" Then
            sSQL_1 = sSQL_1 + " and "
            sSQL_1 = sSQL_1 + "    gou_kbn ='1'"
        Else
            sSQL_1 = sSQL_1 + " and "
            sSQL_1 = sSQL_1 + "    gou_kbn ='2'"
        End If
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    bunen_kbn ='" & iBUNEN_KBN & "'"


        Dim cnT_C As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim dbType_c As New Npgsql.NpgsqlCommand

        Dim oDataSet_c As New DataSet
        Try
            Dim adapter_c = New Npgsql.NpgsqlDataAdapter(sSQL_1, cnT_C)
            ' Fills a local DataSet, unlike Get_calendar_Info, so only this function reads the
            ' result. Only the first row is read later if several match.
            adapter_c.Fill(oDataSet_c, "FZカレンダー")
        Catch ex As Exception
            LogClass.OutDebugLog("開所日数計算 error2: " & workmsg & ", " & ex.Message, "") '←←←
            Throw
        End Try

        Try
            'ここで開所計算をする。
            Dim pattern As Integer = 0 'カレンダー開所情報があれば 1:存在 0:存在せず
            ' Zero rows means no calendar was registered for this facility and month, and the
            ' weekday fallback is used instead of stored values.
            If oDataSet_c.Tables(0).Rows.Count <= 0 Then
                pattern = 0
            Else
                pattern = 1
            End If
            workmsg = "1 " & CStr(pattern)
            For i_loop As Integer = i_date.Day To i_end_date.Day
                workmsg = "2: " & CStr(pattern) & ", " & i_date & ", " & i_end_date
                ' With no calendar row, Saturday and Sunday count as closed and all other days as
                ' open. Right(iKijunDT, 2) is the month because iKijunDT is now yyyymm. Otherwise
                ' each dayNN text is trimmed and converted implicitly to Integer, so a blank or
                ' non-numeric cell throws and is logged as error3.
                If pattern = 0 Then
                    '土日を除く
                    Select Case Weekday(DateValue(Left(iKijunDT, 4) & "/" & Right(iKijunDT, 2) & "/" & i_loop.ToString("00")), FirstDayOfWeek.Sunday)
                        Case vbSunday, vbSaturday
                            i_cal_kai(i_loop) = 0
                        Case Else
                            i_cal_kai(i_loop) = 1
                    End Select
                Else
                    ' 利用月が存在する
                    workmsg = "3: " & CStr(pattern) & ", " & i_date & ", " & i_end_date & _
                              ",@" & oDataSet_c.Tables(0).Rows(0)("day" & Format(i_loop, "00")).ToString.Trim & "@"
                    ' i_kijun_date(利用月) : i_loop(各月日)
                    i_cal_kai(i_loop) = oDataSet_c.Tables(0).Rows(0)("day" & Format(i_loop, "00")).ToString.Trim
                End If
            Next

            'データが存在する場合は次のコードへ・・・


            'if i_cal_kai(i_first)=0 then >> 1 になるまで +1 
            'if i_cal_kai(i_end)=0 then >> 1 になるまで -1 
            '興味のある月初めの開所をもとめる
            For i_first As Integer = i_date.Day To i_end_date.Day
                workmsg = "4:@" & i_cal_kai(i_first) & "@"
                ' Stops at the first day whose value is 1. If no day qualifies, iKyosho keeps its
                ' default of 0.
                If i_cal_kai(i_first) = 1 Then
                    iKyosho = i_first
                    Exit For
                End If
            Next

            '興味のある月の末の開所を求める
            For i_first As Integer = i_end_date.Day To i_date.Day Step -1
                workmsg = "5:@" & i_cal_kai(i_first) & "@"
                ' Scans backwards from month end for the last day valued 1. iShuhen stays 0 when
                ' none exists.
                If i_cal_kai(i_first) = 1 Then
                    iShuhen = i_first
                    Exit For
                End If
            Next
        Catch ex As Exception
            LogClass.OutDebugLog("開所日数計算 error3: " & workmsg & "," & ex.Message, "") '←←←
            Throw
        End Try

        '開所日数を計算します
        i_kosu = 0
        Try
            ' Adds each value rather than testing it for 1. For example, open days 3 to 29 sum to
            ' the open-day count. With no open day, the loop runs from 0 to 0 and adds the unused
            ' index 0, giving 0.
            For i_first As Integer = iKyosho To iShuhen
                workmsg = "@" & i_cal_kai(i_first) & "@"
                i_kosu = i_kosu + i_cal_kai(i_first)
            Next
        Catch ex As Exception
            LogClass.OutDebugLog("開所日数計算 error4: " & workmsg & "," & ex.Message, "") '←←←
            Throw
        End Try

        ' The Integer count is returned widened to Decimal.
        getKaishoNissu = i_kosu
        Return getKaishoNissu

    End Function


    '----------------------------------------------------------------------------------
    ' Function     : getRiyouNissuGaisan 開所日数の取得
    '
    ' Param        : 
    '        iKikijunDT:利用(集計)期間(yyyyMMdd) iShisetsuNo:施設番号 NINTEI_KBN: Base_Shisetsu.NINTEI_KBN
    ' Return       : C#での不具合を避け常に整数が返る仕様とした
    '----------------------------------------------------------------------------------
    Public Function getRiyouNissuGaisan(ByVal iKijunDT As String, ByVal iSHISETSU_NO As String, iNINTEI_KBN As String, Optional ByVal iBUNEN_KBN As Integer = 1, _
                                       Optional iMEISAI_KBN As String = "00", Optional ByVal iDATE_nyusho As String = "", Optional ByVal iDATE_taisho As String = "") As Decimal

        Const iKIJUN_NISSU_MAX = 31 '暦日数  

        iBUNEN_KBN = 1 '暫定

        Dim i_cal_kai(iKIJUN_NISSU_MAX) As Integer '各日の開所判定(１：開所、０：休所)

        If iKijunDT.Length > 6 Then  'H29/7/14 add 日付がyyyy/mm/ddの形式で来た場合に、ここで処理するように修正。既存処理でエラーになるため。
            iKijunDT = iKijunDT.Substring(0, 4) + iKijunDT.Substring(5, 2)
        End If

        ' 利用月1日(i_date)と月末日(i_end_date)
        Dim i_date As Date = DateValue(iKijunDT.Substring(0, 4) & "/" & iKijunDT.Substring(4, 2) & "/" & "01")
        ' Unlike getKaishoNissu, date parsing and the query run outside any Try block, so failures
        ' propagate without debug logging.
        Dim i_end_date As Date = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, i_date))
        Dim iKyosho, iShuhen As Integer

        Dim sSQL_1 As String = ""
        sSQL_1 = sSQL_1 + " SELECT "
        sSQL_1 = sSQL_1 + "  *"
        sSQL_1 = sSQL_1 + " FROM"
        sSQL_1 = sSQL_1 + "  m_calendar"
        sSQL_1 = sSQL_1 + " where "
        sSQL_1 = sSQL_1 + "    shisetsu_no ='" & Replace(iSHISETSU_NO, "'", "''") & "'"
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    calendar_year ='" & Replace(iKijunDT.Substring(0, 4), "'", "''") & "'"
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    calendar_month ='" & Val(iKijunDT.Substring(4, 2)) & "'"
        If iNINTEI_KBN = "1" Then
            sSQL_1 = sSQL_1 + " and "
            sSQL_1 = sSQL_1 + "    gou_kbn ='1'"
        Else
            sSQL_1 = sSQL_1 + " and "
            sSQL_1 = sSQL_1 + "    gou_kbn ='2'"
        End If
        sSQL_1 = sSQL_1 + " and "
        sSQL_1 = sSQL_1 + "    bunen_kbn ='" & iBUNEN_KBN & "'"


        Dim cnT_C As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim dbType_c As New Npgsql.NpgsqlCommand

        Dim oDataSet_c As New DataSet
        Dim adapter_c = New Npgsql.NpgsqlDataAdapter(sSQL_1, cnT_C)
        adapter_c.Fill(oDataSet_c, "FZカレンダー")

        Dim pattern As Integer = 0 'カレンダー開所情報があれば 1:存在 0:存在せず
        If oDataSet_c.Tables(0).Rows.Count <= 0 Then
            ' Without a calendar row the result is 0, with no weekday fallback. The weekday branch
            ' inside the loop below is never reached because pattern is set to 1 first.
            Return 0
        Else
            pattern = 1
            For i_loop As Integer = i_date.Day To i_end_date.Day
                If pattern = 0 Then
                    '土日を除く
                    Select Case Weekday(DateValue(Left(iKijunDT, 4) & "/" & Right(iKijunDT, 2) & "/" & i_loop.ToString("00")), FirstDayOfWeek.Sunday)
                        Case vbSunday, vbSaturday
                            i_cal_kai(i_loop) = 0
                        Case Else
                            i_cal_kai(i_loop) = 1
                    End Select
                Else
                    ' 利用月が存在する
                    ' i_kijun_date(利用月) : i_loop(各月日)

                    i_cal_kai(i_loop) = oDataSet_c.Tables(0).Rows(0)("day" & Format(i_loop, "00")).ToString.Trim
                End If
            Next

            'データが存在する場合は次のコードへ・・・


            'if i_cal_kai(i_first)=0 then >> 1 になるまで +1 
            'if i_cal_kai(i_end)=0 then >> 1 になるまで -1 
            '興味のある月初めの開所をもとめる
            For i_first As Integer = i_date.Day To i_end_date.Day
                If i_cal_kai(i_first) = 1 Then
                    iKyosho = i_first
                    Exit For
                End If
            Next

            '興味のある月の末の開所を求める
            For i_first As Integer = i_end_date.Day To i_date.Day Step -1

                If i_cal_kai(i_first) = 1 Then
                    iShuhen = i_first
                    Exit For
                End If
            Next

            ' When admission or discharge dates are given, the open span computed above is
            ' narrowed. Only the last two characters of each yyyymmdd value, the day, are used,
            ' and they are applied against this month's calendar.
            If iDATE_nyusho <> "" Or iDATE_taisho <> "" Then
                '入所退所日が設定されていた場合は利用開始が入所日カレンダーの最小開所日 
                '                           利用終了が退所日カレンダーの最大開所日になる
                '開所日の判定 'iDATE_nyusho = yyyymmdd / iDATE_taisho= yyyymmdd 
                If iDATE_nyusho <> "" Then
                    Dim sw_flg As Boolean = True
                    ' For admission 20230715 the scan starts at day 15 and takes the first open
                    ' day from there to month end.
                    For i_first As Integer = Right(iDATE_nyusho, 2) To i_end_date.Day
                        If i_cal_kai(i_first) = 1 Then
                            iKyosho = i_first
                            sw_flg = False
                            Exit For
                        End If
                    Next
                    '入所日以降に開所日がなっかったら開所日数0となるように適当な数字（99）を設定する
                    If sw_flg = True Then
                        ' Setting 99 makes the counting loop "99 To iShuhen" run zero times, so
                        ' the result is 0 when no open day follows admission.
                        iKyosho = 99
                    End If
                End If
                If iDATE_taisho <> "" Then
                    Dim sw_flg As Boolean = True
                    ' Scans back from the discharge day to day 1 for the last open day on or
                    ' before discharge.
                    For i_first As Integer = Right(iDATE_taisho, 2) To i_date.Day Step -1
                        If i_cal_kai(i_first) = 1 Then
                            iShuhen = i_first
                            sw_flg = False
                            Exit For
                        End If
                    Next
                    '退所日以前に開所日がなかったら開所日数0となるように0を設定する
                    If sw_flg = True Then
                        ' With iShuhen at 0, the loop "iKyosho To 0" is empty for any iKyosho of 1
                        ' or more, so the result is 0.
                        iShuhen = 0
                    End If
                End If

            End If

            Dim i_kosu As Integer
            i_kosu = 0
            ' Counts only cells equal to exactly 1 within iKyosho to iShuhen, unlike the summing
            ' in getKaishoNissu. The result is always a whole number.
            For i_first As Integer = iKyosho To iShuhen
                If i_cal_kai(i_first) = 1 Then
                    i_kosu = i_kosu + 1
                End If
            Next
            Return i_kosu
        End If

    End Function
End Module
