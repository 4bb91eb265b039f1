' Holds one record of an addition-amount (加算) result for a childcare facility as a mutable value
' object. Every field is a private String, and each has a public Overridable get/set pair. Key
' codes, their display names, evidence texts and reserve slots pass through unchanged. The amount
' and numeric-reserve accessors convert between Long and the stored String, and their getters fall
' back to 0 when parsing fails. Clone produces a member-wise copy so a caller can change one
' instance without affecting another, and no accessor depends on any other or on call order.
Option Strict Off
Option Explicit On


Namespace 単価取得ロジック.eo

    ''' <summary>
    ''' Every field starts as Nothing until its setter runs, and the class neither validates nor
    ''' cross-checks values, so setting a code never fills in its matching name or any total.
    ''' </summary>
    Public Class EOFNBKoteiKasan1Joho
        Implements System.ICloneable

        ''' <summary>
        ''' MemberwiseClone copies each field reference into a new instance. Because every field is
        ''' an immutable String, calling a setter on the copy replaces only the copy's reference and
        ''' leaves the source object's values as they were.
        ''' </summary>
        Public Overloads Function Clone() As EOFNBKoteiKasan1Joho
            Return DirectCast(Me.MemberwiseClone(), EOFNBKoteiKasan1Joho)
        End Function

        ''' <summary>
        ''' Explicit ICloneable implementation that delegates to the typed Clone. Code holding the
        ''' object as ICloneable gets the same member-wise copy, returned as Object.
        ''' </summary>
        Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
            Return Me.Clone()
        End Function

        ''' <summary>
        ''' This first group of fields holds the identifying codes of the record (business, fiscal
        ''' year, revision, facility, price calculation type, month and the classification codes).
        ''' All are kept as raw strings, so leading zeros and padding survive exactly as supplied.
        ''' </summary>
        Private KEY_事業コード As String
        Private KEY_年度 As String
        Private KEY_改正区分 As String
        Private KEY_保育所コード As String
        Private KEY_公定価格算定種別 As String
        Private KEY_月 As String
        Private KEY_認定区分 As String
        Private KEY_年齢区分 As String
        Private KEY_保育必要量区分 As String
        Private KEY_年齢調整区分 As String
        Private KEY_従業員枠区分 As String
        Private KEY_障害児区分 As String
        Private KEY_保育所変数種別 As String
        Private KEY_月指数 As String
        ''' <summary>
        ''' Display-name counterparts of the classification codes above. They are stored
        ''' independently of the codes, so a caller that changes a code must also set the matching
        ''' name if the two should agree.
        ''' </summary>
        Private KEY_改正区分名称 As String
        Private KEY_公定価格算定種別名称 As String
        Private KEY_認定区分名称 As String
        Private KEY_年齢区分名称 As String
        Private KEY_保育必要量区分名称 As String
        Private KEY_年齢調整区分名称 As String
        Private KEY_従業員枠区分名称 As String
        Private KEY_障害児区分名称 As String
        Private KEY_保育所変数種別名称 As String
        Private KEY_初日加算区分 As String
        Private KEY_初日加算区名称 As String
        ''' <summary>
        ''' The four amount fields are declared as String even though their accessors take and
        ''' return Long. The setters write the decimal text of the number, and the getters parse it
        ''' back.
        ''' </summary>
        Private KEY_加算額 As String
        Private KEY_処遇改善等加算額 As String
        Private KEY_加算額計 As String
        Private KEY_最終加算額 As String
        ''' <summary>
        ''' Five evidence-name slots and five evidence-content slots, numbered 01 to 05, follow. No
        ''' code here links a name slot to the content slot with the same number.
        ''' </summary>
        Private KEY_根拠内容名称０１ As String
        Private KEY_根拠内容名称０２ As String
        Private KEY_根拠内容名称０３ As String
        Private KEY_根拠内容名称０４ As String
        Private KEY_根拠内容名称０５ As String
        Private KEY_根拠内容０１ As String
        Private KEY_根拠内容０２ As String
        Private KEY_根拠内容０３ As String
        Private KEY_根拠内容０４ As String
        Private KEY_根拠内容０５ As String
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
        ''' <summary>
        ''' Numeric reserve slots share the amount fields' layout: they are stored as text and
        ''' exposed as Long through the parse-with-fallback getters further down.
        ''' </summary>
        Private KEY_ＰＫＧ数値予備０１ As String
        Private KEY_ＰＫＧ数値予備０２ As String
        Private KEY_ＰＫＧ数値予備０３ As String
        Private KEY_ＰＫＧ数値予備０４ As String
        Private KEY_ＰＫＧ数値予備０５ As String
        Private KEY_予備０１ As String
        Private KEY_予備０２ As String
        Private KEY_予備０３ As String
        Private KEY_予備０４ As String
        Private KEY_予備０５ As String
        Private KEY_予備０６ As String
        Private KEY_予備０７ As String
        Private KEY_予備０８ As String
        Private KEY_予備０９ As String
        Private KEY_予備１０ As String
        ''' <summary>
        ''' Update date, time and staff number are kept as free strings, and this class applies no
        ''' format or ordering rule to them.
        ''' </summary>
        Private KEY_更新年月日 As String
        Private KEY_更新時刻 As String
        Private KEY_更新者職員番号 As String

        ''' <summary>
        ''' Like every String accessor in this class, these return or assign the field as is, with
        ''' no trimming, padding or null substitution. A getter called before its setter returns
        ''' Nothing.
        ''' </summary>
        Public Overridable Function get事業コード() As String
            get事業コード = KEY_事業コード
        End Function

        Public Overridable Sub set事業コード(
              ByVal pVal As String)
            KEY_事業コード = pVal
        End Sub

        Public Overridable Function get年度() As String
            get年度 = KEY_年度
        End Function

        Public Overridable Sub set年度(
              ByVal pVal As String)
            KEY_年度 = pVal
        End Sub

        Public Overridable Function get改正区分() As String
            get改正区分 = KEY_改正区分
        End Function

        Public Overridable Sub set改正区分(
              ByVal pVal As String)
            KEY_改正区分 = pVal
        End Sub

        Public Overridable Function get保育所コード() As String
            get保育所コード = KEY_保育所コード
        End Function

        Public Overridable Sub set保育所コード(
              ByVal pVal As String)
            KEY_保育所コード = pVal
        End Sub

        Public Overridable Function get公定価格算定種別() As String
            get公定価格算定種別 = KEY_公定価格算定種別
        End Function

        Public Overridable Sub set公定価格算定種別(
              ByVal pVal As String)
            KEY_公定価格算定種別 = pVal
        End Sub

        Public Overridable Function get月() As String
            get月 = KEY_月
        End Function

        Public Overridable Sub set月(
              ByVal pVal As String)
            KEY_月 = pVal
        End Sub

        Public Overridable Function get認定区分() As String
            get認定区分 = KEY_認定区分
        End Function

        Public Overridable Sub set認定区分(
              ByVal pVal As String)
            KEY_認定区分 = pVal
        End Sub

        Public Overridable Function get年齢区分() As String
            get年齢区分 = KEY_年齢区分
        End Function

        Public Overridable Sub set年齢区分(
              ByVal pVal As String)
            KEY_年齢区分 = pVal
        End Sub

        Public Overridable Function get保育必要量区分() As String
            get保育必要量区分 = KEY_保育必要量区分
        End Function

        Public Overridable Sub set保育必要量区分(
              ByVal pVal As String)
            KEY_保育必要量区分 = pVal
        End Sub

        Public Overridable Function get年齢調整区分() As String
            get年齢調整区分 = KEY_年齢調整区分
        End Function

        Public Overridable Sub set年齢調整区分(
              ByVal pVal As String)
            KEY_年齢調整区分 = pVal
        End Sub

        Public Overridable Function get従業員枠区分() As String
            get従業員枠区分 = KEY_従業員枠区分
        End Function

        Public Overridable Sub set従業員枠区分(
              ByVal pVal As String)
            KEY_従業員枠区分 = pVal
        End Sub

        Public Overridable Function get障害児区分() As String
            get障害児区分 = KEY_障害児区分
        End Function

        Public Overridable Sub set障害児区分(
              ByVal pVal As String)
            KEY_障害児区分 = pVal
        End Sub

        Public Overridable Function get保育所変数種別() As String
            get保育所変数種別 = KEY_保育所変数種別
        End Function

        Public Overridable Sub set保育所変数種別(
              ByVal pVal As String)
            KEY_保育所変数種別 = pVal
        End Sub

        Public Overridable Function get月指数() As String
            get月指数 = KEY_月指数
        End Function

        Public Overridable Sub set月指数(
              ByVal pVal As String)
            KEY_月指数 = pVal
        End Sub


        ''' <summary>
        ''' The name accessors from here on mirror the code accessors above, but they read and write
        ''' separate fields.
        ''' </summary>
        Public Overridable Function get改正区分名称() As String
            get改正区分名称 = KEY_改正区分名称
        End Function

        Public Overridable Sub set改正区分名称(
              ByVal pVal As String)
            KEY_改正区分名称 = pVal
        End Sub

        Public Overridable Function get公定価格算定種別名称() As String
            get公定価格算定種別名称 = KEY_公定価格算定種別名称
        End Function

        Public Overridable Sub set公定価格算定種別名称(
              ByVal pVal As String)
            KEY_公定価格算定種別名称 = pVal
        End Sub

        Public Overridable Function get認定区分名称() As String
            get認定区分名称 = KEY_認定区分名称
        End Function

        Public Overridable Sub set認定区分名称(
              ByVal pVal As String)
            KEY_認定区分名称 = pVal
        End Sub

        Public Overridable Function get年齢区分名称() As String
            get年齢区分名称 = KEY_年齢区分名称
        End Function

        Public Overridable Sub set年齢区分名称(
              ByVal pVal As String)
            KEY_年齢区分名称 = pVal
        End Sub

        Public Overridable Function get保育必要量区分名称() As String
            get保育必要量区分名称 = KEY_保育必要量区分名称
        End Function

        Public Overridable Sub set保育必要量区分名称(
              ByVal pVal As String)
            KEY_保育必要量区分名称 = pVal
        End Sub

        Public Overridable Function get年齢調整区分名称() As String
            get年齢調整区分名称 = KEY_年齢調整区分名称
        End Function

        Public Overridable Sub set年齢調整区分名称(
              ByVal pVal As String)
            KEY_年齢調整区分名称 = pVal
        End Sub

        Public Overridable Function get従業員枠区分名称() As String
            get従業員枠区分名称 = KEY_従業員枠区分名称
        End Function

        Public Overridable Sub set従業員枠区分名称(
              ByVal pVal As String)
            KEY_従業員枠区分名称 = pVal
        End Sub

        Public Overridable Function get障害児区分名称() As String
            get障害児区分名称 = KEY_障害児区分名称
        End Function

        Public Overridable Sub set障害児区分名称(
              ByVal pVal As String)
            KEY_障害児区分名称 = pVal
        End Sub

        Public Overridable Function get保育所変数種別名称() As String
            get保育所変数種別名称 = KEY_保育所変数種別名称
        End Function

        Public Overridable Sub set保育所変数種別名称(
              ByVal pVal As String)
            KEY_保育所変数種別名称 = pVal
        End Sub

        Public Overridable Function get初日加算区分() As String
            get初日加算区分 = KEY_初日加算区分
        End Function

        Public Overridable Sub set初日加算区分(
              ByVal pVal As String)
            KEY_初日加算区分 = pVal
        End Sub

        ''' <summary>
        ''' Reads and writes the field KEY_初日加算区名称, which pairs with the 初日加算区分 accessors just above
        ''' it.
        ''' </summary>
        Public Overridable Function get初日加算区名称() As String
            get初日加算区名称 = KEY_初日加算区名称
        End Function

        Public Overridable Sub set初日加算区名称(
              ByVal pVal As String)
            KEY_初日加算区名称 = pVal
        End Sub

        ''' <summary>
        ''' Starts from 0, then overwrites the result with Int64.Parse of the stored text, so any
        ''' parse exception leaves the function returning 0. For example, a stored "1500" gives
        ''' 1500, and " -20 " gives -20 because the default integer style allows surrounding spaces
        ''' and a sign. Nothing gives 0 because Parse throws ArgumentNullException. The text "1,500"
        ''' also gives 0, since thousands separators are not accepted.
        ''' </summary>
        Public Overridable Function get加算額() As Long
            get加算額 = 0
            Try
                ' A value past the Long range raises OverflowException and also ends up as 0. The
                ' caller therefore cannot tell an unset or malformed field from a real stored
                ' zero.
                get加算額 = System.Int64.Parse(KEY_加算額)
            Catch ex As Exception

            End Try
        End Function

        Public Overridable Sub set加算額(
              ByVal pVal As Long)
            ' CStr turns the Long into its decimal text, so a value written here reads back
            ' unchanged through get加算額. Text placed in the field by any other route only reads
            ' back if Int64.Parse accepts it.
            KEY_加算額 = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Same parse-or-zero rule as get加算額, applied to the 処遇改善等加算額 field.
        ''' </summary>
        Public Overridable Function get処遇改善等加算額() As Long
            get処遇改善等加算額 = 0
            Try
                get処遇改善等加算額 = System.Int64.Parse(KEY_処遇改善等加算額)
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Stores the amount as text; a round trip through get処遇改善等加算額 returns the same Long.
        ''' </summary>
        Public Overridable Sub set処遇改善等加算額(
              ByVal pVal As Long)
            KEY_処遇改善等加算額 = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Returns whatever total was last stored, parsed with the same fallback to 0. Nothing here
        ''' adds 加算額 and 処遇改善等加算額 together, so the total stays stale unless the caller sets it after
        ''' changing either part.
        ''' </summary>
        Public Overridable Function get加算額計() As Long
            get加算額計 = 0
            Try
                get加算額計 = System.Int64.Parse(KEY_加算額計)
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Writes the total as decimal text; it does not check that the value equals the sum of the
        ''' component amounts.
        ''' </summary>
        Public Overridable Sub set加算額計(
              ByVal pVal As Long)
            KEY_加算額計 = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Parse-or-zero like the other amount getters. The final amount is stored on its own and
        ''' is not derived from the fields above.
        ''' </summary>
        Public Overridable Function get最終加算額() As Long
            get最終加算額 = 0
            Try
                get最終加算額 = System.Int64.Parse(KEY_最終加算額)
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Stores the final amount as text so that get最終加算額 can parse it back into the same Long.
        ''' </summary>
        Public Overridable Sub set最終加算額(
              ByVal pVal As Long)
            KEY_最終加算額 = CStr(pVal)
        End Sub
        ''' <summary>
        ''' The evidence-name accessors are plain pass-throughs; empty or Nothing values are
        ''' returned exactly as stored.
        ''' </summary>
        Public Overridable Function get根拠内容名称０１() As String
            get根拠内容名称０１ = KEY_根拠内容名称０１
        End Function

        Public Overridable Sub set根拠内容名称０１(
              ByVal pVal As String)
            KEY_根拠内容名称０１ = pVal
        End Sub

        Public Overridable Function get根拠内容名称０２() As String
            get根拠内容名称０２ = KEY_根拠内容名称０２
        End Function

        Public Overridable Sub set根拠内容名称０２(
              ByVal pVal As String)
            KEY_根拠内容名称０２ = pVal
        End Sub

        Public Overridable Function get根拠内容名称０３() As String
            get根拠内容名称０３ = KEY_根拠内容名称０３
        End Function

        Public Overridable Sub set根拠内容名称０３(
              ByVal pVal As String)
            KEY_根拠内容名称０３ = pVal
        End Sub

        Public Overridable Function get根拠内容名称０４() As String
            get根拠内容名称０４ = KEY_根拠内容名称０４
        End Function

        Public Overridable Sub set根拠内容名称０４(
              ByVal pVal As String)
            KEY_根拠内容名称０４ = pVal
        End Sub

        Public Overridable Function get根拠内容名称０５() As String
            get根拠内容名称０５ = KEY_根拠内容名称０５
        End Function

        Public Overridable Sub set根拠内容名称０５(
              ByVal pVal As String)
            KEY_根拠内容名称０５ = pVal
        End Sub

        ''' <summary>
        ''' Evidence-content accessors, also plain pass-throughs, independent of the name slots with
        ''' the same number.
        ''' </summary>
        Public Overridable Function get根拠内容０１() As String
            get根拠内容０１ = KEY_根拠内容０１
        End Function

        Public Overridable Sub set根拠内容０１(
              ByVal pVal As String)
            KEY_根拠内容０１ = pVal
        End Sub

        Public Overridable Function get根拠内容０２() As String
            get根拠内容０２ = KEY_根拠内容０２
        End Function

        Public Overridable Sub set根拠内容０２(
              ByVal pVal As String)
            KEY_根拠内容０２ = pVal
        End Sub

        Public Overridable Function get根拠内容０３() As String
            get根拠内容０３ = KEY_根拠内容０３
        End Function

        Public Overridable Sub set根拠内容０３(
              ByVal pVal As String)
            KEY_根拠内容０３ = pVal
        End Sub

        Public Overridable Function get根拠内容０４() As String
            get根拠内容０４ = KEY_根拠内容０４
        End Function

        Public Overridable Sub set根拠内容０４(
              ByVal pVal As String)
            KEY_根拠内容０４ = pVal
        End Sub

        Public Overridable Function get根拠内容０５() As String
            get根拠内容０５ = KEY_根拠内容０５
        End Function

        Public Overridable Sub set根拠内容０５(
              ByVal pVal As String)
            KEY_根拠内容０５ = pVal
        End Sub

        ''' <summary>
        ''' Ten string reserve slots with identical pass-through behaviour; this class gives none of
        ''' them a meaning.
        ''' </summary>
        Public Overridable Function getＰＫＧ予備０１() As String
            getＰＫＧ予備０１ = KEY_ＰＫＧ予備０１
        End Function

        Public Overridable Sub setＰＫＧ予備０１(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０１ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０２() As String
            getＰＫＧ予備０２ = KEY_ＰＫＧ予備０２
        End Function

        Public Overridable Sub setＰＫＧ予備０２(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０２ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０３() As String
            getＰＫＧ予備０３ = KEY_ＰＫＧ予備０３
        End Function

        Public Overridable Sub setＰＫＧ予備０３(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０３ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０４() As String
            getＰＫＧ予備０４ = KEY_ＰＫＧ予備０４
        End Function

        Public Overridable Sub setＰＫＧ予備０４(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０４ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０５() As String
            getＰＫＧ予備０５ = KEY_ＰＫＧ予備０５
        End Function

        Public Overridable Sub setＰＫＧ予備０５(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０５ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０６() As String
            getＰＫＧ予備０６ = KEY_ＰＫＧ予備０６
        End Function

        Public Overridable Sub setＰＫＧ予備０６(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０６ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０７() As String
            getＰＫＧ予備０７ = KEY_ＰＫＧ予備０７
        End Function

        Public Overridable Sub setＰＫＧ予備０７(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０７ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０８() As String
            getＰＫＧ予備０８ = KEY_ＰＫＧ予備０８
        End Function

        Public Overridable Sub setＰＫＧ予備０８(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０８ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備０９() As String
            getＰＫＧ予備０９ = KEY_ＰＫＧ予備０９
        End Function

        Public Overridable Sub setＰＫＧ予備０９(
              ByVal pVal As String)
            KEY_ＰＫＧ予備０９ = pVal
        End Sub

        Public Overridable Function getＰＫＧ予備１０() As String
            getＰＫＧ予備１０ = KEY_ＰＫＧ予備１０
        End Function

        Public Overridable Sub setＰＫＧ予備１０(
              ByVal pVal As String)
            KEY_ＰＫＧ予備１０ = pVal
        End Sub

        ''' <summary>
        ''' Numeric reserve getter using the same pattern as the amount getters: it starts at 0 and
        ''' keeps 0 when Int64.Parse throws for Nothing, malformed or out-of-range text.
        ''' </summary>
        Public Overridable Function getＰＫＧ数値予備０１() As Long
            getＰＫＧ数値予備０１ = 0
            Try
                getＰＫＧ数値予備０１ = System.Int64.Parse(KEY_ＰＫＧ数値予備０１)
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Converts the Long to its decimal text so the paired getter parses it back exactly.
        ''' </summary>
        Public Overridable Sub setＰＫＧ数値予備０１(
              ByVal pVal As Long)
            KEY_ＰＫＧ数値予備０１ = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Same parse-or-zero conversion for the second numeric reserve slot.
        ''' </summary>
        Public Overridable Function getＰＫＧ数値予備０２() As Long
            getＰＫＧ数値予備０２ = 0
            Try
                getＰＫＧ数値予備０２ = System.Int64.Parse(KEY_ＰＫＧ数値予備０２)
            Catch ex As Exception

            End Try
        End Function

        Public Overridable Sub setＰＫＧ数値予備０２(
              ByVal pVal As Long)
            KEY_ＰＫＧ数値予備０２ = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Same parse-or-zero conversion for the third numeric reserve slot; a stored "7" yields 7
        ''' and "abc" yields 0.
        ''' </summary>
        Public Overridable Function getＰＫＧ数値予備０３() As Long
            getＰＫＧ数値予備０３ = 0
            Try
                getＰＫＧ数値予備０３ = System.Int64.Parse(KEY_ＰＫＧ数値予備０３)
            Catch ex As Exception

            End Try
        End Function

        Public Overridable Sub setＰＫＧ数値予備０３(
              ByVal pVal As Long)
            KEY_ＰＫＧ数値予備０３ = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Same parse-or-zero conversion for the fourth numeric reserve slot.
        ''' </summary>
        Public Overridable Function getＰＫＧ数値予備０４() As Long
            getＰＫＧ数値予備０４ = 0
            Try
                getＰＫＧ数値予備０４ = System.Int64.Parse(KEY_ＰＫＧ数値予備０４)
            Catch ex As Exception

            End Try
        End Function

        Public Overridable Sub setＰＫＧ数値予備０４(
              ByVal pVal As Long)
            KEY_ＰＫＧ数値予備０４ = CStr(pVal)
        End Sub

        ''' <summary>
        ''' Same parse-or-zero conversion for the fifth and last numeric reserve slot.
        ''' </summary>
        Public Overridable Function getＰＫＧ数値予備０５() As Long
            getＰＫＧ数値予備０５ = 0
            Try
                getＰＫＧ数値予備０５ = System.Int64.Parse(KEY_ＰＫＧ数値予備０５)
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Stores the Long as text; values written through this setter always parse back without
        ''' hitting the fallback.
        ''' </summary>
        Public Overridable Sub setＰＫＧ数値予備０５(
              ByVal pVal As Long)
            KEY_ＰＫＧ数値予備０５ = CStr(pVal)
        End Sub

        ''' <summary>
        ''' General string reserve slots 01 to 10 are stored and returned unchanged, with no parsing
        ''' in either direction.
        ''' </summary>
        Public Overridable Function get予備０１() As String
            get予備０１ = KEY_予備０１
        End Function

        Public Overridable Sub set予備０１(
              ByVal pVal As String)
            KEY_予備０１ = pVal
        End Sub

        Public Overridable Function get予備０２() As String
            get予備０２ = KEY_予備０２
        End Function

        Public Overridable Sub set予備０２(
              ByVal pVal As String)
            KEY_予備０２ = pVal
        End Sub

        Public Overridable Function get予備０３() As String
            get予備０３ = KEY_予備０３
        End Function

        Public Overridable Sub set予備０３(
              ByVal pVal As String)
            KEY_予備０３ = pVal
        End Sub

        Public Overridable Function get予備０４() As String
            get予備０４ = KEY_予備０４
        End Function

        Public Overridable Sub set予備０４(
              ByVal pVal As String)
            KEY_予備０４ = pVal
        End Sub

        Public Overridable Function get予備０５() As String
            get予備０５ = KEY_予備０５
        End Function

        Public Overridable Sub set予備０５(
              ByVal pVal As String)
            KEY_予備０５ = pVal
        End Sub

        Public Overridable Function get予備０６() As String
            get予備０６ = KEY_予備０６
        End Function

        Public Overridable Sub set予備０６(
              ByVal pVal As String)
            KEY_予備０６ = pVal
        End Sub

        Public Overridable Function get予備０７() As String
            get予備０７ = KEY_予備０７
        End Function

        Public Overridable Sub set予備０７(
              ByVal pVal As String)
            KEY_予備０７ = pVal
        End Sub

        Public Overridable Function get予備０８() As String
            get予備０８ = KEY_予備０８
        End Function

        Public Overridable Sub set予備０８(
              ByVal pVal As String)
            KEY_予備０８ = pVal
        End Sub

        Public Overridable Function get予備０９() As String
            get予備０９ = KEY_予備０９
        End Function

        Public Overridable Sub set予備０９(
              ByVal pVal As String)
            KEY_予備０９ = pVal
        End Sub

        Public Overridable Function get予備１０() As String
            get予備１０ = KEY_予備１０
        End Function

        Public Overridable Sub set予備１０(
              ByVal pVal As String)
            KEY_予備１０ = pVal
        End Sub

        ''' <summary>
        ''' The update date is handed back as the exact string supplied. Any date format is the
        ''' caller's responsibility, because nothing here parses or validates it.
        ''' </summary>
        Public Overridable Function get更新年月日() As String
            get更新年月日 = KEY_更新年月日
        End Function

        Public Overridable Sub set更新年月日(
              ByVal pVal As String)
            KEY_更新年月日 = pVal
        End Sub

        ''' <summary>
        ''' The update time is kept as a separate string from the date, so callers that need a full
        ''' timestamp must combine the two themselves.
        ''' </summary>
        Public Overridable Function get更新時刻() As String
            get更新時刻 = KEY_更新時刻
        End Function

        Public Overridable Sub set更新時刻(
              ByVal pVal As String)
            KEY_更新時刻 = pVal
        End Sub

        ''' <summary>
        ''' The updating staff number is a plain string pass-through, like the key fields, so any
        ''' leading zeros are kept.
        ''' </summary>
        Public Overridable Function get更新者職員番号() As String
            get更新者職員番号 = KEY_更新者職員番号
        End Function

        Public Overridable Sub set更新者職員番号(
              ByVal pVal As String)
            KEY_更新者職員番号 = pVal
        End Sub

    End Class

End Namespace
