' Handles one month's usage-record rows in the temporary billing tables, drives the progress
' dialog through two timers, and manages the dialog's input controls. The background worker's
' completion handler reports the outcome. On error it writes error text to the progress labels and
' starts tmrFileResult, whose tick reads that text back to pick the final wording, so the label
' text is the state the two share. tmrFukusuNengetsu's tick shows the month being built from
' dtpInyouSaki. The radio buttons reset txtHan, and the additional option sizes NumericUpDown1
' from the months between the chosen month and the current one.
Imports System.Text

Partial Public Class Frm_Dialog_Inyou
    Inherits Frm_Base_Dialog

    'プログレス画面インスタンス

    '1年分の月数

    ''' <summary>
    ''' 請求明細一時データから引用月の明細削除
    ''' </summary>
    Private Function deleteRiyoujisseki(shisetsuNo As String, shikyutaisyoDate As String, ninteishoNo As String, hanNo As Integer) As Boolean

        'SQL生成クラス
        Dim sql As New StringBuilder

        'SQL生成
        sql.Append("DELETE FROM T_SEIKYUM_J_RIYOJ RIYOJ ")
        ' The subquery unions two sets for the given facility, date and certificate numbers: usage
        ' rows with no matching T_SEIKYUM_J_M row on all four keys are deleted whatever their
        ' HAN_NO, while rows that do match are deleted only when HAN_NO equals hanNo.
        sql.Append("WHERE RIYOJ.SEIKYUMEISAI_JISSEKI_CD_PK IN ( ")

        '請求明細一時にない場合
        sql.Append("  SELECT ")
        sql.Append("    SEIKYUMEISAI_JISSEKI_CD_PK ")
        sql.Append("  FROM ")
        sql.Append("    T_SEIKYUM_J_RIYOJ RIYOJ   ")
        sql.Append("  LEFT JOIN T_SEIKYUM_J_M JM     ")
        sql.Append("  ON RIYOJ.SHISETSU_NO = JM.SHISETSU_NO AND  ")
        sql.Append("     RIYOJ.NINTEISHO_NO = JM.NINTEISHO_NO AND ")
        sql.Append("     RIYOJ.SHIKYUTAISYO_DATE = JM.SHIKYUTAISYO_DATE AND ")
        sql.Append("     RIYOJ.HAN_NO = JM.HAN_NO ")
        sql.Append("  WHERE   ")
        ' String inputs are embedded with single quotes doubled so a quote stays inside the
        ' literal; hanNo is an Integer and is appended directly.
        sql.Append("    RIYOJ.SHISETSU_NO       = '" & Replace(shisetsuNo, "'", "''") & "' AND ")
        sql.Append("    RIYOJ.SHIKYUTAISYO_DATE = '" & Replace(shikyutaisyoDate, "'", "''") & "' AND ")
        sql.Append("    RIYOJ.NINTEISHO_NO      = '" & Replace(ninteishoNo, "'", "''") & "' AND ")
        ' After the LEFT JOIN, a NULL JM.SHISETSU_NO marks a usage row with no matching temporary
        ' detail row.
        sql.Append("    JM.SHISETSU_NO IS NULL ")

        ' The branches test IS NULL and IS NOT NULL, so no key comes from both, and any repeats
        ' from multiple join matches are harmless inside IN.
        sql.Append(" UNION ALL ")

        '請求明細一時にある場合
        sql.Append("  SELECT ")
        sql.Append("    SEIKYUMEISAI_JISSEKI_CD_PK ")
        sql.Append("  FROM ")
        sql.Append("    T_SEIKYUM_J_RIYOJ RIYOJ   ")
        sql.Append("  LEFT JOIN T_SEIKYUM_J_M JM     ")
        sql.Append("  ON RIYOJ.SHISETSU_NO = JM.SHISETSU_NO AND  ")
        sql.Append("     RIYOJ.NINTEISHO_NO = JM.NINTEISHO_NO AND ")
        sql.Append("     RIYOJ.SHIKYUTAISYO_DATE = JM.SHIKYUTAISYO_DATE AND ")
        sql.Append("     RIYOJ.HAN_NO = JM.HAN_NO ")
        sql.Append("  WHERE   ")
        sql.Append("    RIYOJ.SHISETSU_NO       = '" & Replace(shisetsuNo, "'", "''") & "' AND ")
        sql.Append("    RIYOJ.SHIKYUTAISYO_DATE = '" & Replace(shikyutaisyoDate, "'", "''") & "' AND ")
        sql.Append("    RIYOJ.NINTEISHO_NO      = '" & Replace(ninteishoNo, "'", "''") & "' AND ")
        sql.Append("    JM.SHISETSU_NO IS NOT NULL AND ")
        sql.Append("    RIYOJ.HAN_NO = " & hanNo)
        sql.Append(") ")

        'SQL実行
        If Data_Koushin(sql.ToString()) = False Then
            ' The result is inverted: True is returned when Data_Koushin reports False, and False
            ' otherwise.
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' タイマーイベント
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles tmrFileResult.Tick
        'タイマーストップ
        Me.Invoke(New SetFocusDelegate(AddressOf Timer_Stop))


        'プログレス画面更新
        If FrmDialogProgress.lblMessage1.Text = "エラーが発生しました。" Then
            ' lblMessage1 carries the error state set in bgwBackgroundWorker_RunWorkerCompleted,
            ' and this exact-text match selects the interrupted wording, so the two strings must
            ' stay identical.
            FrmDialogProgress.lblMessage2.Text = "処理を中断しました。"
            FrmDialogProgress.lblBaseHeader.Text = "処理を中断しました。"
        Else
            FrmDialogProgress.lblMessage1.Text = "データ作成処理が完了しました。"
            FrmDialogProgress.lblMessage2.Text = ""
            FrmDialogProgress.lblBaseHeader.Text = "処理が完了しました。"
        End If
        ' OK becomes clickable only here, after the final message is in place.
        FrmDialogProgress.btnOK.Enabled = True

        ' The bar is filled and switched to Continuous so it shows as complete.
        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous
    End Sub
    ''' <summary>
    ''' タイマースタートメソッド
    ''' </summary>
    Private Sub Timer_Start()
        ' Timer_Start and Timer_Stop are reached through Me.Invoke from the handlers in this file.
        tmrFileResult.Start()
    End Sub
    ''' <summary>
    ''' タイマーストップメソッド
    ''' </summary>
    Private Sub Timer_Stop()
        tmrFileResult.Stop()
    End Sub

    ''' <summary>
    ''' 複数月用タイマーイベント
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles tmrFukusuNengetsu.Tick
        'タイマーストップ
        Me.Invoke(New SetFocusDelegate(AddressOf Timer2_Stop))


        'プログレス画面更新
        FrmDialogProgress.lblMessage1.Text = "データを作成しています。 しばらくお待ちください。"
        ' The month shown is read from dtpInyouSaki at tick time and formatted as year and month.
        FrmDialogProgress.lblMessage2.Text = Format(dtpInyouSaki.Value, "yyyy年MM月を作成中")

    End Sub
    ''' <summary>
    ''' タイマースタートメソッド
    ''' </summary>
    Private Sub Timer2_Start()
        tmrFukusuNengetsu.Start()
    End Sub
    ''' <summary>
    ''' タイマーストップメソッド
    ''' </summary>
    Private Sub Timer2_Stop()
        tmrFukusuNengetsu.Stop()
    End Sub

    ''' <summary>
    ''' Progress reports from the worker are ignored; the dialog is updated by the completion
    ''' handler and the timer ticks instead.
    ''' </summary>
    Private Sub bgwBackgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwBackgroundWorker.ProgressChanged
        '未定義

    End Sub

    ''' <summary>
    ''' BGWorker完了
    ''' </summary>
    Private Sub bgwBackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwBackgroundWorker.RunWorkerCompleted

        ' Only one branch runs, and an error takes precedence over cancellation.
        If e.Error IsNot Nothing Then
            'エラー内容の表示
            MessageBox.Show("エラーが発生しました。" & vbCrLf & vbCrLf & e.Error.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " エラー【請求明細一括登録】" & e.Error.Message, "")
            ' None undoes btnExec_Click's OK: its Me.Close() then ends the dialog with Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.None

            'プログレス画面更新
            FrmDialogProgress.lblMessage1.Text = "エラーが発生しました。"
            FrmDialogProgress.lblMessage2.Text = "処理を中断します。"

            ' Starting tmrFileResult lets Timer1_Tick finish the progress dialog, where it finds
            ' the error text set just above.
            Me.Invoke(New SetFocusDelegate(AddressOf Timer_Start))
        ElseIf e.Cancelled = True Then
            MessageBox.Show("キャンセルされました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' As in the error case, None clears the OK result.
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            MessageBox.Show("処理が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub rdbTousho_CheckedChanged(sender As Object, e As EventArgs) Handles rdbTousho.CheckedChanged

        If rdbTousho.Checked Then
            ' The current-invoice option fixes the version number at 0 and locks txtHan.
            txtHan.Text = 0
            txtHan.Enabled = False
        End If

    End Sub

    Private Sub rdbTsuika_CheckedChanged(sender As Object, e As EventArgs) Handles rdbTsuika.CheckedChanged

        If rdbTsuika.Checked Then
            txtHan.Text = 0

            ' A hidden GroupBox1 is the signal to recompute: the range is worked out only when the
            ' box is shown again, and the Else branch hides it whenever this option is unchecked.
            If Not GroupBox1.Visible Then
                GroupBox1.Visible = True

                Dim nenDiff As Integer
                Dim thisMonth As New DateTime(Now.Year, Now.Month, 1)
                ' nenDiff counts months from the chosen month to the current month, using c内容 as
                ' the multiplier per year of difference. For example, a month three months earlier
                ' in the same year gives 3 + c内容 × 0 = 3, so Maximum becomes 3.
                nenDiff = ((thisMonth.Month - dtpInyouSaki.Value.Month) + (c内容 * (thisMonth.Year - dtpInyouSaki.Value.Year)))

                Select Case nenDiff
                    ' Zero or less means the chosen month is this month or later.
                    Case Is < 1
                        '今月または未来から引用する場合は1か月分
                        GroupBox1.Visible = False
                        NumericUpDown1.Maximum = 1
                        NumericUpDown1.Value = 1
                    Case 1
                        '先月から引用する場合は1か月分
                        GroupBox1.Visible = False
                        ' Value is not set here; NumericUpDown lowers Value to the new Maximum
                        ' when it exceeds it.
                        NumericUpDown1.Maximum = 1
                    ' Differences above c内容 are capped at c内容.
                    Case Is > c内容
                        '1年より昔は1年分
                        NumericUpDown1.Maximum = c内容
                    Case Else
                        NumericUpDown1.Maximum = nenDiff
                End Select

            End If

        Else
            GroupBox1.Visible = False
        End If

    End Sub

    Private Sub Frm_Dialog_Inyou_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Me.DesignMode = False Then
            If DefaultCalendarName = "和暦" Then
                ' In era mode the picker shows the era name with the year and month.
                dtpInyouSaki.CustomFormat = "gg y年M月"
            End If
        End If

        ' Checking rdbTousho also runs rdbTousho_CheckedChanged, which sets txtHan to 0 and
        ' disables it.
        Me.rdbTousho.Checked = True
        Me.GroupBox1.Visible = False
        Me.NumericUpDown1.Maximum = 1
        ' Maximum is set before Value so that 1 is already within range.
        Me.NumericUpDown1.Value = 1

        sakuseiTsukisuBk = 1

    End Sub

    Private Sub txtHan_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHan.KeyPress
        ' Only digits and Backspace get through; any other typed character is swallowed by setting
        ' Handled.
        If e.KeyChar < "0"c OrElse e.KeyChar > "9"c Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpInyouSaki.ValueChanged

        SetTooltip(sender, ToolTip1)

    End Sub
    Friend Sub Call_btnExec_Click()
        ' Lets other code in the assembly run the execute button's handler; e is passed as
        ' Nothing, so btnExec_Click must not read it.
        btnExec_Click(Me, Nothing)
    End Sub
End Class
