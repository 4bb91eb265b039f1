Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' 請求明細登録（Frm_Seikyu）、請求情報（Frm_Seikyu_Main）、一括登録（Frm_Dialog_Inyou）、
''' 児童別請求明細修正（Frm_Jidou）のテスト。画面を表示してボタンを押し、DBの結果を確認する。
''' 共有DB（localhost:5434）のテスト用施設 SHISETSU のデータだけを作成・削除する。
''' </summary>
<Collection("請求ソフト")>
Public Class SeikyuTests
    Inherits SeikyuTestBase

    ''' <summary>
    ''' Every test deletes and recreates only rows of this number and of this number with "1"
    ''' appended, which one test uses as a main site.
    ''' </summary>
    Private Const SHISETSU As String = "9999900081"   'テスト用施設番号
    Private Const JIDOU As String = "0000000099081"   'テスト用認定証番号
    Private Const YM As String = "202404"

    Public Sub New()
        MyBase.New(SHISETSU, JIDOU, YM)
        Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ja-JP")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo("ja-JP")
        strUser_Id = "T081" : strUser_Name = "テスト" : strUser_Pw = "pw081"
        ' Leftover rows from earlier runs are removed from every table the tests touch, so each
        ' test starts from the same seeded state.
        For Each strTable As String In {"T_SEIKYUM_J_M", "T_SEIKYUM_JS_CODE", "T_SEIKYUM_J_RIYOJ", "T_SEIKYUM_S_M", "T_SEIKYUM_SS_CODE", "T_SEIKYUM_KIHON", "M_JIDOUJOHO", "M_CALENDAR", "M_SHISETSUJOHO", "M_SHISETSUJOHO_DJ", "T_PRE_ENCHOUTIME"}
            Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO IN (@S, @S || '1')")
        Next
        ' The facility row comes from the insert SQL shared with SeikyuJidouTests.
        Sql(SeikyuJidouTests.ShisetsuInsert("999081"))
        Sql("INSERT INTO M_SHISETSUJOHO_DJ (SHISETSU_NO, SHISETSU_TEKIYOU_START, UKEIRE_SHUNIN_HOIKUSHI_KSN) VALUES (@S, '202204', '0')")
        '在籍児童（標準時間・2号）
        Sql("INSERT INTO M_JIDOUJOHO (SHISETSU_NO, NINTEISHO_NO, JIDOU_TEKIYOU_START, JIDOU_NAME, JIDOU_KANA_NAME, NINTEI_KBN, HOIKUHITSUYORYO_KBN, JIDOU_SEINEN_DATE, NYUSHO_DATE, RIYOUSHAFUTANGAKU, SHIKIJUN_HOIKURYO, SHIGAIJIDOU_FLG, SHOGAIJI_KBN, SHOGAIJIHOIKU_KBN) " &
            "VALUES (@S, @J, '202404', 'テスト　太郎', 'ﾃｽﾄ ﾀﾛｳ', '2', '01', '2020-05-01', '2023-04-01', 20000, 20000, '0', '0', '0')")
        ' The connection is opened here because Dispose closes it after each test.
        ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
        ncnShisetsuConn.Open()
        ShisetsuInf("WHERE SHISETSU_NO = '" & SHISETSU & "'")
        ' Global screen state starts as a stack of two screens, menu then monthly billing;
        ' OpenMain pushes a third entry onto the same stack.
        intShisetsuCount = 1
        intFormCnt = 2
        aryFormNm(1) = MENU_NM
        aryFormNm(2) = SEIKYU_TSUKI_NM
        intValivatingFlg = 0
        ' The timer is started last, after all seeding, so it only answers boxes raised by the
        ' test body.
        tmrAuto.Start()
    End Sub

    ''' <summary>児童の請求明細（J_M、JS_CODE、RIYOJ）を１版作成する</summary>
    Private Sub SeedJidou(ByVal intHan As Integer, Optional ByVal strSeikyuDate As Object = Nothing, Optional ByVal strKakutei As String = "0", Optional ByVal strNinteisho As String = JIDOU)
        ' Arguments bind as @P0 version, @P1 billing date or NULL, @P2 confirmed flag and @P3
        ' certificate; the child total is 12000, which with the facility total of 50000 from
        ' SeedShisetsu gives the 62,000 the search and subtotal tests expect.
        Sql("INSERT INTO T_SEIKYUM_J_M (SEIKYUMEISAI_JIDOU_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, SEIKYU_SBT, SEIKYU_DATE, KAKUTEI_FLG, ER_FLG, KAGO_FLG, DEL_FLG, JIDOU_NAME, JIDOU_KANA_NAME, NINTEI_KBN, KYUHUGAKU_JIDOU, SEIKYUGOUKEIGAKU_JOSEI_JIDOU, SEIKYUGOUKEIGAKU_JIDOU, SUMI_KYUFUHI_JIDOU, SUMI_JOSEIGAKU_JIDOU, SUMI_GOUKEIGAKU_JIDOU, " &
            "KOUTEIKAKAKU_JIDOU, FUTAN_GAKU, S_FUTAN_GAKU, JYOSEIGAKU_JIDOU, SONOTAGAKU_JIDOU) " &
            "VALUES (NEXTVAL('t_seikyum_j_m_seikyumeisai_jidou_pk_seq'), @S, @YM, @P0, @P3, 1, '01', @P1, @P2, 0, 0, 0, 'テスト　太郎', 'ﾃｽﾄ ﾀﾛｳ', '2', 10000, 2000, 12000, 0, 0, 0, 30000, 20000, 0, 2000, 0)",
            intHan, If(strSeikyuDate, DBNull.Value), strKakutei, strNinteisho)
        Sql("INSERT INTO T_SEIKYUM_JS_CODE (SEIKYUMEISAI_JIDOUCD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, DEL_FLG, KYUHUSHUBETU, SEIKYUCD, KINGAKU) " &
            "VALUES (NEXTVAL('t_seikyum_js_code_seikyumeisai_jidoucd_pk_seq'), @S, @YM, @P0, @P1, 1, 0, '1', '100', 10000)", intHan, strNinteisho)
        Sql("INSERT INTO T_SEIKYUM_J_RIYOJ (SEIKYUMEISAI_JISSEKI_CD_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, NINTEISHO_NO, RIREKI_NO, JIDOU_NO, DEL_FLG) " &
            "VALUES (NEXTVAL('t_seikyum_j_riyoj_seikyumeisai_jisseki_cd_pk_seq'), @S, @YM, @P0, @P1, 1, 0, 0)", intHan, strNinteisho)
        ' Builds 31 days times 4 kinds, 124 assignments such as JISSEKI_ASA_1 = 0; it has no
        ' version or child filter, so every usage row of the facility, including earlier seeds, is
        ' set to zero again.
        Sql("UPDATE T_SEIKYUM_J_RIYOJ SET " & String.Join(", ", From intDay In Enumerable.Range(1, 31), strKbn In {"ASA", "YUU", "HOKA", "AZUKARI"} Select "JISSEKI_" & strKbn & "_" & intDay & " = 0") & " WHERE SHISETSU_NO = @S")
    End Sub

    ''' <summary>施設の請求明細（S_M、KIHON）を１版作成する</summary>
    Private Sub SeedShisetsu(ByVal intHan As Integer, Optional ByVal strKakutei As String = "0")
        ' The facility total is 50000; @P0 is the version and @P1 the confirmed flag.
        Sql("INSERT INTO T_SEIKYUM_S_M (SEIKYUMEISAI_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, SEIKYU_SBT, KAKUTEI_FLG, ER_FLG, KAGO_FLG, DEL_FLG, SEIKYUGOUKEIGAKU_SISETU, JYOSEIGAKU_SISETSU, SUMI_GOUKEIGAKU_SISETSU) " &
            "VALUES (NEXTVAL('t_seikyum_s_m_seikyumeisai_pk_seq'), @S, @YM, @P0, 1, '01', @P1, 0, 0, 0, 50000, 0, 0)", intHan, strKakutei)
        Sql("INSERT INTO T_SEIKYUM_KIHON (SEIKYUMEISAI_PK, SHISETSU_NO, SHIKYUTAISYO_DATE, HAN_NO, RIREKI_NO, DEL_FLG) VALUES (NEXTVAL('t_seikyum_kihon_seikyumeisai_pk_seq'), @S, @YM, @P0, 1, 0)", intHan)
    End Sub

    Private Function Count(ByVal strTable As String, Optional ByVal strWhere As String = "") As Integer
        ' strWhere is appended as is, so it must start with " AND"; the COUNT result is converted
        ' to Integer so it compares with Integer literals, while tests reading COUNT through Sql
        ' directly compare with Long literals such as 2L.
        Return CInt(Sql("SELECT COUNT(*) FROM " & strTable & " WHERE SHISETSU_NO = @S AND SHIKYUTAISYO_DATE = @YM" & strWhere))
    End Function

    ''' <summary>請求明細登録画面を開き、2024年4月を検索する</summary>
    Private Function OpenSeikyu() As Frm_Seikyu
        Dim frm As New Frm_Seikyu
        frm.Show()
        ' Equal start and end months limit the search to April 2024 only.
        frm.dtpKaishiYM.Value = New Date(2024, 4, 1)
        frm.dtpSyuryoYM.Value = New Date(2024, 4, 1)
        frm.btnSearch_Kikan.PerformClick()
        Return frm
    End Function

    ''' <summary>請求情報画面を開く（詳細と同じ引渡し）</summary>
    Private Function OpenMain(ByVal intHan As Integer) As Frm_Seikyu_Main
        ' The fields are filled before Show so the screen reads them when it loads.
        Dim frm As New Frm_Seikyu_Main
        frm.txtTaishouYM.Text = "2024年4月"
        frm.txtHan.Text = intHan
        frm.txtSeikyuSbt.Text = "当初"
        frm.txtSeikyuSbt.Tag = "01"
        intFormCnt += 1
        ' Pushing the edit title onto the screen stack matches what the detail button does before
        ' opening this screen.
        aryFormNm(intFormCnt) = SEIKYU_MAIN_SYUSEI_NM
        frm.Show()
        Return frm
    End Function

    Private Function OpenForm(Of T As Form)() As T
        ' Last returns the most recently opened form of the type, the one the button just opened.
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>チェックボックス（既定は確定）をマウスでクリックし、対象年月のセルに移る（グリッドの編集・確定を通る）</summary>
    Private Sub ClickCheck(ByVal dgv As DataGridView, ByVal intRow As Integer, Optional ByVal intCol As Integer = 1)
        Dim rect = dgv.GetCellDisplayRectangle(intCol, intRow, False)
        ' GetCellDisplayRectangle gives an empty rectangle for a cell that is scrolled out of
        ' view, so this fails instead of clicking the wrong place.
        Assert.InRange(rect.Right, 1, dgv.ClientSize.Width)   '画面に出ているセルだけクリックできる
        For Each strOn In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            ' The protected mouse handlers are called through reflection so the click takes the
            ' same path as a real mouse click at the cell centre.
            GetType(DataGridView).GetMethod(strOn, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dgv, {New MouseEventArgs(MouseButtons.Left, 1, rect.X + rect.Width \ 2, rect.Y + rect.Height \ 2, 0)})
        Next
        ' Moving to column 2 leaves the check cell, which ends its edit so the grid commits the
        ' value.
        dgv.CurrentCell = dgv(2, intRow)
    End Sub

    '==================== 請求明細登録（Frm_Seikyu） ====================

    <Fact>
    Public Sub 検索で対象期間の請求明細が一覧に出る()
        SeedJidou(0)
        SeedShisetsu(0)
        Dim frm = OpenSeikyu()
        Assert.Equal(1, frm.dgvSeikyu.RowCount)
        Assert.Equal("2024年4月", frm.dgvSeikyu(2, 0).Value)
        ' 62,000 is the child total 12000 plus the facility total 50000.
        Assert.Equal("62,000", frm.dgvSeikyu(9, 0).Value)
    End Sub

    <Fact>
    Public Sub 個別登録で新規の請求情報が版0履歴1で開く()
        Sql("INSERT INTO M_CALENDAR (SHISETSU_NO, CALENDAR_YEAR, CALENDAR_MONTH) VALUES (@S, '2024', '4')")
        Dim frm = OpenSeikyu()
        ' The action is registered before the click because the new dialog is shown modally and
        ' PerformClick does not return until the timer has run the action.
        dicDialog(GetType(Frm_Dialog_Shinki)) = Sub(dlg)
                                                    Dim shinki = DirectCast(dlg, Frm_Dialog_Shinki)
                                                    shinki.dtpTaishouYM.Value = New Date(2024, 4, 1)
                                                    shinki.rdbTousho.Checked = True
                                                    shinki.btnExec.PerformClick()
                                                End Sub
        '個別登録ボタンは画面定義で使用不可のため、押せる状態にしてから押す
        frm.btnShinki.Enabled = True
        frm.btnShinki.PerformClick()
        Dim main = OpenForm(Of Frm_Seikyu_Main)()
        Assert.Equal(SEIKYU_MAIN_SHINKI_NM, main.lblBaseHeader.Text)
        Assert.Equal("0", main.txtHan.Text)
        Assert.Equal("1", main.lblRireki.Text)
        Assert.Equal("01", main.txtSeikyuSbt.Tag)
        ' With no facility row for the month the amount shows the text for none.
        Assert.Equal("無し", main.txtSeikyuKinGaku_Shisetsu.Text)
    End Sub

    <Fact>
    Public Sub 当初の請求明細がある月は個別登録できない()
        SeedJidou(0)
        Dim dlg As New Frm_Dialog_Shinki
        ' The dialog is shown modelessly, so the test can press Exec itself and inspect
        ' DialogResult afterwards.
        dlg.Show()
        dlg.dtpTaishouYM.Value = New Date(2024, 4, 1)
        dlg.rdbTousho.Checked = True
        dlg.btnExec.PerformClick()
        Assert.Contains("エラー", lstCaption)
        ' The dialog stays open with no result after the error box is answered.
        Assert.Equal(DialogResult.None, dlg.DialogResult)
    End Sub

    <Fact>
    Public Sub 一括登録で在籍児童の請求明細が作成される()
        '4月は新年度（4月開始）の履歴が要る。１号の利用定員には３～５歳の内訳が要る
        Sql("UPDATE M_SHISETSUJOHO SET SHISETSU_TEKIYOU_START = '202404', RIYOTEIINN_1_3_HON = 20 WHERE SHISETSU_NO = @S")
        Sql("UPDATE M_SHISETSUJOHO_DJ SET SHISETSU_TEKIYOU_START = '202404' WHERE SHISETSU_NO = @S")
        Sql("INSERT INTO M_CALENDAR (SHISETSU_NO, CALENDAR_YEAR, CALENDAR_MONTH, GOU_KBN, BUNEN_KBN) VALUES (@S, '2024', '4', '2', '1')")
        '延長利用時間が上限（夕1時間）を超える児童があると、ログをメモ帳で見せて止まる
        Sql("INSERT INTO T_PRE_ENCHOUTIME (SHISETSU_NO, NINTEISHO_NO, TAISYO_DATE, ENCHOURIYOU_TIME_YU) VALUES (@S, @J, @YM, 2)")
        Dim frm = OpenSeikyu()
        ' Processing shows a progress dialog that CloseWhenDone polls until it can be closed.
        dicDialog(GetType(Frm_Dialog_Progress)) = AddressOf CloseWhenDone
        dicDialog(GetType(Frm_Dialog_Inyou)) = Sub(dlg)
                                                   Dim inyou = DirectCast(dlg, Frm_Dialog_Inyou)
                                                   inyou.dtpInyouSaki.Value = New Date(2024, 4, 1)
                                                   inyou.btnExec.PerformClick()
                                                   Sql("DELETE FROM T_PRE_ENCHOUTIME WHERE SHISETSU_NO = @S")
                                                   '止めた後もダイアログは開いたままで、選んだ年月のまま実行できる
                                                   dicDialog(GetType(Frm_Dialog_Inyou)) = Sub(dlg2) inyou.btnExec.PerformClick()
                                               End Sub
        frm.btnInyou.PerformClick()
        ' Exactly one initial version 0 row for the enrolled child must exist after the second
        ' Exec.
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND NINTEISHO_NO = '" & JIDOU & "' AND HAN_NO = 0 AND SEIKYU_SBT = '01'"))
        Assert.Equal(1, frm.dgvSeikyu.RowCount)
    End Sub

    <Fact>
    Public Sub 一括登録は栄養士配置区分の空いた栄養管理加算の施設でも請求明細を作成する()
        Sql("UPDATE M_SHISETSUJOHO SET SHISETSU_TEKIYOU_START = '202404', RIYOTEIINN_1_3_HON = 20, EIYOUKANRI_KSN = '1', EIYOSHIHAICHI_KBN = NULL WHERE SHISETSU_NO = @S")
        Sql("UPDATE M_SHISETSUJOHO_DJ SET SHISETSU_TEKIYOU_START = '202404' WHERE SHISETSU_NO = @S")
        Sql("INSERT INTO M_CALENDAR (SHISETSU_NO, CALENDAR_YEAR, CALENDAR_MONTH, GOU_KBN, BUNEN_KBN) VALUES (@S, '2024', '4', '2', '1')")
        Dim frm = OpenSeikyu()
        dicDialog(GetType(Frm_Dialog_Progress)) = AddressOf CloseWhenDone
        dicDialog(GetType(Frm_Dialog_Inyou)) = Sub(dlg)
                                                   Dim inyou = DirectCast(dlg, Frm_Dialog_Inyou)
                                                   inyou.dtpInyouSaki.Value = New Date(2024, 4, 1)
                                                   Try
                                                       inyou.btnExec.PerformClick()
                                                   Catch ex As InvalidCastException
                                                       '止まったダイアログは閉じ、作成されなかったことを下で確かめる
                                                       inyou.Close()
                                                   End Try
                                               End Sub
        frm.btnInyou.PerformClick()
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND NINTEISHO_NO = '" & JIDOU & "' AND HAN_NO = 0 AND SEIKYU_SBT = '01'"))
    End Sub

    ''' <summary>処理中ダイアログはＯＫが押せるようになったら閉じる</summary>
    Private Sub CloseWhenDone(ByVal dlg As Form)
        Dim progress = DirectCast(dlg, Frm_Dialog_Progress)
        ' While processing runs OK is disabled, so the method registers itself again and looks
        ' once more on the next 100 ms tick until OK can be pressed.
        If progress.btnOK.Enabled Then
            progress.btnOK.PerformClick()
        Else
            dicDialog(GetType(Frm_Dialog_Progress)) = AddressOf CloseWhenDone
        End If
    End Sub

    <Fact>
    Public Sub 一括登録の市主任保育士専任加算チェックは分園１か所だけの設定を通す()
        '本園（市主任なし）と分園１つ（このテスト用施設、市主任あり）。他の分園はない
        Sql("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO, SHISETSU_NAME, SHISETSU_SBT, SHISETSU_TYPE, SHISETSU_TEKIYOU_START, BUNEN_KBN, BUNEN_UMU) VALUES (@S || '1', 'テスト本園', '01', '01', '202204', '1', '1')")
        Sql("INSERT INTO M_SHISETSUJOHO_DJ (SHISETSU_NO, SHISETSU_TEKIYOU_START, UKEIRE_SHUNIN_HOIKUSHI_KSN) VALUES (@S || '1', '202204', '0')")
        Sql("UPDATE M_SHISETSUJOHO SET BUNEN_KBN = '2', BUNEN_UMU = '0', SHISETSU_NO_HON = @S || '1' WHERE SHISETSU_NO = @S")
        Sql("UPDATE M_SHISETSUJOHO_DJ SET UKEIRE_SHUNIN_HOIKUSHI_KSN = '1' WHERE SHISETSU_NO = @S")
        ' An empty string from the check means the setting passed.
        Assert.Equal("", chkTaenShiShuninHoikushiSenninKasan1("2", "0", SHISETSU, New Date(2024, 4, 1)))
        '自園の市主任が未設定（NULL）でも止まらない
        Sql("UPDATE M_SHISETSUJOHO_DJ SET UKEIRE_SHUNIN_HOIKUSHI_KSN = NULL WHERE SHISETSU_NO = @S")
        Assert.Equal("", chkTaenShiShuninHoikushiSenninKasan1("2", "0", SHISETSU, New Date(2024, 4, 1)))
    End Sub

    <Fact>
    Public Sub 詳細で選択した月の請求情報が修正で開く()
        SeedJidou(0)
        Dim frm = OpenSeikyu()
        ' With a single row in the list the detail button opens that row's month.
        frm.btnSyousai.PerformClick()
        Dim main = OpenForm(Of Frm_Seikyu_Main)()
        Assert.Equal(SEIKYU_MAIN_SYUSEI_NM, main.lblBaseHeader.Text)
        Assert.Equal(1, main.dgvJidou.RowCount)
        Assert.Equal(JIDOU, main.dgvJidou(0, 0).Value)
    End Sub

    <Fact>
    Public Sub 請求日のある月の削除はDB保存してから消す()
        SeedJidou(0, New Date(2024, 5, 10))
        SeedShisetsu(0)
        Sql("UPDATE T_SEIKYUM_S_M SET SEIKYU_DATE = '20240510' WHERE SHISETSU_NO = @S")
        ' One second is taken off the start time to allow for coarse file time resolution when the
        ' ZIP is written in the same second.
        Dim dtmStart As Date = Now.AddSeconds(-1)
        Dim frm = OpenSeikyu()
        frm.btnSakujo.PerformClick()
        ' The four counts are summed so one assertion shows that all child and facility rows of
        ' the month are gone.
        Assert.Equal(0, Count("T_SEIKYUM_J_M") + Count("T_SEIKYUM_S_M") + Count("T_SEIKYUM_JS_CODE") + Count("T_SEIKYUM_KIHON"))
        ' LOG is relative to the working folder set in the base constructor.
        Assert.Contains(IO.Directory.GetFiles("LOG", "*_請求データ削除時点のＤＢ保存データ_テスト保育園.zip"), Function(f) IO.File.GetLastWriteTime(f) >= dtmStart)
    End Sub

    <Fact>
    Public Sub DB保存ができなければ請求日のある月を削除しない()
        SeedJidou(0, New Date(2024, 5, 10))
        SeedShisetsu(0)
        Sql("UPDATE T_SEIKYUM_S_M SET SEIKYU_DATE = '20240510' WHERE SHISETSU_NO = @S")
        '施設名の「/」で DB保存のZIPのパスが無いフォルダを指し、ZIPができない
        Sql("UPDATE M_SHISETSUJOHO SET SHISETSU_NAME = 'テスト/保育園' WHERE SHISETSU_NO = @S")
        ' The facility information is read again so the changed name is what the delete uses.
        ShisetsuInf("WHERE SHISETSU_NO = '" & SHISETSU & "'")
        Dim frm = OpenSeikyu()
        frm.btnSakujo.PerformClick()
        Assert.Contains("エラー", lstCaption)
        Assert.Equal(1, Count("T_SEIKYUM_J_M"))
        Assert.Equal(1, Count("T_SEIKYUM_S_M"))
    End Sub

    <Fact>
    Public Sub 再申請中の月の0版を削除すると最大版の再申請が戻る()
        SeedJidou(1, Nothing, "1")
        SeedShisetsu(1, "1")
        Sql("UPDATE T_SEIKYUM_J_M SET ER_FLG = 1 WHERE SHISETSU_NO = @S AND HAN_NO = 1")
        SeedJidou(0)
        ' Version 1 is confirmed with the re-application flag set, and version 0 is its
        ' re-application of kind 02.
        Sql("UPDATE T_SEIKYUM_J_M SET SEIKYU_SBT = '02', ER_FLG = 1 WHERE SHISETSU_NO = @S AND HAN_NO = 0")
        Dim frm = OpenSeikyu()
        ' Column 6 shows the version; the row for version 0 is selected.
        Dim intRow = Enumerable.Range(0, frm.dgvSeikyu.RowCount).First(Function(i) frm.dgvSeikyu(6, i).Value = "0")
        frm.dgvSeikyu.CurrentCell = frm.dgvSeikyu(2, intRow)
        frm.btnSakujo.PerformClick()
        Assert.Equal(0, Count("T_SEIKYUM_J_M", " AND HAN_NO = 0"))
        ' After the version 0 row is deleted, the flag on version 1 must be cleared again.
        Assert.Equal(0, Count("T_SEIKYUM_J_M", " AND HAN_NO = 1 AND ER_FLG = 1"))
        Assert.Equal(1, Count("T_SEIKYUM_S_M", " AND HAN_NO = 1"))
    End Sub

    <Fact>
    Public Sub 確定で最大版の確定フラグが立つ()
        SeedJidou(1)
        SeedShisetsu(1)
        Dim frm = OpenSeikyu()
        ' Row 0 is the only month, so the click sets the confirmed check of version 1.
        ClickCheck(frm.dgvSeikyu, 0)
        frm.btnKakutei.PerformClick()
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 1 AND KAKUTEI_FLG = '1'"))
        Assert.Equal(1, Count("T_SEIKYUM_S_M", " AND HAN_NO = 1 AND KAKUTEI_FLG = '1'"))
        '検索し直すとチェックありで出て、クリックで外して確定すると戻る
        frm.btnSearch_Kikan.PerformClick()
        ClickCheck(frm.dgvSeikyu, 0)
        frm.btnKakutei.PerformClick()
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 1 AND KAKUTEI_FLG = '0'"))
        Assert.Equal(1, Count("T_SEIKYUM_S_M", " AND HAN_NO = 1 AND KAKUTEI_FLG = '0'"))
    End Sub

    <Fact>
    Public Sub 最大版でない請求は確定を変更できない()
        SeedJidou(1)
        SeedJidou(2)
        Dim frm = OpenSeikyu()
        ' Column 6 is the version, so this picks version 1 while version 2 also exists for the
        ' month.
        Dim intRow = Enumerable.Range(0, frm.dgvSeikyu.RowCount).First(Function(i) frm.dgvSeikyu(6, i).Value = "1")
        ClickCheck(frm.dgvSeikyu, intRow)
        Assert.Contains("エラー", lstCaption)
        ' The refused click leaves the check at "0".
        Assert.Equal("0", frm.dgvSeikyu(1, intRow).Value.ToString)
    End Sub

    <Fact>
    Public Sub 再申請のある月の確定を外すと拒まれチェックが戻る()
        SeedJidou(1, Nothing, "1")
        SeedShisetsu(1, "1")
        Sql("UPDATE T_SEIKYUM_J_M SET ER_FLG = 1 WHERE SHISETSU_NO = @S")
        Dim frm = OpenSeikyu()
        ClickCheck(frm.dgvSeikyu, 0)
        Assert.Equal("1", frm.dgvSeikyu(1, 0).Value.ToString)
        '戻ったチェックは次の操作を止めない（確定は変更なしと答える）
        frm.btnKakutei.PerformClick()
        ' The exact sequence shows the refusal box came first and Kakutei then raised only an
        ' information box.
        Assert.Equal({"エラー", "情報"}, lstCaption)
    End Sub

    '==================== 請求情報（Frm_Seikyu_Main） ====================

    <Fact>
    Public Sub 絞込で認定証番号の児童だけが残る()
        SeedJidou(0)
        ' A second child under the same facility and version makes the list start with two rows.
        SeedJidou(0, Nothing, "0", "0000000099082")
        Dim main = OpenMain(0)
        Assert.Equal(2, main.dgvJidou.RowCount)
        main.txtJidouCd.Text = "99082"
        ' Focus moves to the text box and then to the button, so leaving the box runs its handling
        ' before the click.
        main.txtJidouCd.Focus()
        main.btnShiborikomi.Focus()
        main.btnShiborikomi.PerformClick()
        Assert.Equal(1, main.dgvJidou.RowCount)
        Assert.Equal("0000000099082", main.dgvJidou(0, 0).Value)
    End Sub

    <Fact>
    Public Sub 児童の削除で児童の明細が消える()
        SeedJidou(0)
        SeedJidou(0, Nothing, "0", "0000000099082")
        Dim main = OpenMain(0)
        main.dgvJidou.CurrentCell = main.dgvJidou(1, 0)
        main.btnSakujoJidou.PerformClick()
        ' The three child tables are summed so one assertion covers all detail rows of the deleted
        ' child.
        Assert.Equal(0, Count("T_SEIKYUM_J_M", " AND NINTEISHO_NO = '" & JIDOU & "'") + Count("T_SEIKYUM_J_RIYOJ", " AND NINTEISHO_NO = '" & JIDOU & "'") + Count("T_SEIKYUM_JS_CODE", " AND NINTEISHO_NO = '" & JIDOU & "'"))
        ' The other child's row is kept.
        Assert.Equal(1, Count("T_SEIKYUM_J_M"))
        Assert.Equal(1, main.dgvJidou.RowCount)
    End Sub

    <Fact>
    Public Sub 児童の明細がない版では児童の修正_参照_削除を押せない()
        SeedShisetsu(0)
        Dim main = OpenMain(0)
        Assert.Equal(0, main.dgvJidou.RowCount)
        ' All three buttons must be disabled; Or on Boolean is true if any one is enabled.
        Assert.False(main.btnJidouSyusei.Enabled Or main.btnJidouSansho.Enabled Or main.btnSakujoJidou.Enabled)
    End Sub

    <Fact>
    Public Sub 施設の削除で施設の明細が消え無しになる()
        SeedJidou(0)
        SeedShisetsu(0)
        Dim main = OpenMain(0)
        Assert.Equal("50,000", main.txtSeikyuKinGaku_Shisetsu.Text)
        main.btnSakujoShisetsu.PerformClick()
        Assert.Equal(0, Count("T_SEIKYUM_S_M"))
        Assert.Equal("無し", main.txtSeikyuKinGaku_Shisetsu.Text)
        ' The child total of 12000 stays after the facility rows are deleted.
        Assert.Equal("12,000", main.txtSeikyuKinGaku_Jidou.Text)
    End Sub

    <Fact>
    Public Sub 登録で再申請の0版が版0履歴1で作られる()
        SeedJidou(1, Nothing, "1")
        SeedShisetsu(1, "1")
        Dim main = OpenMain(1)
        ' Column 14 is the re-application check; its value is set directly instead of clicked.
        main.dgvJidou(14, 0).Value = 1
        main.btnExec.PerformClick()
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 0 AND RIREKI_NO = 1 AND ER_FLG = 1 AND SEIKYU_SBT = '02' AND KAKUTEI_FLG = '0'"))
        ' The new version 0 is made while version 1 keeps its flag as well.
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 1 AND ER_FLG = 1"))
        Assert.Equal(1, Count("T_SEIKYUM_J_RIYOJ", " AND HAN_NO = 0 AND RIREKI_NO = 1"))
    End Sub

    <Fact>
    Public Sub 拒まれた再申請のチェックが外れ他の児童の再申請を登録できる()
        SeedJidou(1, Nothing, "1")
        SeedJidou(0)
        SeedJidou(1, Nothing, "1", "0000000099082")
        SeedShisetsu(1, "1")
        Dim main = OpenMain(1)
        ' Making a cell in column 14 current scrolls the grid sideways, so ClickCheck's visibility
        ' assertion passes.
        main.dgvJidou.CurrentCell = main.dgvJidou(14, 1)   '再申請の列まで横に送る
        ClickCheck(main.dgvJidou, 0, 14)
        ' Row 0 is refused and its check is cleared again, while row 1, the second child, is then
        ' accepted.
        Assert.Equal("0", main.dgvJidou(14, 0).Value.ToString)
        ClickCheck(main.dgvJidou, 1, 14)
        main.btnExec.PerformClick()
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 0 AND ER_FLG = 1 AND NINTEISHO_NO = '0000000099082'"))
    End Sub

    <Fact>
    Public Sub 小計で認定区分ごとと施設と合計が出る()
        SeedJidou(0)
        SeedShisetsu(0)
        Dim main = OpenMain(0)
        Dim dtShokei As DataTable = Nothing
        ' The subtotal dialog is modal, so its table is captured inside the action and the dialog
        ' is closed to let btnShokei return.
        dicDialog(GetType(Frm_Dialog_Shokei)) = Sub(dlg)
                                                    dtShokei = DirectCast(DirectCast(dlg, Frm_Dialog_Shokei).dgvShokei.DataSource, DataTable)
                                                    dlg.Close()
                                                End Sub
        main.btnShokei.PerformClick()
        ' Row 1 is the facility line and row 2 the total; 62,000 is 12000 plus 50000.
        Assert.Equal(3, dtShokei.Rows.Count)
        Assert.Equal("施設", dtShokei.Rows(1)(0))
        Assert.Equal("62,000", dtShokei.Rows(2)(4))
    End Sub

    <Fact>
    Public Sub 降所一覧取込で日の利用時間が入る()
        SeedJidou(0)
        Sql("UPDATE M_SHISETSUJOHO SET KAISHOTIME_23_WEEKDAY_START_HON = '07:00', KAISHOTIME_23_WEEKDAY_END_HON = '19:00', STDTIME_23_WEEKDAY_START_HON = '07:00', STDTIME_23_WEEKDAY_END_HON = '18:00', SHORTTIME_23_WEEKDAY_START_HON = '08:00', SHORTTIME_23_WEEKDAY_END_HON = '16:00', " &
            "KAISHOTIME_23_SUT_START_HON = '00:00', KAISHOTIME_23_SUT_END_HON = '00:00', KAISHOTIME_23_SUN_START_HON = '00:00', KAISHOTIME_23_SUN_END_HON = '00:00' WHERE SHISETSU_NO = @S")
        Sql("UPDATE M_JIDOUJOHO SET HOIKUHITSUYORYO_KBN = '02' WHERE SHISETSU_NO = @S")
        Sql("INSERT INTO M_CALENDAR (SHISETSU_NO, CALENDAR_YEAR, CALENDAR_MONTH, GOU_KBN, BUNEN_KBN, DAY01) VALUES (@S, '2024', '4', '2', '1', 1)")
        '降所一覧（2号・3号）：4月1日（月）のシートに 8:30～17:15
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "b8_kousho.xlsx")
        ' The workbook has a cover sheet followed by one sheet per April day named "1" to "30";
        ' only sheet "1" holds times.
        Using book As New ClosedXML.Excel.XLWorkbook
            With book.AddWorksheet("表紙")
                .Cell(1, 1).Value = "降所一覧入力シート（2号・3号）"
                .Cell(4, 1).Value = "施設種別"
                .Cell(6, 3).Value = SHISETSU
                .Cell(8, 3).Value = "2024/04/01"
            End With
            For intDay As Integer = 1 To 30
                book.AddWorksheet(intDay.ToString)
            Next
            book.Worksheet("1").Cell(17, 2).Value = JIDOU
            book.Worksheet("1").Cell(17, 7).Value = "8:30"
            book.Worksheet("1").Cell(17, 8).Value = "17:15"
            book.Worksheet("1").Cell(18, 2).Value = "1"   '在籍しない児童：ログをメモ帳で見せ、他の行は取り込む
            book.SaveAs(strPath)
        End Using
        Dim main = OpenMain(0)
        main.wPath = strPath
        ' Excel_Upload is private, so it is called through reflection after wPath points to the
        ' temporary file.
        GetType(Frm_Seikyu_Main).GetMethod("Excel_Upload", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, Nothing)
        Assert.Equal(0, main.pExcelError)
        Assert.Equal("08:30", Sql("SELECT JISSEKI_RIYOU_ST_TIME_1 FROM T_SEIKYUM_J_RIYOJ WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @J AND HAN_NO = 0"))
        Assert.Equal("17:15", Sql("SELECT JISSEKI_RIYOU_ED_TIME_1 FROM T_SEIKYUM_J_RIYOJ WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @J AND HAN_NO = 0"))
        ' Day 2 stays NULL because only the sheet for day 1 has times.
        Assert.Equal(DBNull.Value, Sql("SELECT JISSEKI_RIYOU_ST_TIME_2 FROM T_SEIKYUM_J_RIYOJ WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @J AND HAN_NO = 0"))
    End Sub

    <Fact>
    Public Sub 児童修正と施設明細でそれぞれの明細画面が開く()
        SeedJidou(0)
        SeedShisetsu(0)
        Dim main = OpenMain(0)
        main.dgvJidou.CurrentCell = main.dgvJidou(1, 0)
        main.btnJidouSyusei.PerformClick()
        Dim frmJidou = OpenForm(Of Frm_Seikyu_Jidou)()
        Assert.Equal(SEIKYU_JIDOU_SYUSEI_NM, frmJidou.Tag)
        Assert.Equal(JIDOU, frmJidou.txtJidouCd_Inf.Text)
        Assert.Equal("0", frmJidou.lblHan.Text)
        ' A second main screen is opened for the facility button, since the first may be covered
        ' by the child screen.
        Dim main2 = OpenMain(0)
        main2.btnShisetsuMeisai.PerformClick()
        Dim frmShisetsu = OpenForm(Of Frm_Seikyu_Shisetsu)()
        ' The newest entry on the screen stack is the one the facility screen pushed.
        Assert.Equal(SEIKYU_SHISETSU_TOUROKU_NM, aryFormNm(intFormCnt))
        Assert.Equal("2024年4月", frmShisetsu.txtTaishouYM1.Text)
    End Sub

    <Fact>
    Public Sub 戻るで請求明細登録に戻る()
        Dim main = OpenMain(0)
        main.btnBack.PerformClick()
        Assert.Equal(SEIKYU_TSUKI_NM, OpenForm(Of Frm_Seikyu)().lblBaseHeader.Text)
        ' Going back hides the main screen rather than leaving it visible.
        Assert.False(main.Visible)
    End Sub

    '==================== 児童別請求明細修正（Frm_Jidou） ====================

    Private Function OpenJidou() As Frm_Jidou
        Dim frm As New Frm_Jidou
        frm.dtpKaishiYM.Value = New Date(2024, 4, 1)
        ' The range covers April and May so tests can list and register both months.
        frm.dtpSyuryoYM.Value = New Date(2024, 5, 1)
        frm.lblJidouCd_Kensaku.Text = JIDOU
        frm.cmbNenrei.Tag = ""
        ' The second stack slot is replaced so the stack reads menu then by-child screen.
        aryFormNm(2) = JIDOU_NM
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub 児童別の検索で選択児童の月ごとの請求が出る()
        SeedJidou(1, Nothing, "1")
        SeedJidou(0)
        SeedJidou(0, Nothing, "0", "0000000099082")
        '施設が２件以上あるとメニューは施設・事業所検索を開く
        Sql("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO, SHISETSU_NAME, SHISETSU_SBT, SHISETSU_TYPE, SHISETSU_TEKIYOU_START) VALUES (@S || '1', 'テスト第二保育園', '01', '01', '201504')")
        dicDialog(GetType(Frm_Serch_Shisetsu)) = Sub(dlg)
                                                     Dim serch = DirectCast(dlg, Frm_Serch_Shisetsu)
                                                     serch.txtShisetsuCd.Text = SHISETSU
                                                     serch.btnShisetsuKensaku.PerformClick()
                                                     serch.btnExec.PerformClick()
                                                 End Sub
        dicDialog(GetType(Frm_Serch_Jidou)) = Sub(dlg)
                                                  Dim serch = DirectCast(dlg, Frm_Serch_Jidou)
                                                  serch.dgvJidou.CurrentCell = serch.dgvJidou(0, 0)
                                                  serch.btnExec.PerformClick()
                                              End Sub
        ' The stack is reset to the menu alone because the menu opens the next screen itself.
        intFormCnt = 1
        Dim menu As New Frm_Menu
        menu.Show()
        menu.btnJidouMeisai.PerformClick()
        Dim frm = OpenForm(Of Frm_Jidou)()
        frm.dtpKaishiYM.Value = New Date(2024, 4, 1)
        frm.dtpSyuryoYM.Value = New Date(2024, 4, 1)
        frm.btnJidouKensaku.PerformClick()
        '月の各版が版の降順に出て、最大版を持つ
        Assert.Equal(2, frm.dgvJidou.RowCount)
        Assert.Equal("2024年4月", frm.dgvJidou(5, 0).Value)
        ' Column 7 is the version; rows come in descending version order, so row 1 is version 0.
        Assert.Equal({"1", "0"}, {frm.dgvJidou(7, 0).Value, frm.dgvJidou(7, 1).Value})
        ' The version 0 row carries the maximum version of the month, 1.
        Assert.Equal("1", frm.dgvJidou(14, 1).Value)
    End Sub

    <Fact>
    Public Sub 児童別の児童修正で児童明細が開く()
        SeedJidou(0)
        Dim frm = OpenJidou()
        frm.btnJidouSyusei.PerformClick()
        Dim frmJidou = OpenForm(Of Frm_Seikyu_Jidou)()
        Assert.Equal(SEIKYU_JIDOU_SYUSEI_NM, frmJidou.Tag)
        Assert.Equal(JIDOU, frmJidou.txtJidouCd_Inf.Text)
    End Sub

    <Fact>
    Public Sub 児童別の削除で0版の再申請が消え最大版が戻る()
        SeedJidou(1, Nothing, "1")
        Sql("UPDATE T_SEIKYUM_J_M SET ER_FLG = 1 WHERE SHISETSU_NO = @S AND HAN_NO = 1")
        SeedJidou(0)
        Sql("UPDATE T_SEIKYUM_J_M SET ER_FLG = 1 WHERE SHISETSU_NO = @S AND HAN_NO = 0")
        Dim frm = OpenJidou()
        ' Row 1 is version 0, because rows are ordered by descending version.
        frm.dgvJidou.CurrentCell = frm.dgvJidou(3, 1)
        frm.btnSakujo.PerformClick()
        Assert.Equal(0, Count("T_SEIKYUM_J_M", " AND HAN_NO = 0"))
        ' Deleting version 0 clears the re-application flag on version 1 again.
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 1 AND ER_FLG = 0"))
    End Sub

    <Fact>
    Public Sub 児童別の登録で取消の0版が月ごとに作られ外すと消える()
        '5月と4月（他の児童の0版あり）の確定した1版
        SeedJidou(1, Nothing, "1")
        SeedShisetsu(1, "1")
        ' The first seed is moved to May across all five tables, so the next seed gives April its
        ' own version 1 rows.
        For Each strTable As String In {"T_SEIKYUM_J_M", "T_SEIKYUM_JS_CODE", "T_SEIKYUM_J_RIYOJ", "T_SEIKYUM_S_M", "T_SEIKYUM_KIHON"}
            Sql("UPDATE " & strTable & " SET SHIKYUTAISYO_DATE = '202405' WHERE SHISETSU_NO = @S")
        Next
        SeedJidou(1, Nothing, "1")
        SeedShisetsu(1, "1")
        ' Another child's version 0 in April keeps April's basic-information row after this
        ' child's version 0 rows are removed.
        SeedJidou(0, Nothing, "0", "0000000099082")
        Dim frm = OpenJidou()
        '取消は横スクロールバーのつまみを右端まで動かして出し、クリックする
        Dim ClickTorikeshi = Sub(intRow As Integer)
                                 ' Refresh lays out the grid so its horizontal scroll bar has
                                 ' current limits.
                                 frm.dgvJidou.Refresh()
                                 Dim bar = frm.dgvJidou.Controls.OfType(Of HScrollBar).First
                                 ' Maximum minus LargeChange plus 1 is the largest position the
                                 ' thumb can reach, which scrolls the grid to its right edge.
                                 GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, bar.Maximum - bar.LargeChange + 1)})
                                 ' Column 11 is the cancel check.
                                 ClickCheck(frm.dgvJidou, intRow, 11)
                             End Sub
        '両月の取消を付けて１回の登録
        ClickTorikeshi(0)
        ClickTorikeshi(1)
        frm.btnExec.PerformClick()
        Dim strKihon0 = "SELECT STRING_AGG(SHIKYUTAISYO_DATE, ',' ORDER BY SHIKYUTAISYO_DATE) FROM T_SEIKYUM_KIHON WHERE SHISETSU_NO = @S AND HAN_NO = 0"
        ' COUNT read through Sql is a Long, so it is compared with 2L; both months must have a
        ' version 0 with the cancel flag and zero total.
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @J AND HAN_NO = 0 AND KAGO_FLG = 1 AND SEIKYUGOUKEIGAKU_JIDOU = 0"))
        Assert.Equal(1, Count("T_SEIKYUM_J_M", " AND HAN_NO = 1 AND KAGO_FLG = 1"))
        ' STRING_AGG with ORDER BY gives a fixed order, so both months compare as one string.
        Assert.Equal("202404,202405", Sql(strKihon0))
        '両月の取消を外して登録（最後に4月をクリック）：0版が消え、基本情報は他の0版が残る4月だけ残る
        ClickTorikeshi(0)
        ' The row indices differ from the first pass because registration added version 0 rows to
        ' the list.
        ClickTorikeshi(2)
        frm.btnExec.PerformClick()
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @J AND (HAN_NO = 0 OR KAGO_FLG = 1)"))
        ' May's version 0 basic row is gone, while April's is kept for the other child.
        Assert.Equal("202404", Sql(strKihon0))
    End Sub

    <Fact>
    Public Sub 児童別で未確定の再申請は拒まれチェックが外れる()
        SeedJidou(0)
        Dim frm = OpenJidou()
        ' Column 9 is the re-application check; making it current scrolls the grid so the click
        ' can reach it.
        frm.dgvJidou.CurrentCell = frm.dgvJidou(9, 0)   '再申請の列まで横に送る
        ClickCheck(frm.dgvJidou, 0, 9)
        ' Version 0 is not confirmed, so the click is refused and the check goes back to "0".
        Assert.Equal("0", frm.dgvJidou(9, 0).Value.ToString)
        frm.btnExec.PerformClick()
        ' Exec afterwards only raises an information box, so the cleared check does not block it.
        Assert.Equal({"エラー", "情報"}, lstCaption)
    End Sub

End Class
