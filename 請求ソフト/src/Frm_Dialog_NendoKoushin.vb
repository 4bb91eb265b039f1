' Presents a dialog that picks a target fiscal year, snapped to April 1, and runs a year-rollover
' that creates history records, for children or for facilities. The mode comes from the current
' entry of aryFormNm at intFormCnt, which also sets the layout on Load. The confirm button loads
' the target rows into a confirmation form. On Yes it starts a BackgroundWorker and then blocks on
' the modal progress dialog. Each worker's completion handler enables that dialog's OK button and
' records failure in koshinError, which the button handler reads once the progress dialog returns.
Imports Npgsql

Public Class Frm_Dialog_NendoKoushin

    ''' <summary>
    ''' Created once with this form and reused by both rollover modes; the completion handlers
    ''' update it while it is shown modally.
    ''' </summary>
    Private FrmDialogProgress As New Frm_Dialog_Progress

    ''' <summary>
    ''' Set by the completion handlers and read by btnKakunin_Click after the progress dialog
    ''' closes, so a failed run does not pass OK on as this form's result.
    ''' </summary>
    Private koshinError As Boolean

    Private Sub DatetimePicker_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouNendo.ValueChanged

        sender.Value = Format(sender.Value, "yyyy") & "/04/01"

    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouNendo.ValueChanged

        SetTooltip(sender, ToolTip1)

    End Sub

    Private Sub Frm_Dialog_NendoKoushin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Defaults to April 1 of the current calendar year, so in January 2025 the default is
        ' 2025/04/01, not 2024/04/01.
        Dim koushinYear As Integer = 0

        '年度更新年の判定
        koushinYear = Today.Year

        '今年度を初期設定
        dtpTaishouNendo.Value = CInt(koushinYear) & "/04/01"

        ' From March 15 through the end of May the picker is locked to that default. For example,
        ' on 2025/03/20 only 2025/04/01 can be processed, while on 2025/03/10 the user may still
        ' choose another year.
        Select Case Today.Month
            Case 3
                If Today.Day < 15 Then
                    dtpTaishouNendo.Enabled = True
                Else
                    dtpTaishouNendo.Enabled = False
                End If
            Case 4, 5
                dtpTaishouNendo.Enabled = False
            Case Else
                dtpTaishouNendo.Enabled = True
        End Select

        '西暦・和暦設定
        If Not (Me.DesignMode) AndAlso DefaultCalendarName = "和暦" Then
            dtpTaishouNendo.CustomFormat = "gg y年"

        Else
            dtpTaishouNendo.CustomFormat = "yyyy年"
        End If

        ' Children mode hides the facility name and moves the controls up to fill the gap. It also
        ' warns that children who have not been discharged are included.
        If aryFormNm(intFormCnt) = "年度更新（児童）" Then
            lblShisetsuName.Visible = False
            txtShisetsuNm.Visible = False
            lblTaishoYMD.Location = New System.Drawing.Point(97, 18)
            dtpTaishouNendo.Location = New System.Drawing.Point(179, 18)
            Label1.Location = New System.Drawing.Point(32, 59)
            Label1.Size = New System.Drawing.Size(345, 91)
            Label1.Text = "※上記年度の履歴を一括で追加します。" & Chr(13) & Chr(10) & "※上記年度に入所しない児童は、事前に「退所」" &
                Chr(13) & Chr(10) & "　させてください。（退所していない児童は、" &
                Chr(13) & Chr(10) & "　処理の対象となります。）"
        Else
            lblShisetsuName.Visible = True
            txtShisetsuNm.Visible = True
            ' Facility mode shows the name of the facility held in the shared row ndrShisetsuData.
            txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME").ToString
            lblTaishoYMD.Location = New System.Drawing.Point(7, 3)
            dtpTaishouNendo.Location = New System.Drawing.Point(89, 3)
            Label1.Location = New System.Drawing.Point(32, 73)
            Label1.Size = New System.Drawing.Size(345, 77)
            Label1.Text = "※上記年度の履歴を一括で追加します。"
        End If

    End Sub
    Private Sub btnKakunin_Click(sender As Object, e As EventArgs) Handles btnKakunin.Click

        Me.Cursor = Cursors.WaitCursor

        ' Children and facilities follow the same sequence but use different confirmation forms,
        ' count queries and workers.
        If aryFormNm(intFormCnt) = "年度更新（児童）" Then

            Dim frmDialogKakunin As New Frm_NendoKoushin_Confirm

            ' The query fills the confirmation form's dataset and returns a count. Zero or less
            ' stops here with an information message and opens no form. The cursor is reset before
            ' the message box because Exit Sub skips the reset at the end.
            If マスタ児童情報.getNendoKoushinTaishousha(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value, frmDialogKakunin.dsTaishosha) <= 0 Then

                Me.Cursor = Cursors.Default
                MessageBox.Show("年度更新の対象児童が存在しません。", "情報",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                Exit Sub

            End If

            ' Advances the form index before the confirmation form opens. On the Yes path it is
            ' advanced a second time below.
            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "年度更新"

            ' Hands over this form's picker instance itself, so the confirmation form reads the
            ' same control.
            frmDialogKakunin.dtpTaishouNendo = dtpTaishouNendo
            frmDialogKakunin.lblKakuninMessage.Text = "以下の児童情報から、" & Me.dtpTaishouNendo.Value.Year.ToString & "年4月適用期間（開始）の履歴を作成します。よろしいですか。"

            ' Anything other than Yes closes this dialog without running the rollover.
            If frmDialogKakunin.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then

                ' A marquee runs while the work is in progress. OK is disabled until completion,
                ' and both cancel buttons are hidden, so the run cannot be cancelled from the
                ' progress dialog.
                FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee

                FrmDialogProgress.btnOK.Visible = True
                FrmDialogProgress.btnOK.Enabled = False
                FrmDialogProgress.btnCancel.Visible = False
                FrmDialogProgress.btnBaseCancel.Visible = False

                FrmDialogProgress.lblMessage1.Text = "しばらくお待ちください。"
                FrmDialogProgress.lblMessage2.Text = "データを作成しています。"

                intFormCnt = intFormCnt + 1
                aryFormNm(intFormCnt) = "年度更新"

                strDialogTitle = "年度更新"

                ' The worker must be started before ShowDialog, because ShowDialog blocks this
                ' handler until the progress dialog closes. The completion handler runs on the UI
                ' thread during that modal loop and enables OK.
                NendoKoushinBackgroundWorker.RunWorkerAsync()

                Dim dr As DialogResult = FrmDialogProgress.ShowDialog

                ' OK is adopted as this form's result, which closes it, only when the run raised
                ' no error. After a failure this dialog stays open.
                If dr = Windows.Forms.DialogResult.OK AndAlso Not koshinError Then
                    Me.DialogResult = dr
                End If

            Else
                Me.Close()
            End If

        Else

            Dim frmDialogKakunin As New Frm_NendoKoushin_Confirm_Shisetsu

            If マスタ事業所情報.getNendoKoushinTaishouData(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value, frmDialogKakunin.dsTaishosha) <= 0 Then

                Me.Cursor = Cursors.Default
                MessageBox.Show("年度更新の対象施設が存在しません。", "情報",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                Exit Sub

            End If

            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "年度更新"

            frmDialogKakunin.dtpTaishouNendo = dtpTaishouNendo
            frmDialogKakunin.lblKakuninMessage.Text = "以下の施設情報から、" & Me.dtpTaishouNendo.Value.Year.ToString & "年4月適用期間（開始）の履歴を作成します。よろしいですか。"

            If frmDialogKakunin.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then

                FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee

                FrmDialogProgress.btnOK.Visible = True
                FrmDialogProgress.btnOK.Enabled = False
                FrmDialogProgress.btnCancel.Visible = False
                FrmDialogProgress.btnBaseCancel.Visible = False

                FrmDialogProgress.lblMessage1.Text = "しばらくお待ちください。"
                FrmDialogProgress.lblMessage2.Text = "データを作成しています。"

                intFormCnt = intFormCnt + 1
                aryFormNm(intFormCnt) = "年度更新"

                strDialogTitle = "年度更新"

                NendoKoushinShisetsuBackgroundWorker.RunWorkerAsync()

                Dim dr As DialogResult = FrmDialogProgress.ShowDialog

                If dr = Windows.Forms.DialogResult.OK AndAlso Not koshinError Then
                    Me.DialogResult = dr
                End If

            Else
                Me.Close()
            End If

        End If

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Worker threads do not pick up the UI thread's culture, so ja-JP is set here for any
    ''' culture-dependent conversion inside the update calls.
    ''' </summary>
    Private Sub NendoKoushinBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles NendoKoushinBackgroundWorker.DoWork

        Dim BackgroundWorkerCultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.GetCultureInfo("ja-JP")
        System.Threading.Thread.CurrentThread.CurrentCulture = BackgroundWorkerCultureInfo
        System.Threading.Thread.CurrentThread.CurrentUICulture = BackgroundWorkerCultureInfo

        Data_Koushin_Start()

        ' The four updates run in the order 4, 1, 2, 3. The first one that returns False throws,
        ' and the worker passes the exception to RunWorkerCompleted as e.Error. Later updates and
        ' Data_Koushin_End are then skipped.
        If Not マスタ児童情報.updateNendoKoushin4(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value) Then
            Throw New Exception
        End If

        If Not マスタ児童情報.updateNendoKoushin1(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value) Then
            Throw New Exception
        End If

        If Not マスタ児童情報.updateNendoKoushin2(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value) Then
            Throw New Exception
        End If

        If Not マスタ児童情報.updateNendoKoushin3(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value) Then
            Throw New Exception
        End If

        Data_Koushin_End()

    End Sub

    Private Sub NendoKoushinBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles NendoKoushinBackgroundWorker.RunWorkerCompleted

        ' The bar is forced to full and the style switched off marquee so the dialog shows a
        ' finished state whatever the outcome.
        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous

        ' Enabling OK is the only way out of the progress dialog, because its cancel buttons were
        ' hidden before the run.
        FrmDialogProgress.btnOK.Enabled = True
        koshinError = e.Error IsNot Nothing

        If Not e.Error Is Nothing Then

            FrmDialogProgress.lblMessage1.Text = "年度更新処理を中止しました。"
            FrmDialogProgress.lblMessage2.Text = ""

            MessageBox.Show("エラーが発生しました。", "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)

            ' Resetting the result to None keeps this dialog open after an error.
            Me.DialogResult = Windows.Forms.DialogResult.None

        ElseIf e.Cancelled Then

            MessageBox.Show("キャンセルされました。", "情報",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

            Me.DialogResult = Windows.Forms.DialogResult.None

        Else

            FrmDialogProgress.lblMessage1.Text = "年度更新処理が完了しました。"
            FrmDialogProgress.lblMessage2.Text = ""

            MessageBox.Show("年度更新処理が完了しました。", "情報",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

        End If

    End Sub

    ''' <summary>
    ''' Facility mode runs a single update between the same start and end calls, under the same
    ''' ja-JP culture.
    ''' </summary>
    Private Sub NendoKoushinShisetsuBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles NendoKoushinShisetsuBackgroundWorker.DoWork

        Dim BackgroundWorkerCultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.GetCultureInfo("ja-JP")
        System.Threading.Thread.CurrentThread.CurrentCulture = BackgroundWorkerCultureInfo
        System.Threading.Thread.CurrentThread.CurrentUICulture = BackgroundWorkerCultureInfo

        Data_Koushin_Start()

        ' A False result throws, which skips Data_Koushin_End and reaches the completion handler
        ' as e.Error.
        If Not マスタ事業所情報.updateNendoKoushinShisetsu(ndrShisetsuData.Item("SHISETSU_NO"), Me.dtpTaishouNendo.Value) Then
            Throw New Exception
        End If

        Data_Koushin_End()

    End Sub

    ''' <summary>
    ''' Mirrors the children completion handler: the bar is filled, OK is enabled, koshinError is
    ''' set, and a message matches the outcome.
    ''' </summary>
    Private Sub NendoKoushinShisetsuBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles NendoKoushinShisetsuBackgroundWorker.RunWorkerCompleted

        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous

        FrmDialogProgress.btnOK.Enabled = True
        koshinError = e.Error IsNot Nothing

        If Not e.Error Is Nothing Then

            FrmDialogProgress.lblMessage1.Text = "年度更新処理を中止しました。"
            FrmDialogProgress.lblMessage2.Text = ""

            MessageBox.Show("エラーが発生しました。", "エラー",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)

            Me.DialogResult = Windows.Forms.DialogResult.None

        ElseIf e.Cancelled Then

            MessageBox.Show("キャンセルされました。", "情報",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

            Me.DialogResult = Windows.Forms.DialogResult.None

        Else

            FrmDialogProgress.lblMessage1.Text = "年度更新処理が完了しました。"
            FrmDialogProgress.lblMessage2.Text = ""

            MessageBox.Show("年度更新処理が完了しました。", "情報",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)

        End If

    End Sub

End Class
