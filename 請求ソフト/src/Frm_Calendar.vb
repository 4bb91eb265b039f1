' Shows and edits one facility's opening-day calendar for one month, one grid row per day, and
' saves it to the m_calendar table. On load, the facility-type code and the branch flag fix pType,
' which decides both the grid's checkbox columns and which m_calendar rows are read and written.
' calendarLoad fills the shared wDT, either from stored DAYnn values or, when nothing is stored,
' from the per-weekday checkboxes. The save handler turns wDT back into per-group day arrays, then
' sends one delete for the month and one insert per group. Changing the month shows a warning and
' disables saving until the month is reloaded.
Imports System.Text
Imports Npgsql
Public Class Frm_Calendar
    ''' <summary>
    ''' Holds the "yyyy/MM" of the month last loaded by calendarLoad; the CloseUp handler compares
    ''' the picker against it to tell whether the shown rows still match the picker.
    ''' </summary>
    Dim DISPLAY_YEAR_MONTH As String
    ''' <summary>
    ''' Backs dgvCalendar: columns 0 and 1 are the day and its weekday text, followed by one Boolean
    ''' column per group that pType includes. Column indexes therefore shift with pType, and the
    ''' save handler reads the groups by index.
    ''' </summary>
    Public wDT As New DataTable

    ''' <summary>
    ''' Set only by calendarLoad: 1 when the query returned no rows, 2 when it returned at least
    ''' one. It decides whether day values come from the weekday checkboxes or from the DAYnn
    ''' columns.
    ''' </summary>
    Dim pMode As Integer
    ''' <summary>
    ''' Set in the Load handler before any column is built; every later branch on the column layout,
    ''' the query filter and the insert set reads it.
    ''' </summary>
    Dim pType As Integer  '0: 1号／2・3号, 1:1号, 2:2・3号,10: 1号_分園／2・3号_分園,11:1号_分園,12:2・3号_分園

    ''' <summary>
    ''' Builds the table and the grid columns for the pType derived here, then calls calendarLoad.
    ''' The columns must exist before calendarLoad adds rows whose value lists follow the same
    ''' column order.
    ''' </summary>
    Private Sub Frm_Calendar_Master_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' When shtMasterFlg is nonzero, every control is disabled through EnabledControl and the
        ' save button is hidden.
        If shtMasterFlg = 0 Then
            Call EnabledControl(Me, True)
            btnExec.Visible = True
        Else
            Call EnabledControl(Me, False)
            btnExec.Visible = False
        End If

        '修正後メッセージ
        If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
            ' The form whose name is last in aryFormNm decides reference mode; in reference mode
            ' the checkbox columns are also made read-only further down.
            lblBaseHeader.Text = "開所日カレンダー(参照)"
        Else
            lblBaseHeader.Text = "開所日カレンダー"
        End If
        ' The button caption is inserted with its full-width spaces removed, so the message names
        ' the button as one word.
        lblWarn.Text = "対象年月が編集されています。" & btnLoad.Text.Replace("　", "") & "ボタンを押下してデータを再表示してください。"

        ''データテーブル作成
        dtpTaishoYM.Value = Today

        Dim i, k As Integer
        ''Clear
        If wDT.Columns.Count > 0 Then
            ' Removing index 0 once per column empties the column list whatever its size, so
            ' reopening the form does not stack a second set of columns.
            For k = wDT.Columns.Count - 1 To 0 Step -1
                wDT.Columns.RemoveAt(0)
            Next
        End If
        ' カレンダーを作成するためのテーブル
        Select Case txtSHISETSUSHUBETSU.Text
            ' Facility-type codes "03", "04", "05" and "06" get both group columns, "02" gets only
            ' the １号 column, and every other code gets only the ２・３号 column. A branch flag other
            ' than "0" adds 10, for example "02" with flag "1" gives pType 11.
            Case "03", "05", "04", "06"
                If lblBUNEN_UMU.Text = "0" Then
                    pType = 0
                Else
                    pType = 10
                End If
            Case "02"
                If lblBUNEN_UMU.Text = "0" Then
                    pType = 1
                Else
                    pType = 11
                End If
            Case Else
                If lblBUNEN_UMU.Text = "0" Then
                    pType = 2
                Else
                    pType = 12
                End If
        End Select

        ' The column order here is fixed: day, weekday, then １号, ２・３号, １号_分園 and ２・３号_分園, each
        ' only when pType includes it. For pType 11 the columns are day, weekday, １号, １号_分園, so
        ' column 3 is the branch column.
        wDT.Columns.Add("日", Type.GetType("System.String"))
        wDT.Columns.Add("曜日", Type.GetType("System.String"))
        If pType = 0 Or pType = 1 Or pType = 10 Or pType = 11 Then wDT.Columns.Add("１号", Type.GetType("System.Boolean"))
        If pType = 0 Or pType = 2 Or pType = 10 Or pType = 12 Then wDT.Columns.Add("２・３号", Type.GetType("System.Boolean"))

        If pType = 10 Or pType = 11 Then wDT.Columns.Add("１号_分園", Type.GetType("System.Boolean"))
        If pType = 10 Or pType = 12 Then wDT.Columns.Add("２・３号_分園", Type.GetType("System.Boolean"))
        '
        With dgvCalendar
            If .Columns.Count > 0 Then
                ' Grid columns are cleared the same way as the table columns.
                For k = .Columns.Count - 1 To 0 Step -1
                    .Columns.RemoveAt(0)
                Next
            End If

            ' This is set before DataSource is assigned so the grid does not generate its own
            ' columns from wDT; the columns added below bind to wDT through DataPropertyName.
            .AutoGenerateColumns = False

            ' 列サイズ変更禁止
            .AllowUserToResizeColumns = False

            ' 行サイズ変更禁止
            .AllowUserToResizeRows = False


            ' 再オープン時の初期値を表示
            .DataSource = wDT

            Dim clmnText As DataGridViewTextBoxColumn
            Dim clmnText2 As DataGridViewTextBoxColumn

            ' ヘッダー
            clmnText = New DataGridViewTextBoxColumn()
            With clmnText
                .DataPropertyName = "日"
                .Name = "日"
                .HeaderText = "日"
            End With
            .Columns.Add(clmnText)

            ' 列幅
            .Columns("日").Width = 30
            ' 編集禁止
            .Columns("日").ReadOnly = True
            ' 列位置
            .Columns("日").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("日").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' ヘッダー
            clmnText2 = New DataGridViewTextBoxColumn()
            With clmnText2
                .DataPropertyName = "曜日"
                .Name = "曜日"
                .HeaderText = "曜日"
            End With
            .Columns.Add(clmnText2)

            ' 列幅
            .Columns("曜日").Width = 80
            ' 編集禁止
            .Columns("曜日").ReadOnly = True
            ' 列位置
            .Columns("曜日").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("曜日").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Each group's checkbox column is editable only outside reference mode. The four
            ' blocks differ only in name and in the pType values that include them.
            If pType = 0 Or pType = 1 Or pType = 10 Or pType = 11 Then
                Dim ClmnChk As DataGridViewCheckBoxColumn
                ClmnChk = New DataGridViewCheckBoxColumn
                ClmnChk.DataPropertyName = "１号"
                ClmnChk.Name = "１号"
                ClmnChk.HeaderText = "１号"
                .Columns.Add(ClmnChk)

                ' 列幅
                .Columns("１号").Width = 125
                ' 編集禁止
                If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
                    .Columns("１号").ReadOnly = True
                Else
                    .Columns("１号").ReadOnly = False
                End If
                ' 列位置
                .Columns("１号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("１号").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If

            If pType = 0 Or pType = 2 Or pType = 10 Or pType = 12 Then
                Dim ClmnChk2 As DataGridViewCheckBoxColumn
                ClmnChk2 = New DataGridViewCheckBoxColumn
                ClmnChk2.DataPropertyName = "２・３号"
                ClmnChk2.Name = "２・３号"
                ClmnChk2.HeaderText = "２・３号"
                .Columns.Add(ClmnChk2)

                .Columns("２・３号").Width = 125
                ' 編集禁止
                If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
                    .Columns("２・３号").ReadOnly = True
                Else
                    .Columns("２・３号").ReadOnly = False
                End If
                ' 列位置
                .Columns("２・３号").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("２・３号").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If
            '分園対応
            If pType = 10 Or pType = 11 Then
                Dim ClmnChk As DataGridViewCheckBoxColumn
                ClmnChk = New DataGridViewCheckBoxColumn
                ClmnChk.DataPropertyName = "１号_分園"
                ClmnChk.Name = "１号_分園"
                ClmnChk.HeaderText = "１号_分園"
                .Columns.Add(ClmnChk)

                ' 列幅
                .Columns("１号_分園").Width = 125
                ' 編集禁止
                If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
                    .Columns("１号_分園").ReadOnly = True
                Else
                    .Columns("１号_分園").ReadOnly = False
                End If
                ' 列位置
                .Columns("１号_分園").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("１号_分園").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If

            ' The ２・３号_分園 column exists only for pType 10 and 12, in step with the table column
            ' added earlier.
            If pType = 10 Or pType = 12 Then
                Dim ClmnChk2 As DataGridViewCheckBoxColumn
                ClmnChk2 = New DataGridViewCheckBoxColumn
                ClmnChk2.DataPropertyName = "２・３号_分園"
                ClmnChk2.Name = "２・３号_分園"
                ClmnChk2.HeaderText = "２・３号_分園"
                .Columns.Add(ClmnChk2)

                .Columns("２・３号_分園").Width = 125
                ' 編集禁止
                If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
                    .Columns("２・３号_分園").ReadOnly = True
                Else
                    .Columns("２・３号_分園").ReadOnly = False
                End If
                ' 列位置
                .Columns("２・３号_分園").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("２・３号_分園").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If

            ' Only the header font is set; the cell font keeps the grid's own default.
            .ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 11)
        End With

        ' Sorting is turned off because the save handler uses row index i as day i+1. A sorted
        ' grid would store values under the wrong days.
        For Each oCol As DataGridViewColumn In dgvCalendar.Columns
            oCol.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ''開所日読み込み
        Call calendarLoad()

        ' In the Japanese-era setting the picker shows the era name, for example "gg y年M月" formats
        ' the date with the era and an unpadded year and month.
        If DesignMode = False Then
            If DefaultCalendarName = "和暦" Then
                dtpTaishoYM.CustomFormat = "gg y年M月"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving; edits still held only in wDT are dropped.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloading for the picker's month is the only way to hide the month-changed warning and
    ''' re-enable the save button.
    ''' </summary>
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        Call calendarLoad()
    End Sub

    ''' <summary>
    ''' Rebuilds every wDT row for the picker's month. Each day starts as one Boolean per group and
    ''' is then stored inverted, so a ticked grid cell means the stored day value is 0. At the end
    ''' it records the loaded month and sets the warning and the save button for the current mode.
    ''' </summary>
    Private Sub calendarLoad()

        Dim day As String
        Dim wW, wD As Integer
        Dim w1, w2, w3, w4 As Boolean
        Dim wWeekday As String

        ' Clear removes only the rows; the columns built in the Load handler stay.
        wDT.Clear()

        Dim oConn As New NpgsqlConnection(DBCONNECTION)
        Dim oCmd As New NpgsqlCommand

        Dim ds As New DataSet
        Dim strSQL As String = ""
        strSQL &= ControlChars.CrLf & " SELECT *"
        strSQL &= ControlChars.CrLf & " FROM m_calendar"
        ' Year and month are compared as text without padding, for example April is '4'. The
        ' insert writes them the same way, so the two keep matching.
        strSQL &= ControlChars.CrLf & " WHERE shisetsu_no = '" & Replace(lblShisetsuNo.Text, "'", "''") & "' "
        strSQL &= ControlChars.CrLf & " AND   calendar_year = '" & dtpTaishoYM.Value.Year & "' "
        strSQL &= ControlChars.CrLf & " AND   calendar_month = '" & dtpTaishoYM.Value.Month & "' "

        ' pType 0 and 10 do not filter on GOU_KBN, so both groups come back; pType 10 also does
        ' not filter on BUNEN_KBN, so all four group rows can come back.
        Select Case pType
            Case 0  '１号／２・３号
                strSQL &= ControlChars.CrLf & " AND   BUNEN_KBN = '1' "
            Case 1  '１号
                strSQL &= ControlChars.CrLf & " AND   BUNEN_KBN = '1' "
                strSQL &= ControlChars.CrLf & " AND   GOU_KBN = '1' "
            Case 2  '２・３号
                strSQL &= ControlChars.CrLf & " AND   BUNEN_KBN = '1' "
                strSQL &= ControlChars.CrLf & " AND   GOU_KBN = '2' "
            Case 11  '１号_分園
                strSQL &= ControlChars.CrLf & " AND   GOU_KBN = '1' "
            Case 12 '２・３号_分園
                strSQL &= ControlChars.CrLf & " AND   GOU_KBN = '2' "
        End Select
        ' With this order the rows come back as (branch 1, group 1), (1, 2), (2, 1), (2, 2), which
        ' matches the row indexes read below and the ss index used when saving.
        strSQL &= ControlChars.CrLf & " ORDER BY BUNEN_KBN , GOU_KBN "

        Dim adapter As New NpgsqlDataAdapter(strSQL, oConn)
        adapter.Fill(ds, "開所カレンダー")

        ' Any returned row counts as registered, even if a branch row is missing; the pType 10, 11
        ' and 12 branches below cover that case.
        If ds.Tables(0).Rows.Count = 0 Then
            pMode = 1
            lblJyotai.Text = "登録なし"
        Else
            pMode = 2
            lblJyotai.Text = "登録あり"
        End If

        '警告メッセージ用に年月取得
        Dim wYear As String = dtpTaishoYM.Value.Year
        Dim wMonth As String = dtpTaishoYM.Value.Month
        ' There is one row per calendar day, for example 29 rows for February 2024 and 30 for
        ' April.
        For i = 1 To CInt(CStr(DateTime.DaysInMonth(wYear, wMonth)))

            ' The text is built as year/month/zero-padded day, for example "2024/4/05", and parsed
            ' to get the weekday.
            day = wYear & "/" & wMonth & "/" & i.ToString("00")
            If Not IsDate(System.DateTime.Parse(day)) Then Continue For

            ' With Sunday as the first day, 1 is Sunday and 7 is Saturday; the branches below rely
            ' on those two numbers.
            wD = Weekday(System.DateTime.Parse(day), Microsoft.VisualBasic.FirstDayOfWeek.Sunday)  '日曜:1
            ' The weekday and its name both use the system's first day of the week, so they stay
            ' consistent. Only the first character is kept, for example "日" from "日曜日" under a
            ' Japanese culture.
            wWeekday = WeekdayName(Weekday(System.DateTime.Parse(day), Microsoft.VisualBasic.FirstDayOfWeek.System), False, Microsoft.VisualBasic.FirstDayOfWeek.System).Substring(0, 1)
            ' With nothing stored, each group's value is taken from that group's Sunday, Saturday
            ' or weekday checkbox. The branch groups copy the checkbox of the matching main group.
            If pMode = 1 Then '新規モード(取得データなし)
                'データなし-システム日付の通常曜日より開所日をセットする
                Select Case wD

                    Case 1  '日曜
                        Select Case pType
                            Case 0  '１号／２・３号
                                w1 = chkKAISHOYOUBI_1_SUN.Checked
                                w2 = chkKAISHOYOUBI_23_SUN.Checked
                            Case 1  '１号
                                w1 = chkKAISHOYOUBI_1_SUN.Checked
                            Case 2  '２・３号
                                w2 = chkKAISHOYOUBI_23_SUN.Checked
                            Case 10
                                w1 = chkKAISHOYOUBI_1_SUN.Checked
                                w2 = chkKAISHOYOUBI_23_SUN.Checked
                                w3 = chkKAISHOYOUBI_1_SUN.Checked
                                w4 = chkKAISHOYOUBI_23_SUN.Checked
                            Case 11  '１号_分園
                                w1 = chkKAISHOYOUBI_1_SUN.Checked
                                w3 = chkKAISHOYOUBI_1_SUN.Checked
                            Case 12 '２・３号_分園
                                w2 = chkKAISHOYOUBI_23_SUN.Checked
                                w4 = chkKAISHOYOUBI_23_SUN.Checked
                        End Select

                    Case 7  '土曜
                        Select Case pType
                            Case 0  '１号／２・３号
                                w1 = chkKAISHOYOUBI_1_SUT.Checked
                                w2 = chkKAISHOYOUBI_23_SUT.Checked
                            Case 1  '１号
                                w1 = chkKAISHOYOUBI_1_SUT.Checked
                            Case 2  '２・３号
                                w2 = chkKAISHOYOUBI_23_SUT.Checked
                            Case 10
                                w1 = chkKAISHOYOUBI_1_SUT.Checked
                                w2 = chkKAISHOYOUBI_23_SUT.Checked
                                w3 = chkKAISHOYOUBI_1_SUT.Checked
                                w4 = chkKAISHOYOUBI_23_SUT.Checked
                            Case 11  '１号_分園
                                w1 = chkKAISHOYOUBI_1_SUT.Checked
                                w3 = chkKAISHOYOUBI_1_SUT.Checked
                            Case 12 '２・３号_分園
                                w2 = chkKAISHOYOUBI_23_SUT.Checked
                                w4 = chkKAISHOYOUBI_23_SUT.Checked
                        End Select

                    Case Else
                        Select Case pType
                            Case 0  '１号／２・３号
                                w1 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                                w2 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                            Case 1  '１号
                                w1 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                            Case 2  '２・３号
                                w2 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                            Case 10
                                w1 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                                w2 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                                w3 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                                w4 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                            Case 11  '１号_分園
                                w1 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                                w3 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                            Case 12 '２・３号_分園
                                w2 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                                w4 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                        End Select


                End Select

            Else

                ' With stored rows, the value for day i is read from column DAYnn, for example
                ' DAY05. The row index used depends on how many group rows the pType filter
                ' returns.
                Select Case pType
                    Case 0  '１号／２・３号
                        '日付データ取得
                        w1 = CInt(ds.Tables(0).Rows(0).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        w2 = CInt(ds.Tables(0).Rows(1).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                    Case 1  '１号
                        '日付データ取得
                        w1 = CInt(ds.Tables(0).Rows(0).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                    Case 2  '２・３号
                        '日付データ取得
                        w2 = CInt(ds.Tables(0).Rows(0).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                    Case 10  '分園
                        '日付データ取得
                        w1 = CInt(ds.Tables(0).Rows(0).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        w2 = CInt(ds.Tables(0).Rows(1).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        ' If fewer than four rows came back, the branch values fall back to the
                        ' weekday checkboxes, as in the no-data case, while the main rows 0 and 1
                        ' are still read.
                        If ds.Tables(0).Rows.Count = 4 Then
                            w3 = CInt(ds.Tables(0).Rows(2).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                            w4 = CInt(ds.Tables(0).Rows(3).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        Else
                            Select Case wD
                                Case 1
                                    w3 = chkKAISHOYOUBI_1_SUN.Checked
                                    w4 = chkKAISHOYOUBI_23_SUN.Checked
                                Case 7
                                    w3 = chkKAISHOYOUBI_1_SUT.Checked
                                    w4 = chkKAISHOYOUBI_23_SUT.Checked
                                Case Else
                                    w3 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                                    w4 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                            End Select
                        End If
                    Case 11  '１号_分園
                        '日付データ取得
                        w1 = CInt(ds.Tables(0).Rows(0).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        ' Here the filter keeps only group 1, so row 1, when present, is the
                        ' branch row. Otherwise the branch value falls back to the weekday
                        ' checkbox.
                        If ds.Tables(0).Rows.Count = 2 Then
                            w3 = CInt(ds.Tables(0).Rows(1).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        Else
                            Select Case wD
                                Case 1
                                    w3 = chkKAISHOYOUBI_1_SUN.Checked
                                Case 7
                                    w3 = chkKAISHOYOUBI_1_SUT.Checked
                                Case Else
                                    w3 = chkKAISHOYOUBI_1_WEEKDAY.Checked
                            End Select
                        End If

                    Case 12  '２・３号_分園
                        '日付データ取得
                        w2 = CInt(ds.Tables(0).Rows(0).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        ' This is the same fallback as for pType 11, applied to the ２・３号 branch
                        ' column.
                        If ds.Tables(0).Rows.Count = 2 Then
                            w4 = CInt(ds.Tables(0).Rows(1).Item("DAY" & Format(i, "00")).ToString.Trim) * -1
                        Else
                            Select Case wD
                                Case 1
                                    w4 = chkKAISHOYOUBI_23_SUN.Checked
                                Case 7
                                    w4 = chkKAISHOYOUBI_23_SUT.Checked
                                Case Else
                                    w4 = chkKAISHOYOUBI_23_WEEKDAY.Checked
                            End Select
                        End If

                End Select

            End If

            ' Each value list follows the column order built in the Load handler. Every group is
            ' negated, so a ticked 開所曜日 checkbox in the no-data case shows as an unticked day.
            Select Case pType
                Case 0
                    wDT.Rows.Add(i, wWeekday, Not w1, Not w2)
                Case 1
                    wDT.Rows.Add(i, wWeekday, Not w1)
                Case 2
                    wDT.Rows.Add(i, wWeekday, Not w2)
                Case 10
                    wDT.Rows.Add(i, wWeekday, Not w1, Not w2, Not w3, Not w4)
                Case 11
                    wDT.Rows.Add(i, wWeekday, Not w1, Not w3)
                Case 12
                    wDT.Rows.Add(i, wWeekday, Not w2, Not w4)
            End Select

        Next

        ' Refresh only repaints the grid; the rows are already bound through DataSource.
        dgvCalendar.Refresh()


        '対象年月の名称を取得
        DISPLAY_YEAR_MONTH = Format(dtpTaishoYM.Value, "yyyy/MM")
        '警告メッセージの非表示
        lblWarn.Visible = False
        ' Loading makes the shown rows match the picker again, so the save button comes back
        ' except in reference mode.
        If aryFormNm(intFormCnt - 1) = "施設・事業所情報参照" Then
            btnExec.Enabled = False
        Else
            btnExec.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns each group column of wDT back into the stored 0/1 text per day, counts the 1s, and
    ''' writes the month as a delete followed by one insert per group.
    ''' </summary>
    Private Sub btnBaseExec_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' The current row's pending edit is committed first, otherwise its last change would be
        ' missing from wDT. Under Mono no cell is current until one is clicked: nothing is pending.
        If dgvCalendar.CurrentCell IsNot Nothing Then wDT.Rows(dgvCalendar.CurrentCell.RowIndex).EndEdit()
        ' After the edit is committed, AcceptChanges marks the rows unchanged. Only the current
        ' cell values are read below, not the row states.
        wDT.AcceptChanges()

        ' This is one row per group in ss order (１号, ２・３号, １号_分園, ２・３号_分園), with 31 day slots.
        ' Days past the month's end and groups that pType leaves out stay as the unquoted SQL
        ' literal Null.
        Dim saveStr(,) As String = New String(,) {{"Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null"},
                                                    {"Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null"},
                                                    {"Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null"},
                                                    {"Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null",
                                                    "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null", "Null"}}

        '1:データ件数カウント用
        Dim i1, i2, i3, i4 As Integer
        i1 = 0
        i2 = 0
        i3 = 0
        i4 = 0
        ' Row i is day i+1, so it fills slot i. Each group's column index follows the layout for
        ' that pType.
        For i = 0 To wDT.Rows.Count - 1
            Select Case pType
                Case 0
                    ' An unticked cell is False; Not gives True, CInt gives -1, and times -1 gives
                    ' 1, so it is stored as '1'. A ticked cell gives '0'. i1 to i4 count each
                    ' group's '1' days.
                    saveStr(0, i) = "'" & CInt(Not wDT.Rows(i).Item(2)) * -1 & "'"
                    If saveStr(0, i) = "'1'" Then i1 = i1 + 1
                    saveStr(1, i) = "'" & CInt(Not wDT.Rows(i).Item(3)) * -1 & "'"
                    If saveStr(1, i) = "'1'" Then i2 = i2 + 1

                Case 1
                    saveStr(0, i) = "'" & CInt(Not wDT.Rows(i).Item(2)) * -1 & "'"
                    If saveStr(0, i) = "'1'" Then i1 = i1 + 1

                Case 2
                    saveStr(1, i) = "'" & CInt(Not wDT.Rows(i).Item(2)) * -1 & "'"
                    If saveStr(1, i) = "'1'" Then i2 = i2 + 1

                Case 10
                    saveStr(0, i) = "'" & CInt(Not wDT.Rows(i).Item(2)) * -1 & "'"
                    If saveStr(0, i) = "'1'" Then i1 = i1 + 1
                    saveStr(1, i) = "'" & CInt(Not wDT.Rows(i).Item(3)) * -1 & "'"
                    If saveStr(1, i) = "'1'" Then i2 = i2 + 1
                    saveStr(2, i) = "'" & CInt(Not wDT.Rows(i).Item(4)) * -1 & "'"
                    If saveStr(2, i) = "'1'" Then i3 = i3 + 1
                    saveStr(3, i) = "'" & CInt(Not wDT.Rows(i).Item(5)) * -1 & "'"
                    If saveStr(3, i) = "'1'" Then i4 = i4 + 1

                Case 11
                    saveStr(0, i) = "'" & CInt(Not wDT.Rows(i).Item(2)) * -1 & "'"
                    If saveStr(0, i) = "'1'" Then i1 = i1 + 1
                    ' For pType 11 the branch column sits at index 3 because the ２・３号 column is
                    ' absent, yet it still goes to group slot 2.
                    saveStr(2, i) = "'" & CInt(Not wDT.Rows(i).Item(3)) * -1 & "'"
                    If saveStr(2, i) = "'1'" Then i3 = i3 + 1

                Case 12
                    saveStr(1, i) = "'" & CInt(Not wDT.Rows(i).Item(2)) * -1 & "'"
                    If saveStr(1, i) = "'1'" Then i2 = i2 + 1
                    saveStr(3, i) = "'" & CInt(Not wDT.Rows(i).Item(3)) * -1 & "'"
                    If saveStr(3, i) = "'1'" Then i4 = i4 + 1
            End Select
        Next

        '書き込みSQL作成、実行
        If Exec() = True Then
            ' Nothing is built or sent unless Exec returns True.
            Dim sb_Sql As New StringBuilder
            Dim wNow As Date = Now
            ' One timestamp is used for both the registered time and the updated time of every
            ' inserted row.
            Dim wNowStr As String = wNow.ToString("yyyy-MM-dd HH:mm:ss")
            Dim fileDateTime As String = wNow.ToString("yyyy-MM-dd HH:mm:ss")

            'Deleteー＞Insert
            Call CreateSQL_Delete(sb_Sql)
            'Insert
            Select Case pType
                ' Each call appends one insert for a (group, branch) pair, with that pair's count.
                ' The pairs match the saveStr rows that this pType filled.
                Case 0
                    Call CreateSQL_Insert(1, 1, i1, wNowStr, sb_Sql, saveStr)
                    Call CreateSQL_Insert(2, 1, i2, wNowStr, sb_Sql, saveStr)
                Case 1
                    Call CreateSQL_Insert(1, 1, i1, wNowStr, sb_Sql, saveStr)
                Case 2
                    Call CreateSQL_Insert(2, 1, i2, wNowStr, sb_Sql, saveStr)
                Case 10
                    Call CreateSQL_Insert(1, 1, i1, wNowStr, sb_Sql, saveStr)
                    Call CreateSQL_Insert(2, 1, i2, wNowStr, sb_Sql, saveStr)
                    Call CreateSQL_Insert(1, 2, i3, wNowStr, sb_Sql, saveStr)
                    Call CreateSQL_Insert(2, 2, i4, wNowStr, sb_Sql, saveStr)
                Case 11
                    Call CreateSQL_Insert(1, 1, i1, wNowStr, sb_Sql, saveStr)
                    Call CreateSQL_Insert(1, 2, i3, wNowStr, sb_Sql, saveStr)
                Case 12
                    Call CreateSQL_Insert(2, 1, i2, wNowStr, sb_Sql, saveStr)
                    Call CreateSQL_Insert(2, 2, i4, wNowStr, sb_Sql, saveStr)
            End Select

            ' Data_Koushin_Start runs before the batch; Data_Koushin_End is called only when
            ' Data_Koushin returns True.
            Call Data_Koushin_Start()

            ' The delete and all the inserts go out as one SQL string, in the order they were
            ' appended.
            If Data_Koushin(sb_Sql.ToString) = True Then
                Call LogClass.OutDebugLog(strUser_Id & " 【開所カレンダー情報登録】　", "")
                Call Data_Koushin_End()
                MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Only a successful write changes the status label to registered.
                lblJyotai.Text = "登録あり"

            End If

        End If
    End Sub

    ''' <summary>
    ''' Appends one positional INSERT for a group. The value order must match m_calendar's column
    ''' order: key from the sequence, facility, year, month, group, branch, 31 day values, the day
    ''' count, two timestamps, two pairs of user id and name, two version strings and five empty
    ''' strings.
    ''' </summary>
    Private Sub CreateSQL_Insert(iGOU_KBN As Integer, iBUNEN_KBN As Integer, iNISSU As Integer, iTIME As String, ByRef isbdSql As StringBuilder, ByRef array(,) As String)

        Dim i, ss As Integer

        ' The pair decides which saveStr row is written: (1,1)→0, (2,1)→1, (1,2)→2, (2,2)→3. This
        ' is the same order in which calendarLoad reads the rows.
        If iGOU_KBN = 1 And iBUNEN_KBN = 1 Then ss = 0 ' '１号本体
        If iGOU_KBN = 2 And iBUNEN_KBN = 1 Then ss = 1 '２・３号本体
        If iGOU_KBN = 1 And iBUNEN_KBN = 2 Then ss = 2 '１号分園
        If iGOU_KBN = 2 And iBUNEN_KBN = 2 Then ss = 3 '２・３号分園


        With isbdSql
            .Append(" INSERT INTO ")
            .Append(" m_calendar VALUES(")
            .Append(" nextval('m_calendar_calendar_master_pk_seq')")
            .Append(",'" & Replace(lblShisetsuNo.Text, "'", "''") & "'")
            .Append(",'" & dtpTaishoYM.Value.Year & "'")
            .Append(",'" & dtpTaishoYM.Value.Month & "'")
            ' The group number goes in unquoted, while the branch number is quoted as text.
            .Append(", " & iGOU_KBN)
            .Append(", '" & iBUNEN_KBN & "'")

            ' All 31 slots are appended whatever the month length, so short months write Null for
            ' the trailing days.
            For i = 0 To 30
                .Append(", " & array(ss, i))
            Next
            ' iNISSU is the count of '1' days for this group, taken from the save handler's
            ' counters.
            .Append(", " & iNISSU)
            '登録時間・更新時間はシステム日付とする
            .Append(", '" & iTIME & "'")
            .Append(", '" & iTIME & "'")

            .Append(", '" & Replace(strUser_Id, "'", "''") & "'")
            .Append(", '" & Replace(strUser_Name, "'", "''") & "'")
            .Append(", '" & Replace(strUser_Id, "'", "''") & "'")
            .Append(", '" & Replace(strUser_Name, "'", "''") & "'")

            '請求ソフト追加項目
            .Append(", '" & strMasterVer & "'")
            ' The two version strings are written without quote escaping, unlike the user values
            ' above.
            .Append(", '" & strSeikyuVer & "'")
            .Append(", ''")
            .Append(", ''")
            .Append(", ''")
            .Append(", ''")
            .Append(", ''")
            .Append(");")
        End With

    End Sub
    ''' <summary>
    ''' Appends a delete of every m_calendar row for the facility, year and month, without a group
    ''' or branch condition. Rows of groups that the current pType does not cover are removed as
    ''' well.
    ''' </summary>
    Private Sub CreateSQL_Delete(ByRef isbdSql As StringBuilder)
        With isbdSql

            .Append(" DELETE from ")
            .Append(" m_calendar  ")
            ' Its key conditions match calendarLoad's query text, with an unpadded month, so it
            ' removes what that query would read.
            .Append(" WHERE Shisetsu_No = '" & Replace(lblShisetsuNo.Text, "'", "''") & "'")
            .Append(" AND   calendar_year = '" & dtpTaishoYM.Value.Year & "' ")
            .Append(" AND   calendar_month = '" & dtpTaishoYM.Value.Month & "' ")
            .Append(" ; ")

        End With

    End Sub

    ''' <summary>
    ''' Ending the edit here writes a checkbox click into wDT straight away instead of waiting for
    ''' the cell to lose focus.
    ''' </summary>
    Private Sub dgvCalendar_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCalendar.CellValueChanged
        '' 変更したら即このイベントで変更が通知されるため、このイベントが呼ばれる時点で必ず変更がコミットされているようにします
        If dgvCalendar.IsCurrentCellDirty Then dgvCalendar.EndEdit()
    End Sub

#Region "全てのコントロールの年月、年月日の変更イベントでNullにならない処理を入れる"

    '年月が変わったときに日付に合わせる
    Private Sub dtpTaishoYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishoYM.ValueChanged
        ' Any chosen date is moved to day 1 of its month, for example 2024/03/15 becomes
        ' 2024/03/01. A second pass through this handler finds day 1 already set and assigns the
        ' same date.
        dtpTaishoYM.Value = CDate(Format(dtpTaishoYM.Value, "yyyy/MM") & "/01")
    End Sub

    '年月のカレンダーが閉じた時に初期表示と比較して違うようなら警告メッセージを表示して更新ボタン無効
    Private Sub dtpTaishoYM_CloseUp(sender As Object, e As EventArgs) Handles dtpTaishoYM.CloseUp
        ' The warning appears only if the closed drop-down left a month different from the one
        ' last loaded; choosing the same month leaves the save button enabled.
        If DISPLAY_YEAR_MONTH <> Format(dtpTaishoYM.Value, "yyyy/MM") Then
            '警告メッセージの表示
            lblWarn.Visible = True
            btnExec.Enabled = False
        End If
    End Sub

    '年月がキー入力で変更された時に警告メッセージを表示して更新ボタン無効
    Private Sub dtpTaishoYM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles dtpTaishoYM.PreviewKeyDown
        Select Case e.KeyCode
            ' Keys 1 to 9, on the main keyboard or the number pad, and the Up and Down arrows
            ' always show the warning and disable saving, even if the month ends up unchanged.
            ' Other keys, including 0, do not.
            Case Keys.D1 To Keys.D9, Keys.NumPad1 To Keys.NumPad9, Keys.Up, Keys.Down
                '警告メッセージの表示
                lblWarn.Visible = True
                btnExec.Enabled = False
        End Select

    End Sub


    '日付コントロール全てにToolTipを表示
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishoYM.ValueChanged
        ' This handler also runs on every change to dtpTaishoYM, next to the handler that moves
        ' the date to day 1.
        Call SetTooltip(sender, ToolTip1)
    End Sub


#End Region
End Class
