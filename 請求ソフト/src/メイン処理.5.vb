' Fills the official-price object from the facility price info and the first child row, then
' derives the child's age category from the birth date and fiscal year. When the lookup yields no
' category, a two-year-old whose three-year mark has passed by the base date is forced into
' category "02" with the age-adjustment flag set. Returns 0 on success and -1 when no category
' applies.
Partial Module メイン処理


    Public Function FNB公定価格情報編集１市助成用(ByVal iKijunDT As DateTime, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByRef npgDataSet_s As System.Data.DataSet, ByRef npgDataSet_d As System.Data.DataSet, ByRef npgDataSet_j As System.Data.DataSet, ByVal p_eoFZ事業要件情報351 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, ByVal p_eoFZ事業変数情報153 As 単価取得ロジック.eo.EOFZJigyoYokenJohou, ByVal p_eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho, ByVal p_eoFNB公定価格情報 As 単価取得ロジック.eo.EOFNBKoteiKakakuJoho) As Integer
        Call LogClass.OutDebugLog("公定価格情報編集１市助成用 開始", "")

        ' Only the first row of each table is read, and an empty table throws instead of returning
        ' -1.
        Dim sRowSisetu As DataRow = npgDataSet_s.Tables(0).Rows(0)
        Dim dRowJido As DataRow = npgDataSet_j.Tables(0).Rows(0)

        Dim sShisetsu_No As String = sRowSisetu("SHISETSU_NO")
        Dim sNinteisho_No As String = dRowJido("NINTEISHO_NO")
        Dim sNinteiKbn As String = dRowJido("NINTEI_KBN")

        Dim eoFK As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        Dim eoFZ As New 単価取得ロジック.eo.EOFZJigyoYokenJohou

        With p_eoFNB公定価格情報
            .set事業コード(p_eoFNB公定施設情報.get事業コード())
            .set年度(p_eoFNB公定施設情報.get年度())
            .set改正区分(p_eoFNB公定施設情報.get改正区分())
            .set保育所コード(p_eoFNB公定施設情報.get保育所コード())
            .set公定価格算定種別(p_eoFNB公定施設情報.get公定価格算定種別())
            .set月(p_eoFNB公定施設情報.get月())
            .set認定区分(0)
            Dim 生年月日 As String = dRowJido("JIDOU_SEINEN_DATE")
            Dim 年齢 As Integer = Module1.ClassNenrei(生年月日, .get年度())
            Dim 年齢区分 As String
            年齢区分 = FZ事業変数情報.get事業変数151_年齢区分(.get事業コード(), "151", .get年度(), .get改正区分(), .get公定価格算定種別(), 年齢, "区分０３").ToString().Trim()
            .set年齢区分(年齢区分)
            Dim 保育必要量区分 As String
            保育必要量区分 = dRowJido("HOIKUHITSUYORYO_KBN").ToString().Trim
            .set保育必要量区分(保育必要量区分)
            .set年齢調整区分("0")
            Dim 障害児区分 As String
            障害児区分 = dRowJido("SHOGAIJI_KBN").ToString().Trim
            .set障害児区分(障害児区分)
            .set従業員枠区分(dRowJido("JUGYOUINWAKJIOU_FLG").ToString().Trim())
            Dim int誕生日 As DateTime = Date.Parse(生年月日)
            int誕生日 = int誕生日.AddDays(-1) '2014/04/02～となるため
            Dim y卒業の年度 As Integer = int誕生日.Year + 3
            ' For example, a birth date of 2 April in year Y becomes 1 April after the shift,
            ' giving the string Y+3 followed by "0401".
            Dim m卒業の年度 As String = y卒業の年度.ToString + int誕生日.Month.ToString("00") + "01"
            If 年齢区分 = "" Then
                ' Both sides are fixed-width yyyyMMdd strings, so string order matches date order.
                If (年齢 = 2) And (m卒業の年度 <= iKijunDT.ToString("yyyyMM01")) Then
                    .set年齢区分("02")
                    .set年齢調整区分("1")
                Else
                    ' By this point the price object is already partly filled.
                    Return -1
                End If
            End If
        End With

        Call LogClass.OutDebugLog("公定価格情報編集１市助成用 終了/ 0", "")
        Return 0

    End Function

End Module
