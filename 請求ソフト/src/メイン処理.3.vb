' Fills a unit-price input object (eoFNB公定施設情報) for one facility and one reference date. It reads
' the facility and child rows from the passed DataSets and derives the fiscal year, revision code,
' calculation type, capacities, capacity categories, rates and first-day child counts. Several
' lookups through FZ事業変数情報 read their arguments back from the object's getters, so the setter
' calls must keep their current order. A string called location is updated before each step and
' written into the error log, and some steps append the values in use so a failure can be traced
' to its data. When the failure happens while reading open days, the calendar rows for that
' facility and month are deleted before the exception is rethrown.
Imports System.Data.OleDb
Imports System.Data
Imports System.Text
Imports Ionic.Zip
Imports Npgsql

Partial Module メイン処理
    ''' <summary>
    ''' FNBに渡す項目情報を取得
    ''' </summary>
    ''' <param name="iKijunDT">計算年月日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <param name="iNinteisho_No">認定証番号</param>
    ''' <param name="npgDataSet_s">施設台帳データセット</param>
    ''' <param name="npgDataSet_d">事業所台帳データセット</param>
    ''' <param name="npgDataSet_j">児童台帳データセット</param>
    ''' <param name="eoFZ事業要件情報351">事業要件情報</param>
    ''' <param name="eoFNB公定施設情報">FNBに渡す施設情報</param>
    ''' <param name="iNINTEI_KBN">認定区分</param>
    Public Function FNB公定施設情報編集(ByVal iKijunDT As Date, ByVal iShisetsu_No As String,
                                            ByVal iNinteisho_No As String, ByRef npgDataSet_s As DataSet, ByRef npgDataSet_d As DataSet, ByRef npgDataSet_j As DataSet, ByRef eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, ByRef eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, Optional ByVal iNINTEI_KBN As String = "") As Integer

        ' Returns 0 whenever it completes; every failure leaves through a rethrow in the Catch
        ' block, so callers see an exception rather than a nonzero code. Only the first row of the
        ' facility and child DataSets is read, so each must hold at least one row.
        LogClass.OutDebugLog("公定施設情報編集 開始")

        Dim drShisetsu As DataRow = npgDataSet_s.Tables(0).Rows(0)
        Dim drJidou As DataRow = npgDataSet_j.Tables(0).Rows(0)

        ' SHISETSU_NO from the facility row, not the iShisetsu_No parameter, keys all count and
        ' calendar lookups below; the parameter is only used for the city-code prefix check.
        Dim SHISETSU_NO As String = drShisetsu.Item("SHISETSU_NO").ToString.Trim
        Dim SHISETSU_SBT As String = drShisetsu.Item("SHISETSU_SBT").ToString.Trim
        Dim NINTEISHO_NO As String = drJidou.Item("NINTEISHO_NO").ToString.Trim
        Dim NINTEI_KBN As String = drJidou.Item("NINTEI_KBN").ToString.Trim

        With eoFNB公定施設情報
            Dim location As String = ""

            Dim i初日児童数計 As Integer

            Try

                'あらかじめ再設定可能な情報は取得できる限り取得しておく
                .set事業コード("282")

                '年度の設定
                If iKijunDT.Month < 4 Then
                    ' The fiscal year starts in April: a reference date of 2020-02-15 gives 2019,
                    ' while 2020-04-01 gives 2020.
                    .set年度(iKijunDT.Year - 1)
                Else
                    .set年度(iKijunDT.Year)
                End If
                location = "1"

                '改正区分の設定
                If iKijunDT >= "2019/04/01" AndAlso iKijunDT <= "2020/03/31" Then
                    '4月～9月は旧単価計算（改正区分03）を選択したい時のみ、現在のstrShinKyuuTanka設定のままにしておく
                    If iKijunDT.Month >= 4 AndAlso iKijunDT.Month <= 9 Then '4月～9月
                        ' From April 2019 to March 2020 the code depends on the half-year and on
                        ' the shared strShinKyuuTanka setting: a June 2019 date with
                        ' strShinKyuuTanka 1 gives "3", and any other value gives "4"; October
                        ' 2019 to March 2020 gives "1" or "2". The string literals are converted
                        ' to dates for these comparisons.
                        If strShinKyuuTanka = 1 Then
                            .set改正区分("3")
                        Else
                            .set改正区分("4")
                        End If
                    Else
                        If strShinKyuuTanka = 1 Then
                            .set改正区分("1")
                        Else
                            .set改正区分("2")
                        End If
                    End If

                ElseIf iKijunDT >= "2020/04/01" AndAlso iKijunDT <= "2021/03/31" Then
                    ' From April 2020 to January 2021 the choice is "2" or "3"; February and March
                    ' 2021 shift down to "1" or "2".
                    If iKijunDT >= "2020/04/01" AndAlso iKijunDT <= "2021/01/31" Then '4月～1月
                        If strShinKyuuTanka = 1 Then  '旧単価計算
                            .set改正区分("2")
                        Else
                            .set改正区分("3")
                        End If
                    Else    '2月・3月
                        If strShinKyuuTanka = 1 Then  '旧単価計算
                            .set改正区分("1")
                        Else    '新単価計算
                            .set改正区分("2")
                        End If
                    End If
                Else
                    location = "2"
                    ' Outside both fiscal years the shared setting is passed through unchanged as
                    ' the revision code.
                    .set改正区分(strShinKyuuTanka)
                End If

                location = "3"
                .set保育所コード(SHISETSU_NO)

                Dim pkg施設種別 As String = ""

                location = "4"
                Dim s施設種別 As String = drShisetsu.Item("SHISETSU_TYPE").ToString.Trim

                location = "5"
                ' Maps the facility row's type code to the calculation type used by every later
                ' lookup. Types "03" to "06" take the caller's iNINTEI_KBN when it is given;
                ' otherwise a child with NINTEI_KBN "1" gives "03" and anything else gives "04". A
                ' code not listed leaves pkg施設種別 empty.
                Select Case SHISETSU_SBT
                    Case "01"
                        pkg施設種別 = "02"
                    Case "02"
                        pkg施設種別 = "01"
                    Case "03", "04", "05", "06"
                        If iNINTEI_KBN = "" Then
                            If NINTEI_KBN = "1" Then
                                pkg施設種別 = "03"
                            Else
                                pkg施設種別 = "04"
                            End If
                        Else
                            pkg施設種別 = iNINTEI_KBN
                        End If
                    Case "07"
                        pkg施設種別 = "06"
                    Case "08"
                        pkg施設種別 = "07"
                    Case "09"
                        pkg施設種別 = "08"
                    Case "10" '地域の保育所
                        pkg施設種別 = "05"
                    Case "11"
                        pkg施設種別 = "12"
                    ' For "12" the facility row's SHISETSU_TYPE is copied as it stands instead of
                    ' a fixed mapping.
                    Case "12"
                        'サービス事業所コード追加対応 増加支払額がある="12" の場合のみ、施設台帳 施設種別 のの値をそのままセットする
                        pkg施設種別 = s施設種別
                End Select

                location = "6"
                .set公定価格算定種別(pkg施設種別)

                location = "7"
                .set月(iKijunDT.Month)

                location = "8"
                Dim pkg地域区分 As String = drShisetsu.Item("CHIIKI_KBN")
                .set地域区分(pkg地域区分)

                location = "9"
                '定員数1
                Dim pkg定員数 As Integer

                ' First capacity: "10" and "11" facilities get 0, type "03" uses only the 1
                ' column, "04" only the 23 column, and any other type the sum, so 30 and 60 give
                ' 90. Val returns a Double that is narrowed to Integer on assignment.
                Select Case SHISETSU_SBT
                    Case "10"
                        pkg定員数 = 0
                    Case "11"
                        pkg定員数 = 0
                    Case Else
                        If pkg施設種別 = "03" Then
                            'かつての施設種別
                            '1
                            pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON"))
                        ElseIf pkg施設種別 = "04" Then
                            'かつての施設種別
                            '2,3
                            pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON"))
                        Else
                            ' The location text carries both raw column values so the error log
                            ' shows what Val was given.
                            location = "10-" & drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON") & "-" & drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON")
                            'かつての施設種別
                            '1,2,3
                            pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON")) + Val(drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON"))
                        End If
                End Select
                location = "11-" & drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON") & "-" & drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON")
                .set定員数(pkg定員数)

                location = "12"
                ' The category is looked up from values just stored on the object, so set年度,
                ' set改正区分, set公定価格算定種別 and set定員数 must already have run.
                Dim pkg定員区分 As String = FZ事業変数情報.get事業変数150_定員区分(.get事業コード, "150", .get年度, .get改正区分, .get公定価格算定種別, .get定員数, "区分０３").ToString.Trim
                .set定員区分(pkg定員区分)

                location = "13"
                '定員数2
                Select Case SHISETSU_SBT
                    Case "10"
                        pkg定員数 = 0
                    Case "11"
                        pkg定員数 = 0
                    Case Else
                        '今までは、ありえない場合は、0。
                        location = "14-" & drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON") & "-" & drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON")
                        pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON")) + Val(drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON"))
                End Select
                location = "15-" & drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON") & "-" & drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON")
                .set園全体定員数(pkg定員数)

                location = "16"
                ' For type "04" the category is looked up as type "03" against the whole-facility
                ' capacity; every other type uses its own calculation type.
                If pkg施設種別 = "04" Then
                    '３号のみの場合、｢３号｣定員数２３の定員区分を設定
                    pkg定員区分 = FZ事業変数情報.get事業変数150_定員区分(.get事業コード, "150", .get年度, .get改正区分, "03", .get園全体定員数, "区分０３").ToString.Trim
                Else
                    pkg定員区分 = FZ事業変数情報.get事業変数150_定員区分(.get事業コード, "150", .get年度, .get改正区分, .get公定価格算定種別, .get園全体定員数, "区分０３").ToString.Trim
                End If

                location = "17"
                .set園定員区分(pkg定員区分)

                ' Main/branch capacity: for SHISETSU_SBT "01" the getTaenGokeiTeiin1 result is
                ' added to the first capacity, and a negative return counts as nothing. A return
                ' of 20 with capacity 90 gives 110, and a return of -1 gives 90.
                Select Case SHISETSU_SBT
                    Case "10"
                        pkg定員数 = 0
                    Case "11"
                        pkg定員数 = 0
                    Case "01"
                        location = "19-" & drShisetsu.Item("BUNEN_KBN").ToString.Trim & "-" & drShisetsu.Item("BUNEN_UMU").ToString.Trim
                        pkg定員数 = マスタ事業所情報.getTaenGokeiTeiin1(drShisetsu.Item("BUNEN_KBN").ToString.Trim, drShisetsu.Item("BUNEN_UMU").ToString.Trim, SHISETSU_NO, iKijunDT, "")
                        location = "20-" & pkg定員数

                        If pkg定員数 < 0 Then
                            pkg定員数 = .get定員数
                        Else
                            pkg定員数 = pkg定員数 + .get定員数
                        End If

                    Case Else
                        ' For the remaining types, calculation type "01" or "03" takes the 1
                        ' column, and any other type takes the 23 column.
                        If pkg施設種別 = "01" OrElse pkg施設種別 = "03" Then
                            '本園の場合
                            pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON"))
                        Else
                            '分園の場合
                            pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_23_GOUKEI_HON"))
                        End If
                End Select
                location = "21-" & pkg定員数
                .set本分園定員数(pkg定員数)

                location = "22"
                ' The main/branch category reuses the current calculation type with the capacity
                ' just stored.
                pkg定員区分 = FZ事業変数情報.get事業変数150_定員区分(.get事業コード, "150", .get年度, .get改正区分, .get公定価格算定種別, .get本分園定員数, "区分０３").ToString.Trim
                .set本分園定員区分(pkg定員区分)
                location = "23-" & drShisetsu.Item("KASANRITSU")
                Dim strKasanRitsu_new As String = drShisetsu.Item("KASANRITSU") '追加：202108加算率区分新（4つ）
                .set加算率区分(strKasanRitsu_new)
                location = "24"
                ' The rate is looked up from the rate category stored on the previous line, so
                ' set加算率区分 must come first.
                Dim KASANRITSU As String = FZ事業変数情報.get事業変数201_加算率(.get事業コード, "201", .get年度, .get改正区分, .get加算率区分, "項目０１").ToString.Trim

                .set加算率(KASANRITSU)

                location = "25"
                ' Built from the iShisetsu_No parameter with "0" appended. When it differs from
                ' the CityCode app setting, each first-day count below also adds the
                ' Get_Gessho_SHIGAI_JidouSu count for the same class (1, 2 or 3).
                Dim iNinteisho_head4 As String = Module1.Left(iShisetsu_No, 4) & "0"
                Dim strMyCityCode As String = System.Configuration.ConfigurationManager.AppSettings("CityCode")

                location = "26"
                ' Facility-level counts kept beside the totals: they include the out-of-city
                ' additions but never the branch facilities' children.
                Dim i園初日１号認定児童数 As Integer = 0
                Dim i園初日２号認定児童数 As Integer = 0
                Dim i園初日３号認定児童数 As Integer = 0

                '初日の児童数
                location = "27"
                '初日児童数(1号)
                Dim i初日児童数１号 As Integer = マスタ児童情報.Get_JIDOU_SU(iKijunDT, SHISETSU_NO, 1) + Module1.Get_Gessho_JidouSu(iKijunDT, SHISETSU_NO, 1)

                ' The class 1 total combines two lookups, plus a third when the prefix check
                ' applies. No branch children are added for class 1, so its facility-level value
                ' equals the total.
                location = "28-" & i初日児童数１号
                If iNinteisho_head4 <> strMyCityCode Then
                    i初日児童数１号 = i初日児童数１号 + Module1.Get_Gessho_SHIGAI_JidouSu(iKijunDT, SHISETSU_NO, 1)
                End If
                .set初日１号認定児童数(i初日児童数１号)

                location = "29-" & i初日児童数１号
                i園初日１号認定児童数 = i初日児童数１号
                location = "30"
                '初日児童数(2号)
                Dim i初日児童数２号 As Integer = 0
                i初日児童数２号 = マスタ児童情報.Get_JIDOU_SU(iKijunDT, SHISETSU_NO, 2)

                location = "31-" & i初日児童数２号
                i園初日２号認定児童数 = i初日児童数２号

                ' A one-element array holding Nothing. It is filled only when the branch condition
                ' holds, and the class 3 loop reuses it under the same condition, so the class 2
                ' block must run first. Nothing compares equal to "" here, so unfilled entries are
                ' skipped.
                Dim TaenShojitsuji(0) As String
                location = "32"
                '■分園情報取得
                '分園の場合、初日児童数を取得
                If (drShisetsu.Item("BUNEN_KBN").ToString.Trim = "1" AndAlso drShisetsu.Item("BUNEN_UMU").ToString.Trim = "1") OrElse drShisetsu.Item("BUNEN_KBN").ToString.Trim = "2" Then
                    location = "33"
                    TaenShojitsuji = Module1.getTaenShojitsuJidousu(drShisetsu.Item("BUNEN_KBN").ToString.Trim, drShisetsu.Item("BUNEN_UMU").ToString.Trim, SHISETSU_NO, iKijunDT)
                    location = "34"
                    For n = 0 To TaenShojitsuji.Count - 1
                        If TaenShojitsuji(n) <> "" Then
                            location = "35-" & n
                            i初日児童数２号 = i初日児童数２号 + マスタ児童情報.Get_JIDOU_SU(iKijunDT, TaenShojitsuji(n), 2)
                        End If
                    Next
                End If

                location = "36-" & strMyCityCode
                ' The out-of-city addition goes into both the total and the facility-level class 2
                ' count.
                If iNinteisho_head4 <> strMyCityCode Then
                    Dim i学童保育１号 As Integer = 0
                    i学童保育１号 = Module1.Get_Gessho_SHIGAI_JidouSu(iKijunDT, SHISETSU_NO, 2)
                    i初日児童数２号 = i初日児童数２号 + i学童保育１号

                    i園初日２号認定児童数 = i園初日２号認定児童数 + i学童保育１号
                End If

                location = "37"
                .set初日２号認定児童数(i初日児童数２号)

                '初日児童数(3号)
                Dim i初日児童数３号 As Integer = 0
                i初日児童数３号 = マスタ児童情報.Get_JIDOU_SU(iKijunDT, SHISETSU_NO, 3)
                location = "38"
                i園初日３号認定児童数 = i初日児童数３号
                '分園の場合、初日児童数を取得
                If (drShisetsu.Item("BUNEN_KBN").ToString.Trim = "1" AndAlso drShisetsu.Item("BUNEN_UMU").ToString.Trim = "1") OrElse drShisetsu.Item("BUNEN_KBN").ToString.Trim = "2" Then
                    location = "39"
                    For n = 0 To TaenShojitsuji.Count - 1
                        location = "40"
                        If TaenShojitsuji(n) <> "" Then
                            location = "41-" & n
                            i初日児童数３号 = i初日児童数３号 + マスタ児童情報.Get_JIDOU_SU(iKijunDT, TaenShojitsuji(n), 3)
                        End If
                    Next
                End If
                location = "42"
                If iNinteisho_head4 <> strMyCityCode Then
                    Dim i学童保育３号 As Integer = 0
                    i学童保育３号 = Module1.Get_Gessho_SHIGAI_JidouSu(iKijunDT, SHISETSU_NO, 3)
                    location = "45"
                    i初日児童数３号 = i初日児童数３号 + i学童保育３号

                    i園初日３号認定児童数 = i園初日３号認定児童数 + i学童保育３号
                End If

                location = "46"
                .set初日３号認定児童数(i初日児童数３号)

                location = "47-" & i初日児童数１号 & "-" & i初日児童数２号 & "-" & i初日児童数３号
                ' The total and the facility-level sum differ only by branch children.
                i初日児童数計 = i初日児童数１号 + i初日児童数２号 + i初日児童数３号
                location = "48-" & i初日児童数計
                .set初日児童数計(i初日児童数計)

                ' The Catch block checks for the location "49-" plus NINTEI_KBN. A failure between
                ' here and the next location change triggers the calendar recovery when NINTEI_KBN
                ' is "1", "2" or "3".
                location = "49-" & NINTEI_KBN

                '開所日数取得
                Dim i開所日数 As Integer = Convert.ToInt32(マスタカレンダー.getKaishoNissu(iKijunDT, SHISETSU_NO, NINTEI_KBN, 1))
                location = "50-" & i開所日数
                .set開所日数(i開所日数)

                '休日保育加算・障害児保育・保育所機能（医療的ケア児対応強化）加算対象施設の日数をセット
                '201811から休日保育関連項目の開所日数は不要な為、同項目に特別な項目を用意
                Dim iKask3kyujitsu As Integer
                location = "51-" & iKask3kyujitsu
                ' iKask3kyujitsu starts at 0; set予備０８ stores whatever value it holds once
                ' Get_kyujitsu_shougaiji_SUU returns.
                Call 請求明細.Get_kyujitsu_shougaiji_SUU(iKijunDT, SHISETSU_NO, iKask3kyujitsu)
                location = "52-" & iKask3kyujitsu
                .set予備０８(iKask3kyujitsu)

                Dim pkg一括調理有無 As String
                location = "53"
                ' The batch-cooking flag comes from the row only under the same branch condition
                ' used for the child counts; otherwise an empty string is stored.
                If (drShisetsu.Item("BUNEN_KBN").ToString.Trim = "1" AndAlso drShisetsu.Item("BUNEN_UMU").ToString.Trim = "1") OrElse drShisetsu.Item("BUNEN_KBN").ToString.Trim = "2" Then
                    location = "54"
                    pkg一括調理有無 = drShisetsu.Item("IKKATSUCHORI")
                Else
                    location = "55"
                    pkg一括調理有無 = ""
                End If
                location = "56-" & pkg一括調理有無
                .set一括調理有無(pkg一括調理有無)

                location = "57-" & drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON")
                ' Reserve field 03 holds the category of the 1 column capacity alone, always
                ' looked up as type "03" whatever the facility's calculation type.
                pkg定員数 = Val(drShisetsu.Item("RIYOTEIINN_1_SHOUKEI_HON"))
                location = "58-" & pkg定員数
                pkg定員区分 = FZ事業変数情報.get事業変数150_定員区分(.get事業コード, "150", .get年度, .get改正区分, "03", pkg定員数, "区分０３").ToString.Trim
                location = "59-" & pkg定員区分
                .setＰＫＧ予備０３(pkg定員区分)

                location = "60-" & i園初日１号認定児童数 & "-" & i園初日２号認定児童数 & "-" & i園初日３号認定児童数
                .set園初日１号認定児童数(i園初日１号認定児童数)
                .set園初日２号認定児童数(i園初日２号認定児童数)
                .set園初日３号認定児童数(i園初日３号認定児童数)

                location = "61"
                ' With 10, 40 and 20 children at the facility plus 5 class 2 children at a branch,
                ' 初日児童数計 is 75 while this sum is 70.
                Dim i園初日児童数計 As Integer = i園初日１号認定児童数 + i園初日２号認定児童数 + i園初日３号認定児童数

                location = "62"
                .set園初日児童数計(i園初日児童数計)

                location = "63"
                .set加算率ｃ(drShisetsu.Item("KASANRITSU_c").ToString.Trim)

            Catch ex As Exception
                ' Every failure is logged with the last location reached and the message before
                ' any recovery is tried.
                LogClass.OutDebugLog("公定施設情報編集 error: " & location & "---" & ex.Message)

                '開所カレンダーの情報を復旧させるためのリカバリー if文内のみ
                If location = "49-1" OrElse location = "49-2" OrElse location = "49-3" Then
                    Try
                        Dim npgConnection As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
                        Dim npgCommand As New NpgsqlCommand
                        Dim npgDataSet As New DataSet
                        Dim npgDataAdapter As NpgsqlDataAdapter
                        Dim strSqlBuf As New StringBuilder

                        ''--------------------------------------------------------------
                        '' 開所カレンダー
                        ''--------------------------------------------------------------
                        strSqlBuf.Append(" SELECT * FROM m_calendar ORDER BY shisetsu_no, calendar_year, calendar_month ")
                        ' Reads the whole calendar table on a new connection and writes every row
                        ' to the debug log as comma-joined values, keeping a record of the data
                        ' before the delete.
                        npgDataAdapter = New NpgsqlDataAdapter(strSqlBuf.ToString(), npgConnection)
                        npgDataAdapter.Fill(npgDataSet, "開所カレンダー")

                        If npgDataSet.Tables(0).Rows.Count > 0 Then
                            Dim SbDt As System.Text.StringBuilder = New System.Text.StringBuilder
                            Dim cnt As Integer = npgDataSet.Tables(0).Columns.Count

                            LogClass.OutDebugLog("【開所カレンダー情報復旧】●start")
                            For Each dr In npgDataSet.Tables(0).Rows
                                ' Commas go only between columns, so a row with three columns logs
                                ' as "a,b,c".
                                For coli As Integer = 0 To cnt - 1
                                    SbDt.Append(dr(coli).ToString()) '項目追加
                                    If cnt - 1 > coli Then
                                        SbDt.Append(",") 'カンマ追加
                                    End If
                                Next
                                LogClass.OutDebugLog(SbDt.ToString)
                                SbDt.Clear()   '初期化
                            Next
                            LogClass.OutDebugLog("【開所カレンダー情報復旧】●end")

                        End If

                        '一旦該当カレンダーを削除する
                        Dim sbSql As New StringBuilder
                        sbSql.Append(" DELETE from ")
                        sbSql.Append(" m_calendar  ")
                        ' Deletes the calendar rows for this facility's number and the reference
                        ' year and month; single quotes in the facility number are doubled to keep
                        ' the SQL literal intact.
                        sbSql.Append(" WHERE Shisetsu_No = '" & drShisetsu.Item("SHISETSU_NO").ToString.Replace("'", "''") & "'")
                        sbSql.Append(" AND   calendar_year = '" & iKijunDT.Year & "' ")
                        sbSql.Append(" AND   calendar_month = '" & iKijunDT.Month & "' ")
                        sbSql.Append(" ; ")

                        '削除SQL発行
                        Data_Koushin_Start()
                        If Not Data_Koushin(sbSql.ToString) Then
                            Throw
                        End If
                        Data_Koushin_End()
                        LogClass.OutDebugLog("開所日カレンダー削除：施設番号:" & drShisetsu.Item("SHISETSU_NO") & "年月:" & iKijunDT.Year & "年" & iKijunDT.Month & "月")

                        ' Tells the user which facility and month were deleted; the calculation
                        ' still fails, because the original exception is rethrown afterwards.
                        System.Windows.Forms.MessageBox.Show(
                            "開所日カレンダーの読込に失敗したため、以下のデータを削除しました。" & vbNewLine &
                            "施設番号:" & drShisetsu.Item("SHISETSU_NO") & vbNewLine &
                            "年月:" & iKijunDT.Year & "年" & iKijunDT.Month & "月")

                        LogClass.OutDebugLog("【開所カレンダー情報復旧】 end")

                    Catch ex2 As Exception
                        ' Any exception raised during recovery is rethrown from here and ends the
                        ' method.
                        Throw
                    End Try
                End If

                ' After logging, and after recovery where it applied, the original exception is
                ' passed on to the caller.
                Throw
            End Try
        End With

        LogClass.OutDebugLog("公定施設情報編集 終了/ 0")
        ' Reached only when every step above succeeded.
        Return 0
    End Function

End Module
