''' <summary>
''' Routes diagnostic text to one of four outputs chosen by a shared type value, and exports four
''' DataSet tables to Excel workbooks. OutStartLog and OutEndLog read the calling method's name from
''' the stack and pass it to OutDebugLog. For file output, OutDebugLog creates the log folder and
''' hands a timestamped line to WriteDebugText. WriteDebugText fills gaps in the numbered backup
''' files, rotates the current log by size using the LogFileSize and Rotate app settings, and then
''' appends the line. All logging state is shared: the type, the folder prefix, the encoding and a
''' flag that keeps OutErrorLog from recursing. logExcel fills a new workbook, while logExcel2 fills
''' a copy of a template and then removes that copy and the Excel process it started.
''' </summary>
Public Class LogClass
    ''' <summary>
    ''' Encoding name passed to Encoding.GetEncoding each time a line is appended. An unknown name
    ''' makes GetEncoding throw an exception that is not an IOException, so the handler in
    ''' WriteDebugText does not catch it.
    ''' </summary>
    Public Shared Property LogEncoding As String = "shift_jis"

    ''' <summary>
    ''' Starts at 1, so logging goes to files until DebugLogType is set. The Select Case in
    ''' OutDebugLog has no Case Else, so a value outside 0 to 3 drops every message.
    ''' </summary>
    Private Shared _DebugLogType As Integer = 1
    ''' <summary>
    ''' Folder prefix, not a file name. GetDebugLogName and WriteDebugText append file names
    ''' directly to it, so it must end with a path separator. The default is relative to the
    ''' process's current directory.
    ''' </summary>
    Private Shared _DebugLogName As String = "..\log\"

    Public Shared Function GetMethod() As String
        ' Frame 0 is GetMethod itself, so frame 1 gives the name of the method that called it.
        Return New System.Diagnostics.StackFrame(1).GetMethod().Name
    End Function

    ''' <summary>
    ''' 現在実行している関数の名前でログとして出力する
    ''' </summary>
    Public Shared Sub OutStartLog(Optional StrPointName As Object = "")
        Dim strFuncName As String

        ' Frame 1 is the method that called OutStartLog. Called from SaveData with "db", the text
        ' becomes "SaveData db start" before OutDebugLog adds any timestamp.
        strFuncName = New System.Diagnostics.StackFrame(1).GetMethod().Name

        If StrPointName <> "" Then strFuncName = strFuncName & " " & StrPointName
        strFuncName = strFuncName & " start"
        Call OutDebugLog(strFuncName)
    End Sub

    ''' <summary>
    ''' Same as OutStartLog but ends with "end", so a start and end pair from one method share the
    ''' same prefix in the log.
    ''' </summary>
    Public Shared Sub OutEndLog(Optional ByVal StrPointName As String = "")
        Dim strFuncName As String

        strFuncName = New System.Diagnostics.StackFrame(1).GetMethod().Name

        If StrPointName <> "" Then strFuncName = strFuncName & " " & StrPointName
        strFuncName = strFuncName & " end"
        Call OutDebugLog(strFuncName)
    End Sub

    ''' <summary>
    ''' デバッグログをファイルで出力する
    ''' </summary>
    ''' <param name="StrOutText">出力したいテキストデータ</param>
    Public Shared Sub OutDebugLog(ByVal StrOutText As String, Optional ByVal strCaption As String = "")

        ' The caption is used only by the message box output (type 3); the other outputs ignore
        ' it.
        If strCaption = "" Then strCaption = "情報"

        Select Case _DebugLogType

            Case 0
                '何もしない

            Case 1
                'ログをファイルに書く
                If Not System.IO.Directory.Exists(_DebugLogName) Then
                    '存在しない場合はログフォルダを作成
                    MkDir(_DebugLogName)
                End If
                ' The timestamp "yyyy/MM/dd HH:mm:ss " is added here, not in WriteDebugText. The
                ' folder check above runs before every write because WriteDebugText lists the
                ' folder with Directory.GetFiles, which throws when the folder is missing.
                WriteDebugText(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)

                'ログを画面に表示する
            Case 2
                ' Console output uses the same timestamp format as the file and needs no folder.
                Console.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)

            Case 3
                ' Shows the bare text without a timestamp and blocks the calling thread until the
                ' box is closed.
                MsgBox(StrOutText, MsgBoxStyle.Information, strCaption)
                'msgboxをつかう
        End Select
    End Sub

    ''' <summary>
    ''' デバッグログを出力するかの設定
    ''' </summary>
    ''' <value>0なら出力しない、1ならファイルに、2ならコンソール、3ならメッセージボックスに出力</value>
    Public Shared Property DebugLogType() As String
        Get
            ' Stored as an integer but exposed as a string, so the getter returns text such as
            ' "1".
            Return CStr(_DebugLogType)
        End Get
        Set(ByVal Value As String)
            ' CInt throws on non-numeric text and leaves the old type in place. Numeric text is
            ' rounded, so "2.6" becomes 3.
            _DebugLogType = CInt(Value)
            ' The confirmation goes through the type just set, so setting 0 logs nothing and
            ' setting 3 opens a message box.
            OutDebugLog("デバッグログの出力タイプを設定" & CStr(_DebugLogType) & "にしました")
        End Set

    End Property

    Public Shared Function GetDebugLogName() As String
        ' Path of the current, unnumbered log. The numbered backups seikyu_soft1.log,
        ' seikyu_soft2.log and so on sit beside it in the same folder.
        Return _DebugLogName & "seikyu_soft.log"
    End Function

    Public Shared Property DebugLogName() As String
        Get
            Return _DebugLogName
        End Get
        Set(ByVal Value As String)
            _DebugLogName = Value
            ' Logged after the assignment, so under type 1 the new folder is created and receives
            ' this first line.
            OutDebugLog(GetDebugLogName() & "にデバッグログの出力を開始しました")
        End Set
    End Property

    ''' <summary>
    ''' Shared reentrancy flag. It is reset in Finally, so an exception from OutDebugLog cannot
    ''' leave error logging switched off for good.
    ''' </summary>
    Private Shared _InErrorLog As Boolean = False

    Private Shared Sub OutErrorLog(ByVal StrOutText As String)
        ' A nested call made while an error is already being logged returns at once instead of
        ' going through WriteDebugText again.
        If _InErrorLog Then Return
        _InErrorLog = True
        Try
            OutDebugLog(StrOutText)
        Finally
            _InErrorLog = False
        End Try
    End Sub

    ''' <summary>
    ''' デバッグログ書き込み
    ''' </summary>
    Private Shared Sub WriteDebugText(ByVal StrOutText As String)
        ' Matches numbered backups only at the end of a path. The base seikyu_soft.log has no
        ' digits and does not match. The match ignores case, so SEIKYU_SOFT3.LOG counts too.
        Dim cReg As New System.Text.RegularExpressions.Regex("seikyu_soft[0-9]+\.log$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Applied to the matched file name, not the full path, so digits in the folder part are
        ' never picked up. For example, "seikyu_soft12.log" yields 12.
        Dim cRegInt As New System.Text.RegularExpressions.Regex("[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim DebuglogFiles As Integer
        Dim DebuglogFile As String
        Dim intCnt As Integer = 0

        ' Starts as one element holding 0. If no backup is found it stays {0}, which later
        ' branches treat as "no numbered files". The first match overwrites this element because
        ' intCnt starts at 0.
        Dim FileNumber(0) As Integer
        Dim intLogPropertiesRotate As Integer
        Dim strLogPropertiesLogFileSize As String
        Dim i As Integer
        Dim x As Integer


        ''logフォルダから一覧を取得して対象ファイル数をチェック
        DebuglogFiles = System.IO.Directory.GetFiles(_DebugLogName).Length

        'ファイル名から番号を取得
        For Each DebuglogFile In System.IO.Directory.GetFiles(_DebugLogName)
            If cReg.Match(DebuglogFile).Value <> "" Then
                ReDim Preserve FileNumber(intCnt)
                ' ReDim Preserve grows the array by one per match, keeping earlier numbers. The
                ' array is sorted afterwards, so directory order does not matter.
                FileNumber(intCnt) = Integer.Parse(cRegInt.Match(cReg.Match(DebuglogFile).Value).Value)
                intCnt = intCnt + 1

            End If
        Next

        '昇順に並び替え
        Array.Sort(FileNumber)
        '最小のファイル
        If FileNumber.Length <> 1 OrElse FileNumber(0) > 1 Then
            ' Creates empty backups below the smallest number so that numbering starts at 1. With
            ' {3,5}, files 1 and 2 are created. A smallest number of 0 gives an empty loop.
            If FileNumber(0) <> 1 Then
                '0000.logがないなと思ったら0001.logからはじまっているときのチェック
                'その場合中間のファイルは空のファイルにする
                For i = 1 To Integer.Parse(CStr(FileNumber(0))) - 1
                    '新規のログファイルを作成する
                    System.IO.File.Create(_DebugLogName & "seikyu_soft" & CStr(i) & ".log").Close()
                Next
            End If

            '連番になっていない場合空のファイルを生成する
            For i = 0 To FileNumber.Length - 2
                ' Fills holes between sorted neighbours. With {3,5} the difference is 2, so
                ' seikyu_soft4.log is created. Duplicate numbers, such as from seikyu_soft1.log
                ' and seikyu_soft01.log, give a difference of 0 and create nothing. FileNumber is
                ' not updated, so it still lists only the files found before filling.
                If FileNumber(i + 1) - FileNumber(i) <> 1 Then
                    '一つとびのときは空のファイルを一つつくる
                    For x = 1 To FileNumber(i + 1) - FileNumber(i) - 1
                        '新規のログファイルを作成する
                        System.IO.File.Create(_DebugLogName & "seikyu_soft" & CStr(FileNumber(i) + x) & ".log").Close()
                    Next
                End If
            Next
        End If

        'ログローテート処理
        strLogPropertiesLogFileSize = System.Configuration.ConfigurationManager.AppSettings("LogFileSize")

        ' A Rotate of 0 selects the unlimited branch below. Any other value selects the branch
        ' that deletes backup number Rotate once at least that many backups were found.
        intLogPropertiesRotate = CInt(System.Configuration.ConfigurationManager.AppSettings("Rotate"))

        ' The append at the end of the method is also inside this check, so a LogFileSize of 0
        ' stops both rotation and writing. The text setting is compared with numbers here and in
        ' the size checks below.
        If strLogPropertiesLogFileSize <> 0 Then
            ' With no current log there is nothing to rotate; the StreamWriter below creates the
            ' file.
            If System.IO.File.Exists(_DebugLogName & "seikyu_soft.log") = True Then
                Dim cFileInfo As System.IO.FileInfo
                Dim intLogFileSize As Long

                cFileInfo = New System.IO.FileInfo(_DebugLogName & "seikyu_soft.log")
                ' Size in bytes, taken before the new line is appended. The line that triggers
                ' rotation therefore goes into a fresh seikyu_soft.log.
                intLogFileSize = cFileInfo.Length

                'ローテート有効な場合
                If intLogPropertiesRotate = 0 Then
                    ' Unlimited mode. When FileNumber is the {0} placeholder, only the current log
                    ' is renamed to backup 1; otherwise every backup is first shifted up by one.
                    If intLogFileSize > strLogPropertiesLogFileSize Then
                        'ローテーションは0なので、30ファイル以上になっても大丈夫
                        Try
                            '最初のログファイルが0の場合は、詰めてあるため即さくじょ
                            If FileNumber(0) = 0 Then
                                '最初のファイルは1.log固定
                                System.IO.File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                            Else
                                ' Array内の全ファイルを1つずつインクリメントに変更
                                For x = FileNumber(FileNumber.Length - 1) To 1 Step -1
                                    ' The loop counts down because File.Move fails if the target
                                    ' exists. With backups 1 to 3: 3 becomes 4, 2 becomes 3, 1
                                    ' becomes 2, and then the current log becomes 1.
                                    System.IO.File.Move(_DebugLogName & "seikyu_soft" & CStr(x) & ".log", _DebugLogName & "seikyu_soft" & CStr(x + 1) & ".log")
                                Next
                                System.IO.File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                            End If

                        Catch ex As Exception
                            ' A rotation error is shown and logged, and execution still reaches
                            ' the append at the end of the method.
                            MsgBox(ex.Message)
                            ' The error is logged through OutErrorLog, which comes back into this
                            ' method only once when the log type is 1.
                            OutErrorLog(strUser_Id & " " & ex.Message)
                        End Try

                    End If
                    'ログファイルのローテート有効な場合はファイルサイズではなくファイル数をみる
                Else
                    ' Capped mode. The same size test decides whether anything rotates at all.
                    If intLogFileSize > strLogPropertiesLogFileSize Then
                        'あらかじめ指定されている数のファイルがたまっていた場合
                        If FileNumber.Length >= intLogPropertiesRotate Then
                            Try
                                ' Frees slot Rotate first. With Rotate 3: delete 3, move 2 to 3
                                ' and 1 to 2, then move the current log to 1. Backups numbered
                                ' above Rotate are left untouched.
                                System.IO.File.Delete(_DebugLogName & "seikyu_soft" & CStr(intLogPropertiesRotate) & ".log")

                                ' Array内の全ファイルを1つずつインクリメントに変更
                                For x = intLogPropertiesRotate - 1 To 1 Step -1
                                    ' Starts at Rotate - 1 because the file numbered Rotate was
                                    ' just deleted.
                                    System.IO.File.Move(_DebugLogName & "seikyu_soft" & CStr(x) & ".log", _DebugLogName & "seikyu_soft" & CStr(x + 1) & ".log")
                                Next
                                System.IO.File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")

                            Catch ex As Exception
                                MsgBox(ex.Message)
                                OutErrorLog(strUser_Id & " " & ex.Message)
                            End Try

                            'max以下のファイル数の場合
                        Else
                            ' Fewer backups than the cap were found. The shift is the same as in
                            ' unlimited mode and adds one backup.
                            Try

                                '最初のログファイルが0の場合は、詰めてあるため即さくじょ
                                If FileNumber(0) = 0 Then
                                    '最初のファイルは1.log固定
                                    System.IO.File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                                Else
                                    ' Array内の全ファイルを1つずつインクリメントに変更
                                    For x = FileNumber(FileNumber.Length - 1) To 1 Step -1
                                        System.IO.File.Move(_DebugLogName & "seikyu_soft" & CStr(x) & ".log", _DebugLogName & "seikyu_soft" & CStr(x + 1) & ".log")
                                    Next
                                    System.IO.File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                                End If

                            Catch ex As Exception
                                MsgBox(ex.Message)
                                OutErrorLog(strUser_Id & " " & ex.Message)
                            End Try
                        End If

                    End If

                End If

            End If

            Try
                ' Opened in append mode for each line and closed right after, so no file handle is
                ' held between calls. If rotation has just renamed the log away, the file is
                ' created here.
                Using csLog = New System.IO.StreamWriter(GetDebugLogName(), True, System.Text.Encoding.GetEncoding(LogEncoding))

                    csLog.Write(StrOutText & vbCrLf)
                    csLog.Close()
                End Using
            Catch ex As System.IO.IOException
                MsgBox(ex.Message)
                ' Only IOException is caught. The failure is shown and then passed back through
                ' OutErrorLog.
                OutErrorLog(strUser_Id & " " & ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Writes four named tables from dsParam into a new workbook, one table per sheet, and saves it
    ''' under a name built from shisetsuName, the current time and yobimoto. A table name missing
    ''' from dsParam returns Nothing, and the array sizing throws before Excel is started.
    ''' </summary>
    Public Shared Sub logExcel(ByVal shisetsuName As String, ByVal dsParam As Data.DataSet, ByVal yobimoto As String)
        '配列定義 
        Dim datasheisetsu_teiin_jittsuin(dsParam.Tables("dt_p_eo施設定員実員情報").Rows.Count - 1, dsParam.Tables("dt_p_eo施設定員実員情報").Columns.Count - 1) As String ' テーブル施設定員実員情報
        ' Each array is sized to the table's last row and column index, so 3 rows by 4 columns
        ' gives bounds (2, 3). A table with no rows gives an upper bound of -1, which makes an
        ' empty array.
        Dim datasheisetsu_shokuin(dsParam.Tables("dt_p_listFNBS施設職員情報").Rows.Count - 1, dsParam.Tables("dt_p_listFNBS施設職員情報").Columns.Count - 1) As String ' テーブル施設職員情報
        Dim datakijun_haichi_ninzu(dsParam.Tables("dt_p_list基準配置人数").Rows.Count - 1, dsParam.Tables("dt_p_list基準配置人数").Columns.Count - 1) As String ' テーブル基準配置人数
        Dim datakyoshokuin_kijun_ninzu(dsParam.Tables("dt_p_eo教職員基準人数").Rows.Count - 1, dsParam.Tables("dt_p_eo教職員基準人数").Columns.Count - 1) As String ' テーブル教職員基準人数

        '各データテーブル定義 
        For rowCount As Integer = 0 To dsParam.Tables("dt_p_eo施設定員実員情報").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_eo施設定員実員情報").Columns.Count - 1 '列数分
                ' ToString turns every value into text, so DBNull becomes an empty string and
                ' numbers reach Excel as strings.
                datasheisetsu_teiin_jittsuin(rowCount, columnCount) = dsParam.Tables("dt_p_eo施設定員実員情報").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        For rowCount As Integer = 0 To dsParam.Tables("dt_p_listFNBS施設職員情報").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_listFNBS施設職員情報").Columns.Count - 1 '列数分
                datasheisetsu_shokuin(rowCount, columnCount) = dsParam.Tables("dt_p_listFNBS施設職員情報").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        For rowCount As Integer = 0 To dsParam.Tables("dt_p_list基準配置人数").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_list基準配置人数").Columns.Count - 1 '列数分
                datakijun_haichi_ninzu(rowCount, columnCount) = dsParam.Tables("dt_p_list基準配置人数").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        For rowCount As Integer = 0 To dsParam.Tables("dt_p_eo教職員基準人数").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_eo教職員基準人数").Columns.Count - 1 '列数分
                datakyoshokuin_kijun_ninzu(rowCount, columnCount) = dsParam.Tables("dt_p_eo教職員基準人数").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        'オブジェクト定義 
        Dim oExcel As Object
        Try
            ' Late-bound COM. If the default ProgID cannot be created, the versioned
            ' Excel.Application.15 is tried, and a second failure goes up to the caller.
            oExcel = CreateObject("Excel.Application")
            'Excel.Applicationのオープンに失敗したらExcel.Application.15を呼んで見る(office2016用に追加)
        Catch ex As Exception
            oExcel = CreateObject("Excel.Application.15")
        End Try
        Dim objBook As Object
        Dim objSheet1 As Object
        Dim objSheet2 As Object
        Dim objSheet3 As Object
        Dim objSheet4 As Object

        '各シートオブジェクト定義 
        objBook = oExcel.Workbooks.Add
        ' Sheets 1 to 4 are named by index, so sheets are added until there are at least four.
        oExcel.Worksheets.Add
        Do While oExcel.Worksheets.Count < 4
            oExcel.Worksheets.Add
        Loop
        ' Names go on the first four sheets in index order, and the data below is placed by the
        ' same indexes.
        oExcel.Worksheets(1).Name = "施設定員実員情報"
        oExcel.Worksheets(2).Name = "施設職員情報"
        oExcel.Worksheets(3).Name = "基準配置人数"
        oExcel.Worksheets(4).Name = "教職員基準人数"

        objSheet1 = objBook.Worksheets(1)
        objSheet2 = objBook.Worksheets(2)
        objSheet3 = objBook.Worksheets(3)
        objSheet4 = objBook.Worksheets(4)

        Dim objRange0 As Object
        Dim objCells0_0 As Object
        Dim objCells0_1 As Object
        Try
            '配列をセルへ設定 
            Dim C0, R0 As Integer
            R0 = 1
            ' Cells takes (row, column), so C0 is row 2 and R0 is column 1. Data starts at A2 and
            ' row 1 stays empty.
            C0 = 2 'セルの位置 

            objCells0_0 = objSheet1.Cells(C0, R0) ' 対象セルを設定 
            ' The end cell is the start plus the array's upper bounds. A 3 by 4 array gives rows 2
            ' to 4 and columns 1 to 4, so the range is A2:D4 and has the same shape as the array.
            objCells0_1 = objSheet1.Cells(C0 + UBound(datasheisetsu_teiin_jittsuin, 1), R0 + UBound(datasheisetsu_teiin_jittsuin, 2)) ' 対象範囲の終点を設定 
            objRange0 = objSheet1.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
            ' Assigning the whole 2-D array writes every cell in one COM call instead of one call
            ' per cell.
            objRange0.Value = datasheisetsu_teiin_jittsuin ' 対象範囲に配列を設定 
            objRange0 = Nothing
            objCells0_0 = Nothing
            objCells0_1 = Nothing

            'データシート用にシートを出力

            objCells0_0 = objSheet2.Cells(C0, R0) ' 対象セルを設定 
            objCells0_1 = objSheet2.Cells(C0 + UBound(datasheisetsu_shokuin, 1), R0 + UBound(datasheisetsu_shokuin, 2)) ' 対象範囲の終点を設定 
            objRange0 = objSheet2.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
            objRange0.Value = datasheisetsu_shokuin ' 対象範囲に配列を設定 
            objRange0 = Nothing
            objCells0_0 = Nothing
            objCells0_1 = Nothing

            objCells0_0 = objSheet3.Cells(C0, R0) ' 対象セルを設定 
            objCells0_1 = objSheet3.Cells(C0 + UBound(datakijun_haichi_ninzu, 1), R0 + UBound(datakijun_haichi_ninzu, 2)) ' 対象範囲の終点を設定 
            objRange0 = objSheet3.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
            objRange0.Value = datakijun_haichi_ninzu ' 対象範囲に配列を設定 
            objRange0 = Nothing
            objCells0_0 = Nothing
            objCells0_1 = Nothing

            objCells0_0 = objSheet4.Cells(C0, R0) ' 対象セルを設定 
            objCells0_1 = objSheet4.Cells(C0 + UBound(datakyoshokuin_kijun_ninzu, 1), R0 + UBound(datakyoshokuin_kijun_ninzu, 2)) ' 対象範囲の終点を設定 
            objRange0 = objSheet4.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
            objRange0.Value = datakyoshokuin_kijun_ninzu ' 対象範囲に配列を設定 

            Dim strfilepath As String
            ' For facility A and yobimoto X this becomes "A_" plus the yyyyMMdd-HHmmss time plus
            ' "_配置数計算結果X.xlsx". The name contains no folder.
            strfilepath = shisetsuName & "_" & Now.ToString("yyyyMMdd-HHmmss") & "_配置数計算結果" & yobimoto & ".xlsx"

            objBook.Saveas(strfilepath)

        Catch ex As Exception
            ' Errors while filling or saving are only shown to the user; Finally still quits
            ' Excel.
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' Quit runs first. Then each remaining COM reference is released and GC.Collect runs,
            ' because the Excel process can stay alive while .NET still holds references to its
            ' objects.
            oExcel.Quit()
            If Not objRange0 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objRange0)
                objRange0 = Nothing
            End If
            If Not objCells0_0 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objCells0_0)
                objCells0_0 = Nothing
            End If
            If Not objCells0_1 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objCells0_1)
                objCells0_1 = Nothing
            End If
            If Not objSheet1 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objSheet1)
                objSheet1 = Nothing
            End If
            If Not objSheet2 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objSheet2)
                objSheet2 = Nothing
            End If
            If Not objSheet3 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objSheet3)
                objSheet3 = Nothing
            End If
            If Not objSheet4 Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objSheet4)
                objSheet4 = Nothing
            End If
            If Not objBook Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(objBook)
                objBook = Nothing
            End If
            If Not oExcel Is Nothing Then
                Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                oExcel = Nothing
            End If
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Exports the same four tables, but into a copy of a template whose sheets already have the
    ''' expected names, starting one row and one column further in. The copy is deleted and the
    ''' Excel process started here is killed when done.
    ''' </summary>
    Public Shared Sub logExcel2(ByVal shisetsuName As String, ByVal dsParam As Data.DataSet, ByVal yobimoto As String)
        '配列定義 
        Dim datasheisetsu_teiin_jittsuin(dsParam.Tables("dt_p_eo施設定員実員情報").Rows.Count - 1, dsParam.Tables("dt_p_eo施設定員実員情報").Columns.Count - 1) As String ' テーブル施設定員実員情報
        Dim datasheisetsu_shokuin(dsParam.Tables("dt_p_listfnbs施設職員情報").Rows.Count - 1, dsParam.Tables("dt_p_listfnbs施設職員情報").Columns.Count - 1) As String ' テーブル施設職員情報
        Dim datakijun_haichi_ninzu(dsParam.Tables("dt_p_list基準配置人数").Rows.Count - 1, dsParam.Tables("dt_p_list基準配置人数").Columns.Count - 1) As String ' テーブル基準配置人数
        Dim datakyoshokuin_kijun_ninzu(dsParam.Tables("dt_p_eo教職員基準人数").Rows.Count - 1, dsParam.Tables("dt_p_eo教職員基準人数").Columns.Count - 1) As String ' テーブル教職員基準人数

        '各データテーブル定義 
        For rowCount As Integer = 0 To dsParam.Tables("dt_p_eo施設定員実員情報").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_eo施設定員実員情報").Columns.Count - 1 '列数分
                datasheisetsu_teiin_jittsuin(rowCount, columnCount) = dsParam.Tables("dt_p_eo施設定員実員情報").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        For rowCount As Integer = 0 To dsParam.Tables("dt_p_listfnbs施設職員情報").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_listfnbs施設職員情報").Columns.Count - 1 '列数分
                datasheisetsu_shokuin(rowCount, columnCount) = dsParam.Tables("dt_p_listfnbs施設職員情報").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        For rowCount As Integer = 0 To dsParam.Tables("dt_p_list基準配置人数").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_list基準配置人数").Columns.Count - 1 '列数分
                datakijun_haichi_ninzu(rowCount, columnCount) = dsParam.Tables("dt_p_list基準配置人数").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        For rowCount As Integer = 0 To dsParam.Tables("dt_p_eo教職員基準人数").Rows.Count - 1 '行数分ループ
            For columnCount As Integer = 0 To dsParam.Tables("dt_p_eo教職員基準人数").Columns.Count - 1 '列数分
                datakyoshokuin_kijun_ninzu(rowCount, columnCount) = dsParam.Tables("dt_p_eo教職員基準人数").Rows(rowCount).Item(columnCount).ToString
            Next
        Next

        'オブジェクト定義 
        Dim oExcel As Object

        ' Built before Excel starts because it names both the temporary copy and the saved result.
        Dim strFilePath As String = shisetsuName & "_" & Now.ToString("yyyyMMdd-HHmmss") & "_配置数計算結果" & yobimoto & ".xlsx"
        Dim _baseFilePath As String
        ' Resolved against the process's current directory.
        _baseFilePath = IO.Path.GetFullPath("..\EXCEL\職員配置数情報入力シート.xlsx")

        If System.IO.File.Exists(_baseFilePath) = False Then
            MessageBox.Show("職員配置数テンプレートファイルが見つかりませんでした。" & vbCrLf, "職員配置数の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returns before any Excel process is started, so there is nothing to clean up.
            Return
        End If

        Dim _tempFilePath As String
        '利用者様環境はフルパスでの操作ができないためフルパスを取得する
        _tempFilePath = IO.Path.GetFullPath("..\EXCEL\tmp_" & strFilePath & ".xlsx")
        ' Works on a copy so the template is never changed. The copy is named tmp_ plus the result
        ' name plus another .xlsx, ending in ".xlsx.xlsx", and an older copy with the same name is
        ' overwritten.
        System.IO.File.Copy(_baseFilePath, _tempFilePath, True)

        'Excelのプロセスが既に起動済みかを確認してからExcelを起動する
        Dim siLast As New List(Of Integer)
        Dim targetId As Integer = 0

        Dim ps() As System.Diagnostics.Process

        ' Snapshot of Excel process ids taken before CreateObject, so the process it starts can be
        ' told apart from ones already running.
        ps = System.Diagnostics.Process.GetProcessesByName("Excel")
        For i As Integer = 0 To ps.Length - 1
            siLast.Add(ps(i).Id)
        Next

        Try
            oExcel = CreateObject("Excel.Application")
        Catch ex As Exception
            oExcel = CreateObject("Excel.Application.15")
        End Try

        ps = System.Diagnostics.Process.GetProcessesByName("Excel")
        For i As Integer = 0 To ps.Length - 1
            ' Any id missing from the snapshot is taken. If several new ones appear the last wins,
            ' and if none appears targetId stays 0.
            If Not (siLast.Contains(ps(i).Id)) Then
                targetId = ps(i).Id
            End If
        Next

        Dim objBook As Object
        Dim objSheet1 As Object
        Dim objSheet2 As Object
        Dim objSheet3 As Object
        Dim objSheet4 As Object

        If oExcel IsNot Nothing Then
            Dim isSheet As Boolean = False
            Dim strSheetName As String = "施設定員実員情報"

            Dim objBook0 = oExcel.Workbooks
            objBook = objBook0.Open(_tempFilePath)

            Dim objSheet0 = objBook.Worksheets
            ' Only the first sheet's name is checked to confirm that the right template was
            ' copied.
            For Each sheet In objBook.Worksheets
                If sheet.Name = strSheetName Then
                    isSheet = True
                End If
            Next

            If isSheet = False Then
                objBook.Save
                oExcel.Quit
                objBook = Nothing
                oExcel = Nothing
                ' Quit, then kill the process found earlier, then wait one second before deleting.
                ' Process.Kill does not wait for the process to exit, and the temporary file may
                ' still be locked until it does.
                System.Diagnostics.Process.GetProcessById(targetId).Kill()
                System.Threading.Thread.Sleep(1000)
                System.IO.File.Delete(_tempFilePath)

                MessageBox.Show("職員配置数情報の作成に失敗しました。" & vbCrLf, "職員配置数情報の出力を中止しました。", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            objSheet1 = objSheet0("施設定員実員情報")
            objSheet2 = objSheet0("施設職員情報")
            objSheet3 = objSheet0("基準配置人数")
            objSheet4 = objSheet0("教職員基準人数")

            Dim objRange0 As Object
            Dim objCells0_0 As Object
            Dim objCells0_1 As Object
            Try
                ' Length of a 2-D array is rows times columns, so a first table with no rows or no
                ' columns counts as no data; only this table is checked. The Return passes through
                ' Finally with oExcel already Nothing, so the kill and delete there are not
                ' repeated.
                If datasheisetsu_teiin_jittsuin.Length = 0 Then
                    objBook.Save
                    oExcel.Quit
                    objBook = Nothing
                    oExcel = Nothing
                    System.Diagnostics.Process.GetProcessById(targetId).Kill()
                    System.Threading.Thread.Sleep(1000)
                    System.IO.File.Delete(_tempFilePath)
                    MsgBox("職員情報：対象データがありません。", MsgBoxStyle.Information, "情報")
                    Return
                End If
                '配列をセルへ設定 
                Dim C0, R0 As Integer
                R0 = 2
                ' As in logExcel, rows come from C0 and columns from R0, so data starts at B3; a 3
                ' by 4 table fills B3:E5.
                C0 = 3 'セルの位置 

                objCells0_0 = objSheet1.Cells(C0, R0) ' 対象セルを設定 
                objCells0_1 = objSheet1.Cells(C0 + UBound(datasheisetsu_teiin_jittsuin, 1), R0 + UBound(datasheisetsu_teiin_jittsuin, 2)) ' 対象範囲の終点を設定 
                objRange0 = objSheet1.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
                objRange0.Value = datasheisetsu_teiin_jittsuin ' 対象範囲に配列を設定 
                objRange0 = Nothing
                objCells0_0 = Nothing
                objCells0_1 = Nothing

                'データシート用にシートを出力

                objCells0_0 = objSheet2.Cells(C0, R0) ' 対象セルを設定 
                objCells0_1 = objSheet2.Cells(C0 + UBound(datasheisetsu_shokuin, 1), R0 + UBound(datasheisetsu_shokuin, 2)) ' 対象範囲の終点を設定 
                objRange0 = objSheet2.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
                objRange0.Value = datasheisetsu_shokuin ' 対象範囲に配列を設定 
                objRange0 = Nothing
                objCells0_0 = Nothing
                objCells0_1 = Nothing

                objCells0_0 = objSheet3.Cells(C0, R0) ' 対象セルを設定 
                objCells0_1 = objSheet3.Cells(C0 + UBound(datakijun_haichi_ninzu, 1), R0 + UBound(datakijun_haichi_ninzu, 2)) ' 対象範囲の終点を設定 
                objRange0 = objSheet3.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
                objRange0.Value = datakijun_haichi_ninzu ' 対象範囲に配列を設定 
                objRange0 = Nothing
                objCells0_0 = Nothing
                objCells0_1 = Nothing

                objCells0_0 = objSheet4.Cells(C0, R0) ' 対象セルを設定 
                objCells0_1 = objSheet4.Cells(C0 + UBound(datakyoshokuin_kijun_ninzu, 1), R0 + UBound(datakyoshokuin_kijun_ninzu, 2)) ' 対象範囲の終点を設定 
                objRange0 = objSheet4.Range(objCells0_0, objCells0_1) ' 対象範囲を設定 
                objRange0.Value = datakyoshokuin_kijun_ninzu ' 対象範囲に配列を設定 

                ' Save writes the temporary copy and SaveAs writes the result to strFilePath. The
                ' copy is deleted in Finally, so only the result remains.
                objBook.Save

                objBook.Saveas(strFilePath)

            Catch ex As Exception
                MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Unlike logExcel, the error is also written to the debug log.
                OutDebugLog(strUser_Id & " " & ex.Message)
            Finally
                If oExcel IsNot Nothing Then
                    oExcel.Quit
                    ' Quit alone can leave the process running, so the process found at start-up
                    ' is killed by id. The one-second wait again comes before the temporary file
                    ' is deleted.
                    System.Diagnostics.Process.GetProcessById(targetId).Kill()
                    System.Threading.Thread.Sleep(1000)
                    System.IO.File.Delete(_tempFilePath)

                End If

                '取得順と逆順に開放
                If Not objRange0 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objRange0)
                    objRange0 = Nothing
                End If
                If Not objCells0_0 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objCells0_0)
                    objCells0_0 = Nothing
                End If
                If Not objCells0_1 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objCells0_1)
                    objCells0_1 = Nothing
                End If

                If Not objSheet1 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objSheet1)
                    objSheet1 = Nothing
                End If
                If Not objSheet2 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objSheet2)
                    objSheet2 = Nothing
                End If
                If Not objSheet3 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objSheet3)
                    objSheet3 = Nothing
                End If
                If Not objSheet4 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objSheet4)
                    objSheet4 = Nothing
                End If

                If Not objBook0 Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(objBook0)
                    objBook0 = Nothing
                End If

                If Not oExcel Is Nothing Then
                    Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                    oExcel = Nothing
                End If

                GC.Collect()
            End Try
            ' Clears the references again on the path where no early Return was taken.
            objBook = Nothing
            oExcel = Nothing
        End If
    End Sub
End Class
