' Limits a subsidy addition to the lower of two figures: the rounded-up screen input and the unit
' price fetched for the record's year and categories. Both figures, the chosen amount and the
' addition name are then stored back on the record.
Imports System.Data.SqlClient
Imports Npgsql
Imports System.Data.OleDb
Imports 請求ソフト.単価取得ロジック
Module no832_児童_補足給付_教材費行事費
    ''' <summary>
    ''' 児童_補足給付_教材費行事費001
    ''' </summary>
    ''' <param name="iKijunDT">[IN]基準日時</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>0：正常、0以外：エラー</returns>
    Public Function 児童_補足給付_教材費行事費001(ByVal iKijunDT As Date, _
                            ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho, _
                            ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho, _
                            ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho _
                            ) As Integer

        Dim rtn As Integer = C_OK
        Dim strTekiyoNengetu As String = ""
        Dim c As Long
        Dim d As Long

        LogClass.OutDebugLog("児童_補足給付_教材費行事費001 開始", "")

        strTekiyoNengetu = メイン処理.get適用年月(iKijunDT)

        ' A blank input becomes 0 through Val, and a fractional input is rounded up, so "1200.01"
        ' becomes 1201.
        c = Math.Ceiling(Decimal.Parse(Val(p_eoFNB市助成_情報.get画面入力値１().ToString.Trim)))
        Dim s_eo As New eo.EOFZJigyoYokenJohou
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", _
                          p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), _
                           Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTekiyoNengetu, _
                           s_eo)

        ' Only a -1 result stops here with the record unchanged; other lookup codes flow through
        ' to the final return.
        If rtn = -1 Then
            LogClass.OutDebugLog("児童_補足給付_教材費行事費001 終了/ " & rtn, "")
            Return rtn
        End If

        d = Long.Parse(Val(s_eo.get項目０１().ToString.Trim))

        ' For c = 1201 and d = 1500 the stored amount is 1201, because the input is below the
        ' looked-up price.
        If d < c Then
            p_eoFNB市助成_情報.set加算額(d)
        Else
            p_eoFNB市助成_情報.set加算額(c)
        End If
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果処遇改善等単価(d)
        p_eoFNB市助成_情報.set結果数量(c)

        LogClass.OutDebugLog("児童_補足給付_教材費行事費001 終了/ " & rtn, "")
        Return rtn

    End Function
End Module
