Option Explicit On

Imports System.IO
Imports System.Text
Imports Npgsql
Imports System.ComponentModel
Imports Ionic.Zip
Imports System.Globalization
Imports System.Collections.Generic

Partial Public Class Frm_CSV_Output
    Inherits Frm_Base_Main

#Region "時間型有り請求データCSV出力処理"
    ''' <summary>
    ''' Runs on the BackgroundWorker thread and builds one billing file per facility from the rows
    ''' in dgvDataKakunin. It first writes the next version number into each grid row. It then
    ''' groups the grid into month, version and facility entries and into distinct facility numbers.
    ''' For each facility it makes two passes over the entries: the first sums amounts for record 1,
    ''' and the second writes records 2 to 7 per month and, on the last entry, records 8, 9, A and
    ''' B. The records are sorted by key, written as a Shift-JIS CSV, zipped, and the CSV is
    ''' deleted.
    ''' </summary>
    Private Sub bgwBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwBackgroundWorker.DoWork

        'デフォルト以外に変換する場合があるのでカルチャを再度指定（デフォルトはja-JP）
        Dim dtmCultuerInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.GetCultureInfo("ja-JP")
        ' Set on this worker thread so that Format with "yyyyMM" and CDate on "yyyy/MM/dd" text
        ' below always run under ja-JP.
        System.Threading.Thread.CurrentThread.CurrentCulture = dtmCultuerInfo
        ' Both the formatting culture and the UI culture are replaced on the current thread only,
        ' which here is the worker thread. The form's own thread keeps its settings, so the grid
        ' display is not affected by these two assignments.
        System.Threading.Thread.CurrentThread.CurrentUICulture = dtmCultuerInfo

        ' Holds the part of the CSV path that is appended to strPath. It starts with a backslash
        ' because strPath is joined to it without a separator. It is rebuilt for each facility
        ' before any of that facility's records are produced.
        Dim strCsvFileNm As String = Nothing
        ' Working buffer for one CSV record at a time. A finished record is trimmed, stored in
        ' dtCsv with its sort key, and then cleared. After a facility's entries are done, the same
        ' builder receives the sorted rows, and its text is what the StreamWriter writes to disk.
        Dim sbCsv As New StringBuilder '--- STRING宣言
        ' Collects the leading fields of record 7 while the basic rows of a month are read. The
        ' calendar step later tests whether it holds any text, and that test decides whether
        ' record 7 is produced for that month at all.
        Dim sbCsvProcess As New StringBuilder

        ' strShikyuArray rows hold the yyyyMM month, the version, the facility number and a flag,
        ' one column per distinct combination. strSeikyuArray uses only row 2, for the facility
        ' number.
        Dim strShikyuArray As String(,) = New String(3, 0) {}
        Dim strSeikyuArray As String(,) = New String(3, 0) {}
        ' Match flag for the two de-duplication loops. It is 0 when the current grid row was not
        ' found among the collected entries and so must be added, and 1 when a match was found. It
        ' goes back to 0 after each grid row, so one match does not suppress the rows that follow.
        Dim chkflg As Integer = 0
        ' Next free entry index in strShikyuArray. It starts at 1 because entry 0 is filled from
        ' grid row 0 before the loop, so the first new combination found lands at index 1.
        Dim cntK As Integer = 1
        ' One connection is shared by the queries of the facility loop. On the normal path, each
        ' Open below is followed by a Close before the next Open, because opening an
        ' NpgsqlConnection that is already open throws.
        Dim dbconn As New NpgsqlConnection(DBCONNECTION)
        Dim sql As New StringBuilder
        ' Created up front so that the Finally blocks calling cmd.Dispose have an object to
        ' dispose even when an exception occurs before any query has been built.
        Dim cmd As NpgsqlCommand = New NpgsqlCommand()
        ' Starts as Nothing so the cleanup code can test it before calling Close. It is reassigned
        ' by each ExecuteReader call below and is shared by every query step.
        Dim dr As NpgsqlDataReader = Nothing

        ' intSQL_han_k and intSQL_han_s hold one past the stored maximum version in the facility
        ' table and in the child table. intSQL_han holds the larger of the two.
        Dim intSQL_han_k As Integer
        Dim intSQL_han_s As Integer
        Dim intSQL_han As Integer
        ' Sort key of the record being built. It is emptied before each record and then extended
        ' with the facility number, a month part, a record type character and padded IDs. The text
        ' order of these keys is the record order in the file.
        Dim strUnique As String = ""
        ' Holds one row per CSV record with its sort key. It collects a whole facility's records
        ' before they are sorted and written.
        Dim dtCsv As New DataTable '並び替え用仮想テーブル

        ' Both columns are strings, so the DataView sort compares keys as text. The fixed-width
        ' parts of each key are what make text order follow month order and numeric order.
        dtCsv.Columns.Add("ソートキー", System.Type.GetType("System.String"))
        dtCsv.Columns.Add("CSVレコード", System.Type.GetType("System.String"))

        '伝送開始前に排他フラグを使用し、最新の版情報をセットする
        For intcnt As Integer = 0 To dgvDataKakunin.RowCount - 1

            ' The next version is one past the larger maximum of the two tables; maxima of 3 and 5
            ' give 6. It is written into the grid before any file is built.
            intSQL_han_k = Max_Han_No("T_SEIKYUM_S_M", dgvDataKakunin(1, intcnt).Value, dgvDataKakunin(8, intcnt).Value)
            intSQL_han_k += 1
            intSQL_han_s = Max_Han_No("T_SEIKYUM_J_M", dgvDataKakunin(1, intcnt).Value, dgvDataKakunin(8, intcnt).Value)
            intSQL_han_s += 1

            If intSQL_han_k > intSQL_han_s Then
                intSQL_han = intSQL_han_k
            Else
                intSQL_han = intSQL_han_s
            End If
            ' NEXTHAN_K_NO is the grid column that receives the computed next version. Grid rows
            ' that share a month and facility get the same value, because the same two table
            ' maxima are read for them.
            dgvDataKakunin(NEXTHAN_K_NO, intcnt).Value = intSQL_han
        Next

        'フォルダがなければ作成
        If Directory.Exists(strPath) = False Then
            ' MkDir creates the folder named by strPath. The existence test above keeps it from
            ' being called for a folder that is already there.
            MkDir(strPath)
        End If

        ' File.Delete does not throw for a missing file, but it does for a missing folder, so the
        ' folder is created first.
        File.Delete(strPath & "\" & RESULTFILENM)


        ' Entry 0 is seeded from grid row 0, so the grid must hold at least one row.
        strShikyuArray(0, 0) = Format(CDate(dgvDataKakunin(1, 0).Value), "yyyyMM")
        ' The version is kept as text, so later comparisons with grid values are string
        ' comparisons. CInt turns it back into a number only where a query parameter needs an
        ' integer.
        strShikyuArray(1, 0) = dgvDataKakunin(3, 0).Value
        strShikyuArray(2, 0) = dgvDataKakunin(8, 0).Value
        ' The flag is stored as the text "0". Where it is later tested against the number 1, VB
        ' converts the text to a number for the comparison, so "0" does not match.
        strShikyuArray(3, 0) = CStr(0)

        ' Collects each distinct combination of month, version and facility from the grid. Column
        ' 1 gives the month, column 3 the version, and column 8 the facility number; rows
        ' repeating a known combination are skipped.
        For cntA As Integer = 1 To dgvDataKakunin.RowCount - 1

            ' GetLength(1) is the current number of entries, which grows as ReDim Preserve adds
            ' columns. Combinations added earlier in the outer loop are therefore part of the
            ' search for later grid rows.
            For cntB As Integer = 0 To strShikyuArray.GetLength(1) - 1

                ' And evaluates all three parts, so CDate runs on the grid date in every
                ' comparison. A grid value in column 1 that is not a date throws here, outside any
                ' Try, and the exception leaves DoWork.
                If strShikyuArray(0, cntB) = Format(CDate(dgvDataKakunin(1, cntA).Value), "yyyyMM") _
                    And strShikyuArray(1, cntB) = dgvDataKakunin(3, cntA).Value _
                    And strShikyuArray(2, cntB) = dgvDataKakunin(8, cntA).Value Then
                    chkflg = 1
                    Exit For
                End If
            Next

            If chkflg = 0 Then
                ' ReDim Preserve can only enlarge the last dimension of an array, which is why
                ' entries are stored as columns and the four fields as rows. Each call copies the
                ' array into a new one that is one column wider.
                ReDim Preserve strShikyuArray(3, cntK)
                strShikyuArray(0, cntK) = Format(CDate(dgvDataKakunin(1, cntA).Value), "yyyyMM")
                strShikyuArray(1, cntK) = dgvDataKakunin(3, cntA).Value
                strShikyuArray(2, cntK) = dgvDataKakunin(8, cntA).Value
                strShikyuArray(3, cntK) = CStr(0)
                ' Moves to the next free column so the following new combination does not
                ' overwrite this one.
                cntK = cntK + 1
            End If

            ' Reset for the next grid row.
            chkflg = 0
        Next

        ' Restarting at 0 lets the first ReDim below fill the empty slot 0 of strSeikyuArray.
        cntK = 0

        ' Collects the distinct facility numbers. Each one gets its own CSV and zip; rows 0 and 1
        ' stay empty.
        For cntA As Integer = 0 To dgvDataKakunin.RowCount - 1

            ' The search starts against the single slot created with the array, whose facility
            ' cell is still Nothing until the first facility number is stored there.
            For cntB As Integer = 0 To strSeikyuArray.GetLength(1) - 1

                If dgvDataKakunin(8, cntA).Value = strSeikyuArray(2, cntB) Then
                    chkflg = 1
                    Exit For
                End If
            Next

            If chkflg = 0 Then
                ' With cntK at 0, the first ReDim keeps the array at one column, so slot 0 is
                ' filled instead of a second slot being added. Later calls grow the array by one
                ' column each.
                ReDim Preserve strSeikyuArray(3, cntK)
                strSeikyuArray(0, cntK) = ""
                strSeikyuArray(1, cntK) = ""
                strSeikyuArray(2, cntK) = dgvDataKakunin(8, cntA).Value
                strSeikyuArray(3, cntK) = CStr(0)
                cntK = cntK + 1
            End If

            chkflg = 0
        Next

        ' One iteration per distinct facility. Each iteration can produce one CSV and one zip,
        ' named from that facility's first and last month among the entries.
        For cntS As Integer = 0 To strSeikyuArray.GetLength(1) - 1

            ' A slot still Nothing has no facility and produces no file.
            If strSeikyuArray(2, cntS) Is Nothing = True Then
                Continue For
            End If

            ' Reset for each facility so that staff rows found for an earlier facility do not
            ' enable B records for this one.
            Dim intNen As Integer = 0
            ' "999999" and "" are start values that any yyyyMM text replaces. Fixed-width yyyyMM
            ' text compares in month order.
            Dim strFromShikyuYmd As String = "999999"
            Dim strToShikyuYmd As String = ""

            ' Scans every entry, but only entries carrying this facility's number update the
            ' range, so the file name covers just this facility's months.
            For cntA0 As Integer = 0 To strShikyuArray.GetLength(1) - 1

                If strSeikyuArray(2, cntS) = strShikyuArray(2, cntA0) Then
                    If strFromShikyuYmd > strShikyuArray(0, cntA0) Then
                        strFromShikyuYmd = strShikyuArray(0, cntA0)
                    End If
                    If strToShikyuYmd < strShikyuArray(0, cntA0) Then
                        strToShikyuYmd = strShikyuArray(0, cntA0)
                    End If
                End If
            Next

            ' For facility F and billing month 202505, a single month gives
            ' "\F_202505(202504).csv", and several months give "\F_202505(202503-202504).csv". The
            ' first month part is the billing month from txtSeikyuYMD2.
            If strFromShikyuYmd = strToShikyuYmd Then
                ' From and To are equal when the facility has a single month in the grid, even if
                ' that month appears there in several versions.
                strCsvFileNm = "\" & strSeikyuArray(2, cntS) & "_" & Format(txtSeikyuYMD2.Value, "yyyyMM") & "(" & strFromShikyuYmd & ").csv" '---CSVファイル名の生成
            Else
                strCsvFileNm = "\" & strSeikyuArray(2, cntS) & "_" & Format(txtSeikyuYMD2.Value, "yyyyMM") & "(" & strFromShikyuYmd & "-" & strToShikyuYmd & ").csv" '---CSVファイル名の生成
            End If

            ' Counters for record 8, one per record kind: basic rows (2), child detail (3), child
            ' code rows (4), facility code rows (5), time-type rows read (6) and calendar records
            ' (7). They are declared inside the facility loop, so each file reports only its own
            ' records.
            Dim intResult_B As Integer = 0
            Dim intResult_J As Integer = 0
            Dim intResult_Js As Integer = 0
            Dim intResult_S As Integer = 0
            Dim intResult_Ss As Integer = 0
            Dim intResult_I As Integer = 0

            ' The _Jido totals sum every month of this facility during the first pass and are used
            ' only in record 1. The _Shisetsu totals of the second pass are reset each month for
            ' record 2.
            Dim longSonotaKyufuhi_Jido As Long = 0
            Dim longSonotaJoseikin_Jido As Long = 0
            Dim longSonotaGoukei_Jido As Long = 0
            Dim longSonotaKyufuhi_Shisetsu As Long = 0
            Dim longSonotaJoseikin_Shisetsu As Long = 0
            Dim longSonotaGoukei_Shisetsu As Long = 0
            Dim longSonota_Other_Jido As Long = 0
            Dim longSonota_Other_Shisetsu As Long = 0
            ' Billing type text taken from the last row read by the child query and by the
            ' facility query. Both are emptied at the start of each entry, so a month with no rows
            ' does not inherit the previous month's type.
            Dim strSeikyuSbt_Jido As String = ""
            Dim strSeikyuSbt_Shisetsu As String = ""

            ' Month and facility of the entry being processed. They become the two base parameters
            ' of both the child queries and the facility queries.
            Dim strSQL_shikyutaisyo_date_J As String = Nothing
            Dim strSQL_shisetsu_no_S As String = Nothing
            ' strSQL_j and strSQL_k are WHERE fragments built for each entry. The child fragment
            ' lists certificate, version and history triples from the grid. The facility fragment
            ' lists the versions of the month and ends with AND, so RIREKI_NO can follow directly.
            Dim strSQL_j As String = Nothing
            Dim strSQL_k As String = Nothing
            ' Parameter maps that match the two fragments. Keys carry an index suffix, so one
            ' month can contribute several version or certificate parameters without clashing
            ' names.
            Dim prmSQL_j As New Dictionary(Of String, Object)
            Dim prmSQL_k As New Dictionary(Of String, Object)

            ' First pass: it walks every entry, including entries of other facilities, and adds
            ' the file's amounts into the _Jido totals before any record is written. Record 1 is
            ' produced on the first entry of the second pass, so its totals must already be
            ' complete by then.
            For cntC0 As Integer = 0 To strShikyuArray.GetLength(1) - 1

                ' An entry whose flag reads as 1 is skipped. The flag is compared as a number, so
                ' the text "0" stored for entries lets them through.
                If strShikyuArray(3, cntC0) = 1 Then
                    Continue For
                End If

                '------------------判定------------------
                intSQL_han_k = Max_Han_No("T_SEIKYUM_S_M", strShikyuArray(0, cntC0), strShikyuArray(2, cntC0))
                intSQL_han_k += 1

                intSQL_han_s = Max_Han_No("T_SEIKYUM_J_M", strShikyuArray(0, cntC0), strShikyuArray(2, cntC0))
                intSQL_han_s += 1

                If intSQL_han_k > intSQL_han_s Then
                    intSQL_han = intSQL_han_k
                Else
                    intSQL_han = intSQL_han_s
                End If

                ' Resetting to Nothing makes the following += start from empty text, because VB
                ' treats a Nothing string as empty when concatenating.
                strSQL_k = Nothing
                strSQL_j = Nothing
                strSQL_shikyutaisyo_date_J = Nothing
                strSQL_shisetsu_no_S = Nothing

                strSQL_shikyutaisyo_date_J = strShikyuArray(0, cntC0)
                strSQL_shisetsu_no_S = strShikyuArray(2, cntC0)
                ' Marks this entry with the text "0". Entries matched by the version loop below
                ' receive the same value.
                strShikyuArray(3, cntC0) = CStr(0)  '--処理済みフラグ

                ' Clear is needed because Dictionary.Add throws on a key that is already present,
                ' and both maps are reused for every entry.
                prmSQL_k.Clear()
                prmSQL_k.Add("shisetsu_no", strSQL_shisetsu_no_S)
                prmSQL_k.Add("shikyutaisyo_date", strSQL_shikyutaisyo_date_J)
                prmSQL_j.Clear()
                prmSQL_j.Add("shisetsu_no", strSQL_shisetsu_no_S)
                prmSQL_j.Add("shikyutaisyo_date", strSQL_shikyutaisyo_date_J)

                strSQL_k += " ( "

                ' HAN_NO conditions are collected only when the month belongs to the facility
                ' whose file is being built. Otherwise the clause stays empty, and the facility
                ' queries below are skipped by the same facility test.
                If strSeikyuArray(2, cntS) = strSQL_shisetsu_no_S Then

                    ' Each entry with the same month and facility adds one version condition. A
                    ' month held in two versions, say entries 2 and 5, gives "HAN_NO = @k_han_no_2
                    ' OR HAN_NO = @k_han_no_5" inside the parentheses.
                    For cntC1 As Integer = 0 To strShikyuArray.GetLength(1) - 1

                        If strSQL_shikyutaisyo_date_J = strShikyuArray(0, cntC1) And strSQL_shisetsu_no_S = strShikyuArray(2, cntC1) Then
                            ' The array index in the parameter name keeps several HAN_NO values of
                            ' one month distinct, for example @k_han_no_0 and @k_han_no_3.
                            strSQL_k += " HAN_NO = @k_han_no_" & cntC1 & " OR "
                            ' CInt converts the version text. Text that is not a whole number
                            ' throws here, and this part of the pass has no Try around it.
                            prmSQL_k.Add("k_han_no_" & cntC1, CInt(strShikyuArray(1, cntC1)))
                            strShikyuArray(3, cntC1) = CStr(0)
                        End If
                    Next
                End If

                ' Drops the "OR " left after the last condition. If nothing matched, the text is
                ' only " ( ", the cut leaves an empty string, and the If below adds nothing. The
                ' facility queries then filter on RIREKI_NO with no HAN_NO condition. With one
                ' match, " (  HAN_NO = @k_han_no_0 OR " becomes " (  HAN_NO = @k_han_no_0 " and
                ' then gets ") AND ".
                strSQL_k = strSQL_k.Substring(0, strSQL_k.Length - 3)

                ' An empty fragment means no version condition. When there is one, the closing
                ' parenthesis and AND let the query append the RIREKI_NO test directly after it.
                If strSQL_k <> "" Then
                    strSQL_k += ") AND "
                End If

                strSQL_j += " ( "

                ' Only grid rows whose column 4 equals JIDOU_NM, in this entry's month and
                ' facility, contribute a triple. Facility rows of the grid play no part in the
                ' child fragment.
                For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                    If Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strSQL_shikyutaisyo_date_J _
                        And dgvDataKakunin(8, cntC1).Value = strSQL_shisetsu_no_S _
                        And dgvDataKakunin(4, cntC1).Value = JIDOU_NM Then
                        ' Each child grid row adds one (certificate, version, history) triple,
                        ' taken from grid columns 5, 3 and RIREKICD_K_NO. The grid row index in
                        ' the names keeps the parameters unique.
                        strSQL_j = strSQL_j & " (NINTEISHO_NO = @j_ninteisho_no_" & cntC1 & " AND "
                        strSQL_j = strSQL_j & " HAN_NO = @j_han_no_" & cntC1 & " AND "
                        strSQL_j = strSQL_j & " RIREKI_NO = @j_rireki_no_" & cntC1 & ") OR "
                        prmSQL_j.Add("j_ninteisho_no_" & cntC1, Convert.ToString(dgvDataKakunin(5, cntC1).Value))
                        prmSQL_j.Add("j_han_no_" & cntC1, CInt(dgvDataKakunin(3, cntC1).Value))
                        prmSQL_j.Add("j_rireki_no_" & cntC1, CInt(dgvDataKakunin(RIREKICD_K_NO, cntC1).Value))
                    End If
                Next

                ' Cuts the "OR " after the last triple, and ") " is always appended, so the clause
                ' is only valid when at least one child row matched. Every query that uses
                ' strSQL_j sits behind the same month, facility and JIDOU_NM test as the loop
                ' above, so it runs only when the clause is non-empty.
                strSQL_j = strSQL_j.Substring(0, strSQL_j.Length - 3)

                strSQL_j += ") "

                strSeikyuSbt_Shisetsu = ""
                strSeikyuSbt_Jido = ""

                ' Opened once per month and closed after both sums. Every query of this month
                ' shares the connection.
                dbconn.Open()

                ' Finds the first child grid row of this month and facility. Its only role is to
                ' decide whether the child query runs, since the query parameters were already
                ' collected.
                For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                    ' AndAlso stops at the facility test, so for entries of other facilities the
                    ' grid date is not converted. The three inner tests use And and are all
                    ' evaluated.
                    If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                        AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                        And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                        And dgvDataKakunin(4, cntC1).Value = JIDOU_NM) Then

                        '障害児のみ
                        sql = New StringBuilder
                        ' Selects the month's child rows, restricted by the triple fragment. In
                        ' this pass only the three amount columns and SEIKYU_SBT are read from
                        ' them.
                        sql.Append("SELECT ")
                        sql.Append("*")
                        sql.Append("FROM T_SEIKYUM_J_M ")
                        sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                        sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                        ' strSQL_j ends with a closing parenthesis and a space, so the ORDER BY
                        ' text can follow it directly.
                        sql.Append(strSQL_j)
                        sql.Append("ORDER BY CLASS_KBN,NINTEI_KBN,JIDOU_KANA_NAME,NINTEISHO_NO ")

                        ' A new command is created for each query. The earlier command was
                        ' disposed once its reader had finished.
                        cmd = New NpgsqlCommand(sql.ToString, dbconn)
                        AddSqlParameters(cmd, prmSQL_j)
                        ' This reader must be closed before the next ExecuteReader on dbconn,
                        ' because the connection serves one open reader at a time.
                        dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                        While dr.Read

                            ' Val reads the leading number and gives 0 for an empty or NULL
                            ' column, so a missing amount adds nothing.
                            longSonotaKyufuhi_Jido += Val(dr("SAGAKU_KYUFUHI_JIDOU").ToString.Trim)
                            longSonotaJoseikin_Jido += Val(dr("SAGAKU_JOSEIGAKU_JIDOU").ToString.Trim)
                            longSonotaGoukei_Jido += Val(dr("SAGAKU_GOUKEIGAKU_JIDOU").ToString.Trim)
                            ' The billing type of the last row read is kept.
                            strSeikyuSbt_Jido = dr("SEIKYU_SBT").ToString

                        End While

                        cmd.Dispose()
                        dr.Close()

                        ' One query covers all children of the month through strSQL_j, so only the
                        ' first matching grid row is needed.
                        Exit For

                    End If
                Next

                ' Runs the facility query once per month, triggered by the first grid row of the
                ' month whose column 4 equals SHISETSU_NM.
                For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                    If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                        AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                        And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                        And dgvDataKakunin(4, cntC1).Value = SHISETSU_NM) Then

                        '施設のみ
                        sql = New StringBuilder
                        sql.Append("SELECT ")
                        sql.Append(" * ")
                        sql.Append("FROM T_SEIKYUM_S_M ")
                        sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                        sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                        sql.Append(strSQL_k.ToString)
                        ' The version fragment ends with AND, so the history condition completes
                        ' the WHERE clause. With an empty fragment the query filters on facility,
                        ' month and history only.
                        sql.Append("RIREKI_NO = @rireki_no ")

                        cmd = New NpgsqlCommand(sql.ToString, dbconn)
                        AddSqlParameters(cmd, prmSQL_k)
                        ' RIREKI_NO comes from the first facility row of that month in the grid.
                        cmd.Parameters.AddWithValue("rireki_no", CInt(dgvDataKakunin(RIREKICD_K_NO, cntC1).Value))
                        dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                        While dr.Read

                            ' Facility-side amounts are added into the same _Jido totals, so
                            ' record 1 carries child and facility amounts together.
                            longSonotaKyufuhi_Jido += Val(dr("YOBI_01").ToString.Trim)
                            longSonotaJoseikin_Jido += Val(dr("YOBI_02").ToString.Trim)
                            longSonotaGoukei_Jido += Val(dr("sagaku_goukeigaku_sisetsu").ToString.Trim)
                            longSonota_Other_Jido += Val(dr("sagaku_sonotagaku_sisetsu").ToString.Trim)
                            strSeikyuSbt_Shisetsu = dr("SEIKYU_SBT").ToString

                        End While

                        cmd.Dispose()
                        dr.Close()

                        Exit For

                    End If
                Next

                ' Closed before the next entry opens it again. An exception earlier in this pass
                ' is not caught here and propagates out of DoWork.
                dbconn.Close()
            Next

            ' Second pass: rebuilds the same clauses for each month and writes all of that month's
            ' records.
            For cntC0 As Integer = 0 To strShikyuArray.GetLength(1) - 1

                If strShikyuArray(3, cntC0) = 1 Then
                    Continue For
                End If

                '------------------判定------------------
                intSQL_han_k = Max_Han_No("T_SEIKYUM_S_M", strShikyuArray(0, cntC0), strShikyuArray(2, cntC0))
                intSQL_han_k += 1

                intSQL_han_s = Max_Han_No("T_SEIKYUM_J_M", strShikyuArray(0, cntC0), strShikyuArray(2, cntC0))
                intSQL_han_s += 1

                If intSQL_han_k > intSQL_han_s Then
                    intSQL_han = intSQL_han_k
                Else
                    intSQL_han = intSQL_han_s
                End If

                strSQL_k = Nothing
                strSQL_j = Nothing
                strSQL_shikyutaisyo_date_J = Nothing
                strSQL_shisetsu_no_S = Nothing

                strSQL_shikyutaisyo_date_J = strShikyuArray(0, cntC0)
                strSQL_shisetsu_no_S = strShikyuArray(2, cntC0)
                strShikyuArray(3, cntC0) = CStr(0)  '--処理済みフラグ

                prmSQL_k.Clear()
                prmSQL_k.Add("shisetsu_no", strSQL_shisetsu_no_S)
                prmSQL_k.Add("shikyutaisyo_date", strSQL_shikyutaisyo_date_J)
                prmSQL_j.Clear()
                prmSQL_j.Add("shisetsu_no", strSQL_shisetsu_no_S)
                prmSQL_j.Add("shikyutaisyo_date", strSQL_shikyutaisyo_date_J)

                ' The fragments and maps are rebuilt from scratch with the same rules as in the
                ' first pass, so both passes query the same rows for a given entry.
                strSQL_k += " ( "

                If strSeikyuArray(2, cntS) = strSQL_shisetsu_no_S Then

                    For cntC1 As Integer = 0 To strShikyuArray.GetLength(1) - 1

                        If strSQL_shikyutaisyo_date_J = strShikyuArray(0, cntC1) And strSQL_shisetsu_no_S = strShikyuArray(2, cntC1) Then
                            strSQL_k += " HAN_NO = @k_han_no_" & cntC1 & " OR "
                            prmSQL_k.Add("k_han_no_" & cntC1, CInt(strShikyuArray(1, cntC1)))
                            strShikyuArray(3, cntC1) = CStr(0)
                        End If
                    Next
                End If

                strSQL_k = strSQL_k.Substring(0, strSQL_k.Length - 3)

                If strSQL_k <> "" Then
                    strSQL_k += ") AND "
                End If

                strSQL_j += " ( "

                For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                    If Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strSQL_shikyutaisyo_date_J _
                        And dgvDataKakunin(8, cntC1).Value = strSQL_shisetsu_no_S _
                        And dgvDataKakunin(4, cntC1).Value = JIDOU_NM Then
                        strSQL_j = strSQL_j & " (NINTEISHO_NO = @j_ninteisho_no_" & cntC1 & " AND "
                        strSQL_j = strSQL_j & " HAN_NO = @j_han_no_" & cntC1 & " AND "
                        strSQL_j = strSQL_j & " RIREKI_NO = @j_rireki_no_" & cntC1 & ") OR "
                        prmSQL_j.Add("j_ninteisho_no_" & cntC1, Convert.ToString(dgvDataKakunin(5, cntC1).Value))
                        prmSQL_j.Add("j_han_no_" & cntC1, CInt(dgvDataKakunin(3, cntC1).Value))
                        prmSQL_j.Add("j_rireki_no_" & cntC1, CInt(dgvDataKakunin(RIREKICD_K_NO, cntC1).Value))
                    End If
                Next

                strSQL_j = strSQL_j.Substring(0, strSQL_j.Length - 3)

                strSQL_j += ") "

                ' Reset per month so record 2 shows only this month's amounts.
                longSonotaKyufuhi_Shisetsu = 0
                longSonotaJoseikin_Shisetsu = 0
                longSonotaGoukei_Shisetsu = 0
                longSonota_Other_Shisetsu = 0
                strSeikyuSbt_Shisetsu = ""
                strSeikyuSbt_Jido = ""

                ' Opened for this entry's two sums. The facility master lookup below opens it
                ' again after the Close that follows these queries.
                dbconn.Open()

                ' The same child query as in the first pass, but its sums go into the _Shisetsu
                ' totals, which were reset above for this month.
                For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                    If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                        AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                        And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                        And dgvDataKakunin(4, cntC1).Value = JIDOU_NM) Then

                        '障害児のみ
                        sql = New StringBuilder
                        sql.Append("SELECT ")
                        sql.Append("*")
                        sql.Append("FROM T_SEIKYUM_J_M ")
                        sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                        sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                        sql.Append(strSQL_j)
                        sql.Append("ORDER BY CLASS_KBN,NINTEI_KBN,JIDOU_KANA_NAME,NINTEISHO_NO ")

                        cmd = New NpgsqlCommand(sql.ToString, dbconn)
                        AddSqlParameters(cmd, prmSQL_j)
                        dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                        While dr.Read

                            ' In this pass the child amounts feed the _Shisetsu totals. Record 2's
                            ' in-facility amount fields therefore hold this month's child and
                            ' facility amounts together.
                            longSonotaKyufuhi_Shisetsu += Val(dr("SAGAKU_KYUFUHI_JIDOU").ToString.Trim)
                            longSonotaJoseikin_Shisetsu += Val(dr("SAGAKU_JOSEIGAKU_JIDOU").ToString.Trim)
                            longSonotaGoukei_Shisetsu += Val(dr("SAGAKU_GOUKEIGAKU_JIDOU").ToString.Trim)
                            strSeikyuSbt_Jido = dr("SEIKYU_SBT").ToString

                        End While

                        cmd.Dispose()
                        dr.Close()

                        Exit For

                    End If
                Next

                ' Facility query of this month. Its amounts are added to the same _Shisetsu
                ' totals, and it also fills longSonota_Other_Shisetsu, to which only facility rows
                ' contribute.
                For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                    If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                        AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                        And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                        And dgvDataKakunin(4, cntC1).Value = SHISETSU_NM) Then

                        '施設のみ
                        sql = New StringBuilder
                        sql.Append("SELECT ")
                        sql.Append(" * ")
                        sql.Append("FROM T_SEIKYUM_S_M ")
                        sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                        sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                        sql.Append(strSQL_k.ToString)
                        sql.Append("RIREKI_NO = @rireki_no ")

                        cmd = New NpgsqlCommand(sql.ToString, dbconn)
                        AddSqlParameters(cmd, prmSQL_k)
                        cmd.Parameters.AddWithValue("rireki_no", CInt(dgvDataKakunin(RIREKICD_K_NO, cntC1).Value))
                        dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                        While dr.Read

                            longSonotaKyufuhi_Shisetsu += Val(dr("YOBI_01").ToString.Trim)
                            longSonotaJoseikin_Shisetsu += Val(dr("YOBI_02").ToString.Trim)
                            longSonotaGoukei_Shisetsu += Val(dr("sagaku_goukeigaku_sisetsu").ToString.Trim)
                            longSonota_Other_Shisetsu += Val(dr("sagaku_sonotagaku_sisetsu").ToString.Trim)
                            strSeikyuSbt_Shisetsu = dr("SEIKYU_SBT").ToString

                        End While

                        cmd.Dispose()
                        dr.Close()

                        Exit For

                    End If
                Next

                ' Closed here because the facility master lookup below opens dbconn inside its own
                ' Try.
                dbconn.Close()

                '---------1レコード目：事業所情報
                Dim strShisetsuName As String = ""
                Dim strKanaShisetsuName As String = ""
                Dim strShisetsuSbt As String = ""
                Dim strShisetsuType As String = ""
                ' Looks up this facility's master row valid for the entry's month, whether or not
                ' the entry belongs to this facility.
                sql = New StringBuilder
                sql.Append("SELECT * ")
                sql.Append("FROM M_SHISETSUJOHO ")
                sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                ' A NULL end is replaced so open-ended facility rows still match the BETWEEN. The
                ' comparison is on yyyyMM text, which sorts in month order.
                sql.Append("@shikyutaisyo_date BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812')")

                ' This Try covers records 1 to 6. An exception in any of them shows a message,
                ' sets e.Cancel and skips the rest of those records for the entry. The calendar
                ' step below still runs.
                Try
                    dbconn.Open()
                    cmd = New NpgsqlCommand(sql.ToString, dbconn)
                    ' The facility comes from the facility loop and the month from the entry, so
                    ' both are passed directly rather than through a parameter map.
                    cmd.Parameters.AddWithValue("shisetsu_no", strSeikyuArray(2, cntS))
                    cmd.Parameters.AddWithValue("shikyutaisyo_date", strShikyuArray(0, cntC0))
                    dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                    ' Only the first facility row returned is used.
                    dr.Read()

                    ' HasRows tells whether the query returned a row. When it did not, the
                    ' builders are not replaced and record 1 is not written on this pass.
                    If dr.HasRows = True Then

                        ' New builders for each month whose facility row exists. sbCsvProcess
                        ' collects the head of record 7 for this month.
                        sbCsv = New StringBuilder
                        sbCsvProcess = New StringBuilder

                        ' The trimmed name, kana name, type and subtype are kept for record 7 and
                        ' the B records. strShisetsuSbt keeps the value from the most recent entry
                        ' that had a master row.
                        strShisetsuName = dr("SHISETSU_NAME").ToString.Trim
                        strKanaShisetsuName = dr("SHISETSU_KANA_NAME").ToString.Trim
                        strShisetsuSbt = dr("SHISETSU_SBT").ToString.Trim
                        strShisetsuType = dr("SHISETSU_TYPE").ToString.Trim

                        ' Record 1 is written once per file, on the pass for index 0 of
                        ' strShikyuArray. Its facility row is looked up with that entry's month.
                        If cntC0 = 0 Then
                            ' Record 1 fields are written in the fixed order of the format. Each
                            ' field is quoted, and each except the last is followed by a comma.
                            sbCsv.Append("""" & CStr(1) & """,")                                             'レコード番号：1 固定
                            sbCsv.Append("""" & Format(txtSeikyuYMD2.Value, "yyyyMM") & """,")              '処理年月
                            sbCsv.Append("""" & Format(txtSeikyuYMD2.Value, "yyyyMMdd") & """,")            '請求年月日
                            ' strCityCd is written as it stands. The staff block below compares it
                            ' with the facility number's first four characters followed by "0".
                            sbCsv.Append("""" & strCityCd & """,")                             '市区町村コード
                            sbCsv.Append("""" & dr("HOUJIN_NO").ToString.Trim & """,")                       '法人番号
                            ' Names and addresses are written in full-width characters.
                            sbCsv.Append("""" & StrConv(dr("HOUJIN_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,") '法人名
                            sbCsv.Append("""" & strSeikyuArray(2, cntS) & """,")                             '施設番号
                            ' The service type field is written empty. The code derived from
                            ' SHISETSU_SBT goes into the service code field further on.
                            sbCsv.Append("""" & "" & """,")                                                  '施設種別
                            sbCsv.Append("""" & StrConv(dr("SHISETSU_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,") '施設名称
                            sbCsv.Append("""" & StrConv(dr("SHISETSU_KANA_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,") '施設名称かな
                            Dim strADDRESS1 As String = StrConv(dr("SHISETSU_ADDRESS1").ToString.Trim, VbStrConv.Wide, 0)
                            sbCsv.Append("""" & strADDRESS1.ToString.Trim & """,") '所在地
                            sbCsv.Append("""" & StrConv(dr("SHISETSU_ADDRESS2").ToString.Trim, VbStrConv.Wide, 0) & """,") '建物名
                            ' The postal code field is written empty.
                            sbCsv.Append("""" & "" & """,")                                                      '郵便番号（半角）
                            ' Type 12 is written as 12, 13 or 14 for SHISETSU_TYPE 09, 10 or any
                            ' other value. All other types are written as stored.
                            If strShisetsuSbt = "12" Then
                                If strShisetsuType = "09" Then
                                    sbCsv.Append("""" & "12" & """,")
                                ElseIf strShisetsuType = "10" Then
                                    sbCsv.Append("""" & "13" & """,")
                                Else
                                    sbCsv.Append("""" & "14" & """,")
                                End If
                            Else
                                sbCsv.Append("""" & dr("SHISETSU_SBT").ToString.Trim & """,")                    '施設サービスコード
                            End If
                            sbCsv.Append("""" & dr("KOURITSU_KBN").ToString.Trim & """,")                    '公立公営施設区分
                            ' The three totals are the sums from the first pass over every month
                            ' of this facility. They are Long values written as plain digits,
                            ' without separators.
                            sbCsv.Append("""" & CStr(longSonotaKyufuhi_Jido) & """,")                       '実績自動その他給付費等請求額
                            sbCsv.Append("""" & CStr(longSonotaJoseikin_Jido) & """,")                      '実績自動その他助成費額
                            sbCsv.Append("""" & CStr(longSonotaGoukei_Jido) & """")                         '実績自動その他費用合計額
                            ' The line break added here is removed again by Trim when the record
                            ' is stored. Line ends are restored when the sorted rows are written.
                            sbCsv.Append(vbCrLf)

                            ' A sort key is the facility number, a six-character month part, a
                            ' record type character, a 13-digit ID and a type ID. Record 1 uses
                            ' 000000 as its month part, so it sorts ahead of every month block of
                            ' the facility.
                            strUnique = ""
                            strUnique += strSeikyuArray(2, cntS)
                            strUnique += "000000"
                            strUnique += "1"
                            strUnique += "0000000000000"
                            strUnique += CStr(1)        '請求データ種別ID
                            ' Trim strips the trailing vbCrLf and any spaces at the edges, so
                            ' stored records carry no line ends of their own.
                            dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                            sbCsv.Clear()
                        End If

                        ' The reader is closed here when a row was found, and again by the guarded
                        ' Close after the If, so it is closed whether or not the facility row
                        ' existed.
                        cmd.Dispose()
                        dr.Close()

                    End If

                    cmd.Dispose()

                    If dr IsNot Nothing Then
                        dr.Close()
                    End If

                    '---------2:請求B(明細基本)
                    For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1
                        ' Record 2 runs for the first grid row of this month and facility, of
                        ' either kind, because there is no JIDOU_NM or SHISETSU_NM test in this
                        ' condition.
                        If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                            AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                            And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0)) Then

                            sql = New StringBuilder
                            sql.Append("SELECT ")
                            sql.Append(" * ")
                            sql.Append("FROM T_SEIKYUM_KIHON ")
                            sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                            sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                            ' Basic rows use the same HAN_NO list and the same history number as
                            ' the facility queries of the month.
                            sql.Append(strSQL_k.ToString)
                            sql.Append("RIREKI_NO = @rireki_no ")

                            cmd = New NpgsqlCommand(sql.ToString, dbconn)
                            AddSqlParameters(cmd, prmSQL_k)
                            ' The history number comes from that first grid row, which may be a
                            ' child row or a facility row.
                            cmd.Parameters.AddWithValue("rireki_no", CInt(dgvDataKakunin(RIREKICD_K_NO, cntC1).Value))
                            dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                            ' Each basic row read writes one record 2 and appends one record 7
                            ' head to sbCsvProcess.
                            While dr.Read

                                sbCsv.Append("""" & CStr(2) & """,")                                        'レコード番号：2 固定
                                ' The processing month of record 2 is the entry's month, not the
                                ' billing month written in record 1.
                                sbCsv.Append("""" & strShikyuArray(0, cntC0) & """,")                       '処理年月
                                ' The facility-side billing type takes precedence. The child-side
                                ' type is used only when no facility row was read this month.
                                If strSeikyuSbt_Shisetsu <> "" Then
                                    sbCsv.Append("""" & strSeikyuSbt_Shisetsu & """,")                             '請求種別
                                Else
                                    sbCsv.Append("""" & strSeikyuSbt_Jido & """,")                             '請求種別
                                End If
                                ' The monthly child counts, opening days, region, capacity and
                                ' capacity class fields are copied as trimmed text, without
                                ' conversion, in the order of the format.
                                sbCsv.Append("""" & dr("GESSHO_JIDOU1_HON").ToString.Trim & """,")          '月初自動（1人目）本体
                                sbCsv.Append("""" & dr("GESSHO_JIDOU2_HON").ToString.Trim & """,")          '月初自動（2人目）本体
                                sbCsv.Append("""" & dr("GESSHO_JIDOU3_HON").ToString.Trim & """,")          '月初自動（3人目）本体
                                sbCsv.Append("""" & dr("GESSHO_JIDOU1_BUN").ToString.Trim & """,")          '月初自動（1人目）分園
                                sbCsv.Append("""" & dr("GESSHO_JIDOU2_BUN").ToString.Trim & """,")          '月初自動（2人目）分園
                                sbCsv.Append("""" & dr("GESSHO_JIDOU3_BUN").ToString.Trim & """,")          '月初自動（3人目）分園
                                sbCsv.Append("""" & dr("KAISHONISSU1_HON").ToString.Trim & """,")           '開所日数（1人目）本体
                                sbCsv.Append("""" & dr("KAISHONISSU2_HON").ToString.Trim & """,")           '開所日数（2人目）本体
                                sbCsv.Append("""" & dr("KAISHONISSU3_HON").ToString.Trim & """,")           '開所日数（3人目）本体
                                sbCsv.Append("""" & dr("KAISHONISSU1_BUN").ToString.Trim & """,")           '開所日数（1人目）分園
                                sbCsv.Append("""" & dr("KAISHONISSU2_BUN").ToString.Trim & """,")           '開所日数（2人目）分園
                                sbCsv.Append("""" & dr("KAISHONISSU3_BUN").ToString.Trim & """,")           '開所日数（3人目）分園
                                sbCsv.Append("""" & dr("TIIKI_KBN").ToString.Trim & """,")                  '地域区分
                                sbCsv.Append("""" & dr("TEIIN1_HON").ToString.Trim & """,")                 '定員の総数（1人目）本体
                                sbCsv.Append("""" & dr("TEIIN2_HON").ToString.Trim & """,")                 '定員の総数（2人目）本体
                                sbCsv.Append("""" & dr("TEIIN3_HON").ToString.Trim & """,")                 '定員の総数（3人目）本体
                                sbCsv.Append("""" & dr("TEIIN1_BUN").ToString.Trim & """,")                 '定員の総数（1人目）分園
                                sbCsv.Append("""" & dr("TEIIN2_BUN").ToString.Trim & """,")                 '定員の総数（2人目）分園
                                sbCsv.Append("""" & dr("TEIIN3_BUN").ToString.Trim & """,")                 '定員の総数（3人目）分園
                                sbCsv.Append("""" & dr("TEIIN_KBN1_HON").ToString.Trim & """,")             '定員区分（1人目）本体
                                sbCsv.Append("""" & dr("TEIIN_KBN2_HON").ToString.Trim & """,")             '定員区分（2人目）本体
                                sbCsv.Append("""" & dr("TEIIN_KBN3_HON").ToString.Trim & """,")             '定員区分（3人目）本体
                                sbCsv.Append("""" & dr("TEIIN_KBN1_BUN").ToString.Trim & """,")             '定員区分（1人目）分園
                                sbCsv.Append("""" & dr("TEIIN_KBN2_BUN").ToString.Trim & """,")             '定員区分（2人目）分園
                                sbCsv.Append("""" & dr("TEIIN_KBN3_BUN").ToString.Trim & """,")             '定員区分（3人目）分園
                                ' The four amount fields are this month's _Shisetsu totals. Unlike
                                ' record 1, record 2 also writes longSonota_Other_Shisetsu.
                                sbCsv.Append("""" & CStr(longSonotaKyufuhi_Shisetsu) & """,")               '事業所内_その他給付費等請求額
                                sbCsv.Append("""" & CStr(longSonotaJoseikin_Shisetsu) & """,")              '事業所内_その他助成費額
                                sbCsv.Append("""" & CStr(longSonota_Other_Shisetsu) & """,")                '事業所内_その他_施設
                                sbCsv.Append("""" & CStr(longSonotaGoukei_Shisetsu) & """")                 '事業所内_その他費用合計額
                                sbCsv.Append(vbCrLf)

                                ' Within one month the type character orders the blocks: 2 first,
                                ' then 3 (with each child's 4 rows), then 5, 6 and 7.
                                strUnique = ""
                                strUnique += strShikyuArray(2, cntC0)
                                strUnique += strShikyuArray(0, cntC0)
                                strUnique += "2"
                                strUnique += "0000000000000"
                                strUnique += CStr(2)        '請求データ種別ID
                                dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                                sbCsv.Clear()

                                ' Counts record 2 rows for record 8.
                                intResult_B += 1

                                '-----自動の利用人数
                                sbCsvProcess.Append("""" & CStr(7) & """,")                                 'レコード番号：7 固定
                                sbCsvProcess.Append("""" & strShikyuArray(0, cntC0) & """,")                '処理年月
                                sbCsvProcess.Append("""" & strSeikyuSbt_Jido & """,")                       '請求種別
                                Dim strMAX_RIYOU_NISSU As String = ""
                                ' Module1.Left and Module1.Right take the year and the month from
                                ' the yyyyMM text to build a first-of-month date string for the
                                ' lookup below.
                                Dim strShikyuYmd As String = Module1.Left(strShikyuArray(0, cntC0), 4) & "/" & Module1.Right(strShikyuArray(0, cntC0), 2) & "/01"
                                ' An empty or failing Get_DoyoHeishoNissuKbn falls back to "0"
                                ' instead of stopping the record.
                                Try
                                    ' Get_DoyoHeishoNissuKbn receives the first day of the month
                                    ' and this facility's number. Its text result becomes the
                                    ' first part of the field written below.
                                    strMAX_RIYOU_NISSU = Get_DoyoHeishoNissuKbn(CDate(strShikyuYmd), strSeikyuArray(2, cntS))
                                    If strMAX_RIYOU_NISSU = "" Then
                                        strMAX_RIYOU_NISSU = "0"
                                    End If
                                Catch ex As Exception
                                    strMAX_RIYOU_NISSU = "0"
                                End Try
                                ' Five zeros follow the day count inside the same field. A count
                                ' of 2 is written as "200000", and a missing or failed count as
                                ' "000000".
                                sbCsvProcess.Append("""" & strMAX_RIYOU_NISSU & "00000"",")                       '土曜日等日数
                                ' Record 7 repeats the facility names in full-width form and
                                ' applies the same service code mapping as record 1, using the
                                ' values saved when the master row was read.
                                sbCsvProcess.Append("""" & StrConv(strShisetsuName, VbStrConv.Wide, 0) & """,") '施設名称
                                sbCsvProcess.Append("""" & StrConv(strKanaShisetsuName, VbStrConv.Wide, 0) & """,") '施設名称かな
                                If strShisetsuSbt = "12" Then
                                    If strShisetsuType = "09" Then
                                        sbCsvProcess.Append("""" & "12" & """,")
                                    ElseIf strShisetsuType = "10" Then
                                        sbCsvProcess.Append("""" & "13" & """,")
                                    Else
                                        sbCsvProcess.Append("""" & "14" & """,")
                                    End If
                                Else
                                    sbCsvProcess.Append("""" & strShisetsuSbt & """,")                              '施設サービスコード
                                End If
                                ' Opening, standard and short times are copied as text from the
                                ' basic row, in the order of the format. The second run of type-1
                                ' times goes weekday by weekday, so the Monday, Saturday and
                                ' Sunday columns are written in both runs.
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_MON_START").ToString.Trim & """,")    '開所時間１_月_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_MON_END").ToString.Trim & """,")      '開所時間１_月_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUT_START").ToString.Trim & """,")    '開所時間１_土_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUT_END").ToString.Trim & """,")      '開所時間１_土_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUN_START").ToString.Trim & """,")    '開所時間１_日_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUN_END").ToString.Trim & """,")      '開所時間１_日_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_23_WEEKDAY_START").ToString.Trim & """,") '開所時間２・３_平日_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_23_WEEKDAY_END").ToString.Trim & """,")   '開所時間２・３_平日_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_23_SUT_START").ToString.Trim & """,")    '開所時間２・３_土_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_23_SUT_END").ToString.Trim & """,")      '開所時間２・３_土_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_23_SUN_START").ToString.Trim & """,")    '開所時間２・３_日_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_23_SUN_END").ToString.Trim & """,")      '開所時間２・３_日_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_MON_START").ToString.Trim & """,")    '開所時間１_月_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_MON_END").ToString.Trim & """,")      '開所時間１_月_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_TUE_START").ToString.Trim & """,")    '開所時間１_火_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_TUE_END").ToString.Trim & """,")      '開所時間１_火_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_WED_START").ToString.Trim & """,")    '開所時間１_水_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_WED_END").ToString.Trim & """,")      '開所時間１_水_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_THU_START").ToString.Trim & """,")    '開所時間１_木_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_THU_END").ToString.Trim & """,")      '開所時間１_木_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_FRI_START").ToString.Trim & """,")    '開所時間１_金_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_FRI_END").ToString.Trim & """,")      '開所時間１_金_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUT_START").ToString.Trim & """,")    '開所時間１_土_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUT_END").ToString.Trim & """,")      '開所時間１_土_終了
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUN_START").ToString.Trim & """,")    '開所時間１_日_開始
                                sbCsvProcess.Append("""" & dr("KAISHOTIME_1_SUN_END").ToString.Trim & """,")      '開所時間１_日_終了
                                sbCsvProcess.Append("""" & dr("STDTIME_23_WEEKDAY_START").ToString.Trim & """,")  '基準時間２・３＿平日_開始
                                sbCsvProcess.Append("""" & dr("STDTIME_23_WEEKDAY_END").ToString.Trim & """,")    '基準時間２・３＿平日_終了
                                sbCsvProcess.Append("""" & dr("STDTIME_23_SUT_START").ToString.Trim & """,")      '基準時間２・３_土_開始
                                sbCsvProcess.Append("""" & dr("STDTIME_23_SUT_END").ToString.Trim & """,")        '基準時間２・３_土_終了
                                sbCsvProcess.Append("""" & dr("STDTIME_23_SUN_START").ToString.Trim & """,")      '基準時間２・３_日_開始
                                sbCsvProcess.Append("""" & dr("STDTIME_23_SUN_END").ToString.Trim & """,")        '基準時間２・３_日_終了
                                sbCsvProcess.Append("""" & dr("SHORTTIME_23_WEEKDAY_START").ToString.Trim & """,")  '短時間２・３＿平日_開始
                                sbCsvProcess.Append("""" & dr("SHORTTIME_23_WEEKDAY_END").ToString.Trim & """,")    '短時間２・３＿平日_終了
                                sbCsvProcess.Append("""" & dr("SHORTTIME_23_SUT_START").ToString.Trim & """,")      '短時間２・３_土_開始
                                sbCsvProcess.Append("""" & dr("SHORTTIME_23_SUT_END").ToString.Trim & """,")        '短時間２・３_土_終了
                                sbCsvProcess.Append("""" & dr("SHORTTIME_23_SUN_START").ToString.Trim & """,")      '短時間２・３_日_開始
                                ' The last time field ends with a comma because the calendar
                                ' fields are appended after it.
                                sbCsvProcess.Append("""" & dr("SHORTTIME_23_SUN_END").ToString.Trim & """,")        '短時間２・３_日_終了

                            End While

                            ' Closing the reader before the child query below is required on the
                            ' shared connection.
                            cmd.Dispose()
                            dr.Close()
                            ' One basic query per month is enough, because the clause already
                            ' covers all versions of the month.
                            Exit For
                        End If
                    Next

                    '---------3:請求C(明細自動)
                    For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                        ' Record 3 reuses the child triple fragment built for this month, so a
                        ' single query returns every matching child.
                        If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                            AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                            And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                            And dgvDataKakunin(4, cntC1).Value = JIDOU_NM) Then

                            sql = New StringBuilder
                            sql.Append("SELECT ")
                            sql.Append(" * ")
                            sql.Append("FROM T_SEIKYUM_J_M ")
                            sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                            sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                            sql.Append(strSQL_j)
                            sql.Append("ORDER BY CLASS_KBN,NINTEI_KBN,JIDOU_KANA_NAME,NINTEISHO_NO ")

                            cmd = New NpgsqlCommand(sql.ToString, dbconn)
                            AddSqlParameters(cmd, prmSQL_j)
                            dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                            While dr.Read

                                sbCsv.Append("""" & CStr(3) & """,")                              'レコード番号：3 固定
                                sbCsv.Append("""" & strShikyuArray(0, cntC0) & """,")             '処理年月
                                ' Record 3 takes the billing type from its own row, whereas
                                ' records 4 and 6 use the last child-side type read for the month.
                                sbCsv.Append("""" & dr("SEIKYU_SBT").ToString.Trim & """,")       '請求種別
                                sbCsv.Append("""" & dr("NINTEISHO_NO").ToString.Trim & """,")     '認定証番号
                                ' The child detail ID is the constant 1.
                                sbCsv.Append("""" & "1" & """,")                                  '請求明細_自動IID
                                sbCsv.Append("""" & dr("SEIKYU_MEISAI_KBN").ToString.Trim & """,") '請求明細_区分
                                sbCsv.Append("""" & StrConv(dr("JIDOU_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,") '児童氏名
                                sbCsv.Append("""" & StrConv(dr("JIDOU_KANA_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,") '児童氏名かな
                                ' The guardian name fields are written empty in record 3. Record 6
                                ' does not carry them at all.
                                sbCsv.Append("""" & "" & """,")                                    '保護者氏名
                                sbCsv.Append("""" & "" & """,")                                    '保護者氏名かな
                                ' The birth date must be present and parseable. Date.Parse reads
                                ' it under the ja-JP culture set at the top.
                                sbCsv.Append("""" & Format(Date.Parse(dr("JIDOU_SEINEN_DATE").ToString), "yyyyMMdd") & """,")    '児童生年月日
                                sbCsv.Append("""" & dr("NINTEI_KBN").ToString.Trim & """,")       '認定区分
                                sbCsv.Append("""" & dr("CLASS_NENREI").ToString.Trim & """,")     '学級_年齢
                                ' Age in completed years as of the billing month. The month joined
                                ' with NENREI4 forms a yyyyMMdd number. Subtracting the birth date
                                ' in the same form, dividing by 10000 and truncating counts the
                                ' years.
                                Dim intNENREI_Jidou As Integer = Int((Integer.Parse(strShikyuArray(0, cntC0) & NENREI4) - Integer.Parse(Format(Date.Parse(dr("JIDOU_SEINEN_DATE").ToString), "yyyyMMdd"))) / 10000)
                                ' For example, if the joined month number minus the birth number
                                ' is 49886, dividing by 10000 gives 4.9886 and Int gives 4. The
                                ' result reaches 5 only when the difference is 50000 or more.
                                sbCsv.Append("""" & intNENREI_Jidou.ToString.Trim & """,")       '年齢
                                ' The cutoff date, tested against the grid row's date, picks the
                                ' code table. Old table: 0 gives 04, 1 and 2 give 03, 3 gives 02,
                                ' 4 and 5 give 01, anything else 99. New table: 1 and 2 split into
                                ' 31 and 30, and every class age of 4 or more gives 01, so 6 gives
                                ' 01 in the new table but 99 in the old one.
                                If CDate(dgvDataKakunin(1, cntC1).Value) < CDate("2025/04/01") Then
                                    '-----------------------2025年4月～ 廃止の計算区分：ここから----------------------------------
                                    Select Case dr("CLASS_NENREI").ToString.Trim
                                        Case 0                                                        '0:0歳児
                                            sbCsv.Append("""" & "04" & """,")
                                        Case 1, 2                                                     '1:2歳児
                                            sbCsv.Append("""" & "03" & """,")
                                        Case 3                                                        '3:3歳児
                                            sbCsv.Append("""" & "02" & """,")
                                        Case 4, 5                                                     '4:4歳～5歳児
                                            sbCsv.Append("""" & "01" & """,")
                                        Case Else
                                            sbCsv.Append("""" & "99" & """,")                 'その他
                                    End Select
                                    '-----------------------2025年4月～ 廃止の計算区分：ここまで-----------------------------------
                                Else
                                    '-----------------------2025年4月～ 開始の計算区分：ここから----------------------------------
                                    Select Case dr("CLASS_NENREI").ToString.Trim
                                        Case 0 '0歳児
                                            sbCsv.Append("""" & "40" & """,")
                                        Case 1 '1歳児
                                            sbCsv.Append("""" & "31" & """,")
                                        Case 2 '２歳児
                                            sbCsv.Append("""" & "30" & """,")
                                        Case 3 '３歳児
                                            sbCsv.Append("""" & "02" & """,")
                                        ' Case >= 4 is a Case Is test, so any class age of 4 or
                                        ' more matches, not just 4 and 5.
                                        Case >= 4 '４，５歳児
                                            sbCsv.Append("""" & "01" & """,")
                                        Case Else
                                            sbCsv.Append("""" & "99" & """,")
                                    End Select
                                    '-----------------------2025年4月～ 開始の計算区分：ここまで---------------------------------
                                End If
                                sbCsv.Append("""" & dr("HOIKUHITSUYORYO_KBN").ToString.Trim & """,") '保育必要量区分
                                ' The entry date must be present and parseable. An empty value
                                ' throws here, unlike the leaving date handled just below.
                                sbCsv.Append("""" & Format(Date.Parse(dr("NYUSHO_DATE").ToString), "yyyyMMdd") & """,") '入所日
                                ' A child with no leaving date gets "0", not an empty field.
                                If dr("TAISHO_DATE").ToString = "" Then
                                    sbCsv.Append("""" & "0" & """,")                          '退所日
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("TAISHO_DATE").ToString), "yyyyMMdd") & """,") '退所日
                                End If
                                sbCsv.Append("""" & dr("RIYOU_NISSU").ToString.Trim & """,")  '利用日数
                                ' When FUTAN_KBN is empty, the value is derived from
                                ' FUTAN_KBN_KUNI and HOIKUHITSUYORYO_KBN, each compared with
                                ' NENREI4 and NENREI3. The four combinations give 48, 21, 49 and
                                ' 22; any other pair writes an empty field.
                                If String.IsNullOrEmpty(dr("FUTAN_KBN").ToString) Then
                                    ' Each test compares trimmed text, And evaluates both sides,
                                    ' and the first pair that matches decides the code.
                                    If dr("FUTAN_KBN_KUNI").ToString.Trim = NENREI4 And dr("HOIKUHITSUYORYO_KBN").ToString.Trim = NENREI4 Then
                                        sbCsv.Append("""" & "48" & """,")
                                    ElseIf dr("FUTAN_KBN_KUNI").ToString.Trim = NENREI4 And dr("HOIKUHITSUYORYO_KBN").ToString.Trim = NENREI3 Then
                                        sbCsv.Append("""" & "21" & """,")
                                    ElseIf dr("FUTAN_KBN_KUNI").ToString.Trim = NENREI3 And dr("HOIKUHITSUYORYO_KBN").ToString.Trim = NENREI4 Then
                                        sbCsv.Append("""" & "49" & """,")
                                    ElseIf dr("FUTAN_KBN_KUNI").ToString.Trim = NENREI3 And dr("HOIKUHITSUYORYO_KBN").ToString.Trim = NENREI3 Then
                                        sbCsv.Append("""" & "22" & """,")
                                    Else
                                        sbCsv.Append("""" & "" & """,")            '利用人数
                                    End If
                                Else
                                    sbCsv.Append("""" & dr("FUTAN_KBN").ToString.Trim & """,")
                                End If
                                sbCsv.Append("""" & dr("SAGAKU_FUTAN_GAKU").ToString.Trim & """,") '差額負担額
                                sbCsv.Append("""" & dr("SAGAKU_S_FUTAN_GAKU").ToString.Trim & """,") '差額_Ｓ付額
                                sbCsv.Append("""" & dr("SAGAKU_KOUTEIKAKAKU").ToString.Trim & """,") '差額_公定価格
                                sbCsv.Append("""" & dr("SAGAKU_KYUFUHI_JIDOU").ToString.Trim & """,") '差額_給付費等請求額_自動
                                sbCsv.Append("""" & dr("SAGAKU_JOSEIGAKU_JIDOU").ToString.Trim & """,") '差額_助成額_自動
                                sbCsv.Append("""" & dr("SAGAKU_SONOTAGAKU_JIDOU").ToString.Trim & """,") '差額_その他額_自動
                                sbCsv.Append("""" & dr("SAGAKU_GOUKEIGAKU_JIDOU").ToString.Trim & """,") '差額_合計額_自動
                                sbCsv.Append("""" & dr("BUNEN_KBN").ToString.Trim & """,")        '分園区分
                                ' Val keeps this field numeric, so an empty value becomes 0.
                                sbCsv.Append("""" & CInt(Val(dr("JUGYOUINWAKJIDOU_KBN").ToString.Trim)) & """,")     '授業時間分割自動区分
                                sbCsv.Append("""" & dr("SHOGAIJI_KBN").ToString.Trim & """,")     '障害児区分
                                ' An empty KOTEISANTEI_SHUBETU is derived from the facility master
                                ' valid on the first of the month. Rows(0) below needs such a row,
                                ' or it throws.
                                Dim strKoteiSantei_ShubetuSbt As String = dr("KOTEISANTEI_SHUBETU").ToString.Trim
                                If strKoteiSantei_ShubetuSbt = "" Then

                                    Dim objSISETSUINFO As New DataSet
                                    Dim objSISETSUINFO_KANI As New DataSet
                                    ' The facility lookup uses the entry's facility and the first
                                    ' day of its month. Only the first row of the first returned
                                    ' table is used.
                                    Call マスタ事業所情報.Get_SHISETSU_Info(CDate(Module1.Left(strShikyuArray(0, cntC0), 4) & "/" & Module1.Right(strShikyuArray(0, cntC0), 2) & "/01"), strShikyuArray(2, cntC0), objSISETSUINFO, objSISETSUINFO_KANI) '---事業所情報取得呼出し
                                    Dim objDr As DataRow
                                    objDr = objSISETSUINFO.Tables(0).Rows(0)
                                    ' get公定価格算定種別 derives the code from the facility's type and
                                    ' subtype together with this child's NINTEI_KBN. Children of
                                    ' one facility with different certification classes can
                                    ' therefore receive different codes.
                                    strKoteiSantei_ShubetuSbt = get公定価格算定種別(objDr("SHISETSU_SBT").ToString.Trim, objDr("SHISETSU_TYPE").ToString.Trim, dr("NINTEI_KBN").ToString.Trim)
                                End If
                                sbCsv.Append("""" & strKoteiSantei_ShubetuSbt & """,") '公定価格算定適用区分
                                sbCsv.Append("""" & dr("TOKUREI_GAITOU_JIYU").ToString.Trim & """")     '特例加算適用事由
                                sbCsv.Append(vbCrLf)

                                strUnique = ""
                                strUnique += strShikyuArray(2, cntC0)
                                strUnique += strShikyuArray(0, cntC0)
                                ' Records 3 and 4 share type character 3. Record 3 ends with ID 3
                                ' and has no code key, so it sorts ahead of that child's record 4
                                ' rows, which end with ID 4 and a code key.
                                strUnique += "3"
                                ' The 13-digit zero padding makes the text sort key follow numeric
                                ' order. For example, 123 becomes 0000000000123 and sorts before
                                ' 0000000001000. CLng throws if NINTEISHO_NO is not a whole
                                ' number, and the Catch below then cancels the run.
                                strUnique += Format(CLng(dr("NINTEISHO_NO").ToString.Trim), "0000000000000")
                                strUnique += CStr(3)        '請求データ種別ID
                                dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                                sbCsv.Clear()

                                ' Counts record 3 rows for record 8.
                                intResult_J += 1

                            End While

                            cmd.Dispose()
                            dr.Close()
                            Exit For

                        End If
                    Next

                    '---------4:請求E1（明細チェック記入用）児童
                    For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                        If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                            AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                            And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                            And dgvDataKakunin(4, cntC1).Value = JIDOU_NM) Then

                            ' Record 4 reads the month's child code rows from T_SEIKYUM_JS_CODE
                            ' through the same triple fragment. It joins them with T_SEIKYUM_J_M
                            ' on facility, certificate, month and version, so a code row without a
                            ' matching child row is dropped.
                            sql = New StringBuilder
                            sql.Append("SELECT ")
                            sql.Append("A.*,")
                            sql.Append("T_SEIKYUM_J_M.CLASS_KBN,")
                            sql.Append("T_SEIKYUM_J_M.NINTEI_KBN,")
                            sql.Append("T_SEIKYUM_J_M.JIDOU_KANA_NAME ")
                            sql.Append("FROM ")
                            sql.Append("(")
                            sql.Append("SELECT ")
                            sql.Append("seikyumeisai_jidoucd_pk,")
                            sql.Append("NINTEISHO_NO,")
                            sql.Append("KYUHUSHUBETU,")
                            sql.Append("SEIKYUCD,KINGAKU,")
                            sql.Append("NULL AS SONOTA_NAME,")
                            sql.Append("SHISETSU_NO,")
                            sql.Append("SHIKYUTAISYO_DATE,")
                            sql.Append("SEIKYUMEISAI_JIDOUCD_PK,")
                            sql.Append("SHIKYUJISSEKI,")
                            sql.Append("SAGAKU,")
                            sql.Append("HAN_NO ")
                            sql.Append("FROM T_SEIKYUM_JS_CODE ")
                            sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                            sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                            sql.Append(strSQL_j)
                            sql.Append("ORDER BY NINTEISHO_NO,KYUHUSHUBETU,SEIKYUCD")
                            sql.Append(") A,T_SEIKYUM_J_M ")
                            sql.Append("WHERE A.SHISETSU_NO = T_SEIKYUM_J_M.SHISETSU_NO AND ")
                            sql.Append("A.NINTEISHO_NO = T_SEIKYUM_J_M.NINTEISHO_NO AND ")
                            sql.Append("A.SHIKYUTAISYO_DATE = T_SEIKYUM_J_M.SHIKYUTAISYO_DATE AND ")
                            sql.Append("A.HAN_NO= T_SEIKYUM_J_M.HAN_NO ")
                            ' This ORDER BY does not decide where rows land in the file; the sort
                            ' key does.
                            sql.Append("ORDER BY CLASS_KBN,NINTEI_KBN,JIDOU_KANA_NAME,NINTEISHO_NO")

                            cmd = New NpgsqlCommand(sql.ToString, dbconn)
                            AddSqlParameters(cmd, prmSQL_j)
                            dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                            While dr.Read

                                sbCsv.Append("""" & CStr(4) & """,")                                        'レコード番号：4 固定
                                sbCsv.Append("""" & strShikyuArray(0, cntC0) & """,")                       '処理年月
                                ' Record 4 writes the month's child billing type saved by the
                                ' second-pass child sum, not a type read from the code row.
                                sbCsv.Append("""" & strSeikyuSbt_Jido & """,")                              '請求種別
                                sbCsv.Append("""" & dr("NINTEISHO_NO").ToString.Trim & """,")               '認定証番号
                                ' The code row's primary key is written as the ID and also padded
                                ' into the sort key below.
                                sbCsv.Append("""" & dr("SEIKYUMEISAI_JIDOUCD_PK").ToString.Trim & """,")    '請求明細_自動コードＩＩＤ
                                sbCsv.Append("""" & dr("KYUHUSHUBETU").ToString.Trim & """,")               '給付種別
                                sbCsv.Append("""" & dr("SEIKYUCD").ToString.Trim & """,")                   '請求コード
                                sbCsv.Append("""" & dr("KINGAKU").ToString.Trim & """,")                    '金額
                                sbCsv.Append("""" & dr("SHIKYUJISSEKI").ToString.Trim & """,")              '支給実績
                                sbCsv.Append("""" & dr("SAGAKU").ToString.Trim & """")                      '差額
                                sbCsv.Append(vbCrLf)

                                strUnique = ""
                                strUnique += strShikyuArray(2, cntC0)
                                strUnique += strShikyuArray(0, cntC0)
                                ' Record 4 reuses type character 3 and the certificate key of
                                ' record 3. It differs only in the trailing ID 4 and the padded
                                ' code key after it. As a result, each child's E1 rows sort right
                                ' after that child's record 3 row instead of forming a block of
                                ' their own.
                                strUnique += "3"
                                strUnique += Format(CLng(dr("NINTEISHO_NO").ToString.Trim), "0000000000000")
                                strUnique += CStr(4)        '請求データ種別ID
                                ' The second 13-digit field orders one child's code rows by
                                ' primary key. CLng throws if that key is not a whole number.
                                strUnique += Format(CLng(dr("seikyumeisai_jidoucd_pk").ToString.Trim), "0000000000000")
                                dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                                sbCsv.Clear()

                                ' Counts record 4 rows for record 8.
                                intResult_Js += 1

                            End While

                            cmd.Dispose()
                            dr.Close()
                            Exit For

                        End If
                    Next

                    '---------5:請求E2（明細チェック記入用）施設
                    For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                        ' Record 5 runs once per month, for the first facility grid row of the
                        ' month, and takes its history number from that row.
                        If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                            AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                            And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                            And dgvDataKakunin(4, cntC1).Value = SHISETSU_NM) Then

                            sql = New StringBuilder
                            sql.Append("SELECT ")
                            sql.Append("seikyumeisai_sisetucd_pk,")
                            sql.Append("KYUHUSYUBETU,")
                            sql.Append("SEIKYUCD,")
                            sql.Append("KINGAKU,")
                            sql.Append("SHIKYUJISSEKI,")
                            sql.Append("SAGAKU,")
                            sql.Append("NULL AS SONOTA_NAME ")
                            sql.Append("FROM T_SEIKYUM_SS_CODE ")
                            sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                            sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                            ' The facility version fragment is reused, so the code rows come from
                            ' the same versions as the facility sums.
                            sql.Append(strSQL_k.ToString)
                            sql.Append("RIREKI_NO = @rireki_no  ")
                            sql.Append("ORDER BY KYUHUSYUBETU,SEIKYUCD")

                            cmd = New NpgsqlCommand(sql.ToString, dbconn)
                            AddSqlParameters(cmd, prmSQL_k)
                            cmd.Parameters.AddWithValue("rireki_no", CInt(dgvDataKakunin(RIREKICD_K_NO, cntC1).Value))
                            dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                            While dr.Read

                                sbCsv.Append("""" & CStr(5) & """,")                                            'レコード番号：5 固定
                                sbCsv.Append("""" & strShikyuArray(0, cntC0) & """,")                           '処理年月
                                ' Record 5 writes the facility billing type saved by this month's
                                ' facility sum.
                                sbCsv.Append("""" & strSeikyuSbt_Shisetsu & """,")                              '請求種別
                                sbCsv.Append("""" & dr("KYUHUSYUBETU").ToString.Trim & """,")                   '給付種別
                                sbCsv.Append("""" & dr("SEIKYUCD").ToString.Trim & """,")                       '請求コード
                                sbCsv.Append("""" & dr("KINGAKU").ToString.Trim & """,")                        '金額
                                sbCsv.Append("""" & dr("SHIKYUJISSEKI").ToString.Trim & """,")                  '支給実績
                                sbCsv.Append("""" & dr("SAGAKU").ToString.Trim & """")                          '差額
                                sbCsv.Append(vbCrLf)

                                strUnique = ""
                                strUnique += strShikyuArray(2, cntC0)
                                strUnique += strShikyuArray(0, cntC0)
                                strUnique += "5"
                                strUnique += "0000000000000"
                                strUnique += CStr(5)        '請求データ種別ID
                                ' The padded code key orders the record 5 rows of a month.
                                strUnique += Format(CLng(dr("seikyumeisai_sisetucd_pk").ToString.Trim), "0000000000000")
                                dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                                sbCsv.Clear()

                                ' Counts record 5 rows for record 8.
                                intResult_Ss += 1

                            End While

                            cmd.Dispose()
                            dr.Close()
                            Exit For

                        End If

                    Next

                    '---------6:請求F（時間型有り明細）児童
                    For cntC1 As Integer = 0 To dgvDataKakunin.RowCount - 1

                        If strSeikyuArray(2, cntS) = strShikyuArray(2, cntC0) _
                            AndAlso (Format(CDate(dgvDataKakunin(1, cntC1).Value), "yyyyMM") = strShikyuArray(0, cntC0) _
                            And dgvDataKakunin(8, cntC1).Value = strShikyuArray(2, cntC0) _
                            And dgvDataKakunin(4, cntC1).Value = JIDOU_NM) Then

                            ' Record 6 reads the child usage rows of the month and joins each with
                            ' its T_SEIKYUM_J_M row to obtain the name, birth date and class
                            ' fields.
                            sql = New StringBuilder
                            sql.Append("SELECT A.*,")
                            ' The join takes the child's personal and class fields from
                            ' T_SEIKYUM_J_M, matched on facility, certificate, month and version.
                            sql.Append("T_SEIKYUM_J_M.CLASS_KBN,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.NINTEI_KBN,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.JIDOU_NAME ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.JIDOU_KANA_NAME ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.HOGOSYA_NAME ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.HOGOSYA_KANA_NAME ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.JIDOU_SEINEN_DATE ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.CLASS_NENREI ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.NENREI ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.NENREI_KBN ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.HOIKUHITSUYORYO_KBN ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.NYUSHO_DATE ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.TAISHO_DATE ,") '--因為の学級_年齢をセットする為、結合
                            sql.Append("T_SEIKYUM_J_M.RIYOU_NISSU ") '--因為の学級_年齢をセットする為、結合
                            sql.Append("FROM ")
                            sql.Append("(")
                            sql.Append("SELECT * ")
                            sql.Append("FROM T_SEIKYUM_J_RIYOJ ")
                            sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                            sql.Append("SHIKYUTAISYO_DATE = @shikyutaisyo_date AND ")
                            ' Only usage rows with at least one recorded start or end time, on any
                            ' of days 1 to 31, produce an F record.
                            sql.Append("(jisseki_riyou_st_time_1 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_1 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_2 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_2 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_3 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_3 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_4 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_4 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_5 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_5 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_6 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_6 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_7 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_7 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_8 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_8 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_9 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_9 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_10 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_10 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_11 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_11 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_12 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_12 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_13 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_13 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_14 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_14 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_15 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_15 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_16 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_16 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_17 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_17 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_18 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_18 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_19 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_19 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_20 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_20 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_21 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_21 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_22 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_22 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_23 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_23 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_24 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_24 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_25 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_25 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_26 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_26 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_27 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_27 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_28 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_28 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_29 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_29 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_30 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_30 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_st_time_31 IS NOT NULL OR ")
                            sql.Append("jisseki_riyou_ed_time_31 IS NOT NULL ) AND ")
                            ' The child triple fragment limits the usage rows to the children and
                            ' versions chosen in the grid. It ends with its own closing
                            ' parenthesis, and the subquery's parenthesis follows.
                            sql.Append(strSQL_j)
                            ' Alias A is joined back to T_SEIKYUM_J_M on facility, certificate,
                            ' month and version, so a usage row without a matching child row is
                            ' dropped.
                            sql.Append(") A ,T_SEIKYUM_J_M ")
                            sql.Append("WHERE A.SHISETSU_NO = T_SEIKYUM_J_M.SHISETSU_NO AND ")
                            sql.Append("A.NINTEISHO_NO = T_SEIKYUM_J_M.NINTEISHO_NO AND ")
                            sql.Append("A.SHIKYUTAISYO_DATE = T_SEIKYUM_J_M.SHIKYUTAISYO_DATE AND ")
                            sql.Append("A.HAN_NO= T_SEIKYUM_J_M.HAN_NO ")
                            ' This ORDER BY returns children by class and kana name, but the sort
                            ' key places each record 6 by certificate number.
                            sql.Append("ORDER BY CLASS_KBN,NINTEI_KBN,JIDOU_KANA_NAME,NINTEISHO_NO")

                            cmd = New NpgsqlCommand(sql.ToString, dbconn)
                            AddSqlParameters(cmd, prmSQL_j)
                            dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                            While dr.Read

                                ' An F record is written only when the child-side billing type
                                ' differs from NENREI4. intResult_S below still counts every row
                                ' read, including rows skipped here.
                                If strSeikyuSbt_Jido <> NENREI4 Then

                                    ' Both values stay empty when no M_JIDOUJOHO row matches or
                                    ' when the lookup fails. The burden field below then depends
                                    ' on these empty values.
                                    Dim strFutanKBN_Kuni As String = ""
                                    Dim strShigaijidouFLG As String = ""

                                    ' This lookup needs a second connection because dbconn still
                                    ' has the record 6 reader open. Npgsql allows only one open
                                    ' reader per connection.
                                    Dim cnCinfo_MK_NENREI2 As New NpgsqlConnection(DBCONNECTION)
                                    Dim csCommand_MK_NENREI2 As New NpgsqlCommand
                                    Dim drResult_MK_NENREI2 As NpgsqlDataReader = Nothing
                                    sql = New StringBuilder
                                    Try
                                        ' Opened for each usage row inside its own Try, so a
                                        ' failure here leaves the outer reader on dbconn
                                        ' untouched.
                                        cnCinfo_MK_NENREI2.Open()

                                        sql.Append("SELECT ")
                                        sql.Append("FUTAN_KBN_KUNI, SHIGAIJIDOU_FLG ")
                                        sql.Append("FROM M_JIDOUJOHO ")
                                        sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                                        sql.Append("NINTEISHO_NO = @ninteisho_no ")
                                        ' A child row with no end month is treated as open-ended,
                                        ' and the entry's month is compared as yyyyMM text.
                                        sql.Append(" AND @shikyutaisyo_date BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")

                                        csCommand_MK_NENREI2 = New NpgsqlCommand(sql.ToString, cnCinfo_MK_NENREI2)
                                        csCommand_MK_NENREI2.Parameters.AddWithValue("shisetsu_no", strShikyuArray(2, cntC0))
                                        ' The certificate number comes from the current usage row,
                                        ' so this lookup runs once for every row written.
                                        csCommand_MK_NENREI2.Parameters.AddWithValue("ninteisho_no", dr("NINTEISHO_NO").ToString.Trim)
                                        csCommand_MK_NENREI2.Parameters.AddWithValue("shikyutaisyo_date", strShikyuArray(0, cntC0))
                                        drResult_MK_NENREI2 = csCommand_MK_NENREI2.ExecuteReader(System.Data.CommandBehavior.Default)

                                        ' When several M_JIDOUJOHO rows are valid for the month,
                                        ' the values of the last row read are kept.
                                        While drResult_MK_NENREI2.Read

                                            strFutanKBN_Kuni = drResult_MK_NENREI2("FUTAN_KBN_KUNI").ToString.Trim
                                            strShigaijidouFLG = drResult_MK_NENREI2("SHIGAIJIDOU_FLG").ToString.Trim

                                        End While

                                    Catch ex As Exception
                                        ' A failure in this lookup is shown and logged but does
                                        ' not cancel the run. The two values stay empty and
                                        ' processing goes on with the record.
                                        MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                                    Finally
                                        ' The Finally disposes the command and closes the reader
                                        ' and the second connection whether or not the lookup
                                        ' failed, so no connection stays open after the row.
                                        csCommand_MK_NENREI2.Dispose()
                                        If drResult_MK_NENREI2 IsNot Nothing Then
                                            drResult_MK_NENREI2.Close()
                                        End If
                                        cnCinfo_MK_NENREI2.Close()
                                    End Try

                                    ' Record 6 carries the same child fields as record 3 up to the
                                    ' leaving date, but no guardian names, usage days or amounts.
                                    ' A burden code and 31 day blocks follow.
                                    sbCsv.Append("""" & CStr(6) & """,")                                        'レコード番号：6 固定
                                    sbCsv.Append("""" & strShikyuArray(0, cntC0) & """,")                       '処理年月
                                    sbCsv.Append("""" & strSeikyuSbt_Jido & """,")                              '請求種別
                                    sbCsv.Append("""" & dr("NINTEISHO_NO").ToString.Trim & """,")               '認定証番号
                                    ' The usage row's primary key is written as the detail ID. It
                                    ' does not enter the sort key, which uses the certificate
                                    ' number.
                                    sbCsv.Append("""" & dr("SEIKYUMEISAI_JISSEKI_CD_PK").ToString.Trim & """,") '請求明細_実績コードＩＩＤ
                                    sbCsv.Append("""" & StrConv(dr("JIDOU_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,")                      '児童氏名
                                    sbCsv.Append("""" & StrConv(dr("JIDOU_KANA_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,")                      '児童氏名かな
                                    sbCsv.Append("""" & Format(Date.Parse(dr("JIDOU_SEINEN_DATE").ToString), "yyyyMMdd") & """,")    '児童生年月日
                                    sbCsv.Append("""" & dr("NINTEI_KBN").ToString.Trim & """,")                                                 '認定区分
                                    sbCsv.Append("""" & dr("CLASS_NENREI").ToString.Trim & """,")                                               '学級_年齢
                                    ' Age is computed as in record 3, from the entry's month
                                    ' joined with NENREI4 and the child's birth date.
                                    Dim intNENREI_Jidou As Integer = Int((Integer.Parse(strShikyuArray(0, cntC0) & NENREI4) - Integer.Parse(Format(Date.Parse(dr("JIDOU_SEINEN_DATE").ToString), "yyyyMMdd"))) / 10000)

                                    sbCsv.Append("""" & intNENREI_Jidou.ToString.Trim & """,")       '年齢
                                    ' Same cutoff and the same two code tables as record 3, so
                                    ' both records carry the same class code for a child.
                                    If CDate(dgvDataKakunin(1, cntC1).Value) < CDate("2025/04/01") Then
                                        '-----------------------2025年4月～ 廃止の計算区分：ここから----------------------------------
                                        Select Case dr("CLASS_NENREI").ToString.Trim
                                            Case 0                                                        '0:0歳児
                                                sbCsv.Append("""" & "04" & """,")
                                            Case 1, 2                                                     '1:2歳児
                                                sbCsv.Append("""" & "03" & """,")
                                            Case 3                                                        '3:3歳児
                                                sbCsv.Append("""" & "02" & """,")
                                            Case 4, 5                                                     '4:4歳～5歳児
                                                sbCsv.Append("""" & "01" & """,")
                                            Case Else
                                                sbCsv.Append("""" & "99" & """,")                 'その他
                                        End Select
                                    Else
                                        '-----------------------2025年4月～ 開始の計算区分：ここから----------------------------------
                                        Select Case dr("CLASS_NENREI").ToString.Trim
                                            Case 0 '0歳児
                                                sbCsv.Append("""" & "40" & """,")
                                            Case 1 '1歳児
                                                sbCsv.Append("""" & "31" & """,")
                                            Case 2 '２歳児
                                                sbCsv.Append("""" & "30" & """,")
                                            Case 3 '３歳児
                                                sbCsv.Append("""" & "02" & """,")
                                            Case >= 4 '４，５歳児
                                                sbCsv.Append("""" & "01" & """,")
                                            Case Else
                                                sbCsv.Append("""" & "99" & """,")
                                        End Select
                                    End If
                                    sbCsv.Append("""" & dr("HOIKUHITSUYORYO_KBN").ToString.Trim & """,")     '保育必要量区分
                                    sbCsv.Append("""" & Format(Date.Parse(dr("NYUSHO_DATE").ToString), "yyyyMMdd") & """,")    '入所日
                                    ' An empty leaving date is written as "0", matching record 3.
                                    If dr("TAISHO_DATE").ToString = "" Then
                                        sbCsv.Append("""" & "0" & """,")                              '退所日
                                    Else
                                        sbCsv.Append("""" & Format(Date.Parse(dr("TAISHO_DATE").ToString), "yyyyMMdd") & """,") '退所日
                                    End If

                                    ' Takes the second character of FUTAN_KBN_KUNI and the first
                                    ' of SHIGAIJIDOU_FLG, so "12" and "1" give "21". An empty
                                    ' FUTAN_KBN_KUNI gives "0" plus the flag. A non-empty
                                    ' FUTAN_KBN_KUNI needs at least two characters and
                                    ' SHIGAIJIDOU_FLG at least one; otherwise Substring throws
                                    ' into the outer Catch, which cancels the run. Both stay empty
                                    ' when no M_JIDOUJOHO row matched.
                                    If strFutanKBN_Kuni.Length > 0 Then
                                        sbCsv.Append("""" & strFutanKBN_Kuni.Substring(1, 1) & strShigaijidouFLG.Substring(0, 1) & """,")
                                    Else
                                        sbCsv.Append("""" & "0" & strShigaijidouFLG.Substring(0, 1) & """,")
                                    End If

                                    ' A day with no weekday value writes both the weekday and the
                                    ' open class as empty, but its time and count fields are still
                                    ' written. Every day always takes eight fields, so the column
                                    ' count never changes.
                                    If dr("JISSEKI_YOUBI_1").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        ' The weekday and open class are written as whole numbers.
                                        ' CInt rounds the Val result to the nearest even number on
                                        ' a tie, so "2.5" gives 2 and "3.5" gives 4, while plain
                                        ' digits pass unchanged.
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_1").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_1").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    ' Removing the colon turns a time into a number, so "07:30"
                                    ' becomes 730 and the leading zero is lost. Val gives 0 for an
                                    ' empty or NULL time, so unused days still write 0 in the time
                                    ' fields.
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_1").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_1").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    ' The morning, evening, extended-care and other counts are
                                    ' converted the same way, and an empty value writes 0.
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_1").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_1").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_1").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_1").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_2").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_2").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_2").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    ' Day 2 repeats the day 1 pattern with the _2 columns. Days 3
                                    ' to 31 follow the same eight-field layout.
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_2").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_2").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_2").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_2").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_2").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_2").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_3").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_3").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_3").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    ' When the time text includes seconds, for example "18:05:00",
                                    ' removing the colons gives 180500. "18:05" gives 1805.
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_3").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_3").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_3").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_3").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_3").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_3").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_4").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_4").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_4").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_4").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_4").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_4").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_4").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_4").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_4").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_5").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_5").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_5").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_5").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_5").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_5").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_5").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_5").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_5").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_6").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_6").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_6").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_6").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_6").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_6").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_6").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_6").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_6").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_7").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_7").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_7").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_7").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_7").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_7").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_7").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_7").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_7").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_8").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_8").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_8").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_8").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_8").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_8").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_8").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_8").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_8").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_9").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_9").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_9").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_9").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_9").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_9").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_9").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_9").ToString.Trim))) & """,")     '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_9").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_10").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_10").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_10").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_10").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_10").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_10").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_10").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_10").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_10").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_11").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_11").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_11").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_11").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_11").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_11").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_11").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_11").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_11").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_12").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_12").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_12").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_12").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_12").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_12").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_12").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_12").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_12").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_13").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_13").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_13").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_13").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_13").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_13").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_13").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_13").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_13").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_14").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_14").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_14").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_14").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_14").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_14").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_14").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_14").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_14").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_15").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_15").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_15").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_15").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_15").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_15").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_15").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_15").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_15").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_16").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_16").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_16").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_16").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_16").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_16").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_16").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_16").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_16").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_17").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_17").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_17").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_17").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_17").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_17").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_17").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_17").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_17").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_18").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_18").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_18").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_18").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_18").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_18").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_18").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_18").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_18").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_19").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_19").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_19").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_19").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_19").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_19").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_19").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_19").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_19").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_20").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_20").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_20").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_20").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_20").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_20").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_20").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_20").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_20").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_21").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_21").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_21").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_21").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_21").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_21").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_21").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_21").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_21").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_22").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_22").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_22").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_22").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_22").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_22").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_22").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_22").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_22").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_23").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_23").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_23").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_23").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_23").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_23").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_23").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_23").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_23").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_24").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_24").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_24").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_24").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_24").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_24").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_24").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_24").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_24").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_25").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_25").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_25").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_25").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_25").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_25").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_25").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_25").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_25").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_26").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_26").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_26").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_26").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_26").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_26").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_26").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_26").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_26").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_27").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_27").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_27").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_27").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_27").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_27").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_27").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_27").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_27").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_28").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_28").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_28").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_28").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_28").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_28").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_28").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_28").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_28").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_29").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_29").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_KAISHOKBN_29").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_29").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_29").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_29").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_29").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_29").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_29").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_30").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_30").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("jisseki_kaishokbn_30").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_st_time_30").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ed_time_30").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_30").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_30").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_30").ToString.Trim))) & """,")         '実績あずかり
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_30").ToString.Trim))) & """,")         '実績保化
                                    If dr("JISSEKI_YOUBI_31").ToString.Trim = "" Then
                                        sbCsv.Append("""" & "" & """,")         '実績使用日
                                        sbCsv.Append("""" & "" & """,")         '開所区分
                                    Else
                                        sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YOUBI_31").ToString.Trim))) & """,")         '実績使用日
                                        sbCsv.Append("""" & CInt(Val((dr("jisseki_kaishokbn_31").ToString.Trim))) & """,")     '開所区分
                                    End If
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ST_TIME_31").ToString.Trim.Replace(":", "")))) & """,") '実績利用開始時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_RIYOU_ED_TIME_31").ToString.Trim.Replace(":", "")))) & """,") '実績利用終了時間
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_ASA_31").ToString.Trim))) & """,")         '実績朝
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_YUU_31").ToString.Trim))) & """,")         '実績夕
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_AZUKARI_31").ToString.Trim))) & """,")         '実績あずかり
                                    ' The last field of the record has no trailing comma.
                                    sbCsv.Append("""" & CInt(Val((dr("JISSEKI_HOKA_31").ToString.Trim))) & """")         '実績保化
                                    sbCsv.Append(vbCrLf)

                                    strUnique = ""
                                    strUnique += strShikyuArray(2, cntC0)
                                    strUnique += strShikyuArray(0, cntC0)
                                    strUnique += "6"
                                    ' F rows use type character 6, so they follow the month's rows
                                    ' of types 2 to 5 and precede record 7.
                                    strUnique += Format(CLng(dr("NINTEISHO_NO").ToString.Trim), "0000000000000")
                                    strUnique += CStr(6)        '請求データ種別ID
                                    ' Trim removes the trailing line break before storage, as it
                                    ' does for the other records.
                                    dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                                    sbCsv.Clear()

                                End If
                                ' Counted for every row read, whether or not the NENREI4 test let
                                ' a record through.
                                intResult_S += 1
                            End While

                            ' Each child query is followed by Exit For, so record 6 runs once per
                            ' month even when the grid holds several child rows for that month.
                            cmd.Dispose()
                            dr.Close()
                            Exit For
                        End If
                    Next

                Catch ex As Exception
                    ' Exceptions from records 1 to 6 land here. Records already added to dtCsv for
                    ' this entry stay there and are written with the file.
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Setting e.Cancel only flags the result for RunWorkerCompleted. This method
                    ' keeps running and moves on to the next step.
                    e.Cancel = True
                    LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Finally
                    ' Finally closes dbconn so the calendar and staff steps can open it again.
                    cmd.Dispose()
                    If dr IsNot Nothing Then
                        dr.Close()
                    End If
                    ' Closing dbconn here matters because the staff block below opens it again.
                    dbconn.Close()
                End Try

                '-----------請求G（休日・開所時間等）曜日（１ヶ月）
                Try
                    ' The record 7 text built while reading the basic row becomes the head of the
                    ' record, and the calendar fields are appended to it. Nothing is written for a
                    ' month in which no basic row was read.
                    If sbCsvProcess.ToString.Length > 0 Then
                        sbCsv.Append(sbCsvProcess.ToString)
                        ' Two calendar datasets, filled by Get_calendar_Info with kind "1" and
                        ' kind "2". The first supplies the 31 fields after the record 7 head, and
                        ' the second supplies the last 31 fields.
                        Dim dsCalendar_K1 As New DataSet
                        Dim dsCalendar_K3 As New DataSet

                        '情報取得
                        Call マスタカレンダー.Get_calendar_Info(strShikyuArray(0, cntC0), strShikyuArray(2, cntC0), "1", CInt("1"), dsCalendar_K1)

                        ' Only the first calendar row is read. A missing Tables(0) throws into the
                        ' Catch below.
                        Dim dtCalendar_K1 As DataTable = dsCalendar_K1.Tables(0)
                        ' Without a calendar row, all 31 day fields are written empty so the
                        ' record keeps the same number of fields.
                        If dtCalendar_K1.Rows.Count > 0 Then
                            ' Each day's value passes through FlgHanten before it is written. Days
                            ' 29 to 31 are written even for shorter months, with whatever the
                            ' calendar row holds for them.
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY01").ToString.Trim) & """,") '1日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY02").ToString.Trim) & """,") '2日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY03").ToString.Trim) & """,") '3日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY04").ToString.Trim) & """,") '4日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY05").ToString.Trim) & """,") '5日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY06").ToString.Trim) & """,") '6日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY07").ToString.Trim) & """,") '7日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY08").ToString.Trim) & """,") '8日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY09").ToString.Trim) & """,") '9日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY10").ToString.Trim) & """,") '10日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY11").ToString.Trim) & """,") '11日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY12").ToString.Trim) & """,") '12日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY13").ToString.Trim) & """,") '13日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY14").ToString.Trim) & """,") '14日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY15").ToString.Trim) & """,") '15日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY16").ToString.Trim) & """,") '16日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY17").ToString.Trim) & """,") '17日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY18").ToString.Trim) & """,") '18日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY19").ToString.Trim) & """,") '19日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY20").ToString.Trim) & """,") '20日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY21").ToString.Trim) & """,") '21日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY22").ToString.Trim) & """,") '22日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY23").ToString.Trim) & """,") '23日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY24").ToString.Trim) & """,") '24日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY25").ToString.Trim) & """,") '25日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY26").ToString.Trim) & """,") '26日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY27").ToString.Trim) & """,") '27日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY28").ToString.Trim) & """,") '28日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY29").ToString.Trim) & """,") '29日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY30").ToString.Trim) & """,") '30日
                            sbCsv.Append("""" & FlgHanten(dtCalendar_K1.Rows(0)("DAY31").ToString.Trim) & """,") '31日
                        Else
                            ' Thirty-one empty quoted fields, each followed by a comma, keep the
                            ' field count equal to the count written from a calendar row.
                            sbCsv.Append(""""",") '1日
                            sbCsv.Append(""""",") '2日
                            sbCsv.Append(""""",") '3日
                            sbCsv.Append(""""",") '4日
                            sbCsv.Append(""""",") '5日
                            sbCsv.Append(""""",") '6日
                            sbCsv.Append(""""",") '7日
                            sbCsv.Append(""""",") '8日
                            sbCsv.Append(""""",") '9日
                            sbCsv.Append(""""",") '10日
                            sbCsv.Append(""""",") '11日
                            sbCsv.Append(""""",") '12日
                            sbCsv.Append(""""",") '13日
                            sbCsv.Append(""""",") '14日
                            sbCsv.Append(""""",") '15日
                            sbCsv.Append(""""",") '16日
                            sbCsv.Append(""""",") '17日
                            sbCsv.Append(""""",") '18日
                            sbCsv.Append(""""",") '19日
                            sbCsv.Append(""""",") '20日
                            sbCsv.Append(""""",") '21日
                            sbCsv.Append(""""",") '22日
                            sbCsv.Append(""""",") '23日
                            sbCsv.Append(""""",") '24日
                            sbCsv.Append(""""",") '25日
                            sbCsv.Append(""""",") '26日
                            sbCsv.Append(""""",") '27日
                            sbCsv.Append(""""",") '28日
                            sbCsv.Append(""""",") '29日
                            sbCsv.Append(""""",") '30日
                            sbCsv.Append(""""",") '31日
                        End If

                        dtCalendar_K1 = Nothing

                        '情報取得
                        Call マスタカレンダー.Get_calendar_Info(strShikyuArray(0, cntC0), strShikyuArray(2, cntC0), "2", CInt("1"), dsCalendar_K3)

                        ' The second calendar's fields close the record, so its day 31 carries no
                        ' comma in either branch.
                        Dim drCalendar_K3 As DataTable = dsCalendar_K3.Tables(0)
                        If drCalendar_K3.Rows.Count > 0 Then
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY01").ToString.Trim) & """,") '1日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY02").ToString.Trim) & """,") '2日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY03").ToString.Trim) & """,") '3日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY04").ToString.Trim) & """,") '4日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY05").ToString.Trim) & """,") '5日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY06").ToString.Trim) & """,") '6日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY07").ToString.Trim) & """,") '7日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY08").ToString.Trim) & """,") '8日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY09").ToString.Trim) & """,") '9日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY10").ToString.Trim) & """,") '10日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY11").ToString.Trim) & """,") '11日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY12").ToString.Trim) & """,") '12日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY13").ToString.Trim) & """,") '13日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY14").ToString.Trim) & """,") '14日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY15").ToString.Trim) & """,") '15日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY16").ToString.Trim) & """,") '16日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY17").ToString.Trim) & """,") '17日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY18").ToString.Trim) & """,") '18日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY19").ToString.Trim) & """,") '19日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY20").ToString.Trim) & """,") '20日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY21").ToString.Trim) & """,") '21日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY22").ToString.Trim) & """,") '22日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY23").ToString.Trim) & """,") '23日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY24").ToString.Trim) & """,") '24日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY25").ToString.Trim) & """,") '25日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY26").ToString.Trim) & """,") '26日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY27").ToString.Trim) & """,") '27日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY28").ToString.Trim) & """,") '28日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY29").ToString.Trim) & """,") '29日
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY30").ToString.Trim) & """,") '30日
                            ' Day 31 of the second calendar ends without a comma because it closes
                            ' the record.
                            sbCsv.Append("""" & FlgHanten(drCalendar_K3.Rows(0)("DAY31").ToString.Trim) & """")  '31日
                        Else
                            sbCsv.Append(""""",") '1日
                            sbCsv.Append(""""",") '2日
                            sbCsv.Append(""""",") '3日
                            sbCsv.Append(""""",") '4日
                            sbCsv.Append(""""",") '5日
                            sbCsv.Append(""""",") '6日
                            sbCsv.Append(""""",") '7日
                            sbCsv.Append(""""",") '8日
                            sbCsv.Append(""""",") '9日
                            sbCsv.Append(""""",") '10日
                            sbCsv.Append(""""",") '11日
                            sbCsv.Append(""""",") '12日
                            sbCsv.Append(""""",") '13日
                            sbCsv.Append(""""",") '14日
                            sbCsv.Append(""""",") '15日
                            sbCsv.Append(""""",") '16日
                            sbCsv.Append(""""",") '17日
                            sbCsv.Append(""""",") '18日
                            sbCsv.Append(""""",") '19日
                            sbCsv.Append(""""",") '20日
                            sbCsv.Append(""""",") '21日
                            sbCsv.Append(""""",") '22日
                            sbCsv.Append(""""",") '23日
                            sbCsv.Append(""""",") '24日
                            sbCsv.Append(""""",") '25日
                            sbCsv.Append(""""",") '26日
                            sbCsv.Append(""""",") '27日
                            sbCsv.Append(""""",") '28日
                            sbCsv.Append(""""",") '29日
                            sbCsv.Append(""""",") '30日
                            sbCsv.Append("""""")                            '31日
                        End If

                        drCalendar_K3 = Nothing
                        sbCsv.Append(vbCrLf)
                        ' Counts record 7 for record 8.
                        intResult_I += 1

                        strUnique = ""
                        strUnique += strShikyuArray(2, cntC0)
                        strUnique += strShikyuArray(0, cntC0)
                        ' Type character 7 places the record after the month's rows of types 2 to
                        ' 6.
                        strUnique += "7"
                        strUnique += "0000000000000"
                        strUnique += CStr(7)        '請求データ種別ID
                        dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                        sbCsv.Clear()

                    End If
                Catch ex As Exception
                    ' A failure in the calendar step drops record 7 for this month and sets
                    ' e.Cancel. Records 8 and 9 are still attempted below.
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                End Try
                '------最終レコードへ集計結果を書き込む-----
                Try
                    ' Records 8 and 9 are added only on the last pass over strShikyuArray. The
                    ' cntC0 loop covers every entry for each facility, so this happens exactly
                    ' once per file, after all monthly counts are known.
                    If cntC0 = (strShikyuArray.GetLength(1) - 1) Then
                        ' Record 8 summarises the file with six counts, each zero-padded to its
                        ' own width.
                        sbCsv.Append("""" & CStr(8) & """,")      'レコード番号：8 固定
                        ' The counts cover the whole file. Field widths differ: 3 basic rows give
                        ' "03", while 3 child rows give "00003".
                        sbCsv.Append("""" & Format(intResult_B, "00") & """,") '---請求B(明細基本)
                        sbCsv.Append("""" & Format(intResult_J, "00000") & """,") '---請求C（明細自動）
                        sbCsv.Append("""" & Format(intResult_Js, "000000000") & """,") '---請求E1（明細チェック記入用）児童
                        sbCsv.Append("""" & Format(intResult_Ss, "000000000") & """,") '---請求E2（明細チェック記入用）施設
                        sbCsv.Append("""" & Format(intResult_S, "000000000") & """,") '---請求F（時間型有り明細）
                        sbCsv.Append("""" & Format(intResult_I, "000000000") & """") '---請求G
                        sbCsv.Append(vbCrLf)

                        strUnique = ""
                        strUnique += strSeikyuArray(2, cntS)
                        ' Using 999999 as the month part puts records 8, 9, A and B after every
                        ' real month of the facility. Inside that block the type character orders
                        ' them 8, 9, A, B, because digits sort before letters.
                        strUnique += "999999"
                        strUnique += "8"
                        strUnique += "0000000000000"
                        strUnique += CStr(8)        '請求データ種別ID
                        dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                        sbCsv.Clear()
                    End If

                    '----------レコード9.締めレコードの登録
                    If cntC0 = (strShikyuArray.GetLength(1) - 1) Then
                        ' Record 9 is the closing record and carries only its number.
                        sbCsv.Append("""" & CStr(9) & """")      'レコード番号：9 固定
                        sbCsv.Append(vbCrLf)

                        strUnique = ""
                        strUnique += strSeikyuArray(2, cntS)
                        ' Month part 999999 and type character 9 place record 9 after record 8 and
                        ' before the staff records.
                        strUnique += "999999"
                        strUnique += "9"
                        strUnique += "0000000000000"
                        strUnique += CStr(9)        '請求データ種別ID
                        dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                        sbCsv.Clear()
                    End If
                Catch ex As Exception
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                End Try

                '---------レコードA(施設職員情報)・レコードB
                If Strings.Left(strSeikyuArray(2, cntS), 4) & "0" = strCityCd AndAlso CInt(strToShikyuYmd) > 201601 Then
                    ' Like records 8 and 9, the staff block runs once per file, on the last pass.
                    If cntC0 = (strShikyuArray.GetLength(1) - 1) Then

                        ' First day of the last month in strShikyuArray, built from its yyyyMM
                        ' text.
                        Dim N_Shikyudate As Date = CDate(Strings.Left(strShikyuArray(0, cntC0), 4) & "/" & Strings.Right(strShikyuArray(0, cntC0), 2) & "/01")
                        Dim N_Shikyudateend As Date = N_Shikyudate.AddMonths(1)
                        N_Shikyudateend.AddDays(-1)

                        '職員情報
                        sql = New StringBuilder
                        ' All staff rows of the facility are read, with no filter on the billing
                        ' months.
                        sql.Append("SELECT * ")
                        sql.Append("FROM M_SHOKUINJOHO ")
                        sql.Append("WHERE SHISETSU_NO = @shisetsu_no  ")
                        ' The ORDER BY does not decide the order in the file. The sort key below
                        ' orders staff by staff number and then by YOBI_06.
                        sql.Append("ORDER BY SHOKUIN_KANA_NAME,SHOKUIN_NO ")

                        ' This Try covers the A and B records. A failure shows a message and sets
                        ' e.Cancel, and the Finally closes the reader and dbconn.
                        Try

                            dbconn.Open()
                            cmd = New NpgsqlCommand(sql.ToString, dbconn)
                            cmd.Parameters.AddWithValue("shisetsu_no", strSeikyuArray(2, cntS))
                            dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                            ' Each staff row read produces one record A.
                            While dr.Read
                                ' Marks that at least one staff row exists, which the B records
                                ' below require.
                                intNen = 1
                                'CSVファイルへ出力
                                sbCsv.Append("""" & "A" & """,")
                                sbCsv.Append("""" & Format(txtSeikyuYMD2.Value, "yyyyMM") & """,")   '処理年月
                                sbCsv.Append("""" & strSeikyuArray(2, cntS) & """,")    '施設番号
                                ' NULL columns are written as empty quoted fields, so every staff
                                ' record has the same column count.
                                If String.IsNullOrEmpty(dr("YOBI_06").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '適用開始日
                                Else
                                    ' Dates are parsed under the ja-JP culture set at the top and
                                    ' written as yyyyMMdd.
                                    sbCsv.Append("""" & Format(Date.Parse(dr("YOBI_06").ToString), "yyyyMMdd") & """,")    '適用開始日
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_07").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '適用終了日
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("YOBI_07").ToString), "yyyyMMdd") & """,")    '適用終了日
                                End If
                                If String.IsNullOrEmpty(dr("SHOKUIN_NAME").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '職員氏名漢字
                                Else
                                    ' Names are written in full-width form, like the child and
                                    ' facility names.
                                    sbCsv.Append("""" & StrConv(dr("SHOKUIN_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,")    '職員氏名漢字
                                End If
                                If String.IsNullOrEmpty(dr("SHOKUIN_KANA_NAME").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '職員氏名かな
                                Else
                                    sbCsv.Append("""" & StrConv(dr("SHOKUIN_KANA_NAME").ToString.Trim, VbStrConv.Wide, 0) & """,")    '職員氏名かな
                                End If
                                If String.IsNullOrEmpty(dr("SEINEN_DATE").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '生年月日
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("SEINEN_DATE").ToString), "yyyyMMdd") & """,")    '生年月日
                                End If
                                If String.IsNullOrEmpty(dr("SEIBETU").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '性別
                                Else
                                    ' SEIBETU 0 is written as 1, 1 as 2, and any other non-empty
                                    ' value as 3.
                                    If dr("SEIBETU").ToString = "0" Then
                                        sbCsv.Append("""" & "1" & """,")    '性別
                                    ElseIf dr("SEIBETU").ToString = "1" Then
                                        sbCsv.Append("""" & "2" & """,")    '性別
                                    Else
                                        sbCsv.Append("""" & "3" & """,")    '性別
                                    End If
                                End If

                                ' Age is written empty when the birth date is missing. Otherwise
                                ' it is computed below.
                                If String.IsNullOrEmpty(dr("SEINEN_DATE").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '年齢
                                Else
                                    Dim calNow As DateTime '現在日時
                                    Dim intAge As Integer '年齢の取得用

                                    calNow = DateAndTime.Now
                                    ' Staff age is taken at the time of the run, not at the
                                    ' billing month, so re-running an old month can give a
                                    ' different age. Example: run on 20250301 with birth date
                                    ' 19900415 gives 349886 / 10000 = 34.9886, so 34.
                                    intAge = Int((Integer.Parse(calNow.ToString("yyyyMMdd")) - Integer.Parse(Format(Date.Parse(dr("SEINEN_DATE").ToString), "yyyyMMdd"))) / 10000)
                                    sbCsv.Append("""" & intAge.ToString.Trim & """,")    '年齢
                                End If
                                If String.IsNullOrEmpty(dr("SYOKUSYU_CD").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '施設での職種
                                Else
                                    sbCsv.Append("""" & dr("SYOKUSYU_CD").ToString.Trim & """,")    '施設での職種
                                End If
                                If String.IsNullOrEmpty(dr("IDO_JIYU").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '異動事由
                                Else
                                    sbCsv.Append("""" & dr("IDO_JIYU").ToString.Trim & """,")    '異動事由
                                End If
                                If String.IsNullOrEmpty(dr("START_DATE").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '施設での職種　開始月
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("START_DATE").ToString), "yyyyMMdd") & """,")    '施設での職種　開始月
                                End If
                                If String.IsNullOrEmpty(dr("END_DATE").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '施設での職種　終了月
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("END_DATE").ToString), "yyyyMMdd") & """,")    '施設での職種　終了月
                                End If
                                If String.IsNullOrEmpty(dr("SHOKUIN_NO").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '職員番号
                                Else
                                    sbCsv.Append("""" & dr("SHOKUIN_NO").ToString.Trim & """,")    '職員番号
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_29").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '退職
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("YOBI_29").ToString), "yyyyMMdd") & """,")    '退職
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_33").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格無し理由
                                Else
                                    sbCsv.Append("""" & dr("YOBI_33").ToString.Trim & """,")    '資格無し理由
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_34").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '無し理由
                                Else
                                    sbCsv.Append("""" & dr("YOBI_34").ToString.Trim & """,")    '無し理由
                                End If
                                ' Cumulative, related and total experience years and months are
                                ' copied as trimmed text.
                                If String.IsNullOrEmpty(dr("RUISEKIKEIKEN_YEAR").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '累積経験 年
                                Else
                                    sbCsv.Append("""" & dr("RUISEKIKEIKEN_YEAR").ToString.Trim & """,")    '累積経験 年
                                End If
                                If String.IsNullOrEmpty(dr("RUISEKIKEIKEN_MONTH").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '累積経験 月
                                Else
                                    sbCsv.Append("""" & dr("RUISEKIKEIKEN_MONTH").ToString.Trim & """,")    '累積経験 月
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_27").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '関連経験 年
                                Else
                                    sbCsv.Append("""" & dr("YOBI_27").ToString.Trim & """,")    '関連経験 年
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_28").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '関連経験 月
                                Else
                                    sbCsv.Append("""" & dr("YOBI_28").ToString.Trim & """,")    '関連経験 月
                                End If
                                If String.IsNullOrEmpty(dr("GOUKEI_YEAR").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '合計経験 年
                                Else
                                    sbCsv.Append("""" & dr("GOUKEI_YEAR").ToString.Trim & """,")    '合計経験 年
                                End If
                                If String.IsNullOrEmpty(dr("GOUKEI_MONTH").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '合計経験 月
                                Else
                                    sbCsv.Append("""" & dr("GOUKEI_MONTH").ToString.Trim & """,")    '合計経験 月
                                End If
                                ' The monthly base pay is copied as text. The three annual wage
                                ' fields below pass through Int after every '.' is removed.
                                If String.IsNullOrEmpty(dr("YOBI_16").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '月額基本給
                                Else
                                    sbCsv.Append("""" & dr("YOBI_16").ToString.Trim & """,")    '月額基本給
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_17").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '賃金年額_基本手当年額
                                Else
                                    ' The text left after the '.' characters are removed must read
                                    ' as a number for Int. An empty value takes the empty branch
                                    ' instead.
                                    sbCsv.Append("""" & Int(dr("YOBI_17").ToString.Replace(".", "")) & """,")    '賃金年額_基本手当年額
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_18").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '賃金年額_諸手当年額
                                Else
                                    sbCsv.Append("""" & Int(dr("YOBI_18").ToString.Replace(".", "")) & """,")    '賃金年額_諸手当年額
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_19").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '賃金年額_賞与等年額
                                Else
                                    sbCsv.Append("""" & Int(dr("YOBI_19").ToString.Replace(".", "")) & """,")    '賃金年額_賞与等年額
                                End If
                                ' The three personnel-cost fields and the employment fields are
                                ' copied as trimmed text.
                                If String.IsNullOrEmpty(dr("YOBI_22").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '人件費対象年額_基本手当年額
                                Else
                                    sbCsv.Append("""" & dr("YOBI_22").ToString.Trim & """,")    '人件費対象年額_基本手当年額
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_23").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '人件費対象年額_諸手当年額
                                Else
                                    sbCsv.Append("""" & dr("YOBI_23").ToString.Trim & """,")    '人件費対象年額_諸手当年額
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_24").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '人件費対象年額_賞与等年額
                                Else
                                    sbCsv.Append("""" & dr("YOBI_24").ToString.Trim & """,")    '人件費対象年額_賞与等年額
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_20").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '雇用関係
                                Else
                                    sbCsv.Append("""" & dr("YOBI_20").ToString.Trim & """,")    '雇用関係
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_21").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '雇用形態
                                Else
                                    sbCsv.Append("""" & dr("YOBI_21").ToString.Trim & """,")    '雇用形態
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_26").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '兼務1
                                Else
                                    sbCsv.Append("""" & dr("YOBI_26").ToString.Trim & """,")    '兼務1
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_25").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '兼務2
                                Else
                                    sbCsv.Append("""" & dr("YOBI_25").ToString.Trim & """,")    '兼務2
                                End If
                                ' An empty qualification code is written as "01", and an empty
                                ' acquisition method below as "49", instead of being left blank.
                                ' The same holds for qualifications 2 to 4.
                                If String.IsNullOrEmpty(dr("SIKAKU_CD1").ToString) Then
                                    sbCsv.Append("""" & "01" & """,")    '資格1
                                Else
                                    ' The stored qualification code passes through ChangeShikakuCd
                                    ' before it is written.
                                    sbCsv.Append("""" & ChangeShikakuCd(dr("SIKAKU_CD1").ToString.Trim) & """,")    '資格1
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKUSHUTOKU_DATE1").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格取得日1
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("SIKAKUSHUTOKU_DATE1").ToString), "yyyyMMdd") & """,")    '資格取得日1
                                End If
                                ' Each qualification slot writes its code, acquisition date,
                                ' method and certification limit in that order, for slots 1 to 4.
                                If String.IsNullOrEmpty(dr("YOBI_08").ToString) Then
                                    sbCsv.Append("""" & "49" & """,")    '取得方法1
                                Else
                                    sbCsv.Append("""" & dr("YOBI_08").ToString.Trim & """,")    '取得方法1
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_09").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格認定期限1
                                Else
                                    sbCsv.Append("""" & dr("YOBI_09").ToString.Trim & """,")    '資格認定期限1
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKU_CD2").ToString) Then
                                    sbCsv.Append("""" & "01" & """,")    '資格2
                                Else
                                    sbCsv.Append("""" & ChangeShikakuCd(dr("SIKAKU_CD2").ToString.Trim) & """,")    '資格2
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKUSHUTOKU_DATE2").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格取得日2
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("SIKAKUSHUTOKU_DATE2").ToString), "yyyyMMdd") & """,")    '資格取得日2
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_10").ToString) Then
                                    sbCsv.Append("""" & "49" & """,")    '取得方法2
                                Else
                                    sbCsv.Append("""" & dr("YOBI_10").ToString.Trim & """,")    '取得方法2
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_11").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格認定期限2
                                Else
                                    sbCsv.Append("""" & dr("YOBI_11").ToString.Trim & """,")    '資格認定期限2
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKU_CD3").ToString) Then
                                    sbCsv.Append("""" & "01" & """,")    '資格3
                                Else
                                    sbCsv.Append("""" & ChangeShikakuCd(dr("SIKAKU_CD3").ToString.Trim) & """,")    '資格3
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKUSHUTOKU_DATE3").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格取得日3
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("SIKAKUSHUTOKU_DATE3").ToString), "yyyyMMdd") & """,")    '資格取得日3
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_12").ToString) Then
                                    sbCsv.Append("""" & "49" & """,")    '取得方法3
                                Else
                                    sbCsv.Append("""" & dr("YOBI_12").ToString.Trim & """,")    '取得方法3
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_13").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格認定期限3
                                Else
                                    sbCsv.Append("""" & dr("YOBI_13").ToString.Trim & """,")    '資格認定期限3
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKU_CD4").ToString) Then
                                    sbCsv.Append("""" & "01" & """,")    '資格4
                                Else
                                    sbCsv.Append("""" & ChangeShikakuCd(dr("SIKAKU_CD4").ToString.Trim) & """,")    '資格4
                                End If
                                If String.IsNullOrEmpty(dr("SIKAKUSHUTOKU_DATE4").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格取得日4
                                Else
                                    sbCsv.Append("""" & Format(Date.Parse(dr("SIKAKUSHUTOKU_DATE4").ToString), "yyyyMMdd") & """,")    '資格取得日4
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_14").ToString) Then
                                    sbCsv.Append("""" & "49" & """,")    '取得方法4
                                Else
                                    sbCsv.Append("""" & dr("YOBI_14").ToString.Trim & """,")    '取得方法4
                                End If
                                If String.IsNullOrEmpty(dr("YOBI_15").ToString) Then
                                    sbCsv.Append("""" & "" & """,")    '資格認定期限4
                                Else
                                    sbCsv.Append("""" & dr("YOBI_15").ToString.Trim & """,")    '資格認定期限4
                                End If
                                If String.IsNullOrEmpty(dr("BIKOU").ToString) Then
                                    sbCsv.Append("""" & "" & """")    '備考
                                Else
                                    sbCsv.Append("""" & dr("BIKOU").ToString.Trim & """")    '備考
                                End If
                                ' Combines YOBI_31 and YOBI_32. Both empty give "00"; only YOBI_32
                                ' gives "00" followed by it; only YOBI_31 gives it alone; both
                                ' give the two joined, so "1" and "2" give "12". Each branch
                                ' starts with the comma because BIKOU above closes without one.
                                If String.IsNullOrEmpty(dr("YOBI_31").ToString) AndAlso String.IsNullOrEmpty(dr("YOBI_32").ToString) Then
                                    sbCsv.Append("," & """" & "00" & """")    '介護職員経験区分
                                Else
                                    If String.IsNullOrEmpty(dr("YOBI_31").ToString) Then
                                        sbCsv.Append("," & """" & "00" + dr("YOBI_32").ToString.Trim & """")    '介護職員経験区分
                                    Else
                                        If String.IsNullOrEmpty(dr("YOBI_32").ToString) Then
                                            sbCsv.Append("," & """" & dr("YOBI_31").ToString.Trim & """")    '介護職員経験区分
                                        Else
                                            sbCsv.Append("," & """" & dr("YOBI_31").ToString.Trim + dr("YOBI_32").ToString.Trim & """")    '介護職員経験区分
                                        End If
                                    End If
                                End If
                                sbCsv.Append(vbCrLf)

                                strUnique = ""
                                ' The key begins with the facility of the last entry, month part
                                ' 999999 and type character A. Staff rows therefore follow record
                                ' 9 and come before the B records, since "A" sorts before "B".
                                strUnique += strShikyuArray(2, cntC0)
                                strUnique += "999999"
                                strUnique += "A"
                                ' The key needs a numeric SHOKUIN_NO and a date in YOBI_06. A
                                ' missing value in either makes CLng or Date.Parse throw, and the
                                ' Catch below then cancels the run.
                                strUnique += Format(CLng(dr("SHOKUIN_NO").ToString.Trim), "000000")
                                strUnique += "A"
                                ' YOBI_06 written as yyyyMMdd orders one staff member's rows by
                                ' start date.
                                strUnique += Format(Date.Parse(dr("YOBI_06").ToString), "yyyyMMdd")

                                dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})
                                sbCsv.Clear()

                            End While

                            cmd.Dispose()
                            ' The staff reader is closed before the B queries reuse dbconn.
                            dr.Close()

                            ' B records are produced only when at least one staff row was written.
                            If intNen = 1 Then

                                'レコード番号：B 毎月毎に作成
                                sql = New StringBuilder

                                ' strSakugenA receives the value written in the 多機能型での減算 field,
                                ' and strSakugenB the month number used to choose the column it is
                                ' read from.
                                Dim strSakugenA As String = ""
                                Dim strSakugenB As String = ""

                                '施設情報
                                Dim strHININ0 As String = "0"           '加算フラグ
                                Dim strHININ1 As String = "0"           '加算フラグ
                                Dim strHININ2 As String = "0"           '加算フラグ
                                Dim strHININ3 As String = "0"           '加算フラグ
                                Dim strHININ4 As String = "0"           '加算フラグ
                                Dim strHININ5 As String = "0"           '加算フラグ
                                Dim strHININ6 As String = "0"           '加算フラグ
                                Dim intLastHanNumber As Integer = 0

                                Dim dtmMinShikyuTaisyoYMD As Date
                                Dim dtmMaxShikyuTaisyoYMD As Date
                                Dim dtmShikyuTaisyoYMD As Date

                                ' The month range comes from every facility-table row of the
                                ' facility, not just this run's months, so the B records can cover
                                ' months outside the range in the file name.
                                sql.Append("SELECT MIN(shikyutaisyo_date) AS MIN_SHIKYUTAISYO_DATE, MAX(shikyutaisyo_Date) AS MAX_SHIKYUTAISYO_DATE ")
                                sql.Append("FROM T_SEIKYUM_S_M ")
                                sql.Append("WHERE SHISETSU_NO = @shisetsu_no ")

                                cmd = New NpgsqlCommand(sql.ToString, dbconn)
                                cmd.Parameters.AddWithValue("shisetsu_no", strSeikyuArray(2, cntS))
                                dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                                ' MIN and MAX always return one row. A facility with no
                                ' T_SEIKYUM_S_M rows gets NULLs, which cannot become dates and
                                ' throw. Left 4 and Right 2 turn "202404" into "2024/04/01".
                                dr.Read()

                                If dr.HasRows = True Then
                                    dtmMinShikyuTaisyoYMD = CDate(Strings.Left(dr("MIN_SHIKYUTAISYO_DATE").ToString.Trim, 4) & "/" & Strings.Right(dr("MIN_SHIKYUTAISYO_DATE").ToString.Trim, 2) & "/01")
                                    dtmMaxShikyuTaisyoYMD = CDate(Strings.Left(dr("MAX_SHIKYUTAISYO_DATE").ToString.Trim, 4) & "/" & Strings.Right(dr("MAX_SHIKYUTAISYO_DATE").ToString.Trim, 2) & "/01")
                                End If
                                ' The month loop starts at the earliest stored month.
                                dtmShikyuTaisyoYMD = dtmMinShikyuTaisyoYMD

                                cmd.Dispose()
                                dr.Close()

                                ' One B record per month, from the earliest to the latest stored
                                ' month with both included. For example, 202403 to 202405 gives
                                ' three records.
                                While dtmShikyuTaisyoYMD <= dtmMaxShikyuTaisyoYMD

                                    Dim intYear As Integer

                                    strSakugenA = ""
                                    strSakugenB = ""

                                    ' January to March belong to the year that started the
                                    ' previous April, so a February reads the CALENDAR_YEAR row of
                                    ' the year before.
                                    If dtmShikyuTaisyoYMD.Month < 4 Then
                                        intYear = dtmShikyuTaisyoYMD.Year - 1
                                    Else
                                        intYear = dtmShikyuTaisyoYMD.Year
                                    End If

                                    sql = New StringBuilder
                                    sql.Append("SELECT * ")
                                    sql.Append("FROM M_MONTHLY_INPUT_S ")
                                    sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                                    ' The year is placed in the SQL text as a quoted literal,
                                    ' while the facility number is passed as a parameter.
                                    sql.Append("CALENDAR_YEAR = '" & intYear & "' AND ")
                                    sql.Append("INPUT_SBT = '04'")

                                    cmd = New NpgsqlCommand(sql.ToString, dbconn)
                                    cmd.Parameters.AddWithValue("shisetsu_no", strSeikyuArray(2, cntS))
                                    dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                                    ' Only the first monthly input row is read.
                                    dr.Read()

                                    ' CStr of a month number has no leading zero, so strSakugenB
                                    ' becomes the plain month number, for example "3" or "11".
                                    If Strings.Left(CStr(dtmShikyuTaisyoYMD.Month), 1) = "0" Then
                                        strSakugenB = Strings.Left(CStr(dtmShikyuTaisyoYMD.Month), 1)
                                    Else
                                        strSakugenB = CStr(dtmShikyuTaisyoYMD.Month)
                                    End If

                                    If dr.HasRows = True Then
                                        ' The column name is m plus the month number without
                                        ' padding, m1 to m12. With no monthly input row the value
                                        ' stays empty and is written as "0" below.
                                        strSakugenA = dr("m" & strSakugenB).ToString.Trim
                                    End If

                                    cmd.Dispose()
                                    dr.Close()

                                    sql = New StringBuilder
                                    ' The version used for the counts defaults to the highest
                                    ' stored version. A month being sent in this run uses the
                                    ' version chosen in the grid instead.
                                    intLastHanNumber = Max_Han_No("T_SEIKYUM_J_M", CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00"), strSeikyuArray(2, cntS))

                                    For i As Integer = 0 To strShikyuArray.GetLength(1) - 1
                                        ' The month is rebuilt as yyyyMM with a two-digit month,
                                        ' so month 4 gives the suffix "04" and matches the entry
                                        ' text.
                                        If strShikyuArray(0, i) = CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") And strShikyuArray(2, i) = strSeikyuArray(2, cntS) Then
                                            ' The version text is converted to Integer by the
                                            ' assignment, and the first matching entry decides it.
                                            intLastHanNumber = strShikyuArray(1, i)
                                            Exit For
                                        End If
                                    Next

                                    ' Each COUNT subquery returns exactly one row, so the cross
                                    ' join yields one row per facility master row valid in that
                                    ' month. With no such row, no B record is written for the
                                    ' month.
                                    sql.Append("SELECT * ")
                                    sql.Append("FROM ")
                                    sql.Append("( ")
                                    sql.Append("SELECT * ")
                                    sql.Append("FROM M_SHISETSUJOHO ")
                                    sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND ")
                                    ' The month is embedded as a quoted yyyyMM literal and
                                    ' compared, as text, with the facility's validity range.
                                    sql.Append("'" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812')")
                                    sql.Append(") A ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    ' N0, N1 and N2 count children with YOBI_01 '1' and NINTEI_KBN
                                    ' '1' in class age 2, class age 3, and class age 4 or more.
                                    sql.Append("SELECT COUNT(*) ")
                                    sql.Append(" AS N0 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND  ")
                                    ' Each count is taken for the single version in
                                    ' intLastHanNumber, which is written into the SQL text as a
                                    ' number.
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("CLASS_NENREI = 2 AND ")
                                    sql.Append("YOBI_01 = '1' AND ")
                                    sql.Append("NINTEI_KBN = '1'  ")
                                    sql.Append(") T_N0 ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    sql.Append("SELECT COUNT(*)  ")
                                    sql.Append(" AS N1 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND  ")
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("CLASS_NENREI = 3 AND  ")
                                    sql.Append("YOBI_01 = '1' AND ")
                                    sql.Append("NINTEI_KBN = '1' ")
                                    sql.Append(") T_N1 ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    sql.Append("SELECT COUNT(*)  ")
                                    sql.Append(" AS N2 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND  ")
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("CLASS_NENREI >= 4 AND  ")
                                    sql.Append("YOBI_01 = '1' AND  ")
                                    sql.Append("NINTEI_KBN = '1' ")
                                    sql.Append(") T_N2 ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    ' N3 and N4 count class age 3, and class age 4 or more, with
                                    ' NINTEI_KBN '2', JUGYOUINWAKJIDOU_KBN '1' and YOBI_01 '1'.
                                    sql.Append("SELECT COUNT(*)  ")
                                    sql.Append(" AS N3 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND  ")
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("CLASS_NENREI = 3 AND  ")
                                    sql.Append("JUGYOUINWAKJIDOU_KBN = '1' AND  ")
                                    sql.Append("YOBI_01 = '1' AND  ")
                                    sql.Append("NINTEI_KBN = '2' ")
                                    sql.Append(") T_N3 ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    sql.Append("SELECT COUNT(*)  ")
                                    sql.Append(" AS N4 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND ")
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("CLASS_NENREI >= 4 AND  ")
                                    sql.Append("JUGYOUINWAKJIDOU_KBN = '1' AND  ")
                                    sql.Append("YOBI_01 = '1' AND  ")
                                    sql.Append("NINTEI_KBN = '2' ")
                                    sql.Append(") T_N4 ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    ' N5 and N6 count class age 0, and class age 1 or 2, with
                                    ' NINTEI_KBN '3', JUGYOUINWAKJIDOU_KBN '1' and YOBI_01 '1'.
                                    sql.Append("SELECT COUNT(*)  ")
                                    sql.Append(" AS N5 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND  ")
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("CLASS_NENREI = 0 AND  ")
                                    sql.Append("JUGYOUINWAKJIDOU_KBN = '1' AND  ")
                                    sql.Append("YOBI_01 = '1' AND  ")
                                    sql.Append("NINTEI_KBN = '3' ")
                                    sql.Append(") T_N5 ")
                                    sql.Append(", ")
                                    sql.Append("( ")
                                    sql.Append("SELECT COUNT(*)  ")
                                    sql.Append(" AS N6 ")
                                    sql.Append("FROM T_SEIKYUM_J_M ")
                                    sql.Append("WHERE ")
                                    sql.Append("SHISETSU_NO = @shisetsu_no AND ")
                                    sql.Append("SHIKYUTAISYO_DATE = '" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & "' AND  ")
                                    sql.Append("HAN_NO = " & intLastHanNumber & " AND ")
                                    sql.Append("(CLASS_NENREI = 1 OR CLASS_NENREI = 2) AND ")
                                    sql.Append("JUGYOUINWAKJIDOU_KBN = '1' AND  ")
                                    sql.Append("YOBI_01 = '1' AND  ")
                                    sql.Append("NINTEI_KBN = '3' ")
                                    sql.Append(") T_N6 ")

                                    cmd = New NpgsqlCommand(sql.ToString, dbconn)
                                    cmd.Parameters.AddWithValue("shisetsu_no", strSeikyuArray(2, cntS))
                                    dr = cmd.ExecuteReader(System.Data.CommandBehavior.Default)

                                    ' One B record is written per returned row, that is, per
                                    ' facility master row valid in the month.
                                    While dr.Read

                                        If String.IsNullOrEmpty(dr("N0").ToString) = False Then
                                            ' Parentheses are stripped from the count text. An
                                            ' empty count leaves the "0" default in place.
                                            strHININ0 = dr("N0").ToString.Replace("(", "").Replace(")", "")
                                        End If
                                        If String.IsNullOrEmpty(dr("N1").ToString) = False Then
                                            strHININ1 = dr("N1").ToString.Replace("(", "").Replace(")", "")
                                        End If
                                        If String.IsNullOrEmpty(dr("N2").ToString) = False Then
                                            strHININ2 = dr("N2").ToString.Replace("(", "").Replace(")", "")
                                        End If
                                        If String.IsNullOrEmpty(dr("N3").ToString) = False Then
                                            strHININ3 = dr("N3").ToString.Replace("(", "").Replace(")", "")
                                        End If
                                        If String.IsNullOrEmpty(dr("N4").ToString) = False Then
                                            strHININ4 = dr("N4").ToString.Replace("(", "").Replace(")", "")
                                        End If
                                        If String.IsNullOrEmpty(dr("N5").ToString) = False Then
                                            strHININ5 = dr("N5").ToString.Replace("(", "").Replace(")", "")
                                        End If
                                        If String.IsNullOrEmpty(dr("N6").ToString) = False Then
                                            strHININ6 = dr("N6").ToString.Replace("(", "").Replace(")", "")
                                        End If

                                        ' Record B holds its type, the month as yyyyMM, the
                                        ' facility number, five service flags, the 多機能型での減算 value,
                                        ' an empty reason field and seven counts.
                                        sbCsv.Append("""" & "B" & """,")
                                        sbCsv.Append("""" & CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00") & """,")    '処理年月
                                        sbCsv.Append("""" & strSeikyuArray(2, cntS) & """,")
                                        ' A missing service flag is written as "0".
                                        If String.IsNullOrEmpty(dr("ITIJI_HOIKU").ToString) = True Then
                                            sbCsv.Append("""" & "0" & """,")
                                        Else
                                            sbCsv.Append("""" & dr("ITIJI_HOIKU").ToString.Trim & """,")
                                        End If
                                        If String.IsNullOrEmpty(dr("TIIKIKOSODATE_SHIEN_CENTER").ToString) = True Then
                                            sbCsv.Append("""" & "0" & """,")
                                        Else
                                            sbCsv.Append("""" & dr("TIIKIKOSODATE_SHIEN_CENTER").ToString.Trim & """,")
                                        End If
                                        If String.IsNullOrEmpty(dr("BYOUGOJI_HOIKU").ToString) = True Then
                                            sbCsv.Append("""" & "0" & """,")
                                        Else
                                            sbCsv.Append("""" & dr("BYOUGOJI_HOIKU").ToString.Trim & """,")
                                        End If
                                        If String.IsNullOrEmpty(dr("ITIJI_AZUKARI").ToString) = True Then
                                            sbCsv.Append("""" & "0" & """,")
                                        Else
                                            sbCsv.Append("""" & dr("ITIJI_AZUKARI").ToString.Trim & """,")
                                        End If
                                        If String.IsNullOrEmpty(dr("YUUKYU_SANKYUU_BYOUKYUU_SEIDO").ToString) = True Then
                                            sbCsv.Append("""" & "0" & """,")
                                        Else
                                            sbCsv.Append("""" & dr("YUUKYU_SANKYUU_BYOUKYUU_SEIDO").ToString.Trim & """,")
                                        End If
                                        ' An empty monthly value is written as "0".
                                        If strSakugenA = "" Then
                                            sbCsv.Append("""" & "0" & """,")    '多機能型での減算
                                        Else
                                            sbCsv.Append("""" & strSakugenA & """,")    '多機能型での減算
                                        End If
                                        ' The reason field is written empty.
                                        sbCsv.Append("""" & "" & """,")    '減算事由
                                        sbCsv.Append("""" & strHININ0 & """,")    '加算０人
                                        sbCsv.Append("""" & strHININ1 & """,")    '加算１人
                                        sbCsv.Append("""" & strHININ2 & """,")    '加算２人
                                        ' The last four counts are reported only for SHISETSU_SBT
                                        ' 12; other types write 0. strShisetsuSbt comes from the
                                        ' facility row read for the current month pass, not from
                                        ' the month of this B record.
                                        If strShisetsuSbt = "12" Then
                                            sbCsv.Append("""" & strHININ3 & """,")    '加算３人
                                            sbCsv.Append("""" & strHININ4 & """,")    '加算４人
                                            sbCsv.Append("""" & strHININ5 & """,")    '加算５人
                                            sbCsv.Append("""" & strHININ6 & """")    '加算６人
                                        Else
                                            sbCsv.Append("""" & "0" & """,")    '加算３人
                                            sbCsv.Append("""" & "0" & """,")    '加算４人
                                            sbCsv.Append("""" & "0" & """,")    '加算５人
                                            sbCsv.Append("""" & "0" & """")    '加算６人
                                        End If
                                        sbCsv.Append(vbCrLf)

                                        strUnique = ""
                                        ' Within the 999999 block, type character B sorts after
                                        ' the staff records' A, and the yyyyMM month in the key
                                        ' orders the B records by month.
                                        strUnique += strShikyuArray(2, cntC0)
                                        strUnique += "999999"
                                        strUnique += "B"
                                        strUnique += CStr(dtmShikyuTaisyoYMD.Year) & dtmShikyuTaisyoYMD.Month.ToString("00")
                                        strUnique += "B"

                                        ' The record text stays in sbCsv until the Clear after
                                        ' this loop, and Trim removes its line break before
                                        ' storage.
                                        dtCsv.Rows.Add(New Object() {strUnique, sbCsv.ToString.Trim})

                                    End While

                                    cmd.Dispose()

                                    If dr IsNot Nothing Then
                                        dr.Close()
                                    End If

                                    ' Reset so a month whose query returns no row does not reuse
                                    ' the previous month's counts.
                                    strHININ0 = "0"
                                    strHININ1 = "0"
                                    strHININ2 = "0"
                                    strHININ3 = "0"
                                    strHININ4 = "0"
                                    strHININ5 = "0"
                                    strHININ6 = "0"
                                    intLastHanNumber = 0

                                    sbCsv.Clear()

                                    ' Steps one month at a time from the first of the month, so
                                    ' the day stays valid in every month.
                                    dtmShikyuTaisyoYMD = DateAdd("m", 1, dtmShikyuTaisyoYMD)

                                End While

                                ' Closes the command and reader of the month loop. The Finally
                                ' below repeats the guarded Close.
                                cmd.Dispose()
                                dr.Close()

                            End If

                            '-----------レコード A次(施設職員情報)レコード終わり-----------
                        Catch ex As Exception
                            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            e.Cancel = True
                            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                        Finally
                            cmd.Dispose()
                            If dr IsNot Nothing Then
                                dr.Close()
                            End If
                            ' dbconn is closed whether or not the staff step succeeded, so the
                            ' next facility can open it again.
                            dbconn.Close()
                        End Try
                    End If
                End If

            Next

            ' Rows reach the file in sort-key order, not in the order the queries returned them.
            ' Changing any key layout above moves records within the file.
            Dim dv As New DataView(dtCsv)
            dv.Sort = "ソートキー ASC"
            ' n is the number of rows stored for this facility.
            Dim n As Integer = dv.Count

            For i As Integer = 0 To n - 1
                ' Stored records were trimmed, so vbCrLf is added back here, and the text in sbCsv
                ' ends with a line break after the last record.
                sbCsv.Append(dv(i).Item(1).ToString & vbCrLf)
            Next

            ' A facility with no records gets neither a CSV nor a zip.
            If dv.Count > 0 Then
                Try
                    '請求明細ファイルの生成
                    Dim sw As New StreamWriter(strPath & strCsvFileNm, False, System.Text.Encoding.GetEncoding("shift_jis"))
                    sw.Write(sbCsv.ToString)
                    ' Dispose flushes the writer and releases the file, so the zip step can read
                    ' it.
                    sw.Dispose()

                Catch ex As IOException
                    ' Only IOException is caught here, and the zip step below still runs after a
                    ' failed write.
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                End Try

                ' Cleared so the next facility's file starts without these rows.
                dtCsv.Clear()

                ' Replaces the last three characters, "csv", with "zip", so "…(202504).csv"
                ' becomes "…(202504).zip".
                Dim strZipFileNm As String = Mid(strPath & strCsvFileNm, 1, ((strPath & strCsvFileNm).Length - 3)) & "zip"

                Try
                    Using zip As New ZipFile
                        ' BestCompression gives up speed in favour of the smallest archive.
                        zip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression '--　圧縮レベル hightest
                        ' Code page 932 is the Shift-JIS code page, the same encoding as the CSV.
                        zip.AlternateEncoding = System.Text.Encoding.GetEncoding(932)
                        ' An empty folder name stores the file at the archive root, without its
                        ' disk path.
                        zip.AddFile(strPath & strCsvFileNm, "")
                        ' The zip is saved beside the CSV under the same base name.
                        zip.Save(strZipFileNm) 'zipを保存
                        ' The CSV is deleted only after the zip is saved. If Save throws, the CSV
                        ' stays on disk.
                        Call File.Delete(strPath & strCsvFileNm) 'CSVを削除
                    End Using

                Catch ex As Exception
                    ' A zip failure shows a message and is logged, but e.Cancel is not set here.
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                End Try
            End If
        Next

        ' The client path is relative to the working directory. Timer_Start goes through Invoke
        ' because DoWork runs off the UI thread.
        If intDataTransmissionFlg = 1 Then
            ' The client is started after every facility's file has been handled, and only when
            ' intDataTransmissionFlg is 1.
            Call Process.Start("..\FZCLIENT\FZCLIENT.exe")

            ' Invoke runs Timer_Start on the form's thread and waits for it to return.
            Invoke(New SetFocusDelegate(AddressOf Timer_Start)) '----- V4.0.5 -----
        End If

    End Sub

    ''' <summary>
    ''' Copies each name and value pair into the command. AddWithValue infers the database type from
    ''' the .NET value, so versions go in as Integer and months and facility numbers as String.
    ''' </summary>
    Private Shared Sub AddSqlParameters(cmd As NpgsqlCommand, prms As Dictionary(Of String, Object))
        ' The names in the map have no @ prefix, and Npgsql matches them to the @ placeholders in
        ' the SQL text.
        For Each prm As KeyValuePair(Of String, Object) In prms
            cmd.Parameters.AddWithValue(prm.Key, prm.Value)
        Next
    End Sub

#End Region

End Class
