''' <summary>
''' Serves as a base form for sub-dialogs. CreateParams ORs &amp;H200, the Win32 no-close class
''' style, into each window's class style. Load sets an optional icon, a title taken from aryFormNm
''' at index intFormCnt, a fixed header text and cleared combo boxes. Enter moves focus like Tab.
''' Closing decrements intFormCnt, so the title lookup depends on that shared counter matching the
''' number of open forms.
''' </summary>
Public Class Frm_Base_Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> Get
            '' 基本実装をベースに、
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            '' + CreateParamsメソッドをオーバーライドする場合は必ず実装するコード
            '' アプリケーション共通のカスタムレジスタコマンド（noclose）追加
            '' →　基本形を成しそれぞれの画面の設定値にOR条件で＇512＇を追加
            cp.ClassStyle = cp.ClassStyle Or &H200

            ' 作成した設定でフォームがレジスタされるようベース実装を返します
            Return cp
        End Get
    End Property


    '------------------------------------------------------------------
    '　概　要：フォームのロード
    '　引　数：sender As System.Object, e As System.EventArgs
    '　戻り値：
    '------------------------------------------------------------------
    Private Sub Frm_Base_Sub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ''　ApplicationIcon
        Dim iconFile As String = "icon.ico"
        ' The icon is optional; if icon.ico is not beside the executable, the form keeps its
        ' default icon.
        If IO.File.Exists(Application.StartupPath & "\" & iconFile) Then
            Dim myIc As New Icon(Application.StartupPath & "\" & iconFile)
            Me.Icon = myIc
        End If

        '　タイトル
        Me.Text = aryFormNm(intFormCnt)


        Me.lblBaseHeader.Text = "選択ダイアログ"

        'ComboBoxを初期化
        Call ClearComboBox(Me)

    End Sub

    '------------------------------------------------------------------
    '　概　要：フォームキーイベント
    '　詳　細：Enter処理に対しTab処理で対応
    '　引　数：--
    '　戻り値：--
    '------------------------------------------------------------------
    <Security.Permissions.UIPermission(Security.Permissions.SecurityAction.Demand, Window:=Security.Permissions.UIPermissionWindow.AllWindows)> _
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Only a plain Enter or Shift+Enter is taken over; Ctrl or Alt combinations fall through
        ' to the base handling.
        If (keyData And System.Windows.Forms.Keys.KeyCode) = System.Windows.Forms.Keys.Enter AndAlso (keyData And (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt)) = 0 Then
            ' Shift+Enter passes False, so focus moves to the previous control instead of the
            ' next.
            Me.ProcessTabKey((keyData And System.Windows.Forms.Keys.Shift) <> System.Windows.Forms.Keys.Shift)
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If

    End Function

    ''' <summary>
    ''' Reverses the counter so the next form's title index points back at the right aryFormNm
    ''' entry.
    ''' </summary>
    Private Sub Frm_Dialog_DB_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        intFormCnt -= 1
    End Sub
End Class
