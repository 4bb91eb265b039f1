' Computes two 加算 amounts and writes each, with its 根拠内容 breakdown, into the 加算 object passed
' ByRef. Each function follows the same path: it derives 適用年月 from the base date, picks a 定員区分,
' and calls 単価取得.j with its own code ("222" or "260"). It then reads the 項目 fields of
' eoFZJigyoYokenJohou, builds an unrounded amount and passes it through 端数計算.加算調整額端数処理２. The
' rounded text that comes back is stored as Long. When 単価取得.j returns -1, the function returns -1
' before anything is written to the output object.
Imports System.Net.Mail
Imports Npgsql
Imports NpgsqlTypes
Imports System.Drawing.Printing


Imports 請求ソフト.単価取得ロジック
Imports Ionic.Zip

#Region "副食費徴収免除加算:加算関連"

''' <summary>
''' 副食費徴収免除加算 (code 222): one looked-up price, multiplied by the meal-service days only when the
''' facility uses a day count.
''' </summary>
Module no222_副食費徴収免除加算

    ''' <summary>副食費徴収免除加算001</summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">EOFNBKoteiShisetsuJoho</param>
    ''' <param name="p_eoFNB公定価格情報">EOFNBKoteiKakakuJoho</param>
    ''' <param name="p_eoFNB公定加算１情報">EOFNBKoteiKasan1Joho</param>
    ''' <returns>0:正常終了 0以外:異常終了</returns>
    Public Function 副食費徴収免除加算001(ByVal iKijunDT As DateTime _
                               , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                               , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                               , ByRef p_eoFNB公定加算１情報 As 単価取得ロジック.eo.EOFNBKoteiKasan1Joho _
                              ) As Integer

        LogClass.OutDebugLog("副食費徴収免除加算001 開始", "")

        Dim cTekiyoNengetsu As String = ""          ' 適用年月
        cTekiyoNengetsu = get適用年月(iKijunDT)

        ' 定員区分
        Dim cTeiinKubun As String = p_eoFNB公定施設情報.get定員区分()
        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        ' Only a return of exactly -1 counts as failure; any other value continues to the
        ' calculation.
        If 単価取得.j(p_eoFNB公定加算１情報.get事業コード() _
                 , "222" _
                 , p_eoFNB公定加算１情報.get年度() _
                 , p_eoFNB公定加算１情報.get改正区分() _
                 , p_eoFNB公定加算１情報.get公定価格算定種別() _
                 , p_eoFNB公定施設情報.get地域区分() _
                 , cTeiinKubun _
                 , p_eoFNB公定加算１情報.get年齢区分() _
                 , p_eoFNB公定加算１情報.get年齢調整区分() _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , Nothing _
                 , cTekiyoNengetsu _
                 , eoFZJigyoYokenJohou _
                 ) = -1 Then
            LogClass.OutDebugLog("副食費徴収免除加算001 終了/ -1", "")
            Return -1
        End If

        ' Val turns blank or non-numeric text into 0, so a missing 項目０１ gives a price of 0; a
        ' fractional value becomes a Double such as 12.5, whose text Long.Parse rejects with an
        ' exception.
        Dim 項目０１単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        Dim 加算額 As Long = 0
        Dim 最終加算額 = "0"
        Dim cHasuShori As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim cHasuHoho As String = p_eoFNB公定施設情報.get端数処理方法()
        Dim 実施日数 As Long = 0

        ' Example: 項目０１ 170, 給食実施日数 22, 上限 20 and 使用有無 "1" give 170 × 20 = 3400. With any other
        ' 使用有無 the amount is just 170 and the day count is ignored.
        With p_eoFNB公定施設情報
            '実施日数を使用
            実施日数 = .get給食実施日数()

            '実施日数上限判定
            If "1" = .get給食実施日数使用有無() Then
                ' The cap is checked only when days are used; in that case a blank 上限 makes
                ' Long.Parse throw.
                If 実施日数 > Long.Parse(.get給食実施日数上限().ToString.Trim()) Then
                    実施日数 = Long.Parse(.get給食実施日数上限().ToString.Trim())
                End If
            End If

            '加算額計算
            If "1" = .get給食実施日数使用有無() Then    ' 1: 使用する
                加算額 = 項目０１単価 * 実施日数
            Else
                加算額 = 項目０１単価
            End If
        End With

        '端数処理
        Call 端数計算.加算調整額端数処理２(加算額, 1, cHasuShori, cHasuHoho, 最終加算額)

        ' 加算額をセット
        p_eoFNB公定加算１情報.set加算額(Long.Parse(最終加算額))
        ' 加算額, 加算額計 and 最終加算額 all receive the same rounded value, because this 加算 computes no
        ' separate 処遇改善 part.
        p_eoFNB公定加算１情報.set加算額計(Long.Parse(最終加算額))
        p_eoFNB公定加算１情報.set最終加算額(Long.Parse(最終加算額))

        '根拠内容にそれぞれの金額詳細をセット
        p_eoFNB公定加算１情報.set根拠内容名称０１("単価")
        p_eoFNB公定加算１情報.set根拠内容０１(Convert.ToString(項目０１単価))

        '根拠内容にそれぞれの金額詳細をセット
        If "1" = p_eoFNB公定施設情報.get給食実施日数使用有無() Then    ' 1:する
            ' The day count is recorded only when it took part in the product; otherwise 根拠内容名称０２
            ' and 根拠内容０２ are left as the object already held them.
            p_eoFNB公定加算１情報.set根拠内容名称０２("実施日数")
            p_eoFNB公定加算１情報.set根拠内容０２(Convert.ToString(実施日数))
        End If

        p_eoFNB公定加算１情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定加算１情報.get保育所変数種別()))

        LogClass.OutDebugLog("副食費徴収免除加算001 終了/ 0", "")
        Return 0

    End Function

End Module

#End Region


#Region "処遇改善等加算３ : 臨時改善"

''' <summary>
''' 処遇改善等加算３ (code 260): sums the looked-up prices times per-age figures from 計算用パラメータ１. When 特例処理
''' is 2, a second lookup under algorithm "03" is added on top.
''' </summary>
Module no260_処遇改善等加算３


    ''' <summary>処遇改善等加算３(臨時)001</summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="p_eoFNB公定施設情報">EOFNBKoteiShisetsuJoho</param>
    ''' <param name="p_eoFNB公定価格情報">EOFNBKoteiKakakuJoho</param>
    ''' <param name="p_eoFNB公定加算２情報">EOFNBKoteiKasan2Joho</param>
    ''' <returns>0:正常終了 0以外:異常終了</returns>
    Public Function 処遇改善等加算３001(ByVal iKijunDT As DateTime _
                           , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                           , ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho _
                           , ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho _
                           ) As Integer

        LogClass.OutDebugLog("処遇改善等加算３001 開始", "")

        ' 処理内容
        ' １ 加算額の計算
        ' ２ 加算額に対する端数処理

        Dim cTekiyoNengetsu As String = ""          ' 適用年月
        cTekiyoNengetsu = get適用年月(iKijunDT)
        Dim cTeiinKubun As String

        ' 分園の定員区分を利用
        Select Case p_eoFNB公定価格情報.get公定価格算定種別().ToString()
            ' Codes are matched as exact strings, so a value without the leading zero, such as
            ' "2", falls to Case Else and uses 定員区分.
            Case "02", "04"
                ' ２号３号は定員区分に分園の施設定員区分を使用
                cTeiinKubun = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()
                If p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() _
                    <> "" Then
                    ' ２号３号は調理室有であれば分園でなく本園定員区分を利用
                    cTeiinKubun = p_eoFNB公定施設情報.get定員区分().ToString().Trim()
                End If
            Case Else
                ' 定員区分施設
                cTeiinKubun = p_eoFNB公定施設情報.get定員区分().ToString().Trim()
        End Select

        ' 計算用パラメータより園初日の時点での児童数を取得
        Dim 計算用パラメータ As String() = p_eoFNB公定施設情報.get計算用パラメータ１().Split(","c)
        ' 計算用パラメータ１ must hold at least seven comma-separated numbers. Fewer raises
        ' IndexOutOfRangeException, and a blank field raises a FormatException. Positions 0–2 feed
        ' the "01"/"03" sum; positions 3–6 feed every other code.
        Dim i乳児単価 As Decimal = Decimal.Parse(計算用パラメータ(0))
        Dim i少３単価 As Decimal = Decimal.Parse(計算用パラメータ(1))
        Dim i年３単価 As Decimal = Decimal.Parse(計算用パラメータ(2))
        Dim i年４単価 As Decimal = Decimal.Parse(計算用パラメータ(3))
        Dim i年５単価 As Decimal = Decimal.Parse(計算用パラメータ(4))
        Dim i合単価１ As Decimal = Decimal.Parse(計算用パラメータ(5))
        Dim i合単価２ As Decimal = Decimal.Parse(計算用パラメータ(6))
        Dim 特例処理 As Integer = CInt(p_eoFNB公定施設情報.get計算用パラメータ２().ToString().Trim())

        Dim eoFZJigyoYokenJohou As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        Dim intRet As Integer = 単価取得.j(p_eoFNB公定加算２情報.get事業コード() _
                                , "260" _
                                , p_eoFNB公定加算２情報.get年度() _
                                , p_eoFNB公定加算２情報.get改正区分() _
                                , p_eoFNB公定加算２情報.get公定価格算定種別() _
                                , cTeiinKubun _
                                , Nothing _
                                , Nothing _
                                , Nothing _
                                , Nothing _
                                , Nothing _
                                , Nothing _
                                , Nothing _
                                , Nothing _
                                , cTekiyoNengetsu _
                                , eoFZJigyoYokenJohou _
                                )

        If intRet = -1 Then
            LogClass.OutDebugLog("処遇改善等加算３001 終了/ " & intRet, "")
            Return intRet
        End If

        ' These prices are copied into locals before any second lookup, so the 根拠内容 fields set at
        ' the end keep this first set even when 特例処理 reuses eoFZJigyoYokenJohou.
        Dim 項目０１乳児単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
        Dim 項目０２少３単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
        Dim 項目０３年３単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０３().ToString().Trim()))
        Dim 項目０４年４単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０４().ToString().Trim()))

        Dim 加算額 As Long = 0

        ' Long × Decimal yields a Decimal, and assigning it to the Long rounds to the nearest
        ' integer, with ties going to even. Example for "01": prices 5000, 3000, 2000 with figures
        ' 2, 3, 1 give 10000 + 9000 + 2000 = 21000. 項目０４ is multiplied by 0 here.
        Select Case p_eoFNB公定価格情報.get公定価格算定種別().ToString()
            Case "01", "03"
                加算額 = (項目０１乳児単価 * i乳児単価) + (項目０２少３単価 * i少３単価) + (項目０３年３単価 * i年３単価) + (項目０４年４単価 * 0)
            ' Example: the same prices plus 項目０４ 1000, with positions 3–6 equal to 1, 0, 2, 4,
            ' give 5000 + 0 + 4000 + 4000 = 13000.
            Case Else
                ' 2,3号
                加算額 = (項目０１乳児単価 * i年４単価) + (項目０２少３単価 * i年５単価) + (項目０３年３単価 * i合単価１) + (項目０４年４単価 * i合単価２)

        End Select


        ' The extra lookup takes its 定員区分 from the facility's ＰＫＧ予備０３. Its product always uses
        ' positions 0–2, whichever branch ran above, and it is added to 加算額 before rounding.
        If 特例処理 = 2 Then
            ' 特例処理の場合は１号の単価による加算額も上積みして計算
            Dim cTeiinKubunPart As String
            cTeiinKubunPart = p_eoFNB公定施設情報.getＰＫＧ予備０３().ToString().Trim()

            intRet = 単価取得.j(p_eoFNB公定加算２情報.get事業コード() _
                                    , "260" _
                                    , p_eoFNB公定加算２情報.get年度() _
                                    , p_eoFNB公定加算２情報.get改正区分() _
                                    , "03" _
                                    , cTeiinKubunPart _
                                    , Nothing _
                                    , Nothing _
                                    , Nothing _
                                    , Nothing _
                                    , Nothing _
                                    , Nothing _
                                    , Nothing _
                                    , Nothing _
                                    , cTekiyoNengetsu _
                                    , eoFZJigyoYokenJohou _
                                    )

            If intRet = -1 Then
                LogClass.OutDebugLog("処遇改善等加算３001-1gou 終了/ " & intRet, "")
                Return intRet
            End If

            Dim 項目０１保３乳児単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０１().ToString().Trim()))
            Dim 項目０２保３少３単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０２().ToString().Trim()))
            Dim 項目０３保３年３単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０３().ToString().Trim()))
            Dim 項目０４保３年４単価 = Long.Parse(Val(eoFZJigyoYokenJohou.get項目０４().ToString().Trim()))

            Dim 加算額１ As Long = 0

            加算額１ = (項目０１保３乳児単価 * i乳児単価) + (項目０２保３少３単価 * i少３単価) + (項目０３保３年３単価 * i年３単価) + (項目０４保３年４単価 * 0)

            加算額 = 加算額 + 加算額１
        End If

        ' 加算額の端数処理
        Dim cHasuShori As String = p_eoFNB公定施設情報.get端数処理桁数()
        Dim cHasuHoho As String = p_eoFNB公定施設情報.get端数処理方法()
        Dim 人数 As Long

        ' This Select reads 公定価格算定種別 from the 施設 object, not the 価格 object read above. Example:
        ' "04" with 12 二号 and 8 三号 children gives 20; other codes parse 園初日児童数計 through Val, so
        ' blank text gives 0.
        Select Case p_eoFNB公定施設情報.get公定価格算定種別()
            Case "03"
                '３号
                人数 = p_eoFNB公定施設情報.get園初日１号認定児童数()
            Case "04"
                '４号
                人数 = p_eoFNB公定施設情報.get園初日２号認定児童数() _
                     + p_eoFNB公定施設情報.get園初日３号認定児童数()
            Case Else
                '１号, ２号
                人数 = Long.Parse(Val(p_eoFNB公定施設情報.get園初日児童数計().ToString().Trim()))
        End Select

        ' Starts empty, so the Long.Parse below throws unless the rounding routine writes a number
        ' into it. no222 starts the same variable at "0" instead.
        Dim 最終加算額 As String = String.Empty
        ' Here the routine gets 人数 as its second argument, where no222 passes 1.
        Call 端数計算.加算調整額端数処理２(加算額, 人数, cHasuShori, cHasuHoho, 最終加算額)

        ' Only 加算額 is set on the 加算２ object. Names ０３–０５ are cleared, while their values still
        ' receive the first three prices.
        p_eoFNB公定加算２情報.set加算額(Long.Parse(最終加算額))
        p_eoFNB公定加算２情報.set根拠内容名称０１("合算金額")
        p_eoFNB公定加算２情報.set根拠内容名称０２("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容名称０３("")
        p_eoFNB公定加算２情報.set根拠内容名称０４("")
        p_eoFNB公定加算２情報.set根拠内容名称０５("")
        ' Holds the unrounded sum, including any 特例処理 addition; ０２ holds the count given to
        ' rounding.
        p_eoFNB公定加算２情報.set根拠内容０１(Convert.ToString( _
                                                 加算額 _
                                           ))
        p_eoFNB公定加算２情報.set根拠内容０２(Convert.ToString( _
                                                 人数 _
                                           ))
        p_eoFNB公定加算２情報.set根拠内容０３(Convert.ToString( _
                                                 項目０１乳児単価 _
                                           ))
        p_eoFNB公定加算２情報.set根拠内容０４(Convert.ToString( _
                                                 項目０２少３単価 _
                                           ))
        p_eoFNB公定加算２情報.set根拠内容０５(Convert.ToString( _
                                                 項目０３年３単価 _
                                           ))
        ' ＰＫＧ予備０１–０５ carry the fourth price and positions 3–6 of 計算用パラメータ１, even for "01"/"03",
        ' where those positions were not used.
        p_eoFNB公定加算２情報.setＰＫＧ予備０１(Convert.ToString( _
                                                 項目０４年４単価 _
                                           ))
        p_eoFNB公定加算２情報.setＰＫＧ予備０２(Convert.ToString( _
                                                 i年４単価 _
                                           ))
        p_eoFNB公定加算２情報.setＰＫＧ予備０３(Convert.ToString( _
                                                 i年５単価 _
                                           ))
        p_eoFNB公定加算２情報.setＰＫＧ予備０４(Convert.ToString( _
                                                 i合単価１ _
                                           ))
        p_eoFNB公定加算２情報.setＰＫＧ予備０５(Convert.ToString( _
                                                 i合単価２ _
                                           ))

        ' intRet is the last lookup's return value, so the caller receives whatever non -1 value
        ' 単価取得.j gave rather than a fixed 0.
        LogClass.OutDebugLog("処遇改善等加算３001 終了/ " & intRet, "")
        Return intRet
    End Function


End Module

#End Region
