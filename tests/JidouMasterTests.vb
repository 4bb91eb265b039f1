Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' 児童情報（Frm_Jidou_Master と Frm_Jidou_Master_Main）のテスト。画面を表示してボタンを押し、
''' M_JIDOUJOHO を確認する。共有DB（localhost:5434）のテスト用施設 SHISETSU のデータだけを作成・削除する。
''' </summary>
<Collection("請求ソフト")>
Public Class JidouMasterTests
    Implements IDisposable

    ''' <summary>
    ''' Facility number that every seeded row, every query through Sql and every cleanup is keyed
    ''' on. The facility-search test derives a second facility by appending "1", so those rows need
    ''' their own cleanup there.
    ''' </summary>
    Private Const SHISETSU As String = "9999900066"   'テスト用施設番号
    ''' <summary>
    ''' Thirteen-digit certificate number; the key-input test expects "66001" to be zero-padded on
    ''' the left to exactly this value.
    ''' </summary>
    Private Const JIDOU As String = "0000000066001"   'テスト用認定証番号
    Private Const JIDOU2 As String = "0000000066002"

    ''' <summary>表示されたメッセージボックスの本文</summary>
    Private ReadOnly lstMessage As New List(Of String)
    ''' <summary>メッセージボックスで押すボタン（Yes/No）</summary>
    Private strAnswer As String = "Yes"
    ''' <summary>モーダル画面（型名か見出し）が開いた時の操作</summary>
    Private ReadOnly dicDialog As New Dictionary(Of String, Action(Of Form))
    ''' <summary>操作した画面と操作した時刻（登録できずに開いたままの画面を閉じるため）</summary>
    Private ReadOnly dicActed As New Dictionary(Of Form, Date)
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop, and ShowDialog and message boxes run
    ''' their own loop. Tick therefore still fires every 100 ms while a test's PerformClick is
    ''' blocked on a modal window, which is how those windows get answered.
    ''' </summary>
    Private WithEvents tmrAuto As New System.Windows.Forms.Timer With {.Interval = 100}

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this setup and Dispose wrap each test. The
    ''' order matters: the facility row must exist before ShisetsuInf reads it, and the timer starts
    ''' only once all shared state is ready.
    ''' </summary>
    Public Sub New()
        ' Pinning both cultures keeps date and number formatting the same whatever machine runs
        ' the tests.
        Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ja-JP")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo("ja-JP")
        '共有DBでなく別のデータベース（schema.sql・seed.sql を読み込んだもの）で動かす時は、その名前を CHILD_DB に入れる
        If Environment.GetEnvironmentVariable("CHILD_DB") <> "" Then DBCONNECTION = DBCONNECTION.Replace("SEIKYU_SOLNERA", Environment.GetEnvironmentVariable("CHILD_DB"))
        ' The shared user globals are filled before any form is opened.
        strUser_Id = "T066" : strUser_Name = "テスト"
        ' The path is relative to the test assembly's base directory, so it depends on the build
        ' output layout.
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory & "/../../out/請求ソフト")   'notepad.exe は作業フォルダから起動される
        ' Leftover rows from an aborted run are removed first, so each test starts with only the
        ' facility row below.
        For Each strTable As String In {"M_JIDOUJOHO", "T_PRE_ENCHOUTIME", "M_SHISETSUJOHO"}
            Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @S")
        Next
        ' The facility is type '01' and applies from 201504 with no end. Tests that need another
        ' type update SHISETSU_SBT and call ShisetsuInf again.
        Sql("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO, SHISETSU_NAME, SHISETSU_SBT, SHISETSU_TYPE, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END) VALUES (@S, 'テスト保育園', '01', '01', '201504', NULL)")
        ' This connection and ndrShisetsuData stay open for the whole test; Dispose closes both.
        ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
        ncnShisetsuConn.Open()
        ShisetsuInf("WHERE SHISETSU_NO = '" & SHISETSU & "'")
        ' The facility-search test raises this to 2 before opening the search screen.
        intShisetsuCount = 1
        ' The reference test asserts intFormCnt is 2 again after returning, so these values are
        ' the baseline the screens must restore.
        intFormCnt = 2
        aryFormNm(1) = MENU_NM
        aryFormNm(2) = JIDOU_MASTER_NM
        shtMasterFlg = 0
        intBackBtnFlg = 0
        ' Started last, so no dialog is answered before the globals above are in place.
        tmrAuto.Start()
    End Sub

    ''' <summary>
    ''' The timer stops first so it cannot act on forms while they are being closed. Every open form
    ''' is then closed, the shared reader and connection are closed, and the facility's rows are
    ''' deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAuto.Stop()
        ' ToList takes a snapshot, because closing a form removes it from Application.OpenForms
        ' during the loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            frm.Close()
        Next
        ' The reader is closed before the connection it reads from.
        ndrShisetsuData.Close()
        ncnShisetsuConn.Close()
        For Each strTable As String In {"M_JIDOUJOHO", "T_PRE_ENCHOUTIME", "M_SHISETSUJOHO"}
            Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @S")
        Next
    End Sub

    ''' <summary>メッセージボックスに答え、登録されたモーダル画面を操作する</summary>
    Private Sub tmrAuto_Tick(sender As Object, e As EventArgs) Handles tmrAuto.Tick
        ' The snapshot is needed because PerformClick and Close can remove forms from
        ' Application.OpenForms while the loop runs.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            ' Message boxes are recognised by type name. Their text is read through reflection
            ' from the private field msgbox_text and kept in lstMessage for the assertions.
            If frm.GetType.Name = "MessageBoxForm" Then
                lstMessage.Add(frm.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm).ToString)
                Dim btns = frm.Controls.OfType(Of Button).ToList
                ' Clicks the button whose caption equals strAnswer; a box with no such button, for
                ' example an OK-only box, gets its first button.
                Dim btn = If(btns.FirstOrDefault(Function(b) b.Text = strAnswer), btns.First)
                btn.PerformClick()
            ElseIf (dicDialog.ContainsKey(frm.GetType.Name) OrElse dicDialog.ContainsKey(frm.Text)) AndAlso frm.Visible Then
                Dim strKey As String = If(dicDialog.ContainsKey(frm.GetType.Name), frm.GetType.Name, frm.Text)
                Dim act = dicDialog(strKey)
                ' The key is removed before the action runs, so each registration fires once. An
                ' action that must retry registers itself again, as CloseWhenDone does.
                dicDialog.Remove(strKey)
                '操作で開くメッセージボックスにも答えられるよう、タイマーの外で操作する
                frm.BeginInvoke(act, frm)
                ' Records when the form was acted on, for the five-second rule below.
                dicActed(frm) = Now
            ElseIf dicActed.ContainsKey(frm) AndAlso Now > dicActed(frm).AddSeconds(5) Then
                frm.Close()
            End If
        Next
    End Sub

    Private Function Sql(ByVal strSql As String, ParamArray prm As Object()) As Object
        Return Scalar(strSql, prm, "@S", SHISETSU)
    End Function

    ''' <summary>児童の履歴を１件作成する（2021年生まれ、2号標準）</summary>
    Private Sub SeedJidou(ByVal strNinteisho As String, ByVal strStart As String, ByVal strEnd As Object, ByVal dtmNyusho As Date, Optional ByVal dtmTaisho As Object = Nothing)
        ' Inserts one history row with a fixed name, a birth date of 2021-06-01, certificate class
        ' '2', need class '02' and zero fees. @P3 (dtmNyusho) is used for both NINTEIYUKOU_START
        ' and NYUSHO_DATE. When strEnd or dtmTaisho is Nothing, If(x, DBNull.Value) stores NULL;
        ' for example, ("202404", Nothing) gives an open-ended row.
        Sql("INSERT INTO M_JIDOUJOHO (SHISETSU_NO, JIDOU_TEKIYOU_START, JIDOU_TEKIYOU_END, JIDOU_NAME, JIDOU_KANA_NAME, JIDOU_SEINEN_DATE, SHIGAIJIDOU_FLG, NINTEISHO_NO, NINTEIYUKOU_START, " &
            "NINTEI_KBN, HOIKUHITSUYORYO_KBN, SHIKIJUN_HOIKURYO, RIYOUSHAFUTANGAKU, HOSOKUKYUHU, FUTAN_KBN_KUNI, NYUSHO_DATE, TAISHO_DATE, ENCHOU_RIYOU_KBN, SHOGAIJI_KBN, SHOGAININTEI_KBN, SHOGAIJIHOIKU_KBN, TOKUREI_GAITOU_JIYU, YOBI_07) " &
            "VALUES (@S, @P0, @P1, 'テスト　太郎', 'ﾃｽﾄ ﾀﾛｳ', '2021-06-01', '0', @P2, @P3, '2', '02', 0, 0, '0', '00', @P3, @P4, '0', '0', '0', '0', '0', '0')",
            strStart, If(strEnd, DBNull.Value), strNinteisho, dtmNyusho, If(dtmTaisho, DBNull.Value))
    End Sub

    ''' <summary>児童の履歴（適用期間（開始）,適用期間（終了）,退所日）を開始順に</summary>
    Private Function Rireki(ByVal strNinteisho As String) As List(Of String)
        ' Each history row is returned as "start,end,retirement date", with empty text for NULL; a
        ' row from 202404 with no end and no retirement date reads "202404,,".
        Dim lst As New List(Of String)
        ' A fresh connection is opened for each call, so the rows are read independently of the
        ' shared ncnShisetsuConn. Ordering by the yyyyMM text is chronological because the format
        ' is fixed-width.
        Using cn As New NpgsqlConnection(DBCONNECTION), cmd As New NpgsqlCommand("SELECT JIDOU_TEKIYOU_START || ',' || COALESCE(JIDOU_TEKIYOU_END, '') || ',' || COALESCE(TO_CHAR(TAISHO_DATE, 'YYYY-MM-DD'), '') FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @N ORDER BY JIDOU_TEKIYOU_START", cn)
            cmd.Parameters.AddWithValue("@S", SHISETSU)
            cmd.Parameters.AddWithValue("@N", strNinteisho)
            cn.Open()
            Using dr = cmd.ExecuteReader()
                While dr.Read()
                    lst.Add(dr.GetString(0))
                End While
            End Using
        End Using
        Return lst
    End Function

    ''' <summary>児童情報検索画面を開く（表示時に検索される）</summary>
    Private Function OpenMaster() As Frm_Jidou_Master
        ' Shown non-modally, so the call returns at once and the grid can be inspected afterwards.
        Dim frm As New Frm_Jidou_Master
        frm.Show()
        Return frm
    End Function

    ''' <summary>一覧で認定証番号・適用期間（開始）の行を選ぶ</summary>
    Private Sub SelectRow(ByVal frm As Frm_Jidou_Master, ByVal strNinteisho As String, ByVal strStart As String)
        ' Column 22 holds the certificate number and column 12 shows the start month as
        ' "yyyy年MM月"; for example, strStart "202410" is compared as "2024年10月" through Mid.
        For Each row As DataGridViewRow In frm.dgvJidou_Master.Rows
            If row.Cells(22).Value.ToString = strNinteisho AndAlso row.Cells(12).Value.ToString = Mid(strStart, 1, 4) & "年" & Mid(strStart, 5, 2) & "月" Then
                ' Setting CurrentCell on the name column makes that row the current row, which the
                ' buttons act on.
                frm.dgvJidou_Master.CurrentCell = row.Cells(3)
                Exit Sub
            End If
        Next
        ' Fails the test with the number and month that were sought, instead of letting a later
        ' click act on the wrong row.
        Throw New Exception("行がありません：" & strNinteisho & " " & strStart)
    End Sub

    <Fact>
    Public Sub 検索で退所していない児童が一覧に出る()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        ' This child has a retirement date, so the default search, which leaves out retired
        ' children, must list only JIDOU.
        SeedJidou(JIDOU2, "202404", "202503", #4/1/2024#, #3/31/2025#)

        Dim frm = OpenMaster()

        Assert.Equal({JIDOU}, frm.dgvJidou_Master.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(22).Value.ToString).ToArray)
        ' Column 3 is the name column; SelectRow and the edit test also rely on it.
        Assert.Equal("テスト　太郎", frm.dgvJidou_Master.Rows(0).Cells(3).Value)
        Assert.True(frm.btnSyusei.Enabled)
    End Sub

    ''' <summary>児童情報登録の画面で、必須項目を入れる（2号・保育標準時間、2024年4月入所）</summary>
    Private Sub InputJidou(ByVal dlg As Frm_Jidou_Master_Main, ByVal strNinteisho As String)
        ' Family and given names are entered separately; other tests show that the stored
        ' JIDOU_NAME joins them with a full-width space.
        dlg.txtJidouShi.Text = "登録" : dlg.txtJidouMei.Text = "花子"
        dlg.txtJidouShi_Kana.Text = "ﾄｳﾛｸ" : dlg.txtJidouMei_Kana.Text = "ﾊﾅｺ"
        dlg.dtpJidouSeinenYMD.Value = #6/1/2021#
        dlg.txtJidouCd.Text = strNinteisho
        ' The registration test expects NINTEI_KBN '2', so index 1 of this list maps to class 2
        ' here.
        dlg.cmbNinteiKb.SelectedIndex = 1
        ' Chosen by its text rather than by index; the registration test expects it to be stored
        ' as '02'.
        dlg.cboHoikuHituyoRyo.SelectedIndex = dlg.cboHoikuHituyoRyo.FindString("保育標準時間")
        dlg.cboGenmenKb.SelectedIndex = 0
        dlg.dtpNyushoYMD.Value = #4/1/2024#
        ' A start of April 2024 is what makes the stored history read "202404,,".
        dlg.dtpTekiyouYMD_Kaishi.Value = #4/1/2024#
    End Sub

    <Fact>
    Public Sub 新規登録で児童が登録される()
        Dim frm = OpenMaster()
        ' The action must be registered before the button is pressed, because the click blocks
        ' until the modal input form closes.
        dicDialog(NameOf(Frm_Jidou_Master_Main)) = Sub(dlg)
                                                        InputJidou(dlg, JIDOU)
                                                        CType(dlg, Frm_Jidou_Master_Main).btnExec.PerformClick()
                                                    End Sub
        frm.btnShinki.PerformClick()

        ' Exactly one open-ended row from 202404 with no retirement date.
        Assert.Equal({"202404,,"}, Rireki(JIDOU))
        Assert.Equal("登録　花子/ﾄｳﾛｸ ﾊﾅｺ/2/02", Sql("SELECT JIDOU_NAME || '/' || JIDOU_KANA_NAME || '/' || NINTEI_KBN || '/' || HOIKUHITSUYORYO_KBN FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S"))
        ' The grid is searched again after registration and now shows the new child.
        Assert.Equal(1, frm.dgvJidou_Master.RowCount)
    End Sub

    ''' <summary>一覧で選んだ児童を児童情報の画面で開き、dlgAction の後に登録ボタンを押す</summary>
    Private Sub ExecMain(ByVal btn As Button, Optional ByVal dlgAction As Action(Of Frm_Jidou_Master_Main) = Nothing)
        ' After btnExec, a form that is still open and visible means registration was refused, for
        ' example by a validation message. The back button is then pressed so the blocked click
        ' returns; the timer's five-second rule is a further backstop.
        dicDialog(NameOf(Frm_Jidou_Master_Main)) = Sub(dlg)
                                                        Dim main = DirectCast(dlg, Frm_Jidou_Master_Main)
                                                        If dlgAction IsNot Nothing Then dlgAction(main)
                                                        main.btnExec.PerformClick()
                                                        '登録できなかった時は戻る
                                                        If Not main.IsDisposed AndAlso main.Visible Then main.btnBackSansho.PerformClick()
                                                    End Sub
        ' Blocks until the input form closes, so the assertions that follow see the saved rows.
        btn.PerformClick()
    End Sub

    <Fact>
    Public Sub 修正で児童の氏名が更新される()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")

        ' Only the given name changes, so the stored name becomes the seeded family name, a
        ' full-width space and "次郎".
        ExecMain(frm.btnSyusei, Sub(main) main.txtJidouMei.Text = "次郎")

        Assert.Equal("テスト　次郎", Sql("SELECT JIDOU_NAME FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S"))
        ' The grid is refreshed and keeps the edited row current.
        Assert.Equal("テスト　次郎", frm.dgvJidou_Master.CurrentRow.Cells(3).Value)
    End Sub

    <Fact>
    Public Sub 参照では登録できず戻ると検索画面に戻る()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")
        Dim blnExec As Boolean = True
        Dim strJidouCd As String = ""
        dicDialog(NameOf(Frm_Jidou_Master_Main)) = Sub(dlg)
                                                        Dim main = DirectCast(dlg, Frm_Jidou_Master_Main)
                                                        ' Captured inside the action, because the form is
                                                        ' closed by the time the click returns.
                                                        blnExec = main.btnExec.Visible
                                                        strJidouCd = main.txtJidouCd.Text
                                                        main.btnBackSansho.PerformClick()
                                                    End Sub
        frm.btnSansho.PerformClick()

        Assert.False(blnExec)
        Assert.Equal(JIDOU, strJidouCd)
        ' Returning from the reference view must restore the flag and form count that the
        ' constructor set.
        Assert.Equal(0, shtMasterFlg)
        Assert.Equal(2, intFormCnt)
    End Sub

    <Fact>
    Public Sub 複写で別の認定証番号の児童が登録される()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")

        ExecMain(frm.btnFukusha, Sub(main) main.txtJidouCd.Text = JIDOU2)

        ' The copy starts in the month the test runs; run in November 2025 it reads "202511,,".
        ' The original row stays unchanged.
        Assert.Equal({Today.ToString("yyyyMM") & ",,"}, Rireki(JIDOU2))
        Assert.Equal("テスト　太郎", Sql("SELECT JIDOU_NAME FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @P0", JIDOU2))
        Assert.Equal({"202404,,"}, Rireki(JIDOU))
    End Sub

    <Fact>
    Public Sub 履歴追加で翌月からの履歴が増え前の履歴は前月で終わる()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")

        ExecMain(frm.btnRireki)

        ' The current row is closed in this month and the new one opens next month; run in
        ' November 2025 this is {"202404,202511,", "202512,,"}, so the expectation depends on the
        ' run date.
        Assert.Equal({"202404," & Today.ToString("yyyyMM") & ",", Today.AddMonths(1).ToString("yyyyMM") & ",,"}, Rireki(JIDOU))
    End Sub

    <Fact>
    Public Sub 退所した児童の履歴追加は再入所の履歴になる()
        SeedJidou(JIDOU, "202404", "202503", #4/1/2024#, #3/31/2025#)
        Dim frm = OpenMaster()
        ' A retired child is left out of the default search, so the filter is cleared and the
        ' search run again before selecting.
        frm.chkTaisho.Checked = False
        frm.btnJidouKensaku.PerformClick()
        SelectRow(frm, JIDOU, "202404")

        ExecMain(frm.btnRireki, Sub(main)
                                    main.dtpNyushoYMD.Value = #9/1/2025#
                                    main.dtpTekiyouYMD_Kaishi.Value = #9/1/2025#
                                End Sub)

        ' The earlier row keeps its end month and retirement date, and a new open-ended row starts
        ' in 202509 instead of next month.
        Assert.Equal({"202404,202503,2025-03-31", "202509,,"}, Rireki(JIDOU))
        ' The new entry date is stored on the new row, so the latest entry date is 2025-09-01.
        Assert.Equal(#9/1/2025#, Sql("SELECT MAX(NYUSHO_DATE) FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S"))
    End Sub

    <Fact>
    Public Sub 履歴分割で指定月からの履歴に分かれ新しい履歴が選ばれる()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")
        ' Split dialog: a month of October 2024 inside the open row from 202404 should close that
        ' row at 202409.
        dicDialog(NameOf(Frm_Dialog_Kakorirekitsuika)) = Sub(dlg)
                                                              Dim bunkatsu = DirectCast(dlg, Frm_Dialog_Kakorirekitsuika)
                                                              bunkatsu.dtpTekiyouYMD_Kaishi.Value = #10/1/2024#
                                                              bunkatsu.btnExec.PerformClick()
                                                          End Sub
        frm.btnKakoRireki.PerformClick()

        Assert.Equal({"202404,202409,", "202410,,"}, Rireki(JIDOU))
        ' The new row from 2024-10 becomes the current row after the split.
        Assert.Equal("2024年10月", frm.dgvJidou_Master.CurrentRow.Cells(12).Value)
        Assert.Contains("適用期間（開始）：2024年10月の履歴を追加しました。", lstMessage.Last)
    End Sub

    <Fact>
    Public Sub 削除で最新の履歴が消え前の履歴は無期限に戻る()
        ' The earlier row ends in 202409 and the latest starts in 202410, so deleting the latest
        ' must reopen the earlier one.
        SeedJidou(JIDOU, "202404", "202409", #4/1/2024#)
        SeedJidou(JIDOU, "202410", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202410")

        frm.btnSakujo.PerformClick()

        Assert.Equal({"202404,,"}, Rireki(JIDOU))
        ' Neither row has a retirement date, so no warning about clearing it may appear.
        Assert.DoesNotContain("同一入退所履歴の退所日はクリアされます。", lstMessage)
        Assert.Equal(1, frm.dgvJidou_Master.RowCount)
    End Sub

    <Fact>
    Public Sub 全選択して退所で年度の児童に退所日が入る()
        ' JIDOU has two rows, the second starting 202504. JIDOU2 already retired on 2025-03-15,
        ' with a single row ending 202503.
        SeedJidou(JIDOU, "202404", "202503", #4/1/2024#)
        SeedJidou(JIDOU, "202504", Nothing, #4/1/2024#)
        SeedJidou(JIDOU2, "202404", "202503", #4/1/2024#, #3/15/2025#)
        Dim frm = OpenMaster()
        ' Retired children are included; the filter is fiscal year 2024 and the ２歳児 age band,
        ' which both seeded children must match.
        frm.chkTaisho.Checked = False
        frm.txtNendoShitei.Text = "2024"
        frm.cmbNenrei.SelectedIndex = frm.cmbNenrei.FindString("２歳児")
        frm.btnJidouKensaku.PerformClick()

        frm.btnZenSentaku.PerformClick()
        ' Select-all warns that retired children are in the selection but still leaves the retire
        ' button enabled.
        Assert.Contains(lstMessage, Function(m) m.Contains("退所している児童が含まれています。"))
        Assert.True(frm.btnTaisho.Enabled)
        dicDialog(NameOf(Frm_Dialog_Taisho)) = Sub(dlg)
                                                    Dim taisho = DirectCast(dlg, Frm_Dialog_Taisho)
                                                    ' A retirement date of 2025-03-31 is earlier than
                                                    ' JIDOU's latest row (from 202504), so JIDOU is
                                                    ' refused with the message below. JIDOU2's date is
                                                    ' replaced by 2025-03-31.
                                                    taisho.dtpTaishoYMD.Value = #3/31/2025#
                                                    taisho.btnExec.PerformClick()
                                                End Sub
        frm.btnTaisho.PerformClick()

        '最新の履歴が退所日より後に始まる児童は退所にせず、他の児童は退所にする
        Assert.Contains("指定した退所日は同一入所日の最新履歴の適用期間(開始）より過去の日付です。", lstMessage)
        Assert.Equal({"202404,202503,", "202504,,"}, Rireki(JIDOU))
        Assert.Equal({"202404,202503,2025-03-31"}, Rireki(JIDOU2))
    End Sub

    ''' <summary>処理中ダイアログはＯＫが押せるようになったら閉じる</summary>
    Private Sub CloseWhenDone(ByVal dlg As Form)
        ' Tick removes the key before calling this, so when OK is not enabled yet the method
        ' registers itself again. The next tick, 100 ms later, checks once more until processing
        ' has finished.
        Dim progress = DirectCast(dlg, Frm_Dialog_Progress)
        If progress.btnOK.Enabled Then
            progress.btnOK.PerformClick()
        Else
            dicDialog(NameOf(Frm_Dialog_Progress)) = AddressOf CloseWhenDone
        End If
    End Sub

    ''' <summary>児童情報の画面から2025年度の年度更新を実行する</summary>
    Private Sub NendoKoushin2025()
        Dim frm = OpenMaster()
        ' The year-end update is driven by three dialogs in turn: the target fiscal year (April
        ' 2025), the confirmation form (Button2) and the progress dialog. All three are registered
        ' before the click.
        dicDialog(NameOf(Frm_Dialog_NendoKoushin)) = Sub(dlg)
                                                          Dim nendo = DirectCast(dlg, Frm_Dialog_NendoKoushin)
                                                          nendo.dtpTaishouNendo.Value = #4/1/2025#
                                                          nendo.btnKakunin.PerformClick()
                                                      End Sub
        dicDialog(NameOf(Frm_NendoKoushin_Confirm)) = Sub(dlg) DirectCast(dlg, Frm_NendoKoushin_Confirm).Button2.PerformClick()
        dicDialog(NameOf(Frm_Dialog_Progress)) = AddressOf CloseWhenDone
        ' Forcing the button on makes the test independent of the date it runs.
        frm.btnNendoKoushin.Enabled = True    '3月15日～5月31日に押せる
        frm.btnNendoKoushin.PerformClick()
    End Sub

    <Fact>
    Public Sub 年度更新で4月からの履歴が作られる()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        NendoKoushin2025()

        ' The open row from 202404 is closed at 202503 and a new open-ended row starts at 202504.
        Assert.Equal({"202404,202503,", "202504,,"}, Rireki(JIDOU))
    End Sub

    <Fact>
    Public Sub 年度更新は児童マスタPKが大きくても4月より後の履歴がある児童の履歴を分ける()
        ' The first row runs past April, to 202505, and a later row starts in 202506.
        SeedJidou(JIDOU, "202404", "202505", #4/1/2024#)
        SeedJidou(JIDOU, "202506", Nothing, #4/1/2024#)
        '長く使われたデータベースの児童マスタPK（16ビットに入らない値）
        Sql("UPDATE M_JIDOUJOHO SET SISETSUJIDOU_MASTER_PK = SISETSUJIDOU_MASTER_PK + 2000000000 WHERE SHISETSU_NO = @S")
        NendoKoushin2025()

        ' The row spanning April is cut into 202404–202503 and 202504–202505, and the 202506 row
        ' is left as it was.
        Assert.Equal({"202404,202503,", "202504,202505,", "202506,,"}, Rireki(JIDOU))
    End Sub

    <Fact>
    Public Sub 年度更新で4月開始の履歴の3号児童が3歳を過ぎると2号になり保育料が0になる()
        SeedJidou(JIDOU, "202504", Nothing, #4/1/2025#)
        ' The child is made class 3 with non-zero fees (10000 and 8000) on a row starting 202504.
        Sql("UPDATE M_JIDOUJOHO SET NINTEI_KBN = '3', SHIKIJUN_HOIKURYO = 10000, RIYOUSHAFUTANGAKU = 8000 WHERE SHISETSU_NO = @S")
        NendoKoushin2025()

        ' TRIM makes the class comparison ignore padding, so the result reads "2,0,0": class 2
        ' with both fees zero.
        Assert.Equal("2,0,0", Sql("SELECT TRIM(NINTEI_KBN) || ',' || SHIKIJUN_HOIKURYO || ',' || RIYOUSHAFUTANGAKU FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S"))
    End Sub

    <Fact>
    Public Sub 施設検索で選んだ施設の児童が一覧に出る()
        ' A second facility with number SHISETSU & "1" and type '02', with one child JIDOU2;
        ' Dispose deletes only SHISETSU, so the Finally block removes these rows.
        Sql("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO, SHISETSU_NAME, SHISETSU_SBT, SHISETSU_TYPE, SHISETSU_TEKIYOU_START) VALUES (@S || '1', 'テスト第二保育園', '02', '01', '201504')")
        Sql("INSERT INTO M_JIDOUJOHO (SHISETSU_NO, JIDOU_TEKIYOU_START, JIDOU_NAME, JIDOU_KANA_NAME, JIDOU_SEINEN_DATE, NINTEISHO_NO, NYUSHO_DATE) VALUES (@S || '1', '202404', 'テスト　二郎', 'ﾃｽﾄ ｼﾞﾛｳ', '2021-06-01', @P0, '2024-04-01')", JIDOU2)
        Try
            ' With more than one facility, the search screen lets the facility be changed.
            intShisetsuCount = 2
            Dim frm = OpenMaster()
            dicDialog(NameOf(Frm_Serch_Shisetsu)) = Sub(dlg)
                                                         Dim serch = DirectCast(dlg, Frm_Serch_Shisetsu)
                                                         ' The code is typed, the search is run and the
                                                         ' choice confirmed, all inside one action.
                                                         serch.txtShisetsuCd.Text = SHISETSU & "1"
                                                         serch.btnShisetsuKensaku.PerformClick()
                                                         serch.btnExec.PerformClick()
                                                     End Sub
            frm.btnShisetsuKensaku.PerformClick()

            Assert.Equal(SHISETSU & "1", frm.txtShisetsuCd.Text)
            ' Type '02' is shown as 幼稚園; Trim drops any padding in the text box.
            Assert.Equal("幼稚園", frm.txtShisetsuKb.Text.Trim)
            Assert.Equal({JIDOU2}, frm.dgvJidou_Master.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(22).Value.ToString).ToArray)
            ' The overtime button is disabled for this facility's type.
            Assert.False(frm.btnEnchouTime.Enabled)
        Finally
            Sql("DELETE FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S || '1'")
            Sql("DELETE FROM M_SHISETSUJOHO WHERE SHISETSU_NO = @S || '1'")
        End Try
    End Sub

    <Fact>
    Public Sub 延長利用時間登録で選んだ児童の月の延長時間が登録される()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")
        dicDialog(NameOf(Frm_PreEnchouTime)) = Sub(dlg)
                                                    Dim encho = DirectCast(dlg, Frm_PreEnchouTime)
                                                    encho.dtpNendo.Value = #4/1/2024#
                                                    ' Rows run through the fiscal year from April, so
                                                    ' row 0 is 202404 and row 11 is 202503. Column 2 is
                                                    ' the morning time and column 3 the evening time.
                                                    encho.dgvEnchouTime.Rows(0).Cells(2).Value = "1.5"
                                                    encho.dgvEnchouTime.Rows(0).Cells(3).Value = "2"
                                                    encho.dgvEnchouTime.Rows(11).Cells(3).Value = "0.5"
                                                    encho.btnExec.PerformClick()
                                                End Sub
        frm.btnEnchouTime.PerformClick()

        ' March 2025 has no morning time, so COALESCE turns its NULL into an empty field, giving
        ' "202503::0.5".
        Assert.Equal("202404:1.5:2,202503::0.5", Sql("SELECT STRING_AGG(TAISYO_DATE || ':' || COALESCE(ENCHOURIYOU_TIME_ASA::TEXT, '') || ':' || ENCHOURIYOU_TIME_YU, ',' ORDER BY TAISYO_DATE) FROM T_PRE_ENCHOUTIME WHERE SHISETSU_NO = @S AND NINTEISHO_NO = @P0", JIDOU))
        ' For the April 2024 to March 2025 range, the helper is expected to return 2 once these
        ' rows exist.
        Assert.Equal(2, GetToshoEnchoTorokuUmu(SHISETSU, JIDOU, "202404", "202503"))
    End Sub

    <Fact>
    Public Sub Excel取込でシートの児童が登録される()
        ' A unique file name in the temp folder lets parallel or repeated runs not collide.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "JidouMasterTests_" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook
            Dim ws = wb.AddWorksheet("計算ワークシート")
            ws.Cell(1, 1).Value = "児童情報Excelシート"
            '列番号、桁数（5行目）、コード種別（7行目）、値（12行目）
            For Each col As String() In {({"3", "10", "", SHISETSU}), ({"7", "6", "", "202404"}), ({"19", "20", "", "取込 三郎"}), ({"21", "20", "", "ﾄﾘｺﾐ ｻﾌﾞﾛｳ"}),
                                        ({"35", "8", "", "20210601"}), ({"40", "1", "022032", "0"}), ({"43", "13", "", JIDOU}), ({"59", "1", "022001", "2"}),
                                        ({"63", "2", "020422", "02"}), ({"70", "2", "SK0010", "00"}), ({"99", "8", "", "20240401"})}
                ' Each entry lists a column number, its width (row 5), its code type (row 7) and
                ' its value (row 12).
                ws.Cell(5, CInt(col(0))).SetValue(col(1))
                ws.Cell(7, CInt(col(0))).SetValue(col(2))
                ' Text type keeps leading zeros; otherwise Excel would store a value such as the
                ' thirteen-digit certificate number as a number.
                ws.Cell(12, CInt(col(0))).SetValue(col(3)).SetDataType(ClosedXML.Excel.XLDataType.Text)
                ' Row 13 copies row 12 except column 43, which gets a nine-digit certificate
                ' number. That row is rejected with an error for data row 2, while row 12 is
                ' imported.
                ws.Cell(13, CInt(col(0))).SetValue(If(col(0) = "43", "123456789", col(3))).SetDataType(ClosedXML.Excel.XLDataType.Text)   '9桁の認定証番号：ログをメモ帳で見せる
            Next
            wb.SaveAs(strFile)
        End Using
        Dim frm = OpenMaster()
        ' The file dialog is found by its caption. Its controls are walked depth-first with a
        ' stack to find the editable plain ComboBox for the file name and the open button, which
        ' may have an English or a Japanese caption.
        dicDialog("児童情報Excel取り込み") = Sub(dlg)
                                               Dim ctls As New List(Of Control)
                                               Dim st As New Stack(Of Control)(dlg.Controls.Cast(Of Control))
                                               While st.Count > 0
                                                   ctls.Add(st.Peek)
                                                   For Each c As Control In st.Pop.Controls
                                                       st.Push(c)
                                                   Next
                                               End While
                                               ctls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                               ctls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text.Contains("開く")).PerformClick()
                                           End Sub
        Try
            frm.btnExcel.PerformClick()
        Finally
            ' The sheet is deleted even when the import throws.
            IO.File.Delete(strFile)
        End Try

        ' The rejected row is reported, and the import still finishes with the completion message.
        Assert.Contains(lstMessage, Function(m) m.StartsWith("エラー：2行目 [認定証番号]"))
        Assert.Equal("登録が完了しました。", lstMessage.Last)
        Assert.Equal({"202404,,"}, Rireki(JIDOU))
        ' The name from the sheet is stored with a full-width space between family and given
        ' names, together with class 2, need '02', burden '00' and the entry date.
        Assert.Equal("取込　三郎/ﾄﾘｺﾐ ｻﾌﾞﾛｳ/2/02/00/2024-04-01", Sql("SELECT JIDOU_NAME || '/' || JIDOU_KANA_NAME || '/' || NINTEI_KBN || '/' || HOIKUHITSUYORYO_KBN || '/' || FUTAN_KBN_KUNI || '/' || NYUSHO_DATE FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S"))
    End Sub

    <Fact>
    Public Sub 認定証番号は数字だけ入り13桁に0で埋められる()
        Dim frm = OpenMaster()
        ' OnKeyPress and OnValidated are protected, so they are called through reflection to act
        ' as typing and leaving the field.
        Dim e As New KeyPressEventArgs("a"c)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.txtJidouCd, {e})
        frm.txtJidouCd.Text = "66001"
        GetType(Control).GetMethod("OnValidated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.txtJidouCd, {EventArgs.Empty})

        ' The letter is marked Handled, so it never reaches the text box.
        Assert.True(e.Handled)
        ' After validation, "66001" is padded with zeros on the left to thirteen digits.
        Assert.Equal(JIDOU, frm.txtJidouCd.Text)
    End Sub

    <Fact>
    Public Sub 修正で施設にある別の児童の認定証番号には変えられない()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        SeedJidou(JIDOU2, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")

        ' JIDOU2 already exists in this facility, so btnExec is refused and ExecMain presses back.
        ExecMain(frm.btnSyusei, Sub(main) main.txtJidouCd.Text = JIDOU2)

        Assert.Contains("すでに同じ認定証番号のレコードが存在します。認定証番号を確認してください。", lstMessage)
        ' The refusal leaves JIDOU's history untouched.
        Assert.Equal({"202404,,"}, Rireki(JIDOU))
    End Sub

    <Fact>
    Public Sub 負担区分は保育必要量に合う区分だけから選べる()
        '負担区分（市）を選べる施設（小規模保育）にする
        Sql("UPDATE M_SHISETSUJOHO SET SHISETSU_SBT = '07' WHERE SHISETSU_NO = @S")
        ' ShisetsuInf is called again so the screens see the facility type changed to '07'.
        ShisetsuInf("WHERE SHISETSU_NO = '" & SHISETSU & "'")
        Dim frm = OpenMaster()
        Dim dicHutanKb As New Dictionary(Of String, String())
        Dim lstGenmen As New List(Of String)
        dicDialog(NameOf(Frm_Jidou_Master_Main)) = Sub(dlg)
                                                       Dim main = DirectCast(dlg, Frm_Jidou_Master_Main)
                                                       main.cmbNinteiKb.SelectedIndex = 1
                                                       For Each strHoiku As String In {"保育標準時間", "保育短時間"}
                                                           main.cboHoikuHituyoRyo.SelectedIndex = main.cboHoikuHituyoRyo.FindString(strHoiku)
                                                           ' The last three characters of each item, trimmed,
                                                           ' give its code; an item ending " 21" yields "21".
                                                           dicHutanKb(strHoiku) = main.cmbHutanKb.Items.Cast(Of String).Select(Function(t) t.Substring(t.Length - 3).Trim).ToArray
                                                       Next
                                                       '負担区分を選ぶと減免区分がそれに合わせて変わる
                                                       For i As Integer = 0 To 1
                                                           main.cmbHutanKb.SelectedIndex = i
                                                           ' Choosing a burden class sets the reduction class,
                                                           ' whose text ends in a two-digit code.
                                                           lstGenmen.Add(Strings.Right(main.cboGenmenKb.Text, 2))
                                                       Next
                                                       ' Nothing is registered; the form is closed so the
                                                       ' blocked click returns.
                                                       main.btnBackSansho.PerformClick()
                                                   End Sub
        frm.btnShinki.PerformClick()

        Assert.Equal({"21", "22"}, dicHutanKb("保育標準時間"))
        Assert.Equal({"48", "49"}, dicHutanKb("保育短時間"))
        ' The first two burden classes give reduction codes 01 and 02.
        Assert.Equal({"01", "02"}, lstGenmen)
    End Sub

    <Fact>
    Public Sub 履歴の開始月では分割しない()
        SeedJidou(JIDOU, "202404", Nothing, #4/1/2024#)
        Dim frm = OpenMaster()
        SelectRow(frm, JIDOU, "202404")
        dicDialog(NameOf(Frm_Dialog_Kakorirekitsuika)) = Sub(dlg)
                                                             Dim bunkatsu = DirectCast(dlg, Frm_Dialog_Kakorirekitsuika)
                                                             ' The requested month equals the row's own start
                                                             ' month, 202404, so no split can be made.
                                                             bunkatsu.dtpTekiyouYMD_Kaishi.Value = #4/1/2024#
                                                             bunkatsu.btnExec.PerformClick()
                                                         End Sub
        frm.btnKakoRireki.PerformClick()

        ' Only this message appears; no completion message follows.
        Assert.Equal({"指定した年月と同一の適用期間（開始）の履歴が既に存在します。"}, lstMessage)
        Assert.Equal({"202404,,"}, Rireki(JIDOU))
    End Sub

End Class
