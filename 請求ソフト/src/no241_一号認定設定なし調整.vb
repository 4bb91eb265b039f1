' Computes a deduction adjustment for 一号認定設定なし in two variants. Both look up unit prices with
' 単価取得.単価取得2 under code "241". The lookup keys are the adjustment record's business code, fiscal
' year, revision and price type, plus the facility's region and capacity class. Both read 項目０１ as
' the base amount and 項目０２ as the treatment-improvement unit price. Each writes the negated result
' to 減算調整額 and zero to 加算調整額, echoes the three inputs as 根拠内容, and puts a 加算名 into 予備０５ on the
' ByRef adjustment record. 002 also adds a regional rate and applies the facility's rounding
' settings.
Option Strict Off
Option Explicit On


Imports 請求ソフト.単価取得ロジック.eo
Module no241_一号認定設定なし調整

  ''' <summary>
  ''' 一号認定設定なし調整001
  ''' </summary>
  ''' <param name="iKijunDT">基準年月日</param>
  ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
  ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
  ''' <param name="p_listEOFNB公定加算１情報">公定加算１情報リスト</param>
  ''' <param name="p_eoFNB公定調整情報">公定調整情報</param>
  ''' <returns>Integer</returns>
  Public Function 一号認定設定なし調整001(ByVal iKijunDT As Date, _
                              ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                              ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                              ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho), _
                              ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
    ' Return code: -1 means the price lookup failed. Any other value returned by 単価取得2 is passed
    ' back unchanged at the end.
    Dim RtnCd As Integer = -1
    LogClass.OutDebugLog("一号認定設定なし調整001 開始", "")

    '***** 1.ローカル変数の定義及び初期化 *****
    Dim Tekiyo_Nengetsu As String = ""
    Dim Teiin_Kbn_Sisetu As String = ""

    '***** 2.施設情報テーブルの取得 *****
    Tekiyo_Nengetsu = メイン処理.get適用年月(iKijunDT)
    ' The capacity class and the region are the only facility-specific lookup keys. Every key
    ' position between the capacity class and the applicable month is passed as vbNullString.
    Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分()

    '***** 3.事業用途別の公定単価取得 *****
    Dim eoJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou

    RtnCd = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード(),
                                 "241",
                                 p_eoFNB公定調整情報.get年度(),
                                 p_eoFNB公定調整情報.get改正区分(),
                                 p_eoFNB公定調整情報.get公定価格算定種別(),
                                 p_eoFNB公定施設情報.get地域区分(),
                                 Teiin_Kbn_Sisetu,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 Tekiyo_Nengetsu,
                                 eoJigyoYokenJohou)

    ' On lookup failure no field of the adjustment record has been written yet, so the caller gets
    ' -1 and the record as it came in.
    If RtnCd = -1 Then
      LogClass.OutDebugLog("一号認定設定なし調整001 終了/ " & CStr(RtnCd), "")
      一号認定設定なし調整001 = RtnCd
      Exit Function
    End If

    '***** 5.調整額の計算 *****
    Dim FNB_KIHON_TANKA As String
    Dim FNB_SYOGU_KAIZEN As String
    ' Unit prices stay as trimmed strings so they can be echoed verbatim into 根拠内容. Long.Parse
    ' below throws FormatException if either is blank or non-numeric.
    FNB_KIHON_TANKA = eoJigyoYokenJohou.get項目０１().ToString().Trim()
    FNB_SYOGU_KAIZEN = eoJigyoYokenJohou.get項目０２().ToString().Trim()

    ' The rate is used as a whole number here. For example, base 1000, unit price 50 and rate 12
    ' give 1000 + 50 × 12 = 1600.
    Dim FNB_KASANRT As Integer = p_eoFNB公定施設情報.get加算率()
    Dim chousei As Long
    '基本額 + 処遇改善等単価 × 加算率を計算する
    chousei = (Long.Parse(FNB_KIHON_TANKA) + (Long.Parse(FNB_SYOGU_KAIZEN) * FNB_KASANRT))

    '***** 6.計算結果の後処理 *****
    p_eoFNB公定調整情報.set加算調整額(0)
    ' Stored negated, so the example above becomes 減算調整額 -1600. No rounding step is applied in
    ' this variant.
    p_eoFNB公定調整情報.set減算調整額(chousei * -1)

    p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
    p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
    p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

    p_eoFNB公定調整情報.set根拠内容０１(FNB_KIHON_TANKA)
    p_eoFNB公定調整情報.set根拠内容０２(FNB_SYOGU_KAIZEN)
    p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(FNB_KASANRT))

    '２０２１年７月追加ここから
    p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))
    '２０２１年７月追加ここまで

    LogClass.OutDebugLog("一号認定設定なし調整001 終了/ " & CStr(RtnCd), "")
    一号認定設定なし調整001 = RtnCd
  End Function


  ''' <summary>
  ''' 一号認定設定なし調整002
  ''' </summary>
  ''' <param name="iKijunDT">基準年月日</param>
  ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
  ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
  ''' <param name="p_listEOFNB公定加算１情報">公定加算１情報リスト</param>
  ''' <param name="p_eoFNB公定調整情報">公定調整情報</param>
  ''' <returns>Integer</returns>
  Public Function 一号認定設定なし調整002(ByVal iKijunDT As Date, _
                              ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                              ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                              ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho), _
                              ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
    Dim RtnCd As Integer = -1
    LogClass.OutDebugLog("一号認定設定なし調整002 開始", "")

    '***** 1.ローカル変数の定義及び初期化 *****
    Dim Tekiyo_Nengetsu As String = ""
    Dim Teiin_Kbn_Sisetu As String = ""

    '***** 2.施設情報テーブルの取得 *****
    Tekiyo_Nengetsu = メイン処理.get適用年月(iKijunDT)
    Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分()

    '***** 3.事業用途別の公定単価取得 *****
    Dim eoJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou

    RtnCd = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード(),
                                 "241",
                                 p_eoFNB公定調整情報.get年度(),
                                 p_eoFNB公定調整情報.get改正区分(),
                                 p_eoFNB公定調整情報.get公定価格算定種別(),
                                 p_eoFNB公定施設情報.get地域区分(),
                                 Teiin_Kbn_Sisetu,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 vbNullString,
                                 Tekiyo_Nengetsu,
                                 eoJigyoYokenJohou)

    If RtnCd = -1 Then
      LogClass.OutDebugLog("一号認定設定なし調整002 終了/ " & CStr(RtnCd), "")
      一号認定設定なし調整002 = RtnCd
      Exit Function
    End If

    '***** 5.調整額の計算 *****
    Dim FNB_KIHON_TANKA As String
    Dim FNB_SYOGU_KAIZEN As String
    FNB_KIHON_TANKA = eoJigyoYokenJohou.get項目０１().ToString().Trim()
    FNB_SYOGU_KAIZEN = eoJigyoYokenJohou.get項目０２().ToString().Trim()
    ' The regional rate from 項目０３ stays 0 when that field is blank or not numeric.
    Dim FNB_CHIIKI_KASANRT As Decimal = 0.0 '地域加算率
    If IsNumeric(eoJigyoYokenJohou.get項目０３().ToString().Trim()) Then
      FNB_CHIIKI_KASANRT = CDec(eoJigyoYokenJohou.get項目０３().ToString().Trim())
    End If
    ' A facility whose 加算率ｃ is "0" gets no regional component, even if the price table supplies
    ' one.
    If p_eoFNB公定施設情報.get加算率ｃ = "0" Then
      FNB_CHIIKI_KASANRT = 0.0
    End If

    Dim FNB_KASANRT As Decimal = CDec(p_eoFNB公定施設情報.get加算率())

    ' The regional rate is a percentage added as a fraction. For example, rate 12 with regional
    ' rate 3 becomes 12.03.
    FNB_KASANRT = FNB_KASANRT + (FNB_CHIIKI_KASANRT / 100)

    Dim chousei As Long
    '基本額 + 処遇改善等単価 × 加算率を計算し、小数点以下を切り捨てる
    chousei = Int((CDec(Long.Parse(FNB_KIHON_TANKA)) + (CDec(Long.Parse(FNB_SYOGU_KAIZEN)) * FNB_KASANRT)))

    ' Fixed at 1 as the second argument of 加算調整額端数処理２; no261 passes a child count in that
    ' position.
    Dim hasusyorisuu As Long = 1
    Dim hasuHoup As String = p_eoFNB公定施設情報.get端数処理桁数()
    Dim hasusyorihouho As String = p_eoFNB公定施設情報.get端数処理方法()
    Dim hasuKeisan As String = String.Empty

    ' The rounded amount is read back as text from hasuKeisan.
    Call 端数計算.加算調整額端数処理２(chousei, hasusyorisuu, hasuHoup, hasusyorihouho, hasuKeisan)

    '***** 6.計算結果の後処理 *****
    p_eoFNB公定調整情報.set加算調整額(0)
    ' Val then Long.Parse turn the returned text into a whole amount, which is negated as in 001.
    p_eoFNB公定調整情報.set減算調整額(Long.Parse(Val(hasuKeisan)) * -1)

    p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
    p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
    p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

    p_eoFNB公定調整情報.set根拠内容０１(FNB_KIHON_TANKA)
    p_eoFNB公定調整情報.set根拠内容０２(FNB_SYOGU_KAIZEN)
    ' 根拠内容０３ shows the combined decimal rate, e.g. "12.03", not the facility rate alone.
    p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(FNB_KASANRT))

    '２０２１年７月追加ここから
    p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))
    '２０２１年７月追加ここまで

    LogClass.OutDebugLog("一号認定設定なし調整002 終了/ " & CStr(RtnCd), "")
    一号認定設定なし調整002 = RtnCd
  End Function

End Module
