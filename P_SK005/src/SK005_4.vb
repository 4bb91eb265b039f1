' Fills a report viewer when the form loads. It reads every row of a PostgreSQL report view and
' builds five header values from today's date, a facility-type code and the first row. It then
' copies each fetched row, with those header values repeated, into the first table of SK005_DS,
' which rvSK005_4 renders. Any failure is shown in a message box, and the report is still
' refreshed with whatever rows were added before it.
Imports P_SK005.Module1
Imports Npgsql
Imports NpgsqlTypes
Imports Microsoft.Reporting.WinForms
Imports System.Text
Public Class SK005_4

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'DB接続
        Dim ConectionString As String = DBCONNECTION
        ' The connection is never opened here; the adapter's Fill opens it and closes it again
        ' when it finds it closed.
        Dim Mycon As New NpgsqlConnection(ConectionString)
        Dim MyCommand As New NpgsqlCommand
        Dim culture As New System.Globalization.CultureInfo("ja-JP")
        culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        Try
            Dim sb As StringBuilder

            sb = New StringBuilder()
            ' The first row of this ordering supplies the header values below, so changing the
            ' ORDER BY changes the header as well as the row order.
            sb.Append("SELECT * FROM RPT_GETSUJJI_SEIKYU_JISSEKI ORDER BY ROW_FLG,SEIKYU_DATE,SHIKYUTAISYO_DATE,DATATYPE DESC ")

            Dim ds As DataSet = New DataSet()
            Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter(sb.ToString(), Mycon)
            da.Fill(ds, "work_table")

            ' With no rows, the first-row read below throws, the catch shows the message, and
            ' the report refreshes with no rows.
            Dim intRecCnt As Integer = ds.Tables(0).Rows.Count
            Dim intKojinGyoseiShori As Integer = 0
            '個人行政処理再更新日
            If intRecCnt >= 2 AndAlso ds.Tables(0).Rows(intRecCnt - 2)(2).ToString = "1" Then
                intKojinGyoseiShori = 1
            End If

            ' strHakkoDate holds the five values repeated on every report row; strTemp holds
            ' per-row values, and only some of its slots are ever filled.
            Dim strHakkoDate(4) As String
            Dim strTemp(13) As String

            '帳票出力日取得
            strHakkoDate(0) = normalizeYMD("today", 1)

            ' A code outside 01 to 12 leaves strHakkoDate(1) as Nothing, and that goes into every
            ' report row as is.
            Select Case strShisetsuSyuruiCD
                Case "01"
                    strHakkoDate(1) = "保育所"
                Case "02"
                    strHakkoDate(1) = "幼稚園"
                Case "03"
                    strHakkoDate(1) = "幼保連携型認定こども園"
                Case "04"
                    strHakkoDate(1) = "幼稚園型認定こども園"
                Case "05"
                    strHakkoDate(1) = "保育所型認定こども園"
                Case "06"
                    strHakkoDate(1) = "地方裁量型認定こども園"
                Case "07"
                    strHakkoDate(1) = "小規模保育（Ａ型）"
                Case "08"
                    strHakkoDate(1) = "小規模保育（Ｂ型）"
                Case "09"
                    strHakkoDate(1) = "小規模保育（Ｃ型）"
                Case "10"
                    strHakkoDate(1) = "家庭的保育"
                Case "11"
                    strHakkoDate(1) = "居宅訪問型保育"
                Case "12"
                    strHakkoDate(1) = "事業所内保育"
            End Select

            ' The header takes columns 1, 22 and 20 from the first row only; these columns in
            ' later rows are ignored.
            strHakkoDate(2) = ds.Tables(0).Rows(0)(1).ToString
            strHakkoDate(3) = ds.Tables(0).Rows(0)(22).ToString
            strHakkoDate(4) = ds.Tables(0).Rows(0)(20).ToString
            Dim intLoopCnt As Integer

            ' Adds one report row per fetched row, in query order; the dates in columns 23 and 24
            ' go through normalizeYMD with modes 3 and 2.
            For intLoopCnt = 0 To intRecCnt - 1
                strTemp(0) = normalizeYMD(ds.Tables(0).Rows(intLoopCnt)(23).ToString, 3)
                strTemp(1) = normalizeYMD(ds.Tables(0).Rows(intLoopCnt)(24).ToString, 2)
                strTemp(2) = ds.Tables(0).Rows(intLoopCnt)(25).ToString
                strTemp(3) = ds.Tables(0).Rows(intLoopCnt)(26).ToString
                strTemp(4) = ds.Tables(0).Rows(intLoopCnt)(27).ToString
                strTemp(5) = ds.Tables(0).Rows(intLoopCnt)(28).ToString
                strTemp(6) = ds.Tables(0).Rows(intLoopCnt)(29).ToString
                strTemp(7) = ds.Tables(0).Rows(intLoopCnt)(30).ToString
                strTemp(9) = ds.Tables(0).Rows(intLoopCnt)(33).ToString
                strTemp(11) = ds.Tables(0).Rows(intLoopCnt)(35).ToString

                ' Values are matched to report columns by position, 19 in all: strTemp(6) comes
                ' before strTemp(5), and empty strings fill five positions. Adding or moving an
                ' argument shifts every later report column.
                SK005_DS.Tables(0).Rows.Add(strHakkoDate(0),
                                            strHakkoDate(1),
                                            strHakkoDate(2),
                                            strHakkoDate(3),
                                            strHakkoDate(4),
                                            strTemp(0),
                                            strTemp(1),
                                            strTemp(2),
                                            strTemp(3),
                                            strTemp(4),
                                            strTemp(6),
                                            strTemp(5),
                                            strTemp(7),
                                            "",
                                            "",
                                            strTemp(9),
                                            "",
                                            strTemp(11),
                                            "")
            Next
        Catch ex As Exception
            'エラーメッセージ出力
            MessageBox.Show("エラーが発生しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs whether or not loading failed. The report refresh after this block also
            ' runs after an error and shows any rows added before it.
            MyCommand.Dispose()
            Mycon.Close()
        End Try
        'レポート表示
        Me.rvSK005_4.RefreshReport()
    End Sub
End Class
