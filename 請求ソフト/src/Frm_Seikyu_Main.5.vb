' Builds and runs PostgreSQL statements, as concatenated text, against the billing detail tables.
' It works on the facility in ndrShisetsuData and the month in txtTaishouYM. Rows of a given
' HAN_NO are copied into new HAN_NO 0 rows, either with their amounts as they are or as reversing
' rows, for the facility tables and for one child row of dgvJidou at a time. Other methods set or
' clear the error and KAGO flags on T_SEIKYUM_S_M, or delete one HAN_NO from T_SEIKYUM_S_M and
' T_SEIKYUM_SS_CODE. Every statement shares the form fields dtDate, strUser_Id, strUser_Name,
' strMasterVer and strSeikyuVer, and each is executed through Data_Koushin.
Option Strict Off
Option Explicit On
Imports Npgsql
Imports Ionic.Zip
Imports System.Text
Imports System.Math
Imports System.Data.SqlTypes
Partial Public Class Frm_Seikyu_Main
    Inherits 請求ソフト.Frm_Base_Main

    ''' <summary>
    ''' S_S_Codeにデータを登録する
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Insert_S_S(ByVal intHan As Integer, ByVal intHugoFlg As Integer)
        Dim sbSQL As New StringBuilder
        Dim strShogaiKBN As String = "" '障害区分


        '-------------------------------------------------------------------------------------

        '変数の初期化
        sbSQL = New StringBuilder()

        'SQL作成
        sbSQL.Append("INSERT INTO T_SEIKYUM_SS_CODE ")
        ' The column list is written out, so the SELECT list below must name the same columns in
        ' the same order; adding or moving a column in only one list shifts every later value into
        ' the wrong column.
        sbSQL.Append(" ( ")
        sbSQL.Append("SEIKYUMEISAI_SISETUCD_PK,")
        sbSQL.Append("SHISETSU_NO,")
        sbSQL.Append("RIREKI_NO,")
        sbSQL.Append("TORIKOMI_DATE,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("HAN_NO,")
        sbSQL.Append("DEL_FLG,")
        sbSQL.Append("KYUHUSYUBETU,")
        sbSQL.Append("MEISAI_NO,")
        sbSQL.Append("SEIKYUCD,")
        sbSQL.Append("TANKA,")
        sbSQL.Append("SURYOU,")
        sbSQL.Append("KINGAKU,")
        sbSQL.Append("SHIKYUJISSEKI,")
        sbSQL.Append("SAGAKU,")
        sbSQL.Append("DISABLED_FLG,")
        sbSQL.Append("CREATE_TIME,")
        sbSQL.Append("UPDATE_TIME,")
        sbSQL.Append("CREATE_USER_ID,")
        sbSQL.Append("CREATE_USER_NAME,")
        sbSQL.Append("UPDATE_USER_ID,")
        sbSQL.Append("UPDATE_USER_NAME,")
        sbSQL.Append("VERSION,")
        sbSQL.Append("S_VERSION,")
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
        sbSQL.Append(" )( ")
        sbSQL.Append("SELECT ")
        ' Each copied row takes a fresh primary key from the table's sequence, so the copy never
        ' collides with its source row.
        sbSQL.Append("NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq') AS SEIKYUMEISAI_SISETUCD_PK,")
        sbSQL.Append("SHISETSU_NO,")
        ' Whatever HAN_NO the rows are read from, the copies always get RIREKI_NO 1, a null
        ' TORIKOMI_DATE, HAN_NO 0 and DEL_FLG 0.
        sbSQL.Append("1 AS RIREKI_NO,")
        sbSQL.Append("NULL AS TORIKOMI_DATE,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("0 AS HAN_NO,")
        sbSQL.Append("0 AS DEL_FLG,")
        sbSQL.Append("KYUHUSYUBETU,")
        sbSQL.Append("MEISAI_NO,")
        sbSQL.Append("SEIKYUCD,")
        sbSQL.Append("TANKA,")
        sbSQL.Append("SURYOU,")
        ' With intHugoFlg 0 the three amounts are copied unchanged. With any other value the copy
        ' becomes a reversing row: for a source KINGAKU of 5000, the new row gets KINGAKU 0,
        ' SHIKYUJISSEKI 5000 and SAGAKU -5000.
        If intHugoFlg = 0 Then
            sbSQL.Append("KINGAKU,")
            sbSQL.Append("SHIKYUJISSEKI,")
            sbSQL.Append("SAGAKU,")
        Else
            sbSQL.Append("0,")
            sbSQL.Append("KINGAKU,")
            sbSQL.Append("-KINGAKU,")
        End If
        sbSQL.Append("DISABLED_FLG,")
        ' The same dtDate text goes into both timestamps, so a new row's creation and update times
        ' are equal.
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        ' Single quotes inside the user and version strings are doubled so that each value stays
        ' inside one SQL string literal.
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS CREATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS CREATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS UPDATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS UPDATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strMasterVer, "'", "''") & "' AS VERSION,")
        sbSQL.Append("'" & Replace(strSeikyuVer, "'", "''") & "' AS S_VERSION,")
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
        sbSQL.Append("FROM T_SEIKYUM_SS_CODE ")
        ' The source rows are chosen by facility, month and the HAN_NO passed in; when nothing
        ' matches, the INSERT adds no rows.
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        ' The month text box is parsed with CDate and written as six digits, year then month. If
        ' the text does not parse, an exception is raised before any SQL is sent.
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        sbSQL.Append("HAN_NO = " & intHan)
        sbSQL.Append(" ) ")


        'DB更新
        If Data_Koushin(sbSQL.ToString()) = False Then Exit Sub

    End Sub

    ''' <summary>
    ''' S_M_Masterのエラーフラグ、過誤フラグを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Update_S_M(ByVal intHan As Integer, ByVal inrKindFlg As Integer,
                          ByVal intFlg As Integer)
        Dim sbSQL As New StringBuilder
        Dim sbUpdate As New StringBuilder
        Dim sbDelete As New StringBuilder

        'SQLの作成
        If inrKindFlg = 0 Then
            ' With inrKindFlg 0 the error flag is written, and with 1 the KAGO flag. Any other
            ' value adds nothing here, so only the audit columns below are updated.
            sbUpdate.Append("ER_FLG = " & intFlg & ", ")
            ' Setting the flag to 0 also clears its registration date; any other value stamps the
            ' date with dtDate.
            If intFlg = 0 Then
                sbUpdate.Append("ER_REG_DATE = NULL,")
            Else
                sbUpdate.Append("ER_REG_DATE = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            End If
        ElseIf inrKindFlg = 1 Then
            sbUpdate.Append("KAGO_FLG = " & intFlg & ", ")
            If intFlg = 0 Then
                sbUpdate.Append("KAGO_REGDATE = NULL,")
            Else
                sbUpdate.Append("KAGO_REGDATE = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            End If
        End If

        ' Each fragment in sbUpdate ends with a comma, so the audit columns can follow it directly
        ' in the SET list.
        sbSQL.Append("UPDATE ")
        sbSQL.Append("T_SEIKYUM_S_M SET ")
        sbSQL.Append(sbUpdate.ToString)
        sbSQL.Append("UPDATE_TIME = '" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "',")
        sbSQL.Append("UPDATE_USER_ID = '" & Replace(strUser_Id, "'", "''") & "',")
        sbSQL.Append("UPDATE_USER_NAME = '" & Replace(strUser_Name, "'", "''") & "',")
        sbSQL.Append("VERSION = '" & Replace(strMasterVer, "'", "''") & "',")
        sbSQL.Append("S_VERSION = '" & Replace(strSeikyuVer, "'", "''") & "' ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        ' HAN_NO is an Integer and goes in unquoted; all rows of that version for the facility and
        ' month are updated.
        sbSQL.Append("HAN_NO = " & intHan)

        'DB更新
        If Data_Koushin(sbSQL.ToString) = False Then Exit Sub

    End Sub

    ''' <summary>
    ''' S_M_MasterとS_S_Codeの該当する版のデータを削除する
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Delete_S(ByVal intHan As Integer)
        Dim sbDelete As New StringBuilder

        ' The T_SEIKYUM_S_M rows for the version are deleted first.
        sbDelete.Append("DELETE ")
        sbDelete.Append("FROM T_SEIKYUM_S_M ")
        sbDelete.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        sbDelete.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        sbDelete.Append("HAN_NO = " & intHan)

        ' The T_SEIKYUM_SS_CODE rows are deleted only when Data_Koushin reports success for the
        ' first delete; the result of the second delete is not checked.
        If Data_Koushin(sbDelete.ToString) = True Then
            Dim sbDelete2 As New StringBuilder

            sbDelete2.Append("DELETE ")
            sbDelete2.Append("FROM T_SEIKYUM_SS_CODE ")
            sbDelete2.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
            sbDelete2.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
            sbDelete2.Append("HAN_NO = " & intHan)

            Data_Koushin(sbDelete2.ToString)
        End If

    End Sub
    ''' <summary>
    ''' J_M_Masterにデータを登録する
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Insert_J_M(ByVal intHan As Integer, ByVal inrKindFlg As Integer, _
                          ByVal intFlg As String, ByVal intHugoFlg As Integer,
                          ByVal intCnt As Integer)
        Dim sbSQL As New StringBuilder

        Dim strFTNGroup As String = ""
        Dim strFTNIFG1 As String = ""
        Dim strHKBFTNG1 As String = ""
        Dim strHKBFTNG2 As String = ""
        Dim strHKBFTNG3 As String = ""
        Dim strHKBFTNG4 As String = ""
        Dim strHKBFTNG5 As String = ""
        Dim strFTNG As String = ""
        Dim strITIJIGAKU As String = ""
        Dim strJYOSEIGAKU As String = ""
        Dim strSONOTAGAKU As String = ""
        Dim strGOUKEIGAKU As String = ""
        Dim strGOUKEIGAKU_JOSEI As String = ""

        ' Option Strict is off, so assigning this Integer to the string variables below gives "0".
        ' Each such position in the SELECT list then becomes a literal 0 column.
        Const BLANK_ZERO As Integer = 0
        Dim strSUMI_KYUFUHI_JIDOU As String = ""
        Dim strSUMI_JOSEIGAKU_JIDOU As String = ""
        Dim strSUMI_SONOTAGAKU_JIDOU As String = ""
        Dim strSUMI_GOUKEIGAKU_JIDOU As String = ""
        Dim strSUMI_KOUTEIKAKAKU_JIDOU As String = ""
        Dim strSUMI_FUTAN_GAKU As String = ""
        Dim strSUMI_S_FUTAN_GAKU As String = ""
        Dim strSAGAKU_KYUFUHI_JIDOU As String = ""
        Dim strSAGAKU_JOSEIGAKU_JIDOU As String = ""
        Dim strSAGAKU_SONOTAGAKU_JIDOU As String = ""
        Dim strSAGAKU_GOUKEIGAKU_JIDOU As String = ""
        Dim strSAGAKU_KOUTEIKAKAKU_JIDOU As String = ""
        Dim strSAGAKU_FUTAN_GAKU As String = ""
        Dim strSAGAKU_S_FUTAN_GAKU As String = ""


        ' With intHugoFlg 0, every variable holds a column name, so the SELECT copies the source
        ' values. Otherwise the variables hold 0 or computed numbers, which builds a reversing
        ' row.
        If intHugoFlg = 0 Then

            ' These two variables hold the same column names in both branches, so these two
            ' columns are always copied from the source row.
            strFTNGroup = "M_FUTAN_GAKU"
            strFTNIFG1 = "M_FUTANGAKU_SHI"
            strHKBFTNG1 = "FUTAN_GAKU"
            strHKBFTNG2 = "FUTANGAKU_SHI"
            strHKBFTNG3 = "S_FUTAN_GAKU"
            strHKBFTNG4 = "KOUTEIKAKAKU_JIDOU"
            strHKBFTNG5 = "KYUHUGAKU_JIDOU"
            strFTNG = "ENCHOUGAKU_JIDOU"
            strITIJIGAKU = "ITIJIGAKU_JIDOU"
            strJYOSEIGAKU = "JYOSEIGAKU_JIDOU"
            strSONOTAGAKU = "SONOTAGAKU_JIDOU"
            strGOUKEIGAKU = "SEIKYUGOUKEIGAKU_JIDOU"
            strGOUKEIGAKU_JOSEI = "SEIKYUGOUKEIGAKU_JOSEI_JIDOU"
            strSUMI_KYUFUHI_JIDOU = "SUMI_KYUFUHI_JIDOU"
            strSUMI_JOSEIGAKU_JIDOU = "SUMI_JOSEIGAKU_JIDOU"
            strSUMI_SONOTAGAKU_JIDOU = "SUMI_SONOTAGAKU_JIDOU"
            strSUMI_GOUKEIGAKU_JIDOU = "SUMI_GOUKEIGAKU_JIDOU"
            strSUMI_KOUTEIKAKAKU_JIDOU = "SUMI_KOUTEIKAKAKU"
            strSUMI_FUTAN_GAKU = "SUMI_FUTAN_GAKU"
            strSUMI_S_FUTAN_GAKU = "SUMI_S_FUTAN_GAKU"
            strSAGAKU_KYUFUHI_JIDOU = "SAGAKU_KYUFUHI_JIDOU"
            strSAGAKU_JOSEIGAKU_JIDOU = "SAGAKU_JOSEIGAKU_JIDOU"
            strSAGAKU_SONOTAGAKU_JIDOU = "SAGAKU_SONOTAGAKU_JIDOU"
            strSAGAKU_GOUKEIGAKU_JIDOU = "SAGAKU_GOUKEIGAKU_JIDOU"
            strSAGAKU_KOUTEIKAKAKU_JIDOU = "SAGAKU_KOUTEIKAKAKU"
            strSAGAKU_FUTAN_GAKU = "SAGAKU_FUTAN_GAKU"
            strSAGAKU_S_FUTAN_GAKU = "SAGAKU_S_FUTAN_GAKU"

        Else
            strFTNGroup = "M_FUTAN_GAKU"
            strFTNIFG1 = "M_FUTANGAKU_SHI"
            strHKBFTNG1 = BLANK_ZERO
            strHKBFTNG2 = BLANK_ZERO
            strHKBFTNG3 = BLANK_ZERO
            strHKBFTNG4 = BLANK_ZERO
            strHKBFTNG5 = BLANK_ZERO
            strFTNG = BLANK_ZERO
            strITIJIGAKU = BLANK_ZERO
            strJYOSEIGAKU = BLANK_ZERO
            strSONOTAGAKU = BLANK_ZERO
            strGOUKEIGAKU = BLANK_ZERO
            strGOUKEIGAKU_JOSEI = BLANK_ZERO
            ' Sagaku_Set2 is given the facility code from txtShisetsuCd, the month, the table and
            ' column name, 0, and the certification number in column 0 of grid row intCnt. The
            ' text it returns goes into the SELECT list as-is, as the SUMI value.
            strSUMI_KYUFUHI_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "KYUHUGAKU_JIDOU", 0, dgvJidou(0, intCnt).Value)
            strSUMI_JOSEIGAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "JYOSEIGAKU_JIDOU", 0, dgvJidou(0, intCnt).Value)
            strSUMI_SONOTAGAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "SONOTAGAKU_JIDOU", 0, dgvJidou(0, intCnt).Value)
            strSUMI_GOUKEIGAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "SEIKYUGOUKEIGAKU_JIDOU", 0, dgvJidou(0, intCnt).Value)
            strSUMI_KOUTEIKAKAKU_JIDOU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "KOUTEIKAKAKU_JIDOU", 0, dgvJidou(0, intCnt).Value)
            strSUMI_FUTAN_GAKU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "FUTAN_GAKU", 0, dgvJidou(0, intCnt).Value)
            strSUMI_S_FUTAN_GAKU = Sagaku_Set2(txtShisetsuCd.Text, Format(CDate(txtTaishouYM.Text), "yyyyMM"), "", _
                                      "T_SEIKYUM_J_M", "S_FUTAN_GAKU", 0, dgvJidou(0, intCnt).Value)
            ' Each SAGAKU value is the negated SUMI value, so a returned "12000" gives "-12000".
            ' CInt raises an exception if the returned text is blank or not numeric.
            strSAGAKU_KYUFUHI_JIDOU = 0 - CInt(strSUMI_KYUFUHI_JIDOU)
            strSAGAKU_JOSEIGAKU_JIDOU = 0 - CInt(strSUMI_JOSEIGAKU_JIDOU)
            strSAGAKU_SONOTAGAKU_JIDOU = 0 - CInt(strSUMI_SONOTAGAKU_JIDOU)
            strSAGAKU_GOUKEIGAKU_JIDOU = 0 - CInt(strSUMI_GOUKEIGAKU_JIDOU)
            strSAGAKU_KOUTEIKAKAKU_JIDOU = 0 - CInt(strSUMI_KOUTEIKAKAKU_JIDOU)
            strSAGAKU_FUTAN_GAKU = 0 - CInt(strSUMI_FUTAN_GAKU)
            strSAGAKU_S_FUTAN_GAKU = 0 - CInt(strSUMI_S_FUTAN_GAKU)

        End If

        'SQL作成
        sbSQL = New StringBuilder

        ' No column list is given, so every position in this SELECT must match the table's own
        ' column order exactly.
        sbSQL.Append("INSERT INTO T_SEIKYUM_J_M ")
        sbSQL.Append("SELECT ")
        sbSQL.Append("NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq') AS SEIKYUMEISAI_JIDOU_PK,")
        sbSQL.Append("SHISETSU_NO,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("0 AS HAN_NO,")
        sbSQL.Append("NINTEISHO_NO,")
        sbSQL.Append("JIDOU_NO,")
        sbSQL.Append("1 AS RIREKI_NO,")
        sbSQL.Append("SEIKYUBAITAI_KBN,")
        ' The copy is stamped as SEIKYU_SBT '02', with null SEIKYU_DATE and SHIME_DATE and
        ' KAKUTEI_FLG 0, whatever the source row held.
        sbSQL.Append("'02' AS SEIKYU_SBT,")
        sbSQL.Append("NULL AS SEIKYU_DATE,")
        sbSQL.Append("S_SEIKYU_DATE,")
        sbSQL.Append("NULL AS SHIME_DATE,")
        sbSQL.Append("0 AS KAKUTEI_FLG,")
        ' With inrKindFlg 0 the error flag is set from intFlg and the KAGO columns are copied.
        ' With any other value the KAGO flag is set and the error columns are copied.
        If inrKindFlg = 0 Then
            ' intFlg is a String compared with 0; with Option Strict off it is converted to a
            ' number, so "0" counts as zero. Text that is not numeric raises an exception.
            If intFlg = 0 Then
                sbSQL.Append("0 AS ER_FLG,")
                sbSQL.Append("NULL AS ER_REG_DATE,")
            Else
                sbSQL.Append("1 AS ER_FLG,")
                sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS ER_REG_DATE,")
            End If
            sbSQL.Append("KAGO_FLG,")
            sbSQL.Append("KAGO_REGDATE,")
        Else
            sbSQL.Append("ER_FLG,")
            sbSQL.Append("ER_REG_DATE,")
            If intFlg = 0 Then
                sbSQL.Append("0 AS KAGO_FLG,")
                sbSQL.Append("NULL AS KAGO_REGDATE,")
            Else
                sbSQL.Append("1 AS KAGO_FLG,")
                sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS KAGO_REGDATE,")
            End If
        End If
        sbSQL.Append("0 AS DEL_FLG,")
        sbSQL.Append("SEIKYUPRINT_DATE,")
        sbSQL.Append("KYUHUTUCHIPRINT_DATE,")
        sbSQL.Append("KAGOPRINT_DATE,")
        sbSQL.Append("HOGOSYA_NAME,")
        sbSQL.Append("HOGOSYA_KANA_NAME,")
        sbSQL.Append("JIDOU_NAME,")
        sbSQL.Append("JIDOU_KANA_NAME,")
        sbSQL.Append("JIDOU_SEINEN_DATE,")
        sbSQL.Append("CLASS_KBN,")
        sbSQL.Append("NYUSHO_DATE,")
        sbSQL.Append("TAISHO_DATE,")
        sbSQL.Append("NINTEI_KBN,")
        sbSQL.Append("HOIKUHITSUYORYO_KBN,")
        sbSQL.Append("CLASS_NENREI,")
        sbSQL.Append("NENREI,")
        sbSQL.Append("NENREI_KBN,")
        sbSQL.Append("HOSOKUKYUHU,")
        sbSQL.Append("TASHIKEIGENN,")
        sbSQL.Append("GENMENGAKU,")
        sbSQL.Append("FUTAN_KBN,")
        sbSQL.Append("FUTAN_KBN_KUNI,")
        sbSQL.Append(strFTNGroup & ",")
        sbSQL.Append(strFTNIFG1 & ",")
        ' In copy mode these names pull the source amounts. In reversal mode each position holds a
        ' literal 0, so all these amounts are zeroed on the new row.
        sbSQL.Append(strHKBFTNG1 & ",")
        sbSQL.Append(strHKBFTNG2 & ",")
        sbSQL.Append(strHKBFTNG3 & ",")
        sbSQL.Append(strHKBFTNG4 & ",")
        sbSQL.Append(strHKBFTNG5 & ",")
        sbSQL.Append(strFTNG & ",")
        sbSQL.Append(strITIJIGAKU & ",")
        sbSQL.Append(strJYOSEIGAKU & ",")
        sbSQL.Append(strSONOTAGAKU & ",")
        sbSQL.Append(strGOUKEIGAKU & ",")
        sbSQL.Append(strGOUKEIGAKU_JOSEI & ",")
        ' In copy mode these are the SUMI and SAGAKU column names. In reversal mode they are the
        ' Sagaku_Set2 results and their negations, inserted as numeric literals.
        sbSQL.Append(strSUMI_KYUFUHI_JIDOU & ",")
        sbSQL.Append(strSUMI_JOSEIGAKU_JIDOU & ",")
        sbSQL.Append(strSUMI_SONOTAGAKU_JIDOU & ",")
        sbSQL.Append(strSUMI_GOUKEIGAKU_JIDOU & ",")
        sbSQL.Append(strSUMI_KOUTEIKAKAKU_JIDOU & ",")
        sbSQL.Append(strSUMI_FUTAN_GAKU & ",")
        sbSQL.Append(strSUMI_S_FUTAN_GAKU & ",")
        sbSQL.Append(strSAGAKU_KYUFUHI_JIDOU & ",")
        sbSQL.Append(strSAGAKU_JOSEIGAKU_JIDOU & ",")
        sbSQL.Append(strSAGAKU_SONOTAGAKU_JIDOU & ",")
        sbSQL.Append(strSAGAKU_GOUKEIGAKU_JIDOU & ",")
        sbSQL.Append(strSAGAKU_KOUTEIKAKAKU_JIDOU & ",")
        sbSQL.Append(strSAGAKU_FUTAN_GAKU & ",")
        sbSQL.Append(strSAGAKU_S_FUTAN_GAKU & ",")
        sbSQL.Append("M_AZUKARI_KBN,")
        sbSQL.Append("AZUKARI_KBN,")
        sbSQL.Append("AZUKARI_KEI,")
        sbSQL.Append("BUNEN_KBN,")
        sbSQL.Append("JUGYOUINWAKJIDOU_KBN,")
        sbSQL.Append("SHOGAIJI_KBN,")
        sbSQL.Append("KOTEISANTEI_SHUBETU,")
        sbSQL.Append("TOKUREI_GAITOU_JIYU,")
        sbSQL.Append("SEIKYU_MEISAI_KBN,")
        sbSQL.Append("RIYOU_NISSU,")
        ' DISABLED_FLG is set to null here, whereas the code-table copies keep the source value.
        sbSQL.Append("NULL AS DISABLED_FLG,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS CREATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS CREATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS UPDATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS UPDATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strMasterVer, "'", "''") & "' AS VERSION,")
        sbSQL.Append("'" & Replace(strSeikyuVer, "'", "''") & "' AS S_VERSION,")
        sbSQL.Append("YOBI_01,")
        sbSQL.Append("YOBI_02,")
        sbSQL.Append("YOBI_03,")
        sbSQL.Append("YOBI_04,")
        sbSQL.Append("YOBI_05 ")
        sbSQL.Append("FROM T_SEIKYUM_J_M ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        ' The child is identified by the value in column 0 of grid row intCnt; appending "" turns
        ' an empty cell (Nothing) into an empty string before its quotes are doubled.
        sbSQL.Append("NINTEISHO_NO = '" & Replace(dgvJidou(0, intCnt).Value & "", "'", "''") & "' AND ")
        sbSQL.Append("HAN_NO = " & intHan)


        'DB更新
        If Data_Koushin(sbSQL.ToString()) = False Then Exit Sub

    End Sub
    ''' <summary>
    ''' J_S_Codeにデータを登録する
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub Insert_J_S(ByVal intHan As Integer, ByVal intHugoFlg As Integer,
                          ByVal intCnt As Integer)
        Dim sbSQL As New StringBuilder
        Dim strShogaiKBN As String = "" '障害区分

        '-------------------------------------------------------------------------------------

        '変数の初期化
        sbSQL = New StringBuilder()

        'SQL作成
        sbSQL.Append("INSERT INTO T_SEIKYUM_JS_CODE ")
        sbSQL.Append(" ( ")
        ' Same copy pattern as Insert_S_S, but for one child's code rows. The copies get a null
        ' SEIKYU_DATE, HAN_NO 0, RIREKI_NO 1 and DEL_FLG 0.
        sbSQL.Append("SEIKYUMEISAI_JIDOUCD_PK,")
        sbSQL.Append("SHISETSU_NO,")
        sbSQL.Append("RIREKI_NO,")
        sbSQL.Append("SEIKYU_DATE,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("HAN_NO,")
        sbSQL.Append("NINTEISHO_NO,")
        sbSQL.Append("JIDOU_NO,")
        sbSQL.Append("DEL_FLG,")
        sbSQL.Append("KYUHUSHUBETU,")
        sbSQL.Append("MEISAI_NO,")
        sbSQL.Append("SEIKYUCD,")
        sbSQL.Append("KINGAKU,")
        sbSQL.Append("SHIKYUJISSEKI,")
        sbSQL.Append("SAGAKU,")
        sbSQL.Append("DISABLED_FLG,")
        sbSQL.Append("CREATE_TIME,")
        sbSQL.Append("UPDATE_TIME,")
        sbSQL.Append("CREATE_USER_ID,")
        sbSQL.Append("CREATE_USER_NAME,")
        sbSQL.Append("UPDATE_USER_ID,")
        sbSQL.Append("UPDATE_USER_NAME,")
        sbSQL.Append("VERSION,")
        sbSQL.Append("S_VERSION,")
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
        sbSQL.Append(" )( ")
        sbSQL.Append("SELECT ")
        sbSQL.Append("NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq') AS SEIKYUMEISAI_JIDOUCD_PK,")
        sbSQL.Append("SHISETSU_NO,")
        sbSQL.Append("1 AS RIREKI_NO,")
        sbSQL.Append("NULL AS SEIKYU_DATE,")
        sbSQL.Append("SHIKYUTAISYO_DATE,")
        sbSQL.Append("0 AS HAN_NO,")
        sbSQL.Append("NINTEISHO_NO,")
        sbSQL.Append("JIDOU_NO,")
        sbSQL.Append("0 AS DEL_FLG,")
        sbSQL.Append("KYUHUSHUBETU,")
        sbSQL.Append("MEISAI_NO,")
        sbSQL.Append("SEIKYUCD,")
        ' Same amount handling as the facility code copy: 0 keeps the amounts, and any other value
        ' writes 0, KINGAKU, and KINGAKU negated.
        If intHugoFlg = 0 Then
            sbSQL.Append("KINGAKU,")
            sbSQL.Append("SHIKYUJISSEKI,")
            sbSQL.Append("SAGAKU,")
        Else
            sbSQL.Append("0,")
            sbSQL.Append("KINGAKU,")
            sbSQL.Append("-KINGAKU,")
        End If
        sbSQL.Append("DISABLED_FLG,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS CREATE_TIME,")
        sbSQL.Append("'" & dtDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AS UPDATE_TIME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS CREATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS CREATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strUser_Id, "'", "''") & "' AS UPDATE_USER_ID,")
        sbSQL.Append("'" & Replace(strUser_Name, "'", "''") & "' AS UPDATE_USER_NAME,")
        sbSQL.Append("'" & Replace(strMasterVer, "'", "''") & "' AS VERSION,")
        sbSQL.Append("'" & Replace(strSeikyuVer, "'", "''") & "' AS S_VERSION,")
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
        sbSQL.Append("FROM T_SEIKYUM_JS_CODE ")
        sbSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
        sbSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(txtTaishouYM.Text), "yyyyMM") & "' AND ")
        ' Limits the copy to the child whose certification number is in column 0 of grid row
        ' intCnt, inside the chosen facility, month and source HAN_NO.
        sbSQL.Append("NINTEISHO_NO = '" & Replace(dgvJidou(0, intCnt).Value & "", "'", "''") & "' AND ")
        sbSQL.Append("HAN_NO = " & intHan)
        sbSQL.Append(" ) ")


        'DB更新
        If Data_Koushin(sbSQL.ToString()) = False Then Exit Sub

    End Sub

End Class
