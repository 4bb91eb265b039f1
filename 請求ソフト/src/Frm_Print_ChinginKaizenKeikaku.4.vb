Imports System.Text
Imports Ionic.Zip
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Collections.Generic
Partial Public Class Frm_Print_ChinginKaizenKeikaku
    Inherits Frm_Base_Sub

#Region "定数"

#End Region

    ''' <summary>
    ''' Closes only this form; no facility or file state is saved on the way out.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click


        Close()

    End Sub
    ''' <summary>
    ''' Shows the facility search dialog modally and, once it closes, fills the number, name and
    ''' type boxes from ndrShisetsuData; a title entry goes into aryFormNm at the next intFormCnt
    ''' slot before the dialog opens.
    ''' </summary>
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click

        Dim objForm As New Frm_Serch_Shisetsu()

        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        objForm.ShowDialog(Me)
        objForm.Dispose()
        '. 施設情報を抽出する
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")

        ' The type code goes through DSet to its display text, and the check below compares that
        ' text, so any facility whose label differs from 保育所 is sent back to the menu.
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        If txtShisetsuKb.Text <> "保育所" Then
            MessageBox.Show("このメニューは施設種別が保育所の場合のみ利用します。" + vbNewLine + "メニュー画面に戻ります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim objNextForm As New Frm_Menu()

            ' intFormCnt is set back to 1 before the menu is shown, and intValivatingFlg is raised
            ' only while Close runs and lowered right after it.
            intFormCnt = 1

            objNextForm.Show()

            intValivatingFlg = 1
            Me.Close()
            intValivatingFlg = 0


        End If

    End Sub
    ''' <summary>
    ''' Snaps any picked date to 1 April of its year, e.g. 2024/07/15 becomes 2024/04/01; that
    ''' assignment raises ValueChanged once more, but the second pass assigns the same value, so the
    ''' handler goes no deeper.
    ''' </summary>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaisyouYMD.ValueChanged

        Call SetTooltip(sender, ToolTip1)

        dtpTaisyouYMD.Value = CDate(dtpTaisyouYMD.Value.Year & "/04/01")

        If Not IsNothing(ndrShisetsuData) Then
            ' From fiscal 2023 on, reloads the facility row through ShisetsuInf using the record
            ' whose applicable period covers April of the chosen year, e.g. '202404' BETWEEN start
            ' AND end, with a missing end read as '999812'; single quotes in the number are
            ' doubled so the SQL literal stays closed.
            If dtpTaisyouYMD.Value >= "2023/04/01" Then
                Dim sb As New StringBuilder()
                sb.Append("WHERE SHISETSU_NO  = '" & ndrShisetsuData("SHISETSU_NO").ToString().Replace("'", "''") & "' AND ")
                sb.Append("'" & Format(dtpTaisyouYMD.Value, "yyyyMM"))
                sb.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")

                If Not ShisetsuInf(sb.ToString) Then
                    MessageBox.Show("施設情報の取得に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Accepts a drag only when Explorer offers exactly one file, or when the FileGroupDescriptor
    ''' format carries a non-empty stream; several files, or a descriptor that is missing or empty,
    ''' show the no-drop cursor.
    ''' </summary>
    Private Sub Button2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox1.DragEnter,
                                                                                                     Button2.DragEnter,
                                                                                                     Button1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            '外部からファイルドラッグされた
            '複数はダメ
            Dim ss() As String = CType(
              e.Data.GetData(DataFormats.FileDrop), String())
            If ss.Length <> 1 Then
                e.Effect = DragDropEffects.None
                Return
            End If
        ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
            'linqからファイルドラッグされた
            If e.Data.GetData("FileGroupDescriptor") IsNot Nothing Then
                Dim ms As System.IO.MemoryStream =
                    CType(e.Data.GetData("FileGroupDescriptor"),
                          System.IO.MemoryStream)
                If ms.Length < 1 Then
                    e.Effect = DragDropEffects.None
                    Return
                End If
            Else
                e.Effect = DragDropEffects.None
                Return
            End If
        End If
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Brings the dropped Excel or zip file into CHINGIN_KEIKAKU_FOLDER and shows the resulting
    ''' path in TextBox1; a descriptor-based drop is first written to the temp folder so both routes
    ''' reach the same File.Exists step.
    ''' </summary>
    Private Sub Button2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBox1.DragDrop,
                                                                                               Button2.DragDrop,
                                                                                               Button1.DragDrop
        Dim filepath As String = ""
        Dim filename As String = ""
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                '外部からファイルドラッグ
                Dim ss As String() =
                    CType(e.Data.GetData(
                          DataFormats.FileDrop, False), String())
                ' DragEnter lets only one path through, so this loop leaves that single path.
                For Each s As String In ss
                    filepath = s
                Next
                ' From here filename holds the full source path and filepath only its name, e.g.
                ' C:\work\計画.xlsx gives 計画.xlsx.
                filename = filepath
                filepath = System.IO.Path.GetFileName(filename)
            ElseIf e.Data.GetDataPresent("FileGroupDescriptor") Then
                'linqからドラッグ
                Dim st As Stream =
                    CType(e.Data.GetData("FileGroupDescriptor"),
                          System.IO.Stream)
                'ファイル名を取得
                Dim baData As Byte() = New Byte(512) {}
                ' Only the first 512 bytes of the descriptor are read, and the file name is taken
                ' from this buffer alone.
                st.Read(baData, 0, CInt(512))
                Dim iPos As Integer = 0
                'しり文字 "00" までを検索
                For i As Integer = 76 To baData.Length
                    iPos = iPos + 1
                    If baData(i) = 0 Then Exit For
                Next
                'ファイル名の開始位置から取得した長さ分コピー
                Dim ic As Integer = 0
                ' New Byte(iPos - 2) has iPos - 1 elements, the name without its zero: a zero at
                ' index 84 gives iPos 9 and an 8-byte name copied from indexes 76 to 83.
                Dim baResult As Byte() = New Byte(iPos - 2) {}
                For i As Integer = 76 To 76 + baResult.Length - 1
                    baResult(ic) = baData(i)
                    ic = ic + 1
                Next
                Dim sb As New System.Text.StringBuilder(200)
                ' The name bytes are decoded with code page 932 (Shift_JIS).
                sb.Append(System.Text.Encoding.GetEncoding(932).GetString(baResult))
                filepath = sb.ToString
                st.Close()
                ' FileContents からファイルの内容を取得し、ファイルに書き込む
                filename = System.IO.Path.GetTempPath() + filepath
                'FileContents を binary で取得
                Dim fs As MemoryStream = CType(e.Data.GetData("FileContents", True), MemoryStream)
                If fs Is Nothing Then
                    LogClass.OutDebugLog(strUser_Id + " " + "ファイルが空です。" + ":" + filename, "")
                    MessageBox.Show("ファイルの取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Exit Sub
                End If
                'MemoryStreamをByte配列に変換 
                Dim byts(fs.Length - 1) As Byte
                ' Rewinds before reading so the whole stream is copied into byts, which was sized
                ' to its length.
                fs.Position = 0
                fs.Read(byts, 0, fs.Length)
                If fs IsNot Nothing Then
                    fs.Close()
                End If
                'ファイルに書き込み処理
                System.IO.File.WriteAllBytes(filename, byts)

            End If

            ' Both drop routes meet here; a path that does not exist ends the drop with a log
            ' entry and a message.
            If File.Exists(filename) Then
                '取り込みファイルをコピー先にコピー
                Dim kaitoSaki As String = CHINGIN_KEIKAKU_FOLDER

                ' The extension is lowercased, so .ZIP and .zip are both unpacked; every other
                ' extension is copied as it is.
                Select Case Path.GetExtension(filename).ToLower()

                    Case ".zip"
                        'ZIP解凍処理
                        Dim aryUnZipFiles() As String = UnZip(filename, kaitoSaki)
                        If aryUnZipFiles Is Nothing Then
                            MessageBox.Show("Excelファイルが存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        ElseIf aryUnZipFiles.Length >= 1 AndAlso aryUnZipFiles(0) = ERR_HUICCHI Then
                            kaitoSaki = ""
                            filepath = ""
                        ElseIf aryUnZipFiles.Length <= 1 AndAlso aryUnZipFiles.Length = 1 Then
                            filepath = aryUnZipFiles(0)
                        Else
                            kaitoSaki = ""
                            filepath = ""
                        End If

                    Case Else

                        ' The copy is skipped when the source already is the target path;
                        ' AllDialogs lets Windows show its progress and overwrite prompts, and
                        ' DoNothing makes a cancel there end the copy without throwing.
                        If filename <> kaitoSaki & filepath Then
                            My.Computer.FileSystem.CopyFile(
                                    filename,
                                    kaitoSaki & filepath,
                                    Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
                                    Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                        End If
                End Select

                '保存ファイル名を表示(Excel保存用)
                TextBox1.Text = kaitoSaki & filepath

            Else
                ' The log line carries strUser_Id and the path that was not found.
                LogClass.OutDebugLog(strUser_Id & " " & "ファイルの取得に失敗しました。:" & filename, "")
                MessageBox.Show("ファイルの取得に失敗しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception in the drop, including one from UnZip or the copy, is logged and shown
            ' instead of leaving the event handler.
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            MessageBox.Show(ex.Message, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub
    ''' <summary>
    ''' Draws a dotted DodgerBlue 5-pixel frame just inside the button's edges to mark it as the
    ''' drop area; the rectangle is one pixel smaller than the control so its right and bottom lines
    ''' stay visible.
    ''' </summary>
    Private Sub Button2_Paint(sender As Object, e As PaintEventArgs) Handles Button2.Paint
        MyBase.OnPaint(e)
        Using p As New System.Drawing.Pen(Color.DodgerBlue, 5)
            p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            e.Graphics.DrawRectangle(p, 0, 0, sender.Width - 1, sender.Height - 1)
        End Using

    End Sub
    ''' <summary>
    ''' Creates the working folder on first use, then opens it in Explorer so the user can place or
    ''' pick files there.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not Directory.Exists(CHINGIN_KEIKAKU_FOLDER) Then
            Directory.CreateDirectory(CHINGIN_KEIKAKU_FOLDER)
        End If
        System.Diagnostics.Process.Start("EXPLORER.EXE", CHINGIN_KEIKAKU_FOLDER)

    End Sub
    ''' <summary>
    ''' Resets the shared per-run state, then checks the facility and fills dsParam with facility
    ''' tables and child counts; True means a check failed or the user pressed Cancel, False means
    ''' dsParam, jiten, rownum and jissiTsukisu are ready.
    ''' </summary>
    Private Function IsError() As Boolean

        If Not dsParam Is Nothing Then
            dsParam = Nothing
        End If

        dsParam = New DataSet()
        rownum = 0
        jiten = ""
        MIN_TEKIYOU_START = ""
        jissiTsukisu = 0

        ' These seven type codes end the run with a message; any other code goes on, and code 01
        ' also gets the invoice checks further down.
        Select Case ndrShisetsuData("SHISETSU_SBT")
            Case "02", "03", "04", "05", "06", "10", "11"   '保・幼・こ・放・児、こ・保、こ・園の時は何もしない
                MessageBox.Show("対象外の施設種別です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
        End Select

        '施設情報
        dtpTaisyouYMD.Value = CDate(dtpTaisyouYMD.Value.Year & "/04/01")
        Dim taishoNendo As String = dtpTaisyouYMD.Value.Year.ToString()
        Dim rstShisetsu As DataSet = New DataSet
        Dim rstShisetsuKihon As DataSet = New DataSet

        ' First looks for facility info valid on 1 April; failing that, falls back to
        ' Get_SHISETSU_Info_NendonaiSaisho with the fiscal year, and only when both fail does the
        ' run stop.
        If Not マスタ事業所情報.Get_SHISETSU_Info(dtpTaisyouYMD.Value, ndrShisetsuData("SHISETSU_NO"), rstShisetsu, rstShisetsuKihon) Then
            If Not マスタ事業所情報.Get_SHISETSU_Info_NendonaiSaisho(taishoNendo, ndrShisetsuData("SHISETSU_NO"), rstShisetsu, rstShisetsuKihon) Then
                MessageBox.Show("対象年度の施設情報が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If
        End If
        ' Copies of the first table of each result go into dsParam, and MIN_TEKIYOU_START is taken
        ' from the first row as yyyyMM, e.g. 202406 for a record starting in June 2024.
        dsParam.Tables.Add(rstShisetsu.Tables(0).Copy())
        dsParam.Tables.Add(rstShisetsuKihon.Tables(0).Copy())
        MIN_TEKIYOU_START = rstShisetsu.Tables(0).Rows(0)("SHISETSU_TEKIYOU_START")

        ' These tables are added before any count is read, since the counting calls below work on
        ' the same dsParam.
        Call createDt_年齢別入所児童数(dsParam)
        Call createDt_市職員雇用費支給人数(dsParam)
        Call createdt_一時保育職員数(dsParam)

        ' 4月時点: child counts are read for the start month only, and a total of zero or less stops
        ' the run; rownum stays 0 in this branch.
        If rdbNenreibetsuJidosu4.Checked Then
            '4月時点（4月時点の年齢別ベース）
            If getNenreibetsuShojitsuJidosu(Strings.Left(MIN_TEKIYOU_START, 4) & Strings.Mid(MIN_TEKIYOU_START, 5, 2), dsParam) <= 0 Then

                MessageBox.Show("児童が存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If

            Dim targetDate As Date = CDate(Strings.Left(MIN_TEKIYOU_START, 4) & "/" & Strings.Mid(MIN_TEKIYOU_START, 5, 2) & "/01")
            ' Counts months from the start month through March while each month has a history
            ' record, at most 12; a start of 202406 with records in every month gives 10.
            For i As Integer = 0 To 11

                If マスタ事業所情報.IsExistRireki(ndrShisetsuData("SHISETSU_NO"), targetDate.Year.ToString() & targetDate.Month.ToString("00")) < 1 Then
                    Exit For
                End If

                jissiTsukisu += 1

                If targetDate.Month.ToString("00") = "03" Then
                    Exit For
                Else
                    targetDate = targetDate.AddMonths(1)
                End If

            Next

            jiten = "4月時点"

        Else
            '各月平均
            Dim targetDate As Date = CDate(Strings.Left(MIN_TEKIYOU_START, 4) & "/" & Strings.Mid(MIN_TEKIYOU_START, 5, 2) & "/01")

            ' 各月平均: the same month walk, but counts are read for every month it covers; the walk
            ' stops at the first month with no record, and if even the start month has none,
            ' rownum is 0 when the average is taken.
            For i As Integer = 0 To 11

                If マスタ事業所情報.IsExistRireki(ndrShisetsuData("SHISETSU_NO"), targetDate.Year.ToString() & targetDate.Month.ToString("00")) < 1 Then
                    Exit For
                End If

                Call getNenreibetsuShojitsuJidosu(targetDate.Year.ToString() & targetDate.Month.ToString("00"), dsParam)

                jissiTsukisu += 1

                If targetDate.Month.ToString("00") = "03" Then
                    Exit For
                Else
                    targetDate = targetDate.AddMonths(1)
                End If
            Next
            ' rownum carries the number of months read into getNenreibetsuJidosuHeikin.
            rownum = jissiTsukisu

            Call getNenreibetsuJidosuHeikin(dsParam, rownum)

            jiten = "各月平均"

            ' Before fiscal 2023 the average mode needs the user to confirm with OK; Cancel stops
            ' the run.
            If dtpTaisyouYMD.Value < "2023/04/01" Then
                If MessageBox.Show("「各月平均」は、新設園で、かつ、当該年度途中に児童数が大きく増減することが見込まれている場合のみ、選択してください。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then
                    Return True
                End If
            End If
        End If
        ' Only type 01 facilities are checked against the invoices: for the start month a positive
        ' result means an unconfirmed version exists and a negative one means no invoice at all,
        ' and each warning lets the user go on with OK or stop with Cancel.
        If dsParam.Tables("M_SHISETSUJOHO").Rows(0)("SHISETSU_SBT") = "01" Then
            '4月月次登録確定チェック 
            Dim chk As Integer
            chk = 請求明細.Check_Mikakutei(ndrShisetsuData("SHISETSU_NO"), MIN_TEKIYOU_START)
            If chk > 0 Then
                If MessageBox.Show("対象年月：" & Module1.Mid(MIN_TEKIYOU_START, 1, 4) & "年" & Module1.Mid(MIN_TEKIYOU_START, 5, 2) & "月の請求情報に確定の操作がされていない版が存在します。" & vbNewLine & "確定されていない版に登録されている職員雇用費の人数は、基礎データに反映されません。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Return True
                End If
            ElseIf chk < 0 Then
                If MessageBox.Show("対象年月：" & Module1.Mid(MIN_TEKIYOU_START, 1, 4) & "年" & Module1.Mid(MIN_TEKIYOU_START, 5, 2) & "月の請求情報が存在しません。" & vbNewLine & "請求情報が存在しない年月の職員雇用費の人数は、基礎データに反映されません。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Return True
                End If
            End If
            '6月月次（賞与）登録確定チェック 
            chk = 請求明細.Check_Mikakutei(ndrShisetsuData("SHISETSU_NO"), dtpTaisyouYMD.Value.Year & "06")
            ' The June key is built from the fiscal year, e.g. 2024 gives 202406, and only the
            ' unconfirmed case is asked about for it.
            If chk > 0 Then
                If MessageBox.Show("対象年月：" & dtpTaisyouYMD.Value.Year & "年6月の請求情報に確定の操作がされていない版が存在します。" & vbNewLine & "確定されていない版に登録されている職員雇用費（賞与）の人数は、基礎データに反映されません。", "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Return True
                End If
            End If
        End If

        Return False

    End Function
    ''' <summary>
    ''' Shows an Excel file picker opened at CHINGIN_KEIKAKU_FOLDER and returns the chosen full
    ''' path, or an empty string on cancel; the dialog is disposed on both paths.
    ''' </summary>
    Private Function SelectShoriFile() As String
        Dim intResult As String = ""
        Dim ddlg = New OpenFileDialog()
        ddlg.InitialDirectory = CHINGIN_KEIKAKU_FOLDER
        ddlg.Title = "賃金改善計画書Excelを選択してください。選択されたファイルの「基礎データ貼付シート」に、請求ソフトのデータが設定されたファイルが新しく作成されます。"
        ddlg.Filter = "Excel ファイル|*.xlsx;*.xls;*.xlsm"
        ddlg.RestoreDirectory = True

        If ddlg.ShowDialog() = DialogResult.OK Then
            intResult = ddlg.FileName
            ' ファイルが選択された場合の処理
            ddlg.Dispose()
        Else
            ddlg.Dispose()
        End If

        Return intResult
    End Function
    ''' <summary>
    ''' Makes sure the folder exists, then returns the full paths of the .xlsx files directly in it,
    ''' without subfolders; an empty list comes back when there are none.
    ''' </summary>
    Private Function GetExcelFileName(taishoFolder As String) As List(Of String)

        If Not Directory.Exists(taishoFolder) Then
            Directory.CreateDirectory(taishoFolder)
        End If

        Dim fcnt As New List(Of String)

        '指定の拡張子を持つファイル名を調べる
        Dim files As IEnumerable(Of String) =
            Directory.EnumerateFiles(taishoFolder, "*.xlsx",
                                     SearchOption.TopDirectoryOnly)
        If files.Count > 0 Then

            ''ファイルを列挙する
            For Each f As String In files
                fcnt.Add(f)
            Next

        End If

        Return fcnt

    End Function
    ''' <summary>
    ''' Extracts each .xlsx entry of the archive into kaitoSaki and returns their entry names in
    ''' archive order; resFiles is only assigned on a match, so an archive with no .xlsx entry
    ''' yields Nothing.
    ''' </summary>
    Private Function UnZip(kaitoFilename As String, kaitoSaki As String) As String()

        Dim fileCount As Integer = 0
        Dim strPassWord As String = ""

        Dim resFiles() As String

        Try

            Dim ro = New ReadOptions()
            ro.StatusMessageWriter = System.Console.Out
            ' Entry names are read with code page 932, so names stored in Shift_JIS decode as
            ' text.
            ro.Encoding = System.Text.Encoding.GetEncoding(932)

            '解凍するzipファイルを指定して、ZipFileオブジェクトを作成する
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(kaitoFilename, ro)
                'イベントハンドラを追加
                AddHandler zip.ExtractProgress,
                    AddressOf zip_ExtractProgress

                'パスワード入力
                If zip.Item(0).UsesEncryption Then

                    ' Only the first entry is tested for encryption; the password typed here is
                    ' then set on every .xlsx entry, and a cancelled dialog leaves it empty.
                    Dim objPwdForm As New Frm_Dialog_DB
                    objPwdForm = New Frm_Dialog_DB
                    intFormCnt = intFormCnt + 1
                    aryFormNm(intFormCnt) = "パスワードを入力してください。"
                    strDialogTitle = "賃金改善計画書"
                    objPwdForm.txtPassWord.Text = ""
                    If objPwdForm.ShowDialog(Me) = DialogResult.OK Then
                        strPassWord = objPwdForm.PassWord
                    End If

                End If

                'zip内のファイルを列挙する
                For Each e As Ionic.Zip.ZipEntry In zip


                    'zip内のファイル名が条件と一致するか調べる 一致したら解凍
                    If Path.GetExtension(e.FileName) = ".xlsx" Then
                        ' InvokeExtractProgressEvent hands an existing target file to
                        ' zip_ExtractProgress, which asks the user whether to overwrite it.
                        e.ExtractExistingFile = ExtractExistingFileAction.InvokeExtractProgressEvent
                        e.Password = strPassWord
                        e.Extract(kaitoSaki)
                        ' The array grows by one per extracted entry, so two matches give a length
                        ' of 2.
                        ReDim Preserve resFiles(fileCount)
                        resFiles(fileCount) = e.FileName
                        fileCount = fileCount + 1
                    End If

                Next

            End Using

        Catch ex As BadPasswordException

            ' A wrong password replaces the result with the single ERR_HUICCHI marker that the
            ' drop handler checks; other exceptions pass on to the caller.
            MessageBox.Show("パスワードが一致しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ReDim resFiles(0)
            resFiles(0) = ERR_HUICCHI

        End Try

        Return resFiles

    End Function
    ''' <summary>
    ''' Acts only on the would-overwrite event: the entry's path is rebuilt with backslashes for the
    ''' prompt, then Yes sets the entry to overwrite silently and No keeps the existing file.
    ''' </summary>
    Private Sub zip_ExtractProgress(sender As Object, e As Ionic.Zip.ExtractProgressEventArgs)

        If e.EventType = ZipProgressEventType.Extracting_ExtractEntryWouldOverwrite Then
            'ファイルが存在するとき
            Dim path1 As String = System.IO.Path.Combine(e.ExtractLocation,
                e.CurrentEntry.FileName.Replace("/"c, "\"c))

            'ユーザーに上書きするか尋ねる
            Dim result As DialogResult = MessageBox.Show(Me,
                "'" + path1 + "'はすでに存在します。" + vbCrLf +
                "上書きしますか？", "上書きの確認",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Question)

            If result = DialogResult.Yes Then
                '「はい」なら上書き解凍する
                e.CurrentEntry.ExtractExistingFile =
                    ExtractExistingFileAction.OverwriteSilently
            ElseIf result = DialogResult.No Then
                '「いいえ」なら上書きしない
                e.CurrentEntry.ExtractExistingFile =
                    ExtractExistingFileAction.DoNotOverwrite
            End If
        End If

    End Sub

End Class
