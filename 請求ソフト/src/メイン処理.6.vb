' Builds the list of 公定加算１ entries for one facility and certificate at a base date by walking the
' addition codes held in items 31 to 50 of the 351 business-requirement record. Each code is
' looked up in the 352 record, which writes rounding and meal-day settings onto the shared
' facility object. A per-code branch then checks a flag on one of the two rows, sets calculation
' parameters on the facility object and calls the matching calculation module on a clone of a base
' entry. A result of 0 adds that clone to the caller's list; any other result falls through to a
' check against the latest billing-detail version, which can add the base entry with zero amounts.
' strShinKyuuTanka and the base date together choose between older and newer calculation variants.
Imports 請求ソフト.単価取得ロジック
Partial Module メイン処理

    ''' <summary>
    ''' Returns 0 whenever it completes. Results reach the caller only by being appended to
    ''' p_listEOFNB公定加算１情報 and by settings written onto p_eoFNB公定施設情報, which later codes in the same
    ''' call also see. wMODE "3" or "4" skips every calculation call. flgShojitsuNozoku forces the
    ''' same exclusions as a late admission date. Exceptions from lookups or parsing are not caught
    ''' here.
    ''' </summary>
    Public Function FNB公定加算１情報編集(
                                 ByVal iSEIKYU_SBT As Integer,
                                 ByVal iKijunDT As Date,
                                 ByVal iShisetsu_No As String,
                                 ByVal iNinteisho_No As String,
                                 ByRef npgDataSet_s As DataSet,
                                 ByRef npgDataSet_d As DataSet,
                                 ByRef npgDataSet_j As DataSet,
                                 ByVal p_eoFZ事業要件情報351 As eo.EOFZJigyoYokenJohou,
                                 ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho,
                                 ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho,
                                 ByVal p_listEOFNB公定加算１情報 As List(Of eo.EOFNBKoteiKasan1Joho),
                                 Optional ByVal wMODE As String = "" _
                                 , Optional ByVal flgShojitsuNozoku As Boolean = False _
                                             ) As Integer

        ' Start and end are logged, so a missing end message means an exception left the loop.
        LogClass.OutDebugLog("公定加算１情報編集 開始", "")
        ' Each data set must hold at least one row, and an empty table throws here. Only the first
        ' row of each is read: sRow supplies SHISETSU_NO and the addition flags, and jRow supplies
        ' NINTEISHO_NO and the admission and birth dates.
        Dim sRow As DataRow = npgDataSet_s.Tables(0).Rows(0)
        Dim jRow As DataRow = npgDataSet_j.Tables(0).Rows(0)
        ' These two numbers are taken from the rows rather than from the parameters. They are used
        ' only in the billing-detail lookup at the end of each iteration.
        Dim wSHISETSU_NO As String = sRow.Item("SHISETSU_NO")
        Dim wNINTEISHO_NO As String = jRow.Item("NINTEISHO_NO")

        ' This is the base entry. It carries the keys and names of the price entry, blank
        ' variable-type and first-day fields, and zero amounts. It is never passed to a
        ' calculation itself, only cloned per code, and it is what the fallback adds when no
        ' calculation succeeded.
        Dim cls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho                 '公定加算１情報
        ' Replaced on every iteration by the 352 lookup. A Nothing result from that lookup skips
        ' the code.
        Dim cls_EOFZ事業要件情報351 As New eo.EOFZJigyoYokenJohou

        ' Copies the identifying keys and their display names from the price entry, so every clone
        ' is keyed like the price entry it belongs to.
        cls_EOFNBKoteiKasan1Joho.set事業コード(p_eoFNB公定価格情報.get事業コード())
        cls_EOFNBKoteiKasan1Joho.set年度(p_eoFNB公定価格情報.get年度())
        cls_EOFNBKoteiKasan1Joho.set改正区分(p_eoFNB公定価格情報.get改正区分())
        cls_EOFNBKoteiKasan1Joho.set保育所コード(p_eoFNB公定価格情報.get保育所コード())
        cls_EOFNBKoteiKasan1Joho.set公定価格算定種別(p_eoFNB公定価格情報.get公定価格算定種別())
        cls_EOFNBKoteiKasan1Joho.set月(p_eoFNB公定価格情報.get月())
        cls_EOFNBKoteiKasan1Joho.set認定区分(p_eoFNB公定価格情報.get認定区分())
        cls_EOFNBKoteiKasan1Joho.set年齢区分(p_eoFNB公定価格情報.get年齢区分())
        cls_EOFNBKoteiKasan1Joho.set保育必要量区分(p_eoFNB公定価格情報.get保育必要量区分())
        cls_EOFNBKoteiKasan1Joho.set年齢調整区分(p_eoFNB公定価格情報.get年齢調整区分())
        cls_EOFNBKoteiKasan1Joho.set従業員枠区分(p_eoFNB公定価格情報.get従業員枠区分())
        cls_EOFNBKoteiKasan1Joho.set障害児区分(p_eoFNB公定価格情報.get障害児区分())
        ' Left blank here and filled with the current code at the start of each iteration, so a
        ' clone taken later always carries the code it was computed for.
        cls_EOFNBKoteiKasan1Joho.set保育所変数種別("")
        cls_EOFNBKoteiKasan1Joho.set月指数(p_eoFNB公定価格情報.get月指数())
        cls_EOFNBKoteiKasan1Joho.set改正区分名称(p_eoFNB公定価格情報.get改正区分名称())
        cls_EOFNBKoteiKasan1Joho.set公定価格算定種別名称(p_eoFNB公定価格情報.get公定価格算定種別名称())
        cls_EOFNBKoteiKasan1Joho.set認定区分名称(p_eoFNB公定価格情報.get認定区分名称())
        cls_EOFNBKoteiKasan1Joho.set年齢区分名称(p_eoFNB公定価格情報.get年齢区分名称())
        cls_EOFNBKoteiKasan1Joho.set保育必要量区分名称(p_eoFNB公定価格情報.get保育必要量区分名称())
        cls_EOFNBKoteiKasan1Joho.set年齢調整区分名称(p_eoFNB公定価格情報.get年齢調整区分名称())
        cls_EOFNBKoteiKasan1Joho.set従業員枠区分名称(p_eoFNB公定価格情報.get従業員枠区分名称())
        cls_EOFNBKoteiKasan1Joho.set障害児区分名称(p_eoFNB公定価格情報.get障害児区分名称())
        cls_EOFNBKoteiKasan1Joho.set保育所変数種別名称("")
        cls_EOFNBKoteiKasan1Joho.set初日加算区分("")
        cls_EOFNBKoteiKasan1Joho.set初日加算区名称("")
        ' Amounts start at 0. The calculation calls receive clones, so whatever they write stays
        ' off the base entry, and the fallback path adds it with these zeros.
        cls_EOFNBKoteiKasan1Joho.set加算額(0)
        cls_EOFNBKoteiKasan1Joho.set処遇改善等加算額(0)
        cls_EOFNBKoteiKasan1Joho.set加算額計(0)
        cls_EOFNBKoteiKasan1Joho.set最終加算額(0)
        ' Evidence names and contents start empty for the same reason as the amounts.
        cls_EOFNBKoteiKasan1Joho.set根拠内容名称０１("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容名称０２("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容名称０３("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容名称０４("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容名称０５("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容０１("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容０２("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容０３("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容０４("")
        cls_EOFNBKoteiKasan1Joho.set根拠内容０５("")

        If cls_EOFNBKoteiKasan1Joho.get公定価格算定種別() = "04" Then
            Dim wKodomooyakeisutou As Double = Val(sRow.Item("RIYOTEIINN_1_SHOUKEI_HON").ToString.Trim) +
                                 Val(sRow.Item("RIYOTEIINN_1_SHOUKEI_BUN").ToString.Trim)
        End If

        '年度が4月以外で乳児保育加算情報の入所日が基準日と異なれば、3月時点で3月1日現在の園児数を基に加算額算出
        Dim is3_31 As Integer = 0
        ' is3_31 becomes 1 when NYUSHO_DATE, compared as a date, is after the base date, or when
        ' the caller passes flgShojitsuNozoku. It blocks only codes 011 and 026 below. Example: an
        ' admission date of 2024/03/15 against a base date of 2024/03/01 gives 1.
        If jRow.Item("NYUSHO_DATE").ToString.Trim > iKijunDT Then
            is3_31 = 1
        End If
        If flgShojitsuNozoku = True Then
            is3_31 = 1
        End If

        ' flgEnt holds the result of the last calculation. A value of 0 means an entry was added;
        ' anything else sends the code to the fallback at the end of the iteration.
        Dim flgEnt As Integer = 0
        ' At most 20 codes are read, from items 31 to 50. The first empty item ends the loop, so
        ' codes placed after a gap are never read.
        For i = 1 To 20  '加算管理：20個
            ' stopWatch14 times lookup and calculation for one code. It is stopped before Exit
            ' For, before Continue For and after the dispatch, so Start and Stop stay paired.
            stopWatch14.Start()
            Dim wHoikushoHenkaShubetsu As String = ""
            ' i + 30 is converted to full-width digits to build the item name. For example, i = 1
            ' gives "項目３１" and i = 20 gives "項目５０".
            wHoikushoHenkaShubetsu = p_eoFZ事業要件情報351.getvalue("項目" & StrConv(i + 30, vbWide)).ToString.Trim

            ' An empty item ends the loop here, and no fallback check is made for it.
            If wHoikushoHenkaShubetsu = "" Then
                stopWatch14.Stop()
                Exit For
            End If
            '初日加算区分の取得
            If iKijunDT >= "2020/04/01" AndAlso iKijunDT < "2021/02/01" AndAlso strShinKyuuTanka <> 1 Then
                ' From 2020/04/01 up to but not including 2021/02/01, unless strShinKyuuTanka is
                ' 1, the 352 record is read under the fixed business code "283". Otherwise the
                ' price entry's business code is used. Year, calculation type and the current code
                ' complete the key in both cases.
                cls_EOFZ事業要件情報351 = FZ事業要件情報.get事業要件352("283",
                                               "352",
                                               cls_EOFNBKoteiKasan1Joho.get年度,
                                               cls_EOFNBKoteiKasan1Joho.get公定価格算定種別,
                                               wHoikushoHenkaShubetsu)
            Else
                cls_EOFZ事業要件情報351 = FZ事業要件情報.get事業要件352(cls_EOFNBKoteiKasan1Joho.get事業コード,
                                                   "352",
                                                   cls_EOFNBKoteiKasan1Joho.get年度,
                                                   cls_EOFNBKoteiKasan1Joho.get公定価格算定種別,
                                                   wHoikushoHenkaShubetsu)
            End If

            ' With no 352 record the code is skipped entirely, including the fallback check,
            ' because Continue For jumps past it.
            If IsNothing(cls_EOFZ事業要件情報351) Then
                stopWatch14.Stop()
                Continue For
            End If

            ' These values are written onto the shared facility object and stay there for the
            ' following codes and for the caller. Each calculation call reads its inputs from that
            ' object.
            With p_eoFNB公定施設情報
                .set端数処理桁数(cls_EOFZ事業要件情報351.get項目０４.ToString.Trim)
                .set端数処理方法(cls_EOFZ事業要件情報351.get項目０５.ToString.Trim)
                .set予備０７(cls_EOFZ事業要件情報351.get項目０８.ToString.Trim)
                ' Items 04, 05 and 08 set rounding digits, rounding method and 予備０７. The meal-day
                ' limit is parsed from item 12 only when 区分０２ is "061" and item 11 is "1", and
                ' Long.Parse throws if item 12 is then not a whole number. In every other case the
                ' use flag still takes item 11 and the limit is set to 0.
                If "061" = cls_EOFZ事業要件情報351.get区分０２.ToString.Trim AndAlso "1" = cls_EOFZ事業要件情報351.get項目１１.ToString.Trim Then
                    .set給食実施日数使用有無(cls_EOFZ事業要件情報351.get項目１１.ToString.Trim)
                    .set給食実施日数上限(Long.Parse(cls_EOFZ事業要件情報351.get項目１２.ToString.Trim))
                Else
                    .set給食実施日数使用有無(cls_EOFZ事業要件情報351.get項目１１.ToString.Trim)
                    .set給食実施日数上限(0)
                End If
            End With

            ' The base entry now carries this code, and via 予備０５ the name returned by FNコード for
            ' the base date. Every clone made in this iteration is therefore labelled with it.
            cls_EOFNBKoteiKasan1Joho.set保育所変数種別(wHoikushoHenkaShubetsu)
            cls_EOFNBKoteiKasan1Joho.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT,
                                             wHoikushoHenkaShubetsu))
            ' 初日加算区分 comes from item 07 of the 352 record.
            cls_EOFNBKoteiKasan1Joho.set初日加算区分(cls_EOFZ事業要件情報351.get項目０７())

            ' Reset to -9 before the dispatch. An unhandled code, a failed flag check or mode
            ' "3"/"4" all leave a non-zero value and reach the fallback; only a calculation
            ' returning 0 avoids it.
            flgEnt = -9
            ' Each branch works on its own clone so the calculation's results never reach the base
            ' entry. A second clone is what gets added, so the list does not hold the working
            ' object. No row flag is checked for this code.
            If wHoikushoHenkaShubetsu = "003" Then '処遇改善加算（Ⅰ）
                Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                ' With wMODE "3" or "4" the calculation is skipped, flgEnt stays -9 and nothing is
                ' added here; the fallback decides instead. The same pattern repeats in every
                ' branch below.
                If wMODE <> "3" And wMODE <> "4" Then
                    flgEnt = no200_処遇改善等加算.処遇改善等加算001(iKijunDT,
                                             p_eoFNB公定施設情報,
                                             p_eoFNB公定価格情報,
                                             KJcls_EOFNBKoteiKasan1Joho)
                End If
                If flgEnt = 0 Then
                    ' Only a 0 result adds the clone. Any other result discards it and lets the
                    ' fallback run.
                    p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                End If
            End If

            ' Same flow as code 003 but with calculation 002, again with no row flag checked.
            If wHoikushoHenkaShubetsu = "068" Then '処遇改善加算（Ⅱ）
                Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                If wMODE <> "3" And wMODE <> "4" Then
                    flgEnt = no200_処遇改善等加算.処遇改善等加算002(iKijunDT,
                                             p_eoFNB公定施設情報,
                                             p_eoFNB公定価格情報,
                                             KJcls_EOFNBKoteiKasan1Joho)
                End If
                If flgEnt = 0 Then
                    p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                End If
            End If

            ' Calculated only when FUKUENKYOUTOU_KSN is "1". Otherwise flgEnt stays -9 and the
            ' fallback runs.
            If wHoikushoHenkaShubetsu = "004" Then '副園長（主任保育士）専任加算
                If sRow.Item("FUKUENKYOUTOU_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no202_副園長教諭設置加算.副園長教諭設置加算001(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            ' Calculated only when KAIZEN3HAICHI_KSN is "1".
            If wHoikushoHenkaShubetsu = "005" Then '3歳児配置改善加算
                If sRow.Item("KAIZEN3HAICHI_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        ' Variant 002 is chosen from 2025/12/01 on, or between 2025/04/01 and
                        ' 2025/11/01 inclusive when strShinKyuuTanka is 1. For example, a base
                        ' date of 2025/06/01 uses 002 with strShinKyuuTanka 1 and 001 with 2,
                        ' while 2026/01/01 uses 002 either way. The same test picks the variant in
                        ' the branches below.
                        If iKijunDT >= "2025/12/01" OrElse
                             (strShinKyuuTanka = 1 AndAlso
                              iKijunDT >= "2025/04/01" AndAlso
                              iKijunDT <= "2025/11/01") Then
                            flgEnt = no203_三歳児配置改善加算.三歳児配置改善加算002(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no203_三歳児配置改善加算.三歳児配置改善加算001(iKijunDT,
                                                    p_eoFNB公定施設情報,
                                                    p_eoFNB公定価格情報,
                                                    KJcls_EOFNBKoteiKasan1Joho)
                        End If
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            ' Codes 006 and 007 share this branch and the same calculations.
            If wHoikushoHenkaShubetsu = "006" Or
           wHoikushoHenkaShubetsu = "007" Then '幼保連携型 ４・５歳児対応教諭加配加算,保育所型、地方裁量型、小規模型
                ' Calculated only when MAN3TAIOUKYOUYU_KSN is "1" and the child passes both age
                ' tests below.
                If sRow.Item("MAN3TAIOUKYOUYU_KSN").ToString.Trim = "1" Then
                    ' k is whole years between the base date and the first day of the birth month,
                    ' found by subtracting yyyyMMdd integers and flooring the difference over
                    ' 10000. Example: base date 2024/05/01 (20240501) and birth date 2021/03/15
                    ' (20210301) differ by 30200, giving 3.
                    Dim k As Integer = CType(System.Math.Floor(
                                               (Integer.Parse(iKijunDT.ToString("yyyyMMdd")) -
                                                Integer.Parse(CType(jRow.Item("JIDOU_SEINEN_DATE").ToString.Trim, Date).ToString("yyyyMM01"))) /
                                                10000), Integer)
                    ' A child born on the 1st of a month is measured from the previous month
                    ' instead. Example: base date 2024/03/01 and birth date 2021/04/01 give
                    ' 20240301 − 20210401 = 29900, so k = 2. Recomputed from 20210301 the
                    ' difference is 30000, so k becomes 3.
                    If k = 2 Then
                        If CType(jRow.Item("JIDOU_SEINEN_DATE"), Date).Day = 1 Then
                            k = CType(System.Math.Floor(
                                         (Integer.Parse(iKijunDT.ToString("yyyyMMdd")) -
                                          Integer.Parse(DateAdd(DateInterval.Month,
                                                                -1,
                                                                CType(jRow.Item("JIDOU_SEINEN_DATE").ToString.Trim, Date)).ToString("yyyyMM01"))) /
                                          10000), Integer)
                        End If
                    End If
                    ' The age class from ClassNenrei for the facility's year must be 2, together
                    ' with k = 3, before anything is calculated.
                    Dim k2 As Integer = ClassNenrei(jRow.Item("JIDOU_SEINEN_DATE"), p_eoFNB公定施設情報.get年度)      '年齢区分
                    If k = 3 And k2 = 2 Then
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        ' The KAIZEN3HAICHI_KSN value is passed to the calculation through
                        ' 計算用パラメータ１.
                        p_eoFNB公定施設情報.set計算用パラメータ１(sRow.Item("KAIZEN3HAICHI_KSN").ToString.Trim)

                        If wMODE <> "3" And wMODE <> "4" Then
                            If iKijunDT >= "2025/12/01" OrElse
                              (strShinKyuuTanka = 1 AndAlso
                               iKijunDT >= "2025/04/01" AndAlso
                               iKijunDT <= "2025/11/01") Then
                                flgEnt = no204_満３歳児対応教諭配置加算.満３歳児対応教諭配置加算002(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                            Else
                                flgEnt = no204_満３歳児対応教諭配置加算.満３歳児対応教諭配置加算001(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                            End If
                        End If
                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "008" Then 'チーム保育加配加算
                ' Outside calculation type "04" this code always applies. Under "04" it applies
                ' only when one of items 11 to 14 of the 352 record equals the price entry's 年齢区分
                ' followed by its 年齢調整区分; for example, "2" and "1" must match an item holding
                ' "21". No row flag is checked first.
                If p_eoFNB公定施設情報.get公定価格算定種別 <> "04" OrElse
               cls_EOFZ事業要件情報351.get項目１１.ToString.Trim = _
               p_eoFNB公定価格情報.get年齢区分.ToString.Trim & p_eoFNB公定価格情報.get年齢調整区分.ToString.Trim OrElse
               cls_EOFZ事業要件情報351.get項目１２.ToString.Trim = _
               p_eoFNB公定価格情報.get年齢区分.ToString.Trim & p_eoFNB公定価格情報.get年齢調整区分.ToString.Trim OrElse
               cls_EOFZ事業要件情報351.get項目１３.ToString.Trim = _
               p_eoFNB公定価格情報.get年齢区分.ToString.Trim & p_eoFNB公定価格情報.get年齢調整区分.ToString.Trim OrElse
               cls_EOFZ事業要件情報351.get項目１４.ToString.Trim = _
               p_eoFNB公定価格情報.get年齢区分.ToString.Trim & p_eoFNB公定価格情報.get年齢調整区分.ToString.Trim Then
                    With p_eoFNB公定施設情報
                        ' TEAM_HOIKUHAICHI_KSN goes into parameter 1 as read from the row.
                        .set計算用パラメータ１(sRow.Item("TEAM_HOIKUHAICHI_KSN"))
                        ' Parameter 2 is the capacity class. Before 2021/02/01 with
                        ' strShinKyuuTanka 2 it is taken from the facility object. Otherwise it is
                        ' looked up in business variable 150 from the sum of both
                        ' RIYOTEIINN_*_SHOUKEI_HON values, with calculation type "04" looked up as
                        ' "03", and the 区分０３ column is returned.
                        If strShinKyuuTanka = 2 AndAlso iKijunDT < "2021/02/01" Then
                            .set計算用パラメータ２(p_eoFNB公定施設情報.get定員区分())
                        Else
                            .set計算用パラメータ２(
                                FZ事業変数情報.get事業変数150_定員区分(.get事業コード(),
                                                                  "150",
                                                                  .get年度(),
                                                                  .get改正区分(),
                                                                  If(.get公定価格算定種別 = "04", "03", .get公定価格算定種別()),
                                                                  sRow.Item("RIYOTEIINN_1_SHOUKEI_HON") + sRow.Item("RIYOTEIINN_2_SHOUKEI_HON"),
                                                                  "区分０３").ToString.Trim)
                        End If

                    End With
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then

                        If iKijunDT >= "2025/12/01" OrElse
                          (strShinKyuuTanka = 1 AndAlso
                           iKijunDT >= "2025/04/01" AndAlso
                           iKijunDT <= "2025/11/01") Then
                            ' Uses the same date test as code 005 to choose variant 002 or 001.
                            flgEnt = no206_チーム保育加配加算.チーム保育加配加算002(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no206_チーム保育加配加算.チーム保育加配加算001(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                        End If
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "009" Then '通園送迎加算
                ' Calculated only when TSUUENSOUGEI_KSN is "1".
                If sRow.Item("TSUUENSOUGEI_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        If iKijunDT >= "2025/12/01" OrElse
                     (strShinKyuuTanka = 1 AndAlso
                             iKijunDT >= "2025/04/01" AndAlso
                             iKijunDT <= "2025/11/01") Then
                            flgEnt = no207_通園送迎加算.通園送迎加算002(iKijunDT,
                                                               p_eoFNB公定施設情報,
                                                               p_eoFNB公定価格情報,
                                                               KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no207_通園送迎加算.通園送迎加算001(iKijunDT,
                                                               p_eoFNB公定施設情報,
                                                               p_eoFNB公定価格情報,
                                                               KJcls_EOFNBKoteiKasan1Joho)
                        End If

                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If


            If wHoikushoHenkaShubetsu = "010" Then '給食実施加算
                ' Calculated only when KYUSHOKU_1 is "1". Parameter 1 is KYUSHOKU_1_NISSU passed
                ' through Val, so an empty or non-numeric value becomes 0.
                If sRow.Item("KYUSHOKU_1").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    With p_eoFNB公定施設情報
                        .set計算用パラメータ１(Val(sRow.Item("KYUSHOKU_1_NISSU")))
                        ' KYUSHOKU_1_TEIKYOU goes into parameter 2, except before 2021/02/01 with
                        ' strShinKyuuTanka 2. In that case parameter 2 keeps whatever value is
                        ' already on the facility object.
                        If strShinKyuuTanka <> 2 OrElse iKijunDT >= "2021/02/01" Then
                            .set計算用パラメータ２(Val(sRow.Item("KYUSHOKU_1_TEIKYOU")))
                        End If
                    End With
                    If wMODE <> "3" And wMODE <> "4" Then
                        If iKijunDT >= "2025/12/01" OrElse
                       (strShinKyuuTanka = 1 AndAlso
                        iKijunDT >= "2025/04/01" AndAlso
                        iKijunDT <= "2025/11/01") Then
                            flgEnt = no208_給食実施加算.給食実施加算002(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no208_給食実施加算.給食実施加算001(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                        End If
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "011" Then '外部監査費加算
                ' Requires is3_31 to be other than 1, GAIBUKANSA_KSN to be "1" and a base date in
                ' March. In any other month flgEnt stays -9, so the fallback still runs. Both
                ' sides of And are evaluated.
                If Not is3_31 = 1 And sRow.Item("GAIBUKANSA_KSN").ToString.Trim = "1" Then
                    If Val(iKijunDT.Month) = 3 Then
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        ' Parameter 2 is fixed at 1 for this calculation.
                        p_eoFNB公定施設情報.set計算用パラメータ２(1)
                        If wMODE <> "3" And wMODE <> "4" Then
                            flgEnt = no209_外部監査費加算.外部監査費加算002(iKijunDT,
                                                   p_eoFNB公定施設情報,
                                                   p_eoFNB公定価格情報,
                                                   KJcls_EOFNBKoteiKasan1Joho)
                        End If
                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "025" Then '所長設置加算
                ' Calculated only when SHOCYOU_KSN is "1". There is a single calculation variant.
                If sRow.Item("SHOCYOU_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no210_所長設置加算.所長設置加算001(iKijunDT,
                                                p_eoFNB公定施設情報,
                                                p_eoFNB公定価格情報,
                                                KJcls_EOFNBKoteiKasan1Joho)
                    End If

                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "026" Then '休日保育加算
                ' Skipped when is3_31 is 1. KYUJITU_HOIKU_NOBERIYOUSUU goes into parameter 1.
                If is3_31 <> 1 Then
                    If sRow.Item("KYUJITU_HOIKU").ToString.Trim = "1" Then
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        p_eoFNB公定施設情報.set計算用パラメータ１(sRow.Item("KYUJITU_HOIKU_NOBERIYOUSUU"))
                        If wMODE <> "3" And wMODE <> "4" Then
                            ' Calculation type 12 always uses variant 002, ahead of the date test.
                            ' Otherwise the date test chooses 003 or 001, so this code has three
                            ' variants.
                            If p_eoFNB公定施設情報.get公定価格算定種別 = 12 Then
                                flgEnt = no211_休日保育加算.休日保育加算002(iKijunDT,
                                            p_eoFNB公定施設情報,
                                            p_eoFNB公定価格情報,
                                            KJcls_EOFNBKoteiKasan1Joho)
                            ElseIf iKijunDT >= "2025/12/01" OrElse
                               (strShinKyuuTanka = 1 AndAlso
                                iKijunDT >= "2025/04/01" AndAlso
                                iKijunDT <= "2025/11/01") Then

                                flgEnt = no211_休日保育加算.休日保育加算003(iKijunDT,
                                            p_eoFNB公定施設情報,
                                            p_eoFNB公定価格情報,
                                            KJcls_EOFNBKoteiKasan1Joho)
                            Else
                                flgEnt = no211_休日保育加算.休日保育加算001(iKijunDT,
                                            p_eoFNB公定施設情報,
                                            p_eoFNB公定価格情報,
                                            KJcls_EOFNBKoteiKasan1Joho)
                            End If
                        End If

                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "028" Then '夜間保育加算
                ' Calculated only when YAKANHOIKU is "1". The date test picks variant 002 or 001.
                If sRow.Item("YAKANHOIKU").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone

                    If wMODE <> "3" And wMODE <> "4" Then
                        If iKijunDT >= "2025/12/01" OrElse
                       (strShinKyuuTanka = 1 AndAlso
                        iKijunDT >= "2025/04/01" AndAlso
                        iKijunDT <= "2025/11/01") Then
                            flgEnt = no212_夜間保育加算.夜間保育加算002(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no212_夜間保育加算.夜間保育加算001(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                        End If

                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "029" Then '減価償却費加算
                ' A GENKASHOUKYAKU_KSN of "00" means no calculation. Any other value is itself
                ' passed as parameter 1, with GENKA_CHIIKI_KBN1 as parameter 2.
                If sRow.Item("GENKASHOUKYAKU_KSN").ToString.Trim <> "00" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    p_eoFNB公定施設情報.set計算用パラメータ１(sRow.Item("GENKASHOUKYAKU_KSN").ToString.Trim)
                    p_eoFNB公定施設情報.set計算用パラメータ２(sRow.Item("GENKA_CHIIKI_KBN1").ToString.Trim)
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no213_減価償却費加算.減価償却費加算001(iKijunDT,
                                             p_eoFNB公定施設情報,
                                             p_eoFNB公定価格情報,
                                             KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "030" Then '賃借料加算
                ' Same shape as code 029, using CHINTAIRYOU_KSN and CHINTAIRYOU_CHIIKI_KBN1.
                If sRow.Item("CHINTAIRYOU_KSN").ToString.Trim <> "00" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    p_eoFNB公定施設情報.set計算用パラメータ１(sRow.Item("CHINTAIRYOU_KSN").ToString.Trim)
                    p_eoFNB公定施設情報.set計算用パラメータ２(sRow.Item("CHINTAIRYOU_CHIIKI_KBN1").ToString.Trim)
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no214_賃借料加算.賃借料加算001(iKijunDT,
                                          p_eoFNB公定施設情報,
                                          p_eoFNB公定価格情報,
                                          KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "036" Then '学級編制調整加配加算
                If sRow.Item("GAKKYUHENSEI_CHOUSEI_KSN").ToString.Trim = "1" Then
                    ' k3 is the sum of both capacity subtotals, and the calculation runs only for
                    ' 36 to 300 inclusive. For example, 40 + 10 = 50 qualifies, while 20 + 10 = 30
                    ' does not.
                    Dim k3 As Long = (sRow.Item("RIYOTEIINN_1_SHOUKEI_HON") + sRow.Item("RIYOTEIINN_2_SHOUKEI_HON"))
                    If k3 >= 36 And k3 <= 300 Then
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        If wMODE <> "3" And wMODE <> "4" Then
                            If iKijunDT >= "2025/12/01" OrElse
                               (strShinKyuuTanka = 1 AndAlso
                                iKijunDT >= "2025/04/01" AndAlso
                                iKijunDT <= "2025/11/01") Then
                                flgEnt = no215_学級編制調整加配加算.学級編制調整加配加算002(iKijunDT,
                                                          p_eoFNB公定施設情報,
                                                          p_eoFNB公定価格情報,
                                                          KJcls_EOFNBKoteiKasan1Joho)
                            Else
                                flgEnt = no215_学級編制調整加配加算.学級編制調整加配加算001(iKijunDT,
                                                          p_eoFNB公定施設情報,
                                                          p_eoFNB公定価格情報,
                                                          KJcls_EOFNBKoteiKasan1Joho)
                            End If
                        End If
                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "040" Then '資格保有者加算
                ' The value from マスタ職員情報 for the base date and facility code must be above 0. For
                ' calculation types 12 and 05 parameter 1 is fixed at 1; otherwise it carries that
                ' value. For example, a value of 3 stays 3 for type 03 but becomes 1 for type 05.
                Dim k4 As Integer = マスタ職員情報.Get_SHOKUIN_SHIKAKU(iKijunDT, p_eoFNB公定価格情報.get保育所コード)
                If k4 > 0 Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If p_eoFNB公定価格情報.get公定価格算定種別 = "12" Or
                  p_eoFNB公定価格情報.get公定価格算定種別 = "05" Then
                        p_eoFNB公定施設情報.set計算用パラメータ１(1)
                    Else
                        p_eoFNB公定施設情報.set計算用パラメータ１(k4)
                    End If

                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no216_資格保有者加算.資格保有者加算001(iKijunDT,
                                                p_eoFNB公定施設情報,
                                                p_eoFNB公定価格情報,
                                                KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "041" Then '家庭的保育補助者加算
                ' Calculated only when KATEIHOIKUHOJOSHA_KSN is "1". The date test picks variant
                ' 002 or 001.
                If sRow.Item("KATEIHOIKUHOJOSHA_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        If iKijunDT >= "2025/12/01" OrElse
                       (strShinKyuuTanka = 1 AndAlso
                        iKijunDT >= "2025/04/01" AndAlso
                        iKijunDT <= "2025/11/01") Then
                            flgEnt = no217_家庭的保育補助者加算.家庭的保育補助者加算002(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no217_家庭的保育補助者加算.家庭的保育補助者加算001(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                        End If
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "042" Then '家庭的保育支援加算
                ' Calculated only when KATEIHOIKUSHIEN_KSN is "1". There is a single calculation
                ' variant.
                If sRow.Item("KATEIHOIKUSHIEN_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no218_家庭的保育支援加算.家庭的保育支援加算001(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "043" Then '障害児保育加算
                ' This flag is checked on jRow: SHOGAIJI_KBN must be "1". Parameter 1 takes
                ' KAIZEN1HAICHI_KSN, but with strShinKyuuTanka 2 and a base date before 2025/12/01
                ' it is forced to "0".
                If jRow.Item("SHOGAIJI_KBN").ToString.Trim = "1" Then
                    With p_eoFNB公定施設情報
                        .set計算用パラメータ１(sRow.Item("KAIZEN1HAICHI_KSN"))
                        If strShinKyuuTanka = 2 AndAlso iKijunDT < "2025/12/01" Then
                            .set計算用パラメータ１("0")
                        End If
                    End With

                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        If iKijunDT >= "2025/12/01" OrElse
                                    (strShinKyuuTanka = 1 AndAlso
                          iKijunDT >= "2025/04/01" AndAlso
                          iKijunDT <= "2025/11/01") Then
                            flgEnt = no219_障害児保育加算.障害児保育加算002(iKijunDT,
                                             p_eoFNB公定施設情報,
                                             p_eoFNB公定価格情報,
                                             KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no219_障害児保育加算.障害児保育加算001(iKijunDT,
                                             p_eoFNB公定施設情報,
                                             p_eoFNB公定価格情報,
                                             KJcls_EOFNBKoteiKasan1Joho)
                        End If
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "047" Then '管理者設置加算
                ' Calculated only when KNRISHA_KSN is "1". There is a single calculation variant.
                If sRow.Item("KNRISHA_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no220_管理者設置加算.管理者設置加算001(iKijunDT,
                                               p_eoFNB公定施設情報,
                                               p_eoFNB公定価格情報,
                                               KJcls_EOFNBKoteiKasan1Joho)
                    End If

                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "048" Then '保育士比率向上加算
                ' Calculated only when HOIKUSHIHIRITSUUP_KSN is "1". There is a single calculation
                ' variant.
                If sRow.Item("HOIKUSHIHIRITSUUP_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no221_保育士比率向上加算.保育士比率向上加算001(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                    End If

                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "049" Then  '連携施設加算
                ' Calculated only when RENKEISHISETSU is "1". RENKEIJUTAKUSHISETSU goes into
                ' parameter 1.
                If sRow.Item("RENKEISHISETSU").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    p_eoFNB公定施設情報.set計算用パラメータ１(sRow.Item("RENKEIJUTAKUSHISETSU").ToString.Trim)
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no244_連携施設加算.連携施設加算001(iKijunDT,
                                                p_eoFNB公定施設情報,
                                                p_eoFNB公定価格情報,
                                                KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "053" Then '施設機能強化推進費加算
                ' Two rule sets apply. Before 2023/04/01, or up to 2024/01/01 inclusive with
                ' strShinKyuuTanka 2, a TEAM_HOIKUSUISHIN_KSN of "1" or "2" leads to generic
                ' calculation 汎用001. Otherwise a TEAM_HOIKUSUISHIN_UMU of "1" leads to the same
                ' calculations as code 008. Example: a base date of 2023/10/01 takes the first set
                ' with strShinKyuuTanka 2 and the second set with 1.
                If iKijunDT < "2023/04/01" OrElse
                   (strShinKyuuTanka = 2 AndAlso iKijunDT <= "2024/01/01") Then
                    If sRow.Item("TEAM_HOIKUSUISHIN_KSN").ToString.Trim = "1" OrElse
                     sRow.Item("TEAM_HOIKUSUISHIN_KSN").ToString.Trim = "2" Then
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        If wMODE <> "3" And wMODE <> "4" Then
                            flgEnt = no248_加算部分１汎用金額.加算部分１汎用001(iKijunDT,
                                               p_eoFNB公定施設情報,
                                               p_eoFNB公定価格情報,
                                               KJcls_EOFNBKoteiKasan1Joho)
                        End If

                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                Else
                    If sRow.Item("TEAM_HOIKUSUISHIN_UMU").ToString.Trim = "1" Then
                        ' In the later rule set, parameter 1 is TEAM_HOIKUSUISHIN_KAHAI and
                        ' parameter 2 is the facility's own 定員区分, without the business-variable
                        ' lookup that code 008 may use.
                        p_eoFNB公定施設情報.set計算用パラメータ１(sRow.Item("TEAM_HOIKUSUISHIN_KAHAI"))
                        p_eoFNB公定施設情報.set計算用パラメータ２(p_eoFNB公定施設情報.get定員区分())
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        If wMODE <> "3" And wMODE <> "4" Then
                            If iKijunDT >= "2025/12/01" OrElse
                         (strShinKyuuTanka = 1 AndAlso
                             iKijunDT >= "2025/04/01" AndAlso
                             iKijunDT <= "2025/11/01") Then
                                flgEnt = no206_チーム保育加配加算.チーム保育加配加算002(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                            Else
                                flgEnt = no206_チーム保育加配加算.チーム保育加配加算001(iKijunDT,
                                                     p_eoFNB公定施設情報,
                                                     p_eoFNB公定価格情報,
                                                     KJcls_EOFNBKoteiKasan1Joho)
                            End If
                        End If

                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                End If
            End If

            '小規模保育所配置加算
            If wHoikushoHenkaShubetsu = "059" Then
                ' Calculated only when KOSHI_HAICHI_KSN is "1" and RIYOTEIINN_1_SHOUKEI_HON is at
                ' most 35 or at least 121; values from 36 to 120 get no calculation. The date test
                ' picks generic variant 003 or 001.
                If sRow.Item("KOSHI_HAICHI_KSN").ToString.Trim = "1" Then
                    Dim k5 As Long = sRow.Item("RIYOTEIINN_1_SHOUKEI_HON")
                    If k5 <= 35 OrElse k5 >= 121 Then
                        Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                        KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                        If wMODE <> "3" And wMODE <> "4" Then
                            If iKijunDT >= "2025/12/01" OrElse
                         (strShinKyuuTanka = 1 AndAlso
                             iKijunDT >= "2025/04/01" AndAlso
                             iKijunDT <= "2025/11/01") Then
                                flgEnt = no248_加算部分１汎用金額.加算部分１汎用003(iKijunDT,
                                               p_eoFNB公定施設情報,
                                               p_eoFNB公定価格情報,
                                               KJcls_EOFNBKoteiKasan1Joho)
                            Else
                                flgEnt = no248_加算部分１汎用金額.加算部分１汎用001(iKijunDT,
                                               p_eoFNB公定施設情報,
                                               p_eoFNB公定価格情報,
                                               KJcls_EOFNBKoteiKasan1Joho)
                            End If
                        End If
                        If flgEnt = 0 Then
                            p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                        End If
                    End If
                End If
            End If

            '2号、3号副食費無料化加算
            If wHoikushoHenkaShubetsu = "061" Then
                ' This flag is checked on jRow: YOBI_07 must be "1".
                If jRow.Item("YOBI_07").ToString.Trim = "1" Then

                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone

                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no222_副食費徴収免除加算.副食費徴収免除加算001(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "067" Then '保育所型認定こども園等1号、2号、3号副食費無料化加算
                ' Gated by KAIZEN1HAICHI_KSN, the same column that code 043 passes as parameter 1.
                ' There is a single variant, generic 004.
                If sRow.Item("KAIZEN1HAICHI_KSN").ToString.Trim = "1" Then

                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        flgEnt = no248_加算部分１汎用金額.加算部分１汎用004(iKijunDT,
                                                 p_eoFNB公定施設情報,
                                                 p_eoFNB公定価格情報,
                                                 KJcls_EOFNBKoteiKasan1Joho)
                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            If wHoikushoHenkaShubetsu = "066" Then '処遇改善等加算（Ⅱ）
                ' Calculated only when KAIZEN4HAICHI_KSN is "1". The date test picks generic
                ' variant 004 or 002.
                If sRow.Item("KAIZEN4HAICHI_KSN").ToString.Trim = "1" Then
                    Dim KJcls_EOFNBKoteiKasan1Joho As New eo.EOFNBKoteiKasan1Joho
                    KJcls_EOFNBKoteiKasan1Joho = cls_EOFNBKoteiKasan1Joho.Clone
                    If wMODE <> "3" And wMODE <> "4" Then
                        If iKijunDT >= "2025/12/01" OrElse
                         (strShinKyuuTanka = 1 AndAlso
                             iKijunDT >= "2025/04/01" AndAlso
                             iKijunDT <= "2025/11/01") Then
                            flgEnt = no248_加算部分１汎用金額.加算部分１汎用004(iKijunDT,
                                               p_eoFNB公定施設情報,
                                               p_eoFNB公定価格情報,
                                               KJcls_EOFNBKoteiKasan1Joho)
                        Else
                            flgEnt = no248_加算部分１汎用金額.加算部分１汎用002(iKijunDT,
                                              p_eoFNB公定施設情報,
                                              p_eoFNB公定価格情報,
                                              KJcls_EOFNBKoteiKasan1Joho)
                        End If

                    End If
                    If flgEnt = 0 Then
                        p_listEOFNB公定加算１情報.Add(KJcls_EOFNBKoteiKasan1Joho.Clone)
                    End If
                End If
            End If

            ' Reached for every code that had a 352 record. stopWatch15 times only the fallback
            ' below.
            stopWatch14.Stop()
            stopWatch15.Start()
            ' Fallback for any non-zero flgEnt. The latest version number for the base date,
            ' facility number and certificate number is obtained, and the billing code is looked
            ' up under that version. When it is found, the base entry with zero amounts is added
            ' so the code still appears in the list. The billing code is the addition code, then
            ' the calculation type, then "00"; for example, "010" and "03" give "0100300".
            If flgEnt <> 0 Then
                Dim wMAX_HANNO As Integer = 0
                Dim wSERKYUCD As String = wHoikushoHenkaShubetsu & p_eoFNB公定施設情報.get公定価格算定種別 & "00"
                Dim wM_SEIKYUM_JS_CODE_PK_SEQ As Long = 0

                ' wMAX_HANNO starts at 0 and, after this call, is used as the version number in
                ' the billing-code lookup.
                Call 請求明細.Get_Max_HAN_NO_JIDOU_COPYMOTO(iKijunDT, wSHISETSU_NO, wNINTEISHO_NO, 0, wMAX_HANNO)


                ' The same variable is passed in the last three positions. Only a True result adds
                ' an entry.
                If 請求明細.Get_t_seikyum_js_code_SEIKYUCD(iKijunDT,
                                             wSHISETSU_NO,
                                             wNINTEISHO_NO,
                                             wMAX_HANNO,
                                             wSERKYUCD,
                                             wM_SEIKYUM_JS_CODE_PK_SEQ,
                                             wM_SEIKYUM_JS_CODE_PK_SEQ,
                                             wM_SEIKYUM_JS_CODE_PK_SEQ) = True Then

                    ' The base entry is cloned, so the next iteration's changes to its code and
                    ' first-day fields do not alter the entry already added.
                    p_listEOFNB公定加算１情報.Add(cls_EOFNBKoteiKasan1Joho.Clone)

                End If
            End If



            stopWatch15.Stop()


        Next i


        LogClass.OutDebugLog("公定加算１情報編集 終了/ 0", "")
        ' Fixed return value; no path in the method returns anything else.
        FNB公定加算１情報編集 = 0
    End Function

End Module
