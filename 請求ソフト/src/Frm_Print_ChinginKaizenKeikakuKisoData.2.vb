' Builds a one-sheet Excel workbook of base data for a facility's wage-improvement plan from a
' DataSet. It copies a template to a timestamped temporary file and drives Excel through
' late-bound COM. It picks a worksheet by facility category, and for category "01" also by target
' date, then writes one row of child counts, 有/無 flags and staff figures, moving a column counter
' one cell at a time. Besides its parameters it reads form state: the facility code box, the
' target date picker, ndrShisetsuData and strCityCd. When writing ends, every other sheet is
' deleted and the user chooses a save path. The Finally block then releases the COM objects and
' removes the temporary copy, whether or not an error occurred.
Partial Public Class Frm_Print_ChinginKaizenKeikakuKisoData
    Inherits Frm_Base_Sub

    ''' <summary>
    ''' 処遇改善等加算Ⅱのエクセル出力
    ''' </summary>
    ''' <param name="dsParam">処遇Ⅱ用加算見込額計算書各事業所に必要なデータを格納</param>
    Private Sub ExcelOutput_ShoguKaizen2(ByVal dsParam As DataSet, _
                                ByVal rownum As Integer, _
                                ByVal taishouYYYYMM As String, _
                                ByVal jiten As String, _
                                ByVal jissiTsukisu As Integer)

        ' The category code comes from the first row of M_SHISETSUJOHO. rownum indexes only the
        ' per-period tables such as dt_年齢別入所児童数, while facility attributes are always read from
        ' row 0.
        Dim shisetsu_bubun As String = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_SBT")

        ' Category "12" is split by shisetsu_type into three internal codes: "09" stays "12", "10"
        ' becomes "13", and anything else becomes "14", including a null type. The sheet choice
        ' and the writing branch below depend on this remapped value, not on the raw database
        ' code.
        Select Case shisetsu_bubun
            Case "12"
                ' A DBNull type is turned into the text "null", so the comparison below works on a
                ' string and lands in Case Else, which gives code "14".
                Dim strShisetsuType As String = _
                        If(IsDBNull(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shisetsu_type")), "null", dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shisetsu_type"))

                Select Case strShisetsuType
                    Case "09"
                        shisetsu_bubun = "12"
                    Case "10"
                        shisetsu_bubun = "13"
                    Case Else
                        shisetsu_bubun = "14"
                End Select
        End Select

        ' This name is reused for the template path, the temporary file name, the suggested save
        ' name and every message. Changing it changes which template file must exist.
        Dim strNamae As String = "賃金改善計画用基礎データ"

        '雛形ファイル
        Dim templatePath As String = System.IO.Path.GetFullPath("..\EXCEL\" & strNamae & "_テンプレート.xlsx")
        'テンプレートファイルの存在チェック
        If Not System.IO.File.Exists(templatePath) Then
            ' The template path is resolved from the process's current directory ("..\EXCEL\"), so
            ' the check depends on where the program was started. If the template is missing, no
            ' file is created and the method returns.
            MessageBox.Show(strNamae & "テンプレートファイルが見つかりませんでした。" & vbCrLf, strNamae & "の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'テンプレートファイルをコピーしてコピーしたファイルを加工する
        Dim fileName As String = System.IO.Path.GetFullPath("..\EXCEL\tmp_" & strNamae & "_" & txtShisetsuCd.Text & "_" & _
                                                            Me.dtpTaisyouYMD.Value.Year & Me.dtpTaisyouYMD.Value.Month.ToString("00") & Me.dtpTaisyouYMD.Value.Day.ToString("00") & "_" & _
                                                            Now.ToString("yyyyMMdd-HHmmss") & ".xlsx")
        'コピー
        System.IO.File.Copy(templatePath, fileName, True)

        'Excelアプリケーション
        Dim objExcel As Object = Nothing
        '作成要求されたブック
        Dim objBooks As Object = Nothing
        'ブック
        Dim objBook As Object = Nothing
        'シート
        Dim objWs As Object = Nothing
        '加工対象のシート
        Dim objSheet As Object = Nothing

        ' All work happens on a temporary copy named from the facility code, the target date as
        ' yyyyMMdd and the current time as yyyyMMdd-HHmmss, so repeated runs get distinct files.
        ' This Try ensures the Finally block releases Excel and deletes that copy even when a step
        ' fails.
        Try
            'オブジェクト作成
            Try
                ' The version-independent ProgID is tried first. The versioned ProgID is used only
                ' when that fails, and an error from the second attempt goes to the outer Catch.
                objExcel = CreateObject("Excel.Application")
            Catch ex As Exception
                objExcel = CreateObject("Excel.Application.15")
            End Try

            '施設種別判定
            Dim sheet_mei As String = ""

            ' Sheet names must match the template's tabs exactly, because objWs(sheet_mei) looks
            ' them up by name. Codes "03" to "06" share one tab, "07"/"08" share another and
            ' "12"/"13" share a third.
            Select Case shisetsu_bubun
                Case "01"
                    sheet_mei = "保育所"
                    ' For category "01" the tab depends on the target date: each earlier cutoff
                    ' picks an older layout. A target on or after the last cutoff keeps the plain
                    ' "保育所" tab set just above.
                    If CDate(Me.dtpTaisyouYMD.Value) < CDate("2020/04/01") Then
                        sheet_mei = "保育所2019まで"
                    ElseIf CDate(Me.dtpTaisyouYMD.Value) < CDate("2023/04/01") Then
                        sheet_mei = "保育所2022まで"
                    ElseIf CDate(Me.dtpTaisyouYMD.Value) < CDate("2024/04/01") Then
                        sheet_mei = "保育所2023"
                    ElseIf CDate(Me.dtpTaisyouYMD.Value) < CDate("2025/04/01") Then
                        sheet_mei = "保育所2024"
                    End If
                Case "02"
                    sheet_mei = "幼稚園"
                Case "03", "04", "05", "06"
                    sheet_mei = "認定こども園"
                Case "07"
                    sheet_mei = "小規模A・B"
                Case "08"
                    sheet_mei = "小規模A・B"
                Case "09"
                    sheet_mei = "小規模C"
                Case "10"
                    sheet_mei = "家庭的保育"
                Case "12"
                    sheet_mei = "事業所内A・B（３歳以上あり）"
                Case "13"
                    sheet_mei = "事業所内A・B（３歳以上あり）"
                Case "14"
                    sheet_mei = "事業所内20人以上"
            End Select

            ' The temporary copy is opened, not the template, so the template file itself is never
            ' changed. The sheet is then fetched from that copy's worksheet collection by name.
            If Not objExcel Is Nothing Then
                objBooks = objExcel.Workbooks
                objBook = objBooks.Open(fileName)
                objWs = objBook.Worksheets
            End If
            objSheet = objWs(sheet_mei)

            ' col and row form the write cursor. Category "01" writes all its data across row 3
            ' starting at column A. The other categories first put header values in row 3, column
            ' I, and then move the cursor to row 8.
            Dim cijin As String = ""
            Dim col As Integer = 1
            Dim row As Integer = 3
            Select Case shisetsu_bubun
                Case "01"
                    ' Column A gets the point-in-time label. Columns B to M then receive twelve
                    ' counts: standard-time ages 4–5, 3, 1–2, 2, 1 and 0, followed by short-time
                    ' counts in the same order. Column N gets a formula.
                    objSheet.Cells(row, col).Value = jiten
                    col += 1
                    If jiten = "4月時点" Then
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_短時間_実員")
                        col += 1
                        ' The formula reads column O, which is filled further down with the
                        ' kaizen1haichi flag. For row 3 it becomes
                        ' =IF(O3="有",SUM(B3:C3,E3:I3,K3:M3),SUM(B3:D3,G3:J3,M3)), so the total
                        ' picks different age columns depending on that flag.
                        objSheet.Cells(row, col).Formula = "=IF(O" & row & "=""有"",SUM(B" & row & ":C" & row & ",E" & row & ":I" & row & ",K" & row & ":M" & row & ")," & _
                                                           "SUM(B" & row & ":D" & row & ",G" & row & ":J" & row & ",M" & row & "))"
                        col += 1
                    Else
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_２歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_短時間_実員")
                        col += 1
                        objSheet.Cells(row, col).Formula = "=IF(O" & row & "=""有"",SUM(B" & row & ":C" & row & ",E" & row & ":I" & row & ",K" & row & ":M" & row & ")," & _
                                                           "SUM(B" & row & ":D" & row & ",G" & row & ":J" & row & ",M" & row & "))"
                        col += 1
                    End If

                    ' Targets before this cutoff use the older sheet chosen above and stop after
                    ' column N. The remaining flag and staff columns are written only for later
                    ' targets.
                    If (Me.dtpTaisyouYMD.Value < CDate("2020/04/01")) Then
                        Exit Select
                    End If

                    '#9360
                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kaizen1haichi_ksn") = "0") Then
                        ' Each flag column here follows the same rule: a stored "0" becomes "無"
                        ' and any other value "有". Starting at column 15, the kaizen1, kaizen3 and
                        ' kaizen4 flags fill columns O, P and Q.
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kaizen3haichi_ksn") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kaizen4haichi_ksn") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    '（休日保育（市独自加算））配置の有無
                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku") = "0") Then
                        ' Column R shows "無" when there is no holiday care. Otherwise it shows a
                        ' code derived from the facility's annual usage count.
                        objSheet.Cells(row, col).Value = "無"
                    Else
                        ' Val reads the usage count, returning 0 for text that does not start with
                        ' a number, and the result is converted to Long before being used as a
                        ' lookup key.
                        Dim long_noberiyousuu As Long = Long.Parse(Val(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku_noberiyousuu")))
                        Dim strTeiin As String = String.Empty
                        ' The year, taken as the first four characters of taishouYYYYMM, is passed
                        ' with the usage count and strShinKyuuTanka to pick a capacity category
                        ' string, which is trimmed.
                        strTeiin = FZ事業変数情報.get事業変数152_休日保育用定員区分("282", "152", Mid(taishouYYYYMM, 1, 4), strShinKyuuTanka, "02", long_noberiyousuu, "区分０３").ToString.Trim()
                        ' The first day of the target month, as yyyyMM01, is passed with the
                        ' category to the code lookup. For example, a taishouYYYYMM of "yyyy06"
                        ' gives "yyyy0601".
                        objSheet.Cells(row, col).Value = FNコード.Get_FNコード_020424(Mid(taishouYYYYMM, 1, 4) & Mid(taishouYYYYMM, 5, 2) & "01", strTeiin)
                    End If
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("yakanhoiku") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    cijin = ""
                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shisetsucho_chosei") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    ' The closed-Saturday category from Get_DoyoHeishoNissuKbn is turned into
                    ' text: 1 becomes "1日", 2 "2日", 3 "3日以上", 4 "全て", and any other value "無".
                    cijin = Get_DoyoHeishoNissuKbn(Me.dtpTaisyouYMD.Value, dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO"))
                    Select Case cijin
                        Case 1
                            cijin = "1日"
                        Case 2
                            cijin = "2日"
                        Case 3
                            cijin = "3日以上"
                        Case 4
                            cijin = "全て"
                        Case Else
                            cijin = "無"
                    End Select
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("koujouteki_teiinchouka_23_chosei") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("shuninhoikushisennin_ksn") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("ryouikushien_ksn") = "0") Then
                        cijin = "無"
                    Else
                        ' When this addition is active, the accepting-facility category refines
                        ' the text: "1" gives a full-width "Ａ", "2" gives "Ｂ", and any other value
                        ' keeps a plain "有".
                        Select Case dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("ukeire_shisetsu_kbn")

                            Case "1"
                                cijin = "Ａ"
                            Case "2"
                                cijin = "Ｂ"
                            Case Else
                                cijin = "有"
                        End Select

                    End If

                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    '“地域における保育の体制づくりに資する取組”実施の有無
                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("jimsyokuin_ksn") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1


                    Dim krnn_hnns_kbn As String
                    cijin = ""

                    ' This column holds the nutritionist-placement category. The category is
                    ' recalculated only when four things hold: the facility number's first four
                    ' characters plus "0" equal strCityCd, the facility is category "01", the
                    ' target is 202004 or later, and the nutrition-management flag is "1".
                    ' Formatting the target as yyyyMM makes the string comparison follow calendar
                    ' order.
                    If Strings.Left(ndrShisetsuData("SHISETSU_NO").ToString, 4) & "0" = strCityCd AndAlso _
                       ndrShisetsuData("SHISETSU_SBT") = "01" AndAlso _
                       Format(Me.dtpTaisyouYMD.Value, "yyyyMM") >= "202004" AndAlso _
                       ndrShisetsuData("EIYOUKANRI_KSN").ToString = "1" Then

                        krnn_hnns_kbn = ""
                        krnn_hnns_kbn = マスタ職員情報.CHECK_EIYOSHI_HAICHI(Me.dtpTaisyouYMD.Value, _
                                                                            ndrShisetsuData("SHISETSU_NO"), _
                                                                            ndrShisetsuData("riyoteiinn_23_goukei_hon"), _
                                                                            If(IsDBNull(ndrShisetsuData("eiyoshihaichi_kbn")), "", ndrShisetsuData("eiyoshihaichi_kbn")), _
                                                                            True)

                        ' A result of "-1" is written as "無". Any other returned value goes
                        ' through the same code-to-text mapping as a stored category.
                        If krnn_hnns_kbn <> "-1" Then
                            cijin = krnn_hnns_kbn
                        Else
                            cijin = "無"
                        End If

                    ElseIf ndrShisetsuData("EIYOUKANRI_KSN").ToString = "1" Then
                        ' Other facilities with the flag set use their stored category as is. When
                        ' the flag is not "1", cijin stays empty and the mapping below gives "無".
                        cijin = ndrShisetsuData("eiyoshihaichi_kbn").ToString
                    End If


                    ' Codes "1", "2" and "3" map to the A, B and C labels. "0", an empty value and
                    ' any unknown code all become "無".
                    Select Case cijin
                        Case "0"
                            cijin = "無"
                        Case "1"
                            cijin = "A：配置"
                        Case "2"
                            cijin = "B：兼務"
                        Case "3"
                            cijin = "C：嘱託"
                        Case Else
                            cijin = "無"
                    End Select

                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    Dim ritu As Double
                    ' Six-digit yyyyMM strings compare in calendar order, so this splits targets
                    ' into three periods. Before 202304 the team-care flag gives "無", "専任化有" or
                    ' "専任化無". From 202304 to 202403 the cell is left empty. From 202404 on,
                    ' team_hoikusuishin_kahai is written as a fraction; for example, 50 becomes
                    ' "0.5".
                    If taishouYYYYMM < "202304" Then
                        If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_ksn") = "0") Then
                            cijin = "無"
                        ElseIf (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_ksn") = "1") Then
                            cijin = "専任化有"
                        Else
                            cijin = "専任化無"
                        End If
                    ElseIf taishouYYYYMM >= "202304" AndAlso taishouYYYYMM <= "202403" Then
                        cijin = ""
                    Else
                        If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_umu") = "0") Then
                            cijin = "無"
                        Else
                            ritu = CDbl(dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("team_hoikusuishin_kahai")) / 100
                            cijin = ritu.ToString
                        End If
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    ' For any target month in a given year this is June of that year; for example,
                    ' "yyyy01" gives "yyyy06". The June-based calls below always use this month.
                    Dim taishouYYYYMM_add6 As String = Mid(taishouYYYYMM, 1, 4) & "06"   '対象年の6月
                    Dim taishouYYYYMM_wa As Date  'YYYYMM初日

                    'インターフェース開始YYYYMM
                    If (taishouYYYYMM < "202304") Then
                        '非該当で４・５・６に職員雇用状況
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM, "8520200")
                        ' Before 202304, columns AB to AG alternate between a figure for the
                        ' target month and one for June. Any negative result is written as an
                        ' empty cell rather than a number.
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM_add6, "8530200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)   '３月を超える事がないので６月のみ
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM, "8540200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM_add6, "8550200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)   '３月を超える事がないので６月のみ
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM, "8580200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM_add6, "8590200") '３月を超える事がないので６月のみ
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)
                        col += 1
                    Else
                        '　インターフェース停止後の端数月対応案
                        '　同じ施設で4ヶ月以上先に実績がない場合、0を表示
                        taishouYYYYMM_wa = CDate(Microsoft.VisualBasic.Left(taishouYYYYMM, 4) & "/" & Microsoft.VisualBasic.Strings.Mid(taishouYYYYMM, 5, 2) & "/01")
                        ' From 202304 on, the target-month figures come from dt_市職員雇用費支給人数
                        ' instead. getShokuinKoyohiKakutsuki is called once per month from the
                        ' target month, stopping after March or after rownum months, whichever
                        ' comes first. For example, a January target processes January, February
                        ' and March, and a rownum of 0 makes no calls. getShokuinKoyohiHeikin then
                        ' runs on dsParam before row rownum is read.
                        Dim q As Integer
                        For q = 0 To rownum - 1
                            Call getShokuinKoyohiKakutsuki(taishouYYYYMM_wa, Me.txtShisetsuCd.Text, dsParam)
                            If taishouYYYYMM_wa.Month.ToString("00") = "03" Then
                                Exit For
                            End If
                            taishouYYYYMM_wa = taishouYYYYMM_wa.AddMonths(1)
                        Next
                        getShokuinKoyohiHeikin(dsParam)

                        cijin = dsParam.Tables("dt_市職員雇用費支給人数").Rows(rownum)("休憩（給与）")
                        ' cijin now holds the table value. With implicit conversion, a negative
                        ' value becomes an empty cell, matching the other staff columns.
                        objSheet.Cells(row, col).Value = If(cijin < 0, "", cijin)
                        col += 1
                        ' The June figures in the alternating columns still come from
                        ' getShokuinKoyohiNinzu, so both periods fill the same six columns.
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM_add6, "8530200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)   '３月を超える事がないので６月のみ
                        col += 1
                        cijin = dsParam.Tables("dt_市職員雇用費支給人数").Rows(rownum)("年休（給与）")
                        objSheet.Cells(row, col).Value = If(cijin < 0, "", cijin)
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM_add6, "8550200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)   '３月を超える事がないので６月のみ
                        col += 1
                        cijin = dsParam.Tables("dt_市職員雇用費支給人数").Rows(rownum)("調理（給与）")
                        objSheet.Cells(row, col).Value = If(cijin < 0, "", cijin)
                        col += 1
                        cijin = 請求明細.getShokuinKoyohiNinzu(Me.txtShisetsuCd.Text, taishouYYYYMM_add6, "8590200")
                        objSheet.Cells(row, col).Value = If(CDbl(cijin) < 0, "", cijin)   '３月を超える事がないので６月のみ
                        col += 1
                    End If

                    Dim dte_wa As Date  'YYYYMM初日
                    ' The temporary-care figure follows the same pattern as the employment
                    ' figures. There is one call per month from the first day of the target month
                    ' through March. The loop also ends when getIchijiHoikuKakutsuki returns a
                    ' negative value. getIchijiHoikuHeikin then runs on dsParam.
                    dte_wa = CDate(Microsoft.VisualBasic.Left(taishouYYYYMM, 4) & "/" & Microsoft.VisualBasic.Strings.Mid(taishouYYYYMM, 5, 2) & "/01")
                    Dim i As Integer
                    For i = 0 To rownum - 1
                        If getIchijiHoikuKakutsuki(dte_wa, Me.txtShisetsuCd.Text, dsParam) < 0 Then Exit For      '行数が不足の場合のエラー救済
                        If dte_wa.Month.ToString("00") = "03" Then
                            Exit For
                        End If
                        dte_wa = dte_wa.AddMonths(1)
                    Next

                    getIchijiHoikuHeikin(dsParam)
                    ' Column AH takes row rownum of dt_一時保育職員数, with a negative value written as
                    ' an empty cell.
                    cijin = dsParam.Tables("dt_一時保育職員数").Rows(rownum)("一時保育")
                    objSheet.Cells(row, col).Value = If(cijin < 0, "", cijin)
                    col += 1

                    ' Column AI receives the month count passed in by the caller, unchanged.
                    objSheet.Cells(row, col).Value = jissiTsukisu
                    col += 1


                    ' The previous year's headcounts are read from the facility record as of one
                    ' month before the target date. Get_SHISETSU_Info fills ndr_sta and ndr_shs
                    ' and reports success as a Boolean.
                    Dim ndr_sta As New DataSet                             '同一施設処遇Ⅱ用
                    Dim ndr_shs As New DataSet                             '同一施設処遇Ⅱ用
                    Dim blnKekka As Boolean
                    blnKekka = マスタ事業所情報.Get_SHISETSU_Info(Me.dtpTaisyouYMD.Value.AddMonths(-1), ndrShisetsuData("SHISETSU_NO"), ndr_sta, ndr_shs)
                    If blnKekka = False Then
                        ' On failure the user is told to type the counts in by hand. Two empty
                        ' cells are still written, so the column layout matches the success path.
                        MessageBox.Show("前年度の処遇Ⅱの人数を取得できませんでした。" & vbCrLf & _
                                        "作成されたExcelファイルの「（前年度）処遇Ⅱ」に、人数を入力してください。", _
                                        "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        '【休憩(給与)】-20160908_タブレット_処遇Ⅱ用
                        cijin = ""
                        objSheet.Cells(row, col).Value = cijin
                        col += 1
                        '【年休(給与)】-20160908_タブレット_処遇Ⅱ用
                        cijin = ""
                        objSheet.Cells(row, col).Value = cijin
                        col += 1

                    Else
                        ' Columns AJ and AK both get "0" when the SHOGU2_KSN flag is "0".
                        ' Otherwise they get the stored A and B headcounts as text.
                        If ndr_sta.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN") = "0" Then
                            cijin = "0"
                        Else
                            cijin = ndr_sta.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN_NINZU_A").ToString
                        End If

                        '【休憩(給与)】-20160908_タブレット_処遇Ⅱ用
                        objSheet.Cells(row, col).Value = cijin
                        col += 1

                        If ndr_sta.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN") = "0" Then
                            cijin = "0"
                        Else
                            cijin = ndr_sta.Tables("M_SHISETSUJOHO").Rows(0).Item("SHOGU2_KSN_NINZU_B").ToString
                        End If

                        '【年休(給与)】-20160908_タブレット_処遇Ⅱ用
                        objSheet.Cells(row, col).Value = cijin
                        col += 1

                    End If

                Case "07", "08"
                    ' The sheet is unprotected and protected again with UserInterfaceOnly set.
                    ' This keeps it locked for users while letting this automation write to locked
                    ' cells, and both calls use the same password constant.
                    objSheet.Unprotect(cExcelPassword)
                    objSheet.Protect(cExcelPassword, UserInterfaceOnly:=True)

                    ' The fiscal year starts in April, so January to March belong to the previous
                    ' year. A target in February of year Y therefore gives Y-1.
                    Dim nendo As Integer = Me.dtpTaisyouYMD.Value.Year
                    If Me.dtpTaisyouYMD.Value.Month < 4 Then
                        nendo -= 1
                    End If
                    Dim strWareki As String
                    ' Fiscal year 2019 is written as 令和元年 literally once the current date reaches
                    ' that cutoff. Other years use dateToJapaneseDate on 1 January of the fiscal
                    ' year.
                    If nendo = 2019 AndAlso DateTime.Now >= CDate("2019/05/01") Then
                        strWareki = "令和元年"
                    Else
                        strWareki = dateToJapaneseDate(DateTime.Parse(nendo & "/01/01"))
                    End If
                    ' The header keeps the era text before the first "年" and appends 年度. For
                    ' example, "令和元年" becomes "令和元年度 加算見込額計算書…".
                    objSheet.PageSetup.CenterHeader = strWareki.Substring(0, strWareki.IndexOf("年")) & "年度 加算見込額計算書（処遇改善等加算Ⅱ）"

                    ' row is still 3 here, so the category label, facility number and facility
                    ' name go to I1, I2 and I3. Only then does the cursor move to row 8.
                    objSheet.Cells(1, 9).Value = If(shisetsu_bubun = "07", "小規模保育事業A型", "小規模保育事業B型")
                    objSheet.Cells(2, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO")
                    objSheet.Cells(row, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NAME")

                    row = 8
                    objSheet.Cells(6, 4).Value = jiten
                    ' Row 8 starts at column A with 0-year-olds, then 1–2-year-olds, each counted
                    ' as the total minus disabled children. C8 holds the combined disabled count,
                    ' and D8 sums A8:C8.
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員") + dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Formula = "=SUM(A8:C8)"
                    col += 1

                    ' "有" is written when any child in these two age groups is on standard-time
                    ' care. A sum of zero gives "無".
                    If dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員") + dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員") = 0 Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3") = "0") Then
                        cijin = "無"
                    Else
                        Dim strTeikyou As String = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3_teikyou").ToString.Trim()
                        ' Meal provision for ages 3 and up counts as present only when the flag is
                        ' set and the provision type is neither "1" nor "3".
                        If strTeikyou = "1" OrElse strTeikyou = "3" Then
                            cijin = "無"
                        Else
                            cijin = "有"
                        End If
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    objSheet.Cells(row, col).Value = jissiTsukisu
                    col += 1

                Case "12", "13"
                    objSheet.Unprotect(cExcelPassword)
                    objSheet.Protect(cExcelPassword, UserInterfaceOnly:=True)

                    Dim nendo As Integer = Me.dtpTaisyouYMD.Value.Year
                    If Me.dtpTaisyouYMD.Value.Month < 4 Then
                        nendo -= 1
                    End If
                    Dim strWareki As String
                    If nendo = 2019 AndAlso DateTime.Now >= CDate("2019/05/01") Then
                        strWareki = "令和元年"
                    Else
                        strWareki = dateToJapaneseDate(DateTime.Parse(nendo & "/01/01"))
                    End If
                    objSheet.PageSetup.CenterHeader = strWareki.Substring(0, strWareki.IndexOf("年")) & "年度 加算見込額計算書（処遇改善等加算Ⅱ）"

                    objSheet.Cells(1, 9).Value = If(shisetsu_bubun = "12", "事業所内保育事業（A型）", "事業所内保育事業（B型）")
                    objSheet.Cells(2, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO")
                    objSheet.Cells(row, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NAME")

                    row = 8
                    ' This layout puts the label in F6 and adds 3-year-old and 4–5-year-old
                    ' columns. As a result the disabled total lands in E8 and F8 sums A8:E8.
                    objSheet.Cells(6, 6).Value = jiten
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員") + _
                                                     dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員") + _
                                                     dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_障害児_実員") + _
                                                     dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Formula = "=SUM(A8:E8)"
                    col += 1

                    ' All four standard-time counts are summed, and only a total of zero gives
                    ' "無".
                    If dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員") + _
                       dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員") + _
                       dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_３歳児_標準時間_実員") + _
                       dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_４・５歳児_標準時間_実員") = 0 Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3") = "0") Then
                        cijin = "無"
                    Else
                        Dim strTeikyou As String = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3_teikyou").ToString.Trim()
                        If strTeikyou = "1" OrElse strTeikyou = "3" Then
                            cijin = "無"
                        Else
                            cijin = "有"
                        End If
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    objSheet.Cells(row, col).Value = jissiTsukisu
                    col += 1

                Case "14"
                    objSheet.Unprotect(cExcelPassword)
                    objSheet.Protect(cExcelPassword, UserInterfaceOnly:=True)

                    Dim nendo As Integer = Me.dtpTaisyouYMD.Value.Year
                    If Me.dtpTaisyouYMD.Value.Month < 4 Then
                        nendo -= 1
                    End If
                    Dim strWareki As String
                    If nendo = 2019 AndAlso DateTime.Now >= CDate("2019/05/01") Then
                        strWareki = "令和元年"
                    Else
                        strWareki = dateToJapaneseDate(DateTime.Parse(nendo & "/01/01"))
                    End If
                    objSheet.PageSetup.CenterHeader = strWareki.Substring(0, strWareki.IndexOf("年")) & "年度 加算見込額計算書（処遇改善等加算Ⅱ）"

                    ' Same cell layout as the "07"/"08" sheet, but with a fixed category label in
                    ' I1.
                    objSheet.Cells(1, 9).Value = "事業所内保育事業（20人以上）"
                    objSheet.Cells(2, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO")
                    objSheet.Cells(row, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NAME")

                    row = 8
                    objSheet.Cells(6, 4).Value = jiten
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員") + dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Formula = "=SUM(A8:C8)"
                    col += 1

                    If dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員") + dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員") = 0 Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyujitu_hoiku") = "0") Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3") = "0") Then
                        cijin = "無"
                    Else
                        Dim strTeikyou As String = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3_teikyou").ToString.Trim()
                        If strTeikyou = "1" OrElse strTeikyou = "3" Then
                            cijin = "無"
                        Else
                            cijin = "有"
                        End If
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    objSheet.Cells(row, col).Value = jissiTsukisu
                    col += 1

                Case "09"
                    objSheet.Unprotect(cExcelPassword)
                    objSheet.Protect(cExcelPassword, UserInterfaceOnly:=True)

                    Dim nendo As Integer = Me.dtpTaisyouYMD.Value.Year
                    If Me.dtpTaisyouYMD.Value.Month < 4 Then
                        nendo -= 1
                    End If
                    Dim strWareki As String
                    If nendo = 2019 AndAlso DateTime.Now >= CDate("2019/05/01") Then
                        strWareki = "令和元年"
                    Else
                        strWareki = dateToJapaneseDate(DateTime.Parse(nendo & "/01/01"))
                    End If
                    objSheet.PageSetup.CenterHeader = strWareki.Substring(0, strWareki.IndexOf("年")) & "年度 加算見込額計算書（処遇改善等加算Ⅱ）"

                    ' Same layout as "07"/"08" but without the holiday-care column, so the meal
                    ' flag follows the standard-time flag directly. An assistant-presence column
                    ' is added after the month count.
                    objSheet.Cells(1, 9).Value = "小規模保育事業C型"
                    objSheet.Cells(2, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NO")
                    objSheet.Cells(row, 9).Value = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("SHISETSU_NAME")

                    row = 8
                    objSheet.Cells(6, 4).Value = jiten
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_実員") - dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Value = dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_障害児_実員") + dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_障害児_実員")
                    col += 1
                    objSheet.Cells(row, col).Formula = "=SUM(A8:C8)"
                    col += 1

                    If dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_０歳児_標準時間_実員") + dsParam.Tables("dt_年齢別入所児童数").Rows(rownum).Item("i２号・３号_１・２歳児_標準時間_実員") = 0 Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    If (dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3") = "0") Then
                        cijin = "無"
                    Else
                        Dim strTeikyou As String = dsParam.Tables("M_SHISETSUJOHO").Rows(0).Item("kyushoku_3_teikyou").ToString.Trim()
                        If strTeikyou = "1" OrElse strTeikyou = "3" Then
                            cijin = "無"
                        Else
                            cijin = "有"
                        End If
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                    objSheet.Cells(row, col).Value = jissiTsukisu
                    col += 1

                    ' A count of zero or less from GetKateitekiHoikuHojosha gives "無"; any
                    ' positive count gives "有".
                    If マスタ職員情報.GetKateitekiHoikuHojosha(txtShisetsuCd.Text, taishouYYYYMM) <= 0 Then
                        cijin = "無"
                    Else
                        cijin = "有"
                    End If
                    objSheet.Cells(row, col).Value = cijin
                    col += 1

                Case "10"

            End Select

            '出力対象以外のシートを削除
            For Each objTmpSheet As Object In objBook.Worksheets
                ' Every tab whose name differs from sheet_mei is deleted. DisplayAlerts is off
                ' during each deletion so Excel's confirmation prompt does not stop the
                ' automation, and the workbook is saved after each deletion.
                If objTmpSheet.name <> sheet_mei Then
                    objBook.Application.DisplayAlerts = False
                    objTmpSheet.Activate()
                    objTmpSheet.Delete()
                    objBook.Save()
                    objBook.Application.DisplayAlerts = True
                End If
            Next
            ' The remaining sheet is activated and saved, so the output file opens on that sheet.
            objWs(sheet_mei).Activate()
            objBook.Save()

            '保存先の指定
            Dim sfd As New SaveFileDialog
            ' The suggested name combines the facility code, the target date as yyyyMMdd and the
            ' document name. The dialog starts in the user's Documents folder and asks before
            ' overwriting an existing file.
            sfd.Title = "名前を付けて保存"
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            sfd.FileName = txtShisetsuCd.Text & "_" & _
                           Me.dtpTaisyouYMD.Value.Year & Me.dtpTaisyouYMD.Value.Month.ToString("00") & Me.dtpTaisyouYMD.Value.Day.ToString("00") & "_" & _
                           strNamae & ".xlsx"
            sfd.Filter = "Excelファイル|*.xlsx"
            sfd.RestoreDirectory = True
            sfd.CreatePrompt = False
            sfd.OverwritePrompt = True
            If sfd.ShowDialog() = DialogResult.OK Then
                Dim saveFileName As String = sfd.FileName
                objExcel.DisplayAlerts = False
                ' SaveAs writes the filled workbook to the chosen path. Alerts are off because the
                ' dialog has already confirmed any overwrite, and logging happens only after a
                ' successful save.
                objBook.Saveas(saveFileName)
                objExcel.DisplayAlerts = True
                MsgBox(strNamae & "を出力しました。", MsgBoxStyle.Information, "情報")
                LogClass.OutDebugLog(strUser_Id & " 【" & strNamae & "Excel出力】", "")
            End If
            ' The workbook is closed whether the user saved or cancelled. After a cancel, only the
            ' temporary copy remains, and the Finally block deletes it.
            objBook.Close()
            sfd.Dispose()

        Catch objError As System.Exception

            ' An error from any step, including COM calls and table access, is shown and logged.
            ' Exit Sub still runs the Finally block.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & objError.Message, _
                        "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & objError.Message, "")
            Exit Sub

        Finally

            'メモリー解放
            CallReleaseComObject(objSheet, False)
            ' COM references are released from the innermost object outward: sheet, sheet
            ' collection, workbook and workbook collection. The Excel application is released last
            ' and is the only call that passes True.
            CallReleaseComObject(objWs, False)
            CallReleaseComObject(objBook, False)
            CallReleaseComObject(objBooks, False)
            CallReleaseComObject(objExcel, True)

            Try
                ' Any error from deleting the temporary copy is ignored, so cleanup does not
                ' replace the message already shown to the user.
                System.IO.File.Delete(fileName)
            Catch exp As Exception
            End Try
        End Try
    End Sub

End Class
