' Fills an Excel template for a wage improvement plan (賃金改善計画書) and lets the user save the result
' under a name of their choice. The template is copied to a timestamped working file, opened
' through late-bound COM Excel, and checked for its two paste sheets before anything is written.
' The data sheet gets a header block and one data row only when the facility type resolves to
' "01". The staff roster sheet gets a block of staff rows written as one array. The method reads
' form state (dtpTaisyouYMD, txtShisetsuCd, ndrShisetsuData) and DataSet tables that helper
' methods fill before they are read at index rownum. The Finally block always releases the COM
' objects, quits Excel and deletes the working copy.
Imports System.IO
Imports System.Globalization
Imports System.Runtime.InteropServices


Partial Public Class Frm_Print_ChinginKaizenKeikaku
    Inherits Frm_Base_Sub

    ''' <summary>
    ''' rownum selects the row read from dt_年齢別入所児童数 and the staffing tables, and sets how many
    ''' months the averaging loops walk. jiten goes to column A, and its value "4月時点" picks a
    ''' branch. jissiTsukisu is written as months elapsed in the fiscal year. shoriTaishoFile is the
    ''' template path, and dt職員情報 supplies the roster rows.
    ''' </summary>
    Private Sub ExcelOutput_ShoguKaizen2(ByVal dsParam As DataSet, ByVal rownum As Integer, ByVal taishouYYYYMM As String, ByVal jiten As String, ByVal jissiTsukisu As Integer, ByVal shoriTaishoFile As String, ByVal dt職員情報 As DataTable)
        ' Requires dsParam to hold an M_SHISETSUJOHO table with at least one row; row 0 is treated
        ' as the facility being printed.
        Dim shisetsuSbt As String = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_SBT")
        Select Case shisetsuSbt
            Case "12"
                ' Type "12" is refined by shisetsu_type: "09" becomes "12", "10" becomes "13", and
                ' anything else, including a DBNull mapped to "null", becomes "14". Only "01"
                ' later fills the data sheet, so these remapped types get the roster sheet alone.
                shisetsuSbt = If(Not IsDBNull(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shisetsu_type")),
                                 dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shisetsu_type"), "null")
                Select Case shisetsuSbt
                    Case "09"
                        shisetsuSbt = "12"
                    Case "10"
                        shisetsuSbt = "13"
                    Case Else
                        shisetsuSbt = "14"
                End Select
        End Select

        Dim K_F_NAME As String = Path.GetFileNameWithoutExtension(shoriTaishoFile)
        Dim fileNameFrom As String = shoriTaishoFile
        If Not File.Exists(fileNameFrom) Then
            MessageBox.Show("ファイルが見つかりませんでした。" & vbCrLf, "賃金改善計画書の出力を中止しました。",
                            MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' The working copy's name combines the template name, facility code, target date as
        ' yyyyMMdd and the current time, so repeated runs do not collide.
        Dim fileNameTo As String
        '出力作業用コピーファイル作成
        fileNameTo = Path.GetFullPath(CHINGIN_KEIKAKU_FOLDER & "tmp_" & K_F_NAME & "_" & txtShisetsuCd.Text & "_" & dtpTaisyouYMD.Value.Year & dtpTaisyouYMD.Value.Month.ToString("00") & dtpTaisyouYMD.Value.Day.ToString("00") & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx")
        ' The template itself is never opened. All edits go to this copy, which the Finally block
        ' deletes whatever the outcome.
        File.Copy(fileNameFrom, fileNameTo, True)

        Dim excelApp As Object = Nothing
        Dim excelBooks As Object = Nothing
        Dim excelBook As Object = Nothing
        Dim excelSheets As Object = Nothing
        Dim excelSheet As Object = Nothing
        Dim excelSheet_roster As Object = Nothing

        Try
            ' Tries the version-independent ProgID first and falls back to the versioned one if it
            ' cannot be created.
            Try
                excelApp = CreateObject("Excel.Application")    ' Excelを開く
            Catch ex As Exception
                excelApp = CreateObject("Excel.Application.15") ' Microsoft Office2013（バージョン15.0）
            End Try

            Dim SheetName As String = "基礎データ貼付シート（保育所）"
            Dim SheetName_roster As String = "基礎データ貼付シート_職員"

            ' Opens the working copy, not the template, so Save at the end writes only to the
            ' temporary file.
            If excelApp IsNot Nothing Then
                excelBooks = excelApp.Workbooks
                excelBook = excelBooks.Open(fileNameTo) ' ファイル・オープン
                excelSheets = excelBook.Worksheets      ' ワークシート一覧取得
            End If

            Dim chk_sheetName As Boolean = False
            Dim chk_sheetName_roster As Boolean = False

            ' Both paste sheets must exist by exact name. If either is missing the method exits,
            ' and the Finally block still quits Excel and removes the copy.
            For Each wsheet In excelSheets
                If wsheet.Name = SheetName Then
                    chk_sheetName = True
                End If
                If wsheet.Name = SheetName_roster Then
                    chk_sheetName_roster = True
                End If
            Next

            If chk_sheetName = False Then
                MessageBox.Show("「基礎データ貼付シート」が見つかりませんでした。" & vbCrLf, "賃金改善計画書の出力を中止しました。",
                                MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            If chk_sheetName_roster = False Then
                MessageBox.Show("「基礎データ貼付シート_職員」が見つかりませんでした。" & vbCrLf, "賃金改善計画書の出力を中止しました。",
                                MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' Sheets are fetched by name, so renaming a tab in the template breaks this lookup.
            excelSheet = excelSheets(SheetName)             ' ワークシート取得（シート名指定の場合）

            '保護されている場合、保護暗号を解除
            Try
                ' Tries the newer password constant first and the older one on failure.
                ' Re-protecting with UserInterfaceOnly keeps the sheet locked for users while
                ' still letting this code write cells.
                If excelSheet.ProtectContents Then
                    excelSheet.Unprotect(cExcelPassword2024)
                    excelSheet.Protect(cExcelPassword2024, UserInterfaceOnly:=True)
                End If
            Catch ex As Exception
                Try
                    If excelSheet.ProtectContents Then
                        excelSheet.Unprotect(cExcelPassword)
                        excelSheet.Protect(cExcelPassword, UserInterfaceOnly:=True)
                    End If
                Catch ex3 As Exception
                    MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    LogClass.OutDebugLog(strUser_Id & " " & ex3.Message, "")
                End Try
            End Try

            'ここからデータ貼り付けの処理
            Dim realValueStr As String = ""
            ' Column cursor for the data row at row 18. Each value is written and colNo is
            ' advanced, so the column layout follows the order of the writes. Inserting or
            ' removing a write shifts every later column and the lettered references in the row
            ' formula.
            Dim colNo As Integer = 1
            Dim rowNo As Integer = 18

            If shisetsuSbt = "01" Then
                '名称
                excelSheet.Cells(6, 3).Value = "保育所"
                excelSheet.Cells(7, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO")
                excelSheet.Cells(8, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NAME")
                excelSheet.Cells(9, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("HOUJIN_NAME")
                ' Representative title and name are joined with a full-width space into one cell.
                excelSheet.Cells(10, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("DAIHOUSHASHOKUMEI") & "　" & dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("DAIHOUSHASHOKU_NAME")

                Dim stt As Integer = 0
                Dim stt_updated As Integer = 0
                Dim stt_added As Integer = 0
                Dim stt_str As String = ""
                ' Base capacity is the sum of two fields. Val on the trimmed text turns a blank or
                ' non-numeric field into 0.
                stt = CInt(Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("RIYOTEIINN_1_SHOUKEI_HON").ToString.Trim) + Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("RIYOTEIINN_23_GOUKEI_HON").ToString.Trim))
                stt_updated = マスタ事業所情報.getTaenGokeiTeiin1(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("BUNEN_KBN").ToString.Trim, dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("BUNEN_UMU").ToString.Trim, dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO").ToString.Trim, dtpTaisyouYMD.Value, "")

                ' A negative result from getTaenGokeiTeiin1 is treated as no additional capacity,
                ' so the total stays at stt and stt_added stays 0. Otherwise the two are summed;
                ' for example stt 50 plus 12 gives 62 and stt_added 12.
                If stt_updated < 0 Then
                    stt_updated = stt
                Else
                    stt_added = stt_updated
                    stt_updated += stt
                End If

                ' Maps total capacity to the template's band label. Totals of 20 or fewer give
                ' "20人", and 23 gives "21人～25人". Above 60 the bands are ten wide, and above 240
                ' the top band label is used.
                Select Case stt_updated
                    Case Is <= 20
                        stt_str = "20人"
                    Case Is <= 25
                        stt_str = "21人～25人"
                    Case Is <= 30
                        stt_str = "26人～30人"
                    Case Is <= 35
                        stt_str = "31人～35人"
                    Case Is <= 40
                        stt_str = "36人～40人"
                    Case Is <= 45
                        stt_str = "41人～45人"
                    Case Is <= 50
                        stt_str = "46人～50人"
                    Case Is <= 55
                        stt_str = "51人～55人"
                    Case Is <= 60
                        stt_str = "56人～60人"
                    Case Is <= 240
                        ' Builds a ten-wide band from the total. 87 does not end in 0, so
                        ' floor(8.7)*10+1 = 81 gives "81人～90人". 90 ends in 0, so 90-10+1 = 81 also
                        ' gives "81人～90人", which keeps multiples of ten at the top of their band.
                        stt_str = IIf(stt_updated.ToString.Substring(stt_updated.ToString.Length - 1, 1) = 0, (Math.Floor(stt_updated / 10) * 10 - 10 + 1 & "人" & "～" & Math.Floor(stt_updated / 10) * 10 & "人"), (Math.Floor(stt_updated / 10) * 10 + 1 & "人" & "～" & Math.Floor(stt_updated / 10) * 10 + 10 & "人"))
                    Case Is > 240
                        stt_str = "231人～240人"
                    Case Else
                        stt_str = ""
                End Select

                excelSheet.Cells(11, 3).Value = stt_str
                ' Addition rate is converted through DSet with code "020407" before being written
                ' to C12.
                excelSheet.Cells(12, 3).Value = DSet("020407", dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("KASANRITSU").ToString.Trim, False, 3).Trim
                excelSheet.Cells(13, 3).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHUGYOKISOKU_TSUKI").ToString.Trim

                '要件７使用定員
                '調理業務職員配置単位
                If (ndrShisetsuData.Item("BUNEN_KBN").ToString.Trim = "1" AndAlso ndrShisetsuData.Item("BUNEN_UMU").ToString.Trim = "1") OrElse ndrShisetsuData.Item("BUNEN_KBN").ToString.Trim = "2" Then
                    ' Cells K6 and K7 get the base and added capacity only when BUNEN_KBN is "1"
                    ' with BUNEN_UMU "1", or BUNEN_KBN is "2". Otherwise both cells are cleared.
                    ' The condition reads ndrShisetsuData rather than dsParam.
                    excelSheet.Cells(6, 11).Value = stt
                    excelSheet.Cells(7, 11).Value = stt_added
                Else
                    excelSheet.Cells(6, 11).Value = ""
                    excelSheet.Cells(7, 11).Value = ""
                End If


                ' Column A holds the time point label. Columns B to M take twelve child counts
                ' (standard hours, then short hours, each as 4・5, 3, 1・2, 2, 1, 0 years), and
                ' column N takes the total formula.
                excelSheet.Cells(rowNo, colNo).Value = jiten
                colNo += 1

                ' The count order must match the column letters used in the formula below.
                If jiten = "4月時点" Then
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_短時間_実員")
                    colNo += 1
                    ' Column O, the next cell written, holds the first improvement flag. When it
                    ' is "有" the sum uses the separate 2-year and 1-year columns (E, F, K, L) and
                    ' skips the combined 1・2 columns (D, J). Otherwise it uses the combined
                    ' columns and skips the separate ones, so no child is counted twice.
                    excelSheet.Cells(rowNo, colNo).Formula = "=IF(O" & rowNo & "=" & Chr(34) & "有" & Chr(34) & ",SUM(B" & rowNo & ":C" & rowNo & ",E" & rowNo & ":I" & rowNo & ",K" & rowNo & ":M" & rowNo & ")" & ",SUM(B" & rowNo & ":D" & rowNo & ",G" & rowNo & ":J" & rowNo & ",M" & rowNo & "))"
                    colNo += 1


                Else

                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_短時間_実員")
                    colNo += 1
                    excelSheet.Cells(rowNo, colNo).Formula = "=IF(O" & rowNo & "=" & Chr(34) & "有" & Chr(34) & ",SUM(B" & rowNo & ":C" & rowNo & ",E" & rowNo & ":I" & rowNo & ",K" & rowNo & ":M" & rowNo & ")" & ",SUM(B" & rowNo & ":D" & rowNo & ",G" & rowNo & ":J" & rowNo & ",M" & rowNo & "))"
                    colNo += 1

                End If


                '項目名
                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kaizen1haichi_ksn") = "0" Then
                    ' Column O. A stored "0" means 無 and any other value means 有, the pattern most
                    ' flags below follow.
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If

                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1


                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kaizen3haichi_ksn") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If

                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1

                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kaizen4haichi_ksn") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If

                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1

                Dim hoikuunit_price As String
                ' The holiday care column holds 無, or a category label derived from the recorded
                ' holiday usage count.
                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku") = "0" Then
                    excelSheet.Cells(rowNo, colNo).Value = "無"
                Else
                    ' Val makes a blank count 0 before it is parsed to Long.
                    Dim lng_休日保育用人数 As Long = Long.Parse(Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku_noberiyousuu")))

                    hoikuunit_price = String.Empty
                    ' Looks up the capacity category for the holiday count in the target year's
                    ' variable table. That category is then turned into a label for the first day
                    ' of the target month.
                    hoikuunit_price = FZ事業変数情報.get事業変数152_休日保育用定員区分("282", "152", Mid(taishouYYYYMM, 1, 4), strShinKyuuTanka, "02", lng_休日保育用人数, "区分０３").ToString.Trim
                    excelSheet.Cells(rowNo, colNo).Value = FNコード.Get_FNコード_020424(Mid(taishouYYYYMM, 1, 4) & Mid(taishouYYYYMM, 5, 2) & "01", hoikuunit_price)
                End If
                colNo += 1

                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("yakanhoiku") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1
                realValueStr = ""
                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shisetsucho_chosei") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1

                ' Saturday closure category codes 1 to 4 become day labels; any other result is
                ' written as 無.
                realValueStr = Get_DoyoHeishoNissuKbn(dtpTaisyouYMD.Value, dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO"))
                Select Case realValueStr
                    Case 1
                        realValueStr = "1日"
                    Case 2
                        realValueStr = "2日"
                    Case 3
                        realValueStr = "3日以上"
                    Case 4
                        realValueStr = "全て"
                    Case Else
                        realValueStr = "無"
                End Select
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1

                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("koujouteki_teiinchouka_23_chosei") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1
                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shuninhoikushisennin_ksn") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1
                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("ryouikushien_ksn") = "0" Then
                    realValueStr = "無"
                Else
                    ' When the flag is set, the receiving facility category refines it to Ａ or Ｂ,
                    ' and any other category stays 有.
                    Select Case dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("ukeire_shisetsu_kbn")
                        Case "1"
                            realValueStr = "Ａ"
                        Case "2"
                            realValueStr = "Ｂ"
                        Case Else
                            realValueStr = "有"
                    End Select

                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1

                If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("jimsyokuin_ksn") = "0" Then
                    realValueStr = "無"
                Else
                    realValueStr = "有"
                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1


                '栄養士配置基準適合　選択の場合は具体的に選択
                realValueStr = ""

                '＊＊＊令和２年度からは　『児童待機ゼロ自治体』で、調理員を独自配置する場合の単価に移行するまでは、その前の区分（６月）を使用する
                '園(施設種別=01）、対象年月：令和2年4月〜、施設入居者情報の「栄養士配置基準」を適合=「１：この要件に適合する」の場合
                If String.Concat(Module1.Left(ndrShisetsuData.Item("SHISETSU_NO").ToString(), 4), "0") = strCityCd AndAlso ndrShisetsuData.Item("SHISETSU_SBT") = "01" AndAlso Format(dtpTaisyouYMD.Value, "yyyyMM") >= "202004" AndAlso ndrShisetsuData.Item("EIYOUKANRI_KSN").ToString = "1" Then
                    ' Applies when the facility number's first four characters plus "0" match
                    ' strCityCd, the type is "01", the target month is 202004 or later, and the
                    ' nutrition flag is "1". The yyyyMM text compares correctly because it is
                    ' fixed-width digits. The check result is used unless it is "-1", which
                    ' becomes 無.
                    Dim KS_str As String = ""

                    KS_str = マスタ職員情報.CHECK_EIYOSHI_HAICHI(dtpTaisyouYMD.Value, ndrShisetsuData.Item("SHISETSU_NO"), ndrShisetsuData.Item("riyoteiinn_23_goukei_hon"), If(IsDBNull(ndrShisetsuData.Item("eiyoshihaichi_kbn")) = False, ndrShisetsuData.Item("eiyoshihaichi_kbn"), ""), True)

                    If KS_str <> "-1" Then
                        realValueStr = KS_str
                    Else
                        realValueStr = "無"
                    End If
                ElseIf ndrShisetsuData.Item("EIYOUKANRI_KSN").ToString = "1" Then
                    '栄養士配置基準適合　選択の場合は具体的に選択
                    realValueStr = ndrShisetsuData.Item("eiyoshihaichi_kbn").ToString
                End If
                ' Codes "0" to "3" become the template's labels. Any other value, including the
                ' empty string left when the nutrition flag is not "1", becomes 無.
                Select Case realValueStr
                    Case "0"
                        realValueStr = "無"
                    Case "1"
                        realValueStr = "A：配置"
                    Case "2"
                        realValueStr = "B：兼務"
                    Case "3"
                        realValueStr = "C：嘱託"
                    Case Else
                        realValueStr = "無"
                End Select
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1

                ' Team childcare has three rules by target month. Before 202304 it uses the
                ' three-way flag. From 202304 to 202403 the cell is left blank. After that it
                ' writes 無, or the stored rate divided by 100, so 150 becomes "1.5".
                If taishouYYYYMM < "202304" Then
                    If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_ksn") = "0" Then
                        realValueStr = "無"
                    ElseIf dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_ksn") = "1" Then
                        realValueStr = "専任化有"
                    Else
                        realValueStr = "専任化無"
                    End If
                ElseIf taishouYYYYMM >= "202304" AndAlso taishouYYYYMM <= "202403" Then
                    realValueStr = ""
                Else
                    If dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_umu") = "0" Then
                        realValueStr = "無"
                    Else
                        realValueStr = (CDbl(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_kahai")) / 100).ToString
                    End If
                End If
                excelSheet.Cells(rowNo, colNo).Value = realValueStr
                colNo += 1


                '人件費支給額（令和２年６月）
                Dim kyufuZougakuKijunnbi As String = Mid(taishouYYYYMM, 1, 4) & "06"

                ' kyufuZougakuKijunnbi is June of the target year (for "202410" it is "202406").
                ' Part-time counts always use that month. Before 202304, full-time counts use the
                ' target month itself. Negative results from getShokuinKoyohiNinzu leave the cell
                ' blank.
                If taishouYYYYMM < "202304" Then
                    '常勤
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, taishouYYYYMM, "8520200")
                    ' realValueStr holds the count as text; the >= 0 test compares it numerically.
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")
                    colNo += 1

                    '非常勤
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, kyufuZougakuKijunnbi, "8530200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                    '調理員（常勤）
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, taishouYYYYMM, "8540200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                    '調理員（非常勤）
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, kyufuZougakuKijunnbi, "8550200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                    '未確認連携型調理員
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, taishouYYYYMM, "8580200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                    '未確認連携型調理員（非常勤）
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, kyufuZougakuKijunnbi, "8590200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                Else

                    '常勤
                    Dim d_tgt_hizuke As Date = CDate(Strings.Left(taishouYYYYMM, 4) & "/" & Strings.Mid(taishouYYYYMM, 5, 2) & "/01")
                    ' Walks month by month from the target month, filling dsParam with one call
                    ' per month. It stops after March, the end of the fiscal year, or after rownum
                    ' months. From 202501 with rownum 5 that is January, February and March. A
                    ' rownum of 0 makes the range empty and runs no calls.
                    Dim cal As Integer = rownum - 1

                    For i As Integer = 0 To cal
                        getShokuinKoyohiKakutsuki(d_tgt_hizuke, txtShisetsuCd.Text, dsParam)
                        If d_tgt_hizuke.Month.ToString("00") = "03" Then

                            Exit For
                        End If
                        d_tgt_hizuke = d_tgt_hizuke.AddMonths(1)

                    Next i

                    ' Averages the per-month values so that row rownum of dt_市職員雇用費支給人数 can be
                    ' read below. The loop above must run first.
                    getShokuinKoyohiHeikin(dsParam)

                    ' Full-time count from the averaged table; a negative value is written as a
                    ' blank cell.
                    realValueStr = dsParam.Tables("dt_市職員雇用費支給人数").Rows(rownum).Item("休憩（給与）")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")
                    colNo += 1

                    '非常勤
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, kyufuZougakuKijunnbi, "8530200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1


                    ' Averaged value from the 年休（給与） column of the same table, taking the column
                    ' that follows the part-time count.
                    realValueStr = dsParam.Tables("dt_市職員雇用費支給人数").Rows(rownum).Item("年休（給与）")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")
                    colNo += 1

                    '調理員（非常勤）
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, kyufuZougakuKijunnbi, "8550200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                    'No． 直近1か月間に係る平均調理員員数は
                    realValueStr = dsParam.Tables("dt_市職員雇用費支給人数").Rows(rownum).Item("調理（給与）")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                    '未確認連携型調理員
                    realValueStr = 請求明細.getShokuinKoyohiNinzu(txtShisetsuCd.Text, kyufuZougakuKijunnbi, "8590200")
                    excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                    colNo += 1

                End If

                ' The temporary childcare loop works like the staff loop above, but also stops
                ' early when getIchijiHoikuKakutsuki returns a negative value. The March test is
                ' evaluated after the call, so March is still processed.
                Dim d_tgt_hizuke_J As Date = CDate(Strings.Left(taishouYYYYMM, 4) & "/" & Strings.Mid(taishouYYYYMM, 5, 2) & "/01")
                Dim cal_J As Integer = rownum - 1
                For i As Integer = 0 To cal_J
                    If getIchijiHoikuKakutsuki(d_tgt_hizuke_J, txtShisetsuCd.Text, dsParam) < 0 _
                    OrElse d_tgt_hizuke_J.Month.ToString("00") = "03" Then
                        Exit For
                    End If
                    d_tgt_hizuke_J = d_tgt_hizuke_J.AddMonths(1)


                Next i
                ' Averages the collected months so the 一時保育 value at row rownum is ready to read.
                getIchijiHoikuHeikin(dsParam)

                realValueStr = dsParam.Tables("dt_一時保育職員数").Rows(rownum).Item("一時保育")

                excelSheet.Cells(rowNo, colNo).Value = If(realValueStr >= 0, realValueStr, "")

                colNo += 1

                '　年度経過月数
                excelSheet.Cells(rowNo, colNo).Value = jissiTsukisu
                colNo += 1

                Dim chk_shogu2 As Boolean
                Dim dsNew2024 As DataSet = New DataSet
                Dim dsNew2024OLD As DataSet = New DataSet
                chk_shogu2 = False

                ' Loads the facility record for the month before the target date. Success sets
                ' chk_shogu2, which also decides the K11 to K14 summary cells below.
                If マスタ事業所情報.Get_SHISETSU_Info(dtpTaisyouYMD.Value.AddMonths(-1), ndrShisetsuData.Item("SHISETSU_NO"), dsNew2024, dsNew2024OLD) <> True Then

                    ' On failure the two 処遇Ⅱ count cells are left blank for the user to fill in,
                    ' as the message asks.
                    MessageBox.Show("前年度の処遇Ⅱの人数を取得できませんでした。" & vbCrLf & "作成されたExcelファイルの「（前年度）処遇Ⅱ」に、人数を入力してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    realValueStr = ""
                    excelSheet.Cells(rowNo, colNo).Value = realValueStr
                    colNo += 1

                    realValueStr = ""
                    excelSheet.Cells(rowNo, colNo).Value = realValueStr
                    colNo += 1
                Else

                    chk_shogu2 = True

                    '処遇A
                    If dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN") = "0" Then
                        realValueStr = "0"
                    Else
                        realValueStr = dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN_NINZU_A").ToString
                    End If

                    excelSheet.Cells(rowNo, colNo).Value = realValueStr
                    colNo += 1

                    '処遇B
                    If dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN") = "0" Then
                        realValueStr = "0"
                    Else
                        realValueStr = dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN_NINZU_B").ToString
                    End If

                    excelSheet.Cells(rowNo, colNo).Value = realValueStr
                    colNo += 1
                End If

                ' With the Japanese calendar, "ggy年" formats the target date as the era name
                ' followed by the era year.
                Dim cinfo = New CultureInfo("ja-JP")
                cinfo.DateTimeFormat.Calendar = New JapaneseCalendar()

                Dim strShinkisetteten As String = dtpTaisyouYMD.Value.ToString("ggy年", cinfo) & "度新規開設園"

                ' Without previous-month data the facility is labeled as newly opened in this era
                ' year, K12 gets "0" and K13/K14 get "なし". Otherwise it is labeled existing and
                ' takes the rate and flags from the previous month's record.
                excelSheet.Cells(11, 11).Value = If(chk_shogu2 = False, strShinkisetteten, "既存園")

                excelSheet.Cells(12, 11).Value = If(chk_shogu2 = False, "0", ((DSet("020407", dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("KASANRITSU").ToString.Trim, False, 3).Trim)))
                ' A positive 処遇Ⅱ A headcount gives "あり". Val turns blank text into 0, which gives
                ' "なし".
                excelSheet.Cells(13, 11).Value = If(chk_shogu2 = False, "なし", If(Val(dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN_NINZU_A").ToString) > 0, "あり", "なし"))
                excelSheet.Cells(14, 11).Value = If(chk_shogu2 = False, "なし", If(Val(dsNew2024.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU3_KSN").ToString) > 0, "あり", "なし"))
            End If

            ' The roster sheet is filled for every facility type, not only "01".
            excelSheet_roster = excelSheets(SheetName_roster)

            Dim rng As Object = Nothing
            Dim rng1 As Object = Nothing
            Dim rng2 As Object = Nothing

            Dim row_r As Integer = 4
            Dim column As Integer = 2

            Dim i_row As Integer = 4
            Dim i_column As Integer = 11
            Dim vArray(,) As Object = Nothing

            ' Roster data is copied into a two-dimensional array with one row per staff row and 11
            ' columns. One Range.Value assignment then replaces thousands of per-cell COM calls.
            i_row = dt職員情報.Rows.Count
            ReDim vArray(i_row - 1, i_column - 1)
            Dim i_col_s As Integer = 8

            For ir As Integer = 0 To i_row - 1
                ' Takes source columns from index 8 upward. With 27 source columns, ic runs 8 to
                ' 18 and fills all 11 array columns.
                For ic As Integer = i_col_s To dt職員情報.Columns.Count - i_col_s - 1
                    vArray(ir, ic - i_col_s) = dt職員情報(ir)(ic).ToString
                Next
            Next

            ' The target block starts at B4 and spans the array's rows by 11 columns.
            rng1 = excelSheet_roster.Cells(row_r, column)
            rng2 = excelSheet_roster.Cells(row_r + i_row - 1, column + i_column - 1)
            rng = excelSheet_roster.Range(rng1, rng2)
            rng.Value = vArray
            ' Each range object is released as soon as it is used, so Excel is not kept alive by
            ' stray COM references.
            ReleaseComObject(rng)
            rng = Nothing
            ReleaseComObject(rng1)
            rng1 = Nothing
            ReleaseComObject(rng2)
            rng2 = Nothing

            ' The data sheet is activated before saving so the saved workbook opens on it.
            excelBook.Worksheets(SheetName).Activate()       ' シートをアクティブにする
            excelBook.Save() ' ファイル・セーブ

            '「名前を付けて保存」ダイアログボックスを表示
            Dim render As New SaveFileDialog
            ' The dialog proposes a name with the target year, facility name and a timestamp.
            ' OverwritePrompt lets the user confirm replacing an existing file.
            Dim af_file As String

            render.Title = "名前を付けて保存"
            render.InitialDirectory = CHINGIN_KEIKAKU_FOLDER
            render.FileName = dtpTaisyouYMD.Value.Year & "年度_賃金改善計画書_" & txtShisetsuNm.Text & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".xlsx"
            render.Filter = "Excelファイル|*.xlsx"
            render.RestoreDirectory = True
            render.CreatePrompt = False
            render.OverwritePrompt = True

            If render.ShowDialog() = DialogResult.OK Then
                af_file = render.FileName

                ' Alerts are turned off so SaveAs replaces an existing file without Excel's own
                ' prompt, since the dialog has already asked.
                excelApp.DisplayAlerts = False

                excelBook.Saveas(af_file)

                excelApp.DisplayAlerts = True

                MsgBox(render.FileName & "を出力しました。" & vbCrLf & "保存先のフォルダを開きます。", MsgBoxStyle.Information, "情報")

                render.Dispose()

                ' After logging, the folder of the chosen file is created if absent and then
                ' opened in Explorer.
                LogClass.OutDebugLog(strUser_Id & " 【" & K_F_NAME & "Excel出力】", "")

                '保存先のフォルダパス
                Dim sent_Directory As String = System.IO.Path.GetDirectoryName(af_file)

                'フォルダパスがすでに存在するか確認
                If System.IO.Directory.Exists(sent_Directory) = False Then
                    '存在しないときは、フォルダを作成
                    System.IO.Directory.CreateDirectory(sent_Directory)
                End If

                'エクスプローラでフォルダを開く
                System.Diagnostics.Process.Start("EXPLORER.EXE", sent_Directory)
            End If

            ' The workbook is closed without saving because it has already been saved. Cancelling
            ' the dialog leaves only the temporary copy, which is deleted below.
            excelBook.Close(SaveChanges:=False)

        Catch ex As Exception
            ' Any error is shown and logged. Exit Sub still runs the Finally block, so Excel is
            ' quit and the copy removed.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Exit Sub

        Finally
            ' COM objects are released child before parent: sheets, sheet collection, workbook,
            ' workbook collection, then the application. Quit runs with alerts off so no dialog
            ' blocks it.
            If excelSheet_roster IsNot Nothing Then
                ReleaseComObject(excelSheet_roster)  ' オブジェクト解放
                excelSheet_roster = Nothing
            End If
            If excelSheet IsNot Nothing Then
                ReleaseComObject(excelSheet)  ' オブジェクト解放
                excelSheet = Nothing
            End If
            If excelSheets IsNot Nothing Then
                ReleaseComObject(excelSheets)  ' オブジェクト解放
                excelSheets = Nothing
            End If
            If excelBook IsNot Nothing Then
                ReleaseComObject(excelBook)  ' オブジェクト解放
                excelBook = Nothing
            End If
            If excelBooks IsNot Nothing Then
                ReleaseComObject(excelBooks)  ' オブジェクト解放
                excelBooks = Nothing
            End If
            If excelApp IsNot Nothing Then
                excelApp.DisplayAlerts = False
                excelApp.Quit()                                                     ' アプリケーションの終了
                ReleaseComObject(excelApp)   ' オブジェクト解放
                excelApp = Nothing
            End If

            '出力作業用の一時ファイルを削除
            Try
                ' Deleting the working copy comes after Excel has quit and released the file. A
                ' failed delete is ignored so cleanup never raises an error.
                System.IO.File.Delete(fileNameTo)
            Catch ex As Exception

            End Try

        End Try

    End Sub

End Class
