Option Strict Off
Option Explicit On

Imports Npgsql
Imports System.Text
Imports System.Collections.Generic
''' <summary>
''' All members are module functions. The read functions create their own connections, while the
''' update functions run on ncnConn_Koushin and stamp rows with strUser_Id, strUser_Name,
''' strMasterVer and strSeikyuVer, none of which this module assigns.
''' </summary>
Module マスタ児童情報

    ''' <summary>
    ''' 児童取得
    ''' </summary>
    Public Function Get_JIDOU_Info(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByRef npgDataSet_j As DataSet) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String

        Dim cmd As NpgsqlCommand

        ' Selects every M_JIDOUJOHO column of the facility's records that are valid in the month
        ' of iKijunDT, optionally for one certificate number, and appends the rows to the caller's
        ' DataSet under the table name M_JIDOUJOHO.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       * "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        ' The month is written as six digits, yyyyMM, and compared as text with the period
        ' columns. This orders correctly because both sides have the same fixed width. For
        ' 2024-04-15 the text is '202404', so a record running 202304 to 202403 is left out, while
        ' one running 202304 to 202509 is kept.
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        ' A NULL end marks an open record, which is valid for every month from its start onward.
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"
        ' The certificate filter is added only for a non-empty value. In VB a Nothing string
        ' compares equal to "", so Nothing also returns every valid child of the facility.
        If iNinteisho_No <> "" Then
            Sql = Sql & vbCrLf & " AND "
            Sql = Sql & vbCrLf & " NINTEISHO_NO    = :ninteishoNo"
        End If

        ' The connection is never opened here. Fill opens a closed connection for the query and
        ' closes it again afterwards.
        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        ' A Nothing facility number is bound as an empty string rather than NULL. The equality
        ' test therefore still runs and matches only rows whose SHISETSU_NO is empty.
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        If iNinteisho_No <> "" Then
            ' The parameter is added under the same test as its placeholder above, which keeps the
            ' SQL text and the parameter list in step.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("ninteishoNo", DbType.String)).Value = iNinteisho_No
        End If
        ' Fill adds rows to an existing M_JIDOUJOHO table in the DataSet rather than replacing it,
        ' so a DataSet reused across calls keeps the earlier rows as well.
        dbAdapter.Fill(npgDataSet_j, "M_JIDOUJOHO")

        ' True is the only value returned. A database error surfaces as an exception thrown to the
        ' caller, not as False.
        Return True
    End Function

    ''' <summary>
    ''' 月初児童取得
    ''' </summary>
    Public Function Get_Gessho_JIDOU_Info(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String, ByRef npgDataSet_j As DataSet) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String

        Dim cmd As NpgsqlCommand

        ' Uses the same valid-month selection as Get_JIDOU_Info and keeps only children already
        ' admitted on the first day of that month.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       * "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"
        If iNinteisho_No <> "" Then
            Sql = Sql & vbCrLf & " AND "
            Sql = Sql & vbCrLf & " NINTEISHO_NO    = :ninteishoNo"
        End If
        Sql = Sql & vbCrLf & " AND "
        ' The admission bound is the first of the month as 'yyyy/MM/01' text, which PostgreSQL
        ' reads as a date. For 2024-04-15 it is '2024/04/01', so a child admitted on 2024-04-02 is
        ' left out and one admitted on 2024-04-01 stays.
        Sql = Sql & vbCrLf & " NYUSHO_DATE  <= '" & iKijunDT.Year & "/" & iKijunDT.Month.ToString("00") & "/01'"

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        If iNinteisho_No <> "" Then
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("ninteishoNo", DbType.String)).Value = iNinteisho_No
        End If
        ' As in Get_JIDOU_Info, rows are appended to the caller's DataSet and True is returned
        ' unless Fill throws.
        dbAdapter.Fill(npgDataSet_j, "M_JIDOUJOHO")

        Return True
    End Function

    ''' <summary>
    ''' 存在チェック
    ''' </summary>
    ''' <param name="iKijunDT">基準日</param>
    ''' <param name="iShisetsu_No">施設番号</param>
    ''' <param name="iNinteisho_No">認定証№</param>
    Public Function Exist_JIDOU(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNinteisho_No As String) As Boolean
        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String

        Dim cmd As NpgsqlCommand

        ' Runs the Get_JIDOU_Info selection into a private DataSet and answers only whether any
        ' row came back. The rows themselves are discarded.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       * "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"
        ' A blank or Nothing certificate number drops this filter. The answer then means the
        ' facility has at least one valid child that month.
        If iNinteisho_No <> "" Then
            Sql = Sql & vbCrLf & " AND "
            Sql = Sql & vbCrLf & " NINTEISHO_NO    = :ninteishoNo"
        End If

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        If iNinteisho_No <> "" Then
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("ninteishoNo", DbType.String)).Value = iNinteisho_No
        End If

        ' Because the DataSet is new, Tables(0) is exactly the table Fill creates on the next
        ' line.
        Dim npgDataSetTest As New DataSet()
        dbAdapter.Fill(npgDataSetTest, "M_JIDOUJOHO")

        ' One row is enough for True. How many rows matched is not used.
        If npgDataSetTest.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' 児童数取得
    ''' </summary>
    Public Function Get_JIDOU_SU(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iType As Integer) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String

        Dim cmd As NpgsqlCommand

        ' Counts the facility's children who are valid in the month and admitted by its first day.
        ' iType can limit the count to one NINTEI_KBN code.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        ' count(*) returns one row with the column CNT even when nothing matches, so an empty
        ' result comes back as CNT = 0.
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        Sql = Sql & vbCrLf & " AND "
        ' Applies the same first-of-month admission cut as Get_Gessho_JIDOU_Info, e.g.
        ' '2024/04/01' for any date in April 2024.
        Sql = Sql & vbCrLf & " NYUSHO_DATE  <= '" & iKijunDT.Year & "/" & iKijunDT.Month.ToString("00") & "/01'"

        ' iType is an Integer tested against string cases. Under Option Strict Off each case text
        ' is converted for the comparison. As a result 1, 2 and 3 add a single-code NINTEI_KBN
        ' filter, while 0 and every other number add none and count all codes.
        Select Case iType
            Case "1"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('1')"
            Case "2"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('2')"
            Case "3"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('3')"
            Case "0"

        End Select

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        ' PostgreSQL returns count(*) as a 64-bit value, hence the Long. It is narrowed to Integer
        ' on return, which throws for counts above Integer.MaxValue.
        Dim strCNT As Long
        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        ' If no row arrives, the case is written to OutDebugLog and 0 is returned.
        If npgDataSet.Tables(0).Rows.Count > 0 Then
            strCNT = npgDataSet.Tables(0).Rows(0).Item("CNT")
        Else
            OutDebugLog("児童数取得 終了/ -1", "")
            Return 0
        End If

        Return strCNT

    End Function
    ''' <summary>
    ''' 児童数取得 分園を含む
    ''' </summary>
    Public Function Get_JIDOU_SU_BUN(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iType As Integer) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String

        Dim cmd As NpgsqlCommand

        ' Counts the facility's children valid in the month whose BUNEN_KBN is '2', with the same
        ' optional NINTEI_KBN filter as Get_JIDOU_SU. Unlike Get_JIDOU_SU, it applies no
        ' admission-date cut, so children admitted later in the month are counted too.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        Sql = Sql & vbCrLf & " AND "
        ' The branch code '2' is fixed text in the SQL, not a parameter.
        Sql = Sql & vbCrLf & " BUNEN_KBN    = '2'"

        ' The iType handling mirrors Get_JIDOU_SU: 1 to 3 each select one code, and 0 or any other
        ' number counts every code.
        Select Case iType
            Case "1"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('1')"
            Case "2"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('2')"
            Case "3"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('3')"
            Case "0"

        End Select

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        ' Here the count is stored straight into an Integer, so the narrowing from the database's
        ' 64-bit count happens on the assignment below rather than on return.
        Dim strCNT As Integer

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        If npgDataSet.Tables(0).Rows.Count > 0 Then
            strCNT = npgDataSet.Tables(0).Rows(0).Item("CNT")
        Else
            ' If no row arrives, the case is written to OutDebugLog and 0 is returned.
            OutDebugLog("児童数取得分園 終了/ -1", "")
            Return 0
        End If

        Return strCNT

    End Function


    ''' <summary>
    ''' 児童数取得
    ''' </summary>
    ''' <param name="iNINTEI_KBN">認定区分(IN句に指定する値)</param>
    Public Function Get_JIDOU_SU_iNINTEI_KBN(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iNINTEI_KBN As String) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String

        Dim cmd As NpgsqlCommand

        ' Counts the facility's children valid in the month whose NINTEI_KBN appears in a
        ' caller-given list, with no admission-date cut. The list arrives as IN-clause text and is
        ' turned into bound parameters, one per value.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        ' Split_InValues strips quotes and spaces, so the text "'1','2'" becomes the two values 1
        ' and 2.
        Dim ninteiKbnList As List(Of String) = Split_InValues(iNINTEI_KBN)
        Dim ninteiKbnNames As New List(Of String)
        ' Builds one placeholder name per value. For two values the names are :ninteiKbn0 and
        ' :ninteiKbn1, and the clause becomes IN (:ninteiKbn0, :ninteiKbn1).
        For idx As Integer = 0 To ninteiKbnList.Count - 1
            ninteiKbnNames.Add(":ninteiKbn" & idx)
        Next

        Sql = Sql & vbCrLf & " AND "
        ' The placeholder names here and the parameters added below come from the same index loop
        ' over the same list, so their count and order always match.
        Sql = Sql & vbCrLf & "   NINTEI_KBN    IN (" & String.Join(", ", ninteiKbnNames) & ")"

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        Dim strCNT As Integer

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        For idx As Integer = 0 To ninteiKbnList.Count - 1
            ' Each value is bound as text under the name built from the same index as its
            ' placeholder, e.g. ninteiKbn1 gets the second value.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("ninteiKbn" & idx, DbType.String)).Value = ninteiKbnList(idx)
        Next
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        If npgDataSet.Tables(0).Rows.Count > 0 Then

            ' CNT is read through its string form and Val. Val turns the digit text into a number
            ' and gives 0 for text that does not start with digits.
            strCNT = Val(npgDataSet.Tables(0).Rows(0).Item("CNT").ToString.Trim)

        Else
            Return 0
        End If

        Return strCNT

    End Function

    ''' <summary>
    ''' IN句用のカンマ区切り値を個々の値に分割する
    ''' </summary>
    Private Function Split_InValues(ByVal iValues As String) As List(Of String)
        ' Turns IN-clause text into a list of bare values. Each comma-separated item is trimmed,
        ' one surrounding pair of single quotes is removed with doubled quotes unescaped, and the
        ' trailing spaces left inside are trimmed. For example, "'1', '2 ' ,3" gives 1, 2 and 3.
        Dim result As New List(Of String)
        ' Nothing yields an empty list. An empty string instead yields one empty value, because
        ' Split returns a single empty item.
        If iValues Is Nothing Then
            Return result
        End If
        ' Every comma splits the text, including one inside quotes, so a quoted value that
        ' contains a comma is broken into pieces.
        For Each item As String In iValues.Split(","c)
            Dim v As String = item.Trim()
            ' The length check stops a lone quote character from counting as both the opening and
            ' the closing quote.
            If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then
                v = v.Substring(1, v.Length - 2).Replace("''", "'")
            End If
            ' TrimEnd after unquoting removes spaces that sat inside the quotes, so '2 ' and '2'
            ' yield the same value.
            result.Add(v.TrimEnd())
        Next
        Return result
    End Function

    ''' <summary>
    ''' 児童数取得 施内
    ''' </summary>
    Public Function Get_JIDOU_SU_SHINAI(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iType As Integer) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String
        Dim cmd As NpgsqlCommand

        ' Counts like Get_JIDOU_SU, including the admission cut and the iType filter, but only
        ' rows whose shigaijidou_flg is '0'.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        ' The flag test is the literal text '0'. Rows with NULL in shigaijidou_flg fail the
        ' equality and are not counted.
        Sql = Sql & vbCrLf & " AND shigaijidou_flg    = '0' "

        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " NYUSHO_DATE  <= '" & iKijunDT.Year & "/" & iKijunDT.Month.ToString("00") & "/01'"

        ' Uses the same iType mapping as Get_JIDOU_SU: 1 to 3 each select one code, and 0 or any
        ' other number adds no filter.
        Select Case iType
            Case "1"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('1')"
            Case "2"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('2')"
            Case "3"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('3')"
            Case "0"

        End Select

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        Dim strCNT As Long

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        ' count(*) always returns a single row, so Rows(0) holds the count.
        strCNT = npgDataSet.Tables(0).Rows(0).Item("CNT")

        Return strCNT

    End Function

    ''' <summary>
    ''' 児童数取得 施内 ※対象日時点での年齢でフィルタ
    ''' </summary>
    Public Function Get_JIDOU_SU_SHINAI(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iType As Integer, ByVal iClassNenreiStart As String, ByVal iClassNenreiEnd As String) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String
        Dim cmd As NpgsqlCommand

        ' Counts like the three-argument overload, further limited to children whose birth date
        ' falls inside the band from iClassNenreiStart to iClassNenreiEnd. The band is computed at
        ' the first day of the target month.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        Sql = Sql & vbCrLf & " AND shigaijidou_flg    = '0' "

        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " NYUSHO_DATE  <= '" & iKijunDT.Year & "/" & iKijunDT.Month.ToString("00") & "/01'"

        Select Case iType
            Case "1"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('1')"
            Case "2"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('2')"
            Case "3"
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   NINTEI_KBN    IN ('3')"
            Case "0"

        End Select

        ' Each array comes from Get_SeinenDateRange for one age. Below, element 0 only ever serves
        ' as a lower bound on JIDOU_SEINEN_DATE and element 1 only as an upper bound.
        Dim iClassNenreiStartDate As String()
        Dim iClassNenreiEndDate As String()

        ' The reference date is the first of the month: 2024-04-15 becomes 2024/04/01 before
        ' either range is computed. Both arrays are computed even when a branch below uses only
        ' one of them.
        iClassNenreiStartDate = Get_SeinenDateRange(CDate(iKijunDT.ToString("yyyy/MM/01")), iClassNenreiStart)
        iClassNenreiEndDate = Get_SeinenDateRange(CDate(iKijunDT.ToString("yyyy/MM/01")), iClassNenreiEnd)

        ' Ages are matched as the full-width digits '０' and '５'. A half-width "0" or "5" falls to
        ' Case Else and is handled as a middle age.
        Select Case iClassNenreiStart
            '0歳の場合は0歳児の開始年齢～終了年齢の間で取得
            Case "０"
                ' A start age of 0 gives a lower bound only. It comes from age 0's own element 0
                ' when the end age is also 0, and otherwise from the end age's element 0.
                If iClassNenreiEnd = "０" Then
                    Sql = Sql & vbCrLf & "AND JIDOU_SEINEN_DATE >= '" & iClassNenreiStartDate(0) & "' "
                ElseIf iClassNenreiEnd = "５" Then
                    '5歳はすべての年齢を包含するためそのまま
                Else
                    Sql = Sql & vbCrLf & "AND JIDOU_SEINEN_DATE >= '" & iClassNenreiEndDate(0) & "' "
                End If

            ' A start age of 5 gives an upper bound only, taken from its own element 1 whatever
            ' iClassNenreiEnd holds.
            Case "５"
                Sql = Sql & vbCrLf & "AND JIDOU_SEINEN_DATE <= '" & iClassNenreiStartDate(1) & "' "
            Case Else
                ' For start ages 1 to 4, the upper bound comes from the start age's element 1.
                ' Unless the end age is 5, the lower bound comes from the end age's element 0, so
                ' a band from 1 to 3 is BETWEEN age 3's element 0 and age 1's element 1.
                If iClassNenreiEnd = "５" Then
                    Sql = Sql & vbCrLf & "AND JIDOU_SEINEN_DATE <= '" & iClassNenreiStartDate(1) & "' "
                Else
                    ' BETWEEN includes both ends. The dates are pasted into the SQL as the quoted
                    ' text Get_SeinenDateRange returned.
                    Sql = Sql & vbCrLf & "AND JIDOU_SEINEN_DATE BETWEEN '" & iClassNenreiEndDate(0) & "' AND '" & iClassNenreiStartDate(1) & "' "
                End If


        End Select

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        Dim strCNT As Long

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        ' count(*) always returns one row, so Rows(0) holds the count.
        strCNT = npgDataSet.Tables(0).Rows(0).Item("CNT")

        Return strCNT

    End Function

    ''' <summary>
    ''' Counts the facility's children valid in the month that have '1' in yobi_01 (iKBN 1) or in
    ''' yobi_02 (iKBN 2) and hoikuhitsuyoryo_kbn '02'. There is no admission-date or NINTEI_KBN
    ''' filter.
    ''' </summary>
    Public Function Get_JIDOU_ENCHO(ByVal iKijunDT As Date, ByVal iShisetsu_No As String, ByVal iKBN As String) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String
        Dim cmd As NpgsqlCommand

        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        ' iKBN is a string tested against numeric cases. Under Option Strict Off, "1" and "2" are
        ' converted and match, while numeric text for any other number takes Case Else.
        Select Case iKBN
            Case 1
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   yobi_01    IN ('1')"
            Case 2
                Sql = Sql & vbCrLf & " AND "
                Sql = Sql & vbCrLf & "   yobi_02    IN ('1')"
            Case Else
                ' For an unknown kind the function returns before any connection is created. The
                ' caller cannot tell this 0 from a real count of zero.
                Return 0
        End Select
        Sql = Sql & vbCrLf & " AND "
        ' The code '02' is fixed text in the SQL, and the IN list holds only that one value.
        Sql = Sql & vbCrLf & "   hoikuhitsuyoryo_kbn IN ('02')"

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        Dim strCNT As Long

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        ' count(*) always returns one row, so Rows(0) exists here.
        strCNT = npgDataSet.Tables(0).Rows(0).Item("CNT")

        Return strCNT

    End Function

    ''' <summary>
    ''' 児童数(5か月)取得
    ''' </summary>
    Public Function Get_JIDOU_5month(ByVal iKijunDT As Date, ByVal iShisetsu_No As String) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String
        ' The lower bound is five calendar months before the reference date. Only its year and
        ' month are used below, so the day DateAdd lands on does not matter.
        Dim preDT As DateTime = DateAdd(DateInterval.Month, -5, iKijunDT)
        ' Both bounds are taken at day 01. For 2024-04-15, NowYMD is '2024/04/01' and PreYMD is
        ' '2023/11/01'.
        Dim NowYMD As String = CStr(iKijunDT.Year) & "/" & iKijunDT.Month.ToString("00") & "/01"
        Dim PreYMD As String = CStr(preDT.Year) & "/" & preDT.Month.ToString("00") & "/01"
        Dim cmd As NpgsqlCommand

        ' Counts the facility's children valid in the month whose birth date lies in the range
        ' built above, with no admission-date filter. In the example, a child born 2024-04-02 is
        ' outside the range and one born 2023-11-01 is inside.
        Sql = ""
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       count(*) as CNT  "
        Sql = Sql & vbCrLf & " FROM M_JIDOUJOHO "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & " JIDOU_TEKIYOU_START  <= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & " AND ("
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    >= '" & iKijunDT.Year & iKijunDT.Month.ToString("00") & "'"
        Sql = Sql & vbCrLf & "     OR "
        Sql = Sql & vbCrLf & "     JIDOU_TEKIYOU_END    is NULL"
        Sql = Sql & vbCrLf & " ) "
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & " SHISETSU_NO    = :shisetsuNo"

        Sql = Sql & vbCrLf & " AND "
        ' Both ends use >= and <=, so children born exactly on either first-of-month date are
        ' counted.
        Sql = Sql & vbCrLf & "   jidou_seinen_date    >='" & PreYMD & "'"

        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & "   jidou_seinen_date    <='" & NowYMD & "'"

        cnConn = New NpgsqlConnection(DBCONNECTION)
        cmd = New NpgsqlCommand

        Dim npgDataSet As New DataSet
        Dim strCNT As Long

        dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
        dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iShisetsu_No, "")
        dbAdapter.Fill(npgDataSet, "M_JIDOUJOHO")
        strCNT = npgDataSet.Tables(0).Rows(0).Item("CNT")

        Return strCNT

    End Function

    ''' <summary>
    ''' 児童マスタと請求情報で和暦が異なる場合の対応
    ''' </summary>
    ''' <param name="iSHIKYUTAISYO_DATE">対象年月</param>
    ''' <param name="iSHISETSU_NO">施設番号</param>
    ''' <param name="iNINTEISHO_NO">認定証№</param>
    ''' <param name="iHAN_NO">班№</param>
    Public Function CheckExist_JIDOU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String, ByVal iNINTEISHO_NO As String, Optional ByVal iHAN_NO As String = "") As Boolean
        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim Sql As String = ""
        Dim blnRtn As Boolean = False

        ' Looks in T_SEIKYUM_J_M, not the child master, for a row with the same facility,
        ' certificate number and year-month, and optionally the same HAN_NO. It returns whether
        ' such a row exists.
        Sql = Sql & vbCrLf & " SELECT "
        Sql = Sql & vbCrLf & "       HAN_NO "
        Sql = Sql & vbCrLf & " FROM T_SEIKYUM_J_M "
        Sql = Sql & vbCrLf & " WHERE "
        Sql = Sql & vbCrLf & "   SHISETSU_NO       = :shisetsuNo"
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & "   SHIKYUTAISYO_DATE = :shikyuTaisyoDate"
        Sql = Sql & vbCrLf & " AND "
        Sql = Sql & vbCrLf & "   NINTEISHO_NO      = :ninteishoNo"
        ' A blank or omitted iHAN_NO leaves HAN_NO unfiltered. The parameter below is added under
        ' the same test, so the SQL text and the parameters stay in step.
        If iHAN_NO <> "" Then
            Sql = Sql & vbCrLf & " AND "
            Sql = Sql & vbCrLf & "   HAN_NO      = :hanNo"
        End If

        Try

            cnConn = New NpgsqlConnection(DBCONNECTION)
            Dim cmd As NpgsqlCommand = New NpgsqlCommand

            Dim npgDataSet As New DataSet
            dbAdapter = New NpgsqlDataAdapter(Sql, cnConn)
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iSHISETSU_NO, "")
            ' Only the first six characters of iSHIKYUTAISYO_DATE are used. For "20240415" the
            ' bound value is "2024" & "04" = "202404". Shorter text yields a shorter value rather
            ' than an error.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shikyuTaisyoDate", DbType.String)).Value = Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 5, 2)
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("ninteishoNo", DbType.String)).Value = If(iNINTEISHO_NO, "")
            If iHAN_NO <> "" Then
                ' NpgsqlDbType.Unknown sends the value as untyped text, so the server converts it
                ' to whatever type HAN_NO has.
                dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("hanNo", NpgsqlTypes.NpgsqlDbType.Unknown)).Value = iHAN_NO
            End If
            dbAdapter.Fill(npgDataSet, "T_SEIKYUM_J_M")

            ' Any row at all gives True. The HAN_NO values selected are not read.
            If npgDataSet.Tables(0).Rows.Count > 0 Then
                blnRtn = True
            Else
                blnRtn = False

            End If

        Catch ex As Exception
            ' Any failure, in the connection or the SQL, is written to OutDebugLog with the user
            ' id and reported as False, the same answer as "not found".
            blnRtn = False
            OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try
        Return blnRtn
    End Function

    ''' <summary>
    ''' 児童マスタのシーケンス番号
    ''' </summary>
    ''' <returns>連番</returns>
    Public Function Get_JidouRownum(ByVal iNINTEISHO_NO As String, ByVal iTaishouYMD As String, ByVal txtShisetsuCd As String) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection
        Dim cmd As NpgsqlCommand
        Dim npgDataSet As New DataSet
        Dim Sql As StringBuilder
        ' Age counter passed to Get_SeinenDateRange for each class branch. It is set to 0 to 5 in
        ' turn just before each branch is built, so its value must match the literal class number
        ' in that branch.
        Dim ClassNenrei As Integer = 0
        Try
            ' Returns the 1-based position of one child record in a facility-wide list. The list
            ' is ordered by age class (0 to 5, from birth-date bands computed at today's date),
            ' then birth date, certificate number, admission date and period start. It returns 0
            ' when the record is not in the list or an error occurs.
            Sql = New StringBuilder()
            Sql.Append("SELECT ")
            ' Takes max(rownum) over the rows left by the outer filter. coalesce turns the NULL
            ' that max gives for an empty set into 0.
            Sql.Append(vbCrLf + "  coalesce(max(rownum), 0) ")
            Sql.Append(vbCrLf + "FROM ")
            Sql.Append(vbCrLf + "(  ")
            Sql.Append(vbCrLf + "  SELECT ")
            ' row_number is computed over every row of the facility before the outer WHERE picks
            ' out one child. The number is therefore the record's place among all children, not
            ' within its own records.
            Sql.Append(vbCrLf + "    row_number() over (order by ClassNenrei,JIDOU_SEINEN_DATE,NINTEISHO_NO,NYUSHO_DATE,JIDOU_TEKIYOU_START) as rownum , ")
            Sql.Append(vbCrLf + "    shisetsu_no , ")
            Sql.Append(vbCrLf + "    NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "    JIDOU_TEKIYOU_START ")
            Sql.Append(vbCrLf + "  FROM ")
            Sql.Append(vbCrLf + "  ( ")
            '0歳
            Sql.Append(vbCrLf + "    (SELECT ")
            Sql.Append(vbCrLf + "      0 as ClassNenrei, ")
            Sql.Append(vbCrLf + "      shisetsu_no , ")
            Sql.Append(vbCrLf + "      NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "      JIDOU_TEKIYOU_START, ")
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "      NYUSHO_DATE ")
            Sql.Append(vbCrLf + "    FROM ")
            Sql.Append(vbCrLf + "      M_JIDOUJOHO ")
            Sql.Append(vbCrLf + "    WHERE ")
            ' Every branch repeats :shisetsuNo, and it is bound once below. Npgsql fills every
            ' occurrence from that single parameter.
            Sql.Append(vbCrLf + "      SHISETSU_NO = :shisetsuNo AND ")
            ' StrConv passes the age as full-width text, turning the integer 0 into "０", and
            ' likewise for 1 to 5 below. The reference date is the current day, not iTaishouYMD.
            ' Class 0 gets only a lower bound, so any later birth date lands in class 0.
            Dim Class0NenreiDate As String() = Get_SeinenDateRange(Now().ToString("yyyy/MM/dd"), StrConv(ClassNenrei, VbStrConv.Wide))
            '【0歳】
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE >= '" + Class0NenreiDate(0) + "' ")
            Sql.Append(vbCrLf + "    ) --class0 ")
            ' union all keeps duplicates. A birth date inside two bands would produce two rows and
            ' take two positions in the numbering.
            Sql.Append(vbCrLf + "    union all ")
            ClassNenrei = 1
            '1歳
            Sql.Append(vbCrLf + "    (SELECT ")
            Sql.Append(vbCrLf + "      1 as ClassNenrei, ")
            Sql.Append(vbCrLf + "      shisetsu_no , ")
            Sql.Append(vbCrLf + "      NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "      JIDOU_TEKIYOU_START, ")
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "      NYUSHO_DATE ")
            Sql.Append(vbCrLf + "    FROM ")
            Sql.Append(vbCrLf + "      M_JIDOUJOHO ")
            Sql.Append(vbCrLf + "    WHERE ")
            Sql.Append(vbCrLf + "      SHISETSU_NO = :shisetsuNo AND ")
            ' Classes 1 to 4 each use both elements of their own range in an inclusive BETWEEN.
            Dim Class1NenreiDate As String() = Get_SeinenDateRange(Now().ToString("yyyy/MM/dd"), StrConv(ClassNenrei, VbStrConv.Wide))
            '【1歳】
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE BETWEEN '" + Class1NenreiDate(0) + "' AND '" + Class1NenreiDate(1) + "' ")
            Sql.Append(vbCrLf + "    ) --class1 ")
            Sql.Append(vbCrLf + "    union all ")
            ClassNenrei = 2
            '2歳
            Sql.Append(vbCrLf + "    (SELECT ")
            Sql.Append(vbCrLf + "      2 as ClassNenrei, ")
            Sql.Append(vbCrLf + "      shisetsu_no , ")
            Sql.Append(vbCrLf + "      NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "      JIDOU_TEKIYOU_START, ")
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "      NYUSHO_DATE ")
            Sql.Append(vbCrLf + "    FROM ")
            Sql.Append(vbCrLf + "      M_JIDOUJOHO ")
            Sql.Append(vbCrLf + "    WHERE ")
            Sql.Append(vbCrLf + "      SHISETSU_NO = :shisetsuNo AND ")
            Dim Class2NenreiDate As String() = Get_SeinenDateRange(Now().ToString("yyyy/MM/dd"), StrConv(ClassNenrei, VbStrConv.Wide))
            '【2歳】
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE BETWEEN '" + Class2NenreiDate(0) + "' AND '" + Class2NenreiDate(1) + "' ")
            Sql.Append(vbCrLf + "    ) --class2 ")
            Sql.Append(vbCrLf + "    union all ")
            ClassNenrei = 3
            '3歳
            Sql.Append(vbCrLf + "    (SELECT ")
            Sql.Append(vbCrLf + "      3 as ClassNenrei, ")
            Sql.Append(vbCrLf + "      shisetsu_no , ")
            Sql.Append(vbCrLf + "      NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "      JIDOU_TEKIYOU_START, ")
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "      NYUSHO_DATE ")
            Sql.Append(vbCrLf + "    FROM ")
            Sql.Append(vbCrLf + "      M_JIDOUJOHO ")
            Sql.Append(vbCrLf + "    WHERE ")
            Sql.Append(vbCrLf + "      SHISETSU_NO = :shisetsuNo AND ")
            Dim Class3NenreiDate As String() = Get_SeinenDateRange(Now().ToString("yyyy/MM/dd"), StrConv(ClassNenrei, VbStrConv.Wide))
            '【3歳】
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE BETWEEN '" + Class3NenreiDate(0) + "' AND '" + Class3NenreiDate(1) + "' ")
            Sql.Append(vbCrLf + "    ) --class3 ")
            Sql.Append(vbCrLf + "    union all ")
            ClassNenrei = 4
            '4歳
            Sql.Append(vbCrLf + "    (SELECT ")
            Sql.Append(vbCrLf + "      4 as ClassNenrei, ")
            Sql.Append(vbCrLf + "      shisetsu_no , ")
            Sql.Append(vbCrLf + "      NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "      JIDOU_TEKIYOU_START, ")
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "      NYUSHO_DATE ")
            Sql.Append(vbCrLf + "    FROM ")
            Sql.Append(vbCrLf + "      M_JIDOUJOHO ")
            Sql.Append(vbCrLf + "    WHERE ")
            Sql.Append(vbCrLf + "      SHISETSU_NO = :shisetsuNo AND ")
            Dim Class4NenreiDate As String() = Get_SeinenDateRange(Now().ToString("yyyy/MM/dd"), StrConv(ClassNenrei, VbStrConv.Wide))
            '【4歳】
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE BETWEEN '" + Class4NenreiDate(0) + "' AND '" + Class4NenreiDate(1) + "' ")
            Sql.Append(vbCrLf + "    ) --class4 ")
            Sql.Append(vbCrLf + "    union all ")
            ClassNenrei = 5
            '5歳
            Sql.Append(vbCrLf + "    (SELECT ")
            Sql.Append(vbCrLf + "      5 as ClassNenrei, ")
            Sql.Append(vbCrLf + "      shisetsu_no , ")
            Sql.Append(vbCrLf + "      NINTEISHO_NO , ")
            Sql.Append(vbCrLf + "      JIDOU_TEKIYOU_START, ")
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "      NYUSHO_DATE ")
            Sql.Append(vbCrLf + "    FROM ")
            Sql.Append(vbCrLf + "      M_JIDOUJOHO ")
            Sql.Append(vbCrLf + "    WHERE ")
            Sql.Append(vbCrLf + "      SHISETSU_NO = :shisetsuNo AND ")
            ' Class 5 gets only an upper bound from element 1, so every older birth date is
            ' numbered as class 5 as well.
            Dim Class5NenreiDate As String() = Get_SeinenDateRange(Now().ToString("yyyy/MM/dd"), StrConv(ClassNenrei, VbStrConv.Wide))
            '【5歳】
            Sql.Append(vbCrLf + "      JIDOU_SEINEN_DATE <= '" + Class5NenreiDate(1) + "' ")
            Sql.Append(vbCrLf + "    ) --class5 ")
            '年齢での成年月日での絞り込み終了
            Sql.Append(vbCrLf + "  ) classAll ")
            ' This ORDER BY sorts the derived table. The numbering itself comes from the window's
            ' own ORDER BY, which lists the same five columns.
            Sql.Append(vbCrLf + "  ORDER BY ")
            Sql.Append(vbCrLf + "    ClassNenrei, ")
            Sql.Append(vbCrLf + "    JIDOU_SEINEN_DATE, ")
            Sql.Append(vbCrLf + "    NINTEISHO_NO, ")
            Sql.Append(vbCrLf + "    NYUSHO_DATE, ")
            Sql.Append(vbCrLf + "    JIDOU_TEKIYOU_START ")
            Sql.Append(vbCrLf + ") tab ")
            Sql.Append(vbCrLf + "WHERE ")
            ' The outer filter keeps one child's record for one period start. If the same start
            ' appears more than once, several rows survive and max returns the last of their
            ' positions.
            Sql.Append(vbCrLf + "  shisetsu_no = :shisetsuNo    AND ")
            Sql.Append(vbCrLf + "  NINTEISHO_NO = :ninteishoNo    AND ")
            ' taishouYMD is compared with JIDOU_TEKIYOU_START as text, so it must use the same
            ' year-month form the other queries here build, for example '202404'.
            Sql.Append(vbCrLf + " JIDOU_TEKIYOU_START = :taishouYMD ")

            cnConn = New NpgsqlConnection(DBCONNECTION)
            cmd = New NpgsqlCommand
            dbAdapter = New NpgsqlDataAdapter(Sql.ToString, cnConn)
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(txtShisetsuCd, "")
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("ninteishoNo", DbType.String)).Value = If(iNINTEISHO_NO, "")
            ' Nothing arguments are bound as empty strings and then only match empty column
            ' values.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("taishouYMD", DbType.String)).Value = If(iTaishouYMD, "")
            dbAdapter.Fill(npgDataSet, "Rownum")

        Catch ex As Exception
            ' Errors are written to OutDebugLog and give 0, the same value as "not found".
            OutDebugLog(strUser_Id & " " & ex.Message(), "")
            Return 0
        End Try

        ' The single result cell is a 64-bit value from max over row_number. Option Strict Off
        ' lets it narrow implicitly to the Integer return type.
        Return npgDataSet.Tables("Rownum").Rows(0).Item(0)
    End Function

    ''' <summary>
    ''' 年度更新更新対象者取得
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象日付</param>
    ''' <returns>児童情報取込対象者数</returns>
    Public Function getNendoKoushinTaishousha(ByVal shisetsuNo As String, ByVal taishouDate As Date, ByRef dsNendokoushin As DataSet) As Integer

        Dim dbAdapter As NpgsqlDataAdapter
        Dim cnConn As NpgsqlConnection

        ' Builds six one-year birth-date bands ending on taishouDate. For 2024-04-01, class 0 is
        ' 2023-04-02 to 2024-04-01 and class 1 is 2022-04-02 to 2023-04-01, continuing down to
        ' class 5, which is 2018-04-02 to 2019-04-01.
        Dim Class0SeinenKijunStr As Date = taishouDate.AddYears(-1).AddDays(1)
        Dim Class0SeinenKijunEnd As Date = taishouDate
        Dim Class1SeinenKijunStr As Date = taishouDate.AddYears(-2).AddDays(1)
        Dim Class1SeinenKijunEnd As Date = taishouDate.AddYears(-1)
        Dim Class2SeinenKijunStr As Date = taishouDate.AddYears(-3).AddDays(1)
        Dim Class2SeinenKijunEnd As Date = taishouDate.AddYears(-2)
        Dim Class3SeinenKijunStr As Date = taishouDate.AddYears(-4).AddDays(1)
        Dim Class3SeinenKijunEnd As Date = taishouDate.AddYears(-3)
        Dim Class4SeinenKijunStr As Date = taishouDate.AddYears(-5).AddDays(1)
        Dim Class4SeinenKijunEnd As Date = taishouDate.AddYears(-4)
        Dim Class5SeinenKijunStr As Date = taishouDate.AddYears(-6).AddDays(1)
        Dim Class5SeinenKijunEnd As Date = taishouDate.AddYears(-5)
        ' The WHERE clause excludes children born on or before this date (2018-04-01 in the
        ' example). Every remaining birth date up to taishouDate therefore falls into exactly one
        ' band.
        Dim GoSaiKijun As Date = taishouDate.AddYears(-6)
        '年齢基準値
        cnConn = New NpgsqlConnection(DBCONNECTION)
        Dim SelectSQL As New Text.StringBuilder
        SelectSQL.AppendLine(" select ")
        ' The bands are tested top to bottom. A birth date after taishouDate matches none of them
        ' and gets an empty class_nenrei.
        SelectSQL.AppendLine("  case when jidou_seinen_date between :class0_start and :class0_end then '０歳' ")
        SelectSQL.AppendLine("       when jidou_seinen_date between :class1_start and :class1_end then '１歳' ")
        SelectSQL.AppendLine("       when jidou_seinen_date between :class2_start and :class2_end then '２歳' ")
        SelectSQL.AppendLine("       when jidou_seinen_date between :class3_start and :class3_end then '３歳' ")
        SelectSQL.AppendLine("       when jidou_seinen_date between :class4_start and :class4_end then '４歳' ")
        SelectSQL.AppendLine("       when jidou_seinen_date between :class5_start and :class5_end then '５歳' ")
        SelectSQL.AppendLine("       else '' end as class_nenrei, ")
        SelectSQL.AppendLine("  jidou_name, ")
        SelectSQL.AppendLine("  jidou_seinen_date, ")
        ' The period columns are reformatted for display, so '202404' becomes '2024年04月'. A NULL
        ' end stays NULL because concatenating NULL yields NULL.
        SelectSQL.AppendLine("  substring(jidou_tekiyou_start from 1 for 4) || '年' || substring(jidou_tekiyou_start from 5 for 2) || '月' jidou_tekiyou_start, ")
        SelectSQL.AppendLine("  substring(jidou_tekiyou_end from 1 for 4) || '年' || substring(jidou_tekiyou_end from 5 for 2) || '月' jidou_tekiyou_end, ")
        ' Two left joins against the code table turn the stored codes into display abbreviations,
        ' each for its own fixed code type. An unknown code gives NULL but keeps the child in the
        ' list.
        SelectSQL.AppendLine("  ntk.""コード略語2"" as nintei_kbn, ")
        SelectSQL.AppendLine("  hhr.""コード略語1"" as hoikuhitsuyoryo_kbn, ")
        SelectSQL.AppendLine("  ninteisho_no  ")
        SelectSQL.AppendLine(" from m_jidoujoho ")
        SelectSQL.AppendLine(" left join (SELECT ""コード"", ""コード略語2"" FROM ""FNコード"" WHERE ""コード種別ID"" = '022001') ntk ")
        SelectSQL.AppendLine(" on nintei_kbn = ntk.""コード"" ")
        SelectSQL.AppendLine(" left join (SELECT ""コード"", ""コード略語1"" FROM ""FNコード"" WHERE ""コード種別ID"" = '020422') hhr ")
        SelectSQL.AppendLine(" on hoikuhitsuyoryo_kbn = hhr.""コード"" ")
        SelectSQL.AppendLine(" where shisetsu_no = :shisetsuNo ")
        ' kijunYM is the target month as yyyyMM. coalesce treats an open end as '999812', later
        ' than any real month, so open records pass.
        SelectSQL.AppendLine("   and jidou_tekiyou_start <= :kijunYM ")
        SelectSQL.AppendLine("   and coalesce(jidou_tekiyou_end, '999812') >= :kijunYM ")
        SelectSQL.AppendLine("   and jidou_seinen_date > :goSaiKijunDate ")
        ' class_nenrei sorts as text. The full-width digits ０ to ５ sort in numeric order, and an
        ' empty class sorts before them.
        SelectSQL.AppendLine(" order by class_nenrei, JIDOU_SEINEN_DATE,NINTEISHO_NO,JIDOU_TEKIYOU_START;")
        Try

            cnConn.Open()

            dbAdapter = New NpgsqlDataAdapter
            dbAdapter.SelectCommand = New NpgsqlCommand(SelectSQL.ToString, cnConn)
            ' Each placeholder in the SQL text gets one parameter. :kijunYM appears twice in the
            ' SQL and is bound once.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class0_start", DbType.DateTime2)).Value = Class0SeinenKijunStr
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class0_end", DbType.DateTime2)).Value = Class0SeinenKijunEnd
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class1_start", DbType.DateTime2)).Value = Class1SeinenKijunStr
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class1_end", DbType.DateTime2)).Value = Class1SeinenKijunEnd
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class2_start", DbType.DateTime2)).Value = Class2SeinenKijunStr
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class2_end", DbType.DateTime2)).Value = Class2SeinenKijunEnd
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class3_start", DbType.DateTime2)).Value = Class3SeinenKijunStr
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class3_end", DbType.DateTime2)).Value = Class3SeinenKijunEnd
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class4_start", DbType.DateTime2)).Value = Class4SeinenKijunStr
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class4_end", DbType.DateTime2)).Value = Class4SeinenKijunEnd
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class5_start", DbType.DateTime2)).Value = Class5SeinenKijunStr
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("class5_end", DbType.DateTime2)).Value = Class5SeinenKijunEnd
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            ' The target month as yyyyMM text, e.g. '202404' for any date in April 2024.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("goSaiKijunDate", DbType.DateTime2)).Value = GoSaiKijun
            ' The loop below sets DBNull.Value on any parameter whose Value is Nothing, so such a
            ' parameter reaches the server as SQL NULL. An exception inside this block is caught
            ' and execution continues to Fill.
            Try
                Dim cmdTxt As String = dbAdapter.SelectCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.SelectCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt

            Catch ex As Exception

            End Try

            ' Rows are added under the name taishouData. The count is read from Tables(0), which
            ' is that table when the caller passes an empty DataSet.
            dbAdapter.Fill(dsNendokoushin, "taishouData")
            Return dsNendokoushin.Tables(0).Rows.Count

        Catch ex As Exception
            ' On failure a message box is shown and the error is written to OutDebugLog. The -1
            ' result keeps a failure distinct from an empty result of 0.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return -1
        Finally
            ' Finally closes the connection on both the success path and the error path.
            cnConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' 年度更新更新方法①
    ''' <para>
    ''' 特に更新が不要なお子様の処理
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設番号</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updateNendoKoushin1(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter

        ' The birth cutoff. Every statement of this update leaves out children born on or before
        ' the date six years before taishouDate.
        Dim kijunDate As Date = taishouDate.AddYears(-6)
        ' In the copied record, children who hold NINTEI_KBN '3' and were born on or before this
        ' date (2021-04-01 for a 2024-04-01 target) move to '2 '.
        Dim ninteiKbnKijunDate As Date = taishouDate.AddYears(-3)
        ' The new record starts in the target month, written as yyyyMM text.
        Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        ' This Nothing becomes DBNull before execution, so the new record has an open end.
        Dim tekiyouEnd As String = Nothing
        ' Written into the three slots between enchou_riyou_kbn and tokurei_gaitou_jiyu, the
        ' columns that updRiyoshaHutangaku0_1_insertSQL names shogaiji_kbn, shogainintei_kbn and
        ' shogaijihoiku_kbn.
        Dim shogaiClear As String = "0"
        ' This Nothing is turned into NULL for the three slots between yobi_03 and yobi_07, the
        ' columns that the year-update UPDATE statements name yobi_04 to yobi_06.
        Dim jogaiClear As String = Nothing
        Dim nowTime As DateTime = Now()
        ' Formatting to text and converting back drops the fractional seconds, so createTime and
        ' updateTime hold the same whole-second value.
        Dim createTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim kijunStr04 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        ' For a target in April, kijunStr04 is 'yyyy04' and kijunStr03 is 'yyyy03'. kijunStr03
        ' is the month before the target, taken with that month's own year.
        Dim kijunStr03 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

        ' INSERT ... SELECT copies the rows on the server, so no child rows pass through the
        ' client.
        Dim insertSQL As String = updateNendoKoushin1_insertSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            ' Runs on the shared ncnConn_Koushin, which this function never opens or closes. The
            ' adapter serves only as a holder for the command.
            dbAdapter.InsertCommand = New NpgsqlCommand(insertSQL, ncnConn_Koushin)

            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouEnd", DbType.String)).Value = tekiyouEnd
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("ninteiKbnKijunDate", DbType.DateTime2)).Value = ninteiKbnKijunDate
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shogaiClear", DbType.String)).Value = shogaiClear
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("jogaiClear", DbType.String)).Value = jogaiClear
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr04", DbType.String)).Value = kijunStr04
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr03", DbType.String)).Value = kijunStr03
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("goSaiKijunDate", DbType.DateTime2)).Value = kijunDate

            ' Besides building text, this loop turns the Nothing values of tekiyouEnd and
            ' jogaiClear into DBNull.Value. Without that step the two parameters would carry no
            ' NULL into the copied rows. Any exception here is caught and ignored.
            Try
                Dim cmdTxt As String = dbAdapter.InsertCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.InsertCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next

            Catch ex As Exception

            End Try

            ' Data_Koushin receives the command, and its Boolean result becomes this function's
            ' result. No message box is shown here for a False result.
            If Data_Koushin(dbAdapter.InsertCommand) = False Then
                Return False
            End If

            OutDebugLog(strUser_Id & " " & "【年度更新　更新方法①】　", "")
            Return True

        Catch ex As Exception
            ' Exceptions thrown while building or running the command show a message box, are
            ' written to OutDebugLog and give False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 特に更新が不要なお子様の処理　SQL
    ''' <para>
    ''' 特に更新が不要なお子様の処理
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin1_insertSQL() As String

        Dim insertSQL As New StringBuilder

        ' The INSERT has no column list, so the SELECT list must follow m_jidoujoho's column order
        ' exactly. Adding, removing or moving a column in the table or here shifts every later
        ' value into the wrong column.
        insertSQL.AppendLine("insert into m_jidoujoho ")
        insertSQL.AppendLine(" (SELECT ")
        ' A new primary key is taken from the table's sequence for each copied row.
        insertSQL.AppendLine("   nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ') ")
        insertSQL.AppendLine("   , j.shisetsu_no ")                                                         '施設番号
        insertSQL.AppendLine("   , :tekiyouStart")                                                          '適用開始年月
        insertSQL.AppendLine("   , :tekiyouEnd")                                                            '適用終了年月
        insertSQL.AppendLine("   , jidou_name, jidou_kana_name, jidou_hogoshaname, jidou_hogosha_kana_name, zip, jidou_address1, jidou_address2, jidou_seinen_date, shigaijidou_flg, j.ninteisho_no, ninteiyukou_start, ninteiyukou_end")
        ' NINTEI_KBN is compared after trim, so a '3' with trailing spaces also qualifies. The
        ' replacement is the two-character text '2 ', with a trailing space.
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then '2 ' else nintei_kbn end ")
        insertSQL.AppendLine("          else nintei_kbn end ")
        insertSQL.AppendLine("   , hoikuhitsuyoryo_kbn")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        ' The same test as for NINTEI_KBN zeroes shikijun_hoikuryo for the children moved to '2 '.
        ' All other rows keep their amount.
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else shikijun_hoikuryo end ")
        insertSQL.AppendLine("          else shikijun_hoikuryo end ")
        insertSQL.AppendLine("   , futan_kbn, futan_kbn_kuni, kyoudai_kbn")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else riyoushafutangaku end ")
        insertSQL.AppendLine("          else riyoushafutangaku end ")
        insertSQL.AppendLine("   , hosokukyuhu, hosokutekiyou_start, hosokutekiyou_end, azukari_kbn, azukarifutanstdgaku, nyusho_date, taisho_date, jugyouinwakjiou_flg, enchou_riyou_kbn")
        ' These three slots and the three :jogaiClear slots below are the columns the copy clears
        ' rather than carrying them over.
        insertSQL.AppendLine("   , :shogaiClear, :shogaiClear, :shogaiClear")
        insertSQL.AppendLine("   , tokurei_gaitou_jiyu ")
        insertSQL.AppendLine("   , :createTime")                                                            '画面中央の帳票出力時の日時
        insertSQL.AppendLine("   , :updateTime")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strMasterVer")                                                          'マスタメンテ本体のバージョン
        insertSQL.AppendLine("   , :strSeikyuVer")                                                          '請求システムのバージョン
        insertSQL.AppendLine("   , yobi_01, yobi_02, yobi_03")
        insertSQL.AppendLine("   , :jogaiClear, :jogaiClear, :jogaiClear")
        insertSQL.AppendLine("   , yobi_07, yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15 ")
        insertSQL.AppendLine(" FROM ")
        insertSQL.AppendLine("   m_jidoujoho j ")
        insertSQL.AppendLine(" join  ")
        ' saishin holds, for each child of the facility, the greatest start and the greatest end,
        ' an open end counting as '999912'. Joining on both picks the child's newest record
        ' whenever that record also has the greatest end.
        insertSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        insertSQL.AppendLine("     from m_jidoujoho ")
        insertSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        insertSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        insertSQL.AppendLine("   ) saishin ")
        insertSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        insertSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        insertSQL.AppendLine("    j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        ' coalesce on both sides lets an open record join to the '999912' maximum.
        insertSQL.AppendLine("    coalesce(j.jidou_tekiyou_end, '999912')   = saishin.jidou_tekiyou_end ")
        insertSQL.AppendLine(" WHERE ")
        insertSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        ' Source records started before the target month and ended exactly in the month before it,
        ' e.g. 202304 to 202403 for a 202404 target. Open records are not picked here.
        insertSQL.AppendLine("   j.jidou_tekiyou_start < :kijunStr04     AND ")
        insertSQL.AppendLine("   coalesce(j.jidou_tekiyou_end, '999912') = :kijunStr03     AND ")
        ' Records that have a taisho_date are not copied.
        insertSQL.AppendLine("   j.taisho_date is null ")
        ' Applies the six-year birth cutoff, so a child born on the cutoff date itself is
        ' excluded.
        insertSQL.AppendLine("   and j.jidou_seinen_date > :goSaiKijunDate ")

        insertSQL.AppendLine(" ) ")

        '更新方法①　SQL END

        Return insertSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法②③
    ''' <para>
    ''' 対象月翌月以降に同じ児童情報が存在しない場合、適用終了年月に対象月を設定し、
    ''' 各項目を年度更新する
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updateNendoKoushin2(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter

        Dim kijunDate As Date = taishouDate.AddYears(-6)
        Dim ninteiKbnKijunDate As Date = taishouDate.AddYears(-3)
        Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim shogaiClear As String = "0"
        ' jogaiClear is Nothing. The parameter loop below turns it into DBNull, so the cleared
        ' slots become NULL.
        Dim jogaiClear As String = Nothing
        Dim nowTime As DateTime = Now()
        Dim createTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim kijunStr04 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim kijunStr03 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

        ' The INSERT creates the new target-month record, and the UPDATE then closes the record it
        ' was copied from at the month before.
        Dim insertSQL As String = updateNendoKoushin2_insertSQL()
        Dim updateSQL As String = updateNendoKoushin2_updateSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            ' Both commands share ncnConn_Koushin and go through Data_Koushin one after the other.
            dbAdapter.InsertCommand = New NpgsqlCommand(insertSQL, ncnConn_Koushin)
            dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)

            ' There is no tekiyouEnd parameter, because this INSERT works out the end itself from
            ' taisho_date.
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("ninteiKbnKijunDate", DbType.DateTime2)).Value = ninteiKbnKijunDate
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shogaiClear", DbType.String)).Value = shogaiClear
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("jogaiClear", DbType.String)).Value = jogaiClear
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr04", DbType.String)).Value = kijunStr04
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("goSaiKijunDate", DbType.DateTime2)).Value = kijunDate

            ' The UPDATE needs kijunStr03 for the new end, the audit values, and the same
            ' selection inputs as the INSERT.
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr03", DbType.String)).Value = kijunStr03
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr04", DbType.String)).Value = kijunStr04
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("goSaiKijunDate", DbType.DateTime2)).Value = kijunDate

            ' Both loops turn any Nothing parameter value into DBNull.Value. jogaiClear is the one
            ' that is Nothing. Errors in this block are caught and ignored.
            Try
                Dim cmdTxt As String = dbAdapter.UpdateCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                Dim cmdTxtInsert As String = dbAdapter.InsertCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.InsertCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
            Catch ex As Exception

            End Try


            ' The INSERT must run first. It makes the target-month copy the child's newest record,
            ' and only then does the old record meet the UPDATE's "start earlier than the newest
            ' start" join. In the other order the old record would still be the newest and nothing
            ' would be closed.
            If Data_Koushin(dbAdapter.InsertCommand) = False Then
                Return False
            End If

            ' If the UPDATE reports False, the function returns False after the INSERT has already
            ' run.
            If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                Return False
            End If

            OutDebugLog(strUser_Id & " " & "【年度更新　更新方法②③】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 年度更新更新方法②③の追加分　SQL
    ''' <para>
    ''' 対象月翌月以降に同じ児童情報が存在しない場合、適用終了年月に対象月を設定し、
    ''' 各項目を年度更新する処理(INSERT処理)
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin2_insertSQL() As String

        Dim insertSQL As New StringBuilder
        '更新方法②③の追加分　SQL

        insertSQL.AppendLine("insert into m_jidoujoho ")
        ' Copies each child's newest record that started before the target month and is still
        ' open, or ends in or after that month, into a new record starting in the target month.
        insertSQL.AppendLine(" (SELECT ")
        insertSQL.AppendLine("   nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ') ")
        insertSQL.AppendLine("   , j.shisetsu_no ")                                                         '施設番号
        insertSQL.AppendLine("   , :tekiyouStart")                                                          '適用開始年月
        ' The copy keeps the old end only when taisho_date is set, and is open otherwise. Example:
        ' a record from 202304 to 202409 with no taisho_date and a target of 202404 gives a copy
        ' from 202404 that is open.
        insertSQL.AppendLine("   , case when taisho_date is null then null else j.jidou_tekiyou_end end ")  '適用終了年月
        insertSQL.AppendLine("   , jidou_name, jidou_kana_name, jidou_hogoshaname, jidou_hogosha_kana_name, zip, jidou_address1, jidou_address2, jidou_seinen_date, shigaijidou_flg, j.ninteisho_no, ninteiyukou_start, ninteiyukou_end")
        ' Applies the same NINTEI_KBN and amount conversion as updateNendoKoushin1_insertSQL,
        ' driven by :ninteiKbnKijunDate.
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then '2 ' else nintei_kbn end ")
        insertSQL.AppendLine("          else nintei_kbn end ")
        insertSQL.AppendLine("   , hoikuhitsuyoryo_kbn")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else shikijun_hoikuryo end ")
        insertSQL.AppendLine("          else shikijun_hoikuryo end ")
        insertSQL.AppendLine("   , futan_kbn, futan_kbn_kuni, kyoudai_kbn")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else riyoushafutangaku end ")
        insertSQL.AppendLine("          else riyoushafutangaku end ")
        insertSQL.AppendLine("   , hosokukyuhu, hosokutekiyou_start, hosokutekiyou_end, azukari_kbn, azukarifutanstdgaku, nyusho_date, taisho_date, jugyouinwakjiou_flg, enchou_riyou_kbn")
        insertSQL.AppendLine("   , :shogaiClear, :shogaiClear, :shogaiClear")
        insertSQL.AppendLine("   , tokurei_gaitou_jiyu ")
        insertSQL.AppendLine("   , :createTime")                                                           '画面中央の帳票出力時の日時
        insertSQL.AppendLine("   , :updateTime")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                         '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strMasterVer")                                                         'マスタメンテ本体のバージョン
        insertSQL.AppendLine("   , :strSeikyuVer")                                                         '請求システムのバージョン
        insertSQL.AppendLine("   , yobi_01, yobi_02, yobi_03")
        insertSQL.AppendLine("   , :jogaiClear, :jogaiClear, :jogaiClear")
        insertSQL.AppendLine("   , yobi_07, yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15 ")
        insertSQL.AppendLine(" FROM ")
        insertSQL.AppendLine("   m_jidoujoho j ")
        insertSQL.AppendLine(" join  ")
        insertSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        insertSQL.AppendLine("     from m_jidoujoho ")
        insertSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        insertSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        insertSQL.AppendLine("   ) saishin ")
        insertSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        insertSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        insertSQL.AppendLine("    j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        insertSQL.AppendLine("    coalesce(j.jidou_tekiyou_end, '999912')   = saishin.jidou_tekiyou_end ")
        insertSQL.AppendLine(" WHERE ")
        insertSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        insertSQL.AppendLine("   j.jidou_tekiyou_start < :kijunStr04     AND ")
        ' Unlike updateNendoKoushin1 there is no taisho_date condition. Records ending exactly in
        ' the month before the target fail this test and are left to updateNendoKoushin1.
        insertSQL.AppendLine("   coalesce(j.jidou_tekiyou_end, '999912') >= :kijunStr04 ")
        insertSQL.AppendLine("   and j.jidou_seinen_date > :goSaiKijunDate ")
        insertSQL.AppendLine(" ) ")

        Return insertSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法②③の追加分　SQL
    ''' <para>
    ''' 対象月翌月以降に同じ児童情報が存在しない場合、適用終了年月に対象月を設定し、
    ''' 各項目を年度更新する処理(UPDATE処理)
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin2_updateSQL() As String

        Dim updateSQL As New StringBuilder

        ' Closes, at the month before the target, the records the INSERT has just split. Rows are
        ' chosen by primary key through a subquery that repeats the INSERT's selection.
        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        updateSQL.AppendLine("  JIDOU_TEKIYOU_END = :kijunStr03 ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine("WHERE ")
        ' Selecting primary keys in a subquery lets the join against the grouped saishin table
        ' decide which rows change.
        updateSQL.AppendLine("  sisetsujidou_master_pk in (")
        updateSQL.AppendLine(" SELECT ")
        updateSQL.AppendLine("   sisetsujidou_master_pk ")
        updateSQL.AppendLine(" FROM ")
        updateSQL.AppendLine("   m_jidoujoho j ")
        updateSQL.AppendLine(" join  ")
        updateSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        updateSQL.AppendLine("     from m_jidoujoho ")
        updateSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        updateSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        updateSQL.AppendLine("   ) saishin ")
        updateSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        updateSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        ' The join uses "earlier than the newest start", not equality. Once the INSERT has run,
        ' the target-month copy is the newest record, so the old record qualifies, and every older
        ' record still open at the target month is closed too. The copy itself starts at
        ' kijunStr04 and fails the next condition.
        updateSQL.AppendLine("    j.jidou_tekiyou_start < saishin.jidou_tekiyou_start ")
        updateSQL.AppendLine(" WHERE ")
        updateSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        updateSQL.AppendLine("   j.jidou_tekiyou_start < :kijunStr04     AND ")
        ' A plain NULL test with the same effect as coalesce elsewhere: open records and records
        ' ending in or after the target month pass. Example: 202304-open becomes 202304-202403
        ' beside the new 202404-open.
        updateSQL.AppendLine("  (j.jidou_tekiyou_end is null or j.jidou_tekiyou_end >= :kijunStr04 ) ")
        ' Uses the same six-year birth cutoff as the INSERT, so both statements touch the same
        ' children.
        updateSQL.AppendLine("   and j.jidou_seinen_date > :goSaiKijunDate ")
        updateSQL.AppendLine(" )") '' 対象者特定用ネストのカッコ閉じ

        Return updateSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法④⑤
    ''' <para>
    ''' 年齢更新対象（年齢基準値に満たないお子様の更新処理）
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updateNendoKoushin3(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter

        Dim kijunDate As Date = taishouDate.AddYears(-6)
        Dim ninteiKbnKijunDate As Date = taishouDate.AddYears(-3)
        Dim shogaiClear As String = "0"
        Dim jogaiClear As String = Nothing
        Dim nowTime As DateTime = Now()
        Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim kijunStr04 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim kijunStr03 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

        ' A single UPDATE changes, in place, the newest records that already start in the target
        ' month, so no copy is needed for them.
        Dim updateSQL As String = updateNendoKoushin3_updateSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            ' Runs on ncnConn_Koushin, like the other year-update runners, and uses only an
            ' UpdateCommand.
            dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)

            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("ninteiKbnKijunDate", DbType.DateTime2)).Value = ninteiKbnKijunDate
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("shogaiClear", DbType.String)).Value = shogaiClear
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("jogaiClear", DbType.String)).Value = jogaiClear
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr04", DbType.String)).Value = kijunStr04
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr03", DbType.String)).Value = kijunStr03
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("goSaiKijunDate", DbType.DateTime2)).Value = kijunDate

            ' The loop turns the Nothing in jogaiClear into DBNull.Value, so yobi_04 to yobi_06
            ' are set to NULL. Errors here are caught and ignored.
            Try
                Dim cmdTxt As String = dbAdapter.UpdateCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt

            Catch ex As Exception

            End Try

            ' The result of Data_Koushin becomes the function's result.
            If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                Return False
            End If

            OutDebugLog(strUser_Id & " " & "【年度更新　更新方法④⑤】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 年度更新更新方法④⑤　SQL
    ''' <para>
    ''' 年齢更新対象（年齢基準値に満たないお子様の更新処理）
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin3_updateSQL() As String

        Dim updateSQL As New StringBuilder

        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        ' As in ①, ②③ and ⑥, shikijun_hoikuryo and riyoushafutangaku are set to 0 for children
        ' moved from '3' to '2'.
        updateSQL.AppendLine(" JIDOU_TEKIYOU_END = case when taisho_date is null then null else JIDOU_TEKIYOU_END end ")
        ' PostgreSQL evaluates every SET expression against the row's old values. The
        ' shikijun_hoikuryo and riyoushafutangaku tests below therefore still see the original
        ' '3', even though nintei_kbn changes in the same statement.
        updateSQL.AppendLine(" , nintei_kbn = case when trim(nintei_kbn) = '3' then ")
        updateSQL.AppendLine("                       case when jidou_seinen_date <= :ninteiKbnKijunDate then '2 ' else nintei_kbn end ")
        updateSQL.AppendLine("                     else nintei_kbn end ")
        ' The three shogai columns are set to the bound "0".
        updateSQL.AppendLine(" , shogaiji_kbn = :shogaiClear, shogainintei_kbn = :shogaiClear, shogaijihoiku_kbn = :shogaiClear ")
        updateSQL.AppendLine(" , shikijun_hoikuryo = case when trim(nintei_kbn) = '3' and jidou_seinen_date <= :ninteiKbnKijunDate then 0 else shikijun_hoikuryo end ")
        updateSQL.AppendLine(" , riyoushafutangaku = case when trim(nintei_kbn) = '3' and jidou_seinen_date <= :ninteiKbnKijunDate then 0 else riyoushafutangaku end ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        ' :jogaiClear is bound as NULL, so these three columns are emptied.
        updateSQL.AppendLine(" , yobi_04 = :jogaiClear, yobi_05 = :jogaiClear, yobi_06 = :jogaiClear ")
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("  sisetsujidou_master_pk in (")
        updateSQL.AppendLine(" SELECT ")
        updateSQL.AppendLine("   sisetsujidou_master_pk ")
        updateSQL.AppendLine(" FROM ")
        updateSQL.AppendLine("   m_jidoujoho j ")
        updateSQL.AppendLine(" join  ")
        updateSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        updateSQL.AppendLine("     from m_jidoujoho ")
        updateSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        updateSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        updateSQL.AppendLine("   ) saishin ")
        updateSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        updateSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        updateSQL.AppendLine("    j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        updateSQL.AppendLine("    coalesce(j.jidou_tekiyou_end, '999912') = saishin.jidou_tekiyou_end ")
        updateSQL.AppendLine(" WHERE ")
        updateSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        ' Matches records whose start equals the target month. Records that updateNendoKoushin1 or
        ' 2 created for this target also start there, and they match if they already exist when
        ' this statement runs.
        updateSQL.AppendLine("   j.jidou_tekiyou_start = :kijunStr04     AND ")
        ' For a record whose end is not earlier than its start, this test lets through any record
        ' starting in the target month, and coalesce keeps open ones.
        updateSQL.AppendLine("   coalesce(j.jidou_tekiyou_end, '999912') >= :kijunStr03 ")
        ' Applies the six-year birth cutoff, the same one used by updateNendoKoushin1 and 2.
        updateSQL.AppendLine("   and j.jidou_seinen_date > :goSaiKijunDate ")
        updateSQL.AppendLine(" )") '' 対象者特定用ネストのカッコ閉じ

        Return updateSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法⑥
    ''' <para>
    ''' 5・6歳更新処理時に年齢が更新される子供の処理
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updateNendoKoushin4(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter
        Dim dsNendokoushin As New DataSet
        Dim kijunDate As Date = taishouDate.AddYears(-6)
        Dim kijunStr04 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        ' The SELECT returns every record of the children whose newest record starts after the
        ' target month. The loop then splits or rewrites those records one by one.
        Dim selectSQL As String = updateNendoKoushin4_selectSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            dbAdapter.SelectCommand = New NpgsqlCommand(selectSQL, ncnConn_Koushin)
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr04", DbType.String)).Value = kijunStr04
            ' kijunStr04Date is the full target date and is compared with taisho_date. kijunStr04
            ' is its yyyyMM text.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr04Date", DbType.DateTime2)).Value = taishouDate
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("goSaiKijunDate", DbType.DateTime2)).Value = kijunDate

            Try
                Dim cmdTxt As String = dbAdapter.SelectCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.SelectCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt

            Catch ex As Exception

            End Try

            ' Rows are loaded into a local DataSet on ncnConn_Koushin. Later commands do not
            ' change this snapshot.
            dbAdapter.Fill(dsNendokoushin, "taishouData")

            ' If no child qualifies, nothing is written and True is still returned.
            If dsNendokoushin.Tables(0).Rows.Count > 0 Then

                Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
                Dim ninteiKbnKijunDate As Date = taishouDate.AddYears(-3)
                Dim shogaiClear As String = "0"
                Dim jogaiClear As String = Nothing
                Dim nowTime As DateTime = Now()
                Dim createTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
                Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
                Dim kijunStr03 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

                ' Rows arrive ordered by certificate number and start, one child's chain after
                ' another.
                For i As Integer = 0 To dsNendokoushin.Tables(0).Rows.Count - 1

                    ' Row values are compared as text with the yyyyMM target. With Option Strict
                    ' Off the late-bound comparison of two strings is a string comparison, which
                    ' orders six-digit months correctly. Rows that started and ended before the
                    ' target month match neither branch and stay as they are.
                    If dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_start") < kijunStr04 Then

                        ' An open end is mapped to '999904', later than any real target month, so
                        ' open records that started earlier are split too. Example for a 202404
                        ' target: a record from 202310 to 202406 gets a copy from 202404 to 202406
                        ' and is itself closed at 202403.
                        If (If(IsDBNull(dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_end")), "999904", dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_end"))) >= kijunStr04 Then

                            '更新方法⑥の該当者のSQL　INSERT
                            Dim insertSQL As String = updateNendoKoushin4_insertSQL()
                            '更新方法⑥の該当者のSQL　UPDATE
                            Dim updateSQL As String = updateNendoKoushin4_updateSQL()

                            ' The commands are rebuilt for each row, so each one gets fresh
                            ' parameters carrying that row's primary key.
                            dbAdapter.InsertCommand = New NpgsqlCommand(insertSQL, ncnConn_Koushin)
                            dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)

                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("ninteiKbnKijunDate", DbType.DateTime2)).Value = ninteiKbnKijunDate
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shogaiClear", DbType.String)).Value = shogaiClear
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("jogaiClear", DbType.String)).Value = jogaiClear
                            ' PK selects the single source row to copy. Below, the same key
                            ' selects the row to close.
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int64)).Value = dsNendokoushin.Tables(0).Rows(i).Item("sisetsujidou_master_pk")

                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr03", DbType.String)).Value = kijunStr03
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int64)).Value = dsNendokoushin.Tables(0).Rows(i).Item("sisetsujidou_master_pk")

                            ' Both loops turn Nothing values, here jogaiClear, into DBNull.Value
                            ' before execution. Errors are caught and ignored.
                            Try
                                Dim cmdTxtUpdate As String = dbAdapter.UpdateCommand.CommandText
                                Dim cmdTxtInsert As String
                                For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                                    If prm.Value IsNot Nothing Then
                                        cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, prm.Value.ToString)
                                    Else
                                        cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, "null")
                                        prm.Value = DBNull.Value
                                    End If
                                Next
                                cmdTxtInsert = dbAdapter.InsertCommand.CommandText
                                For Each prm As NpgsqlParameter In dbAdapter.InsertCommand.Parameters
                                    If prm.Value IsNot Nothing Then
                                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, prm.Value.ToString)
                                    Else
                                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, "null")
                                        prm.Value = DBNull.Value
                                    End If
                                Next
                                cmdTxtInsert = cmdTxtInsert

                            Catch ex As Exception

                            End Try


                            ' Insert before update: the copy takes the source's end through
                            ' j.jidou_tekiyou_end. Closing the source first would give the copy
                            ' the month before the target as its end.
                            If Data_Koushin(dbAdapter.InsertCommand) = False Then
                                Return False
                            End If

                            If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                                Return False
                            End If

                        End If

                    End If

                    ' Rows starting in or after the target month are converted in place. The
                    ' copies made above are not in the DataSet and are not visited, but they
                    ' already carry the conversions from the INSERT.
                    If dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_start") >= kijunStr04 Then

                        '更新方法⑥の該当者のSQL　UPDATE
                        Dim updateSQL As String = updateNendoKoushin4_updateSQL_nendoKoushin()

                        dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)
                        ' Only the conversion inputs, the audit values and PK are needed, because
                        ' the row keeps its period.
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("ninteiKbnKijunDate", DbType.DateTime2)).Value = ninteiKbnKijunDate
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("shogaiClear", DbType.String)).Value = shogaiClear
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("jogaiClear", DbType.String)).Value = jogaiClear
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int64)).Value = dsNendokoushin.Tables(0).Rows(i).Item("sisetsujidou_master_pk")

                        Try
                            Dim cmdTxtUpdate As String = dbAdapter.UpdateCommand.CommandText
                            For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                                If prm.Value IsNot Nothing Then
                                    cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, prm.Value.ToString)
                                Else
                                    cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, "null")
                                    prm.Value = DBNull.Value
                                End If
                            Next
                            cmdTxtUpdate = cmdTxtUpdate

                        Catch ex As Exception

                        End Try

                        ' A False result stops the loop at once, so earlier rows stay written and
                        ' later rows are left untouched.
                        If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                            Return False
                        End If

                    End If

                Next

            End If

            ' The debug log line is written only after the whole loop has completed.
            OutDebugLog(strUser_Id & " " & "【年度更新　更新方法⑥】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try


    End Function

    ''' <summary>
    ''' 年度更新更新方法⑥　SQL
    ''' <para>
    ''' 更新対象者選定用SQL
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin4_selectSQL() As String

        Dim selectSQL As New StringBuilder

        '更新方法⑥用 SQL
        '----------------------------------------------
        selectSQL.AppendLine(" SELECT ")
        ' Returns every record, past ones included, of the children chosen by TBL, then filters
        ' them by taisho_date and birth date.
        selectSQL.AppendLine("   j.* ")
        selectSQL.AppendLine(" FROM ")
        selectSQL.AppendLine("   m_jidoujoho j ")
        selectSQL.AppendLine(" JOIN ")
        selectSQL.AppendLine(" (   ")
        selectSQL.AppendLine("   SELECT ")
        selectSQL.AppendLine("     j.shisetsu_no, j.ninteisho_no ")
        selectSQL.AppendLine("   FROM ")
        selectSQL.AppendLine("     m_jidoujoho j ")
        selectSQL.AppendLine("   join  ")
        ' Finds each child's newest record by greatest start and greatest end, an open end
        ' counting as '999912'.
        selectSQL.AppendLine("     (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        selectSQL.AppendLine("       from m_jidoujoho ")
        selectSQL.AppendLine("       where shisetsu_no = :shisetsuNo ")
        selectSQL.AppendLine("       group by shisetsu_no, ninteisho_no ")
        selectSQL.AppendLine("     ) saishin ")
        selectSQL.AppendLine("   on j.shisetsu_no = saishin.shisetsu_no and  ")
        selectSQL.AppendLine("      j.ninteisho_no = saishin.ninteisho_no and ")
        selectSQL.AppendLine("      j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        selectSQL.AppendLine("      coalesce(j.jidou_tekiyou_end, '999912') = saishin.jidou_tekiyou_end ")
        selectSQL.AppendLine("   WHERE ")
        selectSQL.AppendLine("     j.shisetsu_no = :shisetsuNo     AND ")
        ' A child qualifies when its newest record starts after the target month. For a 202404
        ' target, a chain ending with a record from 202407 qualifies.
        selectSQL.AppendLine("     j.jidou_tekiyou_start > :kijunStr04     AND ")
        selectSQL.AppendLine("     coalesce(j.jidou_tekiyou_end, '999912') > :kijunStr04 ")
        selectSQL.AppendLine(" ) TBL ")
        selectSQL.AppendLine(" ON j.shisetsu_no = TBL.shisetsu_no ")
        selectSQL.AppendLine(" and j.ninteisho_no = TBL.ninteisho_no ")
        selectSQL.AppendLine(" WHERE ")
        ' Keeps records with no taisho_date, or with one on or after the target date. coalesce
        ' maps a NULL taisho_date to '9999-12-31', which passes.
        selectSQL.AppendLine("   coalesce(j.taisho_date, '9999-12-31') >= :kijunStr04Date ")
        selectSQL.AppendLine("   and j.jidou_seinen_date > :goSaiKijunDate ")
        selectSQL.AppendLine(" ORDER BY ")
        selectSQL.AppendLine("   j.ninteisho_no, ")
        selectSQL.AppendLine("   j.jidou_tekiyou_start ")
        '----------------------------------------------

        Return selectSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法⑥　SQL
    ''' <para>
    ''' 新データ作成用INSERT処理
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin4_insertSQL() As String

        Dim insertSQL As New StringBuilder

        ' Copies the one row chosen by :PK into a new record starting in the target month. It
        ' applies the same NINTEI_KBN and amount conversion and clears the same columns as the
        ' other year-update INSERTs.
        insertSQL.AppendLine("insert into m_jidoujoho ")
        insertSQL.AppendLine(" (SELECT ")
        insertSQL.AppendLine("   nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ') ")
        insertSQL.AppendLine("   , j.shisetsu_no ")                                                         '施設番号
        insertSQL.AppendLine("   , :tekiyouStart")                                                          '適用開始年月
        ' The end is copied as it stands, so this statement must run before the source row is
        ' closed.
        insertSQL.AppendLine("   , j.jidou_tekiyou_end ")                                                   '適用終了年月
        insertSQL.AppendLine("   , jidou_name, jidou_kana_name, jidou_hogoshaname, jidou_hogosha_kana_name, zip, jidou_address1, jidou_address2, jidou_seinen_date, shigaijidou_flg, j.ninteisho_no, ninteiyukou_start, ninteiyukou_end")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then '2 ' else nintei_kbn end ")
        insertSQL.AppendLine("          else nintei_kbn end ")
        insertSQL.AppendLine("   , hoikuhitsuyoryo_kbn")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else shikijun_hoikuryo end ")
        insertSQL.AppendLine("          else shikijun_hoikuryo end ")
        insertSQL.AppendLine("   , futan_kbn, futan_kbn_kuni, kyoudai_kbn")
        insertSQL.AppendLine("   , case when trim(nintei_kbn) = '3' then ")
        insertSQL.AppendLine("            case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else riyoushafutangaku end ")
        insertSQL.AppendLine("          else riyoushafutangaku end ")
        insertSQL.AppendLine("   , hosokukyuhu, hosokutekiyou_start, hosokutekiyou_end, azukari_kbn, azukarifutanstdgaku, nyusho_date, taisho_date, jugyouinwakjiou_flg, enchou_riyou_kbn")
        insertSQL.AppendLine("   , :shogaiClear, :shogaiClear, :shogaiClear")
        insertSQL.AppendLine("   , tokurei_gaitou_jiyu ")
        insertSQL.AppendLine("   , :createTime")                                                           '画面中央の帳票出力時の日時
        insertSQL.AppendLine("   , :updateTime")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                         '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strMasterVer")                                                         'マスタメンテ本体のバージョン
        insertSQL.AppendLine("   , :strSeikyuVer")                                                         '請求システムのバージョン
        insertSQL.AppendLine("   , yobi_01, yobi_02, yobi_03")
        insertSQL.AppendLine("   , :jogaiClear, :jogaiClear, :jogaiClear")
        insertSQL.AppendLine("   , yobi_07, yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15 ")
        insertSQL.AppendLine(" FROM ")
        insertSQL.AppendLine("   m_jidoujoho j ")
        insertSQL.AppendLine(" WHERE ")
        insertSQL.AppendLine("   j.sisetsujidou_master_pk = :PK ")
        insertSQL.AppendLine(" ) ")

        Return insertSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法⑥　SQL
    ''' <para>
    ''' 旧データ終了日更新用update処理
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin4_updateSQL() As String

        Dim updateSQL As New StringBuilder

        ' Sets the end of the one source row to the month before the target and stamps the audit
        ' columns. Nothing else changes.
        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        updateSQL.AppendLine("  JIDOU_TEKIYOU_END = :kijunStr03 ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("   sisetsujidou_master_pk = :PK ")

        Return updateSQL.ToString

    End Function

    ''' <summary>
    ''' 年度更新更新方法⑥
    ''' <para>
    ''' 更新対象者選定用SQL
    ''' </para>
    ''' <para>
    ''' 更新年月のレコード年齢更新用update処理
    ''' </para>
    ''' </summary>
    Private Function updateNendoKoushin4_updateSQL_nendoKoushin() As String

        Dim updateSQL As New StringBuilder

        ' Applies the year-update conversions to one row in place and keeps its period. As in
        ' updateNendoKoushin3_updateSQL, the SET expressions read the old nintei_kbn, so the
        ' amounts are zeroed exactly for rows moving from '3' to '2 '.
        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        updateSQL.AppendLine("   nintei_kbn = case when trim(nintei_kbn) = '3' then ")
        updateSQL.AppendLine("                       case when jidou_seinen_date <= :ninteiKbnKijunDate then '2 ' else nintei_kbn end ")
        updateSQL.AppendLine("                     else nintei_kbn end ")
        updateSQL.AppendLine(" , shogaiji_kbn = :shogaiClear, shogainintei_kbn = :shogaiClear, shogaijihoiku_kbn = :shogaiClear ")
        updateSQL.AppendLine(" , shikijun_hoikuryo = case when trim(nintei_kbn) = '3' then ")
        updateSQL.AppendLine("                       case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else shikijun_hoikuryo end ")
        updateSQL.AppendLine("                     else shikijun_hoikuryo end ")
        updateSQL.AppendLine(" , riyoushafutangaku = case when trim(nintei_kbn) = '3' then ")
        updateSQL.AppendLine("                       case when jidou_seinen_date <= :ninteiKbnKijunDate then 0 else riyoushafutangaku end ")
        updateSQL.AppendLine("                     else riyoushafutangaku end ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine(" , yobi_04 = :jogaiClear, yobi_05 = :jogaiClear, yobi_06 = :jogaiClear ")
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("   sisetsujidou_master_pk = :PK ")

        Return updateSQL.ToString

    End Function

    ''' <summary>
    ''' 利用者負担額更新対象者取得
    ''' </summary>
    ''' <param name="koshinKijunDate">画面中央で入力された更新処理対象年月</param>
    ''' <param name="dsRiyoshaHutangaku">更新処理対象者取得用DataSet</param>
    ''' <returns>更新処理対象者件数</returns>
    Public Function getRiyoshaHutangakuKoushinTaishousha(ByVal koshinKijunDate As Date, ByRef dsRiyoshaHutangaku As DataSet) As Integer
        ' Lists, across all facilities, the facility and certificate numbers of children whose
        ' newest record with a nonzero amount and NINTEI_KBN '1' or '2' is still open at the
        ' target month. Only facilities whose shisetsu_sbt is in the fixed list are included.
        Dim cn = New NpgsqlConnection(DBCONNECTION)

        Dim SelectSQL As New Text.StringBuilder

        SelectSQL.AppendLine("   SELECT ")
        SelectSQL.AppendLine("     j.shisetsu_no, j.ninteisho_no ")
        SelectSQL.AppendLine("   FROM ")
        SelectSQL.AppendLine("     m_jidoujoho j ")
        SelectSQL.AppendLine("   join  ")
        ' saishin looks only at records with a nonzero amount and code '1' or '2'. The newest such
        ' record can therefore be older than the child's newest record overall.
        SelectSQL.AppendLine("     (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        SelectSQL.AppendLine("       from m_jidoujoho ")
        SelectSQL.AppendLine("       where (shikijun_hoikuryo <> 0 or riyoushafutangaku <> 0)")
        SelectSQL.AppendLine("         and nintei_kbn in ('1','2')  ")
        SelectSQL.AppendLine("       group by shisetsu_no, ninteisho_no ")
        SelectSQL.AppendLine("     ) saishin ")
        SelectSQL.AppendLine("   on j.shisetsu_no = saishin.shisetsu_no and  ")
        SelectSQL.AppendLine("      j.ninteisho_no = saishin.ninteisho_no and ")
        SelectSQL.AppendLine("      j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        SelectSQL.AppendLine("      coalesce(j.jidou_tekiyou_end, '999912') = saishin.jidou_tekiyou_end ")
        SelectSQL.AppendLine("   join  ")
        ' Grouping the facility table keeps one row per facility, so a child is not repeated when
        ' its facility has several rows there.
        SelectSQL.AppendLine(" " & vbTab & " (select shisetsu_no from m_shisetsujoho ")
        SelectSQL.AppendLine("       where shisetsu_sbt IN ('02','03','04','05','06') ")
        SelectSQL.AppendLine(" " & vbTab & "  group by shisetsu_no ")
        SelectSQL.AppendLine("      ) s  ")
        SelectSQL.AppendLine("   on j.shisetsu_no = s.shisetsu_no ")
        SelectSQL.AppendLine("   WHERE ")
        ' kijunStr10 is the target month as yyyyMM. Open records pass through the '999912'
        ' coalesce.
        SelectSQL.AppendLine("     coalesce(j.jidou_tekiyou_end, '999912') >= :kijunStr10 ")

        Try

            ' The connection is opened explicitly here and closed in Finally.
            cn.Open()

            Dim dbAdapter12 As NpgsqlDataAdapter
            dbAdapter12 = New NpgsqlDataAdapter
            dbAdapter12.SelectCommand = New NpgsqlCommand(SelectSQL.ToString, cn)
            dbAdapter12.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr10", DbType.String)).Value = koshinKijunDate.Year.ToString + koshinKijunDate.Month.ToString("00")

            Try
                Dim cmdTxt As String = dbAdapter12.SelectCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter12.SelectCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                    End If
                Next
                cmdTxt = cmdTxt

            Catch ex As Exception

            End Try

            ' Rows are added under taishouData, and the count is read from Tables(0).
            dbAdapter12.Fill(dsRiyoshaHutangaku, "taishouData")

            Return dsRiyoshaHutangaku.Tables(0).Rows.Count

        Catch ex As Exception
            ' A failure shows a message box, is written to OutDebugLog, and returns -1 rather than
            ' a count.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return -1
        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法①
    ''' <para>
    ''' 特に更新が不要なお子様の処理
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設番号</param>
    ''' <param name="taishouDate">対象日付</param>
    Public Function updRiyoshaHutangaku0_1(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter

        Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim tekiyouEnd As String = Nothing
        ' This value is written into both shikijun_hoikuryo and riyoushafutangaku. The SQL also
        ' compares against it to find rows that still need changing.
        Dim newHoikuryo As Integer = 0
        Dim nowTime As DateTime = Now()
        Dim createTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        ' kijunStr10 and kijunStr09 play the roles that kijunStr04 and kijunStr03 play in the year
        ' update: the target month and the month before it, both as yyyyMM. For January 2025 they
        ' are '202501' and '202412'.
        Dim kijunStr10 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim kijunStr09 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

        Dim insertSQL As String = updRiyoshaHutangaku0_1_insertSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            dbAdapter.InsertCommand = New NpgsqlCommand(insertSQL, ncnConn_Koushin)

            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouEnd", DbType.String)).Value = tekiyouEnd
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr10", DbType.String)).Value = kijunStr10
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr09", DbType.String)).Value = kijunStr09

            ' The loop turns the Nothing in tekiyouEnd into DBNull.Value, so the copies are
            ' open-ended. Errors here are caught and ignored.
            Try
                Dim cmdTxt As String = dbAdapter.InsertCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.InsertCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt

            Catch ex As Exception
            End Try

            ' The result of Data_Koushin becomes the function's result.
            If Data_Koushin(dbAdapter.InsertCommand) = False Then
                Return False
            End If

            OutDebugLog(strUser_Id & " " & "【利用者負担額更新　更新方法①】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try


    End Function

    ''' <summary>
    ''' 利用者負担額更新方法①　SQL
    ''' <para>
    ''' 特に更新が不要なお子様の処理
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_1_insertSQL() As String

        Dim insertSQL As New StringBuilder


        ' Copies each child's newest record that meets all of these conditions: it ended exactly
        ' in the month before the target, has no taisho_date, holds a nonzero amount and has
        ' NINTEI_KBN '1' or '2'. The copy is a new open record starting in the target month, with
        ' both amounts set to :newHoikuryo.
        insertSQL.AppendLine("insert into m_jidoujoho ")
        insertSQL.AppendLine(" (SELECT ")
        insertSQL.AppendLine("   nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ') ")
        insertSQL.AppendLine("   , j.shisetsu_no ")                                                         '施設番号
        insertSQL.AppendLine("   , :tekiyouStart")                                                          '適用開始年月
        insertSQL.AppendLine("   , :tekiyouEnd")                                                            '適用終了年月
        insertSQL.AppendLine("   , jidou_name, jidou_kana_name, jidou_hogoshaname, jidou_hogosha_kana_name, zip, jidou_address1, jidou_address2, jidou_seinen_date, shigaijidou_flg, j.ninteisho_no, ninteiyukou_start, ninteiyukou_end")
        ' Unlike the year-update copies, NINTEI_KBN, the shogai columns and yobi_04 to yobi_06 are
        ' copied unchanged.
        insertSQL.AppendLine("   , nintei_kbn, hoikuhitsuyoryo_kbn ")
        insertSQL.AppendLine("   , :newHoikuryo ")
        insertSQL.AppendLine("   , futan_kbn, futan_kbn_kuni, kyoudai_kbn ")
        insertSQL.AppendLine("   , :newHoikuryo ")
        insertSQL.AppendLine("   , hosokukyuhu, hosokutekiyou_start, hosokutekiyou_end, azukari_kbn, azukarifutanstdgaku, nyusho_date, taisho_date, jugyouinwakjiou_flg, enchou_riyou_kbn")
        insertSQL.AppendLine("   , shogaiji_kbn, shogainintei_kbn, shogaijihoiku_kbn, tokurei_gaitou_jiyu")
        insertSQL.AppendLine("   , :createTime")                                                            '画面中央の帳票出力時の日時
        insertSQL.AppendLine("   , :updateTime")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strMasterVer")                                                          'マスタメンテ本体のバージョン
        insertSQL.AppendLine("   , :strSeikyuVer")                                                          '請求システムのバージョン
        insertSQL.AppendLine("   , yobi_01, yobi_02, yobi_03, yobi_04, yobi_05, yobi_06")
        insertSQL.AppendLine("   , yobi_07, yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15 ")
        insertSQL.AppendLine(" FROM ")
        insertSQL.AppendLine("   m_jidoujoho j ")
        insertSQL.AppendLine(" join  ")
        insertSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        insertSQL.AppendLine("     from m_jidoujoho ")
        insertSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        insertSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        insertSQL.AppendLine("   ) saishin ")
        insertSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        insertSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        insertSQL.AppendLine("    j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        insertSQL.AppendLine("    coalesce(j.jidou_tekiyou_end, '999912')   = saishin.jidou_tekiyou_end ")
        insertSQL.AppendLine(" WHERE ")
        insertSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        insertSQL.AppendLine("   j.jidou_tekiyou_start < :kijunStr10     AND ")
        insertSQL.AppendLine("   coalesce(j.jidou_tekiyou_end, '999912') = :kijunStr09     AND ")
        insertSQL.AppendLine("   j.taisho_date is null ")
        ' Rows whose two amounts both already equal the new value are skipped.
        insertSQL.AppendLine("   and (j.shikijun_hoikuryo <> :newHoikuryo or j.riyoushafutangaku <> :newHoikuryo)")
        ' nintei_kbn is compared without trim here, unlike the year-update SQL.
        insertSQL.AppendLine("   and j.nintei_kbn in ('1','2')  ")
        insertSQL.AppendLine(" ) ")
        Return insertSQL.ToString
        '更新方法①　SQL END

    End Function


    ''' <summary>
    ''' 利用者負担額更新方法②③
    ''' <para>
    ''' 対象月翌月以降に同じ児童情報が存在しない場合、適用終了年月に対象月を設定し、
    ''' 各項目を年度更新する
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updRiyoshaHutangaku0_2(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter

        Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim tekiyouEnd As String = Nothing
        Dim newHoikuryo As Integer = 0
        Dim nowTime As DateTime = Now()
        Dim createTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim kijunStr10 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim kijunStr09 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

        ' INSERT then UPDATE: the same split as updateNendoKoushin2, but only the two amounts
        ' change.
        Dim insertSQL As String = updRiyoshaHutangaku0_2_insertSQL()
        Dim updateSQL As String = updRiyoshaHutangaku0_2_updateSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            dbAdapter.InsertCommand = New NpgsqlCommand(insertSQL, ncnConn_Koushin)
            dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)

            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouEnd", DbType.String)).Value = tekiyouEnd
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr10", DbType.String)).Value = kijunStr10
            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("kijunStr09", DbType.String)).Value = kijunStr09

            ' The UPDATE gets its own copies of the shared values. It also needs newHoikuryo,
            ' because its selection repeats the amount test.
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr09", DbType.String)).Value = kijunStr09
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr10", DbType.String)).Value = kijunStr10
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo

            ' Both loops turn Nothing values, here tekiyouEnd, into DBNull.Value. Errors are
            ' caught and ignored.
            Try
                Dim cmdTxt As String = dbAdapter.UpdateCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt

                Dim cmdTxtInsert As String = dbAdapter.InsertCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.InsertCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxtInsert = cmdTxtInsert
            Catch ex As Exception

            End Try

            ' Order matters as in updateNendoKoushin2. The copy must become the newest record
            ' before the UPDATE can select the old one by its earlier start.
            If Data_Koushin(dbAdapter.InsertCommand) = False Then
                Return False
            End If

            If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                Return False
            End If

            OutDebugLog(strUser_Id & " " & "【利用者負担額更新　更新方法②③】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法②③の追加分　SQL
    ''' <para>
    ''' 対象月翌月以降に同じ児童情報が存在しない場合、適用終了年月に対象月を設定し、
    ''' 各項目を年度更新する処理(INSERT処理)
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_2_insertSQL() As String

        Dim insertSQL As New StringBuilder
        '更新方法②③の追加分　SQL

        insertSQL.AppendLine("insert into m_jidoujoho ")
        insertSQL.AppendLine(" (SELECT ")
        insertSQL.AppendLine("   nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ') ")
        insertSQL.AppendLine("   , j.shisetsu_no ")                                                         '施設番号
        insertSQL.AppendLine("   , :tekiyouStart")                                                          '適用開始年月
        ' The copy is open unless taisho_date is set, in which case the old end is kept.
        insertSQL.AppendLine("   , case when taisho_date is null then null else j.jidou_tekiyou_end end ")  '適用終了年月
        insertSQL.AppendLine("   , jidou_name, jidou_kana_name, jidou_hogoshaname, jidou_hogosha_kana_name, zip, jidou_address1, jidou_address2, jidou_seinen_date, shigaijidou_flg, j.ninteisho_no, ninteiyukou_start, ninteiyukou_end")
        insertSQL.AppendLine("   , nintei_kbn , hoikuhitsuyoryo_kbn ")
        insertSQL.AppendLine("   , :newHoikuryo ")
        insertSQL.AppendLine("   , futan_kbn, futan_kbn_kuni, kyoudai_kbn ")
        insertSQL.AppendLine("   , :newHoikuryo ")
        insertSQL.AppendLine("   , hosokukyuhu, hosokutekiyou_start, hosokutekiyou_end, azukari_kbn, azukarifutanstdgaku, nyusho_date, taisho_date, jugyouinwakjiou_flg, enchou_riyou_kbn")
        insertSQL.AppendLine("   , shogaiji_kbn, shogainintei_kbn, shogaijihoiku_kbn, tokurei_gaitou_jiyu")
        insertSQL.AppendLine("   , :createTime")                                                           '画面中央の帳票出力時の日時
        insertSQL.AppendLine("   , :updateTime")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                         '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                            '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                          '同上
        insertSQL.AppendLine("   , :strMasterVer")                                                         'マスタメンテ本体のバージョン
        insertSQL.AppendLine("   , :strSeikyuVer")                                                         '請求システムのバージョン
        insertSQL.AppendLine("   , yobi_01, yobi_02, yobi_03, yobi_04, yobi_05, yobi_06")
        insertSQL.AppendLine("   , yobi_07, yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15 ")
        insertSQL.AppendLine(" FROM ")
        insertSQL.AppendLine("   m_jidoujoho j ")
        insertSQL.AppendLine(" join  ")
        insertSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        insertSQL.AppendLine("     from m_jidoujoho ")
        insertSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        insertSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        insertSQL.AppendLine("   ) saishin ")
        insertSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        insertSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        insertSQL.AppendLine("    j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        insertSQL.AppendLine("    coalesce(j.jidou_tekiyou_end, '999912')   = saishin.jidou_tekiyou_end ")
        insertSQL.AppendLine(" WHERE ")
        insertSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        insertSQL.AppendLine("   j.jidou_tekiyou_start < :kijunStr10     AND ")
        ' Selects records still open or ending in or after the target month. Records ending in the
        ' month before are left to updRiyoshaHutangaku0_1.
        insertSQL.AppendLine("   coalesce(j.jidou_tekiyou_end, '999912') >= :kijunStr10 ")
        insertSQL.AppendLine("   and (j.shikijun_hoikuryo <> :newHoikuryo or riyoushafutangaku <> :newHoikuryo)")
        insertSQL.AppendLine("   and j.nintei_kbn in ('1','2')  ")
        insertSQL.AppendLine(" ) ")

        Return insertSQL.ToString

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法②③の追加分　SQL
    ''' <para>
    ''' 対象月翌月以降に同じ児童情報が存在しない場合、適用終了年月に対象月を設定し、
    ''' 各項目を年度更新する処理(UPDATE処理)
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_2_updateSQL() As String

        Dim updateSQL As New StringBuilder

        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        updateSQL.AppendLine("  JIDOU_TEKIYOU_END = :kijunStr09 ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("  sisetsujidou_master_pk in (")
        updateSQL.AppendLine(" SELECT ")
        updateSQL.AppendLine("   sisetsujidou_master_pk ")
        updateSQL.AppendLine(" FROM ")
        updateSQL.AppendLine("   m_jidoujoho j ")
        updateSQL.AppendLine(" join  ")
        updateSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        updateSQL.AppendLine("     from m_jidoujoho ")
        updateSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        updateSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        updateSQL.AppendLine("   ) saishin ")
        updateSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        updateSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        ' After the INSERT, "earlier than the newest start" picks the old record. saishin here
        ' covers all the facility's records, not only those with nonzero amounts.
        updateSQL.AppendLine("    j.jidou_tekiyou_start < saishin.jidou_tekiyou_start ")
        updateSQL.AppendLine(" WHERE ")
        updateSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        updateSQL.AppendLine("   j.jidou_tekiyou_start < :kijunStr10     AND ")
        updateSQL.AppendLine("  (j.jidou_tekiyou_end is null or j.jidou_tekiyou_end >= :kijunStr10 ) ")
        ' The amount test reads the old record, which still holds nonzero values, so it passes.
        ' The copy starts at kijunStr10 and fails the start test above.
        updateSQL.AppendLine("   and (j.shikijun_hoikuryo <> :newHoikuryo or j.riyoushafutangaku <> :newHoikuryo)")
        updateSQL.AppendLine("   and j.nintei_kbn in ('1','2')  ")
        updateSQL.AppendLine(" )")


        Return updateSQL.ToString

    End Function


    ''' <summary>
    ''' 利用者負担額更新方法④⑤
    ''' <para>
    ''' 年齢更新対象（年齢基準値に満たないお子様の更新処理）
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updRiyoshaHutangaku0_3(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter

        Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim newHoikuryo As Integer = 0
        Dim nowTime As DateTime = Now()
        Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
        Dim kijunStr10 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim kijunStr09 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

        ' A single UPDATE sets the amounts in place on newest records that already start in the
        ' target month.
        Dim updateSQL As String = updRiyoshaHutangaku0_3_updateSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)

            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr10", DbType.String)).Value = kijunStr10
            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr09", DbType.String)).Value = kijunStr09

            ' No parameter here is Nothing, so the loop leaves every value as it was bound. Errors
            ' are caught and ignored.
            Try
                Dim cmdTxt As String = dbAdapter.UpdateCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt
            Catch ex As Exception

            End Try

            If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                Return False
            End If

            OutDebugLog(strUser_Id & " " & "【利用者負担額更新　更新方法④⑤】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法④⑤　SQL
    ''' <para>
    ''' 年齢更新対象（年齢基準値に満たないお子様の更新処理）
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_3_updateSQL() As String

        Dim updateSQL As New StringBuilder

        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        ' Records without taisho_date become open-ended, and records with one keep their end.
        updateSQL.AppendLine(" JIDOU_TEKIYOU_END = case when taisho_date is null then null else JIDOU_TEKIYOU_END end ")
        ' Both amounts take :newHoikuryo, which the runner binds as 0.
        updateSQL.AppendLine(" , shikijun_hoikuryo = :newHoikuryo, riyoushafutangaku = :newHoikuryo ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("  sisetsujidou_master_pk in (")
        updateSQL.AppendLine(" SELECT ")
        updateSQL.AppendLine("   sisetsujidou_master_pk ")
        updateSQL.AppendLine(" FROM ")
        updateSQL.AppendLine("   m_jidoujoho j ")
        updateSQL.AppendLine(" join  ")
        updateSQL.AppendLine("   (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        updateSQL.AppendLine("     from m_jidoujoho ")
        updateSQL.AppendLine("     where shisetsu_no = :shisetsuNo ")
        updateSQL.AppendLine("     group by shisetsu_no, ninteisho_no ")
        updateSQL.AppendLine("   ) saishin ")
        updateSQL.AppendLine(" on j.shisetsu_no = saishin.shisetsu_no and  ")
        updateSQL.AppendLine("    j.ninteisho_no = saishin.ninteisho_no and ")
        updateSQL.AppendLine("    j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        updateSQL.AppendLine("    coalesce(j.jidou_tekiyou_end, '999912') = saishin.jidou_tekiyou_end ")
        updateSQL.AppendLine(" WHERE ")
        updateSQL.AppendLine("   j.shisetsu_no = :shisetsuNo     AND ")
        ' Only newest records starting in the target month qualify. The copies from
        ' updRiyoshaHutangaku0_1 and 0_2 start there too, but they already hold 0 in both amounts
        ' and fail the amount test below.
        updateSQL.AppendLine("   j.jidou_tekiyou_start = :kijunStr10     AND ")
        updateSQL.AppendLine("   coalesce(j.jidou_tekiyou_end, '999912') >= :kijunStr09 ")
        updateSQL.AppendLine("   and (j.shikijun_hoikuryo <> :newHoikuryo or j.riyoushafutangaku <> :newHoikuryo) ")
        updateSQL.AppendLine("   and j.nintei_kbn in ('1','2')  ")
        updateSQL.AppendLine(" )") '' 対象者特定用ネストのカッコ閉じ

        Return updateSQL.ToString

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法⑥
    ''' <para>
    ''' 5・6歳更新処理時に年齢が更新される子供の処理
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    ''' <param name="shisetsuNo">施設コード</param>
    ''' <param name="taishouDate">対象年月</param>
    Public Function updRiyoshaHutangaku0_4(ByVal shisetsuNo As String, ByVal taishouDate As Date) As Boolean

        Dim dbAdapter As NpgsqlDataAdapter
        Dim dsNendokoushin As New DataSet
        Dim kijunStr10 As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
        Dim newHoikuryo As Integer = 0
        ' The SELECT returns every record of the children whose newest nonzero-amount record with
        ' code '1' or '2' starts after the target month. The loop then splits or rewrites those
        ' records.
        Dim selectSQL As String = updRiyoshaHutangaku0_4_selectSQL()

        Try
            dbAdapter = New NpgsqlDataAdapter

            dbAdapter.SelectCommand = New NpgsqlCommand(selectSQL, ncnConn_Koushin)

            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = shisetsuNo
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr10", DbType.String)).Value = kijunStr10
            ' kijunStr10Date is the full target date and is compared with taisho_date.
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr10Date", DbType.DateTime2)).Value = taishouDate
            dbAdapter.SelectCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo

            Try
                Dim cmdTxt As String = dbAdapter.SelectCommand.CommandText
                For Each prm As NpgsqlParameter In dbAdapter.SelectCommand.Parameters
                    If prm.Value IsNot Nothing Then
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, prm.Value.ToString)
                    Else
                        cmdTxt = cmdTxt.Replace(prm.ParameterName, "null")
                        prm.Value = DBNull.Value
                    End If
                Next
                cmdTxt = cmdTxt

            Catch ex As Exception

            End Try

            dbAdapter.Fill(dsNendokoushin, "taishouData")

            ' If no child qualifies, nothing is written and True is still returned.
            If dsNendokoushin.Tables(0).Rows.Count > 0 Then

                Dim tekiyouStart As String = taishouDate.Year.ToString + taishouDate.Month.ToString("00")
                Dim nowTime As DateTime = Now()
                Dim createTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
                Dim updateTime As DateTime = nowTime.ToString("yyyy-MM-dd HH:mm:ss")
                Dim kijunStr09 As String = taishouDate.AddMonths(-1).Year.ToString + taishouDate.AddMonths(-1).Month.ToString("00")

                For i As Integer = 0 To dsNendokoushin.Tables(0).Rows.Count - 1

                    ' Compares text with text, so the late-bound comparison orders the yyyyMM
                    ' months correctly.
                    If dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_start") < kijunStr10 Then

                        ' Besides the open-at-target test shared with updateNendoKoushin4, the
                        ' row's own NINTEI_KBN must be below 3 as a number. A blank or non-numeric
                        ' code makes CInt throw, which ends the loop in the outer Catch with
                        ' False.
                        If (If(IsDBNull(dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_end")), "999904", dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_end"))) >= kijunStr10 AndAlso CInt(dsNendokoushin.Tables(0).Rows(i).Item("nintei_kbn").ToString.Trim) < 3 Then

                            '更新方法⑥の該当者のSQL　INSERT
                            Dim insertSQL As String = updRiyoshaHutangaku0_4_insertSQL()
                            '更新方法⑥の該当者のSQL　UPDATE
                            Dim updateSQL As String = updRiyoshaHutangaku0_4_updateSQL()

                            dbAdapter.InsertCommand = New NpgsqlCommand(insertSQL, ncnConn_Koushin)
                            dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)


                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = tekiyouStart
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = createTime
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
                            dbAdapter.InsertCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int64)).Value = dsNendokoushin.Tables(0).Rows(i).Item("sisetsujidou_master_pk")


                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStr09", DbType.String)).Value = kijunStr09
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
                            dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int64)).Value = dsNendokoushin.Tables(0).Rows(i).Item("sisetsujidou_master_pk")

                            ' Both loops leave the values unchanged, because none is Nothing.
                            ' Errors are caught and ignored.
                            Try
                                Dim cmdTxtUpdate As String = dbAdapter.UpdateCommand.CommandText
                                Dim cmdTxtInsert As String
                                For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                                    If prm.Value IsNot Nothing Then
                                        cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, prm.Value.ToString)
                                    Else
                                        cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, "null")
                                        prm.Value = DBNull.Value
                                    End If
                                Next
                                cmdTxtUpdate = cmdTxtUpdate
                                cmdTxtInsert = dbAdapter.InsertCommand.CommandText
                                For Each prm As NpgsqlParameter In dbAdapter.InsertCommand.Parameters
                                    If prm.Value IsNot Nothing Then
                                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, prm.Value.ToString)
                                    Else
                                        cmdTxtInsert = cmdTxtInsert.Replace(prm.ParameterName, "null")
                                        prm.Value = DBNull.Value
                                    End If
                                Next

                                cmdTxtInsert = cmdTxtInsert
                            Catch ex As Exception

                            End Try

                            ' Insert before update, for the same reason as in updateNendoKoushin4:
                            ' the copy takes the source's current end. Example for a 202410
                            ' target: a record from 202404 to 202412 gets a copy from 202410 to
                            ' 202412 and is closed at 202409.
                            If Data_Koushin(dbAdapter.InsertCommand) = False Then
                                Return False
                            End If

                            If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                                Return False
                            End If

                        End If

                    End If

                    ' Rows starting in or after the target month with NINTEI_KBN below 3 get their
                    ' amounts rewritten in place. Other rows, including those with code 3, are
                    ' left as they are.
                    If dsNendokoushin.Tables(0).Rows(i).Item("jidou_tekiyou_start") >= kijunStr10 AndAlso CInt(dsNendokoushin.Tables(0).Rows(i).Item("nintei_kbn").ToString.Trim) < 3 Then

                        '更新方法⑥の該当者のSQL　UPDATE
                        Dim updateSQL As String = updRiyoshaHutangaku0_4_updateSQL_nendoKoushin()

                        dbAdapter.UpdateCommand = New NpgsqlCommand(updateSQL, ncnConn_Koushin)
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("newHoikuryo", DbType.Int16)).Value = newHoikuryo
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = updateTime
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = strUser_Id
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = strUser_Name
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = strMasterVer
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = strSeikyuVer
                        dbAdapter.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int64)).Value = dsNendokoushin.Tables(0).Rows(i).Item("sisetsujidou_master_pk")

                        Try
                            Dim cmdTxtUpdate As String = dbAdapter.UpdateCommand.CommandText
                            For Each prm As NpgsqlParameter In dbAdapter.UpdateCommand.Parameters
                                If prm.Value IsNot Nothing Then
                                    cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, prm.Value.ToString)
                                Else
                                    cmdTxtUpdate = cmdTxtUpdate.Replace(prm.ParameterName, "null")
                                    prm.Value = DBNull.Value
                                End If
                            Next
                            cmdTxtUpdate = cmdTxtUpdate

                        Catch ex As Exception

                        End Try

                        If Data_Koushin(dbAdapter.UpdateCommand) = False Then
                            Return False
                        End If

                    End If

                Next

            End If

            OutDebugLog(strUser_Id & " " & "【利用者負担額更新　更新方法⑥】　", "")
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法⑥　SQL
    ''' <para>
    ''' 更新対象者選定用SQL
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_4_selectSQL() As String

        Dim selectSQL As New StringBuilder

        '更新方法⑥用 SQL
        '----------------------------------------------
        selectSQL.AppendLine(" SELECT ")
        selectSQL.AppendLine("   j.* ")
        selectSQL.AppendLine(" FROM ")
        selectSQL.AppendLine("   m_jidoujoho j ")
        selectSQL.AppendLine(" JOIN ")
        selectSQL.AppendLine(" (   ")
        selectSQL.AppendLine("   SELECT ")
        selectSQL.AppendLine("     j.shisetsu_no, j.ninteisho_no ")
        selectSQL.AppendLine("   FROM ")
        selectSQL.AppendLine("     m_jidoujoho j ")
        selectSQL.AppendLine("   join  ")
        ' saishin is computed over records with a nonzero amount and code '1' or '2', so a child
        ' qualifies when its newest such record starts after the target month.
        selectSQL.AppendLine("     (select shisetsu_no, ninteisho_no, max(jidou_tekiyou_start) jidou_tekiyou_start, max(coalesce(jidou_tekiyou_end, '999912')) jidou_tekiyou_end ")
        selectSQL.AppendLine("       from m_jidoujoho ")
        selectSQL.AppendLine("       where shisetsu_no = :shisetsuNo ")
        selectSQL.AppendLine("         and (shikijun_hoikuryo <> :newHoikuryo or riyoushafutangaku <> :newHoikuryo)")
        selectSQL.AppendLine("         and nintei_kbn in ('1','2')  ")
        selectSQL.AppendLine("       group by shisetsu_no, ninteisho_no ")
        selectSQL.AppendLine("     ) saishin ")
        selectSQL.AppendLine("   on j.shisetsu_no = saishin.shisetsu_no and  ")
        selectSQL.AppendLine("      j.ninteisho_no = saishin.ninteisho_no and ")
        selectSQL.AppendLine("      j.jidou_tekiyou_start = saishin.jidou_tekiyou_start and ")
        selectSQL.AppendLine("      coalesce(j.jidou_tekiyou_end, '999912') = saishin.jidou_tekiyou_end ")
        selectSQL.AppendLine("   WHERE ")
        selectSQL.AppendLine("     j.shisetsu_no = :shisetsuNo     AND ")
        selectSQL.AppendLine("     j.jidou_tekiyou_start > :kijunStr10     AND ")
        selectSQL.AppendLine("     coalesce(j.jidou_tekiyou_end, '999912') > :kijunStr10 ")
        selectSQL.AppendLine(" ) TBL ")
        selectSQL.AppendLine(" ON j.shisetsu_no = TBL.shisetsu_no ")
        selectSQL.AppendLine(" and j.ninteisho_no = TBL.ninteisho_no ")
        selectSQL.AppendLine(" WHERE ")
        ' There is no birth-date cutoff here, unlike updateNendoKoushin4_selectSQL. coalesce maps
        ' an empty taisho_date to '9999-12-31', which passes.
        selectSQL.AppendLine("   coalesce(j.taisho_date, '9999-12-31') >= :kijunStr10Date ")
        selectSQL.AppendLine(" ORDER BY ")
        selectSQL.AppendLine("   j.ninteisho_no, ")
        selectSQL.AppendLine("   j.jidou_tekiyou_start ")
        '----------------------------------------------

        Return selectSQL.ToString

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法⑥　SQL
    ''' <para>
    ''' 新データ作成用INSERT処理
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_4_insertSQL() As String

        Dim insertSQL As New StringBuilder

        ' Copies the :PK row into a record starting in the target month with the same end. Both
        ' amounts are set to :newHoikuryo, and every other column, NINTEI_KBN and yobi_04 to
        ' yobi_06 included, is kept.
        insertSQL.AppendLine("insert into m_jidoujoho ")
        insertSQL.AppendLine(" (SELECT ")
        insertSQL.AppendLine("   nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ') ")
        insertSQL.AppendLine("   , j.shisetsu_no ")                                                         '施設番号
        insertSQL.AppendLine("   , :tekiyouStart")                                                          '適用開始年月
        insertSQL.AppendLine("   , j.jidou_tekiyou_end ")                                                   '適用終了年月
        insertSQL.AppendLine("   , jidou_name, jidou_kana_name, jidou_hogoshaname, jidou_hogosha_kana_name, zip, jidou_address1, jidou_address2, jidou_seinen_date, shigaijidou_flg, j.ninteisho_no, ninteiyukou_start, ninteiyukou_end")
        insertSQL.AppendLine("   , nintei_kbn , hoikuhitsuyoryo_kbn ")
        insertSQL.AppendLine("   , :newHoikuryo ")
        insertSQL.AppendLine("   , futan_kbn, futan_kbn_kuni, kyoudai_kbn ")
        insertSQL.AppendLine("   , :newHoikuryo ")
        insertSQL.AppendLine("   , hosokukyuhu, hosokutekiyou_start, hosokutekiyou_end, azukari_kbn, azukarifutanstdgaku, nyusho_date, taisho_date, jugyouinwakjiou_flg, enchou_riyou_kbn")
        insertSQL.AppendLine("   , shogaiji_kbn, shogainintei_kbn, shogaijihoiku_kbn, tokurei_gaitou_jiyu")
        insertSQL.AppendLine("   , :createTime")                                                           '画面中央の帳票出力時の日時
        insertSQL.AppendLine("   , :updateTime")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                         '同上
        insertSQL.AppendLine("   , :strUser_Id")                                                           '同上
        insertSQL.AppendLine("   , :strUser_Name")                                                         '同上
        insertSQL.AppendLine("   , :strMasterVer")                                                         'マスタメンテ本体のバージョン
        insertSQL.AppendLine("   , :strSeikyuVer")                                                         '請求システムのバージョン
        insertSQL.AppendLine("   , yobi_01, yobi_02, yobi_03, yobi_04, yobi_05, yobi_06")
        insertSQL.AppendLine("   , yobi_07, yobi_08, yobi_09, yobi_10, yobi_11, yobi_12, yobi_13, yobi_14, yobi_15 ")
        insertSQL.AppendLine(" FROM ")
        insertSQL.AppendLine("   m_jidoujoho j ")
        insertSQL.AppendLine(" WHERE ")
        insertSQL.AppendLine("   j.sisetsujidou_master_pk = :PK ")
        insertSQL.AppendLine(" ) ")

        Return insertSQL.ToString

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法⑥　SQL
    ''' <para>
    ''' 旧データ終了日更新用UPDATE処理
    ''' </para>
    ''' <para>
    ''' 対象年月から対象者の未来分レコードを削除し、
    ''' 対象年月と同じレコードとその未来レコードについて更新処理を行う
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_4_updateSQL() As String

        Dim updateSQL As New StringBuilder

        ' Closes the :PK row at the month before the target. The runner calls this only after the
        ' copy has been inserted.
        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        updateSQL.AppendLine("  JIDOU_TEKIYOU_END = :kijunStr09 ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("   sisetsujidou_master_pk = :PK ")

        Return updateSQL.ToString

    End Function

    ''' <summary>
    ''' 利用者負担額更新方法⑥
    ''' <para>
    ''' 更新対象者選定用SQL
    ''' </para>
    ''' <para>
    ''' 更新年月のレコード数量、利用者負担額更新用update処理
    ''' </para>
    ''' </summary>
    Private Function updRiyoshaHutangaku0_4_updateSQL_nendoKoushin() As String

        Dim updateSQL As New StringBuilder

        ' Sets both amounts on one row in place and leaves its period and every code untouched.
        updateSQL.AppendLine("UPDATE m_jidoujoho ")
        updateSQL.AppendLine("SET ")
        updateSQL.AppendLine("   shikijun_hoikuryo = :newHoikuryo, riyoushafutangaku = :newHoikuryo ")
        updateSQL.AppendLine(" , update_time = :updateTime")                                                '更新日時
        updateSQL.AppendLine(" , update_user_id = :strUser_Id ")                                            '更新者
        updateSQL.AppendLine(" , update_user_name = :strUser_Name ")                                        '更新者名称
        updateSQL.AppendLine(" , version = :strMasterVer ")                                                 'マスタ更新時のバージョン
        updateSQL.AppendLine(" , s_version = :strSeikyuVer ")                                               '請求ソフト実行時のバージョン
        updateSQL.AppendLine("WHERE ")
        updateSQL.AppendLine("   sisetsujidou_master_pk = :PK ")

        Return updateSQL.ToString

    End Function

End Module
