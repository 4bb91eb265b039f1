' Runs read-only PostgreSQL lookups over the billing tables T_SEIKYUM_J_M, T_SEIKYUM_S_M,
' t_seikyum_js_code, t_seikyum_ss_code, T_SEIKYUM_J_RIYOJ and t_seikyum_kihon, keyed by
' SHISETSU_NO, a six-character month value, NINTEISHO_NO and HAN_NO. Every function builds its SQL
' as text, binds string arguments through AddTextParameter and reads the rows through an Npgsql
' adapter or reader. It then maps the rows onto ByRef outputs, a Boolean or a numeric code in
' which -1 or 0 marks no data. The functions share no state beyond the module-level DBCONNECTION
' string, strUser_Id and LogClass, and no call depends on another having run first. Most functions
' catch database errors, log them and return False or -1; the SEIKYUCD and HOSEI lookups let
' exceptions reach the caller.
Imports System.Data
Imports System.Text
Imports Npgsql
Imports NpgsqlTypes
''' <summary>
''' Results come in three styles: a Boolean found flag with ByRef outputs, a Boolean existence
''' check, or a number where negative values mark no data or an error. For the max-HAN_NO functions,
''' True with an output of 0 can mean either a real HAN_NO of 0 or an aggregate over no matching
''' rows, so callers cannot tell those apart from the return value alone.
''' </summary>
Module 請求明細
    ''' <summary>
    ''' 流用元区分。Get_Max_HAN_NO_JIDOU_COPYMOTO に版の上限として渡す（0：上限なし＝最新版）。
    ''' </summary>
    Enum get流用元_区分
        東京都独自統合請求 = 0
    End Enum
    ''' <summary>
    ''' Every query in the module binds its string arguments here. A Nothing value is sent as an
    ''' empty string, so a missing argument matches only empty column values instead of raising an
    ''' error. The Unknown type leaves PostgreSQL to resolve the value against the column it is
    ''' compared with, which is how string arguments such as a HAN_NO can be compared with these
    ''' columns.
    ''' </summary>
    Private Sub AddTextParameter(ByVal command As NpgsqlCommand, ByVal name As String, ByVal value As String)
        Dim param As New NpgsqlParameter(name, NpgsqlDbType.Unknown)
        param.Value = If(value, "")
        command.Parameters.Add(param)
    End Sub
    ''' <summary>
    ''' Looks up the t_seikyum_ss_code line for one SHISETSU_NO, month, HAN_NO and SEIKYUCD and
    ''' copies its tanka, suryou and kingaku into the ByRef outputs. It returns True when at least
    ''' one row matched; otherwise it returns False and all three outputs are 0. There is no Try
    ''' block, so a connection or SQL error, or a DBNull in one of the three columns, raises an
    ''' exception in the caller.
    ''' </summary>
    Function Get_t_seikyum_ss_code_SEIKYUCD(ByVal iKijunDT As Date, ByVal iSHISETSU_NO As String,
                                ByVal iHan_No As String, ByVal iSEIKYUCD As String, ByRef oTANKA As Long,
                                ByRef oSURYO As Decimal, ByRef oKINGK As Long) As Boolean
        Dim sql As String = ""
        Dim iTANKA As Long
        Dim iSURYO As Decimal
        Dim iKINGK As Long
        Dim Ret As Boolean = False
        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       * "
        sql += vbCrLf & " FROM t_seikyum_ss_code "
        sql += vbCrLf & " WHERE "
        ' The month is formatted from a Date, so 2024-05-17 becomes '202405'. Because the format
        ' is fixed, this value is placed directly in the SQL text instead of being bound as a
        ' parameter.
        sql += vbCrLf & " shikyutaisyo_date  = '" & iKijunDT.ToString("yyyyMM") & "'"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SEIKYUCD           = @seikyucd"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SHISETSU_NO        = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " HAN_NO             = @han_no"
        Dim dbConn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim ds As New DataSet
        Dim da As New NpgsqlDataAdapter(sql, dbConn)
        AddTextParameter(da.SelectCommand, "seikyucd", iSEIKYUCD)
        AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
        AddTextParameter(da.SelectCommand, "han_no", iHan_No)
        ' The adapter opens the closed connection for the Fill and closes it again afterwards,
        ' which is why the connection is never opened here.
        da.Fill(ds, "t_seikyum_ss_code")
        If ds.Tables(0).Rows.Count > 0 Then
            ' Each pass overwrites the three locals, so if several rows match, the values that
            ' come back are those of the last row in the order the server returns them.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                iTANKA = ds.Tables(0).Rows(i).Item("tanka")
                iSURYO = ds.Tables(0).Rows(i).Item("suryou")
                iKINGK = ds.Tables(0).Rows(i).Item("kingaku")
            Next
            Ret = True
        End If

        ' The outputs are assigned on both paths, so callers always receive either the matched
        ' values or 0 and never their previous contents.
        oTANKA = iTANKA
        oSURYO = iSURYO
        oKINGK = iKINGK

        Get_t_seikyum_ss_code_SEIKYUCD = Ret
    End Function
    ''' <summary>
    ''' Child-level counterpart of Get_t_seikyum_ss_code_SEIKYUCD against t_seikyum_js_code, with
    ''' NINTEISHO_NO added to the key. It does not read a unit price or quantity. The outputs are
    ''' built so that TANKA times SURYO still equals KINGK, and all three are 0 when no row matches.
    ''' Errors propagate to the caller, because nothing here catches them.
    ''' </summary>
    Function Get_t_seikyum_js_code_SEIKYUCD(ByVal iKijunDT As Date, ByVal iSHISETSU_NO As String, ByVal iNINTEISHO_NO As String,
                                ByVal iHan_No As String, ByVal iSEIKYUCD As String, ByRef oTANKA As Long,
                                ByRef oSURYO As Long, ByRef oKINGK As Long) As Boolean
        Dim sql As String = ""
        Dim iTANKA As Integer
        Dim iSURYO As Integer
        Dim iKINGK As Integer
        Dim Ret As Boolean = False
        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       * "
        sql += vbCrLf & " FROM t_seikyum_js_code "
        sql += vbCrLf & " WHERE "
        sql += vbCrLf & " shikyutaisyo_date  = '" & iKijunDT.ToString("yyyyMM") & "'"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SEIKYUCD           = @seikyucd"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SHISETSU_NO        = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " NINTEISHO_NO        = @ninteisho_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " HAN_NO             = @han_no"
        Dim dbConn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim ds As New DataSet
        Dim da As New NpgsqlDataAdapter(sql, dbConn)
        AddTextParameter(da.SelectCommand, "seikyucd", iSEIKYUCD)
        AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
        AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
        AddTextParameter(da.SelectCommand, "han_no", iHan_No)
        da.Fill(ds, "t_seikyum_js_code")
        If ds.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' tanka is filled from kingaku and suryou is fixed at 1. A row with kingaku 5000
                ' therefore yields TANKA 5000, SURYO 1 and KINGK 5000. The Integer locals are
                ' widened into the Long outputs.
                iTANKA = ds.Tables(0).Rows(i).Item("kingaku")
                iSURYO = 1
                iKINGK = ds.Tables(0).Rows(i).Item("kingaku")
            Next
            Ret = True
        End If

        oTANKA = iTANKA
        oSURYO = iSURYO
        oKINGK = iKINGK

        Get_t_seikyum_js_code_SEIKYUCD = Ret
    End Function

    ''' <summary>
    ''' Returns the highest HAN_NO in T_SEIKYUM_J_M for a facility and month, optionally narrowed to
    ''' one NINTEISHO_NO. On a database error the function logs the message, sets oHAN_NO to -1 and
    ''' returns False.
    ''' </summary>
    Function Get_Max_HAN_NO_JIDOU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              ByVal iNINTEISHO_NO As String, ByRef oHAN_NO As Integer) As Boolean

        Dim sql As String = ""
        Dim iHAN_NO As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       max(HAN_NO) AS HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_J_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        ' An empty iNINTEISHO_NO drops the child filter, so the maximum is then taken across all
        ' children of the facility. The placeholder and the parameter are added under the same
        ' test, and the two tests must stay in step.
        If iNINTEISHO_NO <> "" Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   NINTEISHO_NO      = @ninteisho_no"
        End If
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            ' Turns a date string into the yyyyMM key by taking characters 1 to 4 and 6 to 7. For
            ' example, "2024/05/01" becomes "202405". This assumes a one-character separator at
            ' position 5; a value already in the form "202405" would turn into "20245".
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            If iNINTEISHO_NO <> "" Then
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            End If
            da.Fill(ds, "T_SEIKYUM_J_M")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' An aggregate with no GROUP BY always returns one row. When nothing matches,
                    ' max is NULL, ToString gives "", and Val("") is 0. In that case oHAN_NO
                    ' becomes 0 and the function returns True.
                    iHAN_NO = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                Next
                Ret = True
            Else
                oHAN_NO = -1
                Ret = False
            End If
            oHAN_NO = iHAN_NO
        Catch exp As Exception
            oHAN_NO = -1
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_Max_HAN_NO_JIDOU = Ret
    End Function

    ''' <summary>
    ''' Returns in oRireki_NO, as a string, the highest RIREKI_NO for one facility, month, child and
    ''' HAN_NO. It returns True when that key has rows. When no row matches, it returns False and
    ''' oRireki_NO ends as "0", because the assignment after the If replaces the 1 set in the Else.
    ''' Only an exception leaves the output at 1.
    ''' </summary>
    Function Get_Max_RIREKI_NO_JIDOU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                                     ByVal iNINTEISHO_NO As String, ByVal iHAN_NO As String, ByRef oRireki_NO As String) As Boolean

        Dim sql As String = ""
        Dim irireki_NO As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT MAX(RIREKI_NO) AS MAX_RIREKI_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_J_M "
        sql += vbCrLf & " WHERE SHISETSU_NO = @shisetsu_no AND "
        sql += vbCrLf & " SHIKYUTAISYO_DATE = @ym AND "
        sql += vbCrLf & " NINTEISHO_NO = @ninteisho_no AND "
        sql += vbCrLf & " HAN_NO = @han_no "
        ' Every grouping column is fixed by the WHERE clause, so the query yields at most one row.
        ' Unlike a bare max, it yields zero rows when nothing matches, and that is what sends
        ' control to the Else branch.
        sql += vbCrLf & " GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO"

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            ' Unlike most functions here, the month is bound unchanged, so the caller must already
            ' pass it in the stored yyyyMM form.
            AddTextParameter(da.SelectCommand, "ym", iSHIKYUTAISYO_DATE)
            AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            AddTextParameter(da.SelectCommand, "han_no", iHAN_NO)
            da.Fill(ds, "T_SEIKYUM_J_M")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    irireki_NO = Val(Trim(ds.Tables(0).Rows(i).Item("MAX_RIREKI_NO").ToString))
                Next
                Ret = True
            Else
                oRireki_NO = 1
                Ret = False
            End If
            oRireki_NO = irireki_NO
        Catch exp As Exception
            oRireki_NO = 1
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_Max_RIREKI_NO_JIDOU = Ret
    End Function

    ''' <summary>
    ''' Facility-level counterpart of Get_Max_HAN_NO_JIDOU against T_SEIKYUM_S_M, with no child
    ''' filter. It returns the highest HAN_NO for the month, or 0 with True when the facility has no
    ''' rows that month. A database error gives -1 and False after logging.
    ''' </summary>
    Function Get_Max_HAN_NO_SHISETSU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              ByRef oHAN_NO As Integer) As Boolean

        Dim sql As String = ""
        Dim iHAN_NO As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       max(HAN_NO) AS HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_S_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "T_SEIKYUM_S_M")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    iHAN_NO = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                Next
                Ret = True
            Else
                oHAN_NO = -1
                Ret = False
            End If
            oHAN_NO = iHAN_NO
        Catch exp As Exception
            oHAN_NO = -1
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_Max_HAN_NO_SHISETSU = Ret
    End Function

    ''' <summary>
    ''' Reports whether T_SEIKYUM_J_M holds any row for the facility, month and child, whatever the
    ''' HAN_NO. Errors are logged and reported as False, so a False result can also mean the query
    ''' failed.
    ''' </summary>
    Function CheckExist_JIDOU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              ByVal iNINTEISHO_NO As String) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_J_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   NINTEISHO_NO      = @ninteisho_no"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            da.Fill(ds, "T_SEIKYUM_J_M")
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = True
            Else
                Ret = False
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        CheckExist_JIDOU = Ret
    End Function

    ''' <summary>
    ''' Same existence test as CheckExist_JIDOU, narrowed to one HAN_NO. The month is bound
    ''' unchanged, so it must already be in yyyyMM form, while the other existence checks convert a
    ''' date string first.
    ''' </summary>
    Function CheckExist_JIDOU2(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              ByVal iNINTEISHO_NO As String, ByVal iHAN_NO As String) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       * "
        sql += vbCrLf & " FROM T_SEIKYUM_J_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   NINTEISHO_NO      = @ninteisho_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   HAN_NO            = @han_no"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", iSHIKYUTAISYO_DATE)
            AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            AddTextParameter(da.SelectCommand, "han_no", iHAN_NO)
            da.Fill(ds, "T_SEIKYUM_J_M")
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = True
            Else
                Ret = False
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        CheckExist_JIDOU2 = Ret
    End Function

    ''' <summary>
    ''' Reports whether the facility has any T_SEIKYUM_S_M row for the month. A database error is
    ''' logged and returns False, the same as an empty result.
    ''' </summary>
    Function CheckExist_SHISETSU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "        HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_S_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "T_SEIKYUM_S_M")
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = True
            Else
                Ret = False
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        CheckExist_SHISETSU = Ret
    End Function
    ''' <summary>
    ''' Reports whether any T_SEIKYUM_J_M row for the facility and month has KAKUTEI_FLG '1'.
    ''' Leaving iNINTEISHO_NO at its default of "" checks all children, while passing a child
    ''' narrows the check to that child. Errors are logged and return False.
    ''' </summary>
    Function CheckExist_JIDOU_Han_Kakutei(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              Optional ByVal iNINTEISHO_NO As String = "") As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_J_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        If iNINTEISHO_NO <> "" Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   NINTEISHO_NO      = @ninteisho_no"
        End If
        sql += vbCrLf & " AND "
        ' The flag is compared as the text literal '1', so only rows storing exactly that value
        ' count.
        sql += vbCrLf & "   KAKUTEI_FLG      = '1'"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            If iNINTEISHO_NO <> "" Then
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            End If
            da.Fill(ds, "T_SEIKYUM_J_M")
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = True
            Else
                Ret = False
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        CheckExist_JIDOU_Han_Kakutei = Ret
    End Function

    ''' <summary>
    ''' Facility-level form of CheckExist_JIDOU_Han_Kakutei. It returns True when any T_SEIKYUM_S_M
    ''' row for the facility and month has KAKUTEI_FLG '1', and False when none does or the query
    ''' fails.
    ''' </summary>
    Function CheckExist_SHISETSU_Han_Kakutei(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "        HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_S_M "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   KAKUTEI_FLG      = '1'"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "T_SEIKYUM_S_M")
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = True
            Else
                Ret = False
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        CheckExist_SHISETSU_Han_Kakutei = Ret
    End Function

    ''' <summary>
    ''' Finds the highest HAN_NO in t_seikyum_js_code for a facility and month that lies below
    ''' iHAN_NO, optionally for one child. An iHAN_NO of 0 removes the bound and returns the overall
    ''' maximum. A database error yields -1 and False.
    ''' </summary>
    Function Get_Max_HAN_NO_JIDOU_COPYMOTO(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              ByVal iNINTEISHO_NO As String, ByVal iHAN_NO As Integer, ByRef oHAN_NO As Integer) As Boolean

        Dim sql As String = ""
        Dim iHAN_NO_iti As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       max(HAN_NO) AS HAN_NO "
        sql += vbCrLf & " FROM t_seikyum_js_code "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        If iNINTEISHO_NO <> "" Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   NINTEISHO_NO      = @ninteisho_no"
        End If
        ' The bound is strict. With stored HAN_NO values 0, 1 and 2 and iHAN_NO = 2, the result is
        ' 1. With iHAN_NO = 1 it is 0, which looks the same as the no-rows result.
        If iHAN_NO <> 0 Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   HAN_NO            < " & iHAN_NO
        End If
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            If iNINTEISHO_NO <> "" Then
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            End If
            da.Fill(ds, "t_seikyum_js_code")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    iHAN_NO_iti = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                Next
                Ret = True
            Else
                oHAN_NO = -1
                Ret = False
            End If
            ' When no row lies below the bound, max is NULL and Val("") gives 0, so the caller
            ' receives 0 and True in that case too.
            oHAN_NO = iHAN_NO_iti
        Catch exp As Exception
            oHAN_NO = -1
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_Max_HAN_NO_JIDOU_COPYMOTO = Ret
    End Function

    ''' <summary>
    ''' Facility-level form of Get_Max_HAN_NO_JIDOU_COPYMOTO against t_seikyum_ss_code. It returns
    ''' the largest HAN_NO below iHAN_NO, or the largest overall when iHAN_NO is 0, with 0 and True
    ''' when nothing qualifies and -1 and False on error.
    ''' </summary>
    Function Get_Max_HAN_NO_SHISETSU_COPYMOTO(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                              ByVal iHAN_NO As Integer, ByRef oHAN_NO As Integer) As Boolean

        Dim sql As String = ""
        Dim iHAN_NO_iti As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       max(HAN_NO) AS HAN_NO "
        sql += vbCrLf & " FROM t_seikyum_ss_code "
        sql += vbCrLf & " WHERE "

        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        If iHAN_NO <> 0 Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   HAN_NO            < " & iHAN_NO
        End If
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "t_seikyum_ss_code")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    iHAN_NO_iti = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                Next
                Ret = True
            Else
                oHAN_NO = -1
                Ret = False
            End If
            oHAN_NO = iHAN_NO_iti
        Catch exp As Exception
            oHAN_NO = -1
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_Max_HAN_NO_SHISETSU_COPYMOTO = Ret
    End Function

    ''' <summary>
    ''' Picks a HAN_NO from T_SEIKYUM_J_RIYOJ for a facility and month, optionally for one child and
    ''' only below iHAN_NO when that is nonzero. It returns 0 whenever HAN_NO 0 is among the
    ''' qualifying rows, and otherwise the largest qualifying HAN_NO.
    ''' </summary>
    Function Get_Max_HAN_NO_JIDOU_RIYOJ_COPYMOTO(
                    ByVal iSHIKYUTAISYO_DATE As String,
                    ByVal iSHISETSU_NO As String,
                    ByVal iNINTEISHO_NO As String,
                    ByVal iHAN_NO As Integer,
                    ByRef oHAN_NO As Integer) As Boolean

        Dim sql As String = ""
        Dim han_no As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        ' A HAN_NO of 0 takes precedence over all others. Rows {0, 2, 3} give 0, and rows {1, 2}
        ' give 2. With no rows, min is NULL, the CASE falls to max, which is also NULL, and the
        ' caller sees 0.
        sql += vbCrLf & "       case min(han_no) when 0 then 0 else max(han_no) end AS HAN_NO "
        sql += vbCrLf & " FROM T_SEIKYUM_J_RIYOJ "
        sql += vbCrLf & " WHERE "
        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        If iNINTEISHO_NO <> "" Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   NINTEISHO_NO      = @ninteisho_no"
        End If
        If iHAN_NO <> 0 Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   HAN_NO            < " & iHAN_NO
        End If

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            If iNINTEISHO_NO <> "" Then
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            End If
            da.Fill(ds, "t_seikyum_js_code")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    han_no = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                Next
                Ret = True
            Else
                oHAN_NO = -1
                Ret = False
            End If
            oHAN_NO = han_no
        Catch exp As Exception
            oHAN_NO = -1
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_Max_HAN_NO_JIDOU_RIYOJ_COPYMOTO = Ret
    End Function

    ''' <summary>
    ''' Lists the HAN_NO values in T_SEIKYUM_J_RIYOJ for a facility and month that carry any
    ''' recorded time, each with the latest SEIKYU_DATE formatted as text. Child and upper-bound
    ''' filters work as in the COPYMOTO functions. The list is returned in oHAN_NO_LIST and the
    ''' highest HAN_NO in oMAX_HAN_NO. When nothing qualifies, the function returns False, sets
    ''' oMAX_HAN_NO to 0 and leaves the array untouched.
    ''' </summary>
    Function Get_HAN_NO_JIDOU_RIYOJ(
        ByVal iSHIKYUTAISYO_DATE As String,
        ByVal iSHISETSU_NO As String,
        ByVal iNINTEISHO_NO As String,
        ByVal iHAN_NO As Integer,
        ByRef oMAX_HAN_NO As Integer,
        ByRef oHAN_NO_LIST(,) As String) As Boolean

        Dim sql As String = ""
        Dim han_no As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "   RIYOJ.HAN_NO , MAX(RIYOJ.SEIKYU_DATE) AS SEIKYU_DATE"
        sql += vbCrLf & " FROM "
        ' Only rows with at least one of the 62 jisseki_riyou start or end time columns filled
        ' take part. A HAN_NO whose rows are all blank therefore never appears in the list.
        sql += vbCrLf & "   ( SELECT *  FROM T_SEIKYUM_J_RIYOJ "
        sql += vbCrLf & "     WHERE "
        sql += vbCrLf & "   (jisseki_riyou_st_time_1 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_1 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_2 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_2 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_3 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_3 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_4 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_4 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_5 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_5 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_6 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_6 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_7 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_7 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_8 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_8 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_9 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_9 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_10 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_10 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_11 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_11 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_12 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_12 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_13 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_13 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_14 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_14 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_15 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_15 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_16 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_16 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_17 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_17 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_18 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_18 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_19 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_19 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_20 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_20 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_21 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_21 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_22 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_22 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_23 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_23 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_24 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_24 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_25 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_25 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_26 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_26 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_27 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_27 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_28 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_28 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_29 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_29 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_30 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_30 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_st_time_31 IS NOT NULL OR  "
        sql += vbCrLf & "   jisseki_riyou_ed_time_31 IS NOT NULL ) "
        ' The inner join keeps only RIYOJ rows that have a T_SEIKYUM_J_M row with the same
        ' facility, child, month and HAN_NO.
        sql += vbCrLf & " ) RIYOJ JOIN T_SEIKYUM_J_M JM "
        sql += vbCrLf & "   ON RIYOJ.SHISETSU_NO = JM.SHISETSU_NO AND "
        sql += vbCrLf & "   RIYOJ.NINTEISHO_NO = JM.NINTEISHO_NO AND "
        sql += vbCrLf & "   RIYOJ.SHIKYUTAISYO_DATE = JM.SHIKYUTAISYO_DATE AND "
        sql += vbCrLf & "   RIYOJ.HAN_NO= JM.HAN_NO "
        sql += vbCrLf & "  WHERE  "
        sql += vbCrLf & "    RIYOJ.SHISETSU_NO       = @shisetsu_no AND  "
        sql += vbCrLf & "    RIYOJ.SHIKYUTAISYO_DATE = @ym "
        If iNINTEISHO_NO <> "" Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   JM.NINTEISHO_NO      = @ninteisho_no"
        End If
        If iHAN_NO <> 0 Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   JM.HAN_NO            < " & iHAN_NO
        End If
        ' Grouping by HAN_NO gives one row per HAN_NO, and the ascending order makes the last row
        ' the largest HAN_NO. The loop relies on that order when it leaves the final han_no in
        ' oMAX_HAN_NO.
        sql += vbCrLf & "  GROUP BY RIYOJ.SHISETSU_NO, RIYOJ.SHIKYUTAISYO_DATE, RIYOJ.HAN_NO "
        sql += vbCrLf & "  ORDER BY RIYOJ.HAN_NO "

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            If iNINTEISHO_NO <> "" Then
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            End If
            da.Fill(ds, "T_SEIKYUM_J_RIYOJ")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    han_no = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                    ' ReDim Preserve can only grow the last dimension. That is why the array is
                    ' indexed (field, row) and grows by one column per row. After three rows it is
                    ' sized (1, 2), that is, 2 fields by 3 rows.
                    ReDim Preserve oHAN_NO_LIST(1, i)
                    oHAN_NO_LIST(0, i) = Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString)
                    If IsDBNull(ds.Tables(0).Rows(i).Item("SEIKYU_DATE")) = False Then
                        ' Dates use a non-padded month and a padded day, so 2024-05-07 becomes
                        ' "2024年5月07日". A NULL date gives "".
                        oHAN_NO_LIST(1, i) = CDate(ds.Tables(0).Rows(i).Item("SEIKYU_DATE")).ToString("yyyy年M月dd日")
                    Else
                        oHAN_NO_LIST(1, i) = ""
                    End If
                Next
                Ret = True
            Else
                han_no = 0
                Ret = False
            End If
            oMAX_HAN_NO = han_no
        Catch exp As Exception
            oMAX_HAN_NO = 0
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_HAN_NO_JIDOU_RIYOJ = Ret
    End Function

    ''' <summary>
    ''' Returns True when, for the facility and month, every child in T_SEIKYUM_J_RIYOJ resolves to
    ''' the same HAN_NO under the rule that 0 wins and otherwise the maximum is used. It returns
    ''' False when the children disagree or the query fails. A month with no rows returns True.
    ''' </summary>
    Function Check_Max_HAN_NO_JIDOU_RIYOJ_COPYMOTO(
                    ByVal iSHIKYUTAISYO_DATE As String,
                    ByVal iSHISETSU_NO As String) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " select "
        sql += vbCrLf & "   shisetsu_no, "
        sql += vbCrLf & "   shikyutaisyo_date, "
        sql += vbCrLf & "   max(han_no), "
        sql += vbCrLf & "   min(han_no) "
        sql += vbCrLf & " from( "
        sql += vbCrLf & "   SELECT "
        sql += vbCrLf & "     shisetsu_no, "
        sql += vbCrLf & "     shikyutaisyo_date, "
        sql += vbCrLf & "     ninteisho_no, "
        ' The inner query gives one resolved HAN_NO per child. A child with HAN_NO {0, 1} resolves
        ' to 0, and a child with {1, 2} resolves to 2.
        sql += vbCrLf & "     case min(han_no) when 0 then 0 else max(han_no) end AS HAN_NO "
        sql += vbCrLf & "   FROM "
        sql += vbCrLf & "     T_SEIKYUM_J_RIYOJ "
        sql += vbCrLf & "   WHERE "
        sql += vbCrLf & "     shisetsu_no = @shisetsu_no AND "
        sql += vbCrLf & "     shikyutaisyo_date = @ym "
        sql += vbCrLf & "   GROUP BY "
        sql += vbCrLf & "     shisetsu_no, "
        sql += vbCrLf & "     shikyutaisyo_date, "
        sql += vbCrLf & "     ninteisho_no "
        sql += vbCrLf & " ) tab1 "
        sql += vbCrLf & " group by "
        sql += vbCrLf & "   shisetsu_no, "
        sql += vbCrLf & "   shikyutaisyo_date "
        sql += vbCrLf & " having "
        ' The outer query keeps the facility and month only if the resolved values differ. In the
        ' example above, 0 and 2 differ, so a row comes back. If both children resolve to 2, no
        ' row comes back.
        sql += vbCrLf & "   max(han_no) <> min(han_no)   "

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "T_SEIKYUM_J_RIYOJ")
            ' The test is inverted: a returned row means the children disagree, so it maps to
            ' False.
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = False
            Else
                Ret = True
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Check_Max_HAN_NO_JIDOU_RIYOJ_COPYMOTO = Ret
    End Function

    ''' <summary>
    ''' Same consistency check as Check_Max_HAN_NO_JIDOU_RIYOJ_COPYMOTO, applied to the HAN_NO
    ''' values in t_seikyum_js_code. It returns True when all children of the facility and month
    ''' resolve to one HAN_NO and False otherwise or on error.
    ''' </summary>
    Function Check_Max_HAN_NO_JIDOU_COPYMOTO(
                    ByVal iSHIKYUTAISYO_DATE As String,
                    ByVal iSHISETSU_NO As String) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " select "
        sql += vbCrLf & "   shisetsu_no, "
        sql += vbCrLf & "   shikyutaisyo_date, "
        sql += vbCrLf & "   max(han_no), "
        sql += vbCrLf & "   min(han_no) "
        sql += vbCrLf & " from( "
        sql += vbCrLf & "   SELECT "
        sql += vbCrLf & "     shisetsu_no, "
        sql += vbCrLf & "     shikyutaisyo_date, "
        sql += vbCrLf & "     ninteisho_no, "
        sql += vbCrLf & "     case min(han_no) when 0 then 0 else max(han_no) end AS HAN_NO "
        sql += vbCrLf & "   FROM "
        sql += vbCrLf & "     t_seikyum_js_code "
        sql += vbCrLf & "   WHERE "
        sql += vbCrLf & "     shisetsu_no = @shisetsu_no AND "
        sql += vbCrLf & "     shikyutaisyo_date = @ym "
        sql += vbCrLf & "   GROUP BY "
        sql += vbCrLf & "     shisetsu_no, "
        sql += vbCrLf & "     shikyutaisyo_date, "
        sql += vbCrLf & "     ninteisho_no "
        sql += vbCrLf & " ) tab1 "
        sql += vbCrLf & " group by "
        sql += vbCrLf & "   shisetsu_no, "
        sql += vbCrLf & "   shikyutaisyo_date "
        sql += vbCrLf & " having "
        sql += vbCrLf & "   max(han_no) <> min(han_no)   "

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "t_seikyum_js_code")
            If ds.Tables(0).Rows.Count > 0 Then
                Ret = False
            Else
                Ret = True
            End If
        Catch exp As Exception
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Check_Max_HAN_NO_JIDOU_COPYMOTO = Ret
    End Function

    ''' <summary>
    ''' Returns a total encho time for one child, facility, month and HAN_NO. The way it is computed
    ''' depends on iHOIKUSHO_FLG. The result is 0 when the stored values are NULL and -1 on a
    ''' database error. In the flag-1 path, -1 is also returned when no row exists.
    ''' </summary>
    Function Get_ENCHO_TIME(
                    ByVal iSHIKYUTAISYO_DATE As String,
                    ByVal iSHISETSU_NO As String,
                    ByVal iNINTEISHO_NO As String,
                    ByVal iHAN_NO As Integer,
                    ByVal iHOIKUSHO_FLG As Integer) As Integer

        Dim enchoTime As Integer = 0
        ' With the flag at 1, the four stored columns of a single row are added up. Any other flag
        ' value aggregates the 31 per-day asa and yuu columns instead.
        If iHOIKUSHO_FLG = 1 Then
            Dim sql As String = ""
            sql += vbCrLf & " SELECT "
            sql += vbCrLf & "   MAX_ASA_ENCHO "
            sql += vbCrLf & " + MAX_YU_ENCHO "
            sql += vbCrLf & " + cast(YOBI_02 as numeric) "
            ' The YOBI columns are cast to numeric before adding, for example 30 + 15 + '10' + '0'
            ' = 55. If any of the four terms is NULL, the whole sum is NULL and the function
            ' reports 0.
            sql += vbCrLf & " + cast(YOBI_03 as numeric) as enchoTime"
            sql += vbCrLf & " FROM "
            sql += vbCrLf & "   t_seikyum_j_riyoj "
            sql += vbCrLf & " WHERE "
            sql += vbCrLf & "   shisetsu_no= @shisetsu_no AND "
            sql += vbCrLf & "   shikyutaisyo_date= @ym AND "
            sql += vbCrLf & "   han_no= '" & CStr(iHAN_NO) & "' AND "
            sql += vbCrLf & "   ninteisho_no=@ninteisho_no "
            Try
                Dim dbConn As New NpgsqlConnection(DBCONNECTION)
                Dim cmd As New NpgsqlCommand
                Dim ds As New DataSet
                Dim da As New NpgsqlDataAdapter(sql, dbConn)
                AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
                AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
                da.Fill(ds, "T_SEIKYUM_J_RIYOJ")
                If ds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(ds.Tables(0).Rows(0).Item("enchoTime")) = True Then
                        enchoTime = 0
                    Else
                        ' Only the first row is read. CInt rounds a fractional numeric to the
                        ' nearest even integer, so 2.5 becomes 2.
                        enchoTime = CInt(ds.Tables(0).Rows(0).Item("enchoTime"))
                    End If
                Else
                    enchoTime = -1
                End If
            Catch exp As Exception
                enchoTime = -1
                Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
            End Try
        Else
            ' The query takes the largest jisseki_asa value over days 1 to 31 and the largest
            ' jisseki_yuu value over the same days, then adds the two. For example, asa peaking at
            ' 20 on one day and yuu at 40 on another gives 60.
            Dim sql = New StringBuilder
            sql.AppendLine("SELECT SUM(enchoTime) as enchoTime from ( ")
            sql.AppendLine("  SELECT MAX(asa) as enchoTime from ( ")
            ' One SELECT is generated per day column and joined with UNION ALL, so the 31 values
            ' become rows that MAX can scan. The test on s leaves out the trailing UNION ALL after
            ' day 31.
            For s As Integer = 1 To 31 Step 1
                sql.AppendLine(String.Format("    SELECT jisseki_asa_{0} as asa ", s))
                sql.AppendLine("    FROM t_seikyum_j_riyoj ")
                sql.AppendLine("    WHERE ")
                sql.AppendLine("    shisetsu_no       = @shisetsu_no AND ")
                sql.AppendLine("    shikyutaisyo_date = @ym AND ")
                sql.AppendLine(String.Format("    han_no            =  {0}  AND ", iHAN_NO))
                sql.AppendLine("    ninteisho_no      = @ninteisho_no     ")
                If s <> 31 Then
                    sql.AppendLine("    UNION ALL ")
                End If
            Next
            sql.AppendLine("  ) subasa")
            sql.AppendLine("  UNION ALL ")
            sql.AppendLine("  SELECT MAX(yuu) as enchoTime from ( ")
            For s As Integer = 1 To 31 Step 1
                sql.AppendLine(String.Format("    SELECT jisseki_yuu_{0} as yuu ", s))
                sql.AppendLine("    FROM t_seikyum_j_riyoj ")
                sql.AppendLine("    WHERE ")
                sql.AppendLine("    shisetsu_no       = @shisetsu_no AND ")
                sql.AppendLine("    shikyutaisyo_date = @ym AND ")
                sql.AppendLine(String.Format("    han_no            =  {0}  AND ", iHAN_NO))
                sql.AppendLine("    ninteisho_no      = @ninteisho_no     ")
                If s <> 31 Then
                    sql.AppendLine("    UNION ALL ")
                End If
            Next
            sql.AppendLine("  ) subyuu")
            ' The outer SUM always yields exactly one row. When the child has no RIYOJ row, the
            ' total is NULL, so this branch returns 0 and gives -1 only on an exception.
            sql.AppendLine(") goukei;")
            Try
                Dim dbConn As New NpgsqlConnection(DBCONNECTION)
                Dim cmd As New NpgsqlCommand
                Dim ds As New DataSet
                Dim da As New NpgsqlDataAdapter(sql.ToString(), dbConn)
                AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
                AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
                da.Fill(ds, "T_SEIKYUM_J_RIYOJ")
                If ds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(ds.Tables(0).Rows(0).Item("enchoTime")) = True Then
                        enchoTime = 0
                    Else
                        enchoTime = CInt(ds.Tables(0).Rows(0).Item("enchoTime"))
                    End If
                Else
                    enchoTime = -1
                End If
            Catch exp As Exception
                enchoTime = -1
                Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
            End Try

        End If
        Get_ENCHO_TIME = enchoTime
    End Function

    ''' <summary>
    ''' Lists the HAN_NO values in t_seikyum_kihon for a facility and month, each with its latest
    ''' SEIKYU_DATE and its SEIKYU_SBT. The child and upper-bound filters are optional. oMAX_HAN_NO
    ''' receives the largest HAN_NO listed, and it is 0 when the list is empty or the query fails.
    ''' </summary>
    Function Get_HAN_NO_SEIKYU_KIHON(
        ByVal iSHIKYUTAISYO_DATE As String,
        ByVal iSHISETSU_NO As String,
        ByVal iNINTEISHO_NO As String,
        ByVal iHAN_NO As Integer,
        ByRef oMAX_HAN_NO As Integer,
        ByRef oHAN_NO_LIST(,) As String) As Boolean

        Dim sql As String = ""
        Dim han_no As Integer = 0
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        ' SEIKYU_DATE is taken from the child row when one exists and from the facility row
        ' otherwise. MAX then picks the latest date per HAN_NO across all joined child rows.
        ' SEIKYU_SBT comes only from the child table, so it is NULL, and shows as "", when no
        ' child row joins.
        sql += vbCrLf & "   k.han_no, max(coalesce(jm.SEIKYU_DATE, sm.SEIKYU_DATE)) as SEIKYU_DATE, max(jm.seikyu_sbt) as SEIKYU_SBT "
        sql += vbCrLf & " FROM "
        sql += vbCrLf & "   t_seikyum_kihon k "
        sql += vbCrLf & "  "
        sql += vbCrLf & " left join t_seikyum_j_m jm  "
        sql += vbCrLf & "   on k.shisetsu_no = jm.shisetsu_no "
        sql += vbCrLf & "  and k.shikyutaisyo_date = jm.shikyutaisyo_date "
        sql += vbCrLf & "  and k.han_no = jm.han_no "
        sql += vbCrLf & "  "
        sql += vbCrLf & " left join t_seikyum_s_m sm "
        sql += vbCrLf & "   on k.shisetsu_no = sm.shisetsu_no "
        sql += vbCrLf & "  and k.shikyutaisyo_date = sm.shikyutaisyo_date "
        sql += vbCrLf & "  and k.han_no = sm.han_no "
        sql += vbCrLf & "  "
        sql += vbCrLf & " WHERE "
        sql += vbCrLf & "   k.shisetsu_no=@shisetsu_no AND  "
        sql += vbCrLf & "   k.shikyutaisyo_date=@ym "
        sql += vbCrLf & "  "
        If iNINTEISHO_NO <> "" Then
            sql += vbCrLf & " AND "
            ' The condition is in WHERE, not in the join. A HAN_NO with no T_SEIKYUM_J_M row for
            ' this child therefore drops out of the list, because the NULL from the left join
            ' fails the comparison.
            sql += vbCrLf & "   jm.NINTEISHO_NO      = @ninteisho_no"
        End If
        If iHAN_NO <> 0 Then
            sql += vbCrLf & " AND "
            sql += vbCrLf & "   k.HAN_NO            < " & iHAN_NO
        End If
        sql += vbCrLf & " GROUP BY k.han_no "
        sql += vbCrLf & "  "
        sql += vbCrLf & " ORDER BY k.HAN_NO "

        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            If iNINTEISHO_NO <> "" Then
                AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
            End If
            da.Fill(ds, "T_SEIKYUM_KIHON")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    han_no = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                    ' Three fields per row: HAN_NO, the formatted date, and SEIKYU_SBT. The array
                    ' grows one row at a time, in the same way as in Get_HAN_NO_JIDOU_RIYOJ.
                    ReDim Preserve oHAN_NO_LIST(2, i)
                    oHAN_NO_LIST(0, i) = Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString)
                    If IsDBNull(ds.Tables(0).Rows(i).Item("SEIKYU_DATE")) = False Then
                        oHAN_NO_LIST(1, i) = CDate(ds.Tables(0).Rows(i).Item("SEIKYU_DATE")).ToString("yyyy年M月dd日")
                    Else
                        oHAN_NO_LIST(1, i) = ""
                    End If
                    oHAN_NO_LIST(2, i) = Trim(ds.Tables(0).Rows(i).Item("SEIKYU_SBT").ToString)
                Next
                Ret = True
            Else
                han_no = 0
                Ret = False
            End If
            oMAX_HAN_NO = han_no
        Catch exp As Exception
            oMAX_HAN_NO = 0
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_HAN_NO_SEIKYU_KIHON = Ret
    End Function

    ''' <summary>
    ''' Counts the T_SEIKYUM_J_RIYOJ rows for the facility and month whose kyujitsu_shougaiji_flg is
    ''' '1'. The count covers every HAN_NO and child, so a child stored under two HAN_NO values adds
    ''' 2. count always returns one row, so the result is 0 with True when nothing matches, and 0
    ''' with False only on error.
    ''' </summary>
    Function Get_kyujitsu_shougaiji_SUU(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String,
                                    ByRef oRiyouNinzuu As Integer) As Boolean

        Dim sql As String = ""
        Dim Ret As Boolean = False

        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       count(kyujitsu_shougaiji_flg) AS NINZU "
        sql += vbCrLf & " FROM T_SEIKYUM_J_RIYOJ "
        sql += vbCrLf & " WHERE "
        sql += vbCrLf & "   SHISETSU_NO       = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   SHIKYUTAISYO_DATE = @ym"
        sql += vbCrLf & " AND "
        sql += vbCrLf & "   kyujitsu_shougaiji_flg = '1'"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            AddTextParameter(da.SelectCommand, "ym", Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2))
            da.Fill(ds, "t_seikyum_js_code")
            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    oRiyouNinzuu = Val(Trim(ds.Tables(0).Rows(i).Item("NINZU").ToString))
                Next
                Ret = True
            Else
                oRiyouNinzuu = 0
                Ret = False
            End If
        Catch exp As Exception
            oRiyouNinzuu = 0
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_kyujitsu_shougaiji_SUU = Ret
    End Function

    ''' <summary>
    ''' Returns in oShikyutaisyo_date the latest month in which the facility has a t_seikyum_ss_code
    ''' line whose SEIKYUCD starts with 872, across all months. iSHIKYUTAISYO_DATE plays no part in
    ''' the query. It returns True with "" when no such line exists, and False only after a logged
    ''' error.
    ''' </summary>
    Function Get_市第三者評価受診加算_5年チェック(ByVal iSHIKYUTAISYO_DATE As String, iSHISETSU_NO As String, ByRef oShikyutaisyo_date As String) As Boolean
        Dim sql As String = ""
        Dim Ret As Boolean = False
        sql += vbCrLf & " Select   shikyutaisyo_date"
        sql += vbCrLf & " FROM     t_seikyum_ss_code"
        sql += vbCrLf & " where    shisetsu_no=@shisetsu_no"
        ' Codes are matched by their prefix, so any SEIKYUCD beginning with those three characters
        ' qualifies, whatever its remaining characters.
        sql += vbCrLf & " and      seikyucd like '872%'"
        sql += vbCrLf & " order by shikyutaisyo_date DESC"
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As New DataSet

            Dim da As New NpgsqlDataAdapter(sql, dbConn)
            AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
            da.Fill(ds, "t_seikyum_ss_code")
            If ds.Tables(0).Rows.Count > 0 Then
                Dim i As Integer = 0
                ' Because of the descending sort, row 0 holds the latest month. The value goes
                ' through Val and back to text, so a stored "202304" comes back as "202304". A
                ' non-numeric value would come back as "0".
                oShikyutaisyo_date = CStr(Val(Trim(ds.Tables(0).Rows(i).Item("shikyutaisyo_date").ToString)))
                Ret = True
            Else
                oShikyutaisyo_date = ""
                Ret = True
            End If
        Catch exp As Exception
            oShikyutaisyo_date = ""
            Ret = False
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message, "")
        End Try
        Get_市第三者評価受診加算_5年チェック = Ret
    End Function

    ''' <summary>
    ''' Returns the kingaku of the t_seikyum_js_code line for a month, facility, child and SEIKYUCD,
    ''' taken from the row with the highest HAN_NO. The function returns False with 0 when no line
    ''' exists, and errors propagate to the caller.
    ''' </summary>
    Function Get_t_seikyum_js_code_HOSEI(ByVal iKijunDT As Date, ByVal iSHISETSU_NO As String, ByVal iNINTEISHO_NO As String,
                                    ByVal iSEIKYUCD As String, ByRef oKINGK As Long) As Boolean
        Dim sql As String = ""
        Dim iKINGK As Integer
        Dim Ret As Boolean = False
        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       * "
        sql += vbCrLf & " FROM t_seikyum_js_code "
        sql += vbCrLf & " WHERE "
        sql += vbCrLf & " shikyutaisyo_date  = '" & iKijunDT.ToString("yyyyMM") & "'"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SEIKYUCD           = @seikyucd"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SHISETSU_NO        = @shisetsu_no"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " NINTEISHO_NO        = @ninteisho_no"
        sql += vbCrLf & " ORDER BY "
        ' Only row 0 is read, so with HAN_NO values 0, 1 and 2 the amount comes from HAN_NO 2.
        ' Here HAN_NO 0 sorts last, unlike in getShokuinKoyohiNinzu and
        ' Get_t_seikyum_ss_code_KINGAKU, where 0 counts as the latest.
        sql += vbCrLf & " HAN_NO  DESC"
        Dim dbConn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim ds As New DataSet
        Dim da As New NpgsqlDataAdapter(sql, dbConn)
        AddTextParameter(da.SelectCommand, "seikyucd", iSEIKYUCD)
        AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
        AddTextParameter(da.SelectCommand, "ninteisho_no", iNINTEISHO_NO)
        da.Fill(ds, "t_seikyum_js_code")
        If ds.Tables(0).Rows.Count > 0 Then
            iKINGK = ds.Tables(0).Rows(0).Item("kingaku")
            Ret = True
        End If
        oKINGK = iKINGK
        Get_t_seikyum_js_code_HOSEI = Ret
    End Function

    ''' <summary>
    ''' Facility-level form of Get_t_seikyum_js_code_HOSEI. It returns kingaku from the
    ''' highest-HAN_NO t_seikyum_ss_code line for the month and SEIKYUCD, or False with 0 when there
    ''' is none. Exceptions are not caught here.
    ''' </summary>
    Function Get_t_seikyum_ss_code_HOSEI(ByVal iKijunDT As Date, ByVal iSHISETSU_NO As String, ByVal iSEIKYUCD As String, ByRef oKINGK As Long) As Boolean
        Dim sql As String = ""
        Dim iKINGK As Integer
        Dim Ret As Boolean = False
        sql += vbCrLf & " SELECT "
        sql += vbCrLf & "       * "
        sql += vbCrLf & " FROM t_seikyum_ss_code "
        sql += vbCrLf & " WHERE "
        sql += vbCrLf & " shikyutaisyo_date  = '" & iKijunDT.ToString("yyyyMM") & "'"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SEIKYUCD           = @seikyucd"
        sql += vbCrLf & " AND "
        sql += vbCrLf & " SHISETSU_NO        = @shisetsu_no"
        sql += vbCrLf & " ORDER BY "
        sql += vbCrLf & " HAN_NO  DESC"
        Dim dbConn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim ds As New DataSet
        Dim da As New NpgsqlDataAdapter(sql, dbConn)
        AddTextParameter(da.SelectCommand, "seikyucd", iSEIKYUCD)
        AddTextParameter(da.SelectCommand, "shisetsu_no", iSHISETSU_NO)
        da.Fill(ds, "t_seikyum_ss_code")
        If ds.Tables(0).Rows.Count > 0 Then
            iKINGK = ds.Tables(0).Rows(0).Item("kingaku")
            Ret = True
        End If
        oKINGK = iKINGK
        Get_t_seikyum_ss_code_HOSEI = Ret
    End Function

    ''' <summary>
    ''' Returns the suryou of one SEIKYUCD line for the facility's confirmed HAN_NO in a month.
    ''' strTaishouYM is bound unchanged and must already be in yyyyMM form. The result is -1 when
    ''' the month has no T_SEIKYUM_S_M row with kakutei_flg '1' or the query fails, 0 when the
    ''' confirmed HAN_NO has no line for that code or the quantity is NULL, and the quantity
    ''' otherwise.
    ''' </summary>
    Function getShokuinKoyohiNinzu(ByVal strShisetsuNo As String, ByVal strTaishouYM As String, ByVal strSeikyuCd As String) As Decimal
        Dim sql As New StringBuilder
        Dim ds As New DataSet
        Dim result As Decimal

        sql.AppendLine(" select ")
        sql.AppendLine("   b.suryou ")
        sql.AppendLine(" from ")
        sql.AppendLine("   ( ")
        ' Mapping 0 to 99 makes HAN_NO 0 outrank every other confirmed value. Confirmed values {0,
        ' 2} give 99, which stands for 0, while {1, 2} give 2. This assumes real HAN_NO values
        ' stay below 99.
        sql.AppendLine("   select c.shisetsu_no, c.shikyutaisyo_date, max(case when c.han_no = 0 then 99 else c.han_no end) han_no ")
        sql.AppendLine("   from t_seikyum_s_m c ")
        sql.AppendLine("   where ")
        sql.AppendLine("     c.shisetsu_no = @shisetsu_no ")
        sql.AppendLine("   and c.shikyutaisyo_date = @ym ")
        sql.AppendLine("   and c.kakutei_flg = '1' ")
        sql.AppendLine("   group by ")
        sql.AppendLine("     c.shisetsu_no, ")
        sql.AppendLine("     c.shikyutaisyo_date ")
        sql.AppendLine("   ) a ")
        sql.AppendLine(" left join ")
        sql.AppendLine("   t_seikyum_ss_code b ")
        sql.AppendLine(" on b.shisetsu_no = a.shisetsu_no ")
        sql.AppendLine(" and b.shikyutaisyo_date = a.shikyutaisyo_date ")
        ' The 99 is mapped back to 0 here so that the join finds the stored HAN_NO.
        sql.AppendLine(" and b.han_no = case when a.han_no = 99 then 0 else a.han_no end ")
        sql.AppendLine(" and b.seikyucd = @seikyucd ")
        sql.AppendLine(" where ")
        sql.AppendLine("     a.shisetsu_no = @shisetsu_no ")
        sql.AppendLine(" and a.shikyutaisyo_date = @ym ")


        Dim adp As NpgsqlDataAdapter
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim command As New NpgsqlCommand
            adp = New NpgsqlDataAdapter(sql.ToString, dbConn)
            AddTextParameter(adp.SelectCommand, "shisetsu_no", strShisetsuNo)
            AddTextParameter(adp.SelectCommand, "ym", strTaishouYM)
            AddTextParameter(adp.SelectCommand, "seikyucd", strSeikyuCd)
            adp.Fill(ds, "tbl")
        Catch ex As Exception
            Call LogClass.OutDebugLog("【市職員雇用費人数設定】" & ex.Message, "")
            Return -1
        End Try

        ' The left join keeps the confirmed row even without a matching code line, so a NULL
        ' suryou here means that no line exists. It maps to 0, while an empty result means no
        ' confirmed row and maps to -1.
        If ds.Tables(0).Rows.Count > 0 Then
            If IsDBNull(ds.Tables(0).Rows(0)(0)) = True Then
                result = 0
            Else
                result = CDec(ds.Tables(0).Rows(0)(0))
            End If
        Else
            result = -1
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns the number of T_SEIKYUM_S_M rows with kakutei_flg '0' for the facility and month. If
    ''' there are none, it returns 0 when the month has any row at all and -1 when it has none. A
    ''' database error also gives -1. strTaishouYM must already be in yyyyMM form.
    ''' </summary>
    Function Check_Mikakutei(ByVal strShisetsuNo As String, ByVal strTaishouYM As String) As Integer
        Dim sql As New StringBuilder
        Dim dt As New DataSet
        Dim resultCount As Integer
        sql.AppendLine(" select ")
        sql.AppendLine("   * ")
        sql.AppendLine(" from ")
        sql.AppendLine("   t_seikyum_s_m ")
        sql.AppendLine(" where ")
        sql.AppendLine("   shisetsu_no = @shisetsu_no AND ")
        sql.AppendLine("   shikyutaisyo_date = @ym AND ")
        sql.AppendLine("   kakutei_flg = '0' ")
        Dim adp As NpgsqlDataAdapter
        Try
            Dim dbConn As New NpgsqlConnection(DBCONNECTION)
            Dim command As New NpgsqlCommand
            adp = New NpgsqlDataAdapter(sql.ToString, dbConn)
            AddTextParameter(adp.SelectCommand, "shisetsu_no", strShisetsuNo)
            AddTextParameter(adp.SelectCommand, "ym", strTaishouYM)
            adp.Fill(dt, "tbl")
        Catch ex As Exception
            Call LogClass.OutDebugLog("【未確定チェック１】" & ex.Message, "")
            Return -1
        End Try
        ' Two rows flagged '0' give 2. Rows flagged only with other values fall through to the
        ' second query.
        If dt.Tables(0).Rows.Count > 0 Then
            resultCount = dt.Tables(0).Rows.Count
        Else

            Dim sql2 As New StringBuilder
            Dim dt2 As New DataSet
            sql2.AppendLine(" select ")
            sql2.AppendLine("   * ")
            sql2.AppendLine(" from ")
            sql2.AppendLine("   t_seikyum_s_m ")
            sql2.AppendLine(" where ")
            sql2.AppendLine("   shisetsu_no = @shisetsu_no AND ")
            sql2.AppendLine("   shikyutaisyo_date = @ym ")

            Dim adp2 As NpgsqlDataAdapter
            Try
                Dim dbConn2 As New NpgsqlConnection(DBCONNECTION)
                Dim command2 As New NpgsqlCommand
                adp2 = New NpgsqlDataAdapter(sql2.ToString, dbConn2)
                AddTextParameter(adp2.SelectCommand, "shisetsu_no", strShisetsuNo)
                AddTextParameter(adp2.SelectCommand, "ym", strTaishouYM)
                ' The second Fill targets the same DataSet and table name. Since the first Fill
                ' left "tbl" empty, the row count below reflects only the second query.
                adp2.Fill(dt, "tbl")
            Catch ex As Exception
                Call LogClass.OutDebugLog("【未確定チェック２】" & ex.Message, "")
                Return -1
            End Try
            If dt.Tables(0).Rows.Count > 0 Then
                resultCount = 0
            Else
                resultCount = -1
            End If
        End If
        Return resultCount
    End Function

    ''' <summary>
    ''' Adds up kingaku for the facility over the months from iStartYM to iEndYM, skipping iKijunYM.
    ''' It covers each SEIKYUCD whose first three characters equal iSEIKYUCD, taking one HAN_NO per
    ''' code and month. An empty result gives 0. On error a message box is shown, the error is
    ''' logged and 0 is returned.
    ''' </summary>
    Function Get_t_seikyum_ss_code_KINGAKU(ByVal iSHISETSU_NO As String, ByVal iSEIKYUCD As String, ByVal iKijunYM As Date, ByVal iStartYM As Date, ByVal iEndYM As Date) As Integer
        Dim kingaku As Long = 0
        Dim sql As New StringBuilder
        sql.AppendLine(" select sum(kingaku) as gokei ")
        sql.AppendLine(" from t_seikyum_ss_code a ")
        sql.AppendLine(" join ")
        ' The latest HAN_NO per code and month is chosen with 0 outranking every other value.
        ' Stored {0, 1} gives 99, which maps back to 0, while {1, 2} gives 2. The join then keeps
        ' only rows at that HAN_NO.
        sql.AppendLine(" ( select shisetsu_no, seikyucd, shikyutaisyo_date, case max(case han_no when 0 then 99 else han_no end) when 99 then 0 else max(case han_no when 0 then 99 else han_no end) end as han_no ")
        sql.AppendLine("   from t_seikyum_ss_code ")
        ' The months are compared as yyyyMM text. Because the width is fixed, text order matches
        ' month order, so the range 202304 to 202306 with iKijunYM 202305 covers April and June.
        sql.AppendLine("   where shikyutaisyo_date >= '" + iStartYM.ToString("yyyyMM") + "' ")
        sql.AppendLine("     and shikyutaisyo_date <= '" + iEndYM.ToString("yyyyMM") + "' ")
        sql.AppendLine("     and shikyutaisyo_date <> '" + iKijunYM.ToString("yyyyMM") + "' ")
        ' Only the first three characters of the stored code are compared. A longer iSEIKYUCD can
        ' therefore never match.
        sql.AppendLine("     and left(seikyucd,3)   = @seikyucd ")
        sql.AppendLine("     and shisetsu_no        = @shisetsu_no ")
        sql.AppendLine("   group by shisetsu_no, seikyucd, shikyutaisyo_date) saishin ")
        sql.AppendLine(" on  a.shisetsu_no = saishin.shisetsu_no ")
        sql.AppendLine(" and a.seikyucd = saishin.seikyucd ")
        sql.AppendLine(" and a.shikyutaisyo_date = saishin.shikyutaisyo_date ")
        sql.AppendLine(" and a.han_no = saishin.han_no ")

        Dim dbConn As New NpgsqlConnection(DBCONNECTION)
        Dim command As New NpgsqlCommand
        Dim dReader As NpgsqlDataReader = Nothing

        Try
            ' A DataReader needs an open connection, unlike the adapter-based functions. That is
            ' why the connection is opened here and closed in Finally.
            dbConn.Open()

            command = New NpgsqlCommand(sql.ToString(), dbConn)
            AddTextParameter(command, "seikyucd", iSEIKYUCD)
            AddTextParameter(command, "shisetsu_no", iSHISETSU_NO)
            dReader = command.ExecuteReader(CommandBehavior.Default)

            If dReader.HasRows() = True Then
                While dReader.Read()
                    ' SUM over no rows is NULL, which reads back as "", so kingaku stays 0. A
                    ' total beyond the Integer range makes CInt throw, which lands in the Catch
                    ' with kingaku still 0.
                    If ((dReader("gokei").ToString()).Trim <> "") Then
                        kingaku = CInt((dReader("gokei").ToString()).Trim())
                    End If
                End While
            End If
        Catch exp As Exception
            MessageBox.Show("エラーが発生しました。" + vbCrLf + exp.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & exp.Message & ":sscodeK", "")
        Finally
            ' The Finally block runs on success and on error. It closes the reader before the
            ' connection, and the Nothing check covers failures that happen before ExecuteReader
            ' returns.
            command.Dispose()
            If dReader IsNot Nothing Then dReader.Close()
            dbConn.Close()
        End Try

        Return kingaku

    End Function

End Module
