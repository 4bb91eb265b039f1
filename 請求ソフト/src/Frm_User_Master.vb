Imports Npgsql

Public Class Frm_User_Master

    ''' <summary>
    ''' Shows the shared header controls and places the form at the shared coordinates, which the
    ''' dialog openers below set from this form's own position before each dialog is shown.
    ''' </summary>
    Private Sub Frm_User_Master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        brnBaseExit.Visible = True
        btnBaseVersion.Visible = True
        Me.Location = New Point(intLocationX, intLocationY)
    End Sub

    Private Sub btnUserKensaku_Click(sender As Object, e As EventArgs) Handles btnUserKensaku.Click
        showDGV()
    End Sub

    Private Sub btnCSV_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Looks up the selected user and stops if it is flagged as an administrator in YOBI_01.
    ''' Otherwise it asks for confirmation, deletes the row by USER_ID and removes it from the grid
    ''' without querying again.
    ''' </summary>
    Private Sub btnSakujo_Click(sender As Object, e As EventArgs) Handles btnSakujo.Click
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim cm As New NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing
        Dim sb As System.Text.StringBuilder
        Dim strUserInfo(3) As String '0:UserID,1:UserNm,2:UserPW,3:UserPK

        ' The array declared above is replaced by getCellValue's five-element result, so index 0
        ' is the user ID and index 1 the name, both used below.
        strUserInfo = getCellValue()

        '管理者ユーザは削除できないようにする。
        Try
            ' DB接続
            cn.Open()
            sb = New System.Text.StringBuilder
            sb.Append("SELECT * FROM M_USER WHERE USER_ID=")
            sb.Append("@USER_ID ")
            sb.Append("AND YOBI_01 = '1'")

            '検索SQL実行
            cm = New NpgsqlCommand(sb.ToString, cn)
            cm.Parameters.AddWithValue("@USER_ID", strUserInfo(0))
            ' Any returned row means the selected ID has YOBI_01 = '1'. The Exit Sub below still
            ' runs the Finally block, so the reader and connection are closed before returning.
            dr = cm.ExecuteReader(CommandBehavior.Default)

            If dr.HasRows Then
                'データがヒットしたら、エラーメッセージを表示し、処理終了
                MsgBox("管理者ユーザは削除できません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー",
                                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "") 'ログ情報出力
            Exit Sub
        Finally
            ' cm was created up front, so this Dispose is valid even when cn.Open throws before
            ' the query command is built.
            cm.Dispose()
            If dr IsNot Nothing Then dr.Close()
            cn.Close()
        End Try

        Dim str As String = "ユーザID:" + strUserInfo(0) + vbCrLf +
                            "ユーザ名:" + strUserInfo(1) + vbCrLf +
                            "を削除してよろしいですか？"
        'ユーザーを削除
        Dim result As DialogResult = ( _
                                          MessageBox.Show( _
                                          str, _
                                          "情報", _
                                          MessageBoxButtons.YesNo, _
                                          MessageBoxIcon.Question _
                                        ) _
                                    )

        If result = System.Windows.Forms.DialogResult.Yes Then

            If dgvUser_Master.RowCount <= 0 Then
                btnSakujo.Enabled = False
                btnSyusei.Enabled = False
                btnSansho.Enabled = False
            End If

            sb = New System.Text.StringBuilder
            sb.Append("DELETE FROM M_USER WHERE USER_ID=")
            ' Doubling each single quote keeps the ID a single SQL string literal. For example,
            ' O'X becomes 'O''X'.
            sb.Append("'" & strUserInfo(0).Replace("'", "''") & "'")
            ' The three update helpers are called in this order, with the delete statement passed
            ' to the middle one and the log written before the closing call.
            Data_Koushin_Start()
            Data_Koushin(sb.ToString)

            Call LogClass.OutDebugLog(strUser_Id & " 【ユーザー情報削除】　", "") 'ログ情報出力

            Data_Koushin_End()

            ' Only the current grid row is removed, which relies on the current cell still being
            ' on the row that getCellValue read.
            dgvUser_Master.Rows.RemoveAt(dgvUser_Master.CurrentCell.RowIndex)
            MsgBox("削除が完了しました。")

            'データが一件でもあれば、各秒値ボタンを使用可能にする。
            If dgvUser_Master.RowCount > 0 Then
                btnSakujo.Enabled = True
                btnSyusei.Enabled = True
                btnSansho.Enabled = True

            Else
                btnSakujo.Enabled = False
                btnSyusei.Enabled = False
                btnSansho.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the user dialog with empty fields for a new entry, registering its title in the shared
    ''' form list and handing over this form's position.
    ''' </summary>
    Private Sub btnShinki_Click(sender As Object, e As EventArgs) Handles btnShinki.Click

        Dim frmUserAddMain As Frm_User_Master_Main
        frmUserAddMain = New Frm_User_Master_Main()
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "ユーザ登録"
        strDialogTitle = FORMTITLE
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        frmUserAddMain.txtUserID.Text = ""
        frmUserAddMain.txtUserNm.Text = ""
        frmUserAddMain.txtlPassWord.Text = ""
        frmUserAddMain.txtPassWordKakunin.Text = ""

        frmUserAddMain.ShowDialog()

        ' A zero intBackBtnFlg after the modal dialog closes triggers a fresh search, so a newly
        ' added user appears in the grid.
        If intBackBtnFlg = 0 Then
            showDGV()
            intBackBtnFlg = 0
        End If
    End Sub

    Private Sub btnSyusei_Click(sender As Object, e As EventArgs) Handles btnSyusei.Click
        UserSyusei()
    End Sub

    ''' <summary>
    ''' A header row has RowIndex -1, so double-clicking a column header does not open the edit
    ''' dialog.
    ''' </summary>
    Private Sub dgvUser_Master_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUser_Master.CellDoubleClick
        If e.RowIndex > -1 Then
            UserSyusei()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the edit button and the double-click, it fills the dialog from the current row,
    ''' including the primary key in lblPK and the password in both password boxes.
    ''' </summary>
    Private Sub UserSyusei()
        Dim frmUserAddMain = New Frm_User_Master_Main()
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "ユーザ修正"
        strDialogTitle = FORMTITLE
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        Dim strUserInfo(4) As String '0:UserID,1:UserNm,2:UserPW,3:UserPK

        strUserInfo = getCellValue()

        frmUserAddMain.txtUserID.Text = strUserInfo(0)
        frmUserAddMain.txtUserNm.Text = strUserInfo(1)
        frmUserAddMain.txtlPassWord.Text = strUserInfo(2)
        frmUserAddMain.txtPassWordKakunin.Text = strUserInfo(2)
        frmUserAddMain.lblPK.Text = strUserInfo(3)

        frmUserAddMain.ShowDialog()

        If intBackBtnFlg = 0 Then
            showDGV()

            ' When the dialog reports LoginFlg = 1, the header label is refreshed with the name
            ' the dialog holds.
            If frmUserAddMain.LoginFlg = 1 Then
                lblBaseUserNm.Text = "ログインユーザ：" & frmUserAddMain.UserNm
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the same dialog for viewing with the selected row's values. The lblPK field is not set
    ''' here, and the grid is not refreshed afterwards.
    ''' </summary>
    Private Sub btnSansho_Click(sender As Object, e As EventArgs) Handles btnSansho.Click

        Dim frmUserAddMain As Frm_User_Master_Main
        frmUserAddMain = New Frm_User_Master_Main()
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "ユーザ参照"
        strDialogTitle = FORMTITLE
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        Dim strUserInfo(3) As String '0:UserID,1:UserNm,2:UserPW,3:UserPK

        strUserInfo = getCellValue()

        frmUserAddMain.txtUserID.Text = strUserInfo(0)
        frmUserAddMain.txtUserNm.Text = strUserInfo(1)
        frmUserAddMain.txtlPassWord.Text = strUserInfo(2)
        frmUserAddMain.txtPassWordKakunin.Text = strUserInfo(2)

        ' The first view sets shtMasterFlg to 1 before showing the dialog. Later calls show it
        ' with the flag unchanged.
        If shtMasterFlg = 0 Then
            shtMasterFlg = 1
            frmUserAddMain.ShowDialog()
        Else
            frmUserAddMain.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Reads the current row by column position and requires a current row with non-null cells.
    ''' Index 2 comes from column 4, which always holds the real password, while column 2 may hold
    ''' the mask. The fifth element is Nothing.
    ''' </summary>
    Private Function getCellValue() As String()

        Return ({dgvUser_Master.CurrentRow.Cells(0).Value.ToString(),
                dgvUser_Master.CurrentRow.Cells(1).Value.ToString(),
                dgvUser_Master.CurrentRow.Cells(4).Value.ToString(),
                dgvUser_Master.CurrentRow.Cells(3).Value.ToString(),
                Nothing})

    End Function

    ''' <summary>
    ''' Builds the search from the two text boxes. Each non-empty box adds a LIKE condition, and if
    ''' both boxes are empty there is no WHERE clause, so every user is listed.
    ''' </summary>
    Sub showDGV()

        Dim cn As New NpgsqlConnection(DBCONNECTION)
        Dim sb As New System.Text.StringBuilder
        Dim cm As New NpgsqlCommand
        Dim dr As NpgsqlDataReader = Nothing
        Dim ad As New NpgsqlDataAdapter
        Dim intIdx As Integer
        Dim lblReplacement As String

        intIdx = 0
        '部分一致検索の場合、ワイルドカードをエスケープする「\」を前に付加
        lblReplacement = txtUserID.Text.Replace("_", "\_")

        Try
            ' DB接続
            cn.Open()
            sb.Append("SELECT USER_ID,USER_NAME,USER_PASSWORD,USER_PK FROM M_USER ")

            ' The WHERE text and the parameters below are chosen by the same emptiness tests, so
            ' every placeholder in the SQL gets a value.
            If txtUserID.Text <> "" And txtUserNm.Text <> "" Then
                sb.Append("WHERE USER_ID LIKE @USER_ID AND USER_NAME LIKE @USER_NAME")
            ElseIf txtUserID.Text = "" And txtUserNm.Text <> "" Then
                sb.Append("WHERE USER_NAME LIKE @USER_NAME")
            ElseIf txtUserID.Text <> "" And txtUserNm.Text = "" Then
                sb.Append("WHERE USER_ID LIKE @USER_ID")
            End If


            '検索SQL実行
            cm = New NpgsqlCommand(sb.ToString, cn)
            If txtUserID.Text <> "" Then
                cm.Parameters.AddWithValue("@USER_ID", "%" & lblReplacement & "%")
            End If
            If txtUserNm.Text <> "" Then
                cm.Parameters.AddWithValue("@USER_NAME", "%" & txtUserNm.Text & "%")
            End If
            dr = cm.ExecuteReader(CommandBehavior.Default)

            ' The grid is cleared only after the query has run. If the query fails, the previous
            ' rows stay and the buttons are set from them.
            dgvUser_Master.Rows.Clear()

            If dr.HasRows = False Then
                MsgBox("データが存在しません。" + vbCrLf + "検索条件を再設定してください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
            End If

            Do While dr.Read
                intIdx = intIdx + 1

                ' With the checkbox off, column 2 shows ten asterisks. Column 4 always receives
                ' the real password, which getCellValue reads.
                If chkPassWord.Checked = False Then
                    dgvUser_Master.Rows.Add _
                (dr.Item("USER_ID"), dr.Item("USER_NAME").ToString(), "**********", dr.Item("USER_PK").ToString(), dr.Item("USER_PASSWORD").ToString())
                Else
                    dgvUser_Master.Rows.Add _
                        (dr.Item("USER_ID").ToString(),
                         dr.Item("USER_NAME").ToString(),
                         dr.Item("USER_PASSWORD").ToString(),
                         dr.Item("USER_PK").ToString(),
                         dr.Item("USER_PASSWORD").ToString())
                End If


            Loop

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "") 'ログ情報出力
        Finally
            cm.Dispose()
            If dr IsNot Nothing Then dr.Close()
            cn.Close()
        End Try

        'データが一件でもあれば、各秒値ボタンを使用可能にする。
        If dgvUser_Master.RowCount > 0 Then
            btnSakujo.Enabled = True
            btnSyusei.Enabled = True
            btnSansho.Enabled = True

        Else

            btnSakujo.Enabled = False
            btnSyusei.Enabled = False
            btnSansho.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Discards both the straight and the typographic apostrophe in the name box by marking the key
    ''' as handled.
    ''' </summary>
    Private Sub txtBox_SingleQuatation(sender As Object, e As KeyPressEventArgs) Handles txtUserNm.KeyPress
        'シングルクウォーテーション入力禁止
        If e.KeyChar = "'" Or e.KeyChar = "’" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A key passes only if it is a digit, backspace, ASCII letter or underscore. Each nested test
    ''' rules out one allowed group, so for example "-" reaches the innermost test and is discarded.
    ''' </summary>
    Private Sub txtUserID_KeyPressed(sender As Object, e As KeyPressEventArgs) Handles txtUserID.KeyPress
        '入力条件の設定　数字とバックスペースとアンダーバー、アルファベットのみ
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If e.KeyChar <> ControlChars.Back Then
                If e.KeyChar < "a"c OrElse "z"c < e.KeyChar Then
                    If e.KeyChar < "A"c OrElse "Z"c < e.KeyChar Then
                        If e.KeyChar <> "_"c Then
                            e.Handled = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
