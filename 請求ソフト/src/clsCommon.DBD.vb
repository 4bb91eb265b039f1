' Holds one record of per-day usage data, plus flags, audit fields and spare fields, as public
' fields with a getter or setter for each. Each day group is keyed by a numeric suffix and pairs
' four String values (day of week, the KAISHOKBN code, start time, end time) with four Long values
' (the ASA, YUU, HOKA and AZUKARI amounts). Each getter shown returns its field unchanged, and
' each setter shown assigns its parameter with no other statement, so no value is parsed, checked
' or derived. Reads and writes share only the fields themselves, and no call order is required. A
' field read before any assignment gives Nothing for String and 0 for Long.
Partial Public Class eoT_SEIKYUM_J_RIYOJ
    Implements ICloneable
    ''' <summary>利用実績_開始時間_20</summary>
    Public JISSEKI_RIYOU_ST_TIME_20 As String
    ''' <summary>
    ''' Returns the day-20 start time as raw text, with no parsing or format check, so a field never
    ''' assigned comes back as Nothing rather than a time value.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_20() As String
        Return JISSEKI_RIYOU_ST_TIME_20
    End Function

    ''' <summary>利用実績_終了時間_20</summary>
    Public JISSEKI_RIYOU_ED_TIME_20 As String
    ''' <summary>
    ''' The end time is stored apart from the start time, and nothing here checks that it comes
    ''' after the start. A start of "17:00" and an end of "09:00" are both returned exactly as held.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_20() As String
        Return JISSEKI_RIYOU_ED_TIME_20
    End Function

    ''' <summary>利用_朝時間_20</summary>
    Public JISSEKI_ASA_20 As Long
    ''' <summary>
    ''' A Long field never assigned holds 0, so a 0 from this getter cannot tell an unset morning
    ''' value from one set to 0 on purpose.
    ''' </summary>
    Public Function get_JISSEKI_ASA_20() As Long
        Return JISSEKI_ASA_20
    End Function

    ''' <summary>利用_夕時間_20</summary>
    Public JISSEKI_YUU_20 As Long
    ''' <summary>
    ''' The field is Public, so code that writes JISSEKI_YUU_20 directly, without a setter, is seen
    ''' here at once; the getter keeps no cached copy.
    ''' </summary>
    Public Function get_JISSEKI_YUU_20() As Long
        Return JISSEKI_YUU_20
    End Function

    ''' <summary>利用_その他時間_20</summary>
    Public JISSEKI_HOKA_20 As Long
    ''' <summary>
    ''' Returns the HOKA amount for day 20 with no range check. A negative value stored through the
    ''' public field is returned as it is.
    ''' </summary>
    Public Function get_JISSEKI_HOKA_20() As Long
        Return JISSEKI_HOKA_20
    End Function

    ''' <summary>利用_預かり時間_20</summary>
    Public JISSEKI_AZUKARI_20 As Long
    ''' <summary>
    ''' Returns the AZUKARI amount for day 20. No total across the other Long fields of the day is
    ''' computed here; each is a separate stored number.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_20() As Long
        Return JISSEKI_AZUKARI_20
    End Function

    ''' <summary>利用実績_曜日_21</summary>
    Public JISSEKI_YOUBI_21 As String
    ''' <summary>
    ''' The day of week is held as a String, so any spelling or code that was stored comes back
    ''' unchanged. No mapping to a DayOfWeek value takes place.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_21() As String
        Return JISSEKI_YOUBI_21
    End Function

    ''' <summary>利用実績_開締区分_21</summary>
    Public JISSEKI_KAISHOKBN_21 As String
    ''' <summary>
    ''' Returns the KAISHOKBN code for day 21 as text. Its allowed values are not enforced here, so
    ''' any string, including Nothing, may be returned.
    ''' </summary>
    Public Function get_JISSEKI_KAISHOKBN_21() As String
        Return JISSEKI_KAISHOKBN_21
    End Function

    ''' <summary>利用実績_開始時間_21</summary>
    Public JISSEKI_RIYOU_ST_TIME_21 As String
    ''' <summary>
    ''' Start time for day 21 as stored text. If callers compare these values as strings, "9:00"
    ''' sorts after "10:00" because '9' is greater than '1', so a consistent zero-padded form
    ''' matters.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_21() As String
        Return JISSEKI_RIYOU_ST_TIME_21
    End Function

    ''' <summary>利用実績_終了時間_21</summary>
    Public JISSEKI_RIYOU_ED_TIME_21 As String
    ''' <summary>
    ''' End time for day 21, returned as text; no conversion to minutes or TimeSpan happens, so
    ''' arithmetic on it must parse it first.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_21() As String
        Return JISSEKI_RIYOU_ED_TIME_21
    End Function

    ''' <summary>利用_朝時間_21</summary>
    Public JISSEKI_ASA_21 As Long
    ''' <summary>
    ''' Morning amount for day 21. Long is 64-bit, so any value a caller stores through the public
    ''' field is returned without narrowing.
    ''' </summary>
    Public Function get_JISSEKI_ASA_21() As Long
        Return JISSEKI_ASA_21
    End Function

    ''' <summary>利用_夕時間_21</summary>
    Public JISSEKI_YUU_21 As Long
    ''' <summary>
    ''' Evening amount for day 21, returned directly from the field; the getter adds no rounding or
    ''' unit conversion.
    ''' </summary>
    Public Function get_JISSEKI_YUU_21() As Long
        Return JISSEKI_YUU_21
    End Function

    ''' <summary>利用_その他時間_21</summary>
    Public JISSEKI_HOKA_21 As Long
    ''' <summary>
    ''' Returns the HOKA amount for day 21; it is independent of the ASA and YUU fields, and nothing
    ''' keeps them consistent with one another.
    ''' </summary>
    Public Function get_JISSEKI_HOKA_21() As Long
        Return JISSEKI_HOKA_21
    End Function

    ''' <summary>利用_預かり時間_21</summary>
    Public JISSEKI_AZUKARI_21 As Long
    ''' <summary>
    ''' AZUKARI amount for day 21; like the other Long getters it yields 0 when the field was never
    ''' assigned.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_21() As Long
        Return JISSEKI_AZUKARI_21
    End Function

    ''' <summary>利用実績_曜日_22</summary>
    Public JISSEKI_YOUBI_22 As String
    ''' <summary>
    ''' Day-of-week text for day 22. Strings in .NET are immutable, so a caller holding the returned
    ''' reference cannot change what this field stores.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_22() As String
        Return JISSEKI_YOUBI_22
    End Function

    ''' <summary>利用実績_開締区分_22</summary>
    Public JISSEKI_KAISHOKBN_22 As String
    ''' <summary>
    ''' KAISHOKBN code for day 22, returned unchanged; an empty or Nothing value passes through
    ''' without substitution.
    ''' </summary>
    Public Function get_JISSEKI_KAISHOKBN_22() As String
        Return JISSEKI_KAISHOKBN_22
    End Function

    ''' <summary>利用実績_開始時間_22</summary>
    Public JISSEKI_RIYOU_ST_TIME_22 As String
    ''' <summary>
    ''' Start time for day 22. Because the value is text, "9:00" and "09:00" are different strings
    ''' even though they name the same time.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_22() As String
        Return JISSEKI_RIYOU_ST_TIME_22
    End Function

    ''' <summary>利用実績_終了時間_22</summary>
    Public JISSEKI_RIYOU_ED_TIME_22 As String
    ''' <summary>
    ''' End time for day 22, returned with no check against the start time of the same day.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_22() As String
        Return JISSEKI_RIYOU_ED_TIME_22
    End Function

    ''' <summary>利用_朝時間_22</summary>
    Public JISSEKI_ASA_22 As Long
    ''' <summary>
    ''' Morning amount for day 22, held as Long; 0 doubles as the unassigned state.
    ''' </summary>
    Public Function get_JISSEKI_ASA_22() As Long
        Return JISSEKI_ASA_22
    End Function

    ''' <summary>利用_夕時間_22</summary>
    Public JISSEKI_YUU_22 As Long
    ''' <summary>
    ''' Evening amount for day 22, read straight from the public field.
    ''' </summary>
    Public Function get_JISSEKI_YUU_22() As Long
        Return JISSEKI_YUU_22
    End Function

    ''' <summary>利用_その他時間_22</summary>
    Public JISSEKI_HOKA_22 As Long
    ''' <summary>
    ''' HOKA amount for day 22, with no range or sign validation.
    ''' </summary>
    Public Function get_JISSEKI_HOKA_22() As Long
        Return JISSEKI_HOKA_22
    End Function

    ''' <summary>利用_預かり時間_22</summary>
    Public JISSEKI_AZUKARI_22 As Long
    ''' <summary>
    ''' AZUKARI amount for day 22; no value is derived from the start and end times here, so the two
    ''' can disagree.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_22() As Long
        Return JISSEKI_AZUKARI_22
    End Function

    ''' <summary>利用実績_曜日_23</summary>
    Public JISSEKI_YOUBI_23 As String
    ''' <summary>
    ''' Day-of-week text for day 23, stored and returned without normalisation of case or width.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_23() As String
        Return JISSEKI_YOUBI_23
    End Function

    ''' <summary>利用実績_開締区分_23</summary>
    Public JISSEKI_KAISHOKBN_23 As String
    ''' <summary>
    ''' KAISHOKBN code for day 23 as raw text.
    ''' </summary>
    Public Function get_JISSEKI_KAISHOKBN_23() As String
        Return JISSEKI_KAISHOKBN_23
    End Function

    ''' <summary>利用実績_開始時間_23</summary>
    Public JISSEKI_RIYOU_ST_TIME_23 As String
    ''' <summary>
    ''' Start time for day 23; a field never assigned returns Nothing, so string methods called on
    ''' the result need a Nothing check first.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_23() As String
        Return JISSEKI_RIYOU_ST_TIME_23
    End Function

    ''' <summary>利用実績_終了時間_23</summary>
    Public JISSEKI_RIYOU_ED_TIME_23 As String
    ''' <summary>
    ''' End time for day 23, returned as held.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_23() As String
        Return JISSEKI_RIYOU_ED_TIME_23
    End Function

    ''' <summary>利用_朝時間_23</summary>
    Public JISSEKI_ASA_23 As Long
    ''' <summary>
    ''' Morning amount for day 23, a 64-bit integer with no unit conversion.
    ''' </summary>
    Public Function get_JISSEKI_ASA_23() As Long
        Return JISSEKI_ASA_23
    End Function

    ''' <summary>利用_夕時間_23</summary>
    Public JISSEKI_YUU_23 As Long
    ''' <summary>
    ''' Evening amount for day 23, from the public field with no caching.
    ''' </summary>
    Public Function get_JISSEKI_YUU_23() As Long
        Return JISSEKI_YUU_23
    End Function

    ''' <summary>利用_その他時間_23</summary>
    Public JISSEKI_HOKA_23 As Long
    Public Function get_JISSEKI_HOKA_23() As Long
        Return JISSEKI_HOKA_23
    End Function

    ''' <summary>利用_預かり時間_23</summary>
    Public JISSEKI_AZUKARI_23 As Long
    ''' <summary>
    ''' AZUKARI amount for day 23; returns 0 when never set.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_23() As Long
        Return JISSEKI_AZUKARI_23
    End Function

    ''' <summary>利用実績_曜日_24</summary>
    Public JISSEKI_YOUBI_24 As String
    ''' <summary>
    ''' Day-of-week text for day 24, returned unchanged.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_24() As String
        Return JISSEKI_YOUBI_24
    End Function

    ''' <summary>利用実績_開締区分_24</summary>
    Public JISSEKI_KAISHOKBN_24 As String
    ''' <summary>
    ''' KAISHOKBN code for day 24; allowed codes are not enforced by this getter.
    ''' </summary>
    Public Function get_JISSEKI_KAISHOKBN_24() As String
        Return JISSEKI_KAISHOKBN_24
    End Function

    ''' <summary>利用実績_開始時間_24</summary>
    Public JISSEKI_RIYOU_ST_TIME_24 As String
    ''' <summary>
    ''' Start time for day 24 as text; no TimeSpan or DateTime parsing takes place.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_24() As String
        Return JISSEKI_RIYOU_ST_TIME_24
    End Function

    ''' <summary>利用実績_終了時間_24</summary>
    Public JISSEKI_RIYOU_ED_TIME_24 As String
    ''' <summary>
    ''' End time for day 24; a value past midnight is kept exactly as the caller stored it.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ED_TIME_24() As String
        Return JISSEKI_RIYOU_ED_TIME_24
    End Function

    ''' <summary>利用_朝時間_24</summary>
    Public JISSEKI_ASA_24 As Long
    ''' <summary>
    ''' Morning amount for day 24.
    ''' </summary>
    Public Function get_JISSEKI_ASA_24() As Long
        Return JISSEKI_ASA_24
    End Function

    ''' <summary>利用_夕時間_24</summary>
    Public JISSEKI_YUU_24 As Long
    Public Function get_JISSEKI_YUU_24() As Long
        Return JISSEKI_YUU_24
    End Function

    ''' <summary>利用_その他時間_24</summary>
    Public JISSEKI_HOKA_24 As Long
    Public Function get_JISSEKI_HOKA_24() As Long
        Return JISSEKI_HOKA_24
    End Function

    ''' <summary>利用_預かり時間_24</summary>
    Public JISSEKI_AZUKARI_24 As Long
    ''' <summary>
    ''' AZUKARI amount for day 24, independent of the other Long fields of the day.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_24() As Long
        Return JISSEKI_AZUKARI_24
    End Function

    ''' <summary>利用実績_曜日_25</summary>
    Public JISSEKI_YOUBI_25 As String
    ''' <summary>
    ''' Day-of-week text for day 25.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_25() As String
        Return JISSEKI_YOUBI_25
    End Function

    ''' <summary>利用実績_開締区分_25</summary>
    Public JISSEKI_KAISHOKBN_25 As String
    Public Function get_JISSEKI_KAISHOKBN_25() As String
        Return JISSEKI_KAISHOKBN_25
    End Function

    ''' <summary>利用実績_開始時間_25</summary>
    Public JISSEKI_RIYOU_ST_TIME_25 As String
    ''' <summary>
    ''' Start time for day 25 as text; its format is whatever the writer used.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_25() As String
        Return JISSEKI_RIYOU_ST_TIME_25
    End Function

    ''' <summary>利用実績_終了時間_25</summary>
    Public JISSEKI_RIYOU_ED_TIME_25 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_25() As String
        Return JISSEKI_RIYOU_ED_TIME_25
    End Function

    ''' <summary>利用_朝時間_25</summary>
    Public JISSEKI_ASA_25 As Long
    ''' <summary>
    ''' Morning amount for day 25; reads 0 when never assigned.
    ''' </summary>
    Public Function get_JISSEKI_ASA_25() As Long
        Return JISSEKI_ASA_25
    End Function

    ''' <summary>利用_夕時間_25</summary>
    Public JISSEKI_YUU_25 As Long
    Public Function get_JISSEKI_YUU_25() As Long
        Return JISSEKI_YUU_25
    End Function

    ''' <summary>利用_その他時間_25</summary>
    Public JISSEKI_HOKA_25 As Long
    Public Function get_JISSEKI_HOKA_25() As Long
        Return JISSEKI_HOKA_25
    End Function

    ''' <summary>利用_預かり時間_25</summary>
    Public JISSEKI_AZUKARI_25 As Long
    ''' <summary>
    ''' AZUKARI amount for day 25, returned with no range check.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_25() As Long
        Return JISSEKI_AZUKARI_25
    End Function

    ''' <summary>利用実績_曜日_26</summary>
    Public JISSEKI_YOUBI_26 As String
    ''' <summary>
    ''' Day-of-week text for day 26; nothing ties it to the numeric suffix or to a calendar date.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_26() As String
        Return JISSEKI_YOUBI_26
    End Function

    ''' <summary>利用実績_開締区分_26</summary>
    Public JISSEKI_KAISHOKBN_26 As String
    Public Function get_JISSEKI_KAISHOKBN_26() As String
        Return JISSEKI_KAISHOKBN_26
    End Function

    ''' <summary>利用実績_開始時間_26</summary>
    Public JISSEKI_RIYOU_ST_TIME_26 As String
    ''' <summary>
    ''' Start time for day 26, stored text.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_26() As String
        Return JISSEKI_RIYOU_ST_TIME_26
    End Function

    ''' <summary>利用実績_終了時間_26</summary>
    Public JISSEKI_RIYOU_ED_TIME_26 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_26() As String
        Return JISSEKI_RIYOU_ED_TIME_26
    End Function

    ''' <summary>利用_朝時間_26</summary>
    Public JISSEKI_ASA_26 As Long
    ''' <summary>
    ''' Morning amount for day 26.
    ''' </summary>
    Public Function get_JISSEKI_ASA_26() As Long
        Return JISSEKI_ASA_26
    End Function

    ''' <summary>利用_夕時間_26</summary>
    Public JISSEKI_YUU_26 As Long
    Public Function get_JISSEKI_YUU_26() As Long
        Return JISSEKI_YUU_26
    End Function

    ''' <summary>利用_その他時間_26</summary>
    Public JISSEKI_HOKA_26 As Long
    Public Function get_JISSEKI_HOKA_26() As Long
        Return JISSEKI_HOKA_26
    End Function

    ''' <summary>利用_預かり時間_26</summary>
    Public JISSEKI_AZUKARI_26 As Long
    Public Function get_JISSEKI_AZUKARI_26() As Long
        Return JISSEKI_AZUKARI_26
    End Function

    ''' <summary>利用実績_曜日_27</summary>
    Public JISSEKI_YOUBI_27 As String
    ''' <summary>
    ''' Day-of-week text for day 27.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_27() As String
        Return JISSEKI_YOUBI_27
    End Function

    ''' <summary>利用実績_開締区分_27</summary>
    Public JISSEKI_KAISHOKBN_27 As String
    Public Function get_JISSEKI_KAISHOKBN_27() As String
        Return JISSEKI_KAISHOKBN_27
    End Function

    ''' <summary>利用実績_開始時間_27</summary>
    Public JISSEKI_RIYOU_ST_TIME_27 As String
    ''' <summary>
    ''' Start time for day 27; text comparison of times only orders correctly when all values share
    ''' one zero-padded format.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_27() As String
        Return JISSEKI_RIYOU_ST_TIME_27
    End Function

    ''' <summary>利用実績_終了時間_27</summary>
    Public JISSEKI_RIYOU_ED_TIME_27 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_27() As String
        Return JISSEKI_RIYOU_ED_TIME_27
    End Function

    ''' <summary>利用_朝時間_27</summary>
    Public JISSEKI_ASA_27 As Long
    ''' <summary>
    ''' Morning amount for day 27, a 64-bit Long.
    ''' </summary>
    Public Function get_JISSEKI_ASA_27() As Long
        Return JISSEKI_ASA_27
    End Function

    ''' <summary>利用_夕時間_27</summary>
    Public JISSEKI_YUU_27 As Long
    Public Function get_JISSEKI_YUU_27() As Long
        Return JISSEKI_YUU_27
    End Function

    ''' <summary>利用_その他時間_27</summary>
    Public JISSEKI_HOKA_27 As Long
    Public Function get_JISSEKI_HOKA_27() As Long
        Return JISSEKI_HOKA_27
    End Function

    ''' <summary>利用_預かり時間_27</summary>
    Public JISSEKI_AZUKARI_27 As Long
    Public Function get_JISSEKI_AZUKARI_27() As Long
        Return JISSEKI_AZUKARI_27
    End Function

    ''' <summary>利用実績_曜日_28</summary>
    Public JISSEKI_YOUBI_28 As String
    ''' <summary>
    ''' Day-of-week text for day 28.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_28() As String
        Return JISSEKI_YOUBI_28
    End Function

    ''' <summary>利用実績_開締区分_28</summary>
    Public JISSEKI_KAISHOKBN_28 As String
    Public Function get_JISSEKI_KAISHOKBN_28() As String
        Return JISSEKI_KAISHOKBN_28
    End Function

    ''' <summary>利用実績_開始時間_28</summary>
    Public JISSEKI_RIYOU_ST_TIME_28 As String
    Public Function get_JISSEKI_RIYOU_ST_TIME_28() As String
        Return JISSEKI_RIYOU_ST_TIME_28
    End Function

    ''' <summary>利用実績_終了時間_28</summary>
    Public JISSEKI_RIYOU_ED_TIME_28 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_28() As String
        Return JISSEKI_RIYOU_ED_TIME_28
    End Function

    ''' <summary>利用_朝時間_28</summary>
    Public JISSEKI_ASA_28 As Long
    ''' <summary>
    ''' Morning amount for day 28; 0 covers both "unset" and "zero".
    ''' </summary>
    Public Function get_JISSEKI_ASA_28() As Long
        Return JISSEKI_ASA_28
    End Function

    ''' <summary>利用_夕時間_28</summary>
    Public JISSEKI_YUU_28 As Long
    Public Function get_JISSEKI_YUU_28() As Long
        Return JISSEKI_YUU_28
    End Function

    ''' <summary>利用_その他時間_28</summary>
    Public JISSEKI_HOKA_28 As Long
    Public Function get_JISSEKI_HOKA_28() As Long
        Return JISSEKI_HOKA_28
    End Function

    ''' <summary>利用_預かり時間_28</summary>
    Public JISSEKI_AZUKARI_28 As Long
    Public Function get_JISSEKI_AZUKARI_28() As Long
        Return JISSEKI_AZUKARI_28
    End Function

    ''' <summary>利用実績_曜日_29</summary>
    Public JISSEKI_YOUBI_29 As String
    ''' <summary>
    ''' Day-of-week text for day 29; the getter exists regardless of whether the month has a 29th
    ''' day, and no calendar check is made.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_29() As String
        Return JISSEKI_YOUBI_29
    End Function

    ''' <summary>利用実績_開締区分_29</summary>
    Public JISSEKI_KAISHOKBN_29 As String
    Public Function get_JISSEKI_KAISHOKBN_29() As String
        Return JISSEKI_KAISHOKBN_29
    End Function

    ''' <summary>利用実績_開始時間_29</summary>
    Public JISSEKI_RIYOU_ST_TIME_29 As String
    Public Function get_JISSEKI_RIYOU_ST_TIME_29() As String
        Return JISSEKI_RIYOU_ST_TIME_29
    End Function

    ''' <summary>利用実績_終了時間_29</summary>
    Public JISSEKI_RIYOU_ED_TIME_29 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_29() As String
        Return JISSEKI_RIYOU_ED_TIME_29
    End Function

    ''' <summary>利用_朝時間_29</summary>
    Public JISSEKI_ASA_29 As Long
    ''' <summary>
    ''' Morning amount for day 29.
    ''' </summary>
    Public Function get_JISSEKI_ASA_29() As Long
        Return JISSEKI_ASA_29
    End Function

    ''' <summary>利用_夕時間_29</summary>
    Public JISSEKI_YUU_29 As Long
    Public Function get_JISSEKI_YUU_29() As Long
        Return JISSEKI_YUU_29
    End Function

    ''' <summary>利用_その他時間_29</summary>
    Public JISSEKI_HOKA_29 As Long
    Public Function get_JISSEKI_HOKA_29() As Long
        Return JISSEKI_HOKA_29
    End Function

    ''' <summary>利用_預かり時間_29</summary>
    Public JISSEKI_AZUKARI_29 As Long
    Public Function get_JISSEKI_AZUKARI_29() As Long
        Return JISSEKI_AZUKARI_29
    End Function

    ''' <summary>利用実績_曜日_30</summary>
    Public JISSEKI_YOUBI_30 As String
    ''' <summary>
    ''' Day-of-week text for day 30, with the same absence of a calendar check as day 29.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_30() As String
        Return JISSEKI_YOUBI_30
    End Function

    ''' <summary>利用実績_開締区分_30</summary>
    Public JISSEKI_KAISHOKBN_30 As String
    Public Function get_JISSEKI_KAISHOKBN_30() As String
        Return JISSEKI_KAISHOKBN_30
    End Function

    ''' <summary>利用実績_開始時間_30</summary>
    Public JISSEKI_RIYOU_ST_TIME_30 As String
    Public Function get_JISSEKI_RIYOU_ST_TIME_30() As String
        Return JISSEKI_RIYOU_ST_TIME_30
    End Function

    ''' <summary>利用実績_終了時間_30</summary>
    Public JISSEKI_RIYOU_ED_TIME_30 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_30() As String
        Return JISSEKI_RIYOU_ED_TIME_30
    End Function

    ''' <summary>利用_朝時間_30</summary>
    Public JISSEKI_ASA_30 As Long
    ''' <summary>
    ''' Morning amount for day 30.
    ''' </summary>
    Public Function get_JISSEKI_ASA_30() As Long
        Return JISSEKI_ASA_30
    End Function

    ''' <summary>利用_夕時間_30</summary>
    Public JISSEKI_YUU_30 As Long
    Public Function get_JISSEKI_YUU_30() As Long
        Return JISSEKI_YUU_30
    End Function

    ''' <summary>利用_その他時間_30</summary>
    Public JISSEKI_HOKA_30 As Long
    Public Function get_JISSEKI_HOKA_30() As Long
        Return JISSEKI_HOKA_30
    End Function

    ''' <summary>利用_預かり時間_30</summary>
    Public JISSEKI_AZUKARI_30 As Long
    Public Function get_JISSEKI_AZUKARI_30() As Long
        Return JISSEKI_AZUKARI_30
    End Function

    ''' <summary>利用実績_曜日_31</summary>
    Public JISSEKI_YOUBI_31 As String
    ''' <summary>
    ''' Day-of-week text for day 31, the highest day suffix with a getter in this part of the class.
    ''' </summary>
    Public Function get_JISSEKI_YOUBI_31() As String
        Return JISSEKI_YOUBI_31
    End Function

    ''' <summary>利用実績_開締区分_31</summary>
    Public JISSEKI_KAISHOKBN_31 As String
    Public Function get_JISSEKI_KAISHOKBN_31() As String
        Return JISSEKI_KAISHOKBN_31
    End Function

    ''' <summary>利用実績_開始時間_31</summary>
    Public JISSEKI_RIYOU_ST_TIME_31 As String
    ''' <summary>
    ''' Start time for day 31 as stored text.
    ''' </summary>
    Public Function get_JISSEKI_RIYOU_ST_TIME_31() As String
        Return JISSEKI_RIYOU_ST_TIME_31
    End Function

    ''' <summary>利用実績_終了時間_31</summary>
    Public JISSEKI_RIYOU_ED_TIME_31 As String
    Public Function get_JISSEKI_RIYOU_ED_TIME_31() As String
        Return JISSEKI_RIYOU_ED_TIME_31
    End Function

    ''' <summary>利用_朝時間_31</summary>
    Public JISSEKI_ASA_31 As Long
    Public Function get_JISSEKI_ASA_31() As Long
        Return JISSEKI_ASA_31
    End Function

    ''' <summary>利用_夕時間_31</summary>
    Public JISSEKI_YUU_31 As Long
    Public Function get_JISSEKI_YUU_31() As Long
        Return JISSEKI_YUU_31
    End Function

    ''' <summary>利用_その他時間_31</summary>
    Public JISSEKI_HOKA_31 As Long
    Public Function get_JISSEKI_HOKA_31() As Long
        Return JISSEKI_HOKA_31
    End Function

    ''' <summary>利用_預かり時間_31</summary>
    Public JISSEKI_AZUKARI_31 As Long
    ''' <summary>
    ''' AZUKARI amount for day 31, returned with no range check.
    ''' </summary>
    Public Function get_JISSEKI_AZUKARI_31() As Long
        Return JISSEKI_AZUKARI_31
    End Function

    ''' <summary>無効FLG</summary>
    Public DISABLED_FLG As String
    ''' <summary>
    ''' DISABLED_FLG is a String, while DEL_FLG is set through a Long, so the two flags must be
    ''' tested with different comparisons.
    ''' </summary>
    Public Function get_DISABLED_FLG() As String
        Return DISABLED_FLG
    End Function

    ''' <summary>基準超過フラグ</summary>
    Public STD_FLG As String
    ''' <summary>
    ''' STD_FLG is returned as text; which values mean set or clear is not decided by this getter.
    ''' </summary>
    Public Function get_STD_FLG() As String
        Return STD_FLG
    End Function

    ''' <summary>朝シミュレーション発生フラグ</summary>
    Public SUT_ASA_FLG As String
    ''' <summary>
    ''' SUT_ASA_FLG is returned as stored text, with no Boolean conversion.
    ''' </summary>
    Public Function get_SUT_ASA_FLG() As String
        Return SUT_ASA_FLG
    End Function

    ''' <summary>最大延長時刻（朝）</summary>
    Public MAX_ASA_ENCHO As String
    ''' <summary>
    ''' MAX_ASA_ENCHO is a time held as a String, so it is not comparable numerically with the Long
    ''' ASA amounts without parsing.
    ''' </summary>
    Public Function get_MAX_ASA_ENCHO() As String
        Return MAX_ASA_ENCHO
    End Function

    ''' <summary>夕シミュレーション発生フラグ</summary>
    Public SUT_YU_FLG As String
    ''' <summary>
    ''' SUT_YU_FLG mirrors SUT_ASA_FLG for the evening side and is also plain text.
    ''' </summary>
    Public Function get_SUT_YU_FLG() As String
        Return SUT_YU_FLG
    End Function

    ''' <summary>最大延長時刻（夕）</summary>
    Public MAX_YU_ENCHO As String
    ''' <summary>
    ''' MAX_YU_ENCHO is held as text, like MAX_ASA_ENCHO, with no format check.
    ''' </summary>
    Public Function get_MAX_YU_ENCHO() As String
        Return MAX_YU_ENCHO
    End Function

    ''' <summary>休日障害時FLG</summary>
    Public KYUJITSU_SHOUGAIJI_FLG As String
    ''' <summary>
    ''' KYUJITSU_SHOUGAIJI_FLG is returned as raw text.
    ''' </summary>
    Public Function get_KYUJITSU_SHOUGAIJI_FLG() As String
        Return KYUJITSU_SHOUGAIJI_FLG
    End Function

    ''' <summary>8時間超過回数</summary>
    Public OVER_8H_KAISU As String
    ''' <summary>
    ''' OVER_8H_KAISU is a String rather than a number, so a caller that adds counts must parse it
    ''' first. For example, "3" and "4" concatenate to "34" with the &amp; operator instead of
    ''' summing to 7.
    ''' </summary>
    Public Function get_OVER_8H_KAISU() As String
        Return OVER_8H_KAISU
    End Function

    ''' <summary>作成時間</summary>
    Public CREATE_TIME As String
    ''' <summary>
    ''' CREATE_TIME is stored as text; this getter applies no date parsing or time-zone handling.
    ''' </summary>
    Public Function get_CREATE_TIME() As String
        Return CREATE_TIME
    End Function

    ''' <summary>更新時間</summary>
    Public UPDATE_TIME As String
    ''' <summary>
    ''' UPDATE_TIME is stored as text and is not set automatically by any setter in this class part,
    ''' so it only changes when some code assigns it.
    ''' </summary>
    Public Function get_UPDATE_TIME() As String
        Return UPDATE_TIME
    End Function

    ''' <summary>作成ユーザーID</summary>
    Public CREATE_USER_ID As String
    ''' <summary>
    ''' CREATE_USER_ID is returned as text.
    ''' </summary>
    Public Function get_CREATE_USER_ID() As String
        Return CREATE_USER_ID
    End Function

    ''' <summary>作成ユーザー名</summary>
    Public CREATE_USER_NAME As String
    Public Function get_CREATE_USER_NAME() As String
        Return CREATE_USER_NAME
    End Function

    ''' <summary>更新ユーザーID</summary>
    Public UPDATE_USER_ID As String
    ''' <summary>
    ''' UPDATE_USER_ID, like UPDATE_TIME, is not touched by the setters shown, so those setters
    ''' leave it unchanged.
    ''' </summary>
    Public Function get_UPDATE_USER_ID() As String
        Return UPDATE_USER_ID
    End Function

    ''' <summary>更新ユーザー名</summary>
    Public UPDATE_USER_NAME As String
    Public Function get_UPDATE_USER_NAME() As String
        Return UPDATE_USER_NAME
    End Function

    ''' <summary>世代管理番号</summary>
    Public VERSION As String
    ''' <summary>
    ''' VERSION is a String, so text comparison puts "10" before "9". Numeric ordering needs a
    ''' conversion first.
    ''' </summary>
    Public Function get_VERSION() As String
        Return VERSION
    End Function

    ''' <summary>世代管理親番号</summary>
    Public S_VERSION As String
    ''' <summary>
    ''' S_VERSION is returned as text; nothing here links it to VERSION or checks that the two
    ''' differ.
    ''' </summary>
    Public Function get_S_VERSION() As String
        Return S_VERSION
    End Function

    ''' <summary>予備01</summary>
    Public YOBI_01 As String
    ''' <summary>
    ''' YOBI_01 is a spare text field that is returned unchanged; no meaning is attached to it here.
    ''' </summary>
    Public Function get_YOBI_01() As String
        Return YOBI_01
    End Function

    ''' <summary>予備02</summary>
    Public YOBI_02 As String
    Public Function get_YOBI_02() As String
        Return YOBI_02
    End Function

    ''' <summary>予備03</summary>
    Public YOBI_03 As String
    Public Function get_YOBI_03() As String
        Return YOBI_03
    End Function

    ''' <summary>予備04</summary>
    Public YOBI_04 As String
    Public Function get_YOBI_04() As String
        Return YOBI_04
    End Function

    ''' <summary>予備05</summary>
    Public YOBI_05 As String
    ''' <summary>
    ''' YOBI_05 is spare text, returned as stored.
    ''' </summary>
    Public Function get_YOBI_05() As String
        Return YOBI_05
    End Function

    ''' <summary>予備06</summary>
    Public YOBI_06 As String
    Public Function get_YOBI_06() As String
        Return YOBI_06
    End Function

    ''' <summary>予備07</summary>
    Public YOBI_07 As String
    Public Function get_YOBI_07() As String
        Return YOBI_07
    End Function

    ''' <summary>予備08</summary>
    Public YOBI_08 As String
    Public Function get_YOBI_08() As String
        Return YOBI_08
    End Function

    ''' <summary>予備09</summary>
    Public YOBI_09 As String
    Public Function get_YOBI_09() As String
        Return YOBI_09
    End Function

    ''' <summary>予備10</summary>
    Public YOBI_10 As String
    ''' <summary>
    ''' YOBI_10 is the last of the spare fields and, like the others, is Nothing until assigned.
    ''' </summary>
    Public Function get_YOBI_10() As String
        Return YOBI_10
    End Function

    ''' <summary>ID（主キー）</summary>
    Public Sub set_SEIKYUMEISAI_JISSEKI_CD_PK(pVal As Long)
        ' Stores the key as given. This setter performs no duplicate or sign check, so uniqueness
        ' depends entirely on whatever supplies the value.
        SEIKYUMEISAI_JISSEKI_CD_PK = pVal
    End Sub

    ''' <summary>施設番号</summary>
    Public Sub set_SHISETSU_NO(pVal As String)
        ' VB passes the argument ByVal by default, so the assignment copies the string reference
        ' and leaves the caller's variable untouched. Passing Nothing stores Nothing.
        SHISETSU_NO = pVal
    End Sub

    ''' <summary>履歴番号</summary>
    Public Sub set_RIREKI_NO(pVal As Long)
        ' The RIREKI_NO value is stored with no increment or comparison against the earlier value;
        ' a later call simply overwrites it.
        RIREKI_NO = pVal
    End Sub

    ''' <summary>請求年月（年月日）</summary>
    Public Sub set_SEIKYU_DATE(pVal As String)
        ' The date is accepted as text and stored without parsing, so an invalid or differently
        ' formatted date is kept as it is.
        SEIKYU_DATE = pVal
    End Sub

    ''' <summary>支給対象月（年月日）</summary>
    Public Sub set_SHIKYUTAISYO_DATE(pVal As String)
        ' Stores the SHIKYUTAISYO_DATE text with no check that it relates to SEIKYU_DATE.
        SHIKYUTAISYO_DATE = pVal
    End Sub

    ''' <summary>班番号</summary>
    Public Sub set_HAN_NO(pVal As Long)
        ' HAN_NO is a Long; an Integer argument widens implicitly with no loss of value.
        HAN_NO = pVal
    End Sub

    ''' <summary>認定証番号</summary>
    Public Sub set_NINTEISHO_NO(pVal As String)
        ' Because NINTEISHO_NO is text, leading zeros survive: "0012" stays "0012", whereas a Long
        ' would hold 12.
        NINTEISHO_NO = pVal
    End Sub

    ''' <summary>児童番号</summary>
    Public Sub set_JIDOU_NO(pVal As Long)
        ' JIDOU_NO is a Long, so any leading zeros present in the source are lost before this
        ' call: "0012" converted to Long arrives as 12.
        JIDOU_NO = pVal
    End Sub

    ''' <summary>削除FLG</summary>
    Public Sub set_DEL_FLG(pVal As Long)
        ' DEL_FLG is a Long, unlike the String DISABLED_FLG. The value is stored as given, and no
        ' restriction to 0 and 1 is applied.
        DEL_FLG = pVal
    End Sub

    ''' <summary>預かり種別</summary>
    Public Sub set_AZUKARI_SBT(pVal As String)
        ' AZUKARI_SBT is stored as raw text; its allowed values are not checked here.
        AZUKARI_SBT = pVal
    End Sub

    ''' <summary>利用実績_曜日_1</summary>
    Public Sub set_JISSEKI_YOUBI_1(pVal As String)
        ' The day-1 group begins here; each setter in a day group touches one field only, so a
        ' partly filled day is possible if a caller sets some fields and not others.
        JISSEKI_YOUBI_1 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_1</summary>
    Public Sub set_JISSEKI_KAISHOKBN_1(pVal As String)
        ' KAISHOKBN for day 1 is stored unvalidated; an unknown code is kept as given.
        JISSEKI_KAISHOKBN_1 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_1</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_1(pVal As String)
        ' Stores the day-1 start time as text. No check against the end time is made, and the
        ' order in which start and end are set does not matter.
        JISSEKI_RIYOU_ST_TIME_1 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_1</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_1(pVal As String)
        ' Stores the day-1 end time; setting it does not recompute any of the day's Long amounts.
        JISSEKI_RIYOU_ED_TIME_1 = pVal
    End Sub

    ''' <summary>利用_朝時間_1</summary>
    Public Sub set_JISSEKI_ASA_1(pVal As Long)
        ' Takes a Long. With Option Strict Off, a Double argument converts implicitly with
        ' banker's rounding: 2.5 becomes 2 and 3.5 becomes 4. With Option Strict On, such a call
        ' does not compile without an explicit conversion.
        JISSEKI_ASA_1 = pVal
    End Sub

    ''' <summary>利用_夕時間_1</summary>
    Public Sub set_JISSEKI_YUU_1(pVal As Long)
        ' Stores the evening amount for day 1 directly; a negative value is accepted as it stands.
        JISSEKI_YUU_1 = pVal
    End Sub

    ''' <summary>利用_その他時間_1</summary>
    Public Sub set_JISSEKI_HOKA_1(pVal As Long)
        ' The HOKA amount for day 1 is stored independently, so no sum with ASA and YUU is
        ' maintained.
        JISSEKI_HOKA_1 = pVal
    End Sub

    ''' <summary>利用_預かり時間_1</summary>
    Public Sub set_JISSEKI_AZUKARI_1(pVal As Long)
        ' Stores the AZUKARI amount for day 1; the previous value is overwritten, not added to.
        JISSEKI_AZUKARI_1 = pVal
    End Sub

    ''' <summary>利用実績_曜日_2</summary>
    Public Sub set_JISSEKI_YOUBI_2(pVal As String)
        ' Day-2 day-of-week text, stored as given with no check against a calendar.
        JISSEKI_YOUBI_2 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_2</summary>
    Public Sub set_JISSEKI_KAISHOKBN_2(pVal As String)
        JISSEKI_KAISHOKBN_2 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_2</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_2(pVal As String)
        JISSEKI_RIYOU_ST_TIME_2 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_2</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_2(pVal As String)
        JISSEKI_RIYOU_ED_TIME_2 = pVal
    End Sub

    ''' <summary>利用_朝時間_2</summary>
    Public Sub set_JISSEKI_ASA_2(pVal As Long)
        ' Day-2 morning amount; storing 0 here is indistinguishable from never calling this
        ' setter.
        JISSEKI_ASA_2 = pVal
    End Sub

    ''' <summary>利用_夕時間_2</summary>
    Public Sub set_JISSEKI_YUU_2(pVal As Long)
        JISSEKI_YUU_2 = pVal
    End Sub

    ''' <summary>利用_その他時間_2</summary>
    Public Sub set_JISSEKI_HOKA_2(pVal As Long)
        JISSEKI_HOKA_2 = pVal
    End Sub

    ''' <summary>利用_預かり時間_2</summary>
    Public Sub set_JISSEKI_AZUKARI_2(pVal As Long)
        JISSEKI_AZUKARI_2 = pVal
    End Sub

    ''' <summary>利用実績_曜日_3</summary>
    Public Sub set_JISSEKI_YOUBI_3(pVal As String)
        ' Day-3 day-of-week text, stored unchanged.
        JISSEKI_YOUBI_3 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_3</summary>
    Public Sub set_JISSEKI_KAISHOKBN_3(pVal As String)
        JISSEKI_KAISHOKBN_3 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_3</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_3(pVal As String)
        ' Day-3 start time as text; callers should keep one time format so that later comparisons
        ' of the text stay consistent.
        JISSEKI_RIYOU_ST_TIME_3 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_3</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_3(pVal As String)
        JISSEKI_RIYOU_ED_TIME_3 = pVal
    End Sub

    ''' <summary>利用_朝時間_3</summary>
    Public Sub set_JISSEKI_ASA_3(pVal As Long)
        JISSEKI_ASA_3 = pVal
    End Sub

    ''' <summary>利用_夕時間_3</summary>
    Public Sub set_JISSEKI_YUU_3(pVal As Long)
        JISSEKI_YUU_3 = pVal
    End Sub

    ''' <summary>利用_その他時間_3</summary>
    Public Sub set_JISSEKI_HOKA_3(pVal As Long)
        JISSEKI_HOKA_3 = pVal
    End Sub

    ''' <summary>利用_預かり時間_3</summary>
    Public Sub set_JISSEKI_AZUKARI_3(pVal As Long)
        JISSEKI_AZUKARI_3 = pVal
    End Sub

    ''' <summary>利用実績_曜日_4</summary>
    Public Sub set_JISSEKI_YOUBI_4(pVal As String)
        ' Day-4 day-of-week text.
        JISSEKI_YOUBI_4 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_4</summary>
    Public Sub set_JISSEKI_KAISHOKBN_4(pVal As String)
        JISSEKI_KAISHOKBN_4 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_4</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_4(pVal As String)
        JISSEKI_RIYOU_ST_TIME_4 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_4</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_4(pVal As String)
        JISSEKI_RIYOU_ED_TIME_4 = pVal
    End Sub

    ''' <summary>利用_朝時間_4</summary>
    Public Sub set_JISSEKI_ASA_4(pVal As Long)
        ' Day-4 morning amount, a Long stored with no range check.
        JISSEKI_ASA_4 = pVal
    End Sub

    ''' <summary>利用_夕時間_4</summary>
    Public Sub set_JISSEKI_YUU_4(pVal As Long)
        JISSEKI_YUU_4 = pVal
    End Sub

    ''' <summary>利用_その他時間_4</summary>
    Public Sub set_JISSEKI_HOKA_4(pVal As Long)
        JISSEKI_HOKA_4 = pVal
    End Sub

    ''' <summary>利用_預かり時間_4</summary>
    Public Sub set_JISSEKI_AZUKARI_4(pVal As Long)
        JISSEKI_AZUKARI_4 = pVal
    End Sub

    ''' <summary>利用実績_曜日_5</summary>
    Public Sub set_JISSEKI_YOUBI_5(pVal As String)
        ' Day-5 day-of-week text.
        JISSEKI_YOUBI_5 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_5</summary>
    Public Sub set_JISSEKI_KAISHOKBN_5(pVal As String)
        JISSEKI_KAISHOKBN_5 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_5</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_5(pVal As String)
        JISSEKI_RIYOU_ST_TIME_5 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_5</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_5(pVal As String)
        JISSEKI_RIYOU_ED_TIME_5 = pVal
    End Sub

    ''' <summary>利用_朝時間_5</summary>
    Public Sub set_JISSEKI_ASA_5(pVal As Long)
        JISSEKI_ASA_5 = pVal
    End Sub

    ''' <summary>利用_夕時間_5</summary>
    Public Sub set_JISSEKI_YUU_5(pVal As Long)
        JISSEKI_YUU_5 = pVal
    End Sub

    ''' <summary>利用_その他時間_5</summary>
    Public Sub set_JISSEKI_HOKA_5(pVal As Long)
        JISSEKI_HOKA_5 = pVal
    End Sub

    ''' <summary>利用_預かり時間_5</summary>
    Public Sub set_JISSEKI_AZUKARI_5(pVal As Long)
        JISSEKI_AZUKARI_5 = pVal
    End Sub

    ''' <summary>利用実績_曜日_6</summary>
    Public Sub set_JISSEKI_YOUBI_6(pVal As String)
        ' Day-6 day-of-week text.
        JISSEKI_YOUBI_6 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_6</summary>
    Public Sub set_JISSEKI_KAISHOKBN_6(pVal As String)
        JISSEKI_KAISHOKBN_6 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_6</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_6(pVal As String)
        JISSEKI_RIYOU_ST_TIME_6 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_6</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_6(pVal As String)
        JISSEKI_RIYOU_ED_TIME_6 = pVal
    End Sub

    ''' <summary>利用_朝時間_6</summary>
    Public Sub set_JISSEKI_ASA_6(pVal As Long)
        JISSEKI_ASA_6 = pVal
    End Sub

    ''' <summary>利用_夕時間_6</summary>
    Public Sub set_JISSEKI_YUU_6(pVal As Long)
        JISSEKI_YUU_6 = pVal
    End Sub

    ''' <summary>利用_その他時間_6</summary>
    Public Sub set_JISSEKI_HOKA_6(pVal As Long)
        JISSEKI_HOKA_6 = pVal
    End Sub

    ''' <summary>利用_預かり時間_6</summary>
    Public Sub set_JISSEKI_AZUKARI_6(pVal As Long)
        JISSEKI_AZUKARI_6 = pVal
    End Sub

    ''' <summary>利用実績_曜日_7</summary>
    Public Sub set_JISSEKI_YOUBI_7(pVal As String)
        ' Day-7 day-of-week text.
        JISSEKI_YOUBI_7 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_7</summary>
    Public Sub set_JISSEKI_KAISHOKBN_7(pVal As String)
        JISSEKI_KAISHOKBN_7 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_7</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_7(pVal As String)
        JISSEKI_RIYOU_ST_TIME_7 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_7</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_7(pVal As String)
        JISSEKI_RIYOU_ED_TIME_7 = pVal
    End Sub

    ''' <summary>利用_朝時間_7</summary>
    Public Sub set_JISSEKI_ASA_7(pVal As Long)
        JISSEKI_ASA_7 = pVal
    End Sub

    ''' <summary>利用_夕時間_7</summary>
    Public Sub set_JISSEKI_YUU_7(pVal As Long)
        JISSEKI_YUU_7 = pVal
    End Sub

    ''' <summary>利用_その他時間_7</summary>
    Public Sub set_JISSEKI_HOKA_7(pVal As Long)
        JISSEKI_HOKA_7 = pVal
    End Sub

    ''' <summary>利用_預かり時間_7</summary>
    Public Sub set_JISSEKI_AZUKARI_7(pVal As Long)
        JISSEKI_AZUKARI_7 = pVal
    End Sub

    ''' <summary>利用実績_曜日_8</summary>
    Public Sub set_JISSEKI_YOUBI_8(pVal As String)
        ' Day-8 day-of-week text; nothing ties the value to the day suffix.
        JISSEKI_YOUBI_8 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_8</summary>
    Public Sub set_JISSEKI_KAISHOKBN_8(pVal As String)
        JISSEKI_KAISHOKBN_8 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_8</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_8(pVal As String)
        JISSEKI_RIYOU_ST_TIME_8 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_8</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_8(pVal As String)
        JISSEKI_RIYOU_ED_TIME_8 = pVal
    End Sub

    ''' <summary>利用_朝時間_8</summary>
    Public Sub set_JISSEKI_ASA_8(pVal As Long)
        JISSEKI_ASA_8 = pVal
    End Sub

    ''' <summary>利用_夕時間_8</summary>
    Public Sub set_JISSEKI_YUU_8(pVal As Long)
        JISSEKI_YUU_8 = pVal
    End Sub

    ''' <summary>利用_その他時間_8</summary>
    Public Sub set_JISSEKI_HOKA_8(pVal As Long)
        JISSEKI_HOKA_8 = pVal
    End Sub

    ''' <summary>利用_預かり時間_8</summary>
    Public Sub set_JISSEKI_AZUKARI_8(pVal As Long)
        JISSEKI_AZUKARI_8 = pVal
    End Sub

    ''' <summary>利用実績_曜日_9</summary>
    Public Sub set_JISSEKI_YOUBI_9(pVal As String)
        ' Day-9 day-of-week text.
        JISSEKI_YOUBI_9 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_9</summary>
    Public Sub set_JISSEKI_KAISHOKBN_9(pVal As String)
        JISSEKI_KAISHOKBN_9 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_9</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_9(pVal As String)
        JISSEKI_RIYOU_ST_TIME_9 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_9</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_9(pVal As String)
        JISSEKI_RIYOU_ED_TIME_9 = pVal
    End Sub

    ''' <summary>利用_朝時間_9</summary>
    Public Sub set_JISSEKI_ASA_9(pVal As Long)
        JISSEKI_ASA_9 = pVal
    End Sub

    ''' <summary>利用_夕時間_9</summary>
    Public Sub set_JISSEKI_YUU_9(pVal As Long)
        JISSEKI_YUU_9 = pVal
    End Sub

    ''' <summary>利用_その他時間_9</summary>
    Public Sub set_JISSEKI_HOKA_9(pVal As Long)
        JISSEKI_HOKA_9 = pVal
    End Sub

    ''' <summary>利用_預かり時間_9</summary>
    Public Sub set_JISSEKI_AZUKARI_9(pVal As Long)
        JISSEKI_AZUKARI_9 = pVal
    End Sub

    ''' <summary>利用実績_曜日_10</summary>
    Public Sub set_JISSEKI_YOUBI_10(pVal As String)
        ' Day-10 day-of-week text.
        JISSEKI_YOUBI_10 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_10</summary>
    Public Sub set_JISSEKI_KAISHOKBN_10(pVal As String)
        JISSEKI_KAISHOKBN_10 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_10</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_10(pVal As String)
        JISSEKI_RIYOU_ST_TIME_10 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_10</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_10(pVal As String)
        JISSEKI_RIYOU_ED_TIME_10 = pVal
    End Sub

    ''' <summary>利用_朝時間_10</summary>
    Public Sub set_JISSEKI_ASA_10(pVal As Long)
        JISSEKI_ASA_10 = pVal
    End Sub

    ''' <summary>利用_夕時間_10</summary>
    Public Sub set_JISSEKI_YUU_10(pVal As Long)
        JISSEKI_YUU_10 = pVal
    End Sub

    ''' <summary>利用_その他時間_10</summary>
    Public Sub set_JISSEKI_HOKA_10(pVal As Long)
        JISSEKI_HOKA_10 = pVal
    End Sub

    ''' <summary>利用_預かり時間_10</summary>
    Public Sub set_JISSEKI_AZUKARI_10(pVal As Long)
        JISSEKI_AZUKARI_10 = pVal
    End Sub

    ''' <summary>利用実績_曜日_11</summary>
    Public Sub set_JISSEKI_YOUBI_11(pVal As String)
        ' Day-11 day-of-week text.
        JISSEKI_YOUBI_11 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_11</summary>
    Public Sub set_JISSEKI_KAISHOKBN_11(pVal As String)
        JISSEKI_KAISHOKBN_11 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_11</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_11(pVal As String)
        JISSEKI_RIYOU_ST_TIME_11 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_11</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_11(pVal As String)
        JISSEKI_RIYOU_ED_TIME_11 = pVal
    End Sub

    ''' <summary>利用_朝時間_11</summary>
    Public Sub set_JISSEKI_ASA_11(pVal As Long)
        JISSEKI_ASA_11 = pVal
    End Sub

    ''' <summary>利用_夕時間_11</summary>
    Public Sub set_JISSEKI_YUU_11(pVal As Long)
        JISSEKI_YUU_11 = pVal
    End Sub

    ''' <summary>利用_その他時間_11</summary>
    Public Sub set_JISSEKI_HOKA_11(pVal As Long)
        JISSEKI_HOKA_11 = pVal
    End Sub

    ''' <summary>利用_預かり時間_11</summary>
    Public Sub set_JISSEKI_AZUKARI_11(pVal As Long)
        JISSEKI_AZUKARI_11 = pVal
    End Sub

    ''' <summary>利用実績_曜日_12</summary>
    Public Sub set_JISSEKI_YOUBI_12(pVal As String)
        ' Day-12 day-of-week text.
        JISSEKI_YOUBI_12 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_12</summary>
    Public Sub set_JISSEKI_KAISHOKBN_12(pVal As String)
        JISSEKI_KAISHOKBN_12 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_12</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_12(pVal As String)
        JISSEKI_RIYOU_ST_TIME_12 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_12</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_12(pVal As String)
        JISSEKI_RIYOU_ED_TIME_12 = pVal
    End Sub

    ''' <summary>利用_朝時間_12</summary>
    Public Sub set_JISSEKI_ASA_12(pVal As Long)
        JISSEKI_ASA_12 = pVal
    End Sub

    ''' <summary>利用_夕時間_12</summary>
    Public Sub set_JISSEKI_YUU_12(pVal As Long)
        JISSEKI_YUU_12 = pVal
    End Sub

    ''' <summary>利用_その他時間_12</summary>
    Public Sub set_JISSEKI_HOKA_12(pVal As Long)
        JISSEKI_HOKA_12 = pVal
    End Sub

    ''' <summary>利用_預かり時間_12</summary>
    Public Sub set_JISSEKI_AZUKARI_12(pVal As Long)
        JISSEKI_AZUKARI_12 = pVal
    End Sub

    ''' <summary>利用実績_曜日_13</summary>
    Public Sub set_JISSEKI_YOUBI_13(pVal As String)
        ' Day-13 day-of-week text.
        JISSEKI_YOUBI_13 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_13</summary>
    Public Sub set_JISSEKI_KAISHOKBN_13(pVal As String)
        JISSEKI_KAISHOKBN_13 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_13</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_13(pVal As String)
        JISSEKI_RIYOU_ST_TIME_13 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_13</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_13(pVal As String)
        JISSEKI_RIYOU_ED_TIME_13 = pVal
    End Sub

    ''' <summary>利用_朝時間_13</summary>
    Public Sub set_JISSEKI_ASA_13(pVal As Long)
        JISSEKI_ASA_13 = pVal
    End Sub

    ''' <summary>利用_夕時間_13</summary>
    Public Sub set_JISSEKI_YUU_13(pVal As Long)
        JISSEKI_YUU_13 = pVal
    End Sub

    ''' <summary>利用_その他時間_13</summary>
    Public Sub set_JISSEKI_HOKA_13(pVal As Long)
        JISSEKI_HOKA_13 = pVal
    End Sub

    ''' <summary>利用_預かり時間_13</summary>
    Public Sub set_JISSEKI_AZUKARI_13(pVal As Long)
        JISSEKI_AZUKARI_13 = pVal
    End Sub

    ''' <summary>利用実績_曜日_14</summary>
    Public Sub set_JISSEKI_YOUBI_14(pVal As String)
        ' Day-14 day-of-week text.
        JISSEKI_YOUBI_14 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_14</summary>
    Public Sub set_JISSEKI_KAISHOKBN_14(pVal As String)
        JISSEKI_KAISHOKBN_14 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_14</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_14(pVal As String)
        JISSEKI_RIYOU_ST_TIME_14 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_14</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_14(pVal As String)
        JISSEKI_RIYOU_ED_TIME_14 = pVal
    End Sub

    ''' <summary>利用_朝時間_14</summary>
    Public Sub set_JISSEKI_ASA_14(pVal As Long)
        JISSEKI_ASA_14 = pVal
    End Sub

    ''' <summary>利用_夕時間_14</summary>
    Public Sub set_JISSEKI_YUU_14(pVal As Long)
        JISSEKI_YUU_14 = pVal
    End Sub

    ''' <summary>利用_その他時間_14</summary>
    Public Sub set_JISSEKI_HOKA_14(pVal As Long)
        JISSEKI_HOKA_14 = pVal
    End Sub

    ''' <summary>利用_預かり時間_14</summary>
    Public Sub set_JISSEKI_AZUKARI_14(pVal As Long)
        JISSEKI_AZUKARI_14 = pVal
    End Sub

    ''' <summary>利用実績_曜日_15</summary>
    Public Sub set_JISSEKI_YOUBI_15(pVal As String)
        ' Day-15 day-of-week text.
        JISSEKI_YOUBI_15 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_15</summary>
    Public Sub set_JISSEKI_KAISHOKBN_15(pVal As String)
        JISSEKI_KAISHOKBN_15 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_15</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_15(pVal As String)
        JISSEKI_RIYOU_ST_TIME_15 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_15</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_15(pVal As String)
        JISSEKI_RIYOU_ED_TIME_15 = pVal
    End Sub

    ''' <summary>利用_朝時間_15</summary>
    Public Sub set_JISSEKI_ASA_15(pVal As Long)
        JISSEKI_ASA_15 = pVal
    End Sub

    ''' <summary>利用_夕時間_15</summary>
    Public Sub set_JISSEKI_YUU_15(pVal As Long)
        JISSEKI_YUU_15 = pVal
    End Sub

    ''' <summary>利用_その他時間_15</summary>
    Public Sub set_JISSEKI_HOKA_15(pVal As Long)
        JISSEKI_HOKA_15 = pVal
    End Sub

    ''' <summary>利用_預かり時間_15</summary>
    Public Sub set_JISSEKI_AZUKARI_15(pVal As Long)
        JISSEKI_AZUKARI_15 = pVal
    End Sub

    ''' <summary>利用実績_曜日_16</summary>
    Public Sub set_JISSEKI_YOUBI_16(pVal As String)
        ' Day-16 day-of-week text.
        JISSEKI_YOUBI_16 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_16</summary>
    Public Sub set_JISSEKI_KAISHOKBN_16(pVal As String)
        JISSEKI_KAISHOKBN_16 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_16</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_16(pVal As String)
        JISSEKI_RIYOU_ST_TIME_16 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_16</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_16(pVal As String)
        JISSEKI_RIYOU_ED_TIME_16 = pVal
    End Sub

    ''' <summary>利用_朝時間_16</summary>
    Public Sub set_JISSEKI_ASA_16(pVal As Long)
        ' Day-16 morning amount; as with every Long setter here, the value is stored exactly and
        ' not rounded.
        JISSEKI_ASA_16 = pVal
    End Sub

    ''' <summary>利用_夕時間_16</summary>
    Public Sub set_JISSEKI_YUU_16(pVal As Long)
        JISSEKI_YUU_16 = pVal
    End Sub

    ''' <summary>利用_その他時間_16</summary>
    Public Sub set_JISSEKI_HOKA_16(pVal As Long)
        JISSEKI_HOKA_16 = pVal
    End Sub

    ''' <summary>利用_預かり時間_16</summary>
    Public Sub set_JISSEKI_AZUKARI_16(pVal As Long)
        JISSEKI_AZUKARI_16 = pVal
    End Sub

    ''' <summary>利用実績_曜日_17</summary>
    Public Sub set_JISSEKI_YOUBI_17(pVal As String)
        ' Day-17 day-of-week text.
        JISSEKI_YOUBI_17 = pVal
    End Sub

    ''' <summary>利用実績_開締区分_17</summary>
    Public Sub set_JISSEKI_KAISHOKBN_17(pVal As String)
        JISSEKI_KAISHOKBN_17 = pVal
    End Sub

    ''' <summary>利用実績_開始時間_17</summary>
    Public Sub set_JISSEKI_RIYOU_ST_TIME_17(pVal As String)
        ' Day-17 start time, stored as text with no format check.
        JISSEKI_RIYOU_ST_TIME_17 = pVal
    End Sub

    ''' <summary>利用実績_終了時間_17</summary>
    Public Sub set_JISSEKI_RIYOU_ED_TIME_17(pVal As String)
        JISSEKI_RIYOU_ED_TIME_17 = pVal
    End Sub

    ''' <summary>利用_朝時間_17</summary>
    Public Sub set_JISSEKI_ASA_17(pVal As Long)
        JISSEKI_ASA_17 = pVal
    End Sub

    ''' <summary>利用_夕時間_17</summary>
    Public Sub set_JISSEKI_YUU_17(pVal As Long)
        JISSEKI_YUU_17 = pVal
    End Sub

    ''' <summary>利用_その他時間_17</summary>
    Public Sub set_JISSEKI_HOKA_17(pVal As Long)
        JISSEKI_HOKA_17 = pVal
    End Sub

    ''' <summary>利用_預かり時間_17</summary>
    Public Sub set_JISSEKI_AZUKARI_17(pVal As Long)
        ' Day-17 AZUKARI amount; it replaces any earlier value.
        JISSEKI_AZUKARI_17 = pVal
    End Sub

    ''' <summary>利用実績_曜日_18</summary>
    Public Sub set_JISSEKI_YOUBI_18(pVal As String)
        ' Day-18 day-of-week text, stored as given. Setting it does not fill in any other day-18
        ' field, so the rest of that group keeps its earlier values, which are Nothing or 0 if
        ' never assigned.
        JISSEKI_YOUBI_18 = pVal
    End Sub

End Class
