Imports System
Imports System.Data
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports Npgsql

Partial Public Class Frm_Seikyu_Main
    Inherits Frm_Base_Main


#Region "定数定義"
#End Region


#Region "変数定義"
#End Region


#Region "コントロール定義"
#End Region


#Region "プロパティ定義"
    ''' <summary>
    ''' Any method that takes no arguments and returns nothing can be wrapped in this delegate.
    ''' </summary>
    Public Delegate Sub SetFocusDelegate()
#End Region


    ''' <summary>
    ''' 自動利用実績を取得
    ''' </summary>
    ''' <param name="strShisetsuNo">施設名</param>
    ''' <param name="strSeikyuTaisyoudate">請求対象年月</param>
    ''' <param name="strHanNo">版No</param>
    ''' <param name="dtJidou">dtJidou</param>
    ''' <remarks></remarks>
    Private Sub getJidouRiyouJiseki(ByVal strShisetsuNo As String, ByVal strSeikyuTaisyoudate As String, ByVal strHanNo As String, ByRef dtJidou As DataTable)

        Dim strSQL As StringBuilder = New StringBuilder
        strSQL = New StringBuilder
        Try

            ' One row per certificate holder, carrying the highest record number among that
            ' holder's rows for the given facility, month and version.
            strSQL.Append("SELECT NINTEISHO_NO, MAX(RIREKI_NO) AS MAX_RIREKI_NO ")
            strSQL.Append("FROM T_SEIKYUM_J_RIYOJ  ")

            ' Single quotes are doubled so that a quote inside a value stays within the string
            ' literal.
            strSQL.Append("WHERE SHISETSU_NO = '" & Replace(strShisetsuNo, "'", "''") & "' AND ")
            strSQL.Append("SHIKYUTAISYO_DATE = '" & Replace(strSeikyuTaisyoudate, "'", "''") & "'   AND ")
            strSQL.Append("HAN_NO = '" & Replace(strHanNo, "'", "''") & "' ")


            ' Rows are grouped only by holder, so the HAVING sum below adds up usage across all of
            ' that holder's matching records, not just the one with the highest record number.
            strSQL.Append("GROUP BY NINTEISHO_NO ")
            strSQL.Append("HAVING ")

            ' Four usage columns for each day from 1 to 31 cover every possible day of a month. A
            ' holder is kept only when the total is above zero. If any column in a row is NULL,
            ' that row's sum is NULL and SUM skips it. A holder whose rows are all NULL gets a
            ' NULL total and is dropped.
            strSQL.Append("    SUM( ")
            strSQL.Append("    jisseki_asa_1+ ")
            strSQL.Append("    jisseki_yuu_1+ ")
            strSQL.Append("    jisseki_hoka_1+ ")
            strSQL.Append("    jisseki_azukari_1+ ")

            strSQL.Append("    jisseki_asa_2+ ")
            strSQL.Append("    jisseki_yuu_2+ ")
            strSQL.Append("    jisseki_hoka_2+ ")
            strSQL.Append("    jisseki_azukari_2+ ")

            strSQL.Append("    jisseki_asa_3+ ")
            strSQL.Append("    jisseki_yuu_3+ ")
            strSQL.Append("    jisseki_hoka_3+ ")
            strSQL.Append("    jisseki_azukari_3+ ")

            strSQL.Append("    jisseki_asa_4+ ")
            strSQL.Append("    jisseki_yuu_4+ ")
            strSQL.Append("    jisseki_hoka_4+ ")
            strSQL.Append("    jisseki_azukari_4+ ")

            strSQL.Append("    jisseki_asa_5+ ")
            strSQL.Append("    jisseki_yuu_5+ ")
            strSQL.Append("    jisseki_hoka_5+ ")
            strSQL.Append("    jisseki_azukari_5+ ")

            strSQL.Append("    jisseki_asa_6+ ")
            strSQL.Append("    jisseki_yuu_6+ ")
            strSQL.Append("    jisseki_hoka_6+ ")
            strSQL.Append("    jisseki_azukari_6+ ")

            strSQL.Append("    jisseki_asa_7+ ")
            strSQL.Append("    jisseki_yuu_7+ ")
            strSQL.Append("    jisseki_hoka_7+ ")
            strSQL.Append("    jisseki_azukari_7+ ")

            strSQL.Append("    jisseki_asa_8+ ")
            strSQL.Append("    jisseki_yuu_8+ ")
            strSQL.Append("    jisseki_hoka_8+ ")
            strSQL.Append("    jisseki_azukari_8+ ")

            strSQL.Append("    jisseki_asa_9+ ")
            strSQL.Append("    jisseki_yuu_9+ ")
            strSQL.Append("    jisseki_hoka_9+ ")
            strSQL.Append("    jisseki_azukari_9+ ")

            strSQL.Append("    jisseki_asa_10+ ")
            strSQL.Append("    jisseki_yuu_10+ ")
            strSQL.Append("    jisseki_hoka_10+ ")
            strSQL.Append("    jisseki_azukari_10+ ")

            strSQL.Append("    jisseki_asa_11+ ")
            strSQL.Append("    jisseki_yuu_11+ ")
            strSQL.Append("    jisseki_hoka_11+ ")
            strSQL.Append("    jisseki_azukari_11+ ")

            strSQL.Append("    jisseki_asa_12+ ")
            strSQL.Append("    jisseki_yuu_12+ ")
            strSQL.Append("    jisseki_hoka_12+ ")
            strSQL.Append("    jisseki_azukari_12+ ")

            strSQL.Append("    jisseki_asa_13+ ")
            strSQL.Append("    jisseki_yuu_13+ ")
            strSQL.Append("    jisseki_hoka_13+ ")
            strSQL.Append("    jisseki_azukari_13+ ")

            strSQL.Append("    jisseki_asa_14+ ")
            strSQL.Append("    jisseki_yuu_14+ ")
            strSQL.Append("    jisseki_hoka_14+ ")
            strSQL.Append("    jisseki_azukari_14+ ")

            strSQL.Append("    jisseki_asa_15+ ")
            strSQL.Append("    jisseki_yuu_15+ ")
            strSQL.Append("    jisseki_hoka_15+ ")
            strSQL.Append("    jisseki_azukari_15+ ")

            strSQL.Append("    jisseki_asa_16+ ")
            strSQL.Append("    jisseki_yuu_16+ ")
            strSQL.Append("    jisseki_hoka_16+ ")
            strSQL.Append("    jisseki_azukari_16+ ")

            strSQL.Append("    jisseki_asa_17+ ")
            strSQL.Append("    jisseki_yuu_17+ ")
            strSQL.Append("    jisseki_hoka_17+ ")
            strSQL.Append("    jisseki_azukari_17+ ")

            strSQL.Append("    jisseki_asa_18+ ")
            strSQL.Append("    jisseki_yuu_18+ ")
            strSQL.Append("    jisseki_hoka_18+ ")
            strSQL.Append("    jisseki_azukari_18+ ")

            strSQL.Append("    jisseki_asa_19+ ")
            strSQL.Append("    jisseki_yuu_19+ ")
            strSQL.Append("    jisseki_hoka_19+ ")
            strSQL.Append("    jisseki_azukari_19+ ")

            strSQL.Append("    jisseki_asa_20+ ")
            strSQL.Append("    jisseki_yuu_20+ ")
            strSQL.Append("    jisseki_hoka_20+ ")
            strSQL.Append("    jisseki_azukari_20+ ")

            strSQL.Append("    jisseki_asa_21+ ")
            strSQL.Append("    jisseki_yuu_21+ ")
            strSQL.Append("    jisseki_hoka_21+ ")
            strSQL.Append("    jisseki_azukari_21+ ")

            strSQL.Append("    jisseki_asa_22+ ")
            strSQL.Append("    jisseki_yuu_22+ ")
            strSQL.Append("    jisseki_hoka_22+ ")
            strSQL.Append("    jisseki_azukari_22+ ")

            strSQL.Append("    jisseki_asa_23+ ")
            strSQL.Append("    jisseki_yuu_23+ ")
            strSQL.Append("    jisseki_hoka_23+ ")
            strSQL.Append("    jisseki_azukari_23+ ")

            strSQL.Append("    jisseki_asa_24+ ")
            strSQL.Append("    jisseki_yuu_24+ ")
            strSQL.Append("    jisseki_hoka_24+ ")
            strSQL.Append("    jisseki_azukari_24+ ")

            strSQL.Append("    jisseki_asa_25+ ")
            strSQL.Append("    jisseki_yuu_25+ ")
            strSQL.Append("    jisseki_hoka_25+ ")
            strSQL.Append("    jisseki_azukari_25+ ")

            strSQL.Append("    jisseki_asa_26+ ")
            strSQL.Append("    jisseki_yuu_26+ ")
            strSQL.Append("    jisseki_hoka_26+ ")
            strSQL.Append("    jisseki_azukari_26+ ")

            strSQL.Append("    jisseki_asa_27+ ")
            strSQL.Append("    jisseki_yuu_27+ ")
            strSQL.Append("    jisseki_hoka_27+ ")
            strSQL.Append("    jisseki_azukari_27+ ")

            strSQL.Append("    jisseki_asa_28+ ")
            strSQL.Append("    jisseki_yuu_28+ ")
            strSQL.Append("    jisseki_hoka_28+ ")
            strSQL.Append("    jisseki_azukari_28+ ")

            strSQL.Append("    jisseki_asa_29+ ")
            strSQL.Append("    jisseki_yuu_29+ ")
            strSQL.Append("    jisseki_hoka_29+ ")
            strSQL.Append("    jisseki_azukari_29+ ")

            strSQL.Append("    jisseki_asa_30+ ")
            strSQL.Append("    jisseki_yuu_30+ ")
            strSQL.Append("    jisseki_hoka_30+ ")
            strSQL.Append("    jisseki_azukari_30+ ")

            strSQL.Append("    jisseki_asa_31+ ")
            strSQL.Append("    jisseki_yuu_31+ ")
            strSQL.Append("    jisseki_hoka_31+ ")
            strSQL.Append("    jisseki_azukari_31) > 0 ")


            ' DB接続文字列の設定 
            Dim Conn As NpgsqlConnection
            ' The connection is never opened here. Fill opens a closed connection itself and
            ' closes it again when it finishes.
            Conn = New NpgsqlConnection(DBCONNECTION)

            ' SELECT文の設定
            Dim Comm As NpgsqlCommand
            Comm = New NpgsqlCommand

            ' SELECT文の実行
            Dim myDa As NpgsqlDataAdapter
            ' The adapter builds its own SELECT command from this text and connection, and that
            ' command is the one Fill runs.
            myDa = New NpgsqlDataAdapter(strSQL.ToString(), Conn)

            ' The caller must pass an existing table. Rows are added to whatever it already holds.
            myDa.Fill(dtJidou)

        Catch ex As Exception
            ' The error is shown and logged but not rethrown. The caller therefore cannot tell a
            ' failed query from a month with no usage.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' 左側画面表示非表示ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnFold_Click(sender As Object, e As EventArgs) Handles btnFold.Click
        ' These points form a triangle 22 wide and 14 high with its tip at the top. This shape is
        ' used only when the panel expands, because the other branch replaces it.
        Dim linksb = {
         New Point(0, ERRFLG_NO),
         New Point(SEINEN_DATE, 0),
         New Point(22, ERRFLG_NO)
        }
        ' Type 1 is PathPointType.Line, so the three points are joined by straight edges. The
        ' filled path becomes the button's clickable region.
        Dim typesb = {
            Convert.ToByte(1),
            Convert.ToByte(1),
            Convert.ToByte(1)
        }

        '左メニュー全体を表示・非表示
        If SplitContainer1.SplitterDistance = 22 Then
            ' Only a distance of exactly 22 counts as collapsed. Any other distance, including one
            ' the user has dragged to, counts as open, so the next click collapses the panel.
            SplitContainer1.SplitterDistance = 116
            '表示・非表示を切り替えるためのボタンの形状を設定
            Dim s As New Drawing2D.GraphicsPath(linksb, typesb)
            ' Setting Region limits both the button's painting and its mouse hit area to the
            ' triangle, so clicks outside the triangle do not reach the button.
            btnFold.Region = New Region(s)
        Else
            ' This collapses the left panel to the 22-pixel width that the test above checks for
            ' on the next click.
            SplitContainer1.SplitterDistance = 22

            ' This is the same triangle flipped so that its tip points down, shown while the panel
            ' is collapsed.
            linksb = {
            New Point(0, 0),
            New Point(SEINEN_DATE, ERRFLG_NO),
            New Point(22, 0)
            }

            ' typesb is reused unchanged because it still has exactly one Line entry for each of
            ' the three new points.
            Dim s As New Drawing2D.GraphicsPath(linksb, typesb)
            btnFold.Region = New Region(s)
        End If
    End Sub

    ''' <summary>
    ''' 右側画面表示非表示ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnFold2_Click(sender As Object, e As EventArgs) Handles btnFold2.Click

        ' This triangle is 14 wide and 22 high and points right, shown while the right panel is
        ' open.
        Dim linksb2 = {
     New Point(0, 0),
     New Point(ERRFLG_NO, SEINEN_DATE),
     New Point(0, 22)
        }
        ' Each entry is PathPointType.Line, as in btnFold_Click. The types array must have as many
        ' entries as the points array it is paired with.
        Dim typesb2 = {
            Convert.ToByte(1),
            Convert.ToByte(1),
            Convert.ToByte(1)
        }

        '右メニュー全体を表示・非表示
        If SplitContainer2.SplitterDistance = SplitContainer2.Size.Width - 22 Then
            ' intGrpBoxInitSize must already hold the panel's open width before the first click.
            ' For example, with a width of 1000, an open width of 150 and a left margin of 3, the
            ' distance becomes 853.
            SplitContainer2.SplitterDistance = SplitContainer2.Size.Width - intGrpBoxInitSize + grpGroupBox5.Margin.Left
            ' While the right panel is open, the button sits at a fixed x of 128 inside its
            ' container.
            btnFold2.Location = New Point(128, 0)
            '表示・非表示を切り替えるためのボタンの形状を設定
            Dim s2 As New Drawing2D.GraphicsPath(linksb2, typesb2)
            btnFold2.Region = New Region(s2)
        Else
            ' Collapsing leaves 22 pixels for the right panel. Because this matches the test
            ' above, the next click reopens the panel.
            SplitContainer2.SplitterDistance = SplitContainer2.Size.Width - 22
            ' In the collapsed position the button sits 18 pixels in from the right edge of
            ' grpGroupBox5. It is drawn as a left-pointing triangle.
            btnFold2.Location = New Point(grpGroupBox5.Size.Width - SHIME_NO, 0)

            Dim linksb22 As Drawing.Point() = {
         New Point(ERRFLG_NO, 0),
         New Point(0, SEINEN_DATE),
         New Point(ERRFLG_NO, 22)
            }
            Dim typesb22 As Byte() = {
            Convert.ToByte(1),
            Convert.ToByte(1),
            Convert.ToByte(1)
        }

            ' The open branch uses linksb2 and typesb2, but this branch builds its own arrays.
            ' Editing one arrow's shape does not change the other.
            Dim s2 As New Drawing2D.GraphicsPath(linksb22, typesb22)
            btnFold2.Region = New Region(s2)
        End If
    End Sub

    ''' <summary>
    ''' フォームロード時
    ''' </summary>
    Private Sub Frm_Seikyu_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ロード中はチェック処理を行わない
        intjidouFlg = 1
        ' The base form's user name label and logout button are shown on this screen.
        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        ' The position is the one saved by the form that opened this one, through JidouMeisai,
        ' ShisetsuMeisai or btnBack_Click. The GroupBox width below is recorded only when it is
        ' still 0, so a later load keeps the first width even if the panel is collapsed.
        Me.Location = New Point(intLocationX, intLocationY)
        'GroupBox用初期サイズ記録
        If intGrpBoxInitSize = 0 Then intGrpBoxInitSize = grpGroupBox5.Size.Width

        ' ndrShisetsuData must already hold the selected facility's row. Its SHISETSU_NO is also
        ' used as a query key below.
        txtShisetsuCd.Text = ndrShisetsuData("SHISETSU_NO").ToString
        txtShisetsuNm.Text = ndrShisetsuData("SHISETSU_NAME").ToString
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString, False, 0)
        ' The combo is filled only while it is empty, so loading the form again does not add
        ' duplicate items.
        If cmbNenrei.Items.Count = 0 Then CSet(cmbNenrei, "SK0001", "", True, 0, "", False)

        '施設明細（T_SEIKYUM_S_M）の設定、無い場合は「無し」
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        ' Rows are sorted by RIREKI_NO in descending order and only the first row is read, so the
        ' screen shows the latest record for this facility, month and version.
        Dim cmd As New NpgsqlCommand("SELECT * FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @TAISHOU_YM AND HAN_NO = @HAN_NO ORDER BY RIREKI_NO DESC", cn)
        cmd.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
        ' CDate runs before the Try block. A target month that cannot be parsed as a date
        ' therefore throws out of the Load handler. The parameter is sent as a six-digit
        ' year-and-month string.
        cmd.Parameters.AddWithValue("@TAISHOU_YM", Format(CDate(txtTaishouYM.Text), "yyyyMM"))
        ' CInt is also outside the Try block. A version box that is not numeric throws here.
        cmd.Parameters.AddWithValue("@HAN_NO", CInt(txtHan.Text))
        Try
            cn.Open()
            Dim dr As NpgsqlDataReader = cmd.ExecuteReader()
            ' Read returns True only when at least one matching facility-detail row exists.
            ' Everything below that depends on the record is switched on this flag.
            Dim blnShisetsu As Boolean = dr.Read()
            If blnShisetsu Then
                txtSeikyuKinGaku_Shisetsu.Text = KinGakuChk(dr("SEIKYUGOUKEIGAKU_SISETU").ToString)
                txtShoharaiZumiKinGaku_Shisetsu.Text = KinGakuChk(dr("SUMI_GOUKEIGAKU_SISETSU").ToString)
                lblRireki.Text = dr("RIREKI_NO").ToString
                lblShimeDate.Text = dr("SHIME_DATE").ToString
                txtKakutei.Tag = dr("KAKUTEI_FLG").ToString
                ' The raw flag is kept in Tag and the display word in Text.
                ' set_kakutei_control_enabled and ShisetsuMeisai decide by the Tag.
                txtKakutei.Text = If(txtKakutei.Tag = "1", "確定", "未確定")
            Else
                ' NASHI works as a marker. set_kakutei_control_enabled and
                ' btnShisetsuMeisai_Click_Auto compare the amount text with it to tell that no
                ' facility detail exists.
                txtSeikyuKinGaku_Shisetsu.Text = NASHI
                ' The integer 0 is assigned to Text, so the box shows "0".
                txtShoharaiZumiKinGaku_Shisetsu.Text = 0
            End If
            ' AndAlso stops before dr is read when no row was returned. Reading a column from an
            ' empty reader would throw.
            chkError.Checked = blnShisetsu AndAlso dr("ER_FLG").ToString = "1"
            chkTorikeshi.Checked = blnShisetsu AndAlso dr("KAGO_FLG").ToString = "1"
            ' The reader is closed here, before the connection is closed in Finally.
            dr.Close()
            ' The _Hikaku boxes keep the flags as loaded. ShisetsuMeisai passes these values on as
            ' lblErr and lblKago, while the visible check boxes can still be changed.
            chkError_Hikaku.Checked = chkError.Checked
            chkTorikeshi_Hikaku.Checked = chkTorikeshi.Checked
            ' With no facility record, the flags, the facility delete button and the facility view
            ' button are all disabled.
            chkError.Enabled = blnShisetsu
            chkTorikeshi.Enabled = blnShisetsu
            btnSakujoShisetsu.Enabled = blnShisetsu
            btnShisetsuSansho.Enabled = blnShisetsu
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        Finally
            ' The command is disposed and the connection closed whether the query succeeded or
            ' failed.
            cmd.Dispose()
            cn.Close()
        End Try
        '施設の最大版
        lblMaxHan.Text = Max_Han_No("T_SEIKYUM_S_M", txtTaishouYM.Text, ndrShisetsuData("SHISETSU_NO").ToString)

        '児童明細一覧、合計の設定
        MeisaiSet_Jidou("", 0)
        ' This runs after MeisaiSet_Jidou has filled the child list.
        Goukei_set()
        ' This must follow the list load, because the edit and delete buttons depend on
        ' dgvJidou.RowCount.
        set_kakutei_control_enabled()
        ' Checking is turned back on only after every loading step above has run.
        intjidouFlg = 0
    End Sub

    ''' <summary>
    ''' 確定済みの請求は修正できないよう、修正系ボタンの活性・非活性を切り替える
    ''' </summary>
    Private Sub set_kakutei_control_enabled()
        ' Any Tag other than "1" counts as not confirmed. When it is not confirmed, the editing
        ' buttons stay enabled.
        Dim blnMikakutei As Boolean = txtKakutei.Tag <> "1"
        btnShinki.Enabled = blnMikakutei
        btnExcel.Enabled = blnMikakutei
        btnShisetsuMeisai.Enabled = blnMikakutei
        ' Editing or deleting a child also needs at least one row in the list. And evaluates both
        ' sides here.
        btnJidouSyusei.Enabled = blnMikakutei And dgvJidou.RowCount > 0
        btnSakujoJidou.Enabled = blnMikakutei And dgvJidou.RowCount > 0
        ' Deleting the facility detail also needs a facility record to exist, which means the
        ' amount is not the NASHI marker.
        btnSakujoShisetsu.Enabled = blnMikakutei And txtSeikyuKinGaku_Shisetsu.Text <> NASHI
    End Sub

    ''' <summary>
    ''' 削除時　現在の版において最後の一件のデータかチェックする(True:複数件　False:１件)
    ''' </summary>
    Private Function lastData() As Boolean
        Dim strShisetsuNo As String = ndrShisetsuData("SHISETSU_NO").ToString
        '　０版、最大版のデータは可
        If txtHan.Text = 0 OrElse txtHan.Text >= Math.Max(Max_Han_No("T_SEIKYUM_S_M", txtTaishouYM.Text, strShisetsuNo), Max_Han_No("T_SEIKYUM_J_M", txtTaishouYM.Text, strShisetsuNo)) Then
            ' Version 0, or a version at or above the larger of the two tables' highest versions,
            ' returns True without a count query. For example, with highest versions 2 and 3,
            ' version 3 returns here, while version 1 goes on to be counted.
            Return True
        End If
        '　その版の施設明細と児童明細の件数
        Dim cn As New NpgsqlConnection(DBCONNECTION)
        ' The facility-detail and child-detail counts for this version are added together. For
        ' example, one facility row and no child rows give 1, so the result is False: the row
        ' being deleted is the version's last one.
        Dim cmd As New NpgsqlCommand("SELECT (SELECT COUNT(*) FROM T_SEIKYUM_S_M WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @TAISHOU_YM AND HAN_NO = @HAN_NO) + " &
                                     "(SELECT COUNT(*) FROM T_SEIKYUM_J_M WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @TAISHOU_YM AND HAN_NO = @HAN_NO)", cn)
        cmd.Parameters.AddWithValue("@SHISETSU_NO", strShisetsuNo)
        cmd.Parameters.AddWithValue("@TAISHOU_YM", Format(CDate(txtTaishouYM.Text), "yyyyMM"))
        cmd.Parameters.AddWithValue("@HAN_NO", CInt(txtHan.Text))
        Try
            cn.Open()
            ' There is no Catch block. A query failure reaches the caller after Finally has closed
            ' the connection.
            Return CInt(cmd.ExecuteScalar()) > 1
        Finally
            cmd.Dispose()
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' 降所一覧取込エラーログの１行（シート、行、項目、内容）
    ''' </summary>
    Private Function set_log(ByVal iSheet As Integer, ByVal iRow As Integer, ByVal strItem As String, ByVal strMsg As String, ByVal iBase As Integer) As String
        '[シート] + [行数] + [項目]　+ [エラー内容]　行数は様式（施設種別あり）の行位置
        set_log = "エラー：シート「" & iSheet & "」 " & (iRow - iBase) & "行目 [" & strItem & "]　" & strMsg.TrimEnd(vbCr, vbLf) & vbCrLf
    End Function

    ''' <summary>
    ''' 降所一覧に無い児童の利用時間を初期化する（T_SEIKYUM_J_RIYOJ）
    ''' </summary>
    Private Sub Update_riyoujikan_syoki(ByVal strNinteishoNo As String, ByVal strTaishouYM As String, ByVal strAzukariSbt As String, ByVal strShisetsuSbt As String,
                                        ByVal strCreateTime As String, ByVal strUpdateTime As String, ByVal strCreateUserId As String, ByVal strCreateUserName As String,
                                        ByVal strUpdateUserId As String, ByVal strUpdateUserName As String, ByVal strVersion As String, ByVal strSVersion As String,
                                        ByVal strYobi01 As String, ByVal strYobi02 As String, ByVal strYobi03 As String, ByVal strYobi04 As String, ByVal strYobi05 As String,
                                        ByVal strYobi06 As String, ByVal strYobi07 As String, ByVal strYobi08 As String, ByVal strYobi09 As String, ByVal strYobi10 As String,
                                        ByRef strLog As String, ByVal strRirekiNo As String)
        ' The SET list starts with AZUKARI_SBT, so every later column can be added with a leading
        ' comma.
        Dim sb As New System.Text.StringBuilder("UPDATE T_SEIKYUM_J_RIYOJ SET AZUKARI_SBT = @AZUKARI_SBT")
        ' For each of days 1 to 31, the start and end times are set to NULL and the four usage
        ' counts to 0. After this, the row's HAVING sum in getJidouRiyouJiseki is 0 rather than
        ' NULL.
        For i As Integer = 1 To 31
            sb.Append(", JISSEKI_RIYOU_ST_TIME_" & i & " = NULL, JISSEKI_RIYOU_ED_TIME_" & i & " = NULL, JISSEKI_ASA_" & i & " = 0, JISSEKI_YUU_" & i & " = 0, JISSEKI_HOKA_" & i & " = 0, JISSEKI_AZUKARI_" & i & " = 0")
        Next
        ' aryKoumoku and aryAtai are matched by index, so they must keep the same order and
        ' length.
        Dim aryKoumoku As String() = {"UPDATE_TIME", "UPDATE_USER_ID", "UPDATE_USER_NAME", "VERSION", "S_VERSION", "YOBI_01", "YOBI_02", "YOBI_03", "YOBI_04", "YOBI_05", "YOBI_06", "YOBI_07", "YOBI_08", "YOBI_09", "YOBI_10"}
        Dim aryAtai As String() = {strUpdateTime, strUpdateUserId, strUpdateUserName, strVersion, strSVersion, strYobi01, strYobi02, strYobi03, strYobi04, strYobi05, strYobi06, strYobi07, strYobi08, strYobi09, strYobi10}
        Dim cmd As New NpgsqlCommand()
        For i As Integer = 0 To aryKoumoku.Length - 1
            sb.Append(", " & aryKoumoku(i) & " = @" & aryKoumoku(i))
            ' An empty value is stored as NULL. Only index 0 (UPDATE_TIME) goes through CDate, so
            ' it must stay first and be a parsable date. All other values are sent as text. For
            ' example, an empty strYobi03 sets YOBI_03 to NULL.
            cmd.Parameters.AddWithValue("@" & aryKoumoku(i), If(aryAtai(i) = "", DBNull.Value, If(i = 0, CObj(CDate(aryAtai(i))), aryAtai(i))))
        Next
        ' The five keys pick out a single history record for one child in one facility, month and
        ' version.
        sb.Append(" WHERE SHISETSU_NO = @SHISETSU_NO AND SHIKYUTAISYO_DATE = @TAISHOU_YM AND HAN_NO = @HAN_NO AND NINTEISHO_NO = @NINTEISHO_NO AND RIREKI_NO = @RIREKI_NO")
        cmd.Parameters.AddWithValue("@AZUKARI_SBT", strAzukariSbt)
        ' The facility number comes from the screen, not from a parameter.
        cmd.Parameters.AddWithValue("@SHISETSU_NO", txtShisetsuCd.Text)
        cmd.Parameters.AddWithValue("@TAISHOU_YM", strTaishouYM)
        cmd.Parameters.AddWithValue("@HAN_NO", CInt(txtHan.Text))
        cmd.Parameters.AddWithValue("@NINTEISHO_NO", strNinteishoNo)
        ' strRirekiNo must be integer text, or CInt throws.
        cmd.Parameters.AddWithValue("@RIREKI_NO", CInt(strRirekiNo))
        cmd.CommandText = sb.ToString
        ' The shared ncnConn_Koushin connection is used as it is. This method neither opens it nor
        ' closes it.
        cmd.Connection = ncnConn_Koushin
        ' The information line is added to strLog only when Data_Koushin reports success.
        If Data_Koushin(cmd) Then
            strLog = strLog & "情報：児童(" & strNinteishoNo & ")は降所一覧に無いため、利用時間を初期化しました。" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' 児童明細画面（請求（児童明細））の作成　intRow：児童明細一覧の行（新規は-1）
    ''' </summary>
    Private Function JidouMeisai(ByVal intRow As Integer, ByVal strTag As String) As Frm_Seikyu_Jidou
        Dim NewFrm_SeikyuJidou As New Frm_Seikyu_Jidou
        With NewFrm_SeikyuJidou
            ' All four target-month boxes on the child-detail form get the same value.
            .txtTaishouYM1.Text = txtTaishouYM.Text
            .txtTaishouYM2.Text = txtTaishouYM.Text
            .txtTaishouYM3.Text = txtTaishouYM.Text
            .txtTaishouYM4.Text = txtTaishouYM.Text
            .lblSeikyuSbt.Text = txtSeikyuSbt.Text
            .lblSeikyuSbt.Tag = txtSeikyuSbt.Tag
            .lblHan.Text = txtHan.Text
            .lblHan.Tag = txtHan.Text
            .lblSeikyuYMD.Text = txtSeikyuYMD.Text
            ' These are the defaults for a new entry (intRow -1): the highest version is the
            ' current one and every flag is "0".
            .lblMax_Han.Text = txtHan.Text
            .lblErr.Text = "0"
            .lblKago.Text = "0"
            .lblKakuteiFlg.Text = "0"
            .lblSaishinsei.Text = "0"
            ' For an existing row, the highest version, the flags, the closing date and the child
            ' number are taken from that row's grid columns.
            If intRow >= 0 Then
                .lblMax_Han.Text = dgvJidou(MAX_HAN_NO_NO, intRow).Value.ToString
                .lblErr.Text = dgvJidou(ERRFLG_H_NO, intRow).Value.ToString
                .lblKago.Text = dgvJidou(KAGOFLG_H_NO, intRow).Value.ToString
                .lblShimeDate.Text = dgvJidou(SHIME_NO, intRow).Value.ToString
                .lblKakuteiFlg.Text = dgvJidou(KAKUTEIFLG_NO, intRow).Value.ToString
                ' lblSaishinsei is read from the ERRFLG_NO column, and lblErr from ERRFLG_H_NO.
                .lblSaishinsei.Text = dgvJidou(ERRFLG_NO, intRow).Value.ToString
                .txtJidouCd_Inf.Text = dgvJidou(JIDOUNO_NO, intRow).Value.ToString
                ' All search controls are disabled, so the child on an existing row cannot be
                ' swapped for another.
                .txtJidouCd_Kensaku.Enabled = False
                .txtJidouShi_Kensaku.Enabled = False
                .txtJidouMei_Kensaku.Enabled = False
                .cmbNenrei_Kensaku.Enabled = False
                .btnJidouKensaku.Enabled = False
            End If
            ' The Tag tells the child form which mode it was opened in: new, edit or view.
            .Tag = strTag
        End With
        '　フォーム名を配列に追加
        intFormCnt += 1
        ' The tag is stored at the newly incremented count. btnBack_Click lowers the count by one
        ' again.
        aryFormNm(intFormCnt) = strTag
        ' The position saved here is the one the next form uses when it loads, as this form's Load
        ' handler does.
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        Return NewFrm_SeikyuJidou
    End Function

    ''' <summary>
    ''' 施設明細画面（請求（施設明細））の作成
    ''' </summary>
    Private Function ShisetsuMeisai(ByVal strTag As String) As Frm_Seikyu_Shisetsu
        Dim NewFrm_SeikyuShisetsu As New Frm_Seikyu_Shisetsu
        With NewFrm_SeikyuShisetsu
            .txtTaishouYM1.Text = txtTaishouYM.Text
            .txtTaishouYM2.Text = txtTaishouYM.Text
            .txtTaishouYM3.Text = txtTaishouYM.Text
            .lblSeikyuSbt.Text = txtSeikyuSbt.Text
            .lblSeikyuSbt.Tag = txtSeikyuSbt.Tag
            .lblHan.Text = txtHan.Text
            .lblHan.Tag = txtHan.Text
            .lblSeikyuYMD.Text = txtSeikyuYMD.Text
            .lblShimeDate.Text = lblShimeDate.Text
            .lblMax_Han.Text = lblMaxHan.Text
            ' The error and cancel flags come from the loaded _Hikaku copies. lblSaishinsei comes
            ' from the current chkError, which may have been changed on screen.
            .lblErr.Text = If(chkError_Hikaku.Checked, "1", "0")
            .lblKago.Text = If(chkTorikeshi_Hikaku.Checked, "1", "0")
            ' A Tag of "1" passes "1" and anything else passes "0".
            .lblKakuteiFlg.Text = If(txtKakutei.Tag = "1", "1", "0")
            .lblSaishinsei.Text = If(chkError.Checked, "1", "0")
        End With
        ' The form count and saved position are handled the same way as in JidouMeisai.
        intFormCnt += 1
        aryFormNm(intFormCnt) = strTag
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        Return NewFrm_SeikyuShisetsu
    End Function

    ''' <summary>
    ''' 明細画面を表示し、この画面を閉じる
    ''' </summary>
    Private Sub Meisai_Show(ByVal frm As Form)
        ' The new form is shown first, and only then is this one closed.
        frm.Show()
        ' intValivatingFlg is 1 only for the duration of Close, so any code that runs while this
        ' form closes can tell it is a screen switch.
        intValivatingFlg = 1
        Me.Close()
        intValivatingFlg = 0
    End Sub

    Private Sub btnShinki_Click(sender As Object, e As EventArgs) Handles btnShinki.Click
        ' -1 opens the child form for a new entry, using the defaults in JidouMeisai.
        Meisai_Show(JidouMeisai(-1, SEIKYU_JIDOU_SHINKI_NM))
    End Sub

    Private Sub btnJidouSyusei_Click(sender As Object, e As EventArgs) Handles btnJidouSyusei.Click
        Dim intRow As Integer = dgvJidou.CurrentCell.RowIndex
        ' Editing is refused only when both cancel columns are 1. Either one alone still allows
        ' editing. CurrentCell must not be Nothing here.
        If dgvJidou(KAGOFLG_H_NO, intRow).Value = 1 And dgvJidou(KAGOFLG_NO, intRow).Value = 1 Then
            MessageBox.Show("取消チェックが付いているデータは修正を行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Meisai_Show(JidouMeisai(intRow, SEIKYU_JIDOU_SYUSEI_NM))
    End Sub

    Private Sub btnJidouSansho_Click(sender As Object, e As EventArgs) Handles btnJidouSansho.Click
        ' Viewing opens the row of the current cell. CurrentCell must not be Nothing here.
        Meisai_Show(JidouMeisai(dgvJidou.CurrentCell.RowIndex, SEIKYU_JIDOU_SANSHO_NM))
    End Sub

    Private Sub dgvJidou_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJidou.CellDoubleClick
        ' Header double-clicks (RowIndex -1) and double-clicks on the two flag columns are
        ' ignored.
        If e.RowIndex > -1 And e.ColumnIndex <> ERRFLG_NO And e.ColumnIndex <> KAGOFLG_NO Then
            ' A double-click edits when editing is allowed and otherwise only views, following the
            ' state set in set_kakutei_control_enabled.
            If btnJidouSyusei.Enabled Then
                btnJidouSyusei_Click(sender, e)
            Else
                btnJidouSansho_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 降所一覧取込後の児童明細の再計算（画面を表示せずに登録）
    ''' </summary>
    Private Sub dgvJidou_CellDoubleClick_Auto(ByVal intRow As Integer)
        ' The form built here is never shown. Jidou_Auto drives it directly.
        Jidou_Auto(JidouMeisai(intRow, SEIKYU_JIDOU_SYUSEI_NM))
    End Sub

    ''' <summary>
    ''' 一括登録：児童の請求明細を新規作成（画面を表示せずに登録）
    ''' </summary>
    Friend Sub JidouShinki_Auto(ByVal strNinteishoNo As String)
        Dim frm As Frm_Seikyu_Jidou = JidouMeisai(-1, SEIKYU_JIDOU_SHINKI_NM)
        ' The certificate number must be set before Jidou_Auto runs the preload.
        frm.txtJidouCd_Inf.Text = strNinteishoNo
        Jidou_Auto(frm)
    End Sub

    Private Sub Jidou_Auto(ByVal frm As Frm_Seikyu_Jidou)
        ' The auto mode must be set before the preload and the exec handler run. The exec handler
        ' is called with Nothing for both the sender and the event arguments.
        frm.pAutoMode = 1
        frm.Frm_Seikyu_Jidou_PreLoad()
        frm.btnBaseExec_Click(Nothing, Nothing)
    End Sub

    Private Sub btnShisetsuMeisai_Click(sender As Object, e As EventArgs) Handles btnShisetsuMeisai.Click
        Meisai_Show(ShisetsuMeisai(SEIKYU_SHISETSU_TOUROKU_NM))
    End Sub

    Private Sub btnShisetsuSansho_Click(sender As Object, e As EventArgs) Handles btnShisetsuSansho.Click
        Meisai_Show(ShisetsuMeisai(SEIKYU_SHISETSU_SANSHO_NM))
    End Sub

    ''' <summary>
    ''' 降所一覧取込後の施設明細の再計算（画面を表示せずに登録）
    ''' </summary>
    Friend Sub btnShisetsuMeisai_Click_Auto()
        ' Recalculation is skipped when no facility detail exists, which Load marks with NASHI.
        If txtSeikyuKinGaku_Shisetsu.Text = NASHI Then Exit Sub
        Dim frm As Frm_Seikyu_Shisetsu = ShisetsuMeisai(SEIKYU_SHISETSU_TOUROKU_NM)
        frm.pAutoMode = 1
        frm.Frm_Seikyu_Shisetsu_PreLoad()
        frm.btnBaseExec_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' 戻るボタン（請求明細情報検索へ）
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The form count drops by one, matching the increment made when a detail form opens. The
        ' position is saved, and the search screen replaces this one.
        intFormCnt -= 1
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y
        Meisai_Show(New Frm_Seikyu)
    End Sub

End Class
