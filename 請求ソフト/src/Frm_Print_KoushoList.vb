Imports System.IO
Imports Npgsql
Imports System.Text
Imports System.Runtime.InteropServices

''' <summary>
''' Exports a month's pick-up list for the chosen facility into a copy of an Excel template, driven
''' through late-bound COM automation. Loading the form and closing the facility search both copy
''' the facility code, name and kind text from the shared ndrShisetsuData row into read-only fields,
''' which every later query uses. The export buttons first call getCountJidou to check that matching
''' children exist, then call ExcelOutput_２＿３号. That method copies the template to a temporary file,
''' starts Excel, and runs one query per age group 0 to 5. It fills 31 day sheets, offers a save
''' dialog, and in Finally quits Excel, kills the process it started and deletes the temporary copy.
''' ExcelOutput_１号 follows the same sequence for kind-1 children but writes each cell with a
''' separate call.
''' </summary>
Public Class Frm_Print_KoushoList
    ''' <summary>
    ''' Passed to Unprotect for each worksheet. The templates' sheet protection must accept it.
    ''' </summary>
    Public cExcelPassword As String = "kawa"
    ''' <summary>
    ''' Requires ndrShisetsuData to hold a row before the form opens, because its columns are read
    ''' here without a check. The month picker, age combo, search button and sort option set here
    ''' are what the export and count queries read later.
    ''' </summary>
    Private Sub Frm_Print_KoushoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'フォームタイトル設定
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        '施設・事業所情報
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        ' This display text is matched against literal kind names in btnExcelOutput_Click.
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0)

        '対象期間（初期表示）
        Me.dtpZaisekiYMD.Value = Today()
        ' The era format is applied only at run time, so the designer does not evaluate the global
        ' calendar setting.
        If Not Me.DesignMode Then
            If DefaultCalendarName = "和暦" Then
                ' The format shows era, era year and month with no day, because the picker is held
                ' on day 1 and only the month is used by the queries.
                Me.dtpZaisekiYMD.CustomFormat = "gg y年M月"
            End If
        End If
        ' Only the first character of cmbNenrei's text is used later, as the age key for
        ' getCountJidou. Empty text is treated as all ages.
        CSet(cmbNenrei, "SK0001", "", True, 0, "", False)

        '検索ボタン：非表示
        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' This sets ninntei to "0" in every query method, which orders children by kana name
        ' first. The other option orders by birth date first.
        rdbJidouShimei.Checked = True

        ' The macro-free export is offered only when this flag is set.
        Me.btnExcelOutput2.Visible = flgKoshoMacronashi

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The facility fields are refreshed from the global row rather than from a dialog result, so
    ''' whatever the search dialog leaves in ndrShisetsuData is shown.
    ''' </summary>
    Private Sub btnShisetsuKensaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShisetsuKensaku.Click

        Dim Frm As New Frm_Serch_Shisetsu
        ' The counter is advanced before it is used as the index, so the search dialog's title
        ' goes into the next free slot of aryFormNm. It is not decremented in this handler.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        ' The fields are re-read from ndrShisetsuData after the dialog closes, whichever way it
        ' was closed.
        Frm.ShowDialog(Me)
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' explicitly here.
        Frm.Dispose()

        '施設・事業所情報
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        ' The kind text is rebuilt the same way as on load, so the literal kind names in the
        ' export handler still match after a facility change.
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0)

    End Sub

    ''' <summary>
    ''' Both buttons share this handler. The button name is passed on to choose the macro or
    ''' macro-free template.
    ''' </summary>
    Private Sub btnExcelOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcelOutput.Click, btnExcelOutput2.Click
        ' Both handled controls are Buttons, so the cast succeeds. The button's Name, not its
        ' caption, later selects the .xlsm or .xlsx variant.
        Dim btn As Button = DirectCast(sender, Button)
        ' Every early Exit Sub in this handler resets the cursor first, so the wait cursor does
        ' not stay on after a "no data" message.
        Cursor.Current = Cursors.WaitCursor

        '【Excel出力】
        Dim flg As Boolean = True

        ' The branch is chosen by the kind's display text from the lookup on load, so the literal
        ' names here must match that text.
        Select Case Me.txtShisetsuKb.Text
            Case "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                '★幼稚園があるため、保育所として登録されているか、認定2＆3号がいるか確認
                flg = getCountJidou("2")
                ' The first test shows the message and the second restores the cursor and leaves.
                ' Both test the same flag, so either both run or neither does.
                If flg = False Then
                    MsgBox("降所一覧：対象データがありません。", MsgBoxStyle.Information, "情報")
                End If

                If flg = False Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

            ' Kindergartens skip the pre-count; flg stays True, and the export itself reports when
            ' there are no rows.
            Case "幼稚園"

            ' VB's Or does not short-circuit, so both counts always run and an error in either
            ' shows its own message box. For example, a facility with no kind-2 or kind-3 children
            ' but one kind-1 child still gets flg = True and goes on to the export.
            Case Else
                '★保育所なし幼稚園なしなので、認定２号＆認定３号がいるか確認
                flg = getCountJidou("2") Or getCountJidou("1")
                If flg = False Then
                    MsgBox("降所一覧：対象データがありません。", MsgBoxStyle.Information, "情報")
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
        End Select
        ' flg is True on every path that reaches here.
        If flg Then
            ' The button name passed here is compared with "btnExcelOutput2" inside the export to
            ' switch the template, the temporary file and the dialog filter to .xlsx.
            Call ExcelOutput_２＿３号(btn.Name)
        End If
        ' Reached after the export returns, whether it saved, was cancelled or reported an error.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the kind-1 pick-up list cell by cell into every day sheet. Children start at row 17,
    ''' since _ret is 1 for the first.
    ''' </summary>
    Private Sub ExcelOutput_１号()
        Dim dsDataSet1 As DataSet
        ' The connection is opened only inside the Try block below, so the Finally that closes it
        ' covers every query.
        Dim cnText As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim cmSQL As NpgsqlCommand = New NpgsqlCommand
        Dim ndrReader1 As NpgsqlDataReader
        Dim strSQL As New StringBuilder()
        Dim intJidouCnt As Integer = 0

        '対象期間
        Dim strZaisekiYMD As String = dtpZaisekiYMD.Value.ToString("yyyy/MM/01")
        Dim strNenrei As String = IIf(Mid(cmbNenrei.Text, 1, 1) = "", "ALL", Mid(cmbNenrei.Text, 1, 1))
        ' The facility kind text is captured once, so the kind-1 filter below matches the same
        ' literal names as the button handler.
        Dim _shisetsu_kbn_2 As String = txtShisetsuKb.Text

        '-------------------------------------------------------------------
        'EXCELファイル関連情報の設定
        '-------------------------------------------------------------------
        Dim mystrHoldFilePath As String = Path.GetFullPath("..\EXCEL\降園一覧入力シート（1号）.xlsm") 'テンプレートファイルのフルパスを取得
        'テンプレートファイルの存在チェック
        If File.Exists(mystrHoldFilePath) = False Then
            ' When the template is missing, the method stops before any file is copied or Excel is
            ' started, so there is nothing to clean up.
            MessageBox.Show("降園一覧テンプレートファイルが見つかりませんでした。" & vbCrLf, "降園一覧の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The temporary name combines the facility code, the year and the two-digit month.
        ' File.Copy with overwrite True replaces a copy left by an earlier run for the same
        ' facility and month.
        Dim strExcel_file As String = "..\EXCEL\tmp_降園リスト_" & Me.txtShisetsuCd.Text & "_" & Me.dtpZaisekiYMD.Value.Year.ToString & "_" & Me.dtpZaisekiYMD.Value.Month.ToString("00") & ".xlsm"
        Dim mystrHoldFilePath1 As String = Path.GetFullPath(strExcel_file)                   'ファイルの保存場所を設定
        'テンプレートファイルのコピーを対象ファイルに作成
        File.Copy(mystrHoldFilePath, mystrHoldFilePath1, True)

        '-------------------------------------------------------------------
        'EXCEL.APPLICATIONをCREATEする前のプロセスを確認
        '-------------------------------------------------------------------
        Dim lplimp As New List(Of Integer)
        ' intTargetId stays 0 when no new Excel process appears, and every Kill call is guarded on
        ' that, so Excel processes that already existed are not touched.
        Dim intTargetId As Integer = 0

        'EXCEL.APPLICATIONをCREATEする前のプロセスを確認し、記憶
        Dim p() As Process = Process.GetProcessesByName("Excel")
        ' These are the IDs of Excel processes that existed before this export. Only a process
        ' missing from this list can be chosen as the one to kill.
        For pi As Integer = 0 To p.Length - 1
            lplimp.Add(p(pi).Id)
        Next

        'EXCELアプリケーションを起動する
        Dim rbook As Object
        Dim excel As Object
        Try
            ' If the versioned ProgID also fails, that exception is not caught here and leaves the
            ' method.
            excel = CreateObject("Excel.Application")
        Catch ex As System.Exception
            '64bit版officeの対応
            excel = CreateObject("Excel.Application.15")
        End Try

        Dim strSheet As String = "1"
        'ソート順序によって動的にシートに書き込む行番号を取得
        Dim _ret As Integer = 0
        Dim sheet As Object
        Dim bfB As Object

        'EXCELアプリケーションをCREATEした後のプロセスを確認
        p = System.Diagnostics.Process.GetProcessesByName("Excel")
        ' Any process not in the earlier list is taken as the one started here. If several new
        ' ones appear, the last in the array is kept.
        For pi As Integer = 0 To p.Length - 1
            If lplimp.Contains(p(pi).Id) = False Then
                intTargetId = p(pi).Id
            End If
        Next

        'EXCELオブジェクトの確認
        If Not excel Is Nothing Then

            'EXCELファイルのオープン
            Dim bSheetFindFlg As Boolean = False
            ' The temporary copy is opened, not the template, so the template file is never
            ' modified.
            rbook = excel.Workbooks.Open(mystrHoldFilePath1)
            sheet = rbook.Worksheets

            'シートのチェック
            For Each ws As Object In rbook.Worksheets
                ' The sheet named "1" only proves the template has the expected layout. Data is
                ' later written to sheets chosen by index 1 to 31.
                If ws.Name = strSheet Then
                    bSheetFindFlg = True
                End If
                ' Every sheet is unprotected, because the loop below writes into all 31 of them
                ' and not just sheet "1".
                ws.Unprotect(cExcelPassword)
            Next

            ' Without sheet "1" the workbook is saved and closed and the process killed. The copy
            ' is then deleted and the method returns before any query is run.
            If bSheetFindFlg = False Then
                rbook.Save()
                excel.Quit()
                'リリース
                bfB = Nothing
                rbook = Nothing
                excel = Nothing
                'プロセスを完全に停止する
                If intTargetId <> 0 Then Process.GetProcessById(intTargetId).Kill()
                ' The one-second pause gives the killed process time to release the temporary file
                ' before File.Delete.
                Threading.Thread.Sleep(1000)
                'テンプレートファイルの削除
                File.Delete(mystrHoldFilePath1)
                MessageBox.Show("降園一覧の作成に失敗しました。" & vbCrLf, "降園一覧の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else

                'シートオブジェクトの取得
                bfB = sheet(strSheet)
                Dim ninntei As String
                ' ninntei is a string but is compared through CDbl below, so only "0" and "1" are
                ' expected.
                If rdbJidouShimei.Checked Then
                    ninntei = "0"
                Else
                    ninntei = "1"
                End If

                Try
                    cnText.Open()

                    ' DAY01 to DAY31 are read from row 0 of this result, and a value of "1" marks
                    ' an open day. With no row, every sheet is labelled as having no registered
                    ' calendar.
                    Dim dsCalendarInfo As New DataSet
                    マスタカレンダー.Get_calendar_Info(Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2), txtShisetsuCd.Text, 1, 1, dsCalendarInfo)
                    Dim intCalendarInfoCount As Integer = dsCalendarInfo.Tables(0).Rows.Count

                    'SQL文の組み立て
                    Dim SeinenDateRange() As String
                    Dim i_Seinendate As Integer = 0
                    ' One query runs per age group 0 to 5 in ascending order. Rows are therefore
                    ' grouped by age on the sheets and ordered by the ORDER BY within each group.
                    Do
                        ' The loop counter is converted to a full-width digit, so 3 becomes "３".
                        ' The same string is the key for Get_SeinenDateRange and the value matched
                        ' in the Select below.
                        SeinenDateRange = Get_SeinenDateRange(strZaisekiYMD, StrConv(CStr(i_Seinendate), VbStrConv.Wide, 0))
                        strSQL = New StringBuilder()

                        strSQL.Append("SELECT * ")
                        strSQL.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")

                        strSQL.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")

                        ' Index 0 of the range is used as the lower birth-date bound and index 1
                        ' as the upper. Age 0 has no upper bound and age 5 has no lower bound.
                        Select Case StrConv(CStr(i_Seinendate), VbStrConv.Wide, 0)
                            Case "０"
                                strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & SeinenDateRange(0) & "' ")
                            Case "５"
                                strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & SeinenDateRange(1) & "' ")
                            Case Else
                                strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & SeinenDateRange(0) & "' ")
                                strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & SeinenDateRange(1) & "' ")
                        End Select


                        ' This is the last day of the target month, computed the same way as in
                        ' the 2-3 export.
                        strSQL.Append("AND NYUSHO_DATE <= '" & CDate(strZaisekiYMD).AddDays(0 - (CDate(strZaisekiYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")

                        ' Mid(strZaisekiYMD, 1, 8) keeps "yyyy/MM/", and appending "01" gives the
                        ' first of the target month. A child who left on or after that day is
                        ' still listed.
                        strSQL.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strZaisekiYMD, 1, 8) & "01' ")

                        'Ver1.61 開園日追加
                        strSQL.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")

                        ' For certified centres, only kind-1 children are listed.
                        If _shisetsu_kbn_2 = "幼保連携型認定こども園" Or _shisetsu_kbn_2 = "幼稚園型認定こども園" Or _shisetsu_kbn_2 = "保育所型認定こども園" Or _shisetsu_kbn_2 = "地方裁量型認定こども園" Then
                            strSQL.Append("AND J.NINTEI_KBN IN ('1') ")
                        End If

                        ' These comparisons use "yyyyMM" text. For month 7 the Mid calls yield the
                        ' four-digit year followed by "07", which sorts correctly against values
                        ' of the same width.
                        strSQL.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")

                        strSQL.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                        strSQL.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")

                        strSQL.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")

                        ' With ninntei "0" the order is kana name then birth date; otherwise birth
                        ' date then kana name. NINTEI_KBN comes first in both, so kinds are never
                        ' interleaved.
                        If CDbl(ninntei) = 0 Then
                            strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME,JIDOU_SEINEN_DATE,NINTEISHO_NO")
                        Else
                            strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE,JIDOU_KANA_NAME,NINTEISHO_NO")
                        End If

                        'SQL文の実行
                        cmSQL = New NpgsqlCommand(strSQL.ToString(), cnText)
                        ' Only the facility number is sent as a parameter. The date bounds are
                        ' built into the SQL text.
                        cmSQL.Parameters.AddWithValue("@SHISETSU_NO", Me.txtShisetsuCd.Text)
                        ndrReader1 = cmSQL.ExecuteReader(CommandBehavior.[Default])

                        While ndrReader1.Read()

                            ' The header is written once, to sheet "1", from the first child read.
                            ' Every joined row carries the same facility columns, so any row would
                            ' give the same header.
                            If _ret = 0 Then

                                ' The kind code and its lookup text are written together, in the
                                ' form "code: name".
                                bfB.Cells(4, 3).Value = ndrReader1.Item("shisetsu_sbt").ToString() & ": " & DSet("020405", ndrReader1.Item("SHISETSU_SBT").ToString(), False, 0)
                                If ndrReader1.Item("shisetsu_type").ToString() <> "" Then
                                    bfB.Cells(5, 3).Value = ndrReader1.Item("shisetsu_type").ToString() & ": " & DSet("SK0002", ndrReader1.Item("shisetsu_type").ToString(), False, 0)
                                Else
                                    bfB.Cells(5, 3).Value = ""
                                End If
                                ' The apostrophe keeps the facility number as text in Excel.
                                bfB.Cells(6, 3).Value = "'" & Me.txtShisetsuCd.Text()
                                bfB.Cells(7, 3).Value = ndrReader1.Item("shisetsu_name").ToString()
                                ' The month is written unpadded as year/month/01, so month 7 is
                                ' written as ".../7/01".
                                bfB.Cells(8, 3).Value = dtpZaisekiYMD.Value.Year & "/" & dtpZaisekiYMD.Value.Month & "/01"
                                ' A start and end of "00:00" together mean no time is set, so the
                                ' template cells stay as they are.
                                If Not (ndrReader1.Item("kaishotime_1_mon_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_mon_END").ToString() = "00:00") Then
                                    bfB.Cells(6, 7).Value = ndrReader1.Item("kaishotime_1_mon_START").ToString()
                                    bfB.Cells(6, 8).Value = ndrReader1.Item("kaishotime_1_mon_END").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_1_tue_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_tue_END").ToString() = "00:00") Then
                                    bfB.Cells(6, 9).Value = ndrReader1.Item("kaishotime_1_tue_START").ToString()
                                    bfB.Cells(6, 10).Value = ndrReader1.Item("kaishotime_1_tue_END").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_1_wed_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_wed_END").ToString() = "00:00") Then
                                    bfB.Cells(6, 11).Value = ndrReader1.Item("kaishotime_1_wed_START").ToString()
                                    bfB.Cells(6, 12).Value = ndrReader1.Item("kaishotime_1_wed_END").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_1_thu_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_thu_END").ToString() = "00:00") Then
                                    bfB.Cells(9, 7).Value = ndrReader1.Item("kaishotime_1_thu_START").ToString()
                                    bfB.Cells(9, 8).Value = ndrReader1.Item("kaishotime_1_thu_END").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_1_fri_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_fri_END").ToString() = "00:00") Then
                                    bfB.Cells(9, 9).Value = ndrReader1.Item("kaishotime_1_fri_START").ToString()
                                    bfB.Cells(9, 10).Value = ndrReader1.Item("kaishotime_1_fri_END").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_1_sut_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_sut_END").ToString() = "00:00") Then
                                    bfB.Cells(12, 7).Value = ndrReader1.Item("kaishotime_1_sut_START").ToString()
                                    bfB.Cells(12, 8).Value = ndrReader1.Item("kaishotime_1_sut_END").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_1_sun_START").ToString() = "00:00" And ndrReader1.Item("kaishotime_1_sun_END").ToString() = "00:00") Then
                                    bfB.Cells(12, 9).Value = ndrReader1.Item("kaishotime_1_sun_START").ToString()
                                    bfB.Cells(12, 10).Value = ndrReader1.Item("kaishotime_1_sun_END").ToString()
                                End If
                            End If
                            ' _ret is incremented before the rows are written, so it is the
                            ' child's one-based position across all age groups, and row _ret + 16
                            ' is used on every day sheet.
                            _ret = _ret + 1

                            ' The template needs at least 31 sheets. After this loop bfB points at
                            ' sheet 31, which is harmless because the header branch runs only
                            ' while _ret is 0.
                            For j As Integer = 1 To 31
                                ' Sheets are addressed by position 1 to 31, not by name, so the
                                ' template's sheet order fixes which sheet gets which day.
                                bfB = sheet(j)

                                ' This test gives the same result for every child, and it rewrites
                                ' the open or closed label on each sheet once per child.
                                If dsCalendarInfo.Tables(0).Rows.Count > 0 Then
                                    If dsCalendarInfo.Tables(0).Rows(0)("DAY" & Format(j, "00")).ToString.Trim = "1" Then
                                        bfB.Cells(11, 3).Value = "開園"
                                    Else
                                        bfB.Cells(11, 3).Value = "閉園"
                                    End If
                                Else
                                    bfB.Cells(11, 3).Value = "カレンダーマスタ未登録"
                                End If

                                ' The same child goes to the same row on all 31 sheets. Each cell
                                ' is a separate COM call, so one child costs 31 × 4 cell writes.
                                bfB.Cells(_ret + 16, 2).Value = ndrReader1.Item("NINTEISHO_NO").ToString()    '認定証番号
                                bfB.Cells(_ret + 16, 3).Value = ndrReader1.Item("JIDOU_NAME").ToString()      '児童名
                                ' The age written is the loop counter of the current pass, not a
                                ' value read from the database.
                                bfB.Cells(_ret + 16, 4).Value = i_Seinendate                                  '年齢
                                bfB.Cells(_ret + 16, 5).Value = ndrReader1.Item("NINTEI_KBN").ToString() & "号"       '認定区分
                            Next
                            ' The counter totals children across all six age passes. It decides
                            ' below whether a file is offered at all.
                            intJidouCnt = intJidouCnt + 1
                        End While

                        ' The reader is closed before the next pass because a Npgsql connection
                        ' allows only one open reader, and the next ExecuteReader on cnText would
                        ' otherwise fail.
                        cmSQL.Dispose()
                        ndrReader1.Close()

                        i_Seinendate = i_Seinendate + 1
                    Loop Until i_Seinendate > 5

                    ' With no children, excel is set to Nothing before Exit Sub, so the Finally
                    ' block below skips its Excel cleanup and only releases the database objects.
                    If intJidouCnt = 0 Then
                        rbook.Save()
                        excel.Quit()
                        'リリース
                        bfB = Nothing
                        rbook = Nothing
                        excel = Nothing
                        'プロセスを完全に停止する
                        If intTargetId <> 0 Then Process.GetProcessById(intTargetId).Kill()
                        Threading.Thread.Sleep(1000)
                        'テンプレートファイルの削除
                        File.Delete(mystrHoldFilePath1)

                        MsgBox("降園一覧：対象データがありません。", MsgBoxStyle.Information, "情報")
                        Exit Sub

                    Else
                        ' The temporary copy is saved before the dialog, so the data is on disk
                        ' even if the user cancels.
                        rbook.Save()

                        ' If the dialog is cancelled, nothing is written to the user's folder, and
                        ' Finally still quits Excel and deletes the temporary copy.
                        Dim objFileDialog As New SaveFileDialog()
                        objFileDialog.Title = "名前を付けて保存"
                        ' SpecialFolder.Personal is the user's Documents folder.
                        objFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                        objFileDialog.FileName = Me.txtShisetsuCd.Text & "_" & Me.dtpZaisekiYMD.Value.Year.ToString & "_" & Me.dtpZaisekiYMD.Value.Month.ToString("00") & "_降園一覧.xlsm"
                        objFileDialog.Filter = "Excelファイル|*.xlsm"
                        objFileDialog.CreatePrompt = False      '新しいファイルを作成するかどうかを確認するメッセージボックスを表示する
                        objFileDialog.OverwritePrompt = True    '既存のファイルを上書きしようとしたときに、警告を表示する
                        If objFileDialog.ShowDialog() = DialogResult.OK Then
                            Dim ExcelFileName As String = objFileDialog.FileName
                            ' Excel's own overwrite prompt is turned off because the dialog's
                            ' OverwritePrompt has already asked the user.
                            excel.DisplayAlerts = False
                            rbook.Saveas(ExcelFileName)
                            excel.DisplayAlerts = True
                            MsgBox("降園一覧を出力しました。", MsgBoxStyle.Information, "情報")

                            ' Only a saved export is logged. A cancelled dialog leaves no log
                            ' entry.
                            Call LogClass.OutDebugLog(strUser_Id & " " & "【降園一覧Excel出力】　対象年：" & strZaisekiYMD, "")
                        End If
                        objFileDialog.Dispose()
                    End If

                Catch ex As Exception
                    ' Any failure in the queries or cell writes is reported and logged here, and
                    ' Finally still runs the Excel and file cleanup.
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Finally
                    '解放
                    cmSQL.Dispose()
                    ' ndrReader1 is still Nothing if the failure happened before the first query
                    ' ran.
                    If Not ndrReader1 Is Nothing Then
                        ndrReader1.Close()
                    End If
                    cnText.Close()

                    ' After a successful SaveAs, the workbook refers to the user's file, so
                    ' deleting the temporary path does not remove the saved output.
                    If Not excel Is Nothing Then
                        excel.Quit()
                        ' Only the PID found to be new after CreateObject is killed. The pause
                        ' lets the file be released before deletion.
                        If intTargetId <> 0 Then Process.GetProcessById(intTargetId).Kill()
                        Threading.Thread.Sleep(1000)
                        'テンプレートファイルの削除
                        File.Delete(mystrHoldFilePath1)
                    End If
                End Try
            End If
            'リリース
            bfB = Nothing
            ' The references are cleared after the Try block on the paths that reach it. The early
            ' failure paths above clear them themselves.
            rbook = Nothing
            excel = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Exports the extended-care pick-up list for certified kinds 2 and 3, with one sheet per day.
    ''' Children are grouped by age 0 to 5 and sorted by kana name or birth date.
    ''' </summary>
    Private Sub ExcelOutput_２＿３号(btnName As String)
        Dim dsDataSet1 As DataSet
        Dim cnText As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim cmSQL As NpgsqlCommand = New NpgsqlCommand
        Dim ndrReader1 As NpgsqlDataReader
        Dim strSQL As New StringBuilder()
        Dim intJidouCnt As Integer = 0

        '対象期間
        Dim strZaisekiYMD As String = dtpZaisekiYMD.Value.ToString("yyyy/MM/01")
        ' strNenrei takes the first character of the age combo, or "ALL" when it is empty, in the
        ' same way getCountJidou does.
        Dim strNenrei As String = IIf(Mid(cmbNenrei.Text, 1, 1) = "", "ALL", Mid(cmbNenrei.Text, 1, 1))
        Dim _shisetsu_kbn_2 As String = txtShisetsuKb.Text

        '-------------------------------------------------------------------
        'EXCELファイル関連情報の設定
        '-------------------------------------------------------------------
        Dim strTemplateFile As String = "..\EXCEL\降所一覧入力シート（2・3号）.xlsm" 'テンプレートファイルのフルパスを取得

        ' The template, the temporary copy (856) and the dialog name and filter (1230) all switch
        ' to .xlsx on the same button name. Renaming the designer control changes which variant is
        ' produced.
        If btnName = "btnExcelOutput2" Then
            ' The macro-free template must sit beside the .xlsm one in the EXCEL folder; otherwise
            ' the existence check below stops the export.
            strTemplateFile = "..\EXCEL\降所一覧入力シート（2・3号）.xlsx" 'テンプレートファイルのフルパスを取得
        End If

        ' Path.GetFullPath resolves the relative "..\EXCEL" path against the process's current
        ' directory, which is why the save dialog below restores that directory.
        Dim mystrHoldFilePath As String = Path.GetFullPath(strTemplateFile) 'テンプレートファイルのフルパスを取得

        'テンプレートファイルの存在チェック
        If File.Exists(mystrHoldFilePath) = False Then
            MessageBox.Show("降所一覧テンプレートファイルが見つかりませんでした。" & vbCrLf, "降所一覧の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The temporary extension must match the template, because Excel opens the copy by this
        ' file name.
        Dim strExcel_file As String = "..\EXCEL\tmp_降所リスト_" & Me.txtShisetsuCd.Text & "_" & Me.dtpZaisekiYMD.Value.Year.ToString & "_" & Me.dtpZaisekiYMD.Value.Month.ToString("00") & ".xlsm"
        If btnName = "btnExcelOutput2" Then
            strExcel_file = "..\EXCEL\tmp_降所リスト_" & Me.txtShisetsuCd.Text & "_" & Me.dtpZaisekiYMD.Value.Year.ToString & "_" & Me.dtpZaisekiYMD.Value.Month.ToString("00") & ".xlsx"
        End If

        Dim mystrHoldFilePath1 As String = Path.GetFullPath(strExcel_file)                   'ファイルの保存場所を設定
        'テンプレートファイルのコピーを対象ファイルに作成
        File.Copy(mystrHoldFilePath, mystrHoldFilePath1, True)

        '-------------------------------------------------------------------
        'EXCEL.APPLICATIONをCREATEする前のプロセスを確認
        '-------------------------------------------------------------------
        Dim lplimp As New List(Of Integer)
        ' A value of 0 means no new Excel process was identified, and every Kill below is then
        ' skipped.
        Dim intTargetId As Integer = 0

        'EXCEL.APPLICATIONをCREATEする前のプロセスを確認し、記憶
        Dim p() As Process = Process.GetProcessesByName("Excel")
        For pi As Integer = 0 To p.Length - 1
            lplimp.Add(p(pi).Id)
        Next


        'EXCELアプリケーションを起動する
        Dim excel = Nothing
        Dim rbook = Nothing
        Dim sheet = Nothing
        Dim bfB = Nothing
        Try
            ' The calls on excel, rbook and sheet are late-bound, so the code does not reference a
            ' particular Excel interop version.
            excel = CreateObject("Excel.Application")
        Catch ex As System.Exception
            '64bit版officeの対応
            excel = CreateObject("Excel.Application.15")
        End Try

        'EXCELアプリケーションをCREATEした後のプロセスを確認
        p = System.Diagnostics.Process.GetProcessesByName("Excel")
        For pi As Integer = 0 To p.Length - 1
            If lplimp.Contains(p(pi).Id) = False Then
                ' The last PID not present before CreateObject is taken as the Excel instance
                ' started by this export.
                intTargetId = p(pi).Id
            End If
        Next

        Dim strSheet As String
        'ソート順序によって動的にシートに書き込む行番号を取得
        Dim _ret As Integer

        strSheet = "1"
        _ret = 0

        'EXCELオブジェクトの確認
        If Not excel Is Nothing Then
            'EXCELファイルのオープン
            Dim bSheetFindFlg As Boolean = False
            ' The temporary copy is opened, so the template file stays unchanged.
            rbook = excel.Workbooks.Open(mystrHoldFilePath1)
            sheet = rbook.Worksheets
            'シートのチェック
            For Each ws As Object In rbook.Worksheets
                If ws.Name = strSheet Then
                    bSheetFindFlg = True
                End If
                ' All sheets are unprotected here because every one of the 31 day sheets is
                ' written below.
                ws.Unprotect(cExcelPassword)
            Next

            ' With no sheet named "1", the copy is discarded and the method returns before any
            ' database work.
            If bSheetFindFlg = False Then
                rbook.Save()
                excel.Quit()
                'リリース
                bfB = Nothing
                rbook = Nothing
                excel = Nothing
                'プロセスを完全に停止する
                If intTargetId <> 0 Then Process.GetProcessById(intTargetId).Kill()
                Threading.Thread.Sleep(1000)
                'テンプレートファイルの削除
                File.Delete(mystrHoldFilePath1)
                ' Garbage collection runs after the COM references are cleared, so their wrappers
                ' can be finalised.
                System.GC.Collect()

                MessageBox.Show("降所一覧の作成に失敗しました。" & vbCrLf, "降所一覧の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else


                'シートオブジェクトの取得
                bfB = sheet(strSheet)

                Dim ninntei As String
                If rdbJidouShimei.Checked Then
                    ninntei = "0"
                Else
                    ninntei = "1"
                End If

                Try
                    ' The master lookups below read their own data into datasets. Only the child
                    ' queries in the loop use this connection.
                    cnText.Open()

                    Dim leftUpperCell As Object
                    Dim rightLowerCell As Object
                    ' Column 2 and row 17 are B17, the top-left cell of the block each day sheet
                    ' receives.
                    Dim leftPos As Integer = 2
                    Dim topPos As Integer = 17

                    Dim dsShisetsuInfo As New DataSet
                    Dim dsSMASTER_MASTER As New DataSet
                    Dim dsSMASTER As New DataSet

                    ' Exit Sub here still runs Finally, which quits Excel, kills the process and
                    ' deletes the temporary copy.
                    If マスタ事業所情報.Get_SHISETSU_Info(CDate(strZaisekiYMD), txtShisetsuCd.Text, dsShisetsuInfo, dsSMASTER_MASTER) = False Then Exit Sub
                    ' With no facility row or no master row, the method returns without a message,
                    ' and Finally still removes the temporary copy.
                    If dsShisetsuInfo.Tables(0).Rows.Count <= 0 Then Exit Sub
                    If dsSMASTER_MASTER.Tables(0).Rows.Count <= 0 Then Exit Sub

                    Dim dsCalendarInfo As New DataSet
                    マスタカレンダー.Get_calendar_Info(Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2), txtShisetsuCd.Text, 2, 1, dsCalendarInfo)
                    Dim intCalendarInfoCount As Integer = dsCalendarInfo.Tables(0).Rows.Count
                    ' The trimmed type code decides for 事業所内保育 facilities whether the
                    ' extended-care subquery and its join are added. "11" adds them.
                    Dim shisetsu_types As String = dsShisetsuInfo.Tables(0).Rows(0).Item("SHISETSU_TYPE").ToString.Trim
                    'SQL文の組み立て
                    Dim SeinenDateRange() As String
                    Dim i_Seinendate As Integer = 0

                    ' The array is indexed day (1-31, index 0 unused), child row (0-1000) and
                    ' column (0-10). A 1002nd child raises IndexOutOfRangeException, which the
                    ' Catch below reports, and no file is saved.
                    Dim aryKaisoData(31, 1000, 10) As String
                    ' Slots 1 to 31 hold each day's open or closed text. It is rewritten for every
                    ' child and gives the same result each time.
                    Dim ENCHOU_RIYOU_YMD(31) As String
                    Do
                        ' The full-width digit ("０" to "５") is the key passed to
                        ' Get_SeinenDateRange and the value matched in the Select below.
                        SeinenDateRange = Get_SeinenDateRange(strZaisekiYMD, StrConv(CStr(i_Seinendate), VbStrConv.Wide, 0))
                        strSQL = New StringBuilder()

                        ' YAKAN is read at 1092, where "1" marks a night nursery.
                        strSQL.Append("SELECT * , S.YOBI_01 as YAKAN ")
                        strSQL.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")

                        ' This FROM fragment, the join at 1016 and the filter at 1031 must list
                        ' the same kinds. The alias E exists only when this subquery has been
                        ' added.
                        Select Case _shisetsu_kbn_2
                            Case "保育所", "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                                ' The subquery keeps only this facility's extended-care rows for
                                ' the target month, as "yyyyMM" in taisyo_date.
                                strSQL.Append(" , ( SELECT * FROM t_pre_enchoutime ")
                                strSQL.Append("     WHERE shisetsu_no =  @SHISETSU_NO ")
                                strSQL.Append("     AND   taisyo_date =  '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                                strSQL.Append("   ) AS E ")
                            Case "事業所内保育"
                                If shisetsu_types = "11" Then
                                    strSQL.Append(" , ( SELECT * FROM t_pre_enchoutime ")
                                    strSQL.Append("     WHERE shisetsu_no =  @SHISETSU_NO ")
                                    strSQL.Append("     AND   taisyo_date =  '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                                    strSQL.Append("   ) AS E ")
                                End If
                            Case Else
                        End Select

                        ' The extended-care subquery is placed in the FROM list, so its join
                        ' conditions are added later among the WHERE clauses.
                        strSQL.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")

                        ' Age 0 has only a lower birth-date bound and age 5 only an upper one, so
                        ' children older than the age-5 range are listed under 5.
                        Select Case StrConv(CStr(i_Seinendate), VbStrConv.Wide, 0)
                            Case "０"
                                strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & SeinenDateRange(0) & "' ")
                            Case "５"
                                strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & SeinenDateRange(1) & "' ")
                            Case Else
                                strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & SeinenDateRange(0) & "' ")
                                strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & SeinenDateRange(1) & "' ")
                        End Select


                        ' This is the last day of the target month. From the 1st, AddDays(0) keeps
                        ' the date, AddMonths(1) moves to the next 1st, and AddDays(-1) steps
                        ' back, for example to the 30th of a 30-day month.
                        strSQL.Append("AND NYUSHO_DATE <= '" & CDate(strZaisekiYMD).AddDays(0 - (CDate(strZaisekiYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")

                        ' A child with no leaving date counts as still enrolled. One who left on
                        ' or after the 1st of the month is still listed.
                        strSQL.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strZaisekiYMD, 1, 8) & "01' ")

                        'Ver1.61 開園日追加
                        strSQL.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")

                        Select Case _shisetsu_kbn_2
                            Case "保育所", "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                                ' Joining on both facility and certificate number links each child
                                ' to at most the rows recorded for that child in that month.
                                strSQL.Append("AND J.SHISETSU_NO = E.SHISETSU_NO ")
                                strSQL.Append("AND J.ninteisho_no = E.ninteisho_no ")
                            Case "事業所内保育"
                                If shisetsu_types = "11" Then
                                    strSQL.Append("AND J.SHISETSU_NO = E.SHISETSU_NO ")
                                    strSQL.Append("AND J.ninteisho_no = E.ninteisho_no ")
                                End If
                        End Select

                        If _shisetsu_kbn_2 = "幼保連携型認定こども園" Or _shisetsu_kbn_2 = "幼稚園型認定こども園" Or _shisetsu_kbn_2 = "保育所型認定こども園" Or _shisetsu_kbn_2 = "地方裁量型認定こども園" Then
                            ' A 保育所 gets no kind filter here, so all its children with extended
                            ' care are listed.
                            strSQL.Append("AND J.NINTEI_KBN IN ('2','3') ")
                        End If

                        Select Case _shisetsu_kbn_2
                            Case "保育所", "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                                ' Only children with morning or evening extended-care minutes in
                                ' the month's t_pre_enchoutime row are listed. The other kinds
                                ' fall back to the enchou_riyou_kbn flag on the child record.
                                strSQL.Append("AND (E.enchouriyou_time_asa > 0 OR E.enchouriyou_time_yu > 0 )")
                            Case "事業所内保育"
                                If shisetsu_types = "11" Then
                                    strSQL.Append("AND (E.enchouriyou_time_asa > 0 OR E.enchouriyou_time_yu > 0 )")
                                Else
                                    strSQL.Append("AND (J.enchou_riyou_kbn IN ('1'))")
                                End If

                            Case Else
                                strSQL.Append("AND (J.enchou_riyou_kbn IN ('1'))")
                        End Select

                        ' Mid(…,1,4) & Mid(…,6,2) turns "yyyy/MM/01" into "yyyyMM". The offsets
                        ' assume a four-digit year and one-character separators. Text comparison
                        ' works because both sides have the same fixed width, and a missing end
                        ' becomes '999812'.
                        strSQL.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")

                        ' A missing facility end month is treated as open, using '999812' as the
                        ' upper bound.
                        strSQL.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                        strSQL.Append("AND J.JIDOU_TEKIYOU_START <= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")

                        strSQL.Append("AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') >= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")

                        If CDbl(ninntei) = 0 Then
                            ' The certificate number is qualified with J because the E subquery
                            ' also has a ninteisho_no column, and an unqualified name would be
                            ' ambiguous when E is joined.
                            strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME,JIDOU_SEINEN_DATE,J.NINTEISHO_NO")
                        Else
                            strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE,JIDOU_KANA_NAME,J.NINTEISHO_NO")
                        End If

                        'SQL文の実行
                        cmSQL = New NpgsqlCommand(strSQL.ToString(), cnText)
                        cmSQL.Parameters.AddWithValue("@SHISETSU_NO", Me.txtShisetsuCd.Text)
                        ' Each age pass runs a fresh command. The command and reader are released
                        ' at the end of the pass, before the next query on the same connection.
                        ndrReader1 = cmSQL.ExecuteReader(CommandBehavior.[Default])

                        While ndrReader1.Read()

                            ' The header is written once, from the first row of the first
                            ' non-empty age group. The facility columns are the same on every row
                            ' because S is joined on the facility number.
                            If _ret = 0 Then

                                ' The type code is looked up under SK0003 here, while the kind-1
                                ' export uses SK0002 for the same cell.
                                bfB.Cells(4, 3).Value = ndrReader1.Item("shisetsu_sbt").ToString() & ": " & DSet("020405", ndrReader1.Item("SHISETSU_SBT").ToString(), False, 0)
                                If ndrReader1.Item("shisetsu_type").ToString() <> "" Then
                                    bfB.Cells(5, 3).Value = ndrReader1.Item("shisetsu_type").ToString() & ": " & DSet("SK0003", ndrReader1.Item("shisetsu_type").ToString(), False, 0)
                                Else
                                    bfB.Cells(5, 3).Value = ""
                                End If
                                ' The leading apostrophe makes Excel keep the facility number as
                                ' text, so leading zeros are not dropped.
                                bfB.Cells(6, 3).Value = "'" & Me.txtShisetsuCd.Text()
                                bfB.Cells(7, 3).Value = ndrReader1.Item("shisetsu_name").ToString()
                                bfB.Cells(8, 3).Value = dtpZaisekiYMD.Value.Year & "/" & dtpZaisekiYMD.Value.Month & "/01"

                                ' Codes come in pairs per half-hour step: "02"/"03" is 0.5,
                                ' "04"/"05" is 1.0, up to "08"/"09" at 2.0. "01" and unknown codes
                                ' leave the cell blank.
                                Select Case dsSMASTER_MASTER.Tables(0).Rows(0).Item("ENCHOHOIKU_KSN_YU").ToString()
                                    Case "01"
                                        bfB.Cells(12, 3).Value = ""
                                    Case "02", "03"
                                        bfB.Cells(12, 3).Value = "0.5"
                                    Case "04", "05"
                                        bfB.Cells(12, 3).Value = "1.0"
                                    Case "06", "07"
                                        bfB.Cells(12, 3).Value = "1.5"
                                    Case "08", "09"
                                        bfB.Cells(12, 3).Value = "2.0"
                                    Case Else
                                        bfB.Cells(12, 3).Value = ""
                                End Select

                                ' YAKAN is the alias given to S.YOBI_01 in the SELECT list. "1"
                                ' writes the night-nursery label and anything else the normal
                                ' label.
                                If ndrReader1.Item("YAKAN").ToString() = "1" Then

                                    bfB.Cells(13, 3).Value = "夜間保育所"
                                Else
                                    bfB.Cells(13, 3).Value = "通常"
                                End If

                                ' A start and end of "00:00" together mean no time is set. The
                                ' template cells are then left untouched.
                                If Not (ndrReader1.Item("shorttime_23_weekday_start_hon").ToString() = "00:00" And ndrReader1.Item("shorttime_23_weekday_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(6, 7).Value = ndrReader1.Item("shorttime_23_weekday_start_hon").ToString()
                                    bfB.Cells(6, 8).Value = ndrReader1.Item("shorttime_23_weekday_end_hon").ToString()
                                End If
                                If Not (ndrReader1.Item("shorttime_23_sut_start_hon").ToString() = "00:00" And ndrReader1.Item("shorttime_23_sut_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(6, 9).Value = ndrReader1.Item("shorttime_23_sut_start_hon").ToString()
                                    bfB.Cells(6, 10).Value = ndrReader1.Item("shorttime_23_sut_end_hon").ToString()
                                End If

                                If Not (ndrReader1.Item("shorttime_23_sun_start_hon").ToString() = "00:00" And ndrReader1.Item("shorttime_23_sun_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(6, 11).Value = ndrReader1.Item("shorttime_23_sun_start_hon").ToString()
                                    bfB.Cells(6, 12).Value = ndrReader1.Item("shorttime_23_sun_end_hon").ToString()
                                End If

                                ' Short-time hours use row 6, standard hours row 8 and opening
                                ' hours row 10. Each has weekday, Saturday and Sunday pairs in
                                ' columns 7-8, 9-10 and 11-12.
                                If Not (ndrReader1.Item("stdtime_23_weekday_start_hon").ToString() = "00:00" And ndrReader1.Item("stdtime_23_weekday_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(8, 7).Value = ndrReader1.Item("stdtime_23_weekday_start_hon").ToString()
                                    bfB.Cells(8, 8).Value = ndrReader1.Item("stdtime_23_weekday_end_hon").ToString()
                                End If
                                If Not (ndrReader1.Item("stdtime_23_sut_start_hon").ToString() = "00:00" And ndrReader1.Item("stdtime_23_sut_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(8, 9).Value = ndrReader1.Item("stdtime_23_sut_start_hon").ToString()
                                    bfB.Cells(8, 10).Value = ndrReader1.Item("stdtime_23_sut_end_hon").ToString()
                                End If
                                If Not (ndrReader1.Item("stdtime_23_sun_start_hon").ToString() = "00:00" And ndrReader1.Item("stdtime_23_sun_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(8, 11).Value = ndrReader1.Item("stdtime_23_sun_start_hon").ToString()
                                    bfB.Cells(8, 12).Value = ndrReader1.Item("stdtime_23_sun_end_hon").ToString()
                                End If

                                If Not (ndrReader1.Item("kaishotime_23_weekday_start_hon").ToString() = "00:00" And ndrReader1.Item("kaishotime_23_weekday_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(10, 7).Value = ndrReader1.Item("kaishotime_23_weekday_start_hon").ToString()
                                    bfB.Cells(10, 8).Value = ndrReader1.Item("kaishotime_23_weekday_end_hon").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_23_sut_start_hon").ToString() = "00:00" And ndrReader1.Item("kaishotime_23_sut_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(10, 9).Value = ndrReader1.Item("kaishotime_23_sut_start_hon").ToString()
                                    bfB.Cells(10, 10).Value = ndrReader1.Item("kaishotime_23_sut_end_hon").ToString()
                                End If
                                If Not (ndrReader1.Item("kaishotime_23_sun_start_hon").ToString() = "00:00" And ndrReader1.Item("kaishotime_23_sun_end_hon").ToString() = "00:00") Then
                                    bfB.Cells(10, 11).Value = ndrReader1.Item("kaishotime_23_sun_start_hon").ToString()
                                    bfB.Cells(10, 12).Value = ndrReader1.Item("kaishotime_23_sun_end_hon").ToString()
                                End If
                            End If

                            _ret = _ret + 1
                            ' _ret has already been incremented, so _ret - 1 is this child's
                            ' zero-based row.
                            For j As Integer = 1 To 31


                                ' The calendar result is the same for every child, so this only
                                ' fills ENCHOU_RIYOU_YMD. The sheet cells are written once later.
                                If dsCalendarInfo.Tables(0).Rows.Count > 0 Then
                                    If dsCalendarInfo.Tables(0).Rows(0)("DAY" & Format(j, "00")).ToString.Trim = "1" Then
                                        ENCHOU_RIYOU_YMD(j) = "開所"
                                    Else
                                        ENCHOU_RIYOU_YMD(j) = "閉所"
                                    End If
                                Else
                                    ENCHOU_RIYOU_YMD(j) = "カレンダーマスタ未登録"
                                End If

                                ' Every child is copied into all 31 day slots, so each day sheet
                                ' lists the same children. Only the open or closed text in cell
                                ' (11, 3) differs between sheets.
                                aryKaisoData(j, _ret - 1, 0) = ndrReader1.Item("NINTEISHO_NO").ToString()    '認定証番号
                                aryKaisoData(j, _ret - 1, 1) = ndrReader1.Item("JIDOU_NAME").ToString()      '児童名
                                ' The age is stored as text in the String array, so age 3 becomes
                                ' "3".
                                aryKaisoData(j, _ret - 1, 2) = i_Seinendate                                  '年齢
                                aryKaisoData(j, _ret - 1, 3) = ndrReader1.Item("NINTEI_KBN").ToString() & "号"       '認定区分

                                ' Codes other than "00", "01" and "02" leave the slot as Nothing,
                                ' which is written as a blank cell.
                                Select Case ndrReader1.Item("hoikuhitsuyoryo_kbn").ToString()
                                    Case "00"
                                        aryKaisoData(j, _ret - 1, 4) = ""
                                    Case "01"
                                        aryKaisoData(j, _ret - 1, 4) = "短時間"
                                    Case "02"
                                        aryKaisoData(j, _ret - 1, 4) = "標準時間"
                                End Select

                            Next
                            ' The total across all age passes decides whether the sheets are
                            ' written and the save dialog is shown.
                            intJidouCnt = intJidouCnt + 1
                        End While

                        cmSQL.Dispose()
                        ' The reader is closed before the next age pass, because the connection
                        ' cannot run a new command while a reader is open.
                        ndrReader1.Close()

                        i_Seinendate = i_Seinendate + 1
                    Loop Until i_Seinendate > 5

                    ' With no children, the temporary copy is deleted and nothing is offered for
                    ' saving.
                    If intJidouCnt = 0 Then
                        ' The workbook is saved and excel cleared before Exit Sub, so the Finally
                        ' block skips its Quit, Kill and Delete steps here.
                        rbook.Save()
                        excel.Quit()
                        'リリース
                        bfB = Nothing
                        rbook = Nothing
                        excel = Nothing
                        'プロセスを完全に停止する
                        If intTargetId <> 0 Then Process.GetProcessById(intTargetId).Kill()
                        Threading.Thread.Sleep(1000)
                        'テンプレートファイルの削除
                        File.Delete(mystrHoldFilePath1)
                        System.GC.Collect()

                        MsgBox("降所一覧：対象データがありません。", MsgBoxStyle.Information, "情報")
                        Exit Sub
                    Else
                        ' The buffer origin is reset to B17 before the sheet loop, so every day
                        ' sheet gets the same layout.
                        leftUpperCell = Nothing
                        rightLowerCell = Nothing
                        leftPos = 2
                        topPos = 17


                        'シートの数ループ
                        For i = 1 To 31
                            ' Sheets are taken by index, so the template must contain at least 31
                            ' sheets in day order.
                            bfB = sheet(i)

                            ' The open or closed text for day i is written once per sheet from the
                            ' array filled in the read loop.
                            bfB.Range(bfB.Cells(11, 3), bfB.Cells(11, 3)).Value = ENCHOU_RIYOU_YMD(i)

                            ' Range.Value accepts a two-dimensional array, so day i's slice is
                            ' copied out of the three-dimensional array. The buffer is declared
                            ' inside the loop, so every sheet starts from an empty buffer.
                            Dim aWorkBuffer(1000, 10) As String 'ワークバッファ
                            ' All 1001 rows are copied even past the last child. Empty slots clear
                            ' any template content in that part of the block.
                            For iSeinenCnt = 0 To 1000
                                For iJidouCnt = 0 To 10
                                    aWorkBuffer(iSeinenCnt, iJidouCnt) = aryKaisoData(i, iSeinenCnt, iJidouCnt)
                                Next
                            Next


                            leftUpperCell = bfB.Cells(topPos, leftPos)
                            ' The block runs from (17, 2) to (17 + 1000, 2 + 10), that is
                            ' B17:L1017. Its size must match aWorkBuffer, or Excel fills or
                            ' truncates the range.
                            rightLowerCell = bfB.Cells(topPos + UBound(aWorkBuffer, 1), leftPos + UBound(aWorkBuffer, 2))
                            ' One Range.Value assignment writes the whole 1001 x 11 block in a
                            ' single COM call. Rows past the last child receive empty values, so
                            ' template content in that area is cleared.
                            bfB.Range(leftUpperCell, rightLowerCell).Value = aWorkBuffer
                            leftUpperCell = Nothing
                            rightLowerCell = Nothing
                        Next
                        ' The temporary copy is saved first. SaveAs then writes the user's file
                        ' with alerts off, because the save dialog has already asked about
                        ' overwriting.
                        rbook.Save()

                        '降所結果ファイルの保存
                        Dim objFileDialog As New SaveFileDialog()
                        objFileDialog.Title = "名前を付けて保存"
                        objFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                        ' The suggested name follows the same facility, year and two-digit month
                        ' pattern as the temporary copy.
                        objFileDialog.FileName = Me.txtShisetsuCd.Text & "_" & Me.dtpZaisekiYMD.Value.Year.ToString & "_" & Me.dtpZaisekiYMD.Value.Month.ToString("00") & "_降所一覧.xlsm"
                        objFileDialog.Filter = "Excelファイル|*.xlsm"

                        If btnName = "btnExcelOutput2" Then
                            objFileDialog.FileName = Me.txtShisetsuCd.Text & "_" & Me.dtpZaisekiYMD.Value.Year.ToString & "_" & Me.dtpZaisekiYMD.Value.Month.ToString("00") & "_降所一覧.xlsx"
                            objFileDialog.Filter = "Excelファイル|*.xlsx"
                        End If
                        ' RestoreDirectory puts back the current directory after the dialog, so
                        ' the relative "..\EXCEL" paths resolve the same way on the next export.
                        objFileDialog.RestoreDirectory = True

                        objFileDialog.CreatePrompt = False      '新しいファイルを作成するかどうかを確認するメッセージボックスを表示する
                        objFileDialog.OverwritePrompt = True    '既存のファイルを上書きしようとしたときに、警告を表示する
                        ' Cancelling skips SaveAs and the log entry. The saved temporary copy is
                        ' deleted in Finally.
                        If objFileDialog.ShowDialog() = DialogResult.OK Then
                            Dim ExcelFileName As String = objFileDialog.FileName

                            excel.DisplayAlerts = False
                            rbook.Saveas(ExcelFileName)
                            excel.DisplayAlerts = True
                            MsgBox("降所一覧を出力しました。", MsgBoxStyle.Information, "情報")

                            Call LogClass.OutDebugLog(strUser_Id & " " & "【降所一覧Excel出力】　対象年：" & strZaisekiYMD, "")

                        End If
                        ' After SaveAs the workbook is the user's file, so closing it releases
                        ' that file before Excel is quit in Finally.
                        rbook.Close()
                        objFileDialog.Dispose()

                    End If


                Catch ex As Exception
                    ' A missing master row, a failed query or an overflow of the child array all
                    ' end here, after which Finally quits Excel and deletes the temporary copy.
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Finally
                    ' On the success path cmSQL and the reader were already released inside the
                    ' loop. Calling Dispose and Close again is allowed by both.
                    cmSQL.Dispose()
                    '解放
                    If Not ndrReader1 Is Nothing Then
                        ndrReader1.Close()
                    End If
                    cnText.Close()

                    If Not excel Is Nothing Then
                        excel.Quit()
                        ' Only the PID recorded as new after CreateObject is killed, so Excel
                        ' windows the user already had open are left running.
                        If intTargetId <> 0 Then Process.GetProcessById(intTargetId).Kill()
                        ' The pause gives the killed process time to release the temporary file
                        ' before File.Delete.
                        Threading.Thread.Sleep(1000)
                        'テンプレートファイルの削除
                        File.Delete(mystrHoldFilePath1)
                    End If
                    ' Collecting here lets the Excel COM wrappers dropped in this method be
                    ' finalised.
                    GC.Collect()
                End Try
            End If
            'リリース
            bfB = Nothing
            rbook = Nothing
            excel = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one child of the given certified group is enrolled in the target
    ''' month. It returns False on no rows or on any error, after showing the error.
    ''' </summary>
    Private Function getCountJidou(ByVal ninteiKbn As String) As Boolean
        Dim cnText As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim cmSQL As NpgsqlCommand = New NpgsqlCommand
        Dim ndrReader1 As NpgsqlDataReader
        Dim strSQL As New StringBuilder()

        ' The target month is the picker's month as "yyyy/MM/01", the same form the export methods
        ' use, so both apply the same month bounds.
        Dim strZaisekiYMD As String = dtpZaisekiYMD.Value.ToString("yyyy/MM/01")
        ' If the combo text has no first character, all ages 0 to 5 are checked one by one.
        Dim strNenrei As String = IIf(Mid(cmbNenrei.Text, 1, 1) = "", "ALL", Mid(cmbNenrei.Text, 1, 1))

        Dim ninntei As String

        ' The ORDER BY chosen here does not affect the result, because the function only checks
        ' whether rows exist.
        If rdbJidouShimei.Checked Then
            ninntei = "0"
        Else
            ninntei = "1"
        End If

        Try

            '-------------------------------------------------------------------
            'OPEN処理
            '-------------------------------------------------------------------
            cnText.Open()

            '-------------------------------------------------------------------
            'SQL文の組み立て
            '-------------------------------------------------------------------

            If strNenrei <> "ALL" Then

                Dim sSeinenDateRange() As String
                ' A single age key from the combo gives one query. The same pair of birth-date
                ' bounds is used as in the ALL loop.
                sSeinenDateRange = Get_SeinenDateRange(strZaisekiYMD, strNenrei)

                strSQL.Append("SELECT * ")
                strSQL.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                strSQL.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")

                ' The key is compared with full-width "０" and "５", the form StrConv produces in
                ' the ALL branch. Any other key gets both bounds.
                Select Case strNenrei
                    Case Is = "０"
                        strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & sSeinenDateRange(0) & "' ")
                    Case Is = "５"
                        strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & sSeinenDateRange(1) & "' ")
                    Case Else
                        strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & sSeinenDateRange(0) & "' ")
                        strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & sSeinenDateRange(1) & "' ")
                End Select

                ' Children who entered after the last day of the target month are excluded. For a
                ' 31-day month that is the 31st, and for month 2 of a leap year the 29th.
                strSQL.Append("AND NYUSHO_DATE <= '" & CDate(strZaisekiYMD).AddDays(0 - (CDate(strZaisekiYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")

                strSQL.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strZaisekiYMD, 1, 8) & "01' ")
                ' This check joins only the child and facility tables and has no extended-care
                ' condition. It can pass when the export finds no rows, and the export then shows
                ' its own "no data" message.
                strSQL.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")

                ' "1" selects kind 1; any other value selects kinds 2 and 3.
                If ninteiKbn = "1" Then
                    ' Any ninteiKbn other than "1" selects kinds 2 and 3.
                    strSQL.Append("AND J.NINTEI_KBN IN ('1') ")
                Else
                    strSQL.Append("AND J.NINTEI_KBN IN ('2','3') ")
                End If
                strSQL.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                strSQL.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                ' The month is placed on the left of BETWEEN, so the child's validity start and
                ' end (or '999812') bracket the target "yyyyMM".
                strSQL.Append("AND '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                ' An open-ended child validity period is treated as running to '999812'.
                strSQL.Append("BETWEEN J.JIDOU_TEKIYOU_START AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') ")

                If CDbl(ninntei) = 0 Then
                    strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME,JIDOU_SEINEN_DATE,NINTEISHO_NO")
                Else
                    strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE,JIDOU_KANA_NAME,NINTEISHO_NO")
                End If

                'SQL文の実行
                cmSQL = New NpgsqlCommand(strSQL.ToString(), cnText)
                cmSQL.Parameters.AddWithValue("@SHISETSU_NO", Me.txtShisetsuCd.Text)
                ' Only HasRows is read. No row is consumed.
                ndrReader1 = cmSQL.ExecuteReader(CommandBehavior.[Default])

                'データ件数が１件もない時は処理終了
                If Not ndrReader1.HasRows Then
                    ' Exit Function inside Try still runs Finally, so the reader and connection
                    ' are closed before False is returned.
                    getCountJidou = False
                    Exit Function
                End If

                cmSQL.Dispose()
                ndrReader1.Close()
            Else
                ' The ALL branch tries each age 0 to 5 in turn and succeeds if any of them has at
                ' least one matching child.
                Dim intJidouCnt As Integer = 0
                Dim i_Seinendate As Integer = 0
                Do
                    Dim sSeinenDateRange() As String
                    ' The full-width digit built here is both the key for Get_SeinenDateRange and
                    ' the value tested by the Select below.
                    sSeinenDateRange = Get_SeinenDateRange(strZaisekiYMD, StrConv(CStr(i_Seinendate), VbStrConv.Wide, 0))


                    strSQL = New StringBuilder()

                    strSQL.Append("SELECT * ")
                    strSQL.Append("FROM M_JIDOUJOHO AS J,M_SHISETSUJOHO AS S ")
                    strSQL.Append("WHERE J.SHISETSU_NO = @SHISETSU_NO ")

                    Select Case StrConv(CStr(i_Seinendate), VbStrConv.Wide, 0)
                        Case Is = "０"
                            strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & sSeinenDateRange(0) & "' ")
                        Case Is = "５"
                            strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & sSeinenDateRange(1) & "' ")
                        Case Else
                            strSQL.Append("AND JIDOU_SEINEN_DATE >= '" & sSeinenDateRange(0) & "' ")
                            strSQL.Append("AND JIDOU_SEINEN_DATE <= '" & sSeinenDateRange(1) & "' ")
                    End Select

                    strSQL.Append("AND NYUSHO_DATE <= '" & CDate(strZaisekiYMD).AddDays(0 - (CDate(strZaisekiYMD).Day - 1)).AddMonths(1).AddDays(-1).ToString("yyyy/MM/dd") & "' ")

                    strSQL.Append("AND COALESCE(TAISHO_DATE,'9998/12/31') >= '" & Mid(strZaisekiYMD, 1, 8) & "01' ")
                    strSQL.Append("AND J.SHISETSU_NO = S.SHISETSU_NO ")

                    If ninteiKbn = "1" Then
                        strSQL.Append("AND J.NINTEI_KBN IN ('1') ")
                    Else
                        strSQL.Append("AND J.NINTEI_KBN IN ('2','3') ")
                    End If

                    strSQL.Append("AND S.SHISETSU_TEKIYOU_START <= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                    strSQL.Append("AND COALESCE(S.SHISETSU_TEKIYOU_END,'999812') >= '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                    strSQL.Append("AND '" & Mid(strZaisekiYMD, 1, 4) & Mid(strZaisekiYMD, 6, 2) & "' ")
                    ' An open-ended child validity period counts as running to '999812', the same
                    ' bound the export uses.
                    strSQL.Append("BETWEEN J.JIDOU_TEKIYOU_START AND COALESCE(J.JIDOU_TEKIYOU_END,'999812') ")

                    If CDbl(ninntei) = 0 Then
                        strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_KANA_NAME,JIDOU_SEINEN_DATE,NINTEISHO_NO")
                    Else
                        strSQL.Append("ORDER BY NINTEI_KBN,JIDOU_SEINEN_DATE,JIDOU_KANA_NAME,NINTEISHO_NO")
                    End If

                    'SQL文の実行
                    cmSQL = New NpgsqlCommand(strSQL.ToString(), cnText)
                    cmSQL.Parameters.AddWithValue("@SHISETSU_NO", Me.txtShisetsuCd.Text)
                    ndrReader1 = cmSQL.ExecuteReader(CommandBehavior.[Default])

                    ' This counts age groups that have rows, not children; any value of 1 or more
                    ' means data exists.
                    If ndrReader1.HasRows Then intJidouCnt = intJidouCnt + 1

                    cmSQL.Dispose()
                    ' The reader is closed before the next age's query, because the connection
                    ' cannot run a new command while a reader is open.
                    ndrReader1.Close()

                    i_Seinendate = i_Seinendate + 1
                Loop Until i_Seinendate > 5

                'データ件数が１件もない時は処理終了
                If intJidouCnt < 1 Then
                    ' Zero age groups with rows means no matching child, so False is returned and
                    ' the export handler shows its message.
                    getCountJidou = False
                    Exit Function
                End If

            End If


        Catch ex As Exception

            ' The error is shown here and False is returned. The caller then also shows its "no
            ' data" message.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            getCountJidou = False
            Exit Function
        Finally
            cmSQL.Dispose()

            '解放
            If Not ndrReader1 Is Nothing Then
                ndrReader1.Close()
            End If
            cnText.Close()
        End Try
        ' Reached only when the chosen query or at least one age pass found rows and no exception
        ' was raised.
        Return True
    End Function

    Private Sub dtpZaisekiYMD_ValueChanged(sender As Object, e As EventArgs) Handles dtpZaisekiYMD.ValueChanged
        ' This keeps the picker on the 1st of the month. The reassignment fires ValueChanged once
        ' more, finds day 1 already set and settles.
        Me.dtpZaisekiYMD.Value = DateSerial(Me.dtpZaisekiYMD.Value.Year, Me.dtpZaisekiYMD.Value.Month, 1)
    End Sub

    ''' <summary>
    ''' This second handler for the same event also runs when the other handler moves the picker to
    ''' day 1. It passes the picker and ToolTip1 to SetTooltip on each change.
    ''' </summary>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpZaisekiYMD.ValueChanged
        SetTooltip(sender, ToolTip1)
    End Sub

End Class
