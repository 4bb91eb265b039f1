''' <summary>
''' Progress dialog for a background data send. Cancel kills all processes named strPrcName and asks
''' the worker to stop. OK closes with DialogResult.OK only once the progress bar has reached its
''' maximum.
''' </summary>
Public Class Frm_Dialog_Progress
    ''' <summary>
    ''' キャンセルボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        'プロセスがあれば削除

        For Each p As Process In Process.GetProcessesByName(strPrcName)
            p.Kill()
        Next

        ' CancelAsync only raises a cancellation request; the worker's own code has to check it
        ' and stop.
        bgwBackgroundWorker.CancelAsync()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If prgProgressBar.Value < prgProgressBar.Maximum Then
            MessageBox.Show("データ送信処理が完了していません。" & vbCrLf &
                            "もうしばらくお待ちください。",
                            "情報",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
