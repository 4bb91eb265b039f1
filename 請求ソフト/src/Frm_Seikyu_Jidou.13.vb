' Computes the hour cells of one row of the usage-record grid dgvRiyouZisseki and drives the
' billing recalculation for the child shown on the form. setJissekiJikan reads the row's time
' cells and clamps them into the span bounded by columns 6 and 7. It then splits that span into
' before, middle and after parts with getJissekiJikan, which rounds each gap up to half hours
' using chgStringTimeToDateTime. The parts are written back according to the certification
' category, the facility type in ndrShisetsuData and the childcare-need settings. dspZissekiJikan
' and setDBValRiyouZisseki convert between displayed hours and integer hundredths, and
' call_CalcSeikyu wraps CalcSeikyu and hands back its first result row through ByRef arguments.
' riyouJisseki_Keisan runs the reduction, child lookup and disability steps, which are skipped in
' reference mode, and then the total, top-up and billing steps in a fixed order.
Option Explicit On

Imports System.Text
Imports Npgsql
Imports System.Data
Imports 請求ソフト.請求データCSV
Imports 請求ソフト.変換データCSV, 請求ソフト.メイン処理

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

#Region "利用実績入力欄の項目の計算処理"
    ''' <summary>
    ''' Times are compared as integers after the colon is removed, so "08:30" becomes 830. The
    ''' TimeHan checks compare the raw strings instead, which gives the same order only for
    ''' zero-padded HH:mm values.
    ''' </summary>
    Private Sub setJissekiJikan(ByVal iRow As Integer, sNinteiKbn As String)

        'サービス提供時間代入用
        Dim decTimeAsa As Decimal
        'サービス提供時間代入用
        Dim decTimeYu As Decimal
        'サービス提供時間代入用
        Dim decTimeZennysi As Decimal
        'サービス提供時間代入用
        Dim decTimeKouAsa As Decimal
        'サービス提供時間代入用
        Dim decTimeKouYu As Decimal

        Dim decKasanAsa As Decimal
        Dim decKasanYu As Decimal

        Dim sTsukihuModosi As String
        Dim sTujyou As String

        decKasanAsa = 0
        decKasanYu = 0

        sTujyou = Me.dgvRiyouZisseki(1, iRow).Value
        ' Column 16 holds the start of the inner span and the CORETIME_E_NO column holds its end.
        ' Both are clamped below before any hours are computed.
        sTsukihuModosi = Me.dgvRiyouZisseki(16, iRow).Value   '月記入欄の値を判定用月初日で表してセット
        Dim setumeiYu As String = Me.dgvRiyouZisseki(CORETIME_E_NO, iRow).Value  '説明欄(夕)

        '標準ケアValue取得
        Dim val1 As String = Me.dgvRiyouZisseki(6, iRow).Value
        ' Columns 6 and 7 bound the whole span. A blank bound switches off every clamp that uses
        ' it.
        Dim val2 As String = Me.dgvRiyouZisseki(7, iRow).Value

        Dim TimeHan As Boolean = False

        ' TimeHan marks a row whose inner span lies wholly outside the column 6 to 7 span, for
        ' example an inner start of "18:30" with column 7 at "18:15". Such a row later has its
        ' hour cells blanked instead of computed.
        If val1.Trim() <> "" And val2.Trim() <> "" Then
            If sTsukihuModosi > val2 Then
                TimeHan = True
            End If
            If setumeiYu < val1 Then
                TimeHan = True
            End If
        End If

        '標準記入欄が未入力でない場合、月記入欄の値を計算して代入
        If val1.Trim() <> "" Then
            ' Raises the inner start to column 6: with column 6 at "07:30" and column 16 at
            ' "07:00", the start becomes "07:30". Val turns a blank into 0, so a blank start is
            ' raised as well.
            If CInt(Val(sTsukihuModosi.Replace(":", ""))) < CInt(Val(val1.Replace(":", ""))) Then
                sTsukihuModosi = val1
            End If
        End If
        '標準記入欄が未入力でない場合、説明欄(夕)の値を計算して代入
        If val2.Trim() <> "" Then
            ' Lowers the inner end to column 7 in the same way.
            If CInt(Val(setumeiYu.Replace(":", ""))) > CInt(Val(val2.Replace(":", ""))) Then
                setumeiYu = val2
            End If
        End If

        '標準記入欄が未入力でない場合
        If val1.Trim() <> "" Then
            ' An inner end earlier than the inner start is raised to the start, so the middle part
            ' cannot be computed from a reversed pair.
            If CInt(sTsukihuModosi.Replace(":", "")) > CInt(Val(setumeiYu.Replace(":", ""))) Then
                setumeiYu = sTsukihuModosi
            End If
        End If

        '標準記入欄が未入力でない場合
        If val2.Trim() <> "" Then
            ' Repeats the upper clamp, because raising the end to the start may have pushed it
            ' past column 7.
            If CInt(val2.Replace(":", "")) < CInt(Val(setumeiYu.Replace(":", ""))) Then
                setumeiYu = val2
            End If
        End If

        '月記入欄が未入力でない場合
        If sTsukihuModosi.Trim() <> "" Then
            If CInt(sTsukihuModosi.Replace(":", "")) > CInt(Val(setumeiYu.Replace(":", ""))) Then
                sTsukihuModosi = val2
            End If
        End If

        clrRiyouKaisyoJIkan(iRow)

        'サービス提供時間計算処理
        decTimeAsa = getJissekiJikan(sTsukihuModosi, setumeiYu)  '月記入欄の値～説明欄(夕)
        ' The three parts together cover column 6 to column 7. For example, 07:30, 08:30, 16:30
        ' and 18:15 give 1.0 before, 8.0 middle and 2.0 after, since 1 h 45 m rounds up to 2.0.
        decTimeYu = getJissekiJikan(val1, sTsukihuModosi)        '標準記入欄の値～月記入欄の値
        decTimeZennysi = getJissekiJikan(setumeiYu, val2)        '説明欄(夕)～標準記入欄(終了)
        decTimeKouAsa = 0
        decTimeKouYu = 0

        Select Case sNinteiKbn
            ' For category "1", the before and after parts go together into column 13 and the sum
            ' of all three goes into column 14. No other hour column is written on this path.
            Case "1"
                If TimeHan Then
                    dgvRiyouZisseki(13, iRow).Value = ""
                    dgvRiyouZisseki(14, iRow).Value = ""
                    Exit Sub
                End If
                '預かり・時間外預かり設定
                If decTimeYu + decTimeZennysi <> 0 Then
                    ' A nonzero value is written with one decimal and a zero leaves the cell
                    ' blank. Every hour cell below follows this pattern.
                    dgvRiyouZisseki(13, iRow).Value = (decTimeYu + decTimeZennysi).ToString("0.0")
                Else
                    dgvRiyouZisseki(13, iRow).Value = ""
                End If
                '総時間設定
                If decTimeAsa + decTimeYu + decTimeZennysi <> 0 And (val1.Trim() <> "" Or val2.Trim() <> "") Then
                    dgvRiyouZisseki(14, iRow).Value = (decTimeAsa + decTimeYu + decTimeZennysi).ToString("0.0")
                Else
                    dgvRiyouZisseki(14, iRow).Value = ""
                End If
            Case Else

                ' Other categories branch on the facility type code from ndrShisetsuData and, for
                ' code "12", also on psShisetsuType.
                Dim shisetsuType = ndrShisetsuData("SHISETSU_SBT").ToString()

                If shisetsuType = "01" OrElse
                        ((shisetsuType = "03" OrElse shisetsuType = NENREI0 OrElse shisetsuType = "05" OrElse
                        shisetsuType = "06") AndAlso sNinteiKbn <> "1") OrElse _
                        (shisetsuType = "12" AndAlso psShisetsuType = "11") OrElse _
                        shisetsuType = "07" OrElse shisetsuType = "08" OrElse _
                        (shisetsuType = "12" AndAlso psShisetsuType = "09") OrElse
                        (shisetsuType = "12" AndAlso psShisetsuType = "10") Then

                    If psHoikuHitsuyoryoKbn = "01" Then
                        ' With need code "01" and STDTIME_S_NO later than column 6, the before
                        ' part is split. decTimeYu keeps STDTIME_S_NO to the inner start and
                        ' decTimeKouAsa gets the remainder; for example, 07:00, 07:30 and 08:30
                        ' turn 1.5 into 1.0 plus 0.5.
                        If Me.dgvRiyouZisseki(6, iRow).Value.trim() <> "" AndAlso
                            CInt(Me.dgvRiyouZisseki(STDTIME_S_NO, iRow).Value.Replace(":", "")) > CInt(Me.dgvRiyouZisseki(6, iRow).Value.Replace(":", "")) Then
                            decTimeKouAsa = decTimeYu
                            decTimeYu = getJissekiJikan(Me.dgvRiyouZisseki(STDTIME_S_NO, iRow).Value, sTsukihuModosi)
                            decTimeKouAsa -= decTimeYu
                        End If
                        ' Mirror split at the end of the day: decTimeZennysi keeps the inner end
                        ' to STDTIME_E_NO, and decTimeKouYu gets STDTIME_E_NO to column 7.
                        If Me.dgvRiyouZisseki(7, iRow).Value.trim() <> "" AndAlso
                            CInt(Me.dgvRiyouZisseki(STDTIME_E_NO, iRow).Value.Replace(":", "")) < CInt(Me.dgvRiyouZisseki(7, iRow).Value.Replace(":", "")) Then
                            decTimeKouYu = decTimeZennysi
                            decTimeZennysi = getJissekiJikan(setumeiYu, Me.dgvRiyouZisseki(STDTIME_E_NO, iRow).Value)
                            decTimeKouYu -= decTimeZennysi
                        End If
                    End If
                End If

                ' For types "09" and "10", the after part starts half an hour past the inner end,
                ' and the middle part runs from the inner start all the way to column 7. For
                ' example, an inner end of 16:30 and column 7 at 18:15 give an after part from
                ' 17:00, which is 1.5.
                If shisetsuType = "09" Or shisetsuType = "10" Then
                    decTimeYu = getJissekiJikan(Me.dgvRiyouZisseki(6, iRow).Value, sTsukihuModosi)

                    Dim setumei As DateTime = chgStringTimeToDateTime(setumeiYu, "00:00")
                    setumei = setumei.AddHours(0.5)
                    decTimeZennysi = getJissekiJikan(setumei.Hour & ":" & setumei.Minute, Me.dgvRiyouZisseki(7, iRow).Value)

                    ' decTimeAsa is replaced only when column 7 is filled; otherwise the middle
                    ' part computed earlier is kept.
                    If Me.dgvRiyouZisseki(7, iRow).Value <> "" Then
                        decTimeAsa = getJissekiJikan(sTsukihuModosi, Me.dgvRiyouZisseki(7, iRow).Value)
                    End If

                End If

                ' Out-of-span rows blank the usage, total and overtime columns and leave before
                ' any computed value is written.
                If TimeHan Then
                    Me.dgvRiyouZisseki(9, iRow).Value = ""                  '利用時間(朝)=0
                    Me.dgvRiyouZisseki(12, iRow).Value = ""                 '利用時間(夕)＝0
                    Me.dgvRiyouZisseki(14, iRow).Value = ""                 '総時間＝0
                    Me.dgvRiyouZisseki(JIKANGAI_ASA_NO, iRow).Value = ""      '時間外利用(朝)=0
                    Me.dgvRiyouZisseki(JIKANGAI_YU_NO, iRow).Value = ""      '時間外利用(夕)=0
                    Exit Sub
                End If

                '保育所加算Flgが0の場合
                If intHoikujoFlg = 0 Then

                    If shisetsuType = "07" OrElse shisetsuType = "08" OrElse _
                    (shisetsuType = "12" And psShisetsuType = "09") OrElse
                    (shisetsuType = "12" And psShisetsuType = "10") Then
                        If psHoikuHitsuyoryoKbn = "01" Then
                            If decKasanAsa <> 0 Then
                                Me.dgvRiyouZisseki(9, iRow).Value = decKasanAsa.ToString("0.0")
                            Else
                                Me.dgvRiyouZisseki(9, iRow).Value = ""
                            End If
                            If decKasanYu <> 0 Then
                                Me.dgvRiyouZisseki(12, iRow).Value = decKasanYu.ToString("0.0")
                            Else
                                Me.dgvRiyouZisseki(12, iRow).Value = ""
                            End If
                        Else
                            ' For these facility types without need code "01", the before and
                            ' after parts are shown as morning and evening usage, as in the
                            ' general branch below.
                            If decTimeYu <> 0 Then
                                Me.dgvRiyouZisseki(9, iRow).Value = decTimeYu.ToString("0.0")
                            Else
                                Me.dgvRiyouZisseki(9, iRow).Value = ""
                            End If
                            If decTimeZennysi <> 0 Then
                                Me.dgvRiyouZisseki(12, iRow).Value = decTimeZennysi.ToString("0.0")
                            Else
                                Me.dgvRiyouZisseki(12, iRow).Value = ""
                            End If
                        End If
                    Else
                        If decTimeYu <> 0 Then
                            Me.dgvRiyouZisseki(9, iRow).Value = decTimeYu.ToString("0.0")  '利用時間(朝)
                        Else
                            Me.dgvRiyouZisseki(9, iRow).Value = ""
                        End If
                        If decTimeZennysi <> 0 Then
                            Me.dgvRiyouZisseki(12, iRow).Value = decTimeZennysi.ToString("0.0") '利用時間(夕)
                        Else
                            Me.dgvRiyouZisseki(12, iRow).Value = ""
                        End If
                    End If

                Else    '保育所加算Flgが1の場合
                    ' With the nursery flag set, the trimmed last three characters of
                    ' txtHoikuHitsuyoryo choose the layout. "02" shows the before and after parts
                    ' as usage and clears overtime; "01" moves them to the overtime columns and
                    ' shows the split-off parts as usage; any other code writes none of these
                    ' cells.
                    If txtHoikuHitsuyoryo.Text.Substring(txtHoikuHitsuyoryo.Text.Length - 3).Trim() = "02" Then
                        Me.dgvRiyouZisseki(JIKANGAI_ASA_NO, iRow).Value = ""      '時間外利用(朝)=0
                        Me.dgvRiyouZisseki(JIKANGAI_YU_NO, iRow).Value = ""      '時間外利用(夕)=0
                        If decTimeYu <> 0 Then
                            Me.dgvRiyouZisseki(9, iRow).Value = decTimeYu.ToString("0.0")  '利用時間(朝)
                        Else
                            Me.dgvRiyouZisseki(9, iRow).Value = ""
                        End If
                        If decTimeZennysi <> 0 Then
                            Me.dgvRiyouZisseki(12, iRow).Value = decTimeZennysi.ToString("0.0") '利用時間(夕)
                        Else
                            Me.dgvRiyouZisseki(12, iRow).Value = ""
                        End If
                    ElseIf txtHoikuHitsuyoryo.Text.Substring(txtHoikuHitsuyoryo.Text.Length - 3).Trim() = "01" Then
                        If decTimeYu <> 0 Then
                            Me.dgvRiyouZisseki(JIKANGAI_ASA_NO, iRow).Value = decTimeYu.ToString("0.0")      '時間外利用(朝)
                        Else
                            Me.dgvRiyouZisseki(JIKANGAI_ASA_NO, iRow).Value = ""
                        End If
                        If decTimeZennysi <> 0 Then
                            Me.dgvRiyouZisseki(JIKANGAI_YU_NO, iRow).Value = decTimeZennysi.ToString("0.0")      '時間外利用(夕)
                        Else
                            Me.dgvRiyouZisseki(JIKANGAI_YU_NO, iRow).Value = ""
                        End If
                        If decTimeKouAsa <> 0 Then
                            Me.dgvRiyouZisseki(9, iRow).Value = decTimeKouAsa.ToString("0.0")  '利用時間(朝)
                        Else
                            Me.dgvRiyouZisseki(9, iRow).Value = ""
                        End If
                        If decTimeKouYu <> 0 Then
                            Me.dgvRiyouZisseki(12, iRow).Value = decTimeKouYu.ToString("0.0") '利用時間(夕)
                        Else
                            Me.dgvRiyouZisseki(12, iRow).Value = ""
                        End If
                    End If
                End If

                ' The total needs a nonzero sum and at least one filled bound column. Types "09"
                ' and "10" use only decTimeAsa, which already reaches column 7. Otherwise all five
                ' parts are added, and since the splits only moved hours into the Kou parts, 07:00
                ' to 18:15 still totals 0.5 + 1.0 + 8.0 + 2.0 = 11.5.
                If decTimeAsa + decTimeYu + decTimeZennysi <> 0 And (val1.Trim() <> "" Or val2.Trim() <> "") Then
                    If shisetsuType = "09" Or shisetsuType = "10" Then
                        Me.dgvRiyouZisseki(14, iRow).Value = decTimeAsa.ToString("0.0")     '総時間
                    Else
                        If intHoikujoFlg = 0 Then
                            Me.dgvRiyouZisseki(14, iRow).Value = (decTimeAsa + decTimeYu + decTimeZennysi + decTimeKouAsa + decTimeKouYu).ToString("0.0") '総時間
                        Else
                            Me.dgvRiyouZisseki(14, iRow).Value = (decTimeAsa + decTimeYu + decTimeZennysi + decTimeKouAsa + decTimeKouYu).ToString("0.0")  '総時間
                        End If

                    End If
                Else
                    Me.dgvRiyouZisseki(14, iRow).Value = ""     '総時間
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Turns a stored hundredths value into display hours, so 150 gives "1.5". A zero gives a blank
    ''' cell rather than "0.0".
    ''' </summary>
    Private Function dspZissekiJikan(ByVal iDataVal As Integer) As String
        Dim sJikan As String = ""

        If iDataVal <> 0 Then
            sJikan = (iDataVal / 100).ToString("0.0").Trim
        End If

        Return sJikan

    End Function
    ''' <summary>
    ''' Inverse of dspZissekiJikan: a cell value of "1.5" is stored as "150", while Nothing or a
    ''' blank cell is stored as "0". The multiplication depends on late-bound conversion of the
    ''' Object value.
    ''' </summary>
    Private Function setDBValRiyouZisseki(ByVal objVal As Object) As String
        Dim sDBVal As String = "0"

        If objVal <> Nothing AndAlso objVal <> "" Then
            sDBVal = (objVal * 100).ToString.Trim()
        End If

        Return sDBVal

    End Function
    ''' <summary>
    ''' Returns the hours from start to end, rounded up to half hours. Whole hours come from the
    ''' difference, plus 0.5 for 1 to 30 leftover minutes and 1 for 31 to 59, so 07:30 to 08:45
    ''' gives 1.5.
    ''' </summary>
    Private Function getJissekiJikan(ByVal startJikan As String, ByVal endJikan As String) As Decimal

#Region "第9版対応 #9909:利用実績登録_自動請求で実績（朝・夕）が生じる場合の計算処理"
        Dim decTime As Decimal = 0


        ' A Nothing or blank bound yields 0, so a missing time drops that part instead of failing.
        If startJikan = Nothing Or endJikan = Nothing Then
            getJissekiJikan = 0
            Exit Function
        End If

        If startJikan.Trim = "" Or endJikan.Trim = "" Then
            getJissekiJikan = 0
            Exit Function
        End If

        '開始時間と終了時間の差を計算
        Dim sDate As Date = chgStringTimeToDateTime(startJikan.Trim, "00:00")
        ' An unparseable start falls back to 00:00 and an unparseable end to 23:59, after
        ' chgStringTimeToDateTime has shown the error.
        Dim eDate As Date = chgStringTimeToDateTime(endJikan.Trim, "23:59")
        Dim diff As TimeSpan = eDate.Subtract(sDate)
        ' When the end precedes the start, Hours and Minutes are both negative, no Case matches,
        ' and the clamp below returns 0.
        decTime = diff.Hours  ' 時間

        Select Case diff.Minutes
            Case 1 To 30
                decTime += 0.5
            Case 31 To 59
                decTime += 1
        End Select

        'サービス提供時間及び時間外に利用する時間がマイナスの場合、0とする
        If decTime < 0 Then
            decTime = 0
        End If

        Return decTime
#End Region

    End Function
    ''' <summary>
    ''' Places an HH:mm string on today's date, reading an hour of "24" as 00 on the next day, so
    ''' "24:15" lies after "23:45". Any failure, including a string shorter than two characters,
    ''' falls back to sSubstitutionTime, shows an error box and writes a debug log with the user id.
    ''' </summary>
    Private Function chgStringTimeToDateTime(sTime As String, sSubstitutionTime As String) As DateTime

        Dim datYMD As Date
        Dim datRtn As Date

        Try
            If sTime.Substring(0, 2) = "24" Then
                datYMD = Now
                datYMD = datYMD.AddDays(1)
                datRtn = CDate(datYMD.ToString("yyyy/MM/dd") & " 00" & sTime.Substring(2).Trim())
            Else
                datYMD = Now
                datRtn = CDate(datYMD.ToString("yyyy/MM/dd") & " " & sTime.Trim())
            End If

        Catch ex As Exception
            datYMD = Now
            datRtn = CDate(datYMD.ToString("yyyy/MM/dd") & " " & sSubstitutionTime.Trim())
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

        Return datRtn

    End Function
    ''' <summary>
    ''' Parses a time value as Decimal. A blank string or any conversion failure returns 0 instead
    ''' of raising.
    ''' </summary>
    Private Function chgTimeValToSng(sVal As String) As Decimal

        Try
            If sVal.Trim <> "" Then
                Return CDec(sVal)
            Else
                Return 0
            End If

        Catch ex As Exception
            Return 0

        End Try

    End Function
    ''' <summary>
    ''' Replaces dDataInfo with an empty table holding the columns CalcSeikyu fills, all typed as
    ''' String. It runs the calculation for the given facility, month and code, then returns the
    ''' number of result rows.
    ''' </summary>
    Private Function call_CalcSeikyu(ByRef dDataInfo As DataTable,
                                     sShisetsuNo As String, sTaishouYM As String, sSysCode As String,
                                     sPara_1 As String, sPara_2 As String,
                                     ByRef retTanka_1 As Integer, ByRef retTanka_2 As Integer, ByRef retKingaku As Integer,
                                     ByRef retKouteikakakuSbn As String, ByRef retKyufuShubetsuCd As String,
                                     ByRef retSyoguKaizen As Integer) As Integer


        dDataInfo = New DataTable
        With dDataInfo
            .Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
            .Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
            .Columns.Add("KYUFUSHUBETSU_CD", Type.GetType("System.String"))
            .Columns.Add("SEIKYUCD", Type.GetType("System.String"))
            .Columns.Add("BIKOU", Type.GetType("System.String"))
            .Columns.Add("TANKA", Type.GetType("System.String"))
            .Columns.Add("SURYO", Type.GetType("System.String"))
            .Columns.Add("KINGAKU", Type.GetType("System.String"))
            .Columns.Add("JOSAN_FLG", Type.GetType("System.String"))
            .Columns.Add("NINIKINGAKU_FLG", Type.GetType("System.String"))
            .Columns.Add("加減算フラグ", Type.GetType("System.String"))
            .Columns.Add("公定価格算定種別", Type.GetType("System.String"))
            .Columns.Add("内容", Type.GetType("System.String"))
            .Columns.Add("計算用単価", Type.GetType("System.String"))
            .Columns.Add("計算用処遇改善単価", Type.GetType("System.String"))
            .Columns.Add("計算用加算率", Type.GetType("System.String"))
            .Columns.Add("計算用パラメータ1", Type.GetType("System.String"))
            .Columns.Add("計算用パラメータ2", Type.GetType("System.String"))
            .Columns.Add("保育所変数種別", Type.GetType("System.String"))
        End With

        ' The month is cut to its first day by formatting it as yyyy/MM and parsing it again.
        ' sPara_2 is passed only when it is not blank; otherwise an empty string is passed.
        If sPara_2.Trim <> "" Then
            CalcSeikyu(lblSeikyuSbt.Tag, CDate(Format(CDate(sTaishouYM), "yyyy/MM")),
                       sShisetsuNo, txtJidouCd_Inf.Text, lblHan.Text, dDataInfo, sSysCode, sPara_1, sPara_2,
                       "", "", 0L, "", "", "", 0)
        Else
            CalcSeikyu(lblSeikyuSbt.Tag, CDate(Format(CDate(sTaishouYM), "yyyy/MM")),
                       sShisetsuNo, txtJidouCd_Inf.Text, lblHan.Text, dDataInfo, sSysCode, sPara_1, "",
                       "", "", 0L, "", "", "", 0)
        End If
        ' Only row 0 is read. retSyoguKaizen is the improvement unit price times the addition
        ' rate, so 120 and 3 give 360.
        If dDataInfo.Rows.Count <> 0 Then
            retTanka_1 = CInt(dDataInfo.Rows(0)("計算用単価"))
            retTanka_2 = CInt(dDataInfo.Rows(0)("計算用処遇改善単価"))
            retKingaku = CInt(dDataInfo.Rows(0)("KINGAKU"))
            retKouteikakakuSbn = dDataInfo.Rows(0)("公定価格算定種別")
            retKyufuShubetsuCd = dDataInfo.Rows(0)("KYUFUSHUBETSU_CD")
            '#2970 2019-01-11
            retSyoguKaizen = CInt(dDataInfo.Rows(0)("計算用処遇改善単価")) * CInt(dDataInfo.Rows(0)("計算用加算率"))
        Else
            ' With no rows, every amount is 0 and the calculation kind defaults to HOIKUHITUYOU1.
            retTanka_1 = 0
            retTanka_2 = 0
            retKingaku = 0
            retKouteikakakuSbn = HOIKUHITUYOU1
            retKyufuShubetsuCd = ""
            retSyoguKaizen = 0
        End If

        Return dDataInfo.Rows.Count


    End Function
    ''' <summary>利用実績の計算</summary>
    ''' <param name="sNinteiKbn">認定区分</param>
    Private Sub riyouJisseki_Keisan(sNinteiKbn As String)
        '利用内訳（事業所情報）情報を取ってくる

        Dim ShomeiKb As String = lblSeikyuSbt.Tag

        Dim shisetsuNo As String = ndrShisetsuData("SHISETSU_NO").ToString().Trim()
        Dim taishouYM As String = txtTaishouYM2.Text.Trim
        ' The facility type is trimmed here and passed to setHyojunHantei.
        Dim shisetsuType As String = ndrShisetsuData("SHISETSU_SBT").ToString().Trim()

        '利用内訳（請求データ作成）情報（額面）処理
        If Me.Tag <> "請求（児童明細）情報参照" Then
            ' In the reference mode named by the form Tag, the reduction, child lookup and
            ' disability steps are skipped, and only the steps after this block run.
            keisan_HoikuryoGenmen(shisetsuNo, taishouYM, sNinteiKbn, txtGenmenKb.Text.Trim)

            Dim strSQL As New StringBuilder
            strSQL.Append("SELECT * ")
            strSQL.Append("FROM M_JIDOUJOHO ")
            ' Single quotes are doubled so the facility and certificate numbers stay inside the
            ' SQL string literals.
            strSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString().Replace("'", "''") & "' AND ")
            strSQL.Append("NINTEISHO_NO = '" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "' AND ")
            ' Selects the child record valid in the txtTaishouYM1 month by comparing the yyyyMM
            ' text with JIDOU_TEKIYOU_START and the end column, where a null end is replaced by
            ' '999812'.
            strSQL.Append("'" & Format(CDate(txtTaishouYM1.Text), "yyyyMM") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")

            ' Must run before keisan_SYOUGAIJIKASAN, which receives the txtSHOGAIJI_KBN value set
            ' here.
            GetSyogaijiKbn(strSQL.ToString)

            '利用内訳（請求データ作成）情報（障害時対応）処理
            keisan_SYOUGAIJIKASAN(shisetsuNo, taishouYM, sNinteiKbn, txtSHOGAIJI_KBN.Text.Trim)
        End If

        '(H30.4.4)対象年月の平日開所日数、日曜開所日数を求める処理
        setHyojunHantei(shisetsuType, sNinteiKbn)


        '利用支援実績（額面）の明細の値をセットする
        setRiyouZissekiGokei()

        '上乗せ額を計算
        JoseiKingakuSet()

        '請求金額計算
        SeikyuGokei()


    End Sub
    ''' <summary>児童情報から障害児区分を取得する（施設種別により障害児保育区分）</summary>
    ''' <param name="strSQL">児童情報(M_JIDOUJOHO)の抽出SQL</param>
    Private Sub GetSyogaijiKbn(ByVal strSQL As String)
        Dim dtJidou As New DataTable

        ' Fills the table from the given SQL through DBCONNECTION. The Using block disposes the
        ' adapter even if Fill throws.
        Using daJidou As New NpgsqlDataAdapter(strSQL, DBCONNECTION)
            daJidou.Fill(dtJidou)
        End Using

        ' Only the first row is used; with no rows, txtSHOGAIJI_KBN keeps its previous value.
        ' Check_Shisetsu, given the facility kind, the child's NINTEI_KBN and the facility type,
        ' chooses between SHOGAIJIHOIKU_KBN and SHOGAIJI_KBN.
        If dtJidou.Rows.Count > 0 Then
            If Check_Shisetsu(ndrShisetsuData("SHISETSU_SBT").ToString, dtJidou.Rows(0)("NINTEI_KBN").ToString, ndrShisetsuData("SHISETSU_TYPE").ToString) = True Then
                txtSHOGAIJI_KBN.Text = dtJidou.Rows(0)("SHOGAIJIHOIKU_KBN").ToString.Trim
            Else
                txtSHOGAIJI_KBN.Text = dtJidou.Rows(0)("SHOGAIJI_KBN").ToString.Trim
            End If
        End If
    End Sub
    ''' <summary>実績欄の値を設定する処理</summary>
    ''' <remarks></remarks>
    Private Sub setRiyouZissekiGokei()

        '上乗せ額を計算
        txtEnchoSouGaku1.Text = KinGakuChk(CInt(txtHoikuryoGenmen.Text) + CInt(txtSyougaijiKasan.Text) + CInt(txtItijiAzukari.Text))

    End Sub
#End Region

End Class
