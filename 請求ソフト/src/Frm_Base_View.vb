''' <summary>
''' Sets up a screen on load with an optional icon, the shared title and a header taken from
''' aryFormNm at index intFormCnt, makes Enter move focus like Tab, and lowers intFormCnt by one
''' whenever the form closes, including through the Back button.
''' </summary>
Public Class Frm_Base_View

    '閉じるボタンを無効にする
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' OR keeps every style bit the base class already set and adds only this one.
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    Private Sub Frm_Base_View_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim filename = "icon.ico"
        ' If icon.ico is not beside the executable, the form keeps its default icon.
        If (System.IO.File.Exists(Application.StartupPath & "\" & filename)) Then
            Dim ico As New Drawing.Icon(Application.StartupPath & "\" & filename)
            Me.Icon = ico
        End If
        Me.Text = FORMTITLE
        ' The header shown depends on the value intFormCnt holds at load time.
        lblBaseHeader.Text = aryFormNm(intFormCnt)


        'このフォームの操作中のコンボボックスを白にする
        ClearComboBox(Me)
    End Sub

    <System.Security.Permissions.UIPermission(System.Security.Permissions.SecurityAction.Demand, Window:=System.Security.Permissions.UIPermissionWindow.AllWindows)>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If (keyData And Keys.KeyCode) = Keys.Enter AndAlso (keyData And (Keys.Control Or Keys.Alt)) = Keys.None Then
            ' Shift+Enter passes False, so focus moves backward; returning True stops any further
            ' handling of Enter.
            ProcessTabKey((keyData And Keys.Shift) <> Keys.Shift)
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

    Private Sub Frm_Base_View_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        intFormCnt = intFormCnt - 1
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

End Class
