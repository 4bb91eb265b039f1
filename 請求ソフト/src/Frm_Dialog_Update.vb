' Runs one maintenance action, chosen by the shared strDialogTitle value, when btnExec is clicked.
' The action is one of: resetting the SoftVersion key in VerSys.ini, running a fixed batch of
' M_JIDOUJOHO updates on a BackgroundWorker, or flipping one of three shared settings. The ini
' reset first resolves the path into strFileName, and only then does subRepSave write through the
' Win32 WritePrivateProfileString call. The DB action starts the worker and then shows a modal
' progress dialog whose OK button stays disabled until RunWorkerCompleted reports the outcome.
Imports System.Text
Imports System.Globalization

Public Class Frm_Dialog_Update

    ''' <summary>
    ''' 書き込みを行うiniファイルのセクション名を指定する
    ''' </summary>
    Public Const pcstrSectionVer As String = "Version"

    ''' <summary>
    ''' 書き込みを行うiniファイルの項目名を指定する
    ''' </summary>
    Public Const pcstrKeyRepSoftVersion As String = "SoftVersion"

    ''' <summary>
    ''' iniファイルに書き込むバージョン
    ''' </summary>
    Public pReplaceSoftVersion As String = "1.0.0"

    ''' <summary>
    ''' Iniファイル名
    ''' </summary>
    Private Const iniFileName As String = "VerSys.ini"

    ''' <summary>
    ''' 更新用ファイルのディレクトリ名
    ''' </summary>
    Private Const updateDir As String = "UPDATE"

    ''' <summary>
    ''' Iniファイルパス
    ''' </summary>
    Private strFileName As String = ""

    ''' <summary>
    ''' 初期化用メッセージ
    ''' </summary>
    Private Const iniMsg001 As String = "請求ソフトのバージョンを初期状態に戻します。" & vbNewLine & "よろしいですか。"

    Private Const iniMsg002 As String = "が存在しません。"

    Private Const iniMsg003 As String = "エラーが発生しました。" & vbNewLine & "VerSys.iniを開いていないか確認してください。"

    Private Const iniMsg004 As String = "処理が完了しました。" & vbNewLine & "請求ソフトを再起動してください。"
    ''' <summary>
    ''' DB更新の確認
    ''' </summary>
    Private Const iniMsg005 As String = "DB更新を行います。" & vbNewLine & "よろしいですか。"

    Private Const iniMsg006 As String = "復元したデータは更新が必要です。" & vbNewLine & "請求ソフトのバージョンを初期状態に戻します。"

    Private Const iniMsg007 As String = "単価情報の切り替えを行います。" & vbNewLine & "よろしいですか。"

    Private Const iniMsg008 As String = "切り替えが完了しました。"

    Private Const iniMsg010 As String = "物価高騰有無の切り替えを行います。" & vbNewLine & "よろしいですか。"

    Private Const iniMsg009 As String = "降所一覧Excel（マクロなし）ボタンの表示・非表示を切り替えます。" & vbNewLine & "よろしいですか。"

    ''' <summary>
    ''' タイトル(確認)
    ''' </summary>
    Private Const iniTitleQ As String = "確認"
    ''' <summary>
    ''' タイトル(エラー)
    ''' </summary>
    Private Const iniTitleE As String = "エラー"
    ''' <summary>
    ''' タイトル(情報)
    ''' </summary>
    Private Const iniTitleI As String = "情報"

    ''' <summary>
    ''' A single progress dialog instance is created with the form; the click handler shows it
    ''' modally and the completion handler rewrites its labels and progress bar while it is open.
    ''' </summary>
    Private FrmDialogProgress As New Frm_Dialog_Progress

    ''' <summary>
    ''' Passes the call to the Kernel32 wrapper, which follows the Win32 rule of returning nonzero
    ''' on success and zero on failure.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpdString As String, ByVal lpFileName As String) As UInteger
        Return Win32Api.Kernel32.WritePrivateProfileString(lpSectionName, lpKeyName, lpdString, lpFileName)
    End Function

    Private Sub Frm_Dialog_Update_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The inherited cancel button is hidden, so the dialog closes through btnBack or after a
        ' finished action.
        Me.btnBaseCancel.Visible = False
    End Sub


    ''' <summary>
    ''' Lets other code force the ini reset after a data restore; it shows only an OK notice, with
    ''' no Yes/No choice, and then always goes on to the reset.
    ''' </summary>
    Friend Sub ResetVerSysIni()

        MessageBox.Show(iniMsg006, iniTitleQ, MessageBoxButtons.OK, MessageBoxIcon.Question)
        ExecResetVerSysIni()

    End Sub

    Private Sub ExecResetVerSysIni()

        ' The ini file sits beside the startup folder, not inside it: a startup path of X\bin
        ' gives X\UPDATE\VerSys.ini.
        Dim strParentDir As String = System.IO.Path.GetDirectoryName(Application.StartupPath)

        ' strFileName is shared form state, and subRepSave reads it, so it must be set here before
        ' that call.
        strFileName = System.IO.Path.Combine(strParentDir, updateDir, iniFileName)
        ' If the file is missing, nothing is written and the full path is shown in the error.
        If System.IO.File.Exists(strFileName) = False Then
            MessageBox.Show(strFileName & iniMsg002, iniTitleE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        subRepSave()

    End Sub

    Private Sub ExcecTankaKirikae()


        ' Only "1" becomes "2"; every other value, including "2" or an empty string, becomes "1".
        If strShinKyuuTanka = "1" Then
            strShinKyuuTanka = "2"
        Else
            strShinKyuuTanka = "1"
        End If

    End Sub

    Private Sub ExcecBukkakotoKirikae()


        ' Only "1" becomes "0"; any other value becomes "1".
        If IsBukkakotoAri = "1" Then
            IsBukkakotoAri = "0"
        Else
            IsBukkakotoAri = "1"
        End If

    End Sub

    Private Sub ExcecKoshoKirikae()


        ' Flips the shared Boolean so each confirmed run inverts the current state.
        If flgKoshoMacronashi = False Then
            flgKoshoMacronashi = True
        Else
            flgKoshoMacronashi = False
        End If

    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnExec.Click

        ' The title set by the caller picks the action; an unknown title does nothing.
        Select Case strDialogTitle

            Case "VerSys.ini編集ツール"    'バージョンコード初期化

                If MessageBox.Show(iniMsg001, iniTitleQ, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                ExecResetVerSysIni()

            Case "DB更新処理ツール"        'DB更新（11対応）

                If MessageBox.Show(iniMsg005, iniTitleQ, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                ' The worker is started before the progress dialog is shown. RunWorkerCompleted is
                ' raised on the UI thread and handled while that modal dialog runs its message
                ' loop.
                bgwBackgroundWorker.WorkerSupportsCancellation = True
                '非同期実行開始
                bgwBackgroundWorker.RunWorkerAsync(100)

                ' Adds the progress caption to the shared aryFormNm array at the next value of
                ' intFormCnt.
                intFormCnt = intFormCnt + 1
                aryFormNm(intFormCnt) = "DB更新中です..."

                ' The title stays "DB更新中" while the update runs and is set back to "DB更新処理ツール"
                ' only when the progress dialog returns OK.
                strDialogTitle = "DB更新中"

                FrmDialogProgress.lblMessage1.Text = "数十秒から数分かかる場合があります。"

                FrmDialogProgress.lblMessage2.Text = "しばらくお待ちください。"

                FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Marquee
                FrmDialogProgress.prgProgressBar.Value = 0

                FrmDialogProgress.btnOK.Visible = True
                FrmDialogProgress.btnOK.Enabled = False     ' DB更新処理終了まで無効化
                FrmDialogProgress.btnCancel.Visible = False
                FrmDialogProgress.btnBaseCancel.Visible = False

                ' ShowDialog blocks here until the user presses OK, which the completion handler
                ' enables once the worker ends.
                If FrmDialogProgress.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                strDialogTitle = "DB更新処理ツール"

            Case "新・旧単価切り替えツール"


                If MessageBox.Show(iniMsg007, iniTitleQ, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ' After the toggle, a notice is shown and the form closes, so each confirmed click
                ' flips the value once.
                ExcecTankaKirikae()
                MessageBox.Show(iniMsg008, iniTitleI, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Case "降所一覧Excelマクロなしボタン表示ツール"
                If MessageBox.Show(iniMsg009, iniTitleQ, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ExcecKoshoKirikae()
                MessageBox.Show(iniMsg008, iniTitleI, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Case "物価高騰切り替えツール（データ復旧専用）"
                ' Unlike the other cases, a No answer does not exit; it just skips the toggle and
                ' leaves the form open.
                If MessageBox.Show(iniMsg010, iniTitleQ, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                    = Windows.Forms.DialogResult.Yes Then
                    ExcecBukkakotoKirikae()
                    MessageBox.Show(iniMsg008, iniTitleI, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                End If


            Case Else
                Exit Sub


        End Select

    End Sub

    ''' <summary>
    ''' iniファイル書込み処理
    ''' </summary>
    Private Sub subRepSave()

        ' Writes pReplaceSoftVersion ("1.0.0" unless a caller changes the public field first)
        ' under [Version] SoftVersion in the file found by ExecResetVerSysIni.
        subWriteIniFile(pcstrSectionVer, pcstrKeyRepSoftVersion, pReplaceSoftVersion, strFileName)

    End Sub
    ''' <summary>
    ''' Iniファイル書込み処理
    ''' </summary>
    ''' <param name="lpSectionName">書き込むセクション名</param>
    ''' <param name="lpKeyName">書き込む項目名</param>
    ''' <param name="lpData">書き込む項目の値</param>
    ''' <param name="lpFileName">書き込むiniファイルパス</param>
    Private Sub subWriteIniFile(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpData As String, ByVal lpFileName As String)

        ' The UInteger result is converted to Boolean, so any nonzero value counts as success and
        ' zero shows the error telling the user to check whether VerSys.ini is open.
        If WritePrivateProfileString(lpSectionName, lpKeyName, lpData, lpFileName) Then
            MessageBox.Show(iniMsg004, iniTitleI, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(iniMsg003, iniTitleE, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


    End Sub

    Private Sub bgwBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwBackgroundWorker.DoWork

        ' The worker runs on its own thread, so ja-JP is set here for culture-sensitive work in
        ' the update calls.
        Dim cultureInfo As CultureInfo = CultureInfo.GetCultureInfo("ja-JP")
        System.Threading.Thread.CurrentThread.CurrentCulture = cultureInfo
        System.Threading.Thread.CurrentThread.CurrentUICulture = cultureInfo

        Dim strSql As New StringBuilder

        ' The worker waits five seconds before any update runs.
        System.Threading.Thread.Sleep(5000)

        ' Data_Koushin_Start is called once before the statements, and Data_Koushin_End only after
        ' all of them succeed.
        Data_Koushin_Start()

        '事故自動以外　助成区分更新
        strSql = New StringBuilder
        ' FUTAN_KBN_KUNI is copied into YOBI_03 for every row before the statements below
        ' overwrite it.
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("YOBI_03 = FUTAN_KBN_KUNI ")

        ' If any statement returns False, the worker exits without setting e.Result, and the
        ' completion handler then reports failure.
        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If

        strSql = New StringBuilder
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("FUTAN_KBN_KUNI = '01' ")
        ' For rows with SHIGAIJIDOU_FLG '0', FUTAN_KBN decides the new value: '21' gives '01',
        ' '49' gives '02', and '99' gives '00' through the NOT IN statement.
        strSql.Append("WHERE SHIGAIJIDOU_FLG = '0' AND ")
        strSql.Append("FUTAN_KBN IN('01','21','48')")

        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If


        strSql = New StringBuilder
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("FUTAN_KBN_KUNI = '02' ")
        strSql.Append("WHERE SHIGAIJIDOU_FLG = '0' AND ")
        strSql.Append("FUTAN_KBN IN('02','22','49')")

        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If

        strSql = New StringBuilder
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("FUTAN_KBN_KUNI = '00' ")
        strSql.Append("WHERE SHIGAIJIDOU_FLG = '0' AND ")
        strSql.Append("FUTAN_KBN NOT IN('01','21','48','02','22','49')")

        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If

        '事故自動　助成区分更新
        strSql = New StringBuilder
        ' For rows with SHIGAIJIDOU_FLG '1', the existing FUTAN_KBN_KUNI is remapped in place:
        ' '31' becomes '01', and '33' becomes '02'.
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("FUTAN_KBN_KUNI = '01' ")
        strSql.Append("WHERE SHIGAIJIDOU_FLG = '1' AND ")
        strSql.Append("FUTAN_KBN_KUNI IN('01','21','31','41','51')")

        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If

        strSql = New StringBuilder
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("FUTAN_KBN_KUNI = '02' ")
        strSql.Append("WHERE SHIGAIJIDOU_FLG = '1' AND ")
        strSql.Append("FUTAN_KBN_KUNI IN('02','03','22','23','32','33','42','43','52','53')")

        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If

        ' This statement must run last for flag '1'. The '01' and '02' values written above are in
        ' its NOT IN list, so they stay; any other code, such as '60', becomes '00'.
        strSql = New StringBuilder
        strSql.Append("UPDATE M_JIDOUJOHO SET ")
        strSql.Append("FUTAN_KBN_KUNI = '00' ")
        strSql.Append("WHERE SHIGAIJIDOU_FLG = '1' AND ")
        strSql.Append("FUTAN_KBN_KUNI NOT IN('01','21','31','41','51','02','03','22','23','32','33','42','43','52','53')")

        If Data_Koushin(strSql.ToString) = False Then
            Exit Sub
        End If



        Data_Koushin_End()

        ' True is set only when every statement has succeeded.
        e.Result = True

    End Sub


    Private Sub bgwBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwBackgroundWorker.RunWorkerCompleted
        ' The bar is set to full and the marquee is switched off so it stops animating in both
        ' outcomes.
        FrmDialogProgress.prgProgressBar.Value = FrmDialogProgress.prgProgressBar.Maximum
        FrmDialogProgress.prgProgressBar.Style = ProgressBarStyle.Continuous

        ' Nothing or any non-True result counts as failure, so an early exit in DoWork and an
        ' exception both show the error text.
        If e.Error IsNot Nothing OrElse Not Equals(e.Result, True) Then
            FrmDialogProgress.lblMessage1.Text = "DB更新処理に失敗しました。"
            FrmDialogProgress.lblMessage2.Text = ""
            FrmDialogProgress.lblBaseHeader.Text = "DB更新エラー"
        Else
            FrmDialogProgress.lblMessage1.Text = "DB更新処理が完了しました。"
            FrmDialogProgress.lblMessage2.Text = ""
            FrmDialogProgress.lblBaseHeader.Text = "DB更新完了"
        End If

        ' OK is enabled only now, so the modal progress dialog cannot return before the worker has
        ' finished.
        FrmDialogProgress.btnOK.Enabled = True
        FrmDialogProgress.btnOK.Focus()
    End Sub

    ''' <summary>
    ''' Closes the form without running any action.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

End Class
