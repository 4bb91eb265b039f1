Imports Npgsql
Imports 請求ソフト

''' <summary>テストの SQL 実行と画面の後始末（テストクラス共通）</summary>
Friend Module TestDb
    ''' <summary>SQL を実行して先頭の値を返す。prm は @P0、@P1 …、named は名前と値の組（"@S", 施設番号, …）</summary>
    Friend Function Scalar(ByVal strSql As String, ByVal prm As Object(), ParamArray named As Object()) As Object
        ' Each call opens and disposes its own connection, so nothing stays open between test
        ' steps.
        Using cn As New NpgsqlConnection(DBCONNECTION), cmd As New NpgsqlCommand(strSql, cn)
            ' named is read in pairs: even slots are parameter names and odd slots are values, so
            ' its length must be even.
            For i As Integer = 0 To named.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(named(i)), named(i + 1))
            Next
            For i As Integer = 0 To prm.Length - 1
                ' prm(0) binds to @P0, so prm {5, "A"} fills @P0 = 5 and @P1 = "A"; prm must not
                ' be Nothing.
                cmd.Parameters.AddWithValue("@P" & i, prm(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>開いている画面をすべて閉じる（閉じる時の検証は行わない）</summary>
    Friend Sub CloseForms()
        intValivatingFlg = 1
        ' ToList copies the list first, because each Close removes its form from
        ' Application.OpenForms while the loop runs.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            frm.Close()
        Next
        ' The flag stays 1 for every Close in the loop and returns to 0 only afterwards.
        intValivatingFlg = 0
    End Sub
End Module
