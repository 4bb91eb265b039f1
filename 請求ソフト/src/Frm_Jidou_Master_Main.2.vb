' Sets up the child-record form on load from the facility type held in ndrShisetsuData and from
' the current screen name in aryFormNm(intFormCnt). The handler first fills the combo boxes and
' enables or hides controls by facility type. It then either resets every field to defaults for a
' new entry or reads one M_JIDOUJOHO row through Npgsql and copies its columns into the controls.
' Along the way it stores several *_Taihi values and the first- and last-history flags in form
' fields. Afterwards it applies per-type overrides, read-only mode from shtMasterFlg and copy-mode
' clearing, so these later steps override whatever was loaded.
Imports Npgsql
Imports System.Text

Partial Public Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main

    Private Sub Frm_Jidou_Master_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The wait cursor is reset only at the very end; database errors are caught below, so
        ' control still reaches that reset.
        Cursor = Cursors.WaitCursor

        dtpTekiyouYMD_Syuryo.Enabled = False
        MouseWheelSetUp(Me)
        dtpNyushoYMD.Enabled = True

        lblIgai.Text = strCityNm & lblIgai.Text
        ' Moves the checkbox right by 15 pixels for each character of strCityNm after the first,
        ' so that a 3-character city name shifts it 30 pixels to clear the longer label.
        chkIgai.Location = New Point(chkIgai.Location.X + (strCityNm.Length - 1) * 15, chkIgai.Location.Y)

        lblBaseUserNm.Visible = False
        btnBaseLogOut.Visible = False
        btnBaseVersion.Visible = False

        ' Fills every combo with its code list and no selection before any mode-specific code
        ' runs; the edit path later refills several of them with the stored value as the selected
        ' entry.
        Call CSet(cmbNinteiKb, "022001", "", False, 2, "", False)                 '認定区分
        Call CHutanKbSet(cmbHutanKb, "022036", "", False, hoikuMu)                '負担区分
        Call CSet(cmbKyoudaiKb, "SK0004", "", True, 0, "", False)                 '兄弟区分
        Call CSet(cboGenmenKb, "SK0010", "", False, 0, "", False)                 '減免区分 
        Call CSet(cmbHosokuKyuhu, "022032", "", False, 0, "", False)              '補足給付
        Call CSet(cboJuGyoin, "020423", "", False, 0, "", False)
        Call CSet(cboEnchoRiyouKbn, "022032", "0", False, 0, "", False)           '延長利用区分
        Call Bunrui1CSet(cboShogaijiKbn, "028401", "", False, "999")              '障害児区分
        Call Bunrui1CSet(cboShogaininteiKbn, "028401", "", False, "803")          '障害認定区分
        Call Bunrui1CSet(cboShogaijihoikuKbn, "028401", "", False, "801")         '障害児保育加算区分
        Call CSet(cboTokureiGaito, "022008", "", False, 0, "", False)             '特例該当事由
        Call Bunrui1CSet(cboFukushokuhiMenjoKbn, "028401", "0", False, "999")     '副食費免除区分

        ' For facility type hoikuTan, the two amount text boxes are disabled and their lblHissu
        ' labels hidden; every other type enables and shows them.
        If ndrShisetsuData("SHISETSU_SBT").ToString = hoikuTan Then

            txtSiKijyunHoiku.Enabled = False
            lblHissu13.Visible = False

            txtHutanGaku.Enabled = False
            lblHissu10.Visible = False

        Else

            txtSiKijyunHoiku.Enabled = True
            lblHissu13.Visible = True

            txtHutanGaku.Enabled = True
            lblHissu10.Visible = True

        End If

        ' cboJuGyoin is enabled only for facility type "12"; the new-entry path below uses this
        ' Enabled state to choose index 0 or no selection.
        If ndrShisetsuData("SHISETSU_SBT").ToString = "12" Then
            Call Cmb_Enabled_Select(cboJuGyoin, True)
        Else
            Call Cmb_Enabled_Select(cboJuGyoin, False)
        End If

        ' The burden-category combo is always disabled here; the edit path still sets its value
        ' from the stored FUTAN_KBN.
        Call Cmb_Enabled_Select(cmbHutanKb, False)

        ' Sets which of the extension, reduction and three checkbox controls are usable by
        ' facility type; type "12" further splits on SHISETSU_TYPE "11".
        Select Case ndrShisetsuData("SHISETSU_SBT").ToString

            Case hoikuHyou, "03", "04", "05", "06"

                Call Cmb_Enabled_Select(cboEnchoRiyouKbn, False)
                Call Cmb_Enabled_Select(cboGenmenKb, False)
                chkGyoutyuu.Enabled = True
                chkJidouSaigai.Enabled = False
                chkNyouKensa.Enabled = True
                cboFukushokuhiMenjoKbn.Enabled = True

            Case hoikuTan

                Call Cmb_Enabled_Select(cboEnchoRiyouKbn, False)
                lblHissu8.Visible = False       '延長利用区分
                chkGyoutyuu.Enabled = False
                pnlGyochu.ForeColor = SystemColors.InactiveBorder
                chkJidouSaigai.Enabled = True
                chkNyouKensa.Enabled = False
                cboFukushokuhiMenjoKbn.Enabled = True

            Case "12"

                If ndrShisetsuData("SHISETSU_TYPE").ToString = "11" Then
                    Call Cmb_Enabled_Select(cboEnchoRiyouKbn, False)
                    lblHissu8.Visible = False       '延長利用区分
                    chkGyoutyuu.Enabled = False
                    chkJidouSaigai.Enabled = True
                    chkNyouKensa.Enabled = False
                Else
                    Call Cmb_Enabled_Select(cboEnchoRiyouKbn, True)                   '延長利用区分
                    Call Cmb_Enabled_Select(cboGenmenKb, False)
                    chkGyoutyuu.Enabled = False
                    chkJidouSaigai.Enabled = False
                    chkNyouKensa.Enabled = False
                End If

            Case Else

                Call Cmb_Enabled_Select(cboEnchoRiyouKbn, True)               '延長利用区分
                Call Cmb_Enabled_Select(cboGenmenKb, False)
                chkGyoutyuu.Enabled = False
                chkJidouSaigai.Enabled = False
                chkNyouKensa.Enabled = False

        End Select

        ' Removes the border of each checkbox's panel when that checkbox was disabled just above,
        ' so only usable checkboxes appear framed.
        If chkGyoutyuu.Enabled = False Then
            pnlGyochu.BorderStyle = BorderStyle.None
        End If

        If chkJidouSaigai.Enabled = False Then
            pnlSaigai.BorderStyle = BorderStyle.None
        End If

        If chkNyouKensa.Enabled = False Then
            pnlNyo.BorderStyle = BorderStyle.None
        End If

        ' Chooses which one of the three disability combos is enabled; for types "03" to "06" this
        ' depends on ninteiKb, which is read here before the database load sets it at the later
        ' CSet, so it holds whatever value the field had when Load started.
        Select Case ndrShisetsuData("SHISETSU_SBT").ToString
            Case hoikuHyou         ' 保育所保育
                Call Cmb_Enabled_Select(cboShogaijiKbn, False)
                Call Cmb_Enabled_Select(cboShogaininteiKbn, True)
                Call Cmb_Enabled_Select(cboShogaijihoikuKbn, False)
            Case hoikuTan
                Call Cmb_Enabled_Select(cboShogaijiKbn, False)
                Call Cmb_Enabled_Select(cboShogaininteiKbn, False)
                Call Cmb_Enabled_Select(cboShogaijihoikuKbn, True)
            Case "03", "04", "05", "06"
                If ninteiKb = "1" Then
                    Call Cmb_Enabled_Select(cboShogaijiKbn, False)
                    Call Cmb_Enabled_Select(cboShogaininteiKbn, True)
                    Call Cmb_Enabled_Select(cboShogaijihoikuKbn, False)
                ElseIf ninteiKb = "2" Or ninteiKb = "3" Then
                    Call Cmb_Enabled_Select(cboShogaijiKbn, False)
                    Call Cmb_Enabled_Select(cboShogaininteiKbn, False)
                    Call Cmb_Enabled_Select(cboShogaijihoikuKbn, True)
                Else
                    Call Cmb_Enabled_Select(cboShogaijiKbn, False)
                    Call Cmb_Enabled_Select(cboShogaininteiKbn, False)
                    Call Cmb_Enabled_Select(cboShogaijihoikuKbn, False)
                End If
            Case "12"
                If ndrShisetsuData("SHISETSU_TYPE").ToString = "11" Then
                    Call Cmb_Enabled_Select(cboShogaijiKbn, False)            '障害児
                    Call Cmb_Enabled_Select(cboShogaininteiKbn, False)        '障害認定
                    Call Cmb_Enabled_Select(cboShogaijihoikuKbn, True)        '障害児保育加算区分
                Else
                    Call Cmb_Enabled_Select(cboShogaijiKbn, True)            '障害児
                    Call Cmb_Enabled_Select(cboShogaininteiKbn, False)       '障害認定
                    Call Cmb_Enabled_Select(cboShogaijihoikuKbn, False)     '障害児保育加算区分
                End If
            Case Else
                Call Cmb_Enabled_Select(cboShogaijiKbn, True)
                Call Cmb_Enabled_Select(cboShogaininteiKbn, False)
                Call Cmb_Enabled_Select(cboShogaijihoikuKbn, False)
        End Select

        ' New-entry mode: every input is reset to today, empty text, zero amounts or the first
        ' list entry, and nothing is read from the database.
        If aryFormNm(intFormCnt) = "児童情報登録" Then
            dtpTekiyouYMD_Kaishi.Value = Today

            dtpTekiyouYMD_Syuryo.Value = Today
            dtpTekiyouYMD_Syuryo.Checked = False
            txtJidouShi.Text = ""
            txtJidouMei.Text = ""
            txtJidouShi_Kana.Text = ""
            txtJidouMei_Kana.Text = ""
            txtHogoshaShi.Text = ""
            txtHogoshaMei.Text = ""
            txtHogoshaShi_Kana.Text = ""
            txtHogoshaMei_Kana.Text = ""
            txtZipCd1.Text = ""
            txtZipCd2.Text = ""
            txtJusho1.Text = ""
            txtJusho2.Text = ""
            dtpJidouSeinenYMD.Value = Today
            txtDisplayNenrei.Text = "0歳児"
            chkIgai.Checked = False
            txtJidouCd.Text = ""
            dtpNinteiYMD_Kaishi.Value = Today
            dtpNinteiYMD_Syuryo.Value = Today
            dtpNinteiYMD_Syuryo.Checked = False
            cmbNinteiKb.SelectedIndex = -1


            ' The required-amount combo starts empty and disabled, and its stored code is cleared
            ' to match.
            cboHoikuHituyoRyo.SelectedIndex = -1
            cboHoikuHituyoRyo.Enabled = False
            strHoikuHitsuyoryoKbn_Taihi = ""
            txtSiKijyunHoiku.Text = "0"
            cmbHutanKb.SelectedIndex = -1

            cmbKyoudaiKb.SelectedIndex = -1
            txtHutanGaku.Text = "0"
            cboGenmenKb.SelectedIndex = -1
            ' Shows the first list item as text rather than setting SelectedIndex; the common code
            ' near the end forces SelectedIndex 0 anyway.
            cmbHosokuKyuhu.Text = cmbHosokuKyuhu.Items.Item(0)
            dtpHosokuYMD_Kaishi.Value = Today
            dtpHosokuYMD_Syuryo.Value = Today
            dtpHosokuYMD_Syuryo.Checked = False
            dtpNyushoYMD.Value = Today
            dtpTaishoYMD.Value = Today
            dtpTaishoYMD.Checked = False
            If cboJuGyoin.Enabled = True Then
                cboJuGyoin.SelectedIndex = 0
            Else
                cboJuGyoin.SelectedIndex = -1
            End If
            cboEnchoRiyouKbn.SelectedIndex = 0
            cboShogaijiKbn.SelectedIndex = 0
            cboShogaininteiKbn.SelectedIndex = 0
            cboShogaijihoikuKbn.SelectedIndex = 0
            cboTokureiGaito.SelectedIndex = 0
            chkGyoutyuu.Checked = False
            chkJidouSaigai.Checked = False
            chkNyouKensa.Checked = False
            cboFukushokuhiMenjoKbn.SelectedIndex = 0
        Else
            ' Every other mode loads one existing record keyed by the integer in lblJidouMasterPk;
            ' a non-numeric label makes CInt throw, which the Catch below reports.
            Dim Cn As New NpgsqlConnection(DBCONNECTION)
            Dim Cm As New NpgsqlCommand
            Try
                Cn.Open()

                Dim sql As New StringBuilder

                sql.Append("SELECT * ")
                sql.Append("FROM M_JIDOUJOHO ")
                sql.Append("WHERE SISETSUJIDOU_MASTER_PK = " & CInt(lblJidouMasterPk.Text))

                Cm = New NpgsqlCommand(sql.ToString, Cn)

                ' Only the first row is read; if the key matches nothing, HasRows is False and the
                ' controls keep the values set before this branch.
                Dim dRead As NpgsqlDataReader = Cm.ExecuteReader(CommandBehavior.Default)
                dRead.Read()

                If dRead.HasRows = True Then
                    ' Raw database values are kept in form fields before any control is touched,
                    ' and the Boolean flags record whether the end dates were present.
                    strNyusho_Date_Taihi = dRead("NYUSHO_DATE").ToString
                    strTaisho_Date_Taihi = dRead("TAISHO_DATE").ToString
                    If dRead("TAISHO_DATE").ToString <> "" Then
                        booTaisho_Date_Check_Taihi = True
                    Else
                        booTaisho_Date_Check_Taihi = False
                    End If
                    strJidou_Tekiyou_Start_Taihi = dRead("JIDOU_TEKIYOU_START").ToString
                    strJidou_Tekiyou_End_Taihi = dRead("JIDOU_TEKIYOU_END").ToString
                    If dRead("JIDOU_TEKIYOU_END").ToString <> "" Then
                        booJidou_Tekiyou_End_Check_Taihi = True
                    Else
                        booJidou_Tekiyou_End_Check_Taihi = False
                    End If
                    strJidou_Seinen_Date_Taihi = dRead("JIDOU_SEINEN_DATE").ToString
                    strNinteisho_No_Taihi = dRead("NINTEISHO_NO").ToString

                    ' History-add mode: with intRirekiTsuikaFlg 0 the new entry starts one month
                    ' after the stored end, or one month after today when there is no end;
                    ' intMaeRirekiUpdateFlg records which of the two cases applied.
                    If aryFormNm(intFormCnt) = "児童情報履歴追加" Then

                        If intRirekiTsuikaFlg = 0 Then

                            '履歴追加の画面から呼ばれたとき、かつ複写以外の時のみ
                            '作業月を1ヶ月後ろにずらす

                            If dRead("JIDOU_TEKIYOU_END").ToString <> "" Then
                                dtpTekiyouYMD_Kaishi.Value = DateAdd("m", 1, DateTime.Parse(Format(CInt(dRead("JIDOU_TEKIYOU_END") & hoikuTan), "0000/00/00")))
                                intMaeRirekiUpdateFlg = 0
                            Else
                                dtpTekiyouYMD_Kaishi.Value = DateAdd("m", 1, Today)
                                intMaeRirekiUpdateFlg = 1

                            End If

                            ' NYUSHO_DATE is read as a 10-character text whose characters 1-4, 6-7
                            ' and 9-10 hold year, month and day, so separators are expected at
                            ' positions 5 and 8. The admission date is then locked for the added
                            ' history entry.
                            dtpNyushoYMD.Value = CDate(Mid(dRead("NYUSHO_DATE"), 1, 4) & "/" & Mid(dRead("NYUSHO_DATE"), 6, 2) & "/" & Mid(dRead("NYUSHO_DATE"), 9, 2))
                            dtpNyushoYMD.Enabled = False

                        Else
                            '履歴の複写時
                            dtpTekiyouYMD_Kaishi.Value = Today
                            dtpNyushoYMD.Value = Today
                        End If

                        ' An added history entry always starts with no period end and no leaving
                        ' date, whether or not the copied row had them.
                        dtpTekiyouYMD_Syuryo.Value = Today
                        dtpTekiyouYMD_Syuryo.Checked = False

                        dtpTaishoYMD.Value = Today
                        dtpTaishoYMD.Checked = False

                    Else
                        ' JIDOU_TEKIYOU_START is a six-character year-month value; CDate of
                        ' "yyyy/MM" yields the first day of that month.
                        dtpTekiyouYMD_Kaishi.Value = CDate(Mid(dRead("JIDOU_TEKIYOU_START"), 1, 4) & "/" & Mid(dRead("JIDOU_TEKIYOU_START"), 5, 2))

                        If dRead("JIDOU_TEKIYOU_END").ToString <> "" Then
                            dtpTekiyouYMD_Syuryo.Value = CDate(Mid(dRead("JIDOU_TEKIYOU_END"), 1, 4) & "/" & Mid(dRead("JIDOU_TEKIYOU_END"), 5, 2))
                            dtpTekiyouYMD_Syuryo.Checked = True
                        Else
                            dtpTekiyouYMD_Syuryo.Value = Today
                            dtpTekiyouYMD_Syuryo.Checked = False
                        End If

                        dtpNyushoYMD.Value = CDate(Mid(dRead("NYUSHO_DATE"), 1, 4) & "/" & Mid(dRead("NYUSHO_DATE"), 6, 2) & "/" & Mid(dRead("NYUSHO_DATE"), 9, 2))

                        If dRead("TAISHO_DATE").ToString <> "" Then
                            dtpTaishoYMD.Value = CDate(Mid(dRead("TAISHO_DATE"), 1, 4) & "/" & Mid(dRead("TAISHO_DATE"), 6, 2) & "/" & Mid(dRead("TAISHO_DATE"), 9, 2))
                            dtpTaishoYMD.Checked = True
                        Else
                            dtpTaishoYMD.Value = Today
                            dtpTaishoYMD.Checked = False
                        End If
                    End If

                    ' Flags the record as the first history entry when its start month equals the
                    ' year and month of NYUSHO_DATE.
                    If dRead("JIDOU_TEKIYOU_START").ToString = Mid(dRead("NYUSHO_DATE"), 1, 4) & Mid(dRead("NYUSHO_DATE"), 6, 2) Then
                        intFirstRirekiFlg = 1
                    Else
                        intFirstRirekiFlg = 0
                    End If

                    ' Flags the record as the last entry only when both the end month and the
                    ' leaving date exist and the end month equals the leaving date's year and
                    ' month; otherwise the flag is 0.
                    If dRead("JIDOU_TEKIYOU_END").ToString <> "" And dRead("TAISHO_DATE").ToString <> "" Then
                        If dRead("JIDOU_TEKIYOU_END").ToString = Mid(dRead("TAISHO_DATE"), 1, 4) & Mid(dRead("TAISHO_DATE"), 6, 2) Then
                            intLastRirekiFlg = 1
                        Else
                            intLastRirekiFlg = 0
                        End If
                    Else
                        intLastRirekiFlg = 0
                    End If

                    ' Kanji names are split at the first full-width space and kana names at a
                    ' half-width space. If the full-width space is missing, IndexOf returns -1, Substring
                    ' throws, and every field after this one stays unfilled after the error
                    ' message.
                    txtJidouShi.Text = CStr(dRead("JIDOU_NAME").Substring(0, dRead("JIDOU_NAME").IndexOf("　")))
                    txtJidouMei.Text = CStr(dRead("JIDOU_NAME").Substring(dRead("JIDOU_NAME").IndexOf("　") + 1))
                    ' Math.Max keeps the kana surname from throwing when no half-width space
                    ' exists: the surname becomes empty, and because IndexOf returns -1, the next
                    ' line starts at index 0 and puts the whole kana name into the given-name box.
                    txtJidouShi_Kana.Text = CStr(dRead("JIDOU_KANA_NAME").Substring(0, Math.Max(0, dRead("JIDOU_KANA_NAME").ToString.IndexOf(" "))))
                    txtJidouMei_Kana.Text = CStr(dRead("JIDOU_KANA_NAME").Substring(dRead("JIDOU_KANA_NAME").IndexOf(" ") + 1))
                    If dRead("JIDOU_HOGOSHANAME").ToString <> "" Then
                        ' The guardian's kanji name is split the same way as the child's, so a
                        ' non-empty name without a full-width space also throws here.
                        txtHogoshaShi.Text = CStr(dRead("JIDOU_HOGOSHANAME").Substring(0, dRead("JIDOU_HOGOSHANAME").IndexOf("　")))
                        txtHogoshaMei.Text = CStr(dRead("JIDOU_HOGOSHANAME").Substring(dRead("JIDOU_HOGOSHANAME").IndexOf("　") + 1))
                    Else
                        txtHogoshaShi.Text = ""
                        txtHogoshaMei.Text = ""
                    End If
                    If dRead("JIDOU_HOGOSHA_KANA_NAME").ToString <> "" Then
                        txtHogoshaShi_Kana.Text = CStr(dRead("JIDOU_HOGOSHA_KANA_NAME").Substring(0, Math.Max(0, dRead("JIDOU_HOGOSHA_KANA_NAME").ToString.IndexOf(" "))))
                        txtHogoshaMei_Kana.Text = CStr(dRead("JIDOU_HOGOSHA_KANA_NAME").Substring(dRead("JIDOU_HOGOSHA_KANA_NAME").IndexOf(" ") + 1))
                    Else
                        txtHogoshaShi_Kana.Text = ""
                        txtHogoshaMei_Kana.Text = ""
                    End If
                    If dRead("ZIP").ToString <> "" Then
                        ' ZIP is split into its first three characters and the next four, matching
                        ' the two postcode boxes.
                        txtZipCd1.Text = Mid(dRead("ZIP").ToString, 1, 3)
                        txtZipCd2.Text = Mid(dRead("ZIP").ToString, 4, 4)
                    Else
                        txtZipCd1.Text = ""
                        txtZipCd2.Text = ""
                    End If
                    txtJusho1.Text = dRead("JIDOU_ADDRESS1").ToString
                    txtJusho2.Text = dRead("JIDOU_ADDRESS2").ToString
                    dtpJidouSeinenYMD.Value = CDate(Mid(dRead("JIDOU_SEINEN_DATE"), 1, 4) & "/" & Mid(dRead("JIDOU_SEINEN_DATE"), 6, 2) & "/" & Mid(dRead("JIDOU_SEINEN_DATE"), 9, 2))
                    ' The age label uses the year of the date three months before now, so a date
                    ' in January to March passes the previous calendar year.
                    txtDisplayNenrei.Text = ClassNenreiSet(dRead("JIDOU_SEINEN_DATE"), Year(DateAdd("m", -3, Now())))
                    If dRead("SHIGAIJIDOU_FLG").ToString = "1" Then
                        chkIgai.Checked = True
                    Else
                        chkIgai.Checked = False
                    End If
                    txtJidouCd.Text = dRead("NINTEISHO_NO").ToString
                    If dRead("NINTEIYUKOU_START").ToString <> "" Then
                        dtpNinteiYMD_Kaishi.Value = CDate(Mid(dRead("NINTEIYUKOU_START"), 1, 4) & "/" & Mid(dRead("NINTEIYUKOU_START"), 6, 2) & "/" & Mid(dRead("NINTEIYUKOU_START"), 9, 2))
                    Else
                        dtpNinteiYMD_Kaishi.Value = Today
                    End If
                    If dRead("NINTEIYUKOU_END").ToString <> "" Then
                        dtpNinteiYMD_Syuryo.Value = CDate(Mid(dRead("NINTEIYUKOU_END"), 1, 4) & "/" & Mid(dRead("NINTEIYUKOU_END"), 6, 2) & "/" & Mid(dRead("NINTEIYUKOU_END"), 9, 2))

                        dtpNinteiYMD_Syuryo.Checked = True
                    Else
                        dtpNinteiYMD_Syuryo.Value = Today
                        dtpNinteiYMD_Syuryo.Checked = False
                    End If
                    ' Refilling the combo with the stored NINTEI_KBN selects it; the code is then
                    ' taken back from the last three characters of the displayed text, trimmed, so
                    ' the combo text must end with the code.
                    Call CSet(cmbNinteiKb, "022001", dRead("NINTEI_KBN").ToString, False, 2, "", False)
                    ninteiKb = cmbNinteiKb.Text.Substring(cmbNinteiKb.Text.Length - 3).Trim
                    strNinteiKbn_Taihi = ninteiKb

                    Dim sorting As String = ""

                    ' The first certification entry uses list "020422" for the required-amount
                    ' combo, and any other entry uses "022005".
                    If cmbNinteiKb.SelectedIndex = 0 Then
                        sorting = "020422"
                    Else
                        sorting = "022005"
                    End If

                    Call CSet(cboHoikuHituyoRyo, sorting, dRead("HOIKUHITSUYORYO_KBN").ToString, False, 0, "", False)
                    ' Same last-three-characters rule as for the certification code; this value is
                    ' held in a form field for later use.
                    strHoikuHitsuyoryoKbn_Taihi = cboHoikuHituyoRyo.Text.Substring(cboHoikuHituyoRyo.Text.Length - 3).Trim

                    ' Amounts pass through KinGakuChk before display rather than being shown raw.
                    txtSiKijyunHoiku.Text = KinGakuChk(dRead("SHIKIJUN_HOIKURYO"))
                    ' The burden-category list is rebuilt with the stored HOIKUHITSUYORYO_KBN as
                    ' its last argument, whereas the first fill used hoikuMu.
                    Call CHutanKbSet(cmbHutanKb, "022036", dRead("FUTAN_KBN").ToString, False, dRead("HOIKUHITSUYORYO_KBN").ToString)

                    Call CSet(cmbKyoudaiKb, "SK0004", dRead("KYOUDAI_KBN").ToString, True, 0, "", False)
                    txtHutanGaku.Text = KinGakuChk(dRead("RIYOUSHAFUTANGAKU"))
                    Call CSet(cboGenmenKb, "SK0010", dRead("FUTAN_KBN_KUNI").ToString, False, 0, "", False)
                    Call CSet(cmbHosokuKyuhu, "022032", dRead("HOSOKUKYUHU").ToString, False, 0, "", False)
                    If dRead("HOSOKUTEKIYOU_START").ToString <> "" Then
                        dtpHosokuYMD_Kaishi.Value = CDate(Mid(dRead("HOSOKUTEKIYOU_START"), 1, 4) & "/" & Mid(dRead("HOSOKUTEKIYOU_START"), 6, 2) & "/" & Mid(dRead("HOSOKUTEKIYOU_START"), 9, 2))
                    Else
                        dtpHosokuYMD_Kaishi.Value = Today
                    End If
                    If dRead("HOSOKUTEKIYOU_END").ToString <> "" Then
                        dtpHosokuYMD_Syuryo.Value = CDate(Mid(dRead("HOSOKUTEKIYOU_END"), 1, 4) & "/" & Mid(dRead("HOSOKUTEKIYOU_END"), 6, 2) & "/" & Mid(dRead("HOSOKUTEKIYOU_END"), 9, 2))

                        dtpHosokuYMD_Syuryo.Checked = True
                    Else
                        dtpHosokuYMD_Syuryo.Value = Today
                        dtpHosokuYMD_Syuryo.Checked = False
                    End If
                    Call CSet(cboJuGyoin, "020423", dRead("JUGYOUINWAKJIOU_FLG").ToString, False, 0, "", False)
                    Call CSet(cboEnchoRiyouKbn, "022032", dRead("ENCHOU_RIYOU_KBN").ToString, False, 0, "", False)
                    Call Bunrui1CSet(cboShogaijiKbn, "028401", dRead("SHOGAIJI_KBN").ToString, False, "999")
                    Call Bunrui1CSet(cboShogaininteiKbn, "028401", dRead("SHOGAININTEI_KBN").ToString, False, "803")
                    Call Bunrui1CSet(cboShogaijihoikuKbn, "028401", dRead("SHOGAIJIHOIKU_KBN").ToString, False, "801")
                    Call CSet(cboTokureiGaito, "022008", dRead("TOKUREI_GAITOU_JIYU").ToString, False, 0, "", False)
                    ' YOBI_04 to YOBI_06 hold "1" for a checked box, and any other value,
                    ' including empty, leaves it unchecked.
                    If dRead("YOBI_04").ToString = "1" Then
                        chkGyoutyuu.Checked = True
                    Else
                        chkGyoutyuu.Checked = False
                    End If
                    If dRead("YOBI_05").ToString = "1" Then
                        chkJidouSaigai.Checked = True
                    Else
                        chkJidouSaigai.Checked = False
                    End If
                    If dRead("YOBI_06").ToString = "1" Then
                        chkNyouKensa.Checked = True
                    Else
                        chkNyouKensa.Checked = False
                    End If
                    ' YOBI_07 supplies the stored value for the side-dish exemption combo, using
                    ' the same list and "999" argument as the first fill.
                    Call Bunrui1CSet(cboFukushokuhiMenjoKbn, "028401", dRead("YOBI_07").ToString, False, "999")
                End If

                dRead.Close()

            Catch ex As Exception
                ' On any failure the user sees the message and it is logged with the user id;
                ' loading then goes on with whatever fields were already filled.
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Finally
                ' The command is disposed and the connection closed on both the success and the
                ' error path.
                Cm.Dispose()
                Cn.Close()
            End Try
        End If

        ' shtMasterFlg 0 is the editable mode: the execute button is shown and the window is
        ' placed at the stored coordinates. Any other value disables every control through
        ' EnabledControl and leaves only the scroll box and the back button usable.
        If shtMasterFlg = 0 Then
            btnExec.Visible = True
            brnBaseExit.Visible = False
            btnBaseMenu.Visible = False
            Location = New System.Drawing.Point(intLocationX, intLocationY)

            btnBackSansho.Visible = True
            txtScroll.Enabled = False

        Else
            Call EnabledControl(Me, False)
            btnExec.Visible = False
            brnBaseExit.Visible = False
            btnBaseMenu.Visible = False

            btnBackSansho.Visible = True
            txtScroll.Enabled = True
        End If

        ' Per-type overrides applied after loading, so they replace stored values: for these types
        ' the extension combo goes back to its first entry and the burden category is cleared.
        Select Case ndrShisetsuData("SHISETSU_SBT").ToString
            Case "03", "04", "05", "06"
                If ninteiKb = "2" Or ninteiKb = "3" Then
                    cboEnchoRiyouKbn.SelectedIndex = 0
                    cmbHutanKb.SelectedIndex = -1
                End If
            Case hoikuTan
                cboEnchoRiyouKbn.SelectedIndex = 0
                cmbHutanKb.SelectedIndex = -1
            Case "12"
                If ndrShisetsuData("SHISETSU_TYPE").ToString = "11" Then
                    cboEnchoRiyouKbn.SelectedIndex = 0
                    cmbHutanKb.SelectedIndex = -1
                Else

                    ' For type "12" with a SHISETSU_TYPE other than "11", the three checkboxes are
                    ' forced off, matching their disabled state set earlier.
                    chkGyoutyuu.Checked = False
                    chkJidouSaigai.Checked = False
                    chkNyouKensa.Checked = False

                End If
            ' For types "10" and "09", editable mode selects the second extension entry and
            ' overrides the loaded value; read-only mode keeps the stored one.
            Case "10", "09"
                If shtMasterFlg = 0 Then                                              '登録の時のみ
                    cboEnchoRiyouKbn.SelectedIndex = 1
                End If
        End Select

        ' Copy mode keeps the loaded names, categories and amounts but resets all period dates to
        ' today and clears the certificate number, postcode, address and outside-city flag, so
        ' these must be entered again.
        If aryFormNm(intFormCnt) = "児童情報複写" Then
            dtpTekiyouYMD_Kaishi.Value = Today
            dtpTekiyouYMD_Syuryo.Value = Today
            dtpTekiyouYMD_Syuryo.Checked = False

            dtpNinteiYMD_Kaishi.Value = Today
            dtpNinteiYMD_Syuryo.Value = Today
            dtpNinteiYMD_Syuryo.Checked = False

            dtpNyushoYMD.Value = Today
            dtpTaishoYMD.Value = Today
            dtpTaishoYMD.Checked = False

            chkIgai.Checked = False
            txtJidouCd.Text = ""
            txtZipCd1.Text = ""
            txtZipCd2.Text = ""
            txtJusho1.Text = ""
            txtJusho2.Text = ""
        End If

        ' In every mode the supplementary-benefit combo is reset to its first entry, disabled and
        ' hidden along with its date range, whatever value was loaded.
        cmbHosokuKyuhu.SelectedIndex = 0
        Call Cmb_Enabled_Select(cmbHosokuKyuhu, False)

        lblHosokuKyuhu.Visible = False
        cmbHosokuKyuhu.Visible = False

        lblHosokuYMD.Visible = False
        dtpHosokuYMD_Kaishi.Visible = False
        lblKara3.Visible = False
        dtpHosokuYMD_Syuryo.Visible = False

        'DefaultCalendarNameが「和暦」なら 手動で「和暦」を設定
        If Me.DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            dtpTekiyouYMD_Kaishi.CustomFormat = "gg y年M月"
            dtpTekiyouYMD_Syuryo.CustomFormat = "gg y年M月"
        End If
        Cursor = Cursors.Default

    End Sub
End Class
