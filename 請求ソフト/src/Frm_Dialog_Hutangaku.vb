' Runs an update over a set of facilities on a background worker while a modal progress dialog
' blocks this form. setParam must be called first, because DoWork reads the reference date and the
' dataset stored there. The confirm button prepares the progress form, resets koshinError and
' starts the worker, then waits in ShowDialog. The completion handler sets koshinError and the
' progress messages, and the click handler reads koshinError after the progress dialog closes to
' decide whether this form returns OK.
Imports System.ComponentModel
Imports System.Threading

Public Class Frm_Dialog_Hutangaku

    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ' 進捗フォームのインスタンス化
    Private FrmDialogProgress As New Frm_Dialog_Progress

    ''' <summary>
    ''' Each row of Tables(0) must have a SHISETSU_NO column. If setParam was not called, DoWork
    ''' throws on Nothing and the completion handler reports an error.
    ''' </summary>
    Private dsTaishosha As DataSet

    Private koshinKijunDate As Date

    ''' <summary>
    ''' The worker's outcome is written here by RunWorkerCompleted on the UI thread and read by
    ''' btnKakunin_Click once ShowDialog returns.
    ''' </summary>
    Private koshinError As Boolean

    Private Sub Frm_Dialog_Hutangaku_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub setParam(ByVal paramKoshinKijunDate As Date, ByRef paramDsTaishosha As DataSet)
        Me.koshinKijunDate = paramKoshinKijunDate
        Me.dsTaishosha = paramDsTaishosha
    End Sub

    Private Sub btnKakunin_Click(sender As Object, e As EventArgs) Handles btnKakunin.Click
        Me.Cursor = Cursors.WaitCursor

        ' プログレスを表示
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
        ' OK stays disabled until RunWorkerCompleted enables it, so the progress dialog cannot be
        ' closed while the update runs.
        FrmDialogProgress.btnOK.Visible = True
        FrmDialogProgress.btnOK.Enabled = False
        FrmDialogProgress.btnCancel.Visible = False
        FrmDialogProgress.btnBaseCancel.Visible = False
        FrmDialogProgress.lblMessage1.Text = "しばらくお待ちください。"
        FrmDialogProgress.lblMessage2.Text = "データを作成しています。"
        ' The counter is advanced first, so the name is stored at the new intFormCnt index of the
        ' shared form-name array.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "利用者負担額更新"
        strDialogTitle = "利用者負担額更新"
        koshinError = False
        ' The worker starts before ShowDialog blocks. RunWorkerCompleted is then raised on this UI
        ' thread through the modal dialog's message loop.
        Me.HutangakuKoushinBackgroundWorker.RunWorkerAsync()

        ' プログレスフォームを表示
        Dim result As DialogResult = FrmDialogProgress.ShowDialog()

        ' Only an OK with no worker error closes this form with OK. After an exception koshinError
        ' is True, so the form stays open even if the progress dialog returned OK.
        If result = DialogResult.OK AndAlso Not koshinError Then
            Me.DialogResult = result
        End If
    End Sub

    Private Sub HutangakuKoushinBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles HutangakuKoushinBackgroundWorker.DoWork

        ' 現在のスレッドのカルチャーを上書き
        Dim newCurrentCulture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.GetCultureInfo("ja-JP")
        ' The worker runs on a thread-pool thread, so the culture is set explicitly for any
        ' culture-dependent formatting or parsing in the calls below.
        Thread.CurrentThread.CurrentCulture = newCurrentCulture
        Thread.CurrentThread.CurrentUICulture = newCurrentCulture

        ' Any exception in the loop skips Data_Koushin_End and reaches RunWorkerCompleted as
        ' e.Error.
        Call Data_Koushin_Start()

        ' 処理
        ' 施設のループ
        For Each row In dsTaishosha.Tables(0).Rows
            ' Each facility gets four updates in the order 0_4, 0_1, 0_2, 0_3. The first False
            ' throws and stops all remaining facilities, and facilities already updated are not
            ' reverted here.
            If Not マスタ児童情報.updRiyoshaHutangaku0_4(row("SHISETSU_NO"), Me.koshinKijunDate) Then
                Throw New Exception
            End If
            If Not マスタ児童情報.updRiyoshaHutangaku0_1(row("SHISETSU_NO"), Me.koshinKijunDate) Then
                Throw New Exception
            End If
            If Not マスタ児童情報.updRiyoshaHutangaku0_2(row("SHISETSU_NO"), Me.koshinKijunDate) Then
                Throw New Exception
            End If
            If Not マスタ児童情報.updRiyoshaHutangaku0_3(row("SHISETSU_NO"), Me.koshinKijunDate) Then
                Throw New Exception
            End If
        Next

        Call Data_Koushin_End()
    End Sub

    Private Sub HutangakuKoushinBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles HutangakuKoushinBackgroundWorker.RunWorkerCompleted

        ' プログレスバーの表示を100％へ
        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous
        FrmDialogProgress.btnOK.Enabled = True

        ' An error is checked before cancellation, and both paths leave koshinError as set so the
        ' form is not closed with OK.
        If Not (e.Error Is Nothing) Then
            FrmDialogProgress.lblMessage1.Text = "利用者負担額更新処理を中止しました。"
            FrmDialogProgress.lblMessage2.Text = ""
            ' エラー発生時の処理をここに記述します。
            MessageBox.Show("エラーが発生しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            koshinError = True
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        ElseIf e.Cancelled Then
            'キャンセルボタンが押された時の処理をここに記述します。
            MessageBox.Show("キャンセルされました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        ' On success koshinError stays False, so closing the progress dialog with OK lets the
        ' click handler return OK.
        FrmDialogProgress.lblMessage1.Text = "利用者負担額更新処理が完了しました。"
        FrmDialogProgress.lblMessage2.Text = ""
        MessageBox.Show("利用者負担額更新処理が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
