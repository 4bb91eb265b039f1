' Sets up the facility-side child master screen when it loads and keeps an in-memory code-to-name
' table for display. The load handler clips two fold buttons to triangles and fills the facility
' fields from ndrShisetsuData. It also sets the target month picker and the year-update button
' from today's date. DataTableSet fills dtFnData from the "FNコード" table, keyed by code type plus
' system code, and NameSet reads display names back from it. The columns must be added and the
' tables loaded before the search click at the end of loading, so names can be found.
Imports System.Text
Imports Npgsql

Partial Public Class Frm_Jidou_Master
    Inherits Frm_Base_Main

    '#Region "変数宣言"

    '--定数宣言

    ''データテーブル（FNコード）
    '適用期間の開始年月日
    Private Property strTekiyoukikanKaishi
        Get
            ' Backing field for the start date of the applicable period.
            Return Me._strTekiyoukikanKaishi
        End Get
        Set(ByVal Value)
            Me._strTekiyoukikanKaishi = Value
        End Set
    End Property

    Private Sub Frm_Jidou_Master_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        '各ボタン設定---------------------------------------------------
        btnFoldJidouKensaku.Text = ""

        '三角折り曲げボタン下部リスト操作ボタン作成
        Dim pointsList As Point() = New Point() {New Point(NYUSHO_DATE, 0), New Point(0, 11), New Point(NYUSHO_DATE, NINTEISHO_NO)}
        ' Three straight line segments close a triangle; as the button's Region, it limits both
        ' drawing and clicking to that triangle.
        Dim typesList As Byte() = New Byte() {System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line}
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath(pointsList, typesList)
        'ボタンに設定する
        btnFoldJidouKensaku.Region = New System.Drawing.Region(gp)

        '三角折り曲げボタン上部設定ボタン作成
        btnFoldShisetsuKensaku.Text = ""

        ' Same triangle technique, with the points arranged so this button's triangle faces the
        ' other way.
        Dim pointsList2 As Point() = New Point() {New Point(NINTEISHO_NO, NYUSHO_DATE), New Point(11, 0), New Point(0, NYUSHO_DATE)}
        Dim typesList2 As Byte() = New Byte() {System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line, System.Drawing.Drawing2D.PathPointType.Line}
        Dim gp2 As New System.Drawing.Drawing2D.GraphicsPath(pointsList2, typesList2)
        'ボタンに設定する
        btnFoldShisetsuKensaku.Region = New System.Drawing.Region(gp2)

        'ヘッダー制御
        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        brnBaseExit.Visible = True
        btnBaseVersion.Visible = True


        '延長時間ボタン制御
        btnEnchouTime.Enabled = Check_Shisetsu(ndrShisetsuData("SHISETSU_SBT").ToString(), "", ndrShisetsuData("SHISETSU_TYPE").ToString())

        'フォームポジション復元
        Me.Location = New Point(intLocationX, intLocationY)

        '保険者
        dgcIgai.HeaderText = strCityNm & dgcIgai.HeaderText

        '施設コード
        txtShisetsuCd.Text = CType(ndrShisetsuData("SHISETSU_NO"), String)
        '施設名
        txtShisetsuNm.Text = CType(ndrShisetsuData("SHISETSU_NAME"), String)
        '施設種別
        txtShisetsuKb.Text = DSet("020405", ndrShisetsuData("SHISETSU_SBT").ToString(), False, 0)

        '年齢コンボ設定
        CSet(cmbNenrei, "SK0001", "", True, 0, "", False)

        '台帳対象年月の初期値設定
        dtpTaisyouYM.Value = Today


        ' Switches to the Japanese era format only at run time and only when the default calendar
        ' name is 和暦; otherwise the picker keeps its existing format.
        If DesignMode = False Then
            If DefaultCalendarName = "和暦" Then
                dtpTaisyouYM.CustomFormat = "gg y年M月"
            End If
        End If

        ' The picker starts unchecked.
        dtpTaisyouYM.Checked = False

        ' With a single facility there is nothing to choose, so the facility search button is
        ' hidden.
        If intShisetsuCount = 1 Then
            btnShisetsuKensaku.Visible = False
        End If


        'データテーブルカラム設定
        dtFnData.Columns.Add("CODE", Type.GetType("System.String"))
        ' Both columns must exist before DataTableSet adds its two-value rows.
        dtFnData.Columns.Add("NAME", Type.GetType("System.String"))

        '**画面に表示する名称を格納するテーブル**
        Call DataTableSet("022001", 2)
        Call DataTableSet("020422")
        Call DataTableSet("022036")
        Call DataTableSet("SK0010")
        Call DataTableSet("SK0004")
        Call DataTableSet("022032")
        Call DataTableSet("020423")
        Call DataTableSet("028401")


        '適用チェック(初期状態 : チェックされている)
        chkTekiyou.Checked = True

        '翌年度更新ボタン制御
        Select Case Today.Month
            ' The button is enabled from day TAISHO_DATE of March through the end of May and
            ' disabled in every other month.
            Case 3
                If Today.Day < TAISHO_DATE Then
                    btnNendoKoushin.Enabled = False
                Else
                    btnNendoKoushin.Enabled = True
                End If
            Case 4, 5
                btnNendoKoushin.Enabled = True
            Case Else
                btnNendoKoushin.Enabled = False
        End Select


        ' Runs the search handler once, after dtFnData is filled, so any name lookups it makes can
        ' succeed.
        Call btnJidouKensaku.PerformClick()

    End Sub


    Private Sub DataTableSet(ByVal strCodeSyubetsu As String, Optional meisyoFlg As Integer = 0)

        Dim jCon As New NpgsqlConnection(DBCONNECTION)
        Dim jCmd As New NpgsqlCommand
        Dim jSB As New StringBuilder
        Dim jRead As NpgsqlDataReader = Nothing
        Dim strMeisyoNm As String '名称

        Try

            ' Flags 1 to 3 choose an abbreviation or classification column; any other value uses
            ' the full name.
            Select Case meisyoFlg
                Case 1
                    strMeisyoNm = "コード略語1"
                Case 2
                    strMeisyoNm = "コード略語2"
                Case 3
                    strMeisyoNm = "分類コード1"
                Case Else
                    strMeisyoNm = "コード名称"
            End Select

            jCon.Open()

            jSB.Append("SELECT ""システムコード"",""コード名称"",""コード略語1"",""コード略語2"",""分類コード1"" ")
            jSB.Append("FROM ""FNコード"" ")
            ' Today's date as yyyyMMdd is compared as text with the row's period; a null start or
            ' end is replaced by 10000101 or 99981231, so open-ended rows match.
            jSB.Append("WHERE ""コード種別ID"" = @syubetsu AND ")
            '開始年月日より操作年月日が後、かつ終了年月日より操作年月日が前のデータを抽出する
            jSB.Append("'" & Format(Date.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            jSB.Append("ORDER BY ""順序""")

            jCmd = New NpgsqlCommand(jSB.ToString(), jCon)
            jCmd.Parameters.AddWithValue("@syubetsu", strCodeSyubetsu)
            jRead = jCmd.ExecuteReader(CommandBehavior.Default)

            While (jRead.Read())

                ' The key joins code type and trimmed system code, e.g. "SK0004" and "1" give
                ' "SK00041".
                dtFnData.Rows.Add(strCodeSyubetsu & jRead("システムコード").ToString().Trim, jRead(strMeisyoNm).ToString().Trim)

            End While

        Catch ex As Exception

            ' The failure is shown and logged; rows added before it stay in dtFnData.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            '例外が発生した時の処理
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")

        Finally

            ' Runs on success and failure; the reader is closed before its connection.
            jCmd.Dispose()
            If jRead IsNot Nothing Then
                jRead.Close()
            End If
            jCon.Close()

        End Try

    End Sub

    '名称を設定
    Private Function NameSet(ByVal strCodeSyubetsu As String, ByVal strSetdata As String) As String

        Dim dtrResult As DataRow()
        Dim strName As String = ""

        ' The key is built the same way as in DataTableSet, so a padded strSetdata still matches.
        dtrResult = dtFnData.Select("CODE = '" & strCodeSyubetsu & strSetdata.Trim & "'")

        If dtrResult.Length > 0 Then
            ' Item(1) is the NAME column; only the first match is used.
            strName = dtrResult(0).Item(1)
        Else
            ' An unknown code gives an empty name rather than an error.
            strName = ""
        End If

        Return strName

    End Function


End Class
