' Keeps the billing date picker, its date label and the stored SEIKYUYMD in step, and clears the
' data-confirmation grid, after a prompt, when the date changes while the grid has rows.
' SEIKYUYMD_Flg tells a user change apart from the handler's own revert after a cancelled prompt.
' Two string helpers shorten a decimal work time and step a code along a fixed chain.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports Ionic.Zip

Partial Public Class Frm_CSV_Output
    Inherits Frm_Base_Main

    '類似請求データ確認ボタンフラグ

    '共通宣言
    '年齢

    Private Sub txtSeikyuYMD2_ValueChanged(sender As Object, e As EventArgs) Handles txtSeikyuYMD2.ValueChanged
        '請求年月日を変更すると、請求データ内容確認タブのデータをクリアする（確認メッセージあり）

        If Me.LOAD_OK Then
            ' With no rows there is nothing to lose, so the Else branch records the new date
            ' without asking.
            If Me.dgvDataKakunin.Rows.Count > 0 Then
                ' A True flag means the handler itself raised this event while restoring the old
                ' date after a cancel, so the flag is cleared and no second prompt appears.
                If Me.SEIKYUYMD_Flg = False Then
                    If MessageBox.Show("請求年月日を変更すると、請求データ内容確認タブのデータをクリアします。よろしいですか？", "情報",
                                     MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

                        Me.dgvDataKakunin.Rows.Clear()

                        Me.btnZenSentaku2.Enabled = False
                        Me.btnDataSoushin.Enabled = False
                        Me.btnSakujo.Enabled = False

                        Me.lblSeikyuYMD4.Text = Me.txtSeikyuYMD2.Value.Year & "年" & Me.txtSeikyuYMD2.Value.Month & "月" & Me.txtSeikyuYMD2.Value.Day & "日"
                        Me.SEIKYUYMD_Flg = False

                        Me.SEIKYUYMD = Me.txtSeikyuYMD2.Value

                        Exit Sub
                    Else
                        ' Setting the flag before restoring the value makes the nested
                        ' ValueChanged event skip the prompt.
                        Me.SEIKYUYMD_Flg = True
                        Me.txtSeikyuYMD2.Value = Me.SEIKYUYMD

                        Exit Sub
                    End If
                Else
                    Me.SEIKYUYMD_Flg = False

                    Exit Sub
                End If
            Else
                Me.lblSeikyuYMD4.Text = Me.txtSeikyuYMD2.Value.Year & "年" & Me.txtSeikyuYMD2.Value.Month & "月" & Me.txtSeikyuYMD2.Value.Day & "日"
                Me.SEIKYUYMD_Flg = False

                Me.SEIKYUYMD = Me.txtSeikyuYMD2.Value
                Exit Sub
            End If

        End If

    End Sub

    Private Function MakeDisplayWorkTimeMonth(work_time_db) As String

        Dim chkdot As Integer = 0
        Dim WorkTimeMonth As String = ""

        ' The dot position sets how many characters to keep, so two digits remain after the dot:
        ' "12.345" has its dot at 2 and keeps 5 characters, giving "12.34". With no dot, or a dot
        ' past index 3, the result is empty.
        chkdot = work_time_db.IndexOf(".")

        If chkdot = 1 Then
            WorkTimeMonth = Strings.Left(work_time_db, 4)

        ElseIf chkdot = 2 Then
            WorkTimeMonth = Strings.Left(work_time_db, 5)

        ElseIf chkdot = 3 Then
            WorkTimeMonth = Strings.Left(work_time_db, 6)
        End If

        MakeDisplayWorkTimeMonth = WorkTimeMonth

    End Function

    Private Function ChangeShikakuCd(shikaku_cd)

        Dim return_shikaku_cd = ""

        Select Case shikaku_cd
            Case "00"
                return_shikaku_cd = NENREI4
            Case NENREI4
                return_shikaku_cd = NENREI3
            Case NENREI3
                return_shikaku_cd = NENREI2_1
            Case NENREI2_1
                return_shikaku_cd = NENREI0
            Case NENREI0
                return_shikaku_cd = "05"
            Case "05"
                return_shikaku_cd = "06"
            Case "06"
                return_shikaku_cd = "07"
            Case "07"
                return_shikaku_cd = "08"
            Case "08"
                return_shikaku_cd = "09"
            Case "09"
                return_shikaku_cd = "10"
            Case "10"
                return_shikaku_cd = "11"
            Case "11"
                return_shikaku_cd = "12"
            ' Codes outside the chain are incremented and cut to two characters, so "15" becomes
            ' "16".
            Case Else
                '２桁目までを取得
                return_shikaku_cd = (CInt(shikaku_cd) + 1).ToString.Substring(0, 2)
        End Select

        ChangeShikakuCd = return_shikaku_cd

    End Function

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles _
        txtSeikyuYMD2.ValueChanged, dtpKaishiYM.ValueChanged, dtpSyuryoYM.ValueChanged

        ' This runs together with the other txtSeikyuYMD2 handler on the same event.
        Call Module1.SetTooltip(sender, ToolTip1)

    End Sub
    Public Delegate Sub SetFocusDelegate()

End Class
