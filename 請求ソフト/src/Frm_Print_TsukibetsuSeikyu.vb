' Lets the user pick a facility and a year, rebuilds the RPT_GETSUJJI_SEIKYU_JISSEKI work table
' for them, then either starts the external P_SK005.exe report program or writes the table's rows
' to a CSV file. Both buttons follow the same order: clear the work table, refill it through
' mkTsukibetsuJissekiTable, stop if it is empty, and warn through check_ZeroHan when HAN_NO 0 rows
' exist for the months covered. Facility details are read from the ndrShisetsuData row, which is
' reread after the search dialog closes. The year picker is reset to April 1 of its year on every
' change.
Imports System.Text
Imports Npgsql
Public Class Frm_Print_TsukibetsuSeikyu

    Private Sub Frm_Print_TsukibetsuSeikyu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'タイトル反映
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        ' The facility fields are filled from ndrShisetsuData, so that row must already be set
        ' before this form opens.
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
        ' The ValueChanged handler then moves this date to April 1 of its year, e.g. run on
        ' 2024/01/15 it becomes 2023/10/15 and then 2023/04/01.
        Me.DateTimePicker1.Value = Today.AddMonths(-3)


        ' With only one facility there is nothing to choose, so the search button is hidden.
        If intShisetsuCount = 1 Then Me.btnShisetsuKensaku.Visible = False

        '年度表示を和暦にする場合
        If Me.DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            ' DesignMode is checked so the era format is not applied while the form is open in the
            ' designer.
            Me.DateTimePicker1.CustomFormat = "gg y年"
        End If

    End Sub


    Private Sub btnExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' The work table is emptied first so rows from an earlier run are not counted or printed
        ' again; Data_Koushin_End is reached only when the delete succeeds.
        Dim sql As String = "DELETE FROM RPT_GETSUJJI_SEIKYU_JISSEKI"
        Data_Koushin_Start()
        If Data_Koushin(sql) = False Then
            MessageBox.Show("エラーが発生しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Data_Koushin_End()
        End If

        ' The picker's Date is turned into a string and its first four characters are kept, e.g.
        ' "2023/04/01 0:00:00" gives "2023"; this relies on a culture whose date string starts
        ' with the four-digit year.
        Dim nendo As String = Microsoft.VisualBasic.Left(Me.DateTimePicker1.Value, 4)
        Dim shisetsu As String = Me.txtShisetsuCd.Text
        Dim shisetsusbt As String = ndrShisetsuData.Item("SHISETSU_SBT").ToString()
        Dim kouritsukbn As String = ndrShisetsuData.Item("KOURITSU_KBN").ToString()

        月別請求実績表ワーク編集.mkTsukibetsuJissekiTable(nendo, shisetsu, shisetsusbt)

        ' The count is read after mkTsukibetsuJissekiTable has refilled the table, so zero means
        ' no data for this year and facility.
        Dim jissekicount As Integer = DataCount("SELECT COUNT(*) FROM RPT_GETSUJJI_SEIKYU_JISSEKI")

        If jissekicount = 0 Then

            MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        End If

        ' check_ZeroHan returns False when HAN_NO 0 rows exist; the user is warned but the run
        ' still goes on.
        If check_ZeroHan() = False Then
            ' 仮未送信データが存在する場合は警告表示
            MessageBox.Show("未送信データが存在します。" & vbCrLf _
                            & "未送信データは帳票に含まれません。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Each of the three arguments is wrapped in double quotes so that values containing
        ' spaces, such as the connection string, reach the program as single arguments.
        Dim arg As String = String.Format("{0} {1} {2}", """" & shisetsusbt & """", """" & kouritsukbn & """", """" & DBCONNECTION & """")

        ' ログ出力
        LogClass.OutDebugLog(strUser_Id & " 【月別請求実績表印刷】　対象年：" & nendo, "")

        ' The work table is not cleared after the program is started, so the rows just built stay
        ' in the database.
        System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "/P_SK005.exe", arg)

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        'フォームクローズ
        Me.Close()

    End Sub

    Private Sub btnShisetsuKensaku_Click(sender As Object, e As System.EventArgs) Handles btnShisetsuKensaku.Click

        Dim f As Frm_Serch_Shisetsu = New Frm_Serch_Shisetsu

        ' The form counter and name array are updated before the dialog is shown; this handler
        ' never decrements the counter.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        'フォームを表示する
        f.ShowDialog(Me)
        ' After the dialog closes the fields are reread from ndrShisetsuData, so a new choice
        ' shows here only if the search form replaced that row.
        f.Dispose()

        '選択された施設を反映する
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)


    End Sub


    Private Sub btnCSVOutput_Click(sender As Object, e As EventArgs) Handles btnCSVOutput.Click
        ' Same preparation as the print button: clear, rebuild, count, and warn before any CSV is
        ' made.
        Dim sql As String = "DELETE FROM RPT_GETSUJJI_SEIKYU_JISSEKI"
        Data_Koushin_Start()
        If Data_Koushin(sql) = False Then
            MessageBox.Show("エラーが発生しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            Data_Koushin_End()
        End If

        Dim nendo As String = Microsoft.VisualBasic.Left(Me.DateTimePicker1.Value, 4)
        Dim shisetsu As String = Me.txtShisetsuCd.Text
        Dim shisetsusbt As String = ndrShisetsuData.Item("SHISETSU_SBT").ToString()
        Dim kouritsukbn As String = ndrShisetsuData.Item("KOURITSU_KBN").ToString()

        月別請求実績表ワーク編集.mkTsukibetsuJissekiTable(nendo, shisetsu, shisetsusbt)

        Dim jissekicount As Integer = DataCount("SELECT COUNT(*) FROM RPT_GETSUJJI_SEIKYU_JISSEKI")

        If jissekicount = 0 Then
            MessageBox.Show("データが存在しません。" & vbCrLf & "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If check_ZeroHan() = False Then
            ' 仮未送信データが存在する場合は警告表示
            MessageBox.Show("未送信データが存在します。" & vbCrLf _
                            & "未送信データはCSVに含まれません。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' The connection is never opened here; the data adapter's Fill opens and closes it on its
        ' own when it finds it closed.
        Dim cnn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand()

        ' A ja-JP culture with JapaneseCalendar lets the "gg" format give the era name in the date
        ' column.
        Dim jpCal As New Globalization.CultureInfo("ja-JP")
        jpCal.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

        Try


            'RPT_GETSUJJI_SEIKYU_JISSEKIからデータを取得
            Dim sqlBuilder As New StringBuilder

            ' Rows are sorted by ROW_FLG first, then the claim date, target month, and DATATYPE in
            ' reverse order, which fixes the line order in the file.
            sqlBuilder.Append("SELECT * FROM RPT_GETSUJJI_SEIKYU_JISSEKI ORDER BY ROW_FLG,V_SEIKYU_DATE,SHIKYUTAISYO_DATE,DATATYPE DESC  ")

            Dim ds As New DataSet                                                     'テーブルデータを取得するためのデータセットオブジェクトを生成
            Dim da As New NpgsqlDataAdapter(sqlBuilder.ToString(), cnn)               'SQL文と、データベースオブジェクトを渡して、データアダプタを生成
            da.Fill(ds, "work_table")                                                 'データセットオブジェクトにテーブル内容を作成
            Dim cnt As Integer = ds.Tables(0).Rows.Count
            Dim gaku As Boolean = (ds.Tables(0).Rows(cnt - 2)(2).ToString = "1")

            Dim csvData As New System.Text.StringBuilder
            ' The header has 15 columns, and each data line below writes exactly 15 fields in the
            ' same order when the facility type code is known.
            csvData.Append("""現在日付"",""施設・事業種別"",""施設・事業所番号"",""施設・事業所名"",""対象年度"",""対象年月"",""請求年月日"",""区分"",""請求可児童数"",""請求金額"",""公定価格総額【b】"",""利用者負担総額【a】"",""給付額【b-a】【c】"",""川崎市助成総額【d】"",""小計【c+d】""" & vbCrLf)

            For i As Integer = 0 To cnt - 1
                ' Every line starts with today's date in era form followed by 現在, e.g.
                ' 令和6年2月10日現在.
                csvData.Append("""" & Today().ToString("ggy年M月d日", jpCal) & "現在""")

                ' The type code is turned into its name; codes outside 01 to 12 add no field at
                ' all.
                Select Case shisetsusbt
                    Case "01"
                        csvData.Append(",""保育所""")
                    Case "02"
                        csvData.Append(",""幼稚園""")
                    Case "03"
                        csvData.Append(",""幼保連携型認定こども園""")
                    Case "04"
                        csvData.Append(",""幼稚園型認定こども園""")
                    Case "05"
                        csvData.Append(",""保育所型認定こども園""")
                    Case "06"
                        csvData.Append(",""地方裁量型認定こども園""")
                    Case "07"
                        csvData.Append(",""小規模保育（Ａ型）""")
                    Case "08"
                        csvData.Append(",""小規模保育（Ｂ型）""")
                    Case "09"
                        csvData.Append(",""小規模保育（Ｃ型）""")
                    Case "10"
                        csvData.Append(",""家庭的保育""")
                    Case "11"
                        csvData.Append(",""居宅訪問型保育""")
                    Case "12"
                        csvData.Append(",""事業所内保育""")
                    Case Else
                End Select

                ' Facility number, name and target year always come from row 0, so every line
                ' repeats the same three values in the header's order.
                csvData.Append(",""" & ds.Tables(0).Rows(0).Item(1).ToString & """") ' 施設・事業所番号
                csvData.Append(",""" & ds.Tables(0).Rows(0).Item(22).ToString & """")
                csvData.Append(",""" & ds.Tables(0).Rows(0).Item(20).ToString & """")

                ' Column 3 holds a year-month such as "202304"; inserting a slash gives "2023/04",
                ' which CDate parses and which is written as 2023年4月. An empty value gives an
                ' empty quoted field.
                If ds.Tables(0).Rows(i).Item(3).ToString = "" Then
                    csvData.Append(",""""")
                Else
                    csvData.Append(",""" & CDate(ds.Tables(0).Rows(i).Item(3).ToString.Insert(4, "/")).ToString("yyyy年M月") & """") ' 対象年月
                End If
                If ds.Tables(0).Rows(i).Item(4).ToString = "" Then
                    csvData.Append(",""""")
                Else
                    ' Column 4 is parsed as a full date and written as, e.g., 2023年5月10日.
                    csvData.Append(",""" & CDate(ds.Tables(0).Rows(i).Item(4).ToString).ToString("yyyy年M月d日") & """") ' 請求年月日
                End If

                csvData.Append(",""" & ds.Tables(0).Rows(i).Item(25).ToString & """") ' 区分

                csvData.Append(",""" & ds.Tables(0).Rows(i).Item(8).ToString() & """")

                ' For 過誤 rows the claim amount is written as 0 instead of column 9; the subtotal
                ' below is treated the same way.
                If ds.Tables(0).Rows(i).Item(25) = "過誤" Then
                    csvData.Append(",""0""")
                Else
                    csvData.Append(",""" & ds.Tables(0).Rows(i).Item(9).ToString() & """")
                End If

                ' Columns 10, 11, 12 and 15 fill the b, a, c and d headers in that order.
                csvData.Append(",""" & ds.Tables(0).Rows(i).Item(10).ToString() & """")

                csvData.Append(",""" & ds.Tables(0).Rows(i).Item(11).ToString() & """")
                csvData.Append(",""" & ds.Tables(0).Rows(i).Item(12).ToString() & """")

                csvData.Append(",""" & ds.Tables(0).Rows(i).Item(15).ToString & """")

                If ds.Tables(0).Rows(i).Item(25) = "過誤" Then
                    csvData.Append(",""0""" & vbCrLf)
                Else
                    csvData.Append(",""" & ds.Tables(0).Rows(i).Item(17).ToString & """" & vbCrLf)
                End If

            Next

            Dim g As SaveFileDialog = New SaveFileDialog()

            ' ダイアログボックスのタイトルを設定する
            g.Title = "名前を付けて保存"

            ' はじめに表示されるフォルダを指定する
            g.InitialDirectory = "C:\"

            ' ファイル名を設定する
            g.FileName = "*.csv"

            ' [ファイルの種類]に表示されるフィルタ（選択項目）を設定する
            g.Filter = "CSVファイル|*.csv"
            g.RestoreDirectory = True

            ' ファイルが存在しない場合のメッセージを設定する
            g.CreatePrompt = False

            ' ファイル名が既に存在する場合のメッセージを設定する
            g.OverwritePrompt = True

            ' If the dialog is cancelled, nothing is written and nothing is logged.
            If g.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                '選択されたファイル名を取得する
                Dim filename As String = g.FileName

                ' The file is written in code page 932 (Shift_JIS), and an existing file with the
                ' chosen name is overwritten.
                Dim utf8WithBom As New System.IO.StreamWriter(filename, False, System.Text.Encoding.GetEncoding(932))
                utf8WithBom.Write(csvData.ToString())
                utf8WithBom.Dispose()
                MsgBox("CSVファイルを出力しました。", MsgBoxStyle.Information, "情報")


                ' ログ出力
                LogClass.OutDebugLog(strUser_Id & " 【月別請求実績表CSV出力】　対象年：" & nendo, "")


            End If

            '後処理
            g.Dispose()


        Catch ex As Exception

            ' Any failure in reading, formatting or writing ends here; the user sees the message
            ' and it is also logged.
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")

        Finally

            cmd.Dispose()
            cnn.Close()

        End Try

    End Sub
    ''' <summary>
    ''' 仮の0版分が存在しているか否かをチェックする
    ''' </summary>
    ''' <returns>存在する時はFalse、しない時はTrue</returns>
    Public Function check_ZeroHan() As Boolean

        ' Checks whether t_seikyum_j_m or t_seikyum_s_m has any HAN_NO 0 row for the same facility
        ' and target month as a work-table row whose target month is not null. It returns False on
        ' the first match found and True when neither query finds one.
        Dim dr As NpgsqlDataReader = Nothing

        Dim cnn As New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand()
        Dim sql As New StringBuilder

        Try
            cnn.Open()

            sql = New StringBuilder
            sql.Append("SELECT ")
            sql.Append("* ")
            sql.Append("FROM ")
            sql.Append("t_seikyum_j_m JM, ")
            sql.Append("( ")
            sql.Append(vbTab & "SELECT ")
            sql.Append(vbTab & vbTab & "shisetsu_no,shikyutaisyo_date ")
            sql.Append(vbTab & "FROM ")
            sql.Append(vbTab & vbTab & "rpt_getsujji_seikyu_jisseki ")
            sql.Append(vbTab & "WHERE ")
            sql.Append(vbTab & vbTab & "shikyutaisyo_date IS NOT NULL ")
            sql.Append(") AS R ")
            sql.Append("WHERE ")
            sql.Append(vbTab & "JM.HAN_NO = 0 AND ")
            sql.Append(vbTab & "JM.shisetsu_no = R.shisetsu_no AND ")
            sql.Append(vbTab & "JM.shikyutaisyo_date = R.shikyutaisyo_date ")

            ' DataReaderオブジェクトを取得
            cmd = New NpgsqlCommand(sql.ToString, cnn)
            ' Only HasRows is used; no row is read, so any match is enough.
            dr = cmd.ExecuteReader(CommandBehavior.Default)

            If dr.HasRows Then
                Return False
            End If

            ' The first reader is closed before the second query runs, because one connection can
            ' hold only one open reader at a time.
            If dr IsNot Nothing Then dr.Close()
            sql = New StringBuilder
            sql.Append("SELECT ")
            sql.Append("* ")
            sql.Append("FROM ")
            sql.Append("t_seikyum_s_m SM, ")
            sql.Append("( ")
            sql.Append(vbTab & "SELECT ")
            sql.Append(vbTab & vbTab & "shisetsu_no,shikyutaisyo_date ")
            sql.Append(vbTab & "FROM ")
            sql.Append(vbTab & vbTab & "rpt_getsujji_seikyu_jisseki ")
            sql.Append(vbTab & "WHERE ")
            sql.Append(vbTab & vbTab & "shikyutaisyo_date IS NOT NULL ")
            sql.Append(") AS R ")
            sql.Append("WHERE ")
            sql.Append(vbTab & "SM.HAN_NO = 0 AND ")
            sql.Append(vbTab & "SM.shisetsu_no = R.shisetsu_no AND ")
            sql.Append(vbTab & "SM.shikyutaisyo_date = R.shikyutaisyo_date ")

            ' DataReaderオブジェクトを取得
            cmd = New NpgsqlCommand(sql.ToString, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.Default)

            If dr.HasRows Then
                Return False
            End If

            ' True means neither table has a HAN_NO 0 row for the months in the work table.
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            ' After an error it returns True, so the caller shows no unsent-data warning on top of
            ' the error message.
            Return True

        Finally
            cmd.Dispose()
            If dr IsNot Nothing Then
                dr.Close()
            End If
            ' The Finally block also closes a reader left open by an early Return False.
            cnn.Close()
        End Try

    End Function

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

        ' The year is kept and the date is set to April 1, e.g. 2023/10/15 becomes 2023/04/01; the
        ' string is converted back to a Date. On the next call the value is already April 1, so
        ' nothing changes again.
        DateTimePicker1.Value = Format(DateTimePicker1.Value, "yyyy") & "/04/01"

    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' SetTooltip is called with the picker on every value change, including the change made by
        ' the April 1 reset.
        SetTooltip(sender, Me.ToolTip1)
    End Sub


End Class
