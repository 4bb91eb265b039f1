' Provides a search dialog over the M_SHISETSUJOHO facility table that lists, for each facility
' number, the rows with that number's latest application start date, and lets the user narrow the
' list by number, name and category. On load the category combo box is filled and MeisaiSet shows
' the unfiltered list. The search button builds an extra condition and passes it to MeisaiSet,
' which rebuilds the grid. Double-clicking a row or pressing the execute button passes ShisetsuInf
' a condition keyed on the chosen row's number and start date, then closes the form.
Imports Npgsql
Imports System.Text

Public Class Frm_Serch_Shisetsu

    ''' <summary>
    ''' Column indexes into dgvShisetsu; they must match the order of values added in MeisaiSet,
    ''' where the number is first and the start date is fifth.
    ''' </summary>
    Private Const SHISETSU_NO As Integer = 0                '施設番号
    Private Const TEKIYOUKAISHI_NO As Integer = 4           '適用開始

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     フォームロード処理。
    '----------------------------------------------------------
    Private Sub Frm_Serch_Shisetsu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '各列の文字列の折り返しを無効にする
        For i As Integer = 0 To dgvShisetsu.ColumnCount - 1

            Me.dgvShisetsu.Columns(i).HeaderCell.Style.WrapMode = DataGridViewTriState.False

        Next

        'データグリッドをクリアする
        dgvShisetsu.Rows.Clear()

        'コンボボックスセット
        CSet(Me.cmbShisetsuKb, "020405", "", True, 0, "", False)

        '一覧表表示の関数呼び出し
        MeisaiSet("")

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     一覧ダブルクリック。該当項目を上位画面へ移す
    '----------------------------------------------------------
    Private Sub dgvShisetsu_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvShisetsu.CellDoubleClick

        ' The row is read from CurrentCell rather than from e.RowIndex.
        Dim objCell As DataGridViewCell = Me.dgvShisetsu.CurrentCell

        ' RowIndex is -1 when a column header is double-clicked, so a header click neither selects
        ' nor closes the dialog.
        If e.RowIndex > -1 Then

            ' Setting OK lets a caller that used ShowDialog tell a selection from the back button.
            ' Both number and start date are passed because one facility number can have several
            ' rows with different start dates. Single quotes are doubled so each value stays
            ' inside its SQL string literal.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            '該当項目を上位画面へ移す
            ShisetsuInf("WHERE SHISETSU_NO  = '" &
                        Replace(CStr(dgvShisetsu(SHISETSU_NO, objCell.RowIndex).Value), "'", "''") _
                        & "' AND " _
                        & " SHISETSU_TEKIYOU_START  = '" _
                        & Replace(CStr(dgvShisetsu(TEKIYOUKAISHI_NO, objCell.RowIndex).Value), "'", "''") _
                        & "' ORDER BY SHISETSU_NO")

            Me.Close()
        End If

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     特定。該当項目を上位画面へ移す
    '----------------------------------------------------------
    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' MeisaiSet enables this button only when its query returned rows. The condition built
        ' here is the same as in the double-click handler.
        Dim objCell As DataGridViewCell = Me.dgvShisetsu.CurrentCell

        '該当項目を上位画面へ移す
        ShisetsuInf("WHERE SHISETSU_NO  = '" &
                    Replace(CStr(dgvShisetsu(SHISETSU_NO, objCell.RowIndex).Value), "'", "''") _
                    & "' AND " _
                    & " SHISETSU_TEKIYOU_START  = '" _
                    & Replace(CStr(dgvShisetsu(TEKIYOUKAISHI_NO, objCell.RowIndex).Value), "'", "''") _
                    & "' ORDER BY SHISETSU_NO")

        Me.Close()

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     キャンセル。
    '----------------------------------------------------------
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     数値以外の入力を禁止
    '----------------------------------------------------------
    Private Sub txtInPut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtShisetsuCd.KeyPress

        ' Keys.D0 to Keys.D9 equal the character codes of '0' to '9', so only digits and Backspace
        ' get through. Any other key is swallowed by setting Handled.
        If ((e.KeyChar < ChrW(Keys.D0) OrElse
            ChrW(Keys.D9) < e.KeyChar) _
            AndAlso ChrW(Keys.Back) <> e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     入力がある時は13桁になるまで前に半角0を埋める
    '----------------------------------------------------------
    Private Sub txtJidouCd_Leave(sender As Object, e As EventArgs) Handles txtShisetsuCd.Leave

        ' An empty box stays empty so the number condition is left out of the search. Otherwise
        ' "123" becomes "0000000000123". Text already 13 characters or longer is unchanged.
        If Me.txtShisetsuCd.Text <> "" Then

            Me.txtShisetsuCd.Text = Me.txtShisetsuCd.Text.PadLeft(13, "0"c)

        End If

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     一覧再表示。
    '----------------------------------------------------------
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click

        Dim strWhereSQL As String = ""

        ' Integer flag set to 1 once any condition has been added.
        Dim blnKensaku As Integer = 0

        If Me.txtShisetsuCd.Text <> "" Then

            ' Every condition ends in " AND " so they can be chained, and the trailing one is
            ' removed later.
            strWhereSQL = strWhereSQL & "SHISETSU_NO = '" & Me.txtShisetsuCd.Text.Replace("'", "''") & "' AND "
            blnKensaku = 1

        End If

        If Me.txtShisetsuNm.Text <> "" Then

            ' Wrapping the text in % matches it anywhere in the name. Only quotes are escaped, so
            ' % or _ typed by the user also act as wildcards.
            strWhereSQL = strWhereSQL & "SHISETSU_NAME LIKE '%" & Me.txtShisetsuNm.Text.Replace("'", "''") & "%' AND "
            blnKensaku = 1

        End If

        If Me.cmbShisetsuKb.Text <> "" Then

            ' The category code is taken as the last three characters of the combo text, trimmed,
            ' so this works only when the item text ends with its code.
            strWhereSQL = strWhereSQL & "SHISETSU_SBT = '" & Me.cmbShisetsuKb.Text.Substring(Me.cmbShisetsuKb.Text.Length - 3).Trim() & "' AND "
            blnKensaku = 1

        End If

        If blnKensaku = 1 Then

            ' The last "AND" is always the trailing one, because it was appended last. For
            ' example, "SHISETSU_NO = '0000000000123' AND SHISETSU_SBT = 'X' AND " becomes "AND
            ' SHISETSU_NO = '0000000000123' AND SHISETSU_SBT = 'X' ", which follows the fixed
            ' WHERE in MeisaiSet.
            strWhereSQL = "AND " & strWhereSQL.Substring(0, strWhereSQL.LastIndexOf("AND"))

        End If

        '一覧表表示の関数呼び出し
        MeisaiSet(strWhereSQL)

    End Sub

    '----------------------------------------------------------
    '@Param:    なし
    '@Return:   なし
    '@機能:     一覧表表示。
    '----------------------------------------------------------
    Private Sub MeisaiSet(ByVal strWhereSQL As String)

        ' Cleared first so a new search replaces the old rows, even if no rows or an error follow.
        dgvShisetsu.Rows.Clear()

        'DB接続
        Dim connection As New NpgsqlConnection(DBCONNECTION)

        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT * ")
        strSQL.Append("FROM M_SHISETSUJOHO A ")
        ' The correlated subquery keeps only rows whose start date equals the greatest start date
        ' for the same facility number.
        strSQL.Append("WHERE SHISETSU_TEKIYOU_START = ")
        strSQL.Append("( ")
        strSQL.Append("SELECT MAX(SHISETSU_TEKIYOU_START) ")
        strSQL.Append("FROM M_SHISETSUJOHO ")
        strSQL.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
        strSQL.Append(") ")
        ' Empty, or a fragment beginning "AND " and ending in a space, so it joins the subquery
        ' condition and ORDER BY cleanly.
        strSQL.Append(strWhereSQL)
        strSQL.Append("ORDER BY SHISETSU_NO")

        'コマンド
        Dim command As New NpgsqlCommand()
        ' Starts as Nothing so Finally can tell whether a reader was ever created.
        Dim drSelect As NpgsqlDataReader = Nothing

        Try

            'DB接続オープン
            connection.Open()

            command = New NpgsqlCommand(strSQL.ToString(), connection)
            drSelect = command.ExecuteReader(CommandBehavior.Default)

            'データが存在しない場合
            If drSelect.HasRows = False Then

                ' With no rows the execute button is disabled, so nothing can be chosen from an
                ' empty list.
                btnExec.Enabled = False
                MessageBox.Show("データが存在しません。" & vbCrLf &
                                "検索条件を再設定してください。",
                                "情報",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
            Else

                btnExec.Enabled = True

                While drSelect.Read()

                    ' The value order must match the grid columns and the constants above. The
                    ' category column gets what DSet returns for the stored code under list key
                    ' "020405", the same key CSet used for the combo box.
                    dgvShisetsu.Rows.Add(
                            drSelect("SHISETSU_NO").ToString(),                                 '施設番号
                            drSelect("SHISETSU_NAME"),                                          '施設名
                            DSet("020405", drSelect("SHISETSU_SBT").ToString(), False, 0),      '施設区分
                            drSelect("KOURITSU_KBN").ToString(),                                '公立私立区分
                            drSelect("SHISETSU_TEKIYOU_START").ToString()                       '適用開始
                                                )
                End While

            End If

        Catch ex As Exception
            'データベースエラー
            MessageBox.Show("エラーが発生しました。" & vbCrLf &
                            ex.Message,
                            "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            'ログ出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            connection.Close()

        Finally

            ' Runs after both success and failure, releasing the command, the reader and the
            ' connection.
            command.Dispose()
            If Not drSelect Is Nothing Then

                drSelect.Close()

            End If

            'DB接続クローズ
            connection.Close()

        End Try

    End Sub

    '----------------------------------------------------------
    '@Param:    sender As Object    :イベント生成オブジェクト
    '           e As KeyPressEventArgs   :KeyPressイベントにかかわる
    '           すべての状態
    '@Return:   なし
    '@機能:     入力系制御メソッド
    '検索条件入力での、単一引用符入力を不可とする
    '----------------------------------------------------------
    Private Sub txtBox_SingleQuatation(sender As Object, ByVal e As KeyPressEventArgs) Handles txtShisetsuCd.KeyPress, txtShisetsuNm.KeyPress

        ' Both the ASCII apostrophe and the full-width right quotation mark are blocked in the
        ' number and name boxes.
        If CStr(e.KeyChar) = "'" Or CStr(e.KeyChar) = "’" Then

            '禁則文字キーの場合は、キー入力を無効とする
            e.Handled = True

        End If

    End Sub

End Class
