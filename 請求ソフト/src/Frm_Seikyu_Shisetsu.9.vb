' Recalculates one row of the dgvJosei grid from the code in its first column and writes the
' result back into that row's unit price, quantity and amount cells (columns 2, 3 and 4). The
' first three digits of the code choose how a value and a count are derived. They come either from
' the caller's amount, quantity or unit price, or from counting and summing usage records in
' PostgreSQL for the current facility, target month and revision. Both are then handed with an
' empty DataTable to メイン処理.CalcSeikyu, whose first result row feeds the grid, the form fields
' strTanka and strSuryo, and the ByRef strKingaku. The method relies on form state set beforehand
' (ndrShisetsuData, strShikyuTaishouYM, lblHan, lblSeikyuSbt.Tag, txtTaishouYM1). Any exception is
' shown in a message box and logged, not rethrown.
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql
Imports System.Data.OleDb


Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main
    ''' <summary>
    ''' intCnt is the grid row index and intSuryo is a Decimal quantity. strKingaku is read as input
    ''' for some codes and, when CalcSeikyu runs, is overwritten with the computed amount.
    ''' intKoushinFlg decides whether the unit price and quantity cells are refreshed from the
    ''' result; for codes 882 to 885 it is forced to 0 when the request type tag is "02".
    ''' </summary>
    Private Sub kasan_set2(ByVal intCnt As Integer, ByVal lngTanka As Long, ByVal intSuryo As Decimal, ByRef strKingaku As String, Optional ByVal intKoushinFlg As Integer = 0)
        ' One connection per call, closed in Finally. cm is created up front so the Finally block
        ' can dispose it even when no branch builds a command. dr starts as Nothing so the Finally
        ' block can test it.
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cm As New NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing

        Try
            cn.Open()

            Dim strKasanShubetsu As String = ""
            Dim strKasanValue As String = ""
            Dim strKasanSuryo As String = ""
            ' Receives the calculation result from CalcSeikyu. Only row 0's KINGAKU, TANKA and
            ' SURYO are read back afterwards.
            Dim dtKasan As New DataTable
            Dim sb As New StringBuilder

            ' Nineteen string columns are defined here, and their order must match the nineteen
            ' values of the fallback row added when CalcSeikyu returns no rows.
            dtKasan.Columns.Add("SHISETSU_NO", Type.GetType("System.String"))
            dtKasan.Columns.Add("NINTEISHO_NO", Type.GetType("System.String"))
            dtKasan.Columns.Add("KYUFUSHUBETSU_CD", Type.GetType("System.String"))
            dtKasan.Columns.Add("SEIKYUCD", Type.GetType("System.String"))
            dtKasan.Columns.Add("BIKOU", Type.GetType("System.String"))
            dtKasan.Columns.Add("TANKA", Type.GetType("System.String"))
            dtKasan.Columns.Add("SURYO", Type.GetType("System.String"))
            dtKasan.Columns.Add("KINGAKU", Type.GetType("System.String"))
            dtKasan.Columns.Add("JOSAN_FLG", Type.GetType("System.String"))
            dtKasan.Columns.Add("NINIKINGAKU_FLG", Type.GetType("System.String"))
            dtKasan.Columns.Add("加減算フラグ", Type.GetType("System.String"))
            dtKasan.Columns.Add("公定価格算定種別", Type.GetType("System.String"))
            dtKasan.Columns.Add("内容", Type.GetType("System.String"))
            dtKasan.Columns.Add("計算用単価", Type.GetType("System.String"))
            dtKasan.Columns.Add("計算用処遇改善単価", Type.GetType("System.String"))
            dtKasan.Columns.Add("計算用加算率", Type.GetType("System.String"))
            dtKasan.Columns.Add("計算用パラメータ1", Type.GetType("System.String"))
            dtKasan.Columns.Add("計算用パラメータ2", Type.GetType("System.String"))
            dtKasan.Columns.Add("保育所変数種別", Type.GetType("System.String"))

            ' The row code carries the kind in its first three characters and a sub-type in
            ' characters four and five; for example "88201" gives kind "882" and sub-type "01". A
            ' code shorter than five characters makes Substring throw, which ends in the Catch
            ' block.
            Dim strShubetsu As String = dgvJosei.Item(0, intCnt).Value.ToString.Substring(3, 2)
            ' Each case sets strKasanValue and strKasanSuryo. A code not listed leaves both empty,
            ' so the check after the Select skips the calculation and the row is left unchanged.
            Select Case dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3)
                ' The caller's amount is passed through CLng, so it must be numeric text; for
                ' example "1200" stays "1200". Non-numeric text throws and ends in the Catch
                ' block.
                Case "850"
                    strKasanValue = CStr(CLng(strKingaku))
                    strKasanSuryo = ""
                ' For these kinds, through 870 and also 881, the quantity itself is passed as the
                ' value in its Decimal text form, and no count is sent.
                Case "852", "853"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "854", "855"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "856", "857"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "858", "859"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "860", "861"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "863"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "864"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "870"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                Case "872"
                    strKasanValue = CStr(CLng(strKingaku))
                    strKasanSuryo = ""
                ' For this kind and the groups down to 934, the unit price is sent as the value
                ' and the quantity as the count. When intKoushinFlg is 0, the unit price cell of
                ' these rows is still refreshed from CalcSeikyu's TANKA near the end.
                Case "873", "918", "919", "920"
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT COUNT(*) ")
                    sb.Append("FROM M_SHISETSUJOHO_DJ ")
                    sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    sb.Append("SHISETSU_TEKIYOU_START = '" & ndrShisetsuData("SHISETSU_TEKIYOU_START").ToString & "' AND ")
                    sb.Append("RINJI_HOIKUSHI_EIYOSHI_KSN = '1'")

                    If DataCount(sb.ToString) = 1 Then
                        strKasanValue = CStr(lngTanka)
                    Else
                        strKasanValue = CStr(lngTanka)
                    End If
                    strKasanSuryo = CStr(intSuryo)
                Case "874", "921"
                    strKasanValue = CStr(lngTanka)
                    strKasanSuryo = CStr(intSuryo)
                Case "875", "922", "923"
                    strKasanValue = CStr(lngTanka)
                    strKasanSuryo = CStr(intSuryo)
                Case "876", "924", "925"
                    strKasanValue = CStr(lngTanka)
                    strKasanSuryo = CStr(intSuryo)
                Case "926", "927"
                    strKasanValue = CStr(lngTanka)
                    strKasanSuryo = CStr(intSuryo)
                Case "928", "929", "930", "931", "932", "933", "934"
                    strKasanValue = CStr(lngTanka)
                    strKasanSuryo = CStr(intSuryo)
                ' The quantity is floored before it is sent; for example 2.7 becomes "2".
                Case "877"
                    strKasanValue = CStr(CLng(strKingaku))
                    strKasanSuryo = CStr(Math.Floor(intSuryo))
                ' Like 850 and 872, only the caller's amount is sent.
                Case "878"
                    strKasanValue = CStr(CLng(strKingaku))
                    strKasanSuryo = ""
                Case "879"
                    strKasanValue = CStr(lngTanka)
                    strKasanSuryo = CStr(intSuryo)
                Case "881"
                    strKasanValue = CStr(intSuryo)
                    strKasanSuryo = ""
                ' Request type "01" takes the count straight from the facility master. Any other
                ' type derives the value, count and time band from the month's usage records.
                Case "882"
                    '条件分岐追加
                    If lblSeikyuSbt.Tag = "01" Then
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT * ")
                        sb.Append("FROM M_SHISETSUJOHO_DJ ")
                        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("SHISETSU_TEKIYOU_START = '" & ndrShisetsuData("SHISETSU_TEKIYOU_START").ToString & "'")

                        cm = New NpgsqlCommand(sb.ToString, cn)
                        dr = cm.ExecuteReader(CommandBehavior.Default)
                        ' If no master row matches, Read returns False and the column access below
                        ' throws, which lands in the Catch block.
                        dr.Read()

                        strKasanValue = CStr(Math.Floor(CDec(0)))
                        strKasanSuryo = dr("ENCHOHOIKU_KSN_ASA").ToString

                        If Not dr Is Nothing Then
                            dr.Close()
                        End If
                    Else
                        Dim intJissekiCnt As Integer = 0

                        ' Counts children whose latest usage record has STD_FLG '1' and a positive
                        ' MAX_ASA_ENCHO. The correlated subquery keeps, per NINTEISHO_NO, only the
                        ' highest HAN_NO not above the revision in lblHan, so earlier revisions of
                        ' the same child are not counted twice. lblHan.Text is inserted unquoted,
                        ' so it must hold a number.
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("A.STD_FLG = '1' AND ")
                        sb.Append("A.MAX_ASA_ENCHO > 0 AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO ")
                        sb.Append(" ) ")

                        ' The number of qualifying children becomes the value sent to CalcSeikyu.
                        strKasanValue = DataCount(sb.ToString)

                        intJissekiCnt = 0

                        ' Same filter, but with SUT_ASA_FLG '1'. One matching child is enough to
                        ' set intJissekiCnt to 1, which picks the first code of each pair below.
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("A.STD_FLG = '1' AND ")
                        sb.Append("A.SUT_ASA_FLG = '1' AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO ")
                        sb.Append(" ) ")

                        If DataCount(sb.ToString) > 0 Then
                            intJissekiCnt = 1
                        End If

                        Dim dblJikanRiyo As Double = 0

                        ' Takes the largest MAX_ASA_ENCHO among the qualifying latest records. It
                        ' is stored in hundredths of an hour, judging by the division by 100
                        ' below.
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT MAX(MAX_ASA_ENCHO) AS MAX_ENCHO_TIME ")
                        sb.Append("FROM ")
                        sb.Append(" ( ")
                        sb.Append("SELECT * ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A ")
                        sb.Append("WHERE ")
                        sb.Append("A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("A.STD_FLG = '1' AND ")
                        sb.Append("A.MAX_ASA_ENCHO > 0 AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append(" ) ")
                        sb.Append("ORDER BY A.NINTEISHO_NO")
                        sb.Append(" ) C")

                        cm = New NpgsqlCommand(sb.ToString, cn)
                        dr = cm.ExecuteReader(CommandBehavior.Default)
                        dr.Read()

                        ' With no qualifying record, the maximum is NULL or 0. The row is zeroed
                        ' and the method exits without calling CalcSeikyu; the reader is still
                        ' open here and is closed by the Finally block, which also runs on Exit
                        ' Sub.
                        If dr("MAX_ENCHO_TIME").ToString = "" Or dr("MAX_ENCHO_TIME").ToString = "0" Then
                            dgvJosei.Item(2, intCnt).Value = 0
                            dgvJosei.Item(3, intCnt).Value = 0
                            dgvJosei.Item(4, intCnt).Value = 0

                            Exit Sub
                        End If

                        ' For example, 150 becomes 1.5. CInt rounds any fractional text first.
                        dblJikanRiyo = CInt(dr("MAX_ENCHO_TIME").ToString) / 100

                        If Not dr Is Nothing Then
                            dr.Close()
                        End If

                        ' When the facility's YOBI_01 is not "1", any time of at least 0.5 gives
                        ' "02" or "03", depending on intJissekiCnt. Below 0.5 the count stays
                        ' empty.
                        If ndrShisetsuData("YOBI_01").ToString <> "1" Then
                            If dblJikanRiyo >= 0.5 Then
                                If intJissekiCnt = 1 Then
                                    strKasanSuryo = "02"
                                Else
                                    strKasanSuryo = "03"
                                End If
                            End If
                        Else
                            ' Exact steps are matched; for example 1.5 with intJissekiCnt 1 gives
                            ' "08", and 3.25 falls into Is >= 3 and gives "14" or "15". A time
                            ' between steps, such as 1.2, or below 0.5, matches no case and leaves
                            ' strKasanSuryo empty.
                            Select Case dblJikanRiyo
                                Case 0.5
                                    If intJissekiCnt = 1 Then
                                        strKasanSuryo = "04"
                                    Else
                                        strKasanSuryo = "05"
                                    End If
                                Case 1
                                    If intJissekiCnt = 1 Then
                                        strKasanSuryo = "06"
                                    Else
                                        strKasanSuryo = "07"
                                    End If
                                Case 1.5
                                    If intJissekiCnt = 1 Then
                                        strKasanSuryo = "08"
                                    Else
                                        strKasanSuryo = "09"
                                    End If
                                Case 2
                                    If intJissekiCnt = 1 Then
                                        strKasanSuryo = "10"
                                    Else
                                        strKasanSuryo = "11"
                                    End If
                                Case 2.5
                                    If intJissekiCnt = 1 Then
                                        strKasanSuryo = "12"
                                    Else
                                        strKasanSuryo = "13"
                                    End If
                                Case Is >= 3
                                    If intJissekiCnt = 1 Then
                                        strKasanSuryo = "14"
                                    Else
                                        strKasanSuryo = "15"
                                    End If
                            End Select
                        End If
                    End If
                ' Mirrors 882, using the ENCHOHOIKU_KSN_YU master column for type "01" and the
                ' MAX_YU_ENCHO and SUT_YU_FLG usage columns otherwise.
                Case "883"
                    '条件分岐追加
                    If lblSeikyuSbt.Tag = "01" Then
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT * ")
                        sb.Append("FROM M_SHISETSUJOHO_DJ ")
                        sb.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("SHISETSU_TEKIYOU_START = '" & ndrShisetsuData("SHISETSU_TEKIYOU_START").ToString & "'")

                        cm = New NpgsqlCommand(sb.ToString, cn)
                        dr = cm.ExecuteReader(CommandBehavior.Default)
                        dr.Read()

                        strKasanValue = CStr(Math.Floor(CDec(0)))
                        strKasanSuryo = dr("ENCHOHOIKU_KSN_YU").ToString

                        If Not dr Is Nothing Then
                            dr.Close()
                        End If
                    Else
                        ' Here the usage filter is A.YOBI_01 = '1' instead of STD_FLG, and the
                        ' same latest-revision-per-child subquery applies.
                        Dim intJissekiCnt As Integer = 0

                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("A.YOBI_01 = '1' AND ")
                        sb.Append("A.MAX_YU_ENCHO > 0 AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO")
                        sb.Append(" ) ")

                        strKasanValue = DataCount(sb.ToString)

                        intJissekiCnt = 0

                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT COUNT(*) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("A.YOBI_01 = '1' AND ")
                        sb.Append("A.SUT_YU_FLG = '1' AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO ")
                        sb.Append(" ) ")

                        If DataCount(sb.ToString) > 0 Then
                            intJissekiCnt = 1
                        End If

                        Dim dblJikanRiyo As Double = 0

                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT MAX(MAX_YU_ENCHO) AS MAX_ENCHO_TIME ")
                        sb.Append("FROM ")
                        sb.Append(" ( ")
                        sb.Append("SELECT * ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A ")
                        sb.Append("WHERE ")
                        sb.Append("A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("A.YOBI_01 = '1' AND ")
                        sb.Append("A.MAX_YU_ENCHO > 0 AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append(" ) ")
                        sb.Append("ORDER BY A.NINTEISHO_NO")
                        sb.Append(" ) C")

                        cm = New NpgsqlCommand(sb.ToString, cn)
                        dr = cm.ExecuteReader(CommandBehavior.Default)
                        dr.Read()

                        ' No qualifying record zeroes the row and exits before CalcSeikyu; the
                        ' Finally block closes the open reader.
                        If dr("MAX_ENCHO_TIME").ToString = "" Or dr("MAX_ENCHO_TIME").ToString = "0" Then
                            dgvJosei.Item(2, intCnt).Value = 0
                            dgvJosei.Item(3, intCnt).Value = 0
                            dgvJosei.Item(4, intCnt).Value = 0

                            Exit Sub
                        End If

                        dblJikanRiyo = CInt(dr("MAX_ENCHO_TIME").ToString) / 100

                        If Not dr Is Nothing Then
                            dr.Close()
                        End If

                        ' Only four steps exist here; for example 100 hundredths gives 1 and "04"
                        ' or "05", and anything at or above 2 gives "08" or "09". Times between
                        ' steps or below 0.5 leave the count empty.
                        Select Case dblJikanRiyo
                            Case 0.5
                                If intJissekiCnt = 1 Then
                                    strKasanSuryo = "02"
                                Else
                                    strKasanSuryo = "03"
                                End If
                            Case 1
                                If intJissekiCnt = 1 Then
                                    strKasanSuryo = "04"
                                Else
                                    strKasanSuryo = "05"
                                End If
                            Case 1.5
                                If intJissekiCnt = 1 Then
                                    strKasanSuryo = "06"
                                Else
                                    strKasanSuryo = "07"
                                End If
                            Case Is >= 2
                                If intJissekiCnt = 1 Then
                                    strKasanSuryo = "08"
                                Else
                                    strKasanSuryo = "09"
                                End If
                        End Select
                    End If
                ' The count is always empty for this kind. Type "01" sends the floored quantity as
                ' the value; other types sum usage records.
                Case "884"
                    strKasanSuryo = ""

                    '条件分岐追加
                    If lblSeikyuSbt.Tag = "01" Then
                        strKasanValue = CStr(Math.Floor(intSuryo))
                    Else
                        ' Sums YOBI_02, cast to numeric, over the latest record per child whose
                        ' child record covers the target month and has HOIKUHITSUYORYO_KBN '01'. A
                        ' NULL end of the applicability range is treated as '999812', so
                        ' open-ended records always match.
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT SUM(CAST(Y.YOBI_02 AS NUMERIC)) AS COUNT ")
                        sb.Append("FROM ")
                        sb.Append("(")
                        sb.Append("SELECT A.SHISETSU_NO,A.SHIKYUTAISYO_DATE,A.NINTEISHO_NO,A.YOBI_02 ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A,M_JIDOUJOHO B ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("'" & strShikyuTaishouYM & "' BETWEEN B.JIDOU_TEKIYOU_START AND COALESCE(B.JIDOU_TEKIYOU_END,'999812') AND ")
                        sb.Append("B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HOIKUHITSUYORYO_KBN = '01' AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ C ")
                        sb.Append("WHERE C.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("C.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("C.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("C.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO")
                        sb.Append(" )) AS Y ")

                        strKasanValue = DataCount(sb.ToString)
                        ' An empty or zero sum zeroes grid columns 2 to 4 and exits without
                        ' calling CalcSeikyu.
                        If strKasanValue = "" Or strKasanValue = "0" Then
                            dgvJosei.Item(2, intCnt).Value = 0
                            dgvJosei.Item(3, intCnt).Value = 0
                            dgvJosei.Item(4, intCnt).Value = 0

                            Exit Sub
                        End If
                        ' The sum is divided by 100 and then by 0.5; for example 150 gives 1.5 /
                        ' 0.5 = 3.
                        strKasanValue = CStr(CDbl(strKasanValue) / 100 / 0.5)
                    End If

                ' Same as 884, except that the YOBI_03 column is summed.
                Case "885"
                    strKasanSuryo = ""

                    '条件分岐追加
                    If lblSeikyuSbt.Tag = "01" Then
                        strKasanValue = CStr(Math.Floor(intSuryo))
                    Else
                        sb = New System.Text.StringBuilder
                        sb.Append("SELECT SUM(CAST(Y.YOBI_03 AS NUMERIC)) AS COUNT ")
                        sb.Append("FROM ")
                        sb.Append("(")
                        sb.Append("SELECT A.SHISETSU_NO,A.SHIKYUTAISYO_DATE,A.NINTEISHO_NO,A.YOBI_03 ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A,M_JIDOUJOHO B ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("'" & strShikyuTaishouYM & "' BETWEEN B.JIDOU_TEKIYOU_START AND COALESCE(B.JIDOU_TEKIYOU_END,'999812') AND ")
                        sb.Append("B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HOIKUHITSUYORYO_KBN = '01' AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ C ")
                        sb.Append("WHERE C.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("C.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("C.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("C.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO")
                        sb.Append(" )) AS Y ")

                        strKasanValue = DataCount(sb.ToString)
                        If strKasanValue = "" Or strKasanValue = "0" Then
                            dgvJosei.Item(2, intCnt).Value = 0
                            dgvJosei.Item(3, intCnt).Value = 0
                            dgvJosei.Item(4, intCnt).Value = 0

                            Exit Sub
                        End If
                        strKasanValue = CStr(CDbl(strKasanValue) / 100 / 0.5)
                    End If

                Case "887"
                    ' Only for facility type "09" is the count the number of distinct staff with
                    ' SYOKUSYU_CD '0907'. To count, both their yobi_06/yobi_07 range and their
                    ' START_DATE/END_DATE range must overlap the target month, with a NULL end
                    ' read as 9998/12/31. Other facility types send an empty count.
                    If ndrShisetsuData("SHISETSU_SBT").ToString = "09" Then
                        sb = New System.Text.StringBuilder
                        sb.Append("select count(*) from ( ")
                        sb.Append(" select ")
                        sb.Append("  distinct shokuin_no ")
                        sb.Append(" from ")
                        sb.Append("  m_shokuinjoho ")
                        sb.Append(" where ")
                        sb.Append("  SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' ")
                        ' The month end is the first day plus one month minus one day; for example
                        ' "202402" gives 2024/02/29. Dates are compared as yyyy/MM/dd text, whose
                        ' sort order matches calendar order.
                        sb.Append("  AND yobi_06 <= '" & CDate(strShikyuTaishouYM.Substring(0, 4) + "/" + strShikyuTaishouYM.Substring(4, 2) + "/01").AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")
                        sb.Append("  AND COALESCE(yobi_07,'9998/12/31') >= '" & "" & strShikyuTaishouYM.Substring(0, 4) + "/" + strShikyuTaishouYM.Substring(4, 2) + "/01' ")
                        sb.Append("AND START_DATE <= '" & CDate(strShikyuTaishouYM.Substring(0, 4) + "/" + strShikyuTaishouYM.Substring(4, 2) + "/01").AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")
                        sb.Append("AND COALESCE(END_DATE,'9998/12/31') >= '" & "" & strShikyuTaishouYM.Substring(0, 4) + "/" + strShikyuTaishouYM.Substring(4, 2) + "/01' ")
                        sb.Append("  AND SYOKUSYU_CD ='0907' ")
                        sb.Append(") ski ")
                        strKasanSuryo = DataCount(sb.ToString)
                    Else
                        strKasanSuryo = ""
                    End If

                    ' Builds 31 per-day subqueries joined by UNION ALL and sums them. Each inner
                    ' query groups by the single facility, so it yields 1 when at least one child
                    ' qualifies on that day and 0 otherwise. The value therefore counts days with
                    ' any qualifying child.
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT SUM(COUNT) AS COUNT FROM (")
                    For i As Integer = 1 To 31
                        sb.Append("SELECT COUNT(*) FROM (SELECT A.SHISETSU_NO ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A,M_JIDOUJOHO X ")
                        sb.Append("WHERE ")
                        ' For facility types "09" and "10", the day's end time text is turned into
                        ' a number from its characters 1–2 and 4–5; for example "16:45" becomes
                        ' 1645, which passes the >= 1631 test. Other types test JISSEKI_HOKA for
                        ' that day against 800.
                        If ndrShisetsuData("SHISETSU_SBT").ToString = "09" Or ndrShisetsuData("SHISETSU_SBT").ToString = "10" Then
                            sb.Append("TO_NUMBER(substr(jisseki_riyou_ed_time_" & i & ", 1, 2) || substr(jisseki_riyou_ed_time_" & i & ", 4, 2), '9999') >= 1631 AND ")
                        Else
                            sb.Append("A.JISSEKI_HOKA_" & i & " >= 800 AND ")
                        End If
                        sb.Append("A.SHISETSU_NO =  '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("'" & strShikyuTaishouYM & "' BETWEEN X.JIDOU_TEKIYOU_START AND COALESCE(X.JIDOU_TEKIYOU_END,'999812') AND ")
                        sb.Append("X.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("X.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("X.ENCHOU_RIYOU_KBN = '1' AND ")
                        sb.Append("A.HAN_NO <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append("( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ B ")
                        sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO ")
                        ' Every day but the last ends with UNION ALL; day 31 closes the outer FROM
                        ' instead, so the loop bounds and this test must change together.
                        If i <> 31 Then
                            sb.Append(") GROUP BY A.SHISETSU_NO ) AS C UNION ALL ")
                        Else
                            sb.Append(") GROUP BY A.SHISETSU_NO ) AS C ) AS D")
                        End If
                    Next

                    strKasanValue = DataCount(sb.ToString)
                ' Sums the morning and evening usage of each day over children with
                ' ENCHOU_RIYOU_KBN '1', using the same latest-revision rule.
                Case "888"
                    strKasanSuryo = "" '一旦処理変数を使うようになっているため。訂正時に未選択になる問題があったため修正
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT SUM(COUNT) AS COUNT FROM (")

                    For i As Integer = 1 To 31

                        ' Under standard SQL, a day where either SUM is NULL adds NULL, and the
                        ' outer SUM skips NULL rows.
                        sb.Append("SELECT (SUM(JISSEKI_ASA_" & i & ")+ SUM(JISSEKI_YUU_" & i & ")) AS COUNT ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ A,M_JIDOUJOHO B ")
                        sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                        sb.Append("A.SHIKYUTAISYO_DATE = '" & strShikyuTaishouYM & "' AND ")
                        sb.Append("'" & strShikyuTaishouYM & "' BETWEEN B.JIDOU_TEKIYOU_START AND COALESCE(B.JIDOU_TEKIYOU_END,'999812') AND ")
                        sb.Append("B.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("B.ENCHOU_RIYOU_KBN = '1' AND ")
                        sb.Append("A.HAN_NO  <= " & lblHan.Text & " AND ")
                        sb.Append("A.HAN_NO = ")
                        sb.Append(" ( ")
                        sb.Append("SELECT MAX(HAN_NO) ")
                        sb.Append("FROM T_SEIKYUM_J_RIYOJ C ")
                        sb.Append("WHERE C.SHISETSU_NO = A.SHISETSU_NO AND ")
                        sb.Append("C.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
                        sb.Append("C.NINTEISHO_NO = A.NINTEISHO_NO AND ")
                        sb.Append("C.HAN_NO  <= " & lblHan.Text & " ")
                        sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ")
                        sb.Append("ORDER BY NINTEISHO_NO")
                        sb.Append(" ) ")
                        If i <> 31 Then
                            sb.Append(" UNION ALL ")
                        Else
                            sb.Append(") AS D")
                        End If
                    Next

                    strKasanValue = DataCount(sb.ToString)
                    ' A nonzero total is scaled the same way as 884; for example 250 gives 250 /
                    ' 100 / 0.5 = 5. An empty or zero total is sent unchanged.
                    If strKasanValue <> "" And strKasanValue <> "0" Then
                        strKasanValue = CStr(CDbl(strKasanValue) / 100 / 0.5)
                    End If
            End Select

            ' The calculation runs only when at least one of value and count was set, which
            ' excludes unlisted codes.
            If strKasanValue <> "" Or strKasanSuryo <> "" Then

                ' The kind passed to CalcSeikyu is the first three characters of the code.
                ' Characters four and five go separately as strShubetsu.
                strKasanShubetsu = dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3)
                ' For 882 to 885 under request type "02", the update flag is cleared before it is
                ' passed on. CalcSeikyu then receives the request type, the first day of the
                ' target month, the facility, revision, the empty table, kind, value, count, flag
                ' and sub-type, plus the two helper lookups for the same month and facility.
                If dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "882" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "883" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "884" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "885" Then
                    If lblSeikyuSbt.Tag = "02" Then
                        intKoushinFlg = 0
                    End If
                End If
                メイン処理.CalcSeikyu(CInt(lblSeikyuSbt.Tag), CDate(Format(CDate(txtTaishouYM1.Text), "yyyy/MM")), ndrShisetsuData("SHISETSU_NO").ToString, "", lblHan.Text, dtKasan,
                           strKasanShubetsu, strKasanValue, strKasanSuryo, CStr(intKoushinFlg), strShubetsu, 0,
                           Get_DoyoHeishoNissuKbn(CDate(txtTaishouYM1.Text), ndrShisetsuData("SHISETSU_NO").ToString), "", "",
                           GetChiikiKatsudoJippi(CDate(txtTaishouYM1.Text), ndrShisetsuData("SHISETSU_NO").ToString))

                ' If CalcSeikyu adds no row, a fallback row with "0" unit price, quantity and
                ' amount is inserted so the Rows(0) reads below cannot fail.
                If dtKasan.Rows.Count <= 0 Then
                    dtKasan.Rows.Add("", "", "", "", "", "0", "0", "0", "0", "1", "1", "", "基本", "0", "0", "0", "0", "0", "")
                End If

                ' The computed amount always goes to column 4 and back to the caller through
                ' strKingaku.
                dgvJosei.Item(4, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("KINGAKU"))
                strKingaku = KinGakuChk(dtKasan.Rows(0).Item("KINGAKU"))
                ' For 882 to 885, type "01" refreshes the unit price and quantity only when the
                ' update flag is 1.
                If dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "882" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "883" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "884" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "885" Then
                    If lblSeikyuSbt.Tag = "01" Then
                        If intKoushinFlg = 1 Then
                            dgvJosei.Item(2, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                            strTanka = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                            dgvJosei.Item(3, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("SURYO"))
                            strSuryo = KinGakuChk(dtKasan.Rows(0).Item("SURYO"))
                        End If
                    Else
                        ' For other request types, the amount is shown as the unit price with
                        ' quantity 1, so price times quantity still equals the amount.
                        dgvJosei.Item(2, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("KINGAKU"))
                        dgvJosei.Item(3, intCnt).Value = 1
                    End If
                ElseIf intKoushinFlg = 1 Then
                    dgvJosei.Item(2, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                    strTanka = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                    dgvJosei.Item(3, intCnt).Value = CDbl(dtKasan.Rows(0).Item("SURYO"))
                    strSuryo = CStr(CDbl(dtKasan.Rows(0).Item("SURYO")))
                Else
                    ' Without the update flag, these kinds still get the unit price refreshed,
                    ' because the unit price was sent into the calculation as the value.
                    If dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "873" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "874" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "875" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "876" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "918" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "919" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "920" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "921" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "922" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "923" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "924" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "925" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "926" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "927" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "928" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "929" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "930" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "931" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "932" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "933" _
                        Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "934" Then
                        dgvJosei.Item(2, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                        strTanka = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                    End If
                End If
                ' Runs after the branches above, so for 884 and 885 the unit price and quantity
                ' always come from the result. This replaces the amount-and-1 pair written for
                ' non-"01" types.
                If dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "884" Or dgvJosei.Item(0, intCnt).Value.ToString.Substring(0, 3) = "885" Then
                    dgvJosei.Item(2, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                    strTanka = KinGakuChk(dtKasan.Rows(0).Item("TANKA"))
                    dgvJosei.Item(3, intCnt).Value = KinGakuChk(dtKasan.Rows(0).Item("SURYO"))
                    strSuryo = KinGakuChk(dtKasan.Rows(0).Item("SURYO"))
                End If
            End If

        Catch ex As Exception
            ' The exception is not rethrown. The grid row and strKingaku keep whatever was written
            ' before the failure.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
        Finally

            ' Runs on every exit, including the Exit Sub paths that leave the reader open, so that
            ' reader and the connection are closed.
            cm.Dispose()
            If Not dr Is Nothing Then
                dr.Close()
            End If
            cn.Close()

        End Try
    End Sub

End Class
