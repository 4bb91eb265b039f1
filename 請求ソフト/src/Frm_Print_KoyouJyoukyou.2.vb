Imports System.Globalization
Imports System.IO
Imports Npgsql

Partial Public Class Frm_Print_KoyouJyoukyou

    ''' <summary>
    ''' This is passed to 請求明細.Get_HAN_NO_SEIKYU_KIHON together with HanNoList each time the version
    ''' list is loaded for a facility and month.
    ''' </summary>
    Private maxHanNo As Integer = 0                                                         '版番号群

    ''' <summary>
    ''' 施設・事業所種別が変わったときの画面制御
    ''' <para>幼稚園には時間外保育がないため、時間外保育実績表を印刷対象外にする。版数は施設ごとに取り直す。</para>
    ''' </summary>
    ''' <param name="strShisetsuSbt">施設・事業所種別</param>
    Private Sub shisetsuChanged(ByVal strShisetsuSbt As String)
        ' A checked chkJikangai means the overtime-care sheet is excluded. For type "02" it is
        ' forced on and locked, and any other type only unlocks the group, leaving the check as it
        ' was.
        If strShisetsuSbt = "02" Then
            chkJikangai.Checked = True
            grpJikangai.Enabled = False
        Else
            grpJikangai.Enabled = True
        End If

        ' The version list belongs to one facility, so it is cleared here. A stale version cannot
        ' then be used for the overtime sheet until the list is loaded again.
        HanNoList = Nothing
        cmbHansu.Items.Clear()
        lblSeikyuDate.Text = ""
    End Sub

#Region "「版数表示」ボタン押下処理"
    ''' <summary>
    ''' An empty selected item after loading means no billing versions were found for the facility
    ''' and month.
    ''' </summary>
    Private Sub btnHansuHyoji_Click(sender As Object, e As EventArgs)
        ComboBoxSet_Hansu(Me.cmbHansu, Me.txtShisetsuCd.Text, Me.dtpTaishouYM.Value, False)

        If Me.cmbHansu.SelectedItem = "" Then
            MessageBox.Show("対象年月の請求データが存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ComboBoxSet_Hansu(ByVal ctlControl As ComboBox, ByVal strShisetsuNo As String, ByVal strTaishouYM As String, ByVal booNull As Boolean)
        Dim Cnt_i As Integer = 0

        ctlControl.Items.Clear()
        HanNoList = Nothing
        ' When no versions are found, a single blank item is selected. Callers treat an empty
        ' selection as no billing data.
        If 請求明細.Get_HAN_NO_SEIKYU_KIHON(strTaishouYM, strShisetsuNo, "", 0, maxHanNo, HanNoList) = False Then
            ctlControl.Items.Add("")
            ctlControl.SelectedIndex = Cnt_i
            Exit Sub
        End If

        If booNull = True Then
            ctlControl.Items.Add("")
        End If

        ' HanNoList is read as a two-dimensional array, with the version numbers in its first row,
        ' one per column.
        For i As Integer = 0 To HanNoList.GetLength(1) - 1
            ctlControl.Items.Add(HanNoList(0, i))
            Cnt_i = Cnt_i + 1
        Next i
        '最新の版を選択
        If ctlControl.Items(0) = "0" Then
            ctlControl.SelectedIndex = 0
        Else
            ctlControl.SelectedIndex = Cnt_i - 1
        End If
    End Sub
#End Region

#Region "「Excel出力」ボタン押下処理"
    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs)
        ' Each checkbox marks its report as excluded when it is checked. So both checked means
        ' there is nothing to print, and the later checks use Not Checked to mean included.
        If chkKoyoujyoukyou.Checked AndAlso chkJikangai.Checked Then
            MessageBox.Show("印刷する帳票がありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '雇用状況報告書の対象年月（チェックされた年月）
        Dim strListTaishouYMD As New List(Of String)
        For Each item As Object In CheckedListBox1.CheckedItems
            strListTaishouYMD.Add(item.ToString)
        Next
        ' Months are required only when the employment report is included, and a version only when
        ' the overtime sheet is included.
        If Not chkKoyoujyoukyou.Checked AndAlso strListTaishouYMD.Count = 0 Then
            MessageBox.Show("対象年月を選択してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '時間外保育実績表の版
        If Not chkJikangai.Checked AndAlso Me.cmbHansu.SelectedItem = "" Then
            MessageBox.Show("対象年月の請求実績が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        ' A fresh DataSet is passed in, and setNingetsuHan fills it again for each month while the
        ' sheets are written.
        Call ExcelOutput_KoyouJyoukyou(strListTaishouYMD, New DataSet)
        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' 雇用状況報告書（対象年月ごとに1シート）と時間外保育実績表のExcel出力
    ''' <para>テンプレート：雇用状況報告書_テンプレート.xlsx（シート「雇用状況報告書」「時間外保育実績表」）</para>
    ''' </summary>
    ''' <param name="strListTaishouYMD">対象年月（「yyyy年M月」または「yyyyMM」）</param>
    ''' <param name="dsParam">半月勤務（0.5人月）の職員を網掛けするための表の格納先</param>
    Private Sub ExcelOutput_KoyouJyoukyou(ByVal strListTaishouYMD As List(Of String), ByVal dsParam As DataSet)
        Dim strShisetsuNo As String = txtShisetsuCd.Text

        '--- 雇用状況報告書の職員（年月ごと）
        Dim lstMonth As New List(Of Date)
        Dim lstShokuin As New List(Of DataTable)
        If Not chkKoyoujyoukyou.Checked Then
            For Each strYM As String In strListTaishouYMD
                Dim dtMonth As Date
                ' Two month formats are accepted. "2024年4月" splits at 年 into 2024 and 4. "202404"
                ' or "2024/04" take the first four characters as the year and the rest, with "/"
                ' removed, as the month. All three give 2024/04/01.
                If strYM.Contains("年") Then
                    dtMonth = DateSerial(CInt(strYM.Substring(0, strYM.IndexOf("年"))), CInt(strYM.Substring(strYM.IndexOf("年") + 1).Replace("月", "")), 1)
                Else
                    dtMonth = DateSerial(CInt(strYM.Substring(0, 4)), CInt(strYM.Substring(4).Replace("/", "")), 1)
                End If
                lstMonth.Add(dtMonth)
                lstShokuin.Add(getKoyouShokuin(strShisetsuNo, dtMonth))
            Next
        End If

        '--- 時間外保育実績表の児童
        Dim dtJikangai As DataTable = Nothing
        ' The overtime data is fetched only when that sheet is included and a version is selected.
        ' Otherwise dtJikangai stays Nothing, and no overtime sheet is written.
        If Not chkJikangai.Checked AndAlso Me.cmbHansu.SelectedItem <> "" Then
            dtJikangai = getJikangaiJisseki(strShisetsuNo, dtpTaishouYM.Value.ToString("yyyyMM"), CInt(Me.cmbHansu.SelectedItem))
        End If

        ' Output stops only when every requested month has no staff and there is no overtime data.
        ' A report with some empty months is still produced.
        If lstShokuin.Sum(Function(dt) dt.Rows.Count) = 0 AndAlso (dtJikangai Is Nothing OrElse dtJikangai.Rows.Count = 0) Then
            MessageBox.Show("雇用状況報告書：対象データがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim templatePath As String = Path.GetFullPath("..\EXCEL\雇用状況報告書_テンプレート.xlsx")
        If Not File.Exists(templatePath) Then
            MessageBox.Show("雇用状況報告書テンプレートファイルが見つかりませんでした。" & vbCrLf, "雇用状況報告書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim fileName As String = Path.GetFullPath("..\EXCEL\tmp_雇用状況報告書_" & strShisetsuNo & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx")
        File.Copy(templatePath, fileName, True)

        ' The Japanese calendar on this culture makes the "gg" and "y" patterns below produce an
        ' era name and era year instead of the Western year.
        Dim jpCulture As New CultureInfo("ja-JP")
        jpCulture.DateTimeFormat.Calendar = New JapaneseCalendar()

        Dim objExcel As Object = Nothing
        Dim objBook As Object = Nothing
        Dim objSheets As Object = Nothing
        Dim objSheet As Object = Nothing

        Try
            Try
                objExcel = CreateObject("Excel.Application")
            Catch ex As Exception
                objExcel = CreateObject("Excel.Application.15")
            End Try

            objBook = objExcel.Workbooks.Open(fileName)
            objSheets = objBook.Worksheets

            '雇用状況報告書：テンプレートシートを年月ごとに末尾へコピーして書く
            For m As Integer = 0 To lstMonth.Count - 1
                Dim dtShokuin As DataTable = lstShokuin(m)
                ' The half-month tables are rebuilt for this month before its rows are written, so
                ' setAmikake only sees this month's staff.
                setNingetsuHan(dtShokuin, lstMonth(m), dsParam)

                objSheets("雇用状況報告書").Copy(After:=objSheets(objSheets.Count))
                objSheet = objSheets(objSheets.Count)
                objSheet.Name = "雇用状況報告書_" & lstMonth(m).ToString("yyyyMM")

                objSheet.Cells(2, 2).Value = "'" & strShisetsuNo
                objSheet.Cells(3, 2).Value = txtShisetsuNm.Text
                objSheet.Cells(4, 2).Value = lstMonth(m).ToString("yyyy年M月")
                objSheet.Cells(5, 2).Value = dtpOutputYMD.Value.ToString("yyyy/MM/dd")

                For i As Integer = 0 To dtShokuin.Rows.Count - 1
                    Dim dr As DataRow = dtShokuin.Rows(i)
                    ' Staff rows start at row 8, below the header block that rows 2 to 5 fill.
                    Dim intRow As Integer = 8 + i
                    objSheet.Cells(intRow, 1).Value = i + 1
                    objSheet.Cells(intRow, 2).Value = "'" & dr("shokuin_no").ToString
                    objSheet.Cells(intRow, 3).Value = dr("shokuin_name").ToString
                    If Not IsDBNull(dr("seinen_date")) Then
                        objSheet.Cells(intRow, 4).Value = ReplaceGengo(CDate(dr("seinen_date")).ToString("ggy.M.d", jpCulture))
                    End If
                    objSheet.Cells(intRow, 5).Value = dr("syokusyu_name").ToString
                    If Not IsDBNull(dr("start_date")) Then
                        objSheet.Cells(intRow, 6).Value = CDate(dr("start_date")).ToString("yyyy/MM/dd")
                    End If
                    If Not IsDBNull(dr("end_date")) Then
                        objSheet.Cells(intRow, 7).Value = CDate(dr("end_date")).ToString("yyyy/MM/dd")
                    End If
                    objSheet.Cells(intRow, 8).Value = MakeDisplayWorkTimeMonth(dr("yobi_19").ToString)
                    '月の前半・後半だけの勤務（0.5人月）は網掛け
                    Dim amikakeCell1 As Object = objSheet.Cells(intRow, 1)
                    Dim amikakeCell2 As Object = objSheet.Cells(intRow, 8)
                    ' setAmikake receives the row's first and eighth cells along with the
                    ' half-month tables, matched by staff number and application start date.
                    setAmikake(dr("shokuin_no").ToString, CDate(dr("yobi_06")), amikakeCell1, amikakeCell2, dsParam)
                Next
            Next

            '時間外保育実績表
            If dtJikangai IsNot Nothing AndAlso dtJikangai.Rows.Count > 0 Then
                objSheets("時間外保育実績表").Copy(After:=objSheets(objSheets.Count))
                objSheet = objSheets(objSheets.Count)
                objSheet.Name = "時間外保育実績表_" & dtpTaishouYM.Value.ToString("yyyyMM")

                objSheet.Cells(2, 2).Value = "'" & strShisetsuNo
                objSheet.Cells(3, 2).Value = txtShisetsuNm.Text
                objSheet.Cells(4, 2).Value = dtpTaishouYM.Value.ToString("yyyy年M月") & "（" & Me.cmbHansu.SelectedItem & "版）"

                ' The array has 33 columns. Column 0 is the certificate number, column 1 is the
                ' name, and days 1 to 31 fill columns 2 to 32, so day 1 lands in sheet column 3.
                Dim ExcelData(dtJikangai.Rows.Count - 1, 32) As Object
                For i As Integer = 0 To dtJikangai.Rows.Count - 1
                    ExcelData(i, 0) = "'" & dtJikangai.Rows(i)("NINTEISHO_NO").ToString
                    ExcelData(i, 1) = dtJikangai.Rows(i)("JIDOU_NAME").ToString
                    For day As Integer = 1 To 31
                        '朝・夕の延長保育の実績（どちらもなければ空欄）
                        Dim strAsa As String = dtJikangai.Rows(i)("JISSEKI_ASA_" & day).ToString
                        Dim strYuu As String = dtJikangai.Rows(i)("JISSEKI_YUU_" & day).ToString
                        ' Val of an empty string is 0, so a day appears only when the morning or
                        ' evening value is nonzero. For example, "30" and "0" are written as
                        ' "30/0".
                        If Val(strAsa) <> 0 OrElse Val(strYuu) <> 0 Then
                            ExcelData(i, day + 1) = strAsa & "/" & strYuu
                        End If
                    Next
                Next
                objSheet.Range(objSheet.Cells(8, 1), objSheet.Cells(7 + dtJikangai.Rows.Count, 33)).Value = ExcelData
            End If

            'テンプレートシートを削除
            objExcel.DisplayAlerts = False
            objSheets("雇用状況報告書").Delete()
            objSheets("時間外保育実績表").Delete()
            objExcel.DisplayAlerts = True
            ' This selects the first remaining sheet, so the saved workbook opens on it and not on
            ' the last copy.
            objSheets(1).Select()
            objBook.Save()

            Dim sfd As New SaveFileDialog
            sfd.Title = "名前を付けて保存"
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            sfd.FileName = strShisetsuNo & "_" & Now.ToString("yyyyMMdd") & "_雇用状況報告書.xlsx"
            sfd.Filter = "Excelファイル|*.xlsx"
            sfd.RestoreDirectory = True
            sfd.CreatePrompt = False
            sfd.OverwritePrompt = True
            ' flgCanceled stays True unless the user confirms the dialog. saveFileName is set only
            ' on confirmation.
            flgCanceled = True
            If sfd.ShowDialog() = DialogResult.OK Then
                saveFileName = sfd.FileName
                flgCanceled = False
                objExcel.DisplayAlerts = False
                objBook.Saveas(saveFileName)
                objExcel.DisplayAlerts = True
                MsgBox("雇用状況報告書を出力しました。", MsgBoxStyle.Information, "情報")
                LogClass.OutDebugLog(strUser_Id & " 【雇用状況報告書Excel出力】　施設：" & strShisetsuNo, "")
            End If
            objBook.Close()
            sfd.Dispose()

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' The COM references are released from sheet up to application, and the temporary copy
            ' is deleted on every path, including errors.
            CallReleaseComObject(objSheet, False)
            CallReleaseComObject(objSheets, False)
            CallReleaseComObject(objBook, False)
            CallReleaseComObject(objExcel, True)
            File.Delete(fileName)
        End Try
    End Sub

    ''' <summary>
    ''' 対象年月に勤務する職員（職員ごとに年月内で最新の適用期間の行）
    ''' </summary>
    Private Function getKoyouShokuin(ByVal strShisetsuNo As String, ByVal dtMonth As Date) As DataTable
        Dim sql As New System.Text.StringBuilder
        sql.AppendLine(" SELECT DISTINCT ON (m.shokuin_no) ")
        ' A staff member is listed when both the application period (yobi_06 to yobi_07) and the
        ' employment period (start_date to end_date) overlap the month. An empty end counts as
        ' open.
        sql.AppendLine("   m.shokuin_no, m.shokuin_name, m.seinen_date, m.start_date, m.end_date, m.yobi_06, m.yobi_19, ")
        sql.AppendLine("   fnc.""コード名称"" AS syokusyu_name ")
        sql.AppendLine(" FROM m_shokuinjoho m ")
        ' The job name comes from a code-table row whose validity range covers yobi_06 as a
        ' YYYYMMDD string. The LEFT JOIN keeps staff with no matching row, whose syokusyu_name is
        ' then null.
        sql.AppendLine(" LEFT JOIN ""FNコード"" fnc ON m.SYOKUSYU_CD = fnc.""コード"" AND fnc.""コード種別ID"" = '028429' AND fnc.""開始年月日"" <= to_char(m.yobi_06, 'YYYYMMDD') AND fnc.""終了年月日"" >= to_char(m.yobi_06, 'YYYYMMDD') ")
        sql.AppendLine(" WHERE m.shisetsu_no = @shisetsu_no ")
        sql.AppendLine("   AND m.yobi_06 <= @month_end AND (m.yobi_07 IS NULL OR m.yobi_07 >= @month_start) ")
        sql.AppendLine("   AND m.start_date <= @month_end AND (m.end_date IS NULL OR m.end_date >= @month_start) ")
        ' DISTINCT ON (shokuin_no), ordered by yobi_06 DESC, keeps each staff member's latest
        ' application period within the month.
        sql.AppendLine(" ORDER BY m.shokuin_no, m.yobi_06 DESC ")

        Dim dt As New DataTable
        Using da As New NpgsqlDataAdapter(sql.ToString, DBCONNECTION)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsu_no", strShisetsuNo))
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("month_start", dtMonth))
            ' The month end is the last day of the month, so 2024/02/01 gives 2024/02/29.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("month_end", dtMonth.AddMonths(1).AddDays(-1)))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' 月の前半（15日まで）だけ、または後半（16日から）だけ勤務する職員（0.5人月）の表を作る（調理員は別表）
    ''' </summary>
    Private Sub setNingetsuHan(ByVal dtShokuin As DataTable, ByVal dtMonth As Date, ByRef dsParam As DataSet)
        ' All four tables are removed and recreated on each call, so rows from the previous month
        ' never carry over.
        For Each strTable As String In {"dt_０５人月前半", "dt_０５人月前半_調理員", "dt_０５人月後半", "dt_０５人月後半_調理員"}
            If dsParam.Tables.Contains(strTable) Then dsParam.Tables.Remove(strTable)
            With dsParam.Tables.Add(strTable)
                .Columns.Add("shokuin_no", GetType(String))
                .Columns.Add("YOBI_06", GetType(String))
            End With
        Next

        For Each dr As DataRow In dtShokuin.Rows
            Dim strTable As String = ""
            ' AddDays(15) is the 16th of the month. An employment end before the 16th puts the
            ' staff member in the first-half table, and a start on or after the 16th puts them in
            ' the second-half table. Anyone else is a full month and is skipped.
            If Not IsDBNull(dr("end_date")) AndAlso CDate(dr("end_date")) < dtMonth.AddDays(15) Then
                strTable = "dt_０５人月前半"
            ElseIf Not IsDBNull(dr("start_date")) AndAlso CDate(dr("start_date")) >= dtMonth.AddDays(15) Then
                strTable = "dt_０５人月後半"
            Else
                Continue For
            End If
            ' Staff whose job name contains 調理 go to the matching cook table instead.
            If dr("syokusyu_name").ToString.Contains("調理") Then
                strTable = strTable & "_調理員"
            End If
            ' The application start date is stored as text, formatted by the current culture.
            dsParam.Tables(strTable).Rows.Add(dr("shokuin_no").ToString, CStr(CDate(dr("yobi_06"))))
        Next
    End Sub

    ''' <summary>
    ''' 時間外保育実績表の児童（対象年月・版の利用実績）
    ''' </summary>
    Private Function getJikangaiJisseki(ByVal strShisetsuNo As String, ByVal strTaishouYM As String, ByVal intHanNo As Integer) As DataTable
        Dim sql As New System.Text.StringBuilder
        ' One morning column and one evening column are selected for each day 1 to 31, which gives
        ' 62 day columns. The loop in ExcelOutput_KoyouJyoukyou reads them by the same names.
        sql.Append("SELECT R.NINTEISHO_NO, M.JIDOU_NAME")
        For i As Integer = 1 To 31
            sql.Append(", R.JISSEKI_ASA_" & i & ", R.JISSEKI_YUU_" & i)
        Next
        sql.Append(" FROM T_SEIKYUM_J_RIYOJ R ")
        ' The child-master join matches on facility, month, version and certificate number. A LEFT
        ' JOIN keeps children with no master row, and their name is then null.
        sql.Append("LEFT JOIN T_SEIKYUM_J_M M ON M.SHISETSU_NO = R.SHISETSU_NO AND M.SHIKYUTAISYO_DATE = R.SHIKYUTAISYO_DATE ")
        sql.Append("AND M.HAN_NO = R.HAN_NO AND M.NINTEISHO_NO = R.NINTEISHO_NO ")
        sql.Append("WHERE R.SHISETSU_NO = @shisetsu_no AND R.SHIKYUTAISYO_DATE = @shikyutaisyo_date AND R.HAN_NO = @han_no ")
        sql.Append("ORDER BY R.NINTEISHO_NO")

        Dim dt As New DataTable
        Using da As New NpgsqlDataAdapter(sql.ToString, DBCONNECTION)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsu_no", strShisetsuNo))
            ' The month is passed as a yyyyMM string. Rows come back ordered by certificate
            ' number, which is the order they are written to the sheet.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shikyutaisyo_date", strTaishouYM))
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("han_no", intHanNo))
            da.Fill(dt)
        End Using
        Return dt
    End Function
#End Region

End Class
