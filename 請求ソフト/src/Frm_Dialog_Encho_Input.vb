'************************/
'* 処理概要　　：延長保育時間入力ダイアログ（2号・3号認定）
'************************/
Imports Npgsql

Partial Public Class Frm_Dialog_Encho_Input

    ''' <summary>利用時間（開始・終了）</summary>
    Public Structure RIYOU_TIME
        ''' <summary>
        ''' These are raw text times, checked only when the matching days are checked.
        ''' </summary>
        Public RiyouTime_S As String
        Public RiyouTime_E As String
    End Structure

    ''' <summary>ダイアログの入力結果</summary>
    Public Structure ENCHO_INFO_OUT
        ''' <summary>
        ''' selectFlg is set to True only in setEnchoTimeInfo, so the caller can tell whether the
        ''' values came from the dialog.
        ''' </summary>
        Public selectFlg As Boolean
        Public sNinteiKbn As String
        Public RiyouChecked_Mon As Boolean
        Public RiyouChecked_Tue As Boolean
        Public RiyouChecked_Wed As Boolean
        Public RiyouChecked_Thu As Boolean
        Public RiyouChecked_Fri As Boolean
        Public RiyouChecked_Sat As Boolean
        Public RiyouChecked_Sun As Boolean
        ''' <summary>
        ''' encho_Day is one time range shared by Monday to Friday, while Saturday and Sunday each
        ''' have their own.
        ''' </summary>
        Public encho_Day As RIYOU_TIME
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
    ''' getNinteiKbn reads sJidouKey from here, so it must be set before setEnchoTimeInfo runs.
    ''' </summary>
    Public enchoInfo_In As ENCHO_INFO_IN

    ''' <summary>
    ''' 画面名をフォーム一覧にセットしてから表示する（閉じる時に基底クラスで戻す）
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The counter goes up before the screen name is stored in the next free slot of aryFormNm.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "延長保育時間入力"
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' 前回の入力内容を画面にセットする
    ''' </summary>
    Public Sub initEnchoTimeInfo(ByVal enchoInfo As ENCHO_INFO_OUT)
        With enchoInfo
            ' The seven checkboxes are restored apart from the times, because the five weekdays
            ' share one pair of time boxes.
            chkRiyou_Mon.Checked = .RiyouChecked_Mon
            chkRiyou_Tue.Checked = .RiyouChecked_Tue
            chkRiyou_Wed.Checked = .RiyouChecked_Wed
            chkRiyou_Thu.Checked = .RiyouChecked_Thu
            chkRiyou_Fri.Checked = .RiyouChecked_Fri
            chkRiyou_Sat.Checked = .RiyouChecked_Sat
            chkRiyou_Sun.Checked = .RiyouChecked_Sun
            txtRiyouTime_Day_S.Text = .encho_Day.RiyouTime_S
            txtRiyouTime_Day_E.Text = .encho_Day.RiyouTime_E
            txtRiyouTime_Sat_S.Text = .encho_SAT.RiyouTime_S
            txtRiyouTime_Sat_E.Text = .encho_SAT.RiyouTime_E
            txtRiyouTime_Sun_S.Text = .encho_SUN.RiyouTime_S
            txtRiyouTime_Sun_E.Text = .encho_SUN.RiyouTime_E
        End With
    End Sub

    ''' <summary>
    ''' 入力内容を呼び出し元へ返す
    ''' </summary>
    Public Sub setEnchoTimeInfo(ByRef enchoInfo As ENCHO_INFO_OUT)
        With enchoInfo
            .selectFlg = True
            ' This query runs each time the method is called, so a database failure surfaces here.
            .sNinteiKbn = getNinteiKbn()
            .RiyouChecked_Mon = chkRiyou_Mon.Checked
            .RiyouChecked_Tue = chkRiyou_Tue.Checked
            .RiyouChecked_Wed = chkRiyou_Wed.Checked
            .RiyouChecked_Thu = chkRiyou_Thu.Checked
            .RiyouChecked_Fri = chkRiyou_Fri.Checked
            .RiyouChecked_Sat = chkRiyou_Sat.Checked
            .RiyouChecked_Sun = chkRiyou_Sun.Checked
            ' The weekday pair is returned even when no weekday is checked, so the caller should
            ' look at the flags.
            .encho_Day.RiyouTime_S = txtRiyouTime_Day_S.Text.Trim
            .encho_Day.RiyouTime_E = txtRiyouTime_Day_E.Text.Trim
            .encho_SAT.RiyouTime_S = txtRiyouTime_Sat_S.Text.Trim
            .encho_SAT.RiyouTime_E = txtRiyouTime_Sat_E.Text.Trim
            .encho_SUN.RiyouTime_S = txtRiyouTime_Sun_S.Text.Trim
            .encho_SUN.RiyouTime_E = txtRiyouTime_Sun_E.Text.Trim
        End With
    End Sub

    ''' <summary>
    ''' 決定ボタン　利用する曜日の時刻をチェックする
    ''' </summary>
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        ' The shared weekday pair is checked once if any weekday is ticked, and Saturday and
        ' Sunday only when ticked; for example, only Wednesday ticked with 18:00 to 17:00 fails,
        ' while all weekdays unticked skips that pair entirely.
        If ((chkRiyou_Mon.Checked OrElse chkRiyou_Tue.Checked OrElse chkRiyou_Wed.Checked OrElse chkRiyou_Thu.Checked OrElse chkRiyou_Fri.Checked) AndAlso Not chkRiyouTime(txtRiyouTime_Day_S, txtRiyouTime_Day_E)) OrElse
           (chkRiyou_Sat.Checked AndAlso Not chkRiyouTime(txtRiyouTime_Sat_S, txtRiyouTime_Sat_E)) OrElse
           (chkRiyou_Sun.Checked AndAlso Not chkRiyouTime(txtRiyouTime_Sun_S, txtRiyouTime_Sun_E)) Then
            ' The message does not say which pair failed, so the user has to check all ticked
            ' ranges.
            MessageBox.Show("正しい時刻（開始＜終了）を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Resetting DialogResult to None keeps the modal dialog open for correction.
            Me.DialogResult = DialogResult.None
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' 対象児童の認定区分を取得する
    ''' </summary>
    Private Function getNinteiKbn() As String
        Using cn As New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand("SELECT NINTEI_KBN FROM M_JIDOUJOHO WHERE SISETSUJIDOU_MASTER_PK = @SISETSUJIDOU_MASTER_PK", cn)
            ' 型はDB側の列から推定させる
            cmd.Parameters.Add(New NpgsqlParameter("SISETSUJIDOU_MASTER_PK", NpgsqlTypes.NpgsqlDbType.Unknown)).Value = enchoInfo_In.sJidouKey
            cn.Open()
            ' An empty string comes back when no child matches or the column is null, because
            ' Convert.ToString maps Nothing and DBNull to "".
            Return Convert.ToString(cmd.ExecuteScalar()).Trim
        End Using
    End Function

    ''' <summary>
    ''' 利用開始・終了時刻（HH:mm）が正しく、開始＜終了であるか
    ''' </summary>
    Private Function chkRiyouTime(ByVal txtStart As TextBox, ByVal txtEnd As TextBox) As Boolean
        Dim dtStart As Date
        Dim dtEnd As Date
        ' Two-digit hours are required, for example "07:30"; an end time equal to the start time
        ' fails because the comparison is strict.
        Return Date.TryParseExact(txtStart.Text.Trim, "HH:mm", Nothing, Globalization.DateTimeStyles.None, dtStart) AndAlso
               Date.TryParseExact(txtEnd.Text.Trim, "HH:mm", Nothing, Globalization.DateTimeStyles.None, dtEnd) AndAlso dtStart < dtEnd
    End Function

End Class
