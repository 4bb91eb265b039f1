' Sets up the billing form for one facility and one child before the user works with it. PreLoad
' calls the same Load handler directly, so the setup can run without the form being displayed. The
' handler fills the facility header from ndrShisetsuData and inserts the city name into several
' labels. It fills the weekday array and the dropdown. When a child code is present, it passes a
' query for the record valid in the target month to DataSet; otherwise it disables the execute and
' correction controls. Finally it adjusts the tabs and the flag fields by billing and facility
' type.
Imports System.Text
Imports Npgsql
Partial Public Class Frm_Seikyu_Jidou
    Inherits Frm_Base_Main

    '曜日配列

    '自動的に起動してほしい場合にはVisibleをFalse、それ以外ならTrue

    Public Sub Frm_Seikyu_Jidou_PreLoad()
        Call Frm_Seikyu_Jidou_Load(Me, Nothing)
    End Sub

    Private Sub Frm_Seikyu_Jidou_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strDISPVALUE As String
        Dim ari As Integer
        Dim intWkColumnCnt As Integer
        Dim i As Integer

        '階段表示
        btnFold.Text = ""
        ' The three line points form a triangle 22 wide and 14 high, so the button is drawn and
        ' clickable only inside that triangle.
        Dim ptPoints() As Point = {New Point(0, 14), New Point(11, 0), New Point(22, 14)}
        Dim btTypes() As Byte = {1, 1, 1}
        Dim gf As New System.Drawing.Drawing2D.GraphicsPath(ptPoints, btTypes)
        btnFold.Region = New Region(gf)

        '▽事業所情報ヘッダー部分設定▽ -------------------------------------
        txtShisetsuCd.Text = ndrShisetsuData.Item("SHISETSU_NO").ToString
        txtShisetsuNm.Text = ndrShisetsuData.Item("SHISETSU_NAME").ToString
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData.Item("SHISETSU_SBT").ToString, False, 0)
        psShisetsuType = ndrShisetsuData.Item("SHISETSU_TYPE").ToString
        '対象月から所定受入日数を取得する処理に変更
        txtSyojitsuJidouSu.Text = CStr(マスタ児童情報.Get_JIDOU_SU(CDate(txtTaishouYM1.Text), ndrShisetsuData.Item("SHISETSU_NO").ToString, 0))

        Dim s As New StringBuilder

        Call SonotaCSet(dgvSonota, False)

        tapJoseiMeisai.Text = strCityNm & tapJoseiMeisai.Text
        tabJidou.ItemSize = New Size(180, 30)

        '助成額表示欄
        lblJoseiSouGaku1.Text = Mid(lblJoseiSouGaku1.Text, 1, 3) & strCityNm & Mid(lblJoseiSouGaku1.Text, 4)
        ' Mid is 1-based, so this label gets the city name after its second character, while the
        ' label above gets it after its third.
        lblJoseiSouGaku2.Text = Mid(lblJoseiSouGaku2.Text, 1, 2) & strCityNm & Mid(lblJoseiSouGaku2.Text, 3)
        lblJoseiSouGaku_Shiharai.Text = strCityNm & lblJoseiSouGaku_Shiharai.Text
        lblJoseiSouGaku_Sagaku.Text = strCityNm & lblJoseiSouGaku_Sagaku.Text

        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True

        Me.Location = New Point(intLocationX, intLocationY)

        If pAutoMode <> 1 Then
            For i = 0 To dgvRiyouZisseki.ColumnCount - 1
                ' Wrapping is turned off in every header except columns 3 to 9 and the three named
                ' columns, which keep their current setting.
                If i <> 3 And i <> 4 And i <> 5 And i <> 6 And i <> 7 And i <> 8 And i <> 9 And i <> JISSEKI_YU_NO And i <> JISSEKI_AZUKARI_NO And i <> SO_JIKAN_NO Then ' 日付関連の列で判断
                    dgvRiyouZisseki.Columns(i).HeaderCell.Style.WrapMode = DataGridViewTriState.[False]
                End If
            Next
        End If

        For i = 0 To 6
            ' Array slots 0 to 6 are filled from codes "1" to "7", so aryYoubi needs at least
            ' seven slots.
            aryYoubi(i) = DSet("023111", CStr(i + 1), True, 0)
        Next i

        'プルダウンセット
        Call CSet(Me.cmbNenrei_Kensaku, "SK0001", "", True, 0, "", False)

        s = New StringBuilder
        strShikyuTaishouYM = Format(CDate(txtTaishouYM1.Text), "yyyyMM")

        If txtJidouCd_Inf.Text <> "" Then
            Cursor = Cursors.WaitCursor
            s.Append("SELECT * ")
            s.Append("FROM M_JIDOUJOHO ")
            s.Append("WHERE SHISETSU_NO = '" & ndrShisetsuData.Item("SHISETSU_NO").ToString & "' AND ")
            s.Append("NINTEISHO_NO = '" & Replace(Me.txtJidouCd_Inf.Text, "'", "''") & "' AND ")
            ' Both sides are six-digit year-month strings, so comparing them as text gives date
            ' order; a null end becomes 999812, which leaves the record open-ended.
            s.Append("'" & Format(CDate(txtTaishouYM1.Text), "yyyyMM") & "' BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812') ")
            DataSet(s.ToString, 0)
        Else
            ' With no child code there is nothing to bill, so execution, both corrections and the
            ' editable columns 2 and 3 are locked.
            btnExec.Enabled = False
            dgvSonota.Columns(2).ReadOnly = True
            dgvSonota.Columns(3).ReadOnly = True
            btnHosei_Koutei.Enabled = False
            btnHosei_Josei.Enabled = False
        End If

        ''▽一括ボタン使用可能、背景色 111529----------------------------------------------------------------------------
        setBtnIkkatuActiv()

        If lblSeikyuSbt.Tag = "01" Then
            tabJidou.TabPages.Remove(tapRiyouZisseki)
        End If

        If ndrShisetsuData.Item("SHISETSU_SBT").ToString.Trim = "02" Then
            tabJidou.TabPages.Remove(tapRiyouZisseki)
        End If

        lblHosokuKyuhu_Inf.Visible = False
        txtHosokuKyuhu_Inf.Visible = False

        ' The three flag fields start at zero on every load.
        txtTokureiHAndF_Shiharai.Text = "0"
        txtFukushokuhiMenjo_FLG.Text = "0"
        txtTokureiHAndF_FLG.Text = "0"

        '--------------------------------------------------------------------
    End Sub

End Class
