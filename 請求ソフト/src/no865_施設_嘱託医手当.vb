' Computes the commissioned-doctor allowance from the facility's capacity. The capacity held in
' calculation parameter 1 is mapped to a band key, the band's row is looked up with 単価取得2, and its
' item 01 is stored as both the unit price and the add-on amount, with quantity 1. A capacity of 0
' skips the lookup and stores 0.
Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.単価取得ロジック

Module no865_施設_嘱託医手当
    Public Function 施設_嘱託医手当_定員区分001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_嘱託医手当_定員区分001
        '   機能   : 施設_嘱託医手当_定員区分の単価を取得する
        '----------------------------------------------------------------------------------------
        Dim 結果値 As Integer
        LogClass.OutDebugLog("施設_嘱託医手当_定員区分001 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 定員区分入力値 As String
        Dim 定員区分 As String = ""
        Dim 項目０１ As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        定員区分入力値 = p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim()

        ' CType throws on a blank or non-numeric parameter. The bands are upper bounds checked in
        ' order, so 45 gives "60", 220 gives "200" just as 200 does, 240 and above give
        ' "9999999999", and negative values fall into "40".
        Select Case CType(定員区分入力値, Integer)
            Case 0
                定員区分 = ""
            Case Is <= 40
                定員区分 = "40"
            Case Is <= 60
                定員区分 = "60"
            Case Is <= 90
                定員区分 = "90"
            Case Is <= 120
                定員区分 = "120"
            Case Is <= 150
                定員区分 = "150"
            Case Is <= 180
                定員区分 = "180"
            Case Is <= 200
                定員区分 = "200"
            Case Is <= 239
                定員区分 = "200"
            Case Else
                定員区分 = "9999999999"
        End Select

        項目０１ = 0

        ' With capacity 0 no lookup runs: 項目０１ stays 0 and 結果値 keeps its default of 0, so the
        ' function reports 0 with a zero amount.
        If 定員区分 <> "" Then

            Dim eo事業者区分 As New EOFZJigyoYokenJohou

            結果値 = 単価取得2(p_eoFNB市助成_情報.get事業コード(), _
                                  "250", _
                                   p_eoFNB市助成_情報.get年度(), _
                                   p_eoFNB市助成_情報.get改正区分(), _
                                   p_eoFNB市助成_情報.get公定価格算定種別(), _
                                   p_eoFNB市助成_情報.get保育所変数種別(), 定員区分, , , , , , , , _
                                   適用年月, eo事業者区分)

            If 結果値 = -1 Then
                LogClass.OutDebugLog("施設_嘱託医手当_定員区分001 終了/ " & 結果値, "")
                施設_嘱託医手当_定員区分001 = 結果値
                Exit Function
            End If

            項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))

        End If

        p_eoFNB市助成_情報.set加算額(項目０１)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(項目０１)
        p_eoFNB市助成_情報.set結果数量(1)
        LogClass.OutDebugLog("施設_嘱託医手当_定員区分001 終了/ " & 結果値, "")
        施設_嘱託医手当_定員区分001 = 結果値
        Exit Function

    End Function
End Module
