Option Explicit On

Imports Npgsql
Imports NpgsqlTypes
Imports System.Text

Partial Public Class Frm_Jidou_Master
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Splits a history row by copying it. One INSERT ... SELECT copies the row whose
    ''' sisetsujidou_master_pk equals iPK and gives the copy a new key and the period iTEKIYOUSTART
    ''' to iTEKIYOUEND. The update time, user and version columns are refreshed, and every other
    ''' column is copied unchanged. The method returns True only when Data_Koushin accepts the
    ''' statement. Any exception is shown, logged and returned as False.
    ''' </summary>
    Private Function exec_proc(ByVal iPK As String, ByVal iTEKIYOUSTART As String, ByVal iTEKIYOUEND As String) As Boolean
        Dim DB999Connection As New NpgsqlConnection(DBCONNECTION)

        Dim DB999Command As New NpgsqlCommand
        Dim DB999Adapter As NpgsqlDataAdapter
        Dim DB999dataSet As DataSet

        Dim strSQL As New System.Text.StringBuilder

        Try
            DB999Connection.Open()
            Dim DteNow As Date = Now
            ' Formatting to "yyyy-MM-dd HH:mm:ss" and parsing the text back drops fractions of a
            ' second. Both timestamps therefore hold the same whole-second value.
            Dim DteNowKousin As Date = CDate(DteNow.ToString("yyyy-MM-dd HH:mm:ss"))
            Dim DteNow_start As Date = CDate(DteNow.ToString("yyyy-MM-dd HH:mm:ss"))
            '選択された行の主キー


            strSQL.AppendLine("insert into m_jidoujoho (SELECT ")
            ' The INSERT has no column list, so the values are matched to the table's columns by
            ' position. Every item in this select list must stay in the table's column order, or
            ' values land in the wrong columns.
            strSQL.AppendLine("nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ'), ")

            strSQL.AppendLine("shisetsu_no ")

            ' Doubling each single quote keeps the start month inside its SQL string literal.
            strSQL.AppendLine("," & "'" & Replace(iTEKIYOUSTART, "'", "''") & "'")
            ' The end value is appended as it is, with no quotes added. The caller must pass a
            ' complete SQL value.
            strSQL.AppendLine("," & iTEKIYOUEND)

            strSQL.AppendLine(",jidou_name,jidou_kana_name,jidou_hogoshaname,jidou_hogosha_kana_name,zip,jidou_address1,jidou_address2,jidou_seinen_date,shigaijidou_flg,ninteisho_no,ninteiyukou_start,ninteiyukou_end,nintei_kbn,hoikuhitsuyoryo_kbn,shikijun_hoikuryo,futan_kbn,futan_kbn_kuni,kyoudai_kbn,riyoushafutangaku,hosokukyuhu,hosokutekiyou_start,hosokutekiyou_end,azukari_kbn,azukarifutanstdgaku,nyusho_date,taisho_date,jugyouinwakjiou_flg,enchou_riyou_kbn,shogaiji_kbn,shogainintei_kbn,shogaijihoiku_kbn,tokurei_gaitou_jiyu ")

            ' These eight values take the place of the source row's timestamp, user and version
            ' columns. The user id and user name are each written twice.
            strSQL.AppendLine("," & strNull(DteNowKousin))
            strSQL.AppendLine("," & strNull(DteNow_start))
            strSQL.AppendLine("," & strNull(strUser_Id))
            strSQL.AppendLine("," & strNull(strUser_Name))
            strSQL.AppendLine("," & strNull(strUser_Id))
            strSQL.AppendLine("," & strNull(strUser_Name))
            strSQL.AppendLine("," & strNull(strMasterVer))
            strSQL.AppendLine("," & strNull(strSeikyuVer))

            strSQL.AppendLine(",yobi_01,yobi_02,yobi_03,yobi_04,yobi_05,yobi_06,yobi_07,yobi_08,yobi_09,yobi_10,yobi_11,yobi_12,yobi_13,yobi_14,yobi_15 ")

            strSQL.AppendLine("FROM m_jidoujoho ")
            ' Only the row matching iPK is copied, so a key that matches no row inserts nothing.
            strSQL.AppendLine("         WHERE sisetsujidou_master_pk = '" & Replace(iPK, "'", "''") & "')")
            ' A False from Data_Koushin returns here without this method showing a message.
            If Not Data_Koushin(strSQL.ToString) Then
                Return False
            End If



            LogClass.OutDebugLog(strUser_Id + " 【履歴分割】　", "")


            Return True

        Catch ex As Exception
            ' Errors are reported here, so callers only see False.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id + " " & ex.Message, "")
            Return False
        Finally
            DB999Command.Dispose()
            DB999Connection.Close()
        End Try
    End Function


#Region "優先順位　高"
#Region "★このフォームにのみ必要な機能(イベントや独自項目)。"

#Region "「絞込欄」と「一覧表」の比率を初期状態に戻す。"
    ''' <summary>
    ''' Toggles SplitContainer1 between the collapsed distance NINTEISHO_NO and 248. The button's
    ''' region is also reshaped into a triangle whose direction flips with the state.
    ''' </summary>
    Private Sub btnFoldJidouKensaku_Click(sender As Object, e As EventArgs) Handles btnFoldJidouKensaku.Click
        If SplitContainer1.SplitterDistance = NINTEISHO_NO Then
            SplitContainer1.SplitterDistance = 248
            btnFoldJidouKensaku.Location = New Point(cHOSOKUKYUHU, 0)

            ' The three points are joined by lines into a triangle. Its tip is at (0, 11) in this
            ' branch and at (NYUSHO_DATE, 11) in the other, so the arrow points the opposite way.
            Dim pt() As System.Drawing.Point = {New Point(NYUSHO_DATE, 0), New Point(0, 11), New Point(NYUSHO_DATE, NINTEISHO_NO)}
            Dim f() As Byte = {System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line}
            Dim p1 As New System.Drawing.Drawing2D.GraphicsPath(pt, f)
            btnFoldJidouKensaku.Region = New Region(p1)
        Else
            SplitContainer1.SplitterDistance = NINTEISHO_NO
            btnFoldJidouKensaku.Location = New Point(0, 0)

            Dim pt() As System.Drawing.Point = {New Point(0, 0), New Point(NYUSHO_DATE, 11), New Point(0, NINTEISHO_NO)}
            Dim f() As Byte = {System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line}
            Dim p1 As New System.Drawing.Drawing2D.GraphicsPath(pt, f)
            btnFoldJidouKensaku.Region = New Region(p1)

        End If
    End Sub
    ''' <summary>
    ''' Does the same for SplitContainer2, toggling between NINTEISHO_NO and 113. Here the
    ''' triangle's tip moves between (11, 0) and (11, NYUSHO_DATE), so it flips vertically, and the
    ''' button is not moved.
    ''' </summary>
    Private Sub btnFoldShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnFoldShisetsuKensaku.Click
        If SplitContainer2.SplitterDistance = NINTEISHO_NO Then
            SplitContainer2.SplitterDistance = 113
            Dim yaji() As System.Drawing.Point _
                             = {New Point(NINTEISHO_NO, NYUSHO_DATE), New Point(11, 0), New Point(0, NYUSHO_DATE)}
            Dim [byref]() As Byte = {System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line}
            Dim p2 As New System.Drawing.Drawing2D.GraphicsPath(yaji, [byref])

            btnFoldShisetsuKensaku.Region = New Region(p2)

        Else
            SplitContainer2.SplitterDistance = NINTEISHO_NO
            Dim yaji() As System.Drawing.Point _
                             = {New Point(NINTEISHO_NO, 0), New Point(11, NYUSHO_DATE), New Point(0, 0)}
            Dim [byref]() As Byte = {System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line}
            Dim p2 As New System.Drawing.Drawing2D.GraphicsPath(yaji, [byref])

            btnFoldShisetsuKensaku.Region = New Region(p2)

        End If
    End Sub

#End Region

#End Region


#Region "Tooltipを表示するイベント"
    Private Sub dtp_ValueChanged(sender As Object, e As EventArgs) Handles dtpTaisyouYM.ValueChanged
        SetTooltip(sender, ToolTip1)
    End Sub
    Private Sub dtp_ValueChanged2(sender As Object, e As EventArgs) Handles txtNendoShitei.TextChanged
        Dim nendo As Integer
        ' The tooltip appears only for a four-digit year of 2000 or later. "2024" shows it, while
        ' "1999" and "202" do not.
        If sender.text.Length = 4 AndAlso Integer.TryParse(CStr(sender.text), nendo) AndAlso nendo >= 2000 Then
            SetTooltip(sender, ToolTip1)
        End If
    End Sub
#End Region
#End Region
#Region "優先順位　中"
#Region "★目立たせる機能(ボタン)。"

    Private Sub btnNendoKoushin_Click(sender As Object, e As EventArgs) Handles btnNendoKoushin.Click
        Dim frmDg As New Frm_Dialog_NendoKoushin
        ' The dialog's name is pushed onto the shared aryFormNm list at the new intFormCnt before
        ' the dialog is shown.
        intFormCnt += 1
        aryFormNm(intFormCnt) = "年度更新（児童）"
        strDialogTitle = "年度更新"
        frmDg.ShowDialog()

        ' These steps run whether or not the dialog was confirmed. They clear every filter and
        ' search again.
        chkTekiyou.Checked = True

        txtJidouCd.Text = ""
        txtJidouShiNm.Text = ""
        txtJidouMeiNm.Text = ""
        txtNendoShitei.Text = ""
        CSet(cmbNenrei, "SK0001", "", True, 0, "", False)
        dtpTaisyouYM.Checked = False
        chkTaisho.Checked = False

        btnJidouKensaku.PerformClick()

    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Splits the selected child's history at a year and month entered in a dialog. On OK, the
    ''' history row covering that month is found and its end is moved to the previous month. A copy
    ''' is then inserted that runs from the split month to the old end. The list is then searched
    ''' again and the new row is selected.
    ''' </summary>
    Private Sub btnKakoRireki_Click(sender As Object, e As EventArgs) Handles btnKakoRireki.Click

        Cursor = Cursors.WaitCursor

        Dim frmKakoRirekiBunkatsu As New Frm_Dialog_Kakorirekitsuika

        intFormCnt = intFormCnt + 1   'フォームのカウントアップ
        '画面名を配列に格納
        aryFormNm(intFormCnt) = "履歴を分割する年月を入力してください。"
        strDialogTitle = "児童情報履歴分割"

        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        shtMasterFlg = 0

        If frmKakoRirekiBunkatsu.ShowDialog(Me) = DialogResult.OK Then

            '作成できた場合のみ、再検索し、新規作成した履歴を確認しやすいよう選択しておく
            Dim strBunkatsuYM As String = Format(frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value, "yyyyMM")
            ' The same NINTEISHO_NO constant is used here as the grid's column index.
            Dim strNinteishoNo As String = dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value.ToString
            Dim cn As New NpgsqlConnection(DBCONNECTION)
            ' The months are compared as yyyyMM strings, which sort the same way as numbers. An
            ' open end counts as '999812', so a split month of 202410 falls inside a row running
            ' from 202404 with no end.
            Dim cmd As New NpgsqlCommand("SELECT * FROM M_JIDOUJOHO WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEISHO_NO = @NINTEISHO_NO AND " &
                                         "@BUNKATSU_YM BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812')", cn)

            Try
                cn.Open()

                '指定した年月を含む履歴を取得
                cmd.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
                cmd.Parameters.AddWithValue("@NINTEISHO_NO", strNinteishoNo)
                cmd.Parameters.AddWithValue("@BUNKATSU_YM", strBunkatsuYM)
                Dim myReader As NpgsqlDataReader = cmd.ExecuteReader(CommandBehavior.Default)
                ' Only the first matching row is used.
                myReader.Read()

                If myReader.HasRows = False Then
                    MessageBox.Show("分割対象の履歴がありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf strBunkatsuYM = myReader("JIDOU_TEKIYOU_START").ToString Then
                    MessageBox.Show("指定した年月と同一の適用期間（開始）の履歴が既に存在します。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Data_Koushin_Start()

                    '分割元の履歴の適用期間(終了)を、指定した年月の前月にする
                    Dim updCmd As New NpgsqlCommand("UPDATE M_JIDOUJOHO SET JIDOU_TEKIYOU_END = @TEKIYOU_END WHERE SISETSUJIDOU_MASTER_PK = @PK", ncnConn_Koushin)
                    ' For a split month of 2024-10 the old row ends at 202409.
                    updCmd.Parameters.AddWithValue("@TEKIYOU_END", Format(DateAdd(DateInterval.Month, -1, frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value), "yyyyMM"))
                    updCmd.Parameters.AddWithValue("@PK", myReader("SISETSUJIDOU_MASTER_PK"))

                    '分割元の履歴を複写し、指定した年月から分割元の適用期間(終了)までの履歴を追加
                    If Data_Koushin(updCmd) = False OrElse exec_proc(myReader("SISETSUJIDOU_MASTER_PK"), strBunkatsuYM, strdbNull(myReader("JIDOU_TEKIYOU_END"))) = False Then
                        ' The end passed to exec_proc is the old end, read before the UPDATE ran.
                        ' For a row running 202404–202503 split at 202410, this gives
                        ' 202404–202409 and 202410–202503. If either write fails, this throw sends
                        ' control to the Catch, which skips Data_Koushin_End.
                        Throw New Exception
                    End If
                    Data_Koushin_End()

                    '条件指定なしで再度検索を行う
                    chkTekiyou.Checked = True
                    txtJidouCd.Text = ""
                    txtJidouShiNm.Text = ""
                    txtJidouMeiNm.Text = ""
                    txtNendoShitei.Text = ""
                    CSet(cmbNenrei, "SK0001", "", True, 0, "", False)
                    dtpTaisyouYM.Checked = False
                    chkTaisho.Checked = False
                    btnJidouKensaku.PerformClick()

                    '新規作成した履歴を確認しやすいよう一覧をスクロールさせ、新規作成した履歴を選択状態にする
                    Dim rowindex As Integer = マスタ児童情報.Get_JidouRownum(strNinteishoNo, strBunkatsuYM, txtShisetsuCd.Text) - 1
                    ' Get_JidouRownum's result minus 1 is used as the grid index. Out-of-range
                    ' results leave the selection as it is.
                    If rowindex >= 0 And rowindex < dgvJidou_Master.RowCount Then
                        dgvJidou_Master.FirstDisplayedScrollingRowIndex = rowindex
                        dgvJidou_Master.CurrentCell = dgvJidou_Master.Rows(rowindex).Cells(TAISHO)
                    End If

                    ' The start month is formatted as an integer with the literal day '01'. For
                    ' example, 202404 becomes "2024/04/01" and is shown as "2024年4月".
                    MessageBox.Show("適用期間（開始）：" & Format(CDate(Format(CInt(myReader("JIDOU_TEKIYOU_START")), "0000/00/'01'")), "yyyy年M月") & "の履歴をコピーし、" & vbCrLf &
                    "適用期間（開始）：" & Format(frmKakoRirekiBunkatsu.dtpTekiyouYMD_Kaishi.Value, "yyyy年M月") & "の履歴を追加しました。" & vbCrLf &
                    "「修正」ボタンを押して内容を修正して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                myReader.Close()

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

            Finally
                cmd.Dispose()
                cn.Close()
            End Try

        End If

        Cursor = Cursors.Default

    End Sub

    '------------------------------------------------------------------------------------
    '　施設・事業所検索ボタンクリック
    '------------------------------------------------------------------------------------
    Private Sub btnShisetsuKensaku_Click(sender As Object, e As EventArgs) Handles btnShisetsuKensaku.Click

        Dim Frm_SerchShisetsu As New Frm_Serch_Shisetsu

        '　フォーム名を配列に追加
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "施設・事業所検索"

        '　施設・事業所検索画面表示
        If Frm_SerchShisetsu.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            '　選択した施設・事業所の情報を張り付け
            txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO").ToString
            ' These values come from ndrShisetsuData, which is read right after the search dialog
            ' returns OK.
            txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME").ToString
            txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)
            ' Check_Shisetsu decides from the facility type and SHISETSU_TYPE whether the
            ' extension-time button can be used.
            btnEnchouTime.Enabled = Check_Shisetsu(ndrShisetsuData("SHISETSU_SBT").ToString(), "", ndrShisetsuData("SHISETSU_TYPE").ToString())

            '　選択した施設・事業所の児童を検索
            btnJidouKensaku.PerformClick()
        End If

    End Sub

    Private Sub btnEnchouTime_Click(sender As Object, e As EventArgs) Handles btnEnchouTime.Click

        ' The guard stops the cell reads below from failing when no row is selected.
        If dgvJidou_Master.CurrentRow Is Nothing Then
            MessageBox.Show("児童が選択されていません。" & vbCrLf & "確認してください。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim frmPreEnchouTime As New Frm_PreEnchouTime

        '選択した児童
        frmPreEnchouTime.txtJidouCd.Text = dgvJidou_Master.CurrentRow.Cells(NINTEISHO_NO).Value.ToString
        ' The child's certificate number and the grid's column 3 are copied into the dialog before
        ' it opens.
        frmPreEnchouTime.txtJidouNm.Text = dgvJidou_Master.CurrentRow.Cells(3).Value.ToString

        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = PRE_ENCHOUTIME

        frmPreEnchouTime.ShowDialog(Me)

    End Sub

End Class
