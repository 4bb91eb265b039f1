' Computes the 食事搬入 adjustment from the base portion of the official price plus selected add-on
' amounts, with a coefficient chosen by required-care category. After the "243" price lookup, 項目２１
' through ４０ list add-on variable types, and the matching final amounts are summed from the add-on
' list. 項目１１ or １２ supplies the coefficient, and 端数計算.加算調整額端数処理 produces the deduction. When the
' price record carries a ＰＫＧ予備０１ that is neither blank nor "0", the same calculation is repeated
' with that value in place of the base portion, and the result goes to ＰＫＧ予備０２.
Option Strict Off
Option Explicit On


Imports 請求ソフト.単価取得ロジック.eo
Module no243_食事搬入調整

  ''' <summary>
  ''' 食事搬入調整001
  ''' </summary>
  ''' <param name="iKijunDT">基準年月日</param>
  ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
  ''' <param name="p_eoFNB公定価格情報">公定価格情報</param>
  ''' <param name="p_listEOFNB公定加算１情報">公定加算１情報リスト</param>
  ''' <param name="p_eoFNB公定調整情報">公定調整情報</param>
  ''' <returns>Integer</returns>
  Public Function 食事搬入調整001(ByVal iKijunDT As Date, _
                              ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, _
                              ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, _
                              ByVal p_listEOFNB公定加算１情報 As List(Of EOFNBKoteiKasan1Joho), _
                              ByRef p_eoFNB公定調整情報 As EOFNBKoteiChoseiJoho) As Integer
    Dim RtnCd As Integer = -1
    LogClass.OutDebugLog("食事搬入調整001 開始", "")

    '***** 1.ローカル変数の定義及び初期化 *****
    Dim Tekiyo_Nengetsu As String = ""
    Dim Teiin_Kbn_Sisetu As String = ""

    '***** 2.施設情報テーブルの取得 *****
    Tekiyo_Nengetsu = メイン処理.get適用年月(iKijunDT)
    Teiin_Kbn_Sisetu = p_eoFNB公定施設情報.get定員区分()

    '***** 3.事業用途別の公定単価取得 *****
    Dim eoJigyoYokenJohou As EOFZJigyoYokenJohou = New EOFZJigyoYokenJohou

    RtnCd = 単価取得.単価取得2(p_eoFNB公定調整情報.get事業コード(),
                                 "243",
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
      LogClass.OutDebugLog("食事搬入調整001 終了/ " & CStr(RtnCd), "")
      食事搬入調整001 = RtnCd
      Exit Function
    End If

    '***** 5.調整額の計算 *****
    Dim kihonKingaku As Long '基本額
    Dim Keisu As Long

    ' The running total starts from 基本部分 of the price record; matching add-on amounts are added to
    ' it below.
    kihonKingaku = p_eoFNB公定価格情報.get基本部分()

    '***** 4.加算リストの加算額を足していく *****
    Dim i As Integer
    Dim eoKasanJohou As New EOFNBKoteiKasan1Joho
    Dim Kasancnt As Integer
    Kasancnt = p_listEOFNB公定加算１情報.Count
    Dim kasanname As String = String.Empty

    ' Up to 20 add-on codes are read, from 項目２１ through 項目４０ in order. The first blank one ends
    ' the scan, so any codes after a gap are ignored.
    For i = 1 To 20
      If i = 1 Then
        kasanname = eoJigyoYokenJohou.get項目２１().ToString().Trim()
      ElseIf i = 2 Then
        kasanname = eoJigyoYokenJohou.get項目２２().ToString().Trim()
      ElseIf i = 3 Then
        kasanname = eoJigyoYokenJohou.get項目２３().ToString().Trim()
      ElseIf i = 4 Then
        kasanname = eoJigyoYokenJohou.get項目２４().ToString().Trim()
      ElseIf i = 5 Then
        kasanname = eoJigyoYokenJohou.get項目２５().ToString().Trim()
      ElseIf i = 6 Then
        kasanname = eoJigyoYokenJohou.get項目２６().ToString().Trim()
      ElseIf i = 7 Then
        kasanname = eoJigyoYokenJohou.get項目２７().ToString().Trim()
      ElseIf i = 8 Then
        kasanname = eoJigyoYokenJohou.get項目２８().ToString().Trim()
      ElseIf i = 9 Then
        kasanname = eoJigyoYokenJohou.get項目２９().ToString().Trim()
      ElseIf i = 10 Then
        kasanname = eoJigyoYokenJohou.get項目３０().ToString().Trim()
      ElseIf i = 11 Then
        kasanname = eoJigyoYokenJohou.get項目３１().ToString().Trim()
      ElseIf i = 12 Then
        kasanname = eoJigyoYokenJohou.get項目３２().ToString().Trim()
      ElseIf i = 13 Then
        kasanname = eoJigyoYokenJohou.get項目３３().ToString().Trim()
      ElseIf i = 14 Then
        kasanname = eoJigyoYokenJohou.get項目３４().ToString().Trim()
      ElseIf i = 15 Then
        kasanname = eoJigyoYokenJohou.get項目３５().ToString().Trim()
      ElseIf i = 16 Then
        kasanname = eoJigyoYokenJohou.get項目３６().ToString().Trim()
      ElseIf i = 17 Then
        kasanname = eoJigyoYokenJohou.get項目３７().ToString().Trim()
      ElseIf i = 18 Then
        kasanname = eoJigyoYokenJohou.get項目３８().ToString().Trim()
      ElseIf i = 19 Then
        kasanname = eoJigyoYokenJohou.get項目３９().ToString().Trim()
      ElseIf i = 20 Then
        kasanname = eoJigyoYokenJohou.get項目４０().ToString().Trim()
      End If
      If String.Empty = kasanname Then
        Exit For
      End If

      Dim j As Integer
      For j = 0 To Kasancnt - 1
        ' Codes are compared as three characters: "5" becomes "005", "12" becomes "012", and a
        ' longer code keeps only its last three characters. Every matching list entry is added, so
        ' an entry repeated in the list counts more than once.
        If String.Equals(p_listEOFNB公定加算１情報(j).get保育所変数種別(), Right("000" & kasanname, 3)) Then
          ' For example, 基本部分 5000 with matching add-ons of 200 and 100 gives a total of 5300.
          kihonKingaku = kihonKingaku + p_listEOFNB公定加算１情報(j).get最終加算額().ToString().Trim()
        End If
      Next
    Next

    ' Any 保育必要量区分 other than "00", "01" or "02" leaves the coefficient at 0.
    Keisu = 0

    Dim hosyouhinkubetu As String = p_eoFNB公定調整情報.get保育必要量区分().ToString().Trim()
    Select Case hosyouhinkubetu
      Case "00"
        ' Val yields 0 for a blank or non-numeric field, so the coefficient becomes 0 instead of
        ' throwing.
        Keisu = Long.Parse(Val((eoJigyoYokenJohou.get項目１１().ToString().Trim())))
      Case "01"
        Keisu = Long.Parse(Val((eoJigyoYokenJohou.get項目１２().ToString().Trim())))
      ' "02" uses 項目１１, the same as "00"; only "01" reads 項目１２.
      Case "02"
        Keisu = Long.Parse(Val((eoJigyoYokenJohou.get項目１１().ToString().Trim())))
    End Select

    Dim hasusyorisuu As String = p_eoFNB公定施設情報.get端数処理桁数()
    Dim hasuHoup As String = p_eoFNB公定施設情報.get端数処理方法()
    Dim hasuKeisan As String = String.Empty

    ' The total and the coefficient go to the rounding routine together with the facility's digit
    ' count and method. The result is read back from hasuKeisan.
    Call 端数計算.加算調整額端数処理(kihonKingaku, Keisu, hasusyorisuu, hasuHoup, hasuKeisan)

    '***** 6.計算結果の後処理 *****
    p_eoFNB公定調整情報.set加算調整額(0)
    ' Stored as returned, without the negation no241 applies.
    p_eoFNB公定調整情報.set減算調整額(Long.Parse(hasuKeisan))

    p_eoFNB公定調整情報.set根拠内容名称０１("金額計")
    ' Only slots 01 and 03 are labelled; slot 02 is left as it was.
    p_eoFNB公定調整情報.set根拠内容名称０３("係数")

    ' The basis shows the total before any ＰＫＧ予備０１ substitution below.
    p_eoFNB公定調整情報.set根拠内容０１(Convert.ToString(kihonKingaku))
    p_eoFNB公定調整情報.set根拠内容０３(Convert.ToString(Keisu))

    '２０２１年７月追加ここから
    p_eoFNB公定調整情報.set予備０５(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB公定調整情報.get保育所変数種別))
    '２０２１年７月追加ここまで

    If (p_eoFNB公定価格情報.getＰＫＧ予備０１.ToString().Trim() <> "") AndAlso (p_eoFNB公定価格情報.getＰＫＧ予備０１.ToString().Trim() <> "0") Then
      '食材料費を引く。（更に加算後の食材料費（通常）を足す。）
      kihonKingaku = kihonKingaku - p_eoFNB公定価格情報.get基本部分() + Long.Parse(Val(p_eoFNB公定価格情報.getＰＫＧ予備０１.ToString().Trim()))
      ' The line above swaps the base portion for ＰＫＧ予備０１. With 基本部分 5000, a total of 5300 and
      ' ＰＫＧ予備０１ of 5200, the new total is 5300 − 5000 + 5200 = 5500, which is then rounded with
      ' the same coefficient and settings.
      Dim hasuKeisanPKG As String = ""
      Call 端数計算.加算調整額端数処理(kihonKingaku, Keisu, hasusyorisuu, hasuHoup, hasuKeisanPKG)
      ' The adjustment record's ＰＫＧ予備０１ is set to "0" and the alternate result goes to ＰＫＧ予備０２;
      ' 減算調整額 keeps the original figure.
      p_eoFNB公定調整情報.setＰＫＧ予備０１("0")
      p_eoFNB公定調整情報.setＰＫＧ予備０２(hasuKeisanPKG)
    End If

    LogClass.OutDebugLog("食事搬入調整001 終了/ " & CStr(RtnCd), "")
    食事搬入調整001 = RtnCd
  End Function

End Module
