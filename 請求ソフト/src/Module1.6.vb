' Computes a whole-number person-month figure for one facility and one yyyyMM month, working from
' two bases: the facility's capacities by age band, and the enrolled children counted by age band
' in M_JIDOUJOHO. Ningetsu_Set reads the module-level row ndrShisetsuData, so that row must hold
' the target facility before the call. Both bases go through the same weighted formula, chosen by
' month cutoffs. The caller gets either the larger of the two results or only the child-based one.
' When a DataSet is passed, the function also appends a row of figures to its dt_p_eo施設定員実員情報
' table, and when dt_p_eo保育所情報 carries "2" in column 1, it takes its inputs from row 0 of that
' same table instead.
Option Strict Off
Option Explicit On

Imports Npgsql
Imports System.Text
Imports Ionic.Zip
Imports System.Reflection
Partial Module Module1

    '人月数算出処理
    Public Function Ningetsu_Set(ByVal strTaishouYM As String, Optional ByVal intRetFlg As Integer = 0, Optional ByRef dtSet As DataSet = Nothing) As Integer

        ' intNingetu holds the capacity-based result and intKintou the child-based one. Both are
        ' Decimal so that fractional sixtieths survive until the final rounding.
        Dim intNingetu As Decimal
        Dim intKintou As Decimal

        ' Every intermediate value is appended here and written as a single debug log entry just
        ' before the return.
        Dim logSb As New StringBuilder
        Dim funcNA As String = "人月数算出処理："
        LogClass.OutDebugLog("人月数算出処理 開始", "")

        logSb.AppendLine(funcNA & " P1:" & strTaishouYM & " P2:" & intRetFlg)

        Dim sbSQL As New StringBuilder
        Dim sbWHERE As New StringBuilder

        Dim iTeiin3_0 As Integer '利用定員(３－０)
        Dim iTeiin3_12 As Integer '利用定員(３－１，３－２)
        Dim iTeiin3_1 As Integer '利用定員(３－１)
        Dim iTeiin3_2 As Integer '利用定員(３－２)
        Dim iTeiin2_3 As Integer '利用定員(２－３)
        Dim iTeiin2_45 As Integer '利用定員(２－４，２－５)
        Dim iTeiin1_3 As Integer '利用定員(１－３)
        Dim iTeiin1_45 As Integer '利用定員(１－４，１－５)

        Dim iCntLevel0 As Integer = 0
        Dim iCntLevel1 As Integer = 0
        Dim iCntLevel2 As Integer = 0
        Dim iCntLevel3 As Integer = 0
        Dim iCntLevel4 As Integer = 0
        Dim iCntQuery As Integer = 0

        Dim iChildNum2_z1 As Integer
        Dim iChildNum1_z1 As Integer
        Dim iChildNum1_z2 As Integer
        Dim sbZenkaizen3 As New StringBuilder

        Dim iChildNum0 As Integer
        Dim iChildNum1 As Integer
        Dim iChildNum2 As Integer
        Dim iChildNum3 As Integer
        Dim iChildNum4 As Integer
        Dim iChildNum4_z As Integer

        ' CInt on the ToString of each column throws if a capacity is empty or non-numeric. Bands
        ' 3-1 and 3-2 are kept separately as well as summed, because the month-202404-onward path
        ' passes them separately.
        iTeiin3_0 = CInt(ndrShisetsuData.Item("RIYOTEIINN_3_0_HON").ToString)
        iTeiin3_12 = CInt(ndrShisetsuData.Item("RIYOTEIINN_3_1_HON").ToString) + CInt(ndrShisetsuData.Item("RIYOTEIINN_3_2_HON").ToString)
        iTeiin3_1 = CInt(ndrShisetsuData.Item("RIYOTEIINN_3_1_HON").ToString)
        iTeiin3_2 = CInt(ndrShisetsuData.Item("RIYOTEIINN_3_2_HON").ToString)
        iTeiin2_3 = CInt(ndrShisetsuData.Item("RIYOTEIINN_2_3_HON").ToString)
        iTeiin2_45 = CInt(ndrShisetsuData.Item("RIYOTEIINN_2_4_HON").ToString) + CInt(ndrShisetsuData.Item("RIYOTEIINN_2_5_HON").ToString)
        iTeiin1_3 = CInt(ndrShisetsuData.Item("RIYOTEIINN_1_3_HON").ToString)
        iTeiin1_45 = CInt(ndrShisetsuData.Item("RIYOTEIINN_1_4_HON").ToString) + CInt(ndrShisetsuData.Item("RIYOTEIINN_1_5_HON").ToString)

        logSb.AppendLine(funcNA & " 0:" & iTeiin3_0 & " 1:" & iTeiin3_1 & " 2:" & iTeiin3_2 & " 3:" & iTeiin2_3 & " 4:" & iTeiin2_45 & " 1g_3:" & iTeiin1_3 & " 1g_4:" & iTeiin1_45)

        ' The base count covers children of this facility who are enrolled on the 1st of the month
        ' (a null TAISHO_DATE counts as open-ended) and whose applicability period covers the
        ' month. strTaishouYM must be yyyyMM, or Substring throws.
        sbSQL.Append("SELECT COUNT(*) ")
        sbSQL.Append("FROM M_JIDOUJOHO ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ")
        sbSQL.Append("'" & strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01" & "' BETWEEN NYUSHO_DATE AND COALESCE(TAISHO_DATE,'99981231') AND ")
        ' The query deliberately ends with "AND", so every count below must append a birth-date
        ' condition to complete it.
        sbSQL.Append("'" & strTaishouYM & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")

        ' With a DataSet, types 01/07/08/10/12 give 230 and every other type gives 123. Without
        ' one, types 03–06 give 1 and the rest give 0, which means no certification filter at all.
        Dim flg As Integer = 0
        logSb.AppendLine(funcNA & " dt:" & IIf(dtSet Is Nothing, "nothing", "not nothing"))
        If Not dtSet Is Nothing Then
            Select Case ndrShisetsuData.Item("SHISETSU_SBT").ToString
                Case "01", "07", "08", "10", "12"
                    flg = 230
                Case "03", "04", "05", "06"
                    flg = 123
                Case Else
                    flg = 123
            End Select
        Else
            Select Case ndrShisetsuData.Item("SHISETSU_SBT").ToString
                Case "03", "04", "05", "06"
                    flg = 1
            End Select
        End If
        logSb.AppendLine(funcNA & " s-f:" & flg)
        ' The copy into sbZenkaizen3 must happen before NINTEI_KBN 2/3 is appended. Otherwise the
        ' side query would carry both conditions and always count zero. Only flg 123 actually runs
        ' the side counts.
        If flg = 1 Then
            sbSQL.Append("(NINTEI_KBN = '2' OR NINTEI_KBN = '3') AND ")
        Else
            Select Case flg
                Case 0
                Case 230, 123
                    sbZenkaizen3.Append(sbSQL.ToString)
                    sbSQL.Append("(NINTEI_KBN = '2' OR NINTEI_KBN = '3') AND ")
                    sbZenkaizen3.Append("(NINTEI_KBN = '1') AND ")
            End Select
        End If

        Dim aRange() As String = Nothing

        ' Get_SeinenDateRange is called with full-width digits ０ to ５ and yields birth-date bounds
        ' in (0) and (1). Age 0 uses only the lower bound, open upward.
        aRange = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01", "０")
        sbWHERE = New StringBuilder
        sbWHERE.Append("JIDOU_SEINEN_DATE >= '" & aRange(0) & "' ")

        iChildNum0 = DataCount(sbSQL.ToString & sbWHERE.ToString) '０歳児

        logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " it0:" & iChildNum0)

        aRange = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01", "１")

        sbWHERE = New StringBuilder
        sbWHERE.Append("JIDOU_SEINEN_DATE BETWEEN '" & aRange(0) & "' AND '" & aRange(1) & "' ")

        iChildNum1 = DataCount(sbSQL.ToString & sbWHERE.ToString)

        logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " it1:" & iChildNum1)

        aRange = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01", "２")

        sbWHERE = New StringBuilder
        sbWHERE.Append("JIDOU_SEINEN_DATE BETWEEN '" & aRange(0) & "' AND '" & aRange(1) & "' ")

        iChildNum2 = DataCount(sbSQL.ToString & sbWHERE.ToString)

        logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " it2:" & iChildNum2)

        ' This keeps the age-2 lower bound but replaces the upper bound with the 1st of the month
        ' minus 36 months. For 202406 that is 20210601, so it counts NINTEI_KBN 1 children in the
        ' age-2 band born on or before that day.
        If flg = 123 Then
            aRange(1) = Format(CDate(DateAdd("m", -36, strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01").ToString), "yyyyMMdd")

            sbWHERE = New StringBuilder
            sbWHERE.Append("JIDOU_SEINEN_DATE BETWEEN '" & aRange(0) & "' AND '" & aRange(1) & "' ")


            iChildNum2_z1 = DataCount(sbZenkaizen3.ToString & sbWHERE.ToString)

            logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " iz2:" & iChildNum2_z1)
        End If

        aRange = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01", "３")
        sbWHERE = New StringBuilder
        sbWHERE.Append("JIDOU_SEINEN_DATE BETWEEN '" & aRange(0) & "' AND '" & aRange(1) & "' ")

        iChildNum3 = DataCount(sbSQL.ToString & sbWHERE.ToString)

        logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " it3:" & iChildNum3)

        If flg = 123 Then

            ' This reuses the age-3 birth-date condition just built, applied to the NINTEI_KBN 1
            ' query.
            iChildNum1_z1 = DataCount(sbZenkaizen3.ToString & sbWHERE.ToString)

            logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " iz3:" & iChildNum1_z1)
        End If

        aRange = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01", "４")
        sbWHERE = New StringBuilder
        sbWHERE.Append("JIDOU_SEINEN_DATE BETWEEN '" & aRange(0) & "' AND '" & aRange(1) & "' ")

        iChildNum4 = DataCount(sbSQL.ToString & sbWHERE.ToString)

        logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " it4:" & iChildNum4)

        If flg = 123 Then

            ' iChildNum1_z2 collects NINTEI_KBN 1 children of age 4 here, and age 5 and over is
            ' added below. This mirrors how iCntQuery combines the same two bands.
            iChildNum1_z2 = DataCount(sbZenkaizen3.ToString & sbWHERE.ToString)

            logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " iz4:" & iChildNum1_z2)
        End If

        aRange = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01", "５")

        sbWHERE = New StringBuilder
        ' Age band 5 uses only the upper bound, so every older child still enrolled falls into it.
        sbWHERE.Append("JIDOU_SEINEN_DATE <= '" & aRange(1) & "' ")

        iChildNum4_z = DataCount(sbSQL.ToString & sbWHERE.ToString)

        logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " it5:" & iChildNum4_z)

        If flg = 123 Then
            iChildNum1_z2 = iChildNum1_z2 + DataCount(sbZenkaizen3.ToString & sbWHERE.ToString)

            logSb.AppendLine(funcNA & " sdr:" & aRange(0) & " sdr1:" & aRange(1) & " iz4:" & iChildNum1_z2)
        End If

        ' Level0 is age 0 and Level1 is ages 1 and 2 together, used by the pre-202404 formula.
        ' Level2 and Level3 are ages 1 and 2 separately, used by calcHaichiKijun. Level4 is age 3,
        ' and iCntQuery is age 4 and over.
        iCntLevel0 = iChildNum0

        iCntLevel1 = iChildNum1 + iChildNum2
        iCntLevel2 = iChildNum1
        iCntLevel3 = iChildNum2
        iCntLevel4 = iChildNum3
        iCntQuery = iChildNum4 + iChildNum4_z

        ' The column indexes read here are exactly the positions written by the Rows.Add at the
        ' end of this function, so the two lists must change together.
        If Not dtSet Is Nothing Then
            If dtSet.Tables.Contains("dt_p_eo保育所情報") AndAlso dtSet.Tables("dt_p_eo保育所情報").Rows(0)(1) = "2" Then
                iTeiin3_0 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(3))
                iTeiin3_12 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(2))
                iTeiin3_1 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(36))
                iTeiin3_2 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(37))
                iTeiin2_3 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(1))
                iTeiin2_45 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(0))
                iTeiin1_45 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(11))
                iTeiin1_3 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(12))
                iCntLevel0 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(9))
                iCntLevel1 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(8))
                iCntLevel2 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(38))
                iCntLevel3 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(39))
                iCntLevel4 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(7))
                iCntQuery = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(6))
                iChildNum1_z2 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(KATEITEKI_SONOTA))
                iChildNum1_z1 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(KATEITEKI_HOJOSHA))
                iChildNum2_z1 = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(17))
            End If
        End If
        ' Kaizen3 is the per-child weight of the age-3 term, 3 when KAIZEN3HAICHI_KSN is "0" and 4
        ' otherwise.
        Dim Kaizen3 As Integer = 0
        Dim Kaizen3_2 As Integer = 0
        Dim Kaizen3_3 As Integer = 0

        If ndrShisetsuData.Item("KAIZEN3HAICHI_KSN").ToString = "0" Then
            Kaizen3 = 3
        Else
            Kaizen3 = 4
        End If

        If ndrShisetsuData.Item("KAIZEN3HAICHI_KSN").ToString = "0" Then
            Kaizen3_2 = 20
        Else
            Kaizen3_2 = KATEITEKI_SONOTA
        End If

        If ndrShisetsuData.Item("KAIZEN4HAICHI_KSN").ToString = "0" Then
            Kaizen3_3 = 30
        Else
            Kaizen3_3 = 25
        End If

        logSb.AppendLine(funcNA & " z0:" & iCntLevel0 & " z1:" & iCntLevel2 & " z2:" & iCntLevel3 & " z3:" & iCntLevel4 & " z4:" & iCntQuery &
                                 " k:" & Kaizen3 & " k3:" & Kaizen3_2 & " k4:" & Kaizen3_3)
        ' For types 03–06, the legacy formula below stays in force one year longer, until 202304
        ' instead of 202204.
        Dim fHoikushi As Boolean
        Select Case ndrShisetsuData.Item("SHISETSU_SBT").ToString
            Case "03", "04", "05", "06"
                fHoikushi = True
            Case Else
                fHoikushi = False
        End Select

        ' Plain string comparison orders months correctly only because both sides are six-digit
        ' yyyyMM.
        Const strKakuteiDate As String = "202404"

        If strTaishouYM < strKakuteiDate Then
            ' Each band's weighted sum is divided by 60 and passed through ToRoundDown with 1
            ' before the four terms are added. The weights are 20 for age 0, 10 for ages 1–2,
            ' Kaizen3 for age 3 and 2 for ages 4–5.
            intNingetu = Decimal.Parse(ToRoundDown(Decimal.Parse(20D * iTeiin3_0) / 60, 1) + ToRoundDown(Decimal.Parse(10D * iTeiin3_12) / 60, 1) +
                        ToRoundDown(Decimal.Parse(Decimal.Parse(Kaizen3) * iTeiin2_3) / 60, 1) + ToRoundDown(Decimal.Parse(2D * iTeiin2_45) / 60, 1))
            logSb.AppendLine(funcNA & " １行目１：" & Decimal.Parse(20D * iTeiin3_0) & " １行目２：" & ToRoundDown(Decimal.Parse(20D * iTeiin3_0) / 60, 1) &
                            " ２行目１：" & Decimal.Parse(10D * iTeiin3_12) & " ２行目２：" & ToRoundDown(Decimal.Parse(10D * iTeiin3_12) / 60, 1) &
                            " ３行目１：" & Decimal.Parse(Decimal.Parse(Kaizen3) * iTeiin2_3) & " ３行目２：" & ToRoundDown(Decimal.Parse(Decimal.Parse(Kaizen3) * iTeiin2_3) / 60, 1) &
                            " ４行目１：" & Decimal.Parse(2D * iTeiin2_45) & " ４行目２：" & ToRoundDown(Decimal.Parse(2D * iTeiin2_45) / 60, 1))
            logSb.AppendLine(funcNA & " １行目１：" & Math.Round(intNingetu / 1, 0, MidpointRounding.AwayFromZero) & " １行目２：" & Long.Parse(Math.Round(intNingetu / 1, 0, MidpointRounding.AwayFromZero)))
            ' The sum is rounded half away from zero, so 4.5 becomes 5 and 4.4 becomes 4.
            intNingetu = Long.Parse(Math.Round(intNingetu / 1, 0, MidpointRounding.AwayFromZero))
        Else
            ' From 202404 the figure comes from calcHaichiKijun. With a DataSet it receives the
            ' facility's KAIZEN3/KAIZEN4 flags, and without one it receives "1" for both.
            If Not dtSet Is Nothing Then
                intNingetu = メイン処理.calcHaichiKijun(iTeiin3_0, iTeiin3_1, iTeiin3_2, 0, iTeiin2_3, iTeiin2_45 _
                       , ndrShisetsuData.Item("KAIZEN1HAICHI_KSN").ToString, "0", ndrShisetsuData.Item("KAIZEN3HAICHI_KSN").ToString, ndrShisetsuData.Item("KAIZEN4HAICHI_KSN").ToString)
            Else
                intNingetu = メイン処理.calcHaichiKijun(iTeiin3_0, iTeiin3_1, iTeiin3_2, 0, iTeiin2_3, iTeiin2_45 _
           , ndrShisetsuData.Item("KAIZEN1HAICHI_KSN").ToString, "0", "1", "1")
            End If
        End If

        ' For earlier months, the result above is discarded and recomputed from the raw sum. The
        ' sum is floored to one decimal and then ceiled. For example, 40+50+30+50 = 170, and
        ' 170/60 = 2.833, which floors to 2.8 and ceils to 3.
        If strTaishouYM < "202204" OrElse (fHoikushi AndAlso strTaishouYM < "202304") Then
            intNingetu = CInt(CInt(20 * iTeiin3_0) + CInt(10 * iTeiin3_12) + CInt(Kaizen3 * iTeiin2_3) + CInt(2 * iTeiin2_45)) / 60
            intNingetu = intNingetu * 10
            intNingetu = Math.Floor(intNingetu)
            intNingetu = intNingetu / 10
            intNingetu = Math.Ceiling(intNingetu)
        End If

        If strTaishouYM < strKakuteiDate Then
            ' This is the same formula as the capacity side, applied to the child counts by level.
            intKintou = Decimal.Parse(ToRoundDown(Decimal.Parse(20D * iCntLevel0) / 60, 1) + ToRoundDown(Decimal.Parse(10D * iCntLevel1) / 60, 1) +
                            ToRoundDown(Decimal.Parse(Decimal.Parse(Kaizen3) * iCntLevel4) / 60, 1) + ToRoundDown(Decimal.Parse(2D * iCntQuery) / 60, 1))
            logSb.AppendLine(funcNA & " １行目１：" & Decimal.Parse(20D * iCntLevel0) & " １行目２：" & ToRoundDown(Decimal.Parse(20D * iCntLevel0) / 60, 1) &
                                " ２行目１：" & Decimal.Parse(10D * iCntLevel1) & " ２行目２：" & ToRoundDown(Decimal.Parse(10D * iCntLevel1) / 60, 1) &
                                " ３行目１：" & Decimal.Parse(Decimal.Parse(Kaizen3) * iCntLevel4) & " ３行目２：" & ToRoundDown(Decimal.Parse(Decimal.Parse(Kaizen3) * iCntLevel4) / 60, 1) &
                                " ４行目１：" & Decimal.Parse(2D * iCntQuery) & " ４行目２：" & ToRoundDown(Decimal.Parse(2D * iCntQuery) / 60, 1))
            logSb.AppendLine(funcNA & " １行目１：" & Math.Round(intKintou / 1, 0, MidpointRounding.AwayFromZero) & " １行目２：" & Long.Parse(Math.Round(intKintou / 1, 0, MidpointRounding.AwayFromZero)))
            intKintou = Long.Parse(Math.Round(intKintou / 1, 0, MidpointRounding.AwayFromZero))
        Else
            If Not dtSet Is Nothing Then
                intKintou = メイン処理.calcHaichiKijun(iCntLevel0, iCntLevel2, iCntLevel3, 0, iCntLevel4, iCntQuery _
                                 , ndrShisetsuData.Item("KAIZEN1HAICHI_KSN").ToString, "0", ndrShisetsuData.Item("KAIZEN3HAICHI_KSN").ToString, ndrShisetsuData.Item("KAIZEN4HAICHI_KSN").ToString)
            Else
                intKintou = メイン処理.calcHaichiKijun(iCntLevel0, iCntLevel2, iCntLevel3, 0, iCntLevel4, iCntQuery _
                                  , ndrShisetsuData.Item("KAIZEN1HAICHI_KSN").ToString, "0", "1", "1")
            End If
        End If

        If strTaishouYM < "202204" OrElse (fHoikushi AndAlso strTaishouYM < "202304") Then
            intKintou = CInt(CInt(20 * iCntLevel0) + CInt(10 * iCntLevel1) + CInt(Kaizen3 * iCntLevel4) + CInt(2 * iCntQuery)) / 60

            ' intRetFlg 2 recomputes from the summed ToRoundDown terms, floors to one decimal, and
            ' rounds half away from zero instead of ceiling. A total of 2.45 gives 2.4 and then 2,
            ' whereas the default path gives 3.
            If intRetFlg = 2 Then
                intKintou = ToRoundDown(CInt(20 * iCntLevel0) / 60, 1) + ToRoundDown(CInt(10 * iCntLevel1) / 60, 1) +
                           ToRoundDown(CInt(Kaizen3 * iCntLevel4) / 60, 1) + ToRoundDown(CInt(2 * iCntQuery) / 60, 1)
                intKintou = intKintou * 10
                intKintou = Math.Floor(intKintou)
                intKintou = intKintou / 10
                intKintou = Math.Round(intKintou, 0, MidpointRounding.AwayFromZero)
            Else
                intKintou = intKintou * 10
                intKintou = Math.Floor(intKintou)
                intKintou = intKintou / 10
                intKintou = Math.Ceiling(intKintou)
            End If

        End If

        ' From 202304, types 03–06 never report zero children-based persons; the minimum is 1.
        If intKintou = 0 AndAlso strTaishouYM >= "202304" Then
            Select Case ndrShisetsuData.Item("SHISETSU_SBT").ToString
                Case "03", "04", "05", "06"
                    intKintou = 1
            End Select
        End If

        ' The statistics below are gathered only when a DataSet was passed. They end up as one new
        ' row in dt_p_eo施設定員実員情報.
        If Not dtSet Is Nothing Then
            Dim iGokeiJidou As Double = 0
            Dim JGsb As New StringBuilder

            JGsb.Append("SELECT COUNT(*) ")
            JGsb.Append("FROM M_JIDOUJOHO ")
            JGsb.Append(" WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ")
            JGsb.Append("'" & strTaishouYM & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")
            ' Unlike the base query, this count has no enrollment-date condition. It counts
            ' children whose birth date is later than the 1st of the month minus five months.
            JGsb.Append("JIDOU_SEINEN_DATE > '" & DateAdd("M", -5, CDate(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01")) & "'")

            iGokeiJidou = DataCount(JGsb.ToString)

            If dtSet.Tables.Contains("dt_p_eo保育所情報") AndAlso dtSet.Tables("dt_p_eo保育所情報").Rows(0)(1) = "2" Then
                iGokeiJidou = CDbl(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(23))
            End If

            Dim iJitsuIn As Integer = 0
            Dim YmMbr As String = ""
            ' The year is a fiscal year starting in April. For 202402 it reads calendar_year
            ' "2023" column m2, and for 202404 it reads "2024" column m4. Int drops the leading
            ' zero, so columns run from m1 to m12.
            If Int(strTaishouYM.Substring(4, 2)) < 4 Then
                YmMbr = (Int(strTaishouYM.Substring(0, 4)) - 1).ToString
            Else
                YmMbr = strTaishouYM.Substring(0, 4).ToString
            End If

            Dim JJsb As New StringBuilder

            JJsb.Append(" SELECT ")
            JJsb.Append(" m" & Int(strTaishouYM.Substring(4, 2)).ToString & " as GetColumn")
            JJsb.Append(" FROM m_monthly_input_s ")
            JJsb.Append(" where shisetsu_no='" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' ")
            JJsb.Append(" and   calendar_year = '" & YmMbr & "' ")
            JJsb.Append(" and   input_sbt ='04' ")

            'DB検索
            iJitsuIn = DataGet(CStr(JJsb.ToString))

            If dtSet.Tables.Contains("dt_p_eo保育所情報") AndAlso dtSet.Tables("dt_p_eo保育所情報").Rows(0)(1) = "2" Then
                iJitsuIn = CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(24))
            End If


            Dim sJidoNum As String = ""
            Dim SEsb As New StringBuilder

            ' This reads the facility's UKEIRE_SHUNIN_HOIKUSHI_KSN value for its current
            ' applicability start through DataCount, and the result is stored as a string.
            SEsb.Append("SELECT UKEIRE_SHUNIN_HOIKUSHI_KSN as COUNT ")
            SEsb.Append("FROM M_SHISETSUJOHO_DJ ")
            SEsb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ")
            SEsb.Append("SHISETSU_TEKIYOU_START = '" & ndrShisetsuData.Item("SHISETSU_TEKIYOU_START").ToString & "' ")
            sJidoNum = DataCount(SEsb.ToString)

            ' G_NGD holds four counts, indexes 0 to 3. In the override case only index 1 is taken
            ' from column 26, and the other three become zero.
            Dim G_NGD(3) As Integer

            G_NGD = Get_Gessho_NendoGentei_JidouSu(CDate(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01"), ndrShisetsuData.Item("SHISETSU_NO").ToString)
            If dtSet.Tables.Contains("dt_p_eo保育所情報") AndAlso dtSet.Tables("dt_p_eo保育所情報").Rows(0)(1) = "2" Then
                G_NGD = New Integer() {0, CInt(dtSet.Tables("dt_p_eo施設定員実員情報").Rows(0)(26)), 0, 0}
            End If
            Dim daigenTotal As Decimal
            daigenTotal = 0

            Dim Aall As Decimal = 60

            ' The four counts are weighted 20/10/4/2 and the total is divided by 60, passed
            ' through ToRoundDown with 1, then ceiled. For example, {0,7,0,0} gives 70, and 70/60
            ' ≈ 1.17, which ceils to 2.
            Dim iTotal As Double = 20D * G_NGD(0) + 10D * G_NGD(1) + 4D * G_NGD(2) + 2D * G_NGD(3)

            daigenTotal = Decimal.Parse(Math.Ceiling(ToRoundDown(Double.Parse(Decimal.Parse(iTotal.ToString) / Aall), 1)))


            Dim daigenFrac As Decimal
            daigenFrac = 0
            ' This is half of daigenTotal rounded down, so 3 gives 1 and 4 gives 2.
            daigenFrac = (1D * daigenTotal) / 2
            daigenFrac = Math.Floor(daigenFrac)


            Dim iGokeiTeiinDJ As Integer = 0

            iGokeiTeiinDJ = マスタ事業所情報.getTaenGokeiTeiin1(ndrShisetsuData.Item("BUNEN_KBN").ToString.Trim,
                                                 ndrShisetsuData.Item("BUNEN_UMU").ToString.Trim,
                                                 ndrShisetsuData.Item("SHISETSU_NO").ToString,
                                                 CDate(strTaishouYM.Substring(0, 4) & "/" & strTaishouYM.Substring(4, 2) & "/01"), "")


            Dim intTHK As Integer = 0

            ' Before 202304 the flag column is used directly. Afterwards the placement value is
            ' divided by 100, and CInt rounds halves to even. So 250 becomes 2.5 and then 2, while
            ' 350 becomes 3.5 and then 4.
            If (strTaishouYM < "202304") Then
                intTHK = CInt(ndrShisetsuData.Item("TEAM_HOIKUSUISHIN_KSN").ToString)
            Else
                Dim TH As Double = CDbl(ndrShisetsuData.Item("TEAM_HOIKUSUISHIN_HAICHI").ToString) / 100
                intTHK = CInt(TH.ToString)
            End If

            Dim sTKsn As String = "0"

            ' Type 01 copies its own flag. Types 02–06 reduce team_hoikuhaichi_ksn to "0" or "1",
            ' comparing it by late binding. All other types get "0".
            Select Case ndrShisetsuData.Item("SHISETSU_SBT").ToString
                Case "01"
                    sTKsn = ndrShisetsuData.Item("team_hoikusuishin_umu").ToString
                Case "02", "03", "04", "05", "06"
                    sTKsn = IIf(ndrShisetsuData.Item("team_hoikuhaichi_ksn") = 0, "0", "1")
                Case Else
                    sTKsn = "0"
            End Select

            ' The row has 41 values at positions 0 to 40, and their order defines the column
            ' indexes read back in the override branches above. Position 4 is total capacity, 13
            ' is always 0, and 18 is the sum of the three NINTEI_KBN 1 counts.
            dtSet.Tables("dt_p_eo施設定員実員情報").Rows.Add(
                                                         iTeiin2_45, iTeiin2_3, iTeiin3_12, iTeiin3_0,
                                                         iTeiin3_0 + iTeiin3_12 + iTeiin2_3 + iTeiin2_45, iTeiin2_3 + iTeiin2_45, iCntQuery, iCntLevel4,
                                                         iCntLevel1, iCntLevel0,
                                                         iCntLevel4 + iCntQuery, iTeiin1_45, iTeiin1_3,
                                                         0, iTeiin1_45 + iTeiin1_3, iChildNum1_z2, iChildNum1_z1,
                                                         iChildNum2_z1, iChildNum1_z2 + iChildNum1_z1 + iChildNum2_z1,
                                                         ndrShisetsuData.Item("KAIZEN3HAICHI_KSN").ToString,
                                                         ndrShisetsuData.Item("MAN3TAIOUKYOUYU_KSN").ToString,
                                                         ndrShisetsuData.Item("SHUNINHOIKUSHISENNIN_KSN").ToString,
                                                         sJidoNum, iGokeiJidou, iJitsuIn, intTHK, G_NGD(1),
                                                         daigenTotal, daigenFrac, G_NGD(2), ndrShisetsuData.Item("IKKATSUCHORI").ToString,
                                                         ndrShisetsuData.Item("KANGOSHI_YOMIKAE").ToString,
                                                         ndrShisetsuData.Item("SHUNINHOIKUSHI_SENNIN").ToString, iGokeiTeiinDJ, ndrShisetsuData.Item("KAIZEN4HAICHI_KSN").ToString, sTKsn,
                                                         iTeiin3_1, iTeiin3_2, iCntLevel2, iCntLevel3, ndrShisetsuData.Item("KAIZEN1HAICHI_KSN").ToString
                                                         )
        End If

        logSb.AppendLine(funcNA & " " & intNingetu & " " & intKintou)

        LogClass.OutDebugLog(logSb.ToString, "")

        ' With intRetFlg 0 the caller gets the larger of the two figures: capacity 5 and children
        ' 6 return 6. Any other flag returns only the child-based figure.
        Select Case intRetFlg
            Case 0
                If intNingetu > intKintou Then
                    Ningetsu_Set = CInt(intNingetu)
                Else
                    Ningetsu_Set = CInt(intKintou)
                End If
            Case Else
                Ningetsu_Set = CInt(intKintou)
        End Select

    End Function


End Module
