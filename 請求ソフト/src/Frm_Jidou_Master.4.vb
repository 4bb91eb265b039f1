Imports Npgsql
Imports System.IO
Imports System.Text

Partial Public Class Frm_Jidou_Master
    Inherits Frm_Base_Main


    ''' <summary>
    ''' 児童情報Excel取込ボタン押下時処理
    ''' </summary>
    Private Sub btnCSV_Click(sender As System.Object, e As System.EventArgs) Handles btnExcel.Click

        ' One connection object serves the whole import. It is opened for each row that reaches
        ' the facility lookup and closed again in that lookup's Finally block, so it is never left
        ' open from one row to the next.
        Dim Cn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        ' Cmd is replaced by a new command on every lookup. This first instance only makes sure
        ' the Finally block always has a command to dispose, even if the lookup fails before the
        ' command is built.
        Dim Cmd As NpgsqlCommand = New NpgsqlCommand
        ' Reused by the facility query and by the INSERT. Each use replaces it with a fresh
        ' builder, so no text carries over between uses.
        Dim sb As New StringBuilder
        ' Starts as Nothing so the Finally block can tell whether a reader was ever created. After
        ' the first lookup it keeps pointing at the last reader, and that reader is closed again
        ' on later passes.
        Dim Dr As NpgsqlDataReader = Nothing
        ' The three arrays are indexed by sheet column number, 0 to 152, and are reused for every
        ' row. Only the tracked columns are ever assigned. Every other slot stays Nothing, which
        ' Trim turns into an empty string, so the column loop skips it.
        Dim ListData(152) As String
        ' Holds sheet row 5 for each tracked column. Its text is read with Val as a length. For
        ' some columns that length is exact, for others it is a maximum, and for date columns it
        ' selects a 6- or 8-character format. A blank rule cell gives Val 0, so any non-blank
        ' value in that column fails its length check.
        Dim ListItem_betu(152) As String
        ' Holds sheet row 7 for each tracked column. For coded columns this text is passed as the
        ' first argument of the code-existence lookups, together with the cell value.
        Dim ListItem_error(152) As String

        ' These locals receive one accepted row's values just before the INSERT is built. Each
        ' accepted row assigns all of them again, so no value leaks from an earlier row into a
        ' later insert.
        Dim SisetuNo As String
        Dim TekiyouStart As String
        Dim TekiyouEnd As String
        Dim JidouName As String
        Dim JidouKanaName As String
        Dim HogoshaName As String
        Dim HogoshaKanaName As String
        Dim ZIPf As String
        Dim dzyusyo1 As String
        Dim dzyusyo2 As String
        Dim jidoubirthdate As String
        Dim shigaijidou As String
        Dim niteisyono As String
        Dim niteiyukoStart As String
        Dim niteiyukoEnd As String
        Dim niteiKBN As String
        Dim hoiku_hituyou As String
        Dim FutanKBN As String
        Dim futan_kbn_kuni As String
        Dim kyodaikubun As String
        Dim riyo_futan_gaku As String
        Dim shikijyun As String
        Dim hosokukyufu As String
        Dim hosokutekiyou_start As String
        Dim hosokutekiyou_end As String
        Dim NyuShoDate As String
        Dim TaishoDate As String
        Dim jugyoinwakjiou As String
        Dim ENCHOU_RIYOU_KBN As String
        Dim SHOGAIJI_KBN As String
        Dim SHOGAIN_TEI_URA As String
        Dim SHOGAIJI_HOIKU_KBN As String
        Dim TOKUREI_GAITOU_JIYU As String
        Dim ENCHOU_RIYOU_KBN_ASA As String
        Dim ENCHOU_RIYOU_KBN_YU As String
        Dim FUKUSHOKUHI_MENJO_KBN As String
        Dim strCreateTime As String
        Dim strUpdateTime As String
        Dim strCreateUserID As String
        Dim strCreateUserName As String
        Dim strUpdateUserID As String
        Dim strUpdateUserName As String
        Dim strVersion As String
        Dim strSVercion As String
        Dim strYobi_03 As String
        Dim strYobi_04 As String
        Dim strYobi_05 As String
        Dim strYobi_06 As String
        Dim strYobi_08 As String
        Dim strYobi_09 As String
        Dim strYobi_10 As String
        Dim strYobi_11 As String
        Dim strYobi_12 As String
        Dim strYobi_13 As String
        Dim strYobi_14 As String
        Dim strYobi_15 As String
        Dim strSQL_ins As String
        ' Facility kind and type from the M_SHISETSUJOHO lookup. They start empty so the
        ' facility-dependent checks always have a string to compare. They are cleared again before
        ' each row's lookup.
        Dim strShisetsu_sbt As String = ""

        Dim strShisetsu_Type As String = ""
        ' True means the current row is still valid. Almost every check below runs only while it
        ' is True and sets it False on its first failure. As a result each row contributes at most
        ' one error entry, the first one found.
        Dim blnErrFlg As Boolean = False
        ' Set as soon as any tracked cell in the row is non-blank. A row where it stays False is
        ' treated as the end of the data and stops the import.
        Dim blnDataFlg As Boolean = False
        ' Records whether the facility lookup found a row. It is reset to False before each
        ' lookup, so a query that finds nothing, or one that throws, rejects the row.
        Dim blnCondition_01 As Boolean
        ' Counts the rows for which Data_Koushin returned True.
        Dim ErrNumber As Integer = 0
        ' Collects every message of the run, including a rejected-file message. If anything is in
        ' it at the end, it is written to the log file and opened in Notepad.
        Dim ErrLine As String = ""

        Dim dirpath As String = "..\log\児童Excel"
        Dim d As DateTime = Now()
        ' The log name is fixed here from the moment the button was pressed, formatted as
        ' yyyyMMddHHmmss. Because filepath is built now, reusing d later for today's date does not
        ' change the file name.
        Dim filepath As String = dirpath & d.ToString("yyyyMMddHHmmss") & ".log"


        ' Only the parent log folder is ensured. Relative paths resolve against the process's
        ' current directory, not the executable's folder.
        If Not System.IO.Directory.Exists("..\log\") Then
            System.IO.Directory.CreateDirectory("..\log\")      ' 作成先のフォルダが存在しない場合は新規に作成
        End If

        '取込ファイル名を生成
        Dim strFilePath As String = ""
        Dim strFileName As String = ""
        Dim strFilePathKey As String = ""
        ' The import requires a worksheet with exactly this name. It is also used to fetch that
        ' sheet from the Worksheets collection.
        Dim strSheet As String = "計算ワークシート"

        ' A default path that the dialog result replaces. On Cancel the method returns before
        ' Excel is started, so this default is never opened.
        strFilePath = "D:\ProgramData"
        strFileName = "児童情報Excelシート.xlsx"
        strFilePathKey = strFilePath & "\" & strFileName

        ' A single-file dialog that shows Excel workbooks first. The dialog is disposed on both
        ' the OK and the Cancel path before anything else runs.
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Title = "児童情報Excel取り込み"
        OpenFileDialog.InitialDirectory = "C:\"    '初期表示するディレクトリ
        OpenFileDialog.FileName = ""    '初期表示するファイル名
        OpenFileDialog.Filter = "Excel ファイル|*.xlsx;*.xls|すべてのファイル|*.*"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.Multiselect = False
        OpenFileDialog.ShowHelp = True                   'FileDialogControlをTrueに設定するとエラーになるので追記
        OpenFileDialog.ShowReadOnly = True
        OpenFileDialog.ReadOnlyChecked = True
        ' Only OK continues. The chosen path goes straight to Workbooks.Open, with no further
        ' check that it is an Excel file.
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            strFilePathKey = OpenFileDialog.FileName
            OpenFileDialog.Dispose()
        Else
            OpenFileDialog.Dispose()
            Exit Sub
        End If

        ' Excel process IDs that already exist are recorded first. The instance this import starts
        ' can then be found by difference and killed at the end without touching Excel windows the
        ' user already had open.
        Dim beforeExcelIdList As List(Of Integer) = New List(Of Integer)
        ' Nothing assigned to an Integer is 0. The final kill treats 0 as "no new Excel process
        ' was seen".
        Dim afterExcelId As Integer = Nothing
        Dim objExcel1 As Object
        Dim objBook As Object
        Dim objSheets As Object
        Dim objSheet As Object
        Dim i As Integer
        Dim blnCheck As Boolean = False    '計算ワークシート の有無
        ' Holds the text of a rejected-file message, which is shown to the user and also kept in
        ' ErrLine for the log.
        Dim strMsg As String

        For Each proc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName("Excel")
            beforeExcelIdList.Add(proc.Id)

        Next

        ' Starts Excel through late-bound automation. If the version-independent ProgID cannot be
        ' created, the version-15 ProgID is tried. A failure there propagates out of the handler.
        Try
            objExcel1 = CreateObject("Excel.Application")
        Catch ex2 As Exception
            objExcel1 = CreateObject("Excel.Application.15")
        End Try

        ' Any Excel process that was not in the earlier list is taken as the one just started. If
        ' several appeared, the last one enumerated wins.
        For Each proc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName("Excel")
            If Not beforeExcelIdList.Contains(proc.Id) Then
                afterExcelId = proc.Id
            End If
        Next

        If Not objExcel1 Is Nothing Then
            ' Opens the chosen workbook in the automation instance. The two checks that follow
            ' decide whether it is an import file at all.
            objBook = objExcel1.Workbooks.Open(strFilePathKey)

            'Excel存在チェック
            objSheets = objBook.Worksheets
            ' Every worksheet name is compared. Finding the required sheet under any position is
            ' enough, and the comparison is exact.
            For Each mSheet As Object In objBook.Worksheets
                If mSheet.Name = strSheet Then
                    blnCheck = True
                End If
            Next
            ' A workbook without the required sheet is rejected before any row is read. The
            ' message still reaches the log file at the end.
            If blnCheck = False Then
                strMsg = "選択されたファイルは指定の取込用ファイルではありません。" & vbCrLf
                ErrLine = strMsg
                MessageBox.Show(strMsg, "取込を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

                objSheet = objSheets(strSheet)
                ' Second gate: cell A1 of the sheet must hold the form title. An empty A1 compares
                ' as unequal and is rejected the same way.
                If objSheet.Cells(1, 1).value <> "児童情報Excelシート" Then
                    strMsg = "選択されたファイルは指定の様式ではありません。" & vbCrLf
                    ErrLine = strMsg
                    MessageBox.Show(strMsg, "取込を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else

                    'カーソル待機中
                    Me.Cursor = Cursors.WaitCursor

                    ' Data rows are sheet rows 12 to 511, so one file holds at most 500 children.
                    ' Rows 5 and 7 above them carry per-column rules. Messages print i - 11, so
                    ' sheet row 12 is reported as row 1 and sheet row 20 as row 9.
                    For i = 12 To 511

                        ' Both flags restart for every row: no data seen yet, and the row is valid
                        ' until a check fails.
                        blnDataFlg = False
                        blnErrFlg = True
                        ' Cell values arrive as late-bound objects converted to String. An empty
                        ' cell gives Nothing. A cell holding the number 1 arrives as "1", not
                        ' "01", which matters for the exact-length and code checks below.
                        ListData(2) = objSheet.Cells(i, 2).value
                        ListData(3) = objSheet.Cells(i, 3).value
                        ListData(7) = objSheet.Cells(i, 7).value
                        ListData(12) = objSheet.Cells(i, 12).value
                        ListData(cJIDOU_NAME) = objSheet.Cells(i, cJIDOU_NAME).value
                        ListData(21) = objSheet.Cells(i, 21).value
                        ListData(cJIDOU_HOGOSHANAME) = objSheet.Cells(i, cJIDOU_HOGOSHANAME).value
                        ListData(cJIDOU_HOGOSHA_KANA_NAME) = objSheet.Cells(i, cJIDOU_HOGOSHA_KANA_NAME).value
                        ListData(cZIP) = objSheet.Cells(i, cZIP).value
                        ListData(cJIDOU_ADDRESS1) = objSheet.Cells(i, cJIDOU_ADDRESS1).value
                        ListData(cJIDOU_ADDRESS2) = objSheet.Cells(i, cJIDOU_ADDRESS2).value
                        ListData(cJIDOU_SEINEN_DATE) = objSheet.Cells(i, cJIDOU_SEINEN_DATE).value
                        ListData(cSHIGAIJIDOU_FLG) = objSheet.Cells(i, cSHIGAIJIDOU_FLG).value
                        ListData(cNINTEISHO_NO) = objSheet.Cells(i, cNINTEISHO_NO).value
                        ListData(cNINTEIYUKOU_START) = objSheet.Cells(i, cNINTEIYUKOU_START).value
                        ListData(cNINTEIYUKOU_END) = objSheet.Cells(i, cNINTEIYUKOU_END).value
                        ListData(cNINTEI_KBN) = objSheet.Cells(i, cNINTEI_KBN).value
                        ListData(cHOIKUHITSUYORYO_KBN) = objSheet.Cells(i, cHOIKUHITSUYORYO_KBN).value
                        ListData(cFUTAN_KBN) = objSheet.Cells(i, cFUTAN_KBN).value
                        ListData(cFUTAN_KBN_KUNI) = objSheet.Cells(i, cFUTAN_KBN_KUNI).value
                        ListData(cKYOUDAI_KBN) = objSheet.Cells(i, cKYOUDAI_KBN).value
                        ListData(cRIYOUSHAFUTANGAKU) = objSheet.Cells(i, cRIYOUSHAFUTANGAKU).value
                        ListData(cSHIKIJUN_HOIKURYO) = objSheet.Cells(i, cSHIKIJUN_HOIKURYO).value
                        ListData(cHOSOKUKYUHU) = objSheet.Cells(i, cHOSOKUKYUHU).value
                        ListData(cHOSOKUTEKIYOU_START) = objSheet.Cells(i, cHOSOKUTEKIYOU_START).value
                        ListData(cHOSOKUTEKIYOU_END) = objSheet.Cells(i, cHOSOKUTEKIYOU_END).value
                        ListData(cNYUSHO_DATE) = objSheet.Cells(i, cNYUSHO_DATE).value
                        ListData(cTAISHO_DATE) = objSheet.Cells(i, cTAISHO_DATE).value
                        ListData(cJUGYOUINWAKJIOU_FLG) = objSheet.Cells(i, cJUGYOUINWAKJIOU_FLG).value
                        ListData(cENCHOU_RIYOU_KBN) = objSheet.Cells(i, cENCHOU_RIYOU_KBN).value
                        ListData(cSHOGAIJI_KBN) = objSheet.Cells(i, cSHOGAIJI_KBN).value
                        ListData(cSHOGAININTEI_KBN) = objSheet.Cells(i, cSHOGAININTEI_KBN).value
                        ListData(cSHOGAIJIHOIKU_KBN) = objSheet.Cells(i, cSHOGAIJIHOIKU_KBN).value
                        ListData(cTOKUREI_GAITOU_JIYU) = objSheet.Cells(i, cTOKUREI_GAITOU_JIYU).value
                        ListData(cENCHOU_RIYOU_KBN_ASA) = objSheet.Cells(i, cENCHOU_RIYOU_KBN_ASA).value
                        ListData(cENCHOU_RIYOU_KBN_YU) = objSheet.Cells(i, cENCHOU_RIYOU_KBN_YU).value
                        ListData(cFUKUSHOKUHI_MENJO_KBN) = objSheet.Cells(i, cFUKUSHOKUHI_MENJO_KBN).value

                        ' Row 5 gives each tracked column its length or format rule. It is the
                        ' same for every data row but is read again on each pass.
                        ListItem_betu(2) = objSheet.Cells(5, 2).value
                        ListItem_betu(3) = objSheet.Cells(5, 3).value
                        ListItem_betu(7) = objSheet.Cells(5, 7).value
                        ListItem_betu(12) = objSheet.Cells(5, 12).value
                        ListItem_betu(cJIDOU_NAME) = objSheet.Cells(5, cJIDOU_NAME).value
                        ListItem_betu(21) = objSheet.Cells(5, 21).value
                        ListItem_betu(cJIDOU_HOGOSHANAME) = objSheet.Cells(5, cJIDOU_HOGOSHANAME).value
                        ListItem_betu(cJIDOU_HOGOSHA_KANA_NAME) = objSheet.Cells(5, cJIDOU_HOGOSHA_KANA_NAME).value
                        ListItem_betu(cZIP) = objSheet.Cells(5, cZIP).value
                        ListItem_betu(cJIDOU_ADDRESS1) = objSheet.Cells(5, cJIDOU_ADDRESS1).value
                        ListItem_betu(cJIDOU_ADDRESS2) = objSheet.Cells(5, cJIDOU_ADDRESS2).value
                        ListItem_betu(cJIDOU_SEINEN_DATE) = objSheet.Cells(5, cJIDOU_SEINEN_DATE).value
                        ListItem_betu(cSHIGAIJIDOU_FLG) = objSheet.Cells(5, cSHIGAIJIDOU_FLG).value
                        ListItem_betu(cNINTEISHO_NO) = objSheet.Cells(5, cNINTEISHO_NO).value
                        ListItem_betu(cNINTEIYUKOU_START) = objSheet.Cells(5, cNINTEIYUKOU_START).value
                        ListItem_betu(cNINTEIYUKOU_END) = objSheet.Cells(5, cNINTEIYUKOU_END).value
                        ListItem_betu(cNINTEI_KBN) = objSheet.Cells(5, cNINTEI_KBN).value
                        ListItem_betu(cHOIKUHITSUYORYO_KBN) = objSheet.Cells(5, cHOIKUHITSUYORYO_KBN).value
                        ListItem_betu(cFUTAN_KBN) = objSheet.Cells(5, cFUTAN_KBN).value
                        ListItem_betu(cFUTAN_KBN_KUNI) = objSheet.Cells(5, cFUTAN_KBN_KUNI).value
                        ListItem_betu(cKYOUDAI_KBN) = objSheet.Cells(5, cKYOUDAI_KBN).value
                        ListItem_betu(cRIYOUSHAFUTANGAKU) = objSheet.Cells(5, cRIYOUSHAFUTANGAKU).value
                        ListItem_betu(cSHIKIJUN_HOIKURYO) = objSheet.Cells(5, cSHIKIJUN_HOIKURYO).value
                        ListItem_betu(cHOSOKUKYUHU) = objSheet.Cells(5, cHOSOKUKYUHU).value
                        ListItem_betu(cHOSOKUTEKIYOU_START) = objSheet.Cells(5, cHOSOKUTEKIYOU_START).value
                        ListItem_betu(cHOSOKUTEKIYOU_END) = objSheet.Cells(5, cHOSOKUTEKIYOU_END).value
                        ListItem_betu(cNYUSHO_DATE) = objSheet.Cells(5, cNYUSHO_DATE).value
                        ListItem_betu(cTAISHO_DATE) = objSheet.Cells(5, cTAISHO_DATE).value
                        ListItem_betu(cJUGYOUINWAKJIOU_FLG) = objSheet.Cells(5, cJUGYOUINWAKJIOU_FLG).value
                        ListItem_betu(cENCHOU_RIYOU_KBN) = objSheet.Cells(5, cENCHOU_RIYOU_KBN).value
                        ListItem_betu(cSHOGAIJI_KBN) = objSheet.Cells(5, cSHOGAIJI_KBN).value
                        ListItem_betu(cSHOGAININTEI_KBN) = objSheet.Cells(5, cSHOGAININTEI_KBN).value
                        ListItem_betu(cSHOGAIJIHOIKU_KBN) = objSheet.Cells(5, cSHOGAIJIHOIKU_KBN).value
                        ListItem_betu(cTOKUREI_GAITOU_JIYU) = objSheet.Cells(5, cTOKUREI_GAITOU_JIYU).value
                        ListItem_betu(cENCHOU_RIYOU_KBN_ASA) = objSheet.Cells(5, cENCHOU_RIYOU_KBN_ASA).value
                        ListItem_betu(cENCHOU_RIYOU_KBN_YU) = objSheet.Cells(5, cENCHOU_RIYOU_KBN_YU).value
                        ListItem_betu(cFUKUSHOKUHI_MENJO_KBN) = objSheet.Cells(5, cFUKUSHOKUHI_MENJO_KBN).value

                        ' Row 7 gives each coded column the key handed to ExistCheck_M_CODE or
                        ' ExistCheck_M_CODE_BUNRUI1.
                        ListItem_error(2) = objSheet.Cells(7, 2).value
                        ListItem_error(3) = objSheet.Cells(7, 3).value
                        ListItem_error(7) = objSheet.Cells(7, 7).value
                        ListItem_error(12) = objSheet.Cells(7, 12).value
                        ListItem_error(cJIDOU_NAME) = objSheet.Cells(7, cJIDOU_NAME).value
                        ListItem_error(21) = objSheet.Cells(7, 21).value
                        ListItem_error(cJIDOU_HOGOSHANAME) = objSheet.Cells(7, cJIDOU_HOGOSHANAME).value
                        ListItem_error(cJIDOU_HOGOSHA_KANA_NAME) = objSheet.Cells(7, cJIDOU_HOGOSHA_KANA_NAME).value
                        ListItem_error(cZIP) = objSheet.Cells(7, cZIP).value
                        ListItem_error(cJIDOU_ADDRESS1) = objSheet.Cells(7, cJIDOU_ADDRESS1).value
                        ListItem_error(cJIDOU_ADDRESS2) = objSheet.Cells(7, cJIDOU_ADDRESS2).value
                        ListItem_error(cJIDOU_SEINEN_DATE) = objSheet.Cells(7, cJIDOU_SEINEN_DATE).value
                        ListItem_error(cSHIGAIJIDOU_FLG) = objSheet.Cells(7, cSHIGAIJIDOU_FLG).value
                        ListItem_error(cNINTEISHO_NO) = objSheet.Cells(7, cNINTEISHO_NO).value
                        ListItem_error(cNINTEIYUKOU_START) = objSheet.Cells(7, cNINTEIYUKOU_START).value
                        ListItem_error(cNINTEIYUKOU_END) = objSheet.Cells(7, cNINTEIYUKOU_END).value
                        ListItem_error(cNINTEI_KBN) = objSheet.Cells(7, cNINTEI_KBN).value
                        ListItem_error(cHOIKUHITSUYORYO_KBN) = objSheet.Cells(7, cHOIKUHITSUYORYO_KBN).value
                        ListItem_error(cFUTAN_KBN) = objSheet.Cells(7, cFUTAN_KBN).value
                        ListItem_error(cFUTAN_KBN_KUNI) = objSheet.Cells(7, cFUTAN_KBN_KUNI).value
                        ListItem_error(cKYOUDAI_KBN) = objSheet.Cells(7, cKYOUDAI_KBN).value
                        ListItem_error(cRIYOUSHAFUTANGAKU) = objSheet.Cells(7, cRIYOUSHAFUTANGAKU).value
                        ListItem_error(cSHIKIJUN_HOIKURYO) = objSheet.Cells(7, cSHIKIJUN_HOIKURYO).value
                        ListItem_error(cHOSOKUKYUHU) = objSheet.Cells(7, cHOSOKUKYUHU).value
                        ListItem_error(cHOSOKUTEKIYOU_START) = objSheet.Cells(7, cHOSOKUTEKIYOU_START).value
                        ListItem_error(cHOSOKUTEKIYOU_END) = objSheet.Cells(7, cHOSOKUTEKIYOU_END).value
                        ListItem_error(cNYUSHO_DATE) = objSheet.Cells(7, cNYUSHO_DATE).value
                        ListItem_error(cTAISHO_DATE) = objSheet.Cells(7, cTAISHO_DATE).value
                        ListItem_error(cJUGYOUINWAKJIOU_FLG) = objSheet.Cells(7, cJUGYOUINWAKJIOU_FLG).value
                        ListItem_error(cENCHOU_RIYOU_KBN) = objSheet.Cells(7, cENCHOU_RIYOU_KBN).value
                        ListItem_error(cSHOGAIJI_KBN) = objSheet.Cells(7, cSHOGAIJI_KBN).value
                        ListItem_error(cSHOGAININTEI_KBN) = objSheet.Cells(7, cSHOGAININTEI_KBN).value
                        ListItem_error(cSHOGAIJIHOIKU_KBN) = objSheet.Cells(7, cSHOGAIJIHOIKU_KBN).value
                        ListItem_error(cTOKUREI_GAITOU_JIYU) = objSheet.Cells(7, cTOKUREI_GAITOU_JIYU).value
                        ListItem_error(cENCHOU_RIYOU_KBN_ASA) = objSheet.Cells(7, cENCHOU_RIYOU_KBN_ASA).value
                        ListItem_error(cENCHOU_RIYOU_KBN_YU) = objSheet.Cells(7, cENCHOU_RIYOU_KBN_YU).value
                        ListItem_error(cFUKUSHOKUHI_MENJO_KBN) = objSheet.Cells(7, cFUKUSHOKUHI_MENJO_KBN).value

                        ' Walks every index up to 152, but only tracked columns hold values. The
                        ' Select below picks a rule set by column number. Columns with no Case get
                        ' only the line-feed and apostrophe checks.
                        For intCol As Integer = 1 To 152

                            '空白はスキップ
                            If Trim(ListData(intCol)) = "" Then
                                ' This GoTo jumps to the label just before Next and so acts as
                                ' Continue For. Blank cells are neither validated nor counted as
                                ' data, which is why required fields are enforced later at row
                                ' level.
                                GoTo NEXT_ROOP
                            End If

                            ' One non-blank tracked cell is enough to treat the row as data, even
                            ' if that cell then fails validation.
                            blnDataFlg = True

                            '①禁則文字の改行コードの有無
                            If blnErrFlg = True Then
                                ' Any line feed rejects the row, including one typed inside a cell
                                ' with Alt+Enter.
                                If ListData(intCol).ToString.IndexOf(vbLf) = -1 Then
                                    blnErrFlg = True
                                Else
                                    blnErrFlg = False
                                    ErrLine = ErrLine & set_log(i, intCol, 95, "")
                                End If
                            End If

                            '②禁則文字のシングルコーテーションの有無
                            If blnErrFlg = True Then
                                ' StrConv to Narrow first turns a full-width apostrophe into the
                                ' ASCII one, so both forms are rejected. Only the copy used for
                                ' the search is converted, not the stored value.
                                If StrConv(ListData(intCol).ToString, VbStrConv.Narrow).IndexOf("'") = -1 Then
                                    blnErrFlg = True
                                Else
                                    blnErrFlg = False
                                    ErrLine = ErrLine & set_log(i, intCol, 96, "")
                                End If
                            End If


                            Select Case intCol
                                ' Fixed-length numeric columns. The trimmed text must be exactly
                                ' as long as row 5 says, numeric, not negative, and without a
                                ' decimal point. Example: with "10" in row 5, "0123456789" passes
                                ' and "123" fails on length.
                                Case 3, 27, 43
                                    '③桁数チェック
                                    If blnErrFlg = True Then
                                        If Len(Trim(ListData(intCol))) = Val(Trim(ListItem_betu(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                        End If
                                    End If

                                    '④数字チェック
                                    If blnErrFlg = True Then
                                        ' IsNumeric accepts signs and decimal points, so the sign
                                        ' and decimal-point checks that follow are still needed.
                                        If IsNumeric(Trim(ListData(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 2, "")
                                        End If
                                    End If

                                    '⑥0チェック
                                    If blnErrFlg = True Then
                                        ' Val of "-1234" is -1234, so a negative value whose
                                        ' length happens to match row 5 is caught here.
                                        If Val(ListData(intCol)) >= 0 Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 3, "")
                                        End If
                                    End If

                                    '小数点
                                    If blnErrFlg = True Then
                                        ' The search runs on the untrimmed text, so a "." anywhere
                                        ' fails, including in "1234.0".
                                        If ListData(intCol).ToString.IndexOf(".") = -1 Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 97, "")
                                        End If
                                    End If

                                ' Date columns. Row 5 gives the text length: 6 for year-month or 8
                                ' for a full date. The text must have exactly that length before
                                ' it is reshaped for IsDate.
                                Case 7, 12, 35, 47, 52, 87, 92, 99, 104
                                    '③桁数チェック
                                    If blnErrFlg = True Then
                                        If Len(Trim(ListData(intCol))) = Val(Trim(ListItem_betu(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                        End If
                                    End If

                                    ' A length failure skips the date parsing, so the column logs
                                    ' only one error.
                                    If blnErrFlg = False Then
                                        GoTo NEXT_ROOP
                                    End If

                                    Dim vl_date As String = ""

                                    '⑦日付チェック
                                    If Not Trim(ListData(intCol)) = "" Then

                                        ' With 6 in row 5, yyyyMM becomes yyyy/MM/01. With 8,
                                        ' yyyyMMdd becomes yyyy/MM/dd. Any other row 5 value
                                        ' leaves vl_date empty, which IsDate rejects, so such a
                                        ' column can never pass.
                                        Select Case Val(Trim(ListItem_betu(intCol)))
                                            Case 6
                                                vl_date = Strings.Left(Trim(ListData(intCol)), 4) & "/" & Strings.Right(Trim(ListData(intCol)), 2) & "/01"
                                            Case 8
                                                vl_date = Strings.Left(Trim(ListData(intCol)), 4) & "/" & Mid(Trim(ListData(intCol)), 5, 2) & "/" & Strings.Right(Trim(ListData(intCol)), 2)
                                        End Select
                                    End If

                                    ' IsDate parses the reshaped text. A month of 13, or a day
                                    ' past the end of its month, therefore fails even though the
                                    ' length was right.
                                    If IsDate(vl_date) Then
                                        blnErrFlg = True
                                    Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, intCol, 4, "")
                                    End If
                                ' Name columns. The length must not exceed row 5. Then half-width
                                ' spaces become full-width, and at least one full-width space must
                                ' be present, so a name with no space between its parts is
                                ' rejected.
                                Case 19, 23
                                    '禁則文字チェック（全角スペース）
                                    If blnErrFlg = True Then
                                        If Len(Trim(ListData(intCol))) <= Val(Trim(ListItem_betu(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                        End If
                                    End If

                                    If blnErrFlg = False Then
                                        GoTo NEXT_ROOP
                                    End If

                                    ListData(intCol) = ListData(intCol).Replace(" ", "　")
                                    If Not ListData(intCol).IndexOf("　") >= 0 Then
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, intCol, 9, "")
                                    End If
                                ' Mirror rule for the other pair of name columns. Full-width
                                ' spaces become half-width, at least one half-width space is
                                ' required, and the converted text is stored.
                                Case 21, 25
                                    '禁則文字チェック（半角スペース）
                                    If blnErrFlg = True Then
                                        If Len(Trim(ListData(intCol))) <= Val(Trim(ListItem_betu(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                        End If
                                    End If

                                    If Not blnErrFlg = True Then
                                        GoTo NEXT_ROOP
                                    End If

                                    ListData(intCol) = ListData(intCol).Replace("　", " ")
                                    If Not ListData(intCol).IndexOf(" ") >= 0 Then
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, intCol, 9, "")
                                    End If

                                ' These columns only have a maximum length from row 5. A failure
                                ' in an earlier column skips the check here.
                                Case 31, 33
                                    If Not blnErrFlg = True Then
                                        GoTo NEXT_ROOP
                                    End If
                                    '③桁数チェック
                                    If Len(Trim(ListData(intCol))) <= Val(Trim(ListItem_betu(intCol))) Then
                                        blnErrFlg = True
                                    Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                    End If


                                ' Coded columns. The length must match row 5 exactly, then the
                                ' value must exist in the code master. Three columns use the
                                ' categorised lookup and all others use ExistCheck_M_CODE, keyed
                                ' by row 7.
                                Case 40, 59, 63, 67, 70, 73, 84, 111, 114, 117, 120, 123, 126, 129, 132, 135
                                    '③桁数チェック
                                    If blnErrFlg = True Then
                                        If Len(Trim(ListData(intCol))) = Val(Trim(ListItem_betu(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                        End If
                                    End If

                                    'コードの存在チェック
                                    Select Case intCol
                                        ' The category defaults to "999". The inner Select
                                        ' overrides it by column number, and a column matched here
                                        ' but not listed there keeps "999".
                                        Case 117, 120, cSHOGAIJIHOIKU_KBN
                                            Dim strBunruiCd As String = "999"
                                            Select Case intCol
                                                Case 117
                                                    strBunruiCd = "999"
                                                Case 120
                                                    strBunruiCd = "803"
                                                Case 123
                                                    strBunruiCd = "801"
                                            End Select
                                            If blnErrFlg = True Then
                                                ' The row 7 key, the trimmed cell value and the
                                                ' category go to the lookup. A False result rejects
                                                ' the row.
                                                If ExistCheck_M_CODE_BUNRUI1(Trim(ListItem_error(intCol)), Trim(ListData(intCol)), strBunruiCd) Then
                                                    blnErrFlg = True
                                                Else
                                                    blnErrFlg = False
                                                    ErrLine = ErrLine & set_log(i, intCol, 5, "")
                                                End If
                                            End If
                                        Case Else
                                            If blnErrFlg = True Then
                                                ' Same lookup without a category, for every other
                                                ' coded column.
                                                If ExistCheck_M_CODE(Trim(ListItem_error(intCol)), Trim(ListData(intCol))) Then
                                                    blnErrFlg = True
                                                Else
                                                    blnErrFlg = False
                                                    ErrLine = ErrLine & set_log(i, intCol, 5, "")
                                                End If
                                            End If
                                    End Select

                                ' Amount columns. The length is a maximum, the value must be
                                ' numeric, and it is then normalised with Val before the sign and
                                ' decimal checks.
                                Case 76, 80
                                    '③桁数チェック
                                    If blnErrFlg = True Then
                                        If Len(Trim(ListData(intCol))) <= Val(Trim(ListItem_betu(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 1, "")
                                        End If
                                    End If

                                    '数字チェック
                                    If blnErrFlg = True Then
                                        If IsNumeric(Trim(ListData(intCol))) Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 2, "")
                                        End If
                                    End If

                                    ' Runs even when the checks above failed. The text is replaced
                                    ' by Val's number, so "0500" becomes "500" and "12.50" becomes
                                    ' "12.5". The checks below and the later insert see this form.
                                    ListData(intCol) = Val(Trim(ListData(intCol)))

                                    'minus0チェック
                                    If blnErrFlg = True Then
                                        If Val(ListData(intCol)) >= 0 Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 3, "")
                                        End If
                                    End If

                                    '小数点
                                    If blnErrFlg = True Then
                                        ' Because Val has already dropped trailing zeros, "100.0"
                                        ' becomes "100" and passes, while "100.5" still fails.
                                        If ListData(intCol).ToString.IndexOf(".") = -1 Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, intCol, 97, "")
                                        End If
                                    End If

                                ' Columns without a rule set get only the line-feed and apostrophe
                                ' checks above.
                                Case Else
                                    GoTo NEXT_ROOP
                            End Select

' Target of every skip in the column loop. Reaching it simply moves on to the next column.
NEXT_ROOP:
                        Next

                        '必須チェック
                        If blnDataFlg = True Then

                            '取り込み場所
                            If blnErrFlg = True Then
                                ' A blank facility number skips the lookup here and is caught by
                                ' the required check below.
                                If Not Trim(ListData(3)) = "" Then

                                    '施設番号が指定施設番号と異なる場合は施設番号エラーとする
                                    If ListData(3) = txtShisetsuCd.Text Then
                                        '指定と一致
                                    Else
                                        ' The facility number must equal the one in txtShisetsuCd.
                                        ' One import therefore loads children only for the
                                        ' facility shown on the form. The comparison uses the
                                        ' untrimmed cell text.
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, 3, 90, "")
                                    End If

                                    If blnErrFlg = True Then

                                        ' Cleared before each lookup so a row never inherits the
                                        ' facility kind or type of an earlier row.
                                        strShisetsu_sbt = ""
                                        strShisetsu_Type = ""
                                        blnCondition_01 = False

                                        Try
                                            Cn.Open()

                                            sb = New StringBuilder
                                            sb.Append("SELECT * ")
                                            sb.Append("FROM M_SHISETSUJOHO ")
                                            sb.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")


                                            ' The facility number is passed as a parameter rather
                                            ' than joined into the query text.
                                            Cmd = New NpgsqlCommand(sb.ToString(), Cn)
                                            Cmd.Parameters.AddWithValue("@SHISETSU_NO", ListData(3))
                                            Dr = Cmd.ExecuteReader(CommandBehavior.Default)
                                            ' Only the first matching facility row is read. Its
                                            ' kind and type drive the conditional-required,
                                            ' charge-category and extension-use rules further
                                            ' down.
                                            If Dr.HasRows Then
                                                Dr.Read()
                                                strShisetsu_sbt = Dr("SHISETSU_SBT").ToString
                                                strShisetsu_Type = Dr("SHISETSU_TYPE").ToString

                                                blnCondition_01 = True
                                            Else
                                                blnCondition_01 = False
                                            End If

                                        Catch ex As Exception
                                            ' A database error is shown and logged but does not
                                            ' stop the import. blnCondition_01 stays False, so
                                            ' only this row is rejected.
                                            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー_S_NO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                                        Finally
                                            ' Runs after every lookup, whether it succeeded or
                                            ' not, so the connection is closed before the next row
                                            ' opens it again.
                                            Cmd.Dispose()
                                            If Not Dr Is Nothing Then
                                                Dr.Close()
                                            End If
                                            Cn.Close()
                                        End Try

                                        ' A facility number not found in M_SHISETSUJOHO rejects
                                        ' the row, and the entry is logged against column 3.
                                        If blnCondition_01 = True Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            ErrLine = ErrLine & set_log(i, 3, cNYUSHO_DATE, "")
                                        End If
                                    End If
                                End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                ' Required fields are checked in this fixed order, and only the
                                ' first missing one is reported. Blank cells were skipped in the
                                ' column loop, so this is where their absence is caught.
                                If Not Trim(ListData(3)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, 3, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(7)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, 7, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(cJIDOU_NAME)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, cJIDOU_NAME, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(21)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, 21, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(cJIDOU_SEINEN_DATE)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, cJIDOU_SEINEN_DATE, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(cNINTEISHO_NO)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, cNINTEISHO_NO, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(cNINTEI_KBN)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, cNINTEI_KBN, 6, "") : End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, cHOIKUHITSUYORYO_KBN, 6, "") : End If
                            End If


                            '条件的必須
                            If blnErrFlg = True Then
                                ' City charge category rule. When the out-of-area flag is "0" or
                                ' blank and Check_Shisetsu returns False for this facility and
                                ' certification class, FUTAN_KBN is required.
                                If (Trim(ListData(cSHIGAIJIDOU_FLG)) = "0" Or Trim(ListData(cSHIGAIJIDOU_FLG)) = "") And Not Check_Shisetsu(strShisetsu_sbt, Trim(ListData(cNINTEI_KBN)), strShisetsu_Type) Then
                                    If Not Trim(ListData(cFUTAN_KBN)) = "" Then
                                        blnErrFlg = True

                                    Else
                                        blnErrFlg = False : ErrLine = ErrLine & set_log(i, cFUTAN_KBN, 6, "")
                                    End If
                                End If
                            End If

                            '条件的必須
                            If blnErrFlg = True Then
                                ' The complementary rule: flag "1", or Check_Shisetsu True,
                                ' requires FUTAN_KBN_KUNI. For flags "0", "1" and blank exactly
                                ' one of the two rules applies. Any other flag value applies this
                                ' rule only when Check_Shisetsu is True.
                                If Trim(ListData(cSHIGAIJIDOU_FLG)) = "1" Or Check_Shisetsu(strShisetsu_sbt, Trim(ListData(cNINTEI_KBN)), strShisetsu_Type) = True Then

                                    If Not Trim(ListData(cFUTAN_KBN_KUNI)) = "" Then
                                        blnErrFlg = True
                                    Else
                                        blnErrFlg = False : ErrLine = ErrLine & set_log(i, cFUTAN_KBN_KUNI, 6, "")

                                    End If
                                End If
                            End If

                            '必須
                            If blnErrFlg = True Then
                                If Not Trim(ListData(cNYUSHO_DATE)) = "" Then : blnErrFlg = True
                                Else : blnErrFlg = False : ErrLine = ErrLine & set_log(i, cNYUSHO_DATE, 6, "") : End If
                            End If

                            '大小比較
                            '７列の年月と比べて１２列が小さくないか
                            If blnErrFlg = True Then
                                ' Select Case on blnErrFlg, which is True at this point, with the
                                ' check itself as the Case expression. The first branch runs when
                                ' RelationCheck_DATE returns True; any other result rejects the
                                ' row.
                                Select Case blnErrFlg
                                    ' "01" is appended so year-month text reads as yyyyMMdd. A
                                    ' blank column 12 becomes just "01", and the outcome for that
                                    ' case rests on RelationCheck_DATE.
                                    Case RelationCheck_DATE(Trim(ListData(7) & "01"), Trim(ListData(12)) & "01")
                                        blnErrFlg = True
                                    Case Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, 7, 7, "")
                                End Select
                            End If

                            '大小比較
                            If blnErrFlg = True Then
                                Select Case blnErrFlg
                                    ' Same ordering check for the certification validity period.
                                    ' Blank ends are passed as empty strings.
                                    Case RelationCheck_DATE(Trim(ListData(cNINTEIYUKOU_START)), Trim(ListData(cNINTEIYUKOU_END)))
                                        blnErrFlg = True
                                    Case Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, cNINTEIYUKOU_START, 7, "")
                                End Select
                            End If

                            '大小比較
                            If blnErrFlg = True Then
                                Select Case blnErrFlg
                                    ' Same ordering check for the supplementary benefit period.
                                    Case RelationCheck_DATE(Trim(ListData(cHOSOKUTEKIYOU_START)), Trim(ListData(cHOSOKUTEKIYOU_END)))
                                        blnErrFlg = True
                                    Case Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, cHOSOKUTEKIYOU_START, 7, "")
                                End Select
                            End If

                            '大小比較
                            If blnErrFlg = True Then
                                Select Case blnErrFlg
                                    ' Same ordering check for admission and leaving dates. The
                                    ' leaving date is not required, so a blank one reaches
                                    ' RelationCheck_DATE as an empty string.
                                    Case RelationCheck_DATE(Trim(ListData(cNYUSHO_DATE)), Trim(ListData(cTAISHO_DATE)))
                                        blnErrFlg = True
                                    Case Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, cNYUSHO_DATE, 7, "")
                                End Select
                            End If

                            'イコール比較
                            '入所日付と７列が同一か
                            If blnErrFlg = True Then
                                Select Case blnErrFlg
                                    ' The admission date must agree with column 7. equalCheck_Date
                                    ' decides how the two texts are compared.
                                    Case equalCheck_Date(Trim(ListData(cNYUSHO_DATE)), Trim(ListData(7)))
                                        blnErrFlg = True
                                    Case Else
                                        blnErrFlg = False
                                        ErrLine = ErrLine & set_log(i, cNYUSHO_DATE, 10, "")
                                End Select
                            End If

                            If blnErrFlg = True Then
                                ' A leaving date without column 12 fails. Column 12 without a
                                ' leaving date passes, and so do both blank. When both are filled
                                ' they must agree according to equalCheck_Date.
                                If Not Trim(ListData(cTAISHO_DATE)) = "" And Trim(ListData(12)) = "" Then
                                    blnErrFlg = False
                                    ErrLine = ErrLine & set_log(i, 12, 12, "")
                                ElseIf Trim(ListData(cTAISHO_DATE)) = "" And Not Trim(ListData(12)) = "" Then
                                    blnErrFlg = True
                                ElseIf Trim(ListData(cTAISHO_DATE)) = "" And Trim(ListData(12)) = "" Then
                                    blnErrFlg = True
                                Else
                                    Select Case equalCheck_Date(Trim(ListData(cTAISHO_DATE)), Trim(ListData(12)))
                                        Case True
                                            blnErrFlg = True
                                        Case Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cTAISHO_DATE, 11, "")
                                    End Select
                                End If
                            End If

                            '存在チェック
                            '園番号と認定証番号の組み合わせが既に登録されているかどうか
                            If blnErrFlg = True Then
                                ' A True result means the facility number and certificate number
                                ' pair is already registered, which rejects the row.
                                If Not DuplicateCheck_M_JIDOUJOHO(Trim(ListData(3)), Trim(ListData(cNINTEISHO_NO))) Then
                                    blnErrFlg = True
                                Else
                                    blnErrFlg = False
                                    ErrLine = ErrLine & set_log(i, cNINTEISHO_NO, 8, "")
                                End If
                            End If

                            If blnErrFlg = True Then
                                Select Case True
                                    ' Allowed pairs of certification class and care-need class:
                                    ' "1" only with "00", and "2" or "3" only with "01" or "02".
                                    ' Anything else fails, including class "1" with "01" or an
                                    ' unknown class.
                                    Case Trim(ListData(cNINTEI_KBN)) = "1" And Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "00"
                                        blnErrFlg = True
                                    Case Trim(ListData(cNINTEI_KBN)) = "2" And (Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "01" Or Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "02")
                                        blnErrFlg = True
                                    Case Trim(ListData(cNINTEI_KBN)) = "3" And (Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "01" Or Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "02")
                                        blnErrFlg = True
                                    Case Else
                                        blnErrFlg = False : ErrLine = ErrLine & set_log(i, cNINTEI_KBN, 98, "")
                                End Select
                            End If


                            '負担区分（市）
                            '保育必要量区分と負担区分の組み合わせチェック
                            If blnErrFlg = True Then
                                ' The city charge category must fall in the band for the care-need
                                ' class. Values compare as strings, so "3" sorts after "14" and
                                ' fails the "00" band, while "a0" to "a6" are accepted there.
                                ' Example: care need "02" with category "30" or "75" passes; with
                                ' "48" it fails.
                                If (Trim(ListData(cSHIGAIJIDOU_FLG)) = "0" Or Trim(ListData(cSHIGAIJIDOU_FLG)) = "") And Not Check_Shisetsu(strShisetsu_sbt, Trim(ListData(cNINTEI_KBN)), strShisetsu_Type) Then
                                    Select Case True
                                        Case Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "00" And (Trim(ListData(cFUTAN_KBN)) <= "14" OrElse (Trim(ListData(cFUTAN_KBN)) >= "a0" AndAlso Trim(ListData(cFUTAN_KBN)) <= "a6"))
                                            blnErrFlg = True
                                        Case Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "02" And ((Trim(ListData(cFUTAN_KBN)) >= "21" And Trim(ListData(cFUTAN_KBN)) <= "47") OrElse Trim(ListData(cFUTAN_KBN)) = "75")
                                            blnErrFlg = True
                                        Case Trim(ListData(cHOIKUHITSUYORYO_KBN)) = "01" And ((Trim(ListData(cFUTAN_KBN)) >= "48" And Trim(ListData(cFUTAN_KBN)) <= "74") OrElse Trim(ListData(cFUTAN_KBN)) = "76")
                                            blnErrFlg = True
                                        Case Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cFUTAN_KBN, cHOSOKUTEKIYOU_END, "")
                                    End Select
                                End If
                            End If

                            '負担区分（国）
                            If blnErrFlg = True Then
                                ' Out-of-area children (flag "1") must leave the city charge
                                ' fields blank, or "0" for the amounts. Check_Shisetsu_2 on the
                                ' facility kind decides whether the city standard fee is checked
                                ' too.
                                If Trim(ListData(cSHIGAIJIDOU_FLG)) = "1" Then
                                    If Check_Shisetsu_2(strShisetsu_sbt) = True Then
                                        ' Example: category blank, sibling class blank, charge "0"
                                        ' and standard fee blank passes. A charge of "500" or any
                                        ' sibling class fails.
                                        If Trim(ListData(cFUTAN_KBN)) = "" And Trim(ListData(cKYOUDAI_KBN)) = "" And (Trim(ListData(cRIYOUSHAFUTANGAKU)) = "" Or Trim(ListData(cRIYOUSHAFUTANGAKU)) = "0") And (Trim(ListData(cSHIKIJUN_HOIKURYO)) = "" Or Trim(ListData(cSHIKIJUN_HOIKURYO)) = "0") Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            Dim vl As String = ""
                                            ' This failure is written into ErrLine directly rather
                                            ' than through set_log. It also shows a message box
                                            ' for each such row, which pauses the import until it
                                            ' is dismissed.
                                            vl = vl & "エラー：" & i - 11 & "行目 [ 負担区分（市）、きょうだい区分、利用者負担額、市基準保育料 ]　" & GetCheckType(91) & vbCrLf
                                            ErrLine = ErrLine & vl
                                            MessageBox.Show(vl, "取込をスキップしました。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End If

                                    Else
                                        ' For facility kinds where Check_Shisetsu_2 is False, the
                                        ' city standard fee is not looked at.
                                        If Trim(ListData(cFUTAN_KBN)) = "" And Trim(ListData(cKYOUDAI_KBN)) = "" And (Trim(ListData(cRIYOUSHAFUTANGAKU)) = "" Or Trim(ListData(cRIYOUSHAFUTANGAKU)) = "0") Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False
                                            Dim vl2 As String = ""
                                            vl2 = vl2 & "エラー：" & i - 11 & "行目 [ 負担区分（市）、きょうだい区分、利用者負担額 ]　" & GetCheckType(93) & vbCrLf

                                            ErrLine = ErrLine & vl2
                                            MessageBox.Show(vl2, "取込をスキップしました。", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End If
                                    End If
                                End If
                            End If

                            ' Extension-use fields forbidden by facility kind: each checked field
                            ' must be blank or "0". Kind "02" checks all three fields and "01"
                            ' only the main one. Kinds "03" to "06" check all three for
                            ' certification class "1" and only the main one otherwise. Kind "12"
                            ' checks the main field for type "11" and morning and evening
                            ' otherwise. Every other kind checks morning and evening.
                            Select Case strShisetsu_sbt
                                Case "02"
                                    '延長利用区分
                                    If blnErrFlg = True Then
                                        If Trim(ListData(cENCHOU_RIYOU_KBN)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN)) = "0" Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN, 94, "")
                                        End If
                                    End If
                                    '延長利用区分（朝）
                                    If blnErrFlg = True Then
                                        If Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "0" Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_ASA, 94, "")
                                        End If
                                    End If
                                    '延長利用区分（夕）
                                    If blnErrFlg = True Then
                                        If Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "0" Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_YU, 94, "")
                                        End If
                                    End If

                                Case "01"
                                    '延長利用区分
                                    If blnErrFlg = True Then
                                        If Trim(ListData(cENCHOU_RIYOU_KBN)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN)) = "0" Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN, 94, "")
                                        End If
                                    End If
                                Case "03", "04", "05", "06"
                                    ' For these kinds, certification class "1" forbids all three
                                    ' extension fields, while the other classes only have the main
                                    ' field restricted.
                                    If Trim(ListData(cNINTEI_KBN)) = "1" Then
                                        '延長利用区分
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN, 94, "")
                                            End If
                                        End If
                                        '延長利用区分（朝）
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_ASA, 94, "")
                                            End If
                                        End If
                                        '延長利用区分（夕）
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_YU, 94, "")
                                            End If
                                        End If
                                    Else
                                        '延長利用区分
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN, 94, "")
                                            End If
                                        End If
                                    End If

                                Case "12"
                                    ' Kind "12" splits on the facility type read in the lookup.
                                    If strShisetsu_Type = "11" Then
                                        '延長利用区分
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN, 94, "")
                                            End If
                                        End If
                                    Else
                                        '延長利用区分（朝）
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_ASA, 94, "")
                                            End If
                                        End If
                                        '延長利用区分（夕）
                                        If blnErrFlg = True Then
                                            If Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "0" Then
                                                blnErrFlg = True
                                            Else
                                                blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_YU, 94, "")
                                            End If
                                        End If
                                    End If
                                ' Also reached with an empty kind, for example when the lookup
                                ' found nothing; each check is still gated on the flag.
                                Case Else
                                    '延長利用区分（朝）
                                    If blnErrFlg = True Then
                                        If Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "0" Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_ASA, 94, "")
                                        End If
                                    End If

                                    '延長利用区分（夕）
                                    If blnErrFlg = True Then
                                        If Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "" Or Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "0" Then
                                            blnErrFlg = True
                                        Else
                                            blnErrFlg = False : ErrLine = ErrLine & set_log(i, cENCHOU_RIYOU_KBN_YU, 94, "")
                                        End If
                                    End If
                            End Select

                        End If

                        ' Only rows that had data and passed every check are inserted. A data row
                        ' that failed is skipped and the loop moves on, while a blank row falls to
                        ' the ElseIf and ends the loop.
                        If blnErrFlg = True And blnDataFlg = True Then

                            SisetuNo = ListData(3)
                            TekiyouStart = ListData(7)
                            TekiyouEnd = ListData(12)
                            JidouName = ListData(cJIDOU_NAME)
                            JidouKanaName = ListData(21)
                            HogoshaName = ListData(cJIDOU_HOGOSHANAME)
                            HogoshaKanaName = ListData(cJIDOU_HOGOSHA_KANA_NAME)
                            ZIPf = ListData(cZIP)
                            dzyusyo1 = ListData(cJIDOU_ADDRESS1)
                            dzyusyo2 = ListData(cJIDOU_ADDRESS2)
                            jidoubirthdate = ListData(cJIDOU_SEINEN_DATE)
                            ' Blank optional flags and classes are stored as "0", or "00" for
                            ' TOKUREI_GAITOU_JIYU below, rather than being left empty.
                            If Trim(ListData(cSHIGAIJIDOU_FLG)) = "" Then
                                shigaijidou = "0"
                            Else
                                shigaijidou = ListData(cSHIGAIJIDOU_FLG)
                            End If
                            niteisyono = ListData(cNINTEISHO_NO)
                            ' A missing certification start defaults to today, as yyyyMMdd. d is
                            ' reused here, but filepath was built earlier, so the log name is
                            ' unaffected.
                            If Trim(ListData(cNINTEIYUKOU_START)) = "" Then
                                d = Today
                                niteiyukoStart = d.ToString("yyyyMMdd")
                            Else
                                niteiyukoStart = ListData(cNINTEIYUKOU_START)
                            End If
                            niteiyukoEnd = ListData(cNINTEIYUKOU_END)
                            niteiKBN = ListData(cNINTEI_KBN)
                            hoiku_hituyou = ListData(cHOIKUHITSUYORYO_KBN)
                            ' Same condition as the required check. The city category is stored
                            ' only for in-area children at facilities where Check_Shisetsu is
                            ' False, and is empty otherwise.
                            If (Trim(ListData(cSHIGAIJIDOU_FLG)) = "0" Or Trim(ListData(cSHIGAIJIDOU_FLG)) = "") And Not Check_Shisetsu(strShisetsu_sbt, Trim(ListData(cNINTEI_KBN)), strShisetsu_Type) Then
                                FutanKBN = ListData(cFUTAN_KBN)
                            Else
                                FutanKBN = ""
                            End If
                            ' When the national category was not entered it is derived from the
                            ' city one: "01", "21" and "48" give "01"; "02", "22" and "49" give
                            ' "02"; anything else gives "00". Example: city category "35" stores
                            ' "00".
                            If Trim(ListData(cSHIGAIJIDOU_FLG)) = "1" Or Check_Shisetsu(strShisetsu_sbt, Trim(ListData(cNINTEI_KBN)), strShisetsu_Type) Then
                                futan_kbn_kuni = ListData(cFUTAN_KBN_KUNI)
                            Else
                                Select Case ListData(cFUTAN_KBN)
                                    Case "01", "21", "48"
                                        futan_kbn_kuni = "01"
                                    Case "02", "22", "49"
                                        futan_kbn_kuni = "02"
                                    Case Else
                                        futan_kbn_kuni = "00"
                                End Select
                            End If
                            kyodaikubun = ListData(cKYOUDAI_KBN)
                            ' The facility kind here is read from the form's ndrShisetsuData, not
                            ' from strShisetsu_sbt. Kind "01" or a blank cell stores 0; otherwise
                            ' Val of the text is stored, so "012000" becomes 12000.
                            If Trim(ListData(cRIYOUSHAFUTANGAKU)) = "" Or ndrShisetsuData("SHISETSU_SBT").ToString = "01" Then
                                riyo_futan_gaku = 0
                            Else
                                riyo_futan_gaku = Val(Trim(ListData(cRIYOUSHAFUTANGAKU)))
                            End If
                            ' Same rule for the city standard fee: 0 for kind "01" or a blank
                            ' cell, otherwise Val of the trimmed text.
                            If Trim(ListData(cSHIKIJUN_HOIKURYO)) = "" Or ndrShisetsuData("SHISETSU_SBT").ToString = "01" Then
                                shikijyun = 0
                            Else
                                shikijyun = Val(Trim(ListData(cSHIKIJUN_HOIKURYO)))
                            End If
                            ' The supplementary benefit flag defaults to "0".
                            If Trim(ListData(cHOSOKUKYUHU)) = "" Then
                                hosokukyufu = "0"
                            Else
                                hosokukyufu = ListData(cHOSOKUKYUHU)
                            End If
                            ' When the benefit flag is "1" and no start date was given, today is
                            ' used as the start. Otherwise the cell is stored as is, blank
                            ' included.
                            If Trim(ListData(cHOSOKUKYUHU)) = "1" And Trim(ListData(cHOSOKUTEKIYOU_START)) = "" Then
                                d = Today
                                hosokutekiyou_start = d.ToString("yyyyMMdd")
                            Else
                                hosokutekiyou_start = ListData(cHOSOKUTEKIYOU_START)
                            End If
                            hosokutekiyou_end = ListData(cHOSOKUTEKIYOU_END)
                            NyuShoDate = ListData(cNYUSHO_DATE)
                            TaishoDate = ListData(cTAISHO_DATE)
                            'Shisetsu_Sbt = "12"の場合のみ設定
                            If ndrShisetsuData("SHISETSU_SBT").ToString = "12" Then
                                jugyoinwakjiou = ListData(cJUGYOUINWAKJIOU_FLG)
                            Else
                                jugyoinwakjiou = ""
                            End If

                            If Trim(ListData(cENCHOU_RIYOU_KBN)) = "" Then
                                ENCHOU_RIYOU_KBN = "0"
                            Else
                                ENCHOU_RIYOU_KBN = ListData(cENCHOU_RIYOU_KBN)
                            End If
                            If Trim(ListData(cSHOGAIJI_KBN)) = "" Then
                                SHOGAIJI_KBN = "0"
                            Else
                                SHOGAIJI_KBN = ListData(cSHOGAIJI_KBN)
                            End If
                            If Trim(ListData(cSHOGAININTEI_KBN)) = "" Then
                                SHOGAIN_TEI_URA = "0"
                            Else
                                SHOGAIN_TEI_URA = ListData(cSHOGAININTEI_KBN)
                            End If
                            If Trim(ListData(cSHOGAIJIHOIKU_KBN)) = "" Then
                                SHOGAIJI_HOIKU_KBN = "0"
                            Else
                                SHOGAIJI_HOIKU_KBN = ListData(cSHOGAIJIHOIKU_KBN)
                            End If
                            If Trim(ListData(cTOKUREI_GAITOU_JIYU)) = "" Then
                                TOKUREI_GAITOU_JIYU = "00"
                            Else
                                TOKUREI_GAITOU_JIYU = ListData(cTOKUREI_GAITOU_JIYU)
                            End If
                            If Trim(ListData(cENCHOU_RIYOU_KBN_ASA)) = "" Then
                                ENCHOU_RIYOU_KBN_ASA = "0"
                            Else
                                ENCHOU_RIYOU_KBN_ASA = ListData(cENCHOU_RIYOU_KBN_ASA)
                            End If
                            If Trim(ListData(cENCHOU_RIYOU_KBN_YU)) = "" Then
                                ENCHOU_RIYOU_KBN_YU = "0"
                            Else
                                ENCHOU_RIYOU_KBN_YU = ListData(cENCHOU_RIYOU_KBN_YU)
                            End If
                            If Trim(ListData(cFUKUSHOKUHI_MENJO_KBN)) = "" Then
                                FUKUSHOKUHI_MENJO_KBN = "0"
                            Else
                                FUKUSHOKUHI_MENJO_KBN = ListData(cFUKUSHOKUHI_MENJO_KBN)
                            End If
                            ' One timestamp is used for both creation and update, so a freshly
                            ' imported row shows identical times.
                            Dim t As DateTime = Now()
                            strCreateTime = t.ToString("yyyy-MM-dd HH:mm:ss")
                            strUpdateTime = t.ToString("yyyy-MM-dd HH:mm:ss")
                            strCreateUserID = strUser_Id
                            strCreateUserName = strUser_Name
                            strUpdateUserID = strUser_Id
                            strUpdateUserName = strUser_Name
                            ' Version strings come from strMasterVer and strSeikyuVer and are
                            ' stamped on every imported row.
                            strVersion = strMasterVer
                            strSVercion = strSeikyuVer
                            ' The unused YOBI slots are set to empty strings and pass through
                            ' strNull like every other text value.
                            strYobi_03 = ""
                            strYobi_04 = ""
                            strYobi_05 = ""
                            strYobi_06 = ""
                            strYobi_08 = ""
                            strYobi_09 = ""
                            strYobi_10 = ""
                            strYobi_11 = ""
                            strYobi_12 = ""
                            strYobi_13 = ""
                            strYobi_14 = ""
                            strYobi_15 = ""
                            ' The column list and the value list are positional. Any column added
                            ' to or moved in the first list needs its value at the same position
                            ' in the second.
                            strSQL_ins = ""
                            strSQL_ins = strSQL_ins & vbCrLf & "INSERT INTO m_jidoujoho("
                            strSQL_ins = strSQL_ins & vbCrLf & "  SISETSUJIDOU_MASTER_PK "
                            strSQL_ins = strSQL_ins & vbCrLf & ", SHISETSU_NO "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_TEKIYOU_START "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_TEKIYOU_END "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_NAME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_KANA_NAME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_HOGOSHANAME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_HOGOSHA_KANA_NAME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", ZIP "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_ADDRESS1 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_ADDRESS2 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JIDOU_SEINEN_DATE "
                            strSQL_ins = strSQL_ins & vbCrLf & ", SHIGAIJIDOU_FLG "
                            strSQL_ins = strSQL_ins & vbCrLf & ", NINTEISHO_NO "
                            strSQL_ins = strSQL_ins & vbCrLf & ", NINTEIYUKOU_START "
                            strSQL_ins = strSQL_ins & vbCrLf & ", NINTEIYUKOU_END "
                            strSQL_ins = strSQL_ins & vbCrLf & ", NINTEI_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", HOIKUHITSUYORYO_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", FUTAN_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", FUTAN_KBN_KUNI "
                            strSQL_ins = strSQL_ins & vbCrLf & ", KYOUDAI_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", RIYOUSHAFUTANGAKU "
                            strSQL_ins = strSQL_ins & vbCrLf & ", SHIKIJUN_HOIKURYO "
                            strSQL_ins = strSQL_ins & vbCrLf & ", HOSOKUKYUHU "
                            strSQL_ins = strSQL_ins & vbCrLf & ", HOSOKUTEKIYOU_START "
                            strSQL_ins = strSQL_ins & vbCrLf & ", HOSOKUTEKIYOU_END "
                            strSQL_ins = strSQL_ins & vbCrLf & ", NYUSHO_DATE "
                            strSQL_ins = strSQL_ins & vbCrLf & ", TAISHO_DATE "
                            strSQL_ins = strSQL_ins & vbCrLf & ", JUGYOUINWAKJIOU_FLG "
                            strSQL_ins = strSQL_ins & vbCrLf & ", ENCHOU_RIYOU_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", SHOGAIJI_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", SHOGAININTEI_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", SHOGAIJIHOIKU_KBN "
                            strSQL_ins = strSQL_ins & vbCrLf & ", TOKUREI_GAITOU_JIYU "
                            strSQL_ins = strSQL_ins & vbCrLf & ", CREATE_TIME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", UPDATE_TIME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", CREATE_USER_ID "
                            strSQL_ins = strSQL_ins & vbCrLf & ", CREATE_USER_NAME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", UPDATE_USER_ID "
                            strSQL_ins = strSQL_ins & vbCrLf & ", UPDATE_USER_NAME "
                            strSQL_ins = strSQL_ins & vbCrLf & ", VERSION "
                            strSQL_ins = strSQL_ins & vbCrLf & ", S_VERSION "
                            ' YOBI_01, YOBI_02 and YOBI_07 receive the morning extension flag, the
                            ' evening extension flag and FUKUSHOKUHI_MENJO_KBN; the other YOBI
                            ' columns get empty strings.
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_01 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_02 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_03 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_04 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_05 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_06 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_07 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_08 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_09 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_10 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_11 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_12 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_13 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_14 "
                            strSQL_ins = strSQL_ins & vbCrLf & ", YOBI_15 "
                            strSQL_ins = strSQL_ins & vbCrLf & ")"
                            strSQL_ins = strSQL_ins & vbCrLf & "values ("
                            ' The key comes from the table's sequence, so the sheet never supplies
                            ' one.
                            strSQL_ins = strSQL_ins & vbCrLf & "  nextval('m_jidoujoho_sisetsujidou_master_pk_seq') "
                            ' Text values go through strNull and date values through dateNull
                            ' before being joined into the SQL text.
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(SisetuNo) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(TekiyouStart) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(TekiyouEnd) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(JidouName) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(JidouKanaName) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(HogoshaName) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(HogoshaKanaName) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(ZIPf) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(dzyusyo1) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(dzyusyo2) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(jidoubirthdate) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(shigaijidou) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(niteisyono) & ""
                            ' Certification and benefit dates use dateNull, which also receives
                            ' the today-defaults set above.
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & dateNull(niteiyukoStart) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & dateNull(niteiyukoEnd) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(niteiKBN) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(hoiku_hituyou) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(FutanKBN) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(futan_kbn_kuni) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(kyodaikubun) & ""
                            ' The two amounts are joined without quotes, as the numbers produced
                            ' by Val or 0.
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & riyo_futan_gaku & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & shikijyun & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(hosokukyufu) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & dateNull(hosokutekiyou_start) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & dateNull(hosokutekiyou_end) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & dateNull(NyuShoDate) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & dateNull(TaishoDate) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(jugyoinwakjiou) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(ENCHOU_RIYOU_KBN) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(SHOGAIJI_KBN) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(SHOGAIN_TEI_URA) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(SHOGAIJI_HOIKU_KBN) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(TOKUREI_GAITOU_JIYU) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strCreateTime) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strUpdateTime) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strCreateUserID) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strCreateUserName) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strUpdateUserID) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strUpdateUserName) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strVersion) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strSVercion) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(ENCHOU_RIYOU_KBN_ASA) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(ENCHOU_RIYOU_KBN_YU) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_03) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_04) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_05) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_06) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(FUKUSHOKUHI_MENJO_KBN) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_08) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_09) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_10) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_11) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_12) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_13) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_14) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ", " & strNull(strYobi_15) & ""
                            strSQL_ins = strSQL_ins & vbCrLf & ")"

                            '登録
                            sb = New StringBuilder
                            sb.Append(strSQL_ins)
                            ' Each accepted row runs through its own Data_Koushin_Start,
                            ' Data_Koushin and Data_Koushin_End sequence.
                            Data_Koushin_Start()
                            If Data_Koushin(sb.ToString()) = True Then
                                ErrNumber = ErrNumber + 1
                            End If
                            Data_Koushin_End()


                        ElseIf blnDataFlg = False Then
                            ' The first row whose tracked cells are all blank ends the import, so
                            ' rows below a blank row are never read.
                            Exit For
                        End If

                    Next

                    'ログ出力
                    LogClass.OutDebugLog(strUser_Id & " 【児童情報Excel取込】　", "")
                    'カーソルを元に戻す
                    Me.Cursor = Cursors.Default
                    ' Shown after the loop whatever happened to individual rows. Rejected rows are
                    ' reported only through the log file opened afterwards.
                    MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            ' Quits the automation instance on the success path and on both rejected-file paths.
            objExcel1.Quit()
        End If

        ' The process found by process-ID difference is then killed so no Excel stays behind. 0
        ' means none was detected and nothing is killed.
        If afterExcelId <> 0 Then Process.GetProcessById(afterExcelId).Kill()

        'エラーがあればファイル出力
        If Not ErrLine = "" Then
            Dim sw2 As StreamWriter
            ' The log is written as Shift-JIS with append set to False, replacing any file of the
            ' same name, and then opened in Notepad.
            Dim enc2 As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift-JIS")
            sw2 = New StreamWriter(filepath, False, enc2)
            sw2.Write(ErrLine)
            sw2.Close()
            System.Diagnostics.Process.Start("notepad.exe", """" & filepath & """")
        End If

        ' Drops the late-bound references to the sheet, workbook and application once Excel has
        ' been quit.
        objSheet = Nothing
        objBook = Nothing
        objExcel1 = Nothing
    End Sub

End Class
