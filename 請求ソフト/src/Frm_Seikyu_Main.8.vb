Imports System.Text
Imports System.Globalization
Imports System.Threading
Imports Npgsql

Partial Public Class Frm_Seikyu_Main
    Inherits Frm_Base_Main

    ''' <summary>
    ''' T_SEIKYUM_J_Rデータを作成する
    ''' </summary>
    ''' <param name="intHan">版№</param>
    Friend Sub Insert_J_R(ByVal intHan As Integer, ByVal intHugoFlg As Integer, ByVal intCnt As Integer)
        ' Builds one INSERT ... SELECT that copies, inside the database, every T_SEIKYUM_J_RIYOJ
        ' row matching the facility, target month, certificate number of grid row intCnt and
        ' version intHan into new rows with version 0. No row data passes through the form.
        Dim sbSQL As New StringBuilder

        sbSQL.Append("INSERT INTO T_SEIKYUM_J_RIYOJ ")
        sbSQL.Append("SELECT ")
        ' Each copied row draws a fresh key from the sequence, so a copy never reuses the key of
        ' the row it was taken from.
        sbSQL.Append("NEXTVAL('t_seikyum_j_riyoj_seikyumeisai_jisseki_cd_pk_seq') AS SEIKYUMEISAI_JISSEKI_CD_PK,")
        sbSQL.Append("SHISETSU_NO,")
        ' The copy is reset to history number 1 and gets no billing date. Lines below also give it
        ' version 0 and a cleared delete flag, whatever the source row held.
        sbSQL.Append("1 AS RIREKI_NO,")
        sbSQL.Append("NULL AS SEIKYU_DATE,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("0 AS HAN_NO,")
        sbSQL.Append("NINTEISHO_NO,")
        sbSQL.Append("JIDOU_NO,")
        sbSQL.Append("0 AS DEL_FLG,")
        sbSQL.Append("AZUKARI_SBT,")

        ' k runs from 0 to 30, giving 31 day slots suffixed 1 to 31 with eight columns each, or
        ' 248 columns. For example, k = 0 appends JISSEKI_YOUBI_1 through JISSEKI_AZUKARI_1. The
        ' INSERT has no column list, so this order must match the table's column order exactly.
        For k = 0 To 30
            sbSQL.Append("JISSEKI_YOUBI_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_KAISHOKBN_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_RIYOU_ST_TIME_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_RIYOU_ED_TIME_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_ASA_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_YUU_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_HOKA_" & CStr(k + 1) & ",")
            sbSQL.Append("JISSEKI_AZUKARI_" & CStr(k + 1) & ",")
        Next

        sbSQL.Append("DISABLED_FLG,")
        sbSQL.Append("STD_FLG,")
        sbSQL.Append("SUT_ASA_FLG,")
        sbSQL.Append("MAX_ASA_ENCHO,")
        sbSQL.Append("SUT_YU_FLG,")
        sbSQL.Append("MAX_YU_ENCHO,")
        sbSQL.Append("KYUJITSU_SHOUGAIJI_FLG,")
        sbSQL.Append("OVER_8H_KAISU,")
        ' Creation and update times both take dtDate, so a freshly copied row shows identical
        ' create and update stamps.
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        ' Single quotes in the user id and name are doubled so that a name containing an
        ' apostrophe stays inside its SQL literal.
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS CREATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS CREATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS UPDATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS UPDATE_USER_NAME,")
        sbSQL.Append("'" & strMasterVer & "' AS VERSION,")
        sbSQL.Append("'" & strSeikyuVer & "' AS S_VERSION,")
        sbSQL.Append("YOBI_01,")
        sbSQL.Append("YOBI_02,")
        sbSQL.Append("YOBI_03,")
        sbSQL.Append("YOBI_04,")
        sbSQL.Append("YOBI_05,")
        sbSQL.Append("YOBI_06,")
        sbSQL.Append("YOBI_07,")
        sbSQL.Append("YOBI_08,")
        sbSQL.Append("YOBI_09,")
        sbSQL.Append("YOBI_10 ")
        sbSQL.Append("FROM T_SEIKYUM_J_RIYOJ ")
        ' The WHERE key is facility, month, certificate and version. The month text is converted
        ' with CDate and formatted as yyyyMM, so "2023/05/01" becomes '202305'. Text that is not a
        ' date makes CDate throw before any SQL runs.
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        ' The certificate number comes from column 0 of grid row intCnt. Convert.ToString turns an
        ' empty cell into an empty string, which then matches only rows with an empty certificate
        ' number.
        sbSQL.Append("NINTEISHO_NO = '" & Convert.ToString(dgvJidou(0, intCnt).Value).Replace("'", "''") & "' AND ")
        sbSQL.Append("HAN_NO = " & intHan)
        ' The result of Data_Koushin is not checked here, so a failed copy is not reported to the
        ' caller.
        Data_Koushin(sbSQL.ToString)
    End Sub

    ''' <summary>
    ''' T_SEIKYUM_J_Mデータを更新する
    ''' </summary>
    ''' <param name="inrKindFlg">0:ER　1:過誤</param>
    ''' <param name="intFlg">0:false 1:true</param>
    Friend Sub Update_J_M(ByVal intHan As Integer, ByVal inrKindFlg As Integer, ByVal intFlg As Integer, ByVal intCnt As Integer)
        Dim sbSQL As New StringBuilder

        ' inrKindFlg chooses which flag pair is written: 0 targets ER_FLG and ER_REG_DATE, and 1
        ' targets KAGO_FLG and KAGO_REGDATE. Any other value leaves the fragment empty, so only
        ' the audit columns change.
        Dim sbKoushin As New StringBuilder
        Dim sbkoushin_ER As New StringBuilder

        If inrKindFlg = 0 Then
            sbkoushin_ER.Append("ER_FLG = " & intFlg & ", ")
            ' Clearing a flag (intFlg = 0) also nulls its registration date, and any other value
            ' stamps it with dtDate. For example, intFlg = 1 with kind 0 writes ER_FLG = 1 and
            ' ER_REG_DATE = dtDate.
            If intFlg = 0 Then
                sbkoushin_ER.Append("ER_REG_DATE = NULL,")
            Else
                sbkoushin_ER.Append("ER_REG_DATE = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            End If
        ElseIf inrKindFlg = 1 Then
            sbkoushin_ER.Append("KAGO_FLG = " & intFlg & ", ")
            If intFlg = 0 Then
                sbkoushin_ER.Append("KAGO_REGDATE = NULL,")
            Else
                sbkoushin_ER.Append("KAGO_REGDATE = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            End If
        End If

        sbKoushin.Append("UPDATE ")
        sbKoushin.Append("T_SEIKYUM_J_M SET ")
        ' The flag fragment ends in a comma, so the audit assignments appended next complete a
        ' valid SET list.
        sbKoushin.Append(sbkoushin_ER.ToString)

        sbKoushin.Append("UPDATE_TIME = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
        sbKoushin.Append("UPDATE_USER_ID = '" & Convert.ToString(strUser_Id).Replace("'", "''") & "',")
        sbKoushin.Append("UPDATE_USER_NAME = '" & Convert.ToString(strUser_Name).Replace("'", "''") & "',")
        sbKoushin.Append("VERSION = '" & strMasterVer & "',")
        sbKoushin.Append("S_VERSION = '" & strSeikyuVer & "' ")
        ' The row is identified by the same four-part key used by Insert_J_R and Delete_J.
        sbKoushin.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sbKoushin.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        sbKoushin.Append("NINTEISHO_NO = '" & Convert.ToString(dgvJidou(0, intCnt).Value).Replace("'", "''") & "' AND ")
        sbKoushin.Append("HAN_NO = " & intHan)
        Data_Koushin(sbKoushin.ToString)

    End Sub 'Update_J_M

    ''' <summary>
    ''' （仮）
    ''' </summary>
    Friend Sub Delete_J(ByVal intHan As Integer, ByVal intCnt As Integer)
        Dim sbSQL As New StringBuilder

        ' Deletes in a fixed chain: T_SEIKYUM_J_M first, then T_SEIKYUM_JS_CODE, then
        ' T_SEIKYUM_J_RIYOJ, all for the same four-part key.
        sbSQL.Append("DELETE ")
        sbSQL.Append("FROM T_SEIKYUM_J_M ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        sbSQL.Append("NINTEISHO_NO = '" & Convert.ToString(dgvJidou(0, intCnt).Value).Replace("'", "''") & "' AND ")
        sbSQL.Append("HAN_NO = " & intHan)
        ' The next delete runs only when Data_Koushin reports success. A failure here leaves the
        ' JS_CODE and RIYOJ rows in place.
        If Data_Koushin(sbSQL.ToString) Then

            Dim sbJS As New StringBuilder
            sbJS.Append("DELETE ")
            sbJS.Append("FROM T_SEIKYUM_JS_CODE ")
            sbJS.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            sbJS.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
            sbJS.Append("NINTEISHO_NO = '" & Convert.ToString(dgvJidou(0, intCnt).Value).Replace("'", "''") & "' AND ")
            sbJS.Append("HAN_NO = " & intHan)
            ' The RIYOJ delete likewise depends on the JS_CODE delete succeeding. The result of
            ' the final delete is not checked.
            If Data_Koushin(sbJS.ToString) Then

                Dim sbSQL2 As New StringBuilder

                sbSQL2.Append("DELETE ")
                sbSQL2.Append("FROM T_SEIKYUM_J_RIYOJ ")
                sbSQL2.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                sbSQL2.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
                sbSQL2.Append("NINTEISHO_NO = '" & Convert.ToString(dgvJidou(0, intCnt).Value).Replace("'", "''") & "' AND ")
                sbSQL2.Append("HAN_NO = " & intHan)
                Data_Koushin(sbSQL2.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' T_SEIKYUM_Kihonデータを新規作成する
    ''' </summary>
    ''' <param name="intHan">版№</param>
    Friend Sub Insert_Kihon(ByVal intHan As Integer)
        ' Copies the facility-level T_SEIKYUM_KIHON row for version intHan into a new version 0
        ' row, inside the database. There is no certificate condition, because these rows are
        ' keyed only by facility and month.
        Dim sbSQL As New StringBuilder

        sbSQL.Append("INSERT INTO T_SEIKYUM_KIHON ")
        sbSQL.Append("SELECT ")
        ' Like the per-child copy, each new row takes a fresh key from its own sequence and is
        ' reset to version 0, history 1 and delete flag 0.
        sbSQL.Append("NEXTVAL('t_seikyum_kihon_seikyumeisai_pk_seq') AS SEIKYUMEISAI_PK,")
        sbSQL.Append("SHISETSU_NO,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("0 AS HAN_NO,")
        sbSQL.Append("SEIKYUBAITAI_KBN,")
        sbSQL.Append("SEIKYUSAKI_SICHOSONCD,")
        sbSQL.Append("TIIKI_KBN,")
        sbSQL.Append("1 AS RIREKI_NO,")
        sbSQL.Append("0 AS DEL_FLG,")
        sbSQL.Append("JIGYOUSHO_SHUBETSU_CD,")
        sbSQL.Append("KOURITSU_KBN,")
        sbSQL.Append("GESSHO_JIDOU1_HON,")
        sbSQL.Append("GESSHO_JIDOU2_HON,")
        sbSQL.Append("GESSHO_JIDOU3_HON,")
        sbSQL.Append("GESSHO_JIDOU1_BUN,")
        sbSQL.Append("GESSHO_JIDOU2_BUN,")
        sbSQL.Append("GESSHO_JIDOU3_BUN,")
        sbSQL.Append("KAISHONISSU1_HON,")
        sbSQL.Append("KAISHONISSU2_HON,")
        sbSQL.Append("KAISHONISSU3_HON,")
        sbSQL.Append("KAISHONISSU1_BUN,")
        sbSQL.Append("KAISHONISSU2_BUN,")
        sbSQL.Append("KAISHONISSU3_BUN,")
        sbSQL.Append("TEIIN1_HON,")
        sbSQL.Append("TEIIN2_HON,")
        sbSQL.Append("TEIIN3_HON,")
        sbSQL.Append("TEIIN1_BUN,")
        sbSQL.Append("TEIIN2_BUN,")
        sbSQL.Append("TEIIN3_BUN,")
        sbSQL.Append("TEIIN_KBN1_HON,")
        sbSQL.Append("TEIIN_KBN2_HON,")
        sbSQL.Append("TEIIN_KBN3_HON,")
        sbSQL.Append("TEIIN_KBN1_BUN,")
        sbSQL.Append("TEIIN_KBN2_BUN,")
        sbSQL.Append("TEIIN_KBN3_BUN,")
        ' The opening-hour columns are listed in the table's column order, because the INSERT
        ' gives no column list.
        sbSQL.Append("KAISHOTIME_1_WEEKDAY_START,")
        sbSQL.Append("KAISHOTIME_1_WEEKDAY_END,")
        sbSQL.Append("KAISHOTIME_1_MON_START,")
        sbSQL.Append("KAISHOTIME_1_MON_END,")
        sbSQL.Append("KAISHOTIME_1_TUE_START,")
        sbSQL.Append("KAISHOTIME_1_TUE_END,")
        sbSQL.Append("KAISHOTIME_1_WED_START,")
        sbSQL.Append("KAISHOTIME_1_WED_END,")
        sbSQL.Append("KAISHOTIME_1_THU_START,")
        sbSQL.Append("KAISHOTIME_1_THU_END,")
        sbSQL.Append("KAISHOTIME_1_FRI_START,")
        sbSQL.Append("KAISHOTIME_1_FRI_END,")
        sbSQL.Append("KAISHOTIME_1_SUT_START,")
        sbSQL.Append("KAISHOTIME_1_SUT_END,")
        sbSQL.Append("KAISHOTIME_1_SUN_START,")
        sbSQL.Append("KAISHOTIME_1_SUN_END,")
        sbSQL.Append("KAISHOTIME_23_WEEKDAY_START,")
        sbSQL.Append("KAISHOTIME_23_WEEKDAY_END,")
        sbSQL.Append("KAISHOTIME_23_SUT_START,")
        sbSQL.Append("KAISHOTIME_23_SUT_END,")
        sbSQL.Append("KAISHOTIME_23_SUN_START,")
        sbSQL.Append("KAISHOTIME_23_SUN_END,")
        sbSQL.Append("STDTIME_23_WEEKDAY_START,")
        sbSQL.Append("STDTIME_23_WEEKDAY_END,")
        sbSQL.Append("STDTIME_23_SUT_START,")
        sbSQL.Append("STDTIME_23_SUT_END,")
        sbSQL.Append("STDTIME_23_SUN_START,")
        sbSQL.Append("STDTIME_23_SUN_END,")
        sbSQL.Append("SHORTTIME_23_WEEKDAY_START,")
        sbSQL.Append("SHORTTIME_23_WEEKDAY_END,")
        sbSQL.Append("SHORTTIME_23_SUT_START,")
        sbSQL.Append("SHORTTIME_23_SUT_END,")
        sbSQL.Append("SHORTTIME_23_SUN_START,")
        sbSQL.Append("SHORTTIME_23_SUN_END,")
        sbSQL.Append("DISABLED_FLG,")
        ' Audit stamps are taken from the current user and dtDate, not from the source row.
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS CREATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS CREATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS UPDATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS UPDATE_USER_NAME,")
        sbSQL.Append("'" & strMasterVer & "' AS VERSION,")
        sbSQL.Append("'" & strSeikyuVer & "' AS S_VERSION,")
        sbSQL.Append("YOBI_01,")
        sbSQL.Append("YOBI_02,")
        sbSQL.Append("YOBI_03,")
        sbSQL.Append("YOBI_04,")
        sbSQL.Append("YOBI_05 ")
        sbSQL.Append("FROM T_SEIKYUM_KIHON ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        ' Only the version number varies between calls. Ins_Del_Kihon passes the highest existing
        ' version, so the working copy is rebuilt from that version.
        sbSQL.Append("HAN_NO = " & intHan)
        Data_Koushin(sbSQL.ToString)
    End Sub

    ''' <summary>
    ''' T_SEIKYUM_KIHONを削除する
    ''' </summary>
    ''' <param name="intHan">版№</param>
    Friend Sub Delete_Kihon(ByVal intHan As Integer)
        Dim sbSQL As New StringBuilder

        ' Removes the facility-level row for the given version. Ins_Del_Kihon calls it with 0 to
        ' clear the working copy before a rebuild, or with the version shown in txtHan.
        sbSQL.Append("DELETE ")
        sbSQL.Append("FROM T_SEIKYUM_KIHON ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        sbSQL.Append("HAN_NO = " & intHan)
        Data_Koushin(sbSQL.ToString)
    End Sub

    ''' <summary>
    ''' Kihonデータを作る
    ''' </summary>
    Private Sub Ins_Del_Kihon()
        ' Decides whether the version 0 facility row is removed, rebuilt from the highest version,
        ' or left as it is, based on the form state and grid flags.
        Dim intNumber As Integer = 0
        Dim intSemp_M_Max_Han As Integer = 0
        Dim intJida_M_Max_ID As Integer = 0
        Dim sbSQL As New StringBuilder
        Dim intChk As Integer = 0

        ' Max_Han_No is asked for the highest version in each of T_SEIKYUM_S_M and T_SEIKYUM_J_M
        ' for this facility and month.
        intSemp_M_Max_Han = Max_Han_No("T_SEIKYUM_S_M", txtTaishouYM.Text, ndrShisetsuData("SHISETSU_NO").ToString)
        intJida_M_Max_ID = Max_Han_No("T_SEIKYUM_J_M", txtTaishouYM.Text, ndrShisetsuData("SHISETSU_NO").ToString)

        ''ER版の方が大きい時
        If intSemp_M_Max_Han > intJida_M_Max_ID Then
            intNumber = intSemp_M_Max_Han
        Else
            intNumber = intJida_M_Max_ID
        End If

        ' With no facility amount and no child rows, only the row for the version shown in txtHan
        ' is deleted, and nothing is rebuilt.
        If txtSeikyuKinGaku_Shisetsu.Text = NASHI And dgvJidou.RowCount = 0 Then
            '児童合計額
            Delete_Kihon(CInt(txtHan.Text))
            Exit Sub
        ElseIf chkError.Checked = True Or chkTorikeshi.Checked = True Then
            Delete_Kihon(0)
            Insert_Kihon(intNumber)
            Exit Sub
        End If
        If dgvJidou.RowCount > 0 Then
            For i = 0 To dgvJidou.RowCount - 1
                ' The first child row whose ERRFLG_NO column or column 16 equals 1 triggers the
                ' same rebuild. Exit For makes it happen at most once, and intChk records that it
                ' did.
                If dgvJidou(ERRFLG_NO, i).Value = 1 Or dgvJidou(16, i).Value = 1 Then
                    Delete_Kihon(0)
                    Insert_Kihon(intNumber)
                    intChk = 1
                    Exit For
                End If
            Next
        End If

        ' With no rebuild, the version 0 row is deleted only when neither T_SEIKYUM_S_M nor
        ' T_SEIKYUM_J_M has a version 0 row with both ER_FLG and KAGO_FLG at 0. These queries key
        ' on txtShisetsuCd rather than ndrShisetsuData.
        If intChk = 0 Then
            Dim sbSQL_ER As New StringBuilder
            sbSQL_ER.Append("SELECT COUNT(*) ")
            sbSQL_ER.Append("FROM T_SEIKYUM_S_M ")
            sbSQL_ER.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text.Replace("'", "''") & "' AND ")
            sbSQL_ER.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
            sbSQL_ER.Append("HAN_NO = 0 ")

            sbSQL_ER.Append(" AND (ER_FLG = 0 AND KAGO_FLG = 0)")

            If DataCount(sbSQL_ER.ToString) = 0 Then
                Dim sbSQL_ER_J As New StringBuilder
                sbSQL_ER_J.Append("SELECT COUNT(*) ")
                sbSQL_ER_J.Append("FROM T_SEIKYUM_J_M ")
                sbSQL_ER_J.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text.Replace("'", "''") & "' AND ")
                sbSQL_ER_J.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
                sbSQL_ER_J.Append("HAN_NO = 0 ")

                sbSQL_ER_J.Append(" AND (ER_FLG = 0 AND KAGO_FLG = 0)")

                ' The child-table count runs only after the facility-table count has returned 0,
                ' so both must be zero before Delete_Kihon(0) runs.
                If DataCount(sbSQL_ER_J.ToString) = 0 Then
                    Dim sbSQL_kihon As New StringBuilder

                    Delete_Kihon(0)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 小計設定
    ''' </summary>
    Private Sub Goukei_set()
        ' The child total is reset to 0 and then accumulated from column 4 of every row. For
        ' example, rows of 1200 and 3400 pass 4600 to KinGakuChk on the last step.
        txtSeikyuKinGaku_Jidou.Text = 0
        '初期化
        If dgvJidou.RowCount > 0 Then
            For i = 0 To dgvJidou.RowCount - 1
                txtSeikyuKinGaku_Jidou.Text = KinGakuChk(CInt(txtSeikyuKinGaku_Jidou.Text) + CInt(dgvJidou(4, i).Value))
            Next

            ' The billing type and confirmed status are read from row 0 only. With an empty grid
            ' these controls keep their previous values.
            txtSeikyuSbt.Text = DSet("025003", dgvJidou(SEIKYUSBTCD_NO, 0).Value.ToString, False, 0)
            txtSeikyuSbt.Tag = dgvJidou(SEIKYUSBTCD_NO, 0).Value.ToString
            ' A confirmed flag of "1" shows 確定, and any other value shows 未確定.
            If dgvJidou(KAKUTEIFLG_NO, 0).Value.ToString = "1" Then
                txtKakutei.Text = "確定"
            Else
                txtKakutei.Text = "未確定"
            End If
        End If
        '金額計算し直し

        If txtSeikyuKinGaku_Shisetsu.Text <> NASHI Then
            ' The facility amount is added on top of the child sum unless it is NASHI. With an
            ' empty grid, the total is the facility amount alone.
            txtSeikyuKinGaku_Jidou.Text = KinGakuChk(CInt(txtSeikyuKinGaku_Jidou.Text) + CDbl(txtSeikyuKinGaku_Shisetsu.Text))
        End If


    End Sub

    ''' <summary>
    ''' 小計情報ボタンが押された時の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub btnShokei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShokei.Click

        Dim frmDialog As New Frm_Dialog_Shokei

        ' The form counter and its name slot are advanced before the dialog opens. This handler
        ' does not decrement them.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "小計情報"
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        ' The dialog receives the month, the billing type text with its code in Tag, and the
        ' version before it is shown modally.
        frmDialog.txtTaishouYM.Text = txtTaishouYM.Text
        frmDialog.txtSeikyuSbt.Text = txtSeikyuSbt.Text
        frmDialog.txtSeikyuSbt.Tag = txtSeikyuSbt.Tag
        frmDialog.txtHan.Text = txtHan.Text
        frmDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Excel取り込みボタン
    ''' </summary>
    ''' <param name="sender">オプションのパラメータ。</param>
    ''' <param name="e">オプションのパラメータ。</param>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        ' Lets the user pick a single Excel file. Cancelling exits before any shared state
        ' changes.
        Dim Dialog As New System.Windows.Forms.OpenFileDialog
        Dialog.Title = "降所一覧取込み"
        Dialog.InitialDirectory = "C:\"
        Dialog.FileName = ""
        Dialog.Filter = "Excel ファイル|*.xlsm;*.xlsx;*.xls"
        Dialog.FilterIndex = 1
        Dialog.RestoreDirectory = True
        Dialog.Multiselect = False
        Dialog.ShowHelp = True
        Dialog.ShowReadOnly = True
        Dialog.ReadOnlyChecked = True

        If Dialog.ShowDialog() = DialogResult.OK Then
            ' wPath carries the chosen path to the import run on the worker thread, and it is
            ' cleared at the end of this handler.
            wPath = Dialog.FileName
            Dialog.Dispose()
        Else
            Dialog.Dispose()
            Exit Sub
        End If

        ' pExcelError is reset before the import so that only errors from this run block the
        ' recalculation below.
        pExcelError = 0

        ' frmDialog is a second progress window used only for the recalculation. The import itself
        ' reports through the shared FrmDialogProgress.
        Dim frmDialog As New Frm_Dialog_Progress

        intFormCnt += 1
        aryFormNm(intFormCnt) = "処理中です..."
        strDialogTitle = "降所一覧取込"
        FrmDialogProgress.lblMessage1.Text = "降所一覧の取込を処理しています。"
        FrmDialogProgress.lblMessage2.Text = "しばらくお待ちください。"
        ' Marquee style is used because the import length is unknown. OK stays disabled until
        ' Timer1_Tick enables it when the import finishes.
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
        FrmDialogProgress.btnCancel.Visible = True
        FrmDialogProgress.prgProgressBar.Value = 0
        FrmDialogProgress.btnOK.Visible = True
        FrmDialogProgress.btnOK.Enabled = False
        FrmDialogProgress.btnCancel.Visible = False
        FrmDialogProgress.btnBaseCancel.Visible = False

        ' The worker starts before ShowDialog, so the modal progress window is already up while
        ' Excel_Upload runs on the worker thread.
        bgwBackgroundWorker.RunWorkerAsync(100)

        ' The recalculation runs only when the progress dialog closes with OK and the import left
        ' pExcelError at 0.
        If FrmDialogProgress.ShowDialog(Me) = DialogResult.OK Then
            If pExcelError = 0 Then
                '再計算中ウィンドウ
                aryFormNm(intFormCnt) = "請求情報修正"
                strDialogTitle = "降所一覧取込"
                frmDialog.lblMessage1.Text = "請求金額を再計算しています。"
                frmDialog.lblMessage2.Text = "しばらくお待ちください。"
                frmDialog.btnOK.Visible = False
                frmDialog.btnOK.Enabled = False
                frmDialog.btnCancel.Visible = False
                frmDialog.btnBaseCancel.Visible = False
                ' The maximum is one step per child row plus one for the facility step. For
                ' example, 5 rows give a maximum of 6, with steps 1 to 5 and a final fill to 6.
                frmDialog.prgProgressBar.Maximum = dgvJidou.RowCount + 1
                frmDialog.Show()
                frmDialog.Refresh()
                Cursor = Cursors.WaitCursor
                intFormCnt += 1
                aryFormNm(intFormCnt) = "請求情報修正"

                If dgvJidou.Rows.Count > 0 Then
                    For i = 0 To dgvJidou.RowCount - 1
                        ' Each row is made current and repainted before its automatic
                        ' recalculation, so that the row-based routine sees the intended row.
                        dgvJidou.CurrentCell = dgvJidou.Rows(i).Cells(0)
                        dgvJidou.Refresh()
                        dgvJidou_CellDoubleClick_Auto(i)
                        frmDialog.prgProgressBar.Value = i + 1
                        frmDialog.Refresh()

                    Next
                    ' Child rows are recalculated first and the facility last. The form is then
                    ' reloaded and the selection returned to row 0.
                    btnShisetsuMeisai_Click_Auto()
                    frmDialog.lblMessage1.Text = "請求金額の再計算が完了しました。"
                    frmDialog.lblMessage2.Text = ""
                    frmDialog.prgProgressBar.Value = frmDialog.prgProgressBar.Maximum
                    frmDialog.Refresh()
                    Frm_Seikyu_Main_Load(Me, Nothing)
                    aryFormNm(intFormCnt) = "請求情報修正"
                    dgvJidou.CurrentCell = dgvJidou.Rows(0).Cells(0)
                End If

                ' The cursor is restored and the recalculation window closed even when there were
                ' no child rows.
                Cursor = Cursors.Default
                frmDialog.Close()
            End If
        End If
        ' Shared import state is cleared whether or not the import succeeded, so the next run
        ' starts clean.
        pExcelError = 0
        wPath = ""
    End Sub

    ''' <summary>
    ''' 非同期処理
    ''' </summary>
    ''' <param name="sender">オプションのパラメータ。</param>
    ''' <param name="e">オプションのパラメータ。</param>
    Private Sub bgwBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwBackgroundWorker.DoWork
        '' Worker スレッドでは、ここで時間のかかる処理を行う。
        ' 非同期処理で実行するメソッドを呼び出し

        'Thread 実行時文化(CurrentCulture)情報を設定する
        Dim currentCulture As CultureInfo = CultureInfo.GetCultureInfo("ja-JP")

        'Thread の文化プロパティに、作成した文化情報を設定する
        Thread.CurrentThread.CurrentCulture = CType(currentCulture, CultureInfo)

        'Thread の文化プロパティに、作成した文化情報を設定する
        Thread.CurrentThread.CurrentUICulture = CType(currentCulture, CultureInfo)

        ' 時間のかかる処理
        Excel_Upload()

        ' コントロールをタイマーの RaiseEvent にフォーカスする 
        Me.Invoke(New SetFocusDelegate(AddressOf Timer_Start))

    End Sub

    ''' <summary>
    ''' ダイアログ表示
    ''' </summary>
    ''' <param name="sender">オプションのパラメータ。</param>
    ''' <param name="e">オプションのパラメータ。</param>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFileResult.Tick
        '' タイマーの RaiseEvent 処理として、一定間隔で実行する。
        ' フォーカスのチェック
        Me.Invoke(New SetFocusDelegate(AddressOf Timer_Stop))

        ' Runs after the timer has been stopped through Timer_Stop, so the completion update
        ' happens once per start. It switches the progress window to its finished state.
        FrmDialogProgress.lblMessage1.Text = "降所一覧の取込が完了しました。"
        FrmDialogProgress.lblMessage2.Text = ""

        FrmDialogProgress.lblBaseHeader.Text = "処理が完了しました。"
        ' Enabling OK is what lets the user close the modal progress window. The dialog result
        ' then decides whether btnExcel_Click recalculates.
        FrmDialogProgress.btnOK.Enabled = True
        ' The bar is filled and switched from marquee to continuous style, so it shows as complete
        ' rather than still running.
        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum

        'プログレスバーを長さに応じて増加される状態にする
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous

    End Sub

    ''' <summary>
    ''' 実行中の場合にタイマーを再始動する
    ''' </summary>
    Private Sub Timer_Start()
        ' Called from the worker through Me.Invoke after Excel_Upload returns. Starting the timer
        ' is the signal that the import has finished.
        tmrFileResult.Start()
    End Sub

    ''' <summary>
    ''' キャンセル後の場合にタイマーを停止する
    ''' </summary>
    Private Sub Timer_Stop()
        ' Called from Timer1_Tick so that the completion tick does not repeat.
        tmrFileResult.Stop()
    End Sub

    ''' <summary>
    ''' スレッドの状態が変わった時
    ''' </summary>
    ''' <param name="sender">オプションのパラメータ。</param>
    ''' <param name="e">オプションのパラメータ。</param>
    Private Sub bgwBackgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwBackgroundWorker.ProgressChanged
        '' Worker スレッドの状態が変わった場合に呼ばれる
    End Sub

    ''' <summary>
    ''' Worker完了時(中断を含む)
    ''' </summary>
    ''' <param name="sender">オプションのパラメータ。</param>
    ''' <param name="e">オプションのパラメータ。</param>
    Private Sub bgwBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwBackgroundWorker.RunWorkerCompleted
        '' Worker 完了時(中断を含む)
        If Not (e.Error Is Nothing) Then
            ' 例外発生時の処理
            MessageBox.Show("エラーが発生しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf e.Cancelled Then
            ' 中止された時の処理
            MessageBox.Show("キャンセルされました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' 通常終了時の処理
        End If
    End Sub

End Class
