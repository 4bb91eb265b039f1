''' <summary>
''' Dialog for choosing a start date: on load it defaults the picker to April 1 of the current
''' April-to-March year and picks a Japanese-era or Western display format based on
''' DefaultCalendarName. The dialog title changes its behaviour: for "職員情報履歴分割" a full date is
''' shown, while for any other title only year and month are shown and each change is snapped to the
''' 1st of the month. The execute button closes the dialog with OK.
''' </summary>
Public Class Frm_Dialog_Kakorirekitsuika

    Dim BAITAI_SEIKYU_KBN As String

    ''' <summary>
    ''' ダイアログ用プログレスバーのフォーム
    ''' </summary>
    Private FrmDialogProgress As Frm_Dialog_Progress
    Public Sub New()
        FrmDialogProgress = New Frm_Dialog_Progress
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。


    End Sub
    '------------------------------------------------------------------------------------------------
    ' 処 理 名： 実行ボタン押下
    ' 関 数 名： btnExec_Click
    ' 処理説明： 
    ' 引    数： なし
    ' 戻 り 値： なし
    '------------------------------------------------------------------------------------------------
    Private Sub btnExec_Click(sender As System.Object, e As System.EventArgs) Handles btnExec.Click

        If strDialogTitle = "職員情報履歴分割" Then

        Else

        End If

        ' Setting OK before closing makes the caller's ShowDialog return OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dtpTekiyouYMD_Kaishi_ValueChanged(sender As Object, e As EventArgs) Handles dtpTekiyouYMD_Kaishi.ValueChanged
        If Not strDialogTitle = "職員情報履歴分割" Then
            ' Example: 2024/05/17 becomes "2024/05/01", which is implicitly converted back to a
            ' date; the reassignment fires ValueChanged again, but the date is then already on day
            ' 1.
            sender.Value = Format(sender.Value, "yyyy/MM") & "/01"
        End If
    End Sub

    Private Sub Frm_Dialog_Kakorirekitsuika_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim year As Integer = 0
        ' Example: in February 2025 the default is 2024/04/01; in June 2025 it is 2025/04/01.
        If Today.Month < 4 Then   '1月～3月
            year = Today.Year - 1
        Else   '4月～12月
            year = Today.Year
        End If
        dtpTekiyouYMD_Kaishi.Value = year & "/04/01"

        'DefaultCalendarNameは、Me.DesignModeならコードを実行しません。(Class)
        If Not Me.DesignMode AndAlso DefaultCalendarName = "和暦" Then
            ' Only this title gets a day field; other titles show year and month only, matching
            ' the day-1 snapping.
            If strDialogTitle = "職員情報履歴分割" Then
                dtpTekiyouYMD_Kaishi.CustomFormat = "gg y年M月d日"
                dtpTekiyouYMD_Kaishi.Size = New System.Drawing.Size(167, 29)
            Else
                dtpTekiyouYMD_Kaishi.CustomFormat = "gg y年M月"
                dtpTekiyouYMD_Kaishi.Size = New System.Drawing.Size(133, 29)
            End If
        Else

            If strDialogTitle = "職員情報履歴分割" Then
                dtpTekiyouYMD_Kaishi.CustomFormat = "yyyy年M月d日"
                dtpTekiyouYMD_Kaishi.Size = New System.Drawing.Size(162, 29)
            Else
                dtpTekiyouYMD_Kaishi.CustomFormat = "yyyy年M月"
                dtpTekiyouYMD_Kaishi.Size = New System.Drawing.Size(128, 29)
            End If
        End If

        If strDialogTitle = "職員情報履歴分割" Then
        Else
        End If


    End Sub

    '------------------------------------------------------------------------------------------------
    ' 処 理 名： DateTimePickerの値変更時のツールチップ設定
    ' 関 数 名： dtp_ValueChanged
    ' 処理説明：
    ' 引    数： なし
    ' 戻 り 値： なし
    '------------------------------------------------------------------------------------------------
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) _
        Handles dtpTekiyouYMD_Kaishi.ValueChanged
        SetTooltip(sender, ToolTip1)
    End Sub
End Class
