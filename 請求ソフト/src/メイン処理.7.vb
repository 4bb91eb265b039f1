' Builds the public-price adjustment entries for one child and facility, and adds them to the
' caller's list. A template adjustment record is filled from the price record's keys, with zero
' amounts. Up to 20 field codes are read from the requirement record's 項目５１–項目７０. For each code,
' the template is stamped with that code, and facility-row flags decide whether a clone goes to a
' per-code calculation routine. Clones whose routine returns 0 are appended. If no routine
' succeeds for a code, a zero-amount copy is still added when the existing billing detail already
' holds that item. The facility-info object is shared and changed on every pass, so its settings
' carry over to later codes and back to the caller.
Imports System.Runtime.InteropServices


Imports 請求ソフト.単価取得ロジック.eo

Partial Module メイン処理

    ''' <summary>
    ''' Results come back only through p_listEOFNB公定調整情報 and the changes made to p_eoFNB公定施設情報.
    ''' wMODE "3" or "4" skips every calculation routine, so only the billing-detail fallback can
    ''' add entries.
    ''' </summary>
    Function FNB公定調整情報編集(iSEIKYU_SBT As Integer, iKijunDT As Date,
                                  iShisetsu_No As String, iNinteisho_No As String,
                                   ByRef npgDataSet_s As DataSet, ByRef npgDataSet_d As DataSet, ByRef npgDataSet_j As DataSet,
                                    p_eoFZ事業要件情報351 As EOFZJigyoYokenJohou,
                                    p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho,
                                    p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho,
                                    p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho),
                                    p_listEOFNB公定調整情報 As List(Of EOFNBKoteiChoseiJoho), Optional wMODE As String = "") As Integer

        LogClass.OutDebugLog("公定調整情報編集 開始", "")


        Dim wFNRow_s As DataRow
        Dim wFNRow_j As DataRow
        Dim wSHISETSU_NO As String
        Dim wNINTEISHO_NO As String

        ' The first table of both the facility and child datasets must hold at least one row; only
        ' row 0 is read.
        wFNRow_s = npgDataSet_s.Tables(0).Rows(0)
        wFNRow_j = npgDataSet_j.Tables(0).Rows(0)

        ' These two keys come from the dataset rows, not from the matching parameters, and are
        ' used only by the billing-detail lookup at the end of each pass.
        wSHISETSU_NO = wFNRow_s("SHISETSU_NO")
        wNINTEISHO_NO = wFNRow_j("NINTEISHO_NO")

        ' Template reused for every field code: each pass overwrites its variable-type and 予備０５
        ' fields and then clones it, so every entry added to the list carries the code of its own
        ' pass.
        Dim wEO公定調整情報0_調査 As New 請求ソフト.単価取得ロジック.eo.EOFNBKoteiChoseiJoho

        Dim wEOFZJigyoYokenJohou351 As New EOFZJigyoYokenJohou

        '******************************************************
        '　公定調整マスターのカラムを設定
        wEO公定調整情報0_調査.set事業コード(p_eoFNB公定価格情報.get事業コード)
        wEO公定調整情報0_調査.set年度(p_eoFNB公定価格情報.get年度)
        wEO公定調整情報0_調査.set改正区分(p_eoFNB公定価格情報.get改正区分)
        wEO公定調整情報0_調査.set保育所コード(p_eoFNB公定価格情報.get保育所コード) '内部キー
        wEO公定調整情報0_調査.set公定価格算定種別(p_eoFNB公定価格情報.get公定価格算定種別)

        wEO公定調整情報0_調査.set月(p_eoFNB公定価格情報.get月) '★★ 内部キー  （評価後、DB更新時に補完する）
        wEO公定調整情報0_調査.set認定区分(p_eoFNB公定価格情報.get認定区分) '内部キー
        wEO公定調整情報0_調査.set年齢区分(p_eoFNB公定価格情報.get年齢区分) '内部キー 
        wEO公定調整情報0_調査.set保育必要量区分(p_eoFNB公定価格情報.get保育必要量区分) '内部キー
        wEO公定調整情報0_調査.set年齢調整区分(p_eoFNB公定価格情報.get年齢調整区分) '内部キー
        wEO公定調整情報0_調査.set従業員枠区分(p_eoFNB公定価格情報.get従業員枠区分) '内部キー
        wEO公定調整情報0_調査.set障害児区分(p_eoFNB公定価格情報.get障害児区分) '内部キー
        wEO公定調整情報0_調査.set保育所変数種別("") '★★内部キー　（評価後、DB更新時に設定する）
        wEO公定調整情報0_調査.set月指数(p_eoFNB公定価格情報.get月指数)
        wEO公定調整情報0_調査.set改正区分名称(p_eoFNB公定価格情報.get改正区分名称)
        wEO公定調整情報0_調査.set公定価格算定種別名称(p_eoFNB公定価格情報.get公定価格算定種別名称)
        wEO公定調整情報0_調査.set認定区分名称(p_eoFNB公定価格情報.get認定区分名称)
        wEO公定調整情報0_調査.set年齢区分名称(p_eoFNB公定価格情報.get年齢区分名称) '内部キー 
        wEO公定調整情報0_調査.set保育必要量区分名称(p_eoFNB公定価格情報.get保育必要量区分名称)
        wEO公定調整情報0_調査.set年齢調整区分名称(p_eoFNB公定価格情報.get年齢調整区分名称) '内部キー
        wEO公定調整情報0_調査.set従業員枠区分名称(p_eoFNB公定価格情報.get従業員枠区分名称) '内部キー
        wEO公定調整情報0_調査.set障害児区分名称(p_eoFNB公定価格情報.get障害児区分名称) '内部キー
        wEO公定調整情報0_調査.set保育所変数種別名称("") '★★内部キー　（評価後、DB更新時に設定する）
        ' Adjustment amounts start at zero, so a template copy added by the fallback carries no
        ' amount.
        wEO公定調整情報0_調査.set加算調整額(0)
        wEO公定調整情報0_調査.set減算調整額(0)
        wEO公定調整情報0_調査.set根拠内容名称０１("")
        wEO公定調整情報0_調査.set根拠内容名称０２("")
        wEO公定調整情報0_調査.set根拠内容名称０３("")
        wEO公定調整情報0_調査.set根拠内容名称０４("")
        wEO公定調整情報0_調査.set根拠内容名称０５("")


        wEO公定調整情報0_調査.set根拠内容０１("")
        wEO公定調整情報0_調査.set根拠内容０２("")
        wEO公定調整情報0_調査.set根拠内容０３("")
        wEO公定調整情報0_調査.set根拠内容０４("")
        wEO公定調整情報0_調査.set根拠内容０５("")

        wEO公定調整情報0_調査.setＰＫＧ予備０１("")
        wEO公定調整情報0_調査.setＰＫＧ予備０２("")

        Dim wシニア利用なし As Integer = 0
        Dim wNYUSHO_DATE As New Date
        ' The admission date is taken as trimmed text and converted to a Date, so the column must
        ' hold a date string that can be parsed.
        wNYUSHO_DATE = wFNRow_j("NYUSHO_DATE").ToString.Trim
        If wNYUSHO_DATE > iKijunDT Then  '請求対象児童が、基準日現在未入所で請求対象にならない児童だった場合は1とする
            wシニア利用なし = 1
        End If

        ' ret is checked after each field code to tell whether any calculation routine for that
        ' code returned 0.
        Dim ret As Integer
        ret = 0
        Dim wKousei As Integer
        For wKousei = 1 To 20
            Dim w_FIELD_NM As String = ""
            ' The key is built as "項目" plus wKousei + 50 in full-width digits; for example,
            ' wKousei = 1 gives "項目５１" and wKousei = 20 gives "項目７０".
            w_FIELD_NM = p_eoFZ事業要件情報351.getvalue("項目" + StrConv((wKousei + 50).ToString, VbStrConv.Wide)).ToString.Trim
            ' The first blank code ends the loop, so codes after a gap are never read.
            If w_FIELD_NM = "" Then
                Exit For
            End If

            ' From 2020/04/01 up to 2021/02/01, unless strShinKyuuTanka is 1, requirement 352 is
            ' fetched under business code "283" instead of the price record's business code.
            If iKijunDT >= "2020/04/01" AndAlso iKijunDT < "2021/02/01" AndAlso strShinKyuuTanka <> 1 Then
                wEOFZJigyoYokenJohou351 = FZ事業要件情報.get事業要件352("283", "352", wEO公定調整情報0_調査.get年度(), wEO公定調整情報0_調査.get公定価格算定種別(), w_FIELD_NM)
            Else
                wEOFZJigyoYokenJohou351 = FZ事業要件情報.get事業要件352(wEO公定調整情報0_調査.get事業コード(), "352", wEO公定調整情報0_調査.get年度(), wEO公定調整情報0_調査.get公定価格算定種別(), w_FIELD_NM)
            End If

            ' A code with no requirement-352 record is skipped entirely, including the
            ' billing-detail fallback.
            If IsNothing(wEOFZJigyoYokenJohou351) = False Then
            Else
                Continue For
            End If

            ' These settings go onto the shared facility object, so each code's rounding values
            ' replace those of the previous code before its routine runs.
            p_eoFNB公定施設情報.set端数処理桁数(wEOFZJigyoYokenJohou351.get項目０４.ToString.Trim) '0未満は、小数点表示桁数として使用する
            p_eoFNB公定施設情報.set端数処理方法(wEOFZJigyoYokenJohou351.get項目０５.ToString.Trim)
            p_eoFNB公定施設情報.set予備０７(wEOFZJigyoYokenJohou351.get項目０８.ToString.Trim)   'HOKOKU_CATEGORY KBN +公定価格算定種別コード = KEY

            ' The current code is stamped on the template before any clone is taken.
            wEO公定調整情報0_調査.set保育所変数種別(w_FIELD_NM)

            ' 予備０５ gets the name FNコード returns for this base date and code.
            wEO公定調整情報0_調査.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, w_FIELD_NM))

            ' -9 means nothing has succeeded yet; any code that matches no branch, fails its flag
            ' check or runs under mode "3"/"4" keeps it and falls through to the fallback.
            ret = -9

            ' The calculation only runs when the facility row's NENREIHAICHIKIJUN_UNDER_CHOSEI is
            ' "1".
            If w_FIELD_NM = "012" Then  '満３歳未満児の保育必要量調整  
                If wFNRow_s("NENREIHAICHIKIJUN_UNDER_CHOSEI").ToString.Trim = "1" Then  '満３歳未満児以外の人数を含む基準を適用

                    Dim wEO集計要素No68満３歳未満児保育必要量調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No68満３歳未満児保育必要量調整 = wEO公定調整情報0_調査.Clone

                    ' The headcount goes into parameter 1 of the shared facility object, where it
                    ' stays for later codes until another branch overwrites it.
                    p_eoFNB公定施設情報.set計算用パラメータ１(wFNRow_s("NENREIHAICHIKIJUN_UNDER_NINZUU").ToString.Trim)

                    ' The empty Case "3", "4" leaves ret at -9, so under those modes no calculated
                    ' entry is added.
                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ' Routine version 002 is used from 2025/12/01 on, or from 2025/04/01
                            ' through 2025/11/01 when strShinKyuuTanka is 1; every other date uses
                            ' 001. The same date split appears in the 037, 039, 062 and 063
                            ' branches.
                            If iKijunDT >= "2025/12/01" OrElse
                                (strShinKyuuTanka = 1 AndAlso iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2025/11/01") Then
                                ret = no235_年齢別配置基準調整.年齢別配置基準調整002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No68満３歳未満児保育必要量調整)
                            Else
                                ret = no235_年齢別配置基準調整.年齢別配置基準調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No68満３歳未満児保育必要量調整)
                            End If
                    End Select

                    ' Only a routine result of 0 adds an entry, and the list receives a further
                    ' Clone of the working copy.
                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No68満３歳未満児保育必要量調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "031" Then  '分園調整（都道府県）
                ' Only BUNEN_KBN "2" triggers the branch-site adjustment.
                If wFNRow_s("BUNEN_KBN").ToString.Trim = "2" Then
                    Dim wEO集計要素No47分園調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No47分園調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no237_分園調整.分園調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No47分園調整)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No47分園調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "032" Then  '土曜閉所調整

                ' From fiscal year 2020, an empty closure-day class on a facility whose
                ' KAISHOYOUBI_23_SUT is not "1" defaults to "4" before the check below.
                If 2020 <= wEO公定調整情報0_調査.get年度 Then
                    If p_eoFNB公定施設情報.get土曜閉所日数区分 = "" AndAlso Not wFNRow_s("KAISHOYOUBI_23_SUT") = "1" Then
                        p_eoFNB公定施設情報.set土曜閉所日数区分("4")
                    End If
                End If

                ' AndAlso binds tighter than OrElse. For years before 2020 the branch runs when
                ' KAISHOYOUBI_23_SUT is not "1" or Get_DOYOU_HEISHO returns "1"; from 2020 it runs
                ' when the class is non-empty. Example: year 2021, empty class, SUT "0": the class
                ' becomes "4" and the branch runs. With SUT "1" and an empty class, it is skipped.
                If wEO公定調整情報0_調査.get年度 < 2020 AndAlso
                    (Not wFNRow_s("KAISHOYOUBI_23_SUT") = "1" OrElse Get_DOYOU_HEISHO(iKijunDT, wFNRow_s("SHISETSU_NO").ToString.Trim) = "1") OrElse
                    2020 <= wEO公定調整情報0_調査.get年度 AndAlso p_eoFNB公定施設情報.get土曜閉所日数区分 <> "" Then

                    Dim wEO集計要素No48土曜閉所調整 As New EOFNBKoteiChoseiJoho '集計４８用
                    wEO集計要素No48土曜閉所調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no238_土曜閉所調整.土曜閉所調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No48土曜閉所調整)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No48土曜閉所調整.Clone)
                    End If

                End If

            End If

            If w_FIELD_NM = "037" Then  '主幹休養等取組みの実施（都道府県）
                ' Starts as "apply" and is cleared for setting "1", for "2" unless the type is
                ' "03", and for "3" when the type is "03". Example: setting "2" with type "03"
                ' still applies, and any other setting value always applies.
                Dim w主幹休養等取り組み調査 As Integer = 1

                If wFNRow_s("SHUKANKYOUYUTORIKUMI_CHOSEI").ToString.Trim = "1" Then
                    w主幹休養等取り組み調査 = 0
                ElseIf wFNRow_s("SHUKANKYOUYUTORIKUMI_CHOSEI").ToString.Trim = "2" And p_eoFNB公定価格情報.get公定価格算定種別 <> "03" Then
                    w主幹休養等取り組み調査 = 0
                ElseIf wFNRow_s("SHUKANKYOUYUTORIKUMI_CHOSEI").ToString.Trim = "3" And p_eoFNB公定価格情報.get公定価格算定種別 = "03" Then
                    w主幹休養等取り組み調査 = 0
                End If

                If w主幹休養等取り組み調査 = 1 Then
                    Dim wEO集計要素No49主幹休養等取り組み調査 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No49主幹休養等取り組み調査 = wEO公定調整情報0_調査.Clone


                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            If iKijunDT >= "2025/12/01" OrElse
                                (strShinKyuuTanka = 1 AndAlso iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2025/11/01") Then
                                ret = no239_主幹教諭等調整.主幹教諭等調整002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No49主幹休養等取り組み調査)
                            Else
                                ret = no239_主幹教諭等調整.主幹教諭等調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No49主幹休養等取り組み調査)
                            End If
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No49主幹休養等取り組み調査.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "038" Then  '職員配置基準適用後職員資格調整（都道府県）
                ' Parameter 1 is set to the count of staff without qualifications, but only when
                ' HAICHIKIJUNJOU_SHIKAKU_CHOSEI is "1".
                If wFNRow_s("HAICHIKIJUNJOU_SHIKAKU_CHOSEI").ToString.Trim = "1" Then
                    Dim wEO集計要素No50職員配置基準適用後職員資格調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No50職員配置基準適用後職員資格調整 = wEO公定調整情報0_調査.Clone

                    p_eoFNB公定施設情報.set計算用パラメータ１(wFNRow_s("SHOKUINSHIKAKU_NASHI_NINZUU").ToString.Trim)

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no240_職員配置基準調整.職員配置基準調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No50職員配置基準適用後職員資格調整)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No50職員配置基準適用後職員資格調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "039" Then  '1号認定設定なし調整
                ' Val turns empty or non-numeric text into 0, so such a value also triggers this
                ' adjustment.
                If Val(wFNRow_s("RIYOTEIINN_1_SHOUKEI_HON")) = 0 Then
                    Dim wEO集計要素No51_1号認定設定なし調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No51_1号認定設定なし調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            If iKijunDT >= "2025/12/01" OrElse
                                (strShinKyuuTanka = 1 AndAlso iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2025/11/01") Then
                                ret = no241_一号認定設定なし調整.一号認定設定なし調整002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No51_1号認定設定なし調整)
                            Else
                                ret = no241_一号認定設定なし調整.一号認定設定なし調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No51_1号認定設定なし調整)
                            End If
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No51_1号認定設定なし調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "044" Then  '連携施設設定なし調整
                ' Only RENKEISHISETSU "0" triggers this adjustment.
                If wFNRow_s("RENKEISHISETSU").ToString.Trim = "0" Then
                    Dim wEO集計要素No56_連携施設設定なし調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No56_連携施設設定なし調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no242_連携施設設定なし調整.連携施設設定なし調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No56_連携施設設定なし調整)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No56_連携施設設定なし調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "045" Then  '食事搬入調整（都道府県）

                Dim w食事搬入調整 As Integer = 0
                Dim wNINTEI_KBN As String = wFNRow_j("NINTEI_KBN").ToString.Trim

                ' Only certification classes "2" and "3" are checked, both with the same rule:
                ' apply when KYUSHOKU_3 is "0", or when KYUSHOKU_3_TEIKYOU is neither "1" nor "3".
                ' Any other class never applies.
                Select Case wNINTEI_KBN
                    Case "2"
                        If wFNRow_s("KYUSHOKU_3").ToString.Trim = "0" Then
                            w食事搬入調整 = 1
                        ElseIf wFNRow_s("KYUSHOKU_3_TEIKYOU").ToString.Trim = "1" Or wFNRow_s("KYUSHOKU_3_TEIKYOU").ToString.Trim = "3" Then
                        Else
                            w食事搬入調整 = 1
                        End If
                    Case "3"
                        If wFNRow_s("KYUSHOKU_3").ToString.Trim = "0" Then
                            w食事搬入調整 = 1
                        ElseIf wFNRow_s("KYUSHOKU_3_TEIKYOU").ToString.Trim = "1" Or wFNRow_s("KYUSHOKU_3_TEIKYOU").ToString.Trim = "3" Then
                        Else
                            w食事搬入調整 = 1
                        End If
                End Select

                If w食事搬入調整 = 1 Then
                    Dim wEO集計要素No57_食事搬入調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No57_食事搬入調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no243_食事搬入調整.食事搬入調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No57_食事搬入調整)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No57_食事搬入調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "046" Then  '土曜閉所調整（都道府県等）

                ' The defaulting and condition repeat the 032 branch; if 032 came earlier in the
                ' list, the class it set to "4" is already on the shared object here.
                If 2020 <= wEO公定調整情報0_調査.get年度 Then
                    If p_eoFNB公定施設情報.get土曜閉所日数区分 = "" AndAlso Not wFNRow_s("KAISHOYOUBI_23_SUT") = "1" Then
                        p_eoFNB公定施設情報.set土曜閉所日数区分("4")
                    End If
                End If

                If wEO公定調整情報0_調査.get年度 < 2020 AndAlso
                    (Not wFNRow_s("KAISHOYOUBI_23_SUT") = "1" OrElse Get_DOYOU_HEISHO(iKijunDT, wFNRow_s("SHISETSU_NO").ToString.Trim) = "1") OrElse
                        2020 <= wEO公定調整情報0_調査.get年度 AndAlso p_eoFNB公定施設情報.get土曜閉所日数区分 <> "" Then

                    Dim wEO集計要素No58_土曜閉所調整 As New EOFNBKoteiChoseiJoho '集計５８用
                    wEO集計要素No58_土曜閉所調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ' The routine version is picked from the facility object's calculation
                            ' type: "12" uses 003, and every other type uses 002.
                            If p_eoFNB公定施設情報.get公定価格算定種別 = "12" Then
                                ret = no238_土曜閉所調整.土曜閉所調整003(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No58_土曜閉所調整)
                            Else
                                ret = no238_土曜閉所調整.土曜閉所調整002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No58_土曜閉所調整)
                            End If
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No58_土曜閉所調整.Clone)
                    End If

                End If

            End If

            If w_FIELD_NM = "052" Then  '施設長経過措置調整
                ' This flag is read by column position 136 rather than by name, so it depends on
                ' the column order of the facility query.
                If wFNRow_s(136) = "1" Then
                    Dim wEO集計要素No63_施設長経過措置調整設定加算 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No63_施設長経過措置調整設定加算 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no245_施設長経過措置調整設定加算.施設長経過措置調整設定001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No63_施設長経過措置調整設定加算)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No63_施設長経過措置調整設定加算.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "062" Then  '施設長未配置調整
                ' The raw column value is compared to "1" with no trimming, unlike most other
                ' flags here.
                If wFNRow_s("SHISETSUCHO_CHOSEI") = "1" Then
                    Dim wEO集計要素No2_施設長未配置調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No2_施設長未配置調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            If iKijunDT >= "2025/12/01" OrElse
                                (strShinKyuuTanka = 1 AndAlso iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2025/11/01") Then
                                ret = no210_施設長未配置調整.施設長未配置調整002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No2_施設長未配置調整)
                            Else
                                ret = no210_施設長未配置調整.施設長未配置調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No2_施設長未配置調整)
                            End If
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No2_施設長未配置調整.Clone)
                    End If
                End If
            End If

            If w_FIELD_NM = "063" Then  '管理者未配置調整
                If wFNRow_s("KANRISHA_CHOSEI") = "1" Then
                    Dim wEO集計要素No21_管理者未配置調整 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No21_管理者未配置調整 = wEO公定調整情報0_調査.Clone

                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            If iKijunDT >= "2025/12/01" OrElse
                                (strShinKyuuTanka = 1 AndAlso iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2025/11/01") Then
                                ret = no220_管理者未配置調整.管理者未配置調整002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No21_管理者未配置調整)
                            Else
                                ret = no220_管理者未配置調整.管理者未配置調整001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No21_管理者未配置調整)
                            End If
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No21_管理者未配置調整.Clone)
                    End If
                End If
            End If


            If w_FIELD_NM = "065" Then  '国家公務員給与改定対応部分の補助を受けた場合 

                ' Applies only in March, when HOJOZUMI_CHOSEI is "1" and the child's admission
                ' date is not later than the base date.
                If wシニア利用なし <> 1 AndAlso wFNRow_s("HOJOZUMI_CHOSEI") = "1" AndAlso Val(iKijunDT.Month) = 3 Then
                    Dim wEO集計要素No65_国家公務員給与改定対応部分の補助を受けた場合 As New EOFNBKoteiChoseiJoho
                    wEO集計要素No65_国家公務員給与改定対応部分の補助を受けた場合 = wEO公定調整情報0_調査.Clone

                    ' Parameter 1 is seven comma-joined counts in a fixed order, for example
                    ' "1,0,2,0,0,3,0"; parameter 2 holds the month count.
                    p_eoFNB公定施設情報.set計算用パラメータ１(wFNRow_s("HOJOZUMI_NINZU_1_45").ToString.Trim & "," & wFNRow_s("HOJOZUMI_NINZU_1_3").ToString.Trim & "," & wFNRow_s("HOJOZUMI_NINZU_1_2").ToString.Trim & "," & wFNRow_s("HOJOZUMI_NINZU_2_45").ToString.Trim & "," & wFNRow_s("HOJOZUMI_NINZU_2_3").ToString.Trim & "," & wFNRow_s("HOJOZUMI_NINZU_3_12").ToString.Trim & "," & wFNRow_s("HOJOZUMI_NINZU_3_0").ToString.Trim)
                    p_eoFNB公定施設情報.set計算用パラメータ２(wFNRow_s("HOJOZUMI_TSUKISU").ToString.Trim)


                    Select Case wMODE
                        Case "3", "4"
                        Case Else
                            ret = no261_国家公務員給与改定対応部分の補助を受けた場合.国家公務員給与改定対応部分の補助を受けた場合001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_listEOFNB公定加算１情報, wEO集計要素No65_国家公務員給与改定対応部分の補助を受けた場合)
                    End Select

                    If ret = 0 Then
                        p_listEOFNB公定調整情報.Add(wEO集計要素No65_国家公務員給与改定対応部分の補助を受けた場合.Clone)
                    End If
                End If
            End If


            ' Reached when no calculated entry was added for this code: the code had no branch,
            ' its flag check failed, the mode skipped the routine, or the routine returned
            ' non-zero.
            If ret <> 0 Then
                Dim lngHAN_NO As Integer = 0
                ' Item code = field code + calculation type + "00"; for example, "032" with type
                ' "01" gives "0320100".
                Dim vKOUMOKU_NO As String = w_FIELD_NM & p_eoFNB公定施設情報.get公定価格算定種別 & "00"
                Dim vSEIKYU_NO As Long = 0

                ' lngHAN_NO starts at 0, is handed to the max-HAN_NO lookup for this facility and
                ' child, and is then used as the version key in the detail check below.
                Call 請求明細.Get_Max_HAN_NO_JIDOU_COPYMOTO(iKijunDT, wSHISETSU_NO, wNINTEISHO_NO, 0, lngHAN_NO)

                ' vSEIKYU_NO is passed in all three result positions of the detail lookup.
                If 請求明細.Get_t_seikyum_js_code_SEIKYUCD(iKijunDT, wSHISETSU_NO, wNINTEISHO_NO, lngHAN_NO, vKOUMOKU_NO, vSEIKYU_NO, vSEIKYU_NO, vSEIKYU_NO) = True Then
                    ' A True result adds a plain template copy with this pass's code and zero
                    ' amounts, so an item already in the billing detail keeps an entry.
                    p_listEOFNB公定調整情報.Add(wEO公定調整情報0_調査.Clone)
                End If

            End If

        Next

        LogClass.OutDebugLog("公定調整情報編集 終了/ 0", "")

        ' Returns 0 on every path that reaches here, whatever the routines returned.
        Return 0
    End Function


End Module
