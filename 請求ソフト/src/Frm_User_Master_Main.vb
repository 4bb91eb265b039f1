Imports System.Text

Public Class Frm_User_Master_Main
    ''' <summary>
    ''' Holds the user ID present in txtUserID when the form loads; the save handler compares it
    ''' with the logged-in ID to tell whether the record being edited belongs to the current login.
    ''' </summary>
    Private strTmpUser_Id As String = ""
    Private intLoginFlg As String = 0

    Public ReadOnly Property UserNm As String
        Get
            Return txtUserNm.Text
        End Get
    End Property

    ''' <summary>
    ''' Reports 1 after a save that changed the logged-in user's own record; otherwise it keeps its
    ''' initial value of 0.
    ''' </summary>
    Public ReadOnly Property LoginFlg As String
        Get
            Return intLoginFlg
        End Get
    End Property


    Private Sub Frm_User_Master_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = FORMTITLE

        ' The same aryFormNm(intFormCnt) entry later decides between insert and update, so the
        ' header text and the save mode always agree.
        lblBaseHeader.Text = aryFormNm(intFormCnt)

        ' A shtMasterFlg of 0 opens the form for editing; any other value disables the controls
        ' and hides the save button, making the form view-only.
        If shtMasterFlg = 0 Then
            Call EnabledControl(Me, True)
            btnExec.Visible = True
        Else
            Call EnabledControl(Me, False)
            btnExec.Visible = False
        End If
        btnBaseCancel.Visible = False

        ' This reads the ID at load time, so a caller that fills txtUserID before showing the form
        ' gets that ID recorded here.
        strTmpUser_Id = txtUserID.Text

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The back button sets intBackBtnFlg to Yes and a successful save sets it to No, so the
        ' caller can tell how the form was closed.
        shtMasterFlg = 0
        intBackBtnFlg = egBACKBTNFLG.Yes
        Me.Close()
    End Sub

    Private Sub btnBaseExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' Field validation runs first, and the save continues only if Exec() also returns True.
        If Check_Items() = egOKNGFLG.NG Then
            Exit Sub
        End If

        If Exec() Then

            Dim sql As New StringBuilder
            Dim timeNow As DateTime = Now

            If aryFormNm(intFormCnt) = "ユーザ登録" Then

                ' An empty extra condition means any existing row with this ID blocks the insert.
                If Checkuserid("") = egOKNGFLG.NG Then
                    Exit Sub
                End If

                sql.Append("INSERT INTO M_USER (user_pk,USER_ID,USER_NAME,USER_PASSWORD,")
                sql.Append("CREATE_TIME,UPDATE_TIME,CREATE_USER_ID,CREATE_USER_NAME,")
                sql.Append("UPDATE_USER_ID,UPDATE_USER_NAME,YOBI_01,YOBI_02,YOBI_03,")
                sql.Append("YOBI_04,YOBI_05) VALUES(")
                sql.Append("nextval('m_user_user_pk_seq'),")
                ' Single quotes are doubled so the typed text can sit inside a quoted SQL literal.
                sql.Append("'" & Replace(txtUserID.Text, "'", "''") & "',")
                sql.Append("'" & Replace(txtUserNm.Text, "'", "''") & "',")
                sql.Append("'" & Replace(txtlPassWord.Text, "'", "''") & "',")
                ' Create and update times come from one captured timeNow, so a new row gets
                ' identical values for both.
                sql.Append("'" & timeNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                sql.Append("'" & timeNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                sql.Append("'" & Replace(strUser_Id, "'", "''") & "',")
                sql.Append("'" & Replace(strUser_Name, "'", "''") & "',")
                sql.Append("'" & Replace(strUser_Id, "'", "''") & "',")
                sql.Append("'" & Replace(strUser_Name, "'", "''") & "',")
                sql.Append("NULL, NULL, NULL, NULL, NULL)")

            Else

                ' Leaving out the row's own key lets an edit keep its current ID; for example,
                ' editing key 5 with ID abc fails only if a different row already uses abc.
                If Checkuserid("AND USER_PK <> '" & Replace(lblPK.Text, "'", "''") & "'") = egOKNGFLG.NG Then
                    Exit Sub
                End If

                sql.Append("UPDATE M_USER SET ")
                sql.Append("USER_ID='" & Replace(txtUserID.Text, "'", "''") & "',")
                sql.Append("USER_NAME='" & Replace(txtUserNm.Text, "'", "''") & "',")
                sql.Append("USER_PASSWORD='" & Replace(txtlPassWord.Text, "'", "''") & "',")
                sql.Append("UPDATE_TIME='" & timeNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                sql.Append("UPDATE_USER_ID='" & Replace(strUser_Id, "'", "''") & "',")
                sql.Append("UPDATE_USER_NAME='" & Replace(strUser_Name, "'", "''") & "'")
                sql.Append("WHERE USER_PK='" & Replace(lblPK.Text, "'", "''") & "'")

            End If

            Data_Koushin_Start()
            Data_Koushin(sql.ToString)

            LogClass.OutDebugLog(strUser_Id + " 【ユーザー情報登録】　", "")

            Data_Koushin_End()

            ' If the edited record started with the logged-in ID, the session globals take the new
            ' ID and name; for example, logging in as taro and renaming the ID to taro2 makes
            ' strUser_Id taro2.
            If strTmpUser_Id = strUser_Id Then
                strUser_Id = txtUserID.Text
                strUser_Name = txtUserNm.Text
                intLoginFlg = 1
            End If

            MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            intBackBtnFlg = egBACKBTNFLG.No

            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' チェック処理
    ''' </summary>
    Private Function Check_Items() As Integer

        ' =======================================================================
        ' 必須入力チェック
        ' =======================================================================
        If (txtUserID.Text = "") Then
            ' The checks stop at the first failure and put focus on that field, so errors are
            ' reported one at a time in field order.
            MsgBox("ユーザIDを入力してください。", vbExclamation + vbOKOnly, "エラー")
            txtUserID.Focus()
            Return egOKNGFLG.NG
        End If

        If (txtUserNm.Text = "") Then
            MsgBox("ユーザ名を入力してください。", vbExclamation + vbOKOnly, "エラー")
            txtUserNm.Focus()
            Return egOKNGFLG.NG
        End If

        If (txtlPassWord.Text = "") Then
            MsgBox("パスワードを入力してください。", vbExclamation + vbOKOnly, "エラー")
            txtlPassWord.Focus()
            Return egOKNGFLG.NG
        End If

        If (txtPassWordKakunin.Text = "") Then
            MsgBox("パスワードを再入力してください。", vbExclamation + vbOKOnly, "エラー")
            txtPassWordKakunin.Focus()
            Return egOKNGFLG.NG
        End If

        ' A password mismatch is reported without moving focus.
        If (txtlPassWord.Text <> txtPassWordKakunin.Text) Then
            MsgBox("パスワードとパスワード再入力が一致しません。", vbExclamation + vbOKOnly, "エラー")
            Return egOKNGFLG.NG
        End If


        Return egOKNGFLG.OK

    End Function

    Private Function Checkuserid(strSQL As String) As Integer

        Dim sql As New StringBuilder
        sql.Append("SELECT COUNT(*) FROM M_USER WHERE USER_ID = ")
        sql.Append("'" & Replace(txtUserID.Text, "'", "''") & "' ")
        ' The extra text is appended as-is after the ID condition; callers pass either nothing or
        ' an AND clause.
        sql.Append(strSQL)

        ' Any matching row, one or more, counts as a duplicate.
        If DataCount(sql.ToString) >= 1 Then
            MsgBox("既に登録されているユーザIDです。", vbExclamation + vbOKOnly, "エラー")
            txtUserID.Focus()
            Return egOKNGFLG.NG

        Else
            Return egOKNGFLG.OK

        End If

    End Function

    Private Sub txtUserID_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUserID.KeyPress

        ' Only digits, ASCII letters, underscore and backspace get through; any other key is
        ' swallowed, which also keeps quotes out of the ID.
        If ((e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> Chr(8)) AndAlso
           ((e.KeyChar < "a"c OrElse "z"c < e.KeyChar) AndAlso e.KeyChar <> Chr(8)) AndAlso
           ((e.KeyChar < "A"c OrElse "Z"c < e.KeyChar) AndAlso e.KeyChar <> Chr(8)) AndAlso
            e.KeyChar <> "_"c Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtBox_SingleQuatation(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassWordKakunin.KeyPress, txtlPassWord.KeyPress, txtUserNm.KeyPress
        ' Both the ASCII apostrophe and the full-width ’ are blocked in the name and password
        ' fields.
        If CStr(e.KeyChar) = "'" Or CStr(e.KeyChar) = "’" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtUserID_TextChanged(sender As Object, e As EventArgs) Handles txtUserID.TextChanged

    End Sub
End Class
