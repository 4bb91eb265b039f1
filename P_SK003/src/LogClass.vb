' Provides shared, process-wide debug logging. OutStartLog and OutEndLog tag a message with the
' calling method's name and pass it to OutDebugLog, which sends each message by DebugLogType to
' nowhere, a rotating log file, the console or a message box. File output goes through
' WriteDebugText. It first renumbers existing seikyu_soft<N>.log files into an unbroken series
' from 1, then rotates seikyu_soft.log once it exceeds the LogFileSize app setting, keeping at
' most Rotate numbered files, and finally appends the line. All state lives in shared fields, so
' settings changed through the properties affect every caller.
Imports System.Configuration
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class LogClass

    Private Shared _LogEncoding As String = "shift_jis"

    Public Shared Property LogEncoding() As String
        Get
            Return _LogEncoding
        End Get
        Set(ByVal value As String)
            _LogEncoding = value
        End Set
    End Property

    Public Shared Function GetMethod() As String
        ' Frame 1 is the caller of GetMethod, so the result is the name of the method that invoked
        ' it, not GetMethod itself.
        Return New StackFrame(1).GetMethod().Name
    End Function

    Public Shared Sub OutStartLog(Optional ByVal StrPointName As Object = "")

        Dim StrMethod As String
        ' Frame 1 here is the method that called OutStartLog, so the start line names the method
        ' being logged; OutEndLog does the same for its end line.
        StrMethod = New StackFrame(1).GetMethod().Name
        If StrPointName <> "" Then
            StrMethod = StrMethod & " " & StrPointName
        End If

        StrMethod = StrMethod & " start"
        OutDebugLog(StrMethod, "")

    End Sub

    Public Shared Sub OutEndLog(Optional ByVal StrPointName As String = "")

        Dim StrMethod As String
        StrMethod = New StackFrame(1).GetMethod().Name

        If StrPointName <> "" Then
            StrMethod = StrMethod & " " & StrPointName
        End If

        StrMethod = StrMethod & " end"
        OutDebugLog(StrMethod, "")

    End Sub

#Region "デバッグログ出力"

    Public Shared Sub OutDebugLog(ByVal StrOutText As String, Optional ByVal strCaption As String = "")

        ' The caption is only used by the message-box output type.
        If strCaption = "" Then
            strCaption = "情報"
        End If

        ' 0 disables output, 1 appends to the rotating file, 2 writes to the console and 3 shows a
        ' message box; any other value writes nothing. Only types 1 and 2 add a timestamp prefix.
        Select Case _DebugLogType
            Case 0
            Case 1
                ' The directory must exist before WriteDebugText lists its files and appends to
                ' the log.
                If Not Directory.Exists(_DebugLogName) Then
                    MkDir(_DebugLogName)
                End If
                WriteDebugText(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)
            Case 2
                Console.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)
            Case 3
                MsgBox(StrOutText, MsgBoxStyle.Information, strCaption)
        End Select

    End Sub

    Private Shared _DebugLogType As Integer = 0

    Public Shared Property DebugLogType() As String
        Get
            Return (_DebugLogType)
        End Get
        Set(ByVal value As String)
            ' The notice is logged after the assignment, so it goes to the newly selected
            ' destination.
            _DebugLogType = value
            OutDebugLog("デバッグログの出力タイプを設定" & _DebugLogType & "にしました")
        End Set
    End Property

    ''' <summary>
    ''' Used as a directory prefix with every file name appended directly, so a value set through
    ''' DebugLogName must end with a path separator.
    ''' </summary>
    Private Shared _DebugLogName As String = Application.StartupPath & "\log\"

    Public Shared Function GetDebugLogName() As String
        Return _DebugLogName & "seikyu_soft.log"
    End Function

    Public Shared Property DebugLogName() As String
        Get
            Return (_DebugLogName)
        End Get
        Set(ByVal value As String)
            _DebugLogName = value
            OutDebugLog(GetDebugLogName() & "にデバッグログの出力を開始しました")
        End Set
    End Property

    Private Shared Sub WriteDebugText(ByVal StrOutText As String)

        Dim i, LogNameCountStartNumber, LogNameCount, j, k, LogCount As Integer, Logfiles As String
        Dim LogFileArray(0) As Integer
        ' Matches numbered rotation files at the end of the full path; the second regex then takes
        ' the digits from that match, e.g. seikyu_soft12.log gives 12.
        Dim ogNameNumberRegex As Regex = New Regex("seikyu_soft[0-9]+\.log$", RegexOptions.IgnoreCase)
        Dim ogNameCountRegex As Regex = New Regex("[0-9]+", RegexOptions.IgnoreCase)
        Dim LogFileSize As String
        Dim LogNumber As Integer

        '最初にログファイルの数始めを数える
        i = 0
        LogNameCountStartNumber = 0
        LogCount = Directory.GetFiles(_DebugLogName).Length 'ログファイル数を取得
        For Each Logfiles In Directory.GetFiles(_DebugLogName)
            If Not ogNameNumberRegex.Match(Logfiles).Value = "" Then
                ' Element 0 starts at 0 and is overwritten by the first match, so a result of {0}
                ' means no numbered files exist.
                ReDim Preserve LogFileArray(i)
                LogFileArray(i) = Integer.Parse(ogNameCountRegex.Match(ogNameNumberRegex.Match(Logfiles).Value).Value)
                i = i + 1
            End If
        Next
        Array.Sort(LogFileArray) 'ログファイル末尾の数値で昇順にならべる
        ' Fills gaps so numbered files run from 1 to the highest. For found numbers {3, 5}, empty
        ' files 1, 2 and 4 are created and the array becomes {1,2,3,4,5}. A lone {0} or {1} needs
        ' no work and is skipped.
        If LogFileArray.Length <> 1 OrElse LogFileArray(0) > 1 Then
            If LogFileArray(0) <> 1 Then
                For j = 1 To LogFileArray(0) - 1
                    Dim sw1 As FileStream = File.Create(_DebugLogName & "seikyu_soft" & j & ".log") 'ログファイルの作成
                    sw1.Close()
                Next
            End If
            For k = 0 To LogFileArray.Length - 2
                If LogFileArray(k + 1) - LogFileArray(k) <> 1 Then
                    For LogNumber = 1 To (LogFileArray(k + 1) - LogFileArray(k) - 1)
                        Dim sw1 As FileStream = File.Create(_DebugLogName & "seikyu_soft" & LogFileArray(k) + LogNumber & ".log") 'ログファイルの作成
                        sw1.Close()
                    Next
                End If
            Next
            ' After filling, the array holds 1..HighestNumber, so its length equals the count of
            ' numbered files that the rotation below relies on.
            Dim HighestNumber As Integer = LogFileArray(LogFileArray.Length - 1)
            ReDim LogFileArray(HighestNumber - 1)
            For LogNumber = 1 To HighestNumber
                LogFileArray(LogNumber - 1) = LogNumber
            Next
        End If

        LogFileSize = ConfigurationManager.AppSettings("LogFileSize") 'ログの大きさ
        LogNameCount = ConfigurationManager.AppSettings("Rotate") 'ログを残す数

        ' A size limit of 0 returns before the write, so no line reaches the file at all.
        If LogFileSize = 0 Then
            Exit Sub
        End If

        If File.Exists(_DebugLogName & "seikyu_soft.log") Then
            Dim pFileInfo As FileInfo = New FileInfo(_DebugLogName & "seikyu_soft.log")

            ' A Rotate of 0 keeps every rotated file.
            If LogNameCount = 0 Then 'ログファイルがいくつ設定されていない場合(無制限)
                If pFileInfo.Length > LogFileSize Then
                    Try
                        If LogFileArray(0) = 0 Then
                            File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                        Else
                            ' Files shift from the highest number down so each move's target name
                            ' is already free. With 1 and 2 present, 2 becomes 3, 1 becomes 2,
                            ' then the current log becomes 1.
                            For LogNumber = LogFileArray.Length To 1 Step -1
                                File.Move(_DebugLogName & "seikyu_soft" & LogNumber & ".log", _DebugLogName & "seikyu_soft" & LogNumber + 1 & ".log")
                            Next
                            File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            Else
                If pFileInfo.Length > LogFileSize Then
                    ' Once the limit is reached, the file numbered Rotate is deleted and the lower
                    ' ones shift up. With Rotate 3, file 3 is dropped, 2 becomes 3, 1 becomes 2
                    ' and the current log becomes 1. Files numbered above Rotate are left as they
                    ' are.
                    If LogFileArray.Length >= LogNameCount Then
                        Try
                            File.Delete(_DebugLogName & "seikyu_soft" & LogNameCount & ".log")
                            For LogNumber = LogNameCount - 1 To 1 Step -1
                                File.Move(_DebugLogName & "seikyu_soft" & LogNumber & ".log", _DebugLogName & "seikyu_soft" & LogNumber + 1 & ".log")
                            Next
                            File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else
                        Try
                            ' Below the limit, rotation keeps every file, exactly as in the
                            ' unlimited case.
                            If LogFileArray(0) = 0 Then
                                File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                            Else
                                For LogNumber = LogFileArray.Length To 1 Step -1
                                    File.Move(_DebugLogName & "seikyu_soft" & LogNumber & ".log", _DebugLogName & "seikyu_soft" & LogNumber + 1 & ".log")
                                Next
                                File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                    End If
                End If
            End If

        End If

        Try
            ' Appends using the encoding named by LogEncoding, shift_jis unless changed; the file
            ' is created if it does not exist, as happens right after a rotation.
            Dim objEnc As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(LogEncoding)
            Using sw As StreamWriter = New StreamWriter _
            (GetDebugLogName, True, objEnc)
                sw.Write(StrOutText & vbCrLf)
                sw.Close()
            End Using
        Catch ex As IOException
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region
End Class
