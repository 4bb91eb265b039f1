''' <summary>
''' Dialog that picks a target month and one of two billing kinds for the facility in
''' ndrShisetsuData. The exec button counts matching rows in T_SEIKYUM_J_M and T_SEIKYUM_S_M and
''' closes with OK only when no blocking rows exist. Otherwise it sets DialogResult to None so the
''' dialog stays open. Callers read TaishouYM and SeikyuSbt afterwards.
''' </summary>
Public Class Frm_Dialog_Shinki
    Inherits Frm_Base_Dialog

    '請求対象年月
    Public ReadOnly Property TaishouYM() As String
        Get
            ' The result follows the picker's own CustomFormat, so changing that format changes
            ' the string callers receive.
            Return Format(Me.dtpTaishouYM.Value, Me.dtpTaishouYM.CustomFormat)
        End Get
    End Property

    Public ReadOnly Property SeikyuSbt() As String
        Get
            ' Returns the Boolean Checked state converted to a string, "True" or "False", not a
            ' code.
            Return Me.rdbTousho.Checked
        End Get
    End Property

    Private Sub Frm_Dialog_Shinki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts at today; the ValueChanged handler then moves it to the first of the month.
        Me.dtpTaishouYM.Value = Now
    End Sub


    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click

        Dim sql As New Text.StringBuilder

        ' For rdbTousho, any existing row of kind '01' or '02' for this facility and month blocks
        ' creation.
        If Me.rdbTousho.Checked Then
            Dim sql1 As New Text.StringBuilder
            ' Summing the two COUNT(*) results over UNION ALL gives one combined total; for
            ' example, 2 rows in one table and 0 in the other give 2.
            sql1.Append("SELECT SUM(COUNT) AS COUNT ")
            sql1.Append("FROM ")
            sql1.Append("(")
            ' Single quotes in the facility number are doubled so the value stays inside its SQL
            ' literal; the month key is the picker text re-read as a date and written as yyyyMM.
            sql1.Append( _
                "SELECT COUNT(*) " & _
                "FROM T_SEIKYUM_J_M " & _
                "WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND " & _
                "SHIKYUTAISYO_DATE ='" & Format(CDate(dtpTaishouYM.Text), "yyyyMM") & "' AND " & _
                "SEIKYU_SBT = '01' ")

            sql1.Append("UNION ALL ")

            sql1.Append( _
                "SELECT COUNT(*) " & _
                "FROM T_SEIKYUM_S_M " & _
                "WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND " & _
                "SHIKYUTAISYO_DATE ='" & Format(CDate(dtpTaishouYM.Text), "yyyyMM") & "' AND " & _
                "SEIKYU_SBT = '01' ")
            sql1.Append(") AS C")

            ' Any total above zero blocks; None keeps the modal dialog from closing.
            If CDbl(DataCount(sql1.ToString)) > 0 Then
                MessageBox.Show("請求データが既に存在するため、データを作成できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If

            ' Same check as above but for kind '02'.
            Dim sql0 As New Text.StringBuilder
            sql0.Append("SELECT SUM(COUNT) AS COUNT ")
            sql0.Append("FROM ")
            sql0.Append("(")
            sql0.Append( _
                "SELECT COUNT(*) " & _
                "FROM T_SEIKYUM_J_M " & _
                "WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND " & _
                "SHIKYUTAISYO_DATE ='" & Format(CDate(dtpTaishouYM.Text), "yyyyMM") & "' AND " & _
                "SEIKYU_SBT = '02' ")
            sql0.Append("UNION ALL ")
            sql0.Append( _
                "SELECT COUNT(*) " & _
                "FROM T_SEIKYUM_S_M " & _
                "WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND " & _
                "SHIKYUTAISYO_DATE ='" & Format(CDate(dtpTaishouYM.Text), "yyyyMM") & "' AND " & _
                "SEIKYU_SBT = '02' ")
            sql0.Append(") AS C")

            If CDbl(DataCount(sql0.ToString)) > 0 Then
                MessageBox.Show("請求データが既に存在するため、データを作成できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' For rdbTsuika, any row for this facility and month whose KAKUTEI_FLG is '0' blocks
        ' creation.
        If Me.rdbTsuika.Checked Then
            Dim sql3 As New Text.StringBuilder
            sql3.Append("SELECT SUM(COUNT) AS COUNT ")
            sql3.Append("FROM ")
            sql3.Append("(")
            sql3.Append( _
                "SELECT COUNT(*) " & _
                "FROM T_SEIKYUM_J_M " & _
                "WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND " & _
                "SHIKYUTAISYO_DATE ='" & Format(CDate(dtpTaishouYM.Text), "yyyyMM") & "' AND " & _
                "KAKUTEI_FLG = '0'")

            sql3.Append("UNION ALL ")

            sql3.Append( _
                "SELECT COUNT(*) " & _
                "FROM T_SEIKYUM_S_M " & _
                "WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND " & _
                "SHIKYUTAISYO_DATE ='" & Format(CDate(dtpTaishouYM.Text), "yyyyMM") & "' AND " & _
                "KAKUTEI_FLG = '0'")
            sql3.Append(") AS C")

            If CDbl(DataCount(sql3.ToString)) > 0 Then
                MessageBox.Show("確定していないデータが存在するため、追加のデータを作成できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Sub
            End If
        End If

        ' Runs after the query checks, which are skipped when neither option is selected, so this
        ' catches a missing choice.
        If Me.rdbTousho.Checked = False And Me.rdbTsuika.Checked = False Then
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            MessageBox.Show("請求種別を選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '画面をクローズする
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' The OK result set just before lets the caller proceed with the chosen values.
        Me.Close()

    End Sub

    Private Sub DatetimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTaishouYM.ValueChanged
        ' Rebuilds the value as year/month plus "/01", dropping the day and time. The reassignment
        ' raises ValueChanged again, but the second pass yields the same date.
        sender.Value = Format((sender.Value), "yyyy/MM") & "/01"
    End Sub

    Private Sub dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTaishouYM.ValueChanged
        ' A second handler on the same event refreshes the tooltip through SetTooltip with
        ' ToolTip1.
        Call SetTooltip(sender, ToolTip1)
    End Sub

End Class
