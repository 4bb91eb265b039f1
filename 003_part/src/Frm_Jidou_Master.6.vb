Option Explicit On

Imports Npgsql
Imports NpgsqlTypes
Imports System.Text

Partial Public Class Frm_Jidou_Master
    Inherits Frm_Base_Main

    Private Function exec_proc(ByVal iPK As String, ByVal iTEKIYOUSTART As String, ByVal iTEKIYOUEND As String) As Boolean
        Dim DB999Connection As New NpgsqlConnection(DBCONNECTION)

        Dim DB999Command As New NpgsqlCommand
        Dim DB999Adapter As NpgsqlDataAdapter
        Dim DB999dataSet As DataSet

        Dim strSQL As New System.Text.StringBuilder

        Try
            DB999Connection.Open()
            Dim DteNow As Date = Now
            Dim DteNowKousin As Date = CDate(DteNow.ToString("yyyy-MM-dd HH:mm:ss"))
            Dim DteNow_start As Date = CDate(DteNow.ToString("yyyy-MM-dd HH:mm:ss"))
            '選択された行の主キー


            strSQL.AppendLine("insert into m_jidoujoho (SELECT ")
            strSQL.AppendLine("nextval('M_JIDOUJOHO_SISETSUJIDOU_MASTER_PK_SEQ'), ")

            strSQL.AppendLine("shisetsu_no ")

            strSQL.AppendLine("," & "'" & Replace(iTEKIYOUSTART, "'", "''") & "'")
            strSQL.AppendLine("," & iTEKIYOUEND)

            strSQL.AppendLine(",jidou_name,jidou_kana_name,jidou_hogoshaname,jidou_hogosha_kana_name,zip,jidou_address1,jidou_address2,jidou_seinen_date,shigaijidou_flg,ninteisho_no,ninteiyukou_start,ninteiyukou_end,nintei_kbn,hoikuhitsuyoryo_kbn,shikijun_hoikuryo,futan_kbn,futan_kbn_kuni,kyoudai_kbn,riyoushafutangaku,hosokukyuhu,hosokutekiyou_start,hosokutekiyou_end,azukari_kbn,azukarifutanstdgaku,nyusho_date,taisho_date,jugyouinwakjiou_flg,enchou_riyou_kbn,shogaiji_kbn,shogainintei_kbn,shogaijihoiku_kbn,tokurei_gaitou_jiyu ")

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
            strSQL.AppendLine("         WHERE sisetsujidou_master_pk = '" & Replace(iPK, "'", "''") & "')")
            If Not Data_Koushin(strSQL.ToString) Then
                Return False
            End If



            LogClass.OutDebugLog(strUser_Id + " 【履歴分割】　", "")


            Return True

        Catch ex As Exception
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
    Private Sub btnFoldJidouKensaku_Click(sender As Object, e As EventArgs) Handles btnFoldJidouKensaku.Click
        If SplitContainer1.SplitterDistance = NINTEISHO_NO Then
            SplitContainer1.SplitterDistance = 248
            btnFoldJidouKensaku.Location = New Point(cHOSOKUKYUHU, 0)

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
        If sender.text.Length = 4 AndAlso CInt(sender.text) >= 2000 Then
            SetTooltip(sender, ToolTip1)
        End If
    End Sub
#End Region
#End Region
#Region "優先順位　中"
#Region "★目立たせる機能(ボタン)。"

    Private Sub btnNendoKoushin_Click(sender As Object, e As EventArgs) Handles btnNendoKoushin.Click
        Dim frmDg As New Frm_Dialog_NendoKoushin
        intFormCnt += 1
        aryFormNm(intFormCnt) = "年度更新（児童）"
        strDialogTitle = "年度更新"
        frmDg.ShowDialog()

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


End Class
