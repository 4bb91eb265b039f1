' Builds a wage-improvement report workbook for a nursery facility from two Excel files the user
' supplies in a working folder next to the application directory. Files arrive by drag and drop,
' either from Explorer or as mail attachments, and zip archives are unpacked. They can also be
' found as new files in that folder or picked in a dialog, and the two text boxes hold the chosen
' paths. On output, IsError loads the facility master into dsParam, each staff row gets a computed
' experience value, and ExcelOutput_ShoguKaizen2 fills a temporary copy of the report through
' late-bound Excel automation before saving it where the user chooses. The module-level
' ndrShisetsuData row is shared state that is read throughout and reloaded by the facility search
' and date handlers.
Imports System.IO
Imports Ionic.Zip

Public Class Frm_Print_ChinginKaizenJissekiHokoku
    Inherits Frm_Base_Sub

    ''' <summary>
    ''' Password passed to Unprotect and Protect on both the report's paste sheet and the base-data
    ''' sheet.
    ''' </summary>
    Friend cExcelPassword As String = "SHEET_PASSWORD_PLACEHOLDER"
    ''' <summary>
    ''' Evaluated once when the form is created: the current directory is cut after its last
    ''' backslash, giving its parent, and the folder name is appended. For example, for C:\App\bin
    ''' the last backslash is at position 7, Substring(0, 7) yields C:\App\, and the folder name and
    ''' a forward slash follow. Every path built below starts with this string, so it must keep its
    ''' trailing separator.
    ''' </summary>
    Friend CHINGIN_JISSEKIHOKOKU_FOLDER As String = Directory.GetCurrentDirectory().Substring(0, InStrRev(Directory.GetCurrentDirectory(), "\", -1, CompareMethod.Text)) & "賃金改善実績報告/"
    ''' <summary>
    ''' IsError replaces this with a new DataSet on every output click, and ExcelOutput_ShoguKaizen2
    ''' reads its M_SHISETSUJOHO table.
    ''' </summary>
    Friend dsParam As New DataSet
    ''' <summary>
    ''' rownum, jiten and jissiTsukisu are reset by IsError and handed to the export method as they
    ''' are.
    ''' </summary>
    Friend rownum As Integer = 0
    Friend jiten As String
    ''' <summary>
    ''' Set by IsError from the first facility row's SHISETSU_TEKIYOU_START and passed to the export
    ''' as taishouYYYYMM.
    ''' </summary>
    Friend MIN_TEKIYOU_START As String = ""
    Friend jissiTsukisu As Integer = 0
    ''' <summary>
    ''' Snapshot of the folder's .xlsx paths taken on load. The output click subtracts it from a
    ''' fresh listing so that only files added since the form opened are picked up automatically.
    ''' </summary>
    Friend excelFileList_Load As New List(Of String) 'Form_Loadのファイルリスト
    ''' <summary>
    ''' Sentinel that UnZip returns as the only array element when the archive password is wrong, so
    ''' the caller can tell it apart from extracted entry names.
    ''' </summary>
    Friend Const ERR_HUICCHI As String = "パスワード不一致"
    ''' <summary>
    ''' Matched with Contains against file names and full paths, so the text may appear anywhere. A
    ''' name holding both texts matches both roles.
    ''' </summary>
    Friend Const HOKOKUSHO_NAME As String = "賃金改善実績報告書" 'Excelファイル名に含まれる文字
    Friend Const KISODATA_NAME As String = "基礎データ貼付用"     'Excelファイル名に含まれる文字

    ''' <summary>
    ''' Set by IsError when no facility row exists for the chosen year and the current year's April
    ''' data is used instead. It triggers the notice shown after output.
    ''' </summary>
    Friend shisetsuMasterNashi As Boolean = False

    Private Sub Frm_Print_ChinginKaizenJissekiHokoku_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblBaseHeader.Text = "印刷ダイアログ"

        ' ndrShisetsuData must already hold the selected facility when this form loads. The kind
        ' code is turned into display text through DSet.
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0)

        Dim nextyear As Integer = 0

        nextyear = Today.Year

        ' Picks the default fiscal-year start. From April through December the year drops by one;
        ' otherwise the current year is kept. Both cases use April 1. For example, June of year Y
        ' gives April 1 of Y−1, and February of year Y gives April 1 of Y. A change of Value can
        ' raise dtp_ValueChanged, which reloads facility data.
        If Today.Month >= 4 AndAlso Today.Month <= 12 Then
            nextyear = nextyear - 1
            Me.dtpTaisyouYMD.Value = nextyear & "/04/01"
        Else
            Me.dtpTaisyouYMD.Value = nextyear & "/04/01"
        End If

        ' intShisetsuCount is shared state. With a single facility there is nothing to search for,
        ' so the search button is hidden.
        If intShisetsuCount = 1 Then
            Me.btnShisetsuKensaku.Visible = False
        End If
        'ユーザ設定を読み込む
        If DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            Me.dtpTaisyouYMD.CustomFormat = "gg y年"
        Else
            Me.dtpTaisyouYMD.CustomFormat = "yyyy年"
        End If

        Me.txtJissekiHokokuSho.Text = ""

        ' GetExcelFileName creates the folder if it is missing, so the snapshot can always be
        ' taken.
        excelFileList_Load = GetExcelFileName(CHINGIN_JISSEKIHOKOKU_FOLDER)
    End Sub

    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click
        ' The whole export runs on the UI thread, so the footer label is repainted explicitly with
        ' Update before the long work starts.
        Cursor.Current = Cursors.WaitCursor
        lblFooter.Text = "実行中です・・・"
        lblFooter.Update()

        '入力チェック
        If IsError() = True Then
            '対象データなし
            Cursor.Current = Cursors.Default
            ' IsError returned True and has already shown its own message, so only the wait state
            ' is undone.
            lblFooter.Text = ""
            lblFooter.Update()
            Exit Sub
        End If

        ' selectfile holds a dialog result. fileOnceSelectFlg becomes True whenever the paths
        ' could not be taken over automatically.
        Dim selectfile As String = ""
        Dim fileOnceSelectFlg As Boolean = False

        ' Auto-detection runs only while at least one path box is empty. Once both boxes are
        ' filled, they are used as they stand.
        If Me.txtJissekiHokokuSho.Text = "" OrElse Me.txtKisoData.Text = "" Then
            '初回実行時はフォームロードした時の賃金改善実績報告フォルダに格納されているExcelファイルを取得
            Dim excelFileList As New List(Of String)
            ' From this fresh listing, the load-time snapshot is removed by exact full-path
            ' comparison through the HashSet. That leaves files added since the form opened, such
            ' as files copied in by a drop or unpacked from a zip.
            excelFileList = GetExcelFileName(CHINGIN_JISSEKIHOKOKU_FOLDER)
            'フォームロードしたときにあったファイルは除外する
            Dim excelFileList_Load2 As HashSet(Of String) = New HashSet(Of String)(excelFileList_Load)

            '今取得できたファイル
            excelFileList.RemoveAll(AddressOf excelFileList_Load2.Contains)
            ' If nothing new remains, the user is sent to the file dialogs.
            If excelFileList.Count > 0 Then
                ' Slot 0 holds the report path and slot 1 the base-data path. i counts name
                ' matches, and a later file of the same kind overwrites the earlier path.
                Dim excelFileNameList() As String = {"", ""}
                Dim i As Integer = 0
                For Each excelFileName As String In excelFileList
                    ' Only the file name is tested, and the stored path is rebuilt from the
                    ' working folder plus that name.
                    If Path.GetFileName(excelFileName).Contains(HOKOKUSHO_NAME) Then '「賃金改善実績報告書」
                        Me.txtJissekiHokokuSho.Text = CHINGIN_JISSEKIHOKOKU_FOLDER & Path.GetFileName(excelFileName)
                        excelFileNameList(0) = txtJissekiHokokuSho.Text.Trim
                        i = i + 1
                    End If
                    If Path.GetFileName(excelFileName).Contains(KISODATA_NAME) Then '「賃金改善用基礎データ貼付用」
                        Me.txtKisoData.Text = CHINGIN_JISSEKIHOKOKU_FOLDER & Path.GetFileName(excelFileName)
                        excelFileNameList(1) = txtKisoData.Text.Trim
                        i = i + 1
                    End If
                Next
                'メール受領の基礎データが2つ格納された状態での初回反映なので、ここで実行するか確認する。
                If i = 2 Then
                    Dim msgResult As Integer = 2
                    msgResult = MessageBox.Show("以下のファイルを対象に実行します。よろしいですか。" & vbCrLf & vbCrLf &
                                   "実績報告書　　：" & excelFileNameList(0) & vbCrLf & vbCrLf &
                                   "基礎データ貼付：" & excelFileNameList(1) & vbCrLf & vbCrLf &
                                   "※賃金改善実績報告書ファイルの「基礎データ貼付シート」に、基礎データ貼付Excelと請求ソフトのデータが設定されたファイルが新しく作成されます。",
                                   "情報", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                    ' MessageBox.Show returns a DialogResult, compared here through the Integer it
                    ' was stored in.
                    Select Case msgResult
                        Case DialogResult.Yes 'Yes「はい」押下時 ★そのまま出力を実行
                            Me.txtJissekiHokokuSho.Text = excelFileNameList(0)
                            Me.txtKisoData.Text = excelFileNameList(1)

                        Case DialogResult.No 'No「いいえ」押下時 ★ファイル選択を表示する
                            fileOnceSelectFlg = True
                        Case Else 'Cancel押下時 処理終了
                            '対象データなし
                            Cursor.Current = Cursors.Default
                            lblFooter.Text = ""
                            lblFooter.Update()
                            Exit Sub
                    End Select
                Else
                    '基礎データが1つか、賃金改善実績報告書、基礎データのどちらかしかない場合
                    fileOnceSelectFlg = True
                End If
            Else
                fileOnceSelectFlg = True
            End If
        End If
        'ファイル指定がなかった場合
        If fileOnceSelectFlg = True Then
            '対象ファイル選択へ
            If Me.txtJissekiHokokuSho.Text = "" Then '「賃金改善実績報告書」のExcelは未選択の場合
                '賃金改善実績報告書のExcelファイル選択
                selectfile = SelectShoriFile(HOKOKUSHO_NAME)
                ' A dialog result is accepted only when its full path contains the expected text.
                ' A cancelled dialog returns "", which matches neither text, so the box stays
                ' empty.
                If selectfile.Contains(HOKOKUSHO_NAME) Then
                    Me.txtJissekiHokokuSho.Text = selectfile
                End If
            End If
            If Me.txtKisoData.Text = "" Then '「賃金改善用基礎データ貼付用」のExcelは未選択の場合
                selectfile = SelectShoriFile(KISODATA_NAME)
                If selectfile.Contains(KISODATA_NAME) Then
                    Me.txtKisoData.Text = selectfile
                End If
            End If
        End If
        '処理対象が選択されていない場合
        If Me.txtJissekiHokokuSho.Text = "" OrElse Me.txtKisoData.Text = "" _
            OrElse Not Me.txtJissekiHokokuSho.Text.Contains(HOKOKUSHO_NAME) OrElse Not txtKisoData.Text.Contains(KISODATA_NAME) Then

            ' Both boxes must be filled, and each full path must contain its own role text.
            MessageBox.Show("処理対象のファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            lblFooter.Text = ""
            lblFooter.Update()
            Exit Sub
        End If

        '職員マスタから該当施設の職員を取得
        Dim dtShokuin As DataSet = New DataSet
        ' Staff rows for the chosen year and facility come back in dtShokuin. A return value of 0
        ' stops the export before any Excel work.
        If マスタ職員情報.Get_SHOKUIN_MASTER_CHINGIN_KAIZEN(dtpTaisyouYMD.Value, txtShisetsuCd.Text, dtShokuin) = 0 Then
            MessageBox.Show("対象年度の職員が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            lblFooter.Text = ""
            lblFooter.Update()
            Exit Sub
        End If

        '平均経験年数算出の変数
        Dim now_date As Date = dtpTaisyouYMD.Value  '対象年度
        Dim teiin_c As DataRow = Nothing            '職員マスタのレコード
        ' IPPAN_Y and IPPAN_M are passed to GetGenKinzokuYM, and IPPAN_YK and IPPAN_MK receive the
        ' stored cumulative experience. None of the four is reset between rows.
        Dim IPPAN_Y As Integer = 0
        Dim IPPAN_M As Integer = 0
        Dim IPPAN_YK As Integer = 0
        Dim IPPAN_MK As Integer = 0
        Dim tmp_ippan As String = ""
        ' bfr_ippan keeps the value of the last row that went through the calculation, and rows
        ' whose month columns differ copy it. It starts as "", which a differing first row
        ' therefore receives.
        Dim bfr_ippan As String = ""    '職員ごとにリセットされていないIPPAN

        Dim shugyoTsuki As Double
        ' shugyoTsuki is the threshold for yobi_19 in the second eligibility test and is also
        ' passed to GetGenKinzokuYM. When the facility row or the value is missing it becomes 999,
        ' so that test then needs yobi_19 of at least 999.
        If IsNothing(ndrShisetsuData) OrElse IsDBNull(ndrShisetsuData.Item("shugyokisoku_tsuki")) Then
            shugyoTsuki = 999
        Else
            shugyoTsuki = CDbl(ndrShisetsuData.Item("shugyokisoku_tsuki"))
        End If

        ' Rows are handled in the order the query returned them. Each result is written back into
        ' keiken_nensu of the same DataTable, which the export then copies into the staff sheet.
        For i As Integer = 0 To dtShokuin.Tables(0).Rows.Count - 1

            '年月が変化したかどうか
            If dtShokuin.Tables(0).Rows(i).Item("min_yobi_06") <> dtShokuin.Tables(0).Rows(i).Item("yobi_06") Then
                '直前の値で上書きする
                dtShokuin.Tables(0).Rows(i).Item("keiken_nensu") = bfr_ippan
            Else
                ' A row qualifies when yobi_17 is at least 6 and yobi_18 at least 5, or when
                ' yobi_19 reaches shugyoTsuki and yobi_06 falls on or after the fixed cutoff date.
                ' For example, yobi_17 = 6 with yobi_18 = 4 fails the first test and then depends
                ' on the second. Failing rows get "".
                If (dtShokuin.Tables(0).Rows(i).Item("yobi_17") >= 6 AndAlso dtShokuin.Tables(0).Rows(i).Item("yobi_18") >= 5) OrElse _
                  (dtShokuin.Tables(0).Rows(i).Item("yobi_19") >= shugyoTsuki AndAlso dtShokuin.Tables(0).Rows(i).Item("yobi_06") >= CDate("2023/04/01")) Then '条件を満たしている 
                    '平均経験年数対象外の職員ではないかをチェック
                    If IsDBNull(dtShokuin.Tables(0).Rows(i).Item("yobi_22")) OrElse String.IsNullOrEmpty(dtShokuin.Tables(0).Rows(i).Item("yobi_22")) OrElse
                        (Not IsNothing(dtShokuin.Tables(0).Rows(i).Item("keisan_taisho")) AndAlso dtShokuin.Tables(0).Rows(i).Item("keisan_taisho") = "1") Then '平均経験年数対象職員である 
                        ' A qualifying row is counted only when yobi_22 is null or empty, or
                        ' keisan_taisho is "1". Other rows are cleared to "".
                        teiin_c = dtShokuin.Tables(0).Rows(i)
                        '現在の経験年数を計算
                        Frm_Print_HeikinKinzokunensuu.GetGenKinzokuYM(teiin_c, IPPAN_Y, IPPAN_M, now_date, shugyoTsuki)
                        'サーバーの経験年数
                        Integer.TryParse(teiin_c("RUISEKIKEIKEN_YEAR").ToString, IPPAN_YK)
                        ' TryParse leaves 0 when the stored value is empty or not numeric. Years
                        ' and months are then summed separately before calc_total_YM builds the
                        ' text, so 3 years 10 months plus 2 years 5 months arrives as 5 and 15.
                        Integer.TryParse(teiin_c("RUISEKIKEIKEN_MONTH").ToString, IPPAN_MK)
                        '今の勤続と過去の勤続を足す
                        tmp_ippan = Frm_Print_HeikinKinzokunensuu.calc_total_YM(IPPAN_Y + IPPAN_YK, IPPAN_M + IPPAN_MK)
                    Else
                        '平均経験年数対象外の職員はクリアしておく
                        tmp_ippan = ""
                    End If
                Else
                    tmp_ippan = ""
                End If

                ' The row and bfr_ippan get the same value, including "", so a cleared row also
                ' clears what following differing rows copy.
                bfr_ippan = tmp_ippan
                dtShokuin.Tables(0).Rows(i).Item("keiken_nensu") = tmp_ippan
            End If

        Next

        ' dsParam and MIN_TEKIYOU_START were refreshed by IsError at the start of this click. The
        ' two path boxes and the modified staff table are the other inputs.
        ExcelOutput_ShoguKaizen2(dsParam, rownum, MIN_TEKIYOU_START, jiten, jissiTsukisu, txtJissekiHokokuSho.Text, txtKisoData.Text, dtShokuin.Tables(0))

        ' Forces a collection after the automation so that remaining COM wrappers from the Excel
        ' calls are collected.
        GC.Collect()

        Cursor.Current = Cursors.Default

        lblFooter.Text = ""
        lblFooter.Update()
    End Sub
    ''' <summary>
    ''' エクセル出力（基礎データ貼付Excel（賃金改善実績報告書用））
    ''' </summary>
    ''' <param name="dsParam">施設マスタ1レコード(DataSet)</param>
    ''' <param name="rownum">行数</param>
    ''' <param name="taishouYYYYMM">制度開始年月</param>
    ''' <param name="jiten">作成時点</param>
    ''' <param name="jissiTsukisu">実施月数</param>
    ''' <param name="shoriTaishoFile">賃金改善実績報告書ファイル</param>
    ''' <param name="kisoDataFile">基礎データ貼付用ファイル</param>
    ''' <param name="dt職員情報">職員データ</param>
    Private Sub ExcelOutput_ShoguKaizen2(dsParam As DataSet, rownum As Integer, taishouYYYYMM As String, jiten As String, jissiTsukisu As Integer, shoriTaishoFile As String, kisoDataFile As String, dt職員情報 As DataTable)
        Dim tukishoNo As String

        tukishoNo = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_SBT")

        If tukishoNo = "12" Then
            Dim tmp_shisetsu_type As String

            If Not IsDBNull(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("shisetsu_type")) Then
                tmp_shisetsu_type = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("shisetsu_type")
            Else
                tmp_shisetsu_type = "null"
            End If

            Select Case tmp_shisetsu_type
                Case "09"
                    tukishoNo = "12"
                Case "10"
                    tukishoNo = "13"
                Case Else
                    tukishoNo = "14"
            End Select
        End If

        ' 入力ファイルパスから, 出力ファイルパスを生成
        Dim base = Path.GetFileNameWithoutExtension(shoriTaishoFile)

        'ファイル名変数定義
        Dim kisoFilePath As String
        ' base, the report file's name without extension, goes into the temporary file name and
        ' into the log text.
        Dim newFilePath As String

        'Create New ファイル名セット
        kisoFilePath = shoriTaishoFile

        'ファイルのチェック
        If Not File.Exists(kisoFilePath) Then
            ' MessageBoxの表示
            MessageBox.Show("ファイルが見つかりませんでした。" & vbCrLf, "賃金改善実績報告書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Only the report path is checked here. A missing base-data file surfaces when Excel
            ' fails to open it, and the outer Catch reports that.
            Exit Sub
        End If
        ' This path is built on CHINGIN_JISSEKIHOKOKU_FOLDER, so it does not depend on the
        ' current directory at call time. Example name: tmp_<base>_<facility no>_20230401_20240615-103000.xlsx.
        ' All edits go into this copy, so the chosen report file is not written, and Finally
        ' deletes the copy.
        newFilePath = CHINGIN_JISSEKIHOKOKU_FOLDER & "tmp_" & base & "_" & txtShisetsuCd.Text & "_" & dtpTaisyouYMD.Value.Year & dtpTaisyouYMD.Value.Month.ToString("00") & dtpTaisyouYMD.Value.Day.ToString("00") & "_" & Date.Now.ToString("yyyyMMdd-HHmmss") & ".xlsx"
        ' Excel is handed an absolute path, so the open does not depend on how Excel resolves
        ' relative names.
        Dim outputFilePath_tmp = Path.GetFullPath(newFilePath)

        '　ファイル複写
        File.Copy(kisoFilePath, outputFilePath_tmp, True)

        ' Late-bound references to Excel objects. Each is held in its own variable so Finally can
        ' release it explicitly, with inner objects first and the application last.
        Dim appExcel As Object = Nothing
        Dim doewsExcel As Object = Nothing
        Dim selectWorkbookExcel As Object = Nothing
        Dim kisoWorkbookExcel As Object = Nothing

        Dim selectWorksheetExcel As Object = Nothing
        Dim kisoWorksheetExcel As Object = Nothing

        Dim selectWorksheetExcel_Cells As Object = Nothing
        Dim kisoWorksheetExcel_Cells As Object = Nothing
        Dim selectWorksheetExcel_Shokuin As Object = Nothing

        Dim selectWorksheetExcel_Range As Object = Nothing
        Dim selectWorksheeFrom As Object = Nothing
        Dim selectWorksheeTo As Object = Nothing
        Dim kisoWorksheetExcel_Range As Object = Nothing
        Dim kisoWorksheeFrom As Object = Nothing
        Dim kisoWorksheeTo As Object = Nothing

        ' The report's paste-sheet block B26:I37 (rows 26–37, columns 2–9) receives the base-data
        ' block B3:I14 defined below. Both are 12 rows by 8 columns.
        Dim SHISETSUJOHO_ROW_FROM As Integer = 26
        Dim SHISETSUJOHO_COLUMN_FROM As Integer = 2
        Dim SHISETSUJOHO_ROW_TO As Integer = 37
        Dim SHISETSUJOHO_COLUMN_TO As Integer = 9

        ' Second pair: report K26:AL37 receives base-data K3:AL14, both 12 rows by 28 columns.
        ' Column J between the blocks is not copied.
        Dim SHISETSUJOHO_2_ROW_FROM As Integer = 26
        Dim SHISETSUJOHO_2_COLUMN_FROM As Integer = 11
        Dim SHISETSUJOHO_2_ROW_TO As Integer = 37
        Dim SHISETSUJOHO_2_COLUMN_TO As Integer = 38

        Dim KISO_DATA_ROW_FROM As Integer = 3
        Dim KISO_DATA_COLUMN_FROM As Integer = 2
        Dim KISO_DATA_ROW_TO As Integer = 14
        Dim KISO_DATA_COLUMN_TO As Integer = 9

        Dim KISO_DATA_2_ROW_FROM As Integer = 3
        Dim KISO_DATA_2_COLUMN_FROM As Integer = 11
        Dim KISO_DATA_2_ROW_TO As Integer = 14
        Dim KISO_DATA_2_COLUMN_TO As Integer = 38

        '賃金改善データ定義
        Dim SHOKUIN_DATA_ROW_FROM As Integer = 4
        ' Staff data starts at B4 on the staff sheet and spans 11 columns, B through L (column 2
        ' plus 11 − 1 = 12). The row constant 8 serves below as a column offset into the
        ' DataTable.
        Dim SHOKUIN_DATA_COLUMN_FROM As Integer = 2
        Dim SHOKUIN_DATA_ROW_TO As Integer = 8
        Dim SHOKUIN_DATA_COLUMN_TO As Integer = 11
        Dim DATA_COUNT As Integer = 0

        Dim selectWorksheetFormula As Object(,) = Nothing

        ' Set only when the user saves through the dialog. A non-empty value opens Explorer on the
        ' saved file's folder after cleanup.
        Dim newSaveFilePath As String = ""

        Try
            '賃金改善実績報告書Excelを開く
            Try
                ' Late binding through the version-independent ProgID, falling back to the
                ' version-specific one if the first cannot be created.
                appExcel = CreateObject("Excel.Application")
            Catch ex As Exception
                appExcel = CreateObject("Excel.Application.15")
            End Try

            Dim sh_Nyo As String = "基礎データ貼付シート（保育所）" '貼付先のシート名
            Dim sh_Shokuin As String = "基礎データ貼付シート_職員" '職員情報用の貼付先シート名

            If appExcel IsNot Nothing Then
                doewsExcel = appExcel.Workbooks
                ' The Workbooks collection is kept in doewsExcel because the base-data file is
                ' opened through it later.
                selectWorkbookExcel = doewsExcel.Open(outputFilePath_tmp)

                selectWorksheetExcel = selectWorkbookExcel.Worksheets
            End If

            Dim nyobiCheck As Boolean = False
            Dim shokuinCheck As Boolean = False

            ' Scanning by Name lets each missing sheet be reported with its own message instead of
            ' failing on the indexer.
            For Each wsNyo As Object In selectWorksheetExcel
                If wsNyo.Name = sh_Nyo Then
                    nyobiCheck = True
                End If
                If wsNyo.Name = sh_Shokuin Then
                    shokuinCheck = True
                End If
            Next

            '「対象シート」があれば処理を継続
            If nyobiCheck = False Then
                MessageBox.Show("「基礎データ貼付シート」が見つかりませんでした。" & vbCrLf, "賃金改善実績報告書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                selectWorkbookExcel.Close()
                ' Exit Sub inside Try still runs Finally, so COM objects are released and the
                ' temporary copy is deleted on these early exits too.
                Exit Sub
            End If
            If shokuinCheck = False Then
                MessageBox.Show("「基礎データ貼付シート_職員」が見つかりませんでした。" & vbCrLf, "賃金改善実績報告書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                selectWorkbookExcel.Close()
                Exit Sub
            End If

            '保育所シートの編集
            selectWorksheetExcel_Cells = selectWorksheetExcel(sh_Nyo)

            'シート保護の解除
            Try
                ' A protected sheet is unprotected and at once protected again with
                ' UserInterfaceOnly, which lets automation write cells while the sheet stays
                ' locked in the Excel window. An unprotected sheet is left as is. A wrong password
                ' is only shown and logged, and the writes that follow may then fail into the
                ' outer Catch.
                If selectWorksheetExcel_Cells.ProtectContents Then
                    selectWorksheetExcel_Cells.Unprotect(cExcelPassword)
                    selectWorksheetExcel_Cells.Protect(cExcelPassword, UserInterfaceOnly:=True)
                End If

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            End Try

            '抬頭編集
            '　タイトル
            selectWorksheetExcel_Cells.Cells(6, 3).Value = "保育所"

            '　施設番号
            selectWorksheetExcel_Cells.Cells(7, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_NO")

            '　施設名称(保育所名)
            selectWorksheetExcel_Cells.Cells(8, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_NAME")

            '　法人の名称
            selectWorksheetExcel_Cells.Cells(9, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("HOUJIN_NAME")

            '　代表者名
            selectWorksheetExcel_Cells.Cells(10, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0)("DAIHOUSHASHOKUMEI") & "　" & dsParam.Tables("M_SHISETSUJOHO").Rows(0)("DAIHOUSHASHOKU_NAME")

            ''利用定員
            Dim riyoCnt As Integer = 0
            ' riyoCnt sums two capacity columns through Val, which yields 0 for empty or
            ' non-numeric text. A negative result from getTaenGokeiTeiin1 leaves teiinHik at 0.
            ' For example, "30" and "12" with a result of 8 give riyoCnt 42 and teiinHik 8; with
            ' −1 they give 42 and 0.
            Dim teiinHon As Integer = 0
            Dim teiinHik As Integer = 0
            '　利用定員
            riyoCnt = Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("RIYOTEIINN_1_SHOUKEI_HON").ToString.Trim) + Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("RIYOTEIINN_23_GOUKEI_HON").ToString.Trim)
            teiinHon = マスタ事業所情報.getTaenGokeiTeiin1(dsParam.Tables("M_SHISETSUJOHO").Rows(0)("BUNEN_KBN").ToString.Trim, dsParam.Tables("M_SHISETSUJOHO").Rows(0)("BUNEN_UMU").ToString.Trim,
                                                        dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_NO").ToString.Trim, Me.dtpTaisyouYMD.Value, "")
            If teiinHon < 0 Then
                teiinHon = riyoCnt
            Else
                teiinHik = teiinHon
                teiinHon = teiinHon + riyoCnt
            End If

            '　加算等
            selectWorksheetExcel_Cells.Cells(12, 3).Value = DSet("020407", dsParam.Tables("M_SHISETSUJOHO").Rows(0)("KASANRITSU").ToString.Trim, False, 3).Trim

            '　対象分(全体)
            If (ndrShisetsuData.Item("BUNEN_KBN").ToString.Trim = "1" AndAlso ndrShisetsuData.Item("BUNEN_UMU").ToString.Trim = "1") OrElse ndrShisetsuData.Item("BUNEN_KBN").ToString.Trim = "2" Then
                ' K6 and K7 get riyoCnt and teiinHik only for BUNEN_KBN "1" with BUNEN_UMU "1", or
                ' for BUNEN_KBN "2"; every other case writes empty strings. The test reads
                ' ndrShisetsuData, not the dsParam row, and the two can differ when IsError fell
                ' back to another year.
                selectWorksheetExcel_Cells.Cells(6, 11).Value = riyoCnt
                selectWorksheetExcel_Cells.Cells(7, 11).Value = teiinHik
            Else
                selectWorksheetExcel_Cells.Cells(6, 11).Value = ""
                selectWorksheetExcel_Cells.Cells(7, 11).Value = ""
            End If

            ''　対象分(新たに開設した園のみ)  ※新規開設園だったら「あり」、それ以外は「なし」
            Dim nyoBiMaster As New DataSet
            Dim nyoBiMasterPrv As New DataSet
            Dim kisoNyo_Purv As Boolean = False
            ' Looks up facility data one month before the target date, that is March 1 of the
            ' target year. Finding it marks an existing facility and fills nyoBiMaster for K12 to
            ' K14; not finding it marks a newly opened one.
            If マスタ事業所情報.Get_SHISETSU_Info(dtpTaisyouYMD.Value.AddMonths(-1), ndrShisetsuData.Item("SHISETSU_NO"), nyoBiMaster, nyoBiMasterPrv) Then
                kisoNyo_Purv = True
            End If
            '令７基礎データ貼付より新規開設園を年度表記に変更
            Dim iXpre As New System.Globalization.CultureInfo("ja-JP")
            ' A ja-JP culture with the Japanese calendar makes "ggy" produce the era name followed
            ' by the unpadded era year, so era year 7 yields that era name, 7, then the label
            ' text.
            iXpre.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
            Dim nendoStr As String = dtpTaisyouYMD.Value.ToString("ggy年", iXpre) & "度新規開設園"
            ' New facilities get the fiscal-year label, rate "0", and "なし" in K13 and K14 without
            ' reading nyoBiMaster, which is filled only when the lookup succeeded. Existing
            ' facilities get the earlier month's rate through DSet, and "あり" when
            ' SHOGU2_KSN_NINZU_A or SHOGU3_KSN is above 0.
            selectWorksheetExcel_Cells.Cells(11, 11).Value = If(kisoNyo_Purv = False, nendoStr, "既存園")
            selectWorksheetExcel_Cells.Cells(12, 11).Value = If(kisoNyo_Purv = False, "0", DSet("020407", nyoBiMaster.Tables("M_SHISETSUJOHO").Rows(0)("KASANRITSU").ToString.Trim, False, 3).Trim)

            '○処遇改善加算対象(制度開始前)
            '　対象分(新たに開設した園のみ)
            selectWorksheetExcel_Cells.Cells(13, 11).Value = If(kisoNyo_Purv = False, "なし", If(Val(nyoBiMaster.Tables("M_SHISETSUJOHO").Rows(0)("SHOGU2_KSN_NINZU_A").ToString) > 0, "あり", "なし"))

            '　対象分(上以外)
            selectWorksheetExcel_Cells.Cells(14, 11).Value = If(kisoNyo_Purv = False, "なし", If(Val(nyoBiMaster.Tables("M_SHISETSUJOHO").Rows(0)("SHOGU3_KSN").ToString) > 0, "あり", "なし"))

            '賃金改善用基礎データファイルを開く
            kisoWorkbookExcel = doewsExcel.Open(kisoDataFile)

            ' The base-data file is opened directly, not copied, in the same Excel instance. It is
            ' only read here and is closed before the staff sheet is written.
            kisoWorksheetExcel = kisoWorkbookExcel.Worksheets

            Dim kisoCheck As Boolean = False

            ' The sheet name must equal the KISODATA_NAME text exactly, the same text that is
            ' matched loosely in file names.
            Dim wsKiso As String = KISODATA_NAME

            For Each ws As Object In kisoWorksheetExcel
                If ws.Name = wsKiso Then
                    kisoCheck = True
                End If
            Next

            '「基礎データ貼付用」のシートがあれば処理を継続
            If kisoCheck = False Then
                MessageBox.Show("「" & wsKiso & "」シートが見つかりませんでした。" & vbCrLf, "賃金改善実績報告書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                selectWorkbookExcel.Close()
                kisoWorkbookExcel.Close()
                ' Both workbooks are closed before leaving, and Finally then releases the
                ' references.
                Exit Sub
            End If
            kisoWorksheetExcel_Cells = kisoWorksheetExcel(wsKiso)

            'シート保護の解除(Unprotect)
            Try
                ' Same unprotect and re-protect handling as for the report sheet, with the same
                ' password.
                If kisoWorksheetExcel_Cells.ProtectContents Then
                    kisoWorksheetExcel_Cells.Unprotect(cExcelPassword)
                    kisoWorksheetExcel_Cells.Protect(cExcelPassword, UserInterfaceOnly:=True)
                End If

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            End Try

            '基礎データの取得(左側)
            kisoWorksheeFrom = kisoWorksheetExcel_Cells.Cells(KISO_DATA_ROW_FROM, KISO_DATA_COLUMN_FROM)
            ' Range built from two corner cells gives B3:I14. The corners are kept in variables so
            ' they can be released.
            kisoWorksheeTo = kisoWorksheetExcel_Cells.Cells(KISO_DATA_ROW_TO, KISO_DATA_COLUMN_TO)
            kisoWorksheetExcel_Range = kisoWorksheetExcel_Cells.Range(kisoWorksheeFrom, kisoWorksheeTo)

            ' The ReDim is replaced by the array that Formula returns, a 1-based 12 by 8 array
            ' here. Its size matches the target block, so the assignment copies cell for cell.
            ReDim selectWorksheetFormula(KISO_DATA_ROW_TO - KISO_DATA_ROW_FROM + 1, KISO_DATA_COLUMN_TO - KISO_DATA_COLUMN_FROM + 1)
            selectWorksheetFormula = kisoWorksheetExcel_Range.formula

            '賃金改善実績報告書Excelへ施設事業所情報の出力
            selectWorksheeFrom = selectWorksheetExcel_Cells.Cells(SHISETSUJOHO_ROW_FROM, SHISETSUJOHO_COLUMN_FROM)
            selectWorksheeTo = selectWorksheetExcel_Cells.Cells(SHISETSUJOHO_ROW_TO, SHISETSUJOHO_COLUMN_TO)
            selectWorksheetExcel_Range = selectWorksheetExcel_Cells.Range(selectWorksheeFrom, selectWorksheeTo)
            ' Writing through Formula copies constants as values and formulas as their text, so
            ' references inside copied formulas stay as written instead of shifting to the new
            ' position.
            selectWorksheetExcel_Range.formula = selectWorksheetFormula
            ' Each Range and corner is released and set to Nothing at once. The same variables are
            ' reused for the right block, and the base-data ones are not in the Finally list.
            ReleaseComObject(selectWorksheetExcel_Range)
            selectWorksheetExcel_Range = Nothing
            ReleaseComObject(selectWorksheeFrom)
            selectWorksheeFrom = Nothing
            ReleaseComObject(selectWorksheeTo)
            selectWorksheeTo = Nothing
            ReleaseComObject(kisoWorksheetExcel_Range)
            kisoWorksheetExcel_Range = Nothing
            ReleaseComObject(kisoWorksheeFrom)
            kisoWorksheeFrom = Nothing
            ReleaseComObject(kisoWorksheeTo)
            kisoWorksheeTo = Nothing

            '基礎データの取得(右側)
            kisoWorksheeFrom = kisoWorksheetExcel_Cells.Cells(KISO_DATA_2_ROW_FROM, KISO_DATA_2_COLUMN_FROM)
            kisoWorksheeTo = kisoWorksheetExcel_Cells.Cells(KISO_DATA_2_ROW_TO, KISO_DATA_2_COLUMN_TO)
            kisoWorksheetExcel_Range = kisoWorksheetExcel_Cells.Range(kisoWorksheeFrom, kisoWorksheeTo)

            ' Right block: 12 rows by 28 columns, from K3:AL14 into K26:AL37.
            ReDim selectWorksheetFormula(KISO_DATA_2_ROW_TO - KISO_DATA_2_ROW_FROM + 1, KISO_DATA_2_COLUMN_TO - KISO_DATA_2_COLUMN_FROM + 1)
            selectWorksheetFormula = kisoWorksheetExcel_Range.formula

            selectWorksheeFrom = selectWorksheetExcel_Cells.Cells(SHISETSUJOHO_2_ROW_FROM, SHISETSUJOHO_2_COLUMN_FROM)
            selectWorksheeTo = selectWorksheetExcel_Cells.Cells(SHISETSUJOHO_2_ROW_TO, SHISETSUJOHO_2_COLUMN_TO)
            selectWorksheetExcel_Range = selectWorksheetExcel_Cells.Range(selectWorksheeFrom, selectWorksheeTo)
            selectWorksheetExcel_Range.formula = selectWorksheetFormula
            ReleaseComObject(selectWorksheetExcel_Range)
            selectWorksheetExcel_Range = Nothing
            ReleaseComObject(selectWorksheeFrom)
            selectWorksheeFrom = Nothing
            ReleaseComObject(selectWorksheeTo)
            selectWorksheeTo = Nothing
            ReleaseComObject(kisoWorksheetExcel_Range)
            kisoWorksheetExcel_Range = Nothing
            ReleaseComObject(kisoWorksheeFrom)
            kisoWorksheeFrom = Nothing
            ReleaseComObject(kisoWorksheeTo)
            kisoWorksheeTo = Nothing

            ' The base-data workbook is closed before the save dialog appears. No SaveChanges
            ' argument is given.
            kisoWorkbookExcel.Close()

            '職員シートの編集
            selectWorksheetExcel_Shokuin = selectWorksheetExcel(sh_Shokuin)
            ' The array gets DATA_COUNT rows and 11 columns, indexes 0 to 10.
            DATA_COUNT = dt職員情報.Rows.Count
            ReDim selectWorksheetFormula(DATA_COUNT - 1, SHOKUIN_DATA_COLUMN_TO - 1)

            For i As Integer = 0 To DATA_COUNT - 1
                ' DataTable columns from index 8 up to Columns.Count − 9 fill array columns 0
                ' onward. For a 27-column table, j runs from 8 to 18 and fills all 11. Unfilled
                ' cells stay Nothing and are written as empty.
                For j As Integer = SHOKUIN_DATA_ROW_TO To dt職員情報.Columns.Count - SHOKUIN_DATA_ROW_TO - 1
                    selectWorksheetFormula(i, j - SHOKUIN_DATA_ROW_TO) = dt職員情報(i)(j).ToString()
                Next
            Next
            selectWorksheeFrom = selectWorksheetExcel_Shokuin.Cells(SHOKUIN_DATA_ROW_FROM, SHOKUIN_DATA_COLUMN_FROM)
            ' The bottom-right corner is row 3 + DATA_COUNT, column 1 + 11 = 12. So three staff
            ' rows give B4:L6, matching the array.
            selectWorksheeTo = selectWorksheetExcel_Shokuin.Cells((SHOKUIN_DATA_ROW_FROM - 1) + DATA_COUNT, (SHOKUIN_DATA_COLUMN_FROM - 1) + SHOKUIN_DATA_COLUMN_TO)
            selectWorksheetExcel_Range = selectWorksheetExcel_Shokuin.Range(selectWorksheeFrom, selectWorksheeTo)
            ' Value is used here, and each item went through ToString, so DBNull columns arrive as
            ' empty strings.
            selectWorksheetExcel_Range.Value = selectWorksheetFormula

            'シートを選択する
            selectWorkbookExcel.Worksheets(sh_Nyo).Select()
            'Book(Excel全体を保存)
            selectWorkbookExcel.Save()

            ' The suggested name combines the target year, the report text, the facility name and
            ' a timestamp, so repeated runs do not collide.
            Dim sfd As New SaveFileDialog() '保存ダイアログを開く

            'タイトルを設定します
            sfd.Title = "名前を付けて保存"
            '初期表示するフォルダを設定
            sfd.InitialDirectory = CHINGIN_JISSEKIHOKOKU_FOLDER
            'ファイル名を指定
            sfd.FileName = dtpTaisyouYMD.Value.Year & "年度_賃金改善実績報告書_" &
                            txtShisetsuNm.Text & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".xlsx"
            'ファイル選択フィルター
            sfd.Filter = "Excelファイル|*.xlsx|すべてのファイル|*.*"
            sfd.RestoreDirectory = True
            'ファイル上書きありメッセージ表示
            sfd.CreatePrompt = False
            ' This dialog asks about replacing an existing file. Excel's own alert is then
            ' switched off around SaveAs so the user is not asked twice.
            sfd.OverwritePrompt = True

            'ダイアログを表示する
            Dim bookShoriSaki As String
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'OKボタンがクリックされたとき、選択されたファイル名で保存する
                bookShoriSaki = sfd.FileName

                ''保育所の報告書を保存
                appExcel.DisplayAlerts = False
                'ブック名あり処理
                selectWorkbookExcel.Saveas(bookShoriSaki)

                appExcel.DisplayAlerts = True

                ' The folder named in the message is opened after cleanup, driven by
                ' newSaveFilePath.
                MsgBox(bookShoriSaki & "を出力しました。" & vbCrLf & "保存先のフォルダを開きます。", vbInformation, "情報")
                Call LogClass.OutDebugLog(Module1.strUser_Id & " " & "【" & base & "Excel出力】", "")
                newSaveFilePath = bookShoriSaki
            End If

            sfd.Dispose()

            ' After SaveAs the open workbook is the saved file, so closing without saving leaves
            ' it as written. If the dialog was cancelled, only the temporary copy was written.
            selectWorkbookExcel.Close(SaveChanges:=False)

        Catch ex As Exception
            ' Any COM or file error in the automation lands here, and Finally still runs.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally
            ' CallReleaseComObject gets True only for the Excel application object, which is
            ' released last.
            CallReleaseComObject(selectWorksheetExcel_Range, False)
            CallReleaseComObject(selectWorksheeFrom, False)
            CallReleaseComObject(selectWorksheeTo, False)
            CallReleaseComObject(kisoWorksheetExcel_Cells, False)
            CallReleaseComObject(kisoWorksheetExcel, False)
            CallReleaseComObject(kisoWorkbookExcel, False)
            CallReleaseComObject(selectWorksheetExcel_Shokuin, False)
            CallReleaseComObject(selectWorksheetExcel_Cells, False)
            CallReleaseComObject(selectWorksheetExcel, False)
            CallReleaseComObject(selectWorkbookExcel, False)
            CallReleaseComObject(doewsExcel, False)
            CallReleaseComObject(appExcel, True)

            lblFooter.Text = ""
            lblFooter.Update()
            Try
                ' Deleting the copy is best effort, and a failure is ignored. A leftover copy is
                ' named tmp_ followed by the report's base name, so it is also an .xlsx file in
                ' the working folder on later runs.
                System.IO.File.Delete(outputFilePath_tmp)
            Catch ex As Exception
                'ひとまずスルーする
            End Try
        End Try

        '施設マスタの情報の請求年月で対象年度の施設情報がなかった場合
        If shisetsuMasterNashi = True Then
            ' shisetsuMasterNashi comes from IsError's fallback to current-year facility data. The
            ' notice is shown whenever that happened, whether or not a file was saved.
            MessageBox.Show("作成されたExcelファイルの「基礎データ貼付シート」の左上の＜施設情報＞欄の内容が、賃金改善実績報告書を作成する年度の情報となっているかご確認ください。" & vbCrLf &
                            vbCrLf &
                            "※対象年度の施設情報が存在しない状態だったため、最新年度の施設情報により、賃金改善実績報告書が作成されています。" & vbCrLf &
                            vbCrLf &
                            "※請求ソフトを利用しているパソコンの故障などで、データ復旧している場合に該当します。" & vbCrLf &
                            vbCrLf &
                            "※職員の情報は、データ復旧時に過去の情報もすべて復旧しています。",
                            "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Explorer opens on the saved file's folder, which is created first if it no longer
        ' exists.
        If newSaveFilePath <> "" Then
            '保存先のフォルダを開く
            Dim kisoDataDir As String = Path.GetDirectoryName(newSaveFilePath)
            If Not Directory.Exists(kisoDataDir) Then
                Directory.CreateDirectory(kisoDataDir)
            End If
            System.Diagnostics.Process.Start("EXPLORER.EXE", kisoDataDir)
        End If

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        '施設検索画面を開く
        Dim frmSubForm As New Frm_Serch_Shisetsu
        ' intFormCnt and aryFormNm are shared module state. The search dialog's title is stored at
        ' the next index before the dialog is shown modally.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        frmSubForm.ShowDialog(Me)
        frmSubForm.Dispose()

        ' After the dialog closes, the fields are reloaded from ndrShisetsuData, so whatever
        ' facility the search left there is shown.
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString(), False, 0)

        ' Only the nursery kind may use this screen. Any other kind opens the menu, resets the
        ' shared form counter to 1 and closes this form, with intValivatingFlg at 1 only while
        ' Close runs.
        If txtShisetsuKb.Text.ToString <> "保育所" Then
            MessageBox.Show("このメニューは施設種別が保育所の場合のみ利用します。" & vbCrLf & "メニュー画面に戻ります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim frmSubForm2 As New Frm_Menu
            intFormCnt = 1
            frmSubForm2.Show()
            intValivatingFlg = 1
            Me.Close()
            intValivatingFlg = 0
            Exit Sub
        End If
    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaisyouYMD.ValueChanged
        'ミニカレンダー表示時のツールチップ表示
        SetTooltip(sender, ToolTip1)
        '施設情報変更対応(施設の情報と対象年度を利用する)
        dtpTaisyouYMD.Value = dtpTaisyouYMD.Value.Year & "/04/01"
        ' Snapping Value to April 1 raises this handler once more when the value changed, and that
        ' nested run performs the same query. From the fixed cutoff date on, the facility row
        ' valid for that year is reloaded.
        If Not IsNothing(ndrShisetsuData) AndAlso dtpTaisyouYMD.Value >= CDate("2023/04/01") Then
            Dim sb As New System.Text.StringBuilder
            ' Selects rows whose validity range contains April of the target year as yyyyMM text:
            ' year Y gives Y followed by 04. A missing end becomes 999812, so open-ended rows
            ' match. Single quotes in the facility number are doubled so they stay inside the
            ' literal.
            sb.Append("WHERE SHISETSU_NO  = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString().Replace("'", "''") & "' AND ")
            sb.Append("'" & Format(dtpTaisyouYMD.Value, "yyyyMM"))
            sb.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")
            ' ShisetsuInf reports failure with False. Only a message is shown, and the picker
            ' keeps the new year.
            If Not ShisetsuInf(sb.ToString) Then
                MessageBox.Show("施設情報の取得に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If

    End Sub

    ''' <summary>
    ''' One handler serves every drop target. FileDrop and FileGroupDescriptor data are checked, and
    ''' any other data falls through to Copy.
    ''' </summary>
    Private Sub Button2_DragEnter(sender As Object, e As DragEventArgs) Handles Button2.DragEnter, pnlNyo.DragEnter, txtKisoData.DragEnter, txtJissekiHokokuSho.DragEnter, Panel1.DragEnter, Button1.DragEnter
        'コントロール内にドラッグされたとき実行される
        'ドラッグされているデータがファイルか調べる

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then ' //エクスプローラーからドラッグしてきた場合
            '1つか2つのみ ★それ以外の場合ドロップ禁止
            If Not {"1", "2"}.Contains(CType(e.Data.GetData(DataFormats.FileDrop), String()).Length.ToString) Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If

        ElseIf e.Data.GetDataPresent("FileGroupDescriptor") AndAlso e.Data.GetData("FileGroupDescriptor") IsNot Nothing Then
            'メールの添付ファイルの場合 ★添付ファイル0件の時はドロップ禁止
            If CType(e.Data.GetData("FileGroupDescriptor"), MemoryStream).Length < 1 Then
                ' A virtual-file drop, as used for mail attachments, is refused when its
                ' descriptor stream is empty or missing.
                e.Effect = DragDropEffects.None
                Exit Sub '処理終了
            End If

        ElseIf e.Data.GetDataPresent("FileGroupDescriptor") AndAlso e.Data.GetData("FileGroupDescriptor") Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub '処理終了
        End If

        'ドロップ許可
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub Button2_DragDrop(sender As Object, e As DragEventArgs) Handles Button2.DragDrop, pnlNyo.DragDrop, txtKisoData.DragDrop, txtJissekiHokokuSho.DragDrop, Panel1.DragDrop, Button1.DragDrop
        '　ドロップされたら実行_ファイルをコピーする
        Dim tmpPath As String
        Dim pathfile() As String
        ' pathfile_Tmp starts empty, so a drop that yields no path ends in the failure message
        ' below.
        Dim pathfile_Tmp() As String = {}

        Try
            ''添付ファイルの取得・コピー
            'パスの取得 //エクスプローラーからドロップの場合
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ファイル名の取得
                pathfile = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
                ' sfileSorasu is 0, so the array gets exactly one slot per dropped path.
                Const sfileSorasu = 0
                If pathfile.Count > sfileSorasu Then '0の場合は上で弾かれているので
                    'ドロップされたファイルをすべて格納
                    ReDim pathfile_Tmp(pathfile.Count - 1 + sfileSorasu)
                    Dim i = 0
                    For Each pathMailFile_Temp As String In pathfile
                        pathfile_Tmp(i) = pathMailFile_Temp
                        i = i + 1
                    Next
                End If
                'ファイル以外の場合（メール等）
            ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
                ' Only the first file described in the group is handled: its name comes from the
                ' descriptor bytes and its content from FileContents.
                Dim st As Stream = CType(e.Data.GetData("FileGroupDescriptor"), Stream) 'Streamオブジェクトを宣言-ドラッグアンドドロップで取得したオブジェクトから取得
                ' New Byte(512) makes 513 elements, of which Read fills up to 512.
                Dim buf = New Byte(512) {} 'データを読み込むため、バッファーを宣言
                st.Read(buf, 0, 512) 'Streamオブジェクトからバッファーにデータを読み込み
                Dim count As Integer = 0

                ' Counts from offset 76 up to and including the first zero byte, and buf2 then
                ' gets count − 1 bytes. For example, a 10-byte name at offsets 76–85 with a zero
                ' at 86 gives count 11 and a 10-byte buf2.
                For i = 76 To buf.Length
                    count += 1
                    If buf(i) = 0 Then Exit For
                Next
                Dim count2 As Integer = 0
                Dim buf2 = New Byte(count - 2) {}
                For i = 76 To (76 + buf2.Length - 1)
                    buf2(count2) = buf(i)
                    count2 += 1
                Next
                Dim sb = New System.Text.StringBuilder(200)
                ' Code page 932 (Shift_JIS) decodes the name bytes.
                sb.Append(System.Text.Encoding.GetEncoding(932).GetString(buf2))
                st.Close()

                ' The attachment is written to the user's temp folder under its own name,
                ' replacing any file of that name there. It is then handled like a dropped file,
                ' so a non-zip attachment is copied on into the working folder.
                Dim Temp_dir As String = System.IO.Path.GetTempPath()

                ReDim pathfile_Tmp(0)
                pathfile_Tmp(0) = (Temp_dir + Path.GetFileName(sb.ToString))
                ''メールの添付ファイルを一時ファイル保存場所に書き出す
                Dim st2 As MemoryStream = CType(e.Data.GetData("FileContents", True), MemoryStream)
                ' No readable content ends the drop with a message.
                If st2 Is Nothing Then
                    LogClass.OutDebugLog(strUser_Id & " ファイルが空です。:" & pathfile_Tmp(0), "")
                    MessageBox.Show("ファイルの取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub '処理終了
                End If
                Dim buf3 = New Byte(st2.Length - 1) {}
                st2.Position = 0
                st2.Read(buf3, 0, st2.Length)
                If Not st2 Is Nothing Then
                    st2.Close()
                End If

                System.IO.File.WriteAllBytes(pathfile_Tmp(0), buf3)
            End If

            ''ファイル処理
            If pathfile_Tmp.Count > 0 Then
                '処理対象フォルダにファイルをコピーする
                Dim dropFile As String
                Dim tmpCopyPath As String
                ' Every dropped or extracted file ends up in the working folder, and that path
                ' also builds the text box values.
                tmpCopyPath = CHINGIN_JISSEKIHOKOKU_FOLDER

                ' clearFlg counts files assigned to a box across the whole drop and drops again
                ' when one is taken back. A final 0 means nothing usable arrived.
                Dim clearFlg As Integer = 0 'ファイル選択時に最終的に１つもファイルが追加されない場合、メッセージを出す
                For Each dropFile In pathfile_Tmp
                    ' Zip files are unpacked straight into the working folder. UnZip returns entry
                    ' names, Nothing when no .xlsx entry was extracted, or the ERR_HUICCHI
                    ' sentinel.
                    If (System.IO.Path.GetExtension(dropFile).ToLower()) = ".zip" Then '添付ファイルがZipの場合は解凍
                        Dim Excel_List As String() = UnZip(dropFile, tmpCopyPath) '現在の処理対象フォルダに解凍
                        '解凍できなかった場合
                        If Excel_List Is Nothing Then
                            MessageBox.Show("Excelファイルが存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf (Excel_List.Length < 1 OrElse Not Excel_List(0) = ERR_HUICCHI) AndAlso Excel_List.Length >= 1 Then
                            For Each exFile As String In Excel_List
                                ' Entry names may include archive subfolders, which stay in the
                                ' stored path. A later entry of the same kind replaces an earlier
                                ' one.
                                If exFile.Contains(HOKOKUSHO_NAME) Then
                                    'メールで賃金実績報告書が送られてきた場合
                                    Me.txtJissekiHokokuSho.Text = tmpCopyPath & exFile
                                    clearFlg = clearFlg + 1
                                ElseIf exFile.Contains(KISODATA_NAME) Then
                                    'メールで賃金改善用基礎データが送られてきた場合
                                    Me.txtKisoData.Text = tmpCopyPath & exFile
                                    clearFlg = clearFlg + 1
                                End If
                            Next
                            ' Uses the running clearFlg, so a match from an earlier file of the
                            ' same drop suppresses this message.
                            If clearFlg = 0 Then
                                MessageBox.Show("解凍したファイルに、賃金改善実績報告書作成に関連するExcelファイルが含まれていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    Else

                        '添付ファイルではなく通常のファイルの場合
                        'テキストボックスへの格納はファイル名が条件を満たす場合のみなので先に格納
                        If Path.GetFileName(dropFile).Contains(HOKOKUSHO_NAME) Then '「賃金改善実績報告書」のファイルである
                            ' The box is filled before copying and points at the file's
                            ' destination in the working folder.
                            Me.txtJissekiHokokuSho.Text = tmpCopyPath & Path.GetFileName(dropFile)
                            clearFlg = clearFlg + 1
                        End If
                        If Path.GetFileName(dropFile).Contains(KISODATA_NAME) Then '「賃金改善用基礎データ貼付用」のファイルである
                            Me.txtKisoData.Text = tmpCopyPath & Path.GetFileName(dropFile)
                            clearFlg = clearFlg + 1
                        End If

                        ' A file dropped from the working folder itself is already in place, so no
                        ' copy is made.
                        tmpPath = tmpCopyPath & System.IO.Path.GetFileName(dropFile) 'file名を取得
                        If Not dropFile = tmpPath Then
                            ' On a name clash, Yes copies over the existing file and No asks
                            ' whether to use the existing one. A second No removes the file from
                            ' its box and from clearFlg.
                            If System.IO.File.Exists(tmpCopyPath & System.IO.Path.GetFileName(dropFile)) Then  '既に同じファイルが存在する場合の処理
                                Dim result As Integer = 2
                                result = MessageBox.Show("ファイルの格納先には既に""" & System.IO.Path.GetFileName(dropFile) & """という名前のファイルが存在します。" & vbCrLf & "上書きしますか？", "上書きの確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                Select Case result
                                    Case DialogResult.Yes 'Yes「はい」押下時 上書き
                                        Try
                                            ' A failed overwrite, for example while the file is
                                            ' open in Excel, is logged and shown. The box keeps
                                            ' pointing at the existing file.
                                            System.IO.File.Copy(dropFile, tmpCopyPath & System.IO.Path.GetFileName(dropFile), True)
                                        Catch ex As Exception
                                            LogClass.OutDebugLog(strUser_Id & " ファイルの上書きに失敗しました。" & vbCrLf & "開いているExcelファイルを閉じてから、もう一度実行してください。" & vbCrLf & ex.Message, "")
                                            MessageBox.Show(" ファイルの上書きに失敗しました。:" & ex.Message, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End Try
                                    Case DialogResult.No 'No「いいえ」押下時 既に格納されているファイルを対象とするか再確認
                                        result = MessageBox.Show("既に格納されているファイルを対象に処理します。" & vbCrLf & "よろしいですか？", "処理対象の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                        Select Case result
                                            Case DialogResult.Yes 'Yes「はい」押下時 既に格納されているファイルを対象とする

                                            Case DialogResult.No 'No「いいえ」押下時 処理対象から外す
                                                If Path.GetFileName(dropFile).Contains(HOKOKUSHO_NAME) Then '「賃金改善実績報告書」のファイルである
                                                    Me.txtJissekiHokokuSho.Text = ""
                                                    clearFlg = clearFlg - 1
                                                End If
                                                If Path.GetFileName(dropFile).Contains(KISODATA_NAME) Then '「賃金改善用基礎データ貼付用」のファイルである
                                                    Me.txtKisoData.Text = ""
                                                    clearFlg = clearFlg - 1
                                                End If
                                        End Select
                                End Select
                            Else
                                ' With no clash, the shell copy shows the system progress dialogs,
                                ' and a cancel does nothing. The box filled above keeps the
                                ' destination path.
                                My.Computer.FileSystem.CopyFile(dropFile, tmpCopyPath & System.IO.Path.GetFileName(dropFile), FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
                            End If
                        End If
                    End If
                Next
                ' Shown when no dropped file matched either name, or when every match was taken
                ' back.
                If clearFlg = 0 Then
                    MessageBox.Show("賃金改善実績報告書作成に関連するExcelファイルを選択してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' Reached when nothing could be taken from the data, such as an empty FileDrop
                ' list.
                LogClass.OutDebugLog(strUser_Id & " ファイルの取得に失敗しました。:", "")
                MessageBox.Show("ファイルの取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Any other failure, including exceptions from UnZip and file writes, is logged and
            ' its message shown.
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            MessageBox.Show(ex.Message, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button2_Paint(sender As Object, e As PaintEventArgs) Handles Button2.Paint
        ' Button2 is also a drop target. It gets a dotted 5-pixel frame drawn just inside its
        ' bounds, and sender is used late-bound for Width and Height.
        MyBase.OnPaint(e)
        Using p As New Pen(Color.DodgerBlue, 5)
            p.DashStyle = Drawing2D.DashStyle.Dot
            e.Graphics.DrawRectangle(p, 0, 0, sender.Width - 1, sender.Height - 1)
        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the working folder in Explorer, creating it first if it does not exist.
        Dim kisoDataDir As String = CHINGIN_JISSEKIHOKOKU_FOLDER
        If Not Directory.Exists(kisoDataDir) Then
            Directory.CreateDirectory(kisoDataDir)
        End If

        System.Diagnostics.Process.Start("EXPLORER.EXE", CHINGIN_JISSEKIHOKOKU_FOLDER)
    End Sub

    ''' <summary>
    ''' Checks the facility kind and loads the facility master for the target year. True means stop,
    ''' and the user has already been told why. False means dsParam and MIN_TEKIYOU_START are ready.
    ''' </summary>
    Private Function IsError() As Boolean
        If dsParam IsNot Nothing Then
            dsParam = Nothing
        End If
        dsParam = New DataSet
        ' All per-run fields are reset, so nothing from a previous click carries over.
        rownum = 0
        jiten = ""
        MIN_TEKIYOU_START = ""
        jissiTsukisu = 0
        shisetsuMasterNashi = False

        '種別チェック
        Select Case Module1.ndrShisetsuData.Item("SHISETSU_SBT")
            ' These kind codes are refused before any lookup.
            Case "02", "03", "04", "05", "06", "10", "11" '対象外の施設
                ' MessageBoxの表示
                MessageBox.Show("対象外の施設種別です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
        End Select

        '施設情報変更対応(施設の情報と対象年度を利用する)
        Me.dtpTaisyouYMD.Value = dtpTaisyouYMD.Value.Year & "/04/01"

        ' The year text drives the in-year lookup. The picker has just been snapped to April 1,
        ' which may raise dtp_ValueChanged.
        Dim taishoYMD As String = dtpTaisyouYMD.Value.Year.ToString()

        'データを取得
        Dim dsMst As New DataSet
        Dim dsMstPrv As New DataSet

        ' Three lookups run in turn: the exact target date, then Get_SHISETSU_Info_NendonaiSaisho
        ' with the year text, then April 1 of the current calendar year. Only success of the last
        ' sets shisetsuMasterNashi, and failing all three stops the export.
        If Not マスタ事業所情報.Get_SHISETSU_Info(Me.dtpTaisyouYMD.Value, Module1.ndrShisetsuData.Item("SHISETSU_NO"), dsMst, dsMstPrv) Then
            'ナッシング時の処理
            If Not マスタ事業所情報.Get_SHISETSU_Info_NendonaiSaisho(taishoYMD, Module1.ndrShisetsuData.Item("SHISETSU_NO"), dsMst, dsMstPrv) Then '対象月度が開始以降
                If Not マスタ事業所情報.Get_SHISETSU_Info(CDate(Today.Year & "/04/01"), Module1.ndrShisetsuData.Item("SHISETSU_NO"), dsMst, dsMstPrv) Then
                    MessageBox.Show("対象年度の施設情報が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                Else
                    shisetsuMasterNashi = True
                End If
            End If
        End If
        ' The first table of each result is copied into dsParam. The export reads it by the name
        ' M_SHISETSUJOHO, so the table must arrive with that name.
        dsParam.Tables.Add(dsMst.Tables(0).Copy())
        dsParam.Tables.Add(dsMstPrv.Tables(0).Copy())

        ' Requires at least one row in the first facility table.
        Me.MIN_TEKIYOU_START = dsMst.Tables(0).Rows(0).Item("SHISETSU_TEKIYOU_START")
        Return False
    End Function
    ''' <summary>
    ''' 処理対象のファイルをユーザに選択させる
    ''' </summary>
    ''' <param name="taishoFile">選択するファイルの種類名称</param>
    ''' <returns>選択したファイルのフルパス</returns>
    Private Function SelectShoriFile(taishoFile As String) As String
        ' Returns "" when the dialog is cancelled. Callers accept a result only if it contains the
        ' expected name text.
        Dim returnPath As String = ""
        'ファイル選択ダイアログを開く
        Dim dlg As New OpenFileDialog()
        '処理対象フォルダには対象のExcelファイル以外も格納される可能性があるため、
        '請求ソフト側でファイル選択を行う
        dlg.InitialDirectory = CHINGIN_JISSEKIHOKOKU_FOLDER
        'タイトルを設定する
        dlg.Title = taishoFile & "Excelを選択してください。"
        'フィルタを設定する
        dlg.Filter = "Excel ファイル|*.xlsx;*.xls;*.xlsm|すべてのファイル|*.*"
        dlg.RestoreDirectory = True
        'ダイアログを表示する
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を返す
            returnPath = dlg.FileName
            dlg.Dispose()
        Else
            dlg.Dispose()
        End If
        Return returnPath
    End Function
    ''' <summary>
    ''' 指定したディレクトリ内のすべてのExcelファイルのフルパスを取得して返す
    ''' </summary>
    ''' <param name="taishoFolder"></param>
    ''' <returns></returns>
    Private Function GetExcelFileName(taishoFolder As String) As List(Of String)
        '処理対象のExcelが格納されているフォルダがない場合
        If Not Directory.Exists(taishoFolder) Then
            ' Creating the folder here lets every caller assume it exists afterwards.
            Directory.CreateDirectory(taishoFolder)
        End If

        Dim returnList As New List(Of String)
        ' Lists top-level .xlsx files only. The open dialog also offers .xls and .xlsm, which are
        ' not listed here.
        Dim files As IEnumerable(Of String) = Directory.EnumerateFiles(taishoFolder, "*.xlsx", SearchOption.TopDirectoryOnly)
        If files.Count > 0 Then
            For Each filePath As String In files
                returnList.Add(filePath)
            Next
        End If
        Return returnList
    End Function

    ''' <summary>
    ''' Returns the names of extracted .xlsx entries, Nothing when none was extracted, or a
    ''' one-element array holding ERR_HUICCHI on a wrong password. Other exceptions reach the
    ''' caller.
    ''' </summary>
    Private Function UnZip(ByVal kaitoFilename As String, ByVal kaitoSaki As String) As String()
        Dim ArrayItem As Integer = 0
        Dim Temp_Password As String = ""
        Dim pathList As String()
        Try
            Dim readOptions As New ReadOptions()
            readOptions.StatusMessageWriter = Console.Out
            ' Entry names are read with code page 932, and StatusMessageWriter sends the library's
            ' progress text to the console.
            readOptions.Encoding = System.Text.Encoding.GetEncoding(932)
            Using zip = ZipFile.Read(kaitoFilename, readOptions)
                ' Each entry's ExtractExistingFile is set below to raise this event, so the
                ' handler can ask before an existing file is overwritten.
                AddHandler zip.ExtractProgress, AddressOf zip_ExtractProgress

                'UsesEncryption プロパティを調べて、zip がパスワードを必要とするかどうかを判定する
                If zip(0).UsesEncryption Then

                    ' Only the first entry is tested for encryption, and the single password asked
                    ' for is used for every entry. Cancelling leaves the password empty. An empty
                    ' archive makes zip(0) throw, which reaches the caller.
                    Dim dlgPassword As New Frm_Dialog_DB
                    dlgPassword = New Frm_Dialog_DB()
                    intFormCnt = intFormCnt + 1
                    aryFormNm(intFormCnt) = "パスワードを入力してください。"
                    strDialogTitle = HOKOKUSHO_NAME
                    dlgPassword.txtPassWord.Text = ""
                    If dlgPassword.ShowDialog(Me) = DialogResult.OK Then
                        Temp_Password = dlgPassword.PassWord
                    End If
                End If

                For Each e2 As ZipEntry In zip
                    ' The extension comparison is case-sensitive, so only entries ending in
                    ' lowercase .xlsx are taken.
                    If Path.GetExtension(e2.FileName) = ".xlsx" Then
                        ' Forward slashes are converted, and the full target path must start with
                        ' the full working-folder path. Entries that would land outside it, for
                        ' example through .. segments, are skipped.
                        Dim entryFullPath As String = Path.GetFullPath(Path.Combine(kaitoSaki, e2.FileName.Replace("/"c, "\"c)))
                        If Not entryFullPath.StartsWith(Path.GetFullPath(kaitoSaki), StringComparison.OrdinalIgnoreCase) Then
                            Continue For
                        End If
                        e2.ExtractExistingFile = ExtractExistingFileAction.InvokeExtractProgressEvent
                        e2.Password = Temp_Password
                        Dim kaitoStr As String = kaitoSaki
                        e2.Extract(kaitoStr)
                        ' ReDim Preserve grows the array by one per extracted file. It stays
                        ' Nothing until the first extraction.
                        ReDim Preserve pathList(ArrayItem)
                        pathList(ArrayItem) = e2.FileName
                        ArrayItem = ArrayItem + 1
                    End If
                Next
            End Using
        Catch ex As BadPasswordException
            ' A wrong password discards names already collected and returns only the sentinel.
            ' Entries extracted before the failure remain in the folder.
            MessageBox.Show("パスワードが一致しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReDim pathList(0)
            pathList(0) = ERR_HUICCHI
        End Try

        Return pathList
    End Function

    Private Sub zip_ExtractProgress(ByVal sender As Object, ByVal e As ExtractProgressEventArgs)
        ' Only the overwrite event is handled here; every other progress event passes through
        ' unchanged.
        If (e.EventType = ZipProgressEventType.Extracting_ExtractEntryWouldOverwrite) Then
            '上書きするか確認ダイアログを表示
            Dim existingFilePath As String = IO.Path.Combine(e.ExtractLocation, e.CurrentEntry.FileName.Replace("/"c, "\"c))
            ' The question is owned by this form. Yes overwrites the existing file and No keeps
            ' it.
            Dim isOverwrite As DialogResult =
                MessageBox.Show(Me, "'" & existingFilePath & "'はすでに存在します。" & vbCrLf & "上書きしますか？",
                    "上書きの確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            '上書きが選択された場合
            If (isOverwrite = DialogResult.Yes) Then
                e.CurrentEntry.ExtractExistingFile = ExtractExistingFileAction.OverwriteSilently
                '上書きキャンセルが選択された場合
            ElseIf (isOverwrite = DialogResult.No) Then
                e.CurrentEntry.ExtractExistingFile = ExtractExistingFileAction.DoNotOverwrite
            End If
        End If
    End Sub

End Class
