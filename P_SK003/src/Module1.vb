Imports System.Globalization
Imports System.Threading
Imports Npgsql

''' <summary>
''' 在籍児童名簿の起動モジュール：メニューからの引数を保持し、両帳票フォームが使う共通関数を持つ
''' </summary>
Module Module1

#Region "共通変数"
    ''' <summary>
    ''' 接続文字列（7番目の引数）
    ''' </summary>
    Public DBCONNECTION As String
#End Region

#Region "定数エラー"
    Friend Const MSG_ERROR_LOAD As String = "メニューから起動してください。"
#End Region

#Region "日付変換用定数"
    ''' <summary>
    ''' WesternToJapaneseDate compares the start of the formatted date with these names to choose
    ''' the one-letter era code.
    ''' </summary>
    Friend Const GENGO_REIWA As String = "令和"
    Friend Const GENGO_HEISEI As String = "平成"
    Friend Const GENGO_SHOUWA As String = "昭和"
    Friend Const GENGO_TAISHO As String = "大正"
    Friend Const GENGO_MEIJI As String = "明治"
#End Region

#Region "メニューからの連携データ"
    Friend strShisetsuCd As String      '施設番号
    Friend strShisetsuNm As String      '施設名
    Friend strShisetsuSbt As String     '施設種別名
    Friend strTaishouYMD As String      '対象日(yyyy/MM/dd)
    Friend strClass As String           'クラス年齢（"ALL" または ０～５）
    Friend strSort As String            '並び順（"0":カナ氏名 "1":生年月日）
    ''' <summary>
    ''' 対象データ有無（1:あり）。帳票フォームが行を読んだときに立てる
    ''' </summary>
    Friend intDataFlg As Integer = 0
#End Region

    ''' <summary>
    ''' GetCommandLineArgs の 0 番目はプログラムのパスなので、8 件でメニューからの 7 引数となる。
    ''' 認定こども園は２・３号認定（SK003_1）と１号認定（SK003_2）の両方、幼稚園は SK003_2、
    ''' それ以外の施設は SK003_1 を表示する。
    ''' </summary>
    Sub Main()
        ' Any count other than 8, including a direct launch with no arguments, only shows
        ' MSG_ERROR_LOAD; no variable below is set and no form opens.
        Dim cmdArgs As String() = System.Environment.GetCommandLineArgs()

        If cmdArgs.Count = 8 Then

            ' Setting the thread culture to ja-JP makes later implicit string-to-date conversions
            ' and Format calls follow Japanese conventions whatever the machine's settings;
            ' DateAdd on strTaishouYMD in Get_SeinenDateRange is one such conversion.
            Dim ci As CultureInfo = CultureInfo.GetCultureInfo("ja-JP")
            Thread.CurrentThread.CurrentCulture = ci
            Thread.CurrentThread.CurrentUICulture = ci

            ' The arguments are positional: facility code, name, type, target date, class, sort
            ' order, then the connection string that DSet opens.
            strShisetsuCd = cmdArgs(1)
            strShisetsuNm = cmdArgs(2)
            strShisetsuSbt = cmdArgs(3)
            strTaishouYMD = cmdArgs(4)
            strClass = cmdArgs(5)
            strSort = cmdArgs(6)
            DBCONNECTION = cmdArgs(7)

            ' The type is matched as exact text, so a name that differs by even one character
            ' falls to Case Else and gets SK003_1 only.
            Select Case strShisetsuSbt
                Case "幼保連携型認定こども園", "幼稚園型認定こども園", "保育所型認定こども園", "地方裁量型認定こども園"
                    Application.Run(New SK003_1)
                    ' Application.Run returns only after SK003_1 closes, so the two forms run one
                    ' after another. Resetting the flag keeps a value set while SK003_1 read rows
                    ' from carrying over into SK003_2.
                    intDataFlg = 0
                    Application.Run(New SK003_2)
                Case "幼稚園"
                    Application.Run(New SK003_2)
                Case Else
                    Application.Run(New SK003_1)
            End Select
        Else
            MessageBox.Show(MSG_ERROR_LOAD, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' クラス年齢から、該当者の生年月日の範囲を取得
    ''' </summary>
    ''' <param name="strTaishoDate">対象時点</param>
    ''' <param name="strClassAge">クラス年齢</param>
    ''' <returns>生年月日From,Toの配列</returns>
    Friend Function Get_SeinenDateRange(strTaishoDate As String, strClassAge As String) As String()
        Dim tmpDate(1) As String
        '１～３月は前年度
        Dim pNendo As Integer = Year(DateAdd("m", -3, strTaishoDate))
        ' Only the first character is tested, and only full-width digits match; a half-width digit
        ' or "ALL" reaches Case Else. Example: target 2024/02/10 minus three months is 2023/11/10,
        ' so pNendo is 2023. Class ３ then yields 20190402 to 20200401. Class ０ yields 20220402
        ' with an empty second element, and class ５ an empty first element and 20180401.
        Select Case Mid(strClassAge, 1, 1)
            Case "０"
                tmpDate(0) = CType(pNendo - 1, String) & "0402"
                tmpDate(1) = ""
            Case "１"
                tmpDate(0) = CType(pNendo - 2, String) & "0402"
                tmpDate(1) = CType(pNendo - 1, String) & "0401"
            Case "２"
                tmpDate(0) = CType(pNendo - 3, String) & "0402"
                tmpDate(1) = CType(pNendo - 2, String) & "0401"
            Case "３"
                tmpDate(0) = CType(pNendo - 4, String) & "0402"
                tmpDate(1) = CType(pNendo - 3, String) & "0401"
            Case "４"
                tmpDate(0) = CType(pNendo - 5, String) & "0402"
                tmpDate(1) = CType(pNendo - 4, String) & "0401"
            Case "５"
                tmpDate(0) = ""
                tmpDate(1) = CType(pNendo - 5, String) & "0401"
            Case Else
                tmpDate(0) = ""
                tmpDate(1) = ""
        End Select
        Return tmpDate
    End Function

    '数値による年齢クラスを名前によるクラスに変換
    Friend Function getClassNenrei(ByVal strClass As String) As String
        ' Like Get_SeinenDateRange, this matches only the full-width digits ０ to ５ and gives a
        ' two-digit code, e.g. ３ → "03". Half-width digits, "ALL" or anything else give an empty
        ' string.
        Select Case strClass
            Case "０"
                getClassNenrei = "00"
            Case "１"
                getClassNenrei = "01"
            Case "２"
                getClassNenrei = "02"
            Case "３"
                getClassNenrei = "03"
            Case "４"
                getClassNenrei = "04"
            Case "５"
                getClassNenrei = "05"
            Case Else
                getClassNenrei = ""
        End Select

    End Function

    ''' <summary>
    ''' 西暦・日付型から、和暦変換
    ''' </summary>
    ''' <param name="dtDate">西暦・日付</param>
    ''' <returns>日付(和暦変換)</returns>
    Friend Function WesternToJapaneseDate(dtDate As Date) As String

        ' A new ja-JP culture with JapaneseCalendar is needed because "gg" and the era-relative
        ' "yy" give the era name and era year only under that calendar; the thread culture is left
        ' unchanged. Example: 2024/05/03 formats as 令和06.5.3 and is returned as R06.5.3.
        Dim jc = New System.Globalization.CultureInfo("ja-JP")
        jc.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        Dim tmpDt As String = dtDate.ToString("ggyy.M.d", jc)

        If tmpDt.StartsWith(GENGO_REIWA) = True Then
            Return (tmpDt.Replace(GENGO_REIWA, "R"))
        Else
            If tmpDt.StartsWith(GENGO_HEISEI) = True Then
                Return (tmpDt.Replace(GENGO_HEISEI, "H"))
            Else
                If tmpDt.StartsWith(GENGO_SHOUWA) = True Then
                    Return (tmpDt.Replace(GENGO_SHOUWA, "S"))
                Else
                    If tmpDt.StartsWith(GENGO_TAISHO) = True Then
                        Return (tmpDt.Replace(GENGO_TAISHO, "T"))
                    Else
                        If tmpDt.StartsWith(GENGO_MEIJI) = True Then
                            Return (tmpDt.Replace(GENGO_MEIJI, "M"))
                        Else
                            ' A date whose era is none of the five keeps its digits, and the era
                            ' name from "gg" is replaced by "?".
                            Return (tmpDt.Replace(dtDate.ToString("gg", jc), "?"))
                        End If
                    End If
                End If
            End If
        End If
    End Function

    '和暦日付の桁揃え
    Friend Function normalizeYMD(ByVal targetStr As String) As String
        '未設定の場合
        If targetStr = "" Then Return ""
        ' "R06.5.3" の月・日が1桁なら全角にして、2桁（半角）の月・日と同じ幅にする（R06.５.３）
        Dim strYMD() As String = targetStr.Split("."c)
        ' Index 0 holds the era letter and year, which stay as they are; only the month and day
        ' parts are widened. A string with no dot comes back unchanged.
        For i As Integer = 1 To strYMD.Length - 1
            If strYMD(i).Length = 1 Then
                strYMD(i) = StrConv(strYMD(i), VbStrConv.Wide)
            End If
        Next
        normalizeYMD = String.Join(".", strYMD)
    End Function

    ''' <summary>
    ''' 金額にカンマを追加
    ''' </summary>
    Friend Function KinGakuChk(ByVal strKinGaku As Object) As String
        ' In VB, comparing a String with Nothing is true for an empty string, so "" becomes 0 and
        ' formats as "0".
        If strKinGaku.ToString = Nothing Then
            strKinGaku = 0
        End If

        ' CLng rounds to the nearest whole number with halves going to even (2.5 → 2) and throws
        ' on text that is not numeric. The pattern inserts commas every three digits and keeps one
        ' digit for zero, e.g. 1234567 → 1,234,567.
        strKinGaku = Format(CLng(strKinGaku), "###,###,###,##0")

        Return CStr(strKinGaku)

    End Function

    '------------------------------------------------------------------------------------------------------------
    '   コード名からDBへのデータセット名称を取得する
    '------------------------------------------------------------------------------------------------------------
    Friend Function DSet(strCodeSyubetsu As String, strSetdata As String, meisyoFlg As Integer) As String
        ' DBCONNECTION is filled by Main from the seventh argument, so DSet works only after Main
        ' has read the arguments. Each call opens and closes its own connection.
        Dim ncnConnection As New NpgsqlConnection(DBCONNECTION)
        Dim ncmCommand As New NpgsqlCommand
        Dim nsbStringBuilder As New Text.StringBuilder
        Dim ndrDataReader As NpgsqlDataReader = Nothing

        Try
            'フィールド指定用変数
            Dim mtxtField As String

            'フィールド名セット
            Select Case meisyoFlg
                ' meisyoFlg selects which column is returned; 0 or any value other than 1 to 3
                ' gives コード名称. The SELECT lists all five columns, so any choice can be read.
                Case 1
                    mtxtField = "コード略語1"
                Case 2
                    mtxtField = "コード略語2"
                Case 3
                    mtxtField = "分類コード1"
                Case Else
                    mtxtField = "コード名称"
            End Select

            'DB'オープン
            ncnConnection.Open()

            'SQLセット
            nsbStringBuilder.Append("SELECT ""システムコード"",""コード名称"",""コード略語1"",""コード略語2"",""分類コード1"" ")
            nsbStringBuilder.Append("FROM ""FNコード"" ")
            nsbStringBuilder.Append("WHERE ""コード種別ID"" = @codeSyubetsu AND ")
            nsbStringBuilder.Append("""システムコード"" = @setData AND ")
            ' Today's date is written into the SQL as yyyyMMdd text and compared as text with the
            ' start and end columns. A missing start or end is replaced by a far bound, so a row
            ' with no dates counts as valid today.
            nsbStringBuilder.Append("'" & Format(DateTime.Now, "yyyyMMdd") & "' BETWEEN COALESCE(""開始年月日"",'10000101') AND COALESCE(""終了年月日"",'99981231') ")
            nsbStringBuilder.Append("ORDER BY ""順序""")

            'コマンドオブジェクト定義
            ncmCommand = New NpgsqlCommand(nsbStringBuilder.ToString, ncnConnection)
            ' If(...) turns a Nothing argument into an empty string, so each parameter always has
            ' a value.
            ncmCommand.Parameters.AddWithValue("@codeSyubetsu", If(strCodeSyubetsu, ""))
            ncmCommand.Parameters.AddWithValue("@setData", If(strSetdata, ""))
            'データリーダー取得
            ndrDataReader = ncmCommand.ExecuteReader(CommandBehavior.Default)

            ' Only the first row is read, so when several rows match, ORDER BY 順序 decides which
            ' one is used.
            ndrDataReader.Read()

            If ndrDataReader.HasRows Then
                DSet = ndrDataReader(mtxtField).ToString.Trim
            Else
                ' No matching row gives three spaces, while an exception gives an empty string, so
                ' callers can tell the two apart.
                DSet = Space(3)
            End If

        Catch ex As Exception
            ' Any failure, including a connection that cannot open, is shown to the user and turns
            ' into an empty result instead of propagating.
            MessageBox.Show("エラーが発生しました。" & ControlChars.CrLf & ex.Message,
                           "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DSet = ""

        Finally
            ' The reader is closed before the connection. The Nothing check covers a failure that
            ' happens before ExecuteReader.
            ncmCommand.Dispose()
            If Not ndrDataReader Is Nothing Then
                ndrDataReader.Close()
            End If
            ncnConnection.Close()
        End Try
    End Function

End Module
