' Computes a yearly deduction for the adjustment coded "210" and writes the deduction and its
' basis into the adjustment object passed ByRef. Both functions follow the same path. They choose
' the capacity category and fetch a unit-price row through 単価取得.j for the applied year-month. They
' then combine the base amount with the 処遇改善等 amount times a rate and round the result through
' 加算調整額端数処理２. Finally they store it as a deduction with the addition set to 0. 001 uses the
' facility 加算率 as the rate, while 002 also adds the row's 項目０３ as a percentage; a -1 from the
' lookup ends either function early.
Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.単価取得ロジック.ac
Module no210_施設長未配置調整
    'DB検索を伴う
    '確定
    Public Function 施設長未配置調整001(ByVal iKijunDT As DateTime,
                            ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho,
                            ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho,
                            ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho),
                            ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
        LogClass.OutDebugLog("施設長未配置調整001 開始", "")
        'サブ変数宣言
        Dim wRet As Integer

        'EO設定
        Dim w_ShinseiTekiyoKijunYM As String = ""
        ' The year-month derived from the base date is the period argument of the price lookup
        ' below.
        w_ShinseiTekiyoKijunYM = メイン処理.get適用年月(iKijunDT)

        '該当事業実施条件マスタから単価情報を取得
        '該当事業実施条件マスタの対象年月日：ＤＢ登録日時変数（暫定対応）
        '汎用科目選択条件マスタの更新年月日：ＤＢ登録日時の年月と一致する行

        '定員区分について
        'FNB公定施設情報.定員区分をセット
        Dim p_定員区分 As String
        '本分園区分fnb公定施設情報.定員区分
        '一括調理有無fnb公定施設情報.公定価格算定種別 
        'を元に単価取得.j(…引数「定員区分」…)に渡す定員区分(本分園区分or一括調理有無0)を決める。
        '※公定価格算定種別 が「本分園」の場合のみfnb公定施設情報.本分園定員区分、
        '　それ以外はfnb公定施設情報.定員区分
        '公定価格算定種別→公定価格作成種別
        If p_eoFNB公定価格情報.get公定価格算定種別.ToString() = "02" Then
            'データはFNB公定施設情報.定員区分 にのみ設定されているものとする。

            p_定員区分 = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()

            ' 本分園定員区分 is used only when the calculation type is "02", and any non-blank 一括調理有無
            ' switches back to the plain 定員区分. The type is read from the price info here, but the
            ' lookup receives the type from the adjustment object.
            If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() <> "" Then
                p_定員区分 = p_eoFNB公定施設情報.get定員区分().ToString().Trim()

            End If
        Else
            p_定員区分 = p_eoFNB公定施設情報.get定員区分().ToString().Trim()
        End If

        Dim wEOFZJigyoYokenJohou As New EOFZJigyoYokenJohou

        '共通関数I/F:単価取得.j(…引数「本分園区分」及び「一括調理有無」を含まない…)
        wRet = 単価取得.j(p_eoFNB公定調整情報.get事業コード(),
                          "210",
                          p_eoFNB公定調整情報.get年度(),
                          p_eoFNB公定調整情報.get改正区分(),
                          p_eoFNB公定調整情報.get公定価格算定種別(),
                          p_eoFNB公定施設情報.get地域区分(),
                          p_定員区分,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          w_ShinseiTekiyoKijunYM,
                          wEOFZJigyoYokenJohou)

        ' On -1 the function returns before setting any field, so the adjustment object keeps the
        ' values it was passed with. Any other value lets the calculation go on and is returned at
        ' the end.
        If wRet = -1 Then
            LogClass.OutDebugLog("施設長未配置調整001 終了/ " & wRet, "")
            Return wRet
        End If

        ' Val reads only the leading number of the text, so a blank or non-numeric 項目 becomes 0
        ' instead of raising.
        Dim l_項目０１ As Long = Long.Parse(Val(wEOFZJigyoYokenJohou.get項目０１().ToString().Trim())) '　年額　基本額

        Dim l_項目０２ As Long = Long.Parse(Val(wEOFZJigyoYokenJohou.get項目０２().ToString().Trim())) '　年額　処遇改善等

        ' Example: 項目01 = 100000, 項目02 = 20000 and rate 3 give 100000 + 20000 × 3 = 160000, in
        ' whole-number arithmetic with no floor step.
        Dim l_項目０３ As Integer = p_eoFNB公定施設情報.get加算率() '　加算率

        'FNB公定施設情報.加算率 × EOFZJigyoYokenJohou.項目02　を算出。各項目の比率である
        'EOFZJigyoYokenJohou.項目01 +…を算出
        '算出で得られたもの = 項目01 + 項目02

        Dim l_加算後の額 As Long = l_項目０１ + (l_項目０２ * l_項目０３) '計算

        ' The numerator is fixed at 1, and the digit count and rounding method come from the
        ' facility info.
        Dim l_比率_分子 As Long = 1
        'FNB公定施設情報.端数処理桁数
        Dim s_端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()

        'FNB公定施設情報.端数処理方法
        Dim s_端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()

        Dim l_lワーク_年間を通じた_施設長 As String = String.Empty

        '計算
        Call 加算調整額端数処理２(l_加算後の額, l_比率_分子, s_端数処理桁数, s_端数処理方法, l_lワーク_年間を通じた_施設長)

        ''処理

        p_eoFNB公定調整情報.set加算調整額(0)

        ' The rounded amount is read back from the work string and recorded only on the deduction
        ' side, because the addition was just set to 0.
        p_eoFNB公定調整情報.set減算調整額(Long.Parse(Val(l_lワーク_年間を通じた_施設長)))

        ' The three name/value pairs record the inputs of the formula, so the stored deduction can
        ' be traced back to them.
        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(l_項目０１))
        p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(l_項目０２))
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(l_項目０３))

        ' 予備０５ gets the name returned for the base date and the nursery variable kind.
        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("施設長未配置調整001 終了/ " & wRet, "")
        Return wRet


    End Function


    '確定
    Public Function 施設長未配置調整002(ByVal iKijunDT As DateTime,
                            ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho,
                            ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho,
                            ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho),
                            ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
        LogClass.OutDebugLog("施設長未配置調整002 開始", "")
        'サブ変数宣言
        Dim wRet As Integer

        'EO設定
        Dim w_ShinseiTekiyoKijunYM As String = ""
        w_ShinseiTekiyoKijunYM = メイン処理.get適用年月(iKijunDT)

        '該当事業実施条件マスタから単価情報を取得
        '該当事業実施条件マスタの対象年月日：ＤＢ登録日時変数（暫定対応）
        '汎用科目選択条件マスタの更新年月日：ＤＢ登録日時の年月と一致する行

        '定員区分について
        'FNB公定施設情報.定員区分をセット
        Dim p_定員区分 As String
        '本分園区分fnb公定施設情報.定員区分
        '一括調理有無fnb公定施設情報.公定価格算定種別 
        'を元に単価取得.j(…引数「定員区分」…)に渡す定員区分(本分園区分or一括調理有無0)を決める。
        '※公定価格算定種別 が「本分園」の場合のみfnb公定施設情報.本分園定員区分、
        '　それ以外はfnb公定施設情報.定員区分
        '公定価格算定種別→公定価格作成種別
        If p_eoFNB公定価格情報.get公定価格算定種別.ToString() = "02" Then
            'データはFNB公定施設情報.定員区分 にのみ設定されているものとする。

            p_定員区分 = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()

            ' The capacity-category choice is the same as in the 001 variant.
            If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() <> "" Then
                p_定員区分 = p_eoFNB公定施設情報.get定員区分().ToString().Trim()

            End If
        Else
            p_定員区分 = p_eoFNB公定施設情報.get定員区分().ToString().Trim()
        End If

        Dim wEOFZJigyoYokenJohou As New EOFZJigyoYokenJohou

        '共通関数I/F:単価取得.j(…引数「本分園区分」及び「一括調理有無」を含まない…)
        wRet = 単価取得.j(p_eoFNB公定調整情報.get事業コード(),
                          "210",
                          p_eoFNB公定調整情報.get年度(),
                          p_eoFNB公定調整情報.get改正区分(),
                          p_eoFNB公定調整情報.get公定価格算定種別(),
                          p_eoFNB公定施設情報.get地域区分(),
                          p_定員区分,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          Nothing,
                          w_ShinseiTekiyoKijunYM,
                          wEOFZJigyoYokenJohou)

        If wRet = -1 Then
            LogClass.OutDebugLog("施設長未配置調整002 終了/ " & wRet, "")
            Return wRet
        End If

        Dim l_項目０１ As Long = Long.Parse(Val(wEOFZJigyoYokenJohou.get項目０１().ToString().Trim())) '　年額　基本額

        Dim l_項目０２ As Long = Long.Parse(Val(wEOFZJigyoYokenJohou.get項目０２().ToString().Trim())) '　年額　処遇改善等

        Dim l_項目０３ As Decimal = 0 '　加算率ｃ
        ' 項目０３ is used only when its text is numeric and otherwise stays 0.
        If IsNumeric(wEOFZJigyoYokenJohou.get項目０３().ToString().Trim()) Then
            l_項目０３ = CDec(wEOFZJigyoYokenJohou.get項目０３().ToString().Trim())
        End If
        '加算ｃが０のとき、０で計算(項目の数字は使わない)
        If p_eoFNB公定施設情報.get加算率ｃ() = "0" Then
            ' A facility 加算率ｃ of "0" forces the percentage to 0, whatever the row holds.
            l_項目０３ = 0 '　加算率ｃ
        End If

        Dim l_項目０４ As Decimal
        l_項目０４ = p_eoFNB公定施設情報.get加算率() '　加算率

        ' 項目０３ is treated as a percentage added to the rate. Example: rate 2 and 項目０３ = 3 give
        ' 2.03. With 項目01 = 100000 and 項目02 = 12345 the amount is 100000 + 25060.35 = 125060.35,
        ' which is floored to 125060 before rounding.
        l_項目０４ = l_項目０４ + (l_項目０３ / 100)

        'FNB公定施設情報.加算率 × EOFZJigyoYokenJohou.項目02　を算出。各項目の比率である
        'EOFZJigyoYokenJohou.項目01 +…を算出
        '算出で得られたもの = 項目01 + 項目02

        Dim l_加算後の額 As Long = Math.Floor(l_項目０１ + (l_項目０２ * l_項目０４))

        Dim l_比率_分子 As Long = 1
        'FNB公定施設情報.端数処理桁数
        Dim s_端数処理桁数 As String = p_eoFNB公定施設情報.get端数処理桁数()

        'FNB公定施設情報.端数処理方法
        Dim s_端数処理方法 As String = p_eoFNB公定施設情報.get端数処理方法()

        Dim l_lワーク_年間を通じた_施設長 As String = String.Empty

        '計算
        Call 加算調整額端数処理２(l_加算後の額, l_比率_分子, s_端数処理桁数, s_端数処理方法, l_lワーク_年間を通じた_施設長)

        ''処理

        p_eoFNB公定調整情報.set加算調整額(0)

        p_eoFNB公定調整情報.set減算調整額(Long.Parse(Val(l_lワーク_年間を通じた_施設長)))

        p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
        p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
        p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

        p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(l_項目０１))
        p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(l_項目０２))
        ' Unlike in 001, the third basis value is the combined rate 項目０４, not the facility rate
        ' alone.
        p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(l_項目０４))

        p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))

        LogClass.OutDebugLog("施設長未配置調整002 終了/ " & wRet, "")
        Return wRet


    End Function

End Module
