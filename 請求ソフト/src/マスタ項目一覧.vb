Imports Npgsql
Imports System.Text

''' <summary>
''' 施設・事業所情報、職員情報の登録画面で使う項目一覧（列名と値の一覧）の共通処理。
''' 画面の個別の部品が持たない列は、すべてこの一覧で入力する。
''' </summary>
Module マスタ項目一覧

    ''' <summary>登録・更新情報の列（画面には出さず、処理時に値を設定する）</summary>
    Private ReadOnly aryKanriCol As String() = {"create_time", "update_time", "create_user_id", "create_user_name", "update_user_id", "update_user_name", "version", "s_version"}

    ''' <summary>
    ''' SQLを実行し、結果をデータテーブルで返す
    ''' </summary>
    ''' <param name="strSQL">SQL文（値は@P0、@P1…）</param>
    ''' <param name="aryParam">パラメータの値</param>
    Friend Function SelectTable(ByVal strSQL As String, ByVal ParamArray aryParam As Object()) As DataTable
        ' SelectTable opens its own connection on each call and closes it in Finally, so the
        ' connection is released even when Fill throws. The exception still reaches the caller.
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim dt As New DataTable
        Try
            cn.Open()
            Dim da As New NpgsqlDataAdapter(strSQL, cn)
            ' Values bind by position: the first value binds to @P0, the second to @P1, and so on,
            ' so the SQL text must use those names in that order.
            For i As Integer = 0 To aryParam.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@P" & i, aryParam(i))
            Next
            da.Fill(dt)
        Finally
            cn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' テーブルの列を一覧に追加する（strHideColに含まれる列と登録・更新情報は除く）
    ''' </summary>
    ''' <param name="dgv">項目一覧</param>
    ''' <param name="dt">対象テーブル（行があれば１行目の値、無ければ列の既定値を表示）</param>
    ''' <param name="strTag">テーブルの識別（行のTagに設定）</param>
    Friend Sub SetKoumoku(ByVal dgv As DataGridView, ByVal dt As DataTable, ByVal strTag As String, ByVal ParamArray strHideCol As String())
        For Each col As DataColumn In dt.Columns
            ' Column 0 is skipped because InsertCommand fills it from a sequence and UpdateCommand
            ' uses it as the key. Hidden names must be lower case, since the column name is
            ' lowered before the lookup.
            If col.Ordinal = 0 OrElse strHideCol.Contains(col.ColumnName.ToLower) OrElse aryKanriCol.Contains(col.ColumnName.ToLower) Then
                Continue For
            End If
            ' With no rows, a new record is being entered, so the column default is shown. DBNull
            ' becomes an empty string through Convert.ToString.
            Dim objValue As Object = If(dt.Rows.Count > 0, dt.Rows(0)(col), col.DefaultValue)
            '日付のみの値は年月日で表示する
            If TypeOf objValue Is Date AndAlso CDate(objValue).TimeOfDay = TimeSpan.Zero Then
                objValue = Format(objValue, "yyyy/MM/dd")
            End If
            Dim intRow As Integer = dgv.Rows.Add(col.ColumnName.ToUpper, Convert.ToString(objValue))
            ' The Tag separates rows from different tables, so the same column name can appear for
            ' two tables in one grid.
            dgv.Rows(intRow).Tag = strTag
        Next
    End Sub

    ''' <summary>一覧の値を取得する（項目がない場合は空）</summary>
    Friend Function GetKoumoku(ByVal dgv As DataGridView, ByVal strTag As String, ByVal strColNm As String) As String
        For Each row As DataGridViewRow In dgv.Rows
            ' Names compare without case, so ColumnValue's lower-case names find these upper-case
            ' rows. The first match wins, and its value is trimmed.
            If row.Tag = strTag AndAlso String.Equals(row.Cells(0).Value, strColNm, StringComparison.OrdinalIgnoreCase) Then
                Return Convert.ToString(row.Cells(1).Value).Trim
            End If
        Next
        Return ""
    End Function

    ''' <summary>一覧の値を設定する</summary>
    Friend Sub SetKoumokuValue(ByVal dgv As DataGridView, ByVal strTag As String, ByVal strColNm As String, ByVal strValue As String)
        For Each row As DataGridViewRow In dgv.Rows
            ' Unlike GetKoumoku, every matching row is set. A name with no row is ignored.
            If row.Tag = strTag AndAlso String.Equals(row.Cells(0).Value, strColNm, StringComparison.OrdinalIgnoreCase) Then
                row.Cells(1).Value = strValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' 列の値を決める（固定値 → 登録・更新情報 → 一覧の値の順）。空はNULL。
    ''' </summary>
    Private Function ColumnValue(ByVal col As DataColumn, ByVal dgv As DataGridView, ByVal strTag As String, ByVal dicKotei As Dictionary(Of String, Object)) As Object
        Dim strColNm As String = col.ColumnName.ToLower
        ' A key present in dicKotei wins even when its value is Nothing, which is stored as NULL.
        ' Keys must be lower case to match.
        If dicKotei.ContainsKey(strColNm) Then
            Return If(dicKotei(strColNm), DBNull.Value)
        End If
        Select Case strColNm
            Case "create_time", "update_time"
                ' Formatting and parsing again drops fractions of a second.
                Return CDate(Now.ToString("yyyy-MM-dd HH:mm:ss"))
            Case "create_user_id", "update_user_id"
                Return If(strUser_Id, "")
            Case "create_user_name", "update_user_name"
                Return If(strUser_Name, "")
            Case "version"
                Return If(strMasterVer, "")
            Case "s_version"
                Return If(strSeikyuVer, "")
        End Select
        Dim strValue As String = GetKoumoku(dgv, strTag, strColNm)
        ' Blank text becomes NULL, because GetKoumoku trims it to "". Text that does not convert,
        ' such as "abc" for a numeric column, throws, and no command is built.
        If strValue = "" Then
            Return DBNull.Value
        ElseIf col.DataType Is GetType(TimeSpan) Then
            Return TimeSpan.Parse(strValue)
        Else
            Return Convert.ChangeType(strValue, col.DataType)
        End If
    End Function

    ''' <summary>
    ''' 一覧の値から登録SQLを作成する（先頭列のPKはシーケンスから採番）
    ''' </summary>
    Friend Function InsertCommand(ByVal dt As DataTable, ByVal strTable As String, ByVal strSeq As String, ByVal dgv As DataGridView, ByVal strTag As String, ByVal dicKotei As Dictionary(Of String, Object)) As NpgsqlCommand
        ' The command is attached to the shared update connection but not executed, so the caller
        ' runs it. dt supplies only the column names and types.
        Dim cmd As New NpgsqlCommand("", ncnConn_Koushin)
        Dim sbdCol As New StringBuilder(dt.Columns(0).ColumnName)
        Dim sbdVal As New StringBuilder("nextval('" & strSeq & "')")
        For i As Integer = 1 To dt.Columns.Count - 1
            sbdCol.Append("," & dt.Columns(i).ColumnName)
            sbdVal.Append(",@P" & i)
            cmd.Parameters.AddWithValue("@P" & i, ColumnValue(dt.Columns(i), dgv, strTag, dicKotei))
        Next
        ' With columns id, name and sequence s, this gives "INSERT INTO t (id,name) VALUES
        ' (nextval('s'),@P1)". Parameter numbers follow the column index, so they start at 1.
        cmd.CommandText = "INSERT INTO " & strTable & " (" & sbdCol.ToString & ") VALUES (" & sbdVal.ToString & ")"
        Return cmd
    End Function

    ''' <summary>
    ''' 一覧の値から更新SQLを作成する（先頭列のPKで更新、登録情報は変えない）
    ''' </summary>
    Friend Function UpdateCommand(ByVal dt As DataTable, ByVal strTable As String, ByVal dgv As DataGridView, ByVal strTag As String, ByVal dicKotei As Dictionary(Of String, Object)) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand("", ncnConn_Koushin)
        Dim sbdSet As New StringBuilder
        For i As Integer = 1 To dt.Columns.Count - 1
            ' create_ columns keep their stored values. Numbering still follows the column index,
            ' so gaps such as @P1 and @P3 can occur.
            If dt.Columns(i).ColumnName.ToLower.StartsWith("create_") Then
                Continue For
            End If
            sbdSet.Append(If(sbdSet.Length = 0, "", ",") & dt.Columns(i).ColumnName & " = @P" & i)
            cmd.Parameters.AddWithValue("@P" & i, ColumnValue(dt.Columns(i), dgv, strTag, dicKotei))
        Next
        ' dt must have a row, and its first column is the key of the record to update. An empty
        ' table throws here.
        cmd.Parameters.AddWithValue("@PK", dt.Rows(0)(0))
        cmd.CommandText = "UPDATE " & strTable & " SET " & sbdSet.ToString & " WHERE " & dt.Columns(0).ColumnName & " = @PK"
        Return cmd
    End Function

End Module
