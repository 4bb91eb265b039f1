' Builds the official-price billing detail rows for one child at one facility for the month of the
' base date, and appends them to oDataTable. It first reads the facility and child records and
' maps the facility kind to a facility class (sisetuKbn). It then gets the business-requirement
' entries and runs the facility, price, add-on 1, add-on 2 and adjustment edit steps once per
' entry, reusing eo1Shisetsu and eo1kakaku and storing clones of each result. Rows are written in
' this order: base amount, add-on 1, add-on 2, adjustments, an optional over-capacity row, a
' proration correction row (code 847) and, for billing type 2, a stored correction row (code 848).
' CalcTeiinChokaGensan reruns price edit 1 on cloned objects under a different capacity class, and
' FNB公定価格情報編集２ totals one iteration's results into the price object.
Partial Module メイン処理

    '----------------------------------------------------------------------------------------------------------------------------------
    Public Function 公定価格データ作成(ByVal iSEIKYU_SBT As Integer, ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByRef oDataTable As DataTable, ByRef iParam As DataTable _
                                       , Optional ByVal wMODE As String = "") As String
        LogClass.OutDebugLog("公定価格データ作成 開始", "")
        Dim FNBkakaku As New List(Of 単価取得ロジック.eo.EOFNBKoteiKakakuJoho)
        Dim FNBShisetsu As New List(Of 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho)

        'FN施設情報編集出力リスト
        Dim FNBKasan1 As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho)
        '公定加算１情報編集出力　施設情報項目に格納後の情報
        Dim FNBKasan1hikikomi As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho)
        Dim FNBKasan2 As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan2Joho)
        '公定加算２情報編集出力　施設情報項目に格納後の情報
        Dim FNBKasan2hikikomi As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan2Joho)
        Dim FNBChosei As New List(Of 単価取得ロジック.eo.EOFNBKoteiChoseiJoho)
        Dim FNBChoseihikikomi As New List(Of 単価取得ロジック.eo.EOFNBKoteiChoseiJoho)
        '退所時の公定加算１情報
        Dim FNBKasan1H_H As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho)
        Dim FNBKasan1H As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho)
        '退所時の公定加算２情報
        Dim FNBKasan2H_H As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan2Joho)
        Dim FNBKasan2H As New List(Of 単価取得ロジック.eo.EOFNBKoteiKasan2Joho)

        Dim eoFZJigyoYoken9999 As New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)  '事業要件情報 9999
        Dim eoFZJigyoYoken351 As New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)   '事業要件情報 351

        FNBkakaku.Clear()
        FNBShisetsu.Clear()
        FNBKasan1.Clear()
        FNBKasan2.Clear()
        FNBKasan1H_H.Clear()
        FNBKasan1H.Clear()
        FNBKasan2H_H.Clear()
        FNBKasan2H.Clear()
        FNBChosei.Clear()
        Dim eoFZJigyoYoken352 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim eo9999 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim eo1Shisetsu As New 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho
        Dim eo1kakaku As New 単価取得ロジック.eo.EOFNBKoteiKakakuJoho

        Dim ds As New DataSet
        Dim tds As New DataSet
        Dim jds As New DataSet

        ' These Long totals receive Double amounts through CDbl, so each addition converts back to
        ' Long with rounding. keta is the sum of every written row, keta_H is the part that gets
        ' prorated by day, and keta_H_H is the part that is kept whole.
        Dim keta As Long = 0         '算出額合計
        Dim keta_H As Long = 0       '日割対象額
        Dim keta_H_H As Long = 0     '日割対象外額
        Dim keta_hiwari As Long = 0  '日割後金額
        Dim keta_A As Long = 0       '補正後合計

        ' The function is declared As String, so Return -1 and Return 0 reach the caller as the
        ' text "-1" and "0". Any failed lookup or empty result table ends the function before any
        ' row is added to oDataTable.
        If マスタ事業所情報.Get_SHISETSU_Info(iKijunDT, iShisetsu_No, ds, tds) = False Then
            LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
            Return -1
        Else
            If ds.Tables(0).Rows.Count <= 0 Then
                LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
                Return -1
            Else
                If tds.Tables(0).Rows.Count <= 0 Then
                    LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
                    Return -1
                End If
            End If
        End If

        ' Only the first row of each lookup is used. SHISETSU_NO becomes the first column of every
        ' output row, and SHISETSU_SBT drives the facility-class mapping below.
        Dim strSyokenshu_Cd As String = ds.Tables(0).Rows(0).Item("SHISETSU_NO")
        Dim strSeidoshu_Cd As String = ds.Tables(0).Rows(0).Item("SHISETSU_SBT")

        ' The child lookup is keyed by the facility number read above rather than by iShisetsu_No,
        ' so it needs the facility row first.
        If マスタ児童情報.Get_JIDOU_Info(iKijunDT, strSyokenshu_Cd, iNinteisho_No, jds) = False Then
            LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
            Return -1
        Else
            If jds.Tables(0).Rows.Count <= 0 Then
                LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
                Return -1
            End If
        End If

        Dim NINTEISYOU_NO As String = jds.Tables(0).Rows(0).Item("NINTEISHO_NO").ToString.Trim
        Dim NINTEI_KBN As String = jds.Tables(0).Rows(0).Item("NINTEI_KBN").ToString.Trim

        Dim drShisetsuH As DataRow = ds.Tables(0).Rows(0)
        Dim drJidouH As DataRow = jds.Tables(0).Rows(0)

        ' The fiscal year starts in April. A base date in month 1, 2 or 3 of year Y gives nendo
        ' Y-1, and any later month gives nendo Y.
        Dim nendo As Integer
        If iKijunDT.Month < 4 Then
            nendo = iKijunDT.Year - 1
        Else
            nendo = iKijunDT.Year
        End If

        Dim sisetuKbn As String = ""
        Dim seidoshu_Cd As String = drShisetsuH.Item("SHISETSU_TYPE").ToString.Trim

        ' An unlisted SHISETSU_SBT leaves sisetuKbn empty, and that empty value then goes into
        ' codes such as "051" & sisetuKbn & "00". For codes "03" to "06" the class also depends on
        ' the child's NINTEI_KBN. For "12" it takes the raw SHISETSU_TYPE value.
        Select Case strSeidoshu_Cd
            Case "01"
                sisetuKbn = "02"
            Case "02"
                sisetuKbn = "01"
            Case "03", "04", "05", "06"
                If NINTEI_KBN = "1" Then
                    sisetuKbn = "03"
                Else
                    sisetuKbn = "04"
                End If
            Case "07"
                sisetuKbn = "06"
            Case "08"
                sisetuKbn = "07"
            Case "09"
                sisetuKbn = "08"
            Case "10"
                sisetuKbn = "05"
            Case "11"
                sisetuKbn = "12"
            Case "12"
                sisetuKbn = seidoshu_Cd
        End Select

        ' The first argument of the requirement query is "283" when the base date falls inside the
        ' fixed window and strShinKyuuTanka is not 1. In every other case it is "282".
        If iKijunDT >= CDate("2020/04/01") AndAlso iKijunDT < CDate("2021/02/01") AndAlso strShinKyuuTanka <> 1 Then
            eoFZJigyoYoken9999 = FZ事業要件情報.get事業要件351("283", "351", nendo, strSeidoshu_Cd, sisetuKbn)
        Else
            eoFZJigyoYoken9999 = FZ事業要件情報.get事業要件351("282", "351", nendo, strSeidoshu_Cd, sisetuKbn)
        End If

        ' Either Nothing or an empty list stops the function. Because of this check the loop below
        ' runs at least once, so FNBkakaku.Item(0) exists later.
        If eoFZJigyoYoken9999 Is Nothing Then
            LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
            Return -1
        Else
            If eoFZJigyoYoken9999.Count <= 0 Then
                LogClass.OutDebugLog("公定価格データ作成 終了/ -1", "")
                Return -1
            End If
        End If

        ' iParam must have at least one row and eight columns. A non-numeric column 5 is passed as
        ' 0, and columns 6 and 7 are passed as text.
        eo1Shisetsu.set給食実施日数(If(IsNumeric(iParam.Rows(0).Item(5)), iParam.Rows(0).Item(5), 0L))
        eo1Shisetsu.set土曜閉所日数区分(iParam.Rows(0).Item(6).ToString)
        eo1Shisetsu.set栄養士の配置等の形態(iParam.Rows(0).Item(7).ToString)

        Dim HAIKEI_CHOSEI As String = ""
        Dim HKAKAKU_HIWARI As Decimal = 0              '背景調整時の基本部分・加算１・調整額の合計（日割り前）
        Dim KAKAKU_HIWARI As Decimal = 0               '背景調整時の退所日割り対象額の合計
        Dim KASAN_HIWARI As Decimal = 0                '背景調整時の加算２の合計
        Dim KAKAKU_HIWARI_H As Decimal = 0             '背景調整時の退所時加算２の合計
        Dim KAKAKU_HIWARI_H_H As Decimal = 0           '背景調整時の退所日割り後金額

        ' Background adjustment mode (HAIKEI_CHOSEI = "1") is switched on when either of the two
        ' over-capacity adjustment flags on the facility row is "1". In that mode the
        ' over-capacity reduction row is written and the HIWARI totals below are collected.
        If drShisetsuH.Item("KOUJOUTEKI_TEIINCHOUKA_1_CHOSEI").ToString.Trim = "1" _
            OrElse drShisetsuH.Item("KOUJOUTEKI_TEIINCHOUKA_23_CHOSEI").ToString.Trim = "1" Then
            HAIKEI_CHOSEI = "1"
        Else
            HAIKEI_CHOSEI = "0"
        End If

        'イレギュラーパターン	背景調整時に計算する日割り金額計算処理
        Dim iregularPattern As Integer = 0   'イレギュラーパターン初期化
        Dim shinki As Boolean = False        '新規パターン
        Dim taikyo As Boolean = False        '退所パターン

        ' taikyo is set only when the child has an exit date in the billed month, and the day test
        ' below also passes.
        If drJidouH.Item("TAISHO_DATE").ToString.Trim = "" Then
            '退所日がない場合フラグ変化なし
        Else
            ' Year and month are compared. Exit on the last day of the month
            ' counts as a full month and sets nothing.
            If Format(iKijunDT, "yyyyMM") = Format(CDate(drJidouH.Item("TAISHO_DATE").ToString.Trim), "yyyyMM") Then
                '請求対象月の場合のみ判定する
                Dim iMonthlastDay As Date = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, iKijunDT))  '請求対象月の月末日を求める
                ' iMonthlastDay is one month after the base date minus one day, and only its day
                ' number is compared with the exit day.
                If CDate(drJidouH.Item("TAISHO_DATE").ToString.Trim).Day <> iMonthlastDay.Day Then  '退所日は月末じゃない場合日割りフラグを1にする
                    iregularPattern = 1
                    taikyo = True
                End If
            End If

        End If

        ' Each pass edits the same eo1Shisetsu and eo1kakaku objects. Their state is cloned into
        ' the lists at fixed points, so every list entry keeps the values from its own pass.
        For i As Integer = 0 To eoFZJigyoYoken9999.Count - 1

            eoFZJigyoYoken352.CLEAR()
            eoFZJigyoYoken352 = eoFZJigyoYoken9999.Item(i)

            stopWatch8.Start()
            ' The facility edit must run before the price and add-on edits, because they all read
            ' eo1Shisetsu.
            Try
                '施設情報を編集する
                FNB公定施設情報編集(iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, "")
            Catch ex As Exception
                ' Logs the call arguments and iParam columns 0 to 7, then rethrows so the caller
                ' still sees the failure.
                LogClass.OutDebugLog(
                  "公定価格データ作成 公定施設情報編集error:" _
                  & iSEIKYU_SBT & "-" _
                  & iKijunDT & "-" _
                  & iShisetsu_No & "-" _
                  & iNinteisho_No & "-" _
                  & iParam.Rows(0).Item(0).ToString & "-" _
                  & iParam.Rows(0).Item(1).ToString & "-" _
                  & iParam.Rows(0).Item(2).ToString & "-" _
                  & iParam.Rows(0).Item(3).ToString & "-" _
                  & iParam.Rows(0).Item(4).ToString & "-" _
                  & iParam.Rows(0).Item(5).ToString & "-" _
                  & iParam.Rows(0).Item(6).ToString & "-" _
                  & iParam.Rows(0).Item(7).ToString,
                  "")
                Throw
            End Try
            stopWatch8.Stop()

            ' The facility snapshot is taken right after the facility edit, before the later steps
            ' in this pass use it.
            FNBShisetsu.Add(eo1Shisetsu.Clone)

            stopWatch2.Start()
            ' Price edit 1 fills eo1kakaku. The add-on 2, add-on 1 and adjustment steps below read
            ' it.
            FNB公定価格情報編集１(iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo9999, eo1Shisetsu, eo1kakaku, iSEIKYU_SBT, wMODE)
            stopWatch2.Stop()
            'FNB公定加算２情報編集（加算額０の項目を編集）
            FNBKasan2hikikomi.Clear()
            stopWatch10.Start()
            ' The last argument False asks for the normal add-on 2 result. The call with True
            ' below fills the exit-time list, which is used only to total the exit proration.
            FNB公定加算２情報編集(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, eo1kakaku, FNBKasan2hikikomi, wMODE, False)
            stopWatch10.Stop()
            For j As Integer = 0 To FNBKasan2hikikomi.Count - 1
                FNBKasan2.Add(FNBKasan2hikikomi.Item(j).Clone)
            Next
            ' The exit-time add-on lists are built only when background adjustment and exit in the
            ' month are both true. Otherwise FNBKasan2H_H and FNBKasan1H_H stay empty.
            If HAIKEI_CHOSEI = "1" Then
                '調整行為の場合
                If taikyo = True Then
                    '退所の場合
                    FNBKasan2H.Clear()
                    FNB公定加算２情報編集(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, eo1kakaku, FNBKasan2H, wMODE, True)

                    For j As Integer = 0 To FNBKasan2H.Count - 1
                        FNBKasan2H_H.Add(FNBKasan2H.Item(j).Clone)
                    Next
                End If
            End If


            'FNB公定加算１情報編集（加算額０の項目を編集）
            FNBKasan1hikikomi.Clear()
            stopWatch4.Start()
            ' Add-on 1 must finish before the adjustment step, because FNB公定調整情報編集 receives
            ' FNBKasan1hikikomi.
            FNB公定加算１情報編集(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, eo1kakaku, FNBKasan1hikikomi, wMODE, False)
            stopWatch4.Stop()

            ' The price snapshot is cloned before FNB公定価格情報編集２ sets the total fields on eo1kakaku.
            ' Later code reads only the base amount and ＰＫＧ予備０１ from the clone.
            FNBkakaku.Add(eo1kakaku.Clone)

            For j As Integer = 0 To FNBKasan1hikikomi.Count - 1
                FNBKasan1.Add(FNBKasan1hikikomi.Item(j).Clone)
            Next
            If HAIKEI_CHOSEI = "1" Then
                '調整行為の場合
                If taikyo = True Then
                    '退所の場合
                    FNBKasan1H.Clear()
                    FNB公定加算１情報編集(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, eo1kakaku, FNBKasan1H, wMODE, True)
                    For j As Integer = 0 To FNBKasan1H.Count - 1
                        FNBKasan1H_H.Add(FNBKasan1H.Item(j).Clone)
                    Next
                End If

            End If

            'FNB公定調整情報編集（調整額０の項目を編集）
            FNBChoseihikikomi.Clear()
            stopWatch5.Start()
            ' The adjustment step gets this pass's add-on 1 list, not the growing FNBKasan1.
            FNB公定調整情報編集(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, eo1kakaku, FNBKasan1hikikomi, FNBChoseihikikomi, wMODE)
            stopWatch5.Stop()
            For j As Integer = 0 To FNBChoseihikikomi.Count - 1
                FNBChosei.Add(FNBChoseihikikomi.Item(j).Clone)
            Next
            stopWatch6.Start()
            ' Totals only this pass's add-on 1, adjustment and add-on 2 lists into eo1kakaku.
            FNB公定価格情報編集２(iKijunDT, iShisetsu_No, iNinteisho_No, ds, tds, jds, eo1kakaku, FNBKasan1hikikomi, FNBChoseihikikomi, FNBKasan2hikikomi, eoFZJigyoYoken352, eo1Shisetsu)
            stopWatch6.Stop()
        Next

        ' The entry month test runs only when the exit test above did not already set proration.
        ' If both apply, taikyo wins and shinki stays False.
        If iregularPattern = 0 Then
            '入所月で入所日が基準日と異なる場合は日割り対象とする
            If Format(iKijunDT, "yyyyMM") = Format(CDate(drJidouH.Item("NYUSHO_DATE").ToString.Trim), "yyyyMM") Then
                If CDate(drJidouH.Item("NYUSHO_DATE").ToString.Trim).Day <> iKijunDT.Day Then
                    iregularPattern = 1
                    shinki = True
                End If
            End If
        End If

        Dim sTaiShouTOKI As String = Format(iKijunDT, "yyyyMM") '対象年月

        Dim sNyushoKIJUN As String = ""
        Dim sTaishoKIJUN As String = ""
        ' Entry and exit dates are formatted as yyyyMMdd for the proration call. A missing exit
        ' date is passed as an empty string.
        sNyushoKIJUN = Format(drJidouH.Item("NYUSHO_DATE"), "yyyyMMdd")
        If drJidouH.Item("TAISHO_DATE").ToString.Trim = "" Then
            sTaishoKIJUN = ""
        Else
            sTaishoKIJUN = Format(drJidouH.Item("TAISHO_DATE"), "yyyyMMdd")
        End If

        stopWatch7.Start()
        '基本部分項目を出力する
        For i As Integer = 0 To FNBkakaku.Count - 1
            ' There is one base row for each requirement entry processed in the loop above.
            With FNBkakaku.Item(i)

                ' The row code is "051" plus the facility class plus "00". For example, class "04"
                ' gives "0510400".
                Dim strKinyuuWariCode As String = "051" & sisetuKbn & "00"
                Dim strKasanMei As String = FNコード.Get_FNコード_加算名(iKijunDT, "051")
                Dim strKasanKBN As String = "01"

                Dim strKArea As String = .get基本部分()
                Dim strKankyu As String = 1

                Dim strKTotal As String = .get基本部分()
                Dim strKTotalGosa As String = 0
                Dim strKKijun As String = 0
                Dim strKTsuki As String = 1

                ' When ＰＫＧ予備０１ holds a value other than blank or "0", it replaces both the area
                ' and total amounts of the base row.
                If .getＰＫＧ予備０１().ToString.Trim = "" Then
                    '特に処理なし
                ElseIf .getＰＫＧ予備０１().ToString.Trim = "0" Then
                    '特に処理なし
                Else
                    '基本額だけまとめて返還の場合
                    strKArea = .getＰＫＧ予備０１().ToString.Trim
                    strKTotal = .getＰＫＧ予備０１().ToString.Trim
                End If

                ' Base rows go into the HAIKEI totals, KAKAKU_HIWARI only on exit, and into keta_H
                ' only in the prorated case.
                keta += CDbl(strKTotal)

                If HAIKEI_CHOSEI = "1" Then
                    HKAKAKU_HIWARI += CDbl(strKTotal)
                    If taikyo = True Then
                        KAKAKU_HIWARI += CDbl(strKTotal)
                    End If
                End If

                If iregularPattern = 1 Then
                    keta_H += CDbl(strKTotal)
                Else
                    keta_H_H += CDbl(strKTotal)
                End If

                ' Every row writer adds the same 19 values in this order, so any change here must
                ' be made in all of them and in oDataTable's columns.
                oDataTable.Rows.Add(strSyokenshu_Cd,
                                    NINTEISYOU_NO,
                                    strKasanKBN,
                                    strKinyuuWariCode,
                                    strKasanMei,
                                    strKArea,
                                    strKankyu,
                                    strKTotal,
                                    strKTotalGosa,
                                    strKKijun,
                                    strKTsuki,
                                    sisetuKbn,
                                    "基本",
                                    "0",
                                    "0",
                                    "0",
                                    "0",
                                    "0",
                                    "051")
            End With
        Next

        '加算ごとの出力
        'eoFZ加算額情報のリストをデータテーブルに格納
        For i As Integer = 0 To FNBKasan1.Count - 1
            With FNBKasan1.Item(i)

                ' The add-on 1 row code is the nursery variable type, then the price calculation
                ' type, then "00".
                Dim strKinyuuWariCode As String = .get保育所変数種別() + .get公定価格算定種別() + "00"
                Dim strKasanMei As String = .get予備０５()
                Dim strKasanKBN As String = "02"
                Dim strKArea As String = .get最終加算額()
                Dim strKankyu As String = 1
                Dim strKTotal As String = .get最終加算額()
                Dim strKTotalGosa As String = 0
                Dim strKKijun As String = 0
                Dim strKTsuki As String = 1
                ' Val keeps the leading number of each basis text and gives 0 when there is none.
                Dim R_KETA0 As String = Val(.get根拠内容０１().Trim)
                Dim R_KETA1 As String = Val(.get根拠内容０２().Trim)
                Dim R_KETA2 As String = Val(.get根拠内容０３().Trim)
                Dim R_KETA3 As String = Val(.get根拠内容０４().Trim)
                Dim R_KETA4 As String = Val(.get根拠内容０５().Trim)

                keta += CDbl(strKTotal) 'X09加算額計
                ' Code "061" add-ons are left out of the base total that the over-capacity
                ' reduction is applied to.
                If HAIKEI_CHOSEI = "1" Then
                    Select Case .get保育所変数種別()
                        Case "061"
                            ''なし
                        Case Else
                            HKAKAKU_HIWARI += CDbl(strKTotal)
                    End Select
                End If

                ' In the prorated case, code "011" is always kept whole. Code "026" is kept whole
                ' from the fiscal year tested here onward and is prorated before it. Every other
                ' add-on 1 amount is prorated.
                If iregularPattern = 1 Then
                    Select Case .get保育所変数種別()
                        Case "011"
                            keta_H_H += CDbl(strKTotal)
                        Case "026"
                            If nendo >= 2022 Then
                                keta_H_H += CDbl(strKTotal)
                            Else
                                keta_H += CDbl(strKTotal)
                            End If
                        Case Else
                            keta_H += CDbl(strKTotal)
                    End Select
                Else
                    keta_H_H += CDbl(strKTotal)
                End If

                'データテーブルに出力
                oDataTable.Rows.Add(strSyokenshu_Cd,
                                    NINTEISYOU_NO,
                                    strKasanKBN,
                                    strKinyuuWariCode,
                                    strKasanMei,
                                    strKArea,
                                    strKankyu,
                                    strKTotal,
                                    strKTotalGosa,
                                    strKKijun,
                                    strKTsuki,
                                    sisetuKbn,
                                    .get根拠内容０１(),
                                    R_KETA0,
                                    R_KETA1,
                                    R_KETA2,
                                    R_KETA3,
                                    R_KETA4,
                                    .get保育所変数種別())
            End With
        Next

        Dim ketaKasan1_H As Long = 0
        If HAIKEI_CHOSEI = "1" Then
            If taikyo = True Then
                ' This loop runs only when background adjustment and exit in the month are both
                ' true. Code "061" amounts are kept apart in ketaKasan1_H and added to keta_H
                ' later, and all other amounts join the exit base KAKAKU_HIWARI.
                For i As Integer = 0 To FNBKasan1H_H.Count - 1
                    With FNBKasan1H_H.Item(i)

                        Dim strKinyuuWariCode As String = .get保育所変数種別() + .get公定価格算定種別() + "00"
                        Dim strKTotal As String = .get最終加算額()
                        Select Case .get保育所変数種別()
                            Case "061"
                                ' This is a sum, so several "061" entries are all counted.
                                ketaKasan1_H += CLng(strKTotal)
                            Case Else
                                KAKAKU_HIWARI += CDbl(strKTotal)
                        End Select
                    End With
                Next
            End If
        End If

        '加算ごとにデータを出力する
        'eoFZ加算額情報のリストをデータテーブルに格納
        For i As Integer = 0 To FNBKasan2.Count - 1
            With FNBKasan2.Item(i)

                Dim strKinyuuWariCode As String = .get保育所変数種別() + .get公定価格算定種別() + "00"
                Dim strKasanMei As String = .get予備０５()
                Dim strKasanKBN As String = "04"
                Dim strKArea As String = .get加算額()
                Dim strKankyu As String = 1
                Dim strKTotal As String = .get加算額()
                Dim strKTotalGosa As String = 0
                Dim strKKijun As String = 0
                Dim strKTsuki As String = 1
                Dim R_KETA0 As String = Val(.get根拠内容０１().Trim)
                Dim R_KETA1 As String = Val(.get根拠内容０２().Trim)
                Dim R_KETA2 As String = Val(.get根拠内容０３().Trim)
                Dim R_KETA3 As String = Val(.get根拠内容０４().Trim)
                Dim R_KETA4 As String = Val(.get根拠内容０５().Trim)

                keta += CDbl(strKTotal)

                ' KASAN_HIWARI gathers all add-on 2 amounts. They are added back after the
                ' over-capacity recalculation, which covers only the base, add-on 1 and adjustment
                ' amounts.
                If HAIKEI_CHOSEI = "1" Then
                    KASAN_HIWARI += CDbl(strKTotal)
                End If

                ' Among add-on 2 rows, only code "017" is prorated, and all others are kept whole.
                If iregularPattern = 1 Then
                    Select Case .get保育所変数種別()
                        Case "017"
                            keta_H += CDbl(strKTotal)
                        Case Else
                            keta_H_H += CDbl(strKTotal)
                    End Select
                Else
                    keta_H_H += CDbl(strKTotal)
                End If

                oDataTable.Rows.Add(strSyokenshu_Cd,
                                    NINTEISYOU_NO,
                                    strKasanKBN,
                                    strKinyuuWariCode,
                                    strKasanMei,
                                    strKArea,
                                    strKankyu,
                                    strKTotal,
                                    strKTotalGosa,
                                    strKKijun,
                                    strKTsuki,
                                    sisetuKbn,
                                    .get根拠内容０１(),
                                    R_KETA0,
                                    R_KETA1,
                                    R_KETA2,
                                    R_KETA3,
                                    R_KETA4,
                                    .get保育所変数種別())
            End With
        Next

        If HAIKEI_CHOSEI = "1" Then
            If taikyo = True Then
                ' Exit-time add-on 2 amounts are summed into KAKAKU_HIWARI_H and added to the
                ' recalculated exit amount later.
                For i As Integer = 0 To FNBKasan2H_H.Count - 1
                    With FNBKasan2H_H.Item(i)

                        Dim strKinyuuWariCode As String = .get保育所変数種別() + .get公定価格算定種別() + "00"
                        Dim strKTotal As String = .get加算額()
                        KAKAKU_HIWARI_H += CDbl(strKTotal)
                    End With
                Next
            End If
        End If

        '調整額を算出する
        'eoFZ加算額情報のリストをデータテーブルに格納
        For i As Integer = 0 To FNBChosei.Count - 1
            With FNBChosei.Item(i)

                Dim strKinyuuWariCode As String
                Dim strKasanMei As String
                Dim strKasanKBN As String
                Dim strKArea As String
                Dim strKankyu As String
                Dim strKTotal As String
                Dim strKTotalGosa As String
                Dim strKKijun As String
                Dim strKTsuki As String

                ' Code "052" uses the additive adjustment amount with sign 1. All other codes use
                ' the reducing amount with sign -1.
                If .get保育所変数種別() = "052" Then
                    strKinyuuWariCode = .get保育所変数種別() + .get公定価格算定種別() + "00"
                    strKasanMei = .get予備０５()
                    strKasanKBN = "03"
                    strKArea = .get加算調整額()
                    strKankyu = 1
                    strKTotal = .get加算調整額()
                    strKTotalGosa = 0
                    strKKijun = 0
                    strKTsuki = 1
                Else
                    strKinyuuWariCode = .get保育所変数種別() + .get公定価格算定種別() + "00"
                    strKasanMei = .get予備０５()
                    strKasanKBN = "03"
                    strKArea = .get減算調整額()
                    strKankyu = 1
                    strKTotal = .get減算調整額()
                    strKTotalGosa = 0
                    strKKijun = 0
                    strKTsuki = -1
                End If

                ' Code "044" with calculation type "12" keeps sign 1 even though it uses the
                ' reducing amount.
                If .get保育所変数種別() = "044" AndAlso .get公定価格算定種別() = "12" Then
                    strKTsuki = 1
                End If

                ' The ＰＫＧ予備０１ and then the ＰＫＧ予備０２ checks each replace the amount when the value
                ' is non-blank and not "0". If both are set, ＰＫＧ予備０２ wins.
                If .getＰＫＧ予備０１().ToString.Trim = "" Then
                    '特に処理なし
                ElseIf .getＰＫＧ予備０１().ToString.Trim = "0" Then
                    '特に処理なし
                Else
                    '基本額だけまとめて返還の場合
                    strKArea = .getＰＫＧ予備０１().ToString.Trim
                    strKTotal = .getＰＫＧ予備０１().ToString.Trim
                End If

                If .getＰＫＧ予備０２().ToString.Trim = "" Then
                    '特に処理なし
                ElseIf .getＰＫＧ予備０２().ToString.Trim = "0" Then
                    '特に処理なし
                Else
                    strKArea = .getＰＫＧ予備０２().ToString.Trim
                    strKTotal = .getＰＫＧ予備０２().ToString.Trim
                End If

                ' The sign is applied to the amount itself. For example, a reducing amount of
                ' 12000 with sign -1 is written and totalled as -12000.
                strKTotal = CDbl(strKTotal) * strKTsuki

                Dim R_KETA0 As String = Val(.get根拠内容０１().Trim)
                Dim R_KETA1 As String = Val(.get根拠内容０２().Trim)
                Dim R_KETA2 As String = Val(.get根拠内容０３().Trim)
                Dim R_KETA3 As String = Val(.get根拠内容０４().Trim)
                Dim R_KETA4 As String = Val(.get根拠内容０５().Trim)
                keta += CDbl(strKTotal) '調整額１

                If HAIKEI_CHOSEI = "1" Then
                    HKAKAKU_HIWARI += CDbl(strKTotal)
                    If taikyo = True Then
                        KAKAKU_HIWARI += CDbl(strKTotal)
                    End If

                End If

                ' Only code "065" adjustments are kept whole in the prorated case.
                If iregularPattern = 1 Then
                    Select Case .get保育所変数種別()
                        Case "065"
                            keta_H_H += CDbl(strKTotal)
                        Case Else
                            keta_H += CDbl(strKTotal)
                    End Select
                Else
                    keta_H_H += CDbl(strKTotal)

                End If


                oDataTable.Rows.Add(strSyokenshu_Cd,
                                    NINTEISYOU_NO,
                                    strKasanKBN,
                                    strKinyuuWariCode,
                                    strKasanMei,
                                    strKArea,
                                    strKankyu,
                                    strKTotal,
                                    strKTotalGosa,
                                    strKKijun,
                                    strKTsuki,
                                    sisetuKbn,
                                    .get根拠内容０１(),
                                    R_KETA0,
                                    R_KETA1,
                                    R_KETA2,
                                    R_KETA3,
                                    R_KETA4,
                                    .get保育所変数種別())
            End With
        Next

        Dim keta_teiinchouka As Long = 0
        ' This row holds the over-capacity reduction as a difference. It is written only in
        ' background adjustment mode, and keta_teiinchouka stays 0 otherwise.
        If HAIKEI_CHOSEI = "1" Then
            '定員超過減算額を算出する
            Dim strKinyuuWariCode As String = "013" & sisetuKbn & "00"
            Dim strKasanMei As String = FNコード.Get_FNコード_加算名(iKijunDT, "013")
            Dim strKasanKBN As String = "03"
            Dim strKArea As String = 0
            Dim strKankyu As String = 1
            Dim strKTotal As String = 0
            Dim strKTotalGosa As String = 0
            Dim strKKijun As String = 0
            Dim strKTsuki As String = -1

            '初日の認定児童数
            Dim strNyuuSyaSuu As String = ""
            Dim strTeiinKbn As String = ""

            ' The first-day child count depends on the facility class: class 1 children for "03",
            ' classes 2 and 3 for "04", and all three classes otherwise.
            If sisetuKbn = "03" Then
                strNyuuSyaSuu = eo1Shisetsu.get初日１号認定児童数()
            ElseIf sisetuKbn = "04" Then
                strNyuuSyaSuu = eo1Shisetsu.get初日２号認定児童数() + eo1Shisetsu.get初日３号認定児童数()
            Else
                strNyuuSyaSuu = eo1Shisetsu.get初日１号認定児童数() + eo1Shisetsu.get初日２号認定児童数() + eo1Shisetsu.get初日３号認定児童数()
            End If

            ' The capacity class is looked up from the first-day count and then used to reprice
            ' the base amount.
            strTeiinKbn = FZ事業変数情報.get事業変数150_定員区分(eo1Shisetsu.get事業コード, "150", eo1Shisetsu.get年度, eo1Shisetsu.get改正区分, eo1Shisetsu.get公定価格算定種別, strNyuuSyaSuu, "区分０３").ToString.Trim

            ' HKAKAKU_HIWARI is passed as a Long, and the base amount comes from the first price
            ' snapshot.
            keta_teiinchouka = CalcTeiinChokaGensan(CLng(HKAKAKU_HIWARI), ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, FNBkakaku.Item(0), strTeiinKbn)

            ' The row total is the recalculated amount minus the original. For example, 450000 -
            ' 500000 gives -50000.
            strKTotal = keta_teiinchouka - HKAKAKU_HIWARI

            oDataTable.Rows.Add(strSyokenshu_Cd,
                                NINTEISYOU_NO,
                                strKasanKBN,
                                strKinyuuWariCode,
                                strKasanMei,
                                strKArea,
                                strKankyu,
                                strKTotal,
                                strKTotalGosa,
                                strKKijun,
                                strKTsuki,
                                sisetuKbn,
                                "調整",
                                "0",
                                "0",
                                "0",
                                "0",
                                "0",
                                "013")

        End If

        '基本部分項目の出力金額を補正する
        Dim keta_010_A As Long = 0
        Dim keta_010_H As Long = 0

        ' keta_010_A is the full-month amount after the over-capacity reduction, with add-on 2
        ' added back. Outside background adjustment mode both parts are 0.
        keta_010_A = keta_teiinchouka + KASAN_HIWARI

        ' When nothing is marked for proration, this whole block is skipped, keta_hiwari stays 0,
        ' and keta_A is just keta_H_H.
        If keta_H <> 0 Then
            Dim keta_HOSEI As Long = 0

            If HAIKEI_CHOSEI = "1" Then
                If taikyo = True Then
                    Dim hflag As String = ""
                    Dim casegen As String = ""
                    Select Case sisetuKbn
                        Case "03"
                            hflag = eo1Shisetsu.get初日１号認定児童数
                        Case "04"
                            hflag = eo1Shisetsu.get初日２号認定児童数 + eo1Shisetsu.get初日３号認定児童数
                        Case Else
                            hflag = eo1Shisetsu.get初日１号認定児童数 + eo1Shisetsu.get初日２号認定児童数 + eo1Shisetsu.get初日３号認定児童数
                    End Select
                    casegen = FZ事業変数情報.get事業変数150_定員区分(eo1Shisetsu.get事業コード, "150", eo1Shisetsu.get年度, eo1Shisetsu.get改正区分, eo1Shisetsu.get公定価格算定種別, hflag, "区分０３").ToString.Trim

                    ' The exit-time base is repriced under the first-day capacity class, and the
                    ' exit-time add-on 2 total is added to it.
                    keta_010_H = CalcTeiinChokaGensan(CLng(KAKAKU_HIWARI), ds, tds, jds, eoFZJigyoYoken352, eo1Shisetsu, FNBkakaku.Item(0), casegen) + KAKAKU_HIWARI_H

                    ' Example: keta_010_A = 470000 and keta_010_H = 400000 give keta_HOSEI =
                    ' 70000. keta_H then becomes 470000 - 70000 = 400000, plus ketaKasan1_H.
                    keta_HOSEI = keta_010_A - keta_010_H
                    keta_H = keta_010_A - keta_HOSEI + ketaKasan1_H
                End If
            End If

            If HAIKEI_CHOSEI = "1" Then
                If shinki = True Then
                    ' For a new entry in background adjustment mode, the over-capacity difference
                    ' is added to both the overall total and the prorated base, so the reduction
                    ' is prorated too.
                    keta = keta_H + keta_H_H + (keta_teiinchouka - HKAKAKU_HIWARI)
                    keta_H = keta_H + (keta_teiinchouka - HKAKAKU_HIWARI)
                End If
            End If

            '日割り金額を求める
            keta_hiwari += 単価取得.getHiwariKingk(sTaiShouTOKI, keta_H, sNyushoKIJUN, sTaishoKIJUN, 1, iShisetsu_No, drJidouH.Item("NINTEI_KBN").ToString.Trim, drShisetsuH.Item("KAISHOYOUBI_23_SUT").ToString.Trim, -1)

            If HAIKEI_CHOSEI = "1" Then
                If taikyo = True Then
                    ' The final exit amount is the prorated amount plus the difference between the
                    ' full-month amount and the exit-time amount.
                    KAKAKU_HIWARI_H_H = keta_hiwari + keta_HOSEI
                End If
            End If

        End If

        ' Example without background adjustment: base 300000 and add-on 1 50000 are prorated, and
        ' add-on 2 of 20000 is kept whole, so keta = 370000. If the proration call returns 175000,
        ' keta_A = 195000.
        keta_A = keta_hiwari + keta_H_H

        If HAIKEI_CHOSEI = "1" Then
            If taikyo = True Then
                ' On exit in background adjustment mode, the target is the exit amount and the
                ' reference is the full-month amount after reduction.
                keta_A = KAKAKU_HIWARI_H_H
                keta = keta_010_A
            End If
        End If

        '補正額を出力する
        For i As Integer = 0 To FNBkakaku.Count - 1
            Dim eoKakaku As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho = FNBkakaku.Item(i)
            Dim strKinyuuWariCode2 As String = "847" & sisetuKbn & "00"
            Dim strKasanMei2 As String = FNコード.Get_FNコード_加算名(iKijunDT, "847")
            Dim strKasanKBN2 As String = "01"
            Dim strKArea2 As String = 0
            Dim strKankyu2 As String = 0
            ' The amount does not depend on i; it is the total difference.
            Dim strKTotal2 As String = keta_A - keta
            Dim strKTotalGosa2 As String = 0
            Dim strKKijun2 As String = 0
            Dim strKTsuki2 As String = 1
            ' The row is written once, for the first price entry, and only when the difference is non-zero.
            If keta_A - keta <> 0 AndAlso i = 0 Then

                oDataTable.Rows.Add(strSyokenshu_Cd,
                                    NINTEISYOU_NO,
                                    strKasanKBN2,
                                    strKinyuuWariCode2,
                                    strKasanMei2,
                                    strKArea2,
                                    strKankyu2,
                                    strKTotal2,
                                    strKTotalGosa2,
                                    strKKijun2,
                                    strKTsuki2,
                                    sisetuKbn,
                                    "基本",
                                    "0",
                                    "0",
                                    "0",
                                    "0",
                                    "0",
                                    "000")      'データ区分を 000として加算調整額と算出額を分ける
            End If
        Next

        ' Only billing type 2 looks up a stored "848" correction. The row is added only when that
        ' lookup returns True.
        If iSEIKYU_SBT = 2 Then
            Dim strKinyuuWariCode3 As String = "848" & sisetuKbn & "00"
            Dim strKasanMei3 As String = FNコード.Get_FNコード_加算名(iKijunDT, "848")
            Dim strKasanKBN3 As String = "01"
            Dim strKArea3 As String = 0
            Dim strKankyu3 As String = 0
            Dim strKTotal3 As String = 0
            Dim strKTotalGosa3 As String = 0
            Dim strKKijun3 As String = 0
            Dim strKTsuki3 As String = 1

            '加算補正
            If 請求明細.Get_t_seikyum_js_code_HOSEI(iKijunDT, strSyokenshu_Cd, NINTEISYOU_NO, strKinyuuWariCode3, strKTotal3) Then
                oDataTable.Rows.Add(strSyokenshu_Cd,
                                    NINTEISYOU_NO,
                                    strKasanKBN3,
                                    strKinyuuWariCode3,
                                    strKasanMei3,
                                    strKArea3,
                                    strKankyu3,
                                    strKTotal3,
                                    strKTotalGosa3,
                                    strKKijun3,
                                    strKTsuki3,
                                    sisetuKbn,
                                    "基本",
                                    "0",
                                    "0",
                                    "0",
                                    "0",
                                    "0",
                                    "848")
            End If
        End If

        stopWatch7.Stop()
        LogClass.OutDebugLog("公定価格データ作成 終了/ 0", "")
        ' The caller receives "0", and oDataTable now holds all the appended rows.
        Return 0
    End Function

    ''' <summary>
    ''' 公定価格情報編集２：その回の加算１・調整・加算２の結果を、公定価格情報の部分額と合計額に集計する
    ''' 加算１・加算２は初日加算区分 "1" を初日加算、それ以外を通常加算に振り分ける。
    ''' 合計額１＝基本部分＋加算部分１＋調整部分加算－調整部分減算、合計額２＝合計額１＋加算部分２。
    ''' </summary>
    Public Function FNB公定価格情報編集２(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String,
                                        ByRef npgDataSet_s As DataSet, ByRef npgDataSet_d As DataSet, ByRef npgDataSet_j As DataSet,
                                        ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                        ByVal p_listEOFNB公定加算１情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan1Joho),
                                        ByVal p_listEOFNB公定調整情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiChoseiJoho),
                                        ByVal p_listEOFNB公定加算２情報 As List(Of 単価取得ロジック.eo.EOFNBKoteiKasan2Joho),
                                        ByVal p_eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou,
                                        ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho) As Integer
        LogClass.OutDebugLog("公定価格情報編集２ 開始", "")
        With p_eoFNB公定価格情報
            ' The tests for "1" and not "1" put every entry into exactly one of the two sums, so
            ' together they always cover the whole list. An empty list sums to 0.
            .set加算部分１初日加算(p_listEOFNB公定加算１情報.Where(Function(e) e.get初日加算区分() = "1").Sum(Function(e) e.get最終加算額()))
            .set加算部分１通常加算(p_listEOFNB公定加算１情報.Where(Function(e) e.get初日加算区分() <> "1").Sum(Function(e) e.get最終加算額()))
            .set加算部分１(.get加算部分１初日加算() + .get加算部分１通常加算())
            .set調整部分加算(p_listEOFNB公定調整情報.Sum(Function(e) e.get加算調整額()))
            ' The reducing adjustments are summed as positive amounts and subtracted in 合計額１.
            .set調整部分減算(p_listEOFNB公定調整情報.Sum(Function(e) e.get減算調整額()))
            .set加算部分２初日加算(p_listEOFNB公定加算２情報.Where(Function(e) e.get初日加算区分() = "1").Sum(Function(e) e.get加算額()))
            .set加算部分２通常加算(p_listEOFNB公定加算２情報.Where(Function(e) e.get初日加算区分() <> "1").Sum(Function(e) e.get加算額()))
            .set合計額１(.get基本部分() + .get加算部分１() + .get調整部分加算() - .get調整部分減算())
            ' Example: base 300000, add-on 1 50000, adjustment add 5000 and reduce 12000 give 合計額１
            ' = 343000. Adding add-on 2 of 20000 gives 合計額２ = 363000.
            .set合計額２(.get合計額１() + .get加算部分２初日加算() + .get加算部分２通常加算())
        End With
        LogClass.OutDebugLog("公定価格情報編集２ 終了/ 0", "")
        Return 0
    End Function

    ''' <summary>
    ''' 定員超過減算：初日の利用子ども数から求めた定員区分（i定員区分）で基本部分を算定し直し、
    ''' 金額（基本部分・加算１・調整額の合計）の基本部分をその額に置き換えた減算後の額を返す。
    ''' 例：金額 500000、基本部分 300000、超過後の定員区分での基本部分 250000 → 450000
    ''' </summary>
    Public Function CalcTeiinChokaGensan(ByVal i金額 As Long, ByRef npgDataSet_s As DataSet, ByRef npgDataSet_d As DataSet, ByRef npgDataSet_j As DataSet,
                                         ByVal p_eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou,
                                         ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                         ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                         ByVal i定員区分 As String) As Long
        LogClass.OutDebugLog("定員超過減算 開始：" & i定員区分, "")
        '基本額だけまとめて返還（ＰＫＧ予備０１）がある場合はその額が基本部分
        Dim fn基本部分 = Function(eo As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho) If(Val(eo.getＰＫＧ予備０１()) <> 0, CLng(Val(eo.getＰＫＧ予備０１())), eo.get基本部分())

        ' The facility and price objects are cloned before the capacity class is changed, so the
        ' recalculation is done on the copies.
        Dim eo超過施設 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho = p_eoFNB公定施設情報.Clone
        eo超過施設.set定員区分(i定員区分)
        eo超過施設.set本分園定員区分(i定員区分)
        Dim eo超過価格 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho = p_eoFNB公定価格情報.Clone

        '基準日は公定価格情報の年度（4月始まり）と月から求める
        Dim intMonth As Integer = CInt(p_eoFNB公定価格情報.get月())
        ' The fiscal year starts in April. 年度 Y with month 2 gives the first of month 2 in year
        ' Y+1, and month 5 gives the first of month 5 in year Y.
        Dim dtKijun As New Date(CInt(p_eoFNB公定価格情報.get年度()) + If(intMonth < 4, 1, 0), intMonth, 1)
        ' Price edit 1 is rerun on the clones with an empty requirement object as the 9999
        ' argument. The facility and child numbers are taken from the first rows of the data sets.
        FNB公定価格情報編集１(dtKijun, npgDataSet_s.Tables(0).Rows(0)("SHISETSU_NO").ToString, npgDataSet_j.Tables(0).Rows(0)("NINTEISHO_NO").ToString,
                            npgDataSet_s, npgDataSet_d, npgDataSet_j, p_eoFZ事業要件情報351, New 単価取得ロジック.eo.EOFZJigyoYokenJohou, eo超過施設, eo超過価格)

        ' Only the base part of i金額 changes. For example, 500000 - 300000 + 250000 gives 450000,
        ' and the add-on and adjustment parts are carried over unchanged.
        Dim lng減算後 As Long = i金額 - fn基本部分(p_eoFNB公定価格情報) + fn基本部分(eo超過価格)
        LogClass.OutDebugLog("定員超過減算 終了/ " & lng減算後, "")
        Return lng減算後
    End Function

End Module
