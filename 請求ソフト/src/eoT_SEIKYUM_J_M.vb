''' <summary>
''' Holds one row of the T_SEIKYUM_J_M table in memory as 90 private fields, each read through its
''' own get_ function and written through its own set_ subroutine, with nothing checked or converted
''' in between. The constructor runs Clear, so a new object starts from fixed defaults: zeros for
''' the Long fields and text values for the String fields, never Nothing. Callers fill the fields
''' through the setters and then call SQL_Insert, which reads every field back through its getter
''' and returns the text of one INSERT statement. Clone gives an independent copy that can be
''' changed without touching the original.
''' </summary>
Public Class eoT_SEIKYUM_J_M
    Implements ICloneable

    ''' <summary>
    ''' SQL_Insert never reads this field, because the key column takes its value from a database
    ''' sequence. Any value set here is therefore ignored when a new row is inserted.
    ''' </summary>
    Private SEIKYUMEISAI_JIDOU_PK As Long '請求明細自動PK
    Private SHISETSU_NO As String '施設No
    ''' <summary>
    ''' Date and timestamp values such as this one are kept as plain strings. No method here parses
    ''' or checks their format, so the text a caller sets is exactly what SQL_Insert passes on
    ''' through strNull.
    ''' </summary>
    Private SHIKYUTAISYO_DATE As String '支給対象年月
    Private HAN_NO As Long '班No
    Private NINTEISHO_NO As String '認定証№
    Private JIDOU_NO As Long '児童№
    Private RIREKI_NO As Long '履歴№
    ''' <summary>
    ''' Unlike most of the 区分 fields, this one is a Long. SQL_Insert therefore writes it unquoted,
    ''' as a bare number, instead of passing it through strNull.
    ''' </summary>
    Private SEIKYUBAITAI_KBN As Long '請求媒体区分
    Private SEIKYU_SBT As String '請求種別
    Private SEIKYU_DATE As String '請求日付
    Private S_SEIKYU_DATE As String '過誤請求日付
    Private SHIME_DATE As String '締め処理日付
    ''' <summary>
    ''' The flags do not share one type. KAKUTEI_FLG and DISABLED_FLG are String, while ER_FLG,
    ''' KAGO_FLG and DEL_FLG are Long. The declared type decides whether SQL_Insert routes the value
    ''' through strNull or appends it as digits, so changing a type here changes the SQL text
    ''' produced.
    ''' </summary>
    Private KAKUTEI_FLG As String '確定フラグ
    Private ER_FLG As Long 'エラーフラグ
    Private ER_REG_DATE As String 'エラー対象作成年月日
    Private KAGO_FLG As Long '過誤対象フラグ
    Private KAGO_REGDATE As String '過誤対象作成年月日
    Private DEL_FLG As Long '削除フラグ
    Private SEIKYUPRINT_DATE As String '請求書印字年月日
    Private KYUHUTUCHIPRINT_DATE As String '給付通知書印字年月日
    Private KAGOPRINT_DATE As String '過誤請求書印字年月日
    Private HOGOSYA_NAME As String '保護者氏名
    Private HOGOSYA_KANA_NAME As String '保護者氏名カナ
    Private JIDOU_NAME As String '児童氏名
    Private JIDOU_KANA_NAME As String '児童氏名カナ
    Private JIDOU_SEINEN_DATE As String '児童生年月日
    Private CLASS_KBN As String 'クラス区分
    Private NYUSHO_DATE As String '入所年月日
    Private TAISHO_DATE As String '退所年月日
    Private NINTEI_KBN As String '認定区分
    Private HOIKUHITSUYORYO_KBN As String '保育必要量区分
    Private CLASS_NENREI As Long 'クラス年齢
    Private NENREI As Long '年齢
    Private NENREI_KBN As String '年齢区分
    Private HOSOKUKYUHU As String '補足給付
    Private TASHIKEIGENN As String '他資格限度額管理対象
    ''' <summary>
    ''' Although its comment calls it an amount, this field is a String. It goes through strNull
    ''' like text, not straight into the statement as a number.
    ''' </summary>
    Private GENMENGAKU As String '減免額
    Private FUTAN_KBN As String '負担区分
    Private FUTAN_KBN_KUNI As String '負担区分(国)
    ''' <summary>
    ''' From here to SAGAKU_S_FUTAN_GAKU every amount is a Long. SQL_Insert appends each one
    ''' directly, so a negative value reaches the statement with its minus sign.
    ''' </summary>
    Private M_FUTAN_GAKU As Long '微妙な増額の負担額
    Private M_FUTANGAKU_SHI As Long '微妙な増額の負担額_支援
    Private FUTAN_GAKU As Long '負担額
    Private FUTANGAKU_SHI As Long '負担額_支援
    Private S_FUTAN_GAKU As Long '実質的な負担額
    Private KOUTEIKAKAKU_JIDOU As Long '公定価格_児童
    Private KYUHUGAKU_JIDOU As Long '給付額_児童
    Private ENCHOUGAKU_JIDOU As Long '延長額_児童
    Private ITIJIGAKU_JIDOU As Long '一時額_児童
    Private JYOSEIGAKU_JIDOU As Long '上乗せ額_児童
    Private SONOTAGAKU_JIDOU As Long 'その他額_児童
    Private SEIKYUGOUKEIGAKU_JIDOU As Long '請求合計額_児童
    Private SEIKYUGOUKEIGAKU_JOSEI_JIDOU As Long '請求合計額_上乗せ分含む_児童
    ''' <summary>
    ''' The SUMI_ amounts are stored exactly as set. Nothing in this class fills them in or compares
    ''' them with the current-month amounts above.
    ''' </summary>
    Private SUMI_KYUFUHI_JIDOU As Long '既支払済の給付費_児童
    Private SUMI_JOSEIGAKU_JIDOU As Long '既請求済の上乗せ処理額_児童
    Private SUMI_SONOTAGAKU_JIDOU As Long '既請求済のその他額_児童
    Private SUMI_GOUKEIGAKU_JIDOU As Long '既請求済合計額_児童
    Private SUMI_KOUTEIKAKAKU As Long '既請求済の公定価格
    Private SUMI_FUTAN_GAKU As Long '徴収済の負担額
    Private SUMI_S_FUTAN_GAKU As Long '徴収済の実質的負担額
    ''' <summary>
    ''' This class never works out these differences from the current and SUMI_ fields, on set, on
    ''' read or on insert. Callers must set them consistently themselves, because SQL_Insert writes
    ''' whatever values are held.
    ''' </summary>
    Private SAGAKU_KYUFUHI_JIDOU As Long '差額_給付費_児童
    Private SAGAKU_JOSEIGAKU_JIDOU As Long '差額_上乗せ額_児童
    Private SAGAKU_SONOTAGAKU_JIDOU As Long '差額_その他額_児童
    Private SAGAKU_GOUKEIGAKU_JIDOU As Long '差額_合計額_児童
    Private SAGAKU_KOUTEIKAKAKU As Long '差額_公定価格
    Private SAGAKU_FUTAN_GAKU As Long '差額_負担額
    Private SAGAKU_S_FUTAN_GAKU As Long '差額_実質的負担額
    Private M_AZUKARI_KBN As String '微妙預かり区分
    Private AZUKARI_KBN As String '預かり保育料区分
    ''' <summary>
    ''' This field is stored as given. No method here adds other fields together to produce it.
    ''' </summary>
    Private AZUKARI_KEI As Long '預かり保育量下記2つの合計
    Private BUNEN_KBN As String '分園区分
    Private JUGYOUINWAKJIDOU_KBN As String '授業員配置児童区分
    Private SHOGAIJI_KBN As String '障害児区分
    Private KOTEISANTEI_SHUBETU As String '個別算定種別
    Private TOKUREI_GAITOU_JIYU As String '特例該当事由
    Private SEIKYU_MEISAI_KBN As String '請求明細区分
    Private RIYOU_NISSU As Long '利用日数
    Private DISABLED_FLG As String '無効フラグ
    ''' <summary>
    ''' The creation and update times and user fields are not filled in automatically. After Clear
    ''' they hold empty strings until a caller sets them, and SQL_Insert writes them as held.
    ''' </summary>
    Private CREATE_TIME As String '作成日時
    Private UPDATE_TIME As String '更新日時
    Private CREATE_USER_ID As String '作成者ID
    Private CREATE_USER_NAME As String '作成者名
    Private UPDATE_USER_ID As String '更新者ID
    Private UPDATE_USER_NAME As String '更新者名
    ''' <summary>
    ''' VERSION and S_VERSION are stored and inserted as plain text. No method here increments or
    ''' compares them.
    ''' </summary>
    Private VERSION As String 'バージョン
    Private S_VERSION As String '初期バージョン
    ''' <summary>
    ''' The spare YOBI fields are part of the column list in SQL_Insert, so each insert writes all
    ''' five, empty or not.
    ''' </summary>
    Private YOBI_01 As String '予備項目1
    Private YOBI_02 As String '予備項目2
    Private YOBI_03 As String '予備項目3
    Private YOBI_04 As String '予備項目4
    Private YOBI_05 As String '予備項目5

    ''' <summary>
    ''' Without the call to Clear, the String fields would start as Nothing. Because Clear runs
    ''' here, getters on a new object return text values.
    ''' </summary>
    Public Sub New()
        Call Clear()
    End Sub

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy, which is enough here because every field is a Long or
    ''' a String. A setter replaces a String reference rather than changing the string, so later
    ''' sets on the copy do not show in the original. The CType is needed because MemberwiseClone
    ''' returns Object.
    ''' </summary>
    Public Function Clone() As eoT_SEIKYUM_J_M
        Return CType(MemberwiseClone(), eoT_SEIKYUM_J_M)
    End Function

    ''' <summary>
    ''' This explicit, private implementation is reachable only through an ICloneable reference. It
    ''' delegates to the typed Clone, so both routes give the same copy.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Clone()
    End Function

    ''' <summary>
    ''' Each getter returns its field unchanged, one getter for each of the 90 fields and named
    ''' after it. SQL_Insert reads every value through these getters, so renaming one means changing
    ''' SQL_Insert as well.
    ''' </summary>
    Function get_SEIKYUMEISAI_JIDOU_PK() As Long
        Return SEIKYUMEISAI_JIDOU_PK
    End Function
    Function get_SHISETSU_NO() As String
        Return SHISETSU_NO
    End Function
    Function get_SHIKYUTAISYO_DATE() As String
        Return SHIKYUTAISYO_DATE
    End Function
    Function get_HAN_NO() As Long
        Return HAN_NO
    End Function
    Function get_NINTEISHO_NO() As String
        Return NINTEISHO_NO
    End Function
    Function get_JIDOU_NO() As Long
        Return JIDOU_NO
    End Function
    Function get_RIREKI_NO() As Long
        Return RIREKI_NO
    End Function
    Function get_SEIKYUBAITAI_KBN() As Long
        Return SEIKYUBAITAI_KBN
    End Function
    Function get_SEIKYU_SBT() As String
        Return SEIKYU_SBT
    End Function
    Function get_SEIKYU_DATE() As String
        Return SEIKYU_DATE
    End Function
    Function get_S_SEIKYU_DATE() As String
        Return S_SEIKYU_DATE
    End Function
    Function get_SHIME_DATE() As String
        Return SHIME_DATE
    End Function
    Function get_KAKUTEI_FLG() As String
        Return KAKUTEI_FLG
    End Function
    Function get_ER_FLG() As Long
        Return ER_FLG
    End Function
    Function get_ER_REG_DATE() As String
        Return ER_REG_DATE
    End Function
    Function get_KAGO_FLG() As Long
        Return KAGO_FLG
    End Function
    Function get_KAGO_REGDATE() As String
        Return KAGO_REGDATE
    End Function
    Function get_DEL_FLG() As Long
        Return DEL_FLG
    End Function
    Function get_SEIKYUPRINT_DATE() As String
        Return SEIKYUPRINT_DATE
    End Function
    Function get_KYUHUTUCHIPRINT_DATE() As String
        Return KYUHUTUCHIPRINT_DATE
    End Function
    Function get_KAGOPRINT_DATE() As String
        Return KAGOPRINT_DATE
    End Function
    Function get_HOGOSYA_NAME() As String
        Return HOGOSYA_NAME
    End Function
    Function get_HOGOSYA_KANA_NAME() As String
        Return HOGOSYA_KANA_NAME
    End Function
    Function get_JIDOU_NAME() As String
        Return JIDOU_NAME
    End Function
    Function get_JIDOU_KANA_NAME() As String
        Return JIDOU_KANA_NAME
    End Function
    Function get_JIDOU_SEINEN_DATE() As String
        Return JIDOU_SEINEN_DATE
    End Function
    Function get_CLASS_KBN() As String
        Return CLASS_KBN
    End Function
    Function get_NYUSHO_DATE() As String
        Return NYUSHO_DATE
    End Function
    Function get_TAISHO_DATE() As String
        Return TAISHO_DATE
    End Function
    Function get_NINTEI_KBN() As String
        Return NINTEI_KBN
    End Function
    Function get_HOIKUHITSUYORYO_KBN() As String
        Return HOIKUHITSUYORYO_KBN
    End Function
    Function get_CLASS_NENREI() As Long
        Return CLASS_NENREI
    End Function
    Function get_NENREI() As Long
        Return NENREI
    End Function
    Function get_NENREI_KBN() As String
        Return NENREI_KBN
    End Function
    Function get_HOSOKUKYUHU() As String
        Return HOSOKUKYUHU
    End Function
    Function get_TASHIKEIGENN() As String
        Return TASHIKEIGENN
    End Function
    Function get_GENMENGAKU() As String
        Return GENMENGAKU
    End Function
    Function get_FUTAN_KBN() As String
        Return FUTAN_KBN
    End Function
    Function get_FUTAN_KBN_KUNI() As String
        Return FUTAN_KBN_KUNI
    End Function
    ''' <summary>
    ''' These amount getters return the stored Long values directly. Nothing is rounded, summed or
    ''' derived when they are read.
    ''' </summary>
    Function get_M_FUTAN_GAKU() As Long
        Return M_FUTAN_GAKU
    End Function
    Function get_M_FUTANGAKU_SHI() As Long
        Return M_FUTANGAKU_SHI
    End Function
    Function get_FUTAN_GAKU() As Long
        Return FUTAN_GAKU
    End Function
    Function get_FUTANGAKU_SHI() As Long
        Return FUTANGAKU_SHI
    End Function
    Function get_S_FUTAN_GAKU() As Long
        Return S_FUTAN_GAKU
    End Function
    Function get_KOUTEIKAKAKU_JIDOU() As Long
        Return KOUTEIKAKAKU_JIDOU
    End Function
    Function get_KYUHUGAKU_JIDOU() As Long
        Return KYUHUGAKU_JIDOU
    End Function
    Function get_ENCHOUGAKU_JIDOU() As Long
        Return ENCHOUGAKU_JIDOU
    End Function
    Function get_ITIJIGAKU_JIDOU() As Long
        Return ITIJIGAKU_JIDOU
    End Function
    Function get_JYOSEIGAKU_JIDOU() As Long
        Return JYOSEIGAKU_JIDOU
    End Function
    Function get_SONOTAGAKU_JIDOU() As Long
        Return SONOTAGAKU_JIDOU
    End Function
    Function get_SEIKYUGOUKEIGAKU_JIDOU() As Long
        Return SEIKYUGOUKEIGAKU_JIDOU
    End Function
    Function get_SEIKYUGOUKEIGAKU_JOSEI_JIDOU() As Long
        Return SEIKYUGOUKEIGAKU_JOSEI_JIDOU
    End Function
    Function get_SUMI_KYUFUHI_JIDOU() As Long
        Return SUMI_KYUFUHI_JIDOU
    End Function
    Function get_SUMI_JOSEIGAKU_JIDOU() As Long
        Return SUMI_JOSEIGAKU_JIDOU
    End Function
    Function get_SUMI_SONOTAGAKU_JIDOU() As Long
        Return SUMI_SONOTAGAKU_JIDOU
    End Function
    Function get_SUMI_GOUKEIGAKU_JIDOU() As Long
        Return SUMI_GOUKEIGAKU_JIDOU
    End Function
    Function get_SUMI_KOUTEIKAKAKU() As Long
        Return SUMI_KOUTEIKAKAKU
    End Function
    Function get_SUMI_FUTAN_GAKU() As Long
        Return SUMI_FUTAN_GAKU
    End Function
    Function get_SUMI_S_FUTAN_GAKU() As Long
        Return SUMI_S_FUTAN_GAKU
    End Function
    ''' <summary>
    ''' The SAGAKU_ getters return what was last set. They do not subtract the SUMI_ values from the
    ''' current amounts on read.
    ''' </summary>
    Function get_SAGAKU_KYUFUHI_JIDOU() As Long
        Return SAGAKU_KYUFUHI_JIDOU
    End Function
    Function get_SAGAKU_JOSEIGAKU_JIDOU() As Long
        Return SAGAKU_JOSEIGAKU_JIDOU
    End Function
    Function get_SAGAKU_SONOTAGAKU_JIDOU() As Long
        Return SAGAKU_SONOTAGAKU_JIDOU
    End Function
    Function get_SAGAKU_GOUKEIGAKU_JIDOU() As Long
        Return SAGAKU_GOUKEIGAKU_JIDOU
    End Function
    Function get_SAGAKU_KOUTEIKAKAKU() As Long
        Return SAGAKU_KOUTEIKAKAKU
    End Function
    Function get_SAGAKU_FUTAN_GAKU() As Long
        Return SAGAKU_FUTAN_GAKU
    End Function
    Function get_SAGAKU_S_FUTAN_GAKU() As Long
        Return SAGAKU_S_FUTAN_GAKU
    End Function
    Function get_M_AZUKARI_KBN() As String
        Return M_AZUKARI_KBN
    End Function
    Function get_AZUKARI_KBN() As String
        Return AZUKARI_KBN
    End Function
    ''' <summary>
    ''' Returns the stored value, not a sum worked out from other fields.
    ''' </summary>
    Function get_AZUKARI_KEI() As Long
        Return AZUKARI_KEI
    End Function
    Function get_BUNEN_KBN() As String
        Return BUNEN_KBN
    End Function
    Function get_JUGYOUINWAKJIDOU_KBN() As String
        Return JUGYOUINWAKJIDOU_KBN
    End Function
    Function get_SHOGAIJI_KBN() As String
        Return SHOGAIJI_KBN
    End Function
    Function get_KOTEISANTEI_SHUBETU() As String
        Return KOTEISANTEI_SHUBETU
    End Function
    Function get_TOKUREI_GAITOU_JIYU() As String
        Return TOKUREI_GAITOU_JIYU
    End Function
    Function get_SEIKYU_MEISAI_KBN() As String
        Return SEIKYU_MEISAI_KBN
    End Function
    Function get_RIYOU_NISSU() As Long
        Return RIYOU_NISSU
    End Function
    Function get_DISABLED_FLG() As String
        Return DISABLED_FLG
    End Function
    ''' <summary>
    ''' The time getters return the stored text as it is, whether or not it was ever set after
    ''' Clear.
    ''' </summary>
    Function get_CREATE_TIME() As String
        Return CREATE_TIME
    End Function
    Function get_UPDATE_TIME() As String
        Return UPDATE_TIME
    End Function
    Function get_CREATE_USER_ID() As String
        Return CREATE_USER_ID
    End Function
    Function get_CREATE_USER_NAME() As String
        Return CREATE_USER_NAME
    End Function
    Function get_UPDATE_USER_ID() As String
        Return UPDATE_USER_ID
    End Function
    Function get_UPDATE_USER_NAME() As String
        Return UPDATE_USER_NAME
    End Function
    Function get_VERSION() As String
        Return VERSION
    End Function
    Function get_S_VERSION() As String
        Return S_VERSION
    End Function
    Function get_YOBI_01() As String
        Return YOBI_01
    End Function
    Function get_YOBI_02() As String
        Return YOBI_02
    End Function
    Function get_YOBI_03() As String
        Return YOBI_03
    End Function
    Function get_YOBI_04() As String
        Return YOBI_04
    End Function
    Function get_YOBI_05() As String
        Return YOBI_05
    End Function

    ''' <summary>
    ''' Each setter stores its argument as given. No range check, trimming or format check is made,
    ''' and a String setter will accept Nothing. The setters do not depend on one another, so they
    ''' can be called in any order before SQL_Insert.
    ''' </summary>
    Sub set_SEIKYUMEISAI_JIDOU_PK(ByVal pVal As Long)
        SEIKYUMEISAI_JIDOU_PK = pVal
    End Sub
    Sub set_SHISETSU_NO(ByVal pVal As String)
        SHISETSU_NO = pVal
    End Sub
    Sub set_SHIKYUTAISYO_DATE(ByVal pVal As String)
        SHIKYUTAISYO_DATE = pVal
    End Sub
    Sub set_HAN_NO(ByVal pVal As Long)
        HAN_NO = pVal
    End Sub
    Sub set_NINTEISHO_NO(ByVal pVal As String)
        NINTEISHO_NO = pVal
    End Sub
    Sub set_JIDOU_NO(ByVal pVal As Long)
        JIDOU_NO = pVal
    End Sub
    Sub set_RIREKI_NO(ByVal pVal As Long)
        RIREKI_NO = pVal
    End Sub
    Sub set_SEIKYUBAITAI_KBN(ByVal pVal As Long)
        SEIKYUBAITAI_KBN = pVal
    End Sub
    Sub set_SEIKYU_SBT(ByVal pVal As String)
        SEIKYU_SBT = pVal
    End Sub
    Sub set_SEIKYU_DATE(ByVal pVal As String)
        SEIKYU_DATE = pVal
    End Sub
    ''' <summary>
    ''' This setter only stores the value. Nothing here ties it to SEIKYU_DATE or checks that the
    ''' two agree.
    ''' </summary>
    Sub set_S_SEIKYU_DATE(ByVal pVal As String)
        S_SEIKYU_DATE = pVal
    End Sub
    Sub set_SHIME_DATE(ByVal pVal As String)
        SHIME_DATE = pVal
    End Sub
    Sub set_KAKUTEI_FLG(ByVal pVal As String)
        KAKUTEI_FLG = pVal
    End Sub
    Sub set_ER_FLG(ByVal pVal As Long)
        ER_FLG = pVal
    End Sub
    Sub set_ER_REG_DATE(ByVal pVal As String)
        ER_REG_DATE = pVal
    End Sub
    Sub set_KAGO_FLG(ByVal pVal As Long)
        KAGO_FLG = pVal
    End Sub
    Sub set_KAGO_REGDATE(ByVal pVal As String)
        KAGO_REGDATE = pVal
    End Sub
    Sub set_DEL_FLG(ByVal pVal As Long)
        DEL_FLG = pVal
    End Sub
    Sub set_SEIKYUPRINT_DATE(ByVal pVal As String)
        SEIKYUPRINT_DATE = pVal
    End Sub
    Sub set_KYUHUTUCHIPRINT_DATE(ByVal pVal As String)
        KYUHUTUCHIPRINT_DATE = pVal
    End Sub
    Sub set_KAGOPRINT_DATE(ByVal pVal As String)
        KAGOPRINT_DATE = pVal
    End Sub
    Sub set_HOGOSYA_NAME(ByVal pVal As String)
        HOGOSYA_NAME = pVal
    End Sub
    Sub set_HOGOSYA_KANA_NAME(ByVal pVal As String)
        HOGOSYA_KANA_NAME = pVal
    End Sub
    Sub set_JIDOU_NAME(ByVal pVal As String)
        JIDOU_NAME = pVal
    End Sub
    Sub set_JIDOU_KANA_NAME(ByVal pVal As String)
        JIDOU_KANA_NAME = pVal
    End Sub
    Sub set_JIDOU_SEINEN_DATE(ByVal pVal As String)
        JIDOU_SEINEN_DATE = pVal
    End Sub
    Sub set_CLASS_KBN(ByVal pVal As String)
        CLASS_KBN = pVal
    End Sub
    Sub set_NYUSHO_DATE(ByVal pVal As String)
        NYUSHO_DATE = pVal
    End Sub
    Sub set_TAISHO_DATE(ByVal pVal As String)
        TAISHO_DATE = pVal
    End Sub
    Sub set_NINTEI_KBN(ByVal pVal As String)
        NINTEI_KBN = pVal
    End Sub
    Sub set_HOIKUHITSUYORYO_KBN(ByVal pVal As String)
        HOIKUHITSUYORYO_KBN = pVal
    End Sub
    Sub set_CLASS_NENREI(ByVal pVal As Long)
        CLASS_NENREI = pVal
    End Sub
    Sub set_NENREI(ByVal pVal As Long)
        NENREI = pVal
    End Sub
    Sub set_NENREI_KBN(ByVal pVal As String)
        NENREI_KBN = pVal
    End Sub
    Sub set_HOSOKUKYUHU(ByVal pVal As String)
        HOSOKUKYUHU = pVal
    End Sub
    Sub set_TASHIKEIGENN(ByVal pVal As String)
        TASHIKEIGENN = pVal
    End Sub
    Sub set_GENMENGAKU(ByVal pVal As String)
        GENMENGAKU = pVal
    End Sub
    Sub set_FUTAN_KBN(ByVal pVal As String)
        FUTAN_KBN = pVal
    End Sub
    Sub set_FUTAN_KBN_KUNI(ByVal pVal As String)
        FUTAN_KBN_KUNI = pVal
    End Sub
    ''' <summary>
    ''' The amount setters accept any Long, including zero and negative values, and each is written
    ''' straight into the INSERT text later.
    ''' </summary>
    Sub set_M_FUTAN_GAKU(ByVal pVal As Long)
        M_FUTAN_GAKU = pVal
    End Sub
    Sub set_M_FUTANGAKU_SHI(ByVal pVal As Long)
        M_FUTANGAKU_SHI = pVal
    End Sub
    Sub set_FUTAN_GAKU(ByVal pVal As Long)
        FUTAN_GAKU = pVal
    End Sub
    Sub set_FUTANGAKU_SHI(ByVal pVal As Long)
        FUTANGAKU_SHI = pVal
    End Sub
    Sub set_S_FUTAN_GAKU(ByVal pVal As Long)
        S_FUTAN_GAKU = pVal
    End Sub
    Sub set_KOUTEIKAKAKU_JIDOU(ByVal pVal As Long)
        KOUTEIKAKAKU_JIDOU = pVal
    End Sub
    Sub set_KYUHUGAKU_JIDOU(ByVal pVal As Long)
        KYUHUGAKU_JIDOU = pVal
    End Sub
    Sub set_ENCHOUGAKU_JIDOU(ByVal pVal As Long)
        ENCHOUGAKU_JIDOU = pVal
    End Sub
    Sub set_ITIJIGAKU_JIDOU(ByVal pVal As Long)
        ITIJIGAKU_JIDOU = pVal
    End Sub
    Sub set_JYOSEIGAKU_JIDOU(ByVal pVal As Long)
        JYOSEIGAKU_JIDOU = pVal
    End Sub
    Sub set_SONOTAGAKU_JIDOU(ByVal pVal As Long)
        SONOTAGAKU_JIDOU = pVal
    End Sub
    Sub set_SEIKYUGOUKEIGAKU_JIDOU(ByVal pVal As Long)
        SEIKYUGOUKEIGAKU_JIDOU = pVal
    End Sub
    Sub set_SEIKYUGOUKEIGAKU_JOSEI_JIDOU(ByVal pVal As Long)
        SEIKYUGOUKEIGAKU_JOSEI_JIDOU = pVal
    End Sub
    Sub set_SUMI_KYUFUHI_JIDOU(ByVal pVal As Long)
        SUMI_KYUFUHI_JIDOU = pVal
    End Sub
    Sub set_SUMI_JOSEIGAKU_JIDOU(ByVal pVal As Long)
        SUMI_JOSEIGAKU_JIDOU = pVal
    End Sub
    Sub set_SUMI_SONOTAGAKU_JIDOU(ByVal pVal As Long)
        SUMI_SONOTAGAKU_JIDOU = pVal
    End Sub
    Sub set_SUMI_GOUKEIGAKU_JIDOU(ByVal pVal As Long)
        SUMI_GOUKEIGAKU_JIDOU = pVal
    End Sub
    Sub set_SUMI_KOUTEIKAKAKU(ByVal pVal As Long)
        SUMI_KOUTEIKAKAKU = pVal
    End Sub
    Sub set_SUMI_FUTAN_GAKU(ByVal pVal As Long)
        SUMI_FUTAN_GAKU = pVal
    End Sub
    Sub set_SUMI_S_FUTAN_GAKU(ByVal pVal As Long)
        SUMI_S_FUTAN_GAKU = pVal
    End Sub
    ''' <summary>
    ''' Setting one SAGAKU_ field does not update the SUMI_ or current fields, nor the other way
    ''' round. Each amount is independent state.
    ''' </summary>
    Sub set_SAGAKU_KYUFUHI_JIDOU(ByVal pVal As Long)
        SAGAKU_KYUFUHI_JIDOU = pVal
    End Sub
    Sub set_SAGAKU_JOSEIGAKU_JIDOU(ByVal pVal As Long)
        SAGAKU_JOSEIGAKU_JIDOU = pVal
    End Sub
    Sub set_SAGAKU_SONOTAGAKU_JIDOU(ByVal pVal As Long)
        SAGAKU_SONOTAGAKU_JIDOU = pVal
    End Sub
    Sub set_SAGAKU_GOUKEIGAKU_JIDOU(ByVal pVal As Long)
        SAGAKU_GOUKEIGAKU_JIDOU = pVal
    End Sub
    Sub set_SAGAKU_KOUTEIKAKAKU(ByVal pVal As Long)
        SAGAKU_KOUTEIKAKAKU = pVal
    End Sub
    Sub set_SAGAKU_FUTAN_GAKU(ByVal pVal As Long)
        SAGAKU_FUTAN_GAKU = pVal
    End Sub
    Sub set_SAGAKU_S_FUTAN_GAKU(ByVal pVal As Long)
        SAGAKU_S_FUTAN_GAKU = pVal
    End Sub
    Sub set_M_AZUKARI_KBN(ByVal pVal As String)
        M_AZUKARI_KBN = pVal
    End Sub
    Sub set_AZUKARI_KBN(ByVal pVal As String)
        AZUKARI_KBN = pVal
    End Sub
    Sub set_AZUKARI_KEI(ByVal pVal As Long)
        AZUKARI_KEI = pVal
    End Sub
    Sub set_BUNEN_KBN(ByVal pVal As String)
        BUNEN_KBN = pVal
    End Sub
    Sub set_JUGYOUINWAKJIDOU_KBN(ByVal pVal As String)
        JUGYOUINWAKJIDOU_KBN = pVal
    End Sub
    Sub set_SHOGAIJI_KBN(ByVal pVal As String)
        SHOGAIJI_KBN = pVal
    End Sub
    Sub set_KOTEISANTEI_SHUBETU(ByVal pVal As String)
        KOTEISANTEI_SHUBETU = pVal
    End Sub
    Sub set_TOKUREI_GAITOU_JIYU(ByVal pVal As String)
        TOKUREI_GAITOU_JIYU = pVal
    End Sub
    Sub set_SEIKYU_MEISAI_KBN(ByVal pVal As String)
        SEIKYU_MEISAI_KBN = pVal
    End Sub
    Sub set_RIYOU_NISSU(ByVal pVal As Long)
        RIYOU_NISSU = pVal
    End Sub
    Sub set_DISABLED_FLG(ByVal pVal As String)
        DISABLED_FLG = pVal
    End Sub
    ''' <summary>
    ''' Storing a time here does not touch UPDATE_TIME or any user field. Callers who track both
    ''' must set both.
    ''' </summary>
    Sub set_CREATE_TIME(ByVal pVal As String)
        CREATE_TIME = pVal
    End Sub
    Sub set_UPDATE_TIME(ByVal pVal As String)
        UPDATE_TIME = pVal
    End Sub
    Sub set_CREATE_USER_ID(ByVal pVal As String)
        CREATE_USER_ID = pVal
    End Sub
    Sub set_CREATE_USER_NAME(ByVal pVal As String)
        CREATE_USER_NAME = pVal
    End Sub
    Sub set_UPDATE_USER_ID(ByVal pVal As String)
        UPDATE_USER_ID = pVal
    End Sub
    Sub set_UPDATE_USER_NAME(ByVal pVal As String)
        UPDATE_USER_NAME = pVal
    End Sub
    Sub set_VERSION(ByVal pVal As String)
        VERSION = pVal
    End Sub
    Sub set_S_VERSION(ByVal pVal As String)
        S_VERSION = pVal
    End Sub
    ''' <summary>
    ''' The YOBI setters work like the others. Whatever they store is written by SQL_Insert to the
    ''' matching YOBI column.
    ''' </summary>
    Sub set_YOBI_01(ByVal pVal As String)
        YOBI_01 = pVal
    End Sub
    Sub set_YOBI_02(ByVal pVal As String)
        YOBI_02 = pVal
    End Sub
    Sub set_YOBI_03(ByVal pVal As String)
        YOBI_03 = pVal
    End Sub
    Sub set_YOBI_04(ByVal pVal As String)
        YOBI_04 = pVal
    End Sub
    Sub set_YOBI_05(ByVal pVal As String)
        YOBI_05 = pVal
    End Sub

    ''' <summary>
    ''' Clear resets all 90 fields by calling the setters, so default values take the same path as
    ''' values set by callers. The constructor depends on it for the starting state, and because it
    ''' is Public it can also be called to reuse one object for a new row.
    ''' </summary>
    Public Sub Clear()
        ' Zeroing the key has no effect on inserts, because SQL_Insert takes the key from the
        ' sequence instead.
        call set_SEIKYUMEISAI_JIDOU_PK(0)
        ' String fields are reset to text rather than Nothing, so after Clear no getter hands
        ' Nothing to strNull in SQL_Insert.
        call set_SHISETSU_NO("")
        call set_SHIKYUTAISYO_DATE("")
        call set_HAN_NO(0)
        call set_NINTEISHO_NO("")
        call set_JIDOU_NO(0)
        call set_RIREKI_NO(0)
        call set_SEIKYUBAITAI_KBN(0)
        call set_SEIKYU_SBT("")
        call set_SEIKYU_DATE("")
        call set_S_SEIKYU_DATE("")
        call set_SHIME_DATE("")
        call set_KAKUTEI_FLG("")
        call set_ER_FLG(0)
        call set_ER_REG_DATE("")
        call set_KAGO_FLG(0)
        call set_KAGO_REGDATE("")
        call set_DEL_FLG(0)
        call set_SEIKYUPRINT_DATE("")
        call set_KYUHUTUCHIPRINT_DATE("")
        call set_KAGOPRINT_DATE("")
        call set_HOGOSYA_NAME("")
        call set_HOGOSYA_KANA_NAME("")
        call set_JIDOU_NAME("")
        call set_JIDOU_KANA_NAME("")
        call set_JIDOU_SEINEN_DATE("")
        call set_CLASS_KBN("")
        call set_NYUSHO_DATE("")
        call set_TAISHO_DATE("")
        call set_NINTEI_KBN("")
        call set_HOIKUHITSUYORYO_KBN("")
        call set_CLASS_NENREI(0)
        call set_NENREI(0)
        call set_NENREI_KBN("")
        call set_HOSOKUKYUHU(0)
        call set_TASHIKEIGENN("")
        call set_GENMENGAKU("")
        call set_FUTAN_KBN("")
        call set_FUTAN_KBN_KUNI("")
        ' The amount fields all return to 0. An object reused after Clear therefore carries no
        ' amounts over from the previous row.
        call set_M_FUTAN_GAKU(0)
        call set_M_FUTANGAKU_SHI(0)
        call set_FUTAN_GAKU(0)
        call set_FUTANGAKU_SHI(0)
        call set_S_FUTAN_GAKU(0)
        call set_KOUTEIKAKAKU_JIDOU(0)
        call set_KYUHUGAKU_JIDOU(0)
        call set_ENCHOUGAKU_JIDOU(0)
        call set_ITIJIGAKU_JIDOU(0)
        call set_JYOSEIGAKU_JIDOU(0)
        call set_SONOTAGAKU_JIDOU(0)
        call set_SEIKYUGOUKEIGAKU_JIDOU(0)
        call set_SEIKYUGOUKEIGAKU_JOSEI_JIDOU(0)
        call set_SUMI_KYUFUHI_JIDOU(0)
        call set_SUMI_JOSEIGAKU_JIDOU(0)
        call set_SUMI_SONOTAGAKU_JIDOU(0)
        call set_SUMI_GOUKEIGAKU_JIDOU(0)
        call set_SUMI_KOUTEIKAKAKU(0)
        call set_SUMI_FUTAN_GAKU(0)
        call set_SUMI_S_FUTAN_GAKU(0)
        call set_SAGAKU_KYUFUHI_JIDOU(0)
        call set_SAGAKU_JOSEIGAKU_JIDOU(0)
        call set_SAGAKU_SONOTAGAKU_JIDOU(0)
        call set_SAGAKU_GOUKEIGAKU_JIDOU(0)
        call set_SAGAKU_KOUTEIKAKAKU(0)
        call set_SAGAKU_FUTAN_GAKU(0)
        call set_SAGAKU_S_FUTAN_GAKU(0)
        call set_M_AZUKARI_KBN("")
        call set_AZUKARI_KBN("")
        call set_AZUKARI_KEI(0)
        call set_BUNEN_KBN("")
        call set_JUGYOUINWAKJIDOU_KBN("")
        call set_SHOGAIJI_KBN("")
        call set_KOTEISANTEI_SHUBETU("")
        call set_TOKUREI_GAITOU_JIYU("")
        call set_SEIKYU_MEISAI_KBN("")
        call set_RIYOU_NISSU(0)
        call set_DISABLED_FLG("")
        ' The time and user fields are cleared like the rest. A caller must set them again after
        ' Clear if the inserted row should carry them.
        call set_CREATE_TIME("")
        call set_UPDATE_TIME("")
        call set_CREATE_USER_ID("")
        call set_CREATE_USER_NAME("")
        call set_UPDATE_USER_ID("")
        call set_UPDATE_USER_NAME("")
        call set_VERSION("")
        call set_S_VERSION("")
        call set_YOBI_01("")
        call set_YOBI_02("")
        call set_YOBI_03("")
        call set_YOBI_04("")
        call set_YOBI_05("")
    End Sub

    ''' <summary>
    ''' SQL_Insert only builds and returns the statement text; it does not open a connection or run
    ''' anything. Its column list and its VALUES list must stay in the same order, 90 entries each,
    ''' so a new column has to be added at the same position in both lists.
    ''' </summary>
    Public Function SQL_Insert() As String

        ' A StringBuilder is used because the statement is assembled from about 180 small appends.
        Dim sb As New System.Text.StringBuilder

        ' Every piece starts with vbCrLf, so the text begins with a line break and each column and
        ' each value sits on its own line. SQL treats these line breaks as whitespace.
        sb.Append ( vbCrLf & "INSERT INTO " )
        sb.Append ( vbCrLf & "T_SEIKYUM_J_M" )
        sb.Append ( vbCrLf & "(" )
        ' The first column is preceded by a space and every later one by a comma. This gives a
        ' comma-separated list with no leading or trailing comma.
        sb.Append ( vbCrLf & " " & "SEIKYUMEISAI_JIDOU_PK" )
        sb.Append ( vbCrLf & "," & "SHISETSU_NO" )
        sb.Append ( vbCrLf & "," & "SHIKYUTAISYO_DATE" )
        sb.Append ( vbCrLf & "," & "HAN_NO" )
        sb.Append ( vbCrLf & "," & "NINTEISHO_NO" )
        sb.Append ( vbCrLf & "," & "JIDOU_NO" )
        sb.Append ( vbCrLf & "," & "RIREKI_NO" )
        sb.Append ( vbCrLf & "," & "SEIKYUBAITAI_KBN" )
        sb.Append ( vbCrLf & "," & "SEIKYU_SBT" )
        sb.Append ( vbCrLf & "," & "SEIKYU_DATE" )
        sb.Append ( vbCrLf & "," & "S_SEIKYU_DATE" )
        sb.Append ( vbCrLf & "," & "SHIME_DATE" )
        sb.Append ( vbCrLf & "," & "KAKUTEI_FLG" )
        sb.Append ( vbCrLf & "," & "ER_FLG" )
        sb.Append ( vbCrLf & "," & "ER_REG_DATE" )
        sb.Append ( vbCrLf & "," & "KAGO_FLG" )
        sb.Append ( vbCrLf & "," & "KAGO_REGDATE" )
        sb.Append ( vbCrLf & "," & "DEL_FLG" )
        sb.Append ( vbCrLf & "," & "SEIKYUPRINT_DATE" )
        sb.Append ( vbCrLf & "," & "KYUHUTUCHIPRINT_DATE" )
        sb.Append ( vbCrLf & "," & "KAGOPRINT_DATE" )
        sb.Append ( vbCrLf & "," & "HOGOSYA_NAME" )
        sb.Append ( vbCrLf & "," & "HOGOSYA_KANA_NAME" )
        sb.Append ( vbCrLf & "," & "JIDOU_NAME" )
        sb.Append ( vbCrLf & "," & "JIDOU_KANA_NAME" )
        sb.Append ( vbCrLf & "," & "JIDOU_SEINEN_DATE" )
        sb.Append ( vbCrLf & "," & "CLASS_KBN" )
        sb.Append ( vbCrLf & "," & "NYUSHO_DATE" )
        sb.Append ( vbCrLf & "," & "TAISHO_DATE" )
        sb.Append ( vbCrLf & "," & "NINTEI_KBN" )
        sb.Append ( vbCrLf & "," & "HOIKUHITSUYORYO_KBN" )
        sb.Append ( vbCrLf & "," & "CLASS_NENREI" )
        sb.Append ( vbCrLf & "," & "NENREI" )
        sb.Append ( vbCrLf & "," & "NENREI_KBN" )
        sb.Append ( vbCrLf & "," & "HOSOKUKYUHU" )
        sb.Append ( vbCrLf & "," & "TASHIKEIGENN" )
        sb.Append ( vbCrLf & "," & "GENMENGAKU" )
        sb.Append ( vbCrLf & "," & "FUTAN_KBN" )
        sb.Append ( vbCrLf & "," & "FUTAN_KBN_KUNI" )
        sb.Append ( vbCrLf & "," & "M_FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "M_FUTANGAKU_SHI" )
        sb.Append ( vbCrLf & "," & "FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "FUTANGAKU_SHI" )
        sb.Append ( vbCrLf & "," & "S_FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "KOUTEIKAKAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "KYUHUGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "ENCHOUGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "ITIJIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "JYOSEIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SONOTAGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SEIKYUGOUKEIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SEIKYUGOUKEIGAKU_JOSEI_JIDOU" )
        sb.Append ( vbCrLf & "," & "SUMI_KYUFUHI_JIDOU" )
        sb.Append ( vbCrLf & "," & "SUMI_JOSEIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SUMI_SONOTAGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SUMI_GOUKEIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SUMI_KOUTEIKAKAKU" )
        sb.Append ( vbCrLf & "," & "SUMI_FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "SUMI_S_FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_KYUFUHI_JIDOU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_JOSEIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_SONOTAGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_GOUKEIGAKU_JIDOU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_KOUTEIKAKAKU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "SAGAKU_S_FUTAN_GAKU" )
        sb.Append ( vbCrLf & "," & "M_AZUKARI_KBN" )
        sb.Append ( vbCrLf & "," & "AZUKARI_KBN" )
        sb.Append ( vbCrLf & "," & "AZUKARI_KEI" )
        sb.Append ( vbCrLf & "," & "BUNEN_KBN" )
        sb.Append ( vbCrLf & "," & "JUGYOUINWAKJIDOU_KBN" )
        sb.Append ( vbCrLf & "," & "SHOGAIJI_KBN" )
        sb.Append ( vbCrLf & "," & "KOTEISANTEI_SHUBETU" )
        sb.Append ( vbCrLf & "," & "TOKUREI_GAITOU_JIYU" )
        sb.Append ( vbCrLf & "," & "SEIKYU_MEISAI_KBN" )
        sb.Append ( vbCrLf & "," & "RIYOU_NISSU" )
        sb.Append ( vbCrLf & "," & "DISABLED_FLG" )
        sb.Append ( vbCrLf & "," & "CREATE_TIME" )
        sb.Append ( vbCrLf & "," & "UPDATE_TIME" )
        sb.Append ( vbCrLf & "," & "CREATE_USER_ID" )
        sb.Append ( vbCrLf & "," & "CREATE_USER_NAME" )
        sb.Append ( vbCrLf & "," & "UPDATE_USER_ID" )
        sb.Append ( vbCrLf & "," & "UPDATE_USER_NAME" )
        sb.Append ( vbCrLf & "," & "VERSION" )
        sb.Append ( vbCrLf & "," & "S_VERSION" )
        sb.Append ( vbCrLf & "," & "YOBI_01" )
        sb.Append ( vbCrLf & "," & "YOBI_02" )
        sb.Append ( vbCrLf & "," & "YOBI_03" )
        sb.Append ( vbCrLf & "," & "YOBI_04" )
        sb.Append ( vbCrLf & "," & "YOBI_05" )
        sb.Append ( vbCrLf & ")" )
        ' From here each value must line up with the column at the same position above. One
        ' missing or extra entry shifts every later value into the wrong column.
        sb.Append ( vbCrLf & "VALUES " )
        sb.Append ( vbCrLf & "(" )
        ' The key is produced by the PostgreSQL nextval function on the named sequence, so the
        ' database assigns a new number for each statement run. The assigned number is not read
        ' back into this object.
        sb.Append ( vbCrLf & " " & "nextval('t_seikyum_j_m_seikyumeisai_jidou_pk_seq')" )
        ' String values are passed through strNull before being appended. Long values are appended
        ' directly, as digits.
        sb.Append ( vbCrLf & "," & strNull( get_SHISETSU_NO() ) )
        sb.Append ( vbCrLf & "," & strNull( get_SHIKYUTAISYO_DATE() ) )
        ' A Long joined with & becomes its decimal digits. For example, HAN_NO = 12 gives the line
        ' ",12", and a value of -500 would give ",-500".
        sb.Append ( vbCrLf & "," & get_HAN_NO() )
        sb.Append ( vbCrLf & "," & strNull( get_NINTEISHO_NO() ) )
        sb.Append ( vbCrLf & "," & get_JIDOU_NO() )
        sb.Append ( vbCrLf & "," & get_RIREKI_NO() )
        sb.Append ( vbCrLf & "," & get_SEIKYUBAITAI_KBN() )
        sb.Append ( vbCrLf & "," & strNull( get_SEIKYU_SBT() ) )
        sb.Append ( vbCrLf & "," & strNull( get_SEIKYU_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_S_SEIKYU_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_SHIME_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_KAKUTEI_FLG() ) )
        ' The three Long flags are written bare, like the other numbers, while KAKUTEI_FLG above
        ' goes through strNull.
        sb.Append ( vbCrLf & "," & get_ER_FLG() )
        sb.Append ( vbCrLf & "," & strNull( get_ER_REG_DATE() ) )
        sb.Append ( vbCrLf & "," & get_KAGO_FLG() )
        sb.Append ( vbCrLf & "," & strNull( get_KAGO_REGDATE() ) )
        sb.Append ( vbCrLf & "," & get_DEL_FLG() )
        sb.Append ( vbCrLf & "," & strNull( get_SEIKYUPRINT_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_KYUHUTUCHIPRINT_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_KAGOPRINT_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_HOGOSYA_NAME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_HOGOSYA_KANA_NAME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_JIDOU_NAME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_JIDOU_KANA_NAME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_JIDOU_SEINEN_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_CLASS_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_NYUSHO_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_TAISHO_DATE() ) )
        sb.Append ( vbCrLf & "," & strNull( get_NINTEI_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_HOIKUHITSUYORYO_KBN() ) )
        sb.Append ( vbCrLf & "," & get_CLASS_NENREI() )
        sb.Append ( vbCrLf & "," & get_NENREI() )
        sb.Append ( vbCrLf & "," & strNull( get_NENREI_KBN() ) )
        ' HOSOKUKYUHU is a String field, so it goes through strNull.
        sb.Append ( vbCrLf & "," & strNull( get_HOSOKUKYUHU() ) )
        sb.Append ( vbCrLf & "," & strNull( get_TASHIKEIGENN() ) )
        ' GENMENGAKU is a String even though it names an amount, so it takes the strNull path, not
        ' the bare-number path.
        sb.Append ( vbCrLf & "," & strNull( get_GENMENGAKU() ) )
        sb.Append ( vbCrLf & "," & strNull( get_FUTAN_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_FUTAN_KBN_KUNI() ) )
        ' From here to SAGAKU_S_FUTAN_GAKU every value is a Long. Each is appended directly, in
        ' the same order as the columns above.
        sb.Append ( vbCrLf & "," & get_M_FUTAN_GAKU() )
        sb.Append ( vbCrLf & "," & get_M_FUTANGAKU_SHI() )
        sb.Append ( vbCrLf & "," & get_FUTAN_GAKU() )
        sb.Append ( vbCrLf & "," & get_FUTANGAKU_SHI() )
        sb.Append ( vbCrLf & "," & get_S_FUTAN_GAKU() )
        sb.Append ( vbCrLf & "," & get_KOUTEIKAKAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_KYUHUGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_ENCHOUGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_ITIJIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_JYOSEIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SONOTAGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SEIKYUGOUKEIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SEIKYUGOUKEIGAKU_JOSEI_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SUMI_KYUFUHI_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SUMI_JOSEIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SUMI_SONOTAGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SUMI_GOUKEIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SUMI_KOUTEIKAKAKU() )
        sb.Append ( vbCrLf & "," & get_SUMI_FUTAN_GAKU() )
        sb.Append ( vbCrLf & "," & get_SUMI_S_FUTAN_GAKU() )
        ' The SAGAKU_ values are written exactly as stored. The statement does not compute them
        ' from the SUMI_ and current columns.
        sb.Append ( vbCrLf & "," & get_SAGAKU_KYUFUHI_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SAGAKU_JOSEIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SAGAKU_SONOTAGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SAGAKU_GOUKEIGAKU_JIDOU() )
        sb.Append ( vbCrLf & "," & get_SAGAKU_KOUTEIKAKAKU() )
        sb.Append ( vbCrLf & "," & get_SAGAKU_FUTAN_GAKU() )
        sb.Append ( vbCrLf & "," & get_SAGAKU_S_FUTAN_GAKU() )
        sb.Append ( vbCrLf & "," & strNull( get_M_AZUKARI_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_AZUKARI_KBN() ) )
        ' AZUKARI_KEI is numeric, so it is appended as digits between two strNull values.
        sb.Append ( vbCrLf & "," & get_AZUKARI_KEI() )
        sb.Append ( vbCrLf & "," & strNull( get_BUNEN_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_JUGYOUINWAKJIDOU_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_SHOGAIJI_KBN() ) )
        sb.Append ( vbCrLf & "," & strNull( get_KOTEISANTEI_SHUBETU() ) )
        sb.Append ( vbCrLf & "," & strNull( get_TOKUREI_GAITOU_JIYU() ) )
        sb.Append ( vbCrLf & "," & strNull( get_SEIKYU_MEISAI_KBN() ) )
        sb.Append ( vbCrLf & "," & get_RIYOU_NISSU() )
        sb.Append ( vbCrLf & "," & strNull( get_DISABLED_FLG() ) )
        ' The time and user values are written as stored. A field left empty after Clear is still
        ' handed to strNull.
        sb.Append ( vbCrLf & "," & strNull( get_CREATE_TIME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_UPDATE_TIME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_CREATE_USER_ID() ) )
        sb.Append ( vbCrLf & "," & strNull( get_CREATE_USER_NAME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_UPDATE_USER_ID() ) )
        sb.Append ( vbCrLf & "," & strNull( get_UPDATE_USER_NAME() ) )
        sb.Append ( vbCrLf & "," & strNull( get_VERSION() ) )
        sb.Append ( vbCrLf & "," & strNull( get_S_VERSION() ) )
        sb.Append ( vbCrLf & "," & strNull( get_YOBI_01() ) )
        sb.Append ( vbCrLf & "," & strNull( get_YOBI_02() ) )
        sb.Append ( vbCrLf & "," & strNull( get_YOBI_03() ) )
        sb.Append ( vbCrLf & "," & strNull( get_YOBI_04() ) )
        sb.Append ( vbCrLf & "," & strNull( get_YOBI_05() ) )
        ' This closes the VALUES list. No statement terminator is added after it.
        sb.Append ( vbCrLf & ")" )

        ' The returned text is built entirely from the current field values. Calling SQL_Insert
        ' again after changing fields gives a new statement without altering the object.
        Return sb.ToString()
    End Function
End Class
