' Computes a deduction for facilities that received the national-civil-servant pay-revision
' subsidy. Four amounts from the "261" price row are weighted by rates from the comma-separated
' 計算用パラメータ１ and multiplied by the integer in 計算用パラメータ２. The product and a first-day child count go
' to 端数計算.加算調整額端数処理２, and the rounded result becomes 減算調整額. The price type decides both the
' capacity class used for the lookup and which set of rates applies.
Option Strict Off
Option Explicit On


Imports 請求ソフト.単価取得ロジック.eo
Module no261_国家公務員給与改定対応部分の補助を受けた場合

  ''' <summary>
  ''' 国家公務員給与改定対応部分の補助を受けた場合001
  ''' </summary>
  ''' <param name="iKijunDT">基準年月日</param>
  ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
  ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
  ''' <param name="p_listEOFNB公定加算１情報">公定加算１情報リスト</param>
  ''' <param name="p_eoFNB公定調整情報">公定調整情報</param>
  ''' <returns>Integer</returns>
  Public Function 国家公務員給与改定対応部分の補助を受けた場合001(ByVal iKijunDT As Date, _
                              ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                              ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                              ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho), _
                              ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
    Dim RtnCd As Integer = -1
    LogClass.OutDebugLog("国家公務員給与改定対応部分の補助を受けた場合001 開始:" & p_eoFNB公定施設情報.get計算用パラメータ１() & ":" & p_eoFNB公定施設情報.get計算用パラメータ２(), "")

    '***** 1.ローカル変数の定義及び初期化 *****
    Dim Tekiyo_Nengetsu As String = ""
    Dim Teiin_Kbn_Sisetu As String = ""

    Dim Sansyoritsu1 As Decimal
    Dim Sansyoritsu2 As Decimal
    Dim Sansyoritsu3 As Decimal
    Dim Sansyoritsu4 As Decimal
    Dim Sansyoritsu5 As Decimal
    Dim Sansyoritsu6 As Decimal
    Dim Sansyoritsu7 As Decimal
    Dim Sansyo_Dekidaka As Integer

    '***** 2.施設情報テーブルの取得 *****
    Tekiyo_Nengetsu = メイン処理.get適用年月(iKijunDT)

    '新制度未移行の施設に適用する場合'
    If p_eoFNB公定価格情報.get公定価格算定種別.ToString() = "02" OrElse p_eoFNB公定価格情報.get公定価格算定種別.ToString() = "04" Then
      '本園定員区分を取得
      Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get本分園定員区分().ToString().Trim()
      ' For price types "02" and "04" the lookup key is the main/branch capacity class, unless
      ' 一括調理有無 is non-blank. In that case, and for every other type, the ordinary capacity class
      ' is used.
      If (p_eoFNB公定施設情報.get一括調理有無().ToString().Trim() <> "") Then
        Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分().ToString().Trim()
      End If
    Else
      '２．定員区分を取得'
      Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分().ToString().Trim()
    End If

    ' 計算用パラメータ１ must hold at least seven comma-separated decimals. Fewer raise
    ' IndexOutOfRangeException, and a non-numeric entry makes Decimal.Parse throw; both happen
    ' before the price lookup.
    Dim arr_dec() As String = p_eoFNB公定施設情報.get計算用パラメータ１().Split(",")
    Sansyoritsu1 = Decimal.Parse(arr_dec(0))
    Sansyoritsu2 = Decimal.Parse(arr_dec(1))
    Sansyoritsu3 = Decimal.Parse(arr_dec(2))
    Sansyoritsu4 = Decimal.Parse(arr_dec(3))
    Sansyoritsu5 = Decimal.Parse(arr_dec(4))
    Sansyoritsu6 = Decimal.Parse(arr_dec(5))
    Sansyoritsu7 = Decimal.Parse(arr_dec(6))

    ' CInt throws on blank or non-numeric text in 計算用パラメータ２.
    Sansyo_Dekidaka = CInt(p_eoFNB公定施設情報.get計算用パラメータ２().ToString().Trim)

    '***** 3.事業用途別の公定単価取得 *****
    Dim eoJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou

    RtnCd = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード(),
                                 "261",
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
      LogClass.OutDebugLog("国家公務員給与改定対応部分の補助を受けた場合001 終了/ " & CStr(RtnCd), "")
      国家公務員給与改定対応部分の補助を受けた場合001 = RtnCd
      Exit Function
    End If

    '***** 5.調整金額の計算 *****
    '概算調整額を算出
    Dim Volume1 As Long
    Dim Volume2 As Long
    Dim Volume3 As Long
    Dim Volume4 As Long
    Dim Total_Volume As Long

    Volume1 = Long.Parse(Val(eoJigyoYokenJohou.get項目０１().ToString().Trim()))
    Volume2 = Long.Parse(Val(eoJigyoYokenJohou.get項目０２().ToString().Trim()))
    Volume3 = Long.Parse(Val(eoJigyoYokenJohou.get項目０３().ToString().Trim()))
    Volume4 = Long.Parse(Val(eoJigyoYokenJohou.get項目０４().ToString().Trim()))
    Total_Volume = 0

    If p_eoFNB公定価格情報.get公定価格算定種別.ToString() = "01" OrElse p_eoFNB公定価格情報.get公定価格算定種別.ToString() = "03" Then    '特定教育・保育施設の場合'
      ' Types "01" and "03" use rates 1–3 and weight 項目０４ by 0. For example, amounts 1000, 2000
      ' and 3000 at 0.5, 0.25 and 0.1 give 500 + 500 + 300 = 1300, and a parameter-2 value of 2
      ' makes 2600. CLng rounds to the nearest whole number, with halves going to the even value.
      Total_Volume = CLng((Volume1 * Sansyoritsu1) + (Volume2 * Sansyoritsu2) + (Volume3 * Sansyoritsu3) + (Volume4 * 0))
      Total_Volume = Total_Volume * Sansyo_Dekidaka
    Else
      ' Every other price type weights all four amounts, using rates 4–7.
      Total_Volume = CLng((Volume1 * Sansyoritsu4) + (Volume2 * Sansyoritsu5) + (Volume3 * Sansyoritsu6) + (Volume4 * Sansyoritsu7))
      Total_Volume = Total_Volume * Sansyo_Dekidaka
    End If

    Dim hasusyorisuu As String = p_eoFNB公定施設情報.get端数処理桁数()
    Dim hasuHoup As String = p_eoFNB公定施設情報.get端数処理方法()

    Dim RiyouSu As Long
    ' The child count is chosen by the facility record's own price type. "03" takes the first-day
    ' 1号 children and "04" the sum of 2号 and 3号. Anything else takes the first-day total through
    ' Val, which treats blank text as 0.
    Select Case p_eoFNB公定施設情報.get公定価格算定種別()
      Case "03"
        RiyouSu = p_eoFNB公定施設情報.get園初日１号認定児童数()
      Case "04"
        RiyouSu = p_eoFNB公定施設情報.get園初日２号認定児童数() + p_eoFNB公定施設情報.get園初日３号認定児童数()
      Case Else
        RiyouSu = Long.Parse(Val(p_eoFNB公定施設情報.get園初日児童数計().ToString().Trim()))
    End Select

    Dim hasuKeisan As String = String.Empty
    '***** 端数処理調整額の計算　***** '
    Call 端数計算.加算調整額端数処理２(Total_Volume, RiyouSu, hasusyorisuu, hasuHoup, hasuKeisan)

    '減算調整額を計算
    p_eoFNB公定調整情報.set加算調整額(0)
    ' Stored without negation. Long.Parse throws FormatException if hasuKeisan holds no number.
    p_eoFNB公定調整情報.set減算調整額(Long.Parse(hasuKeisan))

    p_eoFNB公定調整情報.set根拠内容名称０１("合算金額")
    p_eoFNB公定調整情報.set根拠内容名称０２("初日の利用子ども数")
    ' Names for slots 03–05 are cleared while their values still receive Volume1–3, so those
    ' values appear without labels.
    p_eoFNB公定調整情報.set根拠内容名称０３("")
    p_eoFNB公定調整情報.set根拠内容名称０４("")
    p_eoFNB公定調整情報.set根拠内容名称０５("")


    p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(Total_Volume))
    p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(RiyouSu))
    p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(Volume1))
    p_eoFNB公定調整情報.set根拠内容０４(Convert.ToString(Volume2))
    p_eoFNB公定調整情報.set根拠内容０５(Convert.ToString(Volume3))

    LogClass.OutDebugLog("国家公務員給与改定対応部分の補助を受けた場合001 終了/ " & CStr(RtnCd), "")
    国家公務員給与改定対応部分の補助を受けた場合001 = RtnCd
  End Function

End Module
