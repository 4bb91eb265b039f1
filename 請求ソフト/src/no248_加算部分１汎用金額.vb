' Computes a 加算部分１ amount in four variants. Each is a fixed 項目０１ amount plus a 処遇改善等 part equal to
' the 項目０２ price times a rate; the total is rounded by 端数計算.加算調整額端数処理２ and written into the 加算１
' object passed ByRef. 001 and 003 look up code "248" keyed by 保育所変数種別, while 002 and 004 look up
' "263" and also pass 年齢区分 and 年齢調整区分. 001 and 002 multiply by the Integer 加算率 alone. 003 and 004
' add 項目０３/100 to a Decimal rate, with 003 converting the product by CLng and 004 by Math.Floor.
' Each returns -1 as soon as 単価取得.j does, otherwise 0.
Imports System.Net.Mail
Imports Npgsql
Imports NpgsqlTypes
Imports System.Drawing.Printing


Imports 請求ソフト.単価取得ロジック
Imports Ionic.Zip


#Region "加算部分１汎用ロジック"

''' <summary>
''' The four functions share no state; each reads the 施設 object and writes only the 加算１ object it is
''' given.
''' </summary>
Module no248_加算部分１汎用金額

    ''' <summary>加算部分１汎用メソッド001</summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">EOFNBKoteiShisetsuJoho</param>
    ''' <param name="p_eoFNB公定価格情報">EOFNBKoteiKakakuJoho</param>
    ''' <param name="p_eoFNB公定加算１情報">EOFNBKoteiKasan1Joho</param>
    ''' <returns>0:正常終了 0以外:異常終了</returns>
    Public Function 加算部分１汎用001(ByVal iKijunDT As DateTime _
                               , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                               , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                               , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                              ) As Integer

        LogClass.OutDebugLog("加算部分１汎用001 開始", "")

        ' 変数宣言処理
        Dim cTekiyoNengetsu As String = ""          ' 適用年月

        cTekiyoNengetsu = get適用年月(iKijunDT)

        ' 定員区分
        Dim cTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()

        ' Any non-blank 一括調理有無 value selects the trimmed 本分園定員区分; otherwise the untrimmed 定員区分 is
        ' passed.
        If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() _
            <> "" Then
            ' 分園の定員区分を利用
            cTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()
        End If

        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ' Code "248" takes 保育所変数種別 as its eighth argument, and only a return of -1 is treated as
        ' failure.
        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード() _
                 , "248" _
                 , p_eoFNB公定加算１情報.get年度() _
                 , p_eoFNB公定加算１情報.get改正区分() _
                 , p_eoFNB公定加算１情報.get公定価格算定種別() _
                 , p_eoFNB公定施設情報.get地域区分() _
                 , cTeiinKubun _
                 , p_eoFNB公定加算１情報.get保育所変数種別() _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , cTekiyoNengetsu _
                 , eoFZJigyoYokenJohou _
                 ) = -1 Then
            LogClass.OutDebugLog("加算部分１汎用001 終了/ -1", "")
            Return -1
        End If

        ' 加算額算出
        ' 項目０１は加算額
        Dim 項目０１加算額 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        ' 項目０２は単価
        Dim 項目０２単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))

        ' 加算率 ９９９（小数点２位）
        Dim 加算率 As Integer = p_eoFNB公定施設情報.get加算率()

        ' Integer product: 項目０１ 5000, 項目０２ 120 and 加算率 12 give 処遇改善等加算額 1440 and 加算額計 6440. If
        ' get加算率 returns a fraction, assigning it to the Integer rounds it first.
        Dim 処遇改善等加算額 = 項目０２単価 * 加算率

        ' 加算額計
        Dim 加算額計 = 項目０１加算額 + 処遇改善等加算額

        ' Receives the rounded total as text, which is then parsed with Long.Parse. The second
        ' argument is 1 in all four variants.
        Dim 最終加算額 = "0"
        ' 端数計算 
        Dim cHasuShori As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim cHasuHoho As String = p_eoFNB公定施設情報.get端数処理方法()
        Call 端数計算.加算調整額端数処理２(加算額計, 1 _
                                , cHasuShori _
                                , cHasuHoho _
                                , 最終加算額 _
                               )

        ' 加算額 holds only the fixed 項目０１ part, 加算額計 the unrounded sum and 最終加算額 the rounded one, so
        ' the last two can differ by the rounding step.
        p_eoFNB公定加算１情報.set加算額(項目０１加算額)

        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)

        p_eoFNB公定加算１情報.set加算額計(加算額計)

        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(最終加算額))

        p_eoFNB公定加算１情報.set根拠内容名称０１("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("加算率")

        ' The 根拠内容 fields record the 項目０２ price and the rate; the fixed 項目０１ part is not among
        ' them.
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(項目０２単価))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算率))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        ' 正常終了
        LogClass.OutDebugLog("加算部分１汎用001 終了/ 0", "")
        Return 0

    End Function


    ''' <summary>加算部分１汎用メソッド002</summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">EOFNBKoteiShisetsuJoho</param>
    ''' <param name="p_eoFNB公定価格情報">EOFNBKoteiKakakuJoho</param>
    ''' <param name="p_eoFNB公定加算１情報">EOFNBKoteiKasan1Joho</param>
    ''' <returns>0:正常終了 0以外:異常終了</returns>
    Public Function 加算部分１汎用002(ByVal iKijunDT As DateTime _
                               , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                               , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                               , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                              ) As Integer

        ' Same steps as 001; only the lookup differs.
        LogClass.OutDebugLog("加算部分１汎用002 開始", "")

        ' 変数宣言処理
        Dim cTekiyoNengetsu As String = ""          ' 適用年月

        cTekiyoNengetsu = get適用年月(iKijunDT)

        ' 定員区分
        Dim cTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()

        If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() _
            <> "" Then
            ' 分園の定員区分を利用
            cTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()
        End If

        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ' Code "263" adds 年齢区分 and 年齢調整区分 before 保育所変数種別, so this call carries two fewer Nothing
        ' arguments than 001.
        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード() _
                 , "263" _
                 , p_eoFNB公定加算１情報.get年度() _
                 , p_eoFNB公定加算１情報.get改正区分() _
                 , p_eoFNB公定加算１情報.get公定価格算定種別() _
                 , p_eoFNB公定施設情報.get地域区分() _
                 , cTeiinKubun _
                 , p_eoFNB公定加算１情報.get年齢区分() _
                 , p_eoFNB公定加算１情報.get年齢調整区分() _
                 , p_eoFNB公定加算１情報.get保育所変数種別() _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , cTekiyoNengetsu _
                 , eoFZJigyoYokenJohou _
                 ) = -1 Then
            LogClass.OutDebugLog("加算部分１汎用002 終了/ -1", "")
            Return -1
        End If

        ' 加算額算出
        ' 項目０１は加算額
        Dim 項目０１加算額 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        ' 項目０２は単価
        Dim 項目０２単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))

        ' 加算率 ９９９（小数点２位）
        Dim 加算率 As Integer = p_eoFNB公定施設情報.get加算率()

        ' Same Integer product as 001; for example, price 80 × 加算率 15 = 1200.
        Dim 処遇改善等加算額 = 項目０２単価 * 加算率

        ' 加算額計
        Dim 加算額計 = 項目０１加算額 + 処遇改善等加算額

        Dim 最終加算額 = "0"
        ' 端数計算 
        Dim cHasuShori As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim cHasuHoho As String = p_eoFNB公定施設情報.get端数処理方法()
        Call 端数計算.加算調整額端数処理２(加算額計, 1 _
                                , cHasuShori _
                                , cHasuHoho _
                                , 最終加算額 _
                               )

        p_eoFNB公定加算１情報.set加算額(項目０１加算額)

        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)

        p_eoFNB公定加算１情報.set加算額計(加算額計)

        ' As in 001, only 最終加算額 has passed through 端数処理; 加算額計 stays unrounded.
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(最終加算額))

        p_eoFNB公定加算１情報.set根拠内容名称０１("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(項目０２単価))
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算率))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        ' 正常終了
        LogClass.OutDebugLog("加算部分１汎用002 終了/ 0", "")
        Return 0

    End Function


    ''' <summary>加算部分１汎用メソッド003</summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">EOFNBKoteiShisetsuJoho</param>
    ''' <param name="p_eoFNB公定価格情報">EOFNBKoteiKakakuJoho</param>
    ''' <param name="p_eoFNB公定加算１情報">EOFNBKoteiKasan1Joho</param>
    ''' <returns>0:正常終了 0以外:異常終了</returns>
    Public Function 加算部分１汎用003(ByVal iKijunDT As DateTime _
                               , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                               , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                               , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                              ) As Integer

        ' Same "248" lookup as 001. The rate differs: it is a Decimal that gains 項目０３/100, and the
        ' 処遇改善 product is rounded by CLng before it is summed.
        LogClass.OutDebugLog("加算部分１汎用003 開始", "")

        ' 変数宣言処理
        Dim cTekiyoNengetsu As String = ""          ' 適用年月

        cTekiyoNengetsu = get適用年月(iKijunDT)

        ' 定員区分
        Dim cTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()

        If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() _
            <> "" Then
            ' 分園の定員区分を利用
            cTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()
        End If

        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード() _
                 , "248" _
                 , p_eoFNB公定加算１情報.get年度() _
                 , p_eoFNB公定加算１情報.get改正区分() _
                 , p_eoFNB公定加算１情報.get公定価格算定種別() _
                 , p_eoFNB公定施設情報.get地域区分() _
                 , cTeiinKubun _
                 , p_eoFNB公定加算１情報.get保育所変数種別() _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , cTekiyoNengetsu _
                 , eoFZJigyoYokenJohou _
                 ) = -1 Then
            LogClass.OutDebugLog("加算部分１汎用003 終了/ -1", "")
            Return -1
        End If

        ' 加算額算出
        ' 項目０１は加算額
        Dim 項目０１加算額 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        ' 項目０２は単価
        Dim 項目０２単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))

        ' 項目０３は加算率
        Dim 項目０３加算率 As Decimal = 0
        ' IsNumeric guards CDec, so a blank or non-numeric 項目０３ adds nothing to the rate.
        If IsNumeric(eoFZJigyoYokenJohou.get項目０３().ToString().Trim()) Then
            項目０３加算率 = CDec(eoFZJigyoYokenJohou.get項目０３().ToString().Trim())
        Else
            項目０３加算率 = 0
        End If

        ' 加算率ｃ "0" suppresses the 項目０３ addition even when the lookup supplies one; any other
        ' value, blank included, keeps it.
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            項目０３加算率 = 0
        End If


        ' 加算率 ９９９（小数点２位）
        Dim 加算率 As Decimal = p_eoFNB公定施設情報.get加算率()
        加算率 = 加算率 + 項目０３加算率 / 100

        ' CLng rounds to the nearest integer, with ties going to even. Price 250, 加算率 12 and 項目０３
        ' 3 give 250 × 12.03 = 3007.5, which is stored as 3008.
        Dim 処遇改善等加算額 As Long = CLng(項目０２単価 * 加算率)

        ' 加算額計
        Dim 加算額計 = 項目０１加算額 + 処遇改善等加算額

        Dim 最終加算額 = "0"
        ' 端数計算 
        Dim cHasuShori As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim cHasuHoho As String = p_eoFNB公定施設情報.get端数処理方法()
        Call 端数計算.加算調整額端数処理２(加算額計, 1 _
                                , cHasuShori _
                                , cHasuHoho _
                                , 最終加算額 _
                               )

        p_eoFNB公定加算１情報.set加算額(項目０１加算額)

        ' The 処遇改善 part is stored already rounded, so 加算額計 includes that rounding before 端数処理
        ' runs.
        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)

        p_eoFNB公定加算１情報.set加算額計(加算額計)

        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(最終加算額))

        p_eoFNB公定加算１情報.set根拠内容名称０１("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(項目０２単価))
        ' Shows the combined Decimal rate, for example "12.03", rather than the facility's 加算率
        ' alone.
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算率))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        ' 正常終了
        LogClass.OutDebugLog("加算部分１汎用003 終了/ 0", "")
        Return 0

    End Function


    ''' <summary>加算部分１汎用メソッド004</summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">EOFNBKoteiShisetsuJoho</param>
    ''' <param name="p_eoFNB公定価格情報">EOFNBKoteiKakakuJoho</param>
    ''' <param name="p_eoFNB公定加算１情報">EOFNBKoteiKasan1Joho</param>
    ''' <returns>0:正常終了 0以外:異常終了</returns>
    Public Function 加算部分１汎用004(ByVal iKijunDT As DateTime _
                               , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                               , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                               , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                              ) As Integer

        ' Combines 002's "263" lookup with 003's rate handling; only the conversion of the 処遇改善
        ' part differs.
        LogClass.OutDebugLog("加算部分１汎用004 開始", "")

        ' 変数宣言処理
        Dim cTekiyoNengetsu As String = ""          ' 適用年月

        cTekiyoNengetsu = get適用年月(iKijunDT)

        ' 定員区分
        Dim cTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()

        If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() _
            <> "" Then
            ' 分園の定員区分を利用
            cTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()
        End If

        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード() _
                 , "263" _
                 , p_eoFNB公定加算１情報.get年度() _
                 , p_eoFNB公定加算１情報.get改正区分() _
                 , p_eoFNB公定加算１情報.get公定価格算定種別() _
                 , p_eoFNB公定施設情報.get地域区分() _
                 , cTeiinKubun _
                 , p_eoFNB公定加算１情報.get年齢区分() _
                 , p_eoFNB公定加算１情報.get年齢調整区分() _
                 , p_eoFNB公定加算１情報.get保育所変数種別() _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , cTekiyoNengetsu _
                 , eoFZJigyoYokenJohou _
                 ) = -1 Then
            LogClass.OutDebugLog("加算部分１汎用004 終了/ -1", "")
            Return -1
        End If

        ' 加算額算出
        ' 項目０１は加算額
        Dim 項目０１加算額 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        ' 項目０２は単価
        Dim 項目０２単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))

        ' 項目０３は加算率
        Dim 項目０３加算率 As Decimal = 0
        If IsNumeric(eoFZJigyoYokenJohou.get項目０３().ToString().Trim()) Then
            項目０３加算率 = CDec(eoFZJigyoYokenJohou.get項目０３().ToString().Trim())
        Else
            項目０３加算率 = 0
        End If

        ' As in 003, 加算率ｃ "0" drops the lookup's 項目０３ share of the rate.
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            項目０３加算率 = 0
        End If


        ' 加算率 ９９９（小数点２位）
        Dim 加算率 As Decimal = p_eoFNB公定施設情報.get加算率()
        加算率 = 加算率 + 項目０３加算率 / 100

        ' Math.Floor drops the fraction instead of rounding, so the 250 × 12.03 = 3007.5 case
        ' gives 3007 here against 3008 in 003. The Decimal it returns is narrowed to Long on
        ' assignment.
        Dim 処遇改善等加算額 As Long = Math.Floor(項目０２単価 * 加算率)

        ' 加算額計
        Dim 加算額計 = 項目０１加算額 + 処遇改善等加算額

        Dim 最終加算額 = "0"
        ' 端数計算 
        Dim cHasuShori As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim cHasuHoho As String = p_eoFNB公定施設情報.get端数処理方法()
        Call 端数計算.加算調整額端数処理２(加算額計, 1 _
                                , cHasuShori _
                                , cHasuHoho _
                                , 最終加算額 _
                               )

        p_eoFNB公定加算１情報.set加算額(項目０１加算額)

        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)

        p_eoFNB公定加算１情報.set加算額計(加算額計)

        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(最終加算額))

        p_eoFNB公定加算１情報.set根拠内容名称０１("処遇改善等単価")
        p_eoFNB公定加算１情報.set根拠内容名称０２("加算率")

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(項目０２単価))
        ' Records the combined rate, so it can show decimals that 001 and 002 never have.
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算率))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        ' 正常終了
        LogClass.OutDebugLog("加算部分１汎用004 終了/ 0", "")
        Return 0


    End Function

End Module

#End Region
