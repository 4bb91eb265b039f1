' Checks and clears time entries on the usage-record grid, and decides from facility data whether
' one display case applies. The CellValidating handler is skipped entirely while intValivatingFlg
' is 1. It shares strTime, strOldTime and pEditFlg with the rest of the partial class. A typed
' time is normalized to hh:mm, then checked against the clock, the facility's opening hours for
' that row's day of the week, and the other time in the same row. Any failure cancels the edit,
' selects the text and sets strTime back to the cell's previous value.
Imports Npgsql
Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    '施設タイプ

    '列番号

    '年齢コード要定数

    Private Sub dgvRiyouZisseki_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvRiyouZisseki.CellValidating
        ' These hold the row's start and end times as hhmm digits with no colon, so they can be
        ' compared as integers.
        Dim lsZissekiTime As String = Nothing
        Dim lsAzukariTime As String = Nothing

        Dim dgv1 As DataGridView = CType(sender, DataGridView)
        ' While intValivatingFlg is 1 no check runs, and pEditFlg keeps whatever value it already
        ' had.
        If intValivatingFlg = 1 Then
            Exit Sub
        End If
        strTime = Nothing
        strOldTime = Nothing

        ' pEditFlg stays 1 after any rejected entry, after a blank entry over a blank cell, and
        ' when the cell is not in edit. It goes back to 0 only when a time is cleared or every check
        ' passes.
        pEditFlg = 1
        ' strOldTime is the value already in the cell and strTime is the text being typed; every
        ' rejection sets strTime back to strOldTime.
        strOldTime = CStr(dgvRiyouZisseki(e.ColumnIndex, e.RowIndex).Value)
        strTime = e.FormattedValue.ToString
        ' A blank entry over a blank cell needs no checks. A blank over a filled cell becomes
        ' exactly "", so whitespace-only input counts as clearing the time.
        If strTime.Trim = "" Then
            If strOldTime = "" Then
                Exit Sub
            Else
                strTime = ""
            End If

        End If

        ' Checks run only while the cell is being edited, and only columns 6 and 7 are validated;
        ' an edit in any other column falls through to the reset of pEditFlg below.
        If dgv1.IsCurrentCellInEditMode Then
            Select Case dgvRiyouZisseki.CurrentCellAddress.X
                Case 6, 7
                    ' Clearing a time is accepted without any range or order check; pEditFlg drops
                    ' to 0 only when the old value differed.
                    If strTime.Trim = "" Then
                        If strTime.Trim <> strOldTime.Trim Then
                            pEditFlg = 0
                        End If
                        Exit Sub
                    Else
                        ' Subtracting the colon-free length from the full length gives the number
                        ' of colons, which chooses the parsing branch.
                        Select Case strTime.Length - strTime.Replace(":", "").Length
                            Case 0
                                ' Without a colon, three or four characters are read as hmm or
                                ' hhmm: "930" pads to "0930" and becomes "09:30". One or two
                                ' characters, or five or more, are rejected.
                                If strTime.Length <= 2 Then
                                    MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    e.Cancel = True
                                    CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                    strTime = strOldTime
                                    Exit Sub
                                ElseIf strTime.Length <= 4 Then
                                    strTime = strTime.PadLeft(4, "0")
                                    strTime = strTime.Substring(0, 2) & ":" & strTime.Substring(2, 2)
                                Else
                                    MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    e.Cancel = True
                                    CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                    strTime = strOldTime
                                    Exit Sub
                                End If

                            Case 1
                                ' With one colon, each side is zero-padded to two characters, so
                                ' "9:5" becomes "09:05". A side longer than two fails the length-5
                                ' test, as in "123:4", which becomes "123:04".
                                strTime = strTime.Substring(0, strTime.IndexOf(":")).PadLeft(2, "0") & ":" & strTime.Substring(strTime.IndexOf(":") + 1).PadLeft(2, "0")
                                If strTime.Length <> 5 Then
                                    MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    e.Cancel = True
                                    CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                    strTime = strOldTime
                                    Exit Sub
                                End If

                            Case Is > 1
                                MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                e.Cancel = True
                                CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                strTime = strOldTime
                                Exit Sub
                        End Select

                        ' Positions 0–1 and 3–4 must be numeric before CInt is applied to them
                        ' below.
                        If Not IsNumeric(strTime.Substring(0, 2)) OrElse Not IsNumeric(strTime.Substring(3, 2)) Then
                            MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                            strTime = strOldTime
                            Exit Sub
                        End If

                        ' Only hours 1 to 24 and minutes 0 to 59 get through, so "24:30" passes
                        ' these checks while "00:30" is rejected.
                        If CInt(strTime.Substring(0, 2)) < 1 Then
                            MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                            strTime = strOldTime
                            Exit Sub
                        End If

                        If CInt(strTime.Substring(0, 2)) > 24 Then
                            MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                            strTime = strOldTime
                            Exit Sub
                        End If

                        If CInt(strTime.Substring(3, 2)) >= 60 Then

                            MessageBox.Show("正しい時刻を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                            strTime = strOldTime
                            Exit Sub
                        End If

                        '時刻に範囲チェックをする
                        Dim lsSutstartJikanKim As String = ""
                        Dim lsSutendJikanKim As String = ""
                        Dim lsHolstartJikanKim As String = ""
                        Dim lsHolendJikanKim As String = ""

                        Dim lsSunstartJikanKim As String = ""
                        Dim lsSunendJikanKim As String = ""

                        ' The facility row supplies the opening and closing times for weekdays,
                        ' Saturday and Sunday as text.
                        lsSutstartJikanKim = ndrShisetsuData("kaishotime_23_weekday_start_hon").ToString '平日開始時間
                        lsSutendJikanKim = ndrShisetsuData("kaishotime_23_weekday_end_hon").ToString  '平日終了時間
                        lsHolstartJikanKim = ndrShisetsuData("kaishotime_23_sut_start_hon").ToString '土曜開始時間
                        lsHolendJikanKim = ndrShisetsuData("kaishotime_23_sut_end_hon").ToString '土曜終了時間
                        lsSunstartJikanKim = ndrShisetsuData("kaishotime_23_sun_start_hon").ToString '日曜開始時間
                        lsSunendJikanKim = ndrShisetsuData("kaishotime_23_sun_end_hon").ToString '日曜終了時間

                        '曜日ごとの開始終了時間
                        Dim lsStartjikan As String = Nothing
                        Dim lsEndJikan As String = Nothing
                        '曜日 1：日曜日 2～6：平日 7：土曜日
                        Dim youbi As Integer
                        ' The row index is taken as the day of the month, with row 0 as day 1.
                        ' strYearMonth is expected to hold four year digits, one separator
                        ' character and two month digits.
                        youbi = GetYoubi(strYearMonth.Substring(0, 4) & strYearMonth.Substring(5, 2), e.RowIndex + 1)
                        If youbi >= 2 And youbi <= 6 Then
                            lsStartjikan = lsSutstartJikanKim
                            lsEndJikan = lsSutendJikanKim
                        ElseIf youbi = 7 Then
                            lsStartjikan = lsHolstartJikanKim
                            lsEndJikan = lsHolendJikanKim
                        ElseIf youbi = 1 Then
                            lsStartjikan = lsSunstartJikanKim
                            lsEndJikan = lsSunendJikanKim
                        End If
                        ' Colons are stripped so that times compare as hhmm integers. For example,
                        ' an opening time of "08:30" becomes 830, and an input of "07:45" (745) is
                        ' rejected. The message rebuilds hh:mm from the first four digits.
                        lsStartjikan = lsStartjikan.Replace(":", "")
                        lsEndJikan = lsEndJikan.Replace(":", "")
                        If dgvRiyouZisseki.CurrentCellAddress.X = 6 OrElse dgvRiyouZisseki.CurrentCellAddress.X = 7 Then
                            lsZissekiTime = strTime.Replace(":", "")
                            If lsZissekiTime <> "" Then
                                If (CInt(lsZissekiTime) < CInt(lsStartjikan) Or CInt(lsZissekiTime) > CInt(lsEndJikan)) Then
                                    MessageBox.Show(lsStartjikan.Substring(0, 2) & ":" & lsStartjikan.Substring(2, 2) & "～" & lsEndJikan.Substring(0, 2) & ":" & lsEndJikan.Substring(2, 2) & "の間で入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    e.Cancel = True
                                    '  5.16 MOD START
                                    CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                    strTime = strOldTime
                                    Return
                                End If
                            End If
                        End If
                        'ここから新しい必須チェックを追加（３４４）
                        If dgvRiyouZisseki.CurrentCellAddress.X = 6 Then
                            lsZissekiTime = strTime.Replace(":", "")
                            lsAzukariTime = dgvRiyouZisseki(7, e.RowIndex).Value.Replace(":", "")
                        End If

                        If dgvRiyouZisseki.CurrentCellAddress.X = 7 Then
                            lsZissekiTime = dgvRiyouZisseki(6, e.RowIndex).Value.Replace(":", "")
                            lsAzukariTime = strTime.Replace(":", "")
                        End If
                        ' In VB, comparing a String with Nothing treats "" as Nothing, so the
                        ' order check is skipped while the other time is still empty.
                        If lsZissekiTime <> Nothing And lsAzukariTime <> Nothing Then
                            If dgvRiyouZisseki.CurrentCellAddress.X = 6 Then
                                ' The start must be strictly earlier than the end: a start of
                                ' 10:00 against an end of 10:00 gives 1000 >= 1000 and is
                                ' rejected.
                                If CInt(lsZissekiTime) >= CInt(lsAzukariTime) Then
                                    e.Cancel = True
                                    MessageBox.Show("利用開始時間は利用終了時間より前の時間を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    '  5.16 MOD START
                                    CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                    strTime = strOldTime
                                    Return
                                End If
                            End If

                            If dgvRiyouZisseki.CurrentCellAddress.X = 7 Then
                                If CInt(lsZissekiTime) >= CInt(lsAzukariTime) Then
                                    e.Cancel = True
                                    MessageBox.Show("利用終了時間は利用開始時間より後の時間を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    '  5.16 MOD START
                                    CType(dgvRiyouZisseki.EditingControl, TextBox).SelectAll()
                                    strTime = strOldTime
                                    Return
                                End If

                            End If
                        End If

                        'ここまでに追加
                    End If
            End Select
            ' This line is reached after every check passes. The normalized hh:mm text stays in
            ' strTime; this handler does not write it to the cell.
            pEditFlg = 0
        End If


    End Sub
    ''' <summary>
    ''' 保育短時間利用を利用実績に表示するかチェックする
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function chkEnchohoikuksn_Yu() As Boolean
        ' The result defaults to False. It becomes True only when the facility-type condition
        ' holds and shikyuKb is one of "02" to "05".
        chkEnchohoikuksn_Yu = False
        Dim ShisetsuSbt As String
        Dim NinteiKb As String
        ShisetsuSbt = ndrShisetsuData("SHISETSU_SBT").ToString.Trim
        ' The certification code is the last three characters of txtNinteiKb_Inf, trimmed.
        NinteiKb = txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim
        ' And binds tighter than Or, so this condition holds in three cases: type "01"; types "03"
        ' to "06" when the certification code is not "1"; or type "12" when psShisetsuType is
        ' "11".
        If ShisetsuSbt = "01" Or (ShisetsuSbt = "03" Or ShisetsuSbt = "04" Or ShisetsuSbt = "05" Or ShisetsuSbt = "06") And NinteiKb <> "1" Or
           (ShisetsuSbt = "12" And psShisetsuType = "11") Then
            Dim shisetsuNo As String
            shisetsuNo = ndrShisetsuData("SHISETSU_NO").ToString.Trim
            Dim yearMonth As String
            yearMonth = Me.txtTaishouYM2.Text.Trim
            Dim shikyuKb As String = ""
            Dim shikyuEdate As String = ""
            Dim enchoHoikuZero As String = ""
            Dim ninteiKb4 As String = ""
            Dim bViewFlg As Integer = 0
            ' The facility number and target month are passed to getShisetsuJohoDj; only shikyuKb
            ' is examined after the call.
            Call getShisetsuJohoDj(shisetsuNo, yearMonth, shikyuKb, shikyuEdate, enchoHoikuZero, ninteiKb4, bViewFlg)
            If shikyuKb = "02" Or shikyuKb = "03" Or shikyuKb = "04" Or shikyuKb = "05" Then
                chkEnchohoikuksn_Yu = True
            End If
        End If
    End Function

    ''' <summary>
    ''' A change of selection first calls setBtnIkkatuActiv, then recalculates through
    ''' riyouJisseki_Keisan using the text box that getTextBoxFromCode returns for txtNinteiKb_Inf.
    ''' </summary>
    Private Sub cmbAzukariSyubetu_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbAzukariSyubetu.SelectedIndexChanged
        ' 2016/01/04 ADD　START

        'ボタン活性/非活性化
        setBtnIkkatuActiv()

        '利用実績の再計算
        riyouJisseki_Keisan(getTextBoxFromCode(Me.txtNinteiKb_Inf))
        ' 2016/01/04 ADD　END
    End Sub
    ''' <summary>
    ''' 特定利用実績、計算用の時間と総利用時間をクリアする
    ''' </summary>
    ''' <param name="iRow"></param>
    ''' <remarks></remarks>
    Private Sub clrRiyouKaisyoJIkan(ByVal iRow As Integer)
        ' Column 9 and the columns at JISSEKI_YU_NO, JISSEKI_AZUKARI_NO and SO_JIKAN_NO are set to
        ' empty strings rather than Nothing, and only for row iRow.
        dgvRiyouZisseki(9, iRow).Value = "" ' 特定利用実績 2016/01/04　ADD

        dgvRiyouZisseki(JISSEKI_YU_NO, iRow).Value = ""
        dgvRiyouZisseki(JISSEKI_AZUKARI_NO, iRow).Value = ""

        dgvRiyouZisseki(SO_JIKAN_NO, iRow).Value = ""
    End Sub
End Class
