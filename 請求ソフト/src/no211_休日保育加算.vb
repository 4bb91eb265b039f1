' Calculates the holiday childcare addition in three variants. Each variant looks up item "211"
' unit prices through 単価取得.j, adds a treatment-improvement amount scaled by the facility's 加算率,
' and writes the amounts plus basis names and values into the addition record passed ByRef. 001
' and 003 derive the capacity class from the expected-users count, then divide the total by a
' first-day child count using the facility's rounding settings. 002 uses the registered capacity
' class and stores the total undivided. Only 002 returns -1 on a failed lookup; 001 and 003
' continue with zero units and return 0.
Option Explicit On

Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.端数計算

Module no211_休日保育加算

    ''' <summary>
    ''' 休日保育加算001
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 休日保育加算001(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer
        ' A failed unit lookup does not stop this variant: both units stay 0, the total becomes 0,
        ' and the function still returns 0.
        LogClass.OutDebugLog("休日保育加算001 開始", "")

        Dim sNendo As String = "" '適用年度

        '2023.04.01
        '年度の判定には使用せず、単価検索条件として使用している。
        sNendo = get適用年月(iKijunDT)
        ' Val turns blank or non-numeric text into 0; this count selects the capacity class and is
        ' also stored as basis 05.
        Dim 利用見込み児童数 As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim)) '利用見込み児童数
        Dim Teiin_Kbn As String = String.Empty

        With p_eoFNB公定価格情報
            ' The capacity key comes from business variable 152 for this count under "区分０３", not
            ' from the facility's registered 定員区分.
            Teiin_Kbn = get事業変数152_休日保育用定員区分(.get事業コード, "152", .get年度, .get改正区分, .get公定価格算定種別, 利用見込み児童数, "区分０３").ToString.Trim
        End With

        Dim eoFZ_jigyoyoken_joho_ As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Keys are business code, year, revision, pricing type, region, the derived capacity class
        ' and sNendo; item 01 is read as the base unit and item 02 as the treatment-improvement
        ' unit.
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "211", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), Teiin_Kbn, _
                                   , , , , , , , sNendo, eoFZ_jigyoyoken_joho_)

        ' Example: a base of 100000 and a unit of 2000 at 加算率 12 give 2000 × 12 = 24000 and a
        ' total of 124000.
        Dim 基本単価 As Long = 0
        Dim 加算単価 As Long = 0

        '2023.04.01
        '休日保育加算(Ver.5.0)を改修(加算（実績額）に改修)
        If ichiji_ = -1 Then
            基本単価 = 0
            加算単価 = 0
        Else
            基本単価 = Long.Parse(Val(eoFZ_jigyoyoken_joho_.get項目０１.ToString.Trim))
            加算単価 = Long.Parse(Val(eoFZ_jigyoyoken_joho_.get項目０２.ToString.Trim))
        End If
        ' 加算率
        Dim 加算率 As Integer = p_eoFNB公定施設情報.get加算率()
        ' 処遇改善等加算額
        Dim 処遇改善等加算額 As Long = (加算単価 * 加算率)
        ' 加算額計
        Dim 加算額計 As Long = (基本単価 + 処遇改善等加算額)

        ' 端数処理桁数
        Dim Hasuu_Keta As String = p_eoFNB公定施設情報.get端数処理桁数()
        ' 端数処理方法
        Dim Hasuu_Houshiki As String = p_eoFNB公定施設情報.get端数処理方法()
        ' 日割り計算用日数
        Dim 日割計算用日数 As String = p_eoFNB公定施設情報.get予備０７()
        ' 初日児童数(定員)
        Dim Syosyo_Jidousuu_Teiin As Long

        ' The divisor depends on the pricing type: "03" uses first-day type-1 children, "04" uses
        ' type-2 plus type-3, and anything else uses the first-day total. A total of 124000 over
        ' 10 children gives 12400 before rounding.
        Dim kouteiKA_Kbn As String = p_eoFNB公定施設情報.get公定価格算定種別()
        Select Case kouteiKA_Kbn
            Case "03"
                Syosyo_Jidousuu_Teiin = p_eoFNB公定施設情報.get初日１号認定児童数()

            Case "04"   ' (小規模)保育所型事業所内保育所
                Syosyo_Jidousuu_Teiin = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()

            Case Else
                Syosyo_Jidousuu_Teiin = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString.Trim))

        End Select

        ' 加算額 receives the rounded per-child amount as text, and that same value becomes 加算額, 加算額計
        ' and 最終加算額, so no separate treatment-improvement amount is stored.
        Dim 加算額 As String = String.Empty
        '加算額計を初日児童数で除して単価を求める
        端数計算.加算調整額端数処理２(加算額計, Syosyo_Jidousuu_Teiin, Hasuu_Keta, Hasuu_Houshiki, 加算額)

        '加算額
        p_eoFNB公定加算１情報.set加算額(Long.Parse(加算額))
        ' 加算額計
        p_eoFNB公定加算１情報.set加算額計(Long.Parse(加算額))
        '最終加算額
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(加算額))

        ' Names and values share the numbers 01 to 05: base unit, treatment-improvement unit,
        ' rate, divisor and expected-users count.
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１ 
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")       ' 根拠内容名称０２
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率") ' 根拠内容名称０３
        p_eoFNB公定加算１情報.set根拠内容名称０４("初日児童数") ' 根拠内容名称０４
        p_eoFNB公定加算１情報.set根拠内容名称０５("利用見込み児童数") ' 根拠内容名称０５

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(基本単価))    ' 根拠内容０１
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算単価))    ' 根拠内容０２ 
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(加算率))      ' 根拠内容０３
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(Syosyo_Jidousuu_Teiin))   ' 根拠内容０４ 
        p_eoFNB公定加算１情報.set根拠内容０５(Convert.ToString(利用見込み児童数))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別)) ' 予備０５

        LogClass.OutDebugLog("休日保育加算001 終了/ 0", "")
        Return 0

    End Function

    ''' <summary>
    ''' 休日保育加算002
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 休日保育加算002(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer
        LogClass.OutDebugLog("休日保育加算002 開始", "")

        Dim sNendo As String = "" '対象年月
        '2023.04.01
        '年度の判定には使用せず、単価検索条件として使用している。
        sNendo = メイン処理.get適用年月(iKijunDT)
        Dim 定員区分 As String = p_eoFNB公定施設情報.get定員区分()
        Dim EOFZJigyoYokenJohou As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "211", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), 定員区分, _
                                    , , , , , , , sNendo, EOFZJigyoYokenJohou)
        ' A missing unit row ends here with -1 and leaves the addition record unchanged.
        If ichiji_ = -1 Then
            LogClass.OutDebugLog("休日保育加算002 終了/ -1", "")
            Return -1
        End If

        ' Item 01 is the base unit and item 02 the treatment-improvement unit; for example, 50000
        ' and 3000 at 加算率 10 give 30000 and a total of 80000.
        Dim 加算単価 As Long = 0
        Dim 加算率首都圏単価 As Long = 0

        '2023.04.01
        '休日保育加算(Ver.5.0)を改修(加算（実績額）に改修)
        If ichiji_ = -1 Then
            加算単価 = 0
            加算率首都圏単価 = 0
        Else
            加算単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０１.ToString.Trim))
            加算率首都圏単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０２.ToString.Trim))
        End If
        ' 加算率
        Dim 加算率 As Integer = p_eoFNB公定施設情報.get加算率()
        ' 処遇改善等加算額
        Dim 処遇改善等加算額 As Long = (加算率首都圏単価 * 加算率)

        p_eoFNB公定加算１情報.set加算額(加算単価)                           ' 加算額
        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)          ' 処遇改善等加算額
        p_eoFNB公定加算１情報.set加算額計(加算単価 + 処遇改善等加算額)      ' 加算額計
        ' 最終加算額 is read back from 加算額計, so the setter above must run first.
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())    ' 最終加算額

        ' Only three basis pairs exist because nothing is divided, and 予備０５ gets a fixed label
        ' instead of the FNコード lookup used by the other variants.
        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")       ' 根拠内容名称０２ 
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率") ' 根拠内容名称０３ 

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(加算単価))    ' 根拠内容０１
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算率首都圏単価))    ' 根拠内容０２ 
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(加算率))     ' 根拠内容０３
        '2023.04.01
        '休日保育加算(Ver.5.0)を改修(加算（実績額）に改修)
        p_eoFNB公定加算１情報.set予備０５("休日保育加算")     ' 予備０５

        LogClass.OutDebugLog("休日保育加算002 終了/ 0", "")
        Return 0

    End Function

    ''' <summary>
    ''' 休日保育加算003
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 休日保育加算003(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer
        ' Follows 001 but adds a percentage from item 03 to 加算率 and floors the scaled
        ' treatment-improvement amount, because the combined rate can be fractional.
        LogClass.OutDebugLog("休日保育加算003 開始", "")

        Dim sNendo As String = "" '適用年度
        '2023.04.01
        '年度の判定には使用せず、単価検索条件として使用している。
        sNendo = get適用年月(iKijunDT)
        Dim 利用見込み児童数 As Long = Long.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim)) '利用見込み児童数
        Dim Teiin_Kbn As String = String.Empty

        With p_eoFNB公定価格情報
            Teiin_Kbn = get事業変数152_休日保育用定員区分(.get事業コード, "152", .get年度, .get改正区分, .get公定価格算定種別, 利用見込み児童数, "区分０３").ToString.Trim
        End With

        Dim eoFZ_jigyoyoken_joho_ As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "211", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), Teiin_Kbn, _
                                   , , , , , , , sNendo, eoFZ_jigyoyoken_joho_)

        Dim 基本単価 As Long = 0
        Dim 加算単価 As Long = 0
        ' 加算率首都圏(ｃ)
        Dim 加算率ｃ As Decimal = 0

        '2023.04.01
        '休日保育加算(Ver.5.0)を改修(加算（実績額）に改修)
        If ichiji_ = -1 Then
            基本単価 = 0
            加算単価 = 0
            加算率ｃ = 0
        Else
            基本単価 = Long.Parse(Val(eoFZ_jigyoyoken_joho_.get項目０１.ToString.Trim))
            加算単価 = Long.Parse(Val(eoFZ_jigyoyoken_joho_.get項目０２.ToString.Trim))
            ' Non-numeric item 03 text means no extra percentage is added.
            If IsNumeric(eoFZ_jigyoyoken_joho_.get項目０３.ToString.Trim) Then
                加算率ｃ = CDec(eoFZ_jigyoyoken_joho_.get項目０３.ToString.Trim)
            Else
                加算率ｃ = 0
            End If

        End If
        ' A facility 加算率ｃ of exactly "0" cancels the table percentage. Example: 加算率 12 with an
        ' item 03 of 3 gives 12 + 3/100 = 12.03, and a unit of 2001 gives floor(24072.03) = 24072.
        If p_eoFNB公定施設情報.get加算率ｃ = "0" Then
            加算率ｃ = 0
        End If

        ' 加算率
        Dim 加算率_SHUTO_KEN As Decimal = p_eoFNB公定施設情報.get加算率()
        加算率_SHUTO_KEN = 加算率_SHUTO_KEN + (加算率ｃ / 100)

        ' 処遇改善等加算額
        Dim 処遇改善等加算額 As Long = Math.Floor(CDec(加算単価 * 加算率_SHUTO_KEN))


        ' 加算額計
        Dim 加算額計 As Long = (基本単価 + 処遇改善等加算額)

        ' 端数処理桁数
        Dim Hasuu_Keta As String = p_eoFNB公定施設情報.get端数処理桁数()
        ' 端数処理方法
        Dim Hasuu_Houshiki As String = p_eoFNB公定施設情報.get端数処理方法()
        ' 初日児童数(定員)
        Dim Syosyo_Jidousuu_Teiin As Long

        Dim kouteiKA_Kbn As String = p_eoFNB公定施設情報.get公定価格算定種別()
        Select Case kouteiKA_Kbn
            Case "03"
                Syosyo_Jidousuu_Teiin = p_eoFNB公定施設情報.get初日１号認定児童数()

            Case "04"   ' (小規模)保育所型事業所内保育所
                Syosyo_Jidousuu_Teiin = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()

            Case Else
                Syosyo_Jidousuu_Teiin = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString.Trim))

        End Select

        Dim 加算額 As String = String.Empty

        '加算額計を初日児童数で除して単価を求める
        端数計算.加算調整額端数処理２(加算額計, Syosyo_Jidousuu_Teiin, Hasuu_Keta, Hasuu_Houshiki, 加算額)

        '加算額
        p_eoFNB公定加算１情報.set加算額(Long.Parse(加算額))
        ' 加算額計
        p_eoFNB公定加算１情報.set加算額計(Long.Parse(加算額))
        '最終加算額
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(加算額))

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１ 
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")       ' 根拠内容名称０２
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率") ' 根拠内容名称０３
        p_eoFNB公定加算１情報.set根拠内容名称０４("初日児童数") ' 根拠内容名称０４
        p_eoFNB公定加算１情報.set根拠内容名称０５("利用見込み児童数") ' 根拠内容名称０５

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(基本単価))    ' 根拠内容０１
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算単価))    ' 根拠内容０２ 
        ' Basis 03 holds the combined decimal rate, such as 12.03, rather than the integer rate.
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(加算率_SHUTO_KEN))      ' 根拠内容０３
        p_eoFNB公定加算１情報.set根拠内容０４(Convert.ToString(Syosyo_Jidousuu_Teiin))   ' 根拠内容０４ 
        p_eoFNB公定加算１情報.set根拠内容０５(Convert.ToString(利用見込み児童数))

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別)) ' 予備０５

        LogClass.OutDebugLog("休日保育加算003 終了/ 0", "")
        Return 0

    End Function

End Module
