Imports System.ComponentModel
Imports Npgsql


Partial Public Class Frm_Dialog_Inyou
    Inherits 請求ソフト.Frm_Base_Dialog

    'フレーム数

    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click
        dtpInyousakiBk = dtpInyouSaki.Value
        sakuseiTsukisuBk = NumericUpDown1.Value
        ' One slot per month, twelve to match the c内容 cap.
        eiyoshiKbn = New String() {"", "", "", "", "", "", "", "", "", "", "", ""}
        Dim nengetsuCnt = Convert.ToInt32(NumericUpDown1.Value)
        For i As Integer = 1 To nengetsuCnt
            If i > 1 Then
                ' Steps one month per pass so IsError checks each month; nengetsuCnt was read
                ' before the loop, so Maximum changes made by ValueChanged here do not shorten it.
                dtpInyouSaki.Value = dtpInyouSaki.Value.AddMonths(1)
            End If
            Cursor.Current = Cursors.WaitCursor
            If IsError(i) Then
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Next
        ' Returns the picker to the start month once every month has passed the checks.
        dtpInyouSaki.Value = dtpInyousakiBk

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

        ' Started before ShowDialog, which blocks until the progress window closes.
        bgwBackgroundWorker.RunWorkerAsync(100)

        If FrmDialogProgress.ShowDialog(Me) = DialogResult.OK Then
            Dim FrmMenu = New Frm_Menu()
        End If

        Me.Close()

    End Sub

    Private Sub DatetimePicker_ValueChanged(sender As Object, e As EventArgs) Handles dtpInyouSaki.ValueChanged

        ' Keeps the day at 1 so the month arithmetic and AddMonths stay on month boundaries.
        sender.Value = Format(sender.Value, "yyyy/MM") & "/" & "01"

        If rdbTsuika.Checked = True Then

            'コントロール操作
            If GroupBox1.Visible = False Then
                GroupBox1.Visible = True
            End If

            '値設定
            txtHan.Text = 0

            Dim vDate = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, 1, 0, 0, 0)

            ' Months from the start month to the current month, e.g. start month 11 and current
            ' month 2 of the next year give (2 - 11) + 12 * 1 = 3.
            Dim Fukusu_Nengetsu = (((vDate.Month - dtpInyouSaki.Value.Month) + c内容 * (vDate.Year - dtpInyouSaki.Value.Year)))

            ' Below 1 the start is the current month or later, so only one month can be made;
            ' above twelve the count is capped at c内容.
            Select Case Fukusu_Nengetsu
                Case Is < 1
                    GroupBox1.Visible = False
                    NumericUpDown1.Maximum = Decimal.One
                    NumericUpDown1.Value = Decimal.One
                Case 1
                    GroupBox1.Visible = False
                    ' Lowering Maximum also pulls a larger Value down to it.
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

End Class
