'************************************************************
' EXPLORER.EXE（Windows のエクスプローラー）の代替（スタンドイン）
' 本体は Process.Start("EXPLORER.EXE", フォルダ) で賃金改善などのフォルダを開く。
' 引数のフォルダにあるフォルダ・ファイルの一覧を表示する。
'************************************************************
Public Class Explorer
    Inherits Form

    Public Sub New(ByVal strFolder As String)
        Dim lstFiles As New ListBox With {.Dock = DockStyle.Fill, .Font = New Font("IPAGothic", 10)}
        If IO.Directory.Exists(strFolder) Then
            For Each strEntry As String In IO.Directory.GetFileSystemEntries(strFolder)
                lstFiles.Items.Add(IO.Path.GetFileName(strEntry))
            Next
        End If
        Me.Controls.Add(lstFiles)
        Me.Text = IO.Path.GetFullPath(strFolder)
        Me.Size = New Size(600, 400)
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Dim strFolder As String = String.Join(" ", args).Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
        Application.Run(New Explorer(If(strFolder = "", ".", strFolder)))
    End Sub

End Class
