' Compares one facility's add-on settings with those of its related facility rows for a target
' month and reports the settings that disagree. A single PostgreSQL query, built in a
' StringBuilder, reads the facility's own m_shisetsujoho row. It left-joins the row named by its
' shisetsu_no_hon and any sibling rows that share that shisetsu_no_hon, then turns each
' mismatching setting into a Japanese label. The function runs the query through an Npgsql data
' adapter and returns the labels from the first result row. It returns an empty string when
' nothing matches and when an error occurs, and it relies on the module-level DBCONNECTION,
' LogClass and strUser_Id.
Imports System.Linq
Imports System.Reflection
Imports System.Text
Imports Npgsql
Partial Module Module1

    ''' <summary>
    ''' Returns the labels of settings whose value on the facility's row differs from the joined hon
    ''' row or taen row, each followed by '、  ' including the last. If only 夜間保育 and 除雪費加算 differ,
    ''' the result is "夜間保育、  除雪費加算、  ". An empty string means no difference, no qualifying row for
    ''' shisetsuNo, or a failure. taishouDate supplies the year-month used for every validity check
    ''' and also picks which team-care column is compared.
    ''' </summary>
    Private Function chkTaenKasanSettei3_BUN(ByVal shisetsuNo As String, ByVal taishouDate As Date) As String
        ' The connection is created outside the Try so the Finally block can always close it;
        ' opening happens inside the Try so a failed open reaches the error handler.
        Dim myConnection As New NpgsqlConnection(DBCONNECTION)

        ' The outer SELECT produces one text column from the derived table KASAN, which exposes
        ' every setting three times with the prefixes JIEN_, HONEN_ and TAEN_. Adding a setting
        ' needs a CASE here plus a column in each of the three lists below.
        Dim strSELECT As New StringBuilder
        'SELECT文
        strSELECT.AppendLine(" SELECT ")
        ' Each CASE adds its label and separator when the JIEN_ value differs from the HONEN_ or
        ' the TAEN_ value, and adds '' otherwise. A comparison with NULL on either side yields
        ' NULL, which CASE treats as false, so a NULL never produces a label. Because every CASE
        ' yields a non-null string, the || chain never turns into NULL. TRIM only strips the ASCII
        ' padding that aligns the literals, so inner spaces such as those in 冷暖房費  地域区分 survive.
        strSELECT.AppendLine("   CASE WHEN JIEN_KASANRITSU                     <> HONEN_KASANRITSU                    OR JIEN_KASANRITSU                     <> TAEN_KASANRITSU                     THEN TRIM('処遇改善等加算率                             ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_KAIZEN1HAICHI_KSN              <> HONEN_KAIZEN1HAICHI_KSN             OR JIEN_KAIZEN1HAICHI_KSN              <> TAEN_KAIZEN1HAICHI_KSN              THEN TRIM('１歳児配置改善加算                       ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_KAIZEN4HAICHI_KSN              <> HONEN_KAIZEN4HAICHI_KSN             OR JIEN_KAIZEN4HAICHI_KSN              <> TAEN_KAIZEN4HAICHI_KSN              THEN TRIM('４歳以上児配置改善加算                       ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_KAIZEN3HAICHI_KSN              <> HONEN_KAIZEN3HAICHI_KSN             OR JIEN_KAIZEN3HAICHI_KSN              <> TAEN_KAIZEN3HAICHI_KSN              THEN TRIM('３歳児配置改善加算                           ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_SHOCYOU_KSN                    <> HONEN_SHOCYOU_KSN                   OR JIEN_SHOCYOU_KSN                    <> TAEN_SHOCYOU_KSN                    THEN TRIM('所長設置加算                                 ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_KYUJITU_HOIKU                  <> HONEN_KYUJITU_HOIKU                 OR JIEN_KYUJITU_HOIKU                  <> TAEN_KYUJITU_HOIKU                  THEN TRIM('休日保育                                     ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_KYUJITU_HOIKU_NOBERIYOUSUU     <> HONEN_KYUJITU_HOIKU_NOBERIYOUSUU    OR JIEN_KYUJITU_HOIKU_NOBERIYOUSUU     <> TAEN_KYUJITU_HOIKU_NOBERIYOUSUU     THEN TRIM('休日保育年間延べ利用子ども数                 ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_YAKANHOIKU                     <> HONEN_YAKANHOIKU                    OR JIEN_YAKANHOIKU                     <> TAEN_YAKANHOIKU                     THEN TRIM('夜間保育                                     ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_GENKASHOUKYAKU_KSN             <> HONEN_GENKASHOUKYAKU_KSN            OR JIEN_GENKASHOUKYAKU_KSN             <> TAEN_GENKASHOUKYAKU_KSN             THEN TRIM('減価償却費加算                               ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_CHINTAIRYOU_KSN                <> HONEN_CHINTAIRYOU_KSN               OR JIEN_CHINTAIRYOU_KSN                <> TAEN_CHINTAIRYOU_KSN                THEN TRIM('賃貸料加算                                   ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_TEAM_HOIKUSUISHIN_KSN          <> HONEN_TEAM_HOIKUSUISHIN_KSN         OR JIEN_TEAM_HOIKUSUISHIN_KSN          <> TAEN_TEAM_HOIKUSUISHIN_KSN          THEN TRIM('チーム保育推進加算                           ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_RYOUIKUSHIEN_KSN               <> HONEN_RYOUIKUSHIEN_KSN              OR JIEN_RYOUIKUSHIEN_KSN               <> TAEN_RYOUIKUSHIEN_KSN               THEN TRIM('療育支援加算                                 ') || '、  ' ELSE '' END ||  ")
        ' The ukeire_shisetsu_kbn comparison gets its own label separate from 療育支援加算, so a caller
        ' can tell which of the two related values disagrees.
        strSELECT.AppendLine("   CASE WHEN JIEN_ukeire_shisetsu_kbn            <> HONEN_ukeire_shisetsu_kbn           OR JIEN_ukeire_shisetsu_kbn            <> TAEN_ukeire_shisetsu_kbn            THEN TRIM('療育支援加算（受入施設区分）                 ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_REIDANBOU_CHIIKIKBN            <> HONEN_REIDANBOU_CHIIKIKBN           OR JIEN_REIDANBOU_CHIIKIKBN            <> TAEN_REIDANBOU_CHIIKIKBN            THEN TRIM('冷暖房費  地域区分                           ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_JOSETSUHI_KSN                  <> HONEN_JOSETSUHI_KSN                 OR JIEN_JOSETSUHI_KSN                  <> TAEN_JOSETSUHI_KSN                  THEN TRIM('除雪費加算                                   ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_KOUBAIJOKYOHI_KSN              <> HONEN_KOUBAIJOKYOHI_KSN             OR JIEN_KOUBAIJOKYOHI_KSN              <> TAEN_KOUBAIJOKYOHI_KSN              THEN TRIM('降灰除去費加算                               ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_SHISETSUKINOUKYOUKA_KSN        <> HONEN_SHISETSUKINOUKYOUKA_KSN       OR JIEN_SHISETSUKINOUKYOUKA_KSN        <> TAEN_SHISETSUKINOUKYOUKA_KSN        THEN TRIM('施設機能強化推進費加算                       ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_shisetsukinoukyouka_jippi      <> HONEN_shisetsukinoukyouka_jippi     OR JIEN_shisetsukinoukyouka_jippi      <> TAEN_shisetsukinoukyouka_jippi      THEN TRIM('施設機能強化推進費加算（実費）               ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_SHOUGAKUSETSUZOKU_KSN          <> HONEN_SHOUGAKUSETSUZOKU_KSN         OR JIEN_SHOUGAKUSETSUZOKU_KSN          <> TAEN_SHOUGAKUSETSUZOKU_KSN          THEN TRIM('小学校接続加算                               ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_EIYOUKANRI_KSN                 <> HONEN_EIYOUKANRI_KSN                OR JIEN_EIYOUKANRI_KSN                 <> TAEN_EIYOUKANRI_KSN                 THEN TRIM('栄養管理加算                                 ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_DAISANNHYOUKAJUSIN_KSN         <> HONEN_DAISANNHYOUKAJUSIN_KSN        OR JIEN_DAISANNHYOUKAJUSIN_KSN         <> TAEN_DAISANNHYOUKAJUSIN_KSN         THEN TRIM('第三者評価受審加算                           ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_jusin_nendo                    <> HONEN_jusin_nendo                   OR JIEN_jusin_nendo                    <> TAEN_jusin_nendo                    THEN TRIM('第三者評価受審加算（受審年度）               ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_SHUNINHOIKUSHISENNIN_KSN       <> HONEN_SHUNINHOIKUSHISENNIN_KSN      OR JIEN_SHUNINHOIKUSHISENNIN_KSN       <> TAEN_SHUNINHOIKUSHISENNIN_KSN       THEN TRIM('主任保育士専任加算                           ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_JIMSYOKUIN_KSN                 <> HONEN_JIMSYOKUIN_KSN                OR JIEN_JIMSYOKUIN_KSN                 <> TAEN_JIMSYOKUIN_KSN                 THEN TRIM('事務職員雇上費加算                           ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_NYUUSHOJIDOUSYOGUU_KSN         <> HONEN_NYUUSHOJIDOUSYOGUU_KSN        OR JIEN_NYUUSHOJIDOUSYOGUU_KSN         <> TAEN_NYUUSHOJIDOUSYOGUU_KSN         THEN TRIM('入所児童処遇特別加算                         ') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_koureisha_soukoyou_time        <> HONEN_koureisha_soukoyou_time       OR JIEN_koureisha_soukoyou_time        <> TAEN_koureisha_soukoyou_time        THEN TRIM('入所児童処遇特別加算（高齢者の年間総雇用時間数）') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_SHOGU2_KSN                     <> HONEN_SHOGU2_KSN                    OR JIEN_SHOGU2_KSN                     <> TAEN_SHOGU2_KSN                     THEN TRIM('処遇改善等加算（区分３）') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_shogu2_ksn_ninzu_a             <> HONEN_shogu2_ksn_ninzu_a            OR JIEN_shogu2_ksn_ninzu_a             <> TAEN_shogu2_ksn_ninzu_a             THEN TRIM('処遇改善等加算（区分３）（人数Ａ）') || '、  ' ELSE '' END ||  ")
        strSELECT.AppendLine("   CASE WHEN JIEN_shogu2_ksn_ninzu_b             <> HONEN_shogu2_ksn_ninzu_b            OR JIEN_shogu2_ksn_ninzu_b             <> TAEN_shogu2_ksn_ninzu_b             THEN TRIM('処遇改善等加算（区分３）（人数Ｂ）') || '、  ' ELSE '' END ||  ")
        ' The final CASE carries the alias DIFF_COLUMN, the name the VB code reads from the first
        ' row after Fill, so the alias and that lookup must stay in step.
        strSELECT.AppendLine("   CASE WHEN JIEN_KAISHOYOUBI_23_SUT             <> HONEN_KAISHOYOUBI_23_SUT            OR JIEN_KAISHOYOUBI_23_SUT             <> TAEN_KAISHOYOUBI_23_SUT             THEN TRIM('開所曜日（２号・３号認定子ども  土曜）       ') || '、  ' ELSE '' END AS DIFF_COLUMN ")
        strSELECT.AppendLine(" FROM ( ")
        strSELECT.AppendLine(" SELECT ")
        ' JIEN_ columns are the facility's own raw values and act as the reference that the other
        ' two column sets are compared against.
        strSELECT.AppendLine("   jien.KASANRITSU as                                    JIEN_KASANRITSU, ")
        strSELECT.AppendLine("   jien.KAIZEN1HAICHI_KSN as                             JIEN_KAIZEN1HAICHI_KSN, ")
        strSELECT.AppendLine("   jien.KAIZEN4HAICHI_KSN as                             JIEN_KAIZEN4HAICHI_KSN, ")
        strSELECT.AppendLine("   jien.KAIZEN3HAICHI_KSN as                             JIEN_KAIZEN3HAICHI_KSN, ")
        strSELECT.AppendLine("   jien.SHOCYOU_KSN as                                   JIEN_SHOCYOU_KSN, ")
        strSELECT.AppendLine("   jien.KYUJITU_HOIKU as                                 JIEN_KYUJITU_HOIKU, ")
        strSELECT.AppendLine("   jien.KYUJITU_HOIKU_NOBERIYOUSUU as                    JIEN_KYUJITU_HOIKU_NOBERIYOUSUU, ")
        strSELECT.AppendLine("   jien.YAKANHOIKU as                                    JIEN_YAKANHOIKU, ")
        strSELECT.AppendLine("   jien.GENKASHOUKYAKU_KSN as                            JIEN_GENKASHOUKYAKU_KSN, ")
        strSELECT.AppendLine("   jien.CHINTAIRYOU_KSN as                               JIEN_CHINTAIRYOU_KSN, ")
        ' Before the cutoff date TEAM_HOIKUSUISHIN_KSN is read, and from the cutoff on
        ' TEAM_HOIKUSUISHIN_UMU is read. Both are aliased to the same name, so the outer CASE
        ' needs no branch. The same test is repeated for the hon and taen lists; all three must
        ' switch together or the comparison would pit the two different columns against each
        ' other.
        If taishouDate < CDate("2023/04/01") Then
            strSELECT.AppendLine("   jien.TEAM_HOIKUSUISHIN_KSN as                         JIEN_TEAM_HOIKUSUISHIN_KSN, ")
        Else
            strSELECT.AppendLine("   jien.TEAM_HOIKUSUISHIN_UMU as                         JIEN_TEAM_HOIKUSUISHIN_KSN, ")
        End If
        strSELECT.AppendLine("   jien.RYOUIKUSHIEN_KSN as                              JIEN_RYOUIKUSHIEN_KSN, ")
        strSELECT.AppendLine("   jien.ukeire_shisetsu_kbn as                           JIEN_ukeire_shisetsu_kbn, ")
        strSELECT.AppendLine("   jien.REIDANBOU_CHIIKIKBN as                           JIEN_REIDANBOU_CHIIKIKBN, ")
        strSELECT.AppendLine("   jien.JOSETSUHI_KSN as                                 JIEN_JOSETSUHI_KSN, ")
        strSELECT.AppendLine("   jien.KOUBAIJOKYOHI_KSN as                             JIEN_KOUBAIJOKYOHI_KSN, ")
        strSELECT.AppendLine("   jien.SHISETSUKINOUKYOUKA_KSN as                       JIEN_SHISETSUKINOUKYOUKA_KSN, ")
        strSELECT.AppendLine("   jien.shisetsukinoukyouka_jippi as                     JIEN_shisetsukinoukyouka_jippi, ")
        strSELECT.AppendLine("   jien.SHOUGAKUSETSUZOKU_KSN as                         JIEN_SHOUGAKUSETSUZOKU_KSN, ")
        strSELECT.AppendLine("   jien.EIYOUKANRI_KSN as                                JIEN_EIYOUKANRI_KSN, ")
        strSELECT.AppendLine("   jien.DAISANNHYOUKAJUSIN_KSN as                        JIEN_DAISANNHYOUKAJUSIN_KSN, ")
        strSELECT.AppendLine("   jien.jusin_nendo as                                   JIEN_jusin_nendo, ")
        strSELECT.AppendLine("   jien.SHUNINHOIKUSHISENNIN_KSN as                      JIEN_SHUNINHOIKUSHISENNIN_KSN, ")
        strSELECT.AppendLine("   jien.JIMSYOKUIN_KSN as                                JIEN_JIMSYOKUIN_KSN, ")
        strSELECT.AppendLine("   jien.NYUUSHOJIDOUSYOGUU_KSN as                        JIEN_NYUUSHOJIDOUSYOGUU_KSN, ")
        strSELECT.AppendLine("   jien.koureisha_soukoyou_time as                       JIEN_koureisha_soukoyou_time, ")
        strSELECT.AppendLine("   jien.SHOGU2_KSN as                                    JIEN_SHOGU2_KSN, ")
        strSELECT.AppendLine("   jien.shogu2_ksn_ninzu_a as                            JIEN_shogu2_ksn_ninzu_a, ")
        strSELECT.AppendLine("   jien.shogu2_ksn_ninzu_b as                            JIEN_shogu2_ksn_ninzu_b, ")
        strSELECT.AppendLine("   jien.KAISHOYOUBI_23_SUT as                            JIEN_KAISHOYOUBI_23_SUT, ")
        ' HONEN_ columns take the hon row's value and fall back to the facility's own value when
        ' no hon row joined or the hon column is NULL. A missing hon row therefore compares equal
        ' and adds no label.
        strSELECT.AppendLine("   coalesce(hon.KASANRITSU, jien.KASANRITSU)                                             as HONEN_KASANRITSU, ")
        strSELECT.AppendLine("   coalesce(hon.KAIZEN1HAICHI_KSN, jien.KAIZEN1HAICHI_KSN)                               as HONEN_KAIZEN1HAICHI_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.KAIZEN4HAICHI_KSN, jien.KAIZEN4HAICHI_KSN)                               as HONEN_KAIZEN4HAICHI_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.KAIZEN3HAICHI_KSN, jien.KAIZEN3HAICHI_KSN)                               as HONEN_KAIZEN3HAICHI_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.SHOCYOU_KSN, jien.SHOCYOU_KSN)                                           as HONEN_SHOCYOU_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.KYUJITU_HOIKU, jien.KYUJITU_HOIKU)                                       as HONEN_KYUJITU_HOIKU, ")
        strSELECT.AppendLine("   coalesce(hon.KYUJITU_HOIKU_NOBERIYOUSUU, jien.KYUJITU_HOIKU_NOBERIYOUSUU)             as HONEN_KYUJITU_HOIKU_NOBERIYOUSUU, ")
        strSELECT.AppendLine("   coalesce(hon.YAKANHOIKU, jien.YAKANHOIKU)                                             as HONEN_YAKANHOIKU, ")
        strSELECT.AppendLine("   coalesce(hon.GENKASHOUKYAKU_KSN, jien.GENKASHOUKYAKU_KSN)                             as HONEN_GENKASHOUKYAKU_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.CHINTAIRYOU_KSN, jien.CHINTAIRYOU_KSN)                                   as HONEN_CHINTAIRYOU_KSN, ")
        If taishouDate < CDate("2023/04/01") Then
            strSELECT.AppendLine("   coalesce(hon.TEAM_HOIKUSUISHIN_KSN, jien.TEAM_HOIKUSUISHIN_KSN)                       as HONEN_TEAM_HOIKUSUISHIN_KSN, ")
        Else
            strSELECT.AppendLine("   coalesce(hon.TEAM_HOIKUSUISHIN_UMU, jien.TEAM_HOIKUSUISHIN_UMU)                       as HONEN_TEAM_HOIKUSUISHIN_KSN, ")
        End If
        strSELECT.AppendLine("   coalesce(hon.RYOUIKUSHIEN_KSN, jien.RYOUIKUSHIEN_KSN)                                 as HONEN_RYOUIKUSHIEN_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.ukeire_shisetsu_kbn, jien.ukeire_shisetsu_kbn)                           as HONEN_ukeire_shisetsu_kbn, ")
        strSELECT.AppendLine("   coalesce(hon.REIDANBOU_CHIIKIKBN, jien.REIDANBOU_CHIIKIKBN)                           as HONEN_REIDANBOU_CHIIKIKBN, ")
        strSELECT.AppendLine("   coalesce(hon.JOSETSUHI_KSN, jien.JOSETSUHI_KSN)                                       as HONEN_JOSETSUHI_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.KOUBAIJOKYOHI_KSN, jien.KOUBAIJOKYOHI_KSN)                               as HONEN_KOUBAIJOKYOHI_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.SHISETSUKINOUKYOUKA_KSN, jien.SHISETSUKINOUKYOUKA_KSN)                   as HONEN_SHISETSUKINOUKYOUKA_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.shisetsukinoukyouka_jippi, jien.shisetsukinoukyouka_jippi)               as HONEN_shisetsukinoukyouka_jippi, ")
        strSELECT.AppendLine("   coalesce(hon.SHOUGAKUSETSUZOKU_KSN, jien.SHOUGAKUSETSUZOKU_KSN)                       as HONEN_SHOUGAKUSETSUZOKU_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.EIYOUKANRI_KSN, jien.EIYOUKANRI_KSN)                                     as HONEN_EIYOUKANRI_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.DAISANNHYOUKAJUSIN_KSN, jien.DAISANNHYOUKAJUSIN_KSN)                     as HONEN_DAISANNHYOUKAJUSIN_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.jusin_nendo, jien.jusin_nendo)                                           as HONEN_jusin_nendo, ")
        strSELECT.AppendLine("   coalesce(hon.SHUNINHOIKUSHISENNIN_KSN, jien.SHUNINHOIKUSHISENNIN_KSN)                 as HONEN_SHUNINHOIKUSHISENNIN_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.JIMSYOKUIN_KSN, jien.JIMSYOKUIN_KSN)                                     as HONEN_JIMSYOKUIN_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.NYUUSHOJIDOUSYOGUU_KSN, jien.NYUUSHOJIDOUSYOGUU_KSN)                     as HONEN_NYUUSHOJIDOUSYOGUU_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.koureisha_soukoyou_time, jien.koureisha_soukoyou_time)                   as HONEN_koureisha_soukoyou_time, ")
        strSELECT.AppendLine("   coalesce(hon.SHOGU2_KSN, jien.SHOGU2_KSN)                                             as HONEN_SHOGU2_KSN, ")
        strSELECT.AppendLine("   coalesce(hon.shogu2_ksn_ninzu_a, jien.shogu2_ksn_ninzu_a)                             as HONEN_shogu2_ksn_ninzu_a, ")
        strSELECT.AppendLine("   coalesce(hon.shogu2_ksn_ninzu_b, jien.shogu2_ksn_ninzu_b)                             as HONEN_shogu2_ksn_ninzu_b, ")
        strSELECT.AppendLine("   coalesce(hon.KAISHOYOUBI_23_SUT, jien.KAISHOYOUBI_23_SUT)                             as HONEN_KAISHOYOUBI_23_SUT, ")
        ' TAEN_ columns use the same fallback to the facility's own value, so a facility without a
        ' qualifying sibling row yields no labels from this side.
        strSELECT.AppendLine("   coalesce(taen.KASANRITSU, jien.KASANRITSU)                                            as TAEN_KASANRITSU, ")
        strSELECT.AppendLine("   coalesce(taen.KAIZEN1HAICHI_KSN, jien.KAIZEN1HAICHI_KSN)                              as TAEN_KAIZEN1HAICHI_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.KAIZEN4HAICHI_KSN, jien.KAIZEN4HAICHI_KSN)                              as TAEN_KAIZEN4HAICHI_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.KAIZEN3HAICHI_KSN, jien.KAIZEN3HAICHI_KSN)                              as TAEN_KAIZEN3HAICHI_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.SHOCYOU_KSN, jien.SHOCYOU_KSN)                                          as TAEN_SHOCYOU_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.KYUJITU_HOIKU, jien.KYUJITU_HOIKU)                                      as TAEN_KYUJITU_HOIKU, ")
        strSELECT.AppendLine("   coalesce(taen.KYUJITU_HOIKU_NOBERIYOUSUU, jien.KYUJITU_HOIKU_NOBERIYOUSUU)            as TAEN_KYUJITU_HOIKU_NOBERIYOUSUU, ")
        strSELECT.AppendLine("   coalesce(taen.YAKANHOIKU, jien.YAKANHOIKU)                                            as TAEN_YAKANHOIKU, ")
        strSELECT.AppendLine("   coalesce(taen.GENKASHOUKYAKU_KSN, jien.GENKASHOUKYAKU_KSN)                            as TAEN_GENKASHOUKYAKU_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.CHINTAIRYOU_KSN, jien.CHINTAIRYOU_KSN)                                  as TAEN_CHINTAIRYOU_KSN, ")
        If taishouDate < CDate("2023/04/01") Then
            strSELECT.AppendLine("   coalesce(taen.TEAM_HOIKUSUISHIN_KSN, jien.TEAM_HOIKUSUISHIN_KSN)                      as TAEN_TEAM_HOIKUSUISHIN_KSN, ")
        Else
            strSELECT.AppendLine("   coalesce(taen.TEAM_HOIKUSUISHIN_UMU, jien.TEAM_HOIKUSUISHIN_UMU)                      as TAEN_TEAM_HOIKUSUISHIN_KSN, ")
        End If
        strSELECT.AppendLine("   coalesce(taen.RYOUIKUSHIEN_KSN, jien.RYOUIKUSHIEN_KSN)                                as TAEN_RYOUIKUSHIEN_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.ukeire_shisetsu_kbn, jien.ukeire_shisetsu_kbn)                          as TAEN_ukeire_shisetsu_kbn, ")
        strSELECT.AppendLine("   coalesce(taen.REIDANBOU_CHIIKIKBN, jien.REIDANBOU_CHIIKIKBN)                          as TAEN_REIDANBOU_CHIIKIKBN, ")
        strSELECT.AppendLine("   coalesce(taen.JOSETSUHI_KSN, jien.JOSETSUHI_KSN)                                      as TAEN_JOSETSUHI_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.KOUBAIJOKYOHI_KSN, jien.KOUBAIJOKYOHI_KSN)                              as TAEN_KOUBAIJOKYOHI_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.SHISETSUKINOUKYOUKA_KSN, jien.SHISETSUKINOUKYOUKA_KSN)                  as TAEN_SHISETSUKINOUKYOUKA_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.shisetsukinoukyouka_jippi, jien.shisetsukinoukyouka_jippi)              as TAEN_shisetsukinoukyouka_jippi, ")
        strSELECT.AppendLine("   coalesce(taen.SHOUGAKUSETSUZOKU_KSN, jien.SHOUGAKUSETSUZOKU_KSN)                      as TAEN_SHOUGAKUSETSUZOKU_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.EIYOUKANRI_KSN, jien.EIYOUKANRI_KSN)                                    as TAEN_EIYOUKANRI_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.DAISANNHYOUKAJUSIN_KSN, jien.DAISANNHYOUKAJUSIN_KSN)                    as TAEN_DAISANNHYOUKAJUSIN_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.jusin_nendo, jien.jusin_nendo)                                          as TAEN_jusin_nendo, ")
        strSELECT.AppendLine("   coalesce(taen.SHUNINHOIKUSHISENNIN_KSN, jien.SHUNINHOIKUSHISENNIN_KSN)                as TAEN_SHUNINHOIKUSHISENNIN_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.JIMSYOKUIN_KSN, jien.JIMSYOKUIN_KSN)                                    as TAEN_JIMSYOKUIN_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.NYUUSHOJIDOUSYOGUU_KSN, jien.NYUUSHOJIDOUSYOGUU_KSN)                    as TAEN_NYUUSHOJIDOUSYOGUU_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.koureisha_soukoyou_time, jien.koureisha_soukoyou_time)                  as TAEN_koureisha_soukoyou_time, ")
        strSELECT.AppendLine("   coalesce(taen.SHOGU2_KSN, jien.SHOGU2_KSN)                                            as TAEN_SHOGU2_KSN, ")
        strSELECT.AppendLine("   coalesce(taen.shogu2_ksn_ninzu_a, jien.shogu2_ksn_ninzu_a)                            as TAEN_shogu2_ksn_ninzu_a, ")
        strSELECT.AppendLine("   coalesce(taen.shogu2_ksn_ninzu_b, jien.shogu2_ksn_ninzu_b)                            as TAEN_shogu2_ksn_ninzu_b, ")
        ' This column has no trailing comma because it ends the select list; keep it that way when
        ' adding columns after it.
        strSELECT.AppendLine("   coalesce(taen.KAISHOYOUBI_23_SUT, jien.KAISHOYOUBI_23_SUT)                            as TAEN_KAISHOYOUBI_23_SUT ")
        strSELECT.AppendLine(" FROM ")
        ' All three aliases read the same table m_shisetsujoho: jien is the facility being
        ' checked, and hon and taen are other rows linked to it through shisetsu_no_hon.
        strSELECT.AppendLine("   m_shisetsujoho jien ")
        strSELECT.AppendLine(" LEFT JOIN ")
        strSELECT.AppendLine("   m_shisetsujoho hon ")
        ' The hon row is the one whose shisetsu_no equals the facility's shisetsu_no_hon,
        ' restricted to bunen_kbn '1' and bunen_umu '1'.
        strSELECT.AppendLine("  ON hon.shisetsu_no = jien.shisetsu_no_hon AND ")
        strSELECT.AppendLine("     hon.bunen_kbn = '1' AND ")
        strSELECT.AppendLine("     hon.bunen_umu = '1' AND ")
        strSELECT.AppendLine("    hon.shisetsu_tekiyou_start <= :kijunYM AND ")
        ' Validity window: start must be at or before kijunYM and end at or after it. A NULL end
        ' is replaced by '999912' so an open-ended row stays valid. The comparison is on text,
        ' which orders correctly only while both sides use the zero-padded six-character
        ' year-month form built for kijunYM.
        strSELECT.AppendLine("     coalesce(hon.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        strSELECT.AppendLine(" LEFT JOIN ")
        strSELECT.AppendLine("   m_shisetsujoho taen ")
        ' taen rows share the facility's shisetsu_no_hon with bunen_kbn '2'. The shisetsu_no
        ' inequality keeps the facility from matching itself. Each matching sibling yields its own
        ' result row.
        strSELECT.AppendLine("  ON taen.shisetsu_no_hon = jien.shisetsu_no_hon AND ")
        strSELECT.AppendLine("     taen.bunen_kbn = '2' AND ")
        strSELECT.AppendLine("     taen.shisetsu_no <> jien.shisetsu_no AND ")
        strSELECT.AppendLine("     taen.shisetsu_tekiyou_start <= :kijunYM AND ")
        strSELECT.AppendLine("     coalesce(taen.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        strSELECT.AppendLine(" WHERE ")
        ' The WHERE clause restricts jien to the row for shisetsuNo with bunen_kbn '2' that is
        ' valid at kijunYM. If no such row exists, the query returns nothing and the function
        ' returns an empty string.
        strSELECT.AppendLine("   jien.shisetsu_no = :shisetsuNo AND ")
        strSELECT.AppendLine("   jien.bunen_kbn='2' AND ")
        strSELECT.AppendLine("   jien.shisetsu_tekiyou_start <= :kijunYM AND ")
        strSELECT.AppendLine("   coalesce(jien.shisetsu_tekiyou_end, '999912') >= :kijunYM ")
        ' The derived table is ordered by hon number and then taen number descending. Only the
        ' first row the outer query returns is ever read.
        strSELECT.AppendLine(" ORDER BY hon.shisetsu_no, taen.shisetsu_no desc ) KASAN ")
        strSELECT.AppendLine(" ; ")


        ' Every database step runs inside this Try, so a failure at any stage ends in the same
        ' error path and an empty result.
        Try
            '接続を開く
            myConnection.Open()

            'DataAdapterの作成
            Dim adapter As New NpgsqlDataAdapter

            ' The colon-prefixed placeholders in the SQL text are bound by name to the two
            ' parameters added here. kijunYM appears several times but is bound once.
            adapter.SelectCommand = New NpgsqlCommand(strSELECT.ToString(), myConnection)
            adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            ' kijunYM is the four-digit year followed by the month padded to two digits, so month
            ' 3 becomes "03", giving six characters. The day of taishouDate is ignored, so any day
            ' in the same month gives the same result.
            adapter.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString() & taishouDate.Month.ToString("00")

            ' The empty Catch means any exception in this pass is ignored and the query still
            ' runs.
            Try
                ' This builds in str a copy of the SQL with each parameter name replaced by its
                ' value. The command that runs keeps its bound parameters.
                Dim str As String = adapter.SelectCommand.CommandText
                For Each p As NpgsqlParameter In adapter.SelectCommand.Parameters
                    If p.Value IsNot Nothing Then
                        str = str.Replace(p.ParameterName, p.Value.ToString())
                    Else
                        str = str.Replace(p.ParameterName, "null")
                        ' A parameter whose value is Nothing is switched to DBNull.Value so that
                        ' the provider sends SQL NULL. This happens when shisetsuNo is passed as
                        ' Nothing.
                        p.Value = DBNull.Value
                    End If
                Next
            Catch ex As Exception
            End Try

            ' Fill loads the result into a table named taishouData. Because the connection is
            ' already open, the adapter leaves it open, and the Finally block closes it.
            Dim ds As New DataSet
            adapter.Fill(ds, "taishouData")

            ' Only the first row is used; any further rows produced by several matching taen
            ' siblings are ignored.
            If Not ds.Tables(0) Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0).Rows(0)("DIFF_COLUMN").ToString()
            End If

            ' Reached when the query returns no rows, meaning no qualifying facility row for that
            ' month.
            Return ""

        Catch ex As Exception
            ' Any failure (open, SQL, parameter or fill) shows an error dialog and writes the
            ' message with strUser_Id to the debug log. It then returns an empty string, the same
            ' value a caller gets when nothing differs.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return ""
        Finally
            ' The Finally block runs on every path, including the early Return statements, so the
            ' connection is always closed.
            myConnection.Close()
        End Try

    End Function


End Module
