'************************/
'* 処理概要　　：延長保育時間入力ダイアログ（1号認定）
'************************/
Imports Npgsql

Partial Public Class Frm_Dialog_Encho1gou_Input

    ''' <summary>利用時間（開始・終了）</summary>
    Public Structure RIYOU_TIME
        ''' <summary>
        ''' Times are kept as the typed text, trimmed on return; only btnExec_Click checks them, and
        ''' only for checked days.
        ''' </summary>
        Public RiyouTime_S As String
        Public RiyouTime_E As String
    End Structure

    ''' <summary>ダイアログの入力結果</summary>
    Public Structure ENCHO_INFO_OUT_1G
        Public selectFlg As Boolean
        ''' <summary>
        ''' sNinteiKbn is not shown on the form; setEnchoTimeInfo_1G reads it from the database each
        ''' time it runs.
        ''' </summary>
        Public sNinteiKbn As String
        Public RiyouChecked_Mon As Boolean
        Public RiyouChecked_Tue As Boolean
        Public RiyouChecked_Wed As Boolean
        Public RiyouChecked_Thu As Boolean
        Public RiyouChecked_Fri As Boolean
        Public RiyouChecked_Sat As Boolean
        Public RiyouChecked_Sun As Boolean
        ''' <summary>
        ''' Each day from Monday to Sunday has its own start and end pair, which matches the one
        ''' checkbox and two text boxes per day on the form.
        ''' </summary>
        Public encho_Mon As RIYOU_TIME
        Public encho_Tue As RIYOU_TIME
        Public encho_Wed As RIYOU_TIME
        Public encho_Thu As RIYOU_TIME
        Public encho_Fri As RIYOU_TIME
        Public encho_SAT As RIYOU_TIME
        Public encho_SUN As RIYOU_TIME
    End Structure

    ''' <summary>呼び出し元から渡す情報</summary>
    Public Structure ENCHO_INFO_IN
        Public sTaishouYM As String
        Public sShisetsu_No As String
        Public sJidouKey As String
    End Structure

    ''' <summary>
    ''' getNinteiKbn uses sJidouKey from this field, so the caller must fill it before
    ''' setEnchoTimeInfo_1G runs.
    ''' </summary>
    Public enchoInfo_In As ENCHO_INFO_IN

    ''' <summary>
    ''' 画面名をフォーム一覧にセットしてから表示する（閉じる時に基底クラスで戻す）
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The counter goes up before the name is stored, so the name fills the next slot of
        ' aryFormNm.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "延長保育時間入力（1号認定）"
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' 前回の入力内容を画面にセットする
    ''' </summary>
    Public Sub initEnchoTimeInfo_1G(ByVal enchoInfo As ENCHO_INFO_OUT_1G)
        With enchoInfo
            ' Values are copied as given with no check, so an unchecked day can still show old
            ' times.
            chkRiyou_Mon.Checked = .RiyouChecked_Mon
            txtRiyouTime_Mon_S.Text = .encho_Mon.RiyouTime_S
            txtRiyouTime_Mon_E.Text = .encho_Mon.RiyouTime_E
            chkRiyou_Tue.Checked = .RiyouChecked_Tue
            txtRiyouTime_Tue_S.Text = .encho_Tue.RiyouTime_S
            txtRiyouTime_Tue_E.Text = .encho_Tue.RiyouTime_E
            chkRiyou_Wed.Checked = .RiyouChecked_Wed
            txtRiyouTime_Wed_S.Text = .encho_Wed.RiyouTime_S
            txtRiyouTime_Wed_E.Text = .encho_Wed.RiyouTime_E
            chkRiyou_Thu.Checked = .RiyouChecked_Thu
            txtRiyouTime_Thu_S.Text = .encho_Thu.RiyouTime_S
            txtRiyouTime_Thu_E.Text = .encho_Thu.RiyouTime_E
            chkRiyou_Fri.Checked = .RiyouChecked_Fri
            txtRiyouTime_Fri_S.Text = .encho_Fri.RiyouTime_S
            txtRiyouTime_Fri_E.Text = .encho_Fri.RiyouTime_E
            chkRiyou_Sat.Checked = .RiyouChecked_Sat
            txtRiyouTime_Sat_S.Text = .encho_SAT.RiyouTime_S
            txtRiyouTime_Sat_E.Text = .encho_SAT.RiyouTime_E
            chkRiyou_Sun.Checked = .RiyouChecked_Sun
            txtRiyouTime_Sun_S.Text = .encho_SUN.RiyouTime_S
            txtRiyouTime_Sun_E.Text = .encho_SUN.RiyouTime_E
        End With
    End Sub

    ''' <summary>
    ''' 入力内容を呼び出し元へ返す
    ''' </summary>
    Public Sub setEnchoTimeInfo_1G(ByRef enchoInfo As ENCHO_INFO_OUT_1G)
        With enchoInfo
            ' This method queries the database through getNinteiKbn, so it can throw on a failed
            ' connection and should run after the dialog has returned OK.
            .selectFlg = True
            .sNinteiKbn = getNinteiKbn()
            .RiyouChecked_Mon = chkRiyou_Mon.Checked
            ' Trim matches the text that chkRiyouTime checked, which also trims before parsing.
            .encho_Mon.RiyouTime_S = txtRiyouTime_Mon_S.Text.Trim
            .encho_Mon.RiyouTime_E = txtRiyouTime_Mon_E.Text.Trim
            .RiyouChecked_Tue = chkRiyou_Tue.Checked
            .encho_Tue.RiyouTime_S = txtRiyouTime_Tue_S.Text.Trim
            .encho_Tue.RiyouTime_E = txtRiyouTime_Tue_E.Text.Trim
            .RiyouChecked_Wed = chkRiyou_Wed.Checked
            .encho_Wed.RiyouTime_S = txtRiyouTime_Wed_S.Text.Trim
            .encho_Wed.RiyouTime_E = txtRiyouTime_Wed_E.Text.Trim
            .RiyouChecked_Thu = chkRiyou_Thu.Checked
            .encho_Thu.RiyouTime_S = txtRiyouTime_Thu_S.Text.Trim
            .encho_Thu.RiyouTime_E = txtRiyouTime_Thu_E.Text.Trim
            .RiyouChecked_Fri = chkRiyou_Fri.Checked
            .encho_Fri.RiyouTime_S = txtRiyouTime_Fri_S.Text.Trim
            .encho_Fri.RiyouTime_E = txtRiyouTime_Fri_E.Text.Trim
            .RiyouChecked_Sat = chkRiyou_Sat.Checked
            .encho_SAT.RiyouTime_S = txtRiyouTime_Sat_S.Text.Trim
            .encho_SAT.RiyouTime_E = txtRiyouTime_Sat_E.Text.Trim
            .RiyouChecked_Sun = chkRiyou_Sun.Checked
            .encho_SUN.RiyouTime_S = txtRiyouTime_Sun_S.Text.Trim
            .encho_SUN.RiyouTime_E = txtRiyouTime_Sun_E.Text.Trim
        End With
    End Sub

    ''' <summary>
    ''' 決定ボタン　利用する曜日の時刻をチェックする
    ''' </summary>
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        ' Each tuple links a day's checkbox with its start and end boxes, and the days are checked
        ' from Monday to Sunday; the first day that fails ends the loop.
        For Each chkTime As Tuple(Of CheckBox, TextBox, TextBox) In {Tuple.Create(chkRiyou_Mon, txtRiyouTime_Mon_S, txtRiyouTime_Mon_E),
                                                                     Tuple.Create(chkRiyou_Tue, txtRiyouTime_Tue_S, txtRiyouTime_Tue_E),
                                                                     Tuple.Create(chkRiyou_Wed, txtRiyouTime_Wed_S, txtRiyouTime_Wed_E),
                                                                     Tuple.Create(chkRiyou_Thu, txtRiyouTime_Thu_S, txtRiyouTime_Thu_E),
                                                                     Tuple.Create(chkRiyou_Fri, txtRiyouTime_Fri_S, txtRiyouTime_Fri_E),
                                                                     Tuple.Create(chkRiyou_Sat, txtRiyouTime_Sat_S, txtRiyouTime_Sat_E),
                                                                     Tuple.Create(chkRiyou_Sun, txtRiyouTime_Sun_S, txtRiyouTime_Sun_E)}
            ' Unchecked days are skipped, so their time boxes may be empty or invalid without
            ' blocking OK.
            If chkTime.Item1.Checked AndAlso Not chkRiyouTime(chkTime.Item2, chkTime.Item3) Then
                ' The checkbox text is put in front of "曜日", so the message names the failing day
                ' by its checkbox caption.
                MessageBox.Show("正しい時刻（開始＜終了）を入力してください。" & chkTime.Item1.Text & "曜日", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Resetting DialogResult to None keeps the modal dialog open so the user can fix
                ' the entry.
                Me.DialogResult = DialogResult.None
                Exit Sub
            End If
        Next
        ' Setting OK closes a modally shown dialog and tells the caller to collect the values.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' 対象児童の認定区分を取得する
    ''' </summary>
    Private Function getNinteiKbn() As String
        ' Using disposes the connection even though Return leaves from inside the block.
        Using cn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand("SELECT NINTEI_KBN FROM M_JIDOUJOHO WHERE SISETSUJIDOU_MASTER_PK = @SISETSUJIDOU_MASTER_PK", cn)
            ' 型はDB側の列から推定させる
            cmd.Parameters.Add(New NpgsqlParameter("SISETSUJIDOU_MASTER_PK", NpgsqlTypes.NpgsqlDbType.Unknown)).Value = enchoInfo_In.sJidouKey
            cn.Open()
            ' ExecuteScalar returns Nothing when no row matches and DBNull for a null column, and
            ' Convert.ToString turns both into an empty string, so Trim never sees a null.
            Return Convert.ToString(cmd.ExecuteScalar()).Trim
        End Using
    End Function

    ''' <summary>
    ''' 利用開始・終了時刻（HH:mm）が正しく、開始＜終了であるか
    ''' </summary>
    Private Function chkRiyouTime(ByVal txtStart As TextBox, ByVal txtEnd As TextBox) As Boolean
        Dim dtStart As Date
        Dim dtEnd As Date
        ' AndAlso stops at the first failure; "HH:mm" needs two-digit hours, so "09:00" parses and
        ' "9:00" does not, and both values fall on the same date, so only the times are compared;
        ' 18:00 to 19:30 passes, while 19:30 to 19:30 or 19:30 to 18:00 fails.
        Return Date.TryParseExact(txtStart.Text.Trim, "HH:mm", Nothing, Globalization.DateTimeStyles.None, dtStart) AndAlso
               Date.TryParseExact(txtEnd.Text.Trim, "HH:mm", Nothing, Globalization.DateTimeStyles.None, dtEnd) AndAlso dtStart < dtEnd
    End Function

End Class
