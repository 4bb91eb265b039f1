Imports System.Runtime.InteropServices
Imports Npgsql
Imports Xunit

''' <summary>
''' 帳票プログラム（P_SK001 請求明細書(児童)、P_SK002 請求明細書(施設)、P_SK003 在籍児童名簿、
''' P_SK005 月別請求実績表）のテスト。テストが DB に行を入れ、各プログラムを起動引数付きで
''' 同じプロセス内で動かし、帳票のデータセットに入った値を確かめる。
''' WinForms を使うので DISPLAY（Xvfb）が必要。
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>入れたコードは他のテストの選択肢に残さない</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit creates a new instance of this class for each test and disposes it afterwards, so
        ' this runs after every test. It removes only the code rows whose system code starts with
        ' T9. Facility, child and bill rows stay in the database until the next PutRows deletes
        ' them.
        Exec("DELETE FROM ""FNコード"" WHERE ""システムコード"" LIKE 'T9%'")
    End Sub

    ''' <summary>
    ''' The same string is used by Exec and is also handed to each program as a launch argument.
    ''' This makes the program under test read exactly the rows the test has just written.
    ''' </summary>
    Private Const CONN As String = "Server=localhost;Port=5434;Database=SEIKYU_SOLNERA;User Id=postgres;Password=x"
    ''' <summary>
    ''' Both facility numbers start with T99, so every LIKE 'T99%' delete in PutRows covers them and
    ''' leaves other facilities alone.
    ''' </summary>
    Private Const SHISETSU_HOIKU As String = "T990000001"     'テスト用 保育所
    Private Const SHISETSU_YOUCHI As String = "T990000002"    'テスト用 幼稚園

    ' Mono の起動引数を差し替える（Environment.GetCommandLineArgs が返す値）
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, argv As String()) As Integer
    End Function

    ''' <summary>起動引数を args にして act を実行し、元の引数に戻す</summary>
    Private Shared Sub WithArgs(args As String(), act As Action)
        ' The current arguments are saved first so the Finally block can put them back even when
        ' act throws. Otherwise a failing test would leave its arguments in place for the next
        ' test.
        Dim saved As String() = Environment.GetCommandLineArgs()
        ' The first element of args is a program name such as "P_SK002.exe", matching the shape
        ' Environment.GetCommandLineArgs returns. The real parameters therefore start at index 1.
        ' The arguments must be replaced before act runs, because any code reading them during act
        ' needs the new values.
        mono_runtime_set_main_args(args.Length, args)
        Try
            act()
        Finally
            mono_runtime_set_main_args(saved.Length, saved)
        End Try
    End Sub

    ''' <summary>
    ''' Sub Main（Application.Run）で開いた帳票フォームごとに、表示されたデータセットの表を取り出して閉じる
    ''' </summary>
    Private Shared Function RunMain(args As String(), main As Action) As List(Of DataTable)
        ' Each entry is a copy of table 0 from one recognised report form's dataset, in the order
        ' the timer found the forms.
        Dim tables As New List(Of DataTable)
        ' Main blocks inside Application.Run, so the test cannot inspect its forms after the call.
        ' This 200 ms Timer ticks from that same message loop and gives the test a point where it
        ' can read each form while Main is still running.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' OpenForms is snapshotted with ToList because f.Close() below
                                   ' removes forms from the live collection during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       Dim ds As DataSet = Nothing
                                       ' Only these three form types are recognised. SK002 and
                                       ' SK001 are built directly by their tests, and any other
                                       ' open form is left untouched by this handler.
                                       If TypeOf f Is P_SK003.SK003_1 Then ds = DirectCast(f, P_SK003.SK003_1).SK003_DS
                                       If TypeOf f Is P_SK003.SK003_2 Then ds = DirectCast(f, P_SK003.SK003_2).SK003_DS
                                       If TypeOf f Is P_SK005.SK005_4 Then ds = DirectCast(f, P_SK005.SK005_4).SK005_DS
                                       If ds IsNot Nothing Then
                                           ' The table is copied before Close so the collected
                                           ' rows survive the form and its dataset being closed.
                                           tables.Add(ds.Tables(0).Copy())
                                           ' The test relies on this Close to let Main come out of
                                           ' Application.Run, which lets WithArgs and RunMain
                                           ' return.
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        ' The timer starts before Main is called. Its ticks are then handled as soon as Main's
        ' message loop begins pumping.
        timer.Start()
        Try
            WithArgs(args, main)
        Finally
            ' Disposing the timer stops it, so it cannot tick again during a later test's message
            ' loop.
            timer.Dispose()
        End Try
        ' The list is empty if Main returned without ever showing one of the three recognised
        ' forms. Tests indexing (0) would then fail.
        Return tables
    End Function

    ''' <summary>
    ''' Each call opens one connection and runs its statements in order, with no transaction. If a
    ''' statement fails it throws, and the statements before it stay applied.
    ''' </summary>
    Private Shared Sub Exec(ParamArray sqls As String())
        Using cn As New NpgsqlConnection(CONN)
            cn.Open()
            For Each sql As String In sqls
                Using cmd As New NpgsqlCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>テスト用の施設・児童・請求・コードを入れ直す</summary>
    Private Shared Sub PutRows()
        ' Everything is deleted before it is re-inserted, so repeated runs start from the same
        ' rows. The child bill tables (J_M, JS_CODE, J_RIYOJ) are cleared here too, although only
        ' RunSK001 fills them.
        Exec("DELETE FROM ""FNコード"" WHERE ""システムコード"" LIKE 'T9%'",
             "DELETE FROM M_SHISETSUJOHO WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM M_JIDOUJOHO WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM T_SEIKYUM_S_M WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM T_SEIKYUM_KIHON WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM T_SEIKYUM_SS_CODE WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM T_SEIKYUM_J_M WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM T_SEIKYUM_JS_CODE WHERE SHISETSU_NO LIKE 'T99%'",
             "DELETE FROM T_SEIKYUM_J_RIYOJ WHERE SHISETSU_NO LIKE 'T99%'")
        ' Report codes are looked up through these rows. T91 and T92 are the area and ownership
        ' kinds of both facilities, and T95 is the NINTEI_KBN of the child bills. T93/T94 match
        ' billing codes by prefix: T93001 is shown with T93's third name, テスト基本分単価. The end date
        ' 99991231 keeps every code valid for the 202405 target month.
        Exec("INSERT INTO ""FNコード"" (""コード種別ID"",""システムコード"",""コード名称"",""コード略語1"",""コード略語2"",""開始年月日"",""終了年月日"",""順序"") VALUES " &
             "('020406','T91','テスト地域','テ地域','テ地域','20000101','99991231',1)," &
             "('020401','T92','テスト私立','テ私立','テ私立','20000101','99991231',1)," &
             "('020417','T93','テスト基本分','テ基本','テスト基本分単価','20000101','99991231',1)," &
             "('020417','T94','テスト助成','テ助成','テスト市単独助成','20000101','99991231',1)," &
             "('022001','T95','テスト２号','２号','２号','20000101','99991231',1)")
        ' The nursery has SHISETSU_SBT '01' and the kindergarten '02'. SK002 shows the address as
        ' ADDRESS1 directly followed by ADDRESS2, giving 川崎市川崎区1-1ビル2F.
        Exec("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO,SHISETSU_TEKIYOU_START,SHISETSU_ADDRESS1,SHISETSU_ADDRESS2,SHISETSU_NAME,CHIIKI_KBN,KOURITSU_KBN,SHISETSU_SBT) VALUES " &
             "('" & SHISETSU_HOIKU & "','201504','川崎市川崎区1-1','ビル2F','テスト保育園','T91','T92','01')," &
             "('" & SHISETSU_YOUCHI & "','201504','川崎市中原区2-2','','テスト幼稚園','T91','T92','02')")
        ' The birth dates decide the roster classes for 2024/05/15: 2022-10-01 falls in １歳 and
        ' 2021-06-15 in ２歳. T9J03 has an entry date of 2024-06-01, so the May roster leaves it
        ' out.
        Exec("INSERT INTO M_JIDOUJOHO (SHISETSU_NO,NINTEISHO_NO,JIDOU_TEKIYOU_START,JIDOU_NAME,JIDOU_KANA_NAME,JIDOU_SEINEN_DATE,JIDOU_HOGOSHANAME,JIDOU_HOGOSHA_KANA_NAME,JIDOU_ADDRESS1,JIDOU_ADDRESS2,NINTEI_KBN,NINTEIYUKOU_START,NYUSHO_DATE,RIYOUSHAFUTANGAKU) VALUES " &
             "('" & SHISETSU_HOIKU & "','T9J01','202404','山田　花子','ヤマダ　ハナコ','2021-06-15','山田　太郎','ヤマダ　タロウ','川崎市川崎区3-3','','2','2024-04-01','2024-04-01',12000)," &
             "('" & SHISETSU_HOIKU & "','T9J02','202404','阿部　一郎','アベ　イチロウ','2022-10-01','阿部　次郎','アベ　ジロウ','川崎市幸区4-4','201号','2','2024-04-01','2024-04-01',20000)," &
             "('" & SHISETSU_HOIKU & "','T9J03','202404','伊藤　三郎','イトウ　サブロウ','2023-10-01','伊藤　四郎','イトウ　シロウ','川崎市幸区5-5','','3','2024-04-01','2024-06-01',0)")
        ' The nursery's YOBI_05 of 5 is the value SK002 puts into KOUTEIKAKAKU_SISETSU. The
        ' kindergarten row leaves it NULL.
        Exec("INSERT INTO T_SEIKYUM_S_M (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,SEIKYU_DATE,JYOSEIGAKU_SISETSU,SONOTAGAKU_SISETSU,SEIKYUGOUKEIGAKU_SISETU,YOBI_05) VALUES " &
             "('" & SHISETSU_HOIKU & "','202405',1,'2024-06-10',12000,3000,515000,5)," &
             "('" & SHISETSU_YOUCHI & "','202405',1,'2024-06-10',0,0,230000,NULL)")
        ' The times are stored without a leading zero, for example '700'. SK002 pads them to four
        ' digits, so '700' is shown as "0700". Both facilities get identical time rows; which
        ' columns the report uses depends on the facility type argument.
        Exec("INSERT INTO T_SEIKYUM_KIHON (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,KAISHOTIME_1_MON_START,KAISHOTIME_1_MON_END,KAISHOTIME_1_SUT_START,KAISHOTIME_1_SUT_END," &
             "KAISHOTIME_23_WEEKDAY_START,KAISHOTIME_23_WEEKDAY_END,KAISHOTIME_23_SUT_START,KAISHOTIME_23_SUT_END,STDTIME_23_WEEKDAY_START,STDTIME_23_WEEKDAY_END,STDTIME_23_SUT_START,STDTIME_23_SUT_END," &
             "SHORTTIME_23_WEEKDAY_START,SHORTTIME_23_WEEKDAY_END,SHORTTIME_23_SUT_START,SHORTTIME_23_SUT_END) VALUES " &
             "('" & SHISETSU_HOIKU & "','202405',1,'900','1400','900','1200','700','1900','700','1800','730','1830','730','1730','830','1630','830','1630')," &
             "('" & SHISETSU_YOUCHI & "','202405',1,'900','1400','900','1200','700','1900','700','1800','730','1830','730','1730','830','1630','830','1630')")
        ' There are only two facility billing lines. SK002 fills J_SEIKYUCD_1 and _2 in code order
        ' and leaves _3 as an empty string.
        Exec("INSERT INTO T_SEIKYUM_SS_CODE (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,SEIKYUCD,KINGAKU) VALUES " &
             "('" & SHISETSU_HOIKU & "','202405',1,'T93001',400000),('" & SHISETSU_HOIKU & "','202405',1,'T94001',100000)")
    End Sub

    '------------------------------------------------------------------------------------------
    ' P_SK002 請求明細書(施設)
    '------------------------------------------------------------------------------------------
    <Fact>
    Public Sub SK002_StartFillsFacilityBillRow()
        ' The rows are re-seeded here because Dispose removes only the codes.
        PutRows()
        Dim f As New P_SK002.SK002
        ' The arguments after the program name are, in order: facility number, target year-month,
        ' facility type, version, connection string and city code. Show runs inside WithArgs so
        ' the form's start-up sees them. The form is then kept open so its dataset can be read.
        WithArgs({"P_SK002.exe", SHISETSU_HOIKU, "202405", "01", "1", CONN, "141305"}, Sub() f.Show())
        Try
            Dim dt As DataTable = f.SK002_DS.Tables(0)
            Assert.Equal(1, dt.Rows.Count)
            Dim r As DataRow = dt.Rows(0)
            Assert.Equal(SHISETSU_HOIKU, r("SHISETSU_NO"))
            Assert.Equal("川崎市川崎区1-1ビル2F", r("SHISETSU_ADDRESS"))
            Assert.Equal("テスト地域", r("CHIIKI_KBN"))
            ' '700' from KAISHOTIME_23_WEEKDAY_START appears zero-padded. SHORTTIME_23_SUT_START
            ' '830' becomes "0830" in the same way.
            Assert.Equal("0700", r("KAISHOTIME_WEEKDAY_START"))
            Assert.Equal("0830", r("SHORTKAISHOTIME_SUT_START"))
            Assert.Equal("T93001", r("J_SEIKYUCD_1"))
            Assert.Equal("テスト基本分単価", r("J_CODE_V_NAME_1"))
            Assert.Equal("400000", r("J_KINGAKU_1"))
            Assert.Equal("T94001", r("J_SEIKYUCD_2"))
            ' Unused line slots hold an empty string, not DBNull.
            Assert.Equal("", r("J_SEIKYUCD_3"))
            Assert.Equal("12000", r("JYOSEIGAKU_SISETSU"))
        Finally
            ' The form is closed in Finally so a failed assertion does not leave it open for later
            ' tests.
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 207列の並び：末尾は合計額・版・引数6（CITY_CD とレポートパラメータ）・YOBI_05。幼稚園は開所時間_1 を使い標準・短時間は空白
    ''' </summary>
    <Fact>
    Public Sub SK002_RowTailAndKindergartenTimes()
        PutRows()
        Dim f As New P_SK002.SK002
        WithArgs({"P_SK002.exe", SHISETSU_HOIKU, "202405", "01", "1", CONN, "141305"}, Sub() f.Show())
        ' The row stays readable after Close because it keeps a reference to its table.
        Dim r As DataRow = f.SK002_DS.Tables(0).Rows(0)
        f.Close()
        ' There are 207 columns in total. The last of them are the total, the version, the city
        ' code (the sixth argument) and YOBI_05, shown in KOUTEIKAKAKU_SISETSU.
        Assert.Equal(207, r.Table.Columns.Count)
        Assert.Equal("515000", r("SEIKYUGOUKEIGAKU_SISETU"))
        Assert.Equal("1", r("HAN_NO"))
        Assert.Equal("141305", r("CITY_CD"))
        Assert.Equal("5", r("KOUTEIKAKAKU_SISETSU"))

        Dim g As New P_SK002.SK002
        ' The kindergarten is run with facility type '02'.
        WithArgs({"P_SK002.exe", SHISETSU_YOUCHI, "202405", "02", "1", CONN, "141305"}, Sub() g.Show())
        Dim y As DataRow = g.SK002_DS.Tables(0).Rows(0)
        g.Close()
        ' The kindergarten takes its times from the KAISHOTIME_1 columns: MON_START '900' becomes
        ' "0900" and SUT_END '1200' becomes "1200". Its standard and short-time fields stay blank
        ' even though its KIHON row has values for them.
        Assert.Equal("0900", y("KAISHOTIME_WEEKDAY_START"))
        Assert.Equal("1200", y("KAISHOTIME_SUT_END"))
        Assert.Equal("", y("STDKAISHOTIME_WEEKDAY_START"))
        Assert.Equal("", y("SHORTKAISHOTIME_SUT_END"))
    End Sub

    ''' <summary>終了年月日の無い（空の）コードの請求行も明細に載る</summary>
    <Fact>
    Public Sub SK002_CodeWithoutEndDateKeepsItsLine()
        PutRows()
        ' T96 has a NULL end date. Its line T96001 must still appear as the third line, after
        ' T93001 and T94001.
        Exec("INSERT INTO ""FNコード"" (""コード種別ID"",""システムコード"",""コード名称"",""コード略語1"",""コード略語2"",""開始年月日"",""終了年月日"",""順序"") VALUES " &
             "('020417','T96','テスト加算','テ加算','テスト加算','20000101',NULL,1)",
             "INSERT INTO T_SEIKYUM_SS_CODE (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,SEIKYUCD,KINGAKU) VALUES ('" & SHISETSU_HOIKU & "','202405',1,'T96001',3000)")
        Dim f As New P_SK002.SK002
        WithArgs({"P_SK002.exe", SHISETSU_HOIKU, "202405", "01", "1", CONN, "141305"}, Sub() f.Show())
        Dim r As DataRow = f.SK002_DS.Tables(0).Rows(0)
        f.Close()
        Assert.Equal("T96001", r("J_SEIKYUCD_3"))
        Assert.Equal("テスト加算", r("J_CODE_V_NAME_3"))
        Assert.Equal("3000", r("J_KINGAKU_3"))
    End Sub

    '------------------------------------------------------------------------------------------
    ' P_SK001 請求明細書(児童)
    '------------------------------------------------------------------------------------------
    ''' <summary>2児童の請求と WK_PRINT を入れ、児童ごとの明細行を作らせる</summary>
    Private Shared Function RunSK001() As DataTable
        ' The table is returned as a copy so callers can read it after the form is closed.
        PutRows()
        ' Both children have NINTEI_KBN T95, which the report shows as テスト２号, the name of code
        ' T95.
        Exec("INSERT INTO T_SEIKYUM_J_M (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,RIREKI_NO,NINTEISHO_NO,SEIKYU_DATE,JIDOU_NAME,HOGOSYA_NAME,JIDOU_SEINEN_DATE,NYUSHO_DATE,NINTEI_KBN,FUTAN_GAKU," &
             "KOUTEIKAKAKU_JIDOU,KYUHUGAKU_JIDOU,ENCHOUGAKU_JIDOU,ITIJIGAKU_JIDOU,JYOSEIGAKU_JIDOU,SONOTAGAKU_JIDOU,SEIKYUGOUKEIGAKU_JIDOU) VALUES " &
             "('" & SHISETSU_HOIKU & "','202405',1,1,'T9J01','2024-06-10','山田　花子','山田　太郎','2021-06-15','2024-04-01','T95',12000,150000,138000,2000,0,5000,1000,146000)," &
             "('" & SHISETSU_HOIKU & "','202405',1,1,'T9J02','2024-06-10','阿部　一郎','阿部　次郎','2022-10-01','2024-04-01','T95',20000,250000,230000,0,0,8000,0,238000)",
             "INSERT INTO T_SEIKYUM_JS_CODE (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,RIREKI_NO,NINTEISHO_NO,KYUHUSHUBETU,SEIKYUCD,KINGAKU) VALUES " &
             "('" & SHISETSU_HOIKU & "','202405',1,1,'T9J01','01','T93011',140000),('" & SHISETSU_HOIKU & "','202405',1,1,'T9J01','08','T94011',5000)," &
             "('" & SHISETSU_HOIKU & "','202405',1,1,'T9J02','01','T93021',250000)",
             "INSERT INTO T_SEIKYUM_J_RIYOJ (SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO,RIREKI_NO,NINTEISHO_NO,AZUKARI_SBT," &
             "JISSEKI_YOUBI_1,JISSEKI_RIYOU_ST_TIME_1,JISSEKI_RIYOU_ED_TIME_1,JISSEKI_ASA_1,JISSEKI_AZUKARI_1,JISSEKI_YOUBI_2,JISSEKI_RIYOU_ST_TIME_2,JISSEKI_RIYOU_ED_TIME_2,JISSEKI_YUU_2,JISSEKI_AZUKARI_2,JISSEKI_AZUKARI_31) VALUES " &
             "('" & SHISETSU_HOIKU & "','202405',1,1,'T9J01','1','水','830','1730','1','2','木','0900','1800','1','3','1')",
             "DELETE FROM WK_PRINT",
             "INSERT INTO WK_PRINT (ITEM_01,ITEM_02,ITEM_03,ITEM_04) SELECT SEIKYUMEISAI_JIDOU_PK,NINTEISHO_NO,HAN_NO,RIREKI_NO FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = '" & SHISETSU_HOIKU & "' ORDER BY NINTEISHO_NO")
        Dim f As New P_SK001.SK001
        ' The arguments after the program name are, in order: target year-month, "2", facility,
        ' connection string and city code.
        WithArgs({"P_SK001.exe", "202405", "2", SHISETSU_HOIKU, CONN, "141305"}, Sub() f.Show())
        Dim dt As DataTable = f.SK001_DS.Tables(0).Copy()
        f.Close()
        Return dt
    End Function

    <Fact>
    Public Sub SK001_StartFillsOneRowPerChild()
        Dim dt As DataTable = RunSK001()
        ' The report has one row per WK_PRINT entry.
        Assert.Equal(2, dt.Rows.Count)
        Dim r As DataRow = dt.Select("NINTEISHO_NO = 'T9J01'")(0)
        Assert.Equal("山田　花子", r("JIDOU_NAME"))
        Assert.Equal("山田　太郎", r("JIDOU_HOGOSHANAME"))
        Assert.Equal("テスト保育園", r("SHISETSU_NAME"))
        Assert.Equal("テスト２号", r("NINTEI_KBN"))
        Assert.Equal("0700", r("KAISHOTIME_WEEKDAY_START"))
        '公定価格と助成は給付種別で分かれる
        Assert.Equal("T93011", r("K_SEIKYUCD_1"))
        Assert.Equal("140000", r("K_KINGAKU_1"))
        Assert.Equal("", r("K_SEIKYUCD_2"))
        Assert.Equal("T94011", r("J_SEIKYUCD_1"))
        Assert.Equal("5000", r("J_KINGAKU_1"))
        Assert.Equal("141305", r("CITY_CD"))
        Assert.Equal("T93021", dt.Select("NINTEISHO_NO = 'T9J02'")(0)("K_SEIKYUCD_1"))
    End Sub

    ''' <summary>日ごとの利用実績（時刻は4桁）と合計欄・件数欄</summary>
    <Fact>
    Public Sub SK001_DailyUsageAndTotals()
        Dim dt As DataTable = RunSK001()
        Dim r As DataRow = dt.Select("NINTEISHO_NO = 'T9J01'")(0)
        Assert.Equal("水", r("JI_YOUBI_1"))
        ' '830' is padded to "0830". The second day's '0900' was already four digits and stays
        ' unchanged.
        Assert.Equal("0830", r("JI_RIYOU_ST_TIME_1"))
        Assert.Equal("1800", r("JI_RIYOU_ED_TIME_2"))
        Assert.Equal("1", r("JI_ASA_1"))
        Assert.Equal("1", r("JI_YUU_2"))
        Assert.Equal("", r("JI_RIYOU_ST_TIME_3"))
        Assert.Equal("1", r("JI_AZUKARI_31"))
        Assert.Equal("6", r("TOTAL_AZUKARITAN"))
        Assert.Equal("150000", r("KOUTEIKAKAKU_JIDOU"))
        Assert.Equal("146000", r("SEIKYUGOUKEIGAKU_JIDOU"))
        ' TOTAL_NO and TOTAL_NUM_OF_REPORT equal the two children printed. NOW_NO is each child's
        ' position in the WK_PRINT order.
        Assert.Equal("2", r("TOTAL_NO"))
        Assert.Equal("1", r("NOW_NO"))
        Assert.Equal("2", dt.Select("NINTEISHO_NO = 'T9J02'")(0)("NOW_NO"))
        Assert.Equal("2", r("TOTAL_NUM_OF_REPORT"))
        '利用実績の無い児童は空白・合計0
        Assert.Equal("0", dt.Select("NINTEISHO_NO = 'T9J02'")(0)("TOTAL_AZUKARITAN"))
    End Sub

    '------------------------------------------------------------------------------------------
    ' P_SK003 在籍児童名簿
    '------------------------------------------------------------------------------------------
    <Fact>
    Public Sub SK003_StartListsEnrolledChildren()
        PutRows()
        ' The arguments after the program name are, in order: facility, its name, facility type
        ' name, reference date, class ("ALL" for every class), sort choice and connection string.
        Dim tables = RunMain({"P_SK003.exe", SHISETSU_HOIKU, "テスト保育園", "保育所", "2024/05/15", "ALL", "0", CONN},
                             AddressOf P_SK003.Module1.Main)
        '保育所は SK003_1 の1帳票。クラス順（１歳、２歳）に並び、6月入所の児童は5月の名簿に出ない
        Assert.Single(tables)
        Dim dt As DataTable = tables(0)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("阿部　一郎", dt.Rows(0)("JIDOU_NAME"))
        Assert.Equal("１歳", dt.Rows(0)("NENREI"))
        ' The birth date is written in the era-year form. A single-digit month or day is written
        ' as a full-width digit and a two-digit one as half-width: 2022-10-01 becomes R04.10.１ and
        ' 2021-06-15 becomes R03.６.15.
        Assert.Equal("R04.10.１", dt.Rows(0)("JIDOU_SEINEN_DATE"))
        ' The reference date 2024/05/15 is turned into the era heading 令和6年5月15日現在.
        Assert.Equal("令和6年5月15日現在", dt.Rows(0)("TAISHOU_YMD"))
        Assert.Equal("テスト保育園", dt.Rows(0)("SHISETSU_NAME"))
        Assert.Equal("山田　花子", dt.Rows(1)("JIDOU_NAME"))
        Assert.Equal("２歳", dt.Rows(1)("NENREI"))
        Assert.Equal("R03.６.15", dt.Rows(1)("JIDOU_SEINEN_DATE"))
    End Sub

    ''' <summary>クラス指定はそのクラスの児童だけ、並び順 "1" は生年月日順</summary>
    <Fact>
    Public Sub SK003_ClassAndSortChoice()
        PutRows()
        ' T9J03 is given an April entry date and a 2021-12-01 birth date so it joins 山田 in the ２歳
        ' class. This gives the two sort orders different results.
        Exec("UPDATE M_JIDOUJOHO SET NYUSHO_DATE = '2024-04-01', JIDOU_SEINEN_DATE = '2021-12-01', NINTEI_KBN = '2' WHERE NINTEISHO_NO = 'T9J03'")
        '２歳クラス（2021/04/02～2022/04/01 生まれ）だけ：カナ順は伊藤（イトウ）、山田（ヤマダ）
        Dim byKana = RunMain({"P_SK003.exe", SHISETSU_HOIKU, "テスト保育園", "保育所", "2024/05/15", "２", "0", CONN},
                             AddressOf P_SK003.Module1.Main)(0)
        ' Sort choice "0" orders by kana reading, so イトウ comes before ヤマダ.
        Assert.Equal({"伊藤　三郎", "山田　花子"}, byKana.AsEnumerable().Select(Function(r) r("JIDOU_NAME").ToString()).ToArray())
        '生年月日順は山田（2021/06/15）、伊藤（2021/12/01）
        Dim byBirth = RunMain({"P_SK003.exe", SHISETSU_HOIKU, "テスト保育園", "保育所", "2024/05/15", "２", "1", CONN},
                              AddressOf P_SK003.Module1.Main)(0)
        Assert.Equal({"山田　花子", "伊藤　三郎"}, byBirth.AsEnumerable().Select(Function(r) r("JIDOU_NAME").ToString()).ToArray())
    End Sub

    '------------------------------------------------------------------------------------------
    ' P_SK005 月別請求実績表
    '------------------------------------------------------------------------------------------
    <Fact>
    Public Sub SK005_StartShowsMonthlyRows()
        ' SK005 reads the prepared table RPT_GETSUJJI_SEIKYU_JISSEKI, so this test fills that
        ' table directly and needs no PutRows. The two ROW_FLG '1' rows are the months, and the
        ' ROW_FLG '2' row with NULL dates is the total line.
        Exec("DELETE FROM RPT_GETSUJJI_SEIKYU_JISSEKI",
             "INSERT INTO RPT_GETSUJJI_SEIKYU_JISSEKI (SHISETSU_NO,ROW_FLG,SHIKYUTAISYO_DATE,SEIKYU_DATE,DATATYPE,V_NENDO,V_SHISETSU_NAME,V_SHIKYUTAISYO_DATE,V_SEIKYU_DATE,V_DATATYPE,V_CNT,V_TTL,V_COL_B,V_COL_A,V_COL_C,V_COL_E,V_COL_G,V_COL_SUBTTL) VALUES " &
             "('" & SHISETSU_HOIKU & "','1','202404','2024/05/10','0','令和6年度','テスト保育園','2024/04/01','2024/05/10','通常','2','515000','500000','30000','470000','12000','5000','482000')," &
             "('" & SHISETSU_HOIKU & "','1','202405','2024/06/10','0','令和6年度','テスト保育園','2024/05/01','2024/06/10','通常','2','520000','505000','30000','475000','12000','5000','487000')," &
             "('" & SHISETSU_HOIKU & "','2',NULL,NULL,'0','令和6年度','テスト保育園',NULL,NULL,'合計','','1035000','1005000','60000','945000','24000','10000','969000')")
        ' The arguments are facility type '01', "2" and the connection string. Only one report
        ' form is expected.
        Dim dt As DataTable = RunMain({"P_SK005.exe", "01", "2", CONN}, AddressOf P_SK005.Module1.Main)(0)
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("保育所", dt.Rows(0)("SHISETSU_SBT"))
        Assert.Equal("テスト保育園", dt.Rows(0)("SHISETSU_NAME"))
        ' 202404 is shown as 2024年４月, with the single-digit month written full-width. The billing
        ' date 2024/06/10 is shown as 2024年６月10日.
        Assert.Equal("2024年４月", dt.Rows(0)("TAISYOU_YM"))
        Assert.Equal("2024年６月10日", dt.Rows(1)("SEIKYU_DATE"))
        Assert.Equal("合計", dt.Rows(2)("KBN"))
    End Sub

End Class
