' Sets a deduction adjustment for 連携施設設定なし taken directly from the price table. The method looks
' up code "242" with the same keys as the other adjustment modules and reads 項目０１ as the amount.
' It writes that amount to 減算調整額 with 加算調整額 zero, echoes it as the 基本額 basis, and sets 予備０５ to the
' 加算名. A -1 from the lookup returns immediately, before any field of the adjustment record is
' written.
Option Strict Off
Option Explicit On


Imports 請求ソフト.単価取得ロジック.eo
Module no242_連携施設設定なし調整

  ''' <summary>
  ''' 連携施設設定なし調整001
  ''' </summary>
  ''' <param name="iKijunDT">基準年月日</param>
  ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
  ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
  ''' <param name="p_listEOFNB公定加算１情報">公定加算１情報リスト</param>
  ''' <param name="p_eoFNB公定調整情報">公定調整情報</param>
  ''' <returns>Integer</returns>
  Public Function 連携施設設定なし調整001(ByVal iKijunDT As Date, _
                              ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                              ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                              ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho), _
                              ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
    Dim RtnCd As Integer = -1
    LogClass.OutDebugLog("連携施設設定なし調整001 開始", "")

    '***** 1.ローカル変数の定義及び初期化 *****
    Dim Tekiyo_Nengetsu As String = ""
    Dim Teiin_Kbn_Sisetu As String = ""

    '***** 2.施設情報テーブルの取得 *****
    Tekiyo_Nengetsu = メイン処理.get適用年月(iKijunDT)
    Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分()

    '***** 3.事業用途別の公定単価取得 *****
    Dim eoJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou

    RtnCd = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード(),
                                 "242",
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
      LogClass.OutDebugLog("連携施設設定なし調整001 終了/ " & CStr(RtnCd), "")
      連携施設設定なし調整001 = RtnCd
      Exit Function
    End If

    '***** 5.調整額の計算 *****
    Dim toSetteiService As String
    ' Kept as trimmed text so the same string fills 根拠内容０１. Long.Parse below throws
    ' FormatException if it is blank or non-numeric.
    toSetteiService = eoJigyoYokenJohou.get項目０１().ToString().Trim()

    '***** 6.計算結果の後処理 *****
    p_eoFNB公定調整情報.set加算調整額(0)
    ' Unlike no241, the amount is stored as read, without negation, so its sign comes from the
    ' table value itself.
    p_eoFNB公定調整情報.set減算調整額(Long.Parse(toSetteiService))

    p_eoFNB公定調整情報.set根拠内容名称０１("基本額")

    ' Only the first basis slot is filled; slots 02 and 03 are not set here.
    p_eoFNB公定調整情報.set根拠内容０１(toSetteiService)

    '２０２１年７月追加ここから
    p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))
    '２０２１年７月追加ここまで

    LogClass.OutDebugLog("連携施設設定なし調整001 終了/ " & CStr(RtnCd), "")
    連携施設設定なし調整001 = RtnCd
  End Function

End Module
