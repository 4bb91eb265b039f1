'************************************************************
' FZCLIENT.exe（請求データ送信クライアント）の代替（スタンドイン）
' 本体（請求データ作成、TransmissionFlg = 1）は ..\CSV に施設ごとの請求データ
' <施設番号>_<請求年月>(<年月>[-<年月>]).zip（中身は同名の CSV）を作ってからこれを起動し、
' ..\CSV\Result.txt ができるのを待って送信結果を読む。
' 送信はせず、見つけたデータの施設番号（13桁）と、レコード 2 の年月ごとに
' 「施設番号＋年月,OK」の行を Result.txt（Shift_JIS）に書く。
'************************************************************
Imports System.IO
Imports System.Text
Imports System.IO.Compression

Public Module FzClient

    Private ReadOnly SJIS As Encoding = Encoding.GetEncoding(932)

    Public Sub Main()
        '本体と同じく、作業フォルダ（カレントディレクトリ）と並ぶ CSV フォルダ
        Dim strCsvDir As String = Path.Combine("..", "CSV")
        Dim lstResult As New List(Of String)

        For Each strFile As String In Directory.GetFiles(strCsvDir)
            Dim strName As String = Path.GetFileName(strFile)
            Dim strExt As String = Path.GetExtension(strFile).ToLower()
            If strName.IndexOf("_"c) <> 13 OrElse (strExt <> ".zip" AndAlso strExt <> ".csv") Then Continue For

            For Each strMonth As String In ReadMonths(strFile, strExt)
                Dim strLine As String = strName.Substring(0, 13) & strMonth & ",OK"
                If Not lstResult.Contains(strLine) Then lstResult.Add(strLine)
            Next
        Next

        File.WriteAllText(Path.Combine(strCsvDir, "Result.txt"), String.Join(vbCrLf, lstResult) & vbCrLf, SJIS)
    End Sub

    ''' <summary>
    ''' 請求データのレコード 2（"2","年月",...）の年月を並べて返す
    ''' </summary>
    Private Function ReadMonths(ByVal strFile As String, ByVal strExt As String) As List(Of String)
        Dim lstText As New List(Of String)
        If strExt = ".zip" Then
            Using zip As New ZipArchive(File.OpenRead(strFile), ZipArchiveMode.Read)
                For Each entry As ZipArchiveEntry In zip.Entries
                    Using sr As New StreamReader(entry.Open(), SJIS)
                        lstText.Add(sr.ReadToEnd())
                    End Using
                Next
            End Using
        Else
            lstText.Add(File.ReadAllText(strFile, SJIS))
        End If

        Dim lstMonths As New List(Of String)
        For Each strText As String In lstText
            For Each strLine As String In strText.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim strFields As String() = strLine.Split(","c)
                If strFields.Length > 1 AndAlso strFields(0).Trim(""""c) = "2" Then
                    Dim strMonth As String = strFields(1).Trim(""""c)
                    If Not lstMonths.Contains(strMonth) Then lstMonths.Add(strMonth)
                End If
            Next
        Next
        Return lstMonths
    End Function

End Module
