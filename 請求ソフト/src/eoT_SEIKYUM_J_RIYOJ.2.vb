' Holds usage records for days 18 through 31 of a month, plus row-level flags, audit fields, two
' version values and ten spare fields, and exposes one Sub per field that assigns its argument to
' the matching member. Each day uses up to eight values: weekday, start category, start time and
' end time as Strings, and morning, evening, other and azukari amounts as Long. The setters do not
' depend on one another and share no state beyond the fields they write, so they can be called in
' any order. The class also declares that it implements ICloneable.
Partial Public Class eoT_SEIKYUM_J_RIYOJ
    Implements ICloneable
    '実績_開始区分_18
    '実績_利用開始時間_18
    '実績_利用終了時間_18
    '実績_朝_18
    '実績_夕_18
    '実績_他_18
    '実績_預かり_18
    '実績_曜日_19
    '実績_開始区分_19
    '実績_利用開始時間_19
    '実績_利用終了時間_19
    '実績_朝_19
    '実績_夕_19
    '実績_他_19
    '実績_預かり_19
    '実績_曜日_20
    '実績_開始区分_20
    '実績_利用開始時間_20
    '実績_利用終了時間_20
    '実績_朝_20
    '実績_夕_20
    '実績_他_20
    '実績_預かり_20
    '実績_曜日_21
    '実績_開始区分_21
    '実績_利用開始時間_21
    '実績_利用終了時間_21
    '実績_朝_21
    '実績_夕_21
    '実績_他_21
    '実績_預かり_21
    '実績_曜日_22
    '実績_開始区分_22
    '実績_利用開始時間_22
    '実績_利用終了時間_22
    '実績_朝_22
    '実績_夕_22
    '実績_他_22
    '実績_預かり_22
    '実績_曜日_23
    '実績_開始区分_23
    '実績_利用開始時間_23
    '実績_利用終了時間_23
    '実績_朝_23
    '実績_夕_23
    '実績_他_23
    '実績_預かり_23
    '実績_曜日_24
    '実績_開始区分_24
    '実績_利用開始時間_24
    '実績_利用終了時間_24
    '実績_朝_24
    '実績_夕_24
    '実績_他_24
    '実績_預かり_24
    '実績_曜日_25
    '実績_開始区分_25
    '実績_利用開始時間_25
    '実績_利用終了時間_25
    '実績_朝_25
    '実績_夕_25
    '実績_他_25
    '実績_預かり_25
    '実績_曜日_26
    '実績_開始区分_26
    '実績_利用開始時間_26
    '実績_利用終了時間_26
    '実績_朝_26
    '実績_夕_26
    '実績_他_26
    '実績_預かり_26
    '実績_曜日_27
    '実績_開始区分_27
    '実績_利用開始時間_27
    '実績_利用終了時間_27
    '実績_朝_27
    '実績_夕_27
    '実績_他_27
    '実績_預かり_27
    '実績_曜日_28
    '実績_開始区分_28
    '実績_利用開始時間_28
    '実績_利用終了時間_28
    '実績_朝_28
    '実績_夕_28
    '実績_他_28
    '実績_預かり_28
    '実績_曜日_29
    '実績_開始区分_29
    '実績_利用開始時間_29
    '実績_利用終了時間_29
    '実績_朝_29
    '実績_夕_29
    '実績_他_29
    '実績_預かり_29
    '実績_曜日_30
    '実績_開始区分_30
    '実績_利用開始時間_30
    '実績_利用終了時間_30
    '実績_朝_30
    '実績_夕_30
    '実績_他_30
    '実績_預かり_30
    '実績_曜日_31
    '実績_開始区分_31
    '実績_利用開始時間_31
    '実績_利用終了時間_31
    '実績_朝_31
    '実績_夕_31
    '実績_他_31
    '実績_預かり_31
    '削除フラグ
    '基準内時間対応フラグ
    '早朝夜間非該当_朝フラグ
    '早朝夜間非該当_朝最大延長時間
    '早朝夜間非該当_夕フラグ
    '早朝夜間非該当_夕最大延長時間
    '休日請求対象時間フラグ
    '8時間超え回数
    '作成日時
    '更新日時
    '作成者ID
    '作成者名
    '更新者ID
    '更新者名
    'バージョン
    'データバージョン
    '予備01
    '予備02
    '予備03
    '予備04
    '予備05
    '予備06
    '予備07
    '予備08
    '予備09
    '予備10
    ' 実績_開始区分_18
    Public Sub set_JISSEKI_KAISHOKBN_18(ByVal pVal As String)
        ' Day 18 starts here with its start category. The setter stores the string exactly as
        ' passed, with no check against any list of allowed codes, so Nothing or an empty string
        ' lands in the field unchanged.
        Me.JISSEKI_KAISHOKBN_18 = pVal
    End Sub
    ' 実績_利用開始時間_18
    Public Sub set_JISSEKI_RIYOU_ST_TIME_18(ByVal pVal As String)
        ' Times are kept as text, not as a date or a number, so their format is whatever the
        ' caller supplies. For example, "0900" and "09:00" would be stored as two different
        ' values, and nothing here normalises them.
        Me.JISSEKI_RIYOU_ST_TIME_18 = pVal
    End Sub
    ' 実績_利用終了時間_18
    Public Sub set_JISSEKI_RIYOU_ED_TIME_18(ByVal pVal As String)
        ' The end time is set independently of the start time. Nothing here checks that the end
        ' follows the start, so a pair such as start "18:00" and end "08:00" is accepted as is.
        Me.JISSEKI_RIYOU_ED_TIME_18 = pVal
    End Sub
    ' 実績_朝_18
    Public Sub set_JISSEKI_ASA_18(ByVal pVal As Long)
        ' A day has four amount fields (morning, evening, other and azukari), and all are Long.
        ' Any value in the Long range is stored, including zero and negatives, with no cap or
        ' rounding.
        Me.JISSEKI_ASA_18 = pVal
    End Sub
    ' 実績_夕_18
    Public Sub set_JISSEKI_YUU_18(ByVal pVal As Long)
        ' The evening amount is stored separately from the morning one, so setting either never
        ' alters the other.
        Me.JISSEKI_YUU_18 = pVal
    End Sub
    ' 実績_他_18
    Public Sub set_JISSEKI_HOKA_18(ByVal pVal As Long)
        ' The "other" amount is a third Long slot beside morning and evening. These setters never
        ' sum or cross-check the three.
        Me.JISSEKI_HOKA_18 = pVal
    End Sub
    ' 実績_預かり_18
    Public Sub set_JISSEKI_AZUKARI_18(ByVal pVal As Long)
        ' This is the last day-18 setter. The next block repeats the same pattern for day 19,
        ' starting with the weekday.
        Me.JISSEKI_AZUKARI_18 = pVal
    End Sub
    ' 実績_曜日_19
    Public Sub set_JISSEKI_YOUBI_19(ByVal pVal As String)
        ' From day 19 through day 31, each day has eight setters in a fixed order: weekday, start
        ' category, start time, end time, then the four Long amounts. The weekday is a free
        ' String, so a name, a code or Nothing is kept verbatim.
        Me.JISSEKI_YOUBI_19 = pVal
    End Sub
    ' 実績_開始区分_19
    Public Sub set_JISSEKI_KAISHOKBN_19(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_19 = pVal
    End Sub
    ' 実績_利用開始時間_19
    Public Sub set_JISSEKI_RIYOU_ST_TIME_19(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_19 = pVal
    End Sub
    ' 実績_利用終了時間_19
    Public Sub set_JISSEKI_RIYOU_ED_TIME_19(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_19 = pVal
    End Sub
    ' 実績_朝_19
    Public Sub set_JISSEKI_ASA_19(ByVal pVal As Long)
        Me.JISSEKI_ASA_19 = pVal
    End Sub
    ' 実績_夕_19
    Public Sub set_JISSEKI_YUU_19(ByVal pVal As Long)
        Me.JISSEKI_YUU_19 = pVal
    End Sub
    ' 実績_他_19
    Public Sub set_JISSEKI_HOKA_19(ByVal pVal As Long)
        Me.JISSEKI_HOKA_19 = pVal
    End Sub
    ' 実績_預かり_19
    Public Sub set_JISSEKI_AZUKARI_19(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_19 = pVal
    End Sub
    ' 実績_曜日_20
    Public Sub set_JISSEKI_YOUBI_20(ByVal pVal As String)
        ' Only the numeric suffix in each method name ties a setter to its day. Calling a _20
        ' setter with data meant for day 21 is therefore not detected.
        Me.JISSEKI_YOUBI_20 = pVal
    End Sub
    ' 実績_開始区分_20
    Public Sub set_JISSEKI_KAISHOKBN_20(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_20 = pVal
    End Sub
    ' 実績_利用開始時間_20
    Public Sub set_JISSEKI_RIYOU_ST_TIME_20(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_20 = pVal
    End Sub
    ' 実績_利用終了時間_20
    Public Sub set_JISSEKI_RIYOU_ED_TIME_20(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_20 = pVal
    End Sub
    ' 実績_朝_20
    Public Sub set_JISSEKI_ASA_20(ByVal pVal As Long)
        Me.JISSEKI_ASA_20 = pVal
    End Sub
    ' 実績_夕_20
    Public Sub set_JISSEKI_YUU_20(ByVal pVal As Long)
        Me.JISSEKI_YUU_20 = pVal
    End Sub
    ' 実績_他_20
    Public Sub set_JISSEKI_HOKA_20(ByVal pVal As Long)
        Me.JISSEKI_HOKA_20 = pVal
    End Sub
    ' 実績_預かり_20
    Public Sub set_JISSEKI_AZUKARI_20(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_20 = pVal
    End Sub
    ' 実績_曜日_21
    Public Sub set_JISSEKI_YOUBI_21(ByVal pVal As String)
        Me.JISSEKI_YOUBI_21 = pVal
    End Sub
    ' 実績_開始区分_21
    Public Sub set_JISSEKI_KAISHOKBN_21(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_21 = pVal
    End Sub
    ' 実績_利用開始時間_21
    Public Sub set_JISSEKI_RIYOU_ST_TIME_21(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_21 = pVal
    End Sub
    ' 実績_利用終了時間_21
    Public Sub set_JISSEKI_RIYOU_ED_TIME_21(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_21 = pVal
    End Sub
    ' 実績_朝_21
    Public Sub set_JISSEKI_ASA_21(ByVal pVal As Long)
        Me.JISSEKI_ASA_21 = pVal
    End Sub
    ' 実績_夕_21
    Public Sub set_JISSEKI_YUU_21(ByVal pVal As Long)
        Me.JISSEKI_YUU_21 = pVal
    End Sub
    ' 実績_他_21
    Public Sub set_JISSEKI_HOKA_21(ByVal pVal As Long)
        Me.JISSEKI_HOKA_21 = pVal
    End Sub
    ' 実績_預かり_21
    Public Sub set_JISSEKI_AZUKARI_21(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_21 = pVal
    End Sub
    ' 実績_曜日_22
    Public Sub set_JISSEKI_YOUBI_22(ByVal pVal As String)
        Me.JISSEKI_YOUBI_22 = pVal
    End Sub
    ' 実績_開始区分_22
    Public Sub set_JISSEKI_KAISHOKBN_22(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_22 = pVal
    End Sub
    ' 実績_利用開始時間_22
    Public Sub set_JISSEKI_RIYOU_ST_TIME_22(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_22 = pVal
    End Sub
    ' 実績_利用終了時間_22
    Public Sub set_JISSEKI_RIYOU_ED_TIME_22(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_22 = pVal
    End Sub
    ' 実績_朝_22
    Public Sub set_JISSEKI_ASA_22(ByVal pVal As Long)
        Me.JISSEKI_ASA_22 = pVal
    End Sub
    ' 実績_夕_22
    Public Sub set_JISSEKI_YUU_22(ByVal pVal As Long)
        Me.JISSEKI_YUU_22 = pVal
    End Sub
    ' 実績_他_22
    Public Sub set_JISSEKI_HOKA_22(ByVal pVal As Long)
        Me.JISSEKI_HOKA_22 = pVal
    End Sub
    ' 実績_預かり_22
    Public Sub set_JISSEKI_AZUKARI_22(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_22 = pVal
    End Sub
    ' 実績_曜日_23
    Public Sub set_JISSEKI_YOUBI_23(ByVal pVal As String)
        ' The days are separate fields rather than an array. Changing the per-day layout means
        ' editing the matching setter in every block from 18 to 31 so the blocks stay consistent.
        Me.JISSEKI_YOUBI_23 = pVal
    End Sub
    ' 実績_開始区分_23
    Public Sub set_JISSEKI_KAISHOKBN_23(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_23 = pVal
    End Sub
    ' 実績_利用開始時間_23
    Public Sub set_JISSEKI_RIYOU_ST_TIME_23(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_23 = pVal
    End Sub
    ' 実績_利用終了時間_23
    Public Sub set_JISSEKI_RIYOU_ED_TIME_23(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_23 = pVal
    End Sub
    ' 実績_朝_23
    Public Sub set_JISSEKI_ASA_23(ByVal pVal As Long)
        Me.JISSEKI_ASA_23 = pVal
    End Sub
    ' 実績_夕_23
    Public Sub set_JISSEKI_YUU_23(ByVal pVal As Long)
        Me.JISSEKI_YUU_23 = pVal
    End Sub
    ' 実績_他_23
    Public Sub set_JISSEKI_HOKA_23(ByVal pVal As Long)
        Me.JISSEKI_HOKA_23 = pVal
    End Sub
    ' 実績_預かり_23
    Public Sub set_JISSEKI_AZUKARI_23(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_23 = pVal
    End Sub
    ' 実績_曜日_24
    Public Sub set_JISSEKI_YOUBI_24(ByVal pVal As String)
        Me.JISSEKI_YOUBI_24 = pVal
    End Sub
    ' 実績_開始区分_24
    Public Sub set_JISSEKI_KAISHOKBN_24(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_24 = pVal
    End Sub
    ' 実績_利用開始時間_24
    Public Sub set_JISSEKI_RIYOU_ST_TIME_24(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_24 = pVal
    End Sub
    ' 実績_利用終了時間_24
    Public Sub set_JISSEKI_RIYOU_ED_TIME_24(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_24 = pVal
    End Sub
    ' 実績_朝_24
    Public Sub set_JISSEKI_ASA_24(ByVal pVal As Long)
        Me.JISSEKI_ASA_24 = pVal
    End Sub
    ' 実績_夕_24
    Public Sub set_JISSEKI_YUU_24(ByVal pVal As Long)
        Me.JISSEKI_YUU_24 = pVal
    End Sub
    ' 実績_他_24
    Public Sub set_JISSEKI_HOKA_24(ByVal pVal As Long)
        Me.JISSEKI_HOKA_24 = pVal
    End Sub
    ' 実績_預かり_24
    Public Sub set_JISSEKI_AZUKARI_24(ByVal pVal As Long)
        ' The azukari amount is independent of the same day's start and end times. It can be set
        ' even when no times are stored for that day.
        Me.JISSEKI_AZUKARI_24 = pVal
    End Sub
    ' 実績_曜日_25
    Public Sub set_JISSEKI_YOUBI_25(ByVal pVal As String)
        Me.JISSEKI_YOUBI_25 = pVal
    End Sub
    ' 実績_開始区分_25
    Public Sub set_JISSEKI_KAISHOKBN_25(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_25 = pVal
    End Sub
    ' 実績_利用開始時間_25
    Public Sub set_JISSEKI_RIYOU_ST_TIME_25(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_25 = pVal
    End Sub
    ' 実績_利用終了時間_25
    Public Sub set_JISSEKI_RIYOU_ED_TIME_25(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_25 = pVal
    End Sub
    ' 実績_朝_25
    Public Sub set_JISSEKI_ASA_25(ByVal pVal As Long)
        Me.JISSEKI_ASA_25 = pVal
    End Sub
    ' 実績_夕_25
    Public Sub set_JISSEKI_YUU_25(ByVal pVal As Long)
        Me.JISSEKI_YUU_25 = pVal
    End Sub
    ' 実績_他_25
    Public Sub set_JISSEKI_HOKA_25(ByVal pVal As Long)
        Me.JISSEKI_HOKA_25 = pVal
    End Sub
    ' 実績_預かり_25
    Public Sub set_JISSEKI_AZUKARI_25(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_25 = pVal
    End Sub
    ' 実績_曜日_26
    Public Sub set_JISSEKI_YOUBI_26(ByVal pVal As String)
        Me.JISSEKI_YOUBI_26 = pVal
    End Sub
    ' 実績_開始区分_26
    Public Sub set_JISSEKI_KAISHOKBN_26(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_26 = pVal
    End Sub
    ' 実績_利用開始時間_26
    Public Sub set_JISSEKI_RIYOU_ST_TIME_26(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_26 = pVal
    End Sub
    ' 実績_利用終了時間_26
    Public Sub set_JISSEKI_RIYOU_ED_TIME_26(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_26 = pVal
    End Sub
    ' 実績_朝_26
    Public Sub set_JISSEKI_ASA_26(ByVal pVal As Long)
        Me.JISSEKI_ASA_26 = pVal
    End Sub
    ' 実績_夕_26
    Public Sub set_JISSEKI_YUU_26(ByVal pVal As Long)
        Me.JISSEKI_YUU_26 = pVal
    End Sub
    ' 実績_他_26
    Public Sub set_JISSEKI_HOKA_26(ByVal pVal As Long)
        Me.JISSEKI_HOKA_26 = pVal
    End Sub
    ' 実績_預かり_26
    Public Sub set_JISSEKI_AZUKARI_26(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_26 = pVal
    End Sub
    ' 実績_曜日_27
    Public Sub set_JISSEKI_YOUBI_27(ByVal pVal As String)
        Me.JISSEKI_YOUBI_27 = pVal
    End Sub
    ' 実績_開始区分_27
    Public Sub set_JISSEKI_KAISHOKBN_27(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_27 = pVal
    End Sub
    ' 実績_利用開始時間_27
    Public Sub set_JISSEKI_RIYOU_ST_TIME_27(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_27 = pVal
    End Sub
    ' 実績_利用終了時間_27
    Public Sub set_JISSEKI_RIYOU_ED_TIME_27(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_27 = pVal
    End Sub
    ' 実績_朝_27
    Public Sub set_JISSEKI_ASA_27(ByVal pVal As Long)
        Me.JISSEKI_ASA_27 = pVal
    End Sub
    ' 実績_夕_27
    Public Sub set_JISSEKI_YUU_27(ByVal pVal As Long)
        Me.JISSEKI_YUU_27 = pVal
    End Sub
    ' 実績_他_27
    Public Sub set_JISSEKI_HOKA_27(ByVal pVal As Long)
        Me.JISSEKI_HOKA_27 = pVal
    End Sub
    ' 実績_預かり_27
    Public Sub set_JISSEKI_AZUKARI_27(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_27 = pVal
    End Sub
    ' 実績_曜日_28
    Public Sub set_JISSEKI_YOUBI_28(ByVal pVal As String)
        Me.JISSEKI_YOUBI_28 = pVal
    End Sub
    ' 実績_開始区分_28
    Public Sub set_JISSEKI_KAISHOKBN_28(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_28 = pVal
    End Sub
    ' 実績_利用開始時間_28
    Public Sub set_JISSEKI_RIYOU_ST_TIME_28(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_28 = pVal
    End Sub
    ' 実績_利用終了時間_28
    Public Sub set_JISSEKI_RIYOU_ED_TIME_28(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_28 = pVal
    End Sub
    ' 実績_朝_28
    Public Sub set_JISSEKI_ASA_28(ByVal pVal As Long)
        Me.JISSEKI_ASA_28 = pVal
    End Sub
    ' 実績_夕_28
    Public Sub set_JISSEKI_YUU_28(ByVal pVal As Long)
        Me.JISSEKI_YUU_28 = pVal
    End Sub
    ' 実績_他_28
    Public Sub set_JISSEKI_HOKA_28(ByVal pVal As Long)
        Me.JISSEKI_HOKA_28 = pVal
    End Sub
    ' 実績_預かり_28
    Public Sub set_JISSEKI_AZUKARI_28(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_28 = pVal
    End Sub
    ' 実績_曜日_29
    Public Sub set_JISSEKI_YOUBI_29(ByVal pVal As String)
        ' Nothing in these setters prevents writing days 29, 30 or 31 for a shorter month. Whether
        ' those fields stay empty is left to the caller.
        Me.JISSEKI_YOUBI_29 = pVal
    End Sub
    ' 実績_開始区分_29
    Public Sub set_JISSEKI_KAISHOKBN_29(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_29 = pVal
    End Sub
    ' 実績_利用開始時間_29
    Public Sub set_JISSEKI_RIYOU_ST_TIME_29(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_29 = pVal
    End Sub
    ' 実績_利用終了時間_29
    Public Sub set_JISSEKI_RIYOU_ED_TIME_29(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_29 = pVal
    End Sub
    ' 実績_朝_29
    Public Sub set_JISSEKI_ASA_29(ByVal pVal As Long)
        Me.JISSEKI_ASA_29 = pVal
    End Sub
    ' 実績_夕_29
    Public Sub set_JISSEKI_YUU_29(ByVal pVal As Long)
        Me.JISSEKI_YUU_29 = pVal
    End Sub
    ' 実績_他_29
    Public Sub set_JISSEKI_HOKA_29(ByVal pVal As Long)
        Me.JISSEKI_HOKA_29 = pVal
    End Sub
    ' 実績_預かり_29
    Public Sub set_JISSEKI_AZUKARI_29(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_29 = pVal
    End Sub
    ' 実績_曜日_30
    Public Sub set_JISSEKI_YOUBI_30(ByVal pVal As String)
        Me.JISSEKI_YOUBI_30 = pVal
    End Sub
    ' 実績_開始区分_30
    Public Sub set_JISSEKI_KAISHOKBN_30(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_30 = pVal
    End Sub
    ' 実績_利用開始時間_30
    Public Sub set_JISSEKI_RIYOU_ST_TIME_30(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_30 = pVal
    End Sub
    ' 実績_利用終了時間_30
    Public Sub set_JISSEKI_RIYOU_ED_TIME_30(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_30 = pVal
    End Sub
    ' 実績_朝_30
    Public Sub set_JISSEKI_ASA_30(ByVal pVal As Long)
        Me.JISSEKI_ASA_30 = pVal
    End Sub
    ' 実績_夕_30
    Public Sub set_JISSEKI_YUU_30(ByVal pVal As Long)
        Me.JISSEKI_YUU_30 = pVal
    End Sub
    ' 実績_他_30
    Public Sub set_JISSEKI_HOKA_30(ByVal pVal As Long)
        Me.JISSEKI_HOKA_30 = pVal
    End Sub
    ' 実績_預かり_30
    Public Sub set_JISSEKI_AZUKARI_30(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_30 = pVal
    End Sub
    ' 実績_曜日_31
    Public Sub set_JISSEKI_YOUBI_31(ByVal pVal As String)
        ' Day 31 is the last day handled. Its block ends with the azukari setter below, after
        ' which the setters move to row-level fields.
        Me.JISSEKI_YOUBI_31 = pVal
    End Sub
    ' 実績_開始区分_31
    Public Sub set_JISSEKI_KAISHOKBN_31(ByVal pVal As String)
        Me.JISSEKI_KAISHOKBN_31 = pVal
    End Sub
    ' 実績_利用開始時間_31
    Public Sub set_JISSEKI_RIYOU_ST_TIME_31(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ST_TIME_31 = pVal
    End Sub
    ' 実績_利用終了時間_31
    Public Sub set_JISSEKI_RIYOU_ED_TIME_31(ByVal pVal As String)
        Me.JISSEKI_RIYOU_ED_TIME_31 = pVal
    End Sub
    ' 実績_朝_31
    Public Sub set_JISSEKI_ASA_31(ByVal pVal As Long)
        Me.JISSEKI_ASA_31 = pVal
    End Sub
    ' 実績_夕_31
    Public Sub set_JISSEKI_YUU_31(ByVal pVal As Long)
        Me.JISSEKI_YUU_31 = pVal
    End Sub
    ' 実績_他_31
    Public Sub set_JISSEKI_HOKA_31(ByVal pVal As Long)
        Me.JISSEKI_HOKA_31 = pVal
    End Sub
    ' 実績_預かり_31
    Public Sub set_JISSEKI_AZUKARI_31(ByVal pVal As Long)
        Me.JISSEKI_AZUKARI_31 = pVal
    End Sub
    ' 削除フラグ
    Public Sub set_DISABLED_FLG(ByVal pVal As String)
        ' The deletion flag is only a String field. Setting it does not remove the record or clear
        ' any day values, and the meaning of its contents is left to the code that reads it.
        Me.DISABLED_FLG = pVal
    End Sub
    ' 基準内時間対応フラグ
    Public Sub set_STD_FLG(ByVal pVal As String)
        ' Row-level flags are Strings, not Booleans. Values such as "1", "0" or an empty string
        ' are stored as passed, with no conversion.
        Me.STD_FLG = pVal
    End Sub
    ' 早朝夜間非該当_朝フラグ
    Public Sub set_SUT_ASA_FLG(ByVal pVal As String)
        Me.SUT_ASA_FLG = pVal
    End Sub
    ' 早朝夜間非該当_朝最大延長時間
    Public Sub set_MAX_ASA_ENCHO(ByVal pVal As String)
        ' The maximum morning extension is stored as text, even though it reads as an amount of
        ' time. Callers that need arithmetic must convert it themselves, and a non-numeric string
        ' is not rejected here.
        Me.MAX_ASA_ENCHO = pVal
    End Sub
    ' 早朝夜間非該当_夕フラグ
    Public Sub set_SUT_YU_FLG(ByVal pVal As String)
        ' The evening flag and the evening maximum extension mirror the morning pair above and are
        ' set independently of it.
        Me.SUT_YU_FLG = pVal
    End Sub
    ' 早朝夜間非該当_夕最大延長時間
    Public Sub set_MAX_YU_ENCHO(ByVal pVal As String)
        Me.MAX_YU_ENCHO = pVal
    End Sub
    ' 休日請求対象時間フラグ
    Public Sub set_KYUJITSU_SHOUGAIJI_FLG(ByVal pVal As String)
        Me.KYUJITSU_SHOUGAIJI_FLG = pVal
    End Sub
    ' 8時間超え回数
    Public Sub set_OVER_8H_KAISU(ByVal pVal As String)
        ' This count is held as a String. Passing "2" stores the text "2"; no numeric check or
        ' conversion takes place, so "abc" is accepted too.
        Me.OVER_8H_KAISU = pVal
    End Sub
    ' 作成日時
    Public Sub set_CREATE_TIME(ByVal pVal As String)
        ' Timestamps are plain Strings. This setter does not stamp the current time, so the caller
        ' must supply the creation time, and setting it leaves the update time untouched.
        Me.CREATE_TIME = pVal
    End Sub
    ' 更新日時
    Public Sub set_UPDATE_TIME(ByVal pVal As String)
        ' Like the creation time, the update time is only what the caller passes. Nothing here
        ' refreshes it when other fields change.
        Me.UPDATE_TIME = pVal
    End Sub
    ' 作成者ID
    Public Sub set_CREATE_USER_ID(ByVal pVal As String)
        ' The creator ID and creator name are separate fields with no link between them, so they
        ' can disagree if they are set from different sources.
        Me.CREATE_USER_ID = pVal
    End Sub
    ' 作成者名
    Public Sub set_CREATE_USER_NAME(ByVal pVal As String)
        Me.CREATE_USER_NAME = pVal
    End Sub
    ' 更新者ID
    Public Sub set_UPDATE_USER_ID(ByVal pVal As String)
        ' The updater ID and name follow the same rule as the creator pair and are kept apart from
        ' it, so setting the updater never overwrites the creator.
        Me.UPDATE_USER_ID = pVal
    End Sub
    ' 更新者名
    Public Sub set_UPDATE_USER_NAME(ByVal pVal As String)
        Me.UPDATE_USER_NAME = pVal
    End Sub
    ' バージョン
    Public Sub set_VERSION(ByVal pVal As String)
        ' Two version fields exist side by side. Setting one never touches the other, and neither
        ' is incremented automatically here.
        Me.VERSION = pVal
    End Sub
    ' データバージョン
    Public Sub set_S_VERSION(ByVal pVal As String)
        Me.S_VERSION = pVal
    End Sub
    ' 予備01
    Public Sub set_YOBI_01(ByVal pVal As String)
        ' All ten spare fields use the same plain String setter with no validation. In this code
        ' they mean nothing beyond storing whatever is assigned.
        Me.YOBI_01 = pVal
    End Sub
    ' 予備02
    Public Sub set_YOBI_02(ByVal pVal As String)
        Me.YOBI_02 = pVal
    End Sub
    ' 予備03
    Public Sub set_YOBI_03(ByVal pVal As String)
        Me.YOBI_03 = pVal
    End Sub
    ' 予備04
    Public Sub set_YOBI_04(ByVal pVal As String)
        Me.YOBI_04 = pVal
    End Sub
    ' 予備05
    Public Sub set_YOBI_05(ByVal pVal As String)
        Me.YOBI_05 = pVal
    End Sub
    ' 予備06
    Public Sub set_YOBI_06(ByVal pVal As String)
        Me.YOBI_06 = pVal
    End Sub
    ' 予備07
    Public Sub set_YOBI_07(ByVal pVal As String)
        Me.YOBI_07 = pVal
    End Sub
    ' 予備08
    Public Sub set_YOBI_08(ByVal pVal As String)
        Me.YOBI_08 = pVal
    End Sub
    ' 予備09
    Public Sub set_YOBI_09(ByVal pVal As String)
        Me.YOBI_09 = pVal
    End Sub
    ' 予備10
    Public Sub set_YOBI_10(ByVal pVal As String)
        ' This is the last spare field. Like every setter in this file, it returns nothing and has
        ' no effect besides its single assignment.
        Me.YOBI_10 = pVal
    End Sub
End Class
