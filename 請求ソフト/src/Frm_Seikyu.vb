Imports Npgsql

''' <summary>
''' Billing list screen for one facility. It shows each billing edition over a month range, merged
''' from T_SEIKYUM_S_M and T_SEIKYUM_J_M. From here the user can open an edition in Frm_Seikyu_Main,
''' start a new one, delete an edition (with a database dump first if it was already billed), and
''' change the confirmation flag KAKUTEI_FLG of the highest edition.
''' </summary>
Public Class Frm_Seikyu

    ''' <summary>
    ''' Grid column indexes. Columns 0 and 1 both load KAKUTEI_FLG. KAKUTEI_H_NO keeps the stored
    ''' value, while KAKUTEI_NO is the editable checkbox. A row whose two values differ counts as
    ''' changed, and btnKakutei_Click writes only such rows.
    ''' </summary>
    Const KAKUTEI_H_NO As Integer = 0           '確定（比較用）
    Const KAKUTEI_NO As Integer = 1             '確定
    Const TAISHOUYM_NO As Integer = 2           '対象年月
    Const SYUBETSUCD_NO As Integer = 3          '種別コード
    Const SYUBETSUNM_NO As Integer = 4          '種別名
    Const SEIKYUYMD_NO As Integer = 5           '請求年月日
    Const HAN_NO As Integer = 6                 '版
    Const SEIKYUKYUHU_NO As Integer = 7         '請求額（給付費）
    Const SEIKYUSHIJOSEI_NO As Integer = 8      '請求額（市助成）
    Const SEIKYUKINGAKU_NO As Integer = 9       '請求額合計
    Const SHIHARAIKYUHU_NO As Integer = 10      '支払実績（給付費）
    Const SHIHARAISHIJOSEI_NO As Integer = 11   '支払実績（市助成）
    Const SHIHARAIKINGAKU_NO As Integer = 12    '支払実績合計

    ''' <summary>
    ''' Set to 1 while Search_Kikan fills the grid, so SelectionChanged, CellValidating and
    ''' CellValueChanged return at once for the rows being added.
    ''' </summary>
    Dim intSeikyuFlg As Integer = 0

    Private Sub Frm_Seikyu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        btnFold.Text = ""
        ' Clips btnFold to an upward triangle 22 pixels wide and 14 high. btnFold_Click flips it
        ' to point down when the panel is collapsed to 22 pixels.
        Dim ptArr() As Point = {New Point(0, 14), New Point(11, 0), New Point(22, 14)}
        Dim byteArr() As Byte = {&H1, &H1, &H1}
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath(ptArr, byteArr)
        btnFold.Region = New Region(gp)

        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True

        ' Restores the position stored in the shared intLocationX/Y, which this form writes before
        ' it closes to open Frm_Seikyu_Main.
        Me.Location = New Point(intLocationX, intLocationY)

        ' Each assignment raises DatetimePicker_ValueChanged, which snaps the value to the first
        ' of the month.
        dtpKaishiYM.Value = Now
        dtpSyuryoYM.Value = Now
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO").ToString
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME").ToString
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)

        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If

        ' Freezing the HAN_NO column keeps columns 0 to 6 in view while the amount columns scroll
        ' horizontally.
        dgvSeikyu.Columns(HAN_NO).Frozen = True

        If Me.DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            dtpKaishiYM.CustomFormat = "gg y年M月"
            dtpSyuryoYM.CustomFormat = "gg y年M月"
        End If

    End Sub

    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click
        Dim Frm As New Frm_Serch_Shisetsu

        intFormCnt += 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        If Frm.ShowDialog(Me) = DialogResult.OK Then

            ' The shared intValivatingFlg is raised around Rows.Clear so the validation and
            ' value-changed handlers skip their checks while rows are removed.
            intValivatingFlg = 1
            dgvSeikyu.Rows.Clear()
            intValivatingFlg = 0

            ' With the grid empty, detail, delete and confirm stay off until the next search.
            btnSyousai.Enabled = False
            btnSakujo.Enabled = False
            btnKakutei.Enabled = False

            txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO")
            txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME")
            txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)
        End If
    End Sub

    Private Sub btnShinki_Click(sender As Object, e As EventArgs) Handles btnShinki.Click
        Dim Frm_Main As New Frm_Seikyu_Main
        Dim Frm As New Frm_Dialog_Shinki
        Dim strTaishouYM As String = ""

        intFormCnt += 1
        aryFormNm(intFormCnt) = "作成したい年月を入力してください。"

        strDialogTitle = "個別登録"

        If Frm.ShowDialog(Me) = DialogResult.OK Then

            ' Turns the dialog's month text into yyyyMM: "2024年5月" becomes "2024/5", which becomes
            ' "202405".
            strTaishouYM = Format(CDate(Replace(Replace(Frm.TaishouYM, "年", "/"), "月", "")), "yyyyMM")

            Dim strSQLSisetsu As New System.Text.StringBuilder
            strSQLSisetsu.Append("SELECT COUNT(*) ")
            strSQLSisetsu.Append("FROM M_SHISETSUJOHO ")
            strSQLSisetsu.Append("WHERE SHISETSU_NO  = '" & txtShisetsuCd.Text & "' AND ")
            strSQLSisetsu.Append("'" & strTaishouYM)
            ' A facility record with no end month is treated as open-ended through '999812'. The
            ' BETWEEN on six-digit yyyyMM text then orders the same way as the dates.
            strSQLSisetsu.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")

            ' A new entry is refused when no facility record covers the chosen month.
            If DataCount(strSQLSisetsu.ToString) = 0 Then

                MessageBox.Show("対象期間の施設情報が存在しません。" & vbCrLf &
                                "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            Else

                Dim strSQLShisetsuWhere As New System.Text.StringBuilder
                strSQLShisetsuWhere.Append("WHERE SHISETSU_NO  = '" & txtShisetsuCd.Text & "' AND ")
                strSQLShisetsuWhere.Append("'" & strTaishouYM)
                strSQLShisetsuWhere.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")

                ' The same facility and month condition is handed to ShisetsuInf before the
                ' calendar check.
                ShisetsuInf(strSQLShisetsuWhere.ToString)

                'カレンダーマスタがなければ作成を促す
                Dim strSQLCalendar As New System.Text.StringBuilder
                strSQLCalendar.Append("SELECT COUNT(*) ")
                strSQLCalendar.Append("FROM M_CALENDAR ")
                strSQLCalendar.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' ")
                ' The year goes in as four characters, and CInt strips the month's leading zero:
                ' "202405" becomes CALENDAR_YEAR '2024' and CALENDAR_MONTH '5'.
                strSQLCalendar.Append("AND CALENDAR_YEAR = '" & strTaishouYM.Substring(0, 4) & "'")
                strSQLCalendar.Append("AND CALENDAR_MONTH = '" & CInt(strTaishouYM.Substring(4, 2)) & "'")

                If DataCount(strSQLCalendar.ToString) = 0 Then
                    MessageBox.Show("対象年月の開所日カレンダーが存在しません。" & vbCrLf &
                                "登録してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End If

            ' A second title is recorded for the entry form about to open.
            intFormCnt += 1
            aryFormNm(intFormCnt) = "請求情報新規登録"

            ' Get_Han_Shime is run for both billing tables with the dialog's display-form month,
            ' not the yyyyMM string.
            Get_Han_Shime("T_SEIKYUM_J_M", Frm.TaishouYM)
            Get_Han_Shime("T_SEIKYUM_S_M", Frm.TaishouYM)

            Frm_Main.txtTaishouYM.Text = Frm.TaishouYM
            ' A new entry starts with lblRireki 1 and edition 0 (set below).
            Frm_Main.lblRireki.Text = 1

            ' The billing type code goes into Tag ("01" when the dialog's SeikyuSbt is true,
            ' otherwise "02"), while Text holds DSet's lookup for that code.
            If CBool(Frm.SeikyuSbt) Then
                Frm_Main.txtSeikyuSbt.Text = DSet("025003", "01", False, 0)
                Frm_Main.txtSeikyuSbt.Tag = "01"
            Else
                Frm_Main.txtSeikyuSbt.Text = DSet("025003", "02", False, 0)
                Frm_Main.txtSeikyuSbt.Tag = "02"
            End If

            Frm_Main.txtHan.Text = 0

            ' Saves this form's position in the shared values that Frm_Seikyu's own Load reads
            ' back.
            intLocationX = Me.Location.X
            intLocationY = Me.Location.Y
            Frm_Main.Show()

            ' Closing is wrapped in intValivatingFlg so any validation raised while the form
            ' closes skips its checks.
            intValivatingFlg = 1
            Me.Close()
            intValivatingFlg = 0
        End If

    End Sub

    ''' <summary>
    ''' Bulk creation dialog. After OK the list is reloaded silently through Search_Kikan(0).
    ''' </summary>
    Private Sub btnInyou_Click(sender As Object, e As EventArgs) Handles btnInyou.Click
        Dim Frm As New Frm_Dialog_Inyou

        intFormCnt += 1
        aryFormNm(intFormCnt) = "作成したい年月を入力してください。"

        strDialogTitle = "一括登録"

        Frm.lblSHISETSU_NO_arg.Text = txtShisetsuCd.Text
        Frm.dtpInyouSaki.Value = Today
        If Frm.ShowDialog(Me) = DialogResult.OK Then

            Search_Kikan(0)

        End If
    End Sub

    Private Sub btnSearch_Kikan_Click(sender As Object, e As EventArgs) Handles btnSearch_Kikan.Click

        ' A manual search passes 1, so an empty result shows the "no data" message.
        Call Search_Kikan(1)

    End Sub

    ''' <summary>
    ''' Reloads the grid for the picker range and resets the delete, detail and confirm buttons.
    ''' intMsgFlg 1 reports an empty result, and 0 stays silent.
    ''' </summary>
    Private Sub Search_Kikan(intMsgFlg As Integer)

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        intValivatingFlg = 1
        dgvSeikyu.Rows.Clear()
        intValivatingFlg = 0

        Dim strTaishouYM As String = Nothing
        Dim strSeikyuDate As String = Nothing
        Dim Cn_Return_Code As New NpgsqlConnection(DBCONNECTION)
        Dim Dr_Return_Code As NpgsqlDataReader = Nothing
        Dim Cms_Return_Code As New NpgsqlCommand
        ' The ranges are built from the pickers' text. strSeikyuDate2, for example
        ' "SHIKYUTAISYO_DATE BETWEEN '202404' AND '202409' AND ", ends in AND because CreateSQL
        ' appends the next condition straight after it.
        Dim strSeikyuDate1 As String = "A.SHIKYUTAISYO_DATE BETWEEN '" & _
                                Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & _
                                Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND "

        Dim strSeikyuDate2 As String = "SHIKYUTAISYO_DATE BETWEEN '" & _
                        Format(CDate(Me.dtpKaishiYM.Text), "yyyyMM") & "' AND '" & _
                        Format(CDate(Me.dtpSyuryoYM.Text), "yyyyMM") & "' AND "

        Try
            Cn_Return_Code.Open()

            Cms_Return_Code = New NpgsqlCommand(CreateSQL(strSeikyuDate1, strSeikyuDate2), Cn_Return_Code)
            Dr_Return_Code = Cms_Return_Code.ExecuteReader(CommandBehavior.Default)

            ' The message does not stop the method. The loop then adds nothing, and the RowCount
            ' block below turns the buttons off.
            If Dr_Return_Code.HasRows = False And intMsgFlg = 1 Then

                MessageBox.Show("データが存在しません。" & vbCrLf &
                                "検索条件を再設定してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If


            ' intSeikyuFlg is held at 1 while rows are added, so the grid event handlers ignore
            ' the inserts.
            Do While Dr_Return_Code.Read

                intSeikyuFlg = 1

                strTaishouYM = Dr_Return_Code("SHIKYUTAISYO_DATE").ToString

                ' A null billing date shows as empty, otherwise as a date like "2024年6月10日".
                ' btnSakujo_Click relies on that empty text to tell unbilled editions from billed
                ' ones.
                If Dr_Return_Code("SEIKYU_DATE").ToString = "" Then
                    strSeikyuDate = ""
                Else
                    strSeikyuDate = Format(CDate(Dr_Return_Code("SEIKYU_DATE").ToString), "yyyy年M月d日")
                End If


                ' Values must follow the column constants. KAKUTEI_FLG fills both flag columns,
                ' and "202405" is shown as "2024年5月" because Format(CInt("05"), "#0") drops the
                ' zero.
                dgvSeikyu.Rows.Add(Dr_Return_Code("KAKUTEI_FLG").ToString, _
                                    Dr_Return_Code("KAKUTEI_FLG").ToString, _
                                    strTaishouYM.Substring(0, 4) & "年" & Format(CInt(strTaishouYM.Substring(4, 2)), "#0") & "月", _
                                    Dr_Return_Code("SEIKYU_SBT").ToString, _
                                    DSet("025003", Dr_Return_Code("SEIKYU_SBT").ToString, False, 0), _
                                    strSeikyuDate, _
                                    Dr_Return_Code("HAN_NO").ToString, _
                                    KinGakuChk(Dr_Return_Code("請求額_給付費").ToString), _
                                    KinGakuChk(Dr_Return_Code("合計_請求金額_市助成").ToString), _
                                    KinGakuChk(Dr_Return_Code("請求金額").ToString), _
                                    KinGakuChk(Dr_Return_Code("支払済_給付費").ToString), _
                                    KinGakuChk(Dr_Return_Code("支払済_市助成").ToString), _
                                    KinGakuChk(Dr_Return_Code("支払済_合計").ToString))

            Loop

            intSeikyuFlg = 0

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf &
                        ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            Cms_Return_Code.Dispose()
            If Not Dr_Return_Code Is Nothing Then
                Dr_Return_Code.Close()
            End If
            Cn_Return_Code.Close()
        End Try


        ' The larger of the two Max_Han_No results is taken as the month's highest edition across
        ' both billing tables.
        If dgvSeikyu.RowCount > 0 Then

            Dim intHani_No As Integer = 0
            Dim intHani_No1 As Integer = 0
            Dim intHani_No2 As Integer = 0

            intHani_No1 = Max_Han_No("T_SEIKYUM_S_M", dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)
            intHani_No2 = Max_Han_No("T_SEIKYUM_J_M", dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)

            If intHani_No1 > intHani_No2 Then
                intHani_No = intHani_No1
            Else
                intHani_No = intHani_No2
            End If

            ' Delete is allowed for edition 0, or for the highest edition when both flag columns
            ' are 0. For example, with highest edition 2, a row for edition 2 that is unconfirmed
            ' can be deleted, but a row for edition 1 cannot.
            If dgvSeikyu(HAN_NO, 0).Value = 0 Or _
                (dgvSeikyu(HAN_NO, 0).Value = intHani_No And _
                dgvSeikyu(KAKUTEI_H_NO, 0).Value = 0 And _
                dgvSeikyu(KAKUTEI_NO, 0).Value = 0) Then

                btnSakujo.Enabled = True

            Else

                btnSakujo.Enabled = False

            End If

            btnSyousai.Enabled = True


        Else

            btnSakujo.Enabled = False
            btnSyousai.Enabled = False

        End If

        ' KakuteiChk decides whether the confirm button is usable for the rows now listed.
        Call KakuteiChk()

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnSyousai_Click(sender As Object, e As EventArgs) Handles btnSyousai.Click
        Call SeikySyosai()
    End Sub

    ''' <summary>
    ''' Double-clicking a data row opens its detail, except in the confirmation checkbox column,
    ''' where clicks edit the flag.
    ''' </summary>
    Private Sub dgvSeikyu_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSeikyu.CellDoubleClick

        If e.RowIndex > -1 And Not e.ColumnIndex = KAKUTEI_NO Then
            Call SeikySyosai()
        End If

    End Sub

    ''' <summary>
    ''' Opens the current row in Frm_Seikyu_Main and closes this list. It stops early when no
    ''' facility record covers that row's month. The window state is kept in FlgMaximized.
    ''' </summary>
    Private Sub SeikySyosai()

        If Me.WindowState = FormWindowState.Maximized Then
            FlgMaximized = True
        Else
            FlgMaximized = False
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim Frm_Main As New Frm_Seikyu_Main
        Dim Cell As DataGridViewCell = dgvSeikyu.CurrentCell

        Dim strSQLSisetsu As New System.Text.StringBuilder
        strSQLSisetsu.Append("SELECT COUNT(*) ")
        strSQLSisetsu.Append("FROM M_SHISETSUJOHO ")
        strSQLSisetsu.Append("WHERE SHISETSU_NO  = '" & txtShisetsuCd.Text & "' AND ")
        ' The row's display month "2024年5月" becomes "2024/5" and then "202405" for the validity
        ' check.
        strSQLSisetsu.Append("'" & Format(CDate(Replace(Replace(dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, "年", "/"), "月", "")), "yyyyMM"))
        strSQLSisetsu.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")

        If DataCount(strSQLSisetsu.ToString) = 0 Then

            ' The wait cursor is reset before the early exit so the message is not shown under it.
            Me.Cursor = System.Windows.Forms.Cursors.Default

            MessageBox.Show("対象期間の施設情報が存在しません。" & vbCrLf &
                            "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub

        Else

            Dim strSQLShisetsuWhere As New System.Text.StringBuilder
            strSQLShisetsuWhere.Append("WHERE SHISETSU_NO  = '" & txtShisetsuCd.Text & "' AND ")
            strSQLShisetsuWhere.Append("'" & Format(CDate(Replace(Replace(dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, "年", "/"), "月", "")), "yyyyMM"))
            strSQLShisetsuWhere.Append("' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ")

            ShisetsuInf(strSQLShisetsuWhere.ToString)

        End If

        ' Copies the row's display texts to the main form: month, billing date, edition, and the
        ' type name in Text with the type code in Tag.
        Frm_Main.txtTaishouYM.Text = dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value
        Frm_Main.txtSeikyuYMD.Text = dgvSeikyu(SEIKYUYMD_NO, Cell.RowIndex).Value
        Frm_Main.txtHan.Text = dgvSeikyu(HAN_NO, Cell.RowIndex).Value
        Frm_Main.txtSeikyuSbt.Text = dgvSeikyu(SYUBETSUNM_NO, Cell.RowIndex).Value
        Frm_Main.txtSeikyuSbt.Tag = dgvSeikyu(SYUBETSUCD_NO, Cell.RowIndex).Value

        intFormCnt += 1
        aryFormNm(intFormCnt) = "請求情報修正"

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        Frm_Main.Show()

        intValivatingFlg = 1
        Me.Close()
        intValivatingFlg = 0

        ' Runs after Close, restoring the cursor once the main form is up.
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Data_Del is called first with the row's display month and edition. A False result ends the
    ''' delete before any confirmation or SQL.
    ''' </summary>
    Private Sub btnSakujo_Click(sender As Object, e As EventArgs) Handles btnSakujo.Click

        If Data_Del(dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, _
                    dgvSeikyu(HAN_NO, dgvSeikyu.CurrentCell.RowIndex).Value) = False Then
            Exit Sub
        End If

        ' Only billed rows (non-empty billing date) need an extra confirmation and a database dump
        ' before deletion. Unbilled rows go straight to the deletes below.
        If dgvSeikyu(SEIKYUYMD_NO, dgvSeikyu.CurrentCell.RowIndex).Value <> "" Then

            Dim StrMesseageBox As System.Text.StringBuilder = New System.Text.StringBuilder
            StrMesseageBox.AppendLine("「請求データ作成」済みのデータは、削除しないでください。")
            StrMesseageBox.AppendLine("（削除の指示があった場合のみ、削除してください。）")
            StrMesseageBox.AppendLine("")
            StrMesseageBox.AppendLine("削除してもよろしいですか？")

            If MessageBox.Show(StrMesseageBox.ToString(), "情報", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then
                Exit Sub
            End If

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            '■□■□　DBバックアップ処理　■□■□
            '****バックアップ元の指定****
            Dim strPgExePath As String = strDbBinPath

            '環境変数設定
            Environment.SetEnvironmentVariable("PGPASSWORD", "YOUR_DB_PASSWORD")

            '指定した外部プログラムの実行
            Dim psStartInf As New ProcessStartInfo
            ' pg_dump is run from strDbBinPath, and its name is stored in the shared strPrcName.
            psStartInf.FileName = strPgExePath & "pg_dump"
            strPrcName = "pg_dump"

            psStartInf.RedirectStandardInput = False
            psStartInf.RedirectStandardOutput = True

            '出力ウィンドウを表示しない
            psStartInf.UseShellExecute = False
            ' UseShellExecute must be False for output redirection and for CreateNoWindow to
            ' apply.
            psStartInf.CreateNoWindow = True

            ' The dump goes to a LOG folder beside the current directory, quoted for spaces. For
            ' example, C:\app\bin gives "C:\app\LOG/DB_DMP_FILE.dmp", because Substring keeps the
            ' text up to and including the last backslash.
            Dim strFileName As String = """" & System.IO.Directory.GetCurrentDirectory.Substring(0, InStrRev(System.IO.Directory.GetCurrentDirectory, "\")) & "LOG/" & "DB_DMP_FILE.dmp" & """"
            ' The same folder, unquoted. It is used to build the zip path, and ZipFile_Create
            ' finds the dump from that path.
            Dim strFilePath As String = System.IO.Directory.GetCurrentDirectory.Substring(0, InStrRev(System.IO.Directory.GetCurrentDirectory, "\")) & "LOG/"

            ' -p is added only when PortNo is set. -F c writes pg_dump's custom archive format to
            ' the file named by -f.
            If PortNo <> "" Then
                psStartInf.Arguments = " -p " & PortNo & " -U postgres -f " & strFileName & " -F c -d SEIKYU_SOLNERA"
            Else
                psStartInf.Arguments = " -U postgres -f " & strFileName & " -F c -d SEIKYU_SOLNERA"
            End If

            ' WaitForExit blocks this form until the dump ends. Any nonzero exit code cancels the
            ' delete.
            Dim psProc As Process = System.Diagnostics.Process.Start(psStartInf)
            'プロセスが終了するまで待機 
            psProc.WaitForExit()

            'DBバックアップに失敗した場合は削除を中止する
            If psProc.ExitCode <> 0 Then
                MessageBox.Show("エラーが発生しました。" & vbCrLf & "データベースの保存に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            'DBバックアップのZIPファイル作成。 ※zipファイル名は後から変更可能。
            Dim StrFileName_Zip As String = "請求データ削除時点のＤＢ保存データ"
            ' The zip name is a yyyyMMdd-HHmmss timestamp, the fixed label and the facility name,
            ' placed in the same LOG folder.
            Dim strZipFilePath As String = strFilePath & Now.ToString("yyyyMMdd-HHmmss") & "_" & StrFileName_Zip & "_" & ndrShisetsuData("SHISETSU_NAME").ToString & ".zip"
            ' Packs the dump into a zip protected with strUser_Pw.
            ZipFile_Create(strZipFilePath, strUser_Pw)

            'ZIPファイルが作成できなかった場合は削除を中止する
            If Not System.IO.File.Exists(strZipFilePath) Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            'DBバックアップファイル（生の物）を削除
            Call DeleteDBHozonData(StrFileName_Zip)

            '****バックアップ元の指定****
            '■□■□　DBバックアップ処理　■□■□

        End If

        ' Set to 1 when resubmission or cancellation rows remain. T_SEIKYUM_KIHON is then kept,
        ' the row stays in the grid, and an extra message is shown.
        Dim intKakuteiZumiFlg As Integer = 0
        Dim strRirekiNoSQLB As New System.Text.StringBuilder
        Dim Cell As DataGridViewCell = dgvSeikyu.CurrentCell

        ' Opens the update session that Data_Koushin_End closes after the last statement.
        Call Data_Koushin_Start()

        Dim strKakuteiWhere As String = ""
        Dim strJinteiWhere As String = ""
        Dim strRirekiWhere1 As String = ""

        ' For editions other than 0, only rows with ER_FLG and KAGO_FLG both 0 are deleted, and
        ' flagged rows survive. strRirekiWhere1 later counts those survivors. Edition 0 has no
        ' such filter.
        If dgvSeikyu(HAN_NO, Cell.RowIndex).Value <> 0 Then
            strKakuteiWhere = " AND ER_FLG = 0 AND KAGO_FLG = 0"
            strJinteiWhere = " AND B.ER_FLG = 0 AND B.KAGO_FLG = 0"
            strRirekiWhere1 = " AND (ER_FLG = 1 OR KAGO_FLG = 1)"
        End If

        ' The code tables are deleted before their masters because each child delete is filtered
        ' through a USING join on the master row's flags, which must still exist.
        Dim strSeikyusijosei_DeleteSql As New System.Text.StringBuilder

        '①市助成システムの削除
        strSeikyusijosei_DeleteSql.Append("DELETE FROM ")
        strSeikyusijosei_DeleteSql.Append("T_SEIKYUM_SS_CODE A USING T_SEIKYUM_S_M B ")
        strSeikyusijosei_DeleteSql.Append("WHERE A.SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
        strSeikyusijosei_DeleteSql.Append("A.SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
        ' HAN_NO is inserted unquoted as a number, and the month is converted from its display
        ' form to yyyyMM.
        strSeikyusijosei_DeleteSql.Append("A.HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value & " AND ")
        strSeikyusijosei_DeleteSql.Append("A.SHISETSU_NO = B.SHISETSU_NO AND ")
        strSeikyusijosei_DeleteSql.Append("A.SHIKYUTAISYO_DATE = B.SHIKYUTAISYO_DATE AND ")
        strSeikyusijosei_DeleteSql.Append("A.HAN_NO = B.HAN_NO")
        strSeikyusijosei_DeleteSql.Append(strJinteiWhere)

        If Data_Koushin(strSeikyusijosei_DeleteSql.ToString) = False Then
            Exit Sub
        End If

        '②市助成システムの削除
        Dim strSeikyuSiHozen_DeleteSql As New System.Text.StringBuilder
        strSeikyuSiHozen_DeleteSql.Append("DELETE FROM ")
        strSeikyuSiHozen_DeleteSql.Append("T_SEIKYUM_S_M ")
        strSeikyuSiHozen_DeleteSql.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
        strSeikyuSiHozen_DeleteSql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
        strSeikyuSiHozen_DeleteSql.Append("HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value)
        strSeikyuSiHozen_DeleteSql.Append(strKakuteiWhere)

        If Data_Koushin(strSeikyuSiHozen_DeleteSql.ToString) = False Then
            Exit Sub
        End If

        '③給付費･給付訂正システムの削除
        Dim strSeikyusyuuteiKyufu_DeleteSql As New System.Text.StringBuilder
        strSeikyusyuuteiKyufu_DeleteSql.Append("DELETE FROM ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("T_SEIKYUM_JS_CODE A USING T_SEIKYUM_J_M B ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("WHERE A.SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("A.SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("A.HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value & " AND ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("A.SHISETSU_NO = B.SHISETSU_NO AND ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("A.SHIKYUTAISYO_DATE = B.SHIKYUTAISYO_DATE AND ")
        strSeikyusyuuteiKyufu_DeleteSql.Append("A.HAN_NO = B.HAN_NO AND ")
        ' T_SEIKYUM_JS_CODE rows also match their master on NINTEISHO_NO, so each certificate's
        ' codes follow its own master row.
        strSeikyusyuuteiKyufu_DeleteSql.Append("A.NINTEISHO_NO = B.NINTEISHO_NO")
        strSeikyusyuuteiKyufu_DeleteSql.Append(strJinteiWhere)

        If Data_Koushin(strSeikyusyuuteiKyufu_DeleteSql.ToString) = False Then
            Exit Sub
        End If

        '④給付費･給付訂正システムの削除
        Dim strSeikyusyuuteiKyufuHozen_DeleteSql As New System.Text.StringBuilder
        strSeikyusyuuteiKyufuHozen_DeleteSql.Append("DELETE FROM ")
        strSeikyusyuuteiKyufuHozen_DeleteSql.Append("T_SEIKYUM_J_M ")
        strSeikyusyuuteiKyufuHozen_DeleteSql.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
        strSeikyusyuuteiKyufuHozen_DeleteSql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
        strSeikyusyuuteiKyufuHozen_DeleteSql.Append("HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value)
        strSeikyusyuuteiKyufuHozen_DeleteSql.Append(strKakuteiWhere)

        If Data_Koushin(strSeikyusyuuteiKyufuHozen_DeleteSql.ToString) = False Then
            Exit Sub
        End If

        ' For a nonzero edition, T_SEIKYUM_KIHON is deleted only when neither master still holds
        ' flagged rows for this facility, month and edition.
        If dgvSeikyu(HAN_NO, Cell.RowIndex).Value <> 0 Then
            Dim strSeikyuMRirekiNoCntSql As New System.Text.StringBuilder
            strSeikyuMRirekiNoCntSql.Append("SELECT COUNT(*) ")
            strSeikyuMRirekiNoCntSql.Append("FROM T_SEIKYUM_S_M ")
            strSeikyuMRirekiNoCntSql.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
            strSeikyuMRirekiNoCntSql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
            strSeikyuMRirekiNoCntSql.Append("HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value)
            strSeikyuMRirekiNoCntSql.Append(strRirekiWhere1)

            If DataCount(strSeikyuMRirekiNoCntSql.ToString) = 0 Then

                Dim strSeikyuSRirekiNoCntSql As New System.Text.StringBuilder
                strSeikyuSRirekiNoCntSql.Append("SELECT COUNT(*) ")
                strSeikyuSRirekiNoCntSql.Append("FROM T_SEIKYUM_J_M ")
                strSeikyuSRirekiNoCntSql.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
                strSeikyuSRirekiNoCntSql.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
                strSeikyuSRirekiNoCntSql.Append("HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value)
                strSeikyuSRirekiNoCntSql.Append(strRirekiWhere1)

                If DataCount(strSeikyuSRirekiNoCntSql.ToString) = 0 Then

                    '最後に請求基本情報を削除する
                    Dim strSeikyukihonyou_DeleteSQL As New System.Text.StringBuilder
                    strSeikyukihonyou_DeleteSQL.Append("DELETE ")
                    strSeikyukihonyou_DeleteSQL.Append("FROM T_SEIKYUM_KIHON ")
                    strSeikyukihonyou_DeleteSQL.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
                    strSeikyukihonyou_DeleteSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
                    strSeikyukihonyou_DeleteSQL.Append("HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value)

                    If Data_Koushin(strSeikyukihonyou_DeleteSQL.ToString) = False Then
                        Exit Sub
                    End If

                Else

                    intKakuteiZumiFlg = 1

                End If

            Else

                intKakuteiZumiFlg = 1

            End If

        Else

            ' Edition 0 drops its T_SEIKYUM_KIHON row unconditionally, then clears the
            ' resubmission and cancellation flags of the month's highest remaining edition.
            Dim strSeikyukihonyou_DeleteSQL As New System.Text.StringBuilder
            strSeikyukihonyou_DeleteSQL.Append("DELETE ")
            strSeikyukihonyou_DeleteSQL.Append("FROM T_SEIKYUM_KIHON ")
            strSeikyukihonyou_DeleteSQL.Append("WHERE SHISETSU_NO = '" & txtShisetsuCd.Text & "' AND ")
            strSeikyukihonyou_DeleteSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
            strSeikyukihonyou_DeleteSQL.Append("HAN_NO = " & dgvSeikyu(HAN_NO, Cell.RowIndex).Value)

            If Data_Koushin(strSeikyukihonyou_DeleteSQL.ToString) = False Then
                Exit Sub
            End If

            intKakuteiZumiFlg = 0

            '最大版の再申請・取消フラグを戻す
            Dim intSMaxHan As Integer = 0
            Dim intMaxHan2 As Integer = 0
            Dim intMaxHan3 As Integer = 0
            Dim DtmNow_Seikyusijosei_Del As DateTime = Now

            ' Computed after the deletes, so it finds the highest edition still present. For
            ' example, an S_M maximum of 2 and a J_M maximum of 3 give 3.
            intMaxHan2 = Max_Han_No("T_SEIKYUM_S_M", dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)
            intMaxHan3 = Max_Han_No("T_SEIKYUM_J_M", dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)

            If intMaxHan2 > intMaxHan3 Then
                intSMaxHan = intMaxHan2
            Else
                intSMaxHan = intMaxHan3
            End If

            Dim strKanrenSeikyusijosei_Del_SQL As New System.Text.StringBuilder
            strKanrenSeikyusijosei_Del_SQL.Append("UPDATE ")
            strKanrenSeikyusijosei_Del_SQL.Append("T_SEIKYUM_S_M SET ")
            strKanrenSeikyusijosei_Del_SQL.Append("ER_FLG = 0, ")
            strKanrenSeikyusijosei_Del_SQL.Append("ER_REG_DATE = NULL,")
            strKanrenSeikyusijosei_Del_SQL.Append("KAGO_FLG = 0, ")
            strKanrenSeikyusijosei_Del_SQL.Append("KAGO_REGDATE = NULL,")
            ' Both resets share one timestamp. Single quotes in the user id and name are doubled
            ' to fit the quoted literals.
            strKanrenSeikyusijosei_Del_SQL.Append("UPDATE_TIME = '" & DtmNow_Seikyusijosei_Del.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            strKanrenSeikyusijosei_Del_SQL.Append("UPDATE_USER_ID = '" & Replace(strUser_Id, "'", "''") & "',")
            strKanrenSeikyusijosei_Del_SQL.Append("UPDATE_USER_NAME = '" & Replace(strUser_Name, "'", "''") & "',")
            strKanrenSeikyusijosei_Del_SQL.Append("VERSION = '" & strMasterVer & "',")
            strKanrenSeikyusijosei_Del_SQL.Append("S_VERSION = '" & strSeikyuVer & "' ")
            strKanrenSeikyusijosei_Del_SQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            strKanrenSeikyusijosei_Del_SQL.Append("SHIKYUTAISYO_DATE =  '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
            ' Only rows of that edition with either flag set are reset to 0 with their
            ' registration dates nulled.
            strKanrenSeikyusijosei_Del_SQL.Append("HAN_NO = " & intSMaxHan & " AND ")
            strKanrenSeikyusijosei_Del_SQL.Append("(")
            strKanrenSeikyusijosei_Del_SQL.Append("ER_FLG = 1 OR ")
            strKanrenSeikyusijosei_Del_SQL.Append("KAGO_FLG = 1")
            strKanrenSeikyusijosei_Del_SQL.Append(")")

            If Data_Koushin(strKanrenSeikyusijosei_Del_SQL.ToString) = False Then
                Exit Sub
            End If

            Dim strKanrenKyusijosei_Del_SQL As New System.Text.StringBuilder
            strKanrenKyusijosei_Del_SQL.Append("UPDATE ")
            strKanrenKyusijosei_Del_SQL.Append("T_SEIKYUM_J_M SET ")
            strKanrenKyusijosei_Del_SQL.Append("ER_FLG = 0, ")
            strKanrenKyusijosei_Del_SQL.Append("ER_REG_DATE = NULL,")
            strKanrenKyusijosei_Del_SQL.Append("KAGO_FLG = 0, ")
            strKanrenKyusijosei_Del_SQL.Append("KAGO_REGDATE = NULL,")
            strKanrenKyusijosei_Del_SQL.Append("UPDATE_TIME = '" & DtmNow_Seikyusijosei_Del.ToString("yyyy-MM-dd HH:mm:ss") & "',")
            strKanrenKyusijosei_Del_SQL.Append("UPDATE_USER_ID = '" & Replace(strUser_Id, "'", "''") & "',")
            strKanrenKyusijosei_Del_SQL.Append("UPDATE_USER_NAME = '" & Replace(strUser_Name, "'", "''") & "',")
            strKanrenKyusijosei_Del_SQL.Append("VERSION = '" & strMasterVer & "',")
            strKanrenKyusijosei_Del_SQL.Append("S_VERSION = '" & strSeikyuVer & "' ")
            strKanrenKyusijosei_Del_SQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
            strKanrenKyusijosei_Del_SQL.Append("SHIKYUTAISYO_DATE =  '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, Cell.RowIndex).Value), "yyyyMM") & "' AND ")
            strKanrenKyusijosei_Del_SQL.Append("HAN_NO = " & intSMaxHan & " AND ")
            strKanrenKyusijosei_Del_SQL.Append("(")
            strKanrenKyusijosei_Del_SQL.Append("ER_FLG = 1 OR ")
            strKanrenKyusijosei_Del_SQL.Append("KAGO_FLG = 1")
            strKanrenKyusijosei_Del_SQL.Append(")")

            If Data_Koushin(strKanrenKyusijosei_Del_SQL.ToString) = False Then
                Exit Sub
            End If

        End If

        ' Closes the update session opened before the deletes.
        Call Data_Koushin_End()

        ' The grid row is removed only when the edition was fully deleted. Otherwise it stays, and
        ' the user is told to untick the flags first.
        If intKakuteiZumiFlg = 0 Then
            dgvSeikyu.Rows.RemoveAt(Cell.RowIndex)
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("削除が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MessageBox.Show("再申請、または取消データが存在します。" & vbCrLf &
                            "これらのデータを削除する場合は、再申請、または取消の" & vbCrLf &
                            "チェックを外してから再度削除を行ってください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Call LogClass.OutDebugLog(strUser_Id & " 【請求明細削除】　", "")

        If dgvSeikyu.RowCount <= 0 Then
            btnSakujo.Enabled = False
            btnSyousai.Enabled = False
        End If

        ' The remaining rows may change which edition is highest, so the confirm button is
        ' recomputed.
        Call KakuteiChk()

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the list query. From T_SEIKYUM_S_M it takes, per edition, rows whose RIREKI_NO is the
    ''' edition's maximum. From T_SEIKYUM_J_M it takes each certificate's latest RIREKI_NO and sums
    ''' per edition. The UNION of both is summed again into one row per facility, month, billing
    ''' date, edition, type and flag.
    ''' </summary>
    Private Function CreateSQL(strSeikyuDate1 As String, strSeikyuDate2 As String) As String

        Dim strSQLInf As New System.Text.StringBuilder

        strSQLInf.Append("SELECT SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.SEIKYU_DATE,SEIKYU.HAN_NO,SUM(SEIKYU.請求金額) AS 請求金額,SEIKYU_SBT,")
        strSQLInf.Append("SUM(SEIKYU.請求額_給付費) AS 請求額_給付費,")
        strSQLInf.Append("SUM(SEIKYU.合計_請求金額_市助成) AS 合計_請求金額_市助成,")
        strSQLInf.Append("SUM(SEIKYU.支払済_給付費) AS 支払済_給付費,")
        strSQLInf.Append("SUM(SEIKYU.支払済_市助成) AS 支払済_市助成,")
        strSQLInf.Append("SUM(SEIKYU.支払済_合計) AS 支払済_合計,")
        strSQLInf.Append("SEIKYU.KAKUTEI_FLG ")
        strSQLInf.Append("FROM ")
        strSQLInf.Append("( ")
        strSQLInf.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,SEIKYU_DATE,HAN_NO,SEIKYUGOUKEIGAKU_SISETU AS 請求金額,SEIKYU_SBT,")
        strSQLInf.Append("YOBI_05 AS 請求額_給付費,")
        strSQLInf.Append("JYOSEIGAKU_SISETSU AS 合計_請求金額_市助成,")
        strSQLInf.Append("YOBI_03 AS 支払済_給付費,")
        strSQLInf.Append("YOBI_04 AS 支払済_市助成,")
        strSQLInf.Append("SUMI_GOUKEIGAKU_SISETSU AS 支払済_合計,")
        strSQLInf.Append("KAKUTEI_FLG ")
        strSQLInf.Append("FROM T_SEIKYUM_S_M A  ")
        strSQLInf.Append("WHERE SHISETSU_NO ='" & txtShisetsuCd.Text & "' AND ")
        strSQLInf.Append(strSeikyuDate2)
        ' The correlated subquery returns MAX(RIREKI_NO) for each month in the range with the same
        ' HAN_NO as the outer row.
        strSQLInf.Append("RIREKI_NO IN ")
        strSQLInf.Append("( ")
        strSQLInf.Append("SELECT MAX(RIREKI_NO) ")
        strSQLInf.Append("FROM T_SEIKYUM_S_M ")
        strSQLInf.Append("WHERE SHISETSU_NO ='" & txtShisetsuCd.Text & "' AND ")
        strSQLInf.Append(strSeikyuDate2)
        strSQLInf.Append("HAN_NO = A.HAN_NO ")
        strSQLInf.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
        strSQLInf.Append(") ")
        strSQLInf.Append("UNION ")
        strSQLInf.Append("SELECT SHISETSU_NO,SHIKYUTAISYO_DATE,SEIKYU_DATE,HAN_NO,SUM(SEIKYUGOUKEIGAKU_JIDOU) AS 請求金額,SEIKYU_SBT,")
        strSQLInf.Append("SUM(KYUHUGAKU_JIDOU) AS 請求額_給付費,")
        strSQLInf.Append("SUM(SEIKYUGOUKEIGAKU_JOSEI_JIDOU) AS 合計_請求金額_市助成,")
        strSQLInf.Append("SUM(SUMI_KYUFUHI_JIDOU) AS 支払済_給付費,")
        strSQLInf.Append("SUM(SUMI_JOSEIGAKU_JIDOU) AS 支払済_市助成,")
        strSQLInf.Append("SUM(SUMI_GOUKEIGAKU_JIDOU) AS 支払済_合計,")
        strSQLInf.Append("KAKUTEI_FLG ")
        strSQLInf.Append("FROM T_SEIKYUM_J_M B ")
        strSQLInf.Append("WHERE SHISETSU_NO ='" & txtShisetsuCd.Text & "' AND ")
        strSQLInf.Append(strSeikyuDate2)
        strSQLInf.Append("RIREKI_NO IN ")
        strSQLInf.Append("( ")
        strSQLInf.Append("SELECT MAX(RIREKI_NO) ")
        strSQLInf.Append("FROM T_SEIKYUM_J_M ")
        strSQLInf.Append("WHERE SHISETSU_NO ='" & txtShisetsuCd.Text & "' AND ")
        strSQLInf.Append(strSeikyuDate2)
        ' Correlating on NINTEISHO_NO as well as HAN_NO picks the latest history row per
        ' certificate, so each child counts once in the sums.
        strSQLInf.Append("NINTEISHO_NO = B.NINTEISHO_NO AND ")
        strSQLInf.Append("HAN_NO = B.HAN_NO ")
        strSQLInf.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,HAN_NO ")
        strSQLInf.Append(")  ")
        ' The inner grouping totals the J_M amounts per edition before the union.
        strSQLInf.Append("GROUP BY SHISETSU_NO,SHIKYUTAISYO_DATE,SEIKYU_DATE,HAN_NO,SEIKYU_SBT,KAKUTEI_FLG ")
        strSQLInf.Append(") SEIKYU  ")
        ' The outer grouping merges the S_M and J_M rows of one edition into a single grid row.
        ' Rows differing in billing date, type or KAKUTEI_FLG stay separate.
        strSQLInf.Append("GROUP BY SEIKYU.SHISETSU_NO,SEIKYU.SHIKYUTAISYO_DATE,SEIKYU.SEIKYU_DATE,SEIKYU.HAN_NO,SEIKYU_SBT,KAKUTEI_FLG ")
        ' Newest month first, then newest billing date and highest edition. Search_Kikan's delete
        ' check looks at row 0.
        strSQLInf.Append("ORDER BY SEIKYU.SHIKYUTAISYO_DATE DESC,SEIKYU.SEIKYU_DATE DESC,SEIKYU.HAN_NO DESC")

        Return strSQLInf.ToString

    End Function

    ''' <summary>
    ''' Recomputes delete availability for the newly selected row, using the same rule as
    ''' Search_Kikan. It is skipped while loading or when the grid is empty.
    ''' </summary>
    Private Sub dgvSeikyu_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSeikyu.SelectionChanged

        If intSeikyuFlg = 1 Then Exit Sub
        If Me.dgvSeikyu.RowCount = 0 Then
            Exit Sub
        End If

        Dim Cell As DataGridViewCell = dgvSeikyu.CurrentCell
        Dim intHani_No As Integer = 0
        Dim intHani_No1 As Integer = 0
        Dim intHani_No2 As Integer = 0

        ' Both Max_Han_No lookups use the selected row's display month and the facility number
        ' from ndrShisetsuData.
        intHani_No1 = Max_Han_No("T_SEIKYUM_S_M", dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)
        intHani_No2 = Max_Han_No("T_SEIKYUM_J_M", dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)

        If intHani_No1 > intHani_No2 Then
            intHani_No = intHani_No1
        Else
            intHani_No = intHani_No2
        End If

        If dgvSeikyu(HAN_NO, Cell.RowIndex).Value = 0 Or _
            (dgvSeikyu(HAN_NO, Cell.RowIndex).Value = intHani_No And _
            dgvSeikyu(KAKUTEI_H_NO, Cell.RowIndex).Value = 0 And _
            dgvSeikyu(KAKUTEI_NO, Cell.RowIndex).Value = 0) Then

            btnSakujo.Enabled = True

        Else

            btnSakujo.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Late-bound on sender so one handler serves both pickers. For example, 2024/05/17 becomes
    ''' 2024/05/01, and the re-raised event assigns the same value.
    ''' </summary>
    Private Sub DatetimePicker_ValueChanged(sender As Object, e As EventArgs) Handles dtpKaishiYM.ValueChanged, dtpSyuryoYM.ValueChanged
        sender.Value = Format(sender.Value, "yyyy/MM") & "/01"
    End Sub

    ''' <summary>
    ''' Enables the confirm button when at least one listed row holds its month's highest edition
    ''' and that edition is not 0.
    ''' </summary>
    Private Sub KakuteiChk()

        Dim intKakuteiCnt As Integer = 0

        Dim intHani_No As Integer = 0
        Dim intHani_No1 As Integer = 0
        Dim intHani_No2 As Integer = 0


        For intRowCnt As Integer = 0 To dgvSeikyu.RowCount - 1

            intHani_No1 = Max_Han_No("T_SEIKYUM_S_M", dgvSeikyu(TAISHOUYM_NO, intRowCnt).Value, ndrShisetsuData("SHISETSU_NO").ToString)
            intHani_No2 = Max_Han_No("T_SEIKYUM_J_M", dgvSeikyu(TAISHOUYM_NO, intRowCnt).Value, ndrShisetsuData("SHISETSU_NO").ToString)

            If intHani_No1 > intHani_No2 Then
                intHani_No = intHani_No1
            Else
                intHani_No = intHani_No2
            End If

            ' A row is ineligible when it is edition 0 or not the highest. The loop stops at the
            ' first eligible row, leaving intKakuteiCnt at 1.
            If dgvSeikyu(HAN_NO, intRowCnt).Value = "0" Or _
                dgvSeikyu(HAN_NO, intRowCnt).Value <> intHani_No Then

                intKakuteiCnt = 0
            Else

                intKakuteiCnt = 1
                Exit For

            End If

        Next

        If intKakuteiCnt = 1 Then
            btnKakutei.Enabled = True
        Else
            btnKakutei.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Commits a checkbox click at once so CellValueChanged fires on the click, not only when the
    ''' cell is left.
    ''' </summary>
    Private Sub dgvSeikyu_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvSeikyu.CurrentCellDirtyStateChanged

        If dgvSeikyu.CurrentCellAddress.X = KAKUTEI_NO Then
            If Me.dgvSeikyu.IsCurrentCellDirty = True Then '値が変わっている場合のみ
                'この行をすぐにコミットする
                Me.dgvSeikyu.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If

    End Sub

    ''' <summary>
    ''' When the confirm cell is left with a changed value, the change is rejected unless the row is
    ''' the month's highest nonzero edition. It is also rejected while that edition has resubmission
    ''' or cancellation flags in either master. These checks run whichever way the box was changed.
    ''' </summary>
    Private Sub dgvSeikyu_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvSeikyu.CellValidating

        If intSeikyuFlg = 1 Then Exit Sub

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 And intValivatingFlg <> 1 Then

            If dgvSeikyu.CurrentCellAddress.X = KAKUTEI_NO And dgvSeikyu(KAKUTEI_H_NO, e.RowIndex).Value <> dgvSeikyu(KAKUTEI_NO, e.RowIndex).Value Then

                Dim intHani_No As Integer = 0
                Dim intHani_No1 As Integer = 0
                Dim intHani_No2 As Integer = 0

                intHani_No1 = Max_Han_No("T_SEIKYUM_S_M", dgvSeikyu(TAISHOUYM_NO, e.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)
                intHani_No2 = Max_Han_No("T_SEIKYUM_J_M", dgvSeikyu(TAISHOUYM_NO, e.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)

                If intHani_No1 > intHani_No2 Then
                    intHani_No = intHani_No1
                Else
                    intHani_No = intHani_No2
                End If

                '最大版でない場合
                If dgvSeikyu(HAN_NO, e.RowIndex).Value = "0" Or _
                    dgvSeikyu(HAN_NO, e.RowIndex).Value <> intHani_No Then

                    MessageBox.Show("最大版の請求データでないため、チェックボックスの値を" & vbCrLf &
                                    "変更することができません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    ' Puts the stored flag back into the editable cell, as well as cancelling the
                    ' validation.
                    dgvSeikyu(KAKUTEI_NO, e.RowIndex).Value = dgvSeikyu(KAKUTEI_H_NO, e.RowIndex).Value

                    Exit Sub

                End If

                Dim strKakuteiSMChk As New System.Text.StringBuilder
                strKakuteiSMChk.Append("SELECT COUNT(*) ")
                strKakuteiSMChk.Append("FROM T_SEIKYUM_S_M ")
                strKakuteiSMChk.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                strKakuteiSMChk.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, e.RowIndex).Value), "yyyyMM") & "' AND ")
                strKakuteiSMChk.Append("HAN_NO = " & intHani_No & " AND ")
                strKakuteiSMChk.Append("(")
                strKakuteiSMChk.Append("ER_FLG = 1 OR ")
                strKakuteiSMChk.Append("KAGO_FLG = 1")
                strKakuteiSMChk.Append(")")

                ' Any flagged S_M row of the highest edition blocks the change, and the J_M check
                ' below applies the same rule.
                If DataCount(strKakuteiSMChk.ToString) <> 0 Then
                    MessageBox.Show("未確定データに変更する場合、再申請、または取消チェックを先に外してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

                Dim strKakuteiJMChk As New System.Text.StringBuilder
                strKakuteiJMChk.Append("SELECT COUNT(*) ")
                strKakuteiJMChk.Append("FROM T_SEIKYUM_J_M ")
                strKakuteiJMChk.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                strKakuteiJMChk.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, e.RowIndex).Value), "yyyyMM") & "' AND ")
                strKakuteiJMChk.Append("HAN_NO = " & intHani_No & " AND ")
                strKakuteiJMChk.Append("(")
                strKakuteiJMChk.Append("ER_FLG = 1 OR ")
                strKakuteiJMChk.Append("KAGO_FLG = 1")
                strKakuteiJMChk.Append(")")

                If DataCount(strKakuteiJMChk.ToString) <> 0 Then
                    MessageBox.Show("未確定データに変更する場合、再申請、または取消チェックを先に外してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                    Exit Sub
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles delete and confirm from the edited cell. A changed flag, or a value of 1, disables
    ''' delete and enables confirm, and any other value does the reverse.
    ''' </summary>
    Private Sub dgvSeikyu_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSeikyu.CellValueChanged

        If intSeikyuFlg = 1 Then Exit Sub

        If e.ColumnIndex >= 0 And e.RowIndex >= 0 And intValivatingFlg <> 1 Then

            If dgvSeikyu.CurrentCellAddress.X = KAKUTEI_NO And dgvSeikyu(KAKUTEI_H_NO, e.RowIndex).Value <> dgvSeikyu(KAKUTEI_NO, e.RowIndex).Value Then
                btnSakujo.Enabled = False
                btnKakutei.Enabled = True
            Else
                If dgvSeikyu(e.ColumnIndex, e.RowIndex).Value = 1 Then
                    btnSakujo.Enabled = False
                    btnKakutei.Enabled = True
                Else
                    btnSakujo.Enabled = True
                    btnKakutei.Enabled = False
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves every row whose checkbox differs from its stored flag. Nothing is written unless at
    ''' least one row changed and Exec() returns True.
    ''' </summary>
    Private Sub btnKakutei_Click(sender As Object, e As EventArgs) Handles btnKakutei.Click

        Dim intCnt As Integer = 0

        If dgvSeikyu.RowCount > 0 Then

            For intRowCnt As Integer = 0 To dgvSeikyu.RowCount - 1

                If dgvSeikyu(KAKUTEI_NO, intRowCnt).Value <> dgvSeikyu(KAKUTEI_H_NO, intRowCnt).Value Then
                    intCnt = 1
                    Exit For
                Else
                    intCnt = 0
                End If

            Next

        Else
            intCnt = 0
        End If

        If intCnt = 0 Then

            MessageBox.Show("チェックボックスの値が変更されたデータが存在しません。" & vbCrLf &
                            "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            If Exec() = False Then Exit Sub

            Call Data_Koushin_Start()

            Dim DtmNow As DateTime = Now

            Dim strHanSQL As New System.Text.StringBuilder
            Dim Cell As DataGridViewCell = dgvSeikyu.CurrentCell

            ' Rows are processed bottom-up. For each changed row, every J_M and S_M record of that
            ' facility, month and edition gets the new KAKUTEI_FLG.
            For intRowCnt As Integer = dgvSeikyu.RowCount - 1 To 0 Step -1

                If dgvSeikyu(KAKUTEI_H_NO, intRowCnt).Value <> dgvSeikyu(KAKUTEI_NO, intRowCnt).Value Then

                    Dim strSyuuteiKyufu_UpdateSQL As New System.Text.StringBuilder
                    strSyuuteiKyufu_UpdateSQL.Append("UPDATE ")
                    strSyuuteiKyufu_UpdateSQL.Append("T_SEIKYUM_J_M SET ")
                    ' The flag is written as the cell's value in quotes, the same value later
                    ' copied to KAKUTEI_H_NO.
                    strSyuuteiKyufu_UpdateSQL.Append("KAKUTEI_FLG = '" & dgvSeikyu(KAKUTEI_NO, intRowCnt).Value & "', ")
                    strSyuuteiKyufu_UpdateSQL.Append("UPDATE_TIME = '" & DtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    strSyuuteiKyufu_UpdateSQL.Append("UPDATE_USER_ID = '" & Replace(strUser_Id, "'", "''") & "',")
                    strSyuuteiKyufu_UpdateSQL.Append("UPDATE_USER_NAME = '" & Replace(strUser_Name, "'", "''") & "',")
                    strSyuuteiKyufu_UpdateSQL.Append("VERSION = '" & strMasterVer & "',")
                    strSyuuteiKyufu_UpdateSQL.Append("S_VERSION = '" & strSeikyuVer & "' ")
                    strSyuuteiKyufu_UpdateSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    strSyuuteiKyufu_UpdateSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, intRowCnt).Value), "yyyyMM") & "' AND ")
                    strSyuuteiKyufu_UpdateSQL.Append("HAN_NO = " & dgvSeikyu(HAN_NO, intRowCnt).Value)

                    If Data_Koushin(strSyuuteiKyufu_UpdateSQL.ToString) = False Then
                        Exit Sub
                    End If

                    Dim strSeikyuSi_UpdateSQL As New System.Text.StringBuilder
                    strSeikyuSi_UpdateSQL.Append("UPDATE ")
                    strSeikyuSi_UpdateSQL.Append("T_SEIKYUM_S_M SET ")
                    strSeikyuSi_UpdateSQL.Append("KAKUTEI_FLG = '" & dgvSeikyu(KAKUTEI_NO, intRowCnt).Value & "', ")
                    strSeikyuSi_UpdateSQL.Append("UPDATE_TIME = '" & DtmNow.ToString("yyyy-MM-dd HH:mm:ss") & "',")
                    strSeikyuSi_UpdateSQL.Append("UPDATE_USER_ID = '" & Replace(strUser_Id, "'", "''") & "',")
                    strSeikyuSi_UpdateSQL.Append("UPDATE_USER_NAME = '" & Replace(strUser_Name, "'", "''") & "',")
                    strSeikyuSi_UpdateSQL.Append("VERSION = '" & strMasterVer & "',")
                    strSeikyuSi_UpdateSQL.Append("S_VERSION = '" & strSeikyuVer & "' ")
                    strSeikyuSi_UpdateSQL.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData("SHISETSU_NO").ToString & "' AND ")
                    strSeikyuSi_UpdateSQL.Append("SHIKYUTAISYO_DATE = '" & Format(CDate(dgvSeikyu(TAISHOUYM_NO, intRowCnt).Value), "yyyyMM") & "' AND ")
                    strSeikyuSi_UpdateSQL.Append("HAN_NO = " & dgvSeikyu(HAN_NO, intRowCnt).Value)

                    If Data_Koushin(strSeikyuSi_UpdateSQL.ToString) = False Then
                        Exit Sub
                    End If

                    ' Syncing the stored column marks the row as saved, so it no longer counts as
                    ' changed.
                    dgvSeikyu(KAKUTEI_H_NO, intRowCnt).Value = dgvSeikyu(KAKUTEI_NO, intRowCnt).Value

                End If

            Next

            Call Data_Koushin_End()

            Dim intHani_No As Integer = 0
            Dim intHani_No1 As Integer = 0
            Dim intHani_No2 As Integer = 0

            ' After saving, delete availability for the current row is recomputed with the same
            ' rule as SelectionChanged.
            intHani_No1 = Max_Han_No("T_SEIKYUM_S_M", dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)
            intHani_No2 = Max_Han_No("T_SEIKYUM_J_M", dgvSeikyu(TAISHOUYM_NO, dgvSeikyu.CurrentCell.RowIndex).Value, ndrShisetsuData("SHISETSU_NO").ToString)

            If intHani_No1 > intHani_No2 Then
                intHani_No = intHani_No1
            Else
                intHani_No = intHani_No2
            End If

            If dgvSeikyu(HAN_NO, Cell.RowIndex).Value = 0 Or _
            (dgvSeikyu(HAN_NO, Cell.RowIndex).Value = intHani_No And _
            dgvSeikyu(KAKUTEI_H_NO, Cell.RowIndex).Value = 0 And _
            dgvSeikyu(KAKUTEI_NO, Cell.RowIndex).Value = 0) Then

                btnSakujo.Enabled = True

            Else

                btnSakujo.Enabled = False

            End If

            MessageBox.Show("登録が完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    Private Sub btnFold_Click(sender As Object, e As EventArgs) Handles btnFold.Click
        ' Toggles the top panel between collapsed (22 pixels, down-pointing arrow) and open (116
        ' pixels, up-pointing arrow).
        If SplitContainer1.SplitterDistance = 22 Then
            SplitContainer1.SplitterDistance = 116
            Dim ptArr() As Point = {New Point(0, 14), New Point(11, 0), New Point(22, 14)}
            Dim byteArr() As Byte = {&H1, &H1, &H1}
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath(ptArr, byteArr)
            btnFold.Region = New Region(gp)
        Else
            SplitContainer1.SplitterDistance = 22
            Dim ptArr() As Point = {New Point(0, 0), New Point(11, 14), New Point(22, 0)}
            Dim byteArr() As Byte = {&H1, &H1, &H1}
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath(ptArr, byteArr)
            btnFold.Region = New Region(gp)
        End If
    End Sub

    ''' <summary>
    ''' Second handler on both pickers, alongside DatetimePicker_ValueChanged.
    ''' </summary>
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpKaishiYM.ValueChanged, dtpSyuryoYM.ValueChanged
        Call SetTooltip(sender, ToolTip1)
    End Sub

    ''' <summary>
    ''' Zips the pg_dump file into an AES-256 archive protected with the given password. It then
    ''' deletes the raw dump. Errors are shown and logged instead of thrown.
    ''' </summary>
    Private Sub ZipFile_Create(ByVal strZipPath As String, ByVal strPassWord As String)
        '-------------------------------------------------
        ' DESCRIPTION：ZIPファイル生成
        ' REMARKS   ：
        ' ARGUMENTS ：strZipPath  ←   ZIPパス
        '           : strPassWord ←   パスワード
        ' RETURNS   ：
        '-------------------------------------------------
        Dim strBackUpFilePath As String
        ' The dump is looked for in the zip's folder. For example, "C:\app\LOG/x.zip" has its "/"
        ' at zero-based index 10, so Mid(s, 1, 10) gives "C:\app\LOG" and the slash is added back.
        strBackUpFilePath = Mid(strZipPath, 1, strZipPath.LastIndexOf("/")) & "/" & "DB_DMP_FILE.dmp"

        Try

            '圧縮ファイル生成
            Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile

                ' Code page 932 is the Japanese Windows encoding, used for entry names.
                zip.CompressionLevel = Ionic.Zlib.CompressionLevel.BestCompression    'BestCompressionを指定

                '日本語ファイルは以下のように設定
                zip.AlternateEncoding = System.Text.Encoding.GetEncoding(932)
                zip.Password = strPassWord          'パスワード設定
                zip.Encryption = Ionic.Zip.EncryptionAlgorithm.WinZipAes256         'AES256を指定

                'ファイル指定の場合は以下のように記述
                zip.AddFile(strBackUpFilePath, "")

                ' Adds ".zip" when the path lacks it. The caller's File.Exists check uses its own
                ' path, which already ends in ".zip".
                If strZipPath.Substring(strZipPath.Length - 4).ToString <> ".zip" Then
                    strZipPath = strZipPath + ".zip"
                End If
                zip.Save(strZipPath)
                ' The raw dump is removed only after a successful save. On an exception it stays
                ' in the LOG folder.
                System.IO.File.Delete(strBackUpFilePath)
            End Using

        Catch ex As Exception

            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Call LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            ' After an error the shared ncnShisetsuConn is replaced with a new connection. State 0
            ' is ConnectionState.Closed, so it is opened.
            ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
            If ncnShisetsuConn.State = 0 Then
                ncnShisetsuConn.Open()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Configures Frm_Dialog_Inyou the same way as btnInyou_Click, but never shows it. Instead it
    ''' ticks rdbTousho and calls the dialog's Call_btnExec_Click directly. The grid is not reloaded
    ''' afterward.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Frm As New Frm_Dialog_Inyou

        intFormCnt += 1
        aryFormNm(intFormCnt) = "作成したい年月を入力してください。"

        strDialogTitle = "一括登録"

        Frm.lblSHISETSU_NO_arg.Text = txtShisetsuCd.Text
        Frm.dtpInyouSaki.Value = Today

        If Me.DesignMode = False AndAlso DefaultCalendarName = "和暦" Then
            Frm.dtpInyouSaki.CustomFormat = "gg y年M月"
        End If

        Frm.rdbTousho.Checked = True
        Frm.Call_btnExec_Click()

    End Sub

End Class
