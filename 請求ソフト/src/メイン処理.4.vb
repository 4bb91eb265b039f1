' Fills two unit-price parameter objects from the first row of a facility dataset and a child
' dataset, ahead of the price lookups that read them. FNB公定施設情報編集市助成用 fills the facility object:
' fiscal year, price calculation type, three capacity figures with their table-150 categories, the
' rate, first-day child counts by certification number (including branch facilities), and opening
' days. FNB公定価格情報編集１ copies the key fields from that facility object into the price object. It
' then derives the age category, builds the base portion from the item list in the 351 requirement
' object, and applies the employee-frame coefficient. For calculation types 05 to 11 it also
' stores a special amount in ＰＫＧ予備０１. The facility routine must run first, because the price
' routine reads everything it keys on from the facility object.
Partial Module メイン処理

    ''' <summary>
    ''' Derives every facility-level field in dependency order. Each capacity category lookup reads
    ''' back values set a few steps earlier, so the set calls cannot be reordered freely. It returns
    ''' 0 on every path.
    ''' </summary>
    Public Function FNB公定施設情報編集市助成用(ByVal iKijunDT As Date, _
                                                ByVal iShisetsu_No As String, _
                                                ByVal iNinteisho_No As String, _
                                                ByRef npgDataSet_s As DataSet, _
                                                ByRef npgDataSet_d As DataSet, _
                                                ByRef npgDataSet_j As DataSet, _
                                                ByRef eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, _
                                                ByRef eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                                                Optional ByVal iNINTEI_KBN As String = "") As Integer

        Dim wI As Integer
        Dim aKyuujitsushougaijiSuu As Integer
        Dim IKKATSUCHORI As String


        LogClass.OutDebugLog("公定施設情報編集市助成用 開始", "")
        ' Only the first row of each dataset is read; an empty table makes Rows(0) throw, so
        ' callers must pass at least one row in each.
        Dim DBrow1 As DataRow = npgDataSet_s.Tables(0).Rows(0)
        Dim DBrow2 As DataRow = npgDataSet_j.Tables(0).Rows(0)

        Dim wSHISETSU_NO As String = DBrow1("SHISETSU_NO").ToString.Trim
        Dim wSHISETSU_SBT As String = DBrow1("SHISETSU_SBT").ToString.Trim
        Dim wNINTEISHO_NO As String = DBrow2("NINTEISHO_NO").ToString.Trim
        Dim wNINTEI_KBN As String = DBrow2("NINTEI_KBN").ToString.Trim

        With eoFNB公定施設情報
            .set事業コード("282")

            ' Fiscal year starts in April: a base date in month 3 of year Y gives year Y-1, while
            ' month 4 of year Y gives Y.
            If iKijunDT.Month < 4 Then
                .set年度(iKijunDT.Year - 1)
            Else
                .set年度(iKijunDT.Year)
            End If

            .set改正区分(Module1.strShinKyuuTanka)
            .set保育所コード(wSHISETSU_NO)

            Dim wKOUTEI_SBT As String = ""
            Dim wSHISETSUTYPETMP As String = DBrow1("SHISETSU_TYPE").ToString.Trim
            ' Maps the facility kind to the price calculation type. Kinds 03 to 06 take the
            ' caller's iNINTEI_KBN when one is given; otherwise child certification "1" gives "03"
            ' and any other value gives "04". Kind 12 copies SHISETSU_TYPE as is, and an unmatched
            ' kind leaves the type empty.
            Select Case wSHISETSU_SBT
                Case "01" 'A-1
                    wKOUTEI_SBT = "02"
                Case "02" 'A-2
                    wKOUTEI_SBT = "01"
                Case "03", "04", "05", "06" 'A-3～A-6
                    '2013.1.25 施設見直し
                    If iNINTEI_KBN = "" Then
                        If wNINTEI_KBN = "1" Then
                            wKOUTEI_SBT = "03"
                        Else
                            wKOUTEI_SBT = "04"
                        End If
                    Else
                        wKOUTEI_SBT = iNINTEI_KBN
                    End If
                    '2012.9.5 施設見直し:利用できる資格が廃止
                Case "07" 'A-7
                    wKOUTEI_SBT = "06"
                    '2012.9.5 施設見直し:利用できる資格が廃止
                Case "08" 'A-8
                    wKOUTEI_SBT = "07"
                Case "09" 'A-9
                    wKOUTEI_SBT = "08"
                Case "10" 'A-10
                    wKOUTEI_SBT = "05"
                    '2016.4.4 mod start
                    '2016.3.29 mod start
                    '2016.3.6 mod start
                    '2016.2.24 mod start
                Case "11"     '定期巡回
                    wKOUTEI_SBT = "12"
                Case "12"     '複合
                    wKOUTEI_SBT = wSHISETSUTYPETMP
                    '2016.2.24 mod end
                    '2016.3.6 mod end
                    '2016.3.29 mod end
                    '2016.4.4 mod end
            End Select

            .set公定価格算定種別(wKOUTEI_SBT)
            .set月(iKijunDT.Month)

            Dim wCHIIKI_KBN As String = DBrow1("CHIIKI_KBN")
            .set地域区分(wCHIIKI_KBN)

            ' The per-type capacity drives the first category lookup. Kinds 10 and 11 use 0; for
            ' the rest, with 30 in the first column and 60 in the second, type 03 gives 30, types
            ' 04 and 02 give 60, and any other type gives 90.
            Dim wTEIIN_SUU As Integer
            Select Case wSHISETSU_SBT
                Case "10"
                    wTEIIN_SUU = 0
                Case "11"
                    wTEIIN_SUU = 0
                Case Else
                    Select Case wKOUTEI_SBT
                        Case "03" '3号のみを承る施設
                            wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_1_SHOUKEI_HON"))
                        Case "04" '定員区分＝3号
                            wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_23_GOUKEI_HON"))
                        Case "02"
                            wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_23_GOUKEI_HON"))
                        Case Else
                            wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_1_SHOUKEI_HON")) + Val(DBrow1("RIYOTEIINN_23_GOUKEI_HON"))
                    End Select
            End Select

            .set定員数(wTEIIN_SUU)

            ' Table 150 turns the calculation type and the capacity just stored into a capacity
            ' category, so set定員数 must come before this call.
            Dim wTEIIN_KBN As String = FZ事業変数情報.get事業変数150_定員区分(.get事業コード(), "150", .get年度(), .get改正区分(), .get公定価格算定種別(), .get定員数(), "区分０３").ToString.Trim
            .set定員区分(wTEIIN_KBN)

            ' Whole-facility capacity is always the sum of both columns (90 in the example above),
            ' except kinds 10 and 11, which use 0.
            Select Case wSHISETSU_SBT
                Case "10"
                    wTEIIN_SUU = 0
                Case "11"
                    wTEIIN_SUU = 0
                Case Else
                    wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_1_SHOUKEI_HON")) + Val(DBrow1("RIYOTEIINN_23_GOUKEI_HON"))
            End Select

            .set園全体定員数(wTEIIN_SUU)

            '用途区分:定員区分＝1の時園全体定員区分は3が入る
            If wKOUTEI_SBT = "04" Then
                wTEIIN_KBN = FZ事業変数情報.get事業変数150_定員区分(.get事業コード(), "150", .get年度(), .get改正区分(), "03", .get園全体定員数(), "区分０３").ToString.Trim
            Else
                wTEIIN_KBN = FZ事業変数情報.get事業変数150_定員区分(.get事業コード(), "150", .get年度(), .get改正区分(), .get公定価格算定種別(), .get園全体定員数(), "区分０３").ToString.Trim
            End If
            .set園定員区分(wTEIIN_KBN)

            ' Main-plus-branch capacity. For kind 01 the other-facility total is added to the
            ' capacity set above: 20 plus 60 gives 80. A negative total means only the own
            ' capacity is used.
            Select Case wSHISETSU_SBT
                Case "10"
                    wTEIIN_SUU = 0
                Case "11"
                    wTEIIN_SUU = 0
                Case "01"     '幼保連携型
                    wTEIIN_SUU = マスタ事業所情報.getTaenGokeiTeiin1(DBrow1("BUNEN_KBN").ToString.Trim, _
                                                                     DBrow1("BUNEN_UMU").ToString.Trim, _
                                                                     wSHISETSU_NO, iKijunDT, "")

                    If wTEIIN_SUU < 0 Then
                        wTEIIN_SUU = .get定員数()
                    Else
                        wTEIIN_SUU = wTEIIN_SUU + .get定員数()
                    End If
                Case Else
                    ' Outside kind 01, types 01 and 03 use the first column and every other type
                    ' uses the second.
                    If wKOUTEI_SBT = "01" OrElse wKOUTEI_SBT = "03" Then
                        wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_1_SHOUKEI_HON"))
                    Else
                        wTEIIN_SUU = Val(DBrow1("RIYOTEIINN_23_GOUKEI_HON"))
                    End If
            End Select
            .set本分園定員数(wTEIIN_SUU)

            wTEIIN_KBN = FZ事業変数情報.get事業変数150_定員区分(.get事業コード(), "150", .get年度(), .get改正区分(), .get公定価格算定種別(), .get本分園定員数(), "区分０３").ToString.Trim
            .set本分園定員区分(wTEIIN_KBN)

            ' The rate category comes straight from the row, and table 201 item 01 gives the rate
            ' text, which CInt converts; non-numeric text would throw here.
            .set加算率区分(DBrow1("KASANRITSU"))
            Dim wKASANRITSU_tmp As String = FZ事業変数情報.get事業変数201_加算率(.get事業コード(), "201", .get年度(), .get改正区分(), .get加算率区分(), "項目０１").ToString.Trim
            .set加算率(CInt(wKASANRITSU_tmp))

            Dim wJIDOU_1GOU_SUU As Integer = マスタ児童情報.Get_JIDOU_SU(iKijunDT, wSHISETSU_NO, 1)
            .set初日１号認定児童数(wJIDOU_1GOU_SUU)

            Dim wJIDOU_2GOU_SUU As Integer = マスタ児童情報.Get_JIDOU_SU(iKijunDT, wSHISETSU_NO, 2)
            ' Starts as one empty slot so the loops below have an array even when no branch
            ' applies. Empty entries are skipped when counting.
            Dim TAENSHISETSU_NO_ARY(0) As String
            ' The same branch condition appears three times: a branch-kind 1 facility with a
            ' branch, or any branch-kind 2 facility. Only then are the other facilities' children
            ' added in.
            If (DBrow1("BUNEN_KBN").ToString.Trim = "1" AndAlso DBrow1("BUNEN_UMU").ToString.Trim = "1") OrElse _
                DBrow1("BUNEN_KBN").ToString.Trim = "2" Then
                '分園情報
                TAENSHISETSU_NO_ARY = getTaenShojitsuJidousu(DBrow1("BUNEN_KBN").ToString.Trim, DBrow1("BUNEN_UMU").ToString.Trim, wSHISETSU_NO, iKijunDT)
                ' Adds each listed facility's certification-2 count to the facility's own count.
                For wI = 0 To TAENSHISETSU_NO_ARY.Count - 1
                    If TAENSHISETSU_NO_ARY(wI) <> "" Then
                        wJIDOU_2GOU_SUU = wJIDOU_2GOU_SUU + マスタ児童情報.Get_JIDOU_SU(iKijunDT, TAENSHISETSU_NO_ARY(wI), 2)
                    End If
                Next wI
            End If
            .set初日２号認定児童数(wJIDOU_2GOU_SUU)

            Dim wJIDOU_3GOU_SUU As Integer = マスタ児童情報.Get_JIDOU_SU(iKijunDT, wSHISETSU_NO, 3)
            If (DBrow1("BUNEN_KBN").ToString.Trim = "1" AndAlso DBrow1("BUNEN_UMU").ToString.Trim = "1") OrElse _
                DBrow1("BUNEN_KBN").ToString.Trim = "2" Then
                '分園情報
                For wI = 0 To TAENSHISETSU_NO_ARY.Count - 1
                    If TAENSHISETSU_NO_ARY(wI) <> "" Then
                        wJIDOU_3GOU_SUU = wJIDOU_3GOU_SUU + マスタ児童情報.Get_JIDOU_SU(iKijunDT, TAENSHISETSU_NO_ARY(wI), 3)
                    End If
                Next wI
            End If
            .set初日３号認定児童数(wJIDOU_3GOU_SUU)

            ' The first-day total is the plain sum of the three counts, including branch children
            ' for certifications 2 and 3; certification 1 counts only the facility itself.
            Dim wJIDOU_SU_total As Integer = wJIDOU_1GOU_SUU + wJIDOU_2GOU_SUU + wJIDOU_3GOU_SUU
            .set初日児童数計(wJIDOU_SU_total)

            Dim wKAISHO_NISSUU As Integer = 0
            ' Opening days come from the calendar using the certification category from the child
            ' row, not the caller's iNINTEI_KBN.
            wKAISHO_NISSUU = CInt(マスタカレンダー.getKaishoNissu(iKijunDT, _
                                                                  wSHISETSU_NO, wNINTEI_KBN, 1))
            .set開所日数(wKAISHO_NISSUU)

            '2020.2.4:加算削除-削除対応済-
            '保育計画情報
            請求明細.Get_kyujitsu_shougaiji_SUU(iKijunDT, wSHISETSU_NO, aKyuujitsushougaijiSuu)
            ' Whatever count aKyuujitsushougaijiSuu holds after the call is stored as text in
            ' 予備０８; it is 0 if the call leaves it untouched.
            .set予備０８(CStr(aKyuujitsushougaijiSuu))
            '2020.2.4:加算削除-削除対応済-

            '2012.1.25.start 一括調理/# 有・無
            If (DBrow1("BUNEN_KBN").ToString.Trim = "1" AndAlso DBrow1("BUNEN_UMU").ToString.Trim = "1") OrElse _
                DBrow1("BUNEN_KBN").ToString.Trim = "2" Then
                ' The bulk-cooking flag is taken only under the branch condition; otherwise an
                ' empty string is stored.
                IKKATSUCHORI = DBrow1("IKKATSUCHORI")
            Else
                IKKATSUCHORI = ""
            End If
            .set一括調理有無(IKKATSUCHORI)
            '2012.1.25.end

            .set分園区分(DBrow1("BUNEN_KBN").ToString.Trim)
            .set分園有無(DBrow1("BUNEN_UMU").ToString.Trim)

        End With

        LogClass.OutDebugLog("公定施設情報編集市助成用 終了/ " & 0, "")
        Return (0)

    End Function

    ''' <summary>
    ''' Produces the price parameters for one child. It returns -1 when no age category can be fixed
    ''' or when the table-246 lookup fails, and 0 otherwise. p_eoFNB公定施設情報 must already be filled by
    ''' the facility routine.
    ''' </summary>
    Public Function FNB公定価格情報編集１(ByVal iKijunDT As Date, _
                                          ByVal iShisetsu_No As String, _
                                          ByVal iNinteisho_No As String, _
                                          ByRef npgDataSet_s As DataSet, _
                                          ByRef npgDataSet_d As DataSet, _
                                          ByRef npgDataSet_j As DataSet, _
                                          ByVal p_eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, _
                                          ByVal p_eoFZ事業変数情報153 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, _
                                          ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, _
                                          ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho, _
                                          Optional ByVal iSEIKYU_SBT As Integer = 0, _
                                          Optional ByVal wMODE As String = "") As Integer

        LogClass.OutDebugLog("公定価格情報編集１ 開始", "")
        Dim DBrow1 As DataRow = npgDataSet_s.Tables(0).Rows(0)
        Dim DBrow2 As DataRow = npgDataSet_j.Tables(0).Rows(0)

        Dim wSHISETSU_NO As String = DBrow1("SHISETSU_NO")
        Dim wNINTEISHO_NO As String = DBrow2("NINTEISHO_NO")
        Dim wNINTEI_KBN As String = DBrow2("NINTEI_KBN")
        Dim eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou
        eoFZ事業要件情報351 = New 単価取得ロジック.eo.EOFZJigyoYokenJohou()
        Dim eoFZ事業要件情報152 As 単価取得ロジック.eo.EOFZJigyoYokenJohou
        eoFZ事業要件情報152 = New 単価取得ロジック.eo.EOFZJigyoYokenJohou()

        With p_eoFNB公定価格情報
            .set事業コード(p_eoFNB公定施設情報.get事業コード())
            .set年度(p_eoFNB公定施設情報.get年度())
            .set改正区分(p_eoFNB公定施設情報.get改正区分())
            .set保育所コード(p_eoFNB公定施設情報.get保育所コード())
            .set公定価格算定種別(p_eoFNB公定施設情報.get公定価格算定種別())
            .set月(p_eoFNB公定施設情報.get月())

            ' Certification category is fixed at 0 and is passed as such to the table-246 lookup
            ' further down.
            .set認定区分(0)

            '生年月日セット
            Dim wSEINEN_DATE As String = DBrow2("JIDOU_SEINEN_DATE")

            '年齢計算 NBl25007 Start *************************
            Dim wNENREI As Integer = Module1.ClassNenrei(wSEINEN_DATE, .get年度)
            '年齢計算 NBl25007 End   *************************

            'NB26015
            Dim wNENREI_KBN As String = FZ事業変数情報.get事業変数151_年齢区分(.get事業コード(), "151", .get年度(), .get改正区分(), .get公定価格算定種別(), wNENREI, "区分０３").ToString.Trim
            ' The age category comes from table 151 using the age computed against the fiscal
            ' year; an empty result is handled by the Select below.
            .set年齢区分(wNENREI_KBN)
            'NB26015

            Dim wHOIKUHITSUYORYO_KBN As String
            wHOIKUHITSUYORYO_KBN = DBrow2("HOIKUHITSUYORYO_KBN").ToString.Trim
            .set保育必要量区分(wHOIKUHITSUYORYO_KBN)
            .set年齢調整区分("0")
            .set障害児区分(DBrow2("SHOGAIJI_KBN").ToString.Trim)
            .set従業員枠区分(DBrow2("JUGYOUINWAKJIOU_FLG").ToString.Trim)
            ' ＰＫＧ予備０１ defaults to "0", which is what remains for calculation types outside 05 to
            ' 11.
            .setＰＫＧ予備０１("0")

            Dim wNOWDATE As String = ""
            Dim wChangDate As DateTime = DateTime.Parse(wSEINEN_DATE)

            '２歳開始年齢日を計算
            wChangDate = wChangDate.AddDays(-1)

            ' Takes the day before the birth date; with year Y and month M after that shift, the
            ' string is (Y+3)MM01. It has the same fixed yyyyMMdd width as the base-date string,
            ' so the text comparison below orders by date.
            wNOWDATE = wChangDate.Year + 3 & wChangDate.Month.ToString("00") & "01"

            Select Case wNENREI_KBN
                Case ""  '２号->３号資格変更９（未加入で計算）
                    ' An empty age category is accepted only for age 2 once the base month has
                    ' reached that point. It is then treated as category 02 with adjustment flag
                    ' 1; any other empty case ends with -1 before any amount is computed.
                    If wNENREI = 2 And wNOWDATE <= iKijunDT.ToString("yyyyMM01") Then
                        .set年齢区分("02")
                        .set年齢調整区分("1")
                    Else
                        Return (-1)
                    End If

            End Select


        End With


        Dim wKIHON_Kakaku As Long = 0
        ' Walks the requirement items 項目１１ through 項目３０. The number j+10 is widened to full-width
        ' digits to match the item names, so j=1 reads 項目１１. The loop stops at the first empty
        ' item.
        For j As Integer = 1 To 20

            Dim wSEQ As String = ""
            wSEQ = p_eoFZ事業要件情報351.getvalue("項目" & StrConv((j + 10).ToString, VbStrConv.Wide, 0)).ToString.Trim

            If wSEQ = "" Then
                Exit For
            End If

            '項目．基本部分
            Dim wKIHON_KBN As Integer
            Dim wKIHON As String = "0"
            wKIHON_KBN = -9
            Select Case wSEQ
                ' Item code 051 computes the base amount unless the mode is 3 or 4. In those modes
                ' the amount is left as it was before the call.
                Case "051"
                    If wMODE <> "3" And wMODE <> "4" Then   '2016.3.18 mod
                        Call no200_基本部分.基本部分001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, wKIHON_Kakaku)
                    End If
                    p_eoFNB公定価格情報.set基本部分額係数適用前(wKIHON_Kakaku)
                    p_eoFNB公定価格情報.set基本部分(wKIHON_Kakaku)
            End Select

            If wKIHON_KBN = 0 Or wMODE = "3" Then
                wKIHON_Kakaku = wKIHON_Kakaku + Long.Parse(wKIHON)
            End If

        Next j
        ' Both fields are set again after the loop, so they end up holding wKIHON_Kakaku even when
        ' no item 051 was listed.
        p_eoFNB公定価格情報.set基本部分額係数適用前(wKIHON_Kakaku)
        p_eoFNB公定価格情報.set基本部分(wKIHON_Kakaku)

        '従業員枠区分が１の時
        If p_eoFNB公定価格情報.get従業員枠区分 = "1" Then

            単価取得.j(p_eoFNB公定施設情報.get事業コード(),
                        "155",
                        p_eoFNB公定施設情報.get年度(),
                        p_eoFNB公定施設情報.get改正区分(),
                        Nothing, Nothing,
                        Nothing, Nothing, Nothing,
                        Nothing, Nothing, Nothing,
                        Nothing, Nothing, Nothing,
                        eoFZ事業要件情報152)

            '基本部分合計
            Dim wPKG_KOSEI_Kakaku As String
            ' Starts empty and is filled by the rounding call; Long.Parse then expects numeric
            ' text from it.
            wPKG_KOSEI_Kakaku = ""

            Call 端数計算.加算調整額端数処理(p_eoFNB公定価格情報.get基本部分額係数適用前(),
                                       Long.Parse(Val(eoFZ事業要件情報152.get項目０１.ToString.Trim)),
                                       eoFZ事業要件情報152.get項目０２.ToString.Trim(),
                                       eoFZ事業要件情報152.get項目０３.ToString.Trim(),
                                       wPKG_KOSEI_Kakaku)
            p_eoFNB公定価格情報.set基本部分(Long.Parse(wPKG_KOSEI_Kakaku))
            p_eoFNB公定価格情報.set従業員枠係数(Integer.Parse(Val(eoFZ事業要件情報152.get項目０１.ToString.Trim)))
        End If
        '2012.9.5 施設見直し:利用できる資格が廃止

        eoFZ事業要件情報351 = New 単価取得ロジック.eo.EOFZJigyoYokenJohou()
        Dim iTeiinNo As String
        iTeiinNo = p_eoFNB公定価格情報.get公定価格算定種別()

        Select Case iTeiinNo

            Case "05", "06", "07", "08", "09", "10", "11"

                '2012.1.26 分園対応
                '年齢区分
                With p_eoFNB公定価格情報
                    ' Types 05 and 08 get a temporary age category for the lookup only: age 0 or
                    ' less gives 04, ages 1 to 2 give 03, and older ages give 99.
                    If .get公定価格算定種別 = "05" OrElse .get公定価格算定種別 = "08" Then

                        Dim wJIDOU_NENREI As Integer = Module1.ClassNenrei(DBrow2("JIDOU_SEINEN_DATE"), .get年度)
                        If wJIDOU_NENREI <= 0 Then
                            .set年齢区分("04")
                        ElseIf wJIDOU_NENREI >= 1 AndAlso wJIDOU_NENREI <= 2 Then
                            .set年齢区分("03")
                        Else
                            .set年齢区分("99")
                        End If
                    End If

                End With

                '2016.11.18 次世代区分５６７対応 START -----------------------------
                Dim wRET As Integer = 単価取得.j(p_eoFNB公定価格情報.get事業コード(),
                              "246",
                              p_eoFNB公定価格情報.get年度(),
                              p_eoFNB公定価格情報.get改正区分(),
                              p_eoFNB公定価格情報.get公定価格算定種別(),
                              p_eoFNB公定価格情報.get認定区分(),
                              p_eoFNB公定価格情報.get年齢区分(),
                              p_eoFNB公定価格情報.get保育必要量区分(),
                              p_eoFNB公定価格情報.get年齢調整区分(),
                              Nothing, Nothing, Nothing,
                              Nothing, Nothing, Nothing,
                              eoFZ事業要件情報351)

                With p_eoFNB公定価格情報
                    If .get公定価格算定種別 = "05" OrElse .get公定価格算定種別 = "08" Then
                        ' After the lookup, types 05 and 08 are reset to 99, so the temporary
                        ' category never stays in the price object.
                        p_eoFNB公定価格情報.set年齢区分("99")
                    End If
                End With

                ' A failed table-246 lookup ends the routine with -1 before ＰＫＧ予備０１ is touched, so
                ' it keeps "0".
                If wRET = -1 Then

                    LogClass.OutDebugLog("公定価格情報編集１ 終了（特例ｈ）/ " & -1, "")
                    Return (-1)
                End If

                '2016.11.18 次世代区分５６７対応 END   -----------------------------

                '端数処理
                Dim w特例加算p2 As Decimal = 0
                Dim w基本係数Kijun As Decimal = 0
                ' Employee-frame children start from the amount before the coefficient, because
                ' the coefficient is applied to the result further down.
                If p_eoFNB公定価格情報.get従業員枠区分 = "1" Then
                    w基本係数Kijun = p_eoFNB公定価格情報.get基本部分額係数適用前()
                Else
                    w基本係数Kijun = p_eoFNB公定価格情報.get基本部分()
                End If

                ' Item 02 picks how the special amount is formed. For "2" it is the base adjusted
                ' by rate item 03 with rounding items 06 and 07. For any other value it is the
                ' base minus item 01, with no rounding: 100000 minus 80000 gives 20000.
                Select Case eoFZ事業要件情報351.get項目０２.ToString.Trim()
                    Case "1"
                        ' The selector is the constant "2", which never equals 1, so within
                        ' item-02 value "1" the Case Else branch runs: base minus item 04, rounded
                        ' by the second routine with a factor of 1.
                        Select Case "2"
                            Case 1
                                w特例加算p2 = w基本係数Kijun
                                Dim wPKG_YOBI As String = ""
                                Call 端数計算.加算調整額端数処理(w特例加算p2,
                                                                        Long.Parse(Val(eoFZ事業要件情報351.get項目０３.ToString.Trim())),
                                                                        eoFZ事業要件情報351.get項目０６.ToString.Trim(),
                                                                        eoFZ事業要件情報351.get項目０７.ToString.Trim(),
                                                                        wPKG_YOBI)
                                p_eoFNB公定価格情報.setＰＫＧ予備０１(wPKG_YOBI)
                            Case Else
                                w特例加算p2 = w基本係数Kijun - Long.Parse(Val(eoFZ事業要件情報351.get項目０４.ToString.Trim()))
                                Dim wPKG_YOBI As String = ""
                                Call 端数計算.加算調整額端数処理２(w特例加算p2, 1, eoFZ事業要件情報351.get項目０６.ToString.Trim(),
                                                                  eoFZ事業要件情報351.get項目０７.ToString.Trim(),
                                                                  wPKG_YOBI)
                                p_eoFNB公定価格情報.setＰＫＧ予備０１(wPKG_YOBI)

                        End Select

                    Case "2"
                        w特例加算p2 = w基本係数Kijun
                        Dim wPKG_YOBI As String = ""
                        Call 端数計算.加算調整額端数処理(w特例加算p2,
                                                                  Long.Parse(Val(eoFZ事業要件情報351.get項目０３.ToString.Trim())),
                                                                  eoFZ事業要件情報351.get項目０６.ToString.Trim(),
                                                                  eoFZ事業要件情報351.get項目０７.ToString.Trim(),
                                                                  wPKG_YOBI)
                        p_eoFNB公定価格情報.setＰＫＧ予備０１(wPKG_YOBI)
                    Case Else
                        w特例加算p2 = w基本係数Kijun - Long.Parse(Val(eoFZ事業要件情報351.get項目０１.ToString.Trim()))
                        p_eoFNB公定価格情報.setＰＫＧ予備０１(w特例加算p2)
                End Select

                '2019.5.24:従業員枠係数端数処理.Start
                If p_eoFNB公定価格情報.get従業員枠区分 = "1" Then
                    w特例加算p2 = Long.Parse(Val(p_eoFNB公定価格情報.getＰＫＧ予備０１.ToString.Trim))
                    Dim wPKG_YOBI As String = ""
                    Call 端数計算.加算調整額端数処理(w特例加算p2,
                                              Long.Parse(Val(eoFZ事業要件情報152.get項目０１.ToString.Trim)),
                                              eoFZ事業要件情報152.get項目０２.ToString.Trim(),
                                              eoFZ事業要件情報152.get項目０３.ToString.Trim(),
                                              wPKG_YOBI)
                    p_eoFNB公定価格情報.setＰＫＧ予備０１(wPKG_YOBI)
                End If
                '2019.5.24:従業員枠係数端数処理.End

                If Long.Parse(Val(p_eoFNB公定価格情報.getＰＫＧ予備０１.ToString.Trim)) < 0 Then
                    p_eoFNB公定価格情報.setＰＫＧ予備０１("0")
                End If
        End Select

        LogClass.OutDebugLog("公定価格情報編集１ 終了/ " & 0, "")
        Return (0)

    End Function

End Module
