' Compares the settings of one m_shisetsujoho row with bunen_kbn '1' against the bunen_kbn '2'
' rows that point to it, for one month, and reports which settings differ. A single PostgreSQL
' query reads the table three times, as jien, bun1 and bun2. Each bun value that is missing is
' filled from the jien value, and a list of Japanese labels is built for the values that do not
' match. The function runs the query through an Npgsql data adapter and returns the list from the
' first result row. It returns an empty string when nothing differs, when no jien row qualifies,
' or when an error occurs.
Imports Npgsql
Imports NpgsqlTypes
Imports System
Imports System.Text

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Pipes
Imports System.Text.Encoding

Imports Ionic.Zip
Imports System.Security.Cryptography


Partial Module Module1

    ''' <summary>
    ''' Returns the labels, each followed by '、  ', of every compared setting where the jien row
    ''' differs from the bun1 or bun2 value chosen for the month of taishouDate. An empty string can
    ''' mean no difference, no qualifying jien row, or a failed query, and the return value alone
    ''' does not tell these apart.
    ''' </summary>
    Private Function chkTaenKasanSettei2_HON(ByVal shisetsuNo As String, ByVal taishouDate As Date) As String
        Dim dstaisho As DataSet
        ' Built from DBCONNECTION but opened only inside the Try below, so every open is matched
        ' by the Close in Finally.
        Dim cn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        ' AppendLine ends each fragment with a newline, which keeps tokens of adjacent fragments
        ' apart without relying on the padding spaces.
        Dim sql As StringBuilder = New StringBuilder
        sql.AppendLine(" SELECT ")
        ' Each CASE yields its label plus the separator when the jien value differs from either
        ' bun value, and an empty string otherwise, so the || chain is never NULL. A comparison
        ' with NULL is NULL, which CASE treats as false, so a NULL jien value never produces a
        ' label. Example: jien 3, bun1 3, bun2 5 gives the label; jien 3 with both bun values NULL
        ' coalesces both to 3 and gives an empty string.
        sql.AppendLine("   CASE WHEN JIEN_KASANRITSU                     <> BUNEN1_KASANRITSU                    OR JIEN_KASANRITSU                     <> BUNEN2_KASANRITSU                     THEN TRIM('処遇改善等加算率                             ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_KAIZEN1HAICHI_KSN              <> BUNEN1_KAIZEN1HAICHI_KSN             OR JIEN_KAIZEN1HAICHI_KSN              <> BUNEN2_KAIZEN1HAICHI_KSN              THEN TRIM('１歳児配置改善加算                       ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_KAIZEN4HAICHI_KSN              <> BUNEN1_KAIZEN4HAICHI_KSN             OR JIEN_KAIZEN4HAICHI_KSN              <> BUNEN2_KAIZEN4HAICHI_KSN              THEN TRIM('４歳以上児配置改善加算                       ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_KAIZEN3HAICHI_KSN              <> BUNEN1_KAIZEN3HAICHI_KSN             OR JIEN_KAIZEN3HAICHI_KSN              <> BUNEN2_KAIZEN3HAICHI_KSN              THEN TRIM('３歳児配置改善加算                           ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_SHOCYOU_KSN                    <> BUNEN1_SHOCYOU_KSN                   OR JIEN_SHOCYOU_KSN                    <> BUNEN2_SHOCYOU_KSN                    THEN TRIM('所長設置加算                                 ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_KYUJITU_HOIKU                  <> BUNEN1_KYUJITU_HOIKU                 OR JIEN_KYUJITU_HOIKU                  <> BUNEN2_KYUJITU_HOIKU                  THEN TRIM('休日保育                                     ') || '、  ' ELSE '' END ||  ")
        ' TRIM removes the padding inside each label literal, so the output carries only the label
        ' text and the fixed separator. The last matching label is also followed by '、  ', so a
        ' non-empty result always ends with the separator.
        sql.AppendLine("   CASE WHEN JIEN_KYUJITU_HOIKU_NOBERIYOUSUU     <> BUNEN1_KYUJITU_HOIKU_NOBERIYOUSUU    OR JIEN_KYUJITU_HOIKU_NOBERIYOUSUU     <> BUNEN2_KYUJITU_HOIKU_NOBERIYOUSUU     THEN TRIM('休日保育年間延べ利用子ども数                 ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_YAKANHOIKU                     <> BUNEN1_YAKANHOIKU                    OR JIEN_YAKANHOIKU                     <> BUNEN2_YAKANHOIKU                     THEN TRIM('夜間保育                                     ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_GENKASHOUKYAKU_KSN             <> BUNEN1_GENKASHOUKYAKU_KSN            OR JIEN_GENKASHOUKYAKU_KSN             <> BUNEN2_GENKASHOUKYAKU_KSN             THEN TRIM('減価償却費加算                               ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_CHINTAIRYOU_KSN                <> BUNEN1_CHINTAIRYOU_KSN               OR JIEN_CHINTAIRYOU_KSN                <> BUNEN2_CHINTAIRYOU_KSN                THEN TRIM('賃貸料加算                                   ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_TEAM_HOIKUSUISHIN_KSN          <> BUNEN1_TEAM_HOIKUSUISHIN_KSN         OR JIEN_TEAM_HOIKUSUISHIN_KSN          <> BUNEN2_TEAM_HOIKUSUISHIN_KSN          THEN TRIM('チーム保育推進加算                           ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_RYOUIKUSHIEN_KSN               <> BUNEN1_RYOUIKUSHIEN_KSN              OR JIEN_RYOUIKUSHIEN_KSN               <> BUNEN2_RYOUIKUSHIEN_KSN               THEN TRIM('療育支援加算                                 ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_ukeire_shisetsu_kbn            <> BUNEN1_ukeire_shisetsu_kbn           OR JIEN_ukeire_shisetsu_kbn            <> BUNEN2_ukeire_shisetsu_kbn            THEN TRIM('療育支援加算（受入施設区分）                 ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_REIDANBOU_CHIIKIKBN            <> BUNEN1_REIDANBOU_CHIIKIKBN           OR JIEN_REIDANBOU_CHIIKIKBN            <> BUNEN2_REIDANBOU_CHIIKIKBN            THEN TRIM('冷暖房費  地域区分                           ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_JOSETSUHI_KSN                  <> BUNEN1_JOSETSUHI_KSN                 OR JIEN_JOSETSUHI_KSN                  <> BUNEN2_JOSETSUHI_KSN                  THEN TRIM('除雪費加算                                   ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_KOUBAIJOKYOHI_KSN              <> BUNEN1_KOUBAIJOKYOHI_KSN             OR JIEN_KOUBAIJOKYOHI_KSN              <> BUNEN2_KOUBAIJOKYOHI_KSN              THEN TRIM('降灰除去費加算                               ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_SHISETSUKINOUKYOUKA_KSN        <> BUNEN1_SHISETSUKINOUKYOUKA_KSN       OR JIEN_SHISETSUKINOUKYOUKA_KSN        <> BUNEN2_SHISETSUKINOUKYOUKA_KSN        THEN TRIM('施設機能強化推進費加算                       ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_shisetsukinoukyouka_jippi      <> BUNEN1_shisetsukinoukyouka_jippi     OR JIEN_shisetsukinoukyouka_jippi      <> BUNEN2_shisetsukinoukyouka_jippi      THEN TRIM('施設機能強化推進費加算（実費）               ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_SHOUGAKUSETSUZOKU_KSN          <> BUNEN1_SHOUGAKUSETSUZOKU_KSN         OR JIEN_SHOUGAKUSETSUZOKU_KSN          <> BUNEN2_SHOUGAKUSETSUZOKU_KSN          THEN TRIM('小学校接続加算                               ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_EIYOUKANRI_KSN                 <> BUNEN1_EIYOUKANRI_KSN                OR JIEN_EIYOUKANRI_KSN                 <> BUNEN2_EIYOUKANRI_KSN                 THEN TRIM('栄養管理加算                                 ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_DAISANNHYOUKAJUSIN_KSN         <> BUNEN1_DAISANNHYOUKAJUSIN_KSN        OR JIEN_DAISANNHYOUKAJUSIN_KSN         <> BUNEN2_DAISANNHYOUKAJUSIN_KSN         THEN TRIM('第三者評価受審加算                           ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_jusin_nendo                    <> BUNEN1_jusin_nendo                   OR JIEN_jusin_nendo                    <> BUNEN2_jusin_nendo                    THEN TRIM('第三者評価受審加算（受審年度）               ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_SHUNINHOIKUSHISENNIN_KSN       <> BUNEN1_SHUNINHOIKUSHISENNIN_KSN      OR JIEN_SHUNINHOIKUSHISENNIN_KSN       <> BUNEN2_SHUNINHOIKUSHISENNIN_KSN       THEN TRIM('主任保育士専任加算                           ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_JIMSYOKUIN_KSN                 <> BUNEN1_JIMSYOKUIN_KSN                OR JIEN_JIMSYOKUIN_KSN                 <> BUNEN2_JIMSYOKUIN_KSN                 THEN TRIM('事務職員雇上費加算                           ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_NYUUSHOJIDOUSYOGUU_KSN         <> BUNEN1_NYUUSHOJIDOUSYOGUU_KSN        OR JIEN_NYUUSHOJIDOUSYOGUU_KSN         <> BUNEN2_NYUUSHOJIDOUSYOGUU_KSN         THEN TRIM('入所児童処遇特別加算                         ') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_koureisha_soukoyou_time        <> BUNEN1_koureisha_soukoyou_time       OR JIEN_koureisha_soukoyou_time        <> BUNEN2_koureisha_soukoyou_time        THEN TRIM('入所児童処遇特別加算（高齢者の年間総雇用時間数）') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_SHOGU2_KSN                     <> BUNEN1_SHOGU2_KSN                    OR JIEN_SHOGU2_KSN                     <> BUNEN2_SHOGU2_KSN                     THEN TRIM('処遇改善等加算（区分３）') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_shogu2_ksn_ninzu_a             <> BUNEN1_shogu2_ksn_ninzu_a            OR JIEN_shogu2_ksn_ninzu_a             <> BUNEN2_shogu2_ksn_ninzu_a             THEN TRIM('処遇改善等加算（区分３）（人数Ａ）') || '、  ' ELSE '' END ||  ")
        sql.AppendLine("   CASE WHEN JIEN_shogu2_ksn_ninzu_b             <> BUNEN1_shogu2_ksn_ninzu_b            OR JIEN_shogu2_ksn_ninzu_b             <> BUNEN2_shogu2_ksn_ninzu_b             THEN TRIM('処遇改善等加算（区分３）（人数Ｂ）') || '、  ' ELSE '' END ||  ")
        ' The final CASE closes the chain under the alias DIFF_COLUMN, the only column the VB code
        ' reads; renaming it here needs the same change where row 0 is read.
        sql.AppendLine("   CASE WHEN JIEN_KAISHOYOUBI_23_SUT             <> BUNEN1_KAISHOYOUBI_23_SUT            OR JIEN_KAISHOYOUBI_23_SUT             <> BUNEN2_KAISHOYOUBI_23_SUT             THEN TRIM('開所曜日（２号・３号認定子ども  土曜）       ') || '、  ' ELSE '' END AS DIFF_COLUMN ")
        ' The inner query yields one row per jien row and bun1/bun2 pairing. Its columns are
        ' aliased JIEN_, BUNEN1_ and BUNEN2_ so the outer CASE list can compare them by name.
        sql.AppendLine(" FROM ( ")
        sql.AppendLine(" SELECT ")
        sql.AppendLine("   jien.shisetsu_no as JIEN_SHISETSU_NO, ")
        sql.AppendLine("   BUN1.shisetsu_no as BUNEN1_SHISETSU_NO, ")
        ' An absent bun2 becomes the all-nines string, so the outer ordering treats it as the
        ' highest number. BUNEN1_SHISETSU_NO is left NULL when bun1 is absent.
        sql.AppendLine("   coalesce(BUN2.shisetsu_no, '9999999999999') as BUNEN2_SHISETSU_NO, ")
        sql.AppendLine("   jien.KASANRITSU as                                    JIEN_KASANRITSU, ")
        sql.AppendLine("   jien.KAIZEN1HAICHI_KSN as                             JIEN_KAIZEN1HAICHI_KSN, ")
        sql.AppendLine("   jien.KAIZEN4HAICHI_KSN as                             JIEN_KAIZEN4HAICHI_KSN, ")
        sql.AppendLine("   jien.KAIZEN3HAICHI_KSN as                             JIEN_KAIZEN3HAICHI_KSN, ")
        sql.AppendLine("   jien.SHOCYOU_KSN as                                   JIEN_SHOCYOU_KSN, ")
        sql.AppendLine("   jien.KYUJITU_HOIKU as                                 JIEN_KYUJITU_HOIKU, ")
        sql.AppendLine("   jien.KYUJITU_HOIKU_NOBERIYOUSUU as                    JIEN_KYUJITU_HOIKU_NOBERIYOUSUU, ")
        sql.AppendLine("   jien.YAKANHOIKU as                                    JIEN_YAKANHOIKU, ")
        sql.AppendLine("   jien.GENKASHOUKYAKU_KSN as                            JIEN_GENKASHOUKYAKU_KSN, ")
        sql.AppendLine("   jien.CHINTAIRYOU_KSN as                               JIEN_CHINTAIRYOU_KSN, ")
        ' For months before the cutoff the team column comes from TEAM_HOIKUSUISHIN_KSN, and
        ' otherwise from TEAM_HOIKUSUISHIN_UMU. Both use the alias JIEN_TEAM_HOIKUSUISHIN_KSN, so
        ' the outer CASE stays unchanged. The same test is repeated for the BUNEN1 and BUNEN2
        ' columns, and all three must pick the same source column or the comparison mixes two
        ' fields. The test uses the full taishouDate, not the month string.
        If taishouDate < CDate("2023/04/01") Then
            sql.AppendLine("   jien.TEAM_HOIKUSUISHIN_KSN as                         JIEN_TEAM_HOIKUSUISHIN_KSN, ")
        Else
            sql.AppendLine("   jien.TEAM_HOIKUSUISHIN_UMU as                         JIEN_TEAM_HOIKUSUISHIN_KSN, ")
        End If
        sql.AppendLine("   jien.RYOUIKUSHIEN_KSN as                              JIEN_RYOUIKUSHIEN_KSN, ")
        sql.AppendLine("   jien.ukeire_shisetsu_kbn as                           JIEN_ukeire_shisetsu_kbn, ")
        sql.AppendLine("   jien.REIDANBOU_CHIIKIKBN as                           JIEN_REIDANBOU_CHIIKIKBN, ")
        sql.AppendLine("   jien.JOSETSUHI_KSN as                                 JIEN_JOSETSUHI_KSN, ")
        sql.AppendLine("   jien.KOUBAIJOKYOHI_KSN as                             JIEN_KOUBAIJOKYOHI_KSN, ")
        sql.AppendLine("   jien.SHISETSUKINOUKYOUKA_KSN as                       JIEN_SHISETSUKINOUKYOUKA_KSN, ")
        sql.AppendLine("   jien.shisetsukinoukyouka_jippi as                     JIEN_shisetsukinoukyouka_jippi, ")
        sql.AppendLine("   jien.SHOUGAKUSETSUZOKU_KSN as                         JIEN_SHOUGAKUSETSUZOKU_KSN, ")
        sql.AppendLine("   jien.EIYOUKANRI_KSN as                                JIEN_EIYOUKANRI_KSN, ")
        sql.AppendLine("   jien.DAISANNHYOUKAJUSIN_KSN as                        JIEN_DAISANNHYOUKAJUSIN_KSN, ")
        sql.AppendLine("   jien.jusin_nendo as                                   JIEN_jusin_nendo, ")
        sql.AppendLine("   jien.SHUNINHOIKUSHISENNIN_KSN as                      JIEN_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   jien.JIMSYOKUIN_KSN as                                JIEN_JIMSYOKUIN_KSN, ")
        sql.AppendLine("   jien.NYUUSHOJIDOUSYOGUU_KSN as                        JIEN_NYUUSHOJIDOUSYOGUU_KSN, ")
        sql.AppendLine("   jien.koureisha_soukoyou_time as                       JIEN_koureisha_soukoyou_time, ")
        sql.AppendLine("   jien.SHOGU2_KSN as                                    JIEN_SHOGU2_KSN, ")
        sql.AppendLine("   jien.shogu2_ksn_ninzu_a as                            JIEN_shogu2_ksn_ninzu_a, ")
        sql.AppendLine("   jien.shogu2_ksn_ninzu_b as                            JIEN_shogu2_ksn_ninzu_b, ")
        sql.AppendLine("   jien.KAISHOYOUBI_23_SUT as                            JIEN_KAISHOYOUBI_23_SUT, ")
        ' Every BUNEN1_ value falls back to the jien value when bun1 is absent or its own column
        ' is NULL, so a missing bun value counts as equal and is never reported. Example:
        ' BUN1.SHOCYOU_KSN NULL and jien.SHOCYOU_KSN '1' give BUNEN1_SHOCYOU_KSN '1' and no label.
        sql.AppendLine("   coalesce(BUN1.KASANRITSU, jien.KASANRITSU)                                             as BUNEN1_KASANRITSU, ")
        sql.AppendLine("   coalesce(BUN1.KAIZEN1HAICHI_KSN, jien.KAIZEN1HAICHI_KSN)                               as BUNEN1_KAIZEN1HAICHI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.KAIZEN4HAICHI_KSN, jien.KAIZEN4HAICHI_KSN)                               as BUNEN1_KAIZEN4HAICHI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.KAIZEN3HAICHI_KSN, jien.KAIZEN3HAICHI_KSN)                               as BUNEN1_KAIZEN3HAICHI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.SHOCYOU_KSN, jien.SHOCYOU_KSN)                                           as BUNEN1_SHOCYOU_KSN, ")
        sql.AppendLine("   coalesce(BUN1.KYUJITU_HOIKU, jien.KYUJITU_HOIKU)                                       as BUNEN1_KYUJITU_HOIKU, ")
        sql.AppendLine("   coalesce(BUN1.KYUJITU_HOIKU_NOBERIYOUSUU, jien.KYUJITU_HOIKU_NOBERIYOUSUU)             as BUNEN1_KYUJITU_HOIKU_NOBERIYOUSUU, ")
        sql.AppendLine("   coalesce(BUN1.YAKANHOIKU, jien.YAKANHOIKU)                                             as BUNEN1_YAKANHOIKU, ")
        sql.AppendLine("   coalesce(BUN1.GENKASHOUKYAKU_KSN, jien.GENKASHOUKYAKU_KSN)                             as BUNEN1_GENKASHOUKYAKU_KSN, ")
        sql.AppendLine("   coalesce(BUN1.CHINTAIRYOU_KSN, jien.CHINTAIRYOU_KSN)                                   as BUNEN1_CHINTAIRYOU_KSN, ")
        ' Must choose the same source column as the JIEN_ team alias above, or bun1 is compared
        ' against a different field.
        If taishouDate < CDate("2023/04/01") Then
            sql.AppendLine("   coalesce(BUN1.TEAM_HOIKUSUISHIN_KSN, jien.TEAM_HOIKUSUISHIN_KSN)                       as BUNEN1_TEAM_HOIKUSUISHIN_KSN, ")
        Else
            sql.AppendLine("   coalesce(BUN1.TEAM_HOIKUSUISHIN_UMU, jien.TEAM_HOIKUSUISHIN_UMU)                       as BUNEN1_TEAM_HOIKUSUISHIN_KSN, ")
        End If
        sql.AppendLine("   coalesce(BUN1.RYOUIKUSHIEN_KSN, jien.RYOUIKUSHIEN_KSN)                                 as BUNEN1_RYOUIKUSHIEN_KSN, ")
        sql.AppendLine("   coalesce(BUN1.ukeire_shisetsu_kbn, jien.ukeire_shisetsu_kbn)                           as BUNEN1_ukeire_shisetsu_kbn, ")
        sql.AppendLine("   coalesce(BUN1.REIDANBOU_CHIIKIKBN, jien.REIDANBOU_CHIIKIKBN)                           as BUNEN1_REIDANBOU_CHIIKIKBN, ")
        sql.AppendLine("   coalesce(BUN1.JOSETSUHI_KSN, jien.JOSETSUHI_KSN)                                       as BUNEN1_JOSETSUHI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.KOUBAIJOKYOHI_KSN, jien.KOUBAIJOKYOHI_KSN)                               as BUNEN1_KOUBAIJOKYOHI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.SHISETSUKINOUKYOUKA_KSN, jien.SHISETSUKINOUKYOUKA_KSN)                   as BUNEN1_SHISETSUKINOUKYOUKA_KSN, ")
        sql.AppendLine("   coalesce(BUN1.shisetsukinoukyouka_jippi, jien.shisetsukinoukyouka_jippi)               as BUNEN1_shisetsukinoukyouka_jippi, ")
        sql.AppendLine("   coalesce(BUN1.SHOUGAKUSETSUZOKU_KSN, jien.SHOUGAKUSETSUZOKU_KSN)                       as BUNEN1_SHOUGAKUSETSUZOKU_KSN, ")
        sql.AppendLine("   coalesce(BUN1.EIYOUKANRI_KSN, jien.EIYOUKANRI_KSN)                                     as BUNEN1_EIYOUKANRI_KSN, ")
        sql.AppendLine("   coalesce(BUN1.DAISANNHYOUKAJUSIN_KSN, jien.DAISANNHYOUKAJUSIN_KSN)                     as BUNEN1_DAISANNHYOUKAJUSIN_KSN, ")
        sql.AppendLine("   coalesce(BUN1.jusin_nendo, jien.jusin_nendo)                                           as BUNEN1_jusin_nendo, ")
        sql.AppendLine("   coalesce(BUN1.SHUNINHOIKUSHISENNIN_KSN, jien.SHUNINHOIKUSHISENNIN_KSN)                 as BUNEN1_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(BUN1.JIMSYOKUIN_KSN, jien.JIMSYOKUIN_KSN)                                     as BUNEN1_JIMSYOKUIN_KSN, ")
        sql.AppendLine("   coalesce(BUN1.NYUUSHOJIDOUSYOGUU_KSN, jien.NYUUSHOJIDOUSYOGUU_KSN)                     as BUNEN1_NYUUSHOJIDOUSYOGUU_KSN, ")
        sql.AppendLine("   coalesce(BUN1.koureisha_soukoyou_time, jien.koureisha_soukoyou_time)                   as BUNEN1_koureisha_soukoyou_time, ")
        sql.AppendLine("   coalesce(BUN1.SHOGU2_KSN, jien.SHOGU2_KSN)                                             as BUNEN1_SHOGU2_KSN, ")
        sql.AppendLine("   coalesce(BUN1.shogu2_ksn_ninzu_a, jien.shogu2_ksn_ninzu_a)                             as BUNEN1_shogu2_ksn_ninzu_a, ")
        sql.AppendLine("   coalesce(BUN1.shogu2_ksn_ninzu_b, jien.shogu2_ksn_ninzu_b)                             as BUNEN1_shogu2_ksn_ninzu_b, ")
        sql.AppendLine("   coalesce(BUN1.KAISHOYOUBI_23_SUT, jien.KAISHOYOUBI_23_SUT)                             as BUNEN1_KAISHOYOUBI_23_SUT, ")
        ' BUNEN2_ columns apply the same fallback against bun2. With only one qualifying bun row,
        ' bun1 and bun2 are that same row, so both sides of each OR compare against it.
        sql.AppendLine("   coalesce(BUN2.KASANRITSU, jien.KASANRITSU)                                             as BUNEN2_KASANRITSU, ")
        sql.AppendLine("   coalesce(BUN2.KAIZEN1HAICHI_KSN, jien.KAIZEN1HAICHI_KSN)                               as BUNEN2_KAIZEN1HAICHI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.KAIZEN4HAICHI_KSN, jien.KAIZEN4HAICHI_KSN)                               as BUNEN2_KAIZEN4HAICHI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.KAIZEN3HAICHI_KSN, jien.KAIZEN3HAICHI_KSN)                               as BUNEN2_KAIZEN3HAICHI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.SHOCYOU_KSN, jien.SHOCYOU_KSN)                                           as BUNEN2_SHOCYOU_KSN, ")
        sql.AppendLine("   coalesce(BUN2.KYUJITU_HOIKU, jien.KYUJITU_HOIKU)                                       as BUNEN2_KYUJITU_HOIKU, ")
        sql.AppendLine("   coalesce(BUN2.KYUJITU_HOIKU_NOBERIYOUSUU, jien.KYUJITU_HOIKU_NOBERIYOUSUU)             as BUNEN2_KYUJITU_HOIKU_NOBERIYOUSUU, ")
        sql.AppendLine("   coalesce(BUN2.YAKANHOIKU, jien.YAKANHOIKU)                                             as BUNEN2_YAKANHOIKU, ")
        sql.AppendLine("   coalesce(BUN2.GENKASHOUKYAKU_KSN, jien.GENKASHOUKYAKU_KSN)                             as BUNEN2_GENKASHOUKYAKU_KSN, ")
        sql.AppendLine("   coalesce(BUN2.CHINTAIRYOU_KSN, jien.CHINTAIRYOU_KSN)                                   as BUNEN2_CHINTAIRYOU_KSN, ")
        ' Same date choice again for bun2, and it must stay in step with the two choices above.
        If taishouDate < CDate("2023/04/01") Then
            sql.AppendLine("   coalesce(BUN2.TEAM_HOIKUSUISHIN_KSN, jien.TEAM_HOIKUSUISHIN_KSN)                       as BUNEN2_TEAM_HOIKUSUISHIN_KSN, ")
        Else
            sql.AppendLine("   coalesce(BUN2.TEAM_HOIKUSUISHIN_UMU, jien.TEAM_HOIKUSUISHIN_UMU)                       as BUNEN2_TEAM_HOIKUSUISHIN_KSN, ")
        End If
        sql.AppendLine("   coalesce(BUN2.RYOUIKUSHIEN_KSN, jien.RYOUIKUSHIEN_KSN)                                 as BUNEN2_RYOUIKUSHIEN_KSN, ")
        sql.AppendLine("   coalesce(BUN2.ukeire_shisetsu_kbn, jien.ukeire_shisetsu_kbn)                           as BUNEN2_ukeire_shisetsu_kbn, ")
        sql.AppendLine("   coalesce(BUN2.REIDANBOU_CHIIKIKBN, jien.REIDANBOU_CHIIKIKBN)                           as BUNEN2_REIDANBOU_CHIIKIKBN, ")
        sql.AppendLine("   coalesce(BUN2.JOSETSUHI_KSN, jien.JOSETSUHI_KSN)                                       as BUNEN2_JOSETSUHI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.KOUBAIJOKYOHI_KSN, jien.KOUBAIJOKYOHI_KSN)                               as BUNEN2_KOUBAIJOKYOHI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.SHISETSUKINOUKYOUKA_KSN, jien.SHISETSUKINOUKYOUKA_KSN)                   as BUNEN2_SHISETSUKINOUKYOUKA_KSN, ")
        sql.AppendLine("   coalesce(BUN2.shisetsukinoukyouka_jippi, jien.shisetsukinoukyouka_jippi)               as BUNEN2_shisetsukinoukyouka_jippi, ")
        sql.AppendLine("   coalesce(BUN2.SHOUGAKUSETSUZOKU_KSN, jien.SHOUGAKUSETSUZOKU_KSN)                       as BUNEN2_SHOUGAKUSETSUZOKU_KSN, ")
        sql.AppendLine("   coalesce(BUN2.EIYOUKANRI_KSN, jien.EIYOUKANRI_KSN)                                     as BUNEN2_EIYOUKANRI_KSN, ")
        sql.AppendLine("   coalesce(BUN2.DAISANNHYOUKAJUSIN_KSN, jien.DAISANNHYOUKAJUSIN_KSN)                     as BUNEN2_DAISANNHYOUKAJUSIN_KSN, ")
        sql.AppendLine("   coalesce(BUN2.jusin_nendo, jien.jusin_nendo)                                           as BUNEN2_jusin_nendo, ")
        sql.AppendLine("   coalesce(BUN2.SHUNINHOIKUSHISENNIN_KSN, jien.SHUNINHOIKUSHISENNIN_KSN)                 as BUNEN2_SHUNINHOIKUSHISENNIN_KSN, ")
        sql.AppendLine("   coalesce(BUN2.JIMSYOKUIN_KSN, jien.JIMSYOKUIN_KSN)                                     as BUNEN2_JIMSYOKUIN_KSN, ")
        sql.AppendLine("   coalesce(BUN2.NYUUSHOJIDOUSYOGUU_KSN, jien.NYUUSHOJIDOUSYOGUU_KSN)                     as BUNEN2_NYUUSHOJIDOUSYOGUU_KSN, ")
        sql.AppendLine("   coalesce(BUN2.koureisha_soukoyou_time, jien.koureisha_soukoyou_time)                   as BUNEN2_koureisha_soukoyou_time, ")
        sql.AppendLine("   coalesce(BUN2.SHOGU2_KSN, jien.SHOGU2_KSN)                                             as BUNEN2_SHOGU2_KSN, ")
        sql.AppendLine("   coalesce(BUN2.shogu2_ksn_ninzu_a, jien.shogu2_ksn_ninzu_a)                             as BUNEN2_shogu2_ksn_ninzu_a, ")
        sql.AppendLine("   coalesce(BUN2.shogu2_ksn_ninzu_b, jien.shogu2_ksn_ninzu_b)                             as BUNEN2_shogu2_ksn_ninzu_b, ")
        ' No trailing comma, because this is the last select-list item before FROM.
        sql.AppendLine("   coalesce(BUN2.KAISHOYOUBI_23_SUT, jien.KAISHOYOUBI_23_SUT)                             as BUNEN2_KAISHOYOUBI_23_SUT ")
        sql.AppendLine(" FROM ")
        ' The same table is read three times: jien is the driving row restricted by the WHERE
        ' clause, and bun1 and bun2 are joined to it.
        sql.AppendLine("   m_shisetsujoho jien ")
        ' LEFT JOIN keeps the jien row even when no bun row matches; every BUNEN column then falls
        ' back to jien and no label is produced. A bun row qualifies when its shisetsu_no_hon
        ' equals the jien shisetsu_no, it has bunen_kbn '2', and its applicable period covers the
        ' month.
        sql.AppendLine(" LEFT JOIN ")
        sql.AppendLine("   m_shisetsujoho bun1 ")
        sql.AppendLine("  ON bun1.shisetsu_no_hon = jien.shisetsu_no AND ")
        sql.AppendLine("     bun1.bunen_kbn='2' AND ")
        ' The period tests compare YYYYMM strings, which order correctly because both sides are
        ' six fixed-width digits. An open end is treated as '999912', the largest possible month.
        sql.AppendLine("     bun1.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(bun1.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        ' bun2 uses exactly the same conditions as bun1, so the two joins form every pairing of
        ' qualifying bun rows, including each row with itself. With n bun rows that is n times n
        ' pairs before the WHERE filter.
        sql.AppendLine(" LEFT JOIN ")
        sql.AppendLine("   m_shisetsujoho bun2 ")
        sql.AppendLine("  ON bun2.shisetsu_no_hon = jien.shisetsu_no AND ")
        sql.AppendLine("     bun2.bunen_kbn='2' AND ")
        sql.AppendLine("     bun2.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("     coalesce(bun2.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        sql.AppendLine(" WHERE ")
        ' Only a jien row for this shisetsuNo with bunen_kbn '1' and bunen_umu '1', whose period
        ' covers the month, drives the query. If none exists, no rows come back and the function
        ' returns an empty string.
        sql.AppendLine("   jien.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("   jien.bunen_kbn='1' AND ")
        sql.AppendLine("   jien.bunen_umu='1' AND ")
        sql.AppendLine("   jien.shisetsu_tekiyou_start <= :kijunYM AND ")
        sql.AppendLine("   coalesce(jien.shisetsu_tekiyou_end, '999912') >= :kijunYM AND ")
        ' Keeps only pairs whose bun1 number is not greater than bun2, dropping the mirrored half
        ' of the pairs. When no bun row exists, the sides coalesce to '0000000000000' and
        ' '9999999999999', so the single row with NULL bun sides survives. Example with bun
        ' numbers A < B: the pairs (A,A), (A,B) and (B,B) remain.
        sql.AppendLine("   coalesce(bun1.shisetsu_no, '0000000000000') <= coalesce(bun2.shisetsu_no, '9999999999999') ")
        ' Ordering inside the subquery does not decide the final order; the outer ORDER BY does.
        sql.AppendLine(" ORDER BY bun1.shisetsu_no, bun2.shisetsu_no desc ) KASAN ")
        ' Smallest bun1 first and, within it, largest bun2 first, so row 0 pairs the lowest and
        ' highest bun numbers. In the A < B example the order is (A,B), (A,A), (B,B), and row 0
        ' compares jien with both A and B. With three rows A < B < C, row 0 is (A,C).
        sql.AppendLine(" ORDER BY BUNEN1_shisetsu_no, BUNEN2_shisetsu_no desc; ")

        Try
            ' Opening inside Try means a connection failure is caught below and becomes a message
            ' box and an empty result.
            cn.Open()
            Dim adapDataSet As NpgsqlDataAdapter = New NpgsqlDataAdapter
            adapDataSet.SelectCommand = New NpgsqlCommand(sql.ToString, cn)
            ' Npgsql binds this parameter at the :shisetsuNo placeholder. The single kijunYM
            ' parameter serves all of its placeholders in the joins and the WHERE clause.
            adapDataSet.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            ' kijunYM is the year digits followed by the month padded to two digits, so year 2024
            ' month 5 gives "202405". The padding keeps string comparison against stored months in
            ' numeric order.
            adapDataSet.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")

            Dim cmdText = adapDataSet.SelectCommand.CommandText
            Try
                For Each p As NpgsqlParameter In adapDataSet.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        cmdText = cmdText.Replace(p.ParameterName, p.Value.ToString())
                    Else
                        cmdText = cmdText.Replace(p.ParameterName, "null")
                        ' A parameter whose value is Nothing is given DBNull.Value before Fill, so
                        ' the adapter sends it as a database NULL.
                        p.Value = DBNull.Value
                    End If
                Next
            Catch ex As Exception
            End Try
            cmdText = cmdText

            ' Fill creates the table named taishouData in a fresh DataSet; it is the only table,
            ' so Tables(0) below refers to it.
            dstaisho = New DataSet
            ' Fill runs the SELECT on the already open connection, and the connection is then
            ' closed in Finally.
            adapDataSet.Fill(dstaisho, "taishouData")

            ' Zero rows means no qualifying jien row. Otherwise only row 0, the first in the outer
            ' ORDER BY, is read, and any later pairings are ignored.
            If Not IsNothing(dstaisho.Tables(0)) Then
                If dstaisho.Tables(0).Rows.Count > 0 Then
                    ' The CASE chain never yields NULL, so a returned row always gives a string,
                    ' which is empty when nothing differs.
                    Return dstaisho.Tables(0).Rows(0).Item("DIFF_COLUMN").ToString
                End If
            End If
            ' Reached when the query returns no rows; the result is the same as when no difference
            ' was found.
            Return ""
        Catch ex As Exception
            ' Any exception from opening, filling or reading is shown to the user and written to
            ' the debug log, prefixed with strUser_Id. The exception is then swallowed and an
            ' empty string is returned, identical to the no-difference result.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            Return ""
        Finally
            ' Runs on every path, including the Returns inside Try and Catch, so the connection is
            ' closed after success, after no rows and after failure.
            cn.Close()
        End Try
    End Function

End Module
