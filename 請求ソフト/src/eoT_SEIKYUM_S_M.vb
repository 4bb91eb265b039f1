''' <summary>
''' Holds one row of the T_SEIKYUM_S_M table in private fields, with a get_ and set_ method pair per
''' field and no validation in either. The constructor calls Clear, so a new object starts with
''' every Long at 0 and every String at the empty string rather than Nothing. Clone gives a
''' field-by-field copy that can be changed without touching the source. SQL_Insert reads the values
''' back through the getters and joins them, in a fixed column order, into one INSERT statement
''' string that it returns without executing; the new row's key comes from a database sequence, not
''' from the object.
''' </summary>
Public Class eoT_SEIKYUM_S_M
    Implements ICloneable

#Region "メンバー変数"
    ''' <summary>
    ''' Carried by its getter and setter and reset by Clear, but SQL_Insert never reads it: the
    ''' inserted key comes from the sequence, so a value set here does not reach the INSERT.
    ''' </summary>
    Private SEIKYUMEISAI_PK As Long
    Private SHISETSU_NO As String
    ''' <summary>
    ''' Date-like values such as this one are kept as String; nothing in this class parses or checks
    ''' their format, and SQL_Insert hands them to strNull like every other String field.
    ''' </summary>
    Private SHIKYUTAISYO_date As String
    ''' <summary>
    ''' Long fields such as this are written into the INSERT as bare numbers, unlike String fields,
    ''' so changing a field's type also changes how SQL_Insert must render its value.
    ''' </summary>
    Private HAN_NO As Long
    Private SEIKYUBAITAI_KBN As Long
    Private SEIKYUSAKI_SICHOSONCD As Long
    Private TIIKI_KBN As Long
    Private RIREKI_NO As Long
    Private SEIKYU_SBT As String
    Private SEIKYU_date As String
    Private S_SEIKYU_date As String
    Private SHIME_date As String
    ''' <summary>
    ''' KAKUTEI_FLG and DISABLED_FLG are Strings while ER_FLG, KAGO_FLG and DEL_FLG are Longs; the
    ''' type, not the name, decides whether SQL_Insert wraps the value with strNull or prints the
    ''' number.
    ''' </summary>
    Private KAKUTEI_FLG As String
    Private ER_FLG As Long
    Private ER_REG_date As String
    Private KAGO_FLG As Long
    Private KAGO_REGdate As String
    Private DEL_FLG As Long
    Private SEIKYUPRINT_date As String
    Private KYUHUTUCHIPRINT_date As String
    Private KAGOPRINT_date As String
    Private SHISETSU_NAME As String
    Private JIGYOUSHO_SHUBETSU_CD As String
    Private KOURITSU_KBN As String
    ''' <summary>
    ''' The amount fields are Long, so they hold whole numbers only and go into the SQL as plain
    ''' integers, for example 12000 rendered as the line ,12000.
    ''' </summary>
    Private SEIKYUGOUKEIGAKU_SISETU As Long
    Private ENCHOUGAKU_SHOKEI As Long
    Private ENCHOUGAKU_HUTAN As Long
    Private ENCHOUGAKU_SISETSU As Long
    Private JYOSEIGAKU_SISETSU As Long
    Private SONOTAGAKU_SISETSU As Long
    Private SUMI_GOUKEIGAKU_SISETSU As Long
    Private SAGAKU_GOUKEIGAKU_SISETSU As Long
    Private SUMI_SONOTAGAKU_SISETSU As Long
    Private SAGAKU_SONOTAGAKU_SISETSU As Long
    Private DISABLED_FLG As String
    Private CREATE_TIME As String
    Private UPdate_TIME As String
    Private CREATE_USER_ID As String
    Private CREATE_USER_NAME As String
    Private UPdate_USER_ID As String
    Private UPdate_USER_NAME As String
    Private VERSION As String
    Private S_VERSION As String
    ''' <summary>
    ''' The YOBI_ fields are inserted like any other String column; nothing in this class gives them
    ''' a meaning.
    ''' </summary>
    Private YOBI_01 As String
    Private YOBI_02 As String
    Private YOBI_03 As String
    Private YOBI_04 As String
    Private YOBI_05 As String

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Calling Clear here is what keeps String fields from starting as Nothing; without it they
    ''' would start as Nothing and SQL_Insert would pass Nothing to strNull instead of the empty
    ''' string.
    ''' </summary>
    Public Sub New()
        Clear()
    End Sub
#End Region

#Region "複製作成"
    ''' <summary>
    ''' MemberwiseClone copies each field's value; since every field is a Long or an immutable
    ''' String, calling a setter on the copy never changes the source, so the result behaves as a
    ''' full copy.
    ''' </summary>
    Public Function Clone() As eoT_SEIKYUM_S_M
        Dim tmp As eoT_SEIKYUM_S_M
        tmp = CType(MemberwiseClone(), eoT_SEIKYUM_S_M)
        Clone = tmp
    End Function
    ''' <summary>
    ''' Makes the ICloneable interface return the same copy as the typed Clone, only typed as
    ''' Object, so both routes always give the same result.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Clone()
    End Function
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' The getters return each field exactly as stored; SQL_Insert reads the values it inserts
    ''' through them, so a getter changed to transform its value would also change the generated
    ''' SQL.
    ''' </summary>
    Public Function get_SEIKYUMEISAI_PK() As Long
        Return (Me.SEIKYUMEISAI_PK)
    End Function
    Public Function get_SHISETSU_NO() As String
        Return (Me.SHISETSU_NO)
    End Function
    Public Function get_SHIKYUTAISYO_date() As String
        Return (Me.SHIKYUTAISYO_date)
    End Function
    Public Function get_HAN_NO() As Long
        Return (Me.HAN_NO)
    End Function
    Public Function get_SEIKYUBAITAI_KBN() As Long
        Return (Me.SEIKYUBAITAI_KBN)
    End Function
    Public Function get_SEIKYUSAKI_SICHOSONCD() As Long
        Return (Me.SEIKYUSAKI_SICHOSONCD)
    End Function
    Public Function get_TIIKI_KBN() As Long
        Return (Me.TIIKI_KBN)
    End Function
    Public Function get_RIREKI_NO() As Long
        Return (Me.RIREKI_NO)
    End Function
    Public Function get_SEIKYU_SBT() As String
        Return (Me.SEIKYU_SBT)
    End Function
    Public Function get_SEIKYU_date() As String
        Return (Me.SEIKYU_date)
    End Function
    Public Function get_S_SEIKYU_date() As String
        Return (Me.S_SEIKYU_date)
    End Function
    Public Function get_SHIME_date() As String
        Return (Me.SHIME_date)
    End Function
    Public Function get_KAKUTEI_FLG() As String
        Return (Me.KAKUTEI_FLG)
    End Function
    Public Function get_ER_FLG() As Long
        Return (Me.ER_FLG)
    End Function
    Public Function get_ER_REG_date() As String
        Return (Me.ER_REG_date)
    End Function
    Public Function get_KAGO_FLG() As Long
        Return (Me.KAGO_FLG)
    End Function
    Public Function get_KAGO_REGdate() As String
        Return (Me.KAGO_REGdate)
    End Function
    Public Function get_DEL_FLG() As Long
        Return (Me.DEL_FLG)
    End Function
    Public Function get_SEIKYUPRINT_date() As String
        Return (Me.SEIKYUPRINT_date)
    End Function
    Public Function get_KYUHUTUCHIPRINT_date() As String
        Return (Me.KYUHUTUCHIPRINT_date)
    End Function
    Public Function get_KAGOPRINT_date() As String
        Return (Me.KAGOPRINT_date)
    End Function
    Public Function get_SHISETSU_NAME() As String
        Return (Me.SHISETSU_NAME)
    End Function
    Public Function get_JIGYOUSHO_SHUBETSU_CD() As String
        Return (Me.JIGYOUSHO_SHUBETSU_CD)
    End Function
    Public Function get_KOURITSU_KBN() As String
        Return (Me.KOURITSU_KBN)
    End Function
    Public Function get_SEIKYUGOUKEIGAKU_SISETU() As Long
        Return (Me.SEIKYUGOUKEIGAKU_SISETU)
    End Function
    Public Function get_ENCHOUGAKU_SHOKEI() As Long
        Return (Me.ENCHOUGAKU_SHOKEI)
    End Function
    Public Function get_ENCHOUGAKU_HUTAN() As Long
        Return (Me.ENCHOUGAKU_HUTAN)
    End Function
    Public Function get_ENCHOUGAKU_SISETSU() As Long
        Return (Me.ENCHOUGAKU_SISETSU)
    End Function
    Public Function get_JYOSEIGAKU_SISETSU() As Long
        Return (Me.JYOSEIGAKU_SISETSU)
    End Function
    Public Function get_SONOTAGAKU_SISETSU() As Long
        Return (Me.SONOTAGAKU_SISETSU)
    End Function
    Public Function get_SUMI_GOUKEIGAKU_SISETSU() As Long
        Return (Me.SUMI_GOUKEIGAKU_SISETSU)
    End Function
    Public Function get_SAGAKU_GOUKEIGAKU_SISETSU() As Long
        Return (Me.SAGAKU_GOUKEIGAKU_SISETSU)
    End Function
    Public Function get_SUMI_SONOTAGAKU_SISETSU() As Long
        Return (Me.SUMI_SONOTAGAKU_SISETSU)
    End Function
    Public Function get_SAGAKU_SONOTAGAKU_SISETSU() As Long
        Return (Me.SAGAKU_SONOTAGAKU_SISETSU)
    End Function
    Public Function get_DISABLED_FLG() As String
        Return (Me.DISABLED_FLG)
    End Function
    Public Function get_CREATE_TIME() As String
        Return (Me.CREATE_TIME)
    End Function
    Public Function get_UPdate_TIME() As String
        Return (Me.UPdate_TIME)
    End Function
    Public Function get_CREATE_USER_ID() As String
        Return (Me.CREATE_USER_ID)
    End Function
    Public Function get_CREATE_USER_NAME() As String
        Return (Me.CREATE_USER_NAME)
    End Function
    Public Function get_UPdate_USER_ID() As String
        Return (Me.UPdate_USER_ID)
    End Function
    Public Function get_UPdate_USER_NAME() As String
        Return (Me.UPdate_USER_NAME)
    End Function
    Public Function get_VERSION() As String
        Return (Me.VERSION)
    End Function
    Public Function get_S_VERSION() As String
        Return (Me.S_VERSION)
    End Function
    Public Function get_YOBI_01() As String
        Return (Me.YOBI_01)
    End Function
    Public Function get_YOBI_02() As String
        Return (Me.YOBI_02)
    End Function
    Public Function get_YOBI_03() As String
        Return (Me.YOBI_03)
    End Function
    Public Function get_YOBI_04() As String
        Return (Me.YOBI_04)
    End Function
    Public Function get_YOBI_05() As String
        Return (Me.YOBI_05)
    End Function
#End Region

#Region "セッター"
    ''' <summary>
    ''' Setters store the argument unchecked, so Nothing, negative numbers or over-long strings are
    ''' kept as given and only surface when SQL_Insert renders them.
    ''' </summary>
    Public Sub set_SEIKYUMEISAI_PK(ByVal pVal As Long)
        Me.SEIKYUMEISAI_PK = pVal
    End Sub
    Public Sub set_SHISETSU_NO(ByVal pVal As String)
        Me.SHISETSU_NO = pVal
    End Sub
    Public Sub set_SHIKYUTAISYO_date(ByVal pVal As String)
        Me.SHIKYUTAISYO_date = pVal
    End Sub
    Public Sub set_HAN_NO(ByVal pVal As Long)
        Me.HAN_NO = pVal
    End Sub
    Public Sub set_SEIKYUBAITAI_KBN(ByVal pVal As Long)
        Me.SEIKYUBAITAI_KBN = pVal
    End Sub
    Public Sub set_SEIKYUSAKI_SICHOSONCD(ByVal pVal As Long)
        Me.SEIKYUSAKI_SICHOSONCD = pVal
    End Sub
    Public Sub set_TIIKI_KBN(ByVal pVal As Long)
        Me.TIIKI_KBN = pVal
    End Sub
    Public Sub set_RIREKI_NO(ByVal pVal As Long)
        Me.RIREKI_NO = pVal
    End Sub
    Public Sub set_SEIKYU_SBT(ByVal pVal As String)
        Me.SEIKYU_SBT = pVal
    End Sub
    Public Sub set_SEIKYU_date(ByVal pVal As String)
        Me.SEIKYU_date = pVal
    End Sub
    Public Sub set_S_SEIKYU_date(ByVal pVal As String)
        Me.S_SEIKYU_date = pVal
    End Sub
    Public Sub set_SHIME_date(ByVal pVal As String)
        Me.SHIME_date = pVal
    End Sub
    Public Sub set_KAKUTEI_FLG(ByVal pVal As String)
        Me.KAKUTEI_FLG = pVal
    End Sub
    Public Sub set_ER_FLG(ByVal pVal As Long)
        Me.ER_FLG = pVal
    End Sub
    Public Sub set_ER_REG_date(ByVal pVal As String)
        Me.ER_REG_date = pVal
    End Sub
    Public Sub set_KAGO_FLG(ByVal pVal As Long)
        Me.KAGO_FLG = pVal
    End Sub
    Public Sub set_KAGO_REGdate(ByVal pVal As String)
        Me.KAGO_REGdate = pVal
    End Sub
    Public Sub set_DEL_FLG(ByVal pVal As Long)
        Me.DEL_FLG = pVal
    End Sub
    Public Sub set_SEIKYUPRINT_date(ByVal pVal As String)
        Me.SEIKYUPRINT_date = pVal
    End Sub
    Public Sub set_KYUHUTUCHIPRINT_date(ByVal pVal As String)
        Me.KYUHUTUCHIPRINT_date = pVal
    End Sub
    Public Sub set_KAGOPRINT_date(ByVal pVal As String)
        Me.KAGOPRINT_date = pVal
    End Sub
    Public Sub set_SHISETSU_NAME(ByVal pVal As String)
        Me.SHISETSU_NAME = pVal
    End Sub
    Public Sub set_JIGYOUSHO_SHUBETSU_CD(ByVal pVal As String)
        Me.JIGYOUSHO_SHUBETSU_CD = pVal
    End Sub
    Public Sub set_KOURITSU_KBN(ByVal pVal As String)
        Me.KOURITSU_KBN = pVal
    End Sub
    Public Sub set_SEIKYUGOUKEIGAKU_SISETU(ByVal pVal As Long)
        Me.SEIKYUGOUKEIGAKU_SISETU = pVal
    End Sub
    Public Sub set_ENCHOUGAKU_SHOKEI(ByVal pVal As Long)
        Me.ENCHOUGAKU_SHOKEI = pVal
    End Sub
    Public Sub set_ENCHOUGAKU_HUTAN(ByVal pVal As Long)
        Me.ENCHOUGAKU_HUTAN = pVal
    End Sub
    Public Sub set_ENCHOUGAKU_SISETSU(ByVal pVal As Long)
        Me.ENCHOUGAKU_SISETSU = pVal
    End Sub
    Public Sub set_JYOSEIGAKU_SISETSU(ByVal pVal As Long)
        Me.JYOSEIGAKU_SISETSU = pVal
    End Sub
    Public Sub set_SONOTAGAKU_SISETSU(ByVal pVal As Long)
        Me.SONOTAGAKU_SISETSU = pVal
    End Sub
    Public Sub set_SUMI_GOUKEIGAKU_SISETSU(ByVal pVal As Long)
        Me.SUMI_GOUKEIGAKU_SISETSU = pVal
    End Sub
    Public Sub set_SAGAKU_GOUKEIGAKU_SISETSU(ByVal pVal As Long)
        Me.SAGAKU_GOUKEIGAKU_SISETSU = pVal
    End Sub
    Public Sub set_SUMI_SONOTAGAKU_SISETSU(ByVal pVal As Long)
        Me.SUMI_SONOTAGAKU_SISETSU = pVal
    End Sub
    Public Sub set_SAGAKU_SONOTAGAKU_SISETSU(ByVal pVal As Long)
        Me.SAGAKU_SONOTAGAKU_SISETSU = pVal
    End Sub
    Public Sub set_DISABLED_FLG(ByVal pVal As String)
        Me.DISABLED_FLG = pVal
    End Sub
    Public Sub set_CREATE_TIME(ByVal pVal As String)
        Me.CREATE_TIME = pVal
    End Sub
    Public Sub set_UPdate_TIME(ByVal pVal As String)
        Me.UPdate_TIME = pVal
    End Sub
    Public Sub set_CREATE_USER_ID(ByVal pVal As String)
        Me.CREATE_USER_ID = pVal
    End Sub
    Public Sub set_CREATE_USER_NAME(ByVal pVal As String)
        Me.CREATE_USER_NAME = pVal
    End Sub
    Public Sub set_UPdate_USER_ID(ByVal pVal As String)
        Me.UPdate_USER_ID = pVal
    End Sub
    Public Sub set_UPdate_USER_NAME(ByVal pVal As String)
        Me.UPdate_USER_NAME = pVal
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
#End Region

#Region "クリア"
    ''' <summary>
    ''' Resets through the setters rather than the fields, numbers to 0 and strings to the empty
    ''' string; a new field needs its own line here, or a reused object will keep that field's old
    ''' value after Clear.
    ''' </summary>
    Public Sub Clear()
        Me.set_SEIKYUMEISAI_PK(0)
        Me.set_SHISETSU_NO("")
        Me.set_SHIKYUTAISYO_date("")
        Me.set_HAN_NO(0)
        Me.set_SEIKYUBAITAI_KBN(0)
        Me.set_SEIKYUSAKI_SICHOSONCD(0)
        Me.set_TIIKI_KBN(0)
        Me.set_RIREKI_NO(0)
        Me.set_SEIKYU_SBT("")
        Me.set_SEIKYU_date("")
        Me.set_S_SEIKYU_date("")
        Me.set_SHIME_date("")
        Me.set_KAKUTEI_FLG("")
        Me.set_ER_FLG(0)
        Me.set_ER_REG_date("")
        Me.set_KAGO_FLG(0)
        Me.set_KAGO_REGdate("")
        Me.set_DEL_FLG(0)
        Me.set_SEIKYUPRINT_date("")
        Me.set_KYUHUTUCHIPRINT_date("")
        Me.set_KAGOPRINT_date("")
        Me.set_SHISETSU_NAME("")
        Me.set_JIGYOUSHO_SHUBETSU_CD("")
        Me.set_KOURITSU_KBN("")
        Me.set_SEIKYUGOUKEIGAKU_SISETU(0)
        Me.set_ENCHOUGAKU_SHOKEI(0)
        Me.set_ENCHOUGAKU_HUTAN(0)
        Me.set_ENCHOUGAKU_SISETSU(0)
        Me.set_JYOSEIGAKU_SISETSU(0)
        Me.set_SONOTAGAKU_SISETSU(0)
        Me.set_SUMI_GOUKEIGAKU_SISETSU(0)
        Me.set_SAGAKU_GOUKEIGAKU_SISETSU(0)
        Me.set_SUMI_SONOTAGAKU_SISETSU(0)
        Me.set_SAGAKU_SONOTAGAKU_SISETSU(0)
        Me.set_DISABLED_FLG("")
        Me.set_CREATE_TIME("")
        Me.set_UPdate_TIME("")
        Me.set_CREATE_USER_ID("")
        Me.set_CREATE_USER_NAME("")
        Me.set_UPdate_USER_ID("")
        Me.set_UPdate_USER_NAME("")
        Me.set_VERSION("")
        Me.set_S_VERSION("")
        Me.set_YOBI_01("")
        Me.set_YOBI_02("")
        Me.set_YOBI_03("")
        Me.set_YOBI_04("")
        Me.set_YOBI_05("")
    End Sub
#End Region

#Region "SQL生成"


    ''' <summary>
    ''' 
    ''' ・関数機能　：　当クラスの内容でt_SEIKYUM_S_Mにインサートするsql文を作成する
    ''' 
    ''' ・戻り値　：　作成したsql文(String)
    ''' 
    ''' </summary>
    Public Function SQL_Insert() As String
        ' Each fragment starts with vbCrLf so every column and value sits on its own line of the
        ' statement; the line breaks are only whitespace to SQL and do not change its meaning.
        Dim strSQL As System.Text.StringBuilder
        strSQL = New System.Text.StringBuilder
        strSQL.Append(vbCrLf & "INSERT INTO ")
        strSQL.Append(vbCrLf & "T_SEIKYUM_S_M")
        strSQL.Append(vbCrLf & "(")
        ' The column list and the VALUES list are matched only by position: adding, removing or
        ' reordering a column here needs the same change at the same place below, or values land
        ' in the wrong columns or the counts differ and the statement fails.
        strSQL.Append(vbCrLf & "SEIKYUMEISAI_PK")
        strSQL.Append(vbCrLf & ",SHISETSU_NO")
        strSQL.Append(vbCrLf & ",SHIKYUTAISYO_DATE")
        strSQL.Append(vbCrLf & ",HAN_NO")
        strSQL.Append(vbCrLf & ",SEIKYUBAITAI_KBN")
        strSQL.Append(vbCrLf & ",SEIKYUSAKI_SICHOSONCD")
        strSQL.Append(vbCrLf & ",TIIKI_KBN")
        strSQL.Append(vbCrLf & ",RIREKI_NO")
        strSQL.Append(vbCrLf & ",SEIKYU_SBT")
        strSQL.Append(vbCrLf & ",SEIKYU_DATE")
        strSQL.Append(vbCrLf & ",S_SEIKYU_DATE")
        strSQL.Append(vbCrLf & ",SHIME_DATE")
        strSQL.Append(vbCrLf & ",KAKUTEI_FLG")
        strSQL.Append(vbCrLf & ",ER_FLG")
        strSQL.Append(vbCrLf & ",ER_REG_DATE")
        strSQL.Append(vbCrLf & ",KAGO_FLG")
        strSQL.Append(vbCrLf & ",KAGO_REGDATE")
        strSQL.Append(vbCrLf & ",DEL_FLG")
        strSQL.Append(vbCrLf & ",SEIKYUPRINT_DATE")
        strSQL.Append(vbCrLf & ",KYUHUTUCHIPRINT_DATE")
        strSQL.Append(vbCrLf & ",KAGOPRINT_DATE")
        strSQL.Append(vbCrLf & ",SHISETSU_NAME")
        strSQL.Append(vbCrLf & ",JIGYOUSHO_SHUBETSU_CD")
        strSQL.Append(vbCrLf & ",KOURITSU_KBN")
        strSQL.Append(vbCrLf & ",SEIKYUGOUKEIGAKU_SISETU")
        strSQL.Append(vbCrLf & ",ENCHOUGAKU_SHOKEI")
        strSQL.Append(vbCrLf & ",ENCHOUGAKU_HUTAN")
        strSQL.Append(vbCrLf & ",ENCHOUGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",JYOSEIGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",SONOTAGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",SUMI_GOUKEIGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",SAGAKU_GOUKEIGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",SUMI_SONOTAGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",SAGAKU_SONOTAGAKU_SISETSU")
        strSQL.Append(vbCrLf & ",DISABLED_FLG")
        strSQL.Append(vbCrLf & ",CREATE_TIME")
        strSQL.Append(vbCrLf & ",UPDATE_TIME")
        strSQL.Append(vbCrLf & ",CREATE_USER_ID")
        strSQL.Append(vbCrLf & ",CREATE_USER_NAME")
        strSQL.Append(vbCrLf & ",UPDATE_USER_ID")
        strSQL.Append(vbCrLf & ",UPDATE_USER_NAME")
        strSQL.Append(vbCrLf & ",VERSION")
        strSQL.Append(vbCrLf & ",S_VERSION")
        strSQL.Append(vbCrLf & ",YOBI_01")
        strSQL.Append(vbCrLf & ",YOBI_02")
        strSQL.Append(vbCrLf & ",YOBI_03")
        strSQL.Append(vbCrLf & ",YOBI_04")
        strSQL.Append(vbCrLf & ",YOBI_05")
        strSQL.Append(vbCrLf & ")")
        strSQL.Append(vbCrLf & "VALUES ")
        strSQL.Append(vbCrLf & "(")
        ' The key is the next number from the t_seikyum_s_m_seikyumeisai_pk_seq sequence via
        ' nextval, evaluated by the database when the statement runs, so each executed INSERT gets
        ' a fresh key and get_SEIKYUMEISAI_PK is bypassed.
        strSQL.Append(vbCrLf & "nextval('t_seikyum_s_m_seikyumeisai_pk_seq') ")
        ' String fields pass through strNull before being joined, whereas numbers are joined
        ' directly; whatever strNull returns is placed into the statement as is.
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SHISETSU_NO))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SHIKYUTAISYO_date))
        ' The & operator turns the Long into its decimal text, so HAN_NO = 3 yields the line ,3
        ' and a freshly cleared object yields ,0; a negative value such as -2 comes out as ,-2.
        strSQL.Append(vbCrLf & "," & Me.get_HAN_NO)
        strSQL.Append(vbCrLf & "," & Me.get_SEIKYUBAITAI_KBN)
        strSQL.Append(vbCrLf & "," & Me.get_SEIKYUSAKI_SICHOSONCD)
        strSQL.Append(vbCrLf & "," & Me.get_TIIKI_KBN)
        strSQL.Append(vbCrLf & "," & Me.get_RIREKI_NO)
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SEIKYU_SBT))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SEIKYU_date))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_S_SEIKYU_date))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SHIME_date))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_KAKUTEI_FLG))
        ' ER_FLG is numeric, so it is written without strNull, while the next value, ER_REG_date,
        ' is a String and is wrapped.
        strSQL.Append(vbCrLf & "," & Me.get_ER_FLG)
        strSQL.Append(vbCrLf & "," & strNull(Me.get_ER_REG_date))
        strSQL.Append(vbCrLf & "," & Me.get_KAGO_FLG)
        strSQL.Append(vbCrLf & "," & strNull(Me.get_KAGO_REGdate))
        strSQL.Append(vbCrLf & "," & Me.get_DEL_FLG)
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SEIKYUPRINT_date))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_KYUHUTUCHIPRINT_date))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_KAGOPRINT_date))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_SHISETSU_NAME))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_JIGYOUSHO_SHUBETSU_CD))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_KOURITSU_KBN))
        ' The amount columns all take the same bare-number path; their order here must mirror the
        ' column list from SEIKYUGOUKEIGAKU_SISETU to SAGAKU_SONOTAGAKU_SISETU.
        strSQL.Append(vbCrLf & "," & Me.get_SEIKYUGOUKEIGAKU_SISETU)
        strSQL.Append(vbCrLf & "," & Me.get_ENCHOUGAKU_SHOKEI)
        strSQL.Append(vbCrLf & "," & Me.get_ENCHOUGAKU_HUTAN)
        strSQL.Append(vbCrLf & "," & Me.get_ENCHOUGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & Me.get_JYOSEIGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & Me.get_SONOTAGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & Me.get_SUMI_GOUKEIGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & Me.get_SAGAKU_GOUKEIGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & Me.get_SUMI_SONOTAGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & Me.get_SAGAKU_SONOTAGAKU_SISETSU)
        strSQL.Append(vbCrLf & "," & strNull(Me.get_DISABLED_FLG))
        ' CREATE_TIME and UPdate_TIME are taken from the object as stored; nothing here fills in
        ' the current time, so a caller that wants timestamps must set them before calling
        ' SQL_Insert.
        strSQL.Append(vbCrLf & "," & strNull(Me.get_CREATE_TIME))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_UPdate_TIME))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_CREATE_USER_ID))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_CREATE_USER_NAME))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_UPdate_USER_ID))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_UPdate_USER_NAME))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_VERSION))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_S_VERSION))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_YOBI_01))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_YOBI_02))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_YOBI_03))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_YOBI_04))
        strSQL.Append(vbCrLf & "," & strNull(Me.get_YOBI_05))
        ' This parenthesis closes the VALUES list; the returned string has no trailing semicolon
        ' and begins with the line break from the first Append.
        strSQL.Append(vbCrLf & ")")
        Return (strSQL.ToString())
    End Function

#End Region

End Class
