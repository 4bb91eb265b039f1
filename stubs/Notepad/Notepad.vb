' notepad.exe の代替（スタンドイン）。
' 請求ソフトはエラーの一覧やログを Process.Start("notepad.exe", ファイル) で見せる。この環境にはメモ帳がないため、
' 頼まれたファイルの中身（Shift_JIS）を標準出力（UTF-8）に書いて終わる（呼び出し側はそのまま続く）。
' Mono は引数を sh のように区切るので、..\log\… のバックスラッシュは呼び出し側が "" で囲んだ時だけ届く。
Module Notepad
    Sub Main(ByVal args As String())
        Console.OutputEncoding = New System.Text.UTF8Encoding(False)
        Dim file As String = String.Join(" ", args)
        Console.WriteLine(file)
        If IO.File.Exists(file) Then
            Console.WriteLine(IO.File.ReadAllText(file, System.Text.Encoding.GetEncoding(932)))
        End If
    End Sub
End Module
