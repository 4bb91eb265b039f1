Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' 児童の請求明細（Frm_Seikyu_Jidou）と施設の請求明細（Frm_Seikyu_Shisetsu）のテスト。
''' 画面を開いてボタンを押し、画面の値とDBの結果を確認する。
''' 共有DB（localhost:5434）のテスト用施設 SHISETSU のデータだけを作成・削除する。
''' </summary>
<Collection("請求ソフト")>
Public Class SeikyuJidouTests
    Inherits SeikyuTestBase

    Private Const SHISETSU As String = "9999900091"   'テスト用施設番号
    Private Const JIDOU As String = "0000000099091"   'テスト用認定証番号
    Private Const YM As String = "202404"

    Public Sub New()
        MyBase.New(SHISETSU, JIDOU, YM)
        ' The Japanese culture keeps date and amount parsing and formatting, such as "2024年4月" and
        ' "100,000", the same whatever machine the tests run on.
        Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ja-JP")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo("ja-JP")
        strUser_Id = "T091" : strUser_Name = "テスト" : strUser_Pw = "pw091"
        ' Only the test facility's rows are deleted from every table this class writes. Each test
        ' therefore starts empty without touching other facilities in the shared database.
        For Each strTable As String In {"T_SEIKYUM_J_M", "T_SEIKYUM_JS_CODE", "T_SEIKYUM_J_RIYOJ", "T_SEIKYUM_S_M", "T_SEIKYUM_SS_CODE", "T_SEIKYUM_KIHON", "M_JIDOUJOHO", "M_CALENDAR", "M_SHISETSUJOHO", "M_SHISETSUJOHO_DJ", "T_PRE_ENCHOUTIME"}
            Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @S")
        Next
        ' The facility master row gets primary key 999091 and the fixed times built by
        ' ShisetsuInsert.
        Sql(ShisetsuInsert("999091"))
        Sql("INSERT INTO M_SHISETSUJOHO_DJ (SHISETSU_NO, SHISETSU_TEKIYOU_START, UKEIRE_SHUNIN_HOIKUSHI_KSN) VALUES (@S, '202204', '0')")
        ' The shared facility connection is opened on the test database before ShisetsuInf loads
        ' the facility using a literal WHERE clause.
        ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
        ncnShisetsuConn.Open()
        ShisetsuInf("WHERE SHISETSU_NO = '" & SHISETSU & "'")
        ' The screen stack holds two entries: the menu and 請求情報修正. NewJidou pushes a third, and
        ' the tests expect the count to be back at 2 once the detail screen returns.
        intFormCnt = 2
        aryFormNm(1) = MENU_NM
        aryFormNm(2) = "請求情報修正"
        intValivatingFlg = 0
        tmrAuto.Start()
    End Sub

    ''' <summary>テスト用施設 @S の登録SQL（開所・標準・短時間の時刻は平日・土・日とも 07:00～19:00 / 07:00～18:00 / 08:30～16:30）</summary>
    Friend Shared Function ShisetsuInsert(ByVal strPk As String) As String
        ' Each value is already an SQL literal: text is quoted, numbers are bare, and "@S" stays a
        ' parameter name. Dictionary Keys and Values enumerate in the same order, so every column
        ' lines up with its value.
        Dim dicShisetsu As New Dictionary(Of String, String) From {
            {"SISETSUKANRI_MASTER_PK", strPk}, {"SHISETSU_NO", "@S"}, {"SHISETSU_NAME", "'テスト保育園'"}, {"SHISETSU_SBT", "'01'"},
            {"SHISETSU_TYPE", "'01'"}, {"SHISETSU_TEKIYOU_START", "'202204'"}, {"CHIIKI_KBN", "'01'"}, {"KOURITSU_KBN", "'1'"},
            {"BUNEN_KBN", "'0'"}, {"BUNEN_UMU", "'0'"}, {"AZUKARI_KBN", "'0'"}, {"KAISHOYOUBI_23_SUT", "'0'"}, {"EIYOUKANRI_KSN", "'0'"},
            {"SHUNINHOIKUSHISENNIN_KSN", "'0'"}}
        ' All three groups get a capacity of 20 in HON and 0 in BUN.
        For Each strGou As String In {"1", "2", "3"}
            dicShisetsu.Add("RIYOTEIINN_" & strGou & "_SHOUKEI_HON", "20")
            dicShisetsu.Add("RIYOTEIINN_" & strGou & "_SHOUKEI_BUN", "0")
        Next
        ' The KAISHOTIME_1 columns cover all seven days, Saturday (SUT) and Sunday included, at
        ' 07:00–19:00.
        For Each strDay As String In {"MON", "TUE", "WED", "THU", "FRI", "SUT", "SUN"}
            dicShisetsu.Add("KAISHOTIME_1_" & strDay & "_START", "'07:00'")
            dicShisetsu.Add("KAISHOTIME_1_" & strDay & "_END", "'19:00'")
        Next
        ' The KAISHOTIME_23, STDTIME_23 and SHORTTIME_23 columns exist only for WEEKDAY, SUT and
        ' SUN. One test later sets the Saturday short-time pair to NULL.
        For Each strDay As String In {"WEEKDAY", "SUT", "SUN"}
            dicShisetsu.Add("KAISHOTIME_23_" & strDay & "_START_HON", "'07:00'")
            dicShisetsu.Add("KAISHOTIME_23_" & strDay & "_END_HON", "'19:00'")
            dicShisetsu.Add("STDTIME_23_" & strDay & "_START_HON", "'07:00'")
            dicShisetsu.Add("STDTIME_23_" & strDay & "_END_HON", "'18:00'")
            dicShisetsu.Add("SHORTTIME_23_" & strDay & "_START_HON", "'08:30'")
            dicShisetsu.Add("SHORTTIME_23_" & strDay & "_END_HON", "'16:30'")
        Next
        ' The result has the form INSERT INTO M_SHISETSUJOHO
        ' (SISETSUKANRI_MASTER_PK,SHISETSU_NO,…) VALUES (999091,@S,'テスト保育園',…).
        Return "INSERT INTO M_SHISETSUJOHO (" & String.Join(",", dicShisetsu.Keys) & ") VALUES (" & String.Join(",", dicShisetsu.Values) & ")"
    End Function

    ''' <summary>
    ''' strWhere must begin with " AND". For example, Count("T_SEIKYUM_KIHON", " AND HAN_NO = 0")
    ''' counts this facility's version-0 rows for 202404.
    ''' </summary>
    Private Function Count(ByVal strTable As String, Optional ByVal strWhere As String = "") As Integer
        Return CInt(Sql("SELECT COUNT(*) FROM " & strTable & " WHERE SHISETSU_NO = @S AND SHIKYUTAISYO_DATE = @YM" & strWhere))
    End Function

    ''' <summary>児童と、登録済みの版0の請求明細（公定価格・市助成・その他の各1コード）を作成する</summary>
    Private Sub SeedJidou()
        Sql("INSERT INTO M_JIDOUJOHO (SISETSUJIDOU_MASTER_PK, SHISETSU_NO, NINTEISHO_NO, JIDOU_TEKIYOU_START, JIDOU_TEKIYOU_END, JIDOU_NAME, JIDOU_KANA_NAME, NINTEI_KBN, JIDOU_SEINEN_DATE, NYUSHO_DATE, SHIGAIJIDOU_FLG, SHOGAIJI_KBN, SHOGAIJIHOIKU_KBN, HOIKUHITSUYORYO_KBN, RIYOUSHAFUTANGAKU, SHIKIJUN_HOIKURYO) " &
            "VALUES (999091, @S, @J, '202304', NULL, 'テスト　花子', 'ﾃｽﾄ ﾊﾅｺ', '2', '2020-05-01', '2023-04-01', '0', '0', '0', '01', 20000, 20000)")
        ' The amounts agree with each other. KYUHUGAKU is 80000, which is KOUTEIKAKAKU 100000 less
        ' FUTANGAKU_SHI 20000. The total of 84000 is 80000 plus JYOSEIGAKU 4000. CLASS_KBN '03' is
        ' the grade that the 2025 test relies on.
        Sql("INSERT INTO T_SEIKYUM_J_M (SEIKYUMEISAI_JIDOU_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, SEIKYU_SBT, JIDOU_NAME, JIDOU_SEINEN_DATE, NYUSHO_DATE, NINTEI_KBN, FUTAN_KBN, FUTAN_KBN_KUNI, HOSOKUKYUHU, HOIKUHITSUYORYO_KBN, CLASS_KBN, " &
            "M_FUTANGAKU_SHI, FUTAN_GAKU, FUTANGAKU_SHI, S_FUTAN_GAKU, KOUTEIKAKAKU_JIDOU, KYUHUGAKU_JIDOU, JYOSEIGAKU_JIDOU, SONOTAGAKU_JIDOU, SEIKYUGOUKEIGAKU_JIDOU, YOBI_02) " &
            "VALUES (NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq'), @S, @YM, 0, @J, 1, '01', 'テスト　花子', '2020-05-01', '2023-04-01', '2', '01', '01', '0', '00', '03', " &
            "20000, 20000, 20000, 0, 100000, 80000, 4000, 1000, 84000, '0')")
        ' There is one code with payment kind '01', shown in the 公定価格 grid. There are two codes
        ' with kind '08': 8300100 goes to the 助成 grid and 9160100 to the その他 grid. Together they
        ' give 3000 + 1000 = 4000, the seeded JYOSEIGAKU_JIDOU.
        SeedCode("0010100", "01", 100000)
        SeedCode("8300100", "08", 3000)
        SeedCode("9160100", "08", 1000)
    End Sub

    Private Sub SeedCode(ByVal strSeikyuCd As String, ByVal strKyuhuSbt As String, ByVal intKingaku As Integer)
        ' @P0, @P1 and @P2 take the extra arguments in order. KINGAKU is also written as SAGAKU,
        ' with SHIKYUJISSEKI set to 0.
        Sql("INSERT INTO T_SEIKYUM_JS_CODE (SEIKYUMEISAI_JIDOUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, KYUHUSHUBETU, SEIKYUCD, KINGAKU, SHIKYUJISSEKI, SAGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq'), @S, @YM, 0, @J, 1, @P0, @P1, @P2, 0, @P2)", strKyuhuSbt, strSeikyuCd, intKingaku)
    End Sub

    ''' <summary>児童の請求明細画面を、請求情報画面から開くのと同じ引渡しで作る</summary>
    Private Function NewJidou(ByVal strTag As String) As Frm_Seikyu_Jidou
        ' Four year-month boxes, 当初/01, version 0 and zero flags are set before Show, because the
        ' form reads them when it opens. The Tag ("参照" or "修正") is the screen name that decides
        ' the mode.
        Dim frm As New Frm_Seikyu_Jidou
        With frm
            .txtTaishouYM1.Text = "2024年4月"
            .txtTaishouYM2.Text = "2024年4月"
            .txtTaishouYM3.Text = "2024年4月"
            .txtTaishouYM4.Text = "2024年4月"
            .lblSeikyuSbt.Text = "当初"
            .lblSeikyuSbt.Tag = "01"
            .lblHan.Text = "0"
            .lblHan.Tag = "0"
            .lblMax_Han.Text = "0"
            .lblErr.Text = "0"
            .lblKago.Text = "0"
            .lblKakuteiFlg.Text = "0"
            .lblSaishinsei.Text = "0"
            .txtJidouCd_Inf.Text = JIDOU
            .Tag = strTag
        End With
        ' The screen name is pushed onto the stack the same way the calling screen would. The
        ' form's back and register paths can then pop the stack back to 2.
        intFormCnt += 1
        aryFormNm(intFormCnt) = strTag
        Return frm
    End Function

    ''' <summary>セルにグリッドの編集で入力し、先頭列へ移って確定する</summary>
    Private Shared Sub TypeCell(ByVal dgv As DataGridView, ByVal intCol As Integer, ByVal intRow As Integer, ByVal strText As String)
        ' The edit is begun on the target cell. The assertion confirms the cell accepts editing.
        ' Moving the current cell to (0,0) then commits the text the same way a user leaving the
        ' cell would, which fires the grid's end-edit handling. For that reason the target cell
        ' must not be (0,0).
        dgv.CurrentCell = dgv(intCol, intRow)
        Assert.True(dgv.BeginEdit(True))
        dgv.EditingControl.Text = strText
        dgv.CurrentCell = dgv(0, 0)
    End Sub

    Private Shared Sub RaiseControlEvent(ByVal ctl As Control, ByVal strMethod As String)
        ' The protected Control.OnXxx method named by strMethod, for example "OnValidated", is
        ' called by reflection. This raises the event on ctl as if the control had raised it
        ' itself.
        GetType(Control).GetMethod(strMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {EventArgs.Empty})
    End Sub

    '==================== 児童の請求明細（Frm_Seikyu_Jidou） ====================

    <Fact>
    Public Sub 参照で登録済みの明細と合計が表示される()
        SeedJidou()
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.Show()
        ' A 参照 tag leaves registration disabled.
        Assert.False(frm.btnExec.Enabled)
        Assert.Equal("テスト　花子", frm.txtJidouShimei_Inf.Text)
        Assert.Equal("0010100", frm.dgvKouteiKakaku(0, 0).Value)
        Assert.Equal("100,000", frm.dgvKouteiKakaku(2, 0).Value)
        Assert.Equal("8300100", frm.dgvJosei(0, 0).Value)
        Assert.Equal("9160100", frm.dgvSonota(0, 0).Value)
        '給付額 = 公定価格 − 市基準保育料、請求額 = 給付額 + 市助成（助成 + その他）
        Assert.Equal("80,000", frm.txtKyuhuGaku.Text)
        Assert.Equal("4,000", frm.txtJoseiSouGaku2.Text)
        Assert.Equal("84,000", frm.txtSeikyuGaku.Text)
        ' There is one usage row per day of April 2024, which has 30 days.
        Assert.Equal(30, frm.dgvRiyouZisseki.RowCount)
    End Sub

    <Fact>
    Public Sub 市基準保育料を変えると給付額と請求額が再計算される()
        SeedJidou()
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.Show()
        frm.txtHutanGaku_Shi.Text = "25000"
        ' Validated is raised directly because no focus change happens in the test. With the 市
        ' amount at 25,000, 給付額 becomes 100,000 − 25,000 = 75,000 and 請求額 becomes 75,000 + 4,000 =
        ' 79,000. The 5,000 equals 25,000 less the seeded 20,000.
        RaiseControlEvent(frm.txtHutanGaku_Shi, "OnValidated")
        Assert.Equal("25,000", frm.txtHutanGaku_Shi.Text)
        Assert.Equal("5,000", frm.txtShisetsuHutanGaku.Text)
        Assert.Equal("75,000", frm.txtKyuhuGaku.Text)
        Assert.Equal("79,000", frm.txtSeikyuGaku.Text)
    End Sub

    <Fact>
    Public Sub 利用実績一括で選んだ曜日だけに時刻が入る()
        SeedJidou()
        '利用実績のタブは追加請求にだけある
        Sql("UPDATE T_SEIKYUM_J_M SET SEIKYU_SBT = '02' WHERE SHISETSU_NO = @S")
        Dim frm = NewJidou("請求（児童明細）情報修正")
        ' The label is set to match the SEIKYU_SBT '02' row updated above.
        frm.lblSeikyuSbt.Text = "追加"
        frm.lblSeikyuSbt.Tag = "02"
        frm.Show()
        frm.tabJidou.SelectedTab = frm.tapRiyouZisseki
        ' This handler runs when Frm_Dialog_Encho_Input is shown. It ticks Monday and Wednesday,
        ' enters the weekday times and presses execute.
        dicDialog(GetType(Frm_Dialog_Encho_Input)) = Sub(dlg)
                                                        Dim encho = DirectCast(dlg, Frm_Dialog_Encho_Input)
                                                        encho.chkRiyou_Mon.Checked = True
                                                        encho.chkRiyou_Wed.Checked = True
                                                        encho.txtRiyouTime_Day_S.Text = "07:30"
                                                        encho.txtRiyouTime_Day_E.Text = "18:30"
                                                        encho.btnExec.PerformClick()
                                                    End Sub
        frm.btnIkkatu.PerformClick()
        ' The chosen NINTEI_KBN matches the child's '2'.
        Assert.True(frm.enchoTimeInfo.selectFlg)
        Assert.Equal("2", frm.enchoTimeInfo.sNinteiKbn)
        '2024/4/1 は月曜、4/3 は水曜、4/2 は火曜
        Assert.Equal("07:30", frm.dgvRiyouZisseki(6, 0).Value)
        Assert.Equal("18:30", frm.dgvRiyouZisseki(7, 2).Value)
        Assert.Equal("", frm.dgvRiyouZisseki(6, 1).Value)
        '総時間は 7:30～18:30 の 11 時間
        Assert.Equal("11.0", frm.dgvRiyouZisseki(14, 0).Value)
        Assert.Equal("", frm.dgvRiyouZisseki(14, 1).Value)
        '入力した終了時刻は整えられて総時間が変わり、その他の算定額は差額と総額に入る
        TypeCell(frm.dgvRiyouZisseki, 7, 0, "1730")
        Assert.Equal("17:30", frm.dgvRiyouZisseki(7, 0).Value)
        Assert.Equal("10.0", frm.dgvRiyouZisseki(14, 0).Value)
        ' With SHIKYUJISSEKI at 0, the difference column 5 equals the 3,000 entered. The only その他
        ' row then makes the total 3,000.
        TypeCell(frm.dgvSonota, 3, 0, "3000")
        Assert.Equal("3,000", frm.dgvSonota(5, 0).Value)
        Assert.Equal("3,000", frm.txtSonotaSouGaku1.Text)
    End Sub

    <Fact>
    Public Sub 短時間の時刻がない曜日に利用時刻を入れても落ちない()
        SeedJidou()
        Sql("UPDATE T_SEIKYUM_J_M SET SEIKYU_SBT = '02' WHERE SHISETSU_NO = @S")
        '土曜の短時間（児童の保育必要量の時間帯）が未設定の施設
        Sql("UPDATE M_SHISETSUJOHO SET SHORTTIME_23_SUT_START_HON = NULL, SHORTTIME_23_SUT_END_HON = NULL WHERE SHISETSU_NO = @S")
        Dim frm = NewJidou("請求（児童明細）情報修正")
        frm.lblSeikyuSbt.Text = "追加"
        frm.lblSeikyuSbt.Tag = "02"
        frm.Show()
        frm.tabJidou.SelectedTab = frm.tapRiyouZisseki
        '2024/4/6 は土曜
        TypeCell(frm.dgvRiyouZisseki, 6, 5, "0800")
        TypeCell(frm.dgvRiyouZisseki, 7, 5, "1700")
        Assert.Equal("08:00", frm.dgvRiyouZisseki(6, 5).Value)
        Assert.Equal("17:00", frm.dgvRiyouZisseki(7, 5).Value)
    End Sub

    <Fact>
    Public Sub 利用実績一括で時刻が不正なら閉じずに残る()
        ' The dialog is built on its own, without a parent screen. From 18:00 to 08:00 is a
        ' reversed range and must give an error while the dialog stays open.
        Dim dlg As New Frm_Dialog_Encho_Input
        dicDialog(GetType(Frm_Dialog_Encho_Input)) = Sub(f)
                                                        dlg.chkRiyou_Sat.Checked = True
                                                        dlg.txtRiyouTime_Sat_S.Text = "18:00"
                                                        dlg.txtRiyouTime_Sat_E.Text = "08:00"
                                                        dlg.btnExec.PerformClick()
                                                        '開いたままなら終了時刻だけを直して決定する
                                                        dicDialog(GetType(Frm_Dialog_Encho_Input)) = Sub(f2)
                                                                                                        dlg.txtRiyouTime_Sat_E.Text = "19:00"
                                                                                                        dlg.btnExec.PerformClick()
                                                                                                    End Sub
                                                    End Sub
        ' OK is returned only after the corrected second confirm. The start time entered first is
        ' kept.
        Assert.Equal(DialogResult.OK, dlg.ShowDialog())
        Assert.Contains("エラー", lstCaption)
        Assert.Equal("18:00", dlg.txtRiyouTime_Sat_S.Text)
    End Sub

    <Fact>
    Public Sub 補正で848の行が追加され再度押すと削除される()
        SeedJidou()
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.Show()
        '修正中と同じ状態（登録・補正ボタンが押せる）にする
        frm.btnExec.Enabled = True
        frm.btnHosei_Koutei.Enabled = True
        Dim intRows As Integer = frm.dgvKouteiKakaku.RowCount
        ' The button toggles: the first press adds a row whose code starts with 848, and the
        ' second press removes it.
        frm.btnHosei_Koutei.PerformClick()
        Assert.Equal(intRows + 1, frm.dgvKouteiKakaku.RowCount)
        Assert.StartsWith("848", CStr(frm.dgvKouteiKakaku(0, intRows).Value))
        frm.btnHosei_Koutei.PerformClick()
        Assert.Equal(intRows, frm.dgvKouteiKakaku.RowCount)
        '再度追加した行の算定額だけがグリッドで入力でき、合計に入って登録される
        frm.btnHosei_Koutei.PerformClick()
        frm.dgvKouteiKakaku.CurrentCell = frm.dgvKouteiKakaku(2, 0)
        ' The seeded row's amount cell must refuse editing. Only the added correction row is
        ' editable.
        Assert.False(frm.dgvKouteiKakaku.BeginEdit(True))
        TypeCell(frm.dgvKouteiKakaku, 2, intRows, "-3000")
        ' 100,000 + (−3,000) = 97,000.
        Assert.Equal("97,000", frm.txtKouteiKakakuSouGaku1.Text)
        ' pAutoMode is set before the click handler is called directly, as in every registration
        ' test here.
        frm.pAutoMode = 1
        frm.btnBaseExec_Click(Nothing, Nothing)
        Assert.Equal(-3000, CInt(Sql("SELECT KINGAKU FROM T_SEIKYUM_JS_CODE WHERE SHISETSU_NO = @S AND SEIKYUCD LIKE '848%'")))
    End Sub

    <Fact>
    Public Sub 登録で基本_児童_コード_利用実績が書き込まれ請求情報へ戻る()
        SeedJidou()
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.Show()
        frm.pAutoMode = 1
        frm.btnBaseExec_Click(Nothing, Nothing)
        ' Registration writes one KIHON row, one J_M row, all three codes and one usage row. It
        ' then pops the screen stack back to 2.
        Assert.Equal(1, Count("T_SEIKYUM_KIHON", " AND HAN_NO = 0"))
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND NINTEISHO_NO = '" & JIDOU & "' AND HAN_NO = 0"))
        Assert.Equal(3, Count("T_SEIKYUM_JS_CODE", " AND NINTEISHO_NO = '" & JIDOU & "'"))
        Assert.Equal(84000, CInt(Sql("SELECT SEIKYUGOUKEIGAKU_JIDOU FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @J")))
        Assert.Equal(1, Count("T_SEIKYUM_J_RIYOJ", " AND NINTEISHO_NO = '" & JIDOU & "'"))
        Assert.Equal(2, intFormCnt)
    End Sub

    <Fact>
    Public Sub 児童の請求明細の作成に失敗すると登録を取り消す()
        SeedJidou()
        '基準額(年齢)が空だと児童の請求明細の登録文を作る途中で失敗する
        Sql("UPDATE T_SEIKYUM_J_M SET CLASS_KBN = NULL WHERE SHISETSU_NO = @S")
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.Show()
        frm.pAutoMode = 1
        frm.btnBaseExec_Click(Nothing, Nothing)
        ' Exactly one message is shown, with the caption エラー.
        Assert.Equal("エラー", String.Join("/", lstCaption))
        '削除した児童の請求明細も、請求基本・利用実績の書込みも取り消される
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND NINTEISHO_NO = '" & JIDOU & "' AND HAN_NO = 0"))
        Assert.Equal(0, Count("T_SEIKYUM_KIHON"))
        Assert.Equal(0, Count("T_SEIKYUM_J_RIYOJ"))
    End Sub

    <Fact>
    Public Sub 令和7年4月からの登録で年齢区分が学年から決まる()
        SeedJidou()
        ' The bill rows are moved to 202504 so that both the saved rows and the form's year-month
        ' boxes point to 2025年4月.
        For Each strTable As String In {"T_SEIKYUM_J_M", "T_SEIKYUM_JS_CODE"}
            Sql("UPDATE " & strTable & " SET SHIKYUTAISYO_DATE = '202504' WHERE SHISETSU_NO = @S")
        Next
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.txtTaishouYM1.Text = "2025年4月"
        frm.txtTaishouYM2.Text = "2025年4月"
        frm.txtTaishouYM3.Text = "2025年4月"
        frm.txtTaishouYM4.Text = "2025年4月"
        frm.Show()
        frm.pAutoMode = 1
        frm.btnBaseExec_Click(Nothing, Nothing)
        '学年 03（3歳児）の年齢区分は 02
        Assert.Equal("02", Sql("SELECT NENREI_KBN FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND SHIKYUTAISYO_DATE = '202504' AND NINTEISHO_NO = @J"))
    End Sub

    <Fact>
    Public Sub 過去版を登録すると新しい版が無効になる()
        SeedJidou()
        ' A later version-2 追加 row is added, and the seeded version-0 rows are renumbered to 1.
        ' Version 1 is the one registered below.
        Sql("INSERT INTO T_SEIKYUM_J_M (SEIKYUMEISAI_JIDOU_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, SEIKYU_SBT) VALUES (NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq'), @S, @YM, 2, @J, 1, '02')")
        Sql("UPDATE T_SEIKYUM_J_M SET HAN_NO = 1 WHERE SHISETSU_NO = @S AND HAN_NO = 0")
        Sql("UPDATE T_SEIKYUM_JS_CODE SET HAN_NO = 1 WHERE SHISETSU_NO = @S")
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.lblHan.Text = "1"
        frm.Show()
        frm.pAutoMode = 1
        frm.btnBaseExec_Click(Nothing, Nothing)
        ' Trim allows for a padded character column.
        Assert.Equal("1", CStr(Sql("SELECT DISABLED_FLG FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND HAN_NO = 2")).Trim)
    End Sub

    <Fact>
    Public Sub 戻るで請求情報画面に戻る()
        SeedJidou()
        Dim frm = NewJidou("請求（児童明細）情報参照")
        frm.Show()
        frm.btnBack.PerformClick()
        ' Last is used to take the most recently opened Frm_Seikyu_Main.
        Dim main = Application.OpenForms.OfType(Of Frm_Seikyu_Main).Last
        Assert.Equal("2024年4月", main.txtTaishouYM.Text)
        ' The detail form is disposed and its stack entry popped.
        Assert.True(frm.IsDisposed)
        Assert.Equal(2, intFormCnt)
    End Sub

    '==================== 施設の請求明細（Frm_Seikyu_Shisetsu） ====================

    Private Function NewShisetsu(ByVal strTag As String, ByVal strYM As String) As Frm_Seikyu_Shisetsu
        ' The year-month is a parameter because the 物価高騰 tests need 2022年10月.
        Dim frm As New Frm_Seikyu_Shisetsu
        With frm
            .txtTaishouYM1.Text = strYM
            .txtTaishouYM2.Text = strYM
            .txtTaishouYM3.Text = strYM
            .lblSeikyuSbt.Text = "当初"
            .lblSeikyuSbt.Tag = "01"
            .lblHan.Text = "0"
            .lblHan.Tag = "0"
            .lblKakuteiFlg.Text = "0"
            .lblSaishinsei.Text = "0"
        End With
        intFormCnt += 1
        aryFormNm(intFormCnt) = strTag
        Return frm
    End Function

    Private Sub SeedShisetsu()
        ' JYOSEIGAKU is 6000 and SONOTAGAKU is 1000, so the total is 7000. The code rows below
        ' match: 6000 × 1 for 8700100 and a fixed 1000 for 9170100.
        Sql("INSERT INTO T_SEIKYUM_S_M (SEIKYUMEISAI_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, SEIKYU_SBT, JYOSEIGAKU_SISETSU, SONOTAGAKU_SISETSU, SEIKYUGOUKEIGAKU_SISETU) " &
            "VALUES (NEXTVAL('t_seikyum_s_m_seikyumeisai_pk_seq'), @S, @YM, 0, 1, '01', 6000, 1000, 7000)")
        Sql("INSERT INTO T_SEIKYUM_SS_CODE (SEIKYUMEISAI_SISETUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, KYUHUSYUBETU, SEIKYUCD, TANKA, SURYOU, KINGAKU, SHIKYUJISSEKI, SAGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq'), @S, @YM, 0, 1, '08', '8700100', 6000, 1, 6000, 0, 6000)")
        Sql("INSERT INTO T_SEIKYUM_SS_CODE (SEIKYUMEISAI_SISETUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, KYUHUSYUBETU, SEIKYUCD, TANKA, SURYOU, KINGAKU, SHIKYUJISSEKI, SAGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq'), @S, @YM, 0, 1, '08', '9170100', 0, 0, 1000, 0, 1000)")
    End Sub

    <Fact>
    Public Sub 施設参照で登録済みの助成とその他が表示される()
        SeedShisetsu()
        Dim frm = NewShisetsu("請求（施設明細）情報参照", "2024年4月")
        frm.Show()
        Assert.False(frm.btnExec.Enabled)
        Assert.Equal("8700100", frm.dgvJosei(0, 0).Value)
        Assert.Equal("9170100", frm.dgvSonota(0, 0).Value)
        Assert.Equal("7,000", frm.txtSeikyuGaku.Text)
    End Sub

    <Fact>
    Public Sub 施設登録で基本_施設_コードが書き込まれる()
        SeedShisetsu()
        Dim frm = NewShisetsu("請求（施設明細）情報参照", "2024年4月")
        frm.Show()
        frm.pAutoMode = 1
        '修正中と同じ状態で補正の行を足し、その算定額をグリッドで入力する
        frm.btnExec.Enabled = True
        frm.btnHosei_Josei.Enabled = True
        ' The correction row is added at index 1, and its code starts with 899. Typing 2000 in
        ' column 4 raises the total from 7,000 to 9,000.
        frm.btnHosei_Josei.PerformClick()
        TypeCell(frm.dgvJosei, 4, 1, "2000")
        Assert.Equal("9,000", frm.txtSeikyuGaku.Text)
        '延長利用時間が上限（夕1時間）を超える児童があると、ログをメモ帳で見せて登録しない
        Sql("INSERT INTO T_PRE_ENCHOUTIME (SHISETSU_NO, NINTEISHO_NO, TAISYO_DATE, ENCHOURIYOU_TIME_YU) VALUES (@S, @J, @YM, 2)")
        ' The first attempt must write nothing. The second attempt, after the over-limit row is
        ' deleted, writes KIHON, S_M and three codes (the two seeded ones plus 899).
        frm.btnBaseExec_Click(Nothing, Nothing)
        Assert.Equal(0, Count("T_SEIKYUM_KIHON"))
        Sql("DELETE FROM T_PRE_ENCHOUTIME WHERE SHISETSU_NO = @S")
        frm.btnBaseExec_Click(Nothing, Nothing)
        Assert.Equal(1, Count("T_SEIKYUM_KIHON", " AND HAN_NO = 0"))
        Assert.Equal(1, Count("T_SEIKYUM_S_M", " AND HAN_NO = 0"))
        Assert.Equal(3, Count("T_SEIKYUM_SS_CODE", " AND HAN_NO = 0"))
        Assert.Equal(2000, CInt(Sql("SELECT KINGAKU FROM T_SEIKYUM_SS_CODE WHERE SHISETSU_NO = @S AND SEIKYUCD LIKE '899%'")))
    End Sub

    <Fact>
    Public Sub 施設の単価の入力で小数の数量が掛けられる()
        SeedShisetsu()
        ' This row sorts after 8700100 and lands at index 1: unit price 1000 × quantity 0.5 = 500.
        Sql("INSERT INTO T_SEIKYUM_SS_CODE (SEIKYUMEISAI_SISETUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, KYUHUSYUBETU, SEIKYUCD, TANKA, SURYOU, KINGAKU, SHIKYUJISSEKI, SAGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_ss_code_seikyumeisai_sisetucd_pk_seq'), @S, @YM, 0, 1, '08', '8710100', 1000, 0.5, 500, 0, 500)")
        Dim frm = NewShisetsu("請求（施設明細）情報参照", "2024年4月")
        frm.Show()
        Assert.Equal("8710100", frm.dgvJosei(0, 1).Value)
        '修正中と同じく単価のセルを入力できるようにし、単価を変える
        frm.dgvJosei(2, 1).ReadOnly = False
        TypeCell(frm.dgvJosei, 2, 1, "2000")
        ' The new unit price of 2,000 × 0.5 gives 1,000.
        Assert.Equal("1,000", frm.dgvJosei(4, 1).Value)
    End Sub

    ''' <summary>物価高騰の調整額を入力する</summary>
    Private Sub AnswerChoseigaku(ByVal lngKyushoku1 As Long, ByVal lngKyushoku23 As Long, ByVal lngKonetsu As Long)
        ' This handler fills 給食費 (1号 and 2・3号) and 光熱費, then confirms the dialog.
        dicDialog(GetType(Frm_Dialog_Choseigaku_Shi_Input)) = Sub(dlg)
                                                                 Dim chosei = DirectCast(dlg, Frm_Dialog_Choseigaku_Shi_Input)
                                                                 chosei.txtKyushokuhi1.Text = lngKyushoku1
                                                                 chosei.txtKyushokuhi23.Text = lngKyushoku23
                                                                 chosei.txtKonetsuhi.Text = lngKonetsu
                                                                 chosei.btnExec.PerformClick()
                                                             End Sub
    End Sub

    <Fact>
    Public Sub 物価高騰で給食費と光熱費の行が追加され再計算では上書きされる()
        ' With the 2022年10月 target month, the 物価高騰 button is visible. The その他 rows are cleared so
        ' only the generated rows remain.
        Dim frm = NewShisetsu("請求（施設明細）情報修正", "2022年10月")
        frm.Show()
        frm.tabShisetsu.SelectedTab = frm.tapSonota
        Assert.True(frm.btnHosei_Josei_Keisan.Visible)
        frm.dgvSonota.Rows.Clear()
        AnswerChoseigaku(1000, 2000, 500)
        ' The 916 row holds both 給食費 amounts (1000 + 2000 = 3,000) and the 917 row holds 光熱費
        ' (500), giving a total of 3,500.
        frm.btnHosei_Josei_Keisan.PerformClick()
        Dim lstCd = frm.dgvSonota.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList
        Assert.Equal(2, lstCd.Count)
        Assert.StartsWith("916", lstCd(0))
        Assert.Equal("3,000", frm.dgvSonota(3, 0).Value)
        Assert.StartsWith("917", lstCd(1))
        Assert.Equal("500", frm.dgvSonota(3, 1).Value)
        Assert.Equal("3,500", frm.txtSonotaSouGaku1.Text)
        'グリッドで入力した算定額が差額と総額に入る
        TypeCell(frm.dgvSonota, 3, 1, "800")
        Assert.Equal("800", frm.dgvSonota(5, 1).Value)
        Assert.Equal("3,800", frm.txtSonotaSouGaku1.Text)

        '既に行があるので再計算の確認が出る
        strAnswer = "OK"
        AnswerChoseigaku(0, 800, 0)
        frm.btnHosei_Josei_Keisan.PerformClick()
        Assert.Contains("確認", lstCaption)
        Assert.Equal(2, frm.dgvSonota.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Assert.Equal("800", frm.dgvSonota(3, 0).Value)
        Assert.Equal("0", frm.dgvSonota(3, 1).Value)
    End Sub

    <Fact>
    Public Sub 物価高騰の入力をキャンセルすると行は変わらない()
        Dim frm = NewShisetsu("請求（施設明細）情報修正", "2022年10月")
        frm.Show()
        frm.tabShisetsu.SelectedTab = frm.tapSonota
        frm.dgvSonota.Rows.Clear()
        AnswerChoseigaku(1000, 2000, 500)
        frm.btnHosei_Josei_Keisan.PerformClick()
        TypeCell(frm.dgvSonota, 3, 1, "800")
        strAnswer = "OK"
        ' Cancelling the dialog must leave the typed 800 and the 3,800 total unchanged.
        dicDialog(GetType(Frm_Dialog_Choseigaku_Shi_Input)) = Sub(dlg) DirectCast(dlg, Frm_Dialog_Choseigaku_Shi_Input).btnBaseCancel.PerformClick()
        frm.btnHosei_Josei_Keisan.PerformClick()
        Assert.Equal("800", frm.dgvSonota(3, 1).Value)
        Assert.Equal("3,800", frm.txtSonotaSouGaku1.Text)
    End Sub

End Class
