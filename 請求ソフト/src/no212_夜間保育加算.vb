' Calculates the night childcare addition in three variants. Each variant looks up item "212" unit
' prices by capacity, certification and age class, then picks columns by the age-adjustment flag
' 年齢調整区分. It scales the treatment-improvement unit by the facility's 加算率 and writes the amounts
' and basis fields into the addition record passed ByRef. 001 and 002 switch to the main/branch
' capacity class when bulk cooking is set; 011 does not. 002 also raises the rate by a table
' percentage and rounds the final amount. Every variant returns -1 when no unit row is found and 0
' otherwise.
Option Explicit On

Imports 請求ソフト.単価取得ロジック.eo

Module no212_夜間保育加算

    ''' <summary>
    ''' 夜間保育加算001
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 夜間保育加算001(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer
        LogClass.OutDebugLog("夜間保育加算001 開始", "")

        Dim sNendo As String = "" '適用年度
        sNendo = get適用年月(iKijunDT)
        '定員区分
        Dim Teiin_Kbn As String = p_eoFNB公定施設情報.get定員区分()
        '一括調理有無　設定がある(<>"")場合は本分園定員区分をセットする
        If p_eoFNB公定施設情報.get一括調理有無().ToString.Trim <> "" Then
            ' Any non-blank 一括調理有無 value, not just a particular code, switches the key to the
            ' main/branch capacity class.
            Teiin_Kbn = p_eoFNB公定施設情報.get本分園定員区分().ToString.Trim

        End If

        Dim EOFZJigyoYokenJohou As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' 認定区分 and 年齢区分 are added to the keys used by the holiday addition; items 01/03 and 02/04
        ' are the two column sets chosen below.
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "212", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), Teiin_Kbn, p_eoFNB公定加算１情報.get認定区分(), _
                                  p_eoFNB公定加算１情報.get年齢区分(), , , , , , sNendo, EOFZJigyoYokenJohou)
        ' A missing unit row always ends here with -1, before anything is written.
        If ichiji_ = -1 Then
            LogClass.OutDebugLog("夜間保育加算001 終了/ -1", "")
            Return -1
        End If
        ' 基本単価
        Dim 基本単価 As Long = 0
        Dim 処遇改善等加算単価 As Long = 0
        ' Flag "0" reads items 01 and 03, and flag "1" reads items 02 and 04; any other value
        ' leaves both units at 0, so the record gets a zero addition while the call still returns
        ' 0.
        Select Case p_eoFNB公定価格情報.get年齢調整区分()
            Case "0" ' 5月1日の年齢区分が調整でない場合
                基本単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０１.ToString.Trim))    ' 基本単価
                処遇改善等加算単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０３.ToString.Trim))    ' 処遇改善等加算単価

            Case "1" ' 5月1日の年齢区分が4歳以上異年齢保育加算の場合

                基本単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０２.ToString.Trim))    ' 学校教育・保育施設等
                処遇改善等加算単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０４.ToString.Trim))    ' 処遇改善等加算単価

        End Select

        ' 加算率
        Dim 加算率 As Integer = p_eoFNB公定施設情報.get加算率()
        ' 処遇改善等加算額
        Dim 処遇改善等加算額 As Long = (処遇改善等加算単価 * 加算率)

        ' 加算額計 is rebuilt from the getters just set, so 加算額 and 処遇改善等加算額 must be set before it and
        ' 最終加算額 after it. For example, a base of 40000 and a unit of 1500 at rate 10 give 40000 +
        ' 15000 = 55000.
        p_eoFNB公定加算１情報.set加算額(基本単価)                           ' 加算額
        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)          ' 処遇改善等加算額
        p_eoFNB公定加算１情報.set加算額計(p_eoFNB公定加算１情報.get加算額() + p_eoFNB公定加算１情報.get処遇改善等加算額())      ' 加算額計
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())    ' 最終加算額

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")       ' 根拠内容名称０２ 
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率") ' 根拠内容名称０３

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(基本単価))    ' 根拠内容０１
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(処遇改善等加算単価))    ' 根拠内容０２ 
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(加算率))      ' 根拠内容０３

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別)) ' 予備０５

        LogClass.OutDebugLog("夜間保育加算001 終了/ 0", "")
        Return 0

    End Function

    ''' <summary>
    ''' 夜間保育加算011
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 夜間保育加算011(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer

        ' Same as 001, except the registered capacity class is always used and the column choice
        ' is an If chain; an unrecognised flag again yields zero units.
        LogClass.OutDebugLog("夜間保育加算011 開始", "")

        Dim sNendo As String = "" '対象年月
        sNendo = get適用年月(iKijunDT)
        Dim Teiin_Kbn As String = p_eoFNB公定施設情報.get定員区分()
        Dim EOFZJigyoYokenJohou As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "212", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), Teiin_Kbn, p_eoFNB公定加算１情報.get認定区分(), _
                                  p_eoFNB公定加算１情報.get年齢区分(),,,,,, sNendo, EOFZJigyoYokenJohou)
        If ichiji_ = -1 Then
            LogClass.OutDebugLog("夜間保育加算011 終了/ -1", "")
            Return -1
        End If

        ' 基本単価
        Dim 基本単価 As Long = 0
        Dim 処遇改善等加算単価 As Long = 0
        If "0".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
            ' 基本単価
            基本単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０１))
            ' 処遇改善等加算単価
            処遇改善等加算単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０３))
        ElseIf "1".Equals(p_eoFNB公定価格情報.get年齢調整区分) Then
            ' 基本単価
            基本単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０２))
            ' 処遇改善等加算単価
            処遇改善等加算単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０４))
        End If

        ' 加算率
        Dim 加算率 As Integer = p_eoFNB公定施設情報.get加算率()
        ' 処遇改善等加算額(上乗せ後加算額)
        Dim 処遇改善等加算額 As Long = 処遇改善等加算単価 * 加算率

        ' Storage and basis fields follow 001 exactly.
        p_eoFNB公定加算１情報.set加算額(基本単価)                           ' 加算額
        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算額)          ' 処遇改善等加算額
        p_eoFNB公定加算１情報.set加算額計(p_eoFNB公定加算１情報.get加算額() + p_eoFNB公定加算１情報.get処遇改善等加算額())      ' 加算額計
        p_eoFNB公定加算１情報.set最終加算額(p_eoFNB公定加算１情報.get加算額計())    ' 最終加算額

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")       ' 根拠内容名称０２ 
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率") ' 根拠内容名称０３

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(基本単価))    ' 根拠内容０１
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(処遇改善等加算単価))    ' 根拠内容０２ 
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(加算率))      ' 根拠内容０３

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別)) ' 予備０５

        LogClass.OutDebugLog("夜間保育加算011 終了/ 0", "")
        Return 0

    End Function

    ''' <summary>
    ''' 夜間保育加算002
    ''' </summary>
    ''' <param name="iKijunDT">基準年月日</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
    ''' <param name="p_eoFNB公定加算１情報">公定加算１情報</param>
    ''' <returns> 0:正常終了 0以外:異常終了</returns>
    ''' <remarks></remarks>
    Public Function 夜間保育加算002(ByVal iKijunDT As DateTime, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB公定加算１情報 As EOFNBKoteiKasan1Joho) As Integer
        ' Extends 001 with a per-column percentage that raises 加算率, a floored
        ' treatment-improvement amount, and a rounding step that is applied only to 最終加算額.
        LogClass.OutDebugLog("夜間保育加算002 開始", "")

        Dim sNendo As String = "" '対象年月
        sNendo = get適用年月(iKijunDT)
        '定員区分
        Dim Teiin_Kbn As String = p_eoFNB公定施設情報.get定員区分()
        '一括調理有無　設定がある(<>"")場合は本分園定員区分をセットする
        If p_eoFNB公定施設情報.get一括調理有無().ToString.Trim <> "" Then
            Teiin_Kbn = p_eoFNB公定施設情報.get本分園定員区分().ToString.Trim

        End If

        Dim EOFZJigyoYokenJohou As 単価取得ロジック.eo.EOFZJigyoYokenJohou = New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim ichiji_ As Integer = 単価取得.j(p_eoFNB公定加算１情報.get事業コード(), "212", p_eoFNB公定加算１情報.get年度(), _
                                  p_eoFNB公定加算１情報.get改正区分(), p_eoFNB公定加算１情報.get公定価格算定種別(), _
                                  p_eoFNB公定施設情報.get地域区分(), Teiin_Kbn, p_eoFNB公定加算１情報.get認定区分(), _
                                  p_eoFNB公定加算１情報.get年齢区分(),,,,,, sNendo, EOFZJigyoYokenJohou)
        If ichiji_ = -1 Then
            LogClass.OutDebugLog("夜間保育加算002 終了/ -1", "")
            Return -1
        End If
        ' 基本単価
        Dim 基本単価 As Long = 0
        ' 加算率首都圏_ holds the treatment-improvement unit from item 03 or 04, while 加算率_SHUTO_KEN_
        ' holds the extra percentage from item 05 or 06; non-numeric text gives 0 percent.
        Dim 加算率首都圏_ As Long = 0
        ' 加算率首都圏(ｃ)
        Dim 加算率_SHUTO_KEN_ As Decimal = 0
        Select Case p_eoFNB公定価格情報.get年齢調整区分()
            Case "0" ' 5月1日の年齢区分が調整でない場合
                ' 基本単価
                基本単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０１.ToString.Trim))    ' 基本単価
                加算率首都圏_ = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０３.ToString.Trim))    ' 処遇改善等加算単価
                If IsNumeric(EOFZJigyoYokenJohou.get項目０５.ToString.Trim) Then
                    加算率_SHUTO_KEN_ = CDec(EOFZJigyoYokenJohou.get項目０５.ToString.Trim)
                Else ' Else節を追加 2023/04/01 市町村別加算額判定不具合
                    加算率_SHUTO_KEN_ = 0
                End If

            Case "1" ' 5月1日の年齢区分が4歳以上異年齢保育加算の場合

                基本単価 = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０２.ToString.Trim))    ' 学校教育・保育施設等
                加算率首都圏_ = Long.Parse(Val(EOFZJigyoYokenJohou.get項目０４.ToString.Trim))    ' 処遇改善等加算単価
                If IsNumeric(EOFZJigyoYokenJohou.get項目０６.ToString.Trim) Then
                    加算率_SHUTO_KEN_ = CDec(EOFZJigyoYokenJohou.get項目０６.ToString.Trim)
                Else ' Else節を追加 2023/04/01 市町村別加算額判定不具合
                    加算率_SHUTO_KEN_ = 0
                End If

        End Select
        ' A facility 加算率ｃ of "0" cancels the extra percentage. Example: 加算率 10 with an item 05 of
        ' 6 gives 10.06, and a unit of 1500 gives floor(15090) = 15090, which is added to the base
        ' for 加算額計.
        If p_eoFNB公定施設情報.get加算率ｃ = "0" Then
            加算率_SHUTO_KEN_ = 0
        End If

        Dim 加算率_SHUTO_KEN As Decimal = p_eoFNB公定施設情報.get加算率()
        加算率_SHUTO_KEN = 加算率_SHUTO_KEN + (加算率_SHUTO_KEN_ / 100)
        ' 処遇改善等加算額
        Dim 処遇改善等加算単価 As Long = Math.Floor(CDec(加算率首都圏_ * 加算率_SHUTO_KEN))

        ' 加算額計
        Dim 加算額計 As Long = (基本単価 + 処遇改善等加算単価)

        ' A divisor of 1 means only the facility's rounding digits and method are applied; the
        ' rounded text goes to 最終加算額, while 加算額計 keeps the unrounded total.
        Dim 加算額 As String = "0"
        端数計算.加算調整額端数処理２(加算額計, 1, p_eoFNB公定施設情報.get端数処理桁数, p_eoFNB公定施設情報.get端数処理方法, 加算額)

        p_eoFNB公定加算１情報.set加算額(基本単価)                           ' 加算額
        p_eoFNB公定加算１情報.set処遇改善等加算額(処遇改善等加算単価)          ' 処遇改善等加算額
        p_eoFNB公定加算１情報.set加算額計(加算額計)      ' 加算額計
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(Val(加算額)))    ' 最終加算額

        p_eoFNB公定加算１情報.set根拠内容名称０１("基本単価")       ' 根拠内容名称０１
        p_eoFNB公定加算１情報.set根拠内容名称０２("処遇改善等単価")       ' 根拠内容名称０２ 
        p_eoFNB公定加算１情報.set根拠内容名称０３("加算率") ' 根拠内容名称０３

        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(基本単価))    ' 根拠内容０１
        ' Basis 02 records the treatment-improvement unit and basis 03 the combined decimal rate,
        ' such as 10.06.
        p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(加算率首都圏_))    ' 根拠内容０２ 
        p_eoFNB公定加算１情報.set根拠内容０３(Convert.ToString(加算率_SHUTO_KEN))      ' 根拠内容０３

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別)) ' 予備０５

        LogClass.OutDebugLog("夜間保育加算002 終了/ 0", "")
        Return 0

    End Function

End Module
