''' <summary>
''' Defines the column-name strings for four record layouts as public constants, grouped by the
''' prefixes cCol_M_SH_, cCol_M_DJ_, cCol_M_JI_ and cCol_RIYO_. A Module's members are shared and
''' can be used anywhere in the project without qualifying them, so other code can write a constant
''' where it would otherwise type the literal column name. The module holds no state and runs no
''' code; its one rule is that each string must match the stored column spelling exactly, including
''' case and underscores. Many values repeat across groups, so the prefix tells the reader which
''' layout is meant, but the value alone cannot.
''' </summary>
Module Table_DEF

    '---------- 施設管理 ----------
    Public Const cCol_M_SH_SISETSUKANRI_MASTER_PK As String = "SISETSUKANRI_MASTER_PK"
    ''' <summary>
    ''' The string SHISETSU_NO appears again in the DJ, JI and RIYO groups. Using
    ''' cCol_M_DJ_SHISETSU_NO where cCol_M_SH_SHISETSU_NO was meant gives the same text, so a wrong
    ''' prefix goes unnoticed at run time. Each group's *_PK string just above is different. Public
    ''' Const values are compile-time constants and are copied into the code that uses them, so any
    ''' assembly that references this module must be rebuilt after a value changes.
    ''' </summary>
    Public Const cCol_M_SH_SHISETSU_NO As String = "SHISETSU_NO"
    ''' <summary>
    ''' The DJ group uses the same START/END strings. The JI group uses JIDOU_TEKIYOU_START/END
    ''' instead. Code that reads both kinds of record through one shared column name will therefore
    ''' find these two columns in the SH and DJ layouts but not in the JI layout.
    ''' </summary>
    Public Const cCol_M_SH_SHISETSU_TEKIYOU_START As String = "SHISETSU_TEKIYOU_START"
    Public Const cCol_M_SH_SHISETSU_TEKIYOU_END As String = "SHISETSU_TEKIYOU_END"
    ''' <summary>
    ''' SHISETSU_SBT and SHISETSU_TYPE are two separate columns. Neither string is a shortened form
    ''' of the other, so assigning one does not fill the other.
    ''' </summary>
    Public Const cCol_M_SH_SHISETSU_SBT As String = "SHISETSU_SBT"
    Public Const cCol_M_SH_SHISETSU_TYPE As String = "SHISETSU_TYPE"
    Public Const cCol_M_SH_SHISETSU_NAME As String = "SHISETSU_NAME"
    Public Const cCol_M_SH_SHISETSU_KANA_NAME As String = "SHISETSU_KANA_NAME"
    ''' <summary>
    ''' Facility and HOUJIN addresses are each split into two columns ending in 1 and 2.
    ''' SOUHUSAKI_ADDRESS has no digit suffix, so code that builds an address name by adding "1" or
    ''' "2" will not reach it.
    ''' </summary>
    Public Const cCol_M_SH_SHISETSU_ADDRESS1 As String = "SHISETSU_ADDRESS1"
    Public Const cCol_M_SH_SHISETSU_ADDRESS2 As String = "SHISETSU_ADDRESS2"
    ''' <summary>
    ''' The district-type strings are not spelled alike across this group: CHIIKI_KBN here,
    ''' REIDANBOU_CHIIKIKBN with no underscore before KBN, and GENKA_CHIIKI_KBN1 and
    ''' CHINTAIRYOU_CHIIKI_KBN1 with a trailing 1. Each must be copied exactly, because a pattern
    ''' such as "*_CHIIKI_KBN" misses REIDANBOU_CHIIKIKBN.
    ''' </summary>
    Public Const cCol_M_SH_CHIIKI_KBN As String = "CHIIKI_KBN"
    ''' <summary>
    ''' BUNEN_KBN and BUNEN_UMU further down are separate columns. A search for the prefix BUNEN_
    ''' finds both, but not the KIAISHO_NISSU_BUNEN_n or RIYOTEIINN_*_BUN strings, where BUNEN or
    ''' BUN is not at the start.
    ''' </summary>
    Public Const cCol_M_SH_BUNEN_KBN As String = "BUNEN_KBN"
    ''' <summary>
    ''' The _HON variants are columns of their own. A query that selects SHISETSU_NO or
    ''' SHISETSU_NAME does not return these values, and changing one column does not change the
    ''' other.
    ''' </summary>
    Public Const cCol_M_SH_SHISETSU_NO_HON As String = "SHISETSU_NO_HON"
    Public Const cCol_M_SH_SHISETSU_NAME_HON As String = "SHISETSU_NAME_HON"
    ''' <summary>
    ''' Two name pairs follow the same shape: KANRISHASHOKUMEI with KANRISHASHOKU_NAME, and
    ''' DAIHOUSHASHOKUMEI with DAIHOUSHASHOKU_NAME. In each pair the second string has an underscore
    ''' and NAME where the first ends in MEI, so the two cannot stand in for each other.
    ''' </summary>
    Public Const cCol_M_SH_KANRISHASHOKUMEI As String = "KANRISHASHOKUMEI"
    Public Const cCol_M_SH_KANRISHASHOKU_NAME As String = "KANRISHASHOKU_NAME"
    Public Const cCol_M_SH_HOUJIN_NO As String = "HOUJIN_NO"
    Public Const cCol_M_SH_HOUJIN_SBT As String = "HOUJIN_SBT"
    Public Const cCol_M_SH_HOUJIN_NAME As String = "HOUJIN_NAME"
    Public Const cCol_M_SH_HOUJIN_ADDRESS1 As String = "HOUJIN_ADDRESS1"
    Public Const cCol_M_SH_HOUJIN_ADDRESS2 As String = "HOUJIN_ADDRESS2"
    Public Const cCol_M_SH_DAIHOUSHASHOKUMEI As String = "DAIHOUSHASHOKUMEI"
    Public Const cCol_M_SH_DAIHOUSHASHOKU_NAME As String = "DAIHOUSHASHOKU_NAME"
    Public Const cCol_M_SH_SOUHUSAKI_ADDRESS As String = "SOUHUSAKI_ADDRESS"
    Public Const cCol_M_SH_BUNEN_UMU As String = "BUNEN_UMU"
    Public Const cCol_M_SH_KOURITSU_KBN As String = "KOURITSU_KBN"
    ''' <summary>
    ''' Opening days are three columns for group 1 and three for group 23: WEEKDAY, SUT and SUN.
    ''' Monday to Friday share the single WEEKDAY column. The Saturday slot is spelled SUT in every
    ''' string of this module, so names built with "SAT" match nothing.
    ''' </summary>
    Public Const cCol_M_SH_KAISHOYOUBI_1_WEEKDAY As String = "KAISHOYOUBI_1_WEEKDAY"
    Public Const cCol_M_SH_KAISHOYOUBI_1_SUT As String = "KAISHOYOUBI_1_SUT"
    Public Const cCol_M_SH_KAISHOYOUBI_1_SUN As String = "KAISHOYOUBI_1_SUN"
    Public Const cCol_M_SH_KAISHOYOUBI_23_WEEKDAY As String = "KAISHOYOUBI_23_WEEKDAY"
    Public Const cCol_M_SH_KAISHOYOUBI_23_SUT As String = "KAISHOYOUBI_23_SUT"
    Public Const cCol_M_SH_KAISHOYOUBI_23_SUN As String = "KAISHOYOUBI_23_SUN"
    ''' <summary>
    ''' Group 1 opening times have a WEEKDAY pair plus a pair for each day MON through SUN, 16
    ''' strings in all. The pattern is "KAISHOTIME_1_" + day + "_START" or "_END". For example,
    ''' Friday closing gives KAISHOTIME_1_FRI_END and Saturday opening gives KAISHOTIME_1_SUT_START.
    ''' </summary>
    Public Const cCol_M_SH_KAISHOTIME_1_WEEKDAY_START As String = "KAISHOTIME_1_WEEKDAY_START"
    Public Const cCol_M_SH_KAISHOTIME_1_WEEKDAY_END As String = "KAISHOTIME_1_WEEKDAY_END"
    Public Const cCol_M_SH_KAISHOTIME_1_MON_START As String = "KAISHOTIME_1_MON_START"
    Public Const cCol_M_SH_KAISHOTIME_1_MON_END As String = "KAISHOTIME_1_MON_END"
    Public Const cCol_M_SH_KAISHOTIME_1_TUE_START As String = "KAISHOTIME_1_TUE_START"
    Public Const cCol_M_SH_KAISHOTIME_1_TUE_END As String = "KAISHOTIME_1_TUE_END"
    Public Const cCol_M_SH_KAISHOTIME_1_WED_START As String = "KAISHOTIME_1_WED_START"
    Public Const cCol_M_SH_KAISHOTIME_1_WED_END As String = "KAISHOTIME_1_WED_END"
    Public Const cCol_M_SH_KAISHOTIME_1_THU_START As String = "KAISHOTIME_1_THU_START"
    Public Const cCol_M_SH_KAISHOTIME_1_THU_END As String = "KAISHOTIME_1_THU_END"
    Public Const cCol_M_SH_KAISHOTIME_1_FRI_START As String = "KAISHOTIME_1_FRI_START"
    Public Const cCol_M_SH_KAISHOTIME_1_FRI_END As String = "KAISHOTIME_1_FRI_END"
    Public Const cCol_M_SH_KAISHOTIME_1_SUT_START As String = "KAISHOTIME_1_SUT_START"
    Public Const cCol_M_SH_KAISHOTIME_1_SUT_END As String = "KAISHOTIME_1_SUT_END"
    Public Const cCol_M_SH_KAISHOTIME_1_SUN_START As String = "KAISHOTIME_1_SUN_START"
    Public Const cCol_M_SH_KAISHOTIME_1_SUN_END As String = "KAISHOTIME_1_SUN_END"
    ''' <summary>
    ''' Both the constant names and the strings use KIAISHO, not the KAISHO of the neighbouring
    ''' opening-time columns. A text search for KAISHO misses these three, and changing the string
    ''' changes the column that is addressed. The counters 1 to 3 have no zero padding.
    ''' </summary>
    Public Const cCol_M_SH_KIAISHO_NISSU_BUNEN_1 As String = "KIAISHO_NISSU_BUNEN_1"
    Public Const cCol_M_SH_KIAISHO_NISSU_BUNEN_2 As String = "KIAISHO_NISSU_BUNEN_2"
    Public Const cCol_M_SH_KIAISHO_NISSU_BUNEN_3 As String = "KIAISHO_NISSU_BUNEN_3"
    Public Const cCol_M_SH_KAISHOTIME_KBN As String = "KAISHOTIME_KBN"
    ''' <summary>
    ''' Group 23 has three time families, KAISHOTIME_23, STDTIME_23 and SHORTTIME_23. Each has only
    ''' WEEKDAY, SUT and SUN, each with START and END, which makes 18 strings. Unlike group 1 there
    ''' are no MON-to-FRI columns. _HON comes after START or END, for example
    ''' STDTIME_23_SUN_START_HON, whereas SHISETSU_NO_HON puts it after the base name.
    ''' </summary>
    Public Const cCol_M_SH_KAISHOTIME_23_WEEKDAY_START_HON As String = "KAISHOTIME_23_WEEKDAY_START_HON"
    Public Const cCol_M_SH_KAISHOTIME_23_WEEKDAY_END_HON As String = "KAISHOTIME_23_WEEKDAY_END_HON"
    Public Const cCol_M_SH_KAISHOTIME_23_SUT_START_HON As String = "KAISHOTIME_23_SUT_START_HON"
    Public Const cCol_M_SH_KAISHOTIME_23_SUT_END_HON As String = "KAISHOTIME_23_SUT_END_HON"
    Public Const cCol_M_SH_KAISHOTIME_23_SUN_START_HON As String = "KAISHOTIME_23_SUN_START_HON"
    Public Const cCol_M_SH_KAISHOTIME_23_SUN_END_HON As String = "KAISHOTIME_23_SUN_END_HON"
    Public Const cCol_M_SH_STDTIME_23_WEEKDAY_START_HON As String = "STDTIME_23_WEEKDAY_START_HON"
    Public Const cCol_M_SH_STDTIME_23_WEEKDAY_END_HON As String = "STDTIME_23_WEEKDAY_END_HON"
    Public Const cCol_M_SH_STDTIME_23_SUT_START_HON As String = "STDTIME_23_SUT_START_HON"
    Public Const cCol_M_SH_STDTIME_23_SUT_END_HON As String = "STDTIME_23_SUT_END_HON"
    Public Const cCol_M_SH_STDTIME_23_SUN_START_HON As String = "STDTIME_23_SUN_START_HON"
    Public Const cCol_M_SH_STDTIME_23_SUN_END_HON As String = "STDTIME_23_SUN_END_HON"
    Public Const cCol_M_SH_SHORTTIME_23_WEEKDAY_START_HON As String = "SHORTTIME_23_WEEKDAY_START_HON"
    Public Const cCol_M_SH_SHORTTIME_23_WEEKDAY_END_HON As String = "SHORTTIME_23_WEEKDAY_END_HON"
    Public Const cCol_M_SH_SHORTTIME_23_SUT_START_HON As String = "SHORTTIME_23_SUT_START_HON"
    Public Const cCol_M_SH_SHORTTIME_23_SUT_END_HON As String = "SHORTTIME_23_SUT_END_HON"
    Public Const cCol_M_SH_SHORTTIME_23_SUN_START_HON As String = "SHORTTIME_23_SUN_START_HON"
    Public Const cCol_M_SH_SHORTTIME_23_SUN_END_HON As String = "SHORTTIME_23_SUN_END_HON"
    ''' <summary>
    ''' Capacity columns come as subtotals for groups 1, 2 and 3 plus a 23 total, each in a _HON and
    ''' a _BUN form, followed by an unsuffixed RIYOTEIINN_GOUKEI. Nothing in this module derives the
    ''' totals from the subtotals, so each is a stored column in its own right. A prefix match on
    ''' RIYOTEIINN_1_ also catches RIYOTEIINN_1_3_HON, _1_4_HON and _1_5_HON declared further down.
    ''' </summary>
    Public Const cCol_M_SH_RIYOTEIINN_1_SHOUKEI_HON As String = "RIYOTEIINN_1_SHOUKEI_HON"
    Public Const cCol_M_SH_RIYOTEIINN_2_SHOUKEI_HON As String = "RIYOTEIINN_2_SHOUKEI_HON"
    Public Const cCol_M_SH_RIYOTEIINN_3_SHOUKEI_HON As String = "RIYOTEIINN_3_SHOUKEI_HON"
    Public Const cCol_M_SH_RIYOTEIINN_23_GOUKEI_HON As String = "RIYOTEIINN_23_GOUKEI_HON"
    Public Const cCol_M_SH_RIYOTEIINN_1_SHOUKEI_BUN As String = "RIYOTEIINN_1_SHOUKEI_BUN"
    Public Const cCol_M_SH_RIYOTEIINN_2_SHOUKEI_BUN As String = "RIYOTEIINN_2_SHOUKEI_BUN"
    Public Const cCol_M_SH_RIYOTEIINN_3_SHOUKEI_BUN As String = "RIYOTEIINN_3_SHOUKEI_BUN"
    Public Const cCol_M_SH_RIYOTEIINN_23_GOUKEI_BUN As String = "RIYOTEIINN_23_GOUKEI_BUN"
    Public Const cCol_M_SH_RIYOTEIINN_GOUKEI As String = "RIYOTEIINN_GOUKEI"
    ''' <summary>
    ''' Only group 1 of KYUSHOKU has per-day columns (MON to SUN, with SUT for Saturday) and a NISSU
    ''' count. Groups 2 and 3 have just a base column and a _TEIKYOU column. KYUSHOKU_1_TEIKYOU is
    ''' declared separately further down, so a loop over groups 1 to 3 can use the _TEIKYOU suffix
    ''' for all three but the day suffixes for group 1 only.
    ''' </summary>
    Public Const cCol_M_SH_KYUSHOKU_1 As String = "KYUSHOKU_1"
    Public Const cCol_M_SH_KYUSHOKU_1_MON As String = "KYUSHOKU_1_MON"
    Public Const cCol_M_SH_KYUSHOKU_1_TUE As String = "KYUSHOKU_1_TUE"
    Public Const cCol_M_SH_KYUSHOKU_1_WED As String = "KYUSHOKU_1_WED"
    Public Const cCol_M_SH_KYUSHOKU_1_THU As String = "KYUSHOKU_1_THU"
    Public Const cCol_M_SH_KYUSHOKU_1_FRI As String = "KYUSHOKU_1_FRI"
    Public Const cCol_M_SH_KYUSHOKU_1_SUT As String = "KYUSHOKU_1_SUT"
    Public Const cCol_M_SH_KYUSHOKU_1_SUN As String = "KYUSHOKU_1_SUN"
    Public Const cCol_M_SH_KYUSHOKU_1_NISSU As String = "KYUSHOKU_1_NISSU"
    Public Const cCol_M_SH_KYUSHOKU_2 As String = "KYUSHOKU_2"
    Public Const cCol_M_SH_KYUSHOKU_2_TEIKYOU As String = "KYUSHOKU_2_TEIKYOU"
    Public Const cCol_M_SH_KYUSHOKU_3 As String = "KYUSHOKU_3"
    Public Const cCol_M_SH_KYUSHOKU_3_TEIKYOU As String = "KYUSHOKU_3_TEIKYOU"
    ''' <summary>
    ''' RENKEISHISETSU and RENKEIJUTAKUSHISETSU are distinct columns. The DJ group's
    ''' RENKEISHISETSU_KSN is a third, different string, so none of these can be used in place of
    ''' another.
    ''' </summary>
    Public Const cCol_M_SH_RENKEISHISETSU As String = "RENKEISHISETSU"
    Public Const cCol_M_SH_RENKEIJUTAKUSHISETSU As String = "RENKEIJUTAKUSHISETSU"
    ''' <summary>
    ''' This group spells the holiday columns KYUJITU. The DJ group uses KYUJITSUHOIKU_KSN and the
    ''' RIYO group uses KYUJITSU_SHOUGAIJI_FLG, both with TSU. Names built across layouts from a
    ''' shared stem will not line up, so each string must be taken from its own constant.
    ''' </summary>
    Public Const cCol_M_SH_KYUJITU_HOIKU As String = "KYUJITU_HOIKU"
    Public Const cCol_M_SH_KYUJITU_HOIKU_NOBERIYOUSUU As String = "KYUJITU_HOIKU_NOBERIYOUSUU"
    Public Const cCol_M_SH_YAKANHOIKU As String = "YAKANHOIKU"
    ''' <summary>
    ''' The three KASANRITSU variants end in lowercase a, b and c, while SHOGU2_KSN_NINZU_A and _B
    ''' further down use uppercase letters. Any lookup that compares column names case-sensitively
    ''' must use exactly these spellings.
    ''' </summary>
    Public Const cCol_M_SH_KASANRITSU As String = "KASANRITSU"
    Public Const cCol_M_SH_KASANRITSU_a As String = "KASANRITSU_a"
    Public Const cCol_M_SH_KASANRITSU_b As String = "KASANRITSU_b"
    Public Const cCol_M_SH_KASANRITSU_c As String = "KASANRITSU_c"
    ''' <summary>
    ''' The JI group has the same AZUKARI_KBN string. The RIYO group instead uses AZUKARI_SBT, and
    ''' the DJ group has several AZUKARI_ columns that contain neither KBN nor SBT.
    ''' </summary>
    Public Const cCol_M_SH_AZUKARI_KBN As String = "AZUKARI_KBN"
    ''' <summary>
    ''' These counts follow the same group 1 and group 23 split used by the opening-day and time
    ''' columns, so code that handles group 1 and group 23 separately has one column for each.
    ''' </summary>
    Public Const cCol_M_SH_SHIGAIJIOUSUU_1 As String = "SHIGAIJIOUSUU_1"
    Public Const cCol_M_SH_SHIGAIJIOUSUU_23 As String = "SHIGAIJIOUSUU_23"
    ''' <summary>
    ''' The value is stored as two whole columns, years and months, not as one combined field. For
    ''' example, 3 years 4 months is written as 3 in one column and 4 in the other.
    ''' </summary>
    Public Const cCol_M_SH_HEIKINKINZOKU_YEAR As String = "HEIKINKINZOKU_YEAR"
    Public Const cCol_M_SH_HEIKINKINZOKU_MONTH As String = "HEIKINKINZOKU_MONTH"
    Public Const cCol_M_SH_REIDANBOU_CHIIKIKBN As String = "REIDANBOU_CHIIKIKBN"
    ''' <summary>
    ''' Most strings from here on end in _KSN, but several related columns do not:
    ''' GENKA_CHIIKI_KBN1, CHINTAIRYOU_CHIIKI_KBN1, SHISETSUKINOUKYOUKA_JIPPI, SHOUGAKUSETSUZOKU_KBN
    ''' and JUSIN_NENDO. Selecting columns by the _KSN suffix alone would leave these out.
    ''' </summary>
    Public Const cCol_M_SH_FUKUENKYOUTOU_KSN As String = "FUKUENKYOUTOU_KSN"
    Public Const cCol_M_SH_SHOCYOU_KSN As String = "SHOCYOU_KSN"
    ''' <summary>
    ''' The string here is KNRISHA_KSN. The constant cCol_M_SH_KNRISHA_CHOSEI further down holds
    ''' KANRISHA_CHOSEI instead, so the two columns do not share a stem despite the similar constant
    ''' names.
    ''' </summary>
    Public Const cCol_M_SH_KNRISHA_KSN As String = "KNRISHA_KSN"
    Public Const cCol_M_SH_KATEIHOIKUHOJOSHA_KSN As String = "KATEIHOIKUHOJOSHA_KSN"
    Public Const cCol_M_SH_KATEIHOIKUSHIEN_KSN As String = "KATEIHOIKUSHIEN_KSN"
    Public Const cCol_M_SH_HOIKUSHIHIRITSUUP_KSN As String = "HOIKUSHIHIRITSUUP_KSN"
    ''' <summary>
    ''' The KAIZEN strings are declared in the order 1, 4, 3. Order here has no effect on any
    ''' lookup, because each constant is used by name and carries its own full string.
    ''' </summary>
    Public Const cCol_M_SH_KAIZEN1HAICHI_KSN As String = "KAIZEN1HAICHI_KSN"
    Public Const cCol_M_SH_KAIZEN4HAICHI_KSN As String = "KAIZEN4HAICHI_KSN"
    Public Const cCol_M_SH_KAIZEN3HAICHI_KSN As String = "KAIZEN3HAICHI_KSN"
    Public Const cCol_M_SH_MAN3TAIOUKYOUYU_KSN As String = "MAN3TAIOUKYOUYU_KSN"
    Public Const cCol_M_SH_TEAM_HOIKUHAICHI_KSN As String = "TEAM_HOIKUHAICHI_KSN"
    Public Const cCol_M_SH_TSUUENSOUGEI_KSN As String = "TSUUENSOUGEI_KSN"
    Public Const cCol_M_SH_GAIBUKANSA_KSN As String = "GAIBUKANSA_KSN"
    Public Const cCol_M_SH_GENKASHOUKYAKU_KSN As String = "GENKASHOUKYAKU_KSN"
    ''' <summary>
    ''' GENKA_CHIIKI_KBN1 and CHINTAIRYOU_CHIIKI_KBN1 end in 1, and no matching string ending in 2
    ''' is declared in this module.
    ''' </summary>
    Public Const cCol_M_SH_GENKA_CHIIKI_KBN1 As String = "GENKA_CHIIKI_KBN1" 'R7.4～19
    Public Const cCol_M_SH_CHINTAIRYOU_KSN As String = "CHINTAIRYOU_KSN"
    Public Const cCol_M_SH_CHINTAIRYOU_CHIIKI_KBN1 As String = "CHINTAIRYOU_CHIIKI_KBN1" 'R7.4～
    Public Const cCol_M_SH_SHUKANKYOUYUSENNIN_KSN As String = "SHUKANKYOUYUSENNIN_KSN"
    Public Const cCol_M_SH_KOSODATESHIENKATSUDOUHI_KSN As String = "KOSODATESHIENKATSUDOUHI_KSN"
    ''' <summary>
    ''' SHUNINHOIKUSHISENNIN_KSN has no inner underscores. SHUNINHOIKUSHI_SENNIN, declared later,
    ''' has one and no _KSN. They are two columns.
    ''' </summary>
    Public Const cCol_M_SH_SHUNINHOIKUSHISENNIN_KSN As String = "SHUNINHOIKUSHISENNIN_KSN"
    Public Const cCol_M_SH_RYOUIKUSHIEN_KSN As String = "RYOUIKUSHIEN_KSN"
    ''' <summary>
    ''' The DJ group has a similar column, SHOKUTAKUI_UKEIRESHISETSUKBN, written without
    ''' underscores. Copying this string's underscore pattern onto that one would address a column
    ''' that is not declared here.
    ''' </summary>
    Public Const cCol_M_SH_UKEIRE_SHISETSU_KBN As String = "UKEIRE_SHISETSU_KBN"
    Public Const cCol_M_SH_JIMSYOKUIN_KSN As String = "JIMSYOKUIN_KSN"
    Public Const cCol_M_SH_GAKKOUKANKEISHAHYOUKA_KSN As String = "GAKKOUKANKEISHAHYOUKA_KSN"
    Public Const cCol_M_SH_JOSETSUHI_KSN As String = "JOSETSUHI_KSN"
    Public Const cCol_M_SH_KOUBAIJOKYOHI_KSN As String = "KOUBAIJOKYOHI_KSN"
    Public Const cCol_M_SH_NYUUSHOJIDOUSYOGUU_KSN As String = "NYUUSHOJIDOUSYOGUU_KSN"
    Public Const cCol_M_SH_KOUREISHA_SOUKOYOU_TIME As String = "KOUREISHA_SOUKOYOU_TIME"
    Public Const cCol_M_SH_SHISETSUKINOUKYOUKA_KSN As String = "SHISETSUKINOUKYOUKA_KSN"
    ''' <summary>
    ''' SHISETSUKINOUKYOUKA has a _KSN column and a _JIPPI column next to each other. Setting one
    ''' does not imply a value for the other.
    ''' </summary>
    Public Const cCol_M_SH_SHISETSUKINOUKYOUKA_JIPPI As String = "SHISETSUKINOUKYOUKA_JIPPI"
    Public Const cCol_M_SH_SHOUGAKUSETSUZOKU_KSN As String = "SHOUGAKUSETSUZOKU_KSN"
    Public Const cCol_M_SH_SHOUGAKUSETSUZOKU_KBN As String = "SHOUGAKUSETSUZOKU_KBN"
    Public Const cCol_M_SH_EIYOUKANRI_KSN As String = "EIYOUKANRI_KSN"
    Public Const cCol_M_SH_DAISANNHYOUKAJUSIN_KSN As String = "DAISANNHYOUKAJUSIN_KSN"
    ''' <summary>
    ''' JUSIN_NENDO sits beside DAISANNHYOUKAJUSIN_KSN. The DJ group has a lowercase
    ''' shi_daisannhyoukajusin_ksn, whose extra shi_ prefix makes it a different string even when
    ''' compared without regard to case.
    ''' </summary>
    Public Const cCol_M_SH_JUSIN_NENDO As String = "JUSIN_NENDO"
    ''' <summary>
    ''' The _CHOSEI columns are paired with count columns spelled NINZUU, with a double U. The
    ''' SHOGU2, SHOGU3 and HOJOZUMI strings further down use NINZU, so a search for one spelling
    ''' does not find the other.
    ''' </summary>
    Public Const cCol_M_SH_NENREIHAICHIKIJUN_UNDER_CHOSEI As String = "NENREIHAICHIKIJUN_UNDER_CHOSEI"
    Public Const cCol_M_SH_NENREIHAICHIKIJUN_UNDER_NINZUU As String = "NENREIHAICHIKIJUN_UNDER_NINZUU"
    Public Const cCol_M_SH_SHUKANKYOUYUTORIKUMI_CHOSEI As String = "SHUKANKYOUYUTORIKUMI_CHOSEI"
    Public Const cCol_M_SH_HAICHIKIJUNJOU_SHIKAKU_CHOSEI As String = "HAICHIKIJUNJOU_SHIKAKU_CHOSEI"
    Public Const cCol_M_SH_SHOKUINSHIKAKU_NASHI_NINZUU As String = "SHOKUINSHIKAKU_NASHI_NINZUU"
    ''' <summary>
    ''' KOUJOUTEKI_TEIINCHOUKA follows the group 1 and group 23 split, with one _CHOSEI column for
    ''' each group.
    ''' </summary>
    Public Const cCol_M_SH_KOUJOUTEKI_TEIINCHOUKA_1_CHOSEI As String = "KOUJOUTEKI_TEIINCHOUKA_1_CHOSEI"
    Public Const cCol_M_SH_KOUJOUTEKI_TEIINCHOUKA_23_CHOSEI As String = "KOUJOUTEKI_TEIINCHOUKA_23_CHOSEI"
    Public Const cCol_M_SH_CAREERUP_MIJISSI_CHOSEI As String = "CAREERUP_MIJISSI_CHOSEI"
    Public Const cCol_M_SH_KIJUNTEKIGOU_TEIIN_CHOKA_CHOSEI As String = "KIJUNTEKIGOU_TEIIN_CHOKA_CHOSEI"
    ''' <summary>
    ''' The six audit strings, CREATE_TIME through UPDATE_USER_NAME, are the same in all four
    ''' groups. Shared audit-filling code can write any group's audit columns with one set of names.
    ''' </summary>
    Public Const cCol_M_SH_CREATE_TIME As String = "CREATE_TIME"
    Public Const cCol_M_SH_UPDATE_TIME As String = "UPDATE_TIME"
    Public Const cCol_M_SH_CREATE_USER_ID As String = "CREATE_USER_ID"
    Public Const cCol_M_SH_CREATE_USER_NAME As String = "CREATE_USER_NAME"
    Public Const cCol_M_SH_UPDATE_USER_ID As String = "UPDATE_USER_ID"
    Public Const cCol_M_SH_UPDATE_USER_NAME As String = "UPDATE_USER_NAME"
    ''' <summary>
    ''' VERSION and S_VERSION are separate columns. Both also appear in each of the other three
    ''' groups with the same strings.
    ''' </summary>
    Public Const cCol_M_SH_VERSION As String = "VERSION"
    Public Const cCol_M_SH_S_VERSION As String = "S_VERSION"
    ''' <summary>
    ''' Reserve columns use two-digit numbers: YOBI_01, not YOBI_1. There are 5 here, 5 in DJ, 15 in
    ''' JI and 10 in RIYO, so a loop that builds "YOBI_" &amp; n.ToString("00") must stop at the
    ''' count for that group.
    ''' </summary>
    Public Const cCol_M_SH_YOBI_01 As String = "YOBI_01"
    Public Const cCol_M_SH_YOBI_02 As String = "YOBI_02"
    Public Const cCol_M_SH_YOBI_03 As String = "YOBI_03"
    Public Const cCol_M_SH_YOBI_04 As String = "YOBI_04"
    Public Const cCol_M_SH_YOBI_05 As String = "YOBI_05"
    'R1- 情報公表
    Public Const cCol_M_SH_SHIDOJUJITSU_KSN As String = "SHIDOJUJITSU_KSN"
    Public Const cCol_M_SH_JIMUFUTANTAIO_KSN As String = "JIMUFUTANTAIO_KSN"
    Public Const cCol_M_SH_TEAM_HOIKUSUISHIN_KSN As String = "TEAM_HOIKUSUISHIN_KSN"
    ''' <summary>
    ''' Together with the subtotal columns above, these share the prefix RIYOTEIINN_1_. The trailing
    ''' digits 3, 4 and 5 are part of the column name, so code must use each string whole.
    ''' </summary>
    Public Const cCol_M_SH_RIYOTEIINN_1_3_HON As String = "RIYOTEIINN_1_3_HON"
    Public Const cCol_M_SH_RIYOTEIINN_1_4_HON As String = "RIYOTEIINN_1_4_HON"
    Public Const cCol_M_SH_RIYOTEIINN_1_5_HON As String = "RIYOTEIINN_1_5_HON"
    'R2- 情報公表
    Public Const cCol_M_SH_GAKKYUHENSEI_CHOUSEI_KSN As String = "GAKKYUHENSEI_CHOUSEI_KSN"
    ''' <summary>
    ''' SHOGU2_KSN has two count columns whose names end in uppercase A and B, in contrast to the
    ''' lowercase a, b and c of the KASANRITSU variants.
    ''' </summary>
    Public Const cCol_M_SH_SHOGU2_KSN As String = "SHOGU2_KSN"
    Public Const cCol_M_SH_SHOGU2_KSN_NINZU_A As String = "SHOGU2_KSN_NINZU_A"
    Public Const cCol_M_SH_SHOGU2_KSN_NINZU_B As String = "SHOGU2_KSN_NINZU_B"
    'R5.4- 情報公表
    Public Const cCol_M_SH_IKKATSUCHORI As String = "IKKATSUCHORI"
    ''' <summary>
    ''' KANGOSHI_YOMIKAE and SHUNINHOIKUSHI_SENNIN do not end in _KSN, so suffix-based selection of
    ''' the _KSN group skips them.
    ''' </summary>
    Public Const cCol_M_SH_KANGOSHI_YOMIKAE As String = "KANGOSHI_YOMIKAE"
    Public Const cCol_M_SH_SHUNINHOIKUSHI_SENNIN As String = "SHUNINHOIKUSHI_SENNIN"
    Public Const cCol_M_SH_KOSHI_HAICHI_KSN As String = "KOSHI_HAICHI_KSN"
    ''' <summary>
    ''' This completes the _TEIKYOU column for KYUSHOKU group 1. The column is declared apart from
    ''' the rest of the group 1 block but has the same KYUSHOKU_1_ prefix.
    ''' </summary>
    Public Const cCol_M_SH_KYUSHOKU_1_TEIKYOU As String = "KYUSHOKU_1_TEIKYOU"
    'R6.4- 情報公表
    Public Const cCol_M_SH_SHISETSU_HYOKA_KBN As String = "SHISETSU_HYOKA_KBN"
    Public Const cCol_M_SH_EIYOSHIHAICHI_KBN As String = "EIYOSHIHAICHI_KBN"
    Public Const cCol_M_SH_SHISETSUCHO_CHOSEI As String = "SHISETSUCHO_CHOSEI"
    ''' <summary>
    ''' The constant name uses KNRISHA, but the string is KANRISHA_CHOSEI. The string is what
    ''' reaches the data layer, so only the string needs to match the stored column.
    ''' </summary>
    Public Const cCol_M_SH_KNRISHA_CHOSEI As String = "KANRISHA_CHOSEI"
    ''' <summary>
    ''' The seven constants after SHOGU3_KSN are named SHOGU3_KSN_&lt;a&gt;_&lt;b&gt;, but their
    ''' strings are SHOGU3_NINZU_&lt;a&gt;_&lt;b&gt;. For example, cCol_M_SH_SHOGU3_KSN_2_3 holds
    ''' "SHOGU3_NINZU_2_3". Column names built from the constant names' pattern would miss these
    ''' columns. The seven suffix pairs are 1_45, 1_3, 1_2, 2_45, 2_3, 3_12 and 3_0.
    ''' </summary>
    Public Const cCol_M_SH_SHOGU3_KSN As String = "SHOGU3_KSN"
    Public Const cCol_M_SH_SHOGU3_KSN_1_45 As String = "SHOGU3_NINZU_1_45"
    Public Const cCol_M_SH_SHOGU3_KSN_1_3 As String = "SHOGU3_NINZU_1_3"
    Public Const cCol_M_SH_SHOGU3_KSN_1_2 As String = "SHOGU3_NINZU_1_2"
    Public Const cCol_M_SH_SHOGU3_KSN_2_45 As String = "SHOGU3_NINZU_2_45"
    Public Const cCol_M_SH_SHOGU3_KSN_2_3 As String = "SHOGU3_NINZU_2_3"
    Public Const cCol_M_SH_SHOGU3_KSN_3_12 As String = "SHOGU3_NINZU_3_12"
    Public Const cCol_M_SH_SHOGU3_KSN_3_0 As String = "SHOGU3_NINZU_3_0"
    ''' <summary>
    ''' HOJOZUMI follows the same scheme as SHOGU3: seven constants named
    ''' HOJOZUMI_KSN_&lt;a&gt;_&lt;b&gt; that hold HOJOZUMI_NINZU_&lt;a&gt;_&lt;b&gt;, with the same
    ''' seven suffix pairs, plus a separate HOJOZUMI_TSUKISU column.
    ''' </summary>
    Public Const cCol_M_SH_HOJOZUMI_CHOSEI As String = "HOJOZUMI_CHOSEI"
    Public Const cCol_M_SH_HOJOZUMI_KSN_1_45 As String = "HOJOZUMI_NINZU_1_45"
    Public Const cCol_M_SH_HOJOZUMI_KSN_1_3 As String = "HOJOZUMI_NINZU_1_3"
    Public Const cCol_M_SH_HOJOZUMI_KSN_1_2 As String = "HOJOZUMI_NINZU_1_2"
    Public Const cCol_M_SH_HOJOZUMI_KSN_2_45 As String = "HOJOZUMI_NINZU_2_45"
    Public Const cCol_M_SH_HOJOZUMI_KSN_2_3 As String = "HOJOZUMI_NINZU_2_3"
    Public Const cCol_M_SH_HOJOZUMI_KSN_3_12 As String = "HOJOZUMI_NINZU_3_12"
    Public Const cCol_M_SH_HOJOZUMI_KSN_3_0 As String = "HOJOZUMI_NINZU_3_0"
    Public Const cCol_M_SH_HOJOZUMI_TSUKISU As String = "HOJOZUMI_TSUKISU"
    Public Const cCol_M_SH_NYUJISHIEN As String = "NYUJISHIEN"

    '---------- 事後届出 ----------
    Public Const cCol_M_DJ_SISETSUDJ_MASTER_PK As String = "SISETSUDJ_MASTER_PK"
    ''' <summary>
    ''' SHISETSU_NO and the two TEKIYOU strings are the same as in the SH group. A filter written
    ''' with the SH constants therefore works unchanged against this layout's columns.
    ''' </summary>
    Public Const cCol_M_DJ_SHISETSU_NO As String = "SHISETSU_NO"
    Public Const cCol_M_DJ_SHISETSU_TEKIYOU_START As String = "SHISETSU_TEKIYOU_START"
    Public Const cCol_M_DJ_SHISETSU_TEKIYOU_END As String = "SHISETSU_TEKIYOU_END"
    ''' <summary>
    ''' This string is lowercase, unlike most values in this group. A lookup that compares
    ''' case-sensitively must use exactly ukeire_shunin_hoikushi_ksn.
    ''' </summary>
    Public Const cCol_M_DJ_UKEIRE_SHUNIN_HOIKUSHI_KSN As String = "ukeire_shunin_hoikushi_ksn"
    ''' <summary>
    ''' Many RINJI_ strings begin alike: RINJI_HOIKUSHI_EIYOSHI_KSN, RINJI_HOIKUSHI_KSN and, further
    ''' down, RINJI_HOIKUSHIHOJO_KSN all start with RINJI_HOIKUSHI. A prefix match therefore returns
    ''' all three. RINJI_EIYOSHI_KSN and RINJI_EIYOSHI_R3_KSN further down also share a stem.
    ''' </summary>
    Public Const cCol_M_DJ_RINJI_HOIKUSHI_EIYOSHI_KSN As String = "RINJI_HOIKUSHI_EIYOSHI_KSN"
    Public Const cCol_M_DJ_RINJI_KANGOSHI_KSN As String = "RINJI_KANGOSHI_KSN"
    Public Const cCol_M_DJ_RINJI_CHOURI_SONOTA_KSN As String = "RINJI_CHOURI_SONOTA_KSN"
    Public Const cCol_M_DJ_RINJI_HOIKUSHI_KSN As String = "RINJI_HOIKUSHI_KSN"
    Public Const cCol_M_DJ_RINJI_HOIKUJUJISHA_KSN As String = "RINJI_HOIKUJUJISHA_KSN"
    Public Const cCol_M_DJ_KYUKEI_HOIKUSHIKOYOU_KSN As String = "KYUKEI_HOIKUSHIKOYOU_KSN"
    Public Const cCol_M_DJ_NENKYU_HOIKUSHIKOYOU_KSN As String = "NENKYU_HOIKUSHIKOYOU_KSN"
    Public Const cCol_M_DJ_KANGOSHI_JOU_KSN As String = "KANGOSHI_JOU_KSN"
    Public Const cCol_M_DJ_EIYOUSHI_KSN As String = "EIYOUSHI_KSN"
    Public Const cCol_M_DJ_CHOURIIN_KSN As String = "CHOURIIN_KSN"
    Public Const cCol_M_DJ_JIMUIN_KSN As String = "JIMUIN_KSN"
    Public Const cCol_M_DJ_HOIKUSHI_W40H_KSN As String = "HOIKUSHI_W40H_KSN"
    Public Const cCol_M_DJ_HOIKUSHI_SANKYUAKE_KSN As String = "HOIKUSHI_SANKYUAKE_KSN"
    ''' <summary>
    ''' The three SHOKUTAKUI_ strings each add a different suffix: TEATE, TEIIN_KBN, and
    ''' UKEIRESHISETSUKBN with no underscores.
    ''' </summary>
    Public Const cCol_M_DJ_SHOKUTAKUI_TEATE As String = "SHOKUTAKUI_TEATE"
    Public Const cCol_M_DJ_SHOKUTAKUI_TEIIN_KBN As String = "SHOKUTAKUI_TEIIN_KBN"
    Public Const cCol_M_DJ_SHOKUTAKUI_UKEIRESHISETSUKBN As String = "SHOKUTAKUI_UKEIRESHISETSUKBN"
    Public Const cCol_M_DJ_RENKEISHISETSU_KSN As String = "RENKEISHISETSU_KSN"
    Public Const cCol_M_DJ_KYUSHOKUHI_KSN As String = "KYUSHOKUHI_KSN"
    Public Const cCol_M_DJ_SHIDOUYOU_KYUSHOKUHI As String = "SHIDOUYOU_KYUSHOKUHI"
    Public Const cCol_M_DJ_SHIKAKENSHIN_KSN As String = "SHIKAKENSHIN_KSN"
    ''' <summary>
    ''' Both shi_ strings are lowercase, while SHI_SHOGU2_KSN and SHI_SHOGU3_KSN further down are
    ''' uppercase. Case-sensitive lookups must keep each spelling as declared.
    ''' </summary>
    Public Const cCol_M_DJ_shi_daisannhyoukajusin_ksn As String = "shi_daisannhyoukajusin_ksn"
    Public Const cCol_M_DJ_shi_shisetsu_chinshaku_ksn As String = "shi_shisetsu_chinshaku_ksn"
    Public Const cCol_M_DJ_CHIIKIKATUDOUJIGYO_KSN As String = "CHIIKIKATUDOUJIGYO_KSN"
    Public Const cCol_M_DJ_KYUJITSUHOIKU_KSN As String = "KYUJITSUHOIKU_KSN"
    ''' <summary>
    ''' The extension columns use YU for the second part. The RIYO daily columns use YUU, as in
    ''' JISSEKI_YUU_1, while RIYO's SUT_YU_FLG and MAX_YU_ENCHO use YU. Names must be copied per
    ''' constant, not built from one stem.
    ''' </summary>
    Public Const cCol_M_DJ_ENCHOHOIKU_KSN_ASA As String = "ENCHOHOIKU_KSN_ASA"
    Public Const cCol_M_DJ_ENCHOHOIKU_KSN_YU As String = "ENCHOHOIKU_KSN_YU"
    Public Const cCol_M_DJ_ENCHOHOIKU_JITSUENCHOJIKAN As String = "ENCHOHOIKU_JITSUENCHOJIKAN"
    Public Const cCol_M_DJ_NYUWNMAEKENSHIN_KSN As String = "NYUWNMAEKENSHIN_KSN"
    ''' <summary>
    ''' The string is spelled TUSKIGIME exactly as shown. The neighbouring AZUKARI_TSUDO and
    ''' AZUKARI_TSUDO_KYUJITSU share the prefix AZUKARI_TSUDO, so a prefix match returns both.
    ''' </summary>
    Public Const cCol_M_DJ_AZUKARI_TUSKIGIME As String = "AZUKARI_TUSKIGIME"
    Public Const cCol_M_DJ_AZUKARI_HEIKINRIYOUENJI As String = "AZUKARI_HEIKINRIYOUENJI"
    Public Const cCol_M_DJ_AZUKARI_NENKANNOBERIYOUSU As String = "AZUKARI_NENKANNOBERIYOUSU"
    Public Const cCol_M_DJ_AZUKARI_TSUDO As String = "AZUKARI_TSUDO"
    Public Const cCol_M_DJ_AZUKARI_TSUDO_KYUJITSU As String = "AZUKARI_TSUDO_KYUJITSU"
    ''' <summary>
    ''' The audit, version and reserve strings from here to YOBI_05 are identical to the SH group's,
    ''' five YOBI columns included.
    ''' </summary>
    Public Const cCol_M_DJ_CREATE_TIME As String = "CREATE_TIME"
    Public Const cCol_M_DJ_UPDATE_TIME As String = "UPDATE_TIME"
    Public Const cCol_M_DJ_CREATE_USER_ID As String = "CREATE_USER_ID"
    Public Const cCol_M_DJ_CREATE_USER_NAME As String = "CREATE_USER_NAME"
    Public Const cCol_M_DJ_UPDATE_USER_ID As String = "UPDATE_USER_ID"
    Public Const cCol_M_DJ_UPDATE_USER_NAME As String = "UPDATE_USER_NAME"
    Public Const cCol_M_DJ_VERSION As String = "VERSION"
    Public Const cCol_M_DJ_S_VERSION As String = "S_VERSION"
    Public Const cCol_M_DJ_YOBI_01 As String = "YOBI_01"
    Public Const cCol_M_DJ_YOBI_02 As String = "YOBI_02"
    Public Const cCol_M_DJ_YOBI_03 As String = "YOBI_03"
    Public Const cCol_M_DJ_YOBI_04 As String = "YOBI_04"
    Public Const cCol_M_DJ_YOBI_05 As String = "YOBI_05"
    '条例施行後に復活
    Public Const cCol_M_DJ_RINJI_EIYOSHI_KSN As String = "RINJI_EIYOSHI_KSN"
    ''' <summary>
    ''' The SHI_SHOGU2 pair splits into a _KSN column and a _KINGAKU column. SHI_SHOGU3 has a single
    ''' _NINZU column, not the seven suffixed count columns of the SH group.
    ''' </summary>
    Public Const cCol_M_DJ_SHI_SHOGU2_KSN As String = "SHI_SHOGU2_KSN"
    Public Const cCol_M_DJ_SHI_SHOGU2_KINGAKU As String = "SHI_SHOGU2_KINGAKU"
    Public Const cCol_M_DJ_RINJI_EIYOSHI_R3_KSN As String = "RINJI_EIYOSHI_R3_KSN"
    Public Const cCol_M_DJ_RINJI_HOIKUSHIHOJO_KSN As String = "RINJI_HOIKUSHIHOJO_KSN"
    Public Const cCol_M_DJ_RINJI_JIMUIN_KSN As String = "RINJI_JIMUIN_KSN"
    Public Const cCol_M_DJ_SHI_SHOGU3_KSN As String = "SHI_SHOGU3_KSN"
    Public Const cCol_M_DJ_SHI_SHOGU3_NINZU As String = "SHI_SHOGU3_NINZU"
    'R6.10～
    Public Const cCol_M_DJ_BUKKAKOTO_KSN As String = "BUKKAKOTO_KSN"
    ''' <summary>
    ''' EISEIKANRI_KSN is the last string of this group.
    ''' </summary>
    Public Const cCol_M_DJ_EISEIKANRI_KSN As String = "EISEIKANRI_KSN"

    '---------- 施設児童 ----------
    Public Const cCol_M_JI_SHISETSUJIDOU_MASTER_PK As String = "SHISETSUJIDOU_MASTER_PK"
    ''' <summary>
    ''' The child layout keeps SHISETSU_NO, but its period columns are JIDOU_TEKIYOU_START/END, not
    ''' the SHISETSU_TEKIYOU_ strings of the other two masters.
    ''' </summary>
    Public Const cCol_M_JI_SHISETSU_NO As String = "SHISETSU_NO"
    Public Const cCol_M_JI_JIDOU_TEKIYOU_START As String = "JIDOU_TEKIYOU_START"
    Public Const cCol_M_JI_JIDOU_TEKIYOU_END As String = "JIDOU_TEKIYOU_END"
    Public Const cCol_M_JI_JIDOU_NAME As String = "JIDOU_NAME"
    Public Const cCol_M_JI_JIDOU_KANA_NAME As String = "JIDOU_KANA_NAME"
    ''' <summary>
    ''' JIDOU_HOGOSHANAME has no underscore before NAME, while JIDOU_HOGOSHA_KANA_NAME does. The two
    ''' guardian strings cannot be derived from each other by adding KANA_.
    ''' </summary>
    Public Const cCol_M_JI_JIDOU_HOGOSHANAME As String = "JIDOU_HOGOSHANAME"
    Public Const cCol_M_JI_JIDOU_HOGOSHA_KANA_NAME As String = "JIDOU_HOGOSHA_KANA_NAME"
    ''' <summary>
    ''' ZIP appears only in this group, beside JIDOU_ADDRESS1 and JIDOU_ADDRESS2.
    ''' </summary>
    Public Const cCol_M_JI_ZIP As String = "ZIP"
    Public Const cCol_M_JI_JIDOU_ADDRESS1 As String = "JIDOU_ADDRESS1"
    Public Const cCol_M_JI_JIDOU_ADDRESS2 As String = "JIDOU_ADDRESS2"
    Public Const cCol_M_JI_JIDOU_SEINEN_DATE As String = "JIDOU_SEINEN_DATE"
    Public Const cCol_M_JI_SHIGAIJIDOU_FLG As String = "SHIGAIJIDOU_FLG"
    ''' <summary>
    ''' NINTEISHO_NO is the same string as cCol_RIYO_NINTEISHO_NO. NINTEIYUKOU_START/END and
    ''' HOSOKUTEKIYOU_START/END join their stem to YUKOU or TEKIYOU without an underscore, unlike
    ''' JIDOU_TEKIYOU_START.
    ''' </summary>
    Public Const cCol_M_JI_NINTEISHO_NO As String = "NINTEISHO_NO"
    Public Const cCol_M_JI_NINTEIYUKOU_START As String = "NINTEIYUKOU_START"
    Public Const cCol_M_JI_NINTEIYUKOU_END As String = "NINTEIYUKOU_END"
    Public Const cCol_M_JI_NINTEI_KBN As String = "NINTEI_KBN"
    Public Const cCol_M_JI_HOIKUHITSUYORYO_KBN As String = "HOIKUHITSUYORYO_KBN"
    Public Const cCol_M_JI_SHIKIJUN_HOIKURYO As String = "SHIKIJUN_HOIKURYO"
    ''' <summary>
    ''' FUTAN_KBN_KUNI begins with the full FUTAN_KBN string, so a prefix match on FUTAN_KBN returns
    ''' both columns.
    ''' </summary>
    Public Const cCol_M_JI_FUTAN_KBN As String = "FUTAN_KBN"
    Public Const cCol_M_JI_FUTAN_KBN_KUNI As String = "FUTAN_KBN_KUNI"
    Public Const cCol_M_JI_KYOUDAI_KBN As String = "KYOUDAI_KBN"
    Public Const cCol_M_JI_RIYOUSHAFUTANGAKU As String = "RIYOUSHAFUTANGAKU"
    Public Const cCol_M_JI_HOSOKUKYUHU As String = "HOSOKUKYUHU"
    Public Const cCol_M_JI_HOSOKUTEKIYOU_START As String = "HOSOKUTEKIYOU_START"
    Public Const cCol_M_JI_HOSOKUTEKIYOU_END As String = "HOSOKUTEKIYOU_END"
    Public Const cCol_M_JI_AZUKARI_KBN As String = "AZUKARI_KBN"
    Public Const cCol_M_JI_AZUKARIFUTANSTDGAKU As String = "AZUKARIFUTANSTDGAKU"
    Public Const cCol_M_JI_NYUSHO_DATE As String = "NYUSHO_DATE"
    Public Const cCol_M_JI_TAISHO_DATE As String = "TAISHO_DATE"
    Public Const cCol_M_JI_JUGYOUINWAKJIOU_FLG As String = "JUGYOUINWAKJIOU_FLG"
    Public Const cCol_M_JI_ENCHOU_RIYOU_KBN As String = "ENCHOU_RIYOU_KBN"
    ''' <summary>
    ''' SHOGAIJI_KBN and SHOGAIJIHOIKU_KBN both start with SHOGAIJI, while SHOGAININTEI_KBN does
    ''' not. A prefix match on SHOGAIJI finds two of the three.
    ''' </summary>
    Public Const cCol_M_JI_SHOGAIJI_KBN As String = "SHOGAIJI_KBN"
    Public Const cCol_M_JI_SHOGAININTEI_KBN As String = "SHOGAININTEI_KBN"
    Public Const cCol_M_JI_SHOGAIJIHOIKU_KBN As String = "SHOGAIJIHOIKU_KBN"
    Public Const cCol_M_JI_TOKUREI_GAITOU_JIYU As String = "TOKUREI_GAITOU_JIYU"
    Public Const cCol_M_JI_CREATE_TIME As String = "CREATE_TIME"
    Public Const cCol_M_JI_UPDATE_TIME As String = "UPDATE_TIME"
    Public Const cCol_M_JI_CREATE_USER_ID As String = "CREATE_USER_ID"
    Public Const cCol_M_JI_CREATE_USER_NAME As String = "CREATE_USER_NAME"
    Public Const cCol_M_JI_UPDATE_USER_ID As String = "UPDATE_USER_ID"
    Public Const cCol_M_JI_UPDATE_USER_NAME As String = "UPDATE_USER_NAME"
    Public Const cCol_M_JI_VERSION As String = "VERSION"
    Public Const cCol_M_JI_S_VERSION As String = "S_VERSION"
    ''' <summary>
    ''' This group has fifteen reserve columns, YOBI_01 to YOBI_15, the most of any group here.
    ''' </summary>
    Public Const cCol_M_JI_YOBI_01 As String = "YOBI_01"
    Public Const cCol_M_JI_YOBI_02 As String = "YOBI_02"
    Public Const cCol_M_JI_YOBI_03 As String = "YOBI_03"
    Public Const cCol_M_JI_YOBI_04 As String = "YOBI_04"
    Public Const cCol_M_JI_YOBI_05 As String = "YOBI_05"
    Public Const cCol_M_JI_YOBI_06 As String = "YOBI_06"
    Public Const cCol_M_JI_YOBI_07 As String = "YOBI_07"
    Public Const cCol_M_JI_YOBI_08 As String = "YOBI_08"
    Public Const cCol_M_JI_YOBI_09 As String = "YOBI_09"
    Public Const cCol_M_JI_YOBI_10 As String = "YOBI_10"
    Public Const cCol_M_JI_YOBI_11 As String = "YOBI_11"
    Public Const cCol_M_JI_YOBI_12 As String = "YOBI_12"
    Public Const cCol_M_JI_YOBI_13 As String = "YOBI_13"
    Public Const cCol_M_JI_YOBI_14 As String = "YOBI_14"
    Public Const cCol_M_JI_YOBI_15 As String = "YOBI_15"

    '---------- 利用者請求明細・実績情報 ----------
    Public Const cCol_RIYO_SEIKYUMEISAI_JISSEKI_CD_PK As String = "SEIKYUMEISAI_JISSEKI_CD_PK"
    ''' <summary>
    ''' RIREKI_NO, HAN_NO and JIDOU_NO appear only in this group. The JI group has no JIDOU_NO
    ''' constant, and NINTEISHO_NO is the string the two groups share.
    ''' </summary>
    Public Const cCol_RIYO_SHISETSU_NO As String = "SHISETSU_NO"
    Public Const cCol_RIYO_RIREKI_NO As String = "RIREKI_NO"
    Public Const cCol_RIYO_SEIKYU_DATE As String = "SEIKYU_DATE"
    Public Const cCol_RIYO_SHIKYUTAISYO_DATE As String = "SHIKYUTAISYO_DATE"
    Public Const cCol_RIYO_HAN_NO As String = "HAN_NO"
    Public Const cCol_RIYO_NINTEISHO_NO As String = "NINTEISHO_NO"
    Public Const cCol_RIYO_JIDOU_NO As String = "JIDOU_NO"
    ''' <summary>
    ''' DEL_FLG and DISABLED_FLG further down are separate flag columns, so one does not stand for
    ''' the other.
    ''' </summary>
    Public Const cCol_RIYO_DEL_FLG As String = "DEL_FLG"
    Public Const cCol_RIYO_AZUKARI_SBT As String = "AZUKARI_SBT"
    ''' <summary>
    ''' Each day of the month has eight columns, in the fixed order YOUBI, KAISHOKBN, RIYOU_ST_TIME,
    ''' RIYOU_ED_TIME, ASA, YUU, HOKA and AZUKARI. With days 1 to 31 this makes 248 constants. The
    ''' name is "JISSEKI_" &amp; field &amp; "_" &amp; day, with no zero padding. For example, day 9
    ''' with AZUKARI gives JISSEKI_AZUKARI_9, and day 12 with the start time gives
    ''' JISSEKI_RIYOU_ST_TIME_12.
    ''' </summary>
    Public Const cCol_RIYO_JISSEKI_YOUBI_1 As String = "JISSEKI_YOUBI_1"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_1 As String = "JISSEKI_KAISHOKBN_1"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_1 As String = "JISSEKI_RIYOU_ST_TIME_1"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_1 As String = "JISSEKI_RIYOU_ED_TIME_1"
    Public Const cCol_RIYO_JISSEKI_ASA_1 As String = "JISSEKI_ASA_1"
    Public Const cCol_RIYO_JISSEKI_YUU_1 As String = "JISSEKI_YUU_1"
    Public Const cCol_RIYO_JISSEKI_HOKA_1 As String = "JISSEKI_HOKA_1"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_1 As String = "JISSEKI_AZUKARI_1"
    ''' <summary>
    ''' Day 2 repeats the day 1 set with suffix _2. Every later day follows the same eight-field
    ''' order, so code that walks the fields by position can rely on it for all 31 days.
    ''' </summary>
    Public Const cCol_RIYO_JISSEKI_YOUBI_2 As String = "JISSEKI_YOUBI_2"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_2 As String = "JISSEKI_KAISHOKBN_2"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_2 As String = "JISSEKI_RIYOU_ST_TIME_2"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_2 As String = "JISSEKI_RIYOU_ED_TIME_2"
    Public Const cCol_RIYO_JISSEKI_ASA_2 As String = "JISSEKI_ASA_2"
    Public Const cCol_RIYO_JISSEKI_YUU_2 As String = "JISSEKI_YUU_2"
    Public Const cCol_RIYO_JISSEKI_HOKA_2 As String = "JISSEKI_HOKA_2"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_2 As String = "JISSEKI_AZUKARI_2"
    Public Const cCol_RIYO_JISSEKI_YOUBI_3 As String = "JISSEKI_YOUBI_3"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_3 As String = "JISSEKI_KAISHOKBN_3"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_3 As String = "JISSEKI_RIYOU_ST_TIME_3"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_3 As String = "JISSEKI_RIYOU_ED_TIME_3"
    Public Const cCol_RIYO_JISSEKI_ASA_3 As String = "JISSEKI_ASA_3"
    Public Const cCol_RIYO_JISSEKI_YUU_3 As String = "JISSEKI_YUU_3"
    Public Const cCol_RIYO_JISSEKI_HOKA_3 As String = "JISSEKI_HOKA_3"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_3 As String = "JISSEKI_AZUKARI_3"
    Public Const cCol_RIYO_JISSEKI_YOUBI_4 As String = "JISSEKI_YOUBI_4"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_4 As String = "JISSEKI_KAISHOKBN_4"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_4 As String = "JISSEKI_RIYOU_ST_TIME_4"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_4 As String = "JISSEKI_RIYOU_ED_TIME_4"
    Public Const cCol_RIYO_JISSEKI_ASA_4 As String = "JISSEKI_ASA_4"
    Public Const cCol_RIYO_JISSEKI_YUU_4 As String = "JISSEKI_YUU_4"
    Public Const cCol_RIYO_JISSEKI_HOKA_4 As String = "JISSEKI_HOKA_4"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_4 As String = "JISSEKI_AZUKARI_4"
    Public Const cCol_RIYO_JISSEKI_YOUBI_5 As String = "JISSEKI_YOUBI_5"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_5 As String = "JISSEKI_KAISHOKBN_5"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_5 As String = "JISSEKI_RIYOU_ST_TIME_5"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_5 As String = "JISSEKI_RIYOU_ED_TIME_5"
    Public Const cCol_RIYO_JISSEKI_ASA_5 As String = "JISSEKI_ASA_5"
    Public Const cCol_RIYO_JISSEKI_YUU_5 As String = "JISSEKI_YUU_5"
    Public Const cCol_RIYO_JISSEKI_HOKA_5 As String = "JISSEKI_HOKA_5"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_5 As String = "JISSEKI_AZUKARI_5"
    Public Const cCol_RIYO_JISSEKI_YOUBI_6 As String = "JISSEKI_YOUBI_6"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_6 As String = "JISSEKI_KAISHOKBN_6"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_6 As String = "JISSEKI_RIYOU_ST_TIME_6"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_6 As String = "JISSEKI_RIYOU_ED_TIME_6"
    Public Const cCol_RIYO_JISSEKI_ASA_6 As String = "JISSEKI_ASA_6"
    Public Const cCol_RIYO_JISSEKI_YUU_6 As String = "JISSEKI_YUU_6"
    Public Const cCol_RIYO_JISSEKI_HOKA_6 As String = "JISSEKI_HOKA_6"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_6 As String = "JISSEKI_AZUKARI_6"
    Public Const cCol_RIYO_JISSEKI_YOUBI_7 As String = "JISSEKI_YOUBI_7"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_7 As String = "JISSEKI_KAISHOKBN_7"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_7 As String = "JISSEKI_RIYOU_ST_TIME_7"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_7 As String = "JISSEKI_RIYOU_ED_TIME_7"
    Public Const cCol_RIYO_JISSEKI_ASA_7 As String = "JISSEKI_ASA_7"
    Public Const cCol_RIYO_JISSEKI_YUU_7 As String = "JISSEKI_YUU_7"
    Public Const cCol_RIYO_JISSEKI_HOKA_7 As String = "JISSEKI_HOKA_7"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_7 As String = "JISSEKI_AZUKARI_7"
    Public Const cCol_RIYO_JISSEKI_YOUBI_8 As String = "JISSEKI_YOUBI_8"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_8 As String = "JISSEKI_KAISHOKBN_8"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_8 As String = "JISSEKI_RIYOU_ST_TIME_8"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_8 As String = "JISSEKI_RIYOU_ED_TIME_8"
    Public Const cCol_RIYO_JISSEKI_ASA_8 As String = "JISSEKI_ASA_8"
    Public Const cCol_RIYO_JISSEKI_YUU_8 As String = "JISSEKI_YUU_8"
    Public Const cCol_RIYO_JISSEKI_HOKA_8 As String = "JISSEKI_HOKA_8"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_8 As String = "JISSEKI_AZUKARI_8"
    Public Const cCol_RIYO_JISSEKI_YOUBI_9 As String = "JISSEKI_YOUBI_9"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_9 As String = "JISSEKI_KAISHOKBN_9"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_9 As String = "JISSEKI_RIYOU_ST_TIME_9"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_9 As String = "JISSEKI_RIYOU_ED_TIME_9"
    Public Const cCol_RIYO_JISSEKI_ASA_9 As String = "JISSEKI_ASA_9"
    Public Const cCol_RIYO_JISSEKI_YUU_9 As String = "JISSEKI_YUU_9"
    Public Const cCol_RIYO_JISSEKI_HOKA_9 As String = "JISSEKI_HOKA_9"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_9 As String = "JISSEKI_AZUKARI_9"
    ''' <summary>
    ''' From day 10 on, the suffix has two digits, so JISSEKI_YOUBI_10 is one character longer than
    ''' JISSEKI_YOUBI_9. Reading the day back by taking the last character of a name works only for
    ''' days 1 to 9. Splitting at the last underscore works for all 31.
    ''' </summary>
    Public Const cCol_RIYO_JISSEKI_YOUBI_10 As String = "JISSEKI_YOUBI_10"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_10 As String = "JISSEKI_KAISHOKBN_10"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_10 As String = "JISSEKI_RIYOU_ST_TIME_10"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_10 As String = "JISSEKI_RIYOU_ED_TIME_10"
    Public Const cCol_RIYO_JISSEKI_ASA_10 As String = "JISSEKI_ASA_10"
    Public Const cCol_RIYO_JISSEKI_YUU_10 As String = "JISSEKI_YUU_10"
    Public Const cCol_RIYO_JISSEKI_HOKA_10 As String = "JISSEKI_HOKA_10"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_10 As String = "JISSEKI_AZUKARI_10"
    Public Const cCol_RIYO_JISSEKI_YOUBI_11 As String = "JISSEKI_YOUBI_11"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_11 As String = "JISSEKI_KAISHOKBN_11"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_11 As String = "JISSEKI_RIYOU_ST_TIME_11"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_11 As String = "JISSEKI_RIYOU_ED_TIME_11"
    Public Const cCol_RIYO_JISSEKI_ASA_11 As String = "JISSEKI_ASA_11"
    Public Const cCol_RIYO_JISSEKI_YUU_11 As String = "JISSEKI_YUU_11"
    Public Const cCol_RIYO_JISSEKI_HOKA_11 As String = "JISSEKI_HOKA_11"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_11 As String = "JISSEKI_AZUKARI_11"
    Public Const cCol_RIYO_JISSEKI_YOUBI_12 As String = "JISSEKI_YOUBI_12"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_12 As String = "JISSEKI_KAISHOKBN_12"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_12 As String = "JISSEKI_RIYOU_ST_TIME_12"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_12 As String = "JISSEKI_RIYOU_ED_TIME_12"
    Public Const cCol_RIYO_JISSEKI_ASA_12 As String = "JISSEKI_ASA_12"
    Public Const cCol_RIYO_JISSEKI_YUU_12 As String = "JISSEKI_YUU_12"
    Public Const cCol_RIYO_JISSEKI_HOKA_12 As String = "JISSEKI_HOKA_12"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_12 As String = "JISSEKI_AZUKARI_12"
    Public Const cCol_RIYO_JISSEKI_YOUBI_13 As String = "JISSEKI_YOUBI_13"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_13 As String = "JISSEKI_KAISHOKBN_13"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_13 As String = "JISSEKI_RIYOU_ST_TIME_13"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_13 As String = "JISSEKI_RIYOU_ED_TIME_13"
    Public Const cCol_RIYO_JISSEKI_ASA_13 As String = "JISSEKI_ASA_13"
    Public Const cCol_RIYO_JISSEKI_YUU_13 As String = "JISSEKI_YUU_13"
    Public Const cCol_RIYO_JISSEKI_HOKA_13 As String = "JISSEKI_HOKA_13"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_13 As String = "JISSEKI_AZUKARI_13"
    Public Const cCol_RIYO_JISSEKI_YOUBI_14 As String = "JISSEKI_YOUBI_14"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_14 As String = "JISSEKI_KAISHOKBN_14"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_14 As String = "JISSEKI_RIYOU_ST_TIME_14"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_14 As String = "JISSEKI_RIYOU_ED_TIME_14"
    Public Const cCol_RIYO_JISSEKI_ASA_14 As String = "JISSEKI_ASA_14"
    Public Const cCol_RIYO_JISSEKI_YUU_14 As String = "JISSEKI_YUU_14"
    Public Const cCol_RIYO_JISSEKI_HOKA_14 As String = "JISSEKI_HOKA_14"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_14 As String = "JISSEKI_AZUKARI_14"
    Public Const cCol_RIYO_JISSEKI_YOUBI_15 As String = "JISSEKI_YOUBI_15"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_15 As String = "JISSEKI_KAISHOKBN_15"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_15 As String = "JISSEKI_RIYOU_ST_TIME_15"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_15 As String = "JISSEKI_RIYOU_ED_TIME_15"
    Public Const cCol_RIYO_JISSEKI_ASA_15 As String = "JISSEKI_ASA_15"
    Public Const cCol_RIYO_JISSEKI_YUU_15 As String = "JISSEKI_YUU_15"
    Public Const cCol_RIYO_JISSEKI_HOKA_15 As String = "JISSEKI_HOKA_15"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_15 As String = "JISSEKI_AZUKARI_15"
    ''' <summary>
    ''' Day 16 has the same eight fields. Because numbers are not padded, sorting these names as
    ''' text puts _16 before _2, so code must not rely on alphabetical order to visit days in
    ''' sequence.
    ''' </summary>
    Public Const cCol_RIYO_JISSEKI_YOUBI_16 As String = "JISSEKI_YOUBI_16"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_16 As String = "JISSEKI_KAISHOKBN_16"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_16 As String = "JISSEKI_RIYOU_ST_TIME_16"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_16 As String = "JISSEKI_RIYOU_ED_TIME_16"
    Public Const cCol_RIYO_JISSEKI_ASA_16 As String = "JISSEKI_ASA_16"
    Public Const cCol_RIYO_JISSEKI_YUU_16 As String = "JISSEKI_YUU_16"
    Public Const cCol_RIYO_JISSEKI_HOKA_16 As String = "JISSEKI_HOKA_16"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_16 As String = "JISSEKI_AZUKARI_16"
    Public Const cCol_RIYO_JISSEKI_YOUBI_17 As String = "JISSEKI_YOUBI_17"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_17 As String = "JISSEKI_KAISHOKBN_17"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_17 As String = "JISSEKI_RIYOU_ST_TIME_17"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_17 As String = "JISSEKI_RIYOU_ED_TIME_17"
    Public Const cCol_RIYO_JISSEKI_ASA_17 As String = "JISSEKI_ASA_17"
    Public Const cCol_RIYO_JISSEKI_YUU_17 As String = "JISSEKI_YUU_17"
    Public Const cCol_RIYO_JISSEKI_HOKA_17 As String = "JISSEKI_HOKA_17"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_17 As String = "JISSEKI_AZUKARI_17"
    Public Const cCol_RIYO_JISSEKI_YOUBI_18 As String = "JISSEKI_YOUBI_18"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_18 As String = "JISSEKI_KAISHOKBN_18"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_18 As String = "JISSEKI_RIYOU_ST_TIME_18"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_18 As String = "JISSEKI_RIYOU_ED_TIME_18"
    Public Const cCol_RIYO_JISSEKI_ASA_18 As String = "JISSEKI_ASA_18"
    Public Const cCol_RIYO_JISSEKI_YUU_18 As String = "JISSEKI_YUU_18"
    Public Const cCol_RIYO_JISSEKI_HOKA_18 As String = "JISSEKI_HOKA_18"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_18 As String = "JISSEKI_AZUKARI_18"
    Public Const cCol_RIYO_JISSEKI_YOUBI_19 As String = "JISSEKI_YOUBI_19"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_19 As String = "JISSEKI_KAISHOKBN_19"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_19 As String = "JISSEKI_RIYOU_ST_TIME_19"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_19 As String = "JISSEKI_RIYOU_ED_TIME_19"
    Public Const cCol_RIYO_JISSEKI_ASA_19 As String = "JISSEKI_ASA_19"
    Public Const cCol_RIYO_JISSEKI_YUU_19 As String = "JISSEKI_YUU_19"
    Public Const cCol_RIYO_JISSEKI_HOKA_19 As String = "JISSEKI_HOKA_19"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_19 As String = "JISSEKI_AZUKARI_19"
    Public Const cCol_RIYO_JISSEKI_YOUBI_20 As String = "JISSEKI_YOUBI_20"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_20 As String = "JISSEKI_KAISHOKBN_20"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_20 As String = "JISSEKI_RIYOU_ST_TIME_20"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_20 As String = "JISSEKI_RIYOU_ED_TIME_20"
    Public Const cCol_RIYO_JISSEKI_ASA_20 As String = "JISSEKI_ASA_20"
    Public Const cCol_RIYO_JISSEKI_YUU_20 As String = "JISSEKI_YUU_20"
    Public Const cCol_RIYO_JISSEKI_HOKA_20 As String = "JISSEKI_HOKA_20"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_20 As String = "JISSEKI_AZUKARI_20"
    Public Const cCol_RIYO_JISSEKI_YOUBI_21 As String = "JISSEKI_YOUBI_21"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_21 As String = "JISSEKI_KAISHOKBN_21"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_21 As String = "JISSEKI_RIYOU_ST_TIME_21"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_21 As String = "JISSEKI_RIYOU_ED_TIME_21"
    Public Const cCol_RIYO_JISSEKI_ASA_21 As String = "JISSEKI_ASA_21"
    Public Const cCol_RIYO_JISSEKI_YUU_21 As String = "JISSEKI_YUU_21"
    Public Const cCol_RIYO_JISSEKI_HOKA_21 As String = "JISSEKI_HOKA_21"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_21 As String = "JISSEKI_AZUKARI_21"
    Public Const cCol_RIYO_JISSEKI_YOUBI_22 As String = "JISSEKI_YOUBI_22"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_22 As String = "JISSEKI_KAISHOKBN_22"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_22 As String = "JISSEKI_RIYOU_ST_TIME_22"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_22 As String = "JISSEKI_RIYOU_ED_TIME_22"
    Public Const cCol_RIYO_JISSEKI_ASA_22 As String = "JISSEKI_ASA_22"
    Public Const cCol_RIYO_JISSEKI_YUU_22 As String = "JISSEKI_YUU_22"
    Public Const cCol_RIYO_JISSEKI_HOKA_22 As String = "JISSEKI_HOKA_22"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_22 As String = "JISSEKI_AZUKARI_22"
    Public Const cCol_RIYO_JISSEKI_YOUBI_23 As String = "JISSEKI_YOUBI_23"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_23 As String = "JISSEKI_KAISHOKBN_23"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_23 As String = "JISSEKI_RIYOU_ST_TIME_23"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_23 As String = "JISSEKI_RIYOU_ED_TIME_23"
    Public Const cCol_RIYO_JISSEKI_ASA_23 As String = "JISSEKI_ASA_23"
    Public Const cCol_RIYO_JISSEKI_YUU_23 As String = "JISSEKI_YUU_23"
    Public Const cCol_RIYO_JISSEKI_HOKA_23 As String = "JISSEKI_HOKA_23"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_23 As String = "JISSEKI_AZUKARI_23"
    Public Const cCol_RIYO_JISSEKI_YOUBI_24 As String = "JISSEKI_YOUBI_24"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_24 As String = "JISSEKI_KAISHOKBN_24"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_24 As String = "JISSEKI_RIYOU_ST_TIME_24"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_24 As String = "JISSEKI_RIYOU_ED_TIME_24"
    Public Const cCol_RIYO_JISSEKI_ASA_24 As String = "JISSEKI_ASA_24"
    Public Const cCol_RIYO_JISSEKI_YUU_24 As String = "JISSEKI_YUU_24"
    Public Const cCol_RIYO_JISSEKI_HOKA_24 As String = "JISSEKI_HOKA_24"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_24 As String = "JISSEKI_AZUKARI_24"
    ''' <summary>
    ''' Day 25 continues the pattern. A loop over days 1 to 31 that builds each name from the field
    ''' and day number produces exactly the strings declared in this block, with no gaps.
    ''' </summary>
    Public Const cCol_RIYO_JISSEKI_YOUBI_25 As String = "JISSEKI_YOUBI_25"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_25 As String = "JISSEKI_KAISHOKBN_25"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_25 As String = "JISSEKI_RIYOU_ST_TIME_25"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_25 As String = "JISSEKI_RIYOU_ED_TIME_25"
    Public Const cCol_RIYO_JISSEKI_ASA_25 As String = "JISSEKI_ASA_25"
    Public Const cCol_RIYO_JISSEKI_YUU_25 As String = "JISSEKI_YUU_25"
    Public Const cCol_RIYO_JISSEKI_HOKA_25 As String = "JISSEKI_HOKA_25"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_25 As String = "JISSEKI_AZUKARI_25"
    Public Const cCol_RIYO_JISSEKI_YOUBI_26 As String = "JISSEKI_YOUBI_26"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_26 As String = "JISSEKI_KAISHOKBN_26"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_26 As String = "JISSEKI_RIYOU_ST_TIME_26"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_26 As String = "JISSEKI_RIYOU_ED_TIME_26"
    Public Const cCol_RIYO_JISSEKI_ASA_26 As String = "JISSEKI_ASA_26"
    Public Const cCol_RIYO_JISSEKI_YUU_26 As String = "JISSEKI_YUU_26"
    Public Const cCol_RIYO_JISSEKI_HOKA_26 As String = "JISSEKI_HOKA_26"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_26 As String = "JISSEKI_AZUKARI_26"
    Public Const cCol_RIYO_JISSEKI_YOUBI_27 As String = "JISSEKI_YOUBI_27"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_27 As String = "JISSEKI_KAISHOKBN_27"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_27 As String = "JISSEKI_RIYOU_ST_TIME_27"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_27 As String = "JISSEKI_RIYOU_ED_TIME_27"
    Public Const cCol_RIYO_JISSEKI_ASA_27 As String = "JISSEKI_ASA_27"
    Public Const cCol_RIYO_JISSEKI_YUU_27 As String = "JISSEKI_YUU_27"
    Public Const cCol_RIYO_JISSEKI_HOKA_27 As String = "JISSEKI_HOKA_27"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_27 As String = "JISSEKI_AZUKARI_27"
    Public Const cCol_RIYO_JISSEKI_YOUBI_28 As String = "JISSEKI_YOUBI_28"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_28 As String = "JISSEKI_KAISHOKBN_28"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_28 As String = "JISSEKI_RIYOU_ST_TIME_28"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_28 As String = "JISSEKI_RIYOU_ED_TIME_28"
    Public Const cCol_RIYO_JISSEKI_ASA_28 As String = "JISSEKI_ASA_28"
    Public Const cCol_RIYO_JISSEKI_YUU_28 As String = "JISSEKI_YUU_28"
    Public Const cCol_RIYO_JISSEKI_HOKA_28 As String = "JISSEKI_HOKA_28"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_28 As String = "JISSEKI_AZUKARI_28"
    Public Const cCol_RIYO_JISSEKI_YOUBI_29 As String = "JISSEKI_YOUBI_29"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_29 As String = "JISSEKI_KAISHOKBN_29"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_29 As String = "JISSEKI_RIYOU_ST_TIME_29"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_29 As String = "JISSEKI_RIYOU_ED_TIME_29"
    Public Const cCol_RIYO_JISSEKI_ASA_29 As String = "JISSEKI_ASA_29"
    Public Const cCol_RIYO_JISSEKI_YUU_29 As String = "JISSEKI_YUU_29"
    Public Const cCol_RIYO_JISSEKI_HOKA_29 As String = "JISSEKI_HOKA_29"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_29 As String = "JISSEKI_AZUKARI_29"
    Public Const cCol_RIYO_JISSEKI_YOUBI_30 As String = "JISSEKI_YOUBI_30"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_30 As String = "JISSEKI_KAISHOKBN_30"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_30 As String = "JISSEKI_RIYOU_ST_TIME_30"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_30 As String = "JISSEKI_RIYOU_ED_TIME_30"
    Public Const cCol_RIYO_JISSEKI_ASA_30 As String = "JISSEKI_ASA_30"
    Public Const cCol_RIYO_JISSEKI_YUU_30 As String = "JISSEKI_YUU_30"
    Public Const cCol_RIYO_JISSEKI_HOKA_30 As String = "JISSEKI_HOKA_30"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_30 As String = "JISSEKI_AZUKARI_30"
    ''' <summary>
    ''' Day 31 is the last slot. There is no day 0 or day 32 column, so any day index used to build
    ''' a name must stay within 1 to 31.
    ''' </summary>
    Public Const cCol_RIYO_JISSEKI_YOUBI_31 As String = "JISSEKI_YOUBI_31"
    Public Const cCol_RIYO_JISSEKI_KAISHOKBN_31 As String = "JISSEKI_KAISHOKBN_31"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ST_TIME_31 As String = "JISSEKI_RIYOU_ST_TIME_31"
    Public Const cCol_RIYO_JISSEKI_RIYOU_ED_TIME_31 As String = "JISSEKI_RIYOU_ED_TIME_31"
    Public Const cCol_RIYO_JISSEKI_ASA_31 As String = "JISSEKI_ASA_31"
    Public Const cCol_RIYO_JISSEKI_YUU_31 As String = "JISSEKI_YUU_31"
    Public Const cCol_RIYO_JISSEKI_HOKA_31 As String = "JISSEKI_HOKA_31"
    Public Const cCol_RIYO_JISSEKI_AZUKARI_31 As String = "JISSEKI_AZUKARI_31"
    ''' <summary>
    ''' DISABLED_FLG and STD_FLG sit at record level, after the daily block, and have no day suffix.
    ''' </summary>
    Public Const cCol_RIYO_DISABLED_FLG As String = "DISABLED_FLG"
    Public Const cCol_RIYO_STD_FLG As String = "STD_FLG"
    ''' <summary>
    ''' The Saturday flags are paired with limits: SUT_ASA_FLG with MAX_ASA_ENCHO, and SUT_YU_FLG
    ''' with MAX_YU_ENCHO. These use YU where the daily columns use YUU.
    ''' </summary>
    Public Const cCol_RIYO_SUT_ASA_FLG As String = "SUT_ASA_FLG"
    Public Const cCol_RIYO_MAX_ASA_ENCHO As String = "MAX_ASA_ENCHO"
    Public Const cCol_RIYO_SUT_YU_FLG As String = "SUT_YU_FLG"
    Public Const cCol_RIYO_MAX_YU_ENCHO As String = "MAX_YU_ENCHO"
    ''' <summary>
    ''' KYUJITSU_SHOUGAIJI_FLG is spelled with TSU, unlike the SH group's KYUJITU_HOIKU columns.
    ''' </summary>
    Public Const cCol_RIYO_KYUJITSU_SHOUGAIJI_FLG As String = "KYUJITSU_SHOUGAIJI_FLG"
    ''' <summary>
    ''' OVER_8H_KAISU has a digit inside the name. It is a single record-level column and has
    ''' nothing to do with the per-day numbering above.
    ''' </summary>
    Public Const cCol_RIYO_OVER_8H_KAISU As String = "OVER_8H_KAISU"
    ''' <summary>
    ''' The audit strings are the same as in the other three groups.
    ''' </summary>
    Public Const cCol_RIYO_CREATE_TIME As String = "CREATE_TIME"
    Public Const cCol_RIYO_UPDATE_TIME As String = "UPDATE_TIME"
    Public Const cCol_RIYO_CREATE_USER_ID As String = "CREATE_USER_ID"
    Public Const cCol_RIYO_CREATE_USER_NAME As String = "CREATE_USER_NAME"
    Public Const cCol_RIYO_UPDATE_USER_ID As String = "UPDATE_USER_ID"
    Public Const cCol_RIYO_UPDATE_USER_NAME As String = "UPDATE_USER_NAME"
    Public Const cCol_RIYO_VERSION As String = "VERSION"
    Public Const cCol_RIYO_S_VERSION As String = "S_VERSION"
    ''' <summary>
    ''' This group has ten reserve columns, YOBI_01 to YOBI_10, with the same two-digit numbering as
    ''' the other groups.
    ''' </summary>
    Public Const cCol_RIYO_YOBI_01 As String = "YOBI_01"
    Public Const cCol_RIYO_YOBI_02 As String = "YOBI_02"
    Public Const cCol_RIYO_YOBI_03 As String = "YOBI_03"
    Public Const cCol_RIYO_YOBI_04 As String = "YOBI_04"
    Public Const cCol_RIYO_YOBI_05 As String = "YOBI_05"
    Public Const cCol_RIYO_YOBI_06 As String = "YOBI_06"
    Public Const cCol_RIYO_YOBI_07 As String = "YOBI_07"
    Public Const cCol_RIYO_YOBI_08 As String = "YOBI_08"
    Public Const cCol_RIYO_YOBI_09 As String = "YOBI_09"
    Public Const cCol_RIYO_YOBI_10 As String = "YOBI_10"

End Module
