''' <summary>
''' Base dialog form that disables the title-bar close button, loads an optional icon, sets its
''' title and header from shared values, clears combo boxes, and makes Enter move focus like Tab.
''' The header is looked up with the shared counter intFormCnt when the form loads, and closing
''' lowers that counter, so every open must be paired with a close.
''' </summary>
Public Class Frm_Base_Dialog
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
        Get
            ' 閉じるボタンを使用不能にする
            Const CS_NOCLOSE As Integer = 512
            ' Adding the Win32 CS_NOCLOSE class style greys out the system close button, so the
            ' form has to be closed by buttons that call Close.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub Frm_Base_Dialog_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim iconFileName As String = "icon.ico"

        ' The icon is optional; if icon.ico is not next to the executable, the form keeps its
        ' default icon.
        If System.IO.File.Exists(Application.StartupPath & "\" & iconFileName) Then
            '拡張子を含むファイル名をアイコンファイル名に指定する
            Dim ico As New System.Drawing.Icon(Application.StartupPath & "\" & iconFileName)
            Me.Icon = ico
        End If

        Me.Text = strDialogTitle

        'ヘッダー部分のテキストセット
        lblBaseHeader.Text = aryFormNm(intFormCnt)

        'コンボボックスデータクリア
        Call ClearComboBox(Me)

    End Sub

    <Security.Permissions.UIPermission(Security.Permissions.SecurityAction.Demand, Window:=Security.Permissions.UIPermissionWindow.AllWindows)>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter without Ctrl or Alt moves focus like Tab, and Shift+Enter passes False to
        ' ProcessTabKey so focus moves backward. Returning True consumes the key, so the base
        ' handling, such as pressing an accept button, never sees it.
        If ((keyData And System.Windows.Forms.Keys.KeyCode) = System.Windows.Forms.Keys.Enter) AndAlso ((keyData And (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt)) = System.Windows.Forms.Keys.None) Then
            Me.ProcessTabKey(((keyData And System.Windows.Forms.Keys.Shift) <> System.Windows.Forms.Keys.Shift))
            Return True
        End If

        Return MyBase.ProcessDialogKey(keyData)
    End Function

    ''' <summary>
    ''' キャンセルボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBaseCancel_Click(sender As Object, e As EventArgs) Handles btnBaseCancel.Click
        'キャンセルボタン押下時処理
        Me.Close()

    End Sub

    ''' <summary>
    ''' フォームクロース時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Frm_Dialog_DB_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes this dialog's step in the shared counter that the header lookup indexes, keeping
        ' it in step with the open dialogs.
        intFormCnt -= 1

    End Sub

End Class
