' Sets up a billing-data output screen and handles leaving it. On load it shows the shared header
' controls, places the form at the saved position, fixes the grid headers to one line, and labels
' the action button from the transmission flag. It then fills the month pickers and the billing
' date and builds the string-only schema of dtTable before setting LOAD_OK. The back handler
' records whether the window is maximized, then asks BackMenu for permission and only then saves
' the position and closes, so the next form can reuse both values.
Partial Public Class Frm_CSV_Output
    Inherits 請求ソフト.Frm_Base_Main

    '2021/1/5 追加

    '2021/1/21 追加


    ''' <summary>
    ''' フォーム起動時に実行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 作成：2020/10/31 
    ''' 　　：2020/11/28 施設種別：短期入所系を追加
    ''' 　　：2021/1/5 データベース関連を書き換えたことで不要なクエリとリスト追加を削除
    ''' </remarks>
    Private Sub Frm_CSV_Output_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ラベル表示設定
        lblBaseUserNm.Visible = True
        btnBaseLogOut.Visible = True
        brnBaseExit.Visible = True
        btnBaseVersion.Visible = True

        '画面表示位置を設定
        Me.Location = New System.Drawing.Point(intLocationX, intLocationY)

        'データグリッドビュー ヘッダー文字列折り返し無し
        For i As Integer = 0 To dgvDataKakunin.ColumnCount - 1
            ' Turning off header wrapping keeps each header on a single line in both grids.
            dgvDataKakunin.Columns(i).HeaderCell.Style.WrapMode = DataGridViewTriState.False
        Next
        For i As Integer = 0 To dgvDataSentaku.ColumnCount - 1
            dgvDataSentaku.Columns(i).HeaderCell.Style.WrapMode = DataGridViewTriState.False
        Next

        ' Only the value 0 gives "データ作成"; any other value, including negatives, gives "データ送信".
        If intDataTransmissionFlg = 0 Then
            btnDataSoushin.Text = "データ作成"
        Else
            btnDataSoushin.Text = "データ送信"
        End If

        'コントロール（年月日）の初期値設定
        dtpKaishiYM.Value = Now
        dtpSyuryoYM.Value = Now

        '2021/1/5 追加
        '和暦の設定がされている場合は、カレンダーの表示も和暦にする
        If Me.DesignMode = False Then
            ' Only the exact value "和暦" switches both pickers to the Japanese era format, for
            ' example "令和 3年1月"; any other name keeps the format set for the pickers elsewhere.
            Select Case DefaultCalendarName
                Case "和暦"
                    dtpKaishiYM.CustomFormat = "gg y年M月"
                    dtpSyuryoYM.CustomFormat = "gg y年M月"
            End Select
        End If

        ' Now.Date drops the time part, so the stored billing date is midnight of today.
        txtSeikyuYMD2.Value = Now.Date '請求日
        '2021/1/21 追加
        SEIKYUYMD = txtSeikyuYMD2.Value  '請求日
        ' The parts are joined without zero padding, so January 5, 2021 shows as "2021年1月5日".
        lblSeikyuYMD4.Text = txtSeikyuYMD2.Value.Year & "年" & txtSeikyuYMD2.Value.Month & "月" & txtSeikyuYMD2.Value.Day & "日"  '請求日
        txtSeikyuYMD2.Text = Format(Now.Date, "yyyy年M月d日")

        'データテーブル
        dtTable.Columns.Add("SAKUJO", Type.GetType("System.String"))               '削除
        ' Columns.Add throws if a column with that name already exists, so this block can run only
        ' once for a given dtTable instance.
        dtTable.Columns.Add("TAISHOUYM", Type.GetType("System.String"))            '対象年月
        dtTable.Columns.Add("SEIKYUSYUBETSU", Type.GetType("System.String"))       '請求種別
        dtTable.Columns.Add("HANNO", Type.GetType("System.String"))                '版番号
        dtTable.Columns.Add("SYUBETSU", Type.GetType("System.String"))             '種別
        dtTable.Columns.Add("JIDOUCD", Type.GetType("System.String"))              '利用者コード
        dtTable.Columns.Add("JIDOUNM", Type.GetType("System.String"))              '利用者名
        dtTable.Columns.Add("KINGAKU", Type.GetType("System.String"))              '金額
        dtTable.Columns.Add("SHISETSUCD", Type.GetType("System.String"))           '施設コード
        dtTable.Columns.Add("SHISETSUNM", Type.GetType("System.String"))           '施設名
        dtTable.Columns.Add("SEIKYUYMD", Type.GetType("System.String"))            '請求日
        dtTable.Columns.Add("RIREKINO", Type.GetType("System.String"))             '履歴番号
        dtTable.Columns.Add("TAISHOUYM_SORT", Type.GetType("System.String"))       '対象年月順
        dtTable.Columns.Add("PK", Type.GetType("System.String"))                   'PK
        dtTable.Columns.Add("SAKUJO_FLG", Type.GetType("System.String"))           '削除フラグ
        dtTable.Columns.Add("HOKAN_FLG", Type.GetType("System.String"))            '保管フラグ
        dtTable.Columns.Add("JUGYOUINWAKJIDOU_KBN", Type.GetType("System.String")) '従業員分授産
        dtTable.Columns.Add("YOBI_01", Type.GetType("System.String"))              '予備_01(種別コード・科目コード)
        dtTable.Columns.Add("NINTEI_KBN", Type.GetType("System.String"))           '認定区分

        '2021/1/5 追加
        'ロードが終了
        LOAD_OK = True
    End Sub

    ''' <summary>
    ''' 戻るボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 作成：2020/10/13
    ''' </remarks>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The maximized state is recorded before BackMenu runs, so it is set even when navigation
        ' is refused.
        If Me.WindowState = FormWindowState.Maximized Then
            'フラグオン
            FlgMaximized = True
        Else
            'フラグオフ
            FlgMaximized = False
        End If

        '前のフォームの処理へ
        If BackMenu() = True Then

            '現在位置格納
            intLocationX = Me.Location.X
            ' These coordinates are written only when BackMenu returns True, and Load reads them
            ' to place the next form at the same spot.
            intLocationY = Me.Location.Y
            'フォームクローズ
            Me.Close()
        End If
    End Sub
End Class
