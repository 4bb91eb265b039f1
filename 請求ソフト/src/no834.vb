' Looks up a fixed unit price for the record's business code, year and categories. It stores that
' price unchanged as both the addition amount and the result unit price, along with the addition
' name. No screen input is used, and the lookup keys are logged on both the failure path and the
' success path.
Imports System.Data.SqlClient
Imports Npgsql
Imports System.Data.OleDb
Imports 請求ソフト.単価取得ロジック
Module no834_児童_衛生管理加算
    ''' <summary>
    ''' 児童_衛生管理加算001
    ''' </summary>
    ''' <param name="iKijunDT">[IN]基準日時</param>
    ''' <param name="p_eoFNB公定施設情報">[IN]公定施設情報</param>
    ''' <param name="p_eoFNB公定価格情報">[IN]公定価格情報</param>
    ''' <param name="p_eoFNB市助成_情報">[IN/OUT]市助成情報</param>
    ''' <returns>0：正常、0以外：エラー</returns>
    Public Function 児童_衛生管理加算001(ByVal iKijunDT As Date, _
                            ByVal p_eoFNB公定施設情報 As eo.EOFNBKoteiShisetsuJoho, _
                            ByVal p_eoFNB公定価格情報 As eo.EOFNBKoteiKakakuJoho, _
                            ByRef p_eoFNB市助成_情報 As eo.ShiJoseiJoho _
                            ) As Integer

        Dim rtn As Integer = C_OK
        Dim strTekiyoNengetu As String = ""

        LogClass.OutDebugLog("児童_衛生管理加算001 開始", "")

        strTekiyoNengetu = メイン処理.get適用年月(iKijunDT)
        Dim s_eo As New eo.EOFZJigyoYokenJohou
        rtn = 単価取得.単価取得2(p_eoFNB市助成_情報.get事業コード(), "250", _
                          p_eoFNB市助成_情報.get年度(), p_eoFNB市助成_情報.get改正区分(), p_eoFNB市助成_情報.get公定価格算定種別(), p_eoFNB市助成_情報.get保育所変数種別(), _
                           Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, strTekiyoNengetu, _
                           s_eo)
        ' Only -1 ends early; the log line then carries year, revision class, pricing type,
        ' variable type and applied month, so the failing lookup keys appear in the debug log.
        If rtn = -1 Then
            LogClass.OutDebugLog("児童_衛生管理加算001 終了/ " & rtn & ", " & p_eoFNB市助成_情報.get年度() & ", " & p_eoFNB市助成_情報.get改正区分() & ", " & p_eoFNB市助成_情報.get公定価格算定種別() & ", " & p_eoFNB市助成_情報.get保育所変数種別() & "," & strTekiyoNengetu, "")
            Return rtn
        End If

        Dim d As Long
        ' Val turns blank or non-numeric text in item 01 into 0, which gives a zero amount.
        d = Long.Parse(Val(s_eo.get項目０１().ToString.Trim))

        p_eoFNB市助成_情報.set加算額(d)
        p_eoFNB市助成_情報.set加算名(FNコード.Get_FNコード_加算名(iKijunDT, p_eoFNB市助成_情報.get保育所変数種別()))
        p_eoFNB市助成_情報.set結果単価(d)
        ' Logged after the setters, so the amount read back from the record can be compared with d
        ' in the same line.
        LogClass.OutDebugLog("児童_衛生管理加算001: " & p_eoFNB市助成_情報.get加算額() & ", " & p_eoFNB市助成_情報.get年度() & ", " & p_eoFNB市助成_情報.get改正区分() & ", " & p_eoFNB市助成_情報.get公定価格算定種別() & ", " & p_eoFNB市助成_情報.get保育所変数種別() & "," & strTekiyoNengetu & ", " & d, "")

        LogClass.OutDebugLog("児童_衛生管理加算001 終了/ " & rtn, "")
        Return rtn

    End Function
End Module
