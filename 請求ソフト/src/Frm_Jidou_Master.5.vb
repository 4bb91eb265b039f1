' Validates and maintains rows of the child master table M_JIDOUJOHO for one facility: date-range
' and month checks, code-master lookups, a duplicate check, error-text builders for a spreadsheet
' import, and the grid and button handlers of this screen. The delete and bulk-discharge buttons
' first query M_JIDOUJOHO to refuse changes when later admission or applicable-period history
' exists, then write through Data_Koushin_Start, one or more Data_Koushin calls and
' Data_Koushin_End, in that order. The dialog buttons increment intFormCnt and store the title in
' aryFormNm before opening Frm_Jidou_Master_Main, then read intBackBtnFlg afterwards to decide
' whether to re-run the search. intTaishoCnt counts checked rows in grid column 1 and drives
' whether btnTaisho is enabled.
Imports System.Text
Imports Microsoft.VisualBasic
Imports Npgsql

Partial Public Class Frm_Jidou_Master
    Inherits 請求ソフト.Frm_Base_Main

    '========================================================================================
    '   定数定義
    '========================================================================================

    '========================================================================================
    '   変数定義
    '========================================================================================

    '画面項目

    '処理制御

    Public Function RelationCheck_DATE(ByVal iSTARTDT As String, ByVal iENDDT As String) As Boolean


        '日付の範囲チェック(片側指定可 相関チェックの場合に使用)

        Dim S_DATE As String
        Dim E_DATE As String

        ' An empty or "01" start becomes 19000101 and an empty or "01" end becomes 99990101, so an
        ' open side never fails. The test is an ordinal string comparison, so it is correct only
        ' when both values are digit strings of the same length: start 20250401 with end 20250331
        ' returns False, and start 20250401 with an empty end returns True.
        If iSTARTDT = "01" Or iSTARTDT = "" Then
            S_DATE = "19000101"
        Else
            S_DATE = iSTARTDT
        End If

        If iENDDT = "01" Or iENDDT = "" Then
            E_DATE = "99990101"
        Else
            E_DATE = iENDDT
        End If


        If S_DATE > E_DATE Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Function equalCheck_Date(ByVal strNYUUTAISHODATE As String, ByVal strTEKIYOUSTART_END_DATE As String) As Boolean
        '***************************************************
        ' 機能      : 日付一致チェック
        '***************************************************

        Dim returnValue_STR As String
        ' Compares the year-month of the first argument with the second argument taken as it is,
        ' so the second argument must already be yyyyMM text. For example 20250415 against 202504
        ' gives True. Both sides have different empty defaults (199001 and 999812), so two empty
        ' values never match.
        Dim returnValue_END As String
        Dim retFlg As Boolean
        '入退所日と適用期間が同月/日が一致しているか確認
        If strNYUUTAISHODATE = "" Then
            returnValue_STR = "199001"
        Else
            ' Substring(0, 6) throws ArgumentOutOfRangeException for non-empty input shorter than
            ' six characters; a yyyyMMdd value keeps only its yyyyMM part.
            returnValue_STR = strNYUUTAISHODATE.Substring(0, 6)
        End If
        If strTEKIYOUSTART_END_DATE = "" Then
            returnValue_END = "999812"
        Else
            returnValue_END = strTEKIYOUSTART_END_DATE
        End If

        If returnValue_STR = returnValue_END Then
            retFlg = True
        Else
            retFlg = False
        End If

        equalCheck_Date = retFlg


    End Function

    ''' <summary>
    ''' Looks up the FNコード table for the given code kind ID and system code and returns True when at
    ''' least one row is valid on today's date.
    ''' </summary>
    Public Function ExistCheck_M_CODE(ByVal iCODEID As String, ByVal iCODE_VALUE As String) As Boolean

        Dim objConnection As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim ObjCommand As New NpgsqlCommand()
        Dim objReader As NpgsqlDataReader
        Dim sbSQL As New StringBuilder

        '「コード種別ID」と「コード値」に紐付く情報があるか確認
        '1件でもあればTrue

        Dim strGetSQL As String
        strGetSQL = ""

        ' This method has no Catch, so a failed open or query goes to the caller.
        Try
        objConnection.Open()

        'SQL文の作成
        sbSQL = New StringBuilder()
        strGetSQL = strGetSQL & vbCrLf & " SELECT "
        strGetSQL = strGetSQL & vbCrLf & "   *"
        strGetSQL = strGetSQL & vbCrLf & " FROM "
        strGetSQL = strGetSQL & vbCrLf & "   ""FNコード"""
        strGetSQL = strGetSQL & vbCrLf & " WHERE"
        strGetSQL = strGetSQL & vbCrLf & "   ""コード種別ID""     = '" & Replace(iCODEID, "'", "''") & "'"
        strGetSQL = strGetSQL & vbCrLf & " AND"
        strGetSQL = strGetSQL & vbCrLf & "   ""システムコード"" = '" & Replace(iCODE_VALUE, "'", "''") & "'"
        strGetSQL = strGetSQL & vbCrLf & " AND"
        ' Today's date as yyyyMMdd text must lie between the row's start and end dates; a null
        ' start counts as 10000101 and a null end as 99981231, so rows with open ends count as
        ' valid.
        strGetSQL = strGetSQL & vbCrLf & "   '" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') "
        sbSQL.Append(strGetSQL)

        ObjCommand = New NpgsqlCommand(sbSQL.ToString(), objConnection)
        objReader = ObjCommand.ExecuteReader(CommandBehavior.Default)
        ' Read moves to the first row, but the result comes from HasRows, which is True whenever
        ' the query returned any row at all.
        objReader.Read()

        If objReader.HasRows = True Then
            Call ObjCommand.Dispose()
            objReader.Close()
            objConnection.Close()
            Return True
        Else
            Call ObjCommand.Dispose()
            objReader.Close()
            objConnection.Close()
            Return False
        End If

        Finally
            ' Finally also runs after either Return above, so the command, reader and connection
            ' are released again even on the success paths.
            Call ObjCommand.Dispose()
            If objReader IsNot Nothing Then objReader.Close()
            objConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Does the same lookup as ExistCheck_M_CODE with a further match on 分類コード1, and catches its
    ''' own errors.
    ''' </summary>
    Public Function ExistCheck_M_CODE_BUNRUI1(ByVal iCODEID As String, ByVal iCODE_VALUE As String, ByVal iBUNRUI1_CODE As String) As Boolean

        Dim objConnection As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim ObjCommand As New NpgsqlCommand()
        Dim objReader As NpgsqlDataReader
        Dim sbSQL As New StringBuilder

        '「コード種別ID」と「コード値」に紐付く情報があるか確認
        '1件でもあればTrue

        Dim strGetSQL As String
        strGetSQL = ""

        Try

            objConnection.Open()

            'SQL文の作成
            sbSQL = New StringBuilder()
            strGetSQL = ""
            strGetSQL = strGetSQL & vbCrLf & " SELECT "
            strGetSQL = strGetSQL & vbCrLf & "   *"
            strGetSQL = strGetSQL & vbCrLf & " FROM "
            strGetSQL = strGetSQL & vbCrLf & "   ""FNコード"""
            strGetSQL = strGetSQL & vbCrLf & " WHERE"
            strGetSQL = strGetSQL & vbCrLf & "   ""コード種別ID""     = '" & Replace(iCODEID, "'", "''") & "'"
            strGetSQL = strGetSQL & vbCrLf & " AND"
            strGetSQL = strGetSQL & vbCrLf & "   ""システムコード"" = '" & Replace(iCODE_VALUE, "'", "''") & "'"
            strGetSQL = strGetSQL & vbCrLf & " AND"
            strGetSQL = strGetSQL & vbCrLf & "   ""分類コード1"" = '" & Replace(iBUNRUI1_CODE, "'", "''") & "'"
            strGetSQL = strGetSQL & vbCrLf & " AND"
            strGetSQL = strGetSQL & vbCrLf & "   '" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') "
            sbSQL.Append(strGetSQL)

            ObjCommand = New NpgsqlCommand(sbSQL.ToString(), objConnection)
            objReader = ObjCommand.ExecuteReader(CommandBehavior.Default)
            objReader.Read()

            ' A code value of "0" is accepted even when no matching row exists, so a zero code
            ' always passes this check.
            If objReader.HasRows = True Or iCODE_VALUE = "0" Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' On any error the user sees a message, the message is logged with the user ID, and
            ' the method returns False, which callers cannot tell apart from "code not found".
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        Finally
            Call ObjCommand.Dispose()
            If objReader IsNot Nothing Then objReader.Close()
            objConnection.Close()

        End Try

    End Function

    Public Function DuplicateCheck_M_JIDOUJOHO(ByVal iSHISETSU_NO As String, ByVal iNINTEISHO_NO As String) As Boolean
        '********************************************************************************
        '機能     ：児童情報重複チェック
        '引数     ：String     iSHISETSU_NO      [IN] 施設番号
        '        　String     iNINTEISHO_NO     [IN] 認定証番号
        '返り値   ：Boolean    True:データが存在する / False:データが存在しない
        '********************************************************************************

        Dim objConnection As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim ObjCommand As New NpgsqlCommand()
        Dim objReader As NpgsqlDataReader
        Dim sbSQL As New StringBuilder

        '「施設番号」と「認定証番号」に紐付く情報があるか確認
        '1件でもあればTrue

        Dim strGetSQL As String
        strGetSQL = ""

        Try

            objConnection.Open()

            'SQL文の作成
            sbSQL = New StringBuilder()
            strGetSQL = ""
            strGetSQL = strGetSQL & vbCrLf & " SELECT "
            strGetSQL = strGetSQL & vbCrLf & "   *"
            strGetSQL = strGetSQL & vbCrLf & " FROM "
            strGetSQL = strGetSQL & vbCrLf & "   M_JIDOUJOHO"
            strGetSQL = strGetSQL & vbCrLf & " WHERE"
            ' Matches only facility number and certificate number, so any existing history row for
            ' that pair, whatever its dates, counts as present. These identifiers are unquoted, so
            ' PostgreSQL folds them to lower case, unlike the quoted names used in the FNコード
            ' queries.
            strGetSQL = strGetSQL & vbCrLf & "   SHISETSU_NO     = '" & Replace(iSHISETSU_NO, "'", "''") & "'"
            strGetSQL = strGetSQL & vbCrLf & " AND"
            strGetSQL = strGetSQL & vbCrLf & "   NINTEISHO_NO    = '" & Replace(iNINTEISHO_NO, "'", "''") & "'"
            sbSQL.Append(strGetSQL)

            ObjCommand = New NpgsqlCommand(sbSQL.ToString(), objConnection)
            objReader = ObjCommand.ExecuteReader(CommandBehavior.Default)
            objReader.Read()

            If objReader.HasRows = True Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception
            ' On error the method returns True, the same answer as a duplicate, so the import
            ' does not register the row.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー_DUP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return True

        Finally
            Call ObjCommand.Dispose()
            If objReader IsNot Nothing Then objReader.Close()
            objConnection.Close()

        End Try

    End Function


    ''' <summary>
    ''' Builds one error line for an import row and also shows it at once in a message box, so each
    ''' call pauses the import until the user closes the box; the returned text lets the caller
    ''' collect the lines.
    ''' </summary>
    Public Function set_log(iRow As Integer, iCol As Integer, iCheckType As Integer, Optional iADD As String = "") As String
        Dim strLOG As String
        Dim iChgRow As Integer
        strLOG = ""

        ' Subtracting 11 turns a sheet row number into the data row number shown to the user;
        ' sheet row 12 is reported as row 1.
        iChgRow = iRow - 11
        '['行数] + [項目]　+ [エラー種類]
        strLOG = strLOG & "エラー：" & iChgRow & "行目 [" & GetColNM(iCol) & "]　" & GetCheckType(iCheckType) & vbCrLf
        MessageBox.Show(strLOG, "取込をスキップしました。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        set_log = strLOG

    End Function

    ''' <summary>
    ''' Maps fixed sheet column numbers to item labels for set_log; any column not listed gives an
    ''' empty label. Case order does not matter because every value is distinct.
    ''' </summary>
    Public Function GetColNM(iCol As Integer) As String
        Select Case iCol
            Case 2
                GetColNM = "児童マスタPK"
            Case 3
                GetColNM = "施設番号"
            Case 7
                GetColNM = "適用期間（開始）"
            Case 12
                GetColNM = "適用期間（終了）"
            Case 19
                GetColNM = "児童氏名"
            Case 21
                GetColNM = "児童ｶﾅ氏名"
            Case 23
                GetColNM = "保護者氏名"
            Case 25
                GetColNM = "保護者ｶﾅ氏名"
            Case 27
                GetColNM = "郵便番号"
            Case 31
                GetColNM = "児童住所１"
            Case 33
                GetColNM = "児童住所２"
            Case 35
                GetColNM = "児童生年月日"
            Case 40
                GetColNM = "川崎市以外の児童フラグ"
            Case 43
                GetColNM = "認定証番号"
            Case 47
                GetColNM = "認定有効期間（開始）"
            Case 52
                GetColNM = "認定有効期間（終了）"
            Case 59
                GetColNM = "認定区分"
            Case 63
                GetColNM = "保育必要量区分"
            Case 67
                GetColNM = "負担区分（市）"
            Case 70
                GetColNM = "減免区分"
            Case 73
                GetColNM = "きょうだい区分"
            Case 76
                GetColNM = "利用者負担額"
            Case 80
                GetColNM = "市基準保育料"
            Case 84
                GetColNM = "補足給付"
            Case 87
                GetColNM = "補足適用期間（開始）"
            Case 92
                GetColNM = "補足適用期間（終了）"
            Case 99
                GetColNM = "入所日"
            Case 104
                GetColNM = "退所日"
            Case 111
                GetColNM = "従業員枠児童フラグ"
            Case 114
                GetColNM = "延長利用区分"
            Case 132
                GetColNM = "延長利用区分(朝)"
            Case 135
                GetColNM = "延長利用区分(夕)"

            Case 117
                GetColNM = "障害児区分"
            Case 120
                GetColNM = "障害認定区分"
            Case 123
                GetColNM = "障害児保育区分"
            Case 126
                GetColNM = "特例該当事由"
            Case 129
                GetColNM = "副食費徴収免除区分"
            Case Else
                GetColNM = ""
        End Select

    End Function

    ''' <summary>
    ''' Maps check codes to message text: 1 to 12 are general field checks and 90 to 99 are facility
    ''' and certification checks. Any other code gives an empty string.
    ''' </summary>
    Public Function GetCheckType(iCheckType As Integer) As String
        Select Case iCheckType
            Case 1
                GetCheckType = "桁数を確認してください。"
            Case 2
                GetCheckType = "数字のみ入力してください。"
            Case 3
                GetCheckType = "マイナスが入力されています。"
            Case 4
                GetCheckType = "存在しない日付です。"
            Case 5
                GetCheckType = "マスタからコードを選択してください。"
            Case 6
                GetCheckType = "必須項目です。入力してください。"
            Case 7
                GetCheckType = "開始日は終了日より過去にしてください。"
            Case 8
                GetCheckType = "すでに登録されています。"
            Case 9
                GetCheckType = "氏と名の間にスペースを入力してください。"
            Case 10
                GetCheckType = "適用期間（開始）と入所日が一致しません。"
            Case 11
                GetCheckType = "適用期間（終了）と退所日が一致しません。"
            Case 12
                GetCheckType = "適用期間（終了）を入力してください。"
                '20240243 幼保以外の対応 ADD START
            Case 90
                GetCheckType = "EXCELに入力した施設番号が画面で選択した施設番号と一致しません。"
            Case 91
                ' Codes 91 and 93 contain line breaks, so the message box shows the blocked items
                ' as separate lines.
                GetCheckType = "幼稚園、認定こども園の川崎市以外児童の場合、以下の項目は入力できません。" & vbCrLf & _
                    "・負担区分（市）" & vbCrLf & _
                    "・きょうだい区分" & vbCrLf & _
                    "・利用者負担額" & vbCrLf & _
                    "・市基準保育料"
            Case 92
                GetCheckType = "選択した認定区分の保育必要量区分と負担区分(市)の組み合わせは登録できません。"
            Case 93
                GetCheckType = "川崎市以外児童の場合、以下の項目は入力できません。" & vbCrLf & _
                    "・負担区分（市）" & vbCrLf & _
                    "・きょうだい区分" & vbCrLf & _
                    "・利用者負担額"
            Case 94
                GetCheckType = "選択した施設または、認定区分では入力できません。"
            Case 95
                GetCheckType = "改行が入力されています。"
            Case 96
                GetCheckType = "シングルクォーテーションが入力されています。"
            Case 97
                GetCheckType = "「.」が入力されています。"
            Case 98
                GetCheckType = "選択した認定区分と保育必要量区分の組み合わせは登録できません。"
            Case 99
                GetCheckType = "存在しない施設番号が入力されています。"
                '20240243 幼保以外の対応 ADD END
            Case Else
                GetCheckType = ""
        End Select
    End Function

    ''' <summary>
    ''' Turns yyyyMM or yyyyMMdd text into a quoted SQL date literal with a leading space, or into
    ''' an unquoted null when the text is blank after trimming.
    ''' </summary>
    Public Function dateNull(ByVal iTXT As String) As String
        If Trim(iTXT) = "" Then
            dateNull = " null "
        ElseIf Len(iTXT) = 6 Then
            ' Six characters are taken as a year and month and pinned to the first day: 202504
            ' becomes '2025/04/01'.
            dateNull = " '" & Strings.Left(iTXT, 4) & "/" & Strings.Mid(iTXT, 5, 2) & "/01'"
        Else
            ' Any other length takes the first four, next two and last two characters: 20250415
            ' becomes '2025/04/15'.
            dateNull = " '" & Strings.Left(iTXT, 4) & "/" & Strings.Mid(iTXT, 5, 2) & "/" & Strings.Right(iTXT, 2) & "'"

        End If
    End Function


    Private Sub btnwExcel_Click(sender As Object, e As EventArgs) Handles btnCSV.Click

        'インポート
    End Sub

    ''' <summary>
    ''' Deletes the selected history row only when no later admission and no later applicable period
    ''' exists for the same child, then clears the discharge date and the open end date so that the
    ''' remaining latest period becomes current.
    ''' </summary>
    Private Sub btnSakujo_Click(sender As Object, e As EventArgs) Handles btnSakujo.Click
        '***************************************************
        ' 機能      : 削除処理
        '***************************************************

        Dim iconnect As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim icommand As New NpgsqlCommand()
        Dim ireader As NpgsqlDataReader
        Dim sbSQL As New StringBuilder

        Try

            'データベース接続
            iconnect.Open()

            '対象レコードより後の入退所履歴が存在する場合は削除を行えない

            sbSQL.Append("SELECT * ")
            '20240423 削除されてしまう不具合修正 ADD START
            sbSQL.Append("FROM M_JIDOUJOHO AS A ")
            ' Finds rows of the same child whose admission date equals the earliest admission date
            ' after the selected row's, so any row returned means a later admission exists.
            sbSQL.Append("WHERE SHISETSU_NO = '" & ToSqlText(ndrShisetsuData("SHISETSU_NO")) & "' ")
            sbSQL.Append("AND NINTEISHO_NO = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value) & "' ")
            sbSQL.Append("AND NYUSHO_DATE IN")
            sbSQL.Append("(")
            sbSQL.Append("SELECT MIN(NYUSHO_DATE) ")
            sbSQL.Append("FROM M_JIDOUJOHO ")
            sbSQL.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
            sbSQL.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
            sbSQL.Append("AND NYUSHO_DATE > '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NYUSHO_DATE).Value) & "' ")
            sbSQL.Append(") ")
            '20240423 削除されてしまう不具合修正 ADD END

            icommand = New NpgsqlCommand(sbSQL.ToString(), iconnect)
            ireader = icommand.ExecuteReader(CommandBehavior.Default)

            ireader.Read()

            ' Exit Sub inside Try still runs Finally, so the command is disposed and the
            ' connection closed; the reader is closed here first.
            If ireader.HasRows = True Then
                MsgBox("選択したレコードの入退所履歴より後の入退所履歴が存在するため" & vbCrLf &
                        "削除できません。", MsgBoxStyle.Exclamation, "エラー")
                ireader.Close()
                Exit Sub
            End If

            Call icommand.Dispose()
            ireader.Close()

            '対象レコードより後の適用期間が存在する場合は削除を行えない

            sbSQL = New StringBuilder()
            sbSQL.Append("SELECT * ")
            '20240423 削除されてしまう不具合修正 ADD START
            sbSQL.Append("FROM M_JIDOUJOHO AS A ")
            ' Picks the row of the selected admission that has the latest applicable start. The
            ' facility number here comes from txtShisetsuCd, while the first query used
            ' ndrShisetsuData.
            sbSQL.Append("WHERE SHISETSU_NO = '" & Replace(txtShisetsuCd.Text, "'", "''") & "' ")
            sbSQL.Append("AND NINTEISHO_NO = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value) & "' ")
            sbSQL.Append("AND NYUSHO_DATE = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NYUSHO_DATE).Value) & "' ")
            sbSQL.Append("AND JIDOU_TEKIYOU_START IN")
            sbSQL.Append("(")
            sbSQL.Append("SELECT MAX(JIDOU_TEKIYOU_START) ")
            sbSQL.Append("FROM M_JIDOUJOHO ")
            sbSQL.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
            sbSQL.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
            sbSQL.Append("AND NYUSHO_DATE = A.NYUSHO_DATE ")
            sbSQL.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,NYUSHO_DATE")
            sbSQL.Append(") ")
            '20240423 削除されてしまう不具合修正 ADD END

            icommand = New NpgsqlCommand(sbSQL.ToString(), iconnect)
            ireader = icommand.ExecuteReader(CommandBehavior.Default)

            ireader.Read()

            If ireader.HasRows = True Then
                ' The grid shows the start as yyyy/MM, so characters 1 to 4 and 6 to 7 rebuild
                ' yyyyMM text (2025/04 becomes 202504) for comparison with the stored value; a
                ' mismatch means the selected row is not the latest period of its admission.
                If ireader("JIDOU_TEKIYOU_START").ToString <> Mid(dgvJidou_Master.CurrentRow.Cells(JIDOU_TEKIYOU_START).Value, 1, 4) & Mid(dgvJidou_Master.CurrentRow.Cells(JIDOU_TEKIYOU_START).Value, 6, 2) Then
                    '同じ入退所履歴を持つ適用期間
                    MsgBox("選択したレコードより後の適用期間が存在するため削除できません。", MsgBoxStyle.Exclamation, "エラー")
                    ireader.Close()
                    Exit Sub
                End If
            End If

            ireader.Close()

        Catch ex As Exception
            'エラーログ出力
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Exiting on an error skips the whole deletion, after Finally has closed the
            ' connection.
            Exit Sub
        Finally
            icommand.Dispose()
            iconnect.Close()

        End Try

        '========================================================================================
        '更新処理
        '========================================================================================
        '退所日がセットされている場合、警告のメッセージを表示する。
        If dgvJidou_Master.CurrentRow.Cells(TAISHO_DATE).Value <> "" Then
            MsgBox("同一入退所履歴の退所日はクリアされます。", MsgBoxStyle.Information, "情報")
        End If

        ' The deletion runs only when Data_Del returns True.
        If Data_Del("", "") Then

            '更新処理１(児童マスタテーブル)-------------------------------------------------------
            sbSQL = New StringBuilder()
            sbSQL.Append("DELETE FROM M_JIDOUJOHO ")
            ' Deletes exactly one row, chosen by the primary key in grid column 0.
            sbSQL.Append("WHERE SISETSUJIDOU_MASTER_PK = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(0).Value) & "' ")
            Call Data_Koushin_Start()
            ' When an update fails, the method returns at once without calling Data_Koushin_End or
            ' touching the grid.
            If Data_Koushin(sbSQL.ToString) = False Then
                Exit Sub
            End If

            '更新処理１(児童マスタテーブル)-------------------------------------------------------
            '退所日がセットされている場合

            '退所日クリア処理
            If dgvJidou_Master.CurrentRow.Cells(TAISHO_DATE).Value <> "" Then

                ' All remaining rows with the same facility, certificate and admission date lose
                ' their discharge date, as the earlier message said.
                sbSQL = New StringBuilder()
                sbSQL.Append("UPDATE ")
                sbSQL.Append("M_JIDOUJOHO SET ")
                sbSQL.Append("TAISHO_DATE = NULL ")
                sbSQL.Append("WHERE SHISETSU_NO = '" & ToSqlText(ndrShisetsuData("SHISETSU_NO")) & "' ")
                sbSQL.Append("AND NINTEISHO_NO = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value) & "' ")
                sbSQL.Append("AND NYUSHO_DATE = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NYUSHO_DATE).Value) & "' ")

                '児童マスタテーブル更新
                If Data_Koushin(sbSQL.ToString) = False Then
                    Exit Sub
                End If
            End If

            '更新処理１(児童マスタテーブル)-------------------------------------------------------
            '入退所同一期間の適用期間終了日クリア処理

            sbSQL = New StringBuilder()
            sbSQL = New StringBuilder()
            ' Clears the end month on the child's row with the latest applicable start across all
            ' admissions, provided it has no discharge date. For example, with periods 202304 and
            ' 202404 in one admission, deleting 202404 leaves 202304 as the latest, and its end
            ' becomes open.
            sbSQL.Append("UPDATE M_JIDOUJOHO ")
            sbSQL.Append("SET JIDOU_TEKIYOU_END = NULL ")
            sbSQL.Append("WHERE ")
            sbSQL.Append("SHISETSU_NO = '" & Replace(txtShisetsuCd.Text, "'", "''") & "' AND ")
            sbSQL.Append("NINTEISHO_NO = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value) & "' AND ")
            sbSQL.Append("TAISHO_DATE IS NULL AND ")
            sbSQL.Append("JIDOU_TEKIYOU_START IN ")
            sbSQL.Append("( ")
            sbSQL.Append("SELECT MAX(JIDOU_TEKIYOU_START) AS JIDOU_TEKIYOU_START ")
            sbSQL.Append("FROM M_JIDOUJOHO ")
            sbSQL.Append("WHERE  ")
            sbSQL.Append("SHISETSU_NO = '" & Replace(txtShisetsuCd.Text, "'", "''") & "' AND ")
            sbSQL.Append("NINTEISHO_NO = '" & ToSqlText(dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value) & "' ")
            sbSQL.Append("GROUP BY SHISETSU_NO, NINTEISHO_NO ")
            sbSQL.Append(") ")

            '児童マスタテーブル更新
            If Data_Koushin(sbSQL.ToString) = False Then
                Exit Sub
            End If

            '更新処理終了
            Call Data_Koushin_End()

            ' Every statement above reads CurrentRow, so the grid row is removed only after all
            ' SQL has run; removing it earlier would point CurrentRow at another child.
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'グリッドビューから該当行を削除する
            dgvJidou_Master.Rows.RemoveAt(dgvJidou_Master.CurrentCell.RowIndex)

            ' With an empty grid none of the row-based buttons has a target, so all are disabled.
            If dgvJidou_Master.RowCount <= 0 Then

                btnSakujo.Enabled = False           '削除ボタン
                btnTaisho.Enabled = False           '対象ボタン
                btnFukusha.Enabled = False          '複写ボタン
                btnRireki.Enabled = False           '履歴ボタン
                btnKakoRireki.Enabled = False       '過去履歴ボタン
                btnSyusei.Enabled = False           '修正ボタン
                btnSansho.Enabled = False           '参照ボタン
                btnZenSentaku.Enabled = False       '全選択ボタン
            End If

            intTaishoCnt = 0

        End If

        ' Removing a row does not raise CellValueChanged, so the checked rows in column 1 are
        ' counted again to keep intTaishoCnt in step with the grid; this runs whether or not a row
        ' was deleted.
        intTaishoCnt = 0
        '削除を行った結果を対象にも反映する
        For intCnt = 0 To (dgvJidou_Master.RowCount - 1) Step 1

            If dgvJidou_Master(1, intCnt).Value = True Then
                intTaishoCnt += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into empty text before quotes are doubled,
    ''' so a'b becomes a''b for use inside a single-quoted literal.
    ''' </summary>
    Private Function ToSqlText(ByVal value As Object) As String
        'SQL文字列リテラル用に値を文字列化し、シングルクォーテーションを重ねる
        Return Replace("" & value, "'", "''")
    End Function

    ''' <summary>
    ''' Keeps intTaishoCnt and the discharge button in step with the check column, one change at a
    ''' time. For example, two checked rows give 2; unchecking one leaves 1 and the button stays
    ''' enabled, and unchecking the last gives 0 and disables it.
    ''' </summary>
    Private Sub dgvJidou_Master_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJidou_Master.CellValueChanged


        If dgvJidou_Master.RowCount > 0 Then

            ' While intTaishoBtnFlg is 0 no counting happens, so values set while the grid is
            ' filled do not change the count.
            If intTaishoBtnFlg = 0 Then
                'フォーム表示時は、描画確定時に発火させ対象ボタンの制御は行わない
                Exit Sub
            End If

            '×→〇に移行した場合、対象カウントのカウントアップを行う
            '〇→×に移行した場合、対象カウントのカウントダウンを行う
            If dgvJidou_Master(1, e.RowIndex).Value = True Then
                ' The handler reads column 1 of the changed row, whichever column raised the
                ' event.
                intTaishoCnt += 1
            ElseIf dgvJidou_Master(1, e.RowIndex).Value = False Then
                intTaishoCnt -= 1
            End If

            If intTaishoCnt > 0 Then

                '対象ボタンを押下可能にする
                btnTaisho.Enabled = True

            Else
                '対象ボタンを押下不可ににする
                btnTaisho.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A checkbox cell normally commits only when the cell is left; committing here makes
    ''' CellValueChanged fire on each click, which the count above depends on.
    ''' </summary>
    Private Sub dgvJidou_Master_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvJidou_Master.CurrentCellDirtyStateChanged

        'チェックボックスを一度クリックするだけで状態を変える
        If dgvJidou_Master.CurrentCellAddress.X = 1 AndAlso dgvJidou_Master.IsCurrentCellDirty = True Then
            dgvJidou_Master.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    ''' <summary>
    ''' Opens the registration dialog for a new child and re-runs the search afterwards when the
    ''' dialog was not left with its back button and a search has already been run.
    ''' </summary>
    Private Sub btnShinki_Click(sender As Object, e As EventArgs) Handles btnShinki.Click
        '新規ボタン押下処理

        '児童マスタ登録フォームをインスタンス化
        Dim frmJidou_Main As New Frm_Jidou_Master_Main
        'フォームカウントアップ
        intFormCnt = intFormCnt + 1
        'フォーム名を配列にセット
        aryFormNm(intFormCnt) = "児童情報登録"
        'フォーム位置を取得
        intLocationX = Me.Location.X
        ' Records the dialog title at the next aryFormNm slot and this form's position in shared
        ' variables before the dialog opens.
        intLocationY = Me.Location.Y

        '児童情報登録フォームを表示
        frmJidou_Main.ShowDialog()

        ' intBackBtnFlg is set while the modal dialog runs; 0 means it was not closed through its
        ' back button, and it is reset to 0 afterwards so the next dialog starts clean.
        If intBackBtnFlg = 0 Then
            If intSearchFlg = 1 Then
                '登録画面からバックした場合は検索を実行する
                '検索処理実行
                btnJidouKensaku.PerformClick()
            End If
        End If

        intBackBtnFlg = 0

    End Sub

    Private Sub btnSyusei_Click(sender As Object, e As EventArgs) Handles btnSyusei.Click
        '修正処理判定
        Call JidouSyusei()
    End Sub

    Private Sub dgvJidou_Master_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJidou_Master.CellDoubleClick

        ' Row index -1 is the header, and column 1 is excluded so that double-clicking the
        ' checkbox toggles it instead of opening the dialog.
        If e.RowIndex > -1 And e.ColumnIndex <> 1 Then
            '修正処理判定
            Call JidouSyusei()
        End If

    End Sub

    Private Sub JidouSyusei(Optional ByVal strFormNm As String = "児童情報修正")
        '********************************************************************************
        '機能     ：児童登録マスタ更新処理
        '引数     ：String     strFormNm     [IN] 画面名（修正／参照／複写／履歴追加）
        '返り値   ：なし
        '********************************************************************************

        '児童マスタ登録フォームをインスタンス化
        Dim frmJidou_Main As New Frm_Jidou_Master_Main

        Dim strPK As String                         '主キー　

        ' The primary key is saved before the dialog because the search run afterwards rebuilds
        ' the grid rows.
        strPK = dgvJidou_Master(0, dgvJidou_Master.CurrentCell.RowIndex).Value

        ' The selected row's primary key is passed to the dialog through its label before the
        ' dialog is shown.
        frmJidou_Main.lblJidouMasterPk.Text = dgvJidou_Master.CurrentRow.Cells(0).Value

        'フォームカウントアップ
        intFormCnt = intFormCnt + 1
        'フォーム名を配列にセット
        aryFormNm(intFormCnt) = strFormNm
        'フォーム位置を取得
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        '児童情報登録フォームを表示
        frmJidou_Main.ShowDialog()

        If intBackBtnFlg = 0 Then

            ' After the search, the loop reselects the row with the saved key at its checkbox
            ' column; if that key is no longer present, the selection stays where the search left
            ' it.
            btnJidouKensaku.PerformClick()

            '修正前に選んでいた児童を選択
            For intRow = 0 To (dgvJidou_Master.Rows.Count - 1) Step 1
                If dgvJidou_Master(0, intRow).Value = strPK Then
                    dgvJidou_Master.CurrentCell = dgvJidou_Master.Rows(intRow).Cells(1)
                    Exit For
                End If
            Next

        End If

        intBackBtnFlg = 0

    End Sub

    Private Sub btnSansho_Click(sender As Object, e As EventArgs) Handles btnSansho.Click
        '参照ボタン押下処理
        shtMasterFlg = 1
        ' shtMasterFlg is set before the dialog opens, so the dialog can read it while open.
        Call JidouSyusei("児童情報参照")
    End Sub

    Private Sub btnFukusha_Click(sender As Object, e As EventArgs) Handles btnFukusha.Click
        '複写ボタン押下処理
        Call JidouSyusei("児童情報複写")
    End Sub

    Private Sub btnRireki_Click(sender As Object, e As EventArgs) Handles btnRireki.Click
        '履歴追加ボタン押下処理（退所済の履歴からは再入所、それ以外は継続の履歴を追加する）
        intRirekiTsuikaFlg = IIf(dgvJidou_Master.CurrentRow.Cells(TAISHO_DATE).Value.ToString = "", 0, 1)
        Call JidouSyusei("児童情報履歴追加")
    End Sub

    ''' <summary>
    ''' Sets one discharge date on every checked child, skipping any child whose latest applicable
    ''' start is after the chosen month, then re-runs the search.
    ''' </summary>
    Private Sub btnTaisho_Click(sender As Object, e As EventArgs) Handles btnTaisho.Click
        '退所ボタン押下処理（チェックした児童に退所日を一括で設定する）

        Dim frmTaisho As New Frm_Dialog_Taisho

        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "一括退所"
        strDialogTitle = "一括退所"

        ' A cancelled dialog returns before any database change.
        If frmTaisho.ShowDialog(Me) <> DialogResult.OK Then
            Exit Sub
        End If

        ' Each command below is bound to ncnConn_Koushin, the connection this method uses between
        ' Data_Koushin_Start and Data_Koushin_End.
        Call Data_Koushin_Start()

        For Each row As DataGridViewRow In dgvJidou_Master.Rows
            If row.Cells(TAISHO).Value = True Then
                '同一入退所履歴の全ての履歴に退所日を、最新の履歴の適用期間(終了)に退所月を設定する
                Dim cmd As New NpgsqlCommand("UPDATE M_JIDOUJOHO AS A SET TAISHO_DATE = @TAISHO_DATE, " &
                                             "JIDOU_TEKIYOU_END = CASE WHEN JIDOU_TEKIYOU_START = (SELECT MAX(JIDOU_TEKIYOU_START) FROM M_JIDOUJOHO " &
                                             "WHERE SHISETSU_NO = A.SHISETSU_NO AND NINTEISHO_NO = A.NINTEISHO_NO AND NYUSHO_DATE = A.NYUSHO_DATE) " &
                                             "THEN @TEKIYOU_END ELSE JIDOU_TEKIYOU_END END " &
                                             "WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO AND NYUSHO_DATE = @NYUSHO_DATE", ncnConn_Koushin)
                ' All rows of the admission receive the date; only the row whose start equals that
                ' admission's latest start receives the month as its end, and the other rows keep
                ' their end values.
                cmd.Parameters.AddWithValue("@TAISHO_DATE", frmTaisho.dtpTaishoYMD.Value.Date)
                cmd.Parameters.AddWithValue("@TEKIYOU_END", frmTaisho.dtpTaishoYMD.Value.ToString("yyyyMM"))
                cmd.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", row.Cells(NINTEISHO_NO).Value.ToString)
                cmd.Parameters.AddWithValue("@NYUSHO_DATE", row.Cells(NYUSHO_DATE).Value)
                '退所日が同一入所日の最新履歴の適用期間(開始)より前の児童は、単独の退所と同じく更新しない
                Dim strUpdate As String = cmd.CommandText
                ' The same command and parameters are reused for a scalar query, and the UPDATE
                ' text saved above is restored afterwards.
                cmd.CommandText = "SELECT MAX(JIDOU_TEKIYOU_START) FROM M_JIDOUJOHO WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO AND NYUSHO_DATE = @NYUSHO_DATE"
                ' Both sides are yyyyMM text: a discharge in 202403 against a latest start of
                ' 202404 is skipped with a message and the loop moves to the next child. With no
                ' matching rows MAX gives NULL, whose text is empty, so the update goes ahead.
                If Format(frmTaisho.dtpTaishoYMD.Value, "yyyyMM") < cmd.ExecuteScalar().ToString Then
                    MsgBox("指定した退所日は同一入所日の最新履歴の適用期間(開始）より過去の日付です。", MsgBoxStyle.Exclamation, "エラー")
                    Continue For
                End If
                cmd.CommandText = strUpdate
                ' A failed update leaves the method without Data_Koushin_End, the log line or the
                ' search.
                If Data_Koushin(cmd) = False Then
                    Exit Sub
                End If
            End If
        Next

        Call Data_Koushin_End()
        LogClass.OutDebugLog(strUser_Id & " 【一括退所】　", "")
        MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The search reloads the grid so discharged children show their new dates.
        btnJidouKensaku.PerformClick()

    End Sub

    ''' <summary>
    ''' The button text serves as the state: 全選択 checks every row and switches to 全解除, which
    ''' unchecks every row and switches back.
    ''' </summary>
    Private Sub btnZenSentaku_Click(sender As Object, e As EventArgs) Handles btnZenSentaku.Click
        '全選択ボタン押下処理

        Dim i As Integer

        If btnZenSentaku.Text = "全選択" Then

            '年度指定がある場合は、一括退所の対象となる児童を検索し直してから全て選択する
            If intTaishoBtnFlg = 1 Then
                ' flgIkkatsuTaisho is True only while the synchronous search runs, so only that
                ' search sees it.
                flgIkkatsuTaisho = True
                btnJidouKensaku.PerformClick()
                flgIkkatsuTaisho = False
            End If

            ' Setting each cell value raises CellValueChanged, which updates intTaishoCnt and the
            ' discharge button.
            For i = 0 To dgvJidou_Master.RowCount - 1
                dgvJidou_Master.Item(TAISHO, i).Value = True
            Next

            btnZenSentaku.Text = "全解除"

        ElseIf btnZenSentaku.Text = "全解除" Then

            For i = 0 To dgvJidou_Master.RowCount - 1
                dgvJidou_Master.Item(TAISHO, i).Value = False
            Next

            btnZenSentaku.Text = "全選択"
        End If

    End Sub

    ''' <summary>
    ''' Lets only the digits 0 to 9 and Backspace through; every other key is marked handled and is
    ''' not entered.
    ''' </summary>
    Private Sub txtInPut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJidouCd.KeyPress, txtNendoShitei.KeyPress

        '数値(0～9)と「BackSpace」以外の時は、イベントをキャンセルする
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub txtJidouCd_Validated(sender As Object, e As EventArgs) Handles txtJidouCd.Validated

        ' PadLeft adds zeros to reach 13 characters (12345 becomes 0000000012345) and leaves
        ' longer text unchanged.
        If txtJidouCd.Text <> "" Then
            '認定証番号が13桁でなかったら左側を0で補う
            txtJidouCd.Text = txtJidouCd.Text.PadLeft(13, "0"c)
        End If

    End Sub

    Private Sub txtBox_SingleQuatation(sender As Object, e As KeyPressEventArgs) Handles txtShisetsuCd.KeyPress, txtShisetsuNm.KeyPress, txtShisetsuKb.KeyPress, txtJidouCd.KeyPress, txtJidouShiNm.KeyPress, txtJidouMeiNm.KeyPress

        ' Both the ASCII apostrophe and the typographic right single quote are blocked for the
        ' listed search boxes.
        If e.KeyChar = "'" Or e.KeyChar = "’" Then
            e.Handled = True
        End If

    End Sub

End Class
