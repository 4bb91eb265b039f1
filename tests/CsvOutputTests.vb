Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' 請求データ作成（Frm_CSV_Output）のテスト。画面で検索・追加・データ作成を押し、
''' ..\CSV に出来た施設ごとの zip（中は Shift_JIS の CSV）と DB の請求日・版の更新を確かめる。
''' 作業フォルダはビルドの出力 out/請求ソフト（..\CSV、..\FZCLIENT はその隣）。
''' 共有DB（localhost:5434）のテスト用施設 SHISETSU1 / SHISETSU2 のデータだけを作成・削除する。
''' </summary>
<Collection("請求ソフト")>
Public Class CsvOutputTests
    Implements IDisposable

    ''' <summary>
    ''' Both facility numbers scope every insert and delete in these tests. The constructor removes
    ''' all of their rows, so each value here must be used only by test data and never by a real
    ''' facility in the shared database.
    ''' </summary>
    Private Const SHISETSU1 As String = "1234990000091"   'テスト用施設番号（市内：先頭4桁＋"0" = CityCode）
    Private Const SHISETSU2 As String = "1234990000092"
    Private Const JIDOU As String = "0000000099091"       'テスト用認定証番号
    Private Const YM As String = "202404"

    ''' <summary>
    ''' Output folder next to the working folder. The constructor empties it, so File.Exists and the
    ''' empty checks on *.csv and *.zip only see files written by the current test.
    ''' </summary>
    Private ReadOnly strCsvDir As String
    ''' <summary>表示されたメッセージボックスの見出しと本文</summary>
    Private ReadOnly lstMessage As New List(Of String)
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, and the modal loops opened inside PerformClick keep
    ''' pumping its ticks. That is how tmrAuto_Tick can answer message boxes and progress dialogs
    ''' while a button click has not returned yet; without it the test would hang at the first
    ''' dialog.
    ''' </summary>
    Private WithEvents tmrAuto As New System.Windows.Forms.Timer With {.Interval = 100}

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test. The ja-JP
    ''' culture keeps the form's date and number text the same whatever the host's settings are.
    ''' </summary>
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ja-JP")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo("ja-JP")
        ' The current directory is set for the whole process, so relative paths in the form code
        ' resolve beside this folder, and strCsvDir points to the same place the form writes to.
        Dim strWork As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "out", "請求ソフト"))
        Directory.SetCurrentDirectory(strWork)
        strCsvDir = Path.GetFullPath(Path.Combine(strWork, "..", "CSV"))
        Directory.CreateDirectory(strCsvDir)
        For Each strFile As String In Directory.GetFiles(strCsvDir)
            File.Delete(strFile)
        Next
        ' These are shared globals read by the form. Flag 0 is the value most tests run with; the
        ' sending test sets it to 1, and Dispose puts it back to 0 so the next test starts from
        ' the same state.
        strUser_Id = "T091" : strUser_Name = "テスト"
        intDataTransmissionFlg = 0
        For Each strShisetsu As String In {SHISETSU1, SHISETSU2}
            ' Removes every row of both test facilities, including rows left by an earlier run
            ' that failed part way, so Seed can insert without meeting leftovers.
            For Each strTable As String In {"T_SEIKYUM_J_M", "T_SEIKYUM_JS_CODE", "T_SEIKYUM_J_RIYOJ", "T_SEIKYUM_S_M", "T_SEIKYUM_SS_CODE", "T_SEIKYUM_KIHON", "M_JIDOUJOHO", "M_SHOKUINJOHO", "M_SHISETSUJOHO_DJ", "M_SHISETSUJOHO"}
                Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @S", strShisetsu)
            Next
        Next
        ' Fills the shared screen-name list as if the form had been opened second, after the menu
        ' entry at position 1.
        intFormCnt = 2
        aryFormNm(1) = MENU_NM
        aryFormNm(2) = "請求データ作成"
        ' Started before any form is shown, so the first dialog a form raises is already handled.
        tmrAuto.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so it cannot click on forms while they are being closed.
        tmrAuto.Stop()
        CloseForms()
        intDataTransmissionFlg = 0
    End Sub

    ''' <summary>メッセージボックスに OK で答え、作成が終わった進捗画面を閉じる（メニューへは戻らない）</summary>
    Private Sub tmrAuto_Tick(sender As Object, e As EventArgs) Handles tmrAuto.Tick
        ' The snapshot taken with ToList is needed because clicking a button or setting
        ' DialogResult closes forms, which would change OpenForms while it is being enumerated.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If frm.GetType.Name = "MessageBoxForm" Then
                ' Records the caption and the text of every control, joined with spaces. The
                ' assertions print these as failure messages so a failed test shows which dialog
                ' appeared.
                lstMessage.Add(frm.Text & ":" & String.Join(" ", frm.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                Dim btns = frm.Controls.OfType(Of Button).ToList
                ' Prefers the OK button and otherwise clicks the first button. First throws if a
                ' message box has no buttons.
                Dim btn = If(btns.FirstOrDefault(Function(b) b.Text = "OK"), btns.First)
                btn.PerformClick()
            ElseIf TypeOf frm Is Frm_Dialog_Progress AndAlso CType(frm, Frm_Dialog_Progress).btnOK.Enabled Then
                frm.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Private Function Sql(ByVal strSql As String, ByVal strShisetsu As String, ParamArray prm As Object()) As Object
        Return Scalar(strSql, prm, "@S", strShisetsu, "@J", JIDOU, "@YM", YM)
    End Function

    ''' <summary>施設と、その月の児童１人・施設の請求明細（未送信の版 0）を作る。金額は施設ごとに変える。</summary>
    Private Sub Seed(ByVal strShisetsu As String, ByVal lngKingaku As Long, Optional ByVal strDisabled As String = "0")
        ' The master is valid from 202304 with no end date, so it covers the month YM.
        Sql("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO, SHISETSU_NAME, SHISETSU_KANA_NAME, SHISETSU_SBT, SHISETSU_TYPE, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END, HOUJIN_NO, HOUJIN_NAME, SHISETSU_ADDRESS1, SHISETSU_ADDRESS2, KOURITSU_KBN) " &
            "VALUES (@S, 'テスト保育園', 'テストホイクエン', '01', '01', '202304', NULL, '9999999999999', 'テスト福祉会', '見本市本町1-1', '', '2')", strShisetsu)
        Sql("INSERT INTO M_SHISETSUJOHO_DJ (SHISETSU_NO, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END) VALUES (@S, '202304', NULL)", strShisetsu)
        Sql("INSERT INTO M_JIDOUJOHO (SHISETSU_NO, NINTEISHO_NO, JIDOU_TEKIYOU_START, JIDOU_TEKIYOU_END, JIDOU_NAME, JIDOU_KANA_NAME, JIDOU_SEINEN_DATE, NINTEI_KBN, SHIGAIJIDOU_FLG, NYUSHO_DATE) " &
            "VALUES (@S, @J, '202304', NULL, 'テスト　太郎', 'ﾃｽﾄ ﾀﾛｳ', '2021-05-01', '2', '0', '2023-04-01')", strShisetsu)
        ' HAN_NO 0 with SEIKYU_DATE NULL is the unsent state that data creation picks up. The same
        ' amount @P0 goes into four amount columns, so a number such as 98761 showing in a CSV
        ' tells which facility the file came from. strDisabled fills DISABLED_FLG; it is "1" only
        ' in the flag test.
        Sql("INSERT INTO T_SEIKYUM_J_M (SEIKYUMEISAI_JIDOU_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, JIDOU_NO, RIREKI_NO, SEIKYU_SBT, SEIKYU_DATE, KAKUTEI_FLG, ER_FLG, KAGO_FLG, DEL_FLG, DISABLED_FLG, JIDOU_NAME, JIDOU_KANA_NAME, JIDOU_SEINEN_DATE, NINTEI_KBN, HOIKUHITSUYORYO_KBN, CLASS_KBN, CLASS_NENREI, NENREI, NYUSHO_DATE, FUTAN_KBN, RIYOU_NISSU, KYUHUGAKU_JIDOU, SEIKYUGOUKEIGAKU_JOSEI_JIDOU, SEIKYUGOUKEIGAKU_JIDOU, SAGAKU_KYUFUHI_JIDOU, SAGAKU_GOUKEIGAKU_JIDOU) " &
            "VALUES (NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq'), @S, @YM, 0, @J, 1, 1, '01', NULL, '0', 0, 0, 0, @P1, 'テスト　太郎', 'ﾃｽﾄ ﾀﾛｳ', '2021-05-01', '2', '1', '2', 2, 2, '2023-04-01', '01', 20, @P0, 0, @P0, @P0, @P0)", strShisetsu, lngKingaku, strDisabled)
        Sql("INSERT INTO T_SEIKYUM_JS_CODE (SEIKYUMEISAI_JIDOUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, JIDOU_NO, RIREKI_NO, DEL_FLG, KYUHUSHUBETU, MEISAI_NO, SEIKYUCD, KINGAKU, SHIKYUJISSEKI, SAGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq'), @S, @YM, 0, @J, 1, 1, 0, '00', 1, '100', @P0, 0, @P0)", strShisetsu, lngKingaku)
        Sql("INSERT INTO T_SEIKYUM_J_RIYOJ (SEIKYUMEISAI_JISSEKI_CD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, JIDOU_NO, DEL_FLG) " &
            "VALUES (NEXTVAL('t_seikyum_j_riyoj_seikyumeisai_jisseki_cd_pk_seq'), @S, @YM, 0, @J, 1, 1, 0)", strShisetsu)
        Sql("INSERT INTO T_SEIKYUM_S_M (SEIKYUMEISAI_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, SEIKYU_SBT, SEIKYU_DATE, KAKUTEI_FLG, ER_FLG, KAGO_FLG, DEL_FLG, DISABLED_FLG, SEIKYUGOUKEIGAKU_SISETU, SAGAKU_GOUKEIGAKU_SISETSU) " &
            "VALUES (NEXTVAL('t_seikyum_s_m_seikyumeisai_pk_seq'), @S, @YM, 0, 1, '01', NULL, '0', 0, 0, 0, '0', 0, 0)", strShisetsu)
        ' This facility code row has a fixed 5000 for both facilities, so it cannot tell the two
        ' files apart. Only the child amount does that.
        Sql("INSERT INTO T_SEIKYUM_SS_CODE (SEIKYUMEISAI_SISETUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, DEL_FLG, KYUHUSYUBETU, MEISAI_NO, SEIKYUCD, TANKA, SURYOU, KINGAKU, SHIKYUJISSEKI, SAGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq'), @S, @YM, 0, 1, 0, '08', 1, '800', 0, 0, 5000, 0, 5000)", strShisetsu)
        ' Rows are added to T_SEIKYUM_KIHON at version 0. The sending test adds a version-1 row
        ' here to push the next version number to 2.
        Sql("INSERT INTO T_SEIKYUM_KIHON (SEIKYUMEISAI_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, DEL_FLG, JIGYOUSHO_SHUBETSU_CD, KOURITSU_KBN) " &
            "VALUES (NEXTVAL('t_seikyum_kihon_seikyumeisai_pk_seq'), @S, @YM, 0, 1, 0, '01', '2')", strShisetsu)
    End Sub

    ''' <summary>請求データ作成画面を開き、2024年4月を検索して、テスト用施設の行だけを確認タブへ追加する</summary>
    Private Function OpenAndAdd() As Frm_CSV_Output
        Dim frm As New Frm_CSV_Output
        frm.Show()
        frm.dtpKaishiYM.Value = New Date(2024, 4, 1)
        frm.dtpSyuryoYM.Value = New Date(2024, 4, 1)
        ' The search fills dgvDataSentaku with every facility in the shared database that has
        ' bills for the month.
        frm.btnKikanKensaku.PerformClick()
        For Each row As DataGridViewRow In frm.dgvDataSentaku.Rows
            Dim strShisetsu As String = row.Cells(4).Value.ToString
            ' Column 4 holds the facility number and column 0 the check mark. Rows of other
            ' facilities are set to 0 so that only test data is added and processed.
            row.Cells(0).Value = If(strShisetsu = SHISETSU1 OrElse strShisetsu = SHISETSU2, 1, 0)
        Next
        frm.btnTsuika.PerformClick()
        Return frm
    End Function

    ''' <summary>zip の中の CSV（Shift_JIS）を読む</summary>
    Private Function ReadZip(ByVal strZip As String) As String
        ' Each zip holds one CSV as its first entry. It is extracted to memory and decoded with
        ' code page 932, which is Shift_JIS.
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(strZip)
            Using ms As New MemoryStream
                zip(0).Extract(ms)
                Return System.Text.Encoding.GetEncoding(932).GetString(ms.ToArray())
            End Using
        End Using
    End Function

    <Fact>
    Public Sub データ作成で施設ごとのzipができ請求日と版が入る()
        Seed(SHISETSU1, 98761)
        Seed(SHISETSU2, 87652)
        Dim frm As Frm_CSV_Output = OpenAndAdd()
        ' Expects one facility row and one child row for each of the two facilities, so 2 × 2 = 4.
        ' The message list is shown if a dialog stopped the search.
        Assert.True(4 = frm.dgvDataKakunin.RowCount, String.Join(" / ", lstMessage))

        frm.btnDataSoushin.PerformClick()

        ' The zip name is the facility number, an underscore, the month of the run, and the target
        ' month in brackets, for example SHISETSU1 & "_" & (current yyyyMM) & "(202404).zip".
        Dim strSeikyuYM As String = Now.ToString("yyyyMM")
        Dim strZip1 As String = Path.Combine(strCsvDir, SHISETSU1 & "_" & strSeikyuYM & "(" & YM & ").zip")
        Dim strZip2 As String = Path.Combine(strCsvDir, SHISETSU2 & "_" & strSeikyuYM & "(" & YM & ").zip")
        Assert.True(File.Exists(strZip1), String.Join(" / ", lstMessage))
        Assert.True(File.Exists(strZip2))
        ' CSV files are written, packed into zips, and removed, so no loose CSV may remain.
        Assert.Empty(Directory.GetFiles(strCsvDir, "*.csv"))
        Dim strCsv1 As String = ReadZip(strZip1)
        Dim strCsv2 As String = ReadZip(strZip2)
        Assert.Contains("98761", strCsv1)
        Assert.DoesNotContain("87652", strCsv1)
        Assert.Contains("87652", strCsv2)

        ' After creation each facility's child and facility rows must go from version 0 to 1 and
        ' carry today's date. CURRENT_DATE comes from the database server, so its clock and the
        ' test host's clock must be on the same day.
        For Each strShisetsu As String In {SHISETSU1, SHISETSU2}
            Assert.Equal(1L, CLng(Sql("SELECT HAN_NO FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND SEIKYU_DATE = CURRENT_DATE", strShisetsu)))
            Assert.Equal(1L, CLng(Sql("SELECT HAN_NO FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = @S AND SEIKYU_DATE = CURRENT_DATE", strShisetsu)))
        Next
    End Sub

    <Fact>
    Public Sub 今月送信済みの2か月を追加しても確認一覧に同じ行が重複しない()
        '両施設に2024年4月と5月の請求明細を作り、施設2だけを今月送信済みにする（一覧では施設1の2行が先に並ぶ）
        For Each strShisetsu As String In {SHISETSU1, SHISETSU2}
            ' Seeds April, moves all bill rows to 202405, drops the master rows, and seeds again.
            ' This leaves April and May bills under a single set of master rows, where seeding
            ' twice directly would duplicate the masters.
            Seed(strShisetsu, 98761)
            For Each strTable As String In {"T_SEIKYUM_J_M", "T_SEIKYUM_JS_CODE", "T_SEIKYUM_J_RIYOJ", "T_SEIKYUM_S_M", "T_SEIKYUM_SS_CODE", "T_SEIKYUM_KIHON"}
                Sql("UPDATE " & strTable & " SET SHIKYUTAISYO_DATE = '202405' WHERE SHISETSU_NO = @S", strShisetsu)
            Next
            For Each strTable As String In {"M_JIDOUJOHO", "M_SHISETSUJOHO_DJ", "M_SHISETSUJOHO"}
                Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @S", strShisetsu)
            Next
            Seed(strShisetsu, 98761)
        Next
        ' Only facility 2 is marked as sent this month, in both months, because the UPDATE does
        ' not filter by month.
        Sql("UPDATE T_SEIKYUM_S_M SET SEIKYU_DATE = CURRENT_DATE WHERE SHISETSU_NO = @S", SHISETSU2)
        Sql("UPDATE T_SEIKYUM_J_M SET SEIKYU_DATE = CURRENT_DATE WHERE SHISETSU_NO = @S", SHISETSU2)
        Dim frm As New Frm_CSV_Output
        frm.Show()
        frm.dtpKaishiYM.Value = New Date(2024, 4, 1)
        frm.dtpSyuryoYM.Value = New Date(2024, 5, 1)
        frm.btnKikanKensaku.PerformClick()
        For Each row As DataGridViewRow In frm.dgvDataSentaku.Rows
            ' Only facility 2 rows are checked, so facility 1's rows above them in the list must
            ' not affect what is added.
            row.Cells(0).Value = If(row.Cells(4).Value.ToString = SHISETSU2, 1, 0)
        Next

        frm.btnTsuika.PerformClick()

        '施設2の4月・5月の施設と児童が1行ずつ
        Dim lstRows As List(Of String) = frm.dgvDataKakunin.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells(1).Value, r.Cells(3).Value, r.Cells(5).Value, r.Cells(8).Value)).ToList
        Assert.True(4 = lstRows.Count, String.Join(" / ", lstRows.Concat(lstMessage)))
        Assert.Equal(4, lstRows.Distinct.Count)
    End Sub

    <Fact>
    Public Sub 時間の利用実績と職員のある施設はレコード1から9とAとBを出す()
        Seed(SHISETSU1, 98761)
        Sql("UPDATE T_SEIKYUM_J_M SET SEIKYU_SBT = '02' WHERE SHISETSU_NO = @S", SHISETSU1)   'F（レコード6）は請求種別 01 以外
        ' Gives the child a usage time on day 1 and adds a staff row, so the time-usage and staff
        ' record kinds have data to write.
        Sql("UPDATE T_SEIKYUM_J_RIYOJ SET JISSEKI_YOUBI_1 = '月', JISSEKI_KAISHOKBN_1 = '1', JISSEKI_RIYOU_ST_TIME_1 = '0830', JISSEKI_RIYOU_ED_TIME_1 = '1630' WHERE SHISETSU_NO = @S", SHISETSU1)
        Sql("INSERT INTO M_SHOKUINJOHO (SHISETSU_NO, SHOKUIN_NO, SYOKUSYU_CD, SHOKUIN_NAME, SHOKUIN_KANA_NAME, SEINEN_DATE, SEIBETU, START_DATE, YOBI_06) " &
            "VALUES (@S, '1', '01', 'テスト　花子', 'テスト　ハナコ', '1990-01-01', '1', '2023-04-01', '2023-04-01')", SHISETSU1)
        Dim frm As Frm_CSV_Output = OpenAndAdd()

        frm.btnDataSoushin.PerformClick()

        Dim strCsv As String = ReadZip(Path.Combine(strCsvDir, SHISETSU1 & "_" & Now.ToString("yyyyMM") & "(" & YM & ").zip"))
        ' Splits the CSV on CRLF and takes the first field of each line without its quotes. That
        ' field is the record kind; Distinct leaves one entry per kind.
        Dim lstKinds As List(Of String) = strCsv.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split(","c)(0).Trim(""""c)).Distinct.ToList
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B"}, lstKinds.OrderBy(Function(k) k).ToArray)
    End Sub

    <Fact>
    Public Sub 削除フラグの行はCSVエラーに出てデータを作らない()
        ' DISABLED_FLG "1" on the child row is the flagged case.
        Seed(SHISETSU1, 98761, "1")
        Dim frm As Frm_CSV_Output = OpenAndAdd()

        frm.btnDataSoushin.PerformClick()

        Dim strErr As String = File.ReadAllText(Path.Combine(strCsvDir, "CSVエラー.csv"), System.Text.Encoding.GetEncoding(932))
        ' The error file is written as Shift_JIS in the same folder. The expected line holds the
        ' month, a 0, the row type, the certificate number, the child name, the facility number
        ' and the facility name.
        Assert.Contains("2024年4月,0,児童," & JIDOU & ",テスト　太郎," & SHISETSU1 & ",テスト保育園", strErr)
        ' No zip is written, and SEIKYU_DATE stays NULL, so nothing is marked as sent.
        Assert.Empty(Directory.GetFiles(strCsvDir, "*.zip"))
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND SEIKYU_DATE IS NOT NULL", SHISETSU1)))
    End Sub

    <Fact>
    Public Sub 送信ではFZCLIENTの送信結果を読んで請求日と版を入れる()
        ' Flag 1 takes the sending path, which reads the FZCLIENT result before it writes dates
        ' and versions.
        intDataTransmissionFlg = 1
        Seed(SHISETSU1, 98761)
        Seed(SHISETSU2, 87652)
        '施設1のこの月は版1を送信済み（次は版2）、施設2は初回（版1）
        Sql("INSERT INTO T_SEIKYUM_KIHON (SEIKYUMEISAI_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, DEL_FLG) VALUES (NEXTVAL('t_seikyum_kihon_seikyumeisai_pk_seq'), @S, @YM, 1, 1, 0)", SHISETSU1)
        Dim frm As Frm_CSV_Output = OpenAndAdd()

        frm.btnDataSoushin.PerformClick()

        For Each strShisetsu As String In {SHISETSU1, SHISETSU2}
            Dim lngHan As Long = If(strShisetsu = SHISETSU1, 2L, 1L)
            Assert.Equal(lngHan, CLng(Sql("SELECT HAN_NO FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND SEIKYU_DATE = CURRENT_DATE", strShisetsu)))
            Assert.Equal(lngHan, CLng(Sql("SELECT HAN_NO FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = @S AND SEIKYU_DATE = CURRENT_DATE", strShisetsu)))
            ' The MAX also covers the KIHON row written by the send, so it checks that a new row
            ' at the new version was added there.
            Assert.Equal(lngHan, CLng(Sql("SELECT MAX(HAN_NO) FROM T_SEIKYUM_KIHON WHERE SHISETSU_NO = @S", strShisetsu)))
        Next
    End Sub

End Class
