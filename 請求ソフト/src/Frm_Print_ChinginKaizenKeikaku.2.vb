' Sets up a print dialog that writes staff wage-improvement data into a chosen Excel workbook. On
' load it fills the facility fields, defaults the target year to April 1 of the current fiscal
' year and snapshots the Excel file names in the plan folder. The output button compares the
' folder against that snapshot to offer a newly added file, or opens a file chooser instead. It
' then loads staff rows for the chosen year and facility, fills each row's keiken_nensu column and
' hands the table and file path to the Excel writer.
Imports 請求ソフト.共通関数
Imports 請求ソフト.クラス_png2jpg
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.Runtime
Imports System.Drawing.Text
Imports Ionic.Zip
Imports System.Drawing.Printing
Imports System.Configuration.AppSettingsReader

Imports System.Threading.Thread

Partial Public Class Frm_Print_ChinginKaizenKeikaku
    Inherits Frm_Base_Sub

    Private Sub Frm_Print_ChinginKaizenKeikaku_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblBaseHeader.Text = "印刷ダイアログ"
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString(), False, 0)

        Dim DateYear As Integer = 0
        DateYear = Today.Year
        ' Months January to May count toward the fiscal year that began the previous April. For
        ' example, March 2024 gives 2023/04/01, while July 2024 gives 2024/04/01.
        Select Case Today.Month
            Case 1, 2, 3, 4, 5
                DateYear -= 1
                dtpTaisyouYMD.Value = DateYear & "/04/01"
            Case 6, 7, 8, 9, 10, 11, 12
                dtpTaisyouYMD.Value = DateYear & "/04/01"
        End Select

        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' The Japanese era format applies only at run time and only when the default calendar name
        ' is 和暦. The designer always shows the western year.
        If Me.DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            dtpTaisyouYMD.CustomFormat = "gg y年"
        Else
            dtpTaisyouYMD.CustomFormat = "yyyy年"
        End If

        TextBox1.Text = ""
        ' This list of file names is kept so the output click can tell which workbooks appeared in
        ' the folder after the form opened.
        excelFileList_Load = GetExcelFileName(CHINGIN_KEIKAKU_FOLDER)

    End Sub

    Private Sub btnExcelOutput_Click(sender As Object, e As EventArgs) Handles btnExcelOutput.Click
        Call LogClass.OutDebugLog("【賃金改善計画書作成　開始】", "")
        Cursor.Current = Cursors.WaitCursor

        'ファイルが既に存在しているか、チェック
        If IsError() = True Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' A path already in TextBox1 is reused as it stands, and a file is looked up only when the
        ' box is empty.
        If TextBox1.Text = "" Then
            Dim fileNameList As New List(Of String)
            fileNameList = GetExcelFileName(CHINGIN_KEIKAKU_FOLDER)

            ' HashSetで効率的に除去
            Dim excludeSet As New HashSet(Of String)(excelFileList_Load)
            ' 配列から一致する要素を除去
            fileNameList.RemoveAll(AddressOf excludeSet.Contains)

            ' With exactly one new file, Yes uses it, No opens the chooser, and Cancel or closing
            ' the box aborts. With zero or several new files, the chooser opens directly.
            If fileNameList.Count = 1 Then
                Dim msgResult As Integer = 2
                msgResult = MessageBox.Show("以下のファイルを対象に実行します。よろしいですか。" & vbCrLf _
                                           & fileNameList(0) & vbCrLf _
                                           & "※上記ファイルの「基礎データ貼付シート」に、請求ソフトのデータが設定されたファイルが新しく作成されます。", _
                                           "情報",
                                           MessageBoxButtons.YesNoCancel,
                                           MessageBoxIcon.Information)
                Select Case msgResult
                    Case DialogResult.Yes
                        TextBox1.Text = fileNameList(0)
                    Case DialogResult.No
                        TextBox1.Text = SelectShoriFile()
                    Case Else
                        Cursor.Current = Cursors.Default
                        Exit Sub
                End Select
            Else
                TextBox1.Text = SelectShoriFile()
            End If
        End If

        ' The chooser can still return an empty path, so this check covers both routes.
        If TextBox1.Text = "" Then
            MessageBox.Show("処理対象のファイルが選択されていません。", _
                               "情報", _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'データのSelect

        Dim dsChingin As New DataSet


        ' A result of 0 means no staff for the chosen year and facility, and nothing is written.
        Dim res As Integer = マスタ職員情報.Get_SHOKUIN_MASTER_CHINGIN_KAIZEN(dtpTaisyouYMD.Value, txtShisetsuCd.Text, dsChingin)
        If res = 0 Then
            MessageBox.Show("対象年度の職員が存在しません。", _
                               "情報", _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '現在の年月を保存
        Dim todayDt As Date = dtpTaisyouYMD.Value
        Dim drKenkin As System.Data.DataRow = Nothing
        '根拠データ用年月
        Dim kenkin_year As Integer = 0
        Dim kenkin_month As Integer = 0
        '既存の経験年月数（実年数）
        Dim kikon_year As Integer = 0
        Dim kikon_month As Integer = 0
        Dim keiken_nensuu As String = ""
        Dim beforKeikenNensuu As String = ""

        Dim MIN_HEIKIN_KENKIN_YM As Double
        ' Missing facility data or a null shugyokisoku_tsuki sets 999, so the yobi_19 test below
        ' then passes only for values of 999 or more.
        If IsNothing(ndrShisetsuData) OrElse IsDBNull(ndrShisetsuData("shugyokisoku_tsuki")) Then
            MIN_HEIKIN_KENKIN_YM = 999
        Else
            MIN_HEIKIN_KENKIN_YM = ndrShisetsuData("shugyokisoku_tsuki")
        End If

        For Row As Integer = 0 To dsChingin.Tables(0).Rows.Count - 1
            ' A row whose min_yobi_06 differs from yobi_06 copies the previous row's result, so
            ' the query's row order matters. If such a row comes first, it gets "".
            If dsChingin.Tables(0).Rows(Row)("min_yobi_06") <> dsChingin.Tables(0).Rows(Row)("yobi_06") Then
                dsChingin.Tables(0).Rows(Row)("keiken_nensu") = beforKeikenNensuu
                Continue For
            End If

            ' A row qualifies if yobi_17 is at least 6 and yobi_18 at least 5, or if yobi_19
            ' reaches the threshold with yobi_06 on or after 2023/04/01.
            If (dsChingin.Tables(0).Rows(Row)("yobi_17") >= 6 AndAlso dsChingin.Tables(0).Rows(Row)("yobi_18") >= 5) OrElse
                   (dsChingin.Tables(0).Rows(Row)("yobi_19") >= MIN_HEIKIN_KENKIN_YM AndAlso dsChingin.Tables(0).Rows(Row)("yobi_06") >= CDate("2023/04/01")) Then

                ' Qualifying rows are also computed only when yobi_22 is blank or keisan_taisho is
                ' "1". Otherwise they get "".
                If IsDBNull(dsChingin.Tables(0).Rows(Row)("yobi_22")) OrElse String.IsNullOrEmpty(dsChingin.Tables(0).Rows(Row)("yobi_22")) OrElse
                        (Not IsDBNull(dsChingin.Tables(0).Rows(Row)("keisan_taisho")) AndAlso dsChingin.Tables(0).Rows(Row)("keisan_taisho") = "1") Then
                    drKenkin = dsChingin.Tables(0).Rows(Row)
                    Frm_Print_HeikinKinzokunensuu.GetGenKinzokuYM(drKenkin, kenkin_year, kenkin_month, todayDt, MIN_HEIKIN_KENKIN_YM)

                    ' TryParse yields 0 for blank or non-numeric stored experience, so such rows
                    ' add nothing to the sum.
                    Integer.TryParse(drKenkin("RUISEKIKEIKEN_YEAR").ToString, kikon_year)
                    Integer.TryParse(drKenkin("RUISEKIKEIKEN_MONTH").ToString, kikon_month)

                    ' The month sum can exceed 11, for example 8 + 7 = 15, before calc_total_YM
                    ' receives it.
                    keiken_nensuu = Frm_Print_HeikinKinzokunensuu.calc_total_YM(kenkin_year + kikon_year, kenkin_month + kikon_month)
                Else
                    keiken_nensuu = ""
                End If
            Else
                keiken_nensuu = ""
            End If

            ' Kept for any following rows that copy this value.
            beforKeikenNensuu = keiken_nensuu
            dsChingin.Tables(0).Rows(Row)("keiken_nensu") = keiken_nensuu
        Next

        'Select した内容をExcelに組込み
        Cursor.Current = Cursors.WaitCursor

        ExcelOutput_ShoguKaizen2(dsParam, rownum, MIN_TEKIYOU_START, jiten, jissiTsukisu, TextBox1.Text, dsChingin.Tables(0))

        GC.Collect()

        Cursor.Current = Cursors.Default

    End Sub

End Class
