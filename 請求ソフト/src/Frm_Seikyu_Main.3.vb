Partial Public Class Frm_Seikyu_Main

    Inherits Frm_Base_Main

    ''' <summary>
    ''' Loads the T_SEIKYUM_J_M rows for the selected facility (ndrShisetsuData), the month in
    ''' txtTaishouYM and the version in txtHan into dgvJidou, then sets the button states and the
    ''' confirmed/unconfirmed status from the result. strWhereSQL is pasted as raw SQL right after
    ''' the last IN (...) of each query part, so it must be empty or begin with a space and AND.
    ''' Only intMsgflg = 1 shows a message for an empty result.
    ''' </summary>
    Private Sub MeisaiSet_Jidou(ByVal strWhereSQL As String, _
                              ByVal intMsgflg As Integer)

        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim sql As New Text.StringBuilder
        Dim cmd As New Npgsql.NpgsqlCommand
        Dim da As New Npgsql.NpgsqlDataAdapter

        ' Takes the first four characters of the facility number and adds "0", so "12345678" gives
        ' "12340". Substring throws on a number shorter than four characters, and this line runs
        ' before the Try, so that exception reaches the caller.
        Dim strShisetsuNo As String = ndrShisetsuData("SHISETSU_NO").ToString.Substring(0, 4) & "0"
        ' A missing CityCode key gives Nothing, which never equals strShisetsuNo, so such a setup
        ' always takes the Else branch.
        Dim strCITY_CODE As String = System.Configuration.ConfigurationManager.AppSettings("CityCode")

        Try
            cn.Open()
            ' The grid is unbound before the query runs, so a failed query leaves it empty instead
            ' of showing the previous facility's rows.
            dgvJidou.DataSource = Nothing

            '   ●連番を”１”で取得し処理を分ける
            '   ●１だった場合最大枝番で検索し、２以上の場合は検索条件の連番で検索
            Dim strHanNo As String = ""
            If Max_Han_No("T_SEIKYUM_J_M", txtTaishouYM.Text, ndrShisetsuData("SHISETSU_NO").ToString) = txtHan.Text Or _
                txtHan.Text = 0 Then
            Else
                strHanNo = "HAN_NO = " & txtHan.Text & " AND "
            End If

            '表示対象である保育所が当市分かつ、施設種別が「01」の場合
            If strShisetsuNo = strCITY_CODE And ndrShisetsuData("SHISETSU_SBT").ToString() = "01" Then
            ' For a facility of this city with type "01", the rows come from a single query with
            ' no T_SEIKYUM_JS_CODE condition.
            sql.Append("SELECT " & _
       "C.*," & _
       "D.HAN_NO AS MAX_HAN_NO " & _
       "FROM ")
            sql.Append("(")

            ' Each flag is read twice, once as ER_FLG/KAGO_FLG and once as *_HIKAKU, so the grid
            ' holds a value the user can edit and the value as loaded. Each LEFT JOIN to "FNコード"
            ' turns a code into text for one code kind and gives NULL when no code row matches.
            ' YOBI_01 becomes a boolean that is true only for '1'.
            sql.Append("SELECT " & _
        "A.NINTEISHO_NO," & _
        "A.JIDOU_NAME," & _
        "A.JIDOU_SEINEN_DATE," & _
        "A.SEIKYUGOUKEIGAKU_JIDOU," & _
        "A.ER_FLG," & _
        "A.KAGO_FLG," & _
        "A.RIREKI_NO," & _
        "A.ER_FLG AS ER_FLG_HIKAKU," & _
        "A.KAGO_FLG AS KAGO_FLG_HIKAKU," & _
        "A.SHIME_DATE," & _
        "A.SEIKYU_SBT," & _
        "A.KYUHUGAKU_JIDOU," & _
        "A.SEIKYUGOUKEIGAKU_JOSEI_JIDOU," & _
        "A.SUMI_KYUFUHI_JIDOU," & _
        "A.SUMI_JOSEIGAKU_JIDOU," & _
        "A.SUMI_GOUKEIGAKU_JIDOU," & _
        "FN_HOIKUHITSUYORYO_KBN.""コード略語1"" HOIKUHITSUYORYO_KBN," & _
        "FN_FUTAN_KBN_KUNI.""コード名称"" FUTAN_KBN_KUNI," & _
        "case when A.YOBI_01 = '1' then true else false end YOBI_01," & _
        "FN_NINTEI_KBN.""コード略語2"" NINTEI_KBN," & _
        "A.KAKUTEI_FLG " & _
        "FROM T_SEIKYUM_J_M A " & _
        "LEFT JOIN ""FNコード"" FN_HOIKUHITSUYORYO_KBN ON A.HOIKUHITSUYORYO_KBN = FN_HOIKUHITSUYORYO_KBN.""システムコード"" AND FN_HOIKUHITSUYORYO_KBN.""コード種別ID"" = '020422'" & _
        "LEFT JOIN ""FNコード"" FN_FUTAN_KBN_KUNI ON A.FUTAN_KBN_KUNI = FN_FUTAN_KBN_KUNI.""システムコード"" AND FN_FUTAN_KBN_KUNI.""コード種別ID"" = 'SK0010'" & _
        "LEFT JOIN ""FNコード"" FN_NINTEI_KBN ON A.NINTEI_KBN = FN_NINTEI_KBN.""システムコード"" AND FN_NINTEI_KBN.""コード種別ID"" = '022001'" & _
        "WHERE A.SHISETSU_NO = @SHISETSU_NO " & _
        "AND A.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
        "AND A.HAN_NO = @HAN_NO ")
            ' Each row of C is joined to the row of the same certificate with the highest version
            ' for this facility and month, and that version becomes MAX_HAN_NO. The match compares
            ' NINTEISHO_NO || HAN_NO with NINTEISHO_NO || MAX(HAN_NO), so "A001" with a highest
            ' version of 3 matches "A0013".
            sql.Append(") C " & _
        "LEFT JOIN T_SEIKYUM_J_M D " & _
        "ON C.NINTEISHO_NO = D.NINTEISHO_NO " & _
        "WHERE D.SHISETSU_NO = @SHISETSU_NO " & _
        "AND D.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
        "AND C.NINTEISHO_NO = D.NINTEISHO_NO " & _
        "AND D.NINTEISHO_NO || D.HAN_NO IN( " & _
        "SELECT  SJM2.NINTEISHO_NO || MAX(HAN_NO) " & _
        "FROM T_SEIKYUM_J_M SJM2 " & _
        "WHERE SJM2.SHISETSU_NO = @SHISETSU_NO " & _
        "AND SJM2.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
        "GROUP BY SJM2.SHISETSU_NO,SJM2.SHIKYUTAISYO_DATE,SJM2.NINTEISHO_NO " & _
        ") " & strWhereSQL)
            sql.Append("ORDER BY NINTEISHO_NO ")
            Else
                ' Other facilities get a UNION of two bracketed halves. Each half has its own
                ' MAX_HAN_NO join and its own copy of strWhereSQL. UNION removes rows that are
                ' equal in every column, so a child that both halves find shows once.
                sql.Append("( " & _
        "SELECT " & _
        "C.*," & _
        "D.HAN_NO AS MAX_HAN_NO " & _
        "FROM ")
                sql.Append("(")
                ' The first half keeps only detail rows that have at least one T_SEIKYUM_JS_CODE
                ' row with the same facility, month, version and certificate. GROUP BY puts each
                ' key into the IN list once.
                sql.Append("SELECT " & _
       "A.NINTEISHO_NO," & _
       "A.JIDOU_NAME," & _
       "A.JIDOU_SEINEN_DATE," & _
       "A.SEIKYUGOUKEIGAKU_JIDOU," & _
       "A.ER_FLG," & _
       "A.KAGO_FLG," & _
       "A.RIREKI_NO," & _
       "A.ER_FLG AS ER_FLG_HIKAKU," & _
       "A.KAGO_FLG AS KAGO_FLG_HIKAKU," & _
       "A.SHIME_DATE," & _
       "A.SEIKYU_SBT," & _
       "A.KYUHUGAKU_JIDOU," & _
        "A.SEIKYUGOUKEIGAKU_JOSEI_JIDOU," & _
        "A.SUMI_KYUFUHI_JIDOU," & _
        "A.SUMI_JOSEIGAKU_JIDOU," & _
        "A.SUMI_GOUKEIGAKU_JIDOU," & _
       "FN_HOIKUHITSUYORYO_KBN.""コード略語1"" HOIKUHITSUYORYO_KBN," & _
       "FN_FUTAN_KBN_KUNI.""コード名称"" FUTAN_KBN_KUNI," & _
        "case when A.YOBI_01 = '1' then true else false end YOBI_01," & _
       "FN_NINTEI_KBN.""コード略語2"" NINTEI_KBN," & _
       "A.KAKUTEI_FLG " & _
       "FROM T_SEIKYUM_J_M A " & _
       "LEFT JOIN ""FNコード"" FN_HOIKUHITSUYORYO_KBN ON A.HOIKUHITSUYORYO_KBN = FN_HOIKUHITSUYORYO_KBN.""システムコード"" AND FN_HOIKUHITSUYORYO_KBN.""コード種別ID"" = '020422'" & _
       "LEFT JOIN ""FNコード"" FN_FUTAN_KBN_KUNI ON A.FUTAN_KBN_KUNI = FN_FUTAN_KBN_KUNI.""システムコード"" AND FN_FUTAN_KBN_KUNI.""コード種別ID"" = 'SK0010'" & _
       "LEFT JOIN ""FNコード"" FN_NINTEI_KBN ON A.NINTEI_KBN = FN_NINTEI_KBN.""システムコード"" AND FN_NINTEI_KBN.""コード種別ID"" = '022001'" & _
       "WHERE SEIKYUMEISAI_JIDOU_PK IN " & _
       "( " & _
       "SELECT SJM.SEIKYUMEISAI_JIDOU_PK FROM T_SEIKYUM_J_M SJM " & _
       "INNER JOIN T_SEIKYUM_JS_CODE B  " & _
       "ON SJM.SHISETSU_NO = B.SHISETSU_NO " & _
       "AND SJM.SHIKYUTAISYO_DATE = B.SHIKYUTAISYO_DATE " & _
       "AND SJM.HAN_NO = B.HAN_NO " & _
       "AND SJM.NINTEISHO_NO = B.NINTEISHO_NO " & _
       "WHERE SJM.SHISETSU_NO = @SHISETSU_NO " & _
       "AND SJM.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
       "AND SJM.HAN_NO = @HAN_NO " & _
       "GROUP BY SJM.SEIKYUMEISAI_JIDOU_PK " & _
       ") " & _
       ") C " & _
       "LEFT JOIN T_SEIKYUM_J_M D " & _
       "ON C.NINTEISHO_NO = D.NINTEISHO_NO " & _
       "WHERE D.SHISETSU_NO = @SHISETSU_NO " & _
       "AND D.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
       "AND C.NINTEISHO_NO = D.NINTEISHO_NO " & _
       "AND D.NINTEISHO_NO || D.HAN_NO IN( " & _
       "SELECT  SJM2.NINTEISHO_NO || MAX(HAN_NO) " & _
       "FROM T_SEIKYUM_J_M SJM2 " & _
       "WHERE SJM2.SHISETSU_NO = @SHISETSU_NO " & _
       "AND SJM2.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
       "GROUP BY SJM2.SHISETSU_NO,SJM2.SHIKYUTAISYO_DATE,SJM2.NINTEISHO_NO " & _
       ")  " & strWhereSQL)
                sql.Append(") ")


                '公定価格設定されていない国民健康保険の施設のSQL************************************************************************
                sql.Append("UNION ")
                ' The second half has no T_SEIKYUM_JS_CODE condition. It limits rows to facilities
                ' whose number maps to @CITY_CODE by the same four-characters-plus-"0" rule as
                ' strShisetsuNo, and to a NINTEI_KBN other than '1', which also drops a NULL
                ' NINTEI_KBN. It then applies the JUGYOUINWAKJIDOU_KBN/YOBI_01 test, where the IS
                ' NULL terms keep rows with missing values.
                sql.Append("( SELECT " & _
        "C.*," & _
        "D.HAN_NO AS MAX_HAN_NO " & _
        "FROM ")
                sql.Append("(")
                sql.Append("SELECT " & _
                "A.NINTEISHO_NO," & _
                "A.JIDOU_NAME," & _
                "A.JIDOU_SEINEN_DATE," & _
                "A.SEIKYUGOUKEIGAKU_JIDOU," & _
                "A.ER_FLG," & _
                "A.KAGO_FLG," & _
                "A.RIREKI_NO," & _
                "A.ER_FLG AS ER_FLG_HIKAKU," & _
                "A.KAGO_FLG AS KAGO_FLG_HIKAKU," & _
                "A.SHIME_DATE," & _
                "A.SEIKYU_SBT," & _
                "A.KYUHUGAKU_JIDOU," & _
                "A.SEIKYUGOUKEIGAKU_JOSEI_JIDOU," & _
                "A.SUMI_KYUFUHI_JIDOU," & _
                "A.SUMI_JOSEIGAKU_JIDOU," & _
                "A.SUMI_GOUKEIGAKU_JIDOU," & _
                "FN_HOIKUHITSUYORYO_KBN.""コード略語1"" HOIKUHITSUYORYO_KBN," & _
                "FN_FUTAN_KBN_KUNI.""コード名称"" FUTAN_KBN_KUNI," & _
                "case when A.YOBI_01 = '1' then true else false end YOBI_01," & _
                "FN_NINTEI_KBN.""コード略語2"" NINTEI_KBN," & _
                "A.KAKUTEI_FLG " & _
                "FROM T_SEIKYUM_J_M A " & _
                "LEFT JOIN ""FNコード"" FN_HOIKUHITSUYORYO_KBN ON A.HOIKUHITSUYORYO_KBN = FN_HOIKUHITSUYORYO_KBN.""システムコード"" AND FN_HOIKUHITSUYORYO_KBN.""コード種別ID"" = '020422'" & _
                "LEFT JOIN ""FNコード"" FN_FUTAN_KBN_KUNI ON A.FUTAN_KBN_KUNI = FN_FUTAN_KBN_KUNI.""システムコード"" AND FN_FUTAN_KBN_KUNI.""コード種別ID"" = 'SK0010'" & _
                "LEFT JOIN ""FNコード"" FN_NINTEI_KBN ON A.NINTEI_KBN = FN_NINTEI_KBN.""システムコード"" AND FN_NINTEI_KBN.""コード種別ID"" = '022001'" & _
                "WHERE A.SHISETSU_NO = @SHISETSU_NO " & _
                "AND A.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
                "AND A.HAN_NO = @HAN_NO " & _
                "AND SUBSTR(A.SHISETSU_NO,1,4) || '0' = @CITY_CODE " & _
                "AND A.NINTEI_KBN <> '1' " & _
                "AND (A.JUGYOUINWAKJIDOU_KBN <> '1' or A.JUGYOUINWAKJIDOU_KBN is null or " & _
                "     A.YOBI_01 <> '1' or A.YOBI_01 is null) " & _
                ") C " & _
                "LEFT JOIN T_SEIKYUM_J_M D " & _
                "ON C.NINTEISHO_NO = D.NINTEISHO_NO " & _
                "WHERE D.SHISETSU_NO = @SHISETSU_NO " & _
                "AND D.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
                "AND C.NINTEISHO_NO = D.NINTEISHO_NO " & _
                "AND D.NINTEISHO_NO || D.HAN_NO IN( " & _
                "SELECT  SJM2.NINTEISHO_NO || MAX(HAN_NO) " & _
                "FROM T_SEIKYUM_J_M SJM2 " & _
                "WHERE SJM2.SHISETSU_NO = @SHISETSU_NO " & _
                "AND SJM2.SHIKYUTAISYO_DATE = @TAISHOU_YM " & _
                "GROUP BY SJM2.SHISETSU_NO,SJM2.SHIKYUTAISYO_DATE,SJM2.NINTEISHO_NO " & _
                ") " & strWhereSQL)
                ' The ORDER BY added after this bracket sorts the combined result of both halves.
                sql.Append(") ")
                '***************************************************************************************************


                sql.Append("ORDER BY NINTEISHO_NO ")
            End If
            cmd = New Npgsql.NpgsqlCommand(sql.ToString, cn)
            cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
            ' CDate parses the text with the current culture, and text that is not a date throws
            ' into the Catch. The result is written as a four-digit year plus a two-digit month,
            ' the form compared with SHIKYUTAISYO_DATE.
            cmd.Parameters.AddWithValue("@TAISHOU_YM", Format(CDate(txtTaishouYM.Text), "yyyyMM"))
            ' CInt throws when txtHan is blank or not numeric, so an unusable version number ends
            ' in the error message below.
            cmd.Parameters.AddWithValue("@HAN_NO", CInt(txtHan.Text))
            ' If() turns a missing CityCode into an empty string so the parameter always has a
            ' value. Only the second UNION half refers to @CITY_CODE.
            cmd.Parameters.AddWithValue("@CITY_CODE", If(strCITY_CODE, ""))
            da = New Npgsql.NpgsqlDataAdapter(cmd)

            '取得したデータをデータセットへセット
            Dim ds As New DataSet
            da.Fill(ds, "JIDOU")

            '取得したデータをDataGridViewにセット
            dgvJidou.AutoGenerateColumns = False
            ' With AutoGenerateColumns off, the grid shows only the columns already defined on it,
            ' filled from the result columns of the same name, so renaming an alias above blanks
            ' that column.
            dgvJidou.DataSource = ds.Tables("JIDOU")
            dgvJidou.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            ' An empty result disables the edit, view and delete buttons together, and any result
            ' with rows enables all three.
            If dgvJidou.RowCount = 0 Then
                'DATAが1件もない場合かつ前回チェックボックスONだった場合は処理は行わない。
                '但し、初期表示はメッセージは表示しない。

                btnJidouSyusei.Enabled = False
                btnJidouSansho.Enabled = False
                btnSakujoJidou.Enabled = False

                If intMsgflg = 1 Then
                    MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                btnJidouSyusei.Enabled = True
                btnJidouSansho.Enabled = True
                btnSakujoJidou.Enabled = True

            End If

            If dgvJidou.RowCount > 0 Then
                ' Only row 0's KAKUTEIFLG_NO cell sets the status of the whole list. A DBNull
                ' there gives "" and so counts as unconfirmed. The Tag value "1"/"0" is what the
                ' check-box validation reads.
                If dgvJidou(KAKUTEIFLG_NO, 0).Value.ToString = "1" Then
                    txtKakutei.Text = "確定"
                    txtKakutei.Tag = "1"
                Else
                    txtKakutei.Text = "未確定"
                    txtKakutei.Tag = "0"
                End If
            Else
                ' When no rows come back, a status that is already shown is kept, and only a blank
                ' status falls back to 未確定.
                If txtKakutei.Text = "" Then
                    txtKakutei.Text = "未確定"
                    txtKakutei.Tag = "0"
                End If
            End If

        Catch ex As Exception
            ' A failure is shown and logged with the user id, and the method then returns normally
            ' without rethrowing.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' cmd is created at its declaration, so Dispose has an object even when the failure
            ' came before the query was built.
            cmd.Dispose()
            cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' For column ERRFLG_NO and column 16, a check-box click is committed at once. That way the
    ''' cell Value already holds the new state when dgvJidou_CellValidating reads it through
    ''' dgvJidou.Item(...).Value.
    ''' </summary>
    Private Sub dgvJidou_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvJidou.CurrentCellDirtyStateChanged
        If dgvJidou.CurrentCellAddress.X = ERRFLG_NO Or _
            dgvJidou.CurrentCellAddress.X = 16 Then
            If dgvJidou.IsCurrentCellDirty = True Then
                dgvJidou.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If

    End Sub

End Class
