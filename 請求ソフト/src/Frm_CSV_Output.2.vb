' Fills the dgvDataSentaku grid with one row per billing month, HAN_NO, facility and SEIKYU_SBT
' found in T_SEIKYUM_J_M and T_SEIKYUM_S_M for the month range chosen on the form, optionally
' narrowed to the HAN_NO typed in txtHan. Four candidate queries run first, each keeping only rows
' with a maximal RIREKI_NO and a facility whose master record is valid for that month; two of them
' read rows with SEIKYU_DATE filled and two read rows without it. Their results are stored in the
' form-level arrays aryJidouData_* and aryShisetsuData_* with their row counters, and these are
' rebuilt on every click. Those rows are then turned into OR clauses for a final UNION query over
' both tables, whose rows go into the grid. Finally the select-all and add buttons are enabled
' only if the grid has rows.
Partial Public Class Frm_CSV_Output
    Inherits 請求ソフト.Frm_Base_Main

    ''' <summary>
    ''' 期間検索ボタン_Click
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    Private Sub btnKikanKensaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKikanKensaku.Click

        ' The wait cursor is restored at the end of the method on both the normal and the error
        ' path, and separately just before the early exit for no data.
        Me.Cursor = Cursors.WaitCursor

        Me.dgvDataSentaku.Rows.Clear()

        ''DB接続
        Dim cn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        ''SQL
        Dim Sql As New Text.StringBuilder
        ''コマンド
        Dim Com As New Npgsql.NpgsqlCommand
        ''データリーダー
        Dim dr As Npgsql.NpgsqlDataReader = Nothing

        ''実績最新版(施設・紐づけ済)
        Sql.Append("SELECT SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
        Sql.Append("FROM ")
        Sql.Append("( ")
        Sql.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
        Sql.Append("FROM T_SEIKYUM_J_M AS A ")
        ' Both pickers are cut down to yyyyMM text and compared as strings; the fixed width keeps
        ' the order right, and BETWEEN includes both ends, so April to June 2024 matches '202404',
        ' '202405' and '202406'.
        Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
        Sql.Append("SEIKYU_DATE IS NOT NULL AND ")
        ' KAKUTEI_FLG = '0' is required unless txtHan is exactly "0"; an empty txtHan still gets
        ' the condition.
        If Me.txtHan.Text <> "0" Then
            Sql.Append("KAKUTEI_FLG = '0' AND ")
        End If
        ' The subquery is matched on facility, month, NINTEISHO_NO and KAGO_FLG. It returns the
        ' highest RIREKI_NO per HAN_NO among those rows, and a row passes if its RIREKI_NO equals
        ' any of these maxima.
        Sql.Append("RIREKI_NO IN ")
        Sql.Append("( ")
        Sql.Append("SELECT MAX(RIREKI_NO) ")
        Sql.Append("FROM T_SEIKYUM_J_M ")
        Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
        Sql.Append("SHISETSU_NO = A.SHISETSU_NO AND ")
        Sql.Append("SEIKYU_DATE IS NOT NULL ")
        Sql.Append("AND SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
        Sql.Append("NINTEISHO_NO = A.NINTEISHO_NO AND ")
        Sql.Append("KAGO_FLG = A.KAGO_FLG ")
        Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
        Sql.Append(") ")
        ' Collapses the passing rows to one per facility, month and HAN_NO, however many
        ' certificate rows produced them.
        Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
        Sql.Append(") SEIKYU ,M_SHISETSUJOHO ")
        Sql.Append("WHERE SEIKYU.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
        ' A facility counts only in months inside its applicability range; a missing end is
        ' replaced by the COALESCE literal, so the range stays open.
        Sql.Append("SEIKYU.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
        If Me.txtHan.Text <> "" Then
            ' The HAN_NO text is sent as a parameter and cast to NUMERIC on the server, so
            ' non-numeric input fails at ExecuteReader and is reported by the Catch block.
            Sql.Append(" AND HAN_NO = CAST(@HAN_NO AS NUMERIC) ")
        End If

        Sql.Append("GROUP BY SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
        ' Facility ascending, newest month first; the final query uses the same order for the
        ' grid.
        Sql.Append("ORDER BY SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE DESC")

        ''SQL文の実行
        Try
            cn.Open()

            Me.dgvDataSentaku.Rows.Clear()

            Com = New Npgsql.NpgsqlCommand(Sql.ToString, cn)
            If Me.txtHan.Text <> "" Then
                Com.Parameters.AddWithValue("@HAN_NO", Me.txtHan.Text)
            End If
            dr = Com.ExecuteReader(CommandBehavior.Default)

            ' Resizing to (5, 0) leaves one empty column even when no rows come back, so later
            ' loops go by intJidouData_NotNull, not by the array bound.
            ReDim Me.aryJidouData_NotNull(5, 0)
            Me.intJidouData_NotNull = 0

            If dr.HasRows Then
                While dr.Read = True
                    ' Rows are the last dimension because ReDim Preserve can only grow the last
                    ' dimension of a multidimensional array. Index 0 is the month, 1 HAN_NO, 2
                    ' facility, 3 name, 4 facility type and 5 an inclusion flag.
                    ReDim Preserve Me.aryJidouData_NotNull(5, Me.intJidouData_NotNull)
                    Me.aryJidouData_NotNull(0, Me.intJidouData_NotNull) = dr.Item("SHIKYUTAISYO_DATE").ToString
                    Me.aryJidouData_NotNull(1, Me.intJidouData_NotNull) = dr.Item("HAN_NO").ToString
                    Me.aryJidouData_NotNull(2, Me.intJidouData_NotNull) = dr.Item("SHISETSU_NO").ToString
                    Me.aryJidouData_NotNull(3, Me.intJidouData_NotNull) = dr.Item("SHISETSU_NAME").ToString
                    Me.aryJidouData_NotNull(4, Me.intJidouData_NotNull) = dr.Item("SHISETSU_SBT").ToString
                    Me.aryJidouData_NotNull(5, Me.intJidouData_NotNull) = 0
                    Me.intJidouData_NotNull += 1
                End While
                ' Sets the flag of every collected row to 1, so the check in the clause-building
                ' loop below lets all of them through.
                For i As Integer = 0 To Me.intJidouData_NotNull - 1

                    Me.aryJidouData_NotNull(5, i) = 1

                    Com.Dispose()
                    dr.Close()
                Next

            End If

            Com.Dispose()
            If dr IsNot Nothing Then dr.Close()


            ''実績最新版(施設・未紐づけ)
            Sql = New Text.StringBuilder
            ' Same shape as the first query, but only rows with SEIKYU_DATE empty are read, and
            ' the RIREKI_NO maxima are also taken only from rows with it empty.
            Sql.Append("SELECT SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("FROM ")
            Sql.Append("( ")
            Sql.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
            Sql.Append("FROM T_SEIKYUM_J_M AS A ")
            Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            Sql.Append("SEIKYU_DATE IS NULL AND ")
            If Me.txtHan.Text <> "0" Then
                Sql.Append("KAKUTEI_FLG = '0' AND ")
            End If
            Sql.Append("RIREKI_NO IN ")
            Sql.Append("( ")
            Sql.Append("SELECT MAX(RIREKI_NO) ")
            Sql.Append("FROM T_SEIKYUM_J_M ")
            Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            Sql.Append("SEIKYU_DATE IS NULL AND ")
            Sql.Append("SHISETSU_NO = A.SHISETSU_NO AND ")
            Sql.Append("SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
            Sql.Append("NINTEISHO_NO = A.NINTEISHO_NO AND ")
            Sql.Append("KAGO_FLG = A.KAGO_FLG ")
            Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,NINTEISHO_NO ")
            Sql.Append(") ")
            Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ) SEIKYU ,M_SHISETSUJOHO ")
            Sql.Append("WHERE SEIKYU.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
            Sql.Append("SEIKYU.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            If Me.txtHan.Text <> "" Then
                Sql.Append(" AND HAN_NO = CAST(@HAN_NO AS NUMERIC) ")
            End If

            Sql.Append("GROUP BY SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("ORDER BY SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE DESC")


            Com = New Npgsql.NpgsqlCommand(Sql.ToString, cn)
            If Me.txtHan.Text <> "" Then
                Com.Parameters.AddWithValue("@HAN_NO", Me.txtHan.Text)
            End If
            dr = Com.ExecuteReader(CommandBehavior.Default)

            ' This array has no flag column (index 4 is the last), and every row it holds is
            ' turned into a clause.
            ReDim Me.aryJidouData_Null(4, 0)
            Me.intJidouData_Null = 0

            If dr.HasRows Then
                While dr.Read = True
                    ReDim Preserve Me.aryJidouData_Null(4, Me.intJidouData_Null)
                    Me.aryJidouData_Null(0, Me.intJidouData_Null) = dr.Item("SHIKYUTAISYO_DATE").ToString
                    Me.aryJidouData_Null(1, Me.intJidouData_Null) = dr.Item("HAN_NO").ToString
                    Me.aryJidouData_Null(2, Me.intJidouData_Null) = dr.Item("SHISETSU_NO").ToString
                    Me.aryJidouData_Null(3, Me.intJidouData_Null) = dr.Item("SHISETSU_NAME").ToString
                    Me.aryJidouData_Null(4, Me.intJidouData_Null) = dr.Item("SHISETSU_SBT").ToString
                    Me.intJidouData_Null += 1
                End While
            End If
            Com.Dispose()
            dr.Close()


            ''確定分を未確定へコピー（施設・紐づけ済）
            Sql = New Text.StringBuilder
            ' Third query: the same test on T_SEIKYUM_S_M for rows with SEIKYU_DATE filled. Unlike
            ' the T_SEIKYUM_J_M queries, the subquery is not matched on NINTEISHO_NO.
            Sql.Append("SELECT SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("FROM ")
            Sql.Append("( ")
            Sql.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
            Sql.Append("FROM T_SEIKYUM_S_M AS A ")
            Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            Sql.Append("SEIKYU_DATE IS NOT NULL AND ")
            If Me.txtHan.Text <> "0" Then
                Sql.Append("KAKUTEI_FLG = '0' AND ")
            End If
            Sql.Append("RIREKI_NO IN ")
            Sql.Append("( ")
            Sql.Append("SELECT MAX(RIREKI_NO) ")
            Sql.Append("FROM T_SEIKYUM_S_M ")
            Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            ' This subquery is matched on facility, month and KAGO_FLG. It returns the highest
            ' RIREKI_NO for each edition of that facility and month, and a row passes if it equals
            ' any of them.
            Sql.Append("SHISETSU_NO = A.SHISETSU_NO AND ")
            Sql.Append("SEIKYU_DATE IS NOT NULL AND ")
            Sql.Append("SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
            Sql.Append("KAGO_FLG = A.KAGO_FLG ")
            Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
            Sql.Append(") ")
            Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
            Sql.Append(") SEIKYU ,M_SHISETSUJOHO ")
            Sql.Append("WHERE SEIKYU.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
            Sql.Append("SEIKYU.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            If Me.txtHan.Text <> "" Then
                Sql.Append(" AND HAN_NO = CAST(@HAN_NO AS NUMERIC) ")
            End If

            Sql.Append("GROUP BY SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("ORDER BY SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE DESC")


            Com = New Npgsql.NpgsqlCommand(Sql.ToString, cn)
            If Me.txtHan.Text <> "" Then
                Com.Parameters.AddWithValue("@HAN_NO", Me.txtHan.Text)
            End If
            dr = Com.ExecuteReader(CommandBehavior.Default)

            ' Same layout as aryJidouData_NotNull, including the flag at index 5, which the loop
            ' after reading sets to 1 for every row.
            ReDim Me.aryShisetsuData_NotNull(5, 0)
            Me.intShisetsuData_NotNull = 0

            If dr.HasRows Then
                While dr.Read = True
                    ReDim Preserve Me.aryShisetsuData_NotNull(5, Me.intShisetsuData_NotNull)
                    Me.aryShisetsuData_NotNull(0, Me.intShisetsuData_NotNull) = dr.Item("SHIKYUTAISYO_DATE").ToString
                    Me.aryShisetsuData_NotNull(1, Me.intShisetsuData_NotNull) = dr.Item("HAN_NO").ToString
                    Me.aryShisetsuData_NotNull(2, Me.intShisetsuData_NotNull) = dr.Item("SHISETSU_NO").ToString
                    Me.aryShisetsuData_NotNull(3, Me.intShisetsuData_NotNull) = dr.Item("SHISETSU_NAME").ToString
                    Me.aryShisetsuData_NotNull(4, Me.intShisetsuData_NotNull) = dr.Item("SHISETSU_SBT").ToString
                    Me.aryShisetsuData_NotNull(5, Me.intShisetsuData_NotNull) = 0
                    Me.intShisetsuData_NotNull += 1
                End While
                For i As Integer = 0 To Me.intShisetsuData_NotNull - 1

                    Me.aryShisetsuData_NotNull(5, i) = 1

                    Com.Dispose()
                    dr.Close()
                Next

            End If

            Com.Dispose()
            If dr IsNot Nothing Then dr.Close()


            ''事業者請求による確定分の取得（施設・未紐づけ）
            Sql = New Text.StringBuilder
            ' Fourth query: rows of T_SEIKYUM_S_M with SEIKYU_DATE empty, built the same way as
            ' the second query but without matching on NINTEISHO_NO.
            Sql.Append("SELECT SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("FROM ")
            Sql.Append("( ")
            Sql.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
            Sql.Append("FROM T_SEIKYUM_S_M AS A ")
            Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            Sql.Append("SEIKYU_DATE IS NULL AND ")
            If Me.txtHan.Text <> "0" Then
                Sql.Append("KAKUTEI_FLG = '0' AND ")
            End If
            Sql.Append("RIREKI_NO IN ")
            Sql.Append("( ")
            Sql.Append("SELECT MAX(RIREKI_NO) ")
            Sql.Append("FROM T_SEIKYUM_S_M ")
            Sql.Append("WHERE SHIKYUTAISYO_DATE BETWEEN '" & Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND ")
            Sql.Append("SEIKYU_DATE IS NULL AND ")
            Sql.Append("SHISETSU_NO = A.SHISETSU_NO AND ")
            Sql.Append("SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ")
            Sql.Append("KAGO_FLG = A.KAGO_FLG ")
            Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
            Sql.Append(") ")
            Sql.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ) SEIKYU ,M_SHISETSUJOHO ")
            Sql.Append("WHERE SEIKYU.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
            Sql.Append("SEIKYU.SHIKYUTAISYO_DATE BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            If Me.txtHan.Text <> "" Then
                Sql.Append(" AND HAN_NO = CAST(@HAN_NO AS NUMERIC) ")
            End If

            Sql.Append("GROUP BY SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.SHISETSU_NO,SEIKYU.HAN_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("ORDER BY SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE DESC")


            Com = New Npgsql.NpgsqlCommand(Sql.ToString, cn)
            If Me.txtHan.Text <> "" Then
                Com.Parameters.AddWithValue("@HAN_NO", Me.txtHan.Text)
            End If
            dr = Com.ExecuteReader(CommandBehavior.Default)

            ReDim Me.aryShisetsuData_Null(4, 0)
            Me.intShisetsuData_Null = 0

            If dr.HasRows Then
                While dr.Read = True
                    ReDim Preserve Me.aryShisetsuData_Null(4, Me.intShisetsuData_Null)
                    Me.aryShisetsuData_Null(0, Me.intShisetsuData_Null) = dr.Item("SHIKYUTAISYO_DATE").ToString
                    Me.aryShisetsuData_Null(1, Me.intShisetsuData_Null) = dr.Item("HAN_NO").ToString
                    Me.aryShisetsuData_Null(2, Me.intShisetsuData_Null) = dr.Item("SHISETSU_NO").ToString
                    Me.aryShisetsuData_Null(3, Me.intShisetsuData_Null) = dr.Item("SHISETSU_NAME").ToString
                    Me.aryShisetsuData_Null(4, Me.intShisetsuData_Null) = dr.Item("SHISETSU_SBT").ToString
                    Me.intShisetsuData_Null += 1
                End While
            End If
            Com.Dispose()
            dr.Close()


            ''最終分析
            Dim strSQL_Jidou As String = ""
            ' strSQL_Jidou collects the keys read from T_SEIKYUM_J_M and strSQL_Shisetsu those
            ' read from T_SEIKYUM_S_M; each filters only its own table in the final query.
            Dim strSQL_Shisetsu As String = ""

            ''施設（OK・紐付け済）
            For i As Integer = 0 To Me.intJidouData_NotNull - 1
                If Me.aryJidouData_NotNull(5, i) = 1 Then
                    ' Each key becomes one parenthesised condition. Month and facility are quoted,
                    ' and HAN_NO is put in unquoted as a number, e.g. (SHIKYUTAISYO_DATE =
                    ' '202404' AND HAN_NO = 1 AND SHISETSU_NO = '0001') OR.
                    strSQL_Jidou = strSQL_Jidou & "(SHIKYUTAISYO_DATE = '" & Me.aryJidouData_NotNull(0, i) & "' AND "
                    strSQL_Jidou = strSQL_Jidou & "HAN_NO = " & Me.aryJidouData_NotNull(1, i) & " AND "
                    strSQL_Jidou = strSQL_Jidou & "SHISETSU_NO = '" & Me.aryJidouData_NotNull(2, i) & "') OR "
                End If
            Next i

            ''施設（OK・未紐付け）
            For i As Integer = 0 To Me.intJidouData_Null - 1
                strSQL_Jidou = strSQL_Jidou & "(SHIKYUTAISYO_DATE = '" & Me.aryJidouData_Null(0, i) & "' AND "
                strSQL_Jidou = strSQL_Jidou & "HAN_NO = " & Me.aryJidouData_Null(1, i) & " AND "
                strSQL_Jidou = strSQL_Jidou & "SHISETSU_NO = '" & Me.aryJidouData_Null(2, i) & "') OR "
            Next i

            ''施設（OK。事業者請求による確定分）
            For i As Integer = 0 To Me.intShisetsuData_NotNull - 1
                If Me.aryShisetsuData_NotNull(5, i) = 1 Then
                    strSQL_Shisetsu = strSQL_Shisetsu & "(SHIKYUTAISYO_DATE = '" & Me.aryShisetsuData_NotNull(0, i) & "' AND "
                    strSQL_Shisetsu = strSQL_Shisetsu & "HAN_NO = " & Me.aryShisetsuData_NotNull(1, i) & " AND "
                    strSQL_Shisetsu = strSQL_Shisetsu & "SHISETSU_NO = '" & Me.aryShisetsuData_NotNull(2, i) & "') OR "
                End If
            Next i

            ''施設（OK・未紐付け）
            For i As Integer = 0 To Me.intShisetsuData_Null - 1
                strSQL_Shisetsu = strSQL_Shisetsu & "(SHIKYUTAISYO_DATE = '" & Me.aryShisetsuData_Null(0, i) & "' AND "
                strSQL_Shisetsu = strSQL_Shisetsu & "HAN_NO = " & Me.aryShisetsuData_Null(1, i) & " AND "
                strSQL_Shisetsu = strSQL_Shisetsu & "SHISETSU_NO = '" & Me.aryShisetsuData_Null(2, i) & "') OR "
            Next i

            ''最終判断文の不要部分の切捨て
            If strSQL_Jidou <> "" Then strSQL_Jidou = strSQL_Jidou.Substring(0, strSQL_Jidou.Length - 3)
            If strSQL_Shisetsu <> "" Then strSQL_Shisetsu = strSQL_Shisetsu.Substring(0, strSQL_Shisetsu.Length - 3)


            ''データが存在しない場合
            If strSQL_Jidou = "" And strSQL_Shisetsu = "" Then
                ''処理を終了する
                Me.Cursor = Cursors.Default
                ' Exit Sub inside the Try still runs the Finally block, which closes the
                ' connection, but it skips the button updates at the end, so the buttons keep
                ' their state from the previous search over an empty grid.
                MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            ''最終分析結果（施設）
            Sql = New Text.StringBuilder
            ' The final query reads both tables again by the collected keys, to pick up
            ' SEIKYU_SBT, which the candidate queries did not return.
            Sql.Append("SELECT SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.SEIKYU_SBT,SEIKYU.SHISETSU_NO,SEIKYU.HAN_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("FROM ")
            Sql.Append("( ")
            If strSQL_Shisetsu <> "" Then
                ''施設請求
                Sql.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,SEIKYU_SBT ")
                Sql.Append("FROM T_SEIKYUM_S_M ")
                Sql.Append("WHERE ")
                Sql.Append(strSQL_Shisetsu)
            End If
            ' UNION is added only when both branches exist; the no-data check above ensures that
            ' at least one branch is present.
            If strSQL_Shisetsu <> "" And strSQL_Jidou <> "" Then Sql.Append("UNION ")
            If strSQL_Jidou <> "" Then
                ''自動設定
                Sql.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,SEIKYU_SBT ")
                Sql.Append("FROM T_SEIKYUM_J_M ")
                Sql.Append("WHERE ")
                Sql.Append(strSQL_Jidou)
            End If
            Sql.Append(") SEIKYU ,M_SHISETSUJOHO ")
            Sql.Append("WHERE SEIKYU.SHISETSU_NO = M_SHISETSUJOHO.SHISETSU_NO AND ")
            ' The facility's validity range is checked again here for the rows read by key.
            Sql.Append("SHIKYUTAISYO_DATE BETWEEN SHISETSU_TEKIYOU_START AND COALESCE(SHISETSU_TEKIYOU_END,'999812') ")

            ' SEIKYU_SBT is part of the grouping, so one facility, month and HAN_NO can take
            ' several grid rows when its rows differ in SEIKYU_SBT.
            Sql.Append("GROUP BY SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.SEIKYU_SBT,SEIKYU.HAN_NO,SEIKYU.SHISETSU_NO,M_SHISETSUJOHO.SHISETSU_NAME,M_SHISETSUJOHO.SHISETSU_SBT ")
            Sql.Append("ORDER BY SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE DESC")

            Com = New Npgsql.NpgsqlCommand(Sql.ToString, cn)
            ' No parameters are added, because every key value is already written into the SQL
            ' text.
            dr = Com.ExecuteReader(CommandBehavior.Default)
            While dr.Read = True
                ' Grid columns in order: 1 in the first column, the month shown as e.g. '202404' →
                ' "2024年4月" (CInt drops the leading zero of the month), SEIKYU_SBT passed through
                ' DSet, HAN_NO, facility number, facility name, and SHISETSU_SBT passed through
                ' DSet.
                Me.dgvDataSentaku.Rows.Add(New Object() { _
                              1, _
                              dr.Item("SHIKYUTAISYO_DATE").ToString.Substring(0, 4) & "年" & Format(CInt(dr.Item("SHIKYUTAISYO_DATE").ToString.Substring(4, 2)), "#0") & "月", _
                              DSet("025003", dr.Item("SEIKYU_SBT").ToString, False, 0), _
                              dr.Item("HAN_NO").ToString, _
                              dr.Item("SHISETSU_NO").ToString, _
                              dr.Item("SHISETSU_NAME").ToString, _
                              DSet("020405", dr.Item("SHISETSU_SBT").ToString, False, 0) _
                              })

            End While
            Com.Dispose()
            If dr IsNot Nothing Then dr.Close()


        Catch ex As Exception
            ' Errors from any of the five queries end the search here. Rows already added to the
            ' grid stay, and the button state below is still updated.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Runs after the normal path, the error path and the no-data exit alike. It releases
            ' the last command and reader, then the connection.
            Com.Dispose()
            If dr IsNot Nothing Then dr.Close()
            ''切断
            cn.Close()
        End Try


        ' Enabling depends only on the rows actually shown, so a search that finds candidates but
        ' whose final query returns nothing leaves both buttons disabled.
        If Me.dgvDataSentaku.RowCount > 0 Then
            Me.btnZenSentaku1.Enabled = True
            Me.btnTsuika.Enabled = True
        Else
            Me.btnZenSentaku1.Enabled = False
            Me.btnTsuika.Enabled = False
        End If

        ' The label offers deselection, matching every row having been added with 1 in its first
        ' column.
        Me.btnZenSentaku1.Text = "全解除"

        Me.Cursor = Cursors.Default

    End Sub

End Class
