' EXPLORER.EXE の代替（スタンドイン）。
' 請求ソフトは出力先のフォルダを Process.Start("EXPLORER.EXE", フォルダ) で開く。この環境にはエクスプローラーが
' ないため、開くよう頼まれたフォルダとその中のファイルを標準出力に書いて終わる（呼び出し側はそのまま続く）。
Module Explorer
    Sub Main(ByVal args As String())
        Dim folder As String = String.Join(" ", args)
        Console.WriteLine(folder)
        If IO.Directory.Exists(folder) Then
            For Each f As String In IO.Directory.GetFileSystemEntries(folder)
                Console.WriteLine("  " & IO.Path.GetFileName(f))
            Next
        End If
    End Sub
End Module
