Option Strict Off
Option Explicit On

Imports 請求ソフト.共通関数
Imports System
Partial Module メイン処理
    ''' <summary>
    ''' 適用年月を取得
    ''' </summary>
    Public Function get適用年月(ByVal iKijunDT As Date) As String
        ' Round-trips the date through its culture-formatted text and back, so the result is
        ' parsed from the text form of the argument.
        Dim KijunDT As Date = Date.Parse(CStr(iKijunDT))

        ' Year times 100 plus month gives yyyyMM text, month zero-padded: month 3 → "…03".
        get適用年月 = Convert.ToString(KijunDT.Year * 100 + KijunDT.Month)
    End Function

    ''' <summary>
    ''' 配置基準人数（202404～）
    ''' 年齢ごとに 児童数 ÷ 配置基準 を小数点第1位未満切り捨てで求めて合計し、四捨五入する。
    ''' 配置基準：0歳 3:1、1歳 6:1（1歳児配置改善 5:1）、2歳 6:1、満3歳 20:1（満3歳児対応 6:1）、
    ''' 3歳 20:1（3歳児配置改善 15:1）、4・5歳 30:1（4歳以上児配置改善 25:1）。
    ''' 改善の区分は "0"（または空）で改善なし、それ以外で改善あり。
    ''' </summary>
    Public Function calcHaichiKijun(ByVal i0歳 As Decimal, ByVal i1歳 As Decimal, ByVal i2歳 As Decimal, ByVal i満3歳 As Decimal,
                                    ByVal i3歳 As Decimal, ByVal i4_5歳 As Decimal,
                                    ByVal s1歳改善 As String, ByVal s満3歳改善 As String, ByVal s3歳改善 As String, ByVal s4_5歳改善 As String) As Long
        ' A string that is Nothing compares equal to "" in VB, so a missing code also means no
        ' improvement.
        Dim fn改善 = Function(s As String) s <> "" AndAlso s <> "0"
        ' Worked example, taking ToRoundDown as truncation to one decimal: 4 zero-year-olds give
        ' 4/3 → 1.3, and 7 one-year-olds without improvement give 7/6 → 1.1, for 2.4 so far.
        Dim decKijun As Decimal = ToRoundDown(i0歳 / 3D, 1) +
                                  ToRoundDown(i1歳 / If(fn改善(s1歳改善), 5D, 6D), 1) +
                                  ToRoundDown(i2歳 / 6D, 1) +
                                  ToRoundDown(i満3歳 / If(fn改善(s満3歳改善), 6D, 20D), 1) +
                                  ToRoundDown(i3歳 / If(fn改善(s3歳改善), 15D, 20D), 1) +
                                  ToRoundDown(i4_5歳 / If(fn改善(s4_5歳改善), 25D, 30D), 1)
        ' AwayFromZero makes a total of 2.5 become 3 rather than the banker's 2.
        Return CLng(Math.Round(decKijun, 0, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>
    ''' 職員基準配置数の算出（施設請求の市助成 852～864 の人数）
    ''' 定員人数・実員人数は 施設定員実員情報 の２号・３号と１号の合計。保育士の基準人数は定員・実員それぞれの
    ''' 配置基準人数（calcHaichiKijun）の大きい方で、教職員基準人数 に「保育士」として出力する。
    ''' 職員種類ごとの配置数は、同じデータセットの 施設職員情報 のうち、特記事項（FNコード 028432）または
    ''' 職種（FNコード 028429）の名称にその職員種類の語を含む職員の人数（給与分）と、そのうち賞与支給（6月・12月）のある人数（賞与分）。
    ''' </summary>
    Public Sub CalcShokuinHaichisuu(ByVal dtCity As DataTable, ByVal dtS As DataTable, ByVal strTaishouYM As String, ByVal dtB As DataTable, ByVal dtH As DataTable)
        LogClass.OutDebugLog("職員基準配置数算出 開始：" & strTaishouYM, "")
        ' Only the first row of each table is read, so an empty table throws here.
        Dim rowS As DataRow = dtS.Rows(0)
        Dim rowC As DataRow = dtCity.Rows(0)
        ' Val reads leading digits and yields 0 for empty, DBNull or non-numeric text, so a
        ' missing column value counts as zero.
        Dim fnN = Function(col As String) CDec(Val(rowS(col).ToString))

        Dim dec定員 As Decimal = fnN("２号・３号_小計_定員") + fnN("１号_小計_定員")
        ' The 2号・3号 enrolment is summed per age group, while 1号 uses its subtotal.
        Dim dec実員 As Decimal = fnN("２号・３号_４・５歳児_実員") + fnN("２号・３号_３歳児_実員") + fnN("２号・３号_１・２歳児_実員") + fnN("２号・３号_０歳児_実員") + fnN("１号_小計_実員")
        ' Three-year-olds and four-to-five-year-olds combine 1号 and 2号・3号 counts, and the
        ' improvement codes come partly from the city row and partly from the facility row.
        Dim lng基準定員 As Long = calcHaichiKijun(fnN("２号・３号_０歳児_定員"), fnN("２号・３号_１歳児利用定員"), fnN("２号・３号_２歳児利用定員"), fnN("１号_満３歳児_定員"),
                                                fnN("２号・３号_３歳児_定員") + fnN("１号_３歳児_定員"), fnN("２号・３号_４・５歳児_定員") + fnN("１号_４・５歳児_定員"),
                                                rowC("KasanUmu_1sai").ToString, rowS("満3歳児受入コード").ToString, rowS("3歳児配置改善加算コード").ToString, rowC("KasanUmu_4sai").ToString)
        Dim lng基準実員 As Long = calcHaichiKijun(fnN("２号・３号_０歳児_実員"), fnN("２号・３号_１歳児実員"), fnN("２号・３号_２歳児実員"), fnN("１号_満３歳児_実員"),
                                                fnN("２号・３号_３歳児_実員") + fnN("１号_３歳児_実員"), fnN("２号・３号_４・５歳児_実員") + fnN("１号_４・５歳児_実員"),
                                                rowC("KasanUmu_1sai").ToString, rowS("満3歳児受入コード").ToString, rowS("3歳児配置改善加算コード").ToString, rowC("KasanUmu_4sai").ToString)
        ' The nursery-teacher basis is the larger of the capacity-based and enrolment-based
        ' figures.
        Dim lng保育士基準 As Long = Math.Max(lng基準定員, lng基準実員)
        dtB.Rows.Add("保育士", lng保育士基準, "1")

        '職員種類と、名称で探す語
        Dim strKijunYMD As String = strTaishouYM & "01"
        ' The staff table is looked up by name in the DataSet that dtS belongs to.
        Dim dtShokuin As DataTable = dtS.DataSet.Tables("dt_p_listFNBS施設職員情報")
        ' The first element is the output label and the second is the word searched for.
        For Each aryShurui As String() In {New String() {"休憩休息保育士", "休憩"}, New String() {"年休代替保育士", "年休"}, New String() {"うち看護師", "看護師"},
                                          New String() {"市加配調理員", "調理員"}, New String() {"うち栄養士", "栄養士"}, New String() {"産明け対応保育士", "産明"}}
            Dim dec給与分 As Decimal = 0
            Dim dec賞与分 As Decimal = 0
            For Each rowShokuin As DataRow In dtShokuin.Rows
                ' Both code names are joined and searched as one string, so one staff member can
                ' be counted under several kinds.
                If (FNコード.Get_FNコード_028432("コード名称", strKijunYMD, rowShokuin("特記事項コード").ToString.Trim) & "／" &
                    FNコード.Get_FNコード_028429("コード名称", strKijunYMD, rowShokuin("職種コード").ToString.Trim)).Contains(aryShurui(1)) Then
                    dec給与分 += 1
                    ' Someone paid in both June and December still adds one.
                    If rowShokuin("賞与支給＿６月").ToString.Trim = "1" OrElse rowShokuin("賞与支給＿１２月").ToString.Trim = "1" Then
                        dec賞与分 += 1
                    End If
                End If
            Next
            ' Each kind's row repeats the same capacity, enrolment and basis figures.
            dtH.Rows.Add(aryShurui(0), dec定員, dec実員, lng保育士基準, dec給与分, dec賞与分)
        Next
        LogClass.OutDebugLog("職員基準配置数算出 終了：" & lng保育士基準, "")
    End Sub

End Module
