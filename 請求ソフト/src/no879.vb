' Multiplies a looked-up unit price by the facility's calculation parameter to get the addition
' amount. It then stores the price as unit price and the parameter as quantity. The product is
' stored both as the amount and, as text, in the fifth basis field.
Imports System.Data.SqlClient
Imports Npgsql
Imports System.Data.OleDb
Imports 請求ソフト.単価取得ロジック
Module no879_施設_市処遇改善等加算Ⅲ
    ''' <summary>
    ''' 施設_市処遇改善等加算Ⅲ001
    ''' </summary>
    ''' <param name="iKijunDT">[IN]基準日時</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>0：正常、0以外：エラー</returns>
    Public Function 施設_市処遇改善等加算Ⅲ001(ByVal iKijunDT As Date, _
                            ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho, _
                            ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho, _
                            ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho _
                            ) As Integer

        Dim rtn As Integer = C_OK
        Dim strTekiyoNengetu As String = ""
        LogClass.OutDebugLog("施設_市処遇改善等加算Ⅲ001 開始", "")
        strTekiyoNengetu = メイン処理.get適用年月(iKijunDT)

        Dim s_eo As New eo.EOFZJigyoYokenJohou
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", _
                          p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), _
                           Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTekiyoNengetu, _
                           s_eo)

        ' Only -1 ends early, before any setter runs; other lookup codes are carried through to
        ' the return.
        If rtn = -1 Then
            LogClass.OutDebugLog("施設_市処遇改善等加算Ⅲ001 終了/ " & rtn, "")
            Return rtn
        End If

        ' Both factors are Decimal, so a fractional parameter such as 2.5 keeps its fraction in
        ' the product.
        Dim c As Decimal
        Dim d As Decimal
        c = Decimal.Parse(Val(s_eo.get項目０１().ToString.Trim))
        ' Val turns a blank calculation parameter into 0, which makes the amount 0.
        d = Decimal.Parse(Val(p_eoFNB公定施設情報.get計算用パラメータ１().ToString.Trim))

        Dim e As Decimal
        ' For a unit price of 1200 and a parameter of 2.5, e = 3000.
        e = c * d

        p_eoFNB市助成_情報.set加算額(e)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(c)
        p_eoFNB市助成_情報.set結果数量(d)
        p_eoFNB市助成_情報.set根拠内容０５(e.ToString)

        LogClass.OutDebugLog("施設_市処遇改善等加算Ⅲ001 終了/ " & rtn, "")
        Return rtn

    End Function

End Module
