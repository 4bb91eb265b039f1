' Builds the 請求金額内訳 Excel workbook for one facility, billing month and version chosen on this
' dialog. Load and the search button fill the facility fields from the shared ndrShisetsuData row,
' and ComboBoxSet_Hansu fills cmbHansu and the HanNoList field, whose entries the combo change
' handler shows as billing date and type. The Excel button runs ExcelOutput, which calls
' getTaishouData4, getTaishouData, getTaishouData3 and getTaishouData2 in that order and copies
' the template to a temporary file. It then writes the main, parent-fee and city add-on blocks one
' under another from row 5 through late-bound Excel COM calls, and merges runs of equal values
' with mergeCells and setShasen. The queries read the month and selected version straight from the
' controls, and getEnchoSuryou also reads lblSeikyuSbt, so the combo must have been loaded and a
' version selected before export.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports Npgsql

Public Class Frm_Print_SeikyuUchiwake
    ''' <summary>
    ''' Passed ByRef to 請求明細.Get_HAN_NO_SEIKYU_KIHON each time ComboBoxSet_Hansu reloads the version
    ''' list, so it holds whatever that call leaves in it.
    ''' </summary>
    Private maxHanNo As Integer = 0                                                         '版番号群
    ''' <summary>
    ''' Version table filled by Get_HAN_NO_SEIKYU_KIHON: (0, i) is the version shown as combo item
    ''' i, (1, i) the billing date and (2, i) the billing type that getEnchoSuryou later reads back
    ''' through lblSeikyuSbt. Nothing means no versions are loaded, and the combo and button
    ''' handlers test for that before indexing. The second index matches the combo index only while
    ''' no leading blank item is added.
    ''' </summary>
    Private HanNoList(,) As String = Nothing                                                '版番号群

    ''' <summary>
    ''' Shows the facility held in the shared ndrShisetsuData row, defaults the month to one month
    ''' before today and loads the versions for that facility and month; the date assignment raises
    ''' ValueChanged, which snaps the value to the 1st before the version lookup reads it.
    ''' </summary>
    Private Sub Frm_Print_SeikyuUchiwake_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        '施設番号
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        '施設名
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        '施設・事業所種別
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
        '開催年月の初期値
        Me.dtpTaishouYM.Value = DateAdd(DateInterval.Month, -1, Today)

        '平成表示
        If Me.DesignMode = False Then
            ' The era format applies only at run time and only when the shared DefaultCalendarName
            ' setting is 和暦; "gg" prints the era name of the calendar used by the current culture,
            ' so what appears depends on that culture.
            If DefaultCalendarName = "和暦" Then
                Me.dtpTaishouYM.CustomFormat = "gg y年M月"
            End If
        End If

        '請求年月日
        Me.lblSeikyuDate.Text = ""
        '請求種別
        Me.lblSeikyuSbt.Text = ""

        '版数
        Me.HanNoList = Nothing
        ' The picker's Date goes into a String parameter, so it is converted with the current
        ' culture's date format before reaching Get_HAN_NO_SEIKYU_KIHON; False means no blank
        ' first item, which keeps combo indexes aligned with HanNoList.
        ComboBoxSet_Hansu(Me.cmbHansu, Me.txtShisetsuCd.Text, Me.dtpTaishouYM.Value, False)

        '施設・事業所検索ボタン制御 [施設事業所数＝１の時は検索できない]
        If intShisetsuCount = 1 Then
            Me.btnShisetsuKensaku.Visible = False '検索ボタン使用不可
        End If
    End Sub


    '<summary>
    '戻るボタンクリック
    '</summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    '<summary>
    '施設・事業所検索ボタンクリック
    '</summary>
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click

        ' The search form is shown modally and counted in the shared intFormCnt/aryFormNm list;
        ' after it closes the facility fields are read again from ndrShisetsuData, so whatever
        ' facility the dialog stored there is what the rest of this form uses.
        Dim frmShisetuSearch As New Frm_Serch_Shisetsu                          '施設・事業所情報検索フォーム
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        frmShisetuSearch.ShowDialog(CType(Me, IWin32Window))                    '施設・事業所情報検索フォーム(子)表示
        frmShisetuSearch.Dispose()

        '施設番号
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        '施設名
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        '施設・事業所種別
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)

        '請求年月日
        Me.lblSeikyuDate.Text = ""
        '請求種別
        Me.lblSeikyuSbt.Text = ""
        '版数
        Me.HanNoList = Nothing
        ' The version list is emptied instead of reloaded, so after changing facility the user
        ' must press 版数表示; until then the Excel button sees no selected version and stops with its
        ' information message.
        Me.cmbHansu.Items.Clear()
    End Sub

#Region "「Excel出力」ボタン押下処理"
    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click

        ' SelectedItem is an Object and the comparison is late bound, so Nothing compares equal to
        ' "" here; both an emptied combo and the single blank item added when no versions exist
        ' end the export before any query runs.
        If Me.cmbHansu.SelectedItem = "" Then
            MessageBox.Show("対象年月の請求実績が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim strShisetsuNo As String                 '施設NO
        Dim strShisetsuKbn As String                '施設種別区分
        Dim strChangeFormat As String               '書式変更区分

        ' The wait cursor is put back after ExcelOutput returns, whichever of its exits it takes.
        Cursor.Current = Cursors.WaitCursor

        strShisetsuKbn = Me.txtShisetsuKb.Text
        strShisetsuNo = IIf(IsDBNull(ndrShisetsuData.Item("SHISETSU_TYPE")) = True, "", ndrShisetsuData.Item("SHISETSU_TYPE"))

        'Excel書式の、変更区分に応じた値を決定し変数に代入
        If strShisetsuKbn = "保育所" Then
            ' Only the exact type name 保育所 selects the 保育所 format; ExcelOutput then leaves out the
            ' parent-fee block and its net row.
            strChangeFormat = "保育所"
        Else
            strChangeFormat = ""
        End If

        ExcelOutput(strChangeFormat)

        ' Forces a collection after the COM work so runtime callable wrappers still holding Excel
        ' objects can be finalized and the Excel process can end.
        GC.Collect()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs the four data queries, turns each result into a 2-D string array and writes them into a
    ''' temporary copy of the template: main rows from row 5, then the parent-fee row and its net
    ''' row, then the city add-on rows, followed by header cells, merges, print area and a Save As
    ''' dialog. A −1 from any getter ends the export; the getters show or log the error themselves.
    ''' FormatType "" keeps the parent-fee block, any other value drops it.
    ''' </summary>
    Private Sub ExcelOutput(ByVal FormatType As String)

        ' Used only in the debug log written after a successful save.
        Dim 対象年月 As String = CDate(Me.dtpTaishouYM.Value).ToString("yyyy/MM/01")
        Dim taishouData As New DataTable
        Dim taishouData2 As New DataTable
        Dim taishouData3 As New DataTable
        ' Filled by getTaishouData4: taishouKihonData is a 1×8 array of header values,
        ' taishouEnchoData a 3×3 array whose row 0 holds three code prefixes, row 1 their
        ' quantities and row 2 their type labels.
        Dim taishouKihonData(,) As Object = Nothing
        Dim taishouEnchoData(,) As Object = Nothing

        ' getTaishouData4 runs first; besides building the header values it returns −1 when the
        ' masters or the t_seikyum_kihon row are missing. The other getters return −1 after an
        ' error, 0 with a Nothing table when nothing matched, or 1 with a copied table.
        If getTaishouData4(taishouKihonData, taishouEnchoData) < 0 Then
            Exit Sub
        End If
        If getTaishouData(taishouData) < 0 Then
            Exit Sub
        End If
        If getTaishouData3(taishouData3) < 0 Then
            Exit Sub
        End If
        ' getTaishouData2 runs last; its flag decides below whether the extension quantities are
        ' written into its rows.
        Dim Data2Flg As Integer = getTaishouData2(taishouData2)
        If Data2Flg < 0 Then
            Exit Sub
        End If

        '20201119 ID:0119900 市加算の延長数量の設定
        If Data2Flg = 0 Then
            ' With no add-on rows the export stops only when the main query also returned nothing;
            ' when add-on rows exist it continues even with an empty main block.
            If taishouData Is Nothing Then
                MsgBox("請求金額：対象データがありません。", vbOKOnly + vbInformation, "情報")
                Exit Sub
            End If
        ElseIf Data2Flg > 0 Then
            ' For each of the three prefixes, the first add-on row whose 請求コード starts with it gets
            ' 数量 replaced by label, space, quantity: a label L with quantity 3 makes 数量 "L 3".
            ' Later rows sharing the prefix keep their count, and a prefix with no row is skipped.
            For enchoCnt As Integer = 0 To 2
                If taishouData2.Select("SUBSTRING(請求コード, 1, 3) = '" & taishouEnchoData(0, enchoCnt) & "'").Length > 0 Then
                    taishouData2.Select("SUBSTRING(請求コード, 1, 3) = '" & taishouEnchoData(0, enchoCnt) & "'")(0).Item("数量") = taishouEnchoData(2, enchoCnt) & " " & taishouEnchoData(1, enchoCnt)
                End If
            Next
        End If

        '取得データを配列に格納
        Dim ExcelData(,) As Object = Nothing
        Dim ExcelData2(,) As Object = Nothing
        Dim ExcelData3(,) As Object = Nothing

        ' A Nothing table becomes a 1×1 array so UBound returns 0 and the row arithmetic below
        ' stays valid; the Nothing test on the table, not the array, decides whether a block is
        ' written.
        If taishouData Is Nothing Then
            ReDim ExcelData(0, 0)
        Else
            ' Each cell is stored as its ToString text, so DBNull becomes ""; the array keeps the
            ' table's row and column order, which the sheet layout and the merge logic depend on.
            ReDim ExcelData(taishouData.Rows.Count - 1, taishouData.Columns.Count - 1)
            For row As Integer = 0 To taishouData.Rows.Count - 1
                For col As Integer = 0 To taishouData.Columns.Count - 1
                    ExcelData(row, col) = taishouData(row).Item(col).ToString
                Next
            Next
        End If

        If taishouData2 Is Nothing Then
            ReDim ExcelData2(0, 0)
        Else
            ReDim ExcelData2(taishouData2.Rows.Count - 1, taishouData2.Columns.Count - 1)
            For row As Integer = 0 To taishouData2.Rows.Count - 1
                For col As Integer = 0 To taishouData2.Columns.Count - 1
                    ExcelData2(row, col) = taishouData2(row).Item(col).ToString
                Next
            Next
        End If

        ' ExcelData3 gets the parent-fee rows only for the "" format; for 保育所 it is a single empty
        ' element and the parent-fee block is left out of the sheet.
        If FormatType = "" AndAlso taishouData3 IsNot Nothing Then
            ReDim ExcelData3(taishouData3.Rows.Count - 1, taishouData3.Columns.Count - 1)
            For row As Integer = 0 To taishouData3.Rows.Count - 1
                For col As Integer = 0 To taishouData3.Columns.Count - 1
                    ExcelData3(row, col) = taishouData3(row).Item(col).ToString
                Next
            Next
        Else
            ReDim ExcelData3(0, 0)
            ' The later layout code tests taishouData3, so clearing it here also drops the fee
            ' row, its net row and their two rows from the print area.
            taishouData3 = Nothing
        End If


        ' With the timestamp to the second, two exports for the same facility get different
        ' temporary files unless they start within the same second.
        Dim exceloutputName As String = "請求金額内訳_" & Me.txtShisetsuCd.Text & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx"
        ' A relative path, resolved against the process's current directory rather than the
        ' executable's folder.
        Dim sourceFolder As String = System.IO.Path.GetFullPath("..\EXCEL\請求金額内訳_テンプレート.xlsx")
        If Not System.IO.File.Exists(sourceFolder) Then
            MessageBox.Show("請求金額内訳テンプレートファイルが見つかりませんでした。" + vbCrLf, "請求金額内訳の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Dim fileName As String = "tmp_" & exceloutputName
        ' The name already ends in .xlsx and another .xlsx is appended, giving a copy like
        ' tmp_請求金額内訳_<facility>_<timestamp>.xlsx.xlsx in the same EXCEL folder.
        Dim fileFullPath As String = System.IO.Path.GetFullPath("..\EXCEL\" + fileName + ".xlsx")
        ' Excel edits only this copy, overwriting an existing file of the same name; the copy is
        ' deleted in the Finally block below.
        File.Copy(sourceFolder, fileFullPath, True)


        'ExcelBook ファイルの読み込み
        Dim oExcel As Object = Nothing
        Dim oBooks As Object = Nothing
        Dim oBook As Object = Nothing
        Dim oSheets As Object = Nothing
        Dim sheet As Object = Nothing

        '最新バージョンでアプリケーションオブジェクトを生成
        Try
            ' Late binding through the ProgID, so no Excel interop assembly is referenced; if the
            ' version-independent ProgID fails the versioned one is tried, and an exception from
            ' that second attempt is not caught in this method.
            oExcel = CreateObject("Excel.Application")
        Catch
            '旧バージョンでアプリケーションオブジェクトを生成
            oExcel = CreateObject("Excel.Application.15")
        End Try

        If Not oExcel Is Nothing Then
            Dim existFlg As Boolean = False
            Dim confirmSheetName As String = "請求金額内訳"

            ' Each COM object in the chain is kept in its own variable so it can be released one
            ' by one in Finally.
            oBooks = oExcel.Workbooks                       'ブックコレクション取得
            oBook = oBooks.Open(fileFullPath)               'ブック読込
            oSheets = oBook.Worksheets

            'シート名「請求金額内訳」が存在するか調べる
            For Each item In oBook.Worksheets()
                ' Each sheet other than 請求金額内訳 is deleted while more than one sheet remains, with
                ' alerts off so Excel's delete confirmation does not block, and the book is saved
                ' after each; the flag records whether the target sheet was seen at all.
                If item.Name = confirmSheetName Then
                    existFlg = True
                Else
                    oBook.Application.DisplayAlerts = False     'ダイアログを表示しない
                    item.Activate()                             'シートオブジェクトをアクティブにする
                    'ワークシートが複数存在していたら削除（アクティブなシートを削除）
                    If oBook.Worksheets.Count > 1 Then
                        item.Delete()   'シート削除
                    End If
                    oBook.Save()                                '上書き保存
                    oBook.Application.DisplayAlerts = True      'ダイアログを表示する
                End If
            Next

            '存在しなければ終了
            If existFlg = False Then
                ' Without the target sheet the copy is saved and closed before the message is
                ' shown.
                oBook.Save()   'Excel上書き保存
                oBook.Close   'Excelを閉じる
                MessageBox.Show("請求金額内訳の作成に失敗しました。" + vbCrLf, "テンプレートファイルが不正なため、請求金額内訳の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            'シート設定
            sheet = oSheets(confirmSheetName)

            ' Scratch holders shared by every block and passed ByRef to mergeCells and setShasen,
            ' which release them and set them back to Nothing; whatever is still set when an error
            ' interrupts is released in Finally.
            Dim targetRange = Nothing
            Dim targetRangeStart = Nothing
            Dim targetRangeEnd = Nothing
            Try
                ' Rows 1–4 belong to the template header, with header values written into rows 2
                ' and 3 below; data starts in column A of row 5.
                Dim startRow As Integer = 5
                Dim startCol As Integer = 1
                If taishouData IsNot Nothing Then
                    targetRangeStart = sheet.Cells(startRow, startCol)
                    ' The end cell is start plus the array bounds: the main query yields 13
                    ' columns, so ten rows fill A5:M14.
                    targetRangeEnd = sheet.Cells(startRow + UBound(ExcelData), startCol + UBound(ExcelData, 2))

                    targetRange = sheet.Range(targetRangeStart, targetRangeEnd)
                    ' Assigning the whole array in one Value call writes the block in a single COM
                    ' round trip; the holders are released right away so the next block can reuse
                    ' them.
                    targetRange.Value = ExcelData

                    ReleaseComObject(targetRange)
                    targetRange = Nothing
                    ReleaseComObject(targetRangeStart)
                    targetRangeStart = Nothing
                    ReleaseComObject(targetRangeEnd)
                    targetRangeEnd = Nothing

                End If

                Dim startRow2 As Integer = 0
                Dim startCol2 As Integer = 0
                If taishouData3 IsNot Nothing Then
                    ' The fee row goes directly below the main block: with ten main rows UBound is
                    ' 9, so it starts at 9 + 5 + 1 = row 15.
                    startRow2 = UBound(ExcelData) + startRow + 1
                    startCol2 = 1
                    targetRangeStart = sheet.Cells(startRow2, startCol2)
                    ' getTaishouData3 returns at most one row of nine columns, so the fee block is
                    ' a single row from column A to column I.
                    targetRangeEnd = sheet.Cells(startRow2 + UBound(ExcelData3), startCol2 + UBound(ExcelData3, 2))
                    targetRange = sheet.Range(targetRangeStart, targetRangeEnd)
                    targetRange.Value = ExcelData3

                    ReleaseComObject(targetRange)
                    targetRange = Nothing
                    ReleaseComObject(targetRangeStart)
                    targetRangeStart = Nothing
                    ReleaseComObject(targetRangeEnd)
                    targetRangeEnd = Nothing

                    '利用者負担額の真下に「公定価格」
                    sheet.Cells(startRow2 + UBound(ExcelData3) + 1, startCol2).Value = "公定価格"
                    ' The row under the fee row gets 差引公定価格 in B, an emptied C and the net figure
                    ' in D.
                    sheet.Cells(startRow2 + UBound(ExcelData3) + 1, startCol2 + 1).Value = "差引公定価格"
                    sheet.Cells(startRow2 + UBound(ExcelData3) + 1, startCol2 + 2).Value = ""

                    ' Net figure: the last column of the first main row (総合計額, equal on every main
                    ' row) minus the ninth fee column (summed parent-fee 差額); 500000 − 120000 puts
                    ' 380000 in D16 when the fee row is row 15. The strings are converted to
                    ' Integer on assignment.
                    Dim subTotal_add_all As Integer = ExcelData(0, UBound(ExcelData, 2)) - ExcelData3(0, 8)
                    sheet.Cells(startRow2 + UBound(ExcelData3) + 1, startCol2 + 3).Value = subTotal_add_all

                End If

                Dim startRow3 As Integer = 0
                Dim startCol3 As Integer = 1
                ' Add-on block start: after the main rows if present, then past the fee row and
                ' its net row. Ten main rows and a fee row give 5 + 10 + 2 = row 17; with neither
                ' it starts at row 5.
                startRow3 = If(taishouData Is Nothing = True, startRow, startRow + UBound(ExcelData) + 1)
                startRow3 = startRow3 + If(taishouData3 Is Nothing = True, 0, UBound(ExcelData3) + 1 + 1)
                If taishouData2 IsNot Nothing Then
                    targetRangeStart = sheet.Cells(startRow3, startCol3)
                    targetRangeEnd = sheet.Cells(startRow3 + UBound(ExcelData2), startCol3 + UBound(ExcelData2, 2))
                    targetRange = sheet.Range(targetRangeStart, targetRangeEnd)
                    ' Written through Formula rather than Value, so any text beginning with =
                    ' would become a formula; plain values are stored as constants either way.
                    targetRange.Formula = ExcelData2

                    ReleaseComObject(targetRange)
                    targetRange = Nothing
                    ReleaseComObject(targetRangeStart)
                    targetRangeStart = Nothing
                    ReleaseComObject(targetRangeEnd)
                    targetRangeEnd = Nothing

                End If

                '施設事業所名
                sheet.Cells(2, 2).Value = taishouKihonData(0, 0)
                ' Header cells besides the B2 name: E2 month, H2 region, K2 capacity, K3 enrolled
                ' children, M2 add-on rate, M3 summed child count from getTaishouData4, E3 version
                ' number in full-width digits.
                sheet.Cells(2, 5).Value = taishouKihonData(0, 1)
                sheet.Cells(2, 8).Value = taishouKihonData(0, 2)
                sheet.Cells(2, 11).Value = taishouKihonData(0, 3)
                sheet.Cells(3, 11).Value = taishouKihonData(0, 4)
                sheet.Cells(2, 13).Value = taishouKihonData(0, 5)
                sheet.Cells(3, 13).Value = taishouKihonData(0, 6)
                sheet.Cells(3, 5).Value = taishouKihonData(0, 7)

                '**** 罫線の設定 ****
                Dim mergeRow As Integer = 0
                ' Merge state for run-length merging: each key holds the value of the current run
                ' in one tracked data column and each mergeRowBreak the array row where that run
                ' began; a run is merged when a row brings a different value.
                Dim mergeCol As Integer = 0
                Dim mergeKey As String = ""
                Dim mergeKey2 As String = ""
                Dim mergeKey3 As String = ""
                Dim mergeKeyKihon1 As String = ""
                Dim mergeKeyKihon2 As String = ""
                Dim mergeKeyEncho1 As String = ""
                Dim mergeKeyEnchoSyuShubetsu1 As String = ""

                Dim mergeRowBreak As Integer = 0
                Dim mergeRowBreak2 As Integer = 0
                Dim mergeRowBreak3 As Integer = 0
                Dim mergeRowBreak4 As Integer = 0
                Dim mergeRowBreak5 As Integer = 0
                Dim mergeRowBreak6 As Integer = 0
                Dim Line As Integer = 0
                ' Column A is merged over the whole main block and, when the fee block exists,
                ' over its two rows too: ten main rows with fees merge A5:A16.
                If taishouData IsNot Nothing Then
                    mergeRow = If(taishouData3 Is Nothing = True, UBound(ExcelData), UBound(ExcelData) + 2)
                    mergeCol = 0
                    Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow, startCol + mergeCol, startRow + mergeRow, startCol + mergeCol)
                    If taishouData3 IsNot Nothing Then
                        ' Fee row layout: B:C merged for the 利用者負担額 label, a diagonal across the
                        ' blank D:F cells, I:M merged so the fee difference spans the right edge;
                        ' the net row below merges B:C and D:M.
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow2, startCol2 + 1, startRow2, startCol2 + 2)
                        Call setShasen(sheet, targetRangeStart, targetRangeEnd, targetRange, startRow2, startCol2 + 3, startRow2, startCol2 + 5, False)
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow2, startCol2 + 8, startRow2, startCol2 + 12)
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow2 + 1, startCol2 + 1, startRow2 + 1, startCol2 + 2)
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow2 + 1, startCol2 + 3, startRow2 + 1, startCol2 + 12)
                    End If

                    ' Column M holds 総合計額, equal on every row, so it is merged over the main rows
                    ' only.
                    mergeRow = UBound(ExcelData)
                    mergeCol = 12
                    Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow, startCol + mergeCol, startRow + mergeRow, startCol + mergeCol)
                    ' Runs are seeded from the first row so row 0 never closes a run.
                    mergeKeyKihon1 = ExcelData(0, 1).ToString
                    mergeKeyKihon2 = ExcelData(0, 2).ToString
                    mergeKey2 = mergeKeyKihon2
                    mergeKeyEncho1 = ExcelData(0, 3).ToString
                    mergeKey3 = mergeKeyEncho1
                    mergeKeyEnchoSyuShubetsu1 = mergeKeyEncho1
                    ' The loop variable walks array rows despite its name; within each row the six
                    ' tracked columns are checked in order 0 to 5, so resets from an outer column
                    ' take effect on the inner ones in the same row.
                    For col As Integer = 0 To UBound(ExcelData)
                        For type = 0 To 5
                            ' Each type pairs a key column with a sheet column (sheet column =
                            ' startCol + mergeCol): 年齢区分 (data column 1) merges B, 保育必要量 (2)
                            ' merges C, 児童数 (3) merges D, 児童数 again merges J and K, and 保育必要量
                            ' again merges L.
                            Select Case type
                                Case 0
                                    mergeKey = mergeKeyKihon1
                                    mergeRow = mergeRowBreak
                                    mergeCol = 1
                                    Line = mergeCol
                                Case 1
                                    mergeKey = mergeKeyKihon2
                                    mergeRow = mergeRowBreak2
                                    mergeCol = 2
                                    Line = mergeCol
                                Case 2
                                    mergeKey = mergeKeyEncho1
                                    mergeRow = mergeRowBreak4
                                    mergeCol = 3
                                    Line = mergeCol
                                Case 3
                                    mergeKey = mergeKey3
                                    mergeRow = mergeRowBreak5
                                    mergeCol = 9
                                    Line = 3
                                Case 4
                                    mergeKey = mergeKeyEnchoSyuShubetsu1
                                    mergeRow = mergeRowBreak6
                                    mergeCol = 10
                                    Line = 3
                                Case 5
                                    mergeKey = mergeKey2
                                    mergeRow = mergeRowBreak3
                                    mergeCol = 11
                                    Line = 2
                            End Select

                            ' On a change the run from its first row to the previous row is merged
                            ' and a new run starts here. With 年齢区分 乳児, 乳児, 乳児, ３歳児 in rows 0–3,
                            ' row 3 merges B5:B7 and moves the break to 3. A one-row run merges a
                            ' single cell, which changes nothing.
                            If ExcelData(col, Line) <> mergeKey Then
                                Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow + mergeRow, startCol + mergeCol, startRow + col - 1, startCol + mergeCol)
                                ' A new 年齢区分 sets the keys of every narrower column to ＿, so those
                                ' columns also see a change at this row and end their runs even
                                ' when the next group repeats their value.
                                If type = 0 Then
                                    mergeKeyKihon1 = ExcelData(col, Line).ToString
                                    mergeRowBreak = col
                                    mergeKeyKihon2 = "＿"
                                    mergeKey2 = "＿"
                                    mergeKeyEncho1 = "＿"
                                    mergeKey3 = "＿"
                                    mergeKeyEnchoSyuShubetsu1 = "＿"
                                ElseIf type = 1 Then
                                    ' A new 保育必要量 ends the 児童数-based runs (D, J, K) the same way;
                                    ' L keys on the same column as this type and changes by
                                    ' itself.
                                    mergeKeyKihon2 = ExcelData(col, Line)
                                    mergeRowBreak2 = col
                                    mergeKeyEncho1 = "＿"
                                    mergeKey3 = "＿"
                                    mergeKeyEnchoSyuShubetsu1 = "＿"
                                ElseIf type = 2 Then
                                    mergeKeyEncho1 = ExcelData(col, Line)
                                    mergeRowBreak4 = col
                                ElseIf type = 3 Then
                                    mergeKey3 = ExcelData(col, Line)
                                    mergeRowBreak5 = col
                                ElseIf type = 4 Then
                                    mergeKeyEnchoSyuShubetsu1 = ExcelData(col, Line)
                                    mergeRowBreak6 = col
                                ElseIf type = 5 Then
                                    mergeKey2 = ExcelData(col, Line)
                                    mergeRowBreak3 = col
                                End If
                            End If
                        Next
                    Next
                    ' Closes every run still open at the end, merging each from its start row down
                    ' to the last main row in the same sheet columns as the loop: B, C, D, J, K,
                    ' L.
                    For type = 0 To 5
                        Select Case type
                            Case 0
                                mergeRow = mergeRowBreak
                                mergeCol = type + 1
                            Case 1
                                mergeRow = mergeRowBreak2
                                mergeCol = type + 1
                            Case 2
                                mergeRow = mergeRowBreak4
                                mergeCol = type + 1
                            Case 3
                                mergeRow = mergeRowBreak5
                                mergeCol = type + 6
                            Case 4
                                mergeRow = mergeRowBreak6
                                mergeCol = type + 6
                            Case 5
                                mergeRow = mergeRowBreak3
                                mergeCol = type + 6
                        End Select
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow + mergeRow, startCol + mergeCol, startRow + UBound(ExcelData), startCol + mergeCol)
                    Next
                End If

                ' The state is cleared so the add-on block starts its runs from scratch.
                mergeKey = ""
                mergeKey2 = ""
                mergeKey3 = ""
                mergeKeyKihon1 = ""
                mergeKeyKihon2 = ""
                mergeKeyEncho1 = ""
                mergeKeyEnchoSyuShubetsu1 = ""
                mergeRowBreak = 0
                mergeRowBreak2 = 0
                mergeRowBreak3 = 0
                mergeRowBreak4 = 0
                mergeRowBreak5 = 0
                mergeRowBreak6 = 0
                Line = 0

                If taishouData2 IsNot Nothing Then
                    ' Columns A (type 0) and M (type 1 × 12) are merged over the full add-on
                    ' block.
                    For type = 0 To 1
                        mergeCol = type * 12
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow3, startCol3 + mergeCol, startRow3 + UBound(ExcelData2), startCol3 + mergeCol)
                    Next

                    ' Seeds for the add-on block, where data column 1 is the 児童別加算/施設別加算 category
                    ' and column 3 is 数量. The K-column key starts from 数量 for a children's first
                    ' row and from the category otherwise, matching the column type 3 compares.
                    mergeKeyKihon2 = ExcelData2(0, 1).ToString
                    mergeKey2 = mergeKeyKihon2
                    mergeKeyEncho1 = ExcelData2(0, 3).ToString
                    mergeKey3 = mergeKeyEncho1
                    mergeKeyEnchoSyuShubetsu1 = If(ExcelData2(0, 1) = "児童別加算", mergeKeyEncho1, mergeKeyKihon2) ' 児童別加算の行の場合は種別が数量なので手前が通常理と逆
                    For col As Integer = 0 To UBound(ExcelData2)
                        ' Five tracked columns, and mergeRowBreak is reused as the end column of
                        ' the merge, not a row: type 0 compares the category and merges B:C, 1
                        ' compares 数量 into D, 2 handles J, 3 handles K and 4 compares the category
                        ' into L.
                        For type = 0 To 4
                            Select Case type
                                Case 0
                                    mergeKey = mergeKeyKihon2
                                    mergeRow = mergeRowBreak2
                                    mergeCol = 1
                                    mergeRowBreak = mergeCol + 1
                                    Line = mergeCol
                                Case 1
                                    mergeKey = mergeKeyEncho1
                                    mergeRow = mergeRowBreak4
                                    mergeCol = 3
                                    mergeRowBreak = mergeCol
                                    Line = mergeCol
                                Case 2
                                    ' J is merged by 数量 runs for 児童別加算 rows, for a 施設別加算 first
                                    ' row, and for the first 施設別加算 row after children's rows; any
                                    ' other 施設別加算 row instead gets a cleared cell with a diagonal,
                                    ' and Continue For skips the comparison for this type.
                                    If ExcelData2(col, 1) = "児童別加算" Then
                                        mergeKey = mergeKey3
                                        mergeRow = mergeRowBreak5
                                        mergeCol = 9
                                        mergeRowBreak = mergeCol
                                        Line = 3
                                    ElseIf col = 0 AndAlso ExcelData2(col, 1) = "施設別加算" Then
                                        mergeKey = mergeKey3
                                        mergeRow = mergeRowBreak5
                                        mergeCol = 9
                                        mergeRowBreak = mergeCol
                                        Line = 3
                                    ElseIf col <> 0 AndAlso ExcelData2(col - 1, 1) = "児童別加算" _
                                        AndAlso ExcelData2(col, 1) = "施設別加算" Then ' 児童別加算と施設別加算が同時の時=要は３
                                        mergeKey = mergeKey3
                                        mergeRow = mergeRowBreak5
                                        mergeCol = 9
                                        mergeRowBreak = mergeCol
                                        Line = 3
                                    Else
                                        mergeCol = 9
                                        ' mergeRow still holds the value taken from mergeRowBreak4
                                        ' in the type 1 step of this row, so the diagonal range
                                        ' runs in column J between this row and that 数量 run start.
                                        Call setShasen(sheet, targetRangeStart, targetRangeEnd, targetRange, startRow3 + col, startCol3 + mergeCol, startRow3 + mergeRow, startCol3 + mergeCol, True)
                                        Continue For
                                    End If
                                Case 3
                                    ' For children's rows K follows 数量 (column 3); for facility
                                    ' rows it follows the category (column 1), so consecutive
                                    ' facility rows form one K run.
                                    If ExcelData2(col, 1) = "児童別加算" Then
                                        mergeKey = mergeKeyEnchoSyuShubetsu1
                                        mergeRow = mergeRowBreak6
                                        mergeCol = 10
                                        mergeRowBreak = mergeCol
                                        Line = 3
                                    Else
                                        mergeKey = mergeKeyEnchoSyuShubetsu1
                                        mergeRow = mergeRowBreak6
                                        mergeCol = 10
                                        mergeRowBreak = mergeCol
                                        Line = 1
                                    End If
                                Case 4
                                    mergeKey = mergeKey2
                                    mergeRow = mergeRowBreak3
                                    mergeCol = 11
                                    mergeRowBreak = mergeCol
                                    Line = 1
                            End Select

                            If ExcelData2(col, Line) <> mergeKey Then
                                ' Merges from the run's first row to the previous row across
                                ' columns mergeCol to mergeRowBreak; for type 0 that is a block
                                ' two columns wide, B:C.
                                Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow3 + mergeRow, startCol3 + mergeCol, startRow3 + col - 1, startCol3 + mergeRowBreak)
                                If type = 0 Then
                                    mergeKeyKihon2 = ExcelData2(col, Line)
                                    mergeRowBreak2 = col
                                    mergeKeyEncho1 = "＿"
                                    mergeKey3 = "＿"
                                    mergeKeyEnchoSyuShubetsu1 = "＿"
                                ElseIf type = 1 Then
                                    mergeKeyEncho1 = ExcelData2(col, Line)
                                    mergeRowBreak4 = col
                                ElseIf type = 2 Then
                                    ' For a facility row that reaches this comparison, the J run
                                    ' start jumps to the last array row, so the closing pass
                                    ' merges only that single cell.
                                    If ExcelData2(col, 1) = "児童別加算" Then
                                        mergeKey3 = ExcelData2(col, Line)
                                        mergeRowBreak5 = col
                                    Else
                                        mergeRowBreak5 = UBound(ExcelData2)
                                    End If
                                ElseIf type = 3 Then
                                    mergeKeyEnchoSyuShubetsu1 = ExcelData2(col, Line)
                                    mergeRowBreak6 = col
                                ElseIf type = 4 Then
                                    mergeKey2 = ExcelData2(col, Line)
                                    mergeRowBreak3 = col
                                End If
                            End If
                        Next
                    Next
                    ' Closes every open run down to the last add-on row with the same column spans
                    ' as the loop.
                    For type = 0 To 4
                        Select Case type
                            Case 0
                                mergeRow = mergeRowBreak2
                                mergeCol = 1
                                mergeRowBreak = mergeCol + 1
                            Case 1
                                mergeRow = mergeRowBreak4
                                mergeCol = 3
                                mergeRowBreak = mergeCol
                            Case 2
                                mergeRow = mergeRowBreak5
                                mergeCol = 9
                                mergeRowBreak = mergeCol
                            Case 3
                                mergeRow = mergeRowBreak6
                                mergeCol = 10
                                mergeRowBreak = mergeCol
                            Case 4
                                mergeRow = mergeRowBreak3
                                mergeCol = 11
                                mergeRowBreak = mergeCol
                        End Select
                        Call mergeCells(oExcel, sheet, targetRangeStart, targetRangeEnd, targetRange, startRow3 + mergeRow, startCol3 + mergeCol, startRow3 + UBound(ExcelData2), startCol3 + mergeRowBreak)
                    Next
                End If

                Dim pagesetup = sheet.PageSetup
                Dim printEndRow As Integer = 0
                ' Last printed row: the four header rows, the main rows, the add-on rows and two
                ' fee rows. With 10 main rows, 6 add-on rows and fees: 4 + 9 + 1 + 5 + 1 + 2 = 22,
                ' giving A1:M22. Each If adds back the row UBound leaves out, and adds nothing for
                ' a Nothing table, whose placeholder UBound is already 0.
                printEndRow = startRow - 1 + UBound(ExcelData) + If(taishouData IsNot Nothing, 1, 0) + UBound(ExcelData2) + If(taishouData2 IsNot Nothing, 1, 0) + If(taishouData3 Is Nothing, 0, 2)
                pagesetup.PrintArea = "A1:M" & printEndRow
                ' Everything from the row after the print area down to row 501 is cleared,
                ' A23:M501 in the example above, so template leftovers below the data do not show.
                sheet.Range("A" & printEndRow + 1 & ":" & "M" & 501).Clear()   '500行以降にある適当な値をクリア

                'ブックを上書き保存
                oBook.Save()

                Dim fdlg As New SaveFileDialog                                    'ダイアログ設定準備
                fdlg.Title = "名前を付けて保存"                                   'ダイアログタイトル
                fdlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)       'ダイアログ起動フォルダー
                ' Suggested name: facility code, four-digit year and two-digit month, then
                ' _請求金額内訳.xlsx; the dialog opens in the user's Documents folder and asks before
                ' overwriting.
                fdlg.FileName = Me.txtShisetsuCd.Text & "_" & Me.dtpTaishouYM.Value.Year.ToString & Me.dtpTaishouYM.Value.Month.ToString("00") & "_請求金額内訳.xlsx"            'ファイル名
                fdlg.Filter = "Excelファイル|*.xlsx"
                fdlg.RestoreDirectory = True
                fdlg.CreatePrompt = False
                fdlg.OverwritePrompt = True

                'OKボタンがクリックされたら、選択されたファイル名で保存
                If fdlg.ShowDialog() = DialogResult.OK Then
                    'ファイル名(フルパス)を取り出し
                    Dim saveFileName As String = fdlg.FileName

                    '選択されたファイル名でBook保存
                    oExcel.DisplayAlerts = False                        'ダイアログを表示しない
                    ' The dialog has already confirmed any overwrite, so Excel's own prompt is
                    ' suppressed for SaveAs; the temporary copy stays as saved earlier and is
                    ' deleted afterwards.
                    oBook.Saveas(saveFileName)                          '名前を付けて保存
                    oExcel.DisplayAlerts = True                         'ダイアログを表示する
                    MsgBox("請求金額内訳を出力しました。", vbOKOnly + vbInformation, "情報")
                    ' Logged only after a confirmed save; cancelling the dialog writes no log and
                    ' shows no message.
                    Call LogClass.OutDebugLog(strUser_Id & " 【請求金額内訳Excel出力】　対象年：" & 対象年月, "")
                End If

                'リソースの解放
                fdlg.Dispose()

                'Excelブックを閉じる　　※ブックを閉じないとテンプレートが使用中となり削除できない。
                oBook.Close()

            Catch ex As Exception
                ' Errors while writing or saving are shown and logged here; the Finally block
                ' still releases Excel and deletes the temporary copy.
                MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Finally

                ' Released from the innermost objects outward (ranges, sheet, sheets, book, books,
                ' then the application, which alone is passed True); the temporary file is deleted
                ' last.
                CallReleaseComObject(targetRange, False)
                CallReleaseComObject(targetRangeStart, False)
                CallReleaseComObject(targetRangeEnd, False)

                CallReleaseComObject(sheet, False)              '使用しているシートの解放
                CallReleaseComObject(oSheets, False)            '使用しているシート群の解放
                CallReleaseComObject(oBook, False)              'ブックの解放
                CallReleaseComObject(oBooks, False)             'ブック群の解放
                CallReleaseComObject(oExcel, True)              'アプリケーションの解放
                File.Delete(fileFullPath)

            End Try

        End If

    End Sub

#End Region

#Region "版数「列挙」"
    ''' <summary>
    ''' Reloads cmbHansu and HanNoList for one facility and month. If Get_HAN_NO_SEIKYU_KIHON
    ''' reports no versions the combo gets a single blank item, so callers comparing SelectedItem
    ''' with "" see an empty result. Otherwise each version from HanNoList row 0 is added, after a
    ''' blank item when booNull is True. Setting SelectedIndex raises the change handler, which
    ''' fills the date and type labels.
    ''' </summary>
    Private Sub ComboBoxSet_Hansu(ByVal ctlControl As ComboBox, ByVal strShisetsuNo As String, ByVal strTaishouYM As String, ByVal booNull As Boolean)
        Dim Cnt_i As Integer = 0

        ctlControl.Items.Clear()
        HanNoList = Nothing
        If 請求明細.Get_HAN_NO_SEIKYU_KIHON(strTaishouYM,
                                    strShisetsuNo, _
                                    "", _
                                    0, _
                                    maxHanNo, _
                                    HanNoList) = False Then
            ctlControl.Items.Add("")
            ctlControl.SelectedIndex = Cnt_i
            Exit Sub
        End If

        If booNull = True Then
            ctlControl.Items.Add("")
        End If

        ' Versions run along the second dimension of HanNoList, so GetLength(1) is their count.
        For i As Integer = 0 To HanNoList.GetLength(1) - 1
            ctlControl.Items.Add(HanNoList(0, i))
            Cnt_i = Cnt_i + 1
        Next i
        ' If the first item is "0" it is selected, otherwise the last one: items 1, 2, 3 select
        ' index 2 (version 3), items 0, 1, 2 select version 0.
        If ctlControl.Items(0) = "0" Then
            ctlControl.SelectedIndex = 0
        Else
            ctlControl.SelectedIndex = Cnt_i - 1
        End If

    End Sub

    ''' <summary>
    ''' Keeps the picker on the first day of the month, so a pick of the 15th becomes the 1st.
    ''' Setting Value here raises the event once more, but the value no longer changes, so it stops
    ''' there.
    ''' </summary>
    Private Sub dtpTaishouYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        Me.dtpTaishouYM.Value = DateSerial(Me.dtpTaishouYM.Value.Year, Me.dtpTaishouYM.Value.Month, 1)
    End Sub

    ''' <summary>
    ''' コントロールにマウスポインタが入っている間表示する文字列を設定
    ''' </summary>
    ''' <param name="sender">イベント発行元</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged


        'ツールチップの文字列を設定
        SetTooltip(sender, ToolTip1)

    End Sub


#End Region

#Region "「版数表示」ボタン押下処理"
    ''' <summary>
    ''' First shows the date and type for the current selection from the existing HanNoList, then
    ''' reloads the versions for the current facility and month; the reload's SelectedIndex change
    ''' rewrites the labels from the new list, and the message appears when the reload found none.
    ''' </summary>
    Private Sub btnHansuHyoji_Click(sender As Object, e As EventArgs) Handles btnHansuHyoji.Click

        '請求年月日・請求種別の処理
        If IsNothing(HanNoList) = True Then
            Me.lblSeikyuDate.Text = ""
            Me.lblSeikyuSbt.Text = ""
        Else
            If HanNoList(1, Me.cmbHansu.SelectedIndex) = "" Then
                Me.lblSeikyuDate.Text = ""
            Else
                Me.lblSeikyuDate.Text = "請求年月日：" & HanNoList(1, Me.cmbHansu.SelectedIndex)

            End If
            Me.lblSeikyuSbt.Text = HanNoList(2, Me.cmbHansu.SelectedIndex)
        End If

        ComboBoxSet_Hansu(Me.cmbHansu, Me.txtShisetsuCd.Text, Me.dtpTaishouYM.Value, False)

        If Me.cmbHansu.SelectedItem = "" Then
            MessageBox.Show("対象年月の請求データが存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Main block rows: per-child billing codes other than kyuhushubetu '08' (the '08' rows are
    ''' what getTaishouData2 reads), labelled 公定価格, plus facility codes with kyuhusyubetu '09',
    ''' labelled 調整用. The outer GROUP BY folds children sharing age group, 保育必要量, code and amounts
    ''' into one row whose 児童数 is their count. Returns 1 with a copied table, 0 with Nothing for no
    ''' rows, −1 after showing an error.
    ''' </summary>
    Private Function getTaishouData(ByRef taishouData As DataTable) As Integer
        Dim strSQL As String = ""
        Dim retCode As Integer = 0

        strSQL = strSQL & vbCrLf & "SELECT " & _
                    " "
        strSQL = strSQL & vbCrLf & " ""種別"", " & _
                    " "
        ' Maps the inner age code to a label; 調整用 rows carry 0 and the inner else case gives 9, so
        ' both fall through to 施設別加算.
        strSQL = strSQL & vbCrLf & " case ""年齢区分"" when 1 then '乳児' when 2 then '１、２歳児' when 2 then '１、２歳児' when 3 then '３歳児' when 4 then '４歳以上児' when 4 then '４歳以上児' else '施設別加算' END as ""年齢区分"", " & _
                    ""
        strSQL = strSQL & vbCrLf & " ""保育必要量"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " count(""認定証番号"") as ""児童数"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " ""請求コード"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " ""請求コード名称"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " ""単価"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " ""既払額"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " ""差額"", " & _
                    " "
        ' Window sums over the grouped rows. Four 3歳児 children of one need with codes whose 差額 are
        ' 100 and 50 give two rows with 児童数 4; each gets １人当たり差額計 150 and 小計額 600, and 合計額 is
        ' 4×100 + 4×50 = 600, since sum(差額) in a group is 児童数 × 差額. 総合計額 is the same grand total
        ' on every row.
        strSQL = strSQL & vbCrLf & " sum(""差額"") OVER (PARTITION BY tab.""年齢区分"", ""保育必要量"", count(""認定証番号"") ) as ""１人当たり差額計"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " sum(""差額"") OVER (PARTITION BY tab.""年齢区分"", ""保育必要量"", count(""認定証番号"") ) * count(""認定証番号"") as ""小計額"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " sum(sum(""差額"")) OVER (PARTITION BY tab.""年齢区分"", ""保育必要量"") as ""合計額"", " & _
                    " "
        strSQL = strSQL & vbCrLf & " sum(sum(""差額"")) OVER () as ""総合計額"" " & _
                    " "
        strSQL = strSQL & vbCrLf & "FROM (" & _
                    " "
        strSQL = strSQL & vbCrLf & "  (" & _
                    " "
        strSQL = strSQL & vbCrLf & "  SELECT " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '公定価格'::text as ""種別"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   jc.kyuhushubetu as kyuhushubetu," & _
                    " "
        strSQL = strSQL & vbCrLf & "   case jm.class_kbn when '00' then 1 when '01' then 2 when '02' then 2 when '03' then 3 when '04' then 4 when '05' then 4 else 9 END as ""年齢区分""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   jm.hoikuhitsuyoryo_kbn as hoikuhitsuyoryo_kbn," & _
                    " "
        strSQL = strSQL & vbCrLf & "   hhr.""コード略語1"" as ""保育必要量"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   jm.ninteisho_no as ""認定証番号"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   jc.seikyucd as ""請求コード"", " & _
                    " "
        ' For koteisantei_shubetu '03' a code starting 034 gets the fixed name 事務職員配置加算; every
        ' other row uses the master name.
        strSQL = strSQL & vbCrLf & "   case jm.koteisantei_shubetu when '03' then CASE left(jc.seikyucd,3) when '034' then '事務職員配置加算' else FN.""コード名称"" END else FN.""コード名称"" end as ""請求コード名称"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   kingaku as ""単価"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   shikyujisseki as ""既払額"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   sagaku as ""差額""" & _
                    " "
        strSQL = strSQL & vbCrLf & "  FROM " & _
                    " "
        strSQL = strSQL & vbCrLf & "   t_seikyum_j_m jm  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   join t_seikyum_js_code jc on  " & _
                    " "
        strSQL = strSQL & vbCrLf & "     jm.shisetsu_no = jc.shisetsu_no and " & _
                    " "
        strSQL = strSQL & vbCrLf & "     jm.ninteisho_no = jc.ninteisho_no and " & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shikyutaisyo_date = jc.shikyutaisyo_date and " & _
                    " "
        strSQL = strSQL & vbCrLf & "     jm.han_no = jc.han_no " & _
                    " "
        ' Names come from the FNコード master filtered by code kind and joined on the first three
        ' characters of the billing code; as inner joins, codes without a master entry, or
        ' children whose hoikuhitsuyoryo_kbn has none, drop out of the result.
        strSQL = strSQL & vbCrLf & "   join (SELECT ""コード"", ""コード名称"" FROM ""FNコード"" WHERE ""コード種別ID"" = '020417') FN on " & _
                    " "
        strSQL = strSQL & vbCrLf & "     FN.""コード"" = SUBSTR(jc.seikyucd, 1, 3) " & _
                    " "
        strSQL = strSQL & vbCrLf & "   join (SELECT ""コード"", ""コード略語1"" FROM ""FNコード"" WHERE ""コード種別ID"" = '020422') hhr on" & _
                    " "
        strSQL = strSQL & vbCrLf & "     jm.hoikuhitsuyoryo_kbn = hhr.""コード""" & _
                    " "
        strSQL = strSQL & vbCrLf & "  WHERE " & _
                    " "
        strSQL = strSQL & vbCrLf & "  jm.shisetsu_no = @shisetsu_no AND " & _
                    " "
        strSQL = strSQL & vbCrLf & "  jm.shikyutaisyo_date = @taishou_ym AND " & _
                    " "
        strSQL = strSQL & vbCrLf & "  jm.han_no = @han_no AND " & _
                    " "
        strSQL = strSQL & vbCrLf & "  jc.kyuhushubetu <> '08' " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ) union all" & _
                    " "
        strSQL = strSQL & vbCrLf & "  ( " & _
                    " "
        strSQL = strSQL & vbCrLf & "  SELECT  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '調整用'::text as ""種別"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '' as kyuhushubetu, " & _
                    " "
        strSQL = strSQL & vbCrLf & "   0 as ""年齢区分"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '' as hoikuhitsuyoryo_kbn, " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '' as ""保育必要量"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '' as ""認定証番号"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   sc.seikyucd as ""請求コード"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   FN.""コード名称"" as ""請求コード名称"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   kingaku as ""単価"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   shikyujisseki as ""既払額"",  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   sagaku as ""差額"" " & _
                    " "
        strSQL = strSQL & vbCrLf & "  FROM  " & _
                    " "
        strSQL = strSQL & vbCrLf & "   t_seikyum_ss_code sc" & _
                    " "
        strSQL = strSQL & vbCrLf & "   join (SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = '020417') FN on " & _
                    " "
        strSQL = strSQL & vbCrLf & "     FN.""コード"" = SUBSTR(sc.seikyucd, 1, 3) " & _
                    " "
        strSQL = strSQL & vbCrLf & "  WHERE  " & _
                    " "
        strSQL = strSQL & vbCrLf & "  sc.shisetsu_no = @shisetsu_no AND  " & _
                    " "
        strSQL = strSQL & vbCrLf & "  sc.shikyutaisyo_date = @taishou_ym AND  " & _
                    " "
        strSQL = strSQL & vbCrLf & "  sc.han_no = @han_no AND  " & _
                    " "
        strSQL = strSQL & vbCrLf & "  sc.kyuhusyubetu = '09'  " & _
                    " "
        strSQL = strSQL & vbCrLf & "  )" & _
                    " "
        strSQL = strSQL & vbCrLf & "  ) tab" & _
                    " "
        strSQL = strSQL & vbCrLf & "GROUP BY " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""種別"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""年齢区分"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  hoikuhitsuyoryo_kbn," & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""保育必要量"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  kyuhushubetu," & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""請求コード"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""請求コード名称"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""単価"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""既払額"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""差額""" & _
                    " "
        strSQL = strSQL & vbCrLf & "ORDER BY " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""種別"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  tab.""年齢区分"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  hoikuhitsuyoryo_kbn desc, " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""児童数"" desc," & _
                    " "
        ' Within a group rows sort by kyuhushubetu, with codes starting 847 given '99' so they
        ' compare after the others as text, then by code and by largest absolute paid amount.
        strSQL = strSQL & vbCrLf & "  case when SUBSTR(""請求コード"", 1, 3) = '847' then '99' else kyuhushubetu end , " & _
                    " "
        strSQL = strSQL & vbCrLf & "  ""請求コード"", " & _
                    " "
        strSQL = strSQL & vbCrLf & "  abs(""既払額"") desc" & _
                    " "

        Try
            ' NpgsqlDataAdapter.Fill opens the closed connection and closes it again, so no
            ' explicit Open is needed.
            Dim conn = New NpgsqlConnection(DBCONNECTION)
            Dim command = New NpgsqlCommand
            Dim dst As New DataSet
            Dim da = New NpgsqlDataAdapter(strSQL, conn)
            da.SelectCommand.Parameters.AddWithValue("@shisetsu_no", txtShisetsuCd.Text)
            ' yyyyMM is cut from the Date's string form, taking the first four characters and
            ' characters 6–7; this yields yyyyMM only when the culture's short date looks like
            ' yyyy/MM/dd.
            da.SelectCommand.Parameters.AddWithValue("@taishou_ym", Strings.Left(dtpTaishouYM.Value, 4) & Mid(dtpTaishouYM.Value, 6, 2))
            da.SelectCommand.Parameters.AddWithValue("@han_no", CInt(cmbHansu.SelectedItem))
            da.Fill(dst, "請求金額")
            If dst.Tables(0).Rows.Count > 0 Then
                taishouData = dst.Tables(0).Copy()
                retCode = 1
            Else
                taishouData = Nothing
                retCode = 0
            End If

        Catch ex As Exception
            retCode = -1
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

        Return retCode

    End Function

    ''' <summary>
    ''' Parent-fee row: sums of the three fee columns over children of the facility, month and
    ''' version with any positive fee. The nine columns line up with the sheet: labels in A and B,
    ''' four blanks for C to F, and the requested, paid and difference sums in G, H and I;
    ''' ExcelOutput subtracts the last from the main total. No qualifying child means no row and no
    ''' fee block.
    ''' </summary>
    Private Function getTaishouData3(ByRef taishouData As DataTable) As Integer
        Dim strSQL As String = ""
        Dim retCode As Integer = 0

        strSQL = strSQL & vbCrLf & " SELECT " & _
                    " "
        strSQL = strSQL & vbCrLf & "   '公定価格'," & _
                    " "
        strSQL = strSQL & vbCrLf & "   '利用者負担額'," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ''," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ''," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ''," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ''," & _
                    " "
        strSQL = strSQL & vbCrLf & "   sum(m_futan_gaku) as ""利用者負担額（請求額）""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   sum(sumi_futan_gaku) as ""利用者負担額（既払額）""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   sum(sagaku_futan_gaku) as ""利用者負担額（差額））""" & _
                    " "
        strSQL = strSQL & vbCrLf & " FROM " & _
                    " "
        strSQL = strSQL & vbCrLf & "   t_seikyum_j_m jm  " & _
                    " "
        strSQL = strSQL & vbCrLf & " WHERE" & _
                    " "
        strSQL = strSQL & vbCrLf & "    jm.shisetsu_no = @shisetsu_no AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "    jm.shikyutaisyo_date = @taishou_ym AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "    jm.han_no = @han_no AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "    (jm.m_futan_gaku > 0 or jm.sumi_futan_gaku > 0 or jm.sagaku_futan_gaku > 0)" & _
                    " "
        strSQL = strSQL & vbCrLf & " GROUP BY" & _
                    " "
        strSQL = strSQL & vbCrLf & "   jm.shisetsu_no," & _
                    " "
        strSQL = strSQL & vbCrLf & "   jm.shikyutaisyo_date," & _
                    " "
        strSQL = strSQL & vbCrLf & "   jm.han_no" & _
                    " "

        Try
            Dim conn = New NpgsqlConnection(DBCONNECTION)
            Dim command = New NpgsqlCommand
            Dim dst As New DataSet
            Dim da = New NpgsqlDataAdapter(strSQL, conn)
            da.SelectCommand.Parameters.AddWithValue("@shisetsu_no", txtShisetsuCd.Text)
            da.SelectCommand.Parameters.AddWithValue("@taishou_ym", Strings.Left(dtpTaishouYM.Value, 4) & Mid(dtpTaishouYM.Value, 6, 2))
            da.SelectCommand.Parameters.AddWithValue("@han_no", CInt(cmbHansu.SelectedItem))
            da.Fill(dst, "利用者負担額")
            If dst.Tables(0).Rows.Count > 0 Then
                taishouData = dst.Tables(0).Copy()
                retCode = 1
            Else
                taishouData = Nothing
                retCode = 0
            End If

        Catch ex As Exception
            retCode = -1
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

        Return retCode

    End Function

    ''' <summary>
    ''' City add-on rows in the 13-column layout of the main block: per-child codes with
    ''' kyuhushubetu '08', counted per code and amount (児童別加算), then facility codes with
    ''' kyuhusyubetu '08' and a nonzero amount or paid value (施設別加算). The second column is the
    ''' category the merge logic keys on, the fourth the quantity. Return codes match
    ''' getTaishouData.
    ''' </summary>
    Private Function getTaishouData2(ByRef taishouData As DataTable) As Integer
        Dim strSQL As String = ""
        Dim retCode As Integer = 0

        strSQL = strSQL & vbCrLf & " SELECT" & _
                    " "
        strSQL = strSQL & vbCrLf & "   '市加算額'," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""○○別加算""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ''," & _
                    " "
        ' Concatenating '' makes 数量 text in both branches, so the table column is a string and
        ' ExcelOutput can write the extension label into it.
        strSQL = strSQL & vbCrLf & "   ""数量"" || '' as ""数量""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""請求コード""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""コード名称""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""単価""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""既払額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""差額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""１人当たり差額計""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""小計額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""合計額""," & _
                    " "
        ' The grand total weights 差額 by 数量 only for children's rows, where ソート用 is their count of
        ' at least 1; facility rows have 0 or −1 and count once. A child code with 差額 200 for 5
        ' children and a facility row of 3000 give 1000 + 3000 = 4000.
        strSQL = strSQL & vbCrLf & "   SUM(""差額"" * case when ""ソート用"" <= 0 then 1 else ""数量"" end) OVER () as ""総合計額""" & _
                    " "
        strSQL = strSQL & vbCrLf & " FROM(" & _
                    " "
        strSQL = strSQL & vbCrLf & "   (" & _
                    " "
        strSQL = strSQL & vbCrLf & "     SELECT" & _
                    " "
        strSQL = strSQL & vbCrLf & "       '児童別加算' as ""○○別加算""," & _
                    " "
        ' ソート用 equals the child count here, so the final ORDER BY ソート用 desc lists children's codes
        ' first, most children first, then facility rows at 0 and the 産休等代替 rows at −1.
        strSQL = strSQL & vbCrLf & "       count(jm.ninteisho_no) as ""ソート用""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       count(jm.ninteisho_no) as ""数量""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.seikyucd as ""請求コード""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       FN.""コード名称""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       kingaku as ""単価""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       shikyujisseki as ""既払額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sagaku as ""差額""," & _
                    " "
        ' Per-child and subtotal figures are summed across codes with the same child count, as in
        ' getTaishouData; 合計額 is the total over all children's codes.
        strSQL = strSQL & vbCrLf & "       sum(sagaku) OVER (PARTITION BY count(jm.ninteisho_no) ) as ""１人当たり差額計""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sum(sagaku) OVER (PARTITION BY count(jm.ninteisho_no) ) * count(jm.ninteisho_no) as ""小計額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sum(sum(sagaku)) OVER () as ""合計額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       0 as ""総合計額""" & _
                    " "
        strSQL = strSQL & vbCrLf & "     FROM" & _
                    " "
        strSQL = strSQL & vbCrLf & "       t_seikyum_j_m jm " & _
                    " "
        strSQL = strSQL & vbCrLf & "       join t_seikyum_js_code jc on " & _
                    " "
        strSQL = strSQL & vbCrLf & "         jm.shisetsu_no = jc.shisetsu_no and" & _
                    " "
        strSQL = strSQL & vbCrLf & "         jm.ninteisho_no = jc.ninteisho_no and" & _
                    " "
        strSQL = strSQL & vbCrLf & "           jm.shikyutaisyo_date = jc.shikyutaisyo_date and" & _
                    " "
        strSQL = strSQL & vbCrLf & "         jm.han_no = jc.han_no" & _
                    " "
        strSQL = strSQL & vbCrLf & "       join (SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = '020417') FN on" & _
                    " "
        strSQL = strSQL & vbCrLf & "         FN.""コード"" = SUBSTR(jc.seikyucd, 1, 3)" & _
                    " "
        strSQL = strSQL & vbCrLf & "     WHERE" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shisetsu_no = @shisetsu_no AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shikyutaisyo_date = @taishou_ym AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.han_no = @han_no AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.kyuhushubetu = '08'" & _
                    " "
        strSQL = strSQL & vbCrLf & "     GROUP BY" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shisetsu_no, " & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shikyutaisyo_date," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.han_no," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.kyuhushubetu," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.seikyucd," & _
                    " "
        strSQL = strSQL & vbCrLf & "       FN.""コード名称""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.kingaku," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.shikyujisseki," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jc.sagaku" & _
                    " "
        strSQL = strSQL & vbCrLf & "   ) --'TblJidou" & _
                    " "
        strSQL = strSQL & vbCrLf & "   UNION ALL" & _
                    " "
        strSQL = strSQL & vbCrLf & "   (" & _
                    " "
        strSQL = strSQL & vbCrLf & "     SELECT" & _
                    " "
        strSQL = strSQL & vbCrLf & "       '施設別加算' as ""○○別加算""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       CASE WHEN FN.""コード名称"" LIKE '産休等代替%' THEN -1 ELSE 0 END as ""ソート用""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.suryou as ""数量""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.seikyucd as ""請求コード""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       FN.""コード名称""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       TANKA as ""単価""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       shikyujisseki as ""既払額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sagaku as ""差額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       0 as ""１人当たり差額計""," & _
                    " "
        ' Facility rows carry the sum of all facility 差額 as both 小計額 and 合計額, and 0 per child.
        strSQL = strSQL & vbCrLf & "       sum(sagaku) OVER () as ""小計額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sum(sagaku) OVER () as ""合計額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       0 as ""総合計額""" & _
                    " "
        strSQL = strSQL & vbCrLf & "     FROM" & _
                    " "
        strSQL = strSQL & vbCrLf & "       t_seikyum_j_m jm " & _
                    " "
        ' Each child row of t_seikyum_j_m for the facility joins every facility code row, and the
        ' GROUP BY folds those repeats back into one row per code and amount.
        strSQL = strSQL & vbCrLf & "       join t_seikyum_ss_code sc on " & _
                    " "
        strSQL = strSQL & vbCrLf & "         jm.shisetsu_no = sc.shisetsu_no and" & _
                    " "
        strSQL = strSQL & vbCrLf & "         jm.shikyutaisyo_date = sc.shikyutaisyo_date and" & _
                    " "
        strSQL = strSQL & vbCrLf & "         jm.han_no = sc.han_no" & _
                    " "
        strSQL = strSQL & vbCrLf & "       join (SELECT * FROM ""FNコード"" WHERE ""コード種別ID"" = '020417') FN on" & _
                    " "
        strSQL = strSQL & vbCrLf & "         FN.""コード"" = SUBSTR(sc.seikyucd, 1, 3)" & _
                    " "
        strSQL = strSQL & vbCrLf & "     WHERE" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shisetsu_no = @shisetsu_no AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shikyutaisyo_date = @taishou_ym AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.han_no = @han_no AND" & _
                    " "
        strSQL = strSQL & vbCrLf & "       (sc.kingaku <> 0 OR sc.shikyujisseki <> 0 ) " & _
                    " "
        strSQL = strSQL & vbCrLf & "       AND sc.kyuhusyubetu = '08'" & _
                    " "
        strSQL = strSQL & vbCrLf & "     GROUP BY" & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shisetsu_no, " & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.shikyutaisyo_date," & _
                    " "
        strSQL = strSQL & vbCrLf & "       jm.han_no," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.suryou," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.seikyucd," & _
                    " "
        strSQL = strSQL & vbCrLf & "       FN.""コード名称""," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.suryou," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.tanka," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.kingaku," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.shikyujisseki," & _
                    " "
        strSQL = strSQL & vbCrLf & "       sc.sagaku" & _
                    " "
        strSQL = strSQL & vbCrLf & "   ) --'TblShisetsu" & _
                    " "
        strSQL = strSQL & vbCrLf & " ) Tbl" & _
                    " "
        strSQL = strSQL & vbCrLf & " GROUP BY" & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""○○別加算""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""ソート用""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""数量""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""請求コード""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""コード名称""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""単価""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""既払額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""差額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""１人当たり差額計""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""小計額""," & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""合計額""" & _
                    " "
        strSQL = strSQL & vbCrLf & " ORDER BY " & _
                    " "
        strSQL = strSQL & vbCrLf & "   ""ソート用"" desc, ""請求コード"", abs(""既払額"") desc" & _
                    " "

        Try
            Dim conn = New NpgsqlConnection(DBCONNECTION)
            Dim command = New NpgsqlCommand
            Dim dst As New DataSet
            Dim da = New NpgsqlDataAdapter(strSQL, conn)
            da.SelectCommand.Parameters.AddWithValue("@shisetsu_no", txtShisetsuCd.Text)
            da.SelectCommand.Parameters.AddWithValue("@taishou_ym", Strings.Left(dtpTaishouYM.Value, 4) & Mid(dtpTaishouYM.Value, 6, 2))
            da.SelectCommand.Parameters.AddWithValue("@han_no", CInt(cmbHansu.SelectedItem))
            da.Fill(dst, "請求金額")
            If dst.Tables(0).Rows.Count > 0 Then
                taishouData = dst.Tables(0).Copy()
                retCode = 1
            Else
                taishouData = Nothing
                retCode = 0
            End If

        Catch ex As Exception
            retCode = -1
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

        Return retCode

    End Function

    '20201119 ID:0119900 市加算の延長数量の設定
    Private Function getTaishouData4(ByRef taishouData As Object, ByRef enchoData As Object) As Integer
        ' Collects the header values and three extension entries: loads the facility and child
        ' masters (−1 if any lookup is empty), totals the child count from one of two sources
        ' chosen by the facility code prefix, reads capacity and enrolment from t_seikyum_kihon
        ' (−1 with a message when no row exists), then asks getEnchoSuryou about each extension
        ' code. Returns 0 on success.
        Dim strDebugTemp As String = "" '*
        Dim columnMaxCnt As Integer = 8

        Dim taishouNengetsu As DateTime = Me.dtpTaishouYM.Value
        Dim shisetu_No As String = Me.txtShisetsuCd.Text

        Dim npgDataSet_s As New DataSet
        Dim npgDataSet_d As New DataSet
        Dim npgDataSet_j As New DataSet

        ' One row of eight header values, which ExcelOutput places in rows 2 and 3 of the sheet.
        ReDim taishouData(0, columnMaxCnt - 1)
        Dim eoFNB公定施設情報 As New 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho

        strDebugTemp = strDebugTemp & "#1#" & taishouNengetsu & "," & shisetu_No & "," & Me.cmbHansu.SelectedItem

        If getTaishouData4_FNB公定施設情報(taishouNengetsu, shisetu_No, npgDataSet_s, npgDataSet_d, npgDataSet_j, eoFNB公定施設情報) < 0 Then
            'Err!
            Return -1
        End If

        ' The first four characters of the facility code plus "0" are compared with the CityCode
        ' app setting, so code 12345678 gives 12340. A match counts children from t_seikyum_j_m
        ' for the selected version; otherwise three Get_Gessho_SHIGAI_JidouSu counts for 1, 2 and
        ' 3 are added. Exactly one of the two branches runs.
        Dim shishoShishoriYear As String = Module1.Left(shisetu_No, 4) & "0"
        Dim cityCode As String = System.Configuration.ConfigurationManager.AppSettings("CityCode")

        Dim jidouSuTotal As Integer = 0
        If (shishoShishoriYear = cityCode) Then
            jidouSuTotal = Get_Gessho_SHIGAI_JidouSu_t_seikyum_j_m(taishouNengetsu, shisetu_No, CType(Me.cmbHansu.SelectedItem, String))
        End If

        If (shishoShishoriYear <> cityCode) Then
            jidouSuTotal = jidouSuTotal _
                        + Get_Gessho_SHIGAI_JidouSu(taishouNengetsu, shisetu_No, CType(1, String)) _
                        + Get_Gessho_SHIGAI_JidouSu(taishouNengetsu, shisetu_No, CType(2, String)) _
                        + Get_Gessho_SHIGAI_JidouSu(taishouNengetsu, shisetu_No, CType(3, String))
        End If

        Dim KihonSearch As New DataSet

        ' The returned DataSet gets its table from Fill; the row check below reads Tables(0).
        KihonSearch = getTaishouData4_kihon(shisetu_No)

        If (KihonSearch.Tables(0).Rows.Count) = 0 Then
            MessageBox.Show("エラーが発生しました。" + vbCrLf + "基本情報が取得できませんでした。" + vbCrLf + Me.dtpTaishouYM.Value.ToString("D") + vbCrLf + Me.cmbHansu.SelectedItem.ToString, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If

        '施設事業所名
        taishouData(0, 0) = Me.txtShisetsuNm.Text
        '対象年月
        taishouData(0, 1) = Me.dtpTaishouYM.Value.ToString("yyyy/MM/dd")
        '地域No
        taishouData(0, 2) = KihonSearch.Tables(0).Rows(0).Item("tiiki_kbn").ToString & "/100地域"
        '定員
        taishouData(0, 3) = KihonSearch.Tables(0).Rows(0).Item("Teiin").ToString
        '児童入所数
        taishouData(0, 4) = KihonSearch.Tables(0).Rows(0).Item("JidouSu").ToString
        '加算率
        taishouData(0, 5) = eoFNB公定施設情報.get加算率() & "%"
        ' Written to M3 by ExcelOutput.
        taishouData(0, 6) = jidouSuTotal
        '版数
        taishouData(0, 7) = StrConv(HanNoList(0, Me.cmbHansu.SelectedIndex), VbStrConv.Wide)
        '延長数量ここから追加
        ReDim enchoData(2, 2)
        ' Row 0 holds the three code prefixes ExcelOutput matches against the add-on rows' 請求コード;
        ' getEnchoSuryou supplies row 1 (quantity) and row 2 (type label) for each.
        enchoData(0, 0) = "882"
        enchoData(0, 1) = "883"
        enchoData(0, 2) = "886"

        Dim strEnchoSuryou(1) As String
        Dim targetChildClassCode As String
        For i = 0 To 2
            targetChildClassCode = enchoData(0, i)
            ' lblSeikyuSbt is passed as the billing type, so it must already hold the value the
            ' combo change handler copied from HanNoList; the 882 and 883 branches convert it to a
            ' number.
            strEnchoSuryou = getEnchoSuryou(targetChildClassCode, taishouNengetsu, shisetu_No, Me.lblSeikyuSbt.Text, npgDataSet_s, npgDataSet_d)
            enchoData(1, i) = strEnchoSuryou(0)
            enchoData(2, i) = strEnchoSuryou(1)
        Next
        Return 0
    End Function


    ''' <summary>
    ''' Loads facility data (sets s and d) and child data (set j) for the month and facility,
    ''' returning −1 with a numbered log tag for whichever lookup fails or comes back empty, then
    ''' lets メイン処理.FNB公定施設情報編集 fill eoFNB公定施設情報, from which getTaishouData4 reads the add-on rate.
    ''' </summary>
    Private Function getTaishouData4_FNB公定施設情報(ByVal iKijunDT As DateTime, _
                                             ByVal iShisetsu_No As String, _
                                             ByRef npgDataSet_s As DataSet, _
                                             ByVal npgDataSet_d As DataSet, _
                                             ByVal npgDataSet_j As DataSet, _
                                             ByRef eoFNB公定施設情報 As 単価取得ロジック.eo.EOFNBKoteiShisetsuJoho) As Integer

        If マスタ事業所情報.Get_SHISETSU_Info(iKijunDT, iShisetsu_No, npgDataSet_s, npgDataSet_d) = False Then
            Call LogClass.OutDebugLog("請求金額内訳作成 終了/ -1 1", "")
            Return -1
        End If

        If ((npgDataSet_s.Tables(0).Rows.Count <= 0)) Then
            Call LogClass.OutDebugLog("請求金額内訳作成 終了/ -1 2", "")
            Return -1
        End If

        If ((npgDataSet_d.Tables(0).Rows.Count <= 0)) Then
            Call LogClass.OutDebugLog("請求金額内訳作成 終了/ -1 3", "")
            Return -1
        End If

        If マスタ児童情報.Get_JIDOU_Info(iKijunDT, iShisetsu_No, "", npgDataSet_j) = False Then
            Call LogClass.OutDebugLog("請求金額内訳作成 終了/ -1 4", "")
            Return -1
        End If

        Dim taishouNengetsu As DateTime = iKijunDT
        Dim shisetu_No As String = iShisetsu_No
        Dim strWorkChildClass1 As String = ""
        Dim jigyoYoken As 単価取得ロジック.eo.EOFZJigyoYokenJohou = Nothing
        ' The result of FNB公定施設情報編集 is not checked; this function reports success once the lookups
        ' pass.
        Call メイン処理.FNB公定施設情報編集(taishouNengetsu, shisetu_No, strWorkChildClass1, npgDataSet_s, npgDataSet_d, npgDataSet_j, jigyoYoken, eoFNB公定施設情報, "")
        Return 0

    End Function


    ''' <summary>
    ''' Reads region class, capacity and monthly enrolment for the facility, month and version from
    ''' t_seikyum_kihon. An empty result is only logged and the caller shows the error; on an
    ''' exception the message is shown and the DataSet is returned as it stands.
    ''' </summary>
    Private Function getTaishouData4_kihon(iShisetsu_No As String) As DataSet

        Dim strSQL As String = ""
        strSQL = strSQL & vbCrLf & " SELECT " & _
                    ""
        strSQL = strSQL & vbCrLf & "   tiiki_kbn, " & _
                    ""
        ' Capacity and enrolment are each the sum of six columns; in SQL a null in any one makes
        ' the sum null, which the caller's ToString turns into an empty string.
        strSQL = strSQL & vbCrLf & "   teiin1_hon + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   teiin2_hon + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   teiin3_hon + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   teiin1_bun + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   teiin2_bun + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   teiin3_bun as Teiin, " & _
                    ""
        strSQL = strSQL & vbCrLf & "   gessho_jidou1_hon + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   gessho_jidou2_hon + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   gessho_jidou3_hon + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   gessho_jidou1_bun + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   gessho_jidou2_bun + " & _
                    ""
        strSQL = strSQL & vbCrLf & "   gessho_jidou3_bun as JidouSu " & _
                    ""
        strSQL = strSQL & vbCrLf & " FROM " & _
                    ""
        strSQL = strSQL & vbCrLf & "   t_seikyum_kihon " & _
                    ""
        strSQL = strSQL & vbCrLf & " WHERE " & _
                    ""
        strSQL = strSQL & vbCrLf & "   shisetsu_no=@shisetsu_no AND " & _
                    ""
        strSQL = strSQL & vbCrLf & "   shikyutaisyo_date = @taishou_ym AND " & _
                    ""
        strSQL = strSQL & vbCrLf & "   han_no=@han_no "

        Dim dstKihon As New DataSet

        Try
            Dim conn = New NpgsqlConnection(DBCONNECTION)
            Dim command = New NpgsqlCommand
            Dim da = New NpgsqlDataAdapter(strSQL, conn)
            da.SelectCommand.Parameters.AddWithValue("@shisetsu_no", iShisetsu_No)
            da.SelectCommand.Parameters.AddWithValue("@taishou_ym", Strings.Left(dtpTaishouYM.Value, 4) & Mid(dtpTaishouYM.Value, 6, 2))
            da.SelectCommand.Parameters.AddWithValue("@han_no", CInt(cmbHansu.SelectedItem))
            da.Fill(dstKihon, "t_seikyum_kihon")
            If (dstKihon.Tables(0).Rows.Count = 0) Then
                '　　#0221398

                LogClass.OutDebugLog("getTaishouData4_kihon" & " 終了/ -1:" & Me.dtpTaishouYM.Value.ToString() & "," & Me.cmbHansu.SelectedItem, "")

            End If
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

        Return dstKihon

    End Function


    ''' <summary>
    ''' Returns two strings: element 0 the quantity, element 1 the type label. 882 works on the ASA
    ''' columns, 883 on the YU columns, 886 only on the master row. For 882 and 883 with billing
    ''' type 2 the figures come from T_SEIKYUM_J_RIYOJ using each child's latest version up to the
    ''' selected one; other types use Get_NINZU_ENCHO and Get_MAX_ENCHO with master flags. Another
    ''' code, or an exception, ends without a Return, so the caller gets Nothing.
    ''' </summary>
    Private Function getEnchoSuryou(ByVal str保育所変数種別WK As String, _
                                    ByVal iKijunDT As DateTime, _
                                    ByVal iShisetsu_No As String, _
                                    ByVal iSEIKYU_SBT As String, _
                                    ByVal npgDataSet_s As DataSet, _
                                    ByVal npgDataSet_d As DataSet
                                    ) As String()

        Dim rtnVal(1) As String

        '共通項目
        Dim kikanStr As String = CType(iKijunDT, String) & "-" & iShisetsu_No & "-" & iSEIKYU_SBT & "-"
        Dim retEnchoSuryou As String = ""
        Dim retEnchoSyu As String = ""
        Dim retenchoTemp1 As String = ""
        Dim retenchoTemp2 As String = ""

        Dim npgCon As New NpgsqlConnection(DBCONNECTION)
        Dim npgcmd As New NpgsqlCommand
        Dim reader As NpgsqlDataReader = Nothing

        Try
            npgCon.Open()

            Dim taishouNengetsu As DateTime = iKijunDT
            Dim taishouNengetsuWk As String = Format(taishouNengetsu, "yyyyMM")

            Dim sb As New System.Text.StringBuilder
            Dim YuAsaFlg As Integer = 0
            Dim Enchoji As Decimal = 0
            Dim AsaEnchoji As Decimal = 0

            '参照テーブル上書きの為変数追加 202107
            Dim han_no As String = "01" 'デフォルト値

            Dim npgDataRow_s = npgDataSet_s.Tables(0).Rows(0)
            Dim npgDataRow_d = npgDataSet_d.Tables(0).Rows(0)

            kikanStr = kikanStr & "1:"
            '朝保育所の時の処理
            If str保育所変数種別WK = "882" Then
                ' Billing type 2 reads per-child usage rows; any other numeric type uses the
                ' aggregate helpers in the Else branch.
                If CType(iSEIKYU_SBT, Double) = 2 Then
                    kikanStr = kikanStr & "2:"
                    sb = New System.Text.StringBuilder
                    ' Counts children whose latest row up to the selected version has STD_FLG '1'
                    ' and a positive MAX_ASA_ENCHO. The inner MAX(HAN_NO) picks that latest row: a
                    ' child with versions 1, 2 and 4, with version 3 selected, is judged on
                    ' version 2.
                    sb.Append("SELECT COUNT(*) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ A ").Append(vbCrLf)
                    sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ").Append(vbCrLf)
                    sb.Append("A.SHIKYUTAISYO_DATE = '" & taishouNengetsuWk & "' AND ").Append(vbCrLf)
                    sb.Append("A.STD_FLG = '1' AND ").Append(vbCrLf)
                    sb.Append("A.MAX_ASA_ENCHO > 0 AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO  <= " & cmbHansu.SelectedItem & " AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO = ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT MAX(HAN_NO) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ B ").Append(vbCrLf)
                    sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ").Append(vbCrLf)
                    sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ").Append(vbCrLf)
                    sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ").Append(vbCrLf)
                    sb.Append("B.HAN_NO  <= " & cmbHansu.SelectedItem & " ").Append(vbCrLf)
                    sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append("ORDER BY NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append(" ) ").Append(vbCrLf)
                    ' The count from DataCount is stored as text in the quantity.
                    retEnchoSuryou = DataCount(sb.ToString())
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT COUNT(*) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ A ").Append(vbCrLf)
                    sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ").Append(vbCrLf)
                    sb.Append("A.SHIKYUTAISYO_DATE = '" & taishouNengetsuWk & "' AND ").Append(vbCrLf)
                    sb.Append("A.STD_FLG = '1' AND ").Append(vbCrLf)
                    sb.Append("A.SUT_ASA_FLG = '1' AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO  <= " & cmbHansu.SelectedItem & " AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO = ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT MAX(HAN_NO) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ B ").Append(vbCrLf)
                    sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ").Append(vbCrLf)
                    sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ").Append(vbCrLf)
                    sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ").Append(vbCrLf)
                    sb.Append("B.HAN_NO  <= " & cmbHansu.SelectedItem & " ").Append(vbCrLf)
                    sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append("ORDER BY NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append(" ) ").Append(vbCrLf)
                    ' Any such child with SUT_ASA_FLG '1' sets YuAsaFlg, which picks the first
                    ' code of each pair below.
                    If DataCount(sb.ToString()) > 0 Then
                        YuAsaFlg = 1
                        kikanStr = kikanStr & "3:"
                    End If


                    kikanStr = kikanStr & "3:"
                    sb = New System.Text.StringBuilder
                    ' Largest MAX_ASA_ENCHO among the same latest rows, this time with bound
                    ' parameters on the shared connection.
                    sb.Append("SELECT MAX(MAX_ASA_ENCHO) AS MAX_ENCHO_TIME ").Append(vbCrLf)
                    sb.Append("FROM ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT * ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ A ").Append(vbCrLf)
                    sb.Append("WHERE ").Append(vbCrLf)
                    sb.Append("A.SHISETSU_NO = @shisetsu_no AND ").Append(vbCrLf)
                    sb.Append("A.SHIKYUTAISYO_DATE = @taishou_ym AND ").Append(vbCrLf)
                    sb.Append("A.STD_FLG = '1' AND ").Append(vbCrLf)
                    sb.Append("A.MAX_ASA_ENCHO > 0 AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO  <= @han_no AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO = ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT MAX(HAN_NO) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ B ").Append(vbCrLf)
                    sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ").Append(vbCrLf)
                    sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ").Append(vbCrLf)
                    sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ").Append(vbCrLf)
                    sb.Append("B.HAN_NO  <= @han_no ").Append(vbCrLf)
                    sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append(" ) ").Append(vbCrLf)
                    sb.Append("ORDER BY A.NINTEISHO_NO").Append(vbCrLf)
                    sb.Append(" ) C").Append(vbCrLf)
                    npgcmd = New NpgsqlCommand(sb.ToString(), npgCon)
                    npgcmd.Parameters.AddWithValue("@shisetsu_no", ndrShisetsuData.Item("SHISETSU_NO").ToString)
                    npgcmd.Parameters.AddWithValue("@taishou_ym", taishouNengetsuWk)
                    npgcmd.Parameters.AddWithValue("@han_no", CInt(cmbHansu.SelectedItem))
                    reader = npgcmd.ExecuteReader(CommandBehavior.Default)
                    reader.Read()
                    kikanStr = kikanStr & "4:"
                    ' No qualifying rows (a NULL maximum) or a zero maximum returns quantity "0"
                    ' and an empty label at once, skipping the DSet lookup; Finally still closes
                    ' the reader.
                    If (reader("MAX_ENCHO_TIME").ToString = "") Or (reader("MAX_ENCHO_TIME").ToString = "0") Then
                        kikanStr = kikanStr & "5:"
                        retEnchoSuryou = CType(0, String)
                        retEnchoSyu = ""
                        rtnVal(0) = retEnchoSuryou
                        rtnVal(1) = retEnchoSyu
                        Return rtnVal
                    End If

                    kikanStr = kikanStr & "6:"
                    '政令市版  20200805
                    Enchoji = CType(reader("MAX_ENCHO_TIME").ToString, Integer) / 100

                    ' The stored maximum was divided by 100 just above, so 150 becomes 1.5.
                    reader.Close()

                    ' When the facility's YOBI_01 is not "1", any value of 0.5 or more gives 02 or
                    ' 03 and smaller values leave the code empty. Otherwise only the exact steps
                    ' 0.5, 1, 1.5, 2, 2.5 and anything from 3 up match; a value between steps such
                    ' as 1.8 matches no Case and leaves it empty.
                    If (ndrShisetsuData.Item("YOBI_01").ToString <> "1") Then
                        '通常版=１の時の処理
                        Select Case Enchoji
                            Case Is >= 0.5
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "02"
                                Else
                                    retEnchoSyu = "03"
                                End If
                        End Select
                    Else
                        '政令市版＝１の時の処理
                        Select Case Enchoji
                            Case Is = 0.5
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "04"
                                Else
                                    retEnchoSyu = "05"
                                End If
                            Case Is = 1
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "06"
                                Else
                                    retEnchoSyu = "07"
                                End If

                            Case Is = 1.5
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "08"
                                Else
                                    retEnchoSyu = "09"
                                End If

                            Case Is = 2
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "10"
                                Else
                                    retEnchoSyu = "11"
                                End If

                            Case Is = 2.5
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "12"
                                Else
                                    retEnchoSyu = "13"
                                End If

                            Case Is >= 3
                                If YuAsaFlg = 1 Then
                                    retEnchoSyu = "14"
                                Else
                                    retEnchoSyu = "15"
                                End If

                        End Select
                    End If
                Else
                    ' For other billing types the count and maximum come from Get_NINZU_ENCHO and
                    ' Get_MAX_ENCHO (mode 1), and YuAsaFlg from the ENCHOHOIKU_KSN_ASA code in the
                    ' facility master row. The result goes into han_no, which starts at 01, so a
                    ' maximum matching no step returns 01 rather than an empty code.
                    kikanStr = kikanStr & "7:"
                    '通知単位の時の処理
                    '朝保育所の人数
                    Dim retEnchoSuryouLng As Long = Get_NINZU_ENCHO(iKijunDT, iShisetsu_No, 1)

                    kikanStr = kikanStr & "8:"

                    '最大延長時間
                    Enchoji = Get_MAX_ENCHO(iKijunDT, npgDataRow_s.Item("SHISETSU_NO").ToString.Trim, 1)

                    kikanStr = kikanStr & "9:"

                    '政令市版  20200805
                    Select Case npgDataRow_d.Item("ENCHOHOIKU_KSN_ASA")
                        '２、４、６、８、１０
                        Case "02", "04", "06", "08", "10"
                            YuAsaFlg = 1
                        '１２、１４
                        Case "12", "14"
                            YuAsaFlg = 1
                    End Select

                    If (ndrShisetsuData.Item("YOBI_01").ToString <> "1") Then
                        '通常版=１の時の処理
                        Select Case Enchoji
                            Case Is >= 0.5
                                If YuAsaFlg = 1 Then
                                    han_no = "02"
                                Else
                                    han_no = "03"
                                End If
                        End Select
                    Else
                        '政令市版＝１の時の処理
                        Select Case Enchoji
                            Case Is = 0.5
                                If YuAsaFlg = 1 Then
                                    han_no = "04"
                                Else
                                    han_no = "05"
                                End If
                            Case Is = 1
                                If YuAsaFlg = 1 Then
                                    han_no = "06"
                                Else
                                    han_no = "07"
                                End If

                            Case Is = 1.5
                                If YuAsaFlg = 1 Then
                                    han_no = "08"
                                Else
                                    han_no = "09"
                                End If

                            Case Is = 2
                                If YuAsaFlg = 1 Then
                                    han_no = "10"
                                Else
                                    han_no = "11"
                                End If

                            Case Is = 2.5
                                If YuAsaFlg = 1 Then
                                    han_no = "12"
                                Else
                                    han_no = "13"
                                End If

                            Case Is >= 3
                                If YuAsaFlg = 1 Then
                                    han_no = "14"
                                Else
                                    han_no = "15"
                                End If

                        End Select
                    End If
                    retEnchoSuryou = CType(retEnchoSuryouLng, String)
                    retEnchoSyu = han_no
                End If

                ' The two-digit code is turned into its display text by DSet under code kind
                ' 028418 before returning; 883 and 886 use their own kinds.
                retEnchoSyu = DSet("028418", retEnchoSyu, False, 1)
                rtnVal(0) = retEnchoSuryou
                rtnVal(1) = retEnchoSyu
                Return rtnVal
            End If

            '夕保育所の時の処理
            If str保育所変数種別WK = "883" Then
                ' Same scheme as 882 but on MAX_YU_ENCHO, the row flag YOBI_01 = '1' and
                ' SUT_YU_FLG, with a single step table whatever the facility's YOBI_01: exactly
                ' 0.5, 1, 1.5, or 2 and above.
                kikanStr = kikanStr & "10:"
                If CType(iSEIKYU_SBT, Double) = 2 Then
                    kikanStr = kikanStr & "11:"
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT COUNT(*) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ A ").Append(vbCrLf)
                    sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ").Append(vbCrLf)
                    sb.Append("A.SHIKYUTAISYO_DATE = '" & taishouNengetsuWk & "' AND ").Append(vbCrLf)
                    sb.Append("A.YOBI_01 = '1' AND ").Append(vbCrLf)
                    sb.Append("A.MAX_YU_ENCHO > 0 AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO  <= " & cmbHansu.SelectedItem & " AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO = ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT MAX(HAN_NO) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ B ").Append(vbCrLf)
                    sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ").Append(vbCrLf)
                    sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ").Append(vbCrLf)
                    sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ").Append(vbCrLf)
                    sb.Append("B.HAN_NO  <= " & cmbHansu.SelectedItem & " ").Append(vbCrLf)
                    sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append("ORDER BY NINTEISHO_NO").Append(vbCrLf)
                    sb.Append(" ) ").Append(vbCrLf)
                    retEnchoSuryou = DataCount(sb.ToString())
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT COUNT(*) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ A ").Append(vbCrLf)
                    sb.Append("WHERE A.SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ").Append(vbCrLf)
                    sb.Append("A.SHIKYUTAISYO_DATE = '" & taishouNengetsuWk & "' AND ").Append(vbCrLf)
                    sb.Append("A.YOBI_01 = '1' AND ").Append(vbCrLf)
                    sb.Append("A.SUT_YU_FLG = '1' AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO  <= " & cmbHansu.SelectedItem & " AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO = ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT MAX(HAN_NO) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ B ").Append(vbCrLf)
                    sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ").Append(vbCrLf)
                    sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ").Append(vbCrLf)
                    sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ").Append(vbCrLf)
                    sb.Append("B.HAN_NO  <= " & cmbHansu.SelectedItem & " ").Append(vbCrLf)
                    sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append("ORDER BY NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append(" ) ").Append(vbCrLf)
                    If DataCount(sb.ToString()) > 0 Then
                        YuAsaFlg = 1
                        kikanStr = kikanStr & "12:"
                    End If

                    kikanStr = kikanStr & "12:"
                    sb = New System.Text.StringBuilder
                    sb.Append("SELECT MAX(MAX_YU_ENCHO) AS MAX_ENCHO_TIME ").Append(vbCrLf)
                    sb.Append("FROM ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT * ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ A ").Append(vbCrLf)
                    sb.Append("WHERE ").Append(vbCrLf)
                    sb.Append("A.SHISETSU_NO = @shisetsu_no AND ").Append(vbCrLf)
                    sb.Append("A.SHIKYUTAISYO_DATE = @taishou_ym AND ").Append(vbCrLf)
                    sb.Append("A.YOBI_01 = '1' AND ").Append(vbCrLf)
                    sb.Append("A.MAX_YU_ENCHO > 0 AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO  <= @han_no AND ").Append(vbCrLf)
                    sb.Append("A.HAN_NO = ").Append(vbCrLf)
                    sb.Append(" ( ").Append(vbCrLf)
                    sb.Append("SELECT MAX(HAN_NO) ").Append(vbCrLf)
                    sb.Append("FROM T_SEIKYUM_J_RIYOJ B ").Append(vbCrLf)
                    sb.Append("WHERE B.SHISETSU_NO = A.SHISETSU_NO AND ").Append(vbCrLf)
                    sb.Append("B.SHIKYUTAISYO_DATE = A.SHIKYUTAISYO_DATE AND ").Append(vbCrLf)
                    sb.Append("B.NINTEISHO_NO = A.NINTEISHO_NO AND ").Append(vbCrLf)
                    sb.Append("B.HAN_NO  <= @han_no ").Append(vbCrLf)
                    sb.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,NINTEISHO_NO ").Append(vbCrLf)
                    sb.Append(" ) ").Append(vbCrLf)
                    sb.Append("ORDER BY A.NINTEISHO_NO").Append(vbCrLf)
                    sb.Append(" ) C").Append(vbCrLf)
                    npgcmd = New NpgsqlCommand(sb.ToString(), npgCon)
                    npgcmd.Parameters.AddWithValue("@shisetsu_no", ndrShisetsuData.Item("SHISETSU_NO").ToString)
                    npgcmd.Parameters.AddWithValue("@taishou_ym", taishouNengetsuWk)
                    npgcmd.Parameters.AddWithValue("@han_no", CInt(cmbHansu.SelectedItem))
                    reader = npgcmd.ExecuteReader(CommandBehavior.Default)
                    reader.Read()
                    kikanStr = kikanStr & "13:"
                    If (reader("MAX_ENCHO_TIME").ToString = "") Or (reader("MAX_ENCHO_TIME").ToString = "0") Then
                        kikanStr = kikanStr & "14:"
                        retEnchoSuryou = CType(0, String)
                        retEnchoSyu = ""
                        rtnVal(0) = retEnchoSuryou
                        rtnVal(1) = retEnchoSyu
                        Return rtnVal
                    End If

                    kikanStr = kikanStr & "15:"
                    '政令市版  20200805
                    Enchoji = CType(reader("MAX_ENCHO_TIME").ToString, Integer) / 100

                    reader.Close()

                    ' Values under 0.5, or between steps such as 1.2, match no Case and leave the
                    ' code empty.
                    Select Case Enchoji
                        Case Is = 0.5
                            If YuAsaFlg = 1 Then
                                retEnchoSyu = "02"
                            Else
                                retEnchoSyu = "03"
                            End If
                        Case Is = 1
                            If YuAsaFlg = 1 Then
                                retEnchoSyu = "04"
                            Else
                                retEnchoSyu = "05"
                            End If
                        Case Is = 1.5
                            If YuAsaFlg = 1 Then
                                retEnchoSyu = "06"
                            Else
                                retEnchoSyu = "07"
                            End If
                        Case Is >= 2
                            If YuAsaFlg = 1 Then
                                retEnchoSyu = "08"
                            Else
                                retEnchoSyu = "09"
                            End If
                    End Select
                Else
                    ' Aggregate path for the YU side (mode 2); YuAsaFlg comes from
                    ' ENCHOHOIKU_KSN_YU, and han_no again stays 01 when no step matches.
                    kikanStr = kikanStr & "16:"
                    '通知単位の時の処理
                    '夕保育所の人数
                    Dim retEnchoSuryouLng As Long = Get_NINZU_ENCHO(iKijunDT, iShisetsu_No, 2)
                    kikanStr = kikanStr & "17:"

                    '最大延長時間
                    Enchoji = Get_MAX_ENCHO(iKijunDT, npgDataRow_s.Item("SHISETSU_NO").ToString.Trim, 2)

                    kikanStr = kikanStr & "18:"

                    '政令市版  20200805
                    Select Case npgDataRow_d.Item("ENCHOHOIKU_KSN_YU")
                        '２、４、６、８
                        Case "02", "04", "06", "08"
                            YuAsaFlg = 1
                    End Select

                    kikanStr = kikanStr & "19:"

                    Select Case Enchoji
                        Case Is = 0.5 '-------------------------  ０．５時間の時
                            If YuAsaFlg = 1 Then
                                han_no = "02"
                            Else
                                han_no = "03"
                            End If
                        Case Is = 1 '-------------------------  １．０時間の時
                            If YuAsaFlg = 1 Then
                                han_no = "04"
                            Else
                                han_no = "05"
                            End If
                        Case Is = 1.5 '-------------------------  １．５時間の時
                            If YuAsaFlg = 1 Then
                                han_no = "06"
                            Else
                                han_no = "07"
                            End If
                        Case Is >= 2 '-------------------------  ２時間以上の時
                            If YuAsaFlg = 1 Then
                                han_no = "08"
                            Else
                                han_no = "09"
                            End If
                    End Select

                    ' The Long count is converted to text implicitly.
                    retEnchoSuryou = retEnchoSuryouLng
                    retEnchoSyu = han_no
                End If

                kikanStr = kikanStr & "20:"
                retEnchoSyu = DSet("028419", retEnchoSyu, False, 1)
                rtnVal(0) = retEnchoSuryou
                rtnVal(1) = retEnchoSyu
                Return rtnVal
            End If

            ' 886 has no quantity: it returns "" with the label for ENCHOHOIKU_JITSUENCHOJIKAN
            ' from the master row, so ExcelOutput writes the label followed by a single space into
            ' 数量.
            If str保育所変数種別WK = "886" Then
                kikanStr = kikanStr & "21:"
                '政令市版  20200805
                retEnchoSuryou = ""
                retEnchoSyu = npgDataRow_d.Item("ENCHOHOIKU_JITSUENCHOJIKAN").ToString.Trim
                kikanStr = kikanStr & "22:"
                retEnchoSyu = DSet("028420", retEnchoSyu, False, 1)

                kikanStr = kikanStr & "23:"
                rtnVal(0) = retEnchoSuryou
                rtnVal(1) = retEnchoSyu
                Return rtnVal
            End If
        Catch ex As Exception
            ' Errors are shown and logged here; the function then ends without a Return and the
            ' caller receives Nothing.
            MessageBox.Show("延長数量取得でエラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' Disposes the last command, closes the reader if one was opened and closes the
            ' connection on every path, including the early returns.
            npgcmd.Dispose()
            If Not reader Is Nothing Then
                reader.Close()
            End If
            npgCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Shows the billing date and type for the selected version; the combo index is used directly
    ''' as the second index into HanNoList, which lines up only while no blank item was added in
    ''' front.
    ''' </summary>
    Private Sub cmbHansu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHansu.SelectedIndexChanged

        '請求年月日・請求種別の処理
        If IsNothing(HanNoList) = True Then
            Me.lblSeikyuDate.Text = ""
            Me.lblSeikyuSbt.Text = ""
            Exit Sub
        Else
            If HanNoList(1, Me.cmbHansu.SelectedIndex) = "" Then
                Me.lblSeikyuDate.Text = ""
            Else
                Me.lblSeikyuDate.Text = "請求年月日：" & HanNoList(1, Me.cmbHansu.SelectedIndex)
            End If
            Me.lblSeikyuSbt.Text = HanNoList(2, Me.cmbHansu.SelectedIndex)
        End If

    End Sub

#Region "Excel(縦)構築処理"
    ''' <summary>
    ''' Merges the rectangle from (startY, startX) to (endY, endX); corners given in either order
    ''' give the same rectangle, since Range spans its two cells. Alerts are turned off so Excel's
    ''' warning that merging keeps only the top-left value does not stop the export, and they stay
    ''' off after this call. The ByRef holders are released and left as Nothing for the caller.
    ''' </summary>
    Private Sub mergeCells(ByRef oExcel As Object, ByRef sheet As Object, ByRef range1 As Object, ByRef range2 As Object, ByRef range As Object, _
                         ByVal startY As Integer, ByVal startX As Integer, ByVal endY As Integer, ByVal endX As Integer)
        range1 = sheet.Cells( _
            startY, _
            startX _
        )
        range2 = sheet.Cells( _
            endY, _
            endX _
        )
        range = sheet.Range( _
                        range1, _
                        range2 _
                   )

        oExcel.DisplayAlerts = False
        range.Merge()
        ReleaseComObject(range)
        range = Nothing
        ReleaseComObject(range1)
        range1 = Nothing
        ReleaseComObject(range2)
        range2 = Nothing
    End Sub

    ''' <summary>
    ''' Builds the same kind of rectangle as mergeCells, optionally clears its contents and draws
    ''' one border on it; it neither merges nor touches DisplayAlerts.
    ''' </summary>
    Private Sub setShasen(ByRef sheet As Object, ByRef range1 As Object, ByRef range2 As Object, ByRef range As Object, _
                         ByVal startY As Integer, ByVal startX As Integer, ByVal endY As Integer, ByVal endX As Integer, _
                         ByVal flgDataClear As Boolean)
        range1 = sheet.Cells( _
            startY, _
            startX _
        )
        range2 = sheet.Cells( _
            endY, _
            endX _
        )
        range = sheet.Range( _
                        range1, _
                        range2 _
                   )

        '枠線について、https://msdn.microsoft.com/en-us/library/office/dd774243(v=office.15).aspx
        If flgDataClear = True Then
            range.ClearContents()
        End If
        Dim Line As Integer = 0
        Dim Style = 0
        Dim Weight = 0
        ' In Excel's Borders collection index 6 is the diagonal-up border, LineStyle 1 continuous
        ' and Weight 2 thin, so each cell in the range gets a rising diagonal line.
        Line = 6
        Style = 1
        Weight = 2
        range.Borders(Line).LineStyle = Style
        range.Borders(Line).Weight = Weight
        ReleaseComObject(range)
        range = Nothing
        ReleaseComObject(range1)
        range1 = Nothing
        ReleaseComObject(range2)
        range2 = Nothing
    End Sub


#End Region

End Class
