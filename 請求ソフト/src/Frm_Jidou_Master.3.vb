' Fills the child-record grid from M_JIDOUJOHO for one facility number, using the filter controls
' on the form. The SELECT is built from those controls, run through Npgsql, and each row is turned
' into display strings and added to dgvJidou_Master. Rows that share a NINTEISHO_NO in a run get
' the same background colour. When both the year and the class age are empty, six queries run, one
' per index 0 to 5, each bounded by a birth-date range; otherwise one query runs for the entered
' year and age. Afterwards the action buttons follow the row count, and the search flags held on
' the form are reset.
Imports Npgsql

Partial Public Class Frm_Jidou_Master
    Inherits Frm_Base_Main

#Region "検索ボタン押下処理"
    ''' <summary>
    ''' 検索ボタン押下処理
    ''' </summary>
    Private Sub btnJidouKensaku_Click(sender As Object, e As EventArgs) Handles btnJidouKensaku.Click

        ' The wait cursor is set before anything else. Finally restores the default cursor, and
        ' each validation exit also restores it before Exit Sub.
        Me.Cursor = Cursors.WaitCursor

        ' The connection is opened inside Try so that Finally closes it on every exit path,
        ' including the validation exits.
        Dim conn As New NpgsqlConnection(DBCONNECTION)
        ' The command is created here so Finally always has a command to dispose. In the six-query
        ' path each pass replaces it.
        Dim command As New NpgsqlCommand()
        Dim reader As NpgsqlDataReader
        ' Any row read by any query sets this to 1. It stays 0 only when every query returned
        ' nothing, which triggers the no-data message.
        Dim READ_FLG As Integer = 0
        Dim i As Integer
        Try

            ' The grid is cleared before the connection opens, so a failed or rejected search
            ' leaves the grid empty rather than showing the previous result.
            dgvJidou_Master.Rows.Clear()
            conn.Open()

            Dim sql As New Text.StringBuilder()
            ' nin holds the previous row's NINTEISHO_NO, kansha_flg is the colour toggle, and cnt
            ' is the index of the row just added. They are declared outside the loop so shading
            ' carries on across the six queries.
            Dim nin As String = ""
            Dim kansha_flg As Boolean = False
            Dim cnt As Integer = 0

            ' Style1 (grey) and Style2 (white) alternate between consecutive groups of rows with
            ' the same NINTEISHO_NO.
            Dim Style1 As New DataGridViewCellStyle()
            Dim Style2 As New DataGridViewCellStyle()
            Style1.BackColor = Color.Gainsboro
            Style2.BackColor = Color.White

            ' Both filters empty selects the six-query path. Any other combination takes the
            ' single-query path, which first requires both to be filled.
            If txtNendoShitei.Text = "" And cmbNenrei.Text = "" Then

                ' i is turned into a full-width digit by StrConv Wide, for example 3 becomes "３".
                ' That digit is what Get_SeinenDateRange receives and what the Select Case below
                ' compares.
                For i = 0 To 5
                    ' A new builder each pass keeps the conditions from the previous pass from
                    ' piling up.
                    sql = New Text.StringBuilder()

                    sql.Append("SELECT * ")
                    sql.Append("FROM M_JIDOUJOHO AS A ")
                    sql.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")

                    ' The @NINTEISHO_NO parameter is always added further down, but the SQL only
                    ' refers to it when a code was entered.
                    If txtJidouCd.Text <> "" Then
                        sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                    End If

                    ' The kana name is split at its first half-width space. For "ヤマダ タロウ", strpos
                    ' is 4, so Substr(...,1,4) is "ヤマダ " (with the space) and the part after it is
                    ' "タロウ". With no space, strpos is 0, so the surname part is empty and the
                    ' given part is the whole name. LIKE with % on both sides matches partially.
                    If txtJidouShiNm.Text <> "" And txtJidouMeiNm.Text = "" Then
                        sql.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @SHI_NM || '%' ")
                    ElseIf txtJidouShiNm.Text = "" And txtJidouMeiNm.Text <> "" Then
                        sql.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @MEI_NM || '%' ")
                    ElseIf txtJidouShiNm.Text <> "" And txtJidouMeiNm.Text <> "" Then
                        sql.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @SHI_NM || '%' ")
                        sql.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @MEI_NM || '%' ")
                    End If
                    ' Each pass asks Get_SeinenDateRange for the range of today's date and the
                    ' full-width index. Element 0 is used as the lower birth-date bound and
                    ' element 1 as the upper.
                    Dim nowDate As DateTime = Now()
                    Dim seinenDateRange() As String = Get_SeinenDateRange(nowDate.ToString("yyyy/MM/dd"), StrConv(i, VbStrConv.Wide))

                    ' "０" gets only a lower bound and "５" only an upper bound, so the end groups
                    ' are open-ended. The indexes between them are bounded on both sides.
                    Select Case StrConv(i, VbStrConv.Wide)
                        Case "０"
                            sql.Append("AND JIDOU_SEINEN_DATE >= '" & seinenDateRange(0) & "' ")
                        Case "５"
                            sql.Append("AND JIDOU_SEINEN_DATE <= '" & seinenDateRange(1) & "' ")
                        Case Else
                            sql.Append("AND JIDOU_SEINEN_DATE BETWEEN '" & seinenDateRange(0) & "' AND '" & seinenDateRange(1) & "' ")
                    End Select

                    ' Target month as yyyyMM text, for example April 2024 gives "202404". A row
                    ' matches when its applicable period covers that month, and a NULL end counts
                    ' as open-ended. The comparison is textual, matching the six-character yyyyMM
                    ' layout that the display code reads with Mid.
                    If dtpTaisyouYM.Checked = True Then
                        Dim dateTaishouYm As String = dtpTaisyouYM.Value.Year & dtpTaisyouYM.Value.Month.ToString("00")
                        sql.Append("AND JIDOU_TEKIYOU_START <= '" & dateTaishouYm & "' ")
                        sql.Append("AND (JIDOU_TEKIYOU_END >= '" & dateTaishouYm & "' ")
                        sql.Append("OR JIDOU_TEKIYOU_END IS NULL) ")
                    End If

                    '対象チェックＯＮ場合
                    If chkTaisho.Checked = True Then
                        '年度が指定されていれば、指定された年度の３月３１日
                        If txtNendoShitei.Text <> "" Then
                            Dim saisyuDate As String = txtNendoShitei.Text & "/04/01"
                            Dim syusyoDate As String = (txtNendoShitei.Text + 1) & "/03/31"

                            sql.Append("AND NYUSHO_DATE <= '" & syusyoDate & "' ")
                            sql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & saisyuDate & "' ")
                        Else
                            '年度が未設定
                            '対象チェックＯＮ場合は、タイショウビIS NULLのものを表示
                            sql.Append("AND TAISHO_DATE IS NULL ")
                        End If
                    End If

                    ' With chkTekiyou unchecked, only the rows whose JIDOU_TEKIYOU_START is the
                    ' latest for the same SHISETSU_NO and NINTEISHO_NO are kept, using a
                    ' correlated subquery through alias A. Checked, all history rows are listed.
                    If chkTekiyou.Checked = False Then
                        '最新の有効データのみ抽出
                        sql.Append("AND JIDOU_TEKIYOU_START IN")
                        sql.Append("(")
                        sql.Append("SELECT MAX(JIDOU_TEKIYOU_START) ")
                        sql.Append("FROM M_JIDOUJOHO ")
                        sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                        sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                        sql.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO")
                        sql.Append(") ")
                    End If

                    ' Ordering by birth date and then NINTEISHO_NO keeps the rows of one
                    ' certificate number next to each other within a birth date, which the shading
                    ' below relies on.
                    sql.Append("ORDER BY JIDOU_SEINEN_DATE,NINTEISHO_NO,NYUSHO_DATE,JIDOU_TEKIYOU_START ")
                    command = New NpgsqlCommand(sql.ToString(), conn)
                    ' All four parameters are added on every pass whether the SQL uses them or
                    ' not.
                    command.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                    command.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
                    ' Name input is converted to katakana and then to narrow form, so hiragana or
                    ' full-width katakana input is compared in half-width katakana.
                    command.Parameters.AddWithValue("@SHI_NM", StrConv(StrConv(Me.txtJidouShiNm.Text, VbStrConv.Katakana), VbStrConv.Narrow))
                    command.Parameters.AddWithValue("@MEI_NM", StrConv(StrConv(Me.txtJidouMeiNm.Text, VbStrConv.Katakana), VbStrConv.Narrow))
                    reader = command.ExecuteReader(CommandBehavior.Default)
                    If reader.HasRows = True Then
                        Me.Cursor = Cursors.WaitCursor
                    End If

                    ' A per-row Try: a row that fails to convert shows an error message and the
                    ' loop moves on to the next row.
                    Do While reader.Read()
                        Try
                            READ_FLG = 1
                            ' The year passed in is the year of today minus three months, so
                            ' January to March map to the previous year. For example 2025-02-10
                            ' becomes 2024-11-10, giving 2024, which matches the April-to-March
                            ' year used elsewhere in this handler.
                            Dim seinen As String = ClassNenreiSet(reader("JIDOU_SEINEN_DATE"), Year(DateAdd("m", -3, Now())))

                            Dim tekiyouEnd As String
                            If reader("JIDOU_TEKIYOU_END").ToString <> "" Then
                                ' "202404" becomes "2024年04月". Mid keeps the leading zero of the
                                ' month.
                                tekiyouEnd = Mid(reader("JIDOU_TEKIYOU_END"), 1, 4) & "年" & Mid(reader("JIDOU_TEKIYOU_END"), 5, 2) & "月"
                            Else
                                tekiyouEnd = ""
                            End If

                            Dim taishoDate As String
                            If reader("TAISHO_DATE").ToString <> "" Then
                                ' Dates are shown without leading zeros, so 2024/04/01 becomes
                                ' "2024年4月1日".
                                taishoDate = Format(CDate(reader("TAISHO_DATE").ToString), "yyyy年M月d日")
                            Else
                                taishoDate = ""
                            End If

                            Dim ninteiyukouEnd As String
                            If reader("NINTEIYUKOU_END").ToString <> "" Then
                                ninteiyukouEnd = Format(CDate(reader("NINTEIYUKOU_END").ToString), "yyyy年M月d日")
                            Else
                                ninteiyukouEnd = ""
                            End If

                            Dim hogoNameSi As String
                            Dim hogoNameMei As String
                            If reader("JIDOU_HOGOSHA_KANA_NAME").ToString <> "" Then
                                ' The guardian kana name is split at its first half-width space.
                                ' Math.Max turns an IndexOf of -1 into 0, so with no space the
                                ' surname part is empty, and the given part starts at index 0
                                ' (that is, -1 + 1), giving the whole name.
                                hogoNameSi = reader("JIDOU_HOGOSHA_KANA_NAME").ToString.Substring(0, Math.Max(0, reader("JIDOU_HOGOSHA_KANA_NAME").ToString.IndexOf(" ")))
                                hogoNameMei = reader("JIDOU_HOGOSHA_KANA_NAME").ToString.Substring(reader("JIDOU_HOGOSHA_KANA_NAME").IndexOf(" ") + 1)
                            Else
                                hogoNameSi = ""
                                hogoNameMei = ""
                            End If

                            Dim zip As String
                            If reader("ZIP").ToString <> "" Then
                                ' Inserts a hyphen after the third character, so "1234567" becomes
                                ' "123‐4567".
                                zip = Mid(reader("ZIP").ToString, 1, 3) & "‐" & Mid(reader("ZIP").ToString, 4, 4)
                            Else
                                zip = ""
                            End If

                            ' The order of values must match the grid's column order. Counting
                            ' from 0: the primary key, then False for column 1, and so on up to
                            ' UPDATE_TIME last. Index 21 is the SHIGAIJIDOU_FLG boolean.
                            dgvJidou_Master.Rows.Add(
                                    reader("SISETSUJIDOU_MASTER_PK"),
                                False,
                                    seinen,
                                    reader("JIDOU_NAME").ToString,
                                    reader("JIDOU_KANA_NAME").ToString.Substring(0, Math.Max(0, reader("JIDOU_KANA_NAME").ToString.IndexOf(" "))),
                                    reader("JIDOU_KANA_NAME").ToString.Substring(reader("JIDOU_KANA_NAME").IndexOf(" ") + 1),
                                    reader("JIDOU_SEINEN_DATE"),
                                    NameSet("022001", reader("NINTEI_KBN").ToString),
                                    NameSet("020422", reader("HOIKUHITSUYORYO_KBN").ToString),
                                    reader("JIDOU_HOGOSHANAME").ToString,
                                    hogoNameSi,
                                    hogoNameMei,
                                    Mid(reader("JIDOU_TEKIYOU_START"), 1, 4) & "年" & Mid(reader("JIDOU_TEKIYOU_START"), 5, 2) & "月",
                                    tekiyouEnd,
                                    reader("NYUSHO_DATE"),
                                    taishoDate,
                            NameSet("022036", reader("FUTAN_KBN").ToString),
                            NameSet("SK0010", reader("FUTAN_KBN_KUNI").ToString),
                            NameSet("SK0004", reader("KYOUDAI_KBN").ToString),
                            KinGakuChk(reader("RIYOUSHAFUTANGAKU")),
                            KinGakuChk(reader("SHIKIJUN_HOIKURYO")),
                                IIf(reader("SHIGAIJIDOU_FLG").ToString = "1", True, False),
                                    reader("NINTEISHO_NO"),
                                    reader("NINTEIYUKOU_START"),
                                    ninteiyukouEnd,
                                    zip,
                                    reader("JIDOU_ADDRESS1").ToString & "　" & reader("JIDOU_ADDRESS2").ToString,
                                    NameSet("022032", reader("HOSOKUKYUHU").ToString),
                                    reader("HOSOKUTEKIYOU_START"),
                                    reader("HOSOKUTEKIYOU_END"),
                                            NameSet("020423", reader("JUGYOUINWAKJIOU_FLG").ToString),
                                            NameSet("022032", reader("ENCHOU_RIYOU_KBN").ToString),
                                            NameSet("028401", reader("SHOGAIJI_KBN").ToString),
                                            NameSet("028401", reader("SHOGAININTEI_KBN").ToString),
                                            NameSet("028401", reader("SHOGAIJIHOIKU_KBN").ToString),
                                            NameSet("028401", reader("YOBI_07").ToString),
                                            reader("UPDATE_TIME")
                                )

                            ' The colour flips only when NINTEISHO_NO changes. Trace: the first
                            ' row differs from "", and kansha_flg is False, so it gets white and
                            ' the flag becomes True. A next row with the same number stays white.
                            ' The next new number gets grey and the flag becomes False. Rows(cnt)
                            ' is the new row only while cnt matches the grid's row count.
                            If nin <> reader("NINTEISHO_NO").ToString Then
                                If kansha_flg = True Then
                                    dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style1
                                    kansha_flg = False
                                Else
                                    dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style2
                                    kansha_flg = True
                                End If
                            Else
                                If kansha_flg = True Then
                                    dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style2
                                Else
                                    dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style1
                                End If
                            End If

                            nin = reader("NINTEISHO_NO").ToString
                            cnt += 1

                        Catch ex As Exception
                            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Loop

                    ' Each pass's reader is closed before the next ExecuteReader, because Npgsql
                    ' allows only one open reader per connection.
                    command.Dispose()
                    reader.Close()
                Next
                ' Shown once, after all six queries, and only if none of them returned a row.
                If READ_FLG = 0 Then
                    MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                ' Single-query path: the builder from the start of the handler is still empty and
                ' is used as-is.
                sql.Append("SELECT * ")
                sql.Append("FROM M_JIDOUJOHO AS A ")
                sql.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")

                If txtJidouCd.Text <> "" Then
                    sql.Append("AND NINTEISHO_NO = @NINTEISHO_NO ")
                End If

                If txtJidouShiNm.Text <> "" And txtJidouMeiNm.Text = "" Then
                    sql.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @SHI_NM || '%' ")
                ElseIf txtJidouShiNm.Text = "" And txtJidouMeiNm.Text <> "" Then
                    sql.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @MEI_NM || '%' ")
                ElseIf txtJidouShiNm.Text <> "" And txtJidouMeiNm.Text <> "" Then
                    sql.Append("AND Substr(JIDOU_KANA_NAME,1,strpos(JIDOU_KANA_NAME,' ')) LIKE '%' || @SHI_NM || '%' ")
                    sql.Append("AND Substr(JIDOU_KANA_NAME,strpos(JIDOU_KANA_NAME,' ') + 1) LIKE '%' || @MEI_NM || '%' ")
                End If

                '年度指定とクラス年齢が両方指定されているかのチェック
                If txtNendoShitei.Text <> "" And cmbNenrei.Text <> "" Then

                    '年度は２０００年度以降のみ入力可
                    If txtNendoShitei.Text < 2000 Then
                        ' Leaving here runs Finally, so the connection closes. The grid stays
                        ' empty because it was already cleared.
                        MsgBox("年度は2000年度以降を指定してください。", MsgBoxStyle.Exclamation, "エラー")
                        txtNendoShitei.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    '指定された年度の幼児の誕生日を生成
                    Dim seinenDateRange() As String = Get_SeinenDateRange(txtNendoShitei.Text & "/04/01", cmbNenrei.Text)

                    Dim cmbNenreistr As String
                    ' Only the first character of the combo text is tested, so a text beginning
                    ' with full-width "０" or "５" picks the open-ended cases, as in the six-query
                    ' path.
                    cmbNenreistr = Mid(cmbNenrei.Text, 1, 1)
                    Select Case cmbNenreistr
                        Case "０"
                            sql.Append("AND JIDOU_SEINEN_DATE >= '" & seinenDateRange(0) & "' ")
                        Case "５"
                            sql.Append("AND JIDOU_SEINEN_DATE <= '" & seinenDateRange(1) & "' ")
                        Case Else
                            sql.Append("AND JIDOU_SEINEN_DATE BETWEEN '" & seinenDateRange(0) & "' AND '" & seinenDateRange(1) & "' ")
                    End Select

                    '来年度４／１時点で生まれていない幼児は表示しない
                    '他の年度も同じく生成した年齢の期間外の幼児は表示しない

                Else
                    ' Exactly one of year and class age is filled here. The missing one is named,
                    ' gets focus, and no query runs.
                    If txtNendoShitei.Text <> "" And cmbNenrei.Text = "" Then
                        MsgBox("クラス年齢を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                        cmbNenrei.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    If txtNendoShitei.Text = "" And cmbNenrei.Text <> "" Then
                        MsgBox("年度指定(西暦)を入力してください。", MsgBoxStyle.Exclamation, "エラー")
                        txtNendoShitei.Focus()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If

                ' On this path both the year and the class age are filled by this point, since
                ' every other combination has already left.
                If dtpTaisyouYM.Checked = True Then
                    Dim dateTaishouYm As String = dtpTaisyouYM.Value.Year & dtpTaisyouYM.Value.Month.ToString("00")
                    sql.Append("AND JIDOU_TEKIYOU_START <= '" & dateTaishouYm & "' ")
                    sql.Append("AND (JIDOU_TEKIYOU_END >= '" & dateTaishouYm & "' ")
                    sql.Append("OR JIDOU_TEKIYOU_END IS NULL) ")
                End If

                '対象チェックＯＮ場合
                If chkTaisho.Checked = True Then
                    '年度が指定されていれば、指定された年度の３月３１日
                    If txtNendoShitei.Text <> "" Then
                        ' With chkTaisho on and flgIkkatsuTaisho False, the query keeps rows
                        ' entered by 31 March of the following year that have no TAISHO_DATE. For
                        ' 2024, txtNendoShitei.Text + 1 converts to 2025, giving "2025/03/31".
                        ' With flgIkkatsuTaisho True, only the TAISHO_DATE IS NULL condition is
                        ' added.
                        If flgIkkatsuTaisho = False Then
                            Dim saisyuDate As String
                            saisyuDate = txtNendoShitei.Text & "/04/01"
                            Dim syusyoDate As String = (txtNendoShitei.Text + 1) & "/03/31"
                            sql.Append("AND NYUSHO_DATE <= '" & syusyoDate & "' ")
                            sql.Append("AND TAISHO_DATE IS NULL ")
                        Else
                            sql.Append("AND TAISHO_DATE IS NULL ")
                        End If
                    Else
                        '年度が未設定
                        '対象チェックＯＮ場合は、タイショウビIS NULLのものを表示
                        sql.Append("AND TAISHO_DATE IS NULL ")
                    End If
                Else
                    ' With chkTaisho off, the query keeps rows entered by 31 March of the next
                    ' year and not withdrawn before 1 April of the entered year. A NULL
                    ' TAISHO_DATE counts as 9998/12/31. For 2024 this gives NYUSHO_DATE <=
                    ' '2025/03/31' and the withdrawal date or default >= '2024/04/01'. Dates are
                    ' compared as yyyy/MM/dd text.
                    If txtNendoShitei.Text <> "" Then
                        Dim saisyuDate As String = txtNendoShitei.Text & "/04/01"
                        Dim syusyoDate As String = (txtNendoShitei.Text + 1) & "/03/31"
                        sql.Append("AND NYUSHO_DATE <= '" & syusyoDate & "' ")
                        sql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & saisyuDate & "' ")
                    End If
                    ' With flgIkkatsuTaisho on, a tighter lower bound is added: the withdrawal
                    ' date must be on or after 1 March of the next year, for example '2025/03/01'
                    ' for 2024. Combined with the condition above, the later bound decides.
                    If flgIkkatsuTaisho = True Then
                        Dim syuryoDate As String = (txtNendoShitei.Text + 1) & "/03/31"
                        Dim shoryoDate As String = (txtNendoShitei.Text + 1) & "/03/01"
                        sql.Append("AND NYUSHO_DATE <= '" & syuryoDate & "' ")
                        sql.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & shoryoDate & "' ")
                    End If
                End If

                If chkTekiyou.Checked = False Then
                    '最新の有効データのみ抽出
                    sql.Append("AND JIDOU_TEKIYOU_START IN")
                    sql.Append("(")
                    sql.Append("SELECT MAX(JIDOU_TEKIYOU_START) ")
                    sql.Append("FROM M_JIDOUJOHO ")
                    sql.Append("WHERE SHISETSU_NO = A.SHISETSU_NO ")
                    sql.Append("AND NINTEISHO_NO = A.NINTEISHO_NO ")
                    sql.Append("GROUP BY SHISETSU_NO,NINTEISHO_NO")
                    sql.Append(") ")
                End If

                sql.Append("ORDER BY JIDOU_SEINEN_DATE,NINTEISHO_NO,NYUSHO_DATE,JIDOU_TEKIYOU_START ")
                command = New NpgsqlCommand(sql.ToString(), conn)
                command.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                command.Parameters.AddWithValue("@NINTEISHO_NO", txtJidouCd.Text)
                command.Parameters.AddWithValue("@SHI_NM", StrConv(StrConv(Me.txtJidouShiNm.Text, VbStrConv.Katakana), VbStrConv.Narrow))
                command.Parameters.AddWithValue("@MEI_NM", StrConv(StrConv(Me.txtJidouMeiNm.Text, VbStrConv.Katakana), VbStrConv.Narrow))
                reader = command.ExecuteReader(CommandBehavior.Default)
                If reader.HasRows = True Then
                    Me.Cursor = Cursors.WaitCursor
                End If

                ' This loop has no per-row Try. A conversion error in any row jumps to the outer
                ' Catch, and the rows added so far stay in the grid.
                Do While reader.Read()
                    READ_FLG = 1

                    ' The class age here is computed against the entered year, not against today's
                    ' date.
                    Dim seinen As String = ClassNenreiSet(reader("JIDOU_SEINEN_DATE"), txtNendoShitei.Text)

                    Dim tekiyouEnd As String
                    If reader("JIDOU_TEKIYOU_END").ToString <> "" Then
                        tekiyouEnd = Mid(reader("JIDOU_TEKIYOU_END"), 1, 4) & "年" & Mid(reader("JIDOU_TEKIYOU_END"), 5, 2) & "月"
                    Else
                        tekiyouEnd = ""
                    End If

                    Dim taishoDate As String
                    If reader("TAISHO_DATE").ToString <> "" Then
                        taishoDate = Format(CDate(reader("TAISHO_DATE").ToString), "yyyy年M月d日")
                        ' With chkTaisho on, the query has already excluded rows that have a
                        ' TAISHO_DATE, so this warning appears only when chkTaisho is off. It is
                        ' shown once for each withdrawn row.
                        If flgIkkatsuTaisho = True Then
                            MessageBox.Show("退所している児童が含まれています。" & vbCrLf & "※退所日を変更する必要が無い場合は、退所のチェックを外してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        taishoDate = ""
                    End If

                    Dim ninteiyukouEnd As String
                    If reader("NINTEIYUKOU_END").ToString <> "" Then
                        ninteiyukouEnd = Format(CDate(reader("NINTEIYUKOU_END").ToString), "yyyy年M月d日")
                    Else
                        ninteiyukouEnd = ""
                    End If

                    Dim hogoNameSi As String
                    Dim hogoNameMei As String
                    If reader("JIDOU_HOGOSHA_KANA_NAME").ToString <> "" Then
                        hogoNameSi = reader("JIDOU_HOGOSHA_KANA_NAME").ToString.Substring(0, Math.Max(0, reader("JIDOU_HOGOSHA_KANA_NAME").ToString.IndexOf(" ")))
                        hogoNameMei = reader("JIDOU_HOGOSHA_KANA_NAME").ToString.Substring(reader("JIDOU_HOGOSHA_KANA_NAME").IndexOf(" ") + 1)
                    Else
                        hogoNameSi = ""
                        hogoNameMei = ""
                    End If

                    Dim zip As String
                    If reader("ZIP").ToString <> "" Then
                        zip = Mid(reader("ZIP").ToString, 1, 3) & "‐" & Mid(reader("ZIP").ToString, 4, 4)
                    Else
                        zip = ""
                    End If

                    ' Same column order as the six-query path, with each code value passed to DSet
                    ' together with its extra arguments instead of NameSet.
                    dgvJidou_Master.Rows.Add(
                            reader("SISETSUJIDOU_MASTER_PK"),
                        False,
                            seinen,
                            reader("JIDOU_NAME").ToString,
                            reader("JIDOU_KANA_NAME").ToString.Substring(0, Math.Max(0, reader("JIDOU_KANA_NAME").ToString.IndexOf(" "))),
                            reader("JIDOU_KANA_NAME").ToString.Substring(reader("JIDOU_KANA_NAME").IndexOf(" ") + 1),
                            reader("JIDOU_SEINEN_DATE"),
                            DSet("022001", reader("NINTEI_KBN").ToString, False, 2),
                            DSet("020422", reader("HOIKUHITSUYORYO_KBN").ToString, False, 0),
                            reader("JIDOU_HOGOSHANAME").ToString,
                            hogoNameSi,
                            hogoNameMei,
                            Mid(reader("JIDOU_TEKIYOU_START"), 1, 4) & "年" & Mid(reader("JIDOU_TEKIYOU_START"), 5, 2) & "月",
                            tekiyouEnd,
                            reader("NYUSHO_DATE"),
                            taishoDate,
                            DSet("022036", reader("FUTAN_KBN").ToString, False, 0),
                            DSet("SK0010", reader("FUTAN_KBN_KUNI").ToString, False, 0),
                            DSet("SK0004", reader("KYOUDAI_KBN").ToString, False, 0),
                            KinGakuChk(reader("RIYOUSHAFUTANGAKU")),
                            KinGakuChk(reader("SHIKIJUN_HOIKURYO")),
                            IIf(reader("SHIGAIJIDOU_FLG").ToString = "1", True, False),
                            reader("NINTEISHO_NO"),
                            reader("NINTEIYUKOU_START"),
                            ninteiyukouEnd,
                            zip,
                            reader("JIDOU_ADDRESS1").ToString & "　" & reader("JIDOU_ADDRESS2").ToString,
                    DSet("022032", reader("HOSOKUKYUHU").ToString, False, 0),
                            reader("HOSOKUTEKIYOU_START"),
                            reader("HOSOKUTEKIYOU_END"),
                            DSet("020423", reader("JUGYOUINWAKJIOU_FLG").ToString, False, 0),
                            DSet("022032", reader("ENCHOU_RIYOU_KBN").ToString, False, 0),
                            DSet("028401", reader("SHOGAIJI_KBN").ToString, False, 0),
                            DSet("028401", reader("SHOGAININTEI_KBN").ToString, False, 0),
                            DSet("028401", reader("SHOGAIJIHOIKU_KBN").ToString, False, 0),
                            DSet("028401", reader("YOBI_07").ToString, False, 0),
                            reader("UPDATE_TIME")
                        )

                    If nin <> reader("NINTEISHO_NO").ToString Then
                        If kansha_flg = True Then
                            dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style1
                            kansha_flg = False
                        Else
                            dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style2
                            kansha_flg = True
                        End If
                    Else
                        If kansha_flg = True Then
                            dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style2
                        Else
                            dgvJidou_Master.Rows(cnt).DefaultCellStyle = Style1
                        End If
                    End If

                    nin = reader("NINTEISHO_NO").ToString
                    cnt += 1

                Loop

                command.Dispose()
                reader.Close()

                If READ_FLG = 0 Then
                    MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            ' Column 21 holds the SHIGAIJIDOU_FLG value, following the Rows.Add order. It is made
            ' visible after every search that gets this far.
            dgvJidou_Master.Columns(21).Visible = True

            ' The two history buttons are enabled only when chkTekiyou is checked, that is, when
            ' all history rows are listed. The other buttons depend only on there being rows.
            If dgvJidou_Master.RowCount > 0 Then
                btnSakujo.Enabled = True
                btnFukusha.Enabled = True

                If chkTekiyou.Checked Then
                    btnRireki.Enabled = True
                Else
                    btnRireki.Enabled = False
                End If

                If chkTekiyou.Checked Then
                    btnKakoRireki.Enabled = True
                Else
                    btnKakoRireki.Enabled = False
                End If
                btnSyusei.Enabled = True
                btnSansho.Enabled = True
                btnZenSentaku.Enabled = True
            Else
                btnSakujo.Enabled = False
                btnFukusha.Enabled = False
                btnRireki.Enabled = False
                btnKakoRireki.Enabled = False
                btnSyusei.Enabled = False
                btnSansho.Enabled = False
                btnZenSentaku.Enabled = False
            End If

            ' Marks that a search has completed. The withdrawal count is then reset and btnTaisho
            ' is disabled until rows are selected again.
            intSearchFlg = 1
            ' 一括退所と通常は分ける
            If txtNendoShitei.Text <> "" Then
                intTaishoBtnFlg = 1
            Else
                intTaishoBtnFlg = 0
            End If
            intTaishoCnt = 0
            btnTaisho.Enabled = False
            btnZenSentaku.Text = "全選択"
            ' Columns are resized once, after all rows are in, instead of per row.
            dgvJidou_Master.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Connection, SQL and unhandled conversion errors end up here. The message is shown
            ' and logged with strUser_Id.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Disposes whichever command was created last and closes the connection. The normal
            ' path has already closed each reader.
            command.Dispose()
            conn.Close()
            Me.Cursor = Cursors.Default
        End Try
        ' Runs after normal completion or after a caught exception, but not after the validation
        ' Exit Sub paths, which leave once Finally has run.
        btnZenSentaku.Text = "全選択"
    End Sub
#End Region

End Class
