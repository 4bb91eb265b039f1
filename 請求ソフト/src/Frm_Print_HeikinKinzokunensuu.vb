Imports System.IO
Imports Npgsql

''' <summary>
''' 平均勤続年数計算書（Excel出力）
''' 職員情報（M_SHOKUINJOHO）から基準日時点の職員ごとの勤続年数（現施設勤続＋累積経験）と平均を出力する。
''' </summary>
Public Class Frm_Print_HeikinKinzokunensuu

    ''' <summary>
    ''' The default base date is April 1 of the fiscal year, and January to May count as the
    ''' previous year: May 2024 gives 2023/04/01 and June 2024 gives 2024/04/01. The facility fields
    ''' come from the shared ndrShisetsuData row, so they show whichever facility was last chosen.
    ''' </summary>
    Private Sub Frm_Print_HeikinKinzokunensuu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblBaseHeader.Text = "印刷ダイアログ"
        '施設
        Me.txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        '基準日の初期値（年度の4月1日。1～5月は前年度）
        Dim nendo As Integer = Today.Year
        If Today.Month <= 5 Then
            nendo = nendo - 1
        End If
        dtpTaisyouYMD.Value = nendo & "/04/01"

        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' Only the display format changes for the Japanese-era calendar. Value stays a normal
        ' Date, and it is what gets used as the base date.
        If DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            dtpTaisyouYMD.CustomFormat = "gg y年M月d日"
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        '終了
        Me.Close()
    End Sub

    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        '検索画面起動
        Dim frmSerch As New Frm_Serch_Shisetsu
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        frmSerch.ShowDialog(Me)
        frmSerch.Dispose()

        '施設・事業所情報再セット
        Me.txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)
    End Sub

    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaisyouYMD.ValueChanged
        SetTooltip(sender, ToolTip1)
    End Sub

    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click
        ' The time of day is dropped so that comparisons with stored dates use the day alone.
        Dim dtKijun As Date = dtpTaisyouYMD.Value.Date
        Cursor.Current = Cursors.WaitCursor

        '基準日の年度の職員（賃金改善の職員データと同じ抽出）
        Dim ds As New DataSet
        ' The staff extract is keyed by its fiscal year, which starts in April, so a base date of
        ' 2024/03/31 gives 2023/04/01 and 2024/04/01 gives 2024/04/01.
        Dim dtNendo As Date = CDate(If(dtKijun.Month < 4, dtKijun.Year - 1, dtKijun.Year) & "/04/01")
        If マスタ職員情報.Get_SHOKUIN_MASTER_CHINGIN_KAIZEN(dtNendo, Me.txtShisetsuCd.Text, ds) = 0 Then
            MessageBox.Show("対象年度の職員が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Dim datShugyou As Double
        ' When the facility has no work-rule monthly hours, 999 is passed on. GetGenKinzokuYM then
        ' compares each period's monthly hours against 999 in its post-2023 rule.
        If IsNothing(ndrShisetsuData) OrElse IsDBNull(ndrShisetsuData("shugyokisoku_tsuki")) Then
            datShugyou = 999
        Else
            datShugyou = CDbl(ndrShisetsuData("shugyokisoku_tsuki"))
        End If

        '職員ごと（最初の適用期間の行）に勤続年数を計算
        Dim dtList As New DataTable
        dtList.Columns.Add("職員番号")
        dtList.Columns.Add("職員名")
        dtList.Columns.Add("職種")
        dtList.Columns.Add("現施設勤続年数")
        dtList.Columns.Add("累積経験年数")
        dtList.Columns.Add("勤続年数")
        Dim totalMonth As Integer = 0
        For Each dr As DataRow In ds.Tables(0).Rows
            ' A staff member can have several rows, one per application period, and only the row
            ' whose yobi_06 equals min_yobi_06 is kept. This stops anyone from being listed or
            ' averaged twice.
            If dr("min_yobi_06").ToString <> dr("yobi_06").ToString Then
                Continue For
            End If
            '平均経験年数対象外の職員は除く
            If Not (IsDBNull(dr("yobi_22")) OrElse dr("yobi_22").ToString = "" OrElse dr("keisan_taisho").ToString = "1") Then
                Continue For
            End If
            Dim genYear As Integer = 0
            Dim genMonth As Integer = 0
            Dim keikenYear As Integer = 0
            Dim keikenMonth As Integer = 0
            GetGenKinzokuYM(dr, genYear, genMonth, dtKijun, datShugyou)
            Integer.TryParse(dr("RUISEKIKEIKEN_YEAR").ToString, keikenYear)
            Integer.TryParse(dr("RUISEKIKEIKEN_MONTH").ToString, keikenMonth)
            ' Staff with no qualifying months at this facility are left out of the list and the
            ' average, even if they have prior experience.
            If genYear = 0 AndAlso genMonth = 0 Then
                Continue For
            End If
            ' The total is kept in months, so year and month parts from both sources are added as
            ' months. Dividing later then avoids adding up rounded year strings.
            totalMonth = totalMonth + (genYear + keikenYear) * 12 + genMonth + keikenMonth
            dtList.Rows.Add(dr("shokuin_no"), dr("shokuin_name"), dr("コード名称"),
                            calc_total_YM(genYear, genMonth), calc_total_YM(keikenYear, keikenMonth),
                            calc_total_YM(genYear + keikenYear, genMonth + keikenMonth))
        Next

        If dtList.Rows.Count = 0 Then
            MessageBox.Show(MSG_GEN_CALC_NODATA, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '平均（月単位の切捨て）
        Dim heikinMonth As Integer = totalMonth \ dtList.Rows.Count
        ExcelOutput_HeikinKinzokunensuu(dtList, dtKijun, calc_total_YM(0, heikinMonth))

        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Excel出力（テンプレート：平均勤続年数計算書_テンプレート.xlsx、シート「平均勤続年数計算書」）
    ''' </summary>
    Private Sub ExcelOutput_HeikinKinzokunensuu(ByVal dtList As DataTable, ByVal dtKijun As Date, ByVal strHeikin As String)
        ' The template path is relative to the working directory. The template is copied to a
        ' timestamped temporary file, so the template itself is never changed and two outputs
        ' within different seconds do not collide.
        Dim templatePath As String = Path.GetFullPath("..\EXCEL\平均勤続年数計算書_テンプレート.xlsx")
        If Not File.Exists(templatePath) Then
            MessageBox.Show("平均勤続年数計算書テンプレートファイルが見つかりませんでした。" & vbCrLf, "平均勤続年数計算書の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim fileName As String = Path.GetFullPath("..\EXCEL\tmp_平均勤続年数計算書_" & txtShisetsuCd.Text & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx")
        File.Copy(templatePath, fileName, True)

        Dim objExcel As Object = Nothing
        Dim objBook As Object = Nothing
        Dim objSheet As Object = Nothing

        Try
            Try
                ' This uses late-bound COM automation. If the generic ProgID cannot be created,
                ' the version-specific one is tried, and a second failure falls into the outer
                ' Catch.
                objExcel = CreateObject("Excel.Application")
            Catch ex As Exception
                objExcel = CreateObject("Excel.Application.15")
            End Try

            objBook = objExcel.Workbooks.Open(fileName)
            objSheet = objBook.Worksheets("平均勤続年数計算書")

            '見出し
            objSheet.Cells(2, 2).Value = "'" & txtShisetsuCd.Text
            objSheet.Cells(3, 2).Value = txtShisetsuNm.Text
            objSheet.Cells(4, 2).Value = dtKijun.ToString("yyyy/MM/dd")

            '職員（7行目から）
            Dim DspAray(dtList.Rows.Count - 1, dtList.Columns.Count) As Object
            For i As Integer = 0 To dtList.Rows.Count - 1
                DspAray(i, 0) = i + 1
                For j As Integer = 0 To dtList.Columns.Count - 1
                    DspAray(i, j + 1) = dtList.Rows(i)(j).ToString
                Next
            Next
            objSheet.Range(objSheet.Cells(7, 1), objSheet.Cells(6 + dtList.Rows.Count, dtList.Columns.Count + 1)).Value = DspAray

            '平均勤続年数
            objSheet.Cells(7 + dtList.Rows.Count, 6).Value = "平均勤続年数"
            objSheet.Cells(7 + dtList.Rows.Count, 7).Value = strHeikin
            ' The temporary copy is saved first. SaveAs then writes it to the chosen path, with
            ' alerts off so Excel does not ask again after the dialog's own overwrite prompt.
            objBook.Save()

            Dim sfd As New SaveFileDialog
            sfd.Title = "名前を付けて保存"
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            sfd.FileName = txtShisetsuCd.Text & "_" & dtKijun.ToString("yyyyMMdd") & "_平均勤続年数計算書.xlsx"
            sfd.Filter = "Excelファイル|*.xlsx"
            sfd.RestoreDirectory = True
            sfd.CreatePrompt = False
            sfd.OverwritePrompt = True
            If sfd.ShowDialog() = DialogResult.OK Then
                objExcel.DisplayAlerts = False
                objBook.Saveas(sfd.FileName)
                objExcel.DisplayAlerts = True
                MsgBox("平均勤続年数計算書を出力しました。", MsgBoxStyle.Information, "情報")
                LogClass.OutDebugLog(strUser_Id & " 【平均勤続年数計算書Excel出力】　基準日：" & dtKijun.ToString("yyyy/MM/dd"), "")
            End If
            objBook.Close()
            sfd.Dispose()

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' The COM objects are released from sheet to application on every path, including
            ' errors and a cancelled save dialog. The temporary file is also deleted on every
            ' path.
            CallReleaseComObject(objSheet, False)
            CallReleaseComObject(objBook, False)
            CallReleaseComObject(objExcel, True)
            File.Delete(fileName)
        End Try
    End Sub

    ''' <summary>
    ''' 現施設の勤続年月を求める
    ''' <para>職員の当施設の履歴のうち算定対象の期間（週6日以上かつ1日5時間以上、または2023年4月以降で
    ''' 月の勤務時間が就業規則の時間以上）について、勤務開始日から基準日の前日までの月数を合計する。</para>
    ''' </summary>
    ''' <param name="drShokuin">職員の行（shisetsu_no, shokuin_no）</param>
    ''' <param name="intYear">年（戻り値）</param>
    ''' <param name="intMonth">月（戻り値、0～11）</param>
    ''' <param name="dtKijun">基準日</param>
    ''' <param name="dblShugyoTsuki">就業規則の月の勤務時間（未設定は999）</param>
    Public Shared Sub GetGenKinzokuYM(ByVal drShokuin As DataRow, ByRef intYear As Integer, ByRef intMonth As Integer, ByVal dtKijun As Date, ByVal dblShugyoTsuki As Double)
        ' DISTINCT ON (YOBI_06), with START_DATE DESC, keeps one row per application start date,
        ' which is the one with the latest employment start. Only periods that begin before the
        ' base date are read.
        Dim totalMonth As Integer = 0
        Dim sql As New System.Text.StringBuilder
        sql.Append("SELECT DISTINCT ON (YOBI_06) YOBI_06, YOBI_07, START_DATE, END_DATE, YOBI_17, YOBI_18, YOBI_19 ")
        sql.Append("FROM M_SHOKUINJOHO ")
        sql.Append("WHERE SHISETSU_NO = @shisetsu_no AND SHOKUIN_NO = @shokuin_no AND YOBI_06 < @kijun ")
        sql.Append("ORDER BY YOBI_06, START_DATE DESC")

        Dim dt As New DataTable
        Using da As New NpgsqlDataAdapter(sql.ToString, DBCONNECTION)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsu_no", drShokuin("shisetsu_no").ToString))
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shokuin_no", drShokuin("shokuin_no").ToString))
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijun", dtKijun))
            da.Fill(dt)
        End Using

        ' A period counts if it has at least 6 days a week and at least 5 hours a day. From
        ' 2023/04/01 on, it also counts if its monthly hours reach the work-rule hours.
        For Each dr As DataRow In dt.Rows
            '算定対象の期間か
            If Not ((Val(dr("YOBI_17").ToString) >= 6 AndAlso Val(dr("YOBI_18").ToString) >= 5) OrElse
                    (Val(dr("YOBI_19").ToString) >= dblShugyoTsuki AndAlso CDate(dr("YOBI_06")) >= CDate("2023/04/01"))) Then
                Continue For
            End If
            '期間の開始（適用開始と勤務開始の遅い方）と終了の翌日（適用終了・勤務終了・基準日の早い方）
            Dim dtFrom As Date = CDate(dr("YOBI_06"))
            ' The counted span starts at the later of the application start and the employment
            ' start. It ends, exclusive, at the earliest of the base date, the day after the
            ' application end, and the day after the employment end.
            If Not IsDBNull(dr("START_DATE")) AndAlso CDate(dr("START_DATE")) > dtFrom Then dtFrom = CDate(dr("START_DATE"))
            Dim dtTo As Date = dtKijun
            If Not IsDBNull(dr("YOBI_07")) AndAlso CDate(dr("YOBI_07")).AddDays(1) < dtTo Then dtTo = CDate(dr("YOBI_07")).AddDays(1)
            If Not IsDBNull(dr("END_DATE")) AndAlso CDate(dr("END_DATE")).AddDays(1) < dtTo Then dtTo = CDate(dr("END_DATE")).AddDays(1)
            If dtTo <= dtFrom Then
                Continue For
            End If
            '満了した月数
            Dim months As Integer = CInt(DateDiff(DateInterval.Month, dtFrom, dtTo))
            ' DateDiff counts calendar-month boundaries, so one month is taken off when the last
            ' month is not complete. For example, from 2023/04/20 to 2024/04/01 gives 12, and
            ' since 2024/04/20 is past the end the result becomes 11. From 2023/04/01 to
            ' 2024/04/01 stays 12.
            If dtFrom.AddMonths(months) > dtTo Then
                months = months - 1
            End If
            totalMonth = totalMonth + months
        Next

        ' The sum over all counted periods is split into years and a remainder of 0 to 11 months.
        intYear = totalMonth \ 12
        intMonth = totalMonth Mod 12
    End Sub

    ''' <summary>
    ''' 年と月を「○年○ヶ月」にする（12ヶ月以上は年に繰り上げる）
    ''' </summary>
    ''' <param name="intYear">年</param>
    ''' <param name="intMonth">月（11を超えてもよい）</param>
    Public Shared Function calc_total_YM(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        ' The month overflow is carried into years. For example, (1, 14) gives 2年2ヶ月 and (0, 33)
        ' gives 2年9ヶ月.
        intYear = intYear + intMonth \ 12
        intMonth = intMonth Mod 12
        Return intYear & "年" & intMonth & "ヶ月"
    End Function

End Class
