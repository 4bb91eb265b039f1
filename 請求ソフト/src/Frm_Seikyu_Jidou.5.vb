Imports System.Text
Imports Npgsql

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Saves the child's billing details for the month. The usage times in dgvRiyouZisseki are
    ''' checked in three passes: format, then the facility's opening hours for the weekday, then
    ''' start before end. Next come the Sonota rows, the total and the burden fields. Any failed
    ''' check shows a message and exits before anything is written. After that, Exec runs unless
    ''' pAutoMode is 1, and the writes are bracketed by Data_Koushin_Start and Data_Koushin_End.
    ''' Finally the form stack is popped and the screen it was opened from is shown, as the back
    ''' button does.
    ''' </summary>
    Public Sub btnBaseExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' Both return screens are created here, but only one is shown at the end. Which one
        ' depends on aryFormNm after intFormCnt is decremented.
        Dim frmSK_M As New Frm_Seikyu_Main
        Dim frmJidou As New Frm_Jidou
        Dim strRiyouTime As String = ""
        Dim strRiyouTime1 As String = ""
        Dim strRiyouTime2 As String = ""

        'データが入っていない利用時間と存在する利用時間のコントロール
        For i = 0 To Me.dgvRiyouZisseki.Rows.Count - 1
            ' Pass ii = 1 reads column 6 (start time) and pass ii = 2 reads column 7 (end time).
            ' The error handling therefore differs only in which cell receives focus.
            For ii = 1 To 2
                If ii = 1 Then
                    strRiyouTime = Me.dgvRiyouZisseki.Item(6, i).Value
                Else
                    strRiyouTime = Me.dgvRiyouZisseki.Item(7, i).Value
                End If

                ' Blank cells are not validated here. They are also skipped by the opening-hours
                ' and start/end checks further down.
                If strRiyouTime.Trim <> "" Then
                    ' Colons are counted as the length lost when they are removed. For example,
                    ' "9:5" has length 3 and "95" has length 2, so it has one colon. Text with no
                    ' colon is rejected at once.
                    If strRiyouTime.Length - strRiyouTime.Replace(":", "").Length = 0 Then
                        If ii = 1 Then
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(6, i)
                        Else
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                        End If
                        MessageBox.Show("正しい時刻を入力してください。 " & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    ElseIf strRiyouTime.Length - strRiyouTime.Replace(":", "").Length = 1 Then
                        ' Each side of the single colon is left-padded to two digits, so "9:5"
                        ' becomes "09:05". The padded text is written back into the cell before
                        ' the length test. A time like "123:4" becomes "123:04" (length 6) and is
                        ' rejected below.
                        strRiyouTime = strRiyouTime.Substring(0, strRiyouTime.IndexOf(":")).PadLeft(2, "0"c) + ":" + strRiyouTime.Substring(strRiyouTime.IndexOf(":") + 1).PadLeft(2, "0"c)

                        If ii = 1 Then
                            Me.dgvRiyouZisseki.Item(6, i).Value = strRiyouTime
                        Else
                            Me.dgvRiyouZisseki.Item(7, i).Value = strRiyouTime
                        End If

                        If strRiyouTime.Length <> 5 Then
                            If ii = 1 Then
                                Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(6, i)
                            Else
                                Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                            End If
                            MessageBox.Show("正しい時刻を入力してください。 " & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    ElseIf strRiyouTime.Length - strRiyouTime.Replace(":", "").Length > 1 Then
                        If ii = 1 Then
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(6, i)
                        Else
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                        End If
                        MessageBox.Show("正しい時刻を入力してください。 " & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If


                    ' Hours are accepted from 1 to 24, so "00:30" fails here while "24:00" passes.
                    ' The substrings rely on the five-character "HH:MM" shape ensured above.
                    If CInt(strRiyouTime.Substring(0, 2)) < 1 Then
                        If ii = 1 Then
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(6, i)
                        Else
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                        End If
                        MessageBox.Show("正しい時刻を入力してください。 " & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    ElseIf CInt(strRiyouTime.Substring(0, 2)) > 24 Then
                        If ii = 1 Then
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(6, i)
                        Else
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                        End If
                        MessageBox.Show("正しい時刻を入力してください。 " & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' Minutes must be 00 to 59. For example, "10:60" is rejected even though its
                    ' hour is valid.
                    If CInt(strRiyouTime.Substring(3, 2)) >= 60 Then
                        If ii = 1 Then
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(6, i)
                        Else
                            Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                        End If
                        MessageBox.Show("正しい時刻を入力してください。 " & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                End If
            Next
        Next

        '利用時間のデータチェック（スタートタイム、エンドタイムに対するチェック）
        Dim dtKaisho As String = ""
        Dim dtKaiji As String = ""
        Dim dtKaisho_土 As String = ""
        Dim dtKaiji_土 As String = ""
        Dim dtKaisho_日 As String = ""
        Dim dtKaiji_日 As String = ""
        ' The facility's opening and closing times for weekdays, Saturday and Sunday are read once
        ' from ndrShisetsuData. They are then chosen per day in the loop below.
        dtKaisho = ndrShisetsuData("kaishotime_23_weekday_start_hon").ToString
        dtKaiji = ndrShisetsuData("kaishotime_23_weekday_end_hon").ToString
        dtKaisho_土 = ndrShisetsuData("kaishotime_23_sut_start_hon").ToString
        dtKaiji_土 = ndrShisetsuData("kaishotime_23_sut_end_hon").ToString
        dtKaisho_日 = ndrShisetsuData("kaishotime_23_sun_start_hon").ToString
        dtKaiji_日 = ndrShisetsuData("kaishotime_23_sun_end_hon").ToString

        Dim strStartTime As String = Nothing
        Dim strEndTime As String = Nothing

        ' Assigning Nothing to an Integer gives 0.
        Dim intWeek As Integer = Nothing

        For i = 0 To Me.dgvRiyouZisseki.Rows.Count - 1
            For ii = 6 To 7

                ' Grid row i stands for day i + 1 of the month. strYearMonth is read as four year
                ' characters, a separator at index 4, and the month at indexes 5 and 6. The result
                ' is compared against the FirstDayOfWeek scale, where Sunday is 1, Monday 2,
                ' Friday 6 and Saturday 7.
                intWeek = GetYoubi(Me.strYearMonth.Substring(0, 4) + Me.strYearMonth.Substring(5, 2), i + 1)

                ' A value outside 1–7 matches no branch, so the times from the previous iteration
                ' are kept.
                If intWeek >= FirstDayOfWeek.Monday AndAlso intWeek <= FirstDayOfWeek.Friday Then
                    strStartTime = dtKaisho
                    strEndTime = dtKaiji
                ElseIf intWeek = FirstDayOfWeek.Saturday Then
                    strStartTime = dtKaisho_土
                    strEndTime = dtKaiji_土
                ElseIf intWeek = FirstDayOfWeek.Sunday Then
                    strStartTime = dtKaisho_日
                    strEndTime = dtKaiji_日
                End If

                ' Removing colons turns "HH:MM" into a four-digit number that compares in time
                ' order. For example, if closing is "19:00" (1900), a usage of "18:45" (1845)
                ' passes but "19:15" (1915) fails.
                strStartTime = strStartTime.Replace(":", "")
                strEndTime = strEndTime.Replace(":", "")

                strRiyouTime = Me.dgvRiyouZisseki.Item(ii, i).Value
                strRiyouTime1 = strRiyouTime.Replace(":", "")

                If strRiyouTime1 <> "" Then
                    ' Both ends are inclusive, so a time exactly equal to the opening or closing
                    ' time is accepted. The message rebuilds "HH:MM" from the first two and next
                    ' two digits of the stored times.
                    If CInt(strRiyouTime1) < CInt(strStartTime) Or CInt(strRiyouTime1) > CInt(strEndTime) Then
                        Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(ii, i)
                        MessageBox.Show(strStartTime.Substring(0, 2) + ":" + strStartTime.Substring(2, 2) + "～" + strEndTime.Substring(0, 2) + ":" + strEndTime.Substring(2, 2) + "の間で入力してください。" & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

            Next
        Next

        '利用時間の範囲チェック（開始時間＜利用終了時間）
        For i = 0 To Me.dgvRiyouZisseki.Rows.Count - 1
            ' This check runs only once every cell has passed the format and hours checks above.
            strRiyouTime1 = dgvRiyouZisseki.Item(6, i).Value.Replace(":", "")
            strRiyouTime2 = dgvRiyouZisseki.Item(7, i).Value.Replace(":", "")

            ' In VB a String compared with Nothing is compared as an empty string, so a row is
            ' checked only when both times are filled.
            If strRiyouTime1 <> Nothing And strRiyouTime2 <> Nothing Then
                ' Equal times fail as well: "09:00" to "09:00" gives 900 >= 900. Focus goes to the
                ' end-time cell.
                If CInt(strRiyouTime1) >= CInt(strRiyouTime2) Then
                    Me.dgvRiyouZisseki.CurrentCell = Me.dgvRiyouZisseki.Item(7, i)
                    MessageBox.Show("利用開始時間は利用終了時間より前の時間を入力してください。" & Me.dgvRiyouZisseki.Item(0, i).Value & " 日　" & Me.dgvRiyouZisseki.Item(1, i).Value & "曜日 ", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

        Next

        'ローカル変数に一時保存
        For i = 0 To System.DateTime.DaysInMonth(strYearMonth.Substring(0, 4), strYearMonth.Substring(5, 2)) - 1
            ' setJissekiJikan runs once per calendar day of strYearMonth, with day indexes from 0.
            ' It is given the certification code, which is the last three characters of
            ' txtNinteiKb_Inf, trimmed.
            Me.setJissekiJikan(i, Me.txtNinteiKb_Inf.Text.Substring(Me.txtNinteiKb_Inf.Text.Length - 3).Trim)
        Next

        ' riyouJisseki_Keisan runs only after every day of the month has been passed to
        ' setJissekiJikan.
        riyouJisseki_Keisan(getTextBoxFromCode((txtNinteiKb_Inf)))

        'その他情報
        For i = 0 To Me.dgvSonota.RowCount - 1

            '　不整合チェック
            If (dgvSonota.Item(2, i).Value = "") And (dgvSonota.Item(3, i).Value <> 0) _
                Or (dgvSonota.Item(2, i).Value <> "") And (dgvSonota.Item(3, i).Value = 0) And (dgvSonota.Item(5, i).Value = 0) Then
                ' VB evaluates And before Or. A row is therefore flagged in two cases: column 2 is
                ' empty while column 3 is nonzero, or column 2 is filled while columns 3 and 5 are
                ' both zero. Example: column 2 "x", column 3 0, column 5 500 passes, but with
                ' column 5 at 0 it fails.
                MessageBox.Show("その他情報のデータが不正です。" + vbCrLf + "確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        '※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※
        '請求金額のデータ範囲チェック
        '※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※

        '合計(請求金額)
        If CLng(txtSeikyuGaku.Text) > 999999999 OrElse CLng(txtSeikyuGaku.Text) < -99999999 Then
            ' The total is checked as a Long in the range -99,999,999 to 999,999,999, both ends
            ' inclusive. For example, 1,000,000,000 is refused.
            MessageBox.Show("合計(請求金額)の入力可能金額は-99,999,999円～999,999,999円です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※
        'a.負担額または市基準保育料が0円の場合
        '※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※※
        '市基準保育料が0円かつa.負担額が0円の場合、エラー
        If txtHutanGaku.Enabled = True AndAlso CLng(txtHutanGaku.Text) = Nothing _
            AndAlso CLng(txtHutanGaku_Shi.Text) > Nothing Then
            ' Comparing a Long with Nothing compares it with 0. This branch therefore means
            ' "burden is 0 while the city fee is positive". All three burden checks apply only
            ' while txtHutanGaku is enabled.
            MessageBox.Show("市基準保育料に金額が入力されていますが、" + "a.負担額が0円です。" + vbNewLine + "入力内容を確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtHutanGaku.Focus()
            Exit Sub

            'a.負担額に金額があり市基準保育料が0円の場合
        ElseIf txtHutanGaku.Enabled = True AndAlso CLng(txtHutanGaku.Text) > Nothing _
            AndAlso CLng(txtHutanGaku_Shi.Text) = Nothing Then
            ' This is the reverse case: a positive burden with a city fee of 0. A negative city
            ' fee with a zero burden matches neither branch and falls to the confirmation below.
            MessageBox.Show("a.負担額に金額が入力されていますが、" + "市基準保育料が0円です。" + vbNewLine + "入力内容を確認してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtHutanGaku_Shi.Focus()
            Exit Sub

            'a.負担額と市基準保育料の内容が異なっていた場合、確認メッセージ表示
        ElseIf pAutoMode <> 1 AndAlso txtHutanGaku.Enabled = True AndAlso CLng(txtHutanGaku.Text) <> CLng(txtHutanGaku_Shi.Text) Then

            ' When both are nonzero but differ, the user is asked to confirm. Any answer other
            ' than Yes returns focus to the burden box. In auto mode (pAutoMode = 1) the question
            ' is skipped and the save continues.
            If MessageBox.Show("市基準保育料とa.負担額の内容が異なります。" + vbNewLine + "登録してもよろしいですか？",
                               "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                txtHutanGaku.Focus()
                Exit Sub
            End If
        End If

        ' Each of the three names declared with As New gets its own empty DataSet.
        ' Get_SHISETSU_Info fills dsShisetsu and dsNyusyo.
        Dim ds, dsShisetsu, dsNyusyo As New DataSet

        If Get_SHISETSU_Info(txtTaishouYM1.Text, ndrShisetsuData("SHISETSU_NO").ToString, dsShisetsu, dsNyusyo) = False Then
            MessageBox.Show("施設情報の取得に失敗しました。",
                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim shunin_hoikushi_ksn As String = ndrShisetsuData("SHUNINHOIKUSHISENNIN_KSN").ToString.Trim
        ' Only the first row of the first table of dsNyusyo is consulted.
        Dim ukeire_shunin_hoikushi_ksn As String = dsNyusyo.Tables(0).Rows(0).Item("ukeire_shunin_hoikushi_ksn").ToString.Trim

        ' A save is refused when the facility claims this allowance both from its own data and
        ' from the intake data. Setting DialogResult to None keeps the form from closing when it
        ' was shown as a dialog.
        If shunin_hoikushi_ksn = "1" AndAlso ukeire_shunin_hoikushi_ksn = "1" Then
            MessageBox.Show("公定価格の主任保育士専任加算と、市助成の主任保育士専任加算は、" + vbCrLf +
                               "同時に請求できません。" + vbCrLf +
                               "施設・事業所情報を修正してください。",
                "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If

        ' Exec is skipped in auto mode. Otherwise a False result stops the save before any write
        ' is started.
        If pAutoMode <> 1 AndAlso Exec() = False Then Exit Sub

        ' Every write from here on goes through Data_Koushin. On an exception, the Catch calls
        ' Data_Koushin_Rollback while ncnConn_Koushin is open. Data_Koushin_End is reached only if
        ' no step has exited first.
        Data_Koushin_Start()

        Dim objConnection As New NpgsqlConnection(DBCONNECTION)
        Dim objSqlBuilder As New StringBuilder
        Dim objCmd As New NpgsqlCommand
        Dim objRd As NpgsqlDataReader = Nothing
        Dim dtmNow As DateTime = Now
        '給付額
        Dim intsagakuKyuhu As Integer = 0
        Dim intsagakuJosei As Integer = 0
        Dim intsagakuSonota As Integer = 0
        Dim intsagakuGokei As Integer = 0
        Dim intsagakuKakaku As Integer = 0
        Dim intsagakuF As Integer = 0
        Dim intsagakuSF As Integer = 0


        ' objConnection is used only to read the child master row. The writes use Data_Koushin.
        objSqlBuilder = New StringBuilder()

        objConnection.Open()
        objSqlBuilder.Append("SELECT * ")
        objSqlBuilder.Append("FROM M_JIDOUJOHO ")
        objSqlBuilder.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND ")
        objSqlBuilder.Append("NINTEISHO_NO = @NINTEISHO_NO AND ")
        ' The month is compared as six-digit yyyyMM text. A NULL end date becomes 999812, so a
        ' record with no end matches any later month.
        objSqlBuilder.Append("@TAISHOU_YM BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")
        Dim strJidouTaishouYM As String = Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM")

        Try
            objCmd = New NpgsqlCommand(objSqlBuilder.ToString, objConnection)
            objCmd.Parameters.AddWithValue("SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
            objCmd.Parameters.AddWithValue("NINTEISHO_NO", Me.txtJidouCd_Inf.Text)
            objCmd.Parameters.AddWithValue("TAISHOU_YM", strJidouTaishouYM)
            objRd = objCmd.ExecuteReader(CommandBehavior.Default)

            ' With no master row for the month, the base and header rows are neither deleted nor
            ' rewritten. The code and usage rows after the Try are still replaced.
            If objRd.HasRows = True Then
                objRd.Read()

                Dim ichi As Integer = CInt(txtHutanGaku.Text)
                Dim kyu As Integer = CInt(txtShisetsuHutanGaku.Text)

                Dim hu As Integer = CInt(txtkouteiKakakuSouGaku2.Text)

                Dim intKyuhu2 As Integer = CInt(txtKyuhuGaku.Text)
                Dim intSonota2 As Integer = CInt(txtSonotaSouGaku2.Text)
                Dim intSeikyu2 As Integer = CInt(txtSeikyuGaku.Text)
                Dim intGaitei2 As Integer = CInt(txtJoseiSouGaku2.Text)

                ' Each call asks Sagaku_Set2 for one amount column of T_SEIKYUM_J_M, using the
                ' same facility, month, edition and child. All seven calls run before the header
                ' row for this edition is deleted below.
                intsagakuKyuhu = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "KYUHUGAKU_JIDOU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)
                intsagakuJosei = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "JYOSEIGAKU_JIDOU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)
                intsagakuSonota = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "SONOTAGAKU_JIDOU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)
                intsagakuGokei = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "SEIKYUGOUKEIGAKU_JIDOU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)
                intsagakuKakaku = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "KOUTEIKAKAKU_JIDOU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)
                intsagakuF = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "FUTAN_GAKU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)
                intsagakuSF = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_J_M", "S_FUTAN_GAKU", Me.lblHan.Text, Me.txtJidouCd_Inf.Text)

                ' Each difference is the screen amount minus the value from Sagaku_Set2. For
                ' example, a screen benefit of 50000 and a returned 48000 give 2000.
                Dim intsagakuKyuhu2 As Integer = CInt(Me.txtKyuhuGaku.Text) - intsagakuKyuhu
                Dim intsagakuJosei2 As Integer = CInt(Me.txtJoseiSouGaku2.Text) - intsagakuJosei
                Dim intsagakuSonota2 As Integer = CInt(Me.txtSonotaSouGaku2.Text) - intsagakuSonota
                Dim intsagakuGokei2 As Integer = CInt(Me.txtSeikyuGaku.Text) - intsagakuGokei
                Dim intsagakuKakaku2 As Integer = CInt(Me.txtkouteiKakakuSouGaku2.Text) - intsagakuKakaku
                Dim intsagakuF2 As Integer = CInt(Me.txtHutanGaku.Text) - intsagakuF
                Dim intsagakuSF2 As Integer = CInt(Me.txtShisetsuHutanGaku.Text) - intsagakuSF

                Dim dtmTaishou As Date = CDate(Me.txtTaishouYM1.Text)
                Dim datWork As DateTime
                ' datWork is the first day of the target month. It is the reference day for the
                ' age below.
                datWork = Format(dtmTaishou, "yyyy/MM") & "/01"

                '月齢判別
                Dim YearOld As Integer = Math.Floor(((Integer.Parse(datWork.ToString("yyyyMMdd")) - Integer.Parse(CDate(Me.txtSeinenYMD_Inf.Text).ToString("yyyyMMdd"))) / 10000))

                Dim strJukyouKeitaiKbn As String = ""
                Dim intKaishogaku As Integer = Nothing

                '入所年月日、退所年月日を元に返還コード、入所年月日、退所年月日を取得しセット（1か月請求可）
                Dim strKikanEndDate As String = Me.strShikyuTaishouYM.Substring(0, 4) & "/" & Me.strShikyuTaishouYM.Substring(4, 2) & "/01"
                ' Adding one month and subtracting one day gives the month's last day. For
                ' example, 202402 becomes 20240229.
                strKikanEndDate = Format(DateAdd("d", -1, DateAdd("m", 1, strKikanEndDate)), "yyyyMMdd")

                Dim strNyusyo As String = ""
                Dim strTaisyo As String = ""
                If Me.txtTaishoYMD_Inf.Text <> "" AndAlso
                    CInt(Format(CDate(Me.txtTaishoYMD_Inf.Text), "yyyyMM")) = CInt(Me.strShikyuTaishouYM) AndAlso
                                                      CInt(Format(CDate(Me.txtTaishoYMD_Inf.Text), "yyyyMMdd")) <> CInt(strKikanEndDate) Then
                    ' A leaving date inside the month that is not the last day gives "03". The
                    ' leaving date is kept, and the entry date is kept too if it falls in the same
                    ' month. A leave on the last day falls through to the entry test.
                    strJukyouKeitaiKbn = "03"
                    strTaisyo = CInt(Format(CDate(Me.txtTaishoYMD_Inf.Text), "yyyyMMdd"))
                    If CInt(Format(CDate(Me.txtNyushoYMD_Inf.Text), "yyyyMM")) = CInt(Me.strShikyuTaishouYM) Then
                        strNyusyo = CInt(Format(CDate(Me.txtNyushoYMD_Inf.Text), "yyyyMMdd"))
                    End If
                ElseIf CInt(Format(CDate(Me.txtNyushoYMD_Inf.Text), "yyyyMM")) = CInt(Me.strShikyuTaishouYM) And
                        Format(CDate(Me.txtNyushoYMD_Inf.Text), "dd") <> "01" Then
                    ' "02" is chosen for an entry inside the month on any day but the 1st. Every
                    ' other case, including entry on the 1st, is "01".
                    strJukyouKeitaiKbn = "02"
                    strNyusyo = CInt(Format(CDate(Me.txtNyushoYMD_Inf.Text), "yyyyMMdd"))
                Else
                    strJukyouKeitaiKbn = "01"
                End If

                ' The count is computed from the numeric certification code, the month and the
                ' entry and leaving dates. A date is empty when it does not fall in the month. The
                ' result is stored in the kaishogaku column.
                intKaishogaku = Kaisho_Count(CInt(Me.txtNinteiKb_Inf.Text.Substring(Me.txtNinteiKb_Inf.Text.Length - 3).Trim), 1, Me.strShikyuTaishouYM, strNyusyo, strTaisyo)

                ' The base rows and this edition's header row are deleted and inserted again
                ' rather than updated. This means a resave replaces every column.
                Seikyu_Kihon_Del(Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), CInt(Me.lblHan.Text))
                Seikyu_Kihon_Ins(Format(CDate(Me.txtTaishouYM1.Text), "yyyyMM"), CInt(Me.lblHan.Text), dtmNow)
                objSqlBuilder = New StringBuilder()
                objSqlBuilder.Append("DELETE ")
                objSqlBuilder.Append("FROM T_SEIKYUM_J_M ")
                objSqlBuilder.Append("WHERE SHISETSU_NO = '" & EscapeSqlText(ndrShisetsuData("SHISETSU_NO")) & "' AND ")
                objSqlBuilder.Append("SHIKYUTAISYO_DATE = '" & Me.strShikyuTaishouYM & "' AND ")
                objSqlBuilder.Append("NINTEISHO_NO = '" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "' AND ")
                objSqlBuilder.Append("HAN_NO = " & Me.lblHan.Text)

                ' On a False result the save stops here.
                If Data_Koushin(objSqlBuilder.ToString) = False Then
                    Exit Sub
                End If

                objSqlBuilder = New StringBuilder()
                objSqlBuilder.Append("INSERT INTO  ")
                objSqlBuilder.Append("T_SEIKYUM_J_M VALUES(")
                ' The VALUES list is positional. Its order must match the table's column order
                ' exactly, so adding, removing or reordering a column requires this list to change
                ' in step.
                objSqlBuilder.Append("NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq'),")          ' 0.SEIKYUMEISAI_JIDOU_PK()
                objSqlBuilder.Append("'" & EscapeSqlText(ndrShisetsuData("SHISETSU_NO")) & "',")          ' 1.SHISETSU_NO
                ' The month and the edition are appended without quotes, so they reach the SQL
                ' text as numeric literals.
                objSqlBuilder.Append(Me.strShikyuTaishouYM & ",")                                   ' 2.SHIKYUTAISYO_DATE
                objSqlBuilder.Append(Me.lblHan.Text & ",")                                          ' 3.HAN_NO
                objSqlBuilder.Append("'" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "',")        ' 4.NINTEISHO_NO
                objSqlBuilder.Append("0,")                                                          ' 5.SYORI_KBN
                objSqlBuilder.Append("1,")                                                          ' 6.FURIKAE_TIGN_FLG
                objSqlBuilder.Append("0,")                                                          ' 7.INF_SAKUSEI_KB
                objSqlBuilder.Append("'" & EscapeSqlText(lblSeikyuSbt.Tag) & "',")                                 ' 8.SEIKYU_SBT
                If Me.lblSeikyuYMD.Text = "" Then                                                 ' 9.SEIKYU_YMD
                    objSqlBuilder.Append("NULL,")
                Else

                    objSqlBuilder.Append("'" & CDate(Me.lblSeikyuYMD.Text) & "',")
                End If
                objSqlBuilder.Append("NULL,")                                                       ' 10.seikyutorikomi_naiyo_flg
                objSqlBuilder.Append("NULL,")                                                       ' 11.seikyutorikomi_time
                objSqlBuilder.Append(Me.lblKakuteiFlg.Text & ",")                                   ' 12.SEIKYU_KAKUTEI_FLG
                objSqlBuilder.Append(Me.lblSaishinsei.Text & ",")                                   ' 13.SAISINSEI_KAISU    
                objSqlBuilder.Append("NULL,")                                                       ' 14.SEIKYUPEND_YMD                     
                objSqlBuilder.Append("0,")                                                          ' 15.TYUSYUTU_KBN
                objSqlBuilder.Append("NULL,")                                                       ' 16.CSV_FAIL_YMD
                objSqlBuilder.Append("0,")                                                          ' 17.REZEPT_TORIKOMI_FLG
                objSqlBuilder.Append("NULL,")                                                       ' 18.REZEPT_TORIKOMI_YMD
                objSqlBuilder.Append("NULL,")                                                       ' 19.REZEPT_IRAI_CNT
                objSqlBuilder.Append("NULL,")                                                       ' 20.sime_shori_time
                objSqlBuilder.Append(Module1.NullChk(objRd("JIDOU_HOGOSHANAME").ToString) & ",")     ' 22.JIDOU_HOGOSHA_NAME
                objSqlBuilder.Append(Module1.NullChk(objRd("JIDOU_HOGOSHA_KANA_NAME").ToString) & ",") ' 23.JIDOU_HOGOSHA_KANA_NAME
                objSqlBuilder.Append("'" & Me.txtJidouShimei_Inf.Text.Replace("'", "''") & "',")    ' 24.JIDOU_NAME
                objSqlBuilder.Append("'" & objRd("JIDOU_KANA_NAME").ToString.Replace("'", "''") & "',") ' 25.JIDOU_KANA_NAME
                objSqlBuilder.Append("'" & Format(CDate(Me.txtSeinenYMD_Inf.Text), "yyyy-MM-dd") & "',")
                ' The trailing three characters of txtNenrei_Inf, trimmed, are taken as the grade
                ' code. The same slice is used for NENREI and for the age-band mapping below.
                objSqlBuilder.Append("'" & Me.txtNenrei_Inf.Text.Substring(Me.txtNenrei_Inf.Text.Length - 3).Trim & "',")

                objSqlBuilder.Append("'" & Format(CDate(Me.txtNyushoYMD_Inf.Text), "yyyy-MM-dd") & "',") ' 26.NYUSYO_YMD
                If Me.txtTaishoYMD_Inf.Text.ToString = "" Then                          ' 27.TAISYO_YMD
                    objSqlBuilder.Append("NULL,")
                Else

                    objSqlBuilder.Append("'" & Format(CDate(Me.txtTaishoYMD_Inf.Text), "yyyy-MM-dd") & "',")
                End If

                '28.NINTEIKB
                '「児童年齢」コードが03、かつ「認定区分」コードが3の場合、「児童認定区分」コードは「2」とする。
                '上記を満たさない場合、画面上の認定区分コードを登録します。
                If Me.txtNenrei_Inf.Text.Substring(Me.txtNenrei_Inf.Text.Length - 3).Trim = "03" _
                    AndAlso Me.txtNinteiKb_Inf.Text.Substring(Me.txtNinteiKb_Inf.Text.Length - 3).Trim = "3" Then

                    ' This special case replaces the certification code taken from the screen.
                    objSqlBuilder.Append("2,")
                Else

                    objSqlBuilder.Append(Module1.NullChk(Me.txtNinteiKb_Inf.Text.Substring(Me.txtNinteiKb_Inf.Text.Length - 3).Trim) & ",")
                End If

                objSqlBuilder.Append("'" & EscapeSqlText(objRd("HOIKUHITSUYORYO_KBN")) & "',")      ' 29.HOIKUHITSUYORYO_KBN
                objSqlBuilder.Append(Me.txtNenrei_Inf.Text.Substring(Me.txtNenrei_Inf.Text.Length - 3).Trim & ",") ' 30.NENREI

                objSqlBuilder.Append(YearOld & ",")                                                 ' 31.YEAR_OLD
                ' The string is converted to a Date for the comparison, so the grade mapping
                ' switches for months from April 2025. For example, grade 1 maps to '03' before
                ' that month and to '31' from it. Grades below 0 map to '99', and non-numeric
                ' grades throw into the Catch.
                If dtmTaishou < "2025/04/01" Then
                    Select Case CInt(Me.txtNenrei_Inf.Text.Substring(Me.txtNenrei_Inf.Text.Length - 3).Trim)
                        Case 0
                            objSqlBuilder.Append("'04',")
                        Case 1, 2
                            objSqlBuilder.Append("'03',")
                        Case 3
                            objSqlBuilder.Append("'02',")
                        Case Is >= 4
                            objSqlBuilder.Append("'01',")
                        Case Else
                            objSqlBuilder.Append("'99',")
                    End Select
                Else
                    Select Case CInt(Me.txtNenrei_Inf.Text.Substring(Me.txtNenrei_Inf.Text.Length - 3).Trim)
                        Case 0
                            objSqlBuilder.Append("'40',")
                        Case 1
                            objSqlBuilder.Append("'31',")
                        Case 2
                            objSqlBuilder.Append("'30',")
                        Case 3
                            objSqlBuilder.Append("'02',")
                        Case Is >= 4
                            objSqlBuilder.Append("'01',")
                        Case Else
                            objSqlBuilder.Append("'99',")
                    End Select
                End If

                '保護者個別減免区分　請求作成時の保護者個別減免区分を自動でセット。
                '保護者個別減免区分で返還の場合は、請求作成時の保護者個別減免区分をセット、
                '免除の場合は”0”をセット

                If objRd("HOSOKUTEKIYOU_START").ToString = "" Then
                    ' When the master has no start month, the screen's code is used. When there is
                    ' a start month, the screen code is used only if that start is strictly before
                    ' the billing month and the end is empty or strictly after it; otherwise '0'
                    ' is written. Example: start 202404, month 202405, end 202405 gives '0'.
                    objSqlBuilder.Append(Module1.NullChk(Me.txtHosokuKyuhu_Inf.Text.Substring(Me.txtHosokuKyuhu_Inf.Text.Length - 3).Trim) & ",")
                ElseIf objRd("HOSOKUTEKIYOU_START").ToString < Me.strShikyuTaishouYM Then
                    If objRd("HOSOKUTEKIYOU_END").ToString = "" OrElse objRd("HOSOKUTEKIYOU_END").ToString > Me.strShikyuTaishouYM Then
                        objSqlBuilder.Append(Module1.NullChk(Me.txtHosokuKyuhu_Inf.Text.Substring(Me.txtHosokuKyuhu_Inf.Text.Length - 3).Trim) & ",")
                    Else
                        objSqlBuilder.Append("'0',")
                    End If
                Else
                    objSqlBuilder.Append("'0',")
                End If
                objSqlBuilder.Append("NULL,")
                objSqlBuilder.Append("NULL,")
                objSqlBuilder.Append(Module1.NullChk(Me.txtHutanKb_Inf.Text.Substring(Me.txtHutanKb_Inf.Text.Length - 3).Trim) & ",") ' HUTAN_KBN
                objSqlBuilder.Append("'" & EscapeSqlText(objRd("FUTAN_KBN_KUNI")) & "',")       ' FUTAN_KBN_KUNI
                objSqlBuilder.Append(objRd("RIYOUSHAFUTANGAKU").ToString & ",")        ' RIYOUSHAFUTANGAKU
                ' Each amount passes through CInt, so text that is not an integer raises an
                ' exception. The Catch then rolls back the writes already made.
                objSqlBuilder.Append(CInt(Me.txtHutanGaku_Inf.Text) & ",")
                objSqlBuilder.Append(CInt(Me.txtHutanGaku.Text) & ",")             ' HUTAN_GAKU
                objSqlBuilder.Append(CInt(Me.txtHutanGaku_Shi.Text) & ",")         ' S_HUTAN_GAKU
                objSqlBuilder.Append(CInt(Me.txtShisetsuHutanGaku.Text) & ",")
                objSqlBuilder.Append(CInt(Me.txtkouteiKakakuSouGaku2.Text) & ",")      ' KOUTEIKAKAKU
                objSqlBuilder.Append(CInt(Me.txtKyuhuGaku.Text) & ",")             ' KYUHUGAKU
                objSqlBuilder.Append("0,")                                                ' fukugouKyuhugaku
                objSqlBuilder.Append("0,")                                                ' fukugouJyoseigaku
                objSqlBuilder.Append(CInt(Me.txtJoseiSouGaku2.Text) & ",")         ' JYOSEIGAKU
                objSqlBuilder.Append(CInt(Me.txtSonotaSouGaku2.Text) & ",")        ' SONOTAGAKU
                objSqlBuilder.Append(CInt(Me.txtSeikyuGaku.Text) & ",")            ' SEIKYUGOUKEIGAKU
                objSqlBuilder.Append(CInt(Me.txtJoseiSouGaku2.Text) & ",")
                ' The seven values from Sagaku_Set2 follow first, then the seven screen
                ' differences, both in the same column order.
                objSqlBuilder.Append(intsagakuKyuhu & ",")
                objSqlBuilder.Append(intsagakuJosei & ",")
                objSqlBuilder.Append(intsagakuSonota & ",")
                objSqlBuilder.Append(intsagakuGokei & ",")
                objSqlBuilder.Append(intsagakuKakaku & ",")
                objSqlBuilder.Append(intsagakuF & ",")
                objSqlBuilder.Append(intsagakuSF & ",")
                objSqlBuilder.Append(intsagakuKyuhu2 & ",")
                objSqlBuilder.Append(intsagakuJosei2 & ",")
                objSqlBuilder.Append(intsagakuSonota2 & ",")
                objSqlBuilder.Append(intsagakuGokei2 & ",")
                objSqlBuilder.Append(intsagakuKakaku2 & ",")
                objSqlBuilder.Append(intsagakuF2 & ",")
                objSqlBuilder.Append(intsagakuSF2 & ",")

                objSqlBuilder.Append("'" & EscapeSqlText(ndrShisetsuData("AZUKARI_KBN")) & "',")            ' AZUKARI_KBN
                objSqlBuilder.Append("NULL,")                                             ' AZUKARIKIKAN_KBN
                objSqlBuilder.Append("0,")
                objSqlBuilder.Append("'" & EscapeSqlText(ndrShisetsuData("BUNEN_KBN")) & "',")       ' BUNEN_KBN
                objSqlBuilder.Append("'" & EscapeSqlText(objRd("JUGYOUINWAKJIOU_FLG")) & "',")
                objSqlBuilder.Append("'" & EscapeSqlText(objRd("SHOGAIJI_KBN")) & "',")
                objSqlBuilder.Append("'" & EscapeSqlText(strKouteiKakakuSbt) & "',")                                     ' KOUTEIKAKAKU_SBT
                objSqlBuilder.Append("'" & EscapeSqlText(objRd("TOKUREI_GAITOU_JIYU")) & "',")
                objSqlBuilder.Append("'" & strJukyouKeitaiKbn & "',")                                     ' zaiseki_kbn
                objSqlBuilder.Append(intKaishogaku & ",")                                  ' kaishogaku
                objSqlBuilder.Append("NULL,")                                             ' NYU_TAI_YMD
                ' One timestamp, dtmNow, fills both time columns here. The same value is passed to
                ' every detail insert, so all rows of one save share it.
                objSqlBuilder.Append("'" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")               ' INSERT_TIME
                objSqlBuilder.Append("'" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")               ' UPDATE_TIME

                objSqlBuilder.Append("'" & EscapeSqlText(strUser_Id) & "',")                                     ' INSERT_USER_ID
                objSqlBuilder.Append("'" & EscapeSqlText(strUser_Name) & "',")                                   ' INSERT_USER_NAME
                objSqlBuilder.Append("'" & EscapeSqlText(strUser_Id) & "',")                                     ' UPDATE_USER_ID
                objSqlBuilder.Append("'" & EscapeSqlText(strUser_Name) & "',")                                   ' UPDATE_USER_NAME
                objSqlBuilder.Append("'" & EscapeSqlText(strMasterVer) & "',")                               ' VERSION
                objSqlBuilder.Append("'" & EscapeSqlText(strSeikyuVer) & "',")                           ' S_VERSION
                objSqlBuilder.Append("'" & EscapeSqlText(objRd("SHIGAIJIDOU_FLG")) & "',")   ' SHIGAIJIDOU_FLG

                '特例減免:複数指定用
                If Me.txtTokureiHAndF_FLG.Text <> "" AndAlso CDbl(Me.txtTokureiHAndF_FLG.Text) > 0 Then
                    objSqlBuilder.Append(" '1',")
                Else
                    objSqlBuilder.Append("0,")
                End If

                If Me.txtTokureiHAndF_FLG.Text <> "" AndAlso CDbl(Me.txtTokureiHAndF_FLG.Text) > 1 Then
                    objSqlBuilder.Append(" '" & EscapeSqlText(txtTokureiHAndF_FLG.Text) & "',")
                Else
                    objSqlBuilder.Append("0,")
                End If
                If Me.txtTokureiHAndF_FLG.Text <> "" AndAlso CDbl(Me.txtTokureiHAndF_FLG.Text) > 0 Then
                    objSqlBuilder.Append(" '" & txtTokureiHAndF_Shiharai.Text.Replace("'", "''") & "',")
                Else
                    objSqlBuilder.Append("0,")
                End If
                objSqlBuilder.Append("NULL") ' ja_tokurei_code_sb
                objSqlBuilder.Append(")")

                If Data_Koushin(objSqlBuilder.ToString) = False Then
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Any exception in the read or the header writes ends the save after logging. The
            ' update connection is rolled back only if it is still open.
            MessageBox.Show("エラーが発生しました。" & vbCrLf &
                    ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            '請求基本・請求明細（児童）の削除・登録に失敗したら明細は書かずに取り消す（Data_Koushin で取り消し済みならそのまま）
            If ncnConn_Koushin.State = ConnectionState.Open Then Data_Koushin_Rollback()
            Exit Sub
        Finally
            ' The Finally closes only the read connection opened above. The update connection is
            ' left to the Data_Koushin helpers.
            objCmd.Dispose()
            If Not objRd Is Nothing Then
                objRd.Close()
            End If
            objConnection.Close()

        End Try

        ' The code rows and usage rows for this edition are cleared before the grids are inserted
        ' again. This prevents stale rows from surviving a resave.
        objSqlBuilder = New StringBuilder()
        objSqlBuilder.Append("DELETE ")
        objSqlBuilder.Append("FROM T_SEIKYUM_JS_CODE ")
        objSqlBuilder.Append("WHERE SHISETSU_NO = '" & EscapeSqlText(ndrShisetsuData("SHISETSU_NO")) & "' AND ")
        objSqlBuilder.Append("SHIKYUTAISYO_DATE = '" & Me.strShikyuTaishouYM & "' AND ")
        objSqlBuilder.Append("NINTEISHO_NO = '" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "' AND ")
        objSqlBuilder.Append("HAN_NO = " & Me.lblHan.Text)

        If Data_Koushin(objSqlBuilder.ToString) = False Then
            Exit Sub
        End If

        objSqlBuilder = New StringBuilder()
        objSqlBuilder.Append("DELETE ")
        objSqlBuilder.Append("FROM T_SEIKYUM_J_RIYOJ ")
        objSqlBuilder.Append("WHERE SHISETSU_NO = '" & EscapeSqlText(ndrShisetsuData("SHISETSU_NO")) & "' AND ")
        objSqlBuilder.Append("SHIKYUTAISYO_DATE = '" & Me.strShikyuTaishouYM & "' AND ")
        objSqlBuilder.Append("NINTEISHO_NO = '" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "' AND ")
        objSqlBuilder.Append("HAN_NO = " & Me.lblHan.Text)

        If Data_Koushin(objSqlBuilder.ToString) = False Then
            Exit Sub
        End If

        '★★T_SEIKYUM_JS_CODE
        blnMeisaiInsErr = False
        ' The flag cleared just before this is examined only after all four grid inserts have run.
        If Me.dgvKouteiKakaku.RowCount > 0 Then
            For i = 0 To Me.dgvKouteiKakaku.RowCount - 1
                ' A row whose columns 2 and 3 both read "0" is not stored.
                If Me.dgvKouteiKakaku.Item(2, i).Value = "0" And Me.dgvKouteiKakaku.Item(3, i).Value = "0" Then
                    Continue For
                End If
                Call Koutei_Jidou_Insert(i, dtmNow)
            Next
        End If

        If Me.dgvJosei.RowCount > 0 Then
            For i = 0 To Me.dgvJosei.RowCount - 1
                If Me.dgvJosei.Item(2, i).Value = "0" And Me.dgvJosei.Item(3, i).Value = "0" Then
                    Continue For
                End If
                Call Josei_Jidou_Insert(i, dtmNow)
            Next
        End If

        ' The last row of dgvSonota is never stored, and neither is any row with an empty code in
        ' column 0. A grid holding one row stores nothing.
        If Me.dgvSonota.RowCount > 1 Then
            For i = 0 To Me.dgvSonota.RowCount - 2
                If dgvSonota.Item(0, i).Value <> "" Then
                    Call Sonota_Jidou_Insert(i, dtmNow)
                End If
            Next
        End If

        If Me.dgvRiyouZisseki.RowCount > 0 Then
            ' Riyou_Jidou_Insert is called once for the whole usage grid, not once per row.
            Call Riyou_Jidou_Insert(dtmNow)
        End If
        If blnMeisaiInsErr Then
            Exit Sub
        End If

        LogClass.OutDebugLog(strUser_Id & " 【請求明細（児童）登録】　", "")

        If pAutoMode <> 1 Then
            MessageBox.Show("登録が完了しました。" & vbCrLf & vbCrLf _
                            & "【登録データ】" & vbCrLf _
                            & "対象年月：" & txtTaishouYM1.Text & vbCrLf _
                            & "版　　　：" & Me.lblHan.Text & "版", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Edition 0 skips the check for later editions entirely.
        If Me.lblHan.Text <> 0 Then
            objSqlBuilder = New StringBuilder()
            objSqlBuilder.Append("SELECT COUNT(*) ")
            objSqlBuilder.Append("FROM T_SEIKYUM_J_M ")
            objSqlBuilder.Append("WHERE SHISETSU_NO = '" & EscapeSqlText(ndrShisetsuData("SHISETSU_NO")) & "' AND ")
            objSqlBuilder.Append("SHIKYUTAISYO_DATE = '" & Me.strShikyuTaishouYM & "' AND ")
            objSqlBuilder.Append("NINTEISHO_NO = '" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "' AND ")
            objSqlBuilder.Append("HAN_NO > " & Me.lblHan.Text & " AND ")
            objSqlBuilder.Append("HAN_NO <> 0")

            ' If any later nonzero edition exists, every edition numbered above this one is marked
            ' DISABLED_FLG = '1' and the user is told to resave them. Example: saving edition 2
            ' while 3 and 4 exist disables both 3 and 4.
            If DataCount(objSqlBuilder.ToString) > 0 Then
                objSqlBuilder = New StringBuilder()
                objSqlBuilder.Append("UPDATE ")
                objSqlBuilder.Append("T_SEIKYUM_J_M SET ")
                objSqlBuilder.Append("DISABLED_FLG = '1',")
                objSqlBuilder.Append("UPDATE_TIME = '" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                objSqlBuilder.Append("UPDATE_USER_ID = '" & EscapeSqlText(strUser_Id) & "',")
                objSqlBuilder.Append("UPDATE_USER_NAME = '" & EscapeSqlText(strUser_Name) & "',")
                objSqlBuilder.Append("VERSION = '" & EscapeSqlText(strMasterVer) & "',")
                objSqlBuilder.Append("S_VERSION = '" & EscapeSqlText(strSeikyuVer) & "' ")
                objSqlBuilder.Append("WHERE SHISETSU_NO = '" & EscapeSqlText(ndrShisetsuData("SHISETSU_NO")) & "' AND ")
                objSqlBuilder.Append("SHIKYUTAISYO_DATE = '" & Me.strShikyuTaishouYM & "' AND ")
                objSqlBuilder.Append("NINTEISHO_NO = '" & Me.txtJidouCd_Inf.Text.Replace("'", "''") & "' AND ")
                objSqlBuilder.Append("HAN_NO > " & Me.lblHan.Text)

                If Data_Koushin(objSqlBuilder.ToString) = False Then
                    Exit Sub
                End If

                MessageBox.Show("現在更新されたデータは過去版です。" & vbCrLf &
                                "現在の版より新しい版全てのデータの再更新を行ってください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' This is reached only after every write and the disable step above have succeeded.
        Data_Koushin_End()

        ' seikyuJidouNinteiNo is cleared only when this screen was opened for new registration.
        ' The check must come before intFormCnt is decremented.
        If aryFormNm(intFormCnt) = "請求（児童明細）情報新規登録" Then
            seikyuJidouNinteiNo = ""
        End If
        intFormCnt -= 1

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        If (aryFormNm(intFormCnt) = "請求情報新規登録") Or aryFormNm(intFormCnt) = "請求情報修正" Then
            frmSK_M.txtTaishouYM.Text = txtTaishouYM1.Text
            frmSK_M.txtHan.Text = lblHan.Tag
            frmSK_M.txtSeikyuYMD.Text = lblSeikyuYMD.Text
            frmSK_M.txtSeikyuSbt.Text = lblSeikyuSbt.Text
            frmSK_M.txtSeikyuSbt.Tag = lblSeikyuSbt.Tag

            ' In auto mode the billing screen is prepared but not shown. The child list branch
            ' below is shown in either mode.
            If pAutoMode <> 1 Then frmSK_M.Show()
        Else
            frmJidou.dtpKaishiYM.Value = lblKaishiYM.Text
            frmJidou.dtpSyuryoYM.Value = lblSyuryoYM.Text
            frmJidou.txtJidouCd.Text = lblJidouCd.Text
            frmJidou.lblJidouCd_Kensaku.Text = txtJidouCd_Inf.Text
            frmJidou.txtJidouShiNm.Text = JidouShiNm.Text
            frmJidou.txtJidouMeiNm.Text = JidouMeiNm.Text
            frmJidou.cmbNenrei.Tag = lblNenrei.Text
            frmJidou.Show()
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string, so database fields can be
    ''' passed directly. Doubling each quote keeps the value inside its SQL literal; for example,
    ''' "O'Neil" becomes "O''Neil".
    ''' </summary>
    Private Shared Function EscapeSqlText(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class
