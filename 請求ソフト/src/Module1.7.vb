' Builds a table of enrolled-children counts by age band for one facility, with one row per target
' month and then a final average row, and also holds facility-kind checks, a combo box loader and
' a delete of billing base rows. The order is: createDt_年齢別入所児童数 first adds the empty table to the
' DataSet, then getNenreibetsuShojitsuJidosu is called once per month to count M_JIDOUJOHO rows
' and append a row, and getNenreibetsuJidosuHeikin appends the averaged row last. The counting
' reads the facility from the first row of M_SHISETSUJOHO in the same DataSet, so that table must
' be filled beforehand. The delete uses the module-level update connection and current facility
' record rather than parameters.
Option Explicit On

Imports System.Text
Imports Npgsql
Imports Ionic.Zip

Partial Module Module1

    ''' <summary>
    ''' Creates the empty target table. Its column names must match exactly the ones written by the
    ''' counting and averaging methods below. Adding a second table with this name to the same
    ''' DataSet throws, so call it once per DataSet. Counts are Decimal so that DataTable.Compute
    ''' can average them.
    ''' </summary>
    Public Sub createDt_年齢別入所児童数(ByRef dsParam As DataSet)

        Dim dtWork As DataTable = New DataTable()
        ' Tables.Add returns the table it creates, so dtWork refers to the table held inside
        ' dsParam from here on.
        dtWork = dsParam.Tables.Add("dt_年齢別入所児童数")
        dtWork.Columns.Add("対象年月", Type.GetType("System.String"))
        dtWork.Columns.Add("i２号・３号_０歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１・２歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_２歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_３歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_４・５歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_０歳児_標準時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１・２歳児_標準時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１歳児_標準時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_２歳児_標準時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_３歳児_標準時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_４・５歳児_標準時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_０歳児_短時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１・２歳児_短時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１歳児_短時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_２歳児_短時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_３歳児_短時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_４・５歳児_短時間_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i１号_満３歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i１号_３歳児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i１号_４・５歳児_実員", Type.GetType("System.Decimal"))
        ' The wk columns carry facility codes and a flag as strings, not counts; the average row
        ' copies them from the first row instead of averaging them.
        dtWork.Columns.Add("wk1歳児配置改善加算コード", Type.GetType("System.String"))
        dtWork.Columns.Add("wk4歳以上児配置改善加算コード", Type.GetType("System.String"))
        dtWork.Columns.Add("wk3歳児配置改善加算コード", Type.GetType("System.String"))
        dtWork.Columns.Add("wk満3歳児受入コード", Type.GetType("System.String"))
        dtWork.Columns.Add("wk障害児保育加算コード", Type.GetType("System.String"))
        dtWork.Columns.Add("i２号・３号_０歳児_障害児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_１・２歳児_障害児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_３歳児_障害児_実員", Type.GetType("System.Decimal"))
        dtWork.Columns.Add("i２号・３号_４・５歳児_障害児_実員", Type.GetType("System.Decimal"))
        ' Set to 0 by both row-building methods shown here.
        dtWork.Columns.Add("基準人数", Type.GetType("System.Decimal"))
    End Sub


    ''' <summary>
    ''' Counts children for one month given as "yyyyMM", appends one row and returns a total. Each
    ''' figure is a separate COUNT query through DataCount, built from a shared base condition plus
    ''' one birth-date filter. A month string shorter than six characters makes Substring throw.
    ''' </summary>
    Public Function getNenreibetsuShojitsuJidosu(ByVal strTaishouYM As String, ByRef dsParam As DataSet) As Integer

        Dim sbSQL As StringBuilder = New StringBuilder()
        Dim sbSQL_W As StringBuilder = New StringBuilder()
        Dim sbSQL2 As StringBuilder = New StringBuilder()
        Dim int0歳人数 As Integer = 0
        Dim int1_2歳人数 As Integer = 0
        Dim int1歳人数 As Integer = 0
        Dim int2歳人数 As Integer = 0
        Dim int3歳人数 As Integer = 0
        Dim int4_5歳人数 As Integer = 0
        Dim int0歳人数_標準時間 As Integer = 0 '標準時間認定子ども数
        Dim int1_2歳人数_標準時間 As Integer = 0 '標準時間認定子ども数
        Dim int1歳人数_標準時間 As Integer = 0 '標準時間認定子ども数
        Dim int2歳人数_標準時間 As Integer = 0 '標準時間認定子ども数
        Dim int3歳人数_標準時間 As Integer = 0 '標準時間認定子ども数
        Dim int4_5歳人数_標準時間 As Integer = 0 '標準時間認定子ども数
        Dim int1号_満3歳人数 As Integer = 0
        Dim int1号_3歳人数 As Integer = 0
        Dim int1号_4_5歳人数 As Integer = 0
        Dim int0歳児 As Integer = 0
        Dim int1歳児 As Integer = 0
        Dim int2歳児 As Integer = 0
        Dim int3歳児 As Integer = 0
        Dim int4歳児 As Integer = 0
        Dim int5歳児 As Integer = 0
        Dim int0歳児_障害児 As Integer = 0
        Dim int1歳児_障害児 As Integer = 0
        Dim int2歳児_障害児 As Integer = 0
        Dim int3歳児_障害児 As Integer = 0
        Dim int4歳児_障害児 As Integer = 0
        Dim int5歳児_障害児 As Integer = 0

        sbSQL.Append("SELECT COUNT(*) ")
        sbSQL.Append("FROM M_JIDOUJOHO ")
        ' The facility is taken from the first row of M_SHISETSUJOHO; single quotes are doubled
        ' inside the SQL literal.
        sbSQL.Append("WHERE SHISETSU_NO = '" + dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO").ToString.Replace("'", "''") + "' AND ")
        ' For "202404" the literal is '2024/04/01', which must fall between the entry date and the
        ' leaving date; a null leaving date is treated as '99981231', so the child stays counted.
        sbSQL.Append("'" + (strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01").Replace("'", "''") + "' BETWEEN NYUSHO_DATE AND COALESCE(TAISHO_DATE,'99981231') AND ")
        ' The applicability period is compared as six-character year-month text, with a null end
        ' treated as '999812'.
        sbSQL.Append("'" + strTaishouYM.Replace("'", "''") + "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') AND ")
        ' The copy is taken before a certification condition is appended, so sbSQL2 shares the
        ' facility and date conditions but gets its own certification test below. Appending after
        ' the next line would put both certification conditions into sbSQL2.
        sbSQL2.Append(sbSQL.ToString)

        ' Both base strings end in "AND ", so every query must append a birth-date condition after
        ' them.
        sbSQL.Append("(NINTEI_KBN = '2' OR NINTEI_KBN = '3') AND ")
        sbSQL2.Append("(NINTEI_KBN = '1') AND ")

        ' Filled by Get_SeinenDateRange; element 0 is used as the lower and element 1 as the upper
        ' birth-date bound, compared as text with JIDOU_SEINEN_DATE.
        Dim kijyunDate() As String

        '0歳児
        kijyunDate = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01", "０")
        sbSQL_W = New StringBuilder()
        ' The 0-year band has only a lower bound, so every child born on or after it is counted
        ' here.
        sbSQL_W.Append("JIDOU_SEINEN_DATE >= '" + kijyunDate(0) + "' ")
        int0歳児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        ' Appending to the same builder makes the disability count a subset of the count just
        ' taken, with the same date filter.
        sbSQL_W.Append("AND shogaiji_kbn = '1' ")
        int0歳児_障害児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)

        ' A fresh builder keeps the standard-hours filter from being combined with the disability
        ' filter.
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE >= '" + kijyunDate(0) + "' ")
        ' Only hoikuhitsuyoryo_kbn '02' is counted as standard hours; the short-hours figures are
        ' later derived as total minus this count, so every other value ends up as short hours.
        sbSQL_W.Append("and hoikuhitsuyoryo_kbn = '02' ")
        int0歳人数_標準時間 = DataCount(sbSQL.ToString + sbSQL_W.ToString)

        '１歳児
        kijyunDate = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01", "１")
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        int1歳児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        sbSQL_W.Append("AND shogaiji_kbn = '1' ")
        int1歳児_障害児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        sbSQL_W.Append("and hoikuhitsuyoryo_kbn = '02' ")
        int1_2歳人数_標準時間 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        ' At this point the 1-2 variable holds only the 1-year count, so copying it here gives the
        ' 1-year figure; the 2-year count is added to the 1-2 variable afterwards.
        int1歳人数_標準時間 = int1_2歳人数_標準時間

        '2歳児
        kijyunDate = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01", "２")
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        int2歳児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        sbSQL_W.Append("AND shogaiji_kbn = '1' ")
        int2歳児_障害児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)

        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        sbSQL_W.Append("and hoikuhitsuyoryo_kbn = '02' ")
        int2歳人数_標準時間 = DataCount(sbSQL.ToString + sbSQL_W.ToString)

        int1_2歳人数_標準時間 = int1_2歳人数_標準時間 + int2歳人数_標準時間

        '満3歳児
        kijyunDate(1) = Format(CDate(DateAdd("m", -36, (strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01")).ToString), "yyyyMMdd")
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        int1号_満3歳人数 = DataCount(sbSQL2.ToString + sbSQL_W.ToString)

        '3歳児
        kijyunDate = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01", "３")
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        int3歳児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        ' The same 3-year date filter is counted for both certification groups, before the
        ' disability condition is appended to it.
        int1号_3歳人数 = DataCount(sbSQL2.ToString + sbSQL_W.ToString)
        sbSQL_W.Append("AND shogaiji_kbn = '1' ")
        int3歳児_障害児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        sbSQL_W.Append("and hoikuhitsuyoryo_kbn = '02' ")
        int3歳人数_標準時間 = DataCount(sbSQL.ToString + sbSQL_W.ToString)

        '4歳児
        kijyunDate = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01", "４")
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        int4歳児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        ' The 1号 4-5 count starts with the 4-year band; the 5-year band is added to it below.
        int1号_4_5歳人数 = DataCount(sbSQL2.ToString + sbSQL_W.ToString)
        sbSQL_W.Append("AND shogaiji_kbn = '1' ")
        int4歳児_障害児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE BETWEEN '" + kijyunDate(0) + "' AND '" + kijyunDate(1) + "' ")
        sbSQL_W.Append("and hoikuhitsuyoryo_kbn = '02' ")
        int4_5歳人数_標準時間 = DataCount(sbSQL.ToString + sbSQL_W.ToString)

        '5歳児
        kijyunDate = Get_SeinenDateRange(strTaishouYM.Substring(0, 4) + "/" + strTaishouYM.Substring(4, 2) + "/01", "５")
        sbSQL_W = New StringBuilder()
        ' The 5-year band has only an upper bound, so every child born on or before it is counted,
        ' however old.
        sbSQL_W.Append("JIDOU_SEINEN_DATE <= '" + kijyunDate(1) + "' ")
        int5歳児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        int1号_4_5歳人数 = int1号_4_5歳人数 + DataCount(sbSQL2.ToString + sbSQL_W.ToString)
        sbSQL_W.Append("AND shogaiji_kbn = '1' ")
        int5歳児_障害児 = DataCount(sbSQL.ToString + sbSQL_W.ToString)
        sbSQL_W = New StringBuilder()
        sbSQL_W.Append("JIDOU_SEINEN_DATE <= '" + kijyunDate(1) + "' ")
        sbSQL_W.Append("and hoikuhitsuyoryo_kbn = '02' ")
        ' The 4-5 standard-hours figure is summed across the 4-year and 5-year bands the same way.
        int4_5歳人数_標準時間 = int4_5歳人数_標準時間 + DataCount(sbSQL.ToString + sbSQL_W.ToString)

        int0歳人数 = int0歳児
        ' The 1-2 and 4-5 totals are sums of the single-year counts; the 1 and 2 figures are also
        ' kept separately.
        int1_2歳人数 = int1歳児 + int2歳児
        int1歳人数 = int1歳児
        int2歳人数 = int2歳児
        int3歳人数 = int3歳児
        int4_5歳人数 = int4歳児 + int5歳児

        Dim dr As DataRow = dsParam.Tables("dt_年齢別入所児童数").NewRow
        dr.Item("対象年月") = strTaishouYM
        dr.Item("i２号・３号_０歳児_実員") = int0歳人数
        dr.Item("i２号・３号_１・２歳児_実員") = int1_2歳人数
        dr.Item("i２号・３号_１歳児_実員") = int1歳人数
        dr.Item("i２号・３号_２歳児_実員") = int2歳人数
        dr.Item("i２号・３号_３歳児_実員") = int3歳人数
        dr.Item("i２号・３号_４・５歳児_実員") = int4_5歳人数
        dr.Item("i２号・３号_０歳児_標準時間_実員") = int0歳人数_標準時間
        dr.Item("i２号・３号_１・２歳児_標準時間_実員") = int1_2歳人数_標準時間
        dr.Item("i２号・３号_１歳児_標準時間_実員") = int1歳人数_標準時間
        dr.Item("i２号・３号_２歳児_標準時間_実員") = int2歳人数_標準時間
        dr.Item("i２号・３号_３歳児_標準時間_実員") = int3歳人数_標準時間
        dr.Item("i２号・３号_４・５歳児_標準時間_実員") = int4_5歳人数_標準時間
        ' Short hours are derived, not queried: with 6 children in the 0-year band and 4 of them
        ' '02', the short-hours figure is 2.
        dr.Item("i２号・３号_０歳児_短時間_実員") = int0歳人数 - int0歳人数_標準時間
        dr.Item("i２号・３号_１・２歳児_短時間_実員") = int1_2歳人数 - int1_2歳人数_標準時間
        dr.Item("i２号・３号_１歳児_短時間_実員") = int1歳人数 - int1歳人数_標準時間
        dr.Item("i２号・３号_２歳児_短時間_実員") = int2歳人数 - int2歳人数_標準時間
        dr.Item("i２号・３号_３歳児_短時間_実員") = int3歳人数 - int3歳人数_標準時間
        dr.Item("i２号・３号_４・５歳児_短時間_実員") = int4_5歳人数 - int4_5歳人数_標準時間
        dr.Item("i１号_満３歳児_実員") = int1号_満3歳人数
        dr.Item("i１号_３歳児_実員") = int1号_3歳人数
        dr.Item("i１号_４・５歳児_実員") = int1号_4_5歳人数
        ' The improvement codes are copied from the facility record, so every monthly row repeats
        ' the same values.
        dr.Item("wk1歳児配置改善加算コード") = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("KAIZEN1HAICHI_KSN")
        dr.Item("wk4歳以上児配置改善加算コード") = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("KAIZEN4HAICHI_KSN")
        dr.Item("wk3歳児配置改善加算コード") = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("KAIZEN3HAICHI_KSN")
        dr.Item("wk満3歳児受入コード") = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("man3taioukyouyu_ksn")
        ' The flag is "1" when any child in the 0, 1 or 2 bands has shogaiji_kbn '1'; the 3-5
        ' disability counts do not affect it.
        dr.Item("wk障害児保育加算コード") = If(int0歳児_障害児 + int1歳児_障害児 + int2歳児_障害児 > 0, "1", "0")
        dr.Item("i２号・３号_０歳児_障害児_実員") = int0歳児_障害児
        dr.Item("i２号・３号_１・２歳児_障害児_実員") = int1歳児_障害児 + int2歳児_障害児
        dr.Item("i２号・３号_３歳児_障害児_実員") = int3歳児_障害児
        dr.Item("i２号・３号_４・５歳児_障害児_実員") = int4歳児_障害児 + int5歳児_障害児
        dr.Item("基準人数") = 0
        dsParam.Tables("dt_年齢別入所児童数").Rows.Add(dr)

        'データ数
        Return int0歳人数 + int1_2歳人数 + int3歳人数 + int4_5歳人数 + int1号_満3歳人数 + int1号_3歳人数 + int1号_4_5歳人数

    End Function


    ''' <summary>
    ''' Appends a row labelled 平均 averaging every row already in the table. It must run after all
    ''' monthly rows are added, since Rows(0) needs at least one row, and only once, since Compute
    ''' averages every row present at the time.
    ''' </summary>
    Public Function getNenreibetsuJidosuHeikin(ByRef dsParam As DataSet, ByVal kakunotsukisu As Integer) As Integer

        Dim dr As DataRow = dsParam.Tables("dt_年齢別入所児童数").NewRow
        dr.Item("対象年月") = "平均"
        ' Compute with an empty filter averages all rows; AwayFromZero rounds a midpoint up, so
        ' months of 12 and 13 give 12.5 and then 13, where the default banker's rounding would
        ' give 12.
        dr.Item("i２号・３号_０歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_０歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１・２歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１・２歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_２歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_２歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_３歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_３歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_４・５歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_４・５歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_０歳児_標準時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_０歳児_標準時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１・２歳児_標準時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１・２歳児_標準時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１歳児_標準時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１歳児_標準時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_２歳児_標準時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_２歳児_標準時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_３歳児_標準時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_３歳児_標準時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_４・５歳児_標準時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_４・５歳児_標準時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_０歳児_短時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_０歳児_短時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１・２歳児_短時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１・２歳児_短時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１歳児_短時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１歳児_短時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_２歳児_短時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_２歳児_短時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_３歳児_短時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_３歳児_短時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_４・５歳児_短時間_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_４・５歳児_短時間_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i１号_満３歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i１号_満３歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i１号_３歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i１号_３歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i１号_４・５歳児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i１号_４・５歳児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        ' The codes and the disability flag are not averaged; they are taken from the first
        ' monthly row.
        dr.Item("wk1歳児配置改善加算コード") = dsParam.Tables("dt_年齢別入所児童数").Rows(0).Item("wk1歳児配置改善加算コード")
        dr.Item("wk4歳以上児配置改善加算コード") = dsParam.Tables("dt_年齢別入所児童数").Rows(0).Item("wk4歳以上児配置改善加算コード")
        dr.Item("wk3歳児配置改善加算コード") = dsParam.Tables("dt_年齢別入所児童数").Rows(0).Item("wk3歳児配置改善加算コード")
        dr.Item("wk満3歳児受入コード") = dsParam.Tables("dt_年齢別入所児童数").Rows(0).Item("wk満3歳児受入コード")
        dr.Item("wk障害児保育加算コード") = dsParam.Tables("dt_年齢別入所児童数").Rows(0).Item("wk障害児保育加算コード")
        dr.Item("i２号・３号_０歳児_障害児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_０歳児_障害児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_１・２歳児_障害児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_１・２歳児_障害児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_３歳児_障害児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_３歳児_障害児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("i２号・３号_４・５歳児_障害児_実員") = Math.Round(dsParam.Tables("dt_年齢別入所児童数").Compute("Avg(i２号・３号_４・５歳児_障害児_実員)", ""), 0, MidpointRounding.AwayFromZero)
        dr.Item("基準人数") = 0
        dsParam.Tables("dt_年齢別入所児童数").Rows.Add(dr)

        ' The return value is 0 whatever the table holds.
        Return 0

    End Function

    ''' <summary>
    ''' 施設利用児童数計算エリア、利用者負担額表のチェック用
    ''' </summary>
    Public Function Check_Shisetsu(ByVal shisetsuSbt As String, ByVal ninteiKb As String, ByVal shisetsuType As String) As Boolean
        ' False stays the result for any kind code not listed below.
        Check_Shisetsu = False

        Select Case shisetsuSbt
            ' Kind "01" is accepted whatever the certification and facility type.
            Case "01"
                Check_Shisetsu = True
            Case "03", "04", "05", "06"
                ' Kinds "03" to "06" are accepted for every certification except "1".
                If ninteiKb = "1" Then
                    Check_Shisetsu = False
                Else
                    Check_Shisetsu = True
                End If
            Case "12"
                ' Kind "12" is accepted only together with facility type "11".
                If shisetsuType = "11" Then
                    Check_Shisetsu = True
                Else
                    Check_Shisetsu = False
                End If
            Case Else
                Check_Shisetsu = False
        End Select

        Return Check_Shisetsu

    End Function

    ''' <summary>
    ''' 市基準保育料を入力する施設種別か（認定区分・施設タイプによらない種別）
    ''' </summary>
    Public Function Check_Shisetsu_2(ByVal shisetsuSbt As String) As Boolean
        ' Accepts the same kind codes as the first two cases of Check_Shisetsu but ignores the
        ' certification; "12" is not accepted here.
        Select Case shisetsuSbt
            Case "01", "03", "04", "05", "06"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' 障害児加算の対象とする施設種別か（Check_Shisetsu の対象外で、認定区分によらない種別）
    ''' </summary>
    Public Function Check_Shisetsu_3(ByVal shisetsuSbt As String, ByVal shisetsuType As String) As Boolean
        ' The accepted pairs never overlap those of Check_Shisetsu: "07" and "08" are not listed
        ' there, and for "12" this accepts types "09" and "10" while Check_Shisetsu needs "11".
        Select Case shisetsuSbt
            Case "07", "08"
                Return True
            Case "12"
                Return shisetsuType = "09" OrElse shisetsuType = "10"
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' その他グリッドの種別コンボに、給付種別「その他」の請求コード（900番台）をセットする
    ''' </summary>
    ''' <param name="dgvSonota">その他グリッド（2列目が種別コンボ）</param>
    ''' <param name="booNull">ブランク選択を許容するならTrue</param>
    Friend Sub SonotaCSet(ByVal dgvSonota As DataGridView, ByVal booNull As Boolean)
        Dim dtSonota As New DataTable
        Dim strSQL As New StringBuilder

        ' The columns are aliased CODE and NAME because the combo binding below uses those names.
        strSQL.Append("SELECT ""システムコード"" AS CODE,""コード名称"" AS NAME ")
        strSQL.Append("FROM ""FNコード"" WHERE ""コード種別ID"" = '020417' AND ""分類コード1"" = @KYUHU_SONOTA AND ")
        ' This is a text comparison, so a code such as '901' passes.
        strSQL.Append("""システムコード"" >= '900' AND ")
        ' Today's date as yyyyMMdd must lie in the validity period; a null start or end leaves
        ' that side open.
        strSQL.Append("'" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
        strSQL.Append("ORDER BY ""順序""")

        Using daSonota As New NpgsqlDataAdapter(strSQL.ToString, DBCONNECTION)
            ' The category value comes from the module-level KYUHU_SONOTA and is passed as a
            ' parameter rather than inlined.
            daSonota.SelectCommand.Parameters.AddWithValue("@KYUHU_SONOTA", KYUHU_SONOTA)
            daSonota.Fill(dtSonota)
        End Using

        If booNull = True Then
            ' The blank row goes to the top so the cell can be cleared; choosing it stores an
            ' empty CODE.
            Dim drBlank As DataRow = dtSonota.NewRow
            drBlank("CODE") = ""
            drBlank("NAME") = ""
            dtSonota.Rows.InsertAt(drBlank, 0)
        End If

        ' Column index 2 must be a DataGridViewComboBoxColumn, otherwise CType throws
        ' InvalidCastException.
        With CType(dgvSonota.Columns(2), DataGridViewComboBoxColumn)
            .DataSource = dtSonota
            .ValueMember = "CODE"
            .DisplayMember = "NAME"
        End With
    End Sub

    ''' <summary>
    ''' 指定した施設の請求基本情報を削除する（Seikyu_Kihon_Ins の前に、更新中のトランザクションで実行）
    ''' </summary>
    ''' <param name="strShikyuTaishouYM">対象年月</param>
    ''' <param name="intHan">版数</param>
    Friend Sub Seikyu_Kihon_Del(ByVal strShikyuTaishouYM As String, ByVal intHan As Integer)
        ' Runs on the shared update connection ncnConn_Koushin and removes every row for the
        ' current facility, month and version; the facility number comes from ndrShisetsuData.
        Dim ncmCommand As New NpgsqlCommand("DELETE FROM T_SEIKYUM_KIHON WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE AND HAN_NO = @HAN_NO", ncnConn_Koushin)

        ' 型はDB側の列から推定させる
        ncmCommand.Parameters.Add(New NpgsqlParameter("SHISETSU_NO", NpgsqlTypes.NpgsqlDbType.Unknown)).Value = ndrShisetsuData("SHISETSU_NO").ToString
        ncmCommand.Parameters.Add(New NpgsqlParameter("SHIKYUTAISYO_DATE", NpgsqlTypes.NpgsqlDbType.Unknown)).Value = strShikyuTaishouYM
        ' The version is passed as an Integer-typed parameter, unlike the two text values above.
        ncmCommand.Parameters.AddWithValue("HAN_NO", intHan)

        Call Data_Koushin(ncmCommand)
    End Sub

End Module
