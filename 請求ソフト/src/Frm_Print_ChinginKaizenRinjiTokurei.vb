' Fills a copy of a 処遇臨時特例実績報告 Excel workbook with facility master data, billing amounts and staff
' rows, then lets the user save the result under a new name. On load, the form records which .xlsx
' files are already in a working folder beside the program directory. The Excel button then runs
' IsError, which reloads facility data into dsParam and sets startDate, and picks the target file:
' a file that appeared after load, a file-dialog choice, or one dropped earlier. It computes an
' experience value for each staff row and hands everything to ExcelOutput_ShoguKaizen2.
' Drag-and-drop from Explorer or Outlook, including password-protected zip archives, places a file
' in that folder and records its path in TextBox1.
Imports Ionic.Zip
Imports System.Globalization

''' <summary>
''' Print dialog form; its fields carry state from IsError and the load event into the Excel button
''' handler, so IsError must run before any use of dsParam or startDate.
''' </summary>
Public Class Frm_Print_ChinginKaizenRinjiTokurei
    Inherits Frm_Base_Sub

#Region "メンバー変数(全てのデータ)定義"
    ''' <summary>
    ''' Password used to unprotect and then re-protect the basic-data sheet of the workbook copy
    ''' before cells are written.
    ''' </summary>
    Friend cExcelPassword As String = "<EXCEL_SHEET_PASSWORD>"
    ''' <summary>
    ''' Folder next to the current directory's own folder: with current directory C:\app\bin,
    ''' InStrRev finds the last backslash at position 7, Substring(0, 7) gives C:\app\, and the
    ''' report folder name is appended to that.
    ''' </summary>
    Friend CHINGIN_KEIKAKU_FOLDER As String = IO.Directory.GetCurrentDirectory().Substring(0, InStrRev(IO.Directory.GetCurrentDirectory(), "\", , CompareMethod.Text)) & "処遇臨時特例実績報告/"

    ''' <summary>
    ''' Rebuilt on every Excel run by IsError, which adds copies of the facility and staff tables;
    ''' the output code later reads the table named M_SHISETSUJOHO from it.
    ''' </summary>
    Friend dsParam As New DataSet  '選択された２月　臨時特例の情報
    Friend rownum As Integer = 0   '選択された２月　臨時特例の世代
    Friend jiten As String      '時点
    ''' <summary>
    ''' Six-character year-month string (for example 202204) taken from the facility row's
    ''' SHISETSU_TEKIYOU_START in IsError.
    ''' </summary>
    Friend MIN_TEKIYOU_START As String = ""    '指定年度の最小適用開始日付（例：202204)
    ''' <summary>
    ''' Holds only this initial value until IsError rebuilds it from MIN_TEKIYOU_START, for example
    ''' 202204 becomes 2022/04/01; the staff query, the new-facility label and the February amount
    ''' guards all depend on it.
    ''' </summary>
    Friend startDate As Date = "2022/02/01"    '指定年度の最小適用開始日付から求めた日付（例:2022/04/01)  ※足す１をしない
    Friend jissiTsukisu As Integer = 0
    ''' <summary>
    ''' Snapshot of the folder's .xlsx paths taken at load; the Excel button subtracts it from a
    ''' fresh listing to find files added while the form was open.
    ''' </summary>
    Friend excelFileList_Load As New List(Of String)

    ' マジックナンバー対応
    ' エラーメッセージ定数
    Friend Const ERR_HUICCHI As String = "パスワード不一致"

#End Region

#Region "フォーム・コントロール関連イベント"
    ''' <summary>
    ''' Formload時の処理定義
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Frm_Print_ChinginKaizenRinjiTokurei_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'フォームが表示された最初の時のみ

        lblBaseHeader.Text = "印刷ダイアログ"
        '施設・事業所情報
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        ' The same three fields are refreshed from ndrShisetsuData after the facility search
        ' dialog closes.
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)
        '施設件数が１の場合、「検索」ボタンを非表示にする
        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' TextBox1 is the single place the target file path lives; an empty value makes the Excel
        ' button look for a new file or open a file dialog.
        TextBox1.Text = ""

        'ファイルが存在する場合取得
        excelFileList_Load = GetExcelFileName(CHINGIN_KEIKAKU_FOLDER)
    End Sub

    ''' <summary>
    ''' 「Excel出力」ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click
        'Excel出力処理

        Cursor.Current = Cursors.WaitCursor

        'エラー発生時、中断
        If IsError() Then
            ' IsError returns True only when no 2022 facility data is found, after it has already
            ' reset dsParam and the other fields.
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '処理対象ファイルが指定されていない場合
        If TextBox1.Text = "" Then

            '画面表示後に追加されたExcelファイルを取得
            Dim excelFileList As New List(Of String)
            ' Re-lists the folder so files copied in while the form was open, for example from
            ' Explorer, can be offered automatically.
            excelFileList = GetExcelFileName(CHINGIN_KEIKAKU_FOLDER)

            Dim hashExcelFileList_Load As New HashSet(Of String)(excelFileList_Load)
            ' Leaves only the paths absent at load; a HashSet keeps each Contains check constant
            ' time.
            excelFileList.RemoveAll(AddressOf hashExcelFileList_Load.Contains)

            ' Exactly one new file gets a confirmation prompt; zero or several new files go
            ' straight to the file dialog.
            If excelFileList.Count = 1 Then
                Dim mbr As Integer = 2
                mbr = MessageBox.Show("以下のファイルを対象に実行します。よろしいですか。" & vbCrLf & excelFileList(0) & vbCrLf & "※上記ファイルに、請求ソフトのデータが設定されたファイルが新しく作成されます。", "情報", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                ' MessageBox.Show returns DialogResult values, where 6 is Yes and 7 is No. Yes
                ' takes the new file, No opens the file dialog, and Cancel ends the run.
                If mbr = 6 Then
                    TextBox1.Text = excelFileList(0)
                Else
                    If mbr = 7 Then
                        TextBox1.Text = SelectShoriFile()
                    Else
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                End If
            Else
                TextBox1.Text = SelectShoriFile()
            End If

        End If

        ' Covers both a cancelled file dialog and an earlier drop that cleared TextBox1, for
        ' example a zip with a wrong password or several workbooks.
        If TextBox1.Text = "" Then
            MessageBox.Show("処理対象のファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ''ソート順修正ここから↓
        Dim dsShokuin As New DataSet
        ' Staff rows are fetched for the facility as of startDate; a return of 0 ends the run
        ' before Excel is started.
        If マスタ職員情報.Get_SHOKUIN_MASTER_CHINGIN_KAIZEN_TOKUREI(startDate, txtShisetsuCd.Text, dsShokuin) = 0 Then
            MessageBox.Show("対象年度の職員が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Working variables for the experience pass; before_yobi06 carries the last computed value
        ' forward to following rows.
        Dim reDate As Date = startDate
        Dim drbefore As DataRow = Nothing
        Dim min_ruisekikeiken_year As Integer = 0
        Dim min_ruisekikeiken_month As Integer = 0
        Dim ruisekikeiken_year As Integer = 0
        Dim ruisekikeiken_month As Integer = 0
        Dim befor_min_keikaku_nensu As String = ""
        Dim before_yobi06 As String = ""

        ' Each row's keiken_nensu is overwritten here, and the table's column order is relied on
        ' later when columns from index 8 are copied to the sheet.
        For i As Integer = 0 To dsShokuin.Tables(0).Rows.Count - 1
            ' When min_yobi_06 differs from yobi_06, the row receives the value computed for the
            ' previous row unchanged, so the result depends on the rows arriving in the query's
            ' order.
            If dsShokuin.Tables(0).Rows(i).Item("min_yobi_06") <> dsShokuin.Tables(0).Rows(i).Item("yobi_06") Then
                dsShokuin.Tables(0).Rows(i).Item("keiken_nensu") = before_yobi06
                Continue For
            End If

            ' A value is computed only when yobi_17 is at least 6, yobi_18 is at least 5, and
            ' yobi_22 is null or empty or keisan_taisho is 1; every other row gets an empty
            ' string.
            If dsShokuin.Tables(0).Rows(i).Item("yobi_17") >= 6 AndAlso dsShokuin.Tables(0).Rows(i).Item("yobi_18") >= 5 AndAlso
                    (IsDBNull(dsShokuin.Tables(0).Rows(i).Item("yobi_22")) OrElse
                        String.IsNullOrEmpty(dsShokuin.Tables(0).Rows(i).Item("yobi_22")) OrElse
                            (dsShokuin.Tables(0).Rows(i).Item("keisan_taisho") IsNot Nothing AndAlso Not IsDBNull(dsShokuin.Tables(0).Rows(i).Item("keisan_taisho")) AndAlso dsShokuin.Tables(0).Rows(i).Item("keisan_taisho") = "1")) Then
                drbefore = dsShokuin.Tables(0).Rows(i)
                ' The two min_ruisekikeiken counters passed here are added to the row's own
                ' RUISEKIKEIKEN_YEAR and RUISEKIKEIKEN_MONTH, and calc_total_YM turns the sums
                ' into the string stored on the row; TryParse leaves 0 when those columns are
                ' blank.
                Frm_Print_HeikinKinzokunensuu.GetGenKinzokuYM(drbefore, min_ruisekikeiken_year, min_ruisekikeiken_month, reDate, "999.00")
                Integer.TryParse(drbefore("RUISEKIKEIKEN_YEAR").ToString(), ruisekikeiken_year)
                Integer.TryParse(drbefore("RUISEKIKEIKEN_MONTH").ToString(), ruisekikeiken_month)
                befor_min_keikaku_nensu = Frm_Print_HeikinKinzokunensuu.calc_total_YM(min_ruisekikeiken_year + ruisekikeiken_year, min_ruisekikeiken_month + ruisekikeiken_month)
            Else
                befor_min_keikaku_nensu = ""
            End If

            ' Remembered so that the next rows taking the first branch copy this same value,
            ' including an empty one.
            before_yobi06 = befor_min_keikaku_nensu

            dsShokuin.Tables(0).Rows(i).Item("keiken_nensu") = befor_min_keikaku_nensu
        Next i
        ''ソート順修正ここまで↑

        '　賃金改善処遇臨時特例の職員情報の出力を行う
        ExcelOutput_ShoguKaizen2(dsParam, rownum, MIN_TEKIYOU_START, jiten, jissiTsukisu, TextBox1.Text, dsShokuin.Tables(0))

        ' Forces a collection after the COM objects are released, so the Excel process can exit
        ' once no runtime wrappers remain.
        GC.Collect()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Excelの計画書に書き込みを行う
    ''' </summary>
    ''' <param name="dsParam"></param>
    ''' <param name="rownum"></param>
    ''' <param name="taishouYYYYMM"></param>
    ''' <param name="jiten"></param>
    ''' <param name="jissiTsukisu"></param>
    ''' <param name="shoriTaishoFile"></param>
    ''' <remarks></remarks>
    Private Sub ExcelOutput_ShoguKaizen2(dsParam As DataSet, rownum As Integer, taishouYYYYMM As String, jiten As String, jissiTsukisu As Integer, shoriTaishoFile As String, dt職員情報 As DataTable)
        ' Excel output for one facility: it works on a timestamped copy of the chosen workbook,
        ' writes the basic-data and staff sheets, saves the copy, then saves it again to a
        ' user-chosen path and deletes the copy.
        Cursor.Current = Cursors.WaitCursor

        Dim shisetsuSbtCD As String = ""
        ' The first row of M_SHISETSUJOHO in dsParam is assumed to exist; IsError only returns
        ' False after filling that table.
        shisetsuSbtCD = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_SBT")
        '公定価格算定種別の設定
        Dim kouteikakakuSanteiShubetu = shisetsuSbtCD
        Dim shisetusuSbtType As String = ""

        ' Only category 12 is remapped: facility type 09 becomes 12, 10 becomes 13, and anything
        ' else, including a null type recorded as the text null, becomes 14.
        Select Case shisetsuSbtCD
            Case "12" ' 施設・事業所種別が「事業所内保育」(Ａ・Ｂ・Ｃ型）の場合、施設タイプで種別を振り分ける
                If IsDBNull(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("shisetsu_type")) = False Then
                    shisetusuSbtType = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("shisetsu_type")
                Else
                    shisetusuSbtType = "null"
                End If
                Select Case shisetusuSbtType
                    Case "09"
                        kouteikakakuSanteiShubetu = "12"
                    Case "10"
                        kouteikakakuSanteiShubetu = "13"
                    Case Else
                        kouteikakakuSanteiShubetu = "14"
                End Select
        End Select
        ' The remapped code drives both the label written to row 6, column 3 and the billing
        ' category used for amount lookups.
        shisetsuSbtCD = kouteikakakuSanteiShubetu

        Dim shoriTaishoFileName As String = IO.Path.GetFileNameWithoutExtension(shoriTaishoFile)

        Dim fullpath As String = shoriTaishoFile
        '対象ファイルの存在確認(Excelフォーマット)
        If Not IO.File.Exists(fullpath) Then
            MessageBox.Show("ファイルが見つかりませんでした。" & vbCrLf, "処遇臨時特例実績報告の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The temporary copy is placed in CHINGIN_KEIKAKU_FOLDER.
        Dim TEMP_PATH As String = CHINGIN_KEIKAKU_FOLDER & "tmp_" & shoriTaishoFileName & "_" & txtShisetsuCd.Text & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx"
        ' Copying to a full path built from the file name, facility number and time to the second
        ' keeps the chosen file untouched and avoids clashing with earlier runs.
        Dim fullTmpPath = IO.Path.GetFullPath(TEMP_PATH)
        IO.File.Copy(fullpath, fullTmpPath, True)

        ' COM references are held in separate variables so the Finally block can release each one,
        ' children before the application.
        Dim xlsApp As Object = Nothing
        Dim xlsBooks As Object = Nothing
        Dim xlsBook As Object = Nothing
        Dim xlsSheets As Object = Nothing
        Dim targetSheet As Object = Nothing
        Dim targetSheet2 As Object = Nothing

        Try
            ' Excel オブジェクト生成
            Try
                ' Tries the version-independent ProgID first and falls back to the versioned one
                ' if that fails.
                xlsApp = CreateObject("Excel.Application")
            Catch ex As Exception
                xlsApp = CreateObject("Excel.Application.15")
            End Try

            Dim SHEET_NAME As String = "基礎データ貼付シート（保育所）"
            Dim SHEET_NAME_Shoin As String = "基礎データ貼付シート_職員"

            ' If no Excel instance was created, xlsSheets stays Nothing and the loop below throws
            ' into the outer Catch.
            If Not xlsApp Is Nothing Then
                ' Excel ブック オープン
                xlsBooks = xlsApp.Workbooks
                xlsBook = xlsBooks.Open(fullTmpPath)
                xlsSheets = xlsBook.Worksheets
            End If


            '対象シートが存在するかどうかチェックする
            Dim isSheetExist As Boolean = False
            Dim isSheetExist_Shoin As Boolean = False
            ' Both sheets must exist; each check ends with Exit Sub, and the Finally block still
            ' quits Excel and deletes the temporary copy.
            For Each xlsSheet In xlsSheets
                If xlsSheet.Name = SHEET_NAME Then
                    isSheetExist = True
                End If
                If xlsSheet.Name = SHEET_NAME_Shoin Then
                    isSheetExist_Shoin = True
                End If
            Next

            If Not isSheetExist Then
                MessageBox.Show("「基礎データ貼付シート」が見つかりませんでした。" & vbCrLf, "処遇臨時特例実績報告の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Not isSheetExist_Shoin Then
                MessageBox.Show("「基礎データ貼付シート_職員」が見つかりませんでした。" & vbCrLf, "処遇臨時特例実績報告の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Sheets are looked up by exact name, which the loop above has confirmed.
            targetSheet = xlsSheets(SHEET_NAME)

            Try
                'シートの保護解除
                If targetSheet.ProtectContents Then
                    ' Re-protecting with UserInterfaceOnly lets automation write cells while the
                    ' sheet stays locked for the user; a failure is only reported, and writing
                    ' continues.
                    targetSheet.Unprotect(cExcelPassword)
                    targetSheet.Protect(cExcelPassword, UserInterfaceOnly:=True)
                End If

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                OutDebugLog(strUser_Id & " " & ex.Message, "")
            End Try

            Select Case shisetsuSbtCD
                Case "01" '保育所
                    targetSheet.Cells(6, 3).Value = "保育所"

                    ' JOIN対応
                    Dim keiyakuKajishoThisMonthARubaito = 0
                    ' The next-month value is filled only when the divided-facility lookup returns
                    ' a non-negative total.
                    Dim keiyakuKajishoNextMonthARubaito = 0
                    Dim TEIIN_GOUKEI = 0
                    Dim NAYOSEKI_CHINGIN_SHISETSU = ""
                    ' Val tolerates blank or non-numeric master values and yields 0, so a missing
                    ' field adds nothing to the sum.
                    keiyakuKajishoThisMonthARubaito = CInt(Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("RIYOTEIINN_1_SHOUKEI_HON").ToString.Trim()) +
                                     Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("RIYOTEIINN_23_GOUKEI_HON").ToString.Trim()))

                    ' 分園の場合　施設が分割時期のため施設マスタに分園の利用定員が存在しない場合は、分園の利用定員は施設マスタから取得する
                    TEIIN_GOUKEI = マスタ事業所情報.getTaenGokeiTeiin1(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("BUNEN_KBN").ToString.Trim(), dsParam.Tables("M_SHISETSUJOHO").Rows(0)("BUNEN_UMU").ToString.Trim(), dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_NO").ToString.Trim(), startDate, "")
                    ' A negative result from getTaenGokeiTeiin1 means no separate figure was
                    ' found, so only this facility's capacity is used; otherwise the two are
                    ' added, for example 60 plus 30 gives 90.
                    If TEIIN_GOUKEI < 0 Then
                        TEIIN_GOUKEI = keiyakuKajishoThisMonthARubaito
                    Else
                        keiyakuKajishoNextMonthARubaito = TEIIN_GOUKEI
                        TEIIN_GOUKEI = TEIIN_GOUKEI + keiyakuKajishoThisMonthARubaito
                    End If

                    ' Capacity is turned into a ten-wide band label written to row 11, column 3.
                    Select Case (TEIIN_GOUKEI)
                        Case <= 20
                            NAYOSEKI_CHINGIN_SHISETSU = "20人"
                        Case <= 240
                            ' A total ending in 0 closes its band: 40 gives Floor(4)*10-10+1, so
                            ' 31人～40人. Other totals open the next band: 235 gives 231人～240人.
                            NAYOSEKI_CHINGIN_SHISETSU =
                            IIf(TEIIN_GOUKEI.ToString.Substring(TEIIN_GOUKEI.ToString.Length - 1, 1) = 0, Math.Floor(TEIIN_GOUKEI / 10) * 10 - 10 + 1 & "人～" & Math.Floor(TEIIN_GOUKEI / 10) * 10 & "人", Math.Floor(TEIIN_GOUKEI / 10) * 10 + 1 & "人～" & Math.Floor(TEIIN_GOUKEI / 10) * 10 + 10 & "人")
                        ' Anything above 240 is capped to the top band label.
                        Case > 240
                            NAYOSEKI_CHINGIN_SHISETSU = "231人～240人"
                        Case Else
                            NAYOSEKI_CHINGIN_SHISETSU = ""
                    End Select

                    targetSheet.Cells(11, 3).Value = NAYOSEKI_CHINGIN_SHISETSU

                    ' The two capacity cells in column 11 are filled only for division code 1 with
                    ' 分園 present, or division code 2; otherwise they are cleared.
                    If (ndrShisetsuData("BUNEN_KBN").ToString.Trim() = "1" AndAlso
                        ndrShisetsuData("BUNEN_UMU").ToString.Trim() = "1") OrElse
                        ndrShisetsuData("BUNEN_KBN").ToString.Trim() = "2" Then

                        targetSheet.Cells(6, 11).Value = keiyakuKajishoThisMonthARubaito
                        targetSheet.Cells(7, 11).Value = keiyakuKajishoNextMonthARubaito

                    Else
                        targetSheet.Cells(6, 11).Value = ""
                        targetSheet.Cells(7, 11).Value = ""
                    End If

                Case "02" '幼稚園
                    targetSheet.Cells(6, 3).Value = "幼稚園"

                Case "03" '幼保連携型認定こども園
                    targetSheet.Cells(6, 3).Value = "幼保連携型認定こども園"

                Case "04" '幼稚園型認定こども園
                    targetSheet.Cells(6, 3).Value = "幼稚園型認定こども園"

                Case "05" '保育所型認定こども園
                    targetSheet.Cells(6, 3).Value = "保育所型認定こども園"

                Case "06" '地方型認定こども園
                    targetSheet.Cells(6, 3).Value = "地方型認定こども園"

                Case "07" '小規模保育Ａ型
                    targetSheet.Cells(6, 3).Value = "小規模保育Ａ型"

                Case "08" '小規模保育Ｂ型
                    targetSheet.Cells(6, 3).Value = "小規模保育Ｂ型"

                Case "09" '小規模保育Ｃ型
                    targetSheet.Cells(6, 3).Value = "小規模保育Ｃ型"

                Case "10" '家庭的保育
                    targetSheet.Cells(6, 3).Value = "家庭的保育"

                Case "11" '居宅訪問型保育
                    targetSheet.Cells(6, 3).Value = "居宅訪問型保育"

                Case "12" '事業所内保育（Ａ型）
                    targetSheet.Cells(6, 3).Value = "事業所内保育（Ａ型）"

                Case "13" '事業所内保育（Ｂ型）
                    targetSheet.Cells(6, 3).Value = "事業所内保育（Ｂ型）"

                Case "14" '事業所内保育（２０人以上）
                    targetSheet.Cells(6, 3).Value = "事業所内保育（２０人以上）"
            End Select

            ' Rows 7 to 10 of column 3 take facility number, name, corporation name, and the
            ' representative's title and name joined by a full-width space.
            targetSheet.Cells(7, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_NO")
            targetSheet.Cells(8, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_NAME")
            targetSheet.Cells(9, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("HOUJIN_NAME")
            targetSheet.Cells(10, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("DAIHOUSHASHOKUMEI") & "　" & dsParam.Tables("M_SHISETSUJOHO").Rows(0)("DAIHOUSHASHOKU_NAME")
            ' The trailing Trim removes padding from the text that DSet returns for the KASANRITSU
            ' code.
            targetSheet.Cells(12, 3).Value = DSet("020407", dsParam.Tables("M_SHISETSUJOHO").Rows(0)("KASANRITSU").ToString.Trim, False, 3).Trim

            Dim shisetsuDate As String = ""

            ' 和暦の書式で新規開設園の年度を生成する
            Dim dtfi As New CultureInfo("ja-JP")
            ' A ja-JP culture with JapaneseCalendar makes the gg and y format parts print the era
            ' and era year.
            dtfi.DateTimeFormat.Calendar = New JapaneseCalendar()

            ' Facilities whose start date is before 2022/04/01 are labelled as existing; later
            ' ones are labelled by fiscal year.
            If startDate < CDate("2022/04/01") Then
                shisetsuDate = "既存園"
            Else
                ' Subtracting three months maps an April-to-March fiscal year onto its calendar
                ' year: 2023/02/01 becomes 2022/11/01, so the label names the 2022 fiscal year in
                ' era form.
                shisetsuDate = startDate.AddMonths(-3).ToString("ggy年", dtfi) + "度新規開設園"
            End If

            targetSheet.Cells(11, 11).Value = shisetsuDate

            ' 加算区分を求めている
            Dim keisanKubun As String
            ' Billing category for the amount lookups; facilities that map to 03 also get category
            ' 04 amounts added below.
            keisanKubun = GetKoteikakakuSanteiShubetsu(shisetsuSbtCD, shisetusuSbtType)

            ' 特例実績の金額を取得する
            Dim sumJisseki03J31 As String = "0" ' 2月
            ' Code 898 with the 2022/3/1 billing month fills the February cell; a failed lookup
            ' returns 0.
            sumJisseki03J31 = GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/3/1"), "898", keisanKubun)
            ' For category 03 the category 04 amount for the same month and code is added; CLng
            ' converts the string results before adding.
            If keisanKubun = "03" Then
                sumJisseki03J31 = CLng(sumJisseki03J31) + CLng(GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/3/1"), "898", "04"))
            End If

            ' Row 1 of column 30 gets the February amount only when the facility started by
            ' 2022/03/01; later starters get 0.
            targetSheet.Cells(1, 30).Value = If(startDate <= CDate("2022/03/01"), sumJisseki03J31, "0")

            Dim sumJisseki04J31 As String = "0" ' 3月
            ' The 2022/4/1 billing month supplies the March figure written to row 2, column 30.
            sumJisseki04J31 = GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/4/1"), "898", keisanKubun)
            If keisanKubun = "03" Then
                sumJisseki04J31 = CLng(sumJisseki04J31) + CLng(GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/4/1"), "898", "04"))
            End If
            targetSheet.Cells(2, 30).Value = sumJisseki04J31

            Dim sumJisseki05J31 As String = "0" ' 4月
            sumJisseki05J31 = GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/4/1"), "898", keisanKubun)
            If keisanKubun = "03" Then
                sumJisseki05J31 = CLng(sumJisseki05J31) + CLng(GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/4/1"), "898", "04"))
            End If
            targetSheet.Cells(3, 30).Value = (CDbl(sumJisseki05J31) - CDbl(sumJisseki04J31))
            LogClass.OutDebugLog("４月の金額 " & sumJisseki05J31, "")

            ' The same February and March pattern is repeated for code 899 into rows 4 and 5 of
            ' column 30.
            Dim sumJisseki03J31_2 As String = "0" ' 2月
            sumJisseki03J31_2 = GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/3/1"), "899", keisanKubun)
            If keisanKubun = "03" Then
                sumJisseki03J31_2 = CLng(sumJisseki03J31_2) + CLng(GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/3/1"), "899", "04"))
            End If
            ' The same start-date guard applies, so facilities opened after March get 0 for
            ' February.
            targetSheet.Cells(4, 30).Value = If(startDate <= CDate("2022/03/01"), sumJisseki03J31_2, "0")

            Dim sumJisseki04J31_2 As String = "0" ' 3月
            sumJisseki04J31_2 = GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/4/1"), "899", keisanKubun)
            If keisanKubun = "03" Then
                sumJisseki04J31_2 = CLng(sumJisseki04J31_2) + CLng(GetHojoJissekigaku(txtShisetsuCd.Text, CDate("2022/4/1"), "899", "04"))
            End If
            targetSheet.Cells(5, 30).Value = (sumJisseki04J31_2)

            '職員情報の2次元配列の取得・作成ここから↓
            targetSheet2 = xlsSheets(SHEET_NAME_Shoin)
            ' Staff rows go onto the staff sheet as one two-dimensional array, starting at row 4,
            ' column 2, so one COM call writes the whole block.
            Dim workRng As Object = Nothing
            Dim startRow As Object = Nothing
            Dim endRow As Object = Nothing

            'シートの範囲指定
            Dim intRow部分 As Integer = 4
            Dim intCol部分 As Integer = 2

            Dim start部分 As Integer = 4
            Dim end部分 As Integer = 11

            Dim cellValue(,) As Object = Nothing
            Dim intRow全体 As Integer = dt職員情報.Rows.Count

            start部分 = intRow全体

            Dim start列 As Integer = 8

            ' The array is sized to the staff row count by 11 columns, matching the 11-column
            ' target range from column 2 to column 12.
            ReDim cellValue(intRow全体 - 1, end部分 - 1)

            For irow As Integer = 0 To intRow全体 - 1
                ' Source columns start at index 8, so the first eight query columns are not
                ' written; each value is converted to text first.
                For icol As Integer = start列 To dt職員情報.Columns.Count - start列 - 1
                    cellValue(irow, icol - start列) = dt職員情報.Rows(irow)(icol).ToString()
                Next
            Next

            '出力先のセルの範囲の取得
            startRow = targetSheet2.Cells(intRow部分, intCol部分)
            ' The end cell is at row 4 plus rowcount minus 1 and column 12; for 30 staff that is
            ' row 33.
            endRow = targetSheet2.Cells(intRow部分 + intRow全体 - 1, intCol部分 + end部分 - 1)

            '一気に出力
            workRng = targetSheet2.Range(startRow, endRow)
            ' Assigning the array to Range.Value writes every cell in one call instead of one call
            ' per cell.
            workRng.Value = cellValue

            '参照の開放
            ReleaseComObject(workRng)
            workRng = Nothing
            ReleaseComObject(startRow)
            startRow = Nothing
            ReleaseComObject(endRow)
            endRow = Nothing


            ' Activating the basic-data sheet makes it the sheet shown when the saved workbook is
            ' opened.
            xlsBook.Worksheets(SHEET_NAME).Activate()
            ' Saves the temporary copy first; the user's copy below is a SaveAs of this same
            ' workbook.
            xlsBook.Save()

            'ユーザーにファイル出力先を聞く
            Dim sfd As New SaveFileDialog()
            sfd.Title = "名前を付けて保存"
            'デフォルトのフォルダを選択する
            sfd.InitialDirectory = CHINGIN_KEIKAKU_FOLDER
            'デフォルトのファイル名を設定する
            sfd.FileName = "職員臨時特例実績報告書_" & txtShisetsuNm.Text & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".xlsx"
            'ファイルの種類を選択する
            sfd.Filter = "Excelファイル|*.xlsx"
            sfd.RestoreDirectory = True
            '存在しないファイル名が指定された時、確認メッセージを表示しない
            sfd.CreatePrompt = False
            '既に存在するファイル名が指定された時、警告メッセージを表示する
            sfd.OverwritePrompt = True


            ' Cancelling the save dialog leaves no output, because the temporary copy is deleted
            ' in Finally.
            If sfd.ShowDialog() = DialogResult.OK Then
                Dim noFileName = sfd.FileName
                ' Excel's own overwrite prompt is suppressed during SaveAs because the save dialog
                ' has already asked about overwriting.
                xlsApp.DisplayAlerts = False
                xlsBook.Saveas(noFileName)
                xlsApp.DisplayAlerts = True
                MsgBox(sfd.FileName & "を出力しました。" & vbCrLf & "保存先のフォルダを開きます。", MsgBoxStyle.Information, "情報")
                sfd.Dispose()

                OutDebugLog(strUser_Id & " 【" & shoriTaishoFileName & "Excel出力】", "")

                'セーブしたパスのフォルダを開く
                Dim direName As String = IO.Path.GetDirectoryName(noFileName) ' フォルダ名のみをstring型に取得
                ' Ensures the folder exists before Explorer opens it.
                If Not IO.Directory.Exists(direName) Then                     '　フォルダの存在確認
                    IO.Directory.CreateDirectory(direName)                    '　フォルダが無ければ作成
                End If
                System.Diagnostics.Process.Start("EXPLORER.EXE", direName)

            End If

            ' The workbook is closed before Finally quits the application.
            xlsBook.Close()

        Catch ex As Exception
            ' Any COM or file error ends the run with a message and a log entry; Finally still
            ' runs.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            Exit Sub
        Finally

            ' Release runs from sheets up to the application; Quit is called with alerts off so no
            ' prompt blocks the shutdown.
            If Not targetSheet2 Is Nothing Then ReleaseComObject(targetSheet2) : targetSheet2 = Nothing
            If Not targetSheet Is Nothing Then ReleaseComObject(targetSheet) : targetSheet = Nothing
            If Not xlsSheets Is Nothing Then ReleaseComObject(xlsSheets) : xlsSheets = Nothing
            If Not xlsBook Is Nothing Then ReleaseComObject(xlsBook) : xlsBook = Nothing
            If Not xlsBooks Is Nothing Then ReleaseComObject(xlsBooks) : xlsBooks = Nothing
            If Not xlsApp Is Nothing Then xlsApp.DisplayAlerts = False : xlsApp.Quit() : ReleaseComObject(xlsApp) : xlsApp = Nothing

            ' テンポラリファイルの削除
            Try
                ' Deleting the temporary copy is best effort; a failure, for example a file still
                ' locked, is ignored.
                IO.File.Delete(fullTmpPath)
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタンの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        ' Closing the form drops its state; the next open reloads the file snapshot.
        Me.Close()

    End Sub

    ''' <summary>
    ''' 施設・事業所「検索」ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        ' Records the search dialog in the shared form history before showing it.
        Dim frm As New Frm_Serch_Shisetsu
        'フォーム履歴
        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        frm.ShowDialog(Me)
        ' ndrShisetsuData is read again after the dialog so the text boxes show whatever facility
        ' it holds then.
        frm.Dispose()

        '施設・事業所情報
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)
    End Sub

#Region "ドラッグアンドドロップ"
    ''' <summary>
    ''' ドラッグされたデータがButton2等に入った時に発生するイベントを処理する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Button2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Button2.DragEnter, TextBox1.DragEnter, Button1.DragEnter

        ' Files from Explorer are accepted only when exactly one is dragged, so the drop handler
        ' can take the last path as the only one.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドラッグされているファイルが１つの場合のみ、ドロップを許可
            Dim filenames = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If filenames.Length <> 1 Then
                e.Effect = DragDropEffects.None

                Exit Sub
            End If

        ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
            ' Outlook attachments arrive as a FileGroupDescriptor stream; a missing or empty
            ' stream is refused.
            If e.Data.GetData("FileGroupDescriptor") IsNot Nothing Then
                Dim filenames As IO.MemoryStream = CType(e.Data.GetData("FileGroupDescriptor"), IO.MemoryStream)
                If filenames.Length < 1 Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
            Else
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
        End If

        'ドラッグされたデータ形式を調べ、適切な効果を選択
        e.Effect = DragDropEffects.Copy

    End Sub


    ''' <summary>
    ''' ドロップされたファイルを取得
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Button2_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Button2.DragDrop, TextBox1.DragDrop, Button1.DragDrop
        ' Handles a drop: the file ends up in the report folder, being unzipped there if it is a
        ' zip, and its path goes into TextBox1.
        Dim SpecialName As String = ""
        Dim fullpath As String = ""
        Try

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then

                'ドロップされたファイルの一覧を取得
                Dim dropFiles() As String
                dropFiles = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
                ' DragEnter allows only one file, so the last element is the dropped file.
                For Each file As String In dropFiles
                    SpecialName = file
                Next
                fullpath = SpecialName
                SpecialName = IO.Path.GetFileName(fullpath)

            ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
                ' outlookからDrag-and-Drop
                ' ファイル名を取得する
                Dim strm As IO.Stream = CType(e.Data.GetData("FileGroupDescriptor"), IO.Stream)
                ' ストリームを読み込む
                Dim contents As Byte() = New Byte(512) {}
                ' Reads up to 512 bytes of the descriptor, enough to reach the name field.
                strm.Read(contents, 0, 512)
                ' 76バイト以降に\0で終端されたファイル名が入る
                Dim i As Integer = 0
                ' Counts bytes from the name start through the first zero byte, so i includes the
                ' terminator.
                For index As Integer = 76 To contents.Length
                    i += 1
                    If (contents(index) = 0) Then
                        Exit For
                    End If
                Next

                ' Length is i-1, which drops the terminator: for a two-byte name followed by zero,
                ' i is 3 and two bytes are copied.
                Dim fileNameBytes As Byte() = New Byte(i - 2) {}
                Dim j As Integer = 0
                For index As Integer = 76 To 76 + fileNameBytes.Length - 1
                    fileNameBytes(j) = contents(index)
                    j = j + 1
                Next

                Dim builder As New System.Text.StringBuilder(200)
                ' Code page 932 is Shift-JIS; GetFileName strips any directory part from the
                ' decoded name.
                builder.Append(System.Text.Encoding.GetEncoding(932).GetString(fileNameBytes))
                SpecialName = IO.Path.GetFileName(builder.ToString())
                strm.Close()
                fullpath = IO.Path.GetTempPath + SpecialName

                ' The attachment bytes come from FileContents and are written to the temp folder
                ' under the decoded name.
                Dim outlookStream As IO.MemoryStream = CType(e.Data.GetData("FileContents", True), IO.MemoryStream)
                If outlookStream Is Nothing Then
                    OutDebugLog(strUser_Id & " ファイルが空です。:" & fullpath, "")
                    MessageBox.Show("ファイルの取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                Dim b(CInt(outlookStream.Length) - 1) As Byte
                outlookStream.Position = 0
                outlookStream.Read(b, 0, CInt(outlookStream.Length))

                If Not outlookStream Is Nothing Then outlookStream.Close()
                IO.File.WriteAllBytes(fullpath, b)
            End If

            ' From here both Explorer and Outlook drops are handled alike, using fullpath.
            If IO.File.Exists(fullpath) Then
                Dim directoryName As String = CHINGIN_KEIKAKU_FOLDER
                If IO.Path.GetExtension(fullpath).ToLower() = ".zip" Then
                    '解凍する
                    Dim retArry() As String = UnZip(fullpath, directoryName)
                    If retArry Is Nothing Then
                        MessageBox.Show("Excelファイルが存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    ElseIf retArry.Length >= 1 AndAlso retArry(0) = ERR_HUICCHI Then
                        directoryName = ""
                        SpecialName = ""
                    ElseIf retArry.Length <= 1 Then
                        ' One extracted workbook becomes the target; its entry name is joined to
                        ' the report folder path.
                        If retArry.Length = 1 Then
                            SpecialName = retArry(0)
                        End If
                    Else
                        directoryName = ""
                        SpecialName = ""
                    End If
                Else
                    ' Non-zip files are copied into the report folder unless they are already
                    ' there; AllDialogs shows the system progress and overwrite prompts, and a
                    ' cancel does nothing.
                    If fullpath <> directoryName & SpecialName Then
                        My.Computer.FileSystem.CopyFile(fullpath, directoryName & SpecialName,
                                              Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
                                              Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                    End If
                End If
                ' The target path is set even when cleared to an empty string above.
                TextBox1.Text = directoryName & SpecialName

            Else
                ' Reached when an Explorer drop yielded no path or the path no longer exists.
                OutDebugLog(strUser_Id & " ファイルの取得に失敗しました。:" & fullpath, "")
                MessageBox.Show("ファイルの取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            MessageBox.Show(ex.Message, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    ''' <summary>
    ''' Button2
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    ''' <summary>
    ''' Button2
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Paint(sender As Object, e As PaintEventArgs) Handles Button2.Paint
        ' Draws a dotted 5-pixel blue border around Button2 to mark it as the drop area.
        MyBase.OnPaint(e)

        Using myPen As New Pen(Color.DodgerBlue, 5)
            myPen.DashStyle = Drawing2D.DashStyle.Dot
            ' Width and Height are read late-bound from sender, and one pixel is subtracted so the
            ' rectangle fits inside the control.
            e.Graphics.DrawRectangle(myPen, 0, 0, sender.Width - 1, sender.Height - 1)
        End Using

    End Sub

    ''' <summary>
    ''' ファイル格納ボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Creates the report folder if needed so Explorer opens it instead of failing.
        If Not IO.Directory.Exists(CHINGIN_KEIKAKU_FOLDER) Then
            IO.Directory.CreateDirectory(CHINGIN_KEIKAKU_FOLDER)
        End If

        System.Diagnostics.Process.Start("EXPLORER.EXE", CHINGIN_KEIKAKU_FOLDER)

    End Sub
#End Region

#End Region


#Region "内部処理"

    ''' <summary>
    ''' エラーチェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsError() As Boolean

        '処理クリア
        If dsParam IsNot Nothing Then dsParam = Nothing
        ' Clears every value set by the previous run, so a failure below leaves no stale data.
        dsParam = New DataSet
        rownum = 0
        jiten = ""
        MIN_TEKIYOU_START = ""
        jissiTsukisu = 0

        '2022年度の施設情報が存在しない場合、エラーメッセージを表示
        Dim Ketuyear As String = CDate("2022/04/01").Year.ToString
        Dim dsShisetsu As New DataSet
        Dim dsShokuin As New DataSet

        ' Tries 2022/02/01, then 03/01, then 04/01, and finally the first record in the 2022
        ' fiscal year; the first lookup that returns True fills both datasets.
        If マスタ事業所情報.Get_SHISETSU_Info(CDate("2022/02/01"), ndrShisetsuData("SHISETSU_NO"), dsShisetsu, dsShokuin) = False Then
            If マスタ事業所情報.Get_SHISETSU_Info(CDate("2022/03/01"), ndrShisetsuData("SHISETSU_NO"), dsShisetsu, dsShokuin) = False Then
                If マスタ事業所情報.Get_SHISETSU_Info(CDate("2022/04/01"), ndrShisetsuData("SHISETSU_NO"), dsShisetsu, dsShokuin) = False Then
                    '見つからない場合、次年度最初のデータを取得
                    If マスタ事業所情報.Get_SHISETSU_Info_NendonaiSaisho(Ketuyear, ndrShisetsuData("SHISETSU_NO"), dsShisetsu, dsShokuin) = False Then
                        MessageBox.Show("2022年度の施設情報が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return True
                    End If
                End If
            End If
        End If

        ' Tables are copied because a DataTable can belong to only one DataSet at a time.
        dsParam.Tables.Add(dsShisetsu.Tables(0).Copy())
        dsParam.Tables.Add(dsShokuin.Tables(0).Copy())


        '施設の適用開始年月から開始日付を求める
        MIN_TEKIYOU_START = dsShisetsu.Tables(0).Rows(0)("SHISETSU_TEKIYOU_START")

        ' Builds yyyy/MM/01 from the first six characters; the string is converted to Date on
        ' assignment, so a malformed value throws.
        startDate = Mid(MIN_TEKIYOU_START, 1, 4) & "/" & Mid(MIN_TEKIYOU_START, 5, 2) & "/01"

        Return False

    End Function

    ''' <summary>
    ''' 処理対象を選択する（「印刷」で処理するために選択されたファイルを引数に渡す）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectShoriFile() As String
        ' Returns an empty string when the dialog is cancelled, which the caller treats as no file
        ' selected.
        Dim ファイル名 As String = ""
        Dim ofd As New OpenFileDialog()

        'ダイアログのタイトルを指定する
        ofd.InitialDirectory = CHINGIN_KEIKAKU_FOLDER
        ' The dialog opens in the report folder and accepts .xlsx, .xls and .xlsm files.
        ofd.Title = "処遇臨時特例実績報告Excelを選択してください。選択されたファイルの「基礎データ貼付シート」に、請求ソフトのデータが設定されたファイルが新しく作成されます。"

        'ダイアログを表示する
        ofd.Filter = "Excel ファイル|*.xlsx;*.xls;*.xlsm"
        ofd.RestoreDirectory = True
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ファイル名 = ofd.FileName

            ofd.Dispose()
        Else

            ofd.Dispose()
        End If
        Return ファイル名
    End Function


    ''' <summary>
    ''' ファイル名を取得する（Excelファイルのみを対象とする）
    ''' </summary>
    ''' <param name="taishoFolder"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetExcelFileName(ByVal taishoFolder As String) As List(Of String)
        ' The folder is created if missing, so the listing below never fails on a missing
        ' directory.
        If Not IO.Directory.Exists(taishoFolder) Then
            IO.Directory.CreateDirectory(taishoFolder)
        End If


        Dim excelFile As New List(Of String)

        Dim files As IEnumerable(Of String)

        ' Only top-level .xlsx files are listed; the paths returned are full paths within the
        ' folder.
        files = IO.Directory.EnumerateFiles(taishoFolder, "*.xlsx", IO.SearchOption.TopDirectoryOnly)

        If files.Count > 0 Then
            For Each item In files
                excelFile.Add(item)
            Next
        End If

        Return excelFile
    End Function

    ''' <summary>
    ''' ファイルを解凍する
    ''' </summary>
    ''' <param name="kaitoFilename"></param>
    ''' <param name="kaitoSaki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UnZip(ByVal kaitoFilename As String,
                           ByVal kaitoSaki As String) As String()


        ' Stays Nothing if no .xlsx entry is extracted, which the drop handler reports as no Excel
        ' file.
        Dim fileNameArray() As String = Nothing
        Dim dtCnt As Integer = 0

        Dim dialogStr As String = ""
        Try
            'Shift-JIS を使用する
            Dim ro As New Ionic.Zip.ReadOptions
            ro.StatusMessageWriter = System.Console.Out
            ' Entry names are decoded as Shift-JIS, code page 932, so Japanese file names inside
            ' the archive come out correctly.
            ro.Encoding = System.Text.Encoding.GetEncoding(932)

            Using zip As ZipFile = ZipFile.Read(kaitoFilename, ro)
                ' Routes existing-file conflicts to zip_ExtractProgress, which asks the user about
                ' each one.
                AddHandler zip.ExtractProgress, New EventHandler(Of ExtractProgressEventArgs)(AddressOf Me.zip_ExtractProgress)
                ' Only the first entry is checked for encryption; the password entered then is
                ' applied to every extracted entry, and a cancelled dialog leaves it empty.
                If zip(0).UsesEncryption Then
                    Dim objDialog As New Frm_Dialog_DB()
                    Dim objReturn As DialogResult
                    objDialog = New Frm_Dialog_DB
                    'フォーム履歴
                    intFormCnt += 1
                    aryFormNm(intFormCnt) = "パスワードを入力してください。"

                    strDialogTitle = "処遇臨時特例実績報告"
                    'パスワード入力欄を初期化
                    objDialog.txtPassWord.Text = ""
                    objReturn = objDialog.ShowDialog(Me)
                    'セットされたパスワードを圧縮ファイルに適用する
                    If objReturn = DialogResult.OK Then
                        dialogStr = objDialog.PassWord
                    End If
                End If
                ' Entries are filtered by the .xlsx extension; the comparison is case-sensitive,
                ' and other entries are skipped.
                For Each e As ZipEntry In zip
                    If IO.Path.GetExtension(e.FileName) = ".xlsx" Then
                        ' Entries whose path would resolve outside the target folder are skipped.
                        If Not IsInsideFolder(kaitoSaki, e.FileName) Then
                            Continue For
                        End If
                        ' 指定されたディレクトリへ指定されたパスで解凍する
                        e.ExtractExistingFile = ExtractExistingFileAction.InvokeExtractProgressEvent
                        e.Password = dialogStr
                        e.Extract(kaitoSaki)
                        ' Grows the array by one element for each extracted entry, keeping earlier
                        ' names.
                        ReDim Preserve fileNameArray(0 To dtCnt)
                        fileNameArray(dtCnt) = e.FileName
                        dtCnt += 1
                    End If
                Next
            End Using
        Catch ex As BadPasswordException
            ' A wrong password replaces any names collected so far with the single sentinel
            ' element.
            MessageBox.Show("パスワードが一致しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReDim fileNameArray(0)
            fileNameArray(0) = ERR_HUICCHI
        End Try
        Return fileNameArray
    End Function

    ''' <summary>
    ''' 解凍先のパスが指定フォルダ内に収まるか確認する
    ''' </summary>
    ''' <param name="baseFolder"></param>
    ''' <param name="entryName"></param>
    ''' <returns></returns>
    Private Function IsInsideFolder(ByVal baseFolder As String, ByVal entryName As String) As Boolean
        Try
            ' An empty base falls back to the current directory; a trailing separator is added so
            ' C:\a\b does not match C:\a\bc.
            Dim baseFull As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
            If Not baseFull.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then
                baseFull &= IO.Path.DirectorySeparatorChar
            End If
            ' Forward slashes are converted before combining, and GetFullPath collapses ..
            ' segments; for example, an entry named ..\x.xlsx resolves outside the base and is
            ' rejected.
            Dim target As String = IO.Path.GetFullPath(IO.Path.Combine(baseFull, entryName.Replace("/"c, "\"c)))
            Return target.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Paths that cannot be resolved are treated as outside and skipped.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 上書き制御 zip_ExtractProgress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub zip_ExtractProgress(ByVal sender As Object, ByVal e As ExtractProgressEventArgs)
        ' 解凍先に同名のファイルがある場合
        If e.EventType = ZipProgressEventType.Extracting_ExtractEntryWouldOverwrite Then

            ' チェックする解凍先のファイル名
            Dim fileNameWk As String = System.IO.Path.Combine(e.ExtractLocation, e.CurrentEntry.FileName.Replace("/"c, "\"c))

            ' 上書きするかどうか確認する
            Dim result As DialogResult = MessageBox.Show(Me,
                                                         "'" & fileNameWk & "'はすでに存在します。" & vbCrLf &
                                                         "上書きしますか？", "上書きの確認", MessageBoxButtons.YesNo,
                                                         MessageBoxIcon.Question)

            ' 上書き設定の更新
            If result = DialogResult.Yes Then
                ' Yes overwrites just this entry; No leaves the existing file in place.
                e.CurrentEntry.ExtractExistingFile = ExtractExistingFileAction.OverwriteSilently
            ElseIf result = DialogResult.No Then
                e.CurrentEntry.ExtractExistingFile = ExtractExistingFileAction.DoNotOverwrite
            End If
        End If
    End Sub

    ''' <summary>
    ''' 臨時特例の実績金額を取得する
    ''' </summary>
    ''' <param name="wShisetsu_No"></param>
    ''' <param name="iKijunDT"></param>
    ''' <param name="str保育所変数種別WK"></param>
    ''' <param name="公定価格算定種別"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHojoJissekigaku(ByVal wShisetsu_No As String, ByVal iKijunDT As DateTime, ByVal str保育所変数種別WK As String, ByVal 公定価格算定種別 As String) As String

        ' Looks up the highest version for the facility and month, then reads the amount row whose
        ' code is the variable code, the billing category and 00 joined together, for example 898,
        ' 02 and 00 give 8980200.
        Dim maxHan As Integer = 0
        Dim seikyukeisanno As String = str保育所変数種別WK & 公定価格算定種別 & "00"

        '初期化
        Dim seikyu_tanka_t As String = "0"
        Dim seikyu_suryo_t As String = "0"
        Dim seikyu_kingk_t As String = "0"
        Dim bln金額取得処理 As Boolean
        Try

            ' The DateTime is passed to a String parameter, so its text form is sliced there; the
            ' version lookup result flag is not checked.
            Get_Max_HAN_NO_SHISETSU_COPYMOTO_RINJI(iKijunDT, wShisetsu_No, 0, maxHan)

            LogClass.OutDebugLog("臨時特例　版： " & maxHan & ", " & wShisetsu_No & ", " & iKijunDT & ", " & str保育所変数種別WK & ", " & 公定価格算定種別, "")
            '金額の取得
            bln金額取得処理 = Get_t_seikyum_ss_code_SEIKYUCD_RINJI(iKijunDT, wShisetsu_No, maxHan, seikyukeisanno, seikyu_tanka_t, seikyu_suryo_t, seikyu_kingk_t)

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Any database error yields the text 0, so the caller's CLng and CDbl still succeed.
            Return "0"
        End Try

        ' A missing amount row also yields 0.
        If bln金額取得処理 Then
            LogClass.OutDebugLog("金額取得処理 " & seikyu_kingk_t, "")
            Return seikyu_kingk_t
        End If

        Return "0"

    End Function

    ''' <summary>
    ''' 公定価格算定種別を取得する
    ''' </summary>
    ''' <param name="shisetsuSbt"></param>
    ''' <param name="shisetsuType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKoteikakakuSanteiShubetsu(ByVal shisetsuSbt As String, ByVal shisetsuType As String) As String

        ' Maps a facility category code to a billing category; for 12 the facility type is
        ' returned unchanged, and codes not listed give an empty string.
        Dim kouteikakakuSanteiShubetu As String = ""
        Dim kouteikakakuSanteiShubetuKBN As String = ""
        kouteikakakuSanteiShubetuKBN = shisetsuType

        '測定金額の計算
        Select Case shisetsuSbt

            Case "01" '保育所
                kouteikakakuSanteiShubetu = "02"

            Case "02" '幼稚園
                kouteikakakuSanteiShubetu = "01"

            ' All four 認定こども園 kinds share category 03, which is why the caller adds the category
            ' 04 amounts for this result.
            Case "03", "04", "05", "06" '幼保連携型・幼稚園型・保育所型・地方型認定こども園
                kouteikakakuSanteiShubetu = "03"

            Case "07" '小規模保育Ａ型
                kouteikakakuSanteiShubetu = "06"

            Case "08" '小規模保育Ｂ型
                kouteikakakuSanteiShubetu = "07"

            Case "09" '小規模保育Ｃ型
                kouteikakakuSanteiShubetu = "08"

            Case "10" '家庭的保育
                kouteikakakuSanteiShubetu = "05"

            Case "11" '居宅訪問型保育
                kouteikakakuSanteiShubetu = "12"

            Case "12" '事業所内保育（Ａ・Ｂ・Ｃ型）
                kouteikakakuSanteiShubetu = kouteikakakuSanteiShubetuKBN
        End Select

        LogClass.OutDebugLog("公定価格算定種別取得処理 " & kouteikakakuSanteiShubetu, "")

        Return kouteikakakuSanteiShubetu

    End Function

    ''' <summary>
    ''' 施設コード（過去）の最大版数を取得する
    ''' </summary>
    ''' <param name="iSHIKYUTAISYO_DATE"></param>
    ''' <param name="iSHISETSU_NO"></param>
    ''' <param name="iHAN_NO"></param>
    ''' <param name="oHAN_NO"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Get_Max_HAN_NO_SHISETSU_COPYMOTO_RINJI(ByVal iSHIKYUTAISYO_DATE As String, ByVal iSHISETSU_NO As String, iHAN_NO As Integer, ByRef oHAN_NO As Integer) As Boolean
        'パラメーター　ーー＞　支給対象日付、施設番号、版数
        'パラメーター　ーー＞　最大版数(True:データあり/False:データなし)

        'データアクセスオブジェクトの宣言
        Dim StrSql As String = ""
        ' 0 is the default result when the query returns no usable value.
        Dim maxHAN_NO = 0
        Dim flag = False

        '実処理[実データの取り込み]
        StrSql += vbCrLf & " SELECT "
        ' Version 0 is ranked above all others by mapping it to 100 for MAX, then mapped back:
        ' versions 0, 1 and 2 give 0, and versions 1 and 2 give 2.
        StrSql += vbCrLf & "       max(case when HAN_NO = 0 then 100 else HAN_NO end) AS HAN_NO "
        StrSql += vbCrLf & " FROM t_seikyum_ss_code "
        StrSql += vbCrLf & " WHERE "
        StrSql += vbCrLf & "   SHISETSU_NO       = @SHISETSU_NO"
        StrSql += vbCrLf & " AND "
        StrSql += vbCrLf & "   SHIKYUTAISYO_DATE = @SHIKYUTAISYO_DATE"
        ' A non-zero iHAN_NO restricts the search to earlier versions; the caller here passes 0,
        ' so every version is considered.
        If iHAN_NO <> 0 Then
            StrSql += vbCrLf & " AND "
            StrSql += vbCrLf & "   HAN_NO            < " & iHAN_NO
        End If

        Try

            Dim mcn As New Npgsql.NpgsqlConnection(DBCONNECTION)
            Dim McmdDB As New Npgsql.NpgsqlCommand
            Dim McdsType As New DataSet
            Dim McdaType As New Npgsql.NpgsqlDataAdapter(StrSql, mcn)
            McdaType.SelectCommand.Parameters.AddWithValue("@SHISETSU_NO", If(iSHISETSU_NO, ""))
            ' Assumes the date text starts yyyy/MM, for example 2022/03/01 0:00:00 becomes 202203.
            McdaType.SelectCommand.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", Strings.Left(iSHIKYUTAISYO_DATE, 4) & Strings.Mid(iSHIKYUTAISYO_DATE, 6, 2))

            'データセットにSELECT結果をセット


            McdaType.Fill(McdsType, "t_seikyum_ss_code")

            '実際の取得件数は取得結果数と一致しない。エラー処理の為、ｲﾝﾃﾞｯｸｽを初期～終了まで回し
            'データが入っていることを確認してから値を代入する

            Dim strIndex As Integer

            ' MAX without GROUP BY returns one row even when nothing matches, with a NULL that Val
            ' turns into 0, so the flag is True in that case too.
            If McdsType.Tables(0).Rows.Count > 0 Then
                For strIndex = 0 To McdsType.Tables(0).Rows.Count - 1
                    maxHAN_NO = Val(Trim(McdsType.Tables(0).Rows(strIndex)("HAN_NO").ToString))
                Next
                flag = True
            Else
                oHAN_NO = -1
                flag = False
            End If

            oHAN_NO = If(maxHAN_NO = 100, 0, maxHAN_NO)

        Catch ex As Exception
            ' On a database error the version is -1 and the result is False.
            oHAN_NO = -1
            flag = False
            OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try


        Return flag
    End Function

    ''' <summary>
    ''' 金額の取得する
    ''' </summary>
    ''' <param name="iKijunDT"></param>
    ''' <param name="iSHISETSU_NO"></param>
    ''' <param name="iHan_No"></param>
    ''' <param name="iSEIKYUCD"></param>
    ''' <param name="oTANKA"></param>
    ''' <param name="oSURYO"></param>
    ''' <param name="oKINGK"></param>
    ''' <returns></returns>
    ''' <remarks>支給対象日付の年月・施設番号・版数・請求額コードに一致する
    ''' 単価・数量・金額を取得する</remarks>
    Private Function Get_t_seikyum_ss_code_SEIKYUCD_RINJI(ByVal iKijunDT As DateTime,    'パラメーター ーー＞基準日付
                                                   ByVal iSHISETSU_NO As String,
                                                   ByVal iHan_No As String,
                                                   ByVal iSEIKYUCD As String,
                                                   ByRef oTANKA As Int64,
                                                   ByRef oSURYO As Decimal,
                                                   ByRef oKINGK As Int64) As Boolean
        'パラメーター　ーー＞　基準日付,施設番号、版数、請求額コード
        'パラメーター　ーー＞　単価、数量、金額
        'データアクセスオブジェクトの宣言
        Dim strSql As String = ""
        ' Outputs stay 0 when no row matches; if several rows match, the last one read wins.
        Dim rtnSeikyuTanka As Int64
        Dim rtnSeikyuSuryo As Decimal
        Dim rtnSeikyuKingk As Int64
        Dim flag As Boolean = False

        '必須条件追加
        strSql += vbCrLf & " SELECT "
        strSql += vbCrLf & "       * "
        strSql += vbCrLf & " FROM t_seikyum_ss_code "
        strSql += vbCrLf & " WHERE "
        strSql += vbCrLf & " shikyutaisyo_date  = @SHIKYUTAISYO_DATE"
        strSql += vbCrLf & " AND "
        strSql += vbCrLf & " SEIKYUCD           = @SEIKYUCD"
        strSql += vbCrLf & " AND "
        strSql += vbCrLf & " SHISETSU_NO        = @SHISETSU_NO"
        strSql += vbCrLf & " AND "
        strSql += vbCrLf & " HAN_NO             = @HAN_NO"


        Dim mcn As New Npgsql.NpgsqlConnection(DBCONNECTION)
        Dim McmdDB As New Npgsql.NpgsqlCommand
        Dim McdsType As New DataSet
        Dim McdaType As New Npgsql.NpgsqlDataAdapter(strSql, mcn)
        ' The billing month is matched as a yyyyMM string, the same format the version lookup
        ' builds.
        McdaType.SelectCommand.Parameters.AddWithValue("@SHIKYUTAISYO_DATE", iKijunDT.ToString("yyyyMM"))
        McdaType.SelectCommand.Parameters.AddWithValue("@SEIKYUCD", If(iSEIKYUCD, ""))
        McdaType.SelectCommand.Parameters.AddWithValue("@SHISETSU_NO", If(iSHISETSU_NO, ""))
        ' The version arrives as text and is converted with Val, so a non-numeric value becomes 0.
        McdaType.SelectCommand.Parameters.AddWithValue("@HAN_NO", CInt(Val(iHan_No)))

        McdaType.Fill(McdsType, "t_seikyum_ss_code")

        Dim strIndex As Integer

        If McdsType.Tables(0).Rows.Count > 0 Then
            For strIndex = 0 To McdsType.Tables(0).Rows.Count - 1

                '取得結果表示
                rtnSeikyuTanka = If(IsDBNull(McdsType.Tables(0).Rows(strIndex)("tanka")), 0, McdsType.Tables(0).Rows(strIndex)("tanka"))
                rtnSeikyuSuryo = If(IsDBNull(McdsType.Tables(0).Rows(strIndex)("suryou")), 0, McdsType.Tables(0).Rows(strIndex)("suryou"))
                rtnSeikyuKingk = If(IsDBNull(McdsType.Tables(0).Rows(strIndex)("kingaku")), 0, McdsType.Tables(0).Rows(strIndex)("kingaku"))
            Next
            flag = True
        End If

        oTANKA = rtnSeikyuTanka
        oSURYO = rtnSeikyuSuryo
        oKINGK = rtnSeikyuKingk
        ' True means at least one matching row was found.
        Return flag

    End Function
#End Region

End Class
