Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ClosedXML.Excel
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' Excel（と CSV）を書く帳票のテスト。フォームの出力処理を呼び、保存ダイアログに保存先を入れ（メッセージは閉じ）、
''' 保存されたブックのセルを読み返す。作業フォルダは ＜一時＞/請求ソフト、テンプレートは ＜一時＞/EXCEL。
''' DB を読む帳票は、テスト用の施設 T980000001（保育所）の行を入れ、画面のボタンから動かす。
''' WinForms を使うので DISPLAY（Xvfb）が要る。
''' </summary>
Public Class ExcelTests
    Implements IDisposable

    ''' <summary>
    ''' DELETE_ROWS and the inserts in PutRows repeat this literal, so a new value must be changed
    ''' in all of them.
    ''' </summary>
    Private Const SHISETSU As String = "T980000001"
    ''' <summary>
    ''' A GUID in "N" format (no hyphens) gives each test instance its own folder under the temp
    ''' path. Dispose deletes that folder.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "ExcelTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Tests switch this to a .xlsm or .csv path before a run. The save dialog handler finds the
    ''' file-name box by this extension.
    ''' </summary>
    Private savePath As String
    ''' <summary>
    ''' Captions of every message box closed by the handler. They appear in failure messages and are
    ''' also asserted directly, for example "情報".
    ''' </summary>
    Private ReadOnly captions As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(root, "請求ソフト"))
        Directory.CreateDirectory(Path.Combine(root, "EXCEL"))
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test's bin folder until it finds an ancestor that holds 請求ソフト\EXCEL.
        ' If no ancestor has one, dir becomes Nothing and the loop throws.
        Do Until Directory.Exists(Path.Combine(dir.FullName, "請求ソフト", "EXCEL"))
            dir = dir.Parent
        Loop
        ' Templates are copied into the temp tree, so output never writes into the real template
        ' folder.
        For Each f As String In Directory.GetFiles(Path.Combine(dir.FullName, "請求ソフト", "EXCEL"))
            File.Copy(f, Path.Combine(root, "EXCEL", Path.GetFileName(f)), True)
        Next
        '保存先のフォルダを開く EXPLORER.EXE（スタンドイン）は作業フォルダから起動される
        For Each f As String In Directory.GetFiles(Path.Combine(dir.FullName, "out", "請求ソフト"), "EXPLORER.EXE*")
            File.Copy(f, Path.Combine(root, "請求ソフト", Path.GetFileName(f)), True)
        Next
        Directory.SetCurrentDirectory(Path.Combine(root, "請求ソフト"))
        savePath = Path.Combine(root, "saved.xlsx")
        '保存ダイアログの初期フォルダ（デスクトップ）が無いと Mono のダイアログはメッセージを出して止まる（Windows には常にある）
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Close()
        Next
        ' ncnShisetsuConn is set only by PutRows, so only tests that inserted rows delete them.
        ' Exec uses its own connection, and the shared connection is reset to Nothing because it
        ' is a global that other tests read.
        If ncnShisetsuConn IsNot Nothing Then
            Exec(DELETE_ROWS)
            ncnShisetsuConn.Close()
            ncnShisetsuConn = Nothing
        End If
        ' Leaves root first, because the working folder is inside it and the current directory
        ' could stop the recursive delete.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(root, True)
    End Sub

    ''' <summary>出力処理を呼ぶ。その間に出る保存ダイアログへは savePath を入れて保存し、メッセージは閉じて見出しを残す。</summary>
    Private Sub RunWithDialogs(action As Action)
        ' Uses this instance's savePath and captions, so tests that change savePath before calling
        ' it get the new extension.
        RunWithDialogs(action, savePath, captions)
    End Sub

    ''' <summary>同上（CommonTests も使う）。onForm が True を返した画面はそちらで操作する。</summary>
    Friend Shared Sub RunWithDialogs(action As Action, savePath As String, captions As List(Of String), Optional onForm As Func(Of Form, Boolean) = Nothing)
        ' Timer here is the WinForms one, so ticks run on the UI thread while modal dialogs opened
        ' by action pump messages. saved lists save dialogs already filled, so a dialog still open
        ' on a later tick is not filled again.
        Dim t As New Timer With {.Interval = 200}
        Dim saved As New HashSet(Of Form)
        AddHandler t.Tick,
            Sub()
                ' Forms claimed by onForm are left out of both the message-box and the save-dialog
                ' handling.
                Dim forms As Form() = Application.OpenForms.Cast(Of Form).ToArray().Where(Function(f) onForm Is Nothing OrElse Not onForm(f)).ToArray()
                '処理されない例外の画面も閉じる（テストが止まったままにならないように）
                Dim boxes As Form() = forms.Where(Function(f) f.GetType().FullName.Contains("MessageBox") OrElse TypeOf f Is ThreadExceptionDialog).ToArray()
                For Each f As Form In boxes
                    captions.Add(f.Text)
                    ' Setting DialogResult on a modal form ends its modal loop and closes it.
                    f.DialogResult = DialogResult.OK
                Next
                ' 保存ダイアログには1度だけ保存先を入れて保存する（その上のメッセージ（フォルダが無い等）を閉じてから）
                For Each f As Form In forms.Where(Function(d) boxes.Length = 0 AndAlso d.Text = "名前を付けて保存" AndAlso Not saved.Contains(d))
                    Dim all As New List(Of Control)
                    ' Depth-first walk of the whole control tree with an explicit stack, because
                    ' the file-name box and the buttons are nested inside panels.
                    Dim st As New Stack(Of Control)(f.Controls.Cast(Of Control))
                    While st.Count > 0
                        Dim c As Control = st.Pop()
                        all.Add(c)
                        For Each cc As Control In c.Controls
                            st.Push(cc)
                        Next
                    End While
                    '既定の名前がまだ入っていなければ次のタイマーで
                    Dim name As ComboBox = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text.EndsWith(Path.GetExtension(savePath)))
                    If name Is Nothing Then Continue For
                    ' The dialog is recorded before the click, so a tick that runs while the save
                    ' is in progress skips it.
                    saved.Add(f)
                    name.Text = savePath
                    ' Accepts either an English "Save" or a Japanese label containing 保存. First
                    ' throws if neither is found.
                    all.OfType(Of Button).First(Function(c) c.Text = "Save" OrElse c.Text.Contains("保存")).PerformClick()
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            ' Finally stops the timer even when action throws, so a live timer cannot handle forms
            ' that belong to a later test.
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>画面を開き（Load。開いたままなら何もしない）、ボタンを順に押して、保存されたブックを開いて返す</summary>
    Private Function ClickAndOpen(frm As Form, ParamArray buttons() As Button) As XLWorkbook
        RunWithDialogs(Sub()
                           ' Show raises Load only the first time, so a form already shown by the
                           ' test keeps its state before the buttons are pressed.
                           frm.Show()
                           For Each b As Button In buttons
                               b.PerformClick()
                           Next
                       End Sub)
        frm.Close()
        ' The caller owns the returned workbook; the tests wrap it in Using.
        Return New XLWorkbook(SavedFile())
    End Function

    Private Function SavedFile() As String
        ' Fails with the captions of the closed message boxes, which usually say why the form did
        ' not save.
        Assert.True(File.Exists(savePath), "保存されなかった。メッセージ：" & String.Join("／", captions))
        Return savePath
    End Function

    '------------------------------------------------------------------------------------------
    ' テスト用の施設・児童・職員・請求（2026年5月・版1、児童2人）
    '------------------------------------------------------------------------------------------
    Private Const DELETE_ROWS As String =
        "DELETE FROM M_SHISETSUJOHO WHERE SHISETSU_NO = 'T980000001';DELETE FROM M_SHISETSUJOHO_DJ WHERE SHISETSU_NO = 'T980000001';" &
        "DELETE FROM M_JIDOUJOHO WHERE SHISETSU_NO = 'T980000001';DELETE FROM M_SHOKUINJOHO WHERE SHISETSU_NO = 'T980000001';" &
        "DELETE FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = 'T980000001';DELETE FROM T_SEIKYUM_KIHON WHERE SHISETSU_NO = 'T980000001';" &
        "DELETE FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = 'T980000001';DELETE FROM T_SEIKYUM_JS_CODE WHERE SHISETSU_NO = 'T980000001';" &
        "DELETE FROM T_SEIKYUM_J_RIYOJ WHERE SHISETSU_NO = 'T980000001';DELETE FROM T_PRE_ENCHOUTIME WHERE SHISETSU_NO = 'T980000001'"

    ''' <summary>
    ''' Statements run in order on one connection, each as its own command with no shared
    ''' transaction, so earlier ones stay applied if a later one fails.
    ''' </summary>
    Private Shared Sub Exec(ParamArray sqls As String())
        Using cn As New NpgsqlConnection(DBCONNECTION)
            cn.Open()
            For Each sql As String In sqls
                Using cmd As New NpgsqlCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>テスト用の行を入れ直し（施設情報は登録画面と同じく全項目に値を入れる）、帳票出力画面で施設を選んだ状態（ndrShisetsuData）にする</summary>
    Private Sub PutRows(Optional formNm As String = "帳票")
        '帳票出力画面から開いたときと同じ画面名（閉じるたびに intFormCnt が1つ戻る）
        intFormCnt = 2
        ' Each form under test can get its own screen name.
        aryFormNm(2) = formNm
        Exec(DELETE_ROWS,
             "INSERT INTO M_SHISETSUJOHO (SHISETSU_NO,SHISETSU_TEKIYOU_START,SHISETSU_SBT,SHISETSU_NAME,SHISETSU_ADDRESS1,CHIIKI_KBN,KOURITSU_KBN,HOUJIN_NAME,DAIHOUSHASHOKUMEI,DAIHOUSHASHOKU_NAME," &
             "RIYOTEIINN_1_SHOUKEI_HON,RIYOTEIINN_23_GOUKEI_HON,RIYOTEIINN_GOUKEI,SHUGYOKISOKU_TSUKI,ITIJI_HOIKU,SHORTTIME_23_WEEKDAY_START_HON,SHORTTIME_23_WEEKDAY_END_HON) VALUES " &
             "('T980000001','202004','01','テスト帳票保育園','川崎市川崎区1-1','03','2','テスト法人','理事長','帳票　一郎',0,60,60,'100','0','0830','1630')",
             "INSERT INTO M_SHISETSUJOHO_DJ (SHISETSU_NO,SHISETSU_TEKIYOU_START,ENCHOHOIKU_KSN_ASA,ENCHOHOIKU_KSN_YU) VALUES ('T980000001','202004','02','03')",
             "INSERT INTO M_JIDOUJOHO (SHISETSU_NO,NINTEISHO_NO,JIDOU_TEKIYOU_START,JIDOU_NAME,JIDOU_KANA_NAME,JIDOU_SEINEN_DATE,JIDOU_HOGOSHANAME,JIDOU_ADDRESS1,NINTEI_KBN,HOIKUHITSUYORYO_KBN,NINTEIYUKOU_START,NINTEIYUKOU_END,FUTAN_KBN,NYUSHO_DATE,RIYOUSHAFUTANGAKU) VALUES " &
             "('T980000001','T8J01','202604','山田　花子','ヤマダ　ハナコ','2022-06-15','山田　太郎','川崎市川崎区3-3','2','00','2026-04-01','2029-03-31','48','2026-04-01',12000)," &
             "('T980000001','T8J02','202604','阿部　一郎','アベ　イチロウ','2023-10-01','阿部　次郎','川崎市幸区4-4','3','01','2026-04-01','2029-03-31','48','2026-04-01',20000)",
             "INSERT INTO T_SEIKYUM_S_M (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,SEIKYU_SBT,SEIKYU_DATE,SEIKYUGOUKEIGAKU_SISETU) VALUES ('T980000001','202605',1,'01','2026-06-10',520000)",
             "INSERT INTO T_SEIKYUM_KIHON (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,TIIKI_KBN,TEIIN1_HON,TEIIN2_HON,TEIIN3_HON,TEIIN1_BUN,TEIIN2_BUN,TEIIN3_BUN," &
             "GESSHO_JIDOU1_HON,GESSHO_JIDOU2_HON,GESSHO_JIDOU3_HON,GESSHO_JIDOU1_BUN,GESSHO_JIDOU2_BUN,GESSHO_JIDOU3_BUN) VALUES ('T980000001','202605',1,15,0,40,20,0,0,0,0,1,1,0,0,0)",
             "INSERT INTO T_SEIKYUM_J_M (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,NINTEISHO_NO,SEIKYU_SBT,SEIKYU_DATE,JIDOU_NAME,HOGOSYA_NAME,JIDOU_SEINEN_DATE,NINTEI_KBN,HOIKUHITSUYORYO_KBN,CLASS_KBN,FUTAN_GAKU,KOUTEIKAKAKU_JIDOU,KYUHUGAKU_JIDOU,SEIKYUGOUKEIGAKU_JIDOU) VALUES " &
             "('T980000001','202605',1,'T8J01','01','2026-06-10','山田　花子','山田　太郎','2022-06-15','2','00','03',12000,150000,138000,138000)," &
             "('T980000001','202605',1,'T8J02','01','2026-06-10','阿部　一郎','阿部　次郎','2023-10-01','3','01','02',20000,250000,230000,230000)",
             "INSERT INTO T_SEIKYUM_JS_CODE (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,NINTEISHO_NO,KYUHUSHUBETU,SEIKYUCD,KINGAKU,SHIKYUJISSEKI,SAGAKU) VALUES " &
             "('T980000001','202605',1,'T8J01','01','819001',150000,0,150000),('T980000001','202605',1,'T8J02','01','819001',250000,0,250000)",
             "INSERT INTO T_SEIKYUM_J_RIYOJ (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,NINTEISHO_NO,JISSEKI_RIYOU_ST_TIME_1,JISSEKI_RIYOU_ED_TIME_1,JISSEKI_ASA_1,JISSEKI_RIYOU_ST_TIME_2,JISSEKI_RIYOU_ED_TIME_2,JISSEKI_YUU_2) VALUES " &
             "('T980000001','202605',1,'T8J01','0830','1730','1','0900','1830','1'),('T980000001','202605',1,'T8J02','0830','1630','0',NULL,NULL,NULL)",
             "INSERT INTO T_PRE_ENCHOUTIME (SHISETSU_NO,NINTEISHO_NO,TAISYO_DATE,ENCHOURIYOU_TIME_ASA,ENCHOURIYOU_TIME_YU) VALUES ('T980000001','T8J01','202605',1,0)",
             "INSERT INTO M_SHOKUINJOHO (SHISETSU_NO,SHOKUIN_NO,SHOKUIN_NAME,SHOKUIN_KANA_NAME,SEINEN_DATE,START_DATE,RUISEKIKEIKEN_YEAR,RUISEKIKEIKEN_MONTH,YOBI_06,YOBI_07,YOBI_17,YOBI_18,YOBI_19) VALUES " &
             "('T980000001','S01','園長　一子','エンチョウ　イチコ','1970-01-01','2010-04-01',5,2,'2024-04-01','2025-03-31','20','8','160.50')," &
             "('T980000001','S01','園長　一子','エンチョウ　イチコ','1970-01-01','2010-04-01',5,2,'2025-04-01',NULL,'3','2','10.00')," &
             "('T980000001','S02','保育　二子','ホイク　ニコ','1990-05-05','2026-05-16',0,0,'2026-04-01',NULL,'20','8','150.00')",
             "DO $$ DECLARE r record; BEGIN FOR r IN SELECT column_name, data_type FROM information_schema.columns " &
             "WHERE table_name = 'm_shisetsujoho' AND data_type IN ('text','numeric') AND column_name <> 'shisetsu_tekiyou_end' LOOP " &
             "EXECUTE format('UPDATE m_shisetsujoho SET %I = 0 WHERE shisetsu_no = ''T980000001'' AND %I IS NULL', r.column_name, r.column_name); END LOOP; END $$")
        ' The shared connection is opened and kept open until Dispose. ShisetsuInf is given a
        ' WHERE clause built from the SHISETSU constant.
        ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
        ncnShisetsuConn.Open()
        ShisetsuInf("WHERE SHISETSU_NO = '" & SHISETSU & "'")
    End Sub

    Private Shared Sub CallPrivate(target As Object, name As String, ParamArray args() As Object)
        ' Looks up a non-public instance method by name. GetMethod returns Nothing when no such
        ' method exists, and throws if the name is overloaded. An exception thrown by the method
        ' comes back wrapped in TargetInvocationException, which the P_SK002 test relies on.
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ''' <summary>賃金改善職員データ：60行ごとに「１ページ目」「２ページ目」…へ書き、使わないページは消す。</summary>
    <Fact>
    Public Sub ChinginKaizenShokuinData_WritesSixtyRowsPerPage()
        Dim dt As New DataTable
        For c As Integer = 0 To 19
            dt.Columns.Add("c" & c)
        Next
        ' 61 rows (0 to 60) fill the first page with 60 rows and put exactly one row on the second
        ' page.
        For r As Integer = 0 To 60
            dt.Rows.Add(Enumerable.Range(0, 20).Select(Function(c) CObj("職員" & r & "_" & c)).ToArray())
        Next
        Dim frm As New Frm_Print_ChinginKaizenShokuinData
        frm.txtShisetsuCd.Text = "1234567890"

        RunWithDialogs(Sub() CallPrivate(frm, "ExcelOutput_ChinginKaizen", dt, "計画書"))

        Using wb As New XLWorkbook(savePath)
            Assert.Equal({"１ページ目", "２ページ目"}, wb.Worksheets.Select(Function(ws) ws.Name).ToArray())
            ' DataTable の 8 列目がシートの A 列
            Assert.Equal("職員0_8", wb.Worksheet("１ページ目").Cell(1, 1).GetString())
            ' Worked example: data row 59 goes to sheet row 60, and data column 11 goes to sheet
            ' column 11 - 8 + 1 = 4, which is D.
            Assert.Equal("職員59_11", wb.Worksheet("１ページ目").Cell(60, 4).GetString())
            Assert.Equal("職員60_8", wb.Worksheet("２ページ目").Cell(1, 1).GetString())
            Assert.True(wb.Worksheet("２ページ目").Cell(2, 1).IsEmpty())
        End Using
        Assert.Contains("情報", captions)
    End Sub

    ''' <summary>
    ''' Builds the smallest input the output method reads: a facility row with the given type and a
    ''' null shisetsu_type, and one age-count row whose twelve integer columns hold 1 to 12 in
    ''' order.
    ''' </summary>
    Private Shared Function KisoDataParam(shisetsuSbt As String) As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("M_SHISETSUJOHO").Columns.Add("SHISETSU_SBT")
        ds.Tables("M_SHISETSUJOHO").Columns.Add("shisetsu_type")
        ds.Tables("M_SHISETSUJOHO").Rows.Add(shisetsuSbt, DBNull.Value)
        Dim dt As DataTable = ds.Tables.Add("dt_年齢別入所児童数")
        Dim names As String() = {"４・５歳児", "３歳児", "１・２歳児", "２歳児", "１歳児", "０歳児"}
        For Each jikan As String In {"標準時間", "短時間"}
            For Each n As String In names
                dt.Columns.Add("i２号・３号_" & n & "_" & jikan & "_実員", GetType(Integer))
            Next
        Next
        dt.Rows.Add(Enumerable.Range(1, 12).Cast(Of Object).ToArray())
        Return ds
    End Function

    ''' <summary>賃金改善計画用基礎データ：保育所は年度でシートが変わり（2019年度まで）、選んだシートだけが残る。</summary>
    <Fact>
    Public Sub KeikakuKisoData_KeepsTheSheetOfTheTypeAndYear()
        Dim frm As New Frm_Print_ChinginKaizenKeikakuKisoData
        frm.txtShisetsuCd.Text = "1234567890"
        ' With type "01" and fiscal year 2019, the nursery sheet for up to 2019 is the only one
        ' kept.
        frm.dtpTaisyouYMD.Value = #4/1/2019#

        RunWithDialogs(Sub() CallPrivate(frm, "ExcelOutput_ShoguKaizen2", KisoDataParam("01"), 0, "201904", "4月時点", 12))

        Using wb As New XLWorkbook(savePath)
            Assert.Equal({"保育所2019まで"}, wb.Worksheets.Select(Function(sheet) sheet.Name).ToArray())
            Dim ws As IXLWorksheet = wb.Worksheet("保育所2019まで")
            Assert.Equal("4月時点", ws.Cell("A3").GetString())
            ' The values 1 to 12 from KisoDataParam fill B3 to M3, so B3 holds the first value and
            ' M3 the last.
            Assert.Equal(1.0, ws.Cell("B3").GetDouble())
            Assert.Equal(12.0, ws.Cell("M3").GetDouble())
            Assert.StartsWith("IF(O3=""有""", ws.Cell("N3").FormulaA1)
        End Using
    End Sub

    ''' <summary>賃金改善計画用基礎データ：家庭的保育は「家庭的保育」シートだけを書かずに残す。</summary>
    <Fact>
    Public Sub KeikakuKisoData_KateitekiHoikuKeepsOnlyItsSheet()
        Dim frm As New Frm_Print_ChinginKaizenKeikakuKisoData
        frm.txtShisetsuCd.Text = "1234567890"
        frm.dtpTaisyouYMD.Value = #4/1/2024#

        ' Type "10" keeps only the home-based care sheet, and A3 there stays empty because nothing
        ' is written to it.
        RunWithDialogs(Sub() CallPrivate(frm, "ExcelOutput_ShoguKaizen2", KisoDataParam("10"), 0, "202404", "4月時点", 12))

        Using wb As New XLWorkbook(savePath)
            Assert.Equal({"家庭的保育"}, wb.Worksheets.Select(Function(ws) ws.Name).ToArray())
            Assert.True(wb.Worksheet("家庭的保育").Cell("A3").IsEmpty())
        End Using
    End Sub

    ''' <summary>勤続年月の合計：12か月以上は年に繰り上がる。</summary>
    <Fact>
    Public Sub CalcTotalYM_CarriesMonthsIntoYears()
        ' Worked example: 3 + 2 = 5 years and 10 + 5 = 15 months, which becomes 5 + 1 = 6 years
        ' and 15 - 12 = 3 months. For the second case, 24 months becomes exactly 2 years.
        Assert.Equal("6年3ヶ月", Frm_Print_HeikinKinzokunensuu.calc_total_YM(3 + 2, 10 + 5))
        Assert.Equal("2年0ヶ月", Frm_Print_HeikinKinzokunensuu.calc_total_YM(0, 24))
    End Sub
    '------------------------------------------------------------------------------------------
    ' 帳票出力（Frm_Chohyou）の各ボタンから開く帳票
    '------------------------------------------------------------------------------------------
    ''' <summary>給付額通知書：児童ごとにテンプレートのシートを写し、年度の月ごとに公定価格・負担額・給付額を書く</summary>
    <Fact>
    Public Sub KyuhugakuTsuchisho_WritesASheetPerChild()
        ' Load runs inside RunWithDialogs so any message box it raises is answered. The month is
        ' set and searched before output.
        PutRows("給付額通知書印刷")
        Dim frm As New Frm_Print_Seikyu_Jidou
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaishouYM.Value = #5/1/2026#
        frm.btnKikanKensaku.PerformClick()

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExec)
            ' One sheet per child, named by the certificate number.
            Assert.Equal({"T8J01", "T8J02"}, wb.Worksheets.Select(Function(ws) ws.Name).ToArray())
            Dim sheet As IXLWorksheet = wb.Worksheet("T8J01")
            Assert.Equal("山田　花子", sheet.Cell(17, 3).GetString())
            Assert.Equal("テスト帳票保育園", sheet.Cell(10, 10).GetString())
            '5月は27行目（4月が25行目、月ごとに2行）。保育所は負担額を「－」にする
            Assert.Equal("令和08年5月分", sheet.Cell(27, 2).GetString())
            ' For the first child the public price is 150,000 and the benefit is 138,000. These
            ' are the KOUTEIKAKAKU_JIDOU and KYUHUGAKU_JIDOU values seeded by PutRows.
            Assert.Equal("150,000 円", sheet.Cell(27, 4).GetString().Trim())
            Assert.Equal("－", sheet.Cell(28, 6).GetString())
            Assert.Equal("138,000 円", sheet.Cell(28, 8).GetString().Trim())
            Assert.Equal("250,000 円", wb.Worksheet("T8J02").Cell(27, 4).GetString().Trim())
        End Using
    End Sub

    ''' <summary>未送信（0版）の請求がその児童の年度（4月～翌3月）か対象年月にあると偽</summary>
    <Fact>
    Public Sub CheckZeroHanData_FindsUnsentBillsOfTheYearOrMonth()
        PutRows()
        ' Unsent version 0 for March 2027, which falls in fiscal year 2026 (April 2026 to March
        ' 2027).
        Exec("INSERT INTO T_SEIKYUM_J_M (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,NINTEISHO_NO) VALUES ('T980000001','202703',0,'T8J01')")
        Dim frm As New Frm_Print_Seikyu_Jidou
        ' Fiscal 2026 contains that row, so the result is False. Fiscal 2027 and month 202605
        ' (seeded at version 1) contain none, so they return True, as does T8J02, which has no
        ' version-0 row.
        Assert.False(frm.check_ZeroHan_Data(SHISETSU, "T8J01", "", "2026"))
        Assert.True(frm.check_ZeroHan_Data(SHISETSU, "T8J01", "", "2027"))
        Assert.True(frm.check_ZeroHan_Data(SHISETSU, "T8J01", "202605", ""))
        Assert.True(frm.check_ZeroHan_Data(SHISETSU, "T8J02", "", "2026"))
    End Sub

    ''' <summary>降所一覧Excel：保育所は月の延長利用のある児童だけを、日ごとのシート（1～31）に書く</summary>
    <Fact>
    Public Sub KoushoList_ListsChildrenWithExtendedCareOnEveryDaySheet()
        PutRows()
        ' The output is saved as a macro-enabled book, so the save dialog handler has to match
        ' .xlsm.
        savePath = Path.Combine(root, "saved.xlsm")
        Dim frm As New Frm_Print_KoushoList
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpZaisekiYMD.Value = #5/1/2026#

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            ' One sheet for each day, named "1" to "31".
            Assert.Equal(31, wb.Worksheets.Count)
            Dim sheet As IXLWorksheet = wb.Worksheet("1")
            Assert.Equal(SHISETSU, sheet.Cell(6, 3).GetString())
            Assert.Equal("0.5", sheet.Cell(12, 3).GetString())
            ' Only T8J01 has a T_PRE_ENCHOUTIME row, so it is the only child listed, and row 18
            ' stays empty.
            Assert.Equal("T8J01", sheet.Cell(17, 2).GetString())
            Assert.Equal("山田　花子", wb.Worksheet("31").Cell(17, 3).GetString())
            Assert.True(sheet.Cell(18, 2).IsEmpty())
        End Using
    End Sub

    ''' <summary>請求金額内訳：版数表示で版を選び、見出し（施設名・地域・定員）と請求コードごとの行を書く</summary>
    <Fact>
    Public Sub SeikyuUchiwake_WritesHeaderAndCodeRows()
        PutRows()
        Dim frm As New Frm_Print_SeikyuUchiwake
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaishouYM.Value = #5/1/2026#
        ' Version display must run before output, because the output reads the selected version.
        frm.btnHansuHyoji.PerformClick()

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Dim sheet As IXLWorksheet = wb.Worksheet("請求金額内訳")
            Assert.Equal("テスト帳票保育園", sheet.Cell(2, 2).GetString())
            Assert.Equal("15/100地域", sheet.Cell(2, 8).GetString())
            Assert.Equal("60", sheet.Cell(2, 11).GetString())
            Assert.Equal("公定価格", sheet.Cell(5, 1).GetString())
            Assert.Equal("819001", sheet.Cell(5, 5).GetString())
        End Using
    End Sub

    ''' <summary>請求金額内訳：保育所の書式は利用者負担額の行があっても、その段を置かずに出力する</summary>
    <Fact>
    Public Sub SeikyuUchiwake_NurseryFormatLeavesOutParentFees()
        PutRows()
        ' Gives both children a parent fee, so the nursery format is tested with fee data present.
        Exec("UPDATE T_SEIKYUM_J_M SET M_FUTAN_GAKU = 12000 WHERE SHISETSU_NO = 'T980000001'")
        Dim frm As New Frm_Print_SeikyuUchiwake
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaishouYM.Value = #5/1/2026#
        frm.btnHansuHyoji.PerformClick()

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Assert.Equal("819001", wb.Worksheet("請求金額内訳").Cell(5, 5).GetString())
            '公定価格の2行（5・6行目）の下に利用者負担額と差引公定価格の行は置かない
            Assert.Equal(6, wb.Worksheet("請求金額内訳").LastRowUsed().RowNumber())
        End Using
    End Sub

    ''' <summary>平均勤続年数計算書：職員ごとの勤続年数（累積経験を足す）と平均</summary>
    <Fact>
    Public Sub HeikinKinzokunensuu_WritesEachStaffAndTheAverage()
        PutRows()
        Dim frm As New Frm_Print_HeikinKinzokunensuu
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaisyouYMD.Value = #4/1/2026#

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Dim sheet As IXLWorksheet = wb.Worksheet("平均勤続年数計算書")
            Assert.Equal("S01", sheet.Cell(7, 2).GetString())
            Assert.Equal("1年0ヶ月", sheet.Cell(7, 5).GetString())
            ' Worked example: S01's stored prior experience of 5 years 2 months plus 1 year 0
            ' months counted here gives 6 years 2 months.
            Assert.Equal("6年2ヶ月", sheet.Cell(7, 7).GetString())
        End Using
    End Sub

    ''' <summary>勤続月数：算定対象の期間（週・日の勤務、または就業規則の月数以上）だけを満了月で数える</summary>
    <Fact>
    Public Sub GetGenKinzokuYM_CountsQualifyingPeriodsOnly()
        PutRows()
        Dim dt As New DataTable
        dt.Columns.Add("shisetsu_no")
        dt.Columns.Add("shokuin_no")
        Dim dr As DataRow = dt.Rows.Add(SHISETSU, "S01")
        Dim y As Integer, m As Integer
        '2025年4月からの期間は月10時間で、就業規則100時間に満たない
        Frm_Print_HeikinKinzokunensuu.GetGenKinzokuYM(dr, y, m, #4/1/2026#, 100)
        ' Only S01's period from April 2024 to March 2025 counts at 100 hours, giving 12 months,
        ' which is 1 year 0 months.
        Assert.Equal({1, 0}, {y, m})
        '就業規則が10時間なら2025年4月からの12か月も数える
        Frm_Print_HeikinKinzokunensuu.GetGenKinzokuYM(dr, y, m, #3/15/2026#, 10)
        ' At 10 hours the second period counts as well. April 2025 to March 14, 2026 is 11
        ' completed months, and 12 + 11 = 23 months gives 1 year 11 months.
        Assert.Equal({1, 11}, {y, m})
    End Sub

    ''' <summary>児童利用実績一覧：版の利用実績を児童ごとに1日～31日の「開始～終了」で書く</summary>
    <Fact>
    Public Sub RiyouJissekiList_WritesStartAndEndPerDay()
        PutRows()
        Dim frm As New Frm_Print_RiyouJissekiList
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaishouYM.Value = #5/1/2026#
        frm.btnHansuHyoji.PerformClick()

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Dim sheet As IXLWorksheet = wb.Worksheet("児童利用実績一覧")
            Assert.Equal("1版", sheet.Cell(3, 4).GetString())
            Assert.Equal("T8J01", sheet.Cell(5, 1).GetString())
            ' Days 1 and 2 are the two seeded usage days. T8J02 has NULL times on day 2, so its
            ' day-2 cell stays empty.
            Assert.Equal("0830～1730", sheet.Cell(5, 3).GetString())
            Assert.Equal("0900～1830", sheet.Cell(5, 4).GetString())
            Assert.Equal("阿部　一郎", sheet.Cell(6, 2).GetString())
            Assert.True(sheet.Cell(6, 4).IsEmpty())
        End Using
    End Sub

    ''' <summary>雇用状況報告書：チェックした年月ごとの職員シートと、版の時間外保育実績表</summary>
    <Fact>
    Public Sub KoyouJyoukyou_WritesStaffPerMonthAndOvertimeCare()
        PutRows()
        Dim frm As New Frm_Print_KoyouJyoukyou
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaishouYMfrom.Value = #5/1/2026#
        frm.dtpTaishouYMto.Value = #6/1/2026#
        ' The month range search lists May and June; version display then picks May for the
        ' overtime sheet.
        frm.btnKikanKensaku.PerformClick()
        frm.dtpTaishouYM.Value = #5/1/2026#
        frm.btnHansuHyoji.PerformClick()

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Assert.Equal({"雇用状況報告書_202605", "雇用状況報告書_202606", "時間外保育実績表_202605"}, wb.Worksheets.Select(Function(ws) ws.Name).ToArray())
            Dim may As IXLWorksheet = wb.Worksheet("雇用状況報告書_202605")
            Assert.Equal({"S01", "S02"}, {may.Cell(8, 2).GetString(), may.Cell(9, 2).GetString()})
            '5月16日からの勤務は月の後半だけ（0.5人月）
            Assert.Equal(150.0, may.Cell(9, 8).GetDouble())
            Dim jikangai As IXLWorksheet = wb.Worksheet("時間外保育実績表_202605")
            ' This matches T8J01's seeded morning flag on day 1 and evening flag on day 2.
            Assert.Equal("1/", jikangai.Cell(8, 3).GetString())
            Assert.Equal("/1", jikangai.Cell(8, 4).GetString())
        End Using

        '職員配置数計算ツールの起動（引数7つ）は画面を表示せずに出力する。作成日は画面と同じく当日
        File.Delete(savePath)
        ' The file is deleted first, so SavedFile proves this direct call wrote a new one. The
        ' dataset has one table with two unnamed columns and the single row ("", "2").
        Dim ds As New DataSet
        ds.Tables.Add("Dt_p_eo保育所情報").Columns.AddRange({New DataColumn, New DataColumn})
        ds.Tables(0).Rows.Add("", "2")
        RunWithDialogs(Sub() Call New Frm_Print_KoyouJyoukyou().Call_ExcelOutput_KoyouJyoukyou(New List(Of String) From {"2026/05"}, ds))
        Using wb As New XLWorkbook(SavedFile())
            Assert.Equal(Today, wb.Worksheet(1).Cell(5, 2).GetDateTime())
        End Using
    End Sub

    ''' <summary>在籍児童名簿の CSV 出力：在籍する児童ごとに1行（カナ順）</summary>
    <Fact>
    Public Sub ZaisekiJidouMeibo_CsvListsEnrolledChildren()
        PutRows()
        savePath = Path.Combine(root, "saved.csv")
        Dim frm As New Frm_Print_ZaisekiJidouMeibo
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpZaisekiYMD.Value = #5/15/2026#
        RunWithDialogs(Sub() frm.btnCSVOutput.PerformClick())
        frm.Close()

        Dim lines As String() = File.ReadAllLines(SavedFile(), System.Text.Encoding.GetEncoding(932))
        ' One header line plus one line per child. Kana order puts アベ before ヤマダ.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("""令和8年5月15日現在"",""保育所"",""T980000001"",""テスト帳票保育園"",""3号""", lines(1))
        Assert.Contains("""阿部　一郎""", lines(1))
        Assert.Contains("""山田　花子""", lines(2))
    End Sub

    ''' <summary>月別請求実績表の CSV 出力：年度の合計行と月ごとの請求行</summary>
    <Fact>
    Public Sub TsukibetsuSeikyu_CsvHasTotalAndMonthRows()
        PutRows()
        savePath = Path.Combine(root, "saved.csv")
        Dim frm As New Frm_Print_TsukibetsuSeikyu
        RunWithDialogs(AddressOf frm.Show)
        frm.DateTimePicker1.Value = #5/1/2026#
        RunWithDialogs(Sub() frm.btnCSVOutput.PerformClick())
        frm.Close()

        Dim lines As String() = File.ReadAllLines(SavedFile(), System.Text.Encoding.GetEncoding(932))
        Assert.Equal(3, lines.Length)
        ' A total row followed by one row for the seeded May bill. The latter carries the
        ' SEIKYU_DATE of June 10, 2026 seeded by PutRows.
        Assert.Contains("""合計"",""2""", lines(1))
        Assert.Contains("""2026年5月"",""2026年6月10日"",""請求"",""2""", lines(2))
    End Sub

    ''' <summary>請求明細書(施設)：月の請求を並べ、印刷で請求明細書印刷日を記録して P_SK002.exe を起動する</summary>
    <Fact>
    Public Sub SeikyuShisetsu_StampsPrintDateAndStartsP_SK002()
        PutRows()
        Dim frm As New Frm_Print_Seikyu_Shisetsu
        RunWithDialogs(AddressOf frm.Show)
        frm.dtpTaishouYM.Value = #5/1/2026#
        frm.btnKikanKensaku.PerformClick()
        Assert.Equal(1, frm.dgvShisetsu.Rows.Count)
        'テストホストの起動フォルダに P_SK002.exe は無いので、起動はファイルが無いと失敗する
        Dim ex = Assert.Throws(Of TargetInvocationException)(Sub() CallPrivate(frm, "btnExec_Click", frm.btnExec, EventArgs.Empty))
        Assert.IsType(Of System.ComponentModel.Win32Exception)(ex.InnerException)
        frm.Close()
        Using cn As New NpgsqlConnection(DBCONNECTION)
            cn.Open()
            Dim printed As Object = New NpgsqlCommand("SELECT SEIKYUPRINT_DATE FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = 'T980000001'", cn).ExecuteScalar()
            ' The print date is already today even though the launch failed, which shows it is
            ' written before the executable is started.
            Assert.Equal(Date.Today, CDate(printed))
        End Using
    End Sub

    '------------------------------------------------------------------------------------------
    ' メニューの賃金改善ボタン：市から受け取ったブックの「基礎データ貼付シート」に書いて別名で保存
    '------------------------------------------------------------------------------------------
    ''' <summary>市のブック（既定は基礎データ貼付シートの2枚）を作る。各シートの B3 には値 1 を入れる</summary>
    Private Function CityWorkbook(folder As String, name As String, ParamArray sheets() As String) As String
        Directory.CreateDirectory(Path.Combine(root, folder))
        Dim file As String = Path.Combine(root, folder, name)
        Using wb As New XLWorkbook
            For Each sheet As String In If(sheets.Length > 0, sheets, {"基礎データ貼付シート（保育所）", "基礎データ貼付シート_職員"})
                wb.Worksheets.Add(sheet).Cell("B3").Value = 1
            Next
            wb.SaveAs(file)
        End Using
        Return file
    End Function

    ''' <summary>賃金改善計画書作成：施設情報・年齢別児童数と、職員（勤続年数）を貼付シートに書く</summary>
    <Fact>
    Public Sub ChinginKaizenKeikaku_FillsTheCityWorkbook()
        PutRows()
        Dim frm As New Frm_Print_ChinginKaizenKeikaku
        RunWithDialogs(AddressOf frm.Show)
        frm.TextBox1.Text = CityWorkbook("賃金改善計画", "市_賃金改善計画書.xlsx")
        frm.dtpTaisyouYMD.Value = #4/1/2026#

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Dim sheet As IXLWorksheet = wb.Worksheet("基礎データ貼付シート（保育所）")
            Assert.Equal(SHISETSU, sheet.Cell(7, 3).GetString())
            Assert.Equal("テスト法人", sheet.Cell(9, 3).GetString())
            '職員は1人1行。年度の期間が算定対象外（月10時間）の園長は勤続年数が空欄
            Dim staff As IXLWorksheet = wb.Worksheet("基礎データ貼付シート_職員")
            ' The staff row order is not fixed, so the test finds which of rows 4 and 5 holds S01;
            ' 9 - rowS01 gives the other row.
            Dim rowS01 As Integer = If(staff.Cell(4, 2).GetString() = "園長　一子", 4, 5)
            Assert.Equal("園長　一子", staff.Cell(rowS01, 2).GetString())
            Assert.Equal("", staff.Cell(rowS01, 6).GetString())
            Assert.Equal("保育　二子", staff.Cell(9 - rowS01, 2).GetString())
            Assert.Equal("0年0ヶ月", staff.Cell(9 - rowS01, 6).GetString())
        End Using
    End Sub

    ''' <summary>賃金改善実績報告書作成：実績報告書ブックの貼付シートに施設情報を書き、市の基礎データを写す</summary>
    <Fact>
    Public Sub ChinginKaizenJissekiHokoku_FillsTheReportWorkbook()
        PutRows()
        Dim frm As New Frm_Print_ChinginKaizenJissekiHokoku
        RunWithDialogs(AddressOf frm.Show)
        frm.txtJissekiHokokuSho.Text = CityWorkbook("賃金改善実績報告", "市_賃金改善実績報告書.xlsx")
        ' This workbook has a single sheet whose B3 holds 1, and the assertion below expects that
        ' 1 at B26.
        frm.txtKisoData.Text = CityWorkbook("賃金改善実績報告", "市_基礎データ貼付用.xlsx", "基礎データ貼付用")
        frm.dtpTaisyouYMD.Value = #4/1/2026#

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Dim sheet As IXLWorksheet = wb.Worksheet("基礎データ貼付シート（保育所）")
            Assert.Equal("保育所", sheet.Cell(6, 3).GetString())
            Assert.Equal("テスト帳票保育園", sheet.Cell(8, 3).GetString())
            Assert.Equal("理事長　帳票　一郎", sheet.Cell(10, 3).GetString())
            '基礎データ貼付用ブックの B3:I14 は貼付シートの B26 からへ写す
            Assert.Equal(1.0, sheet.Cell(26, 2).GetDouble())
        End Using
    End Sub

    ''' <summary>処遇臨時特例実績報告書作成：市のブックの貼付シートに2022年度の施設情報と職員を書く</summary>
    <Fact>
    Public Sub ChinginKaizenRinjiTokurei_FillsTheCityWorkbook()
        PutRows()
        '2022年2月～10月に在籍した職員
        Exec("INSERT INTO M_SHOKUINJOHO (SHISETSU_NO,SHOKUIN_NO,SHOKUIN_NAME,SHOKUIN_KANA_NAME,SEINEN_DATE,START_DATE,RUISEKIKEIKEN_YEAR,RUISEKIKEIKEN_MONTH,YOBI_06,YOBI_07,YOBI_17,YOBI_18,YOBI_19) VALUES " &
             "('T980000001','S03','特例　三子','トクレイ　ミコ','1980-01-01','2015-04-01',0,0,'2022-04-01','2023-03-31','20','8','160.00')")
        Dim frm As New Frm_Print_ChinginKaizenRinjiTokurei
        RunWithDialogs(AddressOf frm.Show)
        frm.TextBox1.Text = CityWorkbook("処遇臨時特例実績報告", "市_処遇臨時特例実績報告書.xlsx")

        Using wb As XLWorkbook = ClickAndOpen(frm, frm.btnExcelOutput)
            Dim sheet As IXLWorksheet = wb.Worksheet("基礎データ貼付シート（保育所）")
            Assert.Equal("保育所", sheet.Cell(6, 3).GetString())
            Assert.Equal(SHISETSU, sheet.Cell(7, 3).GetString())
            Assert.Equal("既存園", sheet.Cell(11, 11).GetString())
            Assert.Equal("特例　三子", wb.Worksheet("基礎データ貼付シート_職員").Cell(4, 2).GetString())
        End Using
    End Sub

End Class
