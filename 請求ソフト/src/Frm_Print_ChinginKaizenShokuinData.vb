' Exports staff wage-improvement data for one facility and fiscal year to an Excel workbook. On
' load, the form fills the facility fields from the shared ndrShisetsuData row and picks a default
' year; the date picker is then kept at April 1, so its value stands for a fiscal year starting in
' April. The output button validates the form and asks for confirmation. It then loads staff rows
' into a DataSet, using a separate 2022 lookup for 処遇臨時特例実績報告, and fills each row's keiken_nensu.
' ExcelOutput_ChinginKaizen copies a template to a temporary file, writes 60 rows per page sheet
' through Excel automation, deletes unused page sheets and offers a save dialog.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Data
Imports System.Runtime.InteropServices.Marshal

Public Class Frm_Print_ChinginKaizenShokuinData
    ''' <summary>
    ''' Passed to Unprotect and Protect for each page sheet that is written.
    ''' </summary>
    Public cExcelPassword As String = "YOUR_EXCEL_SHEET_PASSWORD"

    Private Sub Frm_Print_ChinginKaizenShokuinData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblBaseHeader.Text = "印刷ダイアログ"
        '施設
        Me.txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        ' The facility kind shown is the result of DSet for code group "020405" and the row's
        ' SHISETSU_SBT value.
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        Dim nendo As Integer = 0
        nendo = Today.Year
        ' January to May belong to the previous fiscal year. For example, May 2024 gives
        ' 2023/04/01 and June 2024 gives 2024/04/01.
        Select Case Today.Month
            Case 1, 2, 3, 4, 5
                nendo = nendo - 1
                dtpTaisyouYMD.Value = nendo & "/04/01"
            Case Else
                dtpTaisyouYMD.Value = nendo & "/04/01"
        End Select

        ' With only one facility there is nothing to search for, so the search button is hidden.
        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' The picker shows only a year, in Japanese era form when the default calendar is 和暦.
        If DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            dtpTaisyouYMD.CustomFormat = "gg y年"
        Else
            dtpTaisyouYMD.CustomFormat = "yyyy年"
        End If
    End Sub

    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click
        Dim targetDt = dtpTaisyouYMD.Value
        ' Snaps the value to April 1 of the chosen year before checking and querying.
        dtpTaisyouYMD.Value = targetDt.Year & "/04/01"
        ' Check_Items returns 1 when no form (様式) is selected; in that case the cursor is restored
        ' and nothing is output.
        Cursor.Current = Cursors.WaitCursor

        '入力チェック
        If Check_Items() = 1 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If (
            MessageBox.Show(
            $"以下の内容で実行します。よろしいですか。{vbNewLine}対象年度：{dtpTaisyouYMD.Text}{vbNewLine}対象様式：" & cmbYoshiki.SelectedItem, "情報",
            MessageBoxButtons.OKCancel, MessageBoxIcon.Information
            ) = DialogResult.Cancel
            ) Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '処遇改善のデータを出力
        Dim ds = New DataSet()

        If "処遇臨時特例実績報告" = cmbYoshiki.SelectedItem Then
            '処遇臨時特例実績報告の場合
            Dim 暦年Str As String

            ' The special report always uses fiscal year 2022, whatever year is selected, and
            ' 暦年Str becomes "2022".
            targetDt = "2022/04/01"
            暦年Str = targetDt.Year.ToString

            Dim dsShisetsuInfo = New DataSet()   '施設情報
            Dim dsShisetsuInfoKihon = New DataSet()   '施設情報　基本テーブル用
            ' Facility info is tried at 2022/02/01, then 03/01, then 04/01. If none of these
            ' months has a row, the earliest facility row within 2022 is used instead.
            If Not マスタ事業所情報.Get_SHISETSU_Info(DateValue("2022/02/01"), ndrShisetsuData("SHISETSU_NO"),
                                  dsShisetsuInfo, dsShisetsuInfoKihon) Then
                If Not マスタ事業所情報.Get_SHISETSU_Info(DateValue("2022/03/01"), ndrShisetsuData("SHISETSU_NO"),
                              dsShisetsuInfo, dsShisetsuInfoKihon) Then
                    If Not マスタ事業所情報.Get_SHISETSU_Info(DateValue("2022/04/01"), ndrShisetsuData("SHISETSU_NO"),
                              dsShisetsuInfo, dsShisetsuInfoKihon) Then
                        ' 2022年度の施設情報が最初の施設情報の場合
                        If Not マスタ事業所情報.Get_SHISETSU_Info_NendonaiSaisho(暦年Str, ndrShisetsuData("SHISETSU_NO"),
                                  dsShisetsuInfo, dsShisetsuInfoKihon) Then
                            'エラー
                            MessageBox.Show("2022年度の施設情報が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If
            End If

            Dim targetFrom As String = ""
            ' SHISETSU_TEKIYOU_START is read as a yyyyMM string. For example, "202203" becomes the
            ' date string "2022/03/01" for the staff query below.
            targetFrom = dsShisetsuInfo.Tables(0).Rows(0).Item("SHISETSU_TEKIYOU_START")

            Dim targetTo As Date = "2022/02/01"

            If マスタ職員情報.Get_SHOKUIN_MASTER_CHINGIN_KAIZEN_TOKUREI(Mid(targetFrom, 1, 4) & "/" & Mid(targetFrom, 5, 2) & "/01", txtShisetsuCd.Text, ds) = 0 Then
                MessageBox.Show("対象年度の職員が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Else
            ' The query result count is the number of staff rows; zero stops the export with a
            ' message.
            If マスタ職員情報.Get_SHOKUIN_MASTER_CHINGIN_KAIZEN(dtpTaisyouYMD.Value, Me.txtShisetsuCd.Text, ds) = 0 Then
                MessageBox.Show("対象年度の職員が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

        End If

        Dim targetYMD = dtpTaisyouYMD.Value
        ' These values are declared once, outside the loop, so whatever GetGenKinzokuYM leaves in
        ' the totals is still present when the next row is processed.
        Dim ndrKinzokuGen As DataRow = Nothing      '全ての対象者の最も古い勤続起算年月があるデータ（様式5やシートのために必要）
        Dim totalGenKinzokuYear As Integer = 0      '勤続起算年（累計）
        Dim totalGenKinzokuMonth As Integer = 0     '勤続起算月（累計）
        Dim keikenYear As Integer = 0
        Dim keikenMonth As Integer = 0
        Dim keiken_nensu As String = ""
        Dim minKininYMD As String = ""
        For index = 0 To ds.Tables(0).Rows.Count - 1
            ' When min_yobi_06 differs from yobi_06, the row reuses the keiken_nensu of the last
            ' row that reached J1 (an empty string if none has yet) and skips its own calculation.
            If ds.Tables(0).Rows(index).Item("min_yobi_06") <> ds.Tables(0).Rows(index).Item("yobi_06") Then
                '所属の施設情報が異なる場合は、前の人と一緒の勤続年数とする
                ds.Tables(0).Rows(index).Item("keiken_nensu") = minKininYMD
                Continue For
            End If
            ' Looks up facility info valid in the row's yobi_06 month. The range is compared as
            ' yyyyMM strings, and an open end is treated as '999812'. If that fails, the target
            ' fiscal year's April is tried.
            Dim strSql11 As New Text.StringBuilder
            strSql11.Append("WHERE SHISETSU_NO  = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
            strSql11.Append("'" & Format(CDate(ds.Tables(0).Rows(index).Item("yobi_06")), "yyyyMM"))
            strSql11.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            If Not ShisetsuInf(strSql11.ToString) Then
                strSql11.Clear()
                strSql11.Append("WHERE SHISETSU_NO  = '" & Me.txtShisetsuCd.Text.Replace("'", "''") & "' AND ")
                strSql11.Append("'" & Format(dtpTaisyouYMD.Value, "yyyyMM"))
                strSql11.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
                If Not ShisetsuInf(strSql11.ToString) Then
                    MsgBox("対象年度の施設情報が存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    ' When both lookups fail, the row keeps whatever keiken_nensu it already had,
                    ' and minKininYMD is not updated.
                    Continue For
                End If
            End If

            Dim datShugyou As Double
            ' A missing shugyokisoku_tsuki becomes 999, so the yobi_19 comparison below only
            ' passes for values of 999 or more.
            If (IsNothing(ndrShisetsuData) OrElse IsDBNull(ndrShisetsuData("shugyokisoku_tsuki")) = True) Then
                datShugyou = 999
            Else
                datShugyou = CDbl(ndrShisetsuData("shugyokisoku_tsuki"))
            End If

            ' A row qualifies in either of two cases: yobi_17 is at least 6 and yobi_18 at least
            ' 5, or yobi_19 reaches datShugyou and yobi_06 is on or after 2023/04/01.
            If (ds.Tables(0).Rows(index).Item("yobi_17") >= 6 AndAlso ds.Tables(0).Rows(index).Item("yobi_18") >= 5) OrElse
                        (ds.Tables(0).Rows(index).Item("yobi_19") >= datShugyou AndAlso ds.Tables(0).Rows(index).Item("yobi_06") >= DateValue("2023/04/01")) Then
                ' A qualifying row is calculated only when yobi_22 is empty or keisan_taisho is
                ' "1"; every other row gets an empty keiken_nensu.
                If (IsDBNull(ds.Tables(0).Rows(index).Item("yobi_22")) OrElse String.IsNullOrEmpty(ds.Tables(0).Rows(index).Item("yobi_22"))) OrElse (ds.Tables(0).Rows(index).Item("keisan_taisho") IsNot Nothing AndAlso Not IsDBNull(ds.Tables(0).Rows(index).Item("keisan_taisho")) AndAlso ds.Tables(0).Rows(index).Item("keisan_taisho") = "1") Then
                    ndrKinzokuGen = ds.Tables(0).Rows(index)
                    Frm_Print_HeikinKinzokunensuu.GetGenKinzokuYM(ndrKinzokuGen, totalGenKinzokuYear, totalGenKinzokuMonth, targetYMD, datShugyou)
                    ' When TryParse fails it leaves 0, so a blank RUISEKIKEIKEN_YEAR or
                    ' RUISEKIKEIKEN_MONTH adds nothing to the total.
                    Integer.TryParse(ndrKinzokuGen.Item("RUISEKIKEIKEN_YEAR").ToString(), keikenYear)
                    Integer.TryParse(ndrKinzokuGen.Item("RUISEKIKEIKEN_MONTH").ToString(), keikenMonth)
                    ' 累計経験を計算する
                    keiken_nensu = Frm_Print_HeikinKinzokunensuu.calc_total_YM(totalGenKinzokuYear + keikenYear, totalGenKinzokuMonth + keikenMonth)
                    ' Jumps past the reset so that the computed keiken_nensu is kept.
                    GoTo J1
                End If
            End If
            keiken_nensu = ""
J1:
            ' Remembered so that following rows with differing min_yobi_06 copy this value.
            minKininYMD = keiken_nensu
            ds.Tables(0).Rows(index).Item("keiken_nensu") = keiken_nensu
        Next

        ExcelOutput_ChinginKaizen(ds.Tables(0), cmbYoshiki.SelectedItem)
        ' Forces collection so that Excel COM wrappers freed in the export are finalized.
        System.GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ExcelOutput_ChinginKaizen(ByVal dt職員情報 As DataTable, strYoshiki As String)
        Dim templatepath As String
        ' The path is resolved against the current directory, one level up in an EXCEL folder.
        templatepath = Path.GetFullPath("..\EXCEL\賃金改善職員データ_テンプレート.xlsx")
        'テンプレートファイルがない場合
        If File.Exists(templatepath) = False Then
            MessageBox.Show("賃金改善職員データテンプレートファイルが見つかりませんでした。" & vbCrLf, "賃金改善職員データの出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim savepath As String
        ' The temporary file name contains the facility code, the target date as yyyyMMdd and a
        ' timestamp. The template itself is never opened directly, and the copy is deleted in
        ' Finally.
        savepath = Path.GetFullPath("..\EXCEL\tmp_賃金改善職員データ_" &
                                txtShisetsuCd.Text & "_" &
                                dtpTaisyouYMD.Value.Year &
                                CType(dtpTaisyouYMD.Value.Month, Integer).ToString("00") &
                                CType(dtpTaisyouYMD.Value.Day, Integer).ToString("00") &
                                "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx")

        File.Copy(templatepath, savepath, True)

        Dim objExcel As Object = Nothing
        Dim objSheets As Object = Nothing
        Dim objBooks As Object = Nothing
        Dim objBook As Object = Nothing
        Dim objSheet As Object = Nothing

        Try

            Try
                ' If the generic ProgID cannot be created, a version-specific one is tried.
                objExcel = CreateObject("Excel.Application")
            Catch
                '2013の場合
                objExcel = CreateObject("Excel.Application.15")
            End Try

            '各ページのCELL
            Dim topCell As Object = Nothing
            Dim bottomCell As Object = Nothing
            Dim topRow As Integer = 1
            Dim topColumn As Integer = 1

            Dim range As Object = Nothing

            Dim pageNo As Integer = 0
            Dim fileCount As Integer = 0
            Dim rowCount_Per1Page As Integer = 1     '1シートあたりの行数
            Dim strPage As String = ""

            Dim MoveFlg As Boolean = False
            Dim currentSheetNum As Integer = 1
            Dim SheetMaxRow = 60  '1シート60行

            ' Number of page sheets, rounded up. For example, 125 rows gives 125 \ 60 = 2,
            ' remainder 5, so 3 pages.
            Dim totalPage = dt職員情報.Rows.Count \ SheetMaxRow
            If dt職員情報.Rows.Count Mod SheetMaxRow > 0 Then
                totalPage += 1
            End If

            Dim DspAray(,) As Object = Nothing

            For page = 0 To totalPage - 1
                ' pageNo is 0 only before the first page is written, so the workbook is opened
                ' once and the first page sheet is selected.
                If pageNo = 0 Then
                    MoveFlg = True
                End If
                'デフォルトシートコピー
                If MoveFlg = True Then

                    ' Sheet names use full-width digits, for example "１ページ目" for page 1.
                    strPage = StrConv(currentSheetNum.ToString, VbStrConv.Wide, 0) & "ページ目"

                    If objExcel IsNot Nothing Then
                        objBooks = objExcel.Workbooks
                        If pageNo = 0 Then
                            objBook = objBooks.Open(savepath)
                        End If
                        objSheets = objBook.Worksheets

                        '保護を解除
                        For Each cs In objBook.Worksheets
                            ' The sheet is unprotected and then protected again with
                            ' UserInterfaceOnly, so automation can write cells while the user
                            ' interface stays locked.
                            If cs.Name = strPage Then
                                cs.Unprotect(cExcelPassword)
                                'シート保護
                                cs.Protect(cExcelPassword, UserInterfaceOnly:=True)
                            End If
                        Next
                    End If
                    objSheet = objSheets(strPage)
                    MoveFlg = False
                End If

                ' Rows on this page are 60, except on the last page, which takes the remainder.
                ' With 125 rows, pages 1 and 2 get 60 each and page 3 gets 5.
                If totalPage = 1 Then
                    rowCount_Per1Page = dt職員情報.Rows.Count  '1シートのみの場合
                ElseIf page = totalPage - 1 Then
                    If dt職員情報.Rows.Count Mod SheetMaxRow > 0 Then
                        rowCount_Per1Page = dt職員情報.Rows.Count Mod SheetMaxRow    '最終シートの場合
                    Else
                        rowCount_Per1Page = SheetMaxRow
                    End If
                Else
                    rowCount_Per1Page = SheetMaxRow     '60行毎
                End If

                '１行単位の配列を作成
                ReDim DspAray(rowCount_Per1Page - 1, dt職員情報.Columns.Count - 1)

                ' Table columns 8 through Count−9 fill array columns from 0; the first eight and
                ' last eight table columns are not written. The source row index is the page
                ' offset (page × 60) plus the row on the page.
                For DtRowCnt = 0 To rowCount_Per1Page - 1
                    For inti = 8 To dt職員情報.Columns.Count - 9
                        DspAray(DtRowCnt, inti - 8) = dt職員情報.AsEnumerable().ElementAtOrDefault(DtRowCnt + (page * SheetMaxRow))(inti).ToString
                    Next
                Next

                topCell = objSheet.Cells(topRow, topColumn)
                ' The block starts at A1 on every page sheet and is written in one Range.Value
                ' assignment.
                bottomCell = objSheet.Cells(topRow + rowCount_Per1Page - 1, topColumn + dt職員情報.Columns.Count - 9)
                range = objSheet.Range(topCell, bottomCell)
                range.Value = DspAray     'シートに名簿の内容表示

                ' Each per-page COM object is released as soon as it has been used, so Excel
                ' references do not build up.
                Call ReleaseComObject(range)
                range = Nothing
                Call ReleaseComObject(topCell)
                topCell = Nothing
                Call ReleaseComObject(bottomCell)
                bottomCell = Nothing

                pageNo = pageNo + rowCount_Per1Page
                'ファイル数計算
                fileCount = fileCount + rowCount_Per1Page
                ' The sheet number advances except after the last page, so currentSheetNum ends
                ' equal to the number of pages used.
                If page <> totalPage - 1 Then
                    currentSheetNum = currentSheetNum + 1
                    MoveFlg = True
                End If
                fileCount = 0
            Next


            '未使用ページの削除処理
            For Each cs In objBook.Worksheets
                ' Page sheets after the last used one, up to "１０ページ目", are deleted. Alerts are
                ' turned off for each deletion so that Excel's confirmation does not block it.
                For i = currentSheetNum + 1 To 10
                    If cs.name = StrConv(i.ToString, VbStrConv.Wide, 0) & "ページ目" Then
                        objBook.Application.DisplayAlerts = False
                        'Excelの上書き保存ダイアログを表示しない
                        cs.Activate()
                        cs.Delete()
                        objBook.Save()      '印刷後の上書き保存
                        objBook.Application.DisplayAlerts = True
                        Exit For
                    End If
                Next
            Next

            '1ページ目をアクティブにする
            objSheets("１ページ目").Activate()

            '印刷後の上書き保存
            objBook.Save()

            ' The suggested file name is the facility code, the target date as yyyyMMdd, and the
            ' selected form name; it opens in the user's Documents folder.
            Dim sfd As SaveFileDialog = New SaveFileDialog()
            'ダイアログボックスのタイトル
            sfd.Title = "名前を付けて保存"
            '初期表示するディレクトリの指定
            sfd.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
            '初期表示するファイル名の指定（オプション項目）
            sfd.FileName = txtShisetsuCd.Text & "_" & dtpTaisyouYMD.Value.Year & dtpTaisyouYMD.Value.Month.ToString("00") & dtpTaisyouYMD.Value.Day.ToString("00") & "_賃金改善職員データ_" & strYoshiki & ".xlsx"
            'ダイアログボックスに表示されるフィルタ
            sfd.Filter = "Excelファイル|*.xlsx"
            sfd.CreatePrompt = False
            sfd.OverwritePrompt = True  '上書き確認は表示する
            sfd.RestoreDirectory = True
            ' The dialog has already confirmed any overwrite, so Excel's own prompt is suppressed
            ' during SaveAs. The workbook is saved only when OK is chosen.
            If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim selfile As String = sfd.FileName
                objExcel.DisplayAlerts = False
                objBook.Saveas(selfile)
                objExcel.DisplayAlerts = True

                MsgBox("賃金改善職員データを出力しました。", MsgBoxStyle.Information, "情報")
                Call LogClass.OutDebugLog(strUser_Id + " " + "【賃金改善職員データExcel出力】", "")
            End If

            ' The book is closed whether the user saved or cancelled, before the temporary copy is
            ' deleted.
            objBook.Close()
            sfd.Dispose()

        Catch ex As Exception

            ' Any automation failure is shown to the user and logged with the user ID.
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
        Finally

            ' Objects are released from sheet to application in turn; only the application call
            ' passes True.
            CallReleaseComObject(objSheet, False)
            CallReleaseComObject(objSheets, False)
            CallReleaseComObject(objBook, False)
            CallReleaseComObject(objBooks, False)
            CallReleaseComObject(objExcel, True)

            ' Deletes the temporary copy in every case; a saved export exists only at the path
            ' chosen in the dialog.
            File.Delete(savepath)

        End Try
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        '終了
        Me.Close()
    End Sub

    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        '検索画面起動
        Dim frmSerch As New Frm_Serch_Shisetsu
        ' The search form's name is recorded in aryFormNm at the incremented intFormCnt.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        frmSerch.ShowDialog(Me)
        frmSerch.Dispose()

        '施設・事業所情報再セット
        '施設
        Me.txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

    End Sub

    ''' <summary>
    ''' 対象年度の施設情報取得
    ''' </summary>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaisyouYMD.ValueChanged
        SetTooltip(sender, ToolTip1)
        ' Assigning the value inside its own change handler raises the event again only if the
        ' date changed. The second pass finds April 1 already set and stops.
        dtpTaisyouYMD.Value = dtpTaisyouYMD.Value.Year & "/04/01"
        If IsNothing(ndrShisetsuData) = True Then
            Exit Sub
        End If
        ' Facility info is reloaded for April of the selected year only for fiscal years from
        ' 2023; a failed lookup only shows a warning.
        If dtpTaisyouYMD.Value >= "2023/04/01" Then
            Dim strSql11 As New Text.StringBuilder
            strSql11.Append("WHERE SHISETSU_NO  = '" & ndrShisetsuData("SHISETSU_NO").ToString.Replace("'", "''") & "' AND ")
            strSql11.Append("'" & Format(dtpTaisyouYMD.Value, "yyyyMM"))
            strSql11.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            If Not ShisetsuInf(strSql11.ToString) Then
                MessageBox.Show("施設情報の取得に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    '入力チェック
    Private Function Check_Items() As Integer
        ' Returns 1 when no form is selected, after moving focus to the form list, and returns 0
        ' otherwise.
        If cmbYoshiki.SelectedIndex = -1 Then
            MessageBox.Show("対象様式を選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmbYoshiki.Focus()
            Return 1
        End If


        Return 0

    End Function
End Class
