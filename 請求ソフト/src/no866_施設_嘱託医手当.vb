' Computes the commissioned-doctor allowance by receiving-facility class. Calculation parameter 1
' becomes a two-character selection key, the matching row is fetched with 単価取得2, and its item 01
' is stored as the unit price and the add-on amount, with quantity 1.
Imports 請求ソフト.単価取得ロジック.eo
Imports 請求ソフト.単価取得ロジック

Module no866_施設_嘱託医手当
    Public Function 施設_嘱託医手当_受入施設区分001(ByVal iKijunDT As Date, ByVal p_eoFNB公定施設情報 As EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As EOFNBKoteiKakakuJoho, ByRef p_eoFNB市助成_情報 As ShiJoseiJoho) As Integer
        '========================================================================================
        '   関数名 : 施設_嘱託医手当_受入施設区分001
        '   機能   : 施設_嘱託医手当_受入施設区分の単価を取得する
        '----------------------------------------------------------------------------------------
        LogClass.OutDebugLog("施設_嘱託医手当_受入施設区分001 開始", "")
        '----------------------------------------------------------------------------------------
        '   宣言
        '----------------------------------------------------------------------------------------

        Dim 適用年月 As String = ""
        Dim 選択区分 As String
        Dim 結果値 As Integer
        Dim 項目０１ As Long

        '----------------------------------------------------------------------------------------
        '   適用年月取得
        '----------------------------------------------------------------------------------------
        適用年月 = メイン処理.get適用年月(iKijunDT)

        選択区分 = Module1.Right("00" & p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim(), 2)

        ' The key is zero-padded, so "3" becomes "03" and a blank parameter becomes "00". It is
        ' passed in a different optional slot of 単価取得2 from the one the capacity band uses in the
        ' other allowance.
        Dim eo事業者区分 As New eo.EOFZJigyoYokenJohou
        結果値 = 単価取得2( _
            p_eoFNB市助成_情報.get事業コード(), _
            "250", _
            p_eoFNB市助成_情報.get年度(), _
            p_eoFNB市助成_情報.get改正区分(), _
            p_eoFNB市助成_情報.get公定価格算定種別(), _
            p_eoFNB市助成_情報.get保育所変数種別(), , , , , , , 選択区分, , _
            適用年月, eo事業者区分)
        ' A -1 from the lookup is returned before any field of the subsidy object is written.
        If 結果値 = -1 Then
            LogClass.OutDebugLog("施設_嘱託医手当_受入施設区分001 終了/ " & 結果値, "")
            施設_嘱託医手当_受入施設区分001 = 結果値
            Exit Function
        End If

        項目０１ = Long.Parse(Val(eo事業者区分.get項目０１().ToString.Trim()))


        p_eoFNB市助成_情報.set加算額(項目０１)
        p_eoFNB市助成_情報.set加算名(Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(項目０１)
        p_eoFNB市助成_情報.set結果数量(1)
        LogClass.OutDebugLog("施設_嘱託医手当_受入施設区分001 終了/ " & 結果値, "")
        施設_嘱託医手当_受入施設区分001 = 結果値
        Exit Function

    End Function

End Module
