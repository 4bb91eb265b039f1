' Writes debug messages to a log file, the console or a message box, depending on a shared output
' type, and rotates the log file by size. OutStartLog and OutEndLog prefix each entry with the
' calling method's name and pass it to OutDebugLog. For file output, OutDebugLog first creates the
' log directory if needed. It then hands a time-stamped line to WriteDebugText, which renumbers
' the seikyu_softN.log backups, rotates the main file when it is over the configured size and then
' appends the line. All state is shared, so the output type, directory and encoding settings apply
' to the whole process.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Configuration
Imports System.Text

Public Class LogClass 'ログ出力クラス
    ''' <summary>
    ''' Encoding name looked up with Encoding.GetEncoding for every append in WriteDebugText.
    ''' </summary>
    Private Shared _LogEncoding As String = "shift_jis"
    Public Shared Property LogEncoding() As String
        Get
            Return _LogEncoding
        End Get
        Set(ByVal Value As String)
            _LogEncoding = Value
        End Set
    End Property

    ''' <summary>
    ''' StackFrame(1) skips this method's own frame, so the name returned is that of the method that
    ''' called GetMethod.
    ''' </summary>
    Public Shared Function GetMethod() As String
        Dim oStackFrame As New StackFrame(1)
        Return oStackFrame.GetMethod().Name
    End Function

    ''' <summary>
    ''' Builds "&lt;caller&gt; &lt;point&gt; start", with the caller name taken from frame 1, and
    ''' adds the point text only when it is not empty. Whether anything is written depends on the
    ''' current DebugLogType.
    ''' </summary>
    Public Shared Sub OutStartLog(Optional ByVal StrPointName As Object = "")
        Dim oStackFrame As New StackFrame(1)
        Dim StrText As String = oStackFrame.GetMethod().Name
        If StrPointName <> "" Then
            StrText &= " " & StrPointName
        End If
        StrText &= " start"
        'ログ出力
        OutDebugLog(StrText)
    End Sub
    ''' <summary>
    ''' Same format as OutStartLog, with " end" in place of " start".
    ''' </summary>
    Public Shared Sub OutEndLog(Optional ByVal StrPointName As String = "")
        Dim oStackFrame As New StackFrame(1)
        Dim StrText As String = oStackFrame.GetMethod().Name
        If StrPointName <> "" Then StrText &= " " & StrPointName
        StrText &= " end"
        'ログ出力
        OutDebugLog(StrText)
    End Sub
    ''' <summary>
    ''' Sends one message by _DebugLogType. 1 appends a line prefixed with "yyyy/MM/dd HH:mm:ss " to
    ''' the log file, and 2 writes that same line to the console. 3 shows the bare text in a message
    ''' box titled strCaption (default 情報), and 0 or any other value drops the message.
    ''' </summary>
    Public Shared Sub OutDebugLog(ByVal StrOutText As String, Optional ByVal strCaption As String = "")

        If strCaption = "" Then
            strCaption = "情報"
        End If

        Select Case _DebugLogType
            Case 0 'なにもなし
            Case 1 'ログファイル出力
                ' The directory is created on demand before every file write, because
                ' WriteDebugText lists its files with Directory.GetFiles, which throws on a
                ' missing directory.
                If Directory.Exists(_DebugLogName) = False Then
                    MkDir(_DebugLogName)
                End If
                WriteDebugText(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)
            Case 2 'コンソール出力
                Console.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss ") & StrOutText)
            Case 3 'ウィンドウ出力
                MsgBox(StrOutText, MsgBoxStyle.Information, strCaption)
        End Select
    End Sub
    ''' <summary>
    ''' Starts at 0, so nothing is logged until a caller sets DebugLogType.
    ''' </summary>
    Private Shared _DebugLogType As Integer = 0
    ''' <summary>
    ''' Exposed as String but stored as Integer, so the value set is converted implicitly. The
    ''' setter reports the change with the new type already in effect: setting 1 writes the message
    ''' to the file, while setting 0 writes nothing.
    ''' </summary>
    Public Shared Property DebugLogType() As String
        Get
            Return _DebugLogType
        End Get
        Set(ByVal Value As String)
            _DebugLogType = Value
            OutDebugLog("デバッグログの出力タイプを設定" & _DebugLogType & "にしました")
        End Set
    End Property
    ''' <summary>
    ''' A directory, not a file, ending in a backslash because file names are joined to it by plain
    ''' concatenation; it is built from the executable's folder when the class is initialized.
    ''' </summary>
    Private Shared _DebugLogName As String = System.Windows.Forms.Application.StartupPath & "\log\" 'デバッグログファイル

    Public Shared Function GetDebugLogName() As String 'デバッグログファイル名を返す
        Return _DebugLogName & "seikyu_soft.log"
    End Function
    ''' <summary>
    ''' A new value also needs a trailing separator for the same reason; the setter then reports the
    ''' full file path through the current output type.
    ''' </summary>
    Public Shared Property DebugLogName() As String
        Get
            Return _DebugLogName
        End Get
        Set(ByVal Value As String)
            _DebugLogName = Value
            OutDebugLog(GetDebugLogName() & "にデバッグログの出力を開始しました")
        End Set
    End Property
    ''' <summary>
    ''' Keeps the numbered backups contiguous, rotates by size, then appends StrOutText. arn
    ''' collects the backup numbers found; it starts as {0}, so arn(0) = 0 later means no backups
    ''' exist.
    ''' </summary>
    Private Shared Sub WriteDebugText(ByVal StrOutText As String)
        Dim j As Integer
        Dim arn(0) As Integer
        Dim i As Integer = 0
        Dim r1 As New System.Text.RegularExpressions.Regex("seikyu_soft[0-9]+\.log$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim r2 As New System.Text.RegularExpressions.Regex("[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        j = Directory.GetFiles(_DebugLogName).Length
        ' r1 takes the trailing seikyu_softN.log part of each path, and r2 takes the first digit
        ' run in it, which is N because the fixed part has no digits. Sorting inside the loop
        ' keeps arn ascending, e.g. files 5 and 2 give {2, 5}.
        For Each f1 As String In Directory.GetFiles(_DebugLogName)
            If r1.Match(f1).Value <> "" Then
                ReDim Preserve arn(i)
                arn(i) = Integer.Parse(r2.Match(r1.Match(f1).Value).Value)
                i = i + 1
            End If
            Array.Sort(arn)
        Next f1

        ' Gap filling runs when there are several backups or a single one numbered above 1. Empty
        ' files are created for every missing number below the highest, e.g. backups {3, 6} lead
        ' to new empty files 1, 2, 4 and 5, so the shift loops below find every name they move.
        If arn.Length <> 1 OrElse arn(0) > 1 Then
            If arn(0) <> 1 Then
                For y As Integer = 1 To Integer.Parse(arn(0)) - 1
                    Dim fs As FileStream = File.Create(_DebugLogName & "seikyu_soft" & y & ".log")
                    fs.Close()
                Next
            End If


            For k As Integer = 0 To arn.Length - 2
                If arn(k + 1) - arn(k) <> 1 Then
                    For x As Integer = 1 To (arn(k + 1) - arn(k)) - 1
                        Dim fs As FileStream = File.Create(_DebugLogName & "seikyu_soft" & arn(k) + x & ".log")
                        fs.Close()
                    Next
                End If
            Next k
        End If

        ' LogFileSize is a byte limit compared with the file length, and Rotate is how many
        ' backups to keep, with 0 meaning no limit.
        Dim LogFileSize As String = ConfigurationManager.AppSettings.Item("LogFileSize") '設定ファイル内に追加しておくこと。
        Dim Rotate As Integer = ConfigurationManager.AppSettings.Item("Rotate") 'ログファイルのローテート数

        ' A size of 0 leaves the sub here, before the append, so nothing reaches the file.
        If LogFileSize = CDbl("0") Then Exit Sub


        If File.Exists(_DebugLogName & "seikyu_soft.log") Then
            'ログファイルがすでに存在している場合の処理
            Dim graphicsFile As FileInfo = New FileInfo(_DebugLogName & "seikyu_soft.log")
            Dim length As Long = graphicsFile.Length

            ' Rotation is checked before appending, so the main file can pass the limit by the
            ' line written now and is then rotated on the next call. With Rotate = 0, every backup
            ' is shifted up one number and none is removed.
            If Rotate = 0 Then
                If length > CDbl(LogFileSize) Then
                    Try
                        If arn(0) = 0 Then
                            File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                        Else
                            ' Moves run from the highest number down so each target name is
                            ' already free, e.g. 3→4, 2→3, 1→2, then the current file →1.
                            ' The last entry of the sorted arn serves as the highest number
                            ' once the gaps are filled.
                            For k As Integer = arn(arn.Length - 1) To 1 Step -1
                                File.Move(_DebugLogName & "seikyu_soft" & k & ".log", _DebugLogName & "seikyu_soft" & k + 1 & ".log")
                            Next k
                            File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                        End If
                    Catch ex As Exception
                        ' A failed move is only shown in a message box; the line is still appended
                        ' below.
                        MsgBox(ex.Message)
                    End Try

                End If
            Else
                If length > CDbl(LogFileSize) Then '設定したファイルのサイズ以上の書き込みが発生したらファイルのローテート
                    ' When the highest backup has reached Rotate, the file numbered Rotate is
                    ' deleted and only 1 to Rotate - 1 are shifted. For example, Rotate = 3 with
                    ' backups 1 to 3 deletes 3 and moves 2→3, 1→2, main→1. Backups numbered above
                    ' Rotate keep their names.
                    If arn(arn.Length - 1) >= Rotate Then
                        Try
                            File.Delete(_DebugLogName & "seikyu_soft" & Rotate & ".log")

                            For k As Integer = Rotate - 1 To 1 Step -1
                                File.Move(_DebugLogName & "seikyu_soft" & k & ".log", _DebugLogName & "seikyu_soft" & k + 1 & ".log")
                            Next k
                            File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                    Else
                        ' Fewer backups than Rotate, or none: everything is shifted as in the
                        ' unlimited case.
                        Try
                            If arn(0) = 0 Then
                                File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                            Else
                                For k As Integer = arn(arn.Length - 1) To 1 Step -1
                                    File.Move(_DebugLogName & "seikyu_soft" & k & ".log", _DebugLogName & "seikyu_soft" & k + 1 & ".log")
                                Next k
                                File.Move(_DebugLogName & "seikyu_soft.log", _DebugLogName & "seikyu_soft1.log")
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                End If

            End If
        End If

        Try '追加書き込み
            ' Opened in append mode and disposed after each line, so no handle stays open between
            ' calls; each entry ends with CRLF.
            Using sw As New StreamWriter(GetDebugLogName(), True, System.Text.Encoding.GetEncoding(LogEncoding))
                sw.Write(StrOutText + "" & ControlChars.CrLf)
                sw.Close()
            End Using
        Catch ex As IOException
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
