' Holds one record of facility values as private fields, each reached through an Overridable
' get/set pair, with no logic beyond storing, converting numbers and copying. Most values are kept
' and returned as text exactly as set. The capacity, rate, first-day child-count and opening-day
' fields are also held as text, but their accessors take and return numbers: they convert on write
' and parse on read. The meal-day counts and the activity cost are held as numbers directly. Clone
' produces an independent copy, and setters called on the copy leave the source record unchanged.
Namespace 単価取得ロジック.eo

    ''' <summary>
    ''' Every accessor is Overridable, so a derived class can change how a single value is read or
    ''' written. The fields themselves are private, so only these methods and Clone can reach them.
    ''' </summary>
    Public Class EOFNBKoteiShisetsuJoho

        Implements ICloneable

        ''' <summary>
        ''' Each String field starts as Nothing and each numeric field as 0 until its setter runs.
        ''' Nothing here validates values or requires that they be set in any order.
        ''' </summary>
        Private KEY_事業コード As String
        Private KEY_年度 As String
        Private KEY_改正区分 As String
        Private KEY_保育所コード As String
        Private KEY_公定価格算定種別 As String
        Private KEY_月 As String
        Private KEY_月指数 As String
        Private KEY_改正区分名称 As String
        Private KEY_公定価格算定種別名称 As String
        Private KEY_地域区分 As String
        Private KEY_地域区分名称 As String
        ''' <summary>
        ''' Numeric value kept as text: set定員数 stores a Long in its string form and get定員数 parses it
        ''' back, so 120 is held as "120" and read as 120.
        ''' </summary>
        Private KEY_定員数 As String
        Private KEY_定員区分 As String
        Private KEY_定員区分名称 As String
        ''' <summary>
        ''' Same text-held numeric pattern as KEY_定員数, covering the whole facility rather than one
        ''' unit.
        ''' </summary>
        Private KEY_園全体定員数 As String
        Private KEY_園定員区分 As String
        Private KEY_園定員区分名称 As String
        ''' <summary>
        ''' Held as text but read and written as Integer, not Long like the other capacity fields.
        ''' </summary>
        Private KEY_本分園定員数 As String
        Private KEY_本分園定員区分 As String
        Private KEY_本分園定員区分名称 As String
        Private KEY_加算率区分 As String
        Private KEY_加算率区分名称 As String
        ''' <summary>
        ''' Read and written as Integer although held as text. KEY_加算率ｃ is different: it stays a
        ''' String in both directions.
        ''' </summary>
        Private KEY_加算率 As String
        ''' <summary>
        ''' These eight first-day counts follow the text-held Long pattern. The 計 totals are
        ''' separate fields and are never derived from the 1号/2号/3号 counts.
        ''' </summary>
        Private KEY_初日１号認定児童数 As String
        Private KEY_初日２号認定児童数 As String
        Private KEY_初日３号認定児童数 As String
        Private KEY_初日児童数計 As String
        Private KEY_園初日１号認定児童数 As String
        Private KEY_園初日２号認定児童数 As String
        Private KEY_園初日３号認定児童数 As String
        Private KEY_園初日児童数計 As String
        ''' <summary>
        ''' Opening days, held as text and read and written as Integer.
        ''' </summary>
        Private KEY_開所日数 As String
        Private KEY_ＰＫＧ予備０１ As String
        Private KEY_ＰＫＧ予備０２ As String
        Private KEY_ＰＫＧ予備０３ As String
        Private KEY_ＰＫＧ予備０４ As String
        Private KEY_ＰＫＧ予備０５ As String
        Private KEY_ＰＫＧ予備０６ As String
        Private KEY_ＰＫＧ予備０７ As String
        Private KEY_ＰＫＧ予備０８ As String
        Private KEY_ＰＫＧ予備０９ As String
        Private KEY_ＰＫＧ予備１０ As String
        Private KEY_予備０１ As String
        Private KEY_予備０２ As String
        Private KEY_予備０３ As String
        Private KEY_端数処理桁数 As String
        Private KEY_端数処理方法 As String
        Private KEY_予備０６ As String
        Private KEY_予備０７ As String
        Private KEY_予備０８ As String
        Private KEY_一括調理有無 As String
        Private KEY_分園区分 As String
        Private KEY_分園有無 As String
        Private KEY_給食実施日数_使用有無 As String
        ''' <summary>
        ''' Unlike the counts above, these two are true Long fields. An unset value reads as 0 with
        ''' no parse step, and the setter stores the number unchanged.
        ''' </summary>
        Private KEY_給食実施日数 As Long
        Private KEY_給食実施日数_上限 As Long
        Private KEY_土曜閉所日数区分 As String
        Private KEY_栄養士の配置等の形態 As String
        ''' <summary>
        ''' Kept as text, unlike the other first-day counts, so its accessors give no numeric
        ''' conversion and no zero fallback.
        ''' </summary>
        Private KEY_衛生管理加算の初日児童数 As String
        ''' <summary>
        ''' True Integer field, so it reads as 0 until set.
        ''' </summary>
        Private KEY_地域活動事業費実費 As Integer
        Private KEY_計算用パラメータ１ As String
        Private KEY_計算用パラメータ２ As String
        Private KEY_更新年月日 As String
        Private KEY_更新時刻 As String
        Private KEY_更新者職員番号 As String
        ''' <summary>
        ''' Declared last, while its accessors sit before the 計算用パラメータ pair; the order has no effect
        ''' on behaviour.
        ''' </summary>
        Private KEY_加算率ｃ As String

        ''' <summary>このオブジェクトの複製を生成し返す</summary>
        Public Function Clone() As EOFNBKoteiShisetsuJoho
            ' MemberwiseClone copies each field. Every field is either an immutable String
            ' reference or a value type, so the copy shares no mutable state with the source.
            ' DirectCast cannot fail, because MemberwiseClone returns an object of the runtime
            ' type, which is this class or a subclass.
            Return DirectCast(Me.MemberwiseClone(), EOFNBKoteiShisetsuJoho)
        End Function

        ''' <summary>このオブジェクトの複製を ICloneable として取得する</summary>
        Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
            ' Routes the interface call to the typed Clone. Code holding only an ICloneable
            ' reference gets the same copy, returned as Object.
            Return Me.Clone()
        End Function

        ''' <summary>
        ''' This and the other String accessors return and store the reference exactly as given.
        ''' Nothing, an empty string or untrimmed text passes through with no check or conversion.
        ''' </summary>
        Public Overridable Function get事業コード() As String
            Return Me.KEY_事業コード
        End Function

        Public Overridable Sub set事業コード(ByVal pVal As String)
            Me.KEY_事業コード = pVal
        End Sub

        Public Overridable Function get年度() As String
            Return Me.KEY_年度
        End Function

        Public Overridable Sub set年度(ByVal pVal As String)
            Me.KEY_年度 = pVal
        End Sub

        Public Overridable Function get改正区分() As String
            Return Me.KEY_改正区分
        End Function

        Public Overridable Sub set改正区分(ByVal pVal As String)
            Me.KEY_改正区分 = pVal
        End Sub

        Public Overridable Function get保育所コード() As String
            Return Me.KEY_保育所コード
        End Function

        Public Overridable Sub set保育所コード(ByVal pVal As String)
            Me.KEY_保育所コード = pVal
        End Sub

        Public Overridable Function get公定価格算定種別() As String
            Return Me.KEY_公定価格算定種別
        End Function

        Public Overridable Sub set公定価格算定種別(ByVal pVal As String)
            Me.KEY_公定価格算定種別 = pVal
        End Sub

        Public Overridable Function get月() As String
            Return Me.KEY_月
        End Function

        Public Overridable Sub set月(ByVal pVal As String)
            Me.KEY_月 = pVal
        End Sub

        Public Overridable Function get月指数() As String
            Return Me.KEY_月指数
        End Function

        Public Overridable Sub set月指数(ByVal pVal As String)
            Me.KEY_月指数 = pVal
        End Sub

        Public Overridable Function get改正区分名称() As String
            Return Me.KEY_改正区分名称
        End Function

        Public Overridable Sub set改正区分名称(ByVal pVal As String)
            Me.KEY_改正区分名称 = pVal
        End Sub

        Public Overridable Function get公定価格算定種別名称() As String
            Return Me.KEY_公定価格算定種別名称
        End Function

        Public Overridable Sub set公定価格算定種別名称(ByVal pVal As String)
            Me.KEY_公定価格算定種別名称 = pVal
        End Sub

        Public Overridable Function get地域区分() As String
            Return Me.KEY_地域区分
        End Function

        Public Overridable Sub set地域区分(ByVal pVal As String)
            Me.KEY_地域区分 = pVal
        End Sub

        Public Overridable Function get地域区分名称() As String
            Return Me.KEY_地域区分名称
        End Function

        Public Overridable Sub set地域区分名称(ByVal pVal As String)
            Me.KEY_地域区分名称 = pVal
        End Sub

        Public Overridable Function get定員数() As Long
            ' Long.Parse accepts surrounding whitespace and a leading sign but rejects a group
            ' separator, so "1,200" fails. If the field was never set it holds Nothing and
            ' Long.Parse throws. The empty Catch swallows that, and the function ends without a
            ' Return, so VB yields the Long default 0. An unset capacity therefore reads the same
            ' as a real 0.
            Try
                Return Long.Parse(KEY_定員数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set定員数(ByVal pVal As Long)
            ' The Long becomes its decimal string through implicit conversion. For example, 90 is
            ' stored as "90", which get定員数 parses back to 90.
            Me.KEY_定員数 = pVal
        End Sub

        Public Overridable Function get定員区分() As String
            Return Me.KEY_定員区分
        End Function

        Public Overridable Sub set定員区分(ByVal pVal As String)
            Me.KEY_定員区分 = pVal
        End Sub

        Public Overridable Function get定員区分名称() As String
            Return Me.KEY_定員区分名称
        End Function

        Public Overridable Sub set定員区分名称(ByVal pVal As String)
            Me.KEY_定員区分名称 = pVal
        End Sub

        Public Overridable Function get園全体定員数() As Long
            Try
                ' Uses the same parse-or-0 read as get定員数, so an unset whole-facility capacity
                ' returns 0.
                Return Long.Parse(KEY_園全体定員数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set園全体定員数(ByVal pVal As Long)
            Me.KEY_園全体定員数 = pVal
        End Sub

        Public Overridable Function get園定員区分() As String
            Return Me.KEY_園定員区分
        End Function

        Public Overridable Sub set園定員区分(ByVal pVal As String)
            Me.KEY_園定員区分 = pVal
        End Sub

        Public Overridable Function get園定員区分名称() As String
            Return Me.KEY_園定員区分名称
        End Function

        Public Overridable Sub set園定員区分名称(ByVal pVal As String)
            Me.KEY_園定員区分名称 = pVal
        End Sub

        Public Overridable Function get本分園定員数() As Integer
            Try
                ' Parsed as Integer to match its setter. A value written through set本分園定員数
                ' converts back to the same Integer, and an unset field again yields 0.
                Return Integer.Parse(KEY_本分園定員数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set本分園定員数(ByVal pVal As Integer)
            Me.KEY_本分園定員数 = pVal
        End Sub

        Public Overridable Function get本分園定員区分() As String
            Return Me.KEY_本分園定員区分
        End Function

        Public Overridable Sub set本分園定員区分(ByVal pVal As String)
            Me.KEY_本分園定員区分 = pVal
        End Sub

        Public Overridable Function get本分園定員区分名称() As String
            Return Me.KEY_本分園定員区分名称
        End Function

        Public Overridable Sub set本分園定員区分名称(ByVal pVal As String)
            Me.KEY_本分園定員区分名称 = pVal
        End Sub

        Public Overridable Function get加算率区分() As String
            Return Me.KEY_加算率区分
        End Function

        Public Overridable Sub set加算率区分(ByVal pVal As String)
            Me.KEY_加算率区分 = pVal
        End Sub

        Public Overridable Function get加算率区分名称() As String
            Return Me.KEY_加算率区分名称
        End Function

        Public Overridable Sub set加算率区分名称(ByVal pVal As String)
            Me.KEY_加算率区分名称 = pVal
        End Sub

        Public Overridable Function get加算率() As Integer
            Try
                ' Integer parse of the rate, returning 0 when unset. By this method alone, a
                ' caller cannot tell a missing rate from a zero rate.
                Return Integer.Parse(KEY_加算率)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set加算率(ByVal pVal As Integer)
            Me.KEY_加算率 = pVal
        End Sub

        Public Overridable Function get初日１号認定児童数() As Long
            Try
                ' This read, and each of the other first-day count getters that follow, parses the
                ' stored text and returns 0 if parsing fails or the field was never set.
                Return Long.Parse(KEY_初日１号認定児童数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set初日１号認定児童数(ByVal pVal As Long)
            Me.KEY_初日１号認定児童数 = pVal
        End Sub

        Public Overridable Function get初日２号認定児童数() As Long
            Try
                Return Long.Parse(KEY_初日２号認定児童数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set初日２号認定児童数(ByVal pVal As Long)
            Me.KEY_初日２号認定児童数 = pVal
        End Sub

        Public Overridable Function get初日３号認定児童数() As Long
            Try
                Return Long.Parse(KEY_初日３号認定児童数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set初日３号認定児童数(ByVal pVal As Long)
            Me.KEY_初日３号認定児童数 = pVal
        End Sub

        Public Overridable Function get初日児童数計() As Long
            Try
                ' Returns whichever total was last set, not the sum of the three certified counts.
                ' For example, after set初日１号, ２号 and ３号 with 10, 20 and 5, and no call to
                ' set初日児童数計, this still reads 0.
                Return Long.Parse(KEY_初日児童数計)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set初日児童数計(ByVal pVal As Long)
            ' Stores the total independently. Keeping it equal to the 1号/2号/3号 sum is left to
            ' whoever calls the setters.
            Me.KEY_初日児童数計 = pVal
        End Sub

        Public Overridable Function get園初日１号認定児童数() As Long
            Try
                Return Long.Parse(KEY_園初日１号認定児童数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set園初日１号認定児童数(ByVal pVal As Long)
            Me.KEY_園初日１号認定児童数 = pVal
        End Sub

        Public Overridable Function get園初日２号認定児童数() As Long
            Try
                Return Long.Parse(KEY_園初日２号認定児童数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set園初日２号認定児童数(ByVal pVal As Long)
            Me.KEY_園初日２号認定児童数 = pVal
        End Sub

        Public Overridable Function get園初日３号認定児童数() As Long
            Try
                Return Long.Parse(KEY_園初日３号認定児童数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set園初日３号認定児童数(ByVal pVal As Long)
            Me.KEY_園初日３号認定児童数 = pVal
        End Sub

        Public Overridable Function get園初日児童数計() As Long
            Try
                ' Like get初日児童数計, returns only the stored facility-wide total and never sums the
                ' three 園 counts.
                Return Long.Parse(KEY_園初日児童数計)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set園初日児童数計(ByVal pVal As Long)
            Me.KEY_園初日児童数計 = pVal
        End Sub

        Public Overridable Function get開所日数() As Integer
            Try
                ' Opening days parsed as Integer, returning 0 when unset or when the text is not a
                ' whole number.
                Return Integer.Parse(KEY_開所日数)
            Catch e As Exception

            End Try
        End Function

        Public Overridable Sub set開所日数(ByVal pVal As Integer)
            Me.KEY_開所日数 = pVal
        End Sub

        ''' <summary>
        ''' The ten ＰＫＧ予備 accessors and the 予備 accessors below are plain pass-through strings. This
        ''' class gives them no meaning.
        ''' </summary>
        Public Overridable Function getＰＫＧ予備０１() As String
            Return Me.KEY_ＰＫＧ予備０１
        End Function

        Public Overridable Sub setＰＫＧ予備０１(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０１ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０２() As String
            Return Me.KEY_ＰＫＧ予備０２
        End Function

        Public Overridable Sub setＰＫＧ予備０２(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０２ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０３() As String
            Return Me.KEY_ＰＫＧ予備０３
        End Function

        Public Overridable Sub setＰＫＧ予備０３(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０３ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０４() As String
            Return Me.KEY_ＰＫＧ予備０４
        End Function

        Public Overridable Sub setＰＫＧ予備０４(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０４ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０５() As String
            Return Me.KEY_ＰＫＧ予備０５
        End Function

        Public Overridable Sub setＰＫＧ予備０５(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０５ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０６() As String
            Return Me.KEY_ＰＫＧ予備０６
        End Function

        Public Overridable Sub setＰＫＧ予備０６(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０６ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０７() As String
            Return Me.KEY_ＰＫＧ予備０７
        End Function

        Public Overridable Sub setＰＫＧ予備０７(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０７ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０８() As String
            Return Me.KEY_ＰＫＧ予備０８
        End Function

        Public Overridable Sub setＰＫＧ予備０８(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０８ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０９() As String
            Return Me.KEY_ＰＫＧ予備０９
        End Function

        Public Overridable Sub setＰＫＧ予備０９(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備０９ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備１０() As String
            Return Me.KEY_ＰＫＧ予備１０
        End Function

        Public Overridable Sub setＰＫＧ予備１０(ByVal pVal As String)
            Me.KEY_ＰＫＧ予備１０ = pVal
        End Sub

        Public Overridable Function get予備０１() As String
            Return Me.KEY_予備０１
        End Function

        Public Overridable Sub set予備０１(ByVal pVal As String)
            Me.KEY_予備０１ = pVal
        End Sub

        Public Overridable Function get予備０２() As String
            Return Me.KEY_予備０２
        End Function

        Public Overridable Sub set予備０２(ByVal pVal As String)
            Me.KEY_予備０２ = pVal
        End Sub

        Public Overridable Function get予備０３() As String
            Return Me.KEY_予備０３
        End Function

        Public Overridable Sub set予備０３(ByVal pVal As String)
            Me.KEY_予備０３ = pVal
        End Sub

        ''' <summary>
        ''' Kept as text, so a caller that needs the digit count as a number must convert it. It
        ''' returns Nothing if never set, with no zero fallback.
        ''' </summary>
        Public Overridable Function get端数処理桁数() As String
            Return Me.KEY_端数処理桁数
        End Function

        Public Overridable Sub set端数処理桁数(ByVal pVal As String)
            Me.KEY_端数処理桁数 = pVal
        End Sub

        ''' <summary>
        ''' Stored and returned as text with no check against any set of allowed values.
        ''' </summary>
        Public Overridable Function get端数処理方法() As String
            Return Me.KEY_端数処理方法
        End Function

        Public Overridable Sub set端数処理方法(ByVal pVal As String)
            Me.KEY_端数処理方法 = pVal
        End Sub

        Public Overridable Function get予備０６() As String
            Return Me.KEY_予備０６
        End Function

        Public Overridable Sub set予備０６(ByVal pVal As String)
            Me.KEY_予備０６ = pVal
        End Sub

        Public Overridable Function get予備０７() As String
            Return Me.KEY_予備０７
        End Function

        Public Overridable Sub set予備０７(ByVal pVal As String)
            Me.KEY_予備０７ = pVal
        End Sub

        Public Overridable Function get予備０８() As String
            Return Me.KEY_予備０８
        End Function

        Public Overridable Sub set予備０８(ByVal pVal As String)
            Me.KEY_予備０８ = pVal
        End Sub

        Public Overridable Function get一括調理有無() As String
            Return Me.KEY_一括調理有無
        End Function

        Public Overridable Sub set一括調理有無(ByVal pVal As String)
            Me.KEY_一括調理有無 = pVal
        End Sub

        Public Overridable Function get分園区分() As String
            Return Me.KEY_分園区分
        End Function

        Public Overridable Sub set分園区分(ByVal pVal As String)
            Me.KEY_分園区分 = pVal
        End Sub

        Public Overridable Function get分園有無() As String
            Return Me.KEY_分園有無
        End Function

        Public Overridable Sub set分園有無(ByVal pVal As String)
            Me.KEY_分園有無 = pVal
        End Sub

        ''' <summary>
        ''' The method name drops the underscore used in the field name. The flag is pass-through
        ''' text, and nothing here links it to get給食実施日数.
        ''' </summary>
        Public Overridable Function get給食実施日数使用有無() As String
            Return Me.KEY_給食実施日数_使用有無
        End Function

        Public Overridable Sub set給食実施日数使用有無(ByVal pVal As String)
            Me.KEY_給食実施日数_使用有無 = pVal
        End Sub

        Public Overridable Function get給食実施日数() As Long
            ' Returns the stored Long directly, 0 until set. No limit from the 上限 field is applied
            ' here.
            Return Me.KEY_給食実施日数
        End Function

        Public Overridable Sub set給食実施日数(ByVal pVal As Long)
            Me.KEY_給食実施日数 = pVal
        End Sub

        Public Overridable Function get給食実施日数上限() As Long
            Return Me.KEY_給食実施日数_上限
        End Function

        Public Overridable Sub set給食実施日数上限(ByVal pVal As Long)
            ' Stored independently of 給食実施日数. This setter neither clamps nor checks the current
            ' day count.
            Me.KEY_給食実施日数_上限 = pVal
        End Sub

        Public Overridable Function get土曜閉所日数区分() As String
            Return Me.KEY_土曜閉所日数区分
        End Function

        Public Overridable Sub set土曜閉所日数区分(ByVal pVal As String)
            Me.KEY_土曜閉所日数区分 = pVal
        End Sub

        Public Overridable Function get栄養士の配置等の形態() As String
            Return Me.KEY_栄養士の配置等の形態
        End Function

        Public Overridable Sub set栄養士の配置等の形態(ByVal pVal As String)
            Me.KEY_栄養士の配置等の形態 = pVal
        End Sub

        Public Overridable Function get衛生管理加算の初日児童数() As String
            ' Returns text, so the numeric parse-or-0 handling of the other first-day counts does
            ' not apply.
            Return Me.KEY_衛生管理加算の初日児童数
        End Function

        Public Overridable Sub set衛生管理加算の初日児童数(ByVal pVal As String)
            Me.KEY_衛生管理加算の初日児童数 = pVal
        End Sub

        Public Overridable Function get地域活動事業費実費() As Integer
            ' Integer value returned as is, 0 until set.
            Return Me.KEY_地域活動事業費実費
        End Function

        Public Overridable Sub set地域活動事業費実費(ByVal pVal As Integer)
            Me.KEY_地域活動事業費実費 = pVal
        End Sub

        ''' <summary>
        ''' Text form of a rate. Unlike get加算率, no parsing is done, so Nothing comes back when
        ''' unset.
        ''' </summary>
        Public Overridable Function get加算率ｃ() As String
            Return Me.KEY_加算率ｃ
        End Function

        Public Overridable Sub set加算率ｃ(ByVal pVal As String)
            Me.KEY_加算率ｃ = pVal
        End Sub

        Public Overridable Function get計算用パラメータ１() As String
            Return Me.KEY_計算用パラメータ１
        End Function

        Public Overridable Sub set計算用パラメータ１(ByVal pVal As String)
            Me.KEY_計算用パラメータ１ = pVal
        End Sub

        Public Overridable Function get計算用パラメータ２() As String
            Return Me.KEY_計算用パラメータ２
        End Function

        Public Overridable Sub set計算用パラメータ２(ByVal pVal As String)
            Me.KEY_計算用パラメータ２ = pVal
        End Sub

        ''' <summary>
        ''' The update date, time and staff-number fields below are stored as given, with no
        ''' formatting or stamping done by this class.
        ''' </summary>
        Public Overridable Function get更新年月日() As String
            Return Me.KEY_更新年月日
        End Function

        Public Overridable Sub set更新年月日(ByVal pVal As String)
            Me.KEY_更新年月日 = pVal
        End Sub

        Public Overridable Function get更新時刻() As String
            Return Me.KEY_更新時刻
        End Function

        Public Overridable Sub set更新時刻(ByVal pVal As String)
            Me.KEY_更新時刻 = pVal
        End Sub

        Public Overridable Function get更新者職員番号() As String
            Return Me.KEY_更新者職員番号
        End Function

        Public Overridable Sub set更新者職員番号(ByVal pVal As String)
            Me.KEY_更新者職員番号 = pVal
        End Sub

    End Class
End Namespace
