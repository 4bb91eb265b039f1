Imports System.IO
Imports Npgsql

''' <summary>
''' 児童利用実績一覧（Excel出力）
''' 対象年月・版の児童ごとの利用実績（T_SEIKYUM_J_RIYOJ）を日ごとの利用時間の一覧にする。
''' </summary>
Public Class Frm_Print_RiyouJissekiList
    ''' <summary>
    ''' Passed to 請求明細.Get_HAN_NO_SEIKYU_KIHON together with HanNoList each time the version list is
    ''' rebuilt.
    ''' </summary>
    Private maxHanNo As Integer = 0                                                         '版番号群
    ''' <summary>
    ''' Row 0 holds the version number, row 1 the billing date and row 2 the billing kind. Column i
    ''' lines up with cmbHansu item i, because ComboBoxSet_Hansu is always called here with booNull
    ''' False and so adds no leading blank item.
    ''' </summary>
    Private HanNoList(,) As String = Nothing                                                '版番号群

    Private Sub Frm_Print_RiyouJissekiList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblBaseHeader.Text = "印刷ダイアログ"

        '施設番号
        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        '施設名
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        '施設・事業所種別
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
        '対象年月の初期値
        Me.dtpTaishouYM.Value = DateAdd(DateInterval.Month, -1, Today)

        ' The calendar name is only applied at run time, so the designer keeps the default format.
        If Me.DesignMode = False Then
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
        ' The version list is filled for the default month of one month before today, so the
        ' export can run without pressing the version button.
        ComboBoxSet_Hansu(Me.cmbHansu, Me.txtShisetsuCd.Text, Me.dtpTaishouYM.Value, False)

        '施設・事業所検索ボタン制御 [施設事業所数＝１の時は検索できない]
        If intShisetsuCount = 1 Then
            Me.btnShisetsuKensaku.Visible = False
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Whatever the dialog result, the facility fields are reloaded from ndrShisetsuData
    ''' afterwards.
    ''' </summary>
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        Dim frmShisetuSearch As New Frm_Serch_Shisetsu
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"
        frmShisetuSearch.ShowDialog(CType(Me, IWin32Window))
        frmShisetuSearch.Dispose()

        Me.txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO")
        Me.txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME")
        Me.txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)

        Me.lblSeikyuDate.Text = ""
        Me.lblSeikyuSbt.Text = ""
        ' HanNoList is cleared before the items are. If clearing the combo raises
        ' SelectedIndexChanged, the handler then takes the Nothing branch instead of indexing
        ' HanNoList with -1.
        Me.HanNoList = Nothing
        ' The versions belonged to the previous facility, so the user must press the version
        ' button again before exporting.
        Me.cmbHansu.Items.Clear()
    End Sub

#Region "「Excel出力」ボタン押下処理"
    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click

        ' VB compares Nothing as equal to "", so an emptied combo is stopped here as well as the
        ' single blank item that ComboBoxSet_Hansu adds when no versions exist.
        If Me.cmbHansu.SelectedItem = "" Then
            MessageBox.Show("対象年月の請求実績が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ' SHIKYUTAISYO_DATE is matched as yyyyMM text; a picker value in May 2021 gives "202105".
        Dim strTaishouYM As String = Me.dtpTaishouYM.Value.ToString("yyyyMM")
        Dim sql As New System.Text.StringBuilder
        sql.Append("SELECT R.NINTEISHO_NO, M.JIDOU_NAME")
        ' Builds one start and end column pair per day, so the SELECT returns 2 + 62 columns.
        ' ExcelOutput reads the columns back by these same names.
        For i As Integer = 1 To 31
            sql.Append(", R.JISSEKI_RIYOU_ST_TIME_" & i & ", R.JISSEKI_RIYOU_ED_TIME_" & i)
        Next
        sql.Append(" FROM T_SEIKYUM_J_RIYOJ R ")
        ' A LEFT JOIN keeps children that have no matching T_SEIKYUM_J_M row. Their JIDOU_NAME is
        ' DBNull, which ToString turns into "".
        sql.Append("LEFT JOIN T_SEIKYUM_J_M M ON M.SHISETSU_NO = R.SHISETSU_NO AND M.SHIKYUTAISYO_DATE = R.SHIKYUTAISYO_DATE ")
        sql.Append("AND M.HAN_NO = R.HAN_NO AND M.NINTEISHO_NO = R.NINTEISHO_NO ")
        sql.Append("WHERE R.SHISETSU_NO = @shisetsu_no AND R.SHIKYUTAISYO_DATE = @shikyutaisyo_date AND R.HAN_NO = @han_no ")
        sql.Append("ORDER BY R.NINTEISHO_NO")

        Dim dt As New DataTable
        Try
            Using da As New NpgsqlDataAdapter(sql.ToString, DBCONNECTION)
                da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsu_no", Me.txtShisetsuCd.Text))
                da.SelectCommand.Parameters.Add(New NpgsqlParameter("shikyutaisyo_date", strTaishouYM))
                ' The selected version text must parse as an integer, or CInt throws inside the
                ' Try and the error message is shown.
                da.SelectCommand.Parameters.Add(New NpgsqlParameter("han_no", CInt(Me.cmbHansu.SelectedItem)))
                da.Fill(dt)
            End Using
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Exit Sub
        End Try

        If dt.Rows.Count = 0 Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("児童利用実績一覧：対象データがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ExcelOutput(dt)

        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Excel出力（テンプレート：児童利用実績一覧_テンプレート.xlsx、シート「児童利用実績一覧」）
    ''' 5行目から児童ごとに認定証番号・児童名・1日～31日の「開始～終了」を書く。
    ''' </summary>
    Private Sub ExcelOutput(ByVal dt As DataTable)
        ' The template path is relative, so it resolves against the process's current directory
        ' and not the executable's folder.
        Dim templatePath As String = Path.GetFullPath("..\EXCEL\児童利用実績一覧_テンプレート.xlsx")
        If Not File.Exists(templatePath) Then
            MessageBox.Show("児童利用実績一覧テンプレートファイルが見つかりませんでした。" & vbCrLf, "児童利用実績一覧の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A timestamp down to the second keeps each temporary copy apart from copies made by
        ' earlier runs.
        Dim fileName As String = Path.GetFullPath("..\EXCEL\tmp_児童利用実績一覧_" & Me.txtShisetsuCd.Text & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".xlsx")
        File.Copy(templatePath, fileName, True)

        Dim oExcel As Object = Nothing
        Dim oBook As Object = Nothing
        Dim sheet As Object = Nothing

        Try
            Try
                oExcel = CreateObject("Excel.Application")
            Catch
                oExcel = CreateObject("Excel.Application.15")
            End Try

            oBook = oExcel.Workbooks.Open(fileName)
            sheet = oBook.Worksheets("児童利用実績一覧")

            ' The leading apostrophe makes Excel store the value as text, so leading zeros in the
            ' code survive.
            sheet.Cells(2, 2).Value = "'" & Me.txtShisetsuCd.Text
            sheet.Cells(2, 4).Value = Me.txtShisetsuNm.Text
            sheet.Cells(3, 2).Value = Me.dtpTaishouYM.Value.ToString("yyyy年M月")
            sheet.Cells(3, 4).Value = Me.cmbHansu.SelectedItem & "版"

            ' There are 33 columns per child. Index 0 is the certificate number, 1 is the name,
            ' and day d goes to index d+1, so day 1 lands in sheet column 3.
            Dim ExcelData(dt.Rows.Count - 1, 32) As Object
            For row As Integer = 0 To dt.Rows.Count - 1
                ExcelData(row, 0) = "'" & dt.Rows(row)("NINTEISHO_NO").ToString
                ExcelData(row, 1) = dt.Rows(row)("JIDOU_NAME").ToString
                For day As Integer = 1 To 31
                    Dim strSt As String = dt.Rows(row)("JISSEKI_RIYOU_ST_TIME_" & day).ToString
                    Dim strEd As String = dt.Rows(row)("JISSEKI_RIYOU_ED_TIME_" & day).ToString
                    ' A day with neither time stays Nothing and prints blank. When only the start
                    ' is present, the cell shows something like "09:00～".
                    If strSt <> "" OrElse strEd <> "" Then
                        ExcelData(row, day + 1) = strSt & "～" & strEd
                    End If
                Next
            Next
            ' All rows are written in one range assignment starting at row 5; with three children
            ' the range is rows 5–7 and columns 1–33.
            sheet.Range(sheet.Cells(5, 1), sheet.Cells(4 + dt.Rows.Count, 33)).Value = ExcelData
            ' The temporary copy is saved first, and SaveAs then writes the finished book under
            ' the name the user chose.
            oBook.Save()

            Dim fdlg As New SaveFileDialog
            fdlg.Title = "名前を付けて保存"
            fdlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fdlg.FileName = Me.txtShisetsuCd.Text & "_" & Me.dtpTaishouYM.Value.ToString("yyyyMM") & "_児童利用実績一覧.xlsx"
            fdlg.Filter = "Excelファイル|*.xlsx"
            fdlg.RestoreDirectory = True
            fdlg.CreatePrompt = False
            fdlg.OverwritePrompt = True
            If fdlg.ShowDialog() = DialogResult.OK Then
                ' The dialog has already asked about overwriting, so Excel's own overwrite prompt
                ' is turned off for SaveAs.
                oExcel.DisplayAlerts = False
                oBook.Saveas(fdlg.FileName)
                oExcel.DisplayAlerts = True
                MsgBox("児童利用実績一覧を出力しました。", vbOKOnly + vbInformation, "情報")
                Call LogClass.OutDebugLog(strUser_Id & " 【児童利用実績一覧Excel出力】　対象年月：" & Me.dtpTaishouYM.Value.ToString("yyyy/MM"), "")
            End If
            fdlg.Dispose()
            oBook.Close()

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' The COM objects are released sheet first, then book, then application, and the
            ' temporary copy is deleted even when the dialog was cancelled or an error occurred.
            CallReleaseComObject(sheet, False)
            CallReleaseComObject(oBook, False)
            CallReleaseComObject(oExcel, True)
            File.Delete(fileName)
        End Try
    End Sub
#End Region

    Private Sub cmbHansu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHansu.SelectedIndexChanged
        '請求年月日・請求種別の処理
        If IsNothing(HanNoList) = True Then
            Me.lblSeikyuDate.Text = ""
            Me.lblSeikyuSbt.Text = ""
        Else
            ' SelectedIndex is used directly as the HanNoList column; this relies on the alignment
            ' described for HanNoList.
            If HanNoList(1, Me.cmbHansu.SelectedIndex) = "" Then
                Me.lblSeikyuDate.Text = ""
            Else
                Me.lblSeikyuDate.Text = "請求年月日：" & HanNoList(1, Me.cmbHansu.SelectedIndex)
            End If
            Me.lblSeikyuSbt.Text = HanNoList(2, Me.cmbHansu.SelectedIndex)
        End If
    End Sub

#Region "版数「列挙」"
    Private Sub ComboBoxSet_Hansu(ByVal ctlControl As ComboBox, ByVal strShisetsuNo As String, ByVal strTaishouYM As String, ByVal booNull As Boolean)
        Dim Cnt_i As Integer = 0

        ctlControl.Items.Clear()
        HanNoList = Nothing
        ' When no versions are found, a single blank item is added and selected. Both the export
        ' and the version button treat that blank as "no data".
        If 請求明細.Get_HAN_NO_SEIKYU_KIHON(strTaishouYM, strShisetsuNo, "", 0, maxHanNo, HanNoList) = False Then
            ctlControl.Items.Add("")
            ctlControl.SelectedIndex = Cnt_i
            Exit Sub
        End If

        If booNull = True Then
            ctlControl.Items.Add("")
        End If

        For i As Integer = 0 To HanNoList.GetLength(1) - 1
            ctlControl.Items.Add(HanNoList(0, i))
            Cnt_i = Cnt_i + 1
        Next i
        '最新の版を選択
        If ctlControl.Items(0) = "0" Then
            ctlControl.SelectedIndex = 0
        Else
            ctlControl.SelectedIndex = Cnt_i - 1
        End If
    End Sub

    Private Sub dtpTaishouYM_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaishouYM.ValueChanged
        ' The value is pinned to the first of the month. Setting Value here raises this event once
        ' more, but that pass assigns the same date, so no further change event follows.
        Me.dtpTaishouYM.Value = DateSerial(Me.dtpTaishouYM.Value.Year, Me.dtpTaishouYM.Value.Month, 1)
        'ツールチップの文字列を設定
        SetTooltip(sender, ToolTip1)
    End Sub
#End Region

#Region "「版数表示」ボタン押下処理"
    Private Sub btnHansuHyoji_Click(sender As Object, e As EventArgs) Handles btnHansuHyoji.Click
        ' Rebuilds the version list for the facility and month currently on screen.
        ComboBoxSet_Hansu(Me.cmbHansu, Me.txtShisetsuCd.Text, Me.dtpTaishouYM.Value, False)

        If Me.cmbHansu.SelectedItem = "" Then
            MessageBox.Show("対象年月の請求データが存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

End Class
