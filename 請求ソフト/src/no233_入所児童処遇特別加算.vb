''' <summary>
''' Computes the special treatment addition for enrolled children as a unit price times a first-day
''' child count, rounded by the facility's rule. The unit price is looked up under code "233" with
''' the facility's first calculation parameter as a key. The child count is chosen by the price
''' calculation type. The amount and evidence go into the caller's addition-2 record.
''' </summary>
Module no233_入所児童処遇特別加算

#Region "入所児童処遇特別加算"

    ''' <summary>
    ''' 入所児童処遇特別加算
    ''' </summary>
    ''' <param name="iKijunDT">基準日付</param>
    ''' <param name="p_eoFNB公定施設情報">公定施設情報</param>
    ''' <param name="p_eoFNB公定加算２情報">各加算情報</param>
    ''' <returns>０以外の場合、エラー</returns>
    ''' <remarks></remarks>
    Public Function 入所児童処遇特別加算001(ByVal iKijunDT As Date _
                     , ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho _
                     , ByRef p_eoFNB公定加算２情報 As 単価取得ロジック.eo.EOFNBKoteiKasan2Joho) As Integer

        '入所児童処遇特別加算は、賦課項目-5項目定義書に記載する
        Call LogClass.OutDebugLog("入所児童処遇特別加算001 開始", "")  '関数の最初でログを書き込む

        '変数宣言
        Dim sTekiyoYM As String = ""                                     '対象年月（YYYYMM）
        Dim iRt As Integer = 0
        Dim lc公定価格算定種別 As String                                '公定価格算定種別

        sTekiyoYM = get適用年月(iKijunDT)

        '事業用パラメータ情報の取得を行う
        Dim sc230_03フラグ As String = p_eoFNB公定施設情報.get計算用パラメータ１().ToString().Trim

        Dim eoJigyoYoken As New 単価取得ロジック.eo.EOFZJigyoYokenJohou   '取得した単価情報（基本単価）

        '単価情報の取得
        iRt = 単価取得.j(p_eoFNB公定加算２情報.get事業コード(), "233", p_eoFNB公定加算２情報.get年度(), p_eoFNB公定加算２情報.get改正区分(), sc230_03フラグ, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, sTekiyoYM, eoJigyoYoken)

        ' Only -1 stops here; any other lookup result is carried through and returned at the end.
        If iRt = -1 Then
            Call LogClass.OutDebugLog("入所児童処遇特別加算001 終了/ " & iRt, "")
            Return iRt
        End If

        '各加算情報の値を取得
        Dim lT As Long = Long.Parse(Val(eoJigyoYoken.get項目０１().ToString().Trim()))      '項目１（単価）

        Dim sHasuShoriKetasu As String        '（施設）端数処理／桁数
        Dim sHasuShoriHoho As String          '（施設）端数処理／方法

        sHasuShoriKetasu = p_eoFNB公定施設情報.get端数処理桁数()
        sHasuShoriHoho = p_eoFNB公定施設情報.get端数処理方法()
        p_eoFNB公定施設情報.get予備０７()

        'パラメータ判定
        lc公定価格算定種別 = p_eoFNB公定施設情報.get公定価格算定種別()

        'パラメータから該当サービスの児童数を取得
        Dim lShoteiSu As Long
        ' "03" counts only type-1 certified children, "04" sums types 2 and 3, and any other type
        ' uses the total first-day count.
        Select Case lc公定価格算定種別
            Case "03"
                lShoteiSu = p_eoFNB公定施設情報.get初日１号認定児童数()
            Case "04"
                lShoteiSu = p_eoFNB公定施設情報.get初日２号認定児童数() + p_eoFNB公定施設情報.get初日３号認定児童数()
            Case Else
                lShoteiSu = Long.Parse(Val(p_eoFNB公定施設情報.get初日児童数計().ToString().Trim()))
        End Select

        '各加算情報の値を設定する
        Dim sKasanTanka As String = String.Empty

        ' Multiplies unit price by child count and applies the facility's rounding; e.g. 500 × 12
        ' gives 6000 before rounding.
        Call 端数計算.加算調整額端数処理２(CDec(lT), CDec(lShoteiSu), sHasuShoriKetasu, sHasuShoriHoho, sKasanTanka)


        ' The rounded text becomes the addition amount; this module sets no separate final amount.
        p_eoFNB公定加算２情報.set加算額(Long.Parse(sKasanTanka))

        p_eoFNB公定加算２情報.set根拠内容名称０１("単価")
        p_eoFNB公定加算２情報.set根拠内容名称０４("総雇用時間区分")
        p_eoFNB公定加算２情報.set根拠内容名称０５("初日の利用子ども数")
        p_eoFNB公定加算２情報.set根拠内容０１(Convert.ToString(lT))
        p_eoFNB公定加算２情報.set根拠内容０４(sc230_03フラグ)
        p_eoFNB公定加算２情報.set根拠内容０５(Convert.ToString(lShoteiSu))

        Call LogClass.OutDebugLog("入所児童処遇特別加算001 終了/ " & iRt, "") '関数の最後でログを書き込む
        Return iRt

    End Function
#End Region


End Module
