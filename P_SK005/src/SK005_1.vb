' Loads the billing-record rows for the kindergarten variant of the report into the form's report
' dataset when the form opens. Every row of RPT_GETSUJJI_SEIKYU_JISSEKI is read in a fixed sort
' order. Five header values are set once: the printed date, the fixed facility label and two
' columns of the first row. Each row then adds one report line that combines those header values
' with its own detail columns. The report viewer is refreshed after the Try block, so it is
' redrawn even when loading failed.
Imports System.Data
Imports Npgsql
Imports System.Text
Imports System.Globalization
Public Class SK005_1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim DBCon As New NpgsqlConnection(DBCONNECTION)
        Dim DBCom As New NpgsqlCommand()
        Dim strDATATYPE As Integer
        Dim strRowCount As Integer        'データ保持行数
        Dim selectstr As StringBuilder
        Dim strZenjitsu(0 To 4) As String
        Dim strCOLDATA(0 To 13) As String
        Dim DataAdapter As NpgsqlDataAdapter
        Dim DS As DataSet
        Dim i As Integer
        Dim ci As CultureInfo = New CultureInfo("ja-JP") '和暦表示設定のため、日本のカルチャーインスタンスを作ります
        ci.DateTimeFormat.Calendar = New JapaneseCalendar() '日付表示を和暦にする


        Try

            selectstr = New StringBuilder
            ' The sort order decides which row supplies the header values (the first one). It also
            ' sets the order of the report lines, because rows are added in the order they are
            ' returned.
            selectstr.Append("SELECT * FROM RPT_GETSUJJI_SEIKYU_JISSEKI ORDER BY ROW_FLG,V_SEIKYU_DATE,SHIKYUTAISYO_DATE,DATATYPE DESC ")
            DS = New DataSet
            DataAdapter = New NpgsqlDataAdapter(selectstr.ToString, DBCon)
            ' If the connection is closed, Fill opens it for the query and closes it again, so the
            ' Close in Finally is harmless either way.
            DataAdapter.Fill(DS, "work_table")
            strRowCount = DS.Tables(0).Rows.Count         'データ保持行数を取得する

            strDATATYPE = 0
            If strRowCount >= 2 AndAlso DS.Tables(0).Rows(strRowCount - 2).Item(2).ToString = "1" Then
                strDATATYPE = 1
            End If

            '編集データの保持と編集データのクリア
            strZenjitsu(0) = normalizeYMD("today", 1)
            strZenjitsu(1) = "幼稚園"
            ' Rows(0) throws when the table is empty, and the Catch block then shows the message
            ' with no lines added.
            strZenjitsu(2) = DS.Tables(0).Rows(0).Item(1).ToString
            strZenjitsu(3) = DS.Tables(0).Rows(0).Item(22).ToString

            strZenjitsu(4) = DS.Tables(0).Rows(0).Item(20).ToString

            For i = 0 To strRowCount - 1
                '編集データの保持と編集データのクリア
                strCOLDATA(0) = normalizeYMD(DS.Tables(0).Rows(i).Item(23).ToString, 3)
                strCOLDATA(1) = normalizeYMD(DS.Tables(0).Rows(i).Item(24).ToString, 2)
                strCOLDATA(2) = DS.Tables(0).Rows(i).Item(25).ToString
                strCOLDATA(3) = DS.Tables(0).Rows(i).Item(26).ToString
                strCOLDATA(4) = DS.Tables(0).Rows(i).Item(27).ToString
                strCOLDATA(5) = DS.Tables(0).Rows(i).Item(28).ToString
                strCOLDATA(6) = DS.Tables(0).Rows(i).Item(29).ToString

                strCOLDATA(7) = DS.Tables(0).Rows(i).Item(30).ToString

                strCOLDATA(8) = DS.Tables(0).Rows(i).Item(32).ToString
                strCOLDATA(9) = DS.Tables(0).Rows(i).Item(33).ToString
                strCOLDATA(10) = DS.Tables(0).Rows(i).Item(34).ToString
                strCOLDATA(11) = DS.Tables(0).Rows(i).Item(35).ToString
                strCOLDATA(12) = DS.Tables(0).Rows(i).Item(36).ToString
                ' Values fill SK005_DS columns by position, so this list must follow the table's
                ' column order. Columns 29 and 28 are passed swapped, column 31 is never read, and
                ' an empty string fills the slot after column 30.
                Me.SK005_DS.Tables(0).Rows.Add(strZenjitsu(0), strZenjitsu(1), strZenjitsu(2), strZenjitsu(3), strZenjitsu(4), strCOLDATA(0), strCOLDATA(1), strCOLDATA(2), strCOLDATA(3), strCOLDATA(4), strCOLDATA(6), strCOLDATA(5), strCOLDATA(7), "", strCOLDATA(8), strCOLDATA(9), strCOLDATA(10), strCOLDATA(11), strCOLDATA(12))
            Next
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。" + vbCrLf +
                ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            DBCom.Dispose()
            DBCon.Close()
        End Try

        rvSK005_1.RefreshReport()

    End Sub
End Class
