Imports System.Windows.Forms
Imports Npgsql
Imports 請求ソフト

''' <summary>
''' 請求のテスト（SeikyuTests・SeikyuJidouTests）に共通の部分：テスト用施設・児童・年月を @S・@J・@YM に入れて
''' SQL を実行し、メッセージボックスに答えて登録されたモーダル画面を操作するタイマーを持ち、終わりに画面を閉じる。
''' </summary>
Public MustInherit Class SeikyuTestBase
    Implements IDisposable

    Private ReadOnly strShisetsu As String
    Private ReadOnly strJidou As String
    Private ReadOnly strYM As String

    ''' <summary>表示されたメッセージボックスの見出し</summary>
    Protected ReadOnly lstCaption As New List(Of String)
    ''' <summary>メッセージボックスで押すボタン（Yes/No）</summary>
    Protected strAnswer As String = "Yes"
    ''' <summary>モーダル画面が開いた時の操作</summary>
    Protected ReadOnly dicDialog As New Dictionary(Of Type, Action(Of Form))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread whenever a message loop runs, including the
    ''' loops of modal dialogs and message boxes, so it can answer them while a test is blocked
    ''' inside PerformClick.
    ''' </summary>
    Protected WithEvents tmrAuto As New System.Windows.Forms.Timer With {.Interval = 100}

    Protected Sub New(ByVal strShisetsu As String, ByVal strJidou As String, ByVal strYM As String)
        Me.strShisetsu = strShisetsu
        Me.strJidou = strJidou
        ' Relative paths used by the tests, such as the LOG folder, resolve against the working
        ' folder set below.
        Me.strYM = strYM
        'プログラムの作業フォルダ（pgsql\bin\pg_dump、LOG、notepad.exe がある）で実行する
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory & "/../../out/請求ソフト")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so that no tick acts on forms while they are being closed.
        tmrAuto.Stop()
        CloseForms()
        ndrShisetsuData.Close()
        ncnShisetsuConn.Close()
    End Sub

    ''' <summary>メッセージボックスに答え、登録されたモーダル画面を操作する</summary>
    Private Sub tmrAuto_Tick(sender As Object, e As EventArgs) Handles tmrAuto.Tick
        ' The open forms are copied to a list because clicking a button or closing a form changes
        ' Application.OpenForms during the loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If frm.GetType.Name = "MessageBoxForm" Then
                lstCaption.Add(frm.Text)
                Dim btns = frm.Controls.OfType(Of Button).ToList
                ' Falls back to the first button when none has the wanted text; with strAnswer
                ' "Yes" on a box whose only button is OK, OK is clicked.
                Dim btn = If(btns.FirstOrDefault(Function(b) b.Text = strAnswer), btns.First)
                btn.PerformClick()
            ElseIf dicDialog.ContainsKey(frm.GetType) AndAlso frm.Visible Then
                Dim act = dicDialog(frm.GetType)
                ' The entry is removed before the action runs, so each registration acts once; an
                ' action may register again to act on a later tick, as CloseWhenDone does.
                dicDialog.Remove(frm.GetType)
                'タイマー処理の外で操作する（Mono はタイマー処理中に次のタイマーを起こさない）
                frm.BeginInvoke(act, frm)
            End If
        Next
    End Sub

    Protected Function Sql(ByVal strSql As String, ParamArray prm As Object()) As Object
        Return Scalar(strSql, prm, "@S", strShisetsu, "@J", strJidou, "@YM", strYM)
    End Function
End Class
