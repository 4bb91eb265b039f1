Public Class Frm_Dialog_Taisho

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        Dim dtTaisho As Date = dtpTaishoYMD.Value
        Dim dtFirstOfTaisho As Date = New Date(dtTaisho.Year, dtTaisho.Month, 1)
        ' One day before the next month's 1st is the month-end, e.g. 15 Feb 2024 gives 29 Feb
        ' 2024.
        Dim dtLastOfTaisho As Date = dtFirstOfTaisho.AddMonths(1).AddDays(-1)

        If dtpTaishoYMD.Value.Day <> dtLastOfTaisho.Day Then
            If MessageBox.Show("退所日が月末日ではありません。" & vbNewLine &
                               "このまま登録を行ってもよろしいですか？" & vbNewLine &
                               "※年度更新に伴う一括退所の場合、月末日を設定してください。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then
                ' Overrides the button's OK result, so the caller sees Cancel when the user
                ' declines.
                DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If

        Me.Close()

    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTaishoYMD.ValueChanged
        SetTooltip(sender, ToolTip1)
    End Sub

    Private Sub Frm_Dialog_Taisho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.DesignMode = False Then
            If DefaultCalendarName = "和暦" Then
                dtpTaishoYMD.CustomFormat = "gg y年M月d日"
            End If
        End If

        '初期値の設定
        Select Case Now.Month
            ' September to December default to 31 March next year, January to August to this
            ' year's; e.g. October 2024 gives 2025-03-31.
            Case 9 To 12
                With New Date(Now.AddYears(1).Year, 3, 1)
                    dtpTaishoYMD.Value = .AddMonths(1).AddDays(-1)
                End With
            Case Else
                With New Date(Now.Year, 3, 1)
                    dtpTaishoYMD.Value = .AddMonths(1).AddDays(-1)
                End With
        End Select

    End Sub

End Class
