'************************************************************
' Windows API（kernel32 / user32）の代替（スタンドイン）
' Mono では kernel32.dll・user32.dll を読み込めないため、本体が呼ぶ
' GetPrivateProfileString・WritePrivateProfileStringA（INI ファイルの読み書き）と
' SendMessage（WM_SETREDRAW による再描画の切替）を同じ引数のままマネージコードで行う。
'************************************************************
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Public Module Kernel32

    ''' <summary>
    ''' INI ファイルの文字コード（日本語 Windows の ANSI = Shift_JIS）
    ''' </summary>
    Private ReadOnly ANSI As Encoding = Encoding.GetEncoding(932)

    ''' <summary>
    ''' INI ファイルのセクション・キーの値を取得する（GetPrivateProfileString）
    ''' 見つからなければ既定値。値はバッファの大きさ - 1 文字までで、返り値はその文字数。
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                            ByVal lpReturnedString As StringBuilder, ByVal nSize As UInt32, ByVal lpFileName As String) As UInt32
        Dim strValue As String = If(lpDefault, "").TrimEnd()
        Dim lstLines As List(Of String) = ReadIni(lpFileName)
        ' A Nothing section or key just gives the default here, while the real API then lists all
        ' section or key names.
        Dim intKey As Integer = FindKey(lstLines, lpAppName, lpKeyName)
        If intKey >= 0 Then
            strValue = lstLines(intKey).Substring(lstLines(intKey).IndexOf("="c) + 1).Trim()
            '両端の同じ引用符は外す
            If strValue.Length >= 2 AndAlso (strValue(0) = """"c OrElse strValue(0) = "'"c) AndAlso strValue(strValue.Length - 1) = strValue(0) Then
                strValue = strValue.Substring(1, strValue.Length - 2)
            End If
        End If
        If nSize = 0 Then Return 0
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, CInt(nSize - 1))
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return CUInt(strValue.Length)
    End Function

    ''' <summary>
    ''' INI ファイルのセクション・キーに値を書き込む（WritePrivateProfileStringA）
    ''' キーがあれば置き換え、無ければセクションの末尾に、セクションも無ければファイルの末尾に足す。
    ''' ファイルが無ければ作る。成功で 0 以外を返す。
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As UInteger
        Dim lstLines As List(Of String) = ReadIni(lpFileName)
        ' A Nothing value writes an empty key line here, while the real API deletes the key, or
        ' the whole section when the key is Nothing.
        Dim strLine As String = lpKeyName & "=" & lpString
        Dim intKey As Integer = FindKey(lstLines, lpAppName, lpKeyName)
        If intKey >= 0 Then
            lstLines(intKey) = strLine
        Else
            Dim intSection As Integer = lstLines.FindIndex(Function(s) IsSection(s, lpAppName))
            If intSection < 0 Then
                lstLines.Add("[" & lpAppName & "]")
                lstLines.Add(strLine)
            Else
                'セクションの最後のキーの次（空行・次のセクションの前）
                Dim intPos As Integer = intSection + 1
                For i As Integer = intSection + 1 To lstLines.Count - 1
                    If lstLines(i).Trim().StartsWith("[") Then Exit For
                    If lstLines(i).Trim() <> "" Then intPos = i + 1
                Next
                lstLines.Insert(intPos, strLine)
            End If
        End If
        Try
            File.WriteAllText(LocalPath(lpFileName), String.Join(vbCrLf, lstLines) & vbCrLf, ANSI)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return 0
        End Try
        Return 1
    End Function

    ''' <summary>
    ''' Windows のパス（\ 区切り）をこの OS のパスにする
    ''' </summary>
    Private Function LocalPath(ByVal strPath As String) As String
        Return strPath.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Private Function ReadIni(ByVal lpFileName As String) As List(Of String)
        ' A bare file name is looked up in the current directory here, while the real API looks
        ' for it in the Windows directory.
        Dim strPath As String = LocalPath(lpFileName)
        If Not File.Exists(strPath) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(strPath, ANSI))
    End Function

    Private Function IsSection(ByVal strLine As String, ByVal strSection As String) As Boolean
        Dim strTrim As String = strLine.Trim()
        Return strTrim.StartsWith("[") AndAlso strTrim.EndsWith("]") AndAlso
            String.Equals(strTrim.Substring(1, strTrim.Length - 2).Trim(), strSection, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' セクション内のキーの行番号（大文字小文字を区別しない）。無ければ -1。
    ''' </summary>
    Private Function FindKey(ByVal lstLines As List(Of String), ByVal strSection As String, ByVal strKey As String) As Integer
        Dim blnInSection As Boolean = False
        For i As Integer = 0 To lstLines.Count - 1
            Dim strTrim As String = lstLines(i).Trim()
            If strTrim.StartsWith("[") Then
                blnInSection = IsSection(strTrim, strSection)
            ElseIf blnInSection AndAlso strTrim.Contains("=") AndAlso
                String.Equals(strTrim.Substring(0, strTrim.IndexOf("="c)).Trim(), strKey, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

End Module

Public Module User32

    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' ウィンドウにメッセージを送る（SendMessage）。扱うのは WM_SETREDRAW だけで、
    ''' wParam = 0 でコントロールの再配置を止め、0 以外で再開する（描き直しは呼び出し側の Invalidate）。
    ''' Mono の WinForms には描画だけを止める公開の手段が無いため、再配置の停止で代える。
    ''' </summary>
    Public Function SendMessage(ByVal hWnd As HandleRef, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        Dim ctlControl As Control = TryCast(hWnd.Wrapper, Control)
        If msg = WM_SETREDRAW AndAlso ctlControl IsNot Nothing Then
            If wParam = IntPtr.Zero Then
                ctlControl.SuspendLayout()
            Else
                ctlControl.ResumeLayout()
            End If
        End If
        ' Every other message is ignored and gives zero, unlike the real SendMessage, which
        ' delivers any message to the window.
        Return IntPtr.Zero
    End Function

End Module
