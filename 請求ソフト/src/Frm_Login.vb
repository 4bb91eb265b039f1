Imports System.Configuration
Imports Npgsql

''' <summary>
''' Login window that doubles as a batch entry point: with seven command-line arguments its Load
''' handler builds one staffing DataSet per facility and passes it to an Excel export, then closes;
''' otherwise it prepares the shared database connection and settings and waits for a user to sign
''' in. It also hosts the maintenance-menu dialogs and the routines that split facility master rows
''' at a base month, which work through shared variables such as strUser_Id, strMasterVer,
''' strSeikyuVer and the connection ncnConn_Koushin.
''' </summary>
Public Class Frm_Login
    Inherits Frm_Base_Main

    ''' <summary>
    ''' Picks one of two paths by argument count. The batch path sets the working directory, loads
    ''' connection and config settings, builds and exports a DataSet per facility, then closes the
    ''' form and returns. The interactive path does the same setup, then records the window position
    ''' and hides the header controls, because no user is signed in yet.
    ''' </summary>
    Private Sub Frm_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aryShisetsu As ArrayList        '施設情報ファイルの行
        Dim strKijunYM As String            '基準年月
        ' Created only when ShisetsuNo.txt exists, and closed in the inner Finally once every line
        ' has been read.
        Dim parser As FileIO.TextFieldParser
        Dim fields As String()

        ' GetCommandLineArgs puts the executable path at index 0, so a count of 8 means exactly
        ' seven user arguments; indices 1 to 4 and 6 are read below. Any other count, including a
        ' launch with no arguments, falls through to the interactive login setup.
        If (Environment.GetCommandLineArgs.Count = 8) Then
            '複数のコマンドライン（職員配置数計算ツール起動時）
            '実行中パネルを表示
            Me.pnlKeisanTool.Visible = True
            ' Moves the busy panel to (5, 8) and sizes it to 994×672 so that it lies over the
            ' login controls while the export runs; the label is pushed down to y 360 inside it.
            Me.pnlKeisanTool.Location = New Point(5, 8)
            Me.pnlKeisanTool.Size = New Size(994, 672)
            Me.lblKeisanTool.Location = New Point(0, 360)

            ' The wait cursor stays set until after Me.Close() below, since the whole batch runs
            ' synchronously inside this Load handler.
            Cursor = Cursors.WaitCursor

            ' A single Try covers every facility, so an exception for one row shows one message
            ' and skips all rows after it; rows already exported are not affected.
            Try

                '現在のカレントディレクトリを"...請求ソフト"に変更する
                IO.Directory.SetCurrentDirectory("..\請求ソフト\")

                'INIファイルからDB接続情報を取得
                subSetFileRead()
                '特例インタフェースからの起動時（職員配置数計算ツール）に、一度設定ファイル読み込み処理を実行
                If configSumi = False Then
                    ' Same once-only guard as the interactive path: configSumi stays True
                    ' afterwards, so the config file is read and saved at most once while that
                    ' flag holds.
                    Call subConfigFileRead()
                    configSumi = True
                End If

                '施設情報ファイルの読み込み
                aryShisetsu = New ArrayList
                ' Relative path, resolved against the directory set just above. If the file is
                ' absent, aryShisetsu stays empty and the For Each below runs zero times in both
                ' argument modes, so nothing is exported.
                If IO.File.Exists("ShisetsuNo.txt") Then
                    ' Code page 932 is Shift_JIS. Quoted fields may hold commas, which matters
                    ' because field 8 of each line is itself a comma list that is split later into
                    ' the capacity table.
                    parser = New FileIO.TextFieldParser("ShisetsuNo.txt", System.Text.Encoding.GetEncoding(932))
                    parser.TextFieldType = FileIO.FieldType.Delimited
                    parser.Delimiters = New String() {","}
                    parser.HasFieldsEnclosedInQuotes = True
                    parser.TrimWhiteSpace = True
                    Try
                        ' Each line becomes one String() element of aryShisetsu. In mode "2" the
                        ' loop reads fields 0 to 8, so a line with fewer than nine fields throws
                        ' IndexOutOfRangeException, which the outer Catch reports.
                        While Not parser.EndOfData
                            fields = parser.ReadFields()
                            aryShisetsu.Add(fields)
                        End While
                    Finally
                        ' Finally closes the file even when ReadFields throws, for example
                        ' MalformedLineException on an unbalanced quote; that exception then
                        ' reaches the outer Catch.
                        parser.Close()
                    End Try
                End If

                ' Base year-month from argument 2. Only its first four and last two characters are
                ' used below, so a value shaped yyyy/MM becomes yyyyMM (Left 4 gives yyyy, Right 2
                ' gives MM), and a value already shaped yyyyMM comes out unchanged.
                strKijunYM = Environment.GetCommandLineArgs.GetValue(2).ToString().Trim()

                ' shisetsuRow is typed Object, so shisetsuRow(0) and the like are late-bound
                ' indexes into the String() array read from the file.
                For Each shisetsuRow As Object In aryShisetsu
                    ' Argument 4 selects where each facility's values come from: "2" takes them
                    ' from the current file line, anything else from the command line. In mode
                    ' "2", ShisetsuInf receives a WHERE clause for the facility in field 0 whose
                    ' applicable period contains the yyyyMM base month, with an open end replaced
                    ' by the COALESCE literal.
                    If Environment.GetCommandLineArgs.GetValue(4).ToString() = "2" Then
                        ' 施設No(主キー)
                        Call ShisetsuInf("WHERE SHISETSU_NO  = '" + shisetsuRow(0).ToString() + "' AND '" _
                                & Strings.Left(strKijunYM, 4) & Strings.Right(strKijunYM, 2) & "' BETWEEN M_SHISETSUJOHO.SHISETSU_TEKIYOU_START " _
                                & "AND COALESCE(M_SHISETSUJOHO.SHISETSU_TEKIYOU_END,'999812') ORDER BY SHISETSU_NO")
                    End If

                    ' A new DataSet per facility keeps tables from piling up across loop passes,
                    ' so each pass exports only its own facility.
                    Dim dsinputdata As DataSet = New DataSet("職員基準配置数")
                    Dim tempdata_yh As New DataTable
                    'dt_p_eo保育所情報
                    tempdata_yh = dsinputdata.Tables.Add("Dt_p_eo保育所情報")
                    ' Column order is part of the contract: Rows.Add below fills these seven
                    ' columns by position, and later checks read them by index (0 保育所種別, 1
                    ' 職員配置計算ツール, 2 経過措置終了年月).
                    tempdata_yh.Columns.Add("保育所種別", System.Type.GetType("System.String")) ' 保育所変数種別
                    tempdata_yh.Columns.Add("職員配置計算ツール", GetType(String))
                    tempdata_yh.Columns.Add("経過措置終了年月", System.Type.GetType("System.String")) ' 経過措置終了年月
                    tempdata_yh.Columns.Add("分園区分", System.Type.GetType("System.String")) ' 分園区分
                    tempdata_yh.Columns.Add("KasanUmu_4sai", GetType(String))
                    tempdata_yh.Columns.Add("KasanUmu_1sai", GetType(String))
                    tempdata_yh.Columns.Add("職員雇用状況", GetType(String))
                    If Environment.GetCommandLineArgs.GetValue(4).ToString() = "2" Then
                        ' File mode mapping: field 1 to 保育所種別, field 4 to 職員配置計算ツール, field 2 to
                        ' 経過措置終了年月, field 3 to 分園区分, and fields 5 to 7 to the last three columns
                        ' in order.
                        dsinputdata.Tables("dt_p_eo保育所情報").Rows.Add(shisetsuRow(1),
                                                                    shisetsuRow(4),
                                                                    shisetsuRow(2),
                                                                    shisetsuRow(3),
                                                                    shisetsuRow(5),
                                                                    shisetsuRow(6),
                                                                    shisetsuRow(7))
                    Else
                        ' Argument mode mapping: arguments 1, 4, 2 and 3 fill the first four
                        ' columns in that order, both KasanUmu flags are fixed at "1", and
                        ' argument 6 with its double quotes removed goes into 職員雇用状況.
                        dsinputdata.Tables("dt_p_eo保育所情報").Rows.Add(Environment.GetCommandLineArgs.GetValue(1).ToString(),
                                                             Environment.GetCommandLineArgs.GetValue(4).ToString(),
                                                             Environment.GetCommandLineArgs.GetValue(2).ToString(),
                                                             Environment.GetCommandLineArgs.GetValue(3).ToString(),
                                                             "1",
                                                             "1",
                                                             Environment.GetCommandLineArgs.GetValue(6).ToString.Replace("""", ""))
                    End If

                    ' Capacity and enrollment table with 41 columns: 36 strings, then four Int32
                    ' columns, then one more string. A single row is added from a comma list after
                    ' all the columns exist.
                    Dim table_m_shisetsu_teiin_jisseki_joho As New DataTable
                    'dt_p_eo施設定員実員情報
                    table_m_shisetsu_teiin_jisseki_joho = dsinputdata.Tables.Add("Dt_p_eo施設定員実員情報")

                    '定員情報
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_４・５歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_３歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_１・２歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_０歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_小計_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号_小計_定員", GetType(String))
                    '実員情報
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_４・５歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_３歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_１・２歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_０歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号_小計_実員", GetType(String))
                    '１号定員
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_４・５歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_３歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_満３歳児_定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_小計_定員", GetType(String))

                    '１号実員
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_４・５歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_３歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_満３歳児_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("１号_小計_実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("3歳児配置改善加算コード", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("満3歳児受入コード", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("主任保育士専任化加算コード", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("市主任保育士専任化加算コード", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("生後5カ月未満児受入数", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("産明保育優先職員数", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("チーム保育推進加算コード", GetType(String))
                    '２号・３号_１・２歳児_年度限定型実員～本園・分園看護師読替え
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_１・２歳児_年度限定型実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号_小計_年度限定型実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("年度限定型１・２歳児の配置基準", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_３歳児_年度限定型実員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("本園・分園一括調理有無", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("本園・分園看護師読替え", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("本園・分園主任保育士専任", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("本園・分園他園定員", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("4歳児配置改善加算コード", GetType(String))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("チーム保育有無", GetType(String))
                    ' These four columns are Int32, so the text values placed in them by position
                    ' must parse as integers or Rows.Add throws.
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_１歳児利用定員", GetType(Int32))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_２歳児利用定員", GetType(Int32))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_１歳児実員", GetType(Int32))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("２号・３号_２歳児実員", GetType(Int32))
                    table_m_shisetsu_teiin_jisseki_joho.Columns.Add("1歳児配置改善加算コード", GetType(String))
                    If Environment.GetCommandLineArgs.GetValue(4).ToString() = "2" Then
                        ' Field 8 is split on commas and the resulting String() is passed as the
                        ' ParamArray of Rows.Add. Example: a list "10,5,3" fills the first three
                        ' columns and leaves the other 38 as DBNull; a list of more than 41 values
                        ' throws ArgumentException.
                        table_m_shisetsu_teiin_jisseki_joho.Rows.Add(shisetsuRow(8).ToString.Split(","c))
                    Else
                        ' Argument mode splits the raw argument 6, without the quote removal
                        ' applied when the same argument was stored in 職員雇用状況 above.
                        table_m_shisetsu_teiin_jisseki_joho.Rows.Add(Environment.GetCommandLineArgs.GetValue(6).ToString.Split(","c))
                    End If

                    '月齢設定
                    ' eo保育所情報（dt_p_eo保育所情報）を参照し保育所変数種別４が"2"の場合
                    If dsinputdata.Tables("dt_p_eo保育所情報").Rows(0)(1).ToString() = "2" Then

                        ' Column 0 is 保育所種別: "14" passes 2 to Ningetsu_Set and every other value
                        ' passes 0, both together with the yyyyMM base month.
                        If (dsinputdata.Tables("dt_p_eo保育所情報").Rows(0)(0).ToString() = "14") Then
                            Call Ningetsu_Set(Strings.Left(strKijunYM, 4) & Strings.Right(strKijunYM, 2), 2, dsinputdata)
                        Else
                            Call Ningetsu_Set(Strings.Left(strKijunYM, 4) & Strings.Right(strKijunYM, 2), 0, dsinputdata)
                        End If
                    End If

                    '教職員情報
                    Dim dt_p_eo_kyoshokuin_kijun As New DataTable
                    'dt_p_eo教職員基準人数
                    dt_p_eo_kyoshokuin_kijun = dsinputdata.Tables.Add("Dt_p_eo教職員基準人数")

                    ' Three string columns; this method adds no rows, so the table reaches the
                    ' export empty.
                    dt_p_eo_kyoshokuin_kijun.Columns.Add("教職員", GetType(String))
                    dt_p_eo_kyoshokuin_kijun.Columns.Add("基準人数", GetType(String))
                    dt_p_eo_kyoshokuin_kijun.Columns.Add("賞与支給対象", GetType(String))

                    '基準配置人数
                    Dim dt_hushyou As New DataTable
                    ' Staffing table with Double count columns; like the table above, it is handed
                    ' to the export with no rows.
                    dt_hushyou = dsinputdata.Tables.Add("Dt_p_list基準配置人数")

                    dt_hushyou.Columns.Add("職員種類", GetType(String))
                    dt_hushyou.Columns.Add("定員人数", GetType(Double))
                    dt_hushyou.Columns.Add("実員人数", GetType(Double))
                    dt_hushyou.Columns.Add("基準人数", GetType(Double))
                    dt_hushyou.Columns.Add("配置数＿給与分", GetType(Double))
                    dt_hushyou.Columns.Add("配置数＿賞与分", GetType(Double))

                    ' Holds a single value, the trimmed 経過措置終了年月 column added on the next line.
                    Dim arrayList As New List(Of String)

                    ' Item(2) is 経過措置終了年月, which came from argument 2 or file field 2.
                    arrayList.Add(dsinputdata.Tables("dt_p_eo保育所情報").Rows(0).Item(2).ToString.Trim())

                    'Excel出力
                    Dim Frm As New Frm_Print_KoyouJyoukyou()

                    ' A new print form per facility; the export receives the one-item list and
                    ' this facility's DataSet.
                    Call Frm.Call_ExcelOutput_KoyouJyoukyou(arrayList, dsinputdata)
                Next

            Catch ex As Exception
                ' After the message, control still reaches Me.Close() and the cursor reset below.
                System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '画面を閉じる
            Me.Close()

            'カーソルを元に戻す
            Cursor = Cursors.Default

            ' Ends the handler so the interactive setup below does not run for a batch launch;
            ' closing has already been requested.
            Exit Sub
        End If
        '現在のカレントディレクトリを上位に変更する
        IO.Directory.SetCurrentDirectory("..\請求ソフト\")

        'INIファイルからDB接続情報を取得
        subSetFileRead()
        '通常起動時、一度設定ファイル読み込み処理を実行
        If configSumi = False Then
            ' Once-only guard shared with the batch path.
            Call subConfigFileRead()
            configSumi = True
        End If

        'フォーム左上位置を設定
        intLocationX = Me.Location.X
        ' Saves the window's top-left corner in shared variables; btnLogIn_Click saves it again
        ' just before opening the menu.
        intLocationY = Me.Location.Y

        ' These header controls come from Frm_Base_Main and are hidden because no user is signed
        ' in yet.
        lblBaseUserNm.Visible = False
        btnBaseLogOut.Visible = False
        btnBaseMenu.Visible = False
    End Sub

    ''' <summary>
    ''' Validates the inputs, looks the user up by ID and compares the password. On success it
    ''' records the user in shared variables, opens the menu, closes this form, writes a login log,
    ''' and offers the fee-update dialog when any records need it.
    ''' </summary>
    Private Sub btnLogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogIn.Click
        ' Built before validation but shown only after a successful sign-in.
        Dim frm As Frm_Menu = New Frm_Menu()
        Dim loginUserName As String = ""
        Dim loginUserID As String = ""
        ' A nonzero result means Check_Items has already shown a message and focused the empty
        ' box, so nothing else happens.
        If Me.Check_Items() = 0 Then
            ' A fresh connection per attempt, separate from the shared ncnShisetsuConn; the
            ' Finally below closes it on every path.
            Dim dcnConn As New NpgsqlConnection(DBCONNECTION)  'データベース接続
            Dim sql As New System.Text.StringBuilder  'SQL文格納用

            Dim logincmd As New NpgsqlCommand   'NpgsqlCommand オブジェクト
            Dim ReadData As NpgsqlDataReader = Nothing   'データリーダー
            Dim ReadDataAdapter As New NpgsqlDataAdapter

            'ログイン処理
            Try

                ' Only USER_ID is sent to the server; the password is compared in code after the
                ' row has been read.
                sql.Append("SELECT USER_ID,USER_PASSWORD,USER_NAME FROM M_USER " &
                             "WHERE USER_ID= @USER_ID")

                Dim strLogInId As String = txtLoginID.Text
                Dim logincom As New NpgsqlCommand(sql.ToString, dcnConn)
                ' The parameter name includes the "@" prefix, matching the placeholder in the
                ' text.
                Dim idparam As New NpgsqlParameter("@USER_ID", strLogInId)
                logincom.Parameters.Add(idparam)


                dcnConn.Open()
                ReadData = logincom.ExecuteReader(CommandBehavior.Default)


                'データが無ければ終了
                If ReadData.HasRows() = False Then
                    MsgBox("ユーザ名もしくはパスワードが間違っています。" & vbCrLf &
                        "確認の上もう一度入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If

                ' Only the first returned row is read; any further rows with the same USER_ID are
                ' ignored.
                ReadData.Read()

                ' Plain string equality between the stored column and the textbox contents.
                If ReadData("USER_PASSWORD").ToString = txtPassword.Text Then
                    loginUserName = ReadData("USER_NAME").ToString
                    loginUserID = ReadData("USER_ID").ToString
                    ' The stored password is kept in the shared strUser_Pw, while the name and ID
                    ' stay in locals until the connection is closed.
                    strUser_Pw = ReadData("USER_PASSWORD").ToString
                Else
                    MsgBox("ユーザ名もしくはパスワードが間違っています。" & vbCrLf &
                            "確認の上もう一度入力してください。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub

                End If


            Catch ex As Npgsql.PostgresException
                ' PostgresException is caught first so that its SqlState can be checked.
                ' strUser_Id in the log still holds whatever it had before this attempt, because
                ' it is assigned only after a successful sign-in.
                System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' システムログ
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                ' DB復元・アップグレードに失敗した時にsqlstateコード42P01でテーブルが見つからないエラーが発生する。その場合に情報メッセージを表示する
                If ex.SqlState = "42P01" Then
                    Dim infoMessage As String = "DB復元、または、請求ソフトのアップデートまたはインストールに失敗している可能性があります。" & vbCrLf &
                    "＜DB復元後にこのメッセージが表示された場合＞" & vbCrLf &
                    "　DB復元を再実行してください。" & vbCrLf &
                    "＜アップデート後にこのメッセージが表示された場合＞" & vbCrLf &
                    "　ログイン画面右上の「Tool」→「VerSys.ini編集ツール」を実行してください。" & vbCrLf &
                    "　※再度、アップデートが行われます。" & vbCrLf &
                    "＜インストール後にこのメッセージが表示された場合＞" & vbCrLf &
                    "　セキュリティソフトの動作により、請求ソフトが正しくインストールされなかった可能性があります。"
                    System.Windows.Forms.MessageBox.Show(infoMessage, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' システムログ
                    LogClass.OutDebugLog(strUser_Id & " " & infoMessage, "")
                End If
                ' Every error path leaves the handler here, after Finally has run, without opening
                ' the menu.
                Exit Sub
            Catch ex As Exception
                ' Other failures, such as the server refusing the connection at Open, land here.
                System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' システムログ
                LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
                Exit Sub
            Finally
                ' The reader is closed before the connection; ReadData is still Nothing if Open or
                ' ExecuteReader threw.
                logincmd.Dispose()
                If Not ReadData Is Nothing Then
                    ReadData.Close()
                End If
                dcnConn.Close()
            End Try

            'フォームのカウントアップ
            intFormCnt = intFormCnt + 1
            ' Pushes the menu onto the shared form-name list at the new intFormCnt index; the tool
            ' handlers below use the same increment-then-store pattern.
            aryFormNm(intFormCnt) = "メニュー"

            'フォーム左上位置を設定
            intLocationX = Me.Location.X
            ' The position is recorded again at sign-in, after the user may have moved the window.
            intLocationY = Me.Location.Y

            'ログインユーザ名を設定
            strUser_Name = loginUserName
            ' The user name and ID reach the shared variables only now, after the connection above
            ' has been closed.
            strUser_Id = loginUserID

            ' The menu is shown modelessly first, then this form is closed; the handler keeps
            ' running after Close, so the logging and fee check below still execute.
            frm.Show()

            Me.Close()

            'ログインに成功したらシステムログを出力する。
            'ログが出力されるということは、テーブルへの書込み可能な状態にあるといえる
            LogClass.DebugLogType = DebugLogClassType.LoginLog
            ' Uses the user ID just stored, so the entry carries the signed-in user.
            LogClass.OutDebugLog(strUser_Id & " 【ログイン】", "")

            '===================================================================
            '利用者負担額更新
            '===================================================================

            '変数宣言部
            Dim dtKijunDate As DateTime = "2019/10/01"

            ' Filled by getRiyoshaHutangakuKoushinTaishousha with the records to update as of
            ' dtKijunDate; the count it returns decides whether the dialog opens.
            Dim ds_hutangaku As DataSet

            '変数初期化部
            ds_hutangaku = New DataSet

            ' The wait cursor covers the lookup and any dialog; both branches below restore it.
            Cursor = Cursors.WaitCursor

            '処理部
            If マスタ児童情報.getRiyoshaHutangakuKoushinTaishousha(dtKijunDate, ds_hutangaku) > 0 Then

                ' Errors inside the dialog are caught here so that sign-in still completes; the
                ' message and error log are the only result.
                Try
                    '画面展開部
                    Dim frm_hutangaku As New Frm_Dialog_Hutangaku
                    ' The dialog is pushed onto the form-name list like the other screens, and
                    ' strDialogTitle is set before it opens.
                    intFormCnt = intFormCnt + 1
                    aryFormNm(intFormCnt) = "利用者負担額更新"
                    strDialogTitle = "利用者負担額更新"
                    ' Passes the same base date and DataSet that produced the count, so the dialog
                    ' works on the records just found.
                    frm_hutangaku.setParam(dtKijunDate, ds_hutangaku)
                    frm_hutangaku.ShowDialog()

                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' システムログ
                    LogClass.OutDebugLog(strUser_Id & " " & "【利用者負担額更新 error】", "")
                End Try

                ' The cursor reset and the "0" log run after the Try, whether the dialog closed
                ' normally or threw.
                Cursor = Cursors.Default
                LogClass.OutDebugLog(strUser_Id & " " & "【利用者負担額更新 0】", "")

            Else
                ' A count of zero or below ends here with the "-" log and no dialog.
                Cursor = Cursors.Default
                LogClass.OutDebugLog(strUser_Id & " " & "【利用者負担額更新 -】", "")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 when both boxes hold text; otherwise it shows a message, focuses the box to fix
    ''' and returns 1. Example: with both empty it shows the combined message and focuses the ID
    ''' box; with only the password empty it focuses the password box.
    ''' </summary>
    Private Function Check_Items() As Integer

        ' The both-empty case is tested first so that it gets its own message instead of the
        ' ID-only one.
        If txtLoginID.Text = "" And txtPassword.Text = "" Then
            MsgBox("ユーザIDとパスワードを入力してください。", MsgBoxStyle.Exclamation, "エラー")
            txtLoginID.Focus()
            Return 1
        ElseIf txtLoginID.Text = "" Then
            MsgBox("ユーザIDを入力してください。", MsgBoxStyle.Exclamation, "エラー")
            txtLoginID.Focus()
            Return 1
        ElseIf txtPassword.Text = "" Then
            MsgBox("パスワードを入力してください。", MsgBoxStyle.Exclamation, "エラー")
            txtPassword.Focus()
            Return 1
        End If
        Return 0

    End Function

    'DB接続先読込み用
    Private Sub subSetFileRead()

        'バージョン情報の取得
        strSeikyuVer = fncReadIniFile("Version", "SoftVersion", strIniPath)
        ' Both versions come from the same INI file at strIniPath; an empty result for either is
        ' reported at the end of this method but does not stop it.
        strMasterVer = fncReadIniFile("Version", "MasterVersion", strIniPath)

        ' Existence is checked by the relative name Port.ini in the current directory, while the
        ' value itself is read through strPortIniPath.
        If IO.File.Exists("Port.ini") = True Then

            'ポート番号の取得
            PortNo = fncReadIniFile("Database", "Port", strPortIniPath)
            ' An empty port leaves DBCONNECTION as it already was, so the earlier value stays in
            ' use.
            If (PortNo <> "") Then
                ' Local server on the configured port; CommandTimeOut=0 lets commands run without
                ' a time limit, and pooling is capped at 100 connections.
                DBCONNECTION = "Server=localhost;Port=" & PortNo & ";User Id=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;Database=SEIKYU_DB;CommandTimeOut=0;MaxPoolSize=100;"
            End If
        End If

        ' intKidouFlg makes the shared ncnShisetsuConn get built from DBCONNECTION once; later
        ' calls reuse that object, so a port changed afterwards does not affect it.
        If intKidouFlg = 0 Then
            '起動初回のみDB接続を実行
            ncnShisetsuConn = New NpgsqlConnection(DBCONNECTION)
            intKidouFlg = 1
        End If

        Try

            ' Opens only when the state is Closed, so calling this method again while the
            ' connection is open leaves it as it is.
            If (ncnShisetsuConn.State = ConnectionState.Closed) Then
                ncnShisetsuConn.Open()
            End If

        Catch ex As Exception
            ' A connection failure is shown as a warning and logged, then the form is closed.
            System.Windows.Forms.MessageBox.Show(ex.Message & vbCrLf &
                                   "接続先情報が間違っています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Exit Sub leaves only this method; the caller carries on with its own steps after
            ' Close has been requested.
            Me.Close()
            Exit Sub

        End Try
        ' Or evaluates both sides; either version missing shows the notice, and the method then
        ' ends normally.
        If (strSeikyuVer = "") Or (strMasterVer = "") Then
            MessageBox.Show("バージョン情報が正しく取得できませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Lets through ASCII digits, letters, underscore and backspace (Chr(8)); any other key is
    ''' marked handled and not inserted. Example: "-" or a full-width digit is dropped.
    ''' </summary>
    Private Sub txtUserID_KeyPressed(sender As Object, e As KeyPressEventArgs) Handles txtLoginID.KeyPress
        ' Digits skip the inner test entirely; every other character must match one of the allowed
        ' groups.
        If e.KeyChar < "0"c OrElse "9"c < e.KeyChar Then
            If e.KeyChar <> Chr(8) AndAlso (e.KeyChar < "a"c OrElse "z"c < e.KeyChar) AndAlso (e.KeyChar < "A"c OrElse "Z"c < e.KeyChar) AndAlso e.KeyChar <> "_"c Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Handles KeyPress of both boxes, so the ID box has two handlers; setting Handled in either
    ''' one keeps the character out.
    ''' </summary>
    Private Sub txtBox_SingleQuatation(sender As Object, e As KeyPressEventArgs) Handles txtLoginID.KeyPress, txtPassword.KeyPress
        ' Blocks both the ASCII apostrophe and the typographic right single quotation mark U+2019.
        If CStr(e.KeyChar) = "'" Or CStr(e.KeyChar) = "’" Then
            ' SQLの変数に用いられるシングルクォートは使用不可
            e.Handled = True
            Exit Sub
        End If
    End Sub


    'INIファイル編集ツール
    Private Sub mstItem1_Click(sender As Object, e As EventArgs) Handles mstItem1.Click
        ' Answering No leaves before the dialog is created or the shared form counters change.
        If MessageBox.Show("VerSys.ini編集ツールを起動します。" & vbCrLf & "よろしいですか。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'フォームのカウントアップ
        Dim frmSub As Frm_Dialog_Update = New Frm_Dialog_Update
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "【注意事項】"
        strDialogTitle = "VerSys.ini編集ツール"

        ' The text tells the user that pressing the run button resets the software version to its
        ' initial state.
        frmSub.lblMsg1.Text = "請求ソフトのアップデートに失敗した際に使用してください。" & vbCrLf & "実行ボタンを押下すると請求ソフトのバージョンを初期状態に戻します。"
        frmSub.ShowDialog()
    End Sub

    'DB更新処理ツール
    Private Sub DB更新処理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DB更新処理ToolStripMenuItem.Click
        ' Confirmation for the DB update tool; No exits before any shared counter changes.
        If MessageBox.Show("DB更新処理ツールを起動します。" & vbCrLf & "よろしいですか。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'フォームのカウントアップ
        Dim frmSub As Frm_Dialog_Update = New Frm_Dialog_Update
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "【注意事項】"
        strDialogTitle = "DB更新処理ツール"

        ' Only the explanation differs from the other tools: this one describes changing 負担区分(国)
        ' in the child master to 減免区分.
        frmSub.lblMsg1.Text = "児童情報マスタの負担区分(国)を減免区分に変更します。" & vbCrLf & "実行ボタンを押下するとDBの更新処理を行います。"
        frmSub.ShowDialog()
    End Sub

    '設定ファイル読込み
    Private Sub subConfigFileRead()
        '自動バックアップの取得
        Dim strAutoBackUpTmp1 As String = ConfigurationManager.AppSettings("AutoBackUp")
        'バックアップ世代数の取得
        Dim strRotateAutoBackUpTmp2 As String = ConfigurationManager.AppSettings("RotateAutoBackUp")

        ' The values above are read through ConfigurationManager.AppSettings, while oConfig is a
        ' separate handle to the executable's .config, used only to add missing keys and save.
        Dim oConfig As Configuration
        oConfig = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)

        ' 自動バックアップの取得
        If IsNothing(strAutoBackUpTmp1) Then
            'キーが存在しない場合
            oConfig.AppSettings.Settings.Add("AutoBackUp", "1")
            ' Missing key: it is added to the file with "1", and the shared value is set to "1".
            strAutoBackUp = "1"
        Else
            '取得した値が仕様外の値（0,1以外）の場合、仕様の自動バックアップ初期値（1）とする
            strAutoBackUp = strAutoBackUpTmp1
            ' An existing key with a value other than "0" or "1" is replaced by "1" in memory
            ' only; nothing is written back for existing keys, so the file keeps its value.
            ' Example: "2" runs as "1" for this session.
            If strAutoBackUp <> "0" AndAlso strAutoBackUp <> "1" Then
                strAutoBackUp = "1"
            End If
        End If
        If IsNothing(strRotateAutoBackUpTmp2) Then
            'キーが存在しない場合
            oConfig.AppSettings.Settings.Add("RotateAutoBackUp", "10")
            ' Missing key: it is added with "10", and the shared value is set to "10".
            strRotateAutoBackUp = "10"
        Else
            strRotateAutoBackUp = strRotateAutoBackUpTmp2
            '取得した値が数値以外の場合、仕様のバックアップ世代数初期値（10）とする
            If Not IsNumeric(strRotateAutoBackUp) Then
                strRotateAutoBackUp = "10"
            End If
        End If

        '処遇加算対応
        strShinKyuuTanka = "1" '新単価
        ' Both flags are reset to "1" each time this method runs, whatever state the toggle tools
        ' described before.
        IsBukkakotoAri = "1" '物価高騰有

        ' Save with no arguments uses ConfigurationSaveMode.Modified, so the file is rewritten
        ' only when a key was added above.
        Try
            'config更新
            oConfig.Save()
        Catch ex As Exception
            'エラーメッセージ
            MessageBox.Show(ex.Message)
            ' On a save error the shared values set above are already in place, so the program
            ' continues with them.
            Exit Sub
        End Try
    End Sub

    '新旧単価切り替え
    Private Sub 新旧単価切り替えツールToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 新旧単価切り替えツールToolStripMenuItem.Click
        ' Confirmation; No leaves before any shared state changes.
        If MessageBox.Show("新・旧単価切り替えツールを起動します。" & vbCrLf & "よろしいですか。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'フォームのカウントアップ
        Dim frmSub As Frm_Dialog_Update = New Frm_Dialog_Update
        ' Same form-name push and title setting as the other tool dialogs.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "【注意事項】"
        strDialogTitle = "新・旧単価切り替えツール"
        ' The label shows the state before and after the toggle from strShinKyuuTanka: "1" reads
        ' as 最新単価 now and 旧単価 after; any other value reads the other way round.
        frmSub.lblMsg1.Text = "請求情報作成時に使用する単価情報を切り替えます。" & vbCrLf _
             & "※通常利用時は実行しないでください。" & vbCrLf & vbCrLf _
             & "現在の区分　　　：" & If(strShinKyuuTanka = "1", "最新単価", "旧単価") & vbCrLf _
             & "切り替え後の区分：" & If(strShinKyuuTanka = "1", "旧単価", "最新単価")
        frmSub.ShowDialog()
    End Sub

    '物価高騰切り替え
    Private Sub 物価高騰切り替えツールToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 物価高騰切り替えツールToolStripMenuItem.Click
        ' Confirmation for the data-recovery tool; No leaves before any shared state changes.
        If MessageBox.Show("物価高騰切り替えツール（データ復旧専用）を起動します。" & vbCrLf & "よろしいですか。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'フォームのカウントアップ
        Dim frmSub As Frm_Dialog_Update = New Frm_Dialog_Update
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "【注意事項】"
        strDialogTitle = "物価高騰切り替えツール（データ復旧専用）"

        ' Same before/after pattern keyed on IsBukkakotoAri: "1" shows 加算あり now and 加算なし after;
        ' any other value shows the reverse.
        frmSub.lblMsg1.Text = "請求情報作成時の物価高騰の有無を切り替えます。" & vbCrLf _
             & "※通常利用時は実行しないでください。" & vbCrLf & vbCrLf _
             & "現在の区分　　　：" & If(IsBukkakotoAri = "1", "加算あり", "加算なし") & vbCrLf _
             & "切り替え後の区分：" & If(IsBukkakotoAri = "1", "加算なし", "加算あり")
        frmSub.ShowDialog()
    End Sub

    ''' <summary>
    ''' 引数のバージョン情報が、DBに収録されているバージョン情報より新しいかを判定する
    ''' </summary>
    ''' <param name="p_masterVer">[in] マスタバージョン</param>
    ''' <param name="p_softVer">[in] ソフトバージョン</param>
    ''' <returns>[Boolean]</returns>
    Private Function IsOldVersionDb(p_masterVer As String, p_softVer As String) As Boolean
        ' Local copies of the arguments are passed to CompareVersion together with the versions
        ' read from the database.
        Dim copiedMasterVer As String = p_masterVer
        Dim copiedSoftVer As String = p_softVer
        Dim dbMasterVer As String = ""
        Dim dbSoftVer As String = ""

        Dim drDbVersion As DataRow
        ' GetDbVersion may return Nothing; in that case both database versions stay empty strings
        ' and are compared as such.
        drDbVersion = GetDbVersion()
        If drDbVersion IsNot Nothing Then

            ' VERSION pairs with the master version and S_VERSION with the software version.
            dbMasterVer = drDbVersion("VERSION").ToString()
            dbSoftVer = drDbVersion("S_VERSION").ToString()

        End If

        '引数のバージョン情報と、現在DBに収録されているバージョン情報を比較する
        Dim intRet As Integer = CompareVersion(copiedMasterVer, copiedSoftVer, dbMasterVer, dbSoftVer)

        ' True only when CompareVersion returns a positive value; zero or a negative value gives
        ' False.
        IsOldVersionDb = If(0 < intRet, True, False)

    End Function

    'インデックス確認ツール
    Private Sub インデックス確認ツールToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles インデックス確認ツールToolStripMenuItem.Click
        ' Search form opened in mode "2" with its filter fields blank; it receives the SQL text
        ' built below instead of building its own.
        Dim frm As New Frm_View_Shisetsu With {
            .txtShisetsuCd = "",
            .txtShisetsuJusho = "",
            .txtShisetsuNm = "",
            .cmbSHISETSU_SBT = "",
            .mode = "2" '施設検索
            }
        'フォームのカウントアップ
        intFormCnt += 1
        ' Pushed onto the shared form-name list like the other screens.
        aryFormNm(intFormCnt) = "インデックス確認"

        'フォーム左上位置を設定
        intLocationX = Me.Location.X
        intLocationY = Me.Location.Y

        ' shtMasterFlg is cleared before the form opens.
        shtMasterFlg = 0

        Dim sql As New System.Text.StringBuilder

        ' row_number() over() with an empty window numbers rows in whatever order the join
        ' produces, and that number is the first ORDER BY key.
        sql.Append("SELECT row_number() over() as ""No"" ")
        ' Shortens the index name: remove "_idx", a leading "m_", and "t_seikyum_", then keep
        ' three characters. Example: m_shisetsujoho_idx becomes m_shisetsujoho, then shisetsujoho,
        ' then shi; t_seikyum_ss_code_idx becomes t_seikyum_ss_code, then ss_code, then ss_.
        sql.Append(", left(replace(regexp_replace(replace(a.indexname,'_idx',''),'^m_',''),'t_seikyum_',''),3) ")
        ' Usage counters from pg_stat_user_indexes: number of index scans, tuples read from the
        ' index, and tuples fetched through it.
        sql.Append(", b.idx_scan, b.idx_tup_read, b.idx_tup_fetch ")
        sql.Append("FROM pg_indexes a ")
        sql.Append("join ")
        sql.Append("(select * from pg_stat_user_indexes) b ")
        ' Matches each pg_indexes entry to its statistics row by index name.
        sql.Append("on a.indexname = b.indexrelname ")
        sql.Append("where a.schemaname = 'public' ")
        ' Indexes whose names contain "pkey", the default naming of primary-key indexes in
        ' PostgreSQL, are left out.
        sql.Append("and a.indexname not like '%pkey%' ")
        sql.Append("order by 1,2 ")


        ' The form receives the StringBuilder itself.
        frm.FsbdSql = sql
        ' Modal, owned by this form.
        frm.ShowDialog(Me)

    End Sub

    Private Sub 降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 降所一覧Excelマクロなしボタン表示ツールToolStripMenuItem.Click
        ' Confirmation; No leaves before any shared state changes.
        If MessageBox.Show("降所一覧Excelマクロなしボタン表示ツールを起動します。" & vbCrLf & "よろしいですか。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'フォームのカウントアップ
        Dim frmSub As Frm_Dialog_Update = New Frm_Dialog_Update
        ' Same form-name push and title setting as the other tool dialogs.
        intFormCnt = intFormCnt + 1
        aryFormNm(intFormCnt) = "【注意事項】"
        strDialogTitle = "降所一覧Excelマクロなしボタン表示ツール"

        ' The label shows the state before and after the toggle from flgKoshoMacronashi: False
        ' shows 非表示 now and 表示 after; True shows the reverse.
        frmSub.lblMsg1.Text = "降所一覧Excelマクロなしボタンを表示します。" & vbCrLf _
             & "※通常利用時は実行しないでください。" & vbCrLf & vbCrLf _
             & "現在　　　：" & If(flgKoshoMacronashi = False, "非表示", "表示") & vbCrLf _
             & "切り替え後：" & If(flgKoshoMacronashi = False, "表示", "非表示")
        frmSub.ShowDialog()
    End Sub

    ''' <summary>
    ''' Splits a facility's master rows at the month of taishouDate and stores the city 処遇Ⅲ values
    ''' on the detail row. Each m_shisetsujoho row that started before that month and runs into it
    ''' is copied to start at the month and the original is ended one month earlier, with the
    ''' matching m_shisetsujoho_dj row handled the same way. Rows already starting at or after the
    ''' month only get audit fields and the 処遇Ⅲ values updated. Returns False on any failed
    ''' statement or exception.
    ''' </summary>
    Public Function updateNendoKoushinShisetsu(ByVal shisetsuNo As String, ByVal taishouDate As DateTime, ByVal shiShogu3Umu As String, ByVal taishoShokuinSu As Integer) As Boolean

        Dim dsTaishousaki As New DataSet
        Dim kijunStr As String
        Dim kijunStrNext As String
        ' yyyyMM of taishouDate with the month zero-padded: month 4 gives "04".
        kijunStr = taishouDate.Year.ToString() + taishouDate.Month.ToString("00")
        Dim selectSql As String
        ' Selects the facility's rows whose end, with null counting as the COALESCE literal, is at
        ' or after kijunStr, ordered by start.
        selectSql = updateNendoKoushin_selectSQL()

        Try
            'コマンド作成
            Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter
            ' ncnConn_Koushin is the shared update connection and must already exist; Fill opens
            ' it if it is closed and returns it to its previous state.
            da.SelectCommand = New NpgsqlCommand(selectSql, ncnConn_Koushin)
            ' Npgsql binds these names to the :shisetsuNo and :kijunStr placeholders.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr", DbType.String)).Value = CStr(kijunStr)

            'デバッグ用　SQL生成
            Dim sqlText As String = da.SelectCommand.CommandText
            Try
                For Each sp As NpgsqlParameter In da.SelectCommand.Parameters
                    If sp.Value IsNot Nothing Then
                        sqlText = sqlText.Replace(sp.ParameterName, sp.Value.ToString)
                    Else
                        sqlText = sqlText.Replace(sp.ParameterName, "null")
                        sp.Value = DBNull.Value
                    End If
                Next
            Catch ex3 As Exception

            End Try

            ' The result goes to table "taishouData" in a new DataSet, so Tables(0) below is that
            ' table.
            da.Fill(dsTaishousaki, "taishouData")

            '更新・登録SQL
            Dim updateSql As String
            Dim insertSql As String

            ' No rows means nothing to change; the method still logs and returns True.
            If dsTaishousaki.Tables(0).Rows.Count > 0 Then

                ' Same value as kijunStr, so inserted rows start at the base month itself.
                kijunStrNext = taishouDate.Year.ToString() + taishouDate.Month.ToString("00")

                Dim Now As DateTime = DateAndTime.Now
                ' Formatting Now and converting it back drops fractions of a second, so createTime
                ' and updateTime are the same instant to the second.
                Dim nowStr As DateTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim nowStrNext As DateTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                ' The month before the base month, crossing the year when needed: base month 01 of
                ' year Y gives (Y−1)12. Original rows are ended at this value.
                Dim kijunStrPreviousMonth As String = taishouDate.AddMonths(-1).Year.ToString() & taishouDate.AddMonths(-1).Month.ToString("00")

                ' Rows are visited in start order, and each row's start decides which of the two
                ' branches it takes.
                For rowIndex As Integer = 0 To dsTaishousaki.Tables(0).Rows.Count - 1
                    ' Late-bound comparison of the column value with a string; yyyyMM strings have
                    ' a fixed width, so text order equals month order.
                    If dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start") < kijunStr Then
                        '年度がまたがって施設情報が存在している場合、その年度の最終月を更新し、新規で追加
                        If If(IsDBNull(dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_end")), "999904", dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_end")) >= kijunStr Then
                            insertSql = updateNendoKoushin_insertSQL()
                            updateSql = updateNendoKoushin_updateSQL()

                            '更新（　前年度の末月に更新　）
                            da.InsertCommand = New NpgsqlCommand(insertSql, ncnConn_Koushin)
                            da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = CStr(kijunStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = CDate(nowStr)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            ' Both the source row of the copy and the target of the update are
                            ' chosen by this row's primary key.
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("sisetsukanri_master_pk")

                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStrPreviousMonth", DbType.String)).Value = CStr(kijunStrPreviousMonth)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("sisetsukanri_master_pk")

                            'デバッグ用　SQL生成
                            Dim sqlTextUp As String = da.UpdateCommand.CommandText
                            Try
                                For Each sp As NpgsqlParameter In da.UpdateCommand.Parameters
                                    If sp.Value IsNot Nothing Then
                                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, sp.Value.ToString)
                                    Else
                                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, "null")
                                        sp.Value = DBNull.Value
                                    End If
                                Next

                                Dim sqlText1 As String = da.InsertCommand.CommandText
                                For Each sp1 As NpgsqlParameter In da.InsertCommand.Parameters
                                    If sp1.Value IsNot Nothing Then
                                        sqlText1 = sqlText1.Replace(sp1.ParameterName, sp1.Value.ToString)
                                    Else
                                        sqlText1 = sqlText1.Replace(sp1.ParameterName, "null")
                                        sp1.Value = DBNull.Value
                                    End If
                                Next
                            Catch ex3 As Exception

                            End Try
                            '更新SQL発行処理
                            If Data_Koushin(da.InsertCommand) = False Then
                                Return False
                            End If
                            If Data_Koushin(da.UpdateCommand) = False Then
                                Return False
                            End If

                            ' The second pair handles m_shisetsujoho_dj, whose rows are addressed
                            ' by facility number and start month rather than by a key from this
                            ' result set.
                            insertSql = updateNendoKoushin_insertSQL_dj()
                            updateSql = updateNendoKoushin_updateSQL_dj()

                            '更新（　前年度の末月に更新　）
                            da.InsertCommand = New NpgsqlCommand(insertSql, ncnConn_Koushin)
                            da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = CStr(kijunStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = CDate(nowStr)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            ' The new detail row gets the caller's 処遇Ⅲ flag and staff count
                            ' instead of copying the old values.
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("shishogu3Umu", DbType.String)).Value = CStr(shiShogu3Umu)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("shishogu3ShokuinSu", DbType.Decimal)).Value = CDec(taishoShokuinSu)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
                            ' Keys the detail copy and update to the original row's start; the
                            ' join in the insert still finds exactly that parent, because the new
                            ' parent row starts at the base month instead.
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start")

                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStrPreviousMonth", DbType.String)).Value = CStr(kijunStrPreviousMonth)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start")

                            'デバッグ用　SQL生成
                            Dim sqlTextUp1Next As String = da.UpdateCommand.CommandText
                            Try
                                For Each sp1 As NpgsqlParameter In da.UpdateCommand.Parameters
                                    If sp1.Value IsNot Nothing Then
                                        sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, sp1.Value.ToString)
                                    Else
                                        sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, "null")
                                        sp1.Value = DBNull.Value
                                    End If
                                Next

                                Dim sqlText2Next As String = da.InsertCommand.CommandText
                                For Each sp2 As NpgsqlParameter In da.InsertCommand.Parameters
                                    If sp2.Value IsNot Nothing Then
                                        sqlText2Next = sqlText2Next.Replace(sp2.ParameterName, sp2.Value.ToString)
                                    Else
                                        sqlText2Next = sqlText2Next.Replace(sp2.ParameterName, "null")
                                        sp2.Value = DBNull.Value
                                    End If
                                Next
                            Catch ex4 As Exception

                            End Try
                            '更新SQL発行処理
                            If Data_Koushin(da.InsertCommand) = False Then
                                Return False
                            End If
                            '更新SQL発行処理
                            If Data_Koushin(da.UpdateCommand) = False Then
                                Return False
                            End If

                        End If
                    ElseIf dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start") >= kijunStr Then
                        'すでに更新・登録済みの場合

                        '更新SQL文（　更新情報のみ更新　）
                        updateSql = updateNendoKoushin_updateSQL_nendoKoushin()
                        da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("sisetsukanri_master_pk")
                        'デバッグ用　SQL生成
                        Dim sqlTextUp As String = da.UpdateCommand.CommandText
                        Try
                            For Each sp As NpgsqlParameter In da.UpdateCommand.Parameters
                                If sp.Value IsNot Nothing Then
                                    sqlTextUp = sqlTextUp.Replace(sp.ParameterName, sp.Value.ToString)
                                Else
                                    sqlTextUp = sqlTextUp.Replace(sp.ParameterName, "null")
                                    sp.Value = DBNull.Value
                                End If
                            Next
                        Catch ex2 As Exception

                        End Try

                        '更新SQL発行処理
                        If Data_Koushin(da.UpdateCommand) = False Then
                            Return False
                        End If

                        '更新SQL文（　shi_shogu3_ksn、shi_shogu3_ninzuを更新　）
                        updateSql = updateNendoKoushin_updateSQL_nendoKoushin_dj()
                        da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)

                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shishogu3ksn", DbType.String)).Value = CStr(shiShogu3Umu)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shishogu3Ninzu", DbType.Decimal)).Value = CDec(taishoShokuinSu)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start")

                        'デバッグ用　SQL生成
                        Dim sqlTextUp1Next As String = da.UpdateCommand.CommandText
                        Try
                            For Each sp1 As NpgsqlParameter In da.UpdateCommand.Parameters
                                If sp1.Value IsNot Nothing Then
                                    sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, sp1.Value.ToString)
                                Else
                                    sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, "null")
                                    sp1.Value = DBNull.Value
                                End If
                            Next
                        Catch ex4 As Exception

                        End Try

                        '更新SQL発行処理
                        If Data_Koushin(da.UpdateCommand) = False Then
                            Return False
                        End If
                    End If

                Next


            End If

            ' One log entry per call, after all rows have been handled.
            LogClass.OutDebugLog(strUser_Id & " " & "【年度更新　施設】　", "")

            Return True

        Catch ex As Exception
            ' Any exception shows a message, is logged and returns False; statements already
            ' executed are not undone here.
            System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Facility rows still open on or after :kijunStr, with an open end counting as the COALESCE
    ''' literal.
    ''' </summary>
    Private Function updateNendoKoushin_selectSQL() As String
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine(" select ")
        sql.AppendLine("  * ")
        sql.AppendLine(" from m_shisetsujoho ")
        sql.AppendLine(" where shisetsu_no = :shisetsuNo ")
        ' String comparison on yyyyMM text.
        sql.AppendLine("   and coalesce(shisetsu_tekiyou_end, '999812') >= :kijunStr ")
        sql.AppendLine(" order by shisetsu_tekiyou_start;")

        Return sql.ToString

    End Function
    ''' <summary>
    ''' Ends one parent row, chosen by primary key, at the given month and stamps the audit columns.
    ''' </summary>
    Private Function updateNendoKoushin_updateSQL() As String
        Dim sql As New System.Text.StringBuilder


        sql.AppendLine("UPDATE m_shisetsujoho ")
        sql.AppendLine("SET ")
        sql.AppendLine("  shisetsu_tekiyou_end = :kijunStrPreviousMonth ")

        sql.AppendLine(" , update_time = :updateTime")
        sql.AppendLine(" , update_user_id = :strUser_Id ")
        sql.AppendLine(" , update_user_name = :strUser_Name ")
        sql.AppendLine(" , version = :strMasterVer ")
        sql.AppendLine(" , s_version = :strSeikyuVer ")
        sql.AppendLine("WHERE ")
        sql.AppendLine("   sisetsukanri_master_pk = :PK ")


        Return sql.ToString()


    End Function

    ''' <summary>
    ''' Same as the parent version, but for the detail table, addressed by facility number and start
    ''' month.
    ''' </summary>
    Private Function updateNendoKoushin_updateSQL_dj() As String
        Dim sql As New System.Text.StringBuilder


        sql.AppendLine("UPDATE m_shisetsujoho_dj ")
        sql.AppendLine("SET ")
        sql.AppendLine("  shisetsu_tekiyou_end = :kijunStrPreviousMonth ")

        sql.AppendLine(" , update_time = :updateTime")
        sql.AppendLine(" , update_user_id = :strUser_Id ")
        sql.AppendLine(" , update_user_name = :strUser_Name ")
        sql.AppendLine(" , version = :strMasterVer ")
        sql.AppendLine(" , s_version = :strSeikyuVer ")
        sql.AppendLine("WHERE ")
        sql.AppendLine("  shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("  shisetsu_tekiyou_start = :whereTekiyouStart ")

        Return sql.ToString()


    End Function

    ''' <summary>
    ''' INSERT … SELECT without a column list, so values are matched by position: nextval for the
    ''' new key, the facility number, the new start, the old end, then every other column in the
    ''' table's physical order. A column added to m_shisetsujoho needs a matching entry at the same
    ''' position here.
    ''' </summary>
    Private Function updateNendoKoushin_insertSQL() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("insert into m_shisetsujoho ")
        sql.AppendLine(" (SELECT ")
        sql.AppendLine("    nextval('m_shisetsujoho_sisetsukanri_master_pk_seq'), ")
        sql.AppendLine("    shisetsu_no, ")
        sql.AppendLine("    :tekiyouStart, ")
        sql.AppendLine("    shisetsu_tekiyou_end, ")
        sql.AppendLine("    shisetsu_sbt,shisetsu_type,shisetsu_name,shisetsu_kana_name,shisetsu_address1,shisetsu_address2,chiiki_kbn,bunen_kbn,shisetsu_no_hon,shisetsu_name_hon,kanrishashokumei,kanrishashoku_name,houjin_no,houjin_sbt,houjin_name,houjin_address1,houjin_address2,daihoushashokumei,daihoushashoku_name,souhusaki_address,bunen_umu,kouritsu_kbn,kaishoyoubi_1_weekday,kaishoyoubi_1_sut,kaishoyoubi_1_sun,kaishoyoubi_23_weekday,kaishoyoubi_23_sut,kaishoyoubi_23_sun,kaishotime_1_weekday_start,kaishotime_1_weekday_end,kaishotime_1_mon_start,kaishotime_1_mon_end,kaishotime_1_tue_start,kaishotime_1_tue_end,kaishotime_1_wed_start,kaishotime_1_wed_end,kaishotime_1_thu_start,kaishotime_1_thu_end,kaishotime_1_fri_start,kaishotime_1_fri_end,kaishotime_1_sut_start,kaishotime_1_sut_end,kaishotime_1_sun_start,kaishotime_1_sun_end,kiaisho_nissu_bunen_1,kiaisho_nissu_bunen_2,kiaisho_nissu_bunen_3,kaishotime_kbn,kaishotime_23_weekday_start_hon,kaishotime_23_weekday_end_hon,kaishotime_23_sut_start_hon,kaishotime_23_sut_end_hon,kaishotime_23_sun_start_hon,kaishotime_23_sun_end_hon,stdtime_23_weekday_start_hon,stdtime_23_weekday_end_hon,stdtime_23_sut_start_hon,stdtime_23_sut_end_hon,stdtime_23_sun_start_hon,stdtime_23_sun_end_hon,shorttime_23_weekday_start_hon,shorttime_23_weekday_end_hon,shorttime_23_sut_start_hon,shorttime_23_sut_end_hon,shorttime_23_sun_start_hon,shorttime_23_sun_end_hon,riyoteiinn_1_shoukei_hon,riyoteiinn_2_shoukei_hon,riyoteiinn_3_shoukei_hon,riyoteiinn_23_goukei_hon,riyoteiinn_1_shoukei_bun,riyoteiinn_2_shoukei_bun,riyoteiinn_3_shoukei_bun,riyoteiinn_23_goukei_bun,riyoteiinn_goukei,kyushoku_1,kyushoku_1_mon,kyushoku_1_tue,kyushoku_1_wed,kyushoku_1_thu,kyushoku_1_fri,kyushoku_1_sut,kyushoku_1_sun,kyushoku_1_nissu,kyushoku_2,kyushoku_2_teikyou,kyushoku_3,kyushoku_3_teikyou,renkeishisetsu,renkeijutakushisetsu,kyujitu_hoiku,kyujitu_hoiku_noberiyousuu,yakanhoiku,kasanritsu,azukari_kbn,shigaijiousuu_1,shigaijiousuu_23,heikinkinzoku_year,heikinkinzoku_month,reidanbou_chiikikbn,fukuenkyoutou_ksn,shocyou_ksn,knrisha_ksn,kateihoikuhojosha_ksn,kateihoikushien_ksn,hoikushihiritsuup_ksn,kaizen3haichi_ksn,man3taioukyouyu_ksn,team_hoikuhaichi_ksn,tsuuensougei_ksn,gaibukansa_ksn,genkashoukyaku_ksn,genka_chiiki_kbn1,chintairyou_ksn,chintairyou_chiiki_kbn1,shukankyouyusennin_ksn,kosodateshienkatsudouhi_ksn,shuninhoikushisennin_ksn,ryouikushien_ksn,ukeire_shisetsu_kbn,jimsyokuin_ksn,gakkoukankeishahyouka_ksn,josetsuhi_ksn,koubaijokyohi_ksn,nyuushojidousyoguu_ksn,koureisha_soukoyou_time,shisetsukinoukyouka_ksn,shisetsukinoukyouka_jippi,shougakusetsuzoku_ksn,eiyoukanri_ksn,daisannhyoukajusin_ksn,jusin_nendo,shisetsucho_keika_ksn,nenreihaichikijun_under_chosei,nenreihaichikijun_under_ninzuu,shukankyouyutorikumi_chosei,haichikijunjou_shikaku_chosei,shokuinshikaku_nashi_ninzuu,koujouteki_teiinchouka_1_chosei,koujouteki_teiinchouka_23_chosei,careerup_mijissi_chosei,kijuntekigou_teiin_choka_chosei,kasanritsu_chingin,kasanritsu_career,kasanritsu_shi,  ")

        ' Audit block: create time, update time, user ID and name twice (as creator and updater),
        ' then master and software versions.
        sql.AppendLine("    :createTime, ")
        sql.AppendLine("    :updateTime, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strMasterVer, ")
        sql.AppendLine("    :strSeikyuVer, ")
        sql.AppendLine("    yobi_01, ")
        sql.AppendLine("    yobi_02, ")
        sql.AppendLine("    yobi_03, ")
        sql.AppendLine("    yobi_04, ")
        sql.AppendLine("    yobi_05, ")
        sql.AppendLine("    riyoteiinn_2_3_hon, ")
        sql.AppendLine("    riyoteiinn_2_4_hon, ")
        sql.AppendLine("    riyoteiinn_2_5_hon, ")
        sql.AppendLine("    riyoteiinn_3_0_hon, ")
        sql.AppendLine("    riyoteiinn_3_1_hon, ")
        sql.AppendLine("    riyoteiinn_3_2_hon, ")
        sql.AppendLine("    riyoteiinn_2_3_bun, ")
        sql.AppendLine("    riyoteiinn_2_4_bun, ")
        sql.AppendLine("    riyoteiinn_2_5_bun, ")
        sql.AppendLine("    riyoteiinn_3_0_bun, ")
        sql.AppendLine("    riyoteiinn_3_1_bun, ")
        sql.AppendLine("    riyoteiinn_3_2_bun, ")
        sql.AppendLine("    itiji_hoiku, ")
        sql.AppendLine("    tiikikosodate_shien_center, ")
        sql.AppendLine("    byougoji_hoiku, ")
        sql.AppendLine("    yuukyu_sankyuu_byoukyuu_seido, ")
        sql.AppendLine("    itiji_azukari, ")
        sql.AppendLine("    SHIDOJUJITSU_KSN,JIMUFUTANTAIO_KSN,TEAM_HOIKUSUISHIN_KSN, ")
        sql.AppendLine("    RIYOTEIINN_1_3_HON ,RIYOTEIINN_1_4_HON ,RIYOTEIINN_1_5_HON, ")
        sql.AppendLine("    GAKKYUHENSEI_CHOUSEI_KSN, ")
        sql.AppendLine("    SHOGU2_KSN,SHOGU2_KSN_NINZU_A,SHOGU2_KSN_NINZU_B, ")
        sql.AppendLine("    ikkatsuchori,kangoshi_yomikae,shuninhoikushi_sennin, ")
        sql.AppendLine("    KOSHI_HAICHI_KSN,kyushoku_1_teikyou,shisetsu_hyoka_kbn,eiyoshihaichi_kbn,shisetsucho_chosei,kanrisha_chosei, ")
        sql.AppendLine("    SHOGU3_KSN,SHOGU3_NINZU_1_45,SHOGU3_NINZU_1_3,SHOGU3_NINZU_1_2,SHOGU3_NINZU_2_45,SHOGU3_NINZU_2_3,SHOGU3_NINZU_3_12,SHOGU3_NINZU_3_0 ")
        sql.AppendLine("    ,HOJOZUMI_CHOSEI,HOJOZUMI_NINZU_1_45, HOJOZUMI_NINZU_1_3 , HOJOZUMI_NINZU_1_2 , HOJOZUMI_NINZU_2_45, HOJOZUMI_NINZU_2_3 , HOJOZUMI_NINZU_3_12, HOJOZUMI_NINZU_3_0 , HOJOZUMI_TSUKISU ")
        sql.AppendLine("    ,SHOGU3_NINZU,TEAM_HOIKUSUISHIN_UMU,TEAM_HOIKUSUISHIN_KAHAI,TEAM_HOIKUSUISHIN_HAICHI ")
        sql.AppendLine("    ,shugyokisoku_tsuki ")
        sql.AppendLine("    ,kaizen4haichi_ksn ")
        sql.AppendLine("    ,shougakusetsuzoku_kbn ")
        sql.AppendLine("    ,NYUJISHIEN ")
        sql.AppendLine("    ,kaizen1haichi_ksn ")
        sql.AppendLine("    ,kasanritsu_a ")
        sql.AppendLine("    ,kasanritsu_b ")
        sql.AppendLine("    ,kasanritsu_c ")

        ' The source is the single row with the given primary key, so at most one row is inserted.
        sql.AppendLine(" FROM ")
        sql.AppendLine("   m_shisetsujoho s ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   s.sisetsukanri_master_pk = :PK ")
        sql.AppendLine(" ) ")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Copies the detail row that matches facility and start, but only when a parent row with the
    ''' same facility and start exists, because of the JOIN; the last two values come from
    ''' parameters.
    ''' </summary>
    Private Function updateNendoKoushin_insertSQL_dj() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("insert into m_shisetsujoho_dj ")
        sql.AppendLine(" (SELECT ")
        sql.AppendLine("    nextval('m_shisetsujoho_dj_sisetsudj_master_pk_seq'), ")
        sql.AppendLine("    s.shisetsu_no, ")
        sql.AppendLine("    :tekiyouStart, ")
        ' The end month is copied from the detail row itself.
        sql.AppendLine("    s.shisetsu_tekiyou_end, ")
        sql.AppendLine("    ukeire_shunin_hoikushi_ksn,rinji_hoikushi_eiyoshi_ksn,rinji_kangoshi_ksn,rinji_chouri_sonota_ksn,rinji_hoikushi_ksn,rinji_hoikujujisha_ksn,kyukei_hoikushikoyou_ksn,nenkyu_hoikushikoyou_ksn,kangoshi_jou_ksn,eiyoushi_ksn,chouriin_ksn,jimuin_ksn,hoikushi_w40h_ksn,hoikushi_sankyuake_ksn,shokutakui_teate,shokutakui_teiin_kbn,shokutakui_ukeireshisetsukbn,renkeishisetsu_ksn,kyushokuhi_ksn,shidouyou_kyushokuhi,shikakenshin_ksn,shi_daisannhyoukajusin_ksn,shi_shisetsu_chinshaku_ksn,chiikikatudoujigyo_ksn,kyujitsuhoiku_ksn,enchohoiku_ksn_asa,enchohoiku_ksn_yu,enchohoiku_jitsuenchojikan,nyuwnmaekenshin_ksn,azukari_tsudo,azukari_heikinriyouenji,azukari_nenkannoberiyousu,azukari_tsudo_kyujitsu,azukari_tuskigime, ")

        sql.AppendLine("    :createTime, ")
        sql.AppendLine("    :updateTime, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strMasterVer, ")
        sql.AppendLine("    :strSeikyuVer, ")
        sql.AppendLine("    s.yobi_01,s.yobi_02,s.yobi_03,s.yobi_04,s.yobi_05, ")
        sql.AppendLine("    RINJI_EIYOSHI_KSN, ")
        sql.AppendLine("    SHI_SHOGU2_KSN, ")
        sql.AppendLine("    SHI_SHOGU2_KINGAKU, ")
        sql.AppendLine("    RINJI_EIYOSHI_R3_KSN, ")
        sql.AppendLine("    RINJI_HOIKUSHIHOJO_KSN, ")
        sql.AppendLine("    RINJI_JIMUIN_KSN, ")
        sql.AppendLine("    :shishogu3Umu, ")
        ' The caller's staff count replaces the copied value.
        sql.AppendLine("    :shishogu3ShokuinSu ")
        sql.AppendLine(" FROM ")
        sql.AppendLine("   m_shisetsujoho_dj s ")
        sql.AppendLine(" JOIN ")
        sql.AppendLine("   m_shisetsujoho m ")
        sql.AppendLine(" ON s.shisetsu_no = m.shisetsu_no ")
        sql.AppendLine(" AND s.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   s.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("   s.shisetsu_tekiyou_start = :whereTekiyouStart ")
        sql.AppendLine(" ) ")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' UPDATE … FROM a subquery on the primary key; the effect is to stamp the audit columns on
    ''' that one parent row.
    ''' </summary>
    Private Function updateNendoKoushin_updateSQL_nendoKoushin() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("UPDATE m_shisetsujoho upd ")
        sql.AppendLine("SET ")
        sql.AppendLine("update_time = :updateTime, ")
        sql.AppendLine("update_user_id = :strUser_Id,  ")
        sql.AppendLine("update_user_name = :strUser_Name,  ")
        sql.AppendLine("version = :strMasterVer,  ")
        sql.AppendLine("s_version = :strSeikyuVer  ")
        sql.AppendLine(" FROM ")
        sql.AppendLine(" (SELECT * FROM ")
        sql.AppendLine("   m_shisetsujoho s1 ")
        sql.AppendLine("  WHERE ")
        sql.AppendLine("    s1.sisetsukanri_master_pk = :PK ")
        sql.AppendLine(" ) s ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   upd.sisetsukanri_master_pk = s.sisetsukanri_master_pk ")

        Return sql.ToString


    End Function

    ''' <summary>
    ''' Sets the 処遇Ⅲ flag and count and the audit columns on detail rows that have a parent with the
    ''' same facility and start.
    ''' </summary>
    Private Function updateNendoKoushin_updateSQL_nendoKoushin_dj() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine(" UPDATE m_shisetsujoho_dj upd ")
        sql.AppendLine(" SET ")
        sql.AppendLine(" update_time = :updateTime, ")
        sql.AppendLine(" update_user_id = :strUser_Id,  ")
        sql.AppendLine(" update_user_name = :strUser_Name,  ")
        sql.AppendLine(" version = :strMasterVer,  ")
        sql.AppendLine(" s_version = :strSeikyuVer,  ")
        sql.Append(" shi_shogu3_ksn = ")
        sql.AppendLine(" :shishogu3ksn , ")
        sql.Append(" shi_shogu3_ninzu = ")
        sql.AppendLine(" :shishogu3Ninzu ")
        sql.AppendLine(" FROM ")
        sql.AppendLine(" (SELECT s1.*, m.shisetsu_sbt, m.shisetsu_type ")
        sql.AppendLine("  FROM ")
        sql.AppendLine("    m_shisetsujoho_dj s1 ")
        sql.AppendLine("  JOIN ")
        sql.AppendLine("    m_shisetsujoho m ")
        sql.AppendLine("  ON s1.shisetsu_no = m.shisetsu_no ")
        sql.AppendLine("  AND s1.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")
        sql.AppendLine("  WHERE ")
        sql.AppendLine("    s1.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("    s1.shisetsu_tekiyou_start = :whereTekiyouStart ")
        sql.AppendLine(" ) s ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   upd.sisetsudj_master_pk = s.sisetsudj_master_pk ")

        Return sql.ToString


    End Function

    ''' <summary>
    ''' 加算実績額を求める
    ''' </summary>
    ''' <param name="wShisetsu_No"></param>
    ''' <param name="iKijunDT"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHojoJissekigaku(ByVal wShisetsu_No As String, ByVal iKijunDT As DateTime, str保育所変数種別WK As String,
                                        公定価格算定種別 As String) As String
        ' Receives the newest version number found by Get_Max_HAN_NO_SHISETSU_COPYMOTO_RINJI.
        Dim wMaxHANNO As Integer = 0      ' MaxのHANNO(複数データから取得する場合）
        ' The billing code is the two codes followed by "00"; for example 種別 "14" and 算定種別 "02"
        ' give "140200".
        Dim wSeikyuCD As String = str保育所変数種別WK & 公定価格算定種別 & "00"
        ' Kept as strings but passed ByRef to Long and Decimal parameters; VB converts on the way
        ' in and back on return, so "0" goes in as 0.
        Dim wTANKA As String = "0"
        Dim wSURYO As String = "0"
        Dim wKINGK As String = "0"
        Dim flg As Boolean

        Try
            ' CStr of the DateTime gives culture-formatted text; the callee takes characters 1 to
            ' 4 and 6 to 7, which yields yyyyMM when the text starts like yyyy/MM. Passing 0 as
            ' iHAN_NO puts no upper limit on the version.
            Get_Max_HAN_NO_SHISETSU_COPYMOTO_RINJI(CStr(iKijunDT), wShisetsu_No, 0, wMaxHANNO)
            LogClass.OutDebugLog("市処遇Ⅲ　版： " & wMaxHANNO & ", " & wShisetsu_No & ", " & iKijunDT & ", " & str保育所変数種別WK & ", " & 公定価格算定種別, "")
            ' True when a row with this code exists for the month, facility and version.
            flg = Get_t_seikyum_ss_code_SEIKYUCD_RINJI(iKijunDT, wShisetsu_No, CStr(wMaxHANNO), wSeikyuCD, wTANKA, wSURYO, wKINGK)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Returns "0" on an exception, after the message and log.
            GetHojoJissekigaku = "0"
            Exit Function
        End Try

        ' The amount is returned as the text of the Long kingaku, with DBNull counted as 0; no
        ' match gives "0".
        If flg = True Then
            LogClass.OutDebugLog("金額取得処理 " & wKINGK, "")
            Return wKINGK
        Else
            Return "0"
        End If

    End Function

    ''' <summary>
    ''' Finds the newest billing version of a facility for a month. Version 0 counts as newest: the
    ''' SQL maps it to 100 before max, and a result of 100 is mapped back to 0. Example: versions
    ''' {0, 1, 3} give max 100, returned as 0; versions {1, 3} give 3.
    ''' </summary>
    Public Function Get_Max_HAN_NO_SHISETSU_COPYMOTO_RINJI(ByVal iSHIKYUTAISYO_DATE As String,
                                                     ByVal iSHISETSU_NO As String,
                                                     ByVal iHAN_NO As Integer,
                                                     ByRef oHAN_NO As Integer) As Boolean

        Dim strSQL As String = ""
        Dim HAN_NO As Integer = 0
        Dim bln As Boolean = False

        'SQL作成
        strSQL = strSQL & vbCrLf & " SELECT "
        strSQL = strSQL & vbCrLf & "       max(case when HAN_NO = 0 then 100 else HAN_NO end) AS HAN_NO "
        strSQL = strSQL & vbCrLf & " FROM t_seikyum_ss_code "
        strSQL = strSQL & vbCrLf & " WHERE "
        strSQL = strSQL & vbCrLf & "   SHISETSU_NO       = :shisetsuNo"
        strSQL = strSQL & vbCrLf & " AND "
        strSQL = strSQL & vbCrLf & "   SHIKYUTAISYO_DATE = :shikyutaisyoDate"
        strSQL = strSQL & vbCrLf & " AND "
        ' Only rows updated before a fixed timestamp literal are counted.
        strSQL = strSQL & vbCrLf & "   UPDATE_TIME        < '2023-02-25 00:00:00+09' "

        ' A nonzero iHAN_NO adds a strict upper bound; 0 disables it.
        If iHAN_NO <> 0 Then
            strSQL = strSQL & vbCrLf & " AND "
            ' Appended as integer text.
            strSQL = strSQL & vbCrLf & "   HAN_NO            < " & iHAN_NO
        End If

        Try
            'コマンド作成
            Dim con As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
            Dim cmd As New NpgsqlCommand
            Dim ds As DataSet = New DataSet
            Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter(strSQL, con)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iSHISETSU_NO, "")
            ' Takes characters 1 to 4 and 6 to 7 of the text, so "yyyy/MM/dd" becomes yyyyMM.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shikyutaisyoDate", DbType.String)).Value = Strings.Left(iSHIKYUTAISYO_DATE, 4) & Mid(iSHIKYUTAISYO_DATE, 6, 2)
            da.Fill(ds, "t_seikyum_ss_code")

            ' An aggregate without GROUP BY returns one row even when nothing matches; HAN_NO is
            ' then NULL, ToString gives "", Val gives 0, and the method returns True with oHAN_NO
            ' 0.
            If ds.Tables(0).Rows.Count > 0 Then
                Dim i As Integer = 1

                For i = 0 To ds.Tables(0).Rows.Count - 1
                    ' Val parses the leading number of the single row's value.
                    HAN_NO = Val(Trim(ds.Tables(0).Rows(i).Item("HAN_NO").ToString))
                Next i

                bln = True
            Else
                oHAN_NO = -1
                bln = False
            End If

            ' Overrides the -1 set in the Else branch; 100 becomes 0, and any other value passes
            ' through.
            oHAN_NO = If(HAN_NO = 100, 0, HAN_NO)

        Catch ex As Exception
            ' An exception yields -1 and False and is logged without a message box.
            oHAN_NO = -1
            bln = False
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
        End Try

        Return bln


    End Function
    ''' <summary>
    ''' Reads tanka, suryou and kingaku of the row for this billing code, month, facility and
    ''' version; returns True when at least one row matches.
    ''' </summary>
    Private Function Get_t_seikyum_ss_code_SEIKYUCD_RINJI(iKijunDT As DateTime, iSHISETSU_NO As String, iHan_No As String, iSEIKYUCD As String, ByRef oTANKA As Long, ByRef oSURYO As Decimal, ByRef oKINGK As Long) As Boolean

        Dim strSQL As String = ""
        Dim TANKA As Long = Nothing
        Dim SURYO As Decimal = Nothing
        Dim KINGK As Long = Nothing
        Dim bln As Boolean = False

        strSQL = strSQL & vbCrLf & " SELECT "
        strSQL = strSQL & vbCrLf & "       * "
        strSQL = strSQL & vbCrLf & " FROM t_seikyum_ss_code "
        strSQL = strSQL & vbCrLf & " WHERE "
        ' The month is embedded as yyyyMM text.
        strSQL = strSQL & vbCrLf & " shikyutaisyo_date  = '" & iKijunDT.ToString("yyyyMM") & "'"
        strSQL = strSQL & vbCrLf & " AND "
        strSQL = strSQL & vbCrLf & " SEIKYUCD           = :seikyuCd"
        strSQL = strSQL & vbCrLf & " AND "
        strSQL = strSQL & vbCrLf & " SHISETSU_NO        = :shisetsuNo"
        strSQL = strSQL & vbCrLf & " AND "
        ' The version is compared as quoted text.
        strSQL = strSQL & vbCrLf & " HAN_NO             = '" & iHan_No & "'"

        'コマンド作成
        Dim con As NpgsqlConnection = New NpgsqlConnection(DBCONNECTION)
        Dim cmd As New NpgsqlCommand
        Dim ds As DataSet = New DataSet
        Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter(strSQL, con)
        da.SelectCommand.Parameters.Add(New NpgsqlParameter("seikyuCd", DbType.String)).Value = If(iSEIKYUCD, "")
        da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = If(iSHISETSU_NO, "")
        da.Fill(ds, "t_seikyum_ss_code")

        If ds.Tables(0).Rows.Count > 0 Then
            Dim i As Integer = 1

            ' With several rows, the values of the last row are kept.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' DBNull counts as 0 for each of the three values.
                TANKA = If(IsDBNull(ds.Tables(0).Rows(i).Item("tanka")), 0,
                           ds.Tables(0).Rows(i).Item("tanka"))
                SURYO = If(IsDBNull(ds.Tables(0).Rows(i).Item("suryou")), 0,
                           ds.Tables(0).Rows(i).Item("suryou"))
                KINGK = If(IsDBNull(ds.Tables(0).Rows(i).Item("kingaku")), 0,
                           ds.Tables(0).Rows(i).Item("kingaku"))
            Next i
            bln = True
        End If

        ' The outputs are assigned on every path that reaches here; with no rows they are 0, since
        ' Nothing for Long and Decimal is 0.
        oTANKA = TANKA
        oSURYO = SURYO
        oKINGK = KINGK

        Return bln

    End Function

    ''' <summary>
    ''' 処遇加算対応
    ''' 更新対象施設の取得条件を以下の通りとする
    ''' ①施設区分=01,02,03,04,05,06,07,08,12 ⽀給対象⽉を含む施設情報
    ''' ②市⽀給対象⼦ども数Ⅲを未確定（0）　の施設
    ''' </summary>
    ''' <returns>-1：エラー、0：該当なし、1&lt;=:該当数</returns>
    ''' <remarks></remarks>
    Public Function getKoushinTaishoShisetsu(ByVal koshinKijunDate As DateTime, ByVal hoikushoHensuShubetsu As String, ByRef dsTaishoShisetsu As DataSet) As Integer
        ' Own connection, opened here and closed in Finally.
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)  'データベース接続
        Dim sql As New System.Text.StringBuilder

        ' Facility number, type and shisetsu_type (null becomes empty) for each facility whose
        ' parent row covers the month and whose matching detail row has shi_shogu3_ksn '0'.
        sql.AppendLine(" select sj.shisetsu_no,sj.shisetsu_sbt,coalesce(sj.shisetsu_type,'') shisetsu_type  ")
        sql.AppendLine(" from m_shisetsujoho sj ")
        sql.AppendLine(" join m_shisetsujoho_dj dj ")
        sql.AppendLine("   on  sj.shisetsu_no = dj.shisetsu_no  ")
        sql.AppendLine("   and sj.shisetsu_tekiyou_start = dj.shisetsu_tekiyou_start ")
        sql.AppendLine(" where sj.shisetsu_sbt IN ('01','02','03','04','05','06','07','08','12')  ")
        sql.AppendLine("   and sj.shisetsu_tekiyou_start <= :kijunYM ")
        ' An open end counts as the COALESCE literal.
        sql.AppendLine("   and coalesce(sj.shisetsu_tekiyou_end,'999912') >= :kijunYM ")
        sql.AppendLine("   and dj.shi_shogu3_ksn = '0' ")
        ' GROUP BY collapses a facility matched by several period rows into one line.
        sql.AppendLine(" group by sj.shisetsu_no,sj.shisetsu_sbt,coalesce(sj.shisetsu_type,'') ")

        Try
            ncnConn.Open()
            Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter
            da.SelectCommand = New NpgsqlCommand(sql.ToString, ncnConn)
            ' yyyyMM of the base date, bound to both :kijunYM placeholders.
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = CStr(koshinKijunDate.Year.ToString() + koshinKijunDate.Month.ToString("00"))


            'デバッグ用　SQL生成
            Dim sqlTextUp As String = da.SelectCommand.CommandText
            Try
                For Each sp As NpgsqlParameter In da.SelectCommand.Parameters
                    If sp.Value IsNot Nothing Then
                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, sp.Value.ToString)
                    Else
                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, "null")
                    End If
                Next
            Catch ex2 As Exception
            End Try

            ' Appends to taishouData in the caller's DataSet.
            da.Fill(dsTaishoShisetsu, "taishouData")

            ' Row count of Tables(0), which is taishouData when the caller passes an empty
            ' DataSet; 0 means no targets.
            Return dsTaishoShisetsu.Tables(0).Rows.Count()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            ' Returns -1 on an error, after the message and log.
            Return -1
        Finally
            ncnConn.Close()
        End Try

    End Function


    ''' <summary>
    ''' 施設区分から公定価格算定種別を取得する
    ''' </summary>
    ''' <param name="shisetsuSbt">[IN] 施設区分</param>
    ''' <param name="shisetsuType">[IN] 施設種類</param>
    ''' <returns>[String]公定価格算定種別</returns>
    ''' <remarks></remarks>
    Private Function GetKoteikakakuSanteiShubetsu(ByVal shisetsuSbt As String, ByVal shisetsuType As String) As String
        ' Codes without a Case, such as "13" or an empty value, give an empty result.
        Dim KoteikakakuSanteiShubetsu As String = ""
        Dim shType As String = shisetsuType
        Dim sbt As String = shisetsuSbt

        Select Case sbt
            Case "01"
                KoteikakakuSanteiShubetsu = "02"
            Case "02"
                KoteikakakuSanteiShubetsu = "01"
            ' These four facility types share "03".
            Case "03", "04", "05", "06"
                KoteikakakuSanteiShubetsu = "03"
            Case "07"
                KoteikakakuSanteiShubetsu = "06"
            Case "08"
                KoteikakakuSanteiShubetsu = "07"
            Case "09"
                KoteikakakuSanteiShubetsu = "08"
            Case "10"
                KoteikakakuSanteiShubetsu = "05"
            Case "11"
                KoteikakakuSanteiShubetsu = "12"
            Case "12"
                ' "12" passes the facility type through unchanged, so the result is whatever
                ' shisetsuType holds.
                KoteikakakuSanteiShubetsu = shType      ' 施設種別をそのまま設定
        End Select
        ' The result is logged, including when it is empty.
        LogClass.OutDebugLog("公定価格算定種別取得処理 " & KoteikakakuSanteiShubetsu, "")

        Return KoteikakakuSanteiShubetsu

    End Function

    ''' <summary>
    ''' 補助済施設対象
    ''' 更新対象施設の取得条件を以下の通りとする
    ''' ①⽀給対象⽉を含む施設情報
    ''' ②処遇Ⅲ加算ありの施設
    ''' ③補助計上調整が0（処理対象）　の施設
    ''' </summary>
    ''' <returns>-1：エラー、0：該当なし、1&lt;=:該当数</returns>
    ''' <remarks></remarks>
    Public Function getKoushinTaishoShisetsuHojozumi(ByVal koshinKijunDate As DateTime, ByRef dsTaishoShisetsu As DataSet) As Integer
        Dim ncnConn As New NpgsqlConnection(DBCONNECTION)  'データベース接続
        Dim sql As New System.Text.StringBuilder

        ' updateNendoKoushinShisetsuHojozumi relies on this column order: item 0 is the facility
        ' number and items 1 to 7 are the seven SHOGU3_NINZU counts in the order listed.
        sql.AppendLine(" select sj.shisetsu_no, shogu3_ninzu_1_45, shogu3_ninzu_1_3, shogu3_ninzu_1_2, shogu3_ninzu_2_45, shogu3_ninzu_2_3, shogu3_ninzu_3_12, shogu3_ninzu_3_0 ")
        sql.AppendLine(" from m_shisetsujoho sj ")
        ' Facilities with 処遇Ⅲ set whose period covers the month and whose 補助済 adjustment is still
        ' '0'.
        sql.AppendLine(" where sj.shogu3_ksn = '1' ")
        sql.AppendLine("   and sj.shisetsu_tekiyou_start <= :kijunYM ")
        sql.AppendLine("   and coalesce(sj.shisetsu_tekiyou_end,'999912') >= :kijunYM ")
        ' No GROUP BY, so a facility with two rows covering the month appears twice.
        sql.AppendLine("   and sj.hojozumi_chosei = '0' ")

        Try
            ncnConn.Open()
            Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter
            da.SelectCommand = New NpgsqlCommand(sql.ToString, ncnConn)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunYM", DbType.String)).Value = CStr(koshinKijunDate.Year.ToString() + koshinKijunDate.Month.ToString("00"))


            'デバッグ用　SQL生成
            Dim sqlTextUp As String = da.SelectCommand.CommandText
            Try
                For Each sp As NpgsqlParameter In da.SelectCommand.Parameters
                    If sp.Value IsNot Nothing Then
                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, sp.Value.ToString)
                    Else
                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, "null")
                    End If
                Next
            Catch ex2 As Exception
            End Try

            da.Fill(dsTaishoShisetsu, "taishouData")

            Return dsTaishoShisetsu.Tables(0).Rows.Count()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("平均年齢別利用子ども数の取得でエラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return -1
        Finally
            ncnConn.Close()
        End Try

    End Function


    ''' <summary>
    ''' Like updateNendoKoushinShisetsu, but selection and split use different months, and it sets
    ''' HOJOZUMI_* values. Rows open on or after the inyouKijunDate month are fetched. A row
    ''' starting before the koshinKijunDate month and running into it is split there, the new parent
    ''' row getting chosei "1", the seven counts from shogu3 and month count 6; a row starting
    ''' exactly at that month is updated in place with the same values. Rows starting later are left
    ''' alone.
    ''' </summary>
    Public Function updateNendoKoushinShisetsuHojozumi(ByVal shisetsuNo As String, ByVal inyouKijunDate As DateTime, ByVal koshinKijunDate As DateTime, ByVal shogu3 As DataRow) As Boolean

        Dim dsTaishousaki As New DataSet
        Dim kijunStr As String
        Dim kijunStrNext As String
        ' Month used to select rows.
        kijunStr = inyouKijunDate.Year.ToString() + inyouKijunDate.Month.ToString("00")
        ' Month at which rows are split, and the start of new rows.
        kijunStrNext = koshinKijunDate.Year.ToString() + koshinKijunDate.Month.ToString("00")
        Dim selectSql As String
        selectSql = updateNendoKoushin_selectSQL()

        Try
            'コマンド作成
            Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter
            da.SelectCommand = New NpgsqlCommand(selectSql, ncnConn_Koushin)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
            da.SelectCommand.Parameters.Add(New NpgsqlParameter("kijunStr", DbType.String)).Value = CStr(kijunStr)

            'デバッグ用　SQL生成
            Dim sqlText As String = da.SelectCommand.CommandText
            Try
                For Each sp As NpgsqlParameter In da.SelectCommand.Parameters
                    If sp.Value IsNot Nothing Then
                        sqlText = sqlText.Replace(sp.ParameterName, sp.Value.ToString)
                    Else
                        sqlText = sqlText.Replace(sp.ParameterName, "null")
                        sp.Value = DBNull.Value
                    End If
                Next
            Catch ex3 As Exception

            End Try

            da.Fill(dsTaishousaki, "taishouData")

            '更新・登録SQL
            Dim updateSql As String
            Dim insertSql As String

            If dsTaishousaki.Tables(0).Rows.Count > 0 Then

                Dim Now As DateTime = DateAndTime.Now
                Dim nowStr As DateTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim nowStrNext As DateTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                ' The month before the split month; for example split month 10 of year Y gives
                ' Y09.
                Dim kijunStrPreviousMonth As String = koshinKijunDate.AddMonths(-1).Year.ToString() & koshinKijunDate.AddMonths(-1).Month.ToString("00")

                For rowIndex As Integer = 0 To dsTaishousaki.Tables(0).Rows.Count - 1
                    ' Comparisons on yyyyMM text, as in the other routine.
                    If dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start") < kijunStrNext Then
                        '年度がまたがって施設情報が存在している場合、その年度の最終月を更新し、新規で追加
                        If If(IsDBNull(dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_end")), "999904", dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_end")) >= kijunStrNext Then
                            ' The 補助済 insert takes the HOJOZUMI_* values from parameters instead
                            ' of copying them.
                            insertSql = updateNendoKoushin_insertSQL_Hojozumi()
                            updateSql = updateNendoKoushin_updateSQL()

                            '更新（　前年度の末月に更新　）
                            da.InsertCommand = New NpgsqlCommand(insertSql, ncnConn_Koushin)
                            da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = CStr(kijunStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = CDate(nowStr)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            ' "1" marks the row as processed, so getKoushinTaishoShisetsuHojozumi,
                            ' which requires '0', no longer selects the new row.
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_chosei", DbType.String)).Value = CStr("1")
                            ' shogu3 items 1 to 7 follow the select order of
                            ' getKoushinTaishoShisetsuHojozumi; a DBNull item is sent as NULL.
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_1_45", DbType.Decimal)).Value = shogu3.Item(1)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_1_3", DbType.Decimal)).Value = shogu3.Item(2)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_1_2", DbType.Decimal)).Value = shogu3.Item(3)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_2_45", DbType.Decimal)).Value = shogu3.Item(4)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_2_3", DbType.Decimal)).Value = shogu3.Item(5)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_3_12", DbType.Decimal)).Value = shogu3.Item(6)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_3_0", DbType.Decimal)).Value = shogu3.Item(7)
                            ' Month count is fixed at 6.
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("hojozumi_tsukisu", DbType.Decimal)).Value = 6
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("sisetsukanri_master_pk")

                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStrPreviousMonth", DbType.String)).Value = CStr(kijunStrPreviousMonth)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("sisetsukanri_master_pk")

                            'デバッグ用　SQL生成
                            Dim sqlTextUp As String = da.UpdateCommand.CommandText
                            Try
                                For Each sp As NpgsqlParameter In da.UpdateCommand.Parameters
                                    If sp.Value IsNot Nothing Then
                                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, sp.Value.ToString)
                                    Else
                                        sqlTextUp = sqlTextUp.Replace(sp.ParameterName, "null")
                                        sp.Value = DBNull.Value
                                    End If
                                Next

                                Dim sqlText1 As String = da.InsertCommand.CommandText
                                For Each sp1 As NpgsqlParameter In da.InsertCommand.Parameters
                                    If sp1.Value IsNot Nothing Then
                                        sqlText1 = sqlText1.Replace(sp1.ParameterName, sp1.Value.ToString)
                                    Else
                                        sqlText1 = sqlText1.Replace(sp1.ParameterName, "null")
                                        sp1.Value = DBNull.Value
                                    End If
                                Next
                            Catch ex3 As Exception

                            End Try
                            '更新SQL発行処理
                            If Data_Koushin(da.InsertCommand) = False Then
                                Return False
                            End If
                            If Data_Koushin(da.UpdateCommand) = False Then
                                Return False
                            End If

                            ' The detail copy keeps its 処遇Ⅲ values; only the start month changes.
                            insertSql = updateNendoKoushin_insertSQL_dj_Hojozumi()
                            updateSql = updateNendoKoushin_updateSQL_dj()

                            '更新（　前年度の末月に更新　）
                            da.InsertCommand = New NpgsqlCommand(insertSql, ncnConn_Koushin)
                            da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("tekiyouStart", DbType.String)).Value = CStr(kijunStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("createTime", DbType.DateTime2)).Value = CDate(nowStr)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
                            da.InsertCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start")

                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("kijunStrPreviousMonth", DbType.String)).Value = CStr(kijunStrPreviousMonth)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
                            da.UpdateCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start")

                            'デバッグ用　SQL生成
                            Dim sqlTextUp1Next As String = da.UpdateCommand.CommandText
                            Try
                                For Each sp1 As NpgsqlParameter In da.UpdateCommand.Parameters
                                    If sp1.Value IsNot Nothing Then
                                        sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, sp1.Value.ToString)
                                    Else
                                        sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, "null")
                                        sp1.Value = DBNull.Value
                                    End If
                                Next

                                Dim sqlText2Next As String = da.InsertCommand.CommandText
                                For Each sp2 As NpgsqlParameter In da.InsertCommand.Parameters
                                    If sp2.Value IsNot Nothing Then
                                        sqlText2Next = sqlText2Next.Replace(sp2.ParameterName, sp2.Value.ToString)
                                    Else
                                        sqlText2Next = sqlText2Next.Replace(sp2.ParameterName, "null")
                                        sp2.Value = DBNull.Value
                                    End If
                                Next
                            Catch ex4 As Exception

                            End Try
                            '更新SQL発行処理
                            If Data_Koushin(da.InsertCommand) = False Then
                                Return False
                            End If
                            '更新SQL発行処理
                            If Data_Koushin(da.UpdateCommand) = False Then
                                Return False
                            End If

                        End If
                    ElseIf dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start") = kijunStrNext Then
                        '10月更新

                        '10月　更新SQL文
                        updateSql = updateNendoKoushin_updateSQL_nendoKoushin_Hojozumi()
                        da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_chosei", DbType.String)).Value = CStr("1")
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_1_45", DbType.Decimal)).Value = shogu3.Item(1)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_1_3", DbType.Decimal)).Value = shogu3.Item(2)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_1_2", DbType.Decimal)).Value = shogu3.Item(3)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_2_45", DbType.Decimal)).Value = shogu3.Item(4)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_2_3", DbType.Decimal)).Value = shogu3.Item(5)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_3_12", DbType.Decimal)).Value = shogu3.Item(6)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_ninzu_3_0", DbType.Decimal)).Value = shogu3.Item(7)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("hojozumi_tsukisu", DbType.Decimal)).Value = 6
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("PK", DbType.Int32)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("sisetsukanri_master_pk")
                        'デバッグ用　SQL生成
                        Dim sqlTextUp As String = da.UpdateCommand.CommandText
                        Try
                            For Each sp As NpgsqlParameter In da.UpdateCommand.Parameters
                                If sp.Value IsNot Nothing Then
                                    sqlTextUp = sqlTextUp.Replace(sp.ParameterName, sp.Value.ToString)
                                Else
                                    sqlTextUp = sqlTextUp.Replace(sp.ParameterName, "null")
                                    sp.Value = DBNull.Value
                                End If
                            Next
                        Catch ex2 As Exception

                        End Try

                        '更新SQL発行処理
                        If Data_Koushin(da.UpdateCommand) = False Then
                            Return False
                        End If

                        '10月　更新SQL文
                        updateSql = updateNendoKoushin_updateSQL_nendoKoushin_dj_Hojozumi()
                        da.UpdateCommand = New NpgsqlCommand(updateSql, ncnConn_Koushin)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("updateTime", DbType.DateTime2)).Value = CDate(nowStrNext)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Id", DbType.String)).Value = CStr(strUser_Id)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strUser_Name", DbType.String)).Value = CStr(strUser_Name)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strMasterVer", DbType.String)).Value = CStr(strMasterVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("strSeikyuVer", DbType.String)).Value = CStr(strSeikyuVer)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("shisetsuNo", DbType.String)).Value = CStr(shisetsuNo)
                        da.UpdateCommand.Parameters.Add(New NpgsqlParameter("whereTekiyouStart", DbType.String)).Value = dsTaishousaki.Tables(0).Rows(rowIndex)("shisetsu_tekiyou_start")

                        'デバッグ用　SQL生成
                        Dim sqlTextUp1Next As String = da.UpdateCommand.CommandText
                        Try
                            For Each sp1 As NpgsqlParameter In da.UpdateCommand.Parameters
                                If sp1.Value IsNot Nothing Then
                                    sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, sp1.Value.ToString)
                                Else
                                    sqlTextUp1Next = sqlTextUp1Next.Replace(sp1.ParameterName, "null")
                                    sp1.Value = DBNull.Value
                                End If
                            Next
                        Catch ex4 As Exception

                        End Try

                        '更新SQL発行処理
                        If Data_Koushin(da.UpdateCommand) = False Then
                            Return False
                        End If
                    End If

                Next


            End If

            LogClass.OutDebugLog(strUser_Id & " " & "【年度更新　施設】　", "")

            ' Also returns True when nothing was fetched.
            Return True

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' システムログ
            LogClass.OutDebugLog(strUser_Id & " " & ex.Message, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same positional copy as updateNendoKoushin_insertSQL except the HOJOZUMI_* block, which
    ''' comes from parameters; both lists must stay in the table's column order.
    ''' </summary>
    Private Function updateNendoKoushin_insertSQL_Hojozumi() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("insert into m_shisetsujoho ")
        sql.AppendLine(" (SELECT ")
        sql.AppendLine("    nextval('m_shisetsujoho_sisetsukanri_master_pk_seq'), ")
        sql.AppendLine("    shisetsu_no, ")
        sql.AppendLine("    :tekiyouStart, ")
        sql.AppendLine("    shisetsu_tekiyou_end, ")
        sql.AppendLine("    shisetsu_sbt,shisetsu_type,shisetsu_name,shisetsu_kana_name,shisetsu_address1,shisetsu_address2,chiiki_kbn,bunen_kbn,shisetsu_no_hon,shisetsu_name_hon,kanrishashokumei,kanrishashoku_name,houjin_no,houjin_sbt,houjin_name,houjin_address1,houjin_address2,daihoushashokumei,daihoushashoku_name,souhusaki_address,bunen_umu,kouritsu_kbn,kaishoyoubi_1_weekday,kaishoyoubi_1_sut,kaishoyoubi_1_sun,kaishoyoubi_23_weekday,kaishoyoubi_23_sut,kaishoyoubi_23_sun,kaishotime_1_weekday_start,kaishotime_1_weekday_end,kaishotime_1_mon_start,kaishotime_1_mon_end,kaishotime_1_tue_start,kaishotime_1_tue_end,kaishotime_1_wed_start,kaishotime_1_wed_end,kaishotime_1_thu_start,kaishotime_1_thu_end,kaishotime_1_fri_start,kaishotime_1_fri_end,kaishotime_1_sut_start,kaishotime_1_sut_end,kaishotime_1_sun_start,kaishotime_1_sun_end,kiaisho_nissu_bunen_1,kiaisho_nissu_bunen_2,kiaisho_nissu_bunen_3,kaishotime_kbn,kaishotime_23_weekday_start_hon,kaishotime_23_weekday_end_hon,kaishotime_23_sut_start_hon,kaishotime_23_sut_end_hon,kaishotime_23_sun_start_hon,kaishotime_23_sun_end_hon,stdtime_23_weekday_start_hon,stdtime_23_weekday_end_hon,stdtime_23_sut_start_hon,stdtime_23_sut_end_hon,stdtime_23_sun_start_hon,stdtime_23_sun_end_hon,shorttime_23_weekday_start_hon,shorttime_23_weekday_end_hon,shorttime_23_sut_start_hon,shorttime_23_sut_end_hon,shorttime_23_sun_start_hon,shorttime_23_sun_end_hon,riyoteiinn_1_shoukei_hon,riyoteiinn_2_shoukei_hon,riyoteiinn_3_shoukei_hon,riyoteiinn_23_goukei_hon,riyoteiinn_1_shoukei_bun,riyoteiinn_2_shoukei_bun,riyoteiinn_3_shoukei_bun,riyoteiinn_23_goukei_bun,riyoteiinn_goukei,kyushoku_1,kyushoku_1_mon,kyushoku_1_tue,kyushoku_1_wed,kyushoku_1_thu,kyushoku_1_fri,kyushoku_1_sut,kyushoku_1_sun,kyushoku_1_nissu,kyushoku_2,kyushoku_2_teikyou,kyushoku_3,kyushoku_3_teikyou,renkeishisetsu,renkeijutakushisetsu,kyujitu_hoiku,kyujitu_hoiku_noberiyousuu,yakanhoiku,kasanritsu,azukari_kbn,shigaijiousuu_1,shigaijiousuu_23,heikinkinzoku_year,heikinkinzoku_month,reidanbou_chiikikbn,fukuenkyoutou_ksn,shocyou_ksn,knrisha_ksn,kateihoikuhojosha_ksn,kateihoikushien_ksn,hoikushihiritsuup_ksn,kaizen3haichi_ksn,man3taioukyouyu_ksn,team_hoikuhaichi_ksn,tsuuensougei_ksn,gaibukansa_ksn,genkashoukyaku_ksn,genka_chiiki_kbn1,chintairyou_ksn,chintairyou_chiiki_kbn1,shukankyouyusennin_ksn,kosodateshienkatsudouhi_ksn,shuninhoikushisennin_ksn,ryouikushien_ksn,ukeire_shisetsu_kbn,jimsyokuin_ksn,gakkoukankeishahyouka_ksn,josetsuhi_ksn,koubaijokyohi_ksn,nyuushojidousyoguu_ksn,koureisha_soukoyou_time,shisetsukinoukyouka_ksn,shisetsukinoukyouka_jippi,shougakusetsuzoku_ksn,eiyoukanri_ksn,daisannhyoukajusin_ksn,jusin_nendo,shisetsucho_keika_ksn,nenreihaichikijun_under_chosei,nenreihaichikijun_under_ninzuu,shukankyouyutorikumi_chosei,haichikijunjou_shikaku_chosei,shokuinshikaku_nashi_ninzuu,koujouteki_teiinchouka_1_chosei,koujouteki_teiinchouka_23_chosei,careerup_mijissi_chosei,kijuntekigou_teiin_choka_chosei,kasanritsu_chingin,kasanritsu_career,kasanritsu_shi,  ")

        sql.AppendLine("    :createTime, ")
        sql.AppendLine("    :updateTime, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strMasterVer, ")
        sql.AppendLine("    :strSeikyuVer, ")
        sql.AppendLine("    yobi_01, ")
        sql.AppendLine("    yobi_02, ")
        sql.AppendLine("    yobi_03, ")
        sql.AppendLine("    yobi_04, ")
        sql.AppendLine("    yobi_05, ")
        sql.AppendLine("    riyoteiinn_2_3_hon, ")
        sql.AppendLine("    riyoteiinn_2_4_hon, ")
        sql.AppendLine("    riyoteiinn_2_5_hon, ")
        sql.AppendLine("    riyoteiinn_3_0_hon, ")
        sql.AppendLine("    riyoteiinn_3_1_hon, ")
        sql.AppendLine("    riyoteiinn_3_2_hon, ")
        sql.AppendLine("    riyoteiinn_2_3_bun, ")
        sql.AppendLine("    riyoteiinn_2_4_bun, ")
        sql.AppendLine("    riyoteiinn_2_5_bun, ")
        sql.AppendLine("    riyoteiinn_3_0_bun, ")
        sql.AppendLine("    riyoteiinn_3_1_bun, ")
        sql.AppendLine("    riyoteiinn_3_2_bun, ")
        sql.AppendLine("    itiji_hoiku, ")
        sql.AppendLine("    tiikikosodate_shien_center, ")
        sql.AppendLine("    byougoji_hoiku, ")
        sql.AppendLine("    yuukyu_sankyuu_byoukyuu_seido, ")
        sql.AppendLine("    itiji_azukari, ")
        sql.AppendLine("    SHIDOJUJITSU_KSN,JIMUFUTANTAIO_KSN,TEAM_HOIKUSUISHIN_KSN, ")
        sql.AppendLine("    RIYOTEIINN_1_3_HON ,RIYOTEIINN_1_4_HON ,RIYOTEIINN_1_5_HON, ")
        sql.AppendLine("    GAKKYUHENSEI_CHOUSEI_KSN, ")
        sql.AppendLine("    SHOGU2_KSN,SHOGU2_KSN_NINZU_A,SHOGU2_KSN_NINZU_B, ")
        sql.AppendLine("    ikkatsuchori,kangoshi_yomikae,shuninhoikushi_sennin, ")
        sql.AppendLine("    KOSHI_HAICHI_KSN,kyushoku_1_teikyou,shisetsu_hyoka_kbn,eiyoshihaichi_kbn,shisetsucho_chosei,kanrisha_chosei, ")
        sql.AppendLine("    SHOGU3_KSN,SHOGU3_NINZU_1_45,SHOGU3_NINZU_1_3,SHOGU3_NINZU_1_2,SHOGU3_NINZU_2_45,SHOGU3_NINZU_2_3,SHOGU3_NINZU_3_12,SHOGU3_NINZU_3_0 ")
        ' The nine 補助済 values replace the copied ones at the same positions.
        sql.AppendLine("    ,:hojozumi_chosei,:hojozumi_ninzu_1_45, :hojozumi_ninzu_1_3 , :hojozumi_ninzu_1_2 , :hojozumi_ninzu_2_45, :hojozumi_ninzu_2_3 , :hojozumi_ninzu_3_12, :hojozumi_ninzu_3_0 , :hojozumi_tsukisu ")
        sql.AppendLine("    ,SHOGU3_NINZU,TEAM_HOIKUSUISHIN_UMU,TEAM_HOIKUSUISHIN_KAHAI,TEAM_HOIKUSUISHIN_HAICHI ")
        sql.AppendLine("    ,shugyokisoku_tsuki ")
        sql.AppendLine("    ,kaizen4haichi_ksn ")
        sql.AppendLine("    ,shougakusetsuzoku_kbn ")
        sql.AppendLine("    ,NYUJISHIEN ")
        sql.AppendLine("    ,kaizen1haichi_ksn ")
        sql.AppendLine("    ,kasanritsu_a ")
        sql.AppendLine("    ,kasanritsu_b ")
        sql.AppendLine("    ,kasanritsu_c ")

        sql.AppendLine(" FROM ")
        sql.AppendLine("   m_shisetsujoho s ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   s.sisetsukanri_master_pk = :PK ")
        sql.AppendLine(" ) ")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Detail copy that keeps shi_shogu3_ksn and shi_shogu3_ninzu from the source row; like the
    ''' other detail insert, it needs a parent with the same facility and start.
    ''' </summary>
    Private Function updateNendoKoushin_insertSQL_dj_Hojozumi() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("insert into m_shisetsujoho_dj ")
        sql.AppendLine(" (SELECT ")
        sql.AppendLine("    nextval('m_shisetsujoho_dj_sisetsudj_master_pk_seq'), ")
        sql.AppendLine("    s.shisetsu_no, ")
        sql.AppendLine("    :tekiyouStart, ")
        sql.AppendLine("    s.shisetsu_tekiyou_end, ")
        sql.AppendLine("    ukeire_shunin_hoikushi_ksn,rinji_hoikushi_eiyoshi_ksn,rinji_kangoshi_ksn,rinji_chouri_sonota_ksn,rinji_hoikushi_ksn,rinji_hoikujujisha_ksn,kyukei_hoikushikoyou_ksn,nenkyu_hoikushikoyou_ksn,kangoshi_jou_ksn,eiyoushi_ksn,chouriin_ksn,jimuin_ksn,hoikushi_w40h_ksn,hoikushi_sankyuake_ksn,shokutakui_teate,shokutakui_teiin_kbn,shokutakui_ukeireshisetsukbn,renkeishisetsu_ksn,kyushokuhi_ksn,shidouyou_kyushokuhi,shikakenshin_ksn,shi_daisannhyoukajusin_ksn,shi_shisetsu_chinshaku_ksn,chiikikatudoujigyo_ksn,kyujitsuhoiku_ksn,enchohoiku_ksn_asa,enchohoiku_ksn_yu,enchohoiku_jitsuenchojikan,nyuwnmaekenshin_ksn,azukari_tsudo,azukari_heikinriyouenji,azukari_nenkannoberiyousu,azukari_tsudo_kyujitsu,azukari_tuskigime, ")

        sql.AppendLine("    :createTime, ")
        sql.AppendLine("    :updateTime, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strUser_Id, ")
        sql.AppendLine("    :strUser_Name, ")
        sql.AppendLine("    :strMasterVer, ")
        sql.AppendLine("    :strSeikyuVer, ")
        sql.AppendLine("    s.yobi_01,s.yobi_02,s.yobi_03,s.yobi_04,s.yobi_05, ")
        sql.AppendLine("    RINJI_EIYOSHI_KSN, ")
        sql.AppendLine("    SHI_SHOGU2_KSN, ")
        sql.AppendLine("    SHI_SHOGU2_KINGAKU, ")
        sql.AppendLine("    RINJI_EIYOSHI_R3_KSN, ")
        sql.AppendLine("    RINJI_HOIKUSHIHOJO_KSN, ")
        sql.AppendLine("    RINJI_JIMUIN_KSN, ")
        sql.AppendLine("    shi_shogu3_ksn, ")
        sql.AppendLine("    shi_shogu3_ninzu ")

        sql.AppendLine(" FROM ")
        sql.AppendLine("   m_shisetsujoho_dj s ")
        sql.AppendLine(" JOIN ")
        sql.AppendLine("   m_shisetsujoho m ")
        sql.AppendLine(" ON s.shisetsu_no = m.shisetsu_no ")
        sql.AppendLine(" AND s.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   s.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("   s.shisetsu_tekiyou_start = :whereTekiyouStart ")
        sql.AppendLine(" ) ")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Stamps the audit columns and sets all HOJOZUMI_* columns on the parent row with the given
    ''' primary key.
    ''' </summary>
    Private Function updateNendoKoushin_updateSQL_nendoKoushin_Hojozumi() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("UPDATE m_shisetsujoho upd ")
        sql.AppendLine("SET ")
        sql.AppendLine("update_time = :updateTime, ")
        sql.AppendLine("update_user_id = :strUser_Id,  ")
        sql.AppendLine("update_user_name = :strUser_Name,  ")
        sql.AppendLine("version = :strMasterVer,  ")
        sql.AppendLine("s_version = :strSeikyuVer  ")
        sql.AppendLine("    , hojozumi_chosei = :hojozumi_chosei, hojozumi_ninzu_1_45 = :hojozumi_ninzu_1_45, hojozumi_ninzu_1_3 = :hojozumi_ninzu_1_3 , hojozumi_ninzu_1_2 = :hojozumi_ninzu_1_2 , hojozumi_ninzu_2_45 = :hojozumi_ninzu_2_45, hojozumi_ninzu_2_3 = :hojozumi_ninzu_2_3 , hojozumi_ninzu_3_12 = :hojozumi_ninzu_3_12, hojozumi_ninzu_3_0 = :hojozumi_ninzu_3_0 , hojozumi_tsukisu = :hojozumi_tsukisu ")
        sql.AppendLine(" FROM ")
        sql.AppendLine(" (SELECT * FROM ")
        sql.AppendLine("   m_shisetsujoho s1 ")
        sql.AppendLine("  WHERE ")
        sql.AppendLine("    s1.sisetsukanri_master_pk = :PK ")
        sql.AppendLine(" ) s ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   upd.sisetsukanri_master_pk = s.sisetsukanri_master_pk ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Stamps only the audit columns on detail rows that have a parent with the same facility and
    ''' start.
    ''' </summary>
    Private Function updateNendoKoushin_updateSQL_nendoKoushin_dj_Hojozumi() As String
        Dim aryStr As New ArrayList
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine(" UPDATE m_shisetsujoho_dj upd ")
        sql.AppendLine(" SET ")
        sql.AppendLine(" update_time = :updateTime, ")
        sql.AppendLine(" update_user_id = :strUser_Id,  ")
        sql.AppendLine(" update_user_name = :strUser_Name,  ")
        sql.AppendLine(" version = :strMasterVer,  ")
        sql.AppendLine(" s_version = :strSeikyuVer  ")
        sql.AppendLine(" FROM ")
        sql.AppendLine(" (SELECT s1.*, m.shisetsu_sbt, m.shisetsu_type ")
        sql.AppendLine("  FROM ")
        sql.AppendLine("    m_shisetsujoho_dj s1 ")
        sql.AppendLine("  JOIN ")
        sql.AppendLine("    m_shisetsujoho m ")
        sql.AppendLine("  ON s1.shisetsu_no = m.shisetsu_no ")
        sql.AppendLine("  AND s1.shisetsu_tekiyou_start = m.shisetsu_tekiyou_start ")
        sql.AppendLine("  WHERE ")
        sql.AppendLine("    s1.shisetsu_no = :shisetsuNo AND ")
        sql.AppendLine("    s1.shisetsu_tekiyou_start = :whereTekiyouStart ")
        sql.AppendLine(" ) s ")
        sql.AppendLine(" WHERE ")
        sql.AppendLine("   upd.sisetsudj_master_pk = s.sisetsudj_master_pk ")

        Return sql.ToString
    End Function


End Class
