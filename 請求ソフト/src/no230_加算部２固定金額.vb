' Computes fixed-amount addition entries of kind "230" for one facility. Every function derives
' the applicable month from the reference date and looks up the unit-price row for the addition's
' business code, year, revision, calculation type and nursery variable type. It then turns that
' row and the facility's data into an amount. The functions share no state: each reads the
' facility object, writes 加算額 (and, except 003, the 根拠 name/value pairs) into the ByRef addition
' object, and returns the lookup's code. Most pass a price, a first-day child count and the
' facility's rounding digits and method to 端数計算.加算調整額端数処理２, then parse its text result into the
' amount. A lookup result of -1 ends a function before anything is written.
Option Strict Off
Option Explicit On

Module no230_加算部２固定金額


    ''' <summary>
    ''' 加算部２固定金額001
    ''' </summary>
    Public Function 加算部２固定金額001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer

        Dim SetteiKijunYMD As String = ""
        ' The derived month is passed to 単価取得2 as its date argument, so the row chosen depends on
        ' the reference date rather than only on the fiscal year.
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        ' 計算用パラメータ２ must hold whole-number text, or CType throws. It is read before the lookup, so
        ' a bad value fails the call even when the multiplier below is never applied.
        Dim keisanyousuu As Integer = CType(p_eoFNB公定施設情報.get計算用パラメータ２.ToString.Trim, Integer)

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' YoukenJyouhou is filled by the lookup using the addition object's own keys, not the
        ' facility object's. Every later price read in this function comes from that row.
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        ' Only -1 counts as failure. Any other code lets the calculation continue and becomes the
        ' function's return value.
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額001 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        ' Val reads the leading number of the text and gives 0 for blank or non-numeric text, so
        ' an empty item yields a price of 0. The Double is handed to Long.Parse as text, so only a
        ' whole-number result parses.
        Dim Tankaf As Long = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
        Dim Rogen As String
        ' The multiplier needs two conditions: the addition's calculation type must be "04", and
        ' its variable type must be one of the four listed codes. For example, price 1200 with
        ' parameter 3 becomes 3600; any other combination keeps 1200.
        If p_eoFNB公定加算２情報.get公定価格算定種別 = "04" Then
            Rogen = p_eoFNB公定加算２情報.get保育所変数種別
            Select Case Rogen
                Case "018", "020", "022", "024"
                    Tankaf = Tankaf * keisanyousuu
            End Select
        End If

        Dim ket As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim ho As String = p_eoFNB公定施設情報.get端数処理方法()
        Dim hasuu As String = p_eoFNB公定施設情報.get予備０７
        Dim sanjyougaki As Long = 0
        Dim ReturnValue As String = String.Empty
        ' Here the count ignores 予備０７ and follows the facility's calculation type, which may
        ' differ from the addition's type tested above. "03" takes type-1 children, "04" sums
        ' type-2 and type-3 children, and anything else takes the first-day total via Val, so a
        ' blank total counts as 0.
        Select Case p_eoFNB公定施設情報.get公定価格算定種別
            Case "03"
                sanjyougaki = p_eoFNB公定施設情報.get初日１号認定児童数
            Case "04"
                sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
            Case Else
                sanjyougaki = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計.ToString.Trim))
        End Select

        端数計算.加算調整額端数処理２(Tankaf, sanjyougaki, ket, ho, ReturnValue)
        ' ReturnValue is text written by the rounding routine, and Long.Parse requires it to be a
        ' plain whole number before it becomes 加算額.
        p_eoFNB公定加算２情報.set加算額(Long.Parse(ReturnValue))

        ' The 根拠 pairs record the price actually used, after any multiplier, together with the
        ' chosen count, so the amount can be retraced from them.
        p_eoFNB公定加算２情報.set根拠内容名称０１("単価")
        p_eoFNB公定加算２情報.set根拠内容名称０２("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容０１(Tankaf)
        p_eoFNB公定加算２情報.set根拠内容０２(sanjyougaki)

        ' On success the lookup code is returned unchanged, not the amount.
        LogClass.OutDebugLog("加算部２固定金額001 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function


    ''' <summary>
    ''' 加算部２固定金額002
    ''' </summary>
    Public Function 加算部２固定金額002(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("加算部２固定金額002 開始", "")
        Dim SetteiKijunYMD As String = ""
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        ' Same lookup as 001. The row's item 01 is read as a base amount and item 02 as a per-rate
        ' unit price.
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額002 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        Dim Tankak As Long = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
        Dim Tanka As Long = Long.Parse(Val(YoukenJyouhou.get項目０２.ToString.Trim))
        ' The rate is held as Integer here, so Kagaku is an exact whole-number product. For
        ' example, base 5000, unit 210 and rate 4 give 5000 + 840 = 5840 as the price handed to
        ' rounding.
        Dim kasannritu As Integer = p_eoFNB公定施設情報.get加算率

        Dim ket As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim ho As String = p_eoFNB公定施設情報.get端数処理方法()

        Dim Kagaku As Long = Tanka * kasannritu
        Dim hasuu As String = p_eoFNB公定施設情報.get予備０７

        Dim sanjyougaki As Long = 0
        Dim ReturnValue As String = String.Empty
        ' 予備０７ overrides the count. "2" uses the first-day total, and "3" sums type-2 and type-3
        ' children. Any other value, Nothing included because Equals is called on the literal,
        ' falls back to the calculation type: "03" takes type-1 children, and every other type
        ' sums type-2 and type-3.
        If "2".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日児童数計
        ElseIf "3".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
        Else
            Select Case p_eoFNB公定施設情報.get公定価格算定種別
                Case "03"
                    sanjyougaki = p_eoFNB公定施設情報.get初日１号認定児童数
                Case Else
                    sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
            End Select
        End If

        端数計算.加算調整額端数処理２(Tankak + Kagaku, sanjyougaki, ket, ho, ReturnValue)
        ' The rounded text result becomes the amount. All four inputs are then stored as 根拠 pairs,
        ' the rate as its integer value.
        p_eoFNB公定加算２情報.set加算額(Long.Parse(ReturnValue))

        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("処遇改善加算単価")
        p_eoFNB公定加算２情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算２情報.set根拠内容名称０４("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容０１(Tankak)
        p_eoFNB公定加算２情報.set根拠内容０２(Tanka)
        p_eoFNB公定加算２情報.set根拠内容０３(kasannritu)
        p_eoFNB公定加算２情報.set根拠内容０４(sanjyougaki)

        LogClass.OutDebugLog("加算部２固定金額002 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function


    ''' <summary>
    ''' 加算部２固定金額003
    ''' </summary>
    Public Function 加算部２固定金額003(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("加算部２固定金額003 開始", "")
        Dim SetteiKijunYMD As String = ""
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額003 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        ' Item 01 becomes the amount as is: there is no rounding routine, no child count and no 根拠
        ' pairs, and the facility argument is never read.
        Dim Tankaf As Long = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
        p_eoFNB公定加算２情報.set加算額(Tankaf)

        LogClass.OutDebugLog("加算部２固定金額003 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function


    ''' <summary>
    ''' 加算部２固定金額005
    ''' </summary>
    Public Function 加算部２固定金額005(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("加算部２固定金額005 開始", "")
        Dim SetteiKijunYMD As String = ""
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        ' The trimmed 計算用パラメータ１ text is compared with "1" through "5" to choose which item pair of
        ' the row to use.
        Dim kubun As String = p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額005 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        Dim Tankak As Long = 0
        Dim Tanka As Long = 0
        Dim kasannritu As Integer = p_eoFNB公定施設情報.get加算率
        ' Each 区分 selects its own adjacent pair: "1" takes items 01/02, "2" 03/04, and so on up to
        ' "5" with 09/10. For example, "3" uses item 05 as base and 06 as unit price. Any other
        ' value leaves both at 0, so the price handed to rounding is 0.
        If "1".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０２.ToString.Trim))
        ElseIf "2".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０３.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０４.ToString.Trim))
        ElseIf "3".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０５.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０６.ToString.Trim))
        ElseIf "4".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０７.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０８.ToString.Trim))
        ElseIf "5".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０９.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目１０.ToString.Trim))
        End If

        Dim ket As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim ho As String = p_eoFNB公定施設情報.get端数処理方法

        ' The price formula is the same as in 002 (base plus unit times integer rate), applied to
        ' the pair chosen above.
        Dim Kagaku As Long = Tanka * kasannritu
        Dim hasuu As String = p_eoFNB公定施設情報.get予備０７
        Dim sanjyougaki As Long = 0
        Dim ReturnValue As String = String.Empty
        ' The count rules are identical to 002: 予備０７ first, then the facility's calculation type.
        If "2".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日児童数計
        ElseIf "3".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
        Else
            Select Case p_eoFNB公定施設情報.get公定価格算定種別
                Case "03"
                    sanjyougaki = p_eoFNB公定施設情報.get初日１号認定児童数
                Case Else
                    sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
            End Select
        End If

        端数計算.加算調整額端数処理２(Tankak + Kagaku, sanjyougaki, ket, ho, ReturnValue)
        p_eoFNB公定加算２情報.set加算額(Long.Parse(ReturnValue))

        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算２情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算２情報.set根拠内容名称０４("初日の利用子ども数")
        ' The 区分 text is stored as a fifth pair, so the item pair behind the base and unit values
        ' can be traced.
        p_eoFNB公定加算２情報.set根拠内容名称０５("区分")
        p_eoFNB公定加算２情報.set根拠内容０１(Tankak)
        p_eoFNB公定加算２情報.set根拠内容０２(Tanka)
        p_eoFNB公定加算２情報.set根拠内容０３(kasannritu)
        p_eoFNB公定加算２情報.set根拠内容０４(sanjyougaki)
        p_eoFNB公定加算２情報.set根拠内容０５(kubun)

        LogClass.OutDebugLog("加算部２固定金額005 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function


    ''' <summary>
    ''' 加算部２固定金額006
    ''' </summary>
    Public Function 加算部２固定金額006(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("加算部２固定金額006 開始", "")
        Dim SetteiKijunYMD As String = ""
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        Dim kubun As String = p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim
        ' As in 001, 計算用パラメータ２ must parse as an integer even when the "018" multiplier is not
        ' applied.
        Dim keisanyousuu As Integer = CType(p_eoFNB公定施設情報.get計算用パラメータ２.ToString.Trim, Integer)

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額006 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        Dim Tankaf As Long = 0
        ' Only the first item of each pair (01, 03, 05, 07, 09) is used, as a single unit price.
        ' An unmatched 区分 leaves it at 0.
        If "1".Equals(kubun) Then
            Tankaf = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
        ElseIf "2".Equals(kubun) Then
            Tankaf = Long.Parse(Val(YoukenJyouhou.get項目０３.ToString.Trim))
        ElseIf "3".Equals(kubun) Then
            Tankaf = Long.Parse(Val(YoukenJyouhou.get項目０５.ToString.Trim))
        ElseIf "4".Equals(kubun) Then
            Tankaf = Long.Parse(Val(YoukenJyouhou.get項目０７.ToString.Trim))
        ElseIf "5".Equals(kubun) Then
            Tankaf = Long.Parse(Val(YoukenJyouhou.get項目０９.ToString.Trim))
        End If
        Dim Rogen As String
        ' Unlike 001, only variable type "018" under calculation type "04" multiplies the price;
        ' for example, 800 with parameter 2 becomes 1600.
        If p_eoFNB公定加算２情報.get公定価格算定種別 = "04" Then
            Rogen = p_eoFNB公定加算２情報.get保育所変数種別
            Select Case Rogen
                Case "018"
                    Tankaf = Tankaf * keisanyousuu
            End Select
        End If

        Dim ket As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim ho As String = p_eoFNB公定施設情報.get端数処理方法()
        Dim hasuu As String = p_eoFNB公定施設情報.get予備０７
        Dim sanjyougaki As Long = 0
        Dim ReturnValue As String = String.Empty
        ' The count rules are the same as in 002, and the multiplied price, count and 区分 are
        ' stored as three 根拠 pairs.
        If "2".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日児童数計
        ElseIf "3".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
        Else
            Select Case p_eoFNB公定施設情報.get公定価格算定種別
                Case "03"
                    sanjyougaki = p_eoFNB公定施設情報.get初日１号認定児童数
                Case Else
                    sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
            End Select
        End If

        端数計算.加算調整額端数処理２(Tankaf, sanjyougaki, ket, ho, ReturnValue)
        p_eoFNB公定加算２情報.set加算額(Long.Parse(ReturnValue))

        p_eoFNB公定加算２情報.set根拠内容名称０１("単価")
        p_eoFNB公定加算２情報.set根拠内容名称０２("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容名称０３("区分")
        p_eoFNB公定加算２情報.set根拠内容０１(Tankaf)
        p_eoFNB公定加算２情報.set根拠内容０２(sanjyougaki)
        p_eoFNB公定加算２情報.set根拠内容０３(kubun)

        LogClass.OutDebugLog("加算部２固定金額006 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function

    ''' <summary>
    ''' 加算部２固定金額007
    ''' </summary>
    Public Function 加算部２固定金額007(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("加算部２固定金額007 開始", "")
        Dim SetteiKijunYMD As String = ""
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額007 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        Dim Tankak As Long = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
        Dim Tanka As Long = Long.Parse(Val(YoukenJyouhou.get項目０２.ToString.Trim))
        ' Kasan is an extra percentage. Item 20 is converted only when IsNumeric accepts it and is
        ' 0 otherwise, so a blank or text item cannot make the conversion throw.
        Dim Kasan As Decimal = Nothing
        If IsNumeric(YoukenJyouhou.get項目２０.ToString.Trim) Then
            Kasan = CType(YoukenJyouhou.get項目２０.ToString.Trim, Decimal)
        Else
            Kasan = 0
        End If
        ' A 加算率ｃ of "0" cancels the extra percentage, whatever item 20 holds.
        If p_eoFNB公定施設情報.get加算率ｃ = "0" Then
            Kasan = 0
        End If
        Dim kasannritu As Decimal = p_eoFNB公定施設情報.get加算率
        ' The extra is divided by 100 and added to the facility rate. For example, rate 3 with
        ' item 20 = "50" gives 3.5. The rate is Decimal here, so fractions survive.
        kasannritu = kasannritu + (Kasan / 100)

        Dim ket As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim ho As String = p_eoFNB公定施設情報.get端数処理方法
        ' Math.Floor drops the fraction toward negative infinity before the Long conversion. With
        ' unit 1001 and rate 3.5, the product 3503.5 becomes 3503, which is then added to the base
        ' from item 01.
        Dim Kagaku As Long = CType(Math.Floor(Tanka * kasannritu), Long)
        Dim hasuu As String = p_eoFNB公定施設情報.get予備０７

        Dim sanjyougaki As Long = 0
        Dim ReturnValue As String = String.Empty
        If "2".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日児童数計
        ElseIf "3".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
        Else
            ' The count rules are the same as in 002, written with If instead of Select Case.
            If p_eoFNB公定施設情報.get公定価格算定種別 = "03" Then
                sanjyougaki = p_eoFNB公定施設情報.get初日１号認定児童数
            Else
                sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
            End If
        End If

        端数計算.加算調整額端数処理２(Tankak + Kagaku, sanjyougaki, ket, ho, ReturnValue)
        p_eoFNB公定加算２情報.set加算額(Long.Parse(ReturnValue))

        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("処遇改善加算単価")
        p_eoFNB公定加算２情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算２情報.set根拠内容名称０４("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容０１(Tankak)
        p_eoFNB公定加算２情報.set根拠内容０２(Tanka)
        ' The stored rate is the combined value with the extra included, so it can differ from the
        ' facility's own 加算率.
        p_eoFNB公定加算２情報.set根拠内容０３(kasannritu)
        p_eoFNB公定加算２情報.set根拠内容０４(sanjyougaki)

        LogClass.OutDebugLog("加算部２固定金額007 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function

    ''' <summary>
    ''' 加算部２固定金額008
    ''' </summary>
    Public Function 加算部２固定金額008(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer
        LogClass.OutDebugLog("加算部２固定金額008 開始", "")
        Dim SetteiKijunYMD As String = ""
        SetteiKijunYMD = メイン処理.get適用年月(iKijunDT)

        Dim kubun As String = p_eoFNB公定施設情報.get計算用パラメータ１.ToString.Trim

        Dim YoukenJyouhou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou
        Dim RtnCode As Integer = 単価取得.単価取得2(p_eoFNB公定加算２情報.get事業コード, "230", p_eoFNB公定加算２情報.get年度, p_eoFNB公定加算２情報.get改正区分, p_eoFNB公定加算２情報.get公定価格算定種別, p_eoFNB公定加算２情報.get保育所変数種別, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SetteiKijunYMD, YoukenJyouhou)
        If RtnCode = -1 Then
            LogClass.OutDebugLog("加算部２固定金額008 終了/ " & CStr(RtnCode), "")
            Return RtnCode
        End If

        ' This combines 005's 区分-based pair choice with 007's extra percentage. Each 区分 also reads
        ' its own extra item: 20 for "1", up to 24 for "5".
        Dim Tankak As Long = 0
        Dim Tanka As Long = 0
        Dim Kasan As Decimal = 0
        If "1".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０１.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０２.ToString.Trim))
            ' The trimmed text is converted to Decimal only after IsNumeric accepts it, and Kasan
            ' stays 0 otherwise. An unmatched 区分 leaves base, unit and extra all at 0.
            If IsNumeric(YoukenJyouhou.get項目２０.ToString.Trim) Then
                Kasan = YoukenJyouhou.get項目２０.ToString.Trim
            End If
        ElseIf "2".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０３.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０４.ToString.Trim))
            If IsNumeric(YoukenJyouhou.get項目２１.ToString.Trim) Then
                Kasan = YoukenJyouhou.get項目２１.ToString.Trim
            End If
        ElseIf "3".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０５.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０６.ToString.Trim))
            If IsNumeric(YoukenJyouhou.get項目２２.ToString.Trim) Then
                Kasan = YoukenJyouhou.get項目２２.ToString.Trim
            End If
        ElseIf "4".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０７.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目０８.ToString.Trim))
            If IsNumeric(YoukenJyouhou.get項目２３.ToString.Trim) Then
                Kasan = YoukenJyouhou.get項目２３.ToString.Trim
            End If
        ElseIf "5".Equals(kubun) Then
            Tankak = Long.Parse(Val(YoukenJyouhou.get項目０９.ToString.Trim))
            Tanka = Long.Parse(Val(YoukenJyouhou.get項目１０.ToString.Trim))
            If IsNumeric(YoukenJyouhou.get項目２４.ToString.Trim) Then
                Kasan = YoukenJyouhou.get項目２４.ToString.Trim
            End If
        End If
        ' The cancel flag is checked after the branch, so it zeroes the extra for every 区分.
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            Kasan = 0
        End If
        Dim kasannritu As Decimal = p_eoFNB公定施設情報.get加算率()
        ' Example: with 区分 "2", rate 2, item 21 = "25" and item 04 = 1000, the rate becomes 2.25
        ' and Kagaku is Floor(2250) = 2250, added to the base from item 03.
        kasannritu = kasannritu + (Kasan / 100)

        Dim ket As String = p_eoFNB公定施設情報.get端数処理桁数
        Dim ho As String = p_eoFNB公定施設情報.get端数処理方法
        Dim Kagaku As Long = CType(Math.Floor(Tanka * kasannritu), Long)
        Dim hasuu As String = p_eoFNB公定施設情報.get予備０７

        Dim sanjyougaki As Long = 0
        Dim ReturnValue As String = String.Empty
        If "2".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日児童数計
        ElseIf "3".Equals(hasuu) Then
            sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
        Else
            Select Case p_eoFNB公定施設情報.get公定価格算定種別
                Case "03"
                    sanjyougaki = p_eoFNB公定施設情報.get初日１号認定児童数
                Case Else
                    sanjyougaki = p_eoFNB公定施設情報.get初日２号認定児童数 + p_eoFNB公定施設情報.get初日３号認定児童数
            End Select
        End If

        端数計算.加算調整額端数処理２(Tankak + Kagaku, sanjyougaki, ket, ho, ReturnValue)
        ' The rounded result becomes the amount. Five 根拠 pairs follow, with the combined rate and
        ' the 区分 text among them.
        p_eoFNB公定加算２情報.set加算額(Long.Parse(ReturnValue))

        p_eoFNB公定加算２情報.set根拠内容名称０１("基本額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定加算２情報.set根拠内容名称０３("加算率")
        p_eoFNB公定加算２情報.set根拠内容名称０４("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容名称０５("区分")
        p_eoFNB公定加算２情報.set根拠内容０１(Tankak)
        p_eoFNB公定加算２情報.set根拠内容０２(Tanka)
        p_eoFNB公定加算２情報.set根拠内容０３(kasannritu)
        p_eoFNB公定加算２情報.set根拠内容０４(sanjyougaki)
        p_eoFNB公定加算２情報.set根拠内容０５(kubun)

        LogClass.OutDebugLog("加算部２固定金額008 終了/ " & CStr(RtnCode), "")
        Return RtnCode

    End Function

End Module
