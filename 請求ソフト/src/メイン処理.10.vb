' Builds the municipal subsidy (市助成) billing rows for one facility and one child certificate at a
' reference date, and appends them to oDataTable. Both functions load facility and child master
' data and stop with -1 when a lookup fails or finds no rows. They then fill the 公定施設情報 object
' from fixed columns of the first iParam row and run FNB公定施設情報編集市助成用 and FNB公定価格情報編集１市助成用 before
' the subsidy calculation, which consumes the objects those two fill. The facility version adjusts
' each item's flags and values by variable type, can replace them with existing billing detail
' values, and for iSEIKYU_SBT 2 adds a 899 correction row. The child version writes the calculated
' items as they are.
Imports Npgsql
Imports System
Imports Ionic.Zip
Imports System.Reflection
Imports 請求ソフト.Module1
Imports 請求ソフト.共通関数

Partial Module メイン処理
    '*****************************************************************************
    '機能: 市助成用施設データ作成
    '
    '返り値: 0=正常終了
    '
    '引数:input  iKijunDT - 処理基準日    
    '            iShisetsu_No - 施設_No    
    '            iNinteisho_No - 認定証_No    
    '*****************************************************************************
    Public Function 市助成_施設データ作成(
                    ByVal iSEIKYU_SBT As Integer,
                    ByVal iKijunDT As Date, _
                    ByVal iShisetsu_No As String, _
                    ByVal iNinteisho_No As String, _
                    ByVal iHan_No As String, _
                    ByVal i公定価格算定種別 As String,
                    ByRef oDataTable As DataTable, _
                    ByRef iParam As DataTable _
                    ) As String

        LogClass.OutDebugLog("市助成_施設データ作成 開始", "")


        '公定価格情報
        Dim lstEOFNBKoteiKakakuJoho As New List(Of 単価取得ロジック.eo.EOFNBKoteiKakakuJoho)
        '公定施設情報
        Dim lstEOFNBKoteiShisetsuJoho As New List(Of 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho)
        '事業所情報(処遇改善等、減免、特定加算等)
        Dim lstShiJoseiJoho As New List(Of 単価取得ロジック.eo.ShiJoseiJoho)
        '市助成情報
        Dim lstShiJoseiJohoTyokka As New List(Of 単価取得ロジック.eo.ShiJoseiJoho)

        lstEOFNBKoteiKakakuJoho.Clear()
        lstEOFNBKoteiShisetsuJoho.Clear()
        lstShiJoseiJoho.Clear()

        ' Work objects that the editing calls below fill and hand on to each other;
        ' EOFZJigyoYokenJohou1, EOFNBKoteiShisetsuJoho and myEOFNBKoteiKakakuJoho2 pass through
        ' more than one call.
        Dim EOFZJigyoYokenJohou1 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim EOFZJigyoYokenJohou2 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim EOFNBKoteiShisetsuJoho As New 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho
        Dim myEOFNBKoteiKakakuJoho2 As New 単価取得ロジック.eo.EOFNBKoteiKakakuJoho
        '施設情報取得(契約日使用)
        Dim dsShisetsuInfo As New DataSet
        ' Get_SHISETSU_Info fills two facility datasets, and later code reads row 0 of the first
        ' table of each.
        Dim dsShisetsuInfoJiki As New DataSet
        Dim dsJidouInfoJiki As New DataSet
        '施設基本情報取得(契約日使用)
        If (マスタ事業所情報.Get_SHISETSU_Info(iKijunDT, iShisetsu_No, dsShisetsuInfo, dsShisetsuInfoJiki) = False) Then
            Return CInt(-1)
        End If
        ' Zero rows ends with -1, because the code below reads Rows(0) of these tables without
        ' further checks.
        If (dsShisetsuInfo.Tables(0).Rows.Count() <= 0) Then
            LogClass.OutDebugLog("市助成_施設データ作成 終了/ -1", "")
            Return -1 '０件なら、エラー終了。
        End If
        If (dsShisetsuInfoJiki.Tables(0).Rows.Count() <= 0) Then
            LogClass.OutDebugLog("市助成_施設データ作成 終了/ -1", "")
            Return -1 '０件なら、エラー終了。
        End If

        ' The facility number read from the master, not the iShisetsu_No argument, is used for the
        ' child lookup and for the first column of every output row.
        Dim strShisetsu_No As String = dsShisetsuInfo.Tables(0).Rows(0)("SHISETSU_NO")
        Dim strShisetsu_SBT As String = dsShisetsuInfo.Tables(0).Rows(0)("SHISETSU_SBT")

        If (マスタ児童情報.Get_JIDOU_Info(iKijunDT, strShisetsu_No, iNinteisho_No, dsJidouInfoJiki) = False) Then
            LogClass.OutDebugLog("市助成_施設データ作成 終了/ -1", "")
            Return -1
        End If

        If (dsJidouInfoJiki.Tables(0).Rows.Count() <= 0) Then
            LogClass.OutDebugLog("市助成_施設データ作成 終了/ -1", "")
            Return -1 '０件なら、エラー終了。
        End If

        Dim strNINTEISHO_NO = dsJidouInfoJiki.Tables(0).Rows(0)("NINTEISHO_NO").ToString.Trim
        Dim strNINTEI_KBN = dsJidouInfoJiki.Tables(0).Rows(0)("NINTEI_KBN").ToString.Trim

        Dim shisetsu_Info As DataRow = dsShisetsuInfo.Tables(0).Rows(0)
        Dim jIni_Info As DataRow = dsShisetsuInfoJiki.Tables(0).Rows(0)
        Dim jYear As Integer
        ' Fiscal year that starts in April: a reference date of 2024-03-15 gives jYear 2023, and
        ' 2024-04-01 gives 2024.
        If iKijunDT.Month < 4 Then
            jYear = iKijunDT.Year - 1
        Else
            jYear = iKijunDT.Year
        End If

        ' Stays empty when the facility type falls into Case Else, so every row written afterwards
        ' then carries an empty price calculation type.
        Dim 保育所送信用公定価格算定種別 As String = ""

        Dim shisetsu_Type As String = shisetsu_Info("SHISETSU_TYPE").ToString.Trim
        ' Facility types 03 to 06 take the caller's i公定価格算定種別, type 12 takes the trimmed
        ' SHISETSU_TYPE, and the other listed types map to a fixed code, e.g. 01 gives 02.
        Select Case strShisetsu_SBT

            Case "01" '【保育所】
                '公定価格算定種別は02
                保育所送信用公定価格算定種別 = "02"
            Case "02" '【幼稚園】
                '公定価格算定種別は01
                保育所送信用公定価格算定種別 = "01"
            Case "03", "04", "05", "06" '【小規模】【地域型】
                '公定価格算定種別は引数で指定されたもの
                保育所送信用公定価格算定種別 = i公定価格算定種別
            Case "07" '【保育所型認定こども園】
                '公定価格算定種別は06
                保育所送信用公定価格算定種別 = "06"

            Case "08" '
                '公定価格算定種別は07
                保育所送信用公定価格算定種別 = "07"

            Case "09" '
                '公定価格算定種別は08
                保育所送信用公定価格算定種別 = "08"

            Case "10" 'ブロックタイプ1
                '公定価格算定種別は05
                保育所送信用公定価格算定種別 = "05"
            Case "11" 'ブロックタイプ2
                '公定価格算定種別は12
                保育所送信用公定価格算定種別 = "12"

            Case "12" 'タイプが来ている
                保育所送信用公定価格算定種別 = shisetsu_Type
            Case Else
                '支援給付に該当する事業所ではない。

        End Select

        ' iParam must hold at least one row, and columns 5 to 9 of row 0 are read by position, so
        ' their order must not change; a non-numeric value in column 5 sets the meal days to 0.
        EOFNBKoteiShisetsuJoho.set給食実施日数(If(IsNumeric(iParam.Rows(0)(5)), iParam.Rows(0)(5), 0L)) '20241101追加
        EOFNBKoteiShisetsuJoho.set土曜閉所日数区分(iParam.Rows(0)(6).ToString)
        EOFNBKoteiShisetsuJoho.set栄養士の配置等の形態(iParam.Rows(0)(7).ToString)
        EOFNBKoteiShisetsuJoho.set衛生管理加算の初日児童数(iParam.Rows(0)(8).ToString)
        EOFNBKoteiShisetsuJoho.set地域活動事業費実費(iParam.Rows(0)(9))
        'FNB公定施設情報編集市助成用を呼び出して引き渡します。
        FNB公定施設情報編集市助成用(iKijunDT, _
                                        iShisetsu_No, _
                                iNinteisho_No, _
                                       dsShisetsuInfo, _
                                       dsShisetsuInfoJiki, _
                                       dsJidouInfoJiki, _
                                       EOFZJigyoYokenJohou1, _
                                       EOFNBKoteiShisetsuJoho, _
                                       i公定価格算定種別)

        ' This is set after FNB公定施設情報編集市助成用 has run with the caller's type, so the mapped type is
        ' what the price editing and the subsidy editing below see.
        EOFNBKoteiShisetsuJoho.set公定価格算定種別(保育所送信用公定価格算定種別)
        lstEOFNBKoteiShisetsuJoho.Add(EOFNBKoteiShisetsuJoho.Clone()) 'clone()を使用してパラメーターを引き渡し

        ' Fills myEOFNBKoteiKakakuJoho2 from the facility object, which by now holds the mapped
        ' calculation type.
        FNB公定価格情報編集１市助成用(iKijunDT, _
                                                     iShisetsu_No, _
                                             iNinteisho_No, _
                                                    dsShisetsuInfo, _
                                                    dsShisetsuInfoJiki, _
                                                    dsJidouInfoJiki, _
                                                    EOFZJigyoYokenJohou1, _
                                                    EOFZJigyoYokenJohou2, _
                                                    EOFNBKoteiShisetsuJoho, _
                                                    myEOFNBKoteiKakakuJoho2)

        'FNB市助成施設情報編集へ渡します。
        lstShiJoseiJohoTyokka.Clear()

        ' Produces the subsidy items in lstShiJoseiJohoTyokka, which was cleared just before,
        ' using the facility and price objects filled above and the iParam settings.
        FNB市助成施設情報編集(iSEIKYU_SBT, _
                                iKijunDT, _
                                iShisetsu_No, _
                                iNinteisho_No, _
                                iHan_No, _
                                dsShisetsuInfo, _
                                dsShisetsuInfoJiki, _
                                dsJidouInfoJiki, _
                                EOFNBKoteiShisetsuJoho, _
                                myEOFNBKoteiKakakuJoho2, _
                                lstShiJoseiJohoTyokka, _
                                iParam)

        ' The loop below works on the Clone results in lstShiJoseiJoho rather than on the list
        ' that FNB市助成施設情報編集 filled.
        lstEOFNBKoteiKakakuJoho.Add(myEOFNBKoteiKakakuJoho2.Clone()) 'clone()を使用してパラメーターを引き渡し
        For i As Integer = 0 To lstShiJoseiJohoTyokka.Count - 1
            lstShiJoseiJoho.Add(lstShiJoseiJohoTyokka(i).Clone())
        Next

        For Each lvShiJoseiJoho As 単価取得ロジック.eo.ShiJoseiJoho In lstShiJoseiJoho

            ' Billing code is variable type + calculation type + "00", e.g. "852" & "02" & "00"
            ' gives "8520200".
            Dim strseikyusaki_code = lvShiJoseiJoho.get保育所変数種別() & lvShiJoseiJoho.get公定価格算定種別() & "00"
            Dim strKasanmei = lvShiJoseiJoho.get加算名()
            Dim strkasan_sbt = "08"
            Dim strtanka = lvShiJoseiJoho.get結果単価().Trim
            Dim strsuryou = lvShiJoseiJoho.get結果数量().Trim
            Dim strkasanGaku As String = lvShiJoseiJoho.get加算額()
            ' The target flag set in this Select decides which of quantity, price and amount the
            ' billing detail lookup below may replace; it stays "0" for variable types not listed.
            Dim strtaisho_flg As String = "0"
            Select Case lvShiJoseiJoho.get保育所変数種別()

                Case "852", "853", "854", "855", "856", "857", "859", "860", "861", "864", "881"
                    strtaisho_flg = "1" '対象児童数の時、数量なしの場合、金額にかかわらず表示する
                    ' When the item amount is zero the quantity is sent as 0, while the flag still
                    ' makes the row show.
                    If strkasanGaku = 0 Then
                        strsuryou = 0 '2023 保留->対象者0の時、0を送信（２→０に）
                    End If

                ' For 863 the flag becomes 1 when the calculation type is 06, 07, 09 or 10, or
                ' when strShinKyuuTanka is "2"; otherwise it stays 0.
                Case "863" '減額 契約児童数（処遇改善等加算（早契－）
                    Select Case EOFNBKoteiShisetsuJoho.get公定価格算定種別()
                        Case "06", "07", "09", "10"

                            strtaisho_flg = "1"

                            If strkasanGaku = 0 Then
                                strsuryou = 0
                            End If

                    End Select

                    If strShinKyuuTanka = "2" Then '旧
                        strtaisho_flg = "1"

                        If strkasanGaku = 0 Then
                            strsuryou = 0
                        End If

                    End If
                ' In both branches the result is the same: flag 1, and quantity 0 when the amount
                ' is zero.
                Case "858" '延長児童数（延長＋延長２）
                    If EOFNBKoteiShisetsuJoho.get公定価格算定種別() = "03" Then

                        strtaisho_flg = "1"

                        If strkasanGaku = 0 Then
                            strsuryou = 0
                        End If

                    Else
                        strtaisho_flg = "1"

                        If strkasanGaku = 0 Then
                            strsuryou = 0
                        End If
                    End If
                ' These types use flag 3, so price, quantity and amount may all be replaced below,
                ' and the displayed price comes from 根拠内容０５ instead of the result price.
                Case "873", "874", "875", "876", "918", "919", "920", "921", "922", "923",
                     "924", "925", "926", "927", "928", "929", "930", "931", "932", "933", "934"
                    strtaisho_flg = "3"
                    strtanka = lvShiJoseiJoho.get根拠内容０５().Trim

                ' For 870 the flag is set only for calculation type 11 or strShinKyuuTanka "2";
                ' otherwise the row keeps flag 0 and is not overwritten.
                Case "870"
                    If EOFNBKoteiShisetsuJoho.get公定価格算定種別() = "11" OrElse
                        strShinKyuuTanka = "2" Then '旧

                        strtaisho_flg = "1"
                        If strkasanGaku = 0 Then
                            strsuryou = 0 '2023 保留->対象者0の時、0を送信（２→０に）
                        End If
                    End If

            End Select

            ' The basis flag marks rows whose amount is taken from the billing detail below
            ' whatever the target flag is; the cases also choose where the sent amount comes from.
            Dim strkonkyo_no = "0"
            Select Case lvShiJoseiJoho.get保育所変数種別()

                Case "871" 'がある場合は、単価起動で送信する。
                    strkonkyo_no = "1"
                    strkasanGaku = lvShiJoseiJoho.get画面入力値１().Trim()

                ' These types send price and quantity as 0 and the amount from 根拠内容０５, and keep
                ' basis flag 0.
                Case "872", "878", "850" 'がある場合は、単価起動で送信する。
                    strtanka = 0 'ゼロセット
                    strsuryou = 0 'ゼロセット
                    strkasanGaku = lvShiJoseiJoho.get根拠内容０５().Trim()

                Case "877" '支払い猶予額 追加 2021
                    strkonkyo_no = "1"
                    strtanka = 0 'ゼロセット
                    strsuryou = 0 'ゼロセット
                    strkasanGaku = lvShiJoseiJoho.get根拠内容０５().Trim()

                ' Only the basis flag changes for 879; price, quantity and amount keep the values
                ' chosen above.
                Case "879" '支払い猶予額 2024GO
                    strkonkyo_no = "1"

            End Select

            ' An empty result price resets both flags, overriding every case above, so the billing
            ' detail lookup below then changes nothing on this row.
            If lvShiJoseiJoho.get結果単価() = "" Then
                strtaisho_flg = "0" '対象者出力なし
                strkonkyo_no = "0" '根拠表示出力なし
            End If

            ' The string receives "1" through conversion of the integer 1.
            Dim strキロフラグ As String = 1
            ' Numeric copies of the raw item values go into the trailing columns; Val turns an
            ' empty or non-numeric string into 0. The quantity copy is taken from 結果数量, not from
            ' the adjusted strsuryou.
            Dim strtanka_value As String = Long.Parse(Val(lvShiJoseiJoho.get結果単価().Trim())) '単価
            Dim strShogu_tanka_value As String = Long.Parse(Val(lvShiJoseiJoho.get結果処遇改善等単価().Trim())) '処遇改善等単価
            Dim strkasan_ritsu_value As String = Long.Parse(Val(lvShiJoseiJoho.get結果加算率().Trim())) '加算率
            Dim strsuryou_value As String = Decimal.Parse(Val(lvShiJoseiJoho.get結果数量().Trim()))
            Dim strkasan_gaku_value As String = Decimal.Parse(Val(lvShiJoseiJoho.get根拠内容０５().Trim()))

            Dim hantei As String = ""
            ' Looks up this variable type in iParam; column 3 of the first matching row decides
            ' whether billing detail values are applied.
            Dim rows() As DataRow = iParam.Select("保育所変数種別='" & lvShiJoseiJoho.get保育所変数種別() & "'")
            If rows.Length <> 0 Then
                hantei = rows(0)(3).ToString.Trim()
            End If
            ' Without an iParam setting, 877 and 871 still apply billing detail values.
            If hantei = "" AndAlso (lvShiJoseiJoho.get保育所変数種別() = "877" Or lvShiJoseiJoho.get保育所変数種別() = "871") Then
                hantei = 1
            End If
            Dim seikyu_tanka As Long
            Dim seikyu_suryou As Decimal
            Dim seikyu_kasan_gaku As Long
            ' If a billing detail record is found for date, facility, Han_No and code, flag 1
            ' replaces quantity and amount, 2 price and amount, and 3 all three. For example, flag
            ' 1 with a stored quantity of 3 and amount of 15000 gives strsuryou "3" and
            ' strkasanGaku "15000", and the price stays as calculated.
            If hantei = "1" Then
                If 請求明細.Get_t_seikyum_ss_code_SEIKYUCD(iKijunDT, iShisetsu_No, iHan_No, strseikyusaki_code, seikyu_tanka, seikyu_suryou, seikyu_kasan_gaku) Then
                    Select Case strtaisho_flg
                        Case "0"
                        Case "1"
                            strsuryou = seikyu_suryou
                            strkasanGaku = seikyu_kasan_gaku
                        Case "2"
                            strtanka = seikyu_tanka
                            strkasanGaku = seikyu_kasan_gaku
                        Case "3"
                            strsuryou = seikyu_suryou
                            strtanka = seikyu_tanka
                            strkasanGaku = seikyu_kasan_gaku
                    End Select
                    If strkonkyo_no = "1" Then
                        strkasanGaku = seikyu_kasan_gaku
                    End If

                End If
            End If

            ' Val("") returns 0, so an empty quantity, price or amount is sent as "0".
            If strsuryou = "" Then
                strsuryou = Val(strsuryou)
            End If
            If strtanka = "" Then
                strtanka = Val(strtanka)
            End If
            If strkasanGaku = "" Then
                strkasanGaku = Val(strkasanGaku)
            End If

            ' Nineteen values, in the order the oDataTable columns expect; the child version adds
            ' its rows in the same order.
            oDataTable.Rows.Add(strShisetsu_No, strNINTEISHO_NO, strkasan_sbt, strseikyusaki_code, strKasanmei, strtanka,
                                             strsuryou, strkasanGaku, strtaisho_flg, strkonkyo_no, strキロフラグ, 保育所送信用公定価格算定種別, lvShiJoseiJoho.get根拠内容０５(), strtanka_value, strShogu_tanka_value, strkasan_ritsu_value, strsuryou_value, strkasan_gaku_value, lvShiJoseiJoho.get保育所変数種別())


        Next

        ' When iSEIKYU_SBT is 2, a correction row with code "899" & calculation type & "00" (e.g.
        ' "8990200") is added. Its amount comes from Get_t_seikyum_ss_code_HOSEI, and the row is
        ' added only when that call returns True.
        If iSEIKYU_SBT = 2 Then
            Dim strseikyusaki_code_Hosei = "899" & 保育所送信用公定価格算定種別 & "00"
            Dim strKasanmei_Hosei = FNコード.Get_FNコード_加算名(iKijunDT, "899")
            Dim strkasan_sbt_Hosei = "08"
            Dim strtanka_Hosei As String = 0
            Dim strsuryou_Hosei As String = 0
            Dim strkasanGaku_Hosei As String = 0
            Dim strtaisho_flg_Hosei As String = 0
            Dim strkonkyo_no_Hosei As String = 1
            Dim strkaItem_flg_Hosei As String = 1
            If 請求明細.Get_t_seikyum_ss_code_HOSEI(iKijunDT, strShisetsu_No, strseikyusaki_code_Hosei, strkasanGaku_Hosei) Then
                oDataTable.Rows.Add(strShisetsu_No, strNINTEISHO_NO, strkasan_sbt_Hosei, strseikyusaki_code_Hosei, strKasanmei_Hosei, strtanka_Hosei,
                                         strsuryou_Hosei, strkasanGaku_Hosei, strtaisho_flg_Hosei, strkonkyo_no_Hosei, strkaItem_flg_Hosei, 保育所送信用公定価格算定種別, "基本", "0", "0", "0", "0", "0", "899")
            End If
        End If

        LogClass.OutDebugLog("市助成_施設データ作成 終了/ 0", "")
        Return 0
    End Function

    '*****************************************************************************
    '機能: 市助成用児童データ作成
    '
    '返り値: 0=正常終了 -1=異常終了
    '
    '引数:input  iKijunDT - 処理基準日
    '            iShisetsu_No - 施設_No
    '            iNinteisho_No - 認定証_No
    '            i認定証番号 - 市内外区分（1:市内施設・市内児童、3:市内施設・市外児童）
    '*****************************************************************************
    Public Function 市助成_児童データ作成(
                    ByVal iSEIKYU_SBT As Integer,
                    ByVal iKijunDT As Date,
                    ByVal iShisetsu_No As String,
                    ByVal iNinteisho_No As String,
                    ByVal iHan_No As String,
                    ByRef oDataTable As DataTable,
                    ByRef iParam As DataTable,
                    ByVal i認定証番号 As String
                    ) As String

        LogClass.OutDebugLog("市助成_児童データ作成 開始：" & i認定証番号, "")

        Dim dsShisetsuInfo As New DataSet
        Dim dsShisetsuInfoJiki As New DataSet
        Dim dsJidouInfoJiki As New DataSet
        '施設・児童が取得できなければエラー終了
        If マスタ事業所情報.Get_SHISETSU_Info(iKijunDT, iShisetsu_No, dsShisetsuInfo, dsShisetsuInfoJiki) = False OrElse
           dsShisetsuInfo.Tables(0).Rows.Count() <= 0 OrElse dsShisetsuInfoJiki.Tables(0).Rows.Count() <= 0 OrElse
           マスタ児童情報.Get_JIDOU_Info(iKijunDT, iShisetsu_No, iNinteisho_No, dsJidouInfoJiki) = False OrElse
           dsJidouInfoJiki.Tables(0).Rows.Count() <= 0 Then
            ' OrElse stops at the first failing condition, so no Rows(0) is read and the child
            ' lookup is not run after a facility lookup that failed or came back empty.
            LogClass.OutDebugLog("市助成_児童データ作成 終了/ -1", "")
            Return -1
        End If

        Dim strShisetsu_No As String = dsShisetsuInfo.Tables(0).Rows(0)("SHISETSU_NO")
        Dim strNINTEISHO_NO As String = dsJidouInfoJiki.Tables(0).Rows(0)("NINTEISHO_NO").ToString.Trim

        Dim EOFZJigyoYokenJohou1 As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim EOFNBKoteiShisetsuJoho As New 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho
        Dim myEOFNBKoteiKakakuJoho2 As New 単価取得ロジック.eo.EOFNBKoteiKakakuJoho
        ' Takes the same positional iParam columns 5 to 9 as the facility version, so the same
        ' column order is required.
        EOFNBKoteiShisetsuJoho.set給食実施日数(If(IsNumeric(iParam.Rows(0)(5)), iParam.Rows(0)(5), 0L))
        EOFNBKoteiShisetsuJoho.set土曜閉所日数区分(iParam.Rows(0)(6).ToString)
        EOFNBKoteiShisetsuJoho.set栄養士の配置等の形態(iParam.Rows(0)(7).ToString)
        EOFNBKoteiShisetsuJoho.set衛生管理加算の初日児童数(iParam.Rows(0)(8).ToString)
        EOFNBKoteiShisetsuJoho.set地域活動事業費実費(iParam.Rows(0)(9))
        ' No calculation type argument and no facility-type mapping here; each output row takes
        ' its calculation type from its own subsidy item.
        FNB公定施設情報編集市助成用(iKijunDT, iShisetsu_No, iNinteisho_No, dsShisetsuInfo, dsShisetsuInfoJiki, dsJidouInfoJiki, EOFZJigyoYokenJohou1, EOFNBKoteiShisetsuJoho)
        ' The second EOFZJigyoYokenJohou is a new object that is not kept after this call.
        FNB公定価格情報編集１市助成用(iKijunDT, iShisetsu_No, iNinteisho_No, dsShisetsuInfo, dsShisetsuInfoJiki, dsJidouInfoJiki,
                                   EOFZJigyoYokenJohou1, New 単価取得ロジック.eo.EOFZJigyoYokenJohou, EOFNBKoteiShisetsuJoho, myEOFNBKoteiKakakuJoho2)

        'FNB市助成児童情報編集で児童の市助成項目を算定する
        Dim lstShiJoseiJoho As New List(Of 単価取得ロジック.eo.ShiJoseiJoho)
        ' A -1 from FNB市助成児童情報編集 ends with -1 before this call has added any row to oDataTable.
        If FNB市助成児童情報編集(iSEIKYU_SBT, iKijunDT, iShisetsu_No, iNinteisho_No, iHan_No, dsShisetsuInfo, dsShisetsuInfoJiki, dsJidouInfoJiki,
                                EOFNBKoteiShisetsuJoho, myEOFNBKoteiKakakuJoho2, lstShiJoseiJoho, iParam) = -1 Then
            LogClass.OutDebugLog("市助成_児童データ作成 終了/ -1", "")
            Return -1
        End If

        '項目ごとに上乗せ（給付種別 08）の行を出力する。請求コードは 変数種別＋公定価格算定種別＋"00"
        For Each lvShiJoseiJoho As 単価取得ロジック.eo.ShiJoseiJoho In lstShiJoseiJoho
            ' Same code rule as the facility rows, but built from the item's own calculation type,
            ' e.g. "852" & "06" & "00" gives "8520600".
            Dim strseikyusaki_code As String = lvShiJoseiJoho.get保育所変数種別() & lvShiJoseiJoho.get公定価格算定種別() & "00"
            ' Child rows use fixed target and basis flags "0" and a キロ flag of "1". No billing
            ' detail replacement or zero-quantity adjustment is applied, and price and quantity go
            ' through Val, so empty strings are sent as 0.
            oDataTable.Rows.Add(strShisetsu_No, strNINTEISHO_NO, KYUHU_SONOTA, strseikyusaki_code, lvShiJoseiJoho.get加算名(),
                                Val(lvShiJoseiJoho.get結果単価()), Val(lvShiJoseiJoho.get結果数量()), lvShiJoseiJoho.get加算額(), "0", "0", "1",
                                lvShiJoseiJoho.get公定価格算定種別(), lvShiJoseiJoho.get根拠内容０５(),
                                Long.Parse(Val(lvShiJoseiJoho.get結果単価())), Long.Parse(Val(lvShiJoseiJoho.get結果処遇改善等単価())),
                                Long.Parse(Val(lvShiJoseiJoho.get結果加算率())), Decimal.Parse(Val(lvShiJoseiJoho.get結果数量())),
                                Decimal.Parse(Val(lvShiJoseiJoho.get根拠内容０５())), lvShiJoseiJoho.get保育所変数種別())
        Next

        LogClass.OutDebugLog("市助成_児童データ作成 終了/ 0", "")
        Return 0
    End Function
End Module
