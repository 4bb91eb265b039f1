' Handles cell editing in the form's amount grids and its usage-record grid (dgvRiyouZisseki).
' Selecting a cell in any of the three amount grids stores that row's column 2 value in
' strOldKingaku. In two of those grids, column 2 is locked as each row is added and its text is
' converted to a plain integer when editing starts. The bulk button opens one of two time-entry
' dialogs, chosen by facility type and certification code. On OK, the dialog writes its choices
' back into enchoTimeInfo or enchoTimeInfo_1G, and those weekday start and end times are copied
' into columns 6 and 7 before each row and the totals are recalculated. Typing in those two
' columns is filtered per key, and when an edit ends the cell is rewritten from strTime and
' recalculated.
Option Strict Off
Option Explicit On

Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

#Region "選択行変更時"
    ''' <summary>
    ''' 選択行変更時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_SelectionChanged(sender As Object, e As EventArgs) Handles dgvKouteiKakaku.SelectionChanged _
        , dgvJosei.SelectionChanged _
        , dgvSonota.SelectionChanged

        ' Late-bound access, allowed by Option Strict Off, so the same handler works for all three
        ' grids.
        Dim currentCell As DataGridViewCell = sender.CurrentCell

        ' Guards against an empty grid, where there is no current row to read.
        If sender.RowCount > 0 Then

            ' Only a selection past the first row and first column of the sender grid records the
            ' amount.
            If sender.CurrentCellAddress.X > 0 And _
               sender.CurrentCellAddress.Y > 0 Then
                ' Column 2 is the amount column, the same one converted in dgv_CellBeginEdit and
                ' locked in dgv_RowsAdded.
                strOldKingaku = sender(2, currentCell.RowIndex).Value
            End If

        End If
    End Sub
    ''' <summary>
    ''' dgvSonota shares the selection handler but not this conversion.
    ''' </summary>
    Private Sub dgv_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvKouteiKakaku.CellBeginEdit _
        , dgvJosei.CellBeginEdit
        '金額カンマ除去
        If sender.CurrentCellAddress.X = 2 Then
            ' CInt accepts thousands separators, so a display value such as "12,000" becomes 12000
            ' and the editor opens with plain digits.
            sender(sender.CurrentCellAddress.X, sender.CurrentCellAddress.Y).Value _
            = CInt(sender(sender.CurrentCellAddress.X, sender.CurrentCellAddress.Y).Value)
        End If
    End Sub
    '算定額は行ごとに読取専用（補正などで開けたセルだけ入力できる。Mono は読取専用の列のセルを開けない）
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvKouteiKakaku.RowsAdded, dgvJosei.RowsAdded
        ' Only column 2 is locked, one cell per added row, so other code can unlock individual
        ' cells by clearing ReadOnly.
        sender(2, e.RowIndex).ReadOnly = True
    End Sub
#End Region
    '利用実績Buttonクリック
    Private Sub btnIkkatu_Click(sender As Object, e As EventArgs) Handles btnIkkatu.Click

        ' If the facility type matches no case below, subKbn stays empty, neither dialog branch
        ' runs and the button does nothing.
        Dim subKbn As String = ""

        '選択された施設のサービス種類に応じた入力画面をオープンする
        Select Case ndrShisetsuData("SHISETSU_SBT").ToString()
            Case "02"
                subKbn = CStr(1)
            Case "03", NENREI0, "05", "06"
                ' For these facility types the certification code decides the dialog: "1" picks
                ' the first dialog, and any other value picks the second.
                If getTextBoxFromCode(txtNinteiKb_Inf) = "1" Then
                    subKbn = CStr(1)
                Else
                    subKbn = CStr(2)
                End If
            Case "01", "07", "08", "09", "10", "11", "12"
                subKbn = CStr(2)
        End Select

        ' Value 1 opens Frm_Dialog_Encho1gou_Input, which keeps separate times for each weekday;
        ' value 2 opens Frm_Dialog_Encho_Input, which keeps one time shared by Monday to Friday.
        Select Case subKbn
            Case CStr(1)
                '１号 加算2.5:3.5以上
                Dim frmDialog2 As New Frm_Dialog_Encho1gou_Input

                ' Loads the previous choices into the dialog before it is shown, because
                ' enchoTimeInfo_1G is kept on the form across openings.
                frmDialog2.initEnchoTimeInfo_1G(enchoTimeInfo_1G)

                With frmDialog2.enchoInfo_In
                    .sTaishouYM = txtTaishouYM2.Text
                    .sShisetsu_No = CStr(ndrShisetsuData("SHISETSU_NO"))
                    .sJidouKey = lblJidouMasterPk.Text.Trim
                    Dim dialogOk As Boolean = False
                    If frmDialog2.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        ' Copies the dialog's result back into the form's field only on OK, so the
                        ' settings survive to the next time the dialog is opened.
                        frmDialog2.setEnchoTimeInfo_1G(enchoTimeInfo_1G)
                        dialogOk = True
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here once its result has been read.
                    frmDialog2.Dispose()

                    ' On Cancel the grid is left as it is.
                    If dialogOk AndAlso enchoTimeInfo_1G.selectFlg = True Then
                        setRiyouJissekiList_1G()
                    End If
                End With
            Case CStr(2)
                '２号 加算1.5～2時間
                Dim frmDialog1 As New Frm_Dialog_Encho_Input

                ' Same sequence as the first branch: load the previous settings, pass the month,
                ' facility and child key, and copy back only on OK.
                frmDialog1.initEnchoTimeInfo(enchoTimeInfo)

                With frmDialog1.enchoInfo_In
                    .sTaishouYM = txtTaishouYM2.Text
                    .sShisetsu_No = CStr(ndrShisetsuData("SHISETSU_NO"))
                    .sJidouKey = lblJidouMasterPk.Text.Trim

                    Dim dialogOk As Boolean = False
                    If frmDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        frmDialog1.setEnchoTimeInfo(enchoTimeInfo)
                        dialogOk = True
                    End If
                    frmDialog1.Dispose()

                    If dialogOk AndAlso enchoTimeInfo.selectFlg = True Then
                        setRiyouJissekiList()
                    End If
                End With
        End Select


    End Sub

    ''' <summary>
    ''' Applies enchoTimeInfo to the usage grid, whose column 1 holds the weekday character of each
    ''' row.
    ''' </summary>
    Private Sub setRiyouJissekiList()
        Dim i As Integer

        ' Each row's column 1 holds a single weekday, so at most one of the seven checks below
        ' matches it. Rows whose weekday is unchecked keep their current times.
        For i = 0 To dgvRiyouZisseki.RowCount - 1
            With enchoTimeInfo
                ' Monday to Friday all take their times from encho_Day. For example, with Tuesday
                ' checked and encho_Day.RiyouTime_S " 09:00", every "火" row gets "09:00" in column
                ' 6.
                If .RiyouChecked_Mon And dgvRiyouZisseki.Item(1, i).Value = "月" Then
                    With .encho_Day
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    ' Recomputes that row's figures from the new times, using the dialog's
                    ' certification code rather than the text box.
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
                If .RiyouChecked_Tue And dgvRiyouZisseki.Item(1, i).Value = "火" Then
                    With .encho_Day
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
                If .RiyouChecked_Wed And dgvRiyouZisseki.Item(1, i).Value = "水" Then
                    With .encho_Day
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
                If .RiyouChecked_Thu And dgvRiyouZisseki.Item(1, i).Value = "木" Then
                    With .encho_Day
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
                If .RiyouChecked_Fri And dgvRiyouZisseki.Item(1, i).Value = "金" Then
                    With .encho_Day
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
                If .RiyouChecked_Sat And dgvRiyouZisseki.Item(1, i).Value = "土" Then
                    ' Saturday and Sunday each have their own time block.
                    With .encho_SAT
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
                If .RiyouChecked_Sun And dgvRiyouZisseki.Item(1, i).Value = "日" Then
                    With .encho_SUN
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo.sNinteiKbn)
                End If
            End With
        Next

        '各時間の計算
        riyouJisseki_Keisan(enchoTimeInfo.sNinteiKbn)
    End Sub

    ''' <summary>
    ''' 　利用実績画面へ編集結果を反映させます。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setRiyouJissekiList_1G()
        ' Same as setRiyouJissekiList, except that each weekday from Monday to Friday reads its
        ' own block (encho_Mon to encho_Fri).
        Dim i As Integer

        For i = 0 To dgvRiyouZisseki.RowCount - 1
            With enchoTimeInfo_1G
                If .RiyouChecked_Mon And dgvRiyouZisseki.Item(1, i).Value = "月" Then
                    With .encho_Mon
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    ' Each row is recalculated right after its times are written, and the totals
                    ' are recalculated once after the loop.
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
                If .RiyouChecked_Tue And dgvRiyouZisseki.Item(1, i).Value = "火" Then
                    With .encho_Tue
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
                If .RiyouChecked_Wed And dgvRiyouZisseki.Item(1, i).Value = "水" Then
                    With .encho_Wed
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
                If .RiyouChecked_Thu And dgvRiyouZisseki.Item(1, i).Value = "木" Then
                    With .encho_Thu
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
                If .RiyouChecked_Fri And dgvRiyouZisseki.Item(1, i).Value = "金" Then
                    With .encho_Fri
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
                If .RiyouChecked_Sat And dgvRiyouZisseki.Item(1, i).Value = "土" Then
                    With .encho_SAT
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
                If .RiyouChecked_Sun And dgvRiyouZisseki.Item(1, i).Value = "日" Then
                    With .encho_SUN
                        dgvRiyouZisseki.Item(6, i).Value = .RiyouTime_S.Trim
                        dgvRiyouZisseki.Item(7, i).Value = .RiyouTime_E.Trim
                    End With
                    setJissekiJikan(i, enchoTimeInfo_1G.sNinteiKbn)
                End If
            End With
        Next

        '各時間の計算

        riyouJisseki_Keisan(enchoTimeInfo_1G.sNinteiKbn)
    End Sub
    ''' <summary>
    ''' The grid reuses one editing control across edits, so the handler is removed before it is
    ''' added to stop it being attached, and then run, more than once.
    ''' </summary>
    Private Sub dgvRiyouZisseki_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvRiyouZisseki.EditingControlShowing
        '編集コントロールが表示されるときに発生
        tecKeyCtrl = CType(e.Control, DataGridViewTextBoxEditingControl)

        'KeyPressのイベントハンドラを削除
        RemoveHandler tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress
        'KeyPressのイベントハンドラを追加
        AddHandler tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress

    End Sub

    '時刻入力枠におかれるキーの制御をする（利用実績グリッド）
    Private Sub TextEditCtrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only the start and end time columns (6 and 7) are filtered; keys in other columns pass
        ' unchanged.
        Select Case dgvRiyouZisseki.CurrentCellAddress.X
            Case 6, 7                                                   '利用開始、利用終了
                Select Case e.KeyChar
                    ' Backspace, digits and the colon are let through by leaving e.Handled False.
                    Case ControlChars.Back, "0"c To "9"c, ":"c
                    Case Else
                        ' Setting Handled stops the character from reaching the editing text box.
                        e.Handled = True
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Nothing here runs unless pEditFlg is 0, but the reset of strOldTime and strTime at the end
    ''' runs on every edit.
    ''' </summary>
    Private Sub dgvRiyouZisseki_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRiyouZisseki.CellEndEdit
        If pEditFlg = 0 Then
            If dgvRiyouZisseki.CurrentCellAddress.X = 6 Or dgvRiyouZisseki.CurrentCellAddress.X = 7 Then
                ' In Visual Basic, a string compared "= Nothing" is also true for "". This turns a
                ' Nothing value into "" so the Length call below can run.
                If strTime = Nothing Then
                    strTime = ""
                End If
                ' Only a five-character value such as "09:30" is kept. Text such as "9:30" (four
                ' characters) becomes "" and clears the cell.
                If strTime.Length <> 5 Then
                    strTime = ""
                End If
                ' The cell takes strTime, not the raw text that was typed.
                dgvRiyouZisseki.Item(e.ColumnIndex, e.RowIndex).Value = strTime '時刻の編集
                '========================================================
                'データグリッドビューに時刻データの反映
                setJissekiJikan(e.RowIndex, txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim)
                '時刻データから実績時間の計算

                '各時間の計算
                riyouJisseki_Keisan(txtNinteiKb_Inf.Text.Substring(txtNinteiKb_Inf.Text.Length - 3).Trim)
            End If
        End If

        ' Cleared after every edit so the next edit does not start from a stale time.
        strOldTime = ""
        strTime = ""

    End Sub
End Class
