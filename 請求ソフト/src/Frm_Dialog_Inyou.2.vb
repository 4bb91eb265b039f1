' Creates billing detail records for one facility over a run of consecutive months, starting from
' the month picked in the dialog. The execute button first checks every month through IsError. It
' then saves the start month and month count into shared fields and starts a background worker
' while a modal progress dialog is shown. The worker only steps through the months, sending each
' month's work back to the UI thread, where a hidden Frm_Seikyu_Main builds child and facility
' details. The picker's change handler keeps the date on day 1 and limits how many months may be
' requested.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading
Imports Npgsql


Partial Public Class Frm_Dialog_Inyou
    Inherits 請求ソフト.Frm_Base_Dialog

    'フレーム数

    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click
        ' The start month and count are saved first because moving the picker fires
        ' DatetimePicker_ValueChanged, which can lower NumericUpDown1's Maximum and clamp its
        ' value; the worker later reads these saved fields, not the controls.
        dtpInyousakiBk = dtpInyouSaki.Value
        sakuseiTsukisuBk = NumericUpDown1.Value
        ' The worker passes entry i to Seikyu_Sakusei for the i-th month it builds.
        eiyoshiKbn = New String() {"", "", "", "", "", "", "", "", "", "", "", ""}
        Dim nengetsuCnt = Convert.ToInt32(NumericUpDown1.Value)
        ' Each month is checked before any data is created; for a count of 3 the picker visits the
        ' start month and the two months after it.
        For i As Integer = 1 To nengetsuCnt
            If i > 1 Then
                dtpInyouSaki.Value = dtpInyouSaki.Value.AddMonths(1)
            End If
            Cursor.Current = Cursors.WaitCursor
            ' At the first failing month the controls go back to what the user entered, and
            ' nothing is started.
            If IsError(i) Then
                Cursor.Current = Cursors.Default
                dtpInyouSaki.Value = dtpInyousakiBk
                NumericUpDown1.Value = sakuseiTsukisuBk
                Exit Sub
            End If
        Next
        ' Restoring the start month fires the change handler again, so the month limit is
        ' recomputed from the original pick.
        dtpInyouSaki.Value = dtpInyousakiBk
        Me.DialogResult = DialogResult.OK

        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "処理中です..."

        strDialogTitle = "データ作成"

        FrmDialogProgress.lblMessage1.Text = "データを作成しています。"
        FrmDialogProgress.lblMessage2.Text = "しばらくお待ちください。"
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
        FrmDialogProgress.btnCancel.Visible = True
        FrmDialogProgress.prgProgressBar.Value = 0
        FrmDialogProgress.btnOK.Visible = True
        FrmDialogProgress.btnOK.Enabled = False
        FrmDialogProgress.btnCancel.Visible = False
        FrmDialogProgress.btnBaseCancel.Visible = False

        ' ShowDialog below blocks this handler while the worker runs, so the form closes only
        ' after the progress dialog returns.
        bgwBackgroundWorker.RunWorkerAsync(100)

        If FrmDialogProgress.ShowDialog(Me) = DialogResult.OK Then
            Dim FrmMenu = New Frm_Menu()
        End If

        Me.Close()

    End Sub

    Private Sub DatetimePicker_ValueChanged(sender As Object, e As EventArgs) Handles dtpInyouSaki.ValueChanged

        ' Forces day 1; when the day was not already 1, this assignment raises the handler once
        ' more, and that pass finds the same month.
        sender.Value = Format(sender.Value, "yyyy/MM") & "/" & "01"

        If rdbTsuika.Checked = True Then

            'コントロール操作
            If GroupBox1.Visible = False Then
                GroupBox1.Visible = True
            End If

            '値設定
            txtHan.Text = 0

            Dim vDate = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, 1, 0, 0, 0)

            ' Counts the months from the picked month up to the current one; picking two months
            ' before the current month in the same year gives 2, and a future month gives a
            ' negative value.
            Dim Fukusu_Nengetsu = (((vDate.Month - dtpInyouSaki.Value.Month) + c内容 * (vDate.Year - dtpInyouSaki.Value.Year)))

            ' Zero or less and exactly 1 both hide the group and allow one month, and lowering
            ' Maximum to 1 also clamps the count; larger differences allow that many months,
            ' capped at c内容.
            Select Case Fukusu_Nengetsu
                Case Is < 1
                    GroupBox1.Visible = False
                    NumericUpDown1.Maximum = Decimal.One
                    NumericUpDown1.Value = Decimal.One
                Case 1
                    GroupBox1.Visible = False
                    NumericUpDown1.Maximum = Decimal.One
                Case Is > c内容
                    NumericUpDown1.Maximum = New Decimal(c内容)
                Case Else
                    NumericUpDown1.Maximum = New Decimal(Fukusu_Nengetsu)
            End Select

        Else
            'コントロール操作
            GroupBox1.Visible = False

        End If
    End Sub

    Private Sub SetDtpValue(param As DateTime)
        dtpInyouSaki.Value = param
    End Sub

    ''' <summary>
    ''' 非同期処理：退避した対象年月から作成月数分、請求明細（児童・施設）を作成する
    ''' </summary>
    Private Sub bgwBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwBackgroundWorker.DoWork
        'Thread の文化プロパティに日本語を設定する
        Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ja-JP")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo("ja-JP")

        ' Each step runs through Invoke, so months are built one after another on the UI thread
        ' while the worker waits.
        For i As Integer = 0 To CInt(sakuseiTsukisuBk) - 1
            '作成中の年月を表示
            Me.Invoke(DtpDelegate, dtpInyousakiBk.AddMonths(i))
            Me.Invoke(New SetFocusDelegate(AddressOf Timer2_Start))
            '画面（請求明細）を使うため、作成はUIスレッドで行う
            Me.Invoke(New Action(Of String)(AddressOf Seikyu_Sakusei), eiyoshiKbn(i))
        Next

        ' コントロールをタイマーの RaiseEvent にフォーカスする
        Me.Invoke(New SetFocusDelegate(AddressOf Timer_Start))
    End Sub

    ''' <summary>
    ''' 対象年月の請求明細作成：請求明細の無い在籍児童ごとに児童明細を、施設明細が無ければ施設明細を登録する
    ''' </summary>
    Private Sub Seikyu_Sakusei(ByVal strEiyoshiKbn As String)
        Dim strShisetsuNo As String = lblSHISETSU_NO_arg.Text
        Dim strTaishouYM As String = Format(dtpInyouSaki.Value, "yyyy/MM")
        txtEiyoshiHaichiKbn.Text = strEiyoshiKbn

        '請求情報（画面は表示しない）
        Dim frmMain As New Frm_Seikyu_Main
        frmMain.txtTaishouYM.Text = Format(dtpInyouSaki.Value, "yyyy年M月")
        frmMain.txtHan.Text = txtHan.Text
        ' Billing type code is "01" when txtPROC is "0", otherwise "02"; its display text comes
        ' from DSet.
        frmMain.txtSeikyuSbt.Tag = If(txtPROC.Text = "0", "01", "02")
        frmMain.txtSeikyuSbt.Text = DSet("025003", frmMain.txtSeikyuSbt.Tag, False, 0)
        intFormCnt += 1
        aryFormNm(intFormCnt) = SEIKYU_MAIN_SHINKI_NM

        '対象年月に在籍する児童
        Dim dtJidou As New DataTable
        ' Months are compared as yyyyMM strings, which sort in month order; a null end is treated
        ' as open-ended through '999812'.
        Dim da As New NpgsqlDataAdapter("SELECT DISTINCT NINTEISHO_NO FROM M_JIDOUJOHO WHERE SHISETSU_NO = @SHISETSU_NO AND " &
                                        "@TAISHOU_YM BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ORDER BY NINTEISHO_NO", DBCONNECTION)
        da.SelectCommand.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
        da.SelectCommand.Parameters.AddWithValue("@TAISHOU_YM", strTaishouYM.Replace("/", ""))
        da.Fill(dtJidou)

        For Each drJidou As DataRow In dtJidou.Rows
            Dim strNinteishoNo As String = drJidou("NINTEISHO_NO").ToString
            Dim intMaxHan As Integer
            '請求明細作成済みの児童は対象外
            If Not Get_Max_HAN_NO_JIDOU(strTaishouYM, strShisetsuNo, strNinteishoNo, intMaxHan) OrElse 請求明細.CheckExist_JIDOU(strTaishouYM, strShisetsuNo, strNinteishoNo) Then Continue For
            '請求明細の無い利用実績を削除してから作成
            Data_Koushin_Start()
            ' A True result counts as failure; the exception leaves this method and, raised inside
            ' Invoke, also ends the worker's month loop.
            If deleteRiyoujisseki(strShisetsuNo, strTaishouYM.Replace("/", ""), strNinteishoNo, intMaxHan) Then
                Throw New ApplicationException("利用実績の削除に失敗しました。（" & strNinteishoNo & "）")
            End If
            Data_Koushin_End()
            frmMain.JidouShinki_Auto(strNinteishoNo)
        Next

        ' The facility detail is added once per month, after the children, and only when none
        ' exists yet.
        If Not 請求明細.CheckExist_SHISETSU(strTaishouYM, strShisetsuNo) Then frmMain.btnShisetsuMeisai_Click_Auto()
        ' Undoes the counter increment made at the start of this method.
        intFormCnt -= 1
        frmMain.Dispose()
    End Sub

End Class
