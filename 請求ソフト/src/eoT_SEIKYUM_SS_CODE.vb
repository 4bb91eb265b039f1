''' <summary>
''' Holds one row of the T_SEIKYUM_SS_CODE table as private fields, each read and written through a
''' get_/set_ method pair, and turns that row into an INSERT statement. The constructor runs Clear,
''' so every field begins at 0 or an empty string rather than Nothing. SQL_Insert then reads the
''' fields back through the getters in one fixed column order. Clone gives a copy whose fields can
''' be changed without touching the original. The primary key field is carried in memory, but the
''' INSERT never writes it; a database sequence supplies the key instead.
''' </summary>
Public Class eoT_SEIKYUM_SS_CODE
    Implements ICloneable

    ''' <summary>
    ''' Key column value; SQL_Insert never reads it and takes the key from a database sequence, so
    ''' setting it has no effect on an inserted row.
    ''' </summary>
    Dim SEIKYUMEISAI_SISETUCD_PK As Long
    Dim SHISETSU_NO As String
    Dim RIREKI_NO As Long
    Dim TORIKOMI_DATE As String
    Dim SHIKYUTAISYO_DATE As String
    Dim HAN_NO As Long
    ''' <summary>
    ''' Flag held as a Long, unlike DISABLED_FLG which is a String, so SQL_Insert appends it
    ''' directly rather than through strNull.
    ''' </summary>
    Dim DEL_FLG As Long
    Dim KYUHUSYUBETU As String
    Dim MEISAI_NO As Long
    Dim SEIKYUCD As String
    Dim TANKA As Long
    ''' <summary>
    ''' The only Decimal field, so a quantity may carry a fractional part while TANKA, KINGAKU,
    ''' SHIKYUJISSEKI and SAGAKU are whole Long values. No code here computes KINGAKU or SAGAKU from
    ''' the other fields; they are stored and inserted exactly as set.
    ''' </summary>
    Dim SURYOU As Decimal
    Dim KINGAKU As Long
    Dim SHIKYUJISSEKI As Long
    Dim SAGAKU As Long
    Dim DISABLED_FLG As String
    Dim CREATE_TIME As String
    Dim UPDATE_TIME As String
    Dim CREATE_USER_ID As String
    Dim CREATE_USER_NAME As String
    Dim UPDATE_USER_ID As String
    Dim UPDATE_USER_NAME As String
    Dim VERSION As String
    Dim S_VERSION As String
    ''' <summary>
    ''' Ten string columns with no logic attached; like the other text columns, they are cleared to
    ''' empty strings and inserted through strNull.
    ''' </summary>
    Dim YOBI_01 As String
    Dim YOBI_02 As String
    Dim YOBI_03 As String
    Dim YOBI_04 As String
    Dim YOBI_05 As String
    Dim YOBI_06 As String
    Dim YOBI_07 As String
    Dim YOBI_08 As String
    Dim YOBI_09 As String
    Dim YOBI_10 As String

    ''' <summary>
    ''' Runs Clear so that string fields start as empty strings instead of Nothing; without it, a
    ''' getter on an unset string field would return Nothing, and SQL_Insert would pass Nothing to
    ''' strNull.
    ''' </summary>
    Public Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' Every field is a Long, Decimal or String, so the shallow MemberwiseClone already gives a
    ''' copy whose later set_ calls leave the original unchanged. A reference-type field added later
    ''' would be shared between the two copies.
    ''' </summary>
    Function Clone() As eoT_SEIKYUM_SS_CODE
        Return CType(Me.MemberwiseClone, eoT_SEIKYUM_SS_CODE)
    End Function
    ''' <summary>
    ''' Private explicit implementation of ICloneable.Clone, so callers holding the interface get
    ''' the same copy typed as Object, while direct callers get the typed Clone.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
        Return Me.Clone
    End Function

    ''' <summary>
    ''' Getters return each field as stored, with no conversion or validation; SQL_Insert reads
    ''' every value it writes through them.
    ''' </summary>
    Public Function get_SEIKYUMEISAI_SISETUCD_PK() As Long
        Return Me.SEIKYUMEISAI_SISETUCD_PK
    End Function
    Public Function get_SHISETSU_NO() As String
        Return Me.SHISETSU_NO
    End Function
    Public Function get_RIREKI_NO() As Long
        Return Me.RIREKI_NO
    End Function
    Public Function get_TORIKOMI_DATE() As String
        Return Me.TORIKOMI_DATE
    End Function
    Public Function get_SHIKYUTAISYO_DATE() As String
        Return Me.SHIKYUTAISYO_DATE
    End Function
    Public Function get_HAN_NO() As Long
        Return Me.HAN_NO
    End Function
    Public Function get_DEL_FLG() As Long
        Return Me.DEL_FLG
    End Function
    Public Function get_KYUHUSYUBETU() As String
        Return Me.KYUHUSYUBETU
    End Function
    Public Function get_MEISAI_NO() As Long
        Return Me.MEISAI_NO
    End Function
    Public Function get_SEIKYUCD() As String
        Return Me.SEIKYUCD
    End Function
    Public Function get_TANKA() As Long
        Return Me.TANKA
    End Function
    Public Function get_SURYOU() As Decimal
        Return Me.SURYOU
    End Function
    Public Function get_KINGAKU() As Long
        Return Me.KINGAKU
    End Function
    Public Function get_SHIKYUJISSEKI() As Long
        Return Me.SHIKYUJISSEKI
    End Function
    Public Function get_SAGAKU() As Long
        Return Me.SAGAKU
    End Function
    Public Function get_DISABLED_FLG() As String
        Return Me.DISABLED_FLG
    End Function
    Public Function get_CREATE_TIME() As String
        Return Me.CREATE_TIME
    End Function
    Public Function get_UPDATE_TIME() As String
        Return Me.UPDATE_TIME
    End Function
    Public Function get_CREATE_USER_ID() As String
        Return Me.CREATE_USER_ID
    End Function
    Public Function get_CREATE_USER_NAME() As String
        Return Me.CREATE_USER_NAME
    End Function
    Public Function get_UPDATE_USER_ID() As String
        Return Me.UPDATE_USER_ID
    End Function
    Public Function get_UPDATE_USER_NAME() As String
        Return Me.UPDATE_USER_NAME
    End Function
    Public Function get_VERSION() As String
        Return Me.VERSION
    End Function
    Public Function get_S_VERSION() As String
        Return Me.S_VERSION
    End Function
    Public Function get_YOBI_01() As String
        Return Me.YOBI_01
    End Function
    Public Function get_YOBI_02() As String
        Return Me.YOBI_02
    End Function
    Public Function get_YOBI_03() As String
        Return Me.YOBI_03
    End Function
    Public Function get_YOBI_04() As String
        Return Me.YOBI_04
    End Function
    Public Function get_YOBI_05() As String
        Return Me.YOBI_05
    End Function
    Public Function get_YOBI_06() As String
        Return Me.YOBI_06
    End Function
    Public Function get_YOBI_07() As String
        Return Me.YOBI_07
    End Function
    Public Function get_YOBI_08() As String
        Return Me.YOBI_08
    End Function
    Public Function get_YOBI_09() As String
        Return Me.YOBI_09
    End Function
    Public Function get_YOBI_10() As String
        Return Me.YOBI_10
    End Function

    ''' <summary>
    ''' Setters store the value unchecked, with no range, length or Nothing check. A string setter
    ''' given Nothing leaves that field as Nothing until Clear runs again.
    ''' </summary>
    Public Sub set_SEIKYUMEISAI_SISETUCD_PK(ByVal pVal As Long)
        Me.SEIKYUMEISAI_SISETUCD_PK = pVal
    End Sub
    Public Sub set_SHISETSU_NO(ByVal pVal As String)
        Me.SHISETSU_NO = pVal
    End Sub
    Public Sub set_RIREKI_NO(ByVal pVal As Long)
        Me.RIREKI_NO = pVal
    End Sub
    Public Sub set_TORIKOMI_DATE(ByVal pVal As String)
        Me.TORIKOMI_DATE = pVal
    End Sub
    Public Sub set_SHIKYUTAISYO_DATE(ByVal pVal As String)
        Me.SHIKYUTAISYO_DATE = pVal
    End Sub
    Public Sub set_HAN_NO(ByVal pVal As Long)
        Me.HAN_NO = pVal
    End Sub
    Public Sub set_DEL_FLG(ByVal pVal As Long)
        Me.DEL_FLG = pVal
    End Sub
    Public Sub set_KYUHUSYUBETU(ByVal pVal As String)
        Me.KYUHUSYUBETU = pVal
    End Sub
    Public Sub set_MEISAI_NO(ByVal pVal As Long)
        Me.MEISAI_NO = pVal
    End Sub
    Public Sub set_SEIKYUCD(ByVal pVal As String)
        Me.SEIKYUCD = pVal
    End Sub
    Public Sub set_TANKA(ByVal pVal As Long)
        Me.TANKA = pVal
    End Sub
    Public Sub set_SURYOU(ByVal pVal As Decimal)
        Me.SURYOU = pVal
    End Sub
    Public Sub set_KINGAKU(ByVal pVal As Long)
        Me.KINGAKU = pVal
    End Sub
    Public Sub set_SHIKYUJISSEKI(ByVal pVal As Long)
        Me.SHIKYUJISSEKI = pVal
    End Sub
    Public Sub set_SAGAKU(ByVal pVal As Long)
        Me.SAGAKU = pVal
    End Sub
    Public Sub set_DISABLED_FLG(ByVal pVal As String)
        Me.DISABLED_FLG = pVal
    End Sub
    Public Sub set_CREATE_TIME(ByVal pVal As String)
        Me.CREATE_TIME = pVal
    End Sub
    Public Sub set_UPDATE_TIME(ByVal pVal As String)
        Me.UPDATE_TIME = pVal
    End Sub
    Public Sub set_CREATE_USER_ID(ByVal pVal As String)
        Me.CREATE_USER_ID = pVal
    End Sub
    Public Sub set_CREATE_USER_NAME(ByVal pVal As String)
        Me.CREATE_USER_NAME = pVal
    End Sub
    Public Sub set_UPDATE_USER_ID(ByVal pVal As String)
        Me.UPDATE_USER_ID = pVal
    End Sub
    Public Sub set_UPDATE_USER_NAME(ByVal pVal As String)
        Me.UPDATE_USER_NAME = pVal
    End Sub
    Public Sub set_VERSION(ByVal pVal As String)
        Me.VERSION = pVal
    End Sub
    Public Sub set_S_VERSION(ByVal pVal As String)
        Me.S_VERSION = pVal
    End Sub
    Public Sub set_YOBI_01(ByVal pVal As String)
        Me.YOBI_01 = pVal
    End Sub
    Public Sub set_YOBI_02(ByVal pVal As String)
        Me.YOBI_02 = pVal
    End Sub
    Public Sub set_YOBI_03(ByVal pVal As String)
        Me.YOBI_03 = pVal
    End Sub
    Public Sub set_YOBI_04(ByVal pVal As String)
        Me.YOBI_04 = pVal
    End Sub
    Public Sub set_YOBI_05(ByVal pVal As String)
        Me.YOBI_05 = pVal
    End Sub
    Public Sub set_YOBI_06(ByVal pVal As String)
        Me.YOBI_06 = pVal
    End Sub
    Public Sub set_YOBI_07(ByVal pVal As String)
        Me.YOBI_07 = pVal
    End Sub
    Public Sub set_YOBI_08(ByVal pVal As String)
        Me.YOBI_08 = pVal
    End Sub
    Public Sub set_YOBI_09(ByVal pVal As String)
        Me.YOBI_09 = pVal
    End Sub
    Public Sub set_YOBI_10(ByVal pVal As String)
        Me.YOBI_10 = pVal
    End Sub
    ''' <summary>
    ''' Resets every field to 0 or an empty string, including the key. Calling it on a reused object
    ''' makes the next SQL_Insert start from the same defaults as a new object, so RIREKI_NO, TANKA
    ''' and KINGAKU are all written as 0.
    ''' </summary>
    Sub Clear()
        set_SEIKYUMEISAI_SISETUCD_PK(0)
        set_SHISETSU_NO("")
        set_RIREKI_NO(0)
        set_TORIKOMI_DATE("")
        set_SHIKYUTAISYO_DATE("")
        set_HAN_NO(0)
        set_DEL_FLG(0)
        set_KYUHUSYUBETU("")
        set_MEISAI_NO(0)
        set_SEIKYUCD("")
        set_TANKA(0)
        set_SURYOU(0)
        set_KINGAKU(0)
        set_SHIKYUJISSEKI(0)
        set_SAGAKU(0)
        set_DISABLED_FLG("")
        set_CREATE_TIME("")
        set_UPDATE_TIME("")
        set_CREATE_USER_ID("")
        set_CREATE_USER_NAME("")
        set_UPDATE_USER_ID("")
        set_UPDATE_USER_NAME("")
        set_VERSION("")
        set_S_VERSION("")
        set_YOBI_01("")
        set_YOBI_02("")
        set_YOBI_03("")
        set_YOBI_04("")
        set_YOBI_05("")
        set_YOBI_06("")
        set_YOBI_07("")
        set_YOBI_08("")
        set_YOBI_09("")
        set_YOBI_10("")
    End Sub

    ''' <summary>
    ''' Builds an INSERT for all 34 columns by appending one column or value per line, each preceded
    ''' by CrLf, so the returned text begins with a line break. Values are written into the
    ''' statement text itself. The string is only returned; executing it is left to the caller.
    ''' </summary>
    Function SQL_Insert() As String
        Dim SB As New System.Text.StringBuilder
        SB.Append(ControlChars.CrLf & "INSERT INTO ")
        SB.Append(ControlChars.CrLf & "T_SEIKYUM_SS_CODE")
        SB.Append(ControlChars.CrLf & "(")
        ' The column list and the VALUES list below must keep the same order and the same count.
        ' Adding a field means adding its column here and its value at the matching position
        ' below.
        SB.Append(ControlChars.CrLf & "SEIKYUMEISAI_SISETUCD_PK")
        SB.Append(ControlChars.CrLf & ",SHISETSU_NO")
        SB.Append(ControlChars.CrLf & ",RIREKI_NO")
        SB.Append(ControlChars.CrLf & ",TORIKOMI_DATE")
        SB.Append(ControlChars.CrLf & ",SHIKYUTAISYO_DATE")
        SB.Append(ControlChars.CrLf & ",HAN_NO")
        SB.Append(ControlChars.CrLf & ",DEL_FLG")
        SB.Append(ControlChars.CrLf & ",KYUHUSYUBETU")
        SB.Append(ControlChars.CrLf & ",MEISAI_NO")
        SB.Append(ControlChars.CrLf & ",SEIKYUCD")
        SB.Append(ControlChars.CrLf & ",TANKA")
        SB.Append(ControlChars.CrLf & ",SURYOU")
        SB.Append(ControlChars.CrLf & ",KINGAKU")
        SB.Append(ControlChars.CrLf & ",SHIKYUJISSEKI")
        SB.Append(ControlChars.CrLf & ",SAGAKU")
        SB.Append(ControlChars.CrLf & ",DISABLED_FLG")
        SB.Append(ControlChars.CrLf & ",CREATE_TIME")
        SB.Append(ControlChars.CrLf & ",UPDATE_TIME")
        SB.Append(ControlChars.CrLf & ",CREATE_USER_ID")
        SB.Append(ControlChars.CrLf & ",CREATE_USER_NAME")
        SB.Append(ControlChars.CrLf & ",UPDATE_USER_ID")
        SB.Append(ControlChars.CrLf & ",UPDATE_USER_NAME")
        SB.Append(ControlChars.CrLf & ",VERSION")
        SB.Append(ControlChars.CrLf & ",S_VERSION")
        SB.Append(ControlChars.CrLf & ",YOBI_01")
        SB.Append(ControlChars.CrLf & ",YOBI_02")
        SB.Append(ControlChars.CrLf & ",YOBI_03")
        SB.Append(ControlChars.CrLf & ",YOBI_04")
        SB.Append(ControlChars.CrLf & ",YOBI_05")
        SB.Append(ControlChars.CrLf & ",YOBI_06")
        SB.Append(ControlChars.CrLf & ",YOBI_07")
        SB.Append(ControlChars.CrLf & ",YOBI_08")
        SB.Append(ControlChars.CrLf & ",YOBI_09")
        SB.Append(ControlChars.CrLf & ",YOBI_10")
        SB.Append(ControlChars.CrLf & ")")
        SB.Append(ControlChars.CrLf & "VALUES ")
        SB.Append(ControlChars.CrLf & "(")
        ' The key comes from nextval on the named sequence, so each executed insert draws a new
        ' key and the SEIKYUMEISAI_SISETUCD_PK field is never read.
        SB.Append(ControlChars.CrLf & "nextval('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq')")
        ' String columns go through strNull, while numeric columns are appended with & directly,
        ' which converts the number to text; for example, a RIREKI_NO of 3 gives the line ",3".
        SB.Append(ControlChars.CrLf & "," & strNull(get_SHISETSU_NO))
        SB.Append(ControlChars.CrLf & "," & get_RIREKI_NO)
        SB.Append(ControlChars.CrLf & "," & strNull(get_TORIKOMI_DATE))
        SB.Append(ControlChars.CrLf & "," & strNull(get_SHIKYUTAISYO_DATE))
        SB.Append(ControlChars.CrLf & "," & get_HAN_NO)
        SB.Append(ControlChars.CrLf & "," & get_DEL_FLG)
        SB.Append(ControlChars.CrLf & "," & strNull(get_KYUHUSYUBETU))
        SB.Append(ControlChars.CrLf & "," & get_MEISAI_NO)
        SB.Append(ControlChars.CrLf & "," & strNull(get_SEIKYUCD))
        SB.Append(ControlChars.CrLf & "," & get_TANKA)
        ' SURYOU is the only value in this list that can carry a fractional part, since its field
        ' is Decimal while the other numeric fields are Long.
        SB.Append(ControlChars.CrLf & "," & get_SURYOU)
        SB.Append(ControlChars.CrLf & "," & get_KINGAKU)
        SB.Append(ControlChars.CrLf & "," & get_SHIKYUJISSEKI)
        SB.Append(ControlChars.CrLf & "," & get_SAGAKU)
        SB.Append(ControlChars.CrLf & "," & strNull(get_DISABLED_FLG))
        SB.Append(ControlChars.CrLf & "," & strNull(get_CREATE_TIME))
        SB.Append(ControlChars.CrLf & "," & strNull(get_UPDATE_TIME))
        SB.Append(ControlChars.CrLf & "," & strNull(get_CREATE_USER_ID))
        SB.Append(ControlChars.CrLf & "," & strNull(get_CREATE_USER_NAME))
        SB.Append(ControlChars.CrLf & "," & strNull(get_UPDATE_USER_ID))
        SB.Append(ControlChars.CrLf & "," & strNull(get_UPDATE_USER_NAME))
        SB.Append(ControlChars.CrLf & "," & strNull(get_VERSION))
        SB.Append(ControlChars.CrLf & "," & strNull(get_S_VERSION))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_01))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_02))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_03))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_04))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_05))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_06))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_07))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_08))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_09))
        SB.Append(ControlChars.CrLf & "," & strNull(get_YOBI_10))
        ' Closes the VALUES list with no trailing semicolon, so the caller receives a single
        ' statement without a terminator.
        SB.Append(ControlChars.CrLf & ")")
        Return SB.ToString
    End Function

End Class
