' Computes two per-child billing amounts from the monthly usage grid dgvRiyouZisseki: a fee
' reduction and a disability-related addition. It also reads per-facility settings for the target
' month from PostgreSQL, derives standard-time, Saturday and over-8-hour indicators into
' form-level pWk fields, and maintains rows of the dgvJosei grid. Both amount routines follow the
' same path. They take the peak morning and evening times from the grid, price their sum through
' call_CalcSeikyu, divide the result by 10, write it to dgvJosei through addShiJosei, and show it
' in a text box. The grid column indexes, intHoikujoFlg and ndrShisetsuData are shared form state
' that must be filled before these routines run.
Imports Npgsql
Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Configuration

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

#Region "108-保育料（減免）"
    '
    '
    Private Sub keisan_HoikuryoGenmen(sShisetsuNo As String, sTaishouYM As String, sNinteiKbn As String, _
                                    sFUTAN_KBN_KUNI As String)
        ' Acts only when the certification kbn is "2" or "3" and the national burden kbn is "01"
        ' or "02"; otherwise dgvJosei and txtHoikuryoGenmen are left exactly as they were.
        Dim iGetGaku As Integer = 0
        Dim iSeikyu_M As Integer = 0
        Dim iHan As Integer = 0
        Dim dSagaku_M As Decimal
        Dim dGenmen_M As Decimal
        Dim dGenmen_Y As Decimal

        Dim sFutanKbnUnch As String = ""
        Dim sFutanKbnFuto As String = ""
        Dim sSeikyuKbn As String = "020417"
        Dim sTyousyuKbn As String = ""
        Dim sPrmSagakumeisaisyo_kbn As String = ""
        Dim sKyufuShubetsuCd As String = ""
        Dim iSyoguKaizen As Integer = 0
        Dim iJigyoushaHojin As String = ""

        ' The facility counts as matching when its first four characters plus "0" equal the
        ' CityCode app setting, so a facility number starting "1234" matches CityCode "12340"; a
        ' facility number shorter than four characters makes Substring raise.
        sTyousyuKbn = System.Configuration.ConfigurationManager.AppSettings("CityCode")
        If sShisetsuNo.Substring(0, 4) + "0" = sTyousyuKbn Then
            iJigyoushaHojin = "1"
        Else
            iJigyoushaHojin = "0"
        End If

        'if Ninnteikbn=2,3　且つ、負担区分国基=01,02の場合
        If (sNinteiKbn = "2" Or sNinteiKbn = "3") And (sFUTAN_KBN_KUNI = "01" Or sFUTAN_KBN_KUNI = "02") Then

            dSagaku_M = 0
            dGenmen_M = 0
            dGenmen_Y = 0

            ' With intHoikujoFlg = 0 only the actual-time columns (9 for morning, JISSEKI_YU_NO
            ' for evening) are read; otherwise each row's out-of-hours column is added first. In
            ' both cases the result is the largest single-row value, not a monthly total.
            If intHoikujoFlg = 0 Then
                For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                    Dim decGensTime_M As Decimal = chgTimeValToSng(dgvRiyouZisseki(9, i).Value)
                    Dim decGensTime_Y As Decimal = chgTimeValToSng(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value)
                    If dGenmen_M < decGensTime_M Then dGenmen_M = decGensTime_M
                    If dGenmen_Y < decGensTime_Y Then dGenmen_Y = decGensTime_Y

                Next

            Else
                For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                    Dim decGensTime_M As Decimal = chgTimeValToSng(dgvRiyouZisseki(9, i).Value) + chgTimeValToSng(dgvRiyouZisseki(JIKANGAI_ASA_NO, i).Value)
                    Dim decGensTime_Y As Decimal = chgTimeValToSng(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value) + chgTimeValToSng(dgvRiyouZisseki(JIKANGAI_YU_NO, i).Value)
                    If dGenmen_M < decGensTime_M Then dGenmen_M = decGensTime_M
                    If dGenmen_Y < decGensTime_Y Then dGenmen_Y = decGensTime_Y

                Next

            End If
            ' Peak morning plus peak evening, e.g. 1.5 and 0.5 give 2.0; it is scaled by 10 before
            ' being passed as text, so 2 hours goes to call_CalcSeikyu as 20.
            dSagaku_M = dGenmen_M + dGenmen_Y

            If iJigyoushaHojin = "1" Then
                ' call_CalcSeikyu fills iHan and the burden, benefit-type and improvement values
                ' by reference; those feed the dgvJosei row below.
                Call call_CalcSeikyu(New DataTable, sShisetsuNo, sTaishouYM, cSYSCD_HOIKURYOGENMEN, CStr(dSagaku_M * 10), "", iGetGaku, iSeikyu_M, iHan, _
                                sFutanKbnFuto, sKyufuShubetsuCd, iSyoguKaizen)
            Else
                ' For non-matching facilities the amount is zero, so addShiJosei removes or skips
                ' the row instead of pricing it.
                iHan = 0
            End If


            ' VB's "/" yields a Double that is converted back to Integer with banker's rounding:
            ' 125 becomes 12 and 135 becomes 14.
            iHan = iHan / 10

            ' This key identifies the dgvJosei row. Because addShiJosei looks for an existing row
            ' with the same key, running the calculation again replaces the amount instead of
            ' adding a second row.
            sPrmSagakumeisaisyo_kbn = cSYSCD_HOIKURYOGENMEN.Trim() + sFutanKbnFuto.Trim() + HOIKUHITUYOU1
            addShiJosei(sPrmSagakumeisaisyo_kbn, DSet(sSeikyuKbn, cSYSCD_HOIKURYOGENMEN, False, 0), _
                        iHan, sFutanKbnFuto, sKyufuShubetsuCd, iSyoguKaizen)


            txtHoikuryoGenmen.Text = KinGakuChk(CInt(iHan.ToString))

        End If


    End Sub
#End Region


#Region "109-障害時加算"
    '
    '
    Private Sub keisan_SYOUGAIJIKASAN(sShisetsuNo As String, sTaishouYM As String, sNinteiKbn As String, _
                                    sSHOGAIJI_KBN As String)

        ' 措置タイプチェック
        If Check_Shisetsu(ndrShisetsuData("SHISETSU_SBT").ToString(), getTextBoxFromCode(txtNinteiKb_Inf), ndrShisetsuData("SHISETSU_TYPE").ToString()) Then
            ' Facilities passing Check_Shisetsu are checked first, and for them any kbn other than
            ' "0" triggers the addition. Only when that check fails does Check_Shisetsu_3 apply,
            ' and it also requires certification "2" or "3" and a kbn of exactly "1".
            If sSHOGAIJI_KBN <> "0" Then
                call_Keisan_SYOUGAIJIKASAN(sShisetsuNo, sTaishouYM)
            End If
            ' 措置タイプチェック
        ElseIf Check_Shisetsu_3(ndrShisetsuData("SHISETSU_SBT").ToString(), ndrShisetsuData("SHISETSU_TYPE").ToString()) Then

            If (sNinteiKbn = "2" Or sNinteiKbn = "3") And sSHOGAIJI_KBN = "1" Then

                call_Keisan_SYOUGAIJIKASAN(sShisetsuNo, sTaishouYM)

            End If
        End If

    End Sub
    '
    '
    Private Sub call_Keisan_SYOUGAIJIKASAN(sShisetsuNo As String, sTaishouYM As String)
        ' Repeats the keisan_HoikuryoGenmen calculation under cSYSCD_SYOUGAIJIKASAN without any
        ' kbn gating of its own; the caller decides whether it runs. A change to the time
        ' aggregation or the divide-by-10 step in one routine has to be mirrored in the other.
        Dim iGetGaku As Integer = 0
        Dim iSeikyu_M As Integer = 0
        Dim iHan As Integer = 0
        Dim dSagaku_M As Decimal
        Dim dGenmen_M As Decimal
        Dim dGenmen_Y As Decimal

        Dim sFutanKbnUnch As String = ""
        Dim sFutanKbnFuto As String = ""
        Dim sSeikyuKbn As String = "020417"
        Dim sTyousyuKbn As String = ""
        Dim sPrmSagakumeisaisyo_kbn As String = ""
        Dim sKyufuShubetsuCd As String = ""
        Dim iSyoguKaizen As Integer = 0
        Dim iJigyoushaHojin As String = ""

        sTyousyuKbn = System.Configuration.ConfigurationManager.AppSettings("CityCode")
        If sShisetsuNo.Substring(0, 4) + "0" = sTyousyuKbn Then
            iJigyoushaHojin = "1"
        Else
            iJigyoushaHojin = "0"
        End If

        dSagaku_M = 0
        dGenmen_M = 0
        dGenmen_Y = 0

        If intHoikujoFlg = 0 Then
            For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                Dim decGensTime_M As Decimal = chgTimeValToSng(dgvRiyouZisseki(9, i).Value)
                Dim decGensTime_Y As Decimal = chgTimeValToSng(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value)
                If dGenmen_M < decGensTime_M Then dGenmen_M = decGensTime_M
                If dGenmen_Y < decGensTime_Y Then dGenmen_Y = decGensTime_Y

            Next

        Else
            For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1

                Dim decGensTime_M As Decimal = chgTimeValToSng(dgvRiyouZisseki(9, i).Value) + chgTimeValToSng(dgvRiyouZisseki(JIKANGAI_ASA_NO, i).Value)
                Dim decGensTime_Y As Decimal = chgTimeValToSng(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value) + chgTimeValToSng(dgvRiyouZisseki(JIKANGAI_YU_NO, i).Value)
                If dGenmen_M < decGensTime_M Then dGenmen_M = decGensTime_M
                If dGenmen_Y < decGensTime_Y Then dGenmen_Y = decGensTime_Y

            Next

        End If
        dSagaku_M = dGenmen_M + dGenmen_Y

        If iJigyoushaHojin = "1" Then
            Call call_CalcSeikyu(New DataTable, sShisetsuNo, sTaishouYM, cSYSCD_SYOUGAIJIKASAN, CStr(dSagaku_M * 10), "", iGetGaku, iSeikyu_M, iHan, _
                            sFutanKbnFuto, sKyufuShubetsuCd, iSyoguKaizen)
        Else
            iHan = 0
        End If

        ' The same banker's rounding applies here as in the fee-reduction amount.
        iHan = iHan / 10

        sPrmSagakumeisaisyo_kbn = cSYSCD_SYOUGAIJIKASAN.Trim() + sFutanKbnFuto.Trim() + HOIKUHITUYOU1
        addShiJosei(sPrmSagakumeisaisyo_kbn, DSet(sSeikyuKbn, cSYSCD_SYOUGAIJIKASAN, False, 0), _
                    iHan, sFutanKbnFuto, sKyufuShubetsuCd, iSyoguKaizen)


        ' The text box shows the same rounded amount that was passed to addShiJosei.
        txtSyougaijiKasan.Text = KinGakuChk(CInt(iHan.ToString))

    End Sub


#End Region

    '
    '
    Private Function chkFutanKbn(iSysCode As String) As Boolean
        Dim bRtn As Boolean = True

        Return bRtn

    End Function
    '
    '
    '
    '　本体で開いているレコードセットはM_SHISETSUJOHO_DJリコードセットのため
    '　負担額計算で有用される入所者毎の項目を別recordSetで取得する
    Private Function getShisetsuJohoDj(sShisetsuNo As String, sTaishouYM As String, _
                            ByRef retEnchohoikuksn_Yu As String, ByRef retAzukariTudo_H As String, _
                             ByRef retAzukariTudo_K As String, ByRef retAzukariHeikinRiyouEnji As String, _
                            ByRef retAzukariNenRiyouSu As Integer) As Boolean
        ' True means the query ran, even when no row matched; False comes only from the Catch, and
        ' then the ByRef outputs keep whatever the caller passed in.
        Dim retStatus As Boolean = False

        Dim objConn As New NpgsqlConnection(DBCONNECTION)
        Dim sql As StringBuilder = New StringBuilder()
        Dim objCmd As NpgsqlCommand = New NpgsqlCommand()
        Dim objRd As NpgsqlDataReader = Nothing
        Dim daTemp As New NpgsqlDataAdapter
        sql = New StringBuilder()

        Try
            'データベースを開く
            objConn.Open()
            'データベースを開く

            sql.Append("SELECT " & " * ")
            sql.Append(" FROM M_SHISETSUJOHO_DJ " & " ")
            sql.Append(" " & " WHERE SHISETSU_NO = @SHISETSU_NO ")
            ' The month text has 年 replaced by "/" and 月 removed, is parsed by CDate and formatted
            ' as yyyyMM. It is then compared as text against the start and end columns, with a
            ' null end treated as '999812'.
            sql.Append(" " & " AND '" & Format(CDate(Replace(Replace(sTaishouYM, "年", "/"), "月", "")), "yyyyMM"))
            sql.Append("' BETWEEN SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END,'999812') ")

            objCmd = New NpgsqlCommand(sql.ToString, objConn)
            objCmd.Parameters.AddWithValue("@SHISETSU_NO", sShisetsuNo.Trim)
            objRd = objCmd.ExecuteReader(CommandBehavior.Default)

            ' Only the first returned row is read, so if several validity periods cover the month,
            ' the database row order decides which one is used.
            If objRd.HasRows Then
                objRd.Read()
                retAzukariTudo_H = objRd("AZUKARI_TSUDO").ToString.Trim()
                retAzukariTudo_K = objRd("AZUKARI_TSUDO_KYUJITSU").ToString.Trim()
                retAzukariHeikinRiyouEnji = objRd("AZUKARI_HEIKINRIYOUENJI").ToString.Trim()
                ' The string is converted implicitly to Integer; a blank or non-numeric value
                ' raises, which lands in the Catch and makes the function return False.
                retAzukariNenRiyouSu = objRd("AZUKARI_NENKANNOBERIYOUSU").ToString.Trim()
                retEnchohoikuksn_Yu = objRd("ENCHOHOIKU_KSN_YU").ToString.Trim()

            Else
                ' With no matching row the outputs are reset to blanks and zero, so the caller
                ' sees "no settings" rather than stale values.
                retAzukariTudo_H = ""
                retAzukariTudo_K = ""
                retAzukariHeikinRiyouEnji = ""
                retAzukariNenRiyouSu = 0
                retEnchohoikuksn_Yu = ""
            End If
            retStatus = True

        Catch ex As Exception
            'ログ出力
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Call LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            'ログ出力
        Finally
            ' Runs on success and on failure, so the command, reader and connection are released
            ' whether or not the query raised.
            objCmd.Dispose()
            If objRd IsNot Nothing Then
                objRd.Close()
            End If
            objConn.Close()
        End Try

        Return retStatus

    End Function


    Private Sub setHyojunHantei(sShisetsuStb As String, sNinteiKbn As String)

        ' Recomputes the form-level pWk indicators from the usage grid; callers read those fields
        ' afterwards. pWkMax_Sat_Asa_T and pWkMax_Sat_Yu_T are not reset here and are only written
        ' in the intHoikujoFlg <> 0 branch, so otherwise they keep their previous values.
        Dim iCntAsa_Y As Integer = 0
        Dim iCntAsa_K As Integer = 0
        Dim sTime_Future As String
        Dim sTime_Hourei As String
        Dim sTime_FutureEnd As String
        Dim sTime_HoureiEnd As String
        Dim dMax_Asa_M As Decimal = 0
        Dim dMax_Asa_M_T As Decimal = 0
        Dim dMax_Asa_Y As Decimal = 0
        Dim dMax_Asa_Y_T As Decimal = 0
        Dim iCntSat_M As Integer = 0
        Dim iCntSat_Y As Integer = 0
        Dim iCnt8H As Integer = 0
        Dim FutureEnd_Asa_H As Integer = 2000
        Dim FutureEnd_Yu_H As Integer = 0

        Dim FutureEnd_Asa_M As Decimal = 0
        Dim FutureEnd_Asa_M_T As Decimal = 0
        Dim FutureEnd_Yu_M As Decimal = 0
        Dim FutureEnd_Yu_M_T As Decimal = 0
        Dim iCntSat_M_T As Integer = 0
        Dim iCntSat_Y_T As Integer = 0
        Dim iCnt14_24H As Integer = 0

        ' Reset first, so that a branch that sets nothing leaves these indicators at zero for this
        ' run.
        pWkFlg_Hyoujun_Asa = 0
        pWkFlg_Hyoujun_Yu = 0
        pWkFlg_Sat_Asa = 0
        pWkFlg_Sat_Yu = 0
        pWkMax_Sat_Asa = 0
        pWkMax_Sat_Yu = 0
        pWkFlg_KyujitsuHoikuSyogaiji = 0
        pWkCnt_8H_Ovr = 0

        For i As Integer = 0 To dgvRiyouZisseki.RowCount - 1
            Dim sothoiji As String = chgTimeValToSng(dgvRiyouZisseki(SO_JIKAN_NO, i).Value)
            ' The flag is set once any row has "1" in column 2 and a non-empty column 6 or 7, and
            ' it is never cleared within the loop.
            If If((dgvRiyouZisseki(2, i).Value.ToString() = "1") And ((dgvRiyouZisseki(6, i).Value <> "") Or (dgvRiyouZisseki(7, i).Value <> "")), True, False) Then iCnt14_24H = 1

            If intHoikujoFlg = 0 Then

                ' Removing the colons turns "07:30" into "0730", so times compare as integers
                ' (730).
                Dim sTime_FutureStr As String = CStr(dgvRiyouZisseki(6, i).Value.Replace(":", ""))
                Dim sTime_HoureiEndStr As String = CStr(dgvRiyouZisseki(7, i).Value.Replace(":", ""))
                Dim sTime_FutureEndStr As String = CStr(dgvRiyouZisseki(16, i).Value.Replace(":", ""))

                Dim sCoreETime As String = CStr(dgvRiyouZisseki(CORETIME_E_NO, i).Value.Replace(":", ""))
                Dim sStdTime_S As String = CStr(dgvRiyouZisseki(STDTIME_S_NO, i).Value.Replace(":", ""))
                Dim sStdTime_E As String = CStr(dgvRiyouZisseki(STDTIME_E_NO, i).Value.Replace(":", ""))

                sTime_Hourei = sCoreETime

                ' The early-start indicator is set when the recorded start is before the standard
                ' start, e.g. 0700 < 0730; a blank start is skipped.
                If sTime_FutureStr.Trim <> "" Then
                    ' Val reads a blank standard time as 0.
                    If CInt(sTime_FutureStr) < CInt(Val(sStdTime_S)) Then
                        iCntAsa_Y = 1
                    End If
                End If
                ' The late-finish indicator is set when the recorded end is after the standard
                ' end.
                If sTime_HoureiEndStr.Trim <> "" Then
                    If CInt(sTime_HoureiEndStr) > CInt(Val(sStdTime_E)) Then
                        iCntAsa_K = 1
                    End If
                End If

                Dim decMax_Asa_M As Decimal = chgTimeValToSng(dgvRiyouZisseki(9, i).Value)

                ' Only rows with nonzero morning time add to the total, count as a Saturday when
                ' column 1 is "土", and compete for the maximum.
                If decMax_Asa_M <> 0 Then
                    FutureEnd_Asa_M += decMax_Asa_M
                    If (dgvRiyouZisseki(1, i).Value = "土") Then
                        iCntSat_M += 1
                    End If

                    If dMax_Asa_M < decMax_Asa_M Then dMax_Asa_M = decMax_Asa_M
                End If

                Dim decMax_Asa_Y As Decimal = chgTimeValToSng(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value)

                If decMax_Asa_Y <> 0 Then
                    FutureEnd_Yu_M += decMax_Asa_Y
                    If (dgvRiyouZisseki(1, i).Value = "土") Then
                        iCntSat_Y += 1
                    End If

                    If dMax_Asa_Y < decMax_Asa_Y Then dMax_Asa_Y = decMax_Asa_Y
                End If


            Else

                Dim decMax_Asa_M As Decimal = chgTimeValToSng(dgvRiyouZisseki(JIKANGAI_ASA_NO, i).Value)
                Dim decMax_Asa_Y As Decimal = chgTimeValToSng(dgvRiyouZisseki(JIKANGAI_YU_NO, i).Value)

                Dim decMax_Asa_M_1 As Decimal = chgTimeValToSng(dgvRiyouZisseki(9, i).Value)
                Dim decMax_Asa_Y_1 As Decimal = chgTimeValToSng(dgvRiyouZisseki(JISSEKI_YU_NO, i).Value)

                ' The "02" and "01" codes count Saturdays the same way, while any other code
                ' leaves both Saturday counts at zero. Text shorter than three characters makes
                ' Substring raise.
                If Me.txtHoikuHitsuyoryo.Text.Substring(Me.txtHoikuHitsuyoryo.Text.Length - 3).Trim() = "02" Then
                    If decMax_Asa_M_1 > 0 Then
                        If (dgvRiyouZisseki(1, i).Value = "土") Then
                            iCntSat_M += 1
                        End If
                    End If
                    If decMax_Asa_Y_1 > 0 Then
                        If (dgvRiyouZisseki(1, i).Value = "土") Then
                            iCntSat_Y += 1
                        End If
                    End If
                ElseIf Me.txtHoikuHitsuyoryo.Text.Substring(Me.txtHoikuHitsuyoryo.Text.Length - 3).Trim() = "01" Then
                    If decMax_Asa_M_1 > 0 Then
                        If (dgvRiyouZisseki(1, i).Value = "土") Then
                            iCntSat_M += 1
                        End If
                    End If
                    If decMax_Asa_Y_1 > 0 Then
                        If (dgvRiyouZisseki(1, i).Value = "土") Then
                            iCntSat_Y += 1
                        End If
                    End If
                End If

                ' The first positive actual morning time always exceeds the initial zero, so
                ' pWkFlg_Hyoujun_Asa becomes 1 as soon as any row has morning time; the same holds
                ' for the evening flag below.
                If decMax_Asa_M_1 > 0 Then
                    If dMax_Asa_M_T < decMax_Asa_M_1 Then
                        dMax_Asa_M_T = decMax_Asa_M_1
                        pWkFlg_Hyoujun_Asa = 1
                    End If
                End If

                ' In this branch dMax_Asa_M and FutureEnd_Asa_M track the out-of-hours column,
                ' while dMax_Asa_M_T tracks actual time.
                If decMax_Asa_M > 0 Then
                    If dMax_Asa_M < decMax_Asa_M Then dMax_Asa_M = decMax_Asa_M
                    FutureEnd_Asa_M += decMax_Asa_M
                End If

                If decMax_Asa_Y_1 > 0 Then
                    If dMax_Asa_Y_T < decMax_Asa_Y_1 Then
                        dMax_Asa_Y_T = decMax_Asa_Y_1
                        pWkFlg_Hyoujun_Yu = 1
                    End If
                End If

                If decMax_Asa_Y > 0 Then
                    If dMax_Asa_Y < decMax_Asa_Y Then dMax_Asa_Y = decMax_Asa_Y
                    FutureEnd_Yu_M += decMax_Asa_Y
                End If
            End If

            Dim m_sotoJikan As Decimal = chgTimeValToSng(dgvRiyouZisseki(SO_JIKAN_NO, i).Value)

            ' Counts rows whose total time is over 8 hours; the count is published only for
            ' facility types "09" and "10".
            If m_sotoJikan > 8 Then
                iCnt8H = iCnt8H + 1
            End If
        Next

        If intHoikujoFlg = 0 Then
            ' Because And binds tighter than Or, psShisetsuType = "11" is required only for type
            ' "12"; types "01", "03", NENREI0, "05" and "06" qualify whatever psShisetsuType is.
            If (sNinteiKbn = "2" Or sNinteiKbn = "3") And (sShisetsuStb = "01" Or sShisetsuStb = "03" Or sShisetsuStb = NENREI0 Or sShisetsuStb = "05" Or sShisetsuStb = "06" Or sShisetsuStb = "12" And psShisetsuType = "11") Then

                ' Code "02" sets both standard-time flags outright; code "01" sets only the side
                ' where an early start or late finish was seen.
                If psHoikuHitsuyoryoKbn = "02" Then
                    pWkFlg_Hyoujun_Asa = 1
                    pWkFlg_Hyoujun_Yu = 1
                ElseIf psHoikuHitsuyoryoKbn = "01" Then
                    If iCntAsa_Y > 0 Then
                        pWkFlg_Hyoujun_Asa = 1
                    End If
                    If iCntAsa_K > 0 Then
                        pWkFlg_Hyoujun_Yu = 1
                    End If
                End If

                If iCntSat_M > 0 Then
                    pWkFlg_Sat_Asa = 1
                Else
                    pWkFlg_Sat_Asa = 0
                End If

                ' Hours are scaled to an integer with two decimals, e.g. 1.5 becomes 150;
                ' Convert.ToInt32 rounds a .5 remainder to even.
                pWkMax_Sat_Asa = Convert.ToInt32(dMax_Asa_M * 100)

                If iCntSat_Y > 0 Then
                    pWkFlg_Sat_Yu = 1
                Else
                    pWkFlg_Sat_Yu = 0
                End If
                pWkMax_Sat_Yu = Convert.ToInt32(dMax_Asa_Y * 100)

            End If
        Else
            If (sNinteiKbn = "2" Or sNinteiKbn = "3") Then

                If iCntSat_M > 0 Then
                    pWkFlg_Sat_Asa = 1
                Else
                    pWkFlg_Sat_Asa = 0
                End If

                ' Here the non-_T fields receive the actual-time maxima and the _T fields receive
                ' the out-of-hours maxima.
                pWkMax_Sat_Asa = Convert.ToInt32(dMax_Asa_M_T * 100)
                pWkMax_Sat_Asa_T = Convert.ToInt32(dMax_Asa_M * 100)

                If iCntSat_Y > 0 Then
                    pWkFlg_Sat_Yu = 1
                Else
                    pWkFlg_Sat_Yu = 0
                End If
                pWkMax_Sat_Yu = Convert.ToInt32(dMax_Asa_Y_T * 100)
                pWkMax_Sat_Yu_T = Convert.ToInt32(dMax_Asa_Y * 100)

            End If
        End If

        ' The same precedence applies: type "01" qualifies alone, while "12" also needs
        ' psShisetsuType = "11".
        If sShisetsuStb = "01" Or sShisetsuStb = "12" And psShisetsuType = "11" Then
            If psShogaijiKbn = "1" And iCnt14_24H = 1 Then
                pWkFlg_KyujitsuHoikuSyogaiji = 1
            End If
        End If

        ' For other facility types pWkCnt_8H_Ovr stays at the zero set above.
        If sShisetsuStb = "09" Or sShisetsuStb = "10" Then
            pWkCnt_8H_Ovr = iCnt8H
        End If

    End Sub
#Region "テキスト-請求用データ保持からの追加・削除"
    ''' <summary>
    ''' 受取人情報リストの追加
    ''' </summary>
    ''' <param name="sSeikyuCode"></param>
    ''' <param name="sRiyouNaiyou"></param>
    ''' <param name="iSanteiGaku"></param>
    ''' <remarks></remarks>
    Private Sub addShiJosei(ByVal sSeikyuCode As String, ByVal sRiyouNaiyou As String, ByVal iSanteiGaku As Integer, _
                                ByVal sKouteikakakuSbn As String, ByVal sKyufuShubetsuCd As String, ByVal iSyoguKaizen As Integer)
        ' Only the first row whose column 0 equals the code is updated. Column 2 receives the new
        ' amount, and column 4 becomes that amount minus column 3; e.g. column 3 of 500 and a new
        ' amount of 800 gives 300. The row is removed when all three values are zero.
        Dim bJudge As Boolean = False
        Dim iSeikyuM As Integer = 0
        Dim iYoubi2 As Integer = 0
        Dim iYoubi3 As Integer = 0

        For i As Integer = 0 To dgvJosei.RowCount - 1
            If dgvJosei(0, i).Value = sSeikyuCode Then
                iYoubi2 = CInt(dgvJosei(3, i).Value)
                dgvJosei(2, i).Value = KinGakuChk(CInt(iSanteiGaku.ToString))
                iYoubi3 = iSanteiGaku - iYoubi2
                dgvJosei(4, i).Value = KinGakuChk(iYoubi3)

                If CInt(iSanteiGaku.ToString) = 0 And iYoubi2 = 0 And iYoubi3 = 0 Then
                    dgvJosei.Rows.RemoveAt(i)
                End If
                bJudge = True
                Exit For
            End If
        Next
        ' When no row exists, a zero amount adds nothing. A nonzero amount adds a row whose column
        ' 3 comes from Sagaku_Set2, called with the facility, the yyyyMM month, the code and
        ' lblHan; lblHan.Text must be numeric for CInt.
        If Not bJudge And iSanteiGaku <> 0 Then
            iSeikyuM = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM2.Text), "yyyyMM"), sSeikyuCode, _
                                    "T_SEIKYUM_JS_CODE", "KINGAKU", CInt(lblHan.Text), txtJidouCd_Inf.Text)


            dgvJosei.Rows.Add(New Object() {sSeikyuCode, sRiyouNaiyou, KinGakuChk(iSanteiGaku.ToString), KinGakuChk(iSeikyuM.ToString), _
                                KinGakuChk(CStr(CInt(iSanteiGaku) - iSeikyuM)), sKouteikakakuSbn, sKyufuShubetsuCd, iSyoguKaizen})
            ' Only newly added rows get a read-only amount cell; rows updated above keep their
            ' existing setting.
            dgvJosei(2, dgvJosei.RowCount - 1).ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' 受取人情報リストの削除
    ''' </summary>
    ''' <param name="sSeikyuCode"></param>
    ''' <param name="sRiyouNaiyou"></param>
    ''' <param name="iSanteiGaku"></param>
    ''' <remarks></remarks>
    Private Sub delShiJosei(ByVal sSeikyuCode As String, ByVal sRiyouNaiyou As String, ByVal iSanteiGaku As Integer, _
                            ByVal sKouteikakakuSbn As String, ByVal sKyufuShubetsuCd As String, ByVal iSyoguKaizen As Integer)

        ' Removes only the first row with a matching code; when nothing matches, the grid is
        ' unchanged.
        For i As Integer = 0 To dgvJosei.RowCount - 1
            If dgvJosei(0, i).Value = sSeikyuCode Then

                dgvJosei.Rows.RemoveAt(i)

                Exit For
            End If
        Next
    End Sub

#End Region
    '
    '一括計算与件のチェック起動
    '
    Private Sub setBtnIkkatuActiv()
        Dim stCls_Ankas As String = getCmbBoxFromCode(Me.cmbAzukariSyubetu)

        ' The bulk-calculation button ends up enabled only when the usage grid has rows and
        ' btnExec is enabled.
        btnIkkatu.Enabled = True
        If Me.dgvRiyouZisseki.RowCount = 0 Then
            btnIkkatu.Enabled = False
        End If
        If btnExec.Enabled = False Then
            btnIkkatu.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' ＴｅｘｔＢｏｘからコード部分のみを取得する(対象テキストボックスはTextプロパティの末尾3文字がコード)
    ''' </summary>
    ''' <param name="objTextBox">コード部分を取得するテキストボックス</param>
    ''' <returns>テキストボックスから取得したコード</returns>
    ''' <remarks></remarks>
    Private Function getTextBoxFromCode(objTextBox As TextBox) As String
        ' Returns the last three characters trimmed, so "XYZ 02" gives "02". Blank text gives "",
        ' and non-blank text shorter than three characters makes Substring raise, which the Catch
        ' turns into "".
        Dim sVal As String = ""
        Try
            If objTextBox.Text.Trim <> "" Then
                sVal = objTextBox.Text.Substring(objTextBox.Text.Length - 3).Trim()
            End If
        Catch ex As Exception
            sVal = ""
        End Try
        Return sVal
    End Function
    ''' <summary>
    ''' SelectedItem is an Object, so Trim and Substring are late-bound. An item without those
    ''' members, or one shorter than three characters, raises and yields "", as does having no
    ''' selection.
    ''' </summary>
    Private Function getCmbBoxFromCode(objCmbBox As ComboBox) As String
        Dim sVal As String = ""
        Try
            If Not IsNothing(objCmbBox.SelectedItem) Then
                If objCmbBox.SelectedItem.Trim <> "" Then

                    sVal = objCmbBox.SelectedItem.Substring(objCmbBox.SelectedItem.Length - 3).Trim()

                Else
                    sVal = ""
                End If
            Else
                sVal = ""
            End If
        Catch ex As Exception
            sVal = ""
        End Try
        Return sVal
    End Function
    Private Sub dgvRiyouZisseki_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRiyouZisseki.CellContentClick

    End Sub
    Private Sub txtTaishouYM1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTaishouYM1.KeyDown

    End Sub
End Class
