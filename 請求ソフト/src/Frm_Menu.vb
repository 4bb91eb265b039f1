Imports System.Threading
Imports System.IO
Imports System.Globalization
Imports System.Text
Imports Npgsql
Imports NpgsqlTypes
Imports Ionic.Zip


''' <summary>
''' Main menu form. Each navigation button records the window state and position, pushes a screen
''' title onto aryFormNm and opens the next screen. The DB save and restore buttons run pg_dump or
''' pg_restore on a BackgroundWorker behind a modal progress dialog, with password-protected ZIP
''' archives on either side.
''' </summary>
Public Class Frm_Menu
    Inherits Frm_Base_Main

    ' データベース保存・復元用フラグ
    ' 0：保存
    ' 1：復元
    Dim shtDBFlg As Short = 0
    ''' <summary>
    ''' Shared by btnDBHozon_Click and the worker. DoWork reads FileName to name the archive, and
    ''' its Finally disposes this dialog at the end of each save or restore run.
    ''' </summary>
    Private sfdSaveFileDialog As SaveFileDialog = New SaveFileDialog()
    ''' <summary>
    ''' The chosen archive path is read again inside DoWork to build the temp dump name during
    ''' auto-backup. It is also disposed in the worker's Finally.
    ''' </summary>
    Private ofdOpenFileDialog As OpenFileDialog = New OpenFileDialog()
    ''' <summary>
    ''' Password dialog, replaced with a fresh instance at the start of each save or restore. Its
    ''' PassWord is copied into lblPassWord, which is where both ZIP routines read the password
    ''' from.
    ''' </summary>
    Private FrmSeikyuDB As Frm_Dialog_DB = New Frm_Dialog_DB()
    ''' <summary>
    ''' Dump path wrapped in double quotes so a path with spaces stays one argument on the pg_dump
    ''' and pg_restore command lines. Mid(strFilePath, 2, Length - 2) strips the quotes wherever the
    ''' plain path is needed.
    ''' </summary>
    Private strFilePath As String

    ''' <summary>
    ''' One progress dialog is reused for every run. The click handlers set its labels and marquee
    ''' before starting the worker, and Timer1_Tick switches it to the finished state.
    ''' </summary>
    Private FrmDialogProgress As Frm_Dialog_Progress = New Frm_Dialog_Progress()
    Private bgwWorker As System.ComponentModel.BackgroundWorker = Nothing
    ''' <summary>
    ''' Version row captured just before a restore overwrites the stored version with 0.0 / 0.0.0.
    ''' The worker's Catch writes it back when a later step fails. It stays Nothing when
    ''' GetDbVersion returns Nothing.
    ''' </summary>
    Private BeforeDbVer As DataRow = Nothing
    ''' <summary>
    ''' Error flag that crosses threads. It is set by the worker's Catch, and by ZipFile_Create
    ''' during a save. Timer1_Tick reads it to pick the message, and btnDBHukugen_Click reads it to
    ''' decide whether to close. It goes back to False once the progress dialog returns OK.
    ''' </summary>
    Private IsUpdateDbException As Boolean = False

    ''' <summary>
    ''' Besides layout, Load runs an automatic staff-record update. Each facility/staff pair from
    ''' GetDistinctShisetsuNoShokuinNo is tested with Get20190401BetweenYobi06Yobi07. On a match,
    ''' ShokuinjohoAutoUpdate receives the day before DtTekiyouEnd, and then Shokuinjoho_exec_proc
    ''' receives DtTekiyouEnd and the record's YOBI_07. A False from either call throws, so the
    ''' exception surfaces from Load.
    ''' </summary>
    Private Sub Frm_Menu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption follows intDataTransmissionFlg: 0 gives the create wording and any other
        ' value gives the send wording. The click handler opens the same form either way.
        If intDataTransmissionFlg = 0 Then
            btnDataSoushin1.Text = "請求データ作成"
        Else
            btnDataSoushin1.Text = "請求データ送信"
        End If

        '以下から処理を追加
        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        btnBaseMenu.Visible = False
        Me.Location = New Point(intLocationX, intLocationY) '前画面のロケーションをセット

        Dim DtTekiyouEnd As DateTime = #4/1/2019#
        Dim DatarowManageShokuin As DataRow
        Dim IDatarowManageShokuin As DataRow()
        Dim PrcCnt As Integer

        ' The array is only walked when the call reports a positive count. With zero pairs, no
        ' staff record is touched.
        If (マスタ職員情報.GetDistinctShisetsuNoShokuinNo(IDatarowManageShokuin) > 0) Then
            For PrcCnt = 0 To IDatarowManageShokuin.Count - 1

                If マスタ職員情報.Get20190401BetweenYobi06Yobi07(IDatarowManageShokuin(PrcCnt).Item(0).ToString _
                                              , IDatarowManageShokuin(PrcCnt).Item(1).ToString _
                                              , DatarowManageShokuin) Then

                    ' DtHaishiDate is DtTekiyouEnd minus one day, so the closing date passed here
                    ' and the start date passed to Shokuinjoho_exec_proc fall on consecutive days
                    ' with no gap or overlap.
                    Dim DtHaishiDate As Date = DateAdd(DateInterval.Day, -1, DtTekiyouEnd)
                    ' Data_Koushin_Start opens the update session before the two calls.
                    ' Data_Koushin_End is reached only when both calls return True.
                    Call Data_Koushin_Start()

                    If (マスタ職員情報.ShokuinjohoAutoUpdate(DatarowManageShokuin("SHISETSU_NO") _
                                              , DatarowManageShokuin("SHOKUIN_MASTER_PK") _
                                              , Format(DtHaishiDate, "yyyy-MM-dd"))) Then

                        If (マスタ職員情報.Shokuinjoho_exec_proc(DatarowManageShokuin("SHOKUIN_MASTER_PK") _
                                                  , DtTekiyouEnd _
                                                  , strdbNull(DatarowManageShokuin("YOBI_07")))) Then
                            Call Data_Koushin_End()
                        Else
                            Throw New Exception()
                        End If
                    Else
                        Throw New Exception()
                    End If
                End If
            Next
        End If

    End Sub

    '請求明細出力フォーム表示処理
    Private Sub btnSeikyuMeisai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuMeisai.Click
        'フォームが最大化されているか
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            ' Whether the menu was maximized is stored in the shared FlgMaximized before the menu
            ' closes.
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If
        ' Common menu pattern. A facility count of 0 shows a message and stops. Exactly 1 loads
        ' that facility with getShisetsuSuData. More than 1 opens the facility search dialog and
        ' continues only on OK. This screen also needs Check_Shokuinjoho to return 0 before the
        ' detail form opens and the menu closes.
        Dim bis As New Frm_Seikyu
        Dim bisSerch As New Frm_Serch_Shisetsu

        '施設検索画面表示
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        ' intShisetsuCount is shared state. The value stored here decides the three-way branch
        ' below and stays set for the screen opened next.
        intShisetsuCount = getShisetsuSu()
        If intShisetsuCount = 0 Then
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf intShisetsuCount = 1 OrElse bisSerch.ShowDialog(Me) = DialogResult.OK Then
            If intShisetsuCount = 1 Then
                ' With a single facility no selection happens, so getShisetsuSuData loads it.
                ' Check_Shokuinjoho then reads the current facility through ndrShisetsuData.
                getShisetsuSuData()
            End If
            ' A return of 1 means a message has already been shown (missing job type, missing
            ' employment type, a facility mismatch or an error). The menu stays open and no second
            ' title is pushed.
            If Check_Shokuinjoho() = 1 Then
                Exit Sub
            End If
            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "請求明細情報検索"

            ' The position is saved before Show so the next form can open where the menu was. The
            ' menu closes last.
            Form_Location()

            bis.Show()

            Me.Close()
        Else
            'cancel時は処理なし
        End If
    End Sub
    '児童別請求明細出力
    Private Sub btnJidouMeisai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJidouMeisai.Click
        ' Same facility branch as the billing-detail button, but without the staff check and
        ' without updating FlgMaximized. Both period pickers on the child form start at the
        ' current date.
        Dim ChiCntrl As New Frm_Jidou
        Dim FrmShisetsuSearch As New Frm_Serch_Shisetsu

        intFormCnt = intFormCnt + 1

        aryFormNm(intFormCnt) = "施設・事業所検索"

        intShisetsuCount = getShisetsuSu()
        If intShisetsuCount = 0 Then
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf intShisetsuCount = 1 OrElse FrmShisetsuSearch.ShowDialog(Me) = DialogResult.OK Then
            If intShisetsuCount = 1 Then
                getShisetsuSuData()
            End If
            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "児童別請求情報検索"

            Form_Location()

            ChiCntrl.dtpKaishiYM.Value = Now
            ChiCntrl.dtpSyuryoYM.Value = Now

            ChiCntrl.Show()
            Me.Close()
        Else
            'cancel時は処理なし
        End If

    End Sub

    '帳票出力フォームを表示する処理
    Private Sub btnChohyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChohyo.Click
        'フォームが最大化されているか
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If
        ' Report issuing needs no facility selection. The title is pushed, the position saved, the
        ' form shown and the menu closed.
        Dim chohyou As New Frm_Chohyou

        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "帳票発行"

        Form_Location()

        chohyou.Show()
        Me.Close()
    End Sub
    '請求データ作成フォームを表示する処理
    Private Sub btnDataSoushin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataSoushin1.Click
        'フォームが最大化されているか
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If

        ' Opens the billing data form directly. The caption set in Load does not change which form
        ' opens.
        Dim datsou As New Frm_CSV_Output
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "請求データ登録"

        Form_Location()

        datsou.Show()
        Me.Close()
    End Sub
    '児童情報を表示する
    Private Sub btnJidouMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJidouMaster.Click
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If
        Dim jid As New Frm_Jidou_Master
        Dim bisSerch As New Frm_Serch_Shisetsu
        '施設検索画面を表示する
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        intShisetsuCount = getShisetsuSu()

        If intShisetsuCount = 0 Then

            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf intShisetsuCount = 1 OrElse bisSerch.ShowDialog(Me) = DialogResult.OK Then
            If intShisetsuCount = 1 Then
                getShisetsuSuData()
            End If
            ' shtMasterFlg is reset to 0 before a master screen opens. The child and staff masters
            ' do this only after a facility has been chosen.
            shtMasterFlg = 0

            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "児童情報検索"

            Form_Location()

            jid.Show()
            Me.Close()
        Else
            'cancel時は処理なし
        End If

    End Sub
    '職員情報を表示するメソッド
    Private Sub btnShokuinMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShokuinMaster.Click
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If
        Dim sho As New Frm_Shokuin_Master

        Dim bisSerch As New Frm_Serch_Shisetsu

        '施設検索を表示する
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        intShisetsuCount = getShisetsuSu()

        If intShisetsuCount = 0 Then


            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf intShisetsuCount = 1 OrElse bisSerch.ShowDialog(Me) = DialogResult.OK Then
            If intShisetsuCount = 1 Then
                getShisetsuSuData()
            End If

            shtMasterFlg = 0
            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "職員情報検索"
            Form_Location()

            sho.Show()
            Me.Close()
        Else
            'cancel時は処理なし
        End If
    End Sub
    '施設・事業所情報検索を表示する処理
    Private Sub btnShisetsuMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShisetsuMaster.Click
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If
        ' The facility and user masters open without any facility count check.
        Dim sis As New Frm_Shisetsu_Master
        shtMasterFlg = 0
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所情報検索"

        Form_Location()

        sis.Show()
        Me.Close()
    End Sub
    'ユーザーマスター
    Private Sub btnUserMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserMaster.Click
        '２０１５／１２／１４　追加
        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If
        Dim ust As New Frm_User_Master
        shtMasterFlg = 0
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "ユーザ情報検索"

        Form_Location()

        ust.Show()
        Me.Close()
    End Sub
    Private Sub btnRuleMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the menu's current position into intLocationX/intLocationY, the same globals Load
    ''' uses to place this form, so the next screen can appear at the same spot.
    ''' </summary>
    Private Sub Form_Location()
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
    End Sub

    ''' <summary>
    ''' Save flow on the UI thread: confirm, pick the archive path, ask for a password, then start
    ''' the worker and block on the progress dialog until Timer1_Tick enables its OK button.
    ''' shtDBFlg = 0 sends DoWork down the pg_dump branch.
    ''' </summary>
    Private Sub btnDBHozon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBHozon.Click

        ' DBバックアップ用にデータベース復元用フラグを初期化し、DBバックアップ画面の表示
        shtDBFlg = 0

        If MessageBox.Show("データベースの保存処理を開始します。よろしいですか？", "情報",
                                MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then

            ' A new password dialog is created for each run, so an earlier entry is not shown
            ' again.
            FrmSeikyuDB = New Frm_Dialog_DB()
            sfdSaveFileDialog.Title = "名前を付けて保存"
            sfdSaveFileDialog.InitialDirectory = Application.StartupPath
            ' The name "*.zip" only pre-fills the name box. ZipFile_Create appends .zip if the
            ' chosen name lacks it.
            sfdSaveFileDialog.FileName = "*.zip"
            sfdSaveFileDialog.Filter = "ZIPファイル|*.zip"

            sfdSaveFileDialog.CreatePrompt = False
            sfdSaveFileDialog.OverwritePrompt = True

            If sfdSaveFileDialog.ShowDialog() = DialogResult.OK Then

                ' The dump goes next to the chosen archive: the text up to and including the last
                ' "/", plus DB_DMP_FILE.dmp, in double quotes. For C:/bk/save.zip the value is
                ' C:/bk/DB_DMP_FILE.dmp surrounded by quotes.
                strFilePath = """" & sfdSaveFileDialog.FileName.Substring(0, InStrRev(sfdSaveFileDialog.FileName, "/", , CompareMethod.Text)) &
                        "DB_DMP_FILE.dmp" & """"

                intFormCnt = intFormCnt + 1
                aryFormNm(intFormCnt) = "パスワードを設定してください。"
                ' ダイアログのタイトルを設定
                strDialogTitle = "DB保存"
                FrmSeikyuDB.lblBaseHeader.Text = "パスワードを設定してください。"
                FrmSeikyuDB.txtPassWord.Text = ""
                If (FrmSeikyuDB.ShowDialog(Me) = DialogResult.OK) Then
                    'パスワード取得後、DBの保存を開始する
                    bgwBackgroundWorker.WorkerSupportsCancellation = True

                    intFormCnt = intFormCnt + 1
                    aryFormNm(intFormCnt) = "DB保存処理中"

                    ' ダイアログのタイトルを設定
                    strDialogTitle = "DB保存"

                    ' ダイアログの中央に表示するメッセージを設定
                    FrmDialogProgress.lblMessage1.Text = "数十秒から数十分かかる場合があります。"
                    FrmDialogProgress.lblMessage2.Text = "しばらくお待ちください。"
                    ' The bar uses Marquee style because the worker reports no progress.
                    ' Timer1_Tick later fills the bar and switches it to Continuous.
                    FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
                    FrmDialogProgress.prgProgressBar.Value = 0
                    FrmDialogProgress.btnOK.Visible = True
                    ' OK is visible but disabled, so the dialog cannot be dismissed until
                    ' Timer1_Tick enables it. Both cancel buttons are hidden, so a started run
                    ' cannot be cancelled from this dialog.
                    FrmDialogProgress.btnOK.Enabled = False
                    FrmDialogProgress.btnCancel.Visible = False
                    FrmDialogProgress.btnBaseCancel.Visible = False
                    ' The worker starts before ShowDialog, so the modal dialog is already up while
                    ' it runs. DoWork does not read the argument 100.
                    bgwBackgroundWorker.RunWorkerAsync(100)
                    If FrmDialogProgress.ShowDialog(Me) = DialogResult.OK Then
                        Dim newForm = New Frm_Menu()
                        ' intFormCnt goes back to 1, dropping the titles pushed for the password
                        ' and progress dialogs.
                        intFormCnt = 1
                        'DB保存処理用のフラグを初期化する。
                        IsUpdateDbException = False
                    End If

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restore flow: confirm, pick an archive, ask for its password, release the shared facility
    ''' connection, unzip the dump next to the archive, then run the worker with shtDBFlg = 1. After
    ''' the progress dialog returns, a failed restore closes the menu. A successful one records the
    ''' archive in db_fukugen and closes the menu when IsOldVersionDb reports the INI side as newer.
    ''' </summary>
    Private Sub btnDBHukugen_Click(sender As Object, e As EventArgs) Handles btnDBHukugen.Click

        shtDBFlg = 1

        If MessageBox.Show("データベースの復元処理を開始します。よろしいですか？" & ControlChars.CrLf & ControlChars.CrLf _
                                & "＜注意＞" & ControlChars.CrLf & "復元すると現在のデータは失われます。事前にDB保存してください。" & ControlChars.CrLf & ControlChars.CrLf _
                                & "＜注意＞" & ControlChars.CrLf & "復元に失敗する場合、復元するファイルをデスクトップに保存し、実行してください。", "情報",
                                MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then

            FrmSeikyuDB = New Frm_Dialog_DB()
            ofdOpenFileDialog.Title = "ファイルを選択してください"
            ofdOpenFileDialog.InitialDirectory = Application.StartupPath
            ofdOpenFileDialog.Filter = "ZIPファイル|*.zip"

            If (ofdOpenFileDialog.ShowDialog = DialogResult.OK) Then
                intFormCnt = intFormCnt + 1
                aryFormNm(intFormCnt) = "パスワードを入力してください。"
                ' ダイアログのタイトルを設定
                strDialogTitle = "DB復元"
                FrmSeikyuDB.txtPassWord.Text = ""
                If (FrmSeikyuDB.ShowDialog(Me) = DialogResult.OK) Then

                    ' The shared command, reader and connection are released before unzipping and
                    ' restoring. The unzip-failure branch and both worker outcomes reopen
                    ' ncnShisetsuConn from DBCONNECTION.
                    ncmShisetsuComm.Dispose()
                    ' データリーダを閉じる
                    If Not ndrShisetsuData Is Nothing Then
                        ndrShisetsuData.Close()
                    End If
                    ncnShisetsuConn.Close()

                    ' ZipFile_UnZip reads the password from lblPassWord and clears the label in
                    ' its Finally.
                    lblPassWord.Text = FrmSeikyuDB.PassWord
                    ' Any non-zero code (1 wrong password, 2 not a DB save file, 9 other error)
                    ' has already shown its message. The shared connection is reopened and the
                    ' restore stops before the worker starts.
                    If ZipFile_UnZip(ofdOpenFileDialog.FileName) <> 0 Then
                        ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
                        If (ncnShisetsuConn.State = ConnectionState.Closed) Then
                            ncnShisetsuConn.Open()
                        End If
                        Exit Sub
                    End If

                    ' Same derivation as the save path. ZipFile_UnZip has just extracted
                    ' DB_DMP_FILE.dmp into the archive's folder, and pg_restore reads this quoted
                    ' path.
                    strFilePath = """" & ofdOpenFileDialog.FileName.Substring(0, InStrRev(ofdOpenFileDialog.FileName, "/", , CompareMethod.Text)) &
                            "DB_DMP_FILE.dmp" & """"

                    'パスワード取得後、DBの復元を開始する
                    bgwBackgroundWorker.WorkerSupportsCancellation = True

                    intFormCnt = intFormCnt + 1
                    aryFormNm(intFormCnt) = "DB復元処理中"
                    ' ダイアログのタイトルを設定
                    strDialogTitle = "DB復元"

                    ' ダイアログの中央に表示するメッセージを設定
                    FrmDialogProgress.lblMessage1.Text = "数十秒から数十分かかる場合があります。"
                    FrmDialogProgress.lblMessage2.Text = "しばらくお待ちください。"
                    FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
                    FrmDialogProgress.prgProgressBar.Value = 0
                    FrmDialogProgress.btnOK.Visible = True
                    FrmDialogProgress.btnOK.Enabled = False
                    FrmDialogProgress.btnCancel.Visible = False
                    FrmDialogProgress.btnBaseCancel.Visible = False
                    bgwBackgroundWorker.RunWorkerAsync(100)
                    If FrmDialogProgress.ShowDialog(Me) = DialogResult.OK Then
                        Dim fMenu = New Frm_Menu()
                        intFormCnt = 1

                        'DB復元に失敗した場合、アプリケーションをクローズする。
                        If IsUpdateDbException Then
                            ' 請求ソフトを終了する。
                            Me.Close()
                        Else
                            'DB復元に成功している場合、
                            'db_fukugenテーブルにデータを登録する
                            If Not setDbFukugen(Path.GetFileName(ofdOpenFileDialog.FileName), FrmSeikyuDB.PassWord) Then
                                ' db_fukugenテーブルにデータの登録に失敗した場合は、
                                ' アプリケーションをクローズする。
                                Me.Close()
                            End If
                            If IsOldVersionDb() Then
                                'システムファイルのバージョンがDBより新しい場合は、
                                'データベースのバージョンを変更する。
                                Dim frmDialogUpdate As New Frm_Dialog_Update()
                                frmDialogUpdate.ResetVerSysIni()
                                'この後、バージョンアップを継続するためにアプリケーションは閉じる。
                                Me.Close()
                            End If
                        End If
                        'DB復元処理用のフラグを初期化する。
                        IsUpdateDbException = False

                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' DB復元情報（db_fukugen）を取得する。テーブルが無い時は Nothing を返す。
    ''' </summary>
    Private Sub SelectDbFukugen(ByRef dtDbFukugen As System.Data.DataTable)
        ' Only SQLSTATE 42P01 (undefined table) is caught and turned into Nothing, so a missing
        ' table can be told apart from an empty table, which comes back as a DataTable with zero
        ' rows. Any other database error propagates to the caller.
        Try
            ' The adapter works from the connection string itself and does not depend on
            ' ncnShisetsuConn.
            Using da As New NpgsqlDataAdapter("SELECT * FROM db_fukugen", DBCONNECTION)
                dtDbFukugen = New System.Data.DataTable()
                da.Fill(dtDbFukugen)
            End Using
        Catch ex As PostgresException When ex.SqlState = "42P01"
            dtDbFukugen = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' On success, db_fukugen holds exactly one row, for the archive just restored. The method
    ''' creates the table when SelectDbFukugen returns Nothing and otherwise deletes every row; it
    ''' then inserts the file name, the password and a processing timestamp. It returns False when
    ''' an update call fails or when an exception is caught and logged.
    ''' </summary>
    Private Function setDbFukugen(ByVal filename As String, ByVal password As String) As Boolean

        Dim dtDbFukugen As New System.Data.DataTable()
        Call SelectDbFukugen(dtDbFukugen)

        Try
            If IsNothing(dtDbFukugen) Then

                '登録情報が無い場合は、テーブル作成を行う
                Dim strKOUSIN As String = vbNullString
                strKOUSIN = strKOUSIN _
                            & vbCrLf _
                            & "CREATE TABLE db_fukugen " _
                            & vbCrLf _
                            & "(" _
                            & vbCrLf _
                            & "  filename character varying(255) NOT NULL," _
                            & vbCrLf _
                            & "  password character varying(255)," _
                            & vbCrLf _
                            & "  shoridate character varying(255)" _
                            & vbCrLf _
                            & ")" _
                            & vbCrLf _
                            & "WITH ( OIDS=FALSE" _
                            & vbCrLf _
                            & ");"

                ' Each statement here runs in its own Data_Koushin_Start / Data_Koushin_End pair.
                Call Data_Koushin_Start()
                If Not Data_Koushin(strKOUSIN) Then
                    Return False
                End If
                Call Data_Koushin_End()
            Else
                'DELETE
                Dim sbDelete As StringBuilder = New StringBuilder()
                ' DELETE with no WHERE clause clears every earlier record, so only the newest
                ' restore is kept.
                sbDelete.Append("DELETE FROM db_fukugen ")
                Call Data_Koushin_Start()
                If Not Data_Koushin(sbDelete.ToString()) Then
                    Return False
                End If
                Call Data_Koushin_End()

            End If

            Dim strKOUSIN1 As String = vbNullString
            ' Values are embedded as literals with single quotes doubled, so a file name it's.zip
            ' becomes 'it''s.zip'. PostgreSQL builds shoridate: Now is sent as text, parsed with
            ' YYYY/MM/DD HH24:MI:SS and reformatted as YYYYMMDD-HH24MISS (eight digits, a hyphen,
            ' six digits). Now's text must therefore match that pattern under the current culture.
            ' The auto-backup later uses this value as the archive name prefix.
            strKOUSIN1 = strKOUSIN1 _
                        & vbCrLf _
                        & "INSERT INTO  db_fukugen (" _
                        & vbCrLf _
                        & "filename," _
                        & vbCrLf _
                        & "password," _
                        & vbCrLf _
                        & "shoridate" _
                        & vbCrLf _
                        & ")" _
                        & vbCrLf _
                        & "VALUES" _
                        & vbCrLf _
                        & " (" _
                        & vbCrLf _
                        & "'" & Replace(filename, "'", "''") & "'," _
                        & vbCrLf _
                        & "'" & Replace(password, "'", "''") & "'," _
                        & vbCrLf _
                        & "to_char(to_timestamp('" & Now & "','YYYY/MM/DD HH24:MI:SS'),'YYYYMMDD-HH24MISS')" _
                        & vbCrLf _
                        & ")" _
                        & vbCrLf _
                        & ";"

            Call Data_Koushin_Start()
            If Not Data_Koushin(strKOUSIN1) Then
                Return False
            End If
            Call Data_Koushin_End()
        Catch ex As Exception
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Reads MasterVersion and SoftVersion from the INI file at strIniPath, and VERSION and
    ''' S_VERSION from GetDbVersion (empty strings when it returns Nothing). Returns True only when
    ''' CompareVersion returns a positive value.
    ''' </summary>
    Private Function IsOldVersionDb() As Boolean

        Dim iniMasterVer = fncReadIniFile("Version", "MasterVersion", strIniPath)
        Dim iniSoftVer = fncReadIniFile("Version", "SoftVersion", strIniPath)

        Dim dbMasterVer = ""
        Dim dbSoftVer = ""

        Dim drvDbVer As DataRow = GetDbVersion()
        If Not drvDbVer Is Nothing Then
            dbMasterVer = drvDbVer("VERSION").ToString
            dbSoftVer = drvDbVer("S_VERSION").ToString
        End If

        Dim ret = CompareVersion(iniMasterVer, iniSoftVer, dbMasterVer, dbSoftVer)

        Return ret > 0
    End Function


    ''' <summary>
    ''' Runs on the worker thread; shtDBFlg picks save (0) or restore (1). UI access goes through
    ''' Me.Invoke. Both success and failure end by invoking Timer_Start so Timer1_Tick can update
    ''' the progress dialog. Failures are caught here, shown, logged and signalled through
    ''' IsUpdateDbException rather than rethrown.
    ''' </summary>
    Private Sub bgwBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwBackgroundWorker.DoWork

        'カルチャーインフォから、日本語（日本）と使用する言語を宣言します
        Dim culture As CultureInfo = CultureInfo.GetCultureInfo("ja-JP")
        ' スレッドのカルチャを設定します
        Thread.CurrentThread.CurrentCulture = culture
        ' スレッドのUIカルチャを設定します
        Thread.CurrentThread.CurrentUICulture = culture

        bgwWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Try

            If shtDBFlg = 0 Then

                ' DBバックアップ用処理
                Dim psiProcessStartInfo As ProcessStartInfo

                ' 環境変数の設定
                System.Environment.SetEnvironmentVariable("PGPASSWORD", "YOUR_DB_PASSWORD")

                ' プロセスの中のPostgreSQLのDBの保存コマンド
                psiProcessStartInfo = New ProcessStartInfo
                ' pg_dump is taken from strDbBinPath by plain concatenation, so that path has to
                ' end with a separator. PGPASSWORD set in this process's environment is inherited
                ' by the child process.
                psiProcessStartInfo.FileName = strDbBinPath & "pg_dump"

                strPrcName = "pg_dump"

                psiProcessStartInfo.RedirectStandardInput = False
                ' With -f, the dump is written to the file rather than to the redirected standard
                ' output.
                psiProcessStartInfo.RedirectStandardOutput = True
                psiProcessStartInfo.UseShellExecute = False
                psiProcessStartInfo.CreateNoWindow = True

                ' PostgreSQLデータベースの保存
                If PortNo <> "" Then
                    ' Arguments: -p only when PortNo is set, user postgres, -f with the quoted
                    ' dump path, -F c for the custom format that pg_restore reads, and database
                    ' SEIKYU_SOLNERA. With PortNo 5433 this gives " -p 5433 -U postgres -f <quoted
                    ' path> -F c -d SEIKYU_SOLNERA".
                    psiProcessStartInfo.Arguments =
                            " " & "-p" & " " & PortNo & " -U postgres -f " & strFilePath & " -F c -d SEIKYU_SOLNERA"
                Else
                    psiProcessStartInfo.Arguments =
                            " " & "-U postgres -f " & strFilePath & " -F c -d SEIKYU_SOLNERA"
                End If
                ' PostgreSQLコマンドの実行（失敗時は空のファイルを圧縮せずエラーとする）
                Dim prcDump As Process = Process.Start(psiProcessStartInfo)
                ' WaitForExit blocks the worker, not the UI, until the dump finishes. A non-zero
                ' exit code throws, so no archive is built from an incomplete file.
                prcDump.WaitForExit()
                If prcDump.ExitCode <> 0 Then Throw New Exception("データベースの保存に失敗しました。")

                ' ZipFile_Create reads its password from lblPassWord, a UI control, so the entered
                ' password is copied there on the UI thread first.
                Me.Invoke(New MethodInvoker(Sub() lblPassWord.Text = FrmSeikyuDB.PassWord))

                ' 指定して圧縮
                ZipFile_Create(sfdSaveFileDialog.FileName)

            Else

                ' With strAutoBackUp = "1", the current database is dumped and archived under LOG
                ' before it is overwritten. This happens only when db_fukugen holds an earlier
                ' restore record, which supplies the archive name and password.
                If strAutoBackUp = "1" Then

                    ' filterPath is strFilePath without its surrounding quotes, that is, the dump
                    ' ZipFile_UnZip has just extracted.
                    Dim filterPath As String = Mid(strFilePath, 2, strFilePath.Length - 2)                   'ファイルパス
                    Dim filterPath_temp As String = ofdOpenFileDialog.FileName.Substring(0, InStrRev(ofdOpenFileDialog.FileName, "/", , CompareMethod.Text)) & "DB_DMP_FILE_temp.dmp"  'ファイルパス

                    ' The old temp file is deleted first because File.Move throws when the
                    ' destination already exists. The extracted dump is parked under the temp name
                    ' during the auto-backup and moved back afterwards.
                    File.Delete(filterPath_temp)
                    File.Move(filterPath, filterPath_temp)

                    Dim dtDbFukugen As New System.Data.DataTable()
                    Call SelectDbFukugen(dtDbFukugen)
                    ' Each condition guards the next one: the table exists, it has at least one
                    ' row, it has columns, and the first row has a non-null filename.
                    If Not IsNothing(dtDbFukugen) _
                    AndAlso dtDbFukugen.Rows.Count > 0 _
                    AndAlso dtDbFukugen.Columns.Count > 0 _
                    AndAlso Not IsDBNull(dtDbFukugen.Rows(0)("filename")) Then

                        ' DBバックアップ用処理
                        Dim psiProcessStartInfo As ProcessStartInfo

                        ' 環境変数の設定
                        System.Environment.SetEnvironmentVariable("PGPASSWORD", "YOUR_DB_PASSWORD")

                        ' プロセスの中のPostgreSQLのDBの保存コマンド
                        psiProcessStartInfo = New ProcessStartInfo
                        psiProcessStartInfo.FileName = strDbBinPath & "pg_dump"

                        strPrcName = "pg_dump"

                        psiProcessStartInfo.RedirectStandardInput = False
                        psiProcessStartInfo.RedirectStandardOutput = True
                        psiProcessStartInfo.UseShellExecute = False
                        psiProcessStartInfo.CreateNoWindow = True

                        ' Takes the current directory up to and including its last backslash, adds
                        ' LOG/DB_DMP_FILE.dmp and wraps the result in quotes. With current
                        ' directory C:\App\bin this gives C:\App\LOG/DB_DMP_FILE.dmp.
                        Dim stBackUpFilePath As String = """" & System.IO.Directory.GetCurrentDirectory().Substring(0, InStrRev(System.IO.Directory.GetCurrentDirectory(), "\", , CType(2, CompareMethod))) & "LOG/DB_DMP_FILE.dmp" & """"

                        ' Same folder, unquoted, with a trailing slash. ZipFile_Create cuts the
                        ' archive name at its last "/" and looks for DB_DMP_FILE.dmp there, which
                        ' is where pg_dump has just written.
                        Dim stBackUpFileBasePath As String = System.IO.Directory.GetCurrentDirectory().Substring(0, InStrRev(System.IO.Directory.GetCurrentDirectory(), "\", , CType(2, CompareMethod))) & "LOG/"

                        ' PostgreSQLデータベースの保存
                        If PortNo <> "" Then
                            psiProcessStartInfo.Arguments =
                                    " " & "-p" & " " & PortNo & " -U postgres -f " & stBackUpFilePath & " -F c -d SEIKYU_SOLNERA"
                        Else
                            psiProcessStartInfo.Arguments =
                                    " " & "-U postgres -f " & stBackUpFilePath & " -F c -d SEIKYU_SOLNERA"
                        End If
                        ' PostgreSQLコマンドの実行（失敗時は復元を中止する）
                        Dim prcDump As Process = Process.Start(psiProcessStartInfo)
                        prcDump.WaitForExit()
                        If prcDump.ExitCode <> 0 Then Throw New Exception("データベースの保存に失敗しました。")
                        ' The auto-backup is encrypted with the password stored in db_fukugen for
                        ' the earlier restore, not the one just entered. The archive is named
                        ' shoridate, an underscore and the stored filename inside LOG, with .zip
                        ' appended if missing.
                        Me.Invoke(New MethodInvoker(Sub() lblPassWord.Text = dtDbFukugen.Rows(0)("password")))
                        ' 指定して圧縮
                        ZipFile_Create(stBackUpFileBasePath & dtDbFukugen.Rows(0)("shoridate") & "_" & dtDbFukugen.Rows(0)("filename"))
                        DeleteDBHozonData("")

                    End If

                    File.Move(filterPath_temp, filterPath)

                End If

                ' Before anything is overwritten, the current version row is saved and the stored
                ' version set to 0.0 / 0.0.0. The Catch writes BeforeDbVer back if any later step
                ' fails.
                BeforeDbVer = GetDbVersion()
                SetDbVersion("0.0", "0.0.0")

                ' 接続処理の宣言
                Dim ncnConn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)

                Dim stbSQL As StringBuilder = New StringBuilder
                ' SQLコマンドの宣言
                Dim ncmComm As NpgsqlCommand = New NpgsqlCommand
                ' データリーダーの宣言
                Dim ndrData As NpgsqlDataReader = Nothing
                ' A separate connection lists every other session on SEIKYU_SOLNERA.
                ' pg_backend_pid() leaves this listing connection out of its own result.
                ncnConn.Open()
                stbSQL.Append("SELECT * ")
                stbSQL.Append("FROM pg_stat_activity ")
                stbSQL.Append("WHERE datname = 'SEIKYU_SOLNERA' ")
                stbSQL.Append("AND pid <> pg_backend_pid() ")
                ' SQLコマンドの設定
                ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
                ' SQL文の実行（データリーダーの取得）
                ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

                ' データベースを更新するための、コネクションを切る処理
                Call Data_Koushin_Start()
                ' Each listed PID is terminated through Data_Koushin, except the update
                ' connection's own PID, which the remaining pg_terminate_backend calls still run
                ' on. A False result throws and aborts before pg_restore runs.
                While ndrData.Read
                    Dim intPid As Integer = CInt(ndrData.Item("pid"))

                    stbSQL = New StringBuilder
                    stbSQL.Append("SELECT pg_terminate_backend(" & intPid & ") ")
                    If ncnConn_Koushin.ProcessID = intPid Then
                        '更新時のSQL文は実行しない
                        Continue While
                    Else
                        If Not Data_Koushin(stbSQL.ToString) Then
                            Throw New Exception("接続情報データ削除に失敗しました。")
                        End If
                    End If
                End While
                Call Data_Koushin_End()
                ' 切った接続はプールにも残さない（以後の接続が切断済みのものを使わないように）
                NpgsqlConnection.ClearAllPools()
                ncmComm.Dispose()
                ' データリーダを閉じる
                If Not ndrData Is Nothing Then
                    ndrData.Close()
                End If
                ncnConn.Close()

                ' DB復元用処理
                Dim psiRestoreStartInfo As ProcessStartInfo

                ' 環境変数の設定
                System.Environment.SetEnvironmentVariable("PGPASSWORD", "YOUR_DB_PASSWORD")

                ' プロセスの中のPostgreSQLのDBの復元コマンド
                psiRestoreStartInfo = New ProcessStartInfo
                ' pg_restore with -c --if-exists drops each object before recreating it and skips
                ' the drop for objects that do not exist. This lets it run against a database that
                ' may or may not already have the schema.
                psiRestoreStartInfo.FileName = strDbBinPath & "pg_restore"

                strPrcName = "pg_restore"

                psiRestoreStartInfo.RedirectStandardInput = False
                psiRestoreStartInfo.RedirectStandardOutput = True
                psiRestoreStartInfo.UseShellExecute = False
                psiRestoreStartInfo.CreateNoWindow = True

                If PortNo <> "" Then
                    ' Unlike the pg_dump calls, pg_restore always passes -h localhost. When PortNo
                    ' is empty, it passes -p 5432 explicitly.
                    psiRestoreStartInfo.Arguments =
                            " -h localhost" & " " & "-p" & " " & PortNo & " -U postgres -c --if-exists -d SEIKYU_SOLNERA " & strFilePath
                Else
                    psiRestoreStartInfo.Arguments =
                            " -h localhost -p 5432 -U postgres -c --if-exists -d SEIKYU_SOLNERA " & strFilePath
                End If
                ' PostgreSQLコマンドの実行（失敗時はエラーとする）
                Dim prcRestore As Process = Process.Start(psiRestoreStartInfo)
                prcRestore.WaitForExit()
                ' A non-zero exit code throws, so the Catch puts back the saved version and flags
                ' the failure.
                If prcRestore.ExitCode <> 0 Then Throw New Exception("データベースの復元に失敗しました。")

                ' The shared facility connection closed in btnDBHukugen_Click is reopened against
                ' the restored database.
                ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
                If (ncnShisetsuConn.State = ConnectionState.Closed) Then
                    ncnShisetsuConn.Open()
                End If

                ' The extracted dump is deleted only after a successful restore. After a failure
                ' it stays in the archive's folder.
                System.IO.File.Delete(Mid(strFilePath, 2, strFilePath.Length - 2))
            End If

            ' Invoke runs Timer_Start on the UI thread, and tmrFileResult's Tick then updates the
            ' progress dialog there.
            Me.Invoke(New SetFocusDelegate(AddressOf Timer_Start))

        Catch ex As Exception

            ' The version is put back only for a restore run that had already saved BeforeDbVer.
            If shtDBFlg = 1 AndAlso Not BeforeDbVer Is Nothing Then
                SetDbVersion(BeforeDbVer("VERSION").ToString, BeforeDbVer("S_VERSION").ToString)
            End If

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' ログを出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' The shared connection is reopened here as well, so ncnShisetsuConn is available
            ' again after a failed save or restore.
            ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
            If (ncnShisetsuConn.State = ConnectionState.Closed) Then
                ncnShisetsuConn.Open()
            End If

            ' Set before Timer_Start so that Timer1_Tick shows the error text.
            IsUpdateDbException = True
            Me.Invoke(New SetFocusDelegate(AddressOf Timer_Start))
        Finally
            ' Both file dialogs are disposed at the end of every worker run, whether it succeeded
            ' or failed.
            If Not sfdSaveFileDialog Is Nothing Then
                sfdSaveFileDialog.Dispose()
            End If
            If Not ofdOpenFileDialog Is Nothing Then
                ofdOpenFileDialog.Dispose()
            End If

        End Try

    End Sub
    ' SetFocusDelegateイベント
    Public Delegate Sub SetFocusDelegate()

    ''' <summary>
    ''' Fires on the UI thread after the worker has started tmrFileResult. It stops the timer first
    ''' so it acts once per run, then picks the message from IsUpdateDbException and shtDBFlg.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles tmrFileResult.Tick

        Me.Invoke(New SetFocusDelegate(AddressOf Timer_Stop))

        If IsUpdateDbException Then
            FrmDialogProgress.lblMessage1.Text = "エラーが発生しました。"
            FrmDialogProgress.lblMessage2.Text = "請求ソフトを終了します。" & ControlChars.CrLf & "再度、DB復元処理を実行して下さい。"
        Else
            If shtDBFlg = 0 Then
                FrmDialogProgress.lblMessage1.Text = "データベースの保存処理が完了しました。"
                FrmDialogProgress.lblMessage2.Text = ""
                FrmDialogProgress.lblBaseHeader.Text = "DB保存処理完了"
            Else
                FrmDialogProgress.lblMessage1.Text = "データベースの復元処理が完了しました。"
                FrmDialogProgress.lblMessage2.Text = ""
                FrmDialogProgress.lblBaseHeader.Text = "DB復元処理完了"
            End If
        End If

        ' Enabling OK and setting the bar to Maximum in Continuous style shows the run as finished
        ' and lets the user close the progress dialog that the click handler is waiting on.
        FrmDialogProgress.btnOK.Enabled = True
        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous

    End Sub

    ''' <summary>
    ''' Separate methods so they can be wrapped in SetFocusDelegate and passed to Me.Invoke from the
    ''' worker thread.
    ''' </summary>
    Private Sub Timer_Start()
        tmrFileResult.Start()
    End Sub

    Private Sub Timer_Stop()
        tmrFileResult.Stop()
    End Sub

    Private Sub bgwBackgroundWorker_ProgressChanged(sender As System.Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwBackgroundWorker.ProgressChanged

    End Sub

    Private Sub bgwBackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwBackgroundWorker.RunWorkerCompleted

    End Sub


    '********************************************************************************************
    ' 機能：DBバックアップ後、バックアップファイルを圧縮する
    '
    ' 引数：strZipPath　圧縮ファイルの保存先パス
    '********************************************************************************************
    Private Sub ZipFile_Create(ByVal strZipPath As String)
        ' The dump is expected in the archive's folder: strZipPath up to its last "/", plus
        ' /DB_DMP_FILE.dmp. For C:/bk/save.zip, LastIndexOf returns 5, Mid takes C:/bk, and the
        ' dump is C:/bk/DB_DMP_FILE.dmp.
        Dim filterPath As String = Mid(strZipPath, 1, strZipPath.LastIndexOf("/")) & "/DB_DMP_FILE.dmp"

        Try
            Using zip As ZipFile = New ZipFile()
                ' The archive uses AES-256 with the password read from lblPassWord through Invoke,
                ' because this method runs on the worker thread. AlternateEncoding matches the
                ' encoding ZipFile_UnZip reads with, so entry names round-trip.
                zip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression
                zip.AlternateEncoding = System.Text.Encoding.GetEncoding(&H3A4)
                'パスワードの設定
                zip.Password = CStr(Me.Invoke(New Func(Of String)(Function() lblPassWord.Text)))
                zip.Encryption = EncryptionAlgorithm.WinZipAes256

                'ファイルのパスの取得
                zip.AddFile(filterPath, "")
                '圧縮ファイルの保存する場所
                If strZipPath.Substring(strZipPath.Length - 4).ToString <> ".zip" Then
                    ' A path that does not end in .zip gets the extension, so
                    ' LOG/<shoridate>_backup becomes LOG/<shoridate>_backup.zip.
                    strZipPath += ".zip"
                End If
                zip.Save(strZipPath)
                ' The raw dump is deleted only after the archive has been saved. If saving throws,
                ' the dump remains.
                File.Delete(filterPath)
            End Using

        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' ログを出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Only a save run is marked as failed here. During a restore's auto-backup, the error
            ' is shown and logged, but DoWork goes on to the restore.
            If shtDBFlg = 0 Then IsUpdateDbException = True

            ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
            If (ncnShisetsuConn.State = ConnectionState.Closed) Then
                ncnShisetsuConn.Open()
            End If

        Finally
            ' The password is cleared from the label on the UI thread whether or not the archive
            ' was written.
            Me.Invoke(New MethodInvoker(Sub() lblPassWord.Text = ""))

        End Try

    End Sub

    ''' <summary>
    ''' Extracts the archive into its own folder. Returns 0 on success, 1 for a wrong password, 2
    ''' when an entry would land outside that folder or DB_DMP_FILE.dmp is not there after
    ''' extraction, and 9 for any other error; every non-zero result has already shown a message.
    ''' lblPassWord supplies the password and is cleared in Finally, even on an early Return.
    ''' </summary>
    Private Function ZipFile_UnZip(ByVal strZipPath As String) As Integer

        Dim extOptions As ReadOptions = New ReadOptions()
        ' Same folder rule as ZipFile_Create: the text before the last "/".
        Dim extractDir As String = Mid(strZipPath, 1, strZipPath.LastIndexOf("/"))

        Try
            extOptions.StatusMessageWriter = System.Console.Out
            extOptions.Encoding = System.Text.Encoding.GetEncoding(&H3A4)

            Using zip1 As ZipFile = ZipFile.Read(strZipPath, extOptions)
                zip1.Password = lblPassWord.Text
                For Each e As ZipEntry In zip1
                    ' Entry names are checked before extraction, so a name such as ..\x.dmp that
                    ' resolves outside extractDir stops the whole run with code 2.
                    If Not IsInsideDirectory(extractDir, e.FileName) Then
                        MessageBox.Show("エラーが発生しました。" & vbCrLf & "このファイルはDB保存ファイルではありません。DB保存ファイルを指定して実行して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return 2
                    End If
                    ' Existing files are overwritten, so a dump left from an earlier run is
                    ' replaced.
                    e.ExtractExistingFile = ExtractExistingFileAction.OverwriteSilently
                    e.Extract(extractDir)

                    ' The dump check runs after each entry, so the first entry has to produce
                    ' DB_DMP_FILE.dmp, or one must already exist there, or the archive is
                    ' rejected.
                    Dim filterPath As String = extractDir & "/DB_DMP_FILE.dmp"
                    If Not File.Exists(filterPath) Then
                        MessageBox.Show("エラーが発生しました。" & vbCrLf & "このファイルはDB保存ファイルではありません。DB保存ファイルを指定して実行して下さい。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        File.Delete(filterPath)
                        Return 2
                    End If
                Next
            End Using

        Catch ex As Ionic.Zip.BadPasswordException

            ' BadPasswordException is caught before the general handler, so a wrong password gets
            ' its own message and code 1.
            MessageBox.Show("パスワードが違います。" & vbCrLf & "正しいパスワードを入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' ログを出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Return 1

        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' ログを出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Return 9

        Finally
            lblPassWord.Text = ""
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Both paths are made absolute, and the base gets exactly one trailing separator so that C:\bk
    ''' does not also accept C:\bk2\x. Under C:\bk, DB_DMP_FILE.dmp resolves to
    ''' C:\bk\DB_DMP_FILE.dmp and passes, while ..\x.dmp resolves to C:\x.dmp and fails. The
    ''' comparison ignores case.
    ''' </summary>
    Private Function IsInsideDirectory(ByVal baseDir As String, ByVal entryName As String) As Boolean
        Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim targetPath As String = Path.GetFullPath(Path.Combine(baseDir, entryName))
        Return targetPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function

    ' 業務によって職員情報の職種、雇用形態が登録されているか、施設情報で実施事業にチェックが入っているのに
    ' 職員情報の実施内容でのチェックが入ってないデータが無いか、ないかチェックする
    Private Function Check_Shokuinjoho() As Integer

        ' 接続処理の宣言
        Dim ncnConn As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)

        ' Returns 1 at the first failing check, after a message, and 0 when every check passes,
        ' for the facility in ndrShisetsuData. A second connection is needed because the outer
        ' staff reader on ncnConn stays open while the facility queries for each staff row run.
        Dim ncnConn2 As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        ' SQLコマンドの宣言
        Dim ncmComm As NpgsqlCommand = New NpgsqlCommand
        Dim ncmComm2 As NpgsqlCommand = New NpgsqlCommand
        ' データリーダーの宣言
        Dim ndrData As NpgsqlDataReader = Nothing
        Dim ndrData2 As NpgsqlDataReader = Nothing
        Dim stbSQL As New System.Text.StringBuilder

        Dim YOBI6 As String = ""
        Dim YOBI7 As String = ""

        ' int_flg becomes 1 at the first mismatch and is never reset. Each block then leaves both
        ' loops and returns 1 straight away.
        Dim int_flg As Integer = 0

        Try

            ' 対象施設の決定
            ncnConn.Open()
            ncnConn2.Open()

            stbSQL.Append("SELECT A.* ")
            stbSQL.Append("FROM M_SHOKUINJOHO A ")
            stbSQL.Append("INNER JOIN M_SHISETSUJOHO B ")
            stbSQL.Append("ON A.SHISETSU_NO = B.SHISETSU_NO ")
            stbSQL.Append("WHERE A.SHISETSU_NO = @SHISETSU_NO AND SYOKUSYU_CD IS NULL ")
            ' Staff rows count only when the first four characters of SHISETSU_NO plus '0' equal
            ' strCityCd, so SHISETSU_NO 1234567 yields 12340. A Nothing strCityCd becomes an empty
            ' string, which no five-character value matches, so no rows are found and the check
            ' passes.
            stbSQL.Append("AND SUBSTR(A.SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ' Values are bound as parameters. ndrShisetsuData must be positioned on the current
            ' facility row.
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '職員情報に職種が入っていない職員が在籍しているかどうか
            If ndrData.HasRows Then
                MessageBox.Show("職種に登録がない職員が存在します。職員情報検索画面で検索条件「適用履歴を表示する」にチェックを入れて検索ボタンを押し、職員一覧の中で職種列に表示がない職員の職種を登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If

            stbSQL.Clear()

            stbSQL.Append("SELECT A.* ")
            stbSQL.Append("FROM M_SHOKUINJOHO A ")
            stbSQL.Append("INNER JOIN M_SHISETSUJOHO B ")
            stbSQL.Append("ON A.SHISETSU_NO = B.SHISETSU_NO ")
            stbSQL.Append("WHERE A.SHISETSU_NO = @SHISETSU_NO AND YOBI_16 IS NULL ")
            stbSQL.Append("AND SUBSTR(A.SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '職員情報に雇用形態が入っていない職員が在籍しているかどうか
            If ndrData.HasRows Then
                MessageBox.Show("雇用形態に登録がない職員が存在します。職員情報検索画面で検索条件「適用履歴を表示する」にチェックを入れて検索ボタンを押し、職員一覧の中で雇用形態列に表示がない職員の雇用形態を登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If

            stbSQL.Clear()
            stbSQL.Append("SELECT * ")
            stbSQL.Append("FROM M_SHOKUINJOHO ")
            ' YOBI_22 = '01' selects staff with this duty code. For each of them, every facility
            ' period that overlaps the staff period must have ITIJI_HOIKU set to 1, 2, 3 or 4.
            stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND YOBI_22 = '01' ")
            stbSQL.Append("AND SUBSTR(SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '一時保育に対応している場合、
            '施設情報内の施設実施状況と職員情報の内容が一致しているかどうか
            If ndrData.HasRows Then
                While ndrData.Read()
                    YOBI6 = ""
                    YOBI7 = ""
                    ' Characters 1-4 and 6-7 form a yyyymm key, so a value shaped abcd-ef-gh gives
                    ' abcdef. A null YOBI_07 becomes 999812, the same open end the SQL uses for a
                    ' null SHISETSU_TEKIYOU_END.
                    YOBI6 = Mid(ndrData("YOBI_06"), 1, 4) & Mid(ndrData("YOBI_06"), 6, 2)
                    If IsDBNull(ndrData("YOBI_07")) Then
                        YOBI7 = "999812"
                    Else
                        YOBI7 = Mid(ndrData("YOBI_07"), 1, 4) & Mid(ndrData("YOBI_07"), 6, 2)
                    End If
                    stbSQL.Clear()
                    stbSQL.Append("SELECT * ")
                    stbSQL.Append("FROM M_SHISETSUJOHO ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                    stbSQL.Append("AND ")
                    stbSQL.Append("( ")
                    ' A facility period overlaps [YOBI6, YOBI7] when its start or end falls inside
                    ' that range, or when it starts no later than YOBI6 and ends no earlier than
                    ' YOBI7. Six-digit yyyymm strings compare as text in the same order as the
                    ' months they encode.
                    stbSQL.Append("(SHISETSU_TEKIYOU_START BETWEEN @YOBI6 AND @YOBI7 ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("SHISETSU_TEKIYOU_END BETWEEN @YOBI6 AND @YOBI7) ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START <= @YOBI6 AND @YOBI7 <= COALESCE(SHISETSU_TEKIYOU_END,'999812'))")
                    stbSQL.Append(") ")
                    ncmComm2 = New NpgsqlCommand(stbSQL.ToString, ncnConn2)
                    ncmComm2.Parameters.AddWithValue("@SHISETSU_NO", ndrData("SHISETSU_NO").ToString())
                    ncmComm2.Parameters.AddWithValue("@YOBI6", YOBI6)
                    ncmComm2.Parameters.AddWithValue("@YOBI7", YOBI7)
                    ' SQL文の実行（データリーダーの取得）
                    ndrData2 = ncmComm2.ExecuteReader(CommandBehavior.Default)
                    If ndrData2.HasRows Then
                        While ndrData2.Read()
                            ' Any overlapping facility period with a value other than 1 to 4
                            ' counts as a mismatch. Staff with no overlapping facility period
                            ' pass.
                            If Not (ndrData2("ITIJI_HOIKU").ToString = "1" OrElse ndrData2("ITIJI_HOIKU").ToString = "2" OrElse ndrData2("ITIJI_HOIKU").ToString = "3" OrElse ndrData2("ITIJI_HOIKU").ToString = "4") Then
                                int_flg = 1
                                Exit While
                            End If
                        End While
                    End If
                    ' The inner reader is closed before ncnConn2 runs the query for the next staff
                    ' row.
                    If Not ndrData2 Is Nothing Then
                        ndrData2.Close()
                    End If

                    If int_flg = 1 Then
                        Exit While
                    End If

                End While
            End If

            If int_flg = 1 Then
                MessageBox.Show("施設実施状況と職員の特記事項の内容が一致しません。（一時保育）", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            ' The outer reader is closed before ncnConn runs the next category's query. The
            ' Finally repeats these closes for the early returns.
            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            If Not ndrData2 Is Nothing Then
                ndrData2.Close()
            End If

            stbSQL.Clear()
            stbSQL.Append("SELECT * ")
            stbSQL.Append("FROM M_SHOKUINJOHO ")
            ' YOBI_22 = '03' requires TIIKIKOSODATE_SHIEN_CENTER to be "1" on every overlapping
            ' facility period. The period logic is the same as in the '01' block.
            stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND YOBI_22 = '03' ")
            stbSQL.Append("AND SUBSTR(SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '地域子育て支援センターに対応している場合、
            '施設情報内の施設実施状況と職員情報の内容が一致しているかどうか
            If ndrData.HasRows Then
                While ndrData.Read()
                    YOBI6 = ""
                    YOBI7 = ""
                    YOBI6 = Mid(ndrData("YOBI_06"), 1, 4) & Mid(ndrData("YOBI_06"), 6, 2)
                    If IsDBNull(ndrData("YOBI_07")) Then
                        YOBI7 = "999812"
                    Else
                        YOBI7 = Mid(ndrData("YOBI_07"), 1, 4) & Mid(ndrData("YOBI_07"), 6, 2)
                    End If
                    stbSQL.Clear()
                    stbSQL.Append("SELECT * ")
                    stbSQL.Append("FROM M_SHISETSUJOHO ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                    stbSQL.Append("AND ")
                    stbSQL.Append("( ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START BETWEEN @YOBI6 AND @YOBI7 ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("SHISETSU_TEKIYOU_END BETWEEN @YOBI6 AND @YOBI7) ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START <= @YOBI6 AND @YOBI7 <= COALESCE(SHISETSU_TEKIYOU_END,'999812'))")
                    stbSQL.Append(") ")
                    ncmComm2 = New NpgsqlCommand(stbSQL.ToString, ncnConn2)
                    ncmComm2.Parameters.AddWithValue("@SHISETSU_NO", ndrData("SHISETSU_NO").ToString())
                    ncmComm2.Parameters.AddWithValue("@YOBI6", YOBI6)
                    ncmComm2.Parameters.AddWithValue("@YOBI7", YOBI7)
                    ' SQL文の実行（データリーダーの取得）
                    ndrData2 = ncmComm2.ExecuteReader(CommandBehavior.Default)
                    If ndrData2.HasRows Then
                        While ndrData2.Read()
                            If ndrData2("TIIKIKOSODATE_SHIEN_CENTER").ToString <> "1" Then
                                int_flg = 1
                                Exit While
                            End If
                        End While
                    End If
                    If Not ndrData2 Is Nothing Then
                        ndrData2.Close()
                    End If

                    If int_flg = 1 Then
                        Exit While
                    End If

                End While
            End If

            If int_flg = 1 Then
                MessageBox.Show("施設実施状況と職員の特記事項の内容が一致しません。（地域子育て支援センター）", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            If Not ndrData2 Is Nothing Then
                ndrData2.Close()
            End If

            stbSQL.Clear()
            stbSQL.Append("SELECT * ")
            stbSQL.Append("FROM M_SHOKUINJOHO ")
            ' YOBI_22 = '04' checks BYOUGOJI_HOIKU against 1 in the same way.
            stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND YOBI_22 = '04' ")
            stbSQL.Append("AND SUBSTR(SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '病後児保育に対応している場合、
            '施設情報内の施設実施状況と職員情報の内容が一致しているかどうか
            If ndrData.HasRows Then
                While ndrData.Read()
                    YOBI6 = ""
                    YOBI7 = ""
                    YOBI6 = Mid(ndrData("YOBI_06"), 1, 4) & Mid(ndrData("YOBI_06"), 6, 2)
                    If IsDBNull(ndrData("YOBI_07")) Then
                        YOBI7 = "999812"
                    Else
                        YOBI7 = Mid(ndrData("YOBI_07"), 1, 4) & Mid(ndrData("YOBI_07"), 6, 2)
                    End If
                    stbSQL.Clear()
                    stbSQL.Append("SELECT * ")
                    stbSQL.Append("FROM M_SHISETSUJOHO ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                    stbSQL.Append("AND ")
                    stbSQL.Append("( ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START BETWEEN @YOBI6 AND @YOBI7 ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("SHISETSU_TEKIYOU_END BETWEEN @YOBI6 AND @YOBI7) ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START <= @YOBI6 AND @YOBI7 <= COALESCE(SHISETSU_TEKIYOU_END,'999812'))")
                    stbSQL.Append(") ")
                    ncmComm2 = New NpgsqlCommand(stbSQL.ToString, ncnConn2)
                    ncmComm2.Parameters.AddWithValue("@SHISETSU_NO", ndrData("SHISETSU_NO").ToString())
                    ncmComm2.Parameters.AddWithValue("@YOBI6", YOBI6)
                    ncmComm2.Parameters.AddWithValue("@YOBI7", YOBI7)
                    ' SQL文の実行（データリーダーの取得）
                    ndrData2 = ncmComm2.ExecuteReader(CommandBehavior.Default)
                    If ndrData2.HasRows Then
                        While ndrData2.Read()
                            If ndrData2("BYOUGOJI_HOIKU").ToString <> 1 Then
                                int_flg = 1
                                Exit While
                            End If
                        End While
                    End If
                    If Not ndrData2 Is Nothing Then
                        ndrData2.Close()
                    End If

                    If int_flg = 1 Then
                        Exit While
                    End If

                End While
            End If

            If int_flg = 1 Then
                MessageBox.Show("施設実施状況と職員の特記事項の内容が一致しません。（病後児保育）", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            If Not ndrData2 Is Nothing Then
                ndrData2.Close()
            End If

            stbSQL.Clear()
            stbSQL.Append("SELECT * ")
            stbSQL.Append("FROM M_SHOKUINJOHO ")
            ' Staff with '05' and staff with '06' are both checked against
            ' YUUKYU_SANKYUU_BYOUKYUU_SEIDO.
            stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND YOBI_22 IN ('05','06') ")
            stbSQL.Append("AND SUBSTR(SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '有給による産休・病休制度に対応している場合、
            '施設情報内の施設実施状況と職員情報の内容が一致しているかどうか
            If ndrData.HasRows Then
                While ndrData.Read()
                    YOBI6 = ""
                    YOBI7 = ""
                    YOBI6 = Mid(ndrData("YOBI_06"), 1, 4) & Mid(ndrData("YOBI_06"), 6, 2)
                    If IsDBNull(ndrData("YOBI_07")) Then
                        YOBI7 = "999812"
                    Else
                        YOBI7 = Mid(ndrData("YOBI_07"), 1, 4) & Mid(ndrData("YOBI_07"), 6, 2)
                    End If
                    stbSQL.Clear()
                    stbSQL.Append("SELECT * ")
                    stbSQL.Append("FROM M_SHISETSUJOHO ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                    stbSQL.Append("AND ")
                    stbSQL.Append("( ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START BETWEEN @YOBI6 AND @YOBI7 ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("SHISETSU_TEKIYOU_END BETWEEN @YOBI6 AND @YOBI7) ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START <= @YOBI6 AND @YOBI7 <= COALESCE(SHISETSU_TEKIYOU_END,'999812'))")
                    stbSQL.Append(") ")
                    ncmComm2 = New NpgsqlCommand(stbSQL.ToString, ncnConn2)
                    ncmComm2.Parameters.AddWithValue("@SHISETSU_NO", ndrData("SHISETSU_NO").ToString())
                    ncmComm2.Parameters.AddWithValue("@YOBI6", YOBI6)
                    ncmComm2.Parameters.AddWithValue("@YOBI7", YOBI7)
                    ' SQL文の実行（データリーダーの取得）
                    ndrData2 = ncmComm2.ExecuteReader(CommandBehavior.Default)
                    If ndrData2.HasRows Then
                        While ndrData2.Read()
                            If ndrData2("YUUKYU_SANKYUU_BYOUKYUU_SEIDO").ToString <> 1 Then
                                int_flg = 1
                                Exit While
                            End If
                        End While
                    End If
                    If Not ndrData2 Is Nothing Then
                        ndrData2.Close()
                    End If

                    If int_flg = 1 Then
                        Exit While
                    End If

                End While
            End If

            If int_flg = 1 Then
                MessageBox.Show("施設実施状況と職員の特記事項の内容が一致しません。（有給による産休・病休制度）", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            If Not ndrData2 Is Nothing Then
                ndrData2.Close()
            End If

            stbSQL.Clear()
            stbSQL.Append("SELECT * ")
            stbSQL.Append("FROM M_SHOKUINJOHO ")
            ' YOBI_22 = '02' is checked last, against ITIJI_AZUKARI.
            stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND YOBI_22 = '02' ")
            stbSQL.Append("AND SUBSTR(SHISETSU_NO,1,4) || '0' = @CITY_CD")
            ' SQLコマンドの設定
            ncmComm = New NpgsqlCommand(stbSQL.ToString, ncnConn)
            ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData.Item("SHISETSU_NO").ToString())
            ncmComm.Parameters.AddWithValue("@CITY_CD", If(strCityCd, ""))
            ' SQL文の実行（データリーダーの取得）
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            '一時預かり担当に対応している場合、
            '施設情報内の施設実施状況と職員情報の内容が一致しているかどうか
            If ndrData.HasRows Then
                While ndrData.Read()
                    YOBI6 = ""
                    YOBI7 = ""
                    YOBI6 = Mid(ndrData("YOBI_06"), 1, 4) & Mid(ndrData("YOBI_06"), 6, 2)
                    If IsDBNull(ndrData("YOBI_07")) Then
                        YOBI7 = "999812"
                    Else
                        YOBI7 = Mid(ndrData("YOBI_07"), 1, 4) & Mid(ndrData("YOBI_07"), 6, 2)
                    End If
                    stbSQL.Clear()
                    stbSQL.Append("SELECT * ")
                    stbSQL.Append("FROM M_SHISETSUJOHO ")
                    stbSQL.Append("WHERE SHISETSU_NO = @SHISETSU_NO ")
                    stbSQL.Append("AND ")
                    stbSQL.Append("( ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START BETWEEN @YOBI6 AND @YOBI7 ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("SHISETSU_TEKIYOU_END BETWEEN @YOBI6 AND @YOBI7) ")
                    stbSQL.Append("OR ")
                    stbSQL.Append("(SHISETSU_TEKIYOU_START <= @YOBI6 AND @YOBI7 <= COALESCE(SHISETSU_TEKIYOU_END,'999812'))")
                    stbSQL.Append(") ")
                    ncmComm2 = New NpgsqlCommand(stbSQL.ToString, ncnConn2)
                    ncmComm2.Parameters.AddWithValue("@SHISETSU_NO", ndrData("SHISETSU_NO").ToString())
                    ncmComm2.Parameters.AddWithValue("@YOBI6", YOBI6)
                    ncmComm2.Parameters.AddWithValue("@YOBI7", YOBI7)
                    ' SQL文の実行（データリーダーの取得）
                    ndrData2 = ncmComm2.ExecuteReader(CommandBehavior.Default)
                    If ndrData2.HasRows Then
                        While ndrData2.Read()
                            If ndrData2("ITIJI_AZUKARI").ToString <> 1 Then
                                int_flg = 1
                                Exit While
                            End If
                        End While
                    End If
                    If Not ndrData2 Is Nothing Then
                        ndrData2.Close()
                    End If

                    If int_flg = 1 Then
                        Exit While
                    End If

                End While
            End If

            If int_flg = 1 Then
                MessageBox.Show("施設実施状況と職員の特記事項の内容が一致しません。（一時預かり担当）", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return 1
            End If

            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            If Not ndrData2 Is Nothing Then
                ndrData2.Close()
            End If

        Catch ex As Exception

            ' Any exception shows a message, is logged and returns 1, so the caller treats it like
            ' a failed check.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' ログを出力
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return 1

        Finally
            ' The Finally runs after every Return above and closes the readers before their
            ' connections.
            ncmComm.Dispose()
            ncmComm2.Dispose()
            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            If Not ndrData2 Is Nothing Then
                ndrData2.Close()
            End If
            ncnConn.Close()
            ncnConn2.Close()

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Handles two buttons and tells them apart by the late-bound caption text. The special-report
    ''' caption needs only a facility before its report opens. The other caption also requires
    ''' SHISETSU_SBT "01". Both report forms are modal, so the menu stays open behind them.
    ''' </summary>
    Private Sub btnChohyoChinginKeikaku_Click(sender As Object, e As EventArgs) Handles btnChohyoChinginKeikaku.Click, btnChohyoRinjiTokurei.Click
        Dim bisSerch As New Frm_Serch_Shisetsu

        '施設検索画面表示
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        intShisetsuCount = getShisetsuSu()

        If sender.text = "処遇臨時特例実績報告書作成" Then
            If intShisetsuCount = 0 Then
                MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf intShisetsuCount = 1 OrElse bisSerch.ShowDialog(Me) = DialogResult.OK Then
                If intShisetsuCount = 1 Then
                    getShisetsuSuData()
                End If
                intFormCnt = intFormCnt + 1
                ' The button caption itself becomes the pushed screen title.
                aryFormNm(intFormCnt) = sender.text
                Dim frm As New Frm_Print_ChinginKaizenRinjiTokurei()
                frm.ShowDialog()
            Else
                'cancel時は処理なし
            End If
            Exit Sub
        End If

        If intShisetsuCount = 0 Then

            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf intShisetsuCount = 1 OrElse bisSerch.ShowDialog(Me) = DialogResult.OK Then
            If intShisetsuCount = 1 Then
                getShisetsuSuData()
            End If

            ' For any other facility type, a new menu is shown and intFormCnt reset to 1.
            ' intValivatingFlg is 1 only while Me.Close runs.
            If ndrShisetsuData.Item("SHISETSU_SBT").ToString.Trim <> "01" Then
                MessageBox.Show("このメニューは施設種別が保育所の場合のみ利用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim fMenu = New Frm_Menu()
                intFormCnt = 1
                fMenu.Show()
                intValivatingFlg = 1
                Me.Close()
                intValivatingFlg = 0
                Exit Sub
            End If

            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "賃金改善計画書作成"

            Dim Frm As New Frm_Print_ChinginKaizenKeikaku()

            Frm.ShowDialog()

        Else
            'cancel時は処理なし
        End If
    End Sub

    ''' <summary>
    ''' Same facility and facility-type checks as the plan button. The report form is created up
    ''' front but shown only when both checks pass.
    ''' </summary>
    Private Sub btnChohyoChinginHokoku_Click(sender As Object, e As EventArgs) Handles btnChohyoChinginHokoku.Click
        Dim bisSerch As New Frm_Serch_Shisetsu
        Dim Frm As New Frm_Print_ChinginKaizenJissekiHokoku()


        '施設検索画面表示
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        intShisetsuCount = getShisetsuSu()
        If intShisetsuCount = 0 Then
            MessageBox.Show("施設情報を１件以上登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf intShisetsuCount = 1 OrElse bisSerch.ShowDialog(Me) = DialogResult.OK Then
            If intShisetsuCount = 1 Then
                getShisetsuSuData()
            End If
            If ndrShisetsuData.Item("SHISETSU_SBT").ToString.Trim <> "01" Then
                MessageBox.Show("このメニューは施設種別が保育所の場合のみ利用します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim fMenu = New Frm_Menu()
                intFormCnt = 1
                fMenu.Show()
                intValivatingFlg = 1
                Me.Close()
                intValivatingFlg = 0
                Exit Sub
            End If
            intFormCnt = intFormCnt + 1
            aryFormNm(intFormCnt) = "賃金改善実績報告書作成"

            Frm.ShowDialog()
        Else
            'cancel時は処理なし
        End If
    End Sub


End Class
