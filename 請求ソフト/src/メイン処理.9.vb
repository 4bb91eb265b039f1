' Builds the city-subsidy detail records for one child on one base date. Each applicable variable
' type becomes a condition object that is priced and added to p_listEOFNB市助成児童情報. The common keys
' are copied from the price information into a template, and the type list is fetched for that
' year, revision and calculation kind. The list is walked in order, and a type is handled only
' when it differs from the previous row. Each type branch clones the template, applies that type's
' screen inputs from iParam, sets rounding and parameters on the shared facility object and calls
' the type's pricing routine, appending the clone on a zero status. When nothing is priced, the
' template is appended if the latest edition already has a detail line for that code. The function
' returns -1 only when the type list comes back as Nothing.
Option Strict Off
Option Explicit On

Imports 請求ソフト.単価取得ロジック.eo
Imports Npgsql

Partial Module メイン処理


    '<summary>
    '市助成児童情報編集処理
    '</summary>
    '<param name="iSEIKYU_SBT">請求区分</param>
    '<param name="iKijunDT">処理基準日付</param>
    '<param name="iShisetsu_No">施設番号</param>
    '<param name="iNinteisho_No">認定証番号</param>
    '<param name="iHan_No">版番号</param>
    '<param name="npgDataSet_s">データセット</param>
    '<param name="npgDataSet_d">データセット</param>
    '<param name="npgDataSet_j">データセット</param>
    '<param name="p_eoFNB公定施設情報">施設情報</param>
    '<param name="p_eoFNB公定価格情報">価格情報</param>
    '<param name="p_listEOFNB市助成児童情報">市助成児童情報</param>
    '<param name="iParam">市助成項目</param>
    '<returns>0: 正常
    '        -1:異常</returns>
    '<remarks></remarks>
    Public Function FNB市助成児童情報編集(ByVal iSEIKYU_SBT As Integer, ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByVal iHan_No As String,
                                    ByRef npgDataSet_s As DataSet, ByRef npgDataSet_d As DataSet, ByRef npgDataSet_j As DataSet,
                                    ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho,
                                    ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho,
                                    ByVal p_listEOFNB市助成児童情報 As List(Of 単価取得ロジック.eo.ShiJoseiJoho),
                                    ByRef iParam As DataTable, Optional ByVal wMODE As String = "") As Integer

        LogClass.OutDebugLog("市助成児童情報編集 開始", "")

        ' p_HENSU_SBT, p_KAKE1 and p_KAKE2 are shared by every type branch below. Each branch
        ' fills all three from its iParam lookup, or blanks them when no row matches, before
        ' reading them, so no value is carried from one type to the next.
        Dim p_HENSU_SBT As String = ""
        Dim p_KAKE1 As String = ""
        Dim p_KAKE2 As String = ""

        '請求データレコード
        Dim rowS As DataRow = npgDataSet_s.Tables(0).Rows(0)
        ' Only the first row of each dataset is read. rowS supplies facility columns such as
        ' SHISETSU_SBT and KAISHOYOUBI_23_SUT, rowJ the child's dates and category columns, and
        ' rowD the flags KYUSHOKUHI_KSN, BUKKAKOTO_KSN and EISEIKANRI_KSN. An empty table in any
        ' of them makes Rows(0) throw before anything is built.
        Dim rowJ As DataRow = npgDataSet_j.Tables(0).Rows(0)
        Dim rowD As DataRow = npgDataSet_d.Tables(0).Rows(0)

        Dim i_SHISETSU_NO As String     '施設番号
        Dim i_NINTEISHO_NO As String    '認定証番号


        ' The facility and certificate numbers used for every detail-line lookup below come from
        ' these rows, not from the iShisetsu_No and iNinteisho_No arguments.
        i_SHISETSU_NO = rowS.Item("SHISETSU_NO")
        i_NINTEISHO_NO = rowJ.Item("NINTEISHO_NO")

        ' p_EOSYORI_JOKEN is the template for every record produced here. Each type branch works
        ' on a clone of it. The template itself changes only in its variable type and addition
        ' name, which are set per type inside the loop.
        Dim p_EOSYORI_JOKEN As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho

        '処理条件設定
        p_EOSYORI_JOKEN = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho

        '共通部分設定
        p_EOSYORI_JOKEN.set事業コード(p_eoFNB公定価格情報.get事業コード())       '事業コード
        ' The key fields are copied one-for-one from p_eoFNB公定価格情報, so every record matches the
        ' price information for year, revision, calculation kind, month and the child's
        ' categories. The year, revision and calculation kind set here are also the ones passed to
        ' get事業変数250 below.
        p_EOSYORI_JOKEN.set年度(p_eoFNB公定価格情報.get年度())                   '年度
        p_EOSYORI_JOKEN.set改正区分(p_eoFNB公定価格情報.get改正区分())           '改正区分
        p_EOSYORI_JOKEN.set保育所コード(p_eoFNB公定価格情報.get保育所コード())   '保育所コード
        p_EOSYORI_JOKEN.set公定価格算定種別(p_eoFNB公定価格情報.get公定価格算定種別())  '公定価格算定種別
        p_EOSYORI_JOKEN.set月(p_eoFNB公定価格情報.get月())                       '月
        p_EOSYORI_JOKEN.set認定区分(p_eoFNB公定価格情報.get認定区分())           '認定区分
        p_EOSYORI_JOKEN.set年齢区分(p_eoFNB公定価格情報.get年齢区分())           '年齢区分
        p_EOSYORI_JOKEN.set保育必要量区分(p_eoFNB公定価格情報.get保育必要量区分())  '保育必要量区分
        p_EOSYORI_JOKEN.set年齢調整区分(p_eoFNB公定価格情報.get年齢調整区分())   '年齢調整区分
        p_EOSYORI_JOKEN.set従業員枠区分(p_eoFNB公定価格情報.get従業員枠区分())   '従業員枠区分
        p_EOSYORI_JOKEN.set障害児区分(p_eoFNB公定価格情報.get障害児区分())       '障害児区分
        ' The variable type starts blank and is stamped on the template once per processed type,
        ' so a clone always names the type being handled.
        p_EOSYORI_JOKEN.set保育所変数種別("")                                    '保育所変数種別

        p_EOSYORI_JOKEN.set月指数(p_eoFNB公定価格情報.get月指数())   '月指数
        p_EOSYORI_JOKEN.set改正区分名称(p_eoFNB公定価格情報.get改正区分名称())               '改正区分名称
        p_EOSYORI_JOKEN.set公定価格算定種別名称(p_eoFNB公定価格情報.get公定価格算定種別名称())       '公定価格算定種別名称
        p_EOSYORI_JOKEN.set認定区分名称(p_eoFNB公定価格情報.get認定区分名称())               '認定区分名称
        p_EOSYORI_JOKEN.set年齢区分名称(p_eoFNB公定価格情報.get年齢区分名称())               '年齢区分名称
        p_EOSYORI_JOKEN.set保育必要量区分名称(p_eoFNB公定価格情報.get保育必要量区分名称())       '保育必要量区分名称
        p_EOSYORI_JOKEN.set年齢調整区分名称(p_eoFNB公定価格情報.get年齢調整区分名称())       '年齢調整区分名称
        p_EOSYORI_JOKEN.set従業員枠区分名称(p_eoFNB公定価格情報.get従業員枠区分名称())       '従業員枠区分名称
        p_EOSYORI_JOKEN.set障害児区分名称(p_eoFNB公定価格情報.get障害児区分名称())           '障害児区分名称
        p_EOSYORI_JOKEN.set保育所変数種別名称("")                                '保育所変数種別名称
        ' Amounts start at 0 and the result fields blank. A pricing routine fills them only on its
        ' own clone. The template keeps these initial values when the carry-over or the fallback
        ' appends it.
        p_EOSYORI_JOKEN.set加算額(0)
        p_EOSYORI_JOKEN.set処遇改善等加算額(0)
        p_EOSYORI_JOKEN.set加算額計(0)
        p_EOSYORI_JOKEN.set最終加算額(0)
        p_EOSYORI_JOKEN.set根拠内容名称０１("")
        p_EOSYORI_JOKEN.set根拠内容名称０２("")
        p_EOSYORI_JOKEN.set根拠内容名称０３("")
        p_EOSYORI_JOKEN.set根拠内容名称０４("")
        p_EOSYORI_JOKEN.set根拠内容名称０５("")

        p_EOSYORI_JOKEN.set結果単価("")
        p_EOSYORI_JOKEN.set結果処遇改善等単価("")
        p_EOSYORI_JOKEN.set結果加算率("")
        p_EOSYORI_JOKEN.set結果数量("")

        p_EOSYORI_JOKEN.set根拠内容０５("")

        ' Screen inputs 1 and 2 default to 0. They are replaced only on a clone, and only from a
        ' matching iParam row.
        p_EOSYORI_JOKEN.set画面入力値１(0)
        p_EOSYORI_JOKEN.set画面入力値２(0)

        ' han_kasanJi holds the status of the last pricing step. It is 0 when the current clone
        ' was priced and added, and -9 when it is reset before the type branches to mean nothing
        ' was priced. Any other value is whatever a pricing routine returned. The check after the
        ' branches reads it to decide on the fallback.
        Dim han_kasanJi As Integer = 0

        ' strHENSU_SBT_BEFORE starts blank, so the first row of the type list always counts as a
        ' change of type.
        Dim strHENSU_SBT As String = ""
        Dim strHENSU_SBT_BEFORE As String = ""

        'ここからが市助成
        Dim mojiretu As String = ""

        '事業変数取得用パラメータ設定
        If iParam.Rows.Count > 0 Then
            ' Builds a comma-separated list of quoted, trimmed first-column values from iParam for
            ' the type query. For iParam rows "801", "811" and "830" the finished list is
            ' '801','811','830'.
            For rowLoop As Integer = 0 To iParam.Rows.Count - 1

                If rowLoop = 0 Then
                    If iParam.Rows(rowLoop).Item(0).ToString().Trim() <> "" Then
                        mojiretu = "'" & iParam.Rows(rowLoop).Item(0).ToString().Trim() & "'"
                    End If

                Else
                    ' Each later row adds a comma before its quoted value, so the list keeps
                    ' iParam's row order.
                    mojiretu = mojiretu & ",'" & iParam.Rows(rowLoop).Item(0).ToString().Trim() & "'"
                End If

            Next
        End If

        ' Fetches the variable-type rows using the two leading literals as they stand, the
        ' template's year converted with CInt, its revision and calculation kind, and the quoted
        ' list. The loop keeps the returned order, so that order decides the order in which
        ' records are appended.
        Dim FZ事業変数情報s250R As New List(Of 単価取得ロジック.eo.EOFZJigyoYokenJohou)
        FZ事業変数情報s250R = FZ事業変数情報.get事業変数250("282", "250", CInt(p_EOSYORI_JOKEN.get年度), p_EOSYORI_JOKEN.get改正区分,
                                                      p_EOSYORI_JOKEN.get公定価格算定種別, mojiretu)

        ' A Nothing result is the only path that returns -1. An empty list skips the loop, and the
        ' function returns 0 with nothing added.
        If FZ事業変数情報s250R Is Nothing Then
            LogClass.OutDebugLog("市助成児童情報編集 終了/ -1", "")
            Return -1
        End If

        'ループ処理
        For ix As Integer = 0 To FZ事業変数情報s250R.Count - 1

            ' The type code that drives every branch below is the row's get区分０３ value, trimmed.
            strHENSU_SBT = FZ事業変数情報s250R(ix).get区分０３.ToString().Trim()
            ' Both month keys concatenate the year and the unpadded month as text; month 5 gives
            ' the year digits followed by "5". The keys are equal only when the base date and the
            ' entry date fall in the same calendar month.
            Dim p_ThisMonth As String = iKijunDT.Year & iKijunDT.Month
            ' NYUSHO_DATE is read through late binding under Option Strict Off, so the column must
            ' hold a date value for .Year and .Month to resolve.
            Dim p_NyushoMonth As String = rowJ("NYUSHO_DATE").Year & rowJ("NYUSHO_DATE").Month

            '変数種別が前のレコードと違っていたら
            If strHENSU_SBT <> strHENSU_SBT_BEFORE Then
                ' Only a change of type is processed, so a type repeated in consecutive rows is
                ' handled once. The same type reappearing after a different one is processed
                ' again.
                strHENSU_SBT_BEFORE = strHENSU_SBT

                ' A type whose code from Get_FNコード_020417 for the base date does not start with
                ' "01" is skipped entirely: no carry-over, no pricing and no fallback.
                If Left(FNコード.Get_FNコード_020417(iKijunDT, strHENSU_SBT), 2) = "01" Then

                    ' The template is stamped with the current type and its addition name before
                    ' any branch clones it. Every record for this type therefore carries both,
                    ' whether it was priced, carried over or added by the fallback.
                    p_EOSYORI_JOKEN.set保育所変数種別(strHENSU_SBT)
                    p_EOSYORI_JOKEN.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, strHENSU_SBT))

                    ' Carry-over for iSEIKYU_SBT 2. It applies when the base date falls in the
                    ' month of entry but is not the entry date itself, the type is not 816,
                    ' 817, 823 or 824, and SHISETSU_SBT is neither 02 nor 05. Such types are not
                    ' priced below, so the existing detail line, if the latest edition has one, is
                    ' appended as the unpriced template instead.
                    If iSEIKYU_SBT = 2 And (p_ThisMonth = p_NyushoMonth And iKijunDT <> rowJ("NYUSHO_DATE")) And (strHENSU_SBT <> "816" And strHENSU_SBT <> "817" And strHENSU_SBT <> "823" And strHENSU_SBT <> "824") And (rowS("SHISETSU_SBT") <> "02" And rowS("SHISETSU_SBT") <> "05") Then
                        ' wHANNO starts at 0, is passed to Get_Max_HAN_NO_JIDOU_COPYMOTO, and is
                        ' then used as the edition for the detail-line lookup.
                        Dim wHANNO As Integer = 0
                        ' The detail code is the type, then the facility's calculation kind, then
                        ' "00". For example, type 811 with kind "02" gives "8110200".
                        Dim strSEIKYUCD As String = strHENSU_SBT & p_eoFNB公定施設情報.get公定価格算定種別 & "00"
                        ' The same variable is passed in all three amount positions of the lookup,
                        ' and it is not read afterwards. Only the Boolean result is used.
                        Dim wGENGAKU_F_YEN As Long = 0
                        請求明細.Get_Max_HAN_NO_JIDOU_COPYMOTO(iKijunDT, i_SHISETSU_NO, i_NINTEISHO_NO, 0, wHANNO)
                        ' A True result appends the template as it stands, with zero amounts and
                        ' blank results, rather than a priced clone.
                        If 請求明細.Get_t_seikyum_js_code_SEIKYUCD(iKijunDT, i_SHISETSU_NO, i_NINTEISHO_NO,
                                                                wHANNO, strSEIKYUCD, wGENGAKU_F_YEN, wGENGAKU_F_YEN, wGENGAKU_F_YEN) = True Then
                            ' The clone is taken after the type and addition name were stamped, so
                            ' the carried-over record names the current type.
                            p_listEOFNB市助成児童情報.Add(p_EOSYORI_JOKEN.Clone)
                        End If
                    End If

                    ' Pricing is skipped when the base date lies in the entry month but is not the
                    ' entry date. Types 816, 817, 823 and 824 are exempt from that skip. For every
                    ' other type the skip also requires SHISETSU_SBT to be neither 02 nor 05. Outside
                    ' the entry month every type goes on to the checks below.
                    If Not ((p_ThisMonth = p_NyushoMonth And iKijunDT <> rowJ("NYUSHO_DATE")) AndAlso (strHENSU_SBT <> "816" And strHENSU_SBT <> "817" And ((rowS("SHISETSU_SBT") <> "02" And rowS("SHISETSU_SBT") <> "05") And strHENSU_SBT <> "823") And ((rowS("SHISETSU_SBT") <> "02" And rowS("SHISETSU_SBT") <> "05") And strHENSU_SBT <> "824"))) Then

                        ' The reset runs once per processed type. If a branch prices nothing, or
                        ' no branch below matches the type, the non-zero status sends the type to
                        ' the fallback check at the end of this block.
                        han_kasanJi = -9

                        '保育所変数種別 = 801
                        If strHENSU_SBT = "801" AndAlso Long.Parse(Val(rowJ("SHOGAIJIHOIKU_KBN").ToString().Trim())) <> 0 Then
                            'p_EOSYORI_JOKENのコピーを作成する
                            Dim p_YRD_JOKEN_801 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            ' The 801 branch runs only when SHOGAIJIHOIKU_KBN converts to a
                            ' non-zero number. Val turns a blank or non-numeric value into 0,
                            ' which skips the whole branch and leaves the status at -9.
                            ' p_YRD_JOKEN_801 is the clone that is priced and appended.
                            p_YRD_JOKEN_801 = p_EOSYORI_JOKEN.Clone
                            ' iHiwariKingk stays 0 unless the calculation kind is "11". In that
                            ' case it holds the prorated amount handed to the 801 cost routine as
                            ' calculation parameter 2.
                            Dim iHiwariKingk As Long = 0

                            ' For kind "11", a separate addition object p_JOKEN11_01 is priced
                            ' first. Its final amount is prorated over the child's stay before the
                            ' 801 cost routine runs.
                            If p_YRD_JOKEN_801.get公定価格算定種別 = "11" Then

                                Dim p_JOKEN11_01 As New 単価取得ロジック.eo.EOFNBKoteiKasan1Joho
                                ' p_JOKEN11_01 takes the business code and year from the clone.
                                ' Its revision is chosen below from the base date and
                                ' strShinKyuuTanka instead of being copied.
                                p_JOKEN11_01.set事業コード(p_YRD_JOKEN_801.get事業コード)
                                p_JOKEN11_01.set年度(p_YRD_JOKEN_801.get年度)

                                '20190401-2020/03/31
                                If iKijunDT >= "2019/04/01" AndAlso iKijunDT <= "2020/03/31" Then
                                    ' In the first window the revision depends on the half of the
                                    ' year and on strShinKyuuTanka. Months 4 to 9 use "3" for
                                    ' setting 1 and "4" otherwise, and the other months use "1"
                                    ' and "2"; for example, month 6 with setting 2 gives "4".
                                    ' Under Option Strict Off the date literals are converted to
                                    ' Date for these comparisons.
                                    If iKijunDT.Month >= 4 AndAlso iKijunDT.Month <= 9 Then
                                        If strShinKyuuTanka = 1 Then
                                            p_JOKEN11_01.set改正区分("3")
                                        Else
                                            p_JOKEN11_01.set改正区分("4")
                                        End If
                                    Else
                                        If strShinKyuuTanka = 1 Then
                                            p_JOKEN11_01.set改正区分("1")
                                        Else
                                            p_JOKEN11_01.set改正区分("2")
                                        End If
                                    End If
                                ElseIf iKijunDT >= "2020/04/01" AndAlso iKijunDT <= "2021/03/31" Then
                                    ' In the second window the split is by an inner cut-off date
                                    ' rather than by month. Up to that cut-off, setting 1 gives
                                    ' "2" and any other setting "3"; after it, they give "1" and
                                    ' "2".
                                    If iKijunDT >= "2020/04/01" AndAlso iKijunDT <= "2021/01/31" Then
                                        If strShinKyuuTanka = 1 Then
                                            p_JOKEN11_01.set改正区分("2")
                                        Else
                                            p_JOKEN11_01.set改正区分("3")
                                        End If
                                    Else
                                        If strShinKyuuTanka = 1 Then
                                            p_JOKEN11_01.set改正区分("1")
                                        Else
                                            p_JOKEN11_01.set改正区分("2")
                                        End If
                                    End If
                                Else
                                    ' Outside both windows, the strShinKyuuTanka value itself is
                                    ' passed through unchanged as the revision.
                                    p_JOKEN11_01.set改正区分(strShinKyuuTanka)
                                End If

                                ' The calculation kind and the certification and age categories
                                ' are copied from the clone, so the addition is looked up for the
                                ' same child categories.
                                p_JOKEN11_01.set公定価格算定種別(p_YRD_JOKEN_801.get公定価格算定種別)
                                p_JOKEN11_01.set認定区分(p_YRD_JOKEN_801.get認定区分)
                                p_JOKEN11_01.set年齢区分(p_YRD_JOKEN_801.get年齢区分)

                                ' 障害児保育加算002 is used from the later cut-over date onward, and also
                                ' for setting 1 within the window before it. Every other base date
                                ' uses 障害児保育加算001.
                                If iKijunDT >= "2025/12/01" OrElse (strShinKyuuTanka = 1 AndAlso iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2025/11/01") Then
                                    With p_eoFNB公定施設情報
                                        ' Before 002 is called, the shared facility object gets 6
                                        ' rounding digits, method "2", 予備０７ "2" and
                                        ' KAIZEN1HAICHI_KSN as parameter 1. These stay on the
                                        ' object until overwritten; the 801 cost call below resets
                                        ' only the digits, method and parameters 1 and 2.
                                        .set端数処理桁数("6")
                                        .set端数処理方法("2")
                                        .set予備０７("2")
                                        .set計算用パラメータ１(rowS.Item("KAIZEN1HAICHI_KSN"))
                                        If (strShinKyuuTanka = 2 AndAlso iKijunDT < "2025/12/01") Then
                                            .set計算用パラメータ１("0")
                                        End If
                                    End With

                                    ' The addition routine fills p_JOKEN11_01, whose final amount
                                    ' is read next for proration.
                                    han_kasanJi = no219_障害児保育加算.障害児保育加算002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_JOKEN11_01)
                                Else
                                    '保育単価取得処理実行　障害児保育加算001
                                    han_kasanJi = no219_障害児保育加算.障害児保育加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_JOKEN11_01)
                                End If


                                ' A -1 from the addition routine is only logged. Proration still
                                ' runs with whatever final amount p_JOKEN11_01 holds.
                                If han_kasanJi = -1 Then
                                    LogClass.OutDebugLog("障害児保育加算001(801) 終了/ -1", "")
                                End If

                                ' NINTEI_KBN, NYUSHO_DATE and TAISHO_DATE are read again from the
                                ' first row of npgDataSet_j, which is the same row as rowJ.
                                Dim wNINTEI_KBN As String = npgDataSet_j.Tables(0).Rows(0).Item("NINTEI_KBN").ToString()
                                Dim wNYUSHO_DT As Date = CDate(npgDataSet_j.Tables(0).Rows(0).Item("NYUSHO_DATE").ToString().Trim())
                                Dim wTAISHO_DT As Date

                                ' A blank TAISHO_DATE is replaced by a far-future date, so
                                ' proration treats the stay as continuing past the base month.
                                If npgDataSet_j.Tables(0).Rows(0).Item("TAISHO_DATE").ToString().Trim() = "" Then
                                    wTAISHO_DT = CDate("9999/01/01")
                                Else
                                    wTAISHO_DT = CDate(npgDataSet_j.Tables(0).Rows(0).Item("TAISHO_DATE").ToString().Trim())
                                End If

                                ' getHiwariKingk receives the final addition amount, the base date
                                ' and both stay dates as text: the year, then a two-digit month
                                ' and day, so day 3 of month 5 ends in "0503". It also receives
                                ' the facility number, the certification category and
                                ' KAISHOYOUBI_23_SUT. Its result becomes iHiwariKingk.
                                iHiwariKingk = Convert.ToInt64(単価取得.getHiwariKingk(iKijunDT, Long.Parse(p_JOKEN11_01.get最終加算額()), wNYUSHO_DT.Year & wNYUSHO_DT.Month.ToString("00") & wNYUSHO_DT.Day.ToString("00"),
                                                                         wTAISHO_DT.Year & wTAISHO_DT.Month.ToString("00") & wTAISHO_DT.Day.ToString("00"), 1, i_SHISETSU_NO, wNINTEI_KBN, rowS.Item("KAISHOYOUBI_23_SUT"), -1))

                                ' The addition routine's status is discarded here, so only the 801
                                ' cost routine below decides whether the clone is added.
                                han_kasanJi = -9
                            End If

                            ' Looks up this type's screen-input row by its 保育所変数種別 column. Only
                            ' the first match is used: column 0 is the type and columns 1 and 2
                            ' are the two input values.
                            Dim rowsHen As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen.Length <> 0 Then

                                p_HENSU_SBT = rowsHen(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If


                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                ' The inputs are applied only when the matched type is non-blank.
                                ' With no row, the clone keeps the template's 0 inputs.
                                With p_YRD_JOKEN_801
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            ' These settings overwrite the shared facility object: 2 rounding
                            ' digits, method 2, the raw SHOGAIJIHOIKU_KBN as parameter 1 and the
                            ' prorated amount as parameter 2. For any kind other than "11",
                            ' parameter 2 is "0".
                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)
                            p_eoFNB公定施設情報.set計算用パラメータ１(rowJ.Item("SHOGAIJIHOIKU_KBN").ToString().Trim())
                            p_eoFNB公定施設情報.set計算用パラメータ２(iHiwariKingk.ToString())

                            ' With wMODE "3" the cost routine is skipped and han_kasanJi stays -9,
                            ' so the type goes to the fallback check at the end.
                            If wMODE <> "3" Then
                                '保育単価取得処理実行　児童_障害児保育費001(801)
                                han_kasanJi = no801_児童_障害児保育費.児童_障害児保育費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_YRD_JOKEN_801)
                            End If

                            ' Only a 0 status appends the priced clone. Any other status is left
                            ' for the fallback check.
                            If han_kasanJi = 0 Then

                                'I_児童_障害児保育費分登録
                                p_listEOFNB市助成児童情報.Add(p_YRD_JOKEN_801.Clone)

                            End If
                        End If


                        '【2014/05/02 追加】803
                        If strHENSU_SBT = "803" Then

                            Dim chk_803_014 As Integer
                            Dim p_KOUTEI_KIGOU As String
                            Dim p_ThisMonth2 As Integer

                            ' chk_803_014 becomes 1 only for calculation kinds "01" and "03" in
                            ' month 3. Any other kind or month leaves it 0, so the type reaches
                            ' the fallback check with han_kasanJi at -9.
                            chk_803_014 = 0

                            p_KOUTEI_KIGOU = p_eoFNB公定価格情報.get公定価格算定種別()
                            If p_KOUTEI_KIGOU = "01" OrElse p_KOUTEI_KIGOU = "03" Then
                                p_ThisMonth2 = iKijunDT.Month
                                Select Case p_ThisMonth2
                                    Case 3
                                        chk_803_014 = 1
                                    Case Else
                                        chk_803_014 = 0
                                End Select
                            End If


                            If chk_803_014 = 1 Then

                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_803 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_803 = p_EOSYORI_JOKEN.Clone
                                ' The iParam lookup and the conditional input step work exactly as
                                ' in the 801 branch.
                                Dim rowsHen_803 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_803.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_803(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_803(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_803(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_803
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)
                                ' For this routine, parameter 1 is the child's trimmed
                                ' SHOGAININTEI_KBN.
                                p_eoFNB公定施設情報.set計算用パラメータ１(rowJ.Item("SHOGAININTEI_KBN").ToString().Trim())

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行  '特別支援教育研究研修事業
                                    han_kasanJi = no803_児童_特別支援教育研究研修事業.児童_特別支援教育研究研修事業001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_803)
                                End If

                                ' A priced 803 clone is appended only on a 0 status. Under wMODE
                                ' "3" the status stays -9 and the fallback decides.
                                If han_kasanJi = 0 Then

                                    'I_児童_特別支援教育研究研修事業分登録
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_803.Clone)

                                End If
                            End If
                        End If

                        '給食費
                        If strHENSU_SBT = "811" Then
                            ' p_KYUSHOKUHI_HANTEI decides whether 811 is priced. Kinds "02", "04"
                            ' and "11" always qualify, kinds "06", "07", "09" and "10" qualify
                            ' only when KYUSHOKUHI_KSN is "1", and no other kind qualifies. For
                            ' example, kind "07" with KYUSHOKUHI_KSN "0" is not priced and goes to
                            ' the fallback check.
                            Dim p_KYUSHOKUHI_HANTEI As String = ""

                            If p_eoFNB公定価格情報.get公定価格算定種別() = "02" Or p_eoFNB公定価格情報.get公定価格算定種別() = "04" Then
                                p_KYUSHOKUHI_HANTEI = "1"
                            End If
                            If p_eoFNB公定価格情報.get公定価格算定種別() = "06" Or p_eoFNB公定価格情報.get公定価格算定種別() = "07" Then
                                If rowD("KYUSHOKUHI_KSN").ToString().Trim() = "1" Then
                                    p_KYUSHOKUHI_HANTEI = "1"
                                End If
                            End If
                            If p_eoFNB公定価格情報.get公定価格算定種別() = "09" Or p_eoFNB公定価格情報.get公定価格算定種別() = "10" Then
                                If rowD("KYUSHOKUHI_KSN").ToString().Trim() = "1" Then
                                    p_KYUSHOKUHI_HANTEI = "1"
                                End If
                            End If
                            If p_eoFNB公定価格情報.get公定価格算定種別() = "11" Then
                                p_KYUSHOKUHI_HANTEI = "1"
                            End If
                            If p_KYUSHOKUHI_HANTEI = "1" Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_811 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_811 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_811 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_811.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_811(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_811(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_811(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_811
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                ' The rounding digits and method are set again before each routine
                                ' because an earlier type, such as 821 with its single digit, may
                                ' have left other values on the shared facility object.
                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行  '給食費
                                    han_kasanJi = no811_児童_給食費.児童_給食費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_811)
                                End If

                                ' Under wMODE "3" the routine is not called, so the status stays
                                ' -9 and no priced 811 clone is appended.
                                If han_kasanJi = 0 Then
                                    'I_児童_給食費分登録
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_811.Clone)
                                End If
                            End If
                        End If


                        ' Types 812, 813 and 815 have no eligibility test of their own. They are
                        ' priced whenever the gate above lets the type through and wMODE is not
                        ' "3".
                        If strHENSU_SBT = "812" Then
                            'p_EOSYORI_JOKENのコピーを作成する
                            Dim p_KOUTEI_JOKEN_812 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            p_KOUTEI_JOKEN_812 = p_EOSYORI_JOKEN.Clone
                            Dim rowsHen_812 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen_812.Length <> 0 Then

                                p_HENSU_SBT = rowsHen_812(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen_812(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen_812(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If

                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                With p_KOUTEI_JOKEN_812
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            If wMODE <> "3" Then
                                '保育単価取得処理実行  '行事用給食費
                                han_kasanJi = no812_児童_行事用給食費.児童_行事用給食費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_812)
                            End If

                            If han_kasanJi = 0 Then

                                'I_児童_行事用給食費分登録
                                p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_812.Clone)

                            End If
                        End If


                        ' Calculation parameter 1 is not set for 813, so 児童_冷暖房費001 sees whatever
                        ' the previous call left on the facility object.
                        If strHENSU_SBT = "813" Then
                            'p_EOSYORI_JOKENのコピーを作成する
                            Dim p_KOUTEI_JOKEN_813 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            p_KOUTEI_JOKEN_813 = p_EOSYORI_JOKEN.Clone
                            Dim rowsHen_813 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen_813.Length <> 0 Then

                                p_HENSU_SBT = rowsHen_813(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen_813(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen_813(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If

                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                With p_KOUTEI_JOKEN_813
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            If wMODE <> "3" Then
                                '保育単価取得処理実行  '冷暖房
                                han_kasanJi = no813_児童_冷暖房費.児童_冷暖房費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_813)
                            End If

                            If han_kasanJi = 0 Then

                                'I_児童_冷暖房費分登録
                                p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_813.Clone)

                            End If
                        End If


                        '特別扶助費
                        If strHENSU_SBT = "814" Then
                            ' Type 814 is priced only in months 6 and 12. In other months it can
                            ' only reach the list through the fallback.
                            If (iKijunDT.Month = 6 Or iKijunDT.Month = 12) Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_814 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_814 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_814 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_814.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_814(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_814(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_814(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_814
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行  '特別扶助費
                                    han_kasanJi = no814_児童_特別扶助費.児童_特別扶助費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_814)
                                End If

                                If han_kasanJi = 0 Then

                                    'I_児童_特別扶助費分登録
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_814.Clone)

                                End If
                            End If
                        End If


                        ' Type 815 follows the common pattern, with no extra calculation parameter
                        ' set before 児童_一般生活費001.
                        If strHENSU_SBT = "815" Then
                            'p_EOSYORI_JOKENのコピーを作成する
                            Dim p_KOUTEI_JOKEN_815 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            p_KOUTEI_JOKEN_815 = p_EOSYORI_JOKEN.Clone
                            Dim rowsHen_815 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen_815.Length <> 0 Then

                                p_HENSU_SBT = rowsHen_815(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen_815(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen_815(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If

                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                With p_KOUTEI_JOKEN_815
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            If wMODE <> "3" Then
                                '保育単価取得処理実行  '一般生活費
                                han_kasanJi = no815_児童_一般生活費.児童_一般生活費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_815)
                            End If

                            If han_kasanJi = 0 Then

                                'I_児童_一般生活費分登録
                                p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_815.Clone)

                            End If
                        End If

                        '【2014/05/02 追加】816
                        If strHENSU_SBT = "816" Then

                            Dim chk_816_014 As Integer
                            Dim p_ThisMonth2 As Integer

                            chk_816_014 = 0

                            ' YOBI_04 equal to "1" blocks 816 entirely. Otherwise, month 4 always
                            ' qualifies, months 5 to 8 qualify only when the entry date's year and
                            ' month equal the base date's, and months 9 to 3 never qualify. For
                            ' example, a base date in month 6 for a child who entered in month 4
                            ' is not priced.
                            If rowJ("YOBI_04").ToString().Trim() <> "1" Then
                                p_ThisMonth2 = iKijunDT.Month
                                Select Case p_ThisMonth2
                                    Case 4
                                        Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                        Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                        If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                            chk_816_014 = 1
                                        Else
                                            chk_816_014 = 1
                                        End If
                                    Case 5, 6, 7, 8
                                        Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                        Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                        If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                            chk_816_014 = 1
                                        End If
                                    Case Else
                                        chk_816_014 = 0
                                End Select
                            End If

                            ' A zero flag skips the clone, so the type reaches the fallback check
                            ' with the status still -9.
                            If chk_816_014 = 1 Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_816 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_816 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_816 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_816.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_816(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_816(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_816(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_816
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行 'ギョウ虫検査費
                                    han_kasanJi = no816_児童_ぎょう虫検査費.児童_ぎょう虫検査費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_816)
                                End If

                                If han_kasanJi = 0 Then

                                    'I_児童_ギョウ虫検査費分登録
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_816.Clone)

                                End If
                            End If
                        End If


                        '【2014/05/02 追加】817
                        If strHENSU_SBT = "817" Then

                            Dim chk_817_014 As Integer
                            Dim p_ThisMonth2 As Integer

                            chk_817_014 = 0
                            ' YOBI_05 equal to "1" blocks 817. Month 4 always qualifies, and any
                            ' other month qualifies only in the child's entry month. A child
                            ' entering in month 10 is therefore priced in month 10 and in any
                            ' month 4.
                            If rowJ("YOBI_05").ToString().Trim() <> "1" Then

                                p_ThisMonth2 = iKijunDT.Month
                                Select Case p_ThisMonth2
                                    Case 4
                                        Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                        Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                        If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                            chk_817_014 = 1
                                        Else
                                            chk_817_014 = 1
                                        End If
                                    Case 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3
                                        Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                        Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                        If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                            chk_817_014 = 1
                                        End If
                                    Case Else
                                        chk_817_014 = 0
                                End Select
                            End If

                            ' Once the month test passes, 817 is priced like the other types,
                            ' subject to wMODE.
                            If chk_817_014 = 1 Then

                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_817 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_817 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_817 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_817.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_817(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_817(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_817(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_817
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行  '児童災害共済掛金
                                    han_kasanJi = no817_児童_児童災害共済掛金.児童_児童災害共済掛金001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_817)
                                End If

                                If han_kasanJi = 0 Then

                                    'I_児童_児童災害共済掛金分登録
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_817.Clone)

                                End If
                            End If
                        End If

                        ' Types 819 and 820 have no eligibility test and do not check wMODE, so
                        ' their routines run even when wMODE is "3".
                        If strHENSU_SBT = "819" Then
                            'p_EOSYORI_JOKENのコピーを作成する

                            Dim p_KOUTEI_JOKEN_819 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            p_KOUTEI_JOKEN_819 = p_EOSYORI_JOKEN.Clone
                            Dim rowsHen_819 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen_819.Length <> 0 Then

                                p_HENSU_SBT = rowsHen_819(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen_819(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen_819(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If

                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                With p_KOUTEI_JOKEN_819
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            '保育単価取得処理実行  '延長保育料免除
                            han_kasanJi = no819_児童_延長保育料免除.児童_延長保育料免除001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_819)


                            If han_kasanJi = 0 Then

                                'I_児童_延長保育料免除分登録
                                p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_819.Clone)

                            End If
                        End If

                        ' Handled the same way as 819, priced by 児童_延長保育費障害児加算001.
                        If strHENSU_SBT = "820" Then
                            'p_EOSYORI_JOKENのコピーを作成する

                            Dim p_KOUTEI_JOKEN_820 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            p_KOUTEI_JOKEN_820 = p_EOSYORI_JOKEN.Clone
                            Dim rowsHen_820 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen_820.Length <> 0 Then

                                p_HENSU_SBT = rowsHen_820(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen_820(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen_820(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If

                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                With p_KOUTEI_JOKEN_820
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)

                            '保育単価取得処理実行  '延長保育費障害児加算
                            han_kasanJi = no820_児童_延長保育費障害児加算.児童_延長保育費障害児加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_820)


                            If han_kasanJi = 0 Then

                                'I_児童_延長保育費障害児加算分
                                p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_820.Clone)

                            End If
                        End If

                        '物価高騰対応加算（給食費）
                        If strHENSU_SBT = "821" Then
                            ' bunkanjoutaiFlg starts from BUKKAKOTO_KSN: "1" enables the type and
                            ' any other value disables it, before the date checks run.
                            Dim bunkanjoutaiFlg As String = "1"
                            If rowD("BUKKAKOTO_KSN").ToString().Trim() = "1" Then
                                bunkanjoutaiFlg = "1"
                            Else
                                bunkanjoutaiFlg = "0"
                            End If

                            If bunkanjoutaiFlg = "1" Then
                                ' Inside the first window the flag from BUKKAKOTO_KSN is kept as
                                ' is. Outside it, each later window decides separately, and a base
                                ' date before the first window always clears the flag.
                                If iKijunDT < "2022/10/01" OrElse "2023/03/01" < iKijunDT Then
                                    If iKijunDT < "2022/10/01" Then
                                        bunkanjoutaiFlg = "0"
                                    ElseIf iKijunDT >= "2023/4/01" AndAlso iKijunDT <= "2023/09/01" Then
                                        ' In the first later window the flag is set to 1 without
                                        ' any further condition.
                                        bunkanjoutaiFlg = "1"
                                    ElseIf iKijunDT >= "2023/10/01" AndAlso iKijunDT <= "2024/03/01" AndAlso strShinKyuuTanka = "2" Then
                                        bunkanjoutaiFlg = "0"
                                    ElseIf iKijunDT >= "2023/10/01" AndAlso iKijunDT <= "2024/03/01" AndAlso strShinKyuuTanka = "1" Then
                                        If IsBukkakotoAri <> "1" OrElse (iKijunDT = "2024/02/01" AndAlso iSEIKYU_SBT = 1) Then
                                            bunkanjoutaiFlg = "0"
                                        Else
                                            bunkanjoutaiFlg = "1"
                                        End If
                                    ElseIf iKijunDT >= "2025/04/01" AndAlso iKijunDT <= "2026/03/01" Then
                                        If IsBukkakotoAri <> "1" Then
                                            bunkanjoutaiFlg = "0"
                                        Else
                                            bunkanjoutaiFlg = "1"
                                        End If
                                    ElseIf iKijunDT >= "2026/04/01" AndAlso iKijunDT <= "2027/03/01" Then
                                        If IsBukkakotoAri <> "1" Then
                                            bunkanjoutaiFlg = "0"
                                        Else
                                            bunkanjoutaiFlg = "1"
                                        End If
                                    Else
                                        ' Base dates in gaps between the windows, and any date
                                        ' after the last window, clear the flag.
                                        bunkanjoutaiFlg = "0"
                                    End If
                                End If
                            End If

                            If bunkanjoutaiFlg = "1" Then
                                ' With wMODE "3" nothing is cloned or priced, and the status stays
                                ' -9 for the fallback check.
                                If wMODE <> "3" Then
                                    'p_EOSYORI_JOKENのコピーを作成する
                                    Dim p_KOUTEI_JOKEN_821 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                    p_KOUTEI_JOKEN_821 = p_EOSYORI_JOKEN.Clone
                                    Dim rowsHen_821 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                    If rowsHen_821.Length <> 0 Then

                                        p_HENSU_SBT = rowsHen_821(0)(0).ToString().Trim()
                                        p_KAKE1 = rowsHen_821(0)(1).ToString().Trim()
                                        p_KAKE2 = rowsHen_821(0)(2).ToString().Trim()
                                    Else
                                        p_HENSU_SBT = ""
                                        p_KAKE1 = ""
                                        p_KAKE2 = ""
                                    End If

                                    '市助成単価取得
                                    If p_HENSU_SBT <> "" Then
                                        With p_KOUTEI_JOKEN_821
                                            .set画面入力値１(p_KAKE1)
                                            .set画面入力値２(p_KAKE2)
                                        End With
                                    End If

                                    ' The price-rise addition uses 1 rounding digit instead of 2.
                                    ' The setting stays on the shared object until the next branch
                                    ' resets it.
                                    p_eoFNB公定施設情報.set端数処理桁数(1)
                                    p_eoFNB公定施設情報.set端数処理方法(2)

                                    ' The routine depends on the calculation kind. Kind "02" uses
                                    ' 001 with no parameter, "01" and "03" use 002 with
                                    ' KYUSHOKU_1_NISSU as parameter 1, and any other kind uses 003
                                    ' with KAISHOYOUBI_23_SUT.
                                    If p_eoFNB公定価格情報.get公定価格算定種別() = "02" Then
                                        '児童　物価高騰対応加算＿給食費001
                                        han_kasanJi = no821_児童_物価高騰対応加算＿給食費.児童_物価高騰対応加算＿給食費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_821)
                                    ElseIf p_eoFNB公定価格情報.get公定価格算定種別() = "01" Or p_eoFNB公定価格情報.get公定価格算定種別() = "03" Then
                                        p_eoFNB公定施設情報.set計算用パラメータ１(rowS.Item("KYUSHOKU_1_NISSU").ToString().Trim())
                                        '児童　物価高騰対応加算＿給食費002
                                        han_kasanJi = no821_児童_物価高騰対応加算＿給食費.児童_物価高騰対応加算＿給食費002(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_821)
                                    Else
                                        p_eoFNB公定施設情報.set計算用パラメータ１(rowS.Item("KAISHOYOUBI_23_SUT").ToString().Trim())
                                        '児童　物価高騰対応加算＿給食費003
                                        han_kasanJi = no821_児童_物価高騰対応加算＿給食費.児童_物価高騰対応加算＿給食費003(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_821)
                                    End If

                                    ' Whichever of the three routines ran, a 0 status appends the
                                    ' same 821 clone.
                                    If han_kasanJi = 0 Then
                                        'I_給食費分登録
                                        p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_821.Clone)
                                    End If
                                End If
                            End If
                        End If

                        '物価高騰対応加算（光熱水費）
                        If strHENSU_SBT = "822" Then
                            ' Follows the same enabling rule as 821 up to its third later window.
                            ' No later window re-enables 822, so any base date after that window
                            ' is cleared.
                            Dim bunkanjoutaiFlg As String = "1"
                            If rowD("BUKKAKOTO_KSN").ToString().Trim() = "1" Then
                                bunkanjoutaiFlg = "1"
                            Else
                                bunkanjoutaiFlg = "0"
                            End If

                            If bunkanjoutaiFlg = "1" Then
                                If iKijunDT < "2022/10/01" OrElse "2023/03/01" < iKijunDT Then
                                    If iKijunDT < "2022/10/01" Then
                                        bunkanjoutaiFlg = "0"
                                    ElseIf iKijunDT >= "2023/4/01" AndAlso iKijunDT <= "2023/09/01" Then
                                        bunkanjoutaiFlg = "1"
                                    ElseIf iKijunDT >= "2023/10/01" AndAlso iKijunDT <= "2024/03/01" AndAlso strShinKyuuTanka = "2" Then
                                        bunkanjoutaiFlg = "0"
                                    ElseIf iKijunDT >= "2023/10/01" AndAlso iKijunDT <= "2024/03/01" AndAlso strShinKyuuTanka = "1" Then
                                        If IsBukkakotoAri <> "1" OrElse (iKijunDT = "2024/02/01" AndAlso iSEIKYU_SBT = 1) Then
                                            bunkanjoutaiFlg = "0"
                                        Else
                                            bunkanjoutaiFlg = "1"
                                        End If
                                    Else
                                        bunkanjoutaiFlg = "0"
                                    End If
                                End If
                            End If

                            If bunkanjoutaiFlg = "1" Then
                                If wMODE <> "3" Then
                                    'p_EOSYORI_JOKENのコピーを作成する
                                    Dim p_KOUTEI_JOKEN_822 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                    p_KOUTEI_JOKEN_822 = p_EOSYORI_JOKEN.Clone
                                    Dim rowsHen_822 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                    If rowsHen_822.Length <> 0 Then

                                        p_HENSU_SBT = rowsHen_822(0)(0).ToString().Trim()
                                        p_KAKE1 = rowsHen_822(0)(1).ToString().Trim()
                                        p_KAKE2 = rowsHen_822(0)(2).ToString().Trim()
                                    Else
                                        p_HENSU_SBT = ""
                                        p_KAKE1 = ""
                                        p_KAKE2 = ""
                                    End If

                                    '市助成単価取得
                                    If p_HENSU_SBT <> "" Then
                                        With p_KOUTEI_JOKEN_822
                                            .set画面入力値１(p_KAKE1)
                                            .set画面入力値２(p_KAKE2)
                                        End With
                                    End If

                                    ' One rounding digit, as for 821, and a single routine for
                                    ' every calculation kind.
                                    p_eoFNB公定施設情報.set端数処理桁数(1)
                                    p_eoFNB公定施設情報.set端数処理方法(2)
                                    '保育単価取得処理実行  '物価高騰対応加算_光熱水費001
                                    han_kasanJi = no822_児童_物価高騰対応加算＿光熱費.児童_物価高騰対応加算＿光熱費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_822)
                                    If han_kasanJi = 0 Then

                                        'I_光熱費分登録
                                        p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_822.Clone)

                                    End If
                                End If
                            End If
                        End If


                        '2014/03/24 追加 尿検査
                        If strHENSU_SBT = "823" Then
                            Dim chk_823_014 As Integer
                            Dim p_KOUTEI_KIGOU As String
                            Dim p_ThisMonth2 As Integer

                            chk_823_014 = 0

                            ' YOBI_06 equal to "1" blocks 823, and only kinds "01" and "03"
                            ' qualify. Among those, month 4 always counts and any other month
                            ' counts only in the child's entry month, as for 817.
                            If rowJ("YOBI_06").ToString().Trim() <> "1" Then
                                p_KOUTEI_KIGOU = p_eoFNB公定価格情報.get公定価格算定種別()
                                If p_KOUTEI_KIGOU = "01" OrElse p_KOUTEI_KIGOU = "03" Then
                                    p_ThisMonth2 = iKijunDT.Month

                                    Select Case p_ThisMonth2
                                        Case 4
                                            Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                            Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                            If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                                chk_823_014 = 1
                                            Else
                                                chk_823_014 = 1
                                            End If
                                        Case 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3
                                            Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                            Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                            If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                                chk_823_014 = 1
                                            End If
                                        Case Else
                                            chk_823_014 = 0
                                    End Select
                                Else
                                    chk_823_014 = 0
                                End If
                            End If

                            ' A qualifying 823 clone is priced unless wMODE is "3"; otherwise the
                            ' fallback decides.
                            If chk_823_014 = 1 Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_823 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_823 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_823 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_823.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_823(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_823(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_823(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_823
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行  '園児健康安全事業費_尿検査001
                                    han_kasanJi = no823_児童_園児健康安全事業費_尿検査.児童_園児健康安全事業費_尿検査001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_823)
                                End If

                                If han_kasanJi = 0 Then

                                    'I_尿検査費分登録
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_823.Clone)

                                End If
                            End If
                        End If

                        '2014/03/24 追加 検便
                        If strHENSU_SBT = "824" Then
                            Dim chk_824_014 As Integer
                            Dim p_KOUTEI_KIGOU As String
                            Dim p_ThisMonth2 As Integer

                            chk_824_014 = 0

                            ' Type 824 reads YOBI_04, the same flag as 816, so one value controls
                            ' both. It accepts only kinds "01" and "03". Its month rule matches
                            ' 816: month 4 always, months 5 to 8 only in the entry month, and
                            ' months 9 to 3 never.
                            If rowJ("YOBI_04").ToString().Trim() <> "1" Then
                                p_KOUTEI_KIGOU = p_eoFNB公定価格情報.get公定価格算定種別()
                                If p_KOUTEI_KIGOU = "01" OrElse p_KOUTEI_KIGOU = "03" Then
                                    p_ThisMonth2 = iKijunDT.Month

                                    Select Case p_ThisMonth2
                                        Case 4
                                            Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                            Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                            If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                                chk_824_014 = 1
                                            Else
                                                chk_824_014 = 1
                                            End If
                                        Case 5, 6, 7, 8
                                            Dim ThisMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Year
                                            Dim NyushoMonth As Integer = CDate(rowJ("NYUSHO_DATE").ToString().Trim()).Month
                                            If ThisMonth = iKijunDT.Year And NyushoMonth = iKijunDT.Month Then
                                                chk_824_014 = 1
                                            End If
                                        Case Else
                                            chk_824_014 = 0
                                    End Select
                                Else
                                    chk_824_014 = 0
                                End If
                            End If

                            ' A qualifying 824 clone is priced and appended on a 0 status, the
                            ' same as 823.
                            If chk_824_014 = 1 Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_824 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_824 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_824 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_824.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_824(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_824(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_824(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_824
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                If wMODE <> "3" Then
                                    '保育単価取得処理実行  '園児健康安全事業費_ぎょう虫001
                                    han_kasanJi = no824_児童_園児健康安全事業費_ぎょう虫.児童_園児健康安全事業費_ぎょう虫001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_824)
                                End If

                                If han_kasanJi = 0 Then

                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_824.Clone)

                                End If
                            End If
                        End If

                        '2014/03/24 追加 家庭的保育支援加算
                        If strHENSU_SBT = "830" Then
                            'p_EOSYORI_JOKENのコピーを作成する
                            Dim p_KOUTEI_JOKEN_830 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                            p_KOUTEI_JOKEN_830 = p_EOSYORI_JOKEN.Clone
                            Dim rowsHen_830 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                            If rowsHen_830.Length <> 0 Then

                                p_HENSU_SBT = rowsHen_830(0)(0).ToString().Trim()
                                p_KAKE1 = rowsHen_830(0)(1).ToString().Trim()
                                p_KAKE2 = rowsHen_830(0)(2).ToString().Trim()
                            Else
                                p_HENSU_SBT = ""
                                p_KAKE1 = ""
                                p_KAKE2 = ""
                            End If

                            '市助成単価取得
                            If p_HENSU_SBT <> "" Then
                                With p_KOUTEI_JOKEN_830
                                    .set画面入力値１(p_KAKE1)
                                    .set画面入力値２(p_KAKE2)
                                End With
                            End If

                            p_eoFNB公定施設情報.set端数処理桁数(2)
                            p_eoFNB公定施設情報.set端数処理方法(2)
                            ' Parameter 1 is the 定員数 read from the same facility object, so the
                            ' routine receives the capacity through that slot.
                            p_eoFNB公定施設情報.set計算用パラメータ１(p_eoFNB公定施設情報.get定員数())

                            If wMODE <> "3" Then
                                '保育単価取得処理実行  '家庭的保育支援加算001
                                han_kasanJi = no830_児童_家庭的保育支援加算.児童_家庭的保育支援加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_830)
                            End If

                            If han_kasanJi = 0 Then

                                'I_家庭的保育支援加算登録
                                p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_830.Clone)

                            End If
                        End If

                        '2014/03/24 追加 補足給付給食費
                        If strHENSU_SBT = "831" Then
                            ' Type 831 needs SHIGAIJIDOU_FLG equal to 0 (the trimmed text is
                            ' compared numerically under Option Strict Off), NINTEI_KBN "1" and
                            ' FUTAN_KBN "01", "21" or "48". Its routine runs regardless of wMODE.
                            If rowJ("SHIGAIJIDOU_FLG").ToString().Trim() = 0 And rowJ("NINTEI_KBN").ToString().Trim() = "1" And (rowJ("FUTAN_KBN").ToString().Trim() = "01" Or rowJ("FUTAN_KBN").ToString().Trim() = "21" Or rowJ("FUTAN_KBN").ToString().Trim() = "48") Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_831 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_831 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_831 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_831.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_831(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_831(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_831(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_831
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)


                                '保育単価取得処理実行 '補足給付　給食費
                                han_kasanJi = no831_児童_補足給付_給食費.児童_補足給付_給食費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_831)

                                If han_kasanJi = 0 Then

                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_831.Clone)

                                End If
                            End If
                        End If


                        '2014/03/24 追加 教材費
                        If strHENSU_SBT = "832" Then
                            ' Type 832 accepts the children 831 accepts, plus those whose
                            ' NINTEI_KBN is not "1" and whose FUTAN_KBN_KUNI is "01".
                            ' SHIGAIJIDOU_FLG must be 0 in both cases, and wMODE is not checked.
                            If rowJ("SHIGAIJIDOU_FLG").ToString().Trim() = 0 AndAlso ((rowJ("NINTEI_KBN").ToString().Trim() = "1" And (rowJ("FUTAN_KBN").ToString().Trim() = "01" Or rowJ("FUTAN_KBN").ToString().Trim() = "21" Or rowJ("FUTAN_KBN").ToString().Trim() = "48")) Or (rowJ("NINTEI_KBN").ToString().Trim() <> "1" And rowJ("FUTAN_KBN_KUNI").ToString().Trim() = "01")) Then
                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_832 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_832 = p_EOSYORI_JOKEN.Clone
                                Dim rowsHen_832 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_832.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_832(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_832(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_832(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_832
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                p_eoFNB公定施設情報.set端数処理桁数(2)
                                p_eoFNB公定施設情報.set端数処理方法(2)

                                '保育単価取得処理実行 '補足給付　教材費
                                han_kasanJi = no832_児童_補足給付_教材費行事費.児童_補足給付_教材費行事費001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_832)

                                If han_kasanJi = 0 Then

                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_832.Clone)

                                End If
                            End If
                        End If

                        If strHENSU_SBT = "834" Then
                            ' Type 834 requires EISEIKANRI_KSN "1", a base date on or after the
                            ' start literal, wMODE exactly "1", SHIGAIJIDOU_FLG 0 and NINTEI_KBN
                            ' "3". Rounding is not reset here, so the routine sees whatever the
                            ' previous call left on the facility object.
                            If rowD("EISEIKANRI_KSN").ToString().Trim() = "1" AndAlso
                                iKijunDT >= "2023/04/01" AndAlso
                                    wMODE = "1" AndAlso
                                    rowJ("SHIGAIJIDOU_FLG").ToString().Trim() = 0 AndAlso
                                    rowJ("NINTEI_KBN").ToString().Trim() = "3" Then

                                'p_EOSYORI_JOKENのコピーを作成する
                                Dim p_KOUTEI_JOKEN_834 As 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho = New 請求ソフト.単価取得ロジック.eo.ShiJoseiJoho
                                p_KOUTEI_JOKEN_834 = p_EOSYORI_JOKEN.Clone

                                Dim rowsHen_834 As DataRow() = iParam.Select("保育所変数種別='" & strHENSU_SBT & "'")
                                If rowsHen_834.Length <> 0 Then

                                    p_HENSU_SBT = rowsHen_834(0)(0).ToString().Trim()
                                    p_KAKE1 = rowsHen_834(0)(1).ToString().Trim()
                                    p_KAKE2 = rowsHen_834(0)(2).ToString().Trim()
                                Else
                                    p_HENSU_SBT = ""
                                    p_KAKE1 = ""
                                    p_KAKE2 = ""
                                End If

                                '市助成単価取得
                                If p_HENSU_SBT <> "" Then
                                    With p_KOUTEI_JOKEN_834
                                        .set画面入力値１(p_KAKE1)
                                        .set画面入力値２(p_KAKE2)
                                    End With
                                End If

                                '保育単価取得処理実行 '衛生管理費加算
                                han_kasanJi = no834_児童_衛生管理加算.児童_衛生管理加算001(iKijunDT, p_eoFNB公定施設情報, p_eoFNB公定価格情報, p_KOUTEI_JOKEN_834)

                                If han_kasanJi = 0 Then
                                    p_listEOFNB市助成児童情報.Add(p_KOUTEI_JOKEN_834.Clone)
                                End If

                            End If
                        End If

                        ' A non-zero status reaches here: -9 when no branch priced this type, or
                        ' the status of the routine that ran. The latest edition is searched for a
                        ' detail line coded as type, the facility object's calculation kind and
                        ' "00", and the template is appended if such a line is found.
                        If han_kasanJi <> 0 Then
                            Dim iHanNo As Integer = 0
                            Dim strSEIKYUCD As String = strHENSU_SBT & p_eoFNB公定施設情報.get公定価格算定種別 & "00"
                            Dim wGENGAKU_F_YEN As Long = 0
                            請求明細.Get_Max_HAN_NO_JIDOU_COPYMOTO(iKijunDT, i_SHISETSU_NO, i_NINTEISHO_NO, 0, iHanNo)
                            If 請求明細.Get_t_seikyum_js_code_SEIKYUCD(iKijunDT, i_SHISETSU_NO, i_NINTEISHO_NO,
                                                                    iHanNo, strSEIKYUCD, wGENGAKU_F_YEN, wGENGAKU_F_YEN, wGENGAKU_F_YEN) = True Then
                                ' The template appended here has zero amounts and blank results,
                                ' so it carries no new price.
                                p_listEOFNB市助成児童情報.Add(p_EOSYORI_JOKEN.Clone)
                            End If
                        End If

                    End If
                End If
            End If

        Next

        ' Reaching the end returns 0 even when pricing routines returned non-zero statuses; those
        ' statuses only change which records were appended.
        LogClass.OutDebugLog("市助成児童情報編集 終了/ 0", "")
        Return 0


    End Function

End Module
