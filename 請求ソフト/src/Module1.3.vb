' Provides shared database and date helpers for the billing screens. Updates run as one batch on
' the shared connection ncnConn_Koushin: a caller runs Data_Koushin or Data_Koushin1 for each
' statement, then ends the batch with Data_Koushin_End (commit), Data_Koushin_End1 (close without
' commit) or Data_Koushin_Rollback. Each of these closes the shared connection. The lookups (CSet,
' Bunrui1CSet, DSet, Get_Han_Shime, Max_Han_No) each open and close their own connection from
' DBCONNECTION. Combo box items carry a code as display text, a run of spaces, then the system
' code, and DSet with booCode returns text in the same form. The remaining functions are pure date
' arithmetic for class ages, Japanese era display and day-of-month checks.
Imports Npgsql

Partial Module Module1


    ' 日付変換用定数
    Friend Const GENGO_REIWA As String = "令和"
    ''' <summary>
    ''' These era names are matched as prefixes of the ja-JP formatted date in WesternToJapaneseDate
    ''' and replaced there by a one-letter code.
    ''' </summary>
    Friend Const GENGO_HEISEI As String = "平成"
    Friend Const GENGO_SHOUWA As String = "昭和"
    Friend Const GENGO_TAISHO As String = "大正"
    Friend Const GENGO_MEIJI As String = "明治"

    '更新用コネクション
    '接続文字列
    '共有ユーザーID


    '------------------------------------------------------------------------------------------------------------
    '   SQL文を実行し、DBへデータを更新する
    '------------------------------------------------------------------------------------------------------------
    Friend Function Data_Koushin(strSQL As String) As Boolean
        ' This placeholder command is replaced when the SQL is not blank; it exists so the Finally
        ' block always has something to dispose.
        Dim ncmCommand As New NpgsqlCommand

        Try
            ' SQL that is blank or only whitespace is skipped but still reported as success, so a
            ' caller can pass an optionally built statement without checking it first.
            If Not strSQL.Trim.Equals("") Then
                ncmCommand = New NpgsqlCommand(strSQL.ToString, ncnConn_Koushin)
                ncmCommand.ExecuteNonQuery()
            End If
            Data_Koushin = True
            Exit Function
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' On failure the whole shared batch is rolled back and the shared connection closed
            ' here, so after a False result every earlier statement in the batch is already
            ' undone.
            trnTransaction_Koushin.Rollback()
            ncnConn_Koushin.Close()

            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Data_Koushin = False
            Exit Function
        Finally
            ' The command is disposed on both paths, but the shared connection stays open after a
            ' success so the next statement can join the same batch.
            ncmCommand.Dispose()
        End Try
    End Function

    ''' <summary>DBへデータ更新処理（SQL文のセット）</summary>
    ''' <param name="command">SQL文が設定されたNpgsqlCommandオブジェクト</param>
    Friend Function Data_Koushin(command As NpgsqlCommand) As Boolean
        Try
            ' The caller supplies the command, with its connection and parameters already set.
            ' This overload only executes it, handles failure with the same rollback and close as
            ' the string version, and disposes it in Finally, so the command object cannot be used
            ' again after the call.
            command.ExecuteNonQuery()
            Data_Koushin = True
        Catch ex As Exception
            MessageBox.Show($"エラーが発生しました。{ControlChars.CrLf}{ex.Message}",
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            trnTransaction_Koushin.Rollback()
            ncnConn_Koushin.Close()

            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog($"{strUser_Id} {ex.Message}", "")

            Data_Koushin = False
        Finally
            command.Dispose()
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------
    '   SQL文を実行し、DBへデータを更新する
    '   但し、コミット、ロールバックしない
    '------------------------------------------------------------------------------------------------------------
    Friend Function Data_Koushin1(strSQL As String) As Boolean
        Dim ncmCommand As New NpgsqlCommand

        Try
            ' Unlike Data_Koushin, there is no check for blank SQL here, so every string is sent
            ' to ExecuteNonQuery.
            ncmCommand = New NpgsqlCommand(strSQL.ToString, ncnConn_Koushin)
            ncmCommand.ExecuteNonQuery()
            Data_Koushin1 = True
            Exit Function
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Only the connection is closed on failure. The transaction is not rolled back here,
            ' so undoing the batch is left to the caller.
            ncnConn_Koushin.Close()

            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Data_Koushin1 = False
            Exit Function
        Finally
            ncmCommand.Dispose()
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------
    '   データセット終了（コミット）実行
    '   CONNECCTIONのクローズも行う
    '------------------------------------------------------------------------------------------------------------
    Friend Function Data_Koushin_End() As Boolean
        Try
            ' Commits every statement run through the shared connection in this batch. If Commit
            ' throws, a rollback is attempted before False is returned.
            trnTransaction_Koushin.Commit()
            Data_Koushin_End = True
            Exit Function
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            trnTransaction_Koushin.Rollback()

            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Data_Koushin_End = False
            Exit Function
        Finally
            ' The shared connection is closed whether or not the commit succeeded, so a later
            ' batch needs it reopened first.
            ncnConn_Koushin.Close()
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------
    '   データセット終了処理（コミットは行わない）
    '   CONNECCTIONのクローズも行う
    '------------------------------------------------------------------------------------------------------------
    Friend Function Data_Koushin_End1() As Boolean
        Try
            ' Returns True and only closes the shared connection in Finally. No commit is issued
            ' here.
            Data_Koushin_End1 = True
            Exit Function
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Data_Koushin_End1 = False
            Exit Function
        Finally
            ncnConn_Koushin.Close()
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------
    '   データセットロールバック処理実行
    '   CONNECCTIONのクローズもおこなう
    '------------------------------------------------------------------------------------------------------------
    Friend Sub Data_Koushin_Rollback()
        ' Undoes the current batch and then closes the shared connection. Exceptions from Rollback
        ' are not caught in this routine.
        trnTransaction_Koushin.Rollback()
        ncnConn_Koushin.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------
    '   コードデータからコンボボックスへのセット（名称）
    '------------------------------------------------------------------------------------------------------------
    Friend Sub CSet(ctlControl As ComboBox,
                    strCodeSyubetsu As String,
                    strSetdata As String,
                    booNull As Boolean,
                    Optional meisyoFlg As Integer = 0,
                    Optional bunrui As String = "",
                    Optional sortDescFlg As Boolean = False)

        ' The connection is local to this call and separate from the shared update connection, so
        ' filling a combo box does not touch an open update batch.
        Dim ncnConnection As New NpgsqlConnection(DBCONNECTION)
        Dim ncmCommand As New NpgsqlCommand
        Dim nsbStringBuilder As New Text.StringBuilder
        Dim ndrDataReader As NpgsqlDataReader = Nothing
        Dim i As Integer = 0

        Try
            'DB'オープン
            ncnConnection.Open()

            'SQLセット
            nsbStringBuilder.Append("SELECT ""システムコード"",""コード名称"",""コード略語1"",""コード略語2"" ")
            nsbStringBuilder.Append("FROM ""FNコード"" WHERE ""コード種別ID"" = @codeSyubetsu AND ")
            ' Today's date is inlined as a yyyyMMdd string and compared as text with the validity
            ' columns. COALESCE treats a null start as 10000101 and a null end as 99981231. For
            ' example, '20240510' matches a row whose start is null and whose end is 20241231.
            nsbStringBuilder.Append("'" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            ' The 分類コード1 condition and its parameter are added together, only when bunrui is not
            ' empty, so the placeholder and its value always match.
            If bunrui <> "" Then
                nsbStringBuilder.Append(" AND ""分類コード1"" = @bunrui ")
            End If
            nsbStringBuilder.Append("ORDER BY ""順序""")
            ' DESC reverses the 順序 ordering, which also changes which row each index in the list
            ' points to.
            If sortDescFlg Then
                nsbStringBuilder.Append(" DESC ")

            End If

            'コマンドオブジェクト定義
            ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
            ' A Nothing code type is sent as "", so the query runs and simply returns no rows
            ' instead of binding a null.
            ncmCommand.Parameters.AddWithValue("@codeSyubetsu", If(strCodeSyubetsu, ""))
            If bunrui <> "" Then
                ncmCommand.Parameters.AddWithValue("@bunrui", bunrui)
            End If
            'データリーダー取得
            ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)

            ' The list is rebuilt from scratch on every call.
            ctlControl.Items.Clear()
            ' With booNull the blank item takes index 0. The counter i moves to 1 only when there
            ' is a preset value to match, so row indexes line up with the blank item in front of
            ' them.
            If booNull = True Then
                ctlControl.Items.Add("")
                If strSetdata.Trim = "" Then
                Else
                    i = 1
                End If
            End If

            '取得データを、コントロールへセット
            While ndrDataReader.Read
                ' Item text is the chosen name column, then 100 spaces, then the system code, so
                ' callers can recover the code from the end of the text. For example, a row named
                ' 通常 with code 01 gives "通常" + 100 spaces + "01". A meisyoFlg other than 0, 1 or 2
                ' adds no item, but i still advances.
                If meisyoFlg = 0 Then
                    ctlControl.Items.Add(ndrDataReader("コード名称").ToString.Trim _
                        & Space(100) & ndrDataReader("システムコード").ToString.Trim)
                ElseIf meisyoFlg = 1 Then
                    ctlControl.Items.Add(ndrDataReader("コード略語1").ToString.Trim _
                    & Space(100) & ndrDataReader("システムコード").ToString.Trim)
                ElseIf meisyoFlg = 2 Then
                    ctlControl.Items.Add(ndrDataReader("コード略語2").ToString.Trim _
                    & Space(100) & ndrDataReader("システムコード").ToString.Trim)
                End If

                ' Both sides are trimmed before comparing. If several rows share the preset code,
                ' the last match wins the selection.
                If strSetdata.Trim = ndrDataReader("システムコード").ToString.Trim Then
                    ctlControl.SelectedIndex = i
                End If
                i += 1
            End While

            ' When no rows came back and no blank was requested, a single blank item is added so
            ' the list is never empty.
            If i = 0 And booNull = False Then
                ctlControl.Items.Add("")
            End If

            Exit Sub

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                           "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' On error the message is shown and logged, and the combo box keeps whatever items
            ' were added before the failure.
            Exit Sub

        Finally
            ' The reader is closed before the connection. Both steps run on success and on
            ' failure.
            ncmCommand.Dispose()
            If Not ndrDataReader Is Nothing Then
                ndrDataReader.Close()
            End If
            ncnConnection.Close()
        End Try
    End Sub

    ''' <summary>コード名称のコンボボックスを、FNコードテーブルから抽出し、設定する(分類コード1指定)</summary>
    ''' <param name="ctlControl">コンボボックスオブジェクト</param>
    ''' <param name="strCodeSyubetsu">コード種別</param>
    ''' <param name="strSetdata">初期選択項目となるコード</param>
    ''' <param name="booNull">ブランク選択を許容するならTrue</param>
    ''' <param name="bunruiCode1">文書分類コード</param>
    Friend Sub Bunrui1CSet(ctlControl As ComboBox,
                    strCodeSyubetsu As String,
                    strSetdata As String,
                    booNull As Boolean,
                    bunruiCode1 As String)
        ' The structure mirrors CSet, but it always filters by 分類コード1, has no name-column choice,
        ' and pads with 50 spaces instead of 100.
        Dim ncnConnection As New NpgsqlConnection(DBCONNECTION)
        Dim ncmCommand As New NpgsqlCommand
        Dim nsbStringBuilder As New Text.StringBuilder
        Dim ndrDataReader As NpgsqlDataReader = Nothing
        Dim i As Integer = 0

        Try
            'DB'オープン
            ncnConnection.Open()

            'SQLセット
            nsbStringBuilder.Append("SELECT ""システムコード"",""コード名称"" ")
            nsbStringBuilder.Append("FROM ""FNコード"" WHERE ""コード種別ID"" = @codeSyubetsu AND ")
            ' Both parameters fall back to "" when Nothing, so a missing classification code
            ' matches only rows whose 分類コード1 is "".
            nsbStringBuilder.Append(" ""分類コード1"" = @bunruiCode1 AND ")
            nsbStringBuilder.Append("'" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            nsbStringBuilder.Append("ORDER BY ""順序""")

            'コマンドオブジェクト定義
            ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
            ncmCommand.Parameters.AddWithValue("@codeSyubetsu", If(strCodeSyubetsu, ""))
            ncmCommand.Parameters.AddWithValue("@bunruiCode1", If(bunruiCode1, ""))

            'データリーダー取得
            ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)

            ' The same blank-item and index-offset rules as CSet apply here.
            ctlControl.Items.Clear()
            If booNull = True Then
                ctlControl.Items.Add("")
                If strSetdata.Trim = "" Then
                Else
                    i = 1
                End If
            End If

            '文書分類コードが999の場合、「非該当」を追加しない
            If bunruiCode1 <> BUNRUICODE1_999 Then
                '文書分類コードが999以外の場合、「非該当」を追加する
                ctlControl.Items.Add("非該当" & Space(50) & "0")
                ' The 非該当 item carries code "0" and is selected when the preset is "0". Because it
                ' shares the counter i, every database row after it shifts down one index.
                If strSetdata.Trim = "0" Then
                    ctlControl.SelectedIndex = i
                End If
                i += 1
            End If

            '取得データを、コントロールへセット
            While ndrDataReader.Read
                ' Database rows use 50 spaces between name and code, the same padding as DSet with
                ' booCode, so the two forms line up.
                ctlControl.Items.Add(ndrDataReader("コード名称").ToString.Trim _
                    & Space(50) & ndrDataReader("システムコード").ToString.Trim)

                If strSetdata.Trim = ndrDataReader("システムコード").ToString.Trim Then
                    ctlControl.SelectedIndex = i
                End If
                i += 1
            End While

            ' The fallback blank item is added only when nothing at all was added, including 非該当.
            If i = 0 And booNull = False Then
                ctlControl.Items.Add("")
            End If

            Exit Sub

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                           "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Exit Sub

        Finally
            ncmCommand.Dispose()
            If Not ndrDataReader Is Nothing Then
                ndrDataReader.Close()
            End If
            ncnConnection.Close()
        End Try
    End Sub


    '------------------------------------------------------------------------------------------------------------
    '   コード名からDBへのデータセット名称を取得する
    '------------------------------------------------------------------------------------------------------------
    Friend Function DSet(strCodeSyubetsu As String, strSetdata As String, booCode As Boolean, Optional meisyoFlg As Integer = 0) As String
        Dim ncnConnection As New NpgsqlConnection(DBCONNECTION)
        Dim ncmCommand As New NpgsqlCommand
        Dim nsbStringBuilder As New Text.StringBuilder
        Dim ndrDataReader As NpgsqlDataReader = Nothing

        Try
            'フィールド指定用変数
            Dim mtxtField As String

            'フィールド名セット
            Select Case meisyoFlg
                ' The flag picks which column is returned: 1 and 2 give the abbreviations, 3 gives
                ' 分類コード1, and any other value gives コード名称.
                Case 1
                    mtxtField = "コード略語1"
                Case 2
                    mtxtField = "コード略語2"
                Case 3
                    mtxtField = "分類コード1"
                Case Else
                    mtxtField = "コード名称"
            End Select

            'DB'オープン
            ncnConnection.Open()

            'SQLセット
            nsbStringBuilder.Append("SELECT ""システムコード"",""コード名称"",""コード略語1"",""コード略語2"",""分類コード1"" ")
            nsbStringBuilder.Append("FROM ""FNコード"" ")
            nsbStringBuilder.Append("WHERE ""コード種別ID"" = @codeSyubetsu AND ")
            nsbStringBuilder.Append("""システムコード"" = @setData AND ")
            ' The validity check is the same as in CSet, so a code outside its date range reads as
            ' not found.
            nsbStringBuilder.Append("'" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            nsbStringBuilder.Append("ORDER BY ""順序""")

            'コマンドオブジェクト定義
            ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
            ncmCommand.Parameters.AddWithValue("@codeSyubetsu", If(strCodeSyubetsu, ""))
            ncmCommand.Parameters.AddWithValue("@setData", If(strSetdata, ""))
            'データリーダー取得
            ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)

            ' Only the first row is read. If several rows match, ORDER BY 順序 decides which one is
            ' used.
            ndrDataReader.Read()

            If ndrDataReader.HasRows Then
                If booCode Then
                    ' With booCode the result takes the combo box form (text + 50 spaces + code),
                    ' matching Bunrui1CSet, so it can be compared with or selected among those
                    ' items.
                    DSet = ndrDataReader(mtxtField).ToString.Trim & Space(50) & ndrDataReader("システムコード").ToString.Trim
                Else
                    DSet = ndrDataReader(mtxtField).ToString.Trim
                End If
            Else
                ' No matching row gives three spaces. This is different from the "" returned on
                ' error, so callers can tell the two cases apart.
                DSet = Space(3)
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                           "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            DSet = ""

        Finally
            ncmCommand.Dispose()
            If Not ndrDataReader Is Nothing Then
                ndrDataReader.Close()
            End If
            ncnConnection.Close()
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------
    '   文字クラスセットを取得する
    '   Integer型の引数の場合を実行する
    '------------------------------------------------------------------------------------------------------------
    Friend Function ClassNenreiSet(strSeinenDate As String, intNendo As Integer) As String
        ' The birth date is moved back one day and then three months before its year is taken.
        ' This makes April 2 the first birthday of a school year. Example with intNendo 2024: a
        ' birth date of 2019-04-01 becomes 2019-03-31, then 2018-12-31, so 2024-1-2018 = 5. A
        ' birth date of 2019-04-02 becomes 2019-04-01, then 2019-01-01, giving 4.
        Dim intNenrei As Integer
        '教室認可時教児.mdbをコピーして作成
        intNenrei = intNendo - 1 - Year(DateAdd("m", -3, DateAdd("d", -1, strSeinenDate)))

        ' The age is clamped, so anything at or below 0 reads as ０歳児 and anything at or above 5
        ' reads as ５歳児. Labels use full-width digits, which Get_SeinenDateRange matches on.
        If intNenrei <= 0 Then
            ClassNenreiSet = "０歳児"
        ElseIf intNenrei = 1 Then
            ClassNenreiSet = "１歳児"
        ElseIf intNenrei = 2 Then
            ClassNenreiSet = "２歳児"
        ElseIf intNenrei = 3 Then
            ClassNenreiSet = "３歳児"
        ElseIf intNenrei = 4 Then
            ClassNenreiSet = "４歳児"
        ElseIf intNenrei >= 5 Then
            ClassNenreiSet = "５歳児"
        Else
            ClassNenreiSet = ""
        End If
    End Function

    '------------------------------------------------------------------------------------------------------------
    '   数値クラスセットを取得する
    '   Integer型の引数の場合を実行する
    '------------------------------------------------------------------------------------------------------------
    Friend Function ClassNenrei(strSeinenDate As String, intNendo As Integer) As Integer
        ' Uses the same April 2 boundary calculation as ClassNenreiSet, but returns the clamped
        ' age as a number from 0 to 5.
        Dim intNenrei As Integer
        '教室認可時教児.mdbをコピーして作成
        intNenrei = intNendo - 1 - Year(DateAdd("m", -3, DateAdd("d", -1, strSeinenDate)))

        If intNenrei <= 0 Then
            ClassNenrei = 0

        ElseIf intNenrei = 1 Then
            ClassNenrei = 1

        ElseIf intNenrei = 2 Then
            ClassNenrei = 2
        ElseIf intNenrei = 3 Then
            ClassNenrei = 3
        ElseIf intNenrei = 4 Then
            ClassNenrei = 4
        ElseIf intNenrei >= 5 Then
            ClassNenrei = 5
        Else
            ClassNenrei = ""
        End If
    End Function

    '------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' クラス年齢から、該当者の生年月日の範囲を取得
    ''' </summary>
    ''' <param name="strTaishoDate">対象時点</param>
    ''' <param name="strClassAge">クラス年齢</param>
    ''' <returns>生年月日From,Toの配列</returns>
    Friend Function Get_SeinenDateRange(strTaishoDate As String, strClassAge As String) As String()
        Dim tmpDate(1) As String
        ' The fiscal year is the year of the date three months earlier, so January to March belong
        ' to the previous year. For example, 2024-05-10 gives 2024, and 2024-02-10 gives 2023.
        Dim pNendo As Integer = Year(DateAdd("m", -3, strTaishoDate))
        ' Only the first character is read and compared with full-width digits, so labels such as
        ' ３歳児 from ClassNenreiSet work directly as input.
        Select Case Mid(strClassAge, 1, 1)
            Case "０"
                ' Class 0 has no upper bound: the second element is empty and only a start date is
                ' returned.
                tmpDate(0) = CType(pNendo - 1, String) & "0402"
                tmpDate(1) = ""
            Case "１"
                ' With pNendo 2024, class 1 covers 20220402 to 20230401. This matches ClassNenrei
                ' with intNendo 2024 for both ends of the range.
                tmpDate(0) = CType(pNendo - 2, String) & "0402"
                tmpDate(1) = CType(pNendo - 1, String) & "0401"
            Case "２"
                tmpDate(0) = CType(pNendo - 3, String) & "0402"
                tmpDate(1) = CType(pNendo - 2, String) & "0401"
            Case "３"
                tmpDate(0) = CType(pNendo - 4, String) & "0402"
                tmpDate(1) = CType(pNendo - 3, String) & "0401"
            Case "４"
                tmpDate(0) = CType(pNendo - 5, String) & "0402"
                tmpDate(1) = CType(pNendo - 4, String) & "0401"
            Case "５"
                ' Class 5 has no lower bound, so any birth date up to the given April 1 falls into
                ' it.
                tmpDate(0) = ""
                tmpDate(1) = CType(pNendo - 5, String) & "0401"
            Case Else
                ' Any other first character returns two empty strings.
                tmpDate(0) = ""
                tmpDate(1) = ""
        End Select
        Return tmpDate
    End Function

    '-------------------------------------------------------------------------------
    '   帳票版取得締め処理
    '   INPUT   :strTable   = テーブル名称
    '           strTaishouYM    = 対象年月
    '   OUTPUT  :Max_HAN    = 最大版数
    '   
    '-------------------------------------------------------------------------------
    Friend Function Get_Han_Shime(strTable As String, strTaishouYM As String) As String
        Dim ncnConnection As New NpgsqlConnection(DBCONNECTION)
        Dim nsbStringBuilder As New Text.StringBuilder
        Dim ncmCommand As New NpgsqlCommand
        Dim ndrDataReader As NpgsqlDataReader = Nothing
        Dim dtmShime As Long

        '最大締日を取得
        nsbStringBuilder.Append("SELECT MAX(SHIME_DATE) AS 最大締日 ")
        ' The table name is joined directly into the SQL, while the facility number is bound as a
        ' parameter.
        nsbStringBuilder.Append("FROM " & strTable & " ")
        ' strTaishouYM must convert to a Date, since only its year and month are used in the
        ' filter.
        nsbStringBuilder.Append("WHERE SHIKYUTAISYO_DATE = '" & Format(CType(strTaishouYM, Date), "yyyyMM") & "' AND ")
        nsbStringBuilder.Append("SHISETSU_NO = @shisetsuNo")
        ' The facility number is read from the current row of ndrShisetsuData. This happens before
        ' the Try, so a failure here is not caught by this function's handler.
        Dim strShisetsuNo As String = ndrShisetsuData("SHISETSU_NO").ToString

        Try
            'DBオープン
            ncnConnection.Open()

            'コマンドオブジェクト定義
            ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
            ncmCommand.Parameters.AddWithValue("@shisetsuNo", strShisetsuNo)
            'データリーダー取得
            ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)


            ' MAX returns a single row even when nothing matches. An empty period therefore
            ' reaches the inner check with a null, and ToString turns it into "".
            If ndrDataReader.HasRows = True Then

                ndrDataReader.Read()
                '最大版と、最終締日から版判定する、締日ありの場合のみ最大版を算出
                If ndrDataReader("最大締日").ToString <> "" Then
                    ' The latest closing timestamp is kept as a 14-digit yyyyMMddHHmmss number so
                    ' it can be compared with the current time in the same format.
                    dtmShime = Format(CType(ndrDataReader("最大締日").ToString, DateTime), "yyyyMMddHHmmss")

                    ' The first reader is closed before the second query runs, because a
                    ' connection serves one open reader at a time.
                    ncmCommand.Dispose()
                    ndrDataReader.Close()


                    nsbStringBuilder = New System.Text.StringBuilder
                    nsbStringBuilder.Append("SELECT MAX(HAN_NO) AS HAN_NO ")
                    nsbStringBuilder.Append("FROM " & strTable & " ")
                    nsbStringBuilder.Append("WHERE SHIKYUTAISYO_DATE = '" & Format(CType(strTaishouYM, Date), "yyyyMM") & "' AND ")
                    nsbStringBuilder.Append("SHISETSU_NO = @shisetsuNo")

                    'SQL実行
                    ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
                    ncmCommand.Parameters.AddWithValue("@shisetsuNo", strShisetsuNo)
                    ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)
                    ndrDataReader.Read()


                    ' If the current time is still before the latest closing timestamp, the result
                    ' is the maximum version twice plus "1". Otherwise it is the version plus
                    ' "0002". For example, HAN_NO 2 gives "0020021" before the closing time and
                    ' "0020002" after it. Both results are seven characters.
                    If Format(DateTime.Now, "yyyyMMddHHmmss") < dtmShime Then
                        Get_Han_Shime = Format(CType(ndrDataReader("HAN_NO").ToString, Integer), "000") _
                            & Format(CType(ndrDataReader("HAN_NO").ToString, Integer), "000") & "1"
                    Else
                        Get_Han_Shime = Format(CType(ndrDataReader("HAN_NO").ToString, Integer), "000") & "0002"
                    End If
                Else
                    ' With no closing date recorded, the fixed value 9990009 is returned.
                    Get_Han_Shime = "9990009"
                End If
            Else
                Get_Han_Shime = "9990009"
            End If

            '----------------------------------------------------------
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' On error the result is six spaces, a different length from the seven-character
            ' success values.
            Return "      "
        Finally
            ncmCommand.Dispose()
            If Not ndrDataReader Is Nothing Then
                ndrDataReader.Close()
            End If
            ncnConnection.Close()
        End Try
    End Function

    ' --------------------------------------------------------------------------------------
    '   機能概要：対象テーブルの最大版を返す
    '   引数　　：【I/*】strTable       :テーブル名称
    '             【I/*】strTaishouYM   :対象年月
    '             【I/*】strShisetsuNo  :施設番号
    '   返り値　：最大版
    '             
    '   備考　　：
    ' --------------------------------------------------------------------------------------
    Friend Function Max_Han_No(strTable As String, strTaishouYM As String, strShisetsuNo As String) As Integer
        Dim ncnConnection As New NpgsqlConnection(DBCONNECTION)
        Dim nsbStringBuilder As New Text.StringBuilder
        Dim ncmCommand As New NpgsqlCommand
        Dim ndrDataReader As NpgsqlDataReader = Nothing


        '---------------------------------------------------------
        'データ存在チェック
        '---------------------------------------------------------
        '★対象年月の編集
        If strTaishouYM.IndexOf("年") < 0 Then

            ' A five-character year-month has its month padded to two digits. For example, "20245"
            ' becomes "2024" + "05", giving "202405". Six-character input is left as it is.
            If strTaishouYM.Length = 5 Then
                '年月が５桁の場合、頭に0を付け6桁にする
                strTaishouYM = strTaishouYM.Substring(0, 4) & Format(CType(strTaishouYM.Substring(4), Integer), "00")
            End If
        Else
            '年月に「年」を含む場合
            strTaishouYM = Format(CType(strTaishouYM, Date), "yyyyMM")
        End If

        ' COALESCE makes the query return "0" when no version exists for the period and facility.
        nsbStringBuilder.Append("SELECT COALESCE(MAX(HAN_NO),'0') AS HAN_NO ")
        nsbStringBuilder.Append("FROM " & strTable & " ")
        nsbStringBuilder.Append("WHERE SHIKYUTAISYO_DATE = @taishouYM AND ")
        nsbStringBuilder.Append("SHISETSU_NO = @shisetsuNo")

        Try

            'DB'オープン
            ncnConnection.Open()

            'コマンドオブジェクト定義
            ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
            ncmCommand.Parameters.AddWithValue("@taishouYM", strTaishouYM)
            ncmCommand.Parameters.AddWithValue("@shisetsuNo", If(strShisetsuNo, ""))
            'データリーダー取得
            ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)


            If ndrDataReader.HasRows Then

                ndrDataReader.Read()
                ' A blank value leaves the function result at its default of 0.
                If ndrDataReader("HAN_NO").ToString.Trim <> "" Then
                    Max_Han_No = CType(ndrDataReader("HAN_NO").ToString.Trim, Integer)
                End If
            Else

                Max_Han_No = 0

            End If

            '----------------------------------------------------------
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            'デバッグログ出力(UserID+ExMessage)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message & ":最大版:" & strTable, "")
            ' Errors give 0, the same value as "no version yet", so callers cannot tell the two
            ' apart from the result alone.
            Max_Han_No = 0
        Finally
            ncmCommand.Dispose()
            If Not ndrDataReader Is Nothing Then
                ndrDataReader.Close()
            End If
            ncnConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' 西暦・日付型から、和暦変換
    ''' </summary>
    ''' <param name="dtDate">西暦・日付</param>
    ''' <returns>日付(和暦変換)</returns>
    Friend Function WesternToJapaneseDate(dtDate As Date) As String

        ' A ja-JP culture switched to the Japanese calendar makes "gg" print the era name and "yy"
        ' print the year within that era.
        Dim jc = New System.Globalization.CultureInfo("ja-JP")
        jc.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        ' For example, 2024-05-10 formats as 令和06.5.10 and is returned as R06.5.10.
        Dim tmpDt As String = dtDate.ToString("ggyy.M.d", jc)

        ' The era prefix is checked from the newest era to the oldest, and only the era name is
        ' replaced by its one-letter code.
        If tmpDt.StartsWith(GENGO_REIWA) = True Then
            Return (tmpDt.Replace(GENGO_REIWA, "R"))
        Else
            If tmpDt.StartsWith(GENGO_HEISEI) = True Then
                Return (tmpDt.Replace(GENGO_HEISEI, "H"))
            Else
                If tmpDt.StartsWith(GENGO_SHOUWA) = True Then
                    Return (tmpDt.Replace(GENGO_SHOUWA, "S"))
                Else
                    If tmpDt.StartsWith(GENGO_TAISHO) = True Then
                        Return (tmpDt.Replace(GENGO_TAISHO, "T"))
                    Else
                        If tmpDt.StartsWith(GENGO_MEIJI) = True Then
                            Return (tmpDt.Replace(GENGO_MEIJI, "M"))
                        Else
                            ' An era not listed in the constants is replaced by "?", so the result
                            ' keeps the same shape.
                            Return (tmpDt.Replace(dtDate.ToString("gg", jc), "?"))
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' 西暦・年月(YYYYMM)を、和暦変換して取得
    ''' </summary>
    ''' <param name="iYYYYMM">年月(YYYYMM)</param>
    ''' <returns>年月(和暦(ggYY年MM月))</returns>
    Friend Function YYYYMMToJapaneseDate(iYYYYMM As String) As String

        Dim jc = New System.Globalization.CultureInfo("ja-JP")
        jc.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        ' The first four characters are the year and characters 5 and 6 are the month, with the
        ' day fixed at 01. For example, "202405" becomes 2024/05/01.
        Dim lDate As Date = CType(Left(iYYYYMM, 4) + "/" + Mid(iYYYYMM, 5, 2) + "/01", Date)

        ' The month keeps two digits, so "202405" gives 令和06年05月.
        Return (lDate.ToString("ggyy年MM月", jc))
    End Function

    ''' <summary>
    ''' 日付型から、和暦変換
    ''' </summary>
    ''' <param name="iDate">日付</param>
    ''' <returns>日付(和暦変換)</returns>
    Friend Function dateToJapaneseDate(iDate As DateTime) As String

        Dim jc = New System.Globalization.CultureInfo("ja-JP")
        jc.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        Dim lDate As Date = iDate

        ' 年 is quoted as a literal, while 月 and 日 follow unpadded numbers. For example, 2024-05-10
        ' gives 令和06年5月10日.
        Return (lDate.ToString("ggyy'年'M月d日", jc))
    End Function

    ''' <summary>年月(YYYYMM)の日(DD)の存在有無を判定する関数</summary>
    ''' <param name="iYYYYMM">年月(YYYYMM)</param>
    ''' <param name="iDay">日</param>
    ''' <returns>True:日あり False:日なし</returns>
    Friend Function GetDay(iYYYYMM As String, iDay As Integer) As Boolean
        Dim lYYYY As String = Left(iYYYYMM, 4)
        Dim lMM As String = Right(iYYYYMM, 2)
        Dim lDD As String = iDay.ToString("00")

        ' The date is built as YYYY/MM/DD and tested with IsDate. For example, "202402" with day
        ' 29 is valid because 2024 is a leap year, while day 30 is not. The month is taken from
        ' the last two characters of the input.
        If IsDate(lYYYY + "/" + lMM + "/" + lDD) Then
            GetDay = True
        Else
            GetDay = False
        End If
    End Function

    ''' <summary>年月(YYYYMM)の日(DD)の曜日番号を取得する関数</summary>
    ''' <param name="iYYYYMM">年月(YYYYMM)</param>
    ''' <param name="iDay">日</param>
    ''' <returns>曜日番号(1:日曜 2:月曜 3:火曜 4:水曜 5:木曜 6:金曜 7:土曜 空文字:エラー)</returns>
    Friend Function GetYoubi(iYYYYMM As String, iDay As Integer) As String
        GetYoubi = ""
        Dim lYYYY As String = Left(iYYYYMM, 4)
        Dim lMM As String = Right(iYYYYMM, 2)
        Dim lDD As String = iDay.ToString("00")

        If IsDate(lYYYY + "/" + lMM + "/" + lDD) Then
            ' Weekday counts from Sunday, so Sunday is 1 and Saturday is 7. For example,
            ' 2024/05/10 is a Friday and gives "6". An invalid date leaves the result as "".
            GetYoubi = Weekday(DateValue(lYYYY + "/" + lMM + "/" + lDD), FirstDayOfWeek.Sunday)
        End If
    End Function

    ''' <summary>勤続手当ての年月(勤続係数用)を取得し、返す</summary>
    ''' <param name="iSannyuKb">入退所区分</param>
    ''' <param name="iSaiyouDt">採用日</param>
    ''' <param name="iJobdt">対象年月</param>
    ''' <param name="oYYYY">勤続係数算出年</param>
    ''' <param name="oMM">勤続係数算出月</param>
    Friend Function GetKinzokuNensu(iSannyuKb As Integer, iSaiyouDt As Date, iJobdt As DateTime,
                                             ByRef oYYYY As Integer, ByRef oMM As Integer, ByRef oDD As Integer) As Boolean
        Dim YY As Integer = 0
        Dim MM As Integer = 0
        Dim DD As Integer = 0
        Dim dtTemp As DateTime

        ' The outputs are reset first, so a hiring date on or after the target date returns all
        ' zeros.
        oYYYY = 0 : oMM = 0 : oDD = 0

        If DateDiff(DateInterval.Day, iSaiyouDt, iJobdt) > 0 Then
            ' The year difference counts calendar-year boundaries. The check below steps back one
            ' year when the anniversary in the target year has not yet arrived.
            YY = DateDiff(DateInterval.Year, iSaiyouDt, iJobdt)
            dtTemp = DateAdd(DateInterval.Year, YY, iSaiyouDt)
            MM = DateDiff(DateInterval.Month, dtTemp, iJobdt)
            ' Example: hired 2020-10-10 with a target of 2024-06-20 first gives 4 years, with the
            ' anniversary at 2024-10-10. The month difference is -4, so the result is corrected to
            ' 3 years and 8 months, counted from 2023-10-10.
            If MM < 0 Then
                YY -= 1
                MM += 12
                dtTemp = DateAdd(DateInterval.Year, YY, iSaiyouDt)
            End If
            dtTemp = DateAdd(DateInterval.Month, MM, dtTemp)
            ' Any remaining days count as one extra month. In the example above, 2024-06-10 to
            ' 2024-06-20 leaves 10 days, so the result becomes 3 years 9 months with DD reset to
            ' 0. When the month boundary lands after the target date, DD can be negative.
            DD = DateDiff(DateInterval.Day, dtTemp, iJobdt)
            If DD > 0 Then
                DD = 0
                MM += 1
            End If
            ' When the entry/exit category is 1, one month is subtracted, borrowing from the years
            ' when the month count is 0. For example, 4 years 0 months becomes 3 years 11 months,
            ' and 0 years 0 months stays at 0.
            If iSannyuKb = 1 Then
                If MM > 0 Then
                    MM -= 1
                Else
                    If YY > 0 Then
                        YY -= 1
                        MM = 11
                    Else
                        YY = 0 : MM = 0
                    End If
                End If
            End If
        End If
        oYYYY = YY
        oMM = MM
        oDD = DD
        ' Returns True on every path. The computed values are passed back only through the ByRef
        ' outputs.
        Return True
    End Function
End Module
