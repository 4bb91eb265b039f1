' Builds the input set for a calculation, holding working hours, working days, working months and
' an applicability start date exactly as passed in. The special classification code is not stored
' as given: at construction it is looked up in a PostgreSQL code table, matching on the given code
' and a reference date. So every construction opens a database connection, and the object only has
' its code once that lookup finishes. A database failure shows an error dialog, logs the message
' and leaves the code as an empty string.
Partial Module Module1
    Friend Partial Class GenCalcParams

#Region "プロパティ定義"
        ' 就業時間
        Public Property WorkTimes() As Double
            Get
                Return _WorkTimes
            End Get
            Set(ByVal value As Double)
                _WorkTimes = value
            End Set
        End Property
        ' 稼働日数
        Public Property WorkDays() As Double
            Get
                Return _WorkDays
            End Get
            Set(ByVal value As Double)
                _WorkDays = value
            End Set
        End Property
        ' 特起分類コード
        Public Property TokkiBunruiCode() As String
            Get
                Return _TokkiBunruiCode
            End Get
            Set(ByVal value As String)
                _TokkiBunruiCode = value
            End Set
        End Property
        ' 稼働月数
        Public Property WorkMonth() As Double
            Get
                Return _WorkMonth
            End Get
            Set(ByVal value As Double)
                _WorkMonth = value
            End Set
        End Property
        ' 適用開始日
        Public Property TekiyoStart() As Date
            Get
                Return _TekiyoStart
            End Get
            Set(ByVal value As Date)
                _TekiyoStart = value
            End Set
        End Property

        ''' <summary>
        ''' Only Yobi_22 is transformed, through GetBunruiCode together with KijunDate, so the
        ''' resulting code depends on both the raw code and the reference date.
        ''' </summary>
        Public Sub New(
        ByVal Yobi_17 As Double,
        ByVal Yobi_18 As Double,
        ByVal Yobi_22 As String,
        ByVal KijunDate As Date,
        ByVal Yobi_19 As Double,
        ByVal Yobi_06 As Date)
            WorkTimes = Yobi_17
            WorkDays = Yobi_18
            TokkiBunruiCode = GetBunruiCode(Yobi_22, KijunDate)
            WorkMonth = Yobi_19
            TekiyoStart = Yobi_06
        End Sub
#End Region

#Region "Private処理"

        ''' <summary>
        ''' 特起分類コードを取得する
        ''' </summary>
        ''' <param name="Yobi_22"></param>
        ''' <param name="KijunDate"></param>
        ''' <returns></returns>
        Private Function GetBunruiCode(ByVal Yobi_22 As String, ByVal KijunDate As Date) As String
            Dim RtnCode As String

            '******************************** 
            '     SQL文の設定 
            '********************************
            Dim SQL As String
            ' Both ends of the 開始年月日–終了年月日 range are inclusive after TO_DATE conversion, so a
            ' reference date equal to 終了年月日 still matches.
            SQL = " SELECT ""分類コード3"" BUNRUI_CODE " _
                & " FROM ""FNコード"" " _
                & " WHERE ""コード種別ID"" = '028432' " _
                & "   AND TO_DATE(""開始年月日"", 'YYYYMMDD') <= TO_DATE(@KijunDate, 'YYYYMMDD') " _
                & "   AND TO_DATE(@KijunDate, 'YYYYMMDD') <= TO_DATE(""終了年月日"", 'YYYYMMDD') " _
                & "   AND ""コード"" = @Code; "

            '******************************** 
            '     DB接続オブジェクトの作成
            '********************************
            Dim DBCon As New Npgsql.NpgsqlConnection(DBCONNECTION)

            '******************************** 
            '     DBコマンドオブジェクトの作成
            '********************************
            Dim DBcmd As New Npgsql.NpgsqlCommand
            '******************************** 
            '     DBデータリーダーオブジェクトの作成
            '********************************
            Dim DBdr As Npgsql.NpgsqlDataReader = Nothing
            Try
                '******************************** 
                '     DB接続
                '********************************
                DBCon.Open()

                '******************************** 
                '     SQLコマンドの設定
                '********************************
                DBcmd = New Npgsql.NpgsqlCommand(SQL, DBCon)
                ' The date is sent as yyyyMMdd text so that it fits the YYYYMMDD pattern TO_DATE
                ' expects in the query.
                DBcmd.Parameters.AddWithValue("@KijunDate", KijunDate.ToString("yyyyMMdd"))
                ' Nothing is replaced by an empty string, so the parameter always has a value and
                ' then matches only rows whose コード is empty.
                DBcmd.Parameters.AddWithValue("@Code", If(Yobi_22, ""))

                '******************************** 
                '     SQL文の実行
                '********************************
                '抽出したデータを取得
                DBdr = DBcmd.ExecuteReader(CommandBehavior.Default)
                '******************************** 
                '     データ取得
                '********************************
                If DBdr.HasRows Then
                    ' When several rows match, only the first row read is used.
                    DBdr.Read()
                    ' A NULL 分類コード3 becomes an empty string through ToString.
                    RtnCode = DBdr.Item("BUNRUI_CODE").ToString
                Else
                    ' その他の場合
                    RtnCode = TOKKI_BUNRUI_NOTHING
                End If
            Catch exc As Exception
                MessageBox.Show("エラーが発生しました。" + vbCrLf + exc.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id & " " & exc.Message, "")
                ' Finally still runs before this return, and the empty string here is distinct
                ' from the no-row result TOKKI_BUNRUI_NOTHING.
                Return ""
            Finally
                '******************************** 
                '     DBの切断
                '********************************
                DBcmd.Dispose()
                ' The check covers failures before ExecuteReader, such as Open throwing, when no
                ' reader exists yet.
                If DBdr IsNot Nothing Then DBdr.Close() 'データリーダーを閉じる。
                DBCon.Close()
            End Try
            Return RtnCode

        End Function

#End Region

    End Class
End Module
