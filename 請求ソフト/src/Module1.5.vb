Option Strict On
Option Explicit On

Imports Npgsql
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.SqlClient

Partial Module Module1

    ''' <summary>
    ''' 返戻フラグの値を逆にして返す(0->1, 1->0)
    ''' </summary>
    ''' <param name="iFLG">返戻フラグ</param>
    Public Function FlgHanten(ByVal iFLG As String) As String

        ' Applying this twice gives back the original value for "0" or "1"; the match is exact, so
        ' "00" or " 1" gives "".
        Select Case iFLG
            Case "0"
                Return "1"
            Case "1"
                Return "0"
            Case Else
                ' Any value other than "0" or "1" returns "".
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' 施設情報、認定情報から、公定価格算定種別を求める
    ''' </summary>
    Public Function get公定価格算定種別(ByVal iSHISETSU_SBT As String, ByVal i施設型 As String, ByVal iNINTEI_KBN As String) As String

        ' Unlisted facility types fall through and return "".
        get公定価格算定種別 = ""
        ' The mapping is not the identity: for example, "01" gives "02" and "02" gives "01", so
        ' codes must not be passed through unchanged.
        Select Case iSHISETSU_SBT
            Case "01"   '幼保連携型
                get公定価格算定種別 = "02"
            Case "02"   '幼稚園型
                get公定価格算定種別 = "01"
            Case "03", "04", "05", "06"   '保育所型
                ' Only types 03 to 06 look at the certification class: "1" gives "03", any other
                ' value, including empty, gives "04".
                If iNINTEI_KBN = "1" Then
                    get公定価格算定種別 = "03"
                Else
                    get公定価格算定種別 = "04"
                End If
            Case "07"   '小規模
                get公定価格算定種別 = "06"
            Case "08"   '小規模（分園）
                get公定価格算定種別 = "07"
            Case "09"   '幼稚園分園
                get公定価格算定種別 = "08"
            Case "10"   '幼保連携分園
                get公定価格算定種別 = "05"
            Case "11"   '地方裁量枠
                get公定価格算定種別 = "12"
            Case "12"   '地域子ども
                ' For type 12 the facility model is returned unchanged, with no mapping applied.
                get公定価格算定種別 = i施設型
        End Select
    End Function


    ''' <summary>
    ''' 児童の延長利用時間（T_PRE_ENCHOUTIME）が施設の延長利用時間の上限（開所時間－標準時間）に納まっているか
    ''' 超過した児童がある場合は False を返し、strMsg にその内容を設定する
    ''' </summary>
    ''' <param name="strShisetsuNo">施設番号</param>
    ''' <param name="dtmTaishouYM">対象年月</param>
    ''' <param name="strMsg">超過した児童の内容</param>
    Friend Function Check_EnchoOver(ByVal strShisetsuNo As String, ByVal dtmTaishouYM As Date, ByRef strMsg As String) As Boolean
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        ' Each extension-time row is joined to the facility master row whose applicability range
        ' covers the month, with an open end read as '999812'. If several master rows cover the
        ' same month, the child appears once for each of them.
        Dim cmd As New NpgsqlCommand("SELECT E.NINTEISHO_NO, E.ENCHOURIYOU_TIME_ASA, E.ENCHOURIYOU_TIME_YU, " &
                                     "S.KAISHOTIME_23_WEEKDAY_START_HON, S.KAISHOTIME_23_WEEKDAY_END_HON, S.STDTIME_23_WEEKDAY_START_HON, S.STDTIME_23_WEEKDAY_END_HON " &
                                     "FROM T_PRE_ENCHOUTIME E INNER JOIN M_SHISETSUJOHO S ON S.SHISETSU_NO = E.SHISETSU_NO AND " &
                                     "@TAISHOU_YM BETWEEN S.SHISETSU_TEKIYOU_START AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') " &
                                     "WHERE E.SHISETSU_NO = @SHISETSU_NO AND E.TAISYO_DATE = @TAISHOU_YM ORDER BY E.NINTEISHO_NO", cn)
        cmd.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
        ' Only year and month are kept, so any day in the month gives the same key, which is
        ' compared with the yyyyMM text columns.
        cmd.Parameters.AddWithValue("@TAISHOU_YM", Format(dtmTaishouYM, "yyyyMM"))
        ' strMsg is cleared first, so the result and message reflect only this call, whatever the
        ' caller passed in.
        strMsg = ""
        Try
            cn.Open()
            Dim dr As NpgsqlDataReader = cmd.ExecuteReader()
            While dr.Read()
                '上限（朝：標準開始－開所開始、夕：開所終了－標準終了）、時間未設定の施設は判定しない
                If dr("KAISHOTIME_23_WEEKDAY_START_HON").ToString = "" OrElse dr("STDTIME_23_WEEKDAY_START_HON").ToString = "" Then Continue While
                ' Morning limit is standard start minus opening start. For example, opening at
                ' 7:00 and standard at 7:30 gives 0.5 hours. TimeSpan.Parse throws on text that is
                ' not a time of day.
                Dim decMaxAsa As Decimal = CDec((TimeSpan.Parse(dr("STDTIME_23_WEEKDAY_START_HON").ToString) - TimeSpan.Parse(dr("KAISHOTIME_23_WEEKDAY_START_HON").ToString)).TotalHours)
                ' Evening limit is opening end minus standard end. For example, standard ending at
                ' 18:30 and opening ending at 19:00 gives 0.5 hours.
                Dim decMaxYu As Decimal = CDec((TimeSpan.Parse(dr("KAISHOTIME_23_WEEKDAY_END_HON").ToString) - TimeSpan.Parse(dr("STDTIME_23_WEEKDAY_END_HON").ToString)).TotalHours)
                ' Val reads leading numeric text, so "1.5" gives 1.5 and an empty value gives 0.
                Dim decAsa As Decimal = CDec(Val(dr("ENCHOURIYOU_TIME_ASA").ToString))
                Dim decYu As Decimal = CDec(Val(dr("ENCHOURIYOU_TIME_YU").ToString))
                ' The test is strict, so a time equal to the limit is not reported.
                If decAsa > decMaxAsa Then
                    ' A child over both limits gets two lines, one for morning and one for
                    ' evening.
                    strMsg &= "認定証番号：" & dr("NINTEISHO_NO").ToString & "　延長利用時間（朝）：" & decAsa & "時間（上限：" & decMaxAsa & "時間）" & vbCrLf
                End If
                If decYu > decMaxYu Then
                    strMsg &= "認定証番号：" & dr("NINTEISHO_NO").ToString & "　延長利用時間（夕）：" & decYu & "時間（上限：" & decMaxYu & "時間）" & vbCrLf
                End If
            End While
            dr.Close()
        Finally
            cmd.Dispose()
            ' The connection closes even when the query or a parse throws; the exception still
            ' reaches the caller.
            cn.Close()
        End Try
        ' Returns True when no line was added, including when there are no rows or every row was
        ' skipped.
        Return strMsg = ""
    End Function

End Module
