Option Explicit On

Partial Public Class eoT_SEIKYUM_J_RIYOJ
    Implements ICloneable
    ''' <summary>
    ''' Every field is a Long or a String, and that is what lets Clone be a plain member copy.
    ''' Strings cannot be changed in place, so a copy shares no changeable state with its source.
    ''' </summary>
    Private SEIKYUMEISAI_JISSEKI_CD_PK As Long 'bigint
    Public SHISETSU_NO As String 'Ver4 未設定項目
    Public RIREKI_NO As Long 'Ver4 未設定項目
    ''' <summary>
    ''' Because SEIKYU_DATE is held as text, comparing two of them with &lt; or &gt; compares
    ''' characters, not calendar dates, and the order only comes out right when both values use the
    ''' same fixed-width layout.
    ''' </summary>
    Public SEIKYU_DATE As String 'Ver4 未設定項目
    ''' <summary>
    ''' SHIKYUTAISYO_DATE uses the same text form as SEIKYU_DATE. Nothing in this class relates the
    ''' two, so a record can have one filled and the other empty.
    ''' </summary>
    Public SHIKYUTAISYO_DATE As String 'Ver4 未設定項目
    ''' <summary>
    ''' HAN_NO is numeric. If a caller converts a text source into it, only the number survives: an
    ''' input of "007" is stored and read back as 7.
    ''' </summary>
    Public HAN_NO As Long 'Ver4 未設定項目
    ''' <summary>
    ''' NINTEISHO_NO is a String, so leading zeros and any non-digit characters are kept exactly as
    ''' assigned. Converting it to a number would lose them.
    ''' </summary>
    Public NINTEISHO_NO As String '無し
    ''' <summary>
    ''' JIDOU_NO is a Long while NINTEISHO_NO above is text. Code that joins or compares the two
    ''' must convert one of them first.
    ''' </summary>
    Public JIDOU_NO As Long 'Ver4 未設定項目
    ''' <summary>
    ''' DEL_FLG is a Long, while DISABLED_FLG, STD_FLG and the other flags further down are Strings.
    ''' Tests on it compare numbers, not text.
    ''' </summary>
    Public DEL_FLG As Long '無し
    ''' <summary>
    ''' AZUKARI_SBT is one String for the whole record. The per-day JISSEKI_AZUKARI_n fields further
    ''' down are separate Long values, and nothing here keeps them consistent with it.
    ''' </summary>
    Public AZUKARI_SBT As String 'Ver4 未設定項目
    ''' <summary>
    ''' Each day slot n, from 1 to 31, has eight fields in the same order: YOUBI, KAISHOKBN, start
    ''' time and end time as String, then ASA, YUU, HOKA and AZUKARI as Long. For example, slot 5's
    ''' end time is JISSEKI_RIYOU_ED_TIME_5. Keep all 31 groups the same shape, because callers
    ''' reach each value only through its own numbered accessor.
    ''' </summary>
    Public JISSEKI_YOUBI_1 As String
    ''' <summary>
    ''' KAISHOKBN holds text even when it carries a code, so an = comparison treats "1", " 1" and
    ''' "01" as three different values.
    ''' </summary>
    Public JISSEKI_KAISHOKBN_1 As String
    ''' <summary>
    ''' Start and end times are kept as text. Nothing in this class parses or checks them, so an end
    ''' earlier than the start, or a malformed value, is stored and returned unchanged.
    ''' </summary>
    Public JISSEKI_RIYOU_ST_TIME_1 As String
    ''' <summary>
    ''' Text comparison goes character by character. For example, "9:00" &lt; "10:00" is False
    ''' because "9" sorts after "1". Callers that order times or subtract them must convert them
    ''' first.
    ''' </summary>
    Public JISSEKI_RIYOU_ED_TIME_1 As String
    ''' <summary>
    ''' The counts are returned exactly as stored. No check on range or sign is made here, so a
    ''' negative value passes through.
    ''' </summary>
    Public JISSEKI_ASA_1 As Long
    ''' <summary>
    ''' YUU is always the sixth of the eight fields in a slot, and it sits in the same place in
    ''' every slot.
    ''' </summary>
    Public JISSEKI_YUU_1 As Long
    ''' <summary>
    ''' HOKA_1 is a separate count from ASA_1 and YUU_1. Nothing in this class adds them together or
    ''' relates them.
    ''' </summary>
    Public JISSEKI_HOKA_1 As Long
    ''' <summary>
    ''' AZUKARI_1 is the last field of slot 1, and the next line starts slot 2. A field added to a
    ''' slot belongs before the next slot's YOUBI, so the groups stay lined up.
    ''' </summary>
    Public JISSEKI_AZUKARI_1 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Slot 2 repeats the eight-field pattern and only the numeric suffix changes. Code that maps
    ''' day n to fields must append that same n to every one of the eight names.
    ''' </summary>
    Public JISSEKI_YOUBI_2 As String
    Public JISSEKI_KAISHOKBN_2 As String
    Public JISSEKI_RIYOU_ST_TIME_2 As String
    Public JISSEKI_RIYOU_ED_TIME_2 As String
    Public JISSEKI_ASA_2 As Long
    Public JISSEKI_YUU_2 As Long
    Public JISSEKI_HOKA_2 As Long
    Public JISSEKI_AZUKARI_2 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Slot 3 starts here. Reusing a name that already exists would not compile. An accessor whose
    ''' body reads a different slot's field would still compile, so check each accessor body against
    ''' its name.
    ''' </summary>
    Public JISSEKI_YOUBI_3 As String
    Public JISSEKI_KAISHOKBN_3 As String
    Public JISSEKI_RIYOU_ST_TIME_3 As String
    Public JISSEKI_RIYOU_ED_TIME_3 As String
    Public JISSEKI_ASA_3 As Long
    Public JISSEKI_YUU_3 As Long
    Public JISSEKI_HOKA_3 As Long
    Public JISSEKI_AZUKARI_3 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_4 As String
    Public JISSEKI_KAISHOKBN_4 As String
    Public JISSEKI_RIYOU_ST_TIME_4 As String
    Public JISSEKI_RIYOU_ED_TIME_4 As String
    Public JISSEKI_ASA_4 As Long
    Public JISSEKI_YUU_4 As Long
    Public JISSEKI_HOKA_4 As Long
    Public JISSEKI_AZUKARI_4 As Long 'Ver4 追加項目
    ''' <summary>
    ''' In slot 5, as in every slot, the start and end times are independent Strings. One can be set
    ''' while the other stays empty or Nothing.
    ''' </summary>
    Public JISSEKI_YOUBI_5 As String
    Public JISSEKI_KAISHOKBN_5 As String
    Public JISSEKI_RIYOU_ST_TIME_5 As String
    Public JISSEKI_RIYOU_ED_TIME_5 As String
    Public JISSEKI_ASA_5 As Long
    Public JISSEKI_YUU_5 As Long
    Public JISSEKI_HOKA_5 As Long
    Public JISSEKI_AZUKARI_5 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Slot 6 has no used or unused marker. An empty YOUBI does not stop the other seven fields of
    ''' the slot from holding values.
    ''' </summary>
    Public JISSEKI_YOUBI_6 As String
    Public JISSEKI_KAISHOKBN_6 As String
    Public JISSEKI_RIYOU_ST_TIME_6 As String
    Public JISSEKI_RIYOU_ED_TIME_6 As String
    Public JISSEKI_ASA_6 As Long
    Public JISSEKI_YUU_6 As Long
    Public JISSEKI_HOKA_6 As Long
    Public JISSEKI_AZUKARI_6 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Each slot adds eight fields and eight matching accessors, which have to be kept in step by
    ''' hand.
    ''' </summary>
    Public JISSEKI_YOUBI_7 As String
    Public JISSEKI_KAISHOKBN_7 As String
    Public JISSEKI_RIYOU_ST_TIME_7 As String
    Public JISSEKI_RIYOU_ED_TIME_7 As String
    Public JISSEKI_ASA_7 As Long
    Public JISSEKI_YUU_7 As Long
    Public JISSEKI_HOKA_7 As Long
    Public JISSEKI_AZUKARI_7 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_8 As String
    Public JISSEKI_KAISHOKBN_8 As String
    Public JISSEKI_RIYOU_ST_TIME_8 As String
    Public JISSEKI_RIYOU_ED_TIME_8 As String
    Public JISSEKI_ASA_8 As Long
    Public JISSEKI_YUU_8 As Long
    Public JISSEKI_HOKA_8 As Long
    Public JISSEKI_AZUKARI_8 As Long 'Ver4 追加項目
    ''' <summary>
    ''' The slot 9 counts are 64-bit. Assigning get_JISSEKI_ASA_9 to an Integer narrows the value
    ''' and throws OverflowException above 2147483647.
    ''' </summary>
    Public JISSEKI_YOUBI_9 As String
    Public JISSEKI_KAISHOKBN_9 As String
    Public JISSEKI_RIYOU_ST_TIME_9 As String
    Public JISSEKI_RIYOU_ED_TIME_9 As String
    Public JISSEKI_ASA_9 As Long
    Public JISSEKI_YUU_9 As Long
    Public JISSEKI_HOKA_9 As Long
    Public JISSEKI_AZUKARI_9 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Suffixes are plain decimal numbers with no padding, so slot 10 is _10 and slot 9 is _9, not
    ''' _09. Code that builds names as strings must not zero-pad them.
    ''' </summary>
    Public JISSEKI_YOUBI_10 As String
    Public JISSEKI_KAISHOKBN_10 As String
    Public JISSEKI_RIYOU_ST_TIME_10 As String
    Public JISSEKI_RIYOU_ED_TIME_10 As String
    Public JISSEKI_ASA_10 As Long
    Public JISSEKI_YUU_10 As Long
    Public JISSEKI_HOKA_10 As Long
    Public JISSEKI_AZUKARI_10 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_11 As String
    Public JISSEKI_KAISHOKBN_11 As String
    Public JISSEKI_RIYOU_ST_TIME_11 As String
    Public JISSEKI_RIYOU_ED_TIME_11 As String
    Public JISSEKI_ASA_11 As Long
    Public JISSEKI_YUU_11 As Long
    Public JISSEKI_HOKA_11 As Long
    Public JISSEKI_AZUKARI_11 As Long 'Ver4 追加項目
    ''' <summary>
    ''' In Visual Basic, = treats Nothing and "" as equal for Strings such as JISSEKI_YOUBI_12. Is
    ''' Nothing and String.Equals do not treat them as equal, so choose the test that matches how an
    ''' unset slot should read.
    ''' </summary>
    Public JISSEKI_YOUBI_12 As String
    Public JISSEKI_KAISHOKBN_12 As String
    Public JISSEKI_RIYOU_ST_TIME_12 As String
    Public JISSEKI_RIYOU_ED_TIME_12 As String
    Public JISSEKI_ASA_12 As Long
    Public JISSEKI_YUU_12 As Long
    Public JISSEKI_HOKA_12 As Long
    Public JISSEKI_AZUKARI_12 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_13 As String
    Public JISSEKI_KAISHOKBN_13 As String
    Public JISSEKI_RIYOU_ST_TIME_13 As String
    Public JISSEKI_RIYOU_ED_TIME_13 As String
    Public JISSEKI_ASA_13 As Long
    Public JISSEKI_YUU_13 As Long
    Public JISSEKI_HOKA_13 As Long
    Public JISSEKI_AZUKARI_13 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_14 As String
    Public JISSEKI_KAISHOKBN_14 As String
    Public JISSEKI_RIYOU_ST_TIME_14 As String
    Public JISSEKI_RIYOU_ED_TIME_14 As String
    Public JISSEKI_ASA_14 As Long
    Public JISSEKI_YUU_14 As Long
    Public JISSEKI_HOKA_14 As Long
    Public JISSEKI_AZUKARI_14 As Long 'Ver4 追加項目
    ''' <summary>
    ''' The order in which fields are declared does not affect MemberwiseClone. Every slot, this one
    ''' included, is copied whatever its position.
    ''' </summary>
    Public JISSEKI_YOUBI_15 As String
    Public JISSEKI_KAISHOKBN_15 As String
    Public JISSEKI_RIYOU_ST_TIME_15 As String
    Public JISSEKI_RIYOU_ED_TIME_15 As String
    Public JISSEKI_ASA_15 As Long
    Public JISSEKI_YUU_15 As Long
    Public JISSEKI_HOKA_15 As Long
    Public JISSEKI_AZUKARI_15 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_16 As String
    Public JISSEKI_KAISHOKBN_16 As String
    Public JISSEKI_RIYOU_ST_TIME_16 As String
    Public JISSEKI_RIYOU_ED_TIME_16 As String
    Public JISSEKI_ASA_16 As Long
    Public JISSEKI_YUU_16 As Long
    Public JISSEKI_HOKA_16 As Long
    Public JISSEKI_AZUKARI_16 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_17 As String
    Public JISSEKI_KAISHOKBN_17 As String
    Public JISSEKI_RIYOU_ST_TIME_17 As String
    Public JISSEKI_RIYOU_ED_TIME_17 As String
    Public JISSEKI_ASA_17 As Long
    Public JISSEKI_YUU_17 As Long
    Public JISSEKI_HOKA_17 As Long
    Public JISSEKI_AZUKARI_17 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Slot 18 values reach callers only through their own accessors or by reading the public
    ''' fields directly. Both paths return the same stored value.
    ''' </summary>
    Public JISSEKI_YOUBI_18 As String
    Public JISSEKI_KAISHOKBN_18 As String
    Public JISSEKI_RIYOU_ST_TIME_18 As String
    Public JISSEKI_RIYOU_ED_TIME_18 As String
    Public JISSEKI_ASA_18 As Long
    Public JISSEKI_YUU_18 As Long
    Public JISSEKI_HOKA_18 As Long
    Public JISSEKI_AZUKARI_18 As Long 'Ver4 追加項目
    Public JISSEKI_YOUBI_19 As String
    Public JISSEKI_KAISHOKBN_19 As String
    Public JISSEKI_RIYOU_ST_TIME_19 As String
    Public JISSEKI_RIYOU_ED_TIME_19 As String
    Public JISSEKI_ASA_19 As Long
    Public JISSEKI_YUU_19 As Long
    Public JISSEKI_HOKA_19 As Long
    Public JISSEKI_AZUKARI_19 As Long 'Ver4 追加項目
    ''' <summary>
    ''' Slot 20 begins here with the same YOUBI-first order as slot 1.
    ''' </summary>
    Public JISSEKI_YOUBI_20 As String
    ''' <summary>
    ''' KAISHOKBN_20 keeps the second position in its slot, the same as JISSEKI_KAISHOKBN_1.
    ''' </summary>
    Public JISSEKI_KAISHOKBN_20 As String

    ''' <summary>
    ''' This is a shallow copy made with MemberwiseClone. It is complete only because every field is
    ''' a Long or an immutable String. A field of an array or other changeable type would end up
    ''' shared between the copy and its source.
    ''' </summary>
    Public Function Clone() As eoT_SEIKYUM_J_RIYOJ
        ' MemberwiseClone does not run any constructor, so the copy skips New and its Clear call
        ' and keeps the source's current values. DirectCast only checks the type without
        ' converting it; it succeeds because MemberwiseClone returns an object of the runtime type
        ' of Me.
        Return DirectCast(Me.MemberwiseClone(), eoT_SEIKYUM_J_RIYOJ)
    End Function

    ''' <summary>
    ''' This is private, so the untyped ICloneable.Clone can only be reached through the interface.
    ''' It hands off to the typed Clone, so both paths return the same kind of copy.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        ' Inside the class, Clone() binds to the public typed Clone because this method has a
        ' different name. This call therefore does not recurse into itself.
        Return Clone()
    End Function

    ''' <summary>
    ''' The values a new record starts with are the ones Clear sets. Any field Clear does not touch
    ''' keeps the language default: 0 for Long and Nothing for String.
    ''' </summary>
    Public Sub New()
        ' Clear is called on every object built with New. Copies made by Clone bypass this
        ' constructor, so they take the source's values rather than the ones Clear sets.
        Me.Clear()
    End Sub

    ''' <summary>
    ''' Accessors return the field as stored, with no conversion and no default put in its place. A
    ''' String that was never assigned comes back as whatever Clear left there.
    ''' </summary>
    Public Function get_SEIKYUMEISAI_JISSEKI_CD_PK() As Long
        ' The primary-key field is Private, so outside code can only read it through this
        ' accessor, and only code inside the class can assign it.
        Return Me.SEIKYUMEISAI_JISSEKI_CD_PK
    End Function

    ''' <summary>
    ''' SHISETSU_NO is also a public field, so this accessor and a direct read of the field return
    ''' the same String reference.
    ''' </summary>
    Public Function get_SHISETSU_NO() As String
        Return Me.SHISETSU_NO
    End Function

    ''' <summary>
    ''' A RIREKI_NO of 0 read back here cannot be told apart from a 0 that was stored on purpose.
    ''' </summary>
    Public Function get_RIREKI_NO() As Long
        Return Me.RIREKI_NO
    End Function

    ''' <summary>
    ''' The date is returned as text, as stored. Any parsing into a Date type is up to the caller,
    ''' who must also handle text that does not parse.
    ''' </summary>
    Public Function get_SEIKYU_DATE() As String
        Return Me.SEIKYU_DATE
    End Function

    Public Function get_SHIKYUTAISYO_DATE() As String
        Return Me.SHIKYUTAISYO_DATE
    End Function

    Public Function get_HAN_NO() As Long
        Return Me.HAN_NO
    End Function

    ''' <summary>
    ''' Returned as text, so leading zeros come back exactly as they were assigned.
    ''' </summary>
    Public Function get_NINTEISHO_NO() As String
        Return Me.NINTEISHO_NO
    End Function

    Public Function get_JIDOU_NO() As Long
        Return Me.JIDOU_NO
    End Function

    ''' <summary>
    ''' This returns a Long, unlike the String flags, so callers compare it against a number.
    ''' </summary>
    Public Function get_DEL_FLG() As Long
        ' A value of 0 from a record whose flag was never set looks the same as an explicitly
        ' stored 0. Tests on this flag cannot separate the two cases.
        Return Me.DEL_FLG
    End Function

    ''' <summary>
    ''' This is the record-level String, not the per-day JISSEKI_AZUKARI_n counts, which have their
    ''' own Long accessors further down.
    ''' </summary>
    Public Function get_AZUKARI_SBT() As String
        Return Me.AZUKARI_SBT
    End Function

    ''' <summary>
    ''' There is no indexed accessor for the day slots. Code that walks the days must call each
    ''' numbered method, such as get_JISSEKI_YOUBI_1 through get_JISSEKI_YOUBI_31, by name.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_1() As String
        Return Me.JISSEKI_YOUBI_1
    End Function

    ''' <summary>
    ''' The result can be Nothing. Calling a method such as Trim or Length on it directly would
    ''' throw NullReferenceException, whereas VB's = "" comparison would not.
    ''' </summary>
    Public Function get_JISSEKI_KAISHOKBN_1() As String
        Return Me.JISSEKI_KAISHOKBN_1
    End Function

    ''' <summary>
    ''' The start time comes back as raw text. Together with get_JISSEKI_RIYOU_ED_TIME_1, it gives
    ''' the caller both ends of the slot 1 time span to convert as needed.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_1() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_1
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_1() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_1
    End Function

    ''' <summary>
    ''' ASA_1 is read directly from the field, so a value that a caller wrote straight into the
    ''' public field shows up here at once.
    ''' </summary>
    Public Function get_JISSEKI_ASA_1() As Long
        Return Me.JISSEKI_ASA_1
    End Function

    Public Function get_JISSEKI_YUU_1() As Long
        Return Me.JISSEKI_YUU_1
    End Function

    Public Function get_JISSEKI_HOKA_1() As Long
        Return Me.JISSEKI_HOKA_1
    End Function

    ''' <summary>
    ''' AZUKARI_1 is returned as a Long count and has no link to the record-level AZUKARI_SBT
    ''' String.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_1() As Long
        Return Me.JISSEKI_AZUKARI_1
    End Function

    ''' <summary>
    ''' The slot 2 accessors repeat the slot 1 set in the same order, one method per field.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_2() As String
        Return Me.JISSEKI_YOUBI_2
    End Function

    Public Function get_JISSEKI_KAISHOKBN_2() As String
        Return Me.JISSEKI_KAISHOKBN_2
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_2() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_2
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_2() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_2
    End Function

    Public Function get_JISSEKI_ASA_2() As Long
        Return Me.JISSEKI_ASA_2
    End Function

    Public Function get_JISSEKI_YUU_2() As Long
        Return Me.JISSEKI_YUU_2
    End Function

    Public Function get_JISSEKI_HOKA_2() As Long
        Return Me.JISSEKI_HOKA_2
    End Function

    Public Function get_JISSEKI_AZUKARI_2() As Long
        Return Me.JISSEKI_AZUKARI_2
    End Function

    Public Function get_JISSEKI_YOUBI_3() As String
        Return Me.JISSEKI_YOUBI_3
    End Function

    Public Function get_JISSEKI_KAISHOKBN_3() As String
        Return Me.JISSEKI_KAISHOKBN_3
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_3() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_3
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_3() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_3
    End Function

    Public Function get_JISSEKI_ASA_3() As Long
        Return Me.JISSEKI_ASA_3
    End Function

    Public Function get_JISSEKI_YUU_3() As Long
        Return Me.JISSEKI_YUU_3
    End Function

    Public Function get_JISSEKI_HOKA_3() As Long
        Return Me.JISSEKI_HOKA_3
    End Function

    Public Function get_JISSEKI_AZUKARI_3() As Long
        Return Me.JISSEKI_AZUKARI_3
    End Function

    ''' <summary>
    ''' Slot 4 accessors read only slot 4 fields. A caller that looped over days would pick the
    ''' method by its suffix, here 4.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_4() As String
        Return Me.JISSEKI_YOUBI_4
    End Function

    Public Function get_JISSEKI_KAISHOKBN_4() As String
        Return Me.JISSEKI_KAISHOKBN_4
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_4() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_4
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_4() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_4
    End Function

    Public Function get_JISSEKI_ASA_4() As Long
        Return Me.JISSEKI_ASA_4
    End Function

    Public Function get_JISSEKI_YUU_4() As Long
        Return Me.JISSEKI_YUU_4
    End Function

    Public Function get_JISSEKI_HOKA_4() As Long
        Return Me.JISSEKI_HOKA_4
    End Function

    Public Function get_JISSEKI_AZUKARI_4() As Long
        Return Me.JISSEKI_AZUKARI_4
    End Function

    Public Function get_JISSEKI_YOUBI_5() As String
        Return Me.JISSEKI_YOUBI_5
    End Function

    Public Function get_JISSEKI_KAISHOKBN_5() As String
        Return Me.JISSEKI_KAISHOKBN_5
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_5() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_5
    End Function

    ''' <summary>
    ''' The slot 5 end time is returned unparsed. Comparing it with the start time as text can give
    ''' the wrong order when the hour has a different number of digits.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_5() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_5
    End Function

    Public Function get_JISSEKI_ASA_5() As Long
        Return Me.JISSEKI_ASA_5
    End Function

    Public Function get_JISSEKI_YUU_5() As Long
        Return Me.JISSEKI_YUU_5
    End Function

    Public Function get_JISSEKI_HOKA_5() As Long
        Return Me.JISSEKI_HOKA_5
    End Function

    Public Function get_JISSEKI_AZUKARI_5() As Long
        Return Me.JISSEKI_AZUKARI_5
    End Function

    Public Function get_JISSEKI_YOUBI_6() As String
        Return Me.JISSEKI_YOUBI_6
    End Function

    Public Function get_JISSEKI_KAISHOKBN_6() As String
        Return Me.JISSEKI_KAISHOKBN_6
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_6() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_6
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_6() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_6
    End Function

    ''' <summary>
    ''' The Long is returned unchanged. Summing ASA across slots is left to callers, which reach
    ''' each day through its numbered accessor.
    ''' </summary>
    Public Function get_JISSEKI_ASA_6() As Long
        Return Me.JISSEKI_ASA_6
    End Function

    Public Function get_JISSEKI_YUU_6() As Long
        Return Me.JISSEKI_YUU_6
    End Function

    Public Function get_JISSEKI_HOKA_6() As Long
        Return Me.JISSEKI_HOKA_6
    End Function

    Public Function get_JISSEKI_AZUKARI_6() As Long
        Return Me.JISSEKI_AZUKARI_6
    End Function

    Public Function get_JISSEKI_YOUBI_7() As String
        Return Me.JISSEKI_YOUBI_7
    End Function

    Public Function get_JISSEKI_KAISHOKBN_7() As String
        Return Me.JISSEKI_KAISHOKBN_7
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_7() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_7
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_7() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_7
    End Function

    Public Function get_JISSEKI_ASA_7() As Long
        Return Me.JISSEKI_ASA_7
    End Function

    Public Function get_JISSEKI_YUU_7() As Long
        Return Me.JISSEKI_YUU_7
    End Function

    Public Function get_JISSEKI_HOKA_7() As Long
        Return Me.JISSEKI_HOKA_7
    End Function

    ''' <summary>
    ''' This is the last field of slot 7. The next accessor begins slot 8 with YOUBI.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_7() As Long
        Return Me.JISSEKI_AZUKARI_7
    End Function

    Public Function get_JISSEKI_YOUBI_8() As String
        Return Me.JISSEKI_YOUBI_8
    End Function

    Public Function get_JISSEKI_KAISHOKBN_8() As String
        Return Me.JISSEKI_KAISHOKBN_8
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_8() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_8
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_8() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_8
    End Function

    Public Function get_JISSEKI_ASA_8() As Long
        Return Me.JISSEKI_ASA_8
    End Function

    Public Function get_JISSEKI_YUU_8() As Long
        Return Me.JISSEKI_YUU_8
    End Function

    Public Function get_JISSEKI_HOKA_8() As Long
        Return Me.JISSEKI_HOKA_8
    End Function

    Public Function get_JISSEKI_AZUKARI_8() As Long
        Return Me.JISSEKI_AZUKARI_8
    End Function

    Public Function get_JISSEKI_YOUBI_9() As String
        Return Me.JISSEKI_YOUBI_9
    End Function

    Public Function get_JISSEKI_KAISHOKBN_9() As String
        Return Me.JISSEKI_KAISHOKBN_9
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_9() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_9
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_9() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_9
    End Function

    ''' <summary>
    ''' The value is a 64-bit Long. A caller storing it in an Integer must expect an overflow above
    ''' the Integer range.
    ''' </summary>
    Public Function get_JISSEKI_ASA_9() As Long
        Return Me.JISSEKI_ASA_9
    End Function

    Public Function get_JISSEKI_YUU_9() As Long
        Return Me.JISSEKI_YUU_9
    End Function

    Public Function get_JISSEKI_HOKA_9() As Long
        Return Me.JISSEKI_HOKA_9
    End Function

    Public Function get_JISSEKI_AZUKARI_9() As Long
        Return Me.JISSEKI_AZUKARI_9
    End Function

    Public Function get_JISSEKI_YOUBI_10() As String
        Return Me.JISSEKI_YOUBI_10
    End Function

    Public Function get_JISSEKI_KAISHOKBN_10() As String
        Return Me.JISSEKI_KAISHOKBN_10
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_10() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_10
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_10() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_10
    End Function

    ''' <summary>
    ''' This accessor returns slot 10, and its suffix is _10 with no padding, matching the field
    ''' name.
    ''' </summary>
    Public Function get_JISSEKI_ASA_10() As Long
        Return Me.JISSEKI_ASA_10
    End Function

    Public Function get_JISSEKI_YUU_10() As Long
        Return Me.JISSEKI_YUU_10
    End Function

    Public Function get_JISSEKI_HOKA_10() As Long
        Return Me.JISSEKI_HOKA_10
    End Function

    Public Function get_JISSEKI_AZUKARI_10() As Long
        Return Me.JISSEKI_AZUKARI_10
    End Function

    Public Function get_JISSEKI_YOUBI_11() As String
        Return Me.JISSEKI_YOUBI_11
    End Function

    Public Function get_JISSEKI_KAISHOKBN_11() As String
        Return Me.JISSEKI_KAISHOKBN_11
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_11() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_11
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_11() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_11
    End Function

    ''' <summary>
    ''' The slot 11 count comes back as stored. The record's DEL_FLG is not consulted here, so a
    ''' flagged record still returns its counts.
    ''' </summary>
    Public Function get_JISSEKI_ASA_11() As Long
        Return Me.JISSEKI_ASA_11
    End Function

    Public Function get_JISSEKI_YUU_11() As Long
        Return Me.JISSEKI_YUU_11
    End Function

    Public Function get_JISSEKI_HOKA_11() As Long
        Return Me.JISSEKI_HOKA_11
    End Function

    Public Function get_JISSEKI_AZUKARI_11() As Long
        Return Me.JISSEKI_AZUKARI_11
    End Function

    Public Function get_JISSEKI_YOUBI_12() As String
        Return Me.JISSEKI_YOUBI_12
    End Function

    Public Function get_JISSEKI_KAISHOKBN_12() As String
        Return Me.JISSEKI_KAISHOKBN_12
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_12() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_12
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_12() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_12
    End Function

    Public Function get_JISSEKI_ASA_12() As Long
        Return Me.JISSEKI_ASA_12
    End Function

    Public Function get_JISSEKI_YUU_12() As Long
        Return Me.JISSEKI_YUU_12
    End Function

    Public Function get_JISSEKI_HOKA_12() As Long
        Return Me.JISSEKI_HOKA_12
    End Function

    Public Function get_JISSEKI_AZUKARI_12() As Long
        Return Me.JISSEKI_AZUKARI_12
    End Function

    Public Function get_JISSEKI_YOUBI_13() As String
        Return Me.JISSEKI_YOUBI_13
    End Function

    Public Function get_JISSEKI_KAISHOKBN_13() As String
        Return Me.JISSEKI_KAISHOKBN_13
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_13() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_13
    End Function

    ''' <summary>
    ''' The end time for slot 13 may be empty even when the start time is set, because the two are
    ''' independent fields.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_13() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_13
    End Function

    Public Function get_JISSEKI_ASA_13() As Long
        Return Me.JISSEKI_ASA_13
    End Function

    Public Function get_JISSEKI_YUU_13() As Long
        Return Me.JISSEKI_YUU_13
    End Function

    Public Function get_JISSEKI_HOKA_13() As Long
        Return Me.JISSEKI_HOKA_13
    End Function

    Public Function get_JISSEKI_AZUKARI_13() As Long
        Return Me.JISSEKI_AZUKARI_13
    End Function

    Public Function get_JISSEKI_YOUBI_14() As String
        Return Me.JISSEKI_YOUBI_14
    End Function

    Public Function get_JISSEKI_KAISHOKBN_14() As String
        Return Me.JISSEKI_KAISHOKBN_14
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_14() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_14
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_14() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_14
    End Function

    Public Function get_JISSEKI_ASA_14() As Long
        Return Me.JISSEKI_ASA_14
    End Function

    Public Function get_JISSEKI_YUU_14() As Long
        Return Me.JISSEKI_YUU_14
    End Function

    Public Function get_JISSEKI_HOKA_14() As Long
        Return Me.JISSEKI_HOKA_14
    End Function

    Public Function get_JISSEKI_AZUKARI_14() As Long
        Return Me.JISSEKI_AZUKARI_14
    End Function

    Public Function get_JISSEKI_YOUBI_15() As String
        Return Me.JISSEKI_YOUBI_15
    End Function

    Public Function get_JISSEKI_KAISHOKBN_15() As String
        Return Me.JISSEKI_KAISHOKBN_15
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_15() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_15
    End Function

    ''' <summary>
    ''' As with every slot, the text is returned exactly as stored, with no trimming.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_15() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_15
    End Function

    Public Function get_JISSEKI_ASA_15() As Long
        Return Me.JISSEKI_ASA_15
    End Function

    Public Function get_JISSEKI_YUU_15() As Long
        Return Me.JISSEKI_YUU_15
    End Function

    Public Function get_JISSEKI_HOKA_15() As Long
        Return Me.JISSEKI_HOKA_15
    End Function

    Public Function get_JISSEKI_AZUKARI_15() As Long
        Return Me.JISSEKI_AZUKARI_15
    End Function

    Public Function get_JISSEKI_YOUBI_16() As String
        Return Me.JISSEKI_YOUBI_16
    End Function

    Public Function get_JISSEKI_KAISHOKBN_16() As String
        Return Me.JISSEKI_KAISHOKBN_16
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_16() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_16
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_16() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_16
    End Function

    Public Function get_JISSEKI_ASA_16() As Long
        Return Me.JISSEKI_ASA_16
    End Function

    Public Function get_JISSEKI_YUU_16() As Long
        Return Me.JISSEKI_YUU_16
    End Function

    Public Function get_JISSEKI_HOKA_16() As Long
        Return Me.JISSEKI_HOKA_16
    End Function

    ''' <summary>
    ''' The slot 16 AZUKARI value is returned as a plain Long, with no link to AZUKARI_SBT.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_16() As Long
        Return Me.JISSEKI_AZUKARI_16
    End Function

    Public Function get_JISSEKI_YOUBI_17() As String
        Return Me.JISSEKI_YOUBI_17
    End Function

    Public Function get_JISSEKI_KAISHOKBN_17() As String
        Return Me.JISSEKI_KAISHOKBN_17
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_17() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_17
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_17() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_17
    End Function

    Public Function get_JISSEKI_ASA_17() As Long
        Return Me.JISSEKI_ASA_17
    End Function

    Public Function get_JISSEKI_YUU_17() As Long
        Return Me.JISSEKI_YUU_17
    End Function

    Public Function get_JISSEKI_HOKA_17() As Long
        Return Me.JISSEKI_HOKA_17
    End Function

    Public Function get_JISSEKI_AZUKARI_17() As Long
        Return Me.JISSEKI_AZUKARI_17
    End Function

    Public Function get_JISSEKI_YOUBI_18() As String
        Return Me.JISSEKI_YOUBI_18
    End Function

    Public Function get_JISSEKI_KAISHOKBN_18() As String
        Return Me.JISSEKI_KAISHOKBN_18
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_18() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_18
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_18() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_18
    End Function

    Public Function get_JISSEKI_ASA_18() As Long
        Return Me.JISSEKI_ASA_18
    End Function

    Public Function get_JISSEKI_YUU_18() As Long
        Return Me.JISSEKI_YUU_18
    End Function

    Public Function get_JISSEKI_HOKA_18() As Long
        Return Me.JISSEKI_HOKA_18
    End Function

    Public Function get_JISSEKI_AZUKARI_18() As Long
        Return Me.JISSEKI_AZUKARI_18
    End Function

    ''' <summary>
    ''' The slot 19 YOUBI is returned as text, and nothing here checks it against the record's
    ''' dates.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_19() As String
        Return Me.JISSEKI_YOUBI_19
    End Function

    Public Function get_JISSEKI_KAISHOKBN_19() As String
        Return Me.JISSEKI_KAISHOKBN_19
    End Function

    Public Function get_JISSEKI_RIYOU_ST_TIME_19() As String
        Return Me.JISSEKI_RIYOU_ST_TIME_19
    End Function

    Public Function get_JISSEKI_RIYOU_ED_TIME_19() As String
        Return Me.JISSEKI_RIYOU_ED_TIME_19
    End Function

    Public Function get_JISSEKI_ASA_19() As Long
        Return Me.JISSEKI_ASA_19
    End Function

    Public Function get_JISSEKI_YUU_19() As Long
        Return Me.JISSEKI_YUU_19
    End Function

    Public Function get_JISSEKI_HOKA_19() As Long
        Return Me.JISSEKI_HOKA_19
    End Function

    Public Function get_JISSEKI_AZUKARI_19() As Long
        Return Me.JISSEKI_AZUKARI_19
    End Function

    ''' <summary>
    ''' The slot 20 accessors begin in the same order as the fields: YOUBI first, then KAISHOKBN.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_20() As String
        Return Me.JISSEKI_YOUBI_20
    End Function

    ''' <summary>
    ''' This returns the second field of slot 20. Like every String accessor here, its result can be
    ''' Nothing, so callers must allow for that.
    ''' </summary>
    Public Function get_JISSEKI_KAISHOKBN_20() As String
        Return Me.JISSEKI_KAISHOKBN_20
    End Function

End Class
