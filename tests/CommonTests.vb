Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Ionic.Zip
Imports Npgsql
Imports Xunit
Imports 請求ソフト

''' <summary>
''' ログイン、メニュー、ユーザ情報、DB保存・DB復元、ログイン画面のツール、7引数起動、
''' 共通画面（Frm_Base_Main）のテスト。画面を表示してボタンを押し、DB・ファイルの結果を確認する。
''' 作業フォルダは out/請求ソフト（scripts/layout.sh の並び）。共有DBのテスト用施設 SHISETSU・
''' 利用者 USER_ID のデータだけを作成・削除する（DB復元・DB更新処理は DB 全体に及ぶ）。
''' </summary>
<Collection("請求ソフト")>
Public Class CommonTests
    Implements IDisposable

    Private Const SHISETSU As String = "9999900044"      'テスト用施設番号
    Private Const JIDOU As String = "0000000099044"      'テスト用認定証番号
    Private Const USER_ID As String = "tcommon44"        'テスト用利用者ID

    ''' <summary>作業フォルダ out/請求ソフト</summary>
    Private ReadOnly strWork As String
    ''' <summary>表示されたメッセージの本文</summary>
    Private ReadOnly lstMsg As New List(Of String)
    ''' <summary>モーダル画面が開いた時の操作（一度だけ）</summary>
    Private ReadOnly dicDialog As New Dictionary(Of Type, Action(Of Form))

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("ja-JP")
        Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo("ja-JP")
        '前のテストの画面は残さない（登録した画面の操作を取られないように）
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
        strWork = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "out", "請求ソフト"))
        Directory.SetCurrentDirectory(strWork)
        strUser_Id = USER_ID : strUser_Name = "共通テスト"
        Cleanup()
        Sql("INSERT INTO M_USER (USER_ID, USER_NAME, USER_PASSWORD) VALUES (@U, '共通テスト', 'pw44')")
        ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
        ncnShisetsuConn.Open()
        intFormCnt = 1
        aryFormNm(1) = "メニュー"
        intValivatingFlg = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        NpgsqlConnection.ClearAllPools()
        Cleanup()
        ncnShisetsuConn.Close()
    End Sub

    Private Sub Cleanup()
        Sql("DELETE FROM M_USER WHERE USER_ID LIKE @U || '%'")
        For Each strTable As String In {"M_SHOKUINJOHO", "M_JIDOUJOHO", "M_SHISETSUJOHO"}
            Sql("DELETE FROM " & strTable & " WHERE SHISETSU_NO = @S")
        Next
    End Sub

    Private Function Sql(ByVal strSql As String, ParamArray prm As Object()) As Object
        Return Scalar(strSql, prm, "@S", SHISETSU, "@J", JIDOU, "@U", USER_ID)
    End Function

    ''' <summary>処理を呼び、出るメッセージには Yes（無ければ先頭のボタン）で答えて本文を残し、登録したモーダル画面を操作する</summary>
    Private Sub Run(ByVal action As Action, Optional ByVal savePath As String = "", Optional ByVal onForm As Func(Of Form, Boolean) = Nothing)
        ExcelTests.RunWithDialogs(action, savePath, New List(Of String),
            Function(f As Form)
                If onForm IsNot Nothing AndAlso onForm(f) Then Return True
                If f.GetType.Name = "MessageBoxForm" Then
                    lstMsg.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    Dim btns = f.Controls.OfType(Of Button).ToList
                    Dim btn = If(btns.FirstOrDefault(Function(b) b.Text = "Yes"), btns.First)
                    btn.PerformClick()
                    Return True
                End If
                If f.Visible AndAlso dicDialog.ContainsKey(f.GetType) Then
                    Dim act = dicDialog(f.GetType)
                    dicDialog.Remove(f.GetType)
                    '操作の中で出るメッセージは次のタイマーで閉じるので、このタイマー処理の外で操作する
                    f.BeginInvoke(Sub() act(f))
                    Return True
                End If
                Return False
            End Function)
    End Sub

    ''' <summary>進捗画面は OK が押せるようになったら押す</summary>
    Private Sub CloseProgressWhenDone()
        dicDialog(GetType(Frm_Dialog_Progress)) =
            Sub(f)
                Dim frm = DirectCast(f, Frm_Dialog_Progress)
                If frm.btnOK.Enabled Then
                    frm.btnOK.PerformClick()
                Else
                    CloseProgressWhenDone()
                End If
            End Sub
    End Sub

    Private Function OpenLogin() As Frm_Login
        Dim frm As New Frm_Login
        Run(Sub() frm.Show())
        Return frm
    End Function

    Private Function Login(ByVal strId As String, ByVal strPw As String) As Frm_Login
        Dim frm = OpenLogin()
        '共有DBに他の幼稚園等の児童があれば出る利用者負担額更新は閉じる
        If Not dicDialog.ContainsKey(GetType(Frm_Dialog_Hutangaku)) Then dicDialog(GetType(Frm_Dialog_Hutangaku)) = Sub(f) f.Close()
        frm.txtLoginID.Text = strId
        frm.txtPassword.Text = strPw
        Run(Sub() frm.btnLogIn.PerformClick())
        Return frm
    End Function

    Private Sub AddShisetsu(ByVal strSbt As String)
        Sql("INSERT INTO M_SHISETSUJOHO (SHISETSU_NO, SHISETSU_NAME, SHISETSU_SBT, SHISETSU_TYPE, SHISETSU_TEKIYOU_START, SHISETSU_TEKIYOU_END) VALUES " &
            "(@S, 'テスト旧園', @P0, '01', '202304', '202403'), (@S, 'テスト保育園', @P0, '01', '202404', NULL)", strSbt)
    End Sub

    '==================== ログイン ====================

    <Fact>
    Public Sub ログインで利用者IDとパスワードが合えばメニューが開く()
        Login(USER_ID, "pw44")

        Assert.NotEmpty(Application.OpenForms.OfType(Of Frm_Menu))
        Assert.Empty(Application.OpenForms.OfType(Of Frm_Login))
        Assert.Equal(USER_ID, strUser_Id)
        Assert.Equal("共通テスト", strUser_Name)
    End Sub

    <Fact>
    Public Sub ログインはパスワード違いと未入力を拒む()
        Dim frm = Login(USER_ID, "wrong")
        frm.txtLoginID.Text = ""
        Run(Sub() frm.btnLogIn.PerformClick())

        Assert.Equal({"ユーザ名もしくはパスワードが間違っています。" & vbCrLf & "確認の上もう一度入力してください。", "ユーザIDを入力してください。"}, lstMsg)
        Assert.Empty(Application.OpenForms.OfType(Of Frm_Menu))
    End Sub

    <Fact>
    Public Sub ログイン時に2019年10月以降の利用者負担額を更新する()
        AddShisetsu("02")
        Sql("INSERT INTO M_JIDOUJOHO (SHISETSU_NO, NINTEISHO_NO, JIDOU_TEKIYOU_START, JIDOU_TEKIYOU_END, NINTEI_KBN, SHIKIJUN_HOIKURYO, RIYOUSHAFUTANGAKU) VALUES (@S, @J, '201904', NULL, '1', 5000, 5000)")
        dicDialog(GetType(Frm_Dialog_Hutangaku)) = Sub(f)
            CloseProgressWhenDone()
            DirectCast(f, Frm_Dialog_Hutangaku).btnKakunin.PerformClick()
        End Sub

        Login(USER_ID, "pw44")

        Assert.Contains("利用者負担額更新処理が完了しました。", lstMsg)
        Assert.Equal(0, CInt(Sql("SELECT RIYOUSHAFUTANGAKU FROM M_JIDOUJOHO WHERE NINTEISHO_NO = @J ORDER BY JIDOU_TEKIYOU_START DESC LIMIT 1")))
    End Sub

    '==================== メニュー ====================

    <Fact>
    Public Sub メニューは施設を選んで画面を開く()
        AddShisetsu("01")
        Dim strNo As String = ""
        dicDialog(GetType(Frm_Serch_Shisetsu)) =
            Sub(f)
                Dim dgv = f.Controls.Find("dgvShisetsu", True).OfType(Of DataGridView).First
                dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = SHISETSU).Cells(0)
                DirectCast(f, Frm_Serch_Shisetsu).btnExec.PerformClick()
            End Sub
        dicDialog(GetType(Frm_Print_ChinginKaizenKeikaku)) = Sub(f)
            strNo = f.Controls.Find("txtShisetsuCd", True).First.Text
            f.Close()
        End Sub
        Dim menu As New Frm_Menu
        menu.Show()

        Run(Sub() menu.btnChohyoChinginKeikaku.PerformClick())

        '施設が１件ならその施設を、複数なら選んだ施設を読み込んで画面を開く
        Assert.Equal(SHISETSU, strNo)
    End Sub

    <Fact>
    Public Sub 施設数は施設番号ごとに数える()
        Dim intBefore As Integer = getShisetsuSu()
        AddShisetsu("01")

        Assert.Equal(intBefore + 1, getShisetsuSu())
    End Sub

    <Fact>
    Public Sub メニューを開くと2019年4月をまたぐ職員の履歴を分ける()
        Sql("INSERT INTO M_SHOKUINJOHO (SHISETSU_NO, SHOKUIN_NO, SHOKUIN_NAME, YOBI_06, YOBI_07, YOBI_22) VALUES (@S, '044', 'テスト職員', '2018-04-01', NULL, '07')")

        Dim menu As New Frm_Menu
        Run(Sub() menu.Show())

        Assert.Equal("2018-04-01～2019-03-31,2019-04-01～", Sql("SELECT string_agg(to_char(YOBI_06, 'YYYY-MM-DD') || '～' || coalesce(to_char(YOBI_07, 'YYYY-MM-DD'), ''), ',' ORDER BY YOBI_06) FROM M_SHOKUINJOHO WHERE SHISETSU_NO = @S"))
    End Sub

    '==================== ユーザ情報 ====================

    Private Function OpenUserMaster() As Frm_User_Master
        Dim frm As New Frm_User_Master
        frm.Show()
        frm.txtUserID.Text = USER_ID
        Run(Sub() frm.btnUserKensaku.PerformClick())
        Return frm
    End Function

    Private Sub EnterUser(ByVal strId As String, ByVal strNm As String, ByVal strPw As String)
        dicDialog(GetType(Frm_User_Master_Main)) =
            Sub(f)
                Dim frm = DirectCast(f, Frm_User_Master_Main)
                frm.txtUserID.Text = strId
                frm.txtUserNm.Text = strNm
                frm.txtlPassWord.Text = strPw
                frm.txtPassWordKakunin.Text = strPw
                frm.btnExec.PerformClick()
                If frm.Visible Then frm.btnBack.PerformClick()
            End Sub
    End Sub

    <Fact>
    Public Sub ユーザを検索して登録し重複IDは拒む()
        Dim frm = OpenUserMaster()
        Assert.Equal(1, frm.dgvUser_Master.RowCount)

        EnterUser(USER_ID, "重複", "x")
        Run(Sub() frm.btnShinki.PerformClick())
        EnterUser(USER_ID & "b", "新規テスト", "pwb")
        Run(Sub() frm.btnShinki.PerformClick())

        Assert.Contains("既に登録されているユーザIDです。", lstMsg)
        Assert.Equal("新規テスト/pwb", Sql("SELECT USER_NAME || '/' || USER_PASSWORD FROM M_USER WHERE USER_ID = @U || 'b'"))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM M_USER WHERE USER_ID = @U"))
        Assert.Equal(2, frm.dgvUser_Master.RowCount)
    End Sub

    <Fact>
    Public Sub ユーザを修正し参照する()
        Dim frm = OpenUserMaster()
        EnterUser(USER_ID, "修正後", "pw45")
        Run(Sub() frm.btnSyusei.PerformClick())
        Dim strView As String = ""
        dicDialog(GetType(Frm_User_Master_Main)) = Sub(f)
            strView = DirectCast(f, Frm_User_Master_Main).txtUserNm.Text & CStr(DirectCast(f, Frm_User_Master_Main).btnExec.Visible)
            DirectCast(f, Frm_User_Master_Main).btnBack.PerformClick()
        End Sub
        Run(Sub() frm.btnSansho.PerformClick())

        Assert.Equal("修正後/pw45", Sql("SELECT USER_NAME || '/' || USER_PASSWORD FROM M_USER WHERE USER_ID = @U"))
        Assert.Equal("修正後False", strView)
        Assert.Equal(0, shtMasterFlg)
    End Sub

    <Fact>
    Public Sub ユーザを削除し管理者は削除できない()
        Sql("UPDATE M_USER SET USER_ID = @U || 'a', YOBI_01 = '1' WHERE USER_ID = @U")
        Sql("INSERT INTO M_USER (USER_ID, USER_NAME, USER_PASSWORD) VALUES (@U || 'd', '削除テスト', 'x')")
        Dim frm = OpenUserMaster()
        frm.dgvUser_Master.CurrentCell = frm.dgvUser_Master.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = USER_ID & "a").Cells(0)
        Run(Sub() frm.btnSakujo.PerformClick())
        frm.dgvUser_Master.CurrentCell = frm.dgvUser_Master.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = USER_ID & "d").Cells(0)
        Run(Sub() frm.btnSakujo.PerformClick())

        Assert.Contains("管理者ユーザは削除できません。", lstMsg)
        Assert.Equal("tcommon44a", Sql("SELECT string_agg(USER_ID, ',') FROM M_USER WHERE USER_ID LIKE @U || '%'"))
    End Sub

    '==================== DB保存・DB復元 ====================

    ''' <summary>メニューの DB保存 でパスワード付きの zip を作る</summary>
    Private Sub DbHozon(ByVal menu As Frm_Menu, ByVal strZip As String, ByVal strPw As String)
        dicDialog(GetType(Frm_Dialog_DB)) = Sub(f)
            DirectCast(f, Frm_Dialog_DB).txtPassWord.Text = strPw
            DirectCast(f, Frm_Dialog_DB).btnExec.PerformClick()
            CloseProgressWhenDone()
        End Sub
        Run(Sub() menu.btnDBHozon.PerformClick(), strZip)
    End Sub

    <Fact>
    Public Sub DB保存はDBをパスワード付きAES256のzipにする()
        Dim strZip As String = Path.Combine(Path.GetTempPath(), "common44_hozon.zip")
        File.Delete(strZip)
        Dim menu As New Frm_Menu
        menu.Show()

        DbHozon(menu, strZip, "pass44")

        Using zip As ZipFile = ZipFile.Read(strZip)
            Assert.Equal(EncryptionAlgorithm.WinZipAes256, zip("DB_DMP_FILE.dmp").Encryption)
            Using ms As New MemoryStream
                zip("DB_DMP_FILE.dmp").ExtractWithPassword(ms, "pass44")
                Assert.Equal("PGDMP", Text.Encoding.ASCII.GetString(ms.ToArray, 0, 5))
            End Using
        End Using
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "DB_DMP_FILE.dmp")))
    End Sub

    ''' <summary>新しいメニューから strZip を DB復元する。Mono のファイル選択画面の操作が取りこぼされることがあるので、blnStarted が偽ならやり直す（3回まで）</summary>
    Private Sub DbFukugen(ByVal strZip As String, ByVal blnStarted As Func(Of Boolean))
        For intTry As Integer = 1 To 3
            Dim menu As New Frm_Menu
            menu.Show()
            dicDialog(GetType(Frm_Dialog_DB)) = Sub(f)
                DirectCast(f, Frm_Dialog_DB).txtPassWord.Text = "pass44"
                DirectCast(f, Frm_Dialog_DB).btnExec.PerformClick()
                CloseProgressWhenDone()
            End Sub
            Dim blnOpened As Boolean = False
            Run(Sub() menu.btnDBHukugen.PerformClick(), strZip,
                Function(f As Form)
                    If f.Text <> "ファイルを選択してください" OrElse blnOpened Then Return False
                    blnOpened = True
                    'Mono のファイル選択画面のファイル名欄と開くボタン
                    Dim ofd As Object = GetType(Frm_Menu).GetField("ofdOpenFileDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(menu)
                    Dim fld = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ofd)
                    DirectCast(fld("fileNameComboBox"), ComboBox).Text = strZip
                    f.BeginInvoke(Sub() DirectCast(fld("openSaveButton"), Button).PerformClick())
                    Return True
                End Function)
            NpgsqlConnection.ClearAllPools()
            If blnStarted() Then Exit For
        Next
    End Sub

    <Fact>
    Public Sub DB復元は保存時点に戻し復元の記録を残す()
        Dim strZip As String = Path.Combine(Path.GetTempPath(), "common44_fukugen.zip")
        File.Delete(strZip)
        Dim menu As New Frm_Menu
        menu.Show()
        DbHozon(menu, strZip, "pass44")
        Sql("INSERT INTO M_USER (USER_ID, USER_NAME, USER_PASSWORD) VALUES (@U || 'x', '保存後', 'x')")

        DbFukugen(strZip, Function() Sql("SELECT COUNT(*) FROM pg_tables WHERE tablename = 'db_fukugen'") > 0)
        NpgsqlConnection.ClearAllPools()

        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM M_USER WHERE USER_ID = @U || 'x'"))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM M_USER WHERE USER_ID = @U"))
        Assert.Equal("common44_fukugen.zip/pass44", Sql("SELECT FILENAME || '/' || PASSWORD FROM DB_FUKUGEN"))
    End Sub

    <Fact>
    Public Sub DB復元は壊れた保存ファイルなら失敗を知らせDBのバージョンを戻す()
        Dim strZip As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "common44_kowareta")).FullName, "db.zip")
        Using zip As New ZipFile
            zip.Password = "pass44"
            zip.Encryption = EncryptionAlgorithm.WinZipAes256
            zip.AddEntry("DB_DMP_FILE.dmp", "PGDMP壊れたファイル")
            zip.Save(strZip)
        End Using
        Dim strVer As String = Sql("SELECT VERSION FROM DB_VERSION")

        DbFukugen(strZip, Function() Not dicDialog.ContainsKey(GetType(Frm_Dialog_DB)))

        Assert.Contains("エラーが発生しました。" & vbCrLf & "データベースの復元に失敗しました。", lstMsg)
        Assert.Equal(strVer, Sql("SELECT VERSION FROM DB_VERSION"))
    End Sub

    <Fact>
    Public Sub 復元するzipは正しいパスワードでだけ開く()
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "common44_unzip")
        Directory.CreateDirectory(strDir)
        Dim strZip As String = Path.Combine(strDir, "db.zip")
        File.Delete(Path.Combine(strDir, "DB_DMP_FILE.dmp"))
        Using zip As New ZipFile
            zip.Password = "pass44"
            zip.Encryption = EncryptionAlgorithm.WinZipAes256
            zip.AddEntry("DB_DMP_FILE.dmp", "PGDMP")
            zip.Save(strZip)
        End Using
        Dim menu As New Frm_Menu
        Dim unzip = Function(strPw As String)
                        menu.lblPassWord.Text = strPw
                        Dim intRet As Integer
                        Run(Sub() intRet = CInt(GetType(Frm_Menu).GetMethod("ZipFile_UnZip", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, {strZip})))
                        Return intRet
                    End Function

        Assert.Equal(1, unzip("wrong"))
        Assert.False(File.Exists(Path.Combine(strDir, "DB_DMP_FILE.dmp")))
        Assert.Equal(0, unzip("pass44"))
        Assert.Equal("PGDMP", File.ReadAllText(Path.Combine(strDir, "DB_DMP_FILE.dmp")))
        Assert.Equal("パスワードが違います。" & vbCrLf & "正しいパスワードを入力してください。", lstMsg.Single)
    End Sub

    '==================== ログイン画面のツール ====================

    ''' <summary>ツールを開き、実行ボタンを押す</summary>
    Private Sub RunTool(ByVal item As ToolStripItem)
        dicDialog(GetType(Frm_Dialog_Update)) =
            Sub(f)
                CloseProgressWhenDone()
                DirectCast(f, Frm_Dialog_Update).btnExec.PerformClick()
                If f.Visible Then f.Close()
            End Sub
        Run(Sub() item.PerformClick())
    End Sub

    <Fact>
    Public Sub VerSys編集ツールはソフトバージョンを初期状態に戻す()
        Dim strIni As String = Path.Combine(Path.GetDirectoryName(Application.StartupPath), "UPDATE", "VerSys.ini")
        Directory.CreateDirectory(Path.GetDirectoryName(strIni))
        Dim strSaved As String = If(File.Exists(strIni), File.ReadAllText(strIni), Nothing)
        File.WriteAllText(strIni, "[Version]" & vbCrLf & "SoftVersion=9.9.9" & vbCrLf & "MasterVersion=1.0" & vbCrLf)
        Try
            RunTool(OpenLogin().mstItem1)

            Assert.Equal("[Version]" & vbCrLf & "SoftVersion=1.0.0" & vbCrLf & "MasterVersion=1.0" & vbCrLf, File.ReadAllText(strIni))
        Finally
            If strSaved Is Nothing Then File.Delete(strIni) Else File.WriteAllText(strIni, strSaved)
        End Try
    End Sub

    <Fact>
    Public Sub DB更新処理ツールは負担区分国を減免区分に変える()
        Sql("INSERT INTO M_JIDOUJOHO (SHISETSU_NO, NINTEISHO_NO, SHIGAIJIDOU_FLG, FUTAN_KBN, FUTAN_KBN_KUNI) VALUES (@S, @J, '0', '21', '99'), (@S, @J || 'b', '1', NULL, '33')")

        RunTool(OpenLogin().DB更新処理ToolStripMenuItem)

        Assert.Equal("01/99,02/33", Sql("SELECT string_agg(FUTAN_KBN_KUNI || '/' || YOBI_03, ',' ORDER BY NINTEISHO_NO) FROM M_JIDOUJOHO WHERE SHISETSU_NO = @S"))
    End Sub

    <Fact>
    Public Sub 切り替えツールは単価と物価高騰と降所一覧ボタンを切り替える()
        Dim frm = OpenLogin()
        strShinKyuuTanka = "1" : IsBukkakotoAri = "1" : flgKoshoMacronashi = False

        RunTool(frm.新旧単価切り替えツールToolStripMenuItem)
        RunTool(frm.物価高騰切り替えツールToolStripMenuItem)
        RunTool(frm.降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem)

        Assert.Equal({"2", "0", "True"}, {strShinKyuuTanka, IsBukkakotoAri, flgKoshoMacronashi.ToString})
    End Sub

    <Fact>
    Public Sub インデックス確認ツールはインデックスの利用状況を一覧にする()
        Sql("CREATE INDEX IF NOT EXISTS m_common44_idx ON M_USER (USER_NAME)")
        Dim intRows As Integer = -1
        dicDialog(GetType(Frm_View_Shisetsu)) = Sub(f)
            intRows = DirectCast(f, Frm_View_Shisetsu).dgvData.RowCount
            f.Close()
        End Sub
        Try
            Run(Sub() OpenLogin().インデックス確認ツールToolStripMenuItem.PerformClick())
        Finally
            Sql("DROP INDEX m_common44_idx")
        End Try

        Assert.True(intRows > 0)
    End Sub

    <Fact>
    Public Sub 引数7つの起動は計算ツールの処理をして閉じる()
        File.Delete(Path.Combine(strWork, "ShisetsuNo.txt"))
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(strWork, "請求ソフト.exe") & """ 01 2024/04 0 2 x x x") With {.WorkingDirectory = strWork, .UseShellExecute = False}
        Using p As Process = Process.Start(psi)
            Dim blnExited As Boolean = p.WaitForExit(120000)
            If Not blnExited Then p.Kill()

            'ログイン画面を出さずに閉じる
            Assert.True(blnExited)
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    '==================== 共通画面（Frm_Base_Main） ====================

    <Fact>
    Public Sub ログアウトでログイン画面に戻りメニューボタンでメニューに戻る()
        Dim frm As New Frm_User_Master
        frm.Show()
        Run(Sub() frm.btnBaseMenu.PerformClick())
        Assert.False(frm.Visible)
        Dim menu = Application.OpenForms.OfType(Of Frm_Menu).Single

        Run(Sub() menu.btnBaseLogOut.PerformClick())

        Assert.Equal({"メニュー画面に戻ります。よろしいですか？", "ログアウトを行います。よろしいですか？"}, lstMsg)
        Assert.Empty(Application.OpenForms.OfType(Of Frm_Menu))
        Assert.NotEmpty(Application.OpenForms.OfType(Of Frm_Login))
        Assert.Equal(0, intFormCnt)
    End Sub

    <Fact>
    Public Sub バージョンを表示し終了で画面を閉じる()
        Dim menu As New Frm_Menu
        menu.Show()
        strSeikyuVer = "1.0.0" : strMasterVer = ""
        Run(Sub() menu.btnBaseVersion.PerformClick())
        Run(Sub() menu.brnBaseExit.PerformClick())

        Assert.Equal("ソフトバージョン：1.0.0" & vbCrLf & "マスタバージョンが正しく取得できませんでした。" & vbCrLf, lstMsg(0))
        Assert.False(menu.Visible)
    End Sub

    <Fact>
    Public Sub 進捗画面は完了前にOKを押しても閉じない()
        Dim frm As New Frm_Dialog_Progress
        frm.btnOK.Visible = True
        Dim intAtClose As Integer = -1
        AddHandler frm.FormClosed, Sub() intAtClose = frm.prgProgressBar.Value
        dicDialog(GetType(Frm_Dialog_Progress)) = Sub(f)
            frm.btnOK.PerformClick()
            '開いたままなら完了にしてもう一度押す
            frm.BeginInvoke(Sub()
                frm.prgProgressBar.Value = frm.prgProgressBar.Maximum
                frm.btnOK.PerformClick()
            End Sub)
        End Sub
        Dim dr As DialogResult
        Run(Sub() dr = frm.ShowDialog())

        Assert.Equal("データ送信処理が完了していません。" & vbCrLf & "もうしばらくお待ちください。", lstMsg.Single)
        '完了後の OK で閉じ、結果は OK
        Assert.Equal(frm.prgProgressBar.Maximum, intAtClose)
        Assert.Equal(DialogResult.OK, dr)
    End Sub

End Class
