' Filters typing in the dgvJosei grid and keeps its totals up to date. When a cell's edit control
' appears, a KeyPress filter is attached to it that allows different characters per column (2, 3
' or 4). On Escape, the filter restores the values held in the strOld* fields, recomputes column 8
' as column 4 minus column 7, and calls JoseiKingakuSet. JoseiKingakuSet sums the grid into the
' total text boxes. CellBeginEdit first turns columns 2 and 4 into whole numbers.
Option Explicit On

Imports System.Windows.Forms
Imports System.Windows.Forms.DataGridView



Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    Private Sub dgvJosei_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvJosei.EditingControlShowing

        tecKeyCtrl = e.Control                                  'eventargsからコントロールを取得する
        ' Removing before adding keeps exactly one filter attached if the grid hands back the same
        ' editing control for later edits; otherwise each key would be filtered several times.
        RemoveHandler tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_Josei
        AddHandler tecKeyCtrl.KeyPress, AddressOf TextEditCtrl_KeyPress_Josei

    End Sub

    Private Sub TextEditCtrl_KeyPress_Josei(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim intTag As Integer

        ' The current column index picks the set of allowed keys.
        intTag = dgvJosei.CurrentCellAddress.X

        Select Case intTag
            Case 3
                Select Case e.KeyChar
                    Case "0"c To "9"c, vbBack, "."c             '数字(0～9)または、バックスペースの場合、入力を許可
                    ' Escape undoes the edit only when strSuryo is not Nothing. It puts back both
                    ' the quantity and the amount, then recomputes column 8 (for example, 1500 -
                    ' 1000 = 500) and refreshes the totals.
                    Case Chr(Keys.Escape)
                        If strSuryo <> Nothing Then
                            dgvJosei.Item(dgvJosei.CurrentCellAddress.X, dgvJosei.CurrentCellAddress.Y).Value = strOldSuryo
                            dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value = strOldKingaku
                            dgvJosei.Item(8, dgvJosei.CurrentCellAddress.Y).Value = KinGakuChk(CLng(dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value) - CInt(dgvJosei.Item(7, dgvJosei.CurrentCellAddress.Y).Value))
                            JoseiKingakuSet()
                        End If
                    Case Else
                        e.Handled = True                        'それ以外、入力を許可しない
                End Select
            Case 4
                Select Case e.KeyChar
                    ' The minus sign lets an amount be negative.
                    Case "0"c To "9"c, vbBack, "-"c             '数字(0～9)または、バックスペースの場合、入力を許可
                    Case Chr(Keys.Escape)
                        If strKingaku <> Nothing Then
                            dgvJosei.Item(dgvJosei.CurrentCellAddress.X, dgvJosei.CurrentCellAddress.Y).Value = strOldKingaku
                            dgvJosei.Item(8, dgvJosei.CurrentCellAddress.Y).Value = KinGakuChk(CInt(dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value) - CInt(dgvJosei.Item(7, dgvJosei.CurrentCellAddress.Y).Value))
                            JoseiKingakuSet()
                        End If
                    Case Else
                        e.Handled = True                        'それ以外、入力を許可しない
                End Select
            Case 2
                Select Case e.KeyChar
                    ' Column 2 accepts only digits, with no decimal point or sign.
                    Case "0"c To "9"c, vbBack                   '数字(0～9)または、バックスペースの場合、入力を許可
                    Case Chr(Keys.Escape)
                        If strTanka <> Nothing Then
                            dgvJosei.Item(dgvJosei.CurrentCellAddress.X, dgvJosei.CurrentCellAddress.Y).Value = strOldTanka
                            dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value = strOldKingaku
                            dgvJosei.Item(8, dgvJosei.CurrentCellAddress.Y).Value = KinGakuChk(CInt(dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value) - CInt(dgvJosei.Item(7, dgvJosei.CurrentCellAddress.Y).Value))
                            JoseiKingakuSet()
                        End If
                    Case Else
                        e.Handled = True                        'それ以外、入力を許可しない
                End Select

        End Select

    End Sub

    Private Sub JoseiKingakuSet()

        ' The totals are reset to 0 so every call sums from scratch rather than adding to the
        ' previous result.
        txtJoseiSouGaku1.Text = 0
        txtJoseiSouGaku_Shiharai.Text = 0
        txtJoseiSouGaku_Sagaku.Text = 0

        ' Each total box is read back with CLng on every row, so KinGakuChk's text must stay
        ' readable by CLng.
        For i = 0 To dgvJosei.RowCount - 1
            txtJoseiSouGaku1.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) + CLng(dgvJosei.Item(4, i).Value))
            txtJoseiSouGaku_Shiharai.Text = KinGakuChk(CLng(txtJoseiSouGaku_Shiharai.Text) + CLng(dgvJosei.Item(7, i).Value))
            txtJoseiSouGaku_Sagaku.Text = KinGakuChk(CLng(txtJoseiSouGaku_Sagaku.Text) + CLng(dgvJosei.Item(8, i).Value))
        Next

        ' Chained totals: for example, a grid total of 10000 plus 2000 in txtSonotaSouGaku2 gives
        ' 12000; adding 3000 from txtKyufuGaku2 gives 15000.
        txtJoseiSouGaku2.Text = KinGakuChk(CLng(txtJoseiSouGaku1.Text) + CLng(txtSonotaSouGaku2.Text))
        txtSeikyuGaku.Text = KinGakuChk(CLng(txtJoseiSouGaku2.Text) + CLng(txtKyufuGaku2.Text))
        ' Sagaku_Set2 is given the facility code, the target month as yyyyMM and the lblHan
        ' number. The box fails to fill if txtTaishouYM1 is not a date.
        txtSikyuzumiSouGaku.Text = KinGakuChk(Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM1.Text), "yyyyMM"), "", "T_SEIKYUM_S_M", "SEIKYUGOUKEIGAKU_SISETU", CInt(lblHan.Text), ""))
        ' From the example above, a txtSikyuzumiSouGaku of 14000 leaves 15000 - 14000 = 1000.
        txtSagakuSouGaku.Text = KinGakuChk(CLng(txtSeikyuGaku.Text) - CLng(txtSikyuzumiSouGaku.Text))

    End Sub


    Private Sub dgvJosei_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvJosei.CellBeginEdit
        ' Columns 4 and 2 are replaced by their CInt value before editing, which rounds any
        ' fraction. Non-numeric text makes CInt throw.
        If dgvJosei.CurrentCellAddress.X = 4 Then
            dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value = CInt(dgvJosei.Item(4, dgvJosei.CurrentCellAddress.Y).Value)
        End If
        If dgvJosei.CurrentCellAddress.X = 2 Then
            dgvJosei.Item(2, dgvJosei.CurrentCellAddress.Y).Value = CInt(dgvJosei.Item(2, dgvJosei.CurrentCellAddress.Y).Value)
        End If
    End Sub

End Class
