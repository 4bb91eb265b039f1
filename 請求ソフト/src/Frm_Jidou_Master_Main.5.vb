' Event handlers and helpers for the child master edit form. They filter keystrokes, format
' entered codes and amounts, and enable, require or clear dependent combo boxes according to the
' facility type in ndrShisetsuData, the chkIgai check box and the chosen 認定区分. They also build
' UPDATE statements that rewrite key columns (認定証番号, 入所日, 退所日, 生年月日) in M_JIDOUJOHO and related
' tables. These statements match rows by the values saved before editing (strNinteisho_No_Taihi,
' strNyusho_Date_Taihi), so those fields must still hold the stored values when an update runs.
' The panel's scroll position is saved in lngPanelPos on Deactivate, with redraw suspended, and
' restored on Activated.
Option Explicit On 

Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms.Control

Partial Public Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Recomputes the displayed age whenever the birth date changes. The year passed is the year of
    ''' the date three months before now, so in January to March the previous calendar year is used
    ''' and from April on the current one.
    ''' </summary>
    Private Sub dtpJidouSeinenYMD_ValueChanged(sender As Object, e As EventArgs) Handles dtpJidouSeinenYMD.ValueChanged

        '年齢再表示
        txtDisplayNenrei.Text = ClassNenreiSet(dtpJidouSeinenYMD.Value, Year(DateAdd("m", -3, Now)))

    End Sub

    ''' <summary>
    ''' Digits-only filter for code, postcode and amount boxes. Setting Handled suppresses the
    ''' character. txtBox_SingleQuatation handles the same boxes, and either handler can suppress a
    ''' key.
    ''' </summary>
    Private Sub txtInPut_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtZipCd2.KeyPress, txtZipCd1.KeyPress, txtJidouCd.KeyPress, txtHutanGaku.KeyPress, txtSiKijyunHoiku.KeyPress

        '数値(0～9)と「BackSpace」以外の時は、イベントをキャンセルする
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            ' Backspace is let through so the user can still delete characters in these digit-only
            ' boxes.
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub Shimei_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJidouShi.KeyPress, txtHogoshaShi.KeyPress, txtJidouMei.KeyPress, txtHogoshaMei.KeyPress

    End Sub

    Private Sub Shimei_Kana_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJidouMei_Kana.KeyPress, txtJidouShi_Kana.KeyPress, txtHogoshaMei_Kana.KeyPress, txtHogoshaShi_Kana.KeyPress

    End Sub

    Private Sub txtJidouCd_Validated(sender As Object, e As EventArgs) Handles txtJidouCd.Validated

        ' An empty box is left empty, so clearing the field does not turn it into a run of zeros.
        If txtJidouCd.Text <> "" Then
            ' Left-pads the code to 13 digits, so "123" becomes "0000000000123". A longer entry is
            ' kept as typed, because PadLeft never truncates.
            txtJidouCd.Text = txtJidouCd.Text.PadLeft(13, CChar("0"))
        End If

    End Sub
    Private Sub txtSiKijyunHoiku_Validated(sender As Object, e As EventArgs) Handles txtSiKijyunHoiku.Validated

        ' On leaving, the amount is replaced by whatever KinGakuChk returns. TextBox_Enter
        ' converts it back with CInt, so the result must be text CInt can read.
        txtSiKijyunHoiku.Text = KinGakuChk(txtSiKijyunHoiku.Text)

    End Sub

    Private Sub txtHutanGaku_Validated(sender As Object, e As EventArgs) Handles txtHutanGaku.Validated

        txtHutanGaku.Text = KinGakuChk(txtHutanGaku.Text)

    End Sub

    ''' <summary>
    ''' Turns any value into text for use inside a single-quoted SQL literal by doubling each quote,
    ''' so O'Neil becomes O''Neil. Nothing and DBNull both give an empty string through
    ''' Convert.ToString.
    ''' </summary>
    Private Shared Function SqlStr(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Sub MaeRirekiUpdate()

        Dim SQL As New StringBuilder

        SQL.Append("UPDATE ")
        SQL.Append("M_JIDOUJOHO SET ")
        ' Closes the previous history record one month before the new start month, as yyyyMM. An
        ' April start gives March of the same year, and a January start gives December of the
        ' previous year.
        SQL.Append("JIDOU_TEKIYOU_END = '" & DateAdd("m", -1, dtpTekiyouYMD_Kaishi.Value).ToString("yyyyMM") & "' ")
        ' The record is chosen by the key shown in lblJidouMasterPk, which must hold integer text
        ' for CInt.
        SQL.Append("WHERE SISETSUJIDOU_MASTER_PK = " & CInt(lblJidouMasterPk.Text))

        Call Data_Koushin(SQL.ToString)

    End Sub
    ''' <summary>
    ''' Writes the picker's birth date to every history row of this child at this facility. The date
    ''' is inserted in its default string form.
    ''' </summary>
    Private Sub JidouSeinenDateUpdate()

        Dim SQL As New StringBuilder

        SQL.Append("UPDATE ")
        SQL.Append("M_JIDOUJOHO SET ")
        SQL.Append("JIDOU_SEINEN_DATE = '" & dtpJidouSeinenYMD.Value & "' ")
        SQL.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "'")
        ' Rows are found by the certificate number saved before editing, so this must run while
        ' strNinteisho_No_Taihi still matches the stored number.
        SQL.Append("AND NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "'")

        Call Data_Koushin(SQL.ToString)

    End Sub

    ''' <summary>
    ''' Renames the child's 認定証番号 in five tables in a fixed order. Each UPDATE runs only if
    ''' Data_Koushin reported success for the previous one. A failure stops the chain, and the
    ''' tables already processed keep the new number.
    ''' </summary>
    Private Sub NinteishoNoUpdate()

        Dim SQL As New StringBuilder
        Dim SQL1 As New StringBuilder
        Dim SQL2 As New StringBuilder
        Dim SQL3 As New StringBuilder
        Dim SQL_PRE_ENCHOUTIME As New StringBuilder


        'Jidouちゃんの認定証番号をアップデート
        SQL.Append("UPDATE ")
        SQL.Append("M_JIDOUJOHO SET ")
        ' New number from the text box, quote-escaped. The WHERE clause uses the old saved number,
        ' which is how the existing rows are located.
        SQL.Append("NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "' ")
        SQL.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "'")
        SQL.Append("AND   NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "'")

        If Data_Koushin(SQL.ToString) Then
            SQL1.Append("UPDATE ")
            SQL1.Append("T_SEIKYUM_J_M SET ")
            SQL1.Append("NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "' ")
            SQL1.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "'")
            SQL1.Append("AND   NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "'")

            If Data_Koushin(SQL1.ToString) Then
                SQL2.Append("UPDATE ")
                SQL2.Append("T_SEIKYUM_JS_CODE SET ")
                SQL2.Append("NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "' ")
                SQL2.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "'")
                SQL2.Append("AND   NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "'")

                If Data_Koushin(SQL2.ToString) Then
                    SQL3.Append("UPDATE ")
                    SQL3.Append("T_SEIKYUM_J_RIYOJ SET ")
                    SQL3.Append("NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "' ")
                    SQL3.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "'")
                    SQL3.Append("AND   NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "'")

                    If Data_Koushin(SQL3.ToString) Then
                        SQL_PRE_ENCHOUTIME.Append("UPDATE ")
                        SQL_PRE_ENCHOUTIME.Append("T_PRE_ENCHOUTIME SET ")
                        SQL_PRE_ENCHOUTIME.Append("NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "' ")
                        SQL_PRE_ENCHOUTIME.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "'")
                        SQL_PRE_ENCHOUTIME.Append("AND   NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "'")

                        Data_Koushin(SQL_PRE_ENCHOUTIME.ToString)

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the admission date. Rows are found by the facility, the saved certificate number and
    ''' the admission date saved before editing (strNyusho_Date_Taihi).
    ''' </summary>
    Private Sub NyushoDateUpdate()

        Dim SQL As New StringBuilder
        Dim SQL1 As New StringBuilder

        'ジドウちゃんの入所日付をアップデート
        SQL.Append("UPDATE ")
        SQL.Append("M_JIDOUJOHO SET ")
        SQL.Append("NYUSHO_DATE = '" & dtpNyushoYMD.Value & "' ")
        SQL.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "' ")
        SQL.Append("AND NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "' ")
        SQL.Append("AND NYUSHO_DATE = '" & SqlStr(strNyusho_Date_Taihi) & "' ")

        If Data_Koushin(SQL.ToString) Then
            ' The follow-up update runs only when the current form mode is the correction screen
            ' "児童情報修正".
            If aryFormNm(intFormCnt) = "児童情報修正" Then
                '入所日付を変更した際に「JidouUpdate」にてシステム日付が入所日付の制約に引っかかる場合の対策
                'update初期にシステム日付以外を入れて制約回避後、システム日付を入れなおし
                SQL1.Append("UPDATE ")
                ' The alias A lets the subquery below compare against the row being updated.
                SQL1.Append("M_JIDOUJOHO AS A SET ")
                SQL1.Append("JIDOU_TEKIYOU_START = '" & dtpNyushoYMD.Value.ToString("yyyyMM") & "' ")
                SQL1.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "' ")
                SQL1.Append("AND NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "' ")
                ' The first UPDATE has already written the new admission date, so the rows are now
                ' matched on the picker's value, not the saved one.
                SQL1.Append("AND NYUSHO_DATE = '" & dtpNyushoYMD.Value & "' ")
                SQL1.Append("AND JIDOU_TEKIYOU_START IN")
                SQL1.Append("(")
                ' MIN restricts the change to the earliest history row of this admission. If the
                ' history starts in April and in October, only the April row gets the admission
                ' month as its start.
                SQL1.Append("SELECT MIN(JIDOU_TEKIYOU_START) ")
                SQL1.Append("FROM M_JIDOUJOHO ")
                SQL1.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                SQL1.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                SQL1.Append("AND NYUSHO_DATE = A.NYUSHO_DATE ")
                SQL1.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,NYUSHO_DATE")
                SQL1.Append(") ")
                Data_Koushin(SQL1.ToString)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets or clears the leaving date of the rows for the admission date shown on screen. When
    ''' that date was edited, rows are found only after NyushoDateUpdate has written it.
    ''' </summary>
    Private Sub TaishoDateUpdate()

        Dim SQL As New StringBuilder


        'ジドウちゃんの退所日付をアップデート
        SQL.Append("UPDATE ")
        SQL.Append("M_JIDOUJOHO SET ")
        ' An unchecked picker means no leaving date, and NULL is stored in place of the picker's
        ' value.
        If dtpTaishoYMD.Checked Then
            SQL.Append("TAISHO_DATE = '" & dtpTaishoYMD.Value & "' ")
        Else
            SQL.Append("TAISHO_DATE = NULL ")

        End If

        SQL.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "' ")
        SQL.Append("AND NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "' ")
        SQL.Append("AND NYUSHO_DATE = '" & dtpNyushoYMD.Value & "' ")

        If Data_Koushin(SQL.ToString) Then

            ' As in NyushoDateUpdate, the history end month is adjusted only on the correction
            ' screen.
            If aryFormNm(intFormCnt) = "児童情報修正" Then
                '最新の適用開始年月の履歴の適用終了年月を更新
                SQL = New StringBuilder
                SQL.Append("UPDATE ")
                SQL.Append("M_JIDOUJOHO AS A SET ")

                ' The end picker's check box decides between setting and clearing, but the month
                ' written comes from the leaving date picker, not from dtpTekiyouYMD_Syuryo.
                If dtpTekiyouYMD_Syuryo.Checked Then
                    SQL.Append("JIDOU_TEKIYOU_END = '" & dtpTaishoYMD.Value.ToString("yyyyMM") & "' ")
                Else
                    SQL.Append("JIDOU_TEKIYOU_END = NULL ")

                End If

                SQL.Append("WHERE SHISETSU_NO = '" & SqlStr(ndrShisetsuData("SHISETSU_NO")) & "' ")
                SQL.Append("AND NINTEISHO_NO = '" & SqlStr(strNinteisho_No_Taihi) & "' ")
                SQL.Append("AND NYUSHO_DATE = '" & dtpNyushoYMD.Value & "' ")
                SQL.Append("AND JIDOU_TEKIYOU_START IN")
                SQL.Append("(")
                ' MAX limits the change to the latest history row, the one still open.
                SQL.Append("SELECT MAX(JIDOU_TEKIYOU_START) ")
                SQL.Append("FROM M_JIDOUJOHO ")
                SQL.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                SQL.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                SQL.Append("AND NYUSHO_DATE = A.NYUSHO_DATE ")
                SQL.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO,NYUSHO_DATE")
                SQL.Append(") ")
                Call Data_Koushin(SQL.ToString)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Forces the start date to the first of its month by formatting year and month and appending
    ''' "/01". The assignment re-enters this handler, but the day is then already 1, so the same
    ''' value is written back and nothing further changes.
    ''' </summary>
    Private Sub dtpTekiyouYMD_Kaishi_ValueChanged(sender As Object, e As EventArgs) Handles dtpTekiyouYMD_Kaishi.ValueChanged
        ' 適用開始年月を月初に変更
        dtpTekiyouYMD_Kaishi.Value = Format(dtpTekiyouYMD_Kaishi.Value, "yyyy/MM") & "/01"

    End Sub
    ''' <summary>
    ''' Same month-start rounding as the start picker, applied to the end picker.
    ''' </summary>
    Private Sub dtpTekiyouYMD_Syuryo_ValueChanged(sender As Object, e As EventArgs) Handles dtpTekiyouYMD_Syuryo.ValueChanged
        ' 適用終了年月を月初に変更
        dtpTekiyouYMD_Syuryo.Value = Format(dtpTekiyouYMD_Syuryo.Value, "yyyy/MM") & "/01"

    End Sub
    Private Sub chkIgai_CheckedChanged(sender As Object, e As EventArgs) Handles chkIgai.CheckedChanged


        ' For the hoikuTan facility type, the check box only toggles and clears cmbKyoudaiKb.
        ' Other types also toggle the two amount boxes and their required-mark labels.
        If ndrShisetsuData("SHISETSU_SBT").ToString = hoikuTan Then
            If chkIgai.Checked = False Then
                'チェックが付いていない場合(標準)
                Cmb_Enabled_Select(cmbKyoudaiKb, True)
            Else
                'チェックが付いている場合
                Cmb_Enabled_Select(cmbKyoudaiKb, False)
                ' SelectedIndex -1 leaves the combo with no selection.
                cmbKyoudaiKb.SelectedIndex = -1
            End If
        Else
            ' Both branches under this test apply the same settings, so a change to one must be
            ' copied to the other to keep them alike.
            If Check_Shisetsu_2(ndrShisetsuData("SHISETSU_SBT").ToString) Then
                If chkIgai.Checked = False Then
                    'チェックが付いていない場合
                    Cmb_Enabled_Select(cmbKyoudaiKb, True)

                    txtHutanGaku.Enabled = True
                    txtSiKijyunHoiku.Enabled = True
                    lblHissu10.Visible = True
                    lblHissu13.Visible = True

                Else
                    'チェックが付いている場合
                    Cmb_Enabled_Select(cmbKyoudaiKb, False)

                    txtHutanGaku.Enabled = False
                    txtSiKijyunHoiku.Enabled = False
                    lblHissu10.Visible = False
                    lblHissu13.Visible = False
                    cmbKyoudaiKb.SelectedIndex = -1
                    ' Disabled amount boxes are set to "0" so they still hold a number when the
                    ' form is saved or TextBox_Enter runs CInt.
                    txtHutanGaku.Text = "0"
                    txtSiKijyunHoiku.Text = "0"

                End If
            Else
                If chkIgai.Checked = False Then
                    'チェックが付いていない場合
                    Cmb_Enabled_Select(cmbKyoudaiKb, True)
                    txtHutanGaku.Enabled = True
                    lblHissu10.Visible = True
                    txtSiKijyunHoiku.Enabled = True
                    lblHissu13.Visible = True
                Else
                    'チェックが付いている場合
                    Cmb_Enabled_Select(cmbKyoudaiKb, False)

                    txtHutanGaku.Enabled = False
                    lblHissu10.Visible = False
                    txtSiKijyunHoiku.Enabled = False
                    lblHissu13.Visible = False
                    cmbKyoudaiKb.SelectedIndex = -1
                    txtHutanGaku.Text = "0"
                    txtSiKijyunHoiku.Text = "0"

                End If
            End If

        End If

        '幼稚園以外なら
        If Check_Shisetsu(ndrShisetsuData("SHISETSU_SBT").ToString, ninteiKb, ndrShisetsuData("SHISETSU_TYPE").ToString) = False Then
            'チェックが付いていない場合(標準)
            If chkIgai.Checked = False Then
                '[認定区分]が[1.認定]以外の場合、負担区分を活性化
                If ninteiKb <> "" Then
                    ' ninteiKb is empty only when no 認定区分 has been chosen (see
                    ' cmbNinteiKb_SelectedIndexChanged). In that case 負担区分 stays as it was.
                    Cmb_Enabled_Select(cmbHutanKb, True)
                    lblHissu8.Visible = True
                End If

                ' In the unchecked state, 減免区分 is disabled and cleared. The checked branch below
                ' does the reverse and clears both combos.
                Call Cmb_Enabled_Select(cboGenmenKb, False)
                cboGenmenKb.SelectedIndex = -1


            Else   'チェックが付いている場合
                Call Cmb_Enabled_Select(cmbHutanKb, False)
                lblHissu8.Visible = False

                Call Cmb_Enabled_Select(cboGenmenKb, True)
                cmbHutanKb.SelectedIndex = -1
                cboGenmenKb.SelectedIndex = -1


            End If

        End If

    End Sub
    Private Sub TextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles txtSiKijyunHoiku.MouseDown, txtHutanGaku.MouseDown

        ' sender is late-bound (Option Strict is not on). Clicking selects the whole amount, so
        ' typing replaces it.
        sender.SelectAll()

    End Sub

    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles txtSiKijyunHoiku.Enter, txtHutanGaku.Enter

        ' Strips formatting from the amount on entry by converting it to Integer and back to text,
        ' so "0012" becomes "12". The box must hold numeric text at this point.
        sender.Text = CInt(sender.Text)

    End Sub

    Private Sub cmbHosokuKyuhu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHosokuKyuhu.SelectedIndexChanged

        Dim str_buf As String

        ' Only the last character of the combo text is read, so each item must end with its 0 or 1
        ' code. Any other final character leaves the pickers untouched.
        str_buf = Strings.Right(cmbHosokuKyuhu.Text, 1)

        Select Case str_buf

            Case "0"
                ' With code 0, both period pickers are reset to today and locked, and the end date
                ' is unchecked.
                dtpHosokuYMD_Kaishi.Value = Today
                dtpHosokuYMD_Kaishi.Enabled = False
                dtpHosokuYMD_Syuryo.Value = Today
                dtpHosokuYMD_Syuryo.Checked = False
                dtpHosokuYMD_Syuryo.Enabled = False

            Case "1"
                dtpHosokuYMD_Kaishi.Enabled = True
                dtpHosokuYMD_Syuryo.Enabled = True

        End Select

    End Sub

    Private Sub txtBox_SingleQuatation(sender As Object, e As KeyPressEventArgs) Handles txtScroll.KeyPress, txtZipCd2.KeyPress, txtZipCd1.KeyPress, txtHogoshaShi_Kana.KeyPress, txtHogoshaMei_Kana.KeyPress, txtHogoshaMei.KeyPress, txtHogoshaShi.KeyPress, txtJusho2.KeyPress, txtJusho1.KeyPress, txtJidouMei_Kana.KeyPress, txtJidouMei.KeyPress, txtJidouShi_Kana.KeyPress, txtJidouShi.KeyPress, txtJidouCd.KeyPress, txtHutanGaku.KeyPress, txtSiKijyunHoiku.KeyPress

        ' Blocks both the ASCII quote and the full-width ’ in every listed text box.
        If e.KeyChar = "'" Or e.KeyChar = "’" Then
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' Makes the wheel over a combo box scroll the enclosing panel. The AutoScrollPosition getter
    ''' returns a negative Y and the setter takes a positive one, hence the sign flip. With Y at
    ''' -300, wheel up sets 180 and wheel down sets 420.
    ''' </summary>
    Private Sub ComboBox_MouseWheel_Scroll(sender As Object, e As MouseEventArgs)

        If e.Delta > 0 Then
            'UP
            pnlPanel1.AutoScrollPosition = New Point(0, -1 * (pnlPanel1.AutoScrollPosition.Y) - 120)
        Else
            'DOWN
            pnlPanel1.AutoScrollPosition = New Point(0, -1 * (pnlPanel1.AutoScrollPosition.Y) + 120)
        End If

        ' Closes any open drop-down so the list does not stay floating while the panel moves.
        sender.DroppedDown = False

    End Sub

    ''' <summary>
    ''' Walks the control tree recursively and attaches the wheel handler to every ComboBox. Each
    ''' call adds another handler, so it must run once per form, or each notch would scroll several
    ''' times.
    ''' </summary>
    Private Sub MouseWheelSetUp(ctlParent As Control)

        Dim ctl As Control

        For Each ctl In ctlParent.Controls

            'コントロールに子コントロールがあれば、再帰的に処理を繰り返す
            If ctl.HasChildren Then MouseWheelSetUp(ctl)

            'ComboBoxの場合、MouseWheelイベントのデリゲート設定をする
            If TypeOf ctl Is ComboBox Then
                AddHandler CType(ctl, ComboBox).MouseWheel, AddressOf ComboBox_MouseWheel_Scroll
            End If

        Next ctl

    End Sub

    ''' <summary>
    ''' Restores the scroll position saved on Deactivate before turning drawing back on, so the
    ''' panel repaints once at the saved place.
    ''' </summary>
    Private Sub Frm_Shisetsu_Master_Main_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        '△▼△▼△▼△▼△▼△▼
        'スクロール設定
        pnlPanel1.AutoScrollPosition = New Point(0, CInt(lngPanelPos))

        '再描画『有効』
        EndControlUpdate(Me.pnlPanel1)

        'フォーム再描画
        Me.Refresh()

    End Sub

    Private Sub Frm_Shisetsu_Master_Main_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate

        '△▼△▼△▼△▼△▼△▼
        'スクロール位置記録
        lngPanelPos = -1 * pnlPanel1.AutoScrollPosition.Y

        '再描画無効(ちらつき防止)
        BeginControlUpdate(Me.pnlPanel1)

    End Sub

    Public Shared Sub BeginControlUpdate(ByVal control As Control)
        ' WM_SETREDRAW with wParam 0 stops the window from repainting until it is sent again with
        ' a nonzero value. Reading Handle creates the handle if it does not exist yet.
        SendMessage(New HandleRef(control, control.Handle), WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Public Shared Sub EndControlUpdate(ByVal control As Control)
        ' wParam 1 turns drawing back on. Invalidate is needed because re-enabling redraw does not
        ' repaint on its own.
        SendMessage(New HandleRef(control, control.Handle), WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
        control.Invalidate()
    End Sub

    Private Sub cmbNinteiKb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNinteiKb.SelectedIndexChanged

        ' An empty selection clears ninteiKb but leaves strNinteiKbn_Taihi as it was.
        If cmbNinteiKb.Text <> "" Then

            '認定区分
            ninteiKb = cmbNinteiKb.Text.Substring(cmbNinteiKb.Text.Length - 3).Trim

            ' Index 0 is the 無 (不明) item. 保育必要量 is then reloaded from list "020422", set to its
            ' first entry and locked.
            If cmbNinteiKb.SelectedIndex = 0 Then
                '「認定区分」が「0. 無 ( 不明 )」の場合
                CSet(cboHoikuHituyoRyo, "020422", "", False, 0, "", False)
                cboHoikuHituyoRyo.SelectedIndex = 0

                Cmb_Enabled_Select(cboHoikuHituyoRyo, False)

            Else
                ' strNinteiKbn_Taihi holds the code of the previous selection. The list is
                ' reloaded only when that was empty or "1". Switching between other codes keeps
                ' the current list and selection.
                If strNinteiKbn_Taihi = "" Then
                    '以前は「0. 無 ( 不明 )」の場合

                    Select Case ndrShisetsuData("SHISETSU_SBT").ToString
                        ' Facility types "10" and "09" get the reloaded list locked, and every
                        ' other type gets it enabled. The fourth CSet argument also differs
                        ' between the two cases.
                        Case "10", "09"
                            CSet(cboHoikuHituyoRyo, "022005", "", False, 0, "", False)
                            cboHoikuHituyoRyo.SelectedIndex = 0
                            Cmb_Enabled_Select(cboHoikuHituyoRyo, False)
                        Case Else
                            CSet(cboHoikuHituyoRyo, "022005", "", True, 0, "", False)
                            cboHoikuHituyoRyo.SelectedIndex = 0
                            Cmb_Enabled_Select(cboHoikuHituyoRyo, True)
                    End Select

                Else
                    '以前は、「0. 無 ( 不明 )」以外の場合

                    If strNinteiKbn_Taihi = "1" Then
                        '以前は、「1. 認定」の場合

                        Select Case ndrShisetsuData("SHISETSU_SBT").ToString
                            Case "10", "09"
                                CSet(cboHoikuHituyoRyo, "022005", "", False, 0, "", False)
                                cboHoikuHituyoRyo.SelectedIndex = 0

                                Cmb_Enabled_Select(cboHoikuHituyoRyo, False)
                            Case Else
                                CSet(cboHoikuHituyoRyo, "022005", "", True, 0, "", False)
                                cboHoikuHituyoRyo.SelectedIndex = 0

                                Cmb_Enabled_Select(cboHoikuHituyoRyo, True)
                        End Select

                    End If

                End If

            End If

            ' Saved after the branching above, so the next change is compared with this selection.
            strNinteiKbn_Taihi = cmbNinteiKb.Text.Substring(cmbNinteiKb.Text.Length - 3).Trim

            Select Case ndrShisetsuData("SHISETSU_SBT").ToString
                Case "03", "04", "05", "06"

                    ' For types 03 to 06, the amount and 兄弟区分 fields follow chkIgai the same way
                    ' as in chkIgai_CheckedChanged.
                    If chkIgai.Checked = False Then
                        'チェックが付いていない場合(標準)
                        Cmb_Enabled_Select(cmbKyoudaiKb, True)

                        txtHutanGaku.Enabled = True
                        txtSiKijyunHoiku.Enabled = True
                        lblHissu10.Visible = True
                        lblHissu13.Visible = True


                    Else
                        'チェックが付いている場合
                        Cmb_Enabled_Select(cmbKyoudaiKb, False)

                        txtHutanGaku.Enabled = False
                        lblHissu10.Visible = False
                        cmbKyoudaiKb.SelectedIndex = -1
                        txtHutanGaku.Text = "0"

                        txtSiKijyunHoiku.Enabled = False
                        txtSiKijyunHoiku.Text = "0"
                        lblHissu13.Visible = False

                    End If

            End Select

            Select Case ndrShisetsuData("SHISETSU_SBT").ToString
                Case "03", "04", "05", "06"

                    ' 認定 "1" enables 障害認定区分 and locks 障害児保育加算区分 at index 0. Any other code does
                    ' the reverse, and only then is chkJidouSaigai usable.
                    If ninteiKb = "1" Then

                        chkJidouSaigai.Enabled = False
                        chkJidouSaigai.Checked = False
                        '(標準)
                        Cmb_Enabled_Select(cboShogaininteiKbn, True)
                        Cmb_Enabled_Select(cboShogaijihoikuKbn, False)
                        cboShogaijihoikuKbn.SelectedIndex = 0
                        ' Called directly so that, if the enabled combo has no selection, its
                        ' first item gets selected.
                        Call cboShogaininteiKbn_Leave(sender, e)

                        If chkIgai.Checked = False Then
                            'チェックが付いていない場合
                            Cmb_Enabled_Select(cmbHutanKb, True)
                            lblHissu8.Visible = True
                            Call Cmb_Enabled_Select(cboGenmenKb, False)
                            cboGenmenKb.SelectedIndex = -1

                        Else
                            'チェックが付いている場合(イレギュラー)
                            Call Cmb_Enabled_Select(cmbHutanKb, False)
                            cmbHutanKb.SelectedIndex = -1
                            lblHissu8.Visible = False
                            Call Cmb_Enabled_Select(cboGenmenKb, True)

                        End If

                    Else
                        chkJidouSaigai.Enabled = True

                        '(標準)
                        Cmb_Enabled_Select(cboShogaininteiKbn, False)
                        cboShogaininteiKbn.SelectedIndex = 0
                        Cmb_Enabled_Select(cboShogaijihoikuKbn, True)
                        Call cboShogaijihoikuKbn_Leave(sender, e)

                        ' In the non-"1" case, both states of chkIgai lock 負担区分 and open 減免区分
                        ' alike.
                        If chkIgai.Checked = False Then
                            'チェックが付いていない場合(イレギュラー)
                            Cmb_Enabled_Select(cmbHutanKb, False)
                            cmbHutanKb.SelectedIndex = -1
                            lblHissu8.Visible = False
                            Cmb_Enabled_Select(cboGenmenKb, True)

                        Else
                            'チェックが付いている場合
                            Cmb_Enabled_Select(cmbHutanKb, False)
                            cmbHutanKb.SelectedIndex = -1
                            lblHissu8.Visible = False
                            Cmb_Enabled_Select(cboGenmenKb, True)

                        End If

                    End If

                ' The hoikuTan type needs nothing here, and its own handling is in
                ' chkIgai_CheckedChanged.
                Case hoikuTan

                Case "12"

                    ' Type "12" facilities of SHISETSU_TYPE "11" skip enabling 負担区分.
                    If ndrShisetsuData("SHISETSU_TYPE").ToString = "11" Then
                        Exit Sub
                    End If

                    If chkIgai.Checked = False Then
                        'チェックが付いていない場合(標準)
                        Cmb_Enabled_Select(cmbHutanKb, True)
                        lblHissu8.Visible = True
                    Else
                        'チェックが付いている場合(イレギュラー)
                    End If

                Case Else

                    If chkIgai.Checked = False Then
                        'チェックが付いていない場合(標準)
                        Cmb_Enabled_Select(cmbHutanKb, True)
                        lblHissu8.Visible = True
                    Else
                        'チェックが付いている場合(イレギュラー)
                    End If

            End Select

        Else
            ninteiKb = ""
        End If

    End Sub

    Private Sub cboHoikuHituyoRyo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHoikuHituyoRyo.SelectedIndexChanged

        If cboHoikuHituyoRyo.Text <> "" Then

            ' Reloads 負担区分 from list "022036", passing the trimmed last three characters of the
            ' chosen 保育必要量 as the code to filter by.
            CHutanKbSet(cmbHutanKb, "022036", "", False, cboHoikuHituyoRyo.Text.Substring(cboHoikuHituyoRyo.Text.Length - 3).Trim)


        End If

    End Sub

    Private Sub cmbHutanKb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHutanKb.SelectedIndexChanged

        ' When cmbHutanKb is cleared with SelectedIndex -1, the text is empty, so the 減免区分 set by
        ' the caller is left alone.
        If cmbHutanKb.Text <> "" Then

            ' The 減免区分 follows the chosen 負担区分 as in Excel取込 and DB更新処理: 01/21/48 give
            ' "01", 02/22/49 give "02", any other gives "00".
            Select Case cmbHutanKb.Text.Substring(cmbHutanKb.Text.Length - 3).Trim
                Case "01", "21", "48"
                    CSet(cboGenmenKb, "SK0010", "01", False)
                Case "02", "22", "49"
                    CSet(cboGenmenKb, "SK0010", "02", False)
                Case Else
                    CSet(cboGenmenKb, "SK0010", "00", False)
            End Select

        End If

    End Sub

    Public Sub Control_Location()

        ' Builds a separate, new instance of the form, so the positions printed are the designer
        ' layout, not the state of the open form.
        Dim hoge As New Frm_Jidou_Master_Main

        For Each item As Control In hoge.pnlPanel1.Controls
            ' Prints name, text, Y and X for each control on the panel and for one level of its
            ' children, not deeper.
            Console.WriteLine("{0} ,{1}, {2}, {3}", item.Name, item.Text, item.Location.Y, item.Location.X)

            For Each sub_item As Control In item.Controls
                Console.WriteLine("{0}, {1}, {2}, {3}", sub_item.Name, sub_item.Text, sub_item.Location.Y, sub_item.Location.X)

            Next

        Next

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Call Control_Location()
    End Sub

    ''' <summary>
    ''' 障害認定区分・障害児保育加算区分：選択が無い時は先頭の区分にする
    ''' </summary>
    Private Sub cboShogaininteiKbn_Leave(sender As Object, e As EventArgs) Handles cboShogaininteiKbn.Leave
        ' The item count check avoids setting index 0 on an empty list, which would throw.
        If cboShogaininteiKbn.SelectedIndex = -1 AndAlso cboShogaininteiKbn.Items.Count > 0 Then
            cboShogaininteiKbn.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboShogaijihoikuKbn_Leave(sender As Object, e As EventArgs) Handles cboShogaijihoikuKbn.Leave
        If cboShogaijihoikuKbn.SelectedIndex = -1 AndAlso cboShogaijihoikuKbn.Items.Count > 0 Then
            cboShogaijihoikuKbn.SelectedIndex = 0
        End If
    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpHosokuYMD_Kaishi.ValueChanged, dtpHosokuYMD_Syuryo.ValueChanged, dtpNinteiYMD_Kaishi.ValueChanged, dtpNinteiYMD_Syuryo.ValueChanged, dtpNyushoYMD.ValueChanged, dtpTaishoYMD.ValueChanged
        ' Each time one of the listed date pickers changes, SetTooltip is called with that picker
        ' and ToolTip1.
        SetTooltip(sender, ToolTip1)
    End Sub

End Class
