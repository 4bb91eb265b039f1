''' <summary>
''' Holds one row of the T_SEIKYUM_JS_CODE table in private fields, each read and written through a
''' get_/set_ pair, and turns the current values into the text of an INSERT statement. The
''' constructor calls Clear, so a new object starts with every Long at 0 and every String at an
''' empty string rather than Nothing. Callers fill the fields through the setters and then call
''' SQL_Insert to get the statement. Clone gives a shallow copy that can be changed and inserted on
''' its own. The key field is carried on the object, but SQL_Insert does not write it; the inserted
''' key comes from a database sequence called through nextval.
''' </summary>
Public Class eoT_SEIKYUM_JS_CODE
    Implements ICloneable
    ''' <summary>
    ''' Key field. SQL_Insert puts the nextval sequence call in this column instead of this value,
    ''' so whatever is set here never reaches an inserted row.
    ''' </summary>
    Private SEIKYUMEISAI_JIDOUCD_PK As Long
    Private SHISETSU_NO As String
    Private RIREKI_NO As Long
    Private SEIKYU_DATE As String
    Private SHIKYUTAISYO_DATE As String
    Private HAN_NO As Long
    Private NINTEISHO_NO As String
    Private JIDOU_NO As Long
    ''' <summary>
    ''' DEL_FLG is a Long, while DISABLED_FLG below is a String. SQL_Insert writes the first
    ''' unquoted and passes the second through strNull, so if a column type changes, the field type
    ''' and its handling in SQL_Insert must change with it.
    ''' </summary>
    Private DEL_FLG As Long
    Private KYUHUSHUBETU As String
    Private MEISAI_NO As Long
    Private SEIKYUCD As String
    ''' <summary>
    ''' KINGAKU, SHIKYUJISSEKI and SAGAKU are stored separately. Nothing in this class derives
    ''' SAGAKU from the other two, so a caller that changes one amount must set any related amount
    ''' itself.
    ''' </summary>
    Private KINGAKU As Long
    Private SHIKYUJISSEKI As Long
    Private SAGAKU As Long
    Private DISABLED_FLG As String
    Private CREATE_TIME As String
    Private UPDATE_TIME As String
    Private CREATE_USER_ID As String
    Private CREATE_USER_NAME As String
    Private UPDATE_USER_ID As String
    Private UPDATE_USER_NAME As String
    ''' <summary>
    ''' VERSION and S_VERSION are plain strings here. This class never compares or increments them;
    ''' they are only stored and inserted.
    ''' </summary>
    Private VERSION As String
    Private S_VERSION As String
    ''' <summary>
    ''' YOBI_01 to YOBI_10 are handled like every other string column: stored as given and inserted
    ''' through strNull. Nothing here reads any meaning from them.
    ''' </summary>
    Private YOBI_01 As String
    Private YOBI_02 As String
    Private YOBI_03 As String
    Private YOBI_04 As String
    Private YOBI_05 As String
    Private YOBI_06 As String
    Private YOBI_07 As String
    Private YOBI_08 As String
    Private YOBI_09 As String
    Private YOBI_10 As String

    ''' <summary>
    ''' Calling Clear here means no String field starts as Nothing. An object that is built and
    ''' inserted without any setter calls therefore writes 0 and the strNull result for an empty
    ''' string.
    ''' </summary>
    Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' MemberwiseClone copies each field. Every field is a Long or an immutable String, so a setter
    ''' call on the copy only replaces the copy's field and leaves the original unchanged.
    ''' </summary>
    Public Function Clone() As eoT_SEIKYUM_JS_CODE
        Return CType(Me.MemberwiseClone(), eoT_SEIKYUM_JS_CODE)
    End Function

    ''' <summary>
    ''' Private explicit ICloneable implementation, so code using the class directly sees the typed
    ''' Clone. Through the interface it returns the same shallow copy as Object.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Clone()
    End Function

    ''' <summary>
    ''' Each getter returns its field exactly as stored, with no trimming or conversion. After
    ''' Clear, String getters return an empty string rather than Nothing.
    ''' </summary>
    Public Function get_SEIKYUMEISAI_JIDOUCD_PK() As Long
        Return SEIKYUMEISAI_JIDOUCD_PK
    End Function

    Public Function get_SHISETSU_NO() As String
        Return SHISETSU_NO
    End Function

    Public Function get_RIREKI_NO() As Long
        Return RIREKI_NO
    End Function

    Public Function get_SEIKYU_DATE() As String
        Return SEIKYU_DATE
    End Function

    Public Function get_SHIKYUTAISYO_DATE() As String
        Return SHIKYUTAISYO_DATE
    End Function

    Public Function get_HAN_NO() As Long
        Return HAN_NO
    End Function

    Public Function get_NINTEISHO_NO() As String
        Return NINTEISHO_NO
    End Function

    Public Function get_JIDOU_NO() As Long
        Return JIDOU_NO
    End Function

    Public Function get_DEL_FLG() As Long
        Return DEL_FLG
    End Function

    Public Function get_KYUHUSHUBETU() As String
        Return KYUHUSHUBETU
    End Function

    Public Function get_MEISAI_NO() As Long
        Return MEISAI_NO
    End Function

    Public Function get_SEIKYUCD() As String
        Return SEIKYUCD
    End Function

    Public Function get_KINGAKU() As Long
        Return KINGAKU
    End Function

    Public Function get_SHIKYUJISSEKI() As Long
        Return SHIKYUJISSEKI
    End Function

    Public Function get_SAGAKU() As Long
        Return SAGAKU
    End Function

    Public Function get_DISABLED_FLG() As String
        Return DISABLED_FLG
    End Function

    Public Function get_CREATE_TIME() As String
        Return CREATE_TIME
    End Function

    Public Function get_UPDATE_TIME() As String
        Return UPDATE_TIME
    End Function

    Public Function get_CREATE_USER_ID() As String
        Return CREATE_USER_ID
    End Function

    Public Function get_CREATE_USER_NAME() As String
        Return CREATE_USER_NAME
    End Function

    Public Function get_UPDATE_USER_ID() As String
        Return UPDATE_USER_ID
    End Function

    Public Function get_UPDATE_USER_NAME() As String
        Return UPDATE_USER_NAME
    End Function

    Public Function get_VERSION() As String
        Return VERSION
    End Function

    Public Function get_S_VERSION() As String
        Return S_VERSION
    End Function

    Public Function get_YOBI_01() As String
        Return YOBI_01
    End Function

    Public Function get_YOBI_02() As String
        Return YOBI_02
    End Function

    Public Function get_YOBI_03() As String
        Return YOBI_03
    End Function

    Public Function get_YOBI_04() As String
        Return YOBI_04
    End Function

    Public Function get_YOBI_05() As String
        Return YOBI_05
    End Function

    Public Function get_YOBI_06() As String
        Return YOBI_06
    End Function

    Public Function get_YOBI_07() As String
        Return YOBI_07
    End Function

    Public Function get_YOBI_08() As String
        Return YOBI_08
    End Function

    Public Function get_YOBI_09() As String
        Return YOBI_09
    End Function

    Public Function get_YOBI_10() As String
        Return YOBI_10
    End Function

    ''' <summary>
    ''' Each setter stores its value as given, with no range, length or format check. Passing
    ''' Nothing to a String setter leaves Nothing in the field, and SQL_Insert then passes that
    ''' Nothing to strNull.
    ''' </summary>
    Public Sub set_SEIKYUMEISAI_JIDOUCD_PK(ByVal pVal As Long)
        SEIKYUMEISAI_JIDOUCD_PK = pVal
    End Sub

    Public Sub set_SHISETSU_NO(ByVal pVal As String)
        SHISETSU_NO = pVal
    End Sub

    Public Sub set_RIREKI_NO(ByVal pVal As Long)
        RIREKI_NO = pVal
    End Sub

    Public Sub set_SEIKYU_DATE(ByVal pVal As String)
        SEIKYU_DATE = pVal
    End Sub

    Public Sub set_SHIKYUTAISYO_DATE(ByVal pVal As String)
        SHIKYUTAISYO_DATE = pVal
    End Sub

    Public Sub set_HAN_NO(ByVal pVal As Long)
        HAN_NO = pVal
    End Sub

    Public Sub set_NINTEISHO_NO(ByVal pVal As String)
        NINTEISHO_NO = pVal
    End Sub

    Public Sub set_JIDOU_NO(ByVal pVal As Long)
        JIDOU_NO = pVal
    End Sub

    Public Sub set_DEL_FLG(ByVal pVal As Long)
        DEL_FLG = pVal
    End Sub

    Public Sub set_KYUHUSHUBETU(ByVal pVal As String)
        KYUHUSHUBETU = pVal
    End Sub

    Public Sub set_MEISAI_NO(ByVal pVal As Long)
        MEISAI_NO = pVal
    End Sub

    Public Sub set_SEIKYUCD(ByVal pVal As String)
        SEIKYUCD = pVal
    End Sub

    Public Sub set_KINGAKU(ByVal pVal As Long)
        KINGAKU = pVal
    End Sub

    Public Sub set_SHIKYUJISSEKI(ByVal pVal As Long)
        SHIKYUJISSEKI = pVal
    End Sub

    Public Sub set_SAGAKU(ByVal pVal As Long)
        SAGAKU = pVal
    End Sub

    Public Sub set_DISABLED_FLG(ByVal pVal As String)
        DISABLED_FLG = pVal
    End Sub

    Public Sub set_CREATE_TIME(ByVal pVal As String)
        CREATE_TIME = pVal
    End Sub

    Public Sub set_UPDATE_TIME(ByVal pVal As String)
        UPDATE_TIME = pVal
    End Sub

    Public Sub set_CREATE_USER_ID(ByVal pVal As String)
        CREATE_USER_ID = pVal
    End Sub

    Public Sub set_CREATE_USER_NAME(ByVal pVal As String)
        CREATE_USER_NAME = pVal
    End Sub

    Public Sub set_UPDATE_USER_ID(ByVal pVal As String)
        UPDATE_USER_ID = pVal
    End Sub

    Public Sub set_UPDATE_USER_NAME(ByVal pVal As String)
        UPDATE_USER_NAME = pVal
    End Sub

    Public Sub set_VERSION(ByVal pVal As String)
        VERSION = pVal
    End Sub

    Public Sub set_S_VERSION(ByVal pVal As String)
        S_VERSION = pVal
    End Sub

    Public Sub set_YOBI_01(ByVal pVal As String)
        YOBI_01 = pVal
    End Sub

    Public Sub set_YOBI_02(ByVal pVal As String)
        YOBI_02 = pVal
    End Sub

    Public Sub set_YOBI_03(ByVal pVal As String)
        YOBI_03 = pVal
    End Sub

    Public Sub set_YOBI_04(ByVal pVal As String)
        YOBI_04 = pVal
    End Sub

    Public Sub set_YOBI_05(ByVal pVal As String)
        YOBI_05 = pVal
    End Sub

    Public Sub set_YOBI_06(ByVal pVal As String)
        YOBI_06 = pVal
    End Sub

    Public Sub set_YOBI_07(ByVal pVal As String)
        YOBI_07 = pVal
    End Sub

    Public Sub set_YOBI_08(ByVal pVal As String)
        YOBI_08 = pVal
    End Sub

    Public Sub set_YOBI_09(ByVal pVal As String)
        YOBI_09 = pVal
    End Sub

    Public Sub set_YOBI_10(ByVal pVal As String)
        YOBI_10 = pVal
    End Sub

    ''' <summary>
    ''' Resets every field, in declaration order, to 0 or an empty string. This lets one object be
    ''' reused for several rows. A new column needs a reset here as well as its field, getter,
    ''' setter, and an entry in both lists in SQL_Insert.
    ''' </summary>
    Public Sub Clear()
        Call set_SEIKYUMEISAI_JIDOUCD_PK(0)
        Call set_SHISETSU_NO("")
        Call set_RIREKI_NO(0)
        Call set_SEIKYU_DATE("")
        Call set_SHIKYUTAISYO_DATE("")
        Call set_HAN_NO(0)
        Call set_NINTEISHO_NO("")
        Call set_JIDOU_NO(0)
        Call set_DEL_FLG(0)
        Call set_KYUHUSHUBETU("")
        Call set_MEISAI_NO(0)
        Call set_SEIKYUCD("")
        Call set_KINGAKU(0)
        Call set_SHIKYUJISSEKI(0)
        Call set_SAGAKU(0)
        Call set_DISABLED_FLG("")
        Call set_CREATE_TIME("")
        Call set_UPDATE_TIME("")
        Call set_CREATE_USER_ID("")
        Call set_CREATE_USER_NAME("")
        Call set_UPDATE_USER_ID("")
        Call set_UPDATE_USER_NAME("")
        Call set_VERSION("")
        Call set_S_VERSION("")
        Call set_YOBI_01("")
        Call set_YOBI_02("")
        Call set_YOBI_03("")
        Call set_YOBI_04("")
        Call set_YOBI_05("")
        Call set_YOBI_06("")
        Call set_YOBI_07("")
        Call set_YOBI_08("")
        Call set_YOBI_09("")
        Call set_YOBI_10("")
    End Sub

    ''' <summary>
    ''' Builds the statement by concatenating values into the SQL text rather than using parameters.
    ''' The column list and the VALUES list each have 34 entries and must stay in the same order,
    ''' because values are matched to columns only by position.
    ''' </summary>
    Public Function SQL_Insert() As String
        Dim sql As New System.Text.StringBuilder
        ' Every piece starts with vbNewLine, so the text begins with a line break and each column
        ' and value sits on its own line. This changes only whitespace, not how the SQL is read.
        sql.Append(vbNewLine & "INSERT INTO ")
        sql.Append(vbNewLine & "T_SEIKYUM_JS_CODE")
        sql.Append(vbNewLine & "(")
        sql.Append(vbNewLine & " SEIKYUMEISAI_JIDOUCD_PK")
        sql.Append(vbNewLine & ",SHISETSU_NO")
        sql.Append(vbNewLine & ",RIREKI_NO")
        sql.Append(vbNewLine & ",SEIKYU_DATE")
        sql.Append(vbNewLine & ",SHIKYUTAISYO_DATE")
        sql.Append(vbNewLine & ",HAN_NO")
        sql.Append(vbNewLine & ",NINTEISHO_NO")
        sql.Append(vbNewLine & ",JIDOU_NO")
        sql.Append(vbNewLine & ",DEL_FLG")
        sql.Append(vbNewLine & ",KYUHUSHUBETU")
        sql.Append(vbNewLine & ",MEISAI_NO")
        sql.Append(vbNewLine & ",SEIKYUCD")
        sql.Append(vbNewLine & ",KINGAKU")
        sql.Append(vbNewLine & ",SHIKYUJISSEKI")
        sql.Append(vbNewLine & ",SAGAKU")
        sql.Append(vbNewLine & ",DISABLED_FLG")
        sql.Append(vbNewLine & ",CREATE_TIME")
        sql.Append(vbNewLine & ",UPDATE_TIME")
        sql.Append(vbNewLine & ",CREATE_USER_ID")
        sql.Append(vbNewLine & ",CREATE_USER_NAME")
        sql.Append(vbNewLine & ",UPDATE_USER_ID")
        sql.Append(vbNewLine & ",UPDATE_USER_NAME")
        sql.Append(vbNewLine & ",VERSION")
        sql.Append(vbNewLine & ",S_VERSION")
        sql.Append(vbNewLine & ",YOBI_01")
        sql.Append(vbNewLine & ",YOBI_02")
        sql.Append(vbNewLine & ",YOBI_03")
        sql.Append(vbNewLine & ",YOBI_04")
        sql.Append(vbNewLine & ",YOBI_05")
        sql.Append(vbNewLine & ",YOBI_06")
        sql.Append(vbNewLine & ",YOBI_07")
        sql.Append(vbNewLine & ",YOBI_08")
        sql.Append(vbNewLine & ",YOBI_09")
        sql.Append(vbNewLine & ",YOBI_10")
        sql.Append(vbNewLine & ")")
        sql.Append(vbNewLine & "VALUES ")
        sql.Append(vbNewLine & "(")
        ' The first value is the sequence call, not get_SEIKYUMEISAI_JIDOUCD_PK. For example, with
        ' that field set to 42, the new row still gets the sequence's next number, and this
        ' object's field stays 42.
        sql.Append(vbNewLine & "nextval('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq')")
        ' String values pass through strNull before being appended. Which text each value becomes
        ' therefore depends on strNull, including for empty strings left by Clear.
        sql.Append(vbNewLine & "," & strNull(Me.get_SHISETSU_NO))
        ' Long values are appended with &, which gives their decimal text without quotes. For
        ' example, RIREKI_NO = 3 appends a comma followed by 3. After Clear these columns receive
        ' 0, never NULL.
        sql.Append(vbNewLine & "," & Me.get_RIREKI_NO)
        sql.Append(vbNewLine & "," & strNull(Me.get_SEIKYU_DATE))
        sql.Append(vbNewLine & "," & strNull(Me.get_SHIKYUTAISYO_DATE))
        sql.Append(vbNewLine & "," & Me.get_HAN_NO)
        sql.Append(vbNewLine & "," & strNull(Me.get_NINTEISHO_NO))
        sql.Append(vbNewLine & "," & Me.get_JIDOU_NO)
        sql.Append(vbNewLine & "," & Me.get_DEL_FLG)
        sql.Append(vbNewLine & "," & strNull(Me.get_KYUHUSHUBETU))
        sql.Append(vbNewLine & "," & Me.get_MEISAI_NO)
        sql.Append(vbNewLine & "," & strNull(Me.get_SEIKYUCD))
        sql.Append(vbNewLine & "," & Me.get_KINGAKU)
        sql.Append(vbNewLine & "," & Me.get_SHIKYUJISSEKI)
        ' A negative amount, such as SAGAKU = -500, appends a comma followed by -500, which SQL
        ' reads as a negative numeric literal.
        sql.Append(vbNewLine & "," & Me.get_SAGAKU)
        sql.Append(vbNewLine & "," & strNull(Me.get_DISABLED_FLG))
        ' CREATE_TIME and UPDATE_TIME are written from whatever strings were set. This method does
        ' not stamp the current time, so the caller must set them before inserting.
        sql.Append(vbNewLine & "," & strNull(Me.get_CREATE_TIME))
        sql.Append(vbNewLine & "," & strNull(Me.get_UPDATE_TIME))
        sql.Append(vbNewLine & "," & strNull(Me.get_CREATE_USER_ID))
        sql.Append(vbNewLine & "," & strNull(Me.get_CREATE_USER_NAME))
        sql.Append(vbNewLine & "," & strNull(Me.get_UPDATE_USER_ID))
        sql.Append(vbNewLine & "," & strNull(Me.get_UPDATE_USER_NAME))
        sql.Append(vbNewLine & "," & strNull(Me.get_VERSION))
        sql.Append(vbNewLine & "," & strNull(Me.get_S_VERSION))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_01))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_02))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_03))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_04))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_05))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_06))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_07))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_08))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_09))
        sql.Append(vbNewLine & "," & strNull(Me.get_YOBI_10))
        ' Closes the VALUES list. The returned text has no trailing semicolon and holds exactly
        ' one INSERT statement for this object's current values.
        sql.Append(vbNewLine & ")")
        Return sql.ToString
    End Function

End Class
