' A shared base window for the billing screens. It disables the title-bar close button and fills
' the title, header and user label from shared globals. It also makes Enter move focus like Tab.
' Its header buttons handle logout, exit, version display and returning to the menu. The exit and
' menu buttons set the shared intValivatingFlg to 1 only around their Close call. Logout resets
' intFormCnt, which also picks the header text on load.
Imports System.IO
Public Class Frm_Base_Main

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
        Get
            Dim param As CreateParams = MyBase.CreateParams
            'CS_NOCLOSE
            param.ClassStyle = param.ClassStyle Or &H200
            Return param
        End Get
    End Property

    '***************************************       
    '*　機能：フォームロード関数
    '*　戻値：なし
    '*　引数：なし
    '*****************************************
    Private Sub Frm_Base_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '自身のアイコンを設定
        Dim strIconFile As String = "icon.ico"    '設定ファイル名
        ' The icon is read from the executable's folder only when the file exists; if it is
        ' missing, the default form icon stays.
        If System.IO.File.Exists(Application.StartupPath & "\" & strIconFile) Then
            Dim icon As New Icon(Application.StartupPath & "\" & strIconFile)   'アイコンをロード
            Me.Icon = icon                      'フォームのアイコンを設定
        End If
        '画面クラス以外で項目の設定をする場合、以下の構文を追記する。
        Me.Text = FORMTITLE
        ' intFormCnt must be a valid index into aryFormNm when any screen loads; logout sets it
        ' back to 0.
        lblBaseHeader.Text = aryFormNm(intFormCnt)
        lblBaseUserNm.Text = "ログインユーザ：" & strUser_Name
        ' FlgMaximized is recorded by the menu button before leaving, so the next screen opens in
        ' the same window state as the previous one.
        If FlgMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        'コンボボックスの値が必ず設定されるように初期値は設定しない
        ClearComboBox(Me)

    End Sub
   
    '***************************************
    '*　機能：フォーカスを移動させる
    '*　戻値：なし
    '*　引数：なし
    '*****************************************
    <Security.Permissions.UIPermission(Security.Permissions.SecurityAction.Demand, Window:=Security.Permissions.UIPermissionWindow.AllWindows)>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' Masking with KeyCode isolates the key from its modifiers. Enter and Shift+Enter qualify,
        ' but Ctrl+Enter does not. For Shift+Enter the argument becomes False, so focus moves
        ' backward.
        If (keyData And Keys.KeyCode) = Keys.[Return] _
            AndAlso (keyData And (Keys.Control Or Keys.Alt)) = 0 Then
            'Enterキーが押され、かつCtrlとAltキーが押されていない時
            Me.ProcessTabKey((keyData And Keys.Shift) <> Keys.Shift)
            ' Returning True consumes the Enter key, so the base dialog handling never sees it.
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    '***************************************
    '*　機能：ログアウトボタンクリック処理関数
    '*　戻値：なし
    '*　引数：なし
    '*****************************************
    Private Sub btnBaseLogOut_Click(sender As Object, e As EventArgs) Handles btnBaseLogOut.Click
        'ログアウト処理
        Dim frm = New Frm_Login

        If MessageBox.Show("ログアウトを行います。よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            'ログイン画面に戻る際にソフトウェアバージョンを再度取得する
            intFormCnt = 0

            ' The login form is shown before this one closes, so the application always has an
            ' open window.
            frm.Show()
            Me.Close()

            '動作ログ
            LogClass.OutDebugLog(strUser_Id & " 【ログアウト】", "")
        End If

    End Sub
    
    '***************************************
    '*　機能：終了ボタンクリック処理関数
    '*　戻値：なし
    '*　引数：なし
    '*****************************************
    Private Sub brnBaseExit_Click(sender As Object, e As EventArgs) Handles brnBaseExit.Click
        If MessageBox.Show("画面を終了します。よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            'CloseメソッドでFormの「閉じる」ボタンイベントが連鎖発生するのでフラグを立てて設定
            intValivatingFlg = 1

            ' Close runs the closing events synchronously, so they see the flag at 1. The flag is
            ' set back to 0 afterwards.
            Me.Close()

            'closingによってフラグが誤作動を起こした場合に0に戻す
            intValivatingFlg = 0
        End If
    End Sub

    '***************************************
    '*　機能：バージョンボタンクリック処理関数
    '*　戻値：なし
    '*　引数：なし
    '*****************************************
    Private Sub btnBaseVersion_Click(sender As Object, e As EventArgs) Handles btnBaseVersion.Click
        ' In Visual Basic a Nothing string equals "", so an unset version takes the failure
        ' branch. Each message therefore always contains exactly two lines.
        Dim strBVersionMsg As String = Nothing
        'ソフトウェアバージョン
        If strSeikyuVer <> "" Then
            strBVersionMsg = "ソフトバージョン：" & strSeikyuVer & vbCrLf
        ElseIf strSeikyuVer = "" Then
            strBVersionMsg = "ソフトバージョンが正しく取得できませんでした。" & vbCrLf
        End If

        'マスタバージョン
        If strMasterVer <> "" Then
            strBVersionMsg = strBVersionMsg & "マスタバージョン：" & strMasterVer & vbCrLf
        ElseIf strMasterVer = "" Then
            strBVersionMsg = strBVersionMsg & "マスタバージョンが正しく取得できませんでした。" & vbCrLf
        End If

        MessageBox.Show(strBVersionMsg, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '***************************************
    '*　機能：メニューボタンクリック処理関数
    '*　戻値：なし
    '*　引数：なし
    '*****************************************
    Private Sub btnBaseMenu_Click(sender As Object, e As EventArgs) Handles btnBaseMenu.Click
        'フォームをメイン画面に移行
        If WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If

        ' The form closes only when BackMenu returns True; otherwise it stays open unchanged.
        If BackMenu() = True Then
            'CloseメソッドでFormの「閉じる」ボタンイベントが連鎖発生するのでフラグを立てて設定
            intValivatingFlg = 1
            Me.Close()
            'closingによってフラグが誤作動を起こした場合に0に戻す
            intValivatingFlg = 0
        End If
    End Sub

    '************************************************
    '*　機能：終了ボタンにEnter時のイベント処理
    '*　戻値：なし
    '*　引数：なし
    '************************************************
    Private Sub brnBaseExit_Enter(sender As Object, e As EventArgs) Handles brnBaseExit.Enter
        ' intTabflg is cleared whenever the exit button receives focus.
        intTabflg = 0
    End Sub

    '***************************************
    '*　機能：フォームがシェーンされた場合関数
    '*　戻値：なし
    '*　引数：sender(object),e(eventargs)
    '***************************************
    Private Sub Frm_Base_Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The same icon load is repeated once the form is first shown, again only if the file
        ' exists.
        Dim strIconFile As String = System.IO.Path.Combine(Application.StartupPath, "icon.ico")
        If IO.File.Exists(strIconFile) Then
            Me.Icon = New Icon(strIconFile)
        End If
    End Sub
End Class
