Option Explicit On
Option Strict Off
Imports System.Data.SqlClient
Public Class eoT_SEIKYUM_KIHON
    Implements ICloneable


#Region " DB項目 "
    'クラス内変数定義
    '[table] 請求明細マスタ
    '[id] SEIKYUMEISAI_PK,
    Private SEIKYUMEISAI_PK As Long '---請求明細プライマリーキー
    ''' <summary>
    ''' String columns such as this one go into SQL_Insert through strNull, while Long columns are
    ''' joined in as bare digits. Clear leaves this field as the empty string rather than Nothing.
    ''' </summary>
    Private SHISETSU_NO As String '---施設（世帯）ＩＤ:
    ''' <summary>
    ''' Kept as free text, not as a Date. No setter parses or checks it, so whatever format the
    ''' caller stores is what SQL_Insert hands to strNull.
    ''' </summary>
    Private SHIKYUTAISYO_DATE As String '---支給対象年月:デフォルトは年月の月分 暫定的に”12”で設定
    ''' <summary>
    ''' Long fields like this one end up 0 after Clear, because Clear passes Nothing and VB turns
    ''' Nothing into the default value for a value type.
    ''' </summary>
    Private HAN_NO As Long '---班番号:
    ''' <summary>
    ''' Typed Long, so only numbers can be held here. SQL_Insert writes the number unquoted; for
    ''' example, 2 becomes the literal 2 in the VALUES list.
    ''' </summary>
    Private SEIKYUBAITAI_KBN As Long '---請求媒体区分　N:ＮＣＳ　K:紙請求　
    ''' <summary>
    ''' A Long like the fields around it. It is written into the insert as a plain number and set
    ''' back to 0 by Clear.
    ''' </summary>
    Private SEIKYUSAKI_SICHOSONCD As Long '---請求先情報取得用　主キー　
    Private TIIKI_KBN As Long '---地域区分
    Private RIREKI_NO As Long '---履歴No暫定的に”0”で設定
    ''' <summary>
    ''' Logical-delete marker held as a Long. This class never reads it to filter or skip anything;
    ''' SQL_Insert only copies it into the row, and Clear sets it to 0.
    ''' </summary>
    Private DEL_FLG As Long '---削除フラグ（論理削除）
    ''' <summary>
    ''' A String even though it holds a code, so at insert time it goes through strNull rather than
    ''' being joined as digits.
    ''' </summary>
    Private JIGYOUSHO_SHUBETSU_CD As String '---事業所種別CD
    Private KOURITSU_KBN As String '---公立区分
    ''' <summary>
    ''' The GESSHO, KAISHONISSU and TEIIN groups each hold six Longs, slots 1 to 3 for HON and then
    ''' for BUN. SQL_Insert lists them in that same 1-2-3, HON-then-BUN order, and Clear resets all
    ''' of them to 0.
    ''' </summary>
    Private GESSHO_JIDOU1_HON As Long '---月症状日数1（本給）
    Private GESSHO_JIDOU2_HON As Long '---月症状日数2（本給）
    Private GESSHO_JIDOU3_HON As Long '---月症状日数3（本給）
    Private GESSHO_JIDOU1_BUN As Long '---月症状日数1（分給）
    Private GESSHO_JIDOU2_BUN As Long '---月症状日数2（分給）
    Private GESSHO_JIDOU3_BUN As Long '---月症状日数3（分給）
    Private KAISHONISSU1_HON As Long '---開所日数1（本給）
    Private KAISHONISSU2_HON As Long '---開所日数2（本給）
    Private KAISHONISSU3_HON As Long '---開所日数3（本給）
    Private KAISHONISSU1_BUN As Long '---開所日数1（分給）
    Private KAISHONISSU2_BUN As Long '---開所日数2（分給）
    Private KAISHONISSU3_BUN As Long '---開所日数3（分給）
    ''' <summary>
    ''' These counts are Longs, while the TEIIN_KBN codes just below are Strings. The two groups
    ''' therefore take different paths in SQL_Insert: raw digits here, strNull there.
    ''' </summary>
    Private TEIIN1_HON As Long '---定員1（本給）
    Private TEIIN2_HON As Long '---定員2（本給）
    Private TEIIN3_HON As Long '---定員3（本給）
    Private TEIIN1_BUN As Long '---定員1（分給）
    Private TEIIN2_BUN As Long '---定員2（分給）
    Private TEIIN3_BUN As Long '---定員3（分給）
    ''' <summary>
    ''' These six are Strings, so SQL_Insert passes each through strNull instead of joining raw
    ''' digits as it does for the TEIIN counts above.
    ''' </summary>
    Private TEIIN_KBN1_HON As String '---定員区分1（本給用）
    Private TEIIN_KBN2_HON As String '---定員区分2（本給用）
    Private TEIIN_KBN3_HON As String '---定員区分3（本給用）
    Private TEIIN_KBN1_BUN As String '---定員区分1（分給用）
    Private TEIIN_KBN2_BUN As String '---定員区分2（分給用）
    Private TEIIN_KBN3_BUN As String '---定員区分3（分給用）
    ''' <summary>
    ''' This pair are the only opening-time fields typed String. Clear calls their setters with the
    ''' number 0, which Option Strict Off converts to the text "0", so after Clear they hold "0" and
    ''' not the empty string.
    ''' </summary>
    Private KAISHOTIME_1_WEEKDAY_START As String '---開所時間1(平日)開始
    Private KAISHOTIME_1_WEEKDAY_END As String '---開所時間1(平日)終了
    ''' <summary>
    ''' From here down, every time field is a Long; for example, 830 is held as the number 830.
    ''' SQL_Insert writes it through ToString, which yields only digits and a possible minus sign.
    ''' </summary>
    Private KAISHOTIME_1_MON_START As Long '---開所時間1(月）開始
    Private KAISHOTIME_1_MON_END As Long '---開所時間1(月）終了
    Private KAISHOTIME_1_TUE_START As Long '---開所時間1(火）開始
    Private KAISHOTIME_1_TUE_END As Long '---開所時間1(火）終了
    Private KAISHOTIME_1_WED_START As Long '---開所時間1(水）開始
    Private KAISHOTIME_1_WED_END As Long '---開所時間1(水）終了
    Private KAISHOTIME_1_THU_START As Long '---開所時間1(木）開始
    Private KAISHOTIME_1_THU_END As Long '---開所時間1(木）終了
    Private KAISHOTIME_1_FRI_START As Long '---開所時間1(金）開始
    Private KAISHOTIME_1_FRI_END As Long '---開所時間1(金）終了
    Private KAISHOTIME_1_SUT_START As Long '---開所時間1(土）開始
    Private KAISHOTIME_1_SUT_END As Long '---開所時間1(土）終了
    Private KAISHOTIME_1_SUN_START As Long '---開所時間1(日）開始
    Private KAISHOTIME_1_SUN_END As Long '---開所時間1(日）終了
    ''' <summary>
    ''' The 23 groups (KAISHOTIME, STDTIME, SHORTTIME) each keep one start/end pair for WEEKDAY, SUT
    ''' and SUN, six Longs per group. SQL_Insert lists them in this same order.
    ''' </summary>
    Private KAISHOTIME_23_WEEKDAY_START As Long '---開所時間2/3時間(平日)開始
    Private KAISHOTIME_23_WEEKDAY_END As Long '---開所時間2/3時間(平日)終了
    Private KAISHOTIME_23_SUT_START As Long '---開所時間2/3時間(土）開始
    Private KAISHOTIME_23_SUT_END As Long '---開所時間2/3時間(土）終了
    Private KAISHOTIME_23_SUN_START As Long '---開所時間2/3時間(日）開始
    Private KAISHOTIME_23_SUN_END As Long '---開所時間2/3時間(日）終了
    ''' <summary>
    ''' STDTIME values are stored as set; no member here checks them against the KAISHOTIME values
    ''' above or checks that a start comes before its end.
    ''' </summary>
    Private STDTIME_23_WEEKDAY_START As Long '---基準所要時間2/3(平日)開始
    Private STDTIME_23_WEEKDAY_END As Long '---基準所要時間2/3(平日)終了
    Private STDTIME_23_SUT_START As Long '---基準所要時間2/3(土）開始
    Private STDTIME_23_SUT_END As Long '---基準所要時間2/3(土）終了
    Private STDTIME_23_SUN_START As Long '---基準所要時間2/3(土）開始
    Private STDTIME_23_SUN_END As Long '---基準所要時間2/3(土）終了
    ''' <summary>
    ''' The SHORTTIME pairs follow the same WEEKDAY, SUT, SUN layout as the two groups above and are
    ''' likewise written as unquoted numbers.
    ''' </summary>
    Private SHORTTIME_23_WEEKDAY_START As Long '---短縮時間2/3(平日)開始
    Private SHORTTIME_23_WEEKDAY_END As Long '---短縮時間2/3(平日)終了
    Private SHORTTIME_23_SUT_START As Long '---短縮時間2/3(土）開始
    Private SHORTTIME_23_SUT_END As Long '---短縮時間2/3(土）終了
    Private SHORTTIME_23_SUN_START As Long '---短縮時間2/3(土）開始
    Private SHORTTIME_23_SUN_END As Long '---短縮時間2/3(土）終了
    ''' <summary>
    ''' From here down, the housekeeping columns are all Strings. Clear sets them to the empty
    ''' string and SQL_Insert writes them through strNull.
    ''' </summary>
    Private DISABLED_FLG As String '---有効フラグ
    ''' <summary>
    ''' Nothing in this class stamps the current time or user, so the caller must set this field and
    ''' the user fields before calling SQL_Insert if the row needs them.
    ''' </summary>
    Private CREATE_TIME As String '---作成日時
    Private UPDATE_TIME As String '---最終更新日時
    Private CREATE_USER_ID As String '---作成者ID
    Private CREATE_USER_NAME As String '---作成者名
    Private UPDATE_USER_ID As String '---最終更新者ID
    Private UPDATE_USER_NAME As String '---最終更新者名
    ''' <summary>
    ''' VERSION and S_VERSION are plain Strings stored as given; this class never compares or
    ''' increments them.
    ''' </summary>
    Private VERSION As String '---バージョン
    Private S_VERSION As String '---システムバージョン
    ''' <summary>
    ''' The five YOBI fields are Strings with no length check in their setters, so any text the
    ''' caller stores reaches the insert at full length.
    ''' </summary>
    Private YOBI_01 As String '---予備01:6
    Private YOBI_02 As String '---予備02:6
    Private YOBI_03 As String '---予備03:6
    Private YOBI_04 As String '---予備04:6
    Private YOBI_05 As String '---予備05:6
#End Region


#Region " メソッド・関数 "
    '#######################################################################
    '機能：クラスのクローン作成
    '戻り：Object
    '#######################################################################
    Public Overloads Function Clone() As eoT_SEIKYUM_KIHON
        ' MemberwiseClone copies every field in one step. All fields are Long or String, and .NET
        ' strings are immutable, so changing a field on the copy through a setter never changes
        ' the original. DirectCast cannot fail here, because MemberwiseClone returns an object of
        ' the runtime type of Me.
        Return DirectCast(Me.MemberwiseClone(), eoT_SEIKYUM_KIHON)
    End Function

    '#######################################################################
    '機能：クラスのクローン作成
    '引数：
    '戻り：Object
    '#######################################################################
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        ' Explicit ICloneable implementation. Callers holding the object as ICloneable reach this
        ' private member, which forwards to the typed Clone above, so both paths give the same
        ' shallow copy, here returned as Object.
        Return Clone()
    End Function
#End Region


#Region " プロパティ "
    '#########################################################################
    ' プロパティ  Get
    '#########################################################################

    '---請求明細プライマリーキー
    Public Function get_SEIKYUMEISAI_PK() As Long
        ' Each getter only returns its field and has no side effects, so SQL_Insert can call them
        ' in any order and more than once.
        Return SEIKYUMEISAI_PK
    End Function

    '---施設（世帯）ＩＤ:
    Public Function get_SHISETSU_NO() As String
        ' Can return Nothing if the caller passed Nothing to the setter, since neither the setter
        ' nor the getter substitutes a value. After Clear it returns the empty string.
        Return SHISETSU_NO
    End Function

    '---支給対象年月:デフォルトは年月の月分 暫定的に”12”で設定
    Public Function get_SHIKYUTAISYO_DATE() As String
        Return SHIKYUTAISYO_DATE
    End Function

    '---班番号:
    Public Function get_HAN_NO() As Long
        ' Returns 0 after Clear, as every Long getter does, so a caller cannot tell an explicitly
        ' stored 0 from a value that was never set.
        Return HAN_NO
    End Function

    '---請求媒体区分　N:ＮＣＳ　K:紙請求　
    Public Function get_SEIKYUBAITAI_KBN() As Long
        ' Returned as a Long, so SQL_Insert puts it into the VALUES list as a number without
        ' quotes.
        Return SEIKYUBAITAI_KBN
    End Function

    '---請求先情報取得用　主キー　
    Public Function get_SEIKYUSAKI_SICHOSONCD() As Long
        Return SEIKYUSAKI_SICHOSONCD
    End Function

    '---地域区分
    Public Function get_TIIKI_KBN() As Long
        Return TIIKI_KBN
    End Function

    '---履歴No暫定的に”0”で設定
    Public Function get_RIREKI_NO() As Long
        ' Nothing in this class increments or checks this number; it is 0 after Clear and
        ' otherwise whatever the caller set.
        Return RIREKI_NO
    End Function

    '---削除フラグ（論理削除）
    Public Function get_DEL_FLG() As Long
        ' Read only by SQL_Insert; no member of this class uses it to decide anything.
        Return DEL_FLG
    End Function

    '---事業所種別CD
    Public Function get_JIGYOUSHO_SHUBETSU_CD() As String
        Return JIGYOUSHO_SHUBETSU_CD
    End Function

    '---公立区分
    Public Function get_KOURITSU_KBN() As String
        ' String result, so it reaches the insert through strNull, like the other text columns.
        Return KOURITSU_KBN
    End Function

    '---月症状日数1（本給）
    Public Function get_GESSHO_JIDOU1_HON() As Long
        ' Each of the six GESSHO getters returns its own field; SQL_Insert calls them in 1, 2, 3
        ' order for HON and then for BUN.
        Return GESSHO_JIDOU1_HON
    End Function

    '---月症状日数2（本給）
    Public Function get_GESSHO_JIDOU2_HON() As Long
        Return GESSHO_JIDOU2_HON
    End Function

    '---月症状日数3（本給）
    Public Function get_GESSHO_JIDOU3_HON() As Long
        Return GESSHO_JIDOU3_HON
    End Function

    '---月症状日数1（分給）
    Public Function get_GESSHO_JIDOU1_BUN() As Long
        Return GESSHO_JIDOU1_BUN
    End Function

    '---月症状日数2（分給）
    Public Function get_GESSHO_JIDOU2_BUN() As Long
        Return GESSHO_JIDOU2_BUN
    End Function

    '---月症状日数3（分給）
    Public Function get_GESSHO_JIDOU3_BUN() As Long
        Return GESSHO_JIDOU3_BUN
    End Function

    '---開所日数1（本給）
    Public Function get_KAISHONISSU1_HON() As Long
        ' The opening-day counts are Longs with no range check, so a negative or very large value
        ' is written into the insert as it stands.
        Return KAISHONISSU1_HON
    End Function

    '---開所日数2（本給）
    Public Function get_KAISHONISSU2_HON() As Long
        Return KAISHONISSU2_HON
    End Function

    '---開所日数3（本給）
    Public Function get_KAISHONISSU3_HON() As Long
        Return KAISHONISSU3_HON
    End Function

    '---開所日数1（分給）
    Public Function get_KAISHONISSU1_BUN() As Long
        Return KAISHONISSU1_BUN
    End Function

    '---開所日数2（分給）
    Public Function get_KAISHONISSU2_BUN() As Long
        Return KAISHONISSU2_BUN
    End Function

    '---開所日数3（分給）
    Public Function get_KAISHONISSU3_BUN() As Long
        Return KAISHONISSU3_BUN
    End Function

    '---定員1（本給）
    Public Function get_TEIIN1_HON() As Long
        ' Capacity values come back as Longs and are written unquoted, for example 60 as 60.
        Return TEIIN1_HON
    End Function

    '---定員2（本給）
    Public Function get_TEIIN2_HON() As Long
        Return TEIIN2_HON
    End Function

    '---定員3（本給）
    Public Function get_TEIIN3_HON() As Long
        Return TEIIN3_HON
    End Function

    '---定員1（分給）
    Public Function get_TEIIN1_BUN() As Long
        Return TEIIN1_BUN
    End Function

    '---定員2（分給）
    Public Function get_TEIIN2_BUN() As Long
        Return TEIIN2_BUN
    End Function

    '---定員3（分給）
    Public Function get_TEIIN3_BUN() As Long
        Return TEIIN3_BUN
    End Function

    '---定員区分1（本給用）
    Public Function get_TEIIN_KBN1_HON() As String
        ' String getter, unlike the Long TEIIN getters above, so SQL_Insert wraps its result in
        ' strNull.
        Return TEIIN_KBN1_HON
    End Function

    '---定員区分2（本給用）
    Public Function get_TEIIN_KBN2_HON() As String
        Return TEIIN_KBN2_HON
    End Function

    '---定員区分3（本給用）
    Public Function get_TEIIN_KBN3_HON() As String
        Return TEIIN_KBN3_HON
    End Function

    '---定員区分1（分給用）
    Public Function get_TEIIN_KBN1_BUN() As String
        Return TEIIN_KBN1_BUN
    End Function

    '---定員区分2（分給用）
    Public Function get_TEIIN_KBN2_BUN() As String
        Return TEIIN_KBN2_BUN
    End Function

    '---定員区分3（分給用）
    Public Function get_TEIIN_KBN3_BUN() As String
        Return TEIIN_KBN3_BUN
    End Function

    '---開所時間1(平日)開始
    Public Function get_KAISHOTIME_1_WEEKDAY_START() As String
        ' Returns a String, unlike the neighbouring day-of-week getters that return Long. After
        ' Clear it returns "0".
        Return KAISHOTIME_1_WEEKDAY_START
    End Function

    '---開所時間1(平日)終了
    Public Function get_KAISHOTIME_1_WEEKDAY_END() As String
        ' Paired with the start getter above; both feed strNull in SQL_Insert.
        Return KAISHOTIME_1_WEEKDAY_END
    End Function

    '---開所時間1(月）開始
    Public Function get_KAISHOTIME_1_MON_START() As Long
        ' Long result. SQL_Insert passes its ToString output through Replace(":", ""); a Long's
        ' text holds no colon, so the value goes out unchanged, for example 900 stays 900.
        Return KAISHOTIME_1_MON_START
    End Function

    '---開所時間1(月）終了
    Public Function get_KAISHOTIME_1_MON_END() As Long
        Return KAISHOTIME_1_MON_END
    End Function

    '---開所時間1(火）開始
    Public Function get_KAISHOTIME_1_TUE_START() As Long
        Return KAISHOTIME_1_TUE_START
    End Function

    '---開所時間1(火）終了
    Public Function get_KAISHOTIME_1_TUE_END() As Long
        Return KAISHOTIME_1_TUE_END
    End Function

    '---開所時間1(水）開始
    Public Function get_KAISHOTIME_1_WED_START() As Long
        Return KAISHOTIME_1_WED_START
    End Function

    '---開所時間1(水）終了
    Public Function get_KAISHOTIME_1_WED_END() As Long
        Return KAISHOTIME_1_WED_END
    End Function

    '---開所時間1(木）開始
    Public Function get_KAISHOTIME_1_THU_START() As Long
        Return KAISHOTIME_1_THU_START
    End Function

    '---開所時間1(木）終了
    Public Function get_KAISHOTIME_1_THU_END() As Long
        Return KAISHOTIME_1_THU_END
    End Function

    '---開所時間1(金）開始
    Public Function get_KAISHOTIME_1_FRI_START() As Long
        Return KAISHOTIME_1_FRI_START
    End Function

    '---開所時間1(金）終了
    Public Function get_KAISHOTIME_1_FRI_END() As Long
        Return KAISHOTIME_1_FRI_END
    End Function

    '---開所時間1(土）開始
    Public Function get_KAISHOTIME_1_SUT_START() As Long
        Return KAISHOTIME_1_SUT_START
    End Function

    '---開所時間1(土）終了
    Public Function get_KAISHOTIME_1_SUT_END() As Long
        Return KAISHOTIME_1_SUT_END
    End Function

    '---開所時間1(日）開始
    Public Function get_KAISHOTIME_1_SUN_START() As Long
        Return KAISHOTIME_1_SUN_START
    End Function

    '---開所時間1(日）終了
    Public Function get_KAISHOTIME_1_SUN_END() As Long
        Return KAISHOTIME_1_SUN_END
    End Function

    '---開所時間2/3時間(平日)開始
    Public Function get_KAISHOTIME_23_WEEKDAY_START() As Long
        ' The 23 getters return Longs just like the day-of-week ones and take the same ToString
        ' path in the insert.
        Return KAISHOTIME_23_WEEKDAY_START
    End Function

    '---開所時間2/3時間(平日)終了
    Public Function get_KAISHOTIME_23_WEEKDAY_END() As Long
        Return KAISHOTIME_23_WEEKDAY_END
    End Function

    '---開所時間2/3時間(土）開始
    Public Function get_KAISHOTIME_23_SUT_START() As Long
        Return KAISHOTIME_23_SUT_START
    End Function

    '---開所時間2/3時間(土）終了
    Public Function get_KAISHOTIME_23_SUT_END() As Long
        Return KAISHOTIME_23_SUT_END
    End Function

    '---開所時間2/3時間(日）開始
    Public Function get_KAISHOTIME_23_SUN_START() As Long
        Return KAISHOTIME_23_SUN_START
    End Function

    '---開所時間2/3時間(日）終了
    Public Function get_KAISHOTIME_23_SUN_END() As Long
        Return KAISHOTIME_23_SUN_END
    End Function

    '---基準所要時間2/3(平日)開始
    Public Function get_STDTIME_23_WEEKDAY_START() As Long
        ' STDTIME getters return the stored Long as is; no conversion to hours or minutes happens
        ' anywhere in this class.
        Return STDTIME_23_WEEKDAY_START
    End Function

    '---基準所要時間2/3(平日)終了
    Public Function get_STDTIME_23_WEEKDAY_END() As Long
        Return STDTIME_23_WEEKDAY_END
    End Function

    '---基準所要時間2/3(土）開始
    Public Function get_STDTIME_23_SUT_START() As Long
        Return STDTIME_23_SUT_START
    End Function

    '---基準所要時間2/3(土）終了
    Public Function get_STDTIME_23_SUT_END() As Long
        Return STDTIME_23_SUT_END
    End Function

    '---基準所要時間2/3(土）開始
    Public Function get_STDTIME_23_SUN_START() As Long
        Return STDTIME_23_SUN_START
    End Function

    '---基準所要時間2/3(土）終了
    Public Function get_STDTIME_23_SUN_END() As Long
        Return STDTIME_23_SUN_END
    End Function

    '---短縮時間2/3(平日)開始
    Public Function get_SHORTTIME_23_WEEKDAY_START() As Long
        ' The SHORTTIME getters follow the same pattern as the STDTIME and KAISHOTIME 23 getters
        ' above.
        Return SHORTTIME_23_WEEKDAY_START
    End Function

    '---短縮時間2/3(平日)終了
    Public Function get_SHORTTIME_23_WEEKDAY_END() As Long
        Return SHORTTIME_23_WEEKDAY_END
    End Function

    '---短縮時間2/3(土）開始
    Public Function get_SHORTTIME_23_SUT_START() As Long
        Return SHORTTIME_23_SUT_START
    End Function

    '---短縮時間2/3(土）終了
    Public Function get_SHORTTIME_23_SUT_END() As Long
        Return SHORTTIME_23_SUT_END
    End Function

    '---短縮時間2/3(土）開始
    Public Function get_SHORTTIME_23_SUN_START() As Long
        Return SHORTTIME_23_SUN_START
    End Function

    '---短縮時間2/3(土）終了
    Public Function get_SHORTTIME_23_SUN_END() As Long
        Return SHORTTIME_23_SUN_END
    End Function

    '---有効フラグ
    Public Function get_DISABLED_FLG() As String
        ' String getter; SQL_Insert sends this value through strNull.
        Return DISABLED_FLG
    End Function

    '---作成日時
    Public Function get_CREATE_TIME() As String
        ' Returns the text exactly as stored, with no formatting applied.
        Return CREATE_TIME
    End Function

    '---最終更新日時
    Public Function get_UPDATE_TIME() As String
        Return UPDATE_TIME
    End Function

    '---作成者ID
    Public Function get_CREATE_USER_ID() As String
        Return CREATE_USER_ID
    End Function

    '---作成者名
    Public Function get_CREATE_USER_NAME() As String
        Return CREATE_USER_NAME
    End Function

    '---最終更新者ID
    Public Function get_UPDATE_USER_ID() As String
        Return UPDATE_USER_ID
    End Function

    '---最終更新者名
    Public Function get_UPDATE_USER_NAME() As String
        Return UPDATE_USER_NAME
    End Function

    '---バージョン
    Public Function get_VERSION() As String
        ' Plain text returned as stored.
        Return VERSION
    End Function

    '---システムバージョン
    Public Function get_S_VERSION() As String
        Return S_VERSION
    End Function

    '---予備01:6
    Public Function get_YOBI_01() As String
        ' The YOBI getters return their Strings unchanged; SQL_Insert writes all five in order 01
        ' to 05 as its final values.
        Return YOBI_01
    End Function

    '---予備02:6
    Public Function get_YOBI_02() As String
        Return YOBI_02
    End Function

    '---予備03:6
    Public Function get_YOBI_03() As String
        Return YOBI_03
    End Function

    '---予備04:6
    Public Function get_YOBI_04() As String
        Return YOBI_04
    End Function

    '---予備05:6
    Public Function get_YOBI_05() As String
        Return YOBI_05
    End Function

    '#########################################################################
    ' プロパティ  Set
    '#########################################################################

    '---請求明細プライマリーキー
    Public Sub set_SEIKYUMEISAI_PK(ByVal pVal As Long)
        ' Setters assign without validation or range checks. Any Long, including a negative one,
        ' is stored and later written as is into the INSERT; a value set here never reaches the
        ' insert, since SQL_Insert takes the key from the sequence instead.
        Me.SEIKYUMEISAI_PK = pVal
    End Sub
    '---施設（世帯）ＩＤ:
    Public Sub set_SHISETSU_NO(ByVal pVal As String)
        ' Stores the reference as given, including Nothing or the empty string; this setter treats
        ' the two alike by simply keeping what it gets.
        Me.SHISETSU_NO = pVal
    End Sub
    '---支給対象年月:デフォルトは年月の月分 暫定的に”12”で設定
    Public Sub set_SHIKYUTAISYO_DATE(ByVal pVal As String)
        Me.SHIKYUTAISYO_DATE = pVal
    End Sub
    '---班番号:
    Public Sub set_HAN_NO(ByVal pVal As Long)
        ' Clear calls this with Nothing, which arrives here as 0 because the parameter is a Long.
        Me.HAN_NO = pVal
    End Sub
    '---請求媒体区分　N:ＮＣＳ　K:紙請求　
    Public Sub set_SEIKYUBAITAI_KBN(ByVal pVal As Long)
        Me.SEIKYUBAITAI_KBN = pVal
    End Sub
    '---請求先情報取得用　主キー　
    Public Sub set_SEIKYUSAKI_SICHOSONCD(ByVal pVal As Long)
        Me.SEIKYUSAKI_SICHOSONCD = pVal
    End Sub
    '---地域区分
    Public Sub set_TIIKI_KBN(ByVal pVal As Long)
        Me.TIIKI_KBN = pVal
    End Sub
    '---履歴No暫定的に”0”で設定
    Public Sub set_RIREKI_NO(ByVal pVal As Long)
        Me.RIREKI_NO = pVal
    End Sub
    '---削除フラグ（論理削除）
    Public Sub set_DEL_FLG(ByVal pVal As Long)
        Me.DEL_FLG = pVal
    End Sub
    '---事業所種別CD
    Public Sub set_JIGYOUSHO_SHUBETSU_CD(ByVal pVal As String)
        Me.JIGYOUSHO_SHUBETSU_CD = pVal
    End Sub
    '---公立区分
    Public Sub set_KOURITSU_KBN(ByVal pVal As String)
        Me.KOURITSU_KBN = pVal
    End Sub
    '---月症状日数1（本給）
    Public Sub set_GESSHO_JIDOU1_HON(ByVal pVal As Long)
        ' No member of this class sums or compares the numbered slots; each one is set and read on
        ' its own.
        Me.GESSHO_JIDOU1_HON = pVal
    End Sub
    '---月症状日数2（本給）
    Public Sub set_GESSHO_JIDOU2_HON(ByVal pVal As Long)
        Me.GESSHO_JIDOU2_HON = pVal
    End Sub
    '---月症状日数3（本給）
    Public Sub set_GESSHO_JIDOU3_HON(ByVal pVal As Long)
        Me.GESSHO_JIDOU3_HON = pVal
    End Sub
    '---月症状日数1（分給）
    Public Sub set_GESSHO_JIDOU1_BUN(ByVal pVal As Long)
        Me.GESSHO_JIDOU1_BUN = pVal
    End Sub
    '---月症状日数2（分給）
    Public Sub set_GESSHO_JIDOU2_BUN(ByVal pVal As Long)
        Me.GESSHO_JIDOU2_BUN = pVal
    End Sub
    '---月症状日数3（分給）
    Public Sub set_GESSHO_JIDOU3_BUN(ByVal pVal As Long)
        Me.GESSHO_JIDOU3_BUN = pVal
    End Sub
    '---開所日数1（本給）
    Public Sub set_KAISHONISSU1_HON(ByVal pVal As Long)
        Me.KAISHONISSU1_HON = pVal
    End Sub
    '---開所日数2（本給）
    Public Sub set_KAISHONISSU2_HON(ByVal pVal As Long)
        Me.KAISHONISSU2_HON = pVal
    End Sub
    '---開所日数3（本給）
    Public Sub set_KAISHONISSU3_HON(ByVal pVal As Long)
        Me.KAISHONISSU3_HON = pVal
    End Sub
    '---開所日数1（分給）
    Public Sub set_KAISHONISSU1_BUN(ByVal pVal As Long)
        Me.KAISHONISSU1_BUN = pVal
    End Sub
    '---開所日数2（分給）
    Public Sub set_KAISHONISSU2_BUN(ByVal pVal As Long)
        Me.KAISHONISSU2_BUN = pVal
    End Sub
    '---開所日数3（分給）
    Public Sub set_KAISHONISSU3_BUN(ByVal pVal As Long)
        Me.KAISHONISSU3_BUN = pVal
    End Sub
    '---定員1（本給）
    Public Sub set_TEIIN1_HON(ByVal pVal As Long)
        ' Accepts any Long; nothing ties the TEIIN values to the TEIIN_KBN codes.
        Me.TEIIN1_HON = pVal
    End Sub
    '---定員2（本給）
    Public Sub set_TEIIN2_HON(ByVal pVal As Long)
        Me.TEIIN2_HON = pVal
    End Sub
    '---定員3（本給）
    Public Sub set_TEIIN3_HON(ByVal pVal As Long)
        Me.TEIIN3_HON = pVal
    End Sub
    '---定員1（分給）
    Public Sub set_TEIIN1_BUN(ByVal pVal As Long)
        Me.TEIIN1_BUN = pVal
    End Sub
    '---定員2（分給）
    Public Sub set_TEIIN2_BUN(ByVal pVal As Long)
        Me.TEIIN2_BUN = pVal
    End Sub
    '---定員3（分給）
    Public Sub set_TEIIN3_BUN(ByVal pVal As Long)
        Me.TEIIN3_BUN = pVal
    End Sub
    '---定員区分1（本給用）
    Public Sub set_TEIIN_KBN1_HON(ByVal pVal As String)
        ' String setter; Clear passes "" here, unlike the two weekday opening-time setters, which
        ' receive 0.
        Me.TEIIN_KBN1_HON = pVal
    End Sub
    '---定員区分2（本給用）
    Public Sub set_TEIIN_KBN2_HON(ByVal pVal As String)
        Me.TEIIN_KBN2_HON = pVal
    End Sub
    '---定員区分3（本給用）
    Public Sub set_TEIIN_KBN3_HON(ByVal pVal As String)
        Me.TEIIN_KBN3_HON = pVal
    End Sub
    '---定員区分1（分給用）
    Public Sub set_TEIIN_KBN1_BUN(ByVal pVal As String)
        Me.TEIIN_KBN1_BUN = pVal
    End Sub
    '---定員区分2（分給用）
    Public Sub set_TEIIN_KBN2_BUN(ByVal pVal As String)
        Me.TEIIN_KBN2_BUN = pVal
    End Sub
    '---定員区分3（分給用）
    Public Sub set_TEIIN_KBN3_BUN(ByVal pVal As String)
        Me.TEIIN_KBN3_BUN = pVal
    End Sub
    '---開所時間1(平日)開始
    Public Sub set_KAISHOTIME_1_WEEKDAY_START(ByVal pVal As String)
        ' Takes a String. Clear calls it with the Integer 0, which compiles only because Option
        ' Strict is Off, and stores "0".
        Me.KAISHOTIME_1_WEEKDAY_START = pVal
    End Sub
    '---開所時間1(平日)終了
    Public Sub set_KAISHOTIME_1_WEEKDAY_END(ByVal pVal As String)
        Me.KAISHOTIME_1_WEEKDAY_END = pVal
    End Sub
    '---開所時間1(月）開始
    Public Sub set_KAISHOTIME_1_MON_START(ByVal pVal As Long)
        ' Long setter; Clear passes Nothing, giving 0, so a freshly cleared object sends 0 for
        ' every day-of-week time.
        Me.KAISHOTIME_1_MON_START = pVal
    End Sub
    '---開所時間1(月）終了
    Public Sub set_KAISHOTIME_1_MON_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_MON_END = pVal
    End Sub
    '---開所時間1(火）開始
    Public Sub set_KAISHOTIME_1_TUE_START(ByVal pVal As Long)
        Me.KAISHOTIME_1_TUE_START = pVal
    End Sub
    '---開所時間1(火）終了
    Public Sub set_KAISHOTIME_1_TUE_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_TUE_END = pVal
    End Sub
    '---開所時間1(水）開始
    Public Sub set_KAISHOTIME_1_WED_START(ByVal pVal As Long)
        Me.KAISHOTIME_1_WED_START = pVal
    End Sub
    '---開所時間1(水）終了
    Public Sub set_KAISHOTIME_1_WED_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_WED_END = pVal
    End Sub
    '---開所時間1(木）開始
    Public Sub set_KAISHOTIME_1_THU_START(ByVal pVal As Long)
        Me.KAISHOTIME_1_THU_START = pVal
    End Sub
    '---開所時間1(木）終了
    Public Sub set_KAISHOTIME_1_THU_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_THU_END = pVal
    End Sub
    '---開所時間1(金）開始
    Public Sub set_KAISHOTIME_1_FRI_START(ByVal pVal As Long)
        Me.KAISHOTIME_1_FRI_START = pVal
    End Sub
    '---開所時間1(金）終了
    Public Sub set_KAISHOTIME_1_FRI_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_FRI_END = pVal
    End Sub
    '---開所時間1(土）開始
    Public Sub set_KAISHOTIME_1_SUT_START(ByVal pVal As Long)
        Me.KAISHOTIME_1_SUT_START = pVal
    End Sub
    '---開所時間1(土）終了
    Public Sub set_KAISHOTIME_1_SUT_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_SUT_END = pVal
    End Sub
    '---開所時間1(日）開始
    Public Sub set_KAISHOTIME_1_SUN_START(ByVal pVal As Long)
        Me.KAISHOTIME_1_SUN_START = pVal
    End Sub
    '---開所時間1(日）終了
    Public Sub set_KAISHOTIME_1_SUN_END(ByVal pVal As Long)
        Me.KAISHOTIME_1_SUN_END = pVal
    End Sub
    '---開所時間2/3時間(平日)開始
    Public Sub set_KAISHOTIME_23_WEEKDAY_START(ByVal pVal As Long)
        ' The 23 time setters store the Long as given; no member here checks start against end.
        Me.KAISHOTIME_23_WEEKDAY_START = pVal
    End Sub
    '---開所時間2/3時間(平日)終了
    Public Sub set_KAISHOTIME_23_WEEKDAY_END(ByVal pVal As Long)
        Me.KAISHOTIME_23_WEEKDAY_END = pVal
    End Sub
    '---開所時間2/3時間(土）開始
    Public Sub set_KAISHOTIME_23_SUT_START(ByVal pVal As Long)
        Me.KAISHOTIME_23_SUT_START = pVal
    End Sub
    '---開所時間2/3時間(土）終了
    Public Sub set_KAISHOTIME_23_SUT_END(ByVal pVal As Long)
        Me.KAISHOTIME_23_SUT_END = pVal
    End Sub
    '---開所時間2/3時間(日）開始
    Public Sub set_KAISHOTIME_23_SUN_START(ByVal pVal As Long)
        Me.KAISHOTIME_23_SUN_START = pVal
    End Sub
    '---開所時間2/3時間(日）終了
    Public Sub set_KAISHOTIME_23_SUN_END(ByVal pVal As Long)
        Me.KAISHOTIME_23_SUN_END = pVal
    End Sub
    '---基準所要時間2/3(平日)開始
    Public Sub set_STDTIME_23_WEEKDAY_START(ByVal pVal As Long)
        ' Same plain assignment as the KAISHOTIME 23 setters above.
        Me.STDTIME_23_WEEKDAY_START = pVal
    End Sub
    '---基準所要時間2/3(平日)終了
    Public Sub set_STDTIME_23_WEEKDAY_END(ByVal pVal As Long)
        Me.STDTIME_23_WEEKDAY_END = pVal
    End Sub
    '---基準所要時間2/3(土）開始
    Public Sub set_STDTIME_23_SUT_START(ByVal pVal As Long)
        Me.STDTIME_23_SUT_START = pVal
    End Sub
    '---基準所要時間2/3(土）終了
    Public Sub set_STDTIME_23_SUT_END(ByVal pVal As Long)
        Me.STDTIME_23_SUT_END = pVal
    End Sub
    '---基準所要時間2/3(土）開始
    Public Sub set_STDTIME_23_SUN_START(ByVal pVal As Long)
        Me.STDTIME_23_SUN_START = pVal
    End Sub
    '---基準所要時間2/3(土）終了
    Public Sub set_STDTIME_23_SUN_END(ByVal pVal As Long)
        Me.STDTIME_23_SUN_END = pVal
    End Sub
    '---短縮時間2/3(平日)開始
    Public Sub set_SHORTTIME_23_WEEKDAY_START(ByVal pVal As Long)
        ' Same plain assignment; SHORTTIME values are independent of the STDTIME ones in this
        ' class.
        Me.SHORTTIME_23_WEEKDAY_START = pVal
    End Sub
    '---短縮時間2/3(平日)終了
    Public Sub set_SHORTTIME_23_WEEKDAY_END(ByVal pVal As Long)
        Me.SHORTTIME_23_WEEKDAY_END = pVal
    End Sub
    '---短縮時間2/3(土）開始
    Public Sub set_SHORTTIME_23_SUT_START(ByVal pVal As Long)
        Me.SHORTTIME_23_SUT_START = pVal
    End Sub
    '---短縮時間2/3(土）終了
    Public Sub set_SHORTTIME_23_SUT_END(ByVal pVal As Long)
        Me.SHORTTIME_23_SUT_END = pVal
    End Sub
    '---短縮時間2/3(土）開始
    Public Sub set_SHORTTIME_23_SUN_START(ByVal pVal As Long)
        Me.SHORTTIME_23_SUN_START = pVal
    End Sub
    '---短縮時間2/3(土）終了
    Public Sub set_SHORTTIME_23_SUN_END(ByVal pVal As Long)
        Me.SHORTTIME_23_SUN_END = pVal
    End Sub
    '---有効フラグ
    Public Sub set_DISABLED_FLG(ByVal pVal As String)
        ' Stored as given; this class never reads the flag, only copies it into the insert.
        Me.DISABLED_FLG = pVal
    End Sub
    '---作成日時
    Public Sub set_CREATE_TIME(ByVal pVal As String)
        ' Plain text with no format applied here, so the caller decides which date-time format
        ' reaches strNull.
        Me.CREATE_TIME = pVal
    End Sub
    '---最終更新日時
    Public Sub set_UPDATE_TIME(ByVal pVal As String)

        Me.UPDATE_TIME = pVal
    End Sub
    '---作成者ID
    Public Sub set_CREATE_USER_ID(ByVal pVal As String)
        ' The user fields are set only through these setters; neither the constructor nor Clear
        ' fills in a current user.
        Me.CREATE_USER_ID = pVal
    End Sub
    '---作成者名
    Public Sub set_CREATE_USER_NAME(ByVal pVal As String)
        Me.CREATE_USER_NAME = pVal
    End Sub
    '---最終更新者ID
    Public Sub set_UPDATE_USER_ID(ByVal pVal As String)
        Me.UPDATE_USER_ID = pVal
    End Sub
    '---最終更新者名
    Public Sub set_UPDATE_USER_NAME(ByVal pVal As String)
        Me.UPDATE_USER_NAME = pVal
    End Sub
    '---バージョン
    Public Sub set_VERSION(ByVal pVal As String)
        ' Stored as given; SQL_Insert writes it through strNull with the other text columns.
        Me.VERSION = pVal
    End Sub
    '---システムバージョン
    Public Sub set_S_VERSION(ByVal pVal As String)
        Me.S_VERSION = pVal
    End Sub
    '---予備01:6
    Public Sub set_YOBI_01(ByVal pVal As String)
        ' The YOBI setters keep whatever String they receive, including Nothing.
        Me.YOBI_01 = pVal
    End Sub
    '---予備02:6
    Public Sub set_YOBI_02(ByVal pVal As String)
        Me.YOBI_02 = pVal
    End Sub
    '---予備03:6
    Public Sub set_YOBI_03(ByVal pVal As String)
        Me.YOBI_03 = pVal
    End Sub
    '---予備04:6
    Public Sub set_YOBI_04(ByVal pVal As String)
        Me.YOBI_04 = pVal
    End Sub
    '---予備05:6
    Public Sub set_YOBI_05(ByVal pVal As String)
        Me.YOBI_05 = pVal
    End Sub

#End Region


    ''' <summary>
    ''' Running Clear from the constructor gives every String field a value instead of Nothing and
    ''' every Long the value 0, so SQL_Insert on a fresh object has a value for each column.
    ''' </summary>
    Public Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' Resets the object for reuse. Long fields get Nothing (converted to 0), and String fields get
    ''' "", except the two weekday opening-time Strings, which receive 0 and hold "0". Clear goes
    ''' through the setters rather than the fields directly, and it also resets SEIKYUMEISAI_PK,
    ''' which SQL_Insert ignores anyway.
    ''' </summary>
    Public Sub Clear()

        '---請求明細プライマリーキー
        set_SEIKYUMEISAI_PK(Nothing)
        '---施設（世帯）ＩＤ:
        set_SHISETSU_NO("")
        '---支給対象年月:デフォルトは年月の月分 暫定的に”12”で設定
        set_SHIKYUTAISYO_DATE("")
        '---班番号:
        set_HAN_NO(Nothing)
        '---請求媒体区分　N:ＮＣＳ　K:紙請求　
        set_SEIKYUBAITAI_KBN(Nothing)
        '---請求先情報取得用　主キー　
        set_SEIKYUSAKI_SICHOSONCD(Nothing)
        '---地域区分
        set_TIIKI_KBN(Nothing)
        '---履歴No暫定的に”0”で設定
        set_RIREKI_NO(Nothing)
        '---削除フラグ（論理削除）
        set_DEL_FLG(Nothing)
        '---事業所種別CD
        set_JIGYOUSHO_SHUBETSU_CD("")
        '---公立区分
        set_KOURITSU_KBN("")
        '---月症状日数1（本給）
        set_GESSHO_JIDOU1_HON(Nothing)
        '---月症状日数2（本給）
        set_GESSHO_JIDOU2_HON(Nothing)
        '---月症状日数3（本給）
        set_GESSHO_JIDOU3_HON(Nothing)
        '---月症状日数1（分給）
        set_GESSHO_JIDOU1_BUN(Nothing)
        '---月症状日数2（分給）
        set_GESSHO_JIDOU2_BUN(Nothing)
        '---月症状日数3（分給）
        set_GESSHO_JIDOU3_BUN(Nothing)
        '---開所日数1（本給）
        set_KAISHONISSU1_HON(Nothing)
        '---開所日数2（本給）
        set_KAISHONISSU2_HON(Nothing)
        '---開所日数3（本給）
        set_KAISHONISSU3_HON(Nothing)
        '---開所日数1（分給）
        set_KAISHONISSU1_BUN(Nothing)
        '---開所日数2（分給）
        set_KAISHONISSU2_BUN(Nothing)
        '---開所日数3（分給）
        set_KAISHONISSU3_BUN(Nothing)
        '---定員1（本給）
        set_TEIIN1_HON(Nothing)
        '---定員2（本給）
        set_TEIIN2_HON(Nothing)
        '---定員3（本給）
        set_TEIIN3_HON(Nothing)
        '---定員1（分給）
        set_TEIIN1_BUN(Nothing)
        '---定員2（分給）
        set_TEIIN2_BUN(Nothing)
        '---定員3（分給）
        set_TEIIN3_BUN(Nothing)
        '---定員区分1（本給用）
        set_TEIIN_KBN1_HON("")
        '---定員区分2（本給用）
        set_TEIIN_KBN2_HON("")
        '---定員区分3（本給用）
        set_TEIIN_KBN3_HON("")
        '---定員区分1（分給用）
        set_TEIIN_KBN1_BUN("")
        '---定員区分2（分給用）
        set_TEIIN_KBN2_BUN("")
        '---定員区分3（分給用）
        set_TEIIN_KBN3_BUN("")
        '---開所時間1(平日)開始
        set_KAISHOTIME_1_WEEKDAY_START(0)
        '---開所時間1(平日)終了
        set_KAISHOTIME_1_WEEKDAY_END(0)
        '---開所時間1(月）開始
        set_KAISHOTIME_1_MON_START(Nothing)
        '---開所時間1(月）終了
        set_KAISHOTIME_1_MON_END(Nothing)
        '---開所時間1(火）開始
        set_KAISHOTIME_1_TUE_START(Nothing)
        '---開所時間1(火）終了
        set_KAISHOTIME_1_TUE_END(Nothing)
        '---開所時間1(水）開始
        set_KAISHOTIME_1_WED_START(Nothing)
        '---開所時間1(水）終了
        set_KAISHOTIME_1_WED_END(Nothing)
        '---開所時間1(木）開始
        set_KAISHOTIME_1_THU_START(Nothing)
        '---開所時間1(木）終了
        set_KAISHOTIME_1_THU_END(Nothing)
        '---開所時間1(金）開始
        set_KAISHOTIME_1_FRI_START(Nothing)
        '---開所時間1(金）終了
        set_KAISHOTIME_1_FRI_END(Nothing)
        '---開所時間1(土）開始
        set_KAISHOTIME_1_SUT_START(Nothing)
        '---開所時間1(土）終了
        set_KAISHOTIME_1_SUT_END(Nothing)
        '---開所時間1(日）開始
        set_KAISHOTIME_1_SUN_START(Nothing)
        '---開所時間1(日）終了
        set_KAISHOTIME_1_SUN_END(Nothing)
        '---開所時間2/3時間(平日)開始
        set_KAISHOTIME_23_WEEKDAY_START(Nothing)
        '---開所時間2/3時間(平日)終了
        set_KAISHOTIME_23_WEEKDAY_END(Nothing)
        '---開所時間2/3時間(土）開始
        set_KAISHOTIME_23_SUT_START(Nothing)
        '---開所時間2/3時間(土）終了
        set_KAISHOTIME_23_SUT_END(Nothing)
        '---開所時間2/3時間(日）開始
        set_KAISHOTIME_23_SUN_START(Nothing)
        '---開所時間2/3時間(日）終了
        set_KAISHOTIME_23_SUN_END(Nothing)
        '---基準所要時間2/3(平日)開始
        set_STDTIME_23_WEEKDAY_START(Nothing)
        '---基準所要時間2/3(平日)終了
        set_STDTIME_23_WEEKDAY_END(Nothing)
        '---基準所要時間2/3(土）開始
        set_STDTIME_23_SUT_START(Nothing)
        '---基準所要時間2/3(土）終了
        set_STDTIME_23_SUT_END(Nothing)
        '---基準所要時間2/3(土）開始
        set_STDTIME_23_SUN_START(Nothing)
        '---基準所要時間2/3(土）終了
        set_STDTIME_23_SUN_END(Nothing)
        '---短縮時間2/3(平日)開始
        set_SHORTTIME_23_WEEKDAY_START(Nothing)
        '---短縮時間2/3(平日)終了
        set_SHORTTIME_23_WEEKDAY_END(Nothing)
        '---短縮時間2/3(土）開始
        set_SHORTTIME_23_SUT_START(Nothing)
        '---短縮時間2/3(土）終了
        set_SHORTTIME_23_SUT_END(Nothing)
        '---短縮時間2/3(土）開始
        set_SHORTTIME_23_SUN_START(Nothing)
        '---短縮時間2/3(土）終了
        set_SHORTTIME_23_SUN_END(Nothing)
        '---有効フラグ
        set_DISABLED_FLG("")
        '---作成日時
        set_CREATE_TIME("")
        '---最終更新日時
        set_UPDATE_TIME("")
        '---作成者ID
        set_CREATE_USER_ID("")
        '---作成者名
        set_CREATE_USER_NAME("")
        '---最終更新者ID
        set_UPDATE_USER_ID("")
        '---最終更新者名
        set_UPDATE_USER_NAME("")
        '---バージョン
        set_VERSION("")
        '---システムバージョン
        set_S_VERSION("")
        '---予備01:6
        set_YOBI_01("")
        '---予備02:6
        set_YOBI_02("")
        '---予備03:6
        set_YOBI_03("")
        '---予備04:6
        set_YOBI_04("")
        '---予備05:6
        set_YOBI_05("")
    End Sub

    'Insert
    '#######################################################################
    '機能：T_SEIKYUM_KIHON Insert
    '
    '戻り：String
    '#######################################################################
    Public Function SQL_Insert() As String
        ' The whole statement is built as one string by appending fragments; values are placed
        ' into the SQL text itself rather than bound as parameters.
        Dim sb As New System.Text.StringBuilder()
        ' Every fragment starts with vbCrLf, so the returned text begins with a line break and
        ' puts each column and value on its own line, which SQL treats as whitespace.
        sb.Append(vbCrLf & "INSERT INTO ")
        '-------------------------------------------------------------------------------
        ' ＴＢＬ：T_SEIKYUM_KIHON
        ' カラム：全項目
        '-------------------------------------------------------------------------------
        sb.Append(vbCrLf & "T_SEIKYUM_KIHON")
        ' The column list and the VALUES list are matched only by position: 83 column names here
        ' and 83 value expressions below, in the same order. Adding, removing or reordering a
        ' column means changing both lists at the same spot; otherwise values shift into the wrong
        ' columns.
        sb.Append(vbCrLf & "(")
        ' Listed among the columns even though its value comes from the sequence below, not from
        ' the SEIKYUMEISAI_PK field.
        sb.Append(vbCrLf & "SEIKYUMEISAI_PK")
        ' Every column after the first starts with a comma, so the first entry must stay the only
        ' one without a leading comma.
        sb.Append(vbCrLf & ",SHISETSU_NO")    ' 施設（世帯）ＩＤ:
        sb.Append(vbCrLf & ",SHIKYUTAISYO_DATE")    ' 支給対象年月:デフォルトは年月の月分 暫定的に”12”で設定
        ' Long columns such as this one are given unquoted values in the VALUES list.
        sb.Append(vbCrLf & ",HAN_NO")    ' 班番号:
        sb.Append(vbCrLf & ",SEIKYUBAITAI_KBN")    ' 請求媒体区分　Ｎ:ＮＣＳ　Ｋ:紙請求　
        sb.Append(vbCrLf & ",SEIKYUSAKI_SICHOSONCD")    ' 請求先情報取得用　主キー　
        sb.Append(vbCrLf & ",TIIKI_KBN")    ' 地域区分
        sb.Append(vbCrLf & ",RIREKI_NO")    ' 履歴No暫定的に”0”で設定
        sb.Append(vbCrLf & ",DEL_FLG")    ' 削除フラグ（論理削除）
        sb.Append(vbCrLf & ",JIGYOUSHO_SHUBETSU_CD")    ' 事業所種別ＣＤ
        sb.Append(vbCrLf & ",KOURITSU_KBN")    ' 公立区分
        ' These six are matched by position with the six GESSHO values below, in 1, 2, 3 HON and
        ' then BUN order.
        sb.Append(vbCrLf & ",GESSHO_JIDOU1_HON")    ' 月症状日数1（本給）
        sb.Append(vbCrLf & ",GESSHO_JIDOU2_HON")    ' 月症状日数2（本給）
        sb.Append(vbCrLf & ",GESSHO_JIDOU3_HON")    ' 月症状日数3（本給）
        sb.Append(vbCrLf & ",GESSHO_JIDOU1_BUN")    ' 月症状日数1（分給）
        sb.Append(vbCrLf & ",GESSHO_JIDOU2_BUN")    ' 月症状日数2（分給）
        sb.Append(vbCrLf & ",GESSHO_JIDOU3_BUN")    ' 月症状日数3（分給）
        sb.Append(vbCrLf & ",KAISHONISSU1_HON")    ' 開所日数1（本給）
        sb.Append(vbCrLf & ",KAISHONISSU2_HON")    ' 開所日数2（本給）
        sb.Append(vbCrLf & ",KAISHONISSU3_HON")    ' 開所日数3（本給）
        sb.Append(vbCrLf & ",KAISHONISSU1_BUN")    ' 開所日数1（分給）
        sb.Append(vbCrLf & ",KAISHONISSU2_BUN")    ' 開所日数2（分給）
        sb.Append(vbCrLf & ",KAISHONISSU3_BUN")    ' 開所日数3（分給）
        sb.Append(vbCrLf & ",TEIIN1_HON")    ' 定員1（本給）
        sb.Append(vbCrLf & ",TEIIN2_HON")    ' 定員2（本給）
        sb.Append(vbCrLf & ",TEIIN3_HON")    ' 定員3（本給）
        sb.Append(vbCrLf & ",TEIIN1_BUN")    ' 定員1（分給）
        sb.Append(vbCrLf & ",TEIIN2_BUN")    ' 定員2（分給）
        sb.Append(vbCrLf & ",TEIIN3_BUN")    ' 定員3（分給）
        ' The TEIIN_KBN columns take String values, so their matching values below go through
        ' strNull.
        sb.Append(vbCrLf & ",TEIIN_KBN1_HON")    ' 定員区分1（本給用）
        sb.Append(vbCrLf & ",TEIIN_KBN2_HON")    ' 定員区分2（本給用）
        sb.Append(vbCrLf & ",TEIIN_KBN3_HON")    ' 定員区分3（本給用）
        sb.Append(vbCrLf & ",TEIIN_KBN1_BUN")    ' 定員区分1（分給用）
        sb.Append(vbCrLf & ",TEIIN_KBN2_BUN")    ' 定員区分2（分給用）
        sb.Append(vbCrLf & ",TEIIN_KBN3_BUN")    ' 定員区分3（分給用）
        ' These two opening-time columns are fed from String fields and so go through strNull,
        ' whereas the day-by-day columns that follow are fed from Long fields.
        sb.Append(vbCrLf & ",KAISHOTIME_1_WEEKDAY_START")    ' 開所時間1(平日)開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_WEEKDAY_END")    ' 開所時間1(平日)終了
        ' From this column through SHORTTIME_23_SUN_END, each value below is a Long turned into
        ' digits by ToString.
        sb.Append(vbCrLf & ",KAISHOTIME_1_MON_START")    ' 開所時間1(月）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_MON_END")    ' 開所時間1(月）終了
        sb.Append(vbCrLf & ",KAISHOTIME_1_TUE_START")    ' 開所時間1(火）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_TUE_END")    ' 開所時間1(火）終了
        sb.Append(vbCrLf & ",KAISHOTIME_1_WED_START")    ' 開所時間1(水）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_WED_END")    ' 開所時間1(水）終了
        sb.Append(vbCrLf & ",KAISHOTIME_1_THU_START")    ' 開所時間1(木）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_THU_END")    ' 開所時間1(木）終了
        sb.Append(vbCrLf & ",KAISHOTIME_1_FRI_START")    ' 開所時間1(金）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_FRI_END")    ' 開所時間1(金）終了
        sb.Append(vbCrLf & ",KAISHOTIME_1_SUT_START")    ' 開所時間1(土）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_SUT_END")    ' 開所時間1(土）終了
        sb.Append(vbCrLf & ",KAISHOTIME_1_SUN_START")    ' 開所時間1(日）開始
        sb.Append(vbCrLf & ",KAISHOTIME_1_SUN_END")    ' 開所時間1(日）終了
        sb.Append(vbCrLf & ",KAISHOTIME_23_WEEKDAY_START")    ' 開所時間2/3時間(平日)開始
        sb.Append(vbCrLf & ",KAISHOTIME_23_WEEKDAY_END")    ' 開所時間2/3時間(平日)終了
        sb.Append(vbCrLf & ",KAISHOTIME_23_SUT_START")    ' 開所時間2/3時間(土）開始
        sb.Append(vbCrLf & ",KAISHOTIME_23_SUT_END")    ' 開所時間2/3時間(土）終了
        sb.Append(vbCrLf & ",KAISHOTIME_23_SUN_START")    ' 開所時間2/3時間(日）開始
        sb.Append(vbCrLf & ",KAISHOTIME_23_SUN_END")    ' 開所時間2/3時間(日）終了
        ' The STDTIME and SHORTTIME columns keep the WEEKDAY, SUT, SUN order used by their fields
        ' and getters.
        sb.Append(vbCrLf & ",STDTIME_23_WEEKDAY_START")    ' 基準所要時間2/3(平日)開始
        sb.Append(vbCrLf & ",STDTIME_23_WEEKDAY_END")    ' 基準所要時間2/3(平日)終了
        sb.Append(vbCrLf & ",STDTIME_23_SUT_START")    ' 基準所要時間2/3(土）開始
        sb.Append(vbCrLf & ",STDTIME_23_SUT_END")    ' 基準所要時間2/3(土）終了
        sb.Append(vbCrLf & ",STDTIME_23_SUN_START")    ' 基準所要時間2/3(土）開始
        sb.Append(vbCrLf & ",STDTIME_23_SUN_END")    ' 基準所要時間2/3(土）終了
        sb.Append(vbCrLf & ",SHORTTIME_23_WEEKDAY_START")    ' 短縮時間2/3(平日)開始
        sb.Append(vbCrLf & ",SHORTTIME_23_WEEKDAY_END")    ' 短縮時間2/3(平日)終了
        sb.Append(vbCrLf & ",SHORTTIME_23_SUT_START")    ' 短縮時間2/3(土）開始
        sb.Append(vbCrLf & ",SHORTTIME_23_SUT_END")    ' 短縮時間2/3(土）終了
        sb.Append(vbCrLf & ",SHORTTIME_23_SUN_START")    ' 短縮時間2/3(土）開始
        sb.Append(vbCrLf & ",SHORTTIME_23_SUN_END")    ' 短縮時間2/3(土）終了
        ' The housekeeping columns come last before YOBI; their values are used as the caller set
        ' them, and nothing here stamps a time or user.
        sb.Append(vbCrLf & ",DISABLED_FLG")    ' 有効フラグ
        sb.Append(vbCrLf & ",CREATE_TIME")    ' 作成日時
        sb.Append(vbCrLf & ",UPDATE_TIME")    ' 最終更新日時
        sb.Append(vbCrLf & ",CREATE_USER_ID")    ' 作成者ID
        sb.Append(vbCrLf & ",CREATE_USER_NAME")    ' 作成者名
        sb.Append(vbCrLf & ",UPDATE_USER_ID")    ' 最終更新者ID
        sb.Append(vbCrLf & ",UPDATE_USER_NAME")    ' 最終更新者名
        ' VERSION and S_VERSION take String values through strNull like the other text columns.
        sb.Append(vbCrLf & ",VERSION")    ' バージョン
        sb.Append(vbCrLf & ",S_VERSION")    ' システムバージョン
        sb.Append(vbCrLf & ",YOBI_01")    ' 予備01:6
        sb.Append(vbCrLf & ",YOBI_02")    ' 予備02:6
        sb.Append(vbCrLf & ",YOBI_03")    ' 予備03:6
        sb.Append(vbCrLf & ",YOBI_04")    ' 予備04:6
        sb.Append(vbCrLf & ",YOBI_05")    ' 予備05:6
        sb.Append(vbCrLf & ")")
        ' The value expressions after this keyword follow exactly the column order above.
        sb.Append(vbCrLf & "VALUES ")
        ' The first value is the sequence function nextval on the named sequence, so the database
        ' assigns the key. Text columns then go through strNull, and Long columns are appended as
        ' their decimal digits; the time Longs also pass through ToString.Replace(":", ""), which
        ' leaves digits untouched, so a KAISHOTIME_1_MON_START of 700 appears as 700.
        sb.Append(vbCrLf & "(")
        ' プライマリーキー（SEQUENCE）
        sb.Append(vbCrLf & " nextval('t_seikyum_kihon_seikyumeisai_pk_seq') ")
        '---施設（世帯）ＩＤ
        sb.Append(vbCrLf & "," & strNull(get_SHISETSU_NO))
        '---支給対象年月
        sb.Append(vbCrLf & "," & strNull(get_SHIKYUTAISYO_DATE))
        '---班番号:
        sb.Append(vbCrLf & "," & get_HAN_NO)
        '---請求媒体区分　Ｎ:ＮＣＳ　Ｋ:紙請求　
        sb.Append(vbCrLf & "," & get_SEIKYUBAITAI_KBN)
        '---請求先情報取得用　主キー　
        sb.Append(vbCrLf & "," & get_SEIKYUSAKI_SICHOSONCD)
        '---地域区分()
        sb.Append(vbCrLf & "," & get_TIIKI_KBN)
        '---履歴No暫定的に”0”で設定()
        sb.Append(vbCrLf & "," & get_RIREKI_NO)
        '---削除フラグ（論理削除）()
        sb.Append(vbCrLf & "," & get_DEL_FLG)
        '---事業所種別ＣＤ
        sb.Append(vbCrLf & "," & strNull(get_JIGYOUSHO_SHUBETSU_CD))
        '---公立区分()
        sb.Append(vbCrLf & "," & strNull(get_KOURITSU_KBN))
        '---月症状日数1（本給）()
        sb.Append(vbCrLf & "," & get_GESSHO_JIDOU1_HON)
        '---月症状日数2（本給）()
        sb.Append(vbCrLf & "," & get_GESSHO_JIDOU2_HON)
        '---月症状日数3（本給）()
        sb.Append(vbCrLf & "," & get_GESSHO_JIDOU3_HON)
        '---月症状日数1（分給）()
        sb.Append(vbCrLf & "," & get_GESSHO_JIDOU1_BUN)
        '---月症状日数2（分給）()
        sb.Append(vbCrLf & "," & get_GESSHO_JIDOU2_BUN)
        '---月症状日数3（分給）()
        sb.Append(vbCrLf & "," & get_GESSHO_JIDOU3_BUN)
        '---開所日数1（本給）()
        sb.Append(vbCrLf & "," & get_KAISHONISSU1_HON)
        '---開所日数2（本給）()
        sb.Append(vbCrLf & "," & get_KAISHONISSU2_HON)
        '---開所日数3（本給）()
        sb.Append(vbCrLf & "," & get_KAISHONISSU3_HON)
        '---開所日数1（分給）()
        sb.Append(vbCrLf & "," & get_KAISHONISSU1_BUN)
        '---開所日数2（分給）()
        sb.Append(vbCrLf & "," & get_KAISHONISSU2_BUN)
        '---開所日数3（分給）()
        sb.Append(vbCrLf & "," & get_KAISHONISSU3_BUN)
        '---定員1（本給）()
        sb.Append(vbCrLf & "," & get_TEIIN1_HON)
        '---定員2（本給）()
        sb.Append(vbCrLf & "," & get_TEIIN2_HON)
        '---定員3（本給）()
        sb.Append(vbCrLf & "," & get_TEIIN3_HON)
        '---定員1（分給）()
        sb.Append(vbCrLf & "," & get_TEIIN1_BUN)
        '---定員2（分給）()
        sb.Append(vbCrLf & "," & get_TEIIN2_BUN)
        '---定員3（分給）()
        sb.Append(vbCrLf & "," & get_TEIIN3_BUN)
        '---定員区分1（本給用）()
        sb.Append(vbCrLf & "," & strNull(get_TEIIN_KBN1_HON))
        '---定員区分2（本給用）()
        sb.Append(vbCrLf & "," & strNull(get_TEIIN_KBN2_HON))
        '---定員区分3（本給用）()
        sb.Append(vbCrLf & "," & strNull(get_TEIIN_KBN3_HON))
        '---定員区分1（分給用）()
        sb.Append(vbCrLf & "," & strNull(get_TEIIN_KBN1_BUN))
        '---定員区分2（分給用）()
        sb.Append(vbCrLf & "," & strNull(get_TEIIN_KBN2_BUN))
        '---定員区分3（分給用）()
        sb.Append(vbCrLf & "," & strNull(get_TEIIN_KBN3_BUN))
        '---開所時間1(平日)開始
        sb.Append(vbCrLf & "," & strNull(get_KAISHOTIME_1_WEEKDAY_START))
        '---開所時間1(平日)終了
        sb.Append(vbCrLf & "," & strNull(get_KAISHOTIME_1_WEEKDAY_END))
        '---開所時間1(月）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_MON_START.ToString.Replace(":", ""))
        '---開所時間1(月）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_MON_END.ToString.Replace(":", ""))
        '---開所時間1(火）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_TUE_START.ToString.Replace(":", ""))
        '---開所時間1(火）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_TUE_END.ToString.Replace(":", ""))
        '---開所時間1(水）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_WED_START.ToString.Replace(":", ""))
        '---開所時間1(水）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_WED_END.ToString.Replace(":", ""))
        '---開所時間1(木）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_THU_START.ToString.Replace(":", ""))
        '---開所時間1(木）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_THU_END.ToString.Replace(":", ""))
        '---開所時間1(金）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_FRI_START.ToString.Replace(":", ""))
        '---開所時間1(金）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_FRI_END.ToString.Replace(":", ""))
        '---開所時間1(土）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_SUT_START.ToString.Replace(":", ""))
        '---開所時間1(土）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_SUT_END.ToString.Replace(":", ""))
        '---開所時間1(日）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_SUN_START.ToString.Replace(":", ""))
        '---開所時間1(日）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_1_SUN_END.ToString.Replace(":", ""))
        '---開所時間2/3時間(平日)開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_23_WEEKDAY_START.ToString.Replace(":", ""))
        '---開所時間2/3時間(平日)終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_23_WEEKDAY_END.ToString.Replace(":", ""))
        '---開所時間2/3時間(土）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_23_SUT_START.ToString.Replace(":", ""))
        '---開所時間2/3時間(土）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_23_SUT_END.ToString.Replace(":", ""))
        '---開所時間2/3時間(日）開始()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_23_SUN_START.ToString.Replace(":", ""))
        '---開所時間2/3時間(日）終了()
        sb.Append(vbCrLf & "," & get_KAISHOTIME_23_SUN_END.ToString.Replace(":", ""))
        '---基準所要時間2/3(平日)開始()
        sb.Append(vbCrLf & "," & get_STDTIME_23_WEEKDAY_START.ToString.Replace(":", ""))
        '---基準所要時間2/3(平日)終了()
        sb.Append(vbCrLf & "," & get_STDTIME_23_WEEKDAY_END.ToString.Replace(":", ""))
        '---基準所要時間2/3(土）開始()
        sb.Append(vbCrLf & "," & get_STDTIME_23_SUT_START.ToString.Replace(":", ""))
        '---基準所要時間2/3(土）終了()
        sb.Append(vbCrLf & "," & get_STDTIME_23_SUT_END.ToString.Replace(":", ""))
        '---基準所要時間2/3(土）開始()
        sb.Append(vbCrLf & "," & get_STDTIME_23_SUN_START.ToString.Replace(":", ""))
        '---基準所要時間2/3(土）終了()
        sb.Append(vbCrLf & "," & get_STDTIME_23_SUN_END.ToString.Replace(":", ""))
        '---短縮時間2/3(平日)開始()
        sb.Append(vbCrLf & "," & get_SHORTTIME_23_WEEKDAY_START.ToString.Replace(":", ""))
        '---短縮時間2/3(平日)終了()
        sb.Append(vbCrLf & "," & get_SHORTTIME_23_WEEKDAY_END.ToString.Replace(":", ""))
        '---短縮時間2/3(土）開始()
        sb.Append(vbCrLf & "," & get_SHORTTIME_23_SUT_START.ToString.Replace(":", ""))
        '---短縮時間2/3(土）終了()
        sb.Append(vbCrLf & "," & get_SHORTTIME_23_SUT_END.ToString.Replace(":", ""))
        '---短縮時間2/3(土）開始()
        sb.Append(vbCrLf & "," & get_SHORTTIME_23_SUN_START.ToString.Replace(":", ""))
        '---短縮時間2/3(土）終了()
        sb.Append(vbCrLf & "," & get_SHORTTIME_23_SUN_END.ToString.Replace(":", ""))
        '---有効フラグ
        sb.Append(vbCrLf & "," & strNull(get_DISABLED_FLG))
        '---作成日時
        sb.Append(vbCrLf & "," & strNull(get_CREATE_TIME))
        '---最終更新日時
        sb.Append(vbCrLf & "," & strNull(get_UPDATE_TIME))
        '---作成者ID
        sb.Append(vbCrLf & "," & strNull(get_CREATE_USER_ID))
        '---作成者名
        sb.Append(vbCrLf & "," & strNull(get_CREATE_USER_NAME))
        '---最終更新者ID
        sb.Append(vbCrLf & "," & strNull(get_UPDATE_USER_ID))
        '---最終更新者名
        sb.Append(vbCrLf & "," & strNull(get_UPDATE_USER_NAME))
        '---バージョン
        sb.Append(vbCrLf & "," & strNull(get_VERSION))
        '---システムバージョン
        sb.Append(vbCrLf & "," & strNull(get_S_VERSION))
        '---予備01:6
        sb.Append(vbCrLf & "," & strNull(get_YOBI_01))
        '---予備02:6
        sb.Append(vbCrLf & "," & strNull(get_YOBI_02))
        '---予備03:6
        sb.Append(vbCrLf & "," & strNull(get_YOBI_03))
        '---予備04:6
        sb.Append(vbCrLf & "," & strNull(get_YOBI_04))
        '---予備05:6
        sb.Append(vbCrLf & "," & strNull(get_YOBI_05))
        ' Closes the VALUES list. No trailing semicolon or RETURNING clause is added, so the
        ' generated key is not returned through this statement.
        sb.Append(vbCrLf & ")")

        ' Only the SQL text is returned. Running it, and handling any connection or transaction,
        ' is left to the caller, since this class holds no connection.
        Return sb.ToString
    End Function
End Class
