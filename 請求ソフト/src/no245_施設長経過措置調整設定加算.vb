' Computes a positive add-on adjustment for the 施設長経過措置 from the "245" price row. The amount is
' 項目０１ as the base plus 項目０２ as the treatment-improvement unit price times the facility's 加算率. The
' result goes to 加算調整額 with 減算調整額 zero, the three inputs are echoed as basis, and 予備０５ receives
' the 加算名. A -1 lookup result returns at once.
Option Strict Off
Option Explicit On


Imports 請求ソフト.単価取得ロジック.eo
Module no245_施設長経過措置調整設定加算

  ''' <summary>
  ''' 施設長経過措置調整設定001
  ''' </summary>
  ''' <param name="iKijunDT">基準年月日</param>
  ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
  ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
  ''' <param name="p_listEOFNB公定加算１情報">公定加算１情報リスト</param>
  ''' <param name="p_eoFNB公定調整情報">公定調整情報</param>
  ''' <returns>Integer</returns>
  Public Function 施設長経過措置調整設定001(ByVal iKijunDT As Date, _
                              ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                              ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                              ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho), _
                              ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
    Dim RtnCd As Integer = -1
    LogClass.OutDebugLog("施設長経過措置調整設定001 開始", "")

    '***** 1.ローカル変数の定義及び初期化 *****
    Dim Tekiyo_Nengetsu As String = ""
    Dim Teiin_Kbn_Sisetu As String = ""

    '***** 2.施設情報テーブルの取得 *****
    Tekiyo_Nengetsu = メイン処理.get適用年月(iKijunDT)
    Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分()

    '***** 3.事業用途別の公定単価取得 *****
    Dim eoJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou

    RtnCd = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード(),
                                 "245",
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
      LogClass.OutDebugLog("施設長経過措置調整設定001 終了/ " & CStr(RtnCd), "")
      施設長経過措置調整設定001 = RtnCd
      Exit Function
    End If

    '***** 5.調整額の計算 *****
    Dim FNB_KIHON_TANKA As Long
    Dim FNB_SYOGU_KAIZEN As Long
    ' Val before Long.Parse makes blank or non-numeric text count as 0, where no241 would throw.
    FNB_KIHON_TANKA = Long.Parse(Val(eoJigyoYokenJohou.get項目０１().ToString().Trim()))
    FNB_SYOGU_KAIZEN = Long.Parse(Val(eoJigyoYokenJohou.get項目０２().ToString().Trim()))

    Dim FNB_KASANRT As Integer = p_eoFNB公定施設情報.get加算率()
    Dim chousei As Long

    ' For example, base 20000, unit price 300 and rate 10 give 20000 + 300 × 10 = 23000. No
    ' rounding step is applied.
    chousei = FNB_KIHON_TANKA + FNB_SYOGU_KAIZEN * FNB_KASANRT
    '***** 6.計算結果の後処理 *****
    p_eoFNB公定調整情報.set加算調整額(Convert.ToString(chousei))
    p_eoFNB公定調整情報.set減算調整額(0)

    p_eoFNB公定調整情報.set根拠内容名称０１("基本額")
    p_eoFNB公定調整情報.set根拠内容名称０２("処遇改善等単価")
    p_eoFNB公定調整情報.set根拠内容名称０３("加算率")

    p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(FNB_KIHON_TANKA))
    p_eoFNB公定調整情報.set根拠内容０２(Convert.ToString(FNB_SYOGU_KAIZEN))
    p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(FNB_KASANRT))

    '２０２１年７月追加ここから
    p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))
    '２０２１年７月追加ここまで

    LogClass.OutDebugLog("施設長経過措置調整設定001 終了/ " & CStr(RtnCd), "")
    施設長経過措置調整設定001 = RtnCd
  End Function

End Module
