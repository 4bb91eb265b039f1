'************************************************************
' notepad.exe（Windows のメモ帳）の代替（スタンドイン）
' 本体は Process.Start("notepad.exe", ファイル) でエラー内容の CSV を開く。
' 引数のファイルを Shift_JIS（BOM があればその文字コード）で読み、読み取り専用で表示する。
'************************************************************
Public Class Notepad
    Inherits Form

    Public Sub New(ByVal strFile As String)
        Dim txtText As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Font = New Font("IPAGothic", 10)}
        If strFile <> "" AndAlso IO.File.Exists(strFile) Then
            txtText.Text = IO.File.ReadAllText(strFile, System.Text.Encoding.GetEncoding(932))
        End If
        Me.Controls.Add(txtText)
        Me.Text = IO.Path.GetFileName(strFile) & " - メモ帳"
        Me.Size = New Size(800, 600)
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Dim strFile As String = String.Join(" ", args).Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
        Application.Run(New Notepad(strFile))
    End Sub

End Class
