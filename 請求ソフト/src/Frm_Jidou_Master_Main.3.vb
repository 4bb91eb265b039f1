Imports System.Text
Imports Npgsql
Imports Ionic


Partial Public Class Frm_Jidou_Master_Main
    Inherits Frm_Base_Main


    ''' <summary>
    ''' Leaves the form without saving. It steps the form counter back one, clears shtMasterFlg and
    ''' sets intBackBtnFlg to 1, so code that reads these after the close can tell this form was
    ''' left with the back button rather than after a successful save.
    ''' </summary>
    Private Sub btnBackSansho_Click(sender As Object, e As EventArgs) Handles btnBackSansho.Click

        ' aryFormNm(intFormCnt) gives the mode name of the current form, so the counter has to
        ' drop by one as this form closes.
        intFormCnt -= 1
        shtMasterFlg = 0
        '戻るボタンを押下した場合にフラグを立てる
        intBackBtnFlg = 1
        Me.Close()

    End Sub


    ''' <summary>
    ''' Main save handler. It checks the leaving date against the history, checks for a duplicate
    ''' certificate number, and runs Check_Items and then Exec. It then builds one INSERT or UPDATE
    ''' and runs it between Data_Koushin_Start and Data_Koushin_End. Next it spreads changed dates
    ''' and numbers to the other history rows, reports the result and closes. Any failed check
    ''' returns early and leaves the form open with its input intact.
    ''' </summary>
    Private Sub btnBaseExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click


        ' In "児童情報修正" mode, a saved start month that differs from the newest start month for the
        ' same facility and certificate number means an older history row is being edited, and its
        ' end month is kept as entered. And does not short-circuit, so the database lookup runs in
        ' every mode. When no history exists, the lookup returns Nothing, which formats as
        ' "000101" and never equals a stored month.
        If aryFormNm(intFormCnt) = "児童情報修正" And strJidou_Tekiyou_Start_Taihi <> Get_Saishin_TekiyouYMD_Kaishi.ToString("yyyyMM") Then
            ' On an older row that had a leaving date when it was loaded, clearing the leaving
            ' date is refused. The user is told to edit the newest history row instead.
            If booTaisho_Date_Check_Taihi = True Then
                If Me.dtpTaishoYMD.Checked = False Then
                    MsgBox("退所日を削除する場合は、最新の履歴を修正してください。", vbExclamation, "エラー")
                    Return
                End If
            End If
        Else
            ' For the newest row and for every other mode, the end month mirrors the leaving date.
            ' Both the value and the checked state are copied, so an unset leaving date leaves the
            ' end month open and it is saved as NULL.
            dtpTekiyouYMD_Syuryo.Value = dtpTaishoYMD.Value

            If dtpTaishoYMD.Checked = True Then
                dtpTekiyouYMD_Syuryo.Checked = True
            Else
                dtpTekiyouYMD_Syuryo.Checked = False
            End If
        End If

        ' blnRes stays True unless the duplicate check below runs and finds a matching row.
        Dim blnRes As Boolean = True

        ' The duplicate check runs only when editing or adding history, and only if the number
        ' differs from the one loaded at display time. An unchanged number would always match its
        ' own rows. Register and copy modes skip this check.
        If aryFormNm(intFormCnt) = "児童情報修正" Or aryFormNm(intFormCnt) = "児童情報履歴追加" Then
            '※修正/履歴追加時　認定書番号名称重複チェック
            If strNinteisho_No_Taihi <> txtJidouCd.Text.Trim Then
                blnRes = chkNinteisyono()
            End If
        End If


        ' A duplicate number stops the save here, before any SQL is built.
        If Not blnRes Then
            MsgBox("すでに同じ認定証番号のレコードが存在します。認定証番号を確認してください。", vbExclamation, "エラー")

        Else
            ' Check_Items returning 1 means validation failed. The empty Then branch does nothing,
            ' so the user stays on the form. Exec returning False also ends the save silently.
            If Check_Items() = 1 Then
            Else
                If Exec() Then
                    '更新sql作成
                    Dim sb As New StringBuilder
                    ' Register, history add and copy each insert a new row. Every other mode
                    ' updates the row whose key is shown in lblJidouMasterPk.
                    If aryFormNm(intFormCnt) = "児童情報登録" Or aryFormNm(intFormCnt) = "児童情報履歴追加" Or aryFormNm(intFormCnt) = "児童情報複写" Then
                        '施設児童マスタ登録(追加・複写)
                        sb.Append("INSERT INTO ")
                        ' The INSERT has no column list, so the values must follow the table's
                        ' column order exactly. Adding, removing or reordering any Append below
                        ' either breaks the statement or shifts data into the wrong columns.
                        sb.Append("M_JIDOUJOHO VALUES(")
                        ' The primary key comes from the table's sequence, so the new row never
                        ' reuses the key of the row it was copied from.
                        sb.Append("nextval('m_jidoujoho_sisetsujidou_master_pk_seq'),")
                        sb.Append("'" & ndrShisetsuData("SHISETSU_NO") & "',")
                        ' Months are stored as six-character yyyyMM text. For example, April 2024
                        ' becomes '202404'.
                        sb.Append("'" & dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") & "',")
                        '「最新が優先」ボタン(デフォルト)でない場合は終了年月にNull(空)を代入
                        If dtpTekiyouYMD_Syuryo.Checked = True Then
                            sb.Append("'" & dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM") & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        ' Surname and given name are joined with a full-width space. Single quotes
                        ' are doubled so the name stays one SQL string literal.
                        sb.Append("'" & (txtJidouShi.Text & "　" & txtJidouMei.Text).Replace("'", "''") & "',")
                        ' The kana parts are joined with a half-width space, and StrConv with
                        ' vbNarrow turns full-width characters into half-width ones before
                        ' quoting.
                        sb.Append("'" & StrConv((txtJidouShi_Kana.Text & " " & txtJidouMei_Kana.Text), vbNarrow).Replace("'", "''") & "',")
                        '保護者情報の登録
                        If txtHogoshaShi.Text <> "" Then
                            sb.Append("'" & (txtHogoshaShi.Text & "　" & txtHogoshaMei.Text).Replace("'", "''") & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        If txtHogoshaShi_Kana.Text <> "" Then
                            sb.Append("'" & StrConv((txtHogoshaShi_Kana.Text & " " & txtHogoshaMei_Kana.Text), vbNarrow).Replace("'", "''") & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        ' The two postcode boxes are joined before NullChk. For example, "123" and
                        ' "4567" become "1234567".
                        sb.Append(NullChk(txtZipCd1.Text & txtZipCd2.Text) & ",")
                        sb.Append(NullChk(txtJusho1.Text) & ",")
                        sb.Append(NullChk(txtJusho2.Text) & ",")
                        ' This Date is turned into text by implicit conversion, which follows the
                        ' machine's culture settings. That differs from the explicit yyyyMM and
                        ' yyyy-MM-dd HH:mm:ss formats used elsewhere. The other date pickers below
                        ' are written the same way.
                        sb.Append("'" & dtpJidouSeinenYMD.Value & "',")
                        ' This flag is stored as the text '1' or '0'. The check boxes further down
                        ' store '1' or NULL instead.
                        If Me.chkIgai.Checked Then
                            sb.Append("'" & 1 & "',")
                        Else
                            sb.Append("'" & 0 & "',")
                        End If
                        sb.Append("'" & txtJidouCd.Text.Replace("'", "''") & "',")
                        sb.Append("'" & dtpNinteiYMD_Kaishi.Value & "',")
                        If dtpNinteiYMD_Syuryo.Checked = True Then
                            sb.Append("'" & dtpNinteiYMD_Syuryo.Value & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        ' Combo items hold a name, 100 spaces, then the system code (see
                        ' CHutanKbSet). Taking the last three characters and trimming gets the
                        ' code back. For example, a name + spaces + "02" gives " 02", which
                        ' becomes "02". This works for codes of up to three characters. Combos
                        ' read this way without an empty-text check need a selected item, because
                        ' Substring throws on text shorter than three characters.
                        sb.Append(NullChk(cmbNinteiKb.Text.Substring(cmbNinteiKb.Text.Length - 3).Trim) & ",")
                        sb.Append(NullChk(cboHoikuHituyoRyo.Text.Substring(cboHoikuHituyoRyo.Text.Length - 3).Trim) & ",")
                        ' CInt needs numeric text here. Unlike the UPDATE branch, there is no case
                        ' that writes NULL for empty text.
                        sb.Append(CInt(txtSiKijyunHoiku.Text) & ",")
                        ' Combos that can be left blank are written as NULL explicitly, so they
                        ' never reach the Substring call.
                        If cmbHutanKb.Text = "" Then
                            sb.Append("Null,")
                        Else
                            sb.Append(NullChk(cmbHutanKb.Text.Substring(cmbHutanKb.Text.Length - 3).Trim) & ",")
                        End If
                        If cboGenmenKb.Text = "" Then
                            sb.Append("Null,")
                        Else
                            sb.Append(NullChk(cboGenmenKb.Text.Substring(cboGenmenKb.Text.Length - 3).Trim) & ",")
                        End If
                        If cmbKyoudaiKb.Text = "" Then
                            sb.Append("Null,")
                        Else
                            sb.Append(NullChk(cmbKyoudaiKb.Text.Substring(cmbKyoudaiKb.Text.Length - 3).Trim) & ",")
                        End If
                        sb.Append(CInt(txtHutanGaku.Text) & ",")
                        If cmbHosokuKyuhu.Text <> "" Then
                            sb.Append(NullChk(cmbHosokuKyuhu.Text.Substring(cmbHosokuKyuhu.Text.Length - 3).Trim) & ",")
                        Else
                            sb.Append("NULL,")
                        End If
                        ' The support start date is written when its picker is enabled. The
                        ' support end date is written only when its picker is checked.
                        If dtpHosokuYMD_Kaishi.Enabled = True Then
                            sb.Append("'" & dtpHosokuYMD_Kaishi.Value & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        If dtpHosokuYMD_Syuryo.Checked = True Then
                            sb.Append("'" & dtpHosokuYMD_Syuryo.Value & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        ' These two positions are always written as NULL by this insert.
                        sb.Append("NULL,NULL,")
                        sb.Append("'" & dtpNyushoYMD.Value & "',")
                        If dtpTaishoYMD.Checked = True Then
                            sb.Append("'" & dtpTaishoYMD.Value & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        If cboJuGyoin.Text = "" Then
                            sb.Append("Null,")
                        Else
                            sb.Append(NullChk(cboJuGyoin.Text.Substring(cboJuGyoin.Text.Length - 3).Trim) & ",")
                        End If
                        sb.Append(NullChk(cboEnchoRiyouKbn.Text.Substring(cboEnchoRiyouKbn.Text.Length - 3).Trim) & ",")
                        sb.Append(NullChk(cboShogaijiKbn.Text.Substring(cboShogaijiKbn.Text.Length - 3).Trim) & ",")
                        sb.Append(NullChk(cboShogaininteiKbn.Text.Substring(cboShogaininteiKbn.Text.Length - 3).Trim) & ",")
                        sb.Append(NullChk(cboShogaijihoikuKbn.Text.Substring(cboShogaijihoikuKbn.Text.Length - 3).Trim) & ",")
                        sb.Append(NullChk(cboTokureiGaito.Text.Substring(cboTokureiGaito.Text.Length - 3).Trim) & ",")
                        ' One timestamp is taken and used for both the created and updated
                        ' columns, so the two match exactly on a new row. The same user id and
                        ' name are written as both creator and updater.
                        Dim dtmNow As DateTime = Now
                        sb.Append("'" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                        sb.Append("'" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                        sb.Append("'" & strUser_Id & "',")
                        sb.Append("'" & strUser_Name.Replace("'", "''") & "',")
                        sb.Append("'" & strUser_Id & "',")
                        sb.Append("'" & strUser_Name.Replace("'", "''") & "',")
                        ' The master and billing version strings are stamped on every inserted or
                        ' updated row.
                        sb.Append("'" & strMasterVer & "',")
                        sb.Append("'" & strSeikyuVer & "',")
                        sb.Append("NULL, ")
                        sb.Append("NULL, ")
                        sb.Append("NULL,")
                        ' These three check boxes store '1' when checked and NULL when unchecked.
                        ' The UPDATE branch writes them to YOBI_04 to YOBI_06.
                        If chkGyoutyuu.Checked Then
                            sb.Append("'" & 1 & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        If chkJidouSaigai.Checked Then
                            sb.Append("'" & 1 & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        If chkNyouKensa.Checked Then
                            sb.Append("'" & 1 & "',")
                        Else
                            sb.Append("NULL,")
                        End If
                        ' In the UPDATE branch, this value goes to YOBI_07.
                        sb.Append(NullChk(cboFukushokuhiMenjoKbn.Text.Substring(cboFukushokuhiMenjoKbn.Text.Length - 3).Trim) & ",")

                        ' The remaining columns are filled with NULL. The count of NULLs must
                        ' match the number of columns left in the table.
                        sb.Append("NULL,")
                        sb.Append("NULL,")
                        sb.Append("NULL,")
                        sb.Append("NULL,")
                        sb.Append("NULL,")
                        sb.Append("NULL,")
                        sb.Append("NULL,")
                        sb.Append("NULL)")
                    Else
                        '修正処理の場合
                        '施設児童マスタ更新
                        sb.Append("UPDATE ")
                        ' The UPDATE names each column, so the order of the Appends does not
                        ' matter here. The commas do matter: each SET item ends with a comma
                        ' except YOBI_06, and YOBI_07 supplies its own leading comma.
                        sb.Append("M_JIDOUJOHO SET ")
                        sb.Append("JIDOU_TEKIYOU_START = '" & dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM") & "',")
                        '「最新が優先」ボタン(デフォルト)でない場合は終了年月にNull(空)を代入
                        If dtpTekiyouYMD_Syuryo.Checked = True Then
                            sb.Append("JIDOU_TEKIYOU_END = '" & dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM") & "',")
                        Else
                            ' Unchecking the end month reopens the row's period by writing NULL.
                            sb.Append("JIDOU_TEKIYOU_END = NULL,")

                        End If

                        sb.Append("JIDOU_NAME = '" & (txtJidouShi.Text & "　" & txtJidouMei.Text).Replace("'", "''") & "',")
                        sb.Append("JIDOU_KANA_NAME = '" & StrConv((txtJidouShi_Kana.Text & " " & txtJidouMei_Kana.Text), vbNarrow).Replace("'", "''") & "',")
                        '保護者情報の登録
                        If txtHogoshaShi.Text <> "" Then
                            sb.Append("JIDOU_HOGOSHANAME = '" & (txtHogoshaShi.Text & "　" & txtHogoshaMei.Text).Replace("'", "''") & "',")
                        Else
                            sb.Append("JIDOU_HOGOSHANAME = NULL,")
                        End If
                        If txtHogoshaShi_Kana.Text <> "" Then
                            sb.Append("JIDOU_HOGOSHA_KANA_NAME = '" & StrConv((txtHogoshaShi_Kana.Text & " " & txtHogoshaMei_Kana.Text), vbNarrow).Replace("'", "''") & "',")
                        Else
                            sb.Append("JIDOU_HOGOSHA_KANA_NAME = NULL,")
                        End If
                        ' NULL handling of the postcode and addresses is left to NullChk, the same
                        ' as in the insert.
                        sb.Append("ZIP = " & NullChk(txtZipCd1.Text & txtZipCd2.Text) & ",")
                        sb.Append("JIDOU_ADDRESS1 = " & NullChk(txtJusho1.Text) & ",")
                        sb.Append("JIDOU_ADDRESS2 = " & NullChk(txtJusho2.Text) & ",")
                        sb.Append("JIDOU_SEINEN_DATE = '" & dtpJidouSeinenYMD.Value & "',")
                        If Me.chkIgai.Checked Then
                            sb.Append("SHIGAIJIDOU_FLG = '" & 1 & "',")
                        Else
                            sb.Append("SHIGAIJIDOU_FLG = '" & 0 & "',")
                        End If

                        sb.Append("NINTEISHO_NO = '" & txtJidouCd.Text.Replace("'", "''") & "',")
                        sb.Append("NINTEIYUKOU_START = '" & dtpNinteiYMD_Kaishi.Value & "',")
                        If dtpNinteiYMD_Syuryo.Checked = True Then
                            sb.Append("NINTEIYUKOU_END = '" & dtpNinteiYMD_Syuryo.Value & "',")
                        Else
                            sb.Append("NINTEIYUKOU_END = NULL,")
                        End If
                        sb.Append("NINTEI_KBN = " & NullChk(cmbNinteiKb.Text.Substring(cmbNinteiKb.Text.Length - 3).Trim) & ",")
                        sb.Append("HOIKUHITSUYORYO_KBN = " & NullChk(cboHoikuHituyoRyo.Text.Substring(cboHoikuHituyoRyo.Text.Length - 3).Trim) & ",")

                        ' Unlike the insert, an empty standard fee is saved as NULL instead of
                        ' going through CInt.
                        If txtSiKijyunHoiku.Text = "" Then
                            sb.Append("SHIKIJUN_HOIKURYO = Null,")
                        Else
                            sb.Append("SHIKIJUN_HOIKURYO = " & CInt(txtSiKijyunHoiku.Text) & ",")
                        End If

                        If cmbHutanKb.Text = "" Then
                            sb.Append("FUTAN_KBN = Null,")
                        Else
                            sb.Append("FUTAN_KBN = " & NullChk(cmbHutanKb.Text.Substring(cmbHutanKb.Text.Length - 3).Trim) & ",")
                        End If

                        If cmbKyoudaiKb.Text = "" Then
                            sb.Append("KYOUDAI_KBN = Null,")
                        Else
                            sb.Append("KYOUDAI_KBN = " & NullChk(cmbKyoudaiKb.Text.Substring(cmbKyoudaiKb.Text.Length - 3).Trim) & ",")
                        End If

                        ' CInt needs numeric text. An empty or non-numeric charge amount throws
                        ' here, before any database work starts.
                        sb.Append("RIYOUSHAFUTANGAKU = " & CInt(txtHutanGaku.Text) & ",")

                        If cboGenmenKb.Text = "" Then
                            ' The reduction combo writes FUTAN_KBN_KUNI. In the insert, the same
                            ' value is placed straight after the charge category.
                            sb.Append("FUTAN_KBN_KUNI = Null,")
                        Else
                            sb.Append("FUTAN_KBN_KUNI = " & NullChk(cboGenmenKb.Text.Substring(cboGenmenKb.Text.Length - 3).Trim) & ",")
                        End If


                        If cmbHosokuKyuhu.Text <> "" Then
                            sb.Append("HOSOKUKYUHU = " & NullChk(cmbHosokuKyuhu.Text.Substring(cmbHosokuKyuhu.Text.Length - 3).Trim) & ",")
                        Else
                            sb.Append("HOSOKUKYUHU = NULL,")
                        End If

                        If dtpHosokuYMD_Kaishi.Enabled = True Then
                            sb.Append("HOSOKUTEKIYOU_START = '" & dtpHosokuYMD_Kaishi.Value & "',")
                        Else
                            sb.Append("HOSOKUTEKIYOU_START = NULL,")
                        End If

                        If dtpHosokuYMD_Syuryo.Checked = True Then
                            sb.Append("HOSOKUTEKIYOU_END = '" & dtpHosokuYMD_Syuryo.Value & "',")
                        Else
                            sb.Append("HOSOKUTEKIYOU_END = NULL,")
                        End If

                        sb.Append("NYUSHO_DATE = '" & dtpNyushoYMD.Value & "',")
                        If dtpTaishoYMD.Checked = True Then
                            sb.Append("TAISHO_DATE = '" & dtpTaishoYMD.Value & "',")
                        Else
                            sb.Append("TAISHO_DATE = NULL,")
                        End If

                        If cboJuGyoin.Text = "" Then
                            sb.Append("JUGYOUINWAKJIOU_FLG = Null,")
                        Else
                            sb.Append("JUGYOUINWAKJIOU_FLG = " & NullChk(cboJuGyoin.Text.Substring(cboJuGyoin.Text.Length - 3).Trim) & ",")
                        End If

                        ' In the UPDATE, each of these category combos is guarded for empty text.
                        ' In the insert, most of them have no such guard.
                        If cboEnchoRiyouKbn.Text = "" Then
                            sb.Append("ENCHOU_RIYOU_KBN = Null,")
                        Else
                            sb.Append("ENCHOU_RIYOU_KBN = " & NullChk(cboEnchoRiyouKbn.Text.Substring(cboEnchoRiyouKbn.Text.Length - 3).Trim) & ",")
                        End If

                        If cboShogaijiKbn.Text = "" Then
                            sb.Append("SHOGAIJI_KBN = Null,")
                        Else
                            sb.Append("SHOGAIJI_KBN = " & NullChk(cboShogaijiKbn.Text.Substring(cboShogaijiKbn.Text.Length - 3).Trim) & ",")
                        End If

                        If cboShogaininteiKbn.Text = "" Then
                            sb.Append("SHOGAININTEI_KBN = Null,")
                        Else
                            sb.Append("SHOGAININTEI_KBN = " & NullChk(cboShogaininteiKbn.Text.Substring(cboShogaininteiKbn.Text.Length - 3).Trim) & ",")
                        End If

                        If cboShogaijihoikuKbn.Text = "" Then
                            sb.Append("SHOGAIJIHOIKU_KBN = Null,")
                        Else
                            sb.Append("SHOGAIJIHOIKU_KBN = " & NullChk(cboShogaijihoikuKbn.Text.Substring(cboShogaijihoikuKbn.Text.Length - 3).Trim) & ",")
                        End If

                        If cboTokureiGaito.Text = "" Then
                            sb.Append("TOKUREI_GAITOU_JIYU = Null,")
                        Else
                            sb.Append("TOKUREI_GAITOU_JIYU = " & NullChk(cboTokureiGaito.Text.Substring(cboTokureiGaito.Text.Length - 3).Trim) & ",")
                        End If

                        Dim dtmNow As DateTime = Now
                        sb.Append("UPDATE_TIME = '" & dtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                        sb.Append("UPDATE_USER_ID = '" & strUser_Id & "',")
                        sb.Append("UPDATE_USER_NAME = '" & strUser_Name.Replace("'", "''") & "',")
                        sb.Append("VERSION = '" & strMasterVer & "',")
                        sb.Append("S_VERSION = '" & strSeikyuVer & "', ")
                        If chkGyoutyuu.Checked Then
                            sb.Append("YOBI_04 = '" & 1 & "',")
                        Else
                            sb.Append("YOBI_04 = Null,")
                        End If
                        If chkJidouSaigai.Checked Then
                            sb.Append("YOBI_05 = '" & 1 & "',")
                        Else
                            sb.Append("YOBI_05 = Null,")
                        End If
                        If chkNyouKensa.Checked Then
                            ' YOBI_06 is the last item that ends without a comma. The trailing
                            ' space keeps it apart from the next Append.
                            sb.Append("YOBI_06 = '" & 1 & "' ")
                        Else
                            sb.Append("YOBI_06 = Null ")
                        End If
                        If cboFukushokuhiMenjoKbn.Text = "" Then
                            sb.Append(", YOBI_07 = Null ")
                        Else
                            sb.Append(", YOBI_07 = " & NullChk(cboFukushokuhiMenjoKbn.Text.Substring(cboFukushokuhiMenjoKbn.Text.Length - 3).Trim))
                        End If
                        ' Only the row whose key is in the label is updated. CInt needs the label
                        ' to hold a number.
                        sb.Append(" WHERE SISETSUJIDOU_MASTER_PK = " & CInt(lblJidouMasterPk.Text))
                    End If

                    'DB更新開始
                    Data_Koushin_Start()
                    'Sql実行
                    If Data_Koushin(sb.ToString) Then

                        'デバッグログ
                        LogClass.OutDebugLog(strUser_Id & " 【児童情報登録】　", "")

                        ' These follow-up updates run only after the main statement succeeds, and
                        ' before Data_Koushin_End. If Data_Koushin returns False, none of them
                        ' run, the completion message is not shown and the form stays open.
                        If aryFormNm(intFormCnt) = "児童情報履歴追加" Then

                            '履歴を追加した場合は、直前のレコードの適用終了を更新する。
                            If intMaeRirekiUpdateFlg = 1 Then
                                ' When intMaeRirekiUpdateFlg is 1, the end month of the previous
                                ' history row is updated so it closes before the new one starts.
                                MaeRirekiUpdate()
                            End If

                            '初期表示位時に取得した児童の誕生日が、変更されている場合は、同一認定証番号で適用開始以降すべての児童の誕生日を更新する。
                            If dtpJidouSeinenYMD.Value.ToString <> strJidou_Seinen_Date_Taihi Then
                                ' The birth date is compared as the text of the picker's value
                                ' against the text saved at display time. Both must come from the
                                ' same ToString formatting for an unchanged date to compare equal.
                                JidouSeinenDateUpdate()
                            End If

                            '初期表示時に取得した認定書番号と、変更されている場合は、適用開始年月以降の同一児童のデータをすべて更新する。
                            If txtJidouCd.Text <> strNinteisho_No_Taihi Then
                                ' The new certificate number is pushed to the same child's later
                                ' history rows.
                                NinteishoNoUpdate()
                            End If

                            '履歴追加の際に退所日の入力があった場合は、新しい履歴から前の履歴すべてに退所日を代入する
                            If intRirekiTsuikaFlg = 0 Then
                                ' The leaving date is copied back across the history only when
                                ' intRirekiTsuikaFlg is 0 and a leaving date is set.
                                If dtpTaishoYMD.Checked = True Then
                                    TaishoDateUpdate()
                                End If
                            End If
                        End If

                        ' Edit mode has its own follow-ups. It spreads the entry date and tracks
                        ' changes to the leaving date, but it never updates the previous row's end
                        ' month.
                        If aryFormNm(intFormCnt) = "児童情報修正" Then


                            '入所日を履歴すべてに代入する
                            If strNyusho_Date_Taihi <> dtpNyushoYMD.Value.ToString Then
                                ' The entry date is spread to every history row whenever its text
                                ' differs from the text loaded at display time.
                                NyushoDateUpdate()
                            End If

                            '退所日を履歴すべてに代入する(退所日が存在し、退所日が変更されている場合)
                            If booTaisho_Date_Check_Taihi.ToString <> dtpTaishoYMD.Checked.ToString Or _
                                (dtpTaishoYMD.Checked = True And _
                                strTaisho_Date_Taihi <> dtpTaishoYMD.Value.ToString) Then
                                ' This runs when the leaving date's checked state changed, or when
                                ' it stayed checked but its value changed. The states are compared
                                ' as "True" and "False" text. For example, a row loaded with no
                                ' leaving date ("False") that now has one checked ("True")
                                ' triggers the update. Unchecking a date triggers it the same way.
                                TaishoDateUpdate()
                            End If

                            '初期表示位時に取得した児童の誕生日が、変更されている場合は、同一認定証番号で適用開始以降すべての児童の誕生日を更新する。
                            If dtpJidouSeinenYMD.Value.ToString <> strJidou_Seinen_Date_Taihi Then
                                JidouSeinenDateUpdate()
                            End If

                            '初期表示時に取得した認定書番号と、変更されている場合は、適用開始年月以降の同一児童のデータをすべて更新する。
                            If txtJidouCd.Text <> strNinteisho_No_Taihi Then
                                NinteishoNoUpdate()

                            End If

                        End If
                        'DB更新完了
                        Data_Koushin_End()
                        ' The success message is shown only after Data_Koushin_End.
                        MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        '保育必要量区分が変更された場合
                        If strHoikuHitsuyoryoKbn_Taihi <> "" AndAlso strHoikuHitsuyoryoKbn_Taihi <> cboHoikuHituyoRyo.Text.Substring(cboHoikuHituyoRyo.Text.Length - 3).Trim Then
                            ' The warning is considered only when a care-hours category was loaded
                            ' (the saved value is non-empty) and the new code differs from it.
                            ' GetToshoEnchoTorokuUmu is given the end month from the picker's
                            ' value whether or not it is checked. The message appears only when
                            ' that call returns more than zero.
                            If GetToshoEnchoTorokuUmu(ndrShisetsuData("SHISETSU_NO"), txtJidouCd.Text, dtpTekiyouYMD_Kaishi.Value.ToString("yyyyMM"), dtpTekiyouYMD_Syuryo.Value.ToString("yyyyMM")) > 0 Then
                                MessageBox.Show("保育必要量区分が変更されました。" & vbNewLine &
                                                "「延長利用時間登録」の内容を修正してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If

                        ' As with the back button, the counter drops before closing. intBackBtnFlg
                        ' is not set on this path.
                        intFormCnt -= 1

                        Me.Close()

                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' 児童の最新の適用開始年月を取得する
    ''' </summary>
    Private Function Get_Saishin_TekiyouYMD_Kaishi() As Date
        ' Finds the newest start month for this facility, using the certificate number saved at
        ' display time rather than the current text. With no rows, MAX returns DBNull, whose
        ' ToString is empty, so the function returns Nothing (Date.MinValue).
        Using con As New NpgsqlConnection(DBCONNECTION),
              cmd As New NpgsqlCommand("SELECT MAX(JIDOU_TEKIYOU_START) FROM M_JIDOUJOHO WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO", con)
            cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
            cmd.Parameters.AddWithValue("@NINTEISHO_NO", strNinteisho_No_Taihi)
            con.Open()
            Dim strSaishin As String = cmd.ExecuteScalar().ToString
            '登録時など、履歴が無い場合は日付なし
            If strSaishin = "" Then
                Return Nothing
            End If
            ' The stored month becomes the first day of that month. For example, "202404" becomes
            ' 1 April 2024.
            Return Date.ParseExact(strSaishin, "yyyyMM", Nothing)
        End Using
    End Function

    ''' <summary>
    ''' 認定証番号重複チェック（自施設に入力した認定証番号の児童がいなければTrue）
    ''' </summary>
    Private Function chkNinteisyono() As Boolean
        ' Counts rows in this facility with the trimmed certificate number and returns True only
        ' when the count is zero. Rows of the record being edited are counted too, which is why
        ' the caller skips this check when the number is unchanged.
        Using con As New NpgsqlConnection(DBCONNECTION),
              cmd As New NpgsqlCommand("SELECT COUNT(*) FROM M_JIDOUJOHO WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO", con)
            cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
            cmd.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text.Trim)
            con.Open()
            ' CLng accepts the 64-bit integer that COUNT(*) returns.
            Return CLng(cmd.ExecuteScalar()) = 0
        End Using
    End Function

    ''' <summary>
    ''' 負担区分のコンボボックスを、保育必要量区分に合う負担区分で設定する
    ''' </summary>
    ''' <param name="hoikuHitsuyoryo">保育必要量区分（00:無 01:短時間 02:標準）</param>
    Private Sub CHutanKbSet(ctlControl As ComboBox, strCodeSyubetsu As String, strSetdata As String, booNull As Boolean, hoikuHitsuyoryo As String)
        ' Fills a combo with the codes of one code type that are valid today, limited by the
        ' care-hours category.
        Dim sql As New StringBuilder
        sql.Append("SELECT ""システムコード"",""コード名称"" FROM ""FNコード"" WHERE ""コード種別ID"" = @codeSyubetsu ")
        ' Today's date is passed as yyyyMMdd text. Fixed-width digit strings sort like dates, so
        ' the BETWEEN comparison works, and a missing start or end date is replaced by a far-off
        ' bound so that side is open.
        sql.Append("AND @today BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
        ' Each known care-hours category adds a system-code range. A value that matches none of
        ' the three cases adds no filter, so every code of the type is listed.
        Select Case hoikuHitsuyoryo
            Case hoikuMu
                sql.Append("AND (""システムコード"" <= " & sysCodeMu & " OR ""システムコード"" BETWEEN " & sysCodeMuH28Min & " AND " & sysCodeMuH28Max & ") ")
            Case hoikuHyou
                sql.Append("AND (""システムコード"" BETWEEN " & sysCodeHyou1 & " AND " & sysCodeHyou2 & " OR ""システムコード"" = " & sysCodeHyou75 & ") ")
            Case hoikuTan
                sql.Append("AND (""システムコード"" BETWEEN " & sysCodeTan & " AND " & sysCodeTanMax & " OR ""システムコード"" = " & sysCodeTan76 & ") ")
        End Select
        ' Items appear in the table's own display order, not sorted by name or code.
        sql.Append("ORDER BY ""順序""")

        ' Clearing the list also clears the selection. If booNull is set, a blank first item is
        ' added so "none" can be chosen, and the save handler writes that as NULL.
        ctlControl.Items.Clear()
        If booNull Then
            ctlControl.Items.Add("")
        End If
        Using con As New NpgsqlConnection(DBCONNECTION), cmd As New NpgsqlCommand(sql.ToString, con)
            cmd.Parameters.AddWithValue("@codeSyubetsu", strCodeSyubetsu)
            cmd.Parameters.AddWithValue("@today", Format(DateTime.Now, "yyyyMMdd"))
            con.Open()
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                While dr.Read
                    ' Each item is name + 100 spaces + system code, so the code sits at the end of
                    ' the text, where the save handler reads it from the last three characters.
                    ctlControl.Items.Add(dr("コード名称").ToString.Trim & Space(100) & dr("システムコード").ToString.Trim)
                    ' The item whose code matches strSetdata is preselected. If several match, the
                    ' last one wins. If none match, nothing is selected.
                    If strSetdata.Trim = dr("システムコード").ToString.Trim Then
                        ctlControl.SelectedIndex = ctlControl.Items.Count - 1
                    End If
                End While
            End Using
        End Using
    End Sub

End Class
