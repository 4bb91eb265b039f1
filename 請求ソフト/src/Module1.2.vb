' Shared state and helpers for a PostgreSQL-backed WinForms billing application. Module-level
' fields hold settings read once from the app config, connection strings, user and form state, and
' the shared command and reader for facility queries. The helpers cover INI reading, storing and
' comparing the database version stamp, Yes/No confirmation dialogs, bulk enabling and colouring
' of form controls, and locking combo boxes to arrow-key selection. Further helpers run scalar and
' count queries, format numbers and build SQL literals. A shared update connection serves
' multi-statement writes: SetDbVersion calls Data_Koushin_Start, then Data_Koushin once per
' statement, then Data_Koushin_End.
Imports System.Text
Imports Npgsql
Imports Ionic.Zip         'IonicのDLL参照
Imports System.IO
Imports System.Net.Mail
Imports System.Configuration
Imports System.Data.Common

Partial Module Module1
    ''' <summary>
    ''' Keeps the current directory up to and including its last backslash, i.e. the parent folder
    ''' with a trailing separator. For "C:\a\b", InStrRev gives 5 and Substring(0, 5) yields
    ''' "C:\a\".
    ''' </summary>
    Friend ReadOnly CurrentDir As String = Directory.GetCurrentDirectory().Substring(0, InStrRev(Directory.GetCurrentDirectory(), "\", , CompareMethod.Text))
    Friend strDbBinPath As String = CurrentDir & "pgsql/bin/"

    ''' <summary>
    ''' These AppSettings values are read once, when the module is first touched. A non-numeric
    ''' value for the Integer fields makes the implicit conversion fail at that point.
    ''' </summary>
    Friend strCityNm As String = ConfigurationManager.AppSettings.Item("CityName") '市町名 
    Friend strCityCd As String = ConfigurationManager.AppSettings.Item("CityCode") '市町コード 
    Friend strDepartmentName As String = ConfigurationManager.AppSettings.Item("DepartmentName") '所属部課名
    Friend intShisetsuType As Integer = ConfigurationManager.AppSettings.Item("ShisetsuType") '施設数0:5施設まで 1:無制限 
    Friend intDataTransmissionFlg As Integer = ConfigurationManager.AppSettings.Item("TransmissionFlg") 'データ送信フラグ
    ''' <summary>
    ''' Concatenated at initialization, so a later change to strCityNm does not change the title.
    ''' </summary>
    Friend FORMTITLE As String = strCityNm & "子ども・子育て支援給付費等簡易請求ソフト"
    Friend strUser_Id As String = ""
    Friend strUser_Name As String = ""
    Friend strUser_Pw As String = ""
    Friend strVersion As String = ""
    Friend strS_Version As String = ""
    Friend strShimebi1 As String = ""
    Friend strDialogTitle As String = Nothing
    Friend intLocationX As Integer = 0
    Friend intLocationY As Integer = 0
    ''' <summary>
    ''' Twenty-one slots, with only the first one preset.
    ''' </summary>
    Friend aryFormNm() As String = {"ログイン", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Friend intFormCnt As Integer = 0
    Friend FlgMaximized As Boolean = False
    Friend shtMasterFlg As Short = 0
    Friend PortNo As String = "5434"
    ''' <summary>
    ''' PortNo is baked into both connection strings at initialization, so changing PortNo
    ''' afterwards has no effect on them. In Npgsql, CommandTimeOut=0 lets commands run without a
    ''' time limit.
    ''' </summary>
    Friend DBCONNECTION As String = "Server=localhost;Port=" & PortNo & ";User Id=solnera_kosodate;Password=<DB_PASSWORD>;Database=SEIKYU_SOLNERA;CommandTimeOut=0;MaxPoolSize=100;"
    ''' <summary>
    ''' Same database and port, but connects as the postgres account. Only
    ''' Data_Koushin_Start_RESTORE uses it.
    ''' </summary>
    Friend DBCONNECTION_POSTGRES As String = "Server=localhost;Port=" & PortNo & ";User Id=postgres;Password=<POSTGRES_PASSWORD>;Database=SEIKYU_SOLNERA;"
    Friend strSeikyuVer As String = Nothing
    Friend strMasterVer As String = Nothing
    Friend strAutoBackUp As String = Nothing
    Friend strRotateAutoBackUp As String = Nothing
    Friend strShinKyuuTanka As String = "1"
    Friend IsBukkakotoAri As String = "1"
    Friend configSumi As Boolean = False
    Friend intShisetsuCount As Integer = 0
    ''' <summary>
    ''' Shared with ShisetsuInf, which disposes and replaces this command and builder on every call.
    ''' </summary>
    Friend ncmShisetsuComm As New NpgsqlCommand
    Friend sbdShisetsuSql As New System.Text.StringBuilder
    Friend stopWatch As Stopwatch = New Stopwatch
    Friend stopWatch2 As Stopwatch = New Stopwatch
    Friend stopWatch3 As Stopwatch = New Stopwatch
    Friend stopWatch4 As Stopwatch = New Stopwatch
    Friend stopWatch5 As Stopwatch = New Stopwatch
    Friend stopWatch6 As Stopwatch = New Stopwatch
    Friend stopWatch7 As Stopwatch = New Stopwatch
    Friend stopWatch8 As Stopwatch = New Stopwatch
    Friend stopWatch9 As Stopwatch = New Stopwatch
    Friend stopWatch10 As Stopwatch = New Stopwatch
    Friend stopWatch11 As Stopwatch = New Stopwatch
    Friend stopWatch12 As Stopwatch = New Stopwatch
    Friend stopWatch13 As Stopwatch = New Stopwatch
    Friend stopWatch14 As Stopwatch = New Stopwatch
    Friend stopWatch15 As Stopwatch = New Stopwatch
    Friend stopWatch16 As Stopwatch = New Stopwatch
    Friend stopWatch17 As Stopwatch = New Stopwatch
    Friend stopWatch18 As Stopwatch = New Stopwatch
    Friend stopWatch19 As Stopwatch = New Stopwatch
    Friend stopWatch20 As Stopwatch = New Stopwatch
    Friend stopWatch21 As Stopwatch = New Stopwatch
    Friend flgKoshoMacronashi As Boolean = False
    Friend intKidouFlg As Integer = 0
    Friend intRirekiTsuikaFlg As Integer = 0
    Friend intShokuinRirekiTsuikaFlg As Integer = 0
    Friend intBackBtnFlg As Integer = 0
    Friend RESULTFILENM As String = "Result.txt"
    ''' <summary>
    ''' These paths are relative, so they resolve against the process working directory, the same
    ''' base CurrentDir is cut from.
    ''' </summary>
    Friend strDBIniPath As String = ".\database.ini"
    Friend strIniPath As String = "..\UPDATE\VerSys.ini"
    Friend strPortIniPath As String = ".\Port.ini"
    Friend intValivatingFlg As Integer = 0
    Friend intTabflg As Integer = 0
    Friend intHiwariFlg As Integer = ConfigurationManager.AppSettings.Item("HiwariFlg") '日割りフラグ
    Friend seikyuJidouNinteiNo As String = ""
    Friend KYUHU_KOUTEIKAKAKU As Integer = 0
    Friend KYUHU_JOSEI_KOJIN As Integer = 1
    Friend KYUHU_JOSEI_SHISETSU As Integer = 2
    Friend KYUHU_ENCHOUHOIKU As Integer = 3
    Friend KYUHU_ICHIZIAZUKARI As Integer = 4
    Friend KYUHU_SONOTA As String = "08"
    Friend KYUHU_KUNIKASAN As String = "09"


    ''' <summary>
    ''' iniファイルを読み込む
    ''' </summary>
    Friend Function fncReadIniFile(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpFileName As String) As String
        Dim strResult As String
        Dim sb As New StringBuilder(1024)
        ' Uses the Win32 profile API with an empty default, so a missing section, key or file
        ' leaves the buffer empty. Values longer than the 1024-character buffer come back
        ' truncated.
        GetPrivateProfileString(lpSectionName, lpKeyName, "", sb, Convert.ToUInt32(sb.Capacity), lpFileName)
        If sb.ToString() <> "" Then
            strResult = Trim(sb.ToString())
        Else
            strResult = ""
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' データベースの情報を取得する
    ''' </summary>
    Friend Function GetDbVersion() As DataRow
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)
        Dim ndaData As NpgsqlDataAdapter = Nothing
        Dim dsData As New DataSet

        Dim strSql As String
        ' COALESCE turns NULL columns into "0.0" and "0.0.0", so callers always get strings in the
        ' same shape.
        strSql = " SELECT COALESCE(VERSION, '0.0') AS VERSION, COALESCE(S_VERSION, '0.0.0') AS S_VERSION FROM DB_VERSION; "

        Try
            ncnConn.Open()

            ndaData = New NpgsqlDataAdapter(strSql, ncnConn)
            ndaData.Fill(dsData, "DB_VERSION")

            ' Only the first row is returned. An empty DB_VERSION table yields Nothing, which is
            ' different from the missing-table case below.
            If Not dsData.Tables("DB_VERSION") Is Nothing AndAlso dsData.Tables("DB_VERSION").Rows.Count > 0 Then
                Return dsData.Tables("DB_VERSION").Rows(0)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' SQLSTATE 42P01 is PostgreSQL's undefined-table error. A database without DB_VERSION
            ' is treated as version 0.0 / 0.0.0 rather than as an error.
            If TypeOf ex Is PostgresException AndAlso CType(ex, PostgresException).SqlState.ToString() = "42P01" Then
                '無い場合0.0を返す
                strSql = " SELECT '0.0' AS VERSION, '0.0.0' AS S_VERSION "

                ' Runs on the same connection, which is still open because Open succeeded before
                ' the failing query. A literal SELECT needs no table.
                ndaData = New NpgsqlDataAdapter(strSql, ncnConn)
                ndaData.Fill(dsData, "DB_VERSION")
                Return dsData.Tables("DB_VERSION").Rows(0)
            Else
                MessageBox.Show("エラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Return Nothing
            End If
        Finally
            ' Runs on every return path, including the fallback. The returned DataRow stays usable
            ' after the connection closes because it belongs to the filled DataSet.
            If Not ndaData Is Nothing Then ndaData.Dispose()
            ncnConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' データベースのバージョン情報を登録する
    ''' </summary>
    ''' <param name="MasterVer">マスタバージョン（「1.2.3」or「1.2」など）</param>
    ''' <param name="SoftVer">ソフトバージョン（「1.2.3」など）</param>
    Friend Function SetDbVersion(ByVal MasterVer As String, ByVal SoftVer As String) As Boolean
        Dim strSqlDel As String
        Dim strSqlIns As String

        ' Validation happens before any database access, so malformed input returns False without
        ' touching DB_VERSION.
        If MasterVer = "" OrElse SoftVer = "" Then Return False

        Dim strMVersions() As String = MasterVer.Split(".")
        Dim strSVersions() As String = SoftVer.Split(".")
        Dim si As Integer = 0

        '必要なバージョンナンバーが満たしていない場合エラー終了
        If strMVersions.Count <> 2 OrElse strSVersions.Count <> 3 Then
            Return False
        End If

        '各バージョンナンバーが数値でない場合異常終了
        For Each Ver As String In strMVersions
            ' si only receives the parse result. Each part just has to be an Int32, so "1.x" is
            ' rejected.
            If Int32.TryParse(Ver, si) = False Then Return False
        Next
        For Each Ver As String In strSVersions
            If Int32.TryParse(Ver, si) = False Then Return False
        Next

        '現DBバージョンと登録したいバージョンが一緒の場合何もせず終了
        Dim drVersion As DataRow
        drVersion = GetDbVersion()
        ' If GetDbVersion returned Nothing, because of an empty table or an error, the code skips
        ' the comparison and always rewrites the row.
        If drVersion IsNot Nothing Then
            If drVersion("VERSION").ToString = MasterVer AndAlso
               drVersion("S_VERSION").ToString = SoftVer Then
                Return True
            End If
        End If

        ' DB_VERSION is kept as a single row: every existing row is deleted and one new row
        ' inserted.
        strSqlDel = " DELETE FROM DB_VERSION; "
        strSqlIns = " INSERT INTO DB_VERSION(VERSION, S_VERSION) VALUES ('" & MasterVer & "','" & SoftVer & "'); "

        ' All steps share the transaction opened by Data_Koushin_Start. The first failing step
        ' returns False, and the later steps are not run.
        If Data_Koushin_Start() = False Then Return False
        If Data_Koushin(strSqlDel) = False Then Return False
        If Data_Koushin(strSqlIns) = False Then Return False
        If Data_Koushin_End() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' バージョン比較
    ''' MasterVer1/SoftVer1およびMasterVer2/SoftVer2を比較する
    ''' ※MasterVer2/SoftVer2は普通の人が混乱しないように、はじめにくる数の方が大きいと思われる値を入れておく
    ''' </summary>
    ''' <returns>
    ''' 【MasterVer】
    '''  -1：MasterVer1が小さい
    '''   0：同じ
    '''   1：MasterVer1が大きい
    ''' 【SoftVer】
    '''   -1：SoftVer1が小さい
    '''    0：同じ
    '''    1：SoftVer1が大きい
    ''' </returns>
    Friend Function CompareVersion(ByVal MasterVer1 As String, ByVal SoftVer1 As String, ByVal MasterVer2 As String, ByVal SoftVer2 As String) As Integer
        ' The zero-filled defaults apply only when an argument is empty, so "" compares like "0.0"
        ' or "0.0.0".
        Dim strMVersion1() As String = {"0", "0"}
        Dim strSVersion1() As String = {"0", "0", "0"}
        Dim strMVersion2() As String = {"0", "0"}
        Dim strSVersion2() As String = {"0", "0", "0"}

        If MasterVer1 <> "" Then strMVersion1 = MasterVer1.Split(".")
        If SoftVer1 <> "" Then strSVersion1 = SoftVer1.Split(".")
        If MasterVer2 <> "" Then strMVersion2 = MasterVer2.Split(".")
        If SoftVer2 <> "" Then strSVersion2 = SoftVer2.Split(".")

        ' The loop bounds come from the first pair's part counts. The second pair is indexed with
        ' the same positions, so each of its parts must also convert with CInt.
        Dim mvcnt As Integer = strMVersion1.Count
        Dim svcnt As Integer = strSVersion1.Count
        Dim ret As Integer = 0
        Dim i, n As Integer

        For i = 0 To mvcnt - 1
            n = CInt(strMVersion1(i))
            ' Parts are compared numerically, so "1.10" is greater than "1.9". Int32.CompareTo
            ' gives -1, 0 or 1.
            ret = n.CompareTo(CInt(strMVersion2(i)))
            ' A nonzero Integer is True in VB, so the first differing part decides the result.
            If ret Then Exit For
        Next

        ' Software parts are compared only when all master parts are equal. Example:
        ' ("1.2","1.0.5","1.2","1.1.0") ties on the master, then 0 versus 1 on the second software
        ' part, so the result is -1. One value covers both levels, so callers cannot tell which
        ' level differed.
        If ret = 0 Then
            For i = 0 To svcnt - 1
                ret = CInt(strSVersion1(i)).CompareTo(CInt(strSVersion2(i)))
                If ret Then Exit For
            Next
        End If
        Return ret
    End Function

    ''' <summary>
    ''' メニュー画面に戻る
    ''' </summary>
    Friend Function BackMenu() As Boolean
        ' The menu form is created before the question is asked. Only a Yes answer shows it and
        ' resets intFormCnt to 1. The True result tells the caller the menu is now open.
        Dim ImeForm As Frm_Menu = New Frm_Menu
        If (MessageBox.Show(MSG_MENU, "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            intFormCnt = 1
            ImeForm.Show()
            Return True
        End If
        Return False
    End Function

#Region "共通制御"
    ''' <summary>
    ''' 実行
    ''' </summary>
    Friend Function Exec() As Boolean
        If (MessageBox.Show(MSG_TOUROKU1, "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "メッセージ"
    '登録確認メッセージ

    '削除確認メッセージ
    ''' <summary>
    ''' データ削除
    ''' </summary>
    Friend Function Data_Del(Optional ByVal taisyouYM As String = "", Optional ByVal hanNo As String = "") As Boolean
        Dim msgContent As String

        ' With a target year-month, the message names it and hanNo. Without one, hanNo is ignored
        ' and the generic message MSG_SAKUJO1 is shown.
        If (taisyouYM <> "") Then
            msgContent = "データを削除します。よろしいですか？" + vbNewLine + "対象年月：" + taisyouYM + vbNewLine + "版数　　：" + hanNo
        Else
            msgContent = MSG_SAKUJO1
        End If

        If (MessageBox.Show(msgContent, "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            Return True
        End If
        Return False
    End Function


    'メニュー戻る確認メッセージ

#End Region

#Region "処理 Enabled制御"
    ''' <summary>
    ''' コントロール内を一括制御する
    ''' </summary>
    ''' <param name="ctlParent">コントロールの全てを格納している親コンテナ</param>
    ''' <param name="Result">使用可の場合、True</param>
    Friend Sub EnabledControl(ByVal ctlParent As Control, ByVal Result As Boolean)
        Dim i As Control

        ' Recursion happens before the type check, so controls nested in panels and group boxes at
        ' any depth are reached. Containers themselves are not disabled.
        For Each i In ctlParent.Controls
            If i.HasChildren Then
                EnabledControl(i, Result)
            End If

            If TypeOf i Is TextBox Then
                i.Enabled = Result
            ElseIf TypeOf i Is ComboBox Then
                i.Enabled = Result
                ' Combo boxes also get explicit colours, so the disabled state looks the same as
                ' Cmb_Enabled_Select and Cmb_Enabled_All produce.
                If Result = True Then
                    i.ForeColor = Color.Black
                    i.BackColor = Color.White
                Else
                    i.ForeColor = Color.DimGray
                    i.BackColor = Color.WhiteSmoke
                End If
            ElseIf TypeOf i Is DateTimePicker Then
                i.Enabled = Result
            ElseIf TypeOf i Is CheckBox Then
                i.Enabled = Result
            End If
        Next
    End Sub

    ''' <summary>
    ''' コントロール内を一括クリア(ContextMenu)
    ''' </summary>
    ''' <param name="ctlParent">コントロールの全てを格納している親コンテナ</param>
    Friend Sub ClearComboBox(ByVal ctlParent As Control)
        Dim i As Control

        For Each i In ctlParent.Controls
            If i.HasChildren Then
                ClearComboBox(i)
            End If

            If TypeOf i Is ComboBox Then
                ' Each call adds the four handlers again. Calling this twice on the same form
                ' makes every handler run twice per event.
                AddHandler CType(i, ComboBox).KeyDown, AddressOf ComboBox_KeyDown
                AddHandler CType(i, ComboBox).KeyPress, AddressOf ComboBox_KeyPress
                AddHandler CType(i, ComboBox).DrawItem, AddressOf ComboBox_DrawItem
                AddHandler CType(i, ComboBox).MouseWheel, AddressOf ComboBox_MouseWheel

                ' An empty ContextMenu replaces the default right-click edit menu, so right-click
                ' shows nothing on combo boxes and text boxes.
                i.ContextMenu = New ContextMenu
            ElseIf TypeOf i Is TextBox Then
                i.ContextMenu = New ContextMenu
            End If
        Next
    End Sub

    Private Sub ComboBox_MouseWheel(sender As Object, e As MouseEventArgs)
        ' For the mouse wheel, WinForms passes HandledMouseEventArgs. Marking it handled stops the
        ' wheel from changing the selected item.
        CType(e, HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' コンボボックス1つを制御
    ''' </summary>
    Friend Sub Cmb_Enabled_Select(ByVal cmbControl As Control, ByVal Result As Boolean)
        ' Works on any control, but the colour pair matches the combo-box styling used in
        ' EnabledControl.
        cmbControl.Enabled = Result        '2018/7/4 ADD

        If Result = True Then
            cmbControl.ForeColor = Color.Black
            cmbControl.BackColor = Color.White
        Else
            cmbControl.ForeColor = Color.DimGray
            cmbControl.BackColor = Color.WhiteSmoke
        End If

    End Sub

    ''' <summary>
    ''' コンボボックスの色を使用可否に合わせる
    ''' </summary>
    ''' <param name="ctlParent">コントロールの全てを格納している親コンテナ</param>
    Friend Sub Cmb_Enabled_All(ByVal ctlParent As Control)
        Dim i As Control

        For Each i In ctlParent.Controls
            If i.HasChildren Then
                Cmb_Enabled_All(i)
            End If

            If TypeOf i Is ComboBox Then
                ' Only repaints; Enabled is left alone. Use it after Enabled has been set some
                ' other way, so the colours match the state.
                If i.Enabled = True Then
                    i.ForeColor = Color.Black
                    i.BackColor = Color.White
                Else
                    i.ForeColor = Color.DimGray
                    i.BackColor = Color.WhiteSmoke
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' コンボボックス文字描写
    ''' </summary>
    Friend Sub ComboBox_DrawItem(sender As Object, e As DrawItemEventArgs)
        ' Only called when the combo box uses an owner-draw DrawMode. Index -1, for example an
        ' empty box, draws nothing.
        If e.Index <> -1 Then
            '背景を描く
            e.DrawBackground()
            '項目のテキストを取得
            Dim itemText As String = sender.Items(e.Index).ToString()
            Using brs As New SolidBrush(e.ForeColor)
                '項目のテキストを描く
                e.Graphics.DrawString(itemText, e.Font, brs, e.Bounds)
            End Using
            'フォーカスを示す四角を描く
            e.DrawFocusRectangle()
        End If
    End Sub

    ''' <summary>
    ''' 矢印キー以外操作禁止
    ''' </summary>
    Friend Sub ComboBox_KeyDown(sender As Object, e As KeyEventArgs)
        '矢印キー以外でキー入力すると選択
        If Not e.KeyCode = Keys.Down And Not e.KeyCode = Keys.Up Then
            ' Any key other than Up or Down is swallowed, so selection changes only by arrow keys.
            ' KeyPress below also discards typed characters.
            e.Handled = True
        End If
    End Sub

    Friend Sub ComboBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.Handled = True
    End Sub

#End Region

#Region "処理 Count取得"
    ''' <summary>
    ''' Countデータ取得
    ''' </summary>
    Friend Function DataCount(ByVal strSQL As String) As String
        Dim strCount As String
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)
        Dim ncmComm As New NpgsqlCommand
        Dim ndrData As NpgsqlDataReader = Nothing

        Try
            '施設接続
            ncnConn.Open()
            ' The query must return a column named COUNT. Only the first row is read.
            ncmComm = New NpgsqlCommand(strSQL.ToString, ncnConn)

            'データ取得
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)
            ndrData.Read()
            strCount = ndrData("COUNT").ToString

            Return strCount
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' On any error, including no rows, the message is shown, the error is logged and "0"
            ' is returned. Callers such as getShisetsuSu then treat the failure as a zero count.
            Return 0
        Finally
            'リソース解放
            ncmComm.Dispose()

            If Not ndrData Is Nothing Then
                'リーダーを閉じる
                ndrData.Close()
            End If

            '施設切断
            ncnConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' 値取得（列名 GetColumn の先頭行の値、無い時は "0"）
    ''' </summary>
    Friend Function DataGet(ByVal strSQL As String) As String
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)
        Dim ncmComm As New NpgsqlCommand
        Dim ndrData As NpgsqlDataReader = Nothing

        Try
            '施設接続
            ncnConn.Open()
            ncmComm = New NpgsqlCommand(strSQL, ncnConn)

            'データ取得
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)
            ' A DBNull value converts to "", so a missing row, a NULL value or an empty value all
            ' give "0". The query must alias its result column as GetColumn.
            If ndrData.Read() AndAlso ndrData("GetColumn").ToString <> "" Then
                Return ndrData("GetColumn").ToString
            End If
            Return "0"
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return "0"
        Finally
            'リソース解放
            ncmComm.Dispose()
            If Not ndrData Is Nothing Then
                ndrData.Close()
            End If
            '施設切断
            ncnConn.Close()
        End Try

    End Function
#End Region

#Region "処理 施設情報格納"
    ''' <summary>
    ''' 施設データ取得
    ''' </summary>
    Friend Function ShisetsuInf(strSqlData As String) As Boolean
        '解放
        ncmShisetsuComm.Dispose()
        ' The previous facility reader is closed first, because the shared connection
        ' ncnShisetsuConn can serve only one open reader at a time.
        If ndrShisetsuData IsNot Nothing Then
            ndrShisetsuData.Close()
        End If
        sbdShisetsuSql = New Text.StringBuilder

        'データ取得SQL生成
        sbdShisetsuSql.Append("SELECT * ")
        sbdShisetsuSql.Append("FROM M_SHISETSUJOHO ")
        ' strSqlData is appended straight after "FROM M_SHISETSUJOHO ", so it must begin with its
        ' own WHERE or ORDER BY keyword.
        If strSqlData <> "" Then
            sbdShisetsuSql.Append(strSqlData)
        End If

        ' ncnShisetsuConn is not opened here, so it must already be open before this method is
        ' called.
        ncmShisetsuComm = New NpgsqlCommand(sbdShisetsuSql.ToString, ncnShisetsuConn)

        Try
            'データ取得
            ndrShisetsuData = ncmShisetsuComm.ExecuteReader(CommandBehavior.Default)

            If ndrShisetsuData.HasRows Then
                'リーダーを１行目へ移動
                ndrShisetsuData.Read()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        Finally
            'リソース解放
            ncmShisetsuComm.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' 施設数取得（登録されている施設・事業所の数）
    ''' </summary>
    Friend Function getShisetsuSu() As Integer
        ' DISTINCT counts each facility once, even when it has several validity-period rows. If
        ' DataCount fails, this returns 0.
        Return CInt(DataCount("SELECT COUNT(DISTINCT SHISETSU_NO) AS COUNT FROM M_SHISETSUJOHO"))
    End Function

    ''' <summary>
    ''' 施設が１件の時、その最新の適用期間の施設データを ndrShisetsuData へ格納する
    ''' </summary>
    Friend Sub getShisetsuSuData()
        ' Takes the latest start date across the whole table. With a single facility, that is its
        ' newest period. The result is loaded into ndrShisetsuData by ShisetsuInf.
        ShisetsuInf("WHERE SHISETSU_TEKIYOU_START = (SELECT MAX(SHISETSU_TEKIYOU_START) FROM M_SHISETSUJOHO) ORDER BY SHISETSU_NO")
    End Sub

    ''' <summary>
    ''' 対象年月に在籍する自施設の児童数（認定区分別）
    ''' </summary>
    ''' <param name="strNinteiKbn">認定区分（1～3）</param>
    ''' <param name="strTaishouYM">対象年月（yyyyMM）</param>
    Friend Function JidouNum_Hon(ByVal strNinteiKbn As String, ByVal strTaishouYM As String) As Integer
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)
        Dim sbdSql As New System.Text.StringBuilder

        sbdSql.Append("SELECT COUNT(*) FROM M_JIDOUJOHO ")
        sbdSql.Append("WHERE SHISETSU_NO = @SHISETSU_NO AND NINTEI_KBN = @NINTEI_KBN ")
        ' Both sides are yyyyMM strings, so BETWEEN compares them as text. A NULL end is replaced
        ' with '999812', so open-ended records count for every later month.
        sbdSql.Append("AND @TAISHOU_YM BETWEEN JIDOU_TEKIYOU_START AND COALESCE(JIDOU_TEKIYOU_END,'999812')")
        Try
            ncnConn.Open()
            Using ncmComm As New NpgsqlCommand(sbdSql.ToString, ncnConn)
                ' ndrShisetsuData must already sit on a row, meaning ShisetsuInf has returned
                ' True. Otherwise reading SHISETSU_NO throws.
                ncmComm.Parameters.AddWithValue("@SHISETSU_NO", ndrShisetsuData("SHISETSU_NO").ToString)
                ncmComm.Parameters.AddWithValue("@NINTEI_KBN", strNinteiKbn)
                ncmComm.Parameters.AddWithValue("@TAISHOU_YM", strTaishouYM)
                ' There is no Catch: errors go to the caller, and only the connection is closed
                ' here.
                Return CInt(ncmComm.ExecuteScalar())
            End Using
        Finally
            ncnConn.Close()
        End Try
    End Function

#End Region

#Region "処理 ShimebiInf"
    ''' <summary>
    ''' Shimebiデータ取得
    ''' </summary>
    Friend Function ShimebiInf() As Boolean
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)
        Dim sbdSql As New System.Text.StringBuilder   '2018/7/18 ADD
        Dim ncmComm As New NpgsqlCommand
        Dim ndrData As NpgsqlDataReader = Nothing     '2023/06/29 ADD
        Dim lngRecCount As Integer = 0

        '締め日データ取得(最新の締め時間)
        sbdSql.Append("SELECT SHIMEBI_DATE,SHIMEBI_TIME ")
        sbdSql.Append("FROM M_SHIMEBI ")
        ' Selects only deadlines later than now. The comparison is on text, so it orders correctly
        ' when stored dates and times use the same zero-padded yyyy-mm-dd and hh:mi:ss layout.
        sbdSql.Append("WHERE (SELECT TO_CHAR(CURRENT_TIMESTAMP,'yyyy-mm-dd hh24:mi:ss')) < SHIMEBI_DATE || ' ' || SHIMEBI_TIME ")      '2022/11/11 SHIMEBI_YMD → SHIMEBI_DATE   ※SHIMEBI_TIMEも表示するように修正
        sbdSql.Append("ORDER BY SHIMEBI_DATE ASC,SHIMEBI_TIME ASC")
        Try
            '施設接続
            ncnConn.Open()
            ncmComm = New NpgsqlCommand(sbdSql.ToString, ncnConn)

            'データ取得
            ndrData = ncmComm.ExecuteReader(CommandBehavior.Default)

            While ndrData.Read
                lngRecCount = lngRecCount + 1
                ' Because of the ascending sort and the immediate Exit While, only the nearest
                ' upcoming deadline is stored in strShimebi1.
                strShimebi1 = (Format(CDate(ndrData("SHIMEBI_DATE").ToString), "yyyy/MM/dd") & " " & Format(CDate(ndrData("SHIMEBI_TIME").ToString), "HH:mm:ss")).Trim
                Exit While
            End While

            ' Having no future deadline counts as a failure, and strShimebi1 keeps its previous
            ' value.
            If lngRecCount = 0 Then
                'メッセージ
                MessageBox.Show("締日が正しく取得できませんでした。" & vbNewLine & "確認してください。" & vbNewLine, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False

        Finally
            'リソース解放
            ncmComm.Dispose()

            If Not ndrData Is Nothing Then
                'リーダーを閉じる
                ndrData.Close()
            End If

            '施設切断
            ncnConn.Close()
        End Try

    End Function

#End Region

#Region "処理 数値変換"
    ''' <summary>
    ''' 金額にカンマを追加
    ''' </summary>
    Friend Function KinGakuChk(ByVal strKinGaku As Object) As String
        ' In VB, comparing a String with Nothing treats Nothing as "", so an empty value becomes
        ' 0.
        If strKinGaku.ToString = Nothing Then
            strKinGaku = 0
        End If

        ' CLng rounds half to even before formatting. The final 0 placeholder keeps zero as "0",
        ' and 1234567 becomes "1,234,567".
        strKinGaku = Format(CLng(strKinGaku), "###,###,###,##0")

        Return CStr(strKinGaku)

    End Function

    ''' <summary>
    ''' 点数にカンマを追加
    ''' </summary>
    Friend Function SuuryouChk(ByVal strSuuryou As Object) As String
        If strSuuryou.ToString = Nothing Then
            strSuuryou = 0
        End If

        ' Always two decimals: 1234.5 gives "1,234.50" and an empty value gives "0.00".
        strSuuryou = Format(CDec(strSuuryou), "###,###,###,##0.00")

        Return CStr(strSuuryou)

    End Function

    ''' <summary>
    ''' null文字
    ''' </summary>
    Friend Function NullChk(ByVal strNull As Object) As String
        If strNull.ToString = Nothing Then
            strNull = "NULL"
        Else
            ' Non-empty values become quoted literals, so it's becomes 'it''s'. Empty values
            ' become the bare keyword NULL.
            strNull = QuoteSqlLiteral(strNull.ToString)
        End If

        Return CStr(strNull)

    End Function
#End Region


#Region "メンバ変数"
    ''' <summary>
    ''' デフォルトカレンダー名
    ''' </summary>
    Friend Property DefaultCalendarName() As String
        Get
            Return _DefaultCalendarName
        End Get
        Set(ByVal value As String)
            _DefaultCalendarName = value
        End Set
    End Property
#End Region

    ' ""文字変換
    Friend Function strNull(ByVal iTXT As String) As String
        ' Whitespace-only input counts as empty here, but non-blank input is quoted untrimmed. The
        ' leading and trailing spaces let the result be joined straight into SQL text.
        If Trim(iTXT) = "" Then
            strNull = " null "
        Else
            strNull = " " & QuoteSqlLiteral(iTXT)
        End If

    End Function

    ' 文字列をSQLの文字列リテラルに変換（単一引用符を二重化）
    Private Function QuoteSqlLiteral(ByVal value As String) As String
        Return "'" & value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Only DBNull becomes null. An empty string becomes the literal '', unlike strNull, which maps
    ''' blanks to null.
    ''' </summary>
    Friend Function strdbNull(ByVal iTXT As Object) As String
        If IsDBNull(iTXT) Then
            strdbNull = " null "
        Else
            strdbNull = " " & QuoteSqlLiteral(iTXT.ToString)
        End If

    End Function
    ''' <summary>
    ''' Holds the transaction shared across the Data_Koushin calls. Each Start variant overwrites
    ''' it, or the connection, with new objects.
    ''' </summary>
    Private trnTransaction_Koushin As NpgsqlTransaction = Nothing
    '全体トランザクション
    Friend Function Data_Koushin_Start() As Boolean
        ' Opens the shared update connection and starts its transaction. SetDbVersion follows this
        ' with Data_Koushin calls and finally Data_Koushin_End.
        ncnConn_Koushin = New NpgsqlConnection(DBCONNECTION)
        Try
            ncnConn_Koushin.Open()
            'トランザクションを開始
            trnTransaction_Koushin = ncnConn_Koushin.BeginTransaction()

            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Closes the connection on failure, so the caller must not go on to Data_Koushin after
            ' a False result.
            ncnConn_Koushin.Close()
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        End Try
    End Function
    '全体トランザクション
    Friend Function Data_Koushin_Start1() As Boolean
        ' Opens the shared connection without starting a transaction, so trnTransaction_Koushin
        ' keeps whatever value it had before.
        ncnConn_Koushin = New NpgsqlConnection(DBCONNECTION)
        Try
            ncnConn_Koushin.Open()
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ncnConn_Koushin.Close()
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        End Try
    End Function
    Friend Function Data_Koushin_Start_RESTORE() As Boolean
        ' Same as Data_Koushin_Start, but connects as the postgres account through
        ' DBCONNECTION_POSTGRES.
        ncnConn_Koushin = New NpgsqlConnection(DBCONNECTION_POSTGRES)
        Try
            ncnConn_Koushin.Open()

            trnTransaction_Koushin = ncnConn_Koushin.BeginTransaction()
            Return True

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbNewLine + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ncnConn_Koushin.Close()
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        End Try
    End Function
End Module
