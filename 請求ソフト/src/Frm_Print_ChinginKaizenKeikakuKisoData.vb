' Print dialog that gathers one facility's fiscal-year data (master info, history, age-grouped
' child counts and staff counts) into a single DataSet and passes it to ExcelOutput_ShoguKaizen2.
' The Load handler fills the facility fields from the shared ndrShisetsuData row and picks a
' default fiscal year. The export click checks the facility type, loads master data, has the
' createDt_ helpers add to ds, and counts months that have history. It then asks for confirmation
' when billing data is unconfirmed or missing and finally calls the export. Every early exit
' resets the wait cursor first.
Partial Public Class Frm_Print_ChinginKaizenKeikakuKisoData
    Inherits Frm_Base_Sub

    Private Sub Frm_Print_ChinginKaizenKeikakuKisoData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblBaseHeader.Text = "印刷ダイアログ"
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString(), False, 0)

        Dim year As Integer = 0
        year = Today.Year
        ' The fiscal year starts in April, so January through May default to the previous year's
        ' April: in May 2024 the default is 2023/04/01, and in June 2024 it is 2024/04/01.
        Select Case Today.Month
            Case 1 To 5
                year -= 1
                dtpTaisyouYMD.Value = year & "/04/01"
            Case Else
                dtpTaisyouYMD.Value = year & "/04/01"
        End Select

        ' A search button is pointless when only one facility is available.
        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' Only the year is displayed; the era format is skipped in the designer because
        ' DefaultCalendarName is a runtime setting.
        If Not Me.DesignMode AndAlso DefaultCalendarName = "和暦" Then
            dtpTaisyouYMD.CustomFormat = "gg y年"
        Else
            dtpTaisyouYMD.CustomFormat = "yyyy年"
        End If

    End Sub
    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click

        Cursor.Current = Cursors.WaitCursor

        ' These facility type codes are rejected before any data is loaded.
        Select Case ndrShisetsuData("SHISETSU_SBT")
            Case "02", "03", "04", "05", "06", "10", "11"
                MessageBox.Show("基礎データ出力対象外の施設種別です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor.Current = Cursors.Default
                Exit Sub
            Case Else
        End Select

        ' The date is reset to April 1 of the chosen year, so both lookups below and nendo refer
        ' to the start of the fiscal year.
        dtpTaisyouYMD.Value = dtpTaisyouYMD.Value.Year & "/04/01"
        Dim nendo As String = dtpTaisyouYMD.Value.Year.ToString
        Dim ds As DataSet = New DataSet
        Dim dsM_Shisetsuhoshu As DataSet = New DataSet
        Dim dsM_Shisetsuhoshurireki As DataSet = New DataSet

        'データ取得
        Dim dtstartDate As String

        Dim cnt As Integer = 0
        cnt = 0

        ' If the lookup on April 1 finds nothing, a second lookup by fiscal year string fills the
        ' same two DataSets; only when both fail does the export stop.
        If Not マスタ事業所情報.Get_SHISETSU_Info(dtpTaisyouYMD.Value, ndrShisetsuData("SHISETSU_NO"), dsM_Shisetsuhoshu, dsM_Shisetsuhoshurireki) Then
            If Not マスタ事業所情報.Get_SHISETSU_Info_NendonaiSaisho(nendo, ndrShisetsuData("SHISETSU_NO"), dsM_Shisetsuhoshu, dsM_Shisetsuhoshurireki) Then
                MessageBox.Show("対象年度の施設情報が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End If

        ds.Tables.Add(dsM_Shisetsuhoshu.Tables(0).Copy)
        ds.Tables.Add(dsM_Shisetsuhoshurireki.Tables(0).Copy)

        ' dtstartDate is read as year digits followed by month digits: a value beginning "202304"
        ' becomes the start month 2023/04/01 below.
        dtstartDate = dsM_Shisetsuhoshu.Tables(0).Rows(0)("SHISETSU_TEKIYOU_START")

        '加算対象外の施設および利用定員が５人以下の場合、処理を中止します。
        Dim sbt1 As Object = If(IsDBNull(ds.Tables("M_SHISETSUJOHO").Rows(0)("shisetsu_type")), "null", ds.Tables("M_SHISETSUJOHO").Rows(0)("shisetsu_type"))
        ' A null type becomes "null", which matches no case. Types 09 and 10 stop when the
        ' capacity is five or fewer.
        Select Case sbt1
            Case "09", "10"
                If ds.Tables("M_SHISETSUJOHO").Rows(0)("riyoteiinn_23_goukei_hon") <= 5 Then
                    MessageBox.Show("利用定員が５人以下のため、加算見込額計算書の出力対象外です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    '処理終了
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            Case Else
        End Select


        ' These tables must exist in ds before the monthly counts below are gathered into it.
        createDt_年齢別入所児童数(ds)
        createDt_市職員雇用費支給人数(ds)

        createdt_一時保育職員数(ds)

        Dim all_cnt As Integer 'ExcelOutputのパラメータ用
        all_cnt = 0

        Dim taishogetsu_frmt As DateTime
        Dim heikinkeisan As String

        ' In April-point mode, counts are read once for the start month. The loop then only counts
        ' the consecutive months that have history, up to March and at most 12.
        If rdbNenreibetsuJidosu4.Checked Then
            'ダイアログでラジオボタン選択状態が、4月時点の場合

            If getNenreibetsuShojitsuJidosu(Strings.Left(dtstartDate, 4) & Strings.Mid(dtstartDate, 5, 2), ds) <= 0 Then
                MessageBox.Show("児童が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor.Current = Cursors.Default
                Exit Sub
            Else
                taishogetsu_frmt = Strings.Left(dtstartDate, 4) & "/" & Strings.Mid(dtstartDate, 5, 2) & "/01"

                For i As Integer = 0 To 11
                    ' The loop stops at the first month without history, so a gap ends the count.
                    ' For example, history from April through December gives cnt = 9.
                    If Not マスタ事業所情報.IsExistRireki(ndrShisetsuData("SHISETSU_NO"), taishogetsu_frmt.Year.ToString() & taishogetsu_frmt.Month.ToString("00")) >= 1 Then Exit For

                    cnt += 1

                    ' March is the last month of the fiscal year.
                    If taishogetsu_frmt.Month.ToString("00") = "03" Then Exit For

                    taishogetsu_frmt = taishogetsu_frmt.AddMonths(1)
                Next

                heikinkeisan = "4月時点"
            End If
        Else
            'ダイアログでラジオボタン選択状態が、各月平均の場合

            taishogetsu_frmt = Strings.Left(dtstartDate, 4) & "/" & Strings.Mid(dtstartDate, 5, 2) & "/01"
            '対象月を１月増加させながら、年齢別入所児童数を取得し、dtに加算してゆく
            '利用請求テーブルに該当月のデータがあればcntに１を加算してゆく

            For i As Integer = 0 To 11
                ' Counts are added for this month only after the history check, so every month
                ' added is also counted in cnt.
                If Not マスタ事業所情報.IsExistRireki(ndrShisetsuData("SHISETSU_NO"), taishogetsu_frmt.Year.ToString & taishogetsu_frmt.Month.ToString("00")) >= 1 Then Exit For

                getNenreibetsuShojitsuJidosu((taishogetsu_frmt.Year).ToString & (taishogetsu_frmt.Month).ToString("00"), ds)

                cnt += 1 '請求履歴が存在する月がある場合、ここでカウントup

                If taishogetsu_frmt.Month.ToString("00") = "03" Then Exit For

                taishogetsu_frmt = taishogetsu_frmt.AddMonths(1)
            Next

            ' all_cnt stays 0 in April-point mode while cnt still holds the month count; both are
            ' passed to the export.
            all_cnt = cnt 'ExcelOutputのパラメータ用に退避


            ' Averaging runs only when at least one month had history, so it never divides by
            ' zero.
            If all_cnt > 0 Then getNenreibetsuJidosuHeikin(ds, all_cnt)

            heikinkeisan = "各月平均"

            '各月平均の場合は、メッセージボックスを表示します
            If dtpTaisyouYMD.Value < CDate("2023/04/01") Then
                ' This warning is shown only for fiscal years before 2023; Cancel aborts the
                ' export.
                If MessageBox.Show("「各月平均」は、新設園で、かつ、当該年度途中に児童数が大きく増減することが見込まれている場合のみ、選択してください。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Cancel Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If
        End If

        ' Only type 01 checks billing state. A positive result means unconfirmed versions exist
        ' and a negative one means there is no billing data. OK continues and Cancel aborts.
        If ds.Tables!M_SHISETSUJOHO.Rows(0).Item("SHISETSU_SBT") = "01" Then

            '#3771 チェック処理追加
            Dim retchk As Integer
            retchk = 請求明細.Check_Mikakutei(ndrShisetsuData("SHISETSU_NO"), dtstartDate)

            If retchk > 0 Then
                If MessageBox.Show("対象年月：" & Mid(dtstartDate, 1, 4) & "年" & Mid(dtstartDate, 5, 2) & "月" & "の請求情報に確定の操作がされていない版が存在します。" & vbNewLine &
                                   "確定されていない版に登録されている職員雇用費の人数は、基礎データに反映されません。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            ElseIf retchk < 0 Then
                If MessageBox.Show("対象年月：" & Mid(dtstartDate, 1, 4) & "年" & Mid(dtstartDate, 5, 2) & "月" & "の請求情報が存在しません。" & vbNewLine &
                                   "請求情報が存在しない年月の職員雇用費の人数は、基礎データに反映されません。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

            End If

            ' A second check covers June of the fiscal year, whose staff counts the message ties
            ' to the bonus.
            retchk = 請求明細.Check_Mikakutei(ndrShisetsuData("SHISETSU_NO"), dtpTaisyouYMD.Value.Year & "06")
            If retchk > 0 Then
                If MessageBox.Show("対象年月：" & dtpTaisyouYMD.Value.Year & "年6月" & "の請求情報に確定の操作がされていない版が存在します。" & vbNewLine &
                                            "確定されていない版に登録されている職員雇用費（賞与）の人数は、基礎データに反映されません。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Cancel Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If

        End If

        ExcelOutput_ShoguKaizen2(ds, all_cnt, dtstartDate, heikinkeisan, cnt)

        ' A full collection is forced after the export.
        GC.Collect()

        Cursor.Current = Cursors.Default
    End Sub

End Class
